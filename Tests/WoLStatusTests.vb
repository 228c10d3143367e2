Imports System.IO
Imports System.Reflection
Imports WakeOnLanEX
Imports WakeOnLanEX.Enumerations
Imports WakeOnLanEX.Types
Imports Xunit
Imports AutoDiscoveryForm = WakeOnLanEX.Forms.AutoDiscovery
Imports Pinger = WakeOnLanEX.Network.Ping

''' <summary>
''' WoLEX: ping and device status (ChangeStatus, the popup), the selected device's commands, and auto discovery
''' (the arp parser in each built-in language, hiding common entries, resolving and adding entries behind the
''' edition check). Pings go to 127.0.0.1 only.
''' </summary>
<Collection("WoLEX")>
Public Class WoLStatusTests
    Implements IDisposable

    Private ReadOnly _folder As String = Path.Combine(Path.GetTempPath(), "wolstatus-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly _previous As Object() = {AppProperty.GetValue(Nothing), Common.Settings.Main, Common.Forms.Main, Core.AddressBooks.Active}
    Private ReadOnly _settings As New Settings
    Private ReadOnly _main As Forms.Main
    Private ReadOnly _book As New AddressBook
    Private _app As FW.AppFramework.App

    Private Shared ReadOnly Property AppProperty As PropertyInfo
        Get
            Return GetType(Startup).GetProperty("_app", BindingFlags.NonPublic Or BindingFlags.Static)
        End Get
    End Property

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

    Public Sub Dispose() Implements IDisposable.Dispose
        Pinger.StopTimer()
        Common.Forms.Popup?.Close()
        Common.Features._autoDiscovery = False
        Core.Devices.SelectedDevice = Nothing
        _main.Dispose()
        AppProperty.SetValue(Nothing, _previous(0))
        Common.Settings.Main = CType(_previous(1), Settings)
        Common.Forms.Main = CType(_previous(2), Forms.Main)
        GetType(Core.AddressBooks).GetField("_active", BindingFlags.NonPublic Or BindingFlags.Static).SetValue(Nothing, _previous(3))
        _app?.Dispose()
        If Directory.Exists(_folder) Then Directory.Delete(_folder, True)
    End Sub

#Region " Helpers "

    ''' <summary> A started FW App (no mutex) with its data under the test folder, as Startup.App. </summary>
    Private Sub StartApp()
        Dim previous = Environment.GetEnvironmentVariable("XDG_CONFIG_HOME")
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", _folder)
        Try
            _app = New FW.AppFramework.App("WoLStatusTest", "WOLSTATUS_TEST", {"-nomutex", "-basicui", "-nosetcompatiblefont"})
        Finally
            Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", previous)
        End Try
        AppProperty.SetValue(Nothing, _app)
    End Sub

    ''' <summary> Adds devices to the book and lists them in the main window. </summary>
    Private Function AddDevices(ParamArray nameAndIp As String()) As List(Of Device)
        Dim list As New List(Of Device)
        For i = 0 To nameAndIp.Length - 1 Step 2
            Dim device As New Device(_book)
            device.General.Name = nameAndIp(i)
            device.Network.IP = nameAndIp(i + 1)
            Core.Devices.Add(device)
            list.Add(device)
        Next
        Core.Devices.Display(_main.lvwAddressBook)
        Return list
    End Function

    Private Shared Function StatusText(device As Device) As String
        Return device.InternalState.ListViewItem.SubItems("status").Text
    End Function

    Private Shared Function Invoke(target As Object, method As String, ParamArray args As Object()) As Object
        Return target.GetType().GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, args)
    End Function

    ''' <summary> "arp -a" as Windows prints it, in the words of one language. </summary>
    Private Shared Function ArpOutput(interfaceWord As String, header As String, dynamicWord As String, staticWord As String) As String
        Return String.Join(vbCrLf, {
            "",
            interfaceWord & " 192.168.1.10 --- 0xb",
            "  " & header,
            "  192.168.1.1           00-11-22-33-44-55     " & dynamicWord,
            "  192.168.1.255         ff-ff-ff-ff-ff-ff     " & staticWord,
            "  224.0.0.22            01-00-5e-00-00-16     " & staticWord,
            "  239.255.255.250       01-00-5e-7f-ff-fa     " & staticWord,
            ""})
    End Function

    Private Shared Function EnglishArpOutput() As String
        Return ArpOutput("Interface:", "Internet Address      Physical Address      Type", "dynamic", "static") &
            "Interface: 127.0.0.1 --- 0x1" & vbCrLf &
            "  Internet Address      Physical Address      Type" & vbCrLf &
            "  127.0.0.1             00-aa-bb-cc-dd-ee     dynamic" & vbCrLf
    End Function

    Private Shared Function NewDiscovery(Optional definitions As List(Of Types.AutoDiscovery) = Nothing) As AutoDiscoveryForm
        Return New AutoDiscoveryForm With {.Definitions = If(definitions, AutoDiscoveryForm.BuiltInDefinitions())}
    End Function

#End Region

#Region " Ping and status "

    <Fact>
    Public Sub Ping_PingsTheAutoPingedDevicesOnThreads_AndShowsEachStatus()
        _settings.Network.PingAddressBookEntriesThreads = 2
        _settings.Network.PingAddressBookEntriesTimeOut = 2
        Dim devices = AddDevices("Here", "127.0.0.1", "Also here", "127.0.0.1", "No address", "", "Not pinged", "127.0.0.1")
        devices(3).Network.AutoPing = False
        Dim handle = _main.Handle ' the workers Invoke ChangeStatus on this thread

        Pinger.PingTimer_Elapsed(Nothing, Nothing)
        Dim until = Date.Now.AddSeconds(20)
        Do While Date.Now < until AndAlso devices.Take(3).Any(Function(d) d.InternalState.ConnectionStatus = ConnectionStatus.Unknown)
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Application.DoEvents()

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
        Assert.Equal(ConnectionStatus.FatalError, Pinger.AddressBookEntryConnectionStatus(devices(1)))
    End Sub

    <Fact>
    Public Sub ChangeStatus_UnknownToOnlineToOfflineToError_SetsIconColumnAndLog()
        Dim device = AddDevices("Box", "127.0.0.1")(0)

        Pinger.ChangeStatus(device, ConnectionStatus.Online)
        Assert.Equal("state_online", device.InternalState.ListViewItem.ImageKey)
        Assert.Equal("Online", StatusText(device))
        Assert.False(device.InternalState.FirstPingCheck)

        Pinger.ChangeStatus(device, ConnectionStatus.Offline)
        Assert.Equal("state_offline", device.InternalState.ListViewItem.ImageKey)
        Assert.Equal("Offline", StatusText(device))

        Pinger.ChangeStatus(device, ConnectionStatus.Error)
        Assert.Equal("state_error", device.InternalState.ListViewItem.ImageKey)
        Assert.Equal("Error", StatusText(device))

        Pinger.ChangeStatus(device, ConnectionStatus.FatalError)
        Assert.Equal("Unknown host", StatusText(device))

        Assert.Equal({"Box is now Online", "Box is now Offline", "Box is now Error", "Box is now FatalError"},
                     device.History.Items.Select(Function(i) i.Text).ToArray())
    End Sub

    <Fact>
    Public Sub ChangeStatus_ShowsThePopup_OnlyAfterTheFirstCheck_WhenDeviceAndSettingAsk()
        Dim device = AddDevices("Box", "127.0.0.1")(0)
        device.Network.AutoPingShowNotification = True

        Pinger.ChangeStatus(device, ConnectionStatus.Online)   ' first check: silent
        Assert.Null(Common.Forms.Popup)

        Pinger.ChangeStatus(device, ConnectionStatus.Offline)
        Assert.NotNull(Common.Forms.Popup)
        Assert.Equal("Box is now Offline", Common.Forms.Popup.panelBkg.Title)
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
    Public Sub Popup_TakesPositionBackgroundAndIconFromTheSettings_AndAClickClosesIt()
        Dim device = AddDevices("Box", "127.0.0.1")(0)
        device.Network.AutoPingShowNotification = True
        device.InternalState.FirstPingCheck = False
        _settings.Gui.NotificationPosition = SettingsClasses.Gui.NotificationPositions.TopLeft
        _settings.Gui.NotificationVisualBackgroundStyle = SettingsClasses.Gui.NotificationBackgroundStyle.Flat
        _settings.Gui.NotificationVisualIconStyle = SettingsClasses.Gui.NotificationIconStyle.Matt
        device.InternalState.ConnectionStatus = ConnectionStatus.Error

        Pinger.ChangeStatus(device, ConnectionStatus.Error)
        Dim popup = Common.Forms.Popup
        Assert.Equal("Error pinging Box", popup.panelBkg.Title)
        Assert.Equal(New Point(5, 5), popup.Location)
        Assert.Equal(Color.FromArgb(200, 64, 64), popup.panelBkg.StartColor)
        Assert.Equal(popup.panelBkg.StartColor, popup.panelBkg.EndColor)
        Assert.Equal("state_matt_error", popup.GetType().GetField("imageKey", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(popup))

        Invoke(popup, "panelBkg_Click", popup.panelBkg, EventArgs.Empty)
        Assert.Null(Common.Forms.Popup)
    End Sub

    <Fact>
    Public Sub SelectedDevice_EnablesItsCommands_AndAddNeedsNoSelection()
        Dim device = AddDevices("Box", "127.0.0.1")(0)

        Core.Devices.SelectedDevice = device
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

#Region " Auto discovery "

    <Theory>
    <InlineData("Interface:", "Internet Address      Physical Address      Type", "dynamic", "static")>
    <InlineData("Schnittstelle:", "Internetadresse       Physikal. Adresse     Typ", "dynamisch", "statisch")>
    <InlineData("Interface :", "Adresse Internet      Adresse physique      Type", "dynamique", "statique")>
    <InlineData("Interfaccia:", "Indirizzo Internet    Indirizzo fisico      Tipo", "dinamico", "statico")>
    <InlineData("Interfaz:", "Dirección de Internet     Dirección física      Tipo", "dinámico", "estático")>
    <InlineData("Interface:", "Endereço IP           Endereço físico       Tipo", "dinâmico", "estático")>
    Public Sub ArpParser_ReadsEachBuiltInLanguage(interfaceWord As String, header As String, dynamicWord As String, staticWord As String)
        Using form = NewDiscovery()
            Dim adapters = form.ParseArpEntries(ArpOutput(interfaceWord, header, dynamicWord, staticWord))
            Dim adapter = Assert.Single(adapters)
            Assert.Equal("192.168.1.10", adapter.Address)
            Assert.Equal("0xb", adapter.Id)
            Assert.Equal({"192.168.1.1", "192.168.1.255", "224.0.0.22", "239.255.255.250"}, adapter.Entries.Select(Function(e) e.InternetAddress).ToArray())
            Assert.Equal("00-11-22-33-44-55", adapter.Entries(0).PhysicalAddress)
            Assert.Equal(AutoDiscoveryForm.Type.Dynamic, adapter.Entries(0).Type)
            Assert.Equal(AutoDiscoveryForm.Type.Static, adapter.Entries(1).Type)
        End Using
    End Sub

    <Fact>
    Public Sub ArpParser_KeywordsFromAutoDiscoveryJso_ReplaceTheBuiltInOnes()
        Dim file = Path.Combine(_folder, "AutoDiscovery.jso")
        IO.File.WriteAllText(file, "[{""Language"":""Test"",""Interface"":""nic"",""InternetAddress"":""ip-adr"",""Dynamic"":""learnt"",""Static"":""fixed""}]")
        Dim definitions = FW.IO.File.Serializer.LoadJson(Of List(Of Types.AutoDiscovery))(file, FW.IO.File.Serializer.SerializerOptions.None)
        Using form = NewDiscovery(definitions)
            Dim adapter = Assert.Single(form.ParseArpEntries(ArpOutput("NIC:", "IP-Adr    MAC    Kind", "learnt", "fixed")))
            Assert.Equal("192.168.1.10", adapter.Address)
            Assert.Equal(AutoDiscoveryForm.Type.Dynamic, adapter.Entries(0).Type)
            ' The English words are no longer known: a row before any interface fails the read.
            Assert.Null(form.ParseArpEntries(EnglishArpOutput()))
        End Using
    End Sub

    <Fact>
    Public Sub HideCommonEntries_HidesMulticastAndBroadcast()
        Using form = NewDiscovery()
            Dim adapters = form.ParseArpEntries(EnglishArpOutput())
            Assert.Equal({"192.168.1.10", "127.0.0.1"}, adapters.Select(Function(a) a.Address).ToArray())

            form.chkHideCommonEntries.Checked = True
            form.DisplayAdapter(adapters(0))
            Assert.Equal({"192.168.1.1"}, form.lvwEntries.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToArray())

            form.chkHideCommonEntries.Checked = False
            form.DisplayAdapter(adapters(0))
            Assert.Equal(4, form.lvwEntries.Items.Count)
        End Using
    End Sub

    <Fact>
    Public Sub Licensed_ResolvesHostNamesAndAddsTheTickedEntries()
        StartApp()
        Common.Features._autoDiscovery = True
        Using form = NewDiscovery()
            Dim adapter = form.ParseArpEntries(EnglishArpOutput())(1)
            form.DisplayAdapter(adapter)
            Invoke(form, "ResolveHostNames")
            Assert.Equal("Localhost", adapter.Entries(0).HostName)

            form.GetType().GetField("SelectedEntries", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(form, adapter.Entries.ToList())
            Invoke(form, "cmdAdd_Click", form.cmdAdd, EventArgs.Empty)
        End Using

        Dim added = Assert.Single(_book.Entries)
        Assert.Equal("Localhost", added.General.Name)
        Assert.Equal("127.0.0.1", added.Network.IP)
        Assert.Equal("00-aa-bb-cc-dd-ee", added.Network.MacID)
        Assert.Single(_main.lvwAddressBook.Items)
    End Sub

#End Region

End Class
