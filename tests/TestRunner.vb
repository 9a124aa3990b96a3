''' <summary>
''' Runs each public Sub of the modules whose names end in "Tests" (or only those whose names hold
''' the first argument), each on a clean registry, and ends with "N passed, N failed".
''' </summary>
Module TestRunner

    ''' <summary>
    ''' This field holds exceptions from handlers running on the message loop; they reach it through
    ''' Application.ThreadException and are checked after each test.
    ''' </summary>
    Private LoopException As Exception

    <STAThread()>
    Sub Main(args() As String)
        Application.EnableVisualStyles()
        AddHandler Application.ThreadException, Sub(sender, e) LoopException = e.Exception
        Dim passed, failed As Integer
        For Each testModule In GetType(TestRunner).Assembly.GetTypes().Where(Function(t) t.Name.EndsWith("Tests")).OrderBy(Function(t) t.Name)
            ' Only public shared methods declared in the module count as tests, so private helpers
            ' are skipped.
            For Each test In testModule.GetMethods(BindingFlags.Public Or BindingFlags.Static Or BindingFlags.DeclaredOnly)
                ' A first argument runs only the tests whose names contain it as a substring.
                If args.Length > 0 AndAlso Not test.Name.Contains(args(0)) Then Continue For
                Dim name As String = testModule.Name & "." & test.Name
                Try
                    CleanState()
                    test.Invoke(Nothing, Nothing)
                    ' An exception from the message loop is wrapped so that it fails the test in
                    ' the same Catch as a failed Check, which Invoke also wraps.
                    If LoopException IsNot Nothing Then Throw New TargetInvocationException(LoopException)
                    passed += 1
                    Console.WriteLine("PASS " & name)
                Catch ex As TargetInvocationException
                    failed += 1
                    Console.WriteLine("FAIL " & name & ": " & ex.InnerException.ToString())
                Finally
                    CloseForms()
                End Try
            Next
        Next
        Console.WriteLine(passed & " passed, " & failed & " failed")
        ' Exit code 0 means every test passed and 1 means any failed, and Environment.Exit ends
        ' the process even with forms left open.
        Environment.Exit(If(failed = 0, 0, 1))
    End Sub

    Private Sub CleanState()
        LoopException = Nothing
        ' Passing False means a key that is already missing is no error.
        Registry.CurrentUser.DeleteSubKeyTree("Software\" & Application.CompanyName, False)
        Registry.CurrentUser.DeleteSubKeyTree("Software\Microsoft\Windows\CurrentVersion\Run", False)
        File.Delete(LaunchLogPath)
        Program.LaunchTaskName = Nothing
        Program.LaunchFilePath = Nothing
        Program.LaunchMode = Nothing
        Program.IsRestLaunch = False
        Program.IsSessionEventLaunch = False
        Program.IsUsbEventLaunch = False
    End Sub

End Module
