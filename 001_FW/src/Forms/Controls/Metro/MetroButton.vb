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
                ApplyTheme()
            End Set
        End Property

        ''' <summary>Clicks the button; with force it clicks even when disabled or hidden.</summary>
        Public Overloads Sub PerformClick(force As Boolean)
            If force Then OnClick(EventArgs.Empty) Else PerformClick()
        End Sub

        Friend Sub ApplyTheme() Implements IThemed.ApplyTheme
            If _foreColorMode = ForeColorModeFlag.Accented Then ForeColor = MetroBackend.ActiveTheme.Colors.Accent
        End Sub

        Protected Overrides Sub OnHandleCreated(e As EventArgs)
            ApplyTheme()
            MyBase.OnHandleCreated(e)
        End Sub

    End Class

    ''' <summary>Check box with an optional grey description under its text.</summary>
    Public Class MetroCheckBox
        Inherits CheckBox

        Private Const DescriptionIndent As Integer = 18
        Private _textDescription As String = ""

        <DefaultValue("")>
        Public Property TextDescription As String
            Get
                Return _textDescription
            End Get
            Set(value As String)
                _textDescription = If(value, "")
                If _textDescription <> "" Then
                    CheckAlign = System.Drawing.ContentAlignment.TopLeft
                    TextAlign = System.Drawing.ContentAlignment.TopLeft
                End If
                Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            If _textDescription = "" Then Return
            Dim top = TextRenderer.MeasureText(e.Graphics, Text, Font).Height + 2
            Dim area As New Rectangle(DescriptionIndent, top, Math.Max(0, ClientSize.Width - DescriptionIndent), Math.Max(0, ClientSize.Height - top))
            TextRenderer.DrawText(e.Graphics, _textDescription, Font, area, SystemColors.GrayText, TextFormatFlags.WordBreak Or TextFormatFlags.NoPrefix)
        End Sub

    End Class

End Namespace
