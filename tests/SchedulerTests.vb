''' <summary>
''' The scheduled-task tab: OK saves a task, read back from its .job file.
''' </summary>
Module SchedulerTests

    Private Function JobFile(name As String) As String
        ' A task's job file is named after the task, in the Tasks folder under
        ' LocalApplicationData.
        Return Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "Tasks", name & ".job")
    End Function

    Private Function JobText(name As String) As String
        ' "(no task)" stands in for a missing file, so failure messages show that no task was
        ' saved.
        Return If(File.Exists(JobFile(name)), File.ReadAllText(JobFile(name)), "(no task)")
    End Function

    Public Sub SavesWeeklyAndMonthlyTasksWithTheirDays()
        Dim form As frmMain = OpenForm()
        Dim boxes = AnswerMessageBoxes(DialogResult.OK)
        ' An action with no countdown, which would move the start time back.
        form.cboActionType.SelectedValue = "TurnOffMonitor"
        form.DateTimePicker1.Value = Today.AddHours(7.5)
        ' Tuesday and Sunday (the list's first and last ends), every 3 weeks.
        form.txtTaskName.Text = "Weekly"
        form.radWeek.Checked = True
        ' Index 1 is Tuesday and index 6 is Sunday.
        form.clbWeekDay.SetItemChecked(1, True)
        form.clbWeekDay.SetItemChecked(6, True)
        form.nudWeek.Value = 3
        form.OkButton.PerformClick()
        ' The job lists Sunday before Tuesday, whatever order the boxes were ticked in.
        Check(JobText("Weekly").Contains("Trigger: weekly at 07:30, every 3 week(s), on Sunday, Tuesday"), "weekly task: " & JobText("Weekly"))
        ' Days 2 and 31 of the month, muting through the launcher.
        form.cboActionType.SelectedValue = "MuteMuteOff"
        form.txtTaskName.Text = "Monthly"
        form.radMonth.Checked = True
        ' Month-day index plus one is the day, so indices 1 and 30 are days 2 and 31.
        form.clbMonthDay.SetItemChecked(1, True)
        form.clbMonthDay.SetItemChecked(30, True)
        form.OkButton.PerformClick()
        Check(JobText("Monthly").Contains("Trigger: monthly at 07:30, on day(s) 2, 31"), "monthly task: " & JobText("Monthly"))
        ' The launcher's path is saved as the application and the action name as its parameters,
        ' on lines that end in vbLf.
        Check(JobText("Monthly").Contains("Application: " & TaskSettings.LaunchTaskCommandPath & vbLf & "Parameters: MuteMuteOff" & vbLf), "mute task: " & JobText("Monthly"))
        ' Both saves must go through without any message box.
        Check(boxes.Count = 0, "no message: " & String.Join(" | ", boxes))
    End Sub

    Public Sub SameNameAnsweredNoKeepsTheTaskAndYesReplacesIt()
        Dim form As frmMain = OpenForm()
        form.txtTaskName.Text = "Twice"
        form.radDay.Checked = True
        form.OkButton.PerformClick()
        Dim first As String = JobText("Twice")
        Check(first.Contains("Trigger: daily at"), "first task: " & first)
        ' No: the old task stays as it was.
        Dim boxes = AnswerMessageBoxes(DialogResult.No)
        form.radLogon.Checked = True
        form.OkButton.PerformClick()
        ' Saving under an existing name must ask exactly once whether to overwrite.
        Check(boxes.Count = 1, "asked once whether to overwrite: " & String.Join(" | ", boxes))
        ' A No answer must leave the daily task's file exactly as it was.
        Check(JobText("Twice") = first, "No keeps the task: " & JobText("Twice"))
        ' Yes, on a new form (CloseForms ends the No answers): the task is replaced.
        CloseForms()
        form = OpenForm()
        boxes = AnswerMessageBoxes(DialogResult.Yes)
        form.txtTaskName.Text = "Twice"
        form.radLogon.Checked = True
        form.OkButton.PerformClick()
        Check(boxes.Count = 1, "asked once: " & String.Join(" | ", boxes))
        ' The logon trigger must replace the daily one, not be added beside it.
        Check(JobText("Twice").Contains("Trigger: at logon") AndAlso Not JobText("Twice").Contains("daily"), "Yes replaces the task: " & JobText("Twice"))
    End Sub

    Public Sub WeeklyWithNoDayShowsTheErrorAndLeavesNoTask()
        Dim form As frmMain = OpenForm()
        Dim boxes = AnswerMessageBoxes(DialogResult.OK)
        form.txtTaskName.Text = "NoDay"
        form.radWeek.Checked = True
        form.OkButton.PerformClick()
        ' A weekly task with no day ticked must show exactly one error, which OK answers.
        Check(boxes.Count = 1, "one error shown: " & String.Join(" | ", boxes))
        Check(Not File.Exists(JobFile("NoDay")), "no task left: " & JobText("NoDay"))
    End Sub

    Public Sub CommandLinePrefillsARunFileTask()
        ' As Program.Main sets it for: MyTask.exe T /bin/true
        Program.LaunchTaskName = "T"
        Program.LaunchFilePath = "/bin/true"
        Program.LaunchMode = "auto"
        Dim form As frmMain = OpenForm()
        Dim strip = CType(GetMember(form, "SuperTabControl1"), DevComponents.DotNetBar.SuperTabControl)
        Check(strip.SelectedTab Is GetMember(form, "stiScheduledTask"), "opens on the scheduled-task tab")
        ' Because the name is prefilled, OK is enabled without any typing.
        Check(form.txtTaskName.Text = "T" AndAlso form.OkButton.Enabled, "task name: " & form.txtTaskName.Text)
        Check(CStr(form.cboActionType.SelectedValue) = "RunFile", "action: " & CStr(form.cboActionType.SelectedValue))
        ' The mode argument becomes the run parameters.
        Check(form.txtFileURL.Text = "/bin/true" AndAlso form.txtRunningParameters.Text = "auto", "file and parameters: " & form.txtFileURL.Text & " " & form.txtRunningParameters.Text)
        form.OkButton.PerformClick()
        ' The file and the mode are saved as the task's application and parameters.
        Check(JobText("T").Contains("Application: /bin/true") AndAlso JobText("T").Contains("Parameters: auto"), "saved task: " & JobText("T"))
    End Sub

    Public Sub OkIsEnabledOnlyWithATaskName()
        Dim form As frmMain = OpenForm()
        Check(Not form.OkButton.Enabled, "no name at start: OK disabled")
        form.txtTaskName.Text = "x"
        Check(form.OkButton.Enabled, "a name enables OK")
        form.txtTaskName.Text = ""
        Check(Not form.OkButton.Enabled, "clearing the name disables OK")
    End Sub

End Module
