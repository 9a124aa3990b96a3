' Stand-in for the system's tskill.exe, which MyTask starts to end a process. It ends every process
' with the name it is given (the arguments joined by spaces; a trailing ".exe" is dropped), except
' itself, and prints what it ended. Exit code 0 when it ended at least one, else 1.
Module TskillApp
    Function Main(args As String()) As Integer
        Dim name As String = String.Join(" ", args).Trim()
        If name.EndsWith(".exe", StringComparison.OrdinalIgnoreCase) Then name = name.Substring(0, name.Length - 4)
        If name = "" Then
            Console.WriteLine("usage: tskill <process name>")
            Return 1
        End If
        Dim self As Integer = Process.GetCurrentProcess().Id
        Dim ended As Integer = 0
        For Each p As Process In Process.GetProcessesByName(name)
            If p.Id = self Then Continue For
            Try
                p.Kill()
                Console.WriteLine("Ended " & p.ProcessName & " (pid " & p.Id & ")")
                ended += 1
            Catch ex As Exception
                Console.WriteLine("Could not end " & p.ProcessName & " (pid " & p.Id & "): " & ex.Message)
            End Try
        Next
        If ended = 0 Then Console.WriteLine("No process named """ & name & """ was ended.")
        Return If(ended > 0, 0, 1)
    End Function
End Module
