' Stand-in for the Twitter service behind the Tweetinvi library: one account (its user details, tweets and access
' tokens) kept in the JSON file account.json in the folder named by the environment variable TWEETINVI_STANDIN_DIR.
' With no such folder or file, every call fails as a service that can't be reached. Rate limits are counted in memory.
Imports System.IO
Imports System.Reflection
Imports Newtonsoft.Json
Imports Tweetinvi.Models

Namespace Tweetinvi

    ''' <summary>The account file: what the service knows of the one account.</summary>
    Friend NotInheritable Class Account

        Friend Const FOLDER_VARIABLE As String = "TWEETINVI_STANDIN_DIR"
        Friend Shared ReadOnly Gate As New Object

        Public Property User As New UserModel
        Public Property Tweets As New List(Of TweetModel)
        Public Property AccessToken As String
        Public Property AccessTokenSecret As String

        Friend Shared ReadOnly Property FilePath As String
            Get
                Dim folder = Environment.GetEnvironmentVariable(FOLDER_VARIABLE)
                Return If(String.IsNullOrEmpty(folder), Nothing, Path.Combine(folder, "account.json"))
            End Get
        End Property

        ''' <summary>Reads the account, or Nothing (and records the error) when the service can't be reached or refuses.</summary>
        ''' <param name="limitName">The ICredentialsRateLimits property that the call counts against, if any.</param>
        ''' <param name="signedIn">Whether the call needs the account's access tokens.</param>
        Friend Shared Function Open(Optional limitName As String = Nothing, Optional signedIn As Boolean = True) As Account
            Dim a As Account
            SyncLock Gate
                Try
                    a = JsonConvert.DeserializeObject(Of Account)(File.ReadAllText(FilePath))
                Catch ex As Exception
                    a = Nothing
                End Try
            End SyncLock
            If a Is Nothing Then ExceptionHandler.Fail(New Exceptions.TwitterException()) : Return Nothing
            If a.Tweets Is Nothing Then a.Tweets = New List(Of TweetModel)
            a.User.StatusesCount = a.Tweets.Count
            For Each t In a.Tweets : t.ScreenName = a.User.ScreenName : Next
            Dim creds = Auth.Credentials
            If signedIn AndAlso (String.IsNullOrEmpty(a.AccessToken) OrElse creds Is Nothing OrElse creds.AccessToken <> a.AccessToken OrElse creds.AccessTokenSecret <> a.AccessTokenSecret) Then
                ExceptionHandler.Fail(New Exceptions.TwitterException(401, 89, "Invalid or expired token.")) : Return Nothing
            End If
            If limitName IsNot Nothing AndAlso Not RateLimits.Use(limitName) Then
                ExceptionHandler.Fail(New Exceptions.TwitterException(429, 88, "Rate limit exceeded.")) : Return Nothing
            End If
            Return a
        End Function

        Friend Sub Save()
            SyncLock Gate
                File.WriteAllText(FilePath, JsonConvert.SerializeObject(Me, Formatting.Indented))
            End SyncLock
        End Sub

    End Class

    ''' <summary>The limits of the signed-in credentials, counted down by the calls made, for 15 minutes at a time.</summary>
    Friend NotInheritable Class RateLimits

        Private Shared ReadOnly _limits As New Dictionary(Of String, EndpointRateLimit)

        Private Shared Function [Get](name As String) As EndpointRateLimit
            SyncLock _limits
                Dim l As EndpointRateLimit = Nothing
                If Not _limits.TryGetValue(name, l) Then
                    Select Case name
                        Case "StatusesUserTimelineLimit", "StatusesLookupLimit", "StatusesShowIdLimit", "UsersLookupLimit", "UsersShowIdLimit" : l = New EndpointRateLimit With {.Limit = 900}
                        Case "ApplicationRateLimitStatusLimit", "SearchTweetsLimit" : l = New EndpointRateLimit With {.Limit = 180}
                        Case "AccountVerifyCredentialsLimit", "StatusesMentionsTimelineLimit" : l = New EndpointRateLimit With {.Limit = 75}
                        Case Else : l = New EndpointRateLimit With {.Limit = 15}
                    End Select
                    _limits.Add(name, l)
                End If
                If l.ResetDateTime <= Date.Now Then l.Remaining = l.Limit : l.ResetDateTime = Date.Now.AddMinutes(15)
                Return l
            End SyncLock
        End Function

        ''' <summary>Counts one call; False once the limit is used up.</summary>
        Friend Shared Function Use(name As String) As Boolean
            Dim l = [Get](name)
            SyncLock _limits
                If l.Remaining = 0 Then Return False
                l.Remaining -= 1
                Return True
            End SyncLock
        End Function

        Friend Shared Function Current() As ICredentialsRateLimits
            Dim result As New CredentialsRateLimits
            For Each f In GetType(CredentialsRateLimits).GetFields(BindingFlags.NonPublic Or BindingFlags.Instance)
                Dim l = [Get](f.Name.Substring(1))
                f.SetValue(result, New EndpointRateLimit With {.Limit = l.Limit, .Remaining = l.Remaining, .ResetDateTime = l.ResetDateTime})
            Next
            Return result
        End Function

    End Class

End Namespace
