''' <summary>
''' What the tests share: opening frmMain as Program.Main does, pumping its message loop, reaching
''' its private members, answering its message boxes and reading what LaunchTaskCommand.exe logged.
''' </summary>
Module Helpers

    Private ReadOnly OpenedForms As New List(Of frmMain)
    Private ReadOnly AnswerTimers As New List(Of Timer)

    Public ReadOnly Property LaunchLogPath As String
        Get
            Return Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "LaunchTaskCommand.log")
        End Get
    End Property

    ''' <summary>
    ''' Creates and shows the form as Program.Main does for the fields already set on Program.
    ''' </summary>
    Public Function OpenForm() As frmMain
        Dim form As New frmMain
        If Program.IsRestLaunch Or Program.IsSessionEventLaunch Then form.Opacity = 0
        OpenedForms.Add(form)
        form.Show()
        Pump(0.3)
        Return form
    End Function

    ''' <summary>
    ''' Stops every timer and watcher of the forms opened so far, then disposes them: closing one
    ''' would end the process.
    ''' </summary>
    Public Sub CloseForms()
        For Each form In OpenedForms
            For Each field In GetType(frmMain).GetFields(BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public)
                Dim value As Object = field.GetValue(form)
                If TypeOf value Is Timer Then CType(value, Timer).Enabled = False
                If TypeOf value Is System.Management.ManagementEventWatcher Then CType(value, System.Management.ManagementEventWatcher).Stop()
            Next
            form.Dispose()
        Next
        OpenedForms.Clear()
        AnswerTimers.ForEach(Sub(answerTimer) answerTimer.Dispose())
        AnswerTimers.Clear()
        Pump(0.1)
    End Sub

    Public Sub Pump(seconds As Double)
        Dim until As Date = Now.AddSeconds(seconds)
        Do
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop While Now < until
    End Sub

    ''' <summary>
    ''' Pumps the message loop until the condition holds; False when it did not within the time.
    ''' </summary>
    Public Function WaitFor(condition As Func(Of Boolean), seconds As Double) As Boolean
        Dim until As Date = Now.AddSeconds(seconds)
        Do
            Application.DoEvents()
            If condition() Then Return True
            Threading.Thread.Sleep(10)
        Loop While Now < until
        Return condition()
    End Function

    Public Sub Check(condition As Boolean, message As String)
        If Not condition Then Throw New Exception(message)
    End Sub

    ''' <summary>
    ''' A private field of the form; a WithEvents one is kept in a field named with a leading "_".
    ''' </summary>
    Private Function FormField(name As String) As FieldInfo
        Return If(GetType(frmMain).GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic), GetType(frmMain).GetField("_" & name, BindingFlags.Instance Or BindingFlags.NonPublic))
    End Function

    Public Function GetMember(form As frmMain, name As String) As Object
        Return FormField(name).GetValue(form)
    End Function

    Public Function CallMember(form As frmMain, name As String, ParamArray args() As Object) As Object
        Return GetType(frmMain).GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(form, args)
    End Function

    Public Sub SelectTab(form As frmMain, tabName As String)
        CType(GetMember(form, "SuperTabControl1"), DevComponents.DotNetBar.SuperTabControl).SelectedTab = CType(GetMember(form, tabName), DevComponents.DotNetBar.SuperTabItem)
        Pump(0.2)
    End Sub

    ''' <summary>
    ''' Answers the next message boxes with the result; the list gets the text of each one answered.
    ''' </summary>
    Public Function AnswerMessageBoxes(result As DialogResult) As List(Of String)
        Dim texts As New List(Of String)
        Dim answerTimer As New Timer With {.Interval = 100}
        AddHandler answerTimer.Tick, Sub()
                                         For Each box In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.GetType().Name = "MessageBoxForm").ToList()
                                             texts.Add(String.Join(" ", box.Controls.Cast(Of Control)().Select(Function(c) c.Text)) & " " & box.Text)
                                             box.DialogResult = result
                                         Next
                                     End Sub
        answerTimer.Start()
        AnswerTimers.Add(answerTimer)
        Return texts
    End Function

    ''' <summary>
    ''' The lines LaunchTaskCommand.exe logged, once at least the count of them are there.
    ''' </summary>
    Public Function WaitForLaunchLog(count As Integer, Optional seconds As Double = 10) As String()
        WaitFor(Function() File.Exists(LaunchLogPath) AndAlso File.ReadAllLines(LaunchLogPath).Length >= count, seconds)
        Return If(File.Exists(LaunchLogPath), File.ReadAllLines(LaunchLogPath), New String() {})
    End Function

End Module
