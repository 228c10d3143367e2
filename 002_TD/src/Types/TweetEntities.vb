Imports System.Xml.Serialization

Namespace Types.TweetEntities

    ''' <summary>A hashtag within a tweet, without the #.</summary>
    <XmlType("TD.Types.TweetEntities.HashtagEntity")> Public Class HashtagEntity
        Public Property Text As String
    End Class

    ''' <summary>A cashtag ($symbol) within a tweet.</summary>
    <XmlType("TD.Types.TweetEntities.SymbolEntity")> Public Class SymbolEntity
        Public Property Text As String
    End Class

    ''' <summary>A link within a tweet: the short url, where it leads, and how it is shown.</summary>
    <XmlType("TD.Types.TweetEntities.UrlEntity")> Public Class UrlEntity
        Public Property Url As String
        Public Property ExpandedUrl As String
        Public Property DisplayUrl As String
    End Class

    ''' <summary>A user mentioned within a tweet.</summary>
    <XmlType("TD.Types.TweetEntities.UserMentionEntity")> Public Class UserMentionEntity
        Public Property Name As String
        Public Property ScreenName As String
        Public Property Id As Long
        Public Property IdRaw As String
    End Class

    ''' <summary>A picture or video attached to a tweet.</summary>
    <XmlType("TD.Types.TweetEntities.MediaEntity")> Public Class MediaEntity
        Public Property Id As Long
        Public Property IdRaw As String
        Public Property MediaType As String
        Public Property Url As String
        Public Property DisplayUrl As String
        Public Property ExpandedUrl As String
        Public Property MediaUrl As String
        Public Property MediaUrlHttps As String
        Public Property SourceStatusId As Long
        Public Property SourceStatusIdRaw As String
        Public Property SourceUserId As Long
        Public Property SourceUserIdRaw As String
    End Class

End Namespace
