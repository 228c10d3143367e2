Imports System.ComponentModel
Imports Newtonsoft.Json
Imports WakeOnLanEX.Enumerations

Namespace Types.SettingsClasses
    ''' <summary>
    ''' Gives the class its XML type name. It must stay distinct from the names of the other
    ''' settings groups, such as the one used for Gui.
    ''' </summary>
    <System.Xml.Serialization.XmlType("Types.SettingsClasses.Network")>
    Public Class Network

        ''' <summary>
        ''' Stores the owning Settings for the Parent property. This is the only place the field is
        ''' set.
        ''' </summary>
        Public Sub New(ByVal parent As Settings)
            _Parent = parent
        End Sub

        ''' <summary>
        ''' Lets XmlSerializer and Json.NET create the object before they set its properties from
        ''' the saved data.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' Skipped by both serializers and hidden from the grid. It is Nothing after
        ''' deserialization through the parameterless constructor.
        ''' </summary>
        <Browsable(False), System.Xml.Serialization.XmlIgnore, JsonIgnore()>
        Public ReadOnly Property Parent As Settings
            Get
                Return _Parent
            End Get
        End Property

        ''' <summary>
        ''' Declared after the property that reads it. In Visual Basic the order of members in a
        ''' class does not matter.
        ''' </summary>
        Private _Parent As Settings
        ''' <summary>
        ''' Each setting here pairs a field initializer with a DefaultValue attribute of the same
        ''' value. XmlSerializer leaves out a value equal to its DefaultValue, so on reload the
        ''' initializer supplies it. A mismatch would change the loaded setting without any error.
        ''' </summary>
        Private _PingAddressBookEntries As Boolean = True
        <Category("Network")>
        <DefaultValue(True)>
        <Description("If True, the entries in the address book will be pinged so their online or offline status can be shown in the address book. Default is True.")>
        <Browsable(True)>
        Public Property PingAddressBookEntries() As Boolean
            Get
                Return Me._PingAddressBookEntries
            End Get
            Set(ByVal value As Boolean)
                Me._PingAddressBookEntries = value
            End Set
        End Property

        ''' <summary>
        ''' Any integer is stored as given, including 0 or less. There is no range check in this
        ''' class.
        ''' </summary>
        Private _PingAddressBookEntriesInterval As Integer = 10
        <Category("Network")>
        <DefaultValue(10)>
        <Description("How often the entries in the address book should be pinged. A value of 1 is good for devices only on the local network. This value is expressed in seconds. Default is 10.")>
        <Browsable(True)>
        Public Property PingAddressBookEntriesInterval() As Integer
            Get
                Return Me._PingAddressBookEntriesInterval
            End Get
            Set(ByVal value As Integer)
                Me._PingAddressBookEntriesInterval = value
            End Set
        End Property

        ''' <summary>
        ''' Suppose each thread waits out the full timeout for every unreachable entry. With the
        ''' defaults, 30 unreachable entries split over 3 threads take about 30 / 3 × 3 = 30
        ''' seconds. That is longer than the 10 second interval.
        ''' </summary>
        Private _PingAddressBookEntriesTimeOut As Integer = 3
        ''' <summary>
        ''' The 3 in the initializer and in DefaultValue(3) must change together, or a saved 3 would
        ''' reload as the initializer's value.
        ''' </summary>
        <Category("Network")>
        <DefaultValue(3)>
        <Description("How long Wake On LAN EX should wait for a ping to timeout before continuing. This value is expressed in seconds. Default is 3.")>
        <Browsable(True)>
        Public Property PingAddressBookEntriesTimeOut() As Integer
            Get
                Return _PingAddressBookEntriesTimeOut
            End Get
            Set(ByVal value As Integer)
                _PingAddressBookEntriesTimeOut = value
            End Set
        End Property

        ''' <summary>
        ''' No check ties this flag to PingAddressBookEntries. The two are stored independently, and
        ''' either can be True while the other is False.
        ''' </summary>
        Private _PingAddressBookEntriesAtStartup As Boolean = True
        <Category("Startup")>
        <DefaultValue(True)>
        <Description("If True, the address book entries will be immediately pinged when WoLEX starts instead of waiting for the interval. Has no affect if pinging is disabled. Default is True.")>
        <Browsable(True)>
        Public Property PingAddressBookEntriesAtStartup() As Boolean
            Get
                Return Me._PingAddressBookEntriesAtStartup
            End Get
            Set(ByVal value As Boolean)
                Me._PingAddressBookEntriesAtStartup = value
            End Set
        End Property

        ''' <summary>
        ''' Any integer is stored, including zero or negative values.
        ''' </summary>
        Private _PingAddressBookEntriesThreads As Integer = 3
        <Category("Network")>
        <DefaultValue(3)>
        <Description("The number of con-current threads to use for pinging address book entries. Default is 3.")>
        <Browsable(True)>
        Public Property PingAddressBookEntriesThreads() As Integer
            Get
                Return _PingAddressBookEntriesThreads
            End Get
            Set(ByVal value As Integer)
                _PingAddressBookEntriesThreads = value
            End Set
        End Property

        ''' <summary>
        ''' Stored as given with no range check. The 1000 in the field and in the attribute must
        ''' change together.
        ''' </summary>
        Private _InstrumentationInterval As Integer = 1000
        <Category("Behavior")>
        <Description("")>
        <Browsable(True)>
        <DefaultValue(1000)>
        Public Property InstrumentationInterval() As Integer
            Get
                Return _InstrumentationInterval
            End Get
            Set(value As Integer)
                _InstrumentationInterval = value
            End Set
        End Property

        ''' <summary>
        ''' The DefaultValue string must stay a valid MessageSendType member name. Renaming NetSend
        ''' would break this attribute and the grid's reset.
        ''' </summary>
        Private _MessageType As MessageSendType = MessageSendType.NetSend
        ''' <summary>
        ''' Saved XML holds the enum member name, so renaming a MessageSendType member stops older
        ''' settings from loading this value.
        ''' </summary>
        <Category("Network")>
        <DefaultValue(GetType(MessageSendType), "NetSend")>
        <Description("Used for sending messages. NetSend uses the NET SEND Windows command, and MailSlot is WoLEX's own custom implementation. Neither versions may work on Vista/Windows7.")>
        <Browsable(True)>
        Public Property MessageType() As MessageSendType
            Get
                Return Me._MessageType
            End Get
            Set(ByVal value As MessageSendType)
                Me._MessageType = value
            End Set
        End Property

    End Class
End Namespace
