' Keeps the shared list of address books and the active one, loads them from JSON files, saves
' them and fills the main window's address-book selector. Scan builds the list first. Display then
' puts the books into the toolbar combo box and reselects the book saved in settings, and setting
' Active pushes the choice back to settings and the window. SynchroniseAll starts a background
' thread that calls Synchronise for each book due for an automatic refresh. Synchronise downloads
' a replacement file, checks it through Load and hands the new book to SynchroniseSuccessful,
' which swaps it into the list on the UI thread. Every loaded book is trimmed to the current
' edition's features before its saved action GUIDs are resolved.
Imports FW.AppFramework
Imports System.Xml.Serialization
Imports FW.ExtensionMethods
Imports FW.IO.File.Serializer
Imports WakeOnLanEX.Types
Imports WakeOnLanEX.Enumerations
Imports WakeOnLanEX.Types.DeviceClasses
Imports WakeOnLanEX.Common.Gui

Namespace Core

    <XmlType("WoLEX.Core.AddressBooks")>
    Friend Class AddressBooks

        ''' <summary>
        ''' Shared backing list: Scan fills it, Display and GetAddressBookByGuid read it, and the
        ''' sync worker locks it while walking it.
        ''' </summary>
        Private Shared _list As List(Of AddressBook)
        ''' <summary>
        ''' The selected book. The List setter writes it directly, so that path skips the settings
        ''' and UI updates the Active setter performs.
        ''' </summary>
        Private Shared _active As AddressBook
        Private Shared _isSynchronising As Boolean
        ''' <summary>
        ''' Set by SynchroniseAll before the worker starts and read by doSynchronise, so a manual
        ''' run also picks up books whose interval is 1.
        ''' </summary>
        Private Shared _isManualSync As Boolean
		Friend Shared Property List As List(Of AddressBook)
			Get
				Return _list
			End Get
			Set(value As List(Of AddressBook))
				_list = value

				' Replacing the whole list makes its first book active, or no book when the list
				' is empty.
				_active = If(_list.IsNotEmpty, _list(0), Nothing)
			End Set
		End Property

		Friend Shared Property Active As AddressBook
			Get
				Return _active
			End Get
			Set(value As AddressBook)
				_active = value

				' Persists the selection as a GUID, or Nothing when cleared, so Display can
				' restore it on the next start.
				Common.Settings.Main.AddressBooks.LastSelected = _active?.Guid
				' Read-only books (for example after a licence load failure) disable both ways of
				' adding an entry; clearing the selection re-enables them.
				Dim locked = _active IsNot Nothing AndAlso _active.IsReadOnly
				Common.Forms.Main.tbrMain_AddEntry.Enabled = Not locked
				Common.Forms.Main.ctxAddressBook_Entries_Add.Enabled = Common.Forms.Main.tbrMain_AddEntry.Enabled
				Common.Gui.ShowAddressBookIndicator()
				' With no active book (a selection cleared in the toolbar list) there is nothing to list.
				If _active IsNot Nothing Then Devices.Display(Common.Forms.Main.lvwAddressBook, Nothing) Else Common.Forms.Main.lvwAddressBook.Items.Clear()
			End Set
        End Property
        Friend Shared ReadOnly Property IsSynchronising As Boolean
            Get
                Return _isSynchronising
            End Get
        End Property
        Friend Shared ReadOnly Property IsManualSync As Boolean
            Get
                Return _isManualSync
            End Get
        End Property

		''' <summary>
		''' Does nothing unless multiple address books are enabled. Books that are disabled or have
		''' no name are left out of the selector, although they stay in the list.
		''' </summary>
		Friend Shared Sub Display()
			If Common.Features.MultipleAddressBooks Then
				If _list Is Nothing Then _list = New List(Of AddressBook)

				With Common.Forms.Main.tbrMain_AddressBooks
					.BeginUpdate()
					.Items.Clear()

					For Each addressBook In _list
						If addressBook.IsEnabled AndAlso Not addressBook.Name.IsEmpty(True) Then
							.Items.Add(addressBook)
						End If
					Next

					.EndUpdate()
				End With

                ' The separator and the manage button are only ever switched on here, never off.
                If Not Common.Forms.Main.tbrMain_AddressBooksSeparator.Visible Then Common.Forms.Main.tbrMain_AddressBooksSeparator.Visible = True
                If Not Common.Forms.Main.tbrMain_AddressBooksManage.Visible Then Common.Forms.Main.tbrMain_AddressBooksManage.Visible = True

                ' The selector is shown only when there is a real choice: two or more listed books
                ' with the feature on. One book leaves it hidden but still selected.
                Dim shouldBeVisible = If(Common.Forms.Main.tbrMain_AddressBooks.Items.Count > 1 AndAlso Common.Features._multipleAddressBooks = True, True, False)
                Common.Forms.Main.tbrMain_AddressBooks.Visible = shouldBeVisible

                ' GetAddressBookByGuid needs _list to be non-Nothing, which the check at the top
                ' of this method ensures.
                Dim lastSelectedAddressBook = GetAddressBookByGuid(Common.Settings.Main.AddressBooks.LastSelected)
                If lastSelectedAddressBook Is Nothing Then
                    ' With no remembered book, the first entry is picked, or nothing (-1) on an
                    ' empty selector.
                    Common.Forms.Main.tbrMain_AddressBooks.SelectedIndex = If(Common.Forms.Main.tbrMain_AddressBooks.Items.Count > 0, 0, -1)
                    Return
                End If

                Dim found As Boolean
                For Each item In Common.Forms.Main.tbrMain_AddressBooks.Items
                    If TypeOf item Is AddressBook Then
                        ' Matches by reference, because the looked-up book and the combo items
                        ' both come from _list. A remembered book that is disabled or unnamed is
                        ' not in the selector and falls through to the first entry.
                        If item Is lastSelectedAddressBook Then
                            Common.Forms.Main.tbrMain_AddressBooks.SelectedItem = item
                            found = True
                            Exit For
                        End If
                    End If
                Next

                If found = False AndAlso Common.Forms.Main.tbrMain_AddressBooks.Items.Count > 0 Then
                    Common.Forms.Main.tbrMain_AddressBooks.SelectedIndex = 0
                End If
            End If
		End Sub

        ''' <summary>
        ''' Rebuilds _list from disk but does not set Active; Display chooses the selection
        ''' afterwards.
        ''' </summary>
        Friend Shared Sub Scan()
            If _list Is Nothing Then
                _list = New List(Of AddressBook)
            Else
                _list.Clear()
            End If

            Dim newBook As AddressBook

            If Not Common.Features.MultipleAddressBooks Then
                ' Single-book mode reads one fixed custom file. If it can't be loaded, a new
                ' "Main" book is created and saved to the address-book folder.
                newBook = Load(
	                fileName:=Startup.App.Locations.File.Custom("AddressBook"))
                If newBook Is Nothing Then
                    newBook = Create("Main", "This is the main address book.", True)
                End If

                _list.Add(newBook)
            Else
                ' Multi-book mode loads every JSON file in the address-book folder. An empty
                ' folder yields one new, saved "Main" book.
                Dim bookFiles = Startup.App.Locations.Path.Custom("AppData-AddressBooks").GetFiles(FW.IO.Directory.SearchOptions.JsonOptions)

                If bookFiles.Items.Count = 0 Then
                    _list.Add(Create("Main", "This is the main address book.", True))
                Else
                    Startup.App.Exceptions.AdditionalData.Clear()
                    Dim bookIndex As Integer

                    For Each bookItem In bookFiles.Items
                        ' Each file is recorded under AddressBook0, AddressBook1 and so on, so an
                        ' exception thrown while loading carries the files tried; the data is
                        ' cleared again after the loop.
                        Startup.App.Exceptions.AdditionalData.Add($"AddressBook{bookIndex.ToString}", bookItem.FileName)
                        bookIndex += 1
                        newBook = Load(fileName:=bookItem.PathAndFilename)
                        ' A file that loads as Nothing is logged and skipped, so the list can end
                        ' up shorter than the file count.
                        If newBook Is Nothing Then
                            Startup.App.Logging.Add($"Couldn't load address book {bookItem.FileName}.",
                                                    Logging.LogLevel.Information, Nothing)
                            Continue For
                        End If

                        _list.Add(newBook)
                    Next

                    Startup.App.Exceptions.AdditionalData.Clear()
                End If
            End If
        End Sub

        ''' <summary>
        ''' Builds an enabled book in memory with a file name that is not yet taken in the
        ''' address-book folder. It is written only when saveToDisk is True and is not added to the
        ''' list.
        ''' </summary>
        Friend Shared Function Create(name As String, Optional description As String = Nothing, Optional saveToDisk As Boolean = False) As AddressBook
            Startup.App.Exceptions.AdditionalData.Clear("Name", name)
            Startup.App.Exceptions.AdditionalData.Add("Description", description)
            Startup.App.Exceptions.AdditionalData.Add("SaveToDisk", saveToDisk.ToString)

            Dim book = New AddressBook With {
                .IsEnabled = True,
                .Name = name,
                .Description = description
            }

            ' The name is made legal for the file system. A name that leaves nothing usable (for
            ' example one made only of illegal characters) falls back to "New".
            Dim fileName = name.MakeFilesystemLegal(True)
            If fileName.IsEmpty(True) Then fileName = "New"

            Dim bookFileName = FW.IO.File.GetNextUniqueName(Startup.App.Locations.Path.Custom("AppData-AddressBooks"),
                                                          $"{fileName}?.jso", " %index%", True).Item1
            book.FileName = bookFileName
            If saveToDisk Then Save(book)

            Return book
        End Function

        ''' <summary>
        ''' Throws on an empty path. A file that yields no book returns Nothing, which callers treat
        ''' as "not loadable".
        ''' </summary>
        Friend Shared Function Load(fileName As String) As AddressBook
            If fileName.IsEmpty(True) Then Throw New ArgumentNullException(NameOf(fileName), $"The {NameOf(fileName)} property is empty.")

            Dim book = LoadJson(Of AddressBook)(fileName, SerializerOptions.None)

            If book IsNot Nothing Then
                ' The book remembers the path it was read from, which Save and Synchronise later
                ' use.
                book.FileName = fileName
                ' Edition trimming runs before action resolution, so event GUIDs cleared by the
                ' trimming are never looked up.
                RemoveFeaturesNotAvailableWithinEdition(book)

                ProcessSavedProperties(book)
            End If

            Return book
        End Function

		Friend Shared Sub Save(addressBook As AddressBook)
			If addressBook Is Nothing Then Throw New ArgumentNullException(NameOf(addressBook), "The parameter is empty.")
			If addressBook.FileName.IsEmpty(True) Then Throw New ArgumentNullException(NameOf(addressBook.FileName), "The property is empty.")

			addressBook.SaveAsJson(addressBook.FileName, SerializerOptions.None)
		End Sub

		''' <summary>
		''' Saves only the active book; with none selected it quietly does nothing, while an active
		''' book without a file name throws.
		''' </summary>
		Friend Shared Sub Save()
			If _active Is Nothing Then Return
			If _active.FileName.IsEmpty(True) Then Throw New ArgumentNullException(NameOf(_active.FileName), $"{NameOf(_active.FileName)} property is empty.")

			_active.SaveAsJson(_active.FileName, SerializerOptions.None)
		End Sub

		''' <summary>
		''' Returns False when the book is not in the list. Only the list and the selector change:
		''' the file on disk and the Active selection are left as they are.
		''' </summary>
		Friend Shared Function Remove(book As AddressBook) As Boolean
            If Not List.Contains(book) Then Return False

			List.Remove(book)
			' The selector is touched only while the main window exists and is not disposed, so
			' the method also works during shutdown.
			If Common.Forms.Main IsNot Nothing AndAlso Not Common.Forms.Main.IsDisposed Then
				Common.Forms.Main.tbrMain_AddressBooks.Items.Remove(book)
            End If

            Return True
        End Function

        Private Shared synchroniseThread As Threading.Thread

        ''' <summary>
        ''' Each call creates and starts a new low-priority background thread, so a running sync
        ''' does not keep the application alive on exit. The manual flag is shared through a field,
        ''' not passed to the thread.
        ''' </summary>
        Friend Shared Sub SynchroniseAll(Optional isManualSync As Boolean = False)
            _isManualSync = isManualSync
            synchroniseThread = Nothing
	        synchroniseThread = New Threading.Thread(AddressOf doSynchronise) With {
		        .Name = "Address Book SYNCRONISATOR BOT 3000 DEATH TO ALL HUMANS KILL KILL KILL",
		        .Priority = Threading.ThreadPriority.BelowNormal,
		        .IsBackground = True
	        }
	        synchroniseThread.Start()
        End Sub

        ''' <summary>
        ''' Only books with SyncType Auto are considered. An interval of 1 means manual-only and is
        ''' skipped on automatic runs; an interval of 0 or an empty URL is never synced.
        ''' </summary>
        Friend Shared Sub doSynchronise()
            _isSynchronising = True
            
            SyncLock _list
            ' A copy is walked: a finished sync puts the new book in the list's place (on the UI thread).
            For Each book In _list.ToList()
                If book.RemoteSource.SyncType = AddressBook.RemoteSourceSyncTypes.Auto Then
                    If book.RemoteSource.SyncInterval = 1 AndAlso Not _isManualSync Then
                        Continue For
                    End If

                    If book.RemoteSource.Url.IsEmpty(True) OrElse book.RemoteSource.SyncInterval = 0 Then
                        Continue For
                    End If

                    If book.RemoteSource.LastSynchronised IsNot Nothing Then
                        ' The interval is in minutes. With an interval of 30, a book last synced
                        ' 45 minutes ago is refreshed and one synced 20 minutes ago is skipped.
                        If (DateTime.Now - book.RemoteSource.LastSynchronised.Value).TotalMinutes >= book.RemoteSource.SyncInterval Then
                            Synchronise(book, _isManualSync)
                        End If
                    Else
                        ' A book never synced before only gets a timestamp here, so its first
                        ' download happens one interval later.
                        book.RemoteSource.LastSynchronised = DateTime.Now
                    End If
                End If
            Next
            End SyncLock
            
            _isSynchronising = False
        End Sub

        ''' <summary>
        ''' The same guards as the worker are applied, so a direct call gets a failed result with a
        ''' reason rather than an exception for a misconfigured book.
        ''' </summary>
        Friend Shared Function Synchronise(book As AddressBook, isManuallySynced As Boolean) As SynchroniseResult
            If book.RemoteSource.SyncType = AddressBook.RemoteSourceSyncTypes.None Then
                Return New SynchroniseResult(False, "Synchronisation Type is None")
            End If

            If book.RemoteSource.SyncInterval = 1 AndAlso Not isManuallySynced Then
                Return New SynchroniseResult(False, "Synchronisation Interval is set to Manual but synchronisation was automatically called")
            End If

            If book.RemoteSource.Url.IsEmpty(True) Then
                Return New SynchroniseResult(False, "Remote URL is empty")
            End If

            ' The local name comes from the current file, else from the book name, else from 8
            ' random characters, and always ends in .jso. For example, a book stored as Office.jso
            ' downloads to Office.jso.new in the address-book folder.
            Dim fileName = IO.Path.GetFileName(book.FileName)
            If fileName.IsEmpty(True) Then
                fileName = book.Name.MakeFilesystemLegal(True)
            End If
            If fileName.IsEmpty(True) Then
                fileName = FW.Utility.Randomisation.RandomString(8, True)
            End If
            fileName = fileName.ChangeExtension("jso")

            Dim currentData = IO.Path.Combine(Startup.App.Locations.Path.Custom("AppData-AddressBooks"), fileName)
            Dim tempFile = $"{currentData}.new"

            Try
                ' Downloads with the book's credentials, no progress UI, the configured timeout
                ' and overwrite on. A failure is logged and returned, and the existing file is
                ' left untouched.
                My.Computer.Network.DownloadFile(book.RemoteSource.Url, tempFile, book.RemoteSource.UserName, book.RemoteSource.Password, False, Common.Settings.Main.Advanced.SyncTimeout, True)
            Catch ex As Exception
                Startup.App.Logging.Add($"Error syncing remote address book {book.Name}: {ex.Message}", Logging.LogLevel.Error, Nothing)
                Return New SynchroniseResult(False, ex.Message)
            End Try
            ' Loading the download doubles as validation and also applies edition trimming. An
            ' invalid file is deleted and the old book stays as it was.
            Dim newBook = Load(tempFile)
            If newBook Is Nothing Then
                tempFile.DeleteFromDisk(False)
                Return New SynchroniseResult(False, "Address Book is not valid")
            End If

            ' The old file is removed before the rename so the downloaded file can take its name.
            ' The old path may lie outside the address-book folder, while the new file always
            ' lands inside it.
            If book.FileName.ExistsOnDisk.Item1 Then
                book.FileName.DeleteFromDisk(False)
            End If
            Try
                My.Computer.FileSystem.RenameFile(tempFile, IO.Path.GetFileName(currentData))
                newBook.FileName = currentData
            Catch ex As Exception
                Startup.App.Logging.Add($"Error renaming synced address book ({book.Name}): {ex.Message}", Logging.LogLevel.Error, Nothing)
                Return New SynchroniseResult(False, $"Error renaming address book: {ex.Message}")
            End Try
			
			' The timestamp is set only in memory; the file on disk is the downloaded one.
			newBook.RemoteSource.LastSynchronised = DateTime.Now
			SynchroniseSuccessful(book, newBook)
			Return SynchroniseResult.CreateSuccessful(newBook)

		End Function
	   
		Private Delegate Function SynchroniseSuccessfulDelegate(oldBook As AddressBook, newBook As AddressBook) As SynchroniseResult
		''' <summary>
		''' Swaps the synced book in for the old one. When called off the UI thread it posts itself
		''' to the main window and returns Nothing at once, so the worker never waits for the swap.
		''' </summary>
		Private Shared Function SynchroniseSuccessful(oldBook As AddressBook, newBook As AddressBook) As SynchroniseResult
			If Common.Forms.Main Is Nothing OrElse Common.Forms.Main.IsDisposed Then
				Return New SynchroniseResult(False, "Main window is closing")
			End If
			If Common.Forms.Main.InvokeRequired Then
				Dim d As New SynchroniseSuccessfulDelegate(AddressOf SynchroniseSuccessful)
				Common.Forms.Main.BeginInvoke(d, {oldBook, newBook})
				Return Nothing
			End If
			' The list entry is replaced even when the book is not shown in the toolbar.
			Dim needsInsertAtList = List.IndexOf(oldBook)
			' The new book takes the old one's position, so the list order and Display's ordering
			' stay the same.
			If needsInsertAtList > -1 Then
				List.RemoveAt(needsInsertAtList)
				List.Insert(needsInsertAtList, newBook)
			End If
			If Common.Forms.Main.tbrMain_AddressBooks.Items.Contains(oldBook) Then
				With Common.Forms.Main.tbrMain_AddressBooks.Items
					Dim needsInsertAt = .IndexOf(oldBook)
					If needsInsertAt > -1 Then
						' Removing the selected item clears the combo's selection, so the previous
						' index is restored; the new book sits at that index.
						Dim selectedAt = Common.Forms.Main.tbrMain_AddressBooks.SelectedIndex

						.Remove(oldBook)
						.Insert(needsInsertAt, newBook)

						If Common.Forms.Main.tbrMain_AddressBooks.SelectedIndex < 0 Then
							Common.Forms.Main.tbrMain_AddressBooks.SelectedIndex = selectedAt
						End If
					Else
						.Add(oldBook)
					End If
				End With
				' Runs only when the old book was listed in the selector.
				Common.Gui.RefreshAddressBookComboBox()
			End If
			Return SynchroniseResult.CreateSuccessful(newBook)
		End Function

        ''' <summary>
        ''' Outcome of a sync: success with the new book, or failure with a message. ErrorMessage
        ''' defaults to an empty string, so it is never Nothing even on success.
        ''' </summary>
        Friend Class SynchroniseResult
            Private _addressBook As AddressBook
            Private _successful As Boolean
            Private _errorMessage As String = ""

            Public Sub New(successful As Boolean)
                _successful = successful
            End Sub
            Public Sub New(successful As Boolean, errorMessage As String)
                _successful = successful
                _errorMessage = errorMessage
            End Sub
            Public Sub New(successful As Boolean, addressBook As AddressBook)
                _successful = successful
                _addressBook = addressBook
            End Sub

            Public ReadOnly Property AddressBook As AddressBook
                Get
                    Return _addressBook
                End Get
            End Property
			Public ReadOnly Property Successful As Boolean
				Get
					Return _successful
				End Get
			End Property
            Public ReadOnly Property ErrorMessage As String
                Get
                    Return _errorMessage
                End Get
            End Property

            Public Shared Function CreateSuccessful(addressBook As AddressBook) As SynchroniseResult
                Return New SynchroniseResult(True, addressBook)
            End Function
        End Class

		''' <summary>
		''' Compares GUIDs without regard to case by upper-casing both. An empty GUID or an empty
		''' list gives Nothing, and _list must not be Nothing.
		''' </summary>
		Friend Shared Function GetAddressBookByGuid(guid As String) As AddressBook
			If guid.IsEmpty(True) OrElse _list.Count = 0 Then Return Nothing
			guid = guid.ToUpperInvariant
			For Each Item In _list
				If Item.Guid.ToUpperInvariant = guid Then
					Return Item
				End If
			Next
			Return Nothing
		End Function

        Private Shared Sub RemoveFeaturesNotAvailableWithinEdition(ByRef book As AddressBook)
            ' If the licence failed to load, the book is only made read-only and the remaining
            ' trimming is skipped.
            If Startup.App.Plugins.LicenseLoadFailed Then
                book.IsReadOnly = True
                Return
            End If

            ' Features.Editions has no Trial edition, so this applies to none of them.
            If Common.Features.Edition.ToString() = "Trial" Then
                book.IsReadOnly = False
            End If

            ' Keeps only the first TotalDevices entries: with a limit of 10 and 15 entries,
            ' RemoveRange(10, 5) drops the last five.
            If book.Entries.Count > Common.Features.TotalDevices Then
                book.Entries.RemoveRange(Common.Features.TotalDevices, book.Entries.Count - Common.Features.TotalDevices)
            End If

            ' Without the remote feature, a book's source is forced back to Local.
            If Not Common.Features.RemoteAddressBooks Then
                If book.Source <> AddressBook.Sources.Local Then
                    book.Source = AddressBook.Sources.Local
                End If
            End If

            If Not book.Entries.IsEmpty Then
                For Each device In book.Entries
                    If Not Common.Features.GotoFrontend AndAlso Not device.General.Frontend.IsEmpty(True) Then
                        device.General.Frontend = ""
                    End If
                    ' Each event with a custom action is fully reset to no action: GUID, resolved
                    ' action and action type together, so ProcessSavedProperties has nothing left
                    ' to resolve.
                    If Not Common.Features.Events AndAlso Not device.Events.OnOfflineCustomActionGuid.IsEmpty(True) Then
                        device.Events.OnOfflineCustomActionGuid = ""
                        device.Events.OnOfflineCustomAction = Nothing
                        device.Events.OnOffline = ActionType.None
                    End If
                    If Not Common.Features.Events AndAlso Not device.Events.OnOnlineCustomActionGuid.IsEmpty(True) Then
                        device.Events.OnOnlineCustomActionGuid = ""
                        device.Events.OnOnlineCustomAction = Nothing
                        device.Events.OnOnline = ActionType.None
                    End If
                    If Not Common.Features.Events AndAlso Not device.Events.OnErrorCustomActionGuid.IsEmpty(True) Then
                        device.Events.OnErrorCustomActionGuid = ""
                        device.Events.OnErrorCustomAction = Nothing
                        device.Events.OnError = ActionType.None
                    End If
                    If Not Common.Features.Instrumentation AndAlso device.Instrumentation.Enabled Then
                        device.Instrumentation.Enabled = False
                    End If
                Next
            End If
        End Sub

        ''' <summary>
        ''' With no argument it processes the whole shared list; Load passes a single book.
        ''' </summary>
        Private Shared Sub ProcessSavedProperties(Optional addressBook As AddressBook = Nothing)
            Dim toParse As List(Of AddressBook)
            If addressBook IsNot Nothing Then
                toParse = New List(Of AddressBook) From {addressBook}
            Else
                toParse = _list
            End If

            For Each book In toParse
                If Not book.Entries.IsEmpty Then
                    For Each device In book.Entries
                        If device.Events.OnOfflineCustomActionGuid.IsNotEmpty Then
                            ' Event actions are stored as GUIDs and resolved to action objects
                            ' through Actions here.
                            device.Events.OnOfflineCustomAction = Actions.GetActionByGuid(device.Events.OnOfflineCustomActionGuid)
                        End If
                        If device.Events.OnOnlineCustomActionGuid.IsNotEmpty Then
                            device.Events.OnOnlineCustomAction = Actions.GetActionByGuid(device.Events.OnOnlineCustomActionGuid)
                        End If
                        If device.Events.OnErrorCustomActionGuid.IsNotEmpty Then
                            device.Events.OnErrorCustomAction = Actions.GetActionByGuid(device.Events.OnErrorCustomActionGuid)
                        End If
                        If device.Advanced Is Nothing Then
                            ' Entries without advanced settings get a default object bound to
                            ' their device, so later code can rely on it existing.
                            device.Advanced = New Advanced(device)
                        End If
                        ' Points every device back at its owning book, including books that came
                        ' from a sync download.
                        device.Parent = book
                    Next
                End If
            Next
        End Sub
    End Class
End Namespace
