' Holds the program's settings as shared state and pushes their values onto the main form, its
' controls and the network timers. Apply reads Main and sets the update schedule, accent colour,
' toolbar fonts and tooltip, address book view options, status icons, instrumentation interval and
' ping timer, so Forms.Main and its controls must exist before it is called.
' RegisterForUserChangedPrefs and UnregisterForUserChangedPrefs share a flag so the system
' preference handler is attached at most once. PopulateDefaultColumns fills the column editor's
' defaults, and RemoveFeaturesNotAvailableWithinEdition clears licensed options the edition's
' Features flags don't allow.
Imports FW.MetroBackend

Imports System.Xml.Serialization
Imports FW

Namespace Common

    ''' <summary>
    ''' Sets the XML type name that XmlSerializer uses for this class.
    ''' </summary>
    <XmlType("WoLEX.Common.Settings")>
    Friend Class Settings

        ''' <summary>
        ''' The settings instance every method here reads; Apply also writes the clamped
        ''' instrumentation interval back into it.
        ''' </summary>
        Friend Shared Property Main As New WakeOnLanEX.Types.Settings
        Friend Shared Property DoNotSaveSettingsOnExit As Boolean

        ''' <summary>
        ''' Regular and bold copies of the Wake Up button's font, created on the first Apply and
        ''' reused afterwards; the bold one marks the default action.
        ''' </summary>
        Private Shared actionFont As Font
        Private Shared defaultActionFont As Font
        Private Shared currentRenderer As System.Windows.Forms.ToolStripProfessionalRenderer
        ''' <summary>
        ''' Guards the SystemEvents subscription so the handler is added or removed only once,
        ''' however often Apply switches toolbar style.
        ''' </summary>
        Private Shared registeredForUserChangedPrefs As Boolean

        ''' <summary>
        ''' Can be called repeatedly, since each step either replaces a value or compares before
        ''' changing it.
        ''' </summary>
        Friend Shared Sub Apply(ByVal ignoreMetrics As Boolean)

            Startup.App.Updates.CheckScheduleInDays = Main.Startup.CheckForUpdateIntervalInDays

            ' The font styles we need for the toolstrip buttons
            If actionFont Is Nothing Then
                ' Built only once, so later changes to the button's font do not reach these
                ' copies.
                actionFont = New Font(Forms.Main.tbrMain_Action_WakeUp.Font, FontStyle.Regular)
                defaultActionFont = New Font(Forms.Main.tbrMain_Action_WakeUp.Font, FontStyle.Bold)
            End If

            ' Accent colour
            If Main.Gui.EnableOverrideAccentColour Then

                ' Runs only when an override is enabled; otherwise the theme keeps its own accent.
                MetroBackend.ActiveTheme.AnimateToAccent(Main.Gui.OverrideAccentColour, Main.Advanced.AnimationColorSteps)

            End If

            ' Apply the renderers (if any)
            MetroBackend.ActiveTheme.UpdateRenderers()

            ' Apply the active accent colour to UI elements
            MetroBackend.ActiveTheme.Apply(Forms.Main.tbrMain, Forms.Main.ctxAddressBook, Forms.Main.ctxInstrumentation, Forms.Main.ctxSendAction)
            ' The accent animation above may still be running, so the banner takes its target colour.
            Forms.Main.graNoEntries.StartColor = If(Main.Gui.EnableOverrideAccentColour, Main.Gui.OverrideAccentColour, MetroBackend.ActiveTheme.Colors.Accent)

            ' Now for the toolbar style
            Select Case Main.Gui.ToolbarStyle

                ' The Metro style follows system colour and general preference changes; any other
                ' style detaches that handler.
                Case Enumerations.ToolbarStyle.Metro
                RegisterForUserChangedPrefs()

                Case Else
                UnregisterForUserChangedPrefs()

            End Select

            ' Set the default action's button font
            For Each action As ToolStripItem In Forms.Main.tbrMain_Action.DropDownItems

                ' Only menu items are restyled, so separators and other items in the drop-down are
                ' skipped.
                If TypeOf action Is ToolStripMenuItem Then

                    ' Each item's Tag holds an action's name as text, compared with the default
                    ' action's enum name; the match gets the bold font and sets the button tooltip
                    ' with that name in upper case.
                    If CStr(action.Tag) <> Main.Gui.DefaultAction.ToString Then

                        action.Font = actionFont

                    Else

                        action.Font = defaultActionFont
                        Forms.Main.tbrMain_Action.ToolTipText = String.Format("Click to {0} the checkmarked devices, or click the right-most arrow for other actions", Main.Gui.DefaultAction.ToString.ToUpper)

                    End If

                End If

            Next

            ' Custom Actions menu
            Forms.Main.tbrMain_Action_Custom.Visible = Main.Gui.ShowCustomActionsMenu
            ' Applies the custom actions menu's state to the address book.
            Gui.UpdateCustomActionsAddressBookState()

            ' Window Buttons
            Forms.Main.MinimiseToSystrayButton.Visible = Main.Gui.ShowMinimiseToSystrayButton

            ' The Address Book
            If Forms.Main.ctxAddressBook_View_ShowHeaders.Checked <> Main.Gui.ShowAddressBookHeaders Then Forms.Main.ctxAddressBook_View_ShowHeaders.PerformClick()
            ' PerformClick runs the item's click handling rather than only setting Checked, and it
            ' is done only when the state differs because a click toggles it.
            If Forms.Main.ctxAddressBook_View_ToolBar_ShowToolBar.Checked <> Main.Gui.ShowAddressBookToolBar Then Forms.Main.ctxAddressBook_View_ToolBar_ShowToolBar.PerformClick()
            ' Here Checked is set directly, so only the checkmark changes and no click handling
            ' runs.
            If Forms.Main.ctxAddressBook_View_ToolBar_ShowOnHover.Checked <> Main.Gui.ShowAddressBookToolBarOnHover Then Forms.Main.ctxAddressBook_View_ToolBar_ShowOnHover.Checked = Main.Gui.ShowAddressBookToolBarOnHover
            Forms.Main.ctxAddressBook_View_Window_Locked.Checked = Main.Gui.WindowLocked
            ' The lock is applied both to the menu checkmark and to the window itself.
            Gui.SetMainWindowLockState(Main.Gui.WindowLocked)

            ' Icons
            Dim iconState_Unknown As Image = Nothing
            ' These stay Nothing if IconStyle matches none of the five cases below.
            Dim iconState_Online As Image = Nothing
            Dim iconState_Offline As Image = Nothing
            Dim iconState_Error As Image = Nothing
            Dim iconState_FatalError As Image = Nothing

            ' Load the icon theme into the address book
            Select Case Main.Gui.IconStyle

                ' In every style the error and fatal error states share the same red icon.
                Case Types.SettingsClasses.Gui.IconStyles.CircleGlass
                iconState_Unknown = My.Resources.bullet_ball_glass_yellow_faded
                iconState_Online = My.Resources.bullet_ball_glass_green
                iconState_Offline = My.Resources.bullet_ball_glass_grey_faded
                iconState_Error = My.Resources.bullet_ball_glass_red
                iconState_FatalError = My.Resources.bullet_ball_glass_red

                Case Types.SettingsClasses.Gui.IconStyles.CircleMatt
                iconState_Unknown = My.Resources.bullet_ball_yellow_faded
                iconState_Online = My.Resources.bullet_ball_green
                iconState_Offline = My.Resources.bullet_ball_grey_faded
                iconState_Error = My.Resources.bullet_ball_red
                iconState_FatalError = My.Resources.bullet_ball_red

                Case Types.SettingsClasses.Gui.IconStyles.SquareGlass
                iconState_Unknown = My.Resources.bullet_square_glass_yellow_faded
                iconState_Online = My.Resources.bullet_square_glass_green
                iconState_Offline = My.Resources.bullet_square_glass_grey_faded
                iconState_Error = My.Resources.bullet_square_glass_red
                iconState_FatalError = My.Resources.bullet_square_glass_red

                Case Types.SettingsClasses.Gui.IconStyles.SquareMatt
                iconState_Unknown = My.Resources.bullet_square_yellow_faded
                iconState_Online = My.Resources.bullet_square_green
                iconState_Offline = My.Resources.bullet_square_grey_faded
                iconState_Error = My.Resources.bullet_square_red
                iconState_FatalError = My.Resources.bullet_square_red

                Case Types.SettingsClasses.Gui.IconStyles.SquareFlat
                iconState_Unknown = My.Resources.bullet_square_flat_yellow_faded
                iconState_Online = My.Resources.bullet_square_flat_green
                iconState_Offline = My.Resources.bullet_square_flat_grey_faded
                iconState_Error = My.Resources.bullet_square_flat_red
                iconState_FatalError = My.Resources.bullet_square_flat_red

            End Select

            With Forms.Main.imlImages

                ' Old images are removed by key before the new set is added, so the address book,
                ' which finds images by these keys, shows the newly chosen style.
                If .Images.ContainsKey("state_unknown") Then .Images.RemoveByKey("state_unknown")
                If .Images.ContainsKey("state_online") Then .Images.RemoveByKey("state_online")
                If .Images.ContainsKey("state_offline") Then .Images.RemoveByKey("state_offline")
                If .Images.ContainsKey("state_error") Then .Images.RemoveByKey("state_error")
                If .Images.ContainsKey("state_fatalerror") Then .Images.RemoveByKey("state_fatalerror")

                .Images.Add("state_unknown", iconState_Unknown)
                .Images.Add("state_online", iconState_Online)
                .Images.Add("state_offline", iconState_Offline)
                .Images.Add("state_error", iconState_Error)
                .Images.Add("state_fatalerror", iconState_FatalError)

                ' Redraws the list view so existing rows show the new icons at once.
                Forms.Main.lvwAddressBook.Refresh()

            End With

            Forms.Main.lvwAddressBook.BringToFront()
            Gui.ShowAddressBookIndicator()

            ' The instrumentation timer
            If Forms.Main.tmrInstrumentation.Interval <> Main.Network.InstrumentationInterval Then

                ' The timer is paused while its interval changes and restarted only if it was
                ' running before.
                Dim wasEnabled As Boolean = Forms.Main.tmrInstrumentation.Enabled

                If wasEnabled Then Forms.Main.tmrInstrumentation.Enabled = False

                ' The setting is clamped before it is given to the timer: a value of 5 becomes 16,
                ' and a value above Integer.MaxValue - 1 becomes Integer.MaxValue - 2 so the
                ' conversion to Integer fits.
                If Main.Network.InstrumentationInterval < 16 Then Main.Network.InstrumentationInterval = 16
                If Main.Network.InstrumentationInterval > Integer.MaxValue - 1 Then Main.Network.InstrumentationInterval = Integer.MaxValue - 2
                Forms.Main.tmrInstrumentation.Interval = CType(Main.Network.InstrumentationInterval, Integer)

                If wasEnabled Then Forms.Main.tmrInstrumentation.Enabled = True

                For Each instrumentItem As ToolStripItem In Forms.Main.ctxInstrumentation_UpdateRate.DropDownItems
                    If TypeOf instrumentItem Is ToolStripMenuItem Then
                        With CType(instrumentItem, ToolStripMenuItem)
                            ' Each update rate item's shortcut display text holds its interval in
                            ' milliseconds, so an item showing "1000" is checked when the interval
                            ' is 1000; that text must be numeric for the conversion to succeed,
                            ' and the checks update only when the interval changed.
                            .Checked = CType(.ShortcutKeyDisplayString, Integer) = Main.Network.InstrumentationInterval
                        End With
                    End If
                Next

            End If

            ' Pinging
            WakeOnLanEX.Network.Ping.SetupTimer(Main.Network.PingAddressBookEntriesInterval)
            ' The timer always gets the configured interval but is started only when auto-ping is
            ' on; this method does not stop it otherwise.
            If Main.Network.PingAddressBookEntries Then WakeOnLanEX.Network.Ping.StartTimer()

        End Sub

        ''' <summary>
        ''' Turns off saved options the current edition's Features flags don't include, so settings
        ''' loaded from elsewhere cannot enable them.
        ''' </summary>
        Friend Shared Sub RemoveFeaturesNotAvailableWithinEdition()

            With Main.LicensedFeatures

                If Not Features.StaggeredWakeUp AndAlso .StaggerWakeUp Then
                    .StaggerWakeUp = False
                End If

                If Not Features.LcdKeyboard AndAlso .LogitechLcd Then
                    .LogitechLcd = Enumerations.LogitechLcdStyle.None
                End If

            End With

        End Sub

        ''' <summary>
        ''' Calling this again while registered does nothing.
        ''' </summary>
        Friend Shared Sub RegisterForUserChangedPrefs()
            If Not registeredForUserChangedPrefs Then
                AddHandler Microsoft.Win32.SystemEvents.UserPreferenceChanged, AddressOf UserPreferenceChanged
                registeredForUserChangedPrefs = True
            End If
        End Sub

        ''' <summary>
        ''' Calling this while not registered does nothing.
        ''' </summary>
        Friend Shared Sub UnregisterForUserChangedPrefs()
            If registeredForUserChangedPrefs Then
                RemoveHandler Microsoft.Win32.SystemEvents.UserPreferenceChanged, AddressOf UserPreferenceChanged
                registeredForUserChangedPrefs = False
            End If
        End Sub

        ''' <summary>
        ''' Adds ten columns; only Name, IP and Status are visible by default, and Name is the only
        ''' column that cannot be hidden.
        ''' </summary>
        Friend Shared Sub PopulateDefaultColumns()
            AddColumnItem("name", "Name", 100, True, False, "The name of this entry.")
            AddColumnItem("ip", "IP", 100, True, True, "The IP address of this entry.")
            AddColumnItem("port", "Port", 60, False, True, "The port of this entry.")
            AddColumnItem("macid", "MAC ID", 100, False, True, "The MAC-ID. Required for waking up the entry.")
            AddColumnItem("broadcastaddress", "Broadcast Address", 100, False, True, "The Broadcast address.")
            AddColumnItem("frontend", "Frontend", 150, False, True, "The frontend for the entry, if available.")
            AddColumnItem("status", "Status", 122, True, True, "The status or last action for this entry.")
            AddColumnItem("autoping", "Auto Ping", 60, False, True, "If True, the entry will be auto-pinged for status.")
            AddColumnItem("notes", "Notes", 160, False, True, "General notes.")
            AddColumnItem("group", "Group", 100, False, True, "The group this entry belongs to.")
        End Sub

        Private Shared Sub AddColumnItem(ByVal name As String, ByVal text As String, ByVal width As Integer, ByVal visible As Boolean, ByVal canBeHidden As Boolean, ByVal description As String)
            Forms.Main.ColumnEditor.DefaultColumns.Add(New FW.ColumnEditor.Column(name, text, Nothing, width, visible, canBeHidden, description))
        End Sub

        Private Shared Sub UserPreferenceChanged(ByVal sender As Object, ByVal e As Microsoft.Win32.UserPreferenceChangedEventArgs)

            ' Only colour and general preference changes refresh the desktop window manager
            ' properties; other categories are ignored.
            If (e.Category = Microsoft.Win32.UserPreferenceCategory.Color OrElse e.Category = Microsoft.Win32.UserPreferenceCategory.General) Then

                DesktopWindowManager.RefreshProperties()

            End If

        End Sub

    End Class

End Namespace
