Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace Types.SettingsClasses

    ''' <summary>How the deletion queue behaves.</summary>
    <XmlType("TD.Types.SettingsClasses.Queue")> Public Class Queue

        ''' <summary>
        ''' This DefaultValue turns the member name "RestoreTweet" into the enum value, which must
        ''' match the initialiser. The enum is shared with the main list's setting.
        ''' </summary>
        <DefaultValue(GetType(Tweets.TweetAction), "RestoreTweet")> Public Property DoubleClickAction As Tweets.TweetAction = Tweets.TweetAction.RestoreTweet
        <DefaultValue(True)> Public Property RemoveNonExistentTweetsFromArchive As Boolean = True

    End Class

End Namespace
