Namespace Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.Xml.Serialization.XmlType(TypeName:="TD.Forms.TweetDetails")> _
Partial Class TweetDetails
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
        Me.ToolTipEx = New FW.Forms.Controls.ToolTipEx(Me.components)
        Me.picProfilePicture = New FW.Forms.Controls.PictureBoxEx()
        Me.lnkScreenName = New System.Windows.Forms.LinkLabel()
        Me.labUsername = New System.Windows.Forms.Label()
        Me.labText = New System.Windows.Forms.Label()
        Me.lnkMenu = New System.Windows.Forms.LinkLabel()
        Me.labDate = New System.Windows.Forms.Label()
        Me.ctxTweet = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ComingSoonToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxTweet.SuspendLayout()
        Me.SuspendLayout()
        '
        'WindowSizerBottom
        '
        Me.WindowSizerBottom.Location = New System.Drawing.Point(2, 318)
        Me.WindowSizerBottom.Size = New System.Drawing.Size(600, 10)
        '
        'WindowSizerBottomRight
        '
        Me.WindowSizerBottomRight.Location = New System.Drawing.Point(603, 310)
        '
        'WindowSizerRight
        '
        Me.WindowSizerRight.Location = New System.Drawing.Point(613, 30)
        Me.WindowSizerRight.Size = New System.Drawing.Size(9, 288)
        '
        'WindowSizerLeft
        '
        Me.WindowSizerLeft.Size = New System.Drawing.Size(9, 288)
        '
        'WindowButtons
        '
        Me.WindowButtons.Location = New System.Drawing.Point(598, 1)
        Me.WindowButtons.Size = New System.Drawing.Size(24, 23)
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
        'picProfilePicture
        '
        Me.picProfilePicture.AutoScroll = True
        Me.picProfilePicture.AutoScrollMinSize = New System.Drawing.Size(48, 48)
        Me.picProfilePicture.Image = Global.TD.My.Resources.Resources.user_profile48
        Me.picProfilePicture.Location = New System.Drawing.Point(37, 27)
        Me.picProfilePicture.Name = "picProfilePicture"
        Me.picProfilePicture.Size = New System.Drawing.Size(50, 60)
        Me.picProfilePicture.TabIndex = 12
        '
        'lnkScreenName
        '
        Me.lnkScreenName.ActiveLinkColor = System.Drawing.Color.DarkGray
        Me.lnkScreenName.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkScreenName.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnkScreenName.LinkColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(23, Byte), Integer), CType(CType(26, Byte), Integer))
        Me.lnkScreenName.Location = New System.Drawing.Point(95, 30)
        Me.lnkScreenName.Name = "lnkScreenName"
        Me.lnkScreenName.Size = New System.Drawing.Size(494, 23)
        Me.lnkScreenName.TabIndex = 13
        Me.lnkScreenName.TabStop = True
        Me.lnkScreenName.Text = "Sample User"
        '
        'labUsername
        '
        Me.labUsername.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labUsername.ForeColor = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(119, Byte), Integer), CType(CType(134, Byte), Integer))
        Me.labUsername.Location = New System.Drawing.Point(96, 52)
        Me.labUsername.Name = "labUsername"
        Me.labUsername.Size = New System.Drawing.Size(462, 19)
        Me.labUsername.TabIndex = 14
        Me.labUsername.Text = "@SampleUser"
        '
        'labText
        '
        Me.labText.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.labText.Font = New System.Drawing.Font("Segoe UI", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labText.ForeColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(23, Byte), Integer), CType(CType(26, Byte), Integer))
        Me.labText.Location = New System.Drawing.Point(32, 94)
        Me.labText.Name = "labText"
        Me.labText.Size = New System.Drawing.Size(557, 135)
        Me.labText.TabIndex = 15
        Me.labText.Text = "- please select a tweet from the main list -"
        '
        'lnkMenu
        '
        Me.lnkMenu.ActiveLinkColor = System.Drawing.Color.Silver
        Me.lnkMenu.AutoSize = True
        Me.lnkMenu.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lnkMenu.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkMenu.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.lnkMenu.LinkColor = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(119, Byte), Integer), CType(CType(134, Byte), Integer))
        Me.lnkMenu.Location = New System.Drawing.Point(576, 50)
        Me.lnkMenu.Name = "lnkMenu"
        Me.lnkMenu.Size = New System.Drawing.Size(16, 20)
        Me.lnkMenu.TabIndex = 16
        Me.lnkMenu.TabStop = True
        Me.lnkMenu.Text = "v"
        '
        'labDate
        '
        Me.labDate.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labDate.ForeColor = System.Drawing.Color.FromArgb(CType(CType(101, Byte), Integer), CType(CType(119, Byte), Integer), CType(CType(134, Byte), Integer))
        Me.labDate.Location = New System.Drawing.Point(34, 234)
        Me.labDate.Name = "labDate"
        Me.labDate.Size = New System.Drawing.Size(243, 19)
        Me.labDate.TabIndex = 17
        Me.labDate.Text = "10:40 AM - 1 Nov 2019"
        '
        'ctxTweet
        '
        Me.ctxTweet.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ComingSoonToolStripMenuItem})
        Me.ctxTweet.Name = "ctxTweet"
        Me.ctxTweet.Size = New System.Drawing.Size(161, 26)
        '
        'ComingSoonToolStripMenuItem
        '
        Me.ComingSoonToolStripMenuItem.Name = "ComingSoonToolStripMenuItem"
        Me.ComingSoonToolStripMenuItem.Size = New System.Drawing.Size(160, 22)
        Me.ComingSoonToolStripMenuItem.Text = "- coming soon -"
        '
        'TweetDetails
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(622, 329)
        Me.Controls.Add(Me.labDate)
        Me.Controls.Add(Me.lnkMenu)
        Me.Controls.Add(Me.labText)
        Me.Controls.Add(Me.labUsername)
        Me.Controls.Add(Me.picProfilePicture)
        Me.Controls.Add(Me.lnkScreenName)
        Me.FormBorderColor = System.Drawing.Color.Silver
        Me.FormStyle = FW.Forms.MetroForm.FormStyles.Default
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(225, 67)
        Me.Name = "TweetDetails"
        Me.ShowCaptionGradient = False
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Sizable = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Tweet Details"
        Me.TextLeftEdge = 16
        Me.TextTopEdge = 5
        Me.WatermarkImageOffset = New System.Drawing.Point(64, 64)
        Me.WindowButtonsVisible = True
        Me.Controls.SetChildIndex(Me.lnkScreenName, 0)
        Me.Controls.SetChildIndex(Me.picProfilePicture, 0)
        Me.Controls.SetChildIndex(Me.labUsername, 0)
        Me.Controls.SetChildIndex(Me.labText, 0)
        Me.Controls.SetChildIndex(Me.lnkMenu, 0)
        Me.Controls.SetChildIndex(Me.WindowSizerBottom, 0)
        Me.Controls.SetChildIndex(Me.WindowSizerRight, 0)
        Me.Controls.SetChildIndex(Me.WindowSizerLeft, 0)
        Me.Controls.SetChildIndex(Me.WindowSizerBottomRight, 0)
        Me.Controls.SetChildIndex(Me.WindowButtons, 0)
        Me.Controls.SetChildIndex(Me.labDate, 0)
        Me.ctxTweet.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ToolTipEx As FW.Forms.Controls.ToolTipEx
    Friend WithEvents picProfilePicture As FW.Forms.Controls.PictureBoxEx
    Friend WithEvents lnkScreenName As LinkLabel
    Friend WithEvents labUsername As Label
    Friend WithEvents labText As Label
    Friend WithEvents lnkMenu As LinkLabel
    Friend WithEvents labDate As Label
    Friend WithEvents ctxTweet As ContextMenuStrip
    Friend WithEvents ComingSoonToolStripMenuItem As ToolStripMenuItem
End Class
End Namespace
