Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports FW.Forms.Controls.Metro

Namespace Forms

    ''' <summary>
    ''' Borderless form that paints its own caption text, description, watermark and one-pixel
    ''' border, carries caption buttons at the top right and sizing strips at its edges, and can be
    ''' dragged by its caption or by the controls given to AddFormDragger.
    ''' </summary>
    Public Class MetroForm
        Inherits Form

        ''' <summary>Caption look: None paints no caption or border, Dark and Light change the caption colour, Tool a smaller caption.</summary>
        Public Enum FormStyles
            None = 0
            [Default] = 1
            Auto = 3
            Dark = 4
            Light = 5
            Dialog = 6
            Editor = 7
            Tool = 8
            ThinBorder = 9
            Euphoria = 10
            FullyStatic = 11
            Fixed_Dialog_With_Sizer = 12
        End Enum

        ''' <summary>Popup grows the watermark into place when the form is first shown.</summary>
        Public Enum WatermarkStartups
            None = 0
            Popup = 1
        End Enum

        ''' <summary>
        ''' Height of the caption band. The gradient, caption text, description, busy indicator and
        ''' the top of the side sizers all use it, and only mouse presses above it start a drag on
        ''' the form itself.
        ''' </summary>
        Private Const CaptionHeight As Integer = 30

        ''' <summary>
        ''' Carries theme notifications. Its PropertyChanged handler reapplies the theme.
        ''' </summary>
        Private WithEvents subscription As MetroBackend.Subscription
        ''' <summary>
        ''' Exists only while the watermark popup animation runs, and is disposed when the animation
        ''' ends.
        ''' </summary>
        Private WithEvents popupTimer As System.Windows.Forms.Timer
        ''' <summary>
        ''' Controls already wired by AddFormDragger. The list ensures handlers are attached once
        ''' and removed only from controls that have them.
        ''' </summary>
        Private ReadOnly draggers As New List(Of Control)
        Private dragging As Boolean
        ''' <summary>
        ''' The screen position of the mouse and the form location at the press. A move shifts the
        ''' form by the mouse's travel since then.
        ''' </summary>
        Private dragStart, dragFormStart As Point
        ''' <summary>
        ''' Watermark size factor from 0 to 1, where 1 draws the image at full size.
        ''' </summary>
        Private popupScale As Single = 1.0F
        ''' <summary>
        ''' Created on the first Busy = True and kept afterwards.
        ''' </summary>
        Private busyIndicator As MetroBusy
        Private _formStyle As FormStyles = FormStyles.Default
        Private _formBorderColor As Color = Color.Empty
        Private _showCaptionGradient As Boolean = True
        Private _sizable As Boolean = True
        Private _textLeftEdge As Integer = 10
        Private _textTopEdge As Integer = 5
        Private _textAlign As System.Drawing.ContentAlignment = System.Drawing.ContentAlignment.TopLeft
        Private _textDescription As String = ""
        Private _watermarkImage As Image
        Private _watermarkImageOffset As Point
        Private _closeBox As Boolean = True
        Private _windowButtonsBackColorAccented As Boolean
        Private _busy As Boolean
        Private _windowButtonsVisible As Boolean = True

        ''' <summary>Raised by the minimise caption button before the form minimises; setting Cancel keeps it open.</summary>
        Public Event OnMinimizeButtonClicked(sender As Object, e As Global.FW.Forms.Controls.Metro.WindowButtons.MinimizeButton.OnMinimizeEventArgs)

        Public Sub New()
            ' Layout is suspended while the chrome controls are added, then resumed without an
            ' immediate layout pass.
            SuspendLayout()
            ' There is no system border or caption, so OnPaint draws both.
            FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
            ' Caption, border and watermark positions depend on the client size, so every resize
            ' repaints the whole form.
            SetStyle(ControlStyles.ResizeRedraw, True)
            WindowButtons = New Global.FW.Forms.Controls.Metro.WindowButtons() With {.Name = "WindowButtons"}
            WindowSizerLeft = New WindowSizer() With {.Name = "WindowSizerLeft", .Size = New Size(9, 100)}
            WindowSizerRight = New WindowSizer() With {.Name = "WindowSizerRight", .Size = New Size(9, 100)}
            WindowSizerBottom = New WindowSizer() With {.Name = "WindowSizerBottom", .Size = New Size(100, 10)}
            WindowSizerBottomRight = New WindowSizer() With {.Name = "WindowSizerBottomRight"}
            Controls.AddRange(New Control() {WindowSizerBottom, WindowSizerRight, WindowSizerLeft, WindowSizerBottomRight, WindowButtons})
            ' The subscription is created here but registered with MetroBackend only once the
            ' window handle exists.
            subscription = New MetroBackend.Subscription(Me)
            ResumeLayout(False)
        End Sub

#Region " Chrome "

        ''' <summary>The caption button strip.</summary>
        Public ReadOnly Property WindowButtons As Global.FW.Forms.Controls.Metro.WindowButtons

        ''' <summary>The caption button strip (same control as WindowButtons).</summary>
        <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
        Public ReadOnly Property WindowButtonsCollection As Global.FW.Forms.Controls.Metro.WindowButtons
            Get
                Return WindowButtons
            End Get
        End Property

        Public ReadOnly Property WindowSizerBottom As WindowSizer
        Public ReadOnly Property WindowSizerBottomRight As WindowSizer
        Public ReadOnly Property WindowSizerLeft As WindowSizer
        Public ReadOnly Property WindowSizerRight As WindowSizer

        <DefaultValue(True)>
        Public Property WindowButtonsVisible As Boolean
            Get
                Return _windowButtonsVisible
            End Get
            Set(value As Boolean)
                _windowButtonsVisible = value
                WindowButtons.Visible = value
                ' Repainted because the caption text's right limit depends on whether the buttons
                ' are shown.
                Invalidate()
            End Set
        End Property

        Public Property WindowButtonsBackColor As Color
            Get
                Return WindowButtons.BackColor
            End Get
            Set(value As Color)
                WindowButtons.BackColor = value
            End Set
        End Property

        ''' <summary>Gives the caption buttons the theme's accent as back colour, following accent changes.</summary>
        <DefaultValue(False)>
        Public Property WindowButtonsBackColorAccented As Boolean
            Get
                Return _windowButtonsBackColorAccented
            End Get
            Set(value As Boolean)
                _windowButtonsBackColorAccented = value
                ' Turning the flag off leaves the accent colour in place until
                ' WindowButtonsBackColor is set. While it is on, ApplyTheme re-reads the accent on
                ' every theme change.
                If value Then WindowButtons.BackColor = MetroBackend.ActiveTheme.Colors.Accent
            End Set
        End Property

        ''' <summary>Shows the close caption button.</summary>
        <DefaultValue(True)>
        Public Property CloseBox As Boolean
            Get
                Return _closeBox
            End Get
            Set(value As Boolean)
                _closeBox = value
                WindowButtons.Arrange()
            End Set
        End Property

        ''' <summary>Whether the edge strips can resize the form; they are hidden when not.</summary>
        <DefaultValue(True)>
        Public Property Sizable As Boolean
            Get
                Return _sizable
            End Get
            Set(value As Boolean)
                _sizable = value
                ' Hidden sizers leave the edges without any way to resize, since the form has no
                ' system border.
                For Each sizer In {WindowSizerBottom, WindowSizerBottomRight, WindowSizerLeft, WindowSizerRight}
                    sizer.Visible = value
                Next
            End Set
        End Property

        ''' <summary>Whether dragging the caption or a form dragger moves the form.</summary>
        <DefaultValue(True)>
        Public Property Movable As Boolean = True

        ''' <summary>Paints the whole form double-buffered, so it does not flicker while resized.</summary>
        <DefaultValue(False)>
        Public Property ResizeFix As Boolean
            Get
                Return DoubleBuffered
            End Get
            Set(value As Boolean)
                ' DoubleBuffered paints to an off-screen buffer, which together with ResizeRedraw
                ' keeps resizing from flickering.
                DoubleBuffered = value
            End Set
        End Property

        Protected Overrides Sub OnLayout(levent As LayoutEventArgs)
            MyBase.OnLayout(levent)
            Dim w = ClientSize.Width, h = ClientSize.Height
            ' The side sizers span from the caption down to just above the bottom sizer. The
            ' height is clamped at 0 on a tiny form.
            Dim sideHeight = Math.Max(0, h - CaptionHeight - WindowSizerBottom.Height - 1)
            WindowButtons.Location = New Point(w - WindowButtons.Width - 1, 1)
            WindowSizerLeft.SetBounds(1, CaptionHeight, WindowSizerLeft.Width, sideHeight)
            WindowSizerRight.SetBounds(w - WindowSizerRight.Width - 1, CaptionHeight, WindowSizerRight.Width, sideHeight)
            WindowSizerBottom.SetBounds(1, h - WindowSizerBottom.Height - 1, Math.Max(0, w - WindowSizerBottomRight.Width - 2), WindowSizerBottom.Height)
            ' Example: an 800x600 client with 9-wide side sizers and a 10-high bottom sizer gives
            ' sideHeight 600-30-10-1 = 559. The left sizer sits at (1,30), the right one at x 790
            ' and the bottom one at y 589. The one-pixel insets keep the painted border uncovered.
            WindowSizerBottomRight.Location = New Point(w - WindowSizerBottomRight.Width - 1, h - WindowSizerBottomRight.Height - 1)
        End Sub

        Friend Sub PerformMinimize()
            Dim e As New Global.FW.Forms.Controls.Metro.WindowButtons.MinimizeButton.OnMinimizeEventArgs()
            ' Handlers may set Cancel to keep the form from minimising.
            RaiseEvent OnMinimizeButtonClicked(Me, e)
            If Not e.Cancel Then WindowState = FormWindowState.Minimized
        End Sub

#End Region

#Region " Caption "

        <DefaultValue(GetType(FormStyles), "Default")>
        Public Property FormStyle As FormStyles
            Get
                Return _formStyle
            End Get
            Set(value As FormStyles)
                _formStyle = value
                Invalidate()
            End Set
        End Property

        ''' <summary>Colour of the one-pixel border; Color.Empty takes the accent.</summary>
        Public Property FormBorderColor As Color
            Get
                Return _formBorderColor
            End Get
            Set(value As Color)
                _formBorderColor = value
                Invalidate()
            End Set
        End Property

        ''' <summary>Shades the caption band from the lightest accent down to the back colour.</summary>
        <DefaultValue(True)>
        Public Property ShowCaptionGradient As Boolean
            Get
                Return _showCaptionGradient
            End Get
            Set(value As Boolean)
                _showCaptionGradient = value
                Invalidate()
            End Set
        End Property

        <DefaultValue(10)>
        Public Property TextLeftEdge As Integer
            Get
                Return _textLeftEdge
            End Get
            Set(value As Integer)
                _textLeftEdge = value
                Invalidate()
            End Set
        End Property

        <DefaultValue(5)>
        Public Property TextTopEdge As Integer
            Get
                Return _textTopEdge
            End Get
            Set(value As Integer)
                _textTopEdge = value
                Invalidate()
            End Set
        End Property

        ''' <summary>Placement of the caption text within the caption band.</summary>
        <DefaultValue(GetType(System.Drawing.ContentAlignment), "TopLeft")>
        Public Property TextAlign As System.Drawing.ContentAlignment
            Get
                Return _textAlign
            End Get
            Set(value As System.Drawing.ContentAlignment)
                _textAlign = value
                Invalidate()
            End Set
        End Property

        ''' <summary>Grey text painted under the caption.</summary>
        <DefaultValue("")>
        Public Property TextDescription As String
            Get
                Return _textDescription
            End Get
            Set(value As String)
                ' Null is stored as empty, which OnPaint treats as no description.
                _textDescription = If(value, "")
                Invalidate()
            End Set
        End Property

        ''' <summary>Image painted at the bottom-right corner, WatermarkImageOffset in from the edges.</summary>
        Public Property WatermarkImage As Image
            Get
                Return _watermarkImage
            End Get
            Set(value As Image)
                _watermarkImage = value
                Invalidate()
            End Set
        End Property

        Public Property WatermarkImageOffset As Point
            Get
                Return _watermarkImageOffset
            End Get
            Set(value As Point)
                _watermarkImageOffset = value
                Invalidate()
            End Set
        End Property

        <DefaultValue(GetType(WatermarkStartups), "None")>
        Public Property WatermarkStartup As WatermarkStartups

        ''' <summary>Shows a running busy indicator under the caption.</summary>
        <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
        Public Property Busy As Boolean
            Get
                Return _busy
            End Get
            Set(value As Boolean)
                _busy = value
                If value AndAlso busyIndicator Is Nothing Then
                    ' Built lazily, 120x4 with 12 segments, on the first Busy = True.
                    busyIndicator = New MetroBusy() With {.Segments = 12, .Size = New Size(120, 4), .Visible = False}
                    Controls.Add(busyIndicator)
                End If
                ' If Busy was never True there is no indicator, so setting False only stores the
                ' flag.
                If busyIndicator Is Nothing Then Return
                ' Colour and position are refreshed on every set. A theme or TextLeftEdge change
                ' made in the meantime is picked up the next time Busy is set.
                busyIndicator.ForeColor = MetroBackend.ActiveTheme.Colors.Accent
                ' Placed at the text's left edge, 6 px above the caption's bottom, so its 4 px
                ' height ends 2 px above the band's edge.
                busyIndicator.Location = New Point(_textLeftEdge, CaptionHeight - 6)
                busyIndicator.BringToFront()
                If value Then busyIndicator.Start(True) Else busyIndicator.Stop(True)
            End Set
        End Property

        ''' <summary>The theme the form paints with (MetroBackend.ActiveTheme).</summary>
        Protected ReadOnly Property ActiveTheme As Themes.BaseTheme
            Get
                Return MetroBackend.ActiveTheme
            End Get
        End Property

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(e)
            ' The caption text is painted by OnPaint, so a new Text needs a repaint.
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g = e.Graphics, w = ClientSize.Width, h = ClientSize.Height
            ' Nothing is painted for a zero-sized client area, where the gradient brush could not
            ' be built on an empty rectangle.
            If w <= 0 OrElse h <= 0 Then Return
            Dim colors = MetroBackend.ActiveTheme.Colors
            ' Style None skips the caption gradient, just as it skips the text and the border
            ' below.
            If _formStyle <> FormStyles.None AndAlso _showCaptionGradient Then
                Using brush As New LinearGradientBrush(New Rectangle(0, 0, w, CaptionHeight), colors.AccentLightest, BackColor, LinearGradientMode.Vertical)
                    g.FillRectangle(brush, 0, 0, w, CaptionHeight)
                End Using
            End If
            ' A popupScale of 0 at the start of the popup animation draws nothing.
            If _watermarkImage IsNot Nothing AndAlso popupScale > 0 Then
                Dim iw = _watermarkImage.Width, ih = _watermarkImage.Height
                Dim sw = CInt(iw * popupScale), sh = CInt(ih * popupScale)
                ' The scaled image stays centred on its full-size spot. Example: a 100x80 image at
                ' scale 0.5 is drawn 50x40, shifted 25 right and 20 down from the full-size corner
                ' position.
                g.DrawImage(_watermarkImage, w - iw - _watermarkImageOffset.X + (iw - sw) \ 2, h - ih - _watermarkImageOffset.Y + (ih - sh) \ 2, sw, sh)
            End If
            ' Style None ends here, so the watermark still shows but no caption text, description
            ' or border.
            If _formStyle = FormStyles.None Then Return
            ' Caption text stops 4 px left of the caption buttons, or 4 px from the right edge
            ' when the buttons are hidden.
            Dim right = If(_windowButtonsVisible, WindowButtons.Left, w) - 4
            ' Dark uses the control text colour, Light uses grey text, and every other style uses
            ' the theme accent.
            Dim captionColor = If(_formStyle = FormStyles.Dark, SystemColors.ControlText, If(_formStyle = FormStyles.Light, SystemColors.GrayText, colors.Accent))
            ' Tool captions use a 10 pt font and all other styles 12 pt, both in the form's own
            ' font family.
            Using captionFont As New Font(Font.FontFamily, If(_formStyle = FormStyles.Tool, 10.0F, 12.0F))
                ' Drawn on a single line, cut with an ellipsis, with & shown literally. The box
                ' runs from the text edges down to the caption's bottom.
                TextRenderer.DrawText(g, Text, captionFont, New Rectangle(_textLeftEdge, _textTopEdge, Math.Max(0, right - _textLeftEdge), Math.Max(0, CaptionHeight - _textTopEdge)),
                                      captionColor, AlignmentFlags(_textAlign) Or TextFormatFlags.SingleLine Or TextFormatFlags.EndEllipsis Or TextFormatFlags.NoPrefix)
            End Using
            If _textDescription <> "" Then
                ' The description wraps within a 34 px box under the caption, inset by
                ' TextLeftEdge on both sides.
                TextRenderer.DrawText(g, _textDescription, Font, New Rectangle(_textLeftEdge, CaptionHeight, Math.Max(0, w - 2 * _textLeftEdge), 34),
                                      SystemColors.GrayText, TextFormatFlags.WordBreak Or TextFormatFlags.EndEllipsis Or TextFormatFlags.NoPrefix)
            End If
            ' An empty FormBorderColor means the border takes the accent colour.
            Using pen As New Pen(If(_formBorderColor.IsEmpty, colors.Accent, _formBorderColor))
                g.DrawRectangle(pen, 0, 0, w - 1, h - 1)
            End Using
        End Sub

        Private Shared Function AlignmentFlags(alignment As System.Drawing.ContentAlignment) As TextFormatFlags
            ' Maps the ContentAlignment bits. &H444 is the right column, &H222 the centre column,
            ' &H70 the middle row and &H700 the bottom row. Example: MiddleRight (&H40) gives
            ' Right Or VerticalCenter, while TopLeft stays Left with the default top placement.
            Dim a = CInt(alignment), flags = TextFormatFlags.Left
            If (a And &H444) <> 0 Then flags = TextFormatFlags.Right Else If (a And &H222) <> 0 Then flags = TextFormatFlags.HorizontalCenter
            If (a And &H70) <> 0 Then flags = flags Or TextFormatFlags.VerticalCenter Else If (a And &H700) <> 0 Then flags = flags Or TextFormatFlags.Bottom
            Return flags
        End Function

        Protected Overrides Sub OnShown(e As EventArgs)
            MyBase.OnShown(e)
            If WatermarkStartup = WatermarkStartups.Popup AndAlso _watermarkImage IsNot Nothing Then
                ' Starting at 0 hides the watermark until the first tick.
                popupScale = 0
                ' Each 25 ms tick adds 0.1, so the watermark reaches full size after about ten
                ' ticks.
                popupTimer = New System.Windows.Forms.Timer() With {.Interval = 25}
                popupTimer.Start()
            End If
        End Sub

        Private Sub popupTimer_Tick(sender As Object, e As EventArgs) Handles popupTimer.Tick
            ' Math.Min keeps rounding in the repeated additions from going past full size.
            popupScale = Math.Min(1.0F, popupScale + 0.1F)
            If popupScale >= 1.0F Then
                ' The timer is disposed at full size, so the animation plays once per Shown.
                popupTimer.Dispose()
                popupTimer = Nothing
            End If
            Invalidate()
        End Sub

#End Region

#Region " Theme "

        Protected Overrides Sub OnLoad(e As EventArgs)
            ' The buttons are arranged and brought above the sizers and other children before the
            ' theme is applied.
            WindowButtons.Arrange()
            WindowButtons.BringToFront()
            ApplyTheme()
            ' The base call raises Load, so Load handlers see the form already themed.
            MyBase.OnLoad(e)
        End Sub

        Protected Overrides Sub OnHandleCreated(e As EventArgs)
            MyBase.OnHandleCreated(e)
            ' Theme notifications are registered only while the window handle exists. A recreated
            ' handle removes the subscription and adds it again.
            MetroBackend.AddSubscription(subscription)
        End Sub

        Protected Overrides Sub OnHandleDestroyed(e As EventArgs)
            MetroBackend.RemoveSubscription(subscription)
            MyBase.OnHandleDestroyed(e)
        End Sub

        Private Sub subscription_PropertyChanged(sender As Object, e As MetroBackend.PropertyChangedEventArgs) Handles subscription.PropertyChanged
            ' Any theme property change re-themes and repaints the whole form.
            ApplyTheme()
        End Sub

        ''' <summary>Takes the active theme's colours into the caption buttons and the themed controls.</summary>
        Private Sub ApplyTheme()
            ' Re-reads the accent here, so accented caption buttons follow accent changes.
            If _windowButtonsBackColorAccented Then WindowButtons.BackColor = MetroBackend.ActiveTheme.Colors.Accent
            ApplyTheme(Controls)
            Invalidate()
        End Sub

        Private Shared Sub ApplyTheme(items As Control.ControlCollection)
            ' Walks the whole control tree depth first. Controls that do not implement IThemed are
            ' skipped, but their children are still visited.
            For Each item As Control In items
                TryCast(item, IThemed)?.ApplyTheme()
                ApplyTheme(item.Controls)
            Next
        End Sub

#End Region

#Region " Dragging "

        ''' <summary>Lets the form be dragged by the given controls (or arrays of them).</summary>
        Public Sub AddFormDragger(ParamArray controls() As Object)
            ' Flatten accepts single controls, arrays and other collections nested to any depth.
            ' Strings and other objects are ignored.
            For Each item In Flatten(controls)
                ' A control already registered is skipped, so its handlers are not attached twice.
                If draggers.Contains(item) Then Continue For
                draggers.Add(item)
                AddHandler item.MouseDown, AddressOf Dragger_MouseDown
                AddHandler item.MouseMove, AddressOf Dragger_MouseMove
                AddHandler item.MouseUp, AddressOf Dragger_MouseUp
            Next
        End Sub

        Public Sub RemoveFormDragger(ParamArray controls() As Object)
            For Each item In Flatten(controls)
                ' Controls that were never registered are skipped, so removal only detaches
                ' handlers this method's counterpart added.
                If Not draggers.Remove(item) Then Continue For
                RemoveHandler item.MouseDown, AddressOf Dragger_MouseDown
                RemoveHandler item.MouseMove, AddressOf Dragger_MouseMove
                RemoveHandler item.MouseUp, AddressOf Dragger_MouseUp
            Next
        End Sub

        Private Shared Iterator Function Flatten(items As IEnumerable) As IEnumerable(Of Control)
            If items Is Nothing Then Return
            For Each item In items
                If TypeOf item Is Control Then
                    Yield DirectCast(item, Control)
                ElseIf TypeOf item Is IEnumerable AndAlso Not TypeOf item Is String Then
                    For Each inner In Flatten(DirectCast(item, IEnumerable))
                        Yield inner
                    Next
                End If
            Next
        End Function

        Private Sub Dragger_MouseDown(sender As Object, e As MouseEventArgs)
            ' Drags start only with the left button, on a movable form, in the normal window
            ' state. A maximised or minimised form stays put.
            If e.Button <> MouseButtons.Left OrElse Not Movable OrElse WindowState <> FormWindowState.Normal Then Return
            ' A press on a tool strip's item is a click on the item, not a drag.
            If TypeOf sender Is ToolStrip AndAlso DirectCast(sender, ToolStrip).GetItemAt(e.Location) IsNot Nothing Then Return
            dragging = True
            ' Screen coordinates are used because the dragger moves with the form, which would
            ' shift e.Location during the drag.
            dragStart = MousePosition
            dragFormStart = Location
        End Sub

        Private Sub Dragger_MouseMove(sender As Object, e As MouseEventArgs)
            If Not dragging Then Return
            ' The left button was released without a MouseUp reaching this handler, so the drag
            ' ends instead of following the mouse.
            If (MouseButtons And MouseButtons.Left) = 0 Then
                dragging = False
                Return
            End If
            ' Example: pressed at screen (500,300) with the form at (100,50), moving the mouse to
            ' (530,290) moves the form to (130,40).
            Location = New Point(dragFormStart.X + MousePosition.X - dragStart.X, dragFormStart.Y + MousePosition.Y - dragStart.Y)
        End Sub

        Private Sub Dragger_MouseUp(sender As Object, e As MouseEventArgs)
            dragging = False
        End Sub

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            ' Only presses inside the caption band drag the form itself.
            If e.Y < CaptionHeight Then Dragger_MouseDown(Me, e)
        End Sub

        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            ' Forwarded on every move. The dragging flag limits its effect to drags in progress.
            Dragger_MouseMove(Me, e)
        End Sub

        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            ' Ends any drag begun on the form's own caption.
            dragging = False
        End Sub

#End Region

    End Class

End Namespace
