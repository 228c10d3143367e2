' Describes one computer in the address book: its name, notes, MAC, IP, wake port, ping options
' and the actions to run on status changes. It is persisted to XML through its public properties.
' Category, Description and Browsable attributes steer a property editor, and DefaultValue lets
' XmlSerializer omit values equal to the default. ToDevice converts the entry into a Device of the
' active address book. Clone gives the edit form a copy to restore on cancel.
Imports System.ComponentModel
Imports WakeOnLanEX.Enumerations
Imports System.Xml.Serialization

Namespace Types

    <Serializable()> _
    Public Class AddressBookEntry

        ''' <summary>
        ''' Links the entry to its list row at run time. It is not saved.
        ''' </summary>
        <XmlIgnore()> _
        Public ListviewItem As Windows.Forms.ListViewItem

        Private _name As String = ""
        Private _notes As String = ""
        ''' <summary>
        ''' Field initializers should match the DefaultValue attributes. A value equal to the
        ''' attribute is omitted on save and reloads as the initializer. For example, if the
        ''' attribute said 9 but the field started at 7, a saved 9 would come back as 7.
        ''' </summary>
        Private _broadcastAddress As String = "255.255.255.255"
        Private _macID As String = ""
        Private _ip As String = ""
        Private _port As Integer = 7
        Private _useDomainForMessage As Boolean
        Private _domain As String = ""
        Private _showNotificationOnStatusChange As Boolean = True
        Private _autoPing As Boolean = True
        Private _isChecked As Boolean
        ''' <summary>
        ''' Runtime only: XmlIgnore on the property means each loaded entry starts as Unknown.
        ''' </summary>
        Private _connectionStatus As ConnectionStatus = ConnectionStatus.Unknown
        ''' <summary>
        ''' No initializer, so it starts as False, which matches its DefaultValue(False).
        ''' </summary>
        Private _firstPingCheck As Boolean
        Private _onOnline As ActionType = ActionType.None
        Private _onOffline As ActionType = ActionType.None
        Private _onError As ActionType = ActionType.None

        <Category("Details"), DescriptionAttribute("The name for this entry. This is used purely for descriptive purposes so the entry can be quickly identified."), Browsable(True)>
        Public Property Name() As String
            Get
                Return _name
            End Get
            Set(value As String)
                _name = value
            End Set
        End Property

        <Category("Details"), DescriptionAttribute("General notes on this entry. Can contain anything that you wish to associate with this entry."), Browsable(True)>
        Public Property Notes() As String
            Get
                Return _notes
            End Get
            Set(value As String)
                _notes = value
            End Set
        End Property

        ''' <summary>
        ''' Hidden from the editor but still serialized, because only XmlIgnore stops saving.
        ''' </summary>
        <Category("Network"), DescriptionAttribute("The broadcast address to use for this entry when waking it up. Please note that this isn't currently used."), DefaultValue("255.255.255.255"), Browsable(False)>
        Public Property BroadcastAddress() As String
            Get
                Return _broadcastAddress
            End Get
            Set(value As String)
                _broadcastAddress = value
            End Set
        End Property

        ''' <summary>
        ''' The setter does not check the dash format described. Any string is stored.
        ''' </summary>
        <Category("Network"), DescriptionAttribute("The MAC ID of the target computer's network card. This is required for wake up. Each group of two characters must be seperated with a dash character. Example: AA-BB-CC-DD-EE-FF"), DefaultValue(""), Browsable(True)>
        Public Property MacID() As String
            Get
                Return _macID
            End Get
            Set(value As String)
                _macID = value
            End Set
        End Property

        <Category("Network"), DescriptionAttribute("The IP address (or host name) is required if you wish to make use of the Log-Off, Restart, Shutdown, Message, and AutoPing features."), DefaultValue(""), Browsable(True)>
        Public Property IP() As String
            Get
                Return _ip
            End Get
            Set(value As String)
                _ip = value
            End Set
        End Property

        ''' <summary>
        ''' The attribute default of 7 equals the field initializer, so a port of 7 is not written
        ''' to the file.
        ''' </summary>
        <Category("Network"), DescriptionAttribute("The Port number to send the Wake-Up command to on the target computer. This is typically either 7, 9, or 0. Default is 7."), DefaultValue(7), Browsable(True)>
        Public Property Port() As Integer
            Get
                Return _port
            End Get
            Set(value As Integer)
                _port = value
            End Set
        End Property

        ''' <summary>
        ''' Like Domain, this value is saved but not carried over by ToDevice.
        ''' </summary>
        <Category("Network"), DescriptionAttribute("Set to True to send Message to Domain instead of the IP address listed for this entry. All computers in the domain will receive the message. Default is False."), DefaultValue(False), Browsable(True)>
        Public Property UseDomainForMessage() As Boolean
            Get
                Return _useDomainForMessage
            End Get
            Set(value As Boolean)
                _useDomainForMessage = value
            End Set
        End Property

        <Category("Network"), DescriptionAttribute("If UseDomainForMessage is True, enter the domain to send Message to as opposed to the IP/host address."), DefaultValue(""), Browsable(True)>
        Public Property Domain() As String
            Get
                Return _domain
            End Get
            Set(value As String)
                _domain = value
            End Set
        End Property

        ''' <summary>
        ''' Its empty category places it outside the named groups in the editor.
        ''' </summary>
        <Category(""), DescriptionAttribute("Display a pop-up message when the online/offline state of this entry changes. Only works when AutoPing is enabled. Default is True."), DefaultValue(True), Browsable(True)>
        Public Property ShowNotificationOnStatusChange() As Boolean
            Get
                Return _showNotificationOnStatusChange
            End Get
            Set(value As Boolean)
                _showNotificationOnStatusChange = value
            End Set
        End Property

        <Category("Network"), DescriptionAttribute("If True, the application should automatically ping this entry to see if it is online and display its status in the address book accordingly. Default is True."), DefaultValue(True), Browsable(True)>
        Public Property AutoPing() As Boolean
            Get
                Return _autoPing
            End Get
            Set(value As Boolean)
                _autoPing = value
            End Set
        End Property

        ''' <summary>
        ''' Hidden from the editor but saved, so the pre-selection survives reloads.
        ''' </summary>
        <Category(""), DescriptionAttribute("True if this entry should be pre-selected in the address book interface. Default is False."), DefaultValue(False), Browsable(False)>
        Public Property IsChecked() As Boolean
            Get
                Return _isChecked
            End Get
            Set(value As Boolean)
                _isChecked = value
            End Set
        End Property

        ''' <summary>
        ''' The string "Unknown" is converted to the enum value by this DefaultValue form.
        ''' </summary>
        <Category("Network"), DefaultValue(GetType(ConnectionStatus), "Unknown"), Browsable(False), XmlIgnore(), DescriptionAttribute("")>
        Public Property ConnectionStatus() As ConnectionStatus
            Get
                Return _connectionStatus
            End Get
            Set(value As ConnectionStatus)
                _connectionStatus = value
            End Set
        End Property

        ''' <summary>
        ''' Hidden but still saved, since it has no XmlIgnore.
        ''' </summary>
        <Category("Network"), DefaultValue(False), Browsable(False), DescriptionAttribute("")>
        Public Property FirstPingCheck() As Boolean
            Get
                Return _firstPingCheck
            End Get
            Set(value As Boolean)
                _firstPingCheck = value
            End Set
        End Property

        ''' <summary>
        ''' The three event actions default to None and map one-for-one onto device.Events in
        ''' ToDevice.
        ''' </summary>
        <Category("Events"), DefaultValue(GetType(ActionType), "None"), Browsable(True), DescriptionAttribute("Perform this action when the entry comes online.")>
        Public Property OnOnline() As ActionType
            Get
                Return _onOnline
            End Get
            Set(value As ActionType)
                _onOnline = value
            End Set
        End Property

        <Category("Events"), DefaultValue(GetType(ActionType), "None"), Browsable(True), DescriptionAttribute("Perform this action when the entry goes offline.")>
        Public Property OnOffline() As ActionType
            Get
                Return _onOffline
            End Get
            Set(value As ActionType)
                _onOffline = value
            End Set
        End Property

        <Category("Events"), DefaultValue(GetType(ActionType), "None"), Browsable(True), DescriptionAttribute("Perform this action when there's an error pinging this entry.")>
        Public Property OnError() As ActionType
            Get
                Return _onError
            End Get
            Set(value As ActionType)
                _onError = value
            End Set
        End Property

        ''' <summary> This entry as a device of the active address book, the form entries now take. </summary>
        Friend Function ToDevice() As Device
            ' The new device belongs to Core.AddressBooks.Active, so an active book must be set
            ' before this call. ConnectionStatus, FirstPingCheck, UseDomainForMessage, Domain and
            ' ListviewItem are not carried over.
            Dim device As New Device(Core.AddressBooks.Active)
            device.General.Name = _name
            device.General.Notes = _notes
            device.General.IsChecked = _isChecked
            device.Network.BroadcastAddress = _broadcastAddress
            device.Network.MacID = _macID
            device.Network.IP = _ip
            device.Network.Port = _port
            device.Network.AutoPing = _autoPing
            ' ShowNotificationOnStatusChange maps to the device's AutoPingShowNotification.
            device.Network.AutoPingShowNotification = _showNotificationOnStatusChange
            device.Events.OnOnline = _onOnline
            device.Events.OnOffline = _onOffline
            device.Events.OnError = _onError
            Return device
        End Function

        ''' <summary> A copy of this entry, kept by the edit form to put the entry back on cancel. </summary>
        Friend Function Clone() As AddressBookEntry
            ' MemberwiseClone makes a shallow copy. The strings, numbers and enum values stand
            ' alone, but ListviewItem still points to the same row as the original.
            Return DirectCast(MemberwiseClone(), AddressBookEntry)
        End Function

    End Class

End Namespace
