Imports Microsoft.Win32
Imports System.Security.AccessControl
Imports System.Security
Imports System.Threading
Imports System.Management
Imports DevComponents.DotNetBar
Imports W7MPCL
Namespace MyTask
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Define"

#End Region

#Region "SetRunningState"


    ''' <summary>
    ''' Switches the form between running and stopped. While monitoring runs, the tabs and the
    ''' action-type panel are disabled so settings can't change under a running monitor.
    ''' </summary>
    Private Sub SetRunningState(Optional isStopping As Boolean = False)

        If Not isStopping Then

            SuperTabControl1.Enabled = False
            panActionType.Enabled = False
            IsMonitoringEnabled = True
            ' Text and Tag are always set to the same caption here, so keep both in step if the
            ' wording changes.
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

        ' WaitForExit blocks the UI thread, so this form stops responding until the external
        ' manager closes. A missing executable raises an exception that is shown in the message
        ' box.
        Try
            Dim myprocess As New Process()
            myprocess.StartInfo.FileName = Application.StartupPath & "\TaskSchedulerManager.exe"
            myprocess.Start()
            myprocess.WaitForExit()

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

        ' Every tab timer is stopped first, so that at most one restarts below, for the tab just
        ' selected.
        CpuUsageTimer.Enabled = False     'CPU
        MonitorInputTimer.Enabled = False     'MonitorInput
        NetworkTrafficTimer.Enabled = False     ' NetworkTraffic
        ProcessUsageTimer.Enabled = False     'ProcessUsage
        TakeRestTimer.Enabled = False     'TakeRest 

        ' For each tab, a clear flag reloads the saved settings into the controls. A set flag
        ' resumes that tab's timer and keeps the values already on screen.
        If SuperTabControl1.SelectedTab Is stiScheduledTask Then    ' 任务计划
            If Not IsCpuMonitoring Then

                FillWeekDays()

            Else

                txtTaskName_TextChanged(Nothing, Nothing)

            End If
        ElseIf SuperTabControl1.SelectedTab Is stiCPUUsage Then

            If Not IsCpuAboveThreshold Then
                LoadCpuSettings()
            Else
                CpuUsageTimer.Enabled = True
                OkButton.Enabled = True
            End If
        ElseIf SuperTabControl1.SelectedTab Is stiProcessUsage Then

            If Not IsProcessUsageMonitoring Then
                LoadProcessSettings()
            Else
                ProcessUsageTimer.Enabled = True
                Call livPrograms_SelectedIndexChanged(Nothing, Nothing)
            End If
        ElseIf SuperTabControl1.SelectedTab Is stiMonitorInput Then


            If Not IsNetworkMonitoring Then

                LoadInputSettings()
            Else
                MonitorInputTimer.Enabled = True
                OkButton.Enabled = True
            End If
        ElseIf SuperTabControl1.SelectedTab Is stiNetworkTraffic Then

            If Not IsTakeRestMonitoring Then
                LoadNetworkSettings()
            Else
                NetworkTrafficTimer.Enabled = True
                OkButton.Enabled = True
            End If
        ElseIf SuperTabControl1.SelectedTab Is stiTakeRest Then

            If Not IsSessionEventMonitoring Then
                LoadRestSettings()
            Else
                TakeRestTimer.Enabled = True
                OkButton.Enabled = True
            End If
            ' The rest tab always resets the action type to a notification message, whatever was
            ' chosen before.
            cboActionType.SelectedValue = PublicEnum.EnumActionType.NotifyMessage.ToString

        ElseIf SuperTabControl1.SelectedTab Is stiUSBEvent Then

            If Not IsUsbMonitoring Then
                LoadUsbSettings()
            Else
                OkButton.Enabled = True
            End If

        ElseIf SuperTabControl1.SelectedTab Is stiSessionEvents Then

            If Not IsAutoMonitorEnabled Then
                LoadSessionEventSettings()
            Else
                OkButton.Enabled = True
            End If
        End If

        ' This is skipped until initialization finishes. Handlers called directly here get Nothing
        ' for sender and e, so they must not read them.
        If IsInitialized = True Then
            Call cboActionType_SelectedIndexChanged(Nothing, Nothing)
        End If
    End Sub

#End Region

#Region "Tray Icon Menu"

    Private Sub TMSIOpen_Click(sender As Object, e As EventArgs) Handles TMSIOpen.Click


        ' The tray icon is hidden while the window is shown, and MinimizeToTray does the reverse,
        ' so only one of the two is visible at a time.
        TrayIcon.Visible = False
        Me.Show()

        Me.WindowState = FormWindowState.Normal

    End Sub

    Private Sub TSMIExit_Click(sender As Object, e As EventArgs) Handles TSMIExit.Click

        TrayIcon.Visible = False

        Me.Close()
    End Sub


    Private Sub OnTrayIconMouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles TrayIcon.MouseClick
        ' Only the left button opens the window.
        If e.Button = System.Windows.Forms.MouseButtons.Left Then

            TMSIOpen.PerformClick()

        End If
    End Sub


    '托盘双击
    Private Sub OnTrayIconMouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles TrayIcon.MouseDoubleClick
        If e.Button = System.Windows.Forms.MouseButtons.Left Then

            TMSIOpen.PerformClick()

        End If

    End Sub


    ''' <summary>
    ''' Copies the form's icon and title onto the tray icon. NotifyIcon throws on text longer than
    ''' 63 characters, so a long title makes this fail before the form is hidden.
    ''' </summary>
    Private Sub MinimizeToTray()

        Me.TrayIcon.Icon = Me.Icon
        Me.TrayIcon.Text = Me.Text

        Me.TrayIcon.Visible = True
        Me.ShowInTaskbar = False
        Me.Hide()
    End Sub

#End Region


End Class
End Namespace
