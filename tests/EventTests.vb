''' <summary>
''' The session-event and USB-event tabs: rules of event and action, run when the event comes.
''' </summary>
Module EventTests

    ''' <summary>
    ''' The session rules a new form loads, as "event action ticked" per row.
    ''' </summary>
    Private Function SavedSessionRules() As String()
        ' A new form is opened rather than reading the caller's form, so the rows show what was
        ' saved and kept, not just what the list on screen holds; columns 2 and 3 hold the event
        ' and the action.
        Dim form As frmMain = OpenForm()
        SelectTab(form, "stiSessionEvents")
        Return form.livSessionEvents.Items.Cast(Of ListViewItem)().Select(Function(i) i.SubItems(2).Text & " " & i.SubItems(3).Text & " " & i.Checked).ToArray()
    End Function

    Private Sub AddSessionRule(form As frmMain, reason As String, action As String)
        ' Both combos are set by value, so these strings must match the values the form loaded;
        ' the click handler is then called by name, as the button would.
        form.cboSessionEvents.SelectedValue = reason
        form.cboActionType.SelectedValue = action
        CallMember(form, "btiAddCustomEvent_Click", Nothing, EventArgs.Empty)
    End Sub

    Public Sub SessionRulesAreAddedRemovedAndKept()
        Dim form As frmMain = OpenForm()
        SelectTab(form, "stiSessionEvents")
        AddSessionRule(form, "SessionUnlock", "MuteMuteOff")
        ' The expected order is the custom rule first and then the preset lock rule, both ticked
        ' on being added.
        CallMember(form, "btiAddLockTurnOffMonitor_Click", Nothing, EventArgs.Empty)
        Dim rules = SavedSessionRules()
        Check(String.Join(" | ", rules) = "SessionUnlock MuteMuteOff True | SessionLock TurnOffMonitor True", "kept: " & String.Join(" | ", rules))
        ' Remove the selected (first) row.
        Check(Not form.btiRemoveSelectedEvent.Enabled, "nothing selected: Remove disabled")
        ' Remove stays disabled until a row is selected, so row 0, the SessionUnlock rule, is
        ' selected first.
        form.livSessionEvents.Items(0).Selected = True
        Check(form.btiRemoveSelectedEvent.Enabled, "a selected row enables Remove")
        CallMember(form, "btiRemoveSelectedEvent_Click", Nothing, EventArgs.Empty)
        rules = SavedSessionRules()
        Check(String.Join(" | ", rules) = "SessionLock TurnOffMonitor True", "after Remove: " & String.Join(" | ", rules))
        ' Remove all must leave no rows in what a new form loads.
        CallMember(form, "btiRemoveAllEvents_Click", Nothing, EventArgs.Empty)
        rules = SavedSessionRules()
        Check(rules.Length = 0, "after Remove all: " & String.Join(" | ", rules))
    End Sub

    Public Sub SessionLockRunsTheTickedLockRulesOnly()
        Dim form As frmMain = OpenForm()
        SelectTab(form, "stiSessionEvents")
        ' A ticked and an unticked lock rule, and a ticked unlock rule.
        CallMember(form, "btiAddLockTurnOffMonitor_Click", Nothing, EventArgs.Empty)
        AddSessionRule(form, "SessionLock", "LaunchScreenSaver")
        ' Row 1 is the LaunchScreenSaver lock rule; unticking it leaves it saved but must keep it
        ' from running.
        form.livSessionEvents.Items(1).Checked = False
        AddSessionRule(form, "SessionUnlock", "MuteMuteOff")
        ' Starting flips the OK button's Tag to the stop caption and the status label to the
        ' monitoring text, which the next check relies on.
        form.OkButton.PerformClick()
        Check(CStr(form.OkButton.Tag) = "Стоп" AndAlso form.lbiSessionEventStatus.Text = "Отслеживание", "monitoring: " & form.lbiSessionEventStatus.Text)
        ' Only the lock event is raised, so the unlock rule and the unticked lock rule must stay
        ' silent and one launch is expected.
        CallMember(form, "OnSessionSwitch", Nothing, New SessionSwitchEventArgs(SessionSwitchReason.SessionLock))
        WaitForLaunchLog(1)
        ' After the first launch line appears, extra time is pumped so that any wrong second
        ' launch would also have logged before the list is read again.
        Pump(3) ' time for any other launch to log
        Dim lines = WaitForLaunchLog(1)
        Check(String.Join(" | ", lines) = "TurnOffMonitor", "launched: " & String.Join(" | ", lines))
    End Sub

    Public Sub UsbRulesRunWhenTheirDriveComesAndGoes()
        ' A unique temp folder holds one empty file per fake drive; the form is expected to list
        ' this one with the value ABC123.
        Dim folder As String = Path.Combine(Path.GetTempPath(), "usb" & Guid.NewGuid().ToString("N"))
        Dim drive As String = Path.Combine(folder, "usb-Test_Disk_ABC123-0:0")
        Directory.CreateDirectory(folder)
        File.WriteAllText(drive, "")
        ' Set before OpenForm, so that the form reads the fake device folder when it opens.
        Environment.SetEnvironmentVariable("MYTASK_USB_DEVICE_DIR", folder)
        Try
            Dim form As frmMain = OpenForm()
            SelectTab(form, "stiUSBEvent")
            Check(CStr(form.cboUSBDevices.SelectedValue) = "ABC123", "device: " & form.cboUSBDevices.Text)
            ' Each entry is "event action", split on the blank into the two combo values.
            For Each rule In {"PlugIn TurnOffMonitor", "PlugOut LaunchScreenSaver"}
                form.cboPlugInOut.SelectedValue = rule.Split(" "c)(0)
                form.cboActionType.SelectedValue = rule.Split(" "c)(1)
                CallMember(form, "btiAddUSBEvent_Click", Nothing, EventArgs.Empty)
            Next
            Check(form.livUSBEvent.Items.Count = 2, "rules: " & form.livUSBEvent.Items.Count)
            form.OkButton.PerformClick()
            Check(CStr(form.OkButton.Tag) = "Стоп" AndAlso form.lbiUSBEventStatus.Text = "Отслеживание", "monitoring: " & form.lbiUSBEventStatus.Text)
            ' Gives the watchers time to start before the folder changes.
            Pump(1)
            ' Another drive: no rule of its own.
            File.WriteAllText(Path.Combine(folder, "usb-Other_Disk_XYZ789-0:0"), "")
            Pump(6)
            ' No launch log file may exist at all, because the new drive has no rule of its own.
            Check(Not File.Exists(LaunchLogPath), "another drive runs nothing: " & String.Join(" | ", WaitForLaunchLog(0)))
            ' Deleting the file unplugs the drive, which must run the PlugOut action.
            File.Delete(drive)
            Dim lines = WaitForLaunchLog(1, 20)
            Check(String.Join(" | ", lines) = "LaunchScreenSaver", "plugged out: " & String.Join(" | ", lines))
            File.WriteAllText(drive, "")
            ' The log keeps the earlier line, so plugging in again is expected to add
            ' TurnOffMonitor as a second line after LaunchScreenSaver.
            lines = WaitForLaunchLog(2, 20)
            Check(String.Join(" | ", lines) = "LaunchScreenSaver | TurnOffMonitor", "plugged in again: " & String.Join(" | ", lines))
            form.OkButton.PerformClick() ' stops the watchers before the folder goes
        Finally
            ' Runs even when a check throws, so later tests neither see the variable nor find the
            ' fake drive folder.
            Environment.SetEnvironmentVariable("MYTASK_USB_DEVICE_DIR", Nothing)
            Directory.Delete(folder, True)
        End Try
    End Sub

End Module
