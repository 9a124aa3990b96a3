' Reads the command line into this module's launch fields, then shows the main form and keeps the
' message loop running.
Imports DevComponents.DotNetBar
Imports W7MPCL
Namespace SystemNative
Module Program

    Public Const SessionEventArgument As String = "SessionEvent"
    Public Const UsbEventArgument As String = "USBEvent"

#Region "Define"

    Public LaunchTaskName As String
    Public LaunchFilePath As String
    Public LaunchMode As String
    Public IsRestLaunch As Boolean = False
    Public IsSessionEventLaunch As Boolean = False
    Public IsUsbEventLaunch As Boolean = False
#End Region

    '../MyTask.exe {Rest?SessionEvent?USBEvent}
    '../MyTask.exe TaskName FilePath {auto?manual}
    <STAThread> _
    Sub Main(args() As String)

        Application.EnableVisualStyles()
        Application.SetCompatibleTextRenderingDefault(False)
        Dim styleManager As New DevComponents.DotNetBar.StyleManager
        DotNetBarColorSchemeType.SetDotNetBarColorSchemeStyle(styleManager)

        If args.Length = 1 Then


            ' A single argument is matched case-insensitively, so rest or REST both set
            ' IsRestLaunch; an unknown word sets no flag.
            Select Case args(0).ToLower()

                Case TaskSettings.EnumTaskType.Rest.ToString.ToLower

                    IsRestLaunch = True

                Case SessionEventArgument.ToLower

                    IsSessionEventLaunch = True
                Case UsbEventArgument.ToLower

                    IsUsbEventLaunch = True
            End Select
        ElseIf args.Length = 2 Then

            LaunchTaskName = args(0)

            LaunchFilePath = args(1)
            ' Two arguments mean a task launched in auto mode; with three, the third gives the
            ' mode itself.
            LaunchMode = "auto"
        ElseIf args.Length = 3 Then
            LaunchTaskName = args(0)
            LaunchFilePath = args(1)

            LaunchMode = args(2)

        End If

        Dim mainForm As New MyTask.frmMain

        If IsRestLaunch Or IsSessionEventLaunch Then
            ' An Opacity of 0 keeps the form unseen for rest and session-event launches even
            ' though it is shown.
            mainForm.Opacity = 0
        End If

        mainForm.Show()

        ' Run is called without a form, so closing mainForm does not by itself end the loop.
        Application.Run()

    End Sub
End Module

End Namespace
