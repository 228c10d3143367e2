Namespace Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ActionEditor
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim ColorBlend2 As System.Drawing.Drawing2D.ColorBlend = New System.Drawing.Drawing2D.ColorBlend()
        Me.lvwActions = New FW.Forms.Controls.ListView()
        Me.colAction = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ctxParameters = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.IpIPAddressToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NameNameToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PortToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NotesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BroadcastaddressToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MacidToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DomainToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AutopingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GroupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolTip = New FW.Forms.Controls.ToolTipEx(Me.components)
        Me.labReferenceCount = New FW.Forms.Controls.Metro.MetroLabel()
        Me.cmdParameters = New FW.Forms.Controls.Metro.MetroButton()
        Me.cmdApplication = New FW.Forms.Controls.Metro.MetroButton()
        Me.cmdSave = New FW.Forms.Controls.Metro.MetroButton()
        Me.cmdCancel = New FW.Forms.Controls.Metro.MetroButton()
        Me.txtParameters = New System.Windows.Forms.TextBox()
        Me.labParameters = New System.Windows.Forms.Label()
        Me.txtApplication = New System.Windows.Forms.TextBox()
        Me.labApplication = New System.Windows.Forms.Label()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.labName = New System.Windows.Forms.Label()
        Me.tbrActions = New System.Windows.Forms.ToolStrip()
        Me.tbrActions_Add = New System.Windows.Forms.ToolStripButton()
        Me.tbrActions_Remove = New System.Windows.Forms.ToolStripButton()
        Me.tbrActions_Separator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tbrActions_MoveToTop = New System.Windows.Forms.ToolStripButton()
        Me.tbrActions_MoveUp = New System.Windows.Forms.ToolStripButton()
        Me.tbrActions_MoveDown = New System.Windows.Forms.ToolStripButton()
        Me.tbrActions_MoveToBottom = New System.Windows.Forms.ToolStripButton()
        Me.graFooter = New FW.Forms.Controls.FlexiPanel()
        Me.panelAction = New FW.Forms.Controls.Metro.MetroPanel()
        Me.ctxParameters.SuspendLayout()
        Me.tbrActions.SuspendLayout()
        Me.graFooter.SuspendLayout()
        Me.panelAction.SuspendLayout()
        Me.SuspendLayout()
        '
        'WindowSizerBottom
        '
        Me.WindowSizerBottom.Location = New System.Drawing.Point(2, 370)
        Me.WindowSizerBottom.Size = New System.Drawing.Size(618, 10)
        '
        'WindowSizerBottomRight
        '
        Me.WindowSizerBottomRight.Location = New System.Drawing.Point(621, 362)
        '
        'WindowSizerRight
        '
        Me.WindowSizerRight.Location = New System.Drawing.Point(631, 30)
        Me.WindowSizerRight.Size = New System.Drawing.Size(9, 340)
        '
        'WindowSizerLeft
        '
        Me.WindowSizerLeft.Size = New System.Drawing.Size(9, 340)
        '
        'WindowButtons
        '
        Me.WindowButtons.Location = New System.Drawing.Point(616, 1)
        Me.WindowButtons.Size = New System.Drawing.Size(24, 23)
        '
        'lvwActions
        '
        Me.lvwActions.AlternateLineColor = System.Drawing.Color.Empty
        Me.lvwActions.CheckBoxes = True
        Me.lvwActions.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colAction})
        Me.lvwActions.FullRowSelect = True
        Me.lvwActions.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lvwActions.HideSelection = False
        Me.lvwActions.InsertionMarkColor = System.Drawing.SystemColors.HotTrack
        Me.lvwActions.LabelEdit = True
        Me.lvwActions.Location = New System.Drawing.Point(16, 63)
        Me.lvwActions.MultiSelect = False
        Me.lvwActions.Name = "lvwActions"
        Me.lvwActions.Size = New System.Drawing.Size(147, 240)
        Me.lvwActions.TabIndex = 1
        Me.lvwActions.UseCompatibleStateImageBehavior = False
        Me.lvwActions.View = System.Windows.Forms.View.Details
        '
        'colAction
        '
        Me.colAction.Text = "Actions"
        Me.colAction.Width = 125
        '
        'ctxParameters
        '
        Me.ctxParameters.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.IpIPAddressToolStripMenuItem, Me.NameNameToolStripMenuItem, Me.StatusToolStripMenuItem, Me.PortToolStripMenuItem, Me.NotesToolStripMenuItem, Me.BroadcastaddressToolStripMenuItem, Me.MacidToolStripMenuItem, Me.DomainToolStripMenuItem, Me.AutopingToolStripMenuItem, Me.GroupToolStripMenuItem})
        Me.ctxParameters.Name = "ctxParameters"
        Me.ctxParameters.Size = New System.Drawing.Size(327, 224)
        '
        'IpIPAddressToolStripMenuItem
        '
        Me.IpIPAddressToolStripMenuItem.Name = "IpIPAddressToolStripMenuItem"
        Me.IpIPAddressToolStripMenuItem.ShortcutKeyDisplayString = "%ip"
        Me.IpIPAddressToolStripMenuItem.Size = New System.Drawing.Size(326, 22)
        Me.IpIPAddressToolStripMenuItem.Text = "Device's IP Address"
        '
        'NameNameToolStripMenuItem
        '
        Me.NameNameToolStripMenuItem.Name = "NameNameToolStripMenuItem"
        Me.NameNameToolStripMenuItem.ShortcutKeyDisplayString = "%name"
        Me.NameNameToolStripMenuItem.Size = New System.Drawing.Size(326, 22)
        Me.NameNameToolStripMenuItem.Text = "Device's Name"
        '
        'StatusToolStripMenuItem
        '
        Me.StatusToolStripMenuItem.Name = "StatusToolStripMenuItem"
        Me.StatusToolStripMenuItem.ShortcutKeyDisplayString = "%status"
        Me.StatusToolStripMenuItem.Size = New System.Drawing.Size(326, 22)
        Me.StatusToolStripMenuItem.Text = "Device's Connection Status"
        '
        'PortToolStripMenuItem
        '
        Me.PortToolStripMenuItem.Name = "PortToolStripMenuItem"
        Me.PortToolStripMenuItem.ShortcutKeyDisplayString = "%port"
        Me.PortToolStripMenuItem.Size = New System.Drawing.Size(326, 22)
        Me.PortToolStripMenuItem.Text = "Device's Port"
        '
        'NotesToolStripMenuItem
        '
        Me.NotesToolStripMenuItem.Name = "NotesToolStripMenuItem"
        Me.NotesToolStripMenuItem.ShortcutKeyDisplayString = "%notes"
        Me.NotesToolStripMenuItem.Size = New System.Drawing.Size(326, 22)
        Me.NotesToolStripMenuItem.Text = "Notes for the Device"
        '
        'BroadcastaddressToolStripMenuItem
        '
        Me.BroadcastaddressToolStripMenuItem.Name = "BroadcastaddressToolStripMenuItem"
        Me.BroadcastaddressToolStripMenuItem.ShortcutKeyDisplayString = "%broadcastaddress"
        Me.BroadcastaddressToolStripMenuItem.Size = New System.Drawing.Size(326, 22)
        Me.BroadcastaddressToolStripMenuItem.Text = "Device's Broadcast Address"
        '
        'MacidToolStripMenuItem
        '
        Me.MacidToolStripMenuItem.Name = "MacidToolStripMenuItem"
        Me.MacidToolStripMenuItem.ShortcutKeyDisplayString = "%macid"
        Me.MacidToolStripMenuItem.Size = New System.Drawing.Size(326, 22)
        Me.MacidToolStripMenuItem.Text = "Device's MAC ID Address"
        '
        'DomainToolStripMenuItem
        '
        Me.DomainToolStripMenuItem.Name = "DomainToolStripMenuItem"
        Me.DomainToolStripMenuItem.ShortcutKeyDisplayString = "%frontend"
        Me.DomainToolStripMenuItem.Size = New System.Drawing.Size(326, 22)
        Me.DomainToolStripMenuItem.Text = "Device's Frontend URL"
        '
        'AutopingToolStripMenuItem
        '
        Me.AutopingToolStripMenuItem.Name = "AutopingToolStripMenuItem"
        Me.AutopingToolStripMenuItem.ShortcutKeyDisplayString = "%autoping"
        Me.AutopingToolStripMenuItem.Size = New System.Drawing.Size(326, 22)
        Me.AutopingToolStripMenuItem.Text = "Device AutoPing State"
        '
        'GroupToolStripMenuItem
        '
        Me.GroupToolStripMenuItem.Name = "GroupToolStripMenuItem"
        Me.GroupToolStripMenuItem.ShortcutKeyDisplayString = "%group"
        Me.GroupToolStripMenuItem.Size = New System.Drawing.Size(326, 22)
        Me.GroupToolStripMenuItem.Text = "Device's Group Name"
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
        'labReferenceCount
        '
        Me.labReferenceCount.BackColor = System.Drawing.Color.Transparent
        Me.labReferenceCount.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labReferenceCount.IgnoreTextFlags = True
        Me.labReferenceCount.Location = New System.Drawing.Point(21, 6)
        Me.labReferenceCount.Name = "labReferenceCount"
        Me.labReferenceCount.Size = New System.Drawing.Size(437, 16)
        Me.labReferenceCount.TabIndex = 6
        Me.labReferenceCount.Text = "This text displays the reference count of the selected action"
        Me.labReferenceCount.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.labReferenceCount.ThemeColor = CType(3, FW.Themes.AccentedColor)
        Me.ToolTip.SetToolTip(Me.labReferenceCount, "Reference Count|The number of times the Action is currently being used by Devices.")
        Me.labReferenceCount.Visible = False
        '
        'cmdParameters
        '
        Me.cmdParameters.BackColor = System.Drawing.Color.Transparent
        Me.cmdParameters.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.cmdParameters.Image = Global.WakeOnLanEX.My.Resources.Resources.bookmarks
        Me.cmdParameters.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cmdParameters.Location = New System.Drawing.Point(424, 78)
        Me.cmdParameters.Name = "cmdParameters"
        Me.cmdParameters.Size = New System.Drawing.Size(30, 23)
        Me.cmdParameters.TabIndex = 7
        Me.ToolTip.SetToolTip(Me.cmdParameters, "Parameter Codes|Display the list of available codes.")
        Me.cmdParameters.UseVisualStyleBackColor = False
        '
        'cmdApplication
        '
        Me.cmdApplication.BackColor = System.Drawing.Color.Transparent
        Me.cmdApplication.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.cmdApplication.Image = Global.WakeOnLanEX.My.Resources.Resources.folder_open
        Me.cmdApplication.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cmdApplication.Location = New System.Drawing.Point(424, 51)
        Me.cmdApplication.Name = "cmdApplication"
        Me.cmdApplication.Size = New System.Drawing.Size(30, 23)
        Me.cmdApplication.TabIndex = 4
        Me.ToolTip.SetToolTip(Me.cmdApplication, "Browse for Application|Select application or data file via the file browser...")
        Me.cmdApplication.UseVisualStyleBackColor = False
        '
        'cmdSave
        '
        Me.cmdSave.BackColor = System.Drawing.Color.Transparent
        Me.cmdSave.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.cmdSave.Location = New System.Drawing.Point(455, 8)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(86, 23)
        Me.cmdSave.TabIndex = 11
        Me.cmdSave.Text = "&Save"
        Me.ToolTip.SetToolTip(Me.cmdSave, "Save any added/removed Actions...")
        Me.cmdSave.UseVisualStyleBackColor = False
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.Color.Transparent
        Me.cmdCancel.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.cmdCancel.Location = New System.Drawing.Point(545, 8)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(86, 23)
        Me.cmdCancel.TabIndex = 10
        Me.cmdCancel.Text = "&Cancel"
        Me.ToolTip.SetToolTip(Me.cmdCancel, "Don't save any added/removed Action changes...")
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'txtParameters
        '
        Me.txtParameters.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtParameters.Location = New System.Drawing.Point(79, 79)
        Me.txtParameters.Name = "txtParameters"
        Me.txtParameters.Size = New System.Drawing.Size(342, 22)
        Me.txtParameters.TabIndex = 6
        Me.ToolTip.SetToolTip(Me.txtParameters, "Parameters|Any optional parameters that should be passed into the Application.")
        '
        'labParameters
        '
        Me.labParameters.Location = New System.Drawing.Point(3, 82)
        Me.labParameters.Name = "labParameters"
        Me.labParameters.Size = New System.Drawing.Size(70, 13)
        Me.labParameters.TabIndex = 5
        Me.labParameters.Text = "&Parameters"
        Me.labParameters.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip.SetToolTip(Me.labParameters, "Parameters|Any optional parameters that should be passed into the Application.")
        '
        'txtApplication
        '
        Me.txtApplication.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtApplication.Location = New System.Drawing.Point(79, 52)
        Me.txtApplication.Name = "txtApplication"
        Me.txtApplication.Size = New System.Drawing.Size(342, 22)
        Me.txtApplication.TabIndex = 3
        Me.ToolTip.SetToolTip(Me.txtApplication, "Application|The application to run when this Action is activated.")
        '
        'labApplication
        '
        Me.labApplication.Location = New System.Drawing.Point(3, 55)
        Me.labApplication.Name = "labApplication"
        Me.labApplication.Size = New System.Drawing.Size(70, 13)
        Me.labApplication.TabIndex = 2
        Me.labApplication.Text = "&Application"
        Me.labApplication.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip.SetToolTip(Me.labApplication, "Application|The application to run when this Action is activated.")
        '
        'txtName
        '
        Me.txtName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtName.Location = New System.Drawing.Point(79, 25)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(375, 22)
        Me.txtName.TabIndex = 1
        Me.ToolTip.SetToolTip(Me.txtName, "Name|The name of the action so you can easily identify it.")
        '
        'labName
        '
        Me.labName.Location = New System.Drawing.Point(3, 28)
        Me.labName.Name = "labName"
        Me.labName.Size = New System.Drawing.Size(70, 13)
        Me.labName.TabIndex = 0
        Me.labName.Text = "&Name"
        Me.labName.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip.SetToolTip(Me.labName, "Name|The name of the action so you can easily identify it.")
        '
        'tbrActions
        '
        Me.tbrActions.AutoSize = False
        Me.tbrActions.Dock = System.Windows.Forms.DockStyle.None
        Me.tbrActions.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tbrActions.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tbrActions_Add, Me.tbrActions_Remove, Me.tbrActions_Separator1, Me.tbrActions_MoveToTop, Me.tbrActions_MoveUp, Me.tbrActions_MoveDown, Me.tbrActions_MoveToBottom})
        Me.tbrActions.Location = New System.Drawing.Point(16, 303)
        Me.tbrActions.Name = "tbrActions"
        Me.tbrActions.Size = New System.Drawing.Size(147, 25)
        Me.tbrActions.TabIndex = 0
        Me.tbrActions.Text = "ToolStrip1"
        '
        'tbrActions_Add
        '
        Me.tbrActions_Add.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbrActions_Add.Image = Global.WakeOnLanEX.My.Resources.Resources.gearwheel_plus
        Me.tbrActions_Add.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbrActions_Add.Margin = New System.Windows.Forms.Padding(1, 1, 0, 2)
        Me.tbrActions_Add.Name = "tbrActions_Add"
        Me.tbrActions_Add.Padding = New System.Windows.Forms.Padding(2, 0, 0, 0)
        Me.tbrActions_Add.Size = New System.Drawing.Size(23, 22)
        Me.tbrActions_Add.Text = "Add Action"
        Me.tbrActions_Add.ToolTipText = "Add a new Action"
        '
        'tbrActions_Remove
        '
        Me.tbrActions_Remove.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbrActions_Remove.Enabled = False
        Me.tbrActions_Remove.Image = Global.WakeOnLanEX.My.Resources.Resources.gearwheel_delete
        Me.tbrActions_Remove.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbrActions_Remove.Name = "tbrActions_Remove"
        Me.tbrActions_Remove.Size = New System.Drawing.Size(23, 22)
        Me.tbrActions_Remove.Text = "Remove selected Action(s)"
        Me.tbrActions_Remove.ToolTipText = "Remove the selected Action(s)"
        '
        'tbrActions_Separator1
        '
        Me.tbrActions_Separator1.Name = "tbrActions_Separator1"
        Me.tbrActions_Separator1.Size = New System.Drawing.Size(6, 25)
        '
        'tbrActions_MoveToTop
        '
        Me.tbrActions_MoveToTop.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbrActions_MoveToTop.Image = Global.WakeOnLanEX.My.Resources.Resources.navigate_up22
        Me.tbrActions_MoveToTop.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbrActions_MoveToTop.Name = "tbrActions_MoveToTop"
        Me.tbrActions_MoveToTop.Size = New System.Drawing.Size(23, 22)
        Me.tbrActions_MoveToTop.Text = "Move Action to the top"
        '
        'tbrActions_MoveUp
        '
        Me.tbrActions_MoveUp.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbrActions_MoveUp.Image = Global.WakeOnLanEX.My.Resources.Resources.navigate_up3
        Me.tbrActions_MoveUp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbrActions_MoveUp.Name = "tbrActions_MoveUp"
        Me.tbrActions_MoveUp.Size = New System.Drawing.Size(23, 22)
        Me.tbrActions_MoveUp.Text = "Move Action up"
        '
        'tbrActions_MoveDown
        '
        Me.tbrActions_MoveDown.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbrActions_MoveDown.Image = Global.WakeOnLanEX.My.Resources.Resources.navigate_down3
        Me.tbrActions_MoveDown.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbrActions_MoveDown.Name = "tbrActions_MoveDown"
        Me.tbrActions_MoveDown.Size = New System.Drawing.Size(23, 22)
        Me.tbrActions_MoveDown.Text = "Move Action down"
        '
        'tbrActions_MoveToBottom
        '
        Me.tbrActions_MoveToBottom.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbrActions_MoveToBottom.Image = Global.WakeOnLanEX.My.Resources.Resources.navigate_down22
        Me.tbrActions_MoveToBottom.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbrActions_MoveToBottom.Name = "tbrActions_MoveToBottom"
        Me.tbrActions_MoveToBottom.Size = New System.Drawing.Size(23, 22)
        Me.tbrActions_MoveToBottom.Text = "Move Action to the bottom"
        '
        'graFooter
        '
        Me.graFooter.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.graFooter.BackColor = System.Drawing.Color.WhiteSmoke
        Me.graFooter.BackgroundAngle = 90.0!
        ColorBlend2.Colors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer)), System.Drawing.Color.White}
        ColorBlend2.Positions = New Single() {0.0!, 1.0!}
        Me.graFooter.BackgroundBlend = ColorBlend2
        Me.graFooter.BackgroundMode = CType(0, FW.Forms.Controls.FlexiPanel.BackgroundModeFlag)
        Me.graFooter.Controls.Add(Me.cmdSave)
        Me.graFooter.Controls.Add(Me.cmdCancel)
        Me.graFooter.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.graFooter.HighlightColor = System.Drawing.Color.Empty
        Me.graFooter.Location = New System.Drawing.Point(1, 343)
        Me.graFooter.Name = "graFooter"
        Me.graFooter.Size = New System.Drawing.Size(638, 37)
        Me.graFooter.TabIndex = 12
        '
        'panelAction
        '
        Me.panelAction.BackColor = System.Drawing.Color.White
        Me.panelAction.BackgroundImage = Global.WakeOnLanEX.My.Resources.Resources.gearwheels_edit
        Me.panelAction.BackgroundImageOpacity = 0.12!
        Me.panelAction.BackgroundImagePadding = New System.Drawing.Point(-4, -4)
        Me.panelAction.BackgroundImageSaturation = 0.0!
        Me.panelAction.Controls.Add(Me.labReferenceCount)
        Me.panelAction.Controls.Add(Me.txtParameters)
        Me.panelAction.Controls.Add(Me.labParameters)
        Me.panelAction.Controls.Add(Me.txtApplication)
        Me.panelAction.Controls.Add(Me.labApplication)
        Me.panelAction.Controls.Add(Me.txtName)
        Me.panelAction.Controls.Add(Me.labName)
        Me.panelAction.Controls.Add(Me.cmdParameters)
        Me.panelAction.Controls.Add(Me.cmdApplication)
        Me.panelAction.Enabled = False
        Me.panelAction.Location = New System.Drawing.Point(171, 63)
        Me.panelAction.Name = "panelAction"
        Me.panelAction.Size = New System.Drawing.Size(466, 278)
        Me.panelAction.TabIndex = 8
        '
        'ActionEditor
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(640, 381)
        Me.Controls.Add(Me.lvwActions)
        Me.Controls.Add(Me.graFooter)
        Me.Controls.Add(Me.tbrActions)
        Me.Controls.Add(Me.panelAction)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormStyle = CType(2, FW.Forms.MetroForm.FormStyles)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(225, 67)
        Me.Name = "ActionEditor"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Sizable = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Custom Actions"
        Me.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.TextLeftEdge = 16
        Me.TextTopEdge = 4
        Me.WindowButtonsVisible = True
        Me.Controls.SetChildIndex(Me.WindowSizerBottom, 0)
        Me.Controls.SetChildIndex(Me.WindowSizerRight, 0)
        Me.Controls.SetChildIndex(Me.WindowSizerLeft, 0)
        Me.Controls.SetChildIndex(Me.WindowSizerBottomRight, 0)
        Me.Controls.SetChildIndex(Me.WindowButtons, 0)
        Me.Controls.SetChildIndex(Me.panelAction, 0)
        Me.Controls.SetChildIndex(Me.tbrActions, 0)
        Me.Controls.SetChildIndex(Me.graFooter, 0)
        Me.Controls.SetChildIndex(Me.lvwActions, 0)
        Me.ctxParameters.ResumeLayout(False)
        Me.tbrActions.ResumeLayout(False)
        Me.tbrActions.PerformLayout()
        Me.graFooter.ResumeLayout(False)
        Me.panelAction.ResumeLayout(False)
        Me.panelAction.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lvwActions As FW.Forms.Controls.ListView
    Friend WithEvents panelAction As FW.Forms.Controls.Metro.MetroPanel
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents labName As System.Windows.Forms.Label
    Friend WithEvents txtApplication As System.Windows.Forms.TextBox
    Friend WithEvents labApplication As System.Windows.Forms.Label
    Friend WithEvents txtParameters As System.Windows.Forms.TextBox
    Friend WithEvents labParameters As System.Windows.Forms.Label
    Friend WithEvents ctxParameters As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents IpIPAddressToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NameNameToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PortToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NotesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BroadcastaddressToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MacidToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DomainToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AutopingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents colAction As System.Windows.Forms.ColumnHeader
    Friend WithEvents ToolTip As FW.Forms.Controls.ToolTipEx
    Friend WithEvents tbrActions As System.Windows.Forms.ToolStrip
    Friend WithEvents tbrActions_Add As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbrActions_Remove As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbrActions_Separator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tbrActions_MoveToTop As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbrActions_MoveUp As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbrActions_MoveDown As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbrActions_MoveToBottom As System.Windows.Forms.ToolStripButton
    Friend WithEvents graFooter As FW.Forms.Controls.FlexiPanel
    Friend WithEvents cmdSave As FW.Forms.Controls.Metro.MetroButton
    Friend WithEvents cmdCancel As FW.Forms.Controls.Metro.MetroButton
    Friend WithEvents GroupToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents labReferenceCount As FW.Forms.Controls.Metro.MetroLabel
    Friend WithEvents cmdParameters As FW.Forms.Controls.Metro.MetroButton
    Friend WithEvents cmdApplication As FW.Forms.Controls.Metro.MetroButton
End Class
End Namespace
