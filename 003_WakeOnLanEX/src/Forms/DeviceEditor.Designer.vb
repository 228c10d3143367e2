Namespace Forms
Partial Class DeviceEditor
    Inherits FW.Forms.MetroForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DeviceEditor))
        Me.graBottom = New FW.Forms.Controls.GradientPanel()
        Me.picNotice = New System.Windows.Forms.PictureBox()
        Me.labNotice = New FW.Forms.Controls.Metro.MetroLabel()
        Me.cmdSave = New FW.Forms.Controls.Metro.MetroButton()
        Me.cmdCancel = New FW.Forms.Controls.Metro.MetroButton()
        Me.cboGeneral_Group = New System.Windows.Forms.ComboBox()
        Me.txtGeneral_Notes = New System.Windows.Forms.TextBox()
        Me.txtGeneral_Name = New System.Windows.Forms.TextBox()
        Me.panelGeneral = New FW.Forms.Controls.Metro.MetroPanel()
        Me.labGeneral_Frontend_Injected = New FW.Forms.Controls.Metro.MetroLabel()
        Me.cmdGeneral_Frontend = New System.Windows.Forms.Button()
        Me.txtGeneral_Frontend = New System.Windows.Forms.TextBox()
        Me.labGeneral_Name = New FW.Forms.Controls.Metro.MetroLabel()
        Me.labGeneral_Notes = New FW.Forms.Controls.Metro.MetroLabel()
        Me.labGeneral_Group = New FW.Forms.Controls.Metro.MetroLabel()
        Me.labGeneral_FrontendInfo = New FW.Forms.Controls.Metro.MetroLabel()
        Me.labGeneral_PreselectDevice = New FW.Forms.Controls.Metro.MetroLabel()
        Me.chkGeneral_PreselectDevice = New FW.Forms.Controls.Metro.MetroCheckBox()
        Me.lnkGeneral_Frontend = New System.Windows.Forms.LinkLabel()
        Me.panelInstrumentation = New FW.Forms.Controls.Metro.MetroPanel()
        Me.txtInstrumentation_Password = New System.Windows.Forms.TextBox()
        Me.txtInstrumentation_Username = New System.Windows.Forms.TextBox()
        Me.lnkInstrumentation_NotInFreeEdition_ClickForUpgradeInfo = New System.Windows.Forms.LinkLabel()
        Me.cmdInstrumentation_NetworkInterface = New System.Windows.Forms.Button()
        Me.MetroLabel4 = New FW.Forms.Controls.Metro.MetroLabel()
        Me.labInstrumentation_NetworkInterface = New FW.Forms.Controls.Metro.MetroLabel()
        Me.cboInstrumentation_NetworkInterface = New FW.Forms.Controls.ComboBoxEx()
        Me.labInstrumentation = New FW.Forms.Controls.Metro.MetroLabel()
        Me.chkInstrumentation_Show_NetworkOut = New FW.Forms.Controls.Metro.MetroCheckBox()
        Me.chkInstrumentation_Show_NetworkIn = New FW.Forms.Controls.Metro.MetroCheckBox()
        Me.chkInstrumentation_Show_WriteIO = New FW.Forms.Controls.Metro.MetroCheckBox()
        Me.chkInstrumentation_Show_ReadIO = New FW.Forms.Controls.Metro.MetroCheckBox()
        Me.chkInstrumentation_Show_CpuUsage = New FW.Forms.Controls.Metro.MetroCheckBox()
        Me.chkInstrumentation_Show_Processes = New FW.Forms.Controls.Metro.MetroCheckBox()
        Me.chkInstrumentation_Show_CpuFreq = New FW.Forms.Controls.Metro.MetroCheckBox()
        Me.chkInstrumentation_Show_Uptime = New FW.Forms.Controls.Metro.MetroCheckBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.chkInstrumentation_Show = New FW.Forms.Controls.Metro.MetroCheckBox()
        Me.panelHistory = New FW.Forms.Controls.Metro.MetroPanel()
        Me.cmdHistory_Clear = New System.Windows.Forms.Button()
        Me.cmdHistory_CopyToClipboard = New System.Windows.Forms.Button()
        Me.numHistory_MaximumEntries = New System.Windows.Forms.NumericUpDown()
        Me.cmdHistory_Save = New System.Windows.Forms.Button()
        Me.lvwHistory_Items = New FW.Forms.Controls.ListView()
        Me.lvwHistory_Items_Time = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvwHistory_Items_Text = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.imlImages = New System.Windows.Forms.ImageList(Me.components)
        Me.labHistory_MaximumEntries = New FW.Forms.Controls.Metro.MetroLabel()
        Me.tmrActivateGeneralName = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip = New FW.Forms.Controls.ToolTipEx(Me.components)
        Me.txtNetwork_WakeMethod_Samba_Path = New System.Windows.Forms.TextBox()
        Me.labNetwork_WakeMethod_Samba_Path = New FW.Forms.Controls.Metro.MetroLabel()
        Me.labNetwork_WakeMethod = New FW.Forms.Controls.Metro.MetroLabel()
        Me.cboNetwork_WakeMethod = New FW.Forms.Controls.ComboBoxEx()
        Me.chkNetwork_SendMultipleWakeUps = New FW.Forms.Controls.Metro.MetroCheckBox()
        Me.txtNetwork_SecureOn_Password = New System.Windows.Forms.TextBox()
        Me.labNetwork_SecureOn = New FW.Forms.Controls.Metro.MetroLabel()
        Me.chkNetwork_SendWakeViaBroadcast = New FW.Forms.Controls.Metro.MetroCheckBox()
        Me.txtNetwork_BroadcastAddress = New System.Windows.Forms.TextBox()
        Me.txtNetwork_Ip = New System.Windows.Forms.TextBox()
        Me.txtNetwork_MacId = New System.Windows.Forms.TextBox()
        Me.numNetwork_Port = New System.Windows.Forms.NumericUpDown()
        Me.labNetwork_MacId = New FW.Forms.Controls.Metro.MetroLabel()
        Me.labNetwork_Ip = New FW.Forms.Controls.Metro.MetroLabel()
        Me.labNetwork_Port = New FW.Forms.Controls.Metro.MetroLabel()
        Me.chkNetwork_AutoPing = New FW.Forms.Controls.Metro.MetroCheckBox()
        Me.chkNetwork_AutoPing_ShowNotification = New FW.Forms.Controls.Metro.MetroCheckBox()
        Me.labNetwork_MacId_Info = New FW.Forms.Controls.Metro.MetroLabel()
        Me.cboEvents_ErrorEvent = New FW.Forms.Controls.ComboBoxEx()
        Me.cboEvents_OnlineEvent = New FW.Forms.Controls.ComboBoxEx()
        Me.cboEvents_OfflineEvent = New FW.Forms.Controls.ComboBoxEx()
        Me.MetroLabel5 = New FW.Forms.Controls.Metro.MetroLabel()
        Me.labEvents_OfflineEvent = New FW.Forms.Controls.Metro.MetroLabel()
        Me.labEvents_OnlineEvent = New FW.Forms.Controls.Metro.MetroLabel()
        Me.cmdNetwork_WakeMethod_SambaLoginDetails = New FW.Forms.Controls.Metro.MetroButton()
        Me.ctxGeneral_Frontend = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ctxGeneral_Frontend_Ip = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxGeneral_Frontend_Name = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxGeneral_Frontend_ConnectionStatus = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxGeneral_Frontend_Port = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxGeneral_Frontend_Notes = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxGeneral_Frontend_BroadcastAddress = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxGeneral_Frontend_MacId = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxGeneral_Frontend_Frontend = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxGeneral_Frontend_AutoPing = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxGeneral_Frontend_Group = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxGeneral_Frontend_Separator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ComputernameToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UsernameToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UserdomainnameToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.DatetimeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TicksToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxGeneral_Frontend_Rnd = New System.Windows.Forms.ToolStripMenuItem()
        Me.dlgSave = New System.Windows.Forms.SaveFileDialog()
        Me.graMenu = New FW.Forms.Controls.GradientPanel()
        Me.labDocumentation = New System.Windows.Forms.LinkLabel()
        Me.lnkMenu_History = New System.Windows.Forms.LinkLabel()
        Me.lnkMenu_Instrumentation = New System.Windows.Forms.LinkLabel()
        Me.lnkMenu_Events = New System.Windows.Forms.LinkLabel()
        Me.lnkMenu_Network = New System.Windows.Forms.LinkLabel()
        Me.lnkMenu_General = New System.Windows.Forms.LinkLabel()
        Me.panelNetwork = New FW.Forms.Controls.Metro.MetroPanel()
        Me.labNetwork_SecureOn_Information = New FW.Forms.Controls.Metro.MetroLabel()
        Me.MetroLabel1 = New FW.Forms.Controls.Metro.MetroLabel()
        Me.tbrNetwork_CommonPorts = New System.Windows.Forms.ToolStrip()
        Me.tbrNetwork_CommonPorts_Ports = New System.Windows.Forms.ToolStripDropDownButton()
        Me.MetroLabel2 = New FW.Forms.Controls.Metro.MetroLabel()
        Me.MetroLabel3 = New FW.Forms.Controls.Metro.MetroLabel()
        Me.panelEvents = New FW.Forms.Controls.Metro.MetroPanel()
        Me.lnkEvents_NotInFreeEdition_ClickForUpgradeInfo = New System.Windows.Forms.LinkLabel()
        Me.graBottom.SuspendLayout()
        CType(Me.picNotice, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelGeneral.SuspendLayout()
        Me.panelInstrumentation.SuspendLayout()
        Me.panelHistory.SuspendLayout()
        CType(Me.numHistory_MaximumEntries, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numNetwork_Port, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctxGeneral_Frontend.SuspendLayout()
        Me.graMenu.SuspendLayout()
        Me.panelNetwork.SuspendLayout()
        Me.tbrNetwork_CommonPorts.SuspendLayout()
        Me.panelEvents.SuspendLayout()
        Me.SuspendLayout()
        '
        'WindowSizerBottom
        '
        Me.WindowSizerBottom.Location = New System.Drawing.Point(2, 480)
        Me.WindowSizerBottom.Size = New System.Drawing.Size(581, 10)
        '
        'WindowSizerBottomRight
        '
        Me.WindowSizerBottomRight.Location = New System.Drawing.Point(584, 472)
        '
        'WindowSizerRight
        '
        Me.WindowSizerRight.Location = New System.Drawing.Point(594, 30)
        Me.WindowSizerRight.Size = New System.Drawing.Size(9, 450)
        '
        'WindowSizerLeft
        '
        Me.WindowSizerLeft.Size = New System.Drawing.Size(9, 450)
        '
        'WindowButtons
        '
        Me.WindowButtons.Location = New System.Drawing.Point(579, 1)
        Me.WindowButtons.Size = New System.Drawing.Size(24, 23)
        '
        'graBottom
        '
        Me.graBottom.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.graBottom.BackColor = System.Drawing.Color.Gainsboro
        Me.graBottom.BorderHighlight = System.Drawing.SystemColors.ControlDark
        Me.graBottom.BorderLowlight = System.Drawing.SystemColors.ControlLightLight
        Me.graBottom.Controls.Add(Me.picNotice)
        Me.graBottom.Controls.Add(Me.labNotice)
        Me.graBottom.Controls.Add(Me.cmdSave)
        Me.graBottom.Controls.Add(Me.cmdCancel)
        Me.graBottom.DisplayGradient = False
        Me.graBottom.EndColor = System.Drawing.Color.White
        Me.graBottom.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.graBottom.Location = New System.Drawing.Point(1, 454)
        Me.graBottom.MiddleColor = System.Drawing.SystemColors.AppWorkspace
        Me.graBottom.Name = "graBottom"
        Me.graBottom.Size = New System.Drawing.Size(601, 36)
        Me.graBottom.StartColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.graBottom.TabIndex = 1
        Me.graBottom.TitleColor = System.Drawing.SystemColors.ControlText
        Me.graBottom.TitleFont = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        '
        'picNotice
        '
        Me.picNotice.Image = My.Resources.Resources.lock1
        Me.picNotice.Location = New System.Drawing.Point(11, 10)
        Me.picNotice.Name = "picNotice"
        Me.picNotice.Size = New System.Drawing.Size(16, 18)
        Me.picNotice.TabIndex = 14
        Me.picNotice.TabStop = False
        Me.picNotice.Visible = False
        '
        'labNotice
        '
        Me.labNotice.BackColor = System.Drawing.Color.Transparent
        Me.labNotice.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labNotice.ForeColor = System.Drawing.SystemColors.ControlText
        Me.labNotice.Location = New System.Drawing.Point(29, 11)
        Me.labNotice.Name = "labNotice"
        Me.labNotice.Size = New System.Drawing.Size(383, 14)
        Me.labNotice.TabIndex = 22
        Me.labNotice.Text = "Any modifications made will be lost at the next synchronisation!"
        Me.labNotice.ThemeColor = FW.Themes.AccentedColor.nullcolor_9
        Me.labNotice.Visible = False
        '
        'cmdSave
        '
        Me.cmdSave.BackColor = System.Drawing.Color.Transparent
        Me.cmdSave.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.cmdSave.Location = New System.Drawing.Point(420, 7)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(86, 23)
        Me.cmdSave.TabIndex = 13
        Me.cmdSave.Text = "&Save"
        Me.cmdSave.UseVisualStyleBackColor = False
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.Color.Transparent
        Me.cmdCancel.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.cmdCancel.Location = New System.Drawing.Point(510, 7)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(86, 23)
        Me.cmdCancel.TabIndex = 12
        Me.cmdCancel.Text = "&Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'cboGeneral_Group
        '
        Me.cboGeneral_Group.FormattingEnabled = True
        Me.cboGeneral_Group.Location = New System.Drawing.Point(414, 20)
        Me.cboGeneral_Group.Name = "cboGeneral_Group"
        Me.cboGeneral_Group.Size = New System.Drawing.Size(157, 23)
        Me.cboGeneral_Group.TabIndex = 3
        Me.ToolTip.SetToolTip(Me.cboGeneral_Group, "Group|The group to file this Device under within the address book display.")
        '
        'txtGeneral_Notes
        '
        Me.txtGeneral_Notes.Location = New System.Drawing.Point(74, 49)
        Me.txtGeneral_Notes.Multiline = True
        Me.txtGeneral_Notes.Name = "txtGeneral_Notes"
        Me.txtGeneral_Notes.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtGeneral_Notes.Size = New System.Drawing.Size(276, 109)
        Me.txtGeneral_Notes.TabIndex = 5
        Me.ToolTip.SetToolTip(Me.txtGeneral_Notes, "Notes|Any optional notes on this entry.")
        '
        'txtGeneral_Name
        '
        Me.txtGeneral_Name.Location = New System.Drawing.Point(74, 20)
        Me.txtGeneral_Name.Name = "txtGeneral_Name"
        Me.txtGeneral_Name.Size = New System.Drawing.Size(276, 23)
        Me.txtGeneral_Name.TabIndex = 1
        Me.ToolTip.SetToolTip(Me.txtGeneral_Name, "Device Name|The name of the entry; this is for you to quickly identify the entry." &
        "")
        '
        'panelGeneral
        '
        Me.panelGeneral.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panelGeneral.BackColor = System.Drawing.Color.White
        Me.panelGeneral.BackgroundImagePadding = New System.Drawing.Point(64, 64)
        Me.panelGeneral.Controls.Add(Me.labGeneral_Frontend_Injected)
        Me.panelGeneral.Controls.Add(Me.cmdGeneral_Frontend)
        Me.panelGeneral.Controls.Add(Me.txtGeneral_Frontend)
        Me.panelGeneral.Controls.Add(Me.txtGeneral_Notes)
        Me.panelGeneral.Controls.Add(Me.cboGeneral_Group)
        Me.panelGeneral.Controls.Add(Me.txtGeneral_Name)
        Me.panelGeneral.Controls.Add(Me.labGeneral_Name)
        Me.panelGeneral.Controls.Add(Me.labGeneral_Notes)
        Me.panelGeneral.Controls.Add(Me.labGeneral_Group)
        Me.panelGeneral.Controls.Add(Me.labGeneral_FrontendInfo)
        Me.panelGeneral.Controls.Add(Me.labGeneral_PreselectDevice)
        Me.panelGeneral.Controls.Add(Me.chkGeneral_PreselectDevice)
        Me.panelGeneral.Controls.Add(Me.lnkGeneral_Frontend)
        Me.panelGeneral.ForeColor = System.Drawing.SystemColors.ControlText
        Me.panelGeneral.Location = New System.Drawing.Point(1, 39)
        Me.panelGeneral.Margin = New System.Windows.Forms.Padding(3, 3, 0, 3)
        Me.panelGeneral.Name = "panelGeneral"
        Me.panelGeneral.Size = New System.Drawing.Size(601, 416)
        Me.panelGeneral.TabIndex = 6
        '
        'labGeneral_Frontend_Injected
        '
        Me.labGeneral_Frontend_Injected.BackColor = System.Drawing.Color.Transparent
        Me.labGeneral_Frontend_Injected.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labGeneral_Frontend_Injected.ForeColor = System.Drawing.SystemColors.ControlText
        Me.labGeneral_Frontend_Injected.Location = New System.Drawing.Point(354, 190)
        Me.labGeneral_Frontend_Injected.Name = "labGeneral_Frontend_Injected"
        Me.labGeneral_Frontend_Injected.Size = New System.Drawing.Size(234, 61)
        Me.labGeneral_Frontend_Injected.TabIndex = 25
        Me.labGeneral_Frontend_Injected.ThemeColor = FW.Themes.AccentedColor.nullcolor_12
        Me.ToolTip.SetToolTip(Me.labGeneral_Frontend_Injected, "The result of the Frontend after the codes have been encoded.")
        '
        'cmdGeneral_Frontend
        '
        Me.cmdGeneral_Frontend.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdGeneral_Frontend.Image = My.Resources.Resources.bookmarks
        Me.cmdGeneral_Frontend.Location = New System.Drawing.Point(353, 162)
        Me.cmdGeneral_Frontend.Name = "cmdGeneral_Frontend"
        Me.cmdGeneral_Frontend.Size = New System.Drawing.Size(31, 25)
        Me.cmdGeneral_Frontend.TabIndex = 8
        Me.ToolTip.SetToolTip(Me.cmdGeneral_Frontend, "Frontend Codes|Show available codes...")
        Me.cmdGeneral_Frontend.UseVisualStyleBackColor = True
        '
        'txtGeneral_Frontend
        '
        Me.txtGeneral_Frontend.Location = New System.Drawing.Point(74, 163)
        Me.txtGeneral_Frontend.Name = "txtGeneral_Frontend"
        Me.txtGeneral_Frontend.Size = New System.Drawing.Size(276, 23)
        Me.txtGeneral_Frontend.TabIndex = 7
        Me.ToolTip.SetToolTip(Me.txtGeneral_Frontend, "Frontend URL|This can be a website address, an executable file, or a data file (t" &
        "hat will be handled by the system's default application for that type of file)." &
        "")
        '
        'labGeneral_Name
        '
        Me.labGeneral_Name.BackColor = System.Drawing.Color.Transparent
        Me.labGeneral_Name.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labGeneral_Name.ForeColor = System.Drawing.SystemColors.ControlText
        Me.labGeneral_Name.IgnoreTextFlags = True
        Me.labGeneral_Name.Location = New System.Drawing.Point(15, 24)
        Me.labGeneral_Name.Name = "labGeneral_Name"
        Me.labGeneral_Name.Size = New System.Drawing.Size(52, 14)
        Me.labGeneral_Name.TabIndex = 0
        Me.labGeneral_Name.Text = "&Name"
        Me.labGeneral_Name.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip.SetToolTip(Me.labGeneral_Name, "Device Name|The name of the entry; this is for you to quickly identify the entry." &
        "")
        '
        'labGeneral_Notes
        '
        Me.labGeneral_Notes.BackColor = System.Drawing.Color.Transparent
        Me.labGeneral_Notes.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labGeneral_Notes.ForeColor = System.Drawing.SystemColors.ControlText
        Me.labGeneral_Notes.IgnoreTextFlags = True
        Me.labGeneral_Notes.Location = New System.Drawing.Point(15, 52)
        Me.labGeneral_Notes.Name = "labGeneral_Notes"
        Me.labGeneral_Notes.Size = New System.Drawing.Size(52, 14)
        Me.labGeneral_Notes.TabIndex = 4
        Me.labGeneral_Notes.Text = "N&otes"
        Me.labGeneral_Notes.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip.SetToolTip(Me.labGeneral_Notes, "Notes|Any optional notes on this entry.")
        '
        'labGeneral_Group
        '
        Me.labGeneral_Group.BackColor = System.Drawing.Color.Transparent
        Me.labGeneral_Group.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labGeneral_Group.ForeColor = System.Drawing.SystemColors.ControlText
        Me.labGeneral_Group.IgnoreTextFlags = True
        Me.labGeneral_Group.Location = New System.Drawing.Point(356, 23)
        Me.labGeneral_Group.Name = "labGeneral_Group"
        Me.labGeneral_Group.Size = New System.Drawing.Size(52, 14)
        Me.labGeneral_Group.TabIndex = 2
        Me.labGeneral_Group.Text = "&Group"
        Me.labGeneral_Group.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip.SetToolTip(Me.labGeneral_Group, "Group|The group to file this Device under within the address book display.")
        '
        'labGeneral_FrontendInfo
        '
        Me.labGeneral_FrontendInfo.BackColor = System.Drawing.Color.Transparent
        Me.labGeneral_FrontendInfo.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labGeneral_FrontendInfo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.labGeneral_FrontendInfo.Location = New System.Drawing.Point(72, 190)
        Me.labGeneral_FrontendInfo.Name = "labGeneral_FrontendInfo"
        Me.labGeneral_FrontendInfo.Size = New System.Drawing.Size(278, 61)
        Me.labGeneral_FrontendInfo.TabIndex = 21
        Me.labGeneral_FrontendInfo.Text = "If the device has a HTTP page available (eg. login page for a router), enter it " &
    "here. Right-clicking on the device within the Device list will then display a ""G" &
    "o to Frontend"" option."
        Me.labGeneral_FrontendInfo.ThemeColor = FW.Themes.AccentedColor.nullcolor_3
        '
        'labGeneral_PreselectDevice
        '
        Me.labGeneral_PreselectDevice.BackColor = System.Drawing.Color.Transparent
        Me.labGeneral_PreselectDevice.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labGeneral_PreselectDevice.ForeColor = System.Drawing.SystemColors.ControlText
        Me.labGeneral_PreselectDevice.Location = New System.Drawing.Point(92, 277)
        Me.labGeneral_PreselectDevice.Name = "labGeneral_PreselectDevice"
        Me.labGeneral_PreselectDevice.Size = New System.Drawing.Size(232, 47)
        Me.labGeneral_PreselectDevice.TabIndex = 22
        Me.labGeneral_PreselectDevice.Text = "If enabled, this Device will be pre-selected when WoLEX first starts. Only one De" &
    "vice can be pre-selected at a time."
        Me.labGeneral_PreselectDevice.ThemeColor = FW.Themes.AccentedColor.nullcolor_3
        '
        'chkGeneral_PreselectDevice
        '
        Me.chkGeneral_PreselectDevice.AutoSize = True
        Me.chkGeneral_PreselectDevice.BackColor = System.Drawing.Color.Transparent
        Me.chkGeneral_PreselectDevice.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.chkGeneral_PreselectDevice.Location = New System.Drawing.Point(76, 259)
        Me.chkGeneral_PreselectDevice.Name = "chkGeneral_PreselectDevice"
        Me.chkGeneral_PreselectDevice.Size = New System.Drawing.Size(234, 17)
        Me.chkGeneral_PreselectDevice.TabIndex = 9
        Me.chkGeneral_PreselectDevice.Text = "&Pre-select this Device when WoLEX starts"
        Me.ToolTip.SetToolTip(Me.chkGeneral_PreselectDevice, "&Pre-Select on Startup|Auto-select this entry when the application starts.")
        Me.chkGeneral_PreselectDevice.UseVisualStyleBackColor = False
        '
        'lnkGeneral_Frontend
        '
        Me.lnkGeneral_Frontend.AutoSize = True
        Me.lnkGeneral_Frontend.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnkGeneral_Frontend.Location = New System.Drawing.Point(12, 166)
        Me.lnkGeneral_Frontend.Name = "lnkGeneral_Frontend"
        Me.lnkGeneral_Frontend.Size = New System.Drawing.Size(55, 15)
        Me.lnkGeneral_Frontend.TabIndex = 6
        Me.lnkGeneral_Frontend.TabStop = True
        Me.lnkGeneral_Frontend.Text = "&Frontend"
        Me.ToolTip.SetToolTip(Me.lnkGeneral_Frontend, "&Frontend Url|Click to test the entered Frontend address...")
        '
        'panelInstrumentation
        '
        Me.panelInstrumentation.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panelInstrumentation.BackColor = System.Drawing.Color.White
        Me.panelInstrumentation.BackgroundImagePadding = New System.Drawing.Point(50, 50)
        Me.panelInstrumentation.Controls.Add(Me.txtInstrumentation_Password)
        Me.panelInstrumentation.Controls.Add(Me.txtInstrumentation_Username)
        Me.panelInstrumentation.Controls.Add(Me.lnkInstrumentation_NotInFreeEdition_ClickForUpgradeInfo)
        Me.panelInstrumentation.Controls.Add(Me.cmdInstrumentation_NetworkInterface)
        Me.panelInstrumentation.Controls.Add(Me.MetroLabel4)
        Me.panelInstrumentation.Controls.Add(Me.labInstrumentation_NetworkInterface)
        Me.panelInstrumentation.Controls.Add(Me.cboInstrumentation_NetworkInterface)
        Me.panelInstrumentation.Controls.Add(Me.labInstrumentation)
        Me.panelInstrumentation.Controls.Add(Me.chkInstrumentation_Show_NetworkOut)
        Me.panelInstrumentation.Controls.Add(Me.chkInstrumentation_Show_NetworkIn)
        Me.panelInstrumentation.Controls.Add(Me.chkInstrumentation_Show_WriteIO)
        Me.panelInstrumentation.Controls.Add(Me.chkInstrumentation_Show_ReadIO)
        Me.panelInstrumentation.Controls.Add(Me.chkInstrumentation_Show_CpuUsage)
        Me.panelInstrumentation.Controls.Add(Me.chkInstrumentation_Show_Processes)
        Me.panelInstrumentation.Controls.Add(Me.chkInstrumentation_Show_CpuFreq)
        Me.panelInstrumentation.Controls.Add(Me.chkInstrumentation_Show_Uptime)
        Me.panelInstrumentation.Controls.Add(Me.Button1)
        Me.panelInstrumentation.Controls.Add(Me.chkInstrumentation_Show)
        Me.panelInstrumentation.Location = New System.Drawing.Point(1, 39)
        Me.panelInstrumentation.Name = "panelInstrumentation"
        Me.panelInstrumentation.Size = New System.Drawing.Size(601, 416)
        Me.panelInstrumentation.TabIndex = 9
        '
        'txtInstrumentation_Password
        '
        Me.txtInstrumentation_Password.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtInstrumentation_Password.Location = New System.Drawing.Point(422, 250)
        Me.txtInstrumentation_Password.Name = "txtInstrumentation_Password"
        Me.txtInstrumentation_Password.Size = New System.Drawing.Size(120, 23)
        Me.txtInstrumentation_Password.TabIndex = 2
        Me.txtInstrumentation_Password.UseSystemPasswordChar = True
        '
        'txtInstrumentation_Username
        '
        Me.txtInstrumentation_Username.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtInstrumentation_Username.Location = New System.Drawing.Point(300, 250)
        Me.txtInstrumentation_Username.Name = "txtInstrumentation_Username"
        Me.txtInstrumentation_Username.Size = New System.Drawing.Size(120, 23)
        Me.txtInstrumentation_Username.TabIndex = 1
        '
        'lnkInstrumentation_NotInFreeEdition_ClickForUpgradeInfo
        '
        Me.lnkInstrumentation_NotInFreeEdition_ClickForUpgradeInfo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lnkInstrumentation_NotInFreeEdition_ClickForUpgradeInfo.AutoSize = True
        Me.lnkInstrumentation_NotInFreeEdition_ClickForUpgradeInfo.BackColor = System.Drawing.Color.Transparent
        Me.lnkInstrumentation_NotInFreeEdition_ClickForUpgradeInfo.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnkInstrumentation_NotInFreeEdition_ClickForUpgradeInfo.LinkColor = System.Drawing.Color.Red
        Me.lnkInstrumentation_NotInFreeEdition_ClickForUpgradeInfo.Location = New System.Drawing.Point(303, 396)
        Me.lnkInstrumentation_NotInFreeEdition_ClickForUpgradeInfo.Name = "lnkInstrumentation_NotInFreeEdition_ClickForUpgradeInfo"
        Me.lnkInstrumentation_NotInFreeEdition_ClickForUpgradeInfo.Size = New System.Drawing.Size(293, 15)
        Me.lnkInstrumentation_NotInFreeEdition_ClickForUpgradeInfo.TabIndex = 23
        Me.lnkInstrumentation_NotInFreeEdition_ClickForUpgradeInfo.TabStop = True
        Me.lnkInstrumentation_NotInFreeEdition_ClickForUpgradeInfo.Text = "Not available in the Free Edition; click for upgrade info"
        Me.ToolTip.SetToolTip(Me.lnkInstrumentation_NotInFreeEdition_ClickForUpgradeInfo, "Not Available in the Free Edition|Click for more information...")
        '
        'cmdInstrumentation_NetworkInterface
        '
        Me.cmdInstrumentation_NetworkInterface.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdInstrumentation_NetworkInterface.Enabled = False
        Me.cmdInstrumentation_NetworkInterface.Image = My.Resources.Resources.plug_lan_edit1
        Me.cmdInstrumentation_NetworkInterface.Location = New System.Drawing.Point(543, 335)
        Me.cmdInstrumentation_NetworkInterface.Name = "cmdInstrumentation_NetworkInterface"
        Me.cmdInstrumentation_NetworkInterface.Size = New System.Drawing.Size(28, 26)
        Me.cmdInstrumentation_NetworkInterface.TabIndex = 11
        Me.ToolTip.SetToolTip(Me.cmdInstrumentation_NetworkInterface, "Network Card|Manually enter a Network Adatper's name...")
        Me.cmdInstrumentation_NetworkInterface.UseVisualStyleBackColor = True
        '
        'MetroLabel4
        '
        Me.MetroLabel4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.MetroLabel4.BackColor = System.Drawing.Color.Transparent
        Me.MetroLabel4.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MetroLabel4.Location = New System.Drawing.Point(140, 363)
        Me.MetroLabel4.Name = "MetroLabel4"
        Me.MetroLabel4.Size = New System.Drawing.Size(411, 32)
        Me.MetroLabel4.TabIndex = 20
        Me.MetroLabel4.Text = "The NIC to gather in/out stats from. This is a list of interfaces on the current " &
    "machine; you will need to get the NIC name for remote devices manually."
        Me.MetroLabel4.ThemeColor = FW.Themes.AccentedColor.nullcolor_4
        '
        'labInstrumentation_NetworkInterface
        '
        Me.labInstrumentation_NetworkInterface.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.labInstrumentation_NetworkInterface.AutoSize = True
        Me.labInstrumentation_NetworkInterface.BackColor = System.Drawing.Color.Transparent
        Me.labInstrumentation_NetworkInterface.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labInstrumentation_NetworkInterface.Location = New System.Drawing.Point(56, 339)
        Me.labInstrumentation_NetworkInterface.Name = "labInstrumentation_NetworkInterface"
        Me.labInstrumentation_NetworkInterface.Size = New System.Drawing.Size(80, 15)
        Me.labInstrumentation_NetworkInterface.TabIndex = 19
        Me.labInstrumentation_NetworkInterface.Text = "Ne&twork Card"
        Me.ToolTip.SetToolTip(Me.labInstrumentation_NetworkInterface, "Network Card|Select a network that the read and writing speed should be reported" &
        " of.")
        '
        'cboInstrumentation_NetworkInterface
        '
        Me.cboInstrumentation_NetworkInterface.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cboInstrumentation_NetworkInterface.BackColor = System.Drawing.Color.White
        Me.cboInstrumentation_NetworkInterface.ComboBoxStyle = FW.Forms.Controls.ComboBoxEx.ComboBoxStyleFlag.Info
        Me.cboInstrumentation_NetworkInterface.CueBanner = "- please select a network interface for statistics -"
        Me.cboInstrumentation_NetworkInterface.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
        Me.cboInstrumentation_NetworkInterface.DropDownBackEndColor = System.Drawing.SystemColors.Window
        Me.cboInstrumentation_NetworkInterface.DropDownBackStartColor = System.Drawing.SystemColors.Window
        Me.cboInstrumentation_NetworkInterface.DropDownHeight = 200
        Me.cboInstrumentation_NetworkInterface.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboInstrumentation_NetworkInterface.FormattingEnabled = True
        Me.cboInstrumentation_NetworkInterface.HighlightOverrideColor = System.Drawing.Color.Empty
        Me.cboInstrumentation_NetworkInterface.HighlightStyle = FW.Forms.Controls.ComboBoxEx.HighlightStyleFlag.VS2012Colors
        Me.cboInstrumentation_NetworkInterface.IntegralHeight = False
        Me.cboInstrumentation_NetworkInterface.Location = New System.Drawing.Point(143, 336)
        Me.cboInstrumentation_NetworkInterface.Name = "cboInstrumentation_NetworkInterface"
        Me.cboInstrumentation_NetworkInterface.Size = New System.Drawing.Size(399, 24)
        Me.cboInstrumentation_NetworkInterface.TabIndex = 11
        Me.ToolTip.SetToolTip(Me.cboInstrumentation_NetworkInterface, "Network Card|Select a network that the read and writing speed should be reported" &
        " of.")
        '
        'labInstrumentation
        '
        Me.labInstrumentation.BackColor = System.Drawing.Color.Transparent
        Me.labInstrumentation.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labInstrumentation.Location = New System.Drawing.Point(27, 28)
        Me.labInstrumentation.Name = "labInstrumentation"
        Me.labInstrumentation.Size = New System.Drawing.Size(507, 136)
        Me.labInstrumentation.TabIndex = 17
        Me.labInstrumentation.Text = resources.GetString("labInstrumentation.Text")
        Me.labInstrumentation.ThemeColor = FW.Themes.AccentedColor.nullcolor_3
        '
        'chkInstrumentation_Show_NetworkOut
        '
        Me.chkInstrumentation_Show_NetworkOut.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkInstrumentation_Show_NetworkOut.AutoSize = True
        Me.chkInstrumentation_Show_NetworkOut.BackColor = System.Drawing.Color.Transparent
        Me.chkInstrumentation_Show_NetworkOut.Checked = True
        Me.chkInstrumentation_Show_NetworkOut.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkInstrumentation_Show_NetworkOut.Enabled = False
        Me.chkInstrumentation_Show_NetworkOut.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.chkInstrumentation_Show_NetworkOut.Location = New System.Drawing.Point(348, 303)
        Me.chkInstrumentation_Show_NetworkOut.Name = "chkInstrumentation_Show_NetworkOut"
        Me.chkInstrumentation_Show_NetworkOut.Size = New System.Drawing.Size(93, 17)
        Me.chkInstrumentation_Show_NetworkOut.TabIndex = 10
        Me.chkInstrumentation_Show_NetworkOut.Text = "Network &Out"
        Me.ToolTip.SetToolTip(Me.chkInstrumentation_Show_NetworkOut, "The Network Card's current writing speed.")
        Me.chkInstrumentation_Show_NetworkOut.UseVisualStyleBackColor = False
        '
        'chkInstrumentation_Show_NetworkIn
        '
        Me.chkInstrumentation_Show_NetworkIn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkInstrumentation_Show_NetworkIn.AutoSize = True
        Me.chkInstrumentation_Show_NetworkIn.BackColor = System.Drawing.Color.Transparent
        Me.chkInstrumentation_Show_NetworkIn.Checked = True
        Me.chkInstrumentation_Show_NetworkIn.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkInstrumentation_Show_NetworkIn.Enabled = False
        Me.chkInstrumentation_Show_NetworkIn.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.chkInstrumentation_Show_NetworkIn.Location = New System.Drawing.Point(258, 303)
        Me.chkInstrumentation_Show_NetworkIn.Name = "chkInstrumentation_Show_NetworkIn"
        Me.chkInstrumentation_Show_NetworkIn.Size = New System.Drawing.Size(83, 17)
        Me.chkInstrumentation_Show_NetworkIn.TabIndex = 9
        Me.chkInstrumentation_Show_NetworkIn.Text = "&Network In"
        Me.ToolTip.SetToolTip(Me.chkInstrumentation_Show_NetworkIn, "The Network Card's current reading speed.")
        Me.chkInstrumentation_Show_NetworkIn.UseVisualStyleBackColor = False
        '
        'chkInstrumentation_Show_WriteIO
        '
        Me.chkInstrumentation_Show_WriteIO.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkInstrumentation_Show_WriteIO.AutoSize = True
        Me.chkInstrumentation_Show_WriteIO.BackColor = System.Drawing.Color.Transparent
        Me.chkInstrumentation_Show_WriteIO.Checked = True
        Me.chkInstrumentation_Show_WriteIO.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkInstrumentation_Show_WriteIO.Enabled = False
        Me.chkInstrumentation_Show_WriteIO.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.chkInstrumentation_Show_WriteIO.Location = New System.Drawing.Point(348, 284)
        Me.chkInstrumentation_Show_WriteIO.Name = "chkInstrumentation_Show_WriteIO"
        Me.chkInstrumentation_Show_WriteIO.Size = New System.Drawing.Size(73, 17)
        Me.chkInstrumentation_Show_WriteIO.TabIndex = 6
        Me.chkInstrumentation_Show_WriteIO.Text = "&Write I/O"
        Me.ToolTip.SetToolTip(Me.chkInstrumentation_Show_WriteIO, "The current combined writing speed of all drives.")
        Me.chkInstrumentation_Show_WriteIO.UseVisualStyleBackColor = False
        '
        'chkInstrumentation_Show_ReadIO
        '
        Me.chkInstrumentation_Show_ReadIO.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkInstrumentation_Show_ReadIO.AutoSize = True
        Me.chkInstrumentation_Show_ReadIO.BackColor = System.Drawing.Color.Transparent
        Me.chkInstrumentation_Show_ReadIO.Checked = True
        Me.chkInstrumentation_Show_ReadIO.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkInstrumentation_Show_ReadIO.Enabled = False
        Me.chkInstrumentation_Show_ReadIO.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.chkInstrumentation_Show_ReadIO.Location = New System.Drawing.Point(258, 284)
        Me.chkInstrumentation_Show_ReadIO.Name = "chkInstrumentation_Show_ReadIO"
        Me.chkInstrumentation_Show_ReadIO.Size = New System.Drawing.Size(71, 17)
        Me.chkInstrumentation_Show_ReadIO.TabIndex = 5
        Me.chkInstrumentation_Show_ReadIO.Text = "&Read I/O"
        Me.ToolTip.SetToolTip(Me.chkInstrumentation_Show_ReadIO, "The current combined reading speed of all drives.")
        Me.chkInstrumentation_Show_ReadIO.UseVisualStyleBackColor = False
        '
        'chkInstrumentation_Show_CpuUsage
        '
        Me.chkInstrumentation_Show_CpuUsage.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkInstrumentation_Show_CpuUsage.AutoSize = True
        Me.chkInstrumentation_Show_CpuUsage.BackColor = System.Drawing.Color.Transparent
        Me.chkInstrumentation_Show_CpuUsage.Checked = True
        Me.chkInstrumentation_Show_CpuUsage.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkInstrumentation_Show_CpuUsage.Enabled = False
        Me.chkInstrumentation_Show_CpuUsage.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.chkInstrumentation_Show_CpuUsage.Location = New System.Drawing.Point(168, 303)
        Me.chkInstrumentation_Show_CpuUsage.Name = "chkInstrumentation_Show_CpuUsage"
        Me.chkInstrumentation_Show_CpuUsage.Size = New System.Drawing.Size(82, 17)
        Me.chkInstrumentation_Show_CpuUsage.TabIndex = 8
        Me.chkInstrumentation_Show_CpuUsage.Text = "CP&U Usage"
        Me.ToolTip.SetToolTip(Me.chkInstrumentation_Show_CpuUsage, "The combined CPU usage of the device.")
        Me.chkInstrumentation_Show_CpuUsage.UseVisualStyleBackColor = False
        '
        'chkInstrumentation_Show_Processes
        '
        Me.chkInstrumentation_Show_Processes.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkInstrumentation_Show_Processes.AutoSize = True
        Me.chkInstrumentation_Show_Processes.BackColor = System.Drawing.Color.Transparent
        Me.chkInstrumentation_Show_Processes.Checked = True
        Me.chkInstrumentation_Show_Processes.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkInstrumentation_Show_Processes.Enabled = False
        Me.chkInstrumentation_Show_Processes.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.chkInstrumentation_Show_Processes.Location = New System.Drawing.Point(168, 284)
        Me.chkInstrumentation_Show_Processes.Name = "chkInstrumentation_Show_Processes"
        Me.chkInstrumentation_Show_Processes.Size = New System.Drawing.Size(75, 17)
        Me.chkInstrumentation_Show_Processes.TabIndex = 4
        Me.chkInstrumentation_Show_Processes.Text = "&Processes"
        Me.ToolTip.SetToolTip(Me.chkInstrumentation_Show_Processes, "The total number of running processes.")
        Me.chkInstrumentation_Show_Processes.UseVisualStyleBackColor = False
        '
        'chkInstrumentation_Show_CpuFreq
        '
        Me.chkInstrumentation_Show_CpuFreq.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkInstrumentation_Show_CpuFreq.AutoSize = True
        Me.chkInstrumentation_Show_CpuFreq.BackColor = System.Drawing.Color.Transparent
        Me.chkInstrumentation_Show_CpuFreq.Checked = True
        Me.chkInstrumentation_Show_CpuFreq.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkInstrumentation_Show_CpuFreq.Enabled = False
        Me.chkInstrumentation_Show_CpuFreq.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.chkInstrumentation_Show_CpuFreq.Location = New System.Drawing.Point(58, 303)
        Me.chkInstrumentation_Show_CpuFreq.Name = "chkInstrumentation_Show_CpuFreq"
        Me.chkInstrumentation_Show_CpuFreq.Size = New System.Drawing.Size(103, 17)
        Me.chkInstrumentation_Show_CpuFreq.TabIndex = 7
        Me.chkInstrumentation_Show_CpuFreq.Text = "&CPU Frequency"
        Me.ToolTip.SetToolTip(Me.chkInstrumentation_Show_CpuFreq, "The CPU's current speed (not its maximum).")
        Me.chkInstrumentation_Show_CpuFreq.UseVisualStyleBackColor = False
        '
        'chkInstrumentation_Show_Uptime
        '
        Me.chkInstrumentation_Show_Uptime.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkInstrumentation_Show_Uptime.AutoSize = True
        Me.chkInstrumentation_Show_Uptime.BackColor = System.Drawing.Color.Transparent
        Me.chkInstrumentation_Show_Uptime.Checked = True
        Me.chkInstrumentation_Show_Uptime.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkInstrumentation_Show_Uptime.Enabled = False
        Me.chkInstrumentation_Show_Uptime.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.chkInstrumentation_Show_Uptime.Location = New System.Drawing.Point(58, 284)
        Me.chkInstrumentation_Show_Uptime.Name = "chkInstrumentation_Show_Uptime"
        Me.chkInstrumentation_Show_Uptime.Size = New System.Drawing.Size(63, 17)
        Me.chkInstrumentation_Show_Uptime.TabIndex = 0
        Me.chkInstrumentation_Show_Uptime.Text = "&Uptime"
        Me.ToolTip.SetToolTip(Me.chkInstrumentation_Show_Uptime, "How long the device has been running for since it started-up.")
        Me.chkInstrumentation_Show_Uptime.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button1.Location = New System.Drawing.Point(468, 310)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 7
        Me.Button1.Text = "Reboot"
        Me.ToolTip.SetToolTip(Me.Button1, "Restart the Device, if supported...")
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'chkInstrumentation_Show
        '
        Me.chkInstrumentation_Show.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkInstrumentation_Show.AutoSize = True
        Me.chkInstrumentation_Show.BackColor = System.Drawing.Color.Transparent
        Me.chkInstrumentation_Show.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.chkInstrumentation_Show.Location = New System.Drawing.Point(28, 253)
        Me.chkInstrumentation_Show.Name = "chkInstrumentation_Show"
        Me.chkInstrumentation_Show.Size = New System.Drawing.Size(225, 17)
        Me.chkInstrumentation_Show.TabIndex = 0
        Me.chkInstrumentation_Show.Text = "Enable &instrumentation for this device."
        Me.ToolTip.SetToolTip(Me.chkInstrumentation_Show, "&Instrumentation|Display instrumentation information for this entry.")
        Me.chkInstrumentation_Show.UseVisualStyleBackColor = False
        '
        'panelHistory
        '
        Me.panelHistory.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panelHistory.BackColor = System.Drawing.Color.White
        Me.panelHistory.Controls.Add(Me.cmdHistory_Clear)
        Me.panelHistory.Controls.Add(Me.cmdHistory_CopyToClipboard)
        Me.panelHistory.Controls.Add(Me.numHistory_MaximumEntries)
        Me.panelHistory.Controls.Add(Me.cmdHistory_Save)
        Me.panelHistory.Controls.Add(Me.lvwHistory_Items)
        Me.panelHistory.Controls.Add(Me.labHistory_MaximumEntries)
        Me.panelHistory.Location = New System.Drawing.Point(1, 39)
        Me.panelHistory.Name = "panelHistory"
        Me.panelHistory.Size = New System.Drawing.Size(601, 416)
        Me.panelHistory.TabIndex = 10
        '
        'cmdHistory_Clear
        '
        Me.cmdHistory_Clear.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdHistory_Clear.Enabled = False
        Me.cmdHistory_Clear.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdHistory_Clear.Location = New System.Drawing.Point(230, 382)
        Me.cmdHistory_Clear.Name = "cmdHistory_Clear"
        Me.cmdHistory_Clear.Size = New System.Drawing.Size(94, 23)
        Me.cmdHistory_Clear.TabIndex = 2
        Me.cmdHistory_Clear.Text = "&Clear"
        Me.ToolTip.SetToolTip(Me.cmdHistory_Clear, "Clear the entire History for this Device.")
        Me.cmdHistory_Clear.UseVisualStyleBackColor = True
        '
        'cmdHistory_CopyToClipboard
        '
        Me.cmdHistory_CopyToClipboard.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdHistory_CopyToClipboard.Enabled = False
        Me.cmdHistory_CopyToClipboard.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdHistory_CopyToClipboard.Location = New System.Drawing.Point(107, 382)
        Me.cmdHistory_CopyToClipboard.Name = "cmdHistory_CopyToClipboard"
        Me.cmdHistory_CopyToClipboard.Size = New System.Drawing.Size(122, 23)
        Me.cmdHistory_CopyToClipboard.TabIndex = 1
        Me.cmdHistory_CopyToClipboard.Text = "Copy to C&lipboard"
        Me.ToolTip.SetToolTip(Me.cmdHistory_CopyToClipboard, "Copy the entire History to the clipboard in text format.")
        Me.cmdHistory_CopyToClipboard.UseVisualStyleBackColor = True
        '
        'numHistory_MaximumEntries
        '
        Me.numHistory_MaximumEntries.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.numHistory_MaximumEntries.Location = New System.Drawing.Point(521, 383)
        Me.numHistory_MaximumEntries.Maximum = New Decimal(New Integer() {2048, 0, 0, 0})
        Me.numHistory_MaximumEntries.Name = "numHistory_MaximumEntries"
        Me.numHistory_MaximumEntries.Size = New System.Drawing.Size(69, 23)
        Me.numHistory_MaximumEntries.TabIndex = 4
        Me.numHistory_MaximumEntries.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip.SetToolTip(Me.numHistory_MaximumEntries, "Maximum History Items|The total number of entries to keep; set to 0 (zero) to com" &
        "pletely disable." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "If the maximum has been reached, the older entries will be removed and the newer kept.")
        '
        'cmdHistory_Save
        '
        Me.cmdHistory_Save.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdHistory_Save.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdHistory_Save.Location = New System.Drawing.Point(12, 382)
        Me.cmdHistory_Save.Name = "cmdHistory_Save"
        Me.cmdHistory_Save.Size = New System.Drawing.Size(94, 23)
        Me.cmdHistory_Save.TabIndex = 0
        Me.cmdHistory_Save.Text = "&Save"
        Me.ToolTip.SetToolTip(Me.cmdHistory_Save, "Save the entire History out to a file on disk...")
        Me.cmdHistory_Save.UseVisualStyleBackColor = True
        '
        'lvwHistory_Items
        '
        Me.lvwHistory_Items.AlternateLineColor = System.Drawing.Color.Empty
        Me.lvwHistory_Items.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwHistory_Items.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.lvwHistory_Items_Time, Me.lvwHistory_Items_Text})
        Me.lvwHistory_Items.FullRowSelect = True
        Me.lvwHistory_Items.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvwHistory_Items.HideSelection = False
        Me.lvwHistory_Items.InsertionMarkColor = System.Drawing.SystemColors.HotTrack
        Me.lvwHistory_Items.Location = New System.Drawing.Point(13, 12)
        Me.lvwHistory_Items.MultiSelect = False
        Me.lvwHistory_Items.Name = "lvwHistory_Items"
        Me.lvwHistory_Items.Size = New System.Drawing.Size(577, 366)
        Me.lvwHistory_Items.SmallImageList = Me.imlImages
        Me.lvwHistory_Items.TabIndex = 5
        Me.lvwHistory_Items.UseCompatibleStateImageBehavior = False
        Me.lvwHistory_Items.View = System.Windows.Forms.View.Details
        '
        'lvwHistory_Items_Time
        '
        Me.lvwHistory_Items_Time.Text = "Time"
        Me.lvwHistory_Items_Time.Width = 151
        '
        'lvwHistory_Items_Text
        '
        Me.lvwHistory_Items_Text.Text = "Text"
        Me.lvwHistory_Items_Text.Width = 401
        '
        'imlImages
        '
        Me.imlImages.ImageStream = CType(resources.GetObject("imlImages.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlImages.TransparentColor = System.Drawing.Color.Transparent
        Me.imlImages.Images.SetKeyName(0, "Information")
        Me.imlImages.Images.SetKeyName(1, "Warning")
        Me.imlImages.Images.SetKeyName(2, "Fatal")
        '
        'labHistory_MaximumEntries
        '
        Me.labHistory_MaximumEntries.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.labHistory_MaximumEntries.BackColor = System.Drawing.Color.Transparent
        Me.labHistory_MaximumEntries.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labHistory_MaximumEntries.ForeColor = System.Drawing.SystemColors.ControlText
        Me.labHistory_MaximumEntries.IgnoreTextFlags = True
        Me.labHistory_MaximumEntries.Location = New System.Drawing.Point(381, 386)
        Me.labHistory_MaximumEntries.Name = "labHistory_MaximumEntries"
        Me.labHistory_MaximumEntries.Size = New System.Drawing.Size(135, 14)
        Me.labHistory_MaximumEntries.TabIndex = 3
        Me.labHistory_MaximumEntries.Text = "Maximum &Entries"
        Me.labHistory_MaximumEntries.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip.SetToolTip(Me.labHistory_MaximumEntries, "Maximum History Items|The total number of entries to keep; set to 0 (zero) to com" &
        "pletely disable." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "If the maximum has been reached, the older entries will be removed and the newer kept.")
        '
        'tmrActivateGeneralName
        '
        Me.tmrActivateGeneralName.Interval = 50
        '
        'ToolTip
        '
        Me.ToolTip.AutoPopDelay = 32766
        Me.ToolTip.FieldSeparator = New Char() {Global.Microsoft.VisualBasic.ChrW(124)}
        Me.ToolTip.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.ToolTip.InitialDelay = 500
        Me.ToolTip.OwnerDraw = True
        Me.ToolTip.ReshowDelay = 100
        Me.ToolTip.SubtitleColor = System.Drawing.SystemColors.HotTrack
        '
        'txtNetwork_WakeMethod_Samba_Path
        '
        Me.txtNetwork_WakeMethod_Samba_Path.Enabled = False
        Me.txtNetwork_WakeMethod_Samba_Path.Location = New System.Drawing.Point(160, 240)
        Me.txtNetwork_WakeMethod_Samba_Path.Name = "txtNetwork_WakeMethod_Samba_Path"
        Me.txtNetwork_WakeMethod_Samba_Path.Size = New System.Drawing.Size(276, 23)
        Me.txtNetwork_WakeMethod_Samba_Path.TabIndex = 12
        Me.ToolTip.SetToolTip(Me.txtNetwork_WakeMethod_Samba_Path, "Remote Share Path|If Wake Method is set to SAMBA Network Access, then WoLEX will " &
        "attempt to access this path on the device to initiate the wake.")
        '
        'labNetwork_WakeMethod_Samba_Path
        '
        Me.labNetwork_WakeMethod_Samba_Path.BackColor = System.Drawing.Color.Transparent
        Me.labNetwork_WakeMethod_Samba_Path.Enabled = False
        Me.labNetwork_WakeMethod_Samba_Path.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labNetwork_WakeMethod_Samba_Path.ForeColor = System.Drawing.SystemColors.ControlText
        Me.labNetwork_WakeMethod_Samba_Path.IgnoreTextFlags = True
        Me.labNetwork_WakeMethod_Samba_Path.Location = New System.Drawing.Point(70, 243)
        Me.labNetwork_WakeMethod_Samba_Path.Name = "labNetwork_WakeMethod_Samba_Path"
        Me.labNetwork_WakeMethod_Samba_Path.Size = New System.Drawing.Size(86, 15)
        Me.labNetwork_WakeMethod_Samba_Path.TabIndex = 11
        Me.labNetwork_WakeMethod_Samba_Path.Text = "P&ath"
        Me.labNetwork_WakeMethod_Samba_Path.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip.SetToolTip(Me.labNetwork_WakeMethod_Samba_Path, "Remote Share Path|If Wake Method is set to SAMBA Network Access, then WoLEX will " &
        "attempt to access this path on the device to initiate the wake.")
        '
        'labNetwork_WakeMethod
        '
        Me.labNetwork_WakeMethod.BackColor = System.Drawing.Color.Transparent
        Me.labNetwork_WakeMethod.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labNetwork_WakeMethod.ForeColor = System.Drawing.SystemColors.ControlText
        Me.labNetwork_WakeMethod.IgnoreTextFlags = True
        Me.labNetwork_WakeMethod.Location = New System.Drawing.Point(11, 214)
        Me.labNetwork_WakeMethod.Name = "labNetwork_WakeMethod"
        Me.labNetwork_WakeMethod.Size = New System.Drawing.Size(95, 14)
        Me.labNetwork_WakeMethod.TabIndex = 8
        Me.labNetwork_WakeMethod.Text = "&Wake Method"
        Me.labNetwork_WakeMethod.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip.SetToolTip(Me.labNetwork_WakeMethod, resources.GetString("labNetwork_WakeMethod.ToolTip"))
        '
        'cboNetwork_WakeMethod
        '
        Me.cboNetwork_WakeMethod.BackColor = System.Drawing.Color.White
        Me.cboNetwork_WakeMethod.ComboBoxStyle = FW.Forms.Controls.ComboBoxEx.ComboBoxStyleFlag.Info
        Me.cboNetwork_WakeMethod.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
        Me.cboNetwork_WakeMethod.DropDownBackEndColor = System.Drawing.SystemColors.Window
        Me.cboNetwork_WakeMethod.DropDownBackStartColor = System.Drawing.SystemColors.Window
        Me.cboNetwork_WakeMethod.DropDownHeight = 200
        Me.cboNetwork_WakeMethod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboNetwork_WakeMethod.FormattingEnabled = True
        Me.cboNetwork_WakeMethod.HighlightOverrideColor = System.Drawing.Color.Empty
        Me.cboNetwork_WakeMethod.HighlightStyle = FW.Forms.Controls.ComboBoxEx.HighlightStyleFlag.Colors
        Me.cboNetwork_WakeMethod.IntegralHeight = False
        Me.cboNetwork_WakeMethod.Location = New System.Drawing.Point(110, 210)
        Me.cboNetwork_WakeMethod.Name = "cboNetwork_WakeMethod"
        Me.cboNetwork_WakeMethod.Size = New System.Drawing.Size(326, 24)
        Me.cboNetwork_WakeMethod.TabIndex = 9
        Me.ToolTip.SetToolTip(Me.cboNetwork_WakeMethod, resources.GetString("cboNetwork_WakeMethod.ToolTip"))
        '
        'chkNetwork_SendMultipleWakeUps
        '
        Me.chkNetwork_SendMultipleWakeUps.AutoSize = True
        Me.chkNetwork_SendMultipleWakeUps.BackColor = System.Drawing.Color.Transparent
        Me.chkNetwork_SendMultipleWakeUps.Enabled = False
        Me.chkNetwork_SendMultipleWakeUps.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.chkNetwork_SendMultipleWakeUps.Location = New System.Drawing.Point(110, 335)
        Me.chkNetwork_SendMultipleWakeUps.Name = "chkNetwork_SendMultipleWakeUps"
        Me.chkNetwork_SendMultipleWakeUps.Size = New System.Drawing.Size(197, 17)
        Me.chkNetwork_SendMultipleWakeUps.TabIndex = 14
        Me.chkNetwork_SendMultipleWakeUps.Text = "Send multiple &wake-up messages"
        Me.chkNetwork_SendMultipleWakeUps.ThreeState = True
        Me.ToolTip.SetToolTip(Me.chkNetwork_SendMultipleWakeUps, "Send multiple wake-up packets if the device doesn't seem to respond to just one.")
        Me.chkNetwork_SendMultipleWakeUps.UseVisualStyleBackColor = False
        '
        'txtNetwork_SecureOn_Password
        '
        Me.txtNetwork_SecureOn_Password.Location = New System.Drawing.Point(110, 277)
        Me.txtNetwork_SecureOn_Password.Name = "txtNetwork_SecureOn_Password"
        Me.txtNetwork_SecureOn_Password.Size = New System.Drawing.Size(326, 23)
        Me.txtNetwork_SecureOn_Password.TabIndex = 13
        Me.ToolTip.SetToolTip(Me.txtNetwork_SecureOn_Password, "Secure On|The password the device requires for waking it up if it has SecureOn en" &
        "abled.")
        Me.txtNetwork_SecureOn_Password.UseSystemPasswordChar = True
        '
        'labNetwork_SecureOn
        '
        Me.labNetwork_SecureOn.BackColor = System.Drawing.Color.Transparent
        Me.labNetwork_SecureOn.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labNetwork_SecureOn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.labNetwork_SecureOn.IgnoreTextFlags = True
        Me.labNetwork_SecureOn.Location = New System.Drawing.Point(20, 280)
        Me.labNetwork_SecureOn.Name = "labNetwork_SecureOn"
        Me.labNetwork_SecureOn.Size = New System.Drawing.Size(86, 14)
        Me.labNetwork_SecureOn.TabIndex = 36
        Me.labNetwork_SecureOn.Text = "&Secure On"
        Me.labNetwork_SecureOn.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip.SetToolTip(Me.labNetwork_SecureOn, "Secure On|The password the device requires for waking it up if it has SecureOn en" &
        "abled.")
        '
        'chkNetwork_SendWakeViaBroadcast
        '
        Me.chkNetwork_SendWakeViaBroadcast.AutoSize = True
        Me.chkNetwork_SendWakeViaBroadcast.BackColor = System.Drawing.Color.Transparent
        Me.chkNetwork_SendWakeViaBroadcast.Enabled = False
        Me.chkNetwork_SendWakeViaBroadcast.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.chkNetwork_SendWakeViaBroadcast.Location = New System.Drawing.Point(110, 156)
        Me.chkNetwork_SendWakeViaBroadcast.Name = "chkNetwork_SendWakeViaBroadcast"
        Me.chkNetwork_SendWakeViaBroadcast.Size = New System.Drawing.Size(290, 17)
        Me.chkNetwork_SendWakeViaBroadcast.TabIndex = 6
        Me.chkNetwork_SendWakeViaBroadcast.Text = "Send wake-up via a &broadcast on the local network"
        Me.chkNetwork_SendWakeViaBroadcast.ThreeState = True
        Me.ToolTip.SetToolTip(Me.chkNetwork_SendWakeViaBroadcast, "Send Wake-up as &Broadcast|Send the wake-up packet as a UDP broadcast.")
        Me.chkNetwork_SendWakeViaBroadcast.UseVisualStyleBackColor = False
        '
        'txtNetwork_BroadcastAddress
        '
        Me.txtNetwork_BroadcastAddress.Location = New System.Drawing.Point(274, 23)
        Me.txtNetwork_BroadcastAddress.Name = "txtNetwork_BroadcastAddress"
        Me.txtNetwork_BroadcastAddress.Size = New System.Drawing.Size(162, 23)
        Me.txtNetwork_BroadcastAddress.TabIndex = 1
        Me.txtNetwork_BroadcastAddress.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip.SetToolTip(Me.txtNetwork_BroadcastAddress, "The physical, or Media Access Control address of the device's network adapter")
        Me.txtNetwork_BroadcastAddress.Visible = False
        '
        'txtNetwork_Ip
        '
        Me.txtNetwork_Ip.Location = New System.Drawing.Point(110, 89)
        Me.txtNetwork_Ip.Name = "txtNetwork_Ip"
        Me.txtNetwork_Ip.Size = New System.Drawing.Size(276, 23)
        Me.txtNetwork_Ip.TabIndex = 3
        Me.ToolTip.SetToolTip(Me.txtNetwork_Ip, "IP Address|The IP address of the Device.")
        '
        'txtNetwork_MacId
        '
        Me.txtNetwork_MacId.Location = New System.Drawing.Point(110, 23)
        Me.txtNetwork_MacId.Name = "txtNetwork_MacId"
        Me.txtNetwork_MacId.Size = New System.Drawing.Size(326, 23)
        Me.txtNetwork_MacId.TabIndex = 1
        Me.ToolTip.SetToolTip(Me.txtNetwork_MacId, "MAC Address|The physical, or Media Access Control address of the device's network" &
        " adapter.")
        '
        'numNetwork_Port
        '
        Me.numNetwork_Port.Location = New System.Drawing.Point(429, 90)
        Me.numNetwork_Port.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.numNetwork_Port.Name = "numNetwork_Port"
        Me.numNetwork_Port.Size = New System.Drawing.Size(78, 23)
        Me.numNetwork_Port.TabIndex = 5
        Me.numNetwork_Port.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip.SetToolTip(Me.numNetwork_Port, "Port|The port to use when sending the device a wake-up message.")
        '
        'labNetwork_MacId
        '
        Me.labNetwork_MacId.BackColor = System.Drawing.Color.Transparent
        Me.labNetwork_MacId.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labNetwork_MacId.ForeColor = System.Drawing.SystemColors.ControlText
        Me.labNetwork_MacId.IgnoreTextFlags = True
        Me.labNetwork_MacId.Location = New System.Drawing.Point(4, 26)
        Me.labNetwork_MacId.Name = "labNetwork_MacId"
        Me.labNetwork_MacId.Size = New System.Drawing.Size(102, 14)
        Me.labNetwork_MacId.TabIndex = 0
        Me.labNetwork_MacId.Text = "&MAC"
        Me.labNetwork_MacId.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip.SetToolTip(Me.labNetwork_MacId, "MAC Address|The physical, or Media Access Control address of the device's network" &
        " adapter.")
        '
        'labNetwork_Ip
        '
        Me.labNetwork_Ip.BackColor = System.Drawing.Color.Transparent
        Me.labNetwork_Ip.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labNetwork_Ip.ForeColor = System.Drawing.SystemColors.ControlText
        Me.labNetwork_Ip.IgnoreTextFlags = True
        Me.labNetwork_Ip.Location = New System.Drawing.Point(20, 92)
        Me.labNetwork_Ip.Name = "labNetwork_Ip"
        Me.labNetwork_Ip.Size = New System.Drawing.Size(86, 14)
        Me.labNetwork_Ip.TabIndex = 2
        Me.labNetwork_Ip.Text = "&IP Address"
        Me.labNetwork_Ip.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip.SetToolTip(Me.labNetwork_Ip, "IP Address|The IP address of the Device.")
        '
        'labNetwork_Port
        '
        Me.labNetwork_Port.BackColor = System.Drawing.Color.Transparent
        Me.labNetwork_Port.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labNetwork_Port.ForeColor = System.Drawing.SystemColors.ControlText
        Me.labNetwork_Port.IgnoreTextFlags = True
        Me.labNetwork_Port.Location = New System.Drawing.Point(336, 93)
        Me.labNetwork_Port.Name = "labNetwork_Port"
        Me.labNetwork_Port.Size = New System.Drawing.Size(86, 14)
        Me.labNetwork_Port.TabIndex = 4
        Me.labNetwork_Port.Text = "&Port"
        Me.labNetwork_Port.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip.SetToolTip(Me.labNetwork_Port, "Port|The port to use when sending the device a wake-up message.")
        '
        'chkNetwork_AutoPing
        '
        Me.chkNetwork_AutoPing.AutoSize = True
        Me.chkNetwork_AutoPing.BackColor = System.Drawing.Color.Transparent
        Me.chkNetwork_AutoPing.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.chkNetwork_AutoPing.Location = New System.Drawing.Point(110, 358)
        Me.chkNetwork_AutoPing.Name = "chkNetwork_AutoPing"
        Me.chkNetwork_AutoPing.Size = New System.Drawing.Size(369, 17)
        Me.chkNetwork_AutoPing.TabIndex = 15
        Me.chkNetwork_AutoPing.Text = "&Auto-Ping this device to display its status within the main interface"
        Me.ToolTip.SetToolTip(Me.chkNetwork_AutoPing, "&Auto-Ping this Device|Auto-pinging is done on a background thread.")
        Me.chkNetwork_AutoPing.UseVisualStyleBackColor = False
        '
        'chkNetwork_AutoPing_ShowNotification
        '
        Me.chkNetwork_AutoPing_ShowNotification.AutoSize = True
        Me.chkNetwork_AutoPing_ShowNotification.BackColor = System.Drawing.Color.Transparent
        Me.chkNetwork_AutoPing_ShowNotification.Enabled = False
        Me.chkNetwork_AutoPing_ShowNotification.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.chkNetwork_AutoPing_ShowNotification.Location = New System.Drawing.Point(123, 380)
        Me.chkNetwork_AutoPing_ShowNotification.Name = "chkNetwork_AutoPing_ShowNotification"
        Me.chkNetwork_AutoPing_ShowNotification.Size = New System.Drawing.Size(230, 17)
        Me.chkNetwork_AutoPing_ShowNotification.TabIndex = 16
        Me.chkNetwork_AutoPing_ShowNotification.Text = "Show &notification when status changes"
        Me.ToolTip.SetToolTip(Me.chkNetwork_AutoPing_ShowNotification, "Snow Status Notifications|Display a small pop-up window at the bottom-right of th" &
        "e screen for when the device's online status changes.")
        Me.chkNetwork_AutoPing_ShowNotification.UseVisualStyleBackColor = False
        '
        'labNetwork_MacId_Info
        '
        Me.labNetwork_MacId_Info.BackColor = System.Drawing.Color.Transparent
        Me.labNetwork_MacId_Info.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labNetwork_MacId_Info.ForeColor = System.Drawing.SystemColors.ControlText
        Me.labNetwork_MacId_Info.IgnoreTextFlags = True
        Me.labNetwork_MacId_Info.Location = New System.Drawing.Point(447, 26)
        Me.labNetwork_MacId_Info.Name = "labNetwork_MacId_Info"
        Me.labNetwork_MacId_Info.Size = New System.Drawing.Size(132, 16)
        Me.labNetwork_MacId_Info.TabIndex = 32
        Me.labNetwork_MacId_Info.Text = "aa:bb:cc:dd:ee:ff"
        Me.labNetwork_MacId_Info.ThemeColor = FW.Themes.AccentedColor.nullcolor_2
        Me.ToolTip.SetToolTip(Me.labNetwork_MacId_Info, resources.GetString("labNetwork_MacId_Info.ToolTip"))
        '
        'cboEvents_ErrorEvent
        '
        Me.cboEvents_ErrorEvent.BackColor = System.Drawing.Color.White
        Me.cboEvents_ErrorEvent.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
        Me.cboEvents_ErrorEvent.DropDownBackEndColor = System.Drawing.SystemColors.Window
        Me.cboEvents_ErrorEvent.DropDownBackStartColor = System.Drawing.SystemColors.Window
        Me.cboEvents_ErrorEvent.DropDownHeight = 450
        Me.cboEvents_ErrorEvent.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEvents_ErrorEvent.FormattingEnabled = True
        Me.cboEvents_ErrorEvent.HighlightOverrideColor = System.Drawing.Color.Empty
        Me.cboEvents_ErrorEvent.HighlightStyle = FW.Forms.Controls.ComboBoxEx.HighlightStyleFlag.VS2012Colors
        Me.cboEvents_ErrorEvent.IntegralHeight = False
        Me.cboEvents_ErrorEvent.Location = New System.Drawing.Point(301, 90)
        Me.cboEvents_ErrorEvent.Name = "cboEvents_ErrorEvent"
        Me.cboEvents_ErrorEvent.Size = New System.Drawing.Size(175, 24)
        Me.cboEvents_ErrorEvent.TabIndex = 5
        Me.ToolTip.SetToolTip(Me.cboEvents_ErrorEvent, "On Error|The action to perform when there has been an error detecting the state o" &
        "f the device.")
        '
        'cboEvents_OnlineEvent
        '
        Me.cboEvents_OnlineEvent.BackColor = System.Drawing.Color.White
        Me.cboEvents_OnlineEvent.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
        Me.cboEvents_OnlineEvent.DropDownBackEndColor = System.Drawing.SystemColors.Window
        Me.cboEvents_OnlineEvent.DropDownBackStartColor = System.Drawing.SystemColors.Window
        Me.cboEvents_OnlineEvent.DropDownHeight = 450
        Me.cboEvents_OnlineEvent.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEvents_OnlineEvent.FormattingEnabled = True
        Me.cboEvents_OnlineEvent.HighlightOverrideColor = System.Drawing.Color.Empty
        Me.cboEvents_OnlineEvent.HighlightStyle = FW.Forms.Controls.ComboBoxEx.HighlightStyleFlag.VS2012Colors
        Me.cboEvents_OnlineEvent.IntegralHeight = False
        Me.cboEvents_OnlineEvent.Location = New System.Drawing.Point(301, 57)
        Me.cboEvents_OnlineEvent.Name = "cboEvents_OnlineEvent"
        Me.cboEvents_OnlineEvent.Size = New System.Drawing.Size(175, 24)
        Me.cboEvents_OnlineEvent.TabIndex = 3
        Me.ToolTip.SetToolTip(Me.cboEvents_OnlineEvent, "On Online|The action to perform when the device has come online.")
        '
        'cboEvents_OfflineEvent
        '
        Me.cboEvents_OfflineEvent.BackColor = System.Drawing.Color.White
        Me.cboEvents_OfflineEvent.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
        Me.cboEvents_OfflineEvent.DropDownBackEndColor = System.Drawing.SystemColors.Window
        Me.cboEvents_OfflineEvent.DropDownBackStartColor = System.Drawing.SystemColors.Window
        Me.cboEvents_OfflineEvent.DropDownHeight = 450
        Me.cboEvents_OfflineEvent.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEvents_OfflineEvent.FormattingEnabled = True
        Me.cboEvents_OfflineEvent.HighlightOverrideColor = System.Drawing.Color.Empty
        Me.cboEvents_OfflineEvent.HighlightStyle = FW.Forms.Controls.ComboBoxEx.HighlightStyleFlag.VS2012Colors
        Me.cboEvents_OfflineEvent.IntegralHeight = False
        Me.cboEvents_OfflineEvent.Location = New System.Drawing.Point(301, 24)
        Me.cboEvents_OfflineEvent.Name = "cboEvents_OfflineEvent"
        Me.cboEvents_OfflineEvent.Size = New System.Drawing.Size(175, 24)
        Me.cboEvents_OfflineEvent.TabIndex = 1
        Me.ToolTip.SetToolTip(Me.cboEvents_OfflineEvent, "On Offline|The action to perform when the device has gone offline.")
        '
        'MetroLabel5
        '
        Me.MetroLabel5.BackColor = System.Drawing.Color.Transparent
        Me.MetroLabel5.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MetroLabel5.ForeColor = System.Drawing.Color.Maroon
        Me.MetroLabel5.IgnoreTextFlags = True
        Me.MetroLabel5.Location = New System.Drawing.Point(26, 93)
        Me.MetroLabel5.Name = "MetroLabel5"
        Me.MetroLabel5.Size = New System.Drawing.Size(279, 17)
        Me.MetroLabel5.TabIndex = 4
        Me.MetroLabel5.Text = "When this entry &Errors, send or perform"
        Me.ToolTip.SetToolTip(Me.MetroLabel5, "On Error|The action to perform when there has been an error detecting the state o" &
        "f the device.")
        '
        'labEvents_OfflineEvent
        '
        Me.labEvents_OfflineEvent.BackColor = System.Drawing.Color.Transparent
        Me.labEvents_OfflineEvent.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labEvents_OfflineEvent.ForeColor = System.Drawing.SystemColors.ControlText
        Me.labEvents_OfflineEvent.IgnoreTextFlags = True
        Me.labEvents_OfflineEvent.Location = New System.Drawing.Point(26, 28)
        Me.labEvents_OfflineEvent.Name = "labEvents_OfflineEvent"
        Me.labEvents_OfflineEvent.Size = New System.Drawing.Size(279, 17)
        Me.labEvents_OfflineEvent.TabIndex = 0
        Me.labEvents_OfflineEvent.Text = "When this entry goes O&ffline, send or perform"
        Me.labEvents_OfflineEvent.ThemeColor = FW.Themes.AccentedColor.nullcolor_13
        Me.ToolTip.SetToolTip(Me.labEvents_OfflineEvent, "On Offline|The action to perform when the device has gone offline.")
        '
        'labEvents_OnlineEvent
        '
        Me.labEvents_OnlineEvent.BackColor = System.Drawing.Color.Transparent
        Me.labEvents_OnlineEvent.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labEvents_OnlineEvent.ForeColor = System.Drawing.Color.DarkGreen
        Me.labEvents_OnlineEvent.IgnoreTextFlags = True
        Me.labEvents_OnlineEvent.Location = New System.Drawing.Point(26, 60)
        Me.labEvents_OnlineEvent.Name = "labEvents_OnlineEvent"
        Me.labEvents_OnlineEvent.Size = New System.Drawing.Size(279, 17)
        Me.labEvents_OnlineEvent.TabIndex = 2
        Me.labEvents_OnlineEvent.Text = "When this entry comes &Online, send or perform"
        Me.ToolTip.SetToolTip(Me.labEvents_OnlineEvent, "On Online|The action to perform when the device has come online.")
        '
        'cmdNetwork_WakeMethod_SambaLoginDetails
        '
        Me.cmdNetwork_WakeMethod_SambaLoginDetails.BackColor = System.Drawing.Color.Transparent
        Me.cmdNetwork_WakeMethod_SambaLoginDetails.Enabled = False
        Me.cmdNetwork_WakeMethod_SambaLoginDetails.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdNetwork_WakeMethod_SambaLoginDetails.Location = New System.Drawing.Point(438, 210)
        Me.cmdNetwork_WakeMethod_SambaLoginDetails.Name = "cmdNetwork_WakeMethod_SambaLoginDetails"
        Me.cmdNetwork_WakeMethod_SambaLoginDetails.Size = New System.Drawing.Size(103, 24)
        Me.cmdNetwork_WakeMethod_SambaLoginDetails.TabIndex = 10
        Me.cmdNetwork_WakeMethod_SambaLoginDetails.Text = "&Credentials"
        Me.ToolTip.SetToolTip(Me.cmdNetwork_WakeMethod_SambaLoginDetails, resources.GetString("cmdNetwork_WakeMethod_SambaLoginDetails.ToolTip"))
        Me.cmdNetwork_WakeMethod_SambaLoginDetails.UseVisualStyleBackColor = False
        '
        'ctxGeneral_Frontend
        '
        Me.ctxGeneral_Frontend.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ctxGeneral_Frontend_Ip, Me.ctxGeneral_Frontend_Name, Me.ctxGeneral_Frontend_ConnectionStatus, Me.ctxGeneral_Frontend_Port, Me.ctxGeneral_Frontend_Notes, Me.ctxGeneral_Frontend_BroadcastAddress, Me.ctxGeneral_Frontend_MacId, Me.ctxGeneral_Frontend_Frontend, Me.ctxGeneral_Frontend_AutoPing, Me.ctxGeneral_Frontend_Group, Me.ctxGeneral_Frontend_Separator1, Me.ComputernameToolStripMenuItem, Me.UsernameToolStripMenuItem, Me.UserdomainnameToolStripMenuItem, Me.ToolStripMenuItem1, Me.DatetimeToolStripMenuItem, Me.TicksToolStripMenuItem, Me.ctxGeneral_Frontend_Rnd})
        Me.ctxGeneral_Frontend.Name = "ctxParameters"
        Me.ctxGeneral_Frontend.Size = New System.Drawing.Size(346, 368)
        '
        'ctxGeneral_Frontend_Ip
        '
        Me.ctxGeneral_Frontend_Ip.Name = "ctxGeneral_Frontend_Ip"
        Me.ctxGeneral_Frontend_Ip.ShortcutKeyDisplayString = "The IP of the entry (eg. 192.168.0.1)"
        Me.ctxGeneral_Frontend_Ip.Size = New System.Drawing.Size(345, 22)
        Me.ctxGeneral_Frontend_Ip.Text = "%ip"
        '
        'ctxGeneral_Frontend_Name
        '
        Me.ctxGeneral_Frontend_Name.Name = "ctxGeneral_Frontend_Name"
        Me.ctxGeneral_Frontend_Name.ShortcutKeyDisplayString = "The name of the entry"
        Me.ctxGeneral_Frontend_Name.Size = New System.Drawing.Size(345, 22)
        Me.ctxGeneral_Frontend_Name.Text = "%name"
        '
        'ctxGeneral_Frontend_ConnectionStatus
        '
        Me.ctxGeneral_Frontend_ConnectionStatus.Name = "ctxGeneral_Frontend_ConnectionStatus"
        Me.ctxGeneral_Frontend_ConnectionStatus.ShortcutKeyDisplayString = ""
        Me.ctxGeneral_Frontend_ConnectionStatus.Size = New System.Drawing.Size(345, 22)
        Me.ctxGeneral_Frontend_ConnectionStatus.Text = "%status"
        '
        'ctxGeneral_Frontend_Port
        '
        Me.ctxGeneral_Frontend_Port.Name = "ctxGeneral_Frontend_Port"
        Me.ctxGeneral_Frontend_Port.ShortcutKeyDisplayString = "The device's port"
        Me.ctxGeneral_Frontend_Port.Size = New System.Drawing.Size(345, 22)
        Me.ctxGeneral_Frontend_Port.Text = "%port"
        '
        'ctxGeneral_Frontend_Notes
        '
        Me.ctxGeneral_Frontend_Notes.Name = "ctxGeneral_Frontend_Notes"
        Me.ctxGeneral_Frontend_Notes.ShortcutKeyDisplayString = "Any notes for the device"
        Me.ctxGeneral_Frontend_Notes.Size = New System.Drawing.Size(345, 22)
        Me.ctxGeneral_Frontend_Notes.Text = "%notes"
        '
        'ctxGeneral_Frontend_BroadcastAddress
        '
        Me.ctxGeneral_Frontend_BroadcastAddress.Name = "ctxGeneral_Frontend_BroadcastAddress"
        Me.ctxGeneral_Frontend_BroadcastAddress.ShortcutKeyDisplayString = "The device's broadcast address"
        Me.ctxGeneral_Frontend_BroadcastAddress.Size = New System.Drawing.Size(345, 22)
        Me.ctxGeneral_Frontend_BroadcastAddress.Text = "%broadcastaddress"
        '
        'ctxGeneral_Frontend_MacId
        '
        Me.ctxGeneral_Frontend_MacId.Name = "ctxGeneral_Frontend_MacId"
        Me.ctxGeneral_Frontend_MacId.ShortcutKeyDisplayString = "The device's MAC address"
        Me.ctxGeneral_Frontend_MacId.Size = New System.Drawing.Size(345, 22)
        Me.ctxGeneral_Frontend_MacId.Text = "%macid"
        '
        'ctxGeneral_Frontend_Frontend
        '
        Me.ctxGeneral_Frontend_Frontend.Name = "ctxGeneral_Frontend_Frontend"
        Me.ctxGeneral_Frontend_Frontend.Size = New System.Drawing.Size(345, 22)
        Me.ctxGeneral_Frontend_Frontend.Text = "%frontend"
        '
        'ctxGeneral_Frontend_AutoPing
        '
        Me.ctxGeneral_Frontend_AutoPing.Name = "ctxGeneral_Frontend_AutoPing"
        Me.ctxGeneral_Frontend_AutoPing.Size = New System.Drawing.Size(345, 22)
        Me.ctxGeneral_Frontend_AutoPing.Text = "%autoping"
        '
        'ctxGeneral_Frontend_Group
        '
        Me.ctxGeneral_Frontend_Group.Name = "ctxGeneral_Frontend_Group"
        Me.ctxGeneral_Frontend_Group.ShortcutKeyDisplayString = "The group the device is within"
        Me.ctxGeneral_Frontend_Group.Size = New System.Drawing.Size(345, 22)
        Me.ctxGeneral_Frontend_Group.Text = "%group"
        '
        'ctxGeneral_Frontend_Separator1
        '
        Me.ctxGeneral_Frontend_Separator1.Name = "ctxGeneral_Frontend_Separator1"
        Me.ctxGeneral_Frontend_Separator1.Size = New System.Drawing.Size(342, 6)
        '
        'ComputernameToolStripMenuItem
        '
        Me.ComputernameToolStripMenuItem.Name = "ComputernameToolStripMenuItem"
        Me.ComputernameToolStripMenuItem.ShortcutKeyDisplayString = "The name of this computer"
        Me.ComputernameToolStripMenuItem.Size = New System.Drawing.Size(345, 22)
        Me.ComputernameToolStripMenuItem.Text = "%pcname"
        '
        'UsernameToolStripMenuItem
        '
        Me.UsernameToolStripMenuItem.Name = "UsernameToolStripMenuItem"
        Me.UsernameToolStripMenuItem.ShortcutKeyDisplayString = "The name of the logged-in user"
        Me.UsernameToolStripMenuItem.Size = New System.Drawing.Size(345, 22)
        Me.UsernameToolStripMenuItem.Text = "%username"
        '
        'UserdomainnameToolStripMenuItem
        '
        Me.UserdomainnameToolStripMenuItem.Name = "UserdomainnameToolStripMenuItem"
        Me.UserdomainnameToolStripMenuItem.Size = New System.Drawing.Size(345, 22)
        Me.UserdomainnameToolStripMenuItem.Text = "%userdomainname"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(342, 6)
        '
        'DatetimeToolStripMenuItem
        '
        Me.DatetimeToolStripMenuItem.Name = "DatetimeToolStripMenuItem"
        Me.DatetimeToolStripMenuItem.ShortcutKeyDisplayString = "The current date and time"
        Me.DatetimeToolStripMenuItem.Size = New System.Drawing.Size(345, 22)
        Me.DatetimeToolStripMenuItem.Text = "%datetime"
        '
        'TicksToolStripMenuItem
        '
        Me.TicksToolStripMenuItem.Name = "TicksToolStripMenuItem"
        Me.TicksToolStripMenuItem.ShortcutKeyDisplayString = "Ticks since this computer started"
        Me.TicksToolStripMenuItem.Size = New System.Drawing.Size(345, 22)
        Me.TicksToolStripMenuItem.Text = "%ticks"
        '
        'ctxGeneral_Frontend_Rnd
        '
        Me.ctxGeneral_Frontend_Rnd.Name = "ctxGeneral_Frontend_Rnd"
        Me.ctxGeneral_Frontend_Rnd.ShortcutKeyDisplayString = "Random number (eg. 1495831)"
        Me.ctxGeneral_Frontend_Rnd.Size = New System.Drawing.Size(345, 22)
        Me.ctxGeneral_Frontend_Rnd.Text = "%rnd"
        '
        'graMenu
        '
        Me.graMenu.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.graMenu.BackColor = System.Drawing.Color.LightSteelBlue
        Me.graMenu.BorderHighlight = System.Drawing.SystemColors.ControlDark
        Me.graMenu.BorderLowlight = System.Drawing.SystemColors.ControlLightLight
        Me.graMenu.Controls.Add(Me.labDocumentation)
        Me.graMenu.Controls.Add(Me.lnkMenu_History)
        Me.graMenu.Controls.Add(Me.lnkMenu_Instrumentation)
        Me.graMenu.Controls.Add(Me.lnkMenu_Events)
        Me.graMenu.Controls.Add(Me.lnkMenu_Network)
        Me.graMenu.Controls.Add(Me.lnkMenu_General)
        Me.graMenu.DisplayGradient = False
        Me.graMenu.EndColor = System.Drawing.Color.White
        Me.graMenu.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.graMenu.Location = New System.Drawing.Point(1, 1)
        Me.graMenu.MiddleColor = System.Drawing.SystemColors.ScrollBar
        Me.graMenu.Name = "graMenu"
        Me.graMenu.Size = New System.Drawing.Size(601, 39)
        Me.graMenu.StartColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.graMenu.TabIndex = 7
        Me.graMenu.TitleColor = System.Drawing.SystemColors.ControlText
        Me.graMenu.TitleFont = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.graMenu.Watermark = My.Resources.Resources.earth2_faded
        Me.graMenu.WatermarkAlignment = FW.Forms.Common.Structures.ContentAlignment.BottomRight
        '
        'labDocumentation
        '
        Me.labDocumentation.ActiveLinkColor = System.Drawing.Color.White
        Me.labDocumentation.BackColor = System.Drawing.Color.Transparent
        Me.labDocumentation.Cursor = System.Windows.Forms.Cursors.Hand
        Me.labDocumentation.DisabledLinkColor = System.Drawing.Color.Silver
        Me.labDocumentation.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labDocumentation.ForeColor = System.Drawing.SystemColors.ControlText
        Me.labDocumentation.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.labDocumentation.LinkColor = System.Drawing.Color.DarkGray
        Me.labDocumentation.Location = New System.Drawing.Point(578, 1)
        Me.labDocumentation.Name = "labDocumentation"
        Me.labDocumentation.Size = New System.Drawing.Size(22, 21)
        Me.labDocumentation.TabIndex = 9
        Me.labDocumentation.TabStop = True
        Me.labDocumentation.Text = "?"
        Me.labDocumentation.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.labDocumentation.VisitedLinkColor = System.Drawing.Color.Black
        '
        'lnkMenu_History
        '
        Me.lnkMenu_History.ActiveLinkColor = System.Drawing.Color.White
        Me.lnkMenu_History.BackColor = System.Drawing.Color.Transparent
        Me.lnkMenu_History.DisabledLinkColor = System.Drawing.Color.Silver
        Me.lnkMenu_History.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkMenu_History.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lnkMenu_History.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnkMenu_History.LinkColor = System.Drawing.Color.DarkGray
        Me.lnkMenu_History.Location = New System.Drawing.Point(406, 9)
        Me.lnkMenu_History.Name = "lnkMenu_History"
        Me.lnkMenu_History.Size = New System.Drawing.Size(71, 34)
        Me.lnkMenu_History.TabIndex = 8
        Me.lnkMenu_History.TabStop = True
        Me.lnkMenu_History.Text = "History"
        Me.lnkMenu_History.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lnkMenu_History.VisitedLinkColor = System.Drawing.Color.Black
        '
        'lnkMenu_Instrumentation
        '
        Me.lnkMenu_Instrumentation.ActiveLinkColor = System.Drawing.Color.White
        Me.lnkMenu_Instrumentation.BackColor = System.Drawing.Color.Transparent
        Me.lnkMenu_Instrumentation.DisabledLinkColor = System.Drawing.Color.Silver
        Me.lnkMenu_Instrumentation.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkMenu_Instrumentation.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lnkMenu_Instrumentation.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnkMenu_Instrumentation.LinkColor = System.Drawing.Color.DarkGray
        Me.lnkMenu_Instrumentation.Location = New System.Drawing.Point(178, 9)
        Me.lnkMenu_Instrumentation.Name = "lnkMenu_Instrumentation"
        Me.lnkMenu_Instrumentation.Size = New System.Drawing.Size(137, 34)
        Me.lnkMenu_Instrumentation.TabIndex = 7
        Me.lnkMenu_Instrumentation.TabStop = True
        Me.lnkMenu_Instrumentation.Text = "Instrumentation"
        Me.lnkMenu_Instrumentation.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lnkMenu_Instrumentation.VisitedLinkColor = System.Drawing.Color.Black
        '
        'lnkMenu_Events
        '
        Me.lnkMenu_Events.ActiveLinkColor = System.Drawing.Color.White
        Me.lnkMenu_Events.BackColor = System.Drawing.Color.Transparent
        Me.lnkMenu_Events.DisabledLinkColor = System.Drawing.Color.Silver
        Me.lnkMenu_Events.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkMenu_Events.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lnkMenu_Events.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnkMenu_Events.LinkColor = System.Drawing.Color.DarkGray
        Me.lnkMenu_Events.Location = New System.Drawing.Point(330, 9)
        Me.lnkMenu_Events.Name = "lnkMenu_Events"
        Me.lnkMenu_Events.Size = New System.Drawing.Size(57, 34)
        Me.lnkMenu_Events.TabIndex = 1
        Me.lnkMenu_Events.TabStop = True
        Me.lnkMenu_Events.Text = "Events"
        Me.lnkMenu_Events.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lnkMenu_Events.VisitedLinkColor = System.Drawing.Color.Black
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
        Me.lnkMenu_Network.Location = New System.Drawing.Point(92, 9)
        Me.lnkMenu_Network.Name = "lnkMenu_Network"
        Me.lnkMenu_Network.Size = New System.Drawing.Size(72, 34)
        Me.lnkMenu_Network.TabIndex = 0
        Me.lnkMenu_Network.TabStop = True
        Me.lnkMenu_Network.Text = "Network"
        Me.lnkMenu_Network.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lnkMenu_Network.VisitedLinkColor = System.Drawing.Color.Black
        '
        'lnkMenu_General
        '
        Me.lnkMenu_General.ActiveLinkColor = System.Drawing.Color.White
        Me.lnkMenu_General.BackColor = System.Drawing.Color.Transparent
        Me.lnkMenu_General.DisabledLinkColor = System.Drawing.Color.Silver
        Me.lnkMenu_General.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkMenu_General.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnkMenu_General.LinkColor = System.Drawing.Color.Black
        Me.lnkMenu_General.Location = New System.Drawing.Point(9, 9)
        Me.lnkMenu_General.Name = "lnkMenu_General"
        Me.lnkMenu_General.Size = New System.Drawing.Size(68, 34)
        Me.lnkMenu_General.TabIndex = 6
        Me.lnkMenu_General.TabStop = True
        Me.lnkMenu_General.Text = "General"
        Me.lnkMenu_General.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lnkMenu_General.VisitedLinkColor = System.Drawing.Color.Black
        '
        'panelNetwork
        '
        Me.panelNetwork.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panelNetwork.BackColor = System.Drawing.Color.White
        Me.panelNetwork.BackgroundImage = My.Resources.Resources.watermark_network_256
        Me.panelNetwork.BackgroundImagePadding = New System.Drawing.Point(64, 64)
        Me.panelNetwork.Controls.Add(Me.cmdNetwork_WakeMethod_SambaLoginDetails)
        Me.panelNetwork.Controls.Add(Me.txtNetwork_WakeMethod_Samba_Path)
        Me.panelNetwork.Controls.Add(Me.labNetwork_WakeMethod_Samba_Path)
        Me.panelNetwork.Controls.Add(Me.labNetwork_WakeMethod)
        Me.panelNetwork.Controls.Add(Me.cboNetwork_WakeMethod)
        Me.panelNetwork.Controls.Add(Me.chkNetwork_SendMultipleWakeUps)
        Me.panelNetwork.Controls.Add(Me.labNetwork_SecureOn_Information)
        Me.panelNetwork.Controls.Add(Me.txtNetwork_SecureOn_Password)
        Me.panelNetwork.Controls.Add(Me.labNetwork_SecureOn)
        Me.panelNetwork.Controls.Add(Me.MetroLabel1)
        Me.panelNetwork.Controls.Add(Me.chkNetwork_SendWakeViaBroadcast)
        Me.panelNetwork.Controls.Add(Me.txtNetwork_BroadcastAddress)
        Me.panelNetwork.Controls.Add(Me.tbrNetwork_CommonPorts)
        Me.panelNetwork.Controls.Add(Me.txtNetwork_Ip)
        Me.panelNetwork.Controls.Add(Me.txtNetwork_MacId)
        Me.panelNetwork.Controls.Add(Me.numNetwork_Port)
        Me.panelNetwork.Controls.Add(Me.labNetwork_MacId)
        Me.panelNetwork.Controls.Add(Me.labNetwork_Ip)
        Me.panelNetwork.Controls.Add(Me.labNetwork_Port)
        Me.panelNetwork.Controls.Add(Me.chkNetwork_AutoPing)
        Me.panelNetwork.Controls.Add(Me.chkNetwork_AutoPing_ShowNotification)
        Me.panelNetwork.Controls.Add(Me.MetroLabel2)
        Me.panelNetwork.Controls.Add(Me.MetroLabel3)
        Me.panelNetwork.Controls.Add(Me.labNetwork_MacId_Info)
        Me.panelNetwork.Location = New System.Drawing.Point(1, 39)
        Me.panelNetwork.Name = "panelNetwork"
        Me.panelNetwork.Size = New System.Drawing.Size(601, 416)
        Me.panelNetwork.TabIndex = 7
        '
        'labNetwork_SecureOn_Information
        '
        Me.labNetwork_SecureOn_Information.BackColor = System.Drawing.Color.Transparent
        Me.labNetwork_SecureOn_Information.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labNetwork_SecureOn_Information.ForeColor = System.Drawing.SystemColors.ControlText
        Me.labNetwork_SecureOn_Information.Location = New System.Drawing.Point(107, 304)
        Me.labNetwork_SecureOn_Information.Name = "labNetwork_SecureOn_Information"
        Me.labNetwork_SecureOn_Information.Size = New System.Drawing.Size(329, 17)
        Me.labNetwork_SecureOn_Information.TabIndex = 0
        Me.labNetwork_SecureOn_Information.Text = "The SecureOn password for the device, if applicable."
        Me.labNetwork_SecureOn_Information.ThemeColor = FW.Themes.AccentedColor.nullcolor_3
        '
        'MetroLabel1
        '
        Me.MetroLabel1.BackColor = System.Drawing.Color.Transparent
        Me.MetroLabel1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MetroLabel1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.MetroLabel1.Location = New System.Drawing.Point(126, 176)
        Me.MetroLabel1.Name = "MetroLabel1"
        Me.MetroLabel1.Size = New System.Drawing.Size(278, 17)
        Me.MetroLabel1.TabIndex = 7
        Me.MetroLabel1.Text = "Send wake-up via the IP or a broadcast."
        Me.MetroLabel1.ThemeColor = FW.Themes.AccentedColor.nullcolor_3
        '
        'tbrNetwork_CommonPorts
        '
        Me.tbrNetwork_CommonPorts.Dock = System.Windows.Forms.DockStyle.None
        Me.tbrNetwork_CommonPorts.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tbrNetwork_CommonPorts.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tbrNetwork_CommonPorts_Ports})
        Me.tbrNetwork_CommonPorts.Location = New System.Drawing.Point(509, 89)
        Me.tbrNetwork_CommonPorts.Name = "tbrNetwork_CommonPorts"
        Me.tbrNetwork_CommonPorts.Size = New System.Drawing.Size(32, 25)
        Me.tbrNetwork_CommonPorts.TabIndex = 4
        Me.tbrNetwork_CommonPorts.Text = "Common Ports"
        '
        'tbrNetwork_CommonPorts_Ports
        '
        Me.tbrNetwork_CommonPorts_Ports.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbrNetwork_CommonPorts_Ports.Image = My.Resources.Resources.plug_lan1
        Me.tbrNetwork_CommonPorts_Ports.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbrNetwork_CommonPorts_Ports.Name = "tbrNetwork_CommonPorts_Ports"
        Me.tbrNetwork_CommonPorts_Ports.Size = New System.Drawing.Size(29, 22)
        Me.tbrNetwork_CommonPorts_Ports.Text = "Common Ports"
        Me.tbrNetwork_CommonPorts_Ports.ToolTipText = "Common Wake On LAN port numbers"
        '
        'MetroLabel2
        '
        Me.MetroLabel2.BackColor = System.Drawing.Color.Transparent
        Me.MetroLabel2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MetroLabel2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.MetroLabel2.Location = New System.Drawing.Point(107, 116)
        Me.MetroLabel2.Name = "MetroLabel2"
        Me.MetroLabel2.Size = New System.Drawing.Size(278, 32)
        Me.MetroLabel2.TabIndex = 30
        Me.MetroLabel2.Text = "The IP address is used for pinging, and for shutting down a Windows device."
        Me.MetroLabel2.ThemeColor = FW.Themes.AccentedColor.nullcolor_3
        '
        'MetroLabel3
        '
        Me.MetroLabel3.BackColor = System.Drawing.Color.Transparent
        Me.MetroLabel3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MetroLabel3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.MetroLabel3.Location = New System.Drawing.Point(107, 50)
        Me.MetroLabel3.Name = "MetroLabel3"
        Me.MetroLabel3.Size = New System.Drawing.Size(334, 34)
        Me.MetroLabel3.TabIndex = 31
        Me.MetroLabel3.Text = "The Mac ID - also known as the Physical Address - is used for waking up a device."
        Me.MetroLabel3.ThemeColor = FW.Themes.AccentedColor.nullcolor_3
        '
        'panelEvents
        '
        Me.panelEvents.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panelEvents.BackColor = System.Drawing.Color.White
        Me.panelEvents.BackgroundImage = My.Resources.Resources.watermark_events_256
        Me.panelEvents.BackgroundImagePadding = New System.Drawing.Point(40, 40)
        Me.panelEvents.Controls.Add(Me.lnkEvents_NotInFreeEdition_ClickForUpgradeInfo)
        Me.panelEvents.Controls.Add(Me.cboEvents_ErrorEvent)
        Me.panelEvents.Controls.Add(Me.cboEvents_OnlineEvent)
        Me.panelEvents.Controls.Add(Me.cboEvents_OfflineEvent)
        Me.panelEvents.Controls.Add(Me.MetroLabel5)
        Me.panelEvents.Controls.Add(Me.labEvents_OfflineEvent)
        Me.panelEvents.Controls.Add(Me.labEvents_OnlineEvent)
        Me.panelEvents.Location = New System.Drawing.Point(1, 39)
        Me.panelEvents.Name = "panelEvents"
        Me.panelEvents.Size = New System.Drawing.Size(601, 416)
        Me.panelEvents.TabIndex = 8
        '
        'lnkEvents_NotInFreeEdition_ClickForUpgradeInfo
        '
        Me.lnkEvents_NotInFreeEdition_ClickForUpgradeInfo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lnkEvents_NotInFreeEdition_ClickForUpgradeInfo.AutoSize = True
        Me.lnkEvents_NotInFreeEdition_ClickForUpgradeInfo.BackColor = System.Drawing.Color.Transparent
        Me.lnkEvents_NotInFreeEdition_ClickForUpgradeInfo.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnkEvents_NotInFreeEdition_ClickForUpgradeInfo.LinkColor = System.Drawing.Color.Red
        Me.lnkEvents_NotInFreeEdition_ClickForUpgradeInfo.Location = New System.Drawing.Point(303, 396)
        Me.lnkEvents_NotInFreeEdition_ClickForUpgradeInfo.Name = "lnkEvents_NotInFreeEdition_ClickForUpgradeInfo"
        Me.lnkEvents_NotInFreeEdition_ClickForUpgradeInfo.Size = New System.Drawing.Size(293, 15)
        Me.lnkEvents_NotInFreeEdition_ClickForUpgradeInfo.TabIndex = 28
        Me.lnkEvents_NotInFreeEdition_ClickForUpgradeInfo.TabStop = True
        Me.lnkEvents_NotInFreeEdition_ClickForUpgradeInfo.Text = "Not available in the Free Edition; click for upgrade info"
        '
        'DeviceEditor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(603, 491)
        Me.Controls.Add(Me.graMenu)
        Me.Controls.Add(Me.graBottom)
        Me.Controls.Add(Me.panelGeneral)
        Me.Controls.Add(Me.panelInstrumentation)
        Me.Controls.Add(Me.panelEvents)
        Me.Controls.Add(Me.panelHistory)
        Me.Controls.Add(Me.panelNetwork)
        Me.FormStyle = FW.Forms.MetroForm.FormStyles.Euphoria
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DeviceEditor"
        Me.ShowCaptionGradient = False
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Sizable = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Edit Device"
        Me.WindowButtonsVisible = True
        Me.Controls.SetChildIndex(Me.panelNetwork, 0)
        Me.Controls.SetChildIndex(Me.panelHistory, 0)
        Me.Controls.SetChildIndex(Me.panelEvents, 0)
        Me.Controls.SetChildIndex(Me.panelInstrumentation, 0)
        Me.Controls.SetChildIndex(Me.panelGeneral, 0)
        Me.Controls.SetChildIndex(Me.WindowSizerBottom, 0)
        Me.Controls.SetChildIndex(Me.WindowSizerRight, 0)
        Me.Controls.SetChildIndex(Me.WindowSizerLeft, 0)
        Me.Controls.SetChildIndex(Me.WindowSizerBottomRight, 0)
        Me.Controls.SetChildIndex(Me.graBottom, 0)
        Me.Controls.SetChildIndex(Me.graMenu, 0)
        Me.Controls.SetChildIndex(Me.WindowButtons, 0)
        Me.graBottom.ResumeLayout(False)
        CType(Me.picNotice, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelGeneral.ResumeLayout(False)
        Me.panelGeneral.PerformLayout()
        Me.panelInstrumentation.ResumeLayout(False)
        Me.panelInstrumentation.PerformLayout()
        Me.panelHistory.ResumeLayout(False)
        CType(Me.numHistory_MaximumEntries, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numNetwork_Port, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ctxGeneral_Frontend.ResumeLayout(False)
        Me.graMenu.ResumeLayout(False)
        Me.panelNetwork.ResumeLayout(False)
        Me.panelNetwork.PerformLayout()
        Me.tbrNetwork_CommonPorts.ResumeLayout(False)
        Me.tbrNetwork_CommonPorts.PerformLayout()
        Me.panelEvents.ResumeLayout(False)
        Me.panelEvents.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
End Namespace
