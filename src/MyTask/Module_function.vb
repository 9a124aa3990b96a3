' Keeps the per-user settings of the monitoring tasks in the current user's registry and checks
' whether the keyboard or mouse was just used. Each property reads or writes one value through the
' MyClsREG_SZ, MyClsREG_DWORD or MyClsBlnREG_DWORD helpers. Values sit under a root key built once
' from the assembly's company name and title. There is one subkey per EnumTaskType name and one
' each for the session and USB event lists. KeyboardMouseInput asks user32 for the tick of the
' last input and compares it with Environment.TickCount.
Imports Microsoft.Win32
Imports System.Management
Imports System.Net.NetworkInformation
Imports W7MPCL
Namespace MyTask
Module Module_function
    Public CurrentForm As Form
    ''' <summary>
    ''' Resolved once from the application's startup folder, so LaunchTaskCommand.exe is looked for
    ''' beside the running executable.
    ''' </summary>
    Public LaunchCommandFile As String = Application.StartupPath & "\LaunchTaskCommand.exe"
    Public blnStartMonitor As Boolean

    ''' <summary>
    ''' Built when the module initializes, from the title split on '-'. The trimmed text before the
    ''' first hyphen and the text between the first and second hyphens become two nested subkeys,
    ''' and later segments are ignored. For example, company C and title A - B give Software\C\A\B.
    ''' A title without a hyphen makes index 1 out of range, so the module's first use fails.
    ''' </summary>
    Private STRegLocation As String = "Software\" & Trim(My.Application.Info.CompanyName) & "\" & Trim(My.Application.Info.Title.Split("-"c)(0)) & "\" & Trim(My.Application.Info.Title.Split("-"c)(1))

    ''' <summary>
    ''' Member names double as registry subkey names through ToString, and Rest is also the
    ''' command-line word Main matches in lower case. Renaming a member therefore moves where its
    ''' settings are stored.
    ''' </summary>
    Public Enum EnumTaskType
        CPU
        Process
        Input
        Network
        Rest
    End Enum
    ''' <summary>
    ''' The AboveLower properties store these member names as text rather than numbers, so readers
    ''' compare with EnumLowerAbove.Lower.ToString or Above.ToString; Lower's name is what the
    ''' getters pass on read.
    ''' </summary>
    Public Enum EnumLowerAbove
        Lower
        Above
    End Enum

    ''' <summary>
    ''' Reminder settings are kept directly under the root key; the task settings further down each
    ''' go into a subkey named after their EnumTaskType member.
    ''' </summary>
    Public Property ReminderText() As String
        Get
            Return MyClsREG_SZ.GetRegValue(Registry.CurrentUser, STRegLocation, "ReminderText", "")
        End Get
        Set(ByVal Value As String)
            MyClsREG_SZ.SetRegValue(Registry.CurrentUser, STRegLocation, "ReminderText", Value)
        End Set
    End Property
    Public Property ReminderDuration() As Integer
        Get
            Return MyClsREG_DWORD.GetRegValue(Registry.CurrentUser, STRegLocation, "ReminderDuration", 180)
        End Get
        Set(ByVal Value As Integer)
            MyClsREG_DWORD.SetRegValue(Registry.CurrentUser, STRegLocation, "ReminderDuration", Value, -2)
        End Set
    End Property
    Public Property ReminderTurnoffTipSound() As Boolean
        Get
            Return MyClsBlnREG_DWORD.RegIsSeted(Registry.CurrentUser, STRegLocation, "TurnoffTipSound")
        End Get
        Set(ByVal Value As Boolean)
            MyClsBlnREG_DWORD.SetRegValue(Registry.CurrentUser, STRegLocation, "TurnoffTipSound", Value)
        End Set
    End Property
    Public Property ReminderSoundFile() As String
        Get
            Return MyClsREG_SZ.GetRegValue(Registry.CurrentUser, STRegLocation, "ReminderSoundFile", "")
        End Get
        Set(ByVal Value As String)
            MyClsREG_SZ.SetRegValue(Registry.CurrentUser, STRegLocation, "ReminderSoundFile", Value)
        End Set
    End Property
    Public Property RunFile() As String
        Get
            Return MyClsREG_SZ.GetRegValue(Registry.CurrentUser, STRegLocation, "RunFile", "")
        End Get
        Set(ByVal Value As String)
            MyClsREG_SZ.SetRegValue(Registry.CurrentUser, STRegLocation, "RunFile", Value)
        End Set
    End Property
    Public Property CPUUsageThreshold() As Integer
        Get
            ' CPU, Input, Process, Network and Rest values each go to STRegLocation\<member name>,
            ' e.g. Software\C\A\B\CPU for CPUUsageThreshold.
            Return MyClsREG_DWORD.GetRegValue(Registry.CurrentUser, STRegLocation & "\" & EnumTaskType.CPU.ToString, "CPUUsageThreshold", 5)
        End Get
        Set(ByVal Value As Integer)
            MyClsREG_DWORD.SetRegValue(Registry.CurrentUser, STRegLocation & "\" & EnumTaskType.CPU.ToString, "CPUUsageThreshold", Value, -2)
        End Set
    End Property
    Public Property CPUUsageDurationMin() As Integer
        Get
            Return MyClsREG_DWORD.GetRegValue(Registry.CurrentUser, STRegLocation & "\" & EnumTaskType.CPU.ToString, "CPUUsageDurationMin", 5)
        End Get
        Set(ByVal Value As Integer)
            MyClsREG_DWORD.SetRegValue(Registry.CurrentUser, STRegLocation & "\" & EnumTaskType.CPU.ToString, "CPUUsageDurationMin", Value, -2)
        End Set
    End Property
    Public Property CPUUsageNoInput() As Boolean
        Get
            Return MyClsBlnREG_DWORD.RegIsSeted(Registry.CurrentUser, STRegLocation & "\" & EnumTaskType.CPU.ToString, "CPUUsageNoInput")
        End Get
        Set(ByVal Value As Boolean)
            MyClsBlnREG_DWORD.SetRegValue(Registry.CurrentUser, STRegLocation & "\" & EnumTaskType.CPU.ToString, "CPUUsageNoInput", Value)
        End Set
    End Property
    Public Property CPUUsageAboveLower() As String
        Get
            Return MyClsREG_SZ.GetRegValue(Registry.CurrentUser, STRegLocation & "\" & EnumTaskType.CPU.ToString, "CPUUsageAboveLower", EnumLowerAbove.Lower.ToString)
        End Get
        Set(ByVal Value As String)
            MyClsREG_SZ.SetRegValue(Registry.CurrentUser, STRegLocation & "\" & EnumTaskType.CPU.ToString, "CPUUsageAboveLower", Value)
        End Set
    End Property
    ''' <summary>
    ''' The CPU, Process, Network and Rest beep flags all use the value name Beep. They stay
    ''' separate only because each lives in its own task subkey.
    ''' </summary>
    Public Property CPUUsageBeep() As Boolean
        Get
            Return MyClsBlnREG_DWORD.RegIsSeted(Registry.CurrentUser, STRegLocation & "\" & EnumTaskType.CPU.ToString, "Beep")
        End Get
        Set(ByVal Value As Boolean)
            MyClsBlnREG_DWORD.SetRegValue(Registry.CurrentUser, STRegLocation & "\" & EnumTaskType.CPU.ToString, "Beep", Value)
        End Set
    End Property

    Public Property InputDurationMin() As Integer
        Get
            Return MyClsREG_DWORD.GetRegValue(Registry.CurrentUser, STRegLocation & "\" & EnumTaskType.Input.ToString, "InputDurationMin", 5)
        End Get
        Set(ByVal Value As Integer)
            MyClsREG_DWORD.SetRegValue(Registry.CurrentUser, STRegLocation & "\" & EnumTaskType.Input.ToString, "InputDurationMin", Value, -2)
        End Set
    End Property

    Public Property ProcessThreshold() As Integer
        Get
            Return MyClsREG_DWORD.GetRegValue(Registry.CurrentUser, STRegLocation & "\" & EnumTaskType.Process.ToString, "ProcessThreshold", 3)
        End Get
        Set(ByVal Value As Integer)
            MyClsREG_DWORD.SetRegValue(Registry.CurrentUser, STRegLocation & "\" & EnumTaskType.Process.ToString, "ProcessThreshold", Value, -2)
        End Set
    End Property

    Public Property ProcessDurationMin() As Integer
        Get
            Return MyClsREG_DWORD.GetRegValue(Registry.CurrentUser, STRegLocation & "\" & EnumTaskType.Process.ToString, "ProcessDurationMin", 5)
        End Get
        Set(ByVal Value As Integer)
            MyClsREG_DWORD.SetRegValue(Registry.CurrentUser, STRegLocation & "\" & EnumTaskType.Process.ToString, "ProcessDurationMin", Value, -2)
        End Set
    End Property

    Public Property ProcessAboveLower() As String
        Get
            Return MyClsREG_SZ.GetRegValue(Registry.CurrentUser, STRegLocation & "\" & EnumTaskType.Process.ToString, "ProcessAboveLower", EnumLowerAbove.Lower.ToString)
        End Get
        Set(ByVal Value As String)
            MyClsREG_SZ.SetRegValue(Registry.CurrentUser, STRegLocation & "\" & EnumTaskType.Process.ToString, "ProcessAboveLower", Value)
        End Set
    End Property
    Public Property ProcessExitStartAction() As Boolean
        Get
            Return MyClsBlnREG_DWORD.RegIsSeted(Registry.CurrentUser, STRegLocation & "\" & EnumTaskType.Process.ToString, "ProcessExitStartAction")
        End Get
        Set(ByVal Value As Boolean)
            MyClsBlnREG_DWORD.SetRegValue(Registry.CurrentUser, STRegLocation & "\" & EnumTaskType.Process.ToString, "ProcessExitStartAction", Value)
        End Set
    End Property
    Public Property ProcessNoInput() As Boolean
        Get
            Return MyClsBlnREG_DWORD.RegIsSeted(Registry.CurrentUser, STRegLocation & "\" & EnumTaskType.Process.ToString, "ProcessNoInput")
        End Get
        Set(ByVal Value As Boolean)
            MyClsBlnREG_DWORD.SetRegValue(Registry.CurrentUser, STRegLocation & "\" & EnumTaskType.Process.ToString, "ProcessNoInput", Value)
        End Set
    End Property
    Public Property ProcessUsageBeep() As Boolean
        Get
            Return MyClsBlnREG_DWORD.RegIsSeted(Registry.CurrentUser, STRegLocation & "\" & EnumTaskType.Process.ToString, "Beep")
        End Get
        Set(ByVal Value As Boolean)
            MyClsBlnREG_DWORD.SetRegValue(Registry.CurrentUser, STRegLocation & "\" & EnumTaskType.Process.ToString, "Beep", Value)
        End Set
    End Property

    Public Property NetworkTrafficThreshold() As Integer
        Get
            Return MyClsREG_DWORD.GetRegValue(Registry.CurrentUser, STRegLocation & "\" & EnumTaskType.Network.ToString, "NetworkTrafficThreshold", 5)
        End Get
        Set(ByVal Value As Integer)
            MyClsREG_DWORD.SetRegValue(Registry.CurrentUser, STRegLocation & "\" & EnumTaskType.Network.ToString, "NetworkTrafficThreshold", Value, -2)
        End Set
    End Property

    Public Property NetworkDurationMin() As Integer
        Get
            Return MyClsREG_DWORD.GetRegValue(Registry.CurrentUser, STRegLocation & "\" & EnumTaskType.Network.ToString, "NetworkDurationMin", 5)
        End Get
        Set(ByVal Value As Integer)
            MyClsREG_DWORD.SetRegValue(Registry.CurrentUser, STRegLocation & "\" & EnumTaskType.Network.ToString, "NetworkDurationMin", Value, -2)
        End Set
    End Property
    Public Property NetworkAboveLower() As String
        Get
            Return MyClsREG_SZ.GetRegValue(Registry.CurrentUser, STRegLocation & "\" & EnumTaskType.Network.ToString, "NetworkAboveLower", EnumLowerAbove.Lower.ToString)
        End Get
        Set(ByVal Value As String)
            MyClsREG_SZ.SetRegValue(Registry.CurrentUser, STRegLocation & "\" & EnumTaskType.Network.ToString, "NetworkAboveLower", Value)
        End Set
    End Property
    Public Property NetworkNoInput() As Boolean
        Get
            Return MyClsBlnREG_DWORD.RegIsSeted(Registry.CurrentUser, STRegLocation & "\" & EnumTaskType.Network.ToString, "NetworkNoInput")
        End Get
        Set(ByVal Value As Boolean)
            MyClsBlnREG_DWORD.SetRegValue(Registry.CurrentUser, STRegLocation & "\" & EnumTaskType.Network.ToString, "NetworkNoInput", Value)
        End Set
    End Property
    Public Property NetworkBeep() As Boolean
        Get
            Return MyClsBlnREG_DWORD.RegIsSeted(Registry.CurrentUser, STRegLocation & "\" & EnumTaskType.Network.ToString, "Beep")
        End Get
        Set(ByVal Value As Boolean)
            MyClsBlnREG_DWORD.SetRegValue(Registry.CurrentUser, STRegLocation & "\" & EnumTaskType.Network.ToString, "Beep", Value)
        End Set
    End Property
    Public Property RestInterval() As Integer
        Get
            Return MyClsREG_DWORD.GetRegValue(Registry.CurrentUser, STRegLocation & "\" & EnumTaskType.Rest.ToString, "RestInterval", 60)
        End Get
        Set(ByVal Value As Integer)
            MyClsREG_DWORD.SetRegValue(Registry.CurrentUser, STRegLocation & "\" & EnumTaskType.Rest.ToString, "RestInterval", Value, -2)
        End Set
    End Property
    Public Property TakeRestBeep() As Boolean
        Get
            Return MyClsBlnREG_DWORD.RegIsSeted(Registry.CurrentUser, STRegLocation & "\" & EnumTaskType.Rest.ToString, "Beep")
        End Get
        Set(ByVal Value As Boolean)
            MyClsBlnREG_DWORD.SetRegValue(Registry.CurrentUser, STRegLocation & "\" & EnumTaskType.Rest.ToString, "Beep", Value)
        End Set
    End Property
    ''' <summary>
    ''' Reads and writes a multi-string value through RegistryKey directly instead of the helper
    ''' classes.
    ''' </summary>
    Public Property SessionEventValue() As String()
        Get
            ' Starts as Nothing and is returned as Nothing whenever the read cannot complete, so
            ' callers must allow for a missing list.
            Dim strValue As String() = Nothing
            Try
                ' OpenSubKey opens read-only and yields Nothing when the SessionEvent subkey does
                ' not exist. The GetValue call then throws, the catch swallows it, and the getter
                ' returns Nothing.
                Using key As RegistryKey = Registry.CurrentUser.OpenSubKey(STRegLocation & "\" & Module_Main.SessionEventName)
                    ' A missing value gives Nothing. A value stored as another kind fails the cast
                    ' to String(), which is likewise caught, so Nothing is returned.
                    strValue = CType(key.GetValue("SessionEventList"), String())
                End Using
            Catch ex As Exception

            End Try
            Return strValue
        End Get
        Set(ByVal value As String())
            Try
                ' CreateSubKey opens the subkey for writing, creating it and any missing parents
                ' first, so the setter also works on a first run.
                Using key As RegistryKey = Registry.CurrentUser.CreateSubKey(STRegLocation & "\" & Module_Main.SessionEventName)
                    ' The whole array replaces the stored list. Any exception here is caught, and
                    ' the caller gets no sign that the write did not happen.
                    key.SetValue("SessionEventList", value, RegistryValueKind.MultiString)
                End Using
            Catch ex As Exception

            End Try
        End Set
    End Property
    ''' <summary>
    ''' Same read and write pattern as SessionEventValue, using the USBEvent subkey and the
    ''' USBEventList value.
    ''' </summary>
    Public Property USBEventValueList() As String()
        Get
            Dim strValue As String() = Nothing
            Try
                Using key As RegistryKey = Registry.CurrentUser.OpenSubKey(STRegLocation & "\" & Module_Main.USBEventName)
                    strValue = CType(key.GetValue("USBEventList"), String())
                End Using
            Catch ex As Exception

            End Try
            Return strValue
        End Get
        Set(ByVal value As String())
            Try
                Using key As RegistryKey = Registry.CurrentUser.CreateSubKey(STRegLocation & "\" & Module_Main.USBEventName)
                    key.SetValue("USBEventList", value, RegistryValueKind.MultiString)
                End Using
            Catch ex As Exception

            End Try
        End Set
    End Property
    ''' <summary>
    ''' Managed layout of the Win32 LASTINPUTINFO: two 32-bit fields, 8 bytes in all, where dwTime
    ''' is the tick count at the last keyboard or mouse input.
    ''' </summary>
    Public Structure LASTINPUTINFO
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.U4)> _
        Public cbSize As Integer
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.U4)> _
        Public dwTime As UInteger
    End Structure
    ''' <summary>
    ''' Fills the structure in place, hence ByRef; it returns False when the call fails, for example
    ''' when cbSize is wrong.
    ''' </summary>
    Public Declare Function GetLastInputInfo Lib "user32.dll" (ByRef plii As LASTINPUTINFO) As Boolean
    ''' <summary>
    ''' Returns True only when the idle time since the last keyboard or mouse input rounds to zero
    ''' whole seconds, and False otherwise or on any exception.
    ''' </summary>
    Public Function KeyboardMouseInput() As Boolean
        Try
            ' Sampled before the API call, and both ticks come from the same system millisecond
            ' clock, so their difference is the idle span.
            Dim systemTicks As Int32 = Environment.TickCount
            Dim lastInputTick As Int32 = 0
            Dim idleTicks As Int32 = 0
            Dim vLASTINPUTINFO As New LASTINPUTINFO
            ' The API requires cbSize to hold the structure size, here 8, before the call;
            ' Marshal.SizeOf computes it from the marshalling attributes.
            vLASTINPUTINFO.cbSize = System.Runtime.InteropServices.Marshal.SizeOf(vLASTINPUTINFO)
            vLASTINPUTINFO.dwTime = 0
            If GetLastInputInfo(vLASTINPUTINFO) Then
                ' dwTime's 32 bits are read as a signed value, as Environment.TickCount gives the
                ' same clock once it passes Int32.MaxValue after about 24.9 days.
                lastInputTick = BitConverter.ToInt32(BitConverter.GetBytes(vLASTINPUTINFO.dwTime), 0)
                ' Milliseconds since the last input, e.g. 1000500 - 1000200 = 300. If the call
                ' fails, idleTicks stays 0 and the function reports input.
                idleTicks = systemTicks - lastInputTick
            End If
            Dim idletimeSecond As Double = idleTicks / 1000.0R
            ' CInt rounds half to even, so 0.3 s and 0.5 s give 0 and return True, while 0.6 s
            ' gives 1 and falls through. The effective window is therefore about half a second.
            If CInt(idletimeSecond) = 0 Then
                Return True
            End If
        Catch ex As Exception

        End Try
        ' Reached when the idle time rounds to one second or more, or when anything above threw.
        Return False
    End Function
End Module
End Namespace
