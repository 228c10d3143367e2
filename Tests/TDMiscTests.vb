Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports FW.AppFramework.Plugins
Imports Newtonsoft.Json.Linq
Imports TD.Twitter
Imports Xunit

''' <summary>
''' Twitter Delitter: eBooks (generation from the archive, the kept count, posting behind the edition check), Options,
''' purging a tweet from the main list, and plugins.
''' </summary>
<Collection("TD")>
Public Class TDMiscTests

    ''' <summary>Builds the eBooks model again from the archive, as the first open of the eBooks window does.</summary>
    Private Shared Sub TrainEbooks()
        ' The private _state goes back to NotReady by reflection so Initialize trains again on
        ' this test's archive; PumpUntil then waits for Ready.
        GetType(Ebooks).GetField("_state", BindingFlags.Static Or BindingFlags.NonPublic).SetValue(Nothing, Ebooks.States.NotReady)
        Ebooks.Initialize()
        TDSession.PumpUntil(Function() Ebooks.State = Ebooks.States.Ready)
    End Sub

    <Fact>
    Public Sub Ebooks_Generate_GivesTheAskedCount_MadeOfTheArchiveWordsOnly()
        Using s As New TDSession()
            ' s.Archive puts these texts into the archive; the session is disposed at End Using.
            s.Archive("the cat sat on the mat", "a dog ran in the park", "the sun is warm today")
            TrainEbooks()
            ' Words of every archive text split on spaces; each generated word must be one of
            ' them.
            Dim words = Archive.List.SelectMany(Function(t) t.Text.Split(" "c)).ToList()
            ' Generate returns a task; Result blocks until the seven lines are made.
            Dim lines = Ebooks.Generate(7).Result
            Assert.Equal(7, lines.Count)
            Assert.All(lines, Sub(l) Assert.All(l.Split(" "c), Sub(w) Assert.Contains(w, words)))
        End Using
    End Sub

    <Fact>
    Public Sub Ebooks_LeaveOutRetweetMarks_Mentions_AndLinks()
        Using s As New TDSession()
            ' Without the RT marks, the @mentions with their colon and the http, https and ftp
            ' links, each text is one word.
            s.Archive("RT @ann: alpha https://t.co/1", "@bob: beta http://example.org/2", "RT gamma ftp://example.org/3")
            TrainEbooks()
            ' Each cleaned tweet is one word, so every generated line is one of those words.
            Assert.All(Ebooks.Generate(20).Result, Sub(l) Assert.Contains(l, {"alpha", "beta", "gamma"}))
        End Using
    End Sub

    <Fact>
    Public Sub EbooksWindow_GeneratesTheCountOfItsToolbar_AndKeepsTheCountAndTheEnableSwitchInTheSettings()
        ' The caption button that switches eBooks on and off.
        Dim enableButton = Function() TD.Common.Forms.Ebooks.Controls.OfType(Of Panel)().SelectMany(Function(p) p.Controls.OfType(Of FW.Forms.Controls.Metro.WindowButtons)()).Single().Buttons.Single()
        Using s As New TDSession()
            s.Archive("the cat sat on the mat", "a dog ran in the park")
            TrainEbooks()
            TD.Common.Forms.ShowEbooks()
            Dim window = TD.Common.Forms.Ebooks
            ' Setting the toolbar value writes TweetGenerationCount at once, before any save.
            window.tbrMain_TweetsToGenerate.Value = 7
            Assert.Equal(7, TD.Startup.AppSettings.Ebooks.TweetGenerationCount)
            window.tbrMain_Generate.PerformClick()
            ' The rows arrive later, so messages are pumped until there are seven.
            TDSession.PumpUntil(Function() window.lvwTweets.Items.Count = 7)
            Assert.True(enableButton().Visible)
            Assert.Equal("EBOOKS IS DISABLED", enableButton().Text)
            ' OnClick is protected, so it is invoked by reflection to raise Click as a user's
            ' click would.
            GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(enableButton(), {EventArgs.Empty})
            Assert.True(TD.Startup.AppSettings.Ebooks.Enabled)

            ' After the restart the count and the switch must come back from the saved settings,
            ' in both the settings and the new window.
            s.Restart()
            Assert.Equal(7, TD.Startup.AppSettings.Ebooks.TweetGenerationCount)
            Assert.True(TD.Startup.AppSettings.Ebooks.Enabled)
            TD.Common.Forms.ShowEbooks()
            Assert.Equal(7D, TD.Common.Forms.Ebooks.tbrMain_TweetsToGenerate.Value)
            Assert.Equal("EBOOKS IS ENABLED", enableButton().Text)
        End Using
    End Sub

    <Fact>
    Public Sub EbooksPost_BehindTheEditionCheck_LandsInTheAccount_AndInTheArchive()
        Using s As New TDSession()
            ' Credentials must be set before posting; the values are only for the test.
            Assert.True(Auth.SetCredentials("tok", "sec").success)
            ' Past the edition check only by the test's own call: the program itself stays Free.
            TD.Common.Features._edition = TD.Common.Features.Editions.Home
            TD.Common.Forms.ShowEbooks()
            Dim window = TD.Common.Forms.Ebooks
            ' A blank row is added and checked; the text typed goes into it, and the post sends
            ' the checked rows.
            window.tbrMain_AddBlankTweet.PerformClick()
            window.txtTweetDetails_Text.Text = "written in the eBooks window"
            Assert.True(window.lvwTweets.Items(0).Checked)
            window.tbrMain_PostToTwitterFeed.PerformClick()

            ' The post lands in account.json in the session's account folder, whose Tweets array
            ' is read here.
            Dim account = JObject.Parse(File.ReadAllText(Path.Combine(s.AccountFolder, "account.json")))
            Assert.Equal({"written in the eBooks window"}, account("Tweets").Select(Function(t) CStr(t("FullText"))))
            Assert.Equal("Posted OK.", window.lvwTweets.Items(0).SubItems(2).Text)
            ' A posted row offers View on Twitter.
            window.lvwTweets.Items(0).Selected = True
            Assert.True(window.lnkTweetDetails_ViewOnTwitter.Enabled)
            ' The archive must hold the posted text under the id the account gave it.
            Assert.Contains(Archive.List, Function(t) t.Text = "written in the eBooks window" AndAlso t.TweetId = CLng(account("Tweets")(0)("Id")))
        End Using
    End Sub

    <Fact>
    Public Sub Options_SaveKeepsTheSettingsOverARestart_CancelDropsTheChanges()
        Using s As New TDSession()
            Using options As New TD.Forms.Options()
                ' Show creates the controls and fills them from the settings.
                options.Show()
                options.chkTweets_ShowTweetGroupsAsInitiallyCollapsed.Checked = True
                options.numTweets_RememberSearchQueries.Value = 5
                options.cboTweets_MainList_DoubleClickAction.SelectItemByData(TD.Types.SettingsClasses.Tweets.TweetAction.ViewOnTwitter, -1)
                options.chkEbooks_AddPostedTweetsToArchive.Checked = False
                ' Button2 saves: the values must come back after the restart. Button1 below drops
                ' the change, so InitiallyCollapseTweetGroups stays True though the box was
                ' unticked.
                options.graFooter.Button2.PerformClick()
            End Using
            s.Restart()
            Using options As New TD.Forms.Options()
                options.Show()
                Assert.True(options.chkTweets_ShowTweetGroupsAsInitiallyCollapsed.Checked)
                Assert.Equal(5D, options.numTweets_RememberSearchQueries.Value)
                Assert.Equal(TD.Types.SettingsClasses.Tweets.TweetAction.ViewOnTwitter, options.cboTweets_MainList_DoubleClickAction.SelectedItemData)
                Assert.False(options.chkEbooks_AddPostedTweetsToArchive.Checked)
                options.chkTweets_ShowTweetGroupsAsInitiallyCollapsed.Checked = False
                options.graFooter.Button1.PerformClick()
            End Using
            Assert.True(TD.Startup.AppSettings.Tweets.InitiallyCollapseTweetGroups)
        End Using
    End Sub

    <Fact>
    Public Sub CustomFilter_PickedOperator_IsWrittenToTheRowsFilter()
        Using s As New TDSession()
            Using window As New TD.Forms.CustomFilter()
                window.Show()
                Dim row = window.tvwFilters.Items(1)
                Dim filter = DirectCast(row.Tag, TD.Types.Filter)
                Dim cell = row.SubItems(1).Bounds
                ' A left click 4 px inside the cell of column 1 opens its editor, a ComboBoxEx
                ' placed among the list's controls.
                GetType(Control).GetMethod("OnMouseClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(window.tvwFilters, New Object() {New MouseEventArgs(MouseButtons.Left, 1, cell.X + 4, cell.Y + 4, 0)})
                window.tvwFilters.Controls.OfType(Of FW.Forms.Controls.ComboBoxEx)().Single().SelectItemByData(TD.Types.Filter.GeneralComparison.NotEqual)
                ' FinishCellEdit with False must write the pick to the row's Filter and to the
                ' cell's text.
                window.tvwFilters.FinishCellEdit(False)
                Assert.Equal(TD.Types.Filter.GeneralComparison.NotEqual, filter.Comparison)
                Assert.Equal("NotEqual", row.SubItems(1).Text)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub PurgeShortcut_RemovesTheSelectedTweetFromTheSavedArchive_AndASaveAskedDuringTheWriteIsKept()
        Using s As New TDSession()
            Dim tweets = s.Archive("keep me", "purge me", "keep me too")
            ' SaveArchive marks the archive and PerformAnyRequiredSaves writes it; messages are
            ' pumped until the file holds all three ids.
            TD.Executive.SaveArchive()
            TD.Executive.PerformAnyRequiredSaves()
            TDSession.PumpUntil(Function() File.Exists(s.App.Locations.File.Custom("AppData-TweetArchive")) AndAlso s.SavedIds().Length = 3)

            s.Main.lvwTweets.SelectedObjects = {tweets(1)}
            ' Shift+Del on the list, as the window's key handling passes it to the list's context menu.
            Dim list As Control = s.Main.lvwTweets
            ' &H100 is WM_KEYDOWN, with Delete in wParam; ProcessCmdKey gets Shift+Delete as
            ' keyData and returns True when the key was handled.
            Dim keyDown = Message.Create(list.Handle, &H100, New IntPtr(Keys.Delete), IntPtr.Zero)
            Dim processCmdKey = GetType(Control).GetMethod("ProcessCmdKey", BindingFlags.Instance Or BindingFlags.NonPublic)
            Assert.True(CBool(processCmdKey.Invoke(list, New Object() {keyDown, Keys.Shift Or Keys.Delete})))

            Assert.DoesNotContain(tweets(1), Archive.List)
            TD.Executive.PerformAnyRequiredSaves()
            TDSession.PumpUntil(Function() s.SavedIds().Length = 2)
            ' The first and third tweets are kept, under ids 500 and 502.
            Assert.Equal({500L, 502L}, s.SavedIds())

            ' A save asked for while the archive is being written stays pending for the next pass.
            TD.Executive.IsSavingEvent.WaitOne(5000)
            Dim pass As New Threading.Thread(AddressOf TD.Executive.PerformAnyRequiredSaves)
            ' The pass is started while this thread holds Archive.List's lock and is pumped until
            ' it is waiting, so the second SaveArchive is asked during that pass; it must still be
            ' marked after the pass ends.
            SyncLock Archive.List
                TD.Executive.SaveArchive()
                pass.Start()
                TDSession.PumpUntil(Function() (pass.ThreadState And Threading.ThreadState.WaitSleepJoin) <> 0)
                TD.Executive.SaveArchive()
            End SyncLock
            pass.Join()
            Assert.True(TD.Executive.ArchiveMarkedForSave)
        End Using
    End Sub

    <Fact>
    Public Sub Plugin_InThePluginsFolder_IsStartedWithTheHost_AndToldOfTheQueueWindow()
        ' Both slots are cleared so values from an earlier run can't satisfy the asserts below.
        AppDomain.CurrentDomain.SetData(TDMiscTestPlugin.HOST_KEY, Nothing)
        AppDomain.CurrentDomain.SetData(TDMiscTestPlugin.QUEUE_KEY, Nothing)
        Using s As New TDSession(withPlugin:=True)
            ' Matched by type name rather than by type, so a second copy of the plugin is found
            ' too.
            Dim found = s.App.Plugins.List.Single(Function(p) p.IPlugin.GetType().Name = NameOf(TDMiscTestPlugin))
            Assert.True(found.IsInitialized)
            ' The plugin stored its host in the AppDomain during Initialize.
            Assert.Same(TD.Plugin.Handler.Host, AppDomain.CurrentDomain.GetData(TDMiscTestPlugin.HOST_KEY))
            Assert.Same(s.Main, TD.Plugin.Handler.Host.Forms.Main)
            TD.Common.Forms.ShowQueue()
            ' ShowQueue raises QueueOpen, whose handler stores the form.
            Assert.Same(TD.Common.Forms.Queue, AppDomain.CurrentDomain.GetData(TDMiscTestPlugin.QUEUE_KEY))
        End Using
    End Sub

End Class

''' <summary>A plugin for the plugin test; it tells what it is given through the AppDomain (its copy may load twice).</summary>
Public Class TDMiscTestPlugin
    Implements IPlugin

    Public Const HOST_KEY As String = "tdmisc-plugin-host"
    Public Const QUEUE_KEY As String = "tdmisc-plugin-queue"

    Public Function Initialize(host As PluginHost, settingsFile As String) As Boolean Implements IPlugin.Initialize
        Dim tdHost = TryCast(host, TD.Plugin.Host)
        ' A host that isn't TD's is declined by returning False, and nothing is stored.
        If tdHost Is Nothing Then Return False
        AppDomain.CurrentDomain.SetData(HOST_KEY, tdHost)
        ' The handler keeps the opened queue form in the AppDomain for the test to compare.
        AddHandler tdHost.Forms.QueueOpen, Sub(form) AppDomain.CurrentDomain.SetData(QUEUE_KEY, form)
        Return True
    End Function

    Public Sub OnAppShutdown() Implements IPlugin.OnAppShutdown
    End Sub

    Public Sub SaveSettings(settingsFile As String) Implements IPlugin.SaveSettings
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
    End Sub

End Class
