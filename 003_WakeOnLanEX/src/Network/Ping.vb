' Pings each address book device in the main list at timed intervals and reflects the result in
' its icon, status text, notifications and events. The shared timer's Elapsed handler moves onto
' the main form's UI thread, takes a snapshot of the list items and passes them to
' PingAllAddressBookEntries. That method stops the timer and deals the AutoPing devices
' round-robin to background threads. Each worker pings its devices and sends status changes to
' ChangeStatus on the UI thread. The shared counters pingItemsToCheck and pingItemsChecked let the
' worker that finishes the last item restart the timer.
Imports System.Net.NetworkInformation
Imports System.Threading
Imports FW.ExtensionMethods
Imports WakeOnLanEX.Types

Namespace Network
	<System.Xml.Serialization.XmlType("WoLEX.Network.Ping")> Friend Class Ping

		''' <summary>
		''' Same signature as the Elapsed handler, so the handler can post itself to the UI thread.
		''' </summary>
		Private Delegate Sub PingTimerCallBack(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs)
		''' <summary>
		''' WithEvents on the shared field allows the Handles clause below.
		''' </summary>
		Private Shared WithEvents pingTimer As New System.Timers.Timer

		Private Delegate Sub ChangeStatusCallBack(ByRef device As Device, ByVal status As Enumerations.ConnectionStatus)
		Friend Shared Sub StartTimer()
			pingTimer.Enabled = True
		End Sub

		Friend Shared Sub StopTimer()
			pingTimer.Enabled = False
		End Sub

		''' <summary>
		''' Zero or negative becomes 5000. Values below 1000 are read as seconds, so 30 becomes
		''' 30000, while 5000 stays 5000.
		''' </summary>
		Friend Shared Sub SetupTimer(interval As Integer)
			If interval <= 0 Then interval = 5000
			If interval < 1000 Then interval = interval * 1000

			pingTimer.Interval = CDbl(interval)
		End Sub

		''' <summary>
		''' While a device's flag is set, ChangeStatus updates it without a popup and then clears
		''' the flag.
		''' </summary>
		Friend Shared Sub SetFirstTimePingCheck(firstCheck As Boolean)
			For Each dev As Device In Core.AddressBooks.Active.Entries
				dev.InternalState.FirstPingCheck = firstCheck
			Next
		End Sub

		Friend Shared Sub PingTimer_Elapsed(sender As Object, e As System.Timers.ElapsedEventArgs) Handles pingTimer.Elapsed
			' When raised off the UI thread, the handler posts itself with BeginInvoke and
			' returns, so the list view is read only on the UI thread.
			If Common.Forms.Main.InvokeRequired Then
				Dim d As New PingTimerCallBack(AddressOf PingTimer_Elapsed)
				Common.Forms.Main.BeginInvoke(d, New Object() {sender, e})
				Return
			End If

			Dim lstItems As New List(Of ListViewItem)

			' The items are copied into a separate list, so the workers do not enumerate the live
			' ListView collection.
			For Each lvItem As ListViewItem In Common.Forms.Main.lvwAddressBook.Items
				lstItems.Add(lvItem)
			Next

			PingAllAddressBookEntries(lstItems)
		End Sub

		Private Delegate Sub pingAllAddressBookEntriesCallBack(ByVal lvItems As List(Of ListViewItem))
		Friend Shared Sub PingAllAddressBookEntries(ByVal lvItems As List(Of ListViewItem))
			If Common.Forms.Main.InvokeRequired Then
				Dim d As New pingAllAddressBookEntriesCallBack(AddressOf PingAllAddressBookEntries)
				Common.Forms.Main.BeginInvoke(d, New Object() {lvItems})
				Return
			End If

			' The timer stays stopped while a round runs, so ticks cannot overlap. A worker or the
			' last line of this method restarts it.
			StopTimer()

			pingItemsChecked = 0
			pingItemsToCheck = 0

			If lvItems.Count > 0 Then
				Dim monitorNumber As Integer = 0
				Dim numberOfThreads As Integer = Common.Settings.Main.Network.PingAddressBookEntriesThreads

				' There are never more threads than items: with 10 threads set and 3 items, 3
				' threads are created.
				If numberOfThreads > lvItems.Count Then numberOfThreads = lvItems.Count

				' The argument is only an initial capacity, and the list grows as threads are
				' added.
				pingListItems = New List(Of UpdateThread)(numberOfThreads - 1)
				For numThreads As Integer = 0 To numberOfThreads - 1
					Dim upThread As New UpdateThread With {.Thread = New Thread(AddressOf doPingAllAddressBookEntries)}
					upThread.Thread.Name = "Ping Checker #" & numThreads.ToString
					upThread.Thread.Priority = ThreadPriority.BelowNormal
					upThread.Thread.IsBackground = True
					pingListItems.Add(upThread)
				Next

				For Each lvItem As ListViewItem In lvItems
					If lvItem.Tag IsNot Nothing AndAlso TypeOf lvItem.Tag Is Device Then
						If DirectCast(lvItem.Tag, Device).Network.AutoPing Then
							' Round-robin dealing: with 2 threads and 5 AutoPing devices, thread 0
							' gets the 1st, 3rd and 5th, and thread 1 gets the 2nd and 4th. Only
							' these devices count toward pingItemsToCheck.
							If monitorNumber = numberOfThreads Then monitorNumber = 0

							pingListItems(monitorNumber).ListItems.Add(lvItem)
							monitorNumber += 1
							pingItemsToCheck += 1
						End If
					End If
				Next

				bailOut = False
				For Each updateThread As UpdateThread In pingListItems
					' Threads that received no items are never started. Each started thread gets
					' its own list as its parameter.
					If updateThread.ListItems.Count > 0 Then updateThread.Thread.Start(updateThread.ListItems)
				Next
				' Clearing drops only the wrappers. Each started thread already holds its list.
				pingListItems.Clear()
			End If
			' With nothing to ping no worker restarts the timer, so it is restarted here.
			If pingItemsToCheck = 0 Then StartTimer()
		End Sub

		''' <summary>
		''' Workers check bailOut before each item and exit without counting the rest or restarting
		''' the timer.
		''' </summary>
		Private Shared bailOut As Boolean
		Private Shared pingListItems As List(Of UpdateThread)
		''' <summary>
		''' Long fields, so Interlocked.Add and Interlocked.Read can update and read them atomically
		''' across threads.
		''' </summary>
		Private Shared pingItemsToCheck As Long
		Private Shared pingItemsChecked As Long

		<DebuggerStepThrough()> Private Shared Sub doPingAllAddressBookEntries(ByVal itemsObject As Object)
			Dim items As List(Of ListViewItem) = DirectCast(itemsObject, List(Of ListViewItem))
			Dim status As Enumerations.ConnectionStatus = Enumerations.ConnectionStatus.Unknown
			For Each lvItem As ListViewItem In items
				If bailOut Then Exit Sub

				If lvItem.Tag IsNot Nothing AndAlso TypeOf lvItem.Tag Is Device Then
					Dim theDevice As Device = DirectCast(lvItem.Tag, Device)

					If theDevice.Network.AutoPing Then
						' A device with no IP is marked Error without sending a ping.
						If theDevice.Network.IP.IsNotEmpty Then
							status = AddressBookEntryConnectionStatus(theDevice)

							' The UI is updated only when the status changes. Invoke blocks the
							' worker until ChangeStatus finishes, and any failure there is
							' swallowed so the worker keeps going.
							If status <> theDevice.InternalState.ConnectionStatus Then
								theDevice.InternalState.ConnectionStatus = status

								Dim d As New ChangeStatusCallBack(AddressOf ChangeStatus)
								Try
									Common.Forms.Main.Invoke(d, New Object() {theDevice, status})
								Catch ex As Exception
								End Try
							End If

						Else
							If theDevice.InternalState.ConnectionStatus <> Enumerations.ConnectionStatus.Error Then
								theDevice.InternalState.ConnectionStatus = Enumerations.ConnectionStatus.Error

								Dim d As New ChangeStatusCallBack(AddressOf ChangeStatus)
								Try
									Common.Forms.Main.Invoke(d, New Object() {theDevice, Enumerations.ConnectionStatus.Error})
								Catch ex As Exception
								End Try
							End If
						End If
					Else
						If status <> theDevice.InternalState.ConnectionStatus Then
							status = Enumerations.ConnectionStatus.Unknown

							Dim d As New ChangeStatusCallBack(AddressOf ChangeStatus)
							Try
								Common.Forms.Main.Invoke(d, New Object() {theDevice, status})
							Catch ex As Exception
							End Try
						End If
					End If

					' Cleared after the first pass. ChangeStatus runs synchronously before this
					' line, so it still sees the flag set.
					If theDevice.InternalState.FirstPingCheck Then theDevice.InternalState.FirstPingCheck = False
				End If
				' Counted once the item is done, so the timer restarts only after the last ping.
				Threading.Interlocked.Add(pingItemsChecked, 1)
			Next

			' Each worker checks after its own batch, and the one whose items bring the count up
			' to the total restarts the timer. Setting Enabled again is harmless if two workers
			' pass the check.
			If Threading.Interlocked.Read(pingItemsChecked) >= Threading.Interlocked.Read(pingItemsToCheck) Then
				StartTimer()
			End If
		End Sub

		''' <summary>
		''' Any exception from Send gives FatalError. The timeout setting is in seconds, and the pinger
		''' is disposed either way.
		''' </summary>
		<DebuggerStepThrough()> Friend Shared Function AddressBookEntryConnectionStatus(ByRef addressBookEntry As Device) As Enumerations.ConnectionStatus
			' Success maps to Online, DestinationHostUnreachable and TimedOut map to Offline, and
			' any other reply status maps to Error.
			Dim status As Enumerations.ConnectionStatus
			Dim pinger As New System.Net.NetworkInformation.Ping

			Dim pingReply As PingReply = Nothing
			Try
				' The setting is in seconds and Send takes milliseconds, so a setting of 3 gives
				' 3000.
				pingReply = pinger.Send(addressBookEntry.Network.IP, Common.Settings.Main.Network.PingAddressBookEntriesTimeOut * 1000)
			Catch ex As Exception
				Return Enumerations.ConnectionStatus.FatalError
			Finally
				pinger.Dispose()
			End Try

			Select Case pingReply.Status
				Case IPStatus.Success
					status = Enumerations.ConnectionStatus.Online

				Case IPStatus.DestinationHostUnreachable, IPStatus.TimedOut
					status = Enumerations.ConnectionStatus.Offline

				Case Else
					status = Enumerations.ConnectionStatus.Error

			End Select

			Return status
		End Function

		Friend Shared Sub ChangeStatus(ByRef device As Device, status As Enumerations.ConnectionStatus)
			' Calls during shutdown, or before the main form exists, are ignored.
			If Startup.IsShuttingDown OrElse Common.Forms.Main Is Nothing Then Exit Sub

			If Common.Forms.Main.InvokeRequired Then
				Dim d As New ChangeStatusCallBack(AddressOf ChangeStatus)
				' The call is synchronous, so callers see the list view updated when it returns.
				Common.Forms.Main.Invoke(d, New Object() {device, status})
				Return
			End If

			Dim label As String
			' The label falls back from name to IP to MAC. A device with none of them gets no
			' icon, text, popup or event.
			If device.General.Name.IsNotEmpty Then
				label = device.General.Name
			ElseIf device.Network.IP.IsNotEmpty Then
				label = device.Network.IP
			ElseIf device.Network.MacID.IsNotEmpty Then
				label = device.Network.MacID
			Else
				Exit Sub
			End If

			' For example, "Office PC is now Online".
			Dim notificationText As String = String.Format("{0} is now {1}", label, status.ToString)

			Select Case status
				Case Enumerations.ConnectionStatus.Offline
					' Each status maps to an image key, and each key needs a matching image in the
					' list view's image list.
					device.InternalState.ListViewItem.ImageKey = "state_offline"

				Case Enumerations.ConnectionStatus.Online
					device.InternalState.ListViewItem.ImageKey = "state_online"

				Case Enumerations.ConnectionStatus.Unknown
					device.InternalState.ListViewItem.ImageKey = "state_unknown"

				Case Enumerations.ConnectionStatus.Error
					device.InternalState.ListViewItem.ImageKey = "state_error"

				Case Enumerations.ConnectionStatus.FatalError
					device.InternalState.ListViewItem.ImageKey = "state_fatalerror"
			End Select

			' The first check after the flag is set updates the display silently and only clears
			' the flag.
			If device.InternalState.FirstPingCheck = False Then
				If Common.Settings.Main.Gui.ShowNotificationWindow AndAlso device.Network.AutoPingShowNotification Then
					If status = Enumerations.ConnectionStatus.Error Then notificationText = String.Format("Error pinging {0}", label)
					If status = Enumerations.ConnectionStatus.FatalError Then notificationText = String.Format("Fatal error pinging {0}", label)

					Dim icon As String = device.InternalState.ListViewItem.ImageKey
					' Matt backgrounds use the matt image set, so "state_online" becomes
					' "state_matt_online".
					If Common.Settings.Main.Gui.NotificationVisualBackgroundStyle = Types.SettingsClasses.Gui.NotificationBackgroundStyle.Matt Then icon = icon.Replace("state_", "state_matt_")
					Common.Forms.ShowPopup(device, notificationText, icon)
				End If
			Else
				device.InternalState.FirstPingCheck = False
			End If

			' The status column is written only if the item has a subitem keyed "status".
			' FatalError comes from Send throwing, so it is shown as "Unknown host".
			If device.InternalState.ListViewItem.SubItems.ContainsKey("status") Then
				Select Case status
					Case Enumerations.ConnectionStatus.FatalError
						device.InternalState.ListViewItem.SubItems("status").Text = "Unknown host"

					Case Else
						device.InternalState.ListViewItem.SubItems("status").Text = status.ToString
				End Select
			End If

			' Status events are raised for every change that reaches this point, whether or not a
			' popup was shown.
			Core.Actions.PerformEvent(device, status)
		End Sub

		''' <summary>
		''' Pairs a worker thread with the list of items it will ping.
		''' </summary>
		Private Class UpdateThread
			Friend Thread As Thread
			Friend ListItems As New List(Of ListViewItem)
		End Class

	End Class
End Namespace
