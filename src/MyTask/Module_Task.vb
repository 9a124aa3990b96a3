' Keeps the settings of a reminder and task monitor as per-user registry values and reports
' whether keyboard or mouse input happened in roughly the last half second. The module constructor
' builds the key path once into STRegLocation, and every property then reads a value (with a
' default) or writes it through the MyClsREG_SZ, MyClsREG_DWORD and MyClsBlnREG_DWORD helpers.
' General reminder settings sit directly under that key. Settings for each trigger kind sit in a
' subkey named after an EnumTaskType member. KeyboardMouseInput compares the time of the last
' input, from GetLastInputInfo, with Environment.TickCount.
Imports TaskScheduler
Imports W7MPCL
Imports Microsoft.Win32
Imports System.Runtime.InteropServices
Namespace MyTask
Module Module_Task
    Public CurrentForm As Form
    ''' <summary>
    ''' Built when the module is first initialized, so it always points into the folder of the
    ''' running executable.
    ''' </summary>
    Public LaunchCommandFile As String = Application.StartupPath & "\LaunchTaskCommand.exe"
    Public blnStartMonitor As Boolean
    ''' <summary>
    ''' Holds a path relative to Registry.CurrentUser and is shared by every property below. It is
    ''' empty until Sub New has run.
    ''' </summary>
    Private STRegLocation As String
    ''' <summary>
    ''' plii is passed ByRef so the API can fill in dwTime. The API reads cbSize first, so cbSize
    ''' must be set before each call.
    ''' </summary>
    Declare Function GetLastInputInfo Lib "user32.dll" ( _
    ByRef plii As LASTINPUTINFO) As Boolean
    ''' <summary>
    ''' Mirrors the Win32 LASTINPUTINFO layout, two unsigned 32-bit fields, which gives
    ''' Marshal.SizeOf a value of 8.
    ''' </summary>
    Structure LASTINPUTINFO
        <MarshalAs(UnmanagedType.U4)> _
        Public cbSize As Integer
        <MarshalAs(UnmanagedType.U4)> _
        Public dwTime As UInt32
    End Structure
    ''' <summary>
    ''' Member names double as registry subkey names through ToString, for example STRegLocation
    ''' &amp; "\CPU". Renaming a member therefore moves where its settings are stored.
    ''' </summary>
    Enum EnumTaskType
        CPU
        Process
        Input
        Network
        Rest
    End Enum
    ''' <summary>
    ''' Stored as text by the AboveLower properties. Lower is the default when nothing has been
    ''' saved yet.
    ''' </summary>
    Enum EnumLowerAbove
        Lower
        Above
    End Enum

    ''' <summary>
    ''' A module's Sub New is a shared constructor that runs once, before any member is first used.
    ''' The title must contain a hyphen, or Split(...)(1) has no element and initialization throws.
    ''' For example, company "Company" and title "Tool - Monitor" give
    ''' "Software\Company\Tool\Monitor". In a title like "A-B-C", only the first two parts are used.
    ''' </summary>
    Sub New()
        STRegLocation = "Software\" & Trim(My.Application.Info.CompanyName) & "\" & Trim(My.Application.Info.Title.Split("-")(0)) & "\" & Trim(My.Application.Info.Title.Split("-")(1))
    End Sub

    Public Property ReminderText() As String
        Get
            ' The empty string is returned when the value is absent.
            Return MyClsREG_SZ.GetRegValue(Registry.CurrentUser, STRegLocation, "ReminderText", "")
        End Get
        Set(ByVal value As String)
            MyClsREG_SZ.SetRegValue(Registry.CurrentUser, STRegLocation, "ReminderText", value)
        End Set
    End Property
    Public Property ReminderDuration() As Integer
        Get
            ' Falls back to 180 when no value has been stored.
            Return MyClsREG_DWORD.GetRegValue(Registry.CurrentUser, STRegLocation, "ReminderDuration", 180)
        End Get
        Set(ByVal value As Integer)
            MyClsREG_DWORD.SetRegValue(Registry.CurrentUser, STRegLocation, "ReminderDuration", value, -2)
        End Set
    End Property
    Public Property ReminderTurnoffTipSound() As Boolean
        Get
            ' Boolean flags pass no default and rely entirely on RegIsSeted for the result.
            Return MyClsBlnREG_DWORD.RegIsSeted(Registry.CurrentUser, STRegLocation, "TurnoffTipSound")
        End Get
        Set(ByVal value As Boolean)
            MyClsBlnREG_DWORD.SetRegValue(Registry.CurrentUser, STRegLocation, "TurnoffTipSound", value)
        End Set
    End Property
    Public Property ReminderSoundFile() As String
        Get
            Return MyClsREG_SZ.GetRegValue(Registry.CurrentUser, STRegLocation, "ReminderSoundFile", "")
        End Get
        Set(ByVal value As String)
            MyClsREG_SZ.SetRegValue(Registry.CurrentUser, STRegLocation, "ReminderSoundFile", value)
        End Set
    End Property
    Public Property RunFile() As String
        Get
            Return MyClsREG_SZ.GetRegValue(Registry.CurrentUser, STRegLocation, "RunFile", "")
        End Get
        Set(ByVal value As String)
            MyClsREG_SZ.SetRegValue(Registry.CurrentUser, STRegLocation, "RunFile", value)
        End Set
    End Property

    ''' <summary>
    ''' CPU settings live in the CPU subkey. Both the threshold and the duration default to 5.
    ''' </summary>
    Public Property CPUUsageThreshold() As Integer
        Get
            Return MyClsREG_DWORD.GetRegValue(Registry.CurrentUser, STRegLocation & "\" & EnumTaskType.CPU.ToString, "CPUUsageThreshold", 5)
        End Get
        Set(ByVal value As Integer)
            MyClsREG_DWORD.SetRegValue(Registry.CurrentUser, STRegLocation & "\" & EnumTaskType.CPU.ToString, "CPUUsageThreshold", value, -2)
        End Set
    End Property
    Public Property CPUUsageDurationMin() As Integer
        Get
            Return MyClsREG_DWORD.GetRegValue(Registry.CurrentUser, STRegLocation & "\" & EnumTaskType.CPU.ToString, "CPUUsageDurationMin", 5)
        End Get
        Set(ByVal value As Integer)
            MyClsREG_DWORD.SetRegValue(Registry.CurrentUser, STRegLocation & "\" & EnumTaskType.CPU.ToString, "CPUUsageDurationMin", value, -2)
        End Set
    End Property
    Public Property CPUUsageNoInput() As Boolean
        Get
            Return MyClsBlnREG_DWORD.RegIsSeted(Registry.CurrentUser, STRegLocation & "\" & EnumTaskType.CPU.ToString, "CPUUsageNoInput")
        End Get
        Set(ByVal value As Boolean)
            MyClsBlnREG_DWORD.SetRegValue(Registry.CurrentUser, STRegLocation & "\" & EnumTaskType.CPU.ToString, "CPUUsageNoInput", value)
        End Set
    End Property
    ''' <summary>
    ''' Holds an EnumLowerAbove name as text. The setter accepts any string without checking it
    ''' against the enum.
    ''' </summary>
    Public Property CPUUsageAboveLower() As String
        Get
            Return MyClsREG_SZ.GetRegValue(Registry.CurrentUser, STRegLocation & "\" & EnumTaskType.CPU.ToString, "CPUUsageAboveLower", EnumLowerAbove.Lower.ToString)
        End Get
        Set(ByVal value As String)
            MyClsREG_SZ.SetRegValue(Registry.CurrentUser, STRegLocation & "\" & EnumTaskType.CPU.ToString, "CPUUsageAboveLower", value)
        End Set
    End Property
    ''' <summary>
    ''' The Input subkey holds only this duration, which defaults to 5.
    ''' </summary>
    Public Property InputDurationMin() As Integer
        Get
            Return MyClsREG_DWORD.GetRegValue(Registry.CurrentUser, STRegLocation & "\" & EnumTaskType.Input.ToString, "InputDurationMin", 5)
        End Get
        Set(ByVal value As Integer)
            MyClsREG_DWORD.SetRegValue(Registry.CurrentUser, STRegLocation & "\" & EnumTaskType.Input.ToString, "InputDurationMin", value, -2)
        End Set
    End Property
    ''' <summary>
    ''' Process defaults differ from the other triggers: the threshold is 3 and the duration is 5.
    ''' </summary>
    Public Property ProcessThreshold() As Integer
        Get
            Return MyClsREG_DWORD.GetRegValue(Registry.CurrentUser, STRegLocation & "\" & EnumTaskType.Process.ToString, "ProcessThreshold", 3)
        End Get
        Set(ByVal value As Integer)
            MyClsREG_DWORD.SetRegValue(Registry.CurrentUser, STRegLocation & "\" & EnumTaskType.Process.ToString, "ProcessThreshold", value, -2)
        End Set
    End Property
    Public Property ProcessDurationMin() As Integer
        Get
            Return MyClsREG_DWORD.GetRegValue(Registry.CurrentUser, STRegLocation & "\" & EnumTaskType.Process.ToString, "ProcessDurationMin", 5)
        End Get
        Set(ByVal value As Integer)
            MyClsREG_DWORD.SetRegValue(Registry.CurrentUser, STRegLocation & "\" & EnumTaskType.Process.ToString, "ProcessDurationMin", value, -2)
        End Set
    End Property
    Public Property ProcessAboveLower() As String
        Get
            Return MyClsREG_SZ.GetRegValue(Registry.CurrentUser, STRegLocation & "\" & EnumTaskType.Process.ToString, "ProcessAboveLower", EnumLowerAbove.Lower.ToString)
        End Get
        Set(ByVal value As String)
            MyClsREG_SZ.SetRegValue(Registry.CurrentUser, STRegLocation & "\" & EnumTaskType.Process.ToString, "ProcessAboveLower", value)
        End Set
    End Property
    Public Property ProcessExitStartAction() As Boolean
        Get
            Return MyClsBlnREG_DWORD.RegIsSeted(Registry.CurrentUser, STRegLocation & "\" & EnumTaskType.Process.ToString, "ProcessExitStartAction")
        End Get
        Set(ByVal value As Boolean)
            MyClsBlnREG_DWORD.SetRegValue(Registry.CurrentUser, STRegLocation & "\" & EnumTaskType.Process.ToString, "ProcessExitStartAction", value)
        End Set
    End Property
    Public Property ProcessNoInput() As Boolean
        Get
            Return MyClsBlnREG_DWORD.RegIsSeted(Registry.CurrentUser, STRegLocation & "\" & EnumTaskType.Process.ToString, "ProcessNoInput")
        End Get
        Set(ByVal value As Boolean)
            MyClsBlnREG_DWORD.SetRegValue(Registry.CurrentUser, STRegLocation & "\" & EnumTaskType.Process.ToString, "ProcessNoInput", value)
        End Set
    End Property
    ''' <summary>
    ''' Network settings use the Network subkey. The threshold and the duration both default to 5.
    ''' </summary>
    Public Property NetworkTrafficThreshold() As Integer
        Get
            Return MyClsREG_DWORD.GetRegValue(Registry.CurrentUser, STRegLocation & "\" & EnumTaskType.Network.ToString, "NetworkTrafficThreshold", 5)
        End Get
        Set(ByVal value As Integer)
            MyClsREG_DWORD.SetRegValue(Registry.CurrentUser, STRegLocation & "\" & EnumTaskType.Network.ToString, "NetworkTrafficThreshold", value, -2)
        End Set
    End Property
    Public Property NetworkDurationMin() As Integer
        Get
            Return MyClsREG_DWORD.GetRegValue(Registry.CurrentUser, STRegLocation & "\" & EnumTaskType.Network.ToString, "NetworkDurationMin", 5)
        End Get
        Set(ByVal value As Integer)
            MyClsREG_DWORD.SetRegValue(Registry.CurrentUser, STRegLocation & "\" & EnumTaskType.Network.ToString, "NetworkDurationMin", value, -2)
        End Set
    End Property
    Public Property NetworkAboveLower() As String
        Get
            Return MyClsREG_SZ.GetRegValue(Registry.CurrentUser, STRegLocation & "\" & EnumTaskType.Network.ToString, "NetworkAboveLower", EnumLowerAbove.Lower.ToString)
        End Get
        Set(ByVal value As String)
            MyClsREG_SZ.SetRegValue(Registry.CurrentUser, STRegLocation & "\" & EnumTaskType.Network.ToString, "NetworkAboveLower", value)
        End Set
    End Property
    Public Property NetworkNoInput() As Boolean
        Get
            Return MyClsBlnREG_DWORD.RegIsSeted(Registry.CurrentUser, STRegLocation & "\" & EnumTaskType.Network.ToString, "NetworkNoInput")
        End Get
        Set(ByVal value As Boolean)
            MyClsBlnREG_DWORD.SetRegValue(Registry.CurrentUser, STRegLocation & "\" & EnumTaskType.Network.ToString, "NetworkNoInput", value)
        End Set
    End Property

    ''' <summary>
    ''' The Rest subkey holds a single interval, which defaults to 60.
    ''' </summary>
    Public Property RestInterval() As Integer
        Get
            Return MyClsREG_DWORD.GetRegValue(Registry.CurrentUser, STRegLocation & "\" & EnumTaskType.Rest.ToString, "RestInterval", 60)
        End Get
        Set(ByVal value As Integer)
            MyClsREG_DWORD.SetRegValue(Registry.CurrentUser, STRegLocation & "\" & EnumTaskType.Rest.ToString, "RestInterval", value, -2)
        End Set
    End Property


    '*************************************************************************************************
    Public Function KeyboardMouseInput() As Boolean
        ' Any exception ends in the Return False below, the same result as having no recent input.
        Try
            Dim dwIdleTime As Integer
            Dim nTickCount As Integer
            Dim nLastTickCount As Integer
            Dim nLastInputTime As Integer
            Dim inputInfo As LASTINPUTINFO

            ' The tick count is read before the API call. Input arriving in between gives a
            ' last-input time later than nTickCount, so the idle time comes out slightly negative.
            nTickCount = Environment.TickCount
            nLastInputTime = 0
            dwIdleTime = 0

            inputInfo = New LASTINPUTINFO()
            ' Sets cbSize to 8 before the call, since the API needs the structure size filled in.
            inputInfo.cbSize = Marshal.SizeOf(inputInfo)
            inputInfo.dwTime = 0

            ' If the call returns False, dwIdleTime stays 0, and the check below treats that as
            ' recent input.
            If GetLastInputInfo(inputInfo) Then
                ' dwTime's 32 bits are read as a signed value, as Environment.TickCount gives the
                ' same clock once it passes Integer.MaxValue after about 24.9 days.
                nLastTickCount = BitConverter.ToInt32(BitConverter.GetBytes(inputInfo.dwTime), 0)
                ' Idle milliseconds on the same wrapping clock. Near the wrap point the difference
                ' can exceed the Integer range. Under VB's default overflow checking, that throws
                ' and the Catch path returns False.
                dwIdleTime = nTickCount - nLastTickCount
            End If

            ' The / operator divides as Double, and CType rounds to the nearest integer with ties
            ' going to even. So 499 ms gives 0.499 → 0 → True, 500 ms gives 0.5 → 0 → True, and
            ' 1500 ms gives 1.5 → 2 → False. In effect, True means an idle time between -500 and
            ' 500 ms.
            If CType(dwIdleTime / 1000, Integer) = 0 Then
                Return True
            End If

        Catch ex As Exception

        End Try

        ' Reached when the idle time rounds to one second or more, or after an exception.
        Return False
    End Function
End Module
End Namespace
