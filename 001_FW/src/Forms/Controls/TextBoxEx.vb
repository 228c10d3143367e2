Imports System.ComponentModel

Namespace Forms.Controls
''' <summary>A text box that can limit typing to digits (plus custom characters) and show a cue banner.</summary>
Public Class TextBoxEx
    Inherits TextBox

    <Flags>
    Public Enum InputOptions
        None = 0
        ''' <summary>Only digits and CustomCharacters can be typed.</summary>
        NumbersOnly = 1
        ''' <summary>Backspace works even when input is limited.</summary>
        AllowBackspace = 2
    End Enum

    Private _cueBanner As String = ""

    ''' <summary>Grey hint shown while the box is empty and unfocused.</summary>
    <DefaultValue("")>
    Public Property CueBanner As String
        Get
            Return _cueBanner
        End Get
        Set(value As String)
            _cueBanner = If(value, "")
            Me.Invalidate()
        End Set
    End Property

    ''' <summary>Characters allowed besides digits when NumbersOnly is set.</summary>
    Public Property CustomCharacters As New List(Of Char)

    Public Property Options As InputOptions = InputOptions.None

    Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
        If Options.HasFlag(InputOptions.NumbersOnly) Then
            Dim c = e.KeyChar
            Dim allowed = Char.IsDigit(c) OrElse (CustomCharacters IsNot Nothing AndAlso CustomCharacters.Contains(c))
            If c = ControlChars.Back Then
                allowed = Options.HasFlag(InputOptions.AllowBackspace)
            ElseIf Char.IsControl(c) Then
                allowed = True ' copy, paste, select all
            End If
            If Not allowed Then e.Handled = True
        End If
        MyBase.OnKeyPress(e)
    End Sub

    Protected Overrides Sub WndProc(ByRef m As Message)
        MyBase.WndProc(m)
        ' WM_PAINT: the cue banner is drawn over the empty box.
        If m.Msg = &HF AndAlso _cueBanner <> "" AndAlso Me.TextLength = 0 AndAlso Not Me.Focused Then
            Using g = Me.CreateGraphics()
                TextRenderer.DrawText(g, _cueBanner, Me.Font, Me.ClientRectangle, SystemColors.GrayText, Me.BackColor, AlignmentFlags())
            End Using
        End If
    End Sub

    Private Function AlignmentFlags() As TextFormatFlags
        Select Case Me.TextAlign
            Case HorizontalAlignment.Center : Return TextFormatFlags.HorizontalCenter
            Case HorizontalAlignment.Right : Return TextFormatFlags.Right
        End Select
        Return TextFormatFlags.Left
    End Function
End Class
End Namespace
