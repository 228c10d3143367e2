Imports System.IO
Imports System.Windows.Forms
Imports FW.ExtensionMethods
Imports Newtonsoft.Json.Linq
Imports TD.Twitter
Imports Xunit

''' <summary>
''' Twitter Delitter's Twitter jobs (sign-in, saved login, user information, rate limits, Import Latest) against the
''' Tweetinvi stand-in's account file, and the deletion queue with its run that deletes from Twitter.
''' </summary>
<Collection("TD")>
Public Class TDTwitterTests

    <Fact>
    Public Sub Credentials_SavedAsSecureStrings_LogInAfterARestart_AndForgetRemovesThem()
        ' The account file holds one tweet, 1001, which the user information window counts below.
        Using s As New TDSession(1001)
            ' What AuthenticateTwitter keeps of the credentials handed out for the PIN, and saves.
            TD.Startup.AppSettings.Credentials.AT = "tok".ToSecureString(False)
            TD.Startup.AppSettings.Credentials.ATS = "sec".ToSecureString(False)
            s.App.Settings.Save()
            ' Restart disposes the App and builds a new one over the same configuration folder.
            ' The credentials can only come back from the saved settings.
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
                ' One tweet, because the session was created with the single id 1001.
                Assert.Equal("1", info.labGeneral_TotalTweets.Text)
                info.Close()
            End Using

            ' ForgetLogin removes the credentials in memory. The save and restart that follow show
            ' they stay gone on disk as well.
            Assert.True(Auth.ForgetLogin())
            Assert.False(TD.Startup.AppSettings.Credentials.HasTwitterCredentials)
            s.App.Settings.Save()
            s.Restart()
            Assert.False(TD.Startup.AppSettings.Credentials.HasTwitterCredentials)
        End Using
    End Sub

    <Fact>
    Public Sub NotSignedIn_SignInSaysTheServiceCantBeReached_RateLimitAndUserInformationAskForALogin()
        Using s As New TDSession(1001)
            ' Removing the account-folder variable that TDSession set makes the service
            ' unreachable. The sign-in then fails with an error shown, and the state stays
            ' NotLoggedIn.
            Environment.SetEnvironmentVariable("TWEETINVI_STANDIN_DIR", Nothing)
            Dim result = Auth.SetCredentials("tok", "sec")
            Assert.False(result.success)
            Assert.True(result.showError)
            Assert.False(Auth.IsLoggedIn)
            Assert.Equal(TD.Common.Gui.LoggedInStates.NotLoggedIn, TD.Common.Gui.LoggedInState)
            Assert.Contains("can't be reached", s.Main.tssGeneral.Text)

            Using limits As New TD.Forms.RateLimit
                ' Reading Handle creates the window's handle without showing the form, so the list
                ' view can be filled.
                Dim handle = limits.Handle
                limits.RefreshRateLimitDisplay(False)
                ' Without a login, the first row holds a prompt to log in instead of any limits.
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
    Public Sub ImportLatest_AddsOnlyTweetsNewerThanTheArchive_AndEachRateLimitCountsDownInItsOwnRow()
        ' The account holds four tweets, and the archive below gets only the two oldest.
        Using s As New TDSession(1001, 1002, 1003, 1004)
            Assert.True(Auth.SetCredentials("tok", "sec").success)
            s.Archive(1001, 1002)
            Using limits As New TD.Forms.RateLimit
                Dim handle = limits.Handle
                ' The row is looked up again on every call, so it reflects each refresh.
                Dim userTimeline = Function() limits.lvwRateLimits.Items.Cast(Of ListViewItem)().FirstOrDefault(Function(i) i.Text = "User Timeline")
                limits.RefreshRateLimitDisplay()
                ' The rows appear only as window messages are processed, so the test pumps them
                ' until the User Timeline row exists.
                TDSession.PumpUntil(Function() userTimeline() IsNot Nothing)
                ' Column 1 holds the remaining count, kept to compare after the two imports.
                Dim before = CInt(userTimeline().SubItems(1).Text)
                ' The window asks for 89 distinct limits; names such as "Lookup" stand in several groups, each with its own row.
                Dim limit = Function(group As String, name As String) limits.lvwRateLimits.Items.Cast(Of ListViewItem)().Single(Function(i) i.Group.Header = group AndAlso i.Text = name)
                Assert.Equal(89, limits.lvwRateLimits.Items.Count)
                ' Each "Lookup" row shows its own group's limit: 15 for Friendships, 900 for
                ' Statues and for Users.
                Assert.Equal({"15", "900", "900"}, {"Friendships", "Statues", "Users"}.Select(Function(g) limit(g, "Lookup").SubItems(2).Text))

                ' Only 1003 and 1004 are newer than the archive's 1002, so the first import adds
                ' 2.
                s.Main.mnuTwitter_ImportViaTwitter.PerformClick()
                Assert.Equal({1001L, 1002L, 1003L, 1004L}, Archive.List.Select(Function(t) t.TweetId).OrderBy(Function(id) id))
                Assert.Equal("2 tweets imported from the live Twitter feed.", s.Main.tssGeneral.Text)
                ' The second import finds nothing newer, and the archive stays at 4.
                s.Main.mnuTwitter_ImportViaTwitter.PerformClick()
                Assert.Equal(4, Archive.List.Count)

                limits.RefreshRateLimitDisplay()
                ' The two imports took 2 from User Timeline's remaining count. The row count stays
                ' at 89 because the refresh updates the rows rather than adding new ones.
                TDSession.PumpUntil(Function() CInt(userTimeline().SubItems(1).Text) = before - 2)
                Assert.Equal(89, limits.lvwRateLimits.Items.Count)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub Queue_AddRestorePurge_StrikesOutQueuedTweets_AndQueueJsonKeepsThem()
        Using s As New TDSession()
            Dim tweets = s.Archive(1001, 1002, 1003)
            ' The context menu's Add/Remove Deletion Queue (the Del key and the double-click action use it too).
            s.Main.lvwTweets.SelectedObjects = {tweets(0), tweets(1), tweets(2)}
            ' The item toggles the queue. All three selected tweets were unqueued, so all three go
            ' in and their rows are struck out.
            s.Main.ctxTweets_AddRemoveDeletionQueue.PerformClick()
            Assert.Equal(3, Queue.List.Count)
            Assert.Equal("Queue: 3", s.Main.tssQueue.Text)
            Assert.True(s.Row(tweets(0)).Font.Strikeout)

            s.Main.lvwTweets.SelectedObjects = {tweets(1)}
            ' The same item on a queued tweet takes it out again and removes the strikeout.
            s.Main.ctxTweets_AddRemoveDeletionQueue.PerformClick()
            Assert.False(tweets(1).InDeletionQueue)
            Assert.False(s.Row(tweets(1)).Font.Strikeout)

            ' The Queue window (View > Queue): Restore Selected and Purge Selected.
            TD.Common.Forms.ShowQueue()
            ' The Queue window lists queue entries, not tweets, so the selection is made through
            ' GetQueuedTweetByTweet.
            TD.Common.Forms.Queue.lvwTweets.SelectedObjects = {Queue.GetQueuedTweetByTweet(tweets(2))}
            TD.Common.Forms.Queue.tbrTweets_RestoreSelected.PerformClick()
            Assert.False(tweets(2).InDeletionQueue)
            Assert.False(s.Row(tweets(2)).Font.Strikeout)
            ' tweets(1) is queued again so Purge has something to act on. Purging removes it from
            ' the archive as well as the queue, leaving only 1001 queued.
            Queue.Add(tweets(1))
            TD.Common.Forms.Queue.lvwTweets.SelectedObjects = {Queue.GetQueuedTweetByTweet(tweets(1))}
            TD.Common.Forms.Queue.tbrTweets_PurgeSelected.PerformClick()
            Assert.DoesNotContain(tweets(1), Archive.List)
            Assert.Equal("Queue: 1", s.Main.tssQueue.Text)

            Queue.Save()
            Dim queueFile = TD.Startup.App.Locations.File.Custom.Item("AppData-Queue")
            Assert.Equal(1001L, CLng(JArray.Parse(File.ReadAllText(queueFile)).Single()("TweetId")))
            ' The archive is saved too, so that after the restart the queued 1001 can be linked to
            ' its archive tweet.
            Archive.Save()
            s.Restart()
            Assert.Equal(1001L, Queue.List.Single().TweetId)
            ' After reloading, the queue entry points to the same Tweet object as the archive and
            ' sets its flag again. 1003, restored earlier, stays unflagged.
            Assert.Same(Archive.GetTweetById(1001), Queue.List.Single().Tweet)
            Assert.True(Queue.List.Single().Tweet.InDeletionQueue)
            Assert.False(Archive.GetTweetById(1003).InDeletionQueue)

            Queue.RestoreAll()
            Queue.Save()
            ' With the queue empty, Save removes the file rather than leaving the old entries.
            Assert.False(File.Exists(queueFile))
        End Using
    End Sub

    <Fact>
    Public Sub DeleteFromTwitter_BehindTheEditionCheck_DestroysTheQueuedTweets_AndPurgesOnesTheServiceNoLongerHas()
        Using s As New TDSession(1001, 1002, 1003, 1004)
            Assert.True(Auth.SetCredentials("tok", "sec").success)
            ' 9999 is put in the archive but was never on the account.
            Dim tweets = s.Archive(1001, 1002, 1003, 1004, 9999)
            ' Every tweet except 1003 (index 2) is queued.
            For Each i In {0, 1, 3, 4}
                Queue.Add(tweets(i))
            Next
            TD.Common.Forms.ShowQueue()
            Dim button = TD.Common.Forms.Queue.tbrTweets_DeleteFromServer
            Dim idleText = "Delete Above Checkmarked Tweets from Live Twitter Feed"

            ' Deletion is behind this feature flag. It is reset in Finally so other tests see it
            ' off.
            TD.Common.Features._deleteTweets = True
            Try
                Dim queued = Queue.List.ToList()
                ' The queue is emptied for a moment to check the guard: the click shows exactly
                ' one message, and the button never switches to its running text.
                Queue.List.Clear()
                Dim shown = WoLBookTests.MessagesShownBy(Sub() button.PerformClick())
                Assert.StartsWith("Add at least one tweet", Assert.Single(shown))
                Assert.NotEqual("STOP DELETING", button.Text)
                Queue.List.AddRange(queued)

                ' A real run: the button shows STOP DELETING while deleting and returns to its
                ' idle text when done, which the pump waits for.
                button.PerformClick()
                Assert.Equal("STOP DELETING", button.Text)
                TDSession.PumpUntil(Function() button.Text = idleText)
            Finally
                TD.Common.Features._deleteTweets = False
            End Try

            ' Only 1003, which was never queued, is left on the account, and the archive keeps
            ' only its tweet.
            Assert.Equal({1003L}, s.AccountTweetIds())
            Assert.Empty(Queue.List)
            Assert.Equal({tweets(2)}, Archive.List)
            ' 9999 was never on the account: with RemoveNonExistentTweetsFromArchive (the default) it is purged, and its
            ' row, the one left in the open Queue window, shows that status.
            Assert.Equal("Already deleted; now purged.", TD.Common.Forms.Queue.lvwTweets.Items.Cast(Of ListViewItem)().Single().SubItems(2).Text)
        End Using
    End Sub

End Class
