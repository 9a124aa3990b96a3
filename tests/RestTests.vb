''' <summary>
''' The take-a-rest tab: a rest prompt after each interval at the computer.
''' </summary>
Module RestTests

    ''' <summary>
    ''' This is the per-user Run key where the auto-monitor tick writes its value; TestRunner
    ''' deletes the key before each test.
    ''' </summary>
    Private Const RunKeyPath As String = "Software\Microsoft\Windows\CurrentVersion\Run"

    Public Sub OneMinuteIntervalPromptsARest()
        Dim form As frmMain = OpenForm()
        SelectTab(form, "stiTakeRest")
        ' An interval of 1 minute sets when the rest prompt is due; the wait below allows up to 90
        ' s.
        form.nudTakeRestInterval.Value = 1
        form.OkButton.PerformClick()
        ' The user stays at the computer: the mouse moves every few seconds, so no pause counts as a rest.
        Dim nextMove As Date = Now, x As Integer = 10
        Dim prompted = WaitFor(Function()
                                   If Now >= nextMove Then
                                       ' x alternates between 10 and 20 (30 − 10 = 20, 30 − 20 =
                                       ' 10), so every move really shifts the pointer.
                                       x = 30 - x
                                       Process.Start("xdotool", "mousemove " & x & " 10").WaitForExit()
                                       nextMove = Now.AddSeconds(4)
                                   End If
                                   Return File.Exists(LaunchLogPath)
                               End Function, 90)
        Dim lines = WaitForLaunchLog(1)
        ' The prompt must reach the launcher as exactly one "NotifyMessage" line.
        Check(prompted AndAlso lines.Length = 1 AndAlso lines(0) = "NotifyMessage", "launched: " & String.Join(" | ", lines))
        Check(WaitFor(Function() form.lbiTakeRestCounts.Text = "Отдых: 1", 2), "count: " & form.lbiTakeRestCounts.Text)
    End Sub

    Public Sub IntervalAndBeepSurviveANewForm()
        Dim form As frmMain = OpenForm()
        SelectTab(form, "stiTakeRest")
        form.nudTakeRestInterval.Value = 7
        form.chbTakeRestBeep.Checked = True
        Dim other As frmMain = OpenForm()
        SelectTab(other, "stiTakeRest")
        Check(other.nudTakeRestInterval.Value = 7, "interval: " & other.nudTakeRestInterval.Value)
        Check(other.chbTakeRestBeep.Checked, "beep kept")
    End Sub

    Public Sub AutoMonitorTickWritesAndRemovesTheRunValue()
        Dim form As frmMain = OpenForm()
        SelectTab(form, "stiTakeRest")
        Dim valueName As String = Application.ProductName & "Rest"
        ' CreateSubKey opens the key or creates it, so GetValue always has a key to read, and a
        ' missing value comes back as Nothing.
        Dim runValue = Function() CStr(Registry.CurrentUser.CreateSubKey(RunKeyPath).GetValue(valueName))
        form.chkRestAutoMonitor.Checked = True
        ' The value must name this executable and end with the " Rest" argument.
        Check(runValue() IsNot Nothing AndAlso runValue().Contains(Application.ExecutablePath) AndAlso runValue().EndsWith(" Rest"), "Run value: " & runValue())
        ' A new form shows the tick from the Run value.
        Dim other As frmMain = OpenForm()
        SelectTab(other, "stiTakeRest")
        Check(other.chkRestAutoMonitor.Checked, "the new form shows the tick")
        other.chkRestAutoMonitor.Checked = False
        Check(runValue() Is Nothing, "untick removes the value: " & runValue())
    End Sub

    Public Sub RestArgumentStartsMonitoringOnThisTab()
        ' This flag is set as Program.Main would for the rest argument, and OpenForm then shows
        ' the form with Opacity 0.
        Program.IsRestLaunch = True
        Dim form As frmMain = OpenForm()
        Dim strip = CType(GetMember(form, "SuperTabControl1"), DevComponents.DotNetBar.SuperTabControl)
        Check(strip.SelectedTab Is GetMember(form, "stiTakeRest"), "opens on the rest tab")
        Check(CStr(form.OkButton.Tag) = "Стоп", "OK stops: " & CStr(form.OkButton.Tag))
        Check(form.lbiTakeRestStatus.Text = "Отслеживание", "status: " & form.lbiTakeRestStatus.Text)
    End Sub

End Module
