' Code-behind for the settings dialog: combo boxes are filled with items that carry enum values,
' the stored settings are loaded into the controls, and the result is saved or the dialog closed.
' PopulateOptions must run before SettingsToGui, because SettingsToGui selects combo items by
' matching their Data values. SettingsToGui clears userFired while it loads the controls and sets
' it again when it finishes. Save copies the controls back with GuiToSettings, persists the
' settings and applies them. The stagger-interval menu items share one Click handler, which two
' helper routines attach and detach.
Imports FW.ExtensionMethods.ArrayExtensions
Imports FW.Forms
Imports FW.Forms.Controls.ComboBoxEx
Imports FW.Forms.Controls.ComboBoxEx.ComboBoxExBaseItem
Imports WakeOnLanEX.Types.SettingsClasses.Gui

Namespace Forms
Partial Friend Class Settings
    Inherits FW.Forms.MetroForm

#Region "Methods"

    ''' <summary>
    ''' Previews a popup using the current, unsaved combo selections, so the user sees a style
    ''' before saving it. It assumes each of the three combo boxes has a selected item.
    ''' </summary>
    Private Sub lnkInterface_Notification_Preview_Click(sender As Object, e As EventArgs) Handles lnkInterface_Notification_Preview.Click
        ' Two parallel sets of five state icon names, one for the glass look and one for the matt
        ' look.
        Dim closedSatusIcons = {"state_offline", "state_online", "state_unknown", "state_error", "state_fatalerror"}
        Dim closedSatusMattIcons = {"state_matt_offline", "state_matt_online", "state_matt_unknown", "state_matt_error", "state_matt_fatalerror"}

        ' DirectCast works only because PopulateOptions stored values of these exact enum types as
        ' each item's Data.
        Dim selectedPosition As NotificationPositions = DirectCast(CType(cboInterface_NotificationPosition.SelectedItem, ComboBoxExItem).Data, NotificationPositions)
        Dim selectedBackground As NotificationBackgroundStyle = DirectCast(CType(cboInterface_NotificationBackgroundStyle.SelectedItem, ComboBoxExItem).Data, NotificationBackgroundStyle)
        Dim selectedIconStyle As NotificationIconStyle = DirectCast(CType(cboInterface_NotificationIconStyle.SelectedItem, ComboBoxExItem).Data, NotificationIconStyle)
        ' Pick takes one name from the glass set when the icon style is Glass, and from the matt
        ' set otherwise.
        Dim iconBase As String = If(selectedIconStyle = NotificationIconStyle.Glass, closedSatusIcons.Pick, closedSatusMattIcons.Pick)

        Common.Forms.ShowPopup("Preview notification",
                  iconBase,
                  selectedPosition,
                  selectedBackground,
                  selectedIconStyle)
    End Sub

    ''' <summary>
    ''' The interval, timeout and thread-count boxes are usable only while pinging is enabled; the
    ''' at-startup checkbox is left enabled either way.
    ''' </summary>
    Private Sub chkNetwork_PingAddressBookEntries_CheckedChanged(sender As Object, e As EventArgs) Handles chkNetwork_PingAddressBookEntries.CheckedChanged
        numNetwork_PingAddressBookEntriesInterval.Enabled = chkNetwork_PingAddressBookEntries.Checked
        numNetwork_PingAddressBookEntriesIntervalTimeOut.Enabled = chkNetwork_PingAddressBookEntries.Checked
        numNetwork_PingAddressBookEntriesThreads.Enabled = chkNetwork_PingAddressBookEntries.Checked
    End Sub

    ''' <summary>
    ''' This has no Handles clause; AddHandlersToStaggerTimes wires it to each menu item. The item's
    ''' Tag must convert to Decimal, for example a Tag of 30 becomes 30D. NumericUpDown rejects a
    ''' value outside its Minimum and Maximum range.
    ''' </summary>
    Private Sub tbrAdvanced_StaggerWakeUp_Intervals_Click(sender As Object, e As EventArgs)
        numAdvanced_StaggerWakeUp.Value = CType(CType(sender, ToolStripMenuItem).Tag, Decimal)
    End Sub

    Private Sub labDocumentation_Click(sender As Object, e As EventArgs) Handles labDocumentation.Click
        Common.Help.Show(Common.Help.OnlineDocumentation.FORMS.HELP_SETTINGS)
    End Sub

    ''' <summary>
    ''' The link's Tag carries the help topic to open; while Tag is Nothing, a click does nothing.
    ''' </summary>
    Private Sub lnkNotInFreeEdition_ClickForUpgradeInfo_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkNotice.LinkClicked
        If lnkNotice.Tag IsNot Nothing Then Common.Help.Show(CType(lnkNotice.Tag, String))
    End Sub

    ''' <summary>
    ''' The order matters: controls are copied into the settings, the settings are persisted, and
    ''' only then applied, with True passed to Apply. The form closes last, so an exception in an
    ''' earlier step leaves it open.
    ''' </summary>
    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
        Me.GuiToSettings()
        Startup.App.Settings.Save()
        Common.Settings.Apply(True)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Closes without calling GuiToSettings, so values changed in the controls are not copied back.
    ''' </summary>
    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Only ToolStripMenuItem entries get the handler, so separators and other item types are
    ''' skipped. Each call adds another subscription, so a second call without
    ''' RemoveHandlersFromStaggerTimes would run the handler twice per click.
    ''' </summary>
    Private Sub AddHandlersToStaggerTimes()
        For Each tsItem As ToolStripItem In Me.tbrAdvanced_StaggerWakeUp_Intervals.DropDownItems
            If TypeOf tsItem Is ToolStripMenuItem Then
                AddHandler CType(tsItem, ToolStripMenuItem).Click, AddressOf tbrAdvanced_StaggerWakeUp_Intervals_Click
            End If
        Next
    End Sub

    ''' <summary>
    ''' Mirrors AddHandlersToStaggerTimes over the same items; each call removes one subscription
    ''' per menu item.
    ''' </summary>
    Private Sub RemoveHandlersFromStaggerTimes()
        For Each tsItem As ToolStripItem In Me.tbrAdvanced_StaggerWakeUp_Intervals.DropDownItems
            If TypeOf tsItem Is ToolStripMenuItem Then
                RemoveHandler CType(tsItem, ToolStripMenuItem).Click, AddressOf tbrAdvanced_StaggerWakeUp_Intervals_Click
            End If
        Next
    End Sub

    ''' <summary>
    ''' Records the control in activateControl_control before giving it focus.
    ''' </summary>
    Private Sub ActivateControl(ByVal ctrl As Control)
        activateControl_control = ctrl
        ctrl.Focus()
    End Sub


    ''' <summary>
    ''' Each ComboBoxExItem's third argument is its Data, which SettingsToGui and the preview read
    ''' back. The order of the Add calls is the order shown in the list. Calling this more than once
    ''' would add duplicate items.
    ''' </summary>
    Private Sub PopulateOptions()
        With Me.cboInterface_DoubleClickAction
            .BeginUpdate()
            ' Editing actions come first, then a separator, then the power actions.
            .Items.Add(New ComboBoxExItem("Toggle enabled state", Nothing, InputActions.ToggleEnabledState))
            .Items.Add(New ComboBoxExItem("Edit device", Nothing, InputActions.Edit))
            .Items.Add(New ComboBoxExItem("Perform default action", Nothing, InputActions.PerformDefaultAction))
            .Items.Add(New ComboBoxExItemSeparator)
            .Items.Add(New ComboBoxExItem("Wake-Up", My.Resources.alarmclock, InputActions.WakeUp))
            .Items.Add(New ComboBoxExItem("Log-Off", My.Resources._exit, InputActions.LogOff))
            ' Restart has no resource icon, so it uses the image from GetTransparentImage16,
            ' keeping its text in line with the other entries.
            .Items.Add(New ComboBoxExItem("Restart", GetTransparentImage16, InputActions.Restart))
            .Items.Add(New ComboBoxExItem("Shutdown", My.Resources.moon, InputActions.Shutdown))
            .EndUpdate()
        End With

        With Me.cboInterface_DefaultAction
            .BeginUpdate()
            .Items.Add(New ComboBoxExItem("Wake-Up", My.Resources.alarmclock, Enumerations.ActionType.WakeUp))
            .Items.Add(New ComboBoxExItem("Log-Off", My.Resources._exit, Enumerations.ActionType.LogOff))
            .Items.Add(New ComboBoxExItem("Restart", GetTransparentImage16, Enumerations.ActionType.Restart))
            .Items.Add(New ComboBoxExItem("Shutdown", My.Resources.moon, Enumerations.ActionType.Shutdown))
            .Items.Add(New ComboBoxExItemSeparator)
            ' None sits below a separator, after the four power actions.
            .Items.Add(New ComboBoxExItem("None", Nothing, Enumerations.ActionType.None))
            .EndUpdate()
        End With

        With Me.cboInterface_CtrlWAction
            .BeginUpdate()
            .Items.Add(New ComboBoxExItem("Do nothing", Nothing, CtrlWActions.None))
            .Items.Add(New ComboBoxExItem("Minimise to system tray", Nothing, CtrlWActions.MinimiseApplication))
            .Items.Add(New ComboBoxExItem("Exit application", Nothing, CtrlWActions.ExitApplication))
            .EndUpdate()
        End With

        With Me.cboInterface_NotificationPosition
            .BeginUpdate()
            .Items.Add(New ComboBoxExItem("Top-Left", My.Resources.layout_northwest, NotificationPositions.TopLeft))
            .Items.Add(New ComboBoxExItem("Top-Right", My.Resources.layout_northeast, NotificationPositions.TopRight))
            .Items.Add(New ComboBoxExItem("Middle-Centre", My.Resources.layout_center, NotificationPositions.MiddleCentre))
            .Items.Add(New ComboBoxExItem("Bottom-Left", My.Resources.layout_southwest, NotificationPositions.BottomLeft))
            .Items.Add(New ComboBoxExItem("Bottom-Right", My.Resources.layout_southeast, NotificationPositions.BottomRight))
            .EndUpdate()
        End With

        With Me.cboInterface_NotificationBackgroundStyle
            .BeginUpdate()
            .Items.Add(New ComboBoxExItem("Glass", My.Resources.bullet_square_glass_green, NotificationBackgroundStyle.Glass))
            .Items.Add(New ComboBoxExItem("Matt", My.Resources.bullet_square_green, NotificationBackgroundStyle.Matt))
            .Items.Add(New ComboBoxExItem("Flat", My.Resources.bullet_square_flat_green, NotificationBackgroundStyle.Flat))
            .EndUpdate()
        End With

        With Me.cboInterface_NotificationIconStyle
            .BeginUpdate()
            .Items.Add(New ComboBoxExItem("Glass", My.Resources.bullet_ball_glass_green, NotificationIconStyle.Glass))
            .Items.Add(New ComboBoxExItem("Matt", My.Resources.bullet_ball_green, NotificationIconStyle.Matt))
            .EndUpdate()
        End With

        With Me.cboInterface_IconStyle
            .BeginUpdate()
            .Items.Add(New ComboBoxExItem("Circle: Glass", My.Resources.bullet_ball_glass_green, IconStyles.CircleGlass))
            .Items.Add(New ComboBoxExItem("Circle: Matt", My.Resources.bullet_ball_green, IconStyles.CircleMatt))
            .Items.Add(New ComboBoxExItem("Square: Glass", My.Resources.bullet_square_glass_green, IconStyles.SquareGlass))
            .Items.Add(New ComboBoxExItem("Square: Matt", My.Resources.bullet_square_green, IconStyles.SquareMatt))
            .Items.Add(New ComboBoxExItem("Square: Flat", My.Resources.bullet_square_flat_green, IconStyles.SquareFlat))
            .EndUpdate()
        End With

        ' Professional licensed
        Me.cboProfessional_LogitechLcdStyle.Items.Add("None", Nothing, SystemColors.ControlText, Enumerations.LogitechLcdStyle.None)
        ' This overload also takes a text colour. The labels differ from the enum names: Basic
        ' List maps to Custom and Mirror Address Book List maps to ListView.
        Me.cboProfessional_LogitechLcdStyle.Items.Add("Basic List", Nothing, SystemColors.ControlText, Enumerations.LogitechLcdStyle.Custom)
        Me.cboProfessional_LogitechLcdStyle.Items.Add("Mirror Address Book List", Nothing, SystemColors.ControlText, Enumerations.LogitechLcdStyle.ListView)
    End Sub
    ''' <summary>
    ''' Loads every control from Common.Settings.Main. If an assignment throws partway through,
    ''' userFired stays False.
    ''' </summary>
    Private Sub SettingsToGui()
        Me.userFired = False

        ' Startup
        Me.chkStartup_StartMinimised.Checked = Common.Settings.Main.Startup.StartMinimised
        ' Start-with-Windows is read from the registry under the name "WoLEX" rather than from the
        ' settings object.
        Me.chkStartup_StartWithWindows.Checked = Helpers.Registry.DoesStartWithWindows("WoLEX")
        ' The checkbox is derived from the update interval: for example 7 days gives checked and 0
        ' gives unchecked.
        Me.chkStartup_CheckForUpdates.Checked = Common.Settings.Main.Startup.CheckForUpdateIntervalInDays > 0

        ' Interface
        Me.chkInterface_ShowCustomActionsMenu.Checked = Common.Settings.Main.Gui.ShowCustomActionsMenu
        Me.chkInterface_ShowMinimiseToTrayButton.Checked = Common.Settings.Main.Gui.ShowMinimiseToSystrayButton
        Me.chkInterface_ShowNotificationWindow.Checked = Common.Settings.Main.Gui.ShowNotificationWindow
        ' Assigning a NumericUpDown value outside its Minimum and Maximum throws, so a stored
        ' value must fall within the control's range.
        Me.numInterface_ShowNotificationWindowInterval.Value = Common.Settings.Main.Gui.ShowNotificationInterval
        Me.chkInterface_AutomaticallyResizeColumns.Checked = Common.Settings.Main.Gui.AutomaticallyResizeColumns
        Me.chkInterface_DoNotRepositionWindow.Checked = Common.Settings.Main.Gui.DoNotRepositionWindow
        ' This value is read from the AddressBooks settings section, although the checkbox is on
        ' the Interface page.
        Me.chkInterface_ShowReadOnlyIndicator.Checked = Common.Settings.Main.AddressBooks.ShowReadOnlyIndicator

        Me.chkInterface_OverrideColourAccent.Checked = Common.Settings.Main.Gui.EnableOverrideAccentColour
        Me.swaInterface_OverrideColourAccent.SwatchColor = Common.Settings.Main.Gui.OverrideAccentColour

        ' SelectItemByData relies on the Data values that PopulateOptions added, so the stored
        ' enum must match one of those items.
        Me.cboInterface_DoubleClickAction.SelectItemByData(Common.Settings.Main.Gui.AddressBookListDoubleClickAction)
        Me.cboInterface_DefaultAction.SelectItemByData(Common.Settings.Main.Gui.DefaultAction)
        Me.cboInterface_CtrlWAction.SelectItemByData(Common.Settings.Main.Gui.CtrlWAction)
        Me.cboInterface_IconStyle.SelectItemByData(Common.Settings.Main.Gui.IconStyle)

        Me.cboInterface_NotificationPosition.SelectItemByData(Common.Settings.Main.Gui.NotificationPosition)
        Me.cboInterface_NotificationBackgroundStyle.SelectItemByData(Common.Settings.Main.Gui.NotificationVisualBackgroundStyle)
        Me.cboInterface_NotificationIconStyle.SelectItemByData(Common.Settings.Main.Gui.NotificationVisualIconStyle)

        ' Network
        Me.chkNetwork_PingAddressBookEntries.Checked = Common.Settings.Main.Network.PingAddressBookEntries
        Me.chkNetwork_PingAddressBookEntriesAtStartup.Checked = Common.Settings.Main.Network.PingAddressBookEntriesAtStartup
        ' Setting the ping checkbox just before this can raise CheckedChanged, which enables or
        ' disables these three boxes.
        Me.numNetwork_PingAddressBookEntriesInterval.Value = Common.Settings.Main.Network.PingAddressBookEntriesInterval
        Me.numNetwork_PingAddressBookEntriesIntervalTimeOut.Value = Common.Settings.Main.Network.PingAddressBookEntriesTimeOut
        Me.numNetwork_PingAddressBookEntriesThreads.Value = Common.Settings.Main.Network.PingAddressBookEntriesThreads
        Me.numNetwork_InstrumentationInterval.Value = Common.Settings.Main.Network.InstrumentationInterval

        ' Advanced
        Me.prpAdvanced.SelectedObject = Common.Settings.Main.Advanced

        ' Professional licensed
        Me.chkAdvanced_StaggerWakeUp.Checked = Common.Settings.Main.LicensedFeatures.StaggerWakeUp
        ' Stagger settings come from the LicensedFeatures section and are shown on the Advanced
        ' page.
        Me.numAdvanced_StaggerWakeUp.Value = Common.Settings.Main.LicensedFeatures.StaggerWakeUpInterval
        Me.numAdvanced_StaggerWakeUp_NumberOfDevices.Value = Common.Settings.Main.LicensedFeatures.StaggerWakeUpDeviceCount
        Me.cboProfessional_LogitechLcdStyle.SelectItemByData(Common.Settings.Main.LicensedFeatures.LogitechLcd)
        ' userFired is set back to True only after every control has been loaded.
        Me.userFired = True
    End Sub
#End Region

End Class
End Namespace
