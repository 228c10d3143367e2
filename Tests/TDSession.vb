Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports FW.AppFramework
Imports Newtonsoft.Json.Linq
Imports TD.Twitter
Imports Xunit

''' <summary>
''' What TD.Startup.Main sets up before the main window runs (the App, the settings, the locations, the plugins, the
''' window), with its own data folder and the Twitter stand-in's account (tokens tok/sec) holding the given tweet ids.
''' Shared by the TD tests that go through the program's start.
''' </summary>
Friend NotInheritable Class TDSession
    Implements IDisposable

    Private Const StaticMembers As BindingFlags = BindingFlags.Static Or BindingFlags.NonPublic Or BindingFlags.Public
    Public ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "tdsession-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly _previousConfig As String = Environment.GetEnvironmentVariable("XDG_CONFIG_HOME")
    Public App As App
    Public Main As TD.Forms.Main

    Public Sub New(ParamArray accountTweetIds As Long())
        Me.New(False, accountTweetIds)
    End Sub

    ''' <param name="withPlugin">The test assembly holds a plugin class: a copy of it in the Plugins folder is a plugin library.</param>
    Public Sub New(withPlugin As Boolean, ParamArray accountTweetIds As Long())
        Directory.CreateDirectory(AccountFolder)
        Dim account As New JObject From {
            {"User", New JObject From {{"ScreenName", "standin"}, {"Name", "Stand-in Account"}, {"CreatedAt", "2012-03-04T10:00:00Z"}, {"Location", "Testville"}, {"FollowersCount", 12}}},
            {"Tweets", New JArray(accountTweetIds.Select(Function(id) New JObject From {{"Id", id}, {"FullText", $"tweet {id}"}, {"CreatedAt", "2020-01-01T10:00:00Z"}}))},
            {"AccessToken", "tok"}, {"AccessTokenSecret", "sec"}}
        File.WriteAllText(Path.Combine(AccountFolder, "account.json"), account.ToString())
        Environment.SetEnvironmentVariable("TWEETINVI_STANDIN_DIR", AccountFolder)
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", Folder)
        If withPlugin Then
            Directory.CreateDirectory(Path.Combine(Folder, "TDTest", "Plugins"))
            File.Copy(GetType(TDSession).Assembly.Location, Path.Combine(Folder, "TDTest", "Plugins", "TDMiscPlugin.dll"))
        End If
        Start()
    End Sub

    Public ReadOnly Property AccountFolder As String
        Get
            Return Path.Combine(Folder, "account")
        End Get
    End Property

    ''' <summary>The ids of the tweets the stand-in's account holds now.</summary>
    Public Function AccountTweetIds() As Long()
        Return JObject.Parse(File.ReadAllText(Path.Combine(AccountFolder, "account.json")))("Tweets").Select(Function(t) CLng(t("Id"))).OrderBy(Function(id) id).ToArray()
    End Function

    Private Sub Start()
        App = New App("TDTest", "TDTEST_SESSION", {"-nomutex", "-basicui", "-nosetcompatiblefont"})
        App.Settings.Application.EnablePlugins = FW.AppFramework.Settings.ApplicationSettings.PluginMode.Enabled
        GetType(TD.Startup).GetProperty("_app", StaticMembers).SetValue(Nothing, App)
        TD.Plugin.Handler._host = New TD.Plugin.Host(App)
        GetType(TD.Startup).GetField("_appSettings", StaticMembers).SetValue(Nothing, App.Initialize(Of TD.Types.Settings)(TD.Plugin.Handler.Host))
        GetType(TD.Startup).GetMethod("Setup_Locations", StaticMembers).Invoke(Nothing, Nothing)
        TD.Twitter.Archive.List.Clear()
        Queue.List = New List(Of TD.Types.QueuedTweet)
        Main = New TD.Forms.Main()
        TD.Common.Forms._main = Main
        TD.Plugin.Handler.Initialize()
        ' Its Load starts the timers that load the saved archive and queue.
        Main.Show()
        PumpUntil(Function() Not Main.tmrLoadTweets.Enabled AndAlso Not Main.tmrRegisteredPluginVersionCheck.Enabled)
    End Sub

    ''' <summary>Saves and closes everything, then starts again, as a restart of the program does.</summary>
    Public Sub Restart()
        [Stop]()
        Start()
    End Sub

    Private Sub [Stop]()
        TD.Executive.PerformAnyRequiredSaves()
        TD.Executive.IsSavingEvent.WaitOne(5000)
        TD.Common.Forms._ebooks?.Dispose()
        TD.Common.Forms._queue?.Dispose()
        TD.Common.Forms._queue = Nothing
        Main.Close()
        Main.Dispose()
        TD.Common.Forms._main = Nothing
        ' As the program's exit does (App.Exit needs App.Run).
        App.Settings.Save()
        App.Dispose()
    End Sub

    ''' <summary>Puts tweets with these ids into the archive and shows them, as an imported archive is.</summary>
    Public Function Archive(ParamArray ids As Long()) As TD.Types.Tweet()
        Return Archive(ids.Select(Function(id) $"tweet {id}").ToArray(), ids)
    End Function

    ''' <summary>Puts tweets with these texts (ids from 500) into the archive and shows them.</summary>
    Public Function Archive(ParamArray texts As String()) As TD.Types.Tweet()
        Return Archive(texts, texts.Select(Function(t, i) 500L + i).ToArray())
    End Function

    Private Function Archive(texts As String(), ids As Long()) As TD.Types.Tweet()
        Dim tweets = ids.Select(Function(id, i) New TD.Types.Tweet With {.TweetId = id, .Index = i, .Text = texts(i), .TimeStamp = New Date(2020, 1, 1).AddDays(i)}).ToArray()
        TD.Twitter.Archive.List.AddRange(tweets)
        TD.Twitter.Archive.Display()
        Return tweets
    End Function

    ''' <summary>The main list's row of the tweet.</summary>
    Public Function Row(tweet As TD.Types.Tweet) As ListViewItem
        Return Main.lvwTweets.Items.Cast(Of ListViewItem)().Single(Function(i) i.Tag Is tweet)
    End Function

    ''' <summary>The tweet ids in the saved Tweets.json.</summary>
    Public Function SavedIds() As Long()
        Return JArray.Parse(File.ReadAllText(App.Locations.File.Custom("AppData-TweetArchive"))).Select(Function(t) CLng(t("TweetId"))).ToArray()
    End Function

    ''' <summary>Runs the window messages until the condition holds (20 seconds at most).</summary>
    Public Shared Sub PumpUntil(condition As Func(Of Boolean))
        Dim watch = Stopwatch.StartNew()
        While Not condition() AndAlso watch.Elapsed.TotalSeconds < 20
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
        Assert.True(condition())
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        [Stop]()
        TD.Common.Features._edition = TD.Common.Features.Editions.Free
        Tweetinvi.Auth.Credentials = Nothing
        For Each name In {"_isLoggedIn", "_loggedInUser"}
            GetType(Auth).GetField(name, StaticMembers).SetValue(Nothing, Nothing)
        Next
        Environment.SetEnvironmentVariable("TWEETINVI_STANDIN_DIR", Nothing)
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", _previousConfig)
        Directory.Delete(Folder, True)
    End Sub

End Class
