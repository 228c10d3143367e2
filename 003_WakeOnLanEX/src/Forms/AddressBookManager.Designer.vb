Namespace Forms

    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
    Partial Class AddressBookManager
        Inherits FW.Forms.MetroForm

        <System.Diagnostics.DebuggerNonUserCode()>
        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            Try
                If disposing AndAlso components IsNot Nothing Then
                    components.Dispose()
                End If
            Finally
                MyBase.Dispose(disposing)
            End Try
        End Sub

        Private components As System.ComponentModel.IContainer

        <System.Diagnostics.DebuggerStepThrough()>
        Private Sub InitializeComponent()
            Me.components = New System.ComponentModel.Container()
            Me.lvwBooks = New FW.Forms.Controls.ListView()
            Me.lvwBooks_Source = New System.Windows.Forms.ColumnHeader()
            Me.lvwBooks_Name = New System.Windows.Forms.ColumnHeader()
            Me.lvwBooks_Description = New System.Windows.Forms.ColumnHeader()
            Me.tbrMain = New System.Windows.Forms.ToolStrip()
            Me.tbrMain_Add = New System.Windows.Forms.ToolStripButton()
            Me.tbrMain_Remove = New System.Windows.Forms.ToolStripButton()
            Me.tbrMain_Export = New System.Windows.Forms.ToolStripButton()
            Me.tbrMain_Import = New System.Windows.Forms.ToolStripButton()
            Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
            Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
            Me.tbrMain_Sync = New System.Windows.Forms.ToolStripButton()
            Me.panelProperties = New System.Windows.Forms.Panel()
            Me.labProperties_SourceRemote_ReadOnly = New FW.Forms.Controls.Metro.MetroLabel()
            Me.chkProperties_SourceRemote_ReadOnly = New FW.Forms.Controls.Metro.MetroCheckBox()
            Me.cboProperty_Source = New FW.Forms.Controls.ComboBoxEx()
            Me.txtProperty_Description = New System.Windows.Forms.TextBox()
            Me.labProperty_Description = New FW.Forms.Controls.Metro.MetroLabel()
            Me.txtProperty_Name = New System.Windows.Forms.TextBox()
            Me.labProperty_Name = New FW.Forms.Controls.Metro.MetroLabel()
            Me.grpProperty_Source = New FW.Forms.Controls.Metro.MetroGroupBox()
            Me.panelProperties_SourceRemote = New System.Windows.Forms.Panel()
            Me.MetroLabel1 = New FW.Forms.Controls.Metro.MetroLabel()
            Me.numProperties_SourceRemote_SyncInterval = New System.Windows.Forms.NumericUpDown()
            Me.labProperties_SourceRemote_SyncInterval = New FW.Forms.Controls.Metro.MetroLabel()
            Me.cboProperties_SourceRemote_SyncType = New System.Windows.Forms.ComboBox()
            Me.labProperties_SourceRemote_SyncType = New FW.Forms.Controls.Metro.MetroLabel()
            Me.txtProperties_SourceRemote_Password = New System.Windows.Forms.TextBox()
            Me.labProperties_SourceRemote_Password = New FW.Forms.Controls.Metro.MetroLabel()
            Me.txtProperties_SourceRemote_Username = New System.Windows.Forms.TextBox()
            Me.labProperties_SourceRemote_Username = New FW.Forms.Controls.Metro.MetroLabel()
            Me.cmdProperties_SourceRemote_HttpUrlTest = New FW.Forms.Controls.Metro.MetroButton()
            Me.txtProperties_SourceRemote_HttpUrl = New System.Windows.Forms.TextBox()
            Me.labProperties_SourceRemote_HttpUrl = New FW.Forms.Controls.Metro.MetroLabel()
            Me.panelProperties_SourceLocal = New System.Windows.Forms.Panel()
            Me.labProperties_PanelSourceLocalNoSettings = New FW.Forms.Controls.Metro.MetroLabel()
            Me.dlgOpen = New System.Windows.Forms.OpenFileDialog()
            Me.dlgSave = New System.Windows.Forms.SaveFileDialog()
            Me.ToolTip = New FW.Forms.Controls.ToolTipEx(Me.components)
            Me.tbrMain.SuspendLayout()
            Me.panelProperties.SuspendLayout()
            Me.grpProperty_Source.SuspendLayout()
            Me.panelProperties_SourceRemote.SuspendLayout()
            CType(Me.numProperties_SourceRemote_SyncInterval, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.panelProperties_SourceLocal.SuspendLayout()
            Me.SuspendLayout()
            '
            'WindowSizerBottom
            '
            Me.WindowSizerBottom.Location = New System.Drawing.Point(2, 529)
            Me.WindowSizerBottom.Size = New System.Drawing.Size(607, 10)
            '
            'WindowSizerBottomRight
            '
            Me.WindowSizerBottomRight.Location = New System.Drawing.Point(610, 521)
            '
            'WindowSizerRight
            '
            Me.WindowSizerRight.Location = New System.Drawing.Point(620, 30)
            Me.WindowSizerRight.Size = New System.Drawing.Size(9, 499)
            '
            'WindowSizerLeft
            '
            Me.WindowSizerLeft.Size = New System.Drawing.Size(9, 499)
            '
            'WindowButtons
            '
            Me.WindowButtons.Size = New System.Drawing.Size(24, 23)
            '
            'lvwBooks
            '
            Me.lvwBooks.AlternateLineColor = System.Drawing.Color.Empty
            Me.lvwBooks.CheckBoxes = True
            Me.lvwBooks.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.lvwBooks_Source, Me.lvwBooks_Name, Me.lvwBooks_Description})
            Me.lvwBooks.FullRowSelect = True
            Me.lvwBooks.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
            Me.lvwBooks.HideSelection = False
            Me.lvwBooks.InsertionMarkColor = System.Drawing.SystemColors.HotTrack
            Me.lvwBooks.Location = New System.Drawing.Point(21, 63)
            Me.lvwBooks.Name = "lvwBooks"
            Me.lvwBooks.ShowItemToolTips = True
            Me.lvwBooks.Size = New System.Drawing.Size(588, 195)
            Me.lvwBooks.TabIndex = 12
            Me.lvwBooks.UseCompatibleStateImageBehavior = False
            Me.lvwBooks.View = System.Windows.Forms.View.Details
            '
            'lvwBooks_Source
            '
            Me.lvwBooks_Source.Text = "Source"
            Me.lvwBooks_Source.Width = 138
            '
            'lvwBooks_Name
            '
            Me.lvwBooks_Name.Text = "Name"
            Me.lvwBooks_Name.Width = 141
            '
            'lvwBooks_Description
            '
            Me.lvwBooks_Description.Text = "Description"
            Me.lvwBooks_Description.Width = 286
            '
            'tbrMain
            '
            Me.tbrMain.AutoSize = False
            Me.tbrMain.Dock = System.Windows.Forms.DockStyle.None
            Me.tbrMain.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
            Me.tbrMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tbrMain_Add, Me.tbrMain_Remove, Me.tbrMain_Export, Me.tbrMain_Import, Me.ToolStripSeparator1, Me.ToolStripSeparator2, Me.tbrMain_Sync})
            Me.tbrMain.Location = New System.Drawing.Point(21, 258)
            Me.tbrMain.Name = "tbrMain"
            Me.tbrMain.Size = New System.Drawing.Size(588, 25)
            Me.tbrMain.TabIndex = 13
            Me.tbrMain.Text = "ToolStrip1"
            '
            'tbrMain_Add
            '
            Me.tbrMain_Add.Enabled = False
            Me.tbrMain_Add.Image = My.Resources.book_add
            Me.tbrMain_Add.ImageTransparentColor = System.Drawing.Color.Magenta
            Me.tbrMain_Add.Margin = New System.Windows.Forms.Padding(2, 1, 0, 2)
            Me.tbrMain_Add.Name = "tbrMain_Add"
            Me.tbrMain_Add.Size = New System.Drawing.Size(49, 22)
            Me.tbrMain_Add.Text = "Add"
            Me.tbrMain_Add.ToolTipText = "Add a new Address Book"
            '
            'tbrMain_Remove
            '
            Me.tbrMain_Remove.Enabled = False
            Me.tbrMain_Remove.Image = My.Resources.book_delete
            Me.tbrMain_Remove.ImageTransparentColor = System.Drawing.Color.Magenta
            Me.tbrMain_Remove.Name = "tbrMain_Remove"
            Me.tbrMain_Remove.Size = New System.Drawing.Size(70, 22)
            Me.tbrMain_Remove.Text = "Remove"
            Me.tbrMain_Remove.ToolTipText = "Remove the selected Address Book"
            '
            'tbrMain_Export
            '
            Me.tbrMain_Export.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
            Me.tbrMain_Export.Enabled = False
            Me.tbrMain_Export.Image = My.Resources.book_out
            Me.tbrMain_Export.ImageTransparentColor = System.Drawing.Color.Magenta
            Me.tbrMain_Export.Margin = New System.Windows.Forms.Padding(0, 1, 2, 2)
            Me.tbrMain_Export.Name = "tbrMain_Export"
            Me.tbrMain_Export.Size = New System.Drawing.Size(61, 22)
            Me.tbrMain_Export.Text = "Export"
            Me.tbrMain_Export.ToolTipText = "Export the selected Address Book to a file..."
            '
            'tbrMain_Import
            '
            Me.tbrMain_Import.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
            Me.tbrMain_Import.Enabled = False
            Me.tbrMain_Import.Image = My.Resources.book_into
            Me.tbrMain_Import.ImageTransparentColor = System.Drawing.Color.Magenta
            Me.tbrMain_Import.Name = "tbrMain_Import"
            Me.tbrMain_Import.Size = New System.Drawing.Size(63, 22)
            Me.tbrMain_Import.Text = "Import"
            Me.tbrMain_Import.ToolTipText = "Import an Address Book from a file..."
            '
            'ToolStripSeparator1
            '
            Me.ToolStripSeparator1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
            Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
            Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
            '
            'ToolStripSeparator2
            '
            Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
            Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
            '
            'tbrMain_Sync
            '
            Me.tbrMain_Sync.Enabled = False
            Me.tbrMain_Sync.Image = My.Resources.book_down
            Me.tbrMain_Sync.ImageTransparentColor = System.Drawing.Color.Magenta
            Me.tbrMain_Sync.Name = "tbrMain_Sync"
            Me.tbrMain_Sync.Size = New System.Drawing.Size(69, 22)
            Me.tbrMain_Sync.Text = "Sync All"
            Me.tbrMain_Sync.ToolTipText = "Sync the Address Book from the remote server (any local changes WILL BE LOST)"
            '
            'panelProperties
            '
            Me.panelProperties.Controls.Add(Me.labProperties_SourceRemote_ReadOnly)
            Me.panelProperties.Controls.Add(Me.chkProperties_SourceRemote_ReadOnly)
            Me.panelProperties.Controls.Add(Me.cboProperty_Source)
            Me.panelProperties.Controls.Add(Me.txtProperty_Description)
            Me.panelProperties.Controls.Add(Me.labProperty_Description)
            Me.panelProperties.Controls.Add(Me.txtProperty_Name)
            Me.panelProperties.Controls.Add(Me.labProperty_Name)
            Me.panelProperties.Controls.Add(Me.grpProperty_Source)
            Me.panelProperties.Location = New System.Drawing.Point(21, 290)
            Me.panelProperties.Name = "panelProperties"
            Me.panelProperties.Size = New System.Drawing.Size(588, 233)
            Me.panelProperties.TabIndex = 14
            '
            'labProperties_SourceRemote_ReadOnly
            '
            Me.labProperties_SourceRemote_ReadOnly.AutoSize = True
            Me.labProperties_SourceRemote_ReadOnly.BackColor = System.Drawing.Color.Transparent
            Me.labProperties_SourceRemote_ReadOnly.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.labProperties_SourceRemote_ReadOnly.ForceAccentedForeColor = True
            Me.labProperties_SourceRemote_ReadOnly.Location = New System.Drawing.Point(219, 46)
            Me.labProperties_SourceRemote_ReadOnly.Name = "labProperties_SourceRemote_ReadOnly"
            Me.labProperties_SourceRemote_ReadOnly.Size = New System.Drawing.Size(61, 15)
            Me.labProperties_SourceRemote_ReadOnly.TabIndex = 4
            Me.labProperties_SourceRemote_ReadOnly.Text = "&Read Only"
            Me.ToolTip.SetToolTip(Me.labProperties_SourceRemote_ReadOnly, "Read Only|Disallow any local changes to the address book.")
            '
            'chkProperties_SourceRemote_ReadOnly
            '
            Me.chkProperties_SourceRemote_ReadOnly.BackColor = System.Drawing.Color.Transparent
            Me.chkProperties_SourceRemote_ReadOnly.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
            Me.chkProperties_SourceRemote_ReadOnly.Font = New System.Drawing.Font("Segoe UI", 8.25!)
            Me.chkProperties_SourceRemote_ReadOnly.Location = New System.Drawing.Point(287, 46)
            Me.chkProperties_SourceRemote_ReadOnly.Name = "chkProperties_SourceRemote_ReadOnly"
            Me.chkProperties_SourceRemote_ReadOnly.Size = New System.Drawing.Size(26, 21)
            Me.chkProperties_SourceRemote_ReadOnly.TabIndex = 12
            Me.chkProperties_SourceRemote_ReadOnly.TextAlign = System.Drawing.ContentAlignment.MiddleRight
            Me.ToolTip.SetToolTip(Me.chkProperties_SourceRemote_ReadOnly, "Read Only|Disallow any local changes to the address book.")
            Me.chkProperties_SourceRemote_ReadOnly.UseVisualStyleBackColor = False
            '
            'cboProperty_Source
            '
            Me.cboProperty_Source.BackColor = System.Drawing.Color.White
            Me.cboProperty_Source.ComboBoxStyle = FW.Forms.Controls.ComboBoxEx.ComboBoxStyleFlag.Flat
            Me.cboProperty_Source.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
            Me.cboProperty_Source.DropDownBackEndColor = System.Drawing.SystemColors.Window
            Me.cboProperty_Source.DropDownBackStartColor = System.Drawing.SystemColors.Window
            Me.cboProperty_Source.DropDownHeight = 200
            Me.cboProperty_Source.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
            Me.cboProperty_Source.FormattingEnabled = True
            Me.cboProperty_Source.HighlightOverrideColor = System.Drawing.Color.Empty
            Me.cboProperty_Source.HighlightStyle = FW.Forms.Controls.ComboBoxEx.HighlightStyleFlag.Solid
            Me.cboProperty_Source.IntegralHeight = False
            Me.cboProperty_Source.Location = New System.Drawing.Point(66, 69)
            Me.cboProperty_Source.Name = "cboProperty_Source"
            Me.cboProperty_Source.Size = New System.Drawing.Size(137, 24)
            Me.cboProperty_Source.TabIndex = 5
            Me.ToolTip.SetToolTip(Me.cboProperty_Source, "Source Type|The type of address book to use.")
            '
            'txtProperty_Description
            '
            Me.txtProperty_Description.Location = New System.Drawing.Point(286, 16)
            Me.txtProperty_Description.Name = "txtProperty_Description"
            Me.txtProperty_Description.Size = New System.Drawing.Size(288, 23)
            Me.txtProperty_Description.TabIndex = 3
            Me.ToolTip.SetToolTip(Me.txtProperty_Description, "Description|The description for the Address Book.")
            '
            'labProperty_Description
            '
            Me.labProperty_Description.AutoSize = True
            Me.labProperty_Description.BackColor = System.Drawing.Color.Transparent
            Me.labProperty_Description.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.labProperty_Description.ForceAccentedForeColor = True
            Me.labProperty_Description.Location = New System.Drawing.Point(213, 19)
            Me.labProperty_Description.Name = "labProperty_Description"
            Me.labProperty_Description.Size = New System.Drawing.Size(67, 15)
            Me.labProperty_Description.TabIndex = 2
            Me.labProperty_Description.Text = "&Description"
            Me.ToolTip.SetToolTip(Me.labProperty_Description, "Description|The description for the Address Book.")
            '
            'txtProperty_Name
            '
            Me.txtProperty_Name.Location = New System.Drawing.Point(66, 16)
            Me.txtProperty_Name.Name = "txtProperty_Name"
            Me.txtProperty_Name.Size = New System.Drawing.Size(137, 23)
            Me.txtProperty_Name.TabIndex = 1
            Me.ToolTip.SetToolTip(Me.txtProperty_Name, "Name|The name of the Address Book.")
            '
            'labProperty_Name
            '
            Me.labProperty_Name.AutoSize = True
            Me.labProperty_Name.BackColor = System.Drawing.Color.Transparent
            Me.labProperty_Name.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.labProperty_Name.ForceAccentedForeColor = True
            Me.labProperty_Name.Location = New System.Drawing.Point(21, 19)
            Me.labProperty_Name.Name = "labProperty_Name"
            Me.labProperty_Name.Size = New System.Drawing.Size(39, 15)
            Me.labProperty_Name.TabIndex = 0
            Me.labProperty_Name.Text = "&Name"
            Me.ToolTip.SetToolTip(Me.labProperty_Name, "Name|The name of the Address Book.")
            '
            'grpProperty_Source
            '
            Me.grpProperty_Source.Controls.Add(Me.panelProperties_SourceRemote)
            Me.grpProperty_Source.Controls.Add(Me.panelProperties_SourceLocal)
            Me.grpProperty_Source.Location = New System.Drawing.Point(54, 73)
            Me.grpProperty_Source.Name = "grpProperty_Source"
            Me.grpProperty_Source.Size = New System.Drawing.Size(520, 145)
            Me.grpProperty_Source.TabIndex = 6
            Me.grpProperty_Source.TabStop = False
            Me.grpProperty_Source.Text = "                                               "
            '
            'panelProperties_SourceRemote
            '
            Me.panelProperties_SourceRemote.Controls.Add(Me.MetroLabel1)
            Me.panelProperties_SourceRemote.Controls.Add(Me.numProperties_SourceRemote_SyncInterval)
            Me.panelProperties_SourceRemote.Controls.Add(Me.labProperties_SourceRemote_SyncInterval)
            Me.panelProperties_SourceRemote.Controls.Add(Me.cboProperties_SourceRemote_SyncType)
            Me.panelProperties_SourceRemote.Controls.Add(Me.labProperties_SourceRemote_SyncType)
            Me.panelProperties_SourceRemote.Controls.Add(Me.txtProperties_SourceRemote_Password)
            Me.panelProperties_SourceRemote.Controls.Add(Me.labProperties_SourceRemote_Password)
            Me.panelProperties_SourceRemote.Controls.Add(Me.txtProperties_SourceRemote_Username)
            Me.panelProperties_SourceRemote.Controls.Add(Me.labProperties_SourceRemote_Username)
            Me.panelProperties_SourceRemote.Controls.Add(Me.cmdProperties_SourceRemote_HttpUrlTest)
            Me.panelProperties_SourceRemote.Controls.Add(Me.txtProperties_SourceRemote_HttpUrl)
            Me.panelProperties_SourceRemote.Controls.Add(Me.labProperties_SourceRemote_HttpUrl)
            Me.panelProperties_SourceRemote.Location = New System.Drawing.Point(12, 22)
            Me.panelProperties_SourceRemote.Name = "panelProperties_SourceRemote"
            Me.panelProperties_SourceRemote.Size = New System.Drawing.Size(503, 113)
            Me.panelProperties_SourceRemote.TabIndex = 1
            '
            'MetroLabel1
            '
            Me.MetroLabel1.AutoSize = True
            Me.MetroLabel1.BackColor = System.Drawing.Color.Transparent
            Me.MetroLabel1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.MetroLabel1.ForceAccentedForeColor = True
            Me.MetroLabel1.Location = New System.Drawing.Point(413, 80)
            Me.MetroLabel1.Name = "MetroLabel1"
            Me.MetroLabel1.Size = New System.Drawing.Size(71, 15)
            Me.MetroLabel1.TabIndex = 11
            Me.MetroLabel1.Text = "(in minutes)"
            Me.ToolTip.SetToolTip(Me.MetroLabel1, "Synchronisation Interval|How often to synchronise the local version of the address book with the remote version.")
            '
            'numProperties_SourceRemote_SyncInterval
            '
            Me.numProperties_SourceRemote_SyncInterval.Location = New System.Drawing.Point(282, 78)
            Me.numProperties_SourceRemote_SyncInterval.Maximum = New Decimal(New Integer() {1661992959, 1808227885, 5, 0})
            Me.numProperties_SourceRemote_SyncInterval.Name = "numProperties_SourceRemote_SyncInterval"
            Me.numProperties_SourceRemote_SyncInterval.Size = New System.Drawing.Size(125, 23)
            Me.numProperties_SourceRemote_SyncInterval.TabIndex = 10
            Me.ToolTip.SetToolTip(Me.numProperties_SourceRemote_SyncInterval, "Synchronisation Interval|How often to synchronise the local version of the address book with the remote version.")
            '
            'labProperties_SourceRemote_SyncInterval
            '
            Me.labProperties_SourceRemote_SyncInterval.AutoSize = True
            Me.labProperties_SourceRemote_SyncInterval.BackColor = System.Drawing.Color.Transparent
            Me.labProperties_SourceRemote_SyncInterval.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.labProperties_SourceRemote_SyncInterval.ForceAccentedForeColor = True
            Me.labProperties_SourceRemote_SyncInterval.Location = New System.Drawing.Point(230, 81)
            Me.labProperties_SourceRemote_SyncInterval.Name = "labProperties_SourceRemote_SyncInterval"
            Me.labProperties_SourceRemote_SyncInterval.Size = New System.Drawing.Size(46, 15)
            Me.labProperties_SourceRemote_SyncInterval.TabIndex = 9
            Me.labProperties_SourceRemote_SyncInterval.Text = "&Interval"
            Me.ToolTip.SetToolTip(Me.labProperties_SourceRemote_SyncInterval, "Synchronisation Interval|How often to synchronise the local version of the address book with the remote version.")
            '
            'cboProperties_SourceRemote_SyncType
            '
            Me.cboProperties_SourceRemote_SyncType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
            Me.cboProperties_SourceRemote_SyncType.FormattingEnabled = True
            Me.cboProperties_SourceRemote_SyncType.Location = New System.Drawing.Point(78, 78)
            Me.cboProperties_SourceRemote_SyncType.Name = "cboProperties_SourceRemote_SyncType"
            Me.cboProperties_SourceRemote_SyncType.Size = New System.Drawing.Size(125, 23)
            Me.cboProperties_SourceRemote_SyncType.TabIndex = 8
            Me.ToolTip.SetToolTip(Me.cboProperties_SourceRemote_SyncType, "Synchronisation Type|The type of synchronisation to perform.")
            '
            'labProperties_SourceRemote_SyncType
            '
            Me.labProperties_SourceRemote_SyncType.AutoSize = True
            Me.labProperties_SourceRemote_SyncType.BackColor = System.Drawing.Color.Transparent
            Me.labProperties_SourceRemote_SyncType.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.labProperties_SourceRemote_SyncType.ForceAccentedForeColor = True
            Me.labProperties_SourceRemote_SyncType.Location = New System.Drawing.Point(10, 81)
            Me.labProperties_SourceRemote_SyncType.Name = "labProperties_SourceRemote_SyncType"
            Me.labProperties_SourceRemote_SyncType.Size = New System.Drawing.Size(59, 15)
            Me.labProperties_SourceRemote_SyncType.TabIndex = 7
            Me.labProperties_SourceRemote_SyncType.Text = "&Sync Type"
            Me.ToolTip.SetToolTip(Me.labProperties_SourceRemote_SyncType, "Synchronisation Type|The type of synchronisation to perform.")
            '
            'txtProperties_SourceRemote_Password
            '
            Me.txtProperties_SourceRemote_Password.Location = New System.Drawing.Point(282, 46)
            Me.txtProperties_SourceRemote_Password.Name = "txtProperties_SourceRemote_Password"
            Me.txtProperties_SourceRemote_Password.Size = New System.Drawing.Size(125, 23)
            Me.txtProperties_SourceRemote_Password.TabIndex = 6
            Me.ToolTip.SetToolTip(Me.txtProperties_SourceRemote_Password, "Password|The password (if required) for accessing the entered URL.")
            Me.txtProperties_SourceRemote_Password.UseSystemPasswordChar = True
            '
            'labProperties_SourceRemote_Password
            '
            Me.labProperties_SourceRemote_Password.AutoSize = True
            Me.labProperties_SourceRemote_Password.BackColor = System.Drawing.Color.Transparent
            Me.labProperties_SourceRemote_Password.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.labProperties_SourceRemote_Password.ForceAccentedForeColor = True
            Me.labProperties_SourceRemote_Password.Location = New System.Drawing.Point(219, 49)
            Me.labProperties_SourceRemote_Password.Name = "labProperties_SourceRemote_Password"
            Me.labProperties_SourceRemote_Password.Size = New System.Drawing.Size(57, 15)
            Me.labProperties_SourceRemote_Password.TabIndex = 5
            Me.labProperties_SourceRemote_Password.Text = "&Password"
            Me.ToolTip.SetToolTip(Me.labProperties_SourceRemote_Password, "Password|The password (if required) for accessing the entered URL.")
            '
            'txtProperties_SourceRemote_Username
            '
            Me.txtProperties_SourceRemote_Username.Location = New System.Drawing.Point(78, 46)
            Me.txtProperties_SourceRemote_Username.Name = "txtProperties_SourceRemote_Username"
            Me.txtProperties_SourceRemote_Username.Size = New System.Drawing.Size(125, 23)
            Me.txtProperties_SourceRemote_Username.TabIndex = 4
            Me.ToolTip.SetToolTip(Me.txtProperties_SourceRemote_Username, "Username|The username (if required) for accessing the entered URL.")
            '
            'labProperties_SourceRemote_Username
            '
            Me.labProperties_SourceRemote_Username.AutoSize = True
            Me.labProperties_SourceRemote_Username.BackColor = System.Drawing.Color.Transparent
            Me.labProperties_SourceRemote_Username.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.labProperties_SourceRemote_Username.ForceAccentedForeColor = True
            Me.labProperties_SourceRemote_Username.Location = New System.Drawing.Point(10, 49)
            Me.labProperties_SourceRemote_Username.Name = "labProperties_SourceRemote_Username"
            Me.labProperties_SourceRemote_Username.Size = New System.Drawing.Size(60, 15)
            Me.labProperties_SourceRemote_Username.TabIndex = 3
            Me.labProperties_SourceRemote_Username.Text = "&Username"
            Me.ToolTip.SetToolTip(Me.labProperties_SourceRemote_Username, "Username|The username (if required) for accessing the entered URL.")
            '
            'cmdProperties_SourceRemote_HttpUrlTest
            '
            Me.cmdProperties_SourceRemote_HttpUrlTest.BackColor = System.Drawing.Color.Transparent
            Me.cmdProperties_SourceRemote_HttpUrlTest.Enabled = False
            Me.cmdProperties_SourceRemote_HttpUrlTest.Font = New System.Drawing.Font("Segoe UI", 8.25!)
            Me.cmdProperties_SourceRemote_HttpUrlTest.ForeColorMode = FW.Forms.Controls.Metro.MetroButton.ForeColorModeFlag.Accented
            Me.cmdProperties_SourceRemote_HttpUrlTest.Location = New System.Drawing.Point(409, 12)
            Me.cmdProperties_SourceRemote_HttpUrlTest.Name = "cmdProperties_SourceRemote_HttpUrlTest"
            Me.cmdProperties_SourceRemote_HttpUrlTest.Size = New System.Drawing.Size(75, 23)
            Me.cmdProperties_SourceRemote_HttpUrlTest.TabIndex = 2
            Me.cmdProperties_SourceRemote_HttpUrlTest.Text = "&Test"
            Me.ToolTip.SetToolTip(Me.cmdProperties_SourceRemote_HttpUrlTest, "Test the entered URL to see if an Address Book is present and valid.")
            Me.cmdProperties_SourceRemote_HttpUrlTest.UseVisualStyleBackColor = False
            '
            'txtProperties_SourceRemote_HttpUrl
            '
            Me.txtProperties_SourceRemote_HttpUrl.Location = New System.Drawing.Point(78, 12)
            Me.txtProperties_SourceRemote_HttpUrl.Name = "txtProperties_SourceRemote_HttpUrl"
            Me.txtProperties_SourceRemote_HttpUrl.Size = New System.Drawing.Size(329, 23)
            Me.txtProperties_SourceRemote_HttpUrl.TabIndex = 1
            Me.ToolTip.SetToolTip(Me.txtProperties_SourceRemote_HttpUrl, "HTTP Url|The HTTP address that the Address Book is located at and downloaded from when syncing.")
            '
            'labProperties_SourceRemote_HttpUrl
            '
            Me.labProperties_SourceRemote_HttpUrl.AutoSize = True
            Me.labProperties_SourceRemote_HttpUrl.BackColor = System.Drawing.Color.Transparent
            Me.labProperties_SourceRemote_HttpUrl.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.labProperties_SourceRemote_HttpUrl.ForceAccentedForeColor = True
            Me.labProperties_SourceRemote_HttpUrl.Location = New System.Drawing.Point(15, 16)
            Me.labProperties_SourceRemote_HttpUrl.Name = "labProperties_SourceRemote_HttpUrl"
            Me.labProperties_SourceRemote_HttpUrl.Size = New System.Drawing.Size(53, 15)
            Me.labProperties_SourceRemote_HttpUrl.TabIndex = 0
            Me.labProperties_SourceRemote_HttpUrl.Text = "&HTTP Url"
            Me.ToolTip.SetToolTip(Me.labProperties_SourceRemote_HttpUrl, "HTTP Url|The HTTP address that the Address Book is located at and downloaded from when syncing.")
            '
            'panelProperties_SourceLocal
            '
            Me.panelProperties_SourceLocal.Controls.Add(Me.labProperties_PanelSourceLocalNoSettings)
            Me.panelProperties_SourceLocal.Location = New System.Drawing.Point(12, 22)
            Me.panelProperties_SourceLocal.Name = "panelProperties_SourceLocal"
            Me.panelProperties_SourceLocal.Size = New System.Drawing.Size(503, 113)
            Me.panelProperties_SourceLocal.TabIndex = 0
            '
            'labProperties_PanelSourceLocalNoSettings
            '
            Me.labProperties_PanelSourceLocalNoSettings.BackColor = System.Drawing.Color.Transparent
            Me.labProperties_PanelSourceLocalNoSettings.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.labProperties_PanelSourceLocalNoSettings.ForceAccentedForeColor = True
            Me.labProperties_PanelSourceLocalNoSettings.Location = New System.Drawing.Point(100, 39)
            Me.labProperties_PanelSourceLocalNoSettings.Name = "labProperties_PanelSourceLocalNoSettings"
            Me.labProperties_PanelSourceLocalNoSettings.Size = New System.Drawing.Size(313, 41)
            Me.labProperties_PanelSourceLocalNoSettings.TabIndex = 1
            Me.labProperties_PanelSourceLocalNoSettings.Text = "Local sources are stored within your AppData directory." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "There are no settings to change."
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
            'AddressBookManager
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.ClientSize = New System.Drawing.Size(629, 540)
            Me.Controls.Add(Me.tbrMain)
            Me.Controls.Add(Me.lvwBooks)
            Me.Controls.Add(Me.panelProperties)
            Me.FormStyle = FW.Forms.MetroForm.FormStyles.Dialog
            Me.MaximizeBox = False
            Me.MinimizeBox = False
            Me.MinimumSize = New System.Drawing.Size(225, 67)
            Me.Name = "AddressBookManager"
            Me.ShowIcon = False
            Me.ShowInTaskbar = False
            Me.Sizable = False
            Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
            Me.Text = "Address Book Manager"
            Me.TextLeftEdge = 16
            Me.TextTopEdge = 5
            Me.WindowButtonsVisible = True
            Me.Controls.SetChildIndex(Me.panelProperties, 0)
            Me.Controls.SetChildIndex(Me.WindowSizerBottom, 0)
            Me.Controls.SetChildIndex(Me.WindowSizerRight, 0)
            Me.Controls.SetChildIndex(Me.WindowSizerLeft, 0)
            Me.Controls.SetChildIndex(Me.WindowSizerBottomRight, 0)
            Me.Controls.SetChildIndex(Me.lvwBooks, 0)
            Me.Controls.SetChildIndex(Me.tbrMain, 0)
            Me.Controls.SetChildIndex(Me.WindowButtons, 0)
            Me.tbrMain.ResumeLayout(False)
            Me.tbrMain.PerformLayout()
            Me.panelProperties.ResumeLayout(False)
            Me.panelProperties.PerformLayout()
            Me.grpProperty_Source.ResumeLayout(False)
            Me.panelProperties_SourceRemote.ResumeLayout(False)
            Me.panelProperties_SourceRemote.PerformLayout()
            CType(Me.numProperties_SourceRemote_SyncInterval, System.ComponentModel.ISupportInitialize).EndInit()
            Me.panelProperties_SourceLocal.ResumeLayout(False)
            Me.ResumeLayout(False)
            Me.PerformLayout()

        End Sub

        Friend WithEvents lvwBooks As FW.Forms.Controls.ListView
        Friend WithEvents lvwBooks_Name As System.Windows.Forms.ColumnHeader
        Friend WithEvents lvwBooks_Description As System.Windows.Forms.ColumnHeader
        Friend WithEvents lvwBooks_Source As System.Windows.Forms.ColumnHeader
        Friend WithEvents tbrMain As System.Windows.Forms.ToolStrip
        Friend WithEvents tbrMain_Add As System.Windows.Forms.ToolStripButton
        Friend WithEvents tbrMain_Remove As System.Windows.Forms.ToolStripButton
        Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
        Friend WithEvents tbrMain_Import As System.Windows.Forms.ToolStripButton
        Friend WithEvents tbrMain_Export As System.Windows.Forms.ToolStripButton
        Friend WithEvents panelProperties As System.Windows.Forms.Panel
        Friend WithEvents txtProperty_Name As System.Windows.Forms.TextBox
        Friend WithEvents labProperty_Name As FW.Forms.Controls.Metro.MetroLabel
        Friend WithEvents txtProperty_Description As System.Windows.Forms.TextBox
        Friend WithEvents labProperty_Description As FW.Forms.Controls.Metro.MetroLabel
        Friend WithEvents cboProperty_Source As FW.Forms.Controls.ComboBoxEx
        Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
        Friend WithEvents tbrMain_Sync As System.Windows.Forms.ToolStripButton
        Friend WithEvents grpProperty_Source As FW.Forms.Controls.Metro.MetroGroupBox
        Friend WithEvents panelProperties_SourceRemote As System.Windows.Forms.Panel
        Friend WithEvents panelProperties_SourceLocal As System.Windows.Forms.Panel
        Friend WithEvents labProperties_PanelSourceLocalNoSettings As FW.Forms.Controls.Metro.MetroLabel
        Friend WithEvents cmdProperties_SourceRemote_HttpUrlTest As FW.Forms.Controls.Metro.MetroButton
        Friend WithEvents txtProperties_SourceRemote_HttpUrl As System.Windows.Forms.TextBox
        Friend WithEvents labProperties_SourceRemote_HttpUrl As FW.Forms.Controls.Metro.MetroLabel
        Friend WithEvents dlgOpen As System.Windows.Forms.OpenFileDialog
        Friend WithEvents dlgSave As System.Windows.Forms.SaveFileDialog
        Friend WithEvents ToolTip As FW.Forms.Controls.ToolTipEx
        Friend WithEvents txtProperties_SourceRemote_Password As System.Windows.Forms.TextBox
        Friend WithEvents labProperties_SourceRemote_Password As FW.Forms.Controls.Metro.MetroLabel
        Friend WithEvents txtProperties_SourceRemote_Username As System.Windows.Forms.TextBox
        Friend WithEvents labProperties_SourceRemote_Username As FW.Forms.Controls.Metro.MetroLabel
        Friend WithEvents cboProperties_SourceRemote_SyncType As System.Windows.Forms.ComboBox
        Friend WithEvents labProperties_SourceRemote_SyncType As FW.Forms.Controls.Metro.MetroLabel
        Friend WithEvents numProperties_SourceRemote_SyncInterval As System.Windows.Forms.NumericUpDown
        Friend WithEvents labProperties_SourceRemote_SyncInterval As FW.Forms.Controls.Metro.MetroLabel
        Friend WithEvents MetroLabel1 As FW.Forms.Controls.Metro.MetroLabel
        Friend WithEvents labProperties_SourceRemote_ReadOnly As FW.Forms.Controls.Metro.MetroLabel
        Friend WithEvents chkProperties_SourceRemote_ReadOnly As FW.Forms.Controls.Metro.MetroCheckBox

    End Class

End Namespace
