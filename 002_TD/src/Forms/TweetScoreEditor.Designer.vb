Namespace Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TweetScoreEditor
    Inherits System.Windows.Forms.Form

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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TweetScoreEditor))
        Me.tbrMain = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.tbrMain_RuleSet = New FW.Forms.Controls.ToolStripItems.ToolStripComboBoxEx()
        Me.tbrMain_Separator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tbrMain_AddRuleSet = New System.Windows.Forms.ToolStripButton()
        Me.tbrMain_RemoveRuleSet = New System.Windows.Forms.ToolStripButton()
        Me.tbrMain_Run = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tbrMain_Verify = New System.Windows.Forms.ToolStripButton()
        Me.tbrMain_StatusSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.tbrMain_Status = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tbrMain_Menu = New System.Windows.Forms.ToolStripDropDownButton()
        Me.tbrMain_Menu_Load = New System.Windows.Forms.ToolStripMenuItem()
        Me.tbrMain_Menu_Separator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tbrMain_Menu_Save = New System.Windows.Forms.ToolStripMenuItem()
        Me.tbrMain_Menu_SaveToClipboard = New System.Windows.Forms.ToolStripMenuItem()
        Me.imlImages = New System.Windows.Forms.ImageList(Me.components)
        Me.graFooter = New FW.Forms.Controls.GradientPanel()
        Me.labStatus_Value = New System.Windows.Forms.Label()
        Me.labStatus_Header = New System.Windows.Forms.Label()
        Me.SimpleGradientPanel1 = New FW.Forms.Controls.SimpleGradientPanel()
        Me.tabMain = New FW.Forms.Controls.VerticalTabControl()
        Me.tabMain_Information = New FW.Forms.Controls.VerticalTabPage()
        Me.txtInformation_Version = New System.Windows.Forms.MaskedTextBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.panelInformation_StopsSeparatorMoving = New System.Windows.Forms.Panel()
        Me.sepInformation_WhatIsTweetScore = New FW.Forms.Controls.Separator()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cboInformation_Icon = New FW.Forms.Controls.ComboBoxEx()
        Me.txtInformation_LastRun = New System.Windows.Forms.TextBox()
        Me.labInformation_LastRun = New System.Windows.Forms.Label()
        Me.txtInformation_Guid = New System.Windows.Forms.TextBox()
        Me.labInformation_Guid = New System.Windows.Forms.Label()
        Me.txtInformation_Name = New System.Windows.Forms.TextBox()
        Me.txtInformation_Notes = New System.Windows.Forms.TextBox()
        Me.labInformation_Name = New System.Windows.Forms.Label()
        Me.labInformation_Notes = New System.Windows.Forms.Label()
        Me.tabMain_Rules = New FW.Forms.Controls.VerticalTabPage()
        Me.panelRules_Field_StopsSeparatorMoving = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.numRules_UnmatchScore = New System.Windows.Forms.NumericUpDown()
        Me.numRules_MatchScore = New System.Windows.Forms.NumericUpDown()
        Me.cboRules_Field = New FW.Forms.Controls.ComboBoxEx()
        Me.picRules_NoRules = New System.Windows.Forms.PictureBox()
        Me.cmdRules_Rules_MoveToBottom = New System.Windows.Forms.Button()
        Me.cmdRules_Rules_MoveDown = New System.Windows.Forms.Button()
        Me.cmdRules_Rules_MoveUp = New System.Windows.Forms.Button()
        Me.cmdRules_Rules_MoveToTop = New System.Windows.Forms.Button()
        Me.cmdRules_Rules_Remove = New System.Windows.Forms.Button()
        Me.cmdRules_Rules_Add = New System.Windows.Forms.Button()
        Me.lvwRules_Rules = New FW.Forms.Controls.ListView()
        Me.lvwRules_Regex = New System.Windows.Forms.ColumnHeader()
        Me.lvwRules_MatchScore = New System.Windows.Forms.ColumnHeader()
        Me.lvwRules_UnmatchScore = New System.Windows.Forms.ColumnHeader()
        Me.panelRules_Field_Text = New System.Windows.Forms.Panel()
        Me.Separator2 = New FW.Forms.Controls.Separator()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lnkRules_Properties_Regex_Tester = New System.Windows.Forms.LinkLabel()
        Me.chkRules_Properties_Regex_MatchOnce = New System.Windows.Forms.CheckBox()
        Me.txtRules_Properties_Regex = New System.Windows.Forms.TextBox()
        Me.labRules_Properties_Regex = New System.Windows.Forms.Label()
        Me.panelRules_FieldNotImplemented = New System.Windows.Forms.Panel()
        Me.Separator5 = New FW.Forms.Controls.Separator()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.panelRules_Field_RetweetCount = New System.Windows.Forms.Panel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.numRules_Field_RetweetCount_Total = New System.Windows.Forms.NumericUpDown()
        Me.cboRules_Field_RetweetCount_Operator = New FW.Forms.Controls.ComboBoxEx()
        Me.Separator4 = New FW.Forms.Controls.Separator()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.panelRules_Field_LikeCount = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.numRules_Field_LikeCount_Total = New System.Windows.Forms.NumericUpDown()
        Me.cboRules_Field_LikeCount_Operator = New FW.Forms.Controls.ComboBoxEx()
        Me.Separator3 = New FW.Forms.Controls.Separator()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.panelRules_Field_CreatedDate = New System.Windows.Forms.Panel()
        Me.Separator1 = New FW.Forms.Controls.Separator()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboRules_Field_CreatedDate_Operator = New FW.Forms.Controls.ComboBoxEx()
        Me.dtpRules_Field_CreatedDate = New System.Windows.Forms.DateTimePicker()
        Me.labdfssdfsdfsdfCreatedDate = New System.Windows.Forms.Label()
        Me.ToolTipEx = New FW.Forms.Controls.ToolTipEx(Me.components)
        Me.dlgOpen = New System.Windows.Forms.OpenFileDialog()
        Me.dlgSave = New System.Windows.Forms.SaveFileDialog()
        Me.tbrMain.SuspendLayout
        Me.graFooter.SuspendLayout
        Me.tabMain.SuspendLayout
        Me.tabMain_Information.SuspendLayout
        CType(Me.PictureBox1,System.ComponentModel.ISupportInitialize).BeginInit
        Me.panelInformation_StopsSeparatorMoving.SuspendLayout
        Me.tabMain_Rules.SuspendLayout
        Me.panelRules_Field_StopsSeparatorMoving.SuspendLayout
        CType(Me.numRules_UnmatchScore,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.numRules_MatchScore,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.picRules_NoRules,System.ComponentModel.ISupportInitialize).BeginInit
        Me.panelRules_Field_Text.SuspendLayout
        Me.panelRules_FieldNotImplemented.SuspendLayout
        Me.panelRules_Field_RetweetCount.SuspendLayout
        CType(Me.numRules_Field_RetweetCount_Total,System.ComponentModel.ISupportInitialize).BeginInit
        Me.panelRules_Field_LikeCount.SuspendLayout
        CType(Me.numRules_Field_LikeCount_Total,System.ComponentModel.ISupportInitialize).BeginInit
        Me.panelRules_Field_CreatedDate.SuspendLayout
        Me.SuspendLayout
        '
        'tbrMain
        '
        Me.tbrMain.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tbrMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.tbrMain_RuleSet, Me.tbrMain_Separator1, Me.tbrMain_AddRuleSet, Me.tbrMain_RemoveRuleSet, Me.tbrMain_Run, Me.ToolStripSeparator1, Me.tbrMain_Verify, Me.tbrMain_StatusSeparator, Me.tbrMain_Status, Me.ToolStripSeparator2, Me.tbrMain_Menu})
        Me.tbrMain.Location = New System.Drawing.Point(0, 0)
        Me.tbrMain.Name = "tbrMain"
        Me.tbrMain.Size = New System.Drawing.Size(702, 26)
        Me.tbrMain.TabIndex = 0
        Me.tbrMain.Text = "ToolStrip1"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripLabel1.Margin = New System.Windows.Forms.Padding(3, 1, 0, 2)
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(54, 23)
        Me.ToolStripLabel1.Text = "Rule Set"
        '
        'tbrMain_RuleSet
        '
        Me.tbrMain_RuleSet.BorderMetro = FW.Forms.Controls.ComboBoxEx.MetroBorder.All
        Me.tbrMain_RuleSet.ComboBoxStyle = FW.Forms.Controls.ComboBoxEx.ComboBoxStyleFlag.DropDownList
        Me.tbrMain_RuleSet.HighlightStyle = FW.Forms.Controls.ComboBoxEx.HighlightStyleFlag.[Default]
        Me.tbrMain_RuleSet.Margin = New System.Windows.Forms.Padding(5, 1, 3, 2)
        Me.tbrMain_RuleSet.Name = "tbrMain_RuleSet"
        Me.tbrMain_RuleSet.SelectedItem = Nothing
        Me.tbrMain_RuleSet.Size = New System.Drawing.Size(58, 23)
        '
        'tbrMain_Separator1
        '
        Me.tbrMain_Separator1.Name = "tbrMain_Separator1"
        Me.tbrMain_Separator1.Size = New System.Drawing.Size(6, 26)
        '
        'tbrMain_AddRuleSet
        '
        Me.tbrMain_AddRuleSet.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbrMain_AddRuleSet.Image = My.Resources.Resources.magic_wand_add
        Me.tbrMain_AddRuleSet.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbrMain_AddRuleSet.Name = "tbrMain_AddRuleSet"
        Me.tbrMain_AddRuleSet.Size = New System.Drawing.Size(23, 23)
        Me.tbrMain_AddRuleSet.Text = "Add new RuleSet"
        Me.tbrMain_AddRuleSet.ToolTipText = "Adds a new, empty RuleSet [Key: Ctrl+N]"
        '
        'tbrMain_RemoveRuleSet
        '
        Me.tbrMain_RemoveRuleSet.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbrMain_RemoveRuleSet.Enabled = false
        Me.tbrMain_RemoveRuleSet.Image = My.Resources.Resources.magic_wand_delete
        Me.tbrMain_RemoveRuleSet.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbrMain_RemoveRuleSet.Name = "tbrMain_RemoveRuleSet"
        Me.tbrMain_RemoveRuleSet.Size = New System.Drawing.Size(23, 23)
        Me.tbrMain_RemoveRuleSet.Text = "ToolStripButton2"
        Me.tbrMain_RemoveRuleSet.ToolTipText = "Removes the selected RuleSet; this cannot be undone!"
        '
        'tbrMain_Run
        '
        Me.tbrMain_Run.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tbrMain_Run.ForeColor = System.Drawing.Color.Green
        Me.tbrMain_Run.Image = My.Resources.Resources.magic_wand_play
        Me.tbrMain_Run.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbrMain_Run.Name = "tbrMain_Run"
        Me.tbrMain_Run.Size = New System.Drawing.Size(48, 23)
        Me.tbrMain_Run.Text = "&Run"
        Me.tbrMain_Run.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.tbrMain_Run.ToolTipText = "Run the active RuleSet against all tweets within the main window's Tweets list [K" &
    "ey: F5]"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 26)
        '
        'tbrMain_Verify
        '
        Me.tbrMain_Verify.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tbrMain_Verify.Image = My.Resources.Resources.magic_wand_unknown
        Me.tbrMain_Verify.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbrMain_Verify.Name = "tbrMain_Verify"
        Me.tbrMain_Verify.Size = New System.Drawing.Size(56, 23)
        Me.tbrMain_Verify.Text = "&Verify"
        Me.tbrMain_Verify.ToolTipText = "Verify that the active RuleSet is valid [Key: F6]"
        '
        'tbrMain_StatusSeparator
        '
        Me.tbrMain_StatusSeparator.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tbrMain_StatusSeparator.Name = "tbrMain_StatusSeparator"
        Me.tbrMain_StatusSeparator.Size = New System.Drawing.Size(6, 26)
        Me.tbrMain_StatusSeparator.Visible = false
        '
        'tbrMain_Status
        '
        Me.tbrMain_Status.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tbrMain_Status.ForeColor = System.Drawing.Color.ForestGreen
        Me.tbrMain_Status.Image = My.Resources.Resources.check
        Me.tbrMain_Status.Name = "tbrMain_Status"
        Me.tbrMain_Status.Size = New System.Drawing.Size(95, 23)
        Me.tbrMain_Status.Text = "RuleSet is OK!"
        Me.tbrMain_Status.Visible = false
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 26)
        '
        'tbrMain_Menu
        '
        Me.tbrMain_Menu.AutoToolTip = false
        Me.tbrMain_Menu.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbrMain_Menu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tbrMain_Menu_Load, Me.tbrMain_Menu_Separator1, Me.tbrMain_Menu_Save, Me.tbrMain_Menu_SaveToClipboard})
        Me.tbrMain_Menu.Image = My.Resources.Resources.magic_wand_options
        Me.tbrMain_Menu.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbrMain_Menu.Name = "tbrMain_Menu"
        Me.tbrMain_Menu.Size = New System.Drawing.Size(29, 23)
        Me.tbrMain_Menu.Text = "Menu"
        '
        'tbrMain_Menu_Load
        '
        Me.tbrMain_Menu_Load.Name = "tbrMain_Menu_Load"
        Me.tbrMain_Menu_Load.Size = New System.Drawing.Size(243, 22)
        Me.tbrMain_Menu_Load.Text = "Load RuleSet from File..."
        '
        'tbrMain_Menu_Separator1
        '
        Me.tbrMain_Menu_Separator1.Name = "tbrMain_Menu_Separator1"
        Me.tbrMain_Menu_Separator1.Size = New System.Drawing.Size(240, 6)
        '
        'tbrMain_Menu_Save
        '
        Me.tbrMain_Menu_Save.Enabled = false
        Me.tbrMain_Menu_Save.Name = "tbrMain_Menu_Save"
        Me.tbrMain_Menu_Save.Size = New System.Drawing.Size(243, 22)
        Me.tbrMain_Menu_Save.Text = "Save RuleSet to File..."
        '
        'tbrMain_Menu_SaveToClipboard
        '
        Me.tbrMain_Menu_SaveToClipboard.Enabled = false
        Me.tbrMain_Menu_SaveToClipboard.Image = My.Resources.Resources.clipboard
        Me.tbrMain_Menu_SaveToClipboard.Name = "tbrMain_Menu_SaveToClipboard"
        Me.tbrMain_Menu_SaveToClipboard.ShortcutKeyDisplayString = "n/a"
        Me.tbrMain_Menu_SaveToClipboard.Size = New System.Drawing.Size(243, 22)
        Me.tbrMain_Menu_SaveToClipboard.Text = "Save RuleSet to Clipboard..."
        '
        'imlImages
        '
        Me.imlImages.ImageStream = CType(resources.GetObject("imlImages.ImageStream"),System.Windows.Forms.ImageListStreamer)
        Me.imlImages.TransparentColor = System.Drawing.Color.Transparent
        Me.imlImages.Images.SetKeyName(0, "blank")
        Me.imlImages.Images.SetKeyName(1, "ruleError")
        '
        'graFooter
        '
        Me.graFooter.BorderHighlight = System.Drawing.SystemColors.ControlDark
        Me.graFooter.BorderLowlight = System.Drawing.SystemColors.ControlLightLight
        Me.graFooter.Borders = FW.Forms.Common.Structures.Sides.Top
        Me.graFooter.Button1Text = "Close"
        Me.graFooter.Controls.Add(Me.labStatus_Value)
        Me.graFooter.Controls.Add(Me.labStatus_Header)
        Me.graFooter.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.graFooter.EndColor = System.Drawing.Color.White
        Me.graFooter.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.graFooter.Location = New System.Drawing.Point(0, 497)
        Me.graFooter.MiddleColor = System.Drawing.SystemColors.ScrollBar
        Me.graFooter.Name = "graFooter"
        Me.graFooter.Size = New System.Drawing.Size(702, 37)
        Me.graFooter.StartColor = System.Drawing.Color.FromArgb(CType(CType(230,Byte),Integer), CType(CType(230,Byte),Integer), CType(CType(230,Byte),Integer))
        Me.graFooter.TabIndex = 9
        Me.graFooter.TitleColor = System.Drawing.SystemColors.ControlText
        Me.graFooter.TitleFont = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Bold)
        '
        'labStatus_Value
        '
        Me.labStatus_Value.BackColor = System.Drawing.Color.Transparent
        Me.labStatus_Value.Location = New System.Drawing.Point(83, 12)
        Me.labStatus_Value.Name = "labStatus_Value"
        Me.labStatus_Value.Size = New System.Drawing.Size(521, 15)
        Me.labStatus_Value.TabIndex = 5
        Me.labStatus_Value.Text = "-"
        Me.labStatus_Value.Visible = false
        '
        'labStatus_Header
        '
        Me.labStatus_Header.AutoSize = true
        Me.labStatus_Header.BackColor = System.Drawing.Color.Transparent
        Me.labStatus_Header.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.labStatus_Header.Location = New System.Drawing.Point(10, 12)
        Me.labStatus_Header.Name = "labStatus_Header"
        Me.labStatus_Header.Size = New System.Drawing.Size(71, 15)
        Me.labStatus_Header.TabIndex = 4
        Me.labStatus_Header.Text = "Time to Run"
        Me.labStatus_Header.Visible = false
        '
        'SimpleGradientPanel1
        '
        Me.SimpleGradientPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.SimpleGradientPanel1.EndColor = System.Drawing.Color.FromArgb(CType(CType(249,Byte),Integer), CType(CType(249,Byte),Integer), CType(CType(249,Byte),Integer))
        Me.SimpleGradientPanel1.Location = New System.Drawing.Point(0, 26)
        Me.SimpleGradientPanel1.Name = "SimpleGradientPanel1"
        Me.SimpleGradientPanel1.Size = New System.Drawing.Size(702, 6)
        Me.SimpleGradientPanel1.StartColor = System.Drawing.Color.DarkGray
        Me.SimpleGradientPanel1.TabIndex = 1
        '
        'tabMain
        '
        Me.tabMain.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom)  _
            Or System.Windows.Forms.AnchorStyles.Left)  _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.tabMain.BackColor = System.Drawing.SystemColors.Control
        Me.tabMain.Controls.Add(Me.tabMain_Rules)
        Me.tabMain.Controls.Add(Me.tabMain_Information)
        Me.tabMain.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabMain.Location = New System.Drawing.Point(-1, 29)
        Me.tabMain.Name = "tabMain"
        Me.tabMain.PageIndex = 1
        Me.tabMain.Pages.AddRange(New FW.Forms.Controls.VerticalTabPage() {Me.tabMain_Information, Me.tabMain_Rules})
        Me.tabMain.Size = New System.Drawing.Size(705, 468)
        Me.tabMain.TabIndex = 8
        '
        'tabMain_Information
        '
        Me.tabMain_Information.Controls.Add(Me.txtInformation_Version)
        Me.tabMain_Information.Controls.Add(Me.PictureBox1)
        Me.tabMain_Information.Controls.Add(Me.panelInformation_StopsSeparatorMoving)
        Me.tabMain_Information.Controls.Add(Me.Label10)
        Me.tabMain_Information.Controls.Add(Me.Label8)
        Me.tabMain_Information.Controls.Add(Me.cboInformation_Icon)
        Me.tabMain_Information.Controls.Add(Me.txtInformation_LastRun)
        Me.tabMain_Information.Controls.Add(Me.labInformation_LastRun)
        Me.tabMain_Information.Controls.Add(Me.txtInformation_Guid)
        Me.tabMain_Information.Controls.Add(Me.labInformation_Guid)
        Me.tabMain_Information.Controls.Add(Me.txtInformation_Name)
        Me.tabMain_Information.Controls.Add(Me.txtInformation_Notes)
        Me.tabMain_Information.Controls.Add(Me.labInformation_Name)
        Me.tabMain_Information.Controls.Add(Me.labInformation_Notes)
        Me.tabMain_Information.Image = My.Resources.Resources.about
        Me.tabMain_Information.Location = New System.Drawing.Point(120, 9)
        Me.tabMain_Information.Name = "tabMain_Information"
        Me.tabMain_Information.Size = New System.Drawing.Size(576, 450)
        Me.tabMain_Information.TabIndex = 3
        Me.tabMain_Information.Text = "Information"
        '
        'txtInformation_Version
        '
        Me.txtInformation_Version.Location = New System.Drawing.Point(338, 15)
        Me.txtInformation_Version.Mask = "0.0.0.0"
        Me.txtInformation_Version.Name = "txtInformation_Version"
        Me.txtInformation_Version.Size = New System.Drawing.Size(59, 23)
        Me.txtInformation_Version.TabIndex = 18
        Me.txtInformation_Version.Text = "1000"
        Me.txtInformation_Version.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTipEx.SetToolTip(Me.txtInformation_Version, resources.GetString("txtInformation_Version.ToolTip"))
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.Image = My.Resources.Resources.sign_warning
        Me.PictureBox1.Location = New System.Drawing.Point(53, 400)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 16
        Me.PictureBox1.TabStop = false
        '
        'panelInformation_StopsSeparatorMoving
        '
        Me.panelInformation_StopsSeparatorMoving.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left)  _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.panelInformation_StopsSeparatorMoving.Controls.Add(Me.sepInformation_WhatIsTweetScore)
        Me.panelInformation_StopsSeparatorMoving.Location = New System.Drawing.Point(60, 231)
        Me.panelInformation_StopsSeparatorMoving.Name = "panelInformation_StopsSeparatorMoving"
        Me.panelInformation_StopsSeparatorMoving.Size = New System.Drawing.Size(492, 12)
        Me.panelInformation_StopsSeparatorMoving.TabIndex = 15
        '
        'sepInformation_WhatIsTweetScore
        '
        Me.sepInformation_WhatIsTweetScore.BackColor = System.Drawing.Color.Transparent
        Me.sepInformation_WhatIsTweetScore.DisabledForeColor = System.Drawing.SystemColors.GrayText
        Me.sepInformation_WhatIsTweetScore.ForeColor = System.Drawing.SystemColors.ControlText
        Me.sepInformation_WhatIsTweetScore.Location = New System.Drawing.Point(134, 4)
        Me.sepInformation_WhatIsTweetScore.Name = "sepInformation_WhatIsTweetScore"
        Me.sepInformation_WhatIsTweetScore.SeparatorStyle = FW.Forms.Controls.Separator.StyleFlag.Center Or FW.Forms.Controls.Separator.StyleFlag.CustomColor
        Me.sepInformation_WhatIsTweetScore.Size = New System.Drawing.Size(225, 7)
        Me.sepInformation_WhatIsTweetScore.TabIndex = 0
        '
        'Label10
        '
        Me.Label10.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
        Me.Label10.AutoSize = true
        Me.Label10.Font = New System.Drawing.Font("Segoe UI", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label10.Location = New System.Drawing.Point(56, 255)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(156, 21)
        Me.Label10.TabIndex = 14
        Me.Label10.Text = "What is Tweet Score?"
        '
        'Label8
        '
        Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
        Me.Label8.Location = New System.Drawing.Point(75, 281)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(486, 154)
        Me.Label8.TabIndex = 13
        Me.Label8.Text = resources.GetString("Label8.Text")
        '
        'cboInformation_Icon
        '
        Me.cboInformation_Icon.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.cboInformation_Icon.BackColor = System.Drawing.Color.White
        Me.cboInformation_Icon.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
        Me.cboInformation_Icon.DropDownBackEndColor = System.Drawing.SystemColors.Window
        Me.cboInformation_Icon.DropDownBackStartColor = System.Drawing.SystemColors.Window
        Me.cboInformation_Icon.DropDownHeight = 300
        Me.cboInformation_Icon.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboInformation_Icon.FormattingEnabled = true
        Me.cboInformation_Icon.HighlightOverrideColor = System.Drawing.Color.Empty
        Me.cboInformation_Icon.IntegralHeight = false
        Me.cboInformation_Icon.Location = New System.Drawing.Point(400, 14)
        Me.cboInformation_Icon.Name = "cboInformation_Icon"
        Me.cboInformation_Icon.Size = New System.Drawing.Size(161, 24)
        Me.cboInformation_Icon.TabIndex = 12
        Me.ToolTipEx.SetToolTip(Me.cboInformation_Icon, "Icon|The image to use to represent the Rule Set.")
        '
        'txtInformation_LastRun
        '
        Me.txtInformation_LastRun.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
        Me.txtInformation_LastRun.BackColor = System.Drawing.SystemColors.Control
        Me.txtInformation_LastRun.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtInformation_LastRun.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtInformation_LastRun.Location = New System.Drawing.Point(115, 165)
        Me.txtInformation_LastRun.Name = "txtInformation_LastRun"
        Me.txtInformation_LastRun.Size = New System.Drawing.Size(211, 16)
        Me.txtInformation_LastRun.TabIndex = 10
        Me.ToolTipEx.SetToolTip(Me.txtInformation_LastRun, "Last Run|The date and time of when the Rule Set was last run against your tweets.")
        '
        'labInformation_LastRun
        '
        Me.labInformation_LastRun.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
        Me.labInformation_LastRun.AutoSize = true
        Me.labInformation_LastRun.BackColor = System.Drawing.SystemColors.Control
        Me.labInformation_LastRun.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.labInformation_LastRun.Location = New System.Drawing.Point(60, 164)
        Me.labInformation_LastRun.Name = "labInformation_LastRun"
        Me.labInformation_LastRun.Size = New System.Drawing.Size(49, 15)
        Me.labInformation_LastRun.TabIndex = 9
        Me.labInformation_LastRun.Text = "Last run"
        Me.ToolTipEx.SetToolTip(Me.labInformation_LastRun, "Last Run|The date and time of when the Rule Set was last run against your tweets.")
        '
        'txtInformation_Guid
        '
        Me.txtInformation_Guid.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
        Me.txtInformation_Guid.BackColor = System.Drawing.SystemColors.Control
        Me.txtInformation_Guid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtInformation_Guid.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtInformation_Guid.Location = New System.Drawing.Point(115, 143)
        Me.txtInformation_Guid.Name = "txtInformation_Guid"
        Me.txtInformation_Guid.Size = New System.Drawing.Size(274, 16)
        Me.txtInformation_Guid.TabIndex = 8
        Me.ToolTipEx.SetToolTip(Me.txtInformation_Guid, "Guid|Uniquely identifies the RuleSet.")
        '
        'labInformation_Guid
        '
        Me.labInformation_Guid.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
        Me.labInformation_Guid.AutoSize = true
        Me.labInformation_Guid.BackColor = System.Drawing.SystemColors.Control
        Me.labInformation_Guid.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.labInformation_Guid.Location = New System.Drawing.Point(60, 142)
        Me.labInformation_Guid.Name = "labInformation_Guid"
        Me.labInformation_Guid.Size = New System.Drawing.Size(32, 15)
        Me.labInformation_Guid.TabIndex = 7
        Me.labInformation_Guid.Text = "Guid"
        Me.ToolTipEx.SetToolTip(Me.labInformation_Guid, "Guid|Uniquely identifies the RuleSet.")
        '
        'txtInformation_Name
        '
        Me.txtInformation_Name.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left)  _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.txtInformation_Name.Location = New System.Drawing.Point(60, 15)
        Me.txtInformation_Name.Name = "txtInformation_Name"
        Me.txtInformation_Name.Size = New System.Drawing.Size(275, 23)
        Me.txtInformation_Name.TabIndex = 3
        Me.ToolTipEx.SetToolTip(Me.txtInformation_Name, "&Name|The name to use to identify the Rule Set.")
        '
        'txtInformation_Notes
        '
        Me.txtInformation_Notes.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom)  _
            Or System.Windows.Forms.AnchorStyles.Left)  _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.txtInformation_Notes.Location = New System.Drawing.Point(60, 44)
        Me.txtInformation_Notes.Multiline = true
        Me.txtInformation_Notes.Name = "txtInformation_Notes"
        Me.txtInformation_Notes.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtInformation_Notes.Size = New System.Drawing.Size(501, 82)
        Me.txtInformation_Notes.TabIndex = 6
        Me.ToolTipEx.SetToolTip(Me.txtInformation_Notes, "No&tes|Any notes associated with the Rule Set.")
        '
        'labInformation_Name
        '
        Me.labInformation_Name.AutoSize = true
        Me.labInformation_Name.Location = New System.Drawing.Point(15, 18)
        Me.labInformation_Name.Name = "labInformation_Name"
        Me.labInformation_Name.Size = New System.Drawing.Size(39, 15)
        Me.labInformation_Name.TabIndex = 2
        Me.labInformation_Name.Text = "&Name"
        Me.ToolTipEx.SetToolTip(Me.labInformation_Name, "&Name|The name to use to identify the Rule Set.")
        '
        'labInformation_Notes
        '
        Me.labInformation_Notes.AutoSize = true
        Me.labInformation_Notes.Location = New System.Drawing.Point(15, 47)
        Me.labInformation_Notes.Name = "labInformation_Notes"
        Me.labInformation_Notes.Size = New System.Drawing.Size(38, 15)
        Me.labInformation_Notes.TabIndex = 5
        Me.labInformation_Notes.Text = "No&tes"
        Me.ToolTipEx.SetToolTip(Me.labInformation_Notes, "No&tes|Any notes associated with the Rule Set.")
        '
        'tabMain_Rules
        '
        Me.tabMain_Rules.Controls.Add(Me.panelRules_Field_StopsSeparatorMoving)
        Me.tabMain_Rules.Controls.Add(Me.cboRules_Field)
        Me.tabMain_Rules.Controls.Add(Me.picRules_NoRules)
        Me.tabMain_Rules.Controls.Add(Me.cmdRules_Rules_MoveToBottom)
        Me.tabMain_Rules.Controls.Add(Me.cmdRules_Rules_MoveDown)
        Me.tabMain_Rules.Controls.Add(Me.cmdRules_Rules_MoveUp)
        Me.tabMain_Rules.Controls.Add(Me.cmdRules_Rules_MoveToTop)
        Me.tabMain_Rules.Controls.Add(Me.cmdRules_Rules_Remove)
        Me.tabMain_Rules.Controls.Add(Me.cmdRules_Rules_Add)
        Me.tabMain_Rules.Controls.Add(Me.lvwRules_Rules)
        Me.tabMain_Rules.Controls.Add(Me.panelRules_Field_Text)
        Me.tabMain_Rules.Controls.Add(Me.panelRules_FieldNotImplemented)
        Me.tabMain_Rules.Controls.Add(Me.panelRules_Field_RetweetCount)
        Me.tabMain_Rules.Controls.Add(Me.panelRules_Field_LikeCount)
        Me.tabMain_Rules.Controls.Add(Me.panelRules_Field_CreatedDate)
        Me.tabMain_Rules.Image = My.Resources.Resources.magic_wand_options
        Me.tabMain_Rules.Location = New System.Drawing.Point(120, 9)
        Me.tabMain_Rules.Name = "tabMain_Rules"
        Me.tabMain_Rules.Size = New System.Drawing.Size(576, 450)
        Me.tabMain_Rules.TabIndex = 4
        Me.tabMain_Rules.Text = "Rules"
        '
        'panelRules_Field_StopsSeparatorMoving
        '
        Me.panelRules_Field_StopsSeparatorMoving.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.panelRules_Field_StopsSeparatorMoving.Controls.Add(Me.Label3)
        Me.panelRules_Field_StopsSeparatorMoving.Controls.Add(Me.numRules_UnmatchScore)
        Me.panelRules_Field_StopsSeparatorMoving.Controls.Add(Me.numRules_MatchScore)
        Me.panelRules_Field_StopsSeparatorMoving.Location = New System.Drawing.Point(201, 249)
        Me.panelRules_Field_StopsSeparatorMoving.Name = "panelRules_Field_StopsSeparatorMoving"
        Me.panelRules_Field_StopsSeparatorMoving.Size = New System.Drawing.Size(373, 24)
        Me.panelRules_Field_StopsSeparatorMoving.TabIndex = 15
        '
        'Label3
        '
        Me.Label3.AutoSize = true
        Me.Label3.Location = New System.Drawing.Point(48, 3)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(122, 15)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "&Matched, Unmatched"
        Me.ToolTipEx.SetToolTip(Me.Label3, "Matched and Unmatched Scoring|Hover over the two numerical controls to the right " &
                "for further information.")
        '
        'numRules_UnmatchScore
        '
        Me.numRules_UnmatchScore.Location = New System.Drawing.Point(265, 1)
        Me.numRules_UnmatchScore.Maximum = New Decimal(New Integer() {1024, 0, 0, 0})
        Me.numRules_UnmatchScore.Minimum = New Decimal(New Integer() {1024, 0, 0, -2147483648})
        Me.numRules_UnmatchScore.Name = "numRules_UnmatchScore"
        Me.numRules_UnmatchScore.Size = New System.Drawing.Size(78, 23)
        Me.numRules_UnmatchScore.TabIndex = 6
        Me.ToolTipEx.SetToolTip(Me.numRules_UnmatchScore, resources.GetString("numRules_UnmatchScore.ToolTip"))
        '
        'numRules_MatchScore
        '
        Me.numRules_MatchScore.Location = New System.Drawing.Point(173, 1)
        Me.numRules_MatchScore.Maximum = New Decimal(New Integer() {1024, 0, 0, 0})
        Me.numRules_MatchScore.Minimum = New Decimal(New Integer() {1024, 0, 0, -2147483648})
        Me.numRules_MatchScore.Name = "numRules_MatchScore"
        Me.numRules_MatchScore.Size = New System.Drawing.Size(89, 23)
        Me.numRules_MatchScore.TabIndex = 5
        Me.ToolTipEx.SetToolTip(Me.numRules_MatchScore, resources.GetString("numRules_MatchScore.ToolTip"))
        '
        'cboRules_Field
        '
        Me.cboRules_Field.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
        Me.cboRules_Field.BackColor = System.Drawing.Color.White
        Me.cboRules_Field.ComboBoxStyle = FW.Forms.Controls.ComboBoxEx.ComboBoxStyleFlag.DropDownList
        Me.cboRules_Field.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
        Me.cboRules_Field.DropDownBackEndColor = System.Drawing.SystemColors.Window
        Me.cboRules_Field.DropDownBackStartColor = System.Drawing.SystemColors.Window
        Me.cboRules_Field.DropDownHeight = 300
        Me.cboRules_Field.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRules_Field.FormattingEnabled = true
        Me.cboRules_Field.HighlightOverrideColor = System.Drawing.Color.Empty
        Me.cboRules_Field.HighlightStyle = FW.Forms.Controls.ComboBoxEx.HighlightStyleFlag.[Default]
        Me.cboRules_Field.IntegralHeight = false
        Me.cboRules_Field.Location = New System.Drawing.Point(5, 249)
        Me.cboRules_Field.Name = "cboRules_Field"
        Me.cboRules_Field.Size = New System.Drawing.Size(194, 24)
        Me.cboRules_Field.TabIndex = 3
        Me.ToolTipEx.SetToolTip(Me.cboRules_Field, "Field|The field that should be checked; other fields are ignored and only the sele" &
                "cted one is used for this Rule.")
        '
        'picRules_NoRules
        '
        Me.picRules_NoRules.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.picRules_NoRules.BackColor = System.Drawing.SystemColors.Window
        Me.picRules_NoRules.Image = My.Resources.Resources.arrow_right_green
        Me.picRules_NoRules.Location = New System.Drawing.Point(507, 190)
        Me.picRules_NoRules.Name = "picRules_NoRules"
        Me.picRules_NoRules.Size = New System.Drawing.Size(32, 32)
        Me.picRules_NoRules.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picRules_NoRules.TabIndex = 14
        Me.picRules_NoRules.TabStop = false
        Me.ToolTipEx.SetToolTip(Me.picRules_NoRules, "Add New Rule|Add a new Rule to begin.")
        Me.picRules_NoRules.Visible = false
        '
        'cmdRules_Rules_MoveToBottom
        '
        Me.cmdRules_Rules_MoveToBottom.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.cmdRules_Rules_MoveToBottom.Enabled = false
        Me.cmdRules_Rules_MoveToBottom.Image = My.Resources.Resources.navigate_down2
        Me.cmdRules_Rules_MoveToBottom.Location = New System.Drawing.Point(546, 85)
        Me.cmdRules_Rules_MoveToBottom.Name = "cmdRules_Rules_MoveToBottom"
        Me.cmdRules_Rules_MoveToBottom.Size = New System.Drawing.Size(26, 26)
        Me.cmdRules_Rules_MoveToBottom.TabIndex = 13
        Me.cmdRules_Rules_MoveToBottom.UseVisualStyleBackColor = true
        '
        'cmdRules_Rules_MoveDown
        '
        Me.cmdRules_Rules_MoveDown.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.cmdRules_Rules_MoveDown.Enabled = false
        Me.cmdRules_Rules_MoveDown.Image = My.Resources.Resources.navigate_down
        Me.cmdRules_Rules_MoveDown.Location = New System.Drawing.Point(546, 58)
        Me.cmdRules_Rules_MoveDown.Name = "cmdRules_Rules_MoveDown"
        Me.cmdRules_Rules_MoveDown.Size = New System.Drawing.Size(26, 26)
        Me.cmdRules_Rules_MoveDown.TabIndex = 12
        Me.cmdRules_Rules_MoveDown.UseVisualStyleBackColor = true
        '
        'cmdRules_Rules_MoveUp
        '
        Me.cmdRules_Rules_MoveUp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.cmdRules_Rules_MoveUp.Enabled = false
        Me.cmdRules_Rules_MoveUp.Image = My.Resources.Resources.navigate_up
        Me.cmdRules_Rules_MoveUp.Location = New System.Drawing.Point(546, 31)
        Me.cmdRules_Rules_MoveUp.Name = "cmdRules_Rules_MoveUp"
        Me.cmdRules_Rules_MoveUp.Size = New System.Drawing.Size(26, 26)
        Me.cmdRules_Rules_MoveUp.TabIndex = 11
        Me.ToolTipEx.SetToolTip(Me.cmdRules_Rules_MoveUp, "Move Rule Up|Move the selected Rule up one placement within the list, taking prior" &
                "ity over all others below it.")
        Me.cmdRules_Rules_MoveUp.UseVisualStyleBackColor = true
        '
        'cmdRules_Rules_MoveToTop
        '
        Me.cmdRules_Rules_MoveToTop.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.cmdRules_Rules_MoveToTop.Enabled = false
        Me.cmdRules_Rules_MoveToTop.Image = My.Resources.Resources.navigate_up2
        Me.cmdRules_Rules_MoveToTop.Location = New System.Drawing.Point(546, 4)
        Me.cmdRules_Rules_MoveToTop.Name = "cmdRules_Rules_MoveToTop"
        Me.cmdRules_Rules_MoveToTop.Size = New System.Drawing.Size(26, 26)
        Me.cmdRules_Rules_MoveToTop.TabIndex = 10
        Me.ToolTipEx.SetToolTip(Me.cmdRules_Rules_MoveToTop, "Move Rule to the Top|Move the selected Rule to the very top of the list, taking pr" &
                "iority over all other Rules.")
        Me.cmdRules_Rules_MoveToTop.UseVisualStyleBackColor = true
        '
        'cmdRules_Rules_Remove
        '
        Me.cmdRules_Rules_Remove.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.cmdRules_Rules_Remove.Enabled = false
        Me.cmdRules_Rules_Remove.Image = My.Resources.Resources.delete
        Me.cmdRules_Rules_Remove.Location = New System.Drawing.Point(546, 220)
        Me.cmdRules_Rules_Remove.Name = "cmdRules_Rules_Remove"
        Me.cmdRules_Rules_Remove.Size = New System.Drawing.Size(26, 26)
        Me.cmdRules_Rules_Remove.TabIndex = 9
        Me.ToolTipEx.SetToolTip(Me.cmdRules_Rules_Remove, "Remove Selected Rule|Removes the selected rule from the active rule set")
        Me.cmdRules_Rules_Remove.UseVisualStyleBackColor = true
        '
        'cmdRules_Rules_Add
        '
        Me.cmdRules_Rules_Add.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.cmdRules_Rules_Add.Image = My.Resources.Resources.add
        Me.cmdRules_Rules_Add.Location = New System.Drawing.Point(546, 193)
        Me.cmdRules_Rules_Add.Name = "cmdRules_Rules_Add"
        Me.cmdRules_Rules_Add.Size = New System.Drawing.Size(26, 26)
        Me.cmdRules_Rules_Add.TabIndex = 8
        Me.ToolTipEx.SetToolTip(Me.cmdRules_Rules_Add, "Add New Rule|Adds a new rule to the bottom of the active rule set.")
        Me.cmdRules_Rules_Add.UseVisualStyleBackColor = true
        '
        'lvwRules_Rules
        '
        Me.lvwRules_Rules.AlternateLineColor = System.Drawing.Color.Empty
        Me.lvwRules_Rules.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom)  _
            Or System.Windows.Forms.AnchorStyles.Left)  _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.lvwRules_Rules.CheckBoxes = true
        Me.lvwRules_Rules.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.lvwRules_Regex, Me.lvwRules_MatchScore, Me.lvwRules_UnmatchScore})
        Me.lvwRules_Rules.FullRowSelect = true
        Me.lvwRules_Rules.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvwRules_Rules.HideSelection = false
        Me.lvwRules_Rules.InsertionMarkColor = System.Drawing.SystemColors.HotTrack
        Me.lvwRules_Rules.Location = New System.Drawing.Point(5, 5)
        Me.lvwRules_Rules.MultiSelect = false
        Me.lvwRules_Rules.Name = "lvwRules_Rules"
        Me.lvwRules_Rules.Size = New System.Drawing.Size(539, 240)
        Me.lvwRules_Rules.SmallImageList = Me.imlImages
        Me.lvwRules_Rules.TabIndex = 4
        Me.lvwRules_Rules.UseCompatibleStateImageBehavior = false
        Me.lvwRules_Rules.View = System.Windows.Forms.View.Details
        '
        'lvwRules_Regex
        '
        Me.lvwRules_Regex.Text = "Regex"
        Me.lvwRules_Regex.Width = 236
        '
        'lvwRules_MatchScore
        '
        Me.lvwRules_MatchScore.Text = "Match Score"
        Me.lvwRules_MatchScore.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.lvwRules_MatchScore.Width = 90
        '
        'lvwRules_UnmatchScore
        '
        Me.lvwRules_UnmatchScore.Text = "Unmatched Score"
        Me.lvwRules_UnmatchScore.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.lvwRules_UnmatchScore.Width = 120
        '
        'panelRules_Field_Text
        '
        Me.panelRules_Field_Text.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left)  _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.panelRules_Field_Text.Controls.Add(Me.Separator2)
        Me.panelRules_Field_Text.Controls.Add(Me.Label1)
        Me.panelRules_Field_Text.Controls.Add(Me.lnkRules_Properties_Regex_Tester)
        Me.panelRules_Field_Text.Controls.Add(Me.chkRules_Properties_Regex_MatchOnce)
        Me.panelRules_Field_Text.Controls.Add(Me.txtRules_Properties_Regex)
        Me.panelRules_Field_Text.Controls.Add(Me.labRules_Properties_Regex)
        Me.panelRules_Field_Text.Enabled = false
        Me.panelRules_Field_Text.Location = New System.Drawing.Point(2, 278)
        Me.panelRules_Field_Text.Name = "panelRules_Field_Text"
        Me.panelRules_Field_Text.Size = New System.Drawing.Size(572, 170)
        Me.panelRules_Field_Text.TabIndex = 7
        '
        'Separator2
        '
        Me.Separator2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left)  _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.Separator2.BackColor = System.Drawing.Color.Transparent
        Me.Separator2.DisabledForeColor = System.Drawing.SystemColors.GrayText
        Me.Separator2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Separator2.Location = New System.Drawing.Point(3, 3)
        Me.Separator2.Name = "Separator2"
        Me.Separator2.SeparatorCustomColor = System.Drawing.SystemColors.ScrollBar
        Me.Separator2.SeparatorStyle = FW.Forms.Controls.Separator.StyleFlag.Center
        Me.Separator2.Size = New System.Drawing.Size(539, 3)
        Me.Separator2.TabIndex = 9
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left)  _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label1.Location = New System.Drawing.Point(144, 112)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(415, 47)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = resources.GetString("Label1.Text")
        '
        'lnkRules_Properties_Regex_Tester
        '
        Me.lnkRules_Properties_Regex_Tester.AutoSize = true
        Me.lnkRules_Properties_Regex_Tester.Location = New System.Drawing.Point(50, 33)
        Me.lnkRules_Properties_Regex_Tester.Name = "lnkRules_Properties_Regex_Tester"
        Me.lnkRules_Properties_Regex_Tester.Size = New System.Drawing.Size(72, 15)
        Me.lnkRules_Properties_Regex_Tester.TabIndex = 5
        Me.lnkRules_Properties_Regex_Tester.TabStop = true
        Me.lnkRules_Properties_Regex_Tester.Text = "&online tester"
        Me.ToolTipEx.SetToolTip(Me.lnkRules_Properties_Regex_Tester, resources.GetString("lnkRules_Properties_Regex_Tester.ToolTip"))
        '
        'chkRules_Properties_Regex_MatchOnce
        '
        Me.chkRules_Properties_Regex_MatchOnce.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
        Me.chkRules_Properties_Regex_MatchOnce.AutoSize = true
        Me.chkRules_Properties_Regex_MatchOnce.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkRules_Properties_Regex_MatchOnce.Location = New System.Drawing.Point(128, 92)
        Me.chkRules_Properties_Regex_MatchOnce.Name = "chkRules_Properties_Regex_MatchOnce"
        Me.chkRules_Properties_Regex_MatchOnce.Size = New System.Drawing.Size(95, 20)
        Me.chkRules_Properties_Regex_MatchOnce.TabIndex = 4
        Me.chkRules_Properties_Regex_MatchOnce.Text = "Match once"
        Me.chkRules_Properties_Regex_MatchOnce.UseVisualStyleBackColor = true
        '
        'txtRules_Properties_Regex
        '
        Me.txtRules_Properties_Regex.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom)  _
            Or System.Windows.Forms.AnchorStyles.Left)  _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.txtRules_Properties_Regex.Location = New System.Drawing.Point(128, 12)
        Me.txtRules_Properties_Regex.Multiline = true
        Me.txtRules_Properties_Regex.Name = "txtRules_Properties_Regex"
        Me.txtRules_Properties_Regex.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtRules_Properties_Regex.Size = New System.Drawing.Size(414, 76)
        Me.txtRules_Properties_Regex.TabIndex = 1
        '
        'labRules_Properties_Regex
        '
        Me.labRules_Properties_Regex.AutoSize = true
        Me.labRules_Properties_Regex.Location = New System.Drawing.Point(16, 15)
        Me.labRules_Properties_Regex.Name = "labRules_Properties_Regex"
        Me.labRules_Properties_Regex.Size = New System.Drawing.Size(106, 15)
        Me.labRules_Properties_Regex.TabIndex = 0
        Me.labRules_Properties_Regex.Text = "&Regular Expression"
        '
        'panelRules_FieldNotImplemented
        '
        Me.panelRules_FieldNotImplemented.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left)  _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.panelRules_FieldNotImplemented.Controls.Add(Me.Separator5)
        Me.panelRules_FieldNotImplemented.Controls.Add(Me.Label9)
        Me.panelRules_FieldNotImplemented.Location = New System.Drawing.Point(2, 278)
        Me.panelRules_FieldNotImplemented.Name = "panelRules_FieldNotImplemented"
        Me.panelRules_FieldNotImplemented.Size = New System.Drawing.Size(572, 170)
        Me.panelRules_FieldNotImplemented.TabIndex = 19
        '
        'Separator5
        '
        Me.Separator5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left)  _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.Separator5.BackColor = System.Drawing.Color.Transparent
        Me.Separator5.DisabledForeColor = System.Drawing.SystemColors.GrayText
        Me.Separator5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Separator5.Location = New System.Drawing.Point(3, 3)
        Me.Separator5.Name = "Separator5"
        Me.Separator5.SeparatorCustomColor = System.Drawing.SystemColors.ScrollBar
        Me.Separator5.SeparatorStyle = FW.Forms.Controls.Separator.StyleFlag.Center
        Me.Separator5.Size = New System.Drawing.Size(539, 3)
        Me.Separator5.TabIndex = 9
        '
        'Label9
        '
        Me.Label9.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.Label9.Location = New System.Drawing.Point(16, 15)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(543, 33)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "Comparing against the selected Field will be implemented in a future update to Tw" & _
    "itter Delitter."
        '
        'panelRules_Field_RetweetCount
        '
        Me.panelRules_Field_RetweetCount.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left)  _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.panelRules_Field_RetweetCount.Controls.Add(Me.Label6)
        Me.panelRules_Field_RetweetCount.Controls.Add(Me.numRules_Field_RetweetCount_Total)
        Me.panelRules_Field_RetweetCount.Controls.Add(Me.cboRules_Field_RetweetCount_Operator)
        Me.panelRules_Field_RetweetCount.Controls.Add(Me.Separator4)
        Me.panelRules_Field_RetweetCount.Controls.Add(Me.Label7)
        Me.panelRules_Field_RetweetCount.Enabled = false
        Me.panelRules_Field_RetweetCount.Location = New System.Drawing.Point(2, 278)
        Me.panelRules_Field_RetweetCount.Name = "panelRules_Field_RetweetCount"
        Me.panelRules_Field_RetweetCount.Size = New System.Drawing.Size(572, 170)
        Me.panelRules_Field_RetweetCount.TabIndex = 18
        '
        'Label6
        '
        Me.Label6.AutoSize = true
        Me.Label6.Location = New System.Drawing.Point(330, 15)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(128, 15)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "retweets by other users"
        '
        'numRules_Field_RetweetCount_Total
        '
        Me.numRules_Field_RetweetCount_Total.Location = New System.Drawing.Point(235, 12)
        Me.numRules_Field_RetweetCount_Total.Maximum = New Decimal(New Integer() {1024, 0, 0, 0})
        Me.numRules_Field_RetweetCount_Total.Minimum = New Decimal(New Integer() {1024, 0, 0, -2147483648})
        Me.numRules_Field_RetweetCount_Total.Name = "numRules_Field_RetweetCount_Total"
        Me.numRules_Field_RetweetCount_Total.Size = New System.Drawing.Size(89, 23)
        Me.numRules_Field_RetweetCount_Total.TabIndex = 11
        Me.numRules_Field_RetweetCount_Total.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTipEx.SetToolTip(Me.numRules_Field_RetweetCount_Total, resources.GetString("numRules_Field_RetweetCount_Total.ToolTip"))
        '
        'cboRules_Field_RetweetCount_Operator
        '
        Me.cboRules_Field_RetweetCount_Operator.BackColor = System.Drawing.Color.White
        Me.cboRules_Field_RetweetCount_Operator.ComboBoxStyle = FW.Forms.Controls.ComboBoxEx.ComboBoxStyleFlag.DropDownList
        Me.cboRules_Field_RetweetCount_Operator.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
        Me.cboRules_Field_RetweetCount_Operator.DropDownBackEndColor = System.Drawing.SystemColors.Window
        Me.cboRules_Field_RetweetCount_Operator.DropDownBackStartColor = System.Drawing.SystemColors.Window
        Me.cboRules_Field_RetweetCount_Operator.DropDownHeight = 300
        Me.cboRules_Field_RetweetCount_Operator.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRules_Field_RetweetCount_Operator.FormattingEnabled = true
        Me.cboRules_Field_RetweetCount_Operator.HighlightOverrideColor = System.Drawing.Color.Empty
        Me.cboRules_Field_RetweetCount_Operator.HighlightStyle = FW.Forms.Controls.ComboBoxEx.HighlightStyleFlag.[Default]
        Me.cboRules_Field_RetweetCount_Operator.IntegralHeight = false
        Me.cboRules_Field_RetweetCount_Operator.Location = New System.Drawing.Point(112, 12)
        Me.cboRules_Field_RetweetCount_Operator.Name = "cboRules_Field_RetweetCount_Operator"
        Me.cboRules_Field_RetweetCount_Operator.Size = New System.Drawing.Size(117, 24)
        Me.cboRules_Field_RetweetCount_Operator.TabIndex = 10
        '
        'Separator4
        '
        Me.Separator4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left)  _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.Separator4.BackColor = System.Drawing.Color.Transparent
        Me.Separator4.DisabledForeColor = System.Drawing.SystemColors.GrayText
        Me.Separator4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Separator4.Location = New System.Drawing.Point(3, 3)
        Me.Separator4.Name = "Separator4"
        Me.Separator4.SeparatorCustomColor = System.Drawing.SystemColors.ScrollBar
        Me.Separator4.SeparatorStyle = FW.Forms.Controls.Separator.StyleFlag.Center
        Me.Separator4.Size = New System.Drawing.Size(539, 3)
        Me.Separator4.TabIndex = 9
        '
        'Label7
        '
        Me.Label7.AutoSize = true
        Me.Label7.Location = New System.Drawing.Point(16, 15)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(85, 15)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Retweet Count"
        '
        'panelRules_Field_LikeCount
        '
        Me.panelRules_Field_LikeCount.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left)  _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.panelRules_Field_LikeCount.Controls.Add(Me.Label4)
        Me.panelRules_Field_LikeCount.Controls.Add(Me.numRules_Field_LikeCount_Total)
        Me.panelRules_Field_LikeCount.Controls.Add(Me.cboRules_Field_LikeCount_Operator)
        Me.panelRules_Field_LikeCount.Controls.Add(Me.Separator3)
        Me.panelRules_Field_LikeCount.Controls.Add(Me.Label5)
        Me.panelRules_Field_LikeCount.Enabled = false
        Me.panelRules_Field_LikeCount.Location = New System.Drawing.Point(2, 278)
        Me.panelRules_Field_LikeCount.Name = "panelRules_Field_LikeCount"
        Me.panelRules_Field_LikeCount.Size = New System.Drawing.Size(572, 170)
        Me.panelRules_Field_LikeCount.TabIndex = 17
        '
        'Label4
        '
        Me.Label4.AutoSize = true
        Me.Label4.Location = New System.Drawing.Point(330, 15)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(120, 15)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "likes from other users"
        '
        'numRules_Field_LikeCount_Total
        '
        Me.numRules_Field_LikeCount_Total.Location = New System.Drawing.Point(235, 12)
        Me.numRules_Field_LikeCount_Total.Maximum = New Decimal(New Integer() {1024, 0, 0, 0})
        Me.numRules_Field_LikeCount_Total.Minimum = New Decimal(New Integer() {1024, 0, 0, -2147483648})
        Me.numRules_Field_LikeCount_Total.Name = "numRules_Field_LikeCount_Total"
        Me.numRules_Field_LikeCount_Total.Size = New System.Drawing.Size(89, 23)
        Me.numRules_Field_LikeCount_Total.TabIndex = 11
        Me.numRules_Field_LikeCount_Total.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTipEx.SetToolTip(Me.numRules_Field_LikeCount_Total, resources.GetString("numRules_Field_LikeCount_Total.ToolTip"))
        '
        'cboRules_Field_LikeCount_Operator
        '
        Me.cboRules_Field_LikeCount_Operator.BackColor = System.Drawing.Color.White
        Me.cboRules_Field_LikeCount_Operator.ComboBoxStyle = FW.Forms.Controls.ComboBoxEx.ComboBoxStyleFlag.DropDownList
        Me.cboRules_Field_LikeCount_Operator.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
        Me.cboRules_Field_LikeCount_Operator.DropDownBackEndColor = System.Drawing.SystemColors.Window
        Me.cboRules_Field_LikeCount_Operator.DropDownBackStartColor = System.Drawing.SystemColors.Window
        Me.cboRules_Field_LikeCount_Operator.DropDownHeight = 300
        Me.cboRules_Field_LikeCount_Operator.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRules_Field_LikeCount_Operator.FormattingEnabled = true
        Me.cboRules_Field_LikeCount_Operator.HighlightOverrideColor = System.Drawing.Color.Empty
        Me.cboRules_Field_LikeCount_Operator.HighlightStyle = FW.Forms.Controls.ComboBoxEx.HighlightStyleFlag.[Default]
        Me.cboRules_Field_LikeCount_Operator.IntegralHeight = false
        Me.cboRules_Field_LikeCount_Operator.Location = New System.Drawing.Point(112, 12)
        Me.cboRules_Field_LikeCount_Operator.Name = "cboRules_Field_LikeCount_Operator"
        Me.cboRules_Field_LikeCount_Operator.Size = New System.Drawing.Size(117, 24)
        Me.cboRules_Field_LikeCount_Operator.TabIndex = 10
        '
        'Separator3
        '
        Me.Separator3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left)  _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.Separator3.BackColor = System.Drawing.Color.Transparent
        Me.Separator3.DisabledForeColor = System.Drawing.SystemColors.GrayText
        Me.Separator3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Separator3.Location = New System.Drawing.Point(3, 3)
        Me.Separator3.Name = "Separator3"
        Me.Separator3.SeparatorCustomColor = System.Drawing.SystemColors.ScrollBar
        Me.Separator3.SeparatorStyle = FW.Forms.Controls.Separator.StyleFlag.Center
        Me.Separator3.Size = New System.Drawing.Size(539, 3)
        Me.Separator3.TabIndex = 9
        '
        'Label5
        '
        Me.Label5.AutoSize = true
        Me.Label5.Location = New System.Drawing.Point(16, 15)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(64, 15)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Like Count"
        '
        'panelRules_Field_CreatedDate
        '
        Me.panelRules_Field_CreatedDate.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left)  _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.panelRules_Field_CreatedDate.Controls.Add(Me.Separator1)
        Me.panelRules_Field_CreatedDate.Controls.Add(Me.Label2)
        Me.panelRules_Field_CreatedDate.Controls.Add(Me.cboRules_Field_CreatedDate_Operator)
        Me.panelRules_Field_CreatedDate.Controls.Add(Me.dtpRules_Field_CreatedDate)
        Me.panelRules_Field_CreatedDate.Controls.Add(Me.labdfssdfsdfsdfCreatedDate)
        Me.panelRules_Field_CreatedDate.Enabled = false
        Me.panelRules_Field_CreatedDate.Location = New System.Drawing.Point(2, 278)
        Me.panelRules_Field_CreatedDate.Name = "panelRules_Field_CreatedDate"
        Me.panelRules_Field_CreatedDate.Size = New System.Drawing.Size(572, 170)
        Me.panelRules_Field_CreatedDate.TabIndex = 16
        '
        'Separator1
        '
        Me.Separator1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left)  _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.Separator1.BackColor = System.Drawing.Color.Transparent
        Me.Separator1.DisabledForeColor = System.Drawing.SystemColors.GrayText
        Me.Separator1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Separator1.Location = New System.Drawing.Point(3, 3)
        Me.Separator1.Name = "Separator1"
        Me.Separator1.SeparatorCustomColor = System.Drawing.SystemColors.ScrollBar
        Me.Separator1.SeparatorStyle = FW.Forms.Controls.Separator.StyleFlag.Center
        Me.Separator1.Size = New System.Drawing.Size(539, 3)
        Me.Separator1.TabIndex = 8
        '
        'Label2
        '
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label2.Location = New System.Drawing.Point(231, 41)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(256, 18)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "That date of the tweet that should be checked."
        '
        'cboRules_Field_CreatedDate_Operator
        '
        Me.cboRules_Field_CreatedDate_Operator.BackColor = System.Drawing.Color.White
        Me.cboRules_Field_CreatedDate_Operator.ComboBoxStyle = FW.Forms.Controls.ComboBoxEx.ComboBoxStyleFlag.DropDownList
        Me.cboRules_Field_CreatedDate_Operator.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
        Me.cboRules_Field_CreatedDate_Operator.DropDownBackEndColor = System.Drawing.SystemColors.Window
        Me.cboRules_Field_CreatedDate_Operator.DropDownBackStartColor = System.Drawing.SystemColors.Window
        Me.cboRules_Field_CreatedDate_Operator.DropDownHeight = 300
        Me.cboRules_Field_CreatedDate_Operator.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRules_Field_CreatedDate_Operator.FormattingEnabled = true
        Me.cboRules_Field_CreatedDate_Operator.HighlightOverrideColor = System.Drawing.Color.Empty
        Me.cboRules_Field_CreatedDate_Operator.HighlightStyle = FW.Forms.Controls.ComboBoxEx.HighlightStyleFlag.[Default]
        Me.cboRules_Field_CreatedDate_Operator.IntegralHeight = false
        Me.cboRules_Field_CreatedDate_Operator.Location = New System.Drawing.Point(112, 12)
        Me.cboRules_Field_CreatedDate_Operator.Name = "cboRules_Field_CreatedDate_Operator"
        Me.cboRules_Field_CreatedDate_Operator.Size = New System.Drawing.Size(117, 24)
        Me.cboRules_Field_CreatedDate_Operator.TabIndex = 2
        '
        'dtpRules_Field_CreatedDate
        '
        Me.dtpRules_Field_CreatedDate.CustomFormat = "MMMM dd, yyyy - hh:mm:ss tt"
        Me.dtpRules_Field_CreatedDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpRules_Field_CreatedDate.Location = New System.Drawing.Point(233, 13)
        Me.dtpRules_Field_CreatedDate.MinDate = New Date(2006, 1, 1, 0, 0, 0, 0)
        Me.dtpRules_Field_CreatedDate.Name = "dtpRules_Field_CreatedDate"
        Me.dtpRules_Field_CreatedDate.Size = New System.Drawing.Size(309, 23)
        Me.dtpRules_Field_CreatedDate.TabIndex = 1
        '
        'labdfssdfsdfsdfCreatedDate
        '
        Me.labdfssdfsdfsdfCreatedDate.AutoSize = true
        Me.labdfssdfsdfsdfCreatedDate.Location = New System.Drawing.Point(16, 15)
        Me.labdfssdfsdfsdfCreatedDate.Name = "labdfssdfsdfsdfCreatedDate"
        Me.labdfssdfsdfsdfCreatedDate.Size = New System.Drawing.Size(75, 15)
        Me.labdfssdfsdfsdfCreatedDate.TabIndex = 0
        Me.labdfssdfsdfsdfCreatedDate.Text = "Created Date"
        '
        'ToolTipEx
        '
        Me.ToolTipEx.AutoPopDelay = 32766
        Me.ToolTipEx.FieldSeparator = New Char() {Global.Microsoft.VisualBasic.ChrW(124)}
        Me.ToolTipEx.InitialDelay = 500
        Me.ToolTipEx.OwnerDraw = true
        Me.ToolTipEx.ReshowDelay = 100
        Me.ToolTipEx.SubtitleColor = System.Drawing.SystemColors.HotTrack
        '
        'dlgOpen
        '
        Me.dlgOpen.Multiselect = true
        '
        'TweetScoreEditor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7!, 15!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(702, 534)
        Me.Controls.Add(Me.graFooter)
        Me.Controls.Add(Me.SimpleGradientPanel1)
        Me.Controls.Add(Me.tbrMain)
        Me.Controls.Add(Me.tabMain)
        Me.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HelpButton = true
        Me.KeyPreview = true
        Me.MaximizeBox = false
        Me.MinimizeBox = false
        Me.Name = "TweetScoreEditor"
        Me.ShowIcon = false
        Me.ShowInTaskbar = false
        Me.Text = "Tweet Score : Editor"
        Me.tbrMain.ResumeLayout(false)
        Me.tbrMain.PerformLayout
        Me.graFooter.ResumeLayout(false)
        Me.graFooter.PerformLayout
        Me.tabMain.ResumeLayout(false)
        Me.tabMain_Information.ResumeLayout(false)
        Me.tabMain_Information.PerformLayout
        CType(Me.PictureBox1,System.ComponentModel.ISupportInitialize).EndInit
        Me.panelInformation_StopsSeparatorMoving.ResumeLayout(false)
        Me.tabMain_Rules.ResumeLayout(false)
        Me.tabMain_Rules.PerformLayout
        Me.panelRules_Field_StopsSeparatorMoving.ResumeLayout(false)
        Me.panelRules_Field_StopsSeparatorMoving.PerformLayout
        CType(Me.numRules_UnmatchScore,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.numRules_MatchScore,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.picRules_NoRules,System.ComponentModel.ISupportInitialize).EndInit
        Me.panelRules_Field_Text.ResumeLayout(false)
        Me.panelRules_Field_Text.PerformLayout
        Me.panelRules_FieldNotImplemented.ResumeLayout(false)
        Me.panelRules_Field_RetweetCount.ResumeLayout(false)
        Me.panelRules_Field_RetweetCount.PerformLayout
        CType(Me.numRules_Field_RetweetCount_Total,System.ComponentModel.ISupportInitialize).EndInit
        Me.panelRules_Field_LikeCount.ResumeLayout(false)
        Me.panelRules_Field_LikeCount.PerformLayout
        CType(Me.numRules_Field_LikeCount_Total,System.ComponentModel.ISupportInitialize).EndInit
        Me.panelRules_Field_CreatedDate.ResumeLayout(false)
        Me.panelRules_Field_CreatedDate.PerformLayout
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub
    Friend WithEvents tbrMain As ToolStrip
    Friend WithEvents ToolStripLabel1 As ToolStripLabel
    Friend WithEvents SimpleGradientPanel1 As FW.Forms.Controls.SimpleGradientPanel
    Friend WithEvents tbrMain_AddRuleSet As ToolStripButton
    Friend WithEvents tbrMain_RemoveRuleSet As ToolStripButton
    Friend WithEvents tbrMain_Separator1 As ToolStripSeparator
    Friend WithEvents labInformation_Name As Label
    Friend WithEvents txtInformation_Name As TextBox
    Friend WithEvents lvwRules_Rules As FW.Forms.Controls.ListView
    Friend WithEvents lvwRules_Regex As ColumnHeader
    Friend WithEvents txtInformation_Notes As TextBox
    Friend WithEvents labInformation_Notes As Label
    Friend WithEvents lvwRules_MatchScore As ColumnHeader
    Friend WithEvents lvwRules_UnmatchScore As ColumnHeader
    Friend WithEvents imlImages As ImageList
    Friend WithEvents tbrMain_Verify As ToolStripButton
    Friend WithEvents panelRules_Field_Text As Panel
    Friend WithEvents tabMain As FW.Forms.Controls.VerticalTabControl
    Friend WithEvents tabMain_Rules As FW.Forms.Controls.VerticalTabPage
    Friend WithEvents tabMain_Information As FW.Forms.Controls.VerticalTabPage
    Friend WithEvents graFooter As FW.Forms.Controls.GradientPanel
    Friend WithEvents cmdRules_Rules_Add As Button
    Friend WithEvents cmdRules_Rules_Remove As Button
    Friend WithEvents cmdRules_Rules_MoveToBottom As Button
    Friend WithEvents cmdRules_Rules_MoveDown As Button
    Friend WithEvents cmdRules_Rules_MoveUp As Button
    Friend WithEvents cmdRules_Rules_MoveToTop As Button
    Friend WithEvents txtInformation_LastRun As TextBox
    Friend WithEvents labInformation_LastRun As Label
    Friend WithEvents txtInformation_Guid As TextBox
    Friend WithEvents labInformation_Guid As Label
    Friend WithEvents txtRules_Properties_Regex As TextBox
    Friend WithEvents labRules_Properties_Regex As Label
    Friend WithEvents picRules_NoRules As PictureBox
    Friend WithEvents ToolTipEx As FW.Forms.Controls.ToolTipEx
    Friend WithEvents cboRules_Field As FW.Forms.Controls.ComboBoxEx
    Friend WithEvents panelRules_Field_StopsSeparatorMoving As Panel
    Friend WithEvents panelRules_Field_CreatedDate As Panel
    Friend WithEvents labdfssdfsdfsdfCreatedDate As Label
    Friend WithEvents numRules_UnmatchScore As NumericUpDown
    Friend WithEvents numRules_MatchScore As NumericUpDown
    Friend WithEvents dtpRules_Field_CreatedDate As DateTimePicker
    Friend WithEvents cboRules_Field_CreatedDate_Operator As FW.Forms.Controls.ComboBoxEx
    Friend WithEvents tbrMain_Run As ToolStripButton
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents labStatus_Value As Label
    Friend WithEvents labStatus_Header As Label
    Friend WithEvents chkRules_Properties_Regex_MatchOnce As CheckBox
    Friend WithEvents lnkRules_Properties_Regex_Tester As LinkLabel
    Friend WithEvents Label1 As Label
    Friend WithEvents cboInformation_Icon As FW.Forms.Controls.ComboBoxEx
    Friend WithEvents tbrMain_RuleSet As FW.Forms.Controls.ToolStripItems.ToolStripComboBoxEx
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents tbrMain_StatusSeparator As ToolStripSeparator
    Friend WithEvents tbrMain_Status As ToolStripLabel
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents tbrMain_Menu As ToolStripDropDownButton
    Friend WithEvents tbrMain_Menu_Load As ToolStripMenuItem
    Friend WithEvents tbrMain_Menu_Separator1 As ToolStripSeparator
    Friend WithEvents tbrMain_Menu_Save As ToolStripMenuItem
    Friend WithEvents tbrMain_Menu_SaveToClipboard As ToolStripMenuItem
    Friend WithEvents dlgOpen As OpenFileDialog
    Friend WithEvents dlgSave As SaveFileDialog
    Friend WithEvents panelRules_Field_LikeCount As Panel
    Friend WithEvents Label5 As Label
    Friend WithEvents Separator1 As FW.Forms.Controls.Separator
    Friend WithEvents Separator3 As FW.Forms.Controls.Separator
    Friend WithEvents Separator2 As FW.Forms.Controls.Separator
    Friend WithEvents cboRules_Field_LikeCount_Operator As FW.Forms.Controls.ComboBoxEx
    Friend WithEvents Label4 As Label
    Friend WithEvents numRules_Field_LikeCount_Total As NumericUpDown
    Friend WithEvents panelRules_Field_RetweetCount As Panel
    Friend WithEvents Label6 As Label
    Friend WithEvents numRules_Field_RetweetCount_Total As NumericUpDown
    Friend WithEvents cboRules_Field_RetweetCount_Operator As FW.Forms.Controls.ComboBoxEx
    Friend WithEvents Separator4 As FW.Forms.Controls.Separator
    Friend WithEvents Label7 As Label
    Friend WithEvents panelRules_FieldNotImplemented As Panel
    Friend WithEvents Separator5 As FW.Forms.Controls.Separator
    Friend WithEvents Label9 As Label
    Friend WithEvents panelInformation_StopsSeparatorMoving As Panel
    Friend WithEvents sepInformation_WhatIsTweetScore As FW.Forms.Controls.Separator
    Friend WithEvents Label10 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents txtInformation_Version As MaskedTextBox
End Class
End Namespace
