' Stand-in for the Task Scheduler 1.0 wrapper library (namespace TaskScheduler) that MyTask uses to
' schedule its actions. Windows' scheduler is not here: a task is saved as a readable text file
' <name>.job in one task folder, a "Tasks" folder under the user's local application data.
' Only the members that MyTask calls are given.
<Assembly: System.Runtime.CompilerServices.InternalsVisibleTo("W7MPCL")>

Namespace TaskScheduler

    <Flags> Public Enum DaysOfTheWeek As Short
        Sunday = 1
        Monday = 2
        Tuesday = 4
        Wednesday = 8
        Thursday = 16
        Friday = 32
        Saturday = 64
    End Enum

    <Flags> Public Enum TaskFlags
        RunOnlyIfLoggedOn = 1
    End Enum

    ' Where the tasks are kept; shared with the W7MPCL stand-in and TaskSchedulerManager.exe.
    Friend Module TaskStore
        Function Folder() As String
            Return Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "Tasks")
        End Function

        Function JobFile(name As String) As String
            If String.IsNullOrEmpty(name) OrElse name.IndexOfAny(Path.GetInvalidFileNameChars()) >= 0 Then
                Throw New ArgumentException("Invalid task name: """ & name & """")
            End If
            Return Path.Combine(Folder(), name & ".job")
        End Function
    End Module

    Public Class ScheduledTasks
        ' Throws when a task of that name is already saved.
        Public Function CreateTask(name As String) As Task
            Dim file As String = JobFile(name)
            If IO.File.Exists(file) Then Throw New ArgumentException("The task """ & name & """ already exists.")
            Return New Task(name, file)
        End Function

        Public Sub DeleteTask(name As String)
            Dim file As String = JobFile(name)
            If IO.File.Exists(file) Then IO.File.Delete(file)
        End Sub
    End Class

    Public Class Task
        Private ReadOnly taskName As String, file As String
        Private account As String = "", hasPassword As Boolean
        Public Property ApplicationName As String = ""
        Public Property Parameters As String = ""
        Public Property MaxRunTime As TimeSpan
        Public Property Flags As TaskFlags
        Public ReadOnly Property Triggers As New TriggerList

        Friend Sub New(name As String, jobFile As String)
            taskName = name
            file = jobFile
        End Sub

        ''' <summary>
        ''' The password itself is dropped in this stub, and only whether one was given reaches the
        ''' saved text; the real wrapper passes both the account and the password to the Windows
        ''' scheduler.
        ''' </summary>
        Public Sub SetAccountInformation(accountName As String, password As String)
            account = If(accountName, "")
            hasPassword = Not String.IsNullOrEmpty(password)
        End Sub

        Public Sub Save()
            Dim lines As New List(Of String) From {
                "Task: " & taskName,
                "Application: " & ApplicationName,
                "Parameters: " & Parameters,
                "Account: " & If(account = "", "(none)", account) & If(hasPassword, " (with password)", " (no password)"),
                "Flags: " & If(Flags = 0, "none", Flags.ToString()),
                "MaxRunTime: " & If(MaxRunTime = TimeSpan.Zero, "not set", MaxRunTime.ToString())}
            For Each t As Trigger In Triggers.items
                lines.Add("Trigger: " & t.ToString())
            Next
            Directory.CreateDirectory(Path.GetDirectoryName(file))
            IO.File.WriteAllLines(file, lines)
        End Sub

        ''' <summary>
        ''' Does nothing in this stub, whereas the real wrapper releases the underlying Windows task
        ''' object here.
        ''' </summary>
        Public Sub Close()
        End Sub
    End Class

    Public Class TriggerList
        Friend ReadOnly items As New List(Of Trigger)

        Public Sub Add(trigger As Trigger)
            If trigger Is Nothing Then Throw New ArgumentNullException(NameOf(trigger))
            items.Add(trigger)
        End Sub
    End Class

    Public MustInherit Class Trigger
        ' "HH:mm" of a start time, checked.
        Friend Shared Function Clock(hour As Short, minute As Short) As String
            If hour < 0 OrElse hour > 23 OrElse minute < 0 OrElse minute > 59 Then
                Throw New ArgumentOutOfRangeException("hour/minute", hour & ":" & minute & " is not a time of day.")
            End If
            Return hour.ToString("00") & ":" & minute.ToString("00")
        End Function
    End Class

    Public Class RunOnceTrigger
        Inherits Trigger
        Private ReadOnly start As Date
        Public Sub New(runTime As Date)
            start = runTime
        End Sub
        Public Overrides Function ToString() As String
            Return "once on " & start.ToString("yyyy-MM-dd") & " at " & start.ToString("HH:mm")
        End Function
    End Class

    Public Class DailyTrigger
        Inherits Trigger
        Private ReadOnly time As String
        Public Sub New(hour As Short, minute As Short)
            time = Clock(hour, minute)
        End Sub
        Public Overrides Function ToString() As String
            Return "daily at " & time
        End Function
    End Class

    Public Class WeeklyTrigger
        Inherits Trigger
        Private ReadOnly time As String, days As DaysOfTheWeek, weeks As Short
        Public Sub New(hour As Short, minute As Short, daysOfTheWeek As DaysOfTheWeek, weeksInterval As Short)
            time = Clock(hour, minute)
            If daysOfTheWeek <= 0 OrElse daysOfTheWeek > 127 Then Throw New ArgumentOutOfRangeException(NameOf(daysOfTheWeek))
            If weeksInterval < 1 Then Throw New ArgumentOutOfRangeException(NameOf(weeksInterval))
            days = daysOfTheWeek
            weeks = weeksInterval
        End Sub
        Public Overrides Function ToString() As String
            Return "weekly at " & time & ", every " & weeks & " week(s), on " & days.ToString()
        End Function
    End Class

    Public Class MonthlyTrigger
        Inherits Trigger
        Private ReadOnly time As String, days As Integer()
        Public Sub New(hour As Short, minute As Short, daysOfMonth As Integer())
            time = Clock(hour, minute)
            If daysOfMonth Is Nothing OrElse daysOfMonth.Length = 0 OrElse daysOfMonth.Any(Function(d) d < 1 OrElse d > 31) Then
                Throw New ArgumentOutOfRangeException(NameOf(daysOfMonth), "Days of the month must be 1 to 31.")
            End If
            days = daysOfMonth.Distinct().OrderBy(Function(d) d).ToArray()
        End Sub
        Public Overrides Function ToString() As String
            Return "monthly at " & time & ", on day(s) " & String.Join(", ", days)
        End Function
    End Class

    Public Class OnLogonTrigger
        Inherits Trigger
        Public Overrides Function ToString() As String
            Return "at logon"
        End Function
    End Class

End Namespace
