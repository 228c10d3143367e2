' Holds per-device state that exists only while the application runs: a back-reference to the
' owning Device, the list view row that shows it, a first-ping flag and the last known connection
' status. Every public property is marked to be skipped by both the XML and the JSON serializers.
' The OptIn JSON mode writes only members explicitly marked for JSON, so none of this state is
' saved.
Imports System.ComponentModel
Imports Newtonsoft.Json
Imports System.Xml.Serialization
Namespace Types.DeviceClasses

<JsonObject(MemberSerialization:=MemberSerialization.OptIn)>
Public Class InternalState

    Public Sub New(ByVal parent As Device)
        _parent = parent
    End Sub
    ''' <summary>
    ''' Leaves Parent as Nothing; only the Device overload sets it, and nothing can set it later.
    ''' </summary>
    Public Sub New()
    End Sub
    Private _parent As Device
    <Browsable(False)>
    <XmlIgnore()>
    <JsonIgnore()>
    Public ReadOnly Property Parent() As Device
        Get
            Return _parent
        End Get
    End Property

    Private _ListViewItem As System.Windows.Forms.ListViewItem
    <Category("Gui")>
    <Description("Allows you to save the list view item type to the xml settings file.")>
    <Browsable(True)>
    <XmlIgnore()>
    <JsonIgnore()>
    Public Property ListViewItem() As System.Windows.Forms.ListViewItem
        Get
            Return _ListViewItem
        End Get
        Set(ByVal value As System.Windows.Forms.ListViewItem)
            _ListViewItem = value
        End Set
    End Property

    ''' <summary>
    ''' Starts True and nothing in this class clears it, so code that reads it must also reset it.
    ''' </summary>
    Private _FirstPingCheck As Boolean = True
    <Category("Network")>
    <DefaultValue(True)>
    <Description("Allows you to bypass the automatic flash effect, when the application pings the target.")>
    <Browsable(False)>
    <XmlIgnore()>
    <JsonIgnore()>
    Public Property FirstPingCheck() As Boolean
        Get
            Return _FirstPingCheck
        End Get
        Set(ByVal value As Boolean)
            _FirstPingCheck = value
        End Set
    End Property

    Private _ConnectionStatus As WakeOnLanEX.Enumerations.ConnectionStatus = WakeOnLanEX.Enumerations.ConnectionStatus.Unknown
    <Category("Network")>
    <DefaultValue(GetType(WakeOnLanEX.Enumerations.ConnectionStatus), "Unknown")>
    <Description("The online status. If ""Unknown"" then it will show ""Online"".")>
    <Browsable(False)>
    <XmlIgnore()>
    <JsonIgnore()>
    Public Property ConnectionStatus() As WakeOnLanEX.Enumerations.ConnectionStatus
        Get
            Return _ConnectionStatus
        End Get
        Set(ByVal value As WakeOnLanEX.Enumerations.ConnectionStatus)
            _ConnectionStatus = value
        End Set
    End Property

End Class

End Namespace
