Imports System.Xml.Serialization

Namespace Types.SettingsClasses

    ''' <summary>The User Information window's state.</summary>
    <XmlType("TD.Types.SettingsClasses.UserInformation")> Public Class UserInformation

        <XmlType("TD.Types.SettingsClasses.UserInformation.UserInformationPanels")>
        Public Enum UserInformationPanels
            General
            Following
            Followers
        End Enum

        ''' <summary>
        ''' This property has no initialiser, so a new instance holds General, the first member with
        ''' value 0. Reordering the enum would change that starting panel.
        ''' </summary>
        Public Property LastSelectedPanel As UserInformationPanels

    End Class

End Namespace
