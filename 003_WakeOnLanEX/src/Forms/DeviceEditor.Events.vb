' Builds the device editor's lookup lists, loads one device into the controls, switches between
' five menu panels and writes the edits back when saved. Load sets everything up in order: it
' fills the combo boxes and port menu, then assigns Device, which pushes the settings into the
' controls and lists the history. It then restores the last panel and starts a background thread
' that sorts local network adapters into up and down lists. Menu clicks, Load and the save check
' all switch panels through the ActivePanel setter, which also records the choice on the device.
' Saving requires a name, calls GuiToSettings, and adds the device to Devices only in add mode.
' Closing removes the draggers and port menus and clears Common.Forms.DeviceEditor.
Imports FW
Imports FW.ExtensionMethods
Imports System.Net
Imports System.Net.NetworkInformation
Imports WakeOnLanEX.Common
Imports WakeOnLanEX.Core
Imports WakeOnLanEX.Enumerations
Imports WakeOnLanEX.Types
Imports WakeOnLanEX.Types.DeviceClasses.Advanced
Imports WakeOnLanEX.Types.DeviceClasses.Network
Imports WakeOnLanEX.Types.DeviceClasses.History
Imports System.Threading
Imports WakeOnLanEX.Types.DeviceClasses
Imports FW.Forms.Controls

Namespace Forms

Partial Friend Class DeviceEditor
    Inherits FW.Forms.MetroForm

    ''' <summary>
    ''' Only stores the mode and device here. Controls are filled later in Load, which reassigns
    ''' Device so its setter runs once the lists exist.
    ''' </summary>
    Public Sub New(ByVal editType As EditType, ByRef device As Device)
        InitializeComponent()
        Me.editType = editType
        _device = device
    End Sub
    ''' <summary>
    ''' Created and added to the window buttons in Load. Its Clicked handler opens the help page for
    ''' this form.
    ''' </summary>
    Private WithEvents windowButtonHelp As FW.Forms.Controls.Metro.WindowButtons.HelpButton

    ''' <summary>
    ''' Add mode renames Save to "Add" and selects the name text in Load. cmdSave_Click uses it to
    ''' decide whether the device is appended to Devices.
    ''' </summary>
    Private editType As EditType = EditType.AddEntry

    Public Property ActivePanel() As DeviceEditorPanels
        Get
            Return _activePanel
        End Get
        Set(value As DeviceEditorPanels)
            ' Each of the five cases sets both the link to highlight and the panel to show. Only
            ' General and Network also move focus into a field.
            Dim activePanl As FW.Forms.Controls.Metro.MetroPanel = Nothing
            Select Case value
                Case DeviceEditorPanels.General
                    activeLinkLabel = lnkMenu_General
                    activePanl = panelGeneral
                    ActivateControl(txtGeneral_Name)
                Case DeviceEditorPanels.Network
                    activeLinkLabel = lnkMenu_Network
                    activePanl = panelNetwork
                    ActivateControl(txtNetwork_MacId)
                Case DeviceEditorPanels.Instrumentation
                    activeLinkLabel = lnkMenu_Instrumentation
                    activePanl = panelInstrumentation
                Case DeviceEditorPanels.Events
                    activeLinkLabel = lnkMenu_Events
                    activePanl = panelEvents
                Case DeviceEditorPanels.History
                    activeLinkLabel = lnkMenu_History
                    activePanl = panelHistory
            End Select

            ' The selected link gets accent text on a white background and every other link gets
            ' white text on a transparent one. This keeps the highlight matched to the shown
            ' panel.
            For Each ctrl As Control In graMenu.Controls
                If TypeOf ctrl Is LinkLabel Then
                    With CType(ctrl, LinkLabel)
                        .ActiveLinkColor = If(ctrl Is activeLinkLabel, ActiveTheme.Colors.Accent, Color.White)
                        .LinkColor = If(ctrl Is activeLinkLabel, ActiveTheme.Colors.Accent, Color.White)
                        .BackColor = If(ctrl Is activeLinkLabel, Color.White, Color.Transparent)
                    End With
                End If
            Next

            ' The panels are stacked, so the chosen one is raised first. The menu strip and bottom
            ' bar are raised after it so the panel does not cover them.
            activePanl.BringToFront()
            graMenu.BringToFront()
            graBottom.BringToFront()

            ' Stored on the device so the next Load reopens the same panel.
            Device.Advanced.LastSelectedDeviceEditorPanel = value
            _activePanel = value
        End Set
    End Property
    Private _activePanel As DeviceEditorPanels = DeviceEditorPanels.General

    ''' <summary>
    ''' Assigning a non-null device pushes its values into the controls through SettingsToGui. The
    ''' history list is rebuilt on every assignment.
    ''' </summary>
    Friend Property Device() As Device
        Get
            Return _device
        End Get
        Set(value As Device)
            _device = value
            If _device IsNot Nothing Then
                SettingsToGui()
            End If
            PopulateHistory()
        End Set
    End Property

    Private Sub DeviceEditor_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        graBottom.SetupDefaultButtons()

        windowButtonHelp = New FW.Forms.Controls.Metro.WindowButtons.HelpButton(True) With {.MarginTop = 1, .ToolTip = "Display the online documentation for this window..."}
        WindowButtonsCollection.Buttons.Add(windowButtonHelp)

        cboGeneral_Group.SetCueBanner("Optional...")

        ' In editions without the feature, the cue text explains why the box is empty. Load clears
        ' the box further down.
        txtGeneral_Frontend.SetCueBanner(If(Not Common.Features.GotoFrontend, "Frontend is not available in the Freeware edition...", "Optional..."))
        txtNetwork_BroadcastAddress.SetCueBanner("Default: 255.255.255.255")
        txtNetwork_SecureOn_Password.SetCueBanner(If(Not Common.Features.SecureOn, "Home / Enterprise Edition only...", "Optional..."))
        txtInstrumentation_Username.SetCueBanner("Windows Username")
        txtInstrumentation_Password.SetCueBanner("Windows Password")

        panelGeneral.BackgroundImage = My.Resources.watermark_general_256.SetupMetroImageContrast(0.95F, 0F)
        panelEvents.BackgroundImage = My.Resources.watermark_events_256.SetupMetroImageContrast(0.95F, 0F)
        panelNetwork.BackgroundImage = My.Resources.watermark_network_256.SetupMetroImageContrast(0.95F, 0F)
        panelInstrumentation.BackgroundImage = My.Resources.watermark_instrumentation_256.SetupMetroImageContrast(0.95F, 0F)

        ' These colours are only applied for the Metro toolbar style. The info label is a darkened
        ' copy of the Windows colorization colour.
        If Common.Settings.Main.Gui.ToolbarStyle = ToolbarStyle.Metro Then
            labNetwork_MacId_Info.ForeColor = DesktopWindowManager.ColorizationColor.ChangeColorBrightness(-60)
            ActiveTheme.Apply(tbrNetwork_CommonPorts, ctxGeneral_Frontend)
        End If

        If editType = EditType.AddEntry Then
            cmdSave.Text = "Add"
            Text = "Add Device"
        End If

        ' The combo boxes and port menu are filled before the device is assigned below, so they
        ' already hold their items when the settings are loaded.
        PopulatePortRanges()
        PopulateGroups()
        PopulateEventActions()
        PopulateWakeMethods()

        WindowButtonsBackColorAccented = True
        graMenu.BackColor = ActiveTheme.Colors.Accent
        graBottom.BackColor = ActiveTheme.Colors.Accent

        labGeneral_FrontendInfo.ForeColor = ActiveTheme.Colors.AccentLight

        ' The same list of controls is passed to RemoveFormDragger in FormClosing. Keep both lists
        ' in step when adding a panel.
        AddFormDragger(graMenu, graBottom, panelEvents, panelGeneral, panelHistory, panelInstrumentation, panelNetwork, picNotice, lnkMenu_General, lnkMenu_Network, lnkMenu_Instrumentation, lnkMenu_Events, lnkMenu_History)

        ' Reassigning the field through the property runs SettingsToGui and PopulateHistory now
        ' that the controls exist.
        Device = _device
        activeLinkLabel = lnkMenu_General
        ' Reopens the panel stored on the device, which defaults to General through the field's
        ' initial value.
        ActivePanel = Device.Advanced.LastSelectedDeviceEditorPanel

        txtGeneral_Name.Focus()

        ' Without the feature, a frontend address stored on the device is wiped from the box, even
        ' though SettingsToGui loaded it.
        If Not Common.Features.GotoFrontend Then txtGeneral_Frontend.Clear()

        If editType = EditType.AddEntry Then
            txtGeneral_Name.SelectAll()
            ActivateControl(txtGeneral_Name)
        End If

        ' Click handlers for all injection codes in the ctxGeneral_Frontend context menu...
        For Each item As ToolStripItem In ctxGeneral_Frontend.Items
            ' Only menu items whose text starts with "%" are treated as injection codes. Other
            ' entries, such as separators or labels, get no handler.
            If TypeOf item Is ToolStripMenuItem AndAlso item.Text.StartsWith("%") Then
                AddHandler CType(item, ToolStripMenuItem).Click, AddressOf ctxGeneral_Frontend_Codes_Click
            End If
        Next

        ' Adapter enumeration runs off the UI thread at lower priority. As a background thread it
        ' does not keep the process alive after the form and application exit.
        enumerateNICsThread = New Thread(AddressOf EnumerateNICs) With {.IsBackground = True, .Name = "Enumerate NICs", .Priority = ThreadPriority.BelowNormal}
        enumerateNICsThread.Start()

        ' Set only at the end of Load, after every control above has been filled.
        userFired = True
    End Sub

    Private Sub DeviceEditor_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        SetAccents(True)
    End Sub

    Private Sub DeviceEditor_Deactivate(sender As Object, e As System.EventArgs) Handles Me.Deactivate
        SetAccents(False)
    End Sub

    ''' <summary>
    ''' The focus timer is stopped first so a pending tick cannot focus a control on a closing form.
    ''' The shared reference is cleared so the editor is not reused once closed.
    ''' </summary>
    Private Sub DeviceEditor_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        tmrActivateGeneralName.Enabled = False
        RemoveFormDragger(graMenu, graBottom, panelEvents, panelGeneral, panelHistory, panelInstrumentation, panelNetwork, picNotice, lnkMenu_General, lnkMenu_Network, lnkMenu_Instrumentation, lnkMenu_Events, lnkMenu_History)
        RemovePortRanges()
        Common.Forms.DeviceEditor = Nothing
    End Sub

    Private Sub windowButtonHelp_Clicked(sender As Object, e As FW.Forms.Controls.Metro.WindowButtons.Button.ClickedEventArgs) Handles windowButtonHelp.Clicked
        Help.Show(Help.OnlineDocumentation.FORMS.HELP_EDIT_ENTRY)
    End Sub

    ''' <summary>
    ''' One handler serves all five menu links and maps the sender to its panel.
    ''' </summary>
    Private Sub lnkMenu_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkMenu_General.LinkClicked, lnkMenu_Network.LinkClicked,
                                                                                                        lnkMenu_Events.LinkClicked, lnkMenu_Instrumentation.LinkClicked, lnkMenu_History.LinkClicked
        If (sender Is lnkMenu_General) Then
            ActivePanel = DeviceEditorPanels.General

        ElseIf (sender Is lnkMenu_Network) Then
            ActivePanel = DeviceEditorPanels.Network

        ElseIf (sender Is lnkMenu_Instrumentation) Then
            ActivePanel = DeviceEditorPanels.Instrumentation

        ElseIf (sender Is lnkMenu_Events) Then
            ActivePanel = DeviceEditorPanels.Events

        ElseIf (sender Is lnkMenu_History) Then
            ActivePanel = DeviceEditorPanels.History

        End If
    End Sub

    Private Sub lnkGeneral_Frontend_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkGeneral_Frontend.LinkClicked
        ' The address is launched as typed, through a copy of the device, before it is saved.
        Dim typed As Device = _device.Duplicate()
        typed.General.Frontend = txtGeneral_Frontend.Text
        ' Checked after the copy is built, so an empty box shows the empty-frontend message
        ' instead of attempting a launch.
        If txtGeneral_Frontend.Text.IsEmpty(True) Then
            Messages.DeviceEditor.FrontendIsEmpty()
        ElseIf Not Frontend.Launch(typed) Then
            Startup.App.Message("There was an error attempting to launch the system's default web-browser.", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error, "\t\", "|")
        End If
    End Sub

    Private Sub txtGeneral_Frontend_TextChanged(sender As Object, e As EventArgs) Handles txtGeneral_Frontend.TextChanged
        ' The preview injects codes against the stored device, not against values still being
        ' edited in other fields.
        labGeneral_Frontend_Injected.Text = Devices.InjectCodes(_device, txtGeneral_Frontend.Text)
    End Sub

    Private Sub cmdGeneral_Frontend_Click(sender As Object, e As EventArgs) Handles cmdGeneral_Frontend.Click
        ' Opens the code menu just below the button, offset by the button's height.
        ctxGeneral_Frontend.Show(cmdGeneral_Frontend, New Point(1, cmdGeneral_Frontend.Height), ToolStripDropDownDirection.BelowRight)
    End Sub

    ''' <summary>
    ''' Attached in PopulatePortRanges. Each item carries its port number as its shortcut text, for
    ''' example "7", which sets the port box to 7.
    ''' </summary>
    Private Sub tbrNetwork_Port_Click(sender As Object, e As EventArgs)
        With CType(sender, ToolStripMenuItem)
            If Not .ShortcutKeyDisplayString.IsEmpty(True) Then numNetwork_Port.Value = CInt(.ShortcutKeyDisplayString)
        End With
    End Sub

    Private Sub txtNetwork_Ip_TextChanged(sender As Object, e As EventArgs) Handles txtNetwork_Ip.TextChanged
        ' Broadcast sending can only be toggled once an IP address has been typed.
        chkNetwork_SendWakeViaBroadcast.Enabled = txtNetwork_Ip.TextLength > 0
    End Sub

    Private Sub cboNetwork_WakeMethod_SelectedItemChanged(sender As Object, e As FW.Forms.Controls.ComboBoxEx.SelectedItemChangedEventArgs) Handles cboNetwork_WakeMethod.SelectedItemChanged
        ' Reads the enum stored as the selected item's Data. The Samba path label, box and login
        ' button are enabled only for NetworkAccess. Choosing "Wake Packet (default)" disables all
        ' three.
        Me.labNetwork_WakeMethod_Samba_Path.Enabled = CType(CType(e.NewItem, FW.Forms.Controls.ComboBoxEx.ComboBoxExBaseItem).Data, WakeMethods) = WakeMethods.NetworkAccess
        Me.txtNetwork_WakeMethod_Samba_Path.Enabled = Me.labNetwork_WakeMethod_Samba_Path.Enabled
        Me.cmdNetwork_WakeMethod_SambaLoginDetails.Enabled = Me.labNetwork_WakeMethod_Samba_Path.Enabled
    End Sub

    Private Sub cmdNetwork_WakeMethod_SambaLoginDetails_Click(sender As Object, e As EventArgs) Handles cmdNetwork_WakeMethod_SambaLoginDetails.Click
        ' The dialog receives the live device, and the Using block disposes it once it closes.
        Using win As New SambaNetworkCredentials(Me.Device)
            win.ShowDialog(Me)
        End Using
    End Sub

    Private Sub chkNetwork_AutoPing_CheckedChanged(sender As Object, e As EventArgs) Handles chkNetwork_AutoPing.CheckedChanged
        chkNetwork_AutoPing_ShowNotification.Enabled = chkNetwork_AutoPing.Checked
    End Sub

    Private Sub chkInstrumentation_Show_CheckedChanged(sender As Object, e As EventArgs) Handles chkInstrumentation_Show.CheckedChanged
        ' The sub-options require both the licensed feature and the Show box, so a freeware
        ' edition keeps them disabled even when checked.
        Dim showEnabled As Boolean = Common.Features.Instrumentation AndAlso chkInstrumentation_Show.Checked
        chkInstrumentation_Show_Uptime.Enabled = showEnabled
        chkInstrumentation_Show_CpuFreq.Enabled = showEnabled
        chkInstrumentation_Show_CpuUsage.Enabled = showEnabled
        chkInstrumentation_Show_Processes.Enabled = showEnabled

        chkInstrumentation_Show_ReadIO.Enabled = showEnabled
        chkInstrumentation_Show_WriteIO.Enabled = showEnabled

        chkInstrumentation_Show_NetworkIn.Enabled = showEnabled
        chkInstrumentation_Show_NetworkOut.Enabled = showEnabled
        Me.labInstrumentation_NetworkInterface.Enabled = showEnabled
        Me.cboInstrumentation_NetworkInterface.Enabled = showEnabled
        Me.cmdInstrumentation_NetworkInterface.Enabled = showEnabled

        Me.MetroLabel4.Enabled = showEnabled
    End Sub

    Private Sub cmdInstrumentation_NetworkInterface_Click(sender As Object, e As EventArgs) Handles cmdInstrumentation_NetworkInterface.Click
        ' The prompt is prefilled with the current adapter name. A blank result leaves everything
        ' unchanged.
        Dim newName As String = FW.Forms.Controls.Input.ShowDialog("Network Adapter", "Enter the name of the Network Adapter on the remote machine to use for gathering statistics from.", Me.Device.Instrumentation.NicName)
        If Not newName.IsEmpty(True) Then
            ' The name is written to the device at once, not on save. It is added to the combo
            ' only if missing, so repeated entries do not duplicate.
            Me.Device.Instrumentation.NicName = newName
            If Not Me.cboInstrumentation_NetworkInterface.ContainsItem(newName) Then Me.cboInstrumentation_NetworkInterface.Items.Add(newName)
            Me.cboInstrumentation_NetworkInterface.SelectItemByText(newName, "")
        End If
    End Sub

    Private Sub lvwHistory_Items_DoubleClick(sender As Object, e As MouseEventArgs) Handles lvwHistory_Items.DoubleClick
        ' Nothing happens without a selection. The message joins the time column and the text
        ' subitem with a tab.
        If lvwHistory_Items.SelectedItems.Count = 0 Then Return
        Startup.App.Message(String.Format("{0}|{1}{2}", lvwHistory_Items.SelectedItems(0).Text, vbTab, lvwHistory_Items.SelectedItems(0).SubItems(1).Text), "History Item", MessageBoxButtons.OK, MessageBoxIcon.Information, "\t\", "|")
    End Sub

    Private Sub cmdHistory_Save_Click(sender As Object, e As EventArgs) Handles cmdHistory_Save.Click
        ' An empty log view stops here with a notice and no save dialog.
        Dim logView As String = GetCurrentLogView()
        If logView.IsEmpty(True) Then
            Startup.App.Message("No log items to copy.", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, "\t\", "|")
            Exit Sub
        End If

        dlgSave.Title = "Save current log..."
        dlgSave.Filter = "Text (*.txt)|*.txt|All Files (*.*)|*.*"
        ' A default name is set only while the dialog has none, so later saves reuse the last
        ' chosen path. Month and day are not zero-padded, so the third day of March gives "-3-3".
        If dlgSave.FileName.IsEmpty(True) Then dlgSave.FileName = String.Format("WoLEX Log ({0}-{1}-{2}).txt", DateTime.Now.Year, DateTime.Now.Month, DateTime.Now.Day)
        If dlgSave.ShowDialog(Me) <> DialogResult.OK Then Exit Sub

        ' ToFile returns a tuple whose first item reports success.
        Dim result = logView.ToFile(dlgSave.FileName)
        If result.Item1 Then
            Messages.IO.DeviceHistory_SavedToFileSuccessfully()
        Else
            Messages.IO.DeviceHistory_SavedToFileFailed()
        End If

    End Sub

    Private Sub cmdHistory_CopyToClipboard_Click(sender As Object, e As EventArgs) Handles cmdHistory_CopyToClipboard.Click
        Dim logView As String = GetCurrentLogView()
        If logView.IsEmpty(True) Then
            Startup.App.Message("No log items to copy.", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, "\t\", "|")
            Exit Sub
        End If
        ' The same empty check and tuple success flag as the save handler.
        Dim result = logView.ToClipboard(4)
        If result.Item1 Then
            Messages.Clipboard.DeviceHistory_CopiedToClipboardSuccessfully()
        Else
            Messages.Clipboard.DeviceHistory_CopyToClipboardFailed()
        End If

    End Sub

    Private Sub cmdHistory_Clear_Click(sender As Object, e As EventArgs) Handles cmdHistory_Clear.Click
        ' Clears only the list view, not Device.History. The three buttons are disabled, as
        ' PopulateHistory does for an empty list.
        lvwHistory_Items.Items.Clear()
        cmdHistory_Save.Enabled = False
        cmdHistory_CopyToClipboard.Enabled = False
        cmdHistory_Clear.Enabled = False
    End Sub

    Private Sub ctxGeneral_Frontend_Codes_Click(sender As Object, e As EventArgs)
        ' Replaces the selected text, or inserts at the caret, with the clicked code such as a
        ' "%"-prefixed name.
        txtGeneral_Frontend.SelectedText = CType(sender, ToolStripMenuItem).Text
    End Sub

    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
        ' An empty name aborts the save and switches to the General panel, whose setter focuses
        ' the name box.
        If txtGeneral_Name.Text.IsEmpty(True) Then
            Startup.App.Message("Please enter a name for this entry.", "No Name Specified", MessageBoxButtons.OK, MessageBoxIcon.Information, "\t\", "|")
            ActivePanel = DeviceEditorPanels.General
            Exit Sub
        End If

        ' Controls are copied back before the device is marked checked, so the checked flag is not
        ' overwritten by the GUI values.
        GuiToSettings()
        Device.General.IsChecked = True ' Auto-check the device that we just saved as "in-use".

        ' Only add the device to the collection if we are in "add mode".
        If editType = EditType.AddEntry Then Devices.Add(Device)

        ' Close raises FormClosing, which runs the cleanup for both Save and Cancel.
        DialogResult = DialogResult.OK
        Close()
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        DialogResult = DialogResult.Cancel
        Close()
    End Sub

    Private Sub tmrActivateGeneralName_Tick(sender As Object, e As EventArgs) Handles tmrActivateGeneralName.Tick
        ' One-shot: the timer disables itself before focusing the stored control, so it fires once
        ' per start.
        tmrActivateGeneralName.Enabled = False
        activateControl_control.Focus()
    End Sub

    Private Sub labDocumentation_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles labDocumentation.LinkClicked
        Help.Show(Help.OnlineDocumentation.FORMS.HELP_EDIT_ENTRY)
    End Sub

    Private Sub labDocumentation_Click(sender As Object, e As EventArgs) Handles labDocumentation.Click
        Help.Show(Help.OnlineDocumentation.FORMS.HELP_EDIT_ENTRY)
    End Sub

    ''' <summary>
    ''' Both free-edition notices, on the Instrumentation and Events panels, open the purchase page.
    ''' </summary>
    Private Sub lnkNotInFreeEdition_ClickForUpgradeInfo_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkInstrumentation_NotInFreeEdition_ClickForUpgradeInfo.LinkClicked, lnkEvents_NotInFreeEdition_ClickForUpgradeInfo.LinkClicked
        Help.Show(Help.OnlineDocumentation.DOMAIN_PRODUCT_PURCHASE)
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Calls the reboot immediately on the device's instrumentation settings, without asking
        ' for confirmation and without saving.
        Me.Device.Instrumentation.RebootDevice()
    End Sub

#Region "PopulateShit"
    ''' <summary>
    ''' Runs on the background thread started in Load. Only adapters whose status is Up go to
    ''' enabledNICs; every other status, such as Down or Dormant, goes to disabledNICs.
    ''' </summary>
    Private Sub EnumerateNICs()
        Dim interfaces() As NetworkInterface = NetworkInterface.GetAllNetworkInterfaces
        For Each nic As NetworkInterface In interfaces
            If nic.OperationalStatus = OperationalStatus.Up Then
                enabledNICs.Add(nic)
            Else
                disabledNICs.Add(nic)
            End If
        Next
        PopulateInstrumentationNICs()
    End Sub

    Private Sub PopulateGroups()
        ' Group names come from the main form's address book headers, and duplicates are skipped.
        For Each grp As ListViewGroup In Common.Forms.Main.lvwAddressBook.Groups
            If Not cboGeneral_Group.Items.Contains(grp.Header) Then cboGeneral_Group.Items.Add(grp.Header)
        Next
    End Sub

    Private Sub PopulateEventActions()
        PopulateSpecificEventAction(cboEvents_OnlineEvent)
        PopulateSpecificEventAction(cboEvents_OfflineEvent)
        PopulateSpecificEventAction(cboEvents_ErrorEvent)
    End Sub

    ''' <summary>
    ''' Item order: "do nothing" first, then a separator, the four built-in actions, and user
    ''' actions under a second separator only when any exist. Index 0 is selected, so the default is
    ''' no action.
    ''' </summary>
    Private Sub PopulateSpecificEventAction(ByVal eventComboBox As FW.Forms.Controls.ComboBoxEx)
        With eventComboBox
            .BeginUpdate()
            .Items.Add(ActionType.None, "- do nothing -", .TransparentImage)
            .Items.Add(New FW.Forms.Controls.ComboBoxEx.ComboBoxExItemSeparator("Built-in Actions"))
            .Items.Add(ActionType.WakeUp, "Wake-Up", .TransparentImage)
            .Items.Add(ActionType.LogOff, "Log-Off", .TransparentImage)
            .Items.Add(ActionType.Restart, "Restart", .TransparentImage)
            .Items.Add(ActionType.Shutdown, "Shutdown", .TransparentImage)
            If Actions.Custom.Count > 0 Then
                .Items.Add(New FW.Forms.Controls.ComboBoxEx.ComboBoxExItemSeparator("User Actions", My.Resources.gear))
                For Each cust As CustomAction In Actions.Custom
                    .Items.Add(cust, cust.Name, .TransparentImage)
                Next
            End If
            .EndUpdate()
            .SelectedIndex = 0
        End With
    End Sub

    Private Sub PopulateWakeMethods()
        With Me.cboNetwork_WakeMethod
            .BeginUpdate()
            ' The list is cleared first, so calling this again does not duplicate the two methods.
            .Items.Clear()
            .Items.Add(WakeMethods.MagicPacket, "Wake Packet (default)")
            .Items.Add(WakeMethods.NetworkAccess, "SAMBA Network Access")
            .EndUpdate()
        End With
    End Sub

    Private Sub PopulateHistory()
        lvwHistory_Items.BeginUpdate()
        lvwHistory_Items.Items.Clear()
        ' Iterates the device's history under a lock on the item collection, so other code locking
        ' the same collection cannot change it mid-loop.
        SyncLock Device.History.Items
            For Each histItm As HistoryItem In Device.History.Items
                Dim lvwItem As New ListViewItem(histItm.Time.ToString) With {.ImageKey = histItm.Severity.ToString, .Tag = histItm}
                lvwItem.SubItems.Add(histItm.Text)
                lvwHistory_Items.Items.Add(lvwItem)
            Next
        End SyncLock
        lvwHistory_Items.EndUpdate()
        ' Save, copy and clear are enabled together, and only when at least one history row was
        ' added.
        cmdHistory_Clear.Enabled = lvwHistory_Items.Items.Count > 0
        cmdHistory_CopyToClipboard.Enabled = cmdHistory_Clear.Enabled
        cmdHistory_Save.Enabled = cmdHistory_Clear.Enabled
    End Sub

    Private Sub PopulatePortRanges()
        ' Each default port pair becomes a menu item: its key as the text and its number as the
        ' shortcut text. Clicking the item copies that number into the port box.
        For Each item As KeyValuePair(Of String, Integer) In FW.Network.MagicPacket.Device.DefaultPorts
            Dim menuItem As New ToolStripMenuItem(item.Key) With {.ShortcutKeyDisplayString = item.Value.ToString}
            AddHandler menuItem.Click, AddressOf tbrNetwork_Port_Click
            tbrNetwork_CommonPorts_Ports.DropDownItems.Add(menuItem)
        Next
    End Sub
#End Region

End Class
End Namespace
