' Connects the main window's tweet list, context menus, tray menu, search pulse, startup timers
' and theme changes to the archive, the deletion queue and the settings, and sets up the list's
' month grouping and typed column delegates. Startup runs through tmrLoadTweets: it loads and
' displays the archive, then the queue, then the scores, builds the filter GUI, and only then sets
' UserFired. UserFired is shared state. Code that changes checkmarks itself lowers the flag first
' and raises it afterwards, so lvwTweets_ItemChecked reacts only to the user. Menus decide their
' wording from the first selected tweet, but queue and purge actions apply to every selected
' tweet.
Imports System.ComponentModel
Imports System.Globalization
Imports System.Net
Imports System.Security.Permissions
Imports System.Text.RegularExpressions
Imports System.Windows.Forms.ListViewItem
Imports System.Xml.Serialization
Imports BrightIdeasSoftware
Imports FW.Forms.Components
Imports FW.Forms.Controls
Imports FW.ExtensionMethods
Imports FW.MetroBackend
Imports TD.Common.Forms
Imports TD.Common.Gui
Imports TD.Twitter
Imports TD.Types

Namespace Forms
Partial Public Class Main
    Inherits System.Windows.Forms.Form

#Region "Events"

    ''' <summary>
    ''' Stays False until tmrLoadTweets_Tick has finished loading, so checkmarks set during the load
    ''' are ignored; ctxTweets_AddRemoveDeletionQueue_Click lowers it briefly around its own
    ''' unchecking.
    ''' </summary>
    Friend UserFired As Boolean                                                                                         'Used to determine if event was fired either by user (true) or code (false)

#End Region

#Region "Controls"

    ''' <summary>
    ''' Declared WithEvents so that the Handles clauses in this class can bind their Click and Tick
    ''' handlers to these items.
    ''' </summary>
    Friend WithEvents ctxTweets_Groups_CollapseAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxTweets_Groups_ExpandAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lvwTweets_Retweets As BrightIdeasSoftware.OLVColumn
    Friend WithEvents lvwTweets_Likes As BrightIdeasSoftware.OLVColumn
    Friend WithEvents lvwTweets_Replies As BrightIdeasSoftware.OLVColumn
    Friend WithEvents ctxSystray_ToggleWindow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tmrMinimiseOnStartup As System.Windows.Forms.Timer
    Friend WithEvents tbrFilter As System.Windows.Forms.ToolStrip
    Friend WithEvents tbrTweets As System.Windows.Forms.ToolStrip
    Friend WithEvents tbrTweets_AddCheckmarkedToDeletionQueue As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbrTweets_TweetScore_ClearScoresBeforeRunning As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tbrTweets_TweetScore_HideUnscoredMatches As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTwitter_MonitorTweetsFromTwitter As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxTweets_Purge As System.Windows.Forms.ToolStripMenuItem

#End Region

#Region "Event Handlers"

#Region "Tweets"

    ''' <summary>
    ''' Keeps the score-matches window in step with the selection when that setting is on; when
    ''' nothing is selected the window is handed Nothing.
    ''' </summary>
    Private Sub lvwTweets_ItemSelectionChanged(sender As Object, e As ListViewItemSelectionChangedEventArgs) Handles lvwTweets.ItemSelectionChanged
        If Startup.AppSettings.Advanced.TweetScoreMatchesFollowsActiveTweet AndAlso
           Common.Forms.TweetScoreMatches.IsAvailable Then
            Common.Forms.TweetScoreMatches.Tweet = If(lvwTweets.SelectedObjects.Count > 0,
                                         DirectCast(lvwTweets.SelectedObjects(0), Tweet),
                                         Nothing)
        End If

        ' Reuses the ViewDetails menu item's Click handler, so the details window is filled
        ' exactly as if the menu item had been chosen.
        If Startup.AppSettings.Tweets.FollowActiveTweetInTweetDetails AndAlso Common.Forms.TweetDetails IsNot Nothing Then
            'If using this setting, and the Tweet Details window exists, then bug that dialog with the selected item..
            ctxTweets_ViewDetails.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Acts on the configured double-click action; with no selection it returns at once, so the
    ''' menu handlers it triggers never see an empty selection from here.
    ''' </summary>
    Private Sub lvwTweets_DoubleClick(sender As Object, e As EventArgs)
        If lvwTweets.SelectedIndices.Count = 0 Then Exit Sub

        Select Case Startup.AppSettings.Tweets.DoubleClickAction
            Case SettingsClasses.Tweets.TweetAction.MarkForDeletion
                ctxTweets_AddRemoveDeletionQueue.PerformClick()
                ' The toggle changes InDeletionQueue, and refreshing the rows makes
                ' lvwTweets_FormatRow apply or drop the strikeout and red styling.
                lvwTweets.RefreshObjects(lvwTweets.SelectedObjects)

            Case SettingsClasses.Tweets.TweetAction.ViewTweetDetails
                ctxTweets_ViewDetails.PerformClick()
            Case SettingsClasses.Tweets.TweetAction.ViewOnTwitter
                ctxTweets_ViewOnTwitterSite.PerformClick()
        End Select
    End Sub

    ''' <summary>
    ''' Enables the bulk "add checkmarked" button only while at least one row is checked, and only
    ''' for checks made while UserFired is True.
    ''' </summary>
    Private Sub lvwTweets_ItemChecked(sender As Object, e As ItemCheckedEventArgs)
        If UserFired = True Then
            tbrTweets_AddCheckmarkedToDeletionQueue.Enabled = (lvwTweets.CheckedObjects.Count > 0)
        End If
    End Sub

    ''' <summary>
    ''' Reports the shown count against the archive total, using N0 with the current culture for
    ''' group separators; for example, 250 shown of 1200 gives "Showing 250 tweets out of 1,200.",
    ''' and 1200 of 1200 gives "Showing all 1,200 tweets."
    ''' </summary>
    Private Sub lvwTweets_ItemsChanged(sender As Object, e As ItemsChangedEventArgs)
        Select Case e.NewObjectCount
            Case 0
                Status("There are no tweets to display using the current filters.", StatusSeverity.Information)
            Case 1
                Status($"Showing one tweet of out {Archive.List.Count.ToString("N0", CultureInfo.CurrentCulture)}.", StatusSeverity.Information)
            Case Else
                If e.NewObjectCount <> Archive.List.Count Then
                    Status(
                        $"Showing {e.NewObjectCount.ToString("N0", CultureInfo.CurrentCulture)} tweets out of {Archive.List.Count.ToString("N0", CultureInfo.CurrentCulture)}.", StatusSeverity.Information)
                Else
                    Status($"Showing all {e.NewObjectCount.ToString("N0", CultureInfo.CurrentCulture)} tweets.", StatusSeverity.Information)
                End If
        End Select

        ' Exporting the shown rows is turned off when the current filters leave nothing to export.
        mnuFile_ExportShownAs_CSV.Enabled = e.NewObjectCount > 0
        mnuFile_ExportShownAs_TSV.Enabled = e.NewObjectCount > 0
    End Sub

    ''' <summary>
    ''' Queued tweets are drawn struck through in red with the strikeout font that SetupGui builds
    ''' from the list's font, so SetupGui has to run before rows are formatted; UseCellFormatEvents
    ''' is switched on only for these rows.
    ''' </summary>
    Private Sub lvwTweets_FormatRow(sender As Object, e As FormatRowEventArgs)
        If CType(e.Model, Tweet).InDeletionQueue Then
            e.Item.Font = FontStrikeOut
            e.Item.ForeColor = Color.Red

            e.UseCellFormatEvents = True
        End If
    End Sub

#End Region

#Region "Context Menu"

    ''' <summary>
    ''' Rebuilt each time the menu opens: whether items are enabled depends on having any selection,
    ''' while the queue item's wording, icon and colour follow only the first selected tweet, so a
    ''' mixed selection shows that tweet's state; with two or more selected the text turns plural,
    ''' for example "Add Tweets to Deletion Queue".
    ''' </summary>
    Private Sub ctxTweets_Opening(sender As Object, e As CancelEventArgs) Handles ctxTweets.Opening
        Dim curTweet As Tweet = Nothing
        Dim selText As String = ""

        If lvwTweets.SelectedObjects.Count > 0 Then
            'Multi-select allowed...
            curTweet = DirectCast(lvwTweets.SelectedObjects(0), Tweet)
            selText = If(lvwTweets.SelectedObjects.Count > 1, "s", "")
        End If

        Dim hasSelection As Boolean = Not curTweet Is Nothing

        ctxTweets_ViewDetails.Enabled = hasSelection
        ctxTweets_ViewOnTwitterSite.Enabled = hasSelection

        ' The group commands need at least one ObjectListView group; OLVGroups is checked for
        ' Nothing first because grouping may not be built yet.
        ctxTweets_Groups_CollapseAll.Enabled = lvwTweets.OLVGroups IsNot Nothing AndAlso lvwTweets.OLVGroups.Count > 0
        ctxTweets_Groups_ExpandAll.Enabled = ctxTweets_Groups_CollapseAll.Enabled

        ctxTweets_Purge.Enabled = hasSelection

        ctxTweets_AddRemoveDeletionQueue.Enabled = hasSelection
        If hasSelection AndAlso curTweet.InDeletionQueue Then
            ctxTweets_AddRemoveDeletionQueue.Text = $"Remove Tweet{selText} from Deletion Queue"
            ctxTweets_AddRemoveDeletionQueue.Image = My.Resources._16_TwitterBird_delete
            ctxTweets_AddRemoveDeletionQueue.ForeColor = Color.DarkGreen
        Else
            ctxTweets_AddRemoveDeletionQueue.Text = $"Add Tweet{selText} to Deletion Queue"
            ctxTweets_AddRemoveDeletionQueue.Image = My.Resources._16_TwitterBird_red_add
            ctxTweets_AddRemoveDeletionQueue.ForeColor = Color.Red
        End If
    End Sub

    ''' <summary>
    ''' Only the first selected tweet is passed on; with nothing selected, ShowTweetDetails receives
    ''' Nothing.
    ''' </summary>
    Private Sub ctxTweets_ViewDetails_Click(sender As Object, e As EventArgs) Handles ctxTweets_ViewDetails.Click
        'Display information about the selected tweet(s)...
        Dim selTweet As Tweet = Nothing
        If lvwTweets.SelectedObjects.Count > 0 Then
            selTweet = DirectCast(lvwTweets.SelectedObjects(0), Tweet)
        End If

        ShowTweetDetails(selTweet)
    End Sub

    Private Sub ctxTweets_ViewOnTwitterSite_Click(sender As Object, e As EventArgs) Handles ctxTweets_ViewOnTwitterSite.Click
        'Attempt to view the selected tweet directly on Twitter's site..
        If lvwTweets.SelectedObjects.Count = 0 Then Exit Sub

        Dim selTweet As Tweet = DirectCast(lvwTweets.SelectedObjects(0), Tweet)

        ' An ID of zero or below is rejected with a warning before any URL is built from it.
        If selTweet.TweetId <= 0 Then
            'Sanity check..
            Startup.App.Message($"The selected tweet doesn't appear to have a valid ID: {selTweet.TweetId.ToString}", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Warning, "\t\", "|")
            Exit Sub
        End If

        ' LaunchInBrowser returns a tuple whose Item1 reports whether the launch worked; when it
        ' is False the user gets an error box.
        Dim launchResult = $"https://twitter.com/username/status/{selTweet.TweetId.ToString}".LaunchInBrowser
        If Not launchResult.Item1 Then
            Startup.App.Message("There was an error launching the system's default browser to view the selected tweet.", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Hand, "\t\", "|")
        End If
    End Sub

    ''' <summary>
    ''' Both group commands go through ToggleTweetGroups, with True collapsing every group and False
    ''' expanding every group.
    ''' </summary>
    Private Sub ctxTweets_Groups_CollapseAll_Click(sender As Object, e As EventArgs) Handles ctxTweets_Groups_CollapseAll.Click
        ToggleTweetGroups(True)
    End Sub

    Private Sub ctxTweets_Groups_ExpandAll_Click(sender As Object, e As EventArgs) Handles ctxTweets_Groups_ExpandAll.Click
        ToggleTweetGroups(False)
    End Sub

    ''' <summary>
    ''' Removes every selected tweet from the archive, passing False as RemoveTweet's second
    ''' argument, then UpdateQueueSize recomputes the queue size shown to the user.
    ''' </summary>
    Private Sub ctxTweets_Purge_Click(sender As Object, e As EventArgs) Handles ctxTweets_Purge.Click
        For Each tweet As Tweet In lvwTweets.SelectedObjects
            Archive.RemoveTweet(tweet, False)
        Next


        UpdateQueueSize()
    End Sub

    ''' <summary>
    ''' Toggles queue membership for each selected tweet: tweets not in the queue are added and
    ''' queued ones are restored, so a mixed selection moves both ways; selecting 3 unqueued and 2
    ''' queued tweets adds 3, removes 2 and reports both counts.
    ''' </summary>
    Private Sub ctxTweets_AddRemoveDeletionQueue_Click(sender As Object, e As EventArgs) Handles ctxTweets_AddRemoveDeletionQueue.Click
        Dim qAdded As Integer
        Dim qRemoved As Integer

        Dim changedTweets As New List(Of Tweet)
        Dim uncheckedTweets As New List(Of Tweet)

        ' Batch mode is on for the whole loop and turned off before any refresh below, so every
        ' Add and Restore happens under it.
        TD.Twitter.Queue.IsBatched = True
        For Each tweet As Tweet In lvwTweets.SelectedObjects
            If Not tweet.InDeletionQueue Then
                TD.Twitter.Queue.Add(tweet, False)
                qAdded += 1

                changedTweets.Add(tweet)
            Else
                TD.Twitter.Queue.Restore(tweet, False)
                qRemoved += 1
            End If

            ' Every selected tweet goes into this list whichever way it moved, so all of them are
            ' redrawn; only the added ones go into changedTweets to be unchecked.
            uncheckedTweets.Add(tweet)
        Next
        TD.Twitter.Queue.IsBatched = False

        ' Lowering the flag stops UncheckObjects from driving ItemChecked's toolbar update for
        ' each row; it is raised again straight afterwards.
        UserFired = False
        If Startup.AppSettings.Tweets.UncheckTweetsAddedToDeletionQueue Then lvwTweets.UncheckObjects(changedTweets)
        UserFired = True
        ' The batch skipped the per-tweet refresh, so the rows are redrawn here to show their queue state.
        lvwTweets.RefreshObjects(uncheckedTweets)

        ' The separate queue window, when open, lists the same tweets and needs the same redraw.
        If TD.Common.Forms.Queue.IsAvailable Then
            TD.Common.Forms.Queue.lvwTweets.RefreshObjects(uncheckedTweets)
        End If

        ' No status message is shown when nothing changed, for example with an empty selection.
        If qAdded > 0 AndAlso qRemoved > 0 Then
            Status($"Added {qAdded.ToString("N0", CultureInfo.CurrentCulture)} tweet(s) and removed {qRemoved.ToString("N0", CultureInfo.CurrentCulture)} tweet(s) from the deletion queue.", StatusSeverity.Information)
        ElseIf qAdded > 0 Then
            Status($"Added {qAdded.ToString("N0", CultureInfo.CurrentCulture)} tweet(s) to the deletion queue.", StatusSeverity.Information)
        ElseIf qRemoved > 0 Then
            Status($"Removed {qRemoved.ToString("N0", CultureInfo.CurrentCulture)} tweet(s) from the deletion queue.", StatusSeverity.Information)
        End If

        ' The queue is saved after every toggle, including one that changed nothing.
        Executive.SaveQueue()
    End Sub

#End Region

#Region "Systray"

    ''' <summary>
    ''' Flips the tray state and relabels the item with the opposite action;
    ''' tmrMinimiseOnStartup_Tick repeats the same two steps.
    ''' </summary>
    Private Sub ctxSystray_ToggleWindow_Click(sender As Object, e As EventArgs) Handles ctxSystray_ToggleWindow.Click
        Startup.App.Systray.IsMainWindowInSystray = Not Startup.App.Systray.IsMainWindowInSystray
        ctxSystray_ToggleWindow.Text = If(Startup.App.Systray.IsMainWindowInSystray, "Show &Window", "Hide &Window")
    End Sub

    ''' <summary>
    ''' Closing the form sends the tray Exit command through the window's normal close path.
    ''' </summary>
    Private Sub ctxSystray_Exit_Click(sender As Object, e As EventArgs) Handles ctxSystray_Exit.Click
        'Cheat..
        Me.Close()
    End Sub

#End Region

#Region "Text Search"

    ''' <summary>
    ''' The pulse event may arrive off the UI thread, so the handler re-enters itself through
    ''' BeginInvoke with the same arguments, and controls are only touched on the UI thread.
    ''' </summary>
    Private Sub pulseSearchText_TimedOut(sender As Object, e As Pulse.TimedOutEventArgs)
        If Me.InvokeRequired Then
            Dim d As New PulseSearchTextDelegate(AddressOf pulseSearchText_TimedOut)
            Me.BeginInvoke(d, New Object() {sender, e})
        Else
            'Update the current filter..
            Startup.AppSettings.Filtering.Text = mnuSearch.Text

            'If AutoApplyAll true, and no filters currently selected - auto-checkmark ALL, for user..
            If Startup.AppSettings.Advanced.TextSearchAutoApplyAll AndAlso lvwFiltering.CheckedItems.Count = 0 Then
                ' Finds the "<All>" filter row by its text; if no such row exists, nothing is
                ' checked and filtering runs with no filters ticked.
                Dim allLvwItem As ListViewItem = lvwFiltering.FindItemWithText("<All>")
                If allLvwItem IsNot Nothing Then allLvwItem.Checked = True
            End If

            'Remember the search query...
            Filtering.RememberSearchQuery(Startup.AppSettings.Filtering.Text)

            'Apply the filter(s)..
            Filtering.ApplyFiltering()
        End If
    End Sub

#End Region

#Region "Sequence Updater"

    ''' <summary>
    ''' While a sequence plays, column headers are hidden and multi-select is off; EndingSequence
    ''' restores clickable headers and multi-select; both reach the list through
    ''' TD.Common.Forms.Main.
    ''' </summary>
    Private Sub Sequence_SequenceStarting(sender As Object, e As FW.Forms.Controls.Sequence.SequenceStartingEventArgs)
        TD.Common.Forms.Main.lvwTweets.HeaderStyle = ColumnHeaderStyle.None
        TD.Common.Forms.Main.lvwTweets.MultiSelect = False
    End Sub

    Private Sub Sequence_PlayingSequence(sender As Object, e As FW.Forms.Controls.Sequence.SequenceEventArgs)
        'Nothing happening here..
    End Sub

    Private Sub Sequence_EndingSequence(sender As Object, e As FW.Forms.Controls.Sequence.SequenceEndingEventArgs)
        TD.Common.Forms.Main.lvwTweets.HeaderStyle = ColumnHeaderStyle.Clickable
        TD.Common.Forms.Main.lvwTweets.MultiSelect = True
    End Sub

#End Region

#Region "Metro Support"

    ''' <summary>
    ''' Recolours the no-filters panel on each theme property change, taking lighter tints of the
    ''' accent colours through LightenColor so the panel follows the active theme.
    ''' </summary>
    Private Sub metroSubscription_PropertyChanged(sender As Object, e As FW.MetroBackend.PropertyChangedEventArgs) Handles metroSubscription.PropertyChanged
        'Setup the gradient panel's colours from the active theme..
        graNoFiltersApplied.MiddleColor = ActiveTheme.Colors.AccentLightest.LightenColor(65)
        graNoFiltersApplied.TitleColor = ActiveTheme.Colors.AccentDark
        graNoFiltersApplied.TextColor = ActiveTheme.Colors.Accent

        graNoFiltersApplied.BorderColor = ActiveTheme.Colors.AccentLight.LightenColor(70)
    End Sub

#End Region

#End Region

#Region "Load Tweets"

    ''' <summary>
    ''' A one-shot timer that disables itself first so the tick cannot fire again during a long
    ''' load. Each store is loaded before it is displayed, the filter GUI is built once the data is
    ''' in place, groups are collapsed only when rows exist, and UserFired is raised last.
    ''' </summary>
    Private Sub tmrLoadTweets_Tick(sender As Object, e As EventArgs) Handles tmrLoadTweets.Tick
        'Turn ourself off, first..
        tmrLoadTweets.Enabled = False

        'Now for the action..
        ShowResultBanner(ResultDisplay.Loading, True)

        Archive.Load(True)
        Archive.Display()
        TD.Twitter.Queue.Load()
        TD.Twitter.Queue.Display()
        Scoring.Load()
        Scoring.Populate()

        SetupGui_Filtering()

        ShowResultBanner(ResultDisplay.Hide, False)

        If Startup.AppSettings.Tweets.InitiallyCollapseTweetGroups AndAlso lvwTweets.Items.Count > 0 Then
            'There are tweets loaded - follow user's preference regarding OLV groups..
            ToggleTweetGroups(True)
        End If

        UserFired = True
    End Sub

#End Region

#Region "Minimise On Startup"

    ''' <summary>
    ''' A one-shot timer that moves the window to the tray the same way the tray toggle does, then
    ''' hides the no-filters panel.
    ''' </summary>
    Private Sub tmrMinimiseOnStartup_Tick(sender As Object, e As EventArgs) Handles tmrMinimiseOnStartup.Tick
        'Switch to the systray..
        tmrMinimiseOnStartup.Enabled = False
        Startup.App.Systray.IsMainWindowInSystray = Not Startup.App.Systray.IsMainWindowInSystray
        ctxSystray_ToggleWindow.Text = If(Startup.App.Systray.IsMainWindowInSystray, "Show &Window", "Hide &Window")

        'In addition, hide the 'Click Search Tweets' graphic..
        TD.Common.Forms.Main.graNoFiltersApplied.Visible = False
    End Sub

#End Region

#Region "Registered Plugin Version Check"

    ''' <summary>
    ''' A one-shot check: if IsRegisteredVersionValid returns False, the main window closes.
    ''' </summary>
    Private Sub tmrRegisteredPluginVersionCheck_Tick(sender As Object, e As EventArgs) Handles tmrRegisteredPluginVersionCheck.Tick
        tmrRegisteredPluginVersionCheck.Enabled = False

        'If the registered plugin version is no longer valid, shut the software down...
        If Not Plugin.Handler.IsRegisteredVersionValid() Then
            Me.Close()
        End If
    End Sub

#End Region

#Region "Methods"

    ''' <summary>
    ''' These overloads accept either a Tweet or a QueuedTweet; a queued tweet is unwrapped to its
    ''' Tweet because that is the object the list holds.
    ''' </summary>
    Friend Overloads Sub RefreshObject(tweet As Tweet)
        lvwTweets.RefreshObject(tweet)
    End Sub

    Friend Overloads Sub RefreshObject(queuedTweet As QueuedTweet)
        lvwTweets.RefreshObject(queuedTweet.Tweet)
    End Sub

    Friend Overloads Sub RemoveObject(tweet As Tweet)
        lvwTweets.RemoveObject(tweet)
    End Sub

    Friend Overloads Sub RemoveObject(queuedTweet As QueuedTweet)
        lvwTweets.RemoveObject(queuedTweet.Tweet)
    End Sub

    ''' <summary>
    ''' Applies one collapsed state to every group between BeginUpdate and EndUpdate so the list
    ''' repaints once; it returns early when no groups have been built.
    ''' </summary>
    Friend Sub ToggleTweetGroups(collapsed As Boolean)
        If lvwTweets.OLVGroups Is Nothing Then Exit Sub

        lvwTweets.BeginUpdate()
        For groupNo As Integer = 0 To lvwTweets.OLVGroups.Count - 1
            lvwTweets.OLVGroups(groupNo).Collapsed = collapsed
        Next
        lvwTweets.EndUpdate()
    End Sub

    ''' <summary>
    ''' Groups tweets by month: the key is the first day of the tweet's month at midnight, so a
    ''' tweet stamped on the 17th at 10:05 shares its key with every tweet from that month.
    ''' </summary>
    Private Function TimeStamp_GroupKeyGetter(rowObject As Object) As Object
        Dim tweet As Tweet = CType(rowObject, Tweet)
        Return New Date(tweet.TimeStamp.Year, tweet.TimeStamp.Month, 1)
    End Function

    ''' <summary>
    ''' Formats the month key as the full month name and four-digit year; MMMM takes month names
    ''' from the current culture.
    ''' </summary>
    Private Function TimeStamp_GroupKeyToTitleConverter(groupKey As Object) As String
        Dim d As Date = DirectCast(groupKey, Date)
        Return d.ToString("MMMM yyyy")
    End Function

    ''' <summary>
    ''' Syncs the search cue banner, toolstrip render mode, splitters and menu checkmarks from the
    ''' settings, and builds the strikeout font that lvwTweets_FormatRow needs, so it has to run
    ''' before rows are drawn.
    ''' </summary>
    Private Sub SetupGui()
        'Setup the text search textbox to use regex - if that's how the user wants to roll...
        If Startup.AppSettings.Filtering.UseRegEx Then
            mnuSearch.ComboBox.SetCueBanner("Search Tweets using regex...")
        Else
            mnuSearch.ComboBox.SetCueBanner("Search Tweets...")
        End If

        'Setup RenderStyle for all .toolstrip's..
        SetupGui_RenderStyle()

        'Good enough place for now to setup the strikeout font for deleted tweets..
        TD.Common.Gui._fontStrikeOut = New Font(lvwTweets.Font, FontStyle.Strikeout)

        'Apply settings to splitters..
        Startup.App.Settings.System.SplitterContainers.Apply(SplitContainer)

        mnuTwitter_MonitorTweetsFromTwitter.Checked = Startup.AppSettings.Twitter.LiveStreamTweets

        tbrTweets_TweetScore_ClearScoresBeforeRunning.Checked = Startup.AppSettings.TweetScore.ClearScoresBeforeRunning
        tbrTweets_TweetScore_HideUnscoredMatches.Checked = Startup.AppSettings.TweetScore.HideUnscoredTweets
    End Sub

    ''' <summary>
    ''' Professional rendering is the default unless the setting asks for System, and all four
    ''' strips share the chosen mode.
    ''' </summary>
    Friend Sub SetupGui_RenderStyle()
        Dim renderMode As ToolStripRenderMode = ToolStripRenderMode.Professional

        Select Case Startup.AppSettings.Advanced.ToolStripRenderer
            Case SettingsClasses.Advanced.ToolStripRenderStyle.System
                renderMode = ToolStripRenderMode.System
        End Select

        MenuStrip.RenderMode = renderMode
        tbrTweets.RenderMode = renderMode
        tbrFilter.RenderMode = renderMode
        StatusStrip.RenderMode = renderMode
    End Sub

    ''' <summary>
    ''' Sorts newest first by timestamp and groups by month through the two delegates above.
    ''' </summary>
    Private Sub Setup_ObjectListView()
        With lvwTweets
            'Setup GroupingStrategy..
            .ShowGroups = True
            .PrimarySortColumn = lvwTweets_TimeStamp
            .PrimarySortOrder = SortOrder.Descending

            lvwTweets_TimeStamp.GroupKeyGetter = AddressOf TimeStamp_GroupKeyGetter
            lvwTweets_TimeStamp.GroupKeyToTitleConverter = AddressOf TimeStamp_GroupKeyToTitleConverter
        End With

        ' With delegates enabled, the AspectNames are cleared so the columns rely on the typed
        ' getters and putters below rather than looking up properties by name.
        If Startup.AppSettings.Advanced.TweetListUseDelegates Then
            lvwTweets_Number.AspectName = ""
            lvwTweets_Text.AspectName = ""
            lvwTweets_Retweets.AspectName = ""
            lvwTweets_Likes.AspectName = ""
            lvwTweets_TimeStamp.AspectName = ""

            ' Number reads and writes Tweet.Index; the putter casts the edited value to Integer.
            Dim colNumber As New TypedColumn(Of Tweet)(lvwTweets_Number)
            colNumber.AspectGetter = Function(tweet As Tweet)
                                         Return tweet.Index
                                     End Function
            colNumber.AspectPutter = Sub(tweet As Tweet, newValue As Object)
                                         tweet.Index = CType(newValue, Integer)
                                     End Sub

            Dim colText As New TypedColumn(Of Tweet)(lvwTweets_Text)
            colText.AspectGetter = Function(tweet As Tweet)
                                       Dim result As String = tweet.Text

                                       ' Decoding runs always, or only when the text contains "&"
                                       ' under Auto. For example, "&amp;" becomes "&".
                                       If Startup.AppSettings.Advanced.TweetHtmlDecoding = SettingsClasses.Advanced.HtmlDecoding.Always OrElse (Startup.AppSettings.Advanced.TweetHtmlDecoding = SettingsClasses.Advanced.HtmlDecoding.Auto AndAlso result.Contains("&")) Then
                                           'Results appear pre-decoded..
                                           result = WebUtility.HtmlDecode(tweet.Text)
                                       End If
                                       ' Each line feed becomes a single space, so "a" & vbLf &
                                       ' "b" is shown as "a b".
                                       If Startup.AppSettings.Advanced.ReplaceCrLfWithSpaces AndAlso result.Contains(vbLf) Then
                                           'Some may wish to not display multi-line tweets..
                                           result = result.Replace(vbLf, " ")
                                       End If

                                       Return result
                                   End Function
            colText.AspectPutter = Sub(tweet As Tweet, newValue As Object)
                                       tweet.Text = DirectCast(newValue, String)
                                   End Sub

            Dim colRetweets As New TypedColumn(Of Tweet)(lvwTweets_Retweets)
            colRetweets.AspectGetter = Function(tweet As Tweet)
                                           Return tweet.RetweetCount
                                       End Function
            colRetweets.AspectPutter = Sub(tweet As Tweet, newValue As Object)
                                           tweet.RetweetCount = CInt(newValue)
                                       End Sub

            Dim colLikes As New TypedColumn(Of Tweet)(lvwTweets_Likes)
            colLikes.AspectGetter = Function(tweet As Tweet)
                                        Return tweet.FavouriteCount
                                    End Function
            colLikes.AspectPutter = Sub(tweet As Tweet, newValue As Object)
                                        tweet.FavouriteCount = CInt(newValue)
                                    End Sub

            ' Shows "Yes" for a ReplyCount above zero and "-" for zero or less; the putter expects
            ' a value that CInt can convert.
            Dim colhasReply As New TypedColumn(Of Tweet)(lvwTweets_Replies)
            colhasReply.AspectGetter = Function(tweet As Tweet)
                                           Return If(tweet.ReplyCount > 0, "Yes", "-")
                                       End Function
            colhasReply.AspectPutter = Sub(tweet As Tweet, newValue As Object)
                                           tweet.ReplyCount = CInt(newValue)
                                       End Sub

            ' Supplies the raw TimeStamp, which TimeStamp_GroupKeyGetter reduces to a month for
            ' grouping.
            Dim colTimeStamp As New TypedColumn(Of Tweet)(lvwTweets_TimeStamp)
            colTimeStamp.AspectGetter = Function(tweet As Tweet)
                                            Return tweet.TimeStamp
                                        End Function
            colTimeStamp.AspectPutter = Sub(tweet As Tweet, newValue As Object)
                                            tweet.TimeStamp = CDate(newValue)
                                        End Sub
        End If
    End Sub

#End Region

End Class
End Namespace
