Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports FW.AppFramework
Imports Newtonsoft.Json.Linq
Imports Common = WakeOnLanEX.Common
Imports Core = WakeOnLanEX.Core

''' <summary>
''' What WoLEX's Startup.Main sets up, with its own data folder, address books and custom actions; the edition checks
''' lifted only by the test's own call. Shared by the WoLEX test classes.
''' </summary>
Friend NotInheritable Class WoLSession
    Implements IDisposable

    Private Const StaticMembers As BindingFlags = BindingFlags.Static Or BindingFlags.NonPublic Or BindingFlags.Public
    Private Const InstanceMembers As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public
    Public Const Name As String = "WoLTest"

    ''' <summary>The WMI stand-in's own answerer (this machine's figures), put back after a test replaced it.</summary>
    Private Shared ReadOnly DefaultAnswer As Func(Of String, List(Of Dictionary(Of String, Object))) = WakeOnLanEX.Stubs.LocalMachine.Answer

    Public ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "woltest-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly _previousConfig As String = Environment.GetEnvironmentVariable("XDG_CONFIG_HOME")
    Private ReadOnly _accent As Color = FW.MetroBackend.ActiveTheme.Colors.Accent
    Public App As App
    Public Main As WakeOnLanEX.Forms.Main

    ''' <param name="books">File name (in the address book folder) and book, written before the scan.</param>
    ''' <param name="plugin">Name of a plugin library written into the plugins folder before the start.</param>
    Public Sub New(Optional books As Dictionary(Of String, JObject) = Nothing, Optional licensed As Boolean = False,
                   Optional showWindow As Boolean = False, Optional plugin As String = Nothing,
                   Optional actions As JArray = Nothing, Optional events As Boolean = False)
        Directory.CreateDirectory(Folder)
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", Folder)
        Common.Features._multipleAddressBooks = licensed
        Common.Features._remoteAddressBooks = licensed
        Common.Features._instrumentation = licensed
        Common.Features._events = events
        If plugin IsNot Nothing Then
            ' The folder Initialize scans: <data>/<name>/Plugins.
            Dim plugins = Path.Combine(Folder, Name, "Plugins")
            Directory.CreateDirectory(plugins)
            WoLSettingsTests.BuildPlugin(plugins, plugin)
        End If
        StartApp()
        Directory.CreateDirectory(BookFolder)
        If books IsNot Nothing Then
            For Each book In books
                File.WriteAllText(Path.Combine(BookFolder, book.Key), book.Value.ToString())
            Next
        End If
        If actions IsNot Nothing Then File.WriteAllText(App.Locations.File.Custom("CustomActions"), actions.ToString())
        Main = New WakeOnLanEX.Forms.Main()
        Common.Forms.Main = Main
        Common.Plugins.Initialize()
        Core.Actions.Load()
        GetType(Core.AddressBooks).GetField("_active", StaticMembers).SetValue(Nothing, Nothing)
        Core.AddressBooks.Scan()
        If showWindow Then
            Main.Show()
            Application.DoEvents()
        End If
    End Sub

    ''' <summary>One book, Main, with these devices.</summary>
    ''' <param name="showWindow">False: as the command line finds the program, before the window.</param>
    Public Sub New(devices As JArray, Optional actions As JArray = Nothing, Optional showWindow As Boolean = True, Optional events As Boolean = False)
        Me.New(New Dictionary(Of String, JObject) From {{"Main.jso", New JObject From {{"Guid", "00A07F6F-8466-4FB4-84D9-FA2FA9B23676"}, {"Name", "Main"}, {"IsEnabled", True}, {"Entries", devices}}}},
               showWindow:=showWindow, actions:=actions, events:=events)
    End Sub

    Public ReadOnly Property BookFolder As String
        Get
            Return App.Locations.Path.Custom("AppData-AddressBooks")
        End Get
    End Property

    ''' <summary>Startup.Main's App, settings, locations and tray.</summary>
    Public Sub StartApp()
        App = New App(Name, "WOLTEST", {"-nomutex", "-basicui", "-nosetcompatiblefont"})
        GetType(WakeOnLanEX.Startup).GetProperty("_app", StaticMembers).SetValue(Nothing, App)
        App.Settings.Application.EnablePlugins = FW.AppFramework.Settings.ApplicationSettings.PluginMode.DllsAndXml
        Common.Plugins._host = New WakeOnLanEX.Plugins.PluginHost(App)
        Common.Settings.Main = App.Initialize(Of WakeOnLanEX.Types.Settings)(Common.Plugins.Host)
        For Each setup In {"Setup_Locations", "Setup_Systray"}
            GetType(WakeOnLanEX.Startup).GetMethod(setup, StaticMembers).Invoke(Nothing, Nothing)
        Next
    End Sub

    ''' <summary>The program ends (saving its settings) and starts again on the same data.</summary>
    Public Sub Restart()
        App.Dispose()
        StartApp()
    End Sub

    ''' <summary>Closes the main window as the user does (plugins disposed, books saved).</summary>
    Public Sub CloseMain()
        If Main.Visible Then Main.Close() Else Main.GetType().GetMethod("tmrSafeExit_Tick", InstanceMembers).Invoke(Main, {Nothing, EventArgs.Empty})
        Application.DoEvents()
    End Sub

    ''' <summary>Runs Startup.HandleParameters on this command line; True: the program closes.</summary>
    Public Function CommandLine(ParamArray args As String()) As Boolean
        Dim parsed As New Parameters(args)
        App.Parameters.List.Clear()
        App.Parameters.UnswitchedList.Clear()
        For Each p In parsed.List
            App.Parameters.List.Add(p.Key, p.Value)
        Next
        App.Parameters.UnswitchedList.AddRange(parsed.UnswitchedList)
        Return CBool(GetType(WakeOnLanEX.Startup).GetMethod("HandleParameters", StaticMembers).Invoke(Nothing, Nothing))
    End Function

    ''' <summary>Points the "Tool-Shutdown" location at a copy of the stand-in in this folder; returns its log.</summary>
    Public Function UseShutdownStandIn() As String
        Dim copy = Path.Combine(Folder, "Shutdown.exe")
        File.Copy(Path.Combine(Path.GetDirectoryName(GetType(WakeOnLanEX.Startup).Assembly.Location), "Shutdown.exe"), copy)
        App.Locations.File.Custom("Tool-Shutdown") = copy
        Return Path.Combine(Folder, "Shutdown.log")
    End Function

    Public Function Device(deviceName As String) As WakeOnLanEX.Types.Device
        Return Core.AddressBooks.List(0).Entries.First(Function(d) d.General.Name = deviceName)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        If Not Main.IsDisposed Then
            If Main.Visible Then Main.Close()
            Main.Dispose()
        End If
        WakeOnLanEX.Network.Ping.StopTimer()
        Common.Forms.Main = Nothing
        WakeOnLanEX.Startup._isShuttingDown = False
        FW.MetroBackend.ActiveTheme.FinishAnimation()
        FW.MetroBackend.ActiveTheme.Colors.Accent = _accent
        FW.MetroBackend.ActiveTheme.UpdateRenderers()
        App.Dispose()
        Common.Features._multipleAddressBooks = False
        Common.Features._remoteAddressBooks = False
        Common.Features._instrumentation = False
        Common.Features._events = False
        Common.Features._autoDiscovery = False
        WakeOnLanEX.Stubs.LocalMachine.Answer = DefaultAnswer
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", _previousConfig)
        Directory.Delete(Folder, True)
    End Sub

End Class
