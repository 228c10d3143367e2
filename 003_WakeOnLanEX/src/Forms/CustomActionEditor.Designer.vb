Namespace Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CustomActionEditor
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
        Me.lvwActions = New System.Windows.Forms.ListView()
        Me.colAction = New System.Windows.Forms.ColumnHeader()
        Me.cmdAddAction = New System.Windows.Forms.Button()
        Me.cmdRemoveAction = New System.Windows.Forms.Button()
        Me.panelAction = New System.Windows.Forms.Panel()
        Me.cmdParameters = New System.Windows.Forms.Button()
        Me.txtParameters = New System.Windows.Forms.TextBox()
        Me.labParameters = New System.Windows.Forms.Label()
        Me.cmdApplication = New System.Windows.Forms.Button()
        Me.txtApplication = New System.Windows.Forms.TextBox()
        Me.labApplication = New System.Windows.Forms.Label()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.labName = New System.Windows.Forms.Label()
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
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdMoveActionToBottom = New System.Windows.Forms.Button()
        Me.cmdMoveActionToTop = New System.Windows.Forms.Button()
        Me.cmdMoveActionDown = New System.Windows.Forms.Button()
        Me.cmdMoveActionUp = New System.Windows.Forms.Button()
        Me.graBottom = New WakeOnLanEX.Controls.GradientPanel()
        Me.panelTop = New WakeOnLanEX.Controls.GradientPanel()
        Me.panelAction.SuspendLayout()
        Me.ctxParameters.SuspendLayout()
        Me.SuspendLayout()
        '
        'lvwActions
        '
        Me.lvwActions.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lvwActions.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colAction})
        Me.lvwActions.FullRowSelect = True
        Me.lvwActions.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lvwActions.HideSelection = False
        Me.lvwActions.Location = New System.Drawing.Point(4, 52)
        Me.lvwActions.MultiSelect = False
        Me.lvwActions.Name = "lvwActions"
        Me.lvwActions.Size = New System.Drawing.Size(125, 244)
        Me.lvwActions.TabIndex = 0
        Me.lvwActions.UseCompatibleStateImageBehavior = False
        Me.lvwActions.View = System.Windows.Forms.View.Details
        '
        'colAction
        '
        Me.colAction.Text = "Actions"
        Me.colAction.Width = 103
        '
        'cmdAddAction
        '
        Me.cmdAddAction.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdAddAction.Location = New System.Drawing.Point(3, 298)
        Me.cmdAddAction.Name = "cmdAddAction"
        Me.cmdAddAction.Size = New System.Drawing.Size(63, 24)
        Me.cmdAddAction.TabIndex = 1
        Me.cmdAddAction.Text = "Add"
        Me.cmdAddAction.UseVisualStyleBackColor = True
        '
        'cmdRemoveAction
        '
        Me.cmdRemoveAction.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdRemoveAction.Enabled = False
        Me.cmdRemoveAction.Location = New System.Drawing.Point(67, 298)
        Me.cmdRemoveAction.Name = "cmdRemoveAction"
        Me.cmdRemoveAction.Size = New System.Drawing.Size(63, 24)
        Me.cmdRemoveAction.TabIndex = 2
        Me.cmdRemoveAction.Text = "Remove"
        Me.cmdRemoveAction.UseVisualStyleBackColor = True
        '
        'panelAction
        '
        Me.panelAction.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panelAction.Controls.Add(Me.cmdParameters)
        Me.panelAction.Controls.Add(Me.txtParameters)
        Me.panelAction.Controls.Add(Me.labParameters)
        Me.panelAction.Controls.Add(Me.cmdApplication)
        Me.panelAction.Controls.Add(Me.txtApplication)
        Me.panelAction.Controls.Add(Me.labApplication)
        Me.panelAction.Controls.Add(Me.txtName)
        Me.panelAction.Controls.Add(Me.labName)
        Me.panelAction.Enabled = False
        Me.panelAction.Location = New System.Drawing.Point(134, 52)
        Me.panelAction.Name = "panelAction"
        Me.panelAction.Size = New System.Drawing.Size(450, 268)
        Me.panelAction.TabIndex = 8
        '
        'cmdParameters
        '
        Me.cmdParameters.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdParameters.Location = New System.Drawing.Point(408, 62)
        Me.cmdParameters.Name = "cmdParameters"
        Me.cmdParameters.Size = New System.Drawing.Size(31, 25)
        Me.cmdParameters.TabIndex = 4
        Me.cmdParameters.UseVisualStyleBackColor = True
        '
        'txtParameters
        '
        Me.txtParameters.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtParameters.Location = New System.Drawing.Point(79, 64)
        Me.txtParameters.Name = "txtParameters"
        Me.txtParameters.Size = New System.Drawing.Size(326, 21)
        Me.txtParameters.TabIndex = 3
        '
        'labParameters
        '
        Me.labParameters.Location = New System.Drawing.Point(3, 67)
        Me.labParameters.Name = "labParameters"
        Me.labParameters.Size = New System.Drawing.Size(70, 13)
        Me.labParameters.TabIndex = 5
        Me.labParameters.Text = "Parameters"
        Me.labParameters.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmdApplication
        '
        Me.cmdApplication.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdApplication.Location = New System.Drawing.Point(408, 35)
        Me.cmdApplication.Name = "cmdApplication"
        Me.cmdApplication.Size = New System.Drawing.Size(31, 25)
        Me.cmdApplication.TabIndex = 2
        Me.cmdApplication.UseVisualStyleBackColor = True
        '
        'txtApplication
        '
        Me.txtApplication.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtApplication.Location = New System.Drawing.Point(79, 37)
        Me.txtApplication.Name = "txtApplication"
        Me.txtApplication.Size = New System.Drawing.Size(326, 21)
        Me.txtApplication.TabIndex = 1
        '
        'labApplication
        '
        Me.labApplication.Location = New System.Drawing.Point(3, 40)
        Me.labApplication.Name = "labApplication"
        Me.labApplication.Size = New System.Drawing.Size(70, 13)
        Me.labApplication.TabIndex = 2
        Me.labApplication.Text = "Application"
        Me.labApplication.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtName
        '
        Me.txtName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtName.Location = New System.Drawing.Point(79, 10)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(359, 21)
        Me.txtName.TabIndex = 0
        '
        'labName
        '
        Me.labName.Location = New System.Drawing.Point(3, 13)
        Me.labName.Name = "labName"
        Me.labName.Size = New System.Drawing.Size(70, 13)
        Me.labName.TabIndex = 0
        Me.labName.Text = "Name"
        Me.labName.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ctxParameters
        '
        Me.ctxParameters.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.IpIPAddressToolStripMenuItem, Me.NameNameToolStripMenuItem, Me.StatusToolStripMenuItem, Me.PortToolStripMenuItem, Me.NotesToolStripMenuItem, Me.BroadcastaddressToolStripMenuItem, Me.MacidToolStripMenuItem, Me.DomainToolStripMenuItem, Me.AutopingToolStripMenuItem})
        Me.ctxParameters.Name = "ctxParameters"
        Me.ctxParameters.Size = New System.Drawing.Size(177, 202)
        '
        'IpIPAddressToolStripMenuItem
        '
        Me.IpIPAddressToolStripMenuItem.Name = "IpIPAddressToolStripMenuItem"
        Me.IpIPAddressToolStripMenuItem.ShortcutKeyDisplayString = ""
        Me.IpIPAddressToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.IpIPAddressToolStripMenuItem.Text = "%ip"
        '
        'NameNameToolStripMenuItem
        '
        Me.NameNameToolStripMenuItem.Name = "NameNameToolStripMenuItem"
        Me.NameNameToolStripMenuItem.ShortcutKeyDisplayString = ""
        Me.NameNameToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.NameNameToolStripMenuItem.Text = "%name"
        '
        'StatusToolStripMenuItem
        '
        Me.StatusToolStripMenuItem.Name = "StatusToolStripMenuItem"
        Me.StatusToolStripMenuItem.ShortcutKeyDisplayString = ""
        Me.StatusToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.StatusToolStripMenuItem.Text = "%connectionstatus"
        '
        'PortToolStripMenuItem
        '
        Me.PortToolStripMenuItem.Name = "PortToolStripMenuItem"
        Me.PortToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.PortToolStripMenuItem.Text = "%port"
        '
        'NotesToolStripMenuItem
        '
        Me.NotesToolStripMenuItem.Name = "NotesToolStripMenuItem"
        Me.NotesToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.NotesToolStripMenuItem.Text = "%notes"
        '
        'BroadcastaddressToolStripMenuItem
        '
        Me.BroadcastaddressToolStripMenuItem.Name = "BroadcastaddressToolStripMenuItem"
        Me.BroadcastaddressToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.BroadcastaddressToolStripMenuItem.Text = "%broadcastaddress"
        '
        'MacidToolStripMenuItem
        '
        Me.MacidToolStripMenuItem.Name = "MacidToolStripMenuItem"
        Me.MacidToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.MacidToolStripMenuItem.Text = "%macid"
        '
        'DomainToolStripMenuItem
        '
        Me.DomainToolStripMenuItem.Name = "DomainToolStripMenuItem"
        Me.DomainToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.DomainToolStripMenuItem.Text = "%domain"
        '
        'AutopingToolStripMenuItem
        '
        Me.AutopingToolStripMenuItem.Name = "AutopingToolStripMenuItem"
        Me.AutopingToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.AutopingToolStripMenuItem.Text = "%autoping"
        '
        'cmdMoveActionToBottom
        '
        Me.cmdMoveActionToBottom.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdMoveActionToBottom.Location = New System.Drawing.Point(104, 269)
        Me.cmdMoveActionToBottom.Name = "cmdMoveActionToBottom"
        Me.cmdMoveActionToBottom.Size = New System.Drawing.Size(24, 26)
        Me.cmdMoveActionToBottom.TabIndex = 7
        Me.ToolTip.SetToolTip(Me.cmdMoveActionToBottom, "Move the selected action down to the bottom")
        Me.cmdMoveActionToBottom.UseVisualStyleBackColor = True
        '
        'cmdMoveActionToTop
        '
        Me.cmdMoveActionToTop.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdMoveActionToTop.Location = New System.Drawing.Point(5, 269)
        Me.cmdMoveActionToTop.Name = "cmdMoveActionToTop"
        Me.cmdMoveActionToTop.Size = New System.Drawing.Size(24, 26)
        Me.cmdMoveActionToTop.TabIndex = 4
        Me.ToolTip.SetToolTip(Me.cmdMoveActionToTop, "Move the selected action up to the top")
        Me.cmdMoveActionToTop.UseVisualStyleBackColor = True
        '
        'cmdMoveActionDown
        '
        Me.cmdMoveActionDown.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdMoveActionDown.Location = New System.Drawing.Point(66, 269)
        Me.cmdMoveActionDown.Name = "cmdMoveActionDown"
        Me.cmdMoveActionDown.Size = New System.Drawing.Size(24, 26)
        Me.cmdMoveActionDown.TabIndex = 6
        Me.ToolTip.SetToolTip(Me.cmdMoveActionDown, "Move the selected action down one placement")
        Me.cmdMoveActionDown.UseVisualStyleBackColor = True
        '
        'cmdMoveActionUp
        '
        Me.cmdMoveActionUp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdMoveActionUp.Location = New System.Drawing.Point(43, 269)
        Me.cmdMoveActionUp.Name = "cmdMoveActionUp"
        Me.cmdMoveActionUp.Size = New System.Drawing.Size(24, 26)
        Me.cmdMoveActionUp.TabIndex = 5
        Me.ToolTip.SetToolTip(Me.cmdMoveActionUp, "Move the selected action up one placement")
        Me.cmdMoveActionUp.UseVisualStyleBackColor = True
        '
        'graBottom
        '
        Me.graBottom.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.graBottom.Body = ""
        Me.graBottom.BorderColor = System.Drawing.Color.Black
        Me.graBottom.BorderHighlight = System.Drawing.SystemColors.ControlDark
        Me.graBottom.BorderLowlight = System.Drawing.SystemColors.ControlLightLight
        Me.graBottom.Button1Text = "Cancel"
        Me.graBottom.Button2Text = "Save"
        Me.graBottom.DisplayBottomBorder = False
        Me.graBottom.DisplayTopBorder = True
        Me.graBottom.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.graBottom.GradientDirection = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.graBottom.HorizontalAlignment = System.Drawing.StringAlignment.Center
        Me.graBottom.Image = Nothing
        Me.graBottom.ImageOffsetX = 14
        Me.graBottom.ImageOffsetY = 11
        Me.graBottom.LeftColor = System.Drawing.SystemColors.Control
        Me.graBottom.Location = New System.Drawing.Point(-2, 326)
        Me.graBottom.MiddleColor = System.Drawing.SystemColors.AppWorkspace
        Me.graBottom.Name = "graBottom"
        Me.graBottom.RightColor = System.Drawing.SystemColors.ControlLightLight
        Me.graBottom.Size = New System.Drawing.Size(596, 38)
        Me.graBottom.TabIndex = 3
        Me.graBottom.Text3D = False
        Me.graBottom.TextColor = System.Drawing.Color.Black
        Me.graBottom.TextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
        Me.graBottom.TextString = ""
        Me.graBottom.Title = ""
        Me.graBottom.TitleBodyOffsetX = 74
        Me.graBottom.TitleBodyOffsetY = 10
        Me.graBottom.TitleFont = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.graBottom.VerticalAlignment = System.Drawing.StringAlignment.Center
        '
        'panelTop
        '
        Me.panelTop.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panelTop.Body = "Modify the list of custom actions using this area."
        Me.panelTop.BorderColor = System.Drawing.Color.Black
        Me.panelTop.BorderHighlight = System.Drawing.SystemColors.ControlDark
        Me.panelTop.BorderLowlight = System.Drawing.SystemColors.ControlLightLight
        Me.panelTop.DisplayBottomBorder = True
        Me.panelTop.DisplayTopBorder = False
        Me.panelTop.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.panelTop.GradientDirection = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.panelTop.HighlightAlpha = 225
        Me.panelTop.HighlightBottom = 6
        Me.panelTop.HorizontalAlignment = System.Drawing.StringAlignment.Center
        Me.panelTop.Image = Nothing
        Me.panelTop.ImageOffsetX = 14
        Me.panelTop.ImageOffsetY = 10
        Me.panelTop.LeftColor = System.Drawing.SystemColors.Control
        Me.panelTop.Location = New System.Drawing.Point(-2, -1)
        Me.panelTop.MiddleColor = System.Drawing.SystemColors.ControlDark
        Me.panelTop.Name = "panelTop"
        Me.panelTop.PanelStyle = WakeOnLanEX.Controls.GradientPanel.GradientStyle.Vista
        Me.panelTop.RightColor = System.Drawing.SystemColors.Control
        Me.panelTop.Size = New System.Drawing.Size(598, 49)
        Me.panelTop.TabIndex = 1
        Me.panelTop.Text3D = False
        Me.panelTop.TextColor = System.Drawing.Color.Black
        Me.panelTop.TextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
        Me.panelTop.TextString = ""
        Me.panelTop.Title = "Edit Custom Actions"
        Me.panelTop.TitleBodyOffsetX = 56
        Me.panelTop.TitleBodyOffsetY = 8
        Me.panelTop.TitleFont = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.panelTop.VerticalAlignment = System.Drawing.StringAlignment.Center
        '
        'CustomActionEditor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(589, 363)
        Me.Controls.Add(Me.cmdMoveActionToBottom)
        Me.Controls.Add(Me.cmdMoveActionToTop)
        Me.Controls.Add(Me.panelAction)
        Me.Controls.Add(Me.cmdMoveActionDown)
        Me.Controls.Add(Me.cmdRemoveAction)
        Me.Controls.Add(Me.cmdMoveActionUp)
        Me.Controls.Add(Me.cmdAddAction)
        Me.Controls.Add(Me.lvwActions)
        Me.Controls.Add(Me.graBottom)
        Me.Controls.Add(Me.panelTop)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CustomActionEditor"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Custom Actions"
        Me.panelAction.ResumeLayout(False)
        Me.panelAction.PerformLayout()
        Me.ctxParameters.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents panelTop As WakeOnLanEX.Controls.GradientPanel
    Friend WithEvents graBottom As WakeOnLanEX.Controls.GradientPanel
    Friend WithEvents lvwActions As System.Windows.Forms.ListView
    Friend WithEvents cmdAddAction As System.Windows.Forms.Button
    Friend WithEvents cmdRemoveAction As System.Windows.Forms.Button
    Friend WithEvents panelAction As System.Windows.Forms.Panel
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents labName As System.Windows.Forms.Label
    Friend WithEvents txtApplication As System.Windows.Forms.TextBox
    Friend WithEvents labApplication As System.Windows.Forms.Label
    Friend WithEvents cmdApplication As System.Windows.Forms.Button
    Friend WithEvents cmdParameters As System.Windows.Forms.Button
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
    Friend WithEvents cmdMoveActionUp As System.Windows.Forms.Button
    Friend WithEvents cmdMoveActionDown As System.Windows.Forms.Button
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents cmdMoveActionToTop As System.Windows.Forms.Button
    Friend WithEvents cmdMoveActionToBottom As System.Windows.Forms.Button
End Class
End Namespace
