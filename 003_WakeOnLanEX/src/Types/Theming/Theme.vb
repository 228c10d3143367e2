Imports System.Xml.Serialization

Namespace Types.Theming

    ''' <summary>
    ''' A theme of the older versions (a folder's theme.xml, loaded by Common.Theme): the look of each
    ''' window it names and of their themed parts.
    ''' </summary>
    <Serializable()>
    Public Class Theme
        Public Property MainWindow As New MainWindowTheme
        Public Property AboutWindow As New AboutWindowTheme
        Public Property AutoDiscoveryWindow As New AutoDiscoveryWindowTheme
        Public Property ActionEditorWindow As New Types.Window
    End Class

    <Serializable()>
    Public Class MainWindowTheme
        Inherits Types.Window
        Public Property ToolBar As New Types.ToolBar
        Public Property AddressBook As New Types.ListView
        Public Property NoEntries As New Types.GradientPanel
    End Class

    <Serializable()>
    Public Class AboutWindowTheme
        Inherits Types.Window
        Public Property GradientPanelTop As New Types.GradientPanel
        Public Property GradientPanelBottom As New Types.GradientPanel
    End Class

    <Serializable()>
    Public Class AutoDiscoveryWindowTheme
        Inherits Types.Window
        Public Property GradientPanelTop As New Types.GradientPanel
    End Class

End Namespace
