Imports System.IO
Imports System.Net
Imports System.Reflection
Imports System.Reflection.Emit
Imports System.Windows.Forms
Imports FW.AppFramework
Imports Microsoft.Win32
Imports Newtonsoft.Json.Linq
Imports Xunit
Imports AddressBook = WakeOnLanEX.Types.AddressBook
Imports Common = WakeOnLanEX.Common
Imports Core = WakeOnLanEX.Core
Imports IPlugin = FW.AppFramework.Plugins.IPlugin
Imports Session = Tests.WoLSession

''' <summary>
''' WoLEX: the settings window (Save, Cancel, start with Windows), plugins, several and remote address books and the
''' Address Book Manager (behind the edition checks, lifted by the test's own call), and instrumentation (the WMI
''' stand-in's readings, the instrument pool, the counters). Downloads come from 127.0.0.1 only.
''' </summary>
<Collection("WoLEX")>
Public Class WoLSettingsTests

    ''' <summary>
    ''' Lets the tests reach private shared members of the program's types, such as the forms field
    ''' set for the Address Book Manager.
    ''' </summary>
    Private Const StaticMembers As BindingFlags = BindingFlags.Static Or BindingFlags.NonPublic Or BindingFlags.Public
    Private Const InstanceMembers As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public
    ''' <summary>
    ''' The per-user Run key that the start-with-Windows setting writes its "WoLEX" value under; the
    ''' test reads this value first and puts it back afterwards, because it changes the real user
    ''' registry.
    ''' </summary>
    Private Const RunKey As String = "Software\Microsoft\Windows\CurrentVersion\Run"

#Region " Helpers "

    ''' <summary>
    ''' Builds an address book in the JSON shape the book loader reads, one entry per device name.
    ''' Each call gets a fresh upper-case Guid, so two books built by separate calls never share
    ''' one. For example, BookJson("Office", "srv1", "srv2") gives a book named Office with two
    ''' entries.
    ''' </summary>
    Private Shared Function BookJson(name As String, ParamArray devices As String()) As JObject
        Dim entries As New JArray
        For Each device In devices
            entries.Add(New JObject From {{"General", New JObject From {{"Name", device}}}, {"Network", New JObject From {{"IP", "127.0.0.1"}, {"AutoPing", False}}}})
        Next
        Return New JObject From {{"Guid", Guid.NewGuid().ToString().ToUpper()}, {"Name", name}, {"IsEnabled", True}, {"Entries", entries}}
    End Function

    ''' <summary>
    ''' Device names in the book's own order, so assertions check order as well as content.
    ''' </summary>
    Private Shared Function Names(book As AddressBook) As String()
        Return book.Entries.Select(Function(d) d.General.Name).ToArray()
    End Function

    ''' <summary>Writes a plugin library: its Initialize keeps the host and its Dispose a flag as AppDomain data.</summary>
    Friend Shared Sub BuildPlugin(folder As String, name As String)
        ' A Save-only dynamic assembly is written into the given folder; the program loads it from
        ' disk as a library there, not from this process's memory.
        Dim asm = AppDomain.CurrentDomain.DefineDynamicAssembly(New AssemblyName(name), AssemblyBuilderAccess.Save, folder)
        ' The type is public, named "<name>.Plugin", derives from Object and implements IPlugin;
        ' the module file name matches the file that asm.Save writes below.
        Dim type = asm.DefineDynamicModule(name, name & ".dll").DefineType(name & ".Plugin", TypeAttributes.Public Or TypeAttributes.Class, GetType(Object), {GetType(IPlugin)})
        type.DefineDefaultConstructor(MethodAttributes.Public)
        ' SetData and the CurrentDomain getter are found here so the emitted IL can call them.
        Dim setData = GetType(AppDomain).GetMethod("SetData", {GetType(String), GetType(Object)})
        Dim current = GetType(AppDomain).GetProperty("CurrentDomain").GetGetMethod()
        ' Four members are implemented: three IPlugin methods and IDisposable.Dispose, each bound
        ' to its interface slot by DefineMethodOverride below.
        For Each member In {GetType(IPlugin).GetMethod("Initialize"), GetType(IPlugin).GetMethod("OnAppShutdown"), GetType(IPlugin).GetMethod("SaveSettings"), GetType(IDisposable).GetMethod("Dispose")}
            ' Public, Virtual, Final, NewSlot and HideBySig are the attributes an interface
            ' implementation takes; the return type and parameter types are copied from the
            ' interface method.
            Dim method = type.DefineMethod(member.Name, MethodAttributes.Public Or MethodAttributes.Virtual Or MethodAttributes.Final Or MethodAttributes.HideBySig Or MethodAttributes.NewSlot,
                                           member.ReturnType, member.GetParameters().Select(Function(p) p.ParameterType).ToArray())
            Dim il = method.GetILGenerator()
            ' Only Initialize and Dispose leave a trace, as AppDomain.CurrentDomain.SetData(name &
            ' "." & member, value). Initialize stores its first argument (Ldarg_1, because Ldarg_0
            ' is the instance), which is the host. Dispose stores the text "disposed". The plugin
            ' test reads these keys back.
            If member.Name = "Initialize" OrElse member.Name = "Dispose" Then
                il.Emit(OpCodes.Call, current)
                il.Emit(OpCodes.Ldstr, name & "." & member.Name)
                If member.Name = "Initialize" Then il.Emit(OpCodes.Ldarg_1) Else il.Emit(OpCodes.Ldstr, "disposed")
                ' Callvirt takes the domain, the key and the value from the stack in the order
                ' they were pushed.
                il.Emit(OpCodes.Callvirt, setData)
            End If
            ' A Boolean method returns True. Without this push its Ret would find an empty stack
            ' and the IL would be invalid. Void methods return with nothing pushed.
            If member.ReturnType Is GetType(Boolean) Then il.Emit(OpCodes.Ldc_I4_1)
            il.Emit(OpCodes.Ret)
            type.DefineMethodOverride(method, member)
        Next
        ' CreateType must finish the type before Save can write name & ".dll" into the folder
        ' given to DefineDynamicAssembly.
        type.CreateType()
        asm.Save(name & ".dll")
    End Sub

    ''' <summary>Serves one file at http://127.0.0.1:port/name until disposed.</summary>
    Private NotInheritable Class Server
        Implements IDisposable

        ''' <summary>
        ''' One HttpListener, opened in the constructor and closed by Dispose.
        ''' </summary>
        Private ReadOnly _listener As New HttpListener
        Public ReadOnly Url As String
        ''' <summary>What the file holds, read at each request.</summary>
        Public Content As String

        ''' <summary>
        ''' Binding a TcpListener to port 0 lets the system choose a free loopback port; it is
        ''' stopped again so the HttpListener can take that port.
        ''' </summary>
        Public Sub New(name As String)
            Dim probe As New Sockets.TcpListener(IPAddress.Loopback, 0)
            probe.Start()
            Dim port = CType(probe.LocalEndpoint, IPEndPoint).Port
            probe.Stop()
            Url = $"http://127.0.0.1:{port}/{name}"
            ' The prefix is the root, so every request reaches the loop below, which decides
            ' between 200 and 404.
            _listener.Prefixes.Add($"http://127.0.0.1:{port}/")
            _listener.Start()
            ' A background task answers one request at a time while the listener is open. When
            ' Dispose closes the listener, the pending GetContext throws, the Catch swallows the
            ' error and the task ends.
            Threading.Tasks.Task.Run(Sub()
                                         Try
                                             While _listener.IsListening
                                                 Dim context = _listener.GetContext()
                                                 ' Content is read again at each request, so a test
                                                 ' can set or change it after the server has started.
                                                 Dim body = Text.Encoding.UTF8.GetBytes(Content)
                                                 ' Only the exact path is served. With Url
                                                 ' ".../book.json", a request for "/book.json" gets
                                                 ' 200 and the body; any other path gets 404 with no
                                                 ' body.
                                                 context.Response.StatusCode = If(context.Request.Url.AbsolutePath = "/" & name, 200, 404)
                                                 If context.Response.StatusCode = 200 Then context.Response.OutputStream.Write(body, 0, body.Length)
                                                 context.Response.Close()
                                             End While
                                         Catch ex As Exception
                                         End Try
                                     End Sub)
        End Sub

        ''' <summary>
        ''' Closing the listener ends the serving loop through the exception raised in GetContext.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
            _listener.Close()
        End Sub
    End Class

    ''' <summary>Runs the UI until the condition holds or the time is up.</summary>
    Private Shared Function WaitFor(condition As Func(Of Boolean), Optional seconds As Integer = 10) As Boolean
        ' Pumps the message loop every 50 ms so that timer ticks and BackgroundWorker completions
        ' on the UI thread can run. The last check is returned, so a condition that becomes true
        ' right at the deadline still counts.
        Dim until = DateTime.Now.AddSeconds(seconds)
        While Not condition() AndAlso DateTime.Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        End While
        Return condition()
    End Function

#End Region

#Region " Settings, start with Windows, plugins "

    ''' <summary>
    ''' Four settings are changed in the window and saved. The test checks that they take effect at
    ''' once, then restarts the program on the same data folder to check that they were written.
    ''' </summary>
    <Fact>
    Public Sub Settings_Save_AppliesAtOnce_AndKeepsAcrossRestart()
        Using s As New Session(showWindow:=True)
            Dim form As New WakeOnLanEX.Forms.Settings()
            form.Show()
            form.numNetwork_PingAddressBookEntriesInterval.Value = 20
            form.chkStartup_StartMinimised.Checked = True
            form.chkInterface_OverrideColourAccent.Checked = True
            form.swaInterface_OverrideColourAccent.SwatchColor = Color.Tomato
            form.cmdSave.PerformClick()
            Application.DoEvents()

            ' Applied at once: the banner takes the new accent, the theme moves to it.
            Assert.Equal(Color.Tomato.ToArgb(), s.Main.graNoEntries.StartColor.ToArgb())
            ' Completes the theme's colour transition, so Accent holds the target colour and not a
            ' colour partway through the animation.
            FW.MetroBackend.ActiveTheme.FinishAnimation()
            Assert.Equal(Color.Tomato.ToArgb(), FW.MetroBackend.ActiveTheme.Colors.Accent.ToArgb())

            ' Restart disposes the App, which saves the settings, then builds a new one on the
            ' same folder, so the values below are read back from disk.
            s.Restart()
            With Common.Settings.Main
                Assert.Equal(20, .Network.PingAddressBookEntriesInterval)
                Assert.True(.Startup.StartMinimised)
                Assert.True(.Gui.EnableOverrideAccentColour)
                Assert.Equal(Color.Tomato.ToArgb(), .Gui.OverrideAccentColour.ToArgb())
            End With
        End Using
    End Sub

    <Fact>
    Public Sub Settings_Cancel_KeepsTheSavedValues()
        Using s As New Session(showWindow:=True)
            Dim form As New WakeOnLanEX.Forms.Settings()
            form.Show()
            ' 33 is entered and then cancelled; the assertion below relies on the saved interval
            ' being a different value.
            form.numNetwork_PingAddressBookEntriesInterval.Value = 33
            form.cmdCancel.PerformClick()
            Application.DoEvents()

            Assert.NotEqual(33, Common.Settings.Main.Network.PingAddressBookEntriesInterval)
        End Using
    End Sub

    <Fact>
    Public Sub Settings_StartWithWindows_WritesAndClearsTheRunEntry()
        ' The null-conditional operator gives Nothing when the Run key does not exist, and the
        ' Finally block then deletes the value instead of restoring it.
        Dim previous = Registry.CurrentUser.OpenSubKey(RunKey)?.GetValue("WoLEX")
        Try
            Using s As New Session(showWindow:=True)
                Dim form As New WakeOnLanEX.Forms.Settings()
                form.Show()
                form.chkStartup_StartWithWindows.Checked = True
                form.cmdSave.PerformClick()
                ' After Save, the Run value holds the program's path, and the command line ends
                ' with the minimise switch.
                Dim value = CStr(Registry.CurrentUser.OpenSubKey(RunKey).GetValue("WoLEX"))
                Assert.Contains(s.App.Locations.File.Application, value)
                Assert.EndsWith("-minimise", value)

                ' A new Settings window reads the stored state back, so a ticked box shows that
                ' the Run value is detected.
                form = New WakeOnLanEX.Forms.Settings()
                form.Show()
                Assert.True(form.chkStartup_StartWithWindows.Checked)
                form.chkStartup_StartWithWindows.Checked = False
                form.cmdSave.PerformClick()
                ' Unticking removes the value completely rather than leaving it empty.
                Assert.Null(Registry.CurrentUser.OpenSubKey(RunKey).GetValue("WoLEX"))
            End Using
        Finally
            ' Puts back the value found before the test, or deletes the test's own value. Passing
            ' False means no error is raised if the value is already gone.
            If previous IsNot Nothing Then Registry.CurrentUser.CreateSubKey(RunKey).SetValue("WoLEX", previous) Else Registry.CurrentUser.CreateSubKey(RunKey).DeleteValue("WoLEX", False)
        End Try
    End Sub

    <Fact>
    Public Sub Plugins_ALibraryInThePluginsFolder_IsStartedWithTheHost_AndDisposedOnExit()
        ' A unique name per run keeps the saved library and its AppDomain data keys apart from any
        ' earlier run in the same process, because AppDomain data lasts as long as the process.
        Dim name = "WoLSettingsPlugin" & Guid.NewGuid().ToString("N").Substring(0, 8)
        Using s As New Session(plugin:=name)
            ' The plugins folder holds only this library, so exactly one plugin is listed, and it
            ' has been initialised.
            Dim plugin = s.App.Plugins.List.Single()
            Assert.True(plugin.IsInitialized)
            ' The session assigns Common.Forms.Main before Common.Plugins.Initialize, so the host
            ' passed to Initialize already refers to this main window.
            Dim host = Assert.IsType(Of WakeOnLanEX.Plugins.PluginHost)(AppDomain.CurrentDomain.GetData(name & ".Initialize"))
            Assert.Same(s.Main, host.MainForm.Form)
            ' Dispose has not run yet. CloseMain closes the window as the user would, and that
            ' disposes the plugin.
            Assert.Null(AppDomain.CurrentDomain.GetData(name & ".Dispose"))
            s.CloseMain()
            Assert.Equal("disposed", AppDomain.CurrentDomain.GetData(name & ".Dispose"))
        End Using
    End Sub

#End Region

#Region " Address books "

    <Fact>
    Public Sub AddressBooks_FreeEdition_KeepsTheOneMainBook()
        ' In an unlicensed session only the Main book is loaded, even though Other.jso sits in the
        ' same folder.
        Using s As New Session(New Dictionary(Of String, JObject) From {{"Main.jso", BookJson("Main", "pc1")}, {"Other.jso", BookJson("Other", "pc2")}})
            Assert.Equal({"Main"}, Core.AddressBooks.List.Select(Function(b) b.Name))
            Assert.Equal({"pc1"}, Names(Core.AddressBooks.List(0)))
        End Using
        ' With no book files at all, the scan creates Main.jso.
        Using s As New Session()
            Assert.Equal("Main", Core.AddressBooks.List.Single().Name)
            Assert.True(File.Exists(Path.Combine(s.BookFolder, "Main.jso")))
        End Using
    End Sub

    <Fact>
    Public Sub AddressBooks_Several_ScanLoadAndSave()
        ' The licensed session lifts the single-book limit, so both files are scanned.
        Using s As New Session(New Dictionary(Of String, JObject) From {{"Home.jso", BookJson("Home", "pc1")}, {"Office.jso", BookJson("Office", "srv1", "srv2")}}, licensed:=True)
            Assert.Equal({"Home", "Office"}, Core.AddressBooks.List.Select(Function(b) b.Name).OrderBy(Function(n) n))
            Dim office = Core.AddressBooks.List.Single(Function(b) b.Name = "Office")
            Assert.Equal({"srv1", "srv2"}, Names(office))
            ' Each loaded entry points back to the book it belongs to.
            Assert.Same(office, office.Entries(0).Parent)

            office.Description = "Changed"
            ' The source and its credentials are changed here to check that they survive a save
            ' and reload.
            office.Source = AddressBook.Sources.RemoteHttp
            office.RemoteSource.UserName = "user"
            office.RemoteSource.Password = "secret"
            Core.AddressBooks.Save(office)
            ' The file name comes from the book name with the space removed: "New Book" becomes
            ' NewBook.jso, as the last assertion shows.
            Dim created = Core.AddressBooks.Create("New Book", "made here", True)

            ' Scan rebuilds the list from disk: two existing books plus the created one makes
            ' three.
            Core.AddressBooks.Scan()
            Assert.Equal(3, Core.AddressBooks.List.Count)
            Dim reloaded = Core.AddressBooks.List.Single(Function(b) b.Name = "Office")
            Assert.Equal("Changed", reloaded.Description)
            Assert.Equal(AddressBook.Sources.RemoteHttp, reloaded.Source)
            Assert.Equal("secret", reloaded.RemoteSource.Password)
            Assert.Equal(Path.Combine(s.BookFolder, "NewBook.jso"), created.FileName)
        End Using
    End Sub

    <Fact>
    Public Sub AddressBooks_ToolbarList_SwitchesTheActiveBook_AndKeepsTheChoice()
        Using s As New Session(New Dictionary(Of String, JObject) From {{"Home.jso", BookJson("Home", "pc1")}, {"Office.jso", BookJson("Office", "srv1", "srv2")}}, licensed:=True, showWindow:=True)
            Assert.True(s.Main.tbrMain_AddressBooks.Visible)
            Dim office = Core.AddressBooks.List.Single(Function(b) b.Name = "Office")
            ' Choosing in the toolbar list makes the book active, fills the list view with its two
            ' entries and stores its Guid as the last selected book.
            s.Main.tbrMain_AddressBooks.SelectedItem = office
            Assert.Same(office, Core.AddressBooks.Active)
            Assert.Equal(2, s.Main.lvwAddressBook.Items.Count)
            Assert.Equal(office.Guid, Common.Settings.Main.AddressBooks.LastSelected)

            ' Display selects the active book in the toolbar list again.
            Core.AddressBooks.Display()
            Assert.Same(office, s.Main.tbrMain_AddressBooks.SelectedItem)
        End Using
    End Sub

    <Fact>
    Public Sub AddressBooks_Synchronise_DownloadsTheServedBook_ManuallyAndByTheTimer()
        Using server As New Server("book.json")
            ' The served copy carries its own source settings, as a book exported from the manager does.
            Dim served = BookJson("Remote", "r1", "r2")
            ' The served copy and the local copy carry the same source settings, so the downloaded
            ' book keeps them.
            served("Source") = 1
            served("RemoteSource") = New JObject From {{"Url", server.Url}, {"SyncType", 1}, {"SyncInterval", 1}}
            server.Content = served.ToString()
            ' The local book holds only "old", so finding r1 and r2 afterwards shows that the
            ' download replaced its entries.
            Dim local = BookJson("Remote", "old")
            local("Source") = 1
            local("RemoteSource") = New JObject From {{"Url", server.Url}, {"SyncType", 1}, {"SyncInterval", 1}}
            Using s As New Session(New Dictionary(Of String, JObject) From {{"Remote.jso", local}}, licensed:=True, showWindow:=True)
                Dim book = Core.AddressBooks.List.Single()
                ' True marks a manual run; the result holds the downloaded book or an error
                ' message.
                Dim result = Core.AddressBooks.Synchronise(book, True)
                Assert.True(result.Successful, result.ErrorMessage)
                Assert.Equal({"r1", "r2"}, Names(result.AddressBook))
                ' The downloaded book keeps the local file name, so it replaces the file in place,
                ' and no ".new" file is left beside it.
                Assert.Equal(book.FileName, result.AddressBook.FileName)
                Assert.Equal({"r1", "r2"}, Names(Core.AddressBooks.Load(book.FileName)))
                Assert.False(File.Exists(book.FileName & ".new"))
                ' A manual-only book is left alone by the timer's run.
                Assert.False(Core.AddressBooks.Synchronise(result.AddressBook, False).Successful)

                ' An Auto book whose interval has passed is synchronised by the one-minute timer's run.
                Dim auto = Core.AddressBooks.List.Single()
                ' The entries are cleared so that a count of two can only come from a fresh
                ' download.
                auto.Entries.Clear()
                auto.RemoteSource.SyncType = AddressBook.RemoteSourceSyncTypes.Auto
                ' The interval is two minutes and the last synchronisation was three minutes ago;
                ' since 3 > 2, the book is due.
                auto.RemoteSource.SyncInterval = 2
                auto.RemoteSource.LastSynchronised = DateTime.Now.AddMinutes(-3)
                ' False marks the timer's run. It finishes asynchronously, so WaitFor pumps the UI
                ' and reads List.Single() again at each poll, because synchronising can replace
                ' the book object.
                Core.AddressBooks.SynchroniseAll(False)
                Assert.True(WaitFor(Function() Core.AddressBooks.List.Single().Entries.Count = 2))
                ' The toolbar list shows the replaced book object, not the old one.
                Assert.Same(Core.AddressBooks.List.Single(), s.Main.tbrMain_AddressBooks.Items(0))
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub AddressBooks_AReadOnlyBook_CannotBeChanged()
        Dim locked = BookJson("Locked", "pc1")
        ' IsReadOnly in the JSON marks the book read-only when it is loaded.
        locked("IsReadOnly") = True
        Using s As New Session(New Dictionary(Of String, JObject) From {{"Main.jso", BookJson("Main", "pc1")}, {"Locked.jso", locked}}, licensed:=True, showWindow:=True)
            Dim book = Core.AddressBooks.List.Single(Function(b) b.Name = "Locked")
            ' With a read-only book active and one of its devices selected, the add, edit and
            ' remove buttons are disabled and the read-only label is shown. Switching to a
            ' writable book enables add and edit again.
            Core.AddressBooks.Active = book
            Core.Devices.SelectedDevice = book.Entries(0)
            Assert.False(s.Main.tbrMain_AddEntry.Enabled)
            Assert.False(s.Main.tbrMain_EditEntry.Enabled)
            Assert.False(s.Main.tbrMain_RemoveEntry.Enabled)
            Assert.True(s.Main.labAddressBookIsReadOnly.Visible)

            Dim writable = Core.AddressBooks.List.Single(Function(b) b.Name = "Main")
            Core.AddressBooks.Active = writable
            Core.Devices.SelectedDevice = writable.Entries(0)
            Assert.True(s.Main.tbrMain_AddEntry.Enabled)
            Assert.True(s.Main.tbrMain_EditEntry.Enabled)
            Assert.False(s.Main.labAddressBookIsReadOnly.Visible)
            ' The selection is cleared before the session is disposed.
            Core.Devices.SelectedDevice = Nothing
        End Using
    End Sub

    <Fact>
    Public Sub AddressBookManager_AddsRemovesAndKeepsOneEnabledBook_SavingOnClose()
        Using s As New Session(New Dictionary(Of String, JObject) From {{"Home.jso", BookJson("Home", "pc1")}, {"Office.jso", BookJson("Office", "srv1")}}, licensed:=True, showWindow:=True)
            Dim manager As New WakeOnLanEX.Forms.AddressBookManager()
            ' Stores this window in the forms field, so program code that reaches the manager
            ' through Common.Forms finds this instance.
            GetType(Common.Forms).GetField("_addressBookManager", StaticMembers).SetValue(Nothing, manager)
            manager.Show()
            Assert.Equal(2, manager.lvwBooks.Items.Count)

            ' The first Add writes New.jso and the second writes "New 1.jso". Remove then deletes
            ' the book just added, as the file check shows.
            manager.tbrMain_Add.PerformClick()
            Assert.True(File.Exists(Path.Combine(s.BookFolder, "New.jso")))
            manager.tbrMain_Add.PerformClick()
            Dim second = Path.Combine(s.BookFolder, "New 1.jso")
            Assert.True(File.Exists(second))
            manager.tbrMain_Remove.PerformClick()
            Assert.False(File.Exists(second))

            ' Every row is unticked, but one stays ticked: the manager keeps at least one book
            ' enabled.
            For Each item As ListViewItem In manager.lvwBooks.Items
                item.Checked = False
            Next
            Assert.Equal(1, manager.lvwBooks.CheckedItems.Count)
            ' Closing the manager saves the books: Home, Office and New make three, with one
            ' enabled. Scanning again shows that this state was written to disk.
            manager.Close()

            Assert.Equal(3, Core.AddressBooks.List.Count)
            Assert.Equal(1, Core.AddressBooks.List.Where(Function(b) b.IsEnabled).Count())
            Core.AddressBooks.Scan()
            Assert.Equal(1, Core.AddressBooks.List.Where(Function(b) b.IsEnabled).Count())
        End Using
    End Sub

    <Fact>
    Public Sub AddressBookManager_Sync_StoresTheServedBookInPlaceOfTheNewOne()
        Using server As New Server("shared.json")
            Dim served = BookJson("Shared", "s1", "s2")
            served("Source") = 1
            served("RemoteSource") = New JObject From {{"Url", server.Url}, {"SyncType", 1}, {"SyncInterval", 1}}
            server.Content = served.ToString()
            Using s As New Session(New Dictionary(Of String, JObject) From {{"Home.jso", BookJson("Home", "pc1")}}, licensed:=True, showWindow:=True)
                Dim manager As New WakeOnLanEX.Forms.AddressBookManager()
                GetType(Common.Forms).GetField("_addressBookManager", StaticMembers).SetValue(Nothing, manager)
                manager.Show()
                ' A new book is added, given the remote source (index 1) and pointed at the
                ' server, then synchronised from the toolbar.
                manager.tbrMain_Add.PerformClick()
                manager.cboProperty_Source.SelectedIndex = 1
                manager.txtProperties_SourceRemote_HttpUrl.Text = server.Url
                manager.tbrMain_Sync.PerformClick()
                Dim book = CType(manager.lvwBooks.SelectedItems(0).Tag, AddressBook)
                Assert.Equal({"s1", "s2"}, Names(book))
                ' The stored file name comes from the last part of the URL, with the .jso
                ' extension: "shared.json" becomes "shared.jso". The placeholder New.jso is
                ' removed.
                Assert.Equal(Path.Combine(s.BookFolder, "shared.jso"), book.FileName)
                Assert.False(File.Exists(Path.Combine(s.BookFolder, "New.jso")))
                manager.Close()
                ' After the manager closes, a rescan lists Home and the downloaded Shared book.
                Core.AddressBooks.Scan()
                Assert.Equal({"Home", "Shared"}, Core.AddressBooks.List.Select(Function(b) b.Name).OrderBy(Function(n) n))
            End Using
        End Using
    End Sub

#End Region

#Region " Instrumentation "

    ''' <summary>A device of the given address whose readings are taken; waits for the first poll to finish.</summary>
    Private Shared Function Instrument(ip As String, Optional nic As String = Nothing) As WakeOnLanEX.Types.Device
        ' The device is built with the first book as its parent; Initialize starts taking its
        ' readings, and callers wait with WaitFor.
        Dim device As New WakeOnLanEX.Types.Device(Core.AddressBooks.List(0))
        device.Network.IP = ip
        If nic IsNot Nothing Then device.Instrumentation.NicName = nic
        device.Instrumentation.Initialize()
        Return device
    End Function

    <Fact>
    Public Sub Instrumentation_ParsesTheQueryResults()
        Using s As New Session(licensed:=True)
            ' Replaces the answers by class name; Session.Dispose restores the default answerer.
            WakeOnLanEX.Stubs.LocalMachine.Answer =
                Function(className)
                    Select Case className
                        Case "Win32_PerfFormattedData_PerfOS_System"
                            ' An uptime of 93784 seconds is 1 day, 2 hours, 3 minutes and 4
                            ' seconds (86400 + 7200 + 180 + 4). A write rate of 2048 bytes shows
                            ' as "2 KB/s", and 0 shows as "0".
                            Return New List(Of Dictionary(Of String, Object)) From {New Dictionary(Of String, Object) From {
                                {"SystemUptime", 93784UL}, {"Processes", 123UI}, {"FileReadBytesPerSec", 0UL}, {"FileWriteBytesPerSec", 2048UL}}}
                        Case "Win32_PerfFormattedData_Counters_ProcessorInformation"
                            ' The "_Total" row is used (2600, 37), not the single processor row
                            ' (1000, 99).
                            Return New List(Of Dictionary(Of String, Object)) From {
                                New Dictionary(Of String, Object) From {{"Name", "0,0"}, {"ProcessorFrequency", 1000UI}, {"PercentProcessorTime", 99UL}},
                                New Dictionary(Of String, Object) From {{"Name", "_Total"}, {"ProcessorFrequency", 2600UI}, {"PercentProcessorTime", 37UL}}}
                        Case Else
                            ' The configured adapter name, written with square brackets for
                            ' parentheses, an underscore for the slash and a slash for the hash,
                            ' matches the first row. The readings are therefore 500 and 700, not
                            ' the 1 and 1 of the Other row.
                            Return New List(Of Dictionary(Of String, Object)) From {
                                New Dictionary(Of String, Object) From {{"Name", "Intel[R] PRO_1000 /2"}, {"BytesSentPersec", 500UL}, {"BytesReceivedPersec", 700UL}},
                                New Dictionary(Of String, Object) From {{"Name", "Other"}, {"BytesSentPersec", 1UL}, {"BytesReceivedPersec", 1UL}}}
                    End Select
                End Function
            Dim readings = Instrument("127.0.0.1", "Intel(R) PRO/1000 #2").Instrumentation
            ' A non-zero sent rate shows that a poll has finished, so the other readings can be
            ' checked.
            Assert.True(WaitFor(Function() readings.DeviceNetworkSentPerSec <> 0))
            Assert.Equal(New TimeSpan(1, 2, 3, 4), readings.DeviceUptime)
            Assert.Equal(123, readings.DeviceProcesses)
            Assert.Equal("0", readings.DeviceFileReadBytesSec)
            Assert.Equal("2 KB/s", readings.DeviceFileWriteBytesSec)
            Assert.Equal(2600, readings.DeviceCpuFrequency)
            Assert.Equal(37, readings.DeviceCpuUsage)
            Assert.Equal(500, readings.DeviceNetworkSentPerSec)
            Assert.Equal(700, readings.DeviceNetworkReceivedPerSec)
        End Using
    End Sub

    <Fact>
    Public Sub Instrumentation_ToolbarButtonOpensTheWindowForThisMachine_OnlyWithTheFeature_OtherHostsAreRefused()
        Dim book = New Dictionary(Of String, JObject) From {{"Home.jso", BookJson("Home", "pc1")}}
        ' Without the feature, the Instrumentation button is hidden.
        Using s As New Session(book, showWindow:=True)
            ' The Free edition hides the button.
            Assert.False(s.Main.tbrMain_Instrumentation.Visible)
        End Using
        Using s As New Session(book, licensed:=True, showWindow:=True)
            ' Loads the instrument pool, which the window uses for its rows.
            Core.Instrumentation.Load()
            Dim device = s.Device("pc1")
            s.Main.lvwAddressBook.Items(0).Selected = True
            Application.DoEvents()
            Dim button = s.Main.tbrMain_Instrumentation
            Assert.True(button.Visible AndAlso button.Enabled)
            button.PerformClick()
            ' The button opens a window stored in Common.Forms.Instrumentations, keyed by the
            ' selected device. It lists eight instruments in four groups.
            Dim window = Common.Forms.Instrumentations(device)
            Dim items = window.lvwStats.Items.Cast(Of ListViewItem)
            Assert.Equal({"Uptime", "Processes", "Read I/O", "Write I/O", "Frequency", "Usage", "Bytes Received", "Bytes Sent"}, items.Select(Function(i) i.Text))
            Assert.Equal({"System", "I/O", "CPU", "Network"}, window.lvwStats.Groups.Cast(Of ListViewGroup).Select(Function(g) g.Header))
            ' The user ticks each instrument in the Show menu.
            For Each item In window.ctxStats_Show.DropDownItems.Cast(Of ToolStripMenuItem).SelectMany(Function(c) c.DropDownItems.Cast(Of ToolStripMenuItem)).ToList()
                item.PerformClick()
            Next
            ' "-" marks a reading that has not arrived yet. The first row, Uptime, must then be a
            ' positive number.
            Assert.True(WaitFor(Function() items.All(Function(i) i.SubItems(1).Text <> "-")))
            Assert.True(CLng(items.First().SubItems(1).Text) > 0)
            ' A second click closes it.
            button.PerformClick()
            ' The second click closes the window and removes its entry from the dictionary.
            Assert.False(Common.Forms.Instrumentations.ContainsKey(device))

            ' For an address other than this machine, polling ends in the Error status and adds a
            ' history entry.
            Dim remote = Instrument("192.0.2.1")
            Assert.True(WaitFor(Function() remote.Instrumentation.Status = WakeOnLanEX.Types.DeviceClasses.Instrumentation.Statuses.Error))
            Assert.Contains(remote.History.Items, Function(i) i.Text.Contains("Instrumentation may not be available"))
        End Using
    End Sub

    <Fact>
    Public Sub InstrumentPool_LoadsAndSaves()
        Using s As New Session(licensed:=True)
            Dim file = s.App.Locations.File.Custom("AppData-Instruments")
            ' Load writes the pool file if it is missing, so the file exists afterwards and the
            ' pool carries version 0.2.0.0.
            Core.Instrumentation.Load()
            Assert.True(IO.File.Exists(file))
            Assert.Equal(New Version(0, 2, 0, 0), Core.Instrumentation.Pool.Version)
            Core.Instrumentation.Pool.List.Clear()
            ' The constructor takes category, name, Guid, description, class name and property
            ' name in that order, as the assertion below confirms.
            Core.Instrumentation.Pool.List.Add(New WakeOnLanEX.Types.DeviceClasses.ExtendedInstrumentation.Instrument("CPU", "Usage", "G1", "Processor use.", "Win32_X", "P1"))
            Core.Instrumentation.Pool.List.Add(New WakeOnLanEX.Types.DeviceClasses.ExtendedInstrumentation.Instrument("CPU", "Frequency", "G2", "Clock.", "Win32_X", "P2"))
            Core.Instrumentation.Save()

            ' Clearing the pool makes Load read the saved file, not keep the list still held in
            ' memory.
            Core.Instrumentation.Pool = Nothing
            Core.Instrumentation.Load()
            Dim usage = Core.Instrumentation.Pool.List(0)
            Assert.Equal({"Usage", "Frequency"}, Core.Instrumentation.Pool.List.Select(Function(i) i.Name))
            Assert.Equal(("CPU", "G1", "Processor use.", "Win32_X", "P1"), (usage.Category, usage.Guid, usage.Description, usage.ClassName, usage.PropertyName))
        End Using
    End Sub

    <Fact>
    Public Sub InstrumentationCounters_ListThisMachinesCategories_OnceWhenRefreshedWhileListing()
        Using s As New Session(licensed:=True)
            Dim device As New WakeOnLanEX.Types.Device(Core.AddressBooks.List(0))
            device.Network.IP = "127.0.0.1"
            ' Refreshed while a slow read still runs, it lists each category once.
            Using window As New WakeOnLanEX.Forms.InstrumentationCounters(device)
                ' The replacement worker blocks in DoWork until release is set, so the window sees
                ' a listing that is still running when it refreshes.
                Dim release As New Threading.ManualResetEvent(False)
                Dim slow As New System.ComponentModel.BackgroundWorker()
                AddHandler slow.DoWork, Sub() release.WaitOne(10000)
                ' Set through the WithEvents property, so the window's own handlers run after the wait.
                Dim worker = window.GetType().GetProperty("bkgWorker", InstanceMembers)
                ' Setting the WithEvents property attaches the window's handlers to this worker,
                ' so its completion runs the window's own listing code.
                worker.SetValue(window, slow)
                slow.RunWorkerAsync()
                WoLBookTests.MessagesShownBy(Sub()
                                                 ' The refresh may put a new worker in the property.
                                                 ' The loop below pumps messages until that new
                                                 ' worker finishes; it is skipped if the worker was
                                                 ' not replaced.
                                                 window.GetType().GetMethod("EnumeratePerformanceCounterCategories", InstanceMembers).Invoke(window, Nothing)
                                                 Dim refreshed = CType(worker.GetValue(window), System.ComponentModel.BackgroundWorker)
                                                 While refreshed IsNot slow AndAlso refreshed.IsBusy
                                                     Application.DoEvents()
                                                 End While
                                                 ' The slow worker is released only after the refresh
                                                 ' has completed, so its completion arrives last.
                                                 ' That order would list each category twice if the
                                                 ' results were appended instead of replaced.
                                                 release.Set()
                                                 While slow.IsBusy
                                                     Application.DoEvents()
                                                 End While
                                             End Sub)
                Dim categories = CType(window.GetType().GetField("performanceCounters", InstanceMembers).GetValue(window), List(Of WakeOnLanEX.Types.Instrumentation.PerfCounterCategory))
                ' The count of categories equals the count of distinct names, so no category
                ' appears twice.
                Assert.Equal(categories.Count, categories.Select(Function(c) c.Category).Distinct().Count())
                Dim processor = categories.Single(Function(c) c.Category = "Processor")
                ' The Processor category has one counter entry, whose instances include "_Total"
                ' and whose counters are not empty.
                Assert.Contains("_Total", processor.Counters.Single().Instances)
                Assert.NotEmpty(processor.Counters.Single().Counters)
            End Using
        End Using
    End Sub

#End Region

End Class
