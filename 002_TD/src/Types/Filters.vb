' Defines a filter set and the filters it contains. Both are XML-serializable and shown in
' property grids under Behavior. A FilterSet has its own name, enabled flag, comparison and value,
' plus a list of Filter items. A Filter pairs a field to test with a value and a comparison. The
' DefaultValue attributes on Enabled, Comparison and Field match their field initializers, so
' those values stay omitted by XmlSerializer until changed. Nothing here evaluates the settings.
Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace Types

    <System.Xml.Serialization.XmlType("TD.Types.FilterSet")>
    Public Class FilterSet

        Private _Name As String
        <Category("Behavior")>
        <Description("")>
        <Browsable(True)>
        <DefaultValue("")>
        Public Property Name() As String
            Get
                Return _Name
            End Get
            Set(ByVal value As String)
                _Name = value
            End Set
        End Property

        ''' <summary>
        ''' Starts True, the same as DefaultValue(True), so a new set is enabled and writes no
        ''' Enabled value.
        ''' </summary>
        Private _Enabled As Boolean = True
        <Category("Behavior")>
        <Description("")>
        <Browsable(True)>
        <DefaultValue(True)>
        Public Property Enabled() As Boolean
            Get
                Return _Enabled
            End Get
            Set(ByVal value As Boolean)
                _Enabled = value
            End Set
        End Property

        ''' <summary>
        ''' Uses the GeneralComparison enum nested in Filter. The string "Equal" in DefaultValue is
        ''' converted by member name, so it must track that member's name.
        ''' </summary>
        Private _Comparison As Filter.GeneralComparison = Filter.GeneralComparison.Equal
        <Category("Behavior")>
        <Description("")>
        <Browsable(True)>
        <DefaultValue(GetType(Filter.GeneralComparison), "Equal")>
        Public Property Comparison() As Filter.GeneralComparison
            Get
                Return _Comparison
            End Get
            Set(ByVal value As Filter.GeneralComparison)
                _Comparison = value
            End Set
        End Property

        Private _Value As String
        <Category("Behavior")>
        <Description("")>
        <Browsable(True)>
        <DefaultValue("")>
        Public Property Value() As String
            Get
                Return _Value
            End Get
            Set(ByVal value As String)
                _Value = value
            End Set
        End Property

        ''' <summary>
        ''' The constructor starts this list empty, so a set holds no filters until some are added.
        ''' </summary>
        Private _Filters As List(Of Filter)
        <Category("Behavior")>
        <Description("")>
        <Browsable(True)>
        Public Property Filters() As List(Of Filter)
            Get
                Return _Filters
            End Get
            Set(ByVal value As List(Of Filter))
                _Filters = value
            End Set
        End Property

        ''' <summary>
        ''' Returns False for Nothing or an empty list, so a set with no filters produces no Filters
        ''' element.
        ''' </summary>
        <EditorBrowsable(EditorBrowsableState.Advanced)>
        <Browsable(False)>
        Public Function ShouldSerializeFilters() As Boolean
            Return (_Filters IsNot Nothing AndAlso _Filters.Count > 0)
        End Function

        Public Sub New()
            _Filters = New List(Of Filter)
        End Sub

    End Class

    <System.Xml.Serialization.XmlType("TD.Types.Filter")>
    Public Class Filter

        Private _Name As String
        <Category("Behavior")>
        <Description("")>
        <Browsable(True)>
        <DefaultValue("")>
        Public Property Name() As String
            Get
                Return _Name
            End Get
            Set(ByVal value As String)
                _Name = value
            End Set
        End Property

        ''' <summary>
        ''' Fields has one member, Text, so Text is the only named value this can hold.
        ''' </summary>
        Private _Field As Fields = Fields.Text
        <Category("Behavior")>
        <Description("")>
        <Browsable(True)>
        <DefaultValue(GetType(Filter.Fields), "Text")>
        Public Property Field() As Fields
            Get
                Return _Field
            End Get
            Set(ByVal value As Fields)
                _Field = value
            End Set
        End Property

        ''' <summary>
        ''' The XmlType names give the nested enums flat type names in the serialized form.
        ''' </summary>
        <System.Xml.Serialization.XmlType("TD.Types.Fields")>
        <EditorBrowsable(EditorBrowsableState.Advanced)>
        Public Enum Fields
            Text
        End Enum

        Private _Value As String
        <Category("Behavior")>
        <Description("")>
        <Browsable(True)>
        <DefaultValue("")>
        Public Property Value() As String
            Get
                Return _Value
            End Get
            Set(ByVal value As String)
                _Value = value
            End Set
        End Property

        Private _Comparison As Filter.GeneralComparison = Filter.GeneralComparison.Equal
        <Category("Behavior")>
        <Description("")>
        <Browsable(True)>
        <DefaultValue(GetType(Filter.GeneralComparison), "Equal")>
        Public Property Comparison() As Filter.GeneralComparison
            Get
                Return _Comparison
            End Get
            Set(ByVal value As Filter.GeneralComparison)
                _Comparison = value
            End Set
        End Property

        ''' <summary>
        ''' Shared by FilterSet and Filter, whose Comparison properties both default to Equal.
        ''' </summary>
        <System.Xml.Serialization.XmlType("TD.Types.GeneralComparison")>
        <EditorBrowsable(EditorBrowsableState.Advanced)>
        Public Enum GeneralComparison
            [Equal]
            NotEqual
        End Enum

        <System.Xml.Serialization.XmlType("TD.Types.DateComparison")>
        <EditorBrowsable(EditorBrowsableState.Advanced)>
        Public Enum DateComparison
            Before
            After
            [At]
        End Enum

        Private _Enabled As Boolean = True
        <Category("Behavior")>
        <Description("")>
        <Browsable(True)>
        <DefaultValue(True)>
        Public Property Enabled() As Boolean
            Get
                Return _Enabled
            End Get
            Set(ByVal value As Boolean)
                _Enabled = value
            End Set
        End Property

        ''' <summary>
        ''' XmlSerializer needs this parameterless constructor. It leaves Name and Value as Nothing.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' Sets only the backing fields. Field, Comparison and Enabled keep their initialized
        ''' values Text, Equal and True.
        ''' </summary>
        Public Sub New(name As String, value As String)
            _Name = name
            _Value = value
        End Sub

        Public Sub New(name As String)
            _Name = name
        End Sub

    End Class

End Namespace
