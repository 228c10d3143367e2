' Holds the keyboard settings, currently the action for the Escape key, as a child of Settings
' that a property grid can edit and that XML and JSON can serialize.
Imports System.ComponentModel
Imports Newtonsoft.Json
Imports WakeOnLanEX.Enumerations

Namespace Types.SettingsClasses

    <System.Xml.Serialization.XmlType("Types.SettingsClasses.Keyboard")>
    Public Class Keyboard

        Public Sub New(ByVal parent As Settings)
            _Parent = parent
        End Sub

        ''' <summary>
        ''' XmlSerializer and Json.NET use this constructor, so Parent stays Nothing afterwards
        ''' because it is read-only and ignored by both.
        ''' </summary>
        Public Sub New()
        End Sub

        <Browsable(False), System.Xml.Serialization.XmlIgnore, JsonIgnore()>
        Public ReadOnly Property Parent As Settings
            Get
                Return _Parent
            End Get
        End Property

        Private _Parent As Settings
        ''' <summary>
        ''' DefaultValue only reports the default, and this initializer actually sets it, so keep
        ''' the two in step.
        ''' </summary>
        Private _KeyEscape As KeyAction = KeyAction.App_Minimise
        <Category("Keyboard")>
        <DisplayName("Escape")>
        <DefaultValue(GetType(KeyAction), "App_Minimise")>
        <Description("The action to perform when the Escape key is pressed. Default is Minimise.")>
        <Browsable(True)>
        Public Property KeyEscape() As KeyAction
            Get
                Return Me._KeyEscape
            End Get
            Set(ByVal value As KeyAction)
                Me._KeyEscape = value
            End Set
        End Property


    End Class

End Namespace
