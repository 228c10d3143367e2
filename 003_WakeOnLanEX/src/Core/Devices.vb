' Keeps the active address book's devices and the main window in step. It adds and removes devices
' in the active book, fills a list view with one row per device, and tracks the current selection.
' Setting SelectedDevice drives the instrumentation panel, the toolbar and the context-menu
' states, and along the way calls SetActiveInstrumentationMenuStates and InjectCodes. Display
' links each device to its list item and resets its connection status, so later code can reach the
' row from the device. InjectCodes expands %-tokens in user text using the device's fields and the
' local machine, and the frontend launcher uses it too.
Imports System.Windows.Forms
Imports System.Xml.Serialization

Imports FW.ExtensionMethods

Imports WakeOnLanEX.Common
Imports WakeOnLanEX.Types

Namespace Core

  <XmlType("WoLEX.Core.Devices")>
  Class Devices

#Region " Private "

    ''' <summary>
    ''' One selection is shared by the whole class; it is replaced only through the SelectedDevice
    ''' setter.
    ''' </summary>
    Private Shared _selectedDevice As Device
    ''' <summary>
    ''' Becomes True the first time a selection could show instrumentation, and nothing here sets it
    ''' back to False.
    ''' </summary>
    Private Shared _instrumentationWasUsed As Boolean

#End Region

#Region " Friend "

    ''' <summary>
    ''' Every assignment runs all the side effects below, even when the same device is assigned
    ''' again; assigning Nothing hides the instrumentation panel and disables the commands that need
    ''' a selection.
    ''' </summary>
    Friend Shared Property SelectedDevice As Device
      Get
        Return _selectedDevice
      End Get
      Set(value As Device)
        _selectedDevice = value

        ' Instrumentation shows only when five tests pass: the feature is on, a device is
        ' selected, it is Online, its instrumentation is enabled, and at most one address-book row
        ' is selected. AndAlso stops at the first failing test, so members of a Nothing device are
        ' never read.
        Dim canShowInstrumentation As Boolean = Features.Instrumentation _
                                            AndAlso _selectedDevice IsNot Nothing AndAlso
                                                _selectedDevice.InternalState.ConnectionStatus = Enumerations.ConnectionStatus.Online AndAlso
                                                _selectedDevice.Instrumentation.Enabled AndAlso
                                                Common.Forms.Main.lvwAddressBook.SelectedItems.Count <= 1

        Common.Forms.Main.WindowSizer1.BackColor = If(canShowInstrumentation,
                                              Common.Forms.Main.graInstrumentation.EndColor, Common.Forms.Main.lvwAddressBook.BackColor)

        ' The refresh timer and the visibility of Panel2 follow the same flag, so the timer is off
        ' whenever the panel is collapsed.
        Common.Forms.Main.tmrInstrumentation.Enabled = canShowInstrumentation
        Common.Forms.Main.splitContainer.Panel2Collapsed = Not canShowInstrumentation

        If canShowInstrumentation AndAlso Common.Forms.Main.lvwAddressBook.SelectedItems.Count <= 1 Then
          ' Initialize runs on every assignment that passes the test, including reselecting the
          ' device that is already selected.
          SelectedDevice.Instrumentation.Initialize()
        End If

        If canShowInstrumentation AndAlso Not _instrumentationWasUsed Then
          _instrumentationWasUsed = True
        End If

        With Common.Forms.Main
          Dim hasSelection As Boolean = _selectedDevice IsNot Nothing
          ' Adding needs a writable active address book, the other editing commands a selection
          ' too; export, instrumentation and custom actions need only a selection.
          .tbrMain_AddEntry.Enabled = Not AddressBooks.Active.IsReadOnly
          .tbrMain_EditEntry.Enabled = hasSelection AndAlso Not AddressBooks.Active.IsReadOnly
          .tbrMain_RemoveEntry.Enabled = hasSelection AndAlso Not AddressBooks.Active.IsReadOnly
          .tbrMain_AddEntry_Export.Enabled = hasSelection
          .tbrMain_Instrumentation.Enabled = hasSelection
          .ctxAddressBook_Entries_Duplicate.Enabled = hasSelection AndAlso Not AddressBooks.Active.IsReadOnly
          .ctxAddressBook_Entries_Edit.Enabled = hasSelection AndAlso Not AddressBooks.Active.IsReadOnly
          .ctxAddressBook_Entries_Remove.Enabled = hasSelection AndAlso Not AddressBooks.Active.IsReadOnly
          .ctxAddressBook_Custom.Enabled = hasSelection
          .ctxAddressBook_Action.Enabled = hasSelection

          ' The check marks come from the selected device's instrumentation settings; with no
          ' selection they are all cleared.
          SetActiveInstrumentationMenuStates(_selectedDevice)

          ' The Go-to-frontend entry and its separator appear only when the feature is on and the
          ' selected device has a non-empty frontend address.
          Dim canShowGotoFrontend As Boolean = Features._gotoFrontend AndAlso hasSelection AndAlso
                                               _selectedDevice.General.Frontend.IsNotEmpty
          ' The tooltip shows the frontend text with its tokens already expanded; for example, %ip
          ' becomes the device's IP.
          .ctxAddressBook_GotoFrontend.ToolTipText = If(hasSelection,
                                                        InjectCodes(_selectedDevice, _selectedDevice.General.Frontend), "")

          .ctxAddressBook_GotoFrontend.Visible = canShowGotoFrontend
          .ctxAddressBook_GotoFrontendSeparator.Visible = canShowGotoFrontend

        End With

      End Set
    End Property
    Friend Shared ReadOnly Property InstrumentationWasUsed As Boolean
      Get
        Return _instrumentationWasUsed
      End Get
    End Property

#End Region

#Region "Friend Shared Methods"

    ''' <summary>
    ''' Parent is set to the active book, so the device refers back to the book that holds it.
    ''' Sections an imported file left out are created empty.
    ''' </summary>
    Friend Shared Sub Add(device As Device)
      If device.Advanced Is Nothing Then device.Advanced = New DeviceClasses.Advanced(device)
      If device.Instrumentation Is Nothing Then device.Instrumentation = New DeviceClasses.Instrumentation(device)
      If device.Events Is Nothing Then device.Events = New DeviceClasses.Events(device)
      If device.History Is Nothing Then device.History = New DeviceClasses.History(device)
      device.Parent = AddressBooks.Active
      ' No duplicate check is made, so adding a device that is already in the book lists it twice.
      AddressBooks.Active.Entries.Add(device)
    End Sub

    Friend Shared Sub Remove(device As Device)
      ' A device that is not in the active book is left untouched, including its Parent.
      If AddressBooks.Active.Entries.Contains(device) Then
        device.Parent = Nothing
        AddressBooks.Active.Entries.Remove(device)
      End If
    End Sub

    ''' <summary>
    ''' Rebuilds the list from scratch from the active book. When no device is passed, the first
    ''' device flagged as preselected is selected afterwards, if there is one.
    ''' </summary>
    Friend Shared Sub Display(listView As FW.Forms.Controls.ListView, Optional preSelectDevice As Device = Nothing)
      Const _empty As String = ""

      Dim text As String = _empty
      Dim columnName As String = _empty

      If preSelectDevice Is Nothing Then
        preSelectDevice = FindPreselectedDevice()
      End If

      ' BeginUpdate and EndUpdate bracket the rebuild, so the control repaints once instead of
      ' once per item.
      listView.BeginUpdate()
      listView.Items.Clear()

      For Each device As Device In AddressBooks.Active.Entries
        ' Every row starts in the unknown state, and Tag holds the device so that a row can be
        ' mapped back to it.
        Dim item As New ListViewItem With {
          .Checked = device.General.IsChecked,
          .ImageKey = "state_unknown",
          .ToolTipText = If(Common.Settings.Main.Advanced.DisableNotesToolTips = False, device.General.Notes, _empty),
          .Tag = device
        }

        ' Devices with an empty group stay ungrouped; devices with the same group name share one
        ' group through GetOrCreateGroup.
        If device.General.Group.IsNotEmpty = True Then
          item.Group = listView.GetOrCreateGroup(device.General.Group)
        End If

        ' The device keeps a reference to its own row, and its status is reset to Unknown to match
        ' the state_unknown icon set above.
        device.InternalState.ListViewItem = item
        device.InternalState.ConnectionStatus = Enumerations.ConnectionStatus.Unknown

        For Each column As ColumnHeader In listView.Columns
          Dim subItem As ListViewItem.ListViewSubItem = Nothing

          ' Column names are matched case-insensitively. A column whose name is not listed gets
          ' empty text and an empty name, because both values were reset after the previous
          ' column.
          Select Case column.Name.ToLower
            Case "name"
              text = device.General.Name
              columnName = column.Name
            Case "ip"
              text = device.Network.IP
              columnName = column.Name
            Case "port"
              text = device.Network.Port.ToString
              columnName = column.Name
            Case "status"
              text = _empty
              columnName = column.Name
            Case "notes"
              text = device.General.Notes
              columnName = column.Name
            Case "group"
              text = device.General.Group
              columnName = column.Name
            Case "frontend"
              text = device.General.Frontend
              columnName = column.Name
            Case "broadcastaddress"
              text = device.Network.BroadcastAddress
              columnName = column.Name
            Case "macid"
              text = device.Network.MacID
              columnName = column.Name
            Case "autoping"
              text = device.Network.AutoPing.ToString
              columnName = column.Name
          End Select

          ' Column 0 supplies the item's own Text and Name, and every later column becomes a named
          ' subitem whose Text overrides the name passed to the constructor. Example: columns
          ' Name, IP and Status give Text set to the device name, an IP subitem holding its
          ' address and an empty Status subitem.
          If column.Index > 0 Then
            subItem = New ListViewItem.ListViewSubItem(item, device.General.Name) With {
              .Name = columnName,
              .Text = text
            }
            item.SubItems.Add(subItem)
          Else
            item.Text = text
            item.Name = columnName
          End If

          text = _empty
          columnName = _empty

        Next

        ' The item is created anew on each pass, so this check only keeps it from being added
        ' twice.
        If listView.Items.Contains(item) = False Then
          listView.Items.Add(item)
        End If

      Next

      listView.EndUpdate()
      ' Items added already checked raise no ItemChecked under Mono, so the action button is set here.
      Common.Forms.Main.tbrMain_Action.Enabled = listView.CheckedItems.Count > 0

      ' The group state is applied once the items exist, which makes every group collapsible.
      listView.SetGroupState(FW.Win32.Constants.ListViewGroupState.LVGS_COLLAPSIBLE)

      ' Preselection needs the device's row to be in the main address-book list, so a device whose
      ' row is not shown there is skipped.
      If preSelectDevice IsNot Nothing AndAlso preSelectDevice.InternalState.ListViewItem IsNot Nothing AndAlso
         Common.Forms.Main.lvwAddressBook.Items.Contains(preSelectDevice.InternalState.ListViewItem) Then

        Common.Forms.Main.lvwAddressBook.SelectItem(preSelectDevice.InternalState.ListViewItem)
      End If

      Gui.DisplayNoEntriesBanner()
    End Sub

    ''' <summary>
    ''' Matches device names in the active book case-insensitively; the first match wins, and
    ''' Nothing means no device matched.
    ''' </summary>
    Friend Shared Function GetDeviceByName(name As String) As Device
      name = name.ToLower

      Startup.App.Exceptions.AdditionalData.Clear("Name", name)

      For Each entry As Device In AddressBooks.Active.Entries
        If entry.General.Name.ToLower = name Then
          Return entry
        End If
      Next

      Return Nothing
    End Function

    ''' <summary>
    ''' Returns the first device flagged as preselected, in book order, or Nothing.
    ''' </summary>
    Friend Shared Function FindPreselectedDevice() As Device
      For Each device As Device In AddressBooks.Active.Entries
        If device.General.IsPreselected Then
          Return device
        End If
      Next
      Return Nothing
    End Function

    ''' <summary>
    ''' The device argument only decides whether the flags are shown; the values themselves are read
    ''' from the current selection.
    ''' </summary>
    Friend Shared Sub SetActiveInstrumentationMenuStates(device As Device)
      Dim canShowInstrumentation As Boolean = Features.Instrumentation AndAlso device IsNot Nothing

      With Common.Forms.Main
        ' UserFired is False while the check marks are set and True again afterwards, so code that
        ' reads it sees these changes as not made by the user.
        .UserFired = False
        .ctxInstrumentation_Active_CpuFrequency.Checked = If(canShowInstrumentation, _selectedDevice.Instrumentation.ShowCpuFrequency, False)
        .ctxInstrumentation_Active_CpuUsage.Checked = If(canShowInstrumentation, _selectedDevice.Instrumentation.ShowCpuUsage, False)
        .ctxInstrumentation_Active_Processes.Checked = If(canShowInstrumentation, _selectedDevice.Instrumentation.ShowProcesses, False)
        .ctxInstrumentation_Active_Uptime.Checked = If(canShowInstrumentation, _selectedDevice.Instrumentation.ShowUptime, False)
        .ctxInstrumentation_Active_NetworkIn.Checked = If(canShowInstrumentation, _selectedDevice.Instrumentation.ShowNetIn, False)
        .ctxInstrumentation_Active_NetworkOut.Checked = If(canShowInstrumentation, _selectedDevice.Instrumentation.ShowNetOut, False)
        .ctxInstrumentation_Active_ReadIO.Checked = If(canShowInstrumentation, _selectedDevice.Instrumentation.ShowReadIO, False)
        .ctxInstrumentation_Active_WriteIO.Checked = If(canShowInstrumentation, _selectedDevice.Instrumentation.ShowWriteIO, False)
        .UserFired = True
      End With
    End Sub

    ''' <summary>
    ''' Tokens are replaced in a fixed order with case-sensitive String.Replace, so %IP or %Name
    ''' stay as typed. When EncodedUrlEntities is on, each device value is URL-encoded first; for
    ''' example, the name Media PC becomes Media+PC.
    ''' </summary>
    Friend Shared Function InjectCodes(device As Device, text As String) As String
      Dim output As String = text

      ' Each replacement works on the previous result, so a device value that itself contains a
      ' later token, such as notes holding %group, has that token expanded too.
      output = output.Replace("%ip", If(Common.Settings.Main.Advanced.EncodedUrlEntities, Net.WebUtility.UrlEncode(device.Network.IP), device.Network.IP))
      output = output.Replace("%name", If(Common.Settings.Main.Advanced.EncodedUrlEntities, Net.WebUtility.UrlEncode(device.General.Name), device.General.Name))
      output = output.Replace("%status", If(Common.Settings.Main.Advanced.EncodedUrlEntities, Net.WebUtility.UrlEncode(device.InternalState.ConnectionStatus.ToString), device.InternalState.ConnectionStatus.ToString))
      output = output.Replace("%port", If(Common.Settings.Main.Advanced.EncodedUrlEntities, Net.WebUtility.UrlEncode(device.Network.Port.ToString), device.Network.Port.ToString))
      output = output.Replace("%notes", If(Common.Settings.Main.Advanced.EncodedUrlEntities, Net.WebUtility.UrlEncode(device.General.Notes), device.General.Notes))
      output = output.Replace("%broadcastaddress", If(Common.Settings.Main.Advanced.EncodedUrlEntities, Net.WebUtility.UrlEncode(device.Network.BroadcastAddress), device.Network.BroadcastAddress))
      output = output.Replace("%macid", If(Common.Settings.Main.Advanced.EncodedUrlEntities, Net.WebUtility.UrlEncode(device.Network.MacID), device.Network.MacID))
      output = output.Replace("%frontend", If(Common.Settings.Main.Advanced.EncodedUrlEntities, Net.WebUtility.UrlEncode(device.General.Frontend), device.General.Frontend))
      output = output.Replace("%group", If(Common.Settings.Main.Advanced.EncodedUrlEntities, Net.WebUtility.UrlEncode(device.General.Group), device.General.Group))
      output = output.Replace("%autoping", If(Common.Settings.Main.Advanced.EncodedUrlEntities, Net.WebUtility.UrlEncode(CType(device.Network.AutoPing, Boolean).ToInteger(True).ToString), CType(device.Network.AutoPing, Boolean).ToInteger(True).ToString))

      ' WoLEX specific
      output = output.Replace("%ticks", Environment.TickCount.ToString)
      ' %ticks and %rnd come from the machine and are never URL-encoded; %rnd differs from call to
      ' call.
      output = output.Replace("%rnd", FW.Utility.Randomisation.NextLong.ToString)
      Try
        ' A format string that DateTime cannot use raises FormatException, and the marker
        ' [datetime error] then takes the place of the token.
        output = output.Replace("%datetime", DateTime.Now.ToString(Common.Settings.Main.Advanced.DateTimeFormatting))
      Catch ex As Exception
        output = output.Replace("%datetime", "[datetime error]")
      End Try
      Try
        ' A failure in any of these system lookups is swallowed and leaves that token unexpanded.
        output = output.Replace("%pcname", Environment.MachineName)
      Catch ex As Exception
      End Try
      Try
        output = output.Replace("%username", SystemInformation.UserName)
      Catch ex As Exception
      End Try
      Try
        output = output.Replace("%userdomainname", Environment.UserDomainName)
      Catch ex As Exception
      End Try

      Return output
    End Function

#End Region

  End Class

End Namespace
