Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace Types.SettingsClasses

    ''' <summary>How Tweet Score rule sets run.</summary>
    <XmlType("TD.Types.SettingsClasses.TweetScore")> Public Class TweetScore

        ''' <summary>
        ''' The DefaultValue attributes match the initialisers. LastSelectedRuleSetGuid has neither,
        ''' so it is Nothing until a value is assigned.
        ''' </summary>
        <DefaultValue(True)> Public Property ClearScoresBeforeRunning As Boolean = True
        <DefaultValue(False)> Public Property HideUnscoredTweets As Boolean = False
        Public Property LastSelectedRuleSetGuid As String

    End Class

End Namespace
