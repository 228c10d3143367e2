Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports Sides = FW.Forms.Common.Structures.Sides
Imports BorderKinds = FW.Forms.Common.Structures.Borders
Imports StructuresAlignment = FW.Forms.Common.Structures.ContentAlignment

Namespace Forms.Controls
''' <summary>
''' A panel painted with a gradient, edge lines, an image, a title with body text and a
''' watermark. With Button1Text/Button2Text set it doubles as a dialog footer with up to two
''' buttons at its right (Button1 rightmost).
''' </summary>
Public Class GradientPanel
    Inherits Panel

    ''' <summary>
    ''' Normal paints a horizontal gradient (left to right). Radial paints an ellipse from the
    ''' centre. Vertical and VerticalGradient both paint top to bottom.
    ''' </summary>
    Public Enum GradientStyleFlag
        Normal
        Vertical
        VerticalGradient
        Radial
    End Enum

    ''' <summary>
    ''' Both events are raised with the panel, not the button, as sender.
    ''' </summary>
    Public Event Button1Clicked(sender As Object, e As EventArgs)
    Public Event Button2Clicked(sender As Object, e As EventArgs)

    ''' <summary>
    ''' The buttons exist from construction but stay hidden until Button1Text or Button2Text gets a
    ''' non-empty value. Their size is fixed at 86 x 23.
    ''' </summary>
    Private ReadOnly _button1 As New Button With {.Visible = False, .Size = New Size(86, 23), .UseVisualStyleBackColor = True}
    Private ReadOnly _button2 As New Button With {.Visible = False, .Size = New Size(86, 23), .UseVisualStyleBackColor = True}
    ''' <summary>
    ''' Set by SuspendDrawing. While it is True, both paint overrides return at once and draw
    ''' nothing.
    ''' </summary>
    Private _drawingSuspended As Boolean

    Public Sub New()
        ' ResizeRedraw repaints the whole panel on resize, so the gradient, gloss, text wrap and
        ' edges are recomputed for the new size.
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.UserPaint, True)
        Me.Controls.Add(_button1)
        Me.Controls.Add(_button2)
        ' The lambdas replace the button with Me as sender.
        AddHandler _button1.Click, Sub(s, e) RaiseEvent Button1Clicked(Me, e)
        AddHandler _button2.Click, Sub(s, e) RaiseEvent Button2Clicked(Me, e)
    End Sub

#Region "Properties"
    Private _startColor As Color = SystemColors.Window
    ''' <summary>
    ''' Empty gives a two-colour gradient, and the radial centre then falls back to StartColor.
    ''' </summary>
    Private _middleColor As Color = Color.Empty
    Private _endColor As Color = SystemColors.Control
    Private _borderColor As Color = SystemColors.ControlDark
    ''' <summary>
    ''' Always 0 to 255, because the setter clamps it.
    ''' </summary>
    Private _highlightAlpha As Integer
    Private _image As Image
    ''' <summary>
    ''' Never Nothing: the setter stores "" for Nothing, so painting can compare against "".
    ''' </summary>
    Private _title As String = ""
    Private _titleColor As Color = SystemColors.ControlText
    Private _textColor As Color = SystemColors.ControlText

    ''' <summary>
    ''' The setter path for the backing-field properties: it stores the value and invalidates. Auto
    ''' properties such as PanelStyle, DisplayGradient, Borders, ImageOffset, TitleFont, TextString
    ''' and Watermark do not invalidate, so changes to them show at the next repaint.
    ''' </summary>
    Private Sub SetValue(Of T)(ByRef field As T, value As T)
        field = value
        Me.Invalidate()
    End Sub

    Public Property StartColor As Color
        Get
            Return _startColor
        End Get
        Set(value As Color)
            SetValue(_startColor, value)
        End Set
    End Property

    ''' <summary>Colour at the middle of the gradient; Empty for a two-colour gradient.</summary>
    Public Property MiddleColor As Color
        Get
            Return _middleColor
        End Get
        Set(value As Color)
            SetValue(_middleColor, value)
        End Set
    End Property

    Public Property EndColor As Color
        Get
            Return _endColor
        End Get
        Set(value As Color)
            SetValue(_endColor, value)
        End Set
    End Property

    ''' <summary>False paints the plain BackColor.</summary>
    <DefaultValue(True)>
    Public Property DisplayGradient As Boolean = True

    ''' <summary>
    ''' Read only while painting the background.
    ''' </summary>
    Public Property PanelStyle As GradientStyleFlag = GradientStyleFlag.Vertical

    ''' <summary>Colour of the outline (BorderStyle Flat) and of flat edge lines.</summary>
    Public Property BorderColor As Color
        Get
            Return _borderColor
        End Get
        Set(value As Color)
            SetValue(_borderColor, value)
        End Set
    End Property

    ''' <summary>Outer colour of an etched edge line.</summary>
    Public Property BorderHighlight As Color = SystemColors.ControlDark

    ''' <summary>Inner colour of an etched edge line.</summary>
    Public Property BorderLowlight As Color = SystemColors.ControlLightLight

    ''' <summary>The sides that get an edge line.</summary>
    Public Property Borders As Sides

    ''' <summary>Flat draws one line in BorderColor; any other style two (highlight, lowlight).</summary>
    <DefaultValue(GetType(Border3DStyle), "Etched")>
    Public Property BordersStyle As Border3DStyle = Border3DStyle.Etched

    ''' <summary>Flat draws an outline in BorderColor round the panel.</summary>
    Public Shadows Property BorderStyle As BorderKinds

    ''' <summary>Opacity (0-255) of the white gloss over the upper part; 0 for none.</summary>
    Public Property HighlightAlpha As Integer
        Get
            Return _highlightAlpha
        End Get
        Set(value As Integer)
            ' Clamped, so 300 becomes 255 and -5 becomes 0.
            SetValue(_highlightAlpha, Math.Max(0, Math.Min(255, value)))
        End Set
    End Property

    ''' <summary>Bottom of the gloss in pixels; -1 for half the height.</summary>
    Public Property HighlightBottom As Integer = -1

    Public Property Image As Image
        Get
            Return _image
        End Get
        Set(value As Image)
            SetValue(_image, value)
        End Set
    End Property

    ''' <summary>
    ''' Top-left corner where Image is drawn at its own size.
    ''' </summary>
    Public Property ImageOffset As Point = New Point(8, 8)

    Public Property Title As String
        Get
            Return _title
        End Get
        Set(value As String)
            SetValue(_title, If(value, ""))
        End Set
    End Property

    Public Property TitleColor As Color
        Get
            Return _titleColor
        End Get
        Set(value As Color)
            SetValue(_titleColor, value)
        End Set
    End Property

    ''' <summary>
    ''' Used to both draw and measure the title, so the body's starting row follows this font.
    ''' </summary>
    Public Property TitleFont As Font = New Font("Arial", 12.0!, FontStyle.Bold)

    ''' <summary>Where the title starts; the body text follows below it.</summary>
    Public Property TitleBodyOffset As Point = New Point(8, 8)

    ''' <summary>The body text, drawn in Font and TextColor.</summary>
    <Localizable(True)>
    Public Property TextString As String = ""

    Public Property TextColor As Color
        Get
            Return _textColor
        End Get
        Set(value As Color)
            SetValue(_textColor, value)
        End Set
    End Property

    ''' <summary>
    ''' Drawn at its own size in the background pass, over the gradient and gloss but under the
    ''' image and text.
    ''' </summary>
    Public Property Watermark As Image

    Public Property WatermarkAlignment As StructuresAlignment = StructuresAlignment.TopLeft
#End Region

#Region "Footer buttons"
    ''' <summary>
    ''' Exposes the real button, so its size, font or enabled state can be changed in code.
    ''' </summary>
    <Browsable(False)>
    Public ReadOnly Property Button1 As Button
        Get
            Return _button1
        End Get
    End Property

    <Browsable(False)>
    Public ReadOnly Property Button2 As Button
        Get
            Return _button2
        End Get
    End Property

    ''' <summary>Text of the rightmost button; empty hides it.</summary>
    <DefaultValue("")>
    Public Property Button1Text As String
        Get
            Return _button1.Text
        End Get
        Set(value As String)
            ' A Nothing or empty text hides the button. LayoutButtons then moves any other shown
            ' button into the freed slot.
            _button1.Text = If(value, "")
            _button1.Visible = _button1.Text <> ""
            LayoutButtons()
        End Set
    End Property

    ''' <summary>Text of the button left of Button1; empty hides it.</summary>
    <DefaultValue("")>
    Public Property Button2Text As String
        Get
            Return _button2.Text
        End Get
        Set(value As String)
            _button2.Text = If(value, "")
            _button2.Visible = _button2.Text <> ""
            LayoutButtons()
        End Set
    End Property

    ''' <summary>
    ''' Makes the shown buttons the form's buttons: Button2 (if shown) accepts, Button1 cancels,
    ''' or accepts when it is the only one.
    ''' </summary>
    Public Sub SetupDefaultButtons()
        ' Positions are refreshed from the current visibility before the form is wired.
        LayoutButtons()
        Dim form = Me.FindForm()
        ' With no parent form yet, nothing is assigned, so this only takes effect once the panel
        ' is on a form.
        If form Is Nothing Then Return
        ' Both shown: Button2 accepts and Button1 cancels. Only Button2 shown: it accepts. Only
        ' Button1 shown: it becomes CancelButton, and AcceptButton is left unchanged. Values set
        ' earlier on the form are never cleared here.
        If _button2.Visible Then
            form.AcceptButton = _button2
            If _button1.Visible Then form.CancelButton = _button1
        ElseIf _button1.Visible Then
            form.CancelButton = _button1
        End If
    End Sub

    ''' <summary>
    ''' Places shown buttons right to left, starting 8 px in from the right edge. Button1 is
    ''' rightmost and Button2 sits 6 px to its left. At width 400, Button1 goes to x = 306 and
    ''' Button2 to x = 214. A lone Button2 takes the rightmost slot.
    ''' </summary>
    Private Sub LayoutButtons()
        Dim x = Me.ClientSize.Width - 8
        For Each b In {_button1, _button2}
            If b.Visible Then
                x -= b.Width
                ' Centred vertically: a height of 40 puts a 23 px button at y = 8. Max keeps it at
                ' y = 0 when the panel is shorter than the button.
                b.Location = New Point(x, Math.Max(0, (Me.ClientSize.Height - b.Height) \ 2))
                ' A Right-only anchor keeps the distance to the right edge between layouts.
                ' OnSizeChanged also lays the buttons out again.
                b.Anchor = AnchorStyles.Right
                x -= 6
            End If
        Next
    End Sub

    ''' <summary>
    ''' The buttons take the panel's font, so positions are recomputed after a font change.
    ''' </summary>
    Protected Overrides Sub OnFontChanged(e As EventArgs)
        MyBase.OnFontChanged(e)
        LayoutButtons()
    End Sub

    ''' <summary>
    ''' A resize moves the right edge and the vertical centre, so the buttons are placed again.
    ''' </summary>
    Protected Overrides Sub OnSizeChanged(e As EventArgs)
        MyBase.OnSizeChanged(e)
        LayoutButtons()
    End Sub
#End Region

#Region "Painting"
    ''' <summary>Stops repainting until <see cref="ResumeDrawing"/>.</summary>
    Public Sub SuspendDrawing()
        ' There is no nesting count: one ResumeDrawing ends any number of SuspendDrawing calls.
        _drawingSuspended = True
    End Sub

    Public Sub ResumeDrawing()
        _drawingSuspended = False
        ' Invalidate(True) also repaints child controls, including the footer buttons.
        Me.Invalidate(True)
    End Sub

    Protected Overrides Sub OnPaintBackground(e As PaintEventArgs)
        If _drawingSuspended Then Return
        Dim g = e.Graphics
        Dim rect = Me.ClientRectangle
        ' A zero-sized client area is skipped; the gradient brushes throw on an empty rectangle.
        If rect.Width <= 0 OrElse rect.Height <= 0 Then Return
        If Not DisplayGradient Then
            MyBase.OnPaintBackground(e)
        ElseIf PanelStyle = GradientStyleFlag.Radial Then
            Using path As New GraphicsPath()
                ' The ellipse is 1.5 times the client size, shifted by a quarter so it is centred
                ' on the panel and the corners fall inside it. A 200 x 100 panel gets an ellipse
                ' at (-50, -25) sized 300 x 150.
                path.AddEllipse(-rect.Width \ 4, -rect.Height \ 4, rect.Width * 3 \ 2, rect.Height * 3 \ 2)
                Using b As New PathGradientBrush(path)
                    b.CenterColor = If(_middleColor.IsEmpty, _startColor, _middleColor)
                    b.SurroundColors = {_endColor}
                    ' Clearing to EndColor first leaves EndColor under anything the path does not
                    ' cover.
                    g.Clear(_endColor)
                    g.FillPath(b, path)
                End Using
            End Using
        Else
            ' Normal gives a horizontal gradient. Vertical and VerticalGradient both give a
            ' vertical one.
            Dim mode = If(PanelStyle = GradientStyleFlag.Normal, LinearGradientMode.Horizontal, LinearGradientMode.Vertical)
            Using b As New LinearGradientBrush(rect, _startColor, _endColor, mode)
                If Not _middleColor.IsEmpty Then
                    ' Puts MiddleColor exactly halfway, with StartColor at 0 and EndColor at 1.
                    b.InterpolationColors = New ColorBlend With {.Colors = {_startColor, _middleColor, _endColor}, .Positions = {0.0F, 0.5F, 1.0F}}
                End If
                g.FillRectangle(b, rect)
            End Using
        End If

        If _highlightAlpha > 0 Then
            ' A positive HighlightBottom is capped at the height; 0 or -1 means half the height.
            ' At a height of 60, -1 gives 30 rows and 100 gives 60.
            Dim bottom = If(HighlightBottom > 0, Math.Min(HighlightBottom, rect.Height), rect.Height \ 2)
            ' A height of 1 with half-height gives 0 rows, and a zero-height rectangle would make
            ' LinearGradientBrush throw.
            If bottom > 0 Then
                Dim gloss As New Rectangle(0, 0, rect.Width, bottom)
                ' White fading downward from HighlightAlpha to a quarter of it. For example, 200
                ' at the top becomes 50 at the bottom.
                Using b As New LinearGradientBrush(gloss, Color.FromArgb(_highlightAlpha, Color.White), Color.FromArgb(_highlightAlpha \ 4, Color.White), LinearGradientMode.Vertical)
                    g.FillRectangle(b, gloss)
                End Using
            End If
        End If

        ' Painted last in the background pass, at its own size, at the corner AlignIn computes.
        If Watermark IsNot Nothing Then g.DrawImage(Watermark, New Rectangle(AlignIn(rect, Watermark.Size, WatermarkAlignment), Watermark.Size))
    End Sub

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        ' The base call raises Paint first, so handlers draw under the image, text and edges
        ' painted next.
        MyBase.OnPaint(e)
        If _drawingSuspended Then Return
        Dim g = e.Graphics
        If _image IsNot Nothing Then g.DrawImage(_image, New Rectangle(ImageOffset, _image.Size))

        ' y moves down the panel: the title first, then the body below it.
        Dim y = TitleBodyOffset.Y
        ' The body wraps within the client width less the X offset and a 4 px right margin. It is
        ' never negative.
        Dim width = Math.Max(0, Me.ClientSize.Width - TitleBodyOffset.X - 4)
        If _title <> "" Then
            ' NoPrefix draws an ampersand literally instead of as a mnemonic underline.
            TextRenderer.DrawText(g, _title, TitleFont, New Point(TitleBodyOffset.X, y), _titleColor, TextFormatFlags.NoPrefix)
            ' The body starts 2 px below the measured title. A title 19 px tall at Y = 8 puts the
            ' body at y = 29.
            y += TextRenderer.MeasureText(_title, TitleFont).Height + 2
        End If
        If TextString <> "" Then
            TextRenderer.DrawText(g, TextString, Me.Font, New Rectangle(TitleBodyOffset.X, y, width, Math.Max(0, Me.ClientSize.Height - y)), _textColor, TextFormatFlags.WordBreak Or TextFormatFlags.NoPrefix)
        End If

        ' Edges come last so they are drawn over the image and text.
        DrawEdges(g)
    End Sub

    Private Sub DrawEdges(g As Graphics)
        Dim w = Me.ClientSize.Width - 1, h = Me.ClientSize.Height - 1
        ' The Flat outline is drawn independently of the side lines, so both can appear.
        If BorderStyle = BorderKinds.Flat Then
            Using p As New Pen(_borderColor)
                g.DrawRectangle(p, 0, 0, w, h)
            End Using
        End If
        ' Flat draws one line per side in BorderColor. Any other Border3DStyle draws an outer
        ' BorderHighlight line on the edge and a BorderLowlight line one pixel inside it.
        Dim flat = (BordersStyle = Border3DStyle.Flat)
        Using outer As New Pen(If(flat, _borderColor, BorderHighlight)), inner As New Pen(BorderLowlight)
            ' In a single-line If, the statements after the colon belong to Then. So the inner
            ' line is drawn only for a selected side.
            If Borders.HasFlag(Sides.Top) Then g.DrawLine(outer, 0, 0, w, 0) : If Not flat Then g.DrawLine(inner, 0, 1, w, 1)
            If Borders.HasFlag(Sides.Bottom) Then g.DrawLine(outer, 0, h, w, h) : If Not flat Then g.DrawLine(inner, 0, h - 1, w, h - 1)
            If Borders.HasFlag(Sides.Left) Then g.DrawLine(outer, 0, 0, 0, h) : If Not flat Then g.DrawLine(inner, 1, 0, 1, h)
            If Borders.HasFlag(Sides.Right) Then g.DrawLine(outer, w, 0, w, h) : If Not flat Then g.DrawLine(inner, w - 1, 0, w - 1, h)
        End Using
    End Sub

    ''' <summary>Top-left corner of a box of this size placed in rect by alignment.</summary>
    Friend Shared Function AlignIn(rect As Rectangle, size As Size, alignment As StructuresAlignment) As Point
        Dim a As System.Drawing.ContentAlignment
        ' Maps the alignment to System.Drawing.ContentAlignment by member name. A name that does
        ' not parse falls back to TopLeft.
        If Not [Enum].TryParse(alignment.ToString(), a) Then a = System.Drawing.ContentAlignment.TopLeft
        ' Column and row are chosen separately. In a 200 x 100 rect, a 50 x 20 box at MiddleCenter
        ' lands at (75, 40) and at BottomRight at (150, 80). A box larger than rect gets negative
        ' offsets for centre and right.
        Dim x = rect.Left, y = rect.Top
        Select Case a
            Case System.Drawing.ContentAlignment.TopCenter, System.Drawing.ContentAlignment.MiddleCenter, System.Drawing.ContentAlignment.BottomCenter
                x = rect.Left + (rect.Width - size.Width) \ 2
            Case System.Drawing.ContentAlignment.TopRight, System.Drawing.ContentAlignment.MiddleRight, System.Drawing.ContentAlignment.BottomRight
                x = rect.Right - size.Width
        End Select
        Select Case a
            Case System.Drawing.ContentAlignment.MiddleLeft, System.Drawing.ContentAlignment.MiddleCenter, System.Drawing.ContentAlignment.MiddleRight
                y = rect.Top + (rect.Height - size.Height) \ 2
            Case System.Drawing.ContentAlignment.BottomLeft, System.Drawing.ContentAlignment.BottomCenter, System.Drawing.ContentAlignment.BottomRight
                y = rect.Bottom - size.Height
        End Select
        Return New Point(x, y)
    End Function
#End Region

End Class
End Namespace
