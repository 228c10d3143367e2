Imports WakeOnLanEX.Enumerations

Namespace Forms
Friend Class EditEntry

    Private _editType As EditType = WakeOnLanEX.Enumerations.EditType.AddEntry
    Private _entry As Types.AddressBookEntry
    Private _saved As Types.AddressBookEntry

    Public Sub New(ByVal editType As EditType, ByRef entry As Types.AddressBookEntry)

        InitializeComponent()

        Me._editType = editType
        Me._entry = entry

    End Sub

    Private Sub EditEntry_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.AcceptButton = graBottom.Button2
        panelTop.Image = Common.Theme.GetImage(ImageSize.size32, "32_editentry")

        If Me._editType = WakeOnLanEX.Enumerations.EditType.AddEntry Then

            Me.Text = "Add New Entry"
            panelTop.Title = "Add New Entry"
            panelTop.Body = "Add a new entry to the address book below."
            ' Add mode discards the passed entry and edits a fresh one; the ByRef argument was
            ' already copied to the field, so the caller's variable is not updated.
            Me._entry = New Types.AddressBookEntry()

        Else

            Me.Text = "Edit Entry: " & Me._entry.Name
            Me._saved = Me._entry.Clone()

        End If

        ' The grid writes changes straight into this entry object. An edited entry is put back
        ' from _saved when the form closes without OK.
        prpGrid.SelectedObject = Me._entry
        prpGrid.Focus()

        Common.Theme.Apply(WakeOnLanEX.Enumerations.Form.EditEntry)

    End Sub

    Private Sub EditEntry_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        Common.Forms.EditEntry = Nothing

        If Me._saved IsNot Nothing Then
            For Each p As Reflection.PropertyInfo In GetType(Types.AddressBookEntry).GetProperties()
                If p.CanWrite Then p.SetValue(Me._entry, p.GetValue(Me._saved, Nothing), Nothing)
            Next
        End If

    End Sub

    Private Sub graBottom_Button2Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles graBottom.Button2Clicked

        ' An empty name keeps the dialog open with nothing saved.
        If Me._entry.Name.Length = 0 Then

            MessageBox.Show("Please enter a name for this entry.", "No Name Specified", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub

        End If

        'Set to checked so it is easier to operate on the checked items later (we only operate on checked items 
        'instead of all the items all the time)
        Me._entry.IsChecked = True

        ' Edited entries are changed in place and are already in the book, so only new ones are
        ' added before the save.
        If Me._editType = WakeOnLanEX.Enumerations.EditType.AddEntry Then

            Core.Devices.Add(Me._entry.ToDevice())

        End If

        ' OK keeps the edits.
        Me._saved = Nothing
        Core.AddressBooks.Save()
        Core.Devices.Display(Common.Forms.Main.lvwAddressBook)

        If Common.Settings.Main.Network.PingAddressBookEntries = True Then

            Network.Ping.StartTimer()

        End If

        Me.Close()

    End Sub

    Private Sub graBottom_Button1Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles graBottom.Button1Clicked

        Me.Close()

    End Sub

End Class
End Namespace
