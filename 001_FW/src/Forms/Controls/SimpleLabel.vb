Imports System.ComponentModel
Imports FW.Forms.Controls.PopupContainers

Namespace Forms.Controls
''' <summary>
''' A colour swatch. With SwatchPicker set, a click opens a <see cref="ColorPickerContainer"/>;
''' the picked colour becomes SwatchColor.
''' </summary>
Public Class SimpleLabel
    Inherits Label

    ''' <summary>
    ''' Both events are relayed from the picker with this label as sender and the picker's own
    ''' arguments.
    ''' </summary>
    Public Event ColorSelected(sender As Object, e As ColorPickerContainer.ColorSelectedEventArgs)
    Public Event ColorHover(sender As Object, e As ColorPickerContainer.ColorHoverEventArgs)

    ''' <summary>
    ''' Empty means there is no swatch: the label paints as an ordinary Label, text included.
    ''' </summary>
    Private _swatchColor As Color = Color.Empty
    Private _borderColor As Color = SystemColors.ControlDark
    Private _softStyle As Boolean

    Public Sub New()
        ' ResizeRedraw keeps the border and frame matched to the current size. AutoSize is turned
        ' off so the swatch keeps its set size rather than the text's.
        Me.SetStyle(ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
        Me.AutoSize = False
    End Sub

    Public Property SwatchColor As Color
        Get
            Return _swatchColor
        End Get
        Set(value As Color)
            _swatchColor = value
            Me.Invalidate()
        End Set
    End Property

    ''' <summary>The colour the picker's "Default" link gives.</summary>
    Public Property SwatchDefaultColor As Color = Color.Empty
    Public Property SwatchPicker As Boolean
    Public Property SwatchPickerTitle As String = ""
    ''' <summary>Whether the picker offers Transparent.</summary>
    Public Property AllowSwatchTransparencies As Boolean

    ''' <summary>Adds a light inner frame to the swatch.</summary>
    Public Property SoftStyle As Boolean
        Get
            Return _softStyle
        End Get
        Set(value As Boolean)
            _softStyle = value
            Me.Invalidate()
        End Set
    End Property

    Public Property BorderColor As Color
        Get
            Return _borderColor
        End Get
        Set(value As Color)
            _borderColor = value
            Me.Invalidate()
        End Set
    End Property

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        ' One pixel smaller than the control, so the outline drawn from it stays inside.
        Dim rect As New Rectangle(0, 0, Me.Width - 1, Me.Height - 1)
        If Not _swatchColor.IsEmpty Then
            Using b As New SolidBrush(_swatchColor)
                e.Graphics.FillRectangle(b, rect)
            End Using
        Else
            ' Only this branch draws the background and text; a filled swatch shows no text.
            MyBase.OnPaint(e)
        End If
        ' Example: a 20x20 control gives rect 19x19; the inner frame then runs from pixel 1 to 18,
        ' just inside the border at 0 and 19.
        If _softStyle AndAlso rect.Width > 2 AndAlso rect.Height > 2 Then
            ' Alpha 96 lightens the swatch edge without hiding it.
            Using p As New Pen(Color.FromArgb(96, Color.White))
                e.Graphics.DrawRectangle(p, 1, 1, rect.Width - 2, rect.Height - 2)
            End Using
        End If
        ' The border is drawn last, over both the swatch and the frame.
        Using p As New Pen(_borderColor)
            e.Graphics.DrawRectangle(p, rect)
        End Using
    End Sub

    Protected Overrides Sub OnClick(e As EventArgs)
        MyBase.OnClick(e)
        If Not SwatchPicker Then Return
        ' A fresh picker is built on each click, seeded with the current swatch colour, the
        ' default colour and the transparency option.
        Dim picker As New ColorPickerContainer(SwatchPickerTitle, _swatchColor, SwatchDefaultColor, AllowSwatchTransparencies)
        AddHandler picker.ColorHover, Sub(s, args) RaiseEvent ColorHover(Me, args)
        AddHandler picker.ColorSelected, Sub(s, args)
                                             ' SwatchColor is updated before ColorSelected is
                                             ' raised, so handlers already read the new colour.
                                             Me.SwatchColor = args.NewColor
                                             RaiseEvent ColorSelected(Me, args)
                                         End Sub
        ' BeginInvoke defers Dispose until after the Closed handlers return, so the picker is not
        ' disposed inside its own event.
        AddHandler picker.Closed, Sub() Me.BeginInvoke(New Action(AddressOf picker.Dispose))
        ' (0, Height) is the label's bottom-left corner in its own client coordinates.
        picker.Show(Me, New Point(0, Me.Height))
    End Sub
End Class
End Namespace
