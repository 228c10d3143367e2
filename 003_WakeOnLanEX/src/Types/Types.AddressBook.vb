' Models one address book: its identity (Guid, name, description), flags for loading and editing,
' the kind of source its entries come from, and the list of Device entries. The constructor
' creates both LocalSource and RemoteSource with this book as parent and assigns a new upper-case
' GUID, so both source objects exist whichever Source is selected. FileName is hidden from XML and
' JSON, so a loaded book keeps whatever path the caller assigns to it. Nothing here sets the
' Parent of devices added to Entries.
Imports System.ComponentModel
Imports System.Xml.Serialization
Imports Newtonsoft.Json

Namespace Types

    <XmlType("Types.AddressBook")>
    Public Class AddressBook

#Region "Enumerations"
        <EditorBrowsable(EditorBrowsableState.Advanced)>
        Public Enum Sources
            Local
            RemoteHttp
        End Enum

        ''' <summary>
        ''' The members have explicit numbers, so a sync type stored as a number maps back to the
        ''' same member even if the members are reordered.
        ''' </summary>
        <EditorBrowsable(EditorBrowsableState.Advanced)>
        Public Enum RemoteSourceSyncTypes
            None = 0
            Manual = 1
            Auto = 2
        End Enum

#End Region
#Region "Constants"
        ''' <summary>
        ''' Const filename extension for AddressBooks
        ''' </summary>
        Public Const FILE_EXTENSION As String = "jso"

#End Region
#Region "Fields"

        Private _fileName As String = ""
        Private _guid As String = ""
        Private _name As String = "Default"
        Private _description As String = ""
        Private _isEnabled As Boolean = True
        Private _isReadOnly As Boolean
        Private _source As Sources = Sources.Local
        Private _localSource As AddressBookClasses.LocalSource
        Private _remoteSource As AddressBookClasses.RemoteSource
        Private _entries As New List(Of Device)

#End Region
#Region "Defaults"

        Public Sub New()

            ' The sources get Me as parent only here. If a serialiser later replaces LocalSource
            ' or RemoteSource with an instance built by its parameterless constructor, that
            ' instance's Parent is Nothing.
            _localSource = New AddressBookClasses.LocalSource(Me)
            _remoteSource = New AddressBookClasses.RemoteSource(Me)

            ' On a fresh instance _guid still holds its empty initialiser, so a new upper-case
            ' GUID is assigned. A deserialiser that then sets Guid overwrites it with the stored
            ' value.
            If FW.ExtensionMethods.StringExtensions.IsEmpty(_guid, True) Then _guid = System.Guid.NewGuid().ToString.ToUpper

        End Sub

#End Region
#Region "Properties"

        <Category(""), Description(""), Browsable(True), DefaultValue("")>
        <XmlIgnore, JsonIgnore>
        Public Property FileName As String
            Get
                Return _fileName
            End Get
            Set(ByVal value As String)
                _fileName = value
            End Set
        End Property

        <Category(""), Description(""), Browsable(True), DefaultValue("")>
        Public Property Guid As String
            Get
                Return _guid
            End Get
            Set(ByVal value As String)
                _guid = value
            End Set
        End Property

        Public Property Name As String
            Get
                Return _name
            End Get
            Set(ByVal value As String)
                _name = value
            End Set
        End Property

        Public Property Description As String
            Get
                Return _description
            End Get
            Set(ByVal value As String)
                _description = value
            End Set
        End Property

        ''' <summary>
        ''' Set whether the addressbook should load
        ''' </summary>
        <Category(""), Description(""), Browsable(True), DefaultValue(True)>
        Public Property IsEnabled As Boolean
            Get
                Return _isEnabled
            End Get
            Set(value As Boolean)
                _isEnabled = value
            End Set
        End Property

        ''' <summary>
        ''' Sets or gets whether this addressbook can be edited
        ''' </summary>
        <Category(""), Description(""), Browsable(True), DefaultValue(False)>
        Public Property IsReadOnly As Boolean
            Get
                Return _isReadOnly
            End Get
            Set(value As Boolean)
                _isReadOnly = value
            End Set
        End Property

        <Category(""), Description(""), Browsable(True), DefaultValue(GetType(Sources), "Local")>
        Public Property Source As Sources
            Get
                Return _source
            End Get
            Set(value As Sources)
                _source = value
            End Set
        End Property

        <Category(""), Description(""), Browsable(True)>
        Public Property LocalSource As AddressBookClasses.LocalSource
            Get
                Return _localSource
            End Get
            Set(value As AddressBookClasses.LocalSource)
                _localSource = value
            End Set
        End Property

        ''' <summary>
        ''' The source objects have no DefaultValue, so this check only skips writing them when they
        ''' have been set to Nothing.
        ''' </summary>
        Public Function ShouldSerializeLocalSource() As Boolean
            Return _localSource IsNot Nothing
        End Function

        <Category(""), Description(""), Browsable(True)>
        Public Property RemoteSource As AddressBookClasses.RemoteSource
            Get
                Return _remoteSource
            End Get
            Set(value As AddressBookClasses.RemoteSource)
                _remoteSource = value
            End Set
        End Property

        Public Function ShouldSerializeRemoteSource() As Boolean
            Return _remoteSource IsNot Nothing
        End Function

        <Category(""), Description(""), Browsable(True)>
        Public Property Entries As List(Of Device)
            Get
                ' CType to the same type changes nothing. The getter hands out the live list, so
                ' callers add and remove devices on it directly.
                Return CType(_entries, List(Of Device))
            End Get
            Set(value As List(Of Device))
                ' The setter accepts Nothing, which also makes ShouldSerializeEntries return
                ' False.
                _entries = CType(value, List(Of Device))
            End Set
        End Property

        Public Function ShouldSerializeEntries() As Boolean
            ' An empty list is skipped as well, so a book with no devices is written without
            ' Entries. On load, the initialiser's empty list stays in place when no entries are
            ' read.
            Return _entries IsNot Nothing AndAlso _entries.Count > 0
        End Function

#End Region
#Region "Methods"

        ''' <summary>
        ''' Maps Source to display text. Case Else catches a number cast into Sources outside its
        ''' two members; for example, CType(5, Sources) gives "&lt;unknown&gt;".
        ''' </summary>
        Public Function GetSourceAsReadableString() As String

            Select Case _source
                Case Sources.Local : Return "Local"
                Case Sources.RemoteHttp : Return "Remote (HTTP)"
                Case Else : Return "<unknown>"
            End Select

        End Function

        Public Overrides Function ToString() As String
            ' A Nothing or empty name falls back to "<no-name>", so the result is never empty.
            Return If(_name Is Nothing OrElse _name.Length <= 0, "<no-name>", _name)
        End Function

#End Region

    End Class

End Namespace
