' Groups a named, versioned and dated collection of instrumentation entries. Both constructors
' create the list, so List is never Nothing after construction. Because the property is read-only,
' the collection is filled by adding to this instance rather than by assigning a new one, which is
' how XmlSerializer fills read-only collection properties on load.
Imports System.Xml.Serialization
Namespace Types
<XmlType("Types.InstrumentPool")>
Public Class InstrumentPool

    Public Sub New(ByVal name As String, ByVal version As System.Version, ByVal dateStamp As DateTime, ByVal description As String)
        Me.Name = name
        Me.Version = version
        Me.DateStamp = dateStamp
        Me.Description = description
        _List = New Collections.Generic.List(Of DeviceClasses.ExtendedInstrumentation.Instrument)
    End Sub
    ''' <summary>
    ''' Parameterless form for serializers: Name, Version and Description stay Nothing and DateStamp
    ''' holds DateTime.MinValue until set.
    ''' </summary>
    Public Sub New()
        _List = New Collections.Generic.List(Of DeviceClasses.ExtendedInstrumentation.Instrument)
    End Sub

    Public Property Name() As String
        Get
            Return _Name
        End Get
        Set(ByVal value As String)
            _Name = value
        End Set
    End Property
    Private _Name As String

    Public Property Version() As System.Version
        Get
            Return _Version
        End Get
        Set(ByVal value As System.Version)
            _Version = value
        End Set
    End Property
    Private _Version As System.Version

    Public Property DateStamp() As DateTime
        Get
            Return _DateStamp
        End Get
        Set(ByVal value As DateTime)
            _DateStamp = value
        End Set
    End Property
    Private _DateStamp As DateTime

    Public Property Description() As String
        Get
            Return _Description
        End Get
        Set(ByVal value As String)
            _Description = value
        End Set
    End Property
    Private _Description As String

    Public ReadOnly Property List() As Collections.Generic.List(Of DeviceClasses.ExtendedInstrumentation.Instrument)
        Get
            Return _List
        End Get
    End Property
    Private _List As Collections.Generic.List(Of DeviceClasses.ExtendedInstrumentation.Instrument)

End Class
End Namespace
