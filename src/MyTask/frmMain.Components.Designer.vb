Namespace MyTask
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Windows Forms timers tick on the UI thread through the message loop, so their handlers may
    ''' update bars and labels directly. A handler that blocks also holds up every other timer and
    ''' the whole window, and no timer ticks while that thread is busy.
    ''' </summary>
    Friend WithEvents CpuUsageTimer As System.Windows.Forms.Timer
    Friend WithEvents InitProcessUsageTimer As System.Windows.Forms.Timer
    Friend WithEvents IconImageList As System.Windows.Forms.ImageList
    Friend WithEvents ProcessUsageTimer As System.Windows.Forms.Timer
    Friend WithEvents MonitorInputTimer As System.Windows.Forms.Timer
    Friend WithEvents NetworkTrafficStartupTimer As System.Windows.Forms.Timer
    Friend WithEvents NetworkTrafficTimer As System.Windows.Forms.Timer
    Friend WithEvents TakeRestTimer As System.Windows.Forms.Timer
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents TSMIOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TSMIExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportFileDialog As System.Windows.Forms.OpenFileDialog
    ''' <summary>
    ''' A NotifyIcon stays in the notification area until it is hidden or disposed. If the process
    ''' ends while it is still visible, the icon remains until the pointer passes over it.
    ''' </summary>
    Friend WithEvents TrayIcon As System.Windows.Forms.NotifyIcon
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents lblTaskName As System.Windows.Forms.Label
    Friend WithEvents txtTaskName As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents grbTriggerType As System.Windows.Forms.GroupBox
    Friend WithEvents radLogon As System.Windows.Forms.RadioButton
    Friend WithEvents radMonth As System.Windows.Forms.RadioButton
    Friend WithEvents radWeek As System.Windows.Forms.RadioButton
    Friend WithEvents radDay As System.Windows.Forms.RadioButton
    Friend WithEvents radRunOnce As System.Windows.Forms.RadioButton
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents clbMonthDay As System.Windows.Forms.CheckedListBox
    Friend WithEvents nudWeek As System.Windows.Forms.NumericUpDown
    Friend WithEvents clbWeekDay As System.Windows.Forms.CheckedListBox
    Friend WithEvents lblEvery As System.Windows.Forms.Label
    Friend WithEvents lblWeek As System.Windows.Forms.Label
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents chkRestAutoMonitor As System.Windows.Forms.CheckBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents nudTakeRestInterval As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents chkNetworkTrafficLastInput As System.Windows.Forms.CheckBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents nudNetworkDuration As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudNetworkThreshold As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents nudNoInputDuration As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents nudProcessDuration As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUDProcessThreshold As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents livPrograms As System.Windows.Forms.ListView
    Friend WithEvents ProgramNameColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents IdColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents chkProcessUsageLastInput As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents grbTriggerCondition As System.Windows.Forms.GroupBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents CBCPUUsageAboveorLower As System.Windows.Forms.ComboBox
    Friend WithEvents chkCPUUsageLastInput As System.Windows.Forms.CheckBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents nudCPUUsageDuration As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudCPUUsageThreshold As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label

End Class
End Namespace
