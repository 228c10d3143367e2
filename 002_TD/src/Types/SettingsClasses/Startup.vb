Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace Types.SettingsClasses

    ''' <summary>What happens when the program starts.</summary>
    <XmlType("TD.Types.SettingsClasses.Startup")> Public Class Startup

        ''' <summary>
        ''' Each DefaultValue matches its initialiser so that XmlSerializer omits unchanged values.
        ''' Of these four settings, only CheckForUpdate starts True.
        ''' </summary>
        <DefaultValue(False)> Public Property LogIntoTwitter As Boolean = False
        <DefaultValue(False)> Public Property ShowSystemTrayIcon As Boolean = False
        <DefaultValue(False)> Public Property StartMinimisedToSystray As Boolean = False
        <DefaultValue(True)> Public Property CheckForUpdate As Boolean = True

    End Class

End Namespace
