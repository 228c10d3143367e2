' Runs the settings window: it switches between the category panels, adapts controls to the
' running edition, and previews a custom accent colour live. On load the form is themed,
' edition-specific controls are enabled, options are populated and saved settings are copied into
' the controls. Only then is the last viewed panel restored through ActivePanel, so the setter
' runs against filled-in controls. The ActivePanel setter is the one place that raises a panel,
' highlights its menu link, shows or hides the edition notice and saves the choice. Closing undoes
' the handler and dragger hookups made on load and clears the shared form reference.
Imports FW.Forms.Controls.PopupContainers.ColorPickerContainer
Imports WakeOnLanEX.Common.Features
Imports WakeOnLanEX.Types.SettingsClasses

Namespace Forms
    Partial Friend Class Settings
        Inherits FW.Forms.MetroForm

        ''' <summary>
        ''' Assigning this property does all the work of switching panels. The getter only returns
        ''' the backing field.
        ''' </summary>
        Private Property ActivePanel As Gui.SettingsPanels
            Get
                Return _activePanel
            End Get
            Set(value As Gui.SettingsPanels)
                Dim newPanel As FW.Forms.Controls.Metro.MetroPanel = Nothing

                ' Each Case picks the menu link to highlight and the panel to raise. Startup and
                ' Interface also move focus to their first checkbox.
                Select Case value
                    Case Gui.SettingsPanels.Startup
                        activeLinkLabel = lnkMenu_Startup
                        newPanel = panelStartup
                        ActivateControl(chkStartup_StartMinimised)
                    Case Gui.SettingsPanels.Interface
                        activeLinkLabel = lnkMenu_Interface
                        newPanel = panelInterface
                        ActivateControl(chkInterface_ShowCustomActionsMenu)
                    Case Gui.SettingsPanels.Network
                        activeLinkLabel = lnkMenu_Network
                        newPanel = panelNetwork
                    Case Gui.SettingsPanels.Advanced
                        activeLinkLabel = lnkMenu_Advanced
                        newPanel = panelAdvanced
                    Case Gui.SettingsPanels.HomeEdition
                        activeLinkLabel = lnkMenu_HomeEdition
                        newPanel = panelHomeEdition

                        ' The Home panel shows the upgrade notice only in Free. The Enterprise
                        ' panel below shows it in Free and Home. For example, under Home the Home
                        ' panel hides the notice, while the Enterprise panel shows "Not available
                        ' in the Home Edition; click for upgrade info".
                        If Edition = Common.Features.Editions.Free Then
                            ToggleNotice(True, String.Format("Not available in the {0} Edition; click for upgrade info", Edition.ToString), Common.Help.OnlineDocumentation.DOMAIN_PRODUCT_PURCHASE)
                        Else
                            ToggleNotice(False)
                        End If
                    Case Gui.SettingsPanels.EnterpriseEdition
                        activeLinkLabel = lnkMenu_EnterpriseEdition
                        newPanel = panelEnterpriseEdition

                        If Edition = Common.Features.Editions.Free OrElse Edition = Common.Features.Editions.Home Then
                            ToggleNotice(True, String.Format("Not available in the {0} Edition; click for upgrade info", Edition.ToString), Common.Help.OnlineDocumentation.DOMAIN_PRODUCT_PURCHASE)
                        Else
                            ToggleNotice(False)
                        End If
                End Select

                ' Every LinkLabel in the menu is restyled on each switch. The one that is
                ' activeLinkLabel by reference gets accent text on white, and all others get white
                ' text on transparent, so the highlight moves with the selection.
                For Each ctrl As Windows.Forms.Control In graMenu.Controls
                    If TypeOf ctrl Is Windows.Forms.LinkLabel Then
                        Dim menuLink As Windows.Forms.LinkLabel = ctrl
                        With menuLink
                            .ActiveLinkColor = If(menuLink Is activeLinkLabel, FW.MetroBackend.ActiveTheme.Colors.Accent, Color.White)
                            .LinkColor = If(menuLink Is activeLinkLabel, FW.MetroBackend.ActiveTheme.Colors.Accent, Color.White)
                            .BackColor = If(menuLink Is activeLinkLabel, Color.White, Color.Transparent)
                        End With
                    End If
                Next ctrl

                ' The panel is raised first, then the menu and bottom bar, so those two stay above
                ' the newly raised panel.
                newPanel.BringToFront()
                graMenu.BringToFront()
                graBottom.BringToFront()

                ' The choice is saved to settings before the backing field is updated.
                ' Settings_Load reads it back to reopen the same panel.
                Common.Settings.Main.Gui.LastSelectedSettingsPanel = value
                _activePanel = value
            End Set
        End Property

        ''' <summary> Prepare the form to be displayed </summary>
        Private Sub Settings_Load(sender As Object, e As EventArgs) Handles MyBase.Load

            'Apply the theme
            graBottom.SetupDefaultButtons()

            ' A bold copy of the button's current font, keeping its family and size.
            cmdSave.Font = New Font(cmdSave.Font, FontStyle.Bold)

            ' The edition decides which controls are usable. Enterprise enables the stagger
            ' wake-up controls and the LCD style box, and wires the stagger handlers. Home enables
            ' only the LCD style box. Free keeps the notice visible and fills its {edition}
            ' placeholder.
            Select Case Edition
                Case Common.Features.Editions.Enterprise
                    'Licenced version
                    lnkNotice.Visible = False

                    chkAdvanced_StaggerWakeUp.Enabled = True
                    numAdvanced_StaggerWakeUp.Enabled = True
                    tbrAdvanced_StaggerWakeUp_Intervals.Enabled = True
                    labAdvanced_StaggerWakeUp_NumberOfDevices.Enabled = True
                    labAdvanced_StaggerWakeUp_NumberOfDevices_Info.Enabled = True
                    numAdvanced_StaggerWakeUp_NumberOfDevices.Enabled = True
                    cboProfessional_LogitechLcdStyle.Enabled = True

                    ' Handlers are added only for Enterprise. Settings_FormClosed removes them
                    ' under the same condition, which keeps adding and removing paired.
                    AddHandlersToStaggerTimes()
                Case Common.Features.Editions.Home
                    'Home version
                    lnkNotice.Visible = False

                    cboProfessional_LogitechLcdStyle.Enabled = True
                Case Common.Features.Editions.Free
                    'Free version
                    lnkNotice.Text = lnkNotice.Text.Replace("{edition}", "Free")
            End Select

            WindowButtonsBackColorAccented = True

            'Set the theme
            graMenu.BackColor = FW.MetroBackend.ActiveTheme.Colors.Accent
            graBottom.BackColor = FW.MetroBackend.ActiveTheme.Colors.Accent
            labDocumentation.BackColor = FW.MetroBackend.ActiveTheme.Colors.Accent
            ' The trackbar is themed directly, since the theme is applied per control.
            FW.MetroBackend.ActiveTheme.Apply(tbrAdvanced_StaggerWakeUp)
            SetAccents()

            'Make the form draggable
            AddFormDragger(graBottom, graMenu, sepInterface_MouseKeyboard, sepInterface_Notification, sepNetwork_Instrumentation, panelStartup, panelInterface, panelNetwork, panelAdvanced, panelHomeEdition, panelEnterpriseEdition)

            'Populate the comboboxes with the options
            PopulateOptions()

            'Load the settings
            SettingsToGui()

            'Show the panel which was last viewed
            ActivePanel = Common.Settings.Main.Gui.LastSelectedSettingsPanel
        End Sub

        ''' <summary> Called when Settings form is activated </summary>
        Private Sub Settings_Activated(sender As Object, e As EventArgs) Handles Me.Activated
            ' Accents are re-applied whenever the window gains focus, pairing with the
            ' SetAccents(False) call in Deactivate.
            SetAccents()
        End Sub

        ''' <summary> Called when Settings form is deactivated </summary>
        Private Sub Settings_Deactivate(sender As Object, e As EventArgs) Handles Me.Deactivate
            SetAccents(False)
        End Sub

        ''' <summary> Called when Settings form is closed </summary>
        Private Sub Settings_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed

            ' Same edition check as in Settings_Load, so handlers are removed only where they were
            ' added.
            If Edition = Common.Features.Editions.Enterprise Then
                'Remove all the handlers
                RemoveHandlersFromStaggerTimes()
            End If

            'Make the form not draggable
            RemoveFormDragger(graBottom, graMenu, sepInterface_MouseKeyboard, sepInterface_Notification, sepNetwork_Instrumentation, panelStartup, panelInterface, panelNetwork, panelAdvanced, panelHomeEdition, panelEnterpriseEdition)

            ' Clears the shared reference in Common.Forms so it no longer points at this closed
            ' form.
            Common.Forms.Settings = Nothing
        End Sub

        ''' <summary> One of the LinkLabels on the menu was clicked </summary>
        Private Sub lnkMenu_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkMenu_HomeEdition.LinkClicked, lnkMenu_Network.LinkClicked, lnkMenu_Advanced.LinkClicked, lnkMenu_Interface.LinkClicked, lnkMenu_Startup.LinkClicked, lnkMenu_EnterpriseEdition.LinkClicked
            ' The four plain panels hide the notice explicitly. The two edition links leave it to
            ' the ActivePanel setter, which decides visibility by edition.
            If sender Is lnkMenu_Startup Then
                ActivePanel = Gui.SettingsPanels.Startup
                ToggleNotice(False)
            ElseIf sender Is lnkMenu_Interface Then
                ActivePanel = Gui.SettingsPanels.Interface
                ToggleNotice(False)
            ElseIf sender Is lnkMenu_Network Then
                ActivePanel = Gui.SettingsPanels.Network
                ToggleNotice(False)
            ElseIf sender Is lnkMenu_Advanced Then
                ActivePanel = Gui.SettingsPanels.Advanced
                ToggleNotice(False)
            ElseIf sender Is lnkMenu_HomeEdition Then
                ActivePanel = Gui.SettingsPanels.HomeEdition
            ElseIf sender Is lnkMenu_EnterpriseEdition Then
                ActivePanel = Gui.SettingsPanels.EnterpriseEdition
            End If
        End Sub

        Private Sub chkInterface_OverrideColourAccent_CheckedChanged(sender As Object, e As EventArgs) Handles chkInterface_OverrideColourAccent.CheckedChanged
            ' The override flag is saved as soon as the box changes. The accent then becomes the
            ' stored override colour when enabled, or the system accent otherwise.
            Common.Settings.Main.Gui.EnableOverrideAccentColour = chkInterface_OverrideColourAccent.Checked

            FW.MetroBackend.ActiveTheme.Colors.Accent = If(Common.Settings.Main.Gui.EnableOverrideAccentColour, Common.Settings.Main.Gui.OverrideAccentColour, FW.MetroBackend.ActiveTheme.Colors.AccentSystem)
            ' The renderers are rebuilt around the theme so tool strips draw with the new accent.
            ' The result is applied to the main form's toolbar and this form's trackbar.
            FW.MetroBackend.ActiveTheme.Renderers = New FW.Themes.BaseTheme.BaseRenderers(FW.MetroBackend.ActiveTheme, New FW.Themes.Renderers.MetroToolStripRender(FW.MetroBackend.ActiveTheme, False))

            FW.MetroBackend.ActiveTheme.Apply(Common.Forms.Main.tbrMain, tbrAdvanced_StaggerWakeUp)
            SetAccents()
        End Sub

        ''' <summary>
        ''' Selecting a swatch commits the colour with the same steps as the checkbox handler, but
        ''' only while the override is checked. Otherwise the pick leaves the theme unchanged.
        ''' </summary>
        Private Sub swaInterface_OverrideColourAccent_ColorSelected(sender As Object, e As ColorSelectedEventArgs) Handles swaInterface_OverrideColourAccent.ColorSelected
            If chkInterface_OverrideColourAccent.Checked Then
                FW.MetroBackend.ActiveTheme.Colors.Accent = e.NewColor
                FW.MetroBackend.ActiveTheme.Renderers = New FW.Themes.BaseTheme.BaseRenderers(FW.MetroBackend.ActiveTheme, New FW.Themes.Renderers.MetroToolStripRender(FW.MetroBackend.ActiveTheme, False))

                FW.MetroBackend.ActiveTheme.Apply(Common.Forms.Main.tbrMain, tbrAdvanced_StaggerWakeUp)
                ' The first optional argument is left at its default, and the new colour is passed
                ' explicitly.
                SetAccents(, e.NewColor)
            End If
        End Sub

        ''' <summary>
        ''' Hovering previews the hovered colour across the theme, the main toolbar and this form,
        ''' again only while the override is checked.
        ''' </summary>
        Private Sub swaInterface_OverrideColourAccent_ColorHover(sender As Object, e As ColorHoverEventArgs) Handles swaInterface_OverrideColourAccent.ColorHover
            If chkInterface_OverrideColourAccent.Checked Then
                FW.MetroBackend.ActiveTheme.Colors.Accent = e.Color
                FW.MetroBackend.ActiveTheme.Renderers = New FW.Themes.BaseTheme.BaseRenderers(FW.MetroBackend.ActiveTheme, New FW.Themes.Renderers.MetroToolStripRender(FW.MetroBackend.ActiveTheme, False))

                FW.MetroBackend.ActiveTheme.Apply(Common.Forms.Main.tbrMain, tbrAdvanced_StaggerWakeUp)
                SetAccents(, e.Color)
            End If
        End Sub

        ''' <summary> Enable/Disable the notification interval option </summary>
        Private Sub chkInterface_ShowNotificationWindow_CheckedChanged(sender As Object, e As EventArgs) Handles chkInterface_ShowNotificationWindow.CheckedChanged
            ' The interval box and its info label both follow the checkbox, so they are disabled
            ' whenever notifications are off.
            numInterface_ShowNotificationWindowInterval.Enabled = chkInterface_ShowNotificationWindow.Checked
            labInterface_ShowNotificationWindow_Info.Enabled = chkInterface_ShowNotificationWindow.Checked
        End Sub
    End Class
End Namespace
