' Logs the app into Twitter through Tweetinvi and keeps the outcome in shared fields read through
' IsLoggedIn and LoggedInUser. SetCredentials and SetCredentialsAsync both run doSetCredentials,
' which installs the tokens, checks them by fetching the authenticated user, reports any recorded
' Tweetinvi error, sets Common.Gui.LoggedInState and may start the live stream. ForgetLogin clears
' the stored credentials and the GUI state.
Imports Tweetinvi
Imports Tweetinvi.Core.Exceptions
Imports FW.ExtensionMethods

Namespace Twitter
    <System.Xml.Serialization.XmlType("TD.Twitter.Auth")> Friend Class Auth

        Private Shared _isLoggedIn As Boolean
        Friend Overloads Shared ReadOnly Property IsLoggedIn As Boolean
            Get
                Return _isLoggedIn
            End Get
        End Property
        Private Shared _loggedInUser As Models.IAuthenticatedUser
        Friend Overloads Shared ReadOnly Property LoggedInUser As Models.IAuthenticatedUser
            Get
                Return _loggedInUser
            End Get
        End Property

        ''' <summary>
        ''' Blocking variant. The returned showError is True whenever Tweetinvi recorded an
        ''' exception, even when the login itself succeeded.
        ''' </summary>
        Friend Overloads Shared Function SetCredentials(Optional ByVal authToken As String = Nothing, Optional ByVal authTokenSecret As String = Nothing) As (success As Boolean, showError As Boolean)
            Return doSetCredentials(authToken, authTokenSecret)
        End Function

        Private Overloads Shared Function doSetCredentials(Optional ByVal authToken As String = Nothing, Optional ByVal authTokenSecret As String = Nothing) As (success As Boolean, showError As Boolean)
            'Reset logged in state
            Common.Gui.LoggedInState = Common.Gui.LoggedInStates.LoggingIn
            ' Saved tokens are used only when both arguments are empty. A single missing token is
            ' passed on unchanged. Example: SetCredentials() logs in with the stored pair.
            If authToken.IsEmpty AndAlso authTokenSecret.IsEmpty Then
                authToken = Startup.AppSettings.Credentials.AT.ToUnsecureString
                authTokenSecret = Startup.AppSettings.Credentials.ATS.ToUnsecureString
            End If
            Dim creds As Models.ITwitterCredentials = Tweetinvi.Auth.SetUserCredentials(Startup.CK, Startup.CS, authToken, authTokenSecret)
            ' The locals are cleared once Tweetinvi holds the credentials, so the token text is
            ' not kept for the rest of the call.
            authToken = Nothing : authTokenSecret = Nothing
            ' A Nothing result ends here with (False, True) and LoggedInError, before any user
            ' lookup.
            If creds Is Nothing Then
                Common.Gui.LoggedInState = Common.Gui.LoggedInStates.LoggedInError
                Return (False, True)
            End If

            'Now get the user, to verify that the credentials are correct
            _loggedInUser = Nothing
            Try
                ' Failures here are only logged. The user-facing message is built from Tweetinvi's
                ' last recorded exception below.
                _loggedInUser = Tweetinvi.User.GetAuthenticatedUser()
            Catch ex As Exception
                Startup.App.Logging.Add($"Error attempting to get authenticated user: {ex.Message}", FW.AppFramework.Logging.LogLevel.Error, "Twitter.Auth.doSetCredentials()")
            End Try

            'Show error if no _loggedInUser
            Dim lastException As ITwitterException = ExceptionHandler.GetLastException()
            ' The description prefers Twitter's own text, then the web exception message, then a
            ' placeholder. With no user and no recorded exception, nothing is shown and the call
            ' returns (False, False) with state NotLoggedIn.
            If _loggedInUser Is Nothing AndAlso lastException IsNot Nothing Then
                Dim desc As String = Nothing
                If lastException IsNot Nothing Then
                    If lastException.TwitterDescription.IsNotEmpty Then desc = lastException.TwitterDescription
                    If desc.IsEmpty Then
                        desc = lastException.WebException?.Message
                    End If
                End If
                If desc.IsEmpty Then desc = "- unknown error -"
                Startup.App.Logging.Add($"Error attempting to get authenticated user: {desc}", FW.AppFramework.Logging.LogLevel.Error, "Twitter.Auth.doSetCredentials()")
                Common.Gui.Status($"Error attempting to log in: {desc}", Common.Gui.StatusSeverity.Error)
            End If

            'Set the logged in state
            _isLoggedIn = _loggedInUser IsNot Nothing
            Common.Gui.LoggedInState = If(_isLoggedIn, Common.Gui.LoggedInStates.LoggedIn, Common.Gui.LoggedInStates.NotLoggedIn)
            If _isLoggedIn Then
                'Start streaming in the background
                If Startup.AppSettings.Twitter.LiveStreamTweets Then Service.StartStream()
            End If

            Return (_isLoggedIn, lastException IsNot Nothing)
        End Function

        Friend Shared Async Function SetCredentialsAsync(Optional ByVal authToken As String = Nothing, Optional ByVal authTokenSecret As String = Nothing) As Task(Of (success As Boolean, showError As Boolean))
            ' Runs the same work on the thread pool. ConfigureAwait(True) resumes on the caller's
            ' context, so a UI caller can touch controls after the Await.
            Return Await Task.Run(Function() doSetCredentials(authToken, authTokenSecret)).ConfigureAwait(True)
        End Function

        'Remove login credentials
        Friend Shared Function ForgetLogin() As Boolean
            ' IsLoggedIn and LoggedInUser keep their values after this call. The function always
            ' returns True.
            Startup.AppSettings.Credentials.Clear()
            Common.Gui.LoggedInState = Common.Gui.LoggedInStates.NotLoggedIn
            Return True
        End Function

    End Class
End Namespace
