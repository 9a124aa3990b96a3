' Stand-in for the W7MPCL helper library (the maker's own, not served): its display helpers (DPI,
' icons, DotNetBar colour scheme) and the small parsers and unit conversion that MyTask calls.
Namespace W7MPCL

    Public NotInheritable Class DPI
        Private Sub New()
        End Sub
        ' Screen DPI / 96 (1 when no screen can be asked).
        Public Shared Function GetDPIScale() As Single
            Try
                Using g As Graphics = Graphics.FromHwnd(IntPtr.Zero)
                    Return g.DpiX / 96.0F
                End Using
            Catch
                Return 1.0F
            End Try
        End Function

        Public Shared Sub SetListViewColumnWidth(list As ListView)
            Dim scale As Single = GetDPIScale()
            For Each column As ColumnHeader In list.Columns
                column.Width = CInt(column.Width * scale)
            Next
        End Sub

        Public Shared Sub SetItemPanelImageFixedSize(panel As DevComponents.DotNetBar.ItemPanel)
            Dim scale As Single = GetDPIScale()
            For Each item As Object In panel.Items
                Dim button = TryCast(item, DevComponents.DotNetBar.ButtonItem)
                If button IsNot Nothing Then
                    Dim s As Size = button.ImageFixedSize
                    button.ImageFixedSize = New Size(CInt(s.Width * scale), CInt(s.Height * scale))
                End If
            Next
        End Sub
    End Class

    Public NotInheritable Class MyClsIcon
        Private Sub New()
        End Sub
        Public Shared Function ResizeImage(image As Image, width As Integer, height As Integer) As Bitmap
            Dim result As New Bitmap(width, height)
            Using g As Graphics = Graphics.FromImage(result)
                g.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
                g.DrawImage(image, New Rectangle(0, 0, width, height))
            End Using
            Return result
        End Function

        ' The icon of an .ico file or of a program/DLL (its first icon group), at 16 px times the
        ' DPI scale; Nothing when the file is missing or has no icon. The caller passes "" as the
        ' second argument, which picks that default icon.
        Public Shared Function GetDefaultIconByDPI(filePath As String, iconName As String) As Icon
            Try
                If Not File.Exists(filePath) Then Return Nothing
                Dim size As Integer = CInt(16 * DPI.GetDPIScale())
                If Path.GetExtension(filePath).Equals(".ico", StringComparison.OrdinalIgnoreCase) Then Return New Icon(filePath, size, size)
                Dim ico As Byte() = IconFromExecutable(File.ReadAllBytes(filePath), size)
                Return If(ico Is Nothing, Nothing, New Icon(New MemoryStream(ico), size, size))
            Catch
                Return Nothing
            End Try
        End Function

        ' Reads the resource section of a PE file: the first RT_GROUP_ICON (14), and of its images
        ' (RT_ICON, 3) the one nearest the wanted size; returns it as a one-image .ico file.
        Private Shared Function IconFromExecutable(b As Byte(), size As Integer) As Byte()
            If b.Length < 64 OrElse b(0) <> &H4D OrElse b(1) <> &H5A Then Return Nothing
            Dim pe As Integer = BitConverter.ToInt32(b, &H3C)
            If pe < 0 OrElse pe + 24 > b.Length OrElse BitConverter.ToUInt32(b, pe) <> &H4550UI Then Return Nothing
            Dim opt As Integer = pe + 24
            Dim resRva As Integer = BitConverter.ToInt32(b, opt + If(BitConverter.ToUInt16(b, opt) = &H20B, 112, 96) + 16)
            Dim sections As Integer = BitConverter.ToUInt16(b, pe + 6)
            Dim table As Integer = opt + BitConverter.ToUInt16(b, pe + 20)
            Dim toOffset = Function(rva As Integer) As Integer
                               For i As Integer = 0 To sections - 1
                                   Dim s As Integer = table + i * 40
                                   Dim va As Integer = BitConverter.ToInt32(b, s + 12)
                                   Dim len As Integer = Math.Max(BitConverter.ToInt32(b, s + 8), BitConverter.ToInt32(b, s + 16))
                                   If rva >= va AndAlso rva < va + len Then Return rva - va + BitConverter.ToInt32(b, s + 20)
                               Next
                               Return -1
                           End Function
            Dim root As Integer = If(resRva = 0, -1, toOffset(resRva))
            If root < 0 Then Return Nothing
            ' Resource data of type/id (id -1: the first one), walking the type, name and language levels.
            Dim resource = Function(type As Integer, id As Integer) As Byte()
                               Dim dir As Integer = root
                               For Each wanted As Integer In {type, id, -1}
                                   Dim n As Integer = BitConverter.ToUInt16(b, dir + 12) + BitConverter.ToUInt16(b, dir + 14)
                                   Dim found As Long = -1
                                   For i As Integer = 0 To n - 1
                                       Dim e As Integer = dir + 16 + i * 8
                                       If wanted < 0 OrElse BitConverter.ToUInt32(b, e) = wanted Then found = BitConverter.ToUInt32(b, e + 4) : Exit For
                                   Next
                                   If found < 0 Then Return Nothing
                                   dir = root + CInt(found And &H7FFFFFFFL)
                               Next
                               Dim start As Integer = toOffset(BitConverter.ToInt32(b, dir))
                               Dim count As Integer = BitConverter.ToInt32(b, dir + 4)
                               If start < 0 OrElse start + count > b.Length Then Return Nothing
                               Return b.Skip(start).Take(count).ToArray()
                           End Function
            Dim group As Byte() = resource(14, -1)
            If group Is Nothing OrElse group.Length < 6 Then Return Nothing
            Dim best As Integer = -1, bestScore As Integer = Integer.MaxValue
            For i As Integer = 0 To BitConverter.ToUInt16(group, 4) - 1
                Dim e As Integer = 6 + i * 14
                If e + 14 > group.Length Then Exit For
                Dim width As Integer = If(group(e) = 0, 256, group(e))
                Dim score As Integer = Math.Abs(width - size) * 100 - BitConverter.ToUInt16(group, e + 6)
                If score < bestScore Then best = e : bestScore = score
            Next
            If best < 0 Then Return Nothing
            Dim image As Byte() = resource(3, BitConverter.ToUInt16(group, best + 12))
            If image Is Nothing Then Return Nothing
            Using ms As New MemoryStream(), w As New BinaryWriter(ms)
                w.Write(0S) : w.Write(1S) : w.Write(1S)
                w.Write(group, best, 8)
                w.Write(image.Length) : w.Write(22) : w.Write(image)
                Return ms.ToArray()
            End Using
        End Function
    End Class

    Public NotInheritable Class ParseFilePath
        Private Sub New()
        End Sub
        ' The DLL in a rundll32 command line, e.g. rundll32.exe "C:\a b\x.dll",Entry -> C:\a b\x.dll;
        ' an unquoted DLL runs to the comma (or the first blank). "" when there is none.
        Public Shared Function ExtractDLLFromRundll32(commandLine As String) As String
            Dim i As Integer = If(commandLine, "").IndexOf("rundll32", StringComparison.OrdinalIgnoreCase)
            If i < 0 Then Return ""
            Dim rest As String = commandLine.Substring(i + 8)
            If rest.StartsWith(".exe", StringComparison.OrdinalIgnoreCase) Then rest = rest.Substring(4)
            rest = rest.TrimStart(""""c).TrimStart()
            If rest.StartsWith("""") Then
                Dim q As Integer = rest.IndexOf(""""c, 1)
                Return If(q < 0, rest.Substring(1), rest.Substring(1, q - 1)).Trim()
            End If
            Dim c As Integer = rest.IndexOf(","c)
            Return If(c < 0, rest.Split(" "c)(0), rest.Substring(0, c)).Trim()
        End Function
    End Class

    Public NotInheritable Class FormatUnit
        Private Sub New()
        End Sub
        ' Whole kilobytes in a byte count.
        Public Shared Function GetFormatedKB(bytes As Long) As Long
            Return bytes \ 1024
        End Function
    End Class

    Public NotInheritable Class DotNetBarColorSchemeType
        Private Sub New()
        End Sub
        ' Picks the colour scheme that matches the system: Metro from Windows 8 (6.2), Windows 7
        ' blue on Windows 7 and off Windows, Office 2007 blue on older Windows.
        Public Shared Sub SetDotNetBarColorSchemeStyle(manager As DevComponents.DotNetBar.StyleManager)
            Dim os As OperatingSystem = Environment.OSVersion
            If os.Platform <> PlatformID.Win32NT Then
                manager.ManagerStyle = DevComponents.DotNetBar.eStyle.Windows7Blue
            ElseIf os.Version >= New Version(6, 2) Then
                manager.ManagerStyle = DevComponents.DotNetBar.eStyle.Metro
            ElseIf os.Version >= New Version(6, 1) Then
                manager.ManagerStyle = DevComponents.DotNetBar.eStyle.Windows7Blue
            Else
                manager.ManagerStyle = DevComponents.DotNetBar.eStyle.Office2007Blue
            End If
        End Sub
    End Class

End Namespace
