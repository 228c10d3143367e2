' Describes one performance counter category by copying its name, help text and type, and holds
' the PerfCounter entries found in it. Instances sort by category name and print as that name.
Imports System.Xml.Serialization
Namespace Types.Instrumentation
<XmlType("WoLEX.Types.Instrumentation.PerfCounterCategory")>
Public Class PerfCounterCategory
    Implements IComparable(Of PerfCounterCategory)

    ''' <summary>
    ''' category must not be Nothing. Counters starts empty, and filling it is left to callers.
    ''' </summary>
    Public Sub New(ByVal category As PerformanceCounterCategory)
        Me.Category = category.CategoryName
        Try
            Me.Help = category.CategoryHelp
        Catch ex As MissingMethodException
            ' Mono lacks the call behind CategoryHelp; the category then has no help text.
            Me.Help = ""
        End Try
        Me.Type = category.CategoryType
        Me.Counters = New List(Of PerfCounter)
    End Sub

    Public Property Category() As String
        Get
            Return _Category
        End Get
        Set(ByVal value As String)
            _Category = value
        End Set
    End Property
    Private _Category As String

    Public Property Help() As String
        Get
            Return _Help
        End Get
        Set(ByVal value As String)
            _Help = value
        End Set
    End Property
    Private _Help As String

    Public Property Type() As PerformanceCounterCategoryType
        Get
            Return _Type
        End Get
        Set(ByVal value As PerformanceCounterCategoryType)
            _Type = value
        End Set
    End Property
    Private _Type As PerformanceCounterCategoryType

    Public Property Counters() As List(Of PerfCounter)
        Get
            Return _Counters
        End Get
        Set(ByVal value As List(Of PerfCounter))
            _Counters = value
        End Set
    End Property
    Private _Counters As List(Of PerfCounter)

    ''' <summary>
    ''' Uses culture-sensitive String.Compare, where Nothing sorts before any string; for example,
    ''' Memory sorts before Processor because the result is negative. other itself must not be
    ''' Nothing.
    ''' </summary>
    Public Function CompareTo(ByVal other As PerfCounterCategory) As Integer Implements IComparable(Of PerfCounterCategory).CompareTo
        Return String.Compare(Category, other.Category)
    End Function
    ''' <summary>
    ''' Falls back to the type name when Category is Nothing or empty, so a list never shows a blank
    ''' entry.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return If(Category IsNot Nothing AndAlso Category.Length > 0, Category, MyBase.ToString)
    End Function

End Class
End Namespace
