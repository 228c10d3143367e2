Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace Types.SettingsClasses

    ''' <summary>How the tweet lists behave.</summary>
    <XmlType("TD.Types.SettingsClasses.Tweets")> Public Class Tweets

        ''' <summary>What a double-click on a tweet does (main list and deletion queue).</summary>
        <XmlType("TD.Types.SettingsClasses.Tweets.TweetAction")>
        Public Enum TweetAction
            ''' <summary>
            ''' Members take the values 0 to 6 in the declared order, so None is 0, the value of an
            ''' unset TweetAction. DefaultValue strings in this class and in Queue name members by
            ''' text, so renaming a member means changing those strings too.
            ''' </summary>
            None
            MarkForDeletion
            ViewTweetDetails
            ViewOnTwitter
            PurgeTweet
            RestoreTweet
            ToggleCheckbox
        End Enum

        ''' <summary>
        ''' Each DefaultValue repeats its initialiser so that XmlSerializer skips values left at
        ''' their default.
        ''' </summary>
        <DefaultValue(False)> Public Property InitiallyCollapseTweetGroups As Boolean = False
        <DefaultValue(True)> Public Property FollowActiveTweetInTweetDetails As Boolean = True
        <DefaultValue(True)> Public Property UncheckTweetsAddedToDeletionQueue As Boolean = True
        <DefaultValue(False)> Public Property CheckmarkDirectlyIntoOrOutOfDeletionQueue As Boolean = False
        <DefaultValue(True)> Public Property ReduceContrastOfFilterIcons As Boolean = True
        ''' <summary>
        ''' The main list defaults to ViewTweetDetails, while Queue's setting of the same enum
        ''' defaults to RestoreTweet.
        ''' </summary>
        <DefaultValue(GetType(TweetAction), "ViewTweetDetails")> Public Property DoubleClickAction As TweetAction = TweetAction.ViewTweetDetails

    End Class

End Namespace
