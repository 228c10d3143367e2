' Stand-in for the Tweetinvi library: its model, parameter, streaming and event types, written from Twitter
' Delitter's calls only (see Tweetinvi.vb). The models of the account file (Account.vb) implement them; the filtered
' stream watches that file and reports the tweets published on it and destroyed from it while it runs.
Imports Newtonsoft.Json

Namespace Tweetinvi.Models

    ''' <summary>
    ''' Has no Pause value, unlike the Tweetinvi enum, since this stream never pauses.
    ''' </summary>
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

    ''' <summary>The account's user (account file: User).</summary>
    Friend Class UserModel
        Implements IAuthenticatedUser
        Public Property ScreenName As String = "" Implements IUserIdentifier.ScreenName
        Public Property Name As String = "" Implements IUser.Name
        Public Property CreatedAt As Date Implements IUser.CreatedAt
        Public Property Location As String = "" Implements IUser.Location
        Public Property ProfileLinkColor As String = "1DA1F2" Implements IUser.ProfileLinkColor
        Public Property FollowersCount As Integer Implements IUser.FollowersCount
        Public Property FriendsCount As Integer Implements IUser.FriendsCount
        Public Property ListedCount As Integer Implements IUser.ListedCount
        ''' <summary>
        ''' Not stored in the account file; Account.Open sets it to the number of tweets in the file
        ''' instead of a count reported by the service.
        ''' </summary>
        <JsonIgnore> Public Property StatusesCount As Integer Implements IUser.StatusesCount
        <JsonIgnore> Public ReadOnly Property UserIdentifier As IUserIdentifier Implements IUser.UserIdentifier
            Get
                Return Me
            End Get
        End Property
    End Class

    ''' <summary>One of the account's tweets (account file: Tweets).</summary>
    Friend Class TweetModel
        Implements ITweet
        Public Property Id As Long Implements ITweet.Id
        Public Property FullText As String = "" Implements ITweet.FullText
        Public Property CreatedAt As Date Implements ITweet.CreatedAt
        Public Property Source As String = "" Implements ITweet.Source
        Public Property FavoriteCount As Integer Implements ITweet.FavoriteCount
        Public Property RetweetCount As Integer Implements ITweet.RetweetCount
        Public Property InReplyToStatusId As Long? Implements ITweet.InReplyToStatusId
        Public Property InReplyToUserId As Long? Implements ITweet.InReplyToUserId
        Public Property IsRetweet As Boolean Implements ITweet.IsRetweet
        <JsonIgnore> Friend Property ScreenName As String
        ''' <summary>
        ''' Never set, so always False; the library reports whether the service cut the text short.
        ''' </summary>
        <JsonIgnore> Public ReadOnly Property Truncated As Boolean Implements ITweet.Truncated
        <JsonIgnore> Public ReadOnly Property IdStr As String Implements ITweet.IdStr
            Get
                Return Id.ToString(Globalization.CultureInfo.InvariantCulture)
            End Get
        End Property
        <JsonIgnore> Public ReadOnly Property InReplyToStatusIdStr As String Implements ITweet.InReplyToStatusIdStr
            Get
                Return InReplyToStatusId?.ToString(Globalization.CultureInfo.InvariantCulture)
            End Get
        End Property
        <JsonIgnore> Public ReadOnly Property Url As String Implements ITweet.Url
            Get
                Return $"https://twitter.com/{ScreenName}/status/{IdStr}"
            End Get
        End Property
    End Class

    Friend Class EndpointRateLimit
        Implements IEndpointRateLimit
        Public Property Remaining As Integer Implements IEndpointRateLimit.Remaining
        Public Property Limit As Integer Implements IEndpointRateLimit.Limit
        Public Property ResetDateTime As Date Implements IEndpointRateLimit.ResetDateTime
    End Class

    ''' <summary>Filled field by field by RateLimits.Current.</summary>
    Friend Class CredentialsRateLimits
        Implements ICredentialsRateLimits
        Public ReadOnly Property AccountLoginVerificationEnrollmentLimit As IEndpointRateLimit Implements ICredentialsRateLimits.AccountLoginVerificationEnrollmentLimit
        Public ReadOnly Property AccountSettingsLimit As IEndpointRateLimit Implements ICredentialsRateLimits.AccountSettingsLimit
        Public ReadOnly Property AccountUpdateProfileLimit As IEndpointRateLimit Implements ICredentialsRateLimits.AccountUpdateProfileLimit
        Public ReadOnly Property AccountVerifyCredentialsLimit As IEndpointRateLimit Implements ICredentialsRateLimits.AccountVerifyCredentialsLimit
        Public ReadOnly Property ApplicationRateLimitStatusLimit As IEndpointRateLimit Implements ICredentialsRateLimits.ApplicationRateLimitStatusLimit
        Public ReadOnly Property BlocksIdsLimit As IEndpointRateLimit Implements ICredentialsRateLimits.BlocksIdsLimit
        Public ReadOnly Property BlocksListLimit As IEndpointRateLimit Implements ICredentialsRateLimits.BlocksListLimit
        Public ReadOnly Property BusinessExperienceKeywordLimit As IEndpointRateLimit Implements ICredentialsRateLimits.BusinessExperienceKeywordLimit
        Public ReadOnly Property CollectionsEntriesLimit As IEndpointRateLimit Implements ICredentialsRateLimits.CollectionsEntriesLimit
        Public ReadOnly Property CollectionsListLimit As IEndpointRateLimit Implements ICredentialsRateLimits.CollectionsListLimit
        Public ReadOnly Property CollectionsShowLimit As IEndpointRateLimit Implements ICredentialsRateLimits.CollectionsShowLimit
        Public ReadOnly Property ContactsAddressBookLimit As IEndpointRateLimit Implements ICredentialsRateLimits.ContactsAddressBookLimit
        Public ReadOnly Property ContactsDeleteStatusLimit As IEndpointRateLimit Implements ICredentialsRateLimits.ContactsDeleteStatusLimit
        Public ReadOnly Property ContactsUpdatedByLimit As IEndpointRateLimit Implements ICredentialsRateLimits.ContactsUpdatedByLimit
        Public ReadOnly Property ContactsUsersAndUploadedByLimit As IEndpointRateLimit Implements ICredentialsRateLimits.ContactsUsersAndUploadedByLimit
        Public ReadOnly Property ContactsUsersLimit As IEndpointRateLimit Implements ICredentialsRateLimits.ContactsUsersLimit
        Public ReadOnly Property DeviceTokenLimit As IEndpointRateLimit Implements ICredentialsRateLimits.DeviceTokenLimit
        Public ReadOnly Property DirectMessagesListLimit As IEndpointRateLimit Implements ICredentialsRateLimits.DirectMessagesListLimit
        Public ReadOnly Property DirectMessagesShowLimit As IEndpointRateLimit Implements ICredentialsRateLimits.DirectMessagesShowLimit
        Public ReadOnly Property FavoritesListLimit As IEndpointRateLimit Implements ICredentialsRateLimits.FavoritesListLimit
        Public ReadOnly Property FeedbackEventsLimit As IEndpointRateLimit Implements ICredentialsRateLimits.FeedbackEventsLimit
        Public ReadOnly Property FeedbackShowLimit As IEndpointRateLimit Implements ICredentialsRateLimits.FeedbackShowLimit
        Public ReadOnly Property FollowersIdsLimit As IEndpointRateLimit Implements ICredentialsRateLimits.FollowersIdsLimit
        Public ReadOnly Property FollowersListLimit As IEndpointRateLimit Implements ICredentialsRateLimits.FollowersListLimit
        Public ReadOnly Property FriendsFollowingIdsLimit As IEndpointRateLimit Implements ICredentialsRateLimits.FriendsFollowingIdsLimit
        Public ReadOnly Property FriendsFollowingListLimit As IEndpointRateLimit Implements ICredentialsRateLimits.FriendsFollowingListLimit
        Public ReadOnly Property FriendsIdsLimit As IEndpointRateLimit Implements ICredentialsRateLimits.FriendsIdsLimit
        Public ReadOnly Property FriendsListLimit As IEndpointRateLimit Implements ICredentialsRateLimits.FriendsListLimit
        Public ReadOnly Property FriendshipsIncomingLimit As IEndpointRateLimit Implements ICredentialsRateLimits.FriendshipsIncomingLimit
        Public ReadOnly Property FriendshipsListLimit As IEndpointRateLimit Implements ICredentialsRateLimits.FriendshipsListLimit
        Public ReadOnly Property FriendshipsLookupLimit As IEndpointRateLimit Implements ICredentialsRateLimits.FriendshipsLookupLimit
        Public ReadOnly Property FriendshipsNoRetweetsIdsLimit As IEndpointRateLimit Implements ICredentialsRateLimits.FriendshipsNoRetweetsIdsLimit
        Public ReadOnly Property FriendshipsOutgoingLimit As IEndpointRateLimit Implements ICredentialsRateLimits.FriendshipsOutgoingLimit
        Public ReadOnly Property FriendshipsShowLimit As IEndpointRateLimit Implements ICredentialsRateLimits.FriendshipsShowLimit
        Public ReadOnly Property GeoGetPlaceFromIdLimit As IEndpointRateLimit Implements ICredentialsRateLimits.GeoGetPlaceFromIdLimit
        Public ReadOnly Property GeoReverseGeoCodeLimit As IEndpointRateLimit Implements ICredentialsRateLimits.GeoReverseGeoCodeLimit
        Public ReadOnly Property GeoSearchLimit As IEndpointRateLimit Implements ICredentialsRateLimits.GeoSearchLimit
        Public ReadOnly Property GeoSimilarPlacesLimit As IEndpointRateLimit Implements ICredentialsRateLimits.GeoSimilarPlacesLimit
        Public ReadOnly Property HelpConfigurationLimit As IEndpointRateLimit Implements ICredentialsRateLimits.HelpConfigurationLimit
        Public ReadOnly Property HelpLanguagesLimit As IEndpointRateLimit Implements ICredentialsRateLimits.HelpLanguagesLimit
        Public ReadOnly Property HelpPrivacyLimit As IEndpointRateLimit Implements ICredentialsRateLimits.HelpPrivacyLimit
        Public ReadOnly Property HelpSettingsLimit As IEndpointRateLimit Implements ICredentialsRateLimits.HelpSettingsLimit
        Public ReadOnly Property HelpTosLimit As IEndpointRateLimit Implements ICredentialsRateLimits.HelpTosLimit
        Public ReadOnly Property ListsListLimit As IEndpointRateLimit Implements ICredentialsRateLimits.ListsListLimit
        Public ReadOnly Property ListsMembersLimit As IEndpointRateLimit Implements ICredentialsRateLimits.ListsMembersLimit
        Public ReadOnly Property ListsMembersShowLimit As IEndpointRateLimit Implements ICredentialsRateLimits.ListsMembersShowLimit
        Public ReadOnly Property ListsMembershipsLimit As IEndpointRateLimit Implements ICredentialsRateLimits.ListsMembershipsLimit
        Public ReadOnly Property ListsOwnershipsLimit As IEndpointRateLimit Implements ICredentialsRateLimits.ListsOwnershipsLimit
        Public ReadOnly Property ListsShowLimit As IEndpointRateLimit Implements ICredentialsRateLimits.ListsShowLimit
        Public ReadOnly Property ListsStatusesLimit As IEndpointRateLimit Implements ICredentialsRateLimits.ListsStatusesLimit
        Public ReadOnly Property ListsSubscribersLimit As IEndpointRateLimit Implements ICredentialsRateLimits.ListsSubscribersLimit
        Public ReadOnly Property ListsSubscribersShowLimit As IEndpointRateLimit Implements ICredentialsRateLimits.ListsSubscribersShowLimit
        Public ReadOnly Property ListsSubscriptionsLimit As IEndpointRateLimit Implements ICredentialsRateLimits.ListsSubscriptionsLimit
        Public ReadOnly Property MediaUploadLimit As IEndpointRateLimit Implements ICredentialsRateLimits.MediaUploadLimit
        Public ReadOnly Property MomentsPermissions As IEndpointRateLimit Implements ICredentialsRateLimits.MomentsPermissions
        Public ReadOnly Property MutesUserIds As IEndpointRateLimit Implements ICredentialsRateLimits.MutesUserIds
        Public ReadOnly Property MutesUserList As IEndpointRateLimit Implements ICredentialsRateLimits.MutesUserList
        Public ReadOnly Property SavedSearchDestroyLimit As IEndpointRateLimit Implements ICredentialsRateLimits.SavedSearchDestroyLimit
        Public ReadOnly Property SavedSearchesListLimit As IEndpointRateLimit Implements ICredentialsRateLimits.SavedSearchesListLimit
        Public ReadOnly Property SavedSearchesShowIdLimit As IEndpointRateLimit Implements ICredentialsRateLimits.SavedSearchesShowIdLimit
        Public ReadOnly Property SearchTweetsLimit As IEndpointRateLimit Implements ICredentialsRateLimits.SearchTweetsLimit
        Public ReadOnly Property StatusesFriendsLimit As IEndpointRateLimit Implements ICredentialsRateLimits.StatusesFriendsLimit
        Public ReadOnly Property StatusesHomeTimelineLimit As IEndpointRateLimit Implements ICredentialsRateLimits.StatusesHomeTimelineLimit
        Public ReadOnly Property StatusesLookupLimit As IEndpointRateLimit Implements ICredentialsRateLimits.StatusesLookupLimit
        Public ReadOnly Property StatusesMentionsTimelineLimit As IEndpointRateLimit Implements ICredentialsRateLimits.StatusesMentionsTimelineLimit
        Public ReadOnly Property StatusesOembedLimit As IEndpointRateLimit Implements ICredentialsRateLimits.StatusesOembedLimit
        Public ReadOnly Property StatusesRetweetersIdsLimit As IEndpointRateLimit Implements ICredentialsRateLimits.StatusesRetweetersIdsLimit
        Public ReadOnly Property StatusesRetweetsIdLimit As IEndpointRateLimit Implements ICredentialsRateLimits.StatusesRetweetsIdLimit
        Public ReadOnly Property StatusesRetweetsOfMeLimit As IEndpointRateLimit Implements ICredentialsRateLimits.StatusesRetweetsOfMeLimit
        Public ReadOnly Property StatusesShowIdLimit As IEndpointRateLimit Implements ICredentialsRateLimits.StatusesShowIdLimit
        Public ReadOnly Property StatusesUserTimelineLimit As IEndpointRateLimit Implements ICredentialsRateLimits.StatusesUserTimelineLimit
        Public ReadOnly Property TrendsAvailableLimit As IEndpointRateLimit Implements ICredentialsRateLimits.TrendsAvailableLimit
        Public ReadOnly Property TrendsClosestLimit As IEndpointRateLimit Implements ICredentialsRateLimits.TrendsClosestLimit
        Public ReadOnly Property TrendsPlaceLimit As IEndpointRateLimit Implements ICredentialsRateLimits.TrendsPlaceLimit
        Public ReadOnly Property TweetPromptsReportInteractionLimit As IEndpointRateLimit Implements ICredentialsRateLimits.TweetPromptsReportInteractionLimit
        Public ReadOnly Property TweetPromptsShowLimit As IEndpointRateLimit Implements ICredentialsRateLimits.TweetPromptsShowLimit
        Public ReadOnly Property UsersDerivedInfoLimit As IEndpointRateLimit Implements ICredentialsRateLimits.UsersDerivedInfoLimit
        Public ReadOnly Property UsersLookupLimit As IEndpointRateLimit Implements ICredentialsRateLimits.UsersLookupLimit
        Public ReadOnly Property UsersProfileBannerLimit As IEndpointRateLimit Implements ICredentialsRateLimits.UsersProfileBannerLimit
        Public ReadOnly Property UsersReportSpamLimit As IEndpointRateLimit Implements ICredentialsRateLimits.UsersReportSpamLimit
        Public ReadOnly Property UsersSearchLimit As IEndpointRateLimit Implements ICredentialsRateLimits.UsersSearchLimit
        Public ReadOnly Property UsersShowIdLimit As IEndpointRateLimit Implements ICredentialsRateLimits.UsersShowIdLimit
        Public ReadOnly Property UsersSuggestionsLimit As IEndpointRateLimit Implements ICredentialsRateLimits.UsersSuggestionsLimit
        Public ReadOnly Property UsersSuggestionsSlugLimit As IEndpointRateLimit Implements ICredentialsRateLimits.UsersSuggestionsSlugLimit
        Public ReadOnly Property UsersSuggestionsSlugMembersLimit As IEndpointRateLimit Implements ICredentialsRateLimits.UsersSuggestionsSlugMembersLimit
    End Class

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

    ''' <summary>
    ''' Holds only Follower; the library's enum has other matching modes as well.
    ''' </summary>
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

    ''' <summary>Watches the account file while it runs: tweets that appear in it are received, tweets that leave it deleted.</summary>
    Friend Class FilteredStream
        Implements IFilteredStream

        Private ReadOnly _follows As New List(Of Models.IUserIdentifier)
        Private _stop As Threading.CancellationTokenSource

        Public ReadOnly Property StreamState As Models.StreamState = Models.StreamState.Stop Implements IFilteredStream.StreamState
        ''' <summary>
        ''' Stored but never read: the stream matches on the followed account whatever this holds.
        ''' </summary>
        Public Property MatchOn As MatchOn Implements IFilteredStream.MatchOn

        Public Event StreamStarted As EventHandler Implements IFilteredStream.StreamStarted
        ''' <summary>
        ''' Never raised, as nothing here pauses the stream.
        ''' </summary>
        Public Event StreamPaused As EventHandler Implements IFilteredStream.StreamPaused
        Public Event StreamResumed As EventHandler Implements IFilteredStream.StreamResumed
        Public Event StreamStopped As EventHandler(Of Events.StreamExceptionEventArgs) Implements IFilteredStream.StreamStopped
        Public Event MatchingTweetReceived As EventHandler(Of Events.MatchedTweetReceivedEventArgs) Implements IFilteredStream.MatchingTweetReceived
        Public Event TweetDeleted As EventHandler(Of Events.TweetDeletedEventArgs) Implements IFilteredStream.TweetDeleted

        ''' <summary>
        ''' The callback is ignored, unlike the library, which calls it for that user's tweets;
        ''' matches come only through MatchingTweetReceived, and only a user whose screen name
        ''' equals the account's own has any effect.
        ''' </summary>
        Public Sub AddFollow(user As Models.IUserIdentifier, Optional userPublishedTweet As Action(Of Models.ITweet) = Nothing) Implements IFilteredStream.AddFollow
            If user IsNot Nothing Then _follows.Add(user)
        End Sub

        ''' <summary>Runs until StopStream or until the account can't be read; the task ends with the stream.</summary>
        Public Function StartStreamMatchingAnyConditionAsync() As Task Implements IFilteredStream.StartStreamMatchingAnyConditionAsync
            If _StreamState = Models.StreamState.Running Then Return Task.FromResult(0)
            Dim a = Account.Open()
            If a Is Nothing Then
                RaiseEvent StreamStopped(Me, New Events.StreamExceptionEventArgs(DirectCast(ExceptionHandler.GetLastException(), Exception)))
                Return Task.FromResult(0)
            End If
            Dim cancel As New Threading.CancellationTokenSource
            _stop = cancel
            _StreamState = Models.StreamState.Running
            RaiseEvent StreamStarted(Me, EventArgs.Empty)
            Return Task.Run(Sub() Watch(a, cancel.Token))
        End Function

        ''' <summary>
        ''' Polls the account file every 250 ms instead of holding a connection to the service, and
        ''' raises every event on this worker thread.
        ''' </summary>
        Private Sub Watch(a As Account, cancel As Threading.CancellationToken)
            Dim followed = _follows.Any(Function(f) String.Equals(f.ScreenName, a.User.ScreenName, StringComparison.OrdinalIgnoreCase))
            Dim known = a.Tweets.ToDictionary(Function(t) t.Id)
            Dim err As Exception = Nothing
            Do Until cancel.WaitHandle.WaitOne(250)
                a = Account.Open()
                If a Is Nothing Then err = DirectCast(ExceptionHandler.GetLastException(), Exception) : Exit Do
                Dim current = a.Tweets.ToDictionary(Function(t) t.Id)
                ' With known ids 1 and 2 and the file now holding 2, 3 and 4, tweet 3 then tweet 4
                ' is received and 1 is deleted; new tweets are reported only if the account's own
                ' screen name was followed, deletions always.
                For Each t In current.Values.Where(Function(x) followed AndAlso Not known.ContainsKey(x.Id)).OrderBy(Function(x) x.Id)
                    RaiseEvent MatchingTweetReceived(Me, New Events.MatchedTweetReceivedEventArgs(t))
                Next
                For Each id In known.Keys.Where(Function(x) Not current.ContainsKey(x))
                    RaiseEvent TweetDeleted(Me, New Events.TweetDeletedEventArgs(id))
                Next
                known = current
            Loop
            _StreamState = Models.StreamState.Stop
            RaiseEvent StreamStopped(Me, New Events.StreamExceptionEventArgs(err))
        End Sub

        ''' <summary>
        ''' Restarts rather than resumes: the file is read afresh, so tweets published or removed
        ''' while stopped are never reported, and while running it does nothing.
        ''' </summary>
        Public Sub ResumeStream() Implements IFilteredStream.ResumeStream
            StartStreamMatchingAnyConditionAsync()
        End Sub

        Public Sub StopStream() Implements IFilteredStream.StopStream
            _stop?.Cancel()
        End Sub

    End Class

End Namespace
