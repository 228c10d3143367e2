Imports FW.ExtensionMethods


Namespace Common
	''' <summary>
	''' Reference to the forms of the application
	''' </summary>
	<System.Xml.Serialization.XmlType("TD.Common.Forms")>
	Friend Class Forms

#Region "Fields"

		''' <summary>
		''' Stores the main window form
		''' </summary>
		Friend Shared _main As TD.Forms.Main

		''' <summary>
		''' Stores the queue window form
		''' </summary>
		Friend Shared _queue As TD.Forms.Queue

		''' <summary>
		''' Stores the eBooks window form
		''' </summary>
		Friend Shared _ebooks As TD.Forms.Ebooks

		''' <summary>
		''' Stores a single instance of the TweetDetails form.
		''' </summary>
		Friend Shared _tweetDetails As TD.Forms.TweetDetails

		''' <summary>
		''' Handles the display of the RateLimit form.
		''' </summary>
		Friend Shared _rateLimit As TD.Forms.RateLimit

		''' <summary>
		''' Handles the display of the CustomFilter form.
		''' </summary>
		Friend Shared _customFilter As TD.Forms.CustomFilter

		''' <summary>
		''' Stores a reference to the TweetScore- Editor form
		''' </summary>
		Friend Shared _tweetScoreEditor As TD.Forms.TweetScoreEditor

		''' <summary>
		''' Stores a reference to the TweetScore- Matches form
		''' </summary>
		Friend Shared _tweetScoreMatches As TD.Forms.TweetScoreMatches

#End Region


#Region "Properties"

		Friend Shared ReadOnly Property Main As TD.Forms.Main
			Get
				Return _main
			End Get
		End Property
		Friend Shared ReadOnly Property Queue As TD.Forms.Queue
			Get
				Return _queue
			End Get
		End Property
		Friend Shared ReadOnly Property Ebooks As TD.Forms.Ebooks
			Get
				Return _ebooks
			End Get
		End Property
		Friend Shared ReadOnly Property TweetDetails As TD.Forms.TweetDetails
			Get
				Return _tweetDetails
			End Get
		End Property
		Friend Shared ReadOnly Property RateLimit As TD.Forms.RateLimit
			Get
				Return _rateLimit
			End Get
		End Property
		Friend Shared ReadOnly Property CustomFilter As TD.Forms.CustomFilter
			Get
				Return _customFilter
			End Get
		End Property
		Friend Shared ReadOnly Property TweetScoreEditor As TD.Forms.TweetScoreEditor
			Get
				Return _tweetScoreEditor
			End Get
		End Property
		Friend Shared ReadOnly Property TweetScoreMatches As TD.Forms.TweetScoreMatches
			Get
				Return _tweetScoreMatches
			End Get
		End Property

#End Region


#Region "Form Show Methods"

		''' <summary>
		''' Shows or selects the TweetDetails form.
		''' </summary>
		''' <param name="tweet">Twet to select</param>
		''' <remarks>Handles initialising and showing the form.</remarks>
		Friend Shared Sub ShowTweetDetails(ByVal tweet As Types.Tweet)
			' Only the first call creates the window and shows it owned by Main. Every call, the
			' first included, then assigns the tweet, so later calls just swap the tweet in the
			' existing window.
			If _tweetDetails Is Nothing Then
				_tweetDetails = New TD.Forms.TweetDetails
				_tweetDetails.Show(Main)
			End If
			_tweetDetails.Tweet = tweet
		End Sub


		Friend Shared Sub ShowQueue()
			If _queue Is Nothing Then
				_queue = New TD.Forms.Queue
				_queue.Show(Main)
				' The plugin event fires only when a new queue window is created, never when an
				' existing one is brought forward.
				Plugin.Handler.Host.Forms.RaiseEvent_QueueOpen(_queue)
			Else
				_queue.Activate()
				_queue.Focus()
			End If
		End Sub

		Friend Shared Function ShowOptions(Optional ByVal preselection As TD.Forms.Options.PreselectOption = TD.Forms.Options.PreselectOption.None) As Boolean
			' A form shown with ShowDialog is not disposed on close, so Using disposes it once
			' ShowDialog returns. The result is True only for OK; any other way of closing counts
			' as cancelled.
			Using new_Options As New TD.Forms.Options(preselection)
				Return (new_Options.ShowDialog(Main) = System.Windows.Forms.DialogResult.OK)
			End Using
		End Function

		Friend Shared Function ShowAuthenticateTwitter() As Boolean
			Using new_Authenticate As New TD.Forms.AuthenticateTwitter
				' Returning from inside Using still disposes the dialog.
				If (new_Authenticate.ShowDialog(_main) <> DialogResult.OK) Then Return False
			End Using
			Return True
		End Function


		Friend Shared Sub ShowLoginToTwitter(Optional ByVal autoLoginToTwitterIfEnabled As Boolean = True)
			' The free edition always goes to authentication, whether or not the user is already
			' logged in.
			If (Features.Edition = Features.Editions.Free) Then
				Call ShowAuthenticateTwitter()
				Return
			End If

			' When already logged in, nothing is shown.
			If Not Twitter.Auth.IsLoggedIn Then
				If (autoLoginToTwitterIfEnabled AndAlso AppSettings.Twitter.AutoLoginWhenRequired AndAlso AppSettings.Credentials.HasTwitterCredentials) Then
					' Item1 True ends here. Item1 False with Item2 True opens authentication
					' instead. Both False falls through to the login dialog. Passing
					' autoLoginToTwitterIfEnabled as False skips this attempt.
					Dim login_SuccessOrUserCancelled = Twitter.Auth.SetCredentials(Nothing, Nothing)
					If login_SuccessOrUserCancelled.Item1 Then Return

					If login_SuccessOrUserCancelled.Item2 Then
						Call ShowAuthenticateTwitter()
						Return
					End If
				End If
				Using new_LoginTwitter As New TD.Forms.LogIntoTwitter
					new_LoginTwitter.ShowDialog(Main)
				End Using
			End If
		End Sub

		Friend Shared Function ShowImportTwitterData() As Boolean
			Using new_ImportData As New TD.Forms.ImportTwitterData
				If new_ImportData.ShowDialog(Main) <> DialogResult.OK Then Return False
			End Using
			Return True
		End Function

		Friend Shared Sub ShowUserInformation()
			Using new_UserInformation As New TD.Forms.UserInformation
				new_UserInformation.ShowDialog(Forms.Main)
			End Using
		End Sub

		''' <summary>
		''' Shows or selects the TweetScoreEditor form.
		''' </summary>
		Friend Shared Sub ShowTweetScoreEditor()
			' _tweetScoreEditor starts as Nothing, so IsNotAvailable is called on Nothing and must
			' accept it. The single instance is reused until that check fails.
			If _tweetScoreEditor.IsNotAvailable Then
				_tweetScoreEditor = New TD.Forms.TweetScoreEditor
				_tweetScoreEditor.Show(Main)
			Else
				_tweetScoreEditor.BringToFront()
			End If
		End Sub

		''' <summary>
		''' Shows or selects the TweetScoreMatches form.
		''' </summary>
		''' <param name="tweet">Optional tweet that is updated in the window</param>
		Friend Shared Sub ShowTweetScoreMatches(Optional ByVal tweet As Types.Tweet = Nothing)
			If _tweetScoreMatches.IsNotAvailable Then
				' Tweet is set before Show, so the first display already has it.
				_tweetScoreMatches = New TD.Forms.TweetScoreMatches With {.Tweet = tweet}
				_tweetScoreMatches.Show(Main)
			Else
				' Omitting the argument passes Nothing, which replaces the tweet already shown.
				_tweetScoreMatches.Tweet = tweet
				_tweetScoreMatches.BringToFront()
			End If
		End Sub

		Friend Shared Sub ShowCustomFilter()
			' A fresh modal instance is made on each call and disposed when it closes.
			Using new_customFilter As New TD.Forms.CustomFilter
				new_customFilter.ShowDialog(Main)
			End Using

		End Sub

		Friend Shared Sub ShowRateLimits()
			If _rateLimit.IsNotAvailable Then
				_rateLimit = New TD.Forms.RateLimit()
				_rateLimit.Show(Main)
			Else
				_rateLimit.BringToFront()
			End If
		End Sub

		Friend Shared Sub ShowEbooks()
			' This acts as a toggle: an open window is closed rather than brought forward.
			If _ebooks Is Nothing OrElse _ebooks.IsDisposed Then
				_ebooks = New TD.Forms.Ebooks()

				' If either check fails, the new instance stays in _ebooks unshown, and the next
				' call closes it instead of creating another.
				If (Main.IsAvailable AndAlso _ebooks.IsAvailable) Then _ebooks.Show(Main)
			Else
				_ebooks.Close()
			End If
		End Sub

#End Region


	End Class

End Namespace
