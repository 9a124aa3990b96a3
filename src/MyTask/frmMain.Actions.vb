' Drives the action and trigger pages of the main form: it fills the action list, shows the option
' page that fits the chosen action, checks input, and turns the choice into either an immediate
' process launch or a saved scheduled task. The selected action's enum name is the key they share:
' cboActionType's SelectedValue and the SelectedActionName field hold it, and ExecuteAction,
' ScheduleTask and the CPU monitor all branch on it. Most actions run through the program at
' TaskSettings.LaunchTaskCommandPath with the action name as the first argument. KillProcess
' always calls tskill.exe directly, and a scheduled RunFile task starts the file itself. A timer
' samples total processor load and calls ExecuteAction once the chosen condition has held for the
' set duration.
Imports W7MPCL
Imports SystemNative

Namespace MyTask
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "shutdown page"


    ''' <summary>
    ''' Each entry joins a display label and an enum name with "#-#". The handlers below compare
    ''' cboActionType.SelectedValue with these enum names, so the enum names must stay as they are
    ''' even if the labels change. Any exception is swallowed, which leaves the combo box unfilled.
    ''' </summary>
    Private Sub PopulateActionTypes()
        Try
            Dim arrActionType As New ArrayList()
            arrActionType.Add("Выключить питание" & "#-#" & PublicEnum.EnumActionType.PowerOff.ToString)
            arrActionType.Add("Выключить" & "#-#" & PublicEnum.EnumActionType.Shutdown.ToString)
            arrActionType.Add("Бездействие" & "#-#" & PublicEnum.EnumActionType.InActive.ToString)
            arrActionType.Add("Перезагрузка" & "#-#" & PublicEnum.EnumActionType.Restart.ToString)
            arrActionType.Add("Выйти из системы" & "#-#" & PublicEnum.EnumActionType.LogOff.ToString)
            arrActionType.Add("Режим сна" & "#-#" & PublicEnum.EnumActionType.Hibernate.ToString)
            arrActionType.Add("Блокировать раб.станцию" & "#-#" & PublicEnum.EnumActionType.LockWorkStation.ToString)
            arrActionType.Add("Блокировка (затемн.) раб.стола" & "#-#" & PublicEnum.EnumActionType.LockDesktop.ToString)
            arrActionType.Add("Выполнить файл" & "#-#" & PublicEnum.EnumActionType.RunFile.ToString)
            arrActionType.Add("Уничтожить процесс" & "#-#" & PublicEnum.EnumActionType.KillProcess.ToString)
            arrActionType.Add("Открыть URL" & "#-#" & PublicEnum.EnumActionType.OpenURL.ToString)
            arrActionType.Add("Напоминание" & "#-#" & PublicEnum.EnumActionType.Reminder.ToString)
            arrActionType.Add("Выключить монитор" & "#-#" & PublicEnum.EnumActionType.TurnOffMonitor.ToString)
            arrActionType.Add("Запустить заставку" & "#-#" & PublicEnum.EnumActionType.LaunchScreenSaver.ToString)
            arrActionType.Add("Создать точку восстановления" & "#-#" & PublicEnum.EnumActionType.CreateRestorePoint.ToString)
            arrActionType.Add("(Un)без звука" & "#-#" & PublicEnum.EnumActionType.MuteMuteOff.ToString)

            ComboBoxSetting.AddDataToComboBox(cboActionType, arrActionType)
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Shows the option page that belongs to the chosen action and records the action name in
    ''' SelectedActionName for ExecuteAction.
    ''' </summary>
    Private Sub cboActionType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboActionType.SelectedIndexChanged

        Select Case cboActionType.SelectedValue.ToString
            ' Power and session actions share the shutdown page. It is brought forward only while
            ' the scheduled-task tab is active, so on other tabs the current page is left in
            ' place.
            Case PublicEnum.EnumActionType.Hibernate.ToString, PublicEnum.EnumActionType.LockWorkStation.ToString, PublicEnum.EnumActionType.LogOff.ToString, _
            PublicEnum.EnumActionType.PowerOff.ToString, _
            PublicEnum.EnumActionType.Restart.ToString, _
            PublicEnum.EnumActionType.InActive.ToString, PublicEnum.EnumActionType.Shutdown.ToString, _
            PublicEnum.EnumActionType.LockDesktop.ToString
                If SuperTabControl1.SelectedTab Is stiScheduledTask Then
                    Me.TabControl1.SelectedTab = taiShutdown
                End If
                TabControl1.Enabled = True
            Case PublicEnum.EnumActionType.OpenURL.ToString
                Me.TabControl1.SelectedTab = taiURL
                TabControl1.Enabled = True
            Case PublicEnum.EnumActionType.RunFile.ToString
                Me.TabControl1.SelectedTab = taiRunFile
                TabControl1.Enabled = True
            Case PublicEnum.EnumActionType.KillProcess.ToString
                Me.TabControl1.SelectedTab = taiKillProcess
                TabControl1.Enabled = True
            Case PublicEnum.EnumActionType.Reminder.ToString
                Me.TabControl1.SelectedTab = taiReminder
                TabControl1.Enabled = True
            ' Actions with no page of their own, such as TurnOffMonitor or CreateRestorePoint,
            ' disable the whole option tab control.
            Case Else
                TabControl1.Enabled = False
        End Select
        SelectedActionName = cboActionType.SelectedValue.ToString
    End Sub

    ''' <summary>
    ''' Returns False after showing an error when the chosen action needs text that is empty.
    ''' RunFile needs txtFileURL, OpenURL needs txtURL, and Reminder needs txtReminder. Every other
    ''' action passes without checks.
    ''' </summary>
    Private Function ValidateActionInput() As Boolean
        If cboActionType.SelectedValue.ToString = PublicEnum.EnumActionType.RunFile.ToString OrElse _
        cboActionType.SelectedValue.ToString = PublicEnum.EnumActionType.OpenURL.ToString Then
            ' The URL is typed on the URL page, the file on the RunFile page.
            If If(cboActionType.SelectedValue.ToString = PublicEnum.EnumActionType.OpenURL.ToString, txtURL.Text, txtFileURL.Text) = "" Then
                MessageBox.Show("Пожалуйста, введите или выберите файл или URL!", _
                Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
        End If
        If cboActionType.SelectedValue.ToString = PublicEnum.EnumActionType.Reminder.ToString Then
            If txtReminder.Text = "" Then
                MessageBox.Show("Пожалуйста, введите текст напоминания!", _
                Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' Opens the file picker in the folder of the path already typed in, or in Program Files when
    ''' the box is empty. The path is copied back only when the dialog returns OK.
    ''' </summary>
    Private Sub picOpenFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picOpenFolder.Click
        ImportFileDialog.Filter = "Execute File(*.exe)|*.exe|All Files(*.*)|*.*"
        If txtFileURL.Text <> "" Then
            ImportFileDialog.InitialDirectory = System.IO.Path.GetDirectoryName(txtFileURL.Text)
        Else
            ImportFileDialog.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles)
        End If
        If ImportFileDialog.ShowDialog = Windows.Forms.DialogResult.OK Then txtFileURL.Text = ImportFileDialog.FileName
    End Sub

    ''' <summary>
    ''' The running-time limit can be edited only while its check box is ticked. ScheduleTask reads
    ''' nudRunningTime.Enabled to decide whether to set MaxRunTime.
    ''' </summary>
    Private Sub chkRunningTime_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRunningTime.CheckedChanged
        nudRunningTime.Enabled = chkRunningTime.Checked
    End Sub

    ''' <summary>
    ''' The countdown length can be edited only while its check box is ticked. ScheduleTask checks
    ''' chkCountdown itself before it uses the value.
    ''' </summary>
    Private Sub chkCountdown_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCountdown.CheckedChanged
        nudCountdownDuration.Enabled = chkCountdown.Checked
    End Sub
    ''' <summary>
    ''' Starts in the Windows Media folder under %SYSTEMROOT% and accepts only .wav files.
    ''' </summary>
    Private Sub pibTipSound_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pibTipSound.Click
        ImportFileDialog.Filter = "Sound File(*.wav)|*.wav"
        ImportFileDialog.InitialDirectory = Environment.ExpandEnvironmentVariables("%SYSTEMROOT%\Media")
        If ImportFileDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            If ImportFileDialog.FileName <> "" Then
                Me.txtReminderSoundFile.Text = ImportFileDialog.FileName
            End If
        End If
    End Sub

    ''' <summary>
    ''' Keeps the test button usable only while a sound path is present.
    ''' </summary>
    Private Sub txtReminderSoundFile_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtReminderSoundFile.TextChanged
        If txtReminderSoundFile.Text <> "" Then
            pibTestSound.Enabled = True
        Else
            pibTestSound.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Background play returns at once, so the form stays responsive. Playback errors, such as a
    ''' missing or unreadable file, are shown as a message instead of being raised.
    ''' </summary>
    Private Sub pibTestSound_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pibTestSound.Click
        Try
            If txtReminderSoundFile.Text <> "" Then
                Call My.Computer.Audio.Play(txtReminderSoundFile.Text, AudioPlayMode.Background)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the path to TaskSettings.RunFilePath on every keystroke, so the setting always
    ''' matches the box.
    ''' </summary>
    Private Sub txtFileURL_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFileURL.TextChanged
        TaskSettings.RunFilePath = txtFileURL.Text
    End Sub

#End Region

#Region "KillProcess"
    ''' <summary>
    ''' The list is rebuilt each time the combo box is clicked, so it reflects the processes running
    ''' at that moment. A name appears once for each running instance, so duplicates are possible.
    ''' Errors from enumerating processes are swallowed.
    ''' </summary>
    Private Sub LoadProcessList(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBProcessList.Click

        Try
            Dim p As Process
            CBProcessList.Items.Clear()
            For Each p In Process.GetProcesses
                CBProcessList.Items.Add(p.ProcessName)
            Next p
        Catch
        End Try


    End Sub

    ''' <summary>
    ''' The chosen name goes into txtKillProcess, which ExecuteAction and ScheduleTask read as the
    ''' target. The user can still edit it there.
    ''' </summary>
    Private Sub ShowSelectedProcess(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBProcessList.SelectedIndexChanged
        txtKillProcess.Text = CStr(CBProcessList.SelectedItem)
    End Sub
#End Region

#Region "StartProgram"

    ''' <summary>
    ''' Runs the selected action now, without the scheduler. The launcher gets the action name
    ''' first, and paths and URLs are wrapped in double quotes so values with spaces stay one
    ''' argument.
    ''' </summary>
    Private Sub ExecuteAction()
        If SelectedActionName = PublicEnum.EnumActionType.RunFile.ToString Then
            Call Process.Start(TaskSettings.LaunchTaskCommandPath, (SelectedActionName & " """ & txtFileURL.Text & """"))
        ElseIf SelectedActionName = PublicEnum.EnumActionType.OpenURL.ToString Then
            Call Process.Start(TaskSettings.LaunchTaskCommandPath, (SelectedActionName & " """ & txtURL.Text & """"))
        ElseIf SelectedActionName = PublicEnum.EnumActionType.Reminder.ToString Then
            ' Only the reminder time is passed here. The reminder text and sound file are added
            ' only in the scheduled form built by ScheduleTask.
            Call Process.Start(TaskSettings.LaunchTaskCommandPath, SelectedActionName & " " & NUDReminderTime.Value.ToString)
        ElseIf SelectedActionName = PublicEnum.EnumActionType.KillProcess.ToString Then
            ' Trim removes surrounding spaces from the name before it is handed to tskill.exe in
            ' the system directory.
            Call Process.Start((Environment.SystemDirectory & "\tskill.exe"), txtKillProcess.Text.Trim)
        ElseIf SelectedActionName = PublicEnum.EnumActionType.CreateRestorePoint.ToString Then
            Call Process.Start(TaskSettings.LaunchTaskCommandPath, SelectedActionName & " """ & "By Windows 7 Manager (" & Now.ToShortDateString & ")" & """")
        ElseIf SelectedActionName = PublicEnum.EnumActionType.LockDesktop.ToString Then
            ' LockDesktop receives the countdown duration as its quoted argument.
            Call Process.Start(TaskSettings.LaunchTaskCommandPath, SelectedActionName & " """ & nudCountdownDuration.Value.ToString & """")
        Else
            Call Process.Start(TaskSettings.LaunchTaskCommandPath, SelectedActionName)
        End If
    End Sub

#End Region


#Region "Task Scheduler"
    ''' <summary>
    ''' The order Monday to Sunday gives indices 0 to 6, which ToDaysOfWeek depends on. It also sets
    ''' IsScheduledTaskLoaded.
    ''' </summary>
    Private Sub FillWeekDays()
        clbWeekDay.Items.Add("Понедельник")
        clbWeekDay.Items.Add("Вторник")
        clbWeekDay.Items.Add("Среда")
        clbWeekDay.Items.Add("Четверг")
        clbWeekDay.Items.Add("Пятница")
        clbWeekDay.Items.Add("Суббота")
        clbWeekDay.Items.Add("Воскресенье")
        IsScheduledTaskLoaded = True
    End Sub

    ''' <summary>
    ''' One handler serves all five trigger buttons. It reads whichever button is now checked, so
    ''' the unchecking event and the checking event that fire for one change both give the same
    ''' layout.
    ''' </summary>
    Private Sub radRunOnce_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radRunOnce.CheckedChanged, radDay.CheckedChanged, radWeek.CheckedChanged, radMonth.CheckedChanged, radLogon.CheckedChanged
        If radRunOnce.Checked Then
            DateTimePicker1.Enabled = True
            ' Run once shows a full picker. Repeating triggers switch to a spin control with only
            ' TimeFormat as the format.
            DateTimePicker1.CustomFormat = DateFormat & " " & TimeFormat
            DateTimePicker1.ShowUpDown = False
            nudWeek.Enabled = False
            clbWeekDay.Enabled = False
            clbMonthDay.Enabled = False
        ElseIf radDay.Checked Then
            DateTimePicker1.Enabled = True
            DateTimePicker1.CustomFormat = TimeFormat
            DateTimePicker1.ShowUpDown = True
            nudWeek.Enabled = False
            clbWeekDay.Enabled = False
            clbMonthDay.Enabled = False
        ElseIf radWeek.Checked Then
            DateTimePicker1.Enabled = True
            DateTimePicker1.CustomFormat = TimeFormat
            DateTimePicker1.ShowUpDown = True
            nudWeek.Enabled = True
            clbWeekDay.Enabled = True
            clbMonthDay.Enabled = False
        ElseIf radMonth.Checked Then
            DateTimePicker1.Enabled = True
            DateTimePicker1.CustomFormat = TimeFormat
            DateTimePicker1.ShowUpDown = True
            nudWeek.Enabled = False
            clbWeekDay.Enabled = False
            clbMonthDay.Enabled = True
        ElseIf radLogon.Checked Then
            ' A logon trigger needs no time or days, so every timing control is disabled.
            DateTimePicker1.Enabled = False
            nudWeek.Enabled = False
            clbWeekDay.Enabled = False
            clbMonthDay.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Returns the Tag of the first checked radio button in the group, or "" when none is checked.
    ''' Controls that are not radio buttons make CType throw, and the empty Catch skips them. A
    ''' checked button with no Tag is skipped the same way.
    ''' </summary>
    Private Function GetCheckedRadioTag(ByVal groupBox As GroupBox) As String
        Dim obj As Control
        For Each obj In groupBox.Controls
            Try
                Dim rdb As RadioButton = CType(obj, RadioButton)
                If rdb.Checked Then
                    Return rdb.Tag.ToString
                End If
            Catch
            End Try
        Next
        Return ""
    End Function

    ''' <summary>
    ''' Maps a weekday list index to the scheduler's flag for that day. For example, 4 gives Friday.
    ''' Any index outside 0 to 6 falls back to Monday.
    ''' </summary>
    Private Function ToDaysOfWeek(ByVal intDayOfWeek As Integer) As TaskScheduler.DaysOfTheWeek
        Select Case intDayOfWeek
            Case 0
                Return TaskScheduler.DaysOfTheWeek.Monday
            Case 1
                Return TaskScheduler.DaysOfTheWeek.Tuesday
            Case 2
                Return TaskScheduler.DaysOfTheWeek.Wednesday
            Case 3
                Return TaskScheduler.DaysOfTheWeek.Thursday
            Case 4
                Return TaskScheduler.DaysOfTheWeek.Friday
            Case 5
                Return TaskScheduler.DaysOfTheWeek.Saturday
            Case 6
                Return TaskScheduler.DaysOfTheWeek.Sunday
            Case Else
                Return TaskScheduler.DaysOfTheWeek.Monday
        End Select
    End Function

    ''' <summary>
    ''' Applies only while the scheduled-task tab is active: the OK button is enabled only while a
    ''' task name is present.
    ''' </summary>
    Private Sub txtTaskName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTaskName.TextChanged
        If SuperTabControl1.SelectedTab Is stiScheduledTask Then
            If txtTaskName.Text <> "" Then
                OkButton.Enabled = True
            Else
                OkButton.Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds and saves a scheduled task from the form. It returns True only after Save succeeds.
    ''' It first makes sure the scheduler service can run, then creates the task under the typed
    ''' name, then sets the program and parameters by action, then the account and trigger.
    ''' </summary>
    Private Function ScheduleTask() As Boolean
        If Not DetectTaskSchedulerEnabled.EnableTaskScheduler() Then
            MessageBox.Show("Невозможно запустить службу Планировщика задач!", My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If
        Dim startTime As Date

        Try
            ' Any exception from CreateTask is treated as a name clash. The user can then replace
            ' the existing task, which is deleted and created again, or go back to edit the name.
            CurrentTask = TaskSchedulerService.CreateTask(txtTaskName.Text)
        Catch
            If MessageBox.Show("Задача с этим именем уже существует, перезаписать это?", My.Application.Info.Title, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                TaskSchedulerService.DeleteTask(txtTaskName.Text)
                Application.DoEvents()
                CurrentTask = TaskSchedulerService.CreateTask(txtTaskName.Text)
            Else
                txtTaskName.Focus()
                Return False
            End If
        End Try

        ' The trigger time comes from the picker, and only its hour and minute are used for
        ' repeating triggers.
        startTime = DateTimePicker1.Value
        'Add the trigger
        Select Case cboActionType.SelectedValue.ToString()
            Case PublicEnum.EnumActionType.Hibernate.ToString, PublicEnum.EnumActionType.LockWorkStation.ToString, PublicEnum.EnumActionType.LogOff.ToString, _
            PublicEnum.EnumActionType.PowerOff.ToString, _
            PublicEnum.EnumActionType.Restart.ToString, _
            PublicEnum.EnumActionType.InActive.ToString, PublicEnum.EnumActionType.Shutdown.ToString, _
            PublicEnum.EnumActionType.LockDesktop.ToString
                CurrentTask.ApplicationName = TaskSettings.LaunchTaskCommandPath
                If chkCountdown.Checked Then
                    ' The start moves earlier by the countdown, and the duration is passed on as a
                    ' parameter. For example, 22:00:00 with a 30-second countdown becomes
                    ' 21:59:30. Daily, weekly and monthly triggers keep only 21:59, and a start
                    ' just after midnight moves into the previous day.
                    startTime = startTime.Subtract(TimeSpan.FromSeconds(Convert.ToDouble(nudCountdownDuration.Value)))
                    CurrentTask.Parameters = cboActionType.SelectedValue.ToString & " " & nudCountdownDuration.Value
                Else
                    CurrentTask.Parameters = cboActionType.SelectedValue.ToString
                End If
            Case PublicEnum.EnumActionType.Reminder.ToString
                CurrentTask.ApplicationName = TaskSettings.LaunchTaskCommandPath
                ' The arguments are, in order: the action name, the reminder time, the quoted
                ' reminder text and the quoted sound path.
                CurrentTask.Parameters = cboActionType.SelectedValue.ToString & " " & _
                NUDReminderTime.Value.ToString & " " & _
                """" & txtReminder.Text & """ " & _
                """" & txtReminderSoundFile.Text & """"
            Case PublicEnum.EnumActionType.RunFile.ToString
                ' The file is the task's program, and the optional running-time limit is applied
                ' to it in minutes.
                CurrentTask.ApplicationName = txtFileURL.Text
                If nudRunningTime.Enabled Then
                    CurrentTask.MaxRunTime = TimeSpan.FromMinutes(Convert.ToDouble(nudRunningTime.Value))
                End If
                CurrentTask.Parameters = txtRunningParameters.Text
            Case PublicEnum.EnumActionType.KillProcess.ToString()
                CurrentTask.ApplicationName = (Environment.SystemDirectory & "\tskill.exe")
                CurrentTask.Parameters = txtKillProcess.Text
            Case PublicEnum.EnumActionType.OpenURL.ToString
                CurrentTask.ApplicationName = TaskSettings.LaunchTaskCommandPath
                CurrentTask.Parameters = cboActionType.SelectedValue.ToString & " " & txtURL.Text
            Case PublicEnum.EnumActionType.TurnOffMonitor.ToString, PublicEnum.EnumActionType.LaunchScreenSaver.ToString, PublicEnum.EnumActionType.MuteMuteOff.ToString
                CurrentTask.ApplicationName = TaskSettings.LaunchTaskCommandPath
                CurrentTask.Parameters = cboActionType.SelectedValue.ToString
            Case PublicEnum.EnumActionType.CreateRestorePoint.ToString
                CurrentTask.ApplicationName = TaskSettings.LaunchTaskCommandPath
                CurrentTask.Parameters = SelectedActionName & " """ & "By Windows 7 Manager (" & Now.ToShortDateString & ")" & """"
            ' Any other value sets no program or parameters.
            Case Else

        End Select
        Dim targetDayOfWeek As TaskScheduler.DaysOfTheWeek
        Try
            CurrentTask.Flags = TaskScheduler.TaskFlags.RunOnlyIfLoggedOn
            CurrentTask.SetAccountInformation(Environment.MachineName & "\" & Environment.UserName, Nothing)
            Dim strTrigger As String = GetCheckedRadioTag(grbTriggerType)
            If strTrigger = "RunOnce" Then
                CurrentTask.Triggers.Add(New TaskScheduler.RunOnceTrigger(startTime))
            ElseIf strTrigger = "EveryDay" Then
                CurrentTask.Triggers.Add(New TaskScheduler.DailyTrigger(CShort(startTime.Hour), CShort(startTime.Minute)))
            ElseIf strTrigger = "EveryWeek" Then
                ' Each checked day's list index is mapped through ToDaysOfWeek and OR-ed into one
                ' flag set, which starts empty. For example, Monday and Friday checked give
                ' indices 0 and 4, so the result is Monday Or Friday. nudWeek gives the week
                ' interval.
                Dim Index As Byte
                For Index = 0 To CByte(clbWeekDay.CheckedItems.Count - 1)
                    targetDayOfWeek = targetDayOfWeek Or ToDaysOfWeek(clbWeekDay.Items.IndexOf(clbWeekDay.CheckedItems(Index)))
                Next
                CurrentTask.Triggers.Add(New TaskScheduler.WeeklyTrigger(CShort(startTime.Hour), CShort(startTime.Minute), targetDayOfWeek, Convert.ToInt16(nudWeek.Value)))
            ElseIf strTrigger = "EveryMonth" Then

                ' The array grows by one for each checked entry, and each entry is converted with
                ' CInt, so the month-day items must be numbers.
                Dim targetDaysOfMonth() As Integer = Nothing
                Dim Index As Byte
                For Index = 0 To CByte(clbMonthDay.CheckedItems.Count - 1)
                    ReDim Preserve targetDaysOfMonth(Index)
                    targetDaysOfMonth(Index) = CInt(clbMonthDay.CheckedItems(Index))
                Next
                CurrentTask.Triggers.Add(New TaskScheduler.MonthlyTrigger(CShort(startTime.Hour), CShort(startTime.Minute), targetDaysOfMonth))
            ElseIf strTrigger = "Logon" Then
                CurrentTask.Triggers.Add(New TaskScheduler.OnLogonTrigger)
            End If
            CurrentTask.Save()
            CurrentTask.Close()
            Return True
        Catch ex As System.Exception
            MessageBox.Show(ex.Message)
            CurrentTask.Close()
            TaskSchedulerService.DeleteTask(txtTaskName.Text)
            Return False
        End Try
    End Function

#End Region

#Region "CPU Usage"

    ''' <summary>
    ''' Each setting is loaded in its own Try, so a stored value that the control rejects, such as a
    ''' number outside the NumericUpDown range, leaves that control at its default and the rest
    ''' still load. After that it starts the sampling timer, enables OK and marks the page as
    ''' loaded.
    ''' </summary>
    Private Sub LoadCpuSettings()
        Try
            nudCPUUsageThreshold.Value = TaskSettings.CpuUsageThreshold
        Catch
        End Try
        Try
            nudCPUUsageDuration.Value = TaskSettings.CpuUsageDurationMin
        Catch
        End Try
        Try
            Dim arrCPUUsageAboveorLower As New ArrayList()
            arrCPUUsageAboveorLower.Add("ниже" & "#-#" & TaskSettings.EnumLowerAbove.Lower.ToString)
            arrCPUUsageAboveorLower.Add("выше" & "#-#" & TaskSettings.EnumLowerAbove.Above.ToString)
            ComboBoxSetting.AddDataToComboBox(CBCPUUsageAboveorLower, arrCPUUsageAboveorLower)
        Catch
        End Try
        ' The stored choice is matched against the Lower and Above enum names added above.
        CBCPUUsageAboveorLower.SelectedValue = TaskSettings.CpuUsageAboveLower
        chkCPUUsageLastInput.Checked = TaskSettings.CpuUsageNoInput
        chbCPUUsageBeep.Checked = TaskSettings.CpuBeep
        CpuUsageTimer.Enabled = True
        OkButton.Enabled = True
        IsCpuUsageLoaded = True
    End Sub

    ''' <summary>
    ''' The timer is stopped while the tick runs and restarted at the end, so DoEvents cannot let
    ''' another tick start in the middle of this one.
    ''' </summary>
    Private Sub CpuUsageTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CpuUsageTimer.Tick
        CpuUsageTimer.Enabled = False
        ' The process tab leaves its counter here. Mono's NextValue compares each sample with the
        ' counter's last one, which is of another type, so this tab takes a new counter.
        If CpuUsageCounter.CategoryName <> "Processor" Then
            CpuUsageCounter.Dispose()
            CpuUsageCounter = New System.Diagnostics.PerformanceCounter
        End If
        CpuUsageCounter.CategoryName = "Processor"
        CpuUsageCounter.CounterName = "% Processor Time"
        CpuUsageCounter.InstanceName = "_Total"
        ' CInt rounds the sample to a whole percent.
        CpuUsagePercent = CInt(CpuUsageCounter.NextValue())
        lbiCPUUsageTotal.Text = "Загрузка ЦП: " & CpuUsagePercent.ToString() & "%"
        Application.DoEvents()
        ' Counting happens only while monitoring is on. When one second or less remains, the
        ' action runs once and monitoring stops.
        If IsMonitoringEnabled Then
            If CpuRemainSeconds <= 1 Then
                ExecuteAction()
                CPUUsageStopMonitor()
            Else
                ' The countdown restarts whenever the wanted condition is not met. In Lower mode
                ' that means load at or above the threshold, and in Above mode load below it. The
                ' action therefore fires only after the condition has held for the whole duration.
                If (CBCPUUsageAboveorLower.SelectedValue.ToString() = TaskSettings.EnumLowerAbove.Lower.ToString AndAlso _
                CpuUsagePercent >= nudCPUUsageThreshold.Value) OrElse (CBCPUUsageAboveorLower.SelectedValue.ToString() = TaskSettings.EnumLowerAbove.Above.ToString AndAlso _
                CpuUsagePercent < nudCPUUsageThreshold.Value) Then
                    CpuCountdownStart = Environment.TickCount
                End If
                ' Remaining seconds are the duration in seconds minus the time since the last
                ' reset. For example, 5 minutes with 120000 ms since CpuCountdownStart gives 300 -
                ' 120 = 180.
                CpuRemainSeconds = CInt((nudCPUUsageDuration.Value * 60) - (Environment.TickCount - CpuCountdownStart) / 1000)
                lbiCPUUsageRemainSecond.Text = "Осталось: " & CpuRemainSeconds & "s"
                Application.DoEvents()
                ' During the last ReminderSeconds of the countdown, each tick beeps when the
                ' option is on.
                If chbCPUUsageBeep.Checked AndAlso CpuRemainSeconds <= ReminderSeconds Then Console.Beep()
                ' With the input option on, the countdown also restarts whenever
                ' TaskSettings.IsUserIdle returns True.
                If chkCPUUsageLastInput.Checked AndAlso TaskSettings.IsUserIdle() Then
                    CpuCountdownStart = Environment.TickCount
                End If
            End If
        End If
        CpuUsageTimer.Enabled = True
    End Sub

#End Region


End Class
End Namespace
