' Stand-in for the framework's System.Management (WMI), which is a Windows service; Mono's own copy throws
' NotImplementedException. It is a stand-in with only the members MyTask calls, each answering from Linux:
' processes from the process list and /proc, network adapters from the interfaces that are up, and USB drives
' from /dev/disk/by-id (or the folder that MYTASK_USB_DEVICE_DIR names). It has no WQL engine: it knows the
' few queries that the program issues and throws NotSupportedException for any other.
Namespace System.Management

    ''' <summary>A WMI object: named properties, read with obj("Name").</summary>
    Public Class ManagementBaseObject
        Private ReadOnly _properties As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)

        Friend Sub New(ParamArray nameValuePairs As Object())
            For i = 0 To nameValuePairs.Length - 2 Step 2
                _properties(CStr(nameValuePairs(i))) = nameValuePairs(i + 1)
            Next
        End Sub

        Default Public ReadOnly Property Item(propertyName As String) As Object
            Get
                Return _properties(propertyName)
            End Get
        End Property
    End Class

    Public Class ManagementObject
        Inherits ManagementBaseObject

        Friend Sub New(ParamArray nameValuePairs As Object())
            MyBase.New(nameValuePairs)
        End Sub
    End Class

    ''' <summary>The result of a query; For Each gives its ManagementObjects.</summary>
    Public Class ManagementObjectCollection
        Implements IEnumerable

        Private ReadOnly _items As List(Of ManagementObject)

        Friend Sub New(items As List(Of ManagementObject))
            _items = items
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _items.GetEnumerator()
        End Function
    End Class

    Public Class ManagementClass
        Private ReadOnly _path As String

        Public Sub New(path As String)
            _path = path
        End Sub

        Public Function GetInstances() As ManagementObjectCollection
            If Not String.Equals(_path, "Win32_Process", StringComparison.OrdinalIgnoreCase) Then
                Throw New NotSupportedException("This System.Management stand-in has no class " & _path & ".")
            End If
            Return New ManagementObjectCollection(Sources.Processes())
        End Function
    End Class

    Public Class ManagementObjectSearcher
        Private ReadOnly _query As String

        Public Sub New(queryString As String)
            _query = queryString
        End Sub

        Public Function [Get]() As ManagementObjectCollection
            Select Case Sources.Normalize(_query)
                Case "SELECT * FROM WIN32_NETWORKADAPTER WHERE NETCONNECTIONSTATUS=2"
                    Return New ManagementObjectCollection(Sources.ConnectedAdapters())
                Case "SELECT * FROM WIN32_DISKDRIVE WHERE INTERFACETYPE='USB'"
                    Return New ManagementObjectCollection(Sources.UsbDrives().Values.ToList())
            End Select
            Throw New NotSupportedException("This System.Management stand-in does not run the query: " & _query)
        End Function
    End Class

    Public Class EventArrivedEventArgs
        Inherits EventArgs

        Private ReadOnly _newEvent As ManagementBaseObject

        Friend Sub New(newEvent As ManagementBaseObject)
            _newEvent = newEvent
        End Sub

        Public ReadOnly Property NewEvent As ManagementBaseObject
            Get
                Return _newEvent
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Watches for USB drives plugged in (__InstanceCreationEvent) or out (__InstanceDeletionEvent). A
    ''' background thread polls the drives every WITHIN seconds and raises EventArrived on that thread, once
    ''' per drive that came or went since the previous poll; the first poll after Start only takes the baseline.
    ''' </summary>
    Public Class ManagementEventWatcher
        Implements IDisposable

        Private ReadOnly _creation As Boolean
        Private ReadOnly _intervalMs As Integer
        Private _stop As ManualResetEvent

        Public Event EventArrived(sender As Object, e As EventArrivedEventArgs)

        Public Sub New(query As String)
            Dim m = Regex.Match(Sources.Normalize(query),
                "^SELECT \* FROM __INSTANCE(CREATION|DELETION)EVENT WITHIN ([0-9.]+) WHERE TARGETINSTANCE ISA 'WIN32_DISKDRIVE'$")
            If Not m.Success Then
                Throw New NotSupportedException("This System.Management stand-in does not watch: " & query)
            End If
            _creation = m.Groups(1).Value = "CREATION"
            _intervalMs = CInt(Math.Max(0.1, Double.Parse(m.Groups(2).Value, Globalization.CultureInfo.InvariantCulture)) * 1000)
        End Sub

        Public Sub Start()
            If _stop IsNot Nothing Then Return
            Dim stopSignal As New ManualResetEvent(False)
            _stop = stopSignal
            Dim worker As New Thread(Sub() Poll(stopSignal))
            worker.IsBackground = True
            worker.Name = "ManagementEventWatcher"
            worker.Start()
        End Sub

        ' Stop does not wait for the thread: a handler may be waiting on the UI thread (Invoke) that called Stop.
        Public Sub [Stop]()
            If _stop Is Nothing Then Return
            _stop.Set()
            _stop = Nothing
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            [Stop]()
        End Sub

        Private Sub Poll(stopSignal As ManualResetEvent)
            Dim previous = Sources.UsbDrives()
            Do Until stopSignal.WaitOne(_intervalMs)
                Dim current = Sources.UsbDrives()
                Dim before = If(_creation, previous, current)
                Dim after = If(_creation, current, previous)
                For Each entry In after
                    If stopSignal.WaitOne(0) Then Return
                    If Not before.ContainsKey(entry.Key) Then
                        RaiseEvent EventArrived(Me, New EventArrivedEventArgs(New ManagementBaseObject("TargetInstance", entry.Value)))
                    End If
                Next
                previous = current
            Loop
        End Sub
    End Class

    ''' <summary>Where the answers come from.</summary>
    Friend Module Sources

        Friend Function Normalize(query As String) As String
            Return Regex.Replace(If(query, "").Trim(), "\s+", " ").Replace(" = ", "=").ToUpperInvariant()
        End Function

        <DllImport("libc", EntryPoint:="readlink")>
        Private Function NativeReadLink(path As String, buffer As Byte(), size As IntPtr) As IntPtr
        End Function

        Private Function ReadLink(path As String) As String
            Dim buffer(4095) As Byte
            Dim length = NativeReadLink(path, buffer, New IntPtr(buffer.Length)).ToInt32()
            Return If(length > 0, Encoding.UTF8.GetString(buffer, 0, length), Nothing)
        End Function

        ''' <summary>
        ''' One object per running process. Name is the file name of the executable as Windows gives it; for a
        ''' program run by Mono that is its .exe (so MyTask shows as MyTask.exe), and for a process whose
        ''' executable cannot be read (kernel threads, other users') the kernel's name for it.
        ''' </summary>
        Friend Function Processes() As List(Of ManagementObject)
            Dim result As New List(Of ManagementObject)
            For Each p In Process.GetProcesses()
                Dim folder = "/proc/" & p.Id
                Dim args As String() = {}
                Try
                    args = File.ReadAllText(folder & "/cmdline").Split(ChrW(0)).Where(Function(a) a <> "").ToArray()
                Catch
                End Try
                Dim path = ReadLink(folder & "/exe")
                If path IsNot Nothing AndAlso path.EndsWith(" (deleted)") Then path = path.Substring(0, path.Length - 10)
                If path IsNot Nothing AndAlso IO.Path.GetFileName(path).StartsWith("mono") Then
                    Dim program = args.Skip(1).FirstOrDefault(Function(a) Not a.StartsWith("-"))
                    If program IsNot Nothing Then path = IO.Path.Combine(If(ReadLink(folder & "/cwd"), "/"), program)
                End If
                Dim name As String = If(path IsNot Nothing, IO.Path.GetFileName(path), Nothing)
                If name Is Nothing Then
                    Try
                        name = File.ReadAllText(folder & "/comm").TrimEnd(ChrW(10))
                    Catch
                        Continue For ' the process has ended
                    End Try
                End If
                Dim commandLine = If(args.Length = 0, Nothing,
                    String.Join(" ", args.Select(Function(a) If(a.Contains(" "), """" & a & """", a))))
                result.Add(New ManagementObject("Name", name, "ProcessId", CUInt(p.Id),
                                                "ExecutablePath", path, "CommandLine", commandLine))
            Next
            Return result
        End Function

        ''' <summary>
        ''' The network interfaces that are up, loopback left out, named as the kernel names them (which are
        ''' also Mono's "Network Interface" counter instances). When none is up, the loopback interface.
        ''' </summary>
        Friend Function ConnectedAdapters() As List(Of ManagementObject)
            Dim all = NetworkInterface.GetAllNetworkInterfaces()
            Dim chosen = all.Where(Function(n) n.NetworkInterfaceType <> NetworkInterfaceType.Loopback AndAlso
                                               n.OperationalStatus = OperationalStatus.Up).ToList()
            If chosen.Count = 0 Then
                chosen = all.Where(Function(n) n.NetworkInterfaceType = NetworkInterfaceType.Loopback AndAlso
                                               n.OperationalStatus <> OperationalStatus.Down).ToList()
            End If
            Return chosen.Select(Function(n) New ManagementObject("Name", n.Name)).ToList()
        End Function

        ''' <summary>
        ''' The USB drives, keyed by entry name without "-partN". An entry is named like
        ''' usb-SanDisk_Cruzer_Blade_4C530001234567-0:0: model "SanDisk Cruzer Blade", serial "4C530001234567".
        ''' </summary>
        Friend Function UsbDrives() As Dictionary(Of String, ManagementObject)
            Dim folder = Environment.GetEnvironmentVariable("MYTASK_USB_DEVICE_DIR")
            If String.IsNullOrEmpty(folder) Then folder = "/dev/disk/by-id"
            Dim drives As New Dictionary(Of String, ManagementObject)
            Dim entries As String() = {}
            Try
                entries = Directory.GetFileSystemEntries(folder)
            Catch ' a missing folder: no drives
            End Try
            For Each entry In entries
                Dim name = Path.GetFileName(entry)
                If Not name.StartsWith("usb-") Then Continue For
                Dim key = Regex.Replace(name, "-part\d+$", "")
                If drives.ContainsKey(key) Then Continue For
                Dim id = Regex.Replace(key.Substring(4), "-\d+:\d+$", "")
                Dim cut = id.LastIndexOf("_"c)
                Dim model = If(cut < 0, id, id.Substring(0, cut)).Replace("_"c, " "c)
                Dim serial = If(cut < 0, "", id.Substring(cut + 1))
                drives(key) = New ManagementObject("Model", model, "SerialNumber", serial, "InterfaceType", "USB")
            Next
            Return drives
        End Function
    End Module

End Namespace
