Imports System.ComponentModel

Namespace Forms.Controls
''' <summary>A caption followed by a horizontal line across the rest of the control.</summary>
Public Class Separator
    Inherits Control

    ''' <summary>
    ''' Flags, so Center and CustomColor combine. None gives a ControlDark line along the bottom.
    ''' </summary>
    <Flags>
    Public Enum StyleFlag
        None = 0
        ''' <summary>The line runs through the vertical middle (else along the bottom).</summary>
        Center = 1
        ''' <summary>The line uses SeparatorCustomColor (else ControlDark).</summary>
        CustomColor = 2
    End Enum

    ''' <summary>
    ''' Replaces ForeColor for the caption while the control is disabled.
    ''' </summary>
    Private _disabledForeColor As Color = SystemColors.GrayText
    Private _separatorStyle As StyleFlag = StyleFlag.Center
    Private _separatorCustomColor As Color = SystemColors.ControlDark

    Public Sub New()
        Me.SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.UserPaint, True)
        ' Not selectable and no tab stop, so focus always passes over the separator.
        Me.SetStyle(ControlStyles.Selectable, False)
        Me.TabStop = False
    End Sub

    Public Property DisabledForeColor As Color
        Get
            Return _disabledForeColor
        End Get
        Set(value As Color)
            _disabledForeColor = value
            Me.Invalidate()
        End Set
    End Property

    Public Property SeparatorStyle As StyleFlag
        Get
            Return _separatorStyle
        End Get
        Set(value As StyleFlag)
            _separatorStyle = value
            Me.Invalidate()
        End Set
    End Property

    Public Property SeparatorCustomColor As Color
        Get
            Return _separatorCustomColor
        End Get
        Set(value As Color)
            _separatorCustomColor = value
            Me.Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' Repaints because the caption and the line's start point depend on Text.
    ''' </summary>
    Protected Overrides Sub OnTextChanged(e As EventArgs)
        MyBase.OnTextChanged(e)
        Me.Invalidate()
    End Sub

    ''' <summary>
    ''' Repaints because the caption colour depends on Enabled.
    ''' </summary>
    Protected Overrides Sub OnEnabledChanged(e As EventArgs)
        MyBase.OnEnabledChanged(e)
        Me.Invalidate()
    End Sub

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        MyBase.OnPaint(e)
        Dim x = 0
        If Me.Text <> "" Then
            ' The caption is centred vertically with integer division. Example: height 20 and font
            ' height 15 give y = 2. Max keeps it at the top when the font is taller than the
            ' control.
            TextRenderer.DrawText(e.Graphics, Me.Text, Me.Font, New Point(0, Math.Max(0, (Me.Height - Me.Font.Height) \ 2)), If(Me.Enabled, Me.ForeColor, _disabledForeColor))
            ' The line starts 2 pixels after the measured caption; with no text it starts at 0.
            x = TextRenderer.MeasureText(Me.Text, Me.Font).Width + 2
        End If
        ' Example: height 20 puts the line at y 10 with Center, or at y 19 (the bottom row)
        ' without it.
        Dim y = If(_separatorStyle.HasFlag(StyleFlag.Center), Me.Height \ 2, Me.Height - 1)
        Using p As New Pen(If(_separatorStyle.HasFlag(StyleFlag.CustomColor), _separatorCustomColor, SystemColors.ControlDark))
            ' Nothing is drawn when the caption already fills the width.
            If x < Me.Width Then e.Graphics.DrawLine(p, x, y, Me.Width, y)
        End Using
    End Sub
End Class
End Namespace
