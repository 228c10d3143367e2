Imports System.Xml.Serialization

Namespace Types.SettingsClasses

    ''' <summary>What the windows remember between uses.</summary>
    <XmlType("TD.Types.SettingsClasses.Session")> Public Class Session

        Public Property LastSelectedOptionsTabName As String

    End Class

End Namespace
