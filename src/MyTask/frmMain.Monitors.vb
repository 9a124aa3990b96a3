' Drives four trigger monitors on the main form: overall CPU load, one chosen process's CPU share,
' keyboard and mouse inactivity, and network traffic. Load methods copy saved TaskSettings into
' the controls, sometimes deferring slow WMI work to a one-shot timer, and then set a per-section
' loaded flag. Start methods lock grbTriggerCondition and enable a tick timer; the shown tick
' handlers restart a countdown whenever the condition breaks and, once it runs out, call
' ExecuteAction and the matching Stop method. The shared IsMonitoringEnabled flag decides whether
' a tick only refreshes the readings or also counts down. Change handlers write control values
' back into TaskSettings.
Imports System.Management
Imports System.Runtime.InteropServices
Imports SystemNative

Namespace MyTask
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form


#Region "CPU Usage"
    ''' <summary>
    ''' Disables the timer first so the DoEvents below cannot dispatch a pending tick while the
    ''' countdown fields are only half set.
    ''' </summary>
    Public Sub CPUUsageStartMonitor()
        CpuUsageTimer.Enabled = False
        grbTriggerCondition.Enabled = False
        lbiCPUUsageStatus.Text = "Отслеживание"
        System.Windows.Forms.Application.DoEvents()
        lbiCPUUsageRemainSecond.Visible = True
        ' The duration is entered in minutes; for example, 2.5 minutes gives 150 seconds.
        CpuRemainSeconds = Convert.ToInt32(nudCPUUsageDuration.Value * 60)
        CpuCountdownStart = Environment.TickCount
        SetRunningState(False)
        CpuUsageTimer.Enabled = True
    End Sub

    ''' <summary>
    ''' Re-enables the timer at the end, so readings keep updating after monitoring stops, but with
    ''' IsMonitoringEnabled cleared a tick no longer counts down or acts.
    ''' </summary>
    Public Sub CPUUsageStopMonitor()
        CpuUsageTimer.Enabled = False
        IsMonitoringEnabled = False
        grbTriggerCondition.Enabled = True
        lbiCPUUsageStatus.Text = "Не задано"
        lbiCPUUsageRemainSecond.Visible = False
        SetRunningState(True)
        CpuUsageTimer.Enabled = True
    End Sub

    ''' <summary>
    ''' One handler serves three controls. The loaded flag keeps the control values that Load writes
    ''' from being copied straight back into TaskSettings.
    ''' </summary>
    Private Sub nudCPUUsageThreshold_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudCPUUsageThreshold.ValueChanged, nudCPUUsageDuration.ValueChanged, chkCPUUsageLastInput.CheckedChanged
        If IsCpuUsageLoaded Then
            TaskSettings.CpuUsageThreshold = Convert.ToInt32(nudCPUUsageThreshold.Value)
            TaskSettings.CpuUsageDurationMin = Convert.ToInt32(nudCPUUsageDuration.Value)
            TaskSettings.CpuUsageNoInput = chkCPUUsageLastInput.Checked
        End If
    End Sub

    ''' <summary>
    ''' Stores the enum name held as the combo's value, not the text it shows.
    ''' </summary>
    Private Sub CBCPUUsageAboveorLower_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBCPUUsageAboveorLower.SelectedIndexChanged
        If IsCpuUsageLoaded Then
            TaskSettings.CpuUsageAboveLower = CBCPUUsageAboveorLower.SelectedValue.ToString
        End If
    End Sub

    ''' <summary>
    ''' Not gated by IsCpuUsageLoaded, so the value set during loading is also written back.
    ''' </summary>
    Private Sub chbCPUUsageBeep_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chbCPUUsageBeep.CheckedChanged
        TaskSettings.CpuBeep = chbCPUUsageBeep.Checked
    End Sub

#End Region

#Region "Process Usage"

    Private Sub LoadProcessSettings()
        Try
            ' Each entry joins the shown text and the enum name with "#-#". ProcessUsageTimer_Tick
            ' compares SelectedValue against EnumLowerAbove names, so the value side must stay the
            ' enum name.
            Dim aList As New ArrayList()
            aList.Add("ниже#-#" & TaskSettings.EnumLowerAbove.Lower.ToString)
            aList.Add("выше#-#" & TaskSettings.EnumLowerAbove.Above.ToString)
            W7MPCL.ComboBoxSetting.AddDataToComboBox(CBProcessUsageLowerAbove, aList)
        Catch
        End Try

        Try
            ' A NumericUpDown throws when given a value outside its Minimum and Maximum, so a
            ' stored value out of range leaves the control at its designer value.
            NUDProcessThreshold.Value = TaskSettings.ProcessThreshold
        Catch
        End Try

        Try
            nudProcessDuration.Value = TaskSettings.ProcessDurationMin
        Catch
        End Try


        CBProcessUsageLowerAbove.SelectedValue = TaskSettings.ProcessAboveLower

        chkProcessUsageStartProcessExit.Checked = TaskSettings.ProcessExitStartAction
        chkProcessUsageLastInput.Checked = TaskSettings.ProcessNoInput
        chbProcessUsageBeep.Checked = TaskSettings.ProcessBeep

        ' Run with no selected row, this only disables OkButton. The process list is filled later,
        ' by the timer tick.
        livPrograms_SelectedIndexChanged(Nothing, Nothing)

        ' Defers the WMI process scan to the first timer tick, so loading returns before the slow
        ' query runs.
        InitProcessUsageTimer.Enabled = True
    End Sub
    Private Sub InitProcessUsageTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InitProcessUsageTimer.Tick
        ' Disposing the timer stops it, so this handler runs once.
        InitProcessUsageTimer.Dispose()
        RefreshProcessList()
        ' Set only after the scan. Selecting the top row during the scan does not trigger any
        ' settings write, since none of the process setting handlers listen to the list.
        IsProcessUsageLoaded = True
    End Sub

    ''' <summary>
    ''' Builds one row per WMI Win32_Process instance: the name, the process ID, and an empty third
    ''' column that the start and stop methods use as the status text.
    ''' </summary>
    Private Sub RefreshProcessList()
        Process.GetProcesses()
        Dim C As New ManagementClass("Win32_Process")
        Dim i_node As ManagementObject
        Dim oCollection As ManagementObjectCollection = C.GetInstances
        For Each i_node In oCollection
            Try
                ' Each property read has its own Try, so one unreadable property blanks only that
                ' value, not the whole row.
                Dim itm(2) As String
                Try
                    itm(0) = i_node("Name")
                Catch
                End Try

                Try
                    itm(1) = i_node("ProcessId").ToString
                Catch
                End Try

                itm(2) = ""
                Dim dll_path As String = ""
                Try
                    dll_path = i_node("ExecutablePath")
                Catch
                End Try

                Dim cmdline As String = ""
                Try
                    cmdline = i_node("CommandLine")
                Catch
                End Try

                Try
                    ' In VB a string that is Nothing compares equal to "", so a null CommandLine
                    ' or ExecutablePath counts as empty here and at the dll_path check below.
                    If cmdline <> "" AndAlso cmdline.ToLower.Contains("rundll32") Then
                        ' For rundll32 hosts the icon comes from the hosted DLL that the command
                        ' line names, not from rundll32 itself.
                        dll_path = W7MPCL.ParseFilePath.ExtractDLLFromRundll32(cmdline)
                    End If
                Catch
                End Try
                ' A row with no name makes ToLower throw; the outer Catch then drops that row.
                If IsSystemProcess(itm(0)) = False Then
                    Dim lvt As New ListViewItem(itm)
                    If dll_path <> "" Then
                        Dim logo As System.Drawing.Icon = W7MPCL.MyClsIcon.GetDefaultIconByDPI(GetPathFromDrive(dll_path), "")
                        If logo IsNot Nothing Then
                            IconImageList.Images.Add(logo)
                            ' The new icon is the last one in the list, so its index is Count - 1.
                            ' Rows without an icon keep the ListViewItem default of no image.
                            lvt.ImageIndex = IconImageList.Images.Count - 1
                        End If
                    End If

                    livPrograms.Items.Add(lvt)
                End If
            Catch
            End Try
        Next i_node
        ' Selecting the top row raises livPrograms_SelectedIndexChanged, which builds the counter
        ' for that process and starts ProcessUsageTimer.
        livPrograms.TopItem.Selected = True
    End Sub

    ''' <summary>
    ''' Returns True for names that are hidden from the list. The match is exact after lowercasing,
    ''' so an entry without ".exe" matches only a name with no extension.
    ''' </summary>
    Private Function IsSystemProcess(ByVal AppName As String) As Boolean
        AppName = AppName.ToLower
        If AppName = "winlogon.exe" _
            OrElse AppName = "svchost.exe" _
            OrElse AppName = "spoolsv.exe" _
            OrElse AppName = "smss.exe" _
            OrElse AppName = "services.exe" _
            OrElse AppName = "lsass.exe" _
            OrElse AppName = "inetinfo.exe" _
            OrElse AppName = "csrss.exe" _
            OrElse AppName = "idle" _
            OrElse AppName = "system" _
            OrElse AppName = "alg.exe" _
            OrElse AppName = "mdm.exe" _
            OrElse AppName = "explorer.exe" _
            OrElse AppName = "wudfhost.exe" _
            OrElse AppName = "dwm.exe" _
            OrElse AppName = "cftmon.exe" _
            OrElse AppName = "dllhost.exe" _
            OrElse AppName = "ehmsas.exe" _
            OrElse AppName = "ehtray.exe" _
            OrElse AppName = "taskeng.exe" _
            OrElse AppName = "slsvc.exe" _
            OrElse AppName = "unsecapp.exe" _
            OrElse AppName = "wmiprvse.exe" _
            OrElse AppName = "audiodg" _
            OrElse AppName = "wininit.exe" _
            OrElse AppName = "lsm.exe" _
            OrElse AppName = "conime" _
            OrElse AppName = "usnsvc.exe" _
            OrElse AppName = "ctfmon.exe" _
            OrElse AppName = "dllhost" _
            OrElse AppName = "mytask.exe" _
            OrElse AppName = "system idle process" _
            OrElse AppName = "taskhost.exe" _
            OrElse AppName = "searchindexer.exe" Then Return True

        Return False
    End Function

    ''' <summary>
    ''' Cuts any prefix before the drive letter. Returns "" when no ":\" is found, and also when it
    ''' is found at the very start of the string.
    ''' </summary>
    Private Function GetPathFromDrive(ByVal filePath As String) As String
        Try
            ' InStr is 1-based, so subtracting 2 gives the 0-based index of the drive letter. For
            ' "\??\C:\a.dll", InStr returns 6 and Substring(4) gives "C:\a.dll". When InStr
            ' returns 0, the index -2 makes Substring throw, and the Catch falls through to "".
            Return filePath.Substring(InStr(filePath, ":\") - 2)
        Catch
        End Try
        Return ""
    End Function

    Public Sub ProcessUsageStartMonitor()
        ProcessUsageTimer.Enabled = False
        grbTriggerCondition.Enabled = False
        lbiProcessUsageStatus.Text = "Отслеживание"
        System.Windows.Forms.Application.DoEvents()
        lbiProcessUsageRemainSecond.Visible = True
        ProcessRemainSeconds = Convert.ToInt32(nudProcessDuration.Value * 60)
        ProcessCountdownStart = Environment.TickCount

        SetRunningState(False)
        IsProcessExited = False
        ' Needs a selected row; with none, SelectedItems.Item(0) throws.
        livPrograms.SelectedItems.Item(0).SubItems(2).Text = "Отслеживание"
        ProcessUsageTimer.Enabled = True
    End Sub

    ''' <summary>
    ''' Unlike the other stop methods, this one does not re-enable its timer. ProcessUsageTimer_Tick
    ''' turns it back on at its end, except when it leaves early.
    ''' </summary>
    Public Sub ProcessUsageStopMonitor()
        ProcessUsageTimer.Enabled = False
        IsMonitoringEnabled = False
        grbTriggerCondition.Enabled = True
        lbiProcessUsageStatus.Text = "Не задано"
        System.Windows.Forms.Application.DoEvents()
        lbiProcessUsageRemainSecond.Visible = False
        SetRunningState(True)
        ' When the process has exited, the row's status text is left as it is.
        If IsProcessExited = False Then
            livPrograms.SelectedItems.Item(0).SubItems(2).Text = ""
        End If
    End Sub

    Private Sub ProcessUsageTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProcessUsageTimer.Tick
        ' The timer stays off while the tick runs, so the DoEvents calls cannot start a second
        ' tick on top of this one.
        ProcessUsageTimer.Enabled = False
        Try
            ' A process's "% Processor Time" counts across all cores and can pass 100, so dividing
            ' by the core count brings it into 0–100. For example, 150 on 4 cores gives 37.5,
            ' which CInt rounds to the even 38.
            ProcessUsagePercent = CInt(CInt(CpuUsageCounter.NextValue) / Environment.ProcessorCount)
            ' Mono's counter reads 0 for a process that has exited; this throws for it instead. A
            ' process that is not Mono's child is still found until its HasExited has been read.
            If Process.GetProcessById(CInt(livPrograms.SelectedItems.Item(0).SubItems(1).Text)).HasExited Then Throw New ArgumentException()
            lbiProcessUsageProcessorTime.Text = livPrograms.SelectedItems.Item(0).Text.Split("."c)(0) & " использует ЦП: " & ProcessUsagePercent.ToString & "%"
            System.Windows.Forms.Application.DoEvents()
            IsProcessExited = False
        Catch
            ' Any failure here counts as an exit, including GetProcessById throwing for a process
            ' ID that no longer exists.
            IsProcessExited = True
            ' When not monitoring, an exited process stops the timer for good; nothing re-enables
            ' it until the selection changes.
            If IsMonitoringEnabled = False Then ProcessUsageStopMonitor() : Exit Sub
        End Try
        If IsMonitoringEnabled Then
            If ProcessRemainSeconds > 1 Then
                ' This is entered while the process still runs, or after it exits when "start on
                ' exit" is unchecked. Only the second case, an exit without that option, ends here
                ' without an action.
                If IsProcessExited = False OrElse chkProcessUsageStartProcessExit.Checked = False Then
                    If IsProcessExited Then
                        ProcessUsageStopMonitor()
                        ' Rebuilds the list so the exited process disappears.
                        PBProcessUsageRefresh_Click(Nothing, Nothing)
                    Else
                        ' The countdown runs only while the condition holds. In Lower mode a
                        ' reading at or above the threshold restarts it; in Above mode a reading
                        ' below the threshold does.
                        If (CBProcessUsageLowerAbove.SelectedValue.ToString = TaskSettings.EnumLowerAbove.Lower.ToString AndAlso ProcessUsagePercent >= NUDProcessThreshold.Value) OrElse (CBProcessUsageLowerAbove.SelectedValue.ToString = TaskSettings.EnumLowerAbove.Above.ToString AndAlso ProcessUsagePercent < NUDProcessThreshold.Value) Then
                            ProcessCountdownStart = Environment.TickCount
                        End If
                        ' Remaining time is the duration minus the seconds since the last restart.
                        ' With 2 minutes and 30 s elapsed, this gives 120 - 30 = 90.
                        ProcessRemainSeconds = CInt(Convert.ToDouble(nudProcessDuration.Value * 60) - (Environment.TickCount - ProcessCountdownStart) / 1000)
                        lbiProcessUsageRemainSecond.Text = "Осталось: " & ProcessRemainSeconds & "s"
                        System.Windows.Forms.Application.DoEvents()
                        If chbProcessUsageBeep.Checked AndAlso ProcessRemainSeconds <= ReminderSeconds Then
                            Console.Beep()
                        End If
                        ' With the box checked, the countdown restarts on every tick where
                        ' TaskSettings.IsUserIdle() returns True.
                        If chkProcessUsageLastInput.Checked AndAlso TaskSettings.IsUserIdle() Then
                            ProcessCountdownStart = Environment.TickCount
                        End If
                    End If
                Else
                    ProcessUsageStopMonitor()
                    ExecuteAction()
                End If
            Else
                ' ProcessRemainSeconds is tested before it is recomputed, so the action runs on
                ' the tick after the shown countdown reaches 1 or less.
                ProcessUsageStopMonitor()
                ExecuteAction()
            End If
        End If
        ' Also runs after a stop or an action, so readings continue afterwards.
        ProcessUsageTimer.Enabled = True
    End Sub

    Private Sub livPrograms_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles livPrograms.SelectedIndexChanged
        ProcessUsageTimer.Enabled = False
        Try
            If livPrograms.SelectedItems.Count > 0 Then

                ' Reads the process ID from the second column, converting the text to Integer.
                Dim pID As Integer = livPrograms.SelectedItems(0).SubItems(1).Text
                Dim p As Process = Process.GetProcessById(pID)
                ' The old counter is released before it is replaced. When the process is already
                ' gone, GetProcessById throws first, the Catch swallows it, the old counter stays,
                ' and the timer remains off.
                CpuUsageCounter.Dispose()
                ' Windows names the counter instance by process name; Mono names it by process ID.
                CpuUsageCounter = New System.Diagnostics.PerformanceCounter("Process", "% Processor Time", If(Type.GetType("Mono.Runtime") Is Nothing, p.ProcessName, pID.ToString), True)
                OkButton.Enabled = True
                ' A PerformanceCounter's first NextValue returns 0, so the first tick after a new
                ' selection shows 0%.
                ProcessUsageTimer.Enabled = True
            Else
                OkButton.Enabled = False
            End If
        Catch
        End Try
    End Sub

    Private Sub PBProcessUsageRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PBProcessUsageRefresh.Click
        livPrograms.Items.Clear()
        ' Icons are cleared together with the rows, so the Count - 1 image indices start again at
        ' 0 and stay aligned.
        IconImageList.Images.Clear()
        RefreshProcessList()
    End Sub

    ''' <summary>
    ''' One handler for four controls. Like the other gated handlers, it writes only after
    ''' InitProcessUsageTimer_Tick has set IsProcessUsageLoaded.
    ''' </summary>
    Private Sub chkProcessUsageStartProcessExit_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NUDProcessThreshold.ValueChanged, chkProcessUsageStartProcessExit.CheckedChanged, chkProcessUsageLastInput.CheckedChanged, nudProcessDuration.ValueChanged
        If IsProcessUsageLoaded Then
            TaskSettings.ProcessThreshold = Convert.ToInt32(NUDProcessThreshold.Value)
            TaskSettings.ProcessDurationMin = Convert.ToInt32(nudProcessDuration.Value)
            TaskSettings.ProcessExitStartAction = chkProcessUsageStartProcessExit.Checked
            TaskSettings.ProcessNoInput = chkProcessUsageLastInput.Checked
        End If
    End Sub

    Private Sub CBProcessUsageLowerAbove_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBProcessUsageLowerAbove.SelectedIndexChanged
        If IsProcessUsageLoaded Then
            ' Assigns SelectedValue as it is, where the CPU and network handlers store its
            ' ToString.
            TaskSettings.ProcessAboveLower = CBProcessUsageLowerAbove.SelectedValue
        End If
    End Sub

    Private Sub chbProcessUsageBeep_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chbProcessUsageBeep.CheckedChanged
        TaskSettings.ProcessBeep = chbProcessUsageBeep.Checked
    End Sub
#End Region

#Region "Input"

    ''' <summary>
    ''' No list or timer is deferred here, so the section is marked loaded and OkButton is enabled
    ''' right away.
    ''' </summary>
    Private Sub LoadInputSettings()
        Try
            nudNoInputDuration.Value = TaskSettings.InputDurationMin
        Catch
        End Try

        OkButton.Enabled = True
        IsMonitorInputLoaded = True
    End Sub

    Private Sub MonitorInputTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MonitorInputTimer.Tick
        MonitorInputTimer.Enabled = False
        ' Idle checking only happens while monitoring. AndAlso skips IsInputIdleTimeExceeded
        ' otherwise, so its label is not refreshed either.
        If IsMonitoringEnabled AndAlso IsInputIdleTimeExceeded(Convert.ToInt64(nudNoInputDuration.Value * 60)) Then
            ' Unlike the process monitor, the action runs before the stop. InputStopMonitor also
            ' turns the timer back on.
            ExecuteAction()
            InputStopMonitor()
        End If
        MonitorInputTimer.Enabled = True
    End Sub

    ''' <summary>
    ''' Returns True once no keyboard or mouse input has arrived for limitSeconds in a row. Any
    ''' failure returns False.
    ''' </summary>
    Private Function IsInputIdleTimeExceeded(ByVal limitSeconds As Long) As Boolean
        Try

            ' The return value is not used. The call only refreshes InputInfo,
            ' which the comparison below reads.
            GetIdleTime()
            ' InputInfo.Time changes whenever new keyboard or mouse input arrives. Each change
            ' restarts the idle baseline, so only an unbroken quiet period counts.
            If LastInputTick <> InputInfo.Time Then
                LastInputTick = InputInfo.Time
                IdleStartTime = Environment.TickCount
                ' Right after new input, elapsed time is about 0, so this shows the full duration;
                ' for example, 5 minutes shows 300s.
                lbiInputRemainSecond.Text = "Осталось: " & Convert.ToInt32((nudNoInputDuration.Value * 60 * 1000 - (Environment.TickCount - IdleStartTime)) / 1000) & "s"
                System.Windows.Forms.Application.DoEvents()
                Return False
            Else
                lbiInputRemainSecond.Text = "Осталось: " & Convert.ToInt32((nudNoInputDuration.Value * 60 * 1000 - (Environment.TickCount - IdleStartTime)) / 1000) & "s"
                System.Windows.Forms.Application.DoEvents()
                ' / yields a Double, so 299.9 s elapsed against a limit of 300 is still False.
                If (Environment.TickCount - IdleStartTime) / 1000 >= limitSeconds Then
                    Return True
                End If
            End If
        Catch
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Returns the milliseconds since the last input, or 0 when the call fails. Callers here use
    ''' only its side effect on InputInfo.
    ''' </summary>
    Private Function GetIdleTime() As Long
        Try
            ' GetLastInputInfo requires Size to be set to the structure size before the call.
            InputInfo.Size = Marshal.SizeOf(InputInfo)
            If Not TaskSettings.GetLastInputInfo(InputInfo) Then Return 0
            ' InputInfo.Time is the tick count at the last input, so the difference is the idle
            ' time in milliseconds.
            Return Environment.TickCount - InputInfo.Time
        Catch
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' No countdown start is set here. IsInputIdleTimeExceeded takes its baseline from the last
    ''' input it sees.
    ''' </summary>
    Public Sub InputStartMonitor()
        MonitorInputTimer.Enabled = False
        grbTriggerCondition.Enabled = False
        lbiInputStatus.Text = "Отслеживание"
        System.Windows.Forms.Application.DoEvents()
        lbiInputRemainSecond.Visible = True
        SetRunningState(False)
        MonitorInputTimer.Enabled = True
    End Sub

    Public Sub InputStopMonitor()
        MonitorInputTimer.Enabled = False
        IsMonitoringEnabled = False
        grbTriggerCondition.Enabled = True
        lbiInputStatus.Text = "Не задано"
        System.Windows.Forms.Application.DoEvents()
        lbiInputRemainSecond.Visible = False
        SetRunningState(True)
        ' Keeps the timer running after the stop; with IsMonitoringEnabled cleared, the ticks do
        ' nothing.
        MonitorInputTimer.Enabled = True
    End Sub

    Private Sub nudNoInputDuration_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudNoInputDuration.ValueChanged
        If IsMonitorInputLoaded Then
            TaskSettings.InputDurationMin = Convert.ToInt32(nudNoInputDuration.Value)
        End If
    End Sub

#End Region

#Region "Network Traffic"
    Private Sub LoadNetworkSettings()
        Try
            Dim aList As New ArrayList()
            aList.Add("ниже#-#" & TaskSettings.EnumLowerAbove.Lower.ToString)
            aList.Add("выше#-#" & TaskSettings.EnumLowerAbove.Above.ToString)
            W7MPCL.ComboBoxSetting.AddDataToComboBox(CBNetworkTrafficLowerAbove, aList)
        Catch
        End Try

        Try
            nudNetworkThreshold.Value = TaskSettings.NetworkTrafficThreshold
        Catch
        End Try

        Try
            nudNetworkDuration.Value = TaskSettings.NetworkDurationMin
        Catch
        End Try

        CBNetworkTrafficLowerAbove.SelectedValue = TaskSettings.NetworkAboveLower

        chkNetworkTrafficLastInput.Checked = TaskSettings.NetworkNoInput
        chbNetworkBeep.Checked = TaskSettings.NetworkBeep

        ' Adapter detection uses WMI, so it is deferred to the first tick of this timer.
        NetworkTrafficStartupTimer.Enabled = True
    End Sub

    ''' <summary>
    ''' Disposing the timer makes this a one-shot handler. OkButton and the loaded flag are set
    ''' whether or not an adapter is found.
    ''' </summary>
    Private Sub NetworkTrafficStartupTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NetworkTrafficStartupTimer.Tick
        NetworkTrafficStartupTimer.Dispose()
        ' The adapter name is used as the counter instance, which writes "(", ")", "#", "/" and
        ' "\" as "[", "]" and "_". With several connected adapters, the last one WMI returns is used.
        NetworkAdapterName = GetConnectedAdapterName().Replace("(", "[").Replace(")", "]").Replace("#", "_").Replace("/", "_").Replace("\", "_") 'Получить имя активного сетевого подключения
        If NetworkAdapterName <> "" Then
            Try
                BytesReceivedCounter = New System.Diagnostics.PerformanceCounter("Network Interface", "Bytes Received/sec", NetworkAdapterName)
                BytesSentCounter = New System.Diagnostics.PerformanceCounter("Network Interface", "Bytes Sent/sec", NetworkAdapterName)
                ' Stores the starting raw counts, so the first traffic tick measures only what
                ' arrived since now.
                LastBytesReceived = BytesReceivedCounter.NextSample.RawValue
                LastBytesSent = BytesSentCounter.NextSample.RawValue
                NetworkTrafficTimer.Enabled = True
            Catch
                ' Marks the counters as unusable; NetworkTrafficTimer_Tick checks this field
                ' before reading them.
                BytesReceivedCounter = Nothing
            End Try
        End If
        OkButton.Enabled = True
        IsNetworkTrafficLoaded = True
    End Sub

    ''' <summary>
    ''' Returns "" when no adapter matches or WMI fails, and the caller then skips counter setup.
    ''' </summary>
    Private Function GetConnectedAdapterName() As String ' Собираем информацию
        Dim _networkName As String = ""
        Try
            Dim queryCollection As ManagementObjectSearcher = New ManagementObjectSearcher("SELECT * FROM Win32_NetworkAdapter WHERE NetConnectionStatus=2")
            Dim moc As ManagementObjectCollection = queryCollection.Get()
            Dim mo As ManagementObject
            For Each mo In moc
                _networkName = mo("Name")
            Next mo
        Catch
        End Try

        Return _networkName
    End Function

    Private Sub NetworkTrafficTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NetworkTrafficTimer.Tick
        NetworkTrafficTimer.Enabled = False
        ' Without a connected adapter whose counters could be read there is nothing to measure, and
        ' the timer stays off.
        If BytesReceivedCounter Is Nothing Then Exit Sub
        ' The raw value of these per-second counters is a running byte total. The difference from
        ' the previous tick gives the bytes moved between the two ticks.
        BytesReceived = BytesReceivedCounter.NextSample.RawValue
        BytesSent = BytesSentCounter.NextSample.RawValue
        DownloadedBytes = BytesReceived - LastBytesReceived
        UploadedBytes = BytesSent - LastBytesSent
        NetworkTrafficKbps = W7MPCL.FormatUnit.GetFormatedKB(DownloadedBytes + UploadedBytes)
        lbiNetworkTrafficSpeed.Text = "Сетевой трафик: " & NetworkTrafficKbps & "kbps" & " (D: " & W7MPCL.FormatUnit.GetFormatedKB(DownloadedBytes) & "; U: " & W7MPCL.FormatUnit.GetFormatedKB(UploadedBytes) & ")"
        System.Windows.Forms.Application.DoEvents()
        If IsMonitoringEnabled Then
            If NetworkRemainSeconds > 1 Then
                ' The countdown restarts whenever the condition breaks. In Lower mode, traffic at
                ' or above the threshold restarts it; in Above mode, traffic below the threshold
                ' does.
                If (CBNetworkTrafficLowerAbove.SelectedValue = TaskSettings.EnumLowerAbove.Lower.ToString AndAlso nudNetworkThreshold.Value <= NetworkTrafficKbps) OrElse (CBNetworkTrafficLowerAbove.SelectedValue = TaskSettings.EnumLowerAbove.Above.ToString AndAlso nudNetworkThreshold.Value > NetworkTrafficKbps) Then
                    NetworkCountdownStart = Environment.TickCount
                End If
                ' Same arithmetic as the process countdown: the duration in seconds minus the
                ' seconds since the last restart.
                NetworkRemainSeconds = CInt(Convert.ToDouble(nudNetworkDuration.Value * 60) - (Environment.TickCount - NetworkCountdownStart) / 1000)
                lbiNetworkTrafficRemainSecond.Text = "Осталось: " & NetworkRemainSeconds & "s"
                System.Windows.Forms.Application.DoEvents()
                If chbNetworkBeep.Checked AndAlso NetworkRemainSeconds <= ReminderSeconds Then
                    Console.Beep()
                End If
                If chkNetworkTrafficLastInput.Checked AndAlso TaskSettings.IsUserIdle() Then
                    NetworkCountdownStart = Environment.TickCount
                End If
            Else
                ' Because the remaining time is tested before it is recomputed, the action fires
                ' on the tick after the countdown reaches 1 or less.
                ExecuteAction()
                NetworkTrafficStopMonitor()
            End If
        End If
        ' Runs on every tick, monitoring or not, so each difference always covers exactly one tick
        ' interval.
        LastBytesReceived = BytesReceived
        LastBytesSent = BytesSent
        NetworkTrafficTimer.Enabled = True
    End Sub

    ''' <summary>
    ''' Disabling the timer first keeps the DoEvents below from running a tick while the countdown
    ''' fields are being reset.
    ''' </summary>
    Public Sub NetworkTrafficStartMonitor()
        NetworkTrafficTimer.Enabled = False
        grbTriggerCondition.Enabled = False
        lbiNetworkTrafficStatus.Text = "Отслеживание"
        System.Windows.Forms.Application.DoEvents()
        lbiNetworkTrafficRemainSecond.Visible = True
        NetworkRemainSeconds = Convert.ToInt32(nudNetworkDuration.Value * 60)
        NetworkCountdownStart = Environment.TickCount
        SetRunningState(False)
        NetworkTrafficTimer.Enabled = True
    End Sub

    Public Sub NetworkTrafficStopMonitor()
        NetworkTrafficTimer.Enabled = False
        grbTriggerCondition.Enabled = True
        IsMonitoringEnabled = False
        lbiNetworkTrafficStatus.Text = "Не задано"
        System.Windows.Forms.Application.DoEvents()
        lbiNetworkTrafficRemainSecond.Visible = False
        SetRunningState(True)
        ' Restarts the timer so the speed label keeps updating. If the counters could not be
        ' created, the next tick exits at once and leaves the timer off.
        NetworkTrafficTimer.Enabled = True
    End Sub

    ''' <summary>
    ''' Writes back only after IsNetworkTrafficLoaded is set, so the values that LoadNetworkSettings
    ''' puts into the controls are not saved again.
    ''' </summary>
    Private Sub nudNetworkThreshold_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudNetworkThreshold.ValueChanged, nudNetworkDuration.ValueChanged, chkCPUUsageLastInput.CheckedChanged
        If IsNetworkTrafficLoaded Then
            TaskSettings.NetworkTrafficThreshold = Convert.ToInt32(nudNetworkThreshold.Value)
            TaskSettings.NetworkDurationMin = Convert.ToInt32(nudNetworkDuration.Value)
            TaskSettings.NetworkNoInput = chkNetworkTrafficLastInput.Checked
        End If
    End Sub

    ''' <summary>
    ''' Besides the shared handler above, this one also stores the network input option on its own.
    ''' </summary>
    Private Sub chkNetworkTrafficLastInput_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkNetworkTrafficLastInput.CheckedChanged
        If IsNetworkTrafficLoaded Then
            TaskSettings.NetworkNoInput = chkNetworkTrafficLastInput.Checked
        End If
    End Sub

    Private Sub CBNetworkTrafficLowerAbove_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBNetworkTrafficLowerAbove.SelectedIndexChanged
        If IsNetworkTrafficLoaded Then
            TaskSettings.NetworkAboveLower = CBNetworkTrafficLowerAbove.SelectedValue.ToString
        End If
    End Sub

    ''' <summary>
    ''' Not gated by the loaded flag, so the value set during loading is written back too.
    ''' </summary>
    Private Sub chbNetworkBeep_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chbNetworkBeep.CheckedChanged
        TaskSettings.NetworkBeep = chbNetworkBeep.Checked
    End Sub
#End Region

End Class
End Namespace
