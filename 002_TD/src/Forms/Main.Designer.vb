Namespace Forms
Partial Class Main
    Inherits System.Windows.Forms.Form

    Friend WithEvents ToolStripContainer1 As System.Windows.Forms.ToolStripContainer
    Friend WithEvents StatusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents tssGeneral As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents MenuStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFile_Exit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelp_About As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SplitContainer As System.Windows.Forms.SplitContainer
    Friend WithEvents lvwTweets As BrightIdeasSoftware.FastObjectListView
    Friend WithEvents mnuTools As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTools_Options As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SystemMenu As FW.Forms.Controls.SystemMenu
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tssQueue As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lvwTweets_Number As BrightIdeasSoftware.OLVColumn
    Friend WithEvents lvwTweets_Text As BrightIdeasSoftware.OLVColumn
    Friend WithEvents lvwTweets_TimeStamp As BrightIdeasSoftware.OLVColumn
    Friend WithEvents tmrLoadTweets As System.Windows.Forms.Timer
    Friend WithEvents lvwFiltering As FW.Forms.Controls.ListView
    Friend WithEvents lvwFiltering_Filter As System.Windows.Forms.ColumnHeader
    Friend WithEvents imlImages As System.Windows.Forms.ImageList
    Friend WithEvents mnuSearch As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents mnuHelp_Online As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelp_Online_TwitterDelitter As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelp_Separator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents graNoFiltersApplied As FW.Forms.Controls.GradientPanel
    Friend WithEvents picNoFiltersApplied As System.Windows.Forms.PictureBox
    Friend WithEvents mnuFile_BackupRestore As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFile_Separator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ctxTweets As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ctxTweets_AddRemoveDeletionQueue As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pulseSearchText As FW.Forms.Components.Pulse
    Friend WithEvents ctxTweets_ViewDetails As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxTweets_Separator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ctxTweets_ViewOnTwitterSite As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tmrClickToStart As System.Windows.Forms.Timer
    Friend WithEvents Sequence As FW.Forms.Controls.Sequence
    Friend WithEvents ctxHelp_Documentation As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ctxHelp_CheckForUpdate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelp_Online_Twitter As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents panelFilteringNoTweets As System.Windows.Forms.Panel
    Friend WithEvents tmrRegisteredPluginVersionCheck As System.Windows.Forms.Timer
    Friend WithEvents tmrAutoLogin As System.Windows.Forms.Timer
    Friend WithEvents mnuFile_Separator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFile_ExportShownAs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFile_ExportShownAs_CSV As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents dlgSave As System.Windows.Forms.SaveFileDialog
    Friend WithEvents mnuFile_ExportShownAs_TSV As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTools_Ebooks As System.Windows.Forms.ToolStripMenuItem
End Class
End Namespace
