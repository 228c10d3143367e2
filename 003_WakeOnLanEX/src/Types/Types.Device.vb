' Represents one device entry as a Guid plus eight section objects (general, network,
' instrumentation, extended instrumentation, advanced, events, history and internal state), each
' created with the device as its parent. Both constructors build the same sections and a new
' lower-case GUID. Only the first also records the owning AddressBook. Parent is hidden from XML
' and JSON, so devices built by a deserialiser have no Parent until a caller sets it.
' InternalState is likewise not serialised and is recreated by the constructor. Duplicate builds a
' copy with fresh sections for most parts, and ToString shows the device name.
Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace Types

    <XmlType("Types.Device")>
    Public Class Device
        ''' <summary>
        ''' Dim at class level declares a private field, the same as the Private declarations below.
        ''' </summary>
        Dim _parent As AddressBook
        Private _guid As String = ""
        Private _General As DeviceClasses.General
        Private _Network As DeviceClasses.Network
        Private _Instrumentation As DeviceClasses.Instrumentation
        Private _ExtendedInstrumentation As DeviceClasses.ExtendedInstrumentation
        Private _Advanced As DeviceClasses.Advanced
        Private _Events As DeviceClasses.Events
        Private _History As DeviceClasses.History
        Private _InternalState As DeviceClasses.InternalState

        ''' <summary>
        ''' The sections are created before _parent is assigned, so a section constructor that reads
        ''' the device's Parent at that point sees Nothing.
        ''' </summary>
        Public Sub New(parent As AddressBook)
            _guid = System.Guid.NewGuid().ToString()


            ' Assigned through the properties rather than the fields. These setters only store the
            ' value, so the effect is the same.
            General = New DeviceClasses.General(Me)
            Network = New DeviceClasses.Network(Me)
            Instrumentation = New DeviceClasses.Instrumentation(Me)
            ExtendedInstrumentation = New DeviceClasses.ExtendedInstrumentation(Me)
            Advanced = New DeviceClasses.Advanced(Me)
            Events = New DeviceClasses.Events(Me)
            History = New DeviceClasses.History(Me)
            _InternalState = New DeviceClasses.InternalState(Me)

            _parent = parent

        End Sub

        Public Sub New()
            _guid = System.Guid.NewGuid().ToString()

            General = New DeviceClasses.General(Me)
            Network = New DeviceClasses.Network(Me)
            Instrumentation = New DeviceClasses.Instrumentation(Me)
            ExtendedInstrumentation = New DeviceClasses.ExtendedInstrumentation(Me)
            Advanced = New DeviceClasses.Advanced(Me)
            Events = New DeviceClasses.Events(Me)
            History = New DeviceClasses.History(Me)
            _InternalState = New DeviceClasses.InternalState(Me)
        End Sub

        ''' <summary>
        ''' Parent is settable and Browsable, but it is never serialised, so code that loads devices
        ''' has to assign it.
        ''' </summary>
        <Category(""), Description(""), Browsable(True)>
        <Newtonsoft.Json.JsonIgnore>
        <XmlIgnore>
        Public Property Parent() As AddressBook
            Get
                Return _parent
            End Get
            Set(value As AddressBook)
                _parent = value
            End Set
        End Property

        <Category(""), Description(""), Browsable(True), DefaultValue("")>
        Public Property Guid() As String
            Get
                Return _guid
            End Get
            Set(value As String)
                _guid = value
            End Set
        End Property

        Public Property General() As DeviceClasses.General
            Get
                Return _General
            End Get
            Set(value As DeviceClasses.General)
                _General = value
            End Set
        End Property

        Public Property Network() As DeviceClasses.Network
            Get
                Return _Network
            End Get
            Set(value As DeviceClasses.Network)
                _Network = value
            End Set
        End Property

        Public Property Instrumentation() As DeviceClasses.Instrumentation
            Get
                Return _Instrumentation
            End Get
            Set(value As DeviceClasses.Instrumentation)
                _Instrumentation = value
            End Set
        End Property

        Public Property ExtendedInstrumentation As DeviceClasses.ExtendedInstrumentation
            Get
                Return _ExtendedInstrumentation
            End Get
            Set(value As DeviceClasses.ExtendedInstrumentation)
                _ExtendedInstrumentation = value
            End Set
        End Property

        Public Property Advanced() As DeviceClasses.Advanced
            Get
                Return _Advanced
            End Get
            Set(value As DeviceClasses.Advanced)
                _Advanced = value
            End Set
        End Property

        Public Property Events() As DeviceClasses.Events
            Get
                Return _Events
            End Get
            Set(value As DeviceClasses.Events)
                _Events = value
            End Set
        End Property

        Public Property History() As DeviceClasses.History
            Get
                Return _History
            End Get
            Set(value As DeviceClasses.History)
                _History = value
            End Set
        End Property

        ''' <summary>
        ''' This is runtime-only state. It is never serialised, so after loading it is whatever the
        ''' constructor created.
        ''' </summary>
        <Newtonsoft.Json.JsonIgnore>
        <XmlIgnore>
        Public Property InternalState() As DeviceClasses.InternalState
            Get
                Return _InternalState
            End Get
            Set(value As DeviceClasses.InternalState)
                _InternalState = value
            End Set
        End Property

        ''' <summary>
        ''' A non-empty newName replaces the copied name; otherwise the copy keeps the source's
        ''' name. For example, Duplicate("Office PC") on a device named "Server" returns a copy
        ''' named "Office PC" whose history says it was duplicated from 'Server'.
        ''' </summary>
        Public Function Duplicate(Optional newName As String = Nothing) As Device
            Dim output As New Device
            ' MemberwiseClone copies every field as it stands, including Parent, and the copy
            ' shares the source's sub-objects. The copy gets its own Guid; Events, General, History,
            ' Instrumentation, InternalState and Network are rebuilt below with the copy as parent,
            ' so edits to those sections of the copy do not reach the source.
            output = CType(MemberwiseClone(), Device)
            output.Guid = System.Guid.NewGuid().ToString()

            'Overwrite object with the same object
            output.Events = New DeviceClasses.Events(output)
            With output
                .Events.OnError = Events.OnError
                ' The CustomAction references are copied, not cloned, so the source and the copy
                ' point at the same action objects.
                .Events.OnErrorCustomAction = Events.OnErrorCustomAction
                .Events.OnErrorCustomActionGuid = Events.OnErrorCustomActionGuid
                .Events.OnOffline = Events.OnOffline
                .Events.OnOfflineCustomAction = Events.OnOfflineCustomAction
                .Events.OnOfflineCustomActionGuid = Events.OnOfflineCustomActionGuid
                .Events.OnOnline = Events.OnOnline
                .Events.OnOnlineCustomAction = Events.OnOnlineCustomAction
                .Events.OnOnlineCustomActionGuid = Events.OnOnlineCustomActionGuid
            End With
            ' Only these six General values are carried over. Any other General setting on the
            ' copy keeps the new section's initial value.
            output.General = New DeviceClasses.General(output)
            With output
                .General.Frontend = General.Frontend
                .General.Group = General.Group
                .General.IsChecked = General.IsChecked
                .General.IsPreselected = General.IsPreselected
                .General.Name = If(FW.ExtensionMethods.StringExtensions.IsEmpty(newName, True), General.Name, newName)
                .General.Notes = General.Notes
            End With
            ' The source's history is not carried over. The copy starts from a new History, and
            ' the one entry added here names the source device.
            output.History = New DeviceClasses.History(output)
            output.History.AddItem($"Duplicated from the '{General.Name}' device entry.", DeviceClasses.History.Severities.Information)
            output.Instrumentation = New DeviceClasses.Instrumentation(output)
            ' Instrumentation is always disabled on the copy, whatever the source had; NicName is
            ' the only other value copied.
            output.Instrumentation.Enabled = False
            With output.Instrumentation
                .NicName = Instrumentation.NicName
            End With
            output.InternalState = New DeviceClasses.InternalState(output)
            With output.InternalState
                .ConnectionStatus = InternalState.ConnectionStatus
                .FirstPingCheck = InternalState.FirstPingCheck
                ' ListViewItem is cleared, so the copy has no list row until one is assigned.
                .ListViewItem = Nothing
            End With
            output.Network = New DeviceClasses.Network(output)
            ' Every network value listed here is copied as it stands, including all three
            ' passwords and TotalSends.
            With output.Network
                .Action = Network.Action
                .AutoPing = Network.AutoPing
                .AutoPingShowNotification = Network.AutoPingShowNotification
                .BroadcastAddress = Network.BroadcastAddress
                .WakeViaBroadcast = Network.WakeViaBroadcast
                .IP = Network.IP
                .MacID = Network.MacID
                .Password = Network.Password
                .Port = Network.Port
                .TotalSends = Network.TotalSends
                .Username = Network.Username
                .WakeMethod = Network.WakeMethod
                .SambaNetworkShare = Network.SambaNetworkShare
                .SambaUsername = Network.SambaUsername
                .SambaPassword = Network.SambaPassword
                .SecureOnPassword = Network.SecureOnPassword
            End With
            ' The copy keeps the source's Parent but is not added to any Entries list; the caller
            ' has to add it.
            Return output
        End Function

        Public Overrides Function ToString() As String
            ' Falls back to Object.ToString, which gives the type name, when General is Nothing or
            ' its name is empty.
            Return If(General IsNot Nothing AndAlso FW.ExtensionMethods.StringExtensions.IsNotEmpty(General.Name), General.Name, MyBase.ToString)
        End Function

    End Class

End Namespace
