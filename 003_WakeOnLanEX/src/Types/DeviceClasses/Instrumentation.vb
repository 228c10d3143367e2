' Collects live performance readings from a device over WMI and can ask the device to shut down
' through the same connection. Initialize queues doInitialize on the thread pool. doInitialize
' builds connection options from the parent Device's network settings, connects the scope, creates
' one searcher per enabled group of readings and then calls Update. Update queues doUpdate, which
' runs the searchers and overwrites the Device* fields that the Friend properties expose, while
' Status tracks progress and failure. Readings and status are not written by either serializer,
' and every background step checks Startup.IsShuttingDown and stops early.
Imports System.Management
Imports System.Threading
Imports FW
Imports FW.ExtensionMethods

Namespace Types.DeviceClasses
	<Newtonsoft.Json.JsonObject(Newtonsoft.Json.MemberSerialization.OptIn)>
	<Xml.Serialization.XmlTypeAttribute("Types.DeviceClasses.Instrumentation")>
	Public Class Instrumentation
		Sub New()
		End Sub

		''' <summary>
		''' Instances used for instrumentation must come from this constructor, since doInitialize
		''' reads Parent's network settings and history.
		''' </summary>
		Sub New(parent As Device)
			_parent = parent
		End Sub

		#Region "(Private) - Members"
		Private _parent As Device

		Private _enabled As Boolean

		Private _showUptime As Boolean = True
		Private _showCpuFrequency As Boolean = True
		Private _showCpuUsage As Boolean = True
		Private _showProcesses As Boolean = True
		Private _showReadIO As Boolean = True
		Private _showWriteIO As Boolean = True
		Private _showNetIn As Boolean = True
		Private _showNetOut As Boolean = True
		Private _nicName As String
		''' <summary>
		''' Derived from NicName in its setter and used by doUpdate for matching.
		''' </summary>
		Private _nicNameFormatted As String

		''' <summary>
		''' Set to Initializing synchronously by Initialize, then moved on by doInitialize.
		''' </summary>
		Private _status As Statuses = Statuses.None
		''' <summary>
		''' Nullable so that having no uptime reading yet is distinct from zero uptime.
		''' </summary>
		Private _deviceUptime As TimeSpan?
		Private _deviceProcesses As Integer
		Private _deviceFileReadBytesSec As String
		Private _deviceFileWriteBytesSec As String
		Private _deviceCpuFrequency As Integer
		Private _deviceCpuUsage As Integer
		Private _deviceNetworkSentPerSec As Integer
		Private _deviceNetworkReceivedPerSec As Integer

		Private connectionOptions As ConnectionOptions
		Private managementScope As ManagementScope

		Private queryWin32FormattedData As SelectQuery
		Private queryProcessorInformation As SelectQuery
		Private queryNetworkInformation As SelectQuery

		''' <summary>
		''' Each searcher stays Nothing unless doInitialize found its group of readings enabled;
		''' doUpdate skips any that are Nothing.
		''' </summary>
		Private objectSearcherWin32FormattedData As ManagementObjectSearcher
		Private objectSearcherProcessorInformation As ManagementObjectSearcher
		Private objectSearcherNetworkInformation As ManagementObjectSearcher

		''' <summary>
		''' Lets RebootDevice run doRebootDevice asynchronously through BeginInvoke and wait on it
		''' with a timeout.
		''' </summary>
		Private Delegate Sub RebootDeviceDelegate()

		#End Region

		#Region "Properties - Public"
		<System.Xml.Serialization.XmlIgnore(), ComponentModel.Browsable(False), Newtonsoft.Json.JsonIgnore()>
		Public ReadOnly Property Parent As Device
			Get
				Return _parent
			End Get
		End Property

		<ComponentModel.Browsable(True), ComponentModel.Category(""), ComponentModel.DefaultValue(False), ComponentModel.Description(""), Newtonsoft.Json.JsonProperty()>
		Public Property Enabled As Boolean
			Get
				Return _enabled
			End Get
			Set(value As Boolean)
				_enabled = value
			End Set
		End Property

		<ComponentModel.Browsable(True), ComponentModel.Category(""), ComponentModel.DefaultValue(True), ComponentModel.Description(""), Newtonsoft.Json.JsonProperty()>
		Public Property ShowUptime As Boolean
			Get
				Return _showUptime
			End Get
			Set(value As Boolean)
				_showUptime = value
			End Set
		End Property

		<ComponentModel.Browsable(True), ComponentModel.Category(""), ComponentModel.DefaultValue(True), ComponentModel.Description(""), Newtonsoft.Json.JsonProperty()>
		Public Property ShowCpuFrequency As Boolean
			Get
				Return _showCpuFrequency
			End Get
			Set(value As Boolean)
				_showCpuFrequency = value
			End Set
		End Property

		<ComponentModel.Browsable(True), ComponentModel.Category(""), ComponentModel.DefaultValue(True), ComponentModel.Description(""), Newtonsoft.Json.JsonProperty()>
		Public Property ShowCpuUsage As Boolean
			Get
				Return _showCpuUsage
			End Get
			Set(value As Boolean)
				_showCpuUsage = value
			End Set
		End Property

		<ComponentModel.Browsable(True), ComponentModel.Category(""), ComponentModel.DefaultValue(True), ComponentModel.Description(""), Newtonsoft.Json.JsonProperty()>
		Public Property ShowProcesses As Boolean
			Get
				Return _showProcesses
			End Get
			Set(value As Boolean)
				_showProcesses = value
			End Set
		End Property

		<ComponentModel.Browsable(True), ComponentModel.Category(""), ComponentModel.DefaultValue(True), ComponentModel.Description(""), Newtonsoft.Json.JsonProperty()>
		Public Property ShowReadIO As Boolean
			Get
				Return _showReadIO
			End Get
			Set(value As Boolean)
				_showReadIO = value
			End Set
		End Property

		<ComponentModel.Browsable(True), ComponentModel.Category(""), ComponentModel.DefaultValue(True), ComponentModel.Description(""), Newtonsoft.Json.JsonProperty()>
		Public Property ShowWriteIO As Boolean
			Get
				Return _showWriteIO
			End Get
			Set(value As Boolean)
				_showWriteIO = value
			End Set
		End Property

		<ComponentModel.Browsable(True), ComponentModel.Category(""), ComponentModel.DefaultValue(True), ComponentModel.Description(""), Newtonsoft.Json.JsonProperty()>
		Public Property ShowNetIn As Boolean
			Get
				Return _showNetIn
			End Get
			Set(value As Boolean)
				_showNetIn = value
			End Set
		End Property

		<ComponentModel.Browsable(True), ComponentModel.Category(""), ComponentModel.DefaultValue(True), ComponentModel.Description(""), Newtonsoft.Json.JsonProperty()>
		Public Property ShowNetOut As Boolean
			Get
				Return _showNetOut
			End Get
			Set(value As Boolean)
				_showNetOut = value
			End Set
		End Property

		<ComponentModel.Browsable(True), ComponentModel.Category(""), ComponentModel.Description(""), ComponentModel.DefaultValue(""), Newtonsoft.Json.JsonProperty()>
		Public Property NicName As String
			Get
				Return _nicName
			End Get
			Set(value As String)
				_nicName = value
				' Maps the name to the form that doUpdate matches on: / becomes _, # becomes /,
				' and parentheses become brackets, so "Net(X) #2" is stored as "Net[X] /2". An
				' empty name is copied unchanged.
				_nicNameFormatted = If(_nicName.IsNotEmpty, _nicName.Replace("/", "_").Replace("#", "/").Replace("(", "[").Replace(")", "]"), _nicName)
			End Set
		End Property

		Friend ReadOnly Property Status As Statuses
			Get
				Return _status
			End Get
		End Property

		Friend ReadOnly Property DeviceUptime As TimeSpan?
			Get
				Return _deviceUptime
			End Get
		End Property

		Friend ReadOnly Property DeviceProcesses As Integer
			Get
				Return _deviceProcesses
			End Get
		End Property

		Friend ReadOnly Property DeviceFileReadBytesSec As String
			Get
				Return _deviceFileReadBytesSec
			End Get
		End Property

		Friend ReadOnly Property DeviceFileWriteBytesSec As String
			Get
				Return _deviceFileWriteBytesSec
			End Get
		End Property

		Friend ReadOnly Property DeviceCpuFrequency As Integer
			Get
				Return _deviceCpuFrequency
			End Get
		End Property

		Friend ReadOnly Property DeviceCpuUsage As Integer
			Get
				Return _deviceCpuUsage
			End Get
		End Property

		Friend ReadOnly Property DeviceNetworkSentPerSec As Integer
			Get
				Return _deviceNetworkSentPerSec
			End Get
		End Property

		Friend ReadOnly Property DeviceNetworkReceivedPerSec As Integer
			Get
				Return _deviceNetworkReceivedPerSec
			End Get
		End Property

		#End Region

		#Region "Enum"
		<ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)>
		Public Enum Statuses
			None
			Initializing
			Instrumenting
			ErrorUnauthorised
			[Error]
		End Enum

		#End Region

		#Region "Functions"
		Friend Sub Initialize()
			' A connected scope means initialization already succeeded, so repeat calls do
			' nothing. Searchers are therefore built only on the first successful run, and Show
			' flags turned on later get no searcher.
			If Not managementScope Is Nothing AndAlso managementScope.IsConnected Then Return

			_status = Statuses.Initializing

			' The connection and first reading run on a pool thread, so the caller returns at once
			' with Status at Initializing.
			ThreadPool.QueueUserWorkItem(AddressOf doInitialize)
		End Sub

		<DebuggerStepThrough()>
		Private Sub doInitialize(ByVal state As Object)
			If Startup.IsShuttingDown Then Return

			connectionOptions = New ConnectionOptions() With {
				.EnablePrivileges = True
			}

			If (Parent.Network.IP.ToLower <> "localhost" AndAlso Parent.Network.IP.ToLower <> "127.0.0.1" AndAlso Parent.Network.Username IsNot Nothing AndAlso Parent.Network.Username.Length > 0) Then
				connectionOptions.Authority = "ntlmdomain:DOMAIN"
				connectionOptions.Username = Parent.Network.Username.ToUnsecureString()
				connectionOptions.Password = Parent.Network.Password.ToUnsecureString()
			End If

			Try
				' The scope targets the root\CIMV2 namespace on the device's IP; a failure is
				' logged as Fatal and Status becomes Error.
				managementScope = New ManagementScope($"\\{_parent.Network.IP}\root\CIMV2", connectionOptions)
			Catch ex As Exception
				_parent.History.AddItem($"Error during ManagementScope instantiation: {ex.Message}", History.Severities.Fatal)

				_status = Statuses.Error

				Return
			End Try

			If Startup.IsShuttingDown Then Return

			Try
				' Failures are sorted by type: access denied sets ErrorUnauthorised silently, a
				' COM error is logged as a Warning, and anything else as Fatal. In each case
				' initialization stops with no searchers built.
				managementScope.Connect()
			Catch ex As UnauthorizedAccessException
				_status = Statuses.ErrorUnauthorised

				Return
			Catch ex As System.Runtime.InteropServices.COMException
				_parent.History.AddItem($"Instrumentation may not be available for (non-Windows?) remote device. Check user/pass. Error: {ex.Message}", History.Severities.Warning)

				_status = Statuses.Error

				Return
			Catch ex As Exception
				_parent.History.AddItem($"Error during ManagementScope.Connect: {ex.Message}", History.Severities.Fatal)

				_status = Statuses.Error

				Return
			End Try

			If Startup.IsShuttingDown Then Return

			' Uptime, processes and file I/O share one system class, so any of those four flags
			' creates its searcher.
			If _showUptime OrElse _showProcesses OrElse _showReadIO OrElse _showWriteIO Then
				queryWin32FormattedData = New SelectQuery("Win32_PerfFormattedData_PerfOS_System")
				objectSearcherWin32FormattedData = New ManagementObjectSearcher(managementScope, queryWin32FormattedData)
			End If

			If _showCpuFrequency OrElse _showCpuUsage Then
				queryProcessorInformation = New SelectQuery("Win32_PerfFormattedData_Counters_ProcessorInformation")
				objectSearcherProcessorInformation = New ManagementObjectSearcher(managementScope, queryProcessorInformation)
			End If

			If _showNetIn OrElse _showNetOut Then
				' Network readings also need a NIC name to match; without one, no network searcher
				' is made even when ShowNetIn or ShowNetOut is set.
				If _nicName.IsNotEmpty Then
					queryNetworkInformation = New SelectQuery("Win32_PerfFormattedData_Tcpip_NetworkInterface")
					objectSearcherNetworkInformation = New ManagementObjectSearcher(managementScope, queryNetworkInformation)
				End If
			End If

			If Startup.IsShuttingDown Then Return

			' Instrumenting is set before the first Update so callers see the connected state
			' while readings arrive.
			_status = Statuses.Instrumenting

			Update
		End Sub

		Private Sub Dispose()
			If managementScope Is Nothing OrElse Not managementScope.IsConnected Then Return

			Return
		End Sub

		Friend Sub Update()
			If Startup.IsShuttingDown Then Return

			' With no searcher built, as after a failed initialize or with every group disabled,
			' there is nothing to query and no work is queued.
			If objectSearcherWin32FormattedData Is Nothing AndAlso objectSearcherProcessorInformation Is Nothing AndAlso objectSearcherNetworkInformation Is Nothing Then Return

			ThreadPool.QueueUserWorkItem(AddressOf doUpdate)
		End Sub

		Private Sub doUpdate(ByVal state As Object)
			If Startup.IsShuttingDown Then Return

			Dim objects As ManagementObjectCollection = Nothing

			If Not objectSearcherWin32FormattedData Is Nothing Then
				Try
					' A failed query, or Nothing from Get, ends the whole pass, so processor and
					' network readings are also skipped for this round.
					objects = objectSearcherWin32FormattedData.Get()
					If objects Is Nothing Then
						Return
					End If
				Catch ex As Exception
					Return
				End Try

				For Each objItem As ManagementObject In objects
					If Startup.IsShuttingDown Then Return

					' A failing property read is swallowed per item, leaving that field and the
					' ones read after it at their previous values.
					Try
						If _showUptime Then
							Dim uptimeInSeconds As ULong = CULng(objItem("SystemUptime"))

							' SystemUptime is in seconds: 90061 becomes 1 day, 1 hour, 1 minute
							' and 1 second.
							_deviceUptime = TimeSpan.FromSeconds(uptimeInSeconds)
						End If

						If _showProcesses Then
							_deviceProcesses = CInt(objItem("Processes"))
						End If

						If _showReadIO Then
							Dim fileReadBytesPerSec As Long = CLng(objItem("FileReadBytesPerSec"))

							' Positive rates are formatted by the FW size helper with the template
							' %size% %unit%/s and "bytes" shortened to "B"; zero or less gives
							' "0".
							_deviceFileReadBytesSec = If(fileReadBytesPerSec > 0, fileReadBytesPerSec.ToFormattedFilesizeMBMax(Nothing, "%size% %unit%/s").Replace("bytes", "B"), "0")
						End If

						If _showWriteIO Then
							Dim fileWriteBytesPerSec As Long = CLng(objItem("FileWriteBytesPerSec"))

							_deviceFileWriteBytesSec = If(fileWriteBytesPerSec > 0, fileWriteBytesPerSec.ToFormattedFilesizeMBMax(Nothing, "%size% %unit%/s").Replace("bytes", "B"), "0")
						End If
					Catch ex As Exception
					End Try

					objItem.Dispose()
				Next

				objects.Dispose()
				objects = Nothing
			End If

			If Not objectSearcherProcessorInformation Is Nothing Then
				Try
					objects = objectSearcherProcessorInformation.Get()

					' Every returned instance overwrites the same two fields, so the last one
					' enumerated supplies the reading. Any error ends this block, but the network
					' block still runs.
					For Each objItem As ManagementObject In objects
						If Startup.IsShuttingDown Then Return

						_deviceCpuFrequency = CInt(objItem("ProcessorFrequency"))
						_deviceCpuUsage = CInt(objItem("PercentProcessorTime"))

						objItem.Dispose()
					Next
				Catch ex As Exception
				Finally
					objects?.Dispose()
					objects = Nothing
				End Try
			End If

			If Not objectSearcherNetworkInformation Is Nothing Then
				Try
					objects = objectSearcherNetworkInformation.Get()

					For Each objItem As ManagementObject In objects
						If Startup.IsShuttingDown Then Return

						' Only the instance whose text contains the formatted NIC name updates the
						' network fields; with no match they keep their previous values.
						If objItem.ToString.Contains(_nicNameFormatted) Then
							_deviceNetworkSentPerSec = CInt(objItem("BytesSentPersec"))
							_deviceNetworkReceivedPerSec = CInt(objItem("BytesReceivedPersec"))
						End If

						objItem.Dispose()
					Next
				Catch ex As Exception
				Finally
					objects?.Dispose()
					objects = Nothing
				End Try
			End If
		End Sub

		Friend Sub RebootDevice()
			Dim deviceRebootDelegate As New RebootDeviceDelegate(AddressOf doRebootDevice)

			' Blocks the caller for at most 6000 ms while the shutdown request runs, then returns
			' whether or not it has finished.
			deviceRebootDelegate.BeginInvoke(Nothing, Nothing).AsyncWaitHandle.WaitOne(6000, False)
		End Sub

		Private Sub doRebootDevice()
			If Startup.IsShuttingDown Then Return

			' The shutdown privilege is enabled on the local process before the remote call is
			' made.
			FW.Win32.AdvApi32.SetPrivilege("SeShutdownPrivilege", True)

			' Without a scope from Initialize there is no connection to send the request through.
			If managementScope Is Nothing Then Return

			Dim Query As New SelectQuery("Win32_OperatingSystem")
			Dim Searcher As New ManagementObjectSearcher(Me.managementScope, Query)

			For Each Obj As ManagementObject In Searcher.Get
				If Startup.IsShuttingDown Then Return

				Dim Params As ManagementBaseObject = Obj.GetMethodParameters("Win32Shutdown")

				Params("Flags") = 2 ' See Win32_OperatingSystem documentation for more flags!

				' Win32Shutdown is invoked on each operating-system instance the query returns.
				Obj.InvokeMethod("Win32Shutdown", Params, Nothing)
			Next
		End Sub
		#End Region
	End Class
End Namespace
