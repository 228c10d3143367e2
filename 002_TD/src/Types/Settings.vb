Imports System.Xml.Serialization

Namespace Types

    ''' <summary>
    ''' The program's own settings, loaded and saved by FW App. Every group exists from the constructor on, so a
    ''' group missing from a saved file keeps its defaults.
    ''' </summary>
    <XmlType("TD.Types.Settings")>
    Public Class Settings

        Public Property Startup As New SettingsClasses.Startup
        Public Property Tweets As New SettingsClasses.Tweets
        Public Property Twitter As New SettingsClasses.Twitter
        Public Property Filtering As New SettingsClasses.Filtering
        Public Property Queue As New SettingsClasses.Queue
        Public Property TweetScore As New SettingsClasses.TweetScore
        Public Property UserInformation As New SettingsClasses.UserInformation
        Public Property Session As New SettingsClasses.Session
        Public Property Credentials As New SettingsClasses.Credentials
        Public Property Ebooks As New SettingsClasses.Ebooks
        Public Property Advanced As New SettingsClasses.Advanced

    End Class

End Namespace
