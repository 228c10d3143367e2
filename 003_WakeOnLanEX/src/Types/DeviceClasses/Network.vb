' Describes how to reach and wake one device: MAC ID, address, port, broadcast choices, send
' count, wake method, credentials for the machine and for a network share, and whether to ping it.
' Each property wraps its field with no validation, so any string or number is stored as given.
' Json.NET writes every public property except Parent and passes each credential through the
' SecureString converter named on it. XmlSerializer also skips Parent and leaves out values equal
' to their DefaultValue attribute.
Imports System.ComponentModel
Imports Newtonsoft.Json
Imports System.Xml.Serialization
Namespace Types.DeviceClasses

<XmlType("Types.DeviceClasses.Network")>
Public Class Network

    Public Sub New(ByVal parent As Device)

        _parent = parent

    End Sub
    Public Sub New()
    End Sub
    Private _parent As Device
    ''' <summary>
    ''' Excluded from XML, JSON and the property grid, so saving a device does not write its owner
    ''' again from inside this section.
    ''' </summary>
    <Browsable(False)>
    <XmlIgnore()>
    <JsonIgnore()>
    Public ReadOnly Property Parent() As Device
        Get
            Return _parent
        End Get
    End Property

    Private _Action As String
    ''' <summary>
    ''' A custom action that is specific to this device.
    ''' </summary>
    Public Property Action() As String
        Get
            Return _Action
        End Get
        Set(ByVal value As String)
            _Action = value
        End Set
    End Property

    ''' <summary>
    ''' The field initializer and DefaultValue agree on MagicPacket; if they differed, a value equal
    ''' to the DefaultValue would be skipped on XML save and then reload as the initializer instead.
    ''' </summary>
    Private _WakeMethod As WakeMethods = WakeMethods.MagicPacket
    <Category("Gui")>
    <Description("Allows you to specify more than just a computer. For example, you can link to a network shared device like a video camera, and give it a custom wake action.")>
    <Browsable(True)>
    <DefaultValue(GetType(WakeMethods), "MagicPacket")>
    Public Property WakeMethod() As WakeMethods
        Get
            Return _WakeMethod
        End Get
        Set(ByVal value As WakeMethods)
            _WakeMethod = value
        End Set
    End Property

    ''' <summary>
    ''' Defaults to Auto, matching its DefaultValue attribute; how Auto is resolved is left to the
    ''' code that sends the packet.
    ''' </summary>
    Private _wakeViaBroadcast As FW.AutoBoolean = FW.AutoBoolean.Auto
    <Category("Gui")>
    <Description("Send the Magic Packet to the selected device via Broadcast.")>
    <Browsable(True)>
    <DefaultValue(GetType(FW.AutoBoolean), "Auto")>
    Public Property WakeViaBroadcast() As FW.AutoBoolean
        Get
            Return _wakeViaBroadcast
        End Get
        Set(ByVal value As FW.AutoBoolean)
            _wakeViaBroadcast = value
        End Set
    End Property

    Private _broadcastAddress As String = "255.255.255.255"
    <Category("Network")>
    <DefaultValue("255.255.255.255")>
    <Description("The broadcast address to use for this entry when waking it up.")>
    <Browsable(False)>
    Public Property BroadcastAddress() As String
        Get
            Return _broadcastAddress
        End Get
        Set(ByVal value As String)
            _broadcastAddress = value
        End Set
    End Property

    ''' <summary>
    ''' Stored as typed; this setter does not check for the dash-separated form shown in the
    ''' description, such as AA-BB-CC-DD-EE-FF.
    ''' </summary>
    Private _macID As String = ""
    <Category("Network")>
    <DefaultValue("")>
    <Description("The MAC ID of the target computer's network card. This is required for wake up. Each group of two characters must be seperated with a dash character. Example: AA-BB-CC-DD-EE-FF")>
    <Browsable(True)>
    Public Property MacID() As String
        Get
            Return _macID
        End Get
        Set(ByVal value As String)
            _macID = value
        End Set
    End Property

    ''' <summary>
    ''' Accepts either an IP address or a host name as plain text, starting empty.
    ''' </summary>
    Private _ip As String = ""
    <Category("Network")>
    <DefaultValue("")>
    <Description("The IP address (or host name) is required if you wish to make use of the Log-Off, Restart, Shutdown, Message, and AutoPing features.")>
    <Browsable(True)>
    Public Property IP() As String
        Get
            Return _ip
        End Get
        Set(ByVal value As String)
            _ip = value
        End Set
    End Property

    ''' <summary>
    ''' Any Integer is kept without a range check. A port of 9 equals both the initializer and
    ''' DefaultValue, so XML output omits it and loading restores 9 from the initializer.
    ''' </summary>
    Private _port As Integer = 9
    <Category("Network")>
    <DefaultValue(9)>
    <Description("The Port number to send the Wake-Up command to on the target computer. This is typically either 7, 9, or 0. Default is 9.")>
    <Browsable(True)>
    Public Property Port() As Integer
        Get
            Return _port
        End Get
        Set(ByVal value As Integer)
            _port = value
        End Set
    End Property

    ''' <summary>
    ''' Starts as Nothing until assigned; JSON reads and writes it through SecureStringConverter
    ''' rather than through Json.NET's own handling of the type, as with the other SecureString
    ''' properties below.
    ''' </summary>
    Private _Username As System.Security.SecureString
    <Category("Gui")>
    <Description("An optional entry for your username. Do not include the domain name here. See Domain.")>
    <Browsable(True)>
    <JsonConverter(GetType(FW.IO.JsonConverters.SecureStringConverter))>
    Public Property Username() As System.Security.SecureString
        Get
            Return _Username
        End Get
        Set(ByVal value As System.Security.SecureString)
            _Username = value
        End Set
    End Property

    Private _Password As System.Security.SecureString
    <Category("Gui")>
    <Description("An optional entry for the password.")>
    <Browsable(True)>
    <JsonConverter(GetType(FW.IO.JsonConverters.SecureStringConverter))>
    Public Property Password() As System.Security.SecureString
        Get
            Return _Password
        End Get
        Set(ByVal value As System.Security.SecureString)
            _Password = value
        End Set
    End Property

    Private _SecureOnPassword As System.Security.SecureString
    <Category("Gui")>
    <Description("A secure-on password if it has been configured on the target PC/server, or if the target PC supports it, such as the Dell Optiplex GX-1 or higher.")>
    <Browsable(True)>
    <JsonConverter(GetType(FW.IO.JsonConverters.SecureStringConverter))>
    Public Property SecureOnPassword() As System.Security.SecureString
        Get
            Return _SecureOnPassword
        End Get
        Set(ByVal value As System.Security.SecureString)
            _SecureOnPassword = value
        End Set
    End Property

    ''' <summary>
    ''' Empty by default, which records no share; the share has its own credential pair below,
    ''' separate from Username and Password.
    ''' </summary>
    Private _SambaNetworkShare As String = ""
    <Category("Gui")>
    <Description("A valid path to a network shared location. Allows you to specify more than just a computer. For example, you can link to a network shared device like a video camera, and give it a custom wake action.")>
    <DefaultValue("")>
    <Browsable(True)>
    Public Property SambaNetworkShare() As String
        Get
            Return _SambaNetworkShare
        End Get
        Set(ByVal value As String)
            _SambaNetworkShare = value
        End Set
    End Property

    Private _SambaUsername As System.Security.SecureString
    <Category("Gui")>
    <Description("An optional entry for your username used to login to the SambaNetworkShare. Do not include the domain name here. See Domain.")>
    <Browsable(True)>
    <JsonConverter(GetType(FW.IO.JsonConverters.SecureStringConverter))>
    Public Property SambaUsername() As System.Security.SecureString
        Get
            Return _SambaUsername
        End Get
        Set(ByVal value As System.Security.SecureString)
            _SambaUsername = value
        End Set
    End Property

    Private _SambaPassword As System.Security.SecureString
    <Category("Gui")>
    <Description("An optional entry for the password.")>
    <Browsable(True)>
    <JsonConverter(GetType(FW.IO.JsonConverters.SecureStringConverter))>
    Public Property SambaPassword() As System.Security.SecureString
        Get
            Return _SambaPassword
        End Get
        Set(ByVal value As System.Security.SecureString)
            _SambaPassword = value
        End Set
    End Property

    ''' <summary>
    ''' Starts at 1 to match DefaultValue; no lower bound is enforced, so zero or a negative count
    ''' is stored as given.
    ''' </summary>
    Private _TotalSends As Integer = 1
    <Category("Gui")>
    <Description("The number of times to send the Magic packet in order to wake up the targeted computer. Default is 1.")>
    <Browsable(True)>
    <DefaultValue(1)>
    Public Property TotalSends() As Integer
        Get
            Return _TotalSends
        End Get
        Set(ByVal value As Integer)
            _TotalSends = value
        End Set
    End Property

    ''' <summary>
    ''' Starts True, matching DefaultValue(True), so XML output only records it once it has been
    ''' turned off.
    ''' </summary>
    Private _AutoPing As Boolean = True
    <Category("Network")>
    <Description("If True, the application should automatically ping this entry to see if it is online and display its status in the address book accordingly. Default is True.")>
    <DefaultValue(True)>
    <Browsable(True)>
    Public Property AutoPing() As Boolean
        Get
            Return _AutoPing
        End Get
        Set(ByVal value As Boolean)
            _AutoPing = value
        End Set
    End Property

    ''' <summary>
    ''' No initializer is needed: a Boolean field starts False, which equals DefaultValue(False), so
    ''' only True is written to XML.
    ''' </summary>
    Private _AutoPingShowNotification As Boolean
    <Category("Gui")>
    <Description("Display a pop-up message when the online/offline state of this entry changes. Only works when AutoPing is enabled. Default is False.")>
    <DefaultValue(False)>
    <Browsable(True)>
    Public Property AutoPingShowNotification() As Boolean
        Get
            Return _AutoPingShowNotification
        End Get
        Set(ByVal value As Boolean)
            _AutoPingShowNotification = value
        End Set
    End Property

    ''' <summary>
    ''' Values are pinned to 0 and 1 so a stored number keeps meaning the same method even if
    ''' members are reordered; MagicPacket is 0 and is the field's initial value.
    ''' </summary>
    <EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)>
    Public Enum WakeMethods As Integer
        MagicPacket = 0
        NetworkAccess = 1
    End Enum

End Class

End Namespace
