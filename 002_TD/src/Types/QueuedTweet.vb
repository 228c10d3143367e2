Imports System.Xml.Serialization
Imports Newtonsoft.Json

Namespace Types

    ''' <summary>
    ''' A tweet in the deletion queue, saved in Queue.json by its TweetId; Tweet is linked again to the archive's
    ''' tweet after loading. MarkedForDeletion is the Queue window's check mark.
    ''' </summary>
    <XmlType("TD.Types.QueuedTweet")> Public Class QueuedTweet

        Public Sub New()
        End Sub

        Public Sub New(tweet As Tweet)
            Me.Tweet = tweet
            TweetId = tweet.TweetId
        End Sub

        <JsonIgnore> Public Property Tweet As Tweet
        Public Property TweetId As Long
        Public Property MarkedForDeletion As Boolean = True

    End Class

End Namespace
