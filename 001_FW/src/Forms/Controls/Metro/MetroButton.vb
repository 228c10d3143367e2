Imports System.ComponentModel

Namespace Forms.Controls.Metro

    ''' <summary>Button whose text can take the accent colour.</summary>
    Public Class MetroButton
        Inherits System.Windows.Forms.Button
        Implements IThemed

        Public Enum ForeColorModeFlag
            Normal = 0
            Accented = 1
        End Enum

        Private _foreColorMode As ForeColorModeFlag

        <DefaultValue(GetType(ForeColorModeFlag), "Normal")>
        Public Property ForeColorMode As ForeColorModeFlag
            Get
                Return _foreColorMode
            End Get
            Set(value As ForeColorModeFlag)
                _foreColorMode = value
                ' The theme is reapplied at once, so choosing Accented recolours the text without
                ' waiting for a theme switch.
                ApplyTheme()
            End Set
        End Property

        ''' <summary>Clicks the button; with force it clicks even when disabled or hidden.</summary>
        Public Overloads Sub PerformClick(force As Boolean)
            ' Button.PerformClick does nothing unless the button can be selected. Calling OnClick
            ' directly raises Click whatever Enabled or Visible say.
            If force Then OnClick(EventArgs.Empty) Else PerformClick()
        End Sub

        Friend Sub ApplyTheme() Implements IThemed.ApplyTheme
            ' In Normal mode ForeColor is left untouched, so a colour set in the designer stays.
            If _foreColorMode = ForeColorModeFlag.Accented Then ForeColor = MetroBackend.ActiveTheme.Colors.Accent
        End Sub

        Protected Overrides Sub OnHandleCreated(e As EventArgs)
            ' Runs when the window is created, so the text takes the accent of the theme active at
            ' that moment, even if the theme changed after the property was set.
            ApplyTheme()
            MyBase.OnHandleCreated(e)
        End Sub

    End Class

    ''' <summary>
    ''' Check box with an optional grey description. With a description the box, the text on the
    ''' first line and the description under it are painted here, from the top.
    ''' </summary>
    Public Class MetroCheckBox
        Inherits CheckBox

        ''' <summary>
        ''' Horizontal start of both text lines. It leaves room for the 13 px box drawn at x = 0.
        ''' </summary>
        Private Const TextIndent As Integer = 18
        Private _textDescription As String = ""

        <DefaultValue("")>
        Public Property TextDescription As String
            Get
                Return _textDescription
            End Get
            Set(value As String)
                _textDescription = If(value, "")
                Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            ' Without a description, the standard check box drawing and layout are kept.
            If _textDescription = "" Then
                MyBase.OnPaint(e)
                Return
            End If
            Dim g = e.Graphics
            ' Indeterminate counts as checked here. ButtonState.Normal is zero, so OR-ing it adds
            ' nothing, and when disabled only Inactive changes the look.
            Dim state = If(CheckState = CheckState.Unchecked, ButtonState.Normal, ButtonState.Checked) Or If(Enabled, ButtonState.Normal, ButtonState.Inactive)
            ControlPaint.DrawCheckBox(g, New Rectangle(0, 2, 13, 13), state)
            ' The height of the one-line title decides where the description starts.
            Dim titleHeight = TextRenderer.MeasureText(g, Text, Font).Height
            ' The floor of 0 means a control narrower than the indent gives empty rectangles
            ' instead of negative widths.
            Dim width = Math.Max(0, ClientSize.Width - TextIndent)
            TextRenderer.DrawText(g, Text, Font, New Rectangle(TextIndent, 0, width, titleHeight), If(Enabled, ForeColor, SystemColors.GrayText), TextFormatFlags.SingleLine Or TextFormatFlags.EndEllipsis)
            If Focused AndAlso ShowFocusCues Then ControlPaint.DrawFocusRectangle(g, New Rectangle(TextIndent - 1, 0, width, titleHeight))
            ' The description starts 2 px under the title and wraps. NoPrefix shows ampersands
            ' literally, while the title line keeps the usual mnemonic handling.
            TextRenderer.DrawText(g, _textDescription, Font, New Rectangle(TextIndent, titleHeight + 2, width, Math.Max(0, ClientSize.Height - titleHeight - 2)),
                                  SystemColors.GrayText, TextFormatFlags.WordBreak Or TextFormatFlags.NoPrefix)
        End Sub

    End Class

End Namespace
