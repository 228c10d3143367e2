Namespace Forms
Partial Class Main
    Inherits FW.Forms.MetroForm

    Friend WithEvents ctxAddressBook_View_Separator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ctxAddressBook_Separator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ctxAddressBook_View_Separator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ctxAddressBook_View_ToolBar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxAddressBook_View_ToolBar_ShowToolBar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ctxAddressBook_View_ToolBar_DockToBottom As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxAddressBook_Entries As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxAddressBook_Entries_Add As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxAddressBook_Entries_Edit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxAddressBook_Entries_Remove As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxAddressBook_View_ToolBar_DockToTop As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxAddressBook_View_ToolBar_DockToLeft As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxAddressBook_View_ToolBar_DockToRight As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxAddressBook_Entries_Selection As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxAddressBook_Entries_Selection_All As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxAddressBook_Entries_Selection_Inverse As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxAddressBook_Entries_Selection_None As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxAddressBook_Entries_Selection_Separator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ctxAddressBook_Entries_Selection_Online As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxAddressBook_Entries_Selection_Offline As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxAddressBook_Entries_Separator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ctxAddressBook_View_ToolBar_ShowOnHover As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tbrMain_Menu As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents tbrMain_Menu_Log As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tbrMain_Menu_BackupRestore As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tbrMain_Menu_EditionsSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tbrMain_Menu_Editions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxAddressBook_GotoFrontendSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ctxAddressBook_GotoFrontend As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tbrMain_AddEntry_Separator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tbrMain_AddEntry_Import As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents splitContainer As System.Windows.Forms.SplitContainer
    Friend WithEvents graInstrumentation As FW.Forms.Controls.GradientPanel
    Friend WithEvents tbrMain_Menu_PortableMode As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tbrMain_Menu_EditionsSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tmrInstrumentation As System.Windows.Forms.Timer
    Friend WithEvents WindowSizer1 As FW.Forms.Controls.Metro.WindowSizer
    Friend WithEvents WindowSizer2 As FW.Forms.Controls.Metro.WindowSizer
    Friend WithEvents tbrMain_Separator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tmrSafeExit As System.Windows.Forms.Timer
    Friend WithEvents busyClosing As FW.Forms.Controls.Metro.MetroBusy
    Friend WithEvents dlgSave As System.Windows.Forms.SaveFileDialog
    Friend WithEvents dlgOpen As System.Windows.Forms.OpenFileDialog
    Friend WithEvents tbrMain_AddEntry_Export As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents labInstrumentation_UptimeValue As FW.Forms.Controls.Metro.MetroLabel
End Class
End Namespace
