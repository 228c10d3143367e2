Namespace Forms
Partial Class Settings
    Inherits FW.Forms.MetroForm

    Friend WithEvents graBottom As FW.Forms.Controls.GradientPanel
    Friend WithEvents chkStartup_StartWithWindows As FW.Forms.Controls.Metro.MetroCheckBox
    Friend WithEvents imlImages As System.Windows.Forms.ImageList
    Friend WithEvents chkStartup_StartMinimised As FW.Forms.Controls.Metro.MetroCheckBox
    Friend WithEvents chkInterface_ShowCustomActionsMenu As FW.Forms.Controls.Metro.MetroCheckBox
    Friend WithEvents chkInterface_ShowNotificationWindow As FW.Forms.Controls.Metro.MetroCheckBox
    Friend WithEvents chkInterface_ShowMinimiseToTrayButton As FW.Forms.Controls.Metro.MetroCheckBox
    Friend WithEvents numInterface_ShowNotificationWindowInterval As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkInterface_AutomaticallyResizeColumns As FW.Forms.Controls.Metro.MetroCheckBox
    Friend WithEvents cboInterface_DefaultAction As FW.Forms.Controls.ComboBoxEx
    Friend WithEvents chkInterface_DoNotRepositionWindow As FW.Forms.Controls.Metro.MetroCheckBox
    Friend WithEvents chkNetwork_PingAddressBookEntriesAtStartup As FW.Forms.Controls.Metro.MetroCheckBox
    Friend WithEvents chkNetwork_PingAddressBookEntries As FW.Forms.Controls.Metro.MetroCheckBox
    Friend WithEvents numNetwork_PingAddressBookEntriesInterval As System.Windows.Forms.NumericUpDown
    Friend WithEvents numNetwork_PingAddressBookEntriesIntervalTimeOut As System.Windows.Forms.NumericUpDown
    Friend WithEvents numNetwork_PingAddressBookEntriesThreads As System.Windows.Forms.NumericUpDown
    Friend WithEvents labInterface_ShowNotificationWindow_Info As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents labAdvanced_LogitechLCD As System.Windows.Forms.Label
    Friend WithEvents cboProfessional_LogitechLcdStyle As FW.Forms.Controls.ComboBoxEx
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents chkInterface_OverrideColourAccent As FW.Forms.Controls.Metro.MetroCheckBox
    Friend WithEvents swaInterface_OverrideColourAccent As FW.Forms.Controls.SimpleLabel
    Friend WithEvents cmdSave As FW.Forms.Controls.Metro.MetroButton
    Friend WithEvents cmdCancel As FW.Forms.Controls.Metro.MetroButton
    Friend WithEvents prpAdvanced As System.Windows.Forms.PropertyGrid
    Friend WithEvents chkAdvanced_StaggerWakeUp As FW.Forms.Controls.Metro.MetroCheckBox
    Friend WithEvents numAdvanced_StaggerWakeUp As System.Windows.Forms.NumericUpDown
    Friend WithEvents tbrAdvanced_StaggerWakeUp_Intervals_11 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tbrAdvanced_StaggerWakeUp_Intervals_10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tbrAdvanced_StaggerWakeUp_Intervals_09 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tbrAdvanced_StaggerWakeUp_Intervals_08 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tbrAdvanced_StaggerWakeUp_Intervals_07 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tbrAdvanced_StaggerWakeUp_Intervals_06 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tbrAdvanced_StaggerWakeUp_Intervals_05 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tbrAdvanced_StaggerWakeUp_Intervals_04 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tbrAdvanced_StaggerWakeUp_Intervals_03 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tbrAdvanced_StaggerWakeUp_Intervals_02 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tbrAdvanced_StaggerWakeUp_Intervals_01 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tbrAdvanced_StaggerWakeUp_Intervals As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents tbrAdvanced_StaggerWakeUp As System.Windows.Forms.ToolStrip
    Friend WithEvents labAdvanced_StaggerWakeUp As FW.Forms.Controls.Metro.MetroLabel
    Friend WithEvents chkStartup_CheckForUpdates As FW.Forms.Controls.Metro.MetroCheckBox
    Friend WithEvents ToolTip As FW.Forms.Controls.ToolTipEx
    Friend WithEvents labInterface_DoubleClickAction As System.Windows.Forms.Label
    Friend WithEvents cboInterface_DoubleClickAction As FW.Forms.Controls.ComboBoxEx
    Friend WithEvents lnkNotice As System.Windows.Forms.LinkLabel
    Friend WithEvents tbrAdvanced_StaggerWakeUp_Intervals_12 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents panelStartup As FW.Forms.Controls.Metro.MetroPanel
    Friend WithEvents panelInterface As FW.Forms.Controls.Metro.MetroPanel
    Friend WithEvents panelNetwork As FW.Forms.Controls.Metro.MetroPanel
End Class
End Namespace
