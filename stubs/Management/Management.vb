' Stand-in for the WMI classes of System.Management that WoLEX's instrumentation calls (Mono's System.Management
' throws NotImplementedException): ConnectionOptions, ManagementScope, SelectQuery, ManagementObjectSearcher,
' ManagementObjectCollection, ManagementBaseObject and ManagementObject, with the callers' names. A scope connects
' only to this machine (its names and addresses) and refuses any other host as WMI does when the RPC server can't be
' reached; queries are answered from this machine's own figures (/proc) by WakeOnLanEX.Stubs.LocalMachine.
' Compiled into WoLEX in place of the System.Management reference.
Imports System.IO
Imports System.Net

Namespace Global.System.Management

    Friend Class ConnectionOptions
        Public Property EnablePrivileges As Boolean
        Public Property Authority As String
        Public Property Username As String
        Public Property Password As String
    End Class

    Friend Class ManagementScope
        Private ReadOnly _host As String

        Public Sub New(path As String, options As ConnectionOptions)
            _host = path.TrimStart("\"c).Split("\"c)(0)
        End Sub

        Public ReadOnly Property IsConnected As Boolean

        Public Sub Connect()
            If Not Global.WakeOnLanEX.Stubs.LocalMachine.IsThisMachine(_host) Then
                Throw New Runtime.InteropServices.COMException("The RPC server is unavailable. (Exception from HRESULT: 0x800706BA)", &H800706BA)
            End If
            _IsConnected = True
        End Sub

        Friend ReadOnly Property Host As String
            Get
                Return _host
            End Get
        End Property
    End Class

    Friend Class SelectQuery
        Public Sub New(className As String)
            Me.ClassName = className
        End Sub

        Public ReadOnly Property ClassName As String
    End Class

    Friend Class ManagementObjectSearcher
        Private ReadOnly _scope As ManagementScope
        Private ReadOnly _query As SelectQuery

        Public Sub New(scope As ManagementScope, query As SelectQuery)
            _scope = scope
            _query = query
        End Sub

        Public Function [Get]() As ManagementObjectCollection
            If _scope Is Nothing OrElse Not _scope.IsConnected Then Throw New Runtime.InteropServices.COMException("The scope is not connected.")
            Return New ManagementObjectCollection(Global.WakeOnLanEX.Stubs.LocalMachine.Answer(_query.ClassName).Select(Function(bag) New ManagementObject(_scope.Host, _query.ClassName, bag)).ToList())
        End Function
    End Class

    Friend Class ManagementObjectCollection
        Implements IEnumerable, IDisposable

        Private ReadOnly _items As List(Of ManagementObject)

        Friend Sub New(items As List(Of ManagementObject))
            _items = items
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _items.GetEnumerator()
        End Function

        ''' <summary> The results hold no handles, so there is nothing to release. </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Friend Class ManagementBaseObject
        Implements IDisposable

        Protected ReadOnly Properties As Dictionary(Of String, Object)

        Friend Sub New(properties As Dictionary(Of String, Object))
            Me.Properties = New Dictionary(Of String, Object)(properties, StringComparer.OrdinalIgnoreCase)
        End Sub

        ''' <summary> A property's value; an unknown name throws as WMI's "Not found" does. </summary>
        Default Public Property Item(propertyName As String) As Object
            Get
                If Not Properties.ContainsKey(propertyName) Then Throw New ArgumentException("Not found", propertyName)
                Return Properties(propertyName)
            End Get
            Set(value As Object)
                Properties(propertyName) = value
            End Set
        End Property

        ''' <summary> The object holds no handles, so there is nothing to release. </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Friend Class ManagementObject
        Inherits ManagementBaseObject

        Private ReadOnly _path As String

        Friend Sub New(host As String, className As String, properties As Dictionary(Of String, Object))
            MyBase.New(properties)
            Dim name As Object = Nothing
            _path = $"\\{host}\root\CIMV2:{className}" & If(Me.Properties.TryGetValue("Name", name), $".Name=""{name}""", "")
        End Sub

        ''' <summary> The object's path, as WMI gives it. </summary>
        Public Overrides Function ToString() As String
            Return _path
        End Function

        Public Function GetMethodParameters(methodName As String) As ManagementBaseObject
            Return New ManagementBaseObject(New Dictionary(Of String, Object))
        End Function

        ''' <summary> No method runs here: the stand-in does not shut this machine down. </summary>
        Public Function InvokeMethod(methodName As String, inParameters As ManagementBaseObject, options As Object) As ManagementBaseObject
            Throw New NotSupportedException($"{methodName} is not available through the WMI stand-in.")
        End Function
    End Class

End Namespace

Namespace Stubs

    ''' <summary> This machine's figures in the shape of the WMI classes the instrumentation queries. </summary>
    Friend NotInheritable Class LocalMachine

        ''' <summary> Answers a query: the class's instances, each a property bag. A test may put its own in. </summary>
        Friend Shared Answer As Func(Of String, List(Of Dictionary(Of String, Object))) = AddressOf Query

        Private Shared ReadOnly lastSamples As New Dictionary(Of String, (Time As DateTime, Values As Double()))

        ''' <summary> True for this machine's name, "localhost", ".", a loopback or one of its own addresses. </summary>
        Friend Shared Function IsThisMachine(host As String) As Boolean
            If String.IsNullOrWhiteSpace(host) OrElse host = "." Then Return True
            If host.Equals("localhost", StringComparison.OrdinalIgnoreCase) OrElse host.Equals(Dns.GetHostName(), StringComparison.OrdinalIgnoreCase) OrElse
               host.Equals(Environment.MachineName, StringComparison.OrdinalIgnoreCase) Then Return True
            Dim address As IPAddress = Nothing
            If Not IPAddress.TryParse(host, address) Then Return False
            If IPAddress.IsLoopback(address) Then Return True
            Return NetworkInformation.NetworkInterface.GetAllNetworkInterfaces().Any(
                Function(nic) nic.GetIPProperties().UnicastAddresses.Any(Function(u) u.Address.Equals(address)))
        End Function

        Private Shared Function Query(className As String) As List(Of Dictionary(Of String, Object))
            Select Case className
                Case "Win32_PerfFormattedData_PerfOS_System"
                    Dim disks = File.ReadAllLines("/proc/diskstats").Select(Function(l) l.Split({" "c}, StringSplitOptions.RemoveEmptyEntries)).
                        Where(Function(f) f.Length > 9 AndAlso Directory.Exists("/sys/block/" & f(2))).ToList()
                    Dim rates = PerSecond(className, {disks.Sum(Function(f) CDbl(f(5))) * 512, disks.Sum(Function(f) CDbl(f(9))) * 512})
                    Return New List(Of Dictionary(Of String, Object)) From {New Dictionary(Of String, Object) From {
                        {"SystemUptime", CULng(Math.Floor(Double.Parse(File.ReadAllText("/proc/uptime").Split(" "c)(0), Globalization.CultureInfo.InvariantCulture)))},
                        {"Processes", CUInt(Directory.GetDirectories("/proc").Count(Function(d) Path.GetFileName(d).All(AddressOf Char.IsDigit)))},
                        {"FileReadBytesPerSec", CULng(rates(0))}, {"FileWriteBytesPerSec", CULng(rates(1))}}}
                Case "Win32_PerfFormattedData_Counters_ProcessorInformation"
                    Dim cpu = File.ReadAllLines("/proc/stat")(0).Split({" "c}, StringSplitOptions.RemoveEmptyEntries).Skip(1).Select(Function(v) CDbl(v)).ToArray()
                    Dim total = cpu.Sum(), idle = cpu(3) + If(cpu.Length > 4, cpu(4), 0)
                    Dim busy As Double() = Nothing
                    Dim previous = Sample(className, {total, idle}, busy)
                    Dim percent = If(previous Is Nothing OrElse busy(0) <= 0, 0, 100 * (busy(0) - busy(1)) / busy(0))
                    Dim mhz = File.ReadAllLines("/proc/cpuinfo").Where(Function(l) l.StartsWith("cpu MHz")).
                        Select(Function(l) Double.Parse(l.Split(":"c)(1).Trim(), Globalization.CultureInfo.InvariantCulture)).DefaultIfEmpty(0).Average()
                    Return New List(Of Dictionary(Of String, Object)) From {New Dictionary(Of String, Object) From {
                        {"Name", "_Total"}, {"ProcessorFrequency", CUInt(Math.Round(mhz))}, {"PercentProcessorTime", CULng(Math.Round(percent))}}}
                Case "Win32_PerfFormattedData_Tcpip_NetworkInterface"
                    Dim nics = File.ReadAllLines("/proc/net/dev").Skip(2).Select(Function(l) l.Split(":"c)).
                        Select(Function(p) (Name:=p(0).Trim(), Fields:=p(1).Split({" "c}, StringSplitOptions.RemoveEmptyEntries))).ToList()
                    Dim rates = PerSecond(className, nics.SelectMany(Function(n) {CDbl(n.Fields(0)), CDbl(n.Fields(8))}).ToArray())
                    Return nics.Select(Function(n, i) New Dictionary(Of String, Object) From {
                        {"Name", n.Name}, {"BytesReceivedPersec", CULng(rates(2 * i))}, {"BytesSentPersec", CULng(rates(2 * i + 1))}}).ToList()
                Case "Win32_OperatingSystem"
                    Return New List(Of Dictionary(Of String, Object)) From {New Dictionary(Of String, Object) From {{"Name", Environment.OSVersion.VersionString}}}
                Case Else
                    Return New List(Of Dictionary(Of String, Object))
            End Select
        End Function

        ''' <summary> Stores this sample of counters and returns the previous one (Nothing at first); delta gets the differences. </summary>
        Private Shared Function Sample(key As String, values As Double(), ByRef delta As Double()) As (Time As DateTime, Values As Double())?
            SyncLock lastSamples
                Dim previous As (Time As DateTime, Values As Double()) = Nothing
                Dim found = lastSamples.TryGetValue(key, previous) AndAlso previous.Values.Length = values.Length
                lastSamples(key) = (DateTime.UtcNow, values)
                If Not found Then Return Nothing
                delta = values.Select(Function(v, i) Math.Max(0, v - previous.Values(i))).ToArray()
                Return previous
            End SyncLock
        End Function

        ''' <summary> The counters' rise per second since the last sample of this key (0 at first). </summary>
        Private Shared Function PerSecond(key As String, values As Double()) As Double()
            Dim delta As Double() = Nothing
            Dim previous = Sample(key, values, delta)
            If previous Is Nothing Then Return values.Select(Function(v) 0.0).ToArray()
            Dim seconds = Math.Max(0.001, (DateTime.UtcNow - previous.Value.Time).TotalSeconds)
            Return delta.Select(Function(d) d / seconds).ToArray()
        End Function

    End Class

End Namespace
