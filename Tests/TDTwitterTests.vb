Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports FW.AppFramework
Imports FW.ExtensionMethods
Imports Newtonsoft.Json.Linq
Imports TD.Twitter
Imports Xunit

''' <summary>
''' Twitter Delitter's Twitter jobs (sign-in, saved login, user information, rate limits, Import Latest) against the
''' Tweetinvi stand-in's account file, and the deletion queue with its run that deletes from Twitter.
''' </summary>
Public Class TDTwitterTests

    ''' <summary>A TD session: its own data folder, the stand-in's account (tokens tok/sec), the settings and the main window.</summary>
    Private NotInheritable Class Session
        Implements IDisposable

        Private Const StaticMembers As BindingFlags = BindingFlags.Static Or BindingFlags.NonPublic Or BindingFlags.Public
        Public ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "tdtwitter-" & Guid.NewGuid().ToString("N"))
        Private ReadOnly _previousConfig As String = Environment.GetEnvironmentVariable("XDG_CONFIG_HOME")
        Public App As App
        Public Main As TD.Forms.Main

        Public Sub New(ParamArray accountTweetIds As Long())
            Directory.CreateDirectory(AccountFolder)
            Dim account As New JObject From {
                {"User", New JObject From {{"ScreenName", "standin"}, {"Name", "Stand-in Account"}, {"CreatedAt", "2012-03-04T10:00:00Z"}, {"Location", "Testville"}, {"FollowersCount", 12}}},
                {"Tweets", New JArray(accountTweetIds.Select(Function(id) New JObject From {{"Id", id}, {"FullText", $"tweet {id}"}, {"CreatedAt", "2020-01-01T10:00:00Z"}}))},
                {"AccessToken", "tok"}, {"AccessTokenSecret", "sec"}}
            File.WriteAllText(Path.Combine(AccountFolder, "account.json"), account.ToString())
            Environment.SetEnvironmentVariable("TWEETINVI_STANDIN_DIR", AccountFolder)
            Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", Folder)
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

        ''' <summary>What TD.Startup.Main does before the main window runs: the App, the settings, the locations, the window.</summary>
        Private Sub Start()
            App = New App("TDTwitterTest", "TDTEST_TWITTER", {"-nomutex", "-basicui", "-nosetcompatiblefont"})
            GetType(TD.Startup).GetProperty("_app", StaticMembers).SetValue(Nothing, App)
            TD.Plugin.Handler._host = New TD.Plugin.Host(App)
            GetType(TD.Startup).GetField("_appSettings", StaticMembers).SetValue(Nothing, App.Initialize(Of TD.Types.Settings)(TD.Plugin.Handler.Host))
            GetType(TD.Startup).GetMethod("Setup_Locations", StaticMembers).Invoke(Nothing, Nothing)
            TD.Twitter.Archive.List.Clear()
            Queue.List = New List(Of TD.Types.QueuedTweet)
            Main = New TD.Forms.Main()
            TD.Common.Forms._main = Main
            ' Its Load starts the timers that load the saved archive and queue.
            Main.Show()
            PumpUntil(Function() Not Main.tmrLoadTweets.Enabled AndAlso Not Main.tmrRegisteredPluginVersionCheck.Enabled)
        End Sub

        ''' <summary>Closes the program's data and opens it again, as a restart does.</summary>
        Public Sub Restart()
            [Stop]()
            Start()
        End Sub

        Private Sub [Stop]()
            TD.Executive.PerformAnyRequiredSaves()
            TD.Executive.IsSavingEvent.WaitOne(5000)
            TD.Common.Forms._queue?.Dispose()
            TD.Common.Forms._queue = Nothing
            Main.Close()
            Main.Dispose()
            TD.Common.Forms._main = Nothing
            App.Dispose()
        End Sub

        ''' <summary>Puts tweets with these ids into the archive and shows them, as an imported archive is.</summary>
        Public Function Archive(ParamArray ids As Long()) As TD.Types.Tweet()
            Dim tweets = ids.Select(Function(id, i) New TD.Types.Tweet With {.TweetId = id, .Index = i, .Text = $"tweet {id}", .TimeStamp = New Date(2020, 1, 1).AddDays(i)}).ToArray()
            TD.Twitter.Archive.List.AddRange(tweets)
            TD.Twitter.Archive.Display()
            Return tweets
        End Function

        Public Function Row(tweet As TD.Types.Tweet) As ListViewItem
            Return Main.lvwTweets.Items.Cast(Of ListViewItem)().Single(Function(i) i.Tag Is tweet)
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            [Stop]()
            Tweetinvi.Auth.Credentials = Nothing
            Environment.SetEnvironmentVariable("TWEETINVI_STANDIN_DIR", Nothing)
            Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", _previousConfig)
            Directory.Delete(Folder, True)
        End Sub

    End Class

    ''' <summary>Runs the window messages until the condition holds (20 seconds at most).</summary>
    Private Shared Sub PumpUntil(condition As Func(Of Boolean))
        Dim watch = Stopwatch.StartNew()
        While Not condition() AndAlso watch.Elapsed.TotalSeconds < 20
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
        Assert.True(condition())
    End Sub

    <Fact>
    Public Sub Credentials_SavedAsSecureStrings_LogInAfterARestart_AndForgetRemovesThem()
        Using s As New Session(1001)
            ' What AuthenticateTwitter keeps of the credentials handed out for the PIN, and saves.
            TD.Startup.AppSettings.Credentials.AT = "tok".ToSecureString(False)
            TD.Startup.AppSettings.Credentials.ATS = "sec".ToSecureString(False)
            s.App.Settings.Save()
            s.Restart()

            Assert.True(TD.Startup.AppSettings.Credentials.HasTwitterCredentials)
            ' LogIntoTwitter (and the log-in at start) signs in with the saved login.
            Assert.True(Auth.SetCredentials(Nothing, Nothing).success)
            Assert.True(Auth.IsLoggedIn)
            Assert.Equal("standin", Auth.LoggedInUser.ScreenName)
            Assert.Equal("Logged In", s.Main.tssServiceStatus.Text)
            Using info As New TD.Forms.UserInformation
                info.Show()
                Assert.Equal("Stand-in Account", info.labGeneral_Name.Text)
                Assert.Equal("1", info.labGeneral_TotalTweets.Text)
                info.Close()
            End Using

            Assert.True(Auth.ForgetLogin())
            Assert.False(TD.Startup.AppSettings.Credentials.HasTwitterCredentials)
            s.App.Settings.Save()
            s.Restart()
            Assert.False(TD.Startup.AppSettings.Credentials.HasTwitterCredentials)
        End Using
    End Sub

    <Fact>
    Public Sub NotSignedIn_SignInSaysTheServiceCantBeReached_RateLimitAndUserInformationAskForALogin()
        Using s As New Session(1001)
            Environment.SetEnvironmentVariable("TWEETINVI_STANDIN_DIR", Nothing)
            Dim result = Auth.SetCredentials("tok", "sec")
            Assert.False(result.success)
            Assert.True(result.showError)
            Assert.False(Auth.IsLoggedIn)
            Assert.Equal(TD.Common.Gui.LoggedInStates.NotLoggedIn, TD.Common.Gui.LoggedInState)
            Assert.Contains("can't be reached", s.Main.tssGeneral.Text)

            Using limits As New TD.Forms.RateLimit
                Dim handle = limits.Handle
                limits.RefreshRateLimitDisplay(False)
                Assert.Equal("Log in via Twitter menu -> Login first.", limits.lvwRateLimits.Items(0).Text)
            End Using
            Using info As New TD.Forms.UserInformation
                info.Show()
                Assert.Equal("- click here to login -", info.labGeneral_Name.Text)
                info.Close()
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub ImportLatest_AddsOnlyTweetsNewerThanTheArchive_AndTheRateLimitCountsDown()
        Using s As New Session(1001, 1002, 1003, 1004)
            Assert.True(Auth.SetCredentials("tok", "sec").success)
            s.Archive(1001, 1002)
            Using limits As New TD.Forms.RateLimit
                Dim handle = limits.Handle
                Dim userTimeline = Function() limits.lvwRateLimits.Items.Cast(Of ListViewItem)().FirstOrDefault(Function(i) i.Text = "User Timeline")
                limits.RefreshRateLimitDisplay()
                PumpUntil(Function() userTimeline() IsNot Nothing)
                Dim before = CInt(userTimeline().SubItems(1).Text)

                s.Main.mnuTwitter_ImportViaTwitter.PerformClick()
                Assert.Equal({1001L, 1002L, 1003L, 1004L}, Archive.List.Select(Function(t) t.TweetId).OrderBy(Function(id) id))
                Assert.Equal("2 tweets imported from the live Twitter feed.", s.Main.tssGeneral.Text)
                s.Main.mnuTwitter_ImportViaTwitter.PerformClick()
                Assert.Equal(4, Archive.List.Count)

                limits.RefreshRateLimitDisplay()
                PumpUntil(Function() CInt(userTimeline().SubItems(1).Text) = before - 2)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub Queue_AddRestorePurge_StrikesOutQueuedTweets_AndQueueJsonKeepsThem()
        Using s As New Session()
            Dim tweets = s.Archive(1001, 1002, 1003)
            ' The context menu's Add/Remove Deletion Queue (the Del key and the double-click action use it too).
            s.Main.lvwTweets.SelectedObjects = {tweets(0), tweets(1), tweets(2)}
            s.Main.ctxTweets_AddRemoveDeletionQueue.PerformClick()
            Assert.Equal(3, Queue.List.Count)
            Assert.Equal("Queue: 3", s.Main.tssQueue.Text)
            Assert.True(s.Row(tweets(0)).Font.Strikeout)

            s.Main.lvwTweets.SelectedObjects = {tweets(1)}
            s.Main.ctxTweets_AddRemoveDeletionQueue.PerformClick()
            Assert.False(tweets(1).InDeletionQueue)
            Assert.False(s.Row(tweets(1)).Font.Strikeout)

            ' The Queue window (View > Queue): Restore Selected and Purge Selected.
            TD.Common.Forms.ShowQueue()
            TD.Common.Forms.Queue.lvwTweets.SelectedObjects = {Queue.GetQueuedTweetByTweet(tweets(2))}
            TD.Common.Forms.Queue.tbrTweets_RestoreSelected.PerformClick()
            Assert.False(tweets(2).InDeletionQueue)
            Assert.False(s.Row(tweets(2)).Font.Strikeout)
            Queue.Add(tweets(1))
            TD.Common.Forms.Queue.lvwTweets.SelectedObjects = {Queue.GetQueuedTweetByTweet(tweets(1))}
            TD.Common.Forms.Queue.tbrTweets_PurgeSelected.PerformClick()
            Assert.DoesNotContain(tweets(1), Archive.List)
            Assert.Equal("Queue: 1", s.Main.tssQueue.Text)

            Queue.Save()
            Dim queueFile = TD.Startup.App.Locations.File.Custom.Item("AppData-Queue")
            Assert.Equal(1001L, CLng(JArray.Parse(File.ReadAllText(queueFile)).Single()("TweetId")))
            Archive.Save()
            s.Restart()
            Assert.Equal(1001L, Queue.List.Single().TweetId)
            Assert.Same(Archive.GetTweetById(1001), Queue.List.Single().Tweet)
            Assert.True(Queue.List.Single().Tweet.InDeletionQueue)
            Assert.False(Archive.GetTweetById(1003).InDeletionQueue)

            Queue.RestoreAll()
            Queue.Save()
            Assert.False(File.Exists(queueFile))
        End Using
    End Sub

    <Fact>
    Public Sub DeleteFromTwitter_BehindTheEditionCheck_DestroysTheQueuedTweets_AndPurgesOnesTheServiceNoLongerHas()
        Using s As New Session(1001, 1002, 1003)
            Assert.True(Auth.SetCredentials("tok", "sec").success)
            Dim tweets = s.Archive(1001, 1002, 1003, 9999)
            Queue.Add(tweets(0))
            Queue.Add(tweets(1))
            Queue.Add(tweets(3))
            TD.Common.Forms.ShowQueue()
            Dim button = TD.Common.Forms.Queue.tbrTweets_DeleteFromServer
            Dim idleText = "Delete Above Checkmarked Tweets from Live Twitter Feed"

            TD.Common.Features._deleteTweets = True
            Try
                button.PerformClick()
                Assert.Equal("STOP DELETING", button.Text)
                PumpUntil(Function() button.Text = idleText)
            Finally
                TD.Common.Features._deleteTweets = False
            End Try

            Assert.Equal({1003L}, s.AccountTweetIds())
            Assert.Empty(Queue.List)
            Assert.Equal({tweets(2)}, Archive.List)
            ' 9999 was never on the account: with RemoveNonExistentTweetsFromArchive (the default) it is purged.
            Assert.Equal("Already deleted; now purged.", tweets(3).Status)
        End Using
    End Sub

End Class
