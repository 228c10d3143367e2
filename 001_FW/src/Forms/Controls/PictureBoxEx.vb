Imports System.Drawing.Imaging

Namespace Forms.Controls
''' <summary>A scrollable picture: the image at full size, or smushed (drawn faint).</summary>
Public Class PictureBoxEx
    Inherits Panel

    Public Enum ImageModeFlag
        ''' <summary>The image as it is.</summary>
        None
        ''' <summary>The image all but hidden (drawn at a quarter opacity).</summary>
        Smush
    End Enum

    Private _image As Image
    Private _imageMode As ImageModeFlag = ImageModeFlag.None

    Public Sub New()
        ' With UserPaint and double buffering, everything is drawn in OnPaint without flicker.
        ' ResizeRedraw makes the centring recompute on every resize.
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.UserPaint, True)
    End Sub

    Public Property Image As Image
        Get
            Return _image
        End Get
        Set(value As Image)
            ' The image is neither copied nor disposed here; the caller keeps ownership of it.
            _image = value
            Me.Invalidate()
        End Set
    End Property

    Public Property ImageMode As ImageModeFlag
        Get
            Return _imageMode
        End Get
        Set(value As ImageModeFlag)
            _imageMode = value
            Me.Invalidate()
        End Set
    End Property

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        MyBase.OnPaint(e)
        If _image Is Nothing Then Return
        ' Centred when it fits, else at the scroll position.
        Dim x = If(_image.Width < Me.ClientSize.Width, (Me.ClientSize.Width - _image.Width) \ 2, Me.AutoScrollPosition.X)
        Dim y = If(_image.Height < Me.ClientSize.Height, (Me.ClientSize.Height - _image.Height) \ 2, Me.AutoScrollPosition.Y)
        ' Drawn at its own pixel size, never scaled to the control.
        Dim dest As New Rectangle(x, y, _image.Width, _image.Height)
        If _imageMode = ImageModeFlag.Smush Then
            Using attributes As New ImageAttributes()
                ' A new ColorMatrix is the identity, so only alpha is scaled: a pixel with alpha
                ' 255 is drawn with about 64.
                attributes.SetColorMatrix(New ColorMatrix With {.Matrix33 = 0.25F})
                ' The ImageAttributes overload needs an explicit source rectangle, here the whole
                ' image in pixels.
                e.Graphics.DrawImage(_image, dest, 0, 0, _image.Width, _image.Height, GraphicsUnit.Pixel, attributes)
            End Using
        Else
            e.Graphics.DrawImage(_image, dest)
        End If
    End Sub
End Class
End Namespace
