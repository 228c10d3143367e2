' Runs the main window's lifetime and its toolbar. Load sets up the window: theme, column layout,
' title-bar systray button, address books, actions, startup minimising and an optional first ping
' round. Activated and Deactivate recolour the value labels. KeyUp turns keys into
' Keyboard.Perform actions. FormClosing raises Startup's shutdown flag, stops every timer and
' either arms tmrSafeExit or calls its tick handler at once. The toolbar handlers add, import,
' export, edit and remove devices of Core.AddressBooks.Active; imports and removals save the
' address book afterwards, and new entries and imports are capped at Features.TotalDevices.
Imports FW
Imports FW.ExtensionMethods
Imports FW.Forms
Imports FW.Forms.Controls.Metro.WindowButtons
Imports WakeOnLanEX.Common

Namespace Forms
Partial Public Class Main : Inherits MetroForm

  ''' <summary>
  ''' InitializeComponent must run here, before Load reads or restyles any of the designer-created
  ''' controls.
  ''' </summary>
  Public Sub New()
    InitializeComponent()
  End Sub

#Region " Helper Methods "

  ''' <summary>
  ''' Declared WithEvents so its Clicked event reaches MinimiseToSystrayButton_Clicked; Load adds it
  ''' to the title bar's window buttons.
  ''' </summary>
  Friend WithEvents MinimiseToSystrayButton As New MinimiseToTrayButton

#End Region

#Region " Events "

  ''' <summary>
  ''' Order matters: the active address book must be chosen before Core.Actions.Display and
  ''' Settings.Apply run, and UserFired is raised only after every control change made here.
  ''' </summary>
  Private Sub Main_Load(ByVal sender As System.Object, ByVal e As EventArgs) Handles Me.Load
    Icon = My.Resources.Resources.earth2_new.ToIcon
    MetroBackend.ActiveTheme.Apply(ctxAddressBook, tbrMain)
    initialAddressBookLocation = lvwAddressBook.Location

    ' Initialise systray menu and add it to the list of things to theme
    If Startup.App.Parameters.Contains("hidesysmenu") Then
      ' Passing the "hidesysmenu" parameter detaches the system menu.
      SystemMenu.Detach()
    End If

    ' Hide side bar
    splitContainer.Panel2Collapsed = True

    ' Initialise column editor
    If Common.Settings.Main.Advanced.SuppressNotWritableWarning Then
    End If
    ' A failure anywhere in the column setup is only logged, so the window still opens with the
    ' designer's columns.
    Try
      ColumnEditor = New FW.ColumnEditor(lvwAddressBook, Startup.App.Locations.File.Custom("Columns"))
      ' Defaults are filled in before Load reads the stored layout from the same "Columns" path
      ' given to the constructor.
      Common.Settings.PopulateDefaultColumns()
      ColumnEditor.Load(Startup.App.Locations.File.Custom("Columns"))
      ColumnEditor.DisplayColumns()
    Catch ex As Exception
      Startup.App.Logging.Add(String.Format("Error initialising column editor: {0}", ex.Message), FW.AppFramework.Logging.LogLevel.Error, "System")
    End Try

    ' Add ability to minimise to systray to titlebar
    WindowButtons.Buttons.Add(MinimiseToSystrayButton)

    ' Hide certain ui features from the interface
    tbrMain_Menu_PortableMode.Visible = False
    tbrMain_Menu_EditionsSeparator1.Visible = False

    ' Change sorter
    columnSorterMods = New FW.Forms.Controls.ListView.ListViewItemComparer(lvwAddressBook, True)

    ' Load up banner image and text
    picNoEntries_AddEntry.Image = picNoEntries_AddEntry.Image.Opacity(0.75F)
    ' The empty-address-book banner takes its link and gradient colours from the active theme and
    ' fades from the accent to white.
    lnkNoEntries_SyncNow.ActiveLinkColor = MetroBackend.ActiveTheme.Colors.AccentDark
    graNoEntries.StartColor = MetroBackend.ActiveTheme.Colors.Accent
    graNoEntries.EndColor = Color.White

    ' Set safe exit timer to user-defined interval
    tmrSafeExit.Interval = Common.Settings.Main.Advanced.SafeExitInterval

    ' The per-device Instrumentation windows come with the licensed instrumentation.
    tbrMain_Instrumentation.Visible = Features.Instrumentation

    ' Load multiple address book stuff
    If Features.MultipleAddressBooks Then
      ' Display only once everything is loaded
      Core.AddressBooks.Display()
    Else
      ' With a single address book the first entry of List becomes active, so List must hold at
      ' least one book here or indexing throws.
      Core.AddressBooks.Active = Core.AddressBooks.List(0)
    End If

    ' Again, may as well do last or mess cleanup later
    Core.Actions.Display()
    Gui.DisplayPortableMode()

    ' Apply user-defined settings
    Common.Settings.Apply(True)

    ' Add control draggers
    AddFormDragger(tbrMain, graInstrumentation, graNoEntries, labNoEntries_Body, picNoEntries_AddEntry)

    ' Or evaluates both sides; the StartMinimised setting or any one of the five parameters is
    ' enough, and tmrMinimiseOnStartup finishes the minimising later.
    If Common.Settings.Main.Startup.StartMinimised Or
       Startup.App.Parameters.Contains("minimize", "minimise", "hidden", "hide", "boot") Then
      WindowState = FormWindowState.Minimized
      tmrMinimiseOnStartup.Enabled = True
    End If

    ' Developer mode stuff
    Try
      ' The developer menu appears for one fixed account name or the "developer" parameter; any
      ' exception while checking is swallowed so it cannot stop Load.
      If Environment.UserName = "IxveMex" _
        OrElse Startup.App.Parameters.Contains("developer") Then
        tbrMain_Menu_DeveloperSeparator.Visible = True
        tbrMain_Menu_Developer.Visible = True
      End If
    Catch ex As Exception
    End Try

    ' The first ping round runs only when pinging and ping-at-startup are both on, by calling the
    ' timer handler directly with Nothing arguments.
    If Common.Settings.Main.Network.PingAddressBookEntries Then
      If Common.Settings.Main.Network.PingAddressBookEntriesAtStartup Then Network.Ping.PingTimer_Elapsed(Nothing, Nothing)
    End If

    ' Check for registered plugin version checks
    tmrRegisteredPluginVersionCheck.Enabled = True

    ' tmrOneMinute starts only after the rest of Load has finished; FormClosing stops it.
    tmrOneMinute.Start()
    UserFired = True
  End Sub

  ''' <summary>
  ''' Last-column auto-sizing uses the user's padding setting. The banner is brought to the front
  ''' again so the resized list view cannot cover it.
  ''' </summary>
  Private Sub Main_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Resize
    If Common.Settings.Main.Advanced.AutoSizeLastColumn Then
      lvwAddressBook.SetLastColumnSize(FW.Forms.Controls.ListView.ColumnSizeFlag.Last, Common.Settings.Main.Advanced.AutoSizeLastColumnPadding)
    End If
    If graNoEntries.Visible Then graNoEntries.BringToFront()
  End Sub

  ''' <summary>
  ''' The toolbar is repainted, and the value labels plus the banner take either the override colour
  ''' or the theme accent.
  ''' </summary>
  Private Sub Main_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Activated
    tbrMain.Refresh()

    ' The override colour counts only when it is enabled and not Color.Empty; enabled but empty
    ' still gives the theme accent.
    Dim tmpColor As Color = If(Common.Settings.Main.Gui.EnableOverrideAccentColour AndAlso Common.Settings.Main.Gui.OverrideAccentColour.IsEmpty = False,
                               Common.Settings.Main.Gui.OverrideAccentColour, MetroBackend.ActiveTheme.Colors.Accent)

    labInstrumentation_UptimeValue.ForeColor = tmpColor
    labInstrumentation_ProcessesValue.ForeColor = tmpColor
    labInstrumentation_ReadIoValue.ForeColor = tmpColor
    labInstrumentation_WriteIoValue.ForeColor = tmpColor
    labInstrumentation_CpuFreqValue.ForeColor = tmpColor
    labInstrumentation_CpuUsageValue.ForeColor = tmpColor
    labInstrumentation_NetInValue.ForeColor = tmpColor
    labInstrumentation_NetOutValue.ForeColor = tmpColor

    labNoEntries_Title.ForeColor = tmpColor
    labNoEntries_Body.ForeColor = tmpColor
    graNoEntries.StartColor = If(Common.Settings.Main.Gui.EnableOverrideAccentColour AndAlso Common.Settings.Main.Gui.OverrideAccentColour.IsEmpty = False,
                                 Common.Settings.Main.Gui.OverrideAccentColour, MetroBackend.ActiveTheme.Colors.Accent)
  End Sub

  ''' <summary>
  ''' While the window is inactive the value labels are greyed to ControlDark. The banner gradient
  ''' keeps the same accent choice as in Activated.
  ''' </summary>
  Private Sub Main_Deactivate(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Deactivate
    tbrMain.Refresh()

    labInstrumentation_UptimeValue.ForeColor = SystemColors.ControlDark
    labInstrumentation_ProcessesValue.ForeColor = SystemColors.ControlDark
    labInstrumentation_ReadIoValue.ForeColor = SystemColors.ControlDark
    labInstrumentation_WriteIoValue.ForeColor = SystemColors.ControlDark
    labInstrumentation_CpuFreqValue.ForeColor = SystemColors.ControlDark
    labInstrumentation_CpuUsageValue.ForeColor = SystemColors.ControlDark
    labInstrumentation_NetInValue.ForeColor = SystemColors.ControlDark
    labInstrumentation_NetOutValue.ForeColor = SystemColors.ControlDark

    graNoEntries.StartColor = If(Common.Settings.Main.Gui.EnableOverrideAccentColour AndAlso Common.Settings.Main.Gui.OverrideAccentColour.IsEmpty = False,
                                 Common.Settings.Main.Gui.OverrideAccentColour, MetroBackend.ActiveTheme.Colors.Accent)
  End Sub

  Private Sub Main_OnMinimizeButtonClicked(ByVal sender As Object, e As MinimizeButton.OnMinimizeEventArgs) Handles MyBase.OnMinimizeButtonClicked
    ' During shutdown a minimise request is cancelled, so the window stays in view until the exit
    ' completes.
    If Startup.IsShuttingDown Then e.Cancel = True
  End Sub

  ''' <summary>
  ''' Keys act on KeyUp. Delete and Escape act only with no modifier held; the F-keys ignore
  ''' modifiers.
  ''' </summary>
  Private Sub Main_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyUp
    Select Case e.KeyCode
      Case Keys.Help, Keys.F1
        tbrMain_Help.PerformClick()
      Case Keys.W
        ' Ctrl+W follows the CtrlWAction setting; a value that is neither minimise nor exit does
        ' nothing.
        If e.Control Then
          If Common.Settings.Main.Gui.CtrlWAction = Types.SettingsClasses.Gui.CtrlWActions.MinimiseApplication Then
            Keyboard.Perform(Enumerations.KeyAction.App_Minimise)
          ElseIf Common.Settings.Main.Gui.CtrlWAction = Types.SettingsClasses.Gui.CtrlWActions.ExitApplication Then
            Keyboard.Perform(Enumerations.KeyAction.App_Close)
          End If
        End If
      Case Keys.Delete
        ' Delete removes entries only when a device is selected, through the same click handler as
        ' the toolbar button.
        If Core.Devices.SelectedDevice IsNot Nothing Then
          If e.Alt = False AndAlso e.Control = False AndAlso e.Shift = False Then
            tbrMain_RemoveEntry.PerformClick()
          End If
        End If
      Case Keys.Escape
        ' Escape is ignored while a label is being edited, so it only ends the edit there.
        ' Otherwise it runs the user-chosen KeyEscape action.
        If lvwAddressBook.IsEditingLabel = False Then
          If e.Alt = False AndAlso e.Control = False AndAlso e.Shift = False Then
            Keyboard.Perform(Common.Settings.Main.Keyboard.KeyEscape)
          End If
        End If
      Case Keys.F3
        Keyboard.Perform(Enumerations.KeyAction.App_ShowAutoDiscovery)
      Case Keys.F6
        Keyboard.Perform(Enumerations.KeyAction.App_ShowSettings)
      Case Keys.F10
        Keyboard.Perform(Enumerations.KeyAction.App_ShowBackupRestore)
      Case Keys.F11
        Keyboard.Perform(Enumerations.KeyAction.App_CheckForUpdate)
      Case Keys.F12
        Keyboard.Perform(Enumerations.KeyAction.App_ShowLog)
      Case Else
    End Select
  End Sub

  ''' <summary>
  ''' When allowFormClose is set the close goes ahead untouched. Otherwise a safe exit is needed if
  ''' ForceSafeExit is on, or if instrumentation was used and SafeExitInterval is above zero.
  ''' </summary>
  Private Sub Main_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
    If allowFormClose Then Exit Sub

    If Common.Settings.Main.Advanced.ForceSafeExit OrElse (Core.Devices.InstrumentationWasUsed AndAlso
       Common.Settings.Main.Advanced.SafeExitInterval > 0) Then
      ' The close is cancelled so tmrSafeExit can finish the exit later. A second close request
      ' during shutdown stops here, so the timers are not handled twice.
      e.Cancel = True
      If Startup.IsShuttingDown Then Exit Sub
    End If

    ' The flag is set before any timer stops, so the minimise and systray handlers refuse to act
    ' from here on.
    Startup._isShuttingDown = True
    If e.Cancel Then
      ' The busy indicator appears only when the close was cancelled and the window must stay open
      ' during the safe exit.
      busyClosing.BackColor = MetroBackend.ActiveTheme.Colors.Accent
      busyClosing.SegmentInactiveTheme = FW.Themes.AccentedColor.AccentLight
      busyClosing.BringToFront()
      busyClosing.Visible = True
      busyClosing.Start(True)
    End If

    ' Stop instrumentation timer
    tmrInstrumentation.Enabled = False

    ' Stopping this timer keeps it from minimising the window while it closes.
    tmrMinimiseOnStartup.Enabled = False

    ' Stop common timer
    tmrOneMinute.Stop()

    ' Stop registered plugin version check timer
    tmrRegisteredPluginVersionCheck.Enabled = False

    ' The sync-now busy animation and the ping timer stop as well, so only tmrSafeExit remains to
    ' drive the exit.
    busyNoEntries_SyncNow.Stop(True)
    Network.Ping.StopTimer()

    ' Perform a safe exit if required, otherwise exit immediately
    If Common.Settings.Main.Advanced.ForceSafeExit OrElse (Core.Devices.InstrumentationWasUsed AndAlso
       Common.Settings.Main.Advanced.SafeExitInterval > 0) Then
      ' The same condition as above decides this: the timer ticks after the SafeExitInterval set
      ' in Load; otherwise the tick handler runs at once with tmrSafeExit as sender.
      tmrSafeExit.Enabled = True
    Else
      tmrSafeExit_Tick(tmrSafeExit, EventArgs.Empty)
    End If
  End Sub

  Private Sub SystemMenu_AboutClick(ByVal sender As Object, ByVal e As EventArgs) Handles SystemMenu.AboutClick
    tbrMain_About.PerformClick()
  End Sub

  Private Sub MinimiseToSystrayButton_Clicked(ByVal sender As Object, e As FW.Forms.Controls.Metro.WindowButtons.Button.ClickedEventArgs) Handles MinimiseToSystrayButton.Clicked
    If Startup.IsShuttingDown Then Exit Sub
    ' Ignored during shutdown; otherwise the systray toggles the window's visibility.
    Startup.App.Systray.ToggleWindow(-16, -39)
  End Sub

  Private Sub tbrMain_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles tbrMain.DoubleClick

  End Sub

  ''' <summary>
  ''' The toolbar is hidden again only when it is set hidden with reveal-on-hover, and the cursor
  ''' has left the form's client area in screen coordinates.
  ''' </summary>
  Private Sub tbrMain_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles tbrMain.MouseLeave
    If Common.Settings.Main.Gui.ShowAddressBookToolBar = False AndAlso Common.Settings.Main.Gui.ShowAddressBookToolBarOnHover AndAlso Not RectangleToScreen(DisplayRectangle).Contains(MousePosition) Then
      tbrMain.Visible = False
    End If
  End Sub

  ''' <summary>
  ''' At the device limit a message shows and nothing is created. Otherwise pinging stops while the
  ''' editor is open, and a device tied to the active book, with a default name and a creation
  ''' history line, is passed to it in add mode.
  ''' </summary>
  Private Sub tbrMain_AddEntry_ButtonClick(ByVal sender As Object, ByVal e As EventArgs) Handles tbrMain_AddEntry.ButtonClick
    If Core.AddressBooks.Active.Entries.Count >= Features.TotalDevices Then Messages.Feat.TotalDevicesLimitReached() : Exit Sub

    Network.Ping.StopTimer()
    Dim newDevice As New Types.Device(Core.AddressBooks.Active)
    newDevice.General.Name = "New Device"
    newDevice.History.AddItem("Device created.", Types.DeviceClasses.History.Severities.Information)
    Common.Forms.ShowDeviceEditor(Enumerations.EditType.AddEntry, newDevice)
  End Sub

  Private Sub tbrMain_AddEntry_AutoDiscovery_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tbrMain_AddEntry_AutoDiscovery.Click
    Common.Forms.ShowAutoDiscovery()
  End Sub

  Private Sub tbrMain_AddEntry_Import_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tbrMain_AddEntry_Import.Click
    ' Import is refused outright when the active book is already at the device limit.
    If Core.AddressBooks.Active.Entries.Count >= Features.TotalDevices Then Messages.Import.TotalDevicesLimitAlreadyReached() : Exit Sub

    ' The filter starts with a combined "All Supported Formats" pair, then one "Name
    ' (*.ext)|*.ext|" pair per importer. The last character, the trailing pipe, is removed so the
    ' dialog gets an even number of parts.
    Dim filter As String = "All Supported Formats (" & Core.ImportExport.Pools.GetFilterForImporters() & ")|" & Core.ImportExport.Pools.GetFilterForImporters() & "|"
    For Each imp As Core.ImportExport.Import.IImport In Core.ImportExport.Pools.Importers
      filter &= String.Format("{0} (*.{1})|*.{2}|", imp.Information().FormatName, imp.Information().Extension, imp.Information().Extension)
    Next
    filter = filter.RemoveRight(1)

    dlgOpen.Title = "Select file to import..."
    dlgOpen.Filter = filter

    If dlgOpen.ShowDialog(Me) <> DialogResult.OK Then Return

    ' The importer is chosen by the file's extension without its dot, so "list.csv" looks up
    ' "csv"; an unknown extension gives a message and imports nothing.
    Dim imported As Core.ImportExport.Import.IImport = Core.ImportExport.Pools.GetImporterForExtension(System.IO.Path.GetExtension(dlgOpen.FileName).Replace(".", ""))
    If imported Is Nothing Then Messages.Import.NoImporterFoundForExtension() : Exit Sub
    Dim importResult As Core.ImportExport.Import.ImportResult = imported.Perform(dlgOpen.FileName)

    ' The counter starts at the current entry count and rises per added device. With a limit of
    ' 10, 8 entries and 5 imported devices, 2 are added before the limit message ends the loop.
    Dim counter As Integer = Core.AddressBooks.Active.Entries.Count
    For Each dev As Types.Device In importResult.Devices
      If counter >= Features.TotalDevices Then Messages.Import.TotalDevicesLimitReached() : Exit For
      Core.Devices.Add(dev)
      counter += 1
    Next

    ' The list is redrawn with the first selected device passed in, or Nothing when none is
    ' selected, and the book is saved.
    Core.Devices.Display(lvwAddressBook, If(lvwAddressBook.SelectedItems.Count > 0, DirectCast(lvwAddressBook.SelectedItems(0).Tag, Types.Device), Nothing))
    Core.AddressBooks.Save()
  End Sub

  Private Sub tbrMain_AddEntry_Export_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tbrMain_AddEntry_Export.Click
    ' Only exporter pairs make up this filter, with no combined entry, and the trailing pipe is
    ' removed the same way as in import.
    Dim filter As String = ""
    For Each exp As Core.ImportExport.Export.IExport In Core.ImportExport.Pools.Exporters
      filter &= exp.Information().FormatName & " (*." & exp.Information().Extension & ")|*." & exp.Information().Extension & "|"
    Next
    filter = filter.RemoveRight(1)

    dlgSave.Title = "Enter filename and select the format to export in..."
    dlgSave.Filter = filter

    If dlgSave.ShowDialog(Me) <> DialogResult.OK Then Exit Sub

    ' The exporter comes from the typed file name's extension, not from the chosen filter entry.
    Dim exported As Core.ImportExport.Export.IExport = Core.ImportExport.Pools.GetExporterForExtension(System.IO.Path.GetExtension(dlgSave.FileName).Replace(".", ""))
    If exported Is Nothing Then Messages.Export.NoExporterFoundForExtension() : Exit Sub

    ' Only the selected rows are exported; with no selection an empty list is passed to the
    ' exporter.
    Dim toExport As New List(Of Types.Device)
    For Each lvi As ListViewItem In lvwAddressBook.SelectedItems
      toExport.Add(DirectCast(lvi.Tag, Types.Device))
    Next

    ' Any result other than OK goes to the failure message along with the result value.
    Dim exportResult As Enumerations.ExportResult = exported.Perform(dlgSave.FileName, toExport.AsReadOnly())
    If exportResult = Enumerations.ExportResult.OK Then
      Messages.Export.ExportSuccessful()
    Else
      Messages.Export.ExportFailed(exportResult)
    End If
  End Sub

  Private Sub tbrMain_EditEntry_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tbrMain_EditEntry.Click
    If lvwAddressBook.SelectedItems.Count = 0 Then Exit Sub
    ' Editing is refused only when the active book holds more entries than Features.TotalDevices;
    ' being exactly at the limit still allows it.
    If Core.AddressBooks.Active.Entries.Count > Features.TotalDevices Then Exit Sub

    ' Pinging stops before the editor opens on the first selected device.
    Network.Ping.StopTimer()
    Common.Forms.ShowDeviceEditor(Enumerations.EditType.EditEntry, DirectCast(lvwAddressBook.SelectedItems(0).Tag, Types.Device))
  End Sub

  Private Sub tbrMain_RemoveEntry_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tbrMain_RemoveEntry.Click
    If lvwAddressBook.SelectedItems.Count = 0 Then Exit Sub

    Dim dev As Types.Device
    Dim selections As String = ""
    ' Each selected row adds an indented "name: ip (mac)" line, with placeholders for an empty IP
    ' or MAC, for the confirmation text.
    For Each lvi As ListViewItem In lvwAddressBook.Items
      If lvi.Selected Then
        dev = DirectCast(lvi.Tag, Types.Device)
        selections &= String.Format("    {0}: ", dev.General.Name) & String.Format("{0} ({1})", If(dev.Network.IP.IsNotEmpty, dev.Network.IP, "<no ip>"),
                                                                                         If(dev.Network.MacID.IsNotEmpty, dev.Network.MacID, "<no mac>")) & vbNewLine
      End If
    Next
    ' The confirmation is asked only when ConfirmDeviceRemoval is on; answering No leaves the
    ' entries untouched.
    If Common.Settings.Main.Advanced.ConfirmDeviceRemoval Then
      If Startup.App.Message(String.Format("Are you sure you want to remove the following {0}?||{1}", If(lvwAddressBook.SelectedItems.Count > 1, "entries", "entry"), selections), "Remove Selected Entries", MessageBoxButtons.YesNo, MessageBoxIcon.Question, "\t\", "|") = DialogResult.No Then Exit Sub
    End If

    lvwAddressBook.BeginUpdate()
    ' No item keeps the focus while rows go: Mono's list view looks the focused row up by its grouped
    ' display position and fails once rows before it are removed.
    If lvwAddressBook.FocusedItem IsNot Nothing Then lvwAddressBook.FocusedItem.Focused = False
    ' The loop walks backwards so removing row i never shifts a row not yet visited. Each device
    ' is removed from the core list before its row goes.
    For i As Integer = lvwAddressBook.Items.Count - 1 To 0 Step -1
      If lvwAddressBook.Items(i).Selected Then
        dev = DirectCast(lvwAddressBook.Items(i).Tag, Types.Device)
        Core.Devices.Remove(dev)
        lvwAddressBook.Items(i).Remove()
      End If
    Next
    lvwAddressBook.EndUpdate()
    ' Once the rows are gone the empty-book banner is rechecked, in case the list is now empty.
    Gui.DisplayNoEntriesBanner()

    ' Both list handlers are called with Nothing so that state depending on the selection and
    ' check marks updates after the removal.
    lvwAddressBook_SelectedIndexChanged(Nothing, Nothing)
    lvwAddressBook_ItemChecked(Nothing, Nothing)

    ' Save new addressbook
    Core.AddressBooks.Save()
  End Sub

  ''' <summary>
  ''' One instrumentation window opens per selected device, in list order.
  ''' </summary>
  Private Sub tbrMain_Instrumentation_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tbrMain_Instrumentation.Click
    For Each lvi As ListViewItem In lvwAddressBook.Items
      If lvi.Selected Then
        Common.Forms.ShowInstrumentation(DirectCast(lvi.Tag, Types.Device))
      End If
    Next
  End Sub

  Private Sub tbrMain_AddressBooks_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles tbrMain_AddressBooks.SelectedIndexChanged
    ' No selection, index -1, leaves no active book and stores "" as the last selected book.
    ' Otherwise the book's Guid is stored.
    Core.AddressBooks.Active = If(tbrMain_AddressBooks.SelectedIndex > -1, DirectCast(tbrMain_AddressBooks.SelectedItem, Types.AddressBook), Nothing)
    Common.Settings.Main.Gui.LastSelectedAddressBook = If(Core.AddressBooks.Active IsNot Nothing, Core.AddressBooks.Active.Guid, "")
  End Sub

  Private Sub tbrMain_AddressBooksManage_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tbrMain_AddressBooksManage.Click
    ' Opens the manager as the read-only label does.
    If Features.MultipleAddressBooks Then Common.Forms.ShowAddressBookManager()
  End Sub

  Private Sub tbrMain_CustomActions_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tbrMain_CustomActions.Click
    Common.Forms.ShowActionEditor()
  End Sub

  Private Sub tbrMain_About_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tbrMain_About.Click
    If MetroBackend.ActiveTheme.IsAnimating Then MetroBackend.ActiveTheme.FinishAnimation()
    Startup.App.Forms.ShowAbout(Me)
  End Sub

  Private Sub tbrMain_Help_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tbrMain_Help.Click
    Common.Help.Show(Common.Help.OnlineDocumentation.DOMAIN_PRODUCT_DOCUMENTATION)
  End Sub

  ''' <summary>
  ''' The split button's main part clicks the menu item matching DefaultAction; any other action
  ''' type does nothing.
  ''' </summary>
  Private Sub tbrMain_Action_ButtonClick(ByVal sender As Object, ByVal e As EventArgs) Handles tbrMain_Action.ButtonClick
    Select Case Common.Settings.Main.Gui.DefaultAction

      Case Enumerations.ActionType.WakeUp
        tbrMain_Action_WakeUp.PerformClick()

      Case Enumerations.ActionType.LogOff
        tbrMain_Action_LogOff.PerformClick()

      Case Enumerations.ActionType.Restart
        tbrMain_Action_Restart.PerformClick()

      Case Enumerations.ActionType.Shutdown
        tbrMain_Action_Shutdown.PerformClick()

    End Select
  End Sub

  Private Sub tbrMain_Action_Custom_EditList_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tbrMain_Action_Custom_EditList.Click
    Common.Forms.ShowActionEditor()
  End Sub

  Private Sub tbrMain_Action_WakeUp_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tbrMain_Action_WakeUp.Click
    ' The four action items differ only in the ActionType passed; each one passes Nothing and
    ' False.
    Core.Actions.PerformAction(Enumerations.ActionType.WakeUp, Nothing, False)
  End Sub

  Private Sub tbrMain_Action_LogOff_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tbrMain_Action_LogOff.Click
    Core.Actions.PerformAction(Enumerations.ActionType.LogOff, Nothing, False)
  End Sub

  Private Sub tbrMain_Action_Restart_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tbrMain_Action_Restart.Click
    Core.Actions.PerformAction(Enumerations.ActionType.Restart, Nothing, False)
  End Sub

  Private Sub tbrMain_Action_Shutdown_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tbrMain_Action_Shutdown.Click
    Core.Actions.PerformAction(Enumerations.ActionType.Shutdown, Nothing, False)
  End Sub

  Private Sub tbrMain_Menu_ButtonClick(ByVal sender As Object, ByVal e As EventArgs) Handles tbrMain_Menu.ButtonClick
    Common.Forms.ShowSettings()
  End Sub

  Private Sub tbrMain_Menu_Log_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tbrMain_Menu_Log.Click
    Startup.App.Forms.ShowLog(Me)
  End Sub

  ''' <summary>
  ''' The backup/restore setup runs before the dialog opens. If the dialog leaves a restart pending,
  ''' Close goes through FormClosing and its shutdown steps.
  ''' </summary>
  Private Sub tbrMain_Menu_BackupRestore_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tbrMain_Menu_BackupRestore.Click
    Startup.Setup_BackupRestore()
    Startup.App.Forms.ShowBackupRestore(Me)
    ' Close this Main form if we need to so the restart is less complicated and we don't break anything
    ' This will trigger FormClosing
    If Startup.App.Settings.System.RestartRequired Then Close()
  End Sub

  Private Sub tbrMain_Menu_CheckForUpdate_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tbrMain_Menu_CheckForUpdate.Click
    Startup.App.Updates.Check()
  End Sub

#End Region

End Class
End Namespace
