Imports System.IO
Imports System.Reflection
Imports WakeOnLanEX
Imports WakeOnLanEX.Enumerations
Imports WakeOnLanEX.Types
Imports Xunit
Imports Pinger = WakeOnLanEX.Network.Ping

''' <summary>
''' WoLEX: ping and device status (ChangeStatus, the popup) and the selected device's commands. Pings go to 127.0.0.1 only.
''' </summary>
<Collection("WoLEX")>
Public Class WoLStatusTests
    Implements IDisposable

    ''' <summary>
    ''' Each test instance gets its own uniquely named temp folder, created in the constructor and
    ''' deleted recursively in Dispose.
    ''' </summary>
    Private ReadOnly _folder As String = Path.Combine(Path.GetTempPath(), "wolstatus-" & Guid.NewGuid().ToString("N"))
    ''' <summary>
    ''' Field initializers run before the constructor body, so this snapshot holds the global state
    ''' as it was before the constructor replaces it; Dispose restores each entry by the same index
    ''' (0 app, 1 settings, 2 main form, 3 active book).
    ''' </summary>
    Private ReadOnly _previous As Object() = {AppProperty.GetValue(Nothing), Common.Settings.Main, Common.Forms.Main, Core.AddressBooks.Active}
    Private ReadOnly _settings As New Settings
    Private ReadOnly _main As Forms.Main
    Private ReadOnly _book As New AddressBook

    Private Shared ReadOnly Property AppProperty As PropertyInfo
        Get
            ' Reads a non-public static property of Startup by reflection, both to save its value
            ' in _previous(0) and to put it back in Dispose.
            Return GetType(Startup).GetProperty("_app", BindingFlags.NonPublic Or BindingFlags.Static)
        End Get
    End Property

    ''' <summary>
    ''' Installs this test's settings globally before creating the main form, then gives the address
    ''' book list the three column names that StatusText and the status column lookups depend on.
    ''' </summary>
    Public Sub New()
        Directory.CreateDirectory(_folder)
        Common.Settings.Main = _settings
        _main = New Forms.Main()
        For Each name In {"name", "ip", "status"}
            _main.lvwAddressBook.Columns.Add(New ColumnHeader With {.Name = name, .Text = name})
        Next
        Common.Forms.Main = _main
        Core.AddressBooks.Active = _book
        ' Ten minutes, so the timer never fires during a test.
        Pinger.SetupTimer(600)
    End Sub

    ''' <summary>
    ''' Stops the ping timer before disposing the form, so no elapsed ping runs against a disposed
    ''' window; then closes any popup and clears the selection before the globals are restored.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Pinger.StopTimer()
        Common.Forms.Popup?.Close()
        Core.Devices.SelectedDevice = Nothing
        _main.Dispose()
        AppProperty.SetValue(Nothing, _previous(0))
        Common.Settings.Main = CType(_previous(1), Settings)
        Common.Forms.Main = CType(_previous(2), Forms.Main)
        ' Restores the active book by writing the private static backing field directly through
        ' reflection instead of assigning the Active property.
        GetType(Core.AddressBooks).GetField("_active", BindingFlags.NonPublic Or BindingFlags.Static).SetValue(Nothing, _previous(3))
        If Directory.Exists(_folder) Then Directory.Delete(_folder, True)
    End Sub

#Region " Helpers "

    ''' <summary> Adds devices to the book and lists them in the main window. </summary>
    Private Function AddDevices(ParamArray nameAndIp As String()) As List(Of Device)
        Dim list As New List(Of Device)
        ' Arguments come in name/IP pairs: with four strings, i takes 0 and 2 and two devices are
        ' made; an odd count throws at nameAndIp(i + 1).
        For i = 0 To nameAndIp.Length - 1 Step 2
            Dim device As New Device(_book)
            device.General.Name = nameAndIp(i)
            device.Network.IP = nameAndIp(i + 1)
            Core.Devices.Add(device)
            list.Add(device)
        Next
        ' The list view is filled once, after every device has been added.
        Core.Devices.Display(_main.lvwAddressBook)
        Return list
    End Function

    Private Shared Function StatusText(device As Device) As String
        ' Finds the sub-item by its column key "status", which matches the column name added in
        ' the constructor.
        Return device.InternalState.ListViewItem.SubItems("status").Text
    End Function

    Private Shared Function Invoke(target As Object, method As String, ParamArray args As Object()) As Object
        ' Calls a private instance method by name; if no such method exists, GetMethod returns
        ' Nothing and the call throws.
        Return target.GetType().GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, args)
    End Function

#End Region

#Region " Ping and status "

    <Fact>
    Public Sub Ping_PingsTheAutoPingedDevicesOnThreads_AndShowsEachStatus()
        ' Two worker threads and a two-second timeout for pinging four devices.
        _settings.Network.PingAddressBookEntriesThreads = 2
        _settings.Network.PingAddressBookEntriesTimeOut = 2
        Dim devices = AddDevices("Here", "127.0.0.1", "Also here", "127.0.0.1", "No address", "", "Not pinged", "127.0.0.1")
        devices(3).Network.AutoPing = False
        ' Reading Handle creates the window handle if needed, so the workers have a handle to
        ' invoke on.
        Dim handle = _main.Handle ' the workers Invoke ChangeStatus on this thread

        ' Calls the timer's handler directly rather than waiting for the ten-minute interval.
        Pinger.PingTimer_Elapsed(Nothing, Nothing)
        Dim until = Date.Now.AddSeconds(20)
        ' Waits at most 20 seconds for the first three devices to leave Unknown, pumping messages
        ' so the workers' invoked status changes can run; the fourth is left out because AutoPing
        ' is off and it stays Unknown.
        Do While Date.Now < until AndAlso devices.Take(3).Any(Function(d) d.InternalState.ConnectionStatus = ConnectionStatus.Unknown)
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        ' One more pump handles any status change queued just as the loop ended.
        Application.DoEvents()

        ' An empty IP gives Error, while an auto-pinged loopback gives Online.
        Assert.Equal({ConnectionStatus.Online, ConnectionStatus.Online, ConnectionStatus.Error, ConnectionStatus.Unknown},
                     devices.Select(Function(d) d.InternalState.ConnectionStatus).ToArray())
        Assert.Equal({"state_online", "state_online", "state_error", "state_unknown"},
                     devices.Select(Function(d) d.InternalState.ListViewItem.ImageKey).ToArray())
        Assert.Equal("Online", StatusText(devices(0)))
        Assert.Equal("Error", StatusText(devices(2)))
        ' The first status of each device is silent.
        Assert.Null(Common.Forms.Popup)
    End Sub

    <Fact>
    Public Sub AddressBookEntryConnectionStatus_ThisMachineIsOnline_NoAddressIsFatal()
        Dim devices = AddDevices("Here", "127.0.0.1", "Bad", "not an address!")
        Assert.Equal(ConnectionStatus.Online, Pinger.AddressBookEntryConnectionStatus(devices(0)))
        ' An unparsable address gives FatalError, not Error.
        Assert.Equal(ConnectionStatus.FatalError, Pinger.AddressBookEntryConnectionStatus(devices(1)))
    End Sub

    <Fact>
    Public Sub ChangeStatus_UnknownToOnlineToOfflineToError_SetsIconColumnAndLog()
        Dim device = AddDevices("Box", "127.0.0.1")(0)

        Pinger.ChangeStatus(device, ConnectionStatus.Online)
        Assert.Equal("state_online", device.InternalState.ListViewItem.ImageKey)
        Assert.Equal("Online", StatusText(device))
        ' The first status change clears FirstPingCheck, so later changes count as real
        ' transitions.
        Assert.False(device.InternalState.FirstPingCheck)

        Pinger.ChangeStatus(device, ConnectionStatus.Offline)
        Assert.Equal("state_offline", device.InternalState.ListViewItem.ImageKey)
        Assert.Equal("Offline", StatusText(device))

        Pinger.ChangeStatus(device, ConnectionStatus.Error)
        Assert.Equal("state_error", device.InternalState.ListViewItem.ImageKey)
        Assert.Equal("Error", StatusText(device))

        Pinger.ChangeStatus(device, ConnectionStatus.FatalError)
        ' FatalError is shown as "Unknown host" rather than the enum's own name.
        Assert.Equal("Unknown host", StatusText(device))
    End Sub

    <Fact>
    Public Sub ChangeStatus_ShowsThePopup_OnlyAfterTheFirstCheck_WhenDeviceAndSettingAsk()
        Dim device = AddDevices("Box", "127.0.0.1")(0)
        device.Network.AutoPingShowNotification = True

        Pinger.ChangeStatus(device, ConnectionStatus.Online)   ' first check: silent
        Assert.Null(Common.Forms.Popup)

        ' A popup needs three things: the first check already done, the device's
        ' AutoPingShowNotification set, and the global ShowNotificationWindow setting on.
        Pinger.ChangeStatus(device, ConnectionStatus.Offline)
        Assert.NotNull(Common.Forms.Popup)
        Assert.Equal("Box is now Offline", Common.Forms.Popup.panelBkg.Title)
        ' Closing the popup clears Common.Forms.Popup, so the next Assert.Null checks the
        ' following change alone.
        Common.Forms.Popup.Close()
        Assert.Null(Common.Forms.Popup)

        _settings.Gui.ShowNotificationWindow = False
        Pinger.ChangeStatus(device, ConnectionStatus.Online)
        Assert.Null(Common.Forms.Popup)

        _settings.Gui.ShowNotificationWindow = True
        device.Network.AutoPingShowNotification = False
        Pinger.ChangeStatus(device, ConnectionStatus.Offline)
        Assert.Null(Common.Forms.Popup)
    End Sub

    <Fact>
    Public Sub Popup_MattBackgroundTakesTheMattIcon_AndAClickClosesIt()
        Dim device = AddDevices("Box", "127.0.0.1")(0)
        device.Network.AutoPingShowNotification = True
        ' Clearing FirstPingCheck by hand makes this first ChangeStatus already show a popup.
        device.InternalState.FirstPingCheck = False
        _settings.Gui.NotificationVisualBackgroundStyle = SettingsClasses.Gui.NotificationBackgroundStyle.Matt

        Pinger.ChangeStatus(device, ConnectionStatus.Error)
        Dim popup = Common.Forms.Popup
        Assert.Equal("Error pinging Box", popup.panelBkg.Title)
        ' With the Matt background, the private imageKey takes the "state_matt_" prefix.
        Assert.Equal("state_matt_error", popup.GetType().GetField("imageKey", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(popup))

        ' Simulates a click through the private handler; the click closes the popup.
        Invoke(popup, "panelBkg_Click", popup.panelBkg, EventArgs.Empty)
        Assert.Null(Common.Forms.Popup)
    End Sub

    <Fact>
    Public Sub SelectedDevice_EnablesItsCommands_AndAddNeedsNoSelection()
        Dim device = AddDevices("Box", "127.0.0.1")(0)

        Core.Devices.SelectedDevice = device
        ' Edit and the context Action need a selected device, while Add stays enabled either way.
        Assert.True(_main.tbrMain_EditEntry.Enabled)
        Assert.True(_main.ctxAddressBook_Action.Enabled)
        Assert.True(_main.tbrMain_AddEntry.Enabled)

        Core.Devices.SelectedDevice = Nothing
        Assert.False(_main.tbrMain_EditEntry.Enabled)
        Assert.False(_main.ctxAddressBook_Action.Enabled)
        Assert.True(_main.tbrMain_AddEntry.Enabled)
        ' Without the Instrumentation feature the side panel stays collapsed.
        Core.Devices.SelectedDevice = device
        Assert.True(_main.splitContainer.Panel2Collapsed)
    End Sub

#End Region

End Class
