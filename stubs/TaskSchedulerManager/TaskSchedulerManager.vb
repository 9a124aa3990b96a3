' Stand-in for TaskSchedulerManager.exe, the task viewer that MyTask opens. It prints each task that
' the TaskScheduler stand-in saved (its name, then the contents of its .job file), then exits.
' It reads the task folder itself: MyTask starts it by a path with a backslash, and Mono then looks
' for its other assemblies in the wrong folder.
Module TaskSchedulerManagerApp
    Sub Main()
        Dim folder As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "Tasks")
        Dim jobs As String() = If(Directory.Exists(folder), Directory.GetFiles(folder, "*.job"), New String() {})
        Array.Sort(jobs, StringComparer.OrdinalIgnoreCase)
        Console.WriteLine(jobs.Length & " scheduled task(s) in " & folder)
        For Each job As String In jobs
            Console.WriteLine()
            Console.WriteLine("[" & Path.GetFileNameWithoutExtension(job) & "]")
            Console.WriteLine(File.ReadAllText(job).TrimEnd())
        Next
    End Sub
End Module
