Namespace Forms
Partial Class DeviceEditor
  Inherits FW.Forms.MetroForm

  Friend WithEvents chkInstrumentation_Show_CpuUsage As FW.Forms.Controls.Metro.MetroCheckBox
  Friend WithEvents chkInstrumentation_Show_Processes As FW.Forms.Controls.Metro.MetroCheckBox
  Friend WithEvents chkInstrumentation_Show_CpuFreq As FW.Forms.Controls.Metro.MetroCheckBox
  Friend WithEvents chkInstrumentation_Show_Uptime As FW.Forms.Controls.Metro.MetroCheckBox
  Friend WithEvents chkInstrumentation_Show_NetworkOut As FW.Forms.Controls.Metro.MetroCheckBox
  Friend WithEvents chkInstrumentation_Show_NetworkIn As FW.Forms.Controls.Metro.MetroCheckBox
  Friend WithEvents chkInstrumentation_Show_WriteIO As FW.Forms.Controls.Metro.MetroCheckBox
  Friend WithEvents chkInstrumentation_Show_ReadIO As FW.Forms.Controls.Metro.MetroCheckBox
  Friend WithEvents labInstrumentation As FW.Forms.Controls.Metro.MetroLabel
  Friend WithEvents labInstrumentation_NetworkInterface As FW.Forms.Controls.Metro.MetroLabel
  Friend WithEvents cboInstrumentation_NetworkInterface As FW.Forms.Controls.ComboBoxEx
  Friend WithEvents MetroLabel4 As FW.Forms.Controls.Metro.MetroLabel
  Friend WithEvents cboEvents_OfflineEvent As FW.Forms.Controls.ComboBoxEx
  Friend WithEvents cboEvents_ErrorEvent As FW.Forms.Controls.ComboBoxEx
  Friend WithEvents cboEvents_OnlineEvent As FW.Forms.Controls.ComboBoxEx
  Friend WithEvents MetroLabel5 As FW.Forms.Controls.Metro.MetroLabel
  Friend WithEvents cmdGeneral_Frontend As Button
  Friend WithEvents ctxGeneral_Frontend As ContextMenuStrip
  Friend WithEvents ctxGeneral_Frontend_Ip As ToolStripMenuItem
  Friend WithEvents ctxGeneral_Frontend_Name As ToolStripMenuItem
  Friend WithEvents ctxGeneral_Frontend_ConnectionStatus As ToolStripMenuItem
  Friend WithEvents ctxGeneral_Frontend_Port As ToolStripMenuItem
  Friend WithEvents ctxGeneral_Frontend_Notes As ToolStripMenuItem
  Friend WithEvents ctxGeneral_Frontend_BroadcastAddress As ToolStripMenuItem
  Friend WithEvents ctxGeneral_Frontend_MacId As ToolStripMenuItem
  Friend WithEvents ctxGeneral_Frontend_Frontend As ToolStripMenuItem
  Friend WithEvents ctxGeneral_Frontend_AutoPing As ToolStripMenuItem
  Friend WithEvents ctxGeneral_Frontend_Group As ToolStripMenuItem
  Friend WithEvents cmdInstrumentation_NetworkInterface As Button
  Friend WithEvents labGeneral_Frontend_Injected As FW.Forms.Controls.Metro.MetroLabel
  Friend WithEvents picNotice As PictureBox
  Friend WithEvents labNotice As FW.Forms.Controls.Metro.MetroLabel
  Friend WithEvents dlgSave As System.Windows.Forms.SaveFileDialog
  Friend WithEvents labDocumentation As LinkLabel
  Friend WithEvents lnkInstrumentation_NotInFreeEdition_ClickForUpgradeInfo As LinkLabel
  Friend WithEvents lnkEvents_NotInFreeEdition_ClickForUpgradeInfo As LinkLabel
  Friend WithEvents txtNetwork_BroadcastAddress As TextBox
  Friend WithEvents chkNetwork_SendWakeViaBroadcast As FW.Forms.Controls.Metro.MetroCheckBox
  Friend WithEvents MetroLabel1 As FW.Forms.Controls.Metro.MetroLabel
  Friend WithEvents labNetwork_SecureOn_Information As FW.Forms.Controls.Metro.MetroLabel
  Friend WithEvents txtNetwork_SecureOn_Password As TextBox
  Friend WithEvents labNetwork_SecureOn As FW.Forms.Controls.Metro.MetroLabel
  Friend WithEvents chkNetwork_SendMultipleWakeUps As FW.Forms.Controls.Metro.MetroCheckBox
  Friend WithEvents lnkGeneral_Frontend As LinkLabel
  Friend WithEvents labNetwork_WakeMethod As FW.Forms.Controls.Metro.MetroLabel
  Friend WithEvents cboNetwork_WakeMethod As FW.Forms.Controls.ComboBoxEx
  Friend WithEvents txtNetwork_WakeMethod_Samba_Path As TextBox
  Friend WithEvents labNetwork_WakeMethod_Samba_Path As FW.Forms.Controls.Metro.MetroLabel
  Friend WithEvents cmdNetwork_WakeMethod_SambaLoginDetails As FW.Forms.Controls.Metro.MetroButton
  Friend WithEvents ctxGeneral_Frontend_Separator1 As ToolStripSeparator
  Friend WithEvents ctxGeneral_Frontend_Rnd As ToolStripMenuItem
  Friend WithEvents ComputernameToolStripMenuItem As ToolStripMenuItem
  Friend WithEvents UsernameToolStripMenuItem As ToolStripMenuItem
  Friend WithEvents UserdomainnameToolStripMenuItem As ToolStripMenuItem
  Friend WithEvents ToolStripMenuItem1 As ToolStripSeparator
  Friend WithEvents TicksToolStripMenuItem As ToolStripMenuItem
End Class
End Namespace
