Imports System.Globalization
Imports System.Xml.Serialization
Imports Newtonsoft.Json

Namespace Types

    ''' <summary>
    ''' One tweet of the archive, saved in Tweets.json. Score, MatchedRules and Status belong to the current
    ''' session (a Tweet Score run, a deletion run) and are not saved.
    ''' </summary>
    <XmlType("TD.Types.Tweet")> Public Class Tweet

        Public Sub New()
        End Sub

        ''' <summary>A tweet fetched from the Twitter service.</summary>
        Public Sub New(tweet As Tweetinvi.Models.ITweet)
            TweetId = tweet.Id
            Text = tweet.FullText
            TimeStamp = tweet.CreatedAt
            TimeStampRaw = tweet.CreatedAt.ToString("ddd MMM dd HH:mm:ss zzzz yyyy", CultureInfo.InvariantCulture)
            Source = tweet.Source
            FavouriteCount = tweet.FavoriteCount
            RetweetCount = tweet.RetweetCount
            ReplyToStatusId = tweet.InReplyToStatusId.GetValueOrDefault()
            ReplyToStatusIdRaw = tweet.InReplyToStatusIdStr
            ReplyToUserId = tweet.InReplyToUserId.GetValueOrDefault()
            IsRetweeted = tweet.IsRetweet
            IsTruncated = tweet.Truncated
        End Sub

        Public Property Index As Integer
        Public Property TweetId As Long
        Public Property Text As String = ""
        Public Property Source As String = ""
        Public Property Language As String
        Public Property TimeStamp As Date
        Public Property TimeStampRaw As String
        Public Property ReplyCount As Integer
        Public Property RetweetCount As Integer
        Public Property FavouriteCount As Integer
        Public Property ReplyToStatusId As Long
        Public Property ReplyToStatusIdRaw As String
        Public Property ReplyToUserId As Long
        Public Property RetweetedStatusId As Long
        Public Property RetweetedStatusUserId As Long
        Public Property RetweetedStatusTimeStamp As Date?
        Public Property ExpandedUrls As String()
        Public Property IsTruncated As Boolean
        Public Property IsRetweeted As Boolean
        Public Property InDeletionQueue As Boolean
        Public Property Entities As New Entities

        <JsonIgnore> Public Property Score As Integer
        <JsonIgnore> Public Property MatchedRules As List(Of Rules.BaseRule)
        <JsonIgnore> Public Property Status As String = ""

        ''' <summary>The main list's Replies column: "Yes" when the tweet has replies.</summary>
        <JsonIgnore> Public ReadOnly Property Replies As String
            Get
                Return If(ReplyCount > 0, "Yes", "-")
            End Get
        End Property

        ''' <summary>The id as Twitter writes it (IdStr), so that ids too long for a JavaScript number compare safely.</summary>
        Public Function TweetIdSafe() As String
            Return TweetId.ToString(CultureInfo.InvariantCulture)
        End Function

    End Class

End Namespace
