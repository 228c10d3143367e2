' Handles the main window's toolbar menu, address-book list, context-menu and timer events, and
' turns each one into calls on the shared AddressBooks, Devices, Actions, Common.Settings and
' Common.Forms modules. Each list row keeps its Device in Tag, so the handlers cast Tag back to
' Device to reach the entry behind a row. Devices.SelectedDevice follows the list selection and
' drives the instrumentation menu and its timer. Many view toggles flip a menu check first and
' then copy that Checked value into the setting and the control. UserFired gates the width, tick
' and instrumentation write-backs, and shutdown runs through tmrSafeExit, which saves and then
' sets allowFormClose before calling Close.
Option Explicit On
Option Infer Off
Option Strict On

Imports FW.AppFramework.Forms.Editors
Imports FW.ExtensionMethods
Imports WakeOnLanEX.Common
Imports WakeOnLanEX.Core
Imports WakeOnLanEX.Enumerations
Imports WakeOnLanEX.Network
Imports WakeOnLanEX.Types
Imports WakeOnLanEX.Types.SettingsClasses.Gui

Namespace Forms
Partial Public Class Main
    Inherits FW.Forms.MetroForm

#Region " Control Events "

    Private Sub tbrMain_LanguageEditor_Click(sender As Object, e As EventArgs) Handles tbrMain_LanguageEditor.Click

        ' The form and its ToolTip are passed as the translatable target, and the eight
        ' instrumentation value labels are passed as a separate list; their text is written at run
        ' time by tmrInstrumentation_Tick and ctxInstrumentation_Active_Click.
        Startup.App.Forms.ShowLanguageEditor(New LanguageEditor.LanguageOptions(New LanguageEditor.TranslatableForm(Me, ToolTip)),
                                            Me, New List(Of Object) From {
                                            labInstrumentation_CpuFreqValue,
                                            labInstrumentation_CpuUsageValue,
                                            labInstrumentation_NetInValue,
                                            labInstrumentation_NetOutValue,
                                            labInstrumentation_ProcessesValue,
                                            labInstrumentation_ReadIoValue,
                                            labInstrumentation_UptimeValue,
                                            labInstrumentation_WriteIoValue
                                            }
                                        )

    End Sub

    Private Sub tbrMain_Menu_PortableMode_Click(sender As Object, e As EventArgs) Handles tbrMain_Menu_PortableMode.Click

        ' IsPortable is read before the switch, so each click flips the mode: a non-portable app
        ' becomes portable and a portable one reverts.
        If Not Startup.App.IsPortable Then
            Locations.EnablePortableMode()
        Else
            Locations.DisablePortableMode()
        End If

        ' The indicator is refreshed after either branch, so it shows the mode just set.
        Common.Gui.DisplayPortableMode()

    End Sub

    Private Sub tbrMain_Menu_Editions_Click(sender As Object, e As EventArgs) Handles tbrMain_Menu_Editions.Click

        Common.Forms.ShowEdition()

    End Sub

    Private Sub tbrMain_Menu_Developer_NotificationTest_Click(sender As Object, e As EventArgs) Handles tbrMain_Menu_Developer_NotificationTest.Click

        ' Developer-menu test that shows a popup with fixed text and Nothing for every other
        ' argument.
        Common.Forms.ShowPopup("Why, hello there me lovely!", Nothing, Nothing, Nothing, Nothing)

    End Sub

    Private Sub lnkNoEntries_SyncNow_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkNoEntries_SyncNow.LinkClicked

        ' Three guards run in order, and each shows a message and returns: no active book, a Local
        ' book, and a remote book whose SyncType is None. Only a remote book with a non-None sync
        ' type reaches the sync.
        If AddressBooks.Active Is Nothing Then
            Startup.App.Message("An address book needs to be selected.", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Hand, "\t\", "|")
            Return
        End If

        If AddressBooks.Active.Source = Types.AddressBook.Sources.Local Then
            Startup.App.Message("The selected address book is local, so no syncing is required.", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, "\t\", "|")
            Return
        End If

        If AddressBooks.Active.RemoteSource.SyncType = Types.AddressBook.RemoteSourceSyncTypes.None Then
            Startup.App.Message("Even though the address book is synchronisable with a remote server, it has been set to not allow synchronisation.||" _
                        & "Use the Address Book Manager to either set its Sync Type to Manual or Auto, or set it to a Local Address Book.",
                        Nothing, MessageBoxButtons.OK, MessageBoxIcon.Exclamation, "\t\", "|")
            Return
        End If

        ' Synchronise runs inline on the UI thread, so the busy indicator is started before the
        ' call and stopped once it returns, whatever the outcome.
        busyNoEntries_SyncNow.Start(True)
        Dim syncResult As AddressBooks.SynchroniseResult = AddressBooks.Synchronise(AddressBooks.Active, True)
        busyNoEntries_SyncNow.Stop(True)

        ' On success the returned AddressBook replaces the active one. On failure the active book
        ' is left as it was, and both the book and the result go to the error message.
        If syncResult.Successful Then
            AddressBooks.Active = syncResult.AddressBook
        Else
            Messages.AddressBook.CannotSynchronise(AddressBooks.Active, syncResult)
        End If

    End Sub

#End Region

#Region " ListView Events "

    Private Sub lvwAddressBook_MouseEnter(sender As Object, e As EventArgs) Handles lvwAddressBook.MouseEnter

        ' Hover display applies only when the permanent toolbar is off and show-on-hover is on.
        ' Otherwise the View menu alone decides the toolbar's visibility.
        If Not Common.Settings.Main.Gui.ShowAddressBookToolBar AndAlso Common.Settings.Main.Gui.ShowAddressBookToolBarOnHover Then tbrMain.Visible = True

    End Sub

    Private Sub lvwAddressBook_MouseLeave(sender As Object, e As EventArgs) Handles lvwAddressBook.MouseLeave

        ' Leaving the list is not enough to hide the toolbar, because the mouse must also be
        ' outside the form's display area in screen coordinates. Moving from the list onto the
        ' toolbar inside the form therefore keeps it shown.
        If Not Common.Settings.Main.Gui.ShowAddressBookToolBar AndAlso Common.Settings.Main.Gui.ShowAddressBookToolBarOnHover Then If Not RectangleToScreen(DisplayRectangle).Contains(MousePosition) Then tbrMain.Visible = False

    End Sub

    Private Sub lvwAddressBook_AfterLabelEdit(sender As Object, e As LabelEditEventArgs) Handles lvwAddressBook.AfterLabelEdit

        ' When e.Label counts as empty under IsEmpty(True), the edit is cancelled and the row
        ' keeps its old text. Otherwise the new text also becomes the name of the Device in that
        ' row's Tag.
        If e.Label.IsEmpty(True) Then
            e.CancelEdit = True
        Else
            Try
                ' e.Item is the index of the edited row, used here to reach its Tag.
                CType(lvwAddressBook.Items(e.Item).Tag, Device).General.Name = e.Label
            Catch ex As Exception
            End Try
        End If

    End Sub

    Private Sub lvwAddressBook_ColumnClick(sender As Object, e As ColumnClickEventArgs) Handles lvwAddressBook.ColumnClick

        ' Sorting is handed to the column sorter helper together with the clicked column's event
        ' data.
        columnSorterMods.ColumnClicked(e)

    End Sub

    Private Sub lvwAddressBook_ColumnWidthChanged(sender As Object, e As ColumnWidthChangedEventArgs) Handles lvwAddressBook.ColumnWidthChanged

        ' Only width changes made while UserFired is True are written back, and only for columns
        ' whose Name is not empty.
        If UserFired Then
            Dim column As ColumnHeader = lvwAddressBook.Columns(e.ColumnIndex)
            If column.Name.Length > 0 Then ColumnEditor.UpdateColumn(column)
        End If

    End Sub

    Private Sub lvwAddressBook_ItemChecked(sender As Object, e As ItemCheckedEventArgs) Handles lvwAddressBook.ItemChecked

        ' The action button is enabled whenever at least one row is ticked, whoever changed the
        ' tick. For example, ticking one row of three gives Count 1 and enables it.
        tbrMain_Action.Enabled = lvwAddressBook.CheckedItems.Count > 0

        ' Only ticks made while UserFired is True are copied to the Device's IsChecked, so ticks
        ' set by code leave the devices untouched.
        If e IsNot Nothing AndAlso e.Item IsNot Nothing AndAlso UserFired Then

            CType(e.Item.Tag, Device).General.IsChecked = e.Item.Checked

        End If

    End Sub

    Private Sub lvwAddressBook_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lvwAddressBook.SelectedIndexChanged

        ' Devices.SelectedDevice takes the first selected row's Device, or Nothing when nothing is
        ' selected. With several rows selected, only item 0 counts.
        Devices.SelectedDevice = If(lvwAddressBook.SelectedItems.Count > 0, CType(lvwAddressBook.SelectedItems(0).Tag, Device), Nothing)

    End Sub

    Private Sub lvwAddressBook_DoubleClick(sender As Object, e As EventArgs) Handles lvwAddressBook.DoubleClick

        ' If empty space is double-clicked on, then display the ToolBar
        If lvwAddressBook.SelectedItems.Count = 0 Then
            ' PerformClick runs the ShowToolBar handler, which flips its check, so a double-click
            ' on empty space toggles the toolbar rather than only showing it.
            ctxAddressBook_View_ToolBar_ShowToolBar.PerformClick()
        Else

            ' The configured double-click action decides what happens to the first selected row. A
            ' value that matches no Case does nothing.
            Select Case Common.Settings.Main.Gui.AddressBookListDoubleClickAction

                Case InputActions.ToggleEnabledState
                    ' Flipping Checked raises ItemChecked, which updates the action button and,
                    ' when UserFired is True, the device's IsChecked.
                    lvwAddressBook.SelectedItems(0).Checked = Not lvwAddressBook.SelectedItems(0).Checked

                Case InputActions.Edit
                    ' Goes through the toolbar's Edit button, so double-click and toolbar share
                    ' one edit path.
                    tbrMain_EditEntry.PerformClick()

                Case InputActions.PerformDefaultAction
                    ' Each action runs on a new one-item list that holds only the first selected
                    ' device, taken as selected: the double-click has just toggled its tick.
                    Dim targetDevices As New List(Of Device) From {CType(lvwAddressBook.SelectedItems(0).Tag, Device)}
                    ' The action comes from the DefaultAction setting, unlike the cases below,
                    ' which each pass a fixed ActionType.
                    Actions.PerformAction(Common.Settings.Main.Gui.DefaultAction, targetDevices, True)

                Case InputActions.WakeUp
                    ' Each fixed-action case builds the same one-item list from the first selected
                    ' row and differs only in the ActionType it passes.
                    Dim targetDevices As New List(Of Device) From {CType(lvwAddressBook.SelectedItems(0).Tag, Device)}
                    Actions.PerformAction(ActionType.WakeUp, targetDevices, True)

                Case InputActions.LogOff
                    Dim targetDevices As New List(Of Device) From {CType(lvwAddressBook.SelectedItems(0).Tag, Device)}
                    Actions.PerformAction(ActionType.LogOff, targetDevices, True)

                Case InputActions.Restart
                    Dim targetDevices As New List(Of Device) From {CType(lvwAddressBook.SelectedItems(0).Tag, Device)}
                    Actions.PerformAction(ActionType.Restart, targetDevices, True)

                Case InputActions.Shutdown
                    Dim targetDevices As New List(Of Device) From {CType(lvwAddressBook.SelectedItems(0).Tag, Device)}
                    Actions.PerformAction(ActionType.Shutdown, targetDevices, True)

            End Select

        End If

    End Sub

#End Region

#Region " lvwAddressBook Context Menu Events "

    Private Sub ctxAddressBook_Entries_Add_Click(sender As Object, e As EventArgs) Handles ctxAddressBook_Entries_Add.Click

        ' PerformButtonClick fires the button part of the toolbar's split button, its default Add,
        ' rather than opening its drop-down.
        tbrMain_AddEntry.PerformButtonClick()

    End Sub

    Private Sub ctxAddressBook_Entries_Duplicate_Click(sender As Object, e As EventArgs) Handles ctxAddressBook_Entries_Duplicate.Click

        ' Nothing happens when no device is selected.
        If Devices.SelectedDevice IsNot Nothing Then

            ' A copy is a new device, so the edition's device limit applies as it does to Add.
            If AddressBooks.Active.Entries.Count >= Features.TotalDevices Then Messages.Feat.TotalDevicesLimitReached() : Return

            ' The ping timer is stopped before the editor opens, and this handler does not restart
            ' it.
            Ping.StopTimer()

            ' create a new entry based on the selected entry
            Dim duplicatedEntry As Device = Devices.SelectedDevice.Duplicate(Devices.SelectedDevice.General.Name & " - Copy")

            ' The copy is named with " - Copy" appended, so "Office PC" becomes "Office PC -
            ' Copy". It opens in the editor with EditType.AddEntry.
            Common.Forms.ShowDeviceEditor(EditType.AddEntry, duplicatedEntry)

        End If

    End Sub

    Private Sub ctxAddressBook_Entries_Edit_Click(sender As Object, e As EventArgs) Handles ctxAddressBook_Entries_Edit.Click

        ' Edit and Remove reuse the toolbar buttons' handlers through PerformClick.
        tbrMain_EditEntry.PerformClick()

    End Sub

    Private Sub ctxAddressBook_Entries_Remove_Click(sender As Object, e As EventArgs) Handles ctxAddressBook_Entries_Remove.Click

        tbrMain_RemoveEntry.PerformClick()

    End Sub

    Private Sub ctxAddressBook_GotoFrontend_Click(sender As Object, e As EventArgs) Handles ctxAddressBook_GotoFrontend.Click

        ' Needs the GotoFrontend feature, a selection, and a Device in the first selected row's
        ' Tag. The TypeOf test comes first, so the cast below cannot fail.
        If Features.GotoFrontend AndAlso lvwAddressBook.SelectedItems.Count <> 0 AndAlso TypeOf lvwAddressBook.SelectedItems(0).Tag Is Device Then
            Frontend.Launch(CType(lvwAddressBook.SelectedItems(0).Tag, Device))
        End If

    End Sub

#End Region

#Region " ctxAddressBook_Entries_Selection_ "

    Private Sub ctxAddressBook_Entries_Selection_All_Click(sender As Object, e As EventArgs) Handles ctxAddressBook_Entries_Selection_All.Click

        ' The selection entries tick rows rather than select them, and the mode flag picks all,
        ' inverse or none.
        lvwAddressBook.CheckmarkItems(FW.Forms.Controls.ListView.ItemSelectionModeFlag.SelectAll, True)

    End Sub

    Private Sub ctxAddressBook_Entries_Selection_Inverse_Click(sender As Object, e As EventArgs) Handles ctxAddressBook_Entries_Selection_Inverse.Click

        lvwAddressBook.CheckmarkItems(FW.Forms.Controls.ListView.ItemSelectionModeFlag.SelectInverse, True)

    End Sub

    Private Sub ctxAddressBook_Entries_Selection_None_Click(sender As Object, e As EventArgs) Handles ctxAddressBook_Entries_Selection_None.Click

        lvwAddressBook.CheckmarkItems(FW.Forms.Controls.ListView.ItemSelectionModeFlag.SelectNone, True)

    End Sub

    Private Sub ctxAddressBook_Entries_Selection_Online_Click(sender As Object, e As EventArgs) Handles ctxAddressBook_Entries_Selection_Online.Click

        ' Every row is set, not only the matching ones: rows whose device is Online are ticked,
        ' and all others are unticked. Each change raises ItemChecked.
        For Each row As ListViewItem In lvwAddressBook.Items
            row.Checked = CType(row.Tag, Device).InternalState.ConnectionStatus = ConnectionStatus.Online
        Next

    End Sub

    Private Sub ctxAddressBook_Entries_Selection_Offline_Click(sender As Object, e As EventArgs) Handles ctxAddressBook_Entries_Selection_Offline.Click

        For Each row As ListViewItem In lvwAddressBook.Items
            ' Works like the Online entry but matches Offline, so a device in neither state ends
            ' up unticked by both entries.
            row.Checked = CType(row.Tag, Device).InternalState.ConnectionStatus = ConnectionStatus.Offline
        Next

    End Sub

#End Region

#Region " ctxAddressBook_Action_ "

    Private Sub ctxAddressBook_Action_WakeUp_Click(sender As Object, e As EventArgs) Handles ctxAddressBook_Action_WakeUp.Click

        ' Nothing is passed as the device list here, unlike the double-click cases, which pass a
        ' one-device list. All four context actions call PerformAction this way.
        Actions.PerformAction(ActionType.WakeUp, Nothing, True)

    End Sub

    Private Sub ctxAddressBook_Action_LogOff_Click(sender As Object, e As EventArgs) Handles ctxAddressBook_Action_LogOff.Click

        Actions.PerformAction(ActionType.LogOff, Nothing, True)

    End Sub

    Private Sub ctxAddressBook_Action_Restart_Click(sender As Object, e As EventArgs) Handles ctxAddressBook_Action_Restart.Click

        Actions.PerformAction(ActionType.Restart, Nothing, True)

    End Sub

    Private Sub ctxAddressBook_Action_Shutdown_Click(sender As Object, e As EventArgs) Handles ctxAddressBook_Action_Shutdown.Click

        Actions.PerformAction(ActionType.Shutdown, Nothing, True)

    End Sub

#End Region

#Region " ctxAddressBook_View_ "

    Private Sub ctxAddressBook_View_ShowHeaders_Click(sender As Object, e As EventArgs) Handles ctxAddressBook_View_ShowHeaders.Click

        ' Toggles between Clickable and None. Any other header style, such as Nonclickable, maps
        ' to Clickable.
        lvwAddressBook.HeaderStyle = If(lvwAddressBook.HeaderStyle = ColumnHeaderStyle.Clickable, ColumnHeaderStyle.None, ColumnHeaderStyle.Clickable)
        ' The menu check and the saved setting are both derived from the new header style, so all
        ' three agree.
        ctxAddressBook_View_ShowHeaders.Checked = lvwAddressBook.HeaderStyle <> ColumnHeaderStyle.None
        Common.Settings.Main.Gui.ShowAddressBookHeaders = ctxAddressBook_View_ShowHeaders.Checked

        ' fix for sub-item text disappearing in lvwAddressBook. refreshing twice seems to fix it without calling .DoubleBuffered=True on the listview :-/
        Height += 1
        Height -= 1

    End Sub

    Private Sub ctxAddressBook_View_Window_Lock_Click(sender As Object, e As EventArgs) Handles ctxAddressBook_View_Window_Locked.Click

        ' The check mark is flipped first, and that value then becomes both the saved setting and
        ' the window's lock state.
        ctxAddressBook_View_Window_Locked.Checked = Not ctxAddressBook_View_Window_Locked.Checked
        Common.Settings.Main.Gui.WindowLocked = ctxAddressBook_View_Window_Locked.Checked
        Common.Gui.SetMainWindowLockState(ctxAddressBook_View_Window_Locked.Checked)

    End Sub

    Private Sub ctxAddressBook_View_ToolBar_ShowToolBar_Click(sender As Object, e As EventArgs) Handles ctxAddressBook_View_ToolBar_ShowToolBar.Click

        ' One click updates five things from the new check state: toolbar visibility, window
        ' buttons, whether hover mode can be chosen (only while the toolbar is hidden), the
        ' setting, and the list's position.
        ctxAddressBook_View_ToolBar_ShowToolBar.Checked = Not ctxAddressBook_View_ToolBar_ShowToolBar.Checked
        tbrMain.Visible = ctxAddressBook_View_ToolBar_ShowToolBar.Checked
        WindowButtonsVisible = tbrMain.Visible
        ctxAddressBook_View_ToolBar_ShowOnHover.Enabled = Not ctxAddressBook_View_ToolBar_ShowToolBar.Checked
        Common.Settings.Main.Gui.ShowAddressBookToolBar = ctxAddressBook_View_ToolBar_ShowToolBar.Checked
        ' With the toolbar hidden, the list moves to Y 0 at its original X. With it shown, the
        ' list returns to initialAddressBookLocation.
        lvwAddressBook.Location = If(Common.Settings.Main.Gui.ShowAddressBookToolBar, initialAddressBookLocation, New Point(initialAddressBookLocation.X, 0))

    End Sub

    Private Sub ctxAddressBook_View_ToolBar_ShowOnHover_Click(sender As Object, e As EventArgs) Handles ctxAddressBook_View_ToolBar_ShowOnHover.Click

        ctxAddressBook_View_ToolBar_ShowOnHover.Checked = Not ctxAddressBook_View_ToolBar_ShowOnHover.Checked
        Common.Settings.Main.Gui.ShowAddressBookToolBarOnHover = ctxAddressBook_View_ToolBar_ShowOnHover.Checked
        ' Hover can be toggled only while the permanent toolbar is off (ShowToolBar disables it
        ' otherwise), so a visible toolbar here was shown by hover and is hidden when hover is
        ' turned off.
        If Not ctxAddressBook_View_ToolBar_ShowOnHover.Checked AndAlso tbrMain.Visible Then tbrMain.Visible = False

    End Sub

    Private Sub ctxAddressBook_View_ToolBar_Dock_Click(sender As Object, e As EventArgs) Handles _
        ctxAddressBook_View_ToolBar_DockToBottom.Click,
        ctxAddressBook_View_ToolBar_DockToTop.Click,
        ctxAddressBook_View_ToolBar_DockToLeft.Click,
        ctxAddressBook_View_ToolBar_DockToRight.Click

        ' All four dock items are unchecked and then the sender alone is checked, so they act as a
        ' radio group.
        ctxAddressBook_View_ToolBar_DockToBottom.Checked = False
        ctxAddressBook_View_ToolBar_DockToTop.Checked = False
        ctxAddressBook_View_ToolBar_DockToLeft.Checked = False
        ctxAddressBook_View_ToolBar_DockToRight.Checked = False
        CType(sender, ToolStripMenuItem).Checked = True

        If sender Is ctxAddressBook_View_ToolBar_DockToBottom Then
            tbrMain.Dock = DockStyle.Bottom
        ElseIf sender Is ctxAddressBook_View_ToolBar_DockToTop Then
            tbrMain.Dock = DockStyle.Top
        ElseIf sender Is ctxAddressBook_View_ToolBar_DockToLeft Then
            tbrMain.Dock = DockStyle.Left
        ElseIf sender Is ctxAddressBook_View_ToolBar_DockToRight Then
            tbrMain.Dock = DockStyle.Right
        End If

        ' BringToFront changes the toolbar's place in the z-order, which WinForms also uses to lay
        ' out docked controls.
        tbrMain.BringToFront()

        ' Docked top or bottom, the action button shows the text "Send Action" with no image.
        ' Docked left or right, it shows only the navigate_down image with empty text.
        tbrMain_Action.Text = If(sender Is ctxAddressBook_View_ToolBar_DockToBottom OrElse sender Is ctxAddressBook_View_ToolBar_DockToTop, "Send Action", "")
        tbrMain_Action.Image = If(sender Is ctxAddressBook_View_ToolBar_DockToBottom OrElse sender Is ctxAddressBook_View_ToolBar_DockToTop, Nothing, My.Resources.navigate_down)

        ' The resulting dock style is saved, so the setting holds Bottom, Top, Left or Right.
        Common.Settings.Main.Gui.ToolbarDock = tbrMain.Dock

    End Sub

    Private Sub ctxAddressBook_View_Columns_Click(sender As Object, e As EventArgs) Handles ctxAddressBook_View_Columns.Click

        Dim result As DialogResult = ColumnEditor.ShowDialog(Me)

        ' The list is rebuilt only when the dialog returns OK. Any other result leaves the shown
        ' columns as they were.
        If result = DialogResult.OK Then Devices.Display(lvwAddressBook, Nothing)

    End Sub

#End Region

#Region " ctxInstrumentation_Active_ "

    Private Sub ctxInstrumentation_Active_Click(sender As Object, e As EventArgs) Handles _
        ctxInstrumentation_Active_Uptime.Click,
        ctxInstrumentation_Active_Processes.Click,
        ctxInstrumentation_Active_ReadIO.Click,
        ctxInstrumentation_Active_WriteIO.Click,
        ctxInstrumentation_Active_CpuFrequency.Click,
        ctxInstrumentation_Active_CpuUsage.Click,
        ctxInstrumentation_Active_NetworkIn.Click,
        ctxInstrumentation_Active_NetworkOut.Click

        ' The check mark is flipped inside the guard, so when UserFired is False or no device is
        ' selected, the item keeps its old check.
        If UserFired AndAlso Devices.SelectedDevice IsNot Nothing Then

            Dim clickedMenuItem As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
            clickedMenuItem.Checked = Not clickedMenuItem.Checked

            If clickedMenuItem Is ctxInstrumentation_Active_Uptime Then

                Devices.SelectedDevice.Instrumentation.ShowUptime = clickedMenuItem.Checked
                ' Each branch stores the new flag on the selected device's Instrumentation and
                ' resets its label: "?" when turned on, until a tick writes a reading, and "-"
                ' when turned off.
                labInstrumentation_UptimeValue.Text = If(clickedMenuItem.Checked, "?", "-")

            ElseIf clickedMenuItem Is ctxInstrumentation_Active_Processes Then

                Devices.SelectedDevice.Instrumentation.ShowProcesses = clickedMenuItem.Checked
                labInstrumentation_ProcessesValue.Text = If(clickedMenuItem.Checked, "?", "-")

            ElseIf clickedMenuItem Is ctxInstrumentation_Active_ReadIO Then

                Devices.SelectedDevice.Instrumentation.ShowReadIO = clickedMenuItem.Checked
                labInstrumentation_ReadIoValue.Text = If(clickedMenuItem.Checked, "?", "-")

            ElseIf clickedMenuItem Is ctxInstrumentation_Active_WriteIO Then

                Devices.SelectedDevice.Instrumentation.ShowWriteIO = clickedMenuItem.Checked
                labInstrumentation_WriteIoValue.Text = If(clickedMenuItem.Checked, "?", "-")

            ElseIf clickedMenuItem Is ctxInstrumentation_Active_CpuFrequency Then

                Devices.SelectedDevice.Instrumentation.ShowCpuFrequency = clickedMenuItem.Checked
                labInstrumentation_CpuFreqValue.Text = If(clickedMenuItem.Checked, "?", "-")

            ElseIf clickedMenuItem Is ctxInstrumentation_Active_CpuUsage Then

                Devices.SelectedDevice.Instrumentation.ShowCpuUsage = clickedMenuItem.Checked
                labInstrumentation_CpuUsageValue.Text = If(clickedMenuItem.Checked, "?", "-")

            ElseIf clickedMenuItem Is ctxInstrumentation_Active_NetworkIn Then

                Devices.SelectedDevice.Instrumentation.ShowNetIn = clickedMenuItem.Checked
                labInstrumentation_NetInValue.Text = If(clickedMenuItem.Checked, "?", "-")

            ElseIf clickedMenuItem Is ctxInstrumentation_Active_NetworkOut Then

                Devices.SelectedDevice.Instrumentation.ShowNetOut = clickedMenuItem.Checked
                labInstrumentation_NetOutValue.Text = If(clickedMenuItem.Checked, "?", "-")

            Else

                ' Reached only by an item wired to this handler without a matching branch, after
                ' its check has already been flipped.
                Messages.MainWindow.UnknownActiveInstrumentationSelected(clickedMenuItem)

            End If

        End If

    End Sub

#End Region

#Region " ctxInstrumentation_UpdateRate_ "

    Private Sub ctxInstrumentation_UpdateRate_Item_Click(sender As Object, e As EventArgs) Handles _
        ctxInstrumentation_UpdateRate_100.Click,
        ctxInstrumentation_UpdateRate_200.Click,
        ctxInstrumentation_UpdateRate_1000.Click,
        ctxInstrumentation_UpdateRate_2000.Click,
        ctxInstrumentation_UpdateRate_5000.Click,
        ctxInstrumentation_UpdateRate_10000.Click,
        ctxInstrumentation_UpdateRate_500.Click

        Dim clickedMenuItem As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        ' Each item's interval in milliseconds is read from its ShortcutKeyDisplayString, since
        ' the value goes to Timer.Interval. An item without one shows a message and changes
        ' nothing.
        If clickedMenuItem.ShortcutKeyDisplayString.IsEmpty(True) Then
            Startup.App.Message("The selected interval doesn't appear to have an interval associated with it; please notify the author!", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, "\t\", "|")
            Return
        End If

        ' CInt throws on non-numeric text. Values below 16 are raised to 16, so "10" gives 16
        ' while "100" stays 100.
        Dim interval As Integer = CInt(clickedMenuItem.ShortcutKeyDisplayString)
        If interval < 16 Then interval = 16
        Common.Settings.Main.Network.InstrumentationInterval = interval

        ' The timer is stopped around the change and restarted only if it was running, so picking
        ' a rate never starts a stopped timer.
        Dim timerEnabled As Boolean = tmrInstrumentation.Enabled
        If timerEnabled Then tmrInstrumentation.Enabled = False
        tmrInstrumentation.Interval = interval
        If timerEnabled Then tmrInstrumentation.Enabled = True

        ' Only ToolStripMenuItem entries have Checked, so separators and other items are skipped.
        ' The clicked item is then checked on its own.
        For Each menuItem As ToolStripItem In ctxInstrumentation_UpdateRate.DropDownItems
            If TypeOf menuItem Is ToolStripMenuItem Then CType(menuItem, ToolStripMenuItem).Checked = False
        Next

        clickedMenuItem.Checked = True

    End Sub

#End Region

#Region " labAddressBookIsReadOnly_ "

    Private Sub labAddressBookIsReadOnly_Click(sender As Object, e As EventArgs) Handles labAddressBookIsReadOnly.Click

        ' Without the MultipleAddressBooks feature, the click does nothing.
        If Features.MultipleAddressBooks Then Common.Forms.ShowAddressBookManager()

    End Sub

#End Region

#Region " tmrInstrumentation.Tick "

    Private Sub tmrInstrumentation_Tick(sender As Object, e As EventArgs) Handles tmrInstrumentation.Tick

        ' The timer switches itself off when no device is selected, when its instrumentation is
        ' disabled, or when it is not Online. Nothing in this handler turns it back on.
        If Devices.SelectedDevice Is Nothing OrElse
           Not Devices.SelectedDevice.Instrumentation.Enabled OrElse
           Not Devices.SelectedDevice.InternalState.ConnectionStatus = ConnectionStatus.Online Then
            tmrInstrumentation.Enabled = False
            Return
        End If

        ' ... update and display.
        Devices.SelectedDevice.Instrumentation.Update()

        ' Each reading is written only when its Show flag is on, so hidden readings keep the "-"
        ' set by the Active menu. A Nothing uptime leaves the previous text in place.
        If Devices.SelectedDevice.Instrumentation.ShowUptime Then
            Dim uptime As TimeSpan? = Devices.SelectedDevice.Instrumentation.DeviceUptime
            If uptime IsNot Nothing Then labInstrumentation_UptimeValue.Text = uptime.ToString
        End If

        ' N0 formats with group separators and no decimals; in an en-US culture, 1234 shows as
        ' "1,234".
        If Devices.SelectedDevice.Instrumentation.ShowProcesses Then labInstrumentation_ProcessesValue.Text = Devices.SelectedDevice.Instrumentation.DeviceProcesses.ToString("N0")

        If Devices.SelectedDevice.Instrumentation.ShowReadIO Then labInstrumentation_ReadIoValue.Text = Devices.SelectedDevice.Instrumentation.DeviceFileReadBytesSec

        If Devices.SelectedDevice.Instrumentation.ShowWriteIO Then labInstrumentation_WriteIoValue.Text = Devices.SelectedDevice.Instrumentation.DeviceFileWriteBytesSec

        ' CPU frequency and usage append "Mhz" and "%" to their ToString text.
        If Devices.SelectedDevice.Instrumentation.ShowCpuFrequency Then labInstrumentation_CpuFreqValue.Text = Devices.SelectedDevice.Instrumentation.DeviceCpuFrequency.ToString & "Mhz"

        If Devices.SelectedDevice.Instrumentation.ShowCpuUsage Then labInstrumentation_CpuUsageValue.Text = Devices.SelectedDevice.Instrumentation.DeviceCpuUsage.ToString & "%"

        ' A network rate above zero is shown through ToFormattedFilesize with "/s" added. Zero or
        ' below shows "0".
        If Devices.SelectedDevice.Instrumentation.ShowNetOut Then labInstrumentation_NetOutValue.Text = If(Devices.SelectedDevice.Instrumentation.DeviceNetworkReceivedPerSec > 0,
                                                                                                           Devices.SelectedDevice.Instrumentation.DeviceNetworkReceivedPerSec.ToFormattedFilesize &
                                                                                                           "/s",
                                                                                                           "0")

        If Devices.SelectedDevice.Instrumentation.ShowNetIn Then labInstrumentation_NetInValue.Text = If(Devices.SelectedDevice.Instrumentation.DeviceNetworkSentPerSec > 0,
                                                                                                          Devices.SelectedDevice.Instrumentation.DeviceNetworkSentPerSec.ToFormattedFilesize &
                                                                                                          "/s",
                                                                                                          "0")

    End Sub

#End Region

#Region " Timer Events "

    Private Sub tmrOneMinute_Tick(sender As Object, e As EventArgs) Handles tmrOneMinute.Tick

        ' Don't auto-sync if the Address Book Manager is displayed, as the same sync-window logic is used, and the address book data is being manually changed

        tmrOneMinute.Stop()

        ' The timer is stopped before this call and restarted after it, so the next minute counts
        ' from the end of the sync. The sync is skipped while Common.Forms.AddressBookManager is
        ' set.
        If Common.Forms.AddressBookManager Is Nothing Then AddressBooks.SynchroniseAll(False)

        tmrOneMinute.Start()

    End Sub

    Private Sub tmrMinimiseOnStartup_Tick(sender As Object, e As EventArgs) Handles tmrMinimiseOnStartup.Tick

        ' The timer disables itself before sending the window to the tray, so it fires only once.
        tmrMinimiseOnStartup.Enabled = False
        Startup.App.Systray.ToggleWindow(0, 0)

    End Sub

    Private Sub tmrSafeExit_Tick(sender As Object, e As EventArgs) Handles tmrSafeExit.Tick

        ' Shutdown runs in this order: drag handlers are detached, every plugin is disposed, the
        ' popup is closed, data is saved or saving is turned off, and the form reference is
        ' cleared before Close.
        RemoveFormDragger(tbrMain, graInstrumentation, graNoEntries, labNoEntries_Body, picNoEntries_AddEntry)

        For Each plugin As FW.AppFramework.Plugins.Plugin In Startup.App.Plugins.List
            plugin.IPlugin.Dispose()
        Next

        If Common.Forms.Popup IsNot Nothing Then Common.Forms.Popup.Close()

        ' and now to save everything - do this here instead of the closing event 
        ' otherwise it WILL save the settings if any interception code prevents
        ' the application from being closed!
        If Not Common.Settings.DoNotSaveSettingsOnExit Then
            AddressBooks.Save()
        Else
            ' When saving is suppressed, the address books are not saved and the app's settings
            ' save flag is also turned off.
            Startup.App.Settings.SaveSettings = False
        End If

        ' Once this is cleared, other code can no longer reach this form through
        ' Common.Forms.Main.
        Common.Forms.Main = Nothing

        If ColumnEditor IsNot Nothing Then ColumnEditor.Dispose()

        ' The closing busy indicator is stopped and hidden only for a forced safe exit, or when
        ' instrumentation was used and the safe-exit interval is above zero.
        If Common.Settings.Main.Advanced.ForceSafeExit OrElse (Devices.InstrumentationWasUsed AndAlso Common.Settings.Main.Advanced.SafeExitInterval > 0) Then

            busyClosing.Stop(True)
            busyClosing.Visible = False

        End If

        ' We need to disable the OnBeginClose code so that the application actually closes now.
        allowFormClose = True
        Close()

    End Sub

    Private Sub tmrRegisteredPluginVersionCheck_Tick(sender As Object, e As EventArgs) Handles tmrRegisteredPluginVersionCheck.Tick

        ' Disables itself on its first tick and does nothing else.
        tmrRegisteredPluginVersionCheck.Enabled = False

    End Sub

#End Region

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The designer's component container is disposed only when disposing is True. The
            ' Finally makes sure the base form is disposed even if that call throws.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
End Namespace
