''' <summary>
''' The monitors (CPU, process, input, network) and the actions they run, driven through the form's
''' own controls with small durations.
''' </summary>
Module MonitorTests

    ''' <summary>
    ''' The OK button's Tag reads "Стоп" only while a monitor runs, and
    ''' RestArgumentStartsMonitoringOnThisTab checks the same value, so any other Tag counts as
    ''' stopped.
    ''' </summary>
    Private Function IsRunning(form As frmMain) As Boolean
        Return CStr(form.OkButton.Tag) = "Стоп"
    End Function

    ''' <summary>
    ''' Clicks OK and waits for an action; without one, stops monitoring with OK.
    ''' </summary>
    Private Function RunsAction(form As frmMain, seconds As Double) As Boolean
        ' Deleting the log first means a log file found later can only come from this run, not
        ' from an earlier action.
        File.Delete(LaunchLogPath)
        form.OkButton.PerformClick()
        Check(IsRunning(form), "OK starts monitoring")
        ' OK toggles, so when no log shows up in time the second click stops monitoring and the
        ' next rule starts from a stopped form.
        If WaitFor(Function() File.Exists(LaunchLogPath), seconds) Then Return True
        form.OkButton.PerformClick()
        Return False
    End Function

    ''' <summary>
    ''' With a 3 s count, "below 0" and "above the maximum" never run the action (every sample
    ''' restarts the count), "above 0" runs it once and stops monitoring.
    ''' </summary>
    Private Sub CheckWrongSideRestartsCount(form As frmMain, lowerAbove As ComboBox, threshold As NumericUpDown, duration As NumericUpDown)
        ' A Minimum of 0 allows the "below 0" and "above 0" thresholds, and raising Maximum by one
        ' puts the "above the maximum" threshold one step past the control's usual top.
        threshold.Minimum = 0
        threshold.Maximum += 1
        duration.Minimum = 0
        ' The duration is in minutes, so 0.05 × 60 gives the 3 s count; each wrong-side rule below
        ' is given 5 s, which is longer than the count.
        duration.Value = 0.05D
        ' Hibernate goes through the launcher, so its run shows up as a "Hibernate" line in the
        ' launch log that RunsAction waits for.
        form.cboActionType.SelectedValue = "Hibernate"
        ' The tuple's second item is read after the Maximum was raised, so the "Above" rule uses
        ' the raised value.
        For Each rule In {Tuple.Create("Lower", 0D), Tuple.Create("Above", threshold.Maximum)}
            lowerAbove.SelectedValue = rule.Item1
            threshold.Value = rule.Item2
            Check(Not RunsAction(form, 5), rule.Item1 & " " & rule.Item2 & " ran the action")
        Next
        lowerAbove.SelectedValue = "Above"
        threshold.Value = 0
        ' If samples stay above 0, the 3 s count completes and the action runs; the 10 s wait
        ' leaves slack over that count.
        Check(RunsAction(form, 10), "above 0 did not run the action")
        Check(WaitFor(Function() Not IsRunning(form), 3), "monitoring stops after the action")
        ' The extra 1.5 s gives a second, unwanted run time to add a line before the log must be
        ' exactly one "Hibernate".
        Pump(1.5)
        Check(WaitForLaunchLog(1).SequenceEqual({"Hibernate"}), "log: " & String.Join("|", WaitForLaunchLog(1)))
    End Sub

    ' A copy of sleep under a name of its own, so that tskill ends no other process.
    Private ReadOnly SleeperName As String = "mtsleep" & Process.GetCurrentProcess().Id

    ''' <summary>
    ''' The copy is made once in HOME and reused by later calls, and its name includes the test
    ''' run's pid, so tskill by name reaches only this run's sleepers.
    ''' </summary>
    Private Function SleeperPath() As String
        Dim copy As String = Path.Combine(Environment.GetEnvironmentVariable("HOME"), SleeperName)
        If Not File.Exists(copy) Then File.Copy("/bin/sleep", copy)
        Return copy
    End Function

    Private Function StartSleeper() As Process
        ' The 300 s argument outlasts any test, and callers end the process themselves.
        Return Process.Start(SleeperPath(), "300")
    End Function

    ''' <summary>
    ''' The sleeper started through sh, which ends at once: the pid of a process that is not the test
    ''' run's child, as a process that MyTask watches is not MyTask's.
    ''' </summary>
    Private Function StartOrphanSleeper() As Integer
        ' sh receives the sleeper path as $0, starts it in the background with output discarded,
        ' echoes its pid ($!) and exits, which leaves the sleeper without the test run as parent.
        Dim shell As New ProcessStartInfo("sh", "-c ""$0 300 >/dev/null & echo $!"" " & SleeperPath()) With {.UseShellExecute = False, .RedirectStandardOutput = True}
        ' The single line read is the pid echoed by sh.
        Return CInt(Process.Start(shell).StandardOutput.ReadLine())
    End Function

    Private Sub OpenProcessTab(form As frmMain)
        SelectTab(form, "stiProcessUsage")
        ' The process list fills after the tab opens, so the test waits up to 10 s for any row.
        Check(WaitFor(Function() form.livPrograms.Items.Count > 0, 10), "the process list fills")
    End Sub

    Private Function SelectProcessRow(form As frmMain, pid As Integer) As ListViewItem
        ' The second column holds the pid as text, and selecting the row chooses the process to
        ' watch.
        Dim row = form.livPrograms.Items.Cast(Of ListViewItem)().FirstOrDefault(Function(item) item.SubItems(1).Text = pid.ToString)
        Check(row IsNot Nothing, "process " & pid & " is listed")
        row.Selected = True
        Return row
    End Function

    Public Sub CpuUsageAboveZeroRunsActionOnceAndStops()
        Dim form As frmMain = OpenForm()
        SelectTab(form, "stiCPUUsage")
        form.cboActionType.SelectedValue = "TurnOffMonitor"
        ' With a threshold of 0, a duration of 0 and "Above", the first sample above 0 should run
        ' the action with no count to wait through.
        form.nudCPUUsageThreshold.Minimum = 0
        form.nudCPUUsageThreshold.Value = 0
        form.nudCPUUsageDuration.Minimum = 0
        form.nudCPUUsageDuration.Value = 0
        form.CBCPUUsageAboveorLower.SelectedValue = "Above"
        form.OkButton.PerformClick()
        Check(IsRunning(form), "OK starts monitoring")
        ' WaitForLaunchLog(1) returns as soon as one line exists, so a single "TurnOffMonitor"
        ' line is compared here; the repeat check comes later.
        Check(WaitForLaunchLog(1).SequenceEqual({"TurnOffMonitor"}), "log: " & String.Join("|", WaitForLaunchLog(1)))
        Check(WaitFor(Function() Not IsRunning(form), 5), "monitoring stops after the action")
        ' Pumping 2.5 s after monitoring stops gives a repeated action time to write a second
        ' line.
        Pump(2.5)
        Check(WaitForLaunchLog(1).Length = 1, "the action ran once")
    End Sub

    Public Sub CpuUsageWrongSideSampleRestartsCount()
        Dim form As frmMain = OpenForm()
        SelectTab(form, "stiCPUUsage")
        CheckWrongSideRestartsCount(form, form.CBCPUUsageAboveorLower, form.nudCPUUsageThreshold, form.nudCPUUsageDuration)
    End Sub

    Public Sub CpuUsageSettingsAreShownInNewForm()
        Dim form As frmMain = OpenForm()
        SelectTab(form, "stiCPUUsage")
        ' No values are passed from this form to the next, so the second form can only show them
        ' if the first stored them somewhere while it stays open.
        form.nudCPUUsageThreshold.Value = 42
        form.nudCPUUsageDuration.Value = 7
        form.CBCPUUsageAboveorLower.SelectedValue = "Above"
        form.chkCPUUsageLastInput.Checked = True
        form.chbCPUUsageBeep.Checked = True
        Dim again As frmMain = OpenForm()
        SelectTab(again, "stiCPUUsage")
        Check(again.nudCPUUsageThreshold.Value = 42 AndAlso again.nudCPUUsageDuration.Value = 7 AndAlso CStr(again.CBCPUUsageAboveorLower.SelectedValue) = "Above" AndAlso
              again.chkCPUUsageLastInput.Checked AndAlso again.chbCPUUsageBeep.Checked,
              String.Format("shown again: {0} % {1} min {2} no-input {3} beep {4}", again.nudCPUUsageThreshold.Value, again.nudCPUUsageDuration.Value,
                            again.CBCPUUsageAboveorLower.SelectedValue, again.chkCPUUsageLastInput.Checked, again.chbCPUUsageBeep.Checked))
    End Sub

    ''' <summary>
    ''' Ticked, the exit of the watched process runs the action; unticked, it stops monitoring and
    ''' refreshes the list.
    ''' </summary>
    Public Sub ProcessExitRunsActionOnlyWhenTicked()
        Dim form As frmMain = OpenForm()
        form.cboActionType.SelectedValue = "Shutdown"
        OpenProcessTab(form)
        ' The first pass ticks the exit option and the second leaves it unticked, each with a
        ' fresh sleeper.
        For Each ticked In {True, False}
            Dim sleeper As Integer = StartOrphanSleeper()
            Try
                File.Delete(LaunchLogPath)
                ' The refresh handler is invoked directly with no sender, so the new sleeper is
                ' listed.
                CallMember(form, "PBProcessUsageRefresh_Click", Nothing, EventArgs.Empty)
                Dim row As ListViewItem = SelectProcessRow(form, sleeper)
                ' Before monitoring, the row shows the sleeper's name and an empty third column.
                Check(row.Text = SleeperName AndAlso row.SubItems(2).Text = "", "row: " & row.Text & " / " & row.SubItems(2).Text)
                Dim usage = form.lbiProcessUsageProcessorTime
                ' The pattern needs at least one digit before "%", so for pid 1234 a label such as
                ' "mtsleep1234 использует ЦП: 0%" matches.
                Check(WaitFor(Function() usage.Text Like SleeperName & " использует ЦП: #*%", 5), "usage: " & usage.Text)
                form.chkProcessUsageStartProcessExit.Checked = ticked
                form.OkButton.PerformClick()
                ' While the process is watched, its row's third column reads "Отслеживание".
                Check(IsRunning(form) AndAlso row.SubItems(2).Text = "Отслеживание", "monitoring shows in the row")
                Process.Start("kill", sleeper.ToString).WaitForExit()
                ' Whether ticked or not, the process's exit must end monitoring within 10 s.
                Check(WaitFor(Function() Not IsRunning(form), 10), "the exit stops monitoring (ticked: " & ticked & ")")
                If ticked Then
                    Check(WaitForLaunchLog(1).SequenceEqual({"Shutdown"}), "log: " & String.Join("|", WaitForLaunchLog(1)))
                Else
                    ' The 1.5 s pause gives an unwanted action time to write the log before its
                    ' absence is checked.
                    Pump(1.5)
                    Check(Not File.Exists(LaunchLogPath), "unticked, the exit ran the action")
                    Check(form.livPrograms.Items.Count > 0 AndAlso Not form.livPrograms.Items.Cast(Of ListViewItem)().Any(Function(item) item.SubItems(1).Text = sleeper.ToString),
                          "the list is refreshed without the ended process")
                End If
            Finally
                ' Killing again ends a sleeper left running when a check throws; for a pid that
                ' already ended, sh's 2>/dev/null hides kill's error.
                Process.Start("sh", "-c ""kill " & sleeper & " 2>/dev/null""").WaitForExit()
            End Try
        Next
    End Sub

    Public Sub ProcessUsageWrongSideSampleRestartsCount()
        Dim form As frmMain = OpenForm()
        OpenProcessTab(form)
        ' The test run's own process is watched, and it stays alive for the whole check.
        SelectProcessRow(form, Process.GetCurrentProcess().Id)
        CheckWrongSideRestartsCount(form, form.CBProcessUsageLowerAbove, form.NUDProcessThreshold, form.nudProcessDuration)
    End Sub

    ''' <summary>
    ''' With 3 s of no input the action runs; a mouse move restarts the count.
    ''' </summary>
    Public Sub NoInputRunsActionAndInputRestartsCount()
        Dim form As frmMain = OpenForm()
        form.cboActionType.SelectedValue = "LockWorkStation"
        SelectTab(form, "stiMonitorInput")
        form.nudNoInputDuration.Minimum = 0
        ' 0.05 minutes is a 3 s count, which the label shows as "Осталось: 3s".
        form.nudNoInputDuration.Value = 0.05D
        form.OkButton.PerformClick()
        Check(IsRunning(form), "OK starts monitoring")
        Dim remain = form.lbiInputRemainSecond
        ' The pattern allows only 0, 1 or 2 s left, which proves the count went down from 3.
        Check(WaitFor(Function() remain.Text Like "Осталось: [012]s", 6), "the count runs down: " & remain.Text)
        ' The x coordinate varies from 100 to 499 with TickCount, so the move goes to a point that
        ' differs from run to run.
        Process.Start("xdotool", "mousemove " & (100 + Environment.TickCount Mod 400) & " 200").WaitForExit()
        ' The label back at 3 s shows that the input restarted the count.
        Check(WaitFor(Function() remain.Text = "Осталось: 3s", 3), "the input restarts the count: " & remain.Text)
        ' This check comes right after the restart, before the new 3 s could run out.
        Check(Not File.Exists(LaunchLogPath), "the action ran before the count was over")
        Check(WaitForLaunchLog(1).SequenceEqual({"LockWorkStation"}), "log: " & String.Join("|", WaitForLaunchLog(1)))
        Check(WaitFor(Function() Not IsRunning(form), 3), "monitoring stops after the action")
    End Sub

    Public Sub NetworkTrafficShowsSpeedAndWrongSideSampleRestartsCount()
        Dim form As frmMain = OpenForm()
        SelectTab(form, "stiNetworkTraffic")
        Dim speed = form.lbiNetworkTrafficSpeed
        ' Each of the total, D and U parts needs at least one digit, for example "Сетевой трафик:
        ' 12kbps (D: 8; U: 4)".
        Check(WaitFor(Function() speed.Text Like "Сетевой трафик: #*kbps (D: #*; U: #*)", 10), "speed: " & speed.Text)
        CheckWrongSideRestartsCount(form, form.CBNetworkTrafficLowerAbove, form.nudNetworkThreshold, form.nudNetworkDuration)
    End Sub

    ''' <summary>
    ''' Each action goes to the launcher with its argument; KillProcess goes to tskill.exe.
    ''' </summary>
    Public Sub ExecuteActionStartsLauncherOrTskill()
        Dim form As frmMain = OpenForm()
        ' The file path and the URL both contain spaces, so the expected lines check that they
        ' arrive as one quoted argument.
        form.txtFileURL.Text = "/tmp/my file.sh"
        form.txtURL.Text = "https://example.org/?q=my task"
        form.NUDReminderTime.Value = 30
        form.nudCountdownDuration.Value = 15
        ' Each expected line is the action name plus its argument: the reminder's 30 and the
        ' countdown's 15 as plain numbers, with Restart taking no argument.
        Dim expected As New Dictionary(Of String, String) From {
            {"RunFile", "RunFile ""/tmp/my file.sh"""},
            {"OpenURL", "OpenURL ""https://example.org/?q=my task"""},
            {"Reminder", "Reminder 30"},
            {"LockDesktop", "LockDesktop 15"},
            {"Restart", "Restart"}}
        For Each action In expected
            form.cboActionType.SelectedValue = action.Key
            ' With a count of 0, WaitForLaunchLog returns at once with the lines logged so far.
            Dim count As Integer = WaitForLaunchLog(0).Length
            ' ExecuteAction is called directly, without any monitor, and must add exactly one
            ' line.
            CallMember(form, "ExecuteAction")
            Dim lines As String() = WaitForLaunchLog(count + 1)
            Check(lines.Length = count + 1 AndAlso lines.Last() = action.Value, action.Key & " logged: " & String.Join("|", lines))
        Next
        ' Only the ends of the restore point's description are checked: it ends with today's date.
        form.cboActionType.SelectedValue = "CreateRestorePoint"
        CallMember(form, "ExecuteAction")
        ' After the five actions in the dictionary, the restore point's line is the sixth
        ' (expected.Count + 1 = 6).
        Dim restorePoint As String = WaitForLaunchLog(expected.Count + 1).Last()
        Check(restorePoint.StartsWith("CreateRestorePoint ""By ") AndAlso restorePoint.EndsWith(" (" & Now.ToShortDateString & ")"""), "CreateRestorePoint logged: " & restorePoint)
        Dim sleeper As Process = StartSleeper()
        Try
            form.txtKillProcess.Text = SleeperName
            form.cboActionType.SelectedValue = "KillProcess"
            CallMember(form, "ExecuteAction")
            ' The sleeper is this test's child, so WaitForExit shows whether killing by name
            ' reached it within 10 s.
            Check(sleeper.WaitForExit(10000), "KillProcess ends the process")
            ' The log must still hold six lines, because KillProcess must not go through the
            ' launcher.
            Check(WaitForLaunchLog(0).Length = expected.Count + 1, "KillProcess went to the launcher")
        Finally
            ' The sleeper is killed here when KillProcess failed, so no process is left behind.
            If Not sleeper.HasExited Then sleeper.Kill()
        End Try
    End Sub

    ''' <summary>
    ''' OK refuses RunFile without a file, OpenURL without a URL (the file box does not count) and
    ''' Reminder without text.
    ''' </summary>
    Public Sub MissingFileUrlOrReminderTextRefusesToStart()
        Dim form As frmMain = OpenForm()
        SelectTab(form, "stiCPUUsage")
        ' Every message box is answered with OK and its text recorded until CloseForms disposes
        ' the timer.
        Dim boxes As List(Of String) = AnswerMessageBoxes(DialogResult.OK)
        ' Each tuple gives the action, the file box and the URL box; the one that action needs is
        ' left empty while the other is filled, so the OpenURL case shows that a file does not
        ' stand in for a URL.
        Dim refusals = {Tuple.Create("RunFile", "", "https://example.org"),
                        Tuple.Create("OpenURL", "/bin/true", ""),
                        Tuple.Create("Reminder", "/bin/true", "https://example.org")}
        ' With the reminder text empty, the Reminder case is refused even though both other boxes
        ' are filled.
        form.txtReminder.Text = ""
        For Each refusal In refusals
            form.cboActionType.SelectedValue = refusal.Item1
            form.txtFileURL.Text = refusal.Item2
            form.txtURL.Text = refusal.Item3
            Dim count As Integer = boxes.Count
            form.OkButton.PerformClick()
            ' Each refusal must show exactly one new message box.
            Check(WaitFor(Function() boxes.Count = count + 1, 5), refusal.Item1 & " shows no message box")
            Check(Not IsRunning(form), refusal.Item1 & " started monitoring")
        Next
        Pump(1.5)
        Check(Not File.Exists(LaunchLogPath), "an action ran")
        form.cboActionType.SelectedValue = "OpenURL"
        form.txtFileURL.Text = ""
        form.txtURL.Text = "https://example.org"
        form.OkButton.PerformClick()
        ' The box count staying at three shows that this start raised no message.
        Check(IsRunning(form) AndAlso boxes.Count = refusals.Length, "OpenURL with a URL and no file starts")
        form.OkButton.PerformClick()
    End Sub

    ''' <summary>
    ''' Around the monitors: the kill-process list, and closing while a monitor runs.
    ''' </summary>
    Public Sub KillListAndCloseWhileMonitoring()
        Dim form As frmMain = OpenForm()
        ' LoadProcessList is called directly, with the combo box as sender.
        CallMember(form, "LoadProcessList", form.CBProcessList, EventArgs.Empty)
        Check(form.CBProcessList.Items.Contains(Process.GetCurrentProcess().ProcessName), "the kill list holds the running processes")
        form.CBProcessList.SelectedIndex = 0
        Check(form.txtKillProcess.Text = CStr(form.CBProcessList.Items(0)), "the choice goes to the text box")
        SelectTab(form, "stiCPUUsage")
        form.OkButton.PerformClick()
        ' The No answers are set up after monitoring starts, so only the close prompt meets them.
        Dim boxes As List(Of String) = AnswerMessageBoxes(DialogResult.No)
        ' Close shows its prompt modally and the answer timer ticks inside that prompt's loop, so
        ' the box is already answered and counted when Close returns.
        form.Close()
        Check(boxes.Count = 1 AndAlso IsRunning(form) AndAlso Not form.IsDisposed, "closing asks first and No keeps it running")
        ' The second click stops the monitor that the No answer kept running.
        form.OkButton.PerformClick()
    End Sub

End Module
