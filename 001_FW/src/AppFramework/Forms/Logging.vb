Namespace AppFramework.Forms
''' <summary>
''' Shows the entries of App.Logging: time, level, category and text.
''' </summary>
Public Class Logging : Inherits Form

#Region " Fields "

    Private ReadOnly app As App
    ''' <summary>
    ''' HideSelection off keeps the selected row highlighted while the list does not have focus.
    ''' </summary>
    Private ReadOnly lvwEntries As New ListView With {.Dock = DockStyle.Fill, .View = View.Details, .FullRowSelect = True, .HideSelection = False}

#End Region

#Region " Constructor "

    Public Sub New(ByVal app As App)
        Me.app = app
        Me.Text = String.Format("{0} - Log", app.Settings.Application.NameReadable)
        Me.ClientSize = New Size(760, 420)
        Me.StartPosition = FormStartPosition.CenterParent
        Me.lvwEntries.Columns.Add("Time", 140)
        Me.lvwEntries.Columns.Add("Level", 80)
        Me.lvwEntries.Columns.Add("Category", 140)
        Me.lvwEntries.Columns.Add("Text", 380)

        Dim buttons As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .Height = 36, .FlowDirection = FlowDirection.RightToLeft, .Padding = New Padding(4)}
        Dim btnClose As New Button With {.Text = "Close", .DialogResult = DialogResult.Cancel}
        Dim btnRefresh As New Button With {.Text = "Refresh"}
        AddHandler btnClose.Click, Sub() Me.Close()
        AddHandler btnRefresh.Click, Sub() Me.RefreshEntries()
        buttons.Controls.AddRange(New Control() {btnClose, btnRefresh})
        Me.CancelButton = btnClose

        Me.Controls.Add(Me.lvwEntries)
        Me.Controls.Add(buttons)
        ' The list is filled once when the window is created; entries added later appear only
        ' after Refresh.
        Me.RefreshEntries()
    End Sub

#End Region

#Region " Methods "

    ''' <summary>
    ''' Reloads the list from the log.
    ''' </summary>
    Friend Sub RefreshEntries()
        ' Suspending drawing while all items are rebuilt avoids a repaint for each added row.
        Me.lvwEntries.BeginUpdate()
        Me.lvwEntries.Items.Clear()
        Dim entries As List(Of FW.AppFramework.Logging.Entry)
        ' Locks the same list that App.Logging.Add locks, so the copy is taken while no entry is
        ' being added. The rows are then built outside the lock.
        SyncLock Me.app.Logging.Entries
            entries = Me.app.Logging.Entries.ToList()
        End SyncLock
        For Each entry As FW.AppFramework.Logging.Entry In entries
            ' The time is shown to the second here, while the saved log file also shows
            ' milliseconds.
            Me.lvwEntries.Items.Add(New ListViewItem(New String() {String.Format("{0:yyyy-MM-dd HH:mm:ss}", entry.Time),
                                                                   entry.Level.ToString(),
                                                                   entry.Category,
                                                                   entry.Text}))
        Next
        Me.lvwEntries.EndUpdate()
        ' Entries are oldest first, so this scrolls to the newest; an empty log is skipped because
        ' there is no last item.
        If Me.lvwEntries.Items.Count > 0 Then Me.lvwEntries.Items(Me.lvwEntries.Items.Count - 1).EnsureVisible()
    End Sub

#End Region

End Class
End Namespace
