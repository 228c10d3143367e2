' Moves a device's settings between a Device object and the editor's controls, and supplies
' helpers for the notice bar, accent colours, deferred focus, the common-ports menu handlers, the
' network-interface list and a text export of the history list. SettingsToGui copies the device
' into the controls and GuiToSettings writes them back, so the two must stay symmetrical. For
' example, the NIC combo is matched on the adapter's Description when filled, and Description is
' what is saved. Flags in Common.Features gate several sections in both directions: a disabled
' feature blanks or disables controls on load and resets the matching device fields on save.
' PopulateInstrumentationNICs can be called off the UI thread and reads the form's enabledNICs and
' disabledNICs fields.
Imports System
Imports FW
Imports FW.ExtensionMethods
Imports FW.Forms
Imports FW.Forms.Controls
Imports WakeOnLanEX.Common
Imports WakeOnLanEX.Core
Imports WakeOnLanEX.Enumerations
Imports WakeOnLanEX.Types
Imports WakeOnLanEX.Types.DeviceClasses
Imports WakeOnLanEX.Types.DeviceClasses.History
Imports System.Linq
Imports System.Text
Imports System.Threading

Namespace Forms
	Partial Class DeviceEditor
		Inherits MetroForm

		''' <summary>Specifies a notice type.</summary>
		<ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)>
		<Xml.Serialization.XmlType("WoLEX.Forms.DeviceEditor.Notices")>
		Public Enum Notices
			''' <summary>No notice should be displayed.</summary>
			None
			''' <summary>Informs the user that any modifications made to the device will be lost at the next web-based synchronisation.</summary>
			ModificationsLostOnNextSync
			''' <summary>Informs the user that the address book is read-only and that modifications are not possible.</summary>
			IsReadOnly
		End Enum

		''' <summary>
		''' Populates lists.
		''' </summary>
		Private Sub PopulateInstrumentationNICs()
			' When called from another thread, the call is queued onto the UI thread with
			' BeginInvoke and this invocation returns at once, before the list is filled; the
			' queued call then takes the Else branch.
			If Me.InvokeRequired Then
				Dim d As New PopulateInstrumentationNICsDelegate(AddressOf PopulateInstrumentationNICs)
				Me.BeginInvoke(d)
			Else
				' Item to select once the list is built; Nothing leaves the combo's selection
				' untouched.
				Dim selectItem As ComboBoxEx.ComboBoxExItem = Nothing

				Me.cboInstrumentation_NetworkInterface.BeginUpdate()
				Me.cboInstrumentation_NetworkInterface.Items.Clear()

				Me.cboInstrumentation_NetworkInterface.Items.Add(New ComboBoxEx.ComboBoxExItemSeparator("Enabled", My.Resources.plug_lan))

				For Each iNic As Net.NetworkInformation.NetworkInterface In Me.enabledNICs
					Dim cbi As New ComboBoxEx.ComboBoxExItem(iNic.Name & ": " & iNic.Description,
													ComboBoxEx.GetTransparentImageBySize(16, 16),
													iNic)
					' An enabled adapter is chosen when its Description equals the stored NicName,
					' the same property GuiToSettings saves; adapters in the Disabled section are
					' never preselected.
					If Me._device.Instrumentation.NicName.IsNotEmpty AndAlso Me._device.Instrumentation.NicName = iNic.Description Then selectItem = cbi

					Me.cboInstrumentation_NetworkInterface.Items.Add(cbi)
				Next

				Me.cboInstrumentation_NetworkInterface.Items.Add(New ComboBoxEx.ComboBoxExItemSeparator("Disabled", My.Resources.plug_lan_error))

				For Each iNic As Net.NetworkInformation.NetworkInterface In Me.disabledNICs
					Dim cbi As New ComboBoxEx.ComboBoxExItem(iNic.Name & ": " & iNic.Description,
													ComboBoxEx.GetTransparentImageBySize(16, 16),
													iNic)

					Me.cboInstrumentation_NetworkInterface.Items.Add(cbi)
				Next

				Me.cboInstrumentation_NetworkInterface.Items.Add(New ComboBoxEx.ComboBoxExItemSeparator("Custom", My.Resources.plug_lan_edit))

				' A stored name that ContainsItem does not find, such as a typed custom name, is
				' appended as a plain string under the Custom separator and selected, overriding
				' any match made above.
				If Not cboInstrumentation_NetworkInterface.ContainsItem(Me.Device.Instrumentation.NicName) Then
					Me.cboInstrumentation_NetworkInterface.Items.Add(Me.Device.Instrumentation.NicName)
					selectItem = Me.cboInstrumentation_NetworkInterface.GetLastItem
				End If

				Me.cboInstrumentation_NetworkInterface.EndUpdate()

				If selectItem IsNot Nothing Then Me.cboInstrumentation_NetworkInterface.SelectedItem = selectItem
			End If
		End Sub

		''' <summary>
		''' Removes port ranges from the common ports dropdown menu of the <see cref="DeviceEditor"/>.
		''' </summary>
		Private Sub RemovePortRanges()
			' Only the Click handlers are detached and DropDownItems itself is not modified, which
			' keeps the For Each enumeration valid; separators and other non-menu items are
			' skipped by the type test.
			For Each mi As ToolStripItem In Me.tbrNetwork_CommonPorts_Ports.DropDownItems
				If TypeOf mi Is ToolStripMenuItem Then RemoveHandler DirectCast(mi, ToolStripMenuItem).Click, AddressOf tbrNetwork_Port_Click
			Next
		End Sub

		''' <summary>
		''' Returns the currently displayed log History items.
		''' </summary>
		Private Function GetCurrentLogView() As String
			Dim txtLen As Integer
			' Width of the time column: the length of the current date in the default format plus
			' a three-space gap, e.g. a 19-character date gives 22.
			Dim timeLen As Integer = Date.Now.ToString.Length + 3

			' First pass only finds the longest history text so the separator can span the widest
			' row; every ListViewItem's Tag must hold a HistoryItem or DirectCast throws.
			For Each lvi As ListViewItem In Me.lvwHistory_Items.Items
				Dim li As HistoryItem = DirectCast(lvi.Tag, HistoryItem)
				If txtLen < li.Text.Length Then txtLen = li.Text.Length
			Next

			Dim sb As New StringBuilder
			' "Severity" plus six spaces is 14 characters, matching each row's severity padded
			' left to 11 plus the three-space gap, so the Text heading lines up with the text
			' column.
			sb.AppendLine($"{"Time".PadRight(timeLen)}Severity      Text")
			' Separator length is time width plus 20 plus the longest text, e.g. 22 + 20 + 30 = 72
			' characters; with no items it is just timeLen + 20.
			sb.AppendLine("=".Repeat(timeLen + 20 + txtLen))

			For Each lvi As ListViewItem In Me.lvwHistory_Items.Items
				Dim li As HistoryItem = DirectCast(lvi.Tag, HistoryItem)
				sb.Append(li.Time.ToString().PadRight(timeLen))
				sb.Append(li.Severity.ToString.PadLeft(11))
				sb.Append("   ")
				sb.AppendLine(li.Text)
			Next

			Return sb.ToString
		End Function

		''' <summary>
		''' Sets a new notice. Specify <see cref="Notices.None"/> to remove the notice from the GUI.
		''' </summary>
		Private Sub SetNotice(type As Notices)
			' Notices.None matches no case, so the previous image and text stay assigned and are
			' only hidden by the lines below.
			Select Case type
				Case Notices.ModificationsLostOnNextSync
					Me.picNotice.Image = My.Resources.sign_warning16
					Me.labNotice.Text = "Any modifications made will be lost at the next synchronisation!"
				Case Notices.IsReadOnly
					Me.picNotice.Image = My.Resources.lock
					Me.labNotice.Text = "The address book is set to read-only; modifications are not possible"
			End Select

			Me.picNotice.Visible = type <> Notices.None
			Me.labNotice.Visible = type <> Notices.None
		End Sub
		''' <summary>
		''' Sets accents.
		''' </summary>
		Private Sub SetAccents(active As Boolean)
			' Nothing is restyled unless the Metro toolbar style is selected; the active state
			' uses the theme accent colours, the inactive state falls back to ControlLightLight
			' and silver.
			If Common.Settings.Main.Gui.ToolbarStyle = ToolbarStyle.Metro Then
				Me.graMenu.StartColor = If(active, MetroBackend.ActiveTheme.Colors.Accent, MetroBackend.ActiveTheme.Colors.ControlLightLight)
				Me.graMenu.BackColor = If(active, MetroBackend.ActiveTheme.Colors.Accent, MetroBackend.ActiveTheme.Colors.ControlLightLight)
				Me.graBottom.BackColor = If(active, MetroBackend.ActiveTheme.Colors.AccentLight, MetroBackend.ActiveTheme.Colors.ControlLightLight)
				Me.labNetwork_MacId_Info.ForeColor = If(active, DesktopWindowManager.ColorizationColor.ChangeColorBrightness(-20), Color.Silver)

				' Must follow the graMenu assignment above, because the window buttons copy the
				' colour the menu strip has just been given.
				Me.WindowButtonsBackColor = Me.graMenu.BackColor

				' Only the inactive state restyles the link labels in graMenu: the current
				' activeLinkLabel gets a white background with accent link colours, every other
				' link label white text on a transparent background. Becoming active again does
				' not reset them here.
				If active = False Then
					For Each c As Control In Me.graMenu.Controls
						If TypeOf c Is LinkLabel Then
							Dim l As LinkLabel = DirectCast(c, LinkLabel)

							l.ActiveLinkColor = If(l Is Me.activeLinkLabel, MetroBackend.ActiveTheme.Colors.Accent, Color.White)
							l.LinkColor = If(l Is Me.activeLinkLabel, MetroBackend.ActiveTheme.Colors.ControlLightLight, Color.White)
							l.BackColor = If(l Is Me.activeLinkLabel, Color.White, Color.Transparent)
						End If
					Next
				End If
			End If
		End Sub
		''' <summary>
		''' Sets the focus onto the GUI control.
		''' </summary>
		Private Sub ActivateControl(ctrl As Control)
			' No focus call happens here; the target is only stored and tmrActivateGeneralName is
			' started, so any focus change occurs later, outside this method.
			Me.activateControl_control = ctrl
			Me.tmrActivateGeneralName.Enabled = True
		End Sub

		''' <summary>Delegate for <see cref="PopulateInstrumentationNICs"/>.</summary>
		Private Delegate Sub PopulateInstrumentationNICsDelegate()

		''' <summary>
		''' Fills the <see langword="GUI"/> with values from the current <see cref="Device"/>.
		''' </summary>
		Private Sub SettingsToGui()
			' With no device loaded the controls are left as they are.
			If Me.Device IsNot Nothing Then
				' Read-only takes priority over the remote-sync warning; neither branch sets
				' Notices.None, so a notice shown earlier stays until SetNotice is called again.
				If Me.Device.Parent.IsReadOnly Then
					Me.SetNotice(Notices.IsReadOnly)
				Else
					If Me.Device.Parent.Source = AddressBook.Sources.RemoteHttp Then Me.SetNotice(Notices.ModificationsLostOnNextSync)
				End If

				' General
				Me.txtGeneral_Name.Text = Me.Device.General.Name
				Me.txtGeneral_Notes.Text = Me.Device.General.Notes
				Me.cboGeneral_Group.Text = Me.Device.General.Group

				' With the GotoFrontend feature off the field is shown empty, and GuiToSettings
				' likewise saves an empty frontend.
				Me.txtGeneral_Frontend.Text = If(Common.Features.GotoFrontend, Me.Device.General.Frontend, "")

				Me.chkGeneral_PreselectDevice.Checked = Me.Device.General.IsPreselected

				' Network
				Me.txtNetwork_Ip.Text = Me.Device.Network.IP
				Me.numNetwork_Port.Value = Me.Device.Network.Port
				Me.txtNetwork_MacId.Text = Device.Network.MacID
				Me.txtNetwork_BroadcastAddress.Text = Me.Device.Network.BroadcastAddress

				' Wake methods are matched by the enum value stored as item data; GuiToSettings
				' reads it back from the selected item's Data.
				Me.cboNetwork_WakeMethod.SelectItemByData(Me.Device.Network.WakeMethod, -1)
				Me.txtNetwork_WakeMethod_Samba_Path.Text = Me.Device.Network.SambaNetworkShare

				Me.chkNetwork_SendWakeViaBroadcast.CheckState = Me.Device.Network.WakeViaBroadcast.ToCheckState

				' The send count collapses into one checkbox: any count above 1 checks it. On save
				' a checked box stores Common.Settings.Main.Advanced.TotalWakeUpSends, so a device
				' with 5 sends saved under a global setting of 3 ends up with 3.
				Me.chkNetwork_SendMultipleWakeUps.Checked = (Me.Device.Network.TotalSends > 1)
				Me.chkNetwork_AutoPing.Checked = Me.Device.Network.AutoPing
				Me.chkNetwork_AutoPing_ShowNotification.Checked = Me.Device.Network.AutoPingShowNotification

				' The SecureOn password is loaded only when that feature is on; otherwise the text
				' box keeps its current content.
				If Common.Features.SecureOn Then
					Me.txtNetwork_SecureOn_Password.Text = Me.Device.Network.SecureOnPassword.ToUnsecureString
				End If

				' Instrumentation
				Me.lnkInstrumentation_NotInFreeEdition_ClickForUpgradeInfo.Visible = Not Common.Features.Instrumentation
				Me.chkInstrumentation_Show.Enabled = Common.Features.Instrumentation

				Me.txtInstrumentation_Username.Text = Me.Device.Network.Username.ToUnsecureString
				Me.txtInstrumentation_Password.Text = Me.Device.Network.Password.ToUnsecureString

				' Instrumentation shows as enabled only when both the feature and the device's own
				' flag are on.
				Me.chkInstrumentation_Show.Checked = Common.Features.Instrumentation AndAlso Me.Device.Instrumentation.Enabled

				Me.chkInstrumentation_Show_Uptime.Checked = Me.Device.Instrumentation.ShowUptime
				Me.chkInstrumentation_Show_CpuFreq.Checked = Me.Device.Instrumentation.ShowCpuFrequency
				Me.chkInstrumentation_Show_CpuUsage.Checked = Me.Device.Instrumentation.ShowCpuUsage
				Me.chkInstrumentation_Show_Processes.Checked = Me.Device.Instrumentation.ShowProcesses
				Me.chkInstrumentation_Show_ReadIO.Checked = Me.Device.Instrumentation.ShowReadIO
				Me.chkInstrumentation_Show_WriteIO.Checked = Me.Device.Instrumentation.ShowWriteIO
				Me.chkInstrumentation_Show_NetworkIn.Checked = Me.Device.Instrumentation.ShowNetIn
				Me.chkInstrumentation_Show_NetworkOut.Checked = Me.Device.Instrumentation.ShowNetOut

				' Events
				Me.lnkEvents_NotInFreeEdition_ClickForUpgradeInfo.Visible = Not Common.Features.Events
				' Every custom action shares ActionType.CustomAction, so such an event is selected
				' by its CustomAction object instead of the enum value. The Else branch also runs
				' whenever the Events feature is off; the combos are then disabled further down.
				If Common.Features.Events AndAlso Me.Device.Events.OnOffline <> ActionType.CustomAction Then
					Me.cboEvents_OfflineEvent.SelectItemByData(Me.Device.Events.OnOffline, 0)
				Else
					Me.cboEvents_OfflineEvent.SelectItemByData(Me.Device.Events.OnOfflineCustomAction, 0)
				End If

				If Common.Features.Events AndAlso Me.Device.Events.OnOnline <> ActionType.CustomAction Then
					Me.cboEvents_OnlineEvent.SelectItemByData(Me.Device.Events.OnOnline, 0)
				Else
					Me.cboEvents_OnlineEvent.SelectItemByData(Me.Device.Events.OnOnlineCustomAction, 0)
				End If

				If Common.Features.Events AndAlso Me.Device.Events.OnError <> ActionType.CustomAction Then
					Me.cboEvents_ErrorEvent.SelectItemByData(Me.Device.Events.OnError, 0)
				Else
					Me.cboEvents_ErrorEvent.SelectItemByData(Me.Device.Events.OnErrorCustomAction, 0)
				End If

				Me.cboEvents_OnlineEvent.Enabled = Common.Features.Events
				Me.cboEvents_OfflineEvent.Enabled = Common.Features.Events
				Me.cboEvents_ErrorEvent.Enabled = Common.Features.Events

				' History
				Me.numHistory_MaximumEntries.Value = Me.Device.History.MaximumItems

			End If
		End Sub

		''' <summary>
		''' Fills the current <see cref="Device"/> with values from the <see langword="GUI"/>.
		''' </summary>
		Private Sub GuiToSettings()
			' Ensure only one device can be preselected
			For Each d As Device In AddressBooks.Active.Entries
				' Clears the flag on every entry of the active address book before this device
				' takes the checkbox value, so leaving the box unchecked means no entry in that
				' book is preselected.
				d.General.IsPreselected = False
			Next

			' General
			Me.Device.General.Name = Me.txtGeneral_Name.Text
			Me.Device.General.Notes = Me.txtGeneral_Notes.Text
			Me.Device.General.Group = Me.cboGeneral_Group.Text

			Me.Device.General.Frontend = If(Common.Features.GotoFrontend, Me.txtGeneral_Frontend.Text, "")

			Me.Device.General.IsPreselected = Me.chkGeneral_PreselectDevice.Checked

			' Network
			Me.Device.Network.IP = Me.txtNetwork_Ip.Text
			Me.Device.Network.Port = Me.numNetwork_Port.Value
			Me.Device.Network.MacID = Me.txtNetwork_MacId.Text
			Me.Device.Network.BroadcastAddress = Me.txtNetwork_BroadcastAddress.Text

			' Requires a wake method to be selected: the selected item is cast to ComboBoxExItem
			' and its Data to the WakeMethods enum, so an empty selection fails here.
			Me.Device.Network.WakeMethod = DirectCast(DirectCast(Me.cboNetwork_WakeMethod.SelectedItem, ComboBoxEx.ComboBoxExItem).Data, WakeOnLanEX.Types.DeviceClasses.Network.WakeMethods)
			Me.Device.Network.SambaNetworkShare = Me.txtNetwork_WakeMethod_Samba_Path.Text

			Me.Device.Network.WakeViaBroadcast = Me.chkNetwork_SendWakeViaBroadcast.ToInheritableBoolean

			' Unchecked always stores a single send; checked takes the global count rather than
			' the device's previous value.
			Me.Device.Network.TotalSends = If(Me.chkNetwork_SendMultipleWakeUps.Checked, Common.Settings.Main.Advanced.TotalWakeUpSends, 1)
			Me.Device.Network.AutoPing = Me.chkNetwork_AutoPing.Checked
			Me.Device.Network.AutoPingShowNotification = Me.chkNetwork_AutoPing_ShowNotification.Checked

			' Each secure string is rebuilt in a fresh instance: a stored one may be Nothing or shared
			' with the device this one was duplicated from.
			Me.Device.Network.SecureOnPassword = New System.Security.SecureString()

			' With SecureOn off the device keeps the empty SecureString created above, so any
			' stored SecureOn password is dropped.
			If Common.Features.SecureOn Then
				For Each c As Char In Me.txtNetwork_SecureOn_Password.Text
					Me.Device.Network.SecureOnPassword.AppendChar(c)
				Next
			End If

			' Credentials are copied character by character into a new instance; an empty text box
			' yields an empty SecureString, not Nothing.
			Me.Device.Network.Username = New System.Security.SecureString()

			For Each c As Char In Me.txtInstrumentation_Username.Text
				Me.Device.Network.Username.AppendChar(c)
			Next

			Me.Device.Network.Password = New System.Security.SecureString()

			For Each c As Char In Me.txtInstrumentation_Password.Text
				Me.Device.Network.Password.AppendChar(c)
			Next

			' Instrumentation
			Me.Device.Instrumentation.Enabled = If(Common.Features.Instrumentation, Me.chkInstrumentation_Show.Checked, False)

			' Each display flag is forced to False when the Instrumentation feature is off,
			' whatever the checkboxes show.
			Me.Device.Instrumentation.ShowUptime = If(Common.Features.Instrumentation, Me.chkInstrumentation_Show_Uptime.Checked, False)
			Me.Device.Instrumentation.ShowCpuFrequency = If(Common.Features.Instrumentation, Me.chkInstrumentation_Show_CpuFreq.Checked, False)
			Me.Device.Instrumentation.ShowCpuUsage = If(Common.Features.Instrumentation, Me.chkInstrumentation_Show_CpuUsage.Checked, False)
			Me.Device.Instrumentation.ShowProcesses = If(Common.Features.Instrumentation, Me.chkInstrumentation_Show_Processes.Checked, False)
			Me.Device.Instrumentation.ShowReadIO = If(Common.Features.Instrumentation, Me.chkInstrumentation_Show_ReadIO.Checked, False)
			Me.Device.Instrumentation.ShowWriteIO = If(Common.Features.Instrumentation, Me.chkInstrumentation_Show_WriteIO.Checked, False)
			Me.Device.Instrumentation.ShowNetIn = If(Common.Features.Instrumentation, Me.chkInstrumentation_Show_NetworkIn.Checked, False)
			Me.Device.Instrumentation.ShowNetOut = If(Common.Features.Instrumentation, Me.chkInstrumentation_Show_NetworkOut.Checked, False)

			' Adapters in the list carry their NetworkInterface as item data and are saved by
			' Description, matching how PopulateInstrumentationNICs preselects them; a custom
			' string item is saved through ToString. With no selection, or the feature off, the
			' name becomes empty.
			If Common.Features.Instrumentation AndAlso Me.cboInstrumentation_NetworkInterface.SelectedItem IsNot Nothing Then
				Me.Device.Instrumentation.NicName = If(Me.cboInstrumentation_NetworkInterface.SelectedItemData IsNot Nothing AndAlso TypeOf Me.cboInstrumentation_NetworkInterface.SelectedItemData Is Net.NetworkInformation.NetworkInterface,
				                                       DirectCast(Me.cboInstrumentation_NetworkInterface.SelectedItemData, Net.NetworkInformation.NetworkInterface).Description,
				                                       Me.cboInstrumentation_NetworkInterface.SelectedItem.ToString)
			Else
				Me.Device.Instrumentation.NicName = ""
			End If

			' Events
			If Not TypeOf Me.cboEvents_OfflineEvent.SelectedItemData Is CustomAction Then
				' A plain action stores its enum and clears both the custom action and its Guid; a
				' CustomAction item stores ActionType.CustomAction together with the object and
				' its Guid. The online and error combos repeat this pattern.
				Me.Device.Events.OnOffline = DirectCast(Me.cboEvents_OfflineEvent.SelectedItemData, ActionType)
				Me.Device.Events.OnOfflineCustomAction = Nothing
				Me.Device.Events.OnOfflineCustomActionGuid = Nothing
			Else
				Me.Device.Events.OnOffline = ActionType.CustomAction
				Me.Device.Events.OnOfflineCustomAction = DirectCast(Me.cboEvents_OfflineEvent.SelectedItemData, CustomAction)
				Me.Device.Events.OnOfflineCustomActionGuid = Me.Device.Events.OnOfflineCustomAction.Guid
			End If
			If Not TypeOf Me.cboEvents_OnlineEvent.SelectedItemData Is CustomAction Then
				Me.Device.Events.OnOnline = DirectCast(Me.cboEvents_OnlineEvent.SelectedItemData, ActionType)
				Me.Device.Events.OnOnlineCustomAction = Nothing
				Me.Device.Events.OnOnlineCustomActionGuid = Nothing
			Else
				Me.Device.Events.OnOnline = ActionType.CustomAction
				Me.Device.Events.OnOnlineCustomAction = DirectCast(Me.cboEvents_OnlineEvent.SelectedItemData, CustomAction)
				Me.Device.Events.OnOnlineCustomActionGuid = Me.Device.Events.OnOnlineCustomAction.Guid
			End If
			If Not TypeOf Me.cboEvents_ErrorEvent.SelectedItemData Is CustomAction Then
				Me.Device.Events.OnError = DirectCast(Me.cboEvents_ErrorEvent.SelectedItemData, ActionType)
				Me.Device.Events.OnErrorCustomAction = Nothing
				Me.Device.Events.OnErrorCustomActionGuid = Nothing
			Else
				Me.Device.Events.OnError = ActionType.CustomAction
				Me.Device.Events.OnErrorCustomAction = DirectCast(Me.cboEvents_ErrorEvent.SelectedItemData, CustomAction)
				Me.Device.Events.OnErrorCustomActionGuid = Me.Device.Events.OnErrorCustomAction.Guid
			End If

			' Runs after the three combos so that, with the Events feature off, whatever they set
			' is overwritten with None and no custom action or Guid remains.
			If Not Common.Features.Events Then
				Me.Device.Events.OnOffline = ActionType.None
				Me.Device.Events.OnOnline = ActionType.None
				Me.Device.Events.OnError = ActionType.None

				Me.Device.Events.OnOfflineCustomAction = Nothing
				Me.Device.Events.OnOnlineCustomAction = Nothing
				Me.Device.Events.OnErrorCustomAction = Nothing

				Me.Device.Events.OnOfflineCustomActionGuid = Nothing
				Me.Device.Events.OnOnlineCustomActionGuid = Nothing
				Me.Device.Events.OnErrorCustomActionGuid = Nothing
			End If

			' History
			Me.Device.History.MaximumItems = Me.numHistory_MaximumEntries.Value
			' Only an empty list view affects the stored items: it clears the device's history,
			' while a non-empty view leaves the items unchanged.
			If Me.lvwHistory_Items.Items.Count = 0 Then
				Me.Device.History.Items.Clear
			End If
		End Sub
	End Class
End Namespace
