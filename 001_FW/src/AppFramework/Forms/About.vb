Namespace AppFramework.Forms
''' <summary>
''' The About window built from App.Settings.About and the program's version.
''' </summary>
Public Class About : Inherits Form

#Region " Constructor "

    ''' <summary>
    ''' Builds the whole window in code: a one-column table whose five rows hold the title, version
    ''' line, scroll text, links and OK button, in the order they are added below.
    ''' </summary>
    Public Sub New(ByVal app As App)
        Dim info = app.Settings.About
        Me.Text = String.Format("About {0}", info.Title)
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = FormStartPosition.CenterParent
        Me.ClientSize = New Size(440, 400)

        Dim layout As New TableLayoutPanel With {.Dock = DockStyle.Fill, .ColumnCount = 1, .Padding = New Padding(12)}
        Dim labTitle As New Label With {.Text = info.Title, .AutoSize = True, .Font = New Font(Me.Font.FontFamily, 14, FontStyle.Bold)}
        Dim details As String = String.Format("Version {0}", Updates.UpdateChecker.ProgramVersion)
        ' The release date is added only when it is later than Date.MinValue, that is, when it has
        ' been set; {0:D} writes it as a long date in the current culture.
        If info.ReleaseDate > Date.MinValue Then details &= String.Format(" - released {0:D}", info.ReleaseDate)
        Dim labVersion As New Label With {.Text = details, .AutoSize = True, .Margin = New Padding(3, 3, 3, 9)}
        Dim txtScroll As New TextBox With {.Text = info.ScrollText, .Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Vertical, .Dock = DockStyle.Fill}
        Dim flpLinks As New FlowLayoutPanel With {.FlowDirection = FlowDirection.TopDown, .AutoSize = True, .Dock = DockStyle.Fill, .WrapContents = False}
        Dim tips As New ToolTip
        For Each link In info.Links
            ' The Tag carries the address that Link_LinkClicked reads back; a link without a
            ' description gets no tooltip.
            Dim lnk As New LinkLabel With {.Text = link.Title, .Tag = link.Url, .AutoSize = True}
            If Not String.IsNullOrEmpty(link.Description) Then tips.SetToolTip(lnk, link.Description)
            AddHandler lnk.LinkClicked, AddressOf Me.Link_LinkClicked
            flpLinks.Controls.Add(lnk)
        Next
        Dim btnOK As New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Anchor = AnchorStyles.Right}

        layout.RowStyles.Add(New RowStyle(SizeType.AutoSize))
        layout.RowStyles.Add(New RowStyle(SizeType.AutoSize))
        ' Only the scroll text row takes a percentage, so it takes all the height the auto-sized
        ' rows leave.
        layout.RowStyles.Add(New RowStyle(SizeType.Percent, 100))
        layout.RowStyles.Add(New RowStyle(SizeType.AutoSize))
        layout.RowStyles.Add(New RowStyle(SizeType.AutoSize))
        layout.Controls.AddRange(New Control() {labTitle, labVersion, txtScroll, flpLinks, btnOK})
        Me.Controls.Add(layout)
        ' OK is both the accept and the cancel button, so Enter and Esc both close the dialog, and
        ' it has the focus when the window opens.
        Me.AcceptButton = btnOK
        Me.ActiveControl = btnOK
        Me.CancelButton = btnOK
    End Sub

#End Region

#Region " Events "

    ''' <summary>
    ''' Opens the link's address in the browser.
    ''' </summary>
    Private Sub Link_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs)
        Dim url As String = CStr(DirectCast(sender, LinkLabel).Tag)
        Try
            ' With shell execution the system's registered handler for the address opens it,
            ' instead of the string being started as a program file.
            Process.Start(New ProcessStartInfo(url) With {.UseShellExecute = True})
        Catch ex As Exception
            ' A failure only shows a warning owned by this window, and the About window stays
            ' open.
            MessageBox.Show(Me, String.Format("{0} could not be opened: {1}", url, ex.Message), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

#End Region

End Class
End Namespace
