Imports System.Collections.ObjectModel
Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports FW.AppFramework
Imports Xunit
Imports Common = WakeOnLanEX.Common
Imports Core = WakeOnLanEX.Core
Imports Device = WakeOnLanEX.Types.Device
Imports ImportResultCode = WakeOnLanEX.Enumerations.ImportResult

''' <summary>
''' WoLEX: the address book's devices (add, edit, duplicate, remove; the editor; the book's save and load; the
''' Free edition's device limit; the list's ticks and sort), import/export in each format, the language editor's texts and the
''' Address Book Manager's URL test.
''' </summary>
<Collection("WoLEX")>
Public Class WoLBookTests
    Implements IDisposable

    ''' <summary>
    ''' Binding flags that reach static members of any visibility, for Startup's private property
    ''' and methods and the AddressBooks field.
    ''' </summary>
    Private Const StaticMembers As BindingFlags = BindingFlags.Static Or BindingFlags.NonPublic Or BindingFlags.Public
    ''' <summary>
    ''' Each instance gets a fresh folder; xUnit builds a new instance for each test, so no test
    ''' sees another's files.
    ''' </summary>
    Private ReadOnly _folder As String = Path.Combine(Path.GetTempPath(), "wolbook-" & Guid.NewGuid().ToString("N"))
    ''' <summary>
    ''' Kept so Dispose can put the variable back as it found it.
    ''' </summary>
    Private ReadOnly _previousConfig As String = Environment.GetEnvironmentVariable("XDG_CONFIG_HOME")
    Private ReadOnly _app As App
    Private ReadOnly _main As WakeOnLanEX.Forms.Main

    ''' <summary>What Startup.Main sets up, with its own data folder and an empty book, the window shown.</summary>
    Public Sub New()
        Directory.CreateDirectory(_folder)
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", _folder)
        _app = New App("WoLBookTest", "WOLTEST_BOOK", {"-nomutex", "-basicui", "-nosetcompatiblefont"})
        ' The property is not public, so it is set by reflection; Startup's code reads this App.
        GetType(WakeOnLanEX.Startup).GetProperty("_app", StaticMembers).SetValue(Nothing, _app)
        Common.Plugins._host = New WakeOnLanEX.Plugins.PluginHost(_app)
        ' Initialize is given the host created just above, so the plugin host has to come first.
        Common.Settings.Main = _app.Initialize(Of WakeOnLanEX.Types.Settings)(Common.Plugins.Host)
        ' Ping is off so that no background status change disturbs the tick and status assertions.
        Common.Settings.Main.Network.PingAddressBookEntries = False
        ' Runs Startup's private setup steps in this order.
        For Each setup In {"Setup_Locations", "Setup_Systray"}
            GetType(WakeOnLanEX.Startup).GetMethod(setup, StaticMembers).Invoke(Nothing, Nothing)
        Next
        ' The books folder is created so the save and the scan have a place in this test's folder.
        Directory.CreateDirectory(_app.Locations.Path.Custom("AppData-AddressBooks"))
        Core.ImportExport.Pools.Initialize()
        _main = New WakeOnLanEX.Forms.Main()
        Common.Forms.Main = _main
        Core.Actions.Load()
        ' The active book is a shared static and may still hold the previous test's book, so it is
        ' cleared before Scan picks one up in the new folder.
        GetType(Core.AddressBooks).GetField("_active", StaticMembers).SetValue(Nothing, Nothing)
        Core.AddressBooks.Scan()
        _main.Show()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Undoes the constructor. The static state (selected device, main form, shutdown flag)
    ''' outlives the instance, so it is reset before the App is disposed and the folder deleted.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Core.Devices.SelectedDevice = Nothing
        _main.Dispose()
        Common.Forms.Main = Nothing
        ' Set back after the window is disposed, so the next test's window is not treated as
        ' shutting down.
        WakeOnLanEX.Startup._isShuttingDown = False
        _app.Dispose()
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", _previousConfig)
        Directory.Delete(_folder, True)
    End Sub

#Region " Helpers "

    ''' <summary>
    ''' Read on each use, because the active book changes from one test to the next.
    ''' </summary>
    Private Shared ReadOnly Property Book As WakeOnLanEX.Types.AddressBook
        Get
            Return Core.AddressBooks.Active
        End Get
    End Property

    ''' <summary>
    ''' The device is built against the active book but not added to it; callers add it through
    ''' Core.Devices.Add or Book.Entries.
    ''' </summary>
    Private Shared Function NewDevice(name As String, mac As String, ip As String, Optional port As Integer = 9, Optional group As String = "") As Device
        Dim device As New Device(Book)
        device.General.Name = name
        device.General.Group = group
        device.Network.MacID = mac
        device.Network.IP = ip
        device.Network.Port = port
        Return device
    End Function

    ''' <summary>
    ''' The second device keeps the default port 9 and an empty group; the export tests rely on that
    ''' in their expected groups ("Lab", "", "Office").
    ''' </summary>
    Private Shared Function ThreeDevices() As List(Of Device)
        Return New List(Of Device) From {
            NewDevice("Loopback", "00-11-22-33-44-55", "127.0.0.1", 7, "Lab"),
            NewDevice("Server, upstairs", "AA-BB-CC-DD-EE-01", "192.168.1.50"),
            NewDevice("Printer", "AA-BB-CC-DD-EE-02", "192.168.1.60", 12, "Office")}
    End Function

    ''' <summary>The book as the next start reads it from its file.</summary>
    Private Shared Function Reloaded() As WakeOnLanEX.Types.AddressBook
        ' Reads the saved file afresh, so only what the save wrote is seen.
        Return Core.AddressBooks.Load(Book.FileName)
    End Function

    ''' <summary>
    ''' With no lines the file is empty, which the empty-import theory uses.
    ''' </summary>
    Private Function FileOf(name As String, ParamArray lines As String()) As String
        Dim file = Path.Combine(_folder, name)
        System.IO.File.WriteAllLines(file, lines)
        Return file
    End Function

    Private Shared Function Import(file As String) As Core.ImportExport.Import.ImportResult
        ' Picks the importer from the file's extension.
        Return Core.ImportExport.Pools.GetImporterForExtension(file).Perform(file)
    End Function

    ''' <summary>Opens the device editor without a modal loop, as ShowDeviceEditor does.</summary>
    Private Function OpenEditor(editType As WakeOnLanEX.Enumerations.EditType, device As Device) As WakeOnLanEX.Forms.DeviceEditor
        ' Shown non-modally so the test can fill the fields and click buttons; the editor is also
        ' stored in Common.Forms, as the program's own path does.
        Dim editor As New WakeOnLanEX.Forms.DeviceEditor(editType, device)
        Common.Forms.DeviceEditor = editor
        editor.Show(_main)
        Application.DoEvents()
        Return editor
    End Function

    Private Function Rows() As String()
        ' The row texts in display order, which the sort test compares.
        Return _main.lvwAddressBook.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToArray()
    End Function

    ''' <summary>Runs <paramref name="action"/>, answering each message box it shows with OK; returns their texts.</summary>
    Friend Shared Function MessagesShownBy(action As Action) As List(Of String)
        Dim texts As New List(Of String)
        Using timer As New System.Windows.Forms.Timer With {.Interval = 100}
            AddHandler timer.Tick, Sub()
                                       For Each box In Application.OpenForms.Cast(Of Form).Where(Function(f) f.GetType().Name = "MessageBoxForm").ToArray()
                                           texts.Add(CStr(box.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(box)))
                                           box.Close()
                                       Next
                                   End Sub
            timer.Start()
            action()
        End Using
        Return texts
    End Function

#End Region

#Region " Devices and the book "

    ''' <summary>
    ''' The rename after adding works on the same object the book holds. Removing the third device
    ''' sets its Parent to Nothing, and each reloaded device's Parent is the reloaded book.
    ''' </summary>
    <Fact>
    Public Sub Devices_AddEditRemove_AreSavedAndLoadedWithTheBook()
        Dim devices = ThreeDevices()
        devices.ForEach(Sub(d) Core.Devices.Add(d))
        devices(1).General.Name = "Server renamed"
        Core.Devices.Remove(devices(2))
        Core.AddressBooks.Save()

        Dim loaded = Reloaded()

        Assert.Equal({"Loopback", "Server renamed"}, loaded.Entries.Select(Function(d) d.General.Name).ToArray())
        Assert.Equal({"00-11-22-33-44-55", "AA-BB-CC-DD-EE-01"}, loaded.Entries.Select(Function(d) d.Network.MacID).ToArray())
        Assert.Equal({7, 9}, loaded.Entries.Select(Function(d) d.Network.Port).ToArray())
        Assert.All(loaded.Entries, Sub(d) Assert.Same(loaded, d.Parent))
        Assert.Null(devices(2).Parent)
    End Sub

    ''' <summary>
    ''' The stranger belongs to another book, so Remove must change neither the active book nor the
    ''' stranger's Parent.
    ''' </summary>
    <Fact>
    Public Sub Remove_LeavesADeviceOfAnotherBookAlone()
        Dim other As New WakeOnLanEX.Types.AddressBook
        Dim stranger As New Device(other)
        stranger.Parent = other
        Core.Devices.Add(NewDevice("Mine", "", "127.0.0.1"))

        Core.Devices.Remove(stranger)

        Assert.Single(Book.Entries)
        Assert.Same(other, stranger.Parent)
    End Sub

    ''' <summary>
    ''' Seven devices go straight into Entries and are saved. Only five count toward TotalDevices,
    ''' and only five come back when the book is loaded.
    ''' </summary>
    <Fact>
    Public Sub Load_KeepsOnlyTheFreeEditionsFiveDevices()
        For i = 1 To 7
            Book.Entries.Add(NewDevice("Device " & i, "", "127.0.0.1"))
        Next
        Core.AddressBooks.Save()

        Assert.Equal(5, Common.Features.TotalDevices)
        Assert.Equal(5, Reloaded().Entries.Count)
    End Sub

    ''' <summary>
    ''' The device is built against the book but only joins it when Save is clicked. The typed
    ''' username is stored as a secure string and read back here in plain text.
    ''' </summary>
    <Fact>
    Public Sub Editor_AddMode_SaveAddsTheDeviceToTheBook_AndTheWindowListsIt()
        Dim device As New Device(Book)
        Dim editor = OpenEditor(WakeOnLanEX.Enumerations.EditType.AddEntry, device)
        editor.txtGeneral_Name.Text = "Loopback"
        editor.cboGeneral_Group.Text = "Lab"
        editor.txtNetwork_MacId.Text = "00-11-22-33-44-55"
        editor.txtNetwork_Ip.Text = "127.0.0.1"
        editor.txtInstrumentation_Username.Text = "admin"

        editor.cmdSave.PerformClick()
        Assert.Equal(DialogResult.OK, editor.DialogResult)
        Core.AddressBooks.Save()
        Core.Devices.Display(_main.lvwAddressBook, device)

        Assert.Same(device, Assert.Single(Book.Entries))
        Assert.Equal("Lab", device.General.Group)
        Assert.Equal("admin", FW.ExtensionMethods.ToUnsecureString(device.Network.Username))
        Assert.Equal({"Loopback"}, Rows())
        Assert.Equal("127.0.0.1", Assert.Single(Reloaded().Entries).Network.IP)
    End Sub

    ''' <summary>
    ''' Cancel must leave the device out of the book, even with a name already typed.
    ''' </summary>
    <Fact>
    Public Sub Editor_Cancel_AddsNothing()
        Dim editor = OpenEditor(WakeOnLanEX.Enumerations.EditType.AddEntry, New Device(Book))
        editor.txtGeneral_Name.Text = "Not wanted"

        editor.cmdCancel.PerformClick()

        Assert.Equal(DialogResult.Cancel, editor.DialogResult)
        Assert.Empty(Book.Entries)
    End Sub

    ''' <summary>
    ''' The edit goes through the property descriptor, as the grid's does, and the footer's first
    ''' button must then put the original name and port back.
    ''' </summary>
    <Fact>
    Public Sub EditEntry_Cancel_PutsBackTheGridsEdits()
        Dim entry As New WakeOnLanEX.Types.AddressBookEntry With {.Name = "Printer", .Port = 9}
        Using window As New WakeOnLanEX.Forms.EditEntry(WakeOnLanEX.Enumerations.EditType.EditEntry, entry)
            window.Show()
            ' The property grid writes an edit through the entry's property descriptor.
            System.ComponentModel.TypeDescriptor.GetProperties(entry)("Name").SetValue(entry, "Renamed")
            window.graBottom.Button1.PerformClick()
        End Using
        Assert.Equal(("Printer", 9), (entry.Name, entry.Port))
    End Sub

    ''' <summary>
    ''' The editor opens with the device's own values, and Save changes that same entry rather than
    ''' adding a second one.
    ''' </summary>
    <Fact>
    Public Sub Editor_EditMode_ChangesTheDeviceInPlace()
        Dim device = NewDevice("Old name", "00-11-22-33-44-55", "127.0.0.1")
        Core.Devices.Add(device)
        Dim editor = OpenEditor(WakeOnLanEX.Enumerations.EditType.EditEntry, device)
        Assert.Equal("Old name", editor.txtGeneral_Name.Text)

        editor.txtGeneral_Name.Text = "New name"
        editor.cmdSave.PerformClick()

        Assert.Equal("New name", Assert.Single(Book.Entries).General.Name)
    End Sub

    <Fact>
    Public Sub Editor_FrontendLink_OpensTheTypedAddress_BehindTheEditionCheck()
        Dim device = NewDevice("Router", "00-11-22-33-44-55", "127.0.0.1")
        device.General.Frontend = "saved.invalid"
        Core.Devices.Add(device)
        ' A stand-in opener first on the PATH records the address it is given.
        Dim opener = Path.Combine(_folder, "xdg-open"), opened = Path.Combine(_folder, "opened.txt")
        File.WriteAllText(opener, $"#!/bin/sh{vbLf}echo ""$1"" >> '{opened}'{vbLf}")
        Process.Start("chmod", $"+x '{opener}'").WaitForExit()
        Dim searchPath = Environment.GetEnvironmentVariable("PATH")
        Environment.SetEnvironmentVariable("PATH", _folder & Path.PathSeparator & searchPath)
        Common.Features._gotoFrontend = True
        Try
            Dim editor = OpenEditor(WakeOnLanEX.Enumerations.EditType.EditEntry, device)
            editor.txtGeneral_Frontend.Text = "%ip:8080"
            Dim link = editor.lnkGeneral_Frontend
            ' OnLinkClicked is protected, so it is invoked by reflection; any box the click shows
            ' is closed.
            MessagesShownBy(Sub() GetType(LinkLabel).GetMethod("OnLinkClicked", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(link, New Object() {New LinkLabelLinkClickedEventArgs(link.Links(0))}))
        Finally
            Common.Features._gotoFrontend = False
            Environment.SetEnvironmentVariable("PATH", searchPath)
        End Try
        ' Polled, because the opener runs as a separate process.
        Assert.Equal({"http://127.0.0.1:8080"}, WoLActionsTests.LinesOf(opened, 1))
    End Sub

    ''' <summary>
    ''' The copy gets a new Guid but the source's network values, wake method and group. Changing
    ''' the username in the copy's editor must leave the source's username as it was. Only the copy
    ''' is added to the book.
    ''' </summary>
    <Fact>
    Public Sub Duplicate_IsANewDeviceNamedCopy_WithTheSourcesNetworkValues()
        Dim source = NewDevice("Server", "AA-BB-CC-DD-EE-01", "192.168.1.50", 7, "Lab")
        source.Network.WakeMethod = WakeOnLanEX.Types.DeviceClasses.Network.WakeMethods.NetworkAccess
        source.Network.SambaNetworkShare = "\\server\share"
        source.Network.Username = FW.ExtensionMethods.ToSecureString("admin")

        Dim copy = source.Duplicate(source.General.Name & " - Copy")
        Dim editor = OpenEditor(WakeOnLanEX.Enumerations.EditType.AddEntry, copy)
        editor.txtInstrumentation_Username.Text = "other"
        editor.cmdSave.PerformClick()

        Assert.Equal("Server - Copy", copy.General.Name)
        Assert.NotEqual(source.Guid, copy.Guid)
        Assert.Equal({"AA-BB-CC-DD-EE-01", "192.168.1.50", "\\server\share"}, {copy.Network.MacID, copy.Network.IP, copy.Network.SambaNetworkShare})
        Assert.Equal(source.Network.WakeMethod, copy.Network.WakeMethod)
        Assert.Equal("Lab", copy.General.Group)
        Assert.Equal("admin", FW.ExtensionMethods.ToUnsecureString(source.Network.Username))
        Assert.Same(copy, Assert.Single(Book.Entries))
    End Sub

    ''' <summary>
    ''' The OK button writes both typed values into the device's Samba fields.
    ''' </summary>
    <Fact>
    Public Sub SambaCredentials_Use_WritesThemIntoTheDevice()
        Dim device As New Device(Book)
        Using dialog As New WakeOnLanEX.Forms.SambaNetworkCredentials(device)
            dialog.Show()
            Application.DoEvents()
            dialog.txtUsername.Text = "smbuser"
            dialog.txtPassword.Text = "secret"
            dialog.graFooter.ButtonOkay.PerformClick(False)
        End Using

        Assert.Equal("smbuser", FW.ExtensionMethods.ToUnsecureString(device.Network.SambaUsername))
        Assert.Equal("secret", FW.ExtensionMethods.ToUnsecureString(device.Network.SambaPassword))
    End Sub

#End Region

#Region " The list "

    ''' <summary>
    ''' devices(2)'s status is left as created, so neither Online nor Offline ticks it. Trace: None
    ''' gives F,F,F; Online gives T,F,F; Inverse gives F,T,T; Offline gives F,T,F; All gives T,T,T.
    ''' </summary>
    <Fact>
    Public Sub Selection_TicksAllNoneInverseOnlineAndOffline()
        Dim devices = ThreeDevices()
        devices.ForEach(Sub(d) Core.Devices.Add(d))
        Core.Devices.Display(_main.lvwAddressBook)
        devices(0).InternalState.ConnectionStatus = WakeOnLanEX.Enumerations.ConnectionStatus.Online
        devices(1).InternalState.ConnectionStatus = WakeOnLanEX.Enumerations.ConnectionStatus.Offline
        Dim ticked = Function() devices.Select(Function(d) d.InternalState.ListViewItem.Checked).ToArray()

        _main.ctxAddressBook_Entries_Selection_None.PerformClick()
        Assert.Equal({False, False, False}, ticked())
        _main.ctxAddressBook_Entries_Selection_Online.PerformClick()
        Assert.Equal({True, False, False}, ticked())
        _main.ctxAddressBook_Entries_Selection_Inverse.PerformClick()
        Assert.Equal({False, True, True}, ticked())
        _main.ctxAddressBook_Entries_Selection_Offline.PerformClick()
        Assert.Equal({False, True, False}, ticked())
        _main.ctxAddressBook_Entries_Selection_All.PerformClick()
        Assert.Equal({True, True, True}, ticked())
    End Sub

    ''' <summary>
    ''' The ports are 10, 9 and 100, so a numeric sort gives a, b, c, while a text sort would give b
    ''' (10), c (100), a (9). A second click on port reverses the order, and a click on the name
    ''' column sorts by name.
    ''' </summary>
    <Fact>
    Public Sub ColumnClick_SortsByThatColumn_NumbersAsNumbers_AndASecondClickReverses()
        Core.Devices.Add(NewDevice("b", "", "10.0.0.2", 10))
        Core.Devices.Add(NewDevice("a", "", "10.0.0.1", 9))
        Core.Devices.Add(NewDevice("c", "", "10.0.0.3", 100))
        ' Only the name and port columns are shown, so the port column's index is read back rather
        ' than assumed.
        _main.ColumnEditor.Columns.ForEach(Sub(c) c.Visible = c.Name = "name" OrElse c.Name = "port")
        _main.ColumnEditor.DisplayColumns()
        Core.Devices.Display(_main.lvwAddressBook)
        Dim portColumn = _main.lvwAddressBook.Columns("port").Index
        ' The comparer sits in a private field of the window, so it is read by reflection and its
        ' ColumnClicked is called directly.
        Dim sorter = CType(GetType(WakeOnLanEX.Forms.Main).GetField("columnSorterMods", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(_main), FW.Forms.Controls.ListView.ListViewItemComparer)

        sorter.ColumnClicked(New ColumnClickEventArgs(portColumn))
        Assert.Equal({"a", "b", "c"}, Rows())
        sorter.ColumnClicked(New ColumnClickEventArgs(portColumn))
        Assert.Equal({"c", "b", "a"}, Rows())
        sorter.ColumnClicked(New ColumnClickEventArgs(0))
        Assert.Equal({"a", "b", "c"}, Rows())
    End Sub

    ''' <summary>
    ''' The headers start shown, so the first click hides them and clears the setting, and the
    ''' second click restores both.
    ''' </summary>
    <Fact>
    Public Sub ShowHeaders_TogglesTheHeaders_AndTheSetting()
        _main.ctxAddressBook_View_ShowHeaders.PerformClick()
        Assert.Equal(ColumnHeaderStyle.None, _main.lvwAddressBook.HeaderStyle)
        Assert.False(Common.Settings.Main.Gui.ShowAddressBookHeaders)

        _main.ctxAddressBook_View_ShowHeaders.PerformClick()
        Assert.Equal(ColumnHeaderStyle.Clickable, _main.lvwAddressBook.HeaderStyle)
        Assert.True(Common.Settings.Main.Gui.ShowAddressBookHeaders)
    End Sub

#End Region

#Region " The language editor and the Address Book Manager "

    ''' <summary>
    ''' Rows are found by the key in column 0; column 1 holds the default text and column 2 the
    ''' translation. The translation is saved under the language typed into the combo box, then read
    ''' back after the editor is reopened and that language picked.
    ''' </summary>
    <Fact>
    Public Sub LanguageEditor_ListsTheToolbarAndMenuTexts_AndShowsASavedTranslationAgain()
        Dim row = Function(key As String) _app.LanguageEditorForm.Controls.OfType(Of DataGridView)().Single().Rows.Cast(Of DataGridViewRow)().Single(Function(r) CStr(r.Cells(0).Value) = key)
        Dim strip = Function() _app.LanguageEditorForm.Controls.OfType(Of FlowLayoutPanel)().SelectMany(Function(p) p.Controls.Cast(Of Control)())
        _main.tbrMain_LanguageEditor.PerformClick()
        Assert.Equal("Language Editor...", row("Main.tbrMain_LanguageEditor.Text").Cells(1).Value)
        row("Main.tbrMain_Help.Text").Cells(2).Value = "Hilfe"
        strip().OfType(Of ComboBox)().Single().Text = "Deutsch"
        ' Saving shows message boxes, which are closed so the click returns.
        MessagesShownBy(Sub() strip().OfType(Of Button)().Single(Function(b) b.Text = "Save").PerformClick())

        _main.tbrMain_LanguageEditor.PerformClick()
        strip().OfType(Of ComboBox)().Single().SelectedItem = "Deutsch"

        Assert.Equal("Hilfe", row("Main.tbrMain_Help.Text").Cells(2).Value)
        _app.LanguageEditorForm.Close()
    End Sub

    ''' <summary>
    ''' The saved book file is served over HTTP, and the manager's test button must download it and
    ''' report it valid. Both edition flags are lifted only inside the Try and restored in Finally.
    ''' </summary>
    <Fact>
    Public Sub AddressBookManager_Test_DownloadsTheBookFromItsUrl_AndReportsItValid()
        ' The book is saved first so its file exists and has content to serve.
        Core.AddressBooks.Save()
        ' Only the test's own call lifts the edition checks.
        Common.Features._multipleAddressBooks = True
        Common.Features._remoteAddressBooks = True
        Try
            Using server As New AppFormsTests.OneFileServer(System.IO.File.ReadAllText(Book.FileName)),
                  manager As New WakeOnLanEX.Forms.AddressBookManager()
                manager.Show()
                manager.tbrMain_Add.PerformClick()
                ' The source at index 1 is chosen; its URL box is filled next.
                manager.cboProperty_Source.SelectedIndex = 1
                manager.txtProperties_SourceRemote_HttpUrl.Text = server.Address & "book.jso"

                Dim shown = MessagesShownBy(Sub() manager.cmdProperties_SourceRemote_HttpUrlTest.PerformClick())

                Assert.StartsWith("The URL and Address Book both appear to be valid.", Assert.Single(shown))
            End Using
        Finally
            Common.Features._multipleAddressBooks = False
            Common.Features._remoteAddressBooks = False
        End Try
    End Sub

#End Region

#Region " Import and export "

    ''' <summary>
    ''' For each format, the three devices are exported and imported back. Name, MAC, IP, port,
    ''' broadcast address and group (the empty one too) must survive, and each imported device must
    ''' have every section, not only General and Network.
    ''' </summary>
    <Theory>
    <InlineData("csv")>
    <InlineData("tsv")>
    <InlineData("json")>
    <InlineData("xml")>
    Public Sub ExportThenImport_GivesTheSameDevices(format As String)
        Dim devices = ThreeDevices()
        Dim file = Path.Combine(_folder, "devices." & format)

        Dim exported = Core.ImportExport.Pools.GetExporterForExtension(format).Perform(file, devices.AsReadOnly())
        Dim imported = Import(file)
        imported.Devices.ForEach(Sub(d) Core.Devices.Add(d))

        Assert.Equal(WakeOnLanEX.Enumerations.ExportResult.OK, exported)
        Assert.Equal(ImportResultCode.OK, imported.Result)
        ' The values are joined into one string per device so a single comparison checks every
        ' field in order.
        Dim values = Function(list As IEnumerable(Of Device)) list.Select(Function(d) String.Join("|", d.General.Name, d.Network.MacID, d.Network.IP, d.Network.Port, d.Network.BroadcastAddress)).ToArray()
        Assert.Equal(values(devices), values(Book.Entries))
        Assert.Equal({"Lab", "", "Office"}, Book.Entries.Select(Function(d) d.General.Group).ToArray())
        ' Imported devices are whole: the editor and the status checks read every section.
        Assert.All(Book.Entries, Sub(d) Assert.NotNull(d.Advanced))
        Assert.All(Book.Entries, Sub(d) Assert.NotNull(d.Events))
        Assert.All(Book.Entries, Sub(d) Assert.NotNull(d.History))
        Assert.All(Book.Entries, Sub(d) Assert.NotNull(d.Instrumentation))
    End Sub

    <Fact>
    Public Sub TextExport_WritesAlignedColumns_WithNamesMacsAndAddresses()
        Dim file = Path.Combine(_folder, "devices.txt")

        Assert.Equal(WakeOnLanEX.Enumerations.ExportResult.OK, Core.ImportExport.Pools.GetExporterForExtension("txt").Perform(file, ThreeDevices().AsReadOnly()))

        Dim lines = System.IO.File.ReadAllLines(file)
        Assert.Equal(3, lines.Length)
        ' Each column is as wide as its longest value plus four spaces; the last column is not padded.
        Assert.Equal("Loopback".PadRight(20) & "Lab".PadRight(10) & "00-11-22-33-44-55".PadRight(21) & "127.0.0.1".PadRight(16) & "7".PadRight(6) & "255.255.255.255", lines(0))
        ' The third row's MAC starts in the same column as the first row's, so the rows are
        ' aligned.
        Assert.Equal(lines(0).IndexOf("00-11"), lines(2).IndexOf("AA-BB"))
    End Sub

    ''' <summary>
    ''' Header names are matched whatever their case and in any order; unknown columns such as Extra
    ''' are ignored, and comment lines are skipped before and after the header. The short second row
    ''' gets an empty MAC and port 9. Every device is put in the group IMPORTED, since the file has
    ''' no group column.
    ''' </summary>
    <Fact>
    Public Sub CsvImport_MapsTheHeaderByName_SkipsComments_AndDefaultsTheGroup()
        Dim file = FileOf("mapped.csv",
                          "# a comment before the header",
                          "IP,Extra,NAME,mac,port,notes",
                          "# a comment between rows",
                          "10.0.0.9,ignored,First,00-11-22-33-44-55,7,a note",
                          "10.0.0.10,,Second")

        Dim result = Import(file)

        Assert.Equal(ImportResultCode.OK, result.Result)
        Assert.Equal({"First", "Second"}, result.Devices.Select(Function(d) d.General.Name).ToArray())
        Assert.Equal({"10.0.0.9", "10.0.0.10"}, result.Devices.Select(Function(d) d.Network.IP).ToArray())
        Assert.Equal({"00-11-22-33-44-55", ""}, result.Devices.Select(Function(d) d.Network.MacID).ToArray())
        Assert.Equal({7, 9}, result.Devices.Select(Function(d) d.Network.Port).ToArray())
        Assert.Equal("a note", result.Devices(0).General.Notes)
        Assert.All(result.Devices, Sub(d) Assert.Equal("IMPORTED", d.General.Group))
    End Sub

    ''' <summary>
    ''' Here the file has a group column, so the device keeps "Lab" rather than a default group.
    ''' </summary>
    <Fact>
    Public Sub TsvImport_ReadsACommaHeader_AndTabbedRows()
        Dim file = FileOf("mapped.tsv", "name,group,mac,ip", String.Join(vbTab, "First", "Lab", "00-11-22-33-44-55", "10.0.0.9"))

        Dim device = Assert.Single(Import(file).Devices)

        Assert.Equal({"First", "Lab", "00-11-22-33-44-55", "10.0.0.9"}, {device.General.Name, device.General.Group, device.Network.MacID, device.Network.IP})
    End Sub

    ''' <summary>
    ''' An empty file is rejected in every format, with no devices.
    ''' </summary>
    <Theory>
    <InlineData("csv")>
    <InlineData("tsv")>
    <InlineData("json")>
    <InlineData("xml")>
    Public Sub Import_OfAnEmptyFile_IsNotValid_AndGivesNoDevices(format As String)
        Dim result = Import(FileOf("empty." & format))

        Assert.Equal(ImportResultCode.ErrorNotValid, result.Result)
        Assert.Empty(result.Devices)
    End Sub

    ''' <summary>
    ''' The engine is found from the extension of a whole path or a bare one, whatever its case.
    ''' There is no text importer, so txt gives Nothing. The filter lists the importers' extensions
    ''' in order.
    ''' </summary>
    <Fact>
    Public Sub Pools_FindTheEngineByExtension_AndListTheImportFilter()
        Assert.IsType(Of Core.ImportExport.Import.Json)(Core.ImportExport.Pools.GetImporterForExtension("C:\lists\Office.JSON"))
        Assert.IsType(Of Core.ImportExport.Export.Text)(Core.ImportExport.Pools.GetExporterForExtension("TXT"))
        Assert.Null(Core.ImportExport.Pools.GetImporterForExtension("txt"))
        Assert.Equal("*.csv;*.tsv;*.json;*.xml", Core.ImportExport.Pools.GetFilterForImporters())
    End Sub

#End Region

End Class
