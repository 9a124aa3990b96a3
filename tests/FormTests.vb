''' <summary>
''' The window as Program.Main opens it.
''' </summary>
Module FormTests

    Public Sub OpensWithEightTabsThatSwitch()
        Dim form As frmMain = OpenForm()
        Check(form.Text = "MyTask - Monitor v1.0", "title: " & form.Text)
        Check(form.cboActionType.Items.Count = 16, "the action list holds 16 actions")
        Dim strip = CType(GetMember(form, "SuperTabControl1"), DevComponents.DotNetBar.SuperTabControl)
        ' Each of the eight tabs is selected in turn; passing needs both that the strip reports it
        ' selected and that its attached page is visible.
        For Each tabName In {"stiCPUUsage", "stiProcessUsage", "stiMonitorInput", "stiNetworkTraffic", "stiTakeRest", "stiUSBEvent", "stiSessionEvents", "stiScheduledTask"}
            Dim tabItem = CType(GetMember(form, tabName), DevComponents.DotNetBar.SuperTabItem)
            SelectTab(form, tabName)
            Check(strip.SelectedTab Is tabItem AndAlso CType(tabItem.AttachedControl, Control).Visible, tabName & " shows its page")
        Next
        ' The CPU tab reads the total after the process tab has read a process's usage.
        SelectTab(form, "stiProcessUsage")
        Dim usage = form.lbiProcessUsageProcessorTime
        ' In Like, # needs a digit, so a label that has not yet shown a reading fails until
        ' WaitFor sees one or gives up.
        Check(WaitFor(Function() usage.Text Like "* использует ЦП: #*%", 5), "process usage: " & usage.Text)
        SelectTab(form, "stiCPUUsage")
        Dim total = form.lbiCPUUsageTotal
        Check(WaitFor(Function() total.Text Like "Загрузка ЦП: #*%", 3), "CPU status: " & total.Text)
    End Sub

End Module
