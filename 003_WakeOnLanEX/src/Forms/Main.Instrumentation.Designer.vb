Namespace Forms
Partial Class Main
    Inherits FW.Forms.MetroForm

    Friend WithEvents labInstrumentation_Uptime As FW.Forms.Controls.Metro.MetroLabel
    Friend WithEvents labInstrumentation_ProcessesValue As FW.Forms.Controls.Metro.MetroLabel
    Friend WithEvents labInstrumentation_Processes As FW.Forms.Controls.Metro.MetroLabel
    Friend WithEvents labInstrumentation_WriteIoValue As FW.Forms.Controls.Metro.MetroLabel
    Friend WithEvents labInstrumentation_WriteIo As FW.Forms.Controls.Metro.MetroLabel
    Friend WithEvents labInstrumentation_ReadIoValue As FW.Forms.Controls.Metro.MetroLabel
    Friend WithEvents labInstrumentation_ReadIo As FW.Forms.Controls.Metro.MetroLabel
    Friend WithEvents labInstrumentation_CpuFreqValue As FW.Forms.Controls.Metro.MetroLabel
    Friend WithEvents labInstrumentation_CpuFreq As FW.Forms.Controls.Metro.MetroLabel
    Friend WithEvents labInstrumentation_CpuUsageValue As FW.Forms.Controls.Metro.MetroLabel
    Friend WithEvents labInstrumentation_CpuUsage As FW.Forms.Controls.Metro.MetroLabel
    Friend WithEvents labInstrumentation_NetOutValue As FW.Forms.Controls.Metro.MetroLabel
    Friend WithEvents labInstrumentation_NetOut As FW.Forms.Controls.Metro.MetroLabel
    Friend WithEvents labInstrumentation_NetInValue As FW.Forms.Controls.Metro.MetroLabel
    Friend WithEvents labInstrumentation_NetIn As FW.Forms.Controls.Metro.MetroLabel
    Friend WithEvents tbrMain_Menu_CheckForUpdate As ToolStripMenuItem
    Friend WithEvents tbrMain_AddressBooks As ToolStripComboBox
    Friend WithEvents tbrMain_AddressBooksSeparator As ToolStripSeparator
    Friend WithEvents tbrMain_AddressBooksManage As ToolStripButton
    Friend WithEvents tmrRegisteredPluginVersionCheck As Timer
    Friend WithEvents tmrOneMinute As Timer
    Friend WithEvents lnkNoEntries_SyncNow As LinkLabel
    Friend WithEvents labNoEntries_RemoteAddressBook As FW.Forms.Controls.Metro.MetroLabel
    Friend WithEvents ctxAddressBook_Entries_Duplicate As ToolStripMenuItem
    Friend WithEvents ToolTip As FW.Forms.Controls.ToolTipEx
    Friend WithEvents busyNoEntries_SyncNow As FW.Forms.Controls.Metro.MetroBusy
    Friend WithEvents ctxInstrumentation As ContextMenuStrip
    Friend WithEvents ctxInstrumentation_Active As ToolStripMenuItem
    Friend WithEvents ctxInstrumentation_Active_Uptime As ToolStripMenuItem
    Friend WithEvents ctxInstrumentation_Active_Processes As ToolStripMenuItem
    Friend WithEvents ctxInstrumentation_Active_ReadIO As ToolStripMenuItem
    Friend WithEvents ctxInstrumentation_Active_WriteIO As ToolStripMenuItem
    Friend WithEvents ctxInstrumentation_Active_CpuFrequency As ToolStripMenuItem
    Friend WithEvents ctxInstrumentation_Active_CpuUsage As ToolStripMenuItem
    Friend WithEvents ctxInstrumentation_Active_NetworkIn As ToolStripMenuItem
    Friend WithEvents ctxInstrumentation_Active_NetworkOut As ToolStripMenuItem
    Friend WithEvents ctxInstrumentation_UpdateRate As ToolStripMenuItem
    Friend WithEvents ctxAddressBook_View_Window As ToolStripMenuItem
    Friend WithEvents ctxAddressBook_View_Window_Locked As ToolStripMenuItem
    Friend WithEvents tbrMain_Instrumentation As ToolStripButton
    Friend WithEvents tbrMain_Separator3 As ToolStripSeparator
    Friend WithEvents tbrMain_LanguageSeparator1 As ToolStripSeparator
    Friend WithEvents tbrMain_LanguageEditor As ToolStripMenuItem
    Friend WithEvents ctxInstrumentation_UpdateRate_100 As ToolStripMenuItem
    Friend WithEvents ctxInstrumentation_UpdateRate_200 As ToolStripMenuItem
    Friend WithEvents ctxInstrumentation_UpdateRate_1000 As ToolStripMenuItem
    Friend WithEvents ctxInstrumentation_UpdateRate_Separator1 As ToolStripSeparator
End Class
End Namespace
