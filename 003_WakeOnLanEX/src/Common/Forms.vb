' Holds shared references to the application's windows and provides helpers that open them over
' the main window. It also holds helpers that update the main window's controls, open help pages,
' and turn keyboard actions into toolbar clicks. Most Show methods first finish any running theme
' animation, then show a dialog owned by Forms.Main. Several then reapply the toolbar hover rule
' so the main toolbar hides again. After an OK result, changes flow back through Core.AddressBooks
' and Core.Devices. Forms.Main must be assigned before any of these helpers run, since nearly all
' of them read it directly. Instrumentation windows are tracked per device, so one call opens a
' device's window and the next closes it.
Imports System.Xml.Serialization
Imports WakeOnLanEX.Enumerations
Imports WakeOnLanEX.Forms
Imports WakeOnLanEX.Types

Namespace Common

    'Keep track of the application forms
    <XmlType("WoLEX.Common.Forms")>
    Friend Class Forms

        ''' <summary>
        ''' The main window, used as the owner of the dialogs and instrumentation windows opened
        ''' here and as the target of the Gui and Keyboard helpers.
        ''' </summary>
        Friend Shared Property Main As WakeOnLanEX.Forms.Main

        ''' <summary>
        ''' Replaced by a new instance on every ShowDeviceEditor call, so after the dialog closes it
        ''' still refers to the last editor shown.
        ''' </summary>
        Friend Shared Property DeviceEditor As WakeOnLanEX.Forms.DeviceEditor

        Friend Shared Property AutoDiscovery As WakeOnLanEX.Forms.AutoDiscovery

        ''' <summary>
        ''' Read by both ShowPopup overloads. The device overload only fills it when it is Nothing,
        ''' while the text overload always replaces it.
        ''' </summary>
        Friend Shared Property Popup As WakeOnLanEX.Forms.Popup

        ''' <summary>
        ''' While this is not Nothing, ShowSettings brings the existing window to the front instead
        ''' of creating another.
        ''' </summary>
        Friend Shared Property Settings As WakeOnLanEX.Forms.Settings

        ''' <summary>
        ''' While this is not Nothing, ShowActionEditor brings the existing window to the front
        ''' instead of creating another.
        ''' </summary>
        Friend Shared Property ActionEditor As WakeOnLanEX.Forms.ActionEditor

        ''' <summary> The older About, entry editor and action editor windows, while one is open. </summary>
        Friend Shared Property About As WakeOnLanEX.Forms.About
        Friend Shared Property EditEntry As WakeOnLanEX.Forms.EditEntry
        Friend Shared Property CustomList As WakeOnLanEX.Forms.CustomActionEditor

        ''' <summary>
        ''' Maintains a reference to any device instrumentation forms - keyed against the device
        ''' </summary>
        Friend Shared Property Instrumentations As New Dictionary(Of Types.Device, WakeOnLanEX.Forms.Instrumentation)

        Private Shared _networkAdapters As WakeOnLanEX.Forms.NetworkAdapters

        Friend Shared ReadOnly Property NetworkAdapters As WakeOnLanEX.Forms.NetworkAdapters
            Get
                Return _networkAdapters
            End Get
        End Property

        ''' <summary>
        ''' Friend rather than Private, so it can be assigned directly as ShowAddressBookManager
        ''' does; the read-only property below only exposes it.
        ''' </summary>
        Friend Shared _addressBookManager As WakeOnLanEX.Forms.AddressBookManager

        Friend Shared ReadOnly Property AddressBookManager As WakeOnLanEX.Forms.AddressBookManager
            Get
                Return _addressBookManager
            End Get
        End Property

        ''' <summary>
        ''' entry is handed to the editor and then reused after OK to redraw its row, so the
        ''' caller's Device is the one that gets displayed.
        ''' </summary>
        Friend Shared Sub ShowDeviceEditor(editType As Enumerations.EditType, ByRef entry As Types.Device)
            If FW.MetroBackend.ActiveTheme.IsAnimating Then FW.MetroBackend.ActiveTheme.FinishAnimation() 'Any previous MDI labels cause an error on the Dispose() method
            DeviceEditor = New WakeOnLanEX.Forms.DeviceEditor(editType, entry)

            'If the user entered form required changes (ie: saved it's changes)...
            If DeviceEditor.ShowDialog(owner:=Main) = DialogResult.OK Then
                ' On OK the whole address book is persisted first. Then the entry's list view row
                ' and its instrumentation menu states are refreshed, and the first-time ping check
                ' flag is set to True.
                Core.AddressBooks.Save()
                Core.Devices.Display(Main.lvwAddressBook, entry)
                Core.Devices.SetActiveInstrumentationMenuStates(entry)
                Network.Ping.SetFirstTimePingCheck(True)
            End If
            ' The callers stop pinging before the editor opens; it resumes on OK and on cancel.
            If Common.Settings.Main.Network.PingAddressBookEntries Then Network.Ping.StartTimer()
            ' Hover rule: when the toolbar is not set to show permanently but is set to show on
            ' hover, and it is currently visible, it is hidden. ShowAutoDiscovery,
            ' ShowActionEditor and ShowSettings end with the same check.
            If Not Common.Settings.Main.Gui.ShowAddressBookToolBar AndAlso Common.Settings.Main.Gui.ShowAddressBookToolBarOnHover AndAlso Main.tbrMain.Visible Then Main.tbrMain.Visible = False

        End Sub

        Friend Shared Sub ShowAutoDiscovery()
            If FW.MetroBackend.ActiveTheme.IsAnimating Then FW.MetroBackend.ActiveTheme.FinishAnimation() 'Any previous MDI labels cause an error on the Dispose() method
            AutoDiscovery = New WakeOnLanEX.Forms.AutoDiscovery()
            AutoDiscovery.ShowDialog(owner:=Main)
            If Not Common.Settings.Main.Gui.ShowAddressBookToolBar AndAlso Common.Settings.Main.Gui.ShowAddressBookToolBarOnHover AndAlso Main.tbrMain.Visible Then Main.tbrMain.Visible = False
        End Sub

        ''' <summary>
        ''' Returns the adapter chosen in the dialog on OK and Nothing for any other result, such as
        ''' cancel.
        ''' </summary>
        Friend Shared Function ShowNetworkAdapters(networkAdapter As String) As String
            If FW.MetroBackend.ActiveTheme.IsAnimating Then FW.MetroBackend.ActiveTheme.FinishAnimation() 'Any previous MDI labels cause an error on the Dispose() method
            Dim resultNetworkAdapter As String
            Using adapterDialog As New WakeOnLanEX.Forms.NetworkAdapters(networkAdapter)
                adapterDialog.ShowDialog(owner:=Main)
                ' The result is copied into a local inside the Using block because the dialog is
                ' disposed when the block ends.
                resultNetworkAdapter = If(adapterDialog.DialogResult = DialogResult.OK,
                                     adapterDialog.NetworkAdapter,
                                     Nothing)
            End Using
            Return resultNetworkAdapter
        End Function

        ''' <summary>
        ''' The dialog result is returned to the caller. On OK the address books are redisplayed,
        ''' and the toolbar combo box is shown only when it lists more than one book: one item hides
        ''' it, two show it.
        ''' </summary>
        Friend Shared Function ShowAddressBookManager() As DialogResult
            If FW.MetroBackend.ActiveTheme.IsAnimating Then FW.MetroBackend.ActiveTheme.FinishAnimation() 'Any previous MDI labels cause an error on the Dispose() method
            Forms._addressBookManager = New WakeOnLanEX.Forms.AddressBookManager()
            Dim result = _addressBookManager.ShowDialog(owner:=Main)
            If result = DialogResult.OK Then
                Core.AddressBooks.Display()
                Main.tbrMain_AddressBooks.Visible = Main.tbrMain_AddressBooks.Items.Count > 1
            End If
            ' The read-only indicator is refreshed for every result, not only OK.
            Gui.ShowAddressBookIndicator()
            Return result
        End Function

        Friend Shared Sub ShowActionEditor()
            If FW.MetroBackend.ActiveTheme.IsAnimating Then FW.MetroBackend.ActiveTheme.FinishAnimation() 'Any previous MDI labels cause an error on the Dispose() method
            ' ShowDialog blocks until the editor closes. A non-Nothing ActionEditor is treated as
            ' already open, so it is brought forward rather than opened a second time.
            If ActionEditor Is Nothing Then
                ActionEditor = New WakeOnLanEX.Forms.ActionEditor()
                ActionEditor.ShowDialog(owner:=Main)
            Else
                ActionEditor.BringToFront()
            End If
            If Not Common.Settings.Main.Gui.ShowAddressBookToolBar AndAlso Common.Settings.Main.Gui.ShowAddressBookToolBarOnHover AndAlso Main.tbrMain.Visible Then Main.tbrMain.Visible = False
        End Sub

        Friend Shared Sub ShowSettings()
            If FW.MetroBackend.ActiveTheme.IsAnimating Then FW.MetroBackend.ActiveTheme.FinishAnimation() 'Any previous MDI labels cause an error on the Dispose() method
            If Settings Is Nothing Then
                Settings = New WakeOnLanEX.Forms.Settings()
                Settings.ShowDialog(owner:=Main)
            Else
                Settings.BringToFront()
            End If
            If Not Common.Settings.Main.Gui.ShowAddressBookToolBar AndAlso Common.Settings.Main.Gui.ShowAddressBookToolBarOnHover AndAlso Main.tbrMain.Visible Then Main.tbrMain.Visible = False
        End Sub

        Friend Shared Sub ShowPopup(device As Types.Device, displayText As String, imageKey As String)
            ' While a popup is held, this overload drops the request and does not replace the
            ' existing popup. Its position and styles are taken from the settings.
            If Forms.Popup Is Nothing Then
                Forms.Popup = New WakeOnLanEX.Forms.Popup(device, displayText, imageKey)
                Forms.Popup.Show()
            End If
        End Sub

        ''' <summary>
        ''' Unlike the device overload, this one always replaces the current popup and passes no
        ''' device. Optional values left as Nothing are passed straight to the Popup constructor.
        ''' </summary>
        Friend Shared Sub ShowPopup(displayText As String, Optional imageKey As String = Nothing, Optional position As Types.SettingsClasses.Gui.NotificationPositions? = Nothing, Optional notificationBackgroundStyle As Types.SettingsClasses.Gui.NotificationBackgroundStyle? = Nothing, Optional notificationIconStyle As Types.SettingsClasses.Gui.NotificationIconStyle? = Nothing)
            ' Any exception from closing the old popup is swallowed, so a failed close never
            ' prevents the new popup from showing.
            Try
                If FW.ExtensionMethods.ControlExtensions.IsAvailable(Forms.Popup) Then
                    Forms.Popup.Close()
                End If
            Catch ex As Exception
            End Try
            Forms.Popup = New WakeOnLanEX.Forms.Popup(Nothing, displayText, imageKey,
                                          position,
                                          notificationBackgroundStyle,
                                          notificationIconStyle)
            Forms.Popup.Show()
        End Sub

        Friend Shared Sub ShowEdition()
            If FW.MetroBackend.ActiveTheme.IsAnimating Then FW.MetroBackend.ActiveTheme.FinishAnimation() 'Any previous MDI labels cause an error on the Dispose() method
            ' A fresh Editions dialog is created on each call and disposed on return; its result
            ' is not read.
            Using frmEdition As New WakeOnLanEX.Forms.Editions()
                frmEdition.ShowDialog(owner:=Forms.Main)
            End Using
        End Sub

        ''' <summary>
        ''' Toggles a device's window: the first call creates, records and shows it, and the next
        ''' call for the same device closes and forgets it. Lookup uses the dictionary's key
        ''' equality for Device, so two distinct Device objects that compare unequal each get their
        ''' own window.
        ''' </summary>
        Friend Shared Sub ShowInstrumentation(device As Types.Device)
            If Not Forms.Instrumentations.ContainsKey(device) Then
                'Create and show the new Device Instrumentation window
                Dim instrument As New WakeOnLanEX.Forms.Instrumentation(device)
                Forms.Instrumentations.Add(device, instrument)
                ' Show is used rather than ShowDialog, so the call returns at once and windows for
                ' several devices can be open together.
                instrument.Show(owner:=Forms.Main)
            Else
                'Close the existing Device Instrumentation window
                Dim instrument = Forms.Instrumentations(device)
                instrument.Close()
                ' The entry is removed after Close, so the next call for this device takes the
                ' create branch again.
                Forms.Instrumentations.Remove(device)
            End If
        End Sub

    End Class

    <XmlType("WoLEX.Common.Gui")>
    Friend Class Gui

        Friend Shared IsHidden As Boolean

        Friend Shared Sub DisplayPortableMode()
            ' The text names the action the user can take, not the current state. When portable,
            ' it reads "Disable Portable Mode", the tooltip says "Portable Mode is currently
            ' Enabled", and the memorystick image is used.
            Forms.Main.tbrMain_Menu_PortableMode.Text = String.Format("{0} Portable Mode", If(Startup.App.IsPortable, "Disable", "Enable"))

            Forms.Main.tbrMain_Menu_PortableMode.ToolTipText = String.Format("Portable Mode is currently {0}", If(Startup.App.IsPortable, "Enabled", "Disabled"))
            Forms.Main.tbrMain_Menu_PortableMode.Image = If(Startup.App.IsPortable, My.Resources.memorystick, My.Resources.hard_drive)
            ' Refresh redraws the toolbar so the changed item appears immediately.
            Forms.Main.tbrMain.Refresh()

        End Sub

        Friend Shared Sub DisplayNoEntriesBanner()
            With Forms.Main
                ' The banner is visible exactly when the list view has zero items; the list view
                ' and WindowSizer2 always take the opposite visibility.
                .graNoEntries.Visible = .lvwAddressBook.Items.Count = 0
                .lvwAddressBook.Visible = Not .graNoEntries.Visible
                .WindowSizer2.Visible = Not .graNoEntries.Visible

                'Controls the display of the remote address book information and synchronisation 
                If .graNoEntries.Visible Then
                    .graNoEntries.BringToFront()
                    ' The remote label is shown only when an active address book exists and its
                    ' source is RemoteHttp; the sync link always follows the label's visibility.
                    .labNoEntries_RemoteAddressBook.Visible = Core.AddressBooks.Active IsNot Nothing AndAlso Core.AddressBooks.Active.Source = Types.AddressBook.Sources.RemoteHttp
                    .lnkNoEntries_SyncNow.Visible = .labNoEntries_RemoteAddressBook.Visible
                End If

            End With

        End Sub

        ''' <summary>
        ''' Locking disables moving and sizing and hides all six sizer controls. It also clamps both
        ''' MinimumSize and MaximumSize to the current size, so the window cannot be resized.
        ''' Unlocking sets both to Size.Empty, which removes the limits.
        ''' </summary>
        Friend Shared Sub SetMainWindowLockState(isLocked As Boolean)
            With Forms.Main
                Dim isUnlocked As Boolean = Not isLocked
                .Movable = isUnlocked
                .Sizable = isUnlocked
                .WindowSizer1.Visible = isUnlocked
                .WindowSizer2.Visible = isUnlocked
                .WindowSizerBottom.Visible = isUnlocked
                .WindowSizerBottomRight.Visible = isUnlocked
                .WindowSizerLeft.Visible = isUnlocked
                .WindowSizerRight.Visible = isUnlocked

                'Lock the window size
                .MinimumSize = If(isLocked, .Size, Size.Empty)
                .MaximumSize = If(isLocked, .Size, Size.Empty)

            End With
        End Sub

        Public Shared Sub ShowAddressBookIndicator()
            'Controls the display of the read-only address book notification indicator
            Dim showIndicator As Boolean
            ' The indicator is wanted only when the setting is on, an active book exists and that
            ' book is read-only. It is only assigned when the value differs, and brought to front
            ' while shown so other controls do not cover it.
            If Settings.Main.AddressBooks.ShowReadOnlyIndicator AndAlso Core.AddressBooks.Active IsNot Nothing AndAlso Core.AddressBooks.Active.IsReadOnly Then showIndicator = True
            If showIndicator <> Forms.Main.labAddressBookIsReadOnly.Visible Then Forms.Main.labAddressBookIsReadOnly.Visible = showIndicator
            If Forms.Main.labAddressBookIsReadOnly.Visible Then Forms.Main.labAddressBookIsReadOnly.BringToFront()

        End Sub

        Friend Shared Sub UpdateCustomActionsAddressBookState()
            ' The custom actions menu item and its separator are shown only when at least one
            ' action is enabled and the ShowCustomActionsMenu setting is on; either condition
            ' alone hides both.
            Dim show As Boolean = Core.Actions.AtLeastOneActionEnabled()
            If Not Settings.Main.Gui.ShowCustomActionsMenu Then show = False
            Forms.Main.ctxAddressBook_Custom.Visible = show
            Forms.Main.tbrMain_Action_Custom_Separator1.Visible = show

        End Sub

        Friend Shared Sub RefreshAddressBookComboBox()
            ' Can be called from a worker thread. It then queues itself on the UI thread with
            ' BeginInvoke, without waiting, and the queued call takes the Else branch.
            If Forms.Main.InvokeRequired Then
                Dim d As New RefreshAddressBookComboBoxDelegate(AddressOf RefreshAddressBookComboBox)
                Forms.Main.BeginInvoke(d)
            Else
                Forms.Main.tbrMain_AddressBooks.ComboBox.Refresh()
            End If

        End Sub
        Private Delegate Sub RefreshAddressBookComboBoxDelegate()

    End Class

    <XmlType("WoLEX.Common.Help")>
    Friend Class Help

        ''' <summary>
        ''' Throws ArgumentNullException when IsEmpty rejects the URL. Otherwise it returns the
        ''' success flag from LaunchInBrowser. On failure it first shows the URL and the returned
        ''' error text so the user can open it by hand.
        ''' </summary>
        Friend Shared Function Show(url As String) As Boolean
            'Validate
            If FW.ExtensionMethods.StringExtensions.IsEmpty(url, True) Then
                Throw New ArgumentNullException("url", "The document URL cannot be empty.")
            End If

            'Attempt to launch the default browser in order to view the requested documentation
            Dim wasHelpViewed = FW.ExtensionMethods.StringExtensions.LaunchInBrowser(url)

            If Not wasHelpViewed.Item1 Then
                'The procedure was unsuccessful, show the URL to the user so that they can enter it themselves into a browser
                Startup.App.Message(
                    String.Format("There was an error attempting to launch the system default browser" &
                    " to view the documentation. Please manually enter the URL below into your browser." &
                    "{0}" &
                    "{1}    Url: {2}" &
                    "   Error: {3}", vbCrLf, vbCrLf, url, wasHelpViewed.Item2),
                    Nothing,
                    MessageBoxButtons.OK,
                    MessageBoxIcon.Error,
                    "\t\",
                    "|")
                Return False
            Else
                Return True
            End If

        End Function

        ''' <summary>
        ''' Each link is built with String.Format from a property declared above it. Shared
        ''' initializers run in declaration order, so DOMAIN must stay first and each base must stay
        ''' above the links that use it.
        ''' </summary>
        <XmlType("WoLEX.Common.Help.OnlineDocumentation")>
        Friend Class OnlineDocumentation

            Friend Shared ReadOnly Property DOMAIN As String = "http://vendor.example"

            Friend Shared ReadOnly Property DOMAIN_PRODUCT As String = String.Format("{0}/products/wake-on-lan-ex", DOMAIN)

            Friend Shared ReadOnly Property DOMAIN_PRODUCT_PURCHASE As String = String.Format("{0}/wake-on-lan-ex/purchase", DOMAIN)

            Friend Shared ReadOnly Property DOMAIN_PRODUCT_DOCUMENTATION As String = String.Format("{0}/documentation", DOMAIN_PRODUCT)

            <XmlType("WoLEX.Common.Help.OnlineDocumentation.FORMS")>
            Friend Class FORMS

                Friend Shared ReadOnly Property HELP_ACTION_EDITOR As String = String.Format("{0}/usage/custom-actions", OnlineDocumentation.DOMAIN_PRODUCT_DOCUMENTATION)

                Friend Shared ReadOnly Property HELP_ADDRESS_BOOK_MANAGER As String = String.Format("{0}/usage/address-book-manager", OnlineDocumentation.DOMAIN_PRODUCT_DOCUMENTATION)

                Friend Shared ReadOnly Property HELP_AUTO_DISCOVERY As String = String.Format("{0}/usage/auto-discovery", OnlineDocumentation.DOMAIN_PRODUCT_DOCUMENTATION)

                Friend Shared ReadOnly Property HELP_EDIT_ENTRY As String = String.Format("{0}/usage/device-editor", OnlineDocumentation.DOMAIN_PRODUCT_DOCUMENTATION)

                ''' <summary>
                ''' This link and the purchase link are built on DOMAIN itself rather than on the
                ''' documentation path.
                ''' </summary>
                Friend Shared ReadOnly Property HELP_EDITIONS As String = String.Format("{0}/wake-on-lan-ex/comparisons", OnlineDocumentation.DOMAIN)

                Friend Shared ReadOnly Property HELP_MAIN As String = String.Format("{0}/usage/main-window", OnlineDocumentation.DOMAIN_PRODUCT_DOCUMENTATION)

                Friend Shared ReadOnly Property HELP_NETWORK_ADAPTERS As String = String.Format("{0}/usage/network-adapters", OnlineDocumentation.DOMAIN_PRODUCT_DOCUMENTATION)

                Friend Shared ReadOnly Property HELP_SETTINGS As String = String.Format("{0}/usage/settings-window", OnlineDocumentation.DOMAIN_PRODUCT_DOCUMENTATION)

            End Class

        End Class

    End Class

    <XmlType("WoLEX.Common.Keyboard")>
    Friend Class Keyboard

        ''' <summary>
        ''' Maps each KeyAction to a click on the matching main window item, so shortcuts run the
        ''' same handlers as the mouse; values without a Case do nothing. PerformButtonClick is used
        ''' on the split buttons to trigger their main button part, and PerformClick on plain items.
        ''' </summary>
        Friend Shared Sub Perform(action As KeyAction)
            Select Case action
                Case KeyAction.Entry_New
                    Forms.Main.tbrMain_AddEntry.PerformButtonClick()
                Case KeyAction.Entry_Edit
                    Forms.Main.tbrMain_EditEntry.PerformClick()
                Case KeyAction.App_ShowAutoDiscovery
                    Forms.Main.tbrMain_AddEntry_AutoDiscovery.PerformClick()
                Case KeyAction.App_ShowLog
                    Forms.Main.tbrMain_Menu_Log.PerformClick()
                Case KeyAction.App_ShowSettings
                    Forms.Main.tbrMain_Menu.PerformButtonClick()
                Case KeyAction.App_ShowBackupRestore
                    Forms.Main.tbrMain_Menu_BackupRestore.PerformClick()
                Case KeyAction.App_CheckForUpdate
                    Forms.Main.tbrMain_Menu_CheckForUpdate.PerformClick()
                Case KeyAction.App_Minimise
                    Startup.App.Systray.ToggleWindow(0, 0)
                Case KeyAction.App_Close
                    Forms.Main.Close()
            End Select

        End Sub

    End Class

End Namespace
