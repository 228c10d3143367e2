' Stand-in for the Tweetinvi library: its model, parameter, streaming and event types, written from Twitter
' Delitter's calls only (see Tweetinvi.vb). The filtered stream can't reach the service: starting it stops it
' again with the service's error.
Namespace Tweetinvi.Models

    Public Enum StreamState
        [Stop]
        Running
    End Enum

    Public Interface ITwitterCredentials
        ReadOnly Property ConsumerKey As String
        ReadOnly Property ConsumerSecret As String
        ReadOnly Property AccessToken As String
        ReadOnly Property AccessTokenSecret As String
    End Interface

    Public Class TwitterCredentials
        Implements ITwitterCredentials

        Public Sub New(consumerKey As String, consumerSecret As String, Optional accessToken As String = Nothing, Optional accessTokenSecret As String = Nothing)
            Me.ConsumerKey = consumerKey
            Me.ConsumerSecret = consumerSecret
            Me.AccessToken = accessToken
            Me.AccessTokenSecret = accessTokenSecret
        End Sub

        Public ReadOnly Property ConsumerKey As String Implements ITwitterCredentials.ConsumerKey
        Public ReadOnly Property ConsumerSecret As String Implements ITwitterCredentials.ConsumerSecret
        Public ReadOnly Property AccessToken As String Implements ITwitterCredentials.AccessToken
        Public ReadOnly Property AccessTokenSecret As String Implements ITwitterCredentials.AccessTokenSecret
    End Class

    Public Interface IAuthenticationContext
        ReadOnly Property AuthorizationURL As String
    End Interface

    Public Interface IUserIdentifier
        ReadOnly Property ScreenName As String
    End Interface

    Public Interface IUser
        Inherits IUserIdentifier
        ReadOnly Property UserIdentifier As IUserIdentifier
        ReadOnly Property Name As String
        ReadOnly Property CreatedAt As Date
        ReadOnly Property Location As String
        ReadOnly Property ProfileLinkColor As String
        ReadOnly Property StatusesCount As Integer
        ReadOnly Property FollowersCount As Integer
        ReadOnly Property FriendsCount As Integer
        ReadOnly Property ListedCount As Integer
    End Interface

    Public Interface IAuthenticatedUser
        Inherits IUser
    End Interface

    Public Interface ITweet
        ReadOnly Property Id As Long
        ReadOnly Property IdStr As String
        ReadOnly Property Url As String
        ReadOnly Property FullText As String
        ReadOnly Property CreatedAt As Date
        ReadOnly Property Source As String
        ReadOnly Property FavoriteCount As Integer
        ReadOnly Property RetweetCount As Integer
        ReadOnly Property InReplyToStatusId As Long?
        ReadOnly Property InReplyToStatusIdStr As String
        ReadOnly Property InReplyToUserId As Long?
        ReadOnly Property IsRetweet As Boolean
        ReadOnly Property Truncated As Boolean
    End Interface

    Public Interface IEndpointRateLimit
        ReadOnly Property Remaining As Integer
        ReadOnly Property Limit As Integer
        ReadOnly Property ResetDateTime As Date
    End Interface

    Public Interface ICredentialsRateLimits
        ReadOnly Property AccountLoginVerificationEnrollmentLimit As IEndpointRateLimit
        ReadOnly Property AccountSettingsLimit As IEndpointRateLimit
        ReadOnly Property AccountUpdateProfileLimit As IEndpointRateLimit
        ReadOnly Property AccountVerifyCredentialsLimit As IEndpointRateLimit
        ReadOnly Property ApplicationRateLimitStatusLimit As IEndpointRateLimit
        ReadOnly Property BlocksIdsLimit As IEndpointRateLimit
        ReadOnly Property BlocksListLimit As IEndpointRateLimit
        ReadOnly Property BusinessExperienceKeywordLimit As IEndpointRateLimit
        ReadOnly Property CollectionsEntriesLimit As IEndpointRateLimit
        ReadOnly Property CollectionsListLimit As IEndpointRateLimit
        ReadOnly Property CollectionsShowLimit As IEndpointRateLimit
        ReadOnly Property ContactsAddressBookLimit As IEndpointRateLimit
        ReadOnly Property ContactsDeleteStatusLimit As IEndpointRateLimit
        ReadOnly Property ContactsUpdatedByLimit As IEndpointRateLimit
        ReadOnly Property ContactsUsersAndUploadedByLimit As IEndpointRateLimit
        ReadOnly Property ContactsUsersLimit As IEndpointRateLimit
        ReadOnly Property DeviceTokenLimit As IEndpointRateLimit
        ReadOnly Property DirectMessagesListLimit As IEndpointRateLimit
        ReadOnly Property DirectMessagesShowLimit As IEndpointRateLimit
        ReadOnly Property FavoritesListLimit As IEndpointRateLimit
        ReadOnly Property FeedbackEventsLimit As IEndpointRateLimit
        ReadOnly Property FeedbackShowLimit As IEndpointRateLimit
        ReadOnly Property FollowersIdsLimit As IEndpointRateLimit
        ReadOnly Property FollowersListLimit As IEndpointRateLimit
        ReadOnly Property FriendsFollowingIdsLimit As IEndpointRateLimit
        ReadOnly Property FriendsFollowingListLimit As IEndpointRateLimit
        ReadOnly Property FriendsIdsLimit As IEndpointRateLimit
        ReadOnly Property FriendsListLimit As IEndpointRateLimit
        ReadOnly Property FriendshipsIncomingLimit As IEndpointRateLimit
        ReadOnly Property FriendshipsListLimit As IEndpointRateLimit
        ReadOnly Property FriendshipsLookupLimit As IEndpointRateLimit
        ReadOnly Property FriendshipsNoRetweetsIdsLimit As IEndpointRateLimit
        ReadOnly Property FriendshipsOutgoingLimit As IEndpointRateLimit
        ReadOnly Property FriendshipsShowLimit As IEndpointRateLimit
        ReadOnly Property GeoGetPlaceFromIdLimit As IEndpointRateLimit
        ReadOnly Property GeoReverseGeoCodeLimit As IEndpointRateLimit
        ReadOnly Property GeoSearchLimit As IEndpointRateLimit
        ReadOnly Property GeoSimilarPlacesLimit As IEndpointRateLimit
        ReadOnly Property HelpConfigurationLimit As IEndpointRateLimit
        ReadOnly Property HelpLanguagesLimit As IEndpointRateLimit
        ReadOnly Property HelpPrivacyLimit As IEndpointRateLimit
        ReadOnly Property HelpSettingsLimit As IEndpointRateLimit
        ReadOnly Property HelpTosLimit As IEndpointRateLimit
        ReadOnly Property ListsListLimit As IEndpointRateLimit
        ReadOnly Property ListsMembersLimit As IEndpointRateLimit
        ReadOnly Property ListsMembersShowLimit As IEndpointRateLimit
        ReadOnly Property ListsMembershipsLimit As IEndpointRateLimit
        ReadOnly Property ListsOwnershipsLimit As IEndpointRateLimit
        ReadOnly Property ListsShowLimit As IEndpointRateLimit
        ReadOnly Property ListsStatusesLimit As IEndpointRateLimit
        ReadOnly Property ListsSubscribersLimit As IEndpointRateLimit
        ReadOnly Property ListsSubscribersShowLimit As IEndpointRateLimit
        ReadOnly Property ListsSubscriptionsLimit As IEndpointRateLimit
        ReadOnly Property MediaUploadLimit As IEndpointRateLimit
        ReadOnly Property MomentsPermissions As IEndpointRateLimit
        ReadOnly Property MutesUserIds As IEndpointRateLimit
        ReadOnly Property MutesUserList As IEndpointRateLimit
        ReadOnly Property SavedSearchDestroyLimit As IEndpointRateLimit
        ReadOnly Property SavedSearchesListLimit As IEndpointRateLimit
        ReadOnly Property SavedSearchesShowIdLimit As IEndpointRateLimit
        ReadOnly Property SearchTweetsLimit As IEndpointRateLimit
        ReadOnly Property StatusesFriendsLimit As IEndpointRateLimit
        ReadOnly Property StatusesHomeTimelineLimit As IEndpointRateLimit
        ReadOnly Property StatusesLookupLimit As IEndpointRateLimit
        ReadOnly Property StatusesMentionsTimelineLimit As IEndpointRateLimit
        ReadOnly Property StatusesOembedLimit As IEndpointRateLimit
        ReadOnly Property StatusesRetweetersIdsLimit As IEndpointRateLimit
        ReadOnly Property StatusesRetweetsIdLimit As IEndpointRateLimit
        ReadOnly Property StatusesRetweetsOfMeLimit As IEndpointRateLimit
        ReadOnly Property StatusesShowIdLimit As IEndpointRateLimit
        ReadOnly Property StatusesUserTimelineLimit As IEndpointRateLimit
        ReadOnly Property TrendsAvailableLimit As IEndpointRateLimit
        ReadOnly Property TrendsClosestLimit As IEndpointRateLimit
        ReadOnly Property TrendsPlaceLimit As IEndpointRateLimit
        ReadOnly Property TweetPromptsReportInteractionLimit As IEndpointRateLimit
        ReadOnly Property TweetPromptsShowLimit As IEndpointRateLimit
        ReadOnly Property UsersDerivedInfoLimit As IEndpointRateLimit
        ReadOnly Property UsersLookupLimit As IEndpointRateLimit
        ReadOnly Property UsersProfileBannerLimit As IEndpointRateLimit
        ReadOnly Property UsersReportSpamLimit As IEndpointRateLimit
        ReadOnly Property UsersSearchLimit As IEndpointRateLimit
        ReadOnly Property UsersShowIdLimit As IEndpointRateLimit
        ReadOnly Property UsersSuggestionsLimit As IEndpointRateLimit
        ReadOnly Property UsersSuggestionsSlugLimit As IEndpointRateLimit
        ReadOnly Property UsersSuggestionsSlugMembersLimit As IEndpointRateLimit
    End Interface

End Namespace

Namespace Tweetinvi.Parameters

    Public Class UserTimelineParameters
        Public Property IncludeContributorDetails As Boolean
        Public Property IncludeEntities As Boolean
        Public Property MaximumNumberOfTweetsToRetrieve As Integer = 40
        Public Property SinceId As Long
    End Class

End Namespace

Namespace Tweetinvi.Events

    Public Class StreamExceptionEventArgs
        Inherits EventArgs
        Public Sub New(exception As Exception)
            Me.Exception = exception
        End Sub
        Public ReadOnly Property Exception As Exception
    End Class

    Public Class MatchedTweetReceivedEventArgs
        Inherits EventArgs
        Public Sub New(tweet As Models.ITweet)
            Me.Tweet = tweet
        End Sub
        Public ReadOnly Property Tweet As Models.ITweet
    End Class

    Public Class TweetDeletedEventArgs
        Inherits EventArgs
        Public Sub New(tweetId As Long)
            Me.TweetId = tweetId
        End Sub
        Public ReadOnly Property TweetId As Long
    End Class

End Namespace

Namespace Tweetinvi.Streaming

    Public Enum MatchOn
        Follower = 1
    End Enum

    Public Interface IFilteredStream
        ReadOnly Property StreamState As Models.StreamState
        Property MatchOn As MatchOn
        Sub AddFollow(user As Models.IUserIdentifier, Optional userPublishedTweet As Action(Of Models.ITweet) = Nothing)
        Function StartStreamMatchingAnyConditionAsync() As Task
        Sub ResumeStream()
        Sub StopStream()
        Event StreamStarted As EventHandler
        Event StreamPaused As EventHandler
        Event StreamResumed As EventHandler
        Event StreamStopped As EventHandler(Of Events.StreamExceptionEventArgs)
        Event MatchingTweetReceived As EventHandler(Of Events.MatchedTweetReceivedEventArgs)
        Event TweetDeleted As EventHandler(Of Events.TweetDeletedEventArgs)
    End Interface

    ''' <summary>A filtered stream whose start fails: the service can't be reached, so it stops with that error.</summary>
    Friend Class FilteredStream
        Implements IFilteredStream

        Private ReadOnly _follows As New List(Of Models.IUserIdentifier)

        Public ReadOnly Property StreamState As Models.StreamState = Models.StreamState.Stop Implements IFilteredStream.StreamState
        Public Property MatchOn As MatchOn Implements IFilteredStream.MatchOn

        Public Event StreamStarted As EventHandler Implements IFilteredStream.StreamStarted
        Public Event StreamPaused As EventHandler Implements IFilteredStream.StreamPaused
        Public Event StreamResumed As EventHandler Implements IFilteredStream.StreamResumed
        Public Event StreamStopped As EventHandler(Of Events.StreamExceptionEventArgs) Implements IFilteredStream.StreamStopped
        Public Event MatchingTweetReceived As EventHandler(Of Events.MatchedTweetReceivedEventArgs) Implements IFilteredStream.MatchingTweetReceived
        Public Event TweetDeleted As EventHandler(Of Events.TweetDeletedEventArgs) Implements IFilteredStream.TweetDeleted

        Public Sub AddFollow(user As Models.IUserIdentifier, Optional userPublishedTweet As Action(Of Models.ITweet) = Nothing) Implements IFilteredStream.AddFollow
            If user IsNot Nothing Then _follows.Add(user)
        End Sub

        Public Function StartStreamMatchingAnyConditionAsync() As Task Implements IFilteredStream.StartStreamMatchingAnyConditionAsync
            RaiseEvent StreamStopped(Me, New Events.StreamExceptionEventArgs(ExceptionHandler.ServiceUnavailable().WebException))
            Return Task.FromResult(0)
        End Function

        Public Sub ResumeStream() Implements IFilteredStream.ResumeStream
            StartStreamMatchingAnyConditionAsync()
        End Sub

        Public Sub StopStream() Implements IFilteredStream.StopStream
        End Sub

    End Class

End Namespace
