Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports Sides = FW.Forms.Common.Structures.Sides

Namespace Forms.Controls
''' <summary>
''' A panel whose background is a colour blend at an angle, a given brush, or plain BackColor,
''' with coloured edge lines and an optional gloss.
''' </summary>
Public Class FlexiPanel
    Inherits Panel

    ''' <summary>
    ''' Chooses the fill that OnPaintBackground uses. A mode whose brush or blend is not usable
    ''' falls back to the base BackColor painting.
    ''' </summary>
    Public Enum BackgroundModeFlag
        ''' <summary>BackgroundBlend at BackgroundAngle.</summary>
        Blend
        ''' <summary>Plain BackColor.</summary>
        None
        ''' <summary>BackgroundBrush.</summary>
        AlternateBrush
    End Enum

    ''' <summary>
    ''' Stored on each Border. OnPaintBackground does not read Style; it draws every border as a
    ''' one-pixel line in that border's Color.
    ''' </summary>
    Public Enum BorderStyleFlag
        ''' <summary>A solid line.</summary>
        All
    End Enum

    ''' <summary>One edge definition: which sides get a line of which colour.</summary>
    Public Class Border
        Public Property Style As BorderStyleFlag
        ''' <summary>
        ''' Read as flags: each of Top, Bottom, Left and Right that is set here gets its own line.
        ''' </summary>
        Public Property Sides As Sides
        Public Property Color As Color
    End Class

    ''' <summary>The edge lines of a <see cref="FlexiPanel"/>.</summary>
    Public Class BorderCollection
        Inherits List(Of Border)

        ''' <summary>
        ''' The panel to repaint after Add. List members such as Remove or Clear do not call
        ''' Invalidate, so their changes show only at the next repaint.
        ''' </summary>
        Private ReadOnly _owner As Control

        ''' <summary>
        ''' Friend, so only code in this assembly, here FlexiPanel itself, can create the collection
        ''' with its owner.
        ''' </summary>
        Friend Sub New(owner As Control)
            _owner = owner
        End Sub

        ''' <summary>
        ''' Builds a Border from the three values, appends it, then invalidates the owner so the new
        ''' line appears on the next paint.
        ''' </summary>
        Public Overloads Sub Add(style As BorderStyleFlag, sides As Sides, color As Color)
            MyBase.Add(New Border With {.Style = style, .Sides = sides, .Color = color})
            _owner.Invalidate()
        End Sub
    End Class

    ''' <summary>
    ''' The default is Blend, but while _backgroundBlend is Nothing the panel paints plain BackColor
    ''' until a blend with at least two colours is set.
    ''' </summary>
    Private _backgroundMode As BackgroundModeFlag = BackgroundModeFlag.Blend
    Private _backgroundBlend As ColorBlend
    Private _backgroundBrush As Brush
    ''' <summary>
    ''' Degrees, passed to LinearGradientBrush, which measures clockwise from the x-axis. So 90 runs
    ''' the blend from top to bottom, and 0 from left to right.
    ''' </summary>
    Private _backgroundAngle As Single = 90.0F
    Private _highlightColor As Color = Color.Empty

    Public Sub New()
        ' UserPaint and AllPaintingInWmPaint send background painting through the
        ' OnPaintBackground override. ResizeRedraw repaints the whole client area on every resize,
        ' so the blend and edges are recomputed for the new size.
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.UserPaint, True)
        ' Passing Me lets BorderCollection.Add invalidate this panel.
        Me.Borders = New BorderCollection(Me)
    End Sub

    ''' <summary>
    ''' Not serialized by the designer and hidden in the property grid, so borders have to be added
    ''' in code.
    ''' </summary>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(False)>
    Public ReadOnly Property Borders As BorderCollection

    Public Property BackgroundMode As BackgroundModeFlag
        Get
            Return _backgroundMode
        End Get
        Set(value As BackgroundModeFlag)
            _backgroundMode = value
            Me.Invalidate()
        End Set
    End Property

    Public Property BackgroundBlend As ColorBlend
        Get
            Return _backgroundBlend
        End Get
        Set(value As ColorBlend)
            _backgroundBlend = value
            Me.Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' The panel paints with this brush but never disposes it. The code that set it keeps
    ''' ownership.
    ''' </summary>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(False)>
    Public Property BackgroundBrush As Brush
        Get
            Return _backgroundBrush
        End Get
        Set(value As Brush)
            _backgroundBrush = value
            Me.Invalidate()
        End Set
    End Property

    Public Property BackgroundAngle As Single
        Get
            Return _backgroundAngle
        End Get
        Set(value As Single)
            _backgroundAngle = value
            Me.Invalidate()
        End Set
    End Property

    ''' <summary>Colour of a gloss over the upper half; Empty for none.</summary>
    Public Property HighlightColor As Color
        Get
            Return _highlightColor
        End Get
        Set(value As Color)
            _highlightColor = value
            Me.Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' The whole look (fill, gloss, edge lines) is painted here rather than in OnPaint, so child
    ''' controls are drawn over it.
    ''' </summary>
    Protected Overrides Sub OnPaintBackground(e As PaintEventArgs)
        Dim g = e.Graphics
        Dim rect = Me.ClientRectangle
        ' A zero-sized client area, for example while minimised, paints nothing.
        ' LinearGradientBrush throws on an empty rectangle.
        If rect.Width <= 0 OrElse rect.Height <= 0 Then Return
        ' The clear to BackColor comes first, so any transparent parts of the brush show BackColor
        ' instead of leftover pixels.
        If _backgroundMode = BackgroundModeFlag.AlternateBrush AndAlso _backgroundBrush IsNot Nothing Then
            g.Clear(Me.BackColor)
            g.FillRectangle(_backgroundBrush, rect)
        ElseIf _backgroundMode = BackgroundModeFlag.Blend AndAlso _backgroundBlend IsNot Nothing AndAlso _backgroundBlend.Colors.Length > 1 Then
            Using b As New LinearGradientBrush(rect, Color.Black, Color.White, _backgroundAngle)
                b.InterpolationColors = _backgroundBlend
                g.FillRectangle(b, rect)
            End Using
        Else
            ' Base painting fills with BackColor and any BackgroundImage.
            MyBase.OnPaintBackground(e)
        End If

        ' A height of 1 gives a zero-row gloss (1 \ 2 = 0), so the gloss needs at least two rows.
        If Not _highlightColor.IsEmpty AndAlso rect.Height > 1 Then
            ' Integer half: a height of 101 gives a gloss 50 rows tall.
            Dim gloss As New Rectangle(0, 0, rect.Width, rect.Height \ 2)
            ' The gloss opacity is capped at 96. An opaque colour (A = 255) paints at 96, while A
            ' = 40 stays 40.
            Using b As New SolidBrush(Color.FromArgb(Math.Min(_highlightColor.A, CByte(96)), _highlightColor))
                g.FillRectangle(b, gloss)
            End Using
        End If

        ' Lines sit on the last pixel row and column. For example, a width of 100 puts the right
        ' line at x = 99.
        Dim w = rect.Width - 1, h = rect.Height - 1
        ' Borders draw in list order, so where two entries share a side the later colour covers
        ' the earlier.
        For Each edge In Me.Borders
            Using p As New Pen(edge.Color)
                If edge.Sides.HasFlag(Sides.Top) Then g.DrawLine(p, 0, 0, w, 0)
                If edge.Sides.HasFlag(Sides.Bottom) Then g.DrawLine(p, 0, h, w, h)
                If edge.Sides.HasFlag(Sides.Left) Then g.DrawLine(p, 0, 0, 0, h)
                If edge.Sides.HasFlag(Sides.Right) Then g.DrawLine(p, w, 0, w, h)
            End Using
        Next
    End Sub
End Class
End Namespace
