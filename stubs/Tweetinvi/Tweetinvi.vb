' Stand-in for the Tweetinvi library (its v4 static API), written from Twitter Delitter's calls only. The calls
' work on the stand-in service's one account (Account.vb). Like the library, a failed call records its error for
' ExceptionHandler.GetLastException and answers Nothing or False; GetUserTimeline throws it, as its caller expects.
Imports System.Net
Imports Tweetinvi.Core.Exceptions
Imports Tweetinvi.Models

Namespace Tweetinvi

    Public NotInheritable Class ExceptionHandler

        Private Shared _lastException As ITwitterException

        Private Sub New()
        End Sub

        Public Shared Function GetLastException() As ITwitterException
            Return _lastException
        End Function

        ''' <summary>Records the error of a failed call and returns it.</summary>
        Friend Shared Function Fail(ex As Exceptions.TwitterException) As Exceptions.TwitterException
            _lastException = ex
            Return ex
        End Function

    End Class

    Public NotInheritable Class Auth
        Private Sub New()
        End Sub

        ''' <summary>The application's and the user's keys, used by every later call.</summary>
        Public Shared Property Credentials As ITwitterCredentials

        Public Shared Function SetUserCredentials(consumerKey As String, consumerSecret As String, userAccessToken As String, userAccessSecret As String) As ITwitterCredentials
            Credentials = New TwitterCredentials(consumerKey, consumerSecret, userAccessToken, userAccessSecret)
            Return Credentials
        End Function
    End Class

    Public NotInheritable Class AuthFlow
        Private Sub New()
        End Sub

        Private Class AuthenticationContext
            Implements IAuthenticationContext
            Public Property AuthorizationURL As String Implements IAuthenticationContext.AuthorizationURL
            Public Property AppCredentials As ITwitterCredentials
        End Class

        ''' <summary>
        ''' The callbackURL is ignored here, and the authorization URL's token is made up locally,
        ''' whereas Tweetinvi asks the service for a request token that carries the callback.
        ''' </summary>
        Public Shared Function InitAuthentication(appCredentials As ITwitterCredentials, Optional callbackURL As String = Nothing) As IAuthenticationContext
            If Account.Open(Nothing, False) Is Nothing Then Return Nothing
            Return New AuthenticationContext With {.AppCredentials = appCredentials, .AuthorizationURL = "https://api.twitter.com/oauth/authorize?oauth_token=" & Guid.NewGuid().ToString("N")}
        End Function

        ''' <summary>Accepts any PIN for a context it began, handing out the account's tokens (made on first use).</summary>
        Public Shared Function CreateCredentialsFromVerifierCode(verifierCode As String, authContext As IAuthenticationContext) As ITwitterCredentials
            Dim ctx = TryCast(authContext, AuthenticationContext)
            SyncLock Account.Gate
                Dim a = Account.Open(Nothing, False)
                If a Is Nothing Then Return Nothing
                If ctx Is Nothing OrElse String.IsNullOrWhiteSpace(verifierCode) Then ExceptionHandler.Fail(New Exceptions.TwitterException(401, 32, "Could not authenticate you.")) : Return Nothing
                If String.IsNullOrEmpty(a.AccessToken) Then
                    a.AccessToken = Guid.NewGuid().ToString("N") : a.AccessTokenSecret = Guid.NewGuid().ToString("N") : a.Save()
                End If
                Return New TwitterCredentials(ctx.AppCredentials?.ConsumerKey, ctx.AppCredentials?.ConsumerSecret, a.AccessToken, a.AccessTokenSecret)
            End SyncLock
        End Function
    End Class

    Public NotInheritable Class User
        Private Sub New()
        End Sub

        Public Shared Function GetAuthenticatedUser() As IAuthenticatedUser
            Return Account.Open("AccountVerifyCredentialsLimit")?.User
        End Function
    End Class

    Public NotInheritable Class Timeline
        Private Sub New()
        End Sub

        ''' <summary>The account's tweets newer than SinceId, newest first, at most MaximumNumberOfTweetsToRetrieve.</summary>
        Public Shared Function GetUserTimeline(user As IUserIdentifier, parameters As Parameters.UserTimelineParameters) As IEnumerable(Of ITweet)
            Dim a = Account.Open("StatusesUserTimelineLimit")
            If a Is Nothing Then Throw DirectCast(ExceptionHandler.GetLastException(), Exceptions.TwitterException)
            ' Only the account's own screen name is served here, and any other user gets a 404,
            ' whereas Tweetinvi reads the timeline of any public user.
            If user Is Nothing OrElse Not String.Equals(user.ScreenName, a.User.ScreenName, StringComparison.OrdinalIgnoreCase) Then Throw ExceptionHandler.Fail(New Exceptions.TwitterException(404, 34, "Sorry, that page does not exist."))
            Return a.Tweets.Where(Function(t) t.Id > parameters.SinceId).OrderByDescending(Function(t) t.Id).Take(parameters.MaximumNumberOfTweetsToRetrieve).ToList()
        End Function
    End Class

    Public NotInheritable Class Tweet
        Private Sub New()
        End Sub

        ''' <summary>Adds a tweet to the account, with an id above every earlier one.</summary>
        Public Shared Function PublishTweet(text As String, Optional parameters As Object = Nothing) As ITweet
            ' The optional parameters are ignored in this stub, so reply and media settings have
            ' no effect; Tweetinvi sends them with the tweet.
            SyncLock Account.Gate
                Dim a = Account.Open()
                If a Is Nothing Then Return Nothing
                ' Length is counted in UTF-16 units here, not by Twitter's weighted count, in
                ' which a link counts as 23 and some scripts count double.
                If String.IsNullOrWhiteSpace(text) OrElse text.Length > 280 Then ExceptionHandler.Fail(New Exceptions.TwitterException(403, 186, "Tweet needs to be a bit shorter.")) : Return Nothing
                Dim id = Math.Max(If(a.Tweets.Any(), a.Tweets.Max(Function(t) t.Id), 0) + 1, CLng((Date.UtcNow - New Date(2010, 11, 4, 1, 42, 54, DateTimeKind.Utc)).TotalMilliseconds) << 22)
                Dim tweet As New TweetModel With {.Id = id, .FullText = text, .CreatedAt = Date.UtcNow, .Source = "<a href=""https://example.invalid/"" rel=""nofollow"">Stand-in client</a>", .ScreenName = a.User.ScreenName}
                a.Tweets.Add(tweet)
                a.Save()
                Return tweet
            End SyncLock
        End Function

        ''' <summary>Removes the tweet from the account; False (404, code 144) when the account has no such tweet.</summary>
        Public Shared Function DestroyTweet(tweetId As Long) As Boolean
            SyncLock Account.Gate
                Dim a = Account.Open()
                If a Is Nothing Then Return False
                If a.Tweets.RemoveAll(Function(t) t.Id = tweetId) = 0 Then ExceptionHandler.Fail(New Exceptions.TwitterException(404, 144, "No status found with that ID.")) : Return False
                a.Save()
                Return True
            End SyncLock
        End Function
    End Class

    Public NotInheritable Class RateLimit
        Private Sub New()
        End Sub

        Public Shared Function GetCurrentCredentialsRateLimits(Optional useOnlyCache As Boolean = False) As ICredentialsRateLimits
            ' The useOnlyCache argument is ignored, so the call always goes through Account.Open;
            ' Tweetinvi answers from its cache without a request when it is True.
            If Account.Open("ApplicationRateLimitStatusLimit") Is Nothing Then Return Nothing
            Return RateLimits.Current()
        End Function
    End Class

    Public NotInheritable Class Stream
        Private Sub New()
        End Sub

        Public Shared Function CreateFilteredStream(Optional credentials As ITwitterCredentials = Nothing, Optional tweetMode As Object = Nothing) As Streaming.IFilteredStream
            ' The credentials and tweetMode arguments are ignored here, whereas Tweetinvi opens
            ' the stream with the credentials it is given.
            Return New Streaming.FilteredStream()
        End Function
    End Class

End Namespace

Namespace Tweetinvi.Core.Exceptions

    Public Interface ITwitterExceptionInfo
        ReadOnly Property Message As String
        ReadOnly Property Code As Integer
    End Interface

    Public Interface ITwitterException
        ReadOnly Property TwitterDescription As String
        ReadOnly Property WebException As WebException
        ReadOnly Property StatusCode As Integer
        ReadOnly Property TwitterExceptionInfos As ITwitterExceptionInfo()
    End Interface

End Namespace

Namespace Tweetinvi.Exceptions

    ''' <summary>The error of a call: the service's HTTP status and its error code and message.</summary>
    Public Class TwitterException
        Inherits Exception
        Implements ITwitterException

        Private Const UNAVAILABLE As String = "The Twitter service can't be reached from this computer."
        Private ReadOnly _code As Integer

        ''' <summary>The service couldn't be reached: no HTTP answer (status -1).</summary>
        Public Sub New()
            Me.New(-1, -1, UNAVAILABLE)
        End Sub

        Public Sub New(statusCode As Integer, code As Integer, message As String)
            MyBase.New(message, New WebException(message, If(statusCode < 0, WebExceptionStatus.ConnectFailure, WebExceptionStatus.ProtocolError)))
            Me.StatusCode = statusCode
            _code = code
        End Sub

        Public ReadOnly Property TwitterDescription As String Implements ITwitterException.TwitterDescription
            Get
                Return Message
            End Get
        End Property

        Public ReadOnly Property WebException As WebException Implements ITwitterException.WebException
            Get
                Return DirectCast(InnerException, WebException)
            End Get
        End Property

        Public ReadOnly Property StatusCode As Integer Implements ITwitterException.StatusCode

        Public ReadOnly Property TwitterExceptionInfos As ITwitterExceptionInfo() Implements ITwitterException.TwitterExceptionInfos
            Get
                Return New ITwitterExceptionInfo() {New ExceptionInfo With {.Message = Message, .Code = _code}}
            End Get
        End Property

        Private Class ExceptionInfo
            Implements ITwitterExceptionInfo
            Public Property Message As String Implements ITwitterExceptionInfo.Message
            Public Property Code As Integer Implements ITwitterExceptionInfo.Code
        End Class

    End Class

End Namespace
