' Theme values for a ToolStrip add only the layout style on top of the shared Control settings,
' and Apply sets both.
Imports System.Windows.Forms
Imports System.Xml.Serialization

Imports System.ComponentModel

Namespace Types.Theming.Types

    <Serializable()> _
    Public Class ToolBar
        Inherits Theming.Types.Control
        Private _layoutStyle As ToolStripLayoutStyle = ToolStripLayoutStyle.HorizontalStackWithOverflow

        <Browsable(True), Category(""), Description(""), XmlAttribute()> _
        Public Property LayoutStyle() As ToolStripLayoutStyle
            Get
                Return Me._layoutStyle
            End Get
            Set(ByVal value As ToolStripLayoutStyle)
                Me._layoutStyle = value
            End Set
        End Property
        ''' <summary>
        ''' The base settings are applied first, and then LayoutStyle is set, which defaults to
        ''' horizontal stacking with overflow.
        ''' </summary>
        Friend Overloads Sub Apply(ByVal toolBar As ToolStrip)
            MyBase.Apply(toolBar)
            toolBar.LayoutStyle = Me._layoutStyle
        End Sub
    End Class
End Namespace
