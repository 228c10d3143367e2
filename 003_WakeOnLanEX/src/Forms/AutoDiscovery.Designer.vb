Namespace Forms
    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Class AutoDiscovery
        Inherits FW.Forms.MetroForm

        'Form overrides dispose to clean up the component list.
        <System.Diagnostics.DebuggerNonUserCode()> _
        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            Try
                If disposing AndAlso components IsNot Nothing Then
                    components.Dispose()
                End If
            Finally
                MyBase.Dispose(disposing)
            End Try
        End Sub

        'Required by the Windows Form Designer
        Private components As System.ComponentModel.IContainer

        'NOTE: The following procedure is required by the Windows Form Designer
        'It can be modified using the Windows Form Designer.  
        'Do not modify it using the code editor.
        <System.Diagnostics.DebuggerStepThrough()>
        Private Sub InitializeComponent()
            Me.components = New System.ComponentModel.Container()
            Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AutoDiscovery))
            Me.lvwInterfaces = New FW.Forms.Controls.ListView()
            Me.colInterfaces_Ip = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
            Me.imlImages = New System.Windows.Forms.ImageList(Me.components)
            Me.lvwEntries = New FW.Forms.Controls.ListView()
            Me.colEntries_InternetAddress = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
            Me.colEntries_Host = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
            Me.colEntries_PhysicalAddress = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
            Me.colEntries_Type = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
            Me.ctxEntries = New System.Windows.Forms.ContextMenuStrip(Me.components)
            Me.ctxEntries_CopyToClipboard = New System.Windows.Forms.ToolStripMenuItem()
            Me.ctxEntries_CopyToClipboard_IPAddress = New System.Windows.Forms.ToolStripMenuItem()
            Me.ctxEntries_CopyToClipboard_MacID = New System.Windows.Forms.ToolStripMenuItem()
            Me.ctxEntries_CopyToClipboard_Separator1 = New System.Windows.Forms.ToolStripSeparator()
            Me.ctxEntries_CopyToClipboard_All = New System.Windows.Forms.ToolStripMenuItem()
            Me.graGetArpError = New FW.Forms.Controls.GradientPanel()
            Me.labGetArpLastError = New System.Windows.Forms.Label()
            Me.labGetArpErrorBody = New System.Windows.Forms.Label()
            Me.labGetArpErrorTitle = New System.Windows.Forms.Label()
            Me.picGetArpError = New System.Windows.Forms.PictureBox()
            Me.lnkCopyArpEntriesToClipboard = New System.Windows.Forms.LinkLabel()
            Me.graBottom = New FW.Forms.Controls.GradientPanel()
            Me.picStatus = New System.Windows.Forms.PictureBox()
            Me.cmdAdd = New FW.Forms.Controls.Metro.MetroButton()
            Me.cmdCancel = New FW.Forms.Controls.Metro.MetroButton()
            Me.chkHideCommonEntries = New FW.Forms.Controls.Metro.MetroCheckBox()
            Me.ToolTip = New FW.Forms.Controls.ToolTipEx(Me.components)
            Me.lnkGetHostNamesForIPs = New System.Windows.Forms.LinkLabel()
            Me.tmrStatus = New System.Windows.Forms.Timer(Me.components)
            Me.lnkNotInFreeEdition_ClickForUpgradeInfo = New System.Windows.Forms.LinkLabel()
            Me.graPleaseWait = New FW.Forms.Controls.GradientPanel()
            Me.ctxEntries.SuspendLayout()
            Me.graGetArpError.SuspendLayout()
            CType(Me.picGetArpError, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.graBottom.SuspendLayout()
            CType(Me.picStatus, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.SuspendLayout()
            '
            'WindowSizerBottom
            '
            Me.WindowSizerBottom.Location = New System.Drawing.Point(2, 358)
            Me.WindowSizerBottom.Size = New System.Drawing.Size(585, 10)
            '
            'WindowSizerBottomRight
            '
            Me.WindowSizerBottomRight.Location = New System.Drawing.Point(587, 350)
            '
            'WindowSizerRight
            '
            Me.WindowSizerRight.Location = New System.Drawing.Point(598, 30)
            Me.WindowSizerRight.Size = New System.Drawing.Size(9, 328)
            '
            'WindowSizerLeft
            '
            Me.WindowSizerLeft.Size = New System.Drawing.Size(9, 328)
            '
            'WindowButtons
            '
            Me.WindowButtons.Location = New System.Drawing.Point(583, 1)
            Me.WindowButtons.Size = New System.Drawing.Size(24, 23)
            '
            'lvwInterfaces
            '
            Me.lvwInterfaces.AlternateLineColor = System.Drawing.Color.Empty
            Me.lvwInterfaces.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
            Me.lvwInterfaces.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colInterfaces_Ip})
            Me.lvwInterfaces.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
            Me.lvwInterfaces.InsertionMarkColor = System.Drawing.SystemColors.HotTrack
            Me.lvwInterfaces.Location = New System.Drawing.Point(5, 59)
            Me.lvwInterfaces.MultiSelect = False
            Me.lvwInterfaces.Name = "lvwInterfaces"
            Me.lvwInterfaces.Size = New System.Drawing.Size(141, 268)
            Me.lvwInterfaces.SmallImageList = Me.imlImages
            Me.lvwInterfaces.TabIndex = 2
            Me.lvwInterfaces.UseCompatibleStateImageBehavior = False
            Me.lvwInterfaces.View = System.Windows.Forms.View.Details
            '
            'colInterfaces_Ip
            '
            Me.colInterfaces_Ip.Text = "Found Interfaces"
            Me.colInterfaces_Ip.Width = 135
            '
            'imlImages
            '
            Me.imlImages.ImageStream = CType(resources.GetObject("imlImages.ImageStream"), System.Windows.Forms.ImageListStreamer)
            Me.imlImages.TransparentColor = System.Drawing.Color.Transparent
            Me.imlImages.Images.SetKeyName(0, "plug_lan.png")
            Me.imlImages.Images.SetKeyName(1, "pci_card.png")
            '
            'lvwEntries
            '
            Me.lvwEntries.AlternateLineColor = System.Drawing.Color.Empty
            Me.lvwEntries.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.lvwEntries.CheckBoxes = True
            Me.lvwEntries.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colEntries_InternetAddress, Me.colEntries_Host, Me.colEntries_PhysicalAddress, Me.colEntries_Type})
            Me.lvwEntries.ContextMenuStrip = Me.ctxEntries
            Me.lvwEntries.FullRowSelect = True
            Me.lvwEntries.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
            Me.lvwEntries.InsertionMarkColor = System.Drawing.SystemColors.HotTrack
            Me.lvwEntries.Location = New System.Drawing.Point(152, 59)
            Me.lvwEntries.Name = "lvwEntries"
            Me.lvwEntries.ShowItemToolTips = True
            Me.lvwEntries.Size = New System.Drawing.Size(450, 268)
            Me.lvwEntries.TabIndex = 3
            Me.lvwEntries.UseCompatibleStateImageBehavior = False
            Me.lvwEntries.View = System.Windows.Forms.View.Details
            '
            'colEntries_InternetAddress
            '
            Me.colEntries_InternetAddress.Text = "IP Address"
            Me.colEntries_InternetAddress.Width = 125
            '
            'colEntries_Host
            '
            Me.colEntries_Host.Text = "Host"
            Me.colEntries_Host.Width = 100
            '
            'colEntries_PhysicalAddress
            '
            Me.colEntries_PhysicalAddress.Text = "Mac Identifier"
            Me.colEntries_PhysicalAddress.Width = 141
            '
            'colEntries_Type
            '
            Me.colEntries_Type.Text = "Type"
            '
            'ctxEntries
            '
            Me.ctxEntries.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ctxEntries_CopyToClipboard})
            Me.ctxEntries.Name = "ctxEntries"
            Me.ctxEntries.Size = New System.Drawing.Size(172, 26)
            '
            'ctxEntries_CopyToClipboard
            '
            Me.ctxEntries_CopyToClipboard.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ctxEntries_CopyToClipboard_IPAddress, Me.ctxEntries_CopyToClipboard_MacID, Me.ctxEntries_CopyToClipboard_Separator1, Me.ctxEntries_CopyToClipboard_All})
            Me.ctxEntries_CopyToClipboard.Image = My.Resources.Resources.clipboard
            Me.ctxEntries_CopyToClipboard.Name = "ctxEntries_CopyToClipboard"
            Me.ctxEntries_CopyToClipboard.Size = New System.Drawing.Size(171, 22)
            Me.ctxEntries_CopyToClipboard.Text = "Copy to Clipboard"
            '
            'ctxEntries_CopyToClipboard_IPAddress
            '
            Me.ctxEntries_CopyToClipboard_IPAddress.Name = "ctxEntries_CopyToClipboard_IPAddress"
            Me.ctxEntries_CopyToClipboard_IPAddress.Size = New System.Drawing.Size(151, 22)
            Me.ctxEntries_CopyToClipboard_IPAddress.Text = "IP Address"
            '
            'ctxEntries_CopyToClipboard_MacID
            '
            Me.ctxEntries_CopyToClipboard_MacID.Name = "ctxEntries_CopyToClipboard_MacID"
            Me.ctxEntries_CopyToClipboard_MacID.Size = New System.Drawing.Size(151, 22)
            Me.ctxEntries_CopyToClipboard_MacID.Text = "MAC Identifier"
            '
            'ctxEntries_CopyToClipboard_Separator1
            '
            Me.ctxEntries_CopyToClipboard_Separator1.Name = "ctxEntries_CopyToClipboard_Separator1"
            Me.ctxEntries_CopyToClipboard_Separator1.Size = New System.Drawing.Size(148, 6)
            '
            'ctxEntries_CopyToClipboard_All
            '
            Me.ctxEntries_CopyToClipboard_All.Name = "ctxEntries_CopyToClipboard_All"
            Me.ctxEntries_CopyToClipboard_All.Size = New System.Drawing.Size(151, 22)
            Me.ctxEntries_CopyToClipboard_All.Text = "All"
            Me.ctxEntries_CopyToClipboard_All.ToolTipText = "Copy all fields to the clipboard (format can be changed within Settings - Advance" & _
        "d)"
            '
            'graGetArpError
            '
            Me.graGetArpError.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.graGetArpError.BorderHighlight = System.Drawing.SystemColors.ControlDark
            Me.graGetArpError.BorderLowlight = System.Drawing.SystemColors.ControlLightLight
            Me.graGetArpError.Controls.Add(Me.labGetArpLastError)
            Me.graGetArpError.Controls.Add(Me.labGetArpErrorBody)
            Me.graGetArpError.Controls.Add(Me.labGetArpErrorTitle)
            Me.graGetArpError.Controls.Add(Me.picGetArpError)
            Me.graGetArpError.Controls.Add(Me.lnkCopyArpEntriesToClipboard)
            Me.graGetArpError.DisplayGradient = False
            Me.graGetArpError.EndColor = System.Drawing.Color.White
            Me.graGetArpError.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.graGetArpError.Location = New System.Drawing.Point(1, 59)
            Me.graGetArpError.MiddleColor = System.Drawing.SystemColors.AppWorkspace
            Me.graGetArpError.Name = "graGetArpError"
            Me.graGetArpError.Size = New System.Drawing.Size(605, 273)
            Me.graGetArpError.StartColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
            Me.graGetArpError.TabIndex = 5
            Me.graGetArpError.TitleColor = System.Drawing.SystemColors.ControlText
            Me.graGetArpError.TitleFont = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
            Me.graGetArpError.Visible = False
            '
            'labGetArpLastError
            '
            Me.labGetArpLastError.AutoSize = True
            Me.labGetArpLastError.ForeColor = System.Drawing.Color.Red
            Me.labGetArpLastError.Location = New System.Drawing.Point(112, 229)
            Me.labGetArpLastError.Name = "labGetArpLastError"
            Me.labGetArpLastError.Size = New System.Drawing.Size(117, 13)
            Me.labGetArpLastError.TabIndex = 8
            Me.labGetArpLastError.Text = "Error was: - unknown -"
            '
            'labGetArpErrorBody
            '
            Me.labGetArpErrorBody.BackColor = System.Drawing.Color.Transparent
            Me.labGetArpErrorBody.Location = New System.Drawing.Point(80, 39)
            Me.labGetArpErrorBody.Name = "labGetArpErrorBody"
            Me.labGetArpErrorBody.Size = New System.Drawing.Size(406, 185)
            Me.labGetArpErrorBody.TabIndex = 6
            Me.labGetArpErrorBody.Text = resources.GetString("labGetArpErrorBody.Text")
            '
            'labGetArpErrorTitle
            '
            Me.labGetArpErrorTitle.AutoSize = True
            Me.labGetArpErrorTitle.BackColor = System.Drawing.Color.Transparent
            Me.labGetArpErrorTitle.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.labGetArpErrorTitle.ForeColor = System.Drawing.SystemColors.ControlDark
            Me.labGetArpErrorTitle.Location = New System.Drawing.Point(69, 12)
            Me.labGetArpErrorTitle.Name = "labGetArpErrorTitle"
            Me.labGetArpErrorTitle.Size = New System.Drawing.Size(200, 23)
            Me.labGetArpErrorTitle.TabIndex = 5
            Me.labGetArpErrorTitle.Text = "Error During Discovery"
            '
            'picGetArpError
            '
            Me.picGetArpError.BackColor = System.Drawing.Color.Transparent
            Me.picGetArpError.Image = My.Resources.Resources.sign_warning1
            Me.picGetArpError.Location = New System.Drawing.Point(15, 13)
            Me.picGetArpError.Name = "picGetArpError"
            Me.picGetArpError.Size = New System.Drawing.Size(48, 48)
            Me.picGetArpError.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
            Me.picGetArpError.TabIndex = 4
            Me.picGetArpError.TabStop = False
            '
            'lnkCopyArpEntriesToClipboard
            '
            Me.lnkCopyArpEntriesToClipboard.AutoSize = True
            Me.lnkCopyArpEntriesToClipboard.BackColor = System.Drawing.Color.Transparent
            Me.lnkCopyArpEntriesToClipboard.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
            Me.lnkCopyArpEntriesToClipboard.Location = New System.Drawing.Point(80, 249)
            Me.lnkCopyArpEntriesToClipboard.Name = "lnkCopyArpEntriesToClipboard"
            Me.lnkCopyArpEntriesToClipboard.Size = New System.Drawing.Size(247, 13)
            Me.lnkCopyArpEntriesToClipboard.TabIndex = 7
            Me.lnkCopyArpEntriesToClipboard.TabStop = True
            Me.lnkCopyArpEntriesToClipboard.Text = "Click here to copy the ARP output to the clipboard"
            '
            'graBottom
            '
            Me.graBottom.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.graBottom.BackColor = System.Drawing.Color.Gainsboro
            Me.graBottom.BorderHighlight = System.Drawing.SystemColors.ControlDark
            Me.graBottom.BorderLowlight = System.Drawing.SystemColors.ControlLightLight
            Me.graBottom.Controls.Add(Me.picStatus)
            Me.graBottom.Controls.Add(Me.cmdAdd)
            Me.graBottom.Controls.Add(Me.cmdCancel)
            Me.graBottom.Controls.Add(Me.chkHideCommonEntries)
            Me.graBottom.DisplayGradient = False
            Me.graBottom.EndColor = System.Drawing.Color.White
            Me.graBottom.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.graBottom.Location = New System.Drawing.Point(1, 331)
            Me.graBottom.MiddleColor = System.Drawing.SystemColors.AppWorkspace
            Me.graBottom.Name = "graBottom"
            Me.graBottom.Size = New System.Drawing.Size(605, 37)
            Me.graBottom.StartColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
            Me.graBottom.TabIndex = 4
            Me.graBottom.TitleColor = System.Drawing.SystemColors.ControlText
            Me.graBottom.TitleFont = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
            '
            'picStatus
            '
            Me.picStatus.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.picStatus.Image = My.Resources.Resources.check1
            Me.picStatus.Location = New System.Drawing.Point(402, 11)
            Me.picStatus.Name = "picStatus"
            Me.picStatus.Size = New System.Drawing.Size(16, 16)
            Me.picStatus.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
            Me.picStatus.TabIndex = 8
            Me.picStatus.TabStop = False
            Me.ToolTip.SetToolTip(Me.picStatus, "Result|Success!")
            Me.picStatus.Visible = False
            '
            'cmdAdd
            '
            Me.cmdAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.cmdAdd.BackColor = System.Drawing.Color.Transparent
            Me.cmdAdd.Enabled = False
            Me.cmdAdd.Font = New System.Drawing.Font("Segoe UI", 8.25!)
            Me.cmdAdd.Location = New System.Drawing.Point(422, 8)
            Me.cmdAdd.Name = "cmdAdd"
            Me.cmdAdd.Size = New System.Drawing.Size(86, 23)
            Me.cmdAdd.TabIndex = 7
            Me.cmdAdd.Text = "&Add"
            Me.ToolTip.SetToolTip(Me.cmdAdd, "Add any checkmarked items to the current address book...")
            Me.cmdAdd.UseVisualStyleBackColor = False
            '
            'cmdCancel
            '
            Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.cmdCancel.BackColor = System.Drawing.Color.Transparent
            Me.cmdCancel.Font = New System.Drawing.Font("Segoe UI", 8.25!)
            Me.cmdCancel.Location = New System.Drawing.Point(512, 8)
            Me.cmdCancel.Name = "cmdCancel"
            Me.cmdCancel.Size = New System.Drawing.Size(86, 23)
            Me.cmdCancel.TabIndex = 6
            Me.cmdCancel.Text = "&Cancel"
            Me.ToolTip.SetToolTip(Me.cmdCancel, "Don't add any checkmarked items to the current address book...")
            Me.cmdCancel.UseVisualStyleBackColor = False
            '
            'chkHideCommonEntries
            '
            Me.chkHideCommonEntries.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
            Me.chkHideCommonEntries.AutoSize = True
            Me.chkHideCommonEntries.BackColor = System.Drawing.Color.Transparent
            Me.chkHideCommonEntries.Checked = True
            Me.chkHideCommonEntries.CheckState = System.Windows.Forms.CheckState.Checked
            Me.chkHideCommonEntries.Font = New System.Drawing.Font("Segoe UI", 8.25!)
            Me.chkHideCommonEntries.Location = New System.Drawing.Point(9, 11)
            Me.chkHideCommonEntries.Name = "chkHideCommonEntries"
            Me.chkHideCommonEntries.Size = New System.Drawing.Size(178, 17)
            Me.chkHideCommonEntries.TabIndex = 5
            Me.chkHideCommonEntries.Text = "&Hide common adapter entries"
            Me.ToolTip.SetToolTip(Me.chkHideCommonEntries, "Hide adapter entries that typically aren't useful.")
            Me.chkHideCommonEntries.UseVisualStyleBackColor = False
            '
            'ToolTip
            '
            Me.ToolTip.AutoPopDelay = 32766
            Me.ToolTip.FieldSeparator = New Char() {Global.Microsoft.VisualBasic.ChrW(124)}
            Me.ToolTip.InitialDelay = 500
            Me.ToolTip.OwnerDraw = True
            Me.ToolTip.ReshowDelay = 100
            Me.ToolTip.SubtitleColor = System.Drawing.SystemColors.HotTrack
            '
            'lnkGetHostNamesForIPs
            '
            Me.lnkGetHostNamesForIPs.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.lnkGetHostNamesForIPs.BackColor = System.Drawing.Color.Transparent
            Me.lnkGetHostNamesForIPs.Enabled = False
            Me.lnkGetHostNamesForIPs.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
            Me.lnkGetHostNamesForIPs.Location = New System.Drawing.Point(343, 44)
            Me.lnkGetHostNamesForIPs.Name = "lnkGetHostNamesForIPs"
            Me.lnkGetHostNamesForIPs.Size = New System.Drawing.Size(263, 13)
            Me.lnkGetHostNamesForIPs.TabIndex = 25
            Me.lnkGetHostNamesForIPs.TabStop = True
            Me.lnkGetHostNamesForIPs.Text = "Click here to get the &host names for the listed IPs"
            Me.lnkGetHostNamesForIPs.TextAlign = System.Drawing.ContentAlignment.TopRight
            Me.ToolTip.SetToolTip(Me.lnkGetHostNamesForIPs, "Resolve &Host Names|Resolve the host names for all checkmarked IP addresses." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "This can sometimes take a few secon" & _
        "ds.")
            Me.lnkGetHostNamesForIPs.Visible = False
            '
            'tmrStatus
            '
            Me.tmrStatus.Interval = 2500
            '
            'lnkNotInFreeEdition_ClickForUpgradeInfo
            '
            Me.lnkNotInFreeEdition_ClickForUpgradeInfo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.lnkNotInFreeEdition_ClickForUpgradeInfo.BackColor = System.Drawing.Color.Transparent
            Me.lnkNotInFreeEdition_ClickForUpgradeInfo.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
            Me.lnkNotInFreeEdition_ClickForUpgradeInfo.LinkColor = System.Drawing.Color.Red
            Me.lnkNotInFreeEdition_ClickForUpgradeInfo.Location = New System.Drawing.Point(320, 44)
            Me.lnkNotInFreeEdition_ClickForUpgradeInfo.Name = "lnkNotInFreeEdition_ClickForUpgradeInfo"
            Me.lnkNotInFreeEdition_ClickForUpgradeInfo.Size = New System.Drawing.Size(285, 13)
            Me.lnkNotInFreeEdition_ClickForUpgradeInfo.TabIndex = 24
            Me.lnkNotInFreeEdition_ClickForUpgradeInfo.TabStop = True
            Me.lnkNotInFreeEdition_ClickForUpgradeInfo.Text = "Not available in the Free Edition; click for upgrade info"
            Me.lnkNotInFreeEdition_ClickForUpgradeInfo.TextAlign = System.Drawing.ContentAlignment.TopRight
            '
            'graPleaseWait
            '
            Me.graPleaseWait.Anchor = System.Windows.Forms.AnchorStyles.None
            Me.graPleaseWait.BorderColor = System.Drawing.SystemColors.ScrollBar
            Me.graPleaseWait.BorderHighlight = System.Drawing.SystemColors.ControlDark
            Me.graPleaseWait.BorderLowlight = System.Drawing.SystemColors.ControlLightLight
            Me.graPleaseWait.Borders = CType(5, FW.Forms.Common.Structures.Sides)
            Me.graPleaseWait.BordersStyle = System.Windows.Forms.Border3DStyle.Flat
            Me.graPleaseWait.EndColor = System.Drawing.SystemColors.Window
            Me.graPleaseWait.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.graPleaseWait.HighlightAlpha = 0
            Me.graPleaseWait.Image = My.Resources.Resources.hourglass1
            Me.graPleaseWait.Location = New System.Drawing.Point(277, 172)
            Me.graPleaseWait.MiddleColor = System.Drawing.SystemColors.Info
            Me.graPleaseWait.Name = "graPleaseWait"
            Me.graPleaseWait.PanelStyle = FW.Forms.Controls.GradientPanel.GradientStyleFlag.Vertical
            Me.graPleaseWait.Size = New System.Drawing.Size(203, 52)
            Me.graPleaseWait.StartColor = System.Drawing.SystemColors.Window
            Me.graPleaseWait.TabIndex = 8
            Me.graPleaseWait.TextColor = System.Drawing.SystemColors.GrayText
            Me.graPleaseWait.TextString = "... please wait ..."
            Me.graPleaseWait.TitleColor = System.Drawing.SystemColors.ControlText
            Me.graPleaseWait.TitleFont = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
            '
            'AutoDiscovery
            '
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
            Me.BackColor = System.Drawing.Color.White
            Me.ClientSize = New System.Drawing.Size(607, 369)
            Me.Controls.Add(Me.graPleaseWait)
            Me.Controls.Add(Me.lvwEntries)
            Me.Controls.Add(Me.lvwInterfaces)
            Me.Controls.Add(Me.graBottom)
            Me.Controls.Add(Me.graGetArpError)
            Me.Controls.Add(Me.lnkNotInFreeEdition_ClickForUpgradeInfo)
            Me.Controls.Add(Me.lnkGetHostNamesForIPs)
            Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.FormStyle = FW.Forms.MetroForm.FormStyles.Auto
            Me.MaximizeBox = False
            Me.MinimizeBox = False
            Me.MinimumSize = New System.Drawing.Size(225, 67)
            Me.Name = "AutoDiscovery"
            Me.ShowIcon = False
            Me.ShowInTaskbar = False
            Me.Sizable = False
            Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
            Me.Text = "Auto Discovery"
            Me.TextLeftEdge = 16
            Me.TextTopEdge = 5
            Me.WindowButtonsVisible = True
            Me.Controls.SetChildIndex(Me.lnkGetHostNamesForIPs, 0)
            Me.Controls.SetChildIndex(Me.lnkNotInFreeEdition_ClickForUpgradeInfo, 0)
            Me.Controls.SetChildIndex(Me.graGetArpError, 0)
            Me.Controls.SetChildIndex(Me.WindowSizerBottom, 0)
            Me.Controls.SetChildIndex(Me.WindowSizerRight, 0)
            Me.Controls.SetChildIndex(Me.WindowSizerLeft, 0)
            Me.Controls.SetChildIndex(Me.WindowSizerBottomRight, 0)
            Me.Controls.SetChildIndex(Me.graBottom, 0)
            Me.Controls.SetChildIndex(Me.lvwInterfaces, 0)
            Me.Controls.SetChildIndex(Me.lvwEntries, 0)
            Me.Controls.SetChildIndex(Me.graPleaseWait, 0)
            Me.Controls.SetChildIndex(Me.WindowButtons, 0)
            Me.ctxEntries.ResumeLayout(False)
            Me.graGetArpError.ResumeLayout(False)
            Me.graGetArpError.PerformLayout()
            CType(Me.picGetArpError, System.ComponentModel.ISupportInitialize).EndInit()
            Me.graBottom.ResumeLayout(False)
            Me.graBottom.PerformLayout()
            CType(Me.picStatus, System.ComponentModel.ISupportInitialize).EndInit()
            Me.ResumeLayout(False)
            Me.PerformLayout()

        End Sub
        Friend WithEvents lvwInterfaces As FW.Forms.Controls.ListView
        Friend WithEvents lvwEntries As FW.Forms.Controls.ListView
        Friend WithEvents colInterfaces_Ip As System.Windows.Forms.ColumnHeader
        Friend WithEvents colEntries_InternetAddress As System.Windows.Forms.ColumnHeader
        Friend WithEvents colEntries_PhysicalAddress As System.Windows.Forms.ColumnHeader
        Friend WithEvents colEntries_Type As System.Windows.Forms.ColumnHeader
        Friend WithEvents graBottom As FW.Forms.Controls.GradientPanel
        Friend WithEvents graGetArpError As FW.Forms.Controls.GradientPanel
        Friend WithEvents picGetArpError As System.Windows.Forms.PictureBox
        Friend WithEvents labGetArpErrorBody As System.Windows.Forms.Label
        Friend WithEvents labGetArpErrorTitle As System.Windows.Forms.Label
        Friend WithEvents lnkCopyArpEntriesToClipboard As System.Windows.Forms.LinkLabel
        Friend WithEvents imlImages As System.Windows.Forms.ImageList
        Friend WithEvents chkHideCommonEntries As FW.Forms.Controls.Metro.MetroCheckBox
        Friend WithEvents cmdAdd As FW.Forms.Controls.Metro.MetroButton
        Friend WithEvents cmdCancel As FW.Forms.Controls.Metro.MetroButton
        Friend WithEvents ToolTip As FW.Forms.Controls.ToolTipEx
        Friend WithEvents ctxEntries As System.Windows.Forms.ContextMenuStrip
        Friend WithEvents ctxEntries_CopyToClipboard As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents ctxEntries_CopyToClipboard_IPAddress As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents ctxEntries_CopyToClipboard_MacID As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents ctxEntries_CopyToClipboard_Separator1 As System.Windows.Forms.ToolStripSeparator
        Friend WithEvents ctxEntries_CopyToClipboard_All As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents picStatus As System.Windows.Forms.PictureBox
        Friend WithEvents tmrStatus As System.Windows.Forms.Timer
        Friend WithEvents lnkNotInFreeEdition_ClickForUpgradeInfo As System.Windows.Forms.LinkLabel
        Friend WithEvents graPleaseWait As FW.Forms.Controls.GradientPanel
        Friend WithEvents colEntries_Host As System.Windows.Forms.ColumnHeader
        Friend WithEvents lnkGetHostNamesForIPs As System.Windows.Forms.LinkLabel
        Friend WithEvents labGetArpLastError As System.Windows.Forms.Label
    End Class
End Namespace
