Namespace Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
<System.Xml.Serialization.XmlType("TD.Forms.UserInformation")>
Partial Class UserInformation
    Inherits FW.Forms.MetroForm

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UserInformation))
        Me.labGeneral_Name = New FW.Forms.Controls.Metro.MetroLabel()
        Me.graMenu = New FW.Forms.Controls.GradientPanel()
        Me.lnkMenu_HomeEdition = New System.Windows.Forms.LinkLabel()
        Me.lnkMenu_Following = New System.Windows.Forms.LinkLabel()
        Me.lnkMenu_Advanced = New System.Windows.Forms.LinkLabel()
        Me.lnkMenu_Followers = New System.Windows.Forms.LinkLabel()
        Me.lnkMenu_General = New System.Windows.Forms.LinkLabel()
        Me.labDocumentation = New System.Windows.Forms.LinkLabel()
        Me.graBottom = New FW.Forms.Controls.GradientPanel()
        Me.cmdClose = New FW.Forms.Controls.Metro.MetroButton()
        Me.panelGeneral = New FW.Forms.Controls.Metro.MetroPanel()
        Me.MetroLabel3 = New FW.Forms.Controls.Metro.MetroLabel()
        Me.labGeneral_Listed = New FW.Forms.Controls.Metro.MetroLabel()
        Me.MetroLabel5 = New FW.Forms.Controls.Metro.MetroLabel()
        Me.labGeneral_Following = New FW.Forms.Controls.Metro.MetroLabel()
        Me.MetroLabel2 = New FW.Forms.Controls.Metro.MetroLabel()
        Me.labGeneral_Followers = New FW.Forms.Controls.Metro.MetroLabel()
        Me.MetroLabel10 = New FW.Forms.Controls.Metro.MetroLabel()
        Me.labGeneral_TotalTweets = New FW.Forms.Controls.Metro.MetroLabel()
        Me.panelFollowers = New FW.Forms.Controls.Metro.MetroPanel()
        Me.MetroLabel1 = New FW.Forms.Controls.Metro.MetroLabel()
        Me.MetroLabel4 = New FW.Forms.Controls.Metro.MetroLabel()
        Me.MetroLabel6 = New FW.Forms.Controls.Metro.MetroLabel()
        Me.MetroLabel7 = New FW.Forms.Controls.Metro.MetroLabel()
        Me.MetroLabel8 = New FW.Forms.Controls.Metro.MetroLabel()
        Me.MetroLabel9 = New FW.Forms.Controls.Metro.MetroLabel()
        Me.MetroLabel11 = New FW.Forms.Controls.Metro.MetroLabel()
        Me.MetroLabel12 = New FW.Forms.Controls.Metro.MetroLabel()
        Me.MetroLabel13 = New FW.Forms.Controls.Metro.MetroLabel()
        Me.panelFollowing = New FW.Forms.Controls.Metro.MetroPanel()
        Me.MetroLabel14 = New FW.Forms.Controls.Metro.MetroLabel()
        Me.MetroLabel15 = New FW.Forms.Controls.Metro.MetroLabel()
        Me.MetroLabel16 = New FW.Forms.Controls.Metro.MetroLabel()
        Me.MetroLabel17 = New FW.Forms.Controls.Metro.MetroLabel()
        Me.MetroLabel18 = New FW.Forms.Controls.Metro.MetroLabel()
        Me.MetroLabel19 = New FW.Forms.Controls.Metro.MetroLabel()
        Me.MetroLabel20 = New FW.Forms.Controls.Metro.MetroLabel()
        Me.MetroLabel21 = New FW.Forms.Controls.Metro.MetroLabel()
        Me.MetroLabel22 = New FW.Forms.Controls.Metro.MetroLabel()
        Me.ToolTipEx = New FW.Forms.Controls.ToolTipEx(Me.components)
        Me.graMenu.SuspendLayout()
        Me.graBottom.SuspendLayout()
        Me.panelGeneral.SuspendLayout()
        Me.panelFollowers.SuspendLayout()
        Me.panelFollowing.SuspendLayout()
        Me.SuspendLayout()
        '
        'WindowSizerBottom
        '
        Me.WindowSizerBottom.Location = New System.Drawing.Point(2, 425)
        Me.WindowSizerBottom.Size = New System.Drawing.Size(578, 10)
        '
        'WindowSizerBottomRight
        '
        Me.WindowSizerBottomRight.Location = New System.Drawing.Point(581, 417)
        '
        'WindowSizerRight
        '
        Me.WindowSizerRight.Location = New System.Drawing.Point(591, 30)
        Me.WindowSizerRight.Size = New System.Drawing.Size(9, 395)
        '
        'WindowSizerLeft
        '
        Me.WindowSizerLeft.Size = New System.Drawing.Size(9, 395)
        '
        'WindowButtons
        '
        Me.WindowButtons.BackColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(23, Byte), Integer))
        Me.WindowButtons.Location = New System.Drawing.Point(576, 1)
        Me.WindowButtons.Size = New System.Drawing.Size(24, 23)
        '
        'labGeneral_Name
        '
        Me.labGeneral_Name.AutoSize = True
        Me.labGeneral_Name.BackColor = System.Drawing.Color.Transparent
        Me.labGeneral_Name.Cursor = System.Windows.Forms.Cursors.Hand
        Me.labGeneral_Name.Font = New System.Drawing.Font("Segoe UI", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labGeneral_Name.IgnoreTextFlags = True
        Me.labGeneral_Name.Location = New System.Drawing.Point(21, 17)
        Me.labGeneral_Name.Name = "labGeneral_Name"
        Me.labGeneral_Name.Size = New System.Drawing.Size(29, 40)
        Me.labGeneral_Name.TabIndex = 12
        Me.labGeneral_Name.Text = "-"
        Me.ToolTipEx.SetToolTip(Me.labGeneral_Name, "Display Name|The display name for the currently-active twitter account.")
        '
        'graMenu
        '
        Me.graMenu.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.graMenu.BackColor = System.Drawing.Color.LightSteelBlue
        Me.graMenu.BorderHighlight = System.Drawing.SystemColors.ControlDark
        Me.graMenu.BorderLowlight = System.Drawing.SystemColors.ControlLightLight
        Me.graMenu.Controls.Add(Me.lnkMenu_HomeEdition)
        Me.graMenu.Controls.Add(Me.lnkMenu_Following)
        Me.graMenu.Controls.Add(Me.lnkMenu_Advanced)
        Me.graMenu.Controls.Add(Me.lnkMenu_Followers)
        Me.graMenu.Controls.Add(Me.lnkMenu_General)
        Me.graMenu.Controls.Add(Me.labDocumentation)
        Me.graMenu.DisplayGradient = False
        Me.graMenu.EndColor = System.Drawing.Color.White
        Me.graMenu.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.graMenu.Location = New System.Drawing.Point(1, 1)
        Me.graMenu.MiddleColor = System.Drawing.SystemColors.ScrollBar
        Me.graMenu.Name = "graMenu"
        Me.graMenu.Size = New System.Drawing.Size(598, 39)
        Me.graMenu.StartColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.graMenu.TabIndex = 14
        Me.graMenu.TitleColor = System.Drawing.SystemColors.ControlText
        Me.graMenu.TitleFont = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.graMenu.Watermark = CType(resources.GetObject("graMenu.Watermark"), System.Drawing.Image)
        Me.graMenu.WatermarkAlignment = FW.Forms.Common.Structures.ContentAlignment.TopRight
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
        Me.lnkMenu_HomeEdition.Size = New System.Drawing.Size(112, 36)
        Me.lnkMenu_HomeEdition.TabIndex = 14
        Me.lnkMenu_HomeEdition.TabStop = True
        Me.lnkMenu_HomeEdition.Text = "Home Edition"
        Me.lnkMenu_HomeEdition.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lnkMenu_HomeEdition.Visible = False
        Me.lnkMenu_HomeEdition.VisitedLinkColor = System.Drawing.Color.Black
        '
        'lnkMenu_Following
        '
        Me.lnkMenu_Following.ActiveLinkColor = System.Drawing.Color.White
        Me.lnkMenu_Following.BackColor = System.Drawing.Color.Transparent
        Me.lnkMenu_Following.DisabledLinkColor = System.Drawing.Color.Silver
        Me.lnkMenu_Following.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkMenu_Following.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lnkMenu_Following.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnkMenu_Following.LinkColor = System.Drawing.Color.DarkGray
        Me.lnkMenu_Following.Location = New System.Drawing.Point(178, 9)
        Me.lnkMenu_Following.Name = "lnkMenu_Following"
        Me.lnkMenu_Following.Size = New System.Drawing.Size(85, 36)
        Me.lnkMenu_Following.TabIndex = 13
        Me.lnkMenu_Following.TabStop = True
        Me.lnkMenu_Following.Text = "Following"
        Me.lnkMenu_Following.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lnkMenu_Following.Visible = False
        Me.lnkMenu_Following.VisitedLinkColor = System.Drawing.Color.Black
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
        Me.lnkMenu_Advanced.Size = New System.Drawing.Size(91, 36)
        Me.lnkMenu_Advanced.TabIndex = 11
        Me.lnkMenu_Advanced.TabStop = True
        Me.lnkMenu_Advanced.Text = "Advanced"
        Me.lnkMenu_Advanced.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lnkMenu_Advanced.Visible = False
        Me.lnkMenu_Advanced.VisitedLinkColor = System.Drawing.Color.Black
        '
        'lnkMenu_Followers
        '
        Me.lnkMenu_Followers.ActiveLinkColor = System.Drawing.Color.White
        Me.lnkMenu_Followers.BackColor = System.Drawing.Color.Transparent
        Me.lnkMenu_Followers.DisabledLinkColor = System.Drawing.Color.Silver
        Me.lnkMenu_Followers.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkMenu_Followers.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lnkMenu_Followers.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnkMenu_Followers.LinkColor = System.Drawing.Color.DarkGray
        Me.lnkMenu_Followers.Location = New System.Drawing.Point(87, 9)
        Me.lnkMenu_Followers.Name = "lnkMenu_Followers"
        Me.lnkMenu_Followers.Size = New System.Drawing.Size(87, 36)
        Me.lnkMenu_Followers.TabIndex = 10
        Me.lnkMenu_Followers.TabStop = True
        Me.lnkMenu_Followers.Text = "Followers"
        Me.lnkMenu_Followers.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lnkMenu_Followers.Visible = False
        Me.lnkMenu_Followers.VisitedLinkColor = System.Drawing.Color.Black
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
        Me.lnkMenu_General.Size = New System.Drawing.Size(68, 36)
        Me.lnkMenu_General.TabIndex = 12
        Me.lnkMenu_General.TabStop = True
        Me.lnkMenu_General.Text = "General"
        Me.lnkMenu_General.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lnkMenu_General.VisitedLinkColor = System.Drawing.Color.Black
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
        Me.labDocumentation.Location = New System.Drawing.Point(574, 2)
        Me.labDocumentation.Name = "labDocumentation"
        Me.labDocumentation.Size = New System.Drawing.Size(22, 21)
        Me.labDocumentation.TabIndex = 9
        Me.labDocumentation.TabStop = True
        Me.labDocumentation.Text = "?"
        Me.labDocumentation.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.labDocumentation.Visible = False
        Me.labDocumentation.VisitedLinkColor = System.Drawing.Color.Black
        '
        'graBottom
        '
        Me.graBottom.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.graBottom.BackColor = System.Drawing.Color.Gainsboro
        Me.graBottom.BorderHighlight = System.Drawing.SystemColors.ControlDark
        Me.graBottom.BorderLowlight = System.Drawing.SystemColors.ControlLightLight
        Me.graBottom.Controls.Add(Me.cmdClose)
        Me.graBottom.DisplayGradient = False
        Me.graBottom.EndColor = System.Drawing.Color.White
        Me.graBottom.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.graBottom.Location = New System.Drawing.Point(1, 399)
        Me.graBottom.MiddleColor = System.Drawing.SystemColors.AppWorkspace
        Me.graBottom.Name = "graBottom"
        Me.graBottom.Size = New System.Drawing.Size(598, 36)
        Me.graBottom.StartColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.graBottom.TabIndex = 15
        Me.graBottom.TitleColor = System.Drawing.SystemColors.ControlText
        Me.graBottom.TitleFont = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        '
        'cmdClose
        '
        Me.cmdClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdClose.BackColor = System.Drawing.Color.Transparent
        Me.cmdClose.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.cmdClose.Location = New System.Drawing.Point(506, 7)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(86, 23)
        Me.cmdClose.TabIndex = 8
        Me.cmdClose.Text = "&Close"
        Me.cmdClose.UseVisualStyleBackColor = False
        '
        'panelGeneral
        '
        Me.panelGeneral.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.panelGeneral.BackColor = System.Drawing.Color.White
        Me.panelGeneral.BackgroundImage = Global.TD.My.Resources.Resources.about_faded_12_
        Me.panelGeneral.BackgroundImagePadding = New System.Drawing.Point(70, 140)
        Me.panelGeneral.BackTheme = FW.Themes.AccentedColor.White
        Me.panelGeneral.Controls.Add(Me.MetroLabel3)
        Me.panelGeneral.Controls.Add(Me.labGeneral_Listed)
        Me.panelGeneral.Controls.Add(Me.MetroLabel5)
        Me.panelGeneral.Controls.Add(Me.labGeneral_Following)
        Me.panelGeneral.Controls.Add(Me.MetroLabel2)
        Me.panelGeneral.Controls.Add(Me.labGeneral_Followers)
        Me.panelGeneral.Controls.Add(Me.MetroLabel10)
        Me.panelGeneral.Controls.Add(Me.labGeneral_TotalTweets)
        Me.panelGeneral.Controls.Add(Me.labGeneral_Name)
        Me.panelGeneral.Location = New System.Drawing.Point(1, 40)
        Me.panelGeneral.Name = "panelGeneral"
        Me.panelGeneral.Size = New System.Drawing.Size(598, 359)
        Me.panelGeneral.TabIndex = 16
        '
        'MetroLabel3
        '
        Me.MetroLabel3.AutoSize = True
        Me.MetroLabel3.BackColor = System.Drawing.Color.Transparent
        Me.MetroLabel3.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MetroLabel3.ForeColor = System.Drawing.Color.DarkGray
        Me.MetroLabel3.IgnoreTextFlags = True
        Me.MetroLabel3.Location = New System.Drawing.Point(396, 240)
        Me.MetroLabel3.Name = "MetroLabel3"
        Me.MetroLabel3.Size = New System.Drawing.Size(61, 25)
        Me.MetroLabel3.TabIndex = 33
        Me.MetroLabel3.Text = "Listed"
        Me.MetroLabel3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'labGeneral_Listed
        '
        Me.labGeneral_Listed.AutoSize = True
        Me.labGeneral_Listed.BackColor = System.Drawing.Color.Transparent
        Me.labGeneral_Listed.Font = New System.Drawing.Font("Segoe UI", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labGeneral_Listed.IgnoreTextFlags = True
        Me.labGeneral_Listed.Location = New System.Drawing.Point(479, 230)
        Me.labGeneral_Listed.Name = "labGeneral_Listed"
        Me.labGeneral_Listed.Size = New System.Drawing.Size(29, 40)
        Me.labGeneral_Listed.TabIndex = 32
        Me.labGeneral_Listed.Text = "-"
        '
        'MetroLabel5
        '
        Me.MetroLabel5.AutoSize = True
        Me.MetroLabel5.BackColor = System.Drawing.Color.Transparent
        Me.MetroLabel5.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MetroLabel5.ForeColor = System.Drawing.Color.DarkGray
        Me.MetroLabel5.IgnoreTextFlags = True
        Me.MetroLabel5.Location = New System.Drawing.Point(363, 197)
        Me.MetroLabel5.Name = "MetroLabel5"
        Me.MetroLabel5.Size = New System.Drawing.Size(94, 25)
        Me.MetroLabel5.TabIndex = 31
        Me.MetroLabel5.Text = "Following"
        Me.MetroLabel5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'labGeneral_Following
        '
        Me.labGeneral_Following.AutoSize = True
        Me.labGeneral_Following.BackColor = System.Drawing.Color.Transparent
        Me.labGeneral_Following.Font = New System.Drawing.Font("Segoe UI", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labGeneral_Following.IgnoreTextFlags = True
        Me.labGeneral_Following.Location = New System.Drawing.Point(479, 188)
        Me.labGeneral_Following.Name = "labGeneral_Following"
        Me.labGeneral_Following.Size = New System.Drawing.Size(29, 40)
        Me.labGeneral_Following.TabIndex = 30
        Me.labGeneral_Following.Text = "-"
        '
        'MetroLabel2
        '
        Me.MetroLabel2.AutoSize = True
        Me.MetroLabel2.BackColor = System.Drawing.Color.Transparent
        Me.MetroLabel2.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MetroLabel2.ForeColor = System.Drawing.Color.DarkGray
        Me.MetroLabel2.IgnoreTextFlags = True
        Me.MetroLabel2.Location = New System.Drawing.Point(365, 155)
        Me.MetroLabel2.Name = "MetroLabel2"
        Me.MetroLabel2.Size = New System.Drawing.Size(92, 25)
        Me.MetroLabel2.TabIndex = 29
        Me.MetroLabel2.Text = "Followers"
        Me.MetroLabel2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'labGeneral_Followers
        '
        Me.labGeneral_Followers.AutoSize = True
        Me.labGeneral_Followers.BackColor = System.Drawing.Color.Transparent
        Me.labGeneral_Followers.Font = New System.Drawing.Font("Segoe UI", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labGeneral_Followers.IgnoreTextFlags = True
        Me.labGeneral_Followers.Location = New System.Drawing.Point(479, 145)
        Me.labGeneral_Followers.Name = "labGeneral_Followers"
        Me.labGeneral_Followers.Size = New System.Drawing.Size(29, 40)
        Me.labGeneral_Followers.TabIndex = 28
        Me.labGeneral_Followers.Text = "-"
        '
        'MetroLabel10
        '
        Me.MetroLabel10.AutoSize = True
        Me.MetroLabel10.BackColor = System.Drawing.Color.Transparent
        Me.MetroLabel10.Font = New System.Drawing.Font("Segoe UI", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MetroLabel10.ForeColor = System.Drawing.Color.DarkGray
        Me.MetroLabel10.IgnoreTextFlags = True
        Me.MetroLabel10.Location = New System.Drawing.Point(311, 101)
        Me.MetroLabel10.Name = "MetroLabel10"
        Me.MetroLabel10.Size = New System.Drawing.Size(146, 32)
        Me.MetroLabel10.TabIndex = 23
        Me.MetroLabel10.Text = "Total Tweets"
        Me.MetroLabel10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'labGeneral_TotalTweets
        '
        Me.labGeneral_TotalTweets.AutoSize = True
        Me.labGeneral_TotalTweets.BackColor = System.Drawing.Color.Transparent
        Me.labGeneral_TotalTweets.Font = New System.Drawing.Font("Segoe UI", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labGeneral_TotalTweets.IgnoreTextFlags = True
        Me.labGeneral_TotalTweets.Location = New System.Drawing.Point(479, 98)
        Me.labGeneral_TotalTweets.Name = "labGeneral_TotalTweets"
        Me.labGeneral_TotalTweets.Size = New System.Drawing.Size(29, 40)
        Me.labGeneral_TotalTweets.TabIndex = 22
        Me.labGeneral_TotalTweets.Text = "-"
        '
        'panelFollowers
        '
        Me.panelFollowers.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.panelFollowers.BackColor = System.Drawing.Color.White
        Me.panelFollowers.BackgroundImage = Global.TD.My.Resources.Resources.users_faded_12_
        Me.panelFollowers.BackgroundImagePadding = New System.Drawing.Point(70, 140)
        Me.panelFollowers.BackTheme = FW.Themes.AccentedColor.White
        Me.panelFollowers.Controls.Add(Me.MetroLabel1)
        Me.panelFollowers.Controls.Add(Me.MetroLabel4)
        Me.panelFollowers.Controls.Add(Me.MetroLabel6)
        Me.panelFollowers.Controls.Add(Me.MetroLabel7)
        Me.panelFollowers.Controls.Add(Me.MetroLabel8)
        Me.panelFollowers.Controls.Add(Me.MetroLabel9)
        Me.panelFollowers.Controls.Add(Me.MetroLabel11)
        Me.panelFollowers.Controls.Add(Me.MetroLabel12)
        Me.panelFollowers.Controls.Add(Me.MetroLabel13)
        Me.panelFollowers.Location = New System.Drawing.Point(1, 40)
        Me.panelFollowers.Name = "panelFollowers"
        Me.panelFollowers.Size = New System.Drawing.Size(598, 359)
        Me.panelFollowers.TabIndex = 17
        '
        'MetroLabel1
        '
        Me.MetroLabel1.AutoSize = True
        Me.MetroLabel1.BackColor = System.Drawing.Color.Transparent
        Me.MetroLabel1.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MetroLabel1.ForeColor = System.Drawing.Color.DarkGray
        Me.MetroLabel1.IgnoreTextFlags = True
        Me.MetroLabel1.Location = New System.Drawing.Point(323, 241)
        Me.MetroLabel1.Name = "MetroLabel1"
        Me.MetroLabel1.Size = New System.Drawing.Size(61, 25)
        Me.MetroLabel1.TabIndex = 33
        Me.MetroLabel1.Text = "Listed"
        Me.MetroLabel1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'MetroLabel4
        '
        Me.MetroLabel4.AutoSize = True
        Me.MetroLabel4.BackColor = System.Drawing.Color.Transparent
        Me.MetroLabel4.Font = New System.Drawing.Font("Segoe UI", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MetroLabel4.IgnoreTextFlags = True
        Me.MetroLabel4.Location = New System.Drawing.Point(415, 229)
        Me.MetroLabel4.Name = "MetroLabel4"
        Me.MetroLabel4.Size = New System.Drawing.Size(29, 40)
        Me.MetroLabel4.TabIndex = 32
        Me.MetroLabel4.Text = "-"
        Me.MetroLabel4.ThemeColor = FW.Themes.AccentedColor.Red
        '
        'MetroLabel6
        '
        Me.MetroLabel6.AutoSize = True
        Me.MetroLabel6.BackColor = System.Drawing.Color.Transparent
        Me.MetroLabel6.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MetroLabel6.ForeColor = System.Drawing.Color.DarkGray
        Me.MetroLabel6.IgnoreTextFlags = True
        Me.MetroLabel6.Location = New System.Drawing.Point(290, 198)
        Me.MetroLabel6.Name = "MetroLabel6"
        Me.MetroLabel6.Size = New System.Drawing.Size(94, 25)
        Me.MetroLabel6.TabIndex = 31
        Me.MetroLabel6.Text = "Following"
        Me.MetroLabel6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'MetroLabel7
        '
        Me.MetroLabel7.AutoSize = True
        Me.MetroLabel7.BackColor = System.Drawing.Color.Transparent
        Me.MetroLabel7.Font = New System.Drawing.Font("Segoe UI", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MetroLabel7.IgnoreTextFlags = True
        Me.MetroLabel7.Location = New System.Drawing.Point(415, 186)
        Me.MetroLabel7.Name = "MetroLabel7"
        Me.MetroLabel7.Size = New System.Drawing.Size(29, 40)
        Me.MetroLabel7.TabIndex = 30
        Me.MetroLabel7.Text = "-"
        Me.MetroLabel7.ThemeColor = FW.Themes.AccentedColor.Red
        '
        'MetroLabel8
        '
        Me.MetroLabel8.AutoSize = True
        Me.MetroLabel8.BackColor = System.Drawing.Color.Transparent
        Me.MetroLabel8.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MetroLabel8.ForeColor = System.Drawing.Color.DarkGray
        Me.MetroLabel8.IgnoreTextFlags = True
        Me.MetroLabel8.Location = New System.Drawing.Point(292, 155)
        Me.MetroLabel8.Name = "MetroLabel8"
        Me.MetroLabel8.Size = New System.Drawing.Size(92, 25)
        Me.MetroLabel8.TabIndex = 29
        Me.MetroLabel8.Text = "Followers"
        Me.MetroLabel8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'MetroLabel9
        '
        Me.MetroLabel9.AutoSize = True
        Me.MetroLabel9.BackColor = System.Drawing.Color.Transparent
        Me.MetroLabel9.Font = New System.Drawing.Font("Segoe UI", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MetroLabel9.IgnoreTextFlags = True
        Me.MetroLabel9.Location = New System.Drawing.Point(415, 143)
        Me.MetroLabel9.Name = "MetroLabel9"
        Me.MetroLabel9.Size = New System.Drawing.Size(29, 40)
        Me.MetroLabel9.TabIndex = 28
        Me.MetroLabel9.Text = "-"
        Me.MetroLabel9.ThemeColor = FW.Themes.AccentedColor.Red
        '
        'MetroLabel11
        '
        Me.MetroLabel11.AutoSize = True
        Me.MetroLabel11.BackColor = System.Drawing.Color.Transparent
        Me.MetroLabel11.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MetroLabel11.ForeColor = System.Drawing.Color.DarkGray
        Me.MetroLabel11.IgnoreTextFlags = True
        Me.MetroLabel11.Location = New System.Drawing.Point(270, 113)
        Me.MetroLabel11.Name = "MetroLabel11"
        Me.MetroLabel11.Size = New System.Drawing.Size(114, 25)
        Me.MetroLabel11.TabIndex = 23
        Me.MetroLabel11.Text = "Total Tweets"
        Me.MetroLabel11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'MetroLabel12
        '
        Me.MetroLabel12.AutoSize = True
        Me.MetroLabel12.BackColor = System.Drawing.Color.Transparent
        Me.MetroLabel12.Font = New System.Drawing.Font("Segoe UI", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MetroLabel12.IgnoreTextFlags = True
        Me.MetroLabel12.Location = New System.Drawing.Point(415, 101)
        Me.MetroLabel12.Name = "MetroLabel12"
        Me.MetroLabel12.Size = New System.Drawing.Size(29, 40)
        Me.MetroLabel12.TabIndex = 22
        Me.MetroLabel12.Text = "-"
        Me.MetroLabel12.ThemeColor = FW.Themes.AccentedColor.Red
        '
        'MetroLabel13
        '
        Me.MetroLabel13.AutoSize = True
        Me.MetroLabel13.BackColor = System.Drawing.Color.Transparent
        Me.MetroLabel13.Font = New System.Drawing.Font("Segoe UI", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MetroLabel13.IgnoreTextFlags = True
        Me.MetroLabel13.Location = New System.Drawing.Point(21, 17)
        Me.MetroLabel13.Name = "MetroLabel13"
        Me.MetroLabel13.Size = New System.Drawing.Size(29, 40)
        Me.MetroLabel13.TabIndex = 12
        Me.MetroLabel13.Text = "-"
        Me.MetroLabel13.ThemeColor = FW.Themes.AccentedColor.Blue
        '
        'panelFollowing
        '
        Me.panelFollowing.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.panelFollowing.BackColor = System.Drawing.Color.White
        Me.panelFollowing.BackgroundImage = Global.TD.My.Resources.Resources.users_faded_12_
        Me.panelFollowing.BackgroundImagePadding = New System.Drawing.Point(70, 140)
        Me.panelFollowing.BackTheme = FW.Themes.AccentedColor.White
        Me.panelFollowing.Controls.Add(Me.MetroLabel14)
        Me.panelFollowing.Controls.Add(Me.MetroLabel15)
        Me.panelFollowing.Controls.Add(Me.MetroLabel16)
        Me.panelFollowing.Controls.Add(Me.MetroLabel17)
        Me.panelFollowing.Controls.Add(Me.MetroLabel18)
        Me.panelFollowing.Controls.Add(Me.MetroLabel19)
        Me.panelFollowing.Controls.Add(Me.MetroLabel20)
        Me.panelFollowing.Controls.Add(Me.MetroLabel21)
        Me.panelFollowing.Controls.Add(Me.MetroLabel22)
        Me.panelFollowing.Location = New System.Drawing.Point(1, 40)
        Me.panelFollowing.Name = "panelFollowing"
        Me.panelFollowing.Size = New System.Drawing.Size(598, 359)
        Me.panelFollowing.TabIndex = 35
        '
        'MetroLabel14
        '
        Me.MetroLabel14.AutoSize = True
        Me.MetroLabel14.BackColor = System.Drawing.Color.Transparent
        Me.MetroLabel14.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MetroLabel14.ForeColor = System.Drawing.Color.DarkGray
        Me.MetroLabel14.IgnoreTextFlags = True
        Me.MetroLabel14.Location = New System.Drawing.Point(323, 241)
        Me.MetroLabel14.Name = "MetroLabel14"
        Me.MetroLabel14.Size = New System.Drawing.Size(61, 25)
        Me.MetroLabel14.TabIndex = 33
        Me.MetroLabel14.Text = "Listed"
        Me.MetroLabel14.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'MetroLabel15
        '
        Me.MetroLabel15.AutoSize = True
        Me.MetroLabel15.BackColor = System.Drawing.Color.Transparent
        Me.MetroLabel15.Font = New System.Drawing.Font("Segoe UI", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MetroLabel15.IgnoreTextFlags = True
        Me.MetroLabel15.Location = New System.Drawing.Point(415, 229)
        Me.MetroLabel15.Name = "MetroLabel15"
        Me.MetroLabel15.Size = New System.Drawing.Size(29, 40)
        Me.MetroLabel15.TabIndex = 32
        Me.MetroLabel15.Text = "-"
        Me.MetroLabel15.ThemeColor = FW.Themes.AccentedColor.Red
        '
        'MetroLabel16
        '
        Me.MetroLabel16.AutoSize = True
        Me.MetroLabel16.BackColor = System.Drawing.Color.Transparent
        Me.MetroLabel16.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MetroLabel16.ForeColor = System.Drawing.Color.DarkGray
        Me.MetroLabel16.IgnoreTextFlags = True
        Me.MetroLabel16.Location = New System.Drawing.Point(290, 198)
        Me.MetroLabel16.Name = "MetroLabel16"
        Me.MetroLabel16.Size = New System.Drawing.Size(94, 25)
        Me.MetroLabel16.TabIndex = 31
        Me.MetroLabel16.Text = "Following"
        Me.MetroLabel16.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'MetroLabel17
        '
        Me.MetroLabel17.AutoSize = True
        Me.MetroLabel17.BackColor = System.Drawing.Color.Transparent
        Me.MetroLabel17.Font = New System.Drawing.Font("Segoe UI", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MetroLabel17.IgnoreTextFlags = True
        Me.MetroLabel17.Location = New System.Drawing.Point(415, 186)
        Me.MetroLabel17.Name = "MetroLabel17"
        Me.MetroLabel17.Size = New System.Drawing.Size(29, 40)
        Me.MetroLabel17.TabIndex = 30
        Me.MetroLabel17.Text = "-"
        Me.MetroLabel17.ThemeColor = FW.Themes.AccentedColor.Red
        '
        'MetroLabel18
        '
        Me.MetroLabel18.AutoSize = True
        Me.MetroLabel18.BackColor = System.Drawing.Color.Transparent
        Me.MetroLabel18.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MetroLabel18.ForeColor = System.Drawing.Color.DarkGray
        Me.MetroLabel18.IgnoreTextFlags = True
        Me.MetroLabel18.Location = New System.Drawing.Point(292, 155)
        Me.MetroLabel18.Name = "MetroLabel18"
        Me.MetroLabel18.Size = New System.Drawing.Size(92, 25)
        Me.MetroLabel18.TabIndex = 29
        Me.MetroLabel18.Text = "Followers"
        Me.MetroLabel18.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'MetroLabel19
        '
        Me.MetroLabel19.AutoSize = True
        Me.MetroLabel19.BackColor = System.Drawing.Color.Transparent
        Me.MetroLabel19.Font = New System.Drawing.Font("Segoe UI", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MetroLabel19.IgnoreTextFlags = True
        Me.MetroLabel19.Location = New System.Drawing.Point(415, 143)
        Me.MetroLabel19.Name = "MetroLabel19"
        Me.MetroLabel19.Size = New System.Drawing.Size(29, 40)
        Me.MetroLabel19.TabIndex = 28
        Me.MetroLabel19.Text = "-"
        Me.MetroLabel19.ThemeColor = FW.Themes.AccentedColor.Red
        '
        'MetroLabel20
        '
        Me.MetroLabel20.AutoSize = True
        Me.MetroLabel20.BackColor = System.Drawing.Color.Transparent
        Me.MetroLabel20.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MetroLabel20.ForeColor = System.Drawing.Color.DarkGray
        Me.MetroLabel20.IgnoreTextFlags = True
        Me.MetroLabel20.Location = New System.Drawing.Point(270, 113)
        Me.MetroLabel20.Name = "MetroLabel20"
        Me.MetroLabel20.Size = New System.Drawing.Size(114, 25)
        Me.MetroLabel20.TabIndex = 23
        Me.MetroLabel20.Text = "Total Tweets"
        Me.MetroLabel20.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'MetroLabel21
        '
        Me.MetroLabel21.AutoSize = True
        Me.MetroLabel21.BackColor = System.Drawing.Color.Transparent
        Me.MetroLabel21.Font = New System.Drawing.Font("Segoe UI", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MetroLabel21.IgnoreTextFlags = True
        Me.MetroLabel21.Location = New System.Drawing.Point(415, 101)
        Me.MetroLabel21.Name = "MetroLabel21"
        Me.MetroLabel21.Size = New System.Drawing.Size(29, 40)
        Me.MetroLabel21.TabIndex = 22
        Me.MetroLabel21.Text = "-"
        Me.MetroLabel21.ThemeColor = FW.Themes.AccentedColor.Red
        '
        'MetroLabel22
        '
        Me.MetroLabel22.AutoSize = True
        Me.MetroLabel22.BackColor = System.Drawing.Color.Transparent
        Me.MetroLabel22.Font = New System.Drawing.Font("Segoe UI", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MetroLabel22.IgnoreTextFlags = True
        Me.MetroLabel22.Location = New System.Drawing.Point(21, 17)
        Me.MetroLabel22.Name = "MetroLabel22"
        Me.MetroLabel22.Size = New System.Drawing.Size(29, 40)
        Me.MetroLabel22.TabIndex = 12
        Me.MetroLabel22.Text = "-"
        Me.MetroLabel22.ThemeColor = FW.Themes.AccentedColor.Blue
        '
        'ToolTipEx
        '
        Me.ToolTipEx.AutoPopDelay = 32766
        Me.ToolTipEx.FieldSeparator = New Char() {Global.Microsoft.VisualBasic.ChrW(124)}
        Me.ToolTipEx.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.ToolTipEx.InitialDelay = 500
        Me.ToolTipEx.OwnerDraw = True
        Me.ToolTipEx.ReshowDelay = 100
        Me.ToolTipEx.SubtitleColor = System.Drawing.SystemColors.HotTrack
        '
        'UserInformation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(600, 436)
        Me.Controls.Add(Me.graBottom)
        Me.Controls.Add(Me.graMenu)
        Me.Controls.Add(Me.panelGeneral)
        Me.Controls.Add(Me.panelFollowing)
        Me.Controls.Add(Me.panelFollowers)
        Me.FormStyle = FW.Forms.MetroForm.FormStyles.FullyStatic
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(225, 67)
        Me.Name = "UserInformation"
        Me.ShowCaptionGradient = False
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Sizable = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "User Information"
        Me.TextLeftEdge = 16
        Me.TextTopEdge = 5
        Me.WindowButtonsBackColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(23, Byte), Integer))
        Me.WindowButtonsBackColorAccented = True
        Me.WindowButtonsVisible = True
        Me.Controls.SetChildIndex(Me.WindowSizerBottom, 0)
        Me.Controls.SetChildIndex(Me.WindowSizerRight, 0)
        Me.Controls.SetChildIndex(Me.WindowSizerLeft, 0)
        Me.Controls.SetChildIndex(Me.WindowSizerBottomRight, 0)
        Me.Controls.SetChildIndex(Me.WindowButtons, 0)
        Me.Controls.SetChildIndex(Me.panelFollowers, 0)
        Me.Controls.SetChildIndex(Me.panelFollowing, 0)
        Me.Controls.SetChildIndex(Me.panelGeneral, 0)
        Me.Controls.SetChildIndex(Me.graMenu, 0)
        Me.Controls.SetChildIndex(Me.graBottom, 0)
        Me.graMenu.ResumeLayout(False)
        Me.graBottom.ResumeLayout(False)
        Me.panelGeneral.ResumeLayout(False)
        Me.panelGeneral.PerformLayout()
        Me.panelFollowers.ResumeLayout(False)
        Me.panelFollowers.PerformLayout()
        Me.panelFollowing.ResumeLayout(False)
        Me.panelFollowing.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents labGeneral_Name As FW.Forms.Controls.Metro.MetroLabel
    Friend WithEvents graMenu As FW.Forms.Controls.GradientPanel
    Friend WithEvents lnkMenu_HomeEdition As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkMenu_Following As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkMenu_Advanced As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkMenu_Followers As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkMenu_General As System.Windows.Forms.LinkLabel
    Friend WithEvents labDocumentation As System.Windows.Forms.LinkLabel
    Friend WithEvents graBottom As FW.Forms.Controls.GradientPanel
    Friend WithEvents cmdClose As FW.Forms.Controls.Metro.MetroButton
    Friend WithEvents panelGeneral As FW.Forms.Controls.Metro.MetroPanel
    Friend WithEvents labGeneral_TotalTweets As FW.Forms.Controls.Metro.MetroLabel
    Friend WithEvents MetroLabel10 As FW.Forms.Controls.Metro.MetroLabel
    Friend WithEvents MetroLabel2 As FW.Forms.Controls.Metro.MetroLabel
    Friend WithEvents labGeneral_Followers As FW.Forms.Controls.Metro.MetroLabel
    Friend WithEvents MetroLabel3 As FW.Forms.Controls.Metro.MetroLabel
    Friend WithEvents labGeneral_Listed As FW.Forms.Controls.Metro.MetroLabel
    Friend WithEvents MetroLabel5 As FW.Forms.Controls.Metro.MetroLabel
    Friend WithEvents labGeneral_Following As FW.Forms.Controls.Metro.MetroLabel
    Friend WithEvents panelFollowers As FW.Forms.Controls.Metro.MetroPanel
    Friend WithEvents MetroLabel1 As FW.Forms.Controls.Metro.MetroLabel
    Friend WithEvents MetroLabel4 As FW.Forms.Controls.Metro.MetroLabel
    Friend WithEvents MetroLabel6 As FW.Forms.Controls.Metro.MetroLabel
    Friend WithEvents MetroLabel7 As FW.Forms.Controls.Metro.MetroLabel
    Friend WithEvents MetroLabel8 As FW.Forms.Controls.Metro.MetroLabel
    Friend WithEvents MetroLabel9 As FW.Forms.Controls.Metro.MetroLabel
    Friend WithEvents MetroLabel11 As FW.Forms.Controls.Metro.MetroLabel
    Friend WithEvents MetroLabel12 As FW.Forms.Controls.Metro.MetroLabel
    Friend WithEvents MetroLabel13 As FW.Forms.Controls.Metro.MetroLabel
    Friend WithEvents panelFollowing As FW.Forms.Controls.Metro.MetroPanel
    Friend WithEvents MetroLabel14 As FW.Forms.Controls.Metro.MetroLabel
    Friend WithEvents MetroLabel15 As FW.Forms.Controls.Metro.MetroLabel
    Friend WithEvents MetroLabel16 As FW.Forms.Controls.Metro.MetroLabel
    Friend WithEvents MetroLabel17 As FW.Forms.Controls.Metro.MetroLabel
    Friend WithEvents MetroLabel18 As FW.Forms.Controls.Metro.MetroLabel
    Friend WithEvents MetroLabel19 As FW.Forms.Controls.Metro.MetroLabel
    Friend WithEvents MetroLabel20 As FW.Forms.Controls.Metro.MetroLabel
    Friend WithEvents MetroLabel21 As FW.Forms.Controls.Metro.MetroLabel
    Friend WithEvents MetroLabel22 As FW.Forms.Controls.Metro.MetroLabel
    Friend WithEvents ToolTipEx As FW.Forms.Controls.ToolTipEx

End Class
End Namespace
