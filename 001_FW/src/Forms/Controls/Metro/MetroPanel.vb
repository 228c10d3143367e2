Imports System.ComponentModel
Imports System.Drawing.Imaging
Imports FW.Themes

Namespace Forms.Controls.Metro

    ''' <summary>
    ''' Panel whose back colour can follow the theme. Its BackgroundImage is drawn once, at the
    ''' bottom-right corner less BackgroundImagePadding, with the given opacity and saturation.
    ''' </summary>
    Public Class MetroPanel
        Inherits Panel
        Implements IThemed

        Private _backTheme As AccentedColor
        Private _backgroundImage As Image
        Private _opacity As Single = 1.0F
        Private _saturation As Single = 1.0F
        ''' <summary>
        ''' X is the gap from the right edge and Y the gap from the bottom edge.
        ''' </summary>
        Private _padding As Point

        Public Sub New()
            ' ResizeRedraw is needed because the image is anchored to the bottom-right corner, so
            ' any size change moves it.
            SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer, True)
        End Sub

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

        ''' <summary>
        ''' An image set here is kept in this control's own field, so the base Panel does not tile
        ''' or stretch it; OnPaintBackground draws it instead.
        ''' </summary>
        <DefaultValue(GetType(Image), Nothing)>
        Public Shadows Property BackgroundImage As Image
            Get
                Return _backgroundImage
            End Get
            Set(value As Image)
                _backgroundImage = value
                Invalidate()
            End Set
        End Property

        ''' <summary>0 (invisible) to 1 (opaque).</summary>
        <DefaultValue(1.0F)>
        Public Property BackgroundImageOpacity As Single
            Get
                Return _opacity
            End Get
            Set(value As Single)
                ' The value is not clamped; it goes straight into the alpha row of the colour
                ' matrix.
                _opacity = value
                Invalidate()
            End Set
        End Property

        ''' <summary>0 (grey) to 1 (the image's own colours).</summary>
        <DefaultValue(1.0F)>
        Public Property BackgroundImageSaturation As Single
            Get
                Return _saturation
            End Get
            Set(value As Single)
                _saturation = value
                Invalidate()
            End Set
        End Property

        ''' <summary>Distance of the image from the right and bottom edges; negative values push it past them.</summary>
        Public Property BackgroundImagePadding As Point
            Get
                Return _padding
            End Get
            Set(value As Point)
                _padding = value
                Invalidate()
            End Set
        End Property

        Friend Sub ApplyTheme() Implements IThemed.ApplyTheme
            Dim c = MetroBackend.ActiveTheme.Resolve(_backTheme)
            ' An empty resolved colour keeps the current BackColor.
            If Not c.IsEmpty Then BackColor = c
        End Sub

        Protected Overrides Sub OnPaintBackground(e As PaintEventArgs)
            ' The base fills the back colour first, so the image is painted on top of it.
            MyBase.OnPaintBackground(e)
            Dim img = _backgroundImage
            If img Is Nothing Then Return
            ' Saturation matrix: r, g and b are luminance weights scaled by (1 - s). With s = 0
            ' every output channel becomes 0.3086R + 0.6094G + 0.082B, which is grey. With s = 1
            ' the weights vanish and the diagonal leaves the colours unchanged.
            Dim s = _saturation, r = (1 - s) * 0.3086F, g = (1 - s) * 0.6094F, b = (1 - s) * 0.082F
            ' GDI+ multiplies the row vector [R G B A 1] by this matrix, so row k says how input
            ' channel k feeds each output. The fourth row scales alpha by the opacity.
            Dim matrix As New ColorMatrix(New Single()() {
                New Single() {r + s, r, r, 0, 0},
                New Single() {g, g + s, g, 0, 0},
                New Single() {b, b, b + s, 0, 0},
                New Single() {0, 0, 0, _opacity, 0},
                New Single() {0, 0, 0, 0, 1}})
            Using attributes As New ImageAttributes()
                attributes.SetColorMatrix(matrix)
                ' The image is drawn at its own pixel size and never scaled. Example: a 300 x 200
                ' client, a 64 x 64 image and padding (10, 10) place it at (226, 126).
                Dim target As New Rectangle(ClientSize.Width - img.Width - _padding.X, ClientSize.Height - img.Height - _padding.Y, img.Width, img.Height)
                ' The source rectangle covers the whole image. This overload is the one that takes
                ' the attributes, so the matrix can be applied.
                e.Graphics.DrawImage(img, target, 0, 0, img.Width, img.Height, GraphicsUnit.Pixel, attributes)
            End Using
        End Sub

    End Class

    ''' <summary>Group box of the metro look.</summary>
    Public Class MetroGroupBox
        Inherits GroupBox
    End Class

    ''' <summary>Footer strip holding an okay and a cancel button at its right.</summary>
    Public Class MetroFooter
        Inherits Panel

        Public Event OkayClicked(sender As Object, e As OkayClickedEventArgs)
        Public Event CancelClicked(sender As Object, e As CancelClickedEventArgs)

        Public Sub New()
            ' Default size; OnResize re-places the buttons whenever the size changes.
            Size = New Size(300, 36)
            Controls.Add(ButtonOkay)
            Controls.Add(ButtonCancel)
            ' The lambdas pass each button's Click on as the footer's own event, with the footer
            ' as sender.
            AddHandler ButtonOkay.Click, Sub() RaiseEvent OkayClicked(Me, New OkayClickedEventArgs())
            AddHandler ButtonCancel.Click, Sub() RaiseEvent CancelClicked(Me, New CancelClickedEventArgs())
            ' Places the buttons for the current size even if the Size assignment above raised no
            ' resize.
            PlaceButtons()
        End Sub

        ''' <summary>
        ''' Auto-property initialisers run before the rest of the constructor body, so the buttons
        ''' already exist when New adds them.
        ''' </summary>
        Public ReadOnly Property ButtonOkay As New MetroButton() With {.Text = "&OK", .Size = New Size(80, 24), .TabIndex = 0}

        Public ReadOnly Property ButtonCancel As New MetroButton() With {.Text = "&Cancel", .Size = New Size(80, 24), .TabIndex = 1}

        <DefaultValue("&OK")>
        Public Property ButtonOkayText As String
            Get
                Return ButtonOkay.Text
            End Get
            Set(value As String)
                ButtonOkay.Text = value
            End Set
        End Property

        <DefaultValue("&Cancel")>
        Public Property ButtonCancelText As String
            Get
                Return ButtonCancel.Text
            End Get
            Set(value As String)
                ButtonCancel.Text = value
            End Set
        End Property

        Protected Overrides Sub OnResize(e As EventArgs)
            MyBase.OnResize(e)
            PlaceButtons()
        End Sub

        Private Sub PlaceButtons()
            ' Both buttons are centred vertically using Cancel's height. Example: a 300 x 36
            ' footer with 80 x 24 buttons gives y = 6. Cancel goes at x = 212, leaving an 8 px
            ' margin, and OK at x = 126, leaving a 6 px gap.
            Dim y = (ClientSize.Height - ButtonCancel.Height) \ 2
            ButtonCancel.Location = New Point(ClientSize.Width - ButtonCancel.Width - 8, y)
            ' OK is placed from Cancel's left edge, so Cancel must be positioned first.
            ButtonOkay.Location = New Point(ButtonCancel.Left - ButtonOkay.Width - 6, y)
        End Sub

        Public Class OkayClickedEventArgs
            Inherits EventArgs
        End Class

        Public Class CancelClickedEventArgs
            Inherits EventArgs
        End Class

    End Class

End Namespace
