Namespace Forms.Controls
''' <summary>A small prompt window asking for one value.</summary>
Public NotInheritable Class Input

    ''' <summary>
    ''' A private constructor: no instances exist, and only the shared ShowDialog is used.
    ''' </summary>
    Private Sub New()
    End Sub

    ''' <summary>Shows the prompt; returns the text entered, or "" when cancelled.</summary>
    Public Shared Function ShowDialog(title As String, prompt As String, Optional defaultValue As String = "", Optional owner As IWin32Window = Nothing) As String
        ' A new form is built on each call. Using disposes it and its child controls once the
        ' dialog closes.
        Using form As New Form With {.Text = title, .FormBorderStyle = FormBorderStyle.FixedDialog, .MinimizeBox = False, .MaximizeBox = False,
                                     .ShowInTaskbar = False, .StartPosition = FormStartPosition.CenterParent, .ClientSize = New Size(380, 124), .Font = SystemFonts.MessageBoxFont}
            Dim label As New Label With {.Text = prompt, .Location = New Point(12, 10), .Size = New Size(356, 44)}
            Dim text As New TextBox With {.Text = If(defaultValue, ""), .Location = New Point(12, 58), .Width = 356, .Anchor = AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Top}
            Dim ok As New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Location = New Point(212, 90), .Size = New Size(75, 24)}
            Dim cancel As New Button With {.Text = "Cancel", .DialogResult = DialogResult.Cancel, .Location = New Point(293, 90), .Size = New Size(75, 24)}
            form.Controls.AddRange(New Control() {label, text, ok, cancel})
            ' Enter presses OK and Esc presses Cancel. Each button's DialogResult closes the form
            ' with that result.
            form.AcceptButton = ok
            form.CancelButton = cancel
            ' Selecting the default text once the form is shown lets typing replace it at once.
            AddHandler form.Shown, Sub() text.SelectAll()
            ' Any result other than OK, including closing from the title bar, returns "". An empty
            ' entry therefore looks the same as cancelling.
            If form.ShowDialog(owner) = DialogResult.OK Then Return text.Text
            Return ""
        End Using
    End Function
End Class
End Namespace
