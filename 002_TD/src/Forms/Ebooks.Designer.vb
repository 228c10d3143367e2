Namespace Forms

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.Xml.Serialization.XmlType("TD.Forms.Ebooks")> _
Partial Class Ebooks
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
        Me.ctxMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ctxMenu_PostAllToTwitterFeed = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolTipEx = New FW.Forms.Controls.ToolTipEx(Me.components)
        Me.lnkTweetDetails_ViewOnTwitter = New System.Windows.Forms.LinkLabel()
        Me.lvwTweets = New FW.Forms.Controls.ListView()
        Me.lvwTweets_Index = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvwTweets_Text = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvwTweets_Status = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.tbrMain = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.tbrMain_TweetsToGenerate = New FW.Forms.Controls.ToolStripItems.ToolStripNumericUpDown()
        Me.tbrMain_PostToTwitterFeed = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tbrMain_Generate = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tbrMain_CheckedTweets = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tbrMain_AddBlankTweet = New System.Windows.Forms.ToolStripButton()
        Me.SimpleGradientPanel1 = New FW.Forms.Controls.SimpleGradientPanel()
        Me.panelTweetDetails = New System.Windows.Forms.Panel()
        Me.txtTweetDetails_Text = New System.Windows.Forms.TextBox()
        Me.labTweetDetails_Text = New System.Windows.Forms.Label()
        Me.ctxMenu.SuspendLayout()
        Me.tbrMain.SuspendLayout()
        Me.panelTweetDetails.SuspendLayout()
        Me.SuspendLayout()
        '
        'ctxMenu
        '
        Me.ctxMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ctxMenu_PostAllToTwitterFeed})
        Me.ctxMenu.Name = "ctxMenu"
        Me.ctxMenu.Size = New System.Drawing.Size(195, 26)
        '
        'ctxMenu_PostAllToTwitterFeed
        '
        Me.ctxMenu_PostAllToTwitterFeed.Image = Global.TD.My.Resources.Resources._16_Twitter_into
        Me.ctxMenu_PostAllToTwitterFeed.Name = "ctxMenu_PostAllToTwitterFeed"
        Me.ctxMenu_PostAllToTwitterFeed.Size = New System.Drawing.Size(194, 22)
        Me.ctxMenu_PostAllToTwitterFeed.Text = "Post All to Twitter Feed"
        '
        'ToolTipEx
        '
        Me.ToolTipEx.AutoPopDelay = 32766
        Me.ToolTipEx.FieldSeparator = New Char() {"|"c}
        Me.ToolTipEx.InitialDelay = 500
        Me.ToolTipEx.OwnerDraw = True
        Me.ToolTipEx.ReshowDelay = 100
        Me.ToolTipEx.SubtitleColor = System.Drawing.SystemColors.HotTrack
        '
        'lnkTweetDetails_ViewOnTwitter
        '
        Me.lnkTweetDetails_ViewOnTwitter.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lnkTweetDetails_ViewOnTwitter.Enabled = False
        Me.lnkTweetDetails_ViewOnTwitter.Image = Global.TD.My.Resources.Resources._16_twitter
        Me.lnkTweetDetails_ViewOnTwitter.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lnkTweetDetails_ViewOnTwitter.Location = New System.Drawing.Point(697, 18)
        Me.lnkTweetDetails_ViewOnTwitter.Name = "lnkTweetDetails_ViewOnTwitter"
        Me.lnkTweetDetails_ViewOnTwitter.Size = New System.Drawing.Size(105, 17)
        Me.lnkTweetDetails_ViewOnTwitter.TabIndex = 2
        Me.lnkTweetDetails_ViewOnTwitter.TabStop = True
        Me.lnkTweetDetails_ViewOnTwitter.Text = "&View on Twitter"
        Me.lnkTweetDetails_ViewOnTwitter.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTipEx.SetToolTip(Me.lnkTweetDetails_ViewOnTwitter, "&View on Twitter|View the selected tweet on the Twitter website...")
        '
        'lvwTweets
        '
        Me.lvwTweets.AlternateLineColor = System.Drawing.Color.Empty
        Me.lvwTweets.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwTweets.CheckBoxes = True
        Me.lvwTweets.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.lvwTweets_Index, Me.lvwTweets_Text, Me.lvwTweets_Status})
        Me.lvwTweets.FullRowSelect = True
        Me.lvwTweets.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvwTweets.HideSelection = False
        Me.lvwTweets.InsertionMarkColor = System.Drawing.SystemColors.HotTrack
        Me.lvwTweets.Location = New System.Drawing.Point(3, 33)
        Me.lvwTweets.Name = "lvwTweets"
        Me.lvwTweets.Size = New System.Drawing.Size(809, 347)
        Me.lvwTweets.TabIndex = 13
        Me.lvwTweets.UseCompatibleStateImageBehavior = False
        Me.lvwTweets.View = System.Windows.Forms.View.Details
        '
        'lvwTweets_Index
        '
        Me.lvwTweets_Index.Text = "#"
        Me.lvwTweets_Index.Width = 68
        '
        'lvwTweets_Text
        '
        Me.lvwTweets_Text.Text = "Text"
        Me.lvwTweets_Text.Width = 596
        '
        'lvwTweets_Status
        '
        Me.lvwTweets_Status.Text = "Status"
        Me.lvwTweets_Status.Width = 122
        '
        'tbrMain
        '
        Me.tbrMain.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tbrMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.tbrMain_TweetsToGenerate, Me.tbrMain_PostToTwitterFeed, Me.ToolStripSeparator1, Me.tbrMain_Generate, Me.ToolStripSeparator2, Me.tbrMain_CheckedTweets, Me.ToolStripLabel2, Me.ToolStripSeparator3, Me.tbrMain_AddBlankTweet})
        Me.tbrMain.Location = New System.Drawing.Point(0, 0)
        Me.tbrMain.Name = "tbrMain"
        Me.tbrMain.Size = New System.Drawing.Size(815, 25)
        Me.tbrMain.TabIndex = 14
        Me.tbrMain.Text = "ToolStrip1"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(121, 22)
        Me.ToolStripLabel1.Text = "&Tweets to Generate:"
        '
        'tbrMain_TweetsToGenerate
        '
        Me.tbrMain_TweetsToGenerate.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me.tbrMain_TweetsToGenerate.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.tbrMain_TweetsToGenerate.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.tbrMain_TweetsToGenerate.Name = "tbrMain_TweetsToGenerate"
        Me.tbrMain_TweetsToGenerate.Size = New System.Drawing.Size(59, 22)
        Me.tbrMain_TweetsToGenerate.Text = "0"
        Me.tbrMain_TweetsToGenerate.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'tbrMain_PostToTwitterFeed
        '
        Me.tbrMain_PostToTwitterFeed.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tbrMain_PostToTwitterFeed.Enabled = False
        Me.tbrMain_PostToTwitterFeed.Image = Global.TD.My.Resources.Resources._16_Twitter_into
        Me.tbrMain_PostToTwitterFeed.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbrMain_PostToTwitterFeed.Name = "tbrMain_PostToTwitterFeed"
        Me.tbrMain_PostToTwitterFeed.Size = New System.Drawing.Size(130, 22)
        Me.tbrMain_PostToTwitterFeed.Text = "&Post to Twitter Feed"
        Me.tbrMain_PostToTwitterFeed.ToolTipText = "Post the checkmarked tweets to your Twitter feed..."
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'tbrMain_Generate
        '
        Me.tbrMain_Generate.Image = Global.TD.My.Resources.Resources.message_refresh
        Me.tbrMain_Generate.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbrMain_Generate.Name = "tbrMain_Generate"
        Me.tbrMain_Generate.Size = New System.Drawing.Size(74, 22)
        Me.tbrMain_Generate.Text = "&Generate"
        Me.tbrMain_Generate.ToolTipText = "Generate a new set of tweets based on your tweet history [Key: F5]"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'tbrMain_CheckedTweets
        '
        Me.tbrMain_CheckedTweets.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tbrMain_CheckedTweets.AutoToolTip = True
        Me.tbrMain_CheckedTweets.Name = "tbrMain_CheckedTweets"
        Me.tbrMain_CheckedTweets.Size = New System.Drawing.Size(13, 22)
        Me.tbrMain_CheckedTweets.Text = "0"
        Me.tbrMain_CheckedTweets.ToolTipText = "The number of checkmarked tweets that'll be posted to your live Twitter feed"
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripLabel2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(92, 22)
        Me.ToolStripLabel2.Text = "Tweets to Post:"
        Me.ToolStripLabel2.ToolTipText = "The number of checkmarked tweets below that'll be posted to your live Twitter fe" & _
            "ed"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'tbrMain_AddBlankTweet
        '
        Me.tbrMain_AddBlankTweet.Image = Global.TD.My.Resources.Resources.message_add
        Me.tbrMain_AddBlankTweet.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbrMain_AddBlankTweet.Name = "tbrMain_AddBlankTweet"
        Me.tbrMain_AddBlankTweet.Size = New System.Drawing.Size(114, 22)
        Me.tbrMain_AddBlankTweet.Text = "Add &Blank Tweet"
        Me.tbrMain_AddBlankTweet.ToolTipText = "Add a blank tweet to the list so you can write it youself [Key: Ctrl+N]"
        '
        'SimpleGradientPanel1
        '
        Me.SimpleGradientPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.SimpleGradientPanel1.EndColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.SimpleGradientPanel1.Location = New System.Drawing.Point(0, 25)
        Me.SimpleGradientPanel1.Name = "SimpleGradientPanel1"
        Me.SimpleGradientPanel1.Size = New System.Drawing.Size(815, 5)
        Me.SimpleGradientPanel1.StartColor = System.Drawing.Color.DarkGray
        Me.SimpleGradientPanel1.TabIndex = 15
        '
        'panelTweetDetails
        '
        Me.panelTweetDetails.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panelTweetDetails.Controls.Add(Me.lnkTweetDetails_ViewOnTwitter)
        Me.panelTweetDetails.Controls.Add(Me.txtTweetDetails_Text)
        Me.panelTweetDetails.Controls.Add(Me.labTweetDetails_Text)
        Me.panelTweetDetails.Enabled = False
        Me.panelTweetDetails.Location = New System.Drawing.Point(3, 384)
        Me.panelTweetDetails.Name = "panelTweetDetails"
        Me.panelTweetDetails.Size = New System.Drawing.Size(809, 55)
        Me.panelTweetDetails.TabIndex = 16
        '
        'txtTweetDetails_Text
        '
        Me.txtTweetDetails_Text.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTweetDetails_Text.Location = New System.Drawing.Point(74, 4)
        Me.txtTweetDetails_Text.Multiline = True
        Me.txtTweetDetails_Text.Name = "txtTweetDetails_Text"
        Me.txtTweetDetails_Text.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtTweetDetails_Text.Size = New System.Drawing.Size(618, 45)
        Me.txtTweetDetails_Text.TabIndex = 1
        '
        'labTweetDetails_Text
        '
        Me.labTweetDetails_Text.AutoSize = True
        Me.labTweetDetails_Text.Location = New System.Drawing.Point(8, 8)
        Me.labTweetDetails_Text.Name = "labTweetDetails_Text"
        Me.labTweetDetails_Text.Size = New System.Drawing.Size(60, 13)
        Me.labTweetDetails_Text.TabIndex = 0
        Me.labTweetDetails_Text.Text = "Tweet &Text"
        '
        'Ebooks
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(815, 441)
        Me.Controls.Add(Me.panelTweetDetails)
        Me.Controls.Add(Me.SimpleGradientPanel1)
        Me.Controls.Add(Me.tbrMain)
        Me.Controls.Add(Me.lvwTweets)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HelpButton = True
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(430, 178)
        Me.Name = "Ebooks"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "eBooks"
        Me.ctxMenu.ResumeLayout(False)
        Me.tbrMain.ResumeLayout(False)
        Me.tbrMain.PerformLayout()
        Me.panelTweetDetails.ResumeLayout(False)
        Me.panelTweetDetails.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolTipEx As FW.Forms.Controls.ToolTipEx
    Friend WithEvents ctxMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ctxMenu_PostAllToTwitterFeed As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lvwTweets As FW.Forms.Controls.ListView
    Friend WithEvents lvwTweets_Index As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvwTweets_Text As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvwTweets_Status As System.Windows.Forms.ColumnHeader
    Friend WithEvents tbrMain As System.Windows.Forms.ToolStrip
    Friend WithEvents tbrMain_Generate As System.Windows.Forms.ToolStripButton
    Friend WithEvents SimpleGradientPanel1 As FW.Forms.Controls.SimpleGradientPanel
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tbrMain_TweetsToGenerate As FW.Forms.Controls.ToolStripItems.ToolStripNumericUpDown
    Friend WithEvents tbrMain_PostToTwitterFeed As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents panelTweetDetails As System.Windows.Forms.Panel
    Friend WithEvents txtTweetDetails_Text As System.Windows.Forms.TextBox
    Friend WithEvents labTweetDetails_Text As System.Windows.Forms.Label
    Friend WithEvents lnkTweetDetails_ViewOnTwitter As System.Windows.Forms.LinkLabel
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tbrMain_CheckedTweets As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tbrMain_AddBlankTweet As System.Windows.Forms.ToolStripButton
End Class

End Namespace
