' Copies the settings form's control values into the shared main settings object and recolours the
' form for the Metro toolbar style. GuiToSettings reads each checkbox, number box and combo box
' into its matching setting. It changes the Windows startup registration only when that choice
' differs from the stored one. ToggleNotice shows or hides the notice link, replacing its text or
' target only when a non-empty value is given. SetAccents switches labels, panels and menu links
' between active and inactive colours.
Imports FW.ExtensionMethods

Namespace Forms
	Partial Friend Class Settings
		Inherits FW.Forms.MetroForm


		Private Sub GuiToSettings()
			With Common.Settings.Main
				.Startup.StartMinimised = chkStartup_StartMinimised.Checked
				' The comparison must come before the stored value is overwritten below, so the
				' registry is written only on a real change.
				If chkStartup_StartWithWindows.Checked <> .Startup.StartWithWindows Then
					Helpers.Registry.StartWithWindows("WoLEX", Startup.App.Locations.File.Application, "-minimise", chkStartup_StartWithWindows.Checked)
				End If
				.Startup.StartWithWindows = chkStartup_StartWithWindows.Checked
				' There is no interval control, so a checked box stores 7 days and an unchecked
				' one stores 0.
				.Startup.CheckForUpdateIntervalInDays = If(chkStartup_CheckForUpdates.Checked, 7, 0)

				.Gui.ShowCustomActionsMenu = chkInterface_ShowCustomActionsMenu.Checked
				.Gui.ShowMinimiseToSystrayButton = chkInterface_ShowMinimiseToTrayButton.Checked
				.Gui.ShowNotificationWindow = chkInterface_ShowNotificationWindow.Checked
				' NumericUpDown.Value is a Decimal, and CInt rounds it to the nearest integer,
				' with ties going to the even number, so 2.5 becomes 2.
				.Gui.ShowNotificationInterval = CInt(numInterface_ShowNotificationWindowInterval.Value)
				.Gui.AutomaticallyResizeColumns = chkInterface_AutomaticallyResizeColumns.Checked
				.Gui.DoNotRepositionWindow = chkInterface_DoNotRepositionWindow.Checked
				.AddressBooks.ShowReadOnlyIndicator = chkInterface_ShowReadOnlyIndicator.Checked
				.Gui.EnableOverrideAccentColour = chkInterface_OverrideColourAccent.Checked
				.Gui.OverrideAccentColour = swaInterface_OverrideColourAccent.SwatchColor
				' Each combo item carries its enum value in Data, which is cast back to the
				' setting's enum type. Each combo box needs a selected item, or reading Data
				' fails.
				.Gui.AddressBookListDoubleClickAction = DirectCast(DirectCast(cboInterface_DoubleClickAction.SelectedItem, FW.Forms.Controls.ComboBoxEx.ComboBoxExItem).Data, Types.SettingsClasses.Gui.InputActions)
				.Gui.DefaultAction = DirectCast(DirectCast(cboInterface_DefaultAction.SelectedItem, FW.Forms.Controls.ComboBoxEx.ComboBoxExItem).Data, Enumerations.ActionType)
				.Gui.CtrlWAction = DirectCast(DirectCast(cboInterface_CtrlWAction.SelectedItem, FW.Forms.Controls.ComboBoxEx.ComboBoxExItem).Data, Types.SettingsClasses.Gui.CtrlWActions)
				.Gui.IconStyle = DirectCast(DirectCast(cboInterface_IconStyle.SelectedItem, FW.Forms.Controls.ComboBoxEx.ComboBoxExItem).Data, Types.SettingsClasses.Gui.IconStyles)
				.Gui.NotificationPosition = DirectCast(DirectCast(cboInterface_NotificationPosition.SelectedItem, FW.Forms.Controls.ComboBoxEx.ComboBoxExItem).Data, Types.SettingsClasses.Gui.NotificationPositions)
				.Gui.NotificationVisualBackgroundStyle = DirectCast(DirectCast(cboInterface_NotificationBackgroundStyle.SelectedItem, FW.Forms.Controls.ComboBoxEx.ComboBoxExItem).Data, Types.SettingsClasses.Gui.NotificationBackgroundStyle)
				.Gui.NotificationVisualIconStyle = DirectCast(DirectCast(cboInterface_NotificationIconStyle.SelectedItem, FW.Forms.Controls.ComboBoxEx.ComboBoxExItem).Data, Types.SettingsClasses.Gui.NotificationIconStyle)

				.Network.PingAddressBookEntries = chkNetwork_PingAddressBookEntries.Checked
				.Network.PingAddressBookEntriesAtStartup = chkNetwork_PingAddressBookEntriesAtStartup.Checked
				.Network.PingAddressBookEntriesInterval = CInt(numNetwork_PingAddressBookEntriesInterval.Value)
				.Network.PingAddressBookEntriesTimeOut = CInt(numNetwork_PingAddressBookEntriesIntervalTimeOut.Value)
				.Network.PingAddressBookEntriesThreads = CInt(numNetwork_PingAddressBookEntriesThreads.Value)
				.Network.InstrumentationInterval = CInt(numNetwork_InstrumentationInterval.Value)

				' This setting has no control here and is only clamped to the range 250 to
				' 86400000, so a stored 100 becomes 250.
				.Advanced.SafeExitInterval = .Advanced.SafeExitInterval.EnsureBetween(250, 86400000)

				.LicensedFeatures.StaggerWakeUp = chkAdvanced_StaggerWakeUp.Checked
				.LicensedFeatures.StaggerWakeUpInterval = CInt(numAdvanced_StaggerWakeUp.Value)
				.LicensedFeatures.StaggerWakeUpDeviceCount = CInt(numAdvanced_StaggerWakeUp_NumberOfDevices.Value)
				.LicensedFeatures.LogitechLcd = CType(DirectCast(cboProfessional_LogitechLcdStyle.SelectedItem, FW.Forms.Controls.ComboBoxEx.ComboBoxExItem).Data, Enumerations.LogitechLcdStyle)
			End With
		End Sub

		''' <summary>
		''' Passing Nothing or an empty string leaves the previous text or Tag in place, so the link
		''' can be hidden and shown again with the same content. The Tag holds the url.
		''' </summary>
		Private Sub ToggleNotice(visible As Boolean, Optional text As String = Nothing, Optional url As String = Nothing)
			If Not text.IsEmpty(True) Then lnkNotice.Text = text
			If Not url.IsEmpty(True) Then lnkNotice.Tag = url

			lnkNotice.Visible = visible
		End Sub

		Private Sub SetAccents(Optional active As Boolean = True, Optional overrideColor As Color? = Nothing)
			' Nothing is recoloured unless the toolbar style is Metro.
			If Common.Settings.Main.Gui.ToolbarStyle <> Enumerations.ToolbarStyle.Metro Then Return

			' Without an override, the theme accent is used. The override affects only the two
			' advanced labels below, which use it darkened by 70.
			If Not overrideColor.HasValue Then overrideColor = FW.MetroBackend.ActiveTheme.Colors.Accent

			labAdvanced_StaggerWakeUp.ForeColor = If(active, overrideColor.Value.ChangeColorBrightness(-70), SystemColors.ControlDark)
			labAdvanced_LogitechLCD.ForeColor = If(active, overrideColor.Value.ChangeColorBrightness(-70), SystemColors.ControlDark)

			' These backgrounds always use the theme colours, whatever override colour is passed.
			labDocumentation.BackColor = If(active, FW.MetroBackend.ActiveTheme.Colors.Accent, FW.MetroBackend.ActiveTheme.Colors.ControlLightLight)
			graMenu.BackColor = If(active, FW.MetroBackend.ActiveTheme.Colors.Accent, FW.MetroBackend.ActiveTheme.Colors.ControlLightLight)
			graBottom.BackColor = If(active, FW.MetroBackend.ActiveTheme.Colors.AccentLight, FW.MetroBackend.ActiveTheme.Colors.ControlLightLight)

			' Menu links are recoloured in both states: the current link gets a white
			' background, and the others get transparent backgrounds with white text when
			' active or accent text when inactive. The current link's text is accent while
			' active, as the menu sets it.
			Dim otherLinkColor As Color = If(active, Color.White, FW.MetroBackend.ActiveTheme.Colors.Accent)
			For Each ctl As Control In graMenu.Controls
				If TypeOf ctl Is LinkLabel Then
					Dim menuItemLinkLabel As LinkLabel = DirectCast(ctl, LinkLabel)
					' ActiveLinkColor is the colour shown while a link is being clicked. It stays
					' the accent colour for the current link in both states.
					menuItemLinkLabel.ActiveLinkColor = If(menuItemLinkLabel Is activeLinkLabel, FW.MetroBackend.ActiveTheme.Colors.Accent, otherLinkColor)
					menuItemLinkLabel.LinkColor = If(menuItemLinkLabel Is activeLinkLabel, If(active, FW.MetroBackend.ActiveTheme.Colors.Accent, FW.MetroBackend.ActiveTheme.Colors.ControlLightLight), otherLinkColor)
					menuItemLinkLabel.BackColor = If(menuItemLinkLabel Is activeLinkLabel, Color.White, Color.Transparent)
				End If
			Next
		End Sub

	End Class
End Namespace
