Imports BrightIdeasSoftware
Imports FW.Forms.Controls

Namespace Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.Xml.Serialization.XmlTypeAttribute("TD.Forms.CustomFilter")> Partial Class CustomFilter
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
        Me.SimpleGradientPanel1 = New FW.Forms.Controls.SimpleGradientPanel()
        Me.tbrFilters = New System.Windows.Forms.ToolStrip()
        Me.tbrFilters_AddFilterSet = New System.Windows.Forms.ToolStripButton()
        Me.tbrFilters_RemoveFilterSet = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tbrFilters_Add = New System.Windows.Forms.ToolStripButton()
        Me.tbrFilters_Remove = New System.Windows.Forms.ToolStripButton()
        Me.tbrFilters_Menu = New System.Windows.Forms.ToolStripDropDownButton()
        Me.LoadFromFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveToFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tvwFilters = New BrightIdeasSoftware.TreeListView()
        Me.tvwFilters_Name = New BrightIdeasSoftware.OLVColumn()
        Me.tvwFilters_Operator = New BrightIdeasSoftware.OLVColumn()
        Me.tvwFilters_Value = New BrightIdeasSoftware.OLVColumn()
        Me.tbrFilters.SuspendLayout()
        CType(Me.tvwFilters, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SimpleGradientPanel1
        '
        Me.SimpleGradientPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.SimpleGradientPanel1.EndColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.SimpleGradientPanel1.Location = New System.Drawing.Point(0, 25)
        Me.SimpleGradientPanel1.Name = "SimpleGradientPanel1"
        Me.SimpleGradientPanel1.Size = New System.Drawing.Size(499, 6)
        Me.SimpleGradientPanel1.StartColor = System.Drawing.Color.DarkGray
        Me.SimpleGradientPanel1.TabIndex = 3
        '
        'tbrFilters
        '
        Me.tbrFilters.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tbrFilters.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tbrFilters_AddFilterSet, Me.tbrFilters_RemoveFilterSet, Me.ToolStripSeparator1, Me.tbrFilters_Add, Me.tbrFilters_Remove, Me.tbrFilters_Menu})
        Me.tbrFilters.Location = New System.Drawing.Point(0, 0)
        Me.tbrFilters.Name = "tbrFilters"
        Me.tbrFilters.Size = New System.Drawing.Size(499, 25)
        Me.tbrFilters.TabIndex = 2
        Me.tbrFilters.Text = "ToolStrip1"
        '
        'tbrFilters_AddFilterSet
        '
        Me.tbrFilters_AddFilterSet.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbrFilters_AddFilterSet.Image = Global.TD.My.Resources.Resources.folder_add
        Me.tbrFilters_AddFilterSet.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbrFilters_AddFilterSet.Margin = New System.Windows.Forms.Padding(1, 1, 0, 2)
        Me.tbrFilters_AddFilterSet.Name = "tbrFilters_AddFilterSet"
        Me.tbrFilters_AddFilterSet.Size = New System.Drawing.Size(23, 22)
        Me.tbrFilters_AddFilterSet.Text = "Add Filter &Set"
        Me.tbrFilters_AddFilterSet.ToolTipText = "Add a new Filter Set which will contain individual Filters"
        '
        'tbrFilters_RemoveFilterSet
        '
        Me.tbrFilters_RemoveFilterSet.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbrFilters_RemoveFilterSet.Image = Global.TD.My.Resources.Resources.folder_delete
        Me.tbrFilters_RemoveFilterSet.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbrFilters_RemoveFilterSet.Name = "tbrFilters_RemoveFilterSet"
        Me.tbrFilters_RemoveFilterSet.Size = New System.Drawing.Size(23, 22)
        Me.tbrFilters_RemoveFilterSet.Text = "Remove Filter Set"
        Me.tbrFilters_RemoveFilterSet.ToolTipText = "Removes a Filter Set and all of its individual Filters..."
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'tbrFilters_Add
        '
        Me.tbrFilters_Add.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbrFilters_Add.Image = Global.TD.My.Resources.Resources.funnel_add
        Me.tbrFilters_Add.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbrFilters_Add.Name = "tbrFilters_Add"
        Me.tbrFilters_Add.Size = New System.Drawing.Size(23, 22)
        Me.tbrFilters_Add.Text = "&Add"
        '
        'tbrFilters_Remove
        '
        Me.tbrFilters_Remove.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbrFilters_Remove.Image = Global.TD.My.Resources.Resources.funnel_delete
        Me.tbrFilters_Remove.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbrFilters_Remove.Name = "tbrFilters_Remove"
        Me.tbrFilters_Remove.Size = New System.Drawing.Size(23, 22)
        Me.tbrFilters_Remove.Text = "&Remove"
        Me.tbrFilters_Remove.ToolTipText = "Remove the selected Filter [Key: Delete]"
        '
        'tbrFilters_Menu
        '
        Me.tbrFilters_Menu.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tbrFilters_Menu.AutoToolTip = False
        Me.tbrFilters_Menu.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbrFilters_Menu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LoadFromFileToolStripMenuItem, Me.SaveToFileToolStripMenuItem})
        Me.tbrFilters_Menu.Image = Global.TD.My.Resources.Resources.list_bullets
        Me.tbrFilters_Menu.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbrFilters_Menu.Name = "tbrFilters_Menu"
        Me.tbrFilters_Menu.Size = New System.Drawing.Size(29, 22)
        Me.tbrFilters_Menu.Text = "Menu"
        '
        'LoadFromFileToolStripMenuItem
        '
        Me.LoadFromFileToolStripMenuItem.Name = "LoadFromFileToolStripMenuItem"
        Me.LoadFromFileToolStripMenuItem.Size = New System.Drawing.Size(159, 22)
        Me.LoadFromFileToolStripMenuItem.Text = "&Load from File..."
        '
        'SaveToFileToolStripMenuItem
        '
        Me.SaveToFileToolStripMenuItem.Name = "SaveToFileToolStripMenuItem"
        Me.SaveToFileToolStripMenuItem.Size = New System.Drawing.Size(159, 22)
        Me.SaveToFileToolStripMenuItem.Text = "&Save to File..."
        '
        'tvwFilters
        '
        Me.tvwFilters.AllColumns.Add(Me.tvwFilters_Name)
        Me.tvwFilters.AllColumns.Add(Me.tvwFilters_Operator)
        Me.tvwFilters.AllColumns.Add(Me.tvwFilters_Value)
        Me.tvwFilters.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tvwFilters.CellEditActivation = BrightIdeasSoftware.ObjectListView.CellEditActivateMode.SingleClick
        Me.tvwFilters.CellEditUseWholeCell = False
        Me.tvwFilters.CheckBoxes = True
        Me.tvwFilters.CheckedAspectName = "Enabled"
        Me.tvwFilters.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.tvwFilters_Name, Me.tvwFilters_Operator, Me.tvwFilters_Value})
        Me.tvwFilters.Cursor = System.Windows.Forms.Cursors.Default
        Me.tvwFilters.HeaderUsesThemes = True
        Me.tvwFilters.HideSelection = False
        Me.tvwFilters.HierarchicalCheckboxes = True
        Me.tvwFilters.Location = New System.Drawing.Point(5, 33)
        Me.tvwFilters.Name = "tvwFilters"
        Me.tvwFilters.ShowGroups = False
        Me.tvwFilters.ShowImagesOnSubItems = True
        Me.tvwFilters.Size = New System.Drawing.Size(489, 181)
        Me.tvwFilters.TabIndex = 5
        Me.tvwFilters.UseCompatibleStateImageBehavior = False
        Me.tvwFilters.View = System.Windows.Forms.View.Details
        Me.tvwFilters.VirtualMode = True
        '
        'tvwFilters_Name
        '
        Me.tvwFilters_Name.AspectName = ""
        Me.tvwFilters_Name.Text = "Name"
        Me.tvwFilters_Name.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tvwFilters_Name.Width = 171
        '
        'tvwFilters_Operator
        '
        Me.tvwFilters_Operator.AspectName = ""
        Me.tvwFilters_Operator.Text = "Operator"
        Me.tvwFilters_Operator.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tvwFilters_Operator.Width = 135
        '
        'tvwFilters_Value
        '
        Me.tvwFilters_Value.AspectName = ""
        Me.tvwFilters_Value.FillsFreeSpace = True
        Me.tvwFilters_Value.Text = "Value"
        Me.tvwFilters_Value.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tvwFilters_Value.Width = 159
        '
        'CustomFilter
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(499, 219)
        Me.Controls.Add(Me.SimpleGradientPanel1)
        Me.Controls.Add(Me.tbrFilters)
        Me.Controls.Add(Me.tvwFilters)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CustomFilter"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Custom Filter"
        Me.tbrFilters.ResumeLayout(False)
        Me.tbrFilters.PerformLayout()
        CType(Me.tvwFilters, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents SimpleGradientPanel1 As SimpleGradientPanel
    Friend WithEvents tbrFilters As ToolStrip
    Friend WithEvents tvwFilters As TreeListView
    Friend WithEvents tvwFilters_Name As OLVColumn
    Friend WithEvents tvwFilters_Operator As OLVColumn
    Friend WithEvents tbrFilters_Add As ToolStripButton
    Friend WithEvents tbrFilters_Remove As ToolStripButton
    Friend WithEvents tbrFilters_Menu As ToolStripDropDownButton
    Friend WithEvents LoadFromFileToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SaveToFileToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents tbrFilters_RemoveFilterSet As ToolStripButton
    Friend WithEvents tbrFilters_AddFilterSet As ToolStripButton
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents tvwFilters_Value As OLVColumn
End Class
End Namespace
