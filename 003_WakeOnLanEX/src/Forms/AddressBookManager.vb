' Lets the user manage the list of address books: it adds, removes, imports, exports and edits
' books, and downloads remote (HTTP) books into the application's address-book folder. Each row of
' lvwBooks carries its AddressBook in Tag, and SelectedAddressBook copies the selected book into
' the property panel. The userFired flag is cleared while code fills controls, so their change
' events only write back to the book when the user makes the edit. When the form closes,
' AddressBooks.List is rebuilt from the rows in their displayed order and each book is saved, so
' rows added, removed or replaced here reach that list only at that point.
Imports System.ComponentModel
Imports System.Net
Imports FW
Imports FW.Collections.KeyValues
Imports FW.ExtensionMethods
Imports FW.Forms
Imports FW.Forms.Controls
Imports FW.Forms.Controls.Metro
Imports FW.Forms.Controls.Metro.WindowButtons
Imports FW.IO
Imports WakeOnLanEX.Core
Imports WakeOnLanEX.Types

Namespace Forms

    Friend Class AddressBookManager

#Region " Private constants and enumerations "
        ''' <summary>
        ''' Chooses how SyncAddressBook handles a download. Test writes it to a temporary file and
        ''' deletes that file once the book has loaded. Store writes it into the
        ''' AppData-AddressBooks folder, asks before overwriting, and swaps the downloaded book into
        ''' the matching row.
        ''' </summary>
        <EditorBrowsable(EditorBrowsableState.Advanced)> Private Enum SyncTypes
            Test
            [Store]
        End Enum
#End Region

#Region " AddressBookSource Class "
        ''' <summary>
        ''' Wraps an AddressBook.Sources value so cboProperty_Source can hold it as item data. Its
        ''' ToString supplies the text the combo shows.
        ''' </summary>
        Private Class SourceDisplayItem
            Private _source As AddressBook.Sources = AddressBook.Sources.Local

            Public Sub New(ByVal source As AddressBook.Sources)
                _source = source
            End Sub

            ''' <summary>
            ''' The DefaultValue of Local matches the value that _source starts with when no other
            ''' source is given.
            ''' </summary>
            <Category("")>
            <Description("")>
            <Browsable(True)>
            <DefaultValue(GetType(AddressBook.Sources), "Local")>
            Public ReadOnly Property Source As AddressBook.Sources
                Get
                    Return _source
                End Get
            End Property

            Public Overrides Function ToString() As String
                ' Load uses this text as the combo item caption. Source values not named here show
                ' as "<unknown>".
                Select Case _source
                    Case AddressBook.Sources.Local : Return "Local"
                    Case AddressBook.Sources.RemoteHttp : Return "Remote (HTTP)"
                    Case Else : Return "<unknown>"
                End Select
            End Function
        End Class
#End Region

#Region " Private member declarations "

#Region " Private Form member declarations "
        ''' <summary>
        ''' Created and added to the window's title buttons in Load. It is declared WithEvents so
        ''' windowButtonHelp_Clicked can handle its Clicked event.
        ''' </summary>
        Private WithEvents windowButtonHelp As HelpButton
#End Region

#Region " Private Other member declarations "
        ' Used as a "private UserUpdating(boolean)" to prevent assignments from events firing change events
        Private userFired As Boolean = False
        ' The currently selected Address Book
        Private _selectedAddressBook As AddressBook
#End Region

#End Region

#Region " Form routines "

        ''' <summary>
        ''' userFired stays False until the last line of this handler, so the control values set
        ''' during setup are not written into any book.
        ''' </summary>
        Private Sub AdressBookManager_Load(sender As Object, e As EventArgs) Handles MyBase.Load
            ' When MultipleAddressBooks is off, the exception is thrown out of the Load handler
            ' and none of the setup below runs.
            If Not Common.Features.MultipleAddressBooks Then _
                Throw New NotImplementedException("This feature isn't available in the Free edition. Please consider supporting the author. :(")
            MetroBackend.ActiveTheme.Apply(tbrMain)
            labProperties_PanelSourceLocalNoSettings.ForeColor = MetroBackend.ActiveTheme.Colors.AccentDark
            windowButtonHelp = New HelpButton(True) With {.MarginTop = 1, .ToolTip = "Display the online documentation for this window..."}
            MyBase.WindowButtonsCollection.Buttons.Add(windowButtonHelp)

            ' Lets the user drag the window by these panels and this label; FormClosing detaches
            ' the same three controls.
            AddFormDragger(labProperties_PanelSourceLocalNoSettings, panelProperties_SourceLocal, panelProperties_SourceRemote)

            Dim asrcLocal As New SourceDisplayItem(AddressBook.Sources.Local)
            Dim asrcRemote As New SourceDisplayItem(AddressBook.Sources.RemoteHttp)

            ' Add, Import and the source choices are only set up when RemoteAddressBooks is on.
            ' Otherwise the local panel is shown and the book list is not filled.
            If Common.Features.RemoteAddressBooks Then
                tbrMain_Add.Enabled = True
                tbrMain_Import.Enabled = True

                ' The order here matters: Local must be index 0 and RemoteHttp index 1, because
                ' the SelectedAddressBook setter picks the source by index.
                cboProperty_Source.Items.Add(asrcLocal, asrcLocal.ToString())
                cboProperty_Source.Items.Add(asrcRemote, asrcRemote.ToString())

                ' The rows are listed as Auto, Manual, None at indexes 0, 1 and 2, which is the
                ' order the SelectedAddressBook setter expects. The SelectedIndexChanged handler
                ' casts each StringValue's number straight to RemoteSourceSyncTypes, so 2, 1 and 0
                ' are read as that enum's values.
                With cboProperties_SourceRemote_SyncType
                    .BeginUpdate()
                    .Items.Clear()
                    .Items.Add(New StringValue("Auto", 2))
                    .Items.Add(New StringValue("Manual", 1))
                    .Items.Add(New StringValue("None", 0))
                    .SelectedIndex = 0
                    .EndUpdate()
                End With

                ' Fills lvwBooks from AddressBooks.List and selects a row, which in turn fills the
                ' property panel.
                Display()
            Else
                ' If the client is the Free edition, bring the local panel to the front
                panelProperties_SourceLocal.BringToFront()
            End If

            userFired = True
        End Sub

        ''' <summary>
        ''' Rows added by Add or Import, rows removed by Remove, and rows whose Tag a sync replaced
        ''' are all carried into the shared list here.
        ''' </summary>
        Private Sub AdressBookManager_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
            RemoveFormDragger(labProperties_PanelSourceLocalNoSettings, panelProperties_SourceLocal, panelProperties_SourceRemote)

            ' Clears the shared reference in Common.Forms that points to this form.
            Common.Forms._addressBookManager = Nothing

            ' The shared list is emptied first and then refilled in row order. A book whose row
            ' was removed is therefore dropped from it.
            AddressBooks.List.Clear()

            ' Each book is saved here, so any edit made in the panel is written to disk only when
            ' the form closes.
            If Common.Features.MultipleAddressBooks Then
                Dim book As AddressBook
                For Each lvw As ListViewItem In lvwBooks.Items
                    book = CType(lvw.Tag, AddressBook)
                    AddressBooks.List.Add(book)
                    AddressBooks.Save(book)
                Next
            End If

            ' The result is OK however the form is closed.
            DialogResult = System.Windows.Forms.DialogResult.OK
        End Sub

        Private Sub windowButtonHelp_Clicked(sender As Object, e As FW.Forms.Controls.Metro.WindowButtons.Button.ClickedEventArgs) Handles windowButtonHelp.Clicked
            Common.Help.Show(Common.Help.OnlineDocumentation.FORMS.HELP_ADDRESS_BOOK_MANAGER)
        End Sub

#End Region

#Region " Address Book routines "

        ''' <summary>
        ''' Passes the first selected row's book, or Nothing when no row is selected. The setter
        ''' then refreshes every field in the panel and the toolbar state.
        ''' </summary>
        Private Sub lvwBooks_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lvwBooks.SelectedIndexChanged
            SelectedAddressBook = CType(If(lvwBooks.SelectedItems.Count > 0, lvwBooks.SelectedItems(0).Tag, Nothing), AddressBook)
        End Sub

        ''' <summary>
        ''' When exactly one row is ticked, any change is forced to Checked. This keeps at least one
        ''' book enabled: with two books and one ticked, unticking that one has no effect.
        ''' </summary>
        Private Sub lvwBooks_ItemCheck(sender As Object, e As ItemCheckEventArgs) Handles lvwBooks.ItemCheck
            If lvwBooks.CheckedItems.Count = 1 Then e.NewValue = CheckState.Checked
        End Sub

        Private Sub lvwBooks_ItemChecked(sender As Object, e As ItemCheckedEventArgs) Handles lvwBooks.ItemChecked
            ' Mono's ListView ignores the NewValue that ItemCheck sets, so the last book is ticked again here.
            If Not e.Item.Checked AndAlso lvwBooks.CheckedItems.Count = 0 Then e.Item.Checked = True
            ' Writes the tick into IsEnabled only for user changes. Add and the
            ' SelectedAddressBook setter clear userFired, so ticks they set are not written back.
            If userFired Then CType(e.Item.Tag, AddressBook).IsEnabled = e.Item.Checked
        End Sub

        ''' <summary>
        ''' userFired is cleared while the row is built, so setting Checked on it does not write
        ''' back into the new book.
        ''' </summary>
        Private Sub tbrMain_Add_Click(sender As Object, e As EventArgs) Handles tbrMain_Add.Click
            userFired = False
            Dim book As AddressBook = AddressBooks.Create("New", "An address book.", True)

            ' The first column uses the enum name of the source here, while Display uses
            ' GetSourceAsReadableString.
            Dim lvw As New ListViewItem(book.Source.ToString()) With {.Checked = book.IsEnabled, .Tag = book}
            lvw.SubItems.Add(book.Name)
            lvw.SubItems.Add(book.Description)
            lvwBooks.Items.Add(lvw)

            userFired = True

            ' Selecting the new row raises SelectedIndexChanged, which loads the new book into the
            ' panel. The name box is then focused for editing.
            lvwBooks.SelectItem(lvw)
            txtProperty_Name.Focus()
        End Sub

        Private Sub tbrMain_Remove_Click(sender As Object, e As EventArgs) Handles tbrMain_Remove.Click
            ' The check only counts rows. It does not look at how many of them are selected.
            If lvwBooks.Items.Count = 1 Then
                Startup.App.Message("This address book cannot be removed as there needs to be at least one address book.", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, "\t\", "|")
            Else
                Dim book As AddressBook
                ' The loop runs from the last index down to zero. Removing row idx shifts only the
                ' rows after it, so the indexes still to be visited stay valid.
                For idx = lvwBooks.Items.Count - 1 To 0 Step -1 ' Never do this foreach > Next ;)
                    Dim lvw As ListViewItem = lvwBooks.Items(idx)
                    If lvw.Selected Then
                        book = CType(lvw.Tag, AddressBook)
                        ' The row is kept, and an error is shown, only when the book has a file
                        ' name, that file exists, and deleting it fails. In every other case the
                        ' row is removed; the book leaves AddressBooks.List when the form closes
                        ' and the list is rebuilt.
                        If Not book.FileName.IsEmpty(True) AndAlso book.FileName.ExistsOnDisk.Item1 AndAlso Not book.FileName.DeleteFromDisk(False).Item1 Then
                            Startup.App.Message(String.Format("There was a problem deleting the {0} address book from disk.||Ensure you have write permissions for the file and it isn't read-only.", book.Name), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error, "\t\", "|")
                        Else
                            lvw.Remove()
                        End If
                    End If
                Next
            End If
        End Sub

        ''' <summary>
        ''' Syncs the selected remote rows, or the ticked remote rows when nothing is selected,
        ''' using the user name and password stored in each book.
        ''' </summary>
        Private Sub tbrMain_Sync_Click(sender As Object, e As EventArgs) Handles tbrMain_Sync.Click
            Dim book As AddressBook
            For Each lvw In AddressBooksToSync()
                book = CType(lvw.Tag, AddressBook)
                ' Books with an empty URL are skipped without a message.
                If Not book.RemoteSource.Url.IsEmpty(True) Then
                    Dim synced As AddressBook = SyncAddressBook(book, SyncTypes.Store, book.RemoteSource.UserName, book.RemoteSource.Password)
                    ' SyncAddressBook has already put synced into the row's Tag. Assigning it here
                    ' reloads the panel from the downloaded book instead of the old one.
                    If synced IsNot Nothing AndAlso lvwBooks.SelectedItems.Count > 0 Then SelectedAddressBook = synced
                End If
            Next
        End Sub

        ''' <summary>
        ''' The imported book is saved into the AppData-AddressBooks folder and a row is added for
        ''' it. It joins AddressBooks.List when the form closes.
        ''' </summary>
        Private Sub tbrMain_Import_Click(sender As Object, e As EventArgs) Handles tbrMain_Import.Click
            dlgOpen.Title = "Import Address Book..."
            dlgOpen.Filter = "Address Books (*.jso)|*.jso|All Files (*.*)|*.*"
            If dlgOpen.ShowDialog(Me) = DialogResult.OK Then
                ' A Nothing result is treated as a file that is not an address book. Loaded as a scan
                ' loads a book, so its devices know their book and the edition's limits apply.
                Dim book As AddressBook = AddressBooks.Load(dlgOpen.FileName())
                If book Is Nothing Then
                    Startup.App.Message("There was an error loading the selected file; is it a valid WoLEX3 Address Book?", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error, "\t\", "|")
                Else
                    ' The target name is the book's name made filesystem-legal, or the chosen
                    ' file's base name when that result is empty, with ".jso" as the extension.
                    ' For example, a book whose legal name comes out empty, imported from
                    ' office.jso, is saved as office.jso in the address-book folder.
                    Dim destFile As String = System.IO.Path.Combine(Startup.App.Locations.Path.Custom("AppData-AddressBooks"), System.IO.Path.ChangeExtension(If(Not book.Name.MakeFilesystemLegal(False).IsEmpty(True), book.Name.MakeFilesystemLegal(False), System.IO.Path.GetFileNameWithoutExtension(dlgOpen.FileName())), ".jso"))

                    ' When that name is taken, File.GetNextUniqueName builds a free name from the
                    ' source file's base name, using the " %index%" marker for the number it adds.
                    ' Item1 is the name it returns.
                    If destFile.ExistsOnDisk.Item1 Then _
                        destFile = System.IO.Path.Combine(Startup.App.Locations.Path.Custom("AppData-AddressBooks"), File.GetNextUniqueName(Startup.App.Locations.Path.Custom("AppData-AddressBooks"), System.IO.Path.GetFileNameWithoutExtension(dlgOpen.FileName) & "?.jso", " %index%", False).Item1)

                    ' The book's FileName is set only after this save succeeds, so a failed import
                    ' leaves the loaded book with no row and no new file name.
                    Dim res As (Success As Boolean, ErrorMessage As String) = book.SaveAsJson(destFile, File.Serializer.SerializerOptions.None)
                    If Not res.Success Then
                        Startup.App.Message(String.Format("There was an error importing the '{0}' Address Book.||    Error: {1}", book.Name, res.ErrorMessage), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error, "\t\", "|")
                    Else
                        book.FileName = destFile
                        Display(book)
                    End If
                End If
            End If
        End Sub

        ''' <summary>
        ''' Export is only enabled when a book is selected, so _selectedAddressBook is set here. The
        ''' book's FileName does not change, so the exported file is a separate copy.
        ''' </summary>
        Private Sub tbrMain_Export_Click(sender As Object, e As EventArgs) Handles tbrMain_Export.Click
            dlgSave.Title = "Export Address Book..."
            dlgSave.Filter = "Address Books (*.jso)|*.jso"
            If dlgSave.ShowDialog(Me) = DialogResult.OK Then
                Dim res As (Success As Boolean, ErrorMessage As String) = _selectedAddressBook.SaveAsJson(dlgSave.FileName, File.Serializer.SerializerOptions.None)
                If Not res.Success Then
                    Startup.App.Message(String.Format("There was an error exporting the '{0}' Address Book.||    Error: {1}", _selectedAddressBook.Name, res.ErrorMessage), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error, "\t\", "|")
                Else
                    Startup.App.Message(String.Format("The '{0}' Address Book has been successfully exported.", _selectedAddressBook.Name), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, "\t\", "|")
                End If
            End If
        End Sub

        ''' <summary>
        ''' Column 1 of the selected row mirrors the name. This relies on a row being selected
        ''' whenever userFired is True and the panel is enabled.
        ''' </summary>
        Private Sub txtProperty_Name_TextChanged(sender As Object, e As EventArgs) Handles txtProperty_Name.TextChanged
            If userFired Then
                _selectedAddressBook.Name = txtProperty_Name.Text()
                lvwBooks.SelectedItems(0).SubItems(1).Text = _selectedAddressBook.Name.ToString()
            End If
        End Sub

        ''' <summary>
        ''' Column 2 of the selected row mirrors the description, in the same way as the name.
        ''' </summary>
        Private Sub txtProperty_Description_TextChanged(sender As Object, e As EventArgs) Handles txtProperty_Description.TextChanged
            If userFired Then
                _selectedAddressBook.Description = txtProperty_Description.Text()
                lvwBooks.SelectedItems(0).SubItems(2).Text = _selectedAddressBook.Description.ToString()
            End If
        End Sub

        ''' <summary>
        ''' With SelectedIndex -1 (no book selected) the source group is disabled and neither panel
        ''' is brought forward.
        ''' </summary>
        Private Sub cboProperty_Source_SelectedItemChanged(sender As Object, e As ComboBoxEx.SelectedItemChangedEventArgs) Handles cboProperty_Source.SelectedItemChanged
            grpProperty_Source.Enabled = Not cboProperty_Source.SelectedIndex = -1

            If grpProperty_Source.Enabled Then
                Select Case CType(cboProperty_Source.SelectedItemData, SourceDisplayItem).Source
                    Case AddressBook.Sources.Local : panelProperties_SourceLocal.BringToFront()
                    Case AddressBook.Sources.RemoteHttp : panelProperties_SourceRemote.BringToFront()
                End Select
            End If

            ' Only user changes are written to the book. They also update the row's first column
            ' and enable Sync only for RemoteHttp books.
            If userFired Then
                _selectedAddressBook.Source = CType(cboProperty_Source.SelectedItemData, SourceDisplayItem).Source
                lvwBooks.SelectedItems(0).Text = _selectedAddressBook.GetSourceAsReadableString()
                tbrMain_Sync.Enabled = _selectedAddressBook.Source = AddressBook.Sources.RemoteHttp
            End If
        End Sub

        ''' <summary>
        ''' Clicking the label toggles the checkbox, so the label works as its caption.
        ''' </summary>
        Private Sub labProperties_SourceRemote_ReadOnly_Click(sender As Object, e As EventArgs) Handles labProperties_SourceRemote_ReadOnly.Click
            chkProperties_SourceRemote_ReadOnly.Checked = Not chkProperties_SourceRemote_ReadOnly.Checked
        End Sub

        ''' <summary>
        ''' The Test button follows the text length even while userFired is False, so it is also
        ''' correct right after a book is loaded.
        ''' </summary>
        Private Sub txtProperties_SourceRemote_HttpUrl_TextChanged(sender As Object, e As EventArgs) Handles txtProperties_SourceRemote_HttpUrl.TextChanged
            cmdProperties_SourceRemote_HttpUrlTest.Enabled = txtProperties_SourceRemote_HttpUrl.TextLength > 0
            If userFired Then _selectedAddressBook.RemoteSource.Url = txtProperties_SourceRemote_HttpUrl.Text()
        End Sub

        ''' <summary>
        ''' Tests with the user name and password currently typed in the boxes, not the ones stored
        ''' in the book.
        ''' </summary>
        Private Sub cmdProperties_SourceRemote_HttpUrlTest_Click(sender As Object, e As EventArgs) Handles cmdProperties_SourceRemote_HttpUrlTest.Click
            If _selectedAddressBook.RemoteSource.Url.IsEmpty(True) Then
                Common.Messages.AddressBook.RemoteUrlIsEmpty()
            Else
                ' Test password protected sites
                SyncAddressBook(_selectedAddressBook, SyncTypes.Test, txtProperties_SourceRemote_Username.Text(), txtProperties_SourceRemote_Password.Text())

                ' The second download below goes to its own temporary file, which is deleted on
                ' every exit path once it exists.
                Dim destFile As String = Startup.App.Locations.GetTempFile("jso", "tmp", True)
                If destFile.IsEmpty(True) Then
                    Startup.App.Message("There was a problem generating a temporary file within your Windows' TEMP directory. Test aborted.", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error, "\t\", "|")
                Else
                    Try
                        My.Computer.Network.DownloadFile(_selectedAddressBook.RemoteSource.Url(), destFile, txtProperties_SourceRemote_Username.Text(), txtProperties_SourceRemote_Password.Text())
                    Catch ex As WebException
                        ' HTTP 404 gets a message about the file name. Other web errors, including
                        ' those with no response, get a general message.
                        If ex.Response IsNot Nothing AndAlso CType(ex.Response, HttpWebResponse).StatusCode = HttpStatusCode.NotFound Then
                            Startup.App.Message(String.Format("The address book was not found on the server. Please ensure its filename has been typed correctly.||    Error: {0}", ex.Message()), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error, "\t\", "|")
                        Else
                            Startup.App.Message(String.Format("Error attempting to download the address book.||    Error: {0}", ex.Message()), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error, "\t\", "|")
                        End If
                        If destFile.ExistsOnDisk.Item1 Then destFile.DeleteFromDisk(False)
                        Exit Sub
                    Catch ex As Exception
                        Startup.App.Message(String.Format("Error attempting to download the specified address book.||    Error: {0}", ex.Message()), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error, "\t\", "|")
                        If destFile.ExistsOnDisk.Item1 Then destFile.DeleteFromDisk(False)
                        Exit Sub
                    End Try

                    ' The temporary file is deleted before the result is reported. A book that
                    ' loads has its name, description, sync type and entry count shown, with the
                    ' count formatted using "N0" digit grouping.
                    Dim book As AddressBook = AddressBooks.Load(destFile)
                    If destFile.ExistsOnDisk.Item1 Then destFile.DeleteFromDisk(False)
                    If book Is Nothing Then
                        Startup.App.Message("While the URL appears to be valid, Address Book itself isn't.", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Exclamation, "\t\", "|")
                    Else
                        Startup.App.Message(String.Format("The URL and Address Book both appear to be valid.||    Name: {0}|    Description: {1}|    Sync Type: {2}|    Total Entries: {3}", book.Name(), book.Description(), book.RemoteSource.SyncType.ToString(), book.Entries.Count.ToString("N0")), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, "\t\", "|")
                    End If
                End If
            End If
        End Sub

        ''' <summary>
        ''' Each remote field below is written into the selected book only when the user changed it,
        ''' not when the setter filled it.
        ''' </summary>
        Private Sub txtProperties_SourceRemote_Username_TextChanged(sender As Object, e As EventArgs) Handles txtProperties_SourceRemote_Username.TextChanged
            If userFired Then _selectedAddressBook.RemoteSource.UserName = txtProperties_SourceRemote_Username.Text()
        End Sub

        Private Sub txtProperties_SourceRemote_Password_TextChanged(sender As Object, e As EventArgs) Handles txtProperties_SourceRemote_Password.TextChanged
            If userFired Then _selectedAddressBook.RemoteSource.Password = txtProperties_SourceRemote_Password.Text()
        End Sub

        Private Sub cboProperties_SourceRemote_SyncType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboProperties_SourceRemote_SyncType.SelectedIndexChanged
            ' The selected row's number is cast straight to RemoteSourceSyncTypes (Auto 2, Manual
            ' 1, None 0 as added in Load).
            If userFired Then _selectedAddressBook.RemoteSource.SyncType = CType(CType(cboProperties_SourceRemote_SyncType.SelectedItem, StringValue).Value, AddressBook.RemoteSourceSyncTypes)
        End Sub

        Private Sub numProperties_SourceRemote_SyncInterval_ValueChanged(sender As Object, e As EventArgs) Handles numProperties_SourceRemote_SyncInterval.ValueChanged
            ' The decimal control value is converted to Long for SyncInterval.
            If userFired Then _selectedAddressBook.RemoteSource.SyncInterval = CType(numProperties_SourceRemote_SyncInterval.Value, Long)
        End Sub

        Private Sub chkProperties_SourceRemote_ReadOnly_CheckedChanged(sender As Object, e As EventArgs) Handles chkProperties_SourceRemote_ReadOnly.CheckedChanged
            If userFired Then _selectedAddressBook.IsReadOnly = chkProperties_SourceRemote_ReadOnly.Checked
        End Sub

        ''' <summary>
        ''' The setter pushes the book, or empty values when it is Nothing, into every panel
        ''' control. It clears userFired while doing so, so the controls' change handlers do not
        ''' write those values back.
        ''' </summary>
        Private Property SelectedAddressBook As AddressBook
            Get
                Return _selectedAddressBook
            End Get
            Set(value As AddressBook)
                ' The field is set before any control changes, so handlers that run during the
                ' updates already see the new book.
                _selectedAddressBook = value

                Dim selected As Boolean = _selectedAddressBook IsNot Nothing

                userFired = False

                tbrMain_Remove.Enabled = selected
                tbrMain_Export.Enabled = selected

                txtProperty_Name.Text = If(selected, _selectedAddressBook.Name, "")
                txtProperty_Description.Text = If(selected, _selectedAddressBook.Description, "")

                ' When a book is selected, SetToolBarSyncState later replaces this text.
                tbrMain_Sync.Text = If(selected, "Sync", "Sync All")

                numProperties_SourceRemote_SyncInterval.Value = If(selected, _selectedAddressBook.RemoteSource.SyncInterval, 0)
                txtProperties_SourceRemote_HttpUrl.Text = If(selected, _selectedAddressBook.RemoteSource.Url, "")
                labProperties_SourceRemote_ReadOnly.Enabled = selected
                chkProperties_SourceRemote_ReadOnly.Enabled = selected
                chkProperties_SourceRemote_ReadOnly.Checked = selected AndAlso _selectedAddressBook.IsReadOnly()

                ' The indexes match the item order built in Load: source Local 0 and RemoteHttp 1;
                ' sync type Auto 0, Manual 1 and None 2.
                If selected Then
                    Select Case _selectedAddressBook.Source
                        Case AddressBook.Sources.Local : cboProperty_Source.SelectedIndex = 0
                        Case AddressBook.Sources.RemoteHttp : cboProperty_Source.SelectedIndex = 1
                    End Select
                    Select Case _selectedAddressBook.RemoteSource.SyncType
                        Case AddressBook.RemoteSourceSyncTypes.Auto : cboProperties_SourceRemote_SyncType.SelectedIndex = 0
                        Case AddressBook.RemoteSourceSyncTypes.Manual : cboProperties_SourceRemote_SyncType.SelectedIndex = 1
                        Case AddressBook.RemoteSourceSyncTypes.None : cboProperties_SourceRemote_SyncType.SelectedIndex = 2
                    End Select

                    SetToolBarSyncState()
                Else
                    ' Setting -1 raises SelectedItemChanged, which disables the source group.
                    cboProperty_Source.SelectedIndex = -1
                End If

                panelProperties.Enabled = selected
                ' Restored only after every control has been set, so later edits are written back
                ' again.
                userFired = True
            End Set
        End Property

        ''' <summary>
        ''' Rebuilds every row from AddressBooks.List and selects AddressBooks.Active when it is in
        ''' the list, otherwise the last row.
        ''' </summary>
        Private Sub Display()
            lvwBooks.BeginUpdate()
            lvwBooks.Items.Clear()

            Dim activeItem As ListViewItem = Nothing
            Dim element As ListViewItem

            For Each book As AddressBook In AddressBooks.List
                element = Display(book)
                If book Is AddressBooks.Active Then activeItem = element
            Next

            lvwBooks.EndUpdate()

            ' Selecting a row raises SelectedIndexChanged, which loads that row's book into the
            ' panel.
            If lvwBooks.Items.Count > 0 AndAlso activeItem IsNot Nothing Then lvwBooks.SelectItem(activeItem) Else lvwBooks.SelectLastItem()
        End Sub

        ''' <summary>
        ''' Adds one row (source, name, description) for a book, with the book's file name as
        ''' tooltip and the book itself in Tag, which every other handler casts back. Returns the
        ''' row so callers can select it.
        ''' </summary>
        Private Function Display(ByVal book As AddressBook) As ListViewItem
            Dim item As ListViewItem = New ListViewItem(book.GetSourceAsReadableString()) With {.Checked = book.IsEnabled, .ToolTipText = book.FileName.GetFileName(), .Tag = book}
            item.SubItems.Add(book.Name)
            item.SubItems.Add(book.Description)
            lvwBooks.Items.Add(item)
            Return item
        End Function

        ''' <summary>
        ''' With no remote books to sync, the button reads "Sync" and is disabled. Otherwise its
        ''' text reflects whether the selected rows or the ticked rows would be synced.
        ''' </summary>
        Private Sub SetToolBarSyncState()
            If AddressBooksToSync().Count = 0 Then
                tbrMain_Sync.Text = "Sync"
                tbrMain_Sync.Enabled = False
            Else
                tbrMain_Sync.Text = If(lvwBooks.SelectedItems.Count = 0, "Sync Checkmarked", "Sync Selected")
                tbrMain_Sync.Enabled = True
            End If
        End Sub

        ''' <summary>
        ''' With no selection, returns the ticked rows whose book is RemoteHttp. With a selection,
        ''' returns the selected RemoteHttp rows whether ticked or not. For example, with three
        ''' rows, none selected, two ticked and only one of those remote, one row is returned.
        ''' </summary>
        Private Function AddressBooksToSync() As List(Of ListViewItem)
            Dim lvws As New List(Of ListViewItem)(lvwBooks.Items.Count + 1)
            If lvwBooks.SelectedItems().Count = 0 Then
                For Each lvw As ListViewItem In lvwBooks.Items
                    If lvw.Checked AndAlso CType(lvw.Tag, AddressBook).Source = AddressBook.Sources.RemoteHttp Then lvws.Add(lvw)
                Next
            Else
                For Each lvw As ListViewItem In lvwBooks.SelectedItems()
                    If CType(lvw.Tag, AddressBook).Source = AddressBook.Sources.RemoteHttp Then lvws.Add(lvw)
                Next
            End If
            Return lvws
        End Function

        ''' <summary>
        ''' Matches by reference on Tag and returns Nothing when no row holds that exact book
        ''' object.
        ''' </summary>
        Private Function FindListViewItemByAddressBook(book As AddressBook) As ListViewItem
            For Each lvw As ListViewItem In lvwBooks.Items
                If lvw.Tag Is book Then Return lvw
            Next
            Return Nothing
        End Function

        ''' <summary>
        ''' Downloads a remote book and returns the loaded result, or Nothing after showing a
        ''' message for any failure or a declined overwrite. Callers only act on a non-Nothing
        ''' result.
        ''' </summary>
        Private Function SyncAddressBook(book As AddressBook, syncType As SyncTypes, Optional userName As String = "", Optional password As String = "") As AddressBook
            Dim destFile As String

            If syncType = SyncTypes.Test Then
                destFile = Startup.App.Locations.GetTempFile("jso", "tmp", True)
                ' The message and the Return share one line through ":", and both run only when
                ' the temporary file name is empty.
                If destFile.IsEmpty(True) Then Startup.App.Message("Error asking the operating system if it could create a temporary empty file.|Ensure WoLEX3 has write permissions to the system's Temp directory.", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error, "\t\", "|") : Return Nothing
            Else
                ' Store takes the file name from the last segment of the URL. A URL ending in
                ' /lists/office.jso is stored as office.jso in the AppData-AddressBooks folder.
                Dim fileName As String = System.IO.Path.GetFileName(book.RemoteSource.Url())
                If Not fileName.IsEmpty(True) Then fileName = fileName.MakeFilesystemLegal(False)
                ' When the URL has no usable file name, the book's name made filesystem-legal is
                ' used. If that is empty too, the sync stops.
                If fileName.IsEmpty(True) Then
                    fileName = book.Name.MakeFilesystemLegal(False)
                    If fileName.IsEmpty(True) Then
                        Startup.App.Message("The Name of the Address Book isn't valid; ensure it contains at least one alpha-numeric character.", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error, "\t\", "|")
                        Return Nothing
                    End If
                End If
                destFile = System.IO.Path.Combine(Startup.App.Locations.Path.Custom("AppData-AddressBooks"), System.IO.Path.ChangeExtension(fileName, ".jso"))
            End If

            ' Only Store asks before overwriting. Answering No returns Nothing before anything is
            ' deleted or removed.
            If syncType = SyncTypes.Store AndAlso destFile.ExistsOnDisk.Item1 AndAlso Startup.App.Message(String.Format("The {0} Address Book already exists.|Overwrite it?", book.Name), Nothing, MessageBoxButtons.YesNo, MessageBoxIcon.Question, "\t\", "|") = DialogResult.No Then
                Return Nothing
            End If

            ' An existing target is deleted first. In Test mode this is the temporary file
            ' GetTempFile created.
            If destFile.ExistsOnDisk.Item1 Then destFile.DeleteFromDisk(False)

            ' The book is taken out of AddressBooks.List in both modes, before the download is
            ' tried. The form rebuilds that list from its rows when it closes.
            AddressBooks.Remove(book)

            Try
                My.Computer.Network.DownloadFile(book.RemoteSource.Url(), destFile, userName, password)
            Catch ex As System.Security.SecurityException
                ' A refusal with no credentials is reported as credentials being required. With
                ' credentials, it is reported as wrong credentials.
                If userName.IsEmpty(True) AndAlso password.IsEmpty(True) Then
                    Startup.App.Message(String.Format("The server requires a username/password.||    Error: {0}", ex.Message), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error, "\t\", "|")
                Else
                    Startup.App.Message(String.Format("The entered username/password is incorrect.||    Error: {0}", ex.Message), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, "\t\", "|")
                End If
                Return Nothing
            Catch ex As WebException
                If ex.Response IsNot Nothing AndAlso CType(ex.Response, HttpWebResponse).StatusCode = HttpStatusCode.NotFound Then
                    Startup.App.Message(String.Format("The address book was not found on the server. Please ensure its filename has been typed correctly.||    Error: {0}", ex.Message), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Exclamation, "\t\", "|")
                Else
                    Startup.App.Message(String.Format("Error attempting to download the address book.||    Error: {0}", ex.Message), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error, "\t\", "|")
                End If
                Return Nothing
            Catch ex As Exception
                Startup.App.Message(String.Format("Error attempting to download the specified address book.||    Error: {0}", ex.Message), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error, "\t\", "|")
                Return Nothing
            End Try

            ' Item2 of SizeOnDisk is the file's size in bytes. An empty download is rejected
            ' before any load is tried.
            Dim size As Long = destFile.SizeOnDisk().Item2
            If size = 0 Then
                Startup.App.Message("The specified address book has an invalid size of zero bytes.", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error, "\t\", "|")
                Return Nothing
            Else
                Dim synced As AddressBook = AddressBooks.Load(destFile)
                If synced Is Nothing Then
                    Startup.App.Message("The specified URL does not appear to point to a valid WoLEX Address Book.", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error, "\t\", "|")
                    Return Nothing
                Else
                    If syncType = SyncTypes.Test Then
                        destFile.DeleteFromDisk(False)
                    Else
                        ' The row that held the old book now shows the downloaded book's name and
                        ' description and holds it in Tag. The first column is left unchanged.
                        Dim lvw As ListViewItem = FindListViewItemByAddressBook(book)
                        If lvw IsNot Nothing Then
                            lvw.SubItems(1).Text = synced.Name()
                            lvw.SubItems(2).Text = synced.Description()
                            lvw.Tag = synced
                        End If
                        ' The book now lives in the downloaded file; its old one (such as the file Add made)
                        ' would come back as a second book on the next scan.
                        If Not book.FileName.IsEmpty(True) AndAlso book.FileName <> destFile AndAlso book.FileName.ExistsOnDisk.Item1 Then book.FileName.DeleteFromDisk(False)
                    End If

                    ' For Test, the downloaded file has been deleted by this point. For Store, the
                    ' returned book is the one now held in the row's Tag.
                    Return synced
                End If
            End If
        End Function
#End Region

    End Class

End Namespace
