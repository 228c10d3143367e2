' Main window of the tweet manager: it wires startup, menus, toolbars, the status strip and the
' tweet and filter lists to the shared Archive, Filtering, Scoring, Queue, Auth and Service
' helpers. Main_Load prepares the GUI and list, restores the search text, subscribes to the theme
' backend and attaches list, timer and sequence handlers. It then decides whether to start
' minimised and enables timers for the work that follows. Main_FormClosing stops those timers,
' saves the splitter and filter state and detaches the same handlers. A shared UserFired flag lets
' handlers tell user actions from changes made by code, so programmatic edits do not trigger
' filtering.
Imports System.Globalization
Imports BrightIdeasSoftware
Imports TD.Common
Imports TD.Twitter
Imports TD.Types
Imports Tweetinvi.Parameters
Imports Tweetinvi.Models
Imports FW.ExtensionMethods

Namespace Forms
Partial Class Main
  Inherits Form

#Region "Form Control"

  ''' <summary>
  ''' SetupGui and Setup_ObjectListView run before the handlers below are attached, so list events
  ''' raised during setup never reach lvwTweets_KeyUp, lvwTweets_ItemChecked and the others.
  ''' </summary>
  Private Sub Main_Load(sender As Object, e As EventArgs)
    Text = WINDOW_TITLE

    ' The window icon is built from the 32-pixel logo bitmap through its GDI icon handle.
    Icon = Drawing.Icon.FromHandle(My.Resources.TwitterDelitterLogo32.GetHicon)

#If DEBUG = False Then
    ' Only in non-debug builds can the "hidesysmenu" command-line parameter detach the system
    ' menu.
    If App.Parameters.Contains("hidesysmenu") Then SystemMenu.Detach()
#End If

    SetupGui()
    Setup_ObjectListView()

    Filtering.PopulateRememberedSearchQueries()
    mnuSearch.Text = AppSettings.Filtering.Text
    ' Typing beats this pulse, and filtering runs only from its TimedOut handler, so the
    ' configured delay is the pause that must pass after the last keystroke before a search runs.
    pulseSearchText.Interval = AppSettings.Advanced.TextSearchDelay

    metroSubscription = New FW.MetroBackend.Subscription(Me)
    FW.MetroBackend.AddSubscription(metroSubscription)
    ' The handler is called once by hand so the current theme is applied at load rather than only
    ' after the next backend change.
    metroSubscription_PropertyChanged(Me, FW.MetroBackend.PropertyChangedEventArgs.Empty)

    ' These handlers are attached by hand and removed one for one in Main_FormClosing. Any handler
    ' added here must also be removed there, or the closed form keeps receiving list and sequence
    ' events.
    AddHandler lvwTweets.KeyUp, AddressOf lvwTweets_KeyUp
    AddHandler lvwTweets.DoubleClick, AddressOf lvwTweets_DoubleClick
    AddHandler lvwTweets.ItemChecked, AddressOf lvwTweets_ItemChecked
    AddHandler lvwTweets.ItemsChanged, AddressOf lvwTweets_ItemsChanged
    AddHandler lvwTweets.FormatRow, AddressOf lvwTweets_FormatRow

    AddHandler pulseSearchText.TimedOut, AddressOf pulseSearchText_TimedOut
    AddHandler Sequence.SequenceStarting, AddressOf Sequence_SequenceStarting
    AddHandler Sequence.SequencePlaying, AddressOf Sequence_PlayingSequence
    AddHandler Sequence.SequenceEnding, AddressOf Sequence_EndingSequence

    If App.Forms.ShouldAutoOpen("Queue") Then
      Common.Forms.ShowQueue()
    End If

    Executive.UpdateExecutiveSettings()

    ' START: Minimise on boot-up code
    Dim minimiseOnStartup As Boolean

    ' The window starts minimised either when the tray icon and start-minimised settings are both
    ' on, or when any one of the listed command-line aliases is present, such as "hidden" or
    ' "boot".
    If AppSettings.Startup.ShowSystemTrayIcon AndAlso AppSettings.Startup.StartMinimisedToSystray Then
      minimiseOnStartup = True
    End If

    If App.Parameters.Contains({"minimize", "minimized", "minimise", "minimised", "hidden", "hide", "boot"}) Then
      minimiseOnStartup = True
    End If

    If minimiseOnStartup Then
      ' Setup_Systray(True) is called only when the settings have not already turned the tray icon
      ' on, so a command-line minimise still goes through the tray setup.
      If Not AppSettings.Startup.ShowSystemTrayIcon Then Setup_Systray(True)

      WindowState = FormWindowState.Minimized
      ' Only the window state is changed here; tmrMinimiseOnStartup carries on the minimise once
      ' the load has finished.
      tmrMinimiseOnStartup.Enabled = True
    End If
    ' END: Minimise on boot-up code

    tmrLoadTweets.Enabled = True
    ' Loading tweets and checking plugin versions are left to timers, so they start only after
    ' Main_Load has returned and the window exists.
    tmrRegisteredPluginVersionCheck.Enabled = True

    ' Auto-login needs both the startup setting and stored credentials; if either is missing, the
    ' login timer stays off.
    If AppSettings.Startup.LogIntoTwitter AndAlso AppSettings.Credentials.HasTwitterCredentials Then
      tmrAutoLogin.Enabled = True
    End If

    If App.Forms.ShouldAutoOpen("TweetScoreMatches") Then
      Common.Forms.ShowTweetScoreMatches(Nothing)
    End If
  End Sub

  ''' <summary>
  ''' Ctrl+F selects the whole search text before focusing it, so the next keystroke replaces the
  ''' old query. A plain F does nothing here, and Print Screen or F12 takes a screenshot of this
  ''' form.
  ''' </summary>
  Private Sub Main_KeyUp(sender As Object, e As KeyEventArgs)
    Select Case e.KeyCode
      Case Keys.F
        If e.Control Then
          mnuSearch.SelectAll()
          mnuSearch.Focus()
          Return
        End If

      Case Keys.Snapshot, Keys.F12
        Gui.ScreenshotForm(Me)

    End Select
  End Sub

  ''' <summary>
  ''' The timers and the search pulse are stopped first, so no tick or timed-out search fires while
  ''' state is saved and handlers are detached.
  ''' </summary>
  Private Sub Main_FormClosing(sender As Object, e As FormClosingEventArgs)
    tmrLoadTweets.Enabled = False
    tmrClickToStart.Enabled = False
    pulseSearchText.Enabled = False

    ' The splitter position is written into the settings so the layout can be restored on the next
    ' start.
    App.Settings.System.SplitterContainers.Update(SplitContainer)

    Filtering.Save()

    FW.MetroBackend.RemoveSubscription(metroSubscription)

    RemoveHandler lvwTweets.KeyUp, AddressOf lvwTweets_KeyUp
    RemoveHandler lvwTweets.DoubleClick, AddressOf lvwTweets_DoubleClick
    RemoveHandler lvwTweets.ItemChecked, AddressOf lvwTweets_ItemChecked
    RemoveHandler lvwTweets.ItemsChanged, AddressOf lvwTweets_ItemsChanged
    RemoveHandler lvwTweets.FormatRow, AddressOf lvwTweets_FormatRow

    RemoveHandler pulseSearchText.TimedOut, AddressOf pulseSearchText_TimedOut
    RemoveHandler Sequence.SequenceStarting, AddressOf Sequence_SequenceStarting
    RemoveHandler Sequence.SequencePlaying, AddressOf Sequence_PlayingSequence
    RemoveHandler Sequence.SequenceEnding, AddressOf Sequence_EndingSequence
  End Sub

  ''' <summary>
  ''' The system menu's About entry reuses the Help menu item through PerformClick, so both run the
  ''' same handler.
  ''' </summary>
  Private Sub SystemMenu_AboutClick(sender As Object, e As EventArgs) Handles SystemMenu.AboutClick
    mnuHelp_About.PerformClick()
  End Sub

#End Region

#Region "Menus"

#Region "File Menu"

  ''' <summary>
  ''' Setup_BackupRestore runs before the backup form is shown.
  ''' </summary>
  Private Sub mnuFile_BackupRestore_Click(sender As Object, e As EventArgs) Handles mnuFile_BackupRestore.Click
    Setup_BackupRestore()
    App.Forms.ShowBackupRestore(Me)
  End Sub

  ''' <summary>
  ''' AndAlso short-circuits, so a cancelled dialog skips the export. The success message appears
  ''' only when the dialog returns OK and AsCsv returns True.
  ''' </summary>
  Private Sub mnuFile_ExportShownAs_CSV_Click(sender As Object, e As EventArgs) Handles mnuFile_ExportShownAs_CSV.Click
    dlgSave.Title = "Save visible tweets to file..."
    dlgSave.Filter = "Comma-Separated Values (*.csv)|*.csv|All Files (*.*)|*.*"

    If dlgSave.ShowDialog(Me) = DialogResult.OK AndAlso Twitter.Export.AsCsv(dlgSave.FileName, False) Then
      App.Message("The visible tweets were successfully exported to the specified file.", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, "\t\", "|")
    End If
  End Sub

  ''' <summary>
  ''' This mirrors the CSV export but writes tab-separated values through AsTsv.
  ''' </summary>
  Private Sub mnuFile_ExportShownAs_TSV_Click(sender As Object, e As EventArgs) Handles mnuFile_ExportShownAs_TSV.Click
    dlgSave.Title = "Save visible tweets to file..."
    dlgSave.Filter = "Tab-Separated Values (*.tsv)|*.tsv|All Files (*.*)|*.*"

    If dlgSave.ShowDialog(Me) = DialogResult.OK AndAlso Twitter.Export.AsTsv(dlgSave.FileName, False) Then
      App.Message("The visible tweets were successfully exported to the specified file.", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, "\t\", "|")
    End If
  End Sub

  Private Sub mnuFile_Exit_Click(sender As Object, e As EventArgs) Handles mnuFile_Exit.Click
    Close()
  End Sub

#End Region

#Region "Tools Menu"

  Private Sub mnuTools_TweetScore_Click(sender As Object, e As EventArgs) Handles mnuTools_TweetScore.Click
    Common.Forms.ShowTweetScoreEditor()
  End Sub

  Private Sub mnuTools_Ebooks_Click(sender As Object, e As EventArgs) Handles mnuTools_Ebooks.Click
    Common.Forms.ShowEbooks()
  End Sub

  Private Sub mnuTools_Options_Click(sender As Object, e As EventArgs) Handles mnuTools_Options.Click
    Common.Forms.ShowOptions(Options.PreselectOption.None)
  End Sub

#End Region

#Region "Twitter Menu"

  ''' <summary>
  ''' The Free edition always goes to the authentication form, whatever the login state. Other
  ''' editions branch on Gui.LoggedInState: not logged in, or in error, leads to the login form when
  ''' credentials are stored and to authentication otherwise. While logging in only a warning is
  ''' shown, and once logged in the user information opens. The service-status label reaches this
  ''' handler too.
  ''' </summary>
  Private Sub mnuTwitter_Login_Click(sender As Object, e As EventArgs) Handles mnuTwitter_Login.Click
    If Common.Features.Edition = Common.Features.Editions.Free Then
      Common.Forms.ShowAuthenticateTwitter()
      Return
    End If

    Select Case Gui.LoggedInState
      Case Gui.LoggedInStates.NotLoggedIn, Gui.LoggedInStates.LoggedInError
        If AppSettings.Credentials.HasTwitterCredentials Then
          Common.Forms.ShowLoginToTwitter(True)
        Else
          Common.Forms.ShowAuthenticateTwitter()
        End If

      Case Gui.LoggedInStates.LoggingIn
        Gui.Status("Hold on a sec; Twitter Delitter is currently trying to log in...", Gui.StatusSeverity.Warning)

      Case Gui.LoggedInStates.LoggedIn
        Common.Forms.ShowUserInformation()
    End Select
  End Sub

  ''' <summary>
  ''' The confirmation is compared with &lt;&gt; No, so any result other than No forgets the login.
  ''' A restart is offered afterwards and happens only on an explicit Yes.
  ''' </summary>
  Private Sub mnuTwitter_PurgeCredentials_Click(sender As Object, e As EventArgs) Handles mnuTwitter_PurgeCredentials.Click
    If Not AppSettings.Credentials.HasTwitterCredentials Then
      App.Message("There are no Twitter credentials currently entered into Twitter Delitter, so there is nothing to purge as of yet.", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, "\t\", "|")
      Return
    End If

    If App.Message("Do you want Twitter Delitter to forget your login details? You'll have to authenticate again in the future if you would like to delete or post any further tweets.", Nothing, MessageBoxButtons.YesNo, MessageBoxIcon.Question, "\t\", "|") <> Windows.Forms.DialogResult.No Then
      Auth.ForgetLogin()

      If App.Message("While Twitter Delitter's authorisation information has been removed, you'll need to go to the Twitter website and revoke Twitter Delitter's access manually (even though TD cannot access your account any more); Twitter Delitter cannot yet do this automatically.||Restart now to complete the log-out?", Nothing, MessageBoxButtons.YesNo, MessageBoxIcon.Information, "\t\", "|") = Windows.Forms.DialogResult.Yes Then
        App.Restart()
      End If
    End If
  End Sub

  Private Sub mnuTwitter_UserInformation_Click(sender As Object, e As EventArgs) Handles mnuTwitter_UserInformation.Click
    Common.Forms.ShowUserInformation()
  End Sub

  Private Sub mnuTwitter_ImportData_Click(sender As Object, e As EventArgs) Handles mnuTwitter_ImportData.Click
    ' A playing sequence is stopped before the import form opens.
    If Sequence.IsPlaying Then Sequence.Stop()
    Common.Forms.ShowImportTwitterData()
  End Sub

  Private Sub mnuTwitter_ImportViaTwitter_Click(sender As Object, e As EventArgs) Handles mnuTwitter_ImportViaTwitter.Click
    ' A count of zero or less aborts with a warning status, before any login prompt or Twitter
    ' call.
    If AppSettings.Advanced.ImportLiveTweetsCount <= 0 Then
      Gui.Status(String.Format("Can't import any tweets from Twitter as ImportLiveTweetsCount (within Options - Advanced) is set to {0}.", AppSettings.Advanced.ImportLiveTweetsCount.ToString(CultureInfo.CurrentCulture)), Gui.StatusSeverity.Warning)
      Return
    End If

    ' Login state is checked again after the login form closes, so a cancelled or failed login
    ' ends the import here.
    If Not Auth.IsLoggedIn Then
      Common.Forms.ShowLoginToTwitter(True)
      If Not Auth.IsLoggedIn Then Return
    End If

    Dim latestTweetInArchive = Archive.GetTweetWithHighestId

    ' If latestTweetInArchive Is Nothing Then; whether it be nothing, or be valid, it won't convert with ?
    Dim getTweetsSinceId = If(latestTweetInArchive Is Nothing, 0, latestTweetInArchive.TweetId)
    App.Logging.Add(String.Format("Importing via Twitter: getTweetsSinceId = {0}", getTweetsSinceId.ToString(CultureInfo.CurrentCulture)), FW.AppFramework.Logging.LogLevel.Debug, "TD.Main.mnuTwitter_ImportViaTwitter_Click()")

    ' SinceId is the archive's highest tweet id, or 0 for an empty archive, so only tweets newer
    ' than the archive are requested. MaximumNumberOfTweetsToRetrieve caps the batch at the
    ' configured count.
    Dim parameters As New UserTimelineParameters With {
      .IncludeContributorDetails = True,
      .IncludeEntities = True,
      .MaximumNumberOfTweetsToRetrieve = AppSettings.Advanced.ImportLiveTweetsCount,
      .SinceId = getTweetsSinceId
    }

    Dim liveTweets As IEnumerable(Of ITweet)

    ' If fetching the timeline throws, an error message is shown and the method returns before the
    ' archive is touched.
    Try
      liveTweets = Tweetinvi.Timeline.GetUserTimeline(Auth.LoggedInUser, parameters)
    Catch ex As Exception
      App.Message(String.Format("Error attempting to get live tweets from Twitter:{0}{0}    {1}", Environment.NewLine, ex.Message), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error, "\t\", "|")
      Return
    End Try

    Dim totalAdded As Integer

    ' A tweet whose IdStr is already in the archive is skipped, so repeat imports do not add
    ' duplicates. Each new tweet's Index is the list count before it is added, so indices continue
    ' the sequence: with 120 archived tweets, the first new one gets 120 and the next 121.
    For Each tweet In liveTweets
      If Not Archive.GetTweetBySafeId(tweet.IdStr) Is Nothing Then Continue For

      Dim newTweet As New Tweet(tweet)

      If newTweet Is Nothing Then Continue For
      newTweet.Index = Archive.List.Count
      Archive.ReconstructTweet(newTweet)

      Archive.List.Add(newTweet)
      totalAdded += 1
    Next

    App.Logging.Add(String.Format("Total tweets added to Archive from Twitter: {0}", totalAdded.ToString(CultureInfo.CurrentCulture)), FW.AppFramework.Logging.LogLevel.Debug, "TD.Main.mnuTwitter_ImportViaTwitter_Click()")

    ' The archive is redrawn, refiltered and saved only when at least one tweet was added. The
    ' status line is always set, choosing a zero, one or many message from totalAdded.
    If totalAdded > 0 Then
      Archive.Display()
      Filtering.ApplyFiltering()
      Archive.Save()
    End If

    Gui.Status(totalAdded.ToQuantityString("No tweets imported from the live Twitter feed.", "One tweet imported from the live Twitter feed.", "{value} tweets imported from the live Twitter feed.", Nothing), Gui.StatusSeverity.Information)
  End Sub

  ''' <summary>
  ''' The setting follows the checkmark before any login attempt. With monitoring on, the stream
  ''' starts only if a login exists or succeeds; a failed login leaves the setting on without a
  ''' stream. Turning it off stops the stream.
  ''' </summary>
  Private Sub mnuTwitter_MonitorTweetsFromTwitter_Click(sender As Object, e As EventArgs) Handles mnuTwitter_MonitorTweetsFromTwitter.Click
    mnuTwitter_MonitorTweetsFromTwitter.Checked = Not mnuTwitter_MonitorTweetsFromTwitter.Checked

    AppSettings.Twitter.LiveStreamTweets = mnuTwitter_MonitorTweetsFromTwitter.Checked

    If AppSettings.Twitter.LiveStreamTweets Then
      If Not Auth.IsLoggedIn Then
        Common.Forms.ShowLoginToTwitter(True)
      End If

      If Auth.IsLoggedIn Then
        Service.StartStream()
        Gui.Status("Tweets that have been posted to your Twitter feed will automatically appear within the above tweets list.", Gui.StatusSeverity.Information)
      End If

      Return
    End If

    Service.StopStream()
    Gui.Status("Tweets posted to your Twitter feed will no longer automatically appear within the above list.", Gui.StatusSeverity.Information)
  End Sub

#End Region

#Region "View Menu"

  Private Sub mnuView_RateLimit_Click(sender As Object, e As EventArgs) Handles mnuView_RateLimit.Click
    Common.Forms.ShowRateLimits()
  End Sub

  Private Sub QueueToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles mnuView_Queue.Click
    Common.Forms.ShowQueue()
  End Sub

  ''' <summary>
  ''' The log window is opened with Common.Forms.Main as its owner rather than Me.
  ''' </summary>
  Private Sub mnuView_Log_Click(sender As Object, e As EventArgs) Handles mnuView_Log.Click
    App.Forms.ShowLog(Common.Forms.Main)
  End Sub

#End Region

#Region "Help Menu"

  ''' <summary>
  ''' Each Help link opens a web location looked up by a custom key in App.Locations.
  ''' </summary>
  Private Sub mnuHelp_Online_TwitterDelitter_Click(sender As Object, e As EventArgs) Handles mnuHelp_Online_TwitterDelitter.Click
    App.Locations.Web.Custom("AppWebsite").LaunchInBrowser()
  End Sub

  Private Sub mnuHelp_Online_TwitterDelitterEbooks_Click(sender As Object, e As EventArgs) Handles mnuHelp_Online_TwitterDelitterEbooks.Click
    App.Locations.Web.Custom("TD-Ebooks").LaunchInBrowser()
  End Sub

  Private Sub mnuHelp_Online_Twitter_Click(sender As Object, e As EventArgs) Handles mnuHelp_Online_Twitter.Click
    App.Locations.Web.Custom("Twitter").LaunchInBrowser()
  End Sub

  Private Sub mnuHelp_Online_TaskTracker_Click(sender As Object, e As EventArgs) Handles mnuHelp_Online_TaskTracker.Click
    App.Locations.Web.Custom("Tracker").LaunchInBrowser()
  End Sub

  Private Sub mnuHelp_Online_Changelog_Click(sender As Object, e As EventArgs) Handles mnuHelp_Online_Changelog.Click
    App.Locations.Web.Custom("TD-Changelog").LaunchInBrowser()
  End Sub

  Private Sub mnuHelp_Online_SubReddit_Click(sender As Object, e As EventArgs) Handles mnuHelp_Online_SubReddit.Click
    App.Locations.Web.Custom("SubReddit").LaunchInBrowser()
  End Sub

  Private Sub ctxHelp_Documentation_Click(sender As Object, e As EventArgs) Handles ctxHelp_Documentation.Click
    Help.Show(Help.OnlineDocumentation.FORMS.HELP_MAIN)
  End Sub

  ''' <summary>
  ''' The update check is flagged as user-initiated.
  ''' </summary>
  Private Sub ctxHelp_CheckForUpdate_Click(sender As Object, e As EventArgs) Handles ctxHelp_CheckForUpdate.Click
    App.Updates.Check(FW.AppFramework.Updates.UpdateChecker.CheckOptions.UserInitiated)
  End Sub

  Private Sub mnuHelp_About_Click(sender As Object, e As EventArgs) Handles mnuHelp_About.Click
    App.Forms.ShowAbout(Me)
  End Sub

  Private Sub mnuSearch_Click(sender As Object, e As EventArgs)
    mnuSearch.SelectAll()
  End Sub

#End Region

#End Region

#Region "Toolbars"

  ''' <summary>
  ''' Changes made by code (UserFired False) or flagged by IgnoreNextSearchQuery are ignored.
  ''' Otherwise the pulse is restarted, so a burst of typing leads to a single search once the delay
  ''' passes.
  ''' </summary>
  Private Sub mnuSearch_TextChanged(sender As Object, e As EventArgs) Handles mnuSearch.TextChanged
    If Not UserFired OrElse Filtering.IgnoreNextSearchQuery Then Return
    pulseSearchText.Beat()
  End Sub

#Region "Tweets"

  ''' <summary>
  ''' Handler for the rule-set menu items, each of which carries its RuleSet in Tag. Checks run in
  ''' order and each stops the run: the sender must be a ToolStripMenuItem, the Tag must be set, the
  ''' archive must have tweets, the set must hold rules, at least one rule must be active, and
  ''' Scoring.Verify must not report an error (Item1 True means error, with its text in Item2).
  ''' </summary>
  Friend Sub tbrTweets_TweetScore_RuleSet_Click(sender As Object, e As EventArgs)
    If Not TypeOf sender Is ToolStripMenuItem Then
      App.Logging.Add(String.Format("Tweet Score RuleSet wasn't of the ToolStripMenuItem type!? Type: {0}", TypeName(sender)), FW.AppFramework.Logging.LogLevel.Error, "Main.tbrTweets_TweetScore_RuleSet_Click()")
      Return
    End If

    Dim tsi = CType(sender, ToolStripMenuItem)
    Dim ruleSet = CType(tsi.Tag, RuleSet)

    If ruleSet Is Nothing Then
      App.Message("While a ToolStripMenuItem was selected, its .Tag was null! Argh! ARGH!", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error, "\t\", "|")
      App.Logging.Add("While a ToolStripMenuItem was selected, its .Tag was null!", FW.AppFramework.Logging.LogLevel.Error, "Main.tbrTweets_TweetScore_RuleSet_Click()")
      Return
    End If

    If Archive.List.Count = 0 Then
      App.Message("Please import your Twitter archive before attempting to score the tweets. Either press F2 after dismissing this message or select the Import Twitter Data item within the Twitter menu above.", "No Tweets Available, mang...", MessageBoxButtons.OK, MessageBoxIcon.Information, "\t\", "|")
      Return
    End If

    If ruleSet.Rules.Count = 0 Then
      App.Message("There are no Rules defined in the selected RuleSet; please add at least one Rule that should be executed via the Tweet Score editor.", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Exclamation, "\t\", "|")
      Return
    End If

    Dim rulesCount As Integer = ruleSet.GetActiveRulesCount

    If rulesCount = 0 Then
      App.Message("While there are Rules within the selected RuleSet, none of them are actually enabled.||Please use the Tweet Score editor to place a checkmark next to at least one Rule to enable it.", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Exclamation, "\t\", "|")
      Return
    End If

    Dim verify = Scoring.Verify(ruleSet)

    If verify.Item1 Then
      App.Message(String.Format("{0}||The above RuleSet cannot be run because it contains an error. The error is listed below; please use the Tweet Score Editor (press F4 after dismissing this message) to correct the issue. Error:||  {1}", ruleSet.Name, verify.Item2), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Exclamation, "\t\", "|")
      Return
    End If

    ' Pending window messages are processed first, so the UI catches up before Scoring.Run blocks
    ' the thread.
    Application.DoEvents()

    Dim sw As New Stopwatch

    Gui.Status(String.Format("Running Tweet Score RuleSet: {0} ...", ruleSet.Name), Gui.StatusSeverity.Information)

    sw.Start()
    Dim tweetsMatched = Scoring.Run(ruleSet)
    sw.Stop()

    ' The list is repainted so the new scores become visible without rebuilding its objects.
    lvwTweets.Invalidate()

    ' A single rule reads "one Rule"; more use N0 grouping, for example 1200 gives "1,200 rules".
    Dim rulesText = If(rulesCount = 1, "one Rule", String.Format("{0} rules", rulesCount.ToString("N0", CultureInfo.CurrentCulture)))

    Gui.Status(String.Format("Running Tweet Score RuleSet: {0} ... {1} executed in {2}ms. Total score of all tweets: {3}", ruleSet.Name, rulesText, sw.ElapsedMilliseconds.ToString("N0", CultureInfo.CurrentCulture), tweetsMatched.ToString("N0", CultureInfo.CurrentCulture)), Gui.StatusSeverity.Information)
    ' The run date is set before PopulateToolTip and Save, so both the item's tooltip and the
    ' saved data carry it.
    ruleSet.LastRunDate = DateTime.Now

    Scoring.PopulateToolTip(tsi)
    Scoring.Save()
  End Sub

#End Region

  ''' <summary>
  ''' The first selected tweet is passed when there is one; with no selection, Nothing is passed.
  ''' </summary>
  Private Sub tbrTweets_TweetScore_ViewMatchedResults_Click(sender As Object, e As EventArgs) Handles tbrTweets_TweetScore_ViewMatchedResults.Click
    Dim selectedTweet As Tweet

    If lvwTweets.SelectedObjects.Count > 0 Then
      selectedTweet = CType(lvwTweets.SelectedObjects(0), Tweet)
    End If

    Common.Forms.ShowTweetScoreMatches(selectedTweet)
  End Sub

  Private Sub tbrTweets_User_Click(sender As Object, e As EventArgs) Handles tbrTweets_User.Click
    Common.Forms.ShowUserInformation()
  End Sub

#Region "Filter"

  Private Sub tbrFilter_Reset_Click(sender As Object, e As EventArgs) Handles tbrFilter_Reset.Click
    Filtering.Reset()
  End Sub

  Private Sub tbrFilter_Custom_Click(sender As Object, e As EventArgs) Handles tbrFilter_Custom.Click
    Common.Forms.ShowCustomFilter()
  End Sub

#End Region

#End Region

#Region "Tweets"

  Private Sub tbrTweets_TweetScore_DropDownOpening(sender As Object, e As EventArgs) Handles tbrTweets_TweetScore.DropDownOpening
    ' The rule-set items follow the fixed items; PopulateToolTips skips every entry without a RuleSet.
    Scoring.PopulateToolTips()
  End Sub

  ''' <summary>
  ''' Tweets already in the deletion queue are skipped and are not collected in checkedTweets. Queue
  ''' additions and unchecking happen between BeginUpdate and EndUpdate, so the list redraws once.
  ''' </summary>
  Private Sub tbrTweets_AddCheckmarkedToDeletionQueue_Click(sender As Object, e As EventArgs) Handles tbrTweets_AddCheckmarkedToDeletionQueue.Click
    lvwTweets.BeginUpdate()

    Dim checkedTweets As New List(Of Tweet)

    For Each tweet As Tweet In lvwTweets.CheckedObjects
      If tweet.InDeletionQueue Then Continue For

      checkedTweets.Add(tweet)
      TD.Twitter.Queue.Add(tweet, False)
    Next

    ' UserFired is cleared only while unchecking, so handlers that test it treat these check
    ' changes as coming from code.
    UserFired = False
    If AppSettings.Tweets.UncheckTweetsAddedToDeletionQueue Then lvwTweets.UncheckObjects(checkedTweets)
    UserFired = True
    lvwTweets.RefreshObjects(checkedTweets)

    lvwTweets.EndUpdate()
    ' The button follows whatever stays checked. With the uncheck setting on, tweets that were
    ' already queued keep their checkmark, so the button stays enabled if any of them were
    ' checked.
    tbrTweets_AddCheckmarkedToDeletionQueue.Enabled = lvwTweets.CheckedObjects.Count > 0

    ' The queue is saved once, after all additions.
    Executive.SaveQueue()
  End Sub

  ''' <summary>
  ''' Clicking the main Tweet Score button opens the editor, just like the Tools menu item.
  ''' </summary>
  Private Sub tbrTweets_TweetScore_ButtonClick(sender As Object, e As EventArgs) Handles tbrTweets_TweetScore.ButtonClick
    mnuTools_TweetScore.PerformClick()
  End Sub

  ''' <summary>
  ''' These toggles flip their own checkmark and copy it straight into the TweetScore settings.
  ''' </summary>
  Private Sub tbrTweets_TweetScore_ClearScoresBeforeRunning_Click(sender As Object, e As EventArgs) Handles tbrTweets_TweetScore_ClearScoresBeforeRunning.Click
    tbrTweets_TweetScore_ClearScoresBeforeRunning.Checked = Not tbrTweets_TweetScore_ClearScoresBeforeRunning.Checked
    AppSettings.TweetScore.ClearScoresBeforeRunning = tbrTweets_TweetScore_ClearScoresBeforeRunning.Checked
  End Sub

  Private Sub tbrTweets_TweetScore_HideUnscoredMatches_Click(sender As Object, e As EventArgs) Handles tbrTweets_TweetScore_HideUnscoredMatches.Click
    tbrTweets_TweetScore_HideUnscoredMatches.Checked = Not tbrTweets_TweetScore_HideUnscoredMatches.Checked
    AppSettings.TweetScore.HideUnscoredTweets = tbrTweets_TweetScore_HideUnscoredMatches.Checked
  End Sub

  ''' <summary>
  ''' The full archive is put back into the list. When remembered sorting is on and a sort was
  ''' saved, the list is re-sorted only if the column or order differ. The saved sort is then
  ''' cleared, so a later return does not apply it again.
  ''' </summary>
  Private Sub tbrTweets_BackToNormalView_Click(sender As Object, e As EventArgs) Handles tbrTweets_BackToNormalView.Click
    lvwTweets.SetObjects(Archive.List)

    ' This code works; they are changes to sorting returning as per original.
    If AppSettings.Advanced.TweetScoreRememberPriorSorting AndAlso Not Scoring.LastSortColumn Is Nothing Then
      If Scoring.LastSortColumn IsNot lvwTweets.LastSortColumn OrElse Scoring.LastSortOrder <> lvwTweets.LastSortOrder Then
        lvwTweets.Sort(Scoring.LastSortColumn, Scoring.LastSortOrder)
      End If

      Scoring.LastSortColumn = Nothing
      Scoring.LastSortOrder = SortOrder.None
    End If

    tbrTweets_BackToNormalView.Visible = False
  End Sub

#End Region

#Region "Status"

  ''' <summary>
  ''' A double-click shows the full status text in a message box; a blank status is ignored.
  ''' </summary>
  Private Sub StatusStrip_DoubleClick(sender As Object, e As EventArgs) Handles StatusStrip.DoubleClick
    If tssGeneral.Text.IsEmpty(True) Then Return
    App.Message(tssGeneral.Text, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, "\t\", "|")
  End Sub

  ''' <summary>
  ''' Both status labels reuse existing menu items through PerformClick: the queue label opens the
  ''' queue view, and the service label runs the login handler.
  ''' </summary>
  Private Sub tssQueue_Click(sender As Object, e As EventArgs) Handles tssQueue.Click
    mnuView_Queue.PerformClick()
  End Sub

  Private Sub tssServiceStatus_Click(sender As Object, e As EventArgs) Handles tssServiceStatus.Click
    mnuTwitter_Login.PerformClick()
  End Sub

#End Region

#Region "Filtering"

  ''' <summary>
  ''' Reset is enabled whenever the checked count is not exactly one. With exactly one item checked,
  ''' it is enabled only if that item is not "&lt;All&gt;": only "&lt;All&gt;" checked disables it,
  ''' one other item checked enables it. If no "&lt;All&gt;" row exists, the button keeps its state.
  ''' Filtering reacts only to user changes.
  ''' </summary>
  Private Sub lvwFiltering_ItemChecked(sender As Object, e As ItemCheckedEventArgs) Handles lvwFiltering.ItemChecked
    If Not lvwFiltering.CheckedItemsCount = 1 Then
      tbrFilter_Reset.Enabled = True
    Else
      Dim selectAllLine = lvwFiltering.FindItemWithText("<All>")

      If selectAllLine IsNot Nothing Then
        tbrFilter_Reset.Enabled = Not selectAllLine.Checked
      End If
    End If

    If UserFired Then Filtering.FilteringChanged(e.Item)
  End Sub

#End Region

#Region "lvwTweets control, and co."

  ''' <summary>
  ''' Space, when the checkmark-to-queue setting is on, toggles queue membership for the selection
  ''' through the context-menu item and refreshes those rows. It then unchecks the selected object,
  ''' so the key does not leave a checkmark. Delete toggles the selection the same way without
  ''' needing the setting. F5 or the browser-refresh key redisplays the archive.
  ''' </summary>
  Private Sub lvwTweets_KeyUp(sender As Object, e As KeyEventArgs)
    Select Case e.KeyCode
      Case Keys.Space
        If AppSettings.Tweets.CheckmarkDirectlyIntoOrOutOfDeletionQueue Then
          If lvwTweets.SelectedObjects.Count > 0 Then
            ctxTweets_AddRemoveDeletionQueue.PerformClick()

            lvwTweets.RefreshObjects(lvwTweets.SelectedObjects)
          End If

          lvwTweets.UncheckObject(lvwTweets.SelectedObject)
        End If

      Case Keys.Delete
        If lvwTweets.SelectedObjects.Count > 0 Then
          ctxTweets_AddRemoveDeletionQueue.PerformClick()

          lvwTweets.RefreshObjects(lvwTweets.SelectedObjects)
        End If

      Case Keys.F5, Keys.BrowserRefresh
        Archive.Display()

    End Select
  End Sub

#End Region

End Class
End Namespace
