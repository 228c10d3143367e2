Imports FW.Forms

Namespace Forms
Partial Class Settings
    Inherits MetroForm

    <DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        components = New ComponentModel.Container()
        Dim resources As ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(Settings))
        Me.prpAdvanced = New System.Windows.Forms.PropertyGrid()
        Me.imlImages = New System.Windows.Forms.ImageList(Me.components)
        Me.graBottom = New FW.Forms.Controls.GradientPanel()
        Me.lnkNotice = New System.Windows.Forms.LinkLabel()
        Me.cmdSave = New FW.Forms.Controls.Metro.MetroButton()
        Me.cmdCancel = New FW.Forms.Controls.Metro.MetroButton()
        Me.ToolTip = New FW.Forms.Controls.ToolTipEx(Me.components)
        Me.chkStartup_StartMinimised = New FW.Forms.Controls.Metro.MetroCheckBox()
        Me.chkStartup_StartWithWindows = New FW.Forms.Controls.Metro.MetroCheckBox()
        Me.chkInterface_ShowCustomActionsMenu = New FW.Forms.Controls.Metro.MetroCheckBox()
        Me.cboInterface_DoubleClickAction = New FW.Forms.Controls.ComboBoxEx()
        Me.chkInterface_OverrideColourAccent = New FW.Forms.Controls.Metro.MetroCheckBox()
        Me.numInterface_ShowNotificationWindowInterval = New System.Windows.Forms.NumericUpDown()
        Me.chkInterface_AutomaticallyResizeColumns = New FW.Forms.Controls.Metro.MetroCheckBox()
        Me.cboInterface_DefaultAction = New FW.Forms.Controls.ComboBoxEx()
        Me.chkInterface_DoNotRepositionWindow = New FW.Forms.Controls.Metro.MetroCheckBox()
        Me.chkNetwork_PingAddressBookEntriesAtStartup = New FW.Forms.Controls.Metro.MetroCheckBox()
        Me.cboInterface_CtrlWAction = New FW.Forms.Controls.ComboBoxEx()
        Me.chkInterface_ShowMinimiseToTrayButton = New FW.Forms.Controls.Metro.MetroCheckBox()
        Me.numAdvanced_StaggerWakeUp = New System.Windows.Forms.NumericUpDown()
        Me.chkStartup_CheckForUpdates = New FW.Forms.Controls.Metro.MetroCheckBox()
        Me.swaInterface_OverrideColourAccent = New FW.Forms.Controls.SimpleLabel()
        Me.chkInterface_ShowNotificationWindow = New FW.Forms.Controls.Metro.MetroCheckBox()
        Me.labInterface_ShowNotificationWindow_Info = New System.Windows.Forms.Label()
        Me.numNetwork_PingAddressBookEntriesInterval = New System.Windows.Forms.NumericUpDown()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.chkNetwork_PingAddressBookEntries = New FW.Forms.Controls.Metro.MetroCheckBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.numNetwork_PingAddressBookEntriesIntervalTimeOut = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.numNetwork_PingAddressBookEntriesThreads = New System.Windows.Forms.NumericUpDown()
        Me.cboProfessional_LogitechLcdStyle = New FW.Forms.Controls.ComboBoxEx()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.labInterface_CtrlWAction = New System.Windows.Forms.Label()
        Me.labInterface_DoubleClickAction = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkAdvanced_StaggerWakeUp = New FW.Forms.Controls.Metro.MetroCheckBox()
        Me.numAdvanced_StaggerWakeUp_NumberOfDevices = New System.Windows.Forms.NumericUpDown()
        Me.labAdvanced_StaggerWakeUp_NumberOfDevices = New FW.Forms.Controls.Metro.MetroLabel()
        Me.labInterface_IconStyle = New System.Windows.Forms.Label()
        Me.cboInterface_IconStyle = New FW.Forms.Controls.ComboBoxEx()
        Me.labNetwork_InstrumentationInterval = New System.Windows.Forms.Label()
        Me.numNetwork_InstrumentationInterval = New System.Windows.Forms.NumericUpDown()
        Me.chkInterface_ShowReadOnlyIndicator = New FW.Forms.Controls.Metro.MetroCheckBox()
        Me.cboInterface_NotificationBackgroundStyle = New FW.Forms.Controls.ComboBoxEx()
        Me.labInterface_NotificationBackgroundStyle = New System.Windows.Forms.Label()
        Me.cboInterface_NotificationIconStyle = New FW.Forms.Controls.ComboBoxEx()
        Me.labInterface_NotificationIconStyle = New System.Windows.Forms.Label()
        Me.cboInterface_NotificationPosition = New FW.Forms.Controls.ComboBoxEx()
        Me.labInterface_NotificationPosition = New System.Windows.Forms.Label()
        Me.lnkInterface_Notification_Preview = New FW.Forms.Controls.Metro.MetroLinkLabel()
        Me.sepInterface_Notification = New FW.Forms.Controls.Separator()
        Me.sepNetwork_Instrumentation = New FW.Forms.Controls.Separator()
        Me.panelAdvanced = New FW.Forms.Controls.Metro.MetroPanel()
        Me.graMenu = New FW.Forms.Controls.GradientPanel()
        Me.lnkMenu_EnterpriseEdition = New System.Windows.Forms.LinkLabel()
        Me.lnkMenu_HomeEdition = New System.Windows.Forms.LinkLabel()
        Me.lnkMenu_Network = New System.Windows.Forms.LinkLabel()
        Me.lnkMenu_Advanced = New System.Windows.Forms.LinkLabel()
        Me.lnkMenu_Interface = New System.Windows.Forms.LinkLabel()
        Me.lnkMenu_Startup = New System.Windows.Forms.LinkLabel()
        Me.labDocumentation = New System.Windows.Forms.LinkLabel()
        Me.panelEnterpriseEdition = New FW.Forms.Controls.Metro.MetroPanel()
        Me.labAdvanced_StaggerWakeUp_NumberOfDevices_Info = New FW.Forms.Controls.Metro.MetroLabel()
        Me.tbrAdvanced_StaggerWakeUp = New System.Windows.Forms.ToolStrip()
        Me.tbrAdvanced_StaggerWakeUp_Intervals = New System.Windows.Forms.ToolStripDropDownButton()
        Me.tbrAdvanced_StaggerWakeUp_Intervals_01 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tbrAdvanced_StaggerWakeUp_Intervals_12 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tbrAdvanced_StaggerWakeUp_Intervals_02 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tbrAdvanced_StaggerWakeUp_Intervals_03 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tbrAdvanced_StaggerWakeUp_Intervals_04 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tbrAdvanced_StaggerWakeUp_Intervals_05 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tbrAdvanced_StaggerWakeUp_Intervals_06 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tbrAdvanced_StaggerWakeUp_Intervals_07 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tbrAdvanced_StaggerWakeUp_Intervals_08 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tbrAdvanced_StaggerWakeUp_Intervals_09 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tbrAdvanced_StaggerWakeUp_Intervals_10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tbrAdvanced_StaggerWakeUp_Intervals_11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.labAdvanced_StaggerWakeUp = New FW.Forms.Controls.Metro.MetroLabel()
        Me.panelStartup = New FW.Forms.Controls.Metro.MetroPanel()
        Me.panelInterface = New FW.Forms.Controls.Metro.MetroPanel()
        Me.sepInterface_MouseKeyboard = New FW.Forms.Controls.Separator()
        Me.panelNetwork = New FW.Forms.Controls.Metro.MetroPanel()
        Me.panelHomeEdition = New FW.Forms.Controls.Metro.MetroPanel()
        Me.labAdvanced_LogitechLCD = New System.Windows.Forms.Label()
        Me.graBottom.SuspendLayout()
        CType(Me.numInterface_ShowNotificationWindowInterval, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numAdvanced_StaggerWakeUp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numNetwork_PingAddressBookEntriesInterval, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numNetwork_PingAddressBookEntriesIntervalTimeOut, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numNetwork_PingAddressBookEntriesThreads, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numAdvanced_StaggerWakeUp_NumberOfDevices, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numNetwork_InstrumentationInterval, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelAdvanced.SuspendLayout()
        Me.graMenu.SuspendLayout()
        Me.panelEnterpriseEdition.SuspendLayout()
        Me.tbrAdvanced_StaggerWakeUp.SuspendLayout()
        Me.panelStartup.SuspendLayout()
        Me.panelInterface.SuspendLayout()
        Me.panelNetwork.SuspendLayout()
        Me.panelHomeEdition.SuspendLayout()
        Me.SuspendLayout()
        '
        'WindowSizerBottom
        '
        Me.WindowSizerBottom.Location = New System.Drawing.Point(2, 406)
        Me.WindowSizerBottom.Size = New System.Drawing.Size(709, 10)
        '
        'WindowSizerBottomRight
        '
        Me.WindowSizerBottomRight.Location = New System.Drawing.Point(712, 398)
        '
        'WindowSizerRight
        '
        Me.WindowSizerRight.Location = New System.Drawing.Point(722, 30)
        Me.WindowSizerRight.Size = New System.Drawing.Size(9, 376)
        '
        'WindowSizerLeft
        '
        Me.WindowSizerLeft.Size = New System.Drawing.Size(9, 376)
        '
        'WindowButtons
        '
        Me.WindowButtons.BackTheme = FW.Themes.AccentedColor.Clear
        Me.WindowButtons.Location = New System.Drawing.Point(707, 1)
        Me.WindowButtons.Size = New System.Drawing.Size(24, 23)
        '
        'prpAdvanced
        '
        Me.prpAdvanced.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.prpAdvanced.BackColor = System.Drawing.SystemColors.Control
        Me.prpAdvanced.CategoryForeColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.prpAdvanced.LineColor = System.Drawing.SystemColors.ControlDark
        Me.prpAdvanced.Location = New System.Drawing.Point(0, 2)
        Me.prpAdvanced.Name = "prpAdvanced"
        Me.prpAdvanced.Size = New System.Drawing.Size(725, 336)
        Me.prpAdvanced.TabIndex = 0
        Me.prpAdvanced.ToolbarVisible = False
        '
        'imlImages
        '
        Me.imlImages.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.imlImages.ImageSize = New System.Drawing.Size(16, 16)
        Me.imlImages.TransparentColor = System.Drawing.Color.Transparent
        '
        'graBottom
        '
        Me.graBottom.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.graBottom.BackColor = System.Drawing.Color.Gainsboro
        Me.graBottom.BorderHighlight = System.Drawing.SystemColors.ControlDark
        Me.graBottom.BorderLowlight = System.Drawing.SystemColors.ControlLightLight
        Me.graBottom.Controls.Add(Me.lnkNotice)
        Me.graBottom.Controls.Add(Me.cmdSave)
        Me.graBottom.Controls.Add(Me.cmdCancel)
        Me.graBottom.DisplayGradient = False
        Me.graBottom.EndColor = System.Drawing.Color.White
        Me.graBottom.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.graBottom.Location = New System.Drawing.Point(1, 380)
        Me.graBottom.MiddleColor = System.Drawing.SystemColors.AppWorkspace
        Me.graBottom.Name = "graBottom"
        Me.graBottom.Size = New System.Drawing.Size(729, 36)
        Me.graBottom.StartColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.graBottom.TabIndex = 1
        Me.graBottom.TitleColor = System.Drawing.SystemColors.ControlText
        Me.graBottom.TitleFont = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        '
        'lnkNotice
        '
        Me.lnkNotice.BackColor = System.Drawing.Color.Transparent
        Me.lnkNotice.Image = My.Resources.Resources.sign_warning2
        Me.lnkNotice.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lnkNotice.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnkNotice.LinkColor = System.Drawing.Color.MistyRose
        Me.lnkNotice.Location = New System.Drawing.Point(10, 10)
        Me.lnkNotice.Name = "lnkNotice"
        Me.lnkNotice.Size = New System.Drawing.Size(329, 17)
        Me.lnkNotice.TabIndex = 25
        Me.lnkNotice.TabStop = True
        Me.lnkNotice.Text = "Not available in the {edition} Edition; click for upgrade info"
        Me.lnkNotice.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip.SetToolTip(Me.lnkNotice, "Not Available in the Free Edition|Click for more information on upgrading...|WARN" & _
        "ING")
        Me.lnkNotice.Visible = False
        '
        'cmdSave
        '
        Me.cmdSave.BackColor = System.Drawing.Color.Transparent
        Me.cmdSave.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.cmdSave.Location = New System.Drawing.Point(547, 7)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(86, 23)
        Me.cmdSave.TabIndex = 9
        Me.cmdSave.Text = "&Save"
        Me.ToolTip.SetToolTip(Me.cmdSave, "&Save|Click to save any changes made...")
        Me.cmdSave.UseVisualStyleBackColor = False
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.Color.Transparent
        Me.cmdCancel.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.cmdCancel.Location = New System.Drawing.Point(637, 7)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(86, 23)
        Me.cmdCancel.TabIndex = 8
        Me.cmdCancel.Text = "&Cancel"
        Me.ToolTip.SetToolTip(Me.cmdCancel, "&Cancel|Discard any changes that have been made...")
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'ToolTip
        '
        Me.ToolTip.AutoPopDelay = 32766
        Me.ToolTip.FieldSeparator = New Char() {"|"c}
        Me.ToolTip.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.ToolTip.InitialDelay = 500
        Me.ToolTip.OwnerDraw = True
        Me.ToolTip.ReshowDelay = 100
        Me.ToolTip.SubtitleColor = System.Drawing.SystemColors.HotTrack
        '
        'chkStartup_StartMinimised
        '
        Me.chkStartup_StartMinimised.AutoSize = True
        Me.chkStartup_StartMinimised.BackColor = System.Drawing.Color.Transparent
        Me.chkStartup_StartMinimised.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.chkStartup_StartMinimised.Location = New System.Drawing.Point(24, 22)
        Me.chkStartup_StartMinimised.Name = "chkStartup_StartMinimised"
        Me.chkStartup_StartMinimised.Size = New System.Drawing.Size(105, 17)
        Me.chkStartup_StartMinimised.TabIndex = 0
        Me.chkStartup_StartMinimised.Text = "Start &minimised"
        Me.ToolTip.SetToolTip(Me.chkStartup_StartMinimised, "Hide the main window to the system tray when starting.")
        Me.chkStartup_StartMinimised.UseVisualStyleBackColor = False
        '
        'chkStartup_StartWithWindows
        '
        Me.chkStartup_StartWithWindows.AutoSize = True
        Me.chkStartup_StartWithWindows.BackColor = System.Drawing.Color.Transparent
        Me.chkStartup_StartWithWindows.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.chkStartup_StartWithWindows.Location = New System.Drawing.Point(24, 46)
        Me.chkStartup_StartWithWindows.Name = "chkStartup_StartWithWindows"
        Me.chkStartup_StartWithWindows.Size = New System.Drawing.Size(128, 17)
        Me.chkStartup_StartWithWindows.TabIndex = 1
        Me.chkStartup_StartWithWindows.Text = "Start with &Windows"
        Me.ToolTip.SetToolTip(Me.chkStartup_StartWithWindows, "Start WoLEX when the computer starts.")
        Me.chkStartup_StartWithWindows.UseVisualStyleBackColor = False
        '
        'chkInterface_ShowCustomActionsMenu
        '
        Me.chkInterface_ShowCustomActionsMenu.AutoSize = True
        Me.chkInterface_ShowCustomActionsMenu.BackColor = System.Drawing.Color.Transparent
        Me.chkInterface_ShowCustomActionsMenu.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.chkInterface_ShowCustomActionsMenu.Location = New System.Drawing.Point(24, 22)
        Me.chkInterface_ShowCustomActionsMenu.Name = "chkInterface_ShowCustomActionsMenu"
        Me.chkInterface_ShowCustomActionsMenu.Size = New System.Drawing.Size(170, 17)
        Me.chkInterface_ShowCustomActionsMenu.TabIndex = 0
        Me.chkInterface_ShowCustomActionsMenu.Text = "Show Custom &Actions menu"
        Me.ToolTip.SetToolTip(Me.chkInterface_ShowCustomActionsMenu, "Display the Custom Actions menu (if it has at least one entry) within the toolbar" & _
                " of the main window.")
        Me.chkInterface_ShowCustomActionsMenu.UseVisualStyleBackColor = False
        '
        'cboInterface_DoubleClickAction
        '
        Me.cboInterface_DoubleClickAction.BackColor = System.Drawing.Color.White
        Me.cboInterface_DoubleClickAction.ComboBoxStyle = FW.Forms.Controls.ComboBoxEx.ComboBoxStyleFlag.RoundedCorners
        Me.cboInterface_DoubleClickAction.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
        Me.cboInterface_DoubleClickAction.DropDownBackEndColor = System.Drawing.SystemColors.Window
        Me.cboInterface_DoubleClickAction.DropDownBackStartColor = System.Drawing.SystemColors.Window
        Me.cboInterface_DoubleClickAction.DropDownHeight = 200
        Me.cboInterface_DoubleClickAction.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboInterface_DoubleClickAction.FormattingEnabled = True
        Me.cboInterface_DoubleClickAction.HighlightOverrideColor = System.Drawing.Color.Empty
        Me.cboInterface_DoubleClickAction.HighlightStyle = FW.Forms.Controls.ComboBoxEx.HighlightStyleFlag.TextOnly
        Me.cboInterface_DoubleClickAction.IntegralHeight = False
        Me.cboInterface_DoubleClickAction.Location = New System.Drawing.Point(186, 242)
        Me.cboInterface_DoubleClickAction.Name = "cboInterface_DoubleClickAction"
        Me.cboInterface_DoubleClickAction.Size = New System.Drawing.Size(192, 23)
        Me.cboInterface_DoubleClickAction.TabIndex = 10
        Me.ToolTip.SetToolTip(Me.cboInterface_DoubleClickAction, "Double-Click Action|The default action to peform when clicking on the Send toolba" & _
                "r button within the main window.")
        '
        'chkInterface_OverrideColourAccent
        '
        Me.chkInterface_OverrideColourAccent.AutoSize = True
        Me.chkInterface_OverrideColourAccent.BackColor = System.Drawing.Color.Transparent
        Me.chkInterface_OverrideColourAccent.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.chkInterface_OverrideColourAccent.Location = New System.Drawing.Point(24, 160)
        Me.chkInterface_OverrideColourAccent.Name = "chkInterface_OverrideColourAccent"
        Me.chkInterface_OverrideColourAccent.Size = New System.Drawing.Size(142, 17)
        Me.chkInterface_OverrideColourAccent.TabIndex = 7
        Me.chkInterface_OverrideColourAccent.Text = "&Override accent colour"
        Me.ToolTip.SetToolTip(Me.chkInterface_OverrideColourAccent, "Override the system's (user settable) accent colour.")
        Me.chkInterface_OverrideColourAccent.UseVisualStyleBackColor = False
        '
        'numInterface_ShowNotificationWindowInterval
        '
        Me.numInterface_ShowNotificationWindowInterval.Enabled = False
        Me.numInterface_ShowNotificationWindowInterval.Location = New System.Drawing.Point(269, 65)
        Me.numInterface_ShowNotificationWindowInterval.Maximum = New Decimal(New Integer() {600, 0, 0, 0})
        Me.numInterface_ShowNotificationWindowInterval.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numInterface_ShowNotificationWindowInterval.Name = "numInterface_ShowNotificationWindowInterval"
        Me.numInterface_ShowNotificationWindowInterval.Size = New System.Drawing.Size(59, 22)
        Me.numInterface_ShowNotificationWindowInterval.TabIndex = 4
        Me.numInterface_ShowNotificationWindowInterval.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip.SetToolTip(Me.numInterface_ShowNotificationWindowInterval, "Notification Display Time|The time, in seconds, to display the notification pop-u" & _
                "p for." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Setting to zero (0) will display the notifica" & _
                "tion indefinitely until it is clicked upon.")
        Me.numInterface_ShowNotificationWindowInterval.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'chkInterface_AutomaticallyResizeColumns
        '
        Me.chkInterface_AutomaticallyResizeColumns.AutoSize = True
        Me.chkInterface_AutomaticallyResizeColumns.BackColor = System.Drawing.Color.Transparent
        Me.chkInterface_AutomaticallyResizeColumns.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.chkInterface_AutomaticallyResizeColumns.Location = New System.Drawing.Point(24, 114)
        Me.chkInterface_AutomaticallyResizeColumns.Name = "chkInterface_AutomaticallyResizeColumns"
        Me.chkInterface_AutomaticallyResizeColumns.Size = New System.Drawing.Size(189, 17)
        Me.chkInterface_AutomaticallyResizeColumns.TabIndex = 5
        Me.chkInterface_AutomaticallyResizeColumns.Text = "Automatically resize last &column"
        Me.ToolTip.SetToolTip(Me.chkInterface_AutomaticallyResizeColumns, "Automatically resize the last column within the Address Book list so there is no " & _
                "wasted space.")
        Me.chkInterface_AutomaticallyResizeColumns.UseVisualStyleBackColor = False
        '
        'cboInterface_DefaultAction
        '
        Me.cboInterface_DefaultAction.BackColor = System.Drawing.Color.White
        Me.cboInterface_DefaultAction.ComboBoxStyle = FW.Forms.Controls.ComboBoxEx.ComboBoxStyleFlag.RoundedCorners
        Me.cboInterface_DefaultAction.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
        Me.cboInterface_DefaultAction.DropDownBackEndColor = System.Drawing.SystemColors.Window
        Me.cboInterface_DefaultAction.DropDownBackStartColor = System.Drawing.SystemColors.Window
        Me.cboInterface_DefaultAction.DropDownHeight = 200
        Me.cboInterface_DefaultAction.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboInterface_DefaultAction.FormattingEnabled = True
        Me.cboInterface_DefaultAction.HighlightOverrideColor = System.Drawing.Color.Empty
        Me.cboInterface_DefaultAction.HighlightStyle = FW.Forms.Controls.ComboBoxEx.HighlightStyleFlag.TextOnly
        Me.cboInterface_DefaultAction.IntegralHeight = False
        Me.cboInterface_DefaultAction.Location = New System.Drawing.Point(186, 271)
        Me.cboInterface_DefaultAction.Name = "cboInterface_DefaultAction"
        Me.cboInterface_DefaultAction.Size = New System.Drawing.Size(192, 23)
        Me.cboInterface_DefaultAction.TabIndex = 12
        Me.ToolTip.SetToolTip(Me.cboInterface_DefaultAction, "Default Action|The default action to peform when clicking on the Send toolbar but" & _
                "ton within the main window.")
        '
        'chkInterface_DoNotRepositionWindow
        '
        Me.chkInterface_DoNotRepositionWindow.AutoSize = True
        Me.chkInterface_DoNotRepositionWindow.BackColor = System.Drawing.Color.Transparent
        Me.chkInterface_DoNotRepositionWindow.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.chkInterface_DoNotRepositionWindow.Location = New System.Drawing.Point(24, 137)
        Me.chkInterface_DoNotRepositionWindow.Name = "chkInterface_DoNotRepositionWindow"
        Me.chkInterface_DoNotRepositionWindow.Size = New System.Drawing.Size(163, 17)
        Me.chkInterface_DoNotRepositionWindow.TabIndex = 6
        Me.chkInterface_DoNotRepositionWindow.Text = "Do not &reposition window"
        Me.ToolTip.SetToolTip(Me.chkInterface_DoNotRepositionWindow, "Do not reposition the main window if it is outside of the viewable desktop area.")
        Me.chkInterface_DoNotRepositionWindow.UseVisualStyleBackColor = False
        '
        'chkNetwork_PingAddressBookEntriesAtStartup
        '
        Me.chkNetwork_PingAddressBookEntriesAtStartup.AutoSize = True
        Me.chkNetwork_PingAddressBookEntriesAtStartup.BackColor = System.Drawing.Color.Transparent
        Me.chkNetwork_PingAddressBookEntriesAtStartup.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.chkNetwork_PingAddressBookEntriesAtStartup.Location = New System.Drawing.Point(24, 122)
        Me.chkNetwork_PingAddressBookEntriesAtStartup.Name = "chkNetwork_PingAddressBookEntriesAtStartup"
        Me.chkNetwork_PingAddressBookEntriesAtStartup.Size = New System.Drawing.Size(102, 17)
        Me.chkNetwork_PingAddressBookEntriesAtStartup.TabIndex = 6
        Me.chkNetwork_PingAddressBookEntriesAtStartup.Text = "Ping at &startup"
        Me.ToolTip.SetToolTip(Me.chkNetwork_PingAddressBookEntriesAtStartup, "Ping all Devices within the Address Book when WoLEX first starts.")
        Me.chkNetwork_PingAddressBookEntriesAtStartup.UseVisualStyleBackColor = False
        '
        'cboInterface_CtrlWAction
        '
        Me.cboInterface_CtrlWAction.BackColor = System.Drawing.Color.White
        Me.cboInterface_CtrlWAction.ComboBoxStyle = FW.Forms.Controls.ComboBoxEx.ComboBoxStyleFlag.RoundedCorners
        Me.cboInterface_CtrlWAction.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
        Me.cboInterface_CtrlWAction.DropDownBackEndColor = System.Drawing.SystemColors.Window
        Me.cboInterface_CtrlWAction.DropDownBackStartColor = System.Drawing.SystemColors.Window
        Me.cboInterface_CtrlWAction.DropDownHeight = 200
        Me.cboInterface_CtrlWAction.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboInterface_CtrlWAction.FormattingEnabled = True
        Me.cboInterface_CtrlWAction.HighlightOverrideColor = System.Drawing.Color.Empty
        Me.cboInterface_CtrlWAction.HighlightStyle = FW.Forms.Controls.ComboBoxEx.HighlightStyleFlag.TextOnly
        Me.cboInterface_CtrlWAction.IntegralHeight = False
        Me.cboInterface_CtrlWAction.Location = New System.Drawing.Point(186, 300)
        Me.cboInterface_CtrlWAction.Name = "cboInterface_CtrlWAction"
        Me.cboInterface_CtrlWAction.Size = New System.Drawing.Size(192, 23)
        Me.cboInterface_CtrlWAction.TabIndex = 14
        Me.ToolTip.SetToolTip(Me.cboInterface_CtrlWAction, "Main Window Ctrl+W Action|The action to perform when pressing Ctrl+W in the main w" & _
                "indow.")
        '
        'chkInterface_ShowMinimiseToTrayButton
        '
        Me.chkInterface_ShowMinimiseToTrayButton.AutoSize = True
        Me.chkInterface_ShowMinimiseToTrayButton.BackColor = System.Drawing.Color.Transparent
        Me.chkInterface_ShowMinimiseToTrayButton.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.chkInterface_ShowMinimiseToTrayButton.Location = New System.Drawing.Point(24, 45)
        Me.chkInterface_ShowMinimiseToTrayButton.Name = "chkInterface_ShowMinimiseToTrayButton"
        Me.chkInterface_ShowMinimiseToTrayButton.Size = New System.Drawing.Size(218, 17)
        Me.chkInterface_ShowMinimiseToTrayButton.TabIndex = 1
        Me.chkInterface_ShowMinimiseToTrayButton.Text = "Show Minimise to System &Tray button"
        Me.ToolTip.SetToolTip(Me.chkInterface_ShowMinimiseToTrayButton, "Display a button within the main window's toolbar dedicated to minimising the app" & _
                "lication to the Windows system tray.")
        Me.chkInterface_ShowMinimiseToTrayButton.UseVisualStyleBackColor = False
        '
        'numAdvanced_StaggerWakeUp
        '
        Me.numAdvanced_StaggerWakeUp.Enabled = False
        Me.numAdvanced_StaggerWakeUp.Increment = New Decimal(New Integer() {50, 0, 0, 0})
        Me.numAdvanced_StaggerWakeUp.Location = New System.Drawing.Point(392, 21)
        Me.numAdvanced_StaggerWakeUp.Maximum = New Decimal(New Integer() {90000000, 0, 0, 0})
        Me.numAdvanced_StaggerWakeUp.Minimum = New Decimal(New Integer() {250, 0, 0, 0})
        Me.numAdvanced_StaggerWakeUp.Name = "numAdvanced_StaggerWakeUp"
        Me.numAdvanced_StaggerWakeUp.Size = New System.Drawing.Size(87, 22)
        Me.numAdvanced_StaggerWakeUp.TabIndex = 1
        Me.numAdvanced_StaggerWakeUp.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip.SetToolTip(Me.numAdvanced_StaggerWakeUp, "Staggered Wake-Up Interval|1000 milliseconds is equivalent to 1 second.")
        Me.numAdvanced_StaggerWakeUp.Value = New Decimal(New Integer() {250, 0, 0, 0})
        '
        'chkStartup_CheckForUpdates
        '
        Me.chkStartup_CheckForUpdates.AutoSize = True
        Me.chkStartup_CheckForUpdates.BackColor = System.Drawing.Color.Transparent
        Me.chkStartup_CheckForUpdates.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.chkStartup_CheckForUpdates.Location = New System.Drawing.Point(24, 297)
        Me.chkStartup_CheckForUpdates.Name = "chkStartup_CheckForUpdates"
        Me.chkStartup_CheckForUpdates.Size = New System.Drawing.Size(369, 17)
        Me.chkStartup_CheckForUpdates.TabIndex = 2
        Me.chkStartup_CheckForUpdates.Text = "&Check for updates once per week; no personal information is sent."
        Me.ToolTip.SetToolTip(Me.chkStartup_CheckForUpdates, "&Check for Updates at Startup|Perform a weekly update check and prompt if a new v" & _
                "ersion is available.")
        Me.chkStartup_CheckForUpdates.UseVisualStyleBackColor = False
        '
        'swaInterface_OverrideColourAccent
        '
        Me.swaInterface_OverrideColourAccent.AllowSwatchTransparencies = False
        Me.swaInterface_OverrideColourAccent.BorderColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.swaInterface_OverrideColourAccent.Cursor = System.Windows.Forms.Cursors.Hand
        Me.swaInterface_OverrideColourAccent.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.swaInterface_OverrideColourAccent.Location = New System.Drawing.Point(170, 158)
        Me.swaInterface_OverrideColourAccent.Name = "swaInterface_OverrideColourAccent"
        Me.swaInterface_OverrideColourAccent.Size = New System.Drawing.Size(41, 22)
        Me.swaInterface_OverrideColourAccent.SoftStyle = True
        Me.swaInterface_OverrideColourAccent.SwatchColor = System.Drawing.Color.DodgerBlue
        Me.swaInterface_OverrideColourAccent.SwatchDefaultColor = System.Drawing.Color.DodgerBlue
        Me.swaInterface_OverrideColourAccent.SwatchPicker = True
        Me.swaInterface_OverrideColourAccent.SwatchPickerTitle = "Override Accent Colour"
        Me.swaInterface_OverrideColourAccent.TabIndex = 8
        Me.ToolTip.SetToolTip(Me.swaInterface_OverrideColourAccent, "Accent Colour|Override the system's (user settable) accent colour.")
        '
        'chkInterface_ShowNotificationWindow
        '
        Me.chkInterface_ShowNotificationWindow.AutoSize = True
        Me.chkInterface_ShowNotificationWindow.BackColor = System.Drawing.Color.Transparent
        Me.chkInterface_ShowNotificationWindow.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.chkInterface_ShowNotificationWindow.Location = New System.Drawing.Point(24, 68)
        Me.chkInterface_ShowNotificationWindow.Name = "chkInterface_ShowNotificationWindow"
        Me.chkInterface_ShowNotificationWindow.Size = New System.Drawing.Size(246, 17)
        Me.chkInterface_ShowNotificationWindow.TabIndex = 2
        Me.chkInterface_ShowNotificationWindow.Text = "Show &notification window, and display for"
        Me.ToolTip.SetToolTip(Me.chkInterface_ShowNotificationWindow, "Show a notification window if the online state of an address book entry changes a" & _
                "nd that entry has pinging and notifications also enabled.")
        Me.chkInterface_ShowNotificationWindow.UseVisualStyleBackColor = False
        '
        'labInterface_ShowNotificationWindow_Info
        '
        Me.labInterface_ShowNotificationWindow_Info.AutoSize = True
        Me.labInterface_ShowNotificationWindow_Info.BackColor = System.Drawing.Color.Transparent
        Me.labInterface_ShowNotificationWindow_Info.Enabled = False
        Me.labInterface_ShowNotificationWindow_Info.Location = New System.Drawing.Point(329, 69)
        Me.labInterface_ShowNotificationWindow_Info.Name = "labInterface_ShowNotificationWindow_Info"
        Me.labInterface_ShowNotificationWindow_Info.Size = New System.Drawing.Size(49, 13)
        Me.labInterface_ShowNotificationWindow_Info.TabIndex = 9
        Me.labInterface_ShowNotificationWindow_Info.Text = "seconds"
        Me.ToolTip.SetToolTip(Me.labInterface_ShowNotificationWindow_Info, "Notification Display Time|The time, in seconds, to display the notification pop-u" & _
                "p for.")
        '
        'numNetwork_PingAddressBookEntriesInterval
        '
        Me.numNetwork_PingAddressBookEntriesInterval.Location = New System.Drawing.Point(218, 22)
        Me.numNetwork_PingAddressBookEntriesInterval.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.numNetwork_PingAddressBookEntriesInterval.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numNetwork_PingAddressBookEntriesInterval.Name = "numNetwork_PingAddressBookEntriesInterval"
        Me.numNetwork_PingAddressBookEntriesInterval.Size = New System.Drawing.Size(74, 22)
        Me.numNetwork_PingAddressBookEntriesInterval.TabIndex = 1
        Me.numNetwork_PingAddressBookEntriesInterval.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip.SetToolTip(Me.numNetwork_PingAddressBookEntriesInterval, "Ping Interval|How often to ping each entry.")
        Me.numNetwork_PingAddressBookEntriesInterval.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(98, 78)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(111, 13)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "and &timing out after"
        Me.ToolTip.SetToolTip(Me.Label7, "Ping Timeout|How long to wait for a reply to a ping before abandoning that ping.")
        '
        'chkNetwork_PingAddressBookEntries
        '
        Me.chkNetwork_PingAddressBookEntries.AutoSize = True
        Me.chkNetwork_PingAddressBookEntries.BackColor = System.Drawing.Color.Transparent
        Me.chkNetwork_PingAddressBookEntries.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.chkNetwork_PingAddressBookEntries.Location = New System.Drawing.Point(24, 22)
        Me.chkNetwork_PingAddressBookEntries.Name = "chkNetwork_PingAddressBookEntries"
        Me.chkNetwork_PingAddressBookEntries.Size = New System.Drawing.Size(189, 17)
        Me.chkNetwork_PingAddressBookEntries.TabIndex = 0
        Me.chkNetwork_PingAddressBookEntries.Text = "&Ping address book entries every"
        Me.ToolTip.SetToolTip(Me.chkNetwork_PingAddressBookEntries, "&Ping Entries Interval|Ping each address book entry to determine their online sta" & _
                "te.")
        Me.chkNetwork_PingAddressBookEntries.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(301, 80)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(58, 13)
        Me.Label6.TabIndex = 19
        Me.Label6.Text = "second(s)."
        Me.ToolTip.SetToolTip(Me.Label6, "Ping Timeout|How long to wait for a reply to a ping before abandoning that ping.")
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(301, 53)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(61, 13)
        Me.Label5.TabIndex = 18
        Me.Label5.Text = "thread(s)..."
        Me.ToolTip.SetToolTip(Me.Label5, "Ping Thread Count|The number of concurrent pinging threads; the more, the quicker" & _
                " the entire pinging process is but the more resources are used.")
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(174, 51)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(36, 13)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "&using"
        Me.ToolTip.SetToolTip(Me.Label4, "Ping Thread Count|The number of concurrent pinging threads; the more, the quicker" & _
                " the entire pinging process is but the more resources are used.")
        '
        'numNetwork_PingAddressBookEntriesIntervalTimeOut
        '
        Me.numNetwork_PingAddressBookEntriesIntervalTimeOut.Location = New System.Drawing.Point(218, 76)
        Me.numNetwork_PingAddressBookEntriesIntervalTimeOut.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.numNetwork_PingAddressBookEntriesIntervalTimeOut.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numNetwork_PingAddressBookEntriesIntervalTimeOut.Name = "numNetwork_PingAddressBookEntriesIntervalTimeOut"
        Me.numNetwork_PingAddressBookEntriesIntervalTimeOut.Size = New System.Drawing.Size(74, 22)
        Me.numNetwork_PingAddressBookEntriesIntervalTimeOut.TabIndex = 5
        Me.numNetwork_PingAddressBookEntriesIntervalTimeOut.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip.SetToolTip(Me.numNetwork_PingAddressBookEntriesIntervalTimeOut, "Ping Timeout|How long to wait for a reply to a ping before abandoning that ping.")
        Me.numNetwork_PingAddressBookEntriesIntervalTimeOut.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(301, 25)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(64, 13)
        Me.Label3.TabIndex = 16
        Me.Label3.Text = "second(s)..."
        Me.ToolTip.SetToolTip(Me.Label3, "Ping Interval|How often to ping each entry.")
        '
        'numNetwork_PingAddressBookEntriesThreads
        '
        Me.numNetwork_PingAddressBookEntriesThreads.Location = New System.Drawing.Point(218, 49)
        Me.numNetwork_PingAddressBookEntriesThreads.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.numNetwork_PingAddressBookEntriesThreads.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numNetwork_PingAddressBookEntriesThreads.Name = "numNetwork_PingAddressBookEntriesThreads"
        Me.numNetwork_PingAddressBookEntriesThreads.Size = New System.Drawing.Size(74, 22)
        Me.numNetwork_PingAddressBookEntriesThreads.TabIndex = 3
        Me.numNetwork_PingAddressBookEntriesThreads.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip.SetToolTip(Me.numNetwork_PingAddressBookEntriesThreads, "Ping Thread Count|The number of concurrent pinging threads; the more, the quicker" & _
                " the entire pinging process is but the more resources are used.")
        Me.numNetwork_PingAddressBookEntriesThreads.Value = New Decimal(New Integer() {4, 0, 0, 0})
        '
        'cboProfessional_LogitechLcdStyle
        '
        Me.cboProfessional_LogitechLcdStyle.BackColor = System.Drawing.Color.White
        Me.cboProfessional_LogitechLcdStyle.ComboBoxStyle = FW.Forms.Controls.ComboBoxEx.ComboBoxStyleFlag.RoundedCorners
        Me.cboProfessional_LogitechLcdStyle.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
        Me.cboProfessional_LogitechLcdStyle.DropDownBackEndColor = System.Drawing.SystemColors.Window
        Me.cboProfessional_LogitechLcdStyle.DropDownBackStartColor = System.Drawing.SystemColors.Window
        Me.cboProfessional_LogitechLcdStyle.DropDownHeight = 200
        Me.cboProfessional_LogitechLcdStyle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboProfessional_LogitechLcdStyle.Enabled = False
        Me.cboProfessional_LogitechLcdStyle.FormattingEnabled = True
        Me.cboProfessional_LogitechLcdStyle.HighlightOverrideColor = System.Drawing.Color.Empty
        Me.cboProfessional_LogitechLcdStyle.HighlightStyle = FW.Forms.Controls.ComboBoxEx.HighlightStyleFlag.TextOnly
        Me.cboProfessional_LogitechLcdStyle.IntegralHeight = False
        Me.cboProfessional_LogitechLcdStyle.Location = New System.Drawing.Point(235, 32)
        Me.cboProfessional_LogitechLcdStyle.Name = "cboProfessional_LogitechLcdStyle"
        Me.cboProfessional_LogitechLcdStyle.Size = New System.Drawing.Size(251, 23)
        Me.cboProfessional_LogitechLcdStyle.TabIndex = 1
        Me.ToolTip.SetToolTip(Me.cboProfessional_LogitechLcdStyle, "Enable Logitech LCD Support|What to display on G14/G19 keyboards, if present.")
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(28, 36)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(203, 13)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Enable Logitech G14/G19 &LCD support"
        Me.ToolTip.SetToolTip(Me.Label8, "Enable Logitech LCD Support|What to display on G14/G19 keyboards, if present.")
        '
        'labInterface_CtrlWAction
        '
        Me.labInterface_CtrlWAction.AutoSize = True
        Me.labInterface_CtrlWAction.BackColor = System.Drawing.Color.Transparent
        Me.labInterface_CtrlWAction.Location = New System.Drawing.Point(24, 305)
        Me.labInterface_CtrlWAction.Name = "labInterface_CtrlWAction"
        Me.labInterface_CtrlWAction.Size = New System.Drawing.Size(153, 13)
        Me.labInterface_CtrlWAction.TabIndex = 13
        Me.labInterface_CtrlWAction.Text = "&Main window Ctrl+W action"
        Me.ToolTip.SetToolTip(Me.labInterface_CtrlWAction, "Main Window Ctrl+W Action|The action to perform when pressing Ctrl+W in the main " & _
                "window.")
        '
        'labInterface_DoubleClickAction
        '
        Me.labInterface_DoubleClickAction.AutoSize = True
        Me.labInterface_DoubleClickAction.Location = New System.Drawing.Point(36, 247)
        Me.labInterface_DoubleClickAction.Name = "labInterface_DoubleClickAction"
        Me.labInterface_DoubleClickAction.Size = New System.Drawing.Size(141, 13)
        Me.labInterface_DoubleClickAction.TabIndex = 9
        Me.labInterface_DoubleClickAction.Text = "D&evice double-click action"
        Me.ToolTip.SetToolTip(Me.labInterface_DoubleClickAction, "Double-Click Action|The default action to peform when clicking on the Send toolb" & _
                "ar button within the main window.")
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(96, 276)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(81, 13)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "Defa&ult Action"
        Me.ToolTip.SetToolTip(Me.Label1, "Default Action|The default action to peform when clicking on the Send toolbar bu" & _
                "tton within the main window.")
        '
        'chkAdvanced_StaggerWakeUp
        '
        Me.chkAdvanced_StaggerWakeUp.BackColor = System.Drawing.Color.Transparent
        Me.chkAdvanced_StaggerWakeUp.Enabled = False
        Me.chkAdvanced_StaggerWakeUp.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.chkAdvanced_StaggerWakeUp.Location = New System.Drawing.Point(24, 22)
        Me.chkAdvanced_StaggerWakeUp.Name = "chkAdvanced_StaggerWakeUp"
        Me.chkAdvanced_StaggerWakeUp.Size = New System.Drawing.Size(365, 17)
        Me.chkAdvanced_StaggerWakeUp.TabIndex = 0
        Me.chkAdvanced_StaggerWakeUp.Text = "Stagger &WakeUp calls; time in milliseconds between each wake-up"
        Me.ToolTip.SetToolTip(Me.chkAdvanced_StaggerWakeUp, "Staggered &Wake-Up Interval|1000 milliseconds is equivalent to 1 second.")
        Me.chkAdvanced_StaggerWakeUp.UseVisualStyleBackColor = False
        '
        'numAdvanced_StaggerWakeUp_NumberOfDevices
        '
        Me.numAdvanced_StaggerWakeUp_NumberOfDevices.Enabled = False
        Me.numAdvanced_StaggerWakeUp_NumberOfDevices.Location = New System.Drawing.Point(392, 121)
        Me.numAdvanced_StaggerWakeUp_NumberOfDevices.Maximum = New Decimal(New Integer() {90000000, 0, 0, 0})
        Me.numAdvanced_StaggerWakeUp_NumberOfDevices.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numAdvanced_StaggerWakeUp_NumberOfDevices.Name = "numAdvanced_StaggerWakeUp_NumberOfDevices"
        Me.numAdvanced_StaggerWakeUp_NumberOfDevices.Size = New System.Drawing.Size(87, 22)
        Me.numAdvanced_StaggerWakeUp_NumberOfDevices.TabIndex = 4
        Me.numAdvanced_StaggerWakeUp_NumberOfDevices.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip.SetToolTip(Me.numAdvanced_StaggerWakeUp_NumberOfDevices, "Number of Devices|The number of devices to wake-up per stagger.")
        Me.numAdvanced_StaggerWakeUp_NumberOfDevices.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'labAdvanced_StaggerWakeUp_NumberOfDevices
        '
        Me.labAdvanced_StaggerWakeUp_NumberOfDevices.BackColor = System.Drawing.Color.Transparent
        Me.labAdvanced_StaggerWakeUp_NumberOfDevices.Enabled = False
        Me.labAdvanced_StaggerWakeUp_NumberOfDevices.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labAdvanced_StaggerWakeUp_NumberOfDevices.IgnoreTextFlags = True
        Me.labAdvanced_StaggerWakeUp_NumberOfDevices.Location = New System.Drawing.Point(51, 124)
        Me.labAdvanced_StaggerWakeUp_NumberOfDevices.Name = "labAdvanced_StaggerWakeUp_NumberOfDevices"
        Me.labAdvanced_StaggerWakeUp_NumberOfDevices.Size = New System.Drawing.Size(335, 14)
        Me.labAdvanced_StaggerWakeUp_NumberOfDevices.TabIndex = 3
        Me.labAdvanced_StaggerWakeUp_NumberOfDevices.Text = "Number of devices to &wake-up at a time"
        Me.labAdvanced_StaggerWakeUp_NumberOfDevices.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip.SetToolTip(Me.labAdvanced_StaggerWakeUp_NumberOfDevices, "Number of Devices|The number of devices to wake-up per stagger.")
        '
        'labInterface_IconStyle
        '
        Me.labInterface_IconStyle.AutoSize = True
        Me.labInterface_IconStyle.BackColor = System.Drawing.Color.Transparent
        Me.labInterface_IconStyle.Location = New System.Drawing.Point(431, 21)
        Me.labInterface_IconStyle.Name = "labInterface_IconStyle"
        Me.labInterface_IconStyle.Size = New System.Drawing.Size(91, 13)
        Me.labInterface_IconStyle.TabIndex = 15
        Me.labInterface_IconStyle.Text = "Status Icon Style"
        Me.ToolTip.SetToolTip(Me.labInterface_IconStyle, "Status Icon Style|The visual style for the status icons within the address book li" & _
                "st.")
        '
        'cboInterface_IconStyle
        '
        Me.cboInterface_IconStyle.BackColor = System.Drawing.Color.White
        Me.cboInterface_IconStyle.ComboBoxStyle = FW.Forms.Controls.ComboBoxEx.ComboBoxStyleFlag.RoundedCorners
        Me.cboInterface_IconStyle.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
        Me.cboInterface_IconStyle.DropDownBackEndColor = System.Drawing.SystemColors.Window
        Me.cboInterface_IconStyle.DropDownBackStartColor = System.Drawing.SystemColors.Window
        Me.cboInterface_IconStyle.DropDownHeight = 200
        Me.cboInterface_IconStyle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboInterface_IconStyle.FormattingEnabled = True
        Me.cboInterface_IconStyle.HighlightOverrideColor = System.Drawing.Color.Empty
        Me.cboInterface_IconStyle.HighlightStyle = FW.Forms.Controls.ComboBoxEx.HighlightStyleFlag.TextOnly
        Me.cboInterface_IconStyle.IntegralHeight = False
        Me.cboInterface_IconStyle.Location = New System.Drawing.Point(529, 16)
        Me.cboInterface_IconStyle.Name = "cboInterface_IconStyle"
        Me.cboInterface_IconStyle.Size = New System.Drawing.Size(146, 23)
        Me.cboInterface_IconStyle.TabIndex = 16
        Me.ToolTip.SetToolTip(Me.cboInterface_IconStyle, "Status Icon Style|The visual style for the status icons within the address book li" & _
                "st.")
        '
        'labNetwork_InstrumentationInterval
        '
        Me.labNetwork_InstrumentationInterval.AutoSize = True
        Me.labNetwork_InstrumentationInterval.Location = New System.Drawing.Point(446, 52)
        Me.labNetwork_InstrumentationInterval.Name = "labNetwork_InstrumentationInterval"
        Me.labNetwork_InstrumentationInterval.Size = New System.Drawing.Size(153, 13)
        Me.labNetwork_InstrumentationInterval.TabIndex = 20
        Me.labNetwork_InstrumentationInterval.Text = "&Instrumentation update rate"
        Me.ToolTip.SetToolTip(Me.labNetwork_InstrumentationInterval, "Instrumentation Interval|How often, in milliseconds, to update the instrumentatio" & _
                "n data for a Device.")
        '
        'numNetwork_InstrumentationInterval
        '
        Me.numNetwork_InstrumentationInterval.Increment = New Decimal(New Integer() {100, 0, 0, 0})
        Me.numNetwork_InstrumentationInterval.Location = New System.Drawing.Point(604, 49)
        Me.numNetwork_InstrumentationInterval.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.numNetwork_InstrumentationInterval.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numNetwork_InstrumentationInterval.Name = "numNetwork_InstrumentationInterval"
        Me.numNetwork_InstrumentationInterval.Size = New System.Drawing.Size(74, 22)
        Me.numNetwork_InstrumentationInterval.TabIndex = 21
        Me.numNetwork_InstrumentationInterval.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip.SetToolTip(Me.numNetwork_InstrumentationInterval, resources.GetString("numNetwork_InstrumentationInterval.ToolTip"))
        Me.numNetwork_InstrumentationInterval.Value = New Decimal(New Integer() {1000, 0, 0, 0})
        '
        'chkInterface_ShowReadOnlyIndicator
        '
        Me.chkInterface_ShowReadOnlyIndicator.AutoSize = True
        Me.chkInterface_ShowReadOnlyIndicator.BackColor = System.Drawing.Color.Transparent
        Me.chkInterface_ShowReadOnlyIndicator.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.chkInterface_ShowReadOnlyIndicator.Location = New System.Drawing.Point(24, 91)
        Me.chkInterface_ShowReadOnlyIndicator.Name = "chkInterface_ShowReadOnlyIndicator"
        Me.chkInterface_ShowReadOnlyIndicator.Size = New System.Drawing.Size(161, 17)
        Me.chkInterface_ShowReadOnlyIndicator.TabIndex = 17
        Me.chkInterface_ShowReadOnlyIndicator.Text = "Show Read-Only indicator"
        Me.ToolTip.SetToolTip(Me.chkInterface_ShowReadOnlyIndicator, "Display a ""Read-Only"" indicator within the main window if the currently active a" & _
                "ddress book is in Read-Only mode.")
        Me.chkInterface_ShowReadOnlyIndicator.UseVisualStyleBackColor = False
        '
        'cboInterface_NotificationBackgroundStyle
        '
        Me.cboInterface_NotificationBackgroundStyle.BackColor = System.Drawing.Color.White
        Me.cboInterface_NotificationBackgroundStyle.ComboBoxStyle = FW.Forms.Controls.ComboBoxEx.ComboBoxStyleFlag.RoundedCorners
        Me.cboInterface_NotificationBackgroundStyle.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
        Me.cboInterface_NotificationBackgroundStyle.DropDownBackEndColor = System.Drawing.SystemColors.Window
        Me.cboInterface_NotificationBackgroundStyle.DropDownBackStartColor = System.Drawing.SystemColors.Window
        Me.cboInterface_NotificationBackgroundStyle.DropDownHeight = 200
        Me.cboInterface_NotificationBackgroundStyle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboInterface_NotificationBackgroundStyle.FormattingEnabled = True
        Me.cboInterface_NotificationBackgroundStyle.HighlightOverrideColor = System.Drawing.Color.Empty
        Me.cboInterface_NotificationBackgroundStyle.HighlightStyle = FW.Forms.Controls.ComboBoxEx.HighlightStyleFlag.TextOnly
        Me.cboInterface_NotificationBackgroundStyle.IntegralHeight = False
        Me.cboInterface_NotificationBackgroundStyle.Location = New System.Drawing.Point(529, 241)
        Me.cboInterface_NotificationBackgroundStyle.Name = "cboInterface_NotificationBackgroundStyle"
        Me.cboInterface_NotificationBackgroundStyle.Size = New System.Drawing.Size(146, 23)
        Me.cboInterface_NotificationBackgroundStyle.TabIndex = 20
        Me.ToolTip.SetToolTip(Me.cboInterface_NotificationBackgroundStyle, "Background Style|The visual style to apply to the background of the notification" & _
                ".")
        '
        'labInterface_NotificationBackgroundStyle
        '
        Me.labInterface_NotificationBackgroundStyle.AutoSize = True
        Me.labInterface_NotificationBackgroundStyle.BackColor = System.Drawing.Color.Transparent
        Me.labInterface_NotificationBackgroundStyle.Location = New System.Drawing.Point(424, 247)
        Me.labInterface_NotificationBackgroundStyle.Name = "labInterface_NotificationBackgroundStyle"
        Me.labInterface_NotificationBackgroundStyle.Size = New System.Drawing.Size(96, 13)
        Me.labInterface_NotificationBackgroundStyle.TabIndex = 19
        Me.labInterface_NotificationBackgroundStyle.Text = "Background Style"
        Me.ToolTip.SetToolTip(Me.labInterface_NotificationBackgroundStyle, "Background Style|The visual style to apply to the background of the notification" & _
                ".")
        '
        'cboInterface_NotificationIconStyle
        '
        Me.cboInterface_NotificationIconStyle.BackColor = System.Drawing.Color.White
        Me.cboInterface_NotificationIconStyle.ComboBoxStyle = FW.Forms.Controls.ComboBoxEx.ComboBoxStyleFlag.RoundedCorners
        Me.cboInterface_NotificationIconStyle.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
        Me.cboInterface_NotificationIconStyle.DropDownBackEndColor = System.Drawing.SystemColors.Window
        Me.cboInterface_NotificationIconStyle.DropDownBackStartColor = System.Drawing.SystemColors.Window
        Me.cboInterface_NotificationIconStyle.DropDownHeight = 200
        Me.cboInterface_NotificationIconStyle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboInterface_NotificationIconStyle.FormattingEnabled = True
        Me.cboInterface_NotificationIconStyle.HighlightOverrideColor = System.Drawing.Color.Empty
        Me.cboInterface_NotificationIconStyle.HighlightStyle = FW.Forms.Controls.ComboBoxEx.HighlightStyleFlag.TextOnly
        Me.cboInterface_NotificationIconStyle.IntegralHeight = False
        Me.cboInterface_NotificationIconStyle.Location = New System.Drawing.Point(529, 270)
        Me.cboInterface_NotificationIconStyle.Name = "cboInterface_NotificationIconStyle"
        Me.cboInterface_NotificationIconStyle.Size = New System.Drawing.Size(146, 23)
        Me.cboInterface_NotificationIconStyle.TabIndex = 22
        Me.ToolTip.SetToolTip(Me.cboInterface_NotificationIconStyle, "Icon Style|The visual style to apply to the image within the notification.")
        '
        'labInterface_NotificationIconStyle
        '
        Me.labInterface_NotificationIconStyle.AutoSize = True
        Me.labInterface_NotificationIconStyle.BackColor = System.Drawing.Color.Transparent
        Me.labInterface_NotificationIconStyle.Location = New System.Drawing.Point(464, 275)
        Me.labInterface_NotificationIconStyle.Name = "labInterface_NotificationIconStyle"
        Me.labInterface_NotificationIconStyle.Size = New System.Drawing.Size(56, 13)
        Me.labInterface_NotificationIconStyle.TabIndex = 21
        Me.labInterface_NotificationIconStyle.Text = "Icon Style"
        Me.ToolTip.SetToolTip(Me.labInterface_NotificationIconStyle, "Icon Style|The visual style to apply to the image within the notification.")
        '
        'cboInterface_NotificationPosition
        '
        Me.cboInterface_NotificationPosition.BackColor = System.Drawing.Color.White
        Me.cboInterface_NotificationPosition.ComboBoxStyle = FW.Forms.Controls.ComboBoxEx.ComboBoxStyleFlag.RoundedCorners
        Me.cboInterface_NotificationPosition.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
        Me.cboInterface_NotificationPosition.DropDownBackEndColor = System.Drawing.SystemColors.Window
        Me.cboInterface_NotificationPosition.DropDownBackStartColor = System.Drawing.SystemColors.Window
        Me.cboInterface_NotificationPosition.DropDownHeight = 200
        Me.cboInterface_NotificationPosition.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboInterface_NotificationPosition.FormattingEnabled = True
        Me.cboInterface_NotificationPosition.HighlightOverrideColor = System.Drawing.Color.Empty
        Me.cboInterface_NotificationPosition.HighlightStyle = FW.Forms.Controls.ComboBoxEx.HighlightStyleFlag.TextOnly
        Me.cboInterface_NotificationPosition.IntegralHeight = False
        Me.cboInterface_NotificationPosition.Location = New System.Drawing.Point(529, 300)
        Me.cboInterface_NotificationPosition.Name = "cboInterface_NotificationPosition"
        Me.cboInterface_NotificationPosition.Size = New System.Drawing.Size(146, 23)
        Me.cboInterface_NotificationPosition.TabIndex = 25
        Me.ToolTip.SetToolTip(Me.cboInterface_NotificationPosition, "Position|The position the notification should appear on-screen.")
        '
        'labInterface_NotificationPosition
        '
        Me.labInterface_NotificationPosition.AutoSize = True
        Me.labInterface_NotificationPosition.BackColor = System.Drawing.Color.Transparent
        Me.labInterface_NotificationPosition.Location = New System.Drawing.Point(471, 304)
        Me.labInterface_NotificationPosition.Name = "labInterface_NotificationPosition"
        Me.labInterface_NotificationPosition.Size = New System.Drawing.Size(49, 13)
        Me.labInterface_NotificationPosition.TabIndex = 24
        Me.labInterface_NotificationPosition.Text = "Position"
        Me.ToolTip.SetToolTip(Me.labInterface_NotificationPosition, "Position|The position the notification should appear on-screen.")
        '
        'lnkInterface_Notification_Preview
        '
        Me.lnkInterface_Notification_Preview.BackColor = System.Drawing.Color.Transparent
        Me.lnkInterface_Notification_Preview.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lnkInterface_Notification_Preview.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lnkInterface_Notification_Preview.Location = New System.Drawing.Point(584, 210)
        Me.lnkInterface_Notification_Preview.Name = "lnkInterface_Notification_Preview"
        Me.lnkInterface_Notification_Preview.Size = New System.Drawing.Size(118, 16)
        Me.lnkInterface_Notification_Preview.TabIndex = 18
        Me.lnkInterface_Notification_Preview.Text = "click here to preview"
        Me.lnkInterface_Notification_Preview.ThemeColor = FW.Themes.AccentedColor.Blue
        Me.ToolTip.SetToolTip(Me.lnkInterface_Notification_Preview, "Notification Preview|Preview the settings below to see how the notification will " & _
                "look.")
        '
        'sepInterface_Notification
        '
        Me.sepInterface_Notification.BackColor = System.Drawing.Color.Transparent
        Me.sepInterface_Notification.DisabledForeColor = System.Drawing.SystemColors.GrayText
        Me.sepInterface_Notification.ForeColor = System.Drawing.SystemColors.ControlText
        Me.sepInterface_Notification.Location = New System.Drawing.Point(405, 220)
        Me.sepInterface_Notification.Name = "sepInterface_Notification"
        Me.sepInterface_Notification.Size = New System.Drawing.Size(290, 15)
        Me.sepInterface_Notification.TabIndex = 23
        Me.sepInterface_Notification.Text = "Notification Settings"
        Me.ToolTip.SetToolTip(Me.sepInterface_Notification, "Notification Settings|Settings specific to the notification system.")
        '
        'sepNetwork_Instrumentation
        '
        Me.sepNetwork_Instrumentation.BackColor = System.Drawing.Color.Transparent
        Me.sepNetwork_Instrumentation.DisabledForeColor = System.Drawing.SystemColors.GrayText
        Me.sepNetwork_Instrumentation.ForeColor = System.Drawing.SystemColors.ControlText
        Me.sepNetwork_Instrumentation.Location = New System.Drawing.Point(410, 24)
        Me.sepNetwork_Instrumentation.Name = "sepNetwork_Instrumentation"
        Me.sepNetwork_Instrumentation.Size = New System.Drawing.Size(290, 15)
        Me.sepNetwork_Instrumentation.TabIndex = 24
        Me.sepNetwork_Instrumentation.Text = "Instrumentation Settings"
        Me.ToolTip.SetToolTip(Me.sepNetwork_Instrumentation, "Instrumentation Settings|Settings that apply to the Instrumentation system.")
        '
        'panelAdvanced
        '
        Me.panelAdvanced.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panelAdvanced.Controls.Add(Me.prpAdvanced)
        Me.panelAdvanced.Location = New System.Drawing.Point(3, 40)
        Me.panelAdvanced.Name = "panelAdvanced"
        Me.panelAdvanced.Size = New System.Drawing.Size(725, 338)
        Me.panelAdvanced.TabIndex = 1
        '
        'graMenu
        '
        Me.graMenu.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.graMenu.BackColor = System.Drawing.Color.LightSteelBlue
        Me.graMenu.BorderHighlight = System.Drawing.SystemColors.ControlDark
        Me.graMenu.BorderLowlight = System.Drawing.SystemColors.ControlLightLight
        Me.graMenu.Controls.Add(Me.lnkMenu_EnterpriseEdition)
        Me.graMenu.Controls.Add(Me.lnkMenu_HomeEdition)
        Me.graMenu.Controls.Add(Me.lnkMenu_Network)
        Me.graMenu.Controls.Add(Me.lnkMenu_Advanced)
        Me.graMenu.Controls.Add(Me.lnkMenu_Interface)
        Me.graMenu.Controls.Add(Me.lnkMenu_Startup)
        Me.graMenu.Controls.Add(Me.labDocumentation)
        Me.graMenu.DisplayGradient = False
        Me.graMenu.EndColor = System.Drawing.Color.White
        Me.graMenu.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.graMenu.Location = New System.Drawing.Point(1, 1)
        Me.graMenu.MiddleColor = System.Drawing.SystemColors.ScrollBar
        Me.graMenu.Name = "graMenu"
        Me.graMenu.Size = New System.Drawing.Size(729, 39)
        Me.graMenu.StartColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.graMenu.TabIndex = 12
        Me.graMenu.TitleColor = System.Drawing.SystemColors.ControlText
        Me.graMenu.TitleFont = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.graMenu.Watermark = CType(resources.GetObject("graMenu.Watermark"), System.Drawing.Image)
        Me.graMenu.WatermarkAlignment = FW.Forms.Common.Structures.ContentAlignment.MiddleLeft
        '
        'lnkMenu_EnterpriseEdition
        '
        Me.lnkMenu_EnterpriseEdition.ActiveLinkColor = System.Drawing.Color.White
        Me.lnkMenu_EnterpriseEdition.BackColor = System.Drawing.Color.Transparent
        Me.lnkMenu_EnterpriseEdition.DisabledLinkColor = System.Drawing.Color.Silver
        Me.lnkMenu_EnterpriseEdition.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkMenu_EnterpriseEdition.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lnkMenu_EnterpriseEdition.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnkMenu_EnterpriseEdition.LinkColor = System.Drawing.Color.DarkGray
        Me.lnkMenu_EnterpriseEdition.Location = New System.Drawing.Point(488, 9)
        Me.lnkMenu_EnterpriseEdition.Name = "lnkMenu_EnterpriseEdition"
        Me.lnkMenu_EnterpriseEdition.Size = New System.Drawing.Size(144, 34)
        Me.lnkMenu_EnterpriseEdition.TabIndex = 15
        Me.lnkMenu_EnterpriseEdition.TabStop = True
        Me.lnkMenu_EnterpriseEdition.Text = "Enterprise Edition"
        Me.lnkMenu_EnterpriseEdition.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lnkMenu_EnterpriseEdition.VisitedLinkColor = System.Drawing.Color.Black
        '
        'lnkMenu_HomeEdition
        '
        Me.lnkMenu_HomeEdition.ActiveLinkColor = System.Drawing.Color.White
        Me.lnkMenu_HomeEdition.BackColor = System.Drawing.Color.Transparent
        Me.lnkMenu_HomeEdition.DisabledLinkColor = System.Drawing.Color.Silver
        Me.lnkMenu_HomeEdition.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkMenu_HomeEdition.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lnkMenu_HomeEdition.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnkMenu_HomeEdition.LinkColor = System.Drawing.Color.DarkGray
        Me.lnkMenu_HomeEdition.Location = New System.Drawing.Point(369, 9)
        Me.lnkMenu_HomeEdition.Name = "lnkMenu_HomeEdition"
        Me.lnkMenu_HomeEdition.Size = New System.Drawing.Size(112, 34)
        Me.lnkMenu_HomeEdition.TabIndex = 14
        Me.lnkMenu_HomeEdition.TabStop = True
        Me.lnkMenu_HomeEdition.Text = "Home Edition"
        Me.lnkMenu_HomeEdition.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lnkMenu_HomeEdition.VisitedLinkColor = System.Drawing.Color.Black
        '
        'lnkMenu_Network
        '
        Me.lnkMenu_Network.ActiveLinkColor = System.Drawing.Color.White
        Me.lnkMenu_Network.BackColor = System.Drawing.Color.Transparent
        Me.lnkMenu_Network.DisabledLinkColor = System.Drawing.Color.Silver
        Me.lnkMenu_Network.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkMenu_Network.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lnkMenu_Network.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnkMenu_Network.LinkColor = System.Drawing.Color.DarkGray
        Me.lnkMenu_Network.Location = New System.Drawing.Point(178, 9)
        Me.lnkMenu_Network.Name = "lnkMenu_Network"
        Me.lnkMenu_Network.Size = New System.Drawing.Size(85, 34)
        Me.lnkMenu_Network.TabIndex = 13
        Me.lnkMenu_Network.TabStop = True
        Me.lnkMenu_Network.Text = "Network"
        Me.lnkMenu_Network.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lnkMenu_Network.VisitedLinkColor = System.Drawing.Color.Black
        '
        'lnkMenu_Advanced
        '
        Me.lnkMenu_Advanced.ActiveLinkColor = System.Drawing.Color.White
        Me.lnkMenu_Advanced.BackColor = System.Drawing.Color.Transparent
        Me.lnkMenu_Advanced.DisabledLinkColor = System.Drawing.Color.Silver
        Me.lnkMenu_Advanced.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkMenu_Advanced.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lnkMenu_Advanced.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnkMenu_Advanced.LinkColor = System.Drawing.Color.DarkGray
        Me.lnkMenu_Advanced.Location = New System.Drawing.Point(271, 9)
        Me.lnkMenu_Advanced.Name = "lnkMenu_Advanced"
        Me.lnkMenu_Advanced.Size = New System.Drawing.Size(91, 34)
        Me.lnkMenu_Advanced.TabIndex = 11
        Me.lnkMenu_Advanced.TabStop = True
        Me.lnkMenu_Advanced.Text = "Advanced"
        Me.lnkMenu_Advanced.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lnkMenu_Advanced.VisitedLinkColor = System.Drawing.Color.Black
        '
        'lnkMenu_Interface
        '
        Me.lnkMenu_Interface.ActiveLinkColor = System.Drawing.Color.White
        Me.lnkMenu_Interface.BackColor = System.Drawing.Color.Transparent
        Me.lnkMenu_Interface.DisabledLinkColor = System.Drawing.Color.Silver
        Me.lnkMenu_Interface.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkMenu_Interface.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lnkMenu_Interface.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnkMenu_Interface.LinkColor = System.Drawing.Color.DarkGray
        Me.lnkMenu_Interface.Location = New System.Drawing.Point(92, 9)
        Me.lnkMenu_Interface.Name = "lnkMenu_Interface"
        Me.lnkMenu_Interface.Size = New System.Drawing.Size(74, 34)
        Me.lnkMenu_Interface.TabIndex = 10
        Me.lnkMenu_Interface.TabStop = True
        Me.lnkMenu_Interface.Text = "Interface"
        Me.lnkMenu_Interface.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lnkMenu_Interface.VisitedLinkColor = System.Drawing.Color.Black
        '
        'lnkMenu_Startup
        '
        Me.lnkMenu_Startup.ActiveLinkColor = System.Drawing.Color.White
        Me.lnkMenu_Startup.BackColor = System.Drawing.Color.Transparent
        Me.lnkMenu_Startup.DisabledLinkColor = System.Drawing.Color.Silver
        Me.lnkMenu_Startup.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkMenu_Startup.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnkMenu_Startup.LinkColor = System.Drawing.Color.Black
        Me.lnkMenu_Startup.Location = New System.Drawing.Point(9, 9)
        Me.lnkMenu_Startup.Name = "lnkMenu_Startup"
        Me.lnkMenu_Startup.Size = New System.Drawing.Size(68, 34)
        Me.lnkMenu_Startup.TabIndex = 12
        Me.lnkMenu_Startup.TabStop = True
        Me.lnkMenu_Startup.Text = "Startup"
        Me.lnkMenu_Startup.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lnkMenu_Startup.VisitedLinkColor = System.Drawing.Color.Black
        '
        'labDocumentation
        '
        Me.labDocumentation.ActiveLinkColor = System.Drawing.Color.White
        Me.labDocumentation.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.labDocumentation.BackColor = System.Drawing.Color.Transparent
        Me.labDocumentation.Cursor = System.Windows.Forms.Cursors.Hand
        Me.labDocumentation.DisabledLinkColor = System.Drawing.Color.Silver
        Me.labDocumentation.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labDocumentation.ForeColor = System.Drawing.SystemColors.ControlText
        Me.labDocumentation.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.labDocumentation.LinkColor = System.Drawing.Color.DarkGray
        Me.labDocumentation.Location = New System.Drawing.Point(705, 2)
        Me.labDocumentation.Name = "labDocumentation"
        Me.labDocumentation.Size = New System.Drawing.Size(22, 21)
        Me.labDocumentation.TabIndex = 9
        Me.labDocumentation.TabStop = True
        Me.labDocumentation.Text = "?"
        Me.labDocumentation.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.labDocumentation.VisitedLinkColor = System.Drawing.Color.Black
        '
        'panelEnterpriseEdition
        '
        Me.panelEnterpriseEdition.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panelEnterpriseEdition.BackColor = System.Drawing.Color.White
        Me.panelEnterpriseEdition.BackgroundImage = My.Resources.Resources.clients
        Me.panelEnterpriseEdition.BackgroundImageOpacity = CType(0.2!, Single)
        Me.panelEnterpriseEdition.BackgroundImagePadding = New System.Drawing.Point(0, -9)
        Me.panelEnterpriseEdition.BackgroundImageSaturation = CType(0.0!, Single)
        Me.panelEnterpriseEdition.Controls.Add(Me.labAdvanced_StaggerWakeUp_NumberOfDevices_Info)
        Me.panelEnterpriseEdition.Controls.Add(Me.labAdvanced_StaggerWakeUp_NumberOfDevices)
        Me.panelEnterpriseEdition.Controls.Add(Me.numAdvanced_StaggerWakeUp_NumberOfDevices)
        Me.panelEnterpriseEdition.Controls.Add(Me.numAdvanced_StaggerWakeUp)
        Me.panelEnterpriseEdition.Controls.Add(Me.tbrAdvanced_StaggerWakeUp)
        Me.panelEnterpriseEdition.Controls.Add(Me.chkAdvanced_StaggerWakeUp)
        Me.panelEnterpriseEdition.Controls.Add(Me.labAdvanced_StaggerWakeUp)
        Me.panelEnterpriseEdition.Location = New System.Drawing.Point(3, 40)
        Me.panelEnterpriseEdition.Name = "panelEnterpriseEdition"
        Me.panelEnterpriseEdition.Size = New System.Drawing.Size(725, 338)
        Me.panelEnterpriseEdition.TabIndex = 27
        '
        'labAdvanced_StaggerWakeUp_NumberOfDevices_Info
        '
        Me.labAdvanced_StaggerWakeUp_NumberOfDevices_Info.BackColor = System.Drawing.Color.Transparent
        Me.labAdvanced_StaggerWakeUp_NumberOfDevices_Info.Enabled = False
        Me.labAdvanced_StaggerWakeUp_NumberOfDevices_Info.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labAdvanced_StaggerWakeUp_NumberOfDevices_Info.Location = New System.Drawing.Point(40, 147)
        Me.labAdvanced_StaggerWakeUp_NumberOfDevices_Info.Name = "labAdvanced_StaggerWakeUp_NumberOfDevices_Info"
        Me.labAdvanced_StaggerWakeUp_NumberOfDevices_Info.Size = New System.Drawing.Size(444, 56)
        Me.labAdvanced_StaggerWakeUp_NumberOfDevices_Info.TabIndex = 11
        Me.labAdvanced_StaggerWakeUp_NumberOfDevices_Info.Text = "If staggered waking is enabled and more than one device is being woken, this is t" & _
        "he number of devices that will be woken up between each stagger interval."
        '
        'tbrAdvanced_StaggerWakeUp
        '
        Me.tbrAdvanced_StaggerWakeUp.Dock = System.Windows.Forms.DockStyle.None
        Me.tbrAdvanced_StaggerWakeUp.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tbrAdvanced_StaggerWakeUp.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tbrAdvanced_StaggerWakeUp_Intervals})
        Me.tbrAdvanced_StaggerWakeUp.Location = New System.Drawing.Point(484, 19)
        Me.tbrAdvanced_StaggerWakeUp.Name = "tbrAdvanced_StaggerWakeUp"
        Me.tbrAdvanced_StaggerWakeUp.Size = New System.Drawing.Size(32, 25)
        Me.tbrAdvanced_StaggerWakeUp.TabIndex = 2
        Me.tbrAdvanced_StaggerWakeUp.Text = "ToolStrip1"
        '
        'tbrAdvanced_StaggerWakeUp_Intervals
        '
        Me.tbrAdvanced_StaggerWakeUp_Intervals.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbrAdvanced_StaggerWakeUp_Intervals.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tbrAdvanced_StaggerWakeUp_Intervals_01, Me.tbrAdvanced_StaggerWakeUp_Intervals_12, Me.tbrAdvanced_StaggerWakeUp_Intervals_02, Me.tbrAdvanced_StaggerWakeUp_Intervals_03, Me.tbrAdvanced_StaggerWakeUp_Intervals_04, Me.tbrAdvanced_StaggerWakeUp_Intervals_05, Me.tbrAdvanced_StaggerWakeUp_Intervals_06, Me.tbrAdvanced_StaggerWakeUp_Intervals_07, Me.tbrAdvanced_StaggerWakeUp_Intervals_08, Me.tbrAdvanced_StaggerWakeUp_Intervals_09, Me.tbrAdvanced_StaggerWakeUp_Intervals_10, Me.tbrAdvanced_StaggerWakeUp_Intervals_11})
        Me.tbrAdvanced_StaggerWakeUp_Intervals.Enabled = False
        Me.tbrAdvanced_StaggerWakeUp_Intervals.Image = My.Resources.Resources.clock_popup1
        Me.tbrAdvanced_StaggerWakeUp_Intervals.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbrAdvanced_StaggerWakeUp_Intervals.Name = "tbrAdvanced_StaggerWakeUp_Intervals"
        Me.tbrAdvanced_StaggerWakeUp_Intervals.Size = New System.Drawing.Size(29, 22)
        Me.tbrAdvanced_StaggerWakeUp_Intervals.Text = "Presets"
        Me.tbrAdvanced_StaggerWakeUp_Intervals.ToolTipText = "Common intervals"
        '
        'tbrAdvanced_StaggerWakeUp_Intervals_01
        '
        Me.tbrAdvanced_StaggerWakeUp_Intervals_01.Name = "tbrAdvanced_StaggerWakeUp_Intervals_01"
        Me.tbrAdvanced_StaggerWakeUp_Intervals_01.Size = New System.Drawing.Size(132, 22)
        Me.tbrAdvanced_StaggerWakeUp_Intervals_01.Tag = "1000"
        Me.tbrAdvanced_StaggerWakeUp_Intervals_01.Text = "1 second"
        '
        'tbrAdvanced_StaggerWakeUp_Intervals_12
        '
        Me.tbrAdvanced_StaggerWakeUp_Intervals_12.Name = "tbrAdvanced_StaggerWakeUp_Intervals_12"
        Me.tbrAdvanced_StaggerWakeUp_Intervals_12.Size = New System.Drawing.Size(132, 22)
        Me.tbrAdvanced_StaggerWakeUp_Intervals_12.Tag = "2000"
        Me.tbrAdvanced_StaggerWakeUp_Intervals_12.Text = "2 seconds"
        '
        'tbrAdvanced_StaggerWakeUp_Intervals_02
        '
        Me.tbrAdvanced_StaggerWakeUp_Intervals_02.Name = "tbrAdvanced_StaggerWakeUp_Intervals_02"
        Me.tbrAdvanced_StaggerWakeUp_Intervals_02.Size = New System.Drawing.Size(132, 22)
        Me.tbrAdvanced_StaggerWakeUp_Intervals_02.Tag = "5000"
        Me.tbrAdvanced_StaggerWakeUp_Intervals_02.Text = "5 seconds"
        '
        'tbrAdvanced_StaggerWakeUp_Intervals_03
        '
        Me.tbrAdvanced_StaggerWakeUp_Intervals_03.Name = "tbrAdvanced_StaggerWakeUp_Intervals_03"
        Me.tbrAdvanced_StaggerWakeUp_Intervals_03.Size = New System.Drawing.Size(132, 22)
        Me.tbrAdvanced_StaggerWakeUp_Intervals_03.Tag = "10000"
        Me.tbrAdvanced_StaggerWakeUp_Intervals_03.Text = "10 seconds"
        '
        'tbrAdvanced_StaggerWakeUp_Intervals_04
        '
        Me.tbrAdvanced_StaggerWakeUp_Intervals_04.Name = "tbrAdvanced_StaggerWakeUp_Intervals_04"
        Me.tbrAdvanced_StaggerWakeUp_Intervals_04.Size = New System.Drawing.Size(132, 22)
        Me.tbrAdvanced_StaggerWakeUp_Intervals_04.Tag = "30000"
        Me.tbrAdvanced_StaggerWakeUp_Intervals_04.Text = "30 seconds"
        '
        'tbrAdvanced_StaggerWakeUp_Intervals_05
        '
        Me.tbrAdvanced_StaggerWakeUp_Intervals_05.Name = "tbrAdvanced_StaggerWakeUp_Intervals_05"
        Me.tbrAdvanced_StaggerWakeUp_Intervals_05.Size = New System.Drawing.Size(132, 22)
        Me.tbrAdvanced_StaggerWakeUp_Intervals_05.Tag = "60000"
        Me.tbrAdvanced_StaggerWakeUp_Intervals_05.Text = "1 minute"
        '
        'tbrAdvanced_StaggerWakeUp_Intervals_06
        '
        Me.tbrAdvanced_StaggerWakeUp_Intervals_06.Name = "tbrAdvanced_StaggerWakeUp_Intervals_06"
        Me.tbrAdvanced_StaggerWakeUp_Intervals_06.Size = New System.Drawing.Size(132, 22)
        Me.tbrAdvanced_StaggerWakeUp_Intervals_06.Tag = "120000"
        Me.tbrAdvanced_StaggerWakeUp_Intervals_06.Text = "2 minutes"
        '
        'tbrAdvanced_StaggerWakeUp_Intervals_07
        '
        Me.tbrAdvanced_StaggerWakeUp_Intervals_07.Name = "tbrAdvanced_StaggerWakeUp_Intervals_07"
        Me.tbrAdvanced_StaggerWakeUp_Intervals_07.Size = New System.Drawing.Size(132, 22)
        Me.tbrAdvanced_StaggerWakeUp_Intervals_07.Tag = "300000"
        Me.tbrAdvanced_StaggerWakeUp_Intervals_07.Text = "5 minutes"
        '
        'tbrAdvanced_StaggerWakeUp_Intervals_08
        '
        Me.tbrAdvanced_StaggerWakeUp_Intervals_08.Name = "tbrAdvanced_StaggerWakeUp_Intervals_08"
        Me.tbrAdvanced_StaggerWakeUp_Intervals_08.Size = New System.Drawing.Size(132, 22)
        Me.tbrAdvanced_StaggerWakeUp_Intervals_08.Tag = "600000"
        Me.tbrAdvanced_StaggerWakeUp_Intervals_08.Text = "10 minutes"
        '
        'tbrAdvanced_StaggerWakeUp_Intervals_09
        '
        Me.tbrAdvanced_StaggerWakeUp_Intervals_09.Name = "tbrAdvanced_StaggerWakeUp_Intervals_09"
        Me.tbrAdvanced_StaggerWakeUp_Intervals_09.Size = New System.Drawing.Size(132, 22)
        Me.tbrAdvanced_StaggerWakeUp_Intervals_09.Tag = "1800000"
        Me.tbrAdvanced_StaggerWakeUp_Intervals_09.Text = "30 minutes"
        '
        'tbrAdvanced_StaggerWakeUp_Intervals_10
        '
        Me.tbrAdvanced_StaggerWakeUp_Intervals_10.Name = "tbrAdvanced_StaggerWakeUp_Intervals_10"
        Me.tbrAdvanced_StaggerWakeUp_Intervals_10.Size = New System.Drawing.Size(132, 22)
        Me.tbrAdvanced_StaggerWakeUp_Intervals_10.Tag = "3600000"
        Me.tbrAdvanced_StaggerWakeUp_Intervals_10.Text = "1 hour"
        '
        'tbrAdvanced_StaggerWakeUp_Intervals_11
        '
        Me.tbrAdvanced_StaggerWakeUp_Intervals_11.Name = "tbrAdvanced_StaggerWakeUp_Intervals_11"
        Me.tbrAdvanced_StaggerWakeUp_Intervals_11.Size = New System.Drawing.Size(132, 22)
        Me.tbrAdvanced_StaggerWakeUp_Intervals_11.Tag = "86400000"
        Me.tbrAdvanced_StaggerWakeUp_Intervals_11.Text = "24 hours"
        '
        'labAdvanced_StaggerWakeUp
        '
        Me.labAdvanced_StaggerWakeUp.BackColor = System.Drawing.Color.Transparent
        Me.labAdvanced_StaggerWakeUp.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labAdvanced_StaggerWakeUp.Location = New System.Drawing.Point(40, 47)
        Me.labAdvanced_StaggerWakeUp.Name = "labAdvanced_StaggerWakeUp"
        Me.labAdvanced_StaggerWakeUp.Size = New System.Drawing.Size(438, 56)
        Me.labAdvanced_StaggerWakeUp.TabIndex = 8
        Me.labAdvanced_StaggerWakeUp.Text = resources.GetString("labAdvanced_StaggerWakeUp.Text")
        '
        'panelStartup
        '
        Me.panelStartup.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panelStartup.BackColor = System.Drawing.Color.White
        Me.panelStartup.BackgroundImage = My.Resources.Resources.window_right
        Me.panelStartup.BackgroundImageOpacity = CType(0.2!, Single)
        Me.panelStartup.BackgroundImagePadding = New System.Drawing.Point(-35, -10)
        Me.panelStartup.BackgroundImageSaturation = CType(0.0!, Single)
        Me.panelStartup.Controls.Add(Me.chkStartup_CheckForUpdates)
        Me.panelStartup.Controls.Add(Me.chkStartup_StartMinimised)
        Me.panelStartup.Controls.Add(Me.chkStartup_StartWithWindows)
        Me.panelStartup.Location = New System.Drawing.Point(3, 40)
        Me.panelStartup.Name = "panelStartup"
        Me.panelStartup.Size = New System.Drawing.Size(725, 338)
        Me.panelStartup.TabIndex = 3
        '
        'panelInterface
        '
        Me.panelInterface.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panelInterface.BackColor = System.Drawing.Color.White
        Me.panelInterface.BackgroundImage = My.Resources.Resources.window_dialog
        Me.panelInterface.BackgroundImageOpacity = CType(0.2!, Single)
        Me.panelInterface.BackgroundImagePadding = New System.Drawing.Point(-35, -10)
        Me.panelInterface.BackgroundImageSaturation = CType(0.0!, Single)
        Me.panelInterface.Controls.Add(Me.sepInterface_MouseKeyboard)
        Me.panelInterface.Controls.Add(Me.lnkInterface_Notification_Preview)
        Me.panelInterface.Controls.Add(Me.sepInterface_Notification)
        Me.panelInterface.Controls.Add(Me.cboInterface_NotificationPosition)
        Me.panelInterface.Controls.Add(Me.labInterface_NotificationPosition)
        Me.panelInterface.Controls.Add(Me.cboInterface_NotificationIconStyle)
        Me.panelInterface.Controls.Add(Me.labInterface_NotificationIconStyle)
        Me.panelInterface.Controls.Add(Me.cboInterface_NotificationBackgroundStyle)
        Me.panelInterface.Controls.Add(Me.labInterface_NotificationBackgroundStyle)
        Me.panelInterface.Controls.Add(Me.chkInterface_ShowReadOnlyIndicator)
        Me.panelInterface.Controls.Add(Me.cboInterface_IconStyle)
        Me.panelInterface.Controls.Add(Me.labInterface_IconStyle)
        Me.panelInterface.Controls.Add(Me.labInterface_CtrlWAction)
        Me.panelInterface.Controls.Add(Me.cboInterface_CtrlWAction)
        Me.panelInterface.Controls.Add(Me.labInterface_DoubleClickAction)
        Me.panelInterface.Controls.Add(Me.chkInterface_ShowCustomActionsMenu)
        Me.panelInterface.Controls.Add(Me.cboInterface_DoubleClickAction)
        Me.panelInterface.Controls.Add(Me.chkInterface_ShowMinimiseToTrayButton)
        Me.panelInterface.Controls.Add(Me.swaInterface_OverrideColourAccent)
        Me.panelInterface.Controls.Add(Me.chkInterface_OverrideColourAccent)
        Me.panelInterface.Controls.Add(Me.numInterface_ShowNotificationWindowInterval)
        Me.panelInterface.Controls.Add(Me.Label1)
        Me.panelInterface.Controls.Add(Me.chkInterface_AutomaticallyResizeColumns)
        Me.panelInterface.Controls.Add(Me.labInterface_ShowNotificationWindow_Info)
        Me.panelInterface.Controls.Add(Me.cboInterface_DefaultAction)
        Me.panelInterface.Controls.Add(Me.chkInterface_DoNotRepositionWindow)
        Me.panelInterface.Controls.Add(Me.chkInterface_ShowNotificationWindow)
        Me.panelInterface.Location = New System.Drawing.Point(3, 40)
        Me.panelInterface.Name = "panelInterface"
        Me.panelInterface.Size = New System.Drawing.Size(725, 338)
        Me.panelInterface.TabIndex = 0
        '
        'sepInterface_MouseKeyboard
        '
        Me.sepInterface_MouseKeyboard.BackColor = System.Drawing.Color.Transparent
        Me.sepInterface_MouseKeyboard.DisabledForeColor = System.Drawing.SystemColors.GrayText
        Me.sepInterface_MouseKeyboard.ForeColor = System.Drawing.SystemColors.ControlText
        Me.sepInterface_MouseKeyboard.Location = New System.Drawing.Point(24, 220)
        Me.sepInterface_MouseKeyboard.Name = "sepInterface_MouseKeyboard"
        Me.sepInterface_MouseKeyboard.Size = New System.Drawing.Size(365, 15)
        Me.sepInterface_MouseKeyboard.TabIndex = 26
        Me.sepInterface_MouseKeyboard.Text = "Mouse and Keyboard Actions"
        '
        'panelNetwork
        '
        Me.panelNetwork.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panelNetwork.BackColor = System.Drawing.Color.White
        Me.panelNetwork.BackgroundImage = My.Resources.Resources.window_earth
        Me.panelNetwork.BackgroundImageOpacity = CType(0.2!, Single)
        Me.panelNetwork.BackgroundImagePadding = New System.Drawing.Point(-35, -10)
        Me.panelNetwork.BackgroundImageSaturation = CType(0.0!, Single)
        Me.panelNetwork.Controls.Add(Me.sepNetwork_Instrumentation)
        Me.panelNetwork.Controls.Add(Me.numNetwork_InstrumentationInterval)
        Me.panelNetwork.Controls.Add(Me.labNetwork_InstrumentationInterval)
        Me.panelNetwork.Controls.Add(Me.numNetwork_PingAddressBookEntriesInterval)
        Me.panelNetwork.Controls.Add(Me.Label7)
        Me.panelNetwork.Controls.Add(Me.chkNetwork_PingAddressBookEntries)
        Me.panelNetwork.Controls.Add(Me.Label6)
        Me.panelNetwork.Controls.Add(Me.chkNetwork_PingAddressBookEntriesAtStartup)
        Me.panelNetwork.Controls.Add(Me.Label5)
        Me.panelNetwork.Controls.Add(Me.Label4)
        Me.panelNetwork.Controls.Add(Me.numNetwork_PingAddressBookEntriesIntervalTimeOut)
        Me.panelNetwork.Controls.Add(Me.Label3)
        Me.panelNetwork.Controls.Add(Me.numNetwork_PingAddressBookEntriesThreads)
        Me.panelNetwork.Location = New System.Drawing.Point(3, 40)
        Me.panelNetwork.Name = "panelNetwork"
        Me.panelNetwork.Size = New System.Drawing.Size(725, 338)
        Me.panelNetwork.TabIndex = 0
        '
        'panelHomeEdition
        '
        Me.panelHomeEdition.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panelHomeEdition.BackColor = System.Drawing.Color.White
        Me.panelHomeEdition.BackgroundImage = My.Resources.Resources.home
        Me.panelHomeEdition.BackgroundImageOpacity = CType(0.2!, Single)
        Me.panelHomeEdition.BackgroundImagePadding = New System.Drawing.Point(-25, -30)
        Me.panelHomeEdition.BackgroundImageSaturation = CType(0.0!, Single)
        Me.panelHomeEdition.Controls.Add(Me.cboProfessional_LogitechLcdStyle)
        Me.panelHomeEdition.Controls.Add(Me.Label8)
        Me.panelHomeEdition.Controls.Add(Me.labAdvanced_LogitechLCD)
        Me.panelHomeEdition.Location = New System.Drawing.Point(3, 40)
        Me.panelHomeEdition.Name = "panelHomeEdition"
        Me.panelHomeEdition.Size = New System.Drawing.Size(725, 338)
        Me.panelHomeEdition.TabIndex = 26
        '
        'labAdvanced_LogitechLCD
        '
        Me.labAdvanced_LogitechLCD.BackColor = System.Drawing.Color.Transparent
        Me.labAdvanced_LogitechLCD.Location = New System.Drawing.Point(29, 61)
        Me.labAdvanced_LogitechLCD.Name = "labAdvanced_LogitechLCD"
        Me.labAdvanced_LogitechLCD.Size = New System.Drawing.Size(457, 43)
        Me.labAdvanced_LogitechLCD.TabIndex = 6
        Me.labAdvanced_LogitechLCD.Text = "If you have a Logitech keyboard with an integrated LCD (G15, G19), WoLEX can disp" & _
        "lay your address book on the LCD itself."
        '
        'Settings
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(731, 417)
        Me.CloseBox = False
        Me.Controls.Add(Me.graMenu)
        Me.Controls.Add(Me.graBottom)
        Me.Controls.Add(Me.panelInterface)
        Me.Controls.Add(Me.panelNetwork)
        Me.Controls.Add(Me.panelAdvanced)
        Me.Controls.Add(Me.panelHomeEdition)
        Me.Controls.Add(Me.panelEnterpriseEdition)
        Me.Controls.Add(Me.panelStartup)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormStyle = FW.Forms.MetroForm.FormStyles.Light
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Settings"
        Me.ShowCaptionGradient = False
        Me.ShowInTaskbar = False
        Me.Sizable = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Settings"
        Me.WindowButtonsVisible = True
        Me.Controls.SetChildIndex(Me.panelStartup, 0)
        Me.Controls.SetChildIndex(Me.panelEnterpriseEdition, 0)
        Me.Controls.SetChildIndex(Me.panelHomeEdition, 0)
        Me.Controls.SetChildIndex(Me.panelAdvanced, 0)
        Me.Controls.SetChildIndex(Me.panelNetwork, 0)
        Me.Controls.SetChildIndex(Me.panelInterface, 0)
        Me.Controls.SetChildIndex(Me.WindowSizerBottom, 0)
        Me.Controls.SetChildIndex(Me.WindowSizerRight, 0)
        Me.Controls.SetChildIndex(Me.WindowSizerLeft, 0)
        Me.Controls.SetChildIndex(Me.WindowSizerBottomRight, 0)
        Me.Controls.SetChildIndex(Me.WindowButtons, 0)
        Me.Controls.SetChildIndex(Me.graBottom, 0)
        Me.Controls.SetChildIndex(Me.graMenu, 0)
        Me.graBottom.ResumeLayout(False)
        CType(Me.numInterface_ShowNotificationWindowInterval, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numAdvanced_StaggerWakeUp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numNetwork_PingAddressBookEntriesInterval, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numNetwork_PingAddressBookEntriesIntervalTimeOut, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numNetwork_PingAddressBookEntriesThreads, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numAdvanced_StaggerWakeUp_NumberOfDevices, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numNetwork_InstrumentationInterval, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelAdvanced.ResumeLayout(False)
        Me.graMenu.ResumeLayout(False)
        Me.panelEnterpriseEdition.ResumeLayout(False)
        Me.panelEnterpriseEdition.PerformLayout()
        Me.tbrAdvanced_StaggerWakeUp.ResumeLayout(False)
        Me.tbrAdvanced_StaggerWakeUp.PerformLayout()
        Me.panelStartup.ResumeLayout(False)
        Me.panelStartup.PerformLayout()
        Me.panelInterface.ResumeLayout(False)
        Me.panelInterface.PerformLayout()
        Me.panelNetwork.ResumeLayout(False)
        Me.panelNetwork.PerformLayout()
        Me.panelHomeEdition.ResumeLayout(False)
        Me.panelHomeEdition.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
End Namespace
