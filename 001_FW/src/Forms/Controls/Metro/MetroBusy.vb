Imports System.ComponentModel
Imports FW.Themes

Namespace Forms.Controls.Metro

    ''' <summary>
    ''' Busy indicator: a row of segments in which a lit segment moves, leaving a fading trail, while
    ''' the indicator runs.
    ''' </summary>
    Public Class MetroBusy
        Inherits Control
        Implements IThemed

        ''' <summary>Segment shape, or (SteadyScrambleFade) segments lit at random.</summary>
        Public Enum StyleFlag
            ''' <summary>
            ''' Blocks, None and Bounce are the zero members, so the auto-properties start with
            ''' them, as their DefaultValue attributes say. Blocks is also the shape that
            ''' SteadyScrambleFade draws, because OnPaint tests only for Rhombus.
            ''' </summary>
            Blocks = 0
            Rhombus = 1
            SteadyScrambleFade = 2
        End Enum

        ''' <summary>Star draws the lit segment as a four-pointed star.</summary>
        Public Enum StyleEffectFlag
            None = 0
            Star = 1
        End Enum

        ''' <summary>Way the lit segment travels; Forwards follows the reading direction, Bounce goes to and fro.</summary>
        Public Enum DirectionFlag
            Bounce = 0
            Forwards = 1
            Left = 2
            Right = 3
        End Enum

        ''' <summary>
        ''' Each Tick moves the animation one step. The timer is created with the field, so
        ''' AnimationInterval can read and write it before the handle exists. This control owns it
        ''' and releases it in Dispose.
        ''' </summary>
        Private WithEvents timer As New System.Windows.Forms.Timer() With {.Interval = 100}
        Private ReadOnly random As New Random()
        ''' <summary>
        ''' Brightness of each segment, from 0 to 1. Nothing means no step has run since the last
        ''' reset, and OnPaint then draws every segment unlit.
        ''' </summary>
        Private levels As Single()
        ''' <summary>
        ''' Index of the lit segment, -1 before the first step. From -1 the first Right or Bounce
        ''' step lands on 0 and the first Left step lands on the last segment.
        ''' </summary>
        Private position As Integer = -1
        ''' <summary>
        ''' Heading of a bounce, +1 or -1. Stop and Segments do not reset it. From -1 a backward
        ''' step flips at once, so the first step still lands on 0.
        ''' </summary>
        Private stepSign As Integer = 1
        Private _segments As Integer = 10
        Private _backTheme, _foreTheme, _segmentActiveTheme, _segmentInactiveTheme As AccentedColor

        Public Sub New()
            ' Double buffering stops the repaint on every tick from flickering. ResizeRedraw is
            ' needed because segment widths come from the client width.
            SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.OptimizedDoubleBuffer Or
                     ControlStyles.AllPaintingInWmPaint Or ControlStyles.ResizeRedraw Or ControlStyles.UserPaint, True)
            Size = New Size(100, 6)
        End Sub

        <DefaultValue(GetType(StyleFlag), "Blocks")>
        Public Property IndicatorStyle As StyleFlag

        <DefaultValue(GetType(StyleEffectFlag), "None")>
        Public Property StyleEffect As StyleEffectFlag

        <DefaultValue(GetType(DirectionFlag), "Bounce")>
        Public Property Direction As DirectionFlag

        <DefaultValue(10)>
        Public Property Segments As Integer
            Get
                Return _segments
            End Get
            Set(value As Integer)
                ' The floor of 1 keeps the Mod and the width division in the tick and paint code
                ' from seeing zero. Clearing levels and position restarts the trail, because old
                ' indices could lie past the new end.
                _segments = Math.Max(1, value)
                levels = Nothing
                position = -1
                Invalidate()
            End Set
        End Property

        ''' <summary>Milliseconds between steps.</summary>
        <DefaultValue(100)>
        Public Property AnimationInterval As Integer
            Get
                Return timer.Interval
            End Get
            Set(value As Integer)
                ' The Windows Forms timer rejects an interval of zero or less, so the value is
                ' held at 1 ms or more.
                timer.Interval = Math.Max(1, value)
            End Set
        End Property

        <DefaultValue(GetType(AccentedColor), "Normal")>
        Public Property BackTheme As AccentedColor
            Get
                Return _backTheme
            End Get
            Set(value As AccentedColor)
                _backTheme = value
                ApplyTheme()
            End Set
        End Property

        <DefaultValue(GetType(AccentedColor), "Normal")>
        Public Property ForeTheme As AccentedColor
            Get
                Return _foreTheme
            End Get
            Set(value As AccentedColor)
                _foreTheme = value
                ApplyTheme()
            End Set
        End Property

        ''' <summary>Colour of the lit segment; Normal uses ForeColor.</summary>
        <DefaultValue(GetType(AccentedColor), "Normal")>
        Public Property SegmentActiveTheme As AccentedColor
            Get
                Return _segmentActiveTheme
            End Get
            Set(value As AccentedColor)
                _segmentActiveTheme = value
                Invalidate()
            End Set
        End Property

        ''' <summary>Colour of the unlit segments; Normal uses a faint ForeColor.</summary>
        <DefaultValue(GetType(AccentedColor), "Normal")>
        Public Property SegmentInactiveTheme As AccentedColor
            Get
                Return _segmentInactiveTheme
            End Get
            Set(value As AccentedColor)
                _segmentInactiveTheme = value
                Invalidate()
            End Set
        End Property

        Public ReadOnly Property IsRunning As Boolean
            Get
                Return timer.Enabled
            End Get
        End Property

        ''' <summary>Starts the animation; show also makes the indicator visible.</summary>
        Public Sub Start(show As Boolean)
            If show Then Visible = True
            ' levels and position are kept, so calling Start without a Stop in between resumes
            ' where the animation was.
            timer.Start()
        End Sub

        ''' <summary>Stops the animation and unlights the segments; hide also hides the indicator.</summary>
        Public Sub [Stop](hide As Boolean)
            timer.Stop()
            ' With levels dropped, the Invalidate below repaints every segment at level 0, which
            ' is unlit.
            levels = Nothing
            position = -1
            If hide Then Visible = False
            Invalidate()
        End Sub

        Friend Sub ApplyTheme() Implements IThemed.ApplyTheme
            Dim back = MetroBackend.ActiveTheme.Resolve(_backTheme)
            ' An empty resolved colour leaves the current BackColor as it is; the same holds for
            ' ForeColor below.
            If Not back.IsEmpty Then BackColor = back
            Dim fore = MetroBackend.ActiveTheme.Resolve(_foreTheme)
            If Not fore.IsEmpty Then ForeColor = fore
        End Sub

        Private Sub timer_Tick(sender As Object, e As EventArgs) Handles timer.Tick
            Dim n = _segments
            ' The array is reallocated here rather than in Segments, so a changed segment count is
            ' picked up on the next tick.
            If levels Is Nothing OrElse levels.Length <> n Then levels = New Single(n - 1) {}
            For i = 0 To n - 1
                ' Every segment fades by a quarter on each step, so a lit segment goes 1, 0.75,
                ' 0.5, 0.25 and reaches 0 four ticks later. This decay forms the trail.
                levels(i) = Math.Max(0F, levels(i) - 0.25F)
            Next
            Dim dir = Direction
            ' Forwards is resolved on each tick, so changing RightToLeft turns the run at once:
            ' right-to-left layout moves Left, and any other layout moves Right.
            If dir = DirectionFlag.Forwards Then dir = If(RightToLeft = RightToLeft.Yes, DirectionFlag.Left, DirectionFlag.Right)
            If IndicatorStyle = StyleFlag.SteadyScrambleFade Then
                ' This style overrides the direction. Each tick lights a random index, and that
                ' index may be the same as the last one.
                position = random.Next(n)
            ElseIf dir = DirectionFlag.Right Then
                ' Wraps back to 0 after the last segment; from -1 the first step also gives 0.
                position = (position + 1) Mod n
            ElseIf dir = DirectionFlag.Left Then
                ' Wraps from 0, or from the initial -1, to the last segment.
                position = If(position <= 0, n - 1, position - 1)
            Else
                ' Trace with n = 10: the position runs 0 to 9. At 9 the next step would be 10, so
                ' the sign flips and the step goes to 8.
                If position + stepSign < 0 OrElse position + stepSign >= n Then stepSign = -stepSign
                ' The clamp matters for n = 1. There even the flipped step leaves the range, for
                ' example 0 - 1, so the position is held at 0.
                position = Math.Max(0, Math.Min(n - 1, position + stepSign))
            End If
            ' The lit segment is set after the fade, so it is always at full level, and that is
            ' how the star effect finds it.
            levels(position) = 1.0F
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            ' Colours are resolved on every paint, so a theme change shows on the next repaint.
            ' Empty falls back to ForeColor, and for the inactive colour to ForeColor at alpha 60
            ' of 255.
            Dim active = MetroBackend.ActiveTheme.Resolve(_segmentActiveTheme)
            If active.IsEmpty Then active = ForeColor
            Dim inactive = MetroBackend.ActiveTheme.Resolve(_segmentInactiveTheme)
            If inactive.IsEmpty Then inactive = Color.FromArgb(60, ForeColor)
            ' The width is a Single so the cells fill the client width exactly. Example: a width
            ' of 100 with 10 segments gives w = 10.
            Dim n = _segments, w = ClientSize.Width / CSng(n), h = ClientSize.Height
            ' A 1 px margin on each side separates the cells, but only when they are wider than 3
            ' px. With w = 10, cell i starts at i*10+1 and is 8 px wide.
            Dim gap = If(w > 3, 1.0F, 0F)
            e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            For i = 0 To n - 1
                ' levels is Nothing after Stop and before the first tick; every cell is then drawn
                ' with the inactive colour.
                Dim level = If(levels Is Nothing, 0F, levels(i))
                Dim cell As New RectangleF(i * w + gap, 0, w - 2 * gap, h)
                Using brush As New SolidBrush(Themes.BaseTheme.Blend(inactive, active, level))
                    ' Only the segment at full level, the one lit this tick, gets the star. The
                    ' star takes priority over the Rhombus and Blocks shapes.
                    If StyleEffect = StyleEffectFlag.Star AndAlso level >= 1.0F Then
                        e.Graphics.FillPolygon(brush, Star(cell))
                    ElseIf IndicatorStyle = StyleFlag.Rhombus Then
                        ' A diamond through the midpoints of the cell's four sides.
                        e.Graphics.FillPolygon(brush, {New PointF(cell.X + cell.Width / 2, cell.Y), New PointF(cell.Right, cell.Y + cell.Height / 2),
                                                       New PointF(cell.X + cell.Width / 2, cell.Bottom), New PointF(cell.X, cell.Y + cell.Height / 2)})
                    Else
                        e.Graphics.FillRectangle(brush, cell)
                    End If
                End Using
            Next
        End Sub

        ''' <summary>
        ''' Builds eight vertices, 45 degrees apart, going clockwise from straight above the centre.
        ''' They alternate between the outer radius and an inner radius one third of it. For an 8 x
        ''' 6 cell, outer is 3 and inner is 1, so the top point sits 3 px above the centre.
        ''' </summary>
        Private Shared Function Star(cell As RectangleF) As PointF()
            Dim cx = cell.X + cell.Width / 2, cy = cell.Y + cell.Height / 2
            Dim outer = Math.Min(cell.Width, cell.Height) / 2, inner = outer / 3
            Dim points(7) As PointF
            For i = 0 To 7
                Dim radius = If(i Mod 2 = 0, outer, inner), angle = i * Math.PI / 4
                points(i) = New PointF(CSng(cx + radius * Math.Sin(angle)), CSng(cy - radius * Math.Cos(angle)))
            Next
            Return points
        End Function

        Protected Overrides Sub Dispose(disposing As Boolean)
            ' The timer is a plain field, not part of a components container, so it is released
            ' here; a disposed control stops ticking.
            If disposing Then timer.Dispose()
            MyBase.Dispose(disposing)
        End Sub

    End Class

End Namespace
