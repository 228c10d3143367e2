' Wraps one performance counter, or a set of counters with their instance names, under a
' PerfCounterCategory. Setting PerformanceCounter is the only way Name, Help and Type change,
' since they are read-only copies of the live counter's fields. The live counter is excluded from
' XML and JSON. Name, Help and Type have no setters, so a deserialized instance keeps them at
' their initial values.
Imports System.Xml.Serialization
Namespace Types.Instrumentation
<XmlType("WoLEX.Types.Instrumentation.PerfCounter")>
Public Class PerfCounter

    Private _parent As PerfCounterCategory

    ''' <summary>
    ''' Copies the items into this instance's own lists, so later changes to pc do not change
    ''' Counters; neither argument may be Nothing. Name, Help and Type stay empty because
    ''' PerformanceCounter is not set here.
    ''' </summary>
    Public Sub New(ByVal category As PerfCounterCategory, ByVal pc As List(Of PerformanceCounter), ByVal instances As String())
        _parent = category
        For Each o As PerformanceCounter In pc
            _counters.Add(o)
        Next
        For Each o As String In instances
            _instances.Add(o)
        Next
    End Sub

    ''' <summary>
    ''' Assigns through the property, not the field, so Name, Help and Type are filled from the
    ''' counter.
    ''' </summary>
    Public Sub New(ByVal category As PerfCounterCategory, ByVal counter As PerformanceCounter)
        _parent = category
        PerformanceCounter = counter
    End Sub
    Public Sub New()
    End Sub

    <ComponentModel.Category("")>
    <ComponentModel.Description("")>
    <ComponentModel.Browsable(True)>
    Public ReadOnly Property Parent As PerfCounterCategory
        Get
            Return _parent
        End Get
    End Property

    Private _name As String = ""
    <ComponentModel.Category("")>
    <ComponentModel.Description("")>
    <ComponentModel.Browsable(True)>
    <ComponentModel.DefaultValue("")>
    Public ReadOnly Property Name As String
        Get
            Return _name
        End Get
    End Property

    Private _help As String = ""
    <ComponentModel.Category("")>
    <ComponentModel.Description("")>
    <ComponentModel.Browsable(True)>
    <ComponentModel.DefaultValue("")>
    Public ReadOnly Property Help As String
        Get
            Return _help
        End Get
    End Property

    Private _type As PerformanceCounterType
    <ComponentModel.Category("")>
    <ComponentModel.Description("")>
    <ComponentModel.Browsable(True)>
    <ComponentModel.DefaultValue(GetType(PerformanceCounterType), Nothing)>
    Public ReadOnly Property Type As PerformanceCounterType
        Get
            Return _type
        End Get
    End Property

    Private _performanceCounter As PerformanceCounter
    <ComponentModel.Category("")>
    <ComponentModel.Description("")>
    <ComponentModel.Browsable(True)>
    <ComponentModel.DefaultValue(GetType(PerformanceCounter), Nothing)>
    <Newtonsoft.Json.JsonIgnore()>
    <XmlIgnore()>
    Public Property PerformanceCounter() As PerformanceCounter
        Get
            Return _performanceCounter
        End Get
        Set(ByVal value As PerformanceCounter)
            _performanceCounter = value
            ' A Nothing counter resets the copies: empty strings, and Nothing for Type, which
            ' becomes the enum's zero value.
            _name = If(_performanceCounter IsNot Nothing, _performanceCounter.CounterName, "")
            _help = If(_performanceCounter IsNot Nothing, _performanceCounter.CounterHelp, "")
            _type = If(_performanceCounter IsNot Nothing, _performanceCounter.CounterType, Nothing)
        End Set
    End Property

    ''' <summary>
    ''' Starts as an empty list; the setter can replace it with any list, including Nothing.
    ''' </summary>
    Private _counters As New List(Of PerformanceCounter)
    <ComponentModel.Category("")>
    <ComponentModel.Description("")>
    <ComponentModel.Browsable(True)>
    Public Property Counters() As List(Of PerformanceCounter)
        Get
            Return _counters
        End Get
        Set(ByVal value As List(Of PerformanceCounter))
            _counters = value
        End Set
    End Property

    Private _instances As New List(Of String)
    <ComponentModel.Category("")>
    <ComponentModel.Description("")>
    <ComponentModel.Browsable(True)>
    Public Property Instances() As List(Of String)
        Get
            Return _instances
        End Get
        Set(ByVal value As List(Of String))
            _instances = value
        End Set
    End Property

End Class
End Namespace
