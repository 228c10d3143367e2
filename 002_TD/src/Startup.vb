Imports System.Configuration
Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports System.Xml.Serialization
Imports FW
Imports FW.AppFramework
Imports FW.AppFramework.Settings
Imports FW.Windows.Forms
Imports TD.Common.Messages
Imports TD.My.Resources
Imports TD.Plugin

''' <summary>
''' Launcher module containing the main startup routine.
''' </summary>
<XmlTypeAttribute("TD.Startup")> _
Public NotInheritable Class Startup
    ''' <summary>
    ''' Declared WithEvents so that the Handles clause on the systray double-click handler below
    ''' gets connected when Main assigns the App instance.
    ''' </summary>
    Private Shared WithEvents _app As App

    Friend Shared ReadOnly Property App As App
        Get
            Return _app
        End Get
    End Property

    ''' <summary>
    ''' Holds the typed settings that App.Initialize returns in Main. It stays Nothing until that
    ''' call, so AppSettings must not be read earlier. Setup_Systray reads it when it checks
    ''' ShowSystemTrayIcon.
    ''' </summary>
    Private Shared _appSettings As Types.Settings

    Friend Shared ReadOnly Property AppSettings As Types.Settings
        Get
            Return _appSettings
        End Get
    End Property

    Friend Shared CK As String = "YOUR_CONSUMER_KEY"
    Friend Shared CS As String = "YOUR_CONSUMER_SECRET"

    Private Shared _AppReleaseDate As DateTime = #7/8/2020#

    ''' <summary>
    ''' Gets the current Application release date.
    ''' </summary>
    Friend Shared ReadOnly Property AppReleaseDate As DateTime
        Get
            Return _AppReleaseDate
        End Get
    End Property

    ''' <summary>
    ''' Left as Nothing, so Main passes no expiry date into the App constructor through
    ''' AppExpiryDate.
    ''' </summary>
    Private Shared _AppExpiryDate? As DateTime = Nothing

    ''' <summary>
    ''' Gets the current Application expiry date.
    ''' </summary>
    Friend Shared ReadOnly Property AppExpiryDate As DateTime?
        Get
            Return _AppExpiryDate
        End Get
    End Property

    ''' <summary>
    ''' Windows Forms needs a single-threaded apartment on the UI thread, hence STAThread. Main's
    ''' order matters. Plugins are enabled before the host is built, and the host is passed into
    ''' Initialize. Locations are registered before backup entries look up their keys. The main form
    ''' is created before Setup_Systray reads its ctxSystray menu. Pending saves are flushed after
    ''' Run returns.
    ''' </summary>
    <STAThread> _
    Public Shared Sub Main(args As String())

        ' The command-line args go straight to the App constructor. If the resulting State reports
        ' ShouldExit, Main returns before any settings, plugins or forms are created.
        _app = New App("Twitter Delitter", "GARVIRIO_TWITTERDELITTER", args, Nothing, Nothing, AppExpiryDate, Nothing, Nothing)
        If _app.State.ShouldExit Then Return

        ' The plugin mode is set in code on every launch, before the plugin host is constructed
        ' and before App.Initialize runs.
        App.Settings.Application.EnablePlugins = ApplicationSettings.PluginMode.Enabled

        '---------------------------------------------------------------------------------------------------------------------------
        'v1.1 - Add Plugin system to the application
        'Create a Plugin Host
        Handler._host = New Plugin.Host(App)

        '---------------------------------------------------------------------------------------------------------------------------
        'v1.0 - Setup locations
        _appSettings = App.Initialize(Of Types.Settings)(Handler.Host)

        'Check temp directory setting
        If _appSettings.Advanced.TempPath.IsEmpty(True) Then _appSettings.Advanced.TempPath = "%TEMP%"

        'Setup Updates details
        App.Updates.ApplicationId = "twitterdelitter"
        ' The update identifier and downloaded file name are fixed strings, so they do not follow
        ' the executable's name on disk.
        App.Updates.DownloadedFileName = "Twitter Delitter.exe"

        'Explicitly define the application name so it doesn't change if renamed on disk
        App.Exceptions.OverriddenProjectName = "Twitter Delitter"

        '---------------------------------------------------------------------------------------------------------------------------
        Setup_Locations()

        '---------------------------------------------------------------------------------------------------------------------------
        'v1.38.0.0 - Setup backup and restore
        Setup_BackupRestore()

        '---------------------------------------------------------------------------------------------------------------------------
        'Startup the Application

        Common.Forms._main = New Forms.Main()

        '---------------------------------------------------------------------------------------------------------------------------
        'v1.1 - Add Plugin system to the application, launch any enabled plugins
        Handler.Initialize()

        '---------------------------------------------------------------------------------------------------------------------------
        'v1.3 - Hook the About link for the application
        Setup_About()

        '---------------------------------------------------------------------------------------------------------------------------
        'v1.33 - Hook the Systray
        Setup_Systray()

        '---------------------------------------------------------------------------------------------------------------------------
        'Initialize the app and join the main event loop
        App.Run(Common.Forms.Main, AppForms.RegisterFormOptions.CenterOnScreen)

        ' Run blocks until the main form closes. Any required saves are then started, and
        ' WaitOne(-1) waits with no timeout for IsSavingEvent to be signalled. App is disposed
        ' only after that wait returns.
        Executive.PerformAnyRequiredSaves()
        Executive.IsSavingEvent.WaitOne(-1)
        App.Dispose()

        '---------------------------------------------------------------------------------------------------------------------------

    End Sub


    ''' <summary>
    ''' Does nothing when the main form is not available. Otherwise it clicks the tray menu's toggle
    ''' item, so a double-click and the menu item share one show/hide path.
    ''' </summary>
    Private Shared Sub _app_Systray_DoubleClick(sender As Object, e As EventArgs) Handles _app.Systray_DoubleClick
        If Common.Forms.Main.IsNotAvailable() Then Return
        Common.Forms.Main.ctxSystray_ToggleWindow.PerformClick()
    End Sub

    ''' <summary>
    ''' Rebuilds the backup list from scratch, and the Clear call means a repeat call does not
    ''' duplicate entries. A file entry is added only when its file exists on disk, and a folder
    ''' entry only when the folder holds at least one file. The custom keys used here are registered
    ''' by Setup_Locations, which Main runs first.
    ''' </summary>
    Friend Shared Sub Setup_BackupRestore()
        With App.Settings.BackupRestore

            .Locations.Clear()

            Dim filename = App.Locations.File.Custom("AppData-TweetArchive")
            ' ExistsOnDisk returns a tuple, and only its first item decides whether the entry is
            ' added.
            If filename.ExistsOnDisk.Item1 Then
                .Locations.Add(New BackupRestoreSettings.LocationFile("Twitter", _16_TwitterBird_options, "Tweets", "Imported Twitter feed.", filename))
            End If

            filename = App.Locations.File.Custom("AppData-Queue")
            If filename.ExistsOnDisk.Item1 Then
                .Locations.Add(New BackupRestoreSettings.LocationFile("Twitter", _16_TwitterBird_delete, "Tweets", "Tweet deletion queue.", filename))
            End If

            filename = App.Locations.File.Custom("AppData-Score")
            If filename.ExistsOnDisk.Item1 Then
                .Locations.Add(New BackupRestoreSettings.LocationFile("Configuration", magic_wand, "Tweet Scores", "Tweet Score rule sets.", filename))
            End If

            filename = App.Locations.File.Custom("AppData-MainListViewData")
            If filename.ExistsOnDisk.Item1 Then
                .Locations.Add(New BackupRestoreSettings.LocationFile("Configuration", table_header, "Main ListView", "Any customised settings for the main ListView.", filename))
            End If

            ' The statistics, settings, system and log files come from the framework's own fixed
            ' locations rather than custom keys, but the same existence check applies.
            filename = App.Locations.File.Statistics
            If filename.ExistsOnDisk.Item1 Then
                .Locations.Add(New BackupRestoreSettings.LocationFile("Configuration", chart_pie2, "Statistics", "Application statistics (times launched, etc).", filename))
            End If

            filename = App.Locations.File.Settings
            If filename.ExistsOnDisk.Item1 Then
                .Locations.Add(New BackupRestoreSettings.LocationFile("Configuration", preferences, "Settings", "Main application settings.", filename))
            End If

            filename = App.Locations.File.System
            If filename.ExistsOnDisk.Item1 Then
                .Locations.Add(New BackupRestoreSettings.LocationFile("Configuration", window_size, "Window Metrics", "Application window locations and dimensions.", filename))
            End If

            filename = App.Locations.File.Log
            If filename.ExistsOnDisk.Item1 Then
                .Locations.Add(New BackupRestoreSettings.LocationFile("Configuration", history2, "Log", "Previous session's log.", filename))
            End If

            ' For folders the test is GetFileCount() > 0. An empty plugins folder, with a count of
            ' 0, is left out of the list, and languages and themes follow the same rule.
            If App.Locations.Path.Plugins.GetFileCount() > 0 Then
                .Locations.Add(New BackupRestoreSettings.LocationFile("Plugins", components, "Plugins", "Installed plugins.", App.Locations.Path.Plugins))
            End If

            If App.Locations.Path.Languages.GetFileCount() > 0 Then
                .Locations.Add(New BackupRestoreSettings.LocationFile("Metadata", components, "Languages", "Installed languages.", App.Locations.Path.Languages))
            End If

            If App.Locations.Path.Themes.GetFileCount() > 0 Then
                .Locations.Add(New BackupRestoreSettings.LocationFile("Metadata", components, "Themes", "Installed themes.", App.Locations.Path.Themes))
            End If

        End With
    End Sub

    ''' <summary>
    ''' With no argument, the tray icon appears only when the ShowSystemTrayIcon setting is on, and
    ''' passing True shows it regardless. For example, with the setting off and force False, the
    ''' tray is disabled and nothing else is set. With the setting off and force True, text, image
    ''' and menu are assigned and the tray is enabled. The method must run after App.Initialize and
    ''' after the main form exists.
    ''' </summary>
    Friend Shared Sub Setup_Systray(Optional forceIntoSystray As Boolean = False)
        With App.Systray
            If Not AppSettings.Startup.ShowSystemTrayIcon AndAlso Not forceIntoSystray Then
                ' Enabled is only written when it is currently on, so a tray that is already
                ' disabled is left untouched.
                If .Enabled Then .Enabled = False
                Return
            End If

            .Text = "Twitter Delitter"
            .Image = _16_TwitterDelitter

            ' The right-click menu is the main form's own ctxSystray, the same menu whose toggle
            ' item the double-click handler clicks.
            .ContextMenuStrip = Common.Forms.Main.ctxSystray
            .Enabled = True
        End With
    End Sub

    ''' <summary>
    ''' Registers named file and web locations. The string keys are what Setup_BackupRestore looks
    ''' up, so a key renamed here must also be renamed where it is read. Each data file is placed in
    ''' the ApplicationData folder with Path.Combine.
    ''' </summary>
    Private Shared Sub Setup_Locations()

        '---------------------------------------------------------------------------------------------------------------------------
        'v1.1 - Add the tweets archive location into the Application locations
        'v1.0.2.1 - Moved Tweet history into application data
        'v1.0.2.0 - Add the MarkovModel string data to the application locations
        App.Locations.File.Custom.Add("AppData-TweetArchive", Path.Combine(App.Locations.Path.ApplicationData, "Tweets.json"))
        App.Locations.File.Custom.Add("AppData-Queue", Path.Combine(App.Locations.Path.ApplicationData, "Queue.json"))
        App.Locations.File.Custom.Add("AppData-Score", Path.Combine(App.Locations.Path.ApplicationData, "ScoreRuleSets.json"))
        App.Locations.File.Custom.Add("AppData-MainListViewData", Path.Combine(App.Locations.Path.ApplicationData, "ListView-Main.json"))
        ' The Markov model file is registered here but has no entry in Setup_BackupRestore, so it
        ' is not offered in the backup list.
        App.Locations.File.Custom.Add("AppData-MarkovModelString", Path.Combine(App.Locations.Path.ApplicationData, "MarkovModel.json"))

        ' Each web address is converted with ToUri(True, UriKind.RelativeOrAbsolute) before being
        ' stored under its key.
        App.Locations.Web.Custom.Add("Twitter-Data", "https://twitter.com/settings/your_twitter_data/".ToUri(True, UriKind.RelativeOrAbsolute))
        App.Locations.Web.Custom.Add("TD-Changelog", "http://vendor.example/products/twitter-delitter/documentation/misc/changes-software".ToUri(True, UriKind.RelativeOrAbsolute))
        App.Locations.Web.Custom.Add("TD-Ebooks", "https://twitter.com/ExampleEbooks".ToUri(True, UriKind.RelativeOrAbsolute))

        App.Locations.Web.Custom.Add("GetLicense", "http://vendor.example/twitter-delitter/comparisons".ToUri(True, UriKind.RelativeOrAbsolute))

        App.Locations.Web.Custom.Add("AppWebsite", "http://vendor.example/twitter-delitter".ToUri(True, UriKind.RelativeOrAbsolute))
        App.Locations.Web.Custom.Add("SubReddit", "https://www.reddit.com/r/TwitterDelitter".ToUri(True, UriKind.RelativeOrAbsolute))
        App.Locations.Web.Custom.Add("Tracker", "http://tracker.author.example/view_all_bug_page.php?filter=5e5c1538f0f6e".ToUri(True, UriKind.RelativeOrAbsolute))
        App.Locations.Web.Custom.Add("Twitter", "https://twitter.com".ToUri(True, UriKind.RelativeOrAbsolute))
        App.Locations.Web.Custom.Add("RegexPal", "https://www.regexpal.com".ToUri(True, UriKind.RelativeOrAbsolute))

    End Sub

    ''' <summary>
    ''' Fills the About information with the release date, a fixed set of links, and a scroll text
    ''' chosen by edition.
    ''' </summary>
    Private Shared Sub Setup_About()

        With App.Settings.About

            '---------------------------------------------------------------------------------------------------------------------------
            'v1.21 - Add link to subreddit
            'v1.3 - Provide about info
            .ReleaseDate = AppReleaseDate
            .AddLink("Application Website", "http://vendor.example/twitter-delitter", "")
            .AddLink("Application Manual", "http://vendor.example/products/twitter-delitter/documentation", "")
            .AddLink("Application Forum", "http://software.author.example/?id=twitterdelitter&view=forum", "")
            .AddLink("Author's Website", "http://www.author.example/", "")
            .AddLink("Author's Twitter", "https://twitter.com/ExampleAuthor", "")

            ' Only the three listed editions set ScrollText. Any other edition value leaves it as
            ' it was.
            Select Case Common.Features.Edition
                Case Common.Features.Editions.Free
                    App.Settings.About.ScrollText = "Thank you for trying Twitter Delitter!" & vbCrLf & vbCrLf & _
                                                     "Please consider supporting the author by purchasing a license - your support will help more than you can imagine!"
                Case Common.Features.Editions.Home
                    App.Settings.About.ScrollText = "Thank you for purchasing the Home Edition of Twitter Delitter!" & vbCrLf & vbCrLf & _
                                                     "You can use this version at home."
                Case Common.Features.Editions.Enterprise
                    App.Settings.About.ScrollText = "Thank you for purchasing the Enterprise Edition of Twitter Delitter!" & vbCrLf & vbCrLf & _
                                                     "You can use this version both at home and work."
            End Select

        End With

    End Sub

End Class
