Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit
Imports AutoDiscoveryForm = WakeOnLanEX.Forms.AutoDiscovery
Imports Common = WakeOnLanEX.Common
Imports Core = WakeOnLanEX.Core
Imports Session = Tests.WoLSession

''' <summary>
''' WoLEX: auto discovery as the program opens it, with the arp stand-in beside the program answering: its entries
''' listed, common entries hidden, host names resolved and ticked entries added behind the edition check.
''' </summary>
<Collection("WoLEX")>
Public Class WoLDiscoveryTests

    Private Const InstanceMembers As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public

    ''' <summary> Opens the screen from the program's folder, where arp.exe stands, and waits for its list. </summary>
    Private Shared Function ShowDiscovery() As AutoDiscoveryForm
        Dim previous = Environment.CurrentDirectory
        Environment.CurrentDirectory = Path.GetDirectoryName(GetType(WakeOnLanEX.Startup).Assembly.Location)
        Dim form As New AutoDiscoveryForm
        Try
            form.Show()
            DirectCast(form.GetType().GetField("threadArp", InstanceMembers).GetValue(form), Threading.Thread).Join(20000)
            Application.DoEvents()
        Finally
            Environment.CurrentDirectory = previous
        End Try
        Return form
    End Function

    Private Shared Function NewAdapter(ParamArray ipAndMac As String()) As AutoDiscoveryForm.Adapter
        Dim adapter As New AutoDiscoveryForm.Adapter("10.0.0.2")
        For i = 0 To ipAndMac.Length - 1 Step 2
            adapter.Entries.Add(New AutoDiscoveryForm.AdapterEntry With {.InternetAddress = ipAndMac(i), .PhysicalAddress = ipAndMac(i + 1), .Type = AutoDiscoveryForm.Type.Dynamic})
        Next
        Return adapter
    End Function

    <Fact>
    Public Sub AutoDiscovery_ListsTheArpStandInsEntries()
        ' The rows of this machine's neighbour table, which the stand-in prints as "arp -a" does.
        Dim expected = File.ReadAllLines("/proc/net/arp").Skip(1).Select(Function(l) l.Split({" "c}, StringSplitOptions.RemoveEmptyEntries)(0)).OrderBy(Function(a) a).ToArray()
        Using s As New Session(), form = ShowDiscovery()
            Dim listed = form.lvwInterfaces.Items.Cast(Of ListViewItem).SelectMany(Function(i) DirectCast(i.Tag, AutoDiscoveryForm.Adapter).Entries).Select(Function(e) e.InternetAddress).OrderBy(Function(a) a).ToArray()
            Assert.Equal(expected, listed)
            ' An empty table is "No ARP Entries Found.", which the screen reports as it would on Windows.
            Assert.Equal(expected.Length = 0, form.graGetArpError.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub HideCommonEntries_HidesMulticastAndBroadcast()
        Using s As New Session(), form = ShowDiscovery()
            Dim adapter = NewAdapter("192.168.1.1", "00-11-22-33-44-55", "192.168.1.255", "ff-ff-ff-ff-ff-ff", "224.0.0.22", "01-00-5e-00-00-16")
            form.chkHideCommonEntries.Checked = True
            form.DisplayAdapter(adapter)
            Assert.Equal({"192.168.1.1"}, form.lvwEntries.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToArray())

            form.chkHideCommonEntries.Checked = False
            form.DisplayAdapter(adapter)
            Assert.Equal(3, form.lvwEntries.Items.Count)
        End Using
    End Sub

    <Fact>
    Public Sub Licensed_ResolvesHostNamesAndAddsTheTickedEntries_WithoutPingingWhenPingIsOff()
        Using s As New Session(showWindow:=True)
            Common.Features._autoDiscovery = True
            Common.Settings.Main.Network.PingAddressBookEntries = False
            Using form = ShowDiscovery()
                form.DisplayAdapter(NewAdapter("127.0.0.1", "00-aa-bb-cc-dd-ee"))
                form.GetType().GetMethod("ResolveHostNames", InstanceMembers).Invoke(form, Nothing)
                form.lvwEntries.Items(0).Checked = True
                WakeOnLanEX.Network.Ping.StartTimer()
                form.cmdAdd.PerformClick()
            End Using

            Dim added = Assert.Single(Core.AddressBooks.Active.Entries)
            Assert.Equal("Localhost", added.General.Name)
            Assert.Equal("127.0.0.1", added.Network.IP)
            Assert.Equal("00-aa-bb-cc-dd-ee", added.Network.MacID)
            Assert.Single(s.Main.lvwAddressBook.Items)
            Assert.False(DirectCast(GetType(WakeOnLanEX.Network.Ping).GetField("_pingTimer", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing), Timers.Timer).Enabled)
        End Using
    End Sub

End Class
