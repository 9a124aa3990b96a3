Namespace MyTask
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    '注意: 以下过程是 Windows 窗体设计器所必需的 
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。 
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        _components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.SuperTabControl1 = New DevComponents.DotNetBar.SuperTabControl
        Me.SuperTabControlPanel1 = New DevComponents.DotNetBar.SuperTabControlPanel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.txtTaskName = New System.Windows.Forms.TextBox
        Me.lblTaskName = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.clbWeekDay = New System.Windows.Forms.CheckedListBox
        Me.nudWeek = New System.Windows.Forms.NumericUpDown
        Me.clbMonthDay = New System.Windows.Forms.CheckedListBox
        Me.lblEvery = New System.Windows.Forms.Label
        Me.lblWeek = New System.Windows.Forms.Label
        Me.grbTriggerType = New System.Windows.Forms.GroupBox
        Me.radLogon = New System.Windows.Forms.RadioButton
        Me.radMonth = New System.Windows.Forms.RadioButton
        Me.radWeek = New System.Windows.Forms.RadioButton
        Me.radDay = New System.Windows.Forms.RadioButton
        Me.radRunOnce = New System.Windows.Forms.RadioButton
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker
        Me.stiScheduledTask = New DevComponents.DotNetBar.SuperTabItem
        Me.SuperTabControlPanel7 = New DevComponents.DotNetBar.SuperTabControlPanel
        Me.panSessionEvents = New System.Windows.Forms.Panel
        Me.barSessionEvents = New DevComponents.DotNetBar.Bar
        Me.lbiSessionEventStatus = New DevComponents.DotNetBar.LabelItem
        Me.cbiSessionEventAutoMonitor = New DevComponents.DotNetBar.CheckBoxItem
        Me.Panel8 = New System.Windows.Forms.Panel
        Me.ipSessionEvent = New DevComponents.DotNetBar.ItemPanel
        Me.btiAddCustomEvent = New DevComponents.DotNetBar.ButtonItem
        Me.btiAddRule = New DevComponents.DotNetBar.ButtonItem
        Me.btiAddLockTurnOffMonitor = New DevComponents.DotNetBar.ButtonItem
        Me.btiRemoveSelectedEvent = New DevComponents.DotNetBar.ButtonItem
        Me.btiRemoveAllEvents = New DevComponents.DotNetBar.ButtonItem
        Me.Panel9 = New System.Windows.Forms.Panel
        Me.livSessionEvents = New System.Windows.Forms.ListView
        Me.EventListColumn = New System.Windows.Forms.ColumnHeader
        Me.ActionTypeColumn = New System.Windows.Forms.ColumnHeader
        Me.EventTagColumn = New System.Windows.Forms.ColumnHeader
        Me.ActionTypeTagColumn = New System.Windows.Forms.ColumnHeader
        Me.PictureBox6 = New System.Windows.Forms.PictureBox
        Me.cboSessionEvents = New System.Windows.Forms.ComboBox
        Me.stiSessionEvents = New DevComponents.DotNetBar.SuperTabItem
        Me.SuperTabControlPanel8 = New DevComponents.DotNetBar.SuperTabControlPanel
        Me.panUSBEvent = New System.Windows.Forms.Panel
        Me.cboPlugInOut = New System.Windows.Forms.ComboBox
        Me.cboUSBDevices = New System.Windows.Forms.ComboBox
        Me.Panel11 = New System.Windows.Forms.Panel
        Me.ipUSBEvent = New DevComponents.DotNetBar.ItemPanel
        Me.btiAddUSBEvent = New DevComponents.DotNetBar.ButtonItem
        Me.btiUSBRemove = New DevComponents.DotNetBar.ButtonItem
        Me.btiUSBRemoveAll = New DevComponents.DotNetBar.ButtonItem
        Me.Panel12 = New System.Windows.Forms.Panel
        Me.livUSBEvent = New System.Windows.Forms.ListView
        Me.UsbDeviceColumn = New System.Windows.Forms.ColumnHeader
        Me.UsbDeviceSerialColumn = New System.Windows.Forms.ColumnHeader
        Me.UsbPluginOutColumn = New System.Windows.Forms.ColumnHeader
        Me.ActionColumn = New System.Windows.Forms.ColumnHeader
        Me.UsbActionTagColumn = New System.Windows.Forms.ColumnHeader
        Me.UsbPluginOutTagColumn = New System.Windows.Forms.ColumnHeader
        Me.Bar1 = New DevComponents.DotNetBar.Bar
        Me.lbiUSBEventStatus = New DevComponents.DotNetBar.LabelItem
        Me.cbiUSBEventAutoMonitor = New DevComponents.DotNetBar.CheckBoxItem
        Me.stiUSBEvent = New DevComponents.DotNetBar.SuperTabItem
        Me.SuperTabControlPanel6 = New DevComponents.DotNetBar.SuperTabControlPanel
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.Label28 = New System.Windows.Forms.Label
        Me.barTakeRest = New DevComponents.DotNetBar.Bar
        Me.lbiTakeRestStatus = New DevComponents.DotNetBar.LabelItem
        Me.lbiTakeRestRemainSecond = New DevComponents.DotNetBar.LabelItem
        Me.lbiTakeRestCounts = New DevComponents.DotNetBar.LabelItem
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.chbTakeRestBeep = New System.Windows.Forms.CheckBox
        Me.chkRestAutoMonitor = New System.Windows.Forms.CheckBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.nudTakeRestInterval = New System.Windows.Forms.NumericUpDown
        Me.Label18 = New System.Windows.Forms.Label
        Me.PictureBox5 = New System.Windows.Forms.PictureBox
        Me.stiTakeRest = New DevComponents.DotNetBar.SuperTabItem
        Me.SuperTabControlPanel5 = New DevComponents.DotNetBar.SuperTabControlPanel
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.Label19 = New System.Windows.Forms.Label
        Me.barNetworkTraffic = New DevComponents.DotNetBar.Bar
        Me.lbiNetworkTrafficStatus = New DevComponents.DotNetBar.LabelItem
        Me.lbiNetworkTrafficSpeed = New DevComponents.DotNetBar.LabelItem
        Me.lbiNetworkTrafficRemainSecond = New DevComponents.DotNetBar.LabelItem
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.chbNetworkBeep = New System.Windows.Forms.CheckBox
        Me.CBNetworkTrafficLowerAbove = New System.Windows.Forms.ComboBox
        Me.chkNetworkTrafficLastInput = New System.Windows.Forms.CheckBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.nudNetworkDuration = New System.Windows.Forms.NumericUpDown
        Me.nudNetworkThreshold = New System.Windows.Forms.NumericUpDown
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.stiNetworkTraffic = New DevComponents.DotNetBar.SuperTabItem
        Me.SuperTabControlPanel4 = New DevComponents.DotNetBar.SuperTabControlPanel
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.Label16 = New System.Windows.Forms.Label
        Me.barInput = New DevComponents.DotNetBar.Bar
        Me.lbiInputStatus = New DevComponents.DotNetBar.LabelItem
        Me.lbiInputRemainSecond = New DevComponents.DotNetBar.LabelItem
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.nudNoInputDuration = New System.Windows.Forms.NumericUpDown
        Me.Label10 = New System.Windows.Forms.Label
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.stiMonitorInput = New DevComponents.DotNetBar.SuperTabItem
        Me.SuperTabControlPanel3 = New DevComponents.DotNetBar.SuperTabControlPanel
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Label11 = New System.Windows.Forms.Label
        Me.barProcessUsage = New DevComponents.DotNetBar.Bar
        Me.lbiProcessUsageStatus = New DevComponents.DotNetBar.LabelItem
        Me.lbiProcessUsageProcessorTime = New DevComponents.DotNetBar.LabelItem
        Me.lbiProcessUsageRemainSecond = New DevComponents.DotNetBar.LabelItem
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.chbProcessUsageBeep = New System.Windows.Forms.CheckBox
        Me.chkProcessUsageStartProcessExit = New System.Windows.Forms.CheckBox
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.nudProcessDuration = New System.Windows.Forms.NumericUpDown
        Me.NUDProcessThreshold = New System.Windows.Forms.NumericUpDown
        Me.CBProcessUsageLowerAbove = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.PBProcessUsageRefresh = New System.Windows.Forms.PictureBox
        Me.livPrograms = New System.Windows.Forms.ListView
        Me.ProgramNameColumn = New System.Windows.Forms.ColumnHeader
        Me.IdColumn = New System.Windows.Forms.ColumnHeader
        Me.StatusColumn = New System.Windows.Forms.ColumnHeader
        Me.IconImageList = New System.Windows.Forms.ImageList(Me._components)
        Me.chkProcessUsageLastInput = New System.Windows.Forms.CheckBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.stiProcessUsage = New DevComponents.DotNetBar.SuperTabItem
        Me.SuperTabControlPanel2 = New DevComponents.DotNetBar.SuperTabControlPanel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Label7 = New System.Windows.Forms.Label
        Me.barCPUUsage = New DevComponents.DotNetBar.Bar
        Me.lbiCPUUsageStatus = New DevComponents.DotNetBar.LabelItem
        Me.lbiCPUUsageTotal = New DevComponents.DotNetBar.LabelItem
        Me.lbiCPUUsageRemainSecond = New DevComponents.DotNetBar.LabelItem
        Me.grbTriggerCondition = New System.Windows.Forms.GroupBox
        Me.chbCPUUsageBeep = New System.Windows.Forms.CheckBox
        Me.CBCPUUsageAboveorLower = New System.Windows.Forms.ComboBox
        Me.chkCPUUsageLastInput = New System.Windows.Forms.CheckBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.nudCPUUsageDuration = New System.Windows.Forms.NumericUpDown
        Me.nudCPUUsageThreshold = New System.Windows.Forms.NumericUpDown
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.stiCPUUsage = New DevComponents.DotNetBar.SuperTabItem
        Me.CpuUsageTimer = New System.Windows.Forms.Timer(Me._components)
        Me.InitProcessUsageTimer = New System.Windows.Forms.Timer(Me._components)
        Me.ProcessUsageTimer = New System.Windows.Forms.Timer(Me._components)
        Me.MonitorInputTimer = New System.Windows.Forms.Timer(Me._components)
        Me.NetworkTrafficStartupTimer = New System.Windows.Forms.Timer(Me._components)
        Me.NetworkTrafficTimer = New System.Windows.Forms.Timer(Me._components)
        Me.TakeRestTimer = New System.Windows.Forms.Timer(Me._components)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me._components)
        Me.TSMIOpen = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.TSMIExit = New System.Windows.Forms.ToolStripMenuItem
        Me.ImportFileDialog = New System.Windows.Forms.OpenFileDialog
        Me.TrayIcon = New System.Windows.Forms.NotifyIcon(Me._components)
        Me.panActionType = New System.Windows.Forms.Panel
        Me.cboActionType = New System.Windows.Forms.ComboBox
        Me.lblSelectAction = New System.Windows.Forms.Label
        Me.TabControl1 = New DevComponents.DotNetBar.TabControl
        Me.TabControlPanel1 = New DevComponents.DotNetBar.TabControlPanel
        Me.panURL = New System.Windows.Forms.Panel
        Me.txtURL = New System.Windows.Forms.TextBox
        Me.taiURL = New DevComponents.DotNetBar.TabItem(Me._components)
        Me.TabControlPanel4 = New DevComponents.DotNetBar.TabControlPanel
        Me.panReminder = New System.Windows.Forms.Panel
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.txtReminder = New System.Windows.Forms.TextBox
        Me.lblReminderDuration = New System.Windows.Forms.Label
        Me.lblReminderSecond = New System.Windows.Forms.Label
        Me.NUDReminderTime = New System.Windows.Forms.NumericUpDown
        Me.panReminderSoundFile = New System.Windows.Forms.Panel
        Me.pibTestSound = New System.Windows.Forms.PictureBox
        Me.txtReminderSoundFile = New System.Windows.Forms.TextBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.pibTipSound = New System.Windows.Forms.PictureBox
        Me.taiReminder = New DevComponents.DotNetBar.TabItem(Me._components)
        Me.TabControlPanel5 = New DevComponents.DotNetBar.TabControlPanel
        Me.panKillProcess = New System.Windows.Forms.Panel
        Me.CBProcessList = New System.Windows.Forms.ComboBox
        Me.txtKillProcess = New System.Windows.Forms.TextBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.taiKillProcess = New DevComponents.DotNetBar.TabItem(Me._components)
        Me.TabControlPanel3 = New DevComponents.DotNetBar.TabControlPanel
        Me.panShutdown = New System.Windows.Forms.Panel
        Me.lblCountdownSecond = New System.Windows.Forms.Label
        Me.nudCountdownDuration = New System.Windows.Forms.NumericUpDown
        Me.chkCountdown = New System.Windows.Forms.CheckBox
        Me.taiShutdown = New DevComponents.DotNetBar.TabItem(Me._components)
        Me.TabControlPanel2 = New DevComponents.DotNetBar.TabControlPanel
        Me.panRunFile = New System.Windows.Forms.Panel
        Me.txtRunningParameters = New System.Windows.Forms.TextBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.lblMinutes = New System.Windows.Forms.Label
        Me.nudRunningTime = New System.Windows.Forms.NumericUpDown
        Me.chkRunningTime = New System.Windows.Forms.CheckBox
        Me.picOpenFolder = New System.Windows.Forms.PictureBox
        Me.txtFileURL = New System.Windows.Forms.TextBox
        Me.taiRunFile = New DevComponents.DotNetBar.TabItem(Me._components)
        Me.btnXViewTaskScheduler = New DevComponents.DotNetBar.ButtonX
        Me.btnXClose = New DevComponents.DotNetBar.ButtonX
        Me.OkButton = New DevComponents.DotNetBar.ButtonX
        CType(Me.SuperTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuperTabControl1.SuspendLayout()
        Me.SuperTabControlPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.nudWeek, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbTriggerType.SuspendLayout()
        Me.SuperTabControlPanel7.SuspendLayout()
        Me.panSessionEvents.SuspendLayout()
        CType(Me.barSessionEvents, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel8.SuspendLayout()
        Me.Panel9.SuspendLayout()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuperTabControlPanel8.SuspendLayout()
        Me.panUSBEvent.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.Panel12.SuspendLayout()
        CType(Me.Bar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuperTabControlPanel6.SuspendLayout()
        Me.Panel6.SuspendLayout()
        CType(Me.barTakeRest, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox6.SuspendLayout()
        CType(Me.nudTakeRestInterval, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuperTabControlPanel5.SuspendLayout()
        Me.Panel5.SuspendLayout()
        CType(Me.barNetworkTraffic, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        CType(Me.nudNetworkDuration, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudNetworkThreshold, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuperTabControlPanel4.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.barInput, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        CType(Me.nudNoInputDuration, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuperTabControlPanel3.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.barProcessUsage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        CType(Me.nudProcessDuration, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUDProcessThreshold, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBProcessUsageRefresh, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuperTabControlPanel2.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.barCPUUsage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbTriggerCondition.SuspendLayout()
        CType(Me.nudCPUUsageDuration, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudCPUUsageThreshold, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.panActionType.SuspendLayout()
        CType(Me.TabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabControlPanel1.SuspendLayout()
        Me.panURL.SuspendLayout()
        Me.TabControlPanel4.SuspendLayout()
        Me.panReminder.SuspendLayout()
        Me.Panel7.SuspendLayout()
        CType(Me.NUDReminderTime, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panReminderSoundFile.SuspendLayout()
        CType(Me.pibTestSound, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pibTipSound, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControlPanel5.SuspendLayout()
        Me.panKillProcess.SuspendLayout()
        Me.TabControlPanel3.SuspendLayout()
        Me.panShutdown.SuspendLayout()
        CType(Me.nudCountdownDuration, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControlPanel2.SuspendLayout()
        Me.panRunFile.SuspendLayout()
        CType(Me.nudRunningTime, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picOpenFolder, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SuperTabControl1
        '
        Me.SuperTabControl1.AntiAlias = True
        '
        '
        '
        Me.SuperTabControl1.ControlBox.CloseBox.Name = ""
        '
        '
        '
        Me.SuperTabControl1.ControlBox.MenuBox.Name = ""
        Me.SuperTabControl1.ControlBox.Name = ""
        Me.SuperTabControl1.ControlBox.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.SuperTabControl1.ControlBox.MenuBox, Me.SuperTabControl1.ControlBox.CloseBox})
        Me.SuperTabControl1.ControlBox.Visible = False
        Me.SuperTabControl1.Controls.Add(Me.SuperTabControlPanel1)
        Me.SuperTabControl1.Controls.Add(Me.SuperTabControlPanel7)
        Me.SuperTabControl1.Controls.Add(Me.SuperTabControlPanel8)
        Me.SuperTabControl1.Controls.Add(Me.SuperTabControlPanel6)
        Me.SuperTabControl1.Controls.Add(Me.SuperTabControlPanel5)
        Me.SuperTabControl1.Controls.Add(Me.SuperTabControlPanel4)
        Me.SuperTabControl1.Controls.Add(Me.SuperTabControlPanel3)
        Me.SuperTabControl1.Controls.Add(Me.SuperTabControlPanel2)
        Me.SuperTabControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.SuperTabControl1.Location = New System.Drawing.Point(0, 0)
        Me.SuperTabControl1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.SuperTabControl1.Name = "SuperTabControl1"
        Me.SuperTabControl1.ReorderTabsEnabled = True
        Me.SuperTabControl1.SelectedTabFont = New System.Drawing.Font("Segoe UI", 9.5!, System.Drawing.FontStyle.Bold)
        Me.SuperTabControl1.SelectedTabIndex = 0
        Me.SuperTabControl1.Size = New System.Drawing.Size(757, 360)
        Me.SuperTabControl1.TabAlignment = DevComponents.DotNetBar.eTabStripAlignment.Left
        Me.SuperTabControl1.TabFont = New System.Drawing.Font("Segoe UI", 9.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.SuperTabControl1.TabIndex = 0
        Me.SuperTabControl1.Tabs.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.stiScheduledTask, Me.stiCPUUsage, Me.stiProcessUsage, Me.stiMonitorInput, Me.stiNetworkTraffic, Me.stiTakeRest, Me.stiUSBEvent, Me.stiSessionEvents})
        Me.SuperTabControl1.TabStyle = DevComponents.DotNetBar.eSuperTabStyle.Office2010BackstageBlue
        '
        'SuperTabControlPanel1
        '
        Me.SuperTabControlPanel1.Controls.Add(Me.Panel1)
        Me.SuperTabControlPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuperTabControlPanel1.Location = New System.Drawing.Point(150, 0)
        Me.SuperTabControlPanel1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.SuperTabControlPanel1.Name = "SuperTabControlPanel1"
        Me.SuperTabControlPanel1.Size = New System.Drawing.Size(607, 360)
        Me.SuperTabControlPanel1.TabIndex = 1
        Me.SuperTabControlPanel1.TabItem = Me.stiScheduledTask
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Window
        Me.Panel1.Controls.Add(Me.GroupBox2)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(607, 360)
        Me.Panel1.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.SystemColors.Window
        Me.GroupBox2.Controls.Add(Me.txtTaskName)
        Me.GroupBox2.Controls.Add(Me.lblTaskName)
        Me.GroupBox2.Location = New System.Drawing.Point(7, 7)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(592, 48)
        Me.GroupBox2.TabIndex = 38
        Me.GroupBox2.TabStop = False
        '
        'txtTaskName
        '
        Me.txtTaskName.Location = New System.Drawing.Point(150, 17)
        Me.txtTaskName.Name = "txtTaskName"
        Me.txtTaskName.Size = New System.Drawing.Size(315, 24)
        Me.txtTaskName.TabIndex = 0
        '
        'lblTaskName
        '
        Me.lblTaskName.AutoSize = True
        Me.lblTaskName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTaskName.Location = New System.Drawing.Point(73, 20)
        Me.lblTaskName.Name = "lblTaskName"
        Me.lblTaskName.Size = New System.Drawing.Size(73, 17)
        Me.lblTaskName.TabIndex = 1
        Me.lblTaskName.Text = "Task Name"
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.Window
        Me.GroupBox1.Controls.Add(Me.clbWeekDay)
        Me.GroupBox1.Controls.Add(Me.nudWeek)
        Me.GroupBox1.Controls.Add(Me.clbMonthDay)
        Me.GroupBox1.Controls.Add(Me.lblEvery)
        Me.GroupBox1.Controls.Add(Me.lblWeek)
        Me.GroupBox1.Controls.Add(Me.grbTriggerType)
        Me.GroupBox1.Controls.Add(Me.DateTimePicker1)
        Me.GroupBox1.Location = New System.Drawing.Point(7, 62)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(592, 289)
        Me.GroupBox1.TabIndex = 37
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Time Settings"
        '
        'clbWeekDay
        '
        Me.clbWeekDay.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.clbWeekDay.CheckOnClick = True
        Me.clbWeekDay.ColumnWidth = 130
        Me.clbWeekDay.Enabled = False
        Me.clbWeekDay.IntegralHeight = False
        Me.clbWeekDay.Location = New System.Drawing.Point(157, 108)
        Me.clbWeekDay.MultiColumn = True
        Me.clbWeekDay.Name = "clbWeekDay"
        Me.clbWeekDay.Size = New System.Drawing.Size(419, 77)
        Me.clbWeekDay.TabIndex = 29
        '
        'nudWeek
        '
        Me.nudWeek.Enabled = False
        Me.nudWeek.Location = New System.Drawing.Point(54, 110)
        Me.nudWeek.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.nudWeek.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudWeek.Name = "nudWeek"
        Me.nudWeek.Size = New System.Drawing.Size(50, 24)
        Me.nudWeek.TabIndex = 26
        Me.nudWeek.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudWeek.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'clbMonthDay
        '
        Me.clbMonthDay.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.clbMonthDay.CheckOnClick = True
        Me.clbMonthDay.ColumnWidth = 60
        Me.clbMonthDay.Enabled = False
        Me.clbMonthDay.IntegralHeight = False
        Me.clbMonthDay.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30", "31"})
        Me.clbMonthDay.Location = New System.Drawing.Point(16, 193)
        Me.clbMonthDay.MultiColumn = True
        Me.clbMonthDay.Name = "clbMonthDay"
        Me.clbMonthDay.Size = New System.Drawing.Size(560, 86)
        Me.clbMonthDay.TabIndex = 30
        '
        'lblEvery
        '
        Me.lblEvery.AutoSize = True
        Me.lblEvery.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEvery.Location = New System.Drawing.Point(13, 113)
        Me.lblEvery.Name = "lblEvery"
        Me.lblEvery.Size = New System.Drawing.Size(39, 17)
        Me.lblEvery.TabIndex = 27
        Me.lblEvery.Text = "Every"
        '
        'lblWeek
        '
        Me.lblWeek.AutoSize = True
        Me.lblWeek.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblWeek.Location = New System.Drawing.Point(109, 112)
        Me.lblWeek.Name = "lblWeek"
        Me.lblWeek.Size = New System.Drawing.Size(40, 17)
        Me.lblWeek.TabIndex = 28
        Me.lblWeek.Text = "Week"
        '
        'grbTriggerType
        '
        Me.grbTriggerType.Controls.Add(Me.radLogon)
        Me.grbTriggerType.Controls.Add(Me.radMonth)
        Me.grbTriggerType.Controls.Add(Me.radWeek)
        Me.grbTriggerType.Controls.Add(Me.radDay)
        Me.grbTriggerType.Controls.Add(Me.radRunOnce)
        Me.grbTriggerType.Location = New System.Drawing.Point(16, 17)
        Me.grbTriggerType.Name = "grbTriggerType"
        Me.grbTriggerType.Size = New System.Drawing.Size(560, 49)
        Me.grbTriggerType.TabIndex = 23
        Me.grbTriggerType.TabStop = False
        '
        'radLogon
        '
        Me.radLogon.AutoSize = True
        Me.radLogon.Location = New System.Drawing.Point(473, 18)
        Me.radLogon.Name = "radLogon"
        Me.radLogon.Size = New System.Drawing.Size(67, 21)
        Me.radLogon.TabIndex = 5
        Me.radLogon.Tag = "Logon"
        Me.radLogon.Text = "Log on"
        Me.radLogon.UseVisualStyleBackColor = True
        '
        'radMonth
        '
        Me.radMonth.AutoSize = True
        Me.radMonth.Location = New System.Drawing.Point(349, 18)
        Me.radMonth.Name = "radMonth"
        Me.radMonth.Size = New System.Drawing.Size(99, 21)
        Me.radMonth.TabIndex = 3
        Me.radMonth.Tag = "EveryMonth"
        Me.radMonth.Text = "Every Month"
        Me.radMonth.UseVisualStyleBackColor = True
        '
        'radWeek
        '
        Me.radWeek.AutoSize = True
        Me.radWeek.Location = New System.Drawing.Point(231, 18)
        Me.radWeek.Name = "radWeek"
        Me.radWeek.Size = New System.Drawing.Size(93, 21)
        Me.radWeek.TabIndex = 2
        Me.radWeek.Tag = "EveryWeek"
        Me.radWeek.Text = "Every Week"
        Me.radWeek.UseVisualStyleBackColor = True
        '
        'radDay
        '
        Me.radDay.AutoSize = True
        Me.radDay.Location = New System.Drawing.Point(123, 18)
        Me.radDay.Name = "radDay"
        Me.radDay.Size = New System.Drawing.Size(83, 21)
        Me.radDay.TabIndex = 1
        Me.radDay.Tag = "EveryDay"
        Me.radDay.Text = "Every Day"
        Me.radDay.UseVisualStyleBackColor = True
        '
        'radRunOnce
        '
        Me.radRunOnce.AutoSize = True
        Me.radRunOnce.Checked = True
        Me.radRunOnce.Location = New System.Drawing.Point(16, 18)
        Me.radRunOnce.Name = "radRunOnce"
        Me.radRunOnce.Size = New System.Drawing.Size(82, 21)
        Me.radRunOnce.TabIndex = 0
        Me.radRunOnce.TabStop = True
        Me.radRunOnce.Tag = "RunOnce"
        Me.radRunOnce.Text = "Run Once"
        Me.radRunOnce.UseVisualStyleBackColor = True
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.CustomFormat = "yyyy-MM-dd HH:mm"
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker1.Location = New System.Drawing.Point(203, 75)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(186, 24)
        Me.DateTimePicker1.TabIndex = 24
        '
        'stiScheduledTask
        '
        Me.stiScheduledTask.AttachedControl = Me.SuperTabControlPanel1
        Me.stiScheduledTask.GlobalItem = False
        Me.stiScheduledTask.Image = CType(resources.GetObject("stiScheduledTask.Image"), System.Drawing.Image)
        Me.stiScheduledTask.Name = "stiScheduledTask"
        Me.stiScheduledTask.Text = "Планировщик"
        '
        'SuperTabControlPanel7
        '
        Me.SuperTabControlPanel7.Controls.Add(Me.panSessionEvents)
        Me.SuperTabControlPanel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuperTabControlPanel7.Location = New System.Drawing.Point(150, 0)
        Me.SuperTabControlPanel7.Name = "SuperTabControlPanel7"
        Me.SuperTabControlPanel7.Size = New System.Drawing.Size(607, 360)
        Me.SuperTabControlPanel7.TabIndex = 0
        Me.SuperTabControlPanel7.TabItem = Me.stiSessionEvents
        '
        'panSessionEvents
        '
        Me.panSessionEvents.BackColor = System.Drawing.SystemColors.Window
        Me.panSessionEvents.Controls.Add(Me.barSessionEvents)
        Me.panSessionEvents.Controls.Add(Me.Panel8)
        Me.panSessionEvents.Controls.Add(Me.PictureBox6)
        Me.panSessionEvents.Controls.Add(Me.cboSessionEvents)
        Me.panSessionEvents.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panSessionEvents.Location = New System.Drawing.Point(0, 0)
        Me.panSessionEvents.Name = "panSessionEvents"
        Me.panSessionEvents.Size = New System.Drawing.Size(607, 360)
        Me.panSessionEvents.TabIndex = 0
        '
        'barSessionEvents
        '
        Me.barSessionEvents.BarType = DevComponents.DotNetBar.eBarType.StatusBar
        Me.barSessionEvents.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barSessionEvents.DockSide = DevComponents.DotNetBar.eDockSide.Document
        Me.barSessionEvents.Font = New System.Drawing.Font("Segoe UI", 9.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.barSessionEvents.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.lbiSessionEventStatus, Me.cbiSessionEventAutoMonitor})
        Me.barSessionEvents.Location = New System.Drawing.Point(0, 332)
        Me.barSessionEvents.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.barSessionEvents.Name = "barSessionEvents"
        Me.barSessionEvents.Size = New System.Drawing.Size(607, 28)
        Me.barSessionEvents.Stretch = True
        Me.barSessionEvents.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.barSessionEvents.TabIndex = 41
        Me.barSessionEvents.TabStop = False
        '
        'lbiSessionEventStatus
        '
        Me.lbiSessionEventStatus.Name = "lbiSessionEventStatus"
        Me.lbiSessionEventStatus.Text = "Не задано"
        '
        'cbiSessionEventAutoMonitor
        '
        Me.cbiSessionEventAutoMonitor.BeginGroup = True
        Me.cbiSessionEventAutoMonitor.ItemAlignment = DevComponents.DotNetBar.eItemAlignment.Far
        Me.cbiSessionEventAutoMonitor.Name = "cbiSessionEventAutoMonitor"
        Me.cbiSessionEventAutoMonitor.Text = "Отслеживать автоматически при запуске Window"
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.ipSessionEvent)
        Me.Panel8.Controls.Add(Me.Panel9)
        Me.Panel8.Location = New System.Drawing.Point(10, 46)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(590, 278)
        Me.Panel8.TabIndex = 5
        '
        'ipSessionEvent
        '
        Me.ipSessionEvent.BackgroundStyle.Class = "ItemPanel"
        Me.ipSessionEvent.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ipSessionEvent.ContainerControlProcessDialogKey = True
        Me.ipSessionEvent.Cursor = System.Windows.Forms.Cursors.Default
        Me.ipSessionEvent.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ipSessionEvent.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btiAddCustomEvent, Me.btiAddRule, Me.btiRemoveSelectedEvent, Me.btiRemoveAllEvents})
        Me.ipSessionEvent.ItemSpacing = 8
        Me.ipSessionEvent.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ipSessionEvent.Location = New System.Drawing.Point(416, 0)
        Me.ipSessionEvent.Name = "ipSessionEvent"
        Me.ipSessionEvent.Size = New System.Drawing.Size(174, 278)
        Me.ipSessionEvent.TabIndex = 64
        Me.ipSessionEvent.Text = "ItemPanel1"
        '
        'btiAddCustomEvent
        '
        Me.btiAddCustomEvent.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btiAddCustomEvent.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btiAddCustomEvent.ForeColor = System.Drawing.SystemColors.Highlight
        Me.btiAddCustomEvent.HotFontUnderline = True
        Me.btiAddCustomEvent.HotForeColor = System.Drawing.SystemColors.HotTrack
        Me.btiAddCustomEvent.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Underline
        Me.btiAddCustomEvent.Image = CType(resources.GetObject("btiAddCustomEvent.Image"), System.Drawing.Image)
        Me.btiAddCustomEvent.ImageFixedSize = New System.Drawing.Size(16, 16)
        Me.btiAddCustomEvent.Name = "btiAddCustomEvent"
        Me.btiAddCustomEvent.Text = "Add Custom Event"
        '
        'btiAddRule
        '
        Me.btiAddRule.AutoExpandOnClick = True
        Me.btiAddRule.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btiAddRule.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btiAddRule.ForeColor = System.Drawing.SystemColors.Highlight
        Me.btiAddRule.HotFontUnderline = True
        Me.btiAddRule.HotForeColor = System.Drawing.SystemColors.HotTrack
        Me.btiAddRule.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Underline
        Me.btiAddRule.Image = CType(resources.GetObject("btiAddRule.Image"), System.Drawing.Image)
        Me.btiAddRule.ImageFixedSize = New System.Drawing.Size(16, 16)
        Me.btiAddRule.Name = "btiAddRule"
        Me.btiAddRule.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btiAddLockTurnOffMonitor})
        Me.btiAddRule.Text = "Add Rule Event"
        '
        'btiAddLockTurnOffMonitor
        '
        Me.btiAddLockTurnOffMonitor.Name = "btiAddLockTurnOffMonitor"
        Me.btiAddLockTurnOffMonitor.Text = "Turn off Monitor when Lock System to save Power"
        '
        'btiRemoveSelectedEvent
        '
        Me.btiRemoveSelectedEvent.BeginGroup = True
        Me.btiRemoveSelectedEvent.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btiRemoveSelectedEvent.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btiRemoveSelectedEvent.ForeColor = System.Drawing.SystemColors.Highlight
        Me.btiRemoveSelectedEvent.HotFontUnderline = True
        Me.btiRemoveSelectedEvent.HotForeColor = System.Drawing.SystemColors.HotTrack
        Me.btiRemoveSelectedEvent.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Underline
        Me.btiRemoveSelectedEvent.Image = CType(resources.GetObject("btiRemoveSelectedEvent.Image"), System.Drawing.Image)
        Me.btiRemoveSelectedEvent.ImageFixedSize = New System.Drawing.Size(16, 16)
        Me.btiRemoveSelectedEvent.Name = "btiRemoveSelectedEvent"
        Me.btiRemoveSelectedEvent.Text = "Remove Selected"
        '
        'btiRemoveAllEvents
        '
        Me.btiRemoveAllEvents.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btiRemoveAllEvents.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btiRemoveAllEvents.ForeColor = System.Drawing.SystemColors.Highlight
        Me.btiRemoveAllEvents.HotFontUnderline = True
        Me.btiRemoveAllEvents.HotForeColor = System.Drawing.SystemColors.HotTrack
        Me.btiRemoveAllEvents.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Underline
        Me.btiRemoveAllEvents.Image = CType(resources.GetObject("btiRemoveAllEvents.Image"), System.Drawing.Image)
        Me.btiRemoveAllEvents.ImageFixedSize = New System.Drawing.Size(16, 16)
        Me.btiRemoveAllEvents.Name = "btiRemoveAllEvents"
        Me.btiRemoveAllEvents.Text = "Remove All"
        '
        'Panel9
        '
        Me.Panel9.Controls.Add(Me.livSessionEvents)
        Me.Panel9.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel9.Location = New System.Drawing.Point(0, 0)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(416, 278)
        Me.Panel9.TabIndex = 0
        '
        'livSessionEvents
        '
        Me.livSessionEvents.CheckBoxes = True
        Me.livSessionEvents.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.EventListColumn, Me.ActionTypeColumn, Me.EventTagColumn, Me.ActionTypeTagColumn})
        Me.livSessionEvents.Dock = System.Windows.Forms.DockStyle.Fill
        Me.livSessionEvents.FullRowSelect = True
        Me.livSessionEvents.Location = New System.Drawing.Point(0, 0)
        Me.livSessionEvents.Name = "livSessionEvents"
        Me.livSessionEvents.Size = New System.Drawing.Size(416, 278)
        Me.livSessionEvents.TabIndex = 4
        Me.livSessionEvents.UseCompatibleStateImageBehavior = False
        Me.livSessionEvents.View = System.Windows.Forms.View.Details
        '
        'EventListColumn
        '
        Me.EventListColumn.Text = "Event List"
        Me.EventListColumn.Width = 210
        '
        'ActionTypeColumn
        '
        Me.ActionTypeColumn.Text = "Action Type"
        Me.ActionTypeColumn.Width = 170
        '
        'EventTagColumn
        '
        Me.EventTagColumn.Text = "Event Tag"
        Me.EventTagColumn.Width = 0
        '
        'ActionTypeTagColumn
        '
        Me.ActionTypeTagColumn.Text = "Action Type Tag"
        Me.ActionTypeTagColumn.Width = 0
        '
        'PictureBox6
        '
        Me.PictureBox6.Image = CType(resources.GetObject("PictureBox6.Image"), System.Drawing.Image)
        Me.PictureBox6.Location = New System.Drawing.Point(133, 11)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox6.TabIndex = 3
        Me.PictureBox6.TabStop = False
        '
        'cboSessionEvents
        '
        Me.cboSessionEvents.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSessionEvents.FormattingEnabled = True
        Me.cboSessionEvents.Location = New System.Drawing.Point(170, 12)
        Me.cboSessionEvents.Name = "cboSessionEvents"
        Me.cboSessionEvents.Size = New System.Drawing.Size(240, 25)
        Me.cboSessionEvents.TabIndex = 2
        '
        'stiSessionEvents
        '
        Me.stiSessionEvents.AttachedControl = Me.SuperTabControlPanel7
        Me.stiSessionEvents.GlobalItem = False
        Me.stiSessionEvents.Name = "stiSessionEvents"
        Me.stiSessionEvents.Text = "Событие сеанса"
        '
        'SuperTabControlPanel8
        '
        Me.SuperTabControlPanel8.Controls.Add(Me.panUSBEvent)
        Me.SuperTabControlPanel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuperTabControlPanel8.Location = New System.Drawing.Point(150, 0)
        Me.SuperTabControlPanel8.Name = "SuperTabControlPanel8"
        Me.SuperTabControlPanel8.Size = New System.Drawing.Size(607, 360)
        Me.SuperTabControlPanel8.TabIndex = 0
        Me.SuperTabControlPanel8.TabItem = Me.stiUSBEvent
        '
        'panUSBEvent
        '
        Me.panUSBEvent.BackColor = System.Drawing.SystemColors.Window
        Me.panUSBEvent.Controls.Add(Me.cboPlugInOut)
        Me.panUSBEvent.Controls.Add(Me.cboUSBDevices)
        Me.panUSBEvent.Controls.Add(Me.Panel11)
        Me.panUSBEvent.Controls.Add(Me.Bar1)
        Me.panUSBEvent.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panUSBEvent.Location = New System.Drawing.Point(0, 0)
        Me.panUSBEvent.Name = "panUSBEvent"
        Me.panUSBEvent.Size = New System.Drawing.Size(607, 360)
        Me.panUSBEvent.TabIndex = 0
        '
        'cboPlugInOut
        '
        Me.cboPlugInOut.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPlugInOut.FormattingEnabled = True
        Me.cboPlugInOut.Location = New System.Drawing.Point(384, 17)
        Me.cboPlugInOut.Name = "cboPlugInOut"
        Me.cboPlugInOut.Size = New System.Drawing.Size(103, 25)
        Me.cboPlugInOut.TabIndex = 43
        '
        'cboUSBDevices
        '
        Me.cboUSBDevices.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUSBDevices.FormattingEnabled = True
        Me.cboUSBDevices.Location = New System.Drawing.Point(68, 17)
        Me.cboUSBDevices.Name = "cboUSBDevices"
        Me.cboUSBDevices.Size = New System.Drawing.Size(310, 25)
        Me.cboUSBDevices.TabIndex = 7
        '
        'Panel11
        '
        Me.Panel11.Controls.Add(Me.ipUSBEvent)
        Me.Panel11.Controls.Add(Me.Panel12)
        Me.Panel11.Location = New System.Drawing.Point(11, 54)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(590, 270)
        Me.Panel11.TabIndex = 6
        '
        'ipUSBEvent
        '
        Me.ipUSBEvent.BackgroundStyle.Class = "ItemPanel"
        Me.ipUSBEvent.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ipUSBEvent.ContainerControlProcessDialogKey = True
        Me.ipUSBEvent.Cursor = System.Windows.Forms.Cursors.Default
        Me.ipUSBEvent.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ipUSBEvent.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btiAddUSBEvent, Me.btiUSBRemove, Me.btiUSBRemoveAll})
        Me.ipUSBEvent.ItemSpacing = 8
        Me.ipUSBEvent.Location = New System.Drawing.Point(0, 241)
        Me.ipUSBEvent.Name = "ipUSBEvent"
        Me.ipUSBEvent.Size = New System.Drawing.Size(590, 29)
        Me.ipUSBEvent.TabIndex = 64
        '
        'btiAddUSBEvent
        '
        Me.btiAddUSBEvent.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btiAddUSBEvent.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btiAddUSBEvent.ForeColor = System.Drawing.SystemColors.Highlight
        Me.btiAddUSBEvent.HotFontUnderline = True
        Me.btiAddUSBEvent.HotForeColor = System.Drawing.SystemColors.HotTrack
        Me.btiAddUSBEvent.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Underline
        Me.btiAddUSBEvent.Image = CType(resources.GetObject("btiAddUSBEvent.Image"), System.Drawing.Image)
        Me.btiAddUSBEvent.ImageFixedSize = New System.Drawing.Size(16, 16)
        Me.btiAddUSBEvent.Name = "btiAddUSBEvent"
        Me.btiAddUSBEvent.Text = "Add Event"
        '
        'btiUSBRemove
        '
        Me.btiUSBRemove.BeginGroup = True
        Me.btiUSBRemove.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btiUSBRemove.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btiUSBRemove.ForeColor = System.Drawing.SystemColors.Highlight
        Me.btiUSBRemove.HotFontUnderline = True
        Me.btiUSBRemove.HotForeColor = System.Drawing.SystemColors.HotTrack
        Me.btiUSBRemove.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Underline
        Me.btiUSBRemove.Image = CType(resources.GetObject("btiUSBRemove.Image"), System.Drawing.Image)
        Me.btiUSBRemove.ImageFixedSize = New System.Drawing.Size(16, 16)
        Me.btiUSBRemove.Name = "btiUSBRemove"
        Me.btiUSBRemove.Text = "Remove"
        '
        'btiUSBRemoveAll
        '
        Me.btiUSBRemoveAll.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.btiUSBRemoveAll.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btiUSBRemoveAll.ForeColor = System.Drawing.SystemColors.Highlight
        Me.btiUSBRemoveAll.HotFontUnderline = True
        Me.btiUSBRemoveAll.HotForeColor = System.Drawing.SystemColors.HotTrack
        Me.btiUSBRemoveAll.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Underline
        Me.btiUSBRemoveAll.Image = CType(resources.GetObject("btiUSBRemoveAll.Image"), System.Drawing.Image)
        Me.btiUSBRemoveAll.ImageFixedSize = New System.Drawing.Size(16, 16)
        Me.btiUSBRemoveAll.Name = "btiUSBRemoveAll"
        Me.btiUSBRemoveAll.Text = "Remove All"
        '
        'Panel12
        '
        Me.Panel12.Controls.Add(Me.livUSBEvent)
        Me.Panel12.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel12.Location = New System.Drawing.Point(0, 0)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(590, 241)
        Me.Panel12.TabIndex = 0
        '
        'livUSBEvent
        '
        Me.livUSBEvent.CheckBoxes = True
        Me.livUSBEvent.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.UsbDeviceColumn, Me.UsbDeviceSerialColumn, Me.UsbPluginOutColumn, Me.ActionColumn, Me.UsbActionTagColumn, Me.UsbPluginOutTagColumn})
        Me.livUSBEvent.Dock = System.Windows.Forms.DockStyle.Fill
        Me.livUSBEvent.FullRowSelect = True
        Me.livUSBEvent.Location = New System.Drawing.Point(0, 0)
        Me.livUSBEvent.Name = "livUSBEvent"
        Me.livUSBEvent.Size = New System.Drawing.Size(590, 241)
        Me.livUSBEvent.TabIndex = 4
        Me.livUSBEvent.UseCompatibleStateImageBehavior = False
        Me.livUSBEvent.View = System.Windows.Forms.View.Details
        '
        'UsbDeviceColumn
        '
        Me.UsbDeviceColumn.Text = "USB Device"
        Me.UsbDeviceColumn.Width = 190
        '
        'UsbDeviceSerialColumn
        '
        Me.UsbDeviceSerialColumn.Text = "Serial Number"
        Me.UsbDeviceSerialColumn.Width = 120
        '
        'UsbPluginOutColumn
        '
        Me.UsbPluginOutColumn.Text = "Plug way"
        Me.UsbPluginOutColumn.Width = 90
        '
        'ActionColumn
        '
        Me.ActionColumn.Text = "Action"
        Me.ActionColumn.Width = 150
        '
        'UsbActionTagColumn
        '
        Me.UsbActionTagColumn.Text = "Action Type Tag"
        Me.UsbActionTagColumn.Width = 0
        '
        'UsbPluginOutTagColumn
        '
        Me.UsbPluginOutTagColumn.Text = "Plug in out Tag"
        Me.UsbPluginOutTagColumn.Width = 0
        '
        'Bar1
        '
        Me.Bar1.BarType = DevComponents.DotNetBar.eBarType.StatusBar
        Me.Bar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Bar1.DockSide = DevComponents.DotNetBar.eDockSide.Document
        Me.Bar1.Font = New System.Drawing.Font("Segoe UI", 9.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Bar1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.lbiUSBEventStatus, Me.cbiUSBEventAutoMonitor})
        Me.Bar1.Location = New System.Drawing.Point(0, 332)
        Me.Bar1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Bar1.Name = "Bar1"
        Me.Bar1.Size = New System.Drawing.Size(607, 28)
        Me.Bar1.Stretch = True
        Me.Bar1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.Bar1.TabIndex = 42
        Me.Bar1.TabStop = False
        '
        'lbiUSBEventStatus
        '
        Me.lbiUSBEventStatus.Name = "lbiUSBEventStatus"
        Me.lbiUSBEventStatus.Text = "Не задано"
        '
        'cbiUSBEventAutoMonitor
        '
        Me.cbiUSBEventAutoMonitor.BeginGroup = True
        Me.cbiUSBEventAutoMonitor.ItemAlignment = DevComponents.DotNetBar.eItemAlignment.Far
        Me.cbiUSBEventAutoMonitor.Name = "cbiUSBEventAutoMonitor"
        Me.cbiUSBEventAutoMonitor.Text = "Отслеживать автоматически при запуске Window"
        '
        'stiUSBEvent
        '
        Me.stiUSBEvent.AttachedControl = Me.SuperTabControlPanel8
        Me.stiUSBEvent.GlobalItem = False
        Me.stiUSBEvent.Name = "stiUSBEvent"
        Me.stiUSBEvent.Text = "Событие USB"
        '
        'SuperTabControlPanel6
        '
        Me.SuperTabControlPanel6.Controls.Add(Me.Panel6)
        Me.SuperTabControlPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuperTabControlPanel6.Location = New System.Drawing.Point(150, 0)
        Me.SuperTabControlPanel6.Name = "SuperTabControlPanel6"
        Me.SuperTabControlPanel6.Size = New System.Drawing.Size(607, 360)
        Me.SuperTabControlPanel6.TabIndex = 0
        Me.SuperTabControlPanel6.TabItem = Me.stiTakeRest
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.SystemColors.Window
        Me.Panel6.Controls.Add(Me.Label28)
        Me.Panel6.Controls.Add(Me.barTakeRest)
        Me.Panel6.Controls.Add(Me.GroupBox6)
        Me.Panel6.Controls.Add(Me.PictureBox5)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel6.Location = New System.Drawing.Point(0, 0)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(607, 360)
        Me.Panel6.TabIndex = 0
        '
        'Label28
        '
        Me.Label28.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label28.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label28.Location = New System.Drawing.Point(80, 7)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(500, 33)
        Me.Label28.TabIndex = 52
        Me.Label28.Text = "The program will prompt that you should take a rest from time to time."
        '
        'barTakeRest
        '
        Me.barTakeRest.BarType = DevComponents.DotNetBar.eBarType.StatusBar
        Me.barTakeRest.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barTakeRest.DockSide = DevComponents.DotNetBar.eDockSide.Document
        Me.barTakeRest.Font = New System.Drawing.Font("Segoe UI", 9.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.barTakeRest.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.lbiTakeRestStatus, Me.lbiTakeRestRemainSecond, Me.lbiTakeRestCounts})
        Me.barTakeRest.Location = New System.Drawing.Point(0, 340)
        Me.barTakeRest.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.barTakeRest.Name = "barTakeRest"
        Me.barTakeRest.Size = New System.Drawing.Size(607, 20)
        Me.barTakeRest.Stretch = True
        Me.barTakeRest.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.barTakeRest.TabIndex = 43
        Me.barTakeRest.TabStop = False
        '
        'lbiTakeRestStatus
        '
        Me.lbiTakeRestStatus.Name = "lbiTakeRestStatus"
        Me.lbiTakeRestStatus.Text = "Не задано"
        Me.lbiTakeRestStatus.Width = 120
        '
        'lbiTakeRestRemainSecond
        '
        Me.lbiTakeRestRemainSecond.Name = "lbiTakeRestRemainSecond"
        Me.lbiTakeRestRemainSecond.TextAlignment = System.Drawing.StringAlignment.Center
        Me.lbiTakeRestRemainSecond.Visible = False
        Me.lbiTakeRestRemainSecond.Width = 200
        '
        'lbiTakeRestCounts
        '
        Me.lbiTakeRestCounts.Name = "lbiTakeRestCounts"
        Me.lbiTakeRestCounts.TextAlignment = System.Drawing.StringAlignment.Center
        Me.lbiTakeRestCounts.Visible = False
        Me.lbiTakeRestCounts.Width = 200
        '
        'GroupBox6
        '
        Me.GroupBox6.BackColor = System.Drawing.SystemColors.Window
        Me.GroupBox6.Controls.Add(Me.chbTakeRestBeep)
        Me.GroupBox6.Controls.Add(Me.chkRestAutoMonitor)
        Me.GroupBox6.Controls.Add(Me.Label17)
        Me.GroupBox6.Controls.Add(Me.nudTakeRestInterval)
        Me.GroupBox6.Controls.Add(Me.Label18)
        Me.GroupBox6.Location = New System.Drawing.Point(11, 68)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(590, 262)
        Me.GroupBox6.TabIndex = 41
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Trigger Conditions"
        '
        'chbTakeRestBeep
        '
        Me.chbTakeRestBeep.AutoSize = True
        Me.chbTakeRestBeep.Location = New System.Drawing.Point(11, 197)
        Me.chbTakeRestBeep.Name = "chbTakeRestBeep"
        Me.chbTakeRestBeep.Size = New System.Drawing.Size(186, 21)
        Me.chbTakeRestBeep.TabIndex = 30
        Me.chbTakeRestBeep.Text = "Beep for the last 5 seconds"
        Me.chbTakeRestBeep.UseVisualStyleBackColor = True
        '
        'chkRestAutoMonitor
        '
        Me.chkRestAutoMonitor.AutoSize = True
        Me.chkRestAutoMonitor.Location = New System.Drawing.Point(11, 230)
        Me.chkRestAutoMonitor.Name = "chkRestAutoMonitor"
        Me.chkRestAutoMonitor.Size = New System.Drawing.Size(290, 21)
        Me.chkRestAutoMonitor.TabIndex = 29
        Me.chkRestAutoMonitor.Text = "Отдых автоматически при запуске окна"
        Me.chkRestAutoMonitor.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(248, 82)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(146, 17)
        Me.Label17.TabIndex = 26
        Me.Label17.Text = "minutes to do an action"
        '
        'nudTakeRestInterval
        '
        Me.nudTakeRestInterval.Location = New System.Drawing.Point(193, 79)
        Me.nudTakeRestInterval.Maximum = New Decimal(New Integer() {300, 0, 0, 0})
        Me.nudTakeRestInterval.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudTakeRestInterval.Name = "nudTakeRestInterval"
        Me.nudTakeRestInterval.Size = New System.Drawing.Size(51, 24)
        Me.nudTakeRestInterval.TabIndex = 25
        Me.nudTakeRestInterval.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudTakeRestInterval.Value = New Decimal(New Integer() {60, 0, 0, 0})
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(151, 82)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(39, 17)
        Me.Label18.TabIndex = 28
        Me.Label18.Text = "Every"
        '
        'PictureBox5
        '
        Me.PictureBox5.BackColor = System.Drawing.SystemColors.Window
        Me.PictureBox5.Image = CType(resources.GetObject("PictureBox5.Image"), System.Drawing.Image)
        Me.PictureBox5.Location = New System.Drawing.Point(20, 7)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox5.TabIndex = 39
        Me.PictureBox5.TabStop = False
        '
        'stiTakeRest
        '
        Me.stiTakeRest.AttachedControl = Me.SuperTabControlPanel6
        Me.stiTakeRest.GlobalItem = False
        Me.stiTakeRest.Name = "stiTakeRest"
        Me.stiTakeRest.Text = "Отдохнуть"
        '
        'SuperTabControlPanel5
        '
        Me.SuperTabControlPanel5.Controls.Add(Me.Panel5)
        Me.SuperTabControlPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuperTabControlPanel5.Location = New System.Drawing.Point(150, 0)
        Me.SuperTabControlPanel5.Name = "SuperTabControlPanel5"
        Me.SuperTabControlPanel5.Size = New System.Drawing.Size(607, 360)
        Me.SuperTabControlPanel5.TabIndex = 0
        Me.SuperTabControlPanel5.TabItem = Me.stiNetworkTraffic
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.SystemColors.Window
        Me.Panel5.Controls.Add(Me.Label19)
        Me.Panel5.Controls.Add(Me.barNetworkTraffic)
        Me.Panel5.Controls.Add(Me.GroupBox5)
        Me.Panel5.Controls.Add(Me.PictureBox4)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(607, 360)
        Me.Panel5.TabIndex = 0
        '
        'Label19
        '
        Me.Label19.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label19.Location = New System.Drawing.Point(80, 7)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(492, 33)
        Me.Label19.TabIndex = 51
        Me.Label19.Text = "This program can launch various tasks based on the system network traffic."
        '
        'barNetworkTraffic
        '
        Me.barNetworkTraffic.BarType = DevComponents.DotNetBar.eBarType.StatusBar
        Me.barNetworkTraffic.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barNetworkTraffic.DockSide = DevComponents.DotNetBar.eDockSide.Document
        Me.barNetworkTraffic.Font = New System.Drawing.Font("Segoe UI", 9.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.barNetworkTraffic.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.lbiNetworkTrafficStatus, Me.lbiNetworkTrafficSpeed, Me.lbiNetworkTrafficRemainSecond})
        Me.barNetworkTraffic.Location = New System.Drawing.Point(0, 340)
        Me.barNetworkTraffic.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.barNetworkTraffic.Name = "barNetworkTraffic"
        Me.barNetworkTraffic.Size = New System.Drawing.Size(607, 20)
        Me.barNetworkTraffic.Stretch = True
        Me.barNetworkTraffic.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.barNetworkTraffic.TabIndex = 44
        Me.barNetworkTraffic.TabStop = False
        '
        'lbiNetworkTrafficStatus
        '
        Me.lbiNetworkTrafficStatus.Name = "lbiNetworkTrafficStatus"
        Me.lbiNetworkTrafficStatus.Text = "Не задано"
        Me.lbiNetworkTrafficStatus.Width = 120
        '
        'lbiNetworkTrafficSpeed
        '
        Me.lbiNetworkTrafficSpeed.Name = "lbiNetworkTrafficSpeed"
        Me.lbiNetworkTrafficSpeed.TextAlignment = System.Drawing.StringAlignment.Center
        Me.lbiNetworkTrafficSpeed.Width = 280
        '
        'lbiNetworkTrafficRemainSecond
        '
        Me.lbiNetworkTrafficRemainSecond.Name = "lbiNetworkTrafficRemainSecond"
        Me.lbiNetworkTrafficRemainSecond.TextAlignment = System.Drawing.StringAlignment.Center
        Me.lbiNetworkTrafficRemainSecond.Visible = False
        Me.lbiNetworkTrafficRemainSecond.Width = 135
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.SystemColors.Window
        Me.GroupBox5.Controls.Add(Me.chbNetworkBeep)
        Me.GroupBox5.Controls.Add(Me.CBNetworkTrafficLowerAbove)
        Me.GroupBox5.Controls.Add(Me.chkNetworkTrafficLastInput)
        Me.GroupBox5.Controls.Add(Me.Label12)
        Me.GroupBox5.Controls.Add(Me.Label13)
        Me.GroupBox5.Controls.Add(Me.nudNetworkDuration)
        Me.GroupBox5.Controls.Add(Me.nudNetworkThreshold)
        Me.GroupBox5.Controls.Add(Me.Label14)
        Me.GroupBox5.Controls.Add(Me.Label15)
        Me.GroupBox5.Controls.Add(Me.Label23)
        Me.GroupBox5.Location = New System.Drawing.Point(10, 65)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(585, 264)
        Me.GroupBox5.TabIndex = 41
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Trigger Conditions"
        '
        'chbNetworkBeep
        '
        Me.chbNetworkBeep.AutoSize = True
        Me.chbNetworkBeep.Location = New System.Drawing.Point(11, 230)
        Me.chbNetworkBeep.Name = "chbNetworkBeep"
        Me.chbNetworkBeep.Size = New System.Drawing.Size(186, 21)
        Me.chbNetworkBeep.TabIndex = 47
        Me.chbNetworkBeep.Text = "Beep for the last 5 seconds"
        Me.chbNetworkBeep.UseVisualStyleBackColor = True
        '
        'CBNetworkTrafficLowerAbove
        '
        Me.CBNetworkTrafficLowerAbove.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBNetworkTrafficLowerAbove.FormattingEnabled = True
        Me.CBNetworkTrafficLowerAbove.Location = New System.Drawing.Point(242, 48)
        Me.CBNetworkTrafficLowerAbove.Name = "CBNetworkTrafficLowerAbove"
        Me.CBNetworkTrafficLowerAbove.Size = New System.Drawing.Size(67, 25)
        Me.CBNetworkTrafficLowerAbove.TabIndex = 45
        '
        'chkNetworkTrafficLastInput
        '
        Me.chkNetworkTrafficLastInput.AutoSize = True
        Me.chkNetworkTrafficLastInput.Checked = True
        Me.chkNetworkTrafficLastInput.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkNetworkTrafficLastInput.Location = New System.Drawing.Point(11, 197)
        Me.chkNetworkTrafficLastInput.Name = "chkNetworkTrafficLastInput"
        Me.chkNetworkTrafficLastInput.Size = New System.Drawing.Size(372, 21)
        Me.chkNetworkTrafficLastInput.TabIndex = 31
        Me.chkNetworkTrafficLastInput.Text = "At the same time there is no input of keyboard and mouse "
        Me.chkNetworkTrafficLastInput.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(45, 52)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(195, 17)
        Me.Label12.TabIndex = 30
        Me.Label12.Text = "Start action when network traffic"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(269, 87)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(53, 17)
        Me.Label13.TabIndex = 26
        Me.Label13.Text = "minutes"
        '
        'nudNetworkDuration
        '
        Me.nudNetworkDuration.Location = New System.Drawing.Point(216, 83)
        Me.nudNetworkDuration.Maximum = New Decimal(New Integer() {60, 0, 0, 0})
        Me.nudNetworkDuration.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudNetworkDuration.Name = "nudNetworkDuration"
        Me.nudNetworkDuration.Size = New System.Drawing.Size(46, 24)
        Me.nudNetworkDuration.TabIndex = 25
        Me.nudNetworkDuration.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudNetworkDuration.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'nudNetworkThreshold
        '
        Me.nudNetworkThreshold.Location = New System.Drawing.Point(352, 48)
        Me.nudNetworkThreshold.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.nudNetworkThreshold.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudNetworkThreshold.Name = "nudNetworkThreshold"
        Me.nudNetworkThreshold.Size = New System.Drawing.Size(71, 24)
        Me.nudNetworkThreshold.TabIndex = 27
        Me.nudNetworkThreshold.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudNetworkThreshold.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(430, 52)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(65, 17)
        Me.Label14.TabIndex = 29
        Me.Label14.Text = "kbps, and"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(93, 86)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(121, 17)
        Me.Label15.TabIndex = 28
        Me.Label15.Text = "duration more than"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(317, 52)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(33, 17)
        Me.Label23.TabIndex = 46
        Me.Label23.Text = "than"
        '
        'PictureBox4
        '
        Me.PictureBox4.BackColor = System.Drawing.SystemColors.Window
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(20, 7)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox4.TabIndex = 39
        Me.PictureBox4.TabStop = False
        '
        'stiNetworkTraffic
        '
        Me.stiNetworkTraffic.AttachedControl = Me.SuperTabControlPanel5
        Me.stiNetworkTraffic.GlobalItem = False
        Me.stiNetworkTraffic.Name = "stiNetworkTraffic"
        Me.stiNetworkTraffic.Text = "Сетевой трафик"
        '
        'SuperTabControlPanel4
        '
        Me.SuperTabControlPanel4.Controls.Add(Me.Panel4)
        Me.SuperTabControlPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuperTabControlPanel4.Location = New System.Drawing.Point(150, 0)
        Me.SuperTabControlPanel4.Name = "SuperTabControlPanel4"
        Me.SuperTabControlPanel4.Size = New System.Drawing.Size(607, 360)
        Me.SuperTabControlPanel4.TabIndex = 0
        Me.SuperTabControlPanel4.TabItem = Me.stiMonitorInput
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.SystemColors.Window
        Me.Panel4.Controls.Add(Me.Label16)
        Me.Panel4.Controls.Add(Me.barInput)
        Me.Panel4.Controls.Add(Me.GroupBox4)
        Me.Panel4.Controls.Add(Me.PictureBox3)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(0, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(607, 360)
        Me.Panel4.TabIndex = 0
        '
        'Label16
        '
        Me.Label16.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label16.Location = New System.Drawing.Point(80, 7)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(492, 40)
        Me.Label16.TabIndex = 50
        Me.Label16.Text = "This program can launch various tasks based on if there is the input of keyboard " & _
            "or mouse in a certain period of time."
        '
        'barInput
        '
        Me.barInput.BarType = DevComponents.DotNetBar.eBarType.StatusBar
        Me.barInput.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barInput.DockSide = DevComponents.DotNetBar.eDockSide.Document
        Me.barInput.Font = New System.Drawing.Font("Segoe UI", 9.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.barInput.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.lbiInputStatus, Me.lbiInputRemainSecond})
        Me.barInput.Location = New System.Drawing.Point(0, 340)
        Me.barInput.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.barInput.Name = "barInput"
        Me.barInput.Size = New System.Drawing.Size(607, 20)
        Me.barInput.Stretch = True
        Me.barInput.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.barInput.TabIndex = 44
        Me.barInput.TabStop = False
        '
        'lbiInputStatus
        '
        Me.lbiInputStatus.Name = "lbiInputStatus"
        Me.lbiInputStatus.Text = "Не задано"
        Me.lbiInputStatus.Width = 120
        '
        'lbiInputRemainSecond
        '
        Me.lbiInputRemainSecond.Name = "lbiInputRemainSecond"
        Me.lbiInputRemainSecond.TextAlignment = System.Drawing.StringAlignment.Center
        Me.lbiInputRemainSecond.Visible = False
        Me.lbiInputRemainSecond.Width = 420
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.SystemColors.Window
        Me.GroupBox4.Controls.Add(Me.Label9)
        Me.GroupBox4.Controls.Add(Me.nudNoInputDuration)
        Me.GroupBox4.Controls.Add(Me.Label10)
        Me.GroupBox4.Location = New System.Drawing.Point(12, 64)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(589, 268)
        Me.GroupBox4.TabIndex = 41
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Trigger Conditions"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(433, 75)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(53, 17)
        Me.Label9.TabIndex = 26
        Me.Label9.Text = "minutes"
        '
        'nudNoInputDuration
        '
        Me.nudNoInputDuration.Location = New System.Drawing.Point(381, 72)
        Me.nudNoInputDuration.Maximum = New Decimal(New Integer() {60, 0, 0, 0})
        Me.nudNoInputDuration.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudNoInputDuration.Name = "nudNoInputDuration"
        Me.nudNoInputDuration.Size = New System.Drawing.Size(46, 24)
        Me.nudNoInputDuration.TabIndex = 25
        Me.nudNoInputDuration.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudNoInputDuration.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(68, 75)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(311, 17)
        Me.Label10.TabIndex = 28
        Me.Label10.Text = "Start action when no input is received for more than"
        '
        'PictureBox3
        '
        Me.PictureBox3.BackColor = System.Drawing.SystemColors.Window
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(20, 7)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox3.TabIndex = 39
        Me.PictureBox3.TabStop = False
        '
        'stiMonitorInput
        '
        Me.stiMonitorInput.AttachedControl = Me.SuperTabControlPanel4
        Me.stiMonitorInput.GlobalItem = False
        Me.stiMonitorInput.Name = "stiMonitorInput"
        Me.stiMonitorInput.Text = "Контроль ввода"
        '
        'SuperTabControlPanel3
        '
        Me.SuperTabControlPanel3.Controls.Add(Me.Panel3)
        Me.SuperTabControlPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuperTabControlPanel3.Location = New System.Drawing.Point(150, 0)
        Me.SuperTabControlPanel3.Name = "SuperTabControlPanel3"
        Me.SuperTabControlPanel3.Size = New System.Drawing.Size(607, 360)
        Me.SuperTabControlPanel3.TabIndex = 0
        Me.SuperTabControlPanel3.TabItem = Me.stiProcessUsage
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.SystemColors.Window
        Me.Panel3.Controls.Add(Me.Label11)
        Me.Panel3.Controls.Add(Me.barProcessUsage)
        Me.Panel3.Controls.Add(Me.GroupBox3)
        Me.Panel3.Controls.Add(Me.PictureBox2)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(607, 360)
        Me.Panel3.TabIndex = 0
        '
        'Label11
        '
        Me.Label11.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label11.Location = New System.Drawing.Point(80, 7)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(502, 40)
        Me.Label11.TabIndex = 49
        Me.Label11.Text = "This program can launch various tasks based on the CPU usage of specified process" & _
            " and duration."
        '
        'barProcessUsage
        '
        Me.barProcessUsage.BarType = DevComponents.DotNetBar.eBarType.StatusBar
        Me.barProcessUsage.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barProcessUsage.DockSide = DevComponents.DotNetBar.eDockSide.Document
        Me.barProcessUsage.Font = New System.Drawing.Font("Segoe UI", 9.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.barProcessUsage.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.lbiProcessUsageStatus, Me.lbiProcessUsageProcessorTime, Me.lbiProcessUsageRemainSecond})
        Me.barProcessUsage.Location = New System.Drawing.Point(0, 340)
        Me.barProcessUsage.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.barProcessUsage.Name = "barProcessUsage"
        Me.barProcessUsage.Size = New System.Drawing.Size(607, 20)
        Me.barProcessUsage.Stretch = True
        Me.barProcessUsage.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.barProcessUsage.TabIndex = 44
        Me.barProcessUsage.TabStop = False
        '
        'lbiProcessUsageStatus
        '
        Me.lbiProcessUsageStatus.Name = "lbiProcessUsageStatus"
        Me.lbiProcessUsageStatus.Text = "Не задано"
        Me.lbiProcessUsageStatus.Width = 120
        '
        'lbiProcessUsageProcessorTime
        '
        Me.lbiProcessUsageProcessorTime.Name = "lbiProcessUsageProcessorTime"
        Me.lbiProcessUsageProcessorTime.TextAlignment = System.Drawing.StringAlignment.Center
        Me.lbiProcessUsageProcessorTime.Width = 280
        '
        'lbiProcessUsageRemainSecond
        '
        Me.lbiProcessUsageRemainSecond.Name = "lbiProcessUsageRemainSecond"
        Me.lbiProcessUsageRemainSecond.TextAlignment = System.Drawing.StringAlignment.Center
        Me.lbiProcessUsageRemainSecond.Visible = False
        Me.lbiProcessUsageRemainSecond.Width = 140
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.SystemColors.Window
        Me.GroupBox3.Controls.Add(Me.chbProcessUsageBeep)
        Me.GroupBox3.Controls.Add(Me.chkProcessUsageStartProcessExit)
        Me.GroupBox3.Controls.Add(Me.GroupBox7)
        Me.GroupBox3.Controls.Add(Me.PBProcessUsageRefresh)
        Me.GroupBox3.Controls.Add(Me.livPrograms)
        Me.GroupBox3.Controls.Add(Me.chkProcessUsageLastInput)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 56)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(589, 275)
        Me.GroupBox3.TabIndex = 41
        Me.GroupBox3.TabStop = False
        '
        'chbProcessUsageBeep
        '
        Me.chbProcessUsageBeep.AutoSize = True
        Me.chbProcessUsageBeep.Location = New System.Drawing.Point(284, 219)
        Me.chbProcessUsageBeep.Name = "chbProcessUsageBeep"
        Me.chbProcessUsageBeep.Size = New System.Drawing.Size(186, 21)
        Me.chbProcessUsageBeep.TabIndex = 49
        Me.chbProcessUsageBeep.Text = "Beep for the last 5 seconds"
        Me.chbProcessUsageBeep.UseVisualStyleBackColor = True
        '
        'chkProcessUsageStartProcessExit
        '
        Me.chkProcessUsageStartProcessExit.AutoSize = True
        Me.chkProcessUsageStartProcessExit.Checked = True
        Me.chkProcessUsageStartProcessExit.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkProcessUsageStartProcessExit.Location = New System.Drawing.Point(14, 219)
        Me.chkProcessUsageStartProcessExit.Name = "chkProcessUsageStartProcessExit"
        Me.chkProcessUsageStartProcessExit.Size = New System.Drawing.Size(238, 21)
        Me.chkProcessUsageStartProcessExit.TabIndex = 48
        Me.chkProcessUsageStartProcessExit.Text = "Start action when the process exited"
        Me.chkProcessUsageStartProcessExit.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.Label22)
        Me.GroupBox7.Controls.Add(Me.Label3)
        Me.GroupBox7.Controls.Add(Me.Label2)
        Me.GroupBox7.Controls.Add(Me.nudProcessDuration)
        Me.GroupBox7.Controls.Add(Me.NUDProcessThreshold)
        Me.GroupBox7.Controls.Add(Me.CBProcessUsageLowerAbove)
        Me.GroupBox7.Controls.Add(Me.Label1)
        Me.GroupBox7.Controls.Add(Me.Label21)
        Me.GroupBox7.Location = New System.Drawing.Point(13, 134)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(563, 76)
        Me.GroupBox7.TabIndex = 47
        Me.GroupBox7.TabStop = False
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(54, 48)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(121, 17)
        Me.Label22.TabIndex = 46
        Me.Label22.Text = "duration more than"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(426, 17)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(48, 17)
        Me.Label3.TabIndex = 41
        Me.Label3.Text = "%, and"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(237, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 17)
        Me.Label2.TabIndex = 38
        Me.Label2.Text = "minutes"
        '
        'nudProcessDuration
        '
        Me.nudProcessDuration.Location = New System.Drawing.Point(183, 45)
        Me.nudProcessDuration.Maximum = New Decimal(New Integer() {60, 0, 0, 0})
        Me.nudProcessDuration.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudProcessDuration.Name = "nudProcessDuration"
        Me.nudProcessDuration.Size = New System.Drawing.Size(46, 24)
        Me.nudProcessDuration.TabIndex = 37
        Me.nudProcessDuration.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudProcessDuration.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'NUDProcessThreshold
        '
        Me.NUDProcessThreshold.Location = New System.Drawing.Point(370, 13)
        Me.NUDProcessThreshold.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUDProcessThreshold.Name = "NUDProcessThreshold"
        Me.NUDProcessThreshold.Size = New System.Drawing.Size(48, 24)
        Me.NUDProcessThreshold.TabIndex = 39
        Me.NUDProcessThreshold.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUDProcessThreshold.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'CBProcessUsageLowerAbove
        '
        Me.CBProcessUsageLowerAbove.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBProcessUsageLowerAbove.FormattingEnabled = True
        Me.CBProcessUsageLowerAbove.Location = New System.Drawing.Point(256, 13)
        Me.CBProcessUsageLowerAbove.Name = "CBProcessUsageLowerAbove"
        Me.CBProcessUsageLowerAbove.Size = New System.Drawing.Size(67, 25)
        Me.CBProcessUsageLowerAbove.TabIndex = 44
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(18, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(232, 17)
        Me.Label1.TabIndex = 42
        Me.Label1.Text = "Start action when process CPU useage"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(332, 16)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(33, 17)
        Me.Label21.TabIndex = 45
        Me.Label21.Text = "than"
        '
        'PBProcessUsageRefresh
        '
        Me.PBProcessUsageRefresh.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PBProcessUsageRefresh.Image = CType(resources.GetObject("PBProcessUsageRefresh.Image"), System.Drawing.Image)
        Me.PBProcessUsageRefresh.Location = New System.Drawing.Point(549, 106)
        Me.PBProcessUsageRefresh.Name = "PBProcessUsageRefresh"
        Me.PBProcessUsageRefresh.Size = New System.Drawing.Size(24, 24)
        Me.PBProcessUsageRefresh.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PBProcessUsageRefresh.TabIndex = 43
        Me.PBProcessUsageRefresh.TabStop = False
        '
        'livPrograms
        '
        Me.livPrograms.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ProgramNameColumn, Me.IdColumn, Me.StatusColumn})
        Me.livPrograms.FullRowSelect = True
        Me.livPrograms.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.livPrograms.HideSelection = False
        Me.livPrograms.Location = New System.Drawing.Point(14, 15)
        Me.livPrograms.MultiSelect = False
        Me.livPrograms.Name = "livPrograms"
        Me.livPrograms.Size = New System.Drawing.Size(524, 116)
        Me.livPrograms.SmallImageList = Me.IconImageList
        Me.livPrograms.TabIndex = 32
        Me.livPrograms.UseCompatibleStateImageBehavior = False
        Me.livPrograms.View = System.Windows.Forms.View.Details
        '
        'ProgramNameColumn
        '
        Me.ProgramNameColumn.Text = "Application (Process)"
        Me.ProgramNameColumn.Width = 340
        '
        'IdColumn
        '
        Me.IdColumn.Text = "ID"
        Me.IdColumn.Width = 0
        '
        'StatusColumn
        '
        Me.StatusColumn.Text = "Status"
        Me.StatusColumn.Width = 80
        '
        'IconImageList
        '
        Me.IconImageList.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.IconImageList.ImageSize = New System.Drawing.Size(16, 16)
        Me.IconImageList.TransparentColor = System.Drawing.Color.Transparent
        '
        'chkProcessUsageLastInput
        '
        Me.chkProcessUsageLastInput.AutoSize = True
        Me.chkProcessUsageLastInput.Checked = True
        Me.chkProcessUsageLastInput.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkProcessUsageLastInput.Location = New System.Drawing.Point(14, 248)
        Me.chkProcessUsageLastInput.Name = "chkProcessUsageLastInput"
        Me.chkProcessUsageLastInput.Size = New System.Drawing.Size(372, 21)
        Me.chkProcessUsageLastInput.TabIndex = 31
        Me.chkProcessUsageLastInput.Text = "At the same time there is no input of keyboard and mouse "
        Me.chkProcessUsageLastInput.UseVisualStyleBackColor = True
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.SystemColors.Window
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(20, 7)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 39
        Me.PictureBox2.TabStop = False
        '
        'stiProcessUsage
        '
        Me.stiProcessUsage.AttachedControl = Me.SuperTabControlPanel3
        Me.stiProcessUsage.GlobalItem = False
        Me.stiProcessUsage.Name = "stiProcessUsage"
        Me.stiProcessUsage.Text = "Используя процесс"
        '
        'SuperTabControlPanel2
        '
        Me.SuperTabControlPanel2.Controls.Add(Me.Panel2)
        Me.SuperTabControlPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuperTabControlPanel2.Location = New System.Drawing.Point(150, 0)
        Me.SuperTabControlPanel2.Name = "SuperTabControlPanel2"
        Me.SuperTabControlPanel2.Size = New System.Drawing.Size(607, 360)
        Me.SuperTabControlPanel2.TabIndex = 0
        Me.SuperTabControlPanel2.TabItem = Me.stiCPUUsage
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.SystemColors.Window
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.barCPUUsage)
        Me.Panel2.Controls.Add(Me.grbTriggerCondition)
        Me.Panel2.Controls.Add(Me.PictureBox1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(607, 360)
        Me.Panel2.TabIndex = 0
        '
        'Label7
        '
        Me.Label7.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label7.Location = New System.Drawing.Point(80, 7)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(512, 40)
        Me.Label7.TabIndex = 52
        Me.Label7.Text = "This program can launch various tasks based on the CPU usage in a certain period " & _
            "of time."
        '
        'barCPUUsage
        '
        Me.barCPUUsage.BarType = DevComponents.DotNetBar.eBarType.StatusBar
        Me.barCPUUsage.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barCPUUsage.DockSide = DevComponents.DotNetBar.eDockSide.Document
        Me.barCPUUsage.Font = New System.Drawing.Font("Segoe UI", 9.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.barCPUUsage.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.lbiCPUUsageStatus, Me.lbiCPUUsageTotal, Me.lbiCPUUsageRemainSecond})
        Me.barCPUUsage.Location = New System.Drawing.Point(0, 340)
        Me.barCPUUsage.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.barCPUUsage.Name = "barCPUUsage"
        Me.barCPUUsage.Size = New System.Drawing.Size(607, 20)
        Me.barCPUUsage.Stretch = True
        Me.barCPUUsage.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.barCPUUsage.TabIndex = 45
        Me.barCPUUsage.TabStop = False
        '
        'lbiCPUUsageStatus
        '
        Me.lbiCPUUsageStatus.Name = "lbiCPUUsageStatus"
        Me.lbiCPUUsageStatus.Text = "Не задано"
        Me.lbiCPUUsageStatus.Width = 120
        '
        'lbiCPUUsageTotal
        '
        Me.lbiCPUUsageTotal.Name = "lbiCPUUsageTotal"
        Me.lbiCPUUsageTotal.TextAlignment = System.Drawing.StringAlignment.Center
        Me.lbiCPUUsageTotal.Width = 280
        '
        'lbiCPUUsageRemainSecond
        '
        Me.lbiCPUUsageRemainSecond.Name = "lbiCPUUsageRemainSecond"
        Me.lbiCPUUsageRemainSecond.TextAlignment = System.Drawing.StringAlignment.Center
        Me.lbiCPUUsageRemainSecond.Visible = False
        Me.lbiCPUUsageRemainSecond.Width = 140
        '
        'grbTriggerCondition
        '
        Me.grbTriggerCondition.BackColor = System.Drawing.SystemColors.Window
        Me.grbTriggerCondition.Controls.Add(Me.chbCPUUsageBeep)
        Me.grbTriggerCondition.Controls.Add(Me.CBCPUUsageAboveorLower)
        Me.grbTriggerCondition.Controls.Add(Me.chkCPUUsageLastInput)
        Me.grbTriggerCondition.Controls.Add(Me.Label8)
        Me.grbTriggerCondition.Controls.Add(Me.Label5)
        Me.grbTriggerCondition.Controls.Add(Me.nudCPUUsageDuration)
        Me.grbTriggerCondition.Controls.Add(Me.nudCPUUsageThreshold)
        Me.grbTriggerCondition.Controls.Add(Me.Label4)
        Me.grbTriggerCondition.Controls.Add(Me.Label6)
        Me.grbTriggerCondition.Controls.Add(Me.Label20)
        Me.grbTriggerCondition.Location = New System.Drawing.Point(11, 67)
        Me.grbTriggerCondition.Name = "grbTriggerCondition"
        Me.grbTriggerCondition.Size = New System.Drawing.Size(590, 264)
        Me.grbTriggerCondition.TabIndex = 41
        Me.grbTriggerCondition.TabStop = False
        Me.grbTriggerCondition.Text = "Trigger Conditions"
        '
        'chbCPUUsageBeep
        '
        Me.chbCPUUsageBeep.AutoSize = True
        Me.chbCPUUsageBeep.Location = New System.Drawing.Point(15, 233)
        Me.chbCPUUsageBeep.Name = "chbCPUUsageBeep"
        Me.chbCPUUsageBeep.Size = New System.Drawing.Size(186, 21)
        Me.chbCPUUsageBeep.TabIndex = 50
        Me.chbCPUUsageBeep.Text = "Beep for the last 5 seconds"
        Me.chbCPUUsageBeep.UseVisualStyleBackColor = True
        '
        'CBCPUUsageAboveorLower
        '
        Me.CBCPUUsageAboveorLower.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBCPUUsageAboveorLower.FormattingEnabled = True
        Me.CBCPUUsageAboveorLower.Location = New System.Drawing.Point(270, 49)
        Me.CBCPUUsageAboveorLower.Name = "CBCPUUsageAboveorLower"
        Me.CBCPUUsageAboveorLower.Size = New System.Drawing.Size(67, 25)
        Me.CBCPUUsageAboveorLower.TabIndex = 32
        '
        'chkCPUUsageLastInput
        '
        Me.chkCPUUsageLastInput.AutoSize = True
        Me.chkCPUUsageLastInput.Location = New System.Drawing.Point(15, 200)
        Me.chkCPUUsageLastInput.Name = "chkCPUUsageLastInput"
        Me.chkCPUUsageLastInput.Size = New System.Drawing.Size(372, 21)
        Me.chkCPUUsageLastInput.TabIndex = 31
        Me.chkCPUUsageLastInput.Text = "At the same time there is no input of keyboard and mouse "
        Me.chkCPUUsageLastInput.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(72, 52)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(195, 17)
        Me.Label8.TabIndex = 30
        Me.Label8.Text = "Start action when CPU useage is"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(285, 86)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(53, 17)
        Me.Label5.TabIndex = 26
        Me.Label5.Text = "minutes"
        '
        'nudCPUUsageDuration
        '
        Me.nudCPUUsageDuration.Location = New System.Drawing.Point(232, 83)
        Me.nudCPUUsageDuration.Maximum = New Decimal(New Integer() {60, 0, 0, 0})
        Me.nudCPUUsageDuration.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudCPUUsageDuration.Name = "nudCPUUsageDuration"
        Me.nudCPUUsageDuration.Size = New System.Drawing.Size(46, 24)
        Me.nudCPUUsageDuration.TabIndex = 25
        Me.nudCPUUsageDuration.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudCPUUsageDuration.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'nudCPUUsageThreshold
        '
        Me.nudCPUUsageThreshold.Location = New System.Drawing.Point(379, 49)
        Me.nudCPUUsageThreshold.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudCPUUsageThreshold.Name = "nudCPUUsageThreshold"
        Me.nudCPUUsageThreshold.Size = New System.Drawing.Size(48, 24)
        Me.nudCPUUsageThreshold.TabIndex = 27
        Me.nudCPUUsageThreshold.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudCPUUsageThreshold.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(434, 52)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(48, 17)
        Me.Label4.TabIndex = 29
        Me.Label4.Text = "%, and"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(110, 86)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(121, 17)
        Me.Label6.TabIndex = 28
        Me.Label6.Text = "duration more than"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(346, 52)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(33, 17)
        Me.Label20.TabIndex = 33
        Me.Label20.Text = "than"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(20, 7)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 39
        Me.PictureBox1.TabStop = False
        '
        'stiCPUUsage
        '
        Me.stiCPUUsage.AttachedControl = Me.SuperTabControlPanel2
        Me.stiCPUUsage.GlobalItem = False
        Me.stiCPUUsage.Name = "stiCPUUsage"
        Me.stiCPUUsage.Text = "Используя ЦП"
        '
        'CpuUsageTimer
        '
        Me.CpuUsageTimer.Interval = 1000
        '
        'ProcessUsageTimer
        '
        Me.ProcessUsageTimer.Interval = 1000
        '
        'MonitorInputTimer
        '
        Me.MonitorInputTimer.Interval = 1000
        '
        'NetworkTrafficTimer
        '
        Me.NetworkTrafficTimer.Interval = 1000
        '
        'TakeRestTimer
        '
        Me.TakeRestTimer.Interval = 1000
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSMIOpen, Me.ToolStripSeparator1, Me.TSMIExit})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(109, 54)
        '
        'TSMIOpen
        '
        Me.TSMIOpen.Name = "TSMIOpen"
        Me.TSMIOpen.Size = New System.Drawing.Size(108, 22)
        Me.TSMIOpen.Text = "Open"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(105, 6)
        '
        'TSMIExit
        '
        Me.TSMIExit.Name = "TSMIExit"
        Me.TSMIExit.Size = New System.Drawing.Size(108, 22)
        Me.TSMIExit.Text = "Exit"
        '
        'TrayIcon
        '
        Me.TrayIcon.ContextMenuStrip = Me.ContextMenuStrip1
        Me.TrayIcon.Text = "NotifyIcon1"
        Me.TrayIcon.Visible = True
        '
        'panActionType
        '
        Me.panActionType.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panActionType.Controls.Add(Me.cboActionType)
        Me.panActionType.Controls.Add(Me.lblSelectAction)
        Me.panActionType.Controls.Add(Me.TabControl1)
        Me.panActionType.Dock = System.Windows.Forms.DockStyle.Top
        Me.panActionType.Location = New System.Drawing.Point(0, 360)
        Me.panActionType.Name = "panActionType"
        Me.panActionType.Size = New System.Drawing.Size(757, 129)
        Me.panActionType.TabIndex = 8
        '
        'cboActionType
        '
        Me.cboActionType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboActionType.FormattingEnabled = True
        Me.cboActionType.Location = New System.Drawing.Point(8, 59)
        Me.cboActionType.Name = "cboActionType"
        Me.cboActionType.Size = New System.Drawing.Size(189, 25)
        Me.cboActionType.TabIndex = 10
        '
        'lblSelectAction
        '
        Me.lblSelectAction.AutoSize = True
        Me.lblSelectAction.Location = New System.Drawing.Point(11, 33)
        Me.lblSelectAction.Name = "lblSelectAction"
        Me.lblSelectAction.Size = New System.Drawing.Size(82, 17)
        Me.lblSelectAction.TabIndex = 11
        Me.lblSelectAction.Text = "Select Action"
        '
        'TabControl1
        '
        Me.TabControl1.CanReorderTabs = True
        Me.TabControl1.ColorScheme.TabBorder = System.Drawing.Color.Transparent
        Me.TabControl1.ColorScheme.TabItemBorder = System.Drawing.Color.Transparent
        Me.TabControl1.ColorScheme.TabItemBorderDark = System.Drawing.Color.Transparent
        Me.TabControl1.ColorScheme.TabPanelBorder = System.Drawing.Color.Transparent
        Me.TabControl1.Controls.Add(Me.TabControlPanel1)
        Me.TabControl1.Controls.Add(Me.TabControlPanel4)
        Me.TabControl1.Controls.Add(Me.TabControlPanel5)
        Me.TabControl1.Controls.Add(Me.TabControlPanel3)
        Me.TabControl1.Controls.Add(Me.TabControlPanel2)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Right
        Me.TabControl1.Location = New System.Drawing.Point(202, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedTabFont = New System.Drawing.Font("Segoe UI", 9.5!, System.Drawing.FontStyle.Bold)
        Me.TabControl1.SelectedTabIndex = 4
        Me.TabControl1.Size = New System.Drawing.Size(553, 127)
        Me.TabControl1.TabAlignment = DevComponents.DotNetBar.eTabStripAlignment.Left
        Me.TabControl1.TabIndex = 0
        Me.TabControl1.TabLayoutType = DevComponents.DotNetBar.eTabLayoutType.FixedWithNavigationBox
        Me.TabControl1.Tabs.Add(Me.taiURL)
        Me.TabControl1.Tabs.Add(Me.taiRunFile)
        Me.TabControl1.Tabs.Add(Me.taiShutdown)
        Me.TabControl1.Tabs.Add(Me.taiReminder)
        Me.TabControl1.Tabs.Add(Me.taiKillProcess)
        Me.TabControl1.TabsVisible = False
        Me.TabControl1.Text = "TabControl1"
        '
        'TabControlPanel1
        '
        Me.TabControlPanel1.Controls.Add(Me.panURL)
        Me.TabControlPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlPanel1.Location = New System.Drawing.Point(27, 0)
        Me.TabControlPanel1.Name = "TabControlPanel1"
        Me.TabControlPanel1.Padding = New System.Windows.Forms.Padding(1)
        Me.TabControlPanel1.Size = New System.Drawing.Size(526, 127)
        Me.TabControlPanel1.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(142, Byte), Integer), CType(CType(179, Byte), Integer), CType(CType(231, Byte), Integer))
        Me.TabControlPanel1.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.TabControlPanel1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.TabControlPanel1.Style.BorderColor.Color = System.Drawing.Color.Transparent
        Me.TabControlPanel1.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Top Or DevComponents.DotNetBar.eBorderSide.Right) _
                    Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        Me.TabControlPanel1.TabIndex = 1
        Me.TabControlPanel1.TabItem = Me.taiURL
        '
        'panURL
        '
        Me.panURL.BackColor = System.Drawing.SystemColors.Window
        Me.panURL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panURL.Controls.Add(Me.txtURL)
        Me.panURL.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panURL.Location = New System.Drawing.Point(1, 1)
        Me.panURL.Name = "panURL"
        Me.panURL.Size = New System.Drawing.Size(524, 125)
        Me.panURL.TabIndex = 8
        '
        'txtURL
        '
        Me.txtURL.Location = New System.Drawing.Point(35, 50)
        Me.txtURL.Name = "txtURL"
        Me.txtURL.Size = New System.Drawing.Size(454, 24)
        Me.txtURL.TabIndex = 0
        Me.txtURL.Text = "http://www."
        '
        'taiURL
        '
        Me.taiURL.AttachedControl = Me.TabControlPanel1
        Me.taiURL.Name = "taiURL"
        Me.taiURL.Text = ""
        '
        'TabControlPanel4
        '
        Me.TabControlPanel4.Controls.Add(Me.panReminder)
        Me.TabControlPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlPanel4.Location = New System.Drawing.Point(27, 0)
        Me.TabControlPanel4.Name = "TabControlPanel4"
        Me.TabControlPanel4.Padding = New System.Windows.Forms.Padding(1)
        Me.TabControlPanel4.Size = New System.Drawing.Size(526, 127)
        Me.TabControlPanel4.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(142, Byte), Integer), CType(CType(179, Byte), Integer), CType(CType(231, Byte), Integer))
        Me.TabControlPanel4.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.TabControlPanel4.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.TabControlPanel4.Style.BorderColor.Color = System.Drawing.Color.Transparent
        Me.TabControlPanel4.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Top Or DevComponents.DotNetBar.eBorderSide.Right) _
                    Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        Me.TabControlPanel4.TabIndex = 4
        Me.TabControlPanel4.TabItem = Me.taiReminder
        '
        'panReminder
        '
        Me.panReminder.BackColor = System.Drawing.SystemColors.Window
        Me.panReminder.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panReminder.Controls.Add(Me.Panel7)
        Me.panReminder.Controls.Add(Me.panReminderSoundFile)
        Me.panReminder.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panReminder.Location = New System.Drawing.Point(1, 1)
        Me.panReminder.Name = "panReminder"
        Me.panReminder.Size = New System.Drawing.Size(524, 125)
        Me.panReminder.TabIndex = 9
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.txtReminder)
        Me.Panel7.Controls.Add(Me.lblReminderDuration)
        Me.Panel7.Controls.Add(Me.lblReminderSecond)
        Me.Panel7.Controls.Add(Me.NUDReminderTime)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel7.Location = New System.Drawing.Point(0, 0)
        Me.Panel7.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(522, 75)
        Me.Panel7.TabIndex = 99
        '
        'txtReminder
        '
        Me.txtReminder.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtReminder.Location = New System.Drawing.Point(8, 6)
        Me.txtReminder.Multiline = True
        Me.txtReminder.Name = "txtReminder"
        Me.txtReminder.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtReminder.Size = New System.Drawing.Size(306, 63)
        Me.txtReminder.TabIndex = 84
        '
        'lblReminderDuration
        '
        Me.lblReminderDuration.AutoSize = True
        Me.lblReminderDuration.BackColor = System.Drawing.Color.Transparent
        Me.lblReminderDuration.Location = New System.Drawing.Point(321, 31)
        Me.lblReminderDuration.Name = "lblReminderDuration"
        Me.lblReminderDuration.Size = New System.Drawing.Size(117, 17)
        Me.lblReminderDuration.TabIndex = 93
        Me.lblReminderDuration.Text = "Reminder duration"
        '
        'lblReminderSecond
        '
        Me.lblReminderSecond.AutoSize = True
        Me.lblReminderSecond.BackColor = System.Drawing.Color.Transparent
        Me.lblReminderSecond.Location = New System.Drawing.Point(505, 31)
        Me.lblReminderSecond.Name = "lblReminderSecond"
        Me.lblReminderSecond.Size = New System.Drawing.Size(14, 17)
        Me.lblReminderSecond.TabIndex = 95
        Me.lblReminderSecond.Text = "s"
        '
        'NUDReminderTime
        '
        Me.NUDReminderTime.Location = New System.Drawing.Point(440, 28)
        Me.NUDReminderTime.Maximum = New Decimal(New Integer() {3600, 0, 0, 0})
        Me.NUDReminderTime.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NUDReminderTime.Name = "NUDReminderTime"
        Me.NUDReminderTime.Size = New System.Drawing.Size(61, 24)
        Me.NUDReminderTime.TabIndex = 94
        Me.NUDReminderTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUDReminderTime.Value = New Decimal(New Integer() {180, 0, 0, 0})
        '
        'panReminderSoundFile
        '
        Me.panReminderSoundFile.Controls.Add(Me.pibTestSound)
        Me.panReminderSoundFile.Controls.Add(Me.txtReminderSoundFile)
        Me.panReminderSoundFile.Controls.Add(Me.Label26)
        Me.panReminderSoundFile.Controls.Add(Me.pibTipSound)
        Me.panReminderSoundFile.Location = New System.Drawing.Point(7, 80)
        Me.panReminderSoundFile.Name = "panReminderSoundFile"
        Me.panReminderSoundFile.Size = New System.Drawing.Size(501, 36)
        Me.panReminderSoundFile.TabIndex = 98
        '
        'pibTestSound
        '
        Me.pibTestSound.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pibTestSound.Image = CType(resources.GetObject("pibTestSound.Image"), System.Drawing.Image)
        Me.pibTestSound.Location = New System.Drawing.Point(470, 5)
        Me.pibTestSound.Name = "pibTestSound"
        Me.pibTestSound.Size = New System.Drawing.Size(24, 24)
        Me.pibTestSound.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pibTestSound.TabIndex = 91
        Me.pibTestSound.TabStop = False
        '
        'txtReminderSoundFile
        '
        Me.txtReminderSoundFile.Location = New System.Drawing.Point(85, 6)
        Me.txtReminderSoundFile.Name = "txtReminderSoundFile"
        Me.txtReminderSoundFile.Size = New System.Drawing.Size(340, 24)
        Me.txtReminderSoundFile.TabIndex = 89
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(11, 8)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(68, 17)
        Me.Label26.TabIndex = 92
        Me.Label26.Text = "Sound File"
        '
        'pibTipSound
        '
        Me.pibTipSound.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pibTipSound.Image = CType(resources.GetObject("pibTipSound.Image"), System.Drawing.Image)
        Me.pibTipSound.Location = New System.Drawing.Point(431, 7)
        Me.pibTipSound.Name = "pibTipSound"
        Me.pibTipSound.Size = New System.Drawing.Size(24, 24)
        Me.pibTipSound.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pibTipSound.TabIndex = 90
        Me.pibTipSound.TabStop = False
        '
        'taiReminder
        '
        Me.taiReminder.AttachedControl = Me.TabControlPanel4
        Me.taiReminder.Name = "taiReminder"
        Me.taiReminder.Text = ""
        '
        'TabControlPanel5
        '
        Me.TabControlPanel5.Controls.Add(Me.panKillProcess)
        Me.TabControlPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlPanel5.Location = New System.Drawing.Point(27, 0)
        Me.TabControlPanel5.Name = "TabControlPanel5"
        Me.TabControlPanel5.Padding = New System.Windows.Forms.Padding(1)
        Me.TabControlPanel5.Size = New System.Drawing.Size(526, 127)
        Me.TabControlPanel5.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(142, Byte), Integer), CType(CType(179, Byte), Integer), CType(CType(231, Byte), Integer))
        Me.TabControlPanel5.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.TabControlPanel5.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.TabControlPanel5.Style.BorderColor.Color = System.Drawing.Color.Transparent
        Me.TabControlPanel5.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Top Or DevComponents.DotNetBar.eBorderSide.Right) _
                    Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        Me.TabControlPanel5.TabIndex = 5
        Me.TabControlPanel5.TabItem = Me.taiKillProcess
        '
        'panKillProcess
        '
        Me.panKillProcess.BackColor = System.Drawing.SystemColors.Window
        Me.panKillProcess.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panKillProcess.Controls.Add(Me.CBProcessList)
        Me.panKillProcess.Controls.Add(Me.txtKillProcess)
        Me.panKillProcess.Controls.Add(Me.Label24)
        Me.panKillProcess.Controls.Add(Me.Label25)
        Me.panKillProcess.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panKillProcess.Location = New System.Drawing.Point(1, 1)
        Me.panKillProcess.Name = "panKillProcess"
        Me.panKillProcess.Size = New System.Drawing.Size(524, 125)
        Me.panKillProcess.TabIndex = 7
        '
        'CBProcessList
        '
        Me.CBProcessList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBProcessList.FormattingEnabled = True
        Me.CBProcessList.Location = New System.Drawing.Point(323, 78)
        Me.CBProcessList.Name = "CBProcessList"
        Me.CBProcessList.Size = New System.Drawing.Size(141, 25)
        Me.CBProcessList.TabIndex = 4
        '
        'txtKillProcess
        '
        Me.txtKillProcess.Location = New System.Drawing.Point(33, 80)
        Me.txtKillProcess.Name = "txtKillProcess"
        Me.txtKillProcess.Size = New System.Drawing.Size(172, 24)
        Me.txtKillProcess.TabIndex = 3
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(245, 81)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(73, 17)
        Me.Label24.TabIndex = 5
        Me.Label24.Text = "Process list"
        '
        'Label25
        '
        Me.Label25.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label25.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label25.Location = New System.Drawing.Point(11, 8)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(502, 39)
        Me.Label25.TabIndex = 6
        Me.Label25.Text = "Введите имя процесса без расширения (например блокнот) или выберите из текущего с" & _
            "писка процессов."
        '
        'taiKillProcess
        '
        Me.taiKillProcess.AttachedControl = Me.TabControlPanel5
        Me.taiKillProcess.Name = "taiKillProcess"
        Me.taiKillProcess.Text = ""
        '
        'TabControlPanel3
        '
        Me.TabControlPanel3.Controls.Add(Me.panShutdown)
        Me.TabControlPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlPanel3.Location = New System.Drawing.Point(27, 0)
        Me.TabControlPanel3.Name = "TabControlPanel3"
        Me.TabControlPanel3.Padding = New System.Windows.Forms.Padding(1)
        Me.TabControlPanel3.Size = New System.Drawing.Size(526, 127)
        Me.TabControlPanel3.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(142, Byte), Integer), CType(CType(179, Byte), Integer), CType(CType(231, Byte), Integer))
        Me.TabControlPanel3.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.TabControlPanel3.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.TabControlPanel3.Style.BorderColor.Color = System.Drawing.Color.Transparent
        Me.TabControlPanel3.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Top Or DevComponents.DotNetBar.eBorderSide.Right) _
                    Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        Me.TabControlPanel3.TabIndex = 3
        Me.TabControlPanel3.TabItem = Me.taiShutdown
        '
        'panShutdown
        '
        Me.panShutdown.BackColor = System.Drawing.SystemColors.Window
        Me.panShutdown.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panShutdown.Controls.Add(Me.lblCountdownSecond)
        Me.panShutdown.Controls.Add(Me.nudCountdownDuration)
        Me.panShutdown.Controls.Add(Me.chkCountdown)
        Me.panShutdown.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panShutdown.Location = New System.Drawing.Point(1, 1)
        Me.panShutdown.Name = "panShutdown"
        Me.panShutdown.Size = New System.Drawing.Size(524, 125)
        Me.panShutdown.TabIndex = 3
        '
        'lblCountdownSecond
        '
        Me.lblCountdownSecond.AutoSize = True
        Me.lblCountdownSecond.Location = New System.Drawing.Point(322, 52)
        Me.lblCountdownSecond.Name = "lblCountdownSecond"
        Me.lblCountdownSecond.Size = New System.Drawing.Size(56, 17)
        Me.lblCountdownSecond.TabIndex = 85
        Me.lblCountdownSecond.Text = "seconds"
        '
        'nudCountdownDuration
        '
        Me.nudCountdownDuration.Location = New System.Drawing.Point(256, 49)
        Me.nudCountdownDuration.Maximum = New Decimal(New Integer() {3600, 0, 0, 0})
        Me.nudCountdownDuration.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudCountdownDuration.Name = "nudCountdownDuration"
        Me.nudCountdownDuration.Size = New System.Drawing.Size(61, 24)
        Me.nudCountdownDuration.TabIndex = 84
        Me.nudCountdownDuration.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudCountdownDuration.Value = New Decimal(New Integer() {180, 0, 0, 0})
        '
        'chkCountdown
        '
        Me.chkCountdown.AutoSize = True
        Me.chkCountdown.Checked = True
        Me.chkCountdown.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCountdown.Location = New System.Drawing.Point(108, 51)
        Me.chkCountdown.Name = "chkCountdown"
        Me.chkCountdown.Size = New System.Drawing.Size(147, 21)
        Me.chkCountdown.TabIndex = 83
        Me.chkCountdown.Text = "Countdown Duration"
        Me.chkCountdown.UseVisualStyleBackColor = True
        '
        'taiShutdown
        '
        Me.taiShutdown.AttachedControl = Me.TabControlPanel3
        Me.taiShutdown.Name = "taiShutdown"
        Me.taiShutdown.Text = ""
        '
        'TabControlPanel2
        '
        Me.TabControlPanel2.Controls.Add(Me.panRunFile)
        Me.TabControlPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlPanel2.Location = New System.Drawing.Point(27, 0)
        Me.TabControlPanel2.Name = "TabControlPanel2"
        Me.TabControlPanel2.Padding = New System.Windows.Forms.Padding(1)
        Me.TabControlPanel2.Size = New System.Drawing.Size(526, 127)
        Me.TabControlPanel2.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(142, Byte), Integer), CType(CType(179, Byte), Integer), CType(CType(231, Byte), Integer))
        Me.TabControlPanel2.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.TabControlPanel2.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.TabControlPanel2.Style.BorderColor.Color = System.Drawing.Color.Transparent
        Me.TabControlPanel2.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Top Or DevComponents.DotNetBar.eBorderSide.Right) _
                    Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        Me.TabControlPanel2.TabIndex = 2
        Me.TabControlPanel2.TabItem = Me.taiRunFile
        '
        'panRunFile
        '
        Me.panRunFile.BackColor = System.Drawing.SystemColors.Window
        Me.panRunFile.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panRunFile.Controls.Add(Me.txtRunningParameters)
        Me.panRunFile.Controls.Add(Me.Label27)
        Me.panRunFile.Controls.Add(Me.lblMinutes)
        Me.panRunFile.Controls.Add(Me.nudRunningTime)
        Me.panRunFile.Controls.Add(Me.chkRunningTime)
        Me.panRunFile.Controls.Add(Me.picOpenFolder)
        Me.panRunFile.Controls.Add(Me.txtFileURL)
        Me.panRunFile.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panRunFile.Location = New System.Drawing.Point(1, 1)
        Me.panRunFile.Name = "panRunFile"
        Me.panRunFile.Size = New System.Drawing.Size(524, 125)
        Me.panRunFile.TabIndex = 7
        '
        'txtRunningParameters
        '
        Me.txtRunningParameters.Location = New System.Drawing.Point(102, 52)
        Me.txtRunningParameters.Name = "txtRunningParameters"
        Me.txtRunningParameters.Size = New System.Drawing.Size(200, 24)
        Me.txtRunningParameters.TabIndex = 94
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(24, 56)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(74, 17)
        Me.Label27.TabIndex = 93
        Me.Label27.Text = "Parameters"
        '
        'lblMinutes
        '
        Me.lblMinutes.AutoSize = True
        Me.lblMinutes.Location = New System.Drawing.Point(230, 89)
        Me.lblMinutes.Name = "lblMinutes"
        Me.lblMinutes.Size = New System.Drawing.Size(53, 17)
        Me.lblMinutes.TabIndex = 90
        Me.lblMinutes.Text = "minutes"
        '
        'nudRunningTime
        '
        Me.nudRunningTime.Enabled = False
        Me.nudRunningTime.Location = New System.Drawing.Point(175, 86)
        Me.nudRunningTime.Maximum = New Decimal(New Integer() {600, 0, 0, 0})
        Me.nudRunningTime.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudRunningTime.Name = "nudRunningTime"
        Me.nudRunningTime.Size = New System.Drawing.Size(50, 24)
        Me.nudRunningTime.TabIndex = 89
        Me.nudRunningTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudRunningTime.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'chkRunningTime
        '
        Me.chkRunningTime.AutoSize = True
        Me.chkRunningTime.Location = New System.Drawing.Point(22, 87)
        Me.chkRunningTime.Name = "chkRunningTime"
        Me.chkRunningTime.Size = New System.Drawing.Size(153, 21)
        Me.chkRunningTime.TabIndex = 88
        Me.chkRunningTime.Text = "File total running time"
        Me.chkRunningTime.UseVisualStyleBackColor = True
        '
        'picOpenFolder
        '
        Me.picOpenFolder.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picOpenFolder.Image = CType(resources.GetObject("picOpenFolder.Image"), System.Drawing.Image)
        Me.picOpenFolder.Location = New System.Drawing.Point(470, 12)
        Me.picOpenFolder.Name = "picOpenFolder"
        Me.picOpenFolder.Size = New System.Drawing.Size(24, 24)
        Me.picOpenFolder.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picOpenFolder.TabIndex = 87
        Me.picOpenFolder.TabStop = False
        '
        'txtFileURL
        '
        Me.txtFileURL.Location = New System.Drawing.Point(20, 13)
        Me.txtFileURL.Name = "txtFileURL"
        Me.txtFileURL.Size = New System.Drawing.Size(443, 24)
        Me.txtFileURL.TabIndex = 86
        '
        'taiRunFile
        '
        Me.taiRunFile.AttachedControl = Me.TabControlPanel2
        Me.taiRunFile.Name = "taiRunFile"
        Me.taiRunFile.Text = ""
        '
        'btnXViewTaskScheduler
        '
        Me.btnXViewTaskScheduler.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnXViewTaskScheduler.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.btnXViewTaskScheduler.Location = New System.Drawing.Point(9, 494)
        Me.btnXViewTaskScheduler.Name = "btnXViewTaskScheduler"
        Me.btnXViewTaskScheduler.Size = New System.Drawing.Size(118, 29)
        Me.btnXViewTaskScheduler.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnXViewTaskScheduler.TabIndex = 14
        Me.btnXViewTaskScheduler.Text = "Task Scheduler"
        '
        'btnXClose
        '
        Me.btnXClose.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnXClose.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.btnXClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnXClose.Location = New System.Drawing.Point(662, 494)
        Me.btnXClose.Name = "btnXClose"
        Me.btnXClose.Size = New System.Drawing.Size(86, 29)
        Me.btnXClose.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnXClose.TabIndex = 13
        Me.btnXClose.Text = "Close"
        '
        'OkButton
        '
        Me.OkButton.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.OkButton.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.OkButton.Location = New System.Drawing.Point(569, 494)
        Me.OkButton.Name = "btnXOK"
        Me.OkButton.Size = New System.Drawing.Size(86, 29)
        Me.OkButton.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.OkButton.TabIndex = 12
        Me.OkButton.Text = "OK"
        '
        'frmMain
        '
        Me.AcceptButton = Me.OkButton
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.CancelButton = Me.btnXClose
        Me.ClientSize = New System.Drawing.Size(757, 528)
        Me.Controls.Add(Me.btnXViewTaskScheduler)
        Me.Controls.Add(Me.btnXClose)
        Me.Controls.Add(Me.panActionType)
        Me.Controls.Add(Me.OkButton)
        Me.Controls.Add(Me.SuperTabControl1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.Name = "frmMain"
        CType(Me.SuperTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SuperTabControl1.ResumeLayout(False)
        Me.SuperTabControlPanel1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.nudWeek, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grbTriggerType.ResumeLayout(False)
        Me.grbTriggerType.PerformLayout()
        Me.SuperTabControlPanel7.ResumeLayout(False)
        Me.panSessionEvents.ResumeLayout(False)
        CType(Me.barSessionEvents, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel8.ResumeLayout(False)
        Me.Panel9.ResumeLayout(False)
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SuperTabControlPanel8.ResumeLayout(False)
        Me.panUSBEvent.ResumeLayout(False)
        Me.Panel11.ResumeLayout(False)
        Me.Panel12.ResumeLayout(False)
        CType(Me.Bar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SuperTabControlPanel6.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        CType(Me.barTakeRest, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        CType(Me.nudTakeRestInterval, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SuperTabControlPanel5.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        CType(Me.barNetworkTraffic, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        CType(Me.nudNetworkDuration, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudNetworkThreshold, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SuperTabControlPanel4.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        CType(Me.barInput, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.nudNoInputDuration, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SuperTabControlPanel3.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.barProcessUsage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        CType(Me.nudProcessDuration, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUDProcessThreshold, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBProcessUsageRefresh, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SuperTabControlPanel2.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.barCPUUsage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grbTriggerCondition.ResumeLayout(False)
        Me.grbTriggerCondition.PerformLayout()
        CType(Me.nudCPUUsageDuration, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudCPUUsageThreshold, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.panActionType.ResumeLayout(False)
        Me.panActionType.PerformLayout()
        CType(Me.TabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabControlPanel1.ResumeLayout(False)
        Me.panURL.ResumeLayout(False)
        Me.panURL.PerformLayout()
        Me.TabControlPanel4.ResumeLayout(False)
        Me.panReminder.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        CType(Me.NUDReminderTime, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panReminderSoundFile.ResumeLayout(False)
        Me.panReminderSoundFile.PerformLayout()
        CType(Me.pibTestSound, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pibTipSound, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControlPanel5.ResumeLayout(False)
        Me.panKillProcess.ResumeLayout(False)
        Me.panKillProcess.PerformLayout()
        Me.TabControlPanel3.ResumeLayout(False)
        Me.panShutdown.ResumeLayout(False)
        Me.panShutdown.PerformLayout()
        CType(Me.nudCountdownDuration, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControlPanel2.ResumeLayout(False)
        Me.panRunFile.ResumeLayout(False)
        Me.panRunFile.PerformLayout()
        CType(Me.nudRunningTime, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picOpenFolder, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        ldr.a.load_resources(Me)

    End Sub

End Class
End Namespace
