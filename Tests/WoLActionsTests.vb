Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports System.Windows.Forms
Imports FW.AppFramework
Imports Newtonsoft.Json.Linq
Imports Xunit
Imports ActionType = WakeOnLanEX.Enumerations.ActionType
Imports Common = WakeOnLanEX.Common
Imports Core = WakeOnLanEX.Core
Imports Session = Tests.WoLSession

''' <summary>
''' WoLEX: wake-up, log-off, restart and shutdown from the window and the command line; custom actions and device
''' events. Every device points at 127.0.0.1, each wake-up at a listener of this test.
''' </summary>
<Collection("WoLEX")>
Public Class WoLActionsTests

    ''' <summary>
    ''' Binding flags that reach static members of any visibility; the visual-styles test uses them
    ''' to get at a private static field of Application.
    ''' </summary>
    Private Const StaticMembers As BindingFlags = BindingFlags.Static Or BindingFlags.NonPublic Or BindingFlags.Public
    ''' <summary>
    ''' The two MACs differ only in their last byte, so the separator test can put the received
    ''' packets in a fixed order by that byte.
    ''' </summary>
    Private Const Mac1 As String = "AA-BB-CC-DD-EE-01"
    Private Const Mac2 As String = "AA-BB-CC-DD-EE-02"

#Region " Helpers "

    ''' <summary>
    ''' Builds one device in the JSON shape a Session loads. The IP is always loopback and the port
    ''' is the caller's, usually a listener's. AutoPing is off. ticked becomes IsChecked, which
    ''' decides whether a toolbar wake-up or custom action includes the device.
    ''' </summary>
    Private Shared Function DeviceJson(name As String, mac As String, port As Integer, Optional ticked As Boolean = True, Optional events As JObject = Nothing) As JObject
        Dim device As New JObject From {
            {"General", New JObject From {{"Name", name}, {"Group", "Lab"}, {"IsChecked", ticked}}},
            {"Network", New JObject From {{"MacID", mac}, {"IP", "127.0.0.1"}, {"Port", port}, {"AutoPing", False}}}}
        ' Without events the Events key is left out, so the device keeps whatever the load gives
        ' it.
        If events IsNot Nothing Then device("Events") = events
        Return device
    End Function

    ''' <summary>
    ''' The action runs /bin/sh with the script path followed by the parameters, so the shell runs
    ''' the script and passes the filled-in placeholders to it as arguments.
    ''' </summary>
    Private Shared Function ActionJson(guid As String, script As String, parameters As String) As JObject
        Return New JObject From {{"Name", "echo"}, {"Guid", guid}, {"Filename", "/bin/sh"}, {"Parameters", script & " " & parameters}, {"IsEnabled", True}}
    End Function

    ''' <summary>A UDP listener on 127.0.0.1 at a free port.</summary>
    Private Shared Function Listener() As UdpClient
        ' Port 0 lets the system pick a free port; PortOf reads back the one it chose.
        Return New UdpClient(New IPEndPoint(IPAddress.Loopback, 0))
    End Function

    Private Shared Function PortOf(listener As UdpClient) As Integer
        ' A bound UdpClient's local end point is an IPEndPoint, so the cast yields the chosen
        ' port.
        Return CType(listener.Client.LocalEndPoint, IPEndPoint).Port
    End Function

    ''' <summary>The packets the listener got, runs the window messages while it waits for <paramref name="count"/>.</summary>
    Private Shared Function Received(listener As UdpClient, count As Integer, Optional seconds As Integer = 10) As List(Of Byte())
        ' Stops at count packets or after the time limit, whichever comes first, so it can return
        ' fewer than asked. Asking for more than expected makes the assertion catch extra packets:
        ' Received(first, 2, 3) waits three seconds for a second packet that must not come.
        Dim packets As New List(Of Byte())
        Dim watch = Stopwatch.StartNew()
        While packets.Count < count AndAlso watch.Elapsed.TotalSeconds < seconds
            If listener.Available > 0 Then
                Dim from As IPEndPoint = Nothing
                ' The sender's end point is filled in but not used.
                packets.Add(listener.Receive(from))
            Else
                ' The program sends from handlers that run on the window thread, so messages must
                ' be pumped while waiting.
                Application.DoEvents()
                Threading.Thread.Sleep(10)
            End If
        End While
        Return packets
    End Function

    ''' <summary>The magic packet: six FF bytes and the MAC sixteen times.</summary>
    Private Shared Function MagicPacket(mac As String) As Byte()
        ' "AA-BB-CC-DD-EE-01" gives the six bytes AA BB CC DD EE 01, so the packet is 6 + 16 × 6 =
        ' 102 bytes long.
        Dim bytes = mac.Split("-"c).Select(Function(b) Convert.ToByte(b, 16)).ToArray()
        ' Repeat yields the same array sixteen times; SelectMany flattens them after the six FF
        ' bytes.
        Return Enumerable.Repeat(CByte(&HFF), 6).Concat(Enumerable.Repeat(bytes, 16).SelectMany(Function(b) b)).ToArray()
    End Function

    ''' <summary>The lines of the file once it has <paramref name="count"/> of them (10 seconds at most).</summary>
    Friend Shared Function LinesOf(file As String, count As Integer) As String()
        ' Re-reads the whole file every 20 ms while pumping messages, because the program writes
        ' it from handlers or child processes. Returns an empty array if the file never appears,
        ' and can return more lines than count.
        Dim watch = Stopwatch.StartNew()
        Dim lines As String() = {}
        Do
            Application.DoEvents()
            Threading.Thread.Sleep(20)
            If IO.File.Exists(file) Then lines = IO.File.ReadAllLines(file)
        Loop While lines.Length < count AndAlso watch.Elapsed.TotalSeconds < 10
        Return lines
    End Function

#End Region

#Region " Wake-up, log-off, restart, shutdown "

    ''' <summary>
    ''' PC3 is unticked but aims at the same listener as PC1, so anything beyond PC1's single packet
    ''' at first means an unticked device was woken.
    ''' </summary>
    <Fact>
    Public Sub WakeUp_SendsEachTickedDevicesPacketToItsAddressAndPort()
        Using first = Listener(), second = Listener()
            Using s As New Session(New JArray(DeviceJson("PC1", Mac1, PortOf(first)), DeviceJson("PC2", Mac2, PortOf(second)), DeviceJson("PC3", "AA-BB-CC-DD-EE-03", PortOf(first), ticked:=False)))
                s.Main.tbrMain_Action_WakeUp.PerformClick()
                ' Waits up to three seconds for a second packet; getting only one proves PC3 sent
                ' nothing.
                Dim atFirst = Received(first, 2, 3)
                Assert.Equal({MagicPacket(Mac1)}, atFirst)
                Assert.Equal({MagicPacket(Mac2)}, Received(second, 1))
                Assert.Equal("Wake-up sent.", s.Device("PC1").InternalState.ListViewItem.SubItems("status").Text)
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Five devices share one MAC and port; PC4 is the only one left unselected, so it must be the
    ''' only row and the only name left in the book.
    ''' </summary>
    <Fact>
    Public Sub RemoveSelected_SeveralGroupedDevices_LeavesTheListAndTheBook()
        Dim devices As New JArray
        For i = 1 To 5
            Dim device = DeviceJson("PC" & i, Mac1, 9)
            ' Even numbers (PC2, PC4) go to group A and odd ones (PC1, PC3, PC5) to group B, so
            ' the selection spans both groups.
            device("General")("Group") = If(i Mod 2 = 0, "A", "B")
            devices.Add(device)
        Next
        ' Mono lays the groups out only with visual styles, which the program (without -basicui) has on.
        Dim visualStyles = GetType(Application).GetField("visual_styles_enabled", StaticMembers)
        ' The field is shared by every test in the collection, so the Finally sets it back to
        ' False.
        visualStyles.SetValue(Nothing, True)
        Try
            Using s As New Session(devices)
                ' Without this a confirmation box would stop the remove click.
                Common.Settings.Main.Advanced.ConfirmDeviceRemoval = False
                s.Main.Refresh()
                ' As a click on PC1 and a shift-click on PC2 leave them: four rows selected, the focus on PC2.
                For Each name In {"PC1", "PC3", "PC5", "PC2"}
                    s.Device(name).InternalState.ListViewItem.Selected = True
                Next
                ' The focused row is part of the selection, as after a real shift-click.
                s.Main.lvwAddressBook.FocusedItem = s.Device("PC2").InternalState.ListViewItem
                s.Main.tbrMain_RemoveEntry.PerformClick()
                s.Main.Refresh()

                Assert.Equal({"PC4"}, s.Main.lvwAddressBook.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToArray())
                ' The remove must also rewrite the book file, not just the list: the kept name is
                ' in the file and a removed one is not.
                Dim book = File.ReadAllText(s.App.Locations.File.Custom("AddressBook"))
                Assert.Contains("PC4", book)
                Assert.DoesNotContain("PC2", book)
            End Using
        Finally
            visualStyles.SetValue(Nothing, False)
        End Try
    End Sub

    ''' <summary>
    ''' PC1 is unticked, so a packet shows the double-click acts on the selected row rather than on
    ''' the ticks.
    ''' </summary>
    <Fact>
    Public Sub DoubleClick_ActsOnTheClickedDevice()
        Using listen = Listener()
            Using s As New Session(New JArray(DeviceJson("PC1", Mac1, PortOf(listen), ticked:=False)))
                Common.Settings.Main.Gui.AddressBookListDoubleClickAction = WakeOnLanEX.Types.SettingsClasses.Gui.InputActions.WakeUp
                s.Main.lvwAddressBook.Items(0).Selected = True
                ' The handler is private, so it is invoked by reflection with the list view as
                ' sender.
                GetType(WakeOnLanEX.Forms.Main).GetMethod("lvwAddressBook_DoubleClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(s.Main, {s.Main.lvwAddressBook, EventArgs.Empty})
                Assert.Equal({MagicPacket(Mac1)}, Received(listen, 1))
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub ShutdownCommand_FillsThePlaceholders_AndRunsTheToolLocation()
        Using s As New Session(New JArray(DeviceJson("PC1", Mac1, 9)), showWindow:=False)
            Dim log = s.UseShutdownStandIn()
            Common.Settings.Main.Advanced.ShutdownCommand = "-%ACTION_TYPE% -m %DEVICE_IP% -c ""%DEVICE_NAME% %DEVICE_MACID% %DEVICE_PORT% %DEVICE_GROUP% %DEVICE_TOTALSENDS%"""
            Core.Actions.ExecuteShutdownCmd(s.Device("PC1"), ActionType.Restart)
            Assert.EndsWith(" -r -m 127.0.0.1 -c ""PC1 AA-BB-CC-DD-EE-01 9 Lab 1""", LinesOf(log, 1).Single())
        End Using
    End Sub

#End Region

#Region " Command line "

    ''' <summary>
    ''' CommandLine returns True where the program is expected to close and False where it keeps its
    ''' window. Here the four bare values are the MAC, IP, broadcast address and port, and the book
    ''' is empty.
    ''' </summary>
    <Fact>
    Public Sub CommandLine_FourBareValues_WakeThatDevice_AndClose()
        Using listen = Listener(), s As New Session(New JArray(), showWindow:=False)
            ' The MAC is given with colons, yet the packet must hold the same bytes as the dashed
            ' form.
            Assert.True(s.CommandLine("AA:BB:CC:DD:EE:FF", "127.0.0.1", "255.255.255.255", PortOf(listen).ToString()))
            Assert.Equal({MagicPacket("AA-BB-CC-DD-EE-FF")}, Received(listen, 1))
        End Using
    End Sub

    <Fact>
    Public Sub CommandLine_WakeUpNames_WithSeparator_WakeTheNamedDevices_AndClose()
        Using listen = Listener()
            Using s As New Session(New JArray(DeviceJson("PC1", Mac1, PortOf(listen)), DeviceJson("PC2", Mac2, PortOf(listen))), showWindow:=False)
                ' "pc1" still matches PC1, and the unknown "nobody" is skipped without keeping the
                ' window; compare the unknown-name test, where nothing matches.
                Assert.True(s.CommandLine("/wakeup=pc1;PC2;nobody", "/separator=;"))
                ' Both packets reach one listener in no fixed order, so they are sorted by their
                ' last byte (01 before 02).
                Assert.Equal({MagicPacket(Mac1), MagicPacket(Mac2)}, Received(listen, 2).OrderBy(Function(p) p.Last()))
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' The file has a comment line, a header and one row with a colon MAC; the edition flag is
    ''' lifted only around the call and restored in Finally.
    ''' </summary>
    <Fact>
    Public Sub CommandLine_MacFile_BehindTheEditionCheck_WakesEachRowAtItsAddress()
        Using listen = Listener(), s As New Session(New JArray(), showWindow:=False)
            Dim file = Path.Combine(s.Folder, "macs.txt")
            IO.File.WriteAllLines(file, {"# devices", "name,mac,ip,port", $"PC9,AA:BB:CC:DD:EE:09,127.0.0.1,{PortOf(listen)}"})
            Common.Features._macFile = True
            Try
                Assert.True(s.CommandLine($"/macfile={file}"))
            Finally
                Common.Features._macFile = False
            End Try
            Assert.Equal({MagicPacket("AA-BB-CC-DD-EE-09")}, Received(listen, 1))
        End Using
    End Sub

    ''' <summary>
    ''' With no device of that name there is nothing to do, and the window stays.
    ''' </summary>
    <Fact>
    Public Sub CommandLine_UnknownName_KeepsTheWindow()
        Using s As New Session(New JArray(DeviceJson("PC1", Mac1, 9)), showWindow:=False)
            Assert.False(s.CommandLine("/shutdown=nobody"))
        End Using
    End Sub

    ''' <summary>
    ''' Log-off fills the action type as "l". /showgui keeps the window, so the result is False even
    ''' though the command runs.
    ''' </summary>
    <Fact>
    Public Sub CommandLine_LogOff_RunsTheShutdownStandIn_AndShowGuiKeepsTheWindow()
        Using s As New Session(New JArray(DeviceJson("PC1", Mac1, 9)), showWindow:=False)
            Dim log = s.UseShutdownStandIn()
            Assert.False(s.CommandLine("/logoff=PC1", "/showgui"))
            ' Contains rather than EndsWith, because the program's version follows the "v".
            Assert.Contains(" -l -m 127.0.0.1 -t 5 -c ""Performed by WoLEX v", LinesOf(log, 1).Single())
        End Using
    End Sub

#End Region

#Region " Custom actions "

    <Fact>
    Public Sub InjectCodes_FillsTheDevicesValues_UrlEncodedWhenSet()
        Using s As New Session(New JArray(DeviceJson("My PC", Mac1, 7)), showWindow:=False)
            Dim device = s.Device("My PC")
            Common.Settings.Main.Advanced.EncodedUrlEntities = False
            Assert.Equal("My PC 127.0.0.1:7 AA-BB-CC-DD-EE-01 Lab 0 %unknown", Core.Devices.InjectCodes(device, "%name %ip:%port %macid %group %autoping %unknown"))
            Common.Settings.Main.Advanced.EncodedUrlEntities = True
            Assert.Equal("http://x/?n=My+PC&s=Unknown", Core.Devices.InjectCodes(device, "http://x/?n=%name&s=%status"))
        End Using
    End Sub

    ''' <summary>
    ''' Two actions are saved, but loading keeps only the first. The lookup by "g1" finds "G1"
    ''' whatever the case. Saving an empty list removes the file rather than writing an empty one.
    ''' </summary>
    <Fact>
    Public Sub CustomActions_SaveAndLoad_KeepTheFreeEditionsLimit()
        Using s As New Session(New JArray(), showWindow:=False)
            Dim file = s.App.Locations.File.Custom("CustomActions")
            Core.Actions.Custom.Add(New WakeOnLanEX.Types.CustomAction("first") With {.Guid = "G1", .Filename = "/bin/true"})
            Core.Actions.Custom.Add(New WakeOnLanEX.Types.CustomAction("second") With {.Guid = "G2", .Filename = "/bin/true"})
            Core.Actions.Save()
            Core.Actions.Load()
            ' The Free edition keeps one action.
            Assert.Equal({"first"}, Core.Actions.Custom.Select(Function(a) a.Name))
            Assert.Equal("/bin/true", Core.Actions.GetActionByGuid("g1").Filename)
            Core.Actions.Custom.Clear()
            Core.Actions.Save()
            Assert.False(IO.File.Exists(file))
        End Using
    End Sub

    ''' <summary>
    ''' The save writes one action to the file and rebuilds both the Send menu and the list's
    ''' context menu. The first Send item gets Ctrl+1. The second editor's edits followed by Cancel
    ''' leave the stored action as it was.
    ''' </summary>
    <Fact>
    Public Sub ActionEditor_Save_WritesTheList_AndRebuildsTheMenus_CancelPutsBackTheEdits()
        Using s As New Session(New JArray(DeviceJson("PC1", Mac1, 9)))
            Using editor As New WakeOnLanEX.Forms.ActionEditor()
                editor.Show()
                editor.tbrActions_Add.PerformClick()
                editor.txtName.Text = "echo"
                editor.txtApplication.Text = "/bin/sh"
                editor.txtParameters.Text = "script %name"
                editor.cmdSave.PerformClick()
            End Using
            Dim saved = JArray.Parse(File.ReadAllText(s.App.Locations.File.Custom("CustomActions"))).Single()
            Assert.Equal({"echo", "/bin/sh", "script %name"}, {CStr(saved("Name")), CStr(saved("Filename")), CStr(saved("Parameters"))})
            Dim sendItem = CType(s.Main.tbrMain_Action_Custom.DropDownItems(0), ToolStripMenuItem)
            Assert.Equal("echo", sendItem.Text)
            Assert.Equal(Keys.Control Or Keys.D1, sendItem.ShortcutKeys)
            Assert.Equal("echo", s.Main.ctxAddressBook_Custom.DropDownItems(0).Text)

            Using editor As New WakeOnLanEX.Forms.ActionEditor()
                editor.Show()
                editor.txtName.Text = "renamed"
                editor.txtApplication.Text = "/bin/true"
                editor.cmdCancel.PerformClick()
                editor.Close()
            End Using
            Assert.Equal({"echo", "/bin/sh"}, {Core.Actions.Custom(0).Name, Core.Actions.Custom(0).Filename})
        End Using
    End Sub

    ''' <summary>
    ''' The script appends its arguments to echo.log, one line per run. Two ticked devices give two
    ''' lines; unticked PC3 must add none.
    ''' </summary>
    <Fact>
    Public Sub CustomAction_FromTheSendMenu_RunsOncePerTickedDevice_WithItsCodes()
        Dim folder = Path.Combine(Path.GetTempPath(), "wolactions-script-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Try
            Dim script = Path.Combine(folder, "echo.sh")
            ' A bare LF line ending, because /bin/sh reads the script.
            File.WriteAllText(script, "echo ""$@"" >> " & Path.Combine(folder, "echo.log") & vbLf)
            Dim actions As New JArray(ActionJson("G1", script, "%name %ip"))
            Using s As New Session(New JArray(DeviceJson("PC1", Mac1, 9), DeviceJson("PC2", Mac2, 9), DeviceJson("PC3", Mac2, 9, ticked:=False)), actions)
                s.Main.tbrMain_Action_Custom.DropDownItems(0).PerformClick()
                LinesOf(Path.Combine(folder, "echo.log"), 2)
                ' Gives a third run time to append after two lines appear, so an extra line would
                ' fail the comparison.
                Threading.Thread.Sleep(300)
                ' Sorted, because the two processes can finish in either order.
                Assert.Equal({"PC1 127.0.0.1", "PC2 127.0.0.1"}, File.ReadAllLines(Path.Combine(folder, "echo.log")).OrderBy(Function(l) l))
            End Using
        Finally
            Directory.Delete(folder, True)
        End Try
    End Sub

#End Region

#Region " Device events "

    ''' <summary>
    ''' The device's OnOnline event names custom action G1. The session is built with events:=True;
    ''' the next test, built without it, sees the events cleared on load.
    ''' </summary>
    <Fact>
    Public Sub Events_BehindTheEditionCheck_RunTheirActionOnAStatusChange()
        Dim folder = Path.Combine(Path.GetTempPath(), "wolactions-script-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Try
            Dim script = Path.Combine(folder, "echo.sh")
            File.WriteAllText(script, "echo ""$@"" >> " & Path.Combine(folder, "echo.log") & vbLf)
            Dim onOnline As New JObject From {{"OnOnline", CInt(ActionType.CustomAction)}, {"OnOnlineCustomActionGuid", "G1"}}
            Using s As New Session(New JArray(DeviceJson("PC1", Mac1, 9, events:=onOnline)), New JArray(ActionJson("G1", script, "%name %status")), events:=True)
                Dim device = s.Device("PC1")
                ' As the ping thread reports a change.
                device.InternalState.ConnectionStatus = WakeOnLanEX.Enumerations.ConnectionStatus.Online
                WakeOnLanEX.Network.Ping.ChangeStatus(device, WakeOnLanEX.Enumerations.ConnectionStatus.Online)
                Assert.Equal({"PC1 Online"}, LinesOf(Path.Combine(folder, "echo.log"), 1))
            End Using
        Finally
            Directory.Delete(folder, True)
        End Try
    End Sub

    ''' <summary>
    ''' Without events:=True the loaded OnOnline setting is reset to None and its action link to
    ''' Nothing, so /nonexistent is never run.
    ''' </summary>
    <Fact>
    Public Sub Events_InTheFreeEdition_AreClearedOnLoad()
        Dim onOnline As New JObject From {{"OnOnline", CInt(ActionType.CustomAction)}, {"OnOnlineCustomActionGuid", "G1"}}
        Using s As New Session(New JArray(DeviceJson("PC1", Mac1, 9, events:=onOnline)), New JArray(ActionJson("G1", "/nonexistent", "")))
            Dim events = s.Device("PC1").Events
            Assert.Equal(ActionType.None, events.OnOnline)
            Assert.Null(events.OnOnlineCustomAction)
        End Using
    End Sub

#End Region

End Class
