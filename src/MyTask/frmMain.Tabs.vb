' Wires the main form's tabs to the monitors they start. The first visit to a tab loads its stored
' settings. OkButton starts or stops the selected tab's monitor, and SetRunningState locks the
' tabs and flips the button while a monitor runs. Control events write settings back through
' TaskSettings once a tab's loaded flag is set. Session and USB rules are ListView rows saved as
' strings; each matching ticked row runs ExecuteAction with SelectedActionName taken from a hidden
' tag column. The rest timer counts down an interval that a long pause in input restarts, and
' auto-start entries go in the user's Run key.
Imports Microsoft.Win32
Imports System.Security.AccessControl
Imports System.Security
Imports System.Threading
Imports System.Management
Imports DevComponents.DotNetBar
Imports W7MPCL
Imports SystemNative
Namespace MyTask
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Define"

#End Region

#Region "SetRunningState"


    ''' <summary>
    ''' isStopping False (the default) enters the running state and True leaves it. Tag changes
    ''' together with Text because OkButton_Click chooses start or stop from Tag.
    ''' IsMonitoringEnabled is the flag TakeRestTimer_Tick checks before counting. Disabling
    ''' SuperTabControl1 stops the user from switching tabs while a monitor runs, so
    ''' OnSelectedTabChanged cannot turn its timer off.
    ''' </summary>
    Private Sub SetRunningState(Optional isStopping As Boolean = False)

        If Not isStopping Then

            SuperTabControl1.Enabled = False
            panActionType.Enabled = False
            IsMonitoringEnabled = True
            OkButton.Text = "Стоп"
            OkButton.Tag = "Стоп"

        Else

            SuperTabControl1.Enabled = True
            panActionType.Enabled = True
            IsMonitoringEnabled = False
            OkButton.Text = "Запуск"
            OkButton.Tag = "Запуск"

        End If

    End Sub

#End Region

#Region "btnXClose_Click"


    Private Sub btnXViewTaskScheduler_Click(sender As Object, e As EventArgs) Handles btnXViewTaskScheduler.Click

        ' Starts the manager from the program's folder and waits for it to exit. WaitForExit runs
        ' on the UI thread, so this form does not respond until then. Any failure, such as a
        ' missing file, is shown as its message.
        Try
            Dim myprocess As New Process()
            myprocess.StartInfo.FileName = Application.StartupPath & "\TaskSchedulerManager.exe"
            myprocess.Start()
            myprocess.WaitForExit()
            myprocess.Dispose()

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub


    Private Sub btnXClose_Click(sender As Object, e As EventArgs) Handles btnXClose.Click
        Me.Close()
    End Sub
#End Region

#Region "SuperTabControl1_SelectedTabChanged"

    Private Sub OnSelectedTabChanged(sender As Object, e As SuperTabStripSelectedTabChangedEventArgs) Handles SuperTabControl1.SelectedTabChanged

        ' Every tab timer is stopped first, so only the branch below for the selected tab can turn
        ' one back on.
        CpuUsageTimer.Enabled = False     'CPU
        MonitorInputTimer.Enabled = False     'MonitorInput
        NetworkTrafficTimer.Enabled = False     ' NetworkTraffic
        ProcessUsageTimer.Enabled = False     'ProcessUsage
        TakeRestTimer.Enabled = False     'TakeRest 

        If SuperTabControl1.SelectedTab Is stiScheduledTask Then    ' 任务计划
            If Not IsScheduledTaskLoaded Then

                FillWeekDays()

            End If

            ' The handler is called directly with Nothing for sender and args, so it must not use
            ' them. It re-runs its work on the current task name each time this tab is shown.
            txtTaskName_TextChanged(Nothing, Nothing)

        ElseIf SuperTabControl1.SelectedTab Is stiCPUUsage Then

            ' The first visit goes to the tab's Load method; later visits only restart the tab's
            ' timer and re-enable OkButton. The branches below follow the same pattern.
            If Not IsCpuUsageLoaded Then
                LoadCpuSettings()
            Else
                CpuUsageTimer.Enabled = True
                OkButton.Enabled = True
            End If
        ElseIf SuperTabControl1.SelectedTab Is stiProcessUsage Then

            If Not IsProcessUsageLoaded Then
                LoadProcessSettings()
            Else
                ProcessUsageTimer.Enabled = True
                ' Rather than enabling OkButton here, the list's selection handler is re-run with
                ' Nothing arguments.
                Call livPrograms_SelectedIndexChanged(Nothing, Nothing)
            End If
        ElseIf SuperTabControl1.SelectedTab Is stiMonitorInput Then


            If Not IsMonitorInputLoaded Then

                LoadInputSettings()
            Else
                MonitorInputTimer.Enabled = True
                OkButton.Enabled = True
            End If
        ElseIf SuperTabControl1.SelectedTab Is stiNetworkTraffic Then

            If Not IsNetworkTrafficLoaded Then
                LoadNetworkSettings()
            Else
                NetworkTrafficTimer.Enabled = True
                OkButton.Enabled = True
            End If
        ElseIf SuperTabControl1.SelectedTab Is stiTakeRest Then

            If Not IsTakeRestLoaded Then
                LoadRestSettings()
            Else
                TakeRestTimer.Enabled = True
                OkButton.Enabled = True
            End If

        ElseIf SuperTabControl1.SelectedTab Is stiUSBEvent Then

            ' The USB and session tabs have no timer to restart, because their monitors are driven
            ' by events.
            If Not IsUsbEventLoaded Then
                LoadUsbSettings()
            Else
                OkButton.Enabled = True
            End If

        ElseIf SuperTabControl1.SelectedTab Is stiSessionEvents Then

            If Not IsSessionEventLoaded Then
                LoadSessionEventSettings()
            Else
                OkButton.Enabled = True
            End If
        End If

        ' Once the form is initialised, the action-type handler is re-run with Nothing arguments,
        ' so the action settings are applied again for the new tab.
        If IsInitialized = True Then
            Call cboActionType_SelectedIndexChanged(Nothing, Nothing)
        End If
    End Sub

#End Region

#Region "Tray Icon Menu"

    Private Sub TSMIOpen_Click(sender As Object, e As EventArgs) Handles TSMIOpen.Click


        ' The tray icon goes away because the window is back. Show alone would leave a minimised
        ' window minimised, hence the WindowState reset.
        TrayIcon.Visible = False
        Me.Show()

        Me.WindowState = FormWindowState.Normal

    End Sub

    Private Sub TSMIExit_Click(sender As Object, e As EventArgs) Handles TSMIExit.Click

        ' Hiding the icon before Close keeps it from lingering in the notification area after the
        ' form is gone.
        TrayIcon.Visible = False

        Me.Close()
    End Sub


    Private Sub TrayIcon_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles TrayIcon.MouseClick
        ' Single and double left clicks both go through TSMIOpen, so opening the window has one
        ' code path.
        If e.Button = System.Windows.Forms.MouseButtons.Left Then

            TSMIOpen.PerformClick()

        End If
    End Sub


    '托盘双击
    Private Sub TrayIcon_MouseDoubleClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles TrayIcon.MouseDoubleClick
        If e.Button = System.Windows.Forms.MouseButtons.Left Then

            TSMIOpen.PerformClick()

        End If

    End Sub


    Private Sub MinimizeToTray()

        ' The tray entry copies the form's icon and title as they are at the moment of minimising.
        Me.TrayIcon.Icon = Me.Icon
        Me.TrayIcon.Text = Me.Text

        Me.TrayIcon.Visible = True
        ' A hidden window has no taskbar button, so ShowInTaskbar stays as it is: Mono recreates
        ' the window for it, and a minimised one then waits for a window manager to map it.
        Me.Hide()
    End Sub

#End Region

#Region "OkButton_Click"

    ''' <summary>
    ''' The Tag says what the button does now: "Запуск" starts what the selected tab offers,
    ''' "Стоп" stops the monitor that runs.
    ''' </summary>
    Private Sub OkButton_Click(sender As Object, e As EventArgs) Handles OkButton.Click
        ' Tag, not Text, is compared, and SetRunningState keeps both set to the same word. Input
        ' is validated only when starting.
        If OkButton.Tag = "Запуск" Then
            If Not ValidateActionInput() Then Exit Sub
            If SuperTabControl1.SelectedTab Is stiScheduledTask Then
                ScheduleTask()
            ElseIf SuperTabControl1.SelectedTab Is stiCPUUsage Then
                CPUUsageStartMonitor()
            ElseIf SuperTabControl1.SelectedTab Is stiProcessUsage Then
                ProcessUsageStartMonitor()
            ElseIf SuperTabControl1.SelectedTab Is stiMonitorInput Then
                InputStartMonitor()
            ElseIf SuperTabControl1.SelectedTab Is stiNetworkTraffic Then
                NetworkTrafficStartMonitor()
            ElseIf SuperTabControl1.SelectedTab Is stiTakeRest Then
                TakeRestStartMonitor()
            ElseIf SuperTabControl1.SelectedTab Is stiUSBEvent Then
                UsbEventStartMonitor()
            ElseIf SuperTabControl1.SelectedTab Is stiSessionEvents Then
                SessionEventStartMonitor()
            End If
        Else
            ' There is no branch for the scheduled-task tab here, so with that tab selected a Стоп
            ' tag does nothing.
            If SuperTabControl1.SelectedTab Is stiCPUUsage Then
                CPUUsageStopMonitor()
            ElseIf SuperTabControl1.SelectedTab Is stiProcessUsage Then
                ProcessUsageStopMonitor()
            ElseIf SuperTabControl1.SelectedTab Is stiMonitorInput Then
                InputStopMonitor()
            ElseIf SuperTabControl1.SelectedTab Is stiNetworkTraffic Then
                NetworkTrafficStopMonitor()
            ElseIf SuperTabControl1.SelectedTab Is stiTakeRest Then
                TakeRestStopMonitor()
            ElseIf SuperTabControl1.SelectedTab Is stiUSBEvent Then
                UsbEventStopMonitor()
            ElseIf SuperTabControl1.SelectedTab Is stiSessionEvents Then
                SessionEventStopMonitor()
            End If
        End If
    End Sub

#End Region

#Region "Auto Monitor"

    ''' <summary>
    ''' Windows runs each value under this HKCU key as a command when this user logs on.
    ''' </summary>
    Private Const RunKeyPath As String = "Software\Microsoft\Windows\CurrentVersion\Run"

    ''' <summary>
    ''' The program starts at logon with the argument while a Run value named after it holds
    ''' MyTask.exe's path and the argument.
    ''' </summary>
    Private Function IsAutoMonitorSet(argument As String) As Boolean
        ' The value name is ProductName followed by the argument; for example, the argument Rest
        ' gives ProductName & "Rest". Any non-empty value counts as set, whatever path it holds.
        Return MyClsREG_SZ.GetRegValue(Registry.CurrentUser, RunKeyPath, Application.ProductName & argument, "") <> ""
    End Function

    Private Sub SetAutoMonitor(argument As String, enabled As Boolean)
        If enabled Then
            ' The data is the quoted executable path, a space, then the argument. The quotes keep
            ' a path with spaces as one token, and Program.Main reads the argument back as its
            ' single command-line argument.
            MyClsREG_SZ.SetRegValue(Registry.CurrentUser, RunKeyPath, Application.ProductName & argument, """" & Application.ExecutablePath & """ " & argument)
        Else
            ' CreateSubKey opens the key, creating it if absent. DeleteValue with False does not
            ' throw when the value is already gone, so unticking when nothing is stored is
            ' harmless.
            Using runKey As RegistryKey = Registry.CurrentUser.CreateSubKey(RunKeyPath)
                runKey.DeleteValue(Application.ProductName & argument, False)
            End Using
        End If
    End Sub

#End Region

#Region "Take Rest"

    ''' <summary>
    ''' A pause in input this long counts as a rest.
    ''' </summary>
    Private Const RestPauseSeconds As Integer = 300

    Private Sub LoadRestSettings()
        Try
            ' Assigning Value throws when the stored number is outside the control's
            ' Minimum..Maximum; the Catch then keeps the control's current value.
            nudTakeRestInterval.Value = TaskSettings.RestInterval
        Catch
        End Try
        ' If this changes Checked, it raises chbTakeRestBeep_CheckedChanged, which has no loaded
        ' check and writes the same value back.
        chbTakeRestBeep.Checked = TaskSettings.RestBeep
        ' If this changes Checked to True, it raises chkRestAutoMonitor_CheckedChanged, which
        ' rewrites the Run value with the current executable path.
        chkRestAutoMonitor.Checked = IsAutoMonitorSet(TaskSettings.EnumTaskType.Rest.ToString)
        OkButton.Enabled = True
        ' This flag gates saving the interval and is set only after the stored value is loaded.
        IsTakeRestLoaded = True
    End Sub

    Public Sub TakeRestStartMonitor()
        ' The timer is off while the labels are set up, and DoEvents lets the status text paint
        ' before the countdown starts.
        TakeRestTimer.Enabled = False
        lbiTakeRestStatus.Text = "Отслеживание"
        System.Windows.Forms.Application.DoEvents()
        lbiTakeRestRemainSecond.Visible = True
        lbiTakeRestCounts.Visible = True
        ' The rest prompt is a notification message, whatever the action list shows.
        SelectedActionName = PublicEnum.EnumActionType.NotifyMessage.ToString
        ' The interval is copied once here; TakeRestTimer_Tick uses this copy, not the control.
        RestIntervalMinutes = Convert.ToInt32(nudTakeRestInterval.Value)
        ' TickCount counts milliseconds, and the countdown is measured as the difference from this
        ' mark.
        RestCountdownStart = Environment.TickCount
        ' SetRunningState(False) sets IsMonitoringEnabled, which the tick checks, before the timer
        ' is enabled.
        SetRunningState(False)
        TakeRestTimer.Enabled = True
    End Sub

    Public Sub TakeRestStopMonitor()
        ' The timer is turned off before SetRunningState clears IsMonitoringEnabled, so no tick
        ' runs in between.
        TakeRestTimer.Enabled = False
        lbiTakeRestStatus.Text = "Не задано"
        System.Windows.Forms.Application.DoEvents()
        lbiTakeRestRemainSecond.Visible = False
        SetRunningState(True)
    End Sub

    Private Sub TakeRestTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TakeRestTimer.Tick
        ' The timer stays off for the whole tick, so a tick cannot start again while DoEvents
        ' pumps messages or ExecuteAction runs. It is turned back on at the end.
        TakeRestTimer.Enabled = False
        If IsMonitoringEnabled Then
            ' The interval counts from RestCountdownStart; a long pause in input counts as a rest
            ' and starts it again, so it counts down only while the user is at the computer.
            If GetIdleTime() >= RestPauseSeconds * 1000 Then
                RestCountdownStart = Environment.TickCount
            End If
            ' Example: with a 60-minute interval and 90,500 ms since the mark, 3600 - 90.5 =
            ' 3509.5, which CInt rounds to even, giving 3510. The value reaches zero or below once
            ' the whole interval has passed.
            Dim remainSeconds As Integer = CInt(RestIntervalMinutes * 60 - (Environment.TickCount - RestCountdownStart) / 1000)
            lbiTakeRestRemainSecond.Text = "Осталось: " & remainSeconds & "s"
            System.Windows.Forms.Application.DoEvents()
            ' Once within ReminderSeconds of the end, every tick beeps until the action runs.
            If chbTakeRestBeep.Checked AndAlso remainSeconds <= ReminderSeconds Then Console.Beep()
            If remainSeconds <= 0 Then
                ExecuteAction()
                TakeRestCount += 1
                lbiTakeRestCounts.Text = "Отдых: " & TakeRestCount
                ' The mark is reset after the action, so the next interval counts from the moment
                ' the action ran.
                RestCountdownStart = Environment.TickCount
            End If
        End If
        TakeRestTimer.Enabled = True
    End Sub

    Private Sub nudTakeRestInterval_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudTakeRestInterval.ValueChanged
        If IsTakeRestLoaded Then
            TaskSettings.RestInterval = Convert.ToInt32(nudTakeRestInterval.Value)
        End If
    End Sub

    Private Sub chbTakeRestBeep_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chbTakeRestBeep.CheckedChanged
        ' Writes on every change, including one that LoadRestSettings causes.
        TaskSettings.RestBeep = chbTakeRestBeep.Checked
    End Sub

    Private Sub chkRestAutoMonitor_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRestAutoMonitor.CheckedChanged
        ' The Rest name is the argument that Program.Main matches case-insensitively to set
        ' IsRestLaunch.
        SetAutoMonitor(TaskSettings.EnumTaskType.Rest.ToString, chkRestAutoMonitor.Checked)
    End Sub

#End Region

#Region "Event Lists"

    ''' <summary>
    ''' Each row is kept as its tick followed by its cells, joined by "#-#".
    ''' </summary>
    Private Function EventListToStrings(ByVal listView As ListView) As String()
        Dim rows As New List(Of String)
        For Each item As ListViewItem In listView.Items
            ' SubItems(0) is the item's own text, so a ticked row shown as A | B gives
            ' "True#-#A#-#B". No cell may contain "#-#", or the row splits into extra cells when
            ' it is read back.
            Dim cells As New List(Of String) From {item.Checked.ToString}
            For Each cell As ListViewItem.ListViewSubItem In item.SubItems
                cells.Add(cell.Text)
            Next
            rows.Add(String.Join("#-#", cells))
        Next
        Return rows.ToArray()
    End Function

    Private Sub StringsToEventList(ByVal rows() As String, ByVal listView As ListView)
        listView.Items.Clear()
        ' A missing registry value arrives as Nothing and leaves the list empty.
        If rows Is Nothing Then Exit Sub
        For Each row As String In rows
            Dim cells() As String = Split(row, "#-#")
            ' The first cell is the tick. The remaining cells go to the ListViewItem constructor,
            ' whose first string becomes the item text and the others its subitems, mirroring
            ' EventListToStrings. CBool parses the "True" or "False" that Boolean.ToString wrote.
            Dim item As New ListViewItem(cells.Skip(1).ToArray())
            item.Checked = CBool(cells(0))
            listView.Items.Add(item)
        Next
    End Sub

#End Region

#Region "Session Events"

    Private Sub LoadSessionEventSettings()
        Try
            ' Each entry is display text, then "#-#", then the SessionSwitchReason name. That name
            ' is what cboSessionEvents.SelectedValue returns, and btiAddLockTurnOffMonitor relies
            ' on it when it selects by name.
            Dim arrSessionEvent As New ArrayList()
            arrSessionEvent.Add("Блокировка сеанса" & "#-#" & SessionSwitchReason.SessionLock.ToString)
            arrSessionEvent.Add("Разблокировка сеанса" & "#-#" & SessionSwitchReason.SessionUnlock.ToString)
            arrSessionEvent.Add("Вход в систему" & "#-#" & SessionSwitchReason.SessionLogon.ToString)
            arrSessionEvent.Add("Выход из системы" & "#-#" & SessionSwitchReason.SessionLogoff.ToString)
            arrSessionEvent.Add("Подключение консоли" & "#-#" & SessionSwitchReason.ConsoleConnect.ToString)
            arrSessionEvent.Add("Отключение консоли" & "#-#" & SessionSwitchReason.ConsoleDisconnect.ToString)
            arrSessionEvent.Add("Удалённое подключение" & "#-#" & SessionSwitchReason.RemoteConnect.ToString)
            arrSessionEvent.Add("Удалённое отключение" & "#-#" & SessionSwitchReason.RemoteDisconnect.ToString)
            ComboBoxSetting.AddDataToComboBox(cboSessionEvents, arrSessionEvent)
        Catch
        End Try
        StringsToEventList(TaskSettings.SessionEvents, livSessionEvents)
        ' If this changes Checked to True, it raises cbiSessionEventAutoMonitor_CheckedChanged,
        ' which rewrites the Run value with the current executable path.
        cbiSessionEventAutoMonitor.Checked = IsAutoMonitorSet(Program.SessionEventArgument)
        ' Called directly so the remove button starts disabled when nothing is selected.
        livSessionEvents_SelectedIndexChanged(Nothing, Nothing)
        OkButton.Enabled = True
        ' Set last, so loading the rows does not save them back half-way.
        IsSessionEventLoaded = True
    End Sub

    Private Sub SaveSessionEvents(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles livSessionEvents.ItemChecked
        If IsSessionEventLoaded Then
            ' The whole list is written each time, replacing the stored array.
            TaskSettings.SessionEvents = EventListToStrings(livSessionEvents)
        End If
    End Sub

    Private Sub btiAddCustomEvent_Click(sender As Object, e As EventArgs) Handles btiAddCustomEvent.Click
        ' The hidden Event Tag and Action Type Tag columns hold the names that the handler matches.
        Dim item As New ListViewItem(New String() {cboSessionEvents.Text, cboActionType.Text, cboSessionEvents.SelectedValue.ToString, cboActionType.SelectedValue.ToString})
        ' Column order is 0 event text, 1 action text, 2 SessionSwitchReason name, 3 action name.
        ' OnSessionSwitch reads columns 2 and 3 by index, so this order must not change.
        item.Checked = True
        livSessionEvents.Items.Add(item)
        ' Removing or clearing items raises no ItemChecked, so each edit saves explicitly; the
        ' same call follows adding.
        SaveSessionEvents(Nothing, Nothing)
    End Sub

    Private Sub btiAddLockTurnOffMonitor_Click(sender As Object, e As EventArgs) Handles btiAddLockTurnOffMonitor.Click
        ' Both combos are preset by value name and the add handler is reused, so this row is built
        ' exactly like a custom one.
        cboSessionEvents.SelectedValue = SessionSwitchReason.SessionLock.ToString
        cboActionType.SelectedValue = PublicEnum.EnumActionType.TurnOffMonitor.ToString
        btiAddCustomEvent_Click(Nothing, Nothing)
    End Sub

    Private Sub btiRemoveSelectedEvent_Click(sender As Object, e As EventArgs) Handles btiRemoveSelectedEvent.Click
        For Each item As ListViewItem In livSessionEvents.SelectedItems
            livSessionEvents.Items.Remove(item)
        Next
        SaveSessionEvents(Nothing, Nothing)
    End Sub

    Private Sub btiRemoveAllEvents_Click(sender As Object, e As EventArgs) Handles btiRemoveAllEvents.Click
        livSessionEvents.Items.Clear()
        SaveSessionEvents(Nothing, Nothing)
    End Sub

    Private Sub livSessionEvents_SelectedIndexChanged(sender As Object, e As EventArgs) Handles livSessionEvents.SelectedIndexChanged
        btiRemoveSelectedEvent.Enabled = livSessionEvents.SelectedItems.Count > 0
    End Sub

    Private Sub cbiSessionEventAutoMonitor_CheckedChanged(sender As Object, e As EventArgs) Handles cbiSessionEventAutoMonitor.CheckedChanged
        SetAutoMonitor(Program.SessionEventArgument, cbiSessionEventAutoMonitor.Checked)
    End Sub

    Public Sub SessionEventStartMonitor()
        ' SystemEvents is static and keeps a reference to this handler, and so to the form, until
        ' RemoveHandler. AddressOf the same method on the same instance gives an equal delegate,
        ' so the stop call removes this subscription.
        AddHandler SystemEvents.SessionSwitch, AddressOf OnSessionSwitch
        lbiSessionEventStatus.Text = "Отслеживание"
        SetRunningState(False)
    End Sub

    Public Sub SessionEventStopMonitor()
        RemoveHandler SystemEvents.SessionSwitch, AddressOf OnSessionSwitch
        lbiSessionEventStatus.Text = "Не задано"
        SetRunningState(True)
    End Sub

    ''' <summary>
    ''' Runs the action of each ticked row whose event is the one that came.
    ''' </summary>
    Private Sub OnSessionSwitch(sender As Object, e As SessionSwitchEventArgs)
        For Each item As ListViewItem In livSessionEvents.Items
            ' Every ticked row whose column 2 equals the reason name runs, in list order. For
            ' example, a SessionLock event runs each ticked row with SessionLock in column 2.
            If item.Checked AndAlso item.SubItems(2).Text = e.Reason.ToString Then
                ' ExecuteAction gets the action through the shared SelectedActionName, set just
                ' before each call.
                SelectedActionName = item.SubItems(3).Text
                ExecuteAction()
            End If
        Next
    End Sub

#End Region

#Region "USB Events"

    Private Sub LoadUsbSettings()
        Try
            Dim arrUSBDevice As New ArrayList()
            ' WMI lists the disk drives whose InterfaceType is USB. Each entry shows model and
            ' serial and carries the serial number as its value, which is what the rules match on.
            For Each disk As ManagementObject In New ManagementObjectSearcher("SELECT * FROM Win32_DiskDrive WHERE InterfaceType='USB'").Get()
                arrUSBDevice.Add(disk("Model") & " (" & disk("SerialNumber") & ")" & "#-#" & disk("SerialNumber"))
            Next
            ComboBoxSetting.AddDataToComboBox(cboUSBDevices, arrUSBDevice)
            Dim arrPlugInOut As New ArrayList()
            arrPlugInOut.Add("Подключение" & "#-#" & "PlugIn")
            arrPlugInOut.Add("Отключение" & "#-#" & "PlugOut")
            ComboBoxSetting.AddDataToComboBox(cboPlugInOut, arrPlugInOut)
        Catch
        End Try
        StringsToEventList(TaskSettings.UsbEvents, livUSBEvent)
        cbiUSBEventAutoMonitor.Checked = IsAutoMonitorSet(Program.UsbEventArgument)
        livUSBEvent_SelectedIndexChanged(Nothing, Nothing)
        OkButton.Enabled = True
        ' Set last, so loading the rows does not save them back half-way.
        IsUsbEventLoaded = True
    End Sub

    Private Sub SaveUsbEvents(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles livUSBEvent.ItemChecked
        If IsUsbEventLoaded Then
            TaskSettings.UsbEvents = EventListToStrings(livUSBEvent)
        End If
    End Sub

    Private Sub btiAddUSBEvent_Click(sender As Object, e As EventArgs) Handles btiAddUSBEvent.Click
        ' With no USB drive plugged in there is nothing to add.
        If cboUSBDevices.SelectedValue Is Nothing Then Exit Sub
        ' The hidden Action Type Tag and Plug in out Tag columns hold the names that the handler matches.
        Dim item As New ListViewItem(New String() {cboUSBDevices.Text, cboUSBDevices.SelectedValue.ToString, cboPlugInOut.Text, cboActionType.Text, cboActionType.SelectedValue.ToString, cboPlugInOut.SelectedValue.ToString})
        ' Column order is 0 device text, 1 serial number, 2 plug text, 3 action text, 4 action
        ' name, 5 PlugIn or PlugOut. RunUsbEvents reads columns 1, 4 and 5 by index.
        item.Checked = True
        livUSBEvent.Items.Add(item)
        SaveUsbEvents(Nothing, Nothing)
    End Sub

    Private Sub btiUSBRemove_Click(sender As Object, e As EventArgs) Handles btiUSBRemove.Click
        For Each item As ListViewItem In livUSBEvent.SelectedItems
            livUSBEvent.Items.Remove(item)
        Next
        SaveUsbEvents(Nothing, Nothing)
    End Sub

    Private Sub btiUSBRemoveAll_Click(sender As Object, e As EventArgs) Handles btiUSBRemoveAll.Click
        livUSBEvent.Items.Clear()
        SaveUsbEvents(Nothing, Nothing)
    End Sub

    Private Sub livUSBEvent_SelectedIndexChanged(sender As Object, e As EventArgs) Handles livUSBEvent.SelectedIndexChanged
        btiUSBRemove.Enabled = livUSBEvent.SelectedItems.Count > 0
    End Sub

    Private Sub cbiUSBEventAutoMonitor_CheckedChanged(sender As Object, e As EventArgs) Handles cbiUSBEventAutoMonitor.CheckedChanged
        ' USBEvent is the argument that Program.Main matches to set IsUsbEventLaunch.
        SetAutoMonitor(Program.UsbEventArgument, cbiUSBEventAutoMonitor.Checked)
    End Sub

    Public Sub UsbEventStartMonitor()
        ' WITHIN 2 makes WMI poll every two seconds, so a plug event can arrive up to about two
        ' seconds late. The queries cover every disk drive, not only USB ones, and RunUsbEvents
        ' keeps only rows whose serial matches. Because OnUsbEventArrived is bound with Handles,
        ' assigning these fields attaches it to the new watchers.
        UsbInsertWatcher = New ManagementEventWatcher("SELECT * FROM __InstanceCreationEvent WITHIN 2 WHERE TargetInstance ISA 'Win32_DiskDrive'")
        UsbRemovalWatcher = New ManagementEventWatcher("SELECT * FROM __InstanceDeletionEvent WITHIN 2 WHERE TargetInstance ISA 'Win32_DiskDrive'")
        UsbInsertWatcher.Start()
        UsbRemovalWatcher.Start()
        lbiUSBEventStatus.Text = "Отслеживание"
        SetRunningState(False)
    End Sub

    Public Sub UsbEventStopMonitor()
        ' Each watcher is stopped, then disposed, and setting the field to Nothing detaches the
        ' Handles binding. This needs a prior start, since the fields are Nothing otherwise.
        UsbInsertWatcher.Stop()
        UsbInsertWatcher.Dispose()
        UsbInsertWatcher = Nothing
        UsbRemovalWatcher.Stop()
        UsbRemovalWatcher.Dispose()
        UsbRemovalWatcher = Nothing
        lbiUSBEventStatus.Text = "Не задано"
        SetRunningState(True)
    End Sub

    ''' <summary>
    ''' Comes on the watcher's thread, so the rules run through Invoke on the form's thread.
    ''' </summary>
    Private Sub OnUsbEventArrived(sender As Object, e As EventArrivedEventArgs) Handles UsbInsertWatcher.EventArrived, UsbRemovalWatcher.EventArrived
        ' TargetInstance is the Win32_DiskDrive that appeared or vanished.
        Dim disk As ManagementBaseObject = CType(e.NewEvent("TargetInstance"), ManagementBaseObject)
        ' The sending watcher gives the direction: the insert watcher means PlugIn and the removal
        ' watcher PlugOut, matching the tags in column 5.
        Dim plugWay As String = If(sender Is UsbInsertWatcher, "PlugIn", "PlugOut")
        ' Invoke waits until RunUsbEvents has finished on the form's thread before the watcher
        ' thread goes on.
        Me.Invoke(New Action(Of String, String)(AddressOf RunUsbEvents), CStr(disk("SerialNumber")), plugWay)
    End Sub

    Private Sub RunUsbEvents(ByVal serialNumber As String, ByVal plugWay As String)
        For Each item As ListViewItem In livUSBEvent.Items
            ' A rule fires only when it is ticked, its serial equals the drive's and its direction
            ' matches. For example, unplugging a drive runs only that drive's PlugOut rows.
            If item.Checked AndAlso item.SubItems(1).Text = serialNumber AndAlso item.SubItems(5).Text = plugWay Then
                SelectedActionName = item.SubItems(4).Text
                ExecuteAction()
            End If
        Next
    End Sub

#End Region


End Class
End Namespace
