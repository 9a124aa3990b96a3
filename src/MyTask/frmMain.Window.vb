' Runs the main form's window lifecycle. On load it exits the process unless the Windows version
' check and the password check pass. It then centres and DPI-scales the form, creates the CPU
' counter and task scheduler objects, and resets action defaults. Next it either prefills a
' RunFile task from launch values or, for rest, session-event or USB-event launches, minimizes the
' window, selects the matching tab and clicks OK. Minimizing sends the window to the tray, closing
' asks for confirmation while monitoring is on, and a closed form ends the process.
Imports W7MPCL.PublicEnum
Imports Microsoft.Win32
Imports W7MPCL
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Metro
Imports DevComponents.DotNetBar.SuperGrid
Imports System.IO.Compression
Imports SystemNative

Namespace MyTask
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = My.Application.Info.Title & " v" & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor

        ' End stops the process at once, without raising FormClosing or FormClosed.
        If DetectWindowsVersion.WindowsVersionOK() = False Then
            End
        End If

        If RegisterPWDOK.RegisteredAndPasswordOK(Me) = False Then '检测是否设置了过密码，如果是，验证密码
            End
        End If

        Me.CenterToScreen()
        Me.ApplyDpiScaling()
        CpuUsageCounter = New System.Diagnostics.PerformanceCounter
        TaskSchedulerService = New Global.TaskScheduler.ScheduledTasks

        Me.OkButton.Tag = "Запуск"

        ' Runs before the launch prefill below, so a launch task's file path and action type
        ' overwrite the defaults it sets.
        Me.ResetActionDefaults()
        ' Called with Nothing arguments so the tab-change handler runs once for whichever tab is
        ' initially selected.
        Me.OnSelectedTabChanged(Nothing, Nothing)
        ' Both LaunchTaskName and LaunchFilePath must be non-empty to prefill a RunFile task.
        ' Otherwise the event-launch flags below are checked instead.
        If Program.LaunchTaskName <> "" AndAlso Program.LaunchFilePath <> "" Then
            txtTaskName.Text = Program.LaunchTaskName
            Me.cboActionType.SelectedValue() = W7MPCL.PublicEnum.EnumActionType.RunFile.ToString
            txtFileURL.Text = Program.LaunchFilePath
            txtRunningParameters.Text = Program.LaunchMode
        Else
            ' Setting Minimized raises Resize, which calls MinimizeToTray, before OkButton is
            ' clicked for the chosen tab.
            If Program.IsRestLaunch Then
                Me.WindowState = FormWindowState.Minimized
                Me.SuperTabControl1.SelectedTab = stiTakeRest
                Me.OkButton.PerformClick()
                Me.Opacity = 1
            ElseIf Program.IsSessionEventLaunch Then
                Me.WindowState = FormWindowState.Minimized
                Me.SuperTabControl1.SelectedTab = stiSessionEvents
                Me.OkButton.PerformClick()
                Me.Opacity = 1
            ElseIf Program.IsUsbEventLaunch Then
                WindowState = FormWindowState.Minimized
                SuperTabControl1.SelectedTab = stiUSBEvent
                OkButton.PerformClick()
                Opacity = 1
            End If
        End If

        ' Set last, only after every prefill and automatic OK click in this method has run.
        IsInitialized = True

    End Sub

    Private Sub ApplyDpiScaling()
        Dim dpiScale As Single
        Dim iconSize As Integer

        dpiScale = DPI.GetDPIScale() '获取DPI系数
        ' Scales a 24-pixel base, so a DPI scale of 1.5 gives 36 × 36 tab icons.
        iconSize = CInt(24 * dpiScale)

        Me.stiScheduledTask.Image = MyClsIcon.ResizeImage(AppResources.Task32, iconSize, iconSize)

        Me.stiCPUUsage.Image = MyClsIcon.ResizeImage(AppResources.CPUUsage32, iconSize, iconSize)
        Me.stiProcessUsage.Image = MyClsIcon.ResizeImage(AppResources.ProcessUsage32, iconSize, iconSize)
        Me.stiMonitorInput.Image = MyClsIcon.ResizeImage(AppResources.MonitorInput32, iconSize, iconSize)
        Me.stiNetworkTraffic.Image = MyClsIcon.ResizeImage(AppResources.NetworkTraffic32, iconSize, iconSize)
        Me.stiTakeRest.Image = MyClsIcon.ResizeImage(AppResources.TakeRest32, iconSize, iconSize)

        Me.stiUSBEvent.Image = MyClsIcon.ResizeImage(AppResources.USB32, iconSize, iconSize)
        Me.stiSessionEvents.Image = MyClsIcon.ResizeImage(AppResources.Event32, iconSize, iconSize)


        DPI.SetListViewColumnWidth(Me.livPrograms)
        DPI.SetListViewColumnWidth(Me.livUSBEvent)
        DPI.SetListViewColumnWidth(Me.livSessionEvents)


        ' 3.5 item heights shows three full rows plus half of a fourth.
        Me.clbWeekDay.Height = Me.clbWeekDay.ItemHeight * 3.5
        Me.clbWeekDay.ColumnWidth *= dpiScale

        ' Sized to four and a half rows of the first item's height.
        Me.clbMonthDay.Height = Me.clbMonthDay.GetItemHeight(0) * 4.5
        Me.clbMonthDay.ColumnWidth *= dpiScale

        ' Multiplies both dimensions by the scale, so 16 × 16 at 1.25 becomes 20 × 20.
        Me.IconImageList.ImageSize = New System.Drawing.Size(Me.IconImageList.ImageSize.Width * dpiScale, Me.IconImageList.ImageSize.Height * dpiScale)

        DPI.SetItemPanelImageFixedSize(Me.ipUSBEvent)
        DPI.SetItemPanelImageFixedSize(Me.ipSessionEvent)

    End Sub


    Private Sub frmMain_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize 'shrink to system tray
        ' Fires for every minimize, including the ones Load performs for event launches.
        If Me.WindowState = FormWindowState.Minimized Then
            Me.MinimizeToTray()
        Else
            Me.ShowInTaskbar = True
            ' Under Mono, the Show in TSMIOpen_Click raises Resize while the window is still
            ' minimized, which hides it again above; the restore that follows then puts the window
            ' on screen with the form still hidden (the date/time picker is not drawn). Once
            ' restored, it is shown again.
            If Me.Created AndAlso Not Me.Visible Then TSMIOpen.PerformClick()
        End If
    End Sub

    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Asks only while monitoring is on, and answering No cancels the close.
        If IsMonitoringEnabled Then
            If MessageBox.Show("Ваша система отслеживается, Вы уверены отменить эту программу?", My.Application.Info.Title, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub frmMain_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Exit, then DoEvents, then End, so the process terminates even if Exit leaves anything
        ' running.
        Application.Exit()
        Application.DoEvents()
        End
    End Sub

    Private Sub ResetActionDefaults()

        Me.PopulateActionTypes()
        Me.txtFileURL.Text = TaskSettings.RunFilePath

        ' Invokes the selection handler directly with Nothing arguments, so that handler must not
        ' rely on sender or e.
        Me.cboActionType_SelectedIndexChanged(Nothing, Nothing)

    End Sub


End Class
End Namespace
