Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace Types.SettingsClasses

    ''' <summary>Signing in to Twitter and what the main window shows of the account.</summary>
    <XmlType("TD.Types.SettingsClasses.Twitter")> Public Class Twitter

        ''' <summary>What the tweet toolbar shows of the signed-in account.</summary>
        <XmlType("TD.Types.SettingsClasses.Twitter.DisplayIndicator")>
        Public Enum DisplayIndicator
            None
            AccountCreationDate
            AccountName
            ScreenName
            Location
        End Enum

        <DefaultValue(True)> Public Property AutoLoginWhenRequired As Boolean = True
        <DefaultValue(False)> Public Property LiveStreamTweets As Boolean = False
        <DefaultValue(GetType(DisplayIndicator), "ScreenName")> Public Property LoggedInDisplayIndicator As DisplayIndicator = DisplayIndicator.ScreenName

    End Class

End Namespace
