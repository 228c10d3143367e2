' Describes where a remote address book is fetched from and how it is synchronised: URL, sync
' mode, interval, time of the last sync and credentials. The owning AddressBook is kept as a
' back-reference that is hidden from XML, JSON and the property grid. An instance built through
' the parameterless constructor, as a deserialiser does, therefore has no Parent until one is
' supplied. The ShouldSerialize methods leave default or empty values out of the output written by
' serialisers that follow that naming convention.
Imports System.ComponentModel
Imports System.Xml.Serialization
Imports Newtonsoft.Json
Imports WakeOnLanEX.Types.AddressBook

Namespace Types.AddressBookClasses

    <XmlType("Types.AddressBookClasses.RemoteSource")>
    Public Class RemoteSource
        Private _parent As AddressBook
        Private _url As String = ""
        Private _syncType As RemoteSourceSyncTypes = RemoteSourceSyncTypes.Auto
        ''' <summary>
        ''' Zero is the declared default, and this class attaches no unit or range check to the
        ''' value.
        ''' </summary>
        Private _syncInterval As Long
        Private _lastSynchronised As DateTime?
        Private _userName As String = ""
        Private _password As String = ""

        Public Sub New(parent As AddressBook)
            _parent = parent
        End Sub

        Public Sub New()
        End Sub

        <Browsable(False), XmlIgnore, JsonIgnore>
        Public ReadOnly Property Parent() As AddressBook
            Get
                Return _parent
            End Get
        End Property

        <Category(""), Description(""), Browsable(True), DefaultValue("")>
        Public Property Url As String
            Get
                Return _url
            End Get
            Set(value As String)
                _url = value
            End Set
        End Property

        <Category(""), Description(""), Browsable(True)>
        Public Property SyncType As RemoteSourceSyncTypes
            Get
                Return _syncType
            End Get
            Set(value As RemoteSourceSyncTypes)
                _syncType = value
            End Set
        End Property

        ''' <summary>
        ''' SyncType has no DefaultValue attribute, so this method is what keeps the default Auto
        ''' out of serialised output. None and Manual are always written.
        ''' </summary>
        Public Function ShouldSerializeSyncType() As Boolean
            Return _syncType <> RemoteSourceSyncTypes.Auto
        End Function

        <Category(""), Description(""), Browsable(True), DefaultValue(0)>
        Public Property SyncInterval As Long
            Get
                Return _syncInterval
            End Get
            Set(value As Long)
                _syncInterval = value
            End Set
        End Property

        <Category(""), Description(""), Browsable(True)>
        Public Property LastSynchronised As DateTime?
            Get
                Return _lastSynchronised
            End Get
            Set(value As DateTime?)
                _lastSynchronised = value
            End Set
        End Property

        ''' <summary>
        ''' For a nullable DateTime the IsNot Nothing test means the same as HasValue, so the
        ''' property is written only once a sync time has been recorded.
        ''' </summary>
        Public Function ShouldSerializeLastSynchronised() As Boolean
            Return _lastSynchronised IsNot Nothing AndAlso _lastSynchronised.HasValue
        End Function

        <Category(""), Description(""), Browsable(True), DefaultValue("")>
        Public Property UserName As String
            Get
                Return _userName
            End Get
            Set(value As String)
                _userName = value
            End Set
        End Property

        ''' <summary>
        ''' The JsonConverter attribute sends this plain string through SecureStringConverter when
        ''' it is written to or read from JSON. No converter is attached for XML, so XML
        ''' serialisation handles it as an ordinary string property.
        ''' </summary>
        <Category(""), Description(""), Browsable(True), DefaultValue(""), JsonConverter(GetType(FW.IO.JsonConverters.SecureStringConverter))>
        Public Property Password As String
            Get
                Return _password
            End Get
            Set(value As String)
                _password = value
            End Set
        End Property


    End Class

End Namespace
