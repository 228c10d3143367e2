' A control's position and size in a theme are described by a serializable record with four
' integers plus anchor and dock settings, each stored as an XML attribute. When nothing is given,
' it describes a 100 by 100 area at 0,0, anchored top-left and not docked. The constructor
' overloads fill progressively larger subsets of the fields, and any field a constructor does not
' take keeps its initializer value.
Imports System.Windows.Forms
Imports System.Xml.Serialization
Imports System.ComponentModel

Namespace Types.Theming.Types

    <Serializable()> _
    Public Class Layout
        ''' <summary>
        ''' AnchorStyles is a flags enum, so XmlSerializer writes this default as the
        ''' space-separated names "Top Left" and reads the same form back.
        ''' </summary>
        Private _anchor As AnchorStyles = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left)
        Private _dock As DockStyle = System.Windows.Forms.DockStyle.None
        Private _left As Integer = 0
        Private _top As Integer = 0
        Private _width As Integer = 100
        Private _height As Integer = 100

        <Browsable(True), Category(""), Description(""), XmlAttribute()> _
        Public Property Anchor() As AnchorStyles
            Get
                Return Me._anchor
            End Get
            Set(ByVal value As AnchorStyles)
                Me._anchor = value
            End Set
        End Property
        <Browsable(True), Category(""), Description(""), XmlAttribute()> _
        Public Property Dock() As DockStyle
            Get
                Return Me._dock
            End Get
            Set(ByVal value As DockStyle)
                Me._dock = value
            End Set
        End Property
        <Browsable(True), Category(""), Description(""), XmlAttribute()> _
        Public Property Left() As Integer
            Get
                Return Me._left
            End Get
            Set(ByVal value As Integer)
                Me._left = value
            End Set
        End Property
        <Browsable(True), Category(""), Description(""), XmlAttribute()> _
        Public Property Top() As Integer
            Get
                Return Me._top
            End Get
            Set(ByVal value As Integer)
                Me._top = value
            End Set
        End Property
        <Browsable(True), Category(""), Description(""), XmlAttribute()> _
        Public Property Width() As Integer
            Get
                Return Me._width
            End Get
            Set(ByVal value As Integer)
                Me._width = value
            End Set
        End Property
        <Browsable(True), Category(""), Description(""), XmlAttribute()> _
        Public Property Height() As Integer
            Get
                Return Me._height
            End Get
            Set(ByVal value As Integer)
                Me._height = value
            End Set
        End Property
        ''' <summary>
        ''' XmlSerializer needs this public parameterless constructor to create the object before
        ''' setting attributes. A Layout built this way keeps every default.
        ''' </summary>
        Public Sub New()

        End Sub
        ''' <summary>
        ''' Only the size is set here. For example, New Layout(200, 50) gives Left 0, Top 0, Width
        ''' 200, Height 50, anchored Top and Left, with Dock None.
        ''' </summary>
        Public Sub New(ByVal width As Integer, ByVal height As Integer)
            Me._width = width
            Me._height = height
        End Sub
        Public Sub New(ByVal left As Integer, ByVal top As Integer, ByVal width As Integer, ByVal height As Integer)
            Me._left = left
            Me._top = top
            Me._width = width
            Me._height = height
        End Sub
        Public Sub New(ByVal left As Integer, ByVal top As Integer, ByVal width As Integer, ByVal height As Integer, ByVal anchor As AnchorStyles, ByVal dock As DockStyle)
            Me._left = left
            Me._top = top
            Me._width = width
            Me._height = height
            Me._anchor = anchor
            Me._dock = dock
        End Sub
    End Class
End Namespace
