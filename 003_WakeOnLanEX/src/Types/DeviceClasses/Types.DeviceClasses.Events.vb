' Holds the actions a device performs on three state changes: coming online, going offline and a
' ping error. Each event has three values: an ActionType choice, a CustomAction object and the
' Guid string of that custom action. Only the ActionType and the Guid string are persisted. The
' object references are ignored by both XML and JSON, so after loading they are Nothing and the
' stored Guid is what remains to identify the action. Device.Duplicate copies all nine values one
' by one into a new Events instance.
Imports System.ComponentModel
Imports System.Xml.Serialization
Imports Newtonsoft.Json

Namespace Types.DeviceClasses

    <XmlType("Types.DeviceClasses.Events")>
    Public Class Events
        Private _parent As Device
        ''' <summary>
        ''' None is the starting value for all three events and matches each property's
        ''' DefaultValue, so an event that was never configured can be left out when DefaultValue is
        ''' honoured.
        ''' </summary>
        Private _onOnline As Enumerations.ActionType = Enumerations.ActionType.None
        ''' <summary>
        ''' This is a runtime-only reference. It is written by neither XML nor JSON and is Nothing
        ''' after deserialisation.
        ''' </summary>
        Private _onOnlineCustomAction As Types.CustomAction
        ''' <summary>
        ''' This is the persisted identifier. The class never keeps it in step with
        ''' _onOnlineCustomAction, so setting one leaves the other unchanged.
        ''' </summary>
        Private _onOnlineCustomActionGuid As String = ""
        Private _onOffline As Enumerations.ActionType = Enumerations.ActionType.None
        Private _onOfflineCustomAction As Types.CustomAction
        Private _onOfflineCustomActionGuid As String = ""
        Private _onError As Enumerations.ActionType = Enumerations.ActionType.None
        Private _onErrorCustomAction As Types.CustomAction
        Private _onErrorCustomActionGuid As String = ""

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

        <Category("Events"), DefaultValue(GetType(Enumerations.ActionType), "None"), Description("Perform this action when the entry comes online."), Browsable(True)>
        Public Property OnOnline() As Enumerations.ActionType
            Get
                Return _onOnline
            End Get
            Set(value As Enumerations.ActionType)
                _onOnline = value
            End Set
        End Property

        ''' <summary>
        ''' Both JsonIgnore and XmlIgnore apply, yet Browsable stays True, so the object can be
        ''' edited in a property grid but is never saved.
        ''' </summary>
        <Category(""), Description(""), Browsable(True)>
        <Newtonsoft.Json.JsonIgnore>
        <XmlIgnore>
        Public Property OnOnlineCustomAction As Types.CustomAction
            Get
                Return _onOnlineCustomAction
            End Get
            Set(value As Types.CustomAction)
                _onOnlineCustomAction = value
            End Set
        End Property

        ''' <summary>
        ''' This always returns False. It reinforces the ignore attributes for any serialiser or
        ''' designer that follows the ShouldSerialize convention.
        ''' </summary>
        Public Function ShouldSerializeOnOnlineCustomAction() As Boolean
            Return False
        End Function

        <Category(""), Description(""), Browsable(True), DefaultValue("")>
        Public Property OnOnlineCustomActionGuid() As String
            Get
                Return _onOnlineCustomActionGuid
            End Get
            Set(value As String)
                _onOnlineCustomActionGuid = value
            End Set
        End Property

        <Category("Events"), DefaultValue(GetType(Enumerations.ActionType), "None"), Description("Perform this action when the entry goes offline."), Browsable(True)>
        Public Property OnOffline() As Enumerations.ActionType
            Get
                Return _onOffline
            End Get
            Set(value As Enumerations.ActionType)
                _onOffline = value
            End Set
        End Property

        <Category(""), Description(""), Browsable(True)>
        <Newtonsoft.Json.JsonIgnore>
        <XmlIgnore>
        Public Property OnOfflineCustomAction As Types.CustomAction
            Get
                Return _onOfflineCustomAction
            End Get
            Set(value As Types.CustomAction)
                _onOfflineCustomAction = value
            End Set
        End Property

        ''' <summary>
        ''' This always returns False, in the same way as the online custom action, so the offline
        ''' action object is never persisted.
        ''' </summary>
        Public Function ShouldSerializeOnOfflineCustomAction() As Boolean
            Return False
        End Function

        <Category(""), Description(""), Browsable(True), DefaultValue("")>
        Public Property OnOfflineCustomActionGuid() As String
            Get
                Return _onOfflineCustomActionGuid
            End Get
            Set(value As String)
                _onOfflineCustomActionGuid = value
            End Set
        End Property

        <Category("Events"), DefaultValue(GetType(Enumerations.ActionType), "None"), Description("Perform this action when there's an error pinging this entry."), Browsable(True)>
        Public Property OnError() As Enumerations.ActionType
            Get
                Return _onError
            End Get
            Set(value As Enumerations.ActionType)
                _onError = value
            End Set
        End Property

        <Category(""), Description(""), Browsable(True)>
        <Newtonsoft.Json.JsonIgnore>
        <XmlIgnore>
        Public Property OnErrorCustomAction As Types.CustomAction
            Get
                Return _onErrorCustomAction
            End Get
            Set(value As Types.CustomAction)
                _onErrorCustomAction = value
            End Set
        End Property

        ''' <summary>
        ''' This always returns False, so the error action object is never persisted. Only
        ''' OnErrorCustomActionGuid records which action was chosen.
        ''' </summary>
        Public Function ShouldSerializeOnErrorCustomAction() As Boolean
            Return False
        End Function

        <Category(""), Description(""), Browsable(True), DefaultValue("")>
        Public Property OnErrorCustomActionGuid() As String
            Get
                Return _onErrorCustomActionGuid
            End Get
            Set(value As String)
                _onErrorCustomActionGuid = value
            End Set
        End Property


    End Class

End Namespace
