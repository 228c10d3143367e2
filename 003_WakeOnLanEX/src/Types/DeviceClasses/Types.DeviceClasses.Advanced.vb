' Keeps per-device editor state, here the editor panel that was last selected, next to a
' back-reference to the owning Device that is hidden from XML, JSON and the property grid.
Imports System.ComponentModel
Imports System.Xml.Serialization
Imports Newtonsoft.Json

Namespace Types.DeviceClasses

    <XmlType("Types.DeviceClasses.Advanced")>
    Public Class Advanced

        Private _parent As Device
        Private _lastSelectedDeviceEditorPanel As DeviceEditorPanels = DeviceEditorPanels.General

        Public Sub New(parent As Device)

            _parent = parent

        End Sub

        Public Sub New()
        End Sub

        <Browsable(False), XmlIgnore, JsonIgnore>
        Public ReadOnly Property Parent() As Device
            Get
                Return _parent
            End Get
        End Property

        ''' <summary>
        ''' The default is given as a type and a name, so "General" is parsed into the enum. It
        ''' matches the field initialiser, which lets serialisers that honour DefaultValue omit the
        ''' General panel.
        ''' </summary>
        <Category(""), Description(""), Browsable(True), DefaultValue(GetType(DeviceEditorPanels), "General")>
        Public Property LastSelectedDeviceEditorPanel As DeviceEditorPanels
            Get
                Return _lastSelectedDeviceEditorPanel
            End Get
            Set(value As DeviceEditorPanels)
                _lastSelectedDeviceEditorPanel = value
            End Set
        End Property

        <EditorBrowsable(EditorBrowsableState.Advanced)>
        Public Enum DeviceEditorPanels
            General
            Network
            Instrumentation
            Events
            History
        End Enum

    End Class

End Namespace
