Namespace Forms
Partial Class Main
    Inherits FW.Forms.MetroForm

    Friend WithEvents ctxSendAction As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ctxSendAction_WakeUp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxSendAction_Shutdown As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxSendAction_Restart As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxSendAction_LogOff As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents imlImages As System.Windows.Forms.ImageList
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ctxSendAction_Message As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxAddressBook As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tmrMinimiseOnStartup As System.Windows.Forms.Timer
    Friend WithEvents ctxAddressBook_Custom As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxAddressBook_CustomSeperator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ctxAddressBook_Action As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxAddressBook_Action_WakeUp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxAddressBook_Action_LogOff As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxAddressBook_Action_Restart As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxAddressBook_Action_Shutdown As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents graNoEntries As FW.Forms.Controls.SimpleGradientPanel
    Friend WithEvents labNoEntries_Title As FW.Forms.Controls.Metro.MetroHeader
    Friend WithEvents labNoEntries_Body As FW.Forms.Controls.Metro.MetroLabel
    Friend WithEvents tbrMain_EditEntry As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbrMain_RemoveEntry As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbrMain_Separator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tbrMain_CustomActions As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbrMain_Separator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tbrMain_About As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbrMain_Action As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents tbrMain_Action_WakeUp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tbrMain_Action_LogOff As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tbrMain_Action_Restart As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tbrMain_Action_Shutdown As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tbrMain_Action_Seperator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tbrMain_Action_Custom As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tbrMain_Action_Custom_Separator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tbrMain_Action_Custom_EditList As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tbrMain_Help As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbrMain As System.Windows.Forms.ToolStrip
    Friend WithEvents tbrMain_AddEntry As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents tbrMain_AddEntry_AutoDiscovery As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents picNoEntries_AddEntry As System.Windows.Forms.PictureBox
    Friend WithEvents lvwAddressBook As FW.Forms.Controls.ListView
    Friend WithEvents SystemMenu As FW.Forms.Controls.SystemMenu
    Friend WithEvents ctxAddressBook_View As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxAddressBook_View_ShowHeaders As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxAddressBook_View_Columns As System.Windows.Forms.ToolStripMenuItem

End Class
End Namespace
