Namespace Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<System.Xml.Serialization.XmlType("WoLEX.Forms.Editions")> _
Partial Class Editions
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Editions))
        Me.MetroLabel1 = New FW.Forms.Controls.Metro.MetroLabel()
        Me.MetroLabel2 = New FW.Forms.Controls.Metro.MetroLabel()
        Me.MetroLabel3 = New FW.Forms.Controls.Metro.MetroLabel()
        Me.MetroLabel5 = New FW.Forms.Controls.Metro.MetroLabel()
        Me.MetroLabel6 = New FW.Forms.Controls.Metro.MetroLabel()
        Me.MetroLabel7 = New FW.Forms.Controls.Metro.MetroLabel()
        Me.MetroLabel8 = New FW.Forms.Controls.Metro.MetroLabel()
        Me.MetroLabel10 = New FW.Forms.Controls.Metro.MetroLabel()
        Me.MetroLabel11 = New FW.Forms.Controls.Metro.MetroLabel()
        Me.ToolTip = New FW.Forms.Controls.ToolTipEx(Me.components)
        Me.MetroLabel19 = New FW.Forms.Controls.Metro.MetroLabel()
        Me.lnkUpgradeInformation = New System.Windows.Forms.LinkLabel()
        Me.MetroLabel4 = New FW.Forms.Controls.Metro.MetroLabel()
        Me.MetroLabel14 = New FW.Forms.Controls.Metro.MetroLabel()
        Me.MetroLabel16 = New FW.Forms.Controls.Metro.MetroLabel()
        Me.MetroLabel20 = New FW.Forms.Controls.Metro.MetroLabel()
        Me.labIntroduction = New FW.Forms.Controls.Metro.MetroLabel()
        Me.labUpgradeInformation = New FW.Forms.Controls.Metro.MetroLabel()
        Me.tmrFlashCurrentEdition = New System.Windows.Forms.Timer(Me.components)
        Me.gridFeatures = New FW.Forms.Controls.ItemGrid()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PictureBox13 = New System.Windows.Forms.PictureBox()
        Me.PictureBox14 = New System.Windows.Forms.PictureBox()
        Me.PictureBox15 = New System.Windows.Forms.PictureBox()
        Me.PictureBox16 = New System.Windows.Forms.PictureBox()
        Me.PictureBox17 = New System.Windows.Forms.PictureBox()
        Me.PictureBox18 = New System.Windows.Forms.PictureBox()
        Me.PictureBox7 = New System.Windows.Forms.PictureBox()
        Me.PictureBox10 = New System.Windows.Forms.PictureBox()
        Me.PictureBox12 = New System.Windows.Forms.PictureBox()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.PictureBox11 = New System.Windows.Forms.PictureBox()
        Me.MetroLabel15 = New FW.Forms.Controls.Metro.MetroLabel()
        Me.MetroLabel18 = New FW.Forms.Controls.Metro.MetroLabel()
        Me.MetroLabel13 = New FW.Forms.Controls.Metro.MetroLabel()
        Me.PictureBox9 = New System.Windows.Forms.PictureBox()
        Me.PictureBox6 = New System.Windows.Forms.PictureBox()
        Me.MetroLabel9 = New FW.Forms.Controls.Metro.MetroLabel()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.MetroLabel17 = New FW.Forms.Controls.Metro.MetroLabel()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.MetroLabel12 = New FW.Forms.Controls.Metro.MetroLabel()
        Me.gridFeatures.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'WindowSizerBottom
        '
        Me.WindowSizerBottom.Location = New System.Drawing.Point(2, 486)
        Me.WindowSizerBottom.Size = New System.Drawing.Size(434, 10)
        '
        'WindowSizerBottomRight
        '
        Me.WindowSizerBottomRight.Location = New System.Drawing.Point(436, 478)
        '
        'WindowSizerRight
        '
        Me.WindowSizerRight.Location = New System.Drawing.Point(447, 30)
        Me.WindowSizerRight.Size = New System.Drawing.Size(9, 456)
        '
        'WindowSizerLeft
        '
        Me.WindowSizerLeft.Size = New System.Drawing.Size(9, 456)
        '
        'WindowButtons
        '
        Me.WindowButtons.Location = New System.Drawing.Point(432, 1)
        Me.WindowButtons.Size = New System.Drawing.Size(24, 23)
        '
        'MetroLabel1
        '
        Me.MetroLabel1.AutoSize = True
        Me.MetroLabel1.BackColor = System.Drawing.Color.Transparent
        Me.MetroLabel1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MetroLabel1.Location = New System.Drawing.Point(166, 105)
        Me.MetroLabel1.Name = "MetroLabel1"
        Me.MetroLabel1.Size = New System.Drawing.Size(60, 15)
        Me.MetroLabel1.TabIndex = 12
        Me.MetroLabel1.Text = "Freeware"
        Me.MetroLabel1.ThemeColor = FW.Themes.AccentedColor.Fine
        '
        'MetroLabel2
        '
        Me.MetroLabel2.AutoSize = True
        Me.MetroLabel2.BackColor = System.Drawing.Color.Transparent
        Me.MetroLabel2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MetroLabel2.Location = New System.Drawing.Point(251, 105)
        Me.MetroLabel2.Name = "MetroLabel2"
        Me.MetroLabel2.Size = New System.Drawing.Size(41, 15)
        Me.MetroLabel2.TabIndex = 13
        Me.MetroLabel2.Text = "Home"
        Me.MetroLabel2.ThemeColor = FW.Themes.AccentedColor.Fine
        '
        'MetroLabel3
        '
        Me.MetroLabel3.AutoSize = True
        Me.MetroLabel3.BackColor = System.Drawing.Color.Transparent
        Me.MetroLabel3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MetroLabel3.Location = New System.Drawing.Point(319, 105)
        Me.MetroLabel3.Name = "MetroLabel3"
        Me.MetroLabel3.Size = New System.Drawing.Size(64, 15)
        Me.MetroLabel3.TabIndex = 14
        Me.MetroLabel3.Text = "Enterprise"
        Me.MetroLabel3.ThemeColor = FW.Themes.AccentedColor.Fine
        '
        'MetroLabel5
        '
        Me.MetroLabel5.BackColor = System.Drawing.Color.Transparent
        Me.MetroLabel5.IgnoreTextFlags = True
        Me.MetroLabel5.Location = New System.Drawing.Point(45, 280)
        Me.MetroLabel5.Name = "MetroLabel5"
        Me.MetroLabel5.Size = New System.Drawing.Size(100, 15)
        Me.MetroLabel5.TabIndex = 16
        Me.MetroLabel5.Text = "Staggered Wake"
        Me.MetroLabel5.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.MetroLabel5.ThemeColor = FW.Themes.AccentedColor.Fine
        Me.ToolTip.SetToolTip(Me.MetroLabel5, resources.GetString("MetroLabel5.ToolTip"))
        '
        'MetroLabel6
        '
        Me.MetroLabel6.BackColor = System.Drawing.Color.Transparent
        Me.MetroLabel6.IgnoreTextFlags = True
        Me.MetroLabel6.Location = New System.Drawing.Point(45, 205)
        Me.MetroLabel6.Name = "MetroLabel6"
        Me.MetroLabel6.Size = New System.Drawing.Size(100, 15)
        Me.MetroLabel6.TabIndex = 19
        Me.MetroLabel6.Text = "Goto Frontend"
        Me.MetroLabel6.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.MetroLabel6.ThemeColor = FW.Themes.AccentedColor.Fine
        Me.ToolTip.SetToolTip(Me.MetroLabel6, "Devices have a Frontend property that allows you to specify a website to go to wh" & _
        "en selecting a device and clicking on the Goto Frontend menu item.")
        '
        'MetroLabel7
        '
        Me.MetroLabel7.BackColor = System.Drawing.Color.Transparent
        Me.MetroLabel7.IgnoreTextFlags = True
        Me.MetroLabel7.Location = New System.Drawing.Point(45, 255)
        Me.MetroLabel7.Name = "MetroLabel7"
        Me.MetroLabel7.Size = New System.Drawing.Size(100, 15)
        Me.MetroLabel7.TabIndex = 23
        Me.MetroLabel7.Text = "Wake via File"
        Me.MetroLabel7.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.MetroLabel7.ThemeColor = FW.Themes.AccentedColor.Fine
        Me.ToolTip.SetToolTip(Me.MetroLabel7, "WoLEX can be told to wake up devices via a text file containing the MAC addresses" & _
        " of the devices to wake using the command-line.")
        '
        'MetroLabel8
        '
        Me.MetroLabel8.BackColor = System.Drawing.Color.Transparent
        Me.MetroLabel8.IgnoreTextFlags = True
        Me.MetroLabel8.Location = New System.Drawing.Point(45, 230)
        Me.MetroLabel8.Name = "MetroLabel8"
        Me.MetroLabel8.Size = New System.Drawing.Size(100, 15)
        Me.MetroLabel8.TabIndex = 27
        Me.MetroLabel8.Text = "Logitech G15/G19"
        Me.MetroLabel8.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.MetroLabel8.ThemeColor = FW.Themes.AccentedColor.Fine
        Me.ToolTip.SetToolTip(Me.MetroLabel8, "Support is available for displaying the address book on the integrated LCD screen" & _
        " on Logitech G15 and G19 keyboards.")
        '
        'MetroLabel10
        '
        Me.MetroLabel10.BackColor = System.Drawing.Color.Transparent
        Me.MetroLabel10.IgnoreTextFlags = True
        Me.MetroLabel10.Location = New System.Drawing.Point(45, 355)
        Me.MetroLabel10.Name = "MetroLabel10"
        Me.MetroLabel10.Size = New System.Drawing.Size(100, 15)
        Me.MetroLabel10.TabIndex = 29
        Me.MetroLabel10.Text = "Total Devices"
        Me.MetroLabel10.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.MetroLabel10.ThemeColor = FW.Themes.AccentedColor.Fine
        Me.ToolTip.SetToolTip(Me.MetroLabel10, "The total number of devices that can be within the address book at the same time.")
        '
        'MetroLabel11
        '
        Me.MetroLabel11.BackColor = System.Drawing.Color.Transparent
        Me.MetroLabel11.IgnoreTextFlags = True
        Me.MetroLabel11.Location = New System.Drawing.Point(45, 380)
        Me.MetroLabel11.Name = "MetroLabel11"
        Me.MetroLabel11.Size = New System.Drawing.Size(100, 15)
        Me.MetroLabel11.TabIndex = 30
        Me.MetroLabel11.Text = "Total Actions"
        Me.MetroLabel11.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.MetroLabel11.ThemeColor = FW.Themes.AccentedColor.Fine
        Me.ToolTip.SetToolTip(Me.MetroLabel11, "The total number of custom actions that can be defined at once.")
        '
        'ToolTip
        '
        Me.ToolTip.AutoPopDelay = 32766
        Me.ToolTip.FieldSeparator = New Char() {"|"c}
        Me.ToolTip.InitialDelay = 500
        Me.ToolTip.OwnerDraw = True
        Me.ToolTip.ReshowDelay = 100
        Me.ToolTip.SubtitleColor = System.Drawing.SystemColors.HotTrack
        '
        'MetroLabel19
        '
        Me.MetroLabel19.BackColor = System.Drawing.Color.Transparent
        Me.MetroLabel19.IgnoreTextFlags = True
        Me.MetroLabel19.Location = New System.Drawing.Point(7, 305)
        Me.MetroLabel19.Name = "MetroLabel19"
        Me.MetroLabel19.Size = New System.Drawing.Size(138, 15)
        Me.MetroLabel19.TabIndex = 34
        Me.MetroLabel19.Text = "Multiple Address Books"
        Me.MetroLabel19.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.MetroLabel19.ThemeColor = FW.Themes.AccentedColor.Fine
        Me.ToolTip.SetToolTip(Me.MetroLabel19, "Multiple address books can be created; each address book contains its own list of" & _
        " devices.")
        '
        'lnkUpgradeInformation
        '
        Me.lnkUpgradeInformation.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lnkUpgradeInformation.AutoSize = True
        Me.lnkUpgradeInformation.BackColor = System.Drawing.Color.Transparent
        Me.lnkUpgradeInformation.Location = New System.Drawing.Point(135, 464)
        Me.lnkUpgradeInformation.Name = "lnkUpgradeInformation"
        Me.lnkUpgradeInformation.Size = New System.Drawing.Size(190, 15)
        Me.lnkUpgradeInformation.TabIndex = 33
        Me.lnkUpgradeInformation.TabStop = True
        Me.lnkUpgradeInformation.Text = "Click here for &upgrade information"
        Me.ToolTip.SetToolTip(Me.lnkUpgradeInformation, "&Upgrade Information|View the WoLEX website in the system's default web-browser...")
        '
        'MetroLabel4
        '
        Me.MetroLabel4.BackColor = System.Drawing.Color.Transparent
        Me.MetroLabel4.IgnoreTextFlags = True
        Me.MetroLabel4.Location = New System.Drawing.Point(28, 130)
        Me.MetroLabel4.Name = "MetroLabel4"
        Me.MetroLabel4.Size = New System.Drawing.Size(117, 15)
        Me.MetroLabel4.TabIndex = 35
        Me.MetroLabel4.Text = "Standard Feature Set"
        Me.MetroLabel4.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.MetroLabel4.ThemeColor = FW.Themes.AccentedColor.Fine
        Me.ToolTip.SetToolTip(Me.MetroLabel4, "All features are available in the free edition except for those listed below.")
        '
        'MetroLabel14
        '
        Me.MetroLabel14.BackColor = System.Drawing.Color.Transparent
        Me.MetroLabel14.IgnoreTextFlags = True
        Me.MetroLabel14.Location = New System.Drawing.Point(45, 155)
        Me.MetroLabel14.Name = "MetroLabel14"
        Me.MetroLabel14.Size = New System.Drawing.Size(100, 15)
        Me.MetroLabel14.TabIndex = 36
        Me.MetroLabel14.Text = "Instrumentation"
        Me.MetroLabel14.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.MetroLabel14.ThemeColor = FW.Themes.AccentedColor.Fine
        Me.ToolTip.SetToolTip(Me.MetroLabel14, resources.GetString("MetroLabel14.ToolTip"))
        '
        'MetroLabel16
        '
        Me.MetroLabel16.BackColor = System.Drawing.Color.Transparent
        Me.MetroLabel16.IgnoreTextFlags = True
        Me.MetroLabel16.Location = New System.Drawing.Point(45, 181)
        Me.MetroLabel16.Name = "MetroLabel16"
        Me.MetroLabel16.Size = New System.Drawing.Size(100, 15)
        Me.MetroLabel16.TabIndex = 37
        Me.MetroLabel16.Text = "Auto Discovery"
        Me.MetroLabel16.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.MetroLabel16.ThemeColor = FW.Themes.AccentedColor.Fine
        Me.ToolTip.SetToolTip(Me.MetroLabel16, "Any devices that your computer has ""seen"" will be displayed in a list so you can q" & _
        "uickly add them to the address book without having to manually find out their IP" & _
        " and MAC addresses.")
        '
        'MetroLabel20
        '
        Me.MetroLabel20.BackColor = System.Drawing.Color.Transparent
        Me.MetroLabel20.IgnoreTextFlags = True
        Me.MetroLabel20.Location = New System.Drawing.Point(7, 330)
        Me.MetroLabel20.Name = "MetroLabel20"
        Me.MetroLabel20.Size = New System.Drawing.Size(138, 15)
        Me.MetroLabel20.TabIndex = 38
        Me.MetroLabel20.Text = "Remote Address Books"
        Me.MetroLabel20.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.MetroLabel20.ThemeColor = FW.Themes.AccentedColor.Fine
        Me.ToolTip.SetToolTip(Me.MetroLabel20, resources.GetString("MetroLabel20.ToolTip"))
        '
        'labIntroduction
        '
        Me.labIntroduction.BackColor = System.Drawing.Color.Transparent
        Me.labIntroduction.Location = New System.Drawing.Point(31, 57)
        Me.labIntroduction.Name = "labIntroduction"
        Me.labIntroduction.Size = New System.Drawing.Size(396, 38)
        Me.labIntroduction.TabIndex = 31
        Me.labIntroduction.Text = "Listed below are the available editions of Wake On LAN Ex. Your current version " & _
        "is highlighted with a column of colour. Cursor a feature for info."
        '
        'labUpgradeInformation
        '
        Me.labUpgradeInformation.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.labUpgradeInformation.BackColor = System.Drawing.Color.Transparent
        Me.labUpgradeInformation.Location = New System.Drawing.Point(27, 422)
        Me.labUpgradeInformation.Name = "labUpgradeInformation"
        Me.labUpgradeInformation.Size = New System.Drawing.Size(393, 34)
        Me.labUpgradeInformation.TabIndex = 32
        Me.labUpgradeInformation.Text = "If you would like to upgrade your version of WoLEX, then click on the link below " & _
        "to be taken to the WoLEX website."
        '
        'tmrFlashCurrentEdition
        '
        Me.tmrFlashCurrentEdition.Interval = 16
        '
        'gridFeatures
        '
        Me.gridFeatures.BackColor = System.Drawing.Color.Transparent
        Me.gridFeatures.ColumnCount = 3
        Me.gridFeatures.Controls.Add(Me.PictureBox1)
        Me.gridFeatures.Controls.Add(Me.PictureBox13)
        Me.gridFeatures.Controls.Add(Me.PictureBox14)
        Me.gridFeatures.Controls.Add(Me.PictureBox15)
        Me.gridFeatures.Controls.Add(Me.PictureBox16)
        Me.gridFeatures.Controls.Add(Me.PictureBox17)
        Me.gridFeatures.Controls.Add(Me.PictureBox18)
        Me.gridFeatures.Controls.Add(Me.PictureBox7)
        Me.gridFeatures.Controls.Add(Me.PictureBox10)
        Me.gridFeatures.Controls.Add(Me.PictureBox12)
        Me.gridFeatures.Controls.Add(Me.PictureBox5)
        Me.gridFeatures.Controls.Add(Me.PictureBox11)
        Me.gridFeatures.Controls.Add(Me.MetroLabel15)
        Me.gridFeatures.Controls.Add(Me.MetroLabel18)
        Me.gridFeatures.Controls.Add(Me.MetroLabel13)
        Me.gridFeatures.Controls.Add(Me.PictureBox9)
        Me.gridFeatures.Controls.Add(Me.PictureBox6)
        Me.gridFeatures.Controls.Add(Me.MetroLabel9)
        Me.gridFeatures.Controls.Add(Me.PictureBox4)
        Me.gridFeatures.Controls.Add(Me.MetroLabel17)
        Me.gridFeatures.Controls.Add(Me.PictureBox2)
        Me.gridFeatures.Controls.Add(Me.MetroLabel12)
        Me.gridFeatures.ForeColor = System.Drawing.Color.Black
        Me.gridFeatures.GridColor = System.Drawing.SystemColors.ScrollBar
        Me.gridFeatures.HighlightColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.gridFeatures.HighlightColumn = Nothing
        Me.gridFeatures.HighlightRow = Nothing
        Me.gridFeatures.Location = New System.Drawing.Point(157, 125)
        Me.gridFeatures.Name = "gridFeatures"
        Me.gridFeatures.RowCount = 11
        Me.gridFeatures.Size = New System.Drawing.Size(232, 276)
        Me.gridFeatures.TabIndex = 11
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(32, 5)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 54
        Me.PictureBox1.TabStop = False
        '
        'PictureBox13
        '
        Me.PictureBox13.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox13.Image = CType(resources.GetObject("PictureBox13.Image"), System.Drawing.Image)
        Me.PictureBox13.Location = New System.Drawing.Point(108, 130)
        Me.PictureBox13.Name = "PictureBox13"
        Me.PictureBox13.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox13.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox13.TabIndex = 53
        Me.PictureBox13.TabStop = False
        '
        'PictureBox14
        '
        Me.PictureBox14.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox14.Image = CType(resources.GetObject("PictureBox14.Image"), System.Drawing.Image)
        Me.PictureBox14.Location = New System.Drawing.Point(108, 105)
        Me.PictureBox14.Name = "PictureBox14"
        Me.PictureBox14.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox14.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox14.TabIndex = 52
        Me.PictureBox14.TabStop = False
        '
        'PictureBox15
        '
        Me.PictureBox15.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox15.Image = CType(resources.GetObject("PictureBox15.Image"), System.Drawing.Image)
        Me.PictureBox15.Location = New System.Drawing.Point(108, 80)
        Me.PictureBox15.Name = "PictureBox15"
        Me.PictureBox15.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox15.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox15.TabIndex = 51
        Me.PictureBox15.TabStop = False
        '
        'PictureBox16
        '
        Me.PictureBox16.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox16.Image = CType(resources.GetObject("PictureBox16.Image"), System.Drawing.Image)
        Me.PictureBox16.Location = New System.Drawing.Point(108, 55)
        Me.PictureBox16.Name = "PictureBox16"
        Me.PictureBox16.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox16.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox16.TabIndex = 50
        Me.PictureBox16.TabStop = False
        '
        'PictureBox17
        '
        Me.PictureBox17.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox17.Image = CType(resources.GetObject("PictureBox17.Image"), System.Drawing.Image)
        Me.PictureBox17.Location = New System.Drawing.Point(108, 30)
        Me.PictureBox17.Name = "PictureBox17"
        Me.PictureBox17.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox17.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox17.TabIndex = 49
        Me.PictureBox17.TabStop = False
        '
        'PictureBox18
        '
        Me.PictureBox18.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox18.Image = CType(resources.GetObject("PictureBox18.Image"), System.Drawing.Image)
        Me.PictureBox18.Location = New System.Drawing.Point(108, 5)
        Me.PictureBox18.Name = "PictureBox18"
        Me.PictureBox18.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox18.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox18.TabIndex = 48
        Me.PictureBox18.TabStop = False
        '
        'PictureBox7
        '
        Me.PictureBox7.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox7.Image = CType(resources.GetObject("PictureBox7.Image"), System.Drawing.Image)
        Me.PictureBox7.Location = New System.Drawing.Point(185, 205)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox7.TabIndex = 47
        Me.PictureBox7.TabStop = False
        '
        'PictureBox10
        '
        Me.PictureBox10.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox10.Image = CType(resources.GetObject("PictureBox10.Image"), System.Drawing.Image)
        Me.PictureBox10.Location = New System.Drawing.Point(185, 180)
        Me.PictureBox10.Name = "PictureBox10"
        Me.PictureBox10.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox10.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox10.TabIndex = 46
        Me.PictureBox10.TabStop = False
        '
        'PictureBox12
        '
        Me.PictureBox12.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox12.Image = CType(resources.GetObject("PictureBox12.Image"), System.Drawing.Image)
        Me.PictureBox12.Location = New System.Drawing.Point(185, 155)
        Me.PictureBox12.Name = "PictureBox12"
        Me.PictureBox12.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox12.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox12.TabIndex = 45
        Me.PictureBox12.TabStop = False
        '
        'PictureBox5
        '
        Me.PictureBox5.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox5.Image = CType(resources.GetObject("PictureBox5.Image"), System.Drawing.Image)
        Me.PictureBox5.Location = New System.Drawing.Point(185, 130)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox5.TabIndex = 44
        Me.PictureBox5.TabStop = False
        '
        'PictureBox11
        '
        Me.PictureBox11.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox11.Image = CType(resources.GetObject("PictureBox11.Image"), System.Drawing.Image)
        Me.PictureBox11.Location = New System.Drawing.Point(185, 105)
        Me.PictureBox11.Name = "PictureBox11"
        Me.PictureBox11.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox11.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox11.TabIndex = 42
        Me.PictureBox11.TabStop = False
        '
        'MetroLabel15
        '
        Me.MetroLabel15.BackColor = System.Drawing.Color.Transparent
        Me.MetroLabel15.IgnoreTextFlags = True
        Me.MetroLabel15.Location = New System.Drawing.Point(157, 253)
        Me.MetroLabel15.Name = "MetroLabel15"
        Me.MetroLabel15.Size = New System.Drawing.Size(72, 21)
        Me.MetroLabel15.TabIndex = 40
        Me.MetroLabel15.Text = "unlimited"
        Me.MetroLabel15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MetroLabel18
        '
        Me.MetroLabel18.BackColor = System.Drawing.Color.Transparent
        Me.MetroLabel18.IgnoreTextFlags = True
        Me.MetroLabel18.Location = New System.Drawing.Point(3, 253)
        Me.MetroLabel18.Name = "MetroLabel18"
        Me.MetroLabel18.Size = New System.Drawing.Size(72, 21)
        Me.MetroLabel18.TabIndex = 37
        Me.MetroLabel18.Text = "1"
        Me.MetroLabel18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MetroLabel13
        '
        Me.MetroLabel13.BackColor = System.Drawing.Color.Transparent
        Me.MetroLabel13.IgnoreTextFlags = True
        Me.MetroLabel13.Location = New System.Drawing.Point(157, 228)
        Me.MetroLabel13.Name = "MetroLabel13"
        Me.MetroLabel13.Size = New System.Drawing.Size(72, 20)
        Me.MetroLabel13.TabIndex = 36
        Me.MetroLabel13.Text = "unlimited"
        Me.MetroLabel13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PictureBox9
        '
        Me.PictureBox9.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox9.Image = CType(resources.GetObject("PictureBox9.Image"), System.Drawing.Image)
        Me.PictureBox9.Location = New System.Drawing.Point(185, 80)
        Me.PictureBox9.Name = "PictureBox9"
        Me.PictureBox9.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox9.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox9.TabIndex = 32
        Me.PictureBox9.TabStop = False
        '
        'PictureBox6
        '
        Me.PictureBox6.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox6.Image = CType(resources.GetObject("PictureBox6.Image"), System.Drawing.Image)
        Me.PictureBox6.Location = New System.Drawing.Point(185, 55)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox6.TabIndex = 26
        Me.PictureBox6.TabStop = False
        '
        'MetroLabel9
        '
        Me.MetroLabel9.BackColor = System.Drawing.Color.Transparent
        Me.MetroLabel9.IgnoreTextFlags = True
        Me.MetroLabel9.Location = New System.Drawing.Point(3, 228)
        Me.MetroLabel9.Name = "MetroLabel9"
        Me.MetroLabel9.Size = New System.Drawing.Size(72, 20)
        Me.MetroLabel9.TabIndex = 33
        Me.MetroLabel9.Text = "5"
        Me.MetroLabel9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PictureBox4
        '
        Me.PictureBox4.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(185, 30)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox4.TabIndex = 22
        Me.PictureBox4.TabStop = False
        '
        'MetroLabel17
        '
        Me.MetroLabel17.BackColor = System.Drawing.Color.Transparent
        Me.MetroLabel17.IgnoreTextFlags = True
        Me.MetroLabel17.Location = New System.Drawing.Point(80, 253)
        Me.MetroLabel17.Name = "MetroLabel17"
        Me.MetroLabel17.Size = New System.Drawing.Size(72, 21)
        Me.MetroLabel17.TabIndex = 38
        Me.MetroLabel17.Text = "25"
        Me.MetroLabel17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(185, 5)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 18
        Me.PictureBox2.TabStop = False
        '
        'MetroLabel12
        '
        Me.MetroLabel12.BackColor = System.Drawing.Color.Transparent
        Me.MetroLabel12.IgnoreTextFlags = True
        Me.MetroLabel12.Location = New System.Drawing.Point(80, 228)
        Me.MetroLabel12.Name = "MetroLabel12"
        Me.MetroLabel12.Size = New System.Drawing.Size(72, 20)
        Me.MetroLabel12.TabIndex = 34
        Me.MetroLabel12.Text = "50"
        Me.MetroLabel12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Editions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(456, 497)
        Me.Controls.Add(Me.MetroLabel20)
        Me.Controls.Add(Me.MetroLabel16)
        Me.Controls.Add(Me.MetroLabel14)
        Me.Controls.Add(Me.MetroLabel4)
        Me.Controls.Add(Me.MetroLabel19)
        Me.Controls.Add(Me.lnkUpgradeInformation)
        Me.Controls.Add(Me.labUpgradeInformation)
        Me.Controls.Add(Me.labIntroduction)
        Me.Controls.Add(Me.MetroLabel3)
        Me.Controls.Add(Me.MetroLabel2)
        Me.Controls.Add(Me.MetroLabel1)
        Me.Controls.Add(Me.gridFeatures)
        Me.Controls.Add(Me.MetroLabel11)
        Me.Controls.Add(Me.MetroLabel10)
        Me.Controls.Add(Me.MetroLabel8)
        Me.Controls.Add(Me.MetroLabel7)
        Me.Controls.Add(Me.MetroLabel6)
        Me.Controls.Add(Me.MetroLabel5)
        Me.FormStyle = FW.Forms.MetroForm.FormStyles.Tool
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(225, 67)
        Me.Name = "Editions"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Sizable = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Editions"
        Me.TextLeftEdge = 16
        Me.TextTopEdge = 5
        Me.WatermarkImage = My.Resources.Resources.earth2_faded
        Me.WatermarkImageOffset = New System.Drawing.Point(27, 0)
        Me.WatermarkStartup = FW.Forms.MetroForm.WatermarkStartups.Popup
        Me.WindowButtonsVisible = True
        Me.Controls.SetChildIndex(Me.WindowSizerBottom, 0)
        Me.Controls.SetChildIndex(Me.WindowSizerRight, 0)
        Me.Controls.SetChildIndex(Me.WindowSizerLeft, 0)
        Me.Controls.SetChildIndex(Me.WindowSizerBottomRight, 0)
        Me.Controls.SetChildIndex(Me.WindowButtons, 0)
        Me.Controls.SetChildIndex(Me.MetroLabel5, 0)
        Me.Controls.SetChildIndex(Me.MetroLabel6, 0)
        Me.Controls.SetChildIndex(Me.MetroLabel7, 0)
        Me.Controls.SetChildIndex(Me.MetroLabel8, 0)
        Me.Controls.SetChildIndex(Me.MetroLabel10, 0)
        Me.Controls.SetChildIndex(Me.MetroLabel11, 0)
        Me.Controls.SetChildIndex(Me.gridFeatures, 0)
        Me.Controls.SetChildIndex(Me.MetroLabel1, 0)
        Me.Controls.SetChildIndex(Me.MetroLabel2, 0)
        Me.Controls.SetChildIndex(Me.MetroLabel3, 0)
        Me.Controls.SetChildIndex(Me.labIntroduction, 0)
        Me.Controls.SetChildIndex(Me.labUpgradeInformation, 0)
        Me.Controls.SetChildIndex(Me.lnkUpgradeInformation, 0)
        Me.Controls.SetChildIndex(Me.MetroLabel19, 0)
        Me.Controls.SetChildIndex(Me.MetroLabel4, 0)
        Me.Controls.SetChildIndex(Me.MetroLabel14, 0)
        Me.Controls.SetChildIndex(Me.MetroLabel16, 0)
        Me.Controls.SetChildIndex(Me.MetroLabel20, 0)
        Me.gridFeatures.ResumeLayout(False)
        Me.gridFeatures.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents gridFeatures As FW.Forms.Controls.ItemGrid
    Friend WithEvents MetroLabel1 As FW.Forms.Controls.Metro.MetroLabel
    Friend WithEvents MetroLabel2 As FW.Forms.Controls.Metro.MetroLabel
    Friend WithEvents MetroLabel3 As FW.Forms.Controls.Metro.MetroLabel
    Friend WithEvents MetroLabel5 As FW.Forms.Controls.Metro.MetroLabel
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents MetroLabel6 As FW.Forms.Controls.Metro.MetroLabel
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents MetroLabel7 As FW.Forms.Controls.Metro.MetroLabel
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents MetroLabel8 As FW.Forms.Controls.Metro.MetroLabel
    Friend WithEvents MetroLabel10 As FW.Forms.Controls.Metro.MetroLabel
    Friend WithEvents MetroLabel11 As FW.Forms.Controls.Metro.MetroLabel
    Friend WithEvents ToolTip As FW.Forms.Controls.ToolTipEx
    Friend WithEvents PictureBox9 As System.Windows.Forms.PictureBox
    Friend WithEvents MetroLabel9 As FW.Forms.Controls.Metro.MetroLabel
    Friend WithEvents MetroLabel12 As FW.Forms.Controls.Metro.MetroLabel
    Friend WithEvents MetroLabel13 As FW.Forms.Controls.Metro.MetroLabel
    Friend WithEvents MetroLabel15 As FW.Forms.Controls.Metro.MetroLabel
    Friend WithEvents MetroLabel17 As FW.Forms.Controls.Metro.MetroLabel
    Friend WithEvents MetroLabel18 As FW.Forms.Controls.Metro.MetroLabel
    Friend WithEvents labIntroduction As FW.Forms.Controls.Metro.MetroLabel
    Friend WithEvents labUpgradeInformation As FW.Forms.Controls.Metro.MetroLabel
    Friend WithEvents lnkUpgradeInformation As System.Windows.Forms.LinkLabel
    Friend WithEvents tmrFlashCurrentEdition As System.Windows.Forms.Timer
    Friend WithEvents MetroLabel19 As FW.Forms.Controls.Metro.MetroLabel
    Friend WithEvents PictureBox11 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox10 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox12 As System.Windows.Forms.PictureBox
    Friend WithEvents MetroLabel4 As FW.Forms.Controls.Metro.MetroLabel
    Friend WithEvents MetroLabel14 As FW.Forms.Controls.Metro.MetroLabel
    Friend WithEvents MetroLabel16 As FW.Forms.Controls.Metro.MetroLabel
    Friend WithEvents MetroLabel20 As FW.Forms.Controls.Metro.MetroLabel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox13 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox14 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox15 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox16 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox17 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox18 As System.Windows.Forms.PictureBox
End Class
End Namespace
