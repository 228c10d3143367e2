' Manages the user's custom actions and dispatches the device actions (wake-up, shutdown, restart,
' log-off, custom). The shared Custom list is filled by Load from a JSON file, written back by
' Save, and turned into menu entries by Display, whose click handlers start the chosen program
' once for each checked or selected device. PerformAction is the common entry point for running an
' action over a set of devices: it routes each device to SendWakeUp, ExecuteShutdownCmd or
' PerformCustomAction and writes the outcome to the device's "status" column. PerformEvent feeds
' it when a device's connection state changes, and RemoveCustomAction and GetActionReferenceCount
' keep device event settings in step with the list. Custom stays Nothing until Load or the
' constructor assigns it, so Load has to run before anything iterates it.
Imports System.Xml.Serialization

Imports FW.ExtensionMethods
Imports WakeOnLanEX.Types
Imports WakeOnLanEX.Types.SettingsClasses
Imports WakeOnLanEX.Enumerations

Namespace Core
''' <summary>
''' The XmlType attribute gives the class a fixed name for XML serialization. All working state is
''' shared, so instances carry none of their own.
''' </summary>
<XmlType("WoLEX.Core.Actions")>
Friend Class Actions
    ''' <summary>
    ''' SendWakeUp returns this on success. PerformAction compares the result against it to choose
    ''' between its own "Wake-up sent." text and the returned error text.
    ''' </summary>
    Friend Const ACTION_SUCCESSFUL As String = "OK"

    ''' <summary>
    ''' This is the one list of custom actions for the whole application. Load caps it at
    ''' TotalCustomActions entries.
    ''' </summary>
    Private Shared _custom As List(Of CustomAction)
    ''' <summary>
    ''' Being private, the constructor can't be called from outside. Any instance that is created
    ''' replaces the shared list with a new empty one.
    ''' </summary>
    Private Sub New()
        _custom = New List(Of CustomAction)()
    End Sub

    ''' <summary>
    ''' Returns the shared list itself rather than a copy, so additions or removals made by callers
    ''' are what Save writes and Display shows.
    ''' </summary>
    Friend Shared ReadOnly Property Custom As List(Of CustomAction)
        Get
            Return _custom
        End Get
    End Property

    ''' <summary>
    ''' Reads the JSON file named "CustomActions" and replaces the whole shared list, dropping
    ''' anything held in memory before.
    ''' </summary>
    Friend Shared Sub Load()
        _custom = FW.IO.File.Serializer.LoadJson(Of List(Of CustomAction))(Startup.App.Locations.File.Custom("CustomActions"), FW.IO.File.Serializer.SerializerOptions.None)

        If _custom IsNot Nothing Then
            ' Trims extra entries from the end so only the first TotalCustomActions are kept. For
            ' example, with a limit of 5 and 8 stored actions, RemoveRange(5, 3) keeps entries 0
            ' to 4.
            If Custom.Count > WakeOnLanEX.Common.Features.TotalCustomActions Then
                _custom.RemoveRange(WakeOnLanEX.Common.Features.TotalCustomActions, Custom.Count - WakeOnLanEX.Common.Features.TotalCustomActions)
            End If
        Else
            ' A missing or unreadable file yields Nothing, so an empty list is used instead and
            ' later loops can iterate it.
            _custom = New List(Of CustomAction)()
        End If
    End Sub
    ''' <summary>
    ''' An empty list deletes the file instead of saving "[]", so the next Load finds no file and
    ''' starts with an empty list.
    ''' </summary>
    Friend Shared Sub Save()
        If Custom IsNot Nothing AndAlso Custom.Count > 0 Then
            FW.ExtensionMethods.ObjectExtensions.SaveAsJson(Custom, Startup.App.Locations.File.Custom("CustomActions"), FW.IO.File.Serializer.SerializerOptions.None)
        Else
            Startup.App.Locations.File.Custom("CustomActions").DeleteFromDisk(False)
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the custom-action entries in both the toolbar drop-down and the address-book
    ''' context menu from the enabled actions, unhooking the old entries' handlers first so clicks
    ''' don't fire twice.
    ''' </summary>
    Friend Shared Sub Display()
        ' First... remove existing entries (if any)...
        Startup.App.Exceptions.AdditionalData.Clear("Common.Forms.Main.tbrMain_Action_Custom.DropDownItems.Count", WakeOnLanEX.Common.Forms.Main.tbrMain_Action_Custom.DropDownItems.Count.ToString())
        ' The toolbar drop-down always ends with two fixed items, so only a count above two means
        ' there are old custom entries to remove.
        If WakeOnLanEX.Common.Forms.Main.tbrMain_Action_Custom.DropDownItems.Count > 2 Then
            ' Walks backwards so each RemoveAt doesn't shift the indexes still to be visited. It
            ' removes the same index from both menus, which relies on the two menus holding their
            ' custom entries at matching positions.
            For idx = WakeOnLanEX.Common.Forms.Main.tbrMain_Action_Custom.DropDownItems.Count - 3 To 0 Step -1  ' Skip the last two items in the list.
                RemoveHandler WakeOnLanEX.Common.Forms.Main.tbrMain_Action_Custom.DropDownItems(idx).Click, AddressOf ActionClicked
                RemoveHandler WakeOnLanEX.Common.Forms.Main.ctxAddressBook_Custom.DropDownItems(idx).Click, AddressOf ActionClicked_ViaAddressBook
                WakeOnLanEX.Common.Forms.Main.ctxAddressBook_Custom.DropDownItems.RemoveAt(idx)
                WakeOnLanEX.Common.Forms.Main.tbrMain_Action_Custom.DropDownItems.RemoveAt(idx)
            Next
        End If

        ' First shortcut is Ctrl+1 (49 = Keys.D1)
        Dim shortcutKey As Integer = 49
        ' The insert position in the toolbar grows with each added entry, so entries keep list
        ' order and stay ahead of the two fixed trailing items.
        Dim index As Integer = 0
        For Each action In Custom
            ' Disabled actions get no menu entry and use up no shortcut number.
            If action.IsEnabled = False Then
                Continue For
            End If

            Dim topMenuItem As New ToolStripMenuItem(action.Name) With {.Tag = action}
            Dim addressBookItem As New ToolStripMenuItem(action.Name) With {.Tag = action}
            ' Codes 49 to 57 are the keys 1 to 9, so the first nine enabled actions get Ctrl+1 to
            ' Ctrl+9; for example, the third enabled action has code 51, which gives Ctrl+3. From
            ' the tenth on there is no shortcut. The address-book copy never gets one.
            If shortcutKey < 58 Then
                topMenuItem.ShortcutKeys = Keys.Control Or CType(shortcutKey, Keys)
            Else
                topMenuItem.ShortcutKeys = Keys.None
                addressBookItem.ShortcutKeys = Keys.None
            End If

            ' The Tag carries the CustomAction object, which the click handlers read back to know
            ' what to run.
            WakeOnLanEX.Common.Forms.Main.tbrMain_Action_Custom.DropDownItems.Insert(index, topMenuItem)
            AddHandler topMenuItem.Click, AddressOf ActionClicked

            ' Entries are appended here, not inserted, because this menu has no fixed trailing
            ' items to keep last.
            WakeOnLanEX.Common.Forms.Main.ctxAddressBook_Custom.DropDownItems.Add(addressBookItem)
            AddHandler addressBookItem.Click, AddressOf ActionClicked_ViaAddressBook

            index += 1
            shortcutKey += 1
        Next

        WakeOnLanEX.Common.Gui.UpdateCustomActionsAddressBookState()
    End Sub
    ''' <summary>
    ''' Runs the clicked action once for each checked device in the active address book, writing a
    ''' per-device result into that device's "status" column.
    ''' </summary>
    Friend Shared Sub ActionClicked(sender As Object, e As EventArgs)
        Dim action As CustomAction = CType(CType(sender, ToolStripMenuItem).Tag, CustomAction)
        If action Is Nothing Then
            MessageBox.Show("The selection action does not exist.", "Custom Action", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If

        Startup.App.Exceptions.AdditionalData.Clear("AddressBooks.Active.Entries.Count", AddressBooks.Active.Entries.Count.ToString())
        For Each device In AddressBooks.Active.Entries
            If device.InternalState.ListViewItem.Checked = False Then
                Continue For
            End If

            ' The check uses the raw Filename before placeholders are injected, so the path tested
            ' is the path as stored in the action.
            If action.Filename.ExistsOnDisk().Item1 = False Then
                device.InternalState.ListViewItem.SubItems("status").Text = $"{action.Name} application missing."
                Continue For
            End If

            Try
                ' Placeholders in both the file name and the parameters are filled in from the
                ' current device, so one action can target each device differently.
                Process.Start(Devices.InjectCodes(device, action.Filename), Devices.InjectCodes(device, action.Parameters))
                device.InternalState.ListViewItem.SubItems("status").Text = $"Action {action.Name} completed."
            Catch ex As Exception
                device.InternalState.ListViewItem.SubItems("status").Text = $"Error: {ex.Message}"
            End Try

        Next
    End Sub
    ''' <summary>
    ''' Same as ActionClicked, but it acts on the rows selected in the address-book list instead of
    ''' the checked ones.
    ''' </summary>
    Friend Shared Sub ActionClicked_ViaAddressBook(sender As Object, e As EventArgs)
        Dim action As CustomAction = CType(CType(sender, ToolStripMenuItem).Tag, CustomAction)
        If action Is Nothing Then
            Startup.App.Message("The selection action does not exist.", "Custom Action", MessageBoxButtons.OK, MessageBoxIcon.Error, "\t\", "|")
            Return
        End If

        For Each device In AddressBooks.Active.Entries
            If device.InternalState.ListViewItem.Selected = False Then
                Continue For
            End If

            If action.Filename.ExistsOnDisk().Item1 = False Then
                device.InternalState.ListViewItem.SubItems("status").Text = $"{action.Name} application missing."
                Continue For
            End If

            Try
                Process.Start(Devices.InjectCodes(device, action.Filename), Devices.InjectCodes(device, action.Parameters))
                device.InternalState.ListViewItem.SubItems("status").Text = $"Action {action.Name} completed."
            Catch ex As Exception
                device.InternalState.ListViewItem.SubItems("status").Text = $"Error: {ex.Message}"
            End Try
        Next
    End Sub

    ''' <summary>
    ''' Runs the action configured for the status the device just entered. Statuses other than
    ''' Online, Offline and Error do nothing.
    ''' </summary>
    Friend Shared Sub PerformEvent(device As Device, status As ConnectionStatus)
        Dim devices As New List(Of Device)
        devices.Add(device)

        Select Case status
            Case ConnectionStatus.Online
                If device.Events.OnOnline <> ActionType.None Then
                    ' The single-device list goes through PerformAction with the checked-row
                    ' filter, so the event action runs only if that device's row is checked.
                    ' PerformAction is Async Sub, so this call can return before the action has
                    ' finished.
                    PerformAction(device.Events.OnOnline, devices, False)
                End If
            Case ConnectionStatus.Offline
                If device.Events.OnOffline <> ActionType.None Then
                    PerformAction(device.Events.OnOffline, devices, False)
                End If
            Case ConnectionStatus.Error
                If device.Events.OnError <> ActionType.None Then
                    PerformAction(device.Events.OnError, devices, False)
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Returns False for an empty list as well as for one with only disabled actions.
    ''' </summary>
    Friend Shared Function AtLeastOneActionEnabled() As Boolean
        For Each action In Custom
            If action.IsEnabled Then
                Return True
            End If
        Next

        Return False
    End Function
    ''' <summary>
    ''' Clears every event slot in the active address book that refers to this exact object
    ''' (compared with Is, not by Guid), sets that slot's event back to None, and returns how many
    ''' slots were reset. For example, a device using the action for both Online and Offline adds 2.
    ''' </summary>
    Friend Shared Function RemoveCustomAction(action As CustomAction) As Integer
        Dim countReset As Integer

        For Each device In AddressBooks.Active.Entries
            If device.Events.OnOnlineCustomAction Is action Then
                device.Events.OnOnlineCustomAction = Nothing
                device.Events.OnOnlineCustomActionGuid = Nothing
                device.Events.OnOnline = ActionType.None
                countReset += 1
            End If

            If device.Events.OnOfflineCustomAction Is action Then
                device.Events.OnOfflineCustomAction = Nothing
                device.Events.OnOfflineCustomActionGuid = Nothing
                device.Events.OnOffline = ActionType.None
                countReset += 1
            End If

            If device.Events.OnErrorCustomAction Is action Then
                device.Events.OnErrorCustomAction = Nothing
                device.Events.OnErrorCustomActionGuid = Nothing
                device.Events.OnError = ActionType.None
                countReset += 1
            End If
        Next

        ' Only the in-memory list changes. Save and Display have to be called for the file and the
        ' menus to reflect the removal.
        _custom.Remove(action)
        Return countReset
    End Function
    ''' <summary>
    ''' Compares Guids without regard to case and returns the first match, or Nothing if no action
    ''' matches. A Nothing argument throws on the ToUpperInvariant call.
    ''' </summary>
    Friend Shared Function GetActionByGuid(guid As String) As CustomAction
        guid = guid.ToUpperInvariant()

        For Each action In Custom
            If action.Guid.ToUpperInvariant() = guid Then
                Return action
            End If
        Next

        Return Nothing
    End Function
    ''' <summary>
    ''' Counts references the same way RemoveCustomAction does but changes nothing, so a caller can
    ''' report beforehand how many device settings a removal would reset.
    ''' </summary>
    Friend Shared Function GetActionReferenceCount(action As CustomAction) As Integer
        Dim count As Integer

        For Each device In AddressBooks.Active.Entries
            If device.Events.OnOnlineCustomAction Is action Then
                count += 1
            End If

            If device.Events.OnOfflineCustomAction Is action Then
                count += 1
            End If

            If device.Events.OnErrorCustomAction Is action Then
                count += 1
            End If
        Next

        Return count
    End Function

    ''' <summary>
    ''' Picks the custom action tied to the device's current connection status, starts it, records
    ''' the outcome in the device's History, and returns a short status text for PerformAction to
    ''' show.
    ''' </summary>
    Private Shared Function PerformCustomAction(device As Device) As String
        Dim action As CustomAction = Nothing
        Dim isKnownStatus As Boolean
        Dim status As String = ""

        Select Case device.InternalState.ConnectionStatus
            Case ConnectionStatus.Online
                action = device.Events.OnOnlineCustomAction
                isKnownStatus = True
            Case ConnectionStatus.Offline
                action = device.Events.OnOfflineCustomAction
                isKnownStatus = True
            Case ConnectionStatus.Error
                action = device.Events.OnErrorCustomAction
                isKnownStatus = True
        End Select

        ' Any status other than the three handled ones, a reference cleared by RemoveCustomAction,
        ' or an empty file name all end here as a Fatal history entry.
        If Not isKnownStatus OrElse action Is Nothing OrElse action.Filename.IsEmpty(True) Then
            ' We may get here when the device has a custom action defined, but the custom action has been deleted.
            device.History.AddItem($"{device.InternalState.ConnectionStatus.ToString()} has a custom action defined, but it's set to a non-existent Action.", DeviceClasses.History.Severities.Fatal)
            Return $"{device.InternalState.ConnectionStatus.ToString()} has a non-existent Action."
        End If

        If isKnownStatus AndAlso action.Filename.ExistsOnDisk().Item1 = False Then
            device.History.AddItem($"{action.Name} application missing.", DeviceClasses.History.Severities.Fatal)
            Return $"{action.Name} app missing."
        End If

        ' If starting the process throws, the error goes into History and the column, and the
        ' method still returns a status string instead of propagating the exception.
        Try
            Process.Start(Devices.InjectCodes(device, action.Filename), Devices.InjectCodes(device, action.Parameters))
            status = $"{action.Name} action executed."
            device.History.AddItem($"Action {action.Name} executed.", DeviceClasses.History.Severities.Information)
            device.InternalState.ListViewItem.SubItems("status").Text = $"Action {action.Name} completed."
        Catch ex As Exception
            status = $"{action.Name} action error; see History."
            device.History.AddItem($"Action {action.Name} failed: {ex.Message}", DeviceClasses.History.Severities.Fatal)
            device.InternalState.ListViewItem.SubItems("status").Text = $"Error: {ex.Message}"
        End Try

        ' Overwrites the "completed" or "Error:" text set just above with the shorter summary, and
        ' only if the row has a "status" column.
        If device.InternalState.ListViewItem.SubItems.ContainsKey("status") Then
            device.InternalState.ListViewItem.SubItems("status").Text = status
        End If

        Return status
    End Function
    ''' <summary>
    ''' Builds the command line for the shutdown tool from the ShutdownCommand template in settings
    ''' and starts the tool hidden. Launch errors are shown in a message box rather than thrown.
    ''' </summary>
    Friend Shared Sub ExecuteShutdownCmd(device As Device, actionType As ActionType)
        Dim startInfo As New ProcessStartInfo()
        Dim parameters As String = Common.Settings.Main.Advanced.ShutdownCommand

        startInfo.FileName = Startup.App.Locations.File.Custom("Tool-Shutdown")
        ' Only Shutdown, Restart and LogOff map to the letters s, r and l. Any other action type
        ' leaves the %ACTION_TYPE% token unchanged in the arguments.
        Select Case actionType
            Case ActionType.Shutdown
                parameters = parameters.Replace("%ACTION_TYPE%", "s")
            Case ActionType.Restart
                parameters = parameters.Replace("%ACTION_TYPE%", "r")
            Case ActionType.LogOff
                parameters = parameters.Replace("%ACTION_TYPE%", "l")
        End Select

        parameters = parameters.Replace("%APP_VERSION%", Application.ProductVersion.Substring(0, 4))
        parameters = parameters.Replace("%APP_WEBSITE%", "http://vendor.example/wake-on-lan-ex")
        ' Device tokens are replaced only when the template contains at least one "%DEVICE_"
        ' token, which skips eight Replace calls otherwise.
        If parameters.Contains("%DEVICE_") Then
            parameters = parameters.Replace("%DEVICE_NAME%", device.General.Name)
            parameters = parameters.Replace("%DEVICE_IP%", device.Network.IP)
            parameters = parameters.Replace("%DEVICE_NOTES%", device.General.Notes)
            parameters = parameters.Replace("%DEVICE_GROUP%", device.General.Group)
            parameters = parameters.Replace("%DEVICE_BROADCAST%", device.Network.BroadcastAddress)
            parameters = parameters.Replace("%DEVICE_MACID%", device.Network.MacID)
            parameters = parameters.Replace("%DEVICE_PORT%", device.Network.Port.ToString())
            parameters = parameters.Replace("%DEVICE_TOTALSENDS%", device.Network.TotalSends.ToString())
        End If

        startInfo.Arguments = parameters
        startInfo.CreateNoWindow = True
        startInfo.WindowStyle = ProcessWindowStyle.Hidden
        Try
            Process.Start(startInfo)
        Catch ex As Exception
            Startup.App.Message($"Error launching {Startup.App.Locations.File.Custom("Tool-Shutdown")}||  Error: {ex.Message}", "Send Action", MessageBoxButtons.OK, MessageBoxIcon.Error, "\t\", "|")
        End Try
    End Sub
    Friend Shared Sub SendMessage(device As Device, message As String)
        Dim si As New ProcessStartInfo()
        Dim parameters As String = $"SEND {device.Network.IP} {message}"

        si.FileName = Startup.App.Locations.File.Custom("Tool-NetCmd")
        si.Arguments = parameters
        si.CreateNoWindow = True
        si.WindowStyle = ProcessWindowStyle.Hidden
        Try
            Process.Start(si)
        Catch ex As Exception
            Startup.App.Message($"Error launching {Startup.App.Locations.File.Custom("Tool-NetCmd")}||  Error: {ex.Message}", "Send Action", MessageBoxButtons.OK, MessageBoxIcon.Error, "\t\", "|")
        End Try
    End Sub
    Friend Shared Sub SendMessageViaAPI(device As Device, message As String)
    End Sub
    ''' <summary>
    ''' Runs one action over a set of devices: the active address book unless customEntries is
    ''' given, filtered by checked rows, or by selected rows when selectedListNotChecked is True.
    ''' Being Async Sub, it returns to its caller at the first Await while the loop continues
    ''' afterwards.
    ''' </summary>
    Friend Shared Async Sub PerformAction(actionType As ActionType, Optional customEntries As List(Of Device) = Nothing, Optional selectedListNotChecked As Boolean = False)
        Dim doSend As Boolean
        Dim status As String = "No action taken."
        If customEntries Is Nothing Then
            customEntries = AddressBooks.Active.Entries
        End If

        ' When a licensed edition is set (any but the unlicensed Free edition), the first processed
        ' device skips staggering, because the flag is cleared after that device.
        Dim noMACIDInitialized As Boolean = (Common.Features.Edition <> Common.Features.Editions.Free)

        Dim sendsPerDevice As Integer
        Dim staggerWakeUpSettingApplies As Boolean
        Dim deviceCount As Integer
        For Each device In customEntries
            ' Rows that don't pass the filter are skipped before any counting, so they don't use
            ' up a stagger slot or clear the first-device flag.
            If (selectedListNotChecked = False AndAlso device.InternalState.ListViewItem.Checked = False) OrElse (selectedListNotChecked = True AndAlso device.InternalState.ListViewItem.Selected = False) Then
                Continue For
            End If

            ' Wake-up needs a MAC ID and the shutdown-type actions need an IP address. An action
            ' type outside these cases keeps doSend from the previous device, which starts as
            ' False.
            Select Case actionType
                Case ActionType.WakeUp
                    status = If(device.Network.MacID.Length > 0, "Wake-up sent.", "Invalid MAC ID.")
                    doSend = device.Network.MacID.Length > 0
                Case ActionType.Shutdown
                    status = If(device.Network.IP.Length > 0, "Shutdown sent.", "Invalid IP address.")
                    doSend = device.Network.IP.Length > 0
                Case ActionType.Restart
                    status = If(device.Network.IP.Length > 0, "Restart sent.", "Invalid IP address.")
                    doSend = device.Network.IP.Length > 0
                Case ActionType.LogOff
                    status = If(device.Network.IP.Length > 0, "Log-off sent.", "Invalid IP address.")
                    doSend = device.Network.IP.Length > 0
                Case ActionType.CustomAction
                    ' Custom actions are always attempted here. PerformCustomAction does its own
                    ' checks and reports problems in the status it returns.
                    doSend = True
            End Select

            If Not doSend Then
                device.InternalState.ListViewItem.SubItems.SetSubItemText("status", status)
                Continue For
            End If

            ' Staggering sends devices in batches, and sendsPerDevice counts down the devices left
            ' in the current batch.
            If noMACIDInitialized = False AndAlso Common.Features.StaggeredWakeUp AndAlso Common.Settings.Main.LicensedFeatures.StaggerWakeUp AndAlso Common.Settings.Main.LicensedFeatures.StaggerWakeUpDeviceCount > 0 Then
                ' At the start of each batch the counter reloads from StaggerWakeUpDeviceCount
                ' and, if the action's bit is set in StaggerScope, waits StaggerWakeUpInterval
                ' first. With a count of 3 and the first device exempt, the waits come before
                ' processed devices 2, 5, 8 and so on; without the exemption, before 1, 4, 7 and
                ' so on.
                If sendsPerDevice = 0 Then
                    sendsPerDevice = Common.Settings.Main.LicensedFeatures.StaggerWakeUpDeviceCount
                    Select Case actionType
                        Case ActionType.WakeUp
                            staggerWakeUpSettingApplies = ((Common.Settings.Main.Advanced.StaggerScope And Advanced.StaggerScopes.WakeUp) = Advanced.StaggerScopes.WakeUp)
                        Case ActionType.Shutdown
                            staggerWakeUpSettingApplies = ((Common.Settings.Main.Advanced.StaggerScope And Advanced.StaggerScopes.Shutdown) = Advanced.StaggerScopes.Shutdown)
                        Case ActionType.Restart
                            staggerWakeUpSettingApplies = ((Common.Settings.Main.Advanced.StaggerScope And Advanced.StaggerScopes.Restart) = Advanced.StaggerScopes.Restart)
                        Case ActionType.LogOff
                            staggerWakeUpSettingApplies = ((Common.Settings.Main.Advanced.StaggerScope And Advanced.StaggerScopes.LogOff) = Advanced.StaggerScopes.LogOff)
                        Case ActionType.CustomAction
                            staggerWakeUpSettingApplies = ((Common.Settings.Main.Advanced.StaggerScope And Advanced.StaggerScopes.CustomAction) = Advanced.StaggerScopes.CustomAction)
                    End Select

                    If staggerWakeUpSettingApplies Then
                        Await Task.Delay(Common.Settings.Main.LicensedFeatures.StaggerWakeUpInterval)
                    End If
                End If

                sendsPerDevice -= 1
            End If

            deviceCount += 1

            ' Routes custom actions to PerformCustomAction and the other non-wake actions to
            ' ExecuteShutdownCmd. Wake-up runs only when a MAC ID is present.
            If actionType = ActionType.CustomAction Then
                status = PerformCustomAction(device)
                device.InternalState.ListViewItem.SubItems.SetSubItemText("status", status)
            ElseIf actionType <> ActionType.WakeUp Then
                ExecuteShutdownCmd(device, actionType)
            ElseIf device.Network.MacID.Length > 0 Then
                Startup.App.Exceptions.AdditionalData.Add("MacID", device.Network.MacID)
                Try
                    Dim result As String = Await SendWakeUp(device)
                    ' On success the row shows the "Wake-up sent." text chosen above; otherwise it
                    ' shows the error text SendWakeUp returned.
                    device.InternalState.ListViewItem.SubItems.SetSubItemText("status", If(result = ACTION_SUCCESSFUL, status, result))
                Catch ex As Exception
                    device.InternalState.ListViewItem.SubItems.SetSubItemText("status", $"Error: {ex.Message}")
                    Startup.App.Logging.Add($"Error sending wakeup: {ex.Message}", FW.AppFramework.Logging.LogLevel.Error, "WoLEX.Core.Actions.PerformAction()")
                End Try
            End If

            If noMACIDInitialized Then
                noMACIDInitialized = False
            End If
        Next
    End Sub
    ''' <summary>
    ''' Builds a magic-packet request from the device's network settings, sends it on a worker
    ''' thread, and turns the library's result status into the ACTION_SUCCESSFUL constant or a short
    ''' error text.
    ''' </summary>
    Friend Shared Async Function SendWakeUp(device As Device) As Task(Of String)
        ' A missing MAC ID stops only the MagicPacket method. The NetworkAccess method goes ahead
        ' even without one.
        If device.Network.WakeMethod = DeviceClasses.Network.WakeMethods.MagicPacket AndAlso device.Network.MacID.IsEmpty(True) Then
            Return "No MAC ID specified."
        End If

        Dim wakeOptions As New FW.Network.MagicPacket.WakeOptions()
        ' With Auto, the library's default broadcast behaviour is kept; True or False overrides
        ' it.
        If device.Network.WakeViaBroadcast <> FW.AutoBoolean.Auto Then
            wakeOptions.WakeViaBroadcast = (device.Network.WakeViaBroadcast = FW.AutoBoolean.[True])
        End If
        Dim packetDevice As New FW.Network.MagicPacket.Device(device.Network.MacID) With {.Host = device.Network.IP, .Port = device.Network.Port, .TotalSends = device.Network.TotalSends}
        If device.Network.WakeMethod = DeviceClasses.Network.WakeMethods.NetworkAccess Then
            wakeOptions.WakeMethod = FW.Network.MagicPacket.WakeMethod.NetworkAccess
            wakeOptions.SambaSharePath = device.Network.SambaNetworkShare
            packetDevice.SambaUserName = device.Network.SambaUsername.ToUnsecureString()
            packetDevice.SambaPassword = device.Network.SambaPassword.ToUnsecureString()
        End If

        If Common.Features.SecureOn AndAlso device.Network.SecureOnPassword.IsNotEmpty() Then
            packetDevice.SecureOnPassword = device.Network.SecureOnPassword.ToUnsecureString()
        End If

        ' Task.Run keeps the blocking WakeUp call off the calling thread. The SecureOn passwords
        ' are cleared from the packet device once it returns.
        Dim result As FW.Network.MagicPacket.Result = Await Task.Run(Function() packetDevice.WakeUp(wakeOptions))
        packetDevice.ClearSecureOnPasswords()

        ' Success, invalid MAC ID, host not specified and host not found each get their own text.
        ' Every other status is reported as a possible firewall block.
        If result.Status = FW.Network.MagicPacket.Status.Success Then
            Return ACTION_SUCCESSFUL
        ElseIf result.Status = FW.Network.MagicPacket.Status.InvalidMacID Then
            Return "Error: Invalid MAC ID."
        ElseIf result.Status = FW.Network.MagicPacket.Status.HostNotSpecified Then
            Return "Error: No Host specified."
        ElseIf result.Status = FW.Network.MagicPacket.Status.HostNotFound Then
            Return "Invalid Host specified."
        Else
            Return "Blocked by firewall?"
        End If
    End Function

End Class
End Namespace
