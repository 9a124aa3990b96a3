' Stand-in for the W7MPCL helper library (the maker's own, not served): its enum of actions, the
' combo box filler, the registry helpers and the environment checks that MyTask calls.
Namespace W7MPCL

    Public NotInheritable Class PublicEnum
        Private Sub New()
        End Sub
        Public Enum EnumActionType
            PowerOff
            Shutdown
            InActive
            Restart
            LogOff
            Hibernate
            LockWorkStation
            LockDesktop
            RunFile
            KillProcess
            OpenURL
            Reminder
            TurnOffMonitor
            LaunchScreenSaver
            CreateRestorePoint
            MuteMuteOff
            NotifyMessage
        End Enum
    End Class

    Public NotInheritable Class ComboBoxSetting
        Private Sub New()
        End Sub
        ' Each entry is "caption#-#value": the combo shows the captions and SelectedValue gives and
        ' takes the values. An entry without "#-#" is its own caption and value.
        Public Shared Sub AddDataToComboBox(combo As ComboBox, entries As ArrayList)
            Dim items As New List(Of KeyValuePair(Of String, String))
            For Each entry As Object In entries
                Dim s As String = Convert.ToString(entry)
                Dim i As Integer = s.IndexOf("#-#", StringComparison.Ordinal)
                items.Add(If(i < 0, New KeyValuePair(Of String, String)(s, s),
                             New KeyValuePair(Of String, String)(s.Substring(0, i), s.Substring(i + 3))))
            Next
            ' Members first, so that SelectedValue is already a value when the list arrives.
            combo.DisplayMember = "Key"
            combo.ValueMember = "Value"
            combo.DataSource = items
        End Sub
    End Class

    ' String values (REG_SZ).
    Public NotInheritable Class MyClsREG_SZ
        Private Sub New()
        End Sub
        Public Shared Function GetRegValue(root As RegistryKey, keyPath As String, name As String, defaultValue As String) As String
            Dim v As Object = ReadValue(root, keyPath, name)
            Return If(v Is Nothing, defaultValue, v.ToString())
        End Function

        Public Shared Sub SetRegValue(root As RegistryKey, keyPath As String, name As String, value As String)
            WriteValue(root, keyPath, name, If(value, ""), RegistryValueKind.String)
        End Sub

        Friend Shared Function ReadValue(root As RegistryKey, keyPath As String, name As String) As Object
            Using key As RegistryKey = root.OpenSubKey(keyPath)
                Return If(key Is Nothing, Nothing, key.GetValue(name))
            End Using
        End Function

        Friend Shared Sub WriteValue(root As RegistryKey, keyPath As String, name As String, value As Object, kind As RegistryValueKind)
            Using key As RegistryKey = root.CreateSubKey(keyPath)
                key.SetValue(name, value, kind)
            End Using
        End Sub
    End Class

    ' Number values (REG_DWORD).
    Public NotInheritable Class MyClsREG_DWORD
        Private Sub New()
        End Sub
        Public Shared Function GetRegValue(root As RegistryKey, keyPath As String, name As String, defaultValue As Integer) As Integer
            Dim v As Object = MyClsREG_SZ.ReadValue(root, keyPath, name)
            Dim n As Integer
            If v Is Nothing OrElse Not Integer.TryParse(v.ToString(), n) Then Return defaultValue
            Return n
        End Function

        ' The caller always passes -2 as the last argument; it has no effect here.
        Public Shared Sub SetRegValue(root As RegistryKey, keyPath As String, name As String, value As Integer, unused As Integer)
            MyClsREG_SZ.WriteValue(root, keyPath, name, value, RegistryValueKind.DWord)
        End Sub
    End Class

    ' On/off values kept as a DWORD of 1 or 0.
    Public NotInheritable Class MyClsBlnREG_DWORD
        Private Sub New()
        End Sub
        Public Shared Function RegIsSeted(root As RegistryKey, keyPath As String, name As String) As Boolean
            Return MyClsREG_DWORD.GetRegValue(root, keyPath, name, 0) = 1
        End Function

        Public Shared Sub SetRegValue(root As RegistryKey, keyPath As String, name As String, value As Boolean)
            MyClsREG_SZ.WriteValue(root, keyPath, name, If(value, 1, 0), RegistryValueKind.DWord)
        End Sub
    End Class

    Public NotInheritable Class DetectWindowsVersion
        Private Sub New()
        End Sub
        ' Windows 7 (6.1) or later; off Windows (Mono here stands in for the host) also True.
        Public Shared Function WindowsVersionOK() As Boolean
            Dim os As OperatingSystem = Environment.OSVersion
            Select Case os.Platform
                Case PlatformID.Unix, PlatformID.MacOSX : Return True
                Case PlatformID.Win32NT : Return os.Version >= New Version(6, 1)
                Case Else : Return False
            End Select
        End Function
    End Class

    Public NotInheritable Class RegisterPWDOK
        Private Sub New()
        End Sub
        ' The program's start-up password check. This stand-in registers no password, so there is
        ' nothing to verify and it passes; it makes no key and checks no licence.
        Public Shared Function RegisteredAndPasswordOK(owner As Form) As Boolean
            Return True
        End Function
    End Class

    Public NotInheritable Class DetectTaskSchedulerEnabled
        Private Sub New()
        End Sub
        ' True when the TaskScheduler stand-in's task folder can be created and written.
        Public Shared Function EnableTaskScheduler() As Boolean
            Try
                Dim folder As String = Global.TaskScheduler.TaskStore.Folder()
                Directory.CreateDirectory(folder)
                Dim probe As String = Path.Combine(folder, "~probe" & Process.GetCurrentProcess().Id & ".tmp")
                File.WriteAllText(probe, "")
                File.Delete(probe)
                Return True
            Catch
                Return False
            End Try
        End Function
    End Class

End Namespace
