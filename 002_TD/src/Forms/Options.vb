' Implements the modal options dialog, which copies application settings into its controls when it
' opens and writes them back only when the user confirms. On load, PopulateOptions fills the combo
' boxes before SettingsToGui selects items in them by their data, then the archive size is shown
' and a starting tab is chosen. The OK footer button runs GuiToSettings, while Cancel only closes.
' The property grid, the clear-queries link and the archive deletion change shared settings or
' disk state at once, so Cancel does not undo them. The last-selected tab name is shared between
' the load, tab-selection and closing handlers.
Imports FW.Forms.Common.Common
Imports FW.Forms.Controls.ComboBoxEx
Imports FW.Forms.Controls.GradientPanel
Imports FW.Common.Logging.Log
Imports FW.ExtensionMethods
Imports System.ComponentModel
Imports System.Globalization
Imports TD.Common
Imports TD.Common.Forms
Imports TD.Common.Messages
Imports TD.Twitter
Imports TD.Types.SettingsClasses
Namespace Forms
Partial Friend Class Options

	''' <summary>
	''' The ampersand marks the access key, and "{days}" is replaced with the update frequency
	''' whenever it is greater than one.
	''' </summary>
	Private Const CHECKFORUPDATE_SINGLE_LABEL As String = "Check for &update once a day; no personal information is sent."
	Private Const CHECKFORUPDATE_PLURAL_LABEL As String = "Check for &update once every {days} days; no personal information is sent."

   <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>
   <System.Xml.Serialization.XmlType("TD.Forms.Options.OptionControl")>
   Public Enum PreselectOption As Integer
      None = 0
      Twitter = 1
      TwitterAutoLogin = 2
   End Enum

	''' <summary>
	''' Set once by the constructor and read by the load, tab-selection and closing handlers.
	''' </summary>
	Private preselection As PreselectOption = PreselectOption.None

	Public Sub New (Optional ByVal preselection As PreselectOption = PreselectOption.None)
		InitializeComponent()
		Me.preselection = preselection
	End Sub
	
	Private Sub Options_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
		Me.graFooter.SetupDefaultButtons()
		' Must run before SettingsToGui, because SelectItemByData can only select items that are
		' already in the lists.
		PopulateOptions()
		SettingsToGui()
		UpdateTwitterFilesizeDisplay()
		' Checked after SettingsToGui, which may already have trimmed or emptied the remembered
		' query list.
		Me.lnkTweets_RememberSearchQueries_ClearQueries.Enabled = (Startup.AppSettings.Filtering.RememberedSearchQueries.Count > 0)

      Select Case Me.preselection
         Case PreselectOption.None
            If Startup.AppSettings.Advanced.RememberLastSelectedTabs Then
               Me.tabMain.SelectTabByName(Startup.AppSettings.Session.LastSelectedOptionsTabName, Me.tabMain_Startup.Name)
            End If
         Case PreselectOption.Twitter
            Me.tabMain.SelectedTab = Me.tabMain_Twitter
         Case PreselectOption.TwitterAutoLogin
            Me.tabMain.SelectedTab = Me.tabMain_Twitter
            ' Focuses the auto-login checkbox and highlights it, so the user sees the option they
            ' were sent to change.
            Me.chkTwitter_AutoLoginWhenRequired.Select
            Me.ControlHighlighter.Show(Me.chkTwitter_AutoLoginWhenRequired)
      End Select
	End Sub

	Private Sub Options_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
		TD.Common.Help.Show(TD.Common.Help.OnlineDocumentation.FORMS.HELP_SETTINGS)
	End Sub

	Private Sub Options_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
		Select Case e.KeyCode
			Case Keys.F1, Keys.Help
				TD.Common.Help.Show(TD.Common.Help.OnlineDocumentation.FORMS.HELP_SETTINGS)
			' F2 to F6 select the tabs in order, F11 triggers the OK footer button (Button2) and
			' F12 triggers Cancel (Button1).
			Case Keys.F2
				Me.tabMain.SelectedTab = Me.tabMain_Startup
			Case Keys.F3
				Me.tabMain.SelectedTab = Me.tabMain_Tweets
			Case Keys.F4
				Me.tabMain.SelectedTab = Me.tabMain_Twitter
			Case Keys.F5
				Me.tabMain.SelectedTab = Me.tabMain_Ebooks
			Case Keys.F6
				Me.tabMain.SelectedTab = Me.tabMain_Advanced
			Case Keys.F11
				Me.graFooter.Button2.PerformClick()
			Case Keys.F12
				Me.graFooter.Button1.PerformClick()
			' Listed so these keys are explicitly ignored.
			Case Keys.F7, Keys.F8, Keys.F9, Keys.F10
				' Do nothing.
			Case Keys.Escape
				Me.Close
			Case Keys.Snapshot
				Gui.ScreenshotForm(Me)
				Exit Sub
		End Select
	End Sub
	
	Private Sub Options_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		' Runs on every close, whether the dialog was confirmed, cancelled or closed with Escape.
		Executive.UpdateExecutiveSettings

      ' The tab name is saved only for an unpreselected opening with tab memory on and a tab other
      ' than Startup. Otherwise, for an unpreselected opening, the saved name is cleared, so the
      ' Startup tab becomes the default again. Preselected openings leave the saved name
      ' untouched.
      If Startup.AppSettings.Advanced.RememberLastSelectedTabs AndAlso Me.preselection = PreselectOption.None AndAlso Me.tabMain.SelectedTab IsNot Me.tabMain_Startup Then
         Startup.AppSettings.Session.LastSelectedOptionsTabName = Me.tabMain.SelectedTab.Name
      ElseIf Me.preselection = PreselectOption.None Then
         Startup.AppSettings.Session.LastSelectedOptionsTabName = Nothing
      End If
	End Sub
	
	Private Sub graFooter_Button2Clicked(sender As Object, e As EventArgs) Handles graFooter.Button2Clicked
		' Settings are written first, so the refreshed query list and the logged-in name display
		' both use the new values.
		GuiToSettings
		TD.Twitter.Filtering.PopulateRememberedSearchQueries
		Gui.DisplayLoggedInUserName
		' Setting DialogResult on a modal form is enough to close it, so no explicit Close is
		' needed here.
		Me.DialogResult = Windows.Forms.DialogResult.OK
	End Sub
	
	Private Sub graFooter_Button1Clicked(sender As Object, e As EventArgs) Handles graFooter.Button1Clicked
		' The query list is repopulated even on Cancel, because the clear link may already have
		' emptied the stored queries, and Cancel does not restore them.
		TD.Twitter.Filtering.PopulateRememberedSearchQueries
		Me.DialogResult = Windows.Forms.DialogResult.Cancel
		Me.Close
	End Sub
	
	Private Sub tabMain_Selected(sender As Object, e As TabControlEventArgs) Handles tabMain.Selected
      ' Keeps the saved name current while the user switches tabs, under the same conditions the
      ' closing handler checks.
      If Startup.AppSettings.Advanced.RememberLastSelectedTabs AndAlso Me.preselection = PreselectOption.None Then Startup.AppSettings.Session.LastSelectedOptionsTabName = Me.tabMain.SelectedTab.Name
	End Sub
	
	Private Sub chkStartup_ShowSystrayIcon_CheckedChanged(sender As Object, e As EventArgs) Handles chkStartup_ShowSystrayIcon.CheckedChanged
		Me.chkStartup_ShowSystrayIcon_StartInSystray.Enabled = Me.chkStartup_ShowSystrayIcon.Checked
	End Sub
	
	Private Sub lnkTwitter_DeleteTwitterFeedData_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkTwitter_DeleteTwitterFeedData.LinkClicked
		' Deletion goes ahead for any answer other than No.
		If Startup.App.Message("Are you sure you want to remove all of the tweets within Twitter Delitter? This won't affect your live Twitter feed in any way.||Twitter Delitter will restart after deletion.", Nothing, MessageBoxButtons.YesNo, MessageBoxIcon.Question, "\t\", "|") <> Windows.Forms.DialogResult.No Then
			' The flag is raised before the delete is attempted and stays set whichever branch
			' follows.
			Archive.DoNotSaveArchive = True
			If Archive.DeleteArchiveFromDisk Then
				' The queue's on-disk data is deleted only after the archive itself has been
				' deleted successfully.
				TD.Twitter.Queue.DeleteArchiveFromDisk
				Startup.App.Message("The archive has been deleted.||Twitter Delitter will now restart...", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, "\t\", "|")
            ' The main window closes (and so restarts) only once this dialog has closed.
            Common.Forms.Main.BeginInvoke(Sub() Startup.App.Restart())
            ' Close does not end this method, so execution falls through to the size refresh
            ' below.
            Me.Close
			Else
				' The failure branch exits early, so the size display below is refreshed only on
				' the success path.
				Startup.App.Message("There was an unknown error deleting the archive.", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error, "\t\", "|")
				Exit Sub
			End If
			UpdateTwitterFilesizeDisplay
		End If
	End Sub

	Private Sub chkTweets_RememberSearchQueries_CheckedChanged(sender As Object, e As EventArgs) Handles chkTweets_RememberSearchQueries.CheckedChanged
		Me.numTweets_RememberSearchQueries.Enabled = Me.chkTweets_RememberSearchQueries.Checked
	End Sub

	Private Sub lnkTweets_RememberSearchQueries_ClearQueries_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkTweets_RememberSearchQueries_ClearQueries.LinkClicked
		' Clears the stored queries at once rather than waiting for OK, and disables the link
		' because nothing is left to clear.
		Startup.AppSettings.Filtering.RememberedSearchQueries.Clear
		Me.lnkTweets_RememberSearchQueries_ClearQueries.Enabled = False
	End Sub

	''' <summary>
	''' The grid edits Startup.AppSettings.Advanced directly (bound in SettingsToGui), so each
	''' change is already live when this handler runs. The changed item's label is matched
	''' case-insensitively to pick a side effect.
	''' </summary>
	Private Sub prpAdvanced_PropertyValueChanged(ByVal s As Object, ByVal e As PropertyValueChangedEventArgs) Handles prpAdvanced.PropertyValueChanged
		If e.ChangedItem IsNot Nothing Then
			Select Case e.ChangedItem.Label.ToUpperInvariant
				Case "TOOLBARDROPDOWNTOOLTIP"
					Scoring.PopulateToolTips
				
				Case "CHECKFORUPDATEFREQUENCY"
					' Example: a frequency of 3 gives "Check for update once every 3 days…", while
					' 1 or less gives the single-day text.
					Me.chkStartup_CheckForUpdate.Text = If(Startup.AppSettings.Advanced.CheckForUpdateFrequency > 1, CHECKFORUPDATE_PLURAL_LABEL.Replace("{days}", Startup.AppSettings.Advanced.CheckForUpdateFrequency.ToString(CultureInfo.CurrentCulture)), CHECKFORUPDATE_SINGLE_LABEL)
				
				Case "TOOLSTRIPRENDERER"
					TD.Common.Forms.Main.SetupGui_RenderStyle
			End Select
		End If
	End Sub

	Private Sub lnkOpenAppData_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkOpenAppData.LinkClicked
      ' ExploreDirectory returns a tuple, and its first item reports success; a message is shown
      ' only on failure.
      If Not Startup.App.Locations.Path.ApplicationData.ExploreDirectory(False).Item1 Then TD.Common.Messages.Settings.CannotOpenAppDataDirectory
	End Sub

	''' <summary>
	''' Each item carries an enum value as its data, and GuiToSettings casts SelectedItemData back
	''' to that enum, so item data and setting types must stay matched.
	''' </summary>
	Private Sub PopulateOptions
		With Me.cboTweets_MainList_DoubleClickAction
			.BeginUpdate
			.Items.Clear
			.Items.Add(New ComboBoxExItem("- nothing -", GetTransparentImage16, Tweets.TweetAction.None))
			.Items.Add(New ComboBoxExItem("Mark for Deletion", My.Resources._16_TwitterBird_red_add, Tweets.TweetAction.MarkForDeletion))
			.Items.Add(New ComboBoxExItem("View Tweet Details", My.Resources._16_Twitter_reset, Tweets.TweetAction.ViewTweetDetails))
			.Items.Add(New ComboBoxExItem("View on the Twitter site", My.Resources._16_TwitterBird_next, Tweets.TweetAction.ViewOnTwitter))
			.EndUpdate
		End With
		
		With Me.cboTweets_DeletionQueue_DoubleClickAction
			.BeginUpdate
			.Items.Clear
			.Items.Add(New ComboBoxExItem("- nothing -", GetTransparentImage16, Tweets.TweetAction.None))
			.Items.Add(New ComboBoxExItem("Purge", My.Resources._16_Twitter_refresh, Tweets.TweetAction.PurgeTweet))
			.Items.Add(New ComboBoxExItem("Remove from Deletion Queue", My.Resources._16_Twitter_reset, Tweets.TweetAction.RestoreTweet))
			.Items.Add(New ComboBoxExItem("View on the Twitter site", My.Resources._16_TwitterBird_next, Tweets.TweetAction.ViewOnTwitter))
			.EndUpdate
		End With

		' Logged-in Username
		With Me.cboTwitter_DisplayLoggedInName
			.BeginUpdate
			.Items.Clear
			.Items.Add(New ComboBoxExItem("- nothing -", GetTransparentImage16, TD.Types.SettingsClasses.Twitter.DisplayIndicator.None))
			' A separator item, placed between the None choice and the real indicators.
			.Items.Add(New ComboBoxExItemSeparator)
			.Items.Add(New ComboBoxExItem("Account creation date", GetTransparentImage16, TD.Types.SettingsClasses.Twitter.DisplayIndicator.AccountCreationDate))
			.Items.Add(New ComboBoxExItem("Account name", GetTransparentImage16, TD.Types.SettingsClasses.Twitter.DisplayIndicator.AccountName))
			.Items.Add(New ComboBoxExItem("Screen name", GetTransparentImage16, TD.Types.SettingsClasses.Twitter.DisplayIndicator.ScreenName))
			.Items.Add(New ComboBoxExItem("Location", GetTransparentImage16, TD.Types.SettingsClasses.Twitter.DisplayIndicator.Location))
			.EndUpdate
		End With
	End Sub

	''' <summary>
	''' Copies settings into the controls. Besides reading values, it also trims or clears the
	''' remembered query list, and that change persists even if the dialog is cancelled.
	''' </summary>
	Private Sub SettingsToGui
		Me.chkStartup_LogIntoTwitter.Checked = Startup.AppSettings.Startup.LogIntoTwitter
		Me.chkStartup_ShowSystrayIcon.Checked = Startup.AppSettings.Startup.ShowSystemTrayIcon
		Me.chkStartup_ShowSystrayIcon_StartInSystray.Checked = Startup.AppSettings.Startup.StartMinimisedToSystray
      Me.chkStartup_CheckForUpdate.Checked = Startup.AppSettings.Startup.CheckForUpdate
      ' Uses the same label rule as the property-grid handler, so the text matches the current
      ' frequency when the dialog opens.
      Me.chkStartup_CheckForUpdate.Text = If(Startup.AppSettings.Advanced.CheckForUpdateFrequency > 1, CHECKFORUPDATE_PLURAL_LABEL.Replace("{days}", Startup.AppSettings.Advanced.CheckForUpdateFrequency.ToString(CultureInfo.CurrentCulture)), CHECKFORUPDATE_SINGLE_LABEL)
		Me.chkTweets_ShowTweetGroupsAsInitiallyCollapsed.Checked = Startup.AppSettings.Tweets.InitiallyCollapseTweetGroups
		Me.chkTweets_FollowActiveTweetInTweetDetails.Checked = Startup.AppSettings.Tweets.FollowActiveTweetInTweetDetails
		Me.chkTweets_RememberSearchQueries.Checked = Startup.AppSettings.Filtering.RememberSearchQueries
		Me.numTweets_RememberSearchQueries.Value = Startup.AppSettings.Filtering.RememberSearchQueriesCount
		Me.chkTweets_UncheckTweetsAddedToDeletionQueue.Checked = Startup.AppSettings.Tweets.UncheckTweetsAddedToDeletionQueue
		Me.chkTweets_CheckingImmediatelyDeletionQueue.Checked = Startup.AppSettings.Tweets.CheckmarkDirectlyIntoOrOutOfDeletionQueue
		Me.chkTweets_ReduceFilterIconOpacity.Checked = Startup.AppSettings.Tweets.ReduceContrastOfFilterIcons
		Me.cboTweets_MainList_DoubleClickAction.SelectItemByData(Startup.AppSettings.Tweets.DoubleClickAction, -1)
		Me.cboTweets_DeletionQueue_DoubleClickAction.SelectItemByData(Startup.AppSettings.Queue.DoubleClickAction, -1)
		' With remembering on, the list is cut down with KeepFirst to RememberSearchQueriesCount;
		' with remembering off, the list is emptied.
		If Startup.AppSettings.Filtering.RememberSearchQueries Then
			Startup.AppSettings.Filtering.RememberedSearchQueries.KeepFirst(Startup.AppSettings.Filtering.RememberSearchQueriesCount)
		Else
			Startup.AppSettings.Filtering.RememberedSearchQueries.Clear
		End If
		Me.chkTwitter_AutoLoginWhenRequired.Checked = Startup.AppSettings.Twitter.AutoLoginWhenRequired
		Me.cboTwitter_DisplayLoggedInName.SelectItemByData(Startup.AppSettings.Twitter.LoggedInDisplayIndicator, -1)
		Me.chkEbooks_AddPostedTweetsToArchive.Checked = Startup.AppSettings.Ebooks.AddPostedTweetsToArchive
		' Binds the grid to the live Advanced settings object rather than a copy of it.
		Me.prpAdvanced.SelectedObject = Startup.AppSettings.Advanced
	End Sub
	
	''' <summary>
	''' Writes the control values back into the shared settings, and only the OK path calls it.
	''' </summary>
	Private Sub GuiToSettings
		Startup.AppSettings.Startup.LogIntoTwitter = Me.chkStartup_LogIntoTwitter.Checked
		Startup.AppSettings.Startup.ShowSystemTrayIcon = Me.chkStartup_ShowSystrayIcon.Checked
		Startup.AppSettings.Startup.StartMinimisedToSystray = Me.chkStartup_ShowSystrayIcon_StartInSystray.Checked
		Startup.AppSettings.Startup.CheckForUpdate = Me.chkStartup_CheckForUpdate.Checked
		' Systray setup is rerun only when the checkbox differs from the tray's current enabled
		' state, so an unchanged setting triggers no rebuild.
		If Me.chkStartup_ShowSystrayIcon.Checked <> Startup.App.Systray.Enabled Then Startup.Setup_Systray(False)
		
		Startup.AppSettings.Tweets.InitiallyCollapseTweetGroups = Me.chkTweets_ShowTweetGroupsAsInitiallyCollapsed.Checked
		Startup.AppSettings.Tweets.FollowActiveTweetInTweetDetails = Me.chkTweets_FollowActiveTweetInTweetDetails.Checked
		Startup.AppSettings.Tweets.UncheckTweetsAddedToDeletionQueue = Me.chkTweets_UncheckTweetsAddedToDeletionQueue.Checked
		Startup.AppSettings.Tweets.CheckmarkDirectlyIntoOrOutOfDeletionQueue = Me.chkTweets_CheckingImmediatelyDeletionQueue.Checked
		Startup.AppSettings.Tweets.ReduceContrastOfFilterIcons = Me.chkTweets_ReduceFilterIconOpacity.Checked
		
		Startup.AppSettings.Filtering.RememberSearchQueries = Me.chkTweets_RememberSearchQueries.Checked
		' The numeric control's Decimal value is converted with CInt to the integer count the
		' settings store.
		Startup.AppSettings.Filtering.RememberSearchQueriesCount = CInt(Me.numTweets_RememberSearchQueries.Value)

		Startup.AppSettings.Tweets.DoubleClickAction  = DirectCast(Me.cboTweets_MainList_DoubleClickAction.SelectedItemData, Tweets.TweetAction)
		Startup.AppSettings.Queue.DoubleClickAction = DirectCast(Me.cboTweets_DeletionQueue_DoubleClickAction.SelectedItemData, Tweets.TweetAction)

		Startup.AppSettings.Twitter.AutoLoginWhenRequired = Me.chkTwitter_AutoLoginWhenRequired.Checked
		' The separator item sits in this list, so the cast relies on the selected item carrying
		' DisplayIndicator data.
		Startup.AppSettings.Twitter.LoggedInDisplayIndicator = DirectCast(Me.cboTwitter_DisplayLoggedInName.SelectedItemData, TD.Types.SettingsClasses.Twitter.DisplayIndicator)
		
		Startup.AppSettings.Ebooks.AddPostedTweetsToArchive = Me.chkEbooks_AddPostedTweetsToArchive.Checked
	End Sub
	
	Private Sub UpdateTwitterFilesizeDisplay()
		' A size of zero is treated as "no archive" throughout this method.
		Dim FileSizeBytes As Long = TD.Twitter.Archive.GetDiskFileSize
		' Example: 5,242,880 bytes divided by 1024 twice gives 5, shown as "Filesize: 5 MB". The
		' N0 format rounds, so about 1.6 MB is shown as 2.
		Me.labTwitter_FeedFilesize.Text = If(FileSizeBytes = 0, "Filesize: - not found -", String.Format("Filesize: {0} MB", ((FileSizeBytes / 1024) / 1024).ToString("N0", CultureInfo.CurrentCulture)))
		' The tooltip shows the exact byte count, grouped by the current culture, because the
		' label's MB figure is rounded.
		ToolTipEx.SetToolTip(Me.labTwitter_FeedFilesize, String.Format("Filesize: {0} bytes{1}{2}This is the amount of space, in bytes, the entire Twitter tweets archive is using on-disk.", FileSizeBytes.ToString("N0", CultureInfo.CurrentCulture), vbCrLf, vbCrLf))
		' The delete link is enabled only when there is data on disk, and the no-archive notice is
		' visible only when there is none.
		Me.lnkTwitter_DeleteTwitterFeedData.Enabled = (FileSizeBytes > 0)
		Me.labTwitter_NoArchivePresent.Visible = (FileSizeBytes = 0)
	End Sub
	
End Class
End Namespace
