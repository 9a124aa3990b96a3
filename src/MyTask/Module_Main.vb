' Entry point: reads the command line into shared fields, then shows the main form and runs a
' message loop. One argument picks an automatic mode; two or three arguments name a program, its
' path and its parameters.
Namespace MyTask
Module Module_Main
    Public Const SessionEventName As String = "SessionEvent"
    Public Const USBEventName As String = "USBEvent"
    Public RunProgramName As String
    Public RunProgramPath As String
    Public RunProgramParameters As String
    Public blnAutoTakeRest As Boolean
    Public blnAutoSessionEvents As Boolean
    Public blnAutoUSBEvents As Boolean
    <STAThread()> _
    Sub Main(ByVal comArg() As String)
        Application.EnableVisualStyles()
        If comArg.Length = 1 Then
            ' Matching ignores case, so rest, REST and Rest all select the rest mode; any other
            ' single word sets no flag.
            Select Case comArg(0).ToLower
                Case Module_function.EnumTaskType.Rest.ToString.ToLower
                    blnAutoTakeRest = True
                Case SessionEventName.ToLower
                    blnAutoSessionEvents = True
                Case USBEventName.ToLower
                    blnAutoUSBEvents = True
            End Select
        ElseIf comArg.Length = 2 Then
            RunProgramName = comArg(0)
            RunProgramPath = comArg(1)
            RunProgramParameters = "auto"
        ElseIf comArg.Length = 3 Then
            RunProgramName = comArg(0)
            RunProgramPath = comArg(1)
            RunProgramParameters = comArg(2)
        End If
        Dim fm As New frmMain
        ' Only the rest and session modes start with the form invisible; USB mode and
        ' program-launch mode show it.
        If blnAutoTakeRest OrElse blnAutoSessionEvents Then fm.Opacity = 0
        fm.Show()
        Application.Run()
    End Sub

End Module
End Namespace
