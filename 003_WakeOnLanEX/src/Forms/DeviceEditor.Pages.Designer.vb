Namespace Forms
Partial Class DeviceEditor
    Inherits FW.Forms.MetroForm

    Friend WithEvents graBottom As FW.Forms.Controls.GradientPanel
    Friend WithEvents txtGeneral_Notes As TextBox
    Friend WithEvents txtGeneral_Name As TextBox
    Friend WithEvents cboGeneral_Group As ComboBox
    Friend WithEvents lnkMenu_General As LinkLabel
    Friend WithEvents lnkMenu_Network As LinkLabel
    Friend WithEvents lnkMenu_Events As LinkLabel
    Friend WithEvents panelGeneral As FW.Forms.Controls.Metro.MetroPanel
    Friend WithEvents graMenu As FW.Forms.Controls.GradientPanel
    Friend WithEvents panelNetwork As FW.Forms.Controls.Metro.MetroPanel
    Friend WithEvents panelEvents As FW.Forms.Controls.Metro.MetroPanel
    Friend WithEvents txtNetwork_MacId As TextBox
    Friend WithEvents txtNetwork_Ip As TextBox
    Friend WithEvents numNetwork_Port As NumericUpDown
    Friend WithEvents tbrNetwork_CommonPorts As ToolStrip
    Friend WithEvents tbrNetwork_CommonPorts_Ports As ToolStripDropDownButton
    Friend WithEvents tmrActivateGeneralName As System.Windows.Forms.Timer
    Friend WithEvents txtGeneral_Frontend As TextBox
    Friend WithEvents lnkMenu_Instrumentation As LinkLabel
    Friend WithEvents panelInstrumentation As FW.Forms.Controls.Metro.MetroPanel
    Friend WithEvents Button1 As Button
    Friend WithEvents txtInstrumentation_Username As TextBox
    Friend WithEvents txtInstrumentation_Password As TextBox
    Friend WithEvents lnkMenu_History As LinkLabel
    Friend WithEvents panelHistory As FW.Forms.Controls.Metro.MetroPanel
    Friend WithEvents lvwHistory_Items As FW.Forms.Controls.ListView
    Friend WithEvents lvwHistory_Items_Time As ColumnHeader
    Friend WithEvents lvwHistory_Items_Text As ColumnHeader
    Friend WithEvents imlImages As ImageList
    Friend WithEvents numHistory_MaximumEntries As NumericUpDown
    Friend WithEvents cmdHistory_Save As Button
    Friend WithEvents cmdHistory_Clear As Button
    Friend WithEvents cmdHistory_CopyToClipboard As Button
    Friend WithEvents ToolTip As FW.Forms.Controls.ToolTipEx
    Friend WithEvents labGeneral_Name As FW.Forms.Controls.Metro.MetroLabel
    Friend WithEvents labGeneral_Notes As FW.Forms.Controls.Metro.MetroLabel
    Friend WithEvents labGeneral_Group As FW.Forms.Controls.Metro.MetroLabel
    Friend WithEvents labGeneral_FrontendInfo As FW.Forms.Controls.Metro.MetroLabel
    Friend WithEvents labGeneral_PreselectDevice As FW.Forms.Controls.Metro.MetroLabel
    Friend WithEvents chkInstrumentation_Show As FW.Forms.Controls.Metro.MetroCheckBox
    Friend WithEvents labEvents_OfflineEvent As FW.Forms.Controls.Metro.MetroLabel
    Friend WithEvents labEvents_OnlineEvent As FW.Forms.Controls.Metro.MetroLabel
    Friend WithEvents labEvents_ErrorEvent As FW.Forms.Controls.Metro.MetroLabel
    Friend WithEvents labHistory_MaximumEntries As FW.Forms.Controls.Metro.MetroLabel
    Friend WithEvents labNetwork_MacId As FW.Forms.Controls.Metro.MetroLabel
    Friend WithEvents labNetwork_Ip As FW.Forms.Controls.Metro.MetroLabel
    Friend WithEvents labNetwork_Port As FW.Forms.Controls.Metro.MetroLabel
    Friend WithEvents chkNetwork_AutoPing As FW.Forms.Controls.Metro.MetroCheckBox
    Friend WithEvents chkNetwork_AutoPing_ShowNotification As FW.Forms.Controls.Metro.MetroCheckBox
    Friend WithEvents MetroLabel2 As FW.Forms.Controls.Metro.MetroLabel
    Friend WithEvents MetroLabel3 As FW.Forms.Controls.Metro.MetroLabel
    Friend WithEvents labNetwork_MacId_Info As FW.Forms.Controls.Metro.MetroLabel
    Friend WithEvents chkGeneral_PreselectDevice As FW.Forms.Controls.Metro.MetroCheckBox
    Friend WithEvents cmdSave As FW.Forms.Controls.Metro.MetroButton
    Friend WithEvents cmdCancel As FW.Forms.Controls.Metro.MetroButton
End Class
End Namespace
