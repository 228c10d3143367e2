Imports System.Drawing.Drawing2D

Namespace Forms.Controls
''' <summary>A panel filled top to bottom from StartColor to EndColor, outlined in BorderColor.</summary>
Public Class SimpleGradientPanel
    Inherits Panel

    ''' <summary>
    ''' Defaults run from the window colour at the top to the control colour at the bottom, with no
    ''' outline.
    ''' </summary>
    Private _startColor As Color = SystemColors.Window
    Private _endColor As Color = SystemColors.Control
    Private _borderColor As Color = Color.Empty

    Public Sub New()
        ' UserPaint with AllPaintingInWmPaint routes painting through OnPaintBackground without a
        ' separate erase, so the gradient does not flicker.
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.UserPaint, True)
    End Sub

    Public Property StartColor As Color
        Get
            Return _startColor
        End Get
        Set(value As Color)
            _startColor = value
            Me.Invalidate()
        End Set
    End Property

    Public Property EndColor As Color
        Get
            Return _endColor
        End Get
        Set(value As Color)
            _endColor = value
            Me.Invalidate()
        End Set
    End Property

    ''' <summary>Colour of a one-pixel outline; Empty for none.</summary>
    Public Property BorderColor As Color
        Get
            Return _borderColor
        End Get
        Set(value As Color)
            _borderColor = value
            Me.Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' The base method is not called, so the gradient replaces BackColor and BackgroundImage
    ''' completely.
    ''' </summary>
    Protected Overrides Sub OnPaintBackground(e As PaintEventArgs)
        Dim rect = Me.ClientRectangle
        ' LinearGradientBrush throws for a rectangle with zero width or height, so a collapsed
        ' panel paints nothing.
        If rect.Width <= 0 OrElse rect.Height <= 0 Then Return
        Using b As New LinearGradientBrush(rect, _startColor, _endColor, LinearGradientMode.Vertical)
            e.Graphics.FillRectangle(b, rect)
        End Using
        If Not _borderColor.IsEmpty Then
            Using p As New Pen(_borderColor)
                ' DrawRectangle covers width plus one pixels. Example: for 100x50 the outline
                ' spans pixels 0 to 99 and 0 to 49, inside the client area.
                e.Graphics.DrawRectangle(p, 0, 0, rect.Width - 1, rect.Height - 1)
            End Using
        End If
    End Sub
End Class
End Namespace
