Option Explicit On
Imports System.Xml.Serialization
Imports FW.ExtensionMethods
Imports FW.Network

<XmlType("WoLEX.Startup")> Public NotInheritable Class Startup

#Region " Members & Properties "

#Region " Members & Properties: App "
	Private Shared WithEvents _app As FW.AppFramework.App
	Private Shared _AppReleaseDate As Date = New Date(2022, 9, 10)
	''' <summary>
	''' Gets the main application.
	''' </summary>
	''' <value>The main <see cref="_app"/> application.</value>
	Friend Shared ReadOnly Property App As FW.AppFramework.App
		Get
			Return Startup._app
		End Get
	End Property

#End Region

	Public Shared ReadOnly Property AppReleaseDate As Date
		Get
			Return Startup._AppReleaseDate
		End Get
	End Property

	''' <summary>
	''' Friend so that code outside this class can set the flag that IsShuttingDown reports.
	''' </summary>
	Friend Shared _isShuttingDown As Boolean
	''' <summary>
	''' Returns True if the application is shutting down, otherwise False.
	''' </summary>
	''' <value>
	''' True if the application is shutting down, otherwise False.
	''' </value>
	''' <remarks>
	''' <see cref="IsShuttingDown"/> is set to True within the <c>App_Closing</c> event handler.
	''' </remarks>
	Public Shared ReadOnly Property IsShuttingDown As Boolean
		Get
			Return Startup._isShuttingDown
		End Get
	End Property

#End Region

#Region " Private App Methods "
	Private Shared Sub _app_AppPathsSetup(ByVal sender As Object, ByVal e As FW.AppFramework.App.AppPathsSetupEventArgs) Handles _app.AppPathsSetup

		'Remove all paths that are not in use by WoLEX.Lite.
		App.Locations.File.Custom.Remove("Columns")
		' Keys are removed before being added again below so that the Add calls do not meet an
		' existing key.
		App.Locations.File.Custom.Remove("AddressBook")
		App.Locations.File.Custom.Remove("CustomActions")
		App.Locations.File.Custom.Remove("TheWord")
		App.Locations.Path.Custom.Remove("AppData-AddressBooks")
		'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

		'Add the replaced path.
		App.Locations.Path.Custom.Add("AppData-AddressBooks", IO.Path.Combine(App.Locations.Path.ApplicationData, "AddressBooks"))
		''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

		'Setup data files.
		App.Locations.File.Custom.Add("Columns", IO.Path.Combine(App.Locations.Path.ApplicationData, "Columns.jso"))
		' Depends on the AppData-AddressBooks path added just above, so that Add must come first.
		App.Locations.File.Custom.Add("AddressBook", IO.Path.Combine(App.Locations.Path.Custom("AppData-AddressBooks"), "Main.jso"))
		App.Locations.File.Custom.Add("CustomActions", IO.Path.Combine(App.Locations.Path.ApplicationData, "CustomActions.jso"))
		App.Locations.File.Custom.Add("TheWord", IO.Path.Combine(App.Locations.Path.ApplicationData, "TheWord.jso"))
		''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

		Setup_BackupRestore()

	End Sub
	
	''' <summary>
	''' When the user double-clicks an open in Systray.
	''' </summary>
	Private Shared Sub _app_Systray_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles _app.Systray_DoubleClick
		
		'Toggle the window's visiblity.
		App.Systray.ToggleWindow(-16, -39)
		' Once the window is shown, the last address-book column is resized to fill the remaining
		' width.
		If (Not App.Systray.IsMainWindowInSystray) Then Common.Forms.Main.lvwAddressBook.SetLastColumnSize(FW.Forms.Controls.ListView.ColumnSizeFlag.Fill, 0)
		
	End Sub
#End Region

	''' <summary>
	''' The main entry point of the application.
	''' </summary>
	Public Shared Sub Main(ByVal args As String())

		'Setup AppCore.
		_app = New FW.AppFramework.App(Application.ProductName, "GARVIRIO_WOLEX", args, Nothing, Nothing, Nothing, Nothing, "WoLEX3")
		If App.State.ShouldExit() Then Exit Sub

		'Override a few things prior to initializing the App.
		App.Settings.Application.EnablePlugins = FW.AppFramework.Settings.ApplicationSettings.PluginMode.DllsAndXml
		App.Settings.Application.EnableTheming = True

		'Initialize plugin host and settings.
		Common.Plugins._host = New Plugins.PluginHost(App)
		' Initialize needs the plugin host, so the host is assigned to Common.Plugins._host first.
		Common.Settings.Main = App.Initialize(Of Types.Settings)(Common.Plugins.Host)

		'Override update settings.
		App.Updates.ApplicationId = "wakeonlanex"
		App.Updates.DownloadedFileName = "Wake On LAN Ex.exe"
		App.Updates.Options = FW.AppFramework.Updates.UpdateChecker.CheckOptions.MenuItem
		App.Updates.DownloadedFileType = FW.AppFramework.Updates.UpdateChecker.DownloadFileType.BinaryExecutable

		'Configure.
		Setup_Locations()
		Setup_Systray()
		' Relies on the AppData-AddressBooks path registered in _app_AppPathsSetup, and creates
		' the folder when it is missing.
		If Not App.Locations.Path.Custom("AppData-AddressBooks").DirectoryExistsOnDisk().Item1 Then App.Locations.Path.Custom("AppData-AddressBooks").CreateDirectory()

		'Create import/export pool.
		Core.ImportExport.Pools.Initialize()

		'Initialize main application form.
		Common.Forms.Main = New Forms.Main
		
		'Initialise plugin system.
		Common.Plugins.Initialize()

		'Remove unwanted functions based on current edition.
		Common.Settings.RemoveFeaturesNotAvailableWithinEdition()

		Core.Actions.Load()
		' The instrument pool (Instruments.jso) that the Instrumentation windows list.
		Core.Instrumentation.Load()

		'Setup About and load actions.
		Setup_About()

		'Scan for address books.
		Core.AddressBooks.Scan()

		'Handle the app parameters.
		If (Not HandleParameters()) Then App.Run(Common.Forms.Main, FW.AppFramework.AppForms.RegisterFormOptions.AllForms)

		'Dispose of plugin system.
		Common.Plugins.Dispose()

		'Exit -> dispose AppCore.
		App.Dispose()
	End Sub

	''' <summary>
	''' Handles the supplied parameters.
	''' </summary>
	''' <returns><c>true</c> if the application should be closed, otherwise <c>false</c>.</returns>
	Private Shared Function HandleParameters() As Boolean

		' With no switched and no unswitched parameters, return False so Main opens the main form.
		If (App.Parameters.List.Count = 0 AndAlso
		   App.Parameters.UnswitchedList.Count() = 0) Then
			Return False
		End If

		Dim appShouldClose As Boolean

		'If there are 4 unswitched parameters it is called from Startup Items.
		If (App.Parameters.UnswitchedList.Count() = 4) Then appShouldClose = HandleParameters_TempMac()

		'If a macfile parameter was supplied, wake up devices in macfile.
		If (App.Parameters.HasValue("macfile")) Then appShouldClose = HandleParameters_MacFile()

		If (App.Parameters.Contains({"wakeup", "logoff", "restart", "shutdown"})) Then appShouldClose = HandleParameters_Action()

		'If the parameter showgui is supplied, ensure the application remains open after the parameters have been handled.
		If (App.Parameters.Contains("showgui") = True) Then appShouldClose = False

		Return appShouldClose

	End Function

	''' <summary>
	''' Handles temp-mac parameters.
	''' </summary>
	''' <returns><c>true</c> if the application should be closed, otherwise <c>false</c>.</returns>
	Private Shared Function HandleParameters_TempMac() As Boolean
		'      /temp-mac="{MAC Address XX:XX:XX:XX:XX:XX}" /temp-mac-ip="{IP Address 192.168.0.1}" /temp-mac-mask={Mask| 255.255.255.255 }" /temp-mac-port={Port| 9 }
		If (App.Parameters.UnswitchedList.Count() <> 4) Then Return False

		Dim macAddress As String = App.Parameters.GetParameter(0)
		Dim ip As String = App.Parameters.GetParameter(1)
		Dim mask As String = App.Parameters.GetParameter(2)
		' CInt throws on a non-numeric port, and nothing in this function catches it.
		Dim port As Integer = CInt(App.Parameters.GetParameter(3))

		' True only when the magic packet reports Success, so a failed send keeps the app open.
		Return (New MagicPacket.Device(macAddress) With {
		.Host = ip,
		.Port = port
		}).WakeUp(Nothing).Status = MagicPacket.Status.Success

	End Function

	''' <summary>
	''' Handles Action parameters for WoLEX.Pro or Enterprise.
	''' </summary>
	''' <returns><c>true</c> if the application should be closed, otherwise <c>false</c>.</returns>
	Private Shared Function HandleParameters_Action() As Boolean

		Dim result As Boolean

		' The named devices are looked up in the book the window would show.
		If Core.AddressBooks.Active Is Nothing Then Core.AddressBooks.Active = If(Core.AddressBooks.GetAddressBookByGuid(Common.Settings.Main.AddressBooks.LastSelected), Core.AddressBooks.List(0))

		' Each parameter that is present overwrites result, so when several are given, the last
		' one handled decides.
		If (App.Parameters.HasValue("wakeup")) Then result = PerformAction(Enumerations.ActionType.WakeUp, App.Parameters.GetValue("wakeup", ""))
		If (App.Parameters.HasValue("logoff")) Then result = PerformAction(Enumerations.ActionType.LogOff, App.Parameters.GetValue("logoff", ""))
		If (App.Parameters.HasValue("restart")) Then result = PerformAction(Enumerations.ActionType.Restart, App.Parameters.GetValue("restart", ""))
		If (App.Parameters.HasValue("shutdown")) Then result = PerformAction(Enumerations.ActionType.Shutdown, App.Parameters.GetValue("shutdown", ""))

		Return result

	End Function

	''' <summary>
	''' Handles the supplied macfile parameter.
	''' </summary>
	''' <returns><c>true</c> if the application should be closed, otherwise <c>false</c>.</returns>
	Private Shared Function HandleParameters_MacFile() As Boolean

		'Return if MacFile is not available.
		If (Common.Features.MacFile = False) Then Return False

		'Get the MacFile path.
		Dim macFilePath As String = App.Parameters.GetValue("macfile")
		If (macFilePath.ExistsOnDisk().Item1 = False) Then Return False

		Dim nameIndex As Integer = -1
		Dim macIdIndex As Integer = -1
		Dim ipIndex As Integer = -1
		Dim portIndex As Integer = -1
		Dim totalSendsIndex As Integer = -1

		Dim devices As New List(Of Types.Device)

		'action=wakeup&macfile="C:\\macfile.txt"


		'      {header}

		'      unknown,1a:2b:3c:4d:5e:6f,192.168.0.1
		'      "unknown","1a:2b:3c:4d:5e:6f","192.168.0.1"
		'      unknown|1a:2b:3c:4d:5e:6f|192.168.0.1

		App.Parameters.GetValue("action")

		'Parse the contents of the macfile.
		Try
			Using sr As IO.TextReader = IO.File.OpenText(macFilePath)

				'Get the first line (header) that contains something, either , " or |.
				Dim line As String = ""
				' Skips blank lines, lines starting with # and lines without a comma. If the file
				' ends first, return False.
				Do
					line = sr.ReadLine()
					If (line Is Nothing) Then Return False
				Loop Until (Not line.IsEmpty(True)) AndAlso (Not line.StartsWith("#", StringComparison.OrdinalIgnoreCase)) AndAlso (line.Contains(","))

				Dim columns As String() = line.Split(CChar(","))
				If (columns.IsEmpty()) Then Return False

				'Determine the column number (-1 or >=0) of each column.
				Dim counter As Integer

				For Each column As String In columns

					' Header cells are only lowercased, not trimmed, so a cell must read exactly
					' name, mac, ip, port or totalsends to be mapped.
					Select Case column.ToLower()

						Case "name" : nameIndex = counter
						Case "mac" : macIdIndex = counter
						Case "ip" : ipIndex = counter
						Case "port" : portIndex = counter
						Case "mask"
						Case "totalsends" : totalSendsIndex = counter
						Case "secureonpassword"
						Case "action"
					End Select

					counter += 1
				Next

				'   '      Name, MAC Address,         IP Address,   Mask,              Port, SendCount,         SecureOn Password
				'unknown, 1a:2b:3c:4d:5e:6f,        192.168.0.1,            , 255.255.255.255,    , 9,                                        , 9
				Do While (sr.Peek() <> -1)

					Dim row As String = sr.ReadLine()
					If (row.IsEmpty(True)) OrElse (row.StartsWith("#", StringComparison.OrdinalIgnoreCase)) OrElse (Not row.Contains(",")) Then Continue Do

					Dim cells As String() = row.Split(CChar(","))
					If (cells.IsEmpty()) Then Continue Do

					Dim device As New Types.Device

					' name, mac and ip are indexed without a -1 check. A header missing one of
					' them throws, and the Catch returns False.
					device.General.Name = cells(nameIndex)
					device.Network.MacID = cells(macIdIndex)
					device.Network.IP = cells(ipIndex)
					' Port and TotalSends are optional columns and keep the Device defaults when
					' absent.
					If (portIndex > -1) Then device.Network.Port = CInt(cells(portIndex))
					If (totalSendsIndex > -1) Then device.Network.TotalSends = CInt(cells(totalSendsIndex))

					devices.Add(device)

				Loop

				' A file with a header but no usable rows returns False, so the main form opens.
				If (devices.Count = 0) Then Return False

				'Wake up listed devices.
				For Each dv As Types.Device In devices
					Dim f = New MagicPacket.Device(dv.Network.MacID) With {.Host = dv.Network.IP, .Port = dv.Network.Port, .TotalSends = dv.Network.TotalSends}
					f.WakeUp(Nothing)
				Next
				'      {Power Action Parameters}
				'      /wakeup="{Device Names}"
				'      /logoff="{Device Names}"
				'      /restart="{Device Names}"
				'      /shutdown="{Device Names}"
			End Using
		Catch ex As Exception
			' Any read or parse failure returns False, so the main form opens instead of closing.
			Return False
		End Try

		Return True

	End Function

	Private Shared Function PerformAction(ByVal action As Enumerations.ActionType, ByVal devices As String) As Boolean

		' Only the first character of the separator is used. For example, /separator=";|" splits
		' on ';', and the default is ','.
		Dim actionSplit As String = App.Parameters.GetValue("separator", ",")
		Dim splitChr = CChar(If(actionSplit.Length > 1, actionSplit.Substring(0, 1), actionSplit))

		Dim chars = devices.Split(splitChr)
		If (chars.Length = 0) Then Return False

		Dim flag As Boolean

		For Each s As String In chars
			Dim dv = Core.Devices.GetDeviceByName(s)
			' Names that match no device are skipped. For example, "PC1,PC2" where only PC2 exists
			' still returns True.
			If (dv Is Nothing) Then Continue For

			Select Case action
				Case Enumerations.ActionType.WakeUp
					flag = True
					' Waited for on a pool thread, so the packet is sent before the app closes.
					Task.Run(Function() Core.Actions.SendWakeUp(dv)).Wait()
				' LogOff, Restart and Shutdown all go through ExecuteShutdownCmd with the action
				' passed on.
				Case Else
					flag = True
					Core.Actions.ExecuteShutdownCmd(dv, action)
			End Select

		Next
		' True only if at least one name resolved to a device.
		Return flag

	End Function
	
#Region " Setup:  System "
	Private Shared Sub Setup_About()

		App.Settings.About.Title = App.Settings.Application.Name
		App.Settings.About.ReleaseDate = AppReleaseDate

		App.Settings.About.AddLink("WoLEX Website", App.Locations.Web.Custom("WoLEX").ToString, "Visit the WoLEX website...")
		App.Settings.About.AddLink("WoLEX Support", App.Locations.Web.Custom("WoLEX-Support").ToString, "Visit the WoLEX support area...")
		App.Settings.About.AddLink("WoLEX Tracker", App.Locations.Web.Custom("WoLEX-Tracker").ToString, "Visit the WoLEX bug and development tracker...")
		App.Settings.About.AddLink("Author's Software 1", "https://www.vendor.example/", "Visit the author's software (site 1)...")
		App.Settings.About.AddLink("Author's Software 2", "https://software.author.example/", "Visit the author's software (site 2)...")
		App.Settings.About.AddLink("Author's Website", "https://author.example/", "Visit the author's website...")

		' Editions other than these three leave ScrollText unchanged.
		Select Case Common.Features.Edition
			Case Common.Features.Editions.Free
				App.Settings.About.ScrollText = String.Format("Thank you for trying WoLEX!{0}{1}Please consider supporting the author by purchasing a license - your support will help more than you can imagine!", vbNewLine, vbNewLine)
			Case Common.Features.Editions.Home
				App.Settings.About.ScrollText = String.Format("Thank you for purchasing the Home Edition of WoLEX!{0}{1}You can use this version at home.", vbNewLine, vbNewLine)
			Case Common.Features.Editions.Enterprise
				App.Settings.About.ScrollText = String.Format("Thank you for purchasing the Enterprise Edition of WoLEX!{0}{1}You can use this version both at home and work.", vbNewLine, vbNewLine)
		End Select

	End Sub

	Private Shared Sub Setup_Locations()

		'-------------------------'
		'- Add Extra Path Files -'
		'-------------------------'
		App.Locations.Path.Custom.Add("Windows", Environment.GetFolderPath(Environment.SpecialFolder.System))
		'------------------------'
		'- Add Extra File Files -'
		'------------------------'
		App.Locations.File.Custom.Add("App-AutoDiscovery", IO.Path.Combine(App.Locations.Path.Application, "AutoDiscovery.jso"))
		App.Locations.File.Custom.Add("AppData-Instruments", IO.Path.Combine(App.Locations.Path.ApplicationData, "Instruments.jso"))
		App.Locations.File.Custom.Add("Help", IO.Path.Combine(App.Locations.Path.Application, "Wake On Lan EX.txt"))
		App.Locations.File.Custom.Add("Tool-Shutdown", IO.Path.Combine(App.Locations.Path.Custom("Windows"), "Shutdown.exe"))
		App.Locations.File.Custom.Add("Tool-NetCmd", IO.Path.Combine(App.Locations.Path.Custom("Windows"), "Net.exe"))

		'----------------------'
		'- Add Extra URI Web -'
		'----------------------'
		App.Locations.Web.Custom.Add("WoLEX", "http://vendor.example/wake-on-lan-ex".ToUri(True, UriKind.RelativeOrAbsolute))
		App.Locations.Web.Custom.Add("WoLEX-Support", "https://www.reddit.com/r/WoLEX/".ToUri(True, UriKind.RelativeOrAbsolute))
		App.Locations.Web.Custom.Add("WoLEX-Purchase", "http://vendor.example/wake-on-lan-ex/purchase".ToUri(True, UriKind.RelativeOrAbsolute))
		App.Locations.Web.Custom.Add("WoLEX-Tracker", "http://tracker.author.example/set_project.php?project_id=3".ToUri(True, UriKind.RelativeOrAbsolute))

	End Sub

	Friend Shared Sub Setup_BackupRestore()

		' Clearing first means a repeat call rebuilds the list without adding duplicates.
		App.Settings.BackupRestore.Locations.Clear()

		' An address-book folder with no files is not offered for backup, and a missing folder is
		' only logged.
		If (App.Locations.Path.Custom("AppData-AddressBooks").DirectoryExistsOnDisk().Item1) Then
			If (FW.IO.Directory.GetFileCount(App.Locations.Path.Custom("AppData-AddressBooks")) > 0) Then
				App.Settings.BackupRestore.Locations.Add(
					New FW.AppFramework.Settings.BackupRestoreSettings.LocationPath(
						"Settings", My.Resources.book_options, If(Common.Features.MultipleAddressBooks, "Address Books", "Address Book"), If(Common.Features.MultipleAddressBooks, "All address books.", "Main address book."),
						New String() {App.Locations.Path.Custom("AppData-AddressBooks")}
					)
				)
			End If
		Else
			App.Logging.Add(
				String.Format("The AppData-AddressBooks location does not exist: {0}",
				App.Locations.Path.Custom("AppData-AddressBooks")),
				FW.AppFramework.Logging.LogLevel.ErrorFriendly, "Startup.Setup_BackupRestore"
			)
		End If

		' Each file is offered for backup only when it exists on disk at the time of the call.
		If (App.Locations.File.Settings.ExistsOnDisk().Item1) Then
			App.Settings.BackupRestore.Locations.Add(
				New FW.AppFramework.Settings.BackupRestoreSettings.LocationFile(
					"Settings", My.Resources.clipboard_checks, "Settings", "Main application settings.",
					New String() {App.Locations.File.Settings}
				)
			)
		End If

		If (App.Locations.File.System.ExistsOnDisk().Item1) Then
			App.Settings.BackupRestore.Locations.Add(
				New FW.AppFramework.Settings.BackupRestoreSettings.LocationFile(
					"Settings", My.Resources.gearwheel, "System", "General application settings.",
					New String() {App.Locations.File.System}
				)
			)
		End If

		If (App.Locations.File.Statistics.ExistsOnDisk().Item1) Then
			App.Settings.BackupRestore.Locations.Add(
				New FW.AppFramework.Settings.BackupRestoreSettings.LocationFile(
					"Settings", My.Resources.spreadsheet_chart, "Statistics", "General application statistics.",
					New String() {App.Locations.File.Statistics}
				)
			)
		End If

		If (App.Locations.File.Custom("CustomActions").ExistsOnDisk().Item1) Then
			App.Settings.BackupRestore.Locations.Add(
				New FW.AppFramework.Settings.BackupRestoreSettings.LocationFile(
					"Settings", My.Resources.gearwheels, "Custom Actions", "Custom actions.",
					New String() {App.Locations.File.Custom("CustomActions")}
				)
			)
		End If

		' Plugins and Themes are listed only when their folders hold at least one file.
		If (FW.IO.Directory.GetFileCount(App.Locations.Path.Plugins) > 0) Then
			App.Settings.BackupRestore.Locations.Add(
				New FW.AppFramework.Settings.BackupRestoreSettings.LocationPath(
					"Settings", My.Resources.pieces, "Plugins", "Any installed plugins.",
					New String() {App.Locations.Path.Plugins}
				)
			)
		End If

		If (FW.IO.Directory.GetFileCount(App.Locations.Path.Themes) > 0) Then
			App.Settings.BackupRestore.Locations.Add(
				New FW.AppFramework.Settings.BackupRestoreSettings.LocationPath(
					"Settings", My.Resources.skin_tiger, "Themes", "Any installed themes.",
					New String() {App.Locations.Path.Themes}
				)
			)
		End If

	End Sub
	Private Shared Sub Setup_Systray()

		Systray.Setup(App)

	End Sub

#End Region

End Class

''' <summary>
''' Holds the tray context menu. Setup must run before App or the menu handlers are used, because
''' both read shared state set there.
''' </summary>
<XmlType("WoLEX.Systray")> Friend Class Systray

#Region " Members "

	Private Shared _app As FW.AppFramework.App
	Friend Shared ReadOnly Property App As FW.AppFramework.App
		Get
			Return _app
		End Get
	End Property

	Private Shared WithEvents ctxSystray As ContextMenuStrip
	Friend Shared WithEvents ctxSystray_ToggleWindow, ctxSystray_Exit As ToolStripMenuItem

#End Region

	Friend Shared Sub Setup(ByVal appCore As FW.AppFramework.App)

		'Set appCore.
		_app = appCore

		'Create ContextMenuStrip control and items.
		ctxSystray = New ContextMenuStrip
		ctxSystray_ToggleWindow = New ToolStripMenuItem("&Toggle Window", My.Resources.window)
		ctxSystray_Exit = New ToolStripMenuItem("E&xit", My.Resources._exit)

		ctxSystray.Items.AddRange(New ToolStripItem() {ctxSystray_ToggleWindow, New ToolStripSeparator, ctxSystray_Exit})

		'Configure Systray.
		App.Systray.Text = "WoLEX"
		App.Systray.Image = My.Resources.WoLEX_Logo_16
		App.Systray.Enabled = True
		App.Systray.ContextMenuStrip = ctxSystray

	End Sub

#Region " ContextMenu "

	''' <summary>
	''' Toggle main window.
	''' </summary>
	Private Shared Sub ctxSystray_ToggleWindow_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ctxSystray_ToggleWindow.Click

		If (Not Startup.App.Systray.IsMainWindowInSystray AndAlso Common.Forms.Main.WindowState = FormWindowState.Minimized) Then
			Startup.App.Systray.ToggleWindow(-16, -39)
		Else
			Startup.App.Systray.ToggleWindow(-16, -39)
		End If

		' Same column refit as the tray double-click, applied only when the window is shown.
		If (Not Startup.App.Systray.IsMainWindowInSystray) Then Common.Forms.Main.lvwAddressBook.SetLastColumnSize(FW.Forms.Controls.ListView.ColumnSizeFlag.Fill, 0)

	End Sub

	''' <summary>
	''' Exit application.
	''' </summary>
	Private Shared Sub ctxSystray_Exit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ctxSystray_Exit.Click

		' Exit goes through the main form's Close, so that form's closing handlers run.
		Common.Forms.Main.Close()

	End Sub

#End Region

End Class
