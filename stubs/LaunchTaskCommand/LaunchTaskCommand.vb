' Stand-in for LaunchTaskCommand.exe, the program that MyTask starts to perform an action (power,
' lock, reminder, URL ...). It performs nothing: it appends its arguments, one line per call, to
' LaunchTaskCommand.log beside itself and prints that line. An argument that is empty or holds a
' space or a quote is written in quotes (inner quotes doubled), so the line reads back unambiguously.
Module LaunchTaskCommandApp
    Sub Main(args As String())
        Dim line As String = String.Join(" ", args.Select(
            Function(a) If(a = "" OrElse a.Any(Function(c) Char.IsWhiteSpace(c) OrElse c = """"c),
                           """" & a.Replace("""", """""") & """", a)))
        Dim folder As String = Path.GetDirectoryName(Reflection.Assembly.GetExecutingAssembly().Location)
        File.AppendAllText(Path.Combine(folder, "LaunchTaskCommand.log"), line & Environment.NewLine)
        Console.WriteLine(line)
    End Sub
End Module
