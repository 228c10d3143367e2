' Updates the main window's status strip, login indicator, live-monitor icon, result banner and
' user label from shared state, and uses BeginInvoke to move work onto the main form's UI thread
' when called from another thread. Setting LoggedInState stores the value and then repaints the
' login indicator through UpdateLoggedInGuiState, which ends by calling DisplayLoggedInUserName.
' ShowNotLoggedInMessage reads the same stored state to choose between the login and
' authentication windows in Forms. Status remembers the last severity so the strip icon changes
' only when the severity changes. The LoggedInState setter, UpdateQueueSize and
' UpdateLiveMonitorState all expect Forms.Main to be set before they are called.
Imports System.Drawing.Drawing2D
Imports FW.ExtensionMethods
Imports TD.Common
Imports TD.Forms


Namespace Common
	''' <summary>
	''' Contains methods to manipulate and provide information to the GUI
	''' </summary>
	<System.Xml.Serialization.XmlType("TD.Common.Gui")>
	Friend Class Gui

		''' <summary>
		''' Delegate matching UpdateQueueSize, so the method can post itself back onto the UI
		''' thread.
		''' </summary>
		Private Delegate Sub UpdateQueueSizeDelegate()


#Region "Private Fields"

		''' <summary>
		''' Backing field for the read-only FontStrikeOut property; because it is Friend, other code
		''' in the assembly can assign it directly.
		''' </summary>
		Friend Shared _fontStrikeOut As Font

		''' <summary>
		''' Starts as NotLoggedIn; ShowNotLoggedInMessage and the display methods read this field
		''' directly rather than going through the property.
		''' </summary>
		Private Shared _loggedInState As LoggedInStates = LoggedInStates.NotLoggedIn

		''' <summary>
		''' Severity whose icon the status strip currently shows; because it starts as Information,
		''' the first Information status leaves the strip's existing image in place.
		''' </summary>
		Private Shared lastStatusSeverity As StatusSeverity = StatusSeverity.Information

#End Region


#Region "Properties"

		''' <summary>
		''' Holds the format to use when showing strike-out text.
		''' </summary>
		Friend Shared ReadOnly Property FontStrikeOut As Drawing.Font
			Get
				Return _fontStrikeOut
			End Get
		End Property

		''' <summary>
		''' Gets or sets the login state of the user
		''' </summary>
		Friend Shared Property LoggedInState As LoggedInStates
			Get
				Return _loggedInState
			End Get
			Set(ByVal value As LoggedInStates)
				' Stored before anything is refreshed, so UpdateLoggedInGuiState reads the new
				' value on whichever thread it runs.
				_loggedInState = value
				' Off the UI thread the refresh is only queued, so the setter returns before the
				' GUI shows the new state.
				If Forms.Main.InvokeRequired Then
					Dim d = New UpdateLoggedInGuiStateDelegate(AddressOf UpdateLoggedInGuiState)
					Forms.Main.BeginInvoke(d)
				Else
					UpdateLoggedInGuiState()
				End If
			End Set
		End Property
		''' <summary>
		''' Delegate used to run UpdateLoggedInGuiState on the main form's thread.
		''' </summary>
		Private Delegate Sub UpdateLoggedInGuiStateDelegate()

#End Region


		''' <summary>
		''' Sets the text of the status strip.
		''' </summary>
		''' <param name="text">Text to set</param>
		''' <param name="severity">Message severity</param>
		Friend Shared Sub Status(ByVal text As String, Optional ByVal severity As StatusSeverity = StatusSeverity.Information)
			' When the main form is not available, the call does nothing and the status text is
			' dropped.
			If Forms._main.IsAvailable Then
				' Off-thread calls are queued with BeginInvoke; the lambda captures text and
				' severity, so the queued update uses the values passed to this call.
				If Forms._main.InvokeRequired Then
					Forms._main.BeginInvoke(
						Sub()
							' Swaps the icon only when the severity changes; for example, two
							' Warning messages in a row load the sign_warning image only once.
							If lastStatusSeverity <> severity Then
								Select Case severity
									Case StatusSeverity.Information
										Forms._main.tssGeneral.Image = My.Resources.about
									Case StatusSeverity.Warning
										Forms._main.tssGeneral.Image = My.Resources.sign_warning
									Case StatusSeverity.Error
										Forms._main.tssGeneral.Image = My.Resources.sign_error
								End Select
								lastStatusSeverity = severity
							End If
							Forms._main.tssGeneral.Text = text
							' Refresh repaints at once, so the text appears even if the UI thread
							' goes straight on to other work.
							Forms._main.StatusStrip.Refresh()
						End Sub)
				Else
					' Repeats the queued lambda's logic, run directly on the UI thread; any change
					' to one branch must be copied to the other.
					If lastStatusSeverity <> severity Then
						Select Case severity
							Case StatusSeverity.Information
								Forms._main.tssGeneral.Image = My.Resources.about
							Case StatusSeverity.Warning
								Forms._main.tssGeneral.Image = My.Resources.sign_warning
							Case StatusSeverity.Error
								Forms._main.tssGeneral.Image = My.Resources.sign_error
						End Select
						lastStatusSeverity = severity
					End If
					Forms._main.tssGeneral.Text = text
					Forms._main.StatusStrip.Refresh()
				End If
			End If
		End Sub

		''' <summary>
		''' Updates the GUI regarding the size of the queue.
		''' </summary>
		Friend Shared Sub UpdateQueueSize()
			' From another thread the method posts itself with BeginInvoke, runs again on the UI
			' thread, and then takes the Else branch.
			If Forms.Main.InvokeRequired Then
				Dim d = New UpdateQueueSizeDelegate(AddressOf UpdateQueueSize)
				Forms.Main.BeginInvoke(d)
			Else
				' The count is formatted with N0 in the current culture; for example, 1234 shows
				' as "Queue: 1,234" under an English culture, and zero uses the literal text.
				Forms.Main.tssQueue.Text = If(Twitter.Queue.List.Count > 0, "Queue: " & Twitter.Queue.List.Count.ToString("N0", System.Globalization.CultureInfo.CurrentCulture), "Queue: 0")
			End If
		End Sub


#Region "Message Banner"

		''' <summary>
		''' Last banner kind that was applied; it is not updated when the empty-archive banner
		''' overrides the request.
		''' </summary>
		Friend Shared LastAppliedResultBanner As ResultDisplay

		Friend Shared Sub ShowResultBanner(ByVal result As ResultDisplay, Optional ByVal isLoading As Boolean = False)
			' While not loading, an empty archive overrides any requested result, even Hide, and
			' shows the import prompt instead; isLoading lets the Loading banner appear while the
			' archive is still empty.
			If (Not isLoading AndAlso Twitter.Archive.List.IsEmpty) Then
				Forms.Main.graNoFiltersApplied.Title = "No Tweets Available"
				Forms.Main.graNoFiltersApplied.TextString = "To begin using Twitter Delitter, you'll need to import your tweets. Either press F2 or select Import Twitter Data from the Twitter menu above..."
				Forms.Main.graNoFiltersApplied.Visible = True
			Else
				LastAppliedResultBanner = result
				Select Case result
					' Returns early, which skips the final step that makes the banner visible.
					Case ResultDisplay.Hide
						If (Forms.Main.graNoFiltersApplied.Visible) Then Forms.Main.graNoFiltersApplied.Visible = False
						Return

					Case ResultDisplay.Loading
						Forms.Main.graNoFiltersApplied.Title = "Loading Tweets"
						Forms.Main.graNoFiltersApplied.TextString = "The tweets archive is being loaded and parsed..."

					Case ResultDisplay.NoFiltersApplied
						Forms.Main.graNoFiltersApplied.Title = "No Filtering Applied"
						Forms.Main.graNoFiltersApplied.TextString = "At least one filter needs to be applied for any tweets to be shown." & vbNewLine & vbNewLine & "Place a checkmark next to at least one Filter to the left, or enter text into the search box at the top-right of this window with the <All> filter checkmarked."

					Case ResultDisplay.SearchQueryNotFound
						Forms.Main.graNoFiltersApplied.Title = "No Matches"
						Forms.Main.graNoFiltersApplied.TextString = "The entered search query hasn't matched any tweets." & vbNewLine & vbNewLine & "If you expected a match, then try selecting <All> in the Filters on the left if it isn't already checked. If using regular expressions, ensure it is correct."

					Case ResultDisplay.NoTweets
						Forms.Main.graNoFiltersApplied.Title = "No Tweets Available"
						Forms.Main.graNoFiltersApplied.TextString = "There are no tweets available in the currently selected view; try changing the filtering options on the left."
				End Select
			End If

			' Reached by every path except Hide; Visible is written only when its value changes.
			If Not Forms.Main.graNoFiltersApplied.Visible Then Forms.Main.graNoFiltersApplied.Visible = True
		End Sub


		''' <summary>
		''' Shows a banner suggestion to the user to log into Twitter
		''' </summary>
		Friend Shared Sub ShowNotLoggedInMessage()
			' Does nothing when the user is already logged in.
			If (Not _loggedInState = LoggedInStates.LoggedIn) Then
				Select Case _loggedInState
					Case LoggedInStates.NotLoggedIn
						' With stored credentials it takes the login path, which may log in
						' automatically; without them it asks the user before opening the
						' authentication window.
						If AppSettings.Credentials.HasTwitterCredentials Then
							Call Forms.ShowLoginToTwitter(True)
						Else
							If (Startup.App.Message("You need to authorise Twitter Delitter to allow it to access your Twitter feed so it can delete or post tweets.||Show the Authentication window now?", Nothing, MessageBoxButtons.YesNo, MessageBoxIcon.Question, "\t\", "|") = DialogResult.Yes) Then Call Forms.ShowAuthenticateTwitter()
						End If

					' Credentials are cleared only if the user agrees, and the authentication
					' window needs a second confirmation.
					Case LoggedInStates.LoggedInError
						If (Startup.App.Message("There seems to have been an error during the login process.||Do you want Twitter Delitter to clear its previously-authorised access token so you can authorise it again to see if that fixes the issue? Don't do this if this is just because your internet connection is down.", Nothing, MessageBoxButtons.YesNo, MessageBoxIcon.Question, "\t\", "|") = DialogResult.Yes) Then
							AppSettings.Credentials.Clear()
							If (Startup.App.Message("Login details have been cleared. Show the authentication window so Twitter Delitter can be re-authenticated?", Nothing, MessageBoxButtons.YesNo, MessageBoxIcon.Question, "\t\", "|") = DialogResult.Yes) Then
								Call Forms.ShowAuthenticateTwitter()
							End If
						End If

					' Handles LoggingIn and any undefined value; the state name is shown
					' upper-cased, for example "LOGGINGIN", and if the user agrees the credentials
					' are cleared with no further prompt.
					Case Else
						If (Startup.App.Message(String.Format("Well - this is embarrassing! Twitter Delitter appears to be in an unknown login state: {0}||Clear any existing credentials and show the Authentication window to try and get things back into a known, working state?", _loggedInState.ToString.ToUpperInvariant), Nothing, MessageBoxButtons.YesNo, MessageBoxIcon.Question, "\t\", "|") = DialogResult.Yes) Then
							AppSettings.Credentials.Clear()
							Call Forms.ShowAuthenticateTwitter()
						End If
				End Select
			End If
		End Sub

#End Region


#Region "Display Update Methods"

		''' <summary>
		''' Updates the display of GUI items based on the login state of the user
		''' </summary>
		Private Shared Sub UpdateLoggedInGuiState()
			' If the main form is gone, the GUI is left unchanged, although the setter has already
			' stored the new state.
			If Forms.Main.IsNotAvailable Then Return
			' Checks the thread again itself, so the method works correctly from any thread, not
			' only through the setter.
			If Forms.Main.InvokeRequired Then
				Dim d = New UpdateLoggedInGuiStateDelegate(AddressOf UpdateLoggedInGuiState)
				Forms.Main.BeginInvoke(d)
			Else
				Select Case _loggedInState
					Case LoggedInStates.NotLoggedIn
						Forms.Main.tssServiceStatus.Text = "Login"
						Forms.Main.tssServiceStatus.Image = My.Resources._16_Twitter_plug
						Forms.Main.tssServiceStatus.ForeColor = Color.Maroon
					Case LoggedInStates.LoggingIn
						Forms.Main.tssServiceStatus.Text = "Logging In"
						Forms.Main.tssServiceStatus.Image = My.Resources._16_Twitter_unknown
						Forms.Main.tssServiceStatus.ForeColor = Color.Orange
					Case LoggedInStates.LoggedIn
						Forms.Main.tssServiceStatus.Text = "Logged In"
						Forms.Main.tssServiceStatus.Image = My.Resources._16_Twitter_ok
						Forms.Main.tssServiceStatus.ForeColor = Color.Green
					Case LoggedInStates.LoggedInError
						Forms.Main.tssServiceStatus.Text = "Login Error"
						Forms.Main.tssServiceStatus.Image = My.Resources._16_Twitter_error
						Forms.Main.tssServiceStatus.ForeColor = Color.Red
				End Select
				' The login menu is enabled in every state except LoggedIn, including LoggingIn
				' and LoggedInError.
				Forms.Main.mnuTwitter_Login.Enabled = Not (_loggedInState = LoggedInStates.LoggedIn)
				' Runs on every state change, so the user label is hidden whenever the state is
				' anything other than LoggedIn.
				DisplayLoggedInUserName()
			End If
		End Sub

		<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>
		<System.Xml.Serialization.XmlType("TD.Common.Gui.LoggedInStates")>
		Friend Enum LoggedInStates
			NotLoggedIn
			LoggingIn
			LoggedIn
			LoggedInError
		End Enum

		''' <summary>
		''' Updates the GUI monitor display with the current state of the live monitor.
		''' </summary>
		''' <param name="state">State of the live monitor</param>
		Friend Shared Sub UpdateLiveMonitorState(ByVal state As LiveMonitoring)
			' These defaults cover NotMonitoring and any undefined value, so only the other three
			' states need a case.
			Dim toolTipText As String = "Not currently monitoring Twitter.com for tweets"
			Dim image As Drawing.Image = My.Resources._16_Twitter_stop

			Select Case state
				Case LiveMonitoring.Monitoring
					image = My.Resources._16_Twitter_play
					toolTipText = "Actively monitoring Twitter.com for tweets"
				Case LiveMonitoring.Paused
					image = My.Resources._16_Twitter_pause
					toolTipText = "Paused the monitoring of Twitter.com for tweets"
				Case LiveMonitoring.Error
					image = My.Resources._16_Twitter_error
					toolTipText = "Error attempting to monitor Twitter.com for tweets"
			End Select

			' Always queued, even when already on the UI thread, so the icon changes after the
			' caller returns; BeginInvoke needs the main form's window handle to exist.
			Forms.Main.BeginInvoke(
				Sub()
					Forms.Main.tssLiveMonitor.ToolTipText = toolTipText
					Forms.Main.tssLiveMonitor.Image = image
				End Sub)
		End Sub

		Friend Shared Sub DisplayLoggedInUserName()
			' The label stays hidden unless the user is logged in and the display setting is not
			' None.
			If (_loggedInState = LoggedInStates.LoggedIn AndAlso Not (AppSettings.Twitter.LoggedInDisplayIndicator = Types.SettingsClasses.Twitter.DisplayIndicator.None)) Then
				Select Case AppSettings.Twitter.LoggedInDisplayIndicator
					' AccountName shows ScreenName as the text and Name as the tooltip, while the
					' ScreenName case does the reverse; empty values show "-".
					Case Types.SettingsClasses.Twitter.DisplayIndicator.AccountName
						Forms.Main.tbrTweets_User.Text = Twitter.Auth.LoggedInUser.ScreenName.IfEmpty("-", Nothing)
						Forms.Main.tbrTweets_User.ToolTipText = Twitter.Auth.LoggedInUser.Name.IfEmpty("-", Nothing)

					Case Types.SettingsClasses.Twitter.DisplayIndicator.ScreenName
						Forms.Main.tbrTweets_User.Text = Twitter.Auth.LoggedInUser.Name.IfEmpty("-", Nothing)
						Forms.Main.tbrTweets_User.ToolTipText = Twitter.Auth.LoggedInUser.ScreenName.IfEmpty("-", Nothing)

					' The creation-date and location cases leave the tooltip as it was last set.
					Case Types.SettingsClasses.Twitter.DisplayIndicator.AccountCreationDate
						Forms.Main.tbrTweets_User.Text = Twitter.Auth.LoggedInUser.CreatedAt.ToString(System.Globalization.CultureInfo.CurrentCulture)

					Case Types.SettingsClasses.Twitter.DisplayIndicator.Location
						Forms.Main.tbrTweets_User.Text = (If(Twitter.Auth.LoggedInUser.Location.IsNotEmpty, Twitter.Auth.LoggedInUser.Location, "-"))
				End Select

				' Takes the profile link colour and passes the label's current ForeColor as the
				' second argument to ToColor.
				Forms.Main.tbrTweets_User.ForeColor = Twitter.Auth.LoggedInUser.ProfileLinkColor.ToColor(, Forms.Main.tbrTweets_User.ForeColor)
				Forms.Main.tbrTweets_User.Visible = True

			Else
				Forms.Main.tbrTweets_User.Visible = False
			End If
		End Sub

#End Region


		''' <summary>
		''' Creates a copy of the specified form and saves it to the clipboard.
		''' </summary>
		Friend Shared Function ScreenshotForm(form As Form) As Boolean
			' ToBitmap returns a tuple: Item1 is success, Item2 the bitmap, and Item3 the error
			' text shown in the message.
			Dim screenshot = form.ToBitmap
			If Not screenshot.Item1 Then
				Startup.App.Message(String.Format("There was an error taking a screenshot of the window.||      {0}", screenshot.Item3.IfEmpty("¯\_(ツ)_/¯", Nothing)), Nothing, MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation, "\t\", "|")
				Return False
			End If
			' Copying can fail while another process holds the clipboard; in that case Item2 of
			' the result carries the error text.
			Dim copyResult = screenshot.Item2.ToClipboard
			If Not copyResult.Item1 Then
				Startup.App.Message(String.Format("Couldn't copy the screenshot of the window to the clipboard. Trying again usually fixes this issue as Windows or another naughty application may have locked the clipboard.||    {0}", copyResult.Item2), Nothing, MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation, "\t\", "|")
				Return False
			End If
			' A failure to play the sound is ignored, so it cannot turn a successful copy into a
			' failure.
			Try
				System.Media.SystemSounds.Beep.Play()
			Catch ex As Exception
			End Try
			Status("An image of the window was successfully copied to the clipboard.", StatusSeverity.Information)
			' Item1 is always True at this point, so the function returns True.
			Return copyResult.Item1
		End Function

		<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>
		<System.Xml.Serialization.XmlType("TD.Common.Gui.LiveMonitoring")>
		Public Enum LiveMonitoring
			NotMonitoring
			Monitoring
			Paused
			[Error]
		End Enum

		<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>
		<System.Xml.Serialization.XmlType("TD.Common.Gui.ResultDisplay")>
		Friend Enum ResultDisplay
			Hide
			Loading
			NoFiltersApplied
			SearchQueryNotFound
			NoTweets
			DeletionQueueEmpty
		End Enum

		<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>
		<System.Xml.Serialization.XmlType("TD.Common.Gui.StatusSeverity")>
		Public Enum StatusSeverity
			Information
			Warning
			[Error]
		End Enum

	End Class

End Namespace
