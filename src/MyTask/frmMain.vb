' Declares the fields of the main Windows Forms window, with no methods of its own. It holds two
' kinds of field. The first kind are designer-managed controls: the USB event list and its
' buttons, the action-type selector, the tab pages for URL, kill-process, reminder, shutdown and
' run-file actions, and the dialog buttons. The second kind is private runtime state, grouped by
' monitor: CPU, process, input idle, network traffic, rest breaks, USB and session events. Most
' monitor groups pair a Boolean loaded flag with a Long start value and an Integer
' remaining-seconds count.
Namespace MyTask
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private _components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend WithEvents lets any part of this partial class handle these buttons' events with
    ''' Handles clauses, and other code in the assembly can also reach the buttons. When the field
    ''' is given a new instance, those handlers move to the new object.
    ''' </summary>
    Friend WithEvents btiAddUSBEvent As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btiUSBRemove As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btiUSBRemoveAll As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Panel12 As System.Windows.Forms.Panel
    Friend WithEvents livUSBEvent As System.Windows.Forms.ListView
    ''' <summary>
    ''' A ListView shows these column headers in the order they are added to its Columns collection,
    ''' not the order they are declared here.
    ''' </summary>
    Friend WithEvents UsbDeviceColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents UsbDeviceSerialColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents UsbActionTagColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents cboPlugInOut As System.Windows.Forms.ComboBox
    Friend WithEvents ActionColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents UsbPluginOutColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents UsbPluginOutTagColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents panActionType As System.Windows.Forms.Panel
    Friend WithEvents cboActionType As System.Windows.Forms.ComboBox
    Friend WithEvents lblSelectAction As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As DevComponents.DotNetBar.TabControl
    Friend WithEvents TabControlPanel1 As DevComponents.DotNetBar.TabControlPanel
    Friend WithEvents panURL As System.Windows.Forms.Panel
    Friend WithEvents txtURL As System.Windows.Forms.TextBox
    Friend WithEvents taiURL As DevComponents.DotNetBar.TabItem
    Friend WithEvents TabControlPanel5 As DevComponents.DotNetBar.TabControlPanel
    Friend WithEvents panKillProcess As System.Windows.Forms.Panel
    Friend WithEvents CBProcessList As System.Windows.Forms.ComboBox
    Friend WithEvents txtKillProcess As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents taiKillProcess As DevComponents.DotNetBar.TabItem
    Friend WithEvents TabControlPanel4 As DevComponents.DotNetBar.TabControlPanel
    Friend WithEvents panReminder As System.Windows.Forms.Panel
    Friend WithEvents txtReminder As System.Windows.Forms.TextBox
    Friend WithEvents pibTestSound As System.Windows.Forms.PictureBox
    Friend WithEvents txtReminderSoundFile As System.Windows.Forms.TextBox
    Friend WithEvents pibTipSound As System.Windows.Forms.PictureBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents lblReminderSecond As System.Windows.Forms.Label
    ''' <summary>
    ''' NumericUpDown.Value is a Decimal, so code that reads this control, nudCountdownDuration or
    ''' nudRunningTime as whole seconds or minutes must convert the value.
    ''' </summary>
    Friend WithEvents NUDReminderTime As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblReminderDuration As System.Windows.Forms.Label
    Friend WithEvents taiReminder As DevComponents.DotNetBar.TabItem
    Friend WithEvents TabControlPanel3 As DevComponents.DotNetBar.TabControlPanel
    Friend WithEvents panShutdown As System.Windows.Forms.Panel
    Friend WithEvents lblCountdownSecond As System.Windows.Forms.Label
    Friend WithEvents nudCountdownDuration As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkCountdown As System.Windows.Forms.CheckBox
    Friend WithEvents taiShutdown As DevComponents.DotNetBar.TabItem
    Friend WithEvents TabControlPanel2 As DevComponents.DotNetBar.TabControlPanel
    Friend WithEvents panRunFile As System.Windows.Forms.Panel
    Friend WithEvents txtRunningParameters As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents lblMinutes As System.Windows.Forms.Label
    Friend WithEvents nudRunningTime As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkRunningTime As System.Windows.Forms.CheckBox
    Friend WithEvents picOpenFolder As System.Windows.Forms.PictureBox
    Friend WithEvents txtFileURL As System.Windows.Forms.TextBox
    Friend WithEvents taiRunFile As DevComponents.DotNetBar.TabItem
    Friend WithEvents panReminderSoundFile As System.Windows.Forms.Panel
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents btnXViewTaskScheduler As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnXClose As DevComponents.DotNetBar.ButtonX
    Friend WithEvents OkButton As DevComponents.DotNetBar.ButtonX

    Private DefaultTabItem As DevComponents.DotNetBar.SuperTabItem
    ''' <summary>
    ''' Until they are assigned, Boolean fields start False and String and object fields start
    ''' Nothing. Every Is...Loaded flag therefore begins off, and code that reads a counter,
    ''' task or action name before it is set gets Nothing.
    ''' </summary>
    Private IsInitialized As Boolean
    Private IsMonitoringEnabled As Boolean
    Private SelectedActionName As String
    ''' <summary>
    ''' Unlike RestIntervalMinutes, which starts at 0, this starts at 5 before any setting is
    ''' loaded.
    ''' </summary>
    Private ReminderSeconds As Integer = 5
    Private RestIntervalMinutes As Integer
    ''' <summary>
    ''' Standard .NET custom format: four-digit year, two-digit month and two-digit day, joined by
    ''' hyphens.
    ''' </summary>
    Private DateFormat As String = "yyyy-MM-dd"
    ''' <summary>
    ''' HH is the 24-hour clock, so a quarter past two in the afternoon formats as 14:15 rather than
    ''' 02:15.
    ''' </summary>
    Private TimeFormat As String = "HH:mm"
    ''' <summary>
    ''' The Global prefix makes TaskScheduler resolve from the root namespace, so a
    ''' MyTask.TaskScheduler namespace could not shadow it.
    ''' </summary>
    Private TaskSchedulerService As Global.TaskScheduler.ScheduledTasks
    Private CurrentTask As Global.TaskScheduler.Task
    Private IsScheduledTaskLoaded As Boolean
    ''' <summary>
    ''' PerformanceCounter implements IDisposable, so whoever creates this counter, or the network
    ''' counters below, owns the release of its handle.
    ''' </summary>
    Private CpuUsageCounter As System.Diagnostics.PerformanceCounter
    Private CpuUsagePercent As Integer
    Private CpuRemainSeconds As Integer
    ''' <summary>
    ''' Start values are Long while remaining counts are Integer, so the start can hold tick-sized
    ''' numbers beyond Integer's 2,147,483,647 limit.
    ''' </summary>
    Private CpuCountdownStart As Long
    Private IsCpuUsageLoaded As Boolean
    Private IsProcessUsageLoaded As Boolean
    Private ProcessRemainSeconds As Integer
    Private ProcessCountdownStart As Long
    Private ProcessUsagePercent As Integer
    Private IsProcessExited As Boolean
    Private IsMonitorInputLoaded As Boolean
    Private InputInfo As Global.SystemNative.TaskSettings.LastInputInfo
    Private LastInputTick As Long
    Private IdleStartTime As Long
    ''' <summary>
    ''' Byte totals are Long because an Integer would overflow after about 2 GB of traffic
    ''' (2,147,483,647 bytes). A Long reaches roughly 9.2 exabytes.
    ''' </summary>
    Private DownloadedBytes As Long
    Private UploadedBytes As Long
    Private BytesReceived As Long
    Private BytesSent As Long
    ''' <summary>
    ''' Holds the previous sample of each total, kept next to the current one, so a rate such as
    ''' NetworkTrafficKbps can be derived from the difference between two readings.
    ''' </summary>
    Private LastBytesReceived As Long
    Private LastBytesSent As Long
    Private NetworkTrafficKbps As Long
    Private BytesReceivedCounter As System.Diagnostics.PerformanceCounter
    Private BytesSentCounter As System.Diagnostics.PerformanceCounter
    Private NetworkCountdownStart As Long
    Private NetworkRemainSeconds As Integer
    Private NetworkAdapterName As String
    Private IsNetworkTrafficLoaded As Boolean
    Private RestCountdownStart As Long
    Private TakeRestCount As Integer
    Private IsTakeRestLoaded As Boolean
    Private IsUsbEventLoaded As Boolean

    'Monitor USB
    Friend WithEvents UsbInsertWatcher As System.Management.ManagementEventWatcher
    Friend WithEvents UsbRemovalWatcher As System.Management.ManagementEventWatcher

    ''' <summary>
    ''' This flag is separate from IsMonitoringEnabled and from the other tabs' Is...Loaded
    ''' flags, so changing one does not change the others.
    ''' </summary>
    Private IsSessionEventLoaded As Boolean

End Class
End Namespace
