Namespace Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<System.Xml.Serialization.XmlTypeAttribute("TD.Forms.Queue")> _
Partial Class Queue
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
        Dim ColorBlend1 As System.Drawing.Drawing2D.ColorBlend = New System.Drawing.Drawing2D.ColorBlend()
        Me.lvwTweets = New BrightIdeasSoftware.ObjectListView()
        Me.lvwTweets_Index = New BrightIdeasSoftware.OLVColumn()
        Me.lvwTweets_Text = New BrightIdeasSoftware.OLVColumn()
        Me.lvwTweets_Status = New BrightIdeasSoftware.OLVColumn()
        Me.ctxTweets = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ctxTweets_RestoreSelected = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxTweets_PurgeSelected = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxTweets_Separator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ctxTweets_ViewOnTwitterSite = New System.Windows.Forms.ToolStripMenuItem()
        Me.graNoItems = New FW.Forms.Controls.FlexiPanel()
        Me.labNoItemsBody = New System.Windows.Forms.Label()
        Me.labNoItemsHeader = New System.Windows.Forms.Label()
        Me.tbrTweets = New System.Windows.Forms.ToolStrip()
        Me.tbrTweets_Pause = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tbrTweets_DeleteFromServer = New System.Windows.Forms.ToolStripButton()
        Me.tbrTweets_RestoreSelected = New System.Windows.Forms.ToolStripButton()
        Me.tbrTweets_RestoreAll = New System.Windows.Forms.ToolStripButton()
        Me.tbrTweets_PurgeSelected = New System.Windows.Forms.ToolStripButton()
        CType(Me.lvwTweets, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctxTweets.SuspendLayout()
        Me.graNoItems.SuspendLayout()
        Me.tbrTweets.SuspendLayout()
        Me.SuspendLayout()
        '
        'lvwTweets
        '
        Me.lvwTweets.AllColumns.Add(Me.lvwTweets_Index)
        Me.lvwTweets.AllColumns.Add(Me.lvwTweets_Text)
        Me.lvwTweets.AllColumns.Add(Me.lvwTweets_Status)
        Me.lvwTweets.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lvwTweets.CellEditUseWholeCell = False
        Me.lvwTweets.CheckBoxes = True
        Me.lvwTweets.CheckedAspectName = "MarkedForDeletion"
        Me.lvwTweets.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.lvwTweets_Index, Me.lvwTweets_Text, Me.lvwTweets_Status})
        Me.lvwTweets.ContextMenuStrip = Me.ctxTweets
        Me.lvwTweets.Cursor = System.Windows.Forms.Cursors.Default
        Me.lvwTweets.FullRowSelect = True
        Me.lvwTweets.HeaderUsesThemes = True
        Me.lvwTweets.HideSelection = False
        Me.lvwTweets.Location = New System.Drawing.Point(5, 5)
        Me.lvwTweets.Name = "lvwTweets"
        Me.lvwTweets.ShowGroups = False
        Me.lvwTweets.Size = New System.Drawing.Size(769, 341)
        Me.lvwTweets.TabIndex = 0
        Me.lvwTweets.UseCompatibleStateImageBehavior = False
        Me.lvwTweets.UseExplorerTheme = True
        Me.lvwTweets.UseTranslucentSelection = True
        Me.lvwTweets.View = System.Windows.Forms.View.Details
        '
        'lvwTweets_Index
        '
        Me.lvwTweets_Index.AspectName = "Tweet.Index"
        Me.lvwTweets_Index.Text = "#"
        Me.lvwTweets_Index.Width = 74
        '
        'lvwTweets_Text
        '
        Me.lvwTweets_Text.AspectName = "Tweet.Text"
        Me.lvwTweets_Text.FillsFreeSpace = True
        Me.lvwTweets_Text.Text = "Text"
        Me.lvwTweets_Text.Width = 378
        '
        'lvwTweets_Status
        '
        Me.lvwTweets_Status.AspectName = "Tweet.Status"
        Me.lvwTweets_Status.Text = "Status"
        Me.lvwTweets_Status.Width = 225
        '
        'ctxTweets
        '
        Me.ctxTweets.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ctxTweets_RestoreSelected, Me.ctxTweets_PurgeSelected, Me.ctxTweets_Separator1, Me.ctxTweets_ViewOnTwitterSite})
        Me.ctxTweets.Name = "ctxTweets"
        Me.ctxTweets.Size = New System.Drawing.Size(185, 76)
        '
        'ctxTweets_RestoreSelected
        '
        Me.ctxTweets_RestoreSelected.Enabled = False
        Me.ctxTweets_RestoreSelected.Image = My.Resources.Resources._16_Twitter_reset
        Me.ctxTweets_RestoreSelected.Name = "ctxTweets_RestoreSelected"
        Me.ctxTweets_RestoreSelected.Size = New System.Drawing.Size(184, 22)
        Me.ctxTweets_RestoreSelected.Text = "&Restore Selected"
        '
        'ctxTweets_PurgeSelected
        '
        Me.ctxTweets_PurgeSelected.Enabled = False
        Me.ctxTweets_PurgeSelected.Image = My.Resources.Resources._16_Twitter_refresh
        Me.ctxTweets_PurgeSelected.Name = "ctxTweets_PurgeSelected"
        Me.ctxTweets_PurgeSelected.Size = New System.Drawing.Size(184, 22)
        Me.ctxTweets_PurgeSelected.Text = "&Purge Selected"
        '
        'ctxTweets_Separator1
        '
        Me.ctxTweets_Separator1.Name = "ctxTweets_Separator1"
        Me.ctxTweets_Separator1.Size = New System.Drawing.Size(181, 6)
        '
        'ctxTweets_ViewOnTwitterSite
        '
        Me.ctxTweets_ViewOnTwitterSite.Enabled = False
        Me.ctxTweets_ViewOnTwitterSite.Image = My.Resources.Resources._16_TwitterBird_next
        Me.ctxTweets_ViewOnTwitterSite.Name = "ctxTweets_ViewOnTwitterSite"
        Me.ctxTweets_ViewOnTwitterSite.Size = New System.Drawing.Size(184, 22)
        Me.ctxTweets_ViewOnTwitterSite.Text = "&View on Twitter site..."
        '
        'graNoItems
        '
        Me.graNoItems.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.graNoItems.BackColor = System.Drawing.Color.WhiteSmoke
        ColorBlend1.Colors = New System.Drawing.Color() {System.Drawing.SystemColors.Control, System.Drawing.Color.White}
        ColorBlend1.Positions = New Single() {0.0!, 1.0!}
        Me.graNoItems.BackgroundBlend = ColorBlend1
        Me.graNoItems.BackgroundMode = FW.Forms.Controls.FlexiPanel.BackgroundModeFlag.None
        Me.graNoItems.ContextMenuStrip = Me.ctxTweets
        Me.graNoItems.Controls.Add(Me.labNoItemsBody)
        Me.graNoItems.Controls.Add(Me.labNoItemsHeader)
        Me.graNoItems.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.graNoItems.HighlightColor = System.Drawing.Color.Empty
        Me.graNoItems.Location = New System.Drawing.Point(227, 148)
        Me.graNoItems.Name = "graNoItems"
        Me.graNoItems.Size = New System.Drawing.Size(325, 81)
        Me.graNoItems.TabIndex = 18
        '
        'labNoItemsBody
        '
        Me.labNoItemsBody.BackColor = System.Drawing.Color.Transparent
        Me.labNoItemsBody.ContextMenuStrip = Me.ctxTweets
        Me.labNoItemsBody.Location = New System.Drawing.Point(7, 31)
        Me.labNoItemsBody.Name = "labNoItemsBody"
        Me.labNoItemsBody.Size = New System.Drawing.Size(313, 43)
        Me.labNoItemsBody.TabIndex = 1
        Me.labNoItemsBody.Text = "Any tweets that have been queued for deletion will appear here. Queue a Tweet by r" & _
    "ight-clicking on at least one in the main list and selecting Add to Deletion Que" & _
    "ue."
        '
        'labNoItemsHeader
        '
        Me.labNoItemsHeader.AutoSize = True
        Me.labNoItemsHeader.BackColor = System.Drawing.Color.Transparent
        Me.labNoItemsHeader.ContextMenuStrip = Me.ctxTweets
        Me.labNoItemsHeader.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labNoItemsHeader.Location = New System.Drawing.Point(103, 5)
        Me.labNoItemsHeader.Name = "labNoItemsHeader"
        Me.labNoItemsHeader.Size = New System.Drawing.Size(125, 20)
        Me.labNoItemsHeader.TabIndex = 0
        Me.labNoItemsHeader.Text = "No Items Queued"
        '
        'tbrTweets
        '
        Me.tbrTweets.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbrTweets.AutoSize = False
        Me.tbrTweets.Dock = System.Windows.Forms.DockStyle.None
        Me.tbrTweets.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tbrTweets.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tbrTweets_Pause, Me.ToolStripSeparator1, Me.tbrTweets_DeleteFromServer, Me.tbrTweets_RestoreSelected, Me.tbrTweets_RestoreAll, Me.tbrTweets_PurgeSelected})
        Me.tbrTweets.Location = New System.Drawing.Point(5, 347)
        Me.tbrTweets.Name = "tbrTweets"
        Me.tbrTweets.Size = New System.Drawing.Size(770, 25)
        Me.tbrTweets.TabIndex = 1
        Me.tbrTweets.Text = "ToolStrip1"
        '
        'tbrTweets_Pause
        '
        Me.tbrTweets_Pause.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tbrTweets_Pause.Enabled = False
        Me.tbrTweets_Pause.Image = My.Resources.Resources.media_pause
        Me.tbrTweets_Pause.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbrTweets_Pause.Name = "tbrTweets_Pause"
        Me.tbrTweets_Pause.Size = New System.Drawing.Size(58, 22)
        Me.tbrTweets_Pause.Text = "&Pause"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'tbrTweets_DeleteFromServer
        '
        Me.tbrTweets_DeleteFromServer.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tbrTweets_DeleteFromServer.Enabled = False
        Me.tbrTweets_DeleteFromServer.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbrTweets_DeleteFromServer.ForeColor = System.Drawing.Color.Red
        Me.tbrTweets_DeleteFromServer.Image = My.Resources.Resources._16_Twitter_delete
        Me.tbrTweets_DeleteFromServer.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbrTweets_DeleteFromServer.Name = "tbrTweets_DeleteFromServer"
        Me.tbrTweets_DeleteFromServer.Size = New System.Drawing.Size(239, 22)
        Me.tbrTweets_DeleteFromServer.Text = "Delete Tweets from Live Twitter Feed"
        Me.tbrTweets_DeleteFromServer.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.tbrTweets_DeleteFromServer.ToolTipText = "Delete ALL checkmarked (ticked) Tweets in the list from your live Twitter feed - " & _
    "THIS CANNOT BE UNDONE!"
        '
        'tbrTweets_RestoreSelected
        '
        Me.tbrTweets_RestoreSelected.Enabled = False
        Me.tbrTweets_RestoreSelected.Image = My.Resources.Resources._16_Twitter_reset
        Me.tbrTweets_RestoreSelected.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbrTweets_RestoreSelected.Name = "tbrTweets_RestoreSelected"
        Me.tbrTweets_RestoreSelected.Size = New System.Drawing.Size(113, 22)
        Me.tbrTweets_RestoreSelected.Text = "Restore &Selected"
        Me.tbrTweets_RestoreSelected.ToolTipText = "Restore the selected tweet(s) back to the main list"
        '
        'tbrTweets_RestoreAll
        '
        Me.tbrTweets_RestoreAll.Enabled = False
        Me.tbrTweets_RestoreAll.Image = My.Resources.Resources._16_Twitter_replace
        Me.tbrTweets_RestoreAll.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbrTweets_RestoreAll.Name = "tbrTweets_RestoreAll"
        Me.tbrTweets_RestoreAll.Size = New System.Drawing.Size(83, 22)
        Me.tbrTweets_RestoreAll.Text = "Restore &All"
        Me.tbrTweets_RestoreAll.ToolTipText = "Restore all of the listed tweets back to the main list"
        '
        'tbrTweets_PurgeSelected
        '
        Me.tbrTweets_PurgeSelected.Enabled = False
        Me.tbrTweets_PurgeSelected.Image = My.Resources.Resources._16_Twitter_refresh
        Me.tbrTweets_PurgeSelected.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbrTweets_PurgeSelected.Name = "tbrTweets_PurgeSelected"
        Me.tbrTweets_PurgeSelected.Size = New System.Drawing.Size(105, 22)
        Me.tbrTweets_PurgeSelected.Text = "P&urge Selected"
        Me.tbrTweets_PurgeSelected.ToolTipText = "Removes all selected tweets from the list and your Twitter archive, but NOT from " & _
    "your live Twitter feed"
        '
        'Queue
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(779, 376)
        Me.Controls.Add(Me.tbrTweets)
        Me.Controls.Add(Me.graNoItems)
        Me.Controls.Add(Me.lvwTweets)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HelpButton = True
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(351, 175)
        Me.Name = "Queue"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Tweet Deletion Queue"
        CType(Me.lvwTweets, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ctxTweets.ResumeLayout(False)
        Me.graNoItems.ResumeLayout(False)
        Me.graNoItems.PerformLayout()
        Me.tbrTweets.ResumeLayout(False)
        Me.tbrTweets.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lvwTweets As BrightIdeasSoftware.ObjectListView
    Friend WithEvents lvwTweets_Index As BrightIdeasSoftware.OLVColumn
    Friend WithEvents lvwTweets_Text As BrightIdeasSoftware.OLVColumn
    Friend WithEvents lvwTweets_Status As BrightIdeasSoftware.OLVColumn
    Friend WithEvents graNoItems As FW.Forms.Controls.FlexiPanel
    Friend WithEvents labNoItemsBody As System.Windows.Forms.Label
    Friend WithEvents labNoItemsHeader As System.Windows.Forms.Label
    Friend WithEvents tbrTweets As System.Windows.Forms.ToolStrip
    Friend WithEvents tbrTweets_DeleteFromServer As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbrTweets_RestoreSelected As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbrTweets_RestoreAll As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbrTweets_PurgeSelected As System.Windows.Forms.ToolStripButton
    Friend WithEvents ctxTweets As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ctxTweets_ViewOnTwitterSite As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxTweets_RestoreSelected As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxTweets_Separator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ctxTweets_PurgeSelected As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tbrTweets_Pause As System.Windows.Forms.ToolStripButton

End Class
End Namespace
