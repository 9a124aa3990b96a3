' Keeps the program's settings in the current user's registry under one root key built from the
' assembly's company name and title. Each task type has its own subkey, and the session and USB
' rule lists have one each. Every property goes to the registry on each get and set with no
' caching, so the next get reads back what a set wrote. Numbers and flags go through the MyCls
' registry helpers, while the rule lists are REG_MULTI_SZ arrays read and written directly. The
' user32 call that reports the tick of the last input is also declared here.
Imports Microsoft.Win32
Imports System.Runtime.InteropServices
Imports W7MPCL
Namespace SystemNative
Module TaskSettings

#Region "Define"

    Public MainForm As Form
    ''' <summary>
    ''' The path is the startup folder plus LaunchTaskCommand.exe, fixed when the module
    ''' initialises.
    ''' </summary>
    Public LaunchTaskCommandPath As String = Application.StartupPath & "\LaunchTaskCommand.exe"
    Public RestFlag As Boolean
    ''' <summary>
    ''' Built as Software\Company\Part0\Part1 from the title split on "-". For example, the title
    ''' "Foo - Bar" gives Software\Company\Foo\Bar after trimming. The title must contain a "-", or
    ''' index 1 does not exist and the module's initialisation throws.
    ''' </summary>
    Private RegistryKeyPath As String = "Software\" & Trim(My.Application.Info.CompanyName) & "\" & Trim(My.Application.Info.Title.Split("-"c)(0)) & "\" & Trim(My.Application.Info.Title.Split("-"c)(1))

#End Region

#Region "Register"

#Region "Public Register"

#Region "LaunchTaskCommand.exe"

    Public Property RunFilePath() As String
        Get

            ' Stored under the root key itself, not under a task subkey.
            Return MyClsREG_SZ.GetRegValue(Registry.CurrentUser, RegistryKeyPath, "RunFile", "")
        End Get
        Set(value As String)
            MyClsREG_SZ.SetRegValue(Registry.CurrentUser, RegistryKeyPath, "RunFile", value)
        End Set
    End Property

#End Region

#Region "CPU"

    Public Property CpuUsageThreshold() As Integer
        Get
            ' Every CPU value lives in the subkey root\Cpu, named by EnumTaskType.Cpu.ToString, so
            ' renaming that member moves where these values are stored.
            Return MyClsREG_DWORD.GetRegValue(Registry.CurrentUser, RegistryKeyPath & "\" & EnumTaskType.Cpu.ToString(), "CPUUsageThreshold", 5)
        End Get
        Set(value As Integer)
            MyClsREG_DWORD.SetRegValue(Registry.CurrentUser, RegistryKeyPath & "\" & EnumTaskType.Cpu.ToString(), "CPUUsageThreshold", value, -2)
        End Set
    End Property

    Public Property CpuUsageDurationMin() As Integer
        Get
            Return MyClsREG_DWORD.GetRegValue(Registry.CurrentUser, RegistryKeyPath & "\" & EnumTaskType.Cpu.ToString(), "CPUUsageDurationMin", 5)
        End Get
        Set(value As Integer)
            MyClsREG_DWORD.SetRegValue(Registry.CurrentUser, RegistryKeyPath & "\" & EnumTaskType.Cpu.ToString(), "CPUUsageDurationMin", value, -2)
        End Set
    End Property

    Public Property CpuUsageNoInput() As Boolean
        Get
            Return MyClsBlnREG_DWORD.RegIsSeted(Registry.CurrentUser, RegistryKeyPath & "\" & EnumTaskType.Cpu.ToString(), "CPUUsageNoInput")
        End Get
        Set(value As Boolean)
            MyClsBlnREG_DWORD.SetRegValue(Registry.CurrentUser, RegistryKeyPath & "\" & EnumTaskType.Cpu.ToString(), "CPUUsageNoInput", value)
        End Set
    End Property


    Public Property CpuUsageAboveLower() As String
        Get

            ' Holds the name of an EnumLowerAbove member as text, so renaming a member makes
            ' stored values stop matching it.
            Return MyClsREG_SZ.GetRegValue(Registry.CurrentUser, RegistryKeyPath & "\" & EnumTaskType.Cpu.ToString(), "CPUUsageAboveLower", EnumLowerAbove.Lower.ToString())
        End Get
        Set(value As String)
            MyClsREG_SZ.SetRegValue(Registry.CurrentUser, RegistryKeyPath & "\" & EnumTaskType.Cpu.ToString(), "CPUUsageAboveLower", value)
        End Set
    End Property

    Public Property CpuBeep() As Boolean
        Get
            ' The value name Beep repeats in the Cpu, Process, Network and Rest subkeys; each
            ' task's flag stays separate only because the subkey differs.
            Return MyClsBlnREG_DWORD.RegIsSeted(Registry.CurrentUser, RegistryKeyPath & "\" & EnumTaskType.Cpu.ToString(), "Beep")
        End Get
        Set(value As Boolean)
            MyClsBlnREG_DWORD.SetRegValue(Registry.CurrentUser, RegistryKeyPath & "\" & EnumTaskType.Cpu.ToString(), "Beep", value)

        End Set
    End Property




#End Region

#Region "Input"

    Public Property InputDurationMin() As Integer
        Get
            ' Input has a single setting, stored in the root\Input subkey.
            Return MyClsREG_DWORD.GetRegValue(Registry.CurrentUser, RegistryKeyPath & "\" & EnumTaskType.Input.ToString(), "InputDurationMin", 5)
        End Get
        Set(value As Integer)
            MyClsREG_DWORD.SetRegValue(Registry.CurrentUser, RegistryKeyPath & "\" & EnumTaskType.Input.ToString(), "InputDurationMin", value, -2)

        End Set
    End Property


#End Region

#Region "Process"

    Public Property ProcessThreshold() As Integer
        Get
            ' Process settings mirror the CPU ones in root\Process, with ProcessExitStartAction
            ' added.
            Return MyClsREG_DWORD.GetRegValue(Registry.CurrentUser, RegistryKeyPath & "\" & EnumTaskType.Process.ToString(), "ProcessThreshold", 3)
        End Get
        Set(value As Integer)
            MyClsREG_DWORD.SetRegValue(Registry.CurrentUser, RegistryKeyPath & "\" & EnumTaskType.Process.ToString(), "ProcessThreshold", value, -2)

        End Set
    End Property

    Public Property ProcessDurationMin() As Integer
        Get
            Return MyClsREG_DWORD.GetRegValue(Registry.CurrentUser, RegistryKeyPath & "\" & EnumTaskType.Process.ToString(), "ProcessDurationMin", 5)
        End Get
        Set(value As Integer)

            MyClsREG_DWORD.SetRegValue(Registry.CurrentUser, RegistryKeyPath & "\" & EnumTaskType.Process.ToString(), "ProcessDurationMin", value, -2)
        End Set
    End Property

    Public Property ProcessAboveLower() As String
        Get
            Return MyClsREG_SZ.GetRegValue(Registry.CurrentUser, RegistryKeyPath & "\" & EnumTaskType.Process.ToString(), "ProcessAboveLower", EnumLowerAbove.Lower.ToString())
        End Get
        Set(value As String)

            MyClsREG_SZ.SetRegValue(Registry.CurrentUser, RegistryKeyPath & "\" & EnumTaskType.Process.ToString(), "ProcessAboveLower", value)
        End Set
    End Property

    Public Property ProcessExitStartAction() As Boolean
        Get
            Return MyClsBlnREG_DWORD.RegIsSeted(Registry.CurrentUser, RegistryKeyPath & "\" & EnumTaskType.Process.ToString(), "ProcessExitStartAction")
        End Get
        Set(value As Boolean)

            MyClsBlnREG_DWORD.SetRegValue(Registry.CurrentUser, RegistryKeyPath & "\" & EnumTaskType.Process.ToString(), "ProcessExitStartAction", value)
        End Set
    End Property

    Public Property ProcessNoInput() As Boolean
        Get
            Return MyClsBlnREG_DWORD.RegIsSeted(Registry.CurrentUser, RegistryKeyPath & "\" & EnumTaskType.Process.ToString(), "ProcessNoInput")
        End Get
        Set(value As Boolean)
            MyClsBlnREG_DWORD.SetRegValue(Registry.CurrentUser, RegistryKeyPath & "\" & EnumTaskType.Process.ToString(), "ProcessNoInput", value)
        End Set
    End Property

    Public Property ProcessBeep() As Boolean

        Get
            Return MyClsBlnREG_DWORD.RegIsSeted(Registry.CurrentUser, RegistryKeyPath & "\" & EnumTaskType.Process.ToString(), "Beep")
        End Get
        Set(value As Boolean)
            MyClsBlnREG_DWORD.SetRegValue(Registry.CurrentUser, RegistryKeyPath & "\" & EnumTaskType.Process.ToString(), "Beep", value)

        End Set
    End Property


#End Region

#Region "Network"

    Public Property NetworkTrafficThreshold() As Integer
        Get
            ' Network settings mirror the CPU set, stored in root\Network.
            Return MyClsREG_DWORD.GetRegValue(Registry.CurrentUser, RegistryKeyPath & "\" & EnumTaskType.Network.ToString(), "NetworkTrafficThreshold", 5)
        End Get
        Set(value As Integer)
            MyClsREG_DWORD.SetRegValue(Registry.CurrentUser, RegistryKeyPath & "\" & EnumTaskType.Network.ToString(), "NetworkTrafficThreshold", value, -2)
        End Set
    End Property

    Public Property NetworkDurationMin() As Integer
        Get
            Return MyClsREG_DWORD.GetRegValue(Registry.CurrentUser, RegistryKeyPath & "\" & EnumTaskType.Network.ToString(), "NetworkDurationMin", 5)
        End Get
        Set(value As Integer)
            MyClsREG_DWORD.SetRegValue(Registry.CurrentUser, RegistryKeyPath & "\" & EnumTaskType.Network.ToString(), "NetworkDurationMin", value, -2)
        End Set
    End Property

    Public Property NetworkAboveLower() As String
        Get

            Return MyClsREG_SZ.GetRegValue(Registry.CurrentUser, RegistryKeyPath & "\" & EnumTaskType.Network.ToString(), "NetworkAboveLower", EnumLowerAbove.Lower.ToString())
        End Get
        Set(value As String)
            MyClsREG_SZ.SetRegValue(Registry.CurrentUser, RegistryKeyPath & "\" & EnumTaskType.Network.ToString(), "NetworkAboveLower", value)
        End Set
    End Property

    Public Property NetworkNoInput() As Boolean

        Get
            Return MyClsBlnREG_DWORD.RegIsSeted(Registry.CurrentUser, RegistryKeyPath & "\" & EnumTaskType.Network.ToString(), "NetworkNoInput")
        End Get
        Set(value As Boolean)
            MyClsBlnREG_DWORD.SetRegValue(Registry.CurrentUser, RegistryKeyPath & "\" & EnumTaskType.Network.ToString(), "NetworkNoInput", value)
        End Set
    End Property

    Public Property NetworkBeep() As Boolean
        Get
            Return MyClsBlnREG_DWORD.RegIsSeted(Registry.CurrentUser, RegistryKeyPath & "\" & EnumTaskType.Network.ToString(), "Beep")
        End Get
        Set(value As Boolean)
            MyClsBlnREG_DWORD.SetRegValue(Registry.CurrentUser, RegistryKeyPath & "\" & EnumTaskType.Network.ToString(), "Beep", value)
        End Set
    End Property

#End Region

#Region "Rest"

    Public Property RestInterval() As Integer
        Get
            ' The Rest subkey name is the same word frmMain uses as the Run argument for rest
            ' auto-start, since both come from EnumTaskType.Rest.
            Return MyClsREG_DWORD.GetRegValue(Registry.CurrentUser, RegistryKeyPath & "\" & EnumTaskType.Rest.ToString(), "RestInterval", 60)
        End Get
        Set(value As Integer)
            MyClsREG_DWORD.SetRegValue(Registry.CurrentUser, RegistryKeyPath & "\" & EnumTaskType.Rest.ToString(), "RestInterval", value, -2)
        End Set
    End Property

    Public Property RestBeep() As Boolean
        Get
            Return MyClsBlnREG_DWORD.RegIsSeted(Registry.CurrentUser, RegistryKeyPath & "\" & EnumTaskType.Rest.ToString(), "Beep")
        End Get
        Set(value As Boolean)
            MyClsBlnREG_DWORD.SetRegValue(Registry.CurrentUser, RegistryKeyPath & "\" & EnumTaskType.Rest.ToString(), "Beep", value)
        End Set
    End Property

#End Region

#Region "SessionEvents"

    ''' <summary>
    ''' The subkey is the literal SessionEvent, which matches Program.SessionEventArgument in text
    ''' but is not taken from it.
    ''' </summary>
    Public Property SessionEvents() As String()
        Get
            Dim _returnString() As String = Nothing
            Try
                ' A missing subkey makes OpenSubKey return Nothing, so GetValue throws and the
                ' Catch leaves the result Nothing; a value of another kind fails the cast the same
                ' way. StringsToEventList treats Nothing as an empty list.
                Using key As RegistryKey = Registry.CurrentUser.OpenSubKey(RegistryKeyPath & "\" & "SessionEvent")
                    _returnString = CType(key.GetValue("SessionEventList"), String())
                End Using
            Catch
            End Try
            Return _returnString
        End Get
        Set(value As String())
            Try

                ' CreateSubKey opens or creates the key, and MultiString stores the array as one
                ' REG_MULTI_SZ value. Any failure is swallowed, so a failed save leaves the older
                ' list in place.
                Using key As RegistryKey = Registry.CurrentUser.CreateSubKey(RegistryKeyPath & "\" & "SessionEvent")
                    key.SetValue("SessionEventList", value, RegistryValueKind.MultiString)
                End Using

            Catch
            End Try
        End Set
    End Property

#End Region

#Region "USBEventList"

    Public Property UsbEvents() As String()
        Get
            Dim _returnString() As String = Nothing
            Try
                ' Same scheme as SessionEvents, under the USBEvent subkey and the value
                ' USBEventList.
                Using key As RegistryKey = Registry.CurrentUser.OpenSubKey(RegistryKeyPath & "\" & "USBEvent")
                    _returnString = CType(key.GetValue("USBEventList"), String())
                End Using
            Catch
            End Try
            Return _returnString
        End Get
        Set(value As String())
            Try

                Using key As RegistryKey = Registry.CurrentUser.CreateSubKey(RegistryKeyPath & "\" & "USBEvent")
                    key.SetValue("USBEventList", value, RegistryValueKind.MultiString)
                End Using

            Catch
            End Try
        End Set
    End Property


#End Region
#End Region
#End Region

#Region "GetWindowsActiveTime"

    ''' <summary>
    ''' Declared with an empty body because the DllImport attribute binds the call to user32's
    ''' GetLastInputInfo. That function fills the structure passed ByRef and returns False on
    ''' failure.
    ''' </summary>
    <DllImport("user32.dll", EntryPoint:="GetLastInputInfo")> _
    Public Function GetLastInputInfo(ByRef lastInput As LastInputInfo) As Boolean
    End Function

    Public Function IsUserIdle() As Boolean
        Try
            Dim tickCount As Integer = Environment.TickCount
            Dim lastInputTick As Integer = 0
            Dim elapsed As Integer = 0
            Dim info As New LastInputInfo
            ' The API requires Size to hold the structure's size in bytes before the call: 8 for
            ' two 32-bit fields.
            info.Size = Marshal.SizeOf(info)
            info.Time = 0

            ' Time is the TickCount value at the last input, so its difference from the current
            ' TickCount is the milliseconds since then.
            If GetLastInputInfo(info) Then
                lastInputTick = info.Time
                elapsed = (tickCount - lastInputTick)
            End If

            If CInt(elapsed / 1000.0) = 0 Then
                Return True
            End If
        Catch
        End Try

        Return False

    End Function

    ''' <summary>
    ''' The layout must match Win32 LASTINPUTINFO: two 32-bit fields, in this order. Time is held
    ''' as a signed value, as Environment.TickCount gives the same clock once it passes
    ''' Integer.MaxValue after about 24.9 days.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential)> _
    Public Structure LastInputInfo
        <MarshalAs(UnmanagedType.U4)> Public Size As Integer
        <MarshalAs(UnmanagedType.U4)> Public Time As Integer
    End Structure

#End Region
#Region "Enum"

#Region "EnumTaskType"

    ''' <summary>
    ''' Member names serve as registry subkey names, and Rest also as the auto-start argument.
    ''' Renaming a member therefore moves stored settings and changes the logon command.
    ''' </summary>
    Public Enum EnumTaskType
        Cpu
        Process
        Input
        Network
        Rest
    End Enum

#End Region

#Region "EnumLowerAbove"

    ''' <summary>
    ''' Only the names matter, because the AboveLower properties store them as text.
    ''' </summary>
    Public Enum EnumLowerAbove
        Lower
        Above
    End Enum

#End Region

#End Region

End Module
End Namespace
