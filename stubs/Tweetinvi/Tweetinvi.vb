' Stand-in for the Tweetinvi library (its v4 static API), written from Twitter Delitter's calls only.
' The Twitter service can't be reached from here, so this is a plain sign-in/service stand-in: what needs no
' service (holding credentials, creating a stream object) works; every call that needs the service answers
' Nothing or False (a stream stops with an error) and sets what ExceptionHandler.GetLastException returns.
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

        ''' <summary>Records that the service couldn't be reached and returns the exception.</summary>
        Friend Shared Function ServiceUnavailable() As Exceptions.TwitterException
            Dim ex As New Exceptions.TwitterException()
            _lastException = ex
            Return ex
        End Function

    End Class

    Public NotInheritable Class Auth
        Private Sub New()
        End Sub

        ''' <summary>Holds the application's and the user's keys for later calls.</summary>
        Public Shared Property Credentials As ITwitterCredentials

        Public Shared Function SetUserCredentials(consumerKey As String, consumerSecret As String, userAccessToken As String, userAccessSecret As String) As ITwitterCredentials
            Credentials = New TwitterCredentials(consumerKey, consumerSecret, userAccessToken, userAccessSecret)
            Return Credentials
        End Function
    End Class

    Public NotInheritable Class AuthFlow
        Private Sub New()
        End Sub

        Public Shared Function InitAuthentication(appCredentials As ITwitterCredentials, Optional callbackURL As String = Nothing) As IAuthenticationContext
            ExceptionHandler.ServiceUnavailable()
            Return Nothing
        End Function

        Public Shared Function CreateCredentialsFromVerifierCode(verifierCode As String, authContext As IAuthenticationContext) As ITwitterCredentials
            ExceptionHandler.ServiceUnavailable()
            Return Nothing
        End Function
    End Class

    Public NotInheritable Class User
        Private Sub New()
        End Sub

        Public Shared Function GetAuthenticatedUser() As IAuthenticatedUser
            ExceptionHandler.ServiceUnavailable()
            Return Nothing
        End Function
    End Class

    Public NotInheritable Class Timeline
        Private Sub New()
        End Sub

        Public Shared Function GetUserTimeline(user As IUserIdentifier, parameters As Parameters.UserTimelineParameters) As IEnumerable(Of ITweet)
            ExceptionHandler.ServiceUnavailable()
            Return Nothing
        End Function
    End Class

    Public NotInheritable Class Tweet
        Private Sub New()
        End Sub

        Public Shared Function PublishTweet(text As String, Optional parameters As Object = Nothing) As ITweet
            ExceptionHandler.ServiceUnavailable()
            Return Nothing
        End Function

        Public Shared Function DestroyTweet(tweetId As Long) As Boolean
            ExceptionHandler.ServiceUnavailable()
            Return False
        End Function
    End Class

    Public NotInheritable Class RateLimit
        Private Sub New()
        End Sub

        Public Shared Function GetCurrentCredentialsRateLimits(Optional useOnlyCache As Boolean = False) As ICredentialsRateLimits
            ExceptionHandler.ServiceUnavailable()
            Return Nothing
        End Function
    End Class

    Public NotInheritable Class Stream
        Private Sub New()
        End Sub

        Public Shared Function CreateFilteredStream(Optional credentials As ITwitterCredentials = Nothing, Optional tweetMode As Object = Nothing) As Streaming.IFilteredStream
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

    ''' <summary>The error of a call that needs the Twitter service, which can't be reached from here.</summary>
    Public Class TwitterException
        Inherits Exception
        Implements ITwitterException

        Private Const UNAVAILABLE As String = "The Twitter service can't be reached from this computer."

        Public Sub New()
            MyBase.New(UNAVAILABLE, New WebException(UNAVAILABLE, WebExceptionStatus.ConnectFailure))
        End Sub

        Public ReadOnly Property TwitterDescription As String Implements ITwitterException.TwitterDescription
            Get
                Return UNAVAILABLE
            End Get
        End Property

        Public ReadOnly Property WebException As WebException Implements ITwitterException.WebException
            Get
                Return DirectCast(InnerException, WebException)
            End Get
        End Property

        ''' <summary>-1: no HTTP answer was had.</summary>
        Public ReadOnly Property StatusCode As Integer Implements ITwitterException.StatusCode
            Get
                Return -1
            End Get
        End Property

        Public ReadOnly Property TwitterExceptionInfos As ITwitterExceptionInfo() Implements ITwitterException.TwitterExceptionInfos
            Get
                Return New ITwitterExceptionInfo() {New ExceptionInfo With {.Message = UNAVAILABLE, .Code = -1}}
            End Get
        End Property

        Private Class ExceptionInfo
            Implements ITwitterExceptionInfo
            Public Property Message As String Implements ITwitterExceptionInfo.Message
            Public Property Code As Integer Implements ITwitterExceptionInfo.Code
        End Class

    End Class

End Namespace
