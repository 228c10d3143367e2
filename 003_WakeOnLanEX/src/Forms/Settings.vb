' Holds the designer-managed half of the settings window: control fields for the menu link labels,
' the edition, advanced, interface and network panels and their inputs, plus a few state fields.
' The constructor builds these controls through InitializeComponent, and the Dispose override
' releases the shared components container before handing off to the base MetroForm.
#Region " Imports "

Imports System.ComponentModel
Imports FW.Utilities
Imports WakeOnLanEX.Types.SettingsClasses.Gui
Imports WakeOnLanEX.Types.SettingsClasses.Enterprise

#End Region

Namespace Forms

    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
    <System.Xml.Serialization.XmlType("WoLEX.Forms.Settings")>
    Friend Partial Class Settings
        Inherits FW.Forms.MetroForm

        ''' <summary>
        ''' Container for non-visual components; it may stay Nothing, which is why Dispose checks it
        ''' before disposing.
        ''' </summary>
        Private components As System.ComponentModel.IContainer
        ''' <summary>
        ''' Declaring the controls WithEvents lets Handles clauses bind their events, and assigning
        ''' a new control to one of these fields moves those handlers to the new control.
        ''' </summary>
        Friend WithEvents panelHomeEdition As FW.Forms.Controls.Metro.MetroPanel
        Friend WithEvents panelEnterpriseEdition As FW.Forms.Controls.Metro.MetroPanel
        Friend WithEvents graMenu As FW.Forms.Controls.GradientPanel
        Friend WithEvents labDocumentation As System.Windows.Forms.LinkLabel
        Friend WithEvents lnkMenu_HomeEdition As System.Windows.Forms.LinkLabel
        Friend WithEvents lnkMenu_Network As System.Windows.Forms.LinkLabel
        Friend WithEvents lnkMenu_Advanced As System.Windows.Forms.LinkLabel
        Friend WithEvents lnkMenu_Interface As System.Windows.Forms.LinkLabel
        Friend WithEvents lnkMenu_Startup As System.Windows.Forms.LinkLabel
        Friend WithEvents lnkMenu_EnterpriseEdition As System.Windows.Forms.LinkLabel
        Friend WithEvents panelAdvanced As FW.Forms.Controls.Metro.MetroPanel
        Friend WithEvents labInterface_CtrlWAction As System.Windows.Forms.Label
        Friend WithEvents cboInterface_CtrlWAction As FW.Forms.Controls.ComboBoxEx
        Friend WithEvents labAdvanced_StaggerWakeUp_NumberOfDevices_Info As FW.Forms.Controls.Metro.MetroLabel
        Friend WithEvents labAdvanced_StaggerWakeUp_NumberOfDevices As FW.Forms.Controls.Metro.MetroLabel
        Friend WithEvents numAdvanced_StaggerWakeUp_NumberOfDevices As System.Windows.Forms.NumericUpDown
        Friend WithEvents labInterface_IconStyle As System.Windows.Forms.Label
        Friend WithEvents cboInterface_IconStyle As FW.Forms.Controls.ComboBoxEx
        Friend WithEvents numNetwork_InstrumentationInterval As System.Windows.Forms.NumericUpDown
        Friend WithEvents labNetwork_InstrumentationInterval As System.Windows.Forms.Label
        Friend WithEvents chkInterface_ShowReadOnlyIndicator As FW.Forms.Controls.Metro.MetroCheckBox
        Friend WithEvents lnkInterface_Notification_Preview As FW.Forms.Controls.Metro.MetroLinkLabel
        Friend WithEvents cboInterface_NotificationBackgroundStyle As FW.Forms.Controls.ComboBoxEx
        Friend WithEvents labInterface_NotificationBackgroundStyle As System.Windows.Forms.Label
        Friend WithEvents sepInterface_Notification As FW.Forms.Controls.Separator
        Friend WithEvents cboInterface_NotificationIconStyle As FW.Forms.Controls.ComboBoxEx
        Friend WithEvents labInterface_NotificationIconStyle As System.Windows.Forms.Label
        Friend WithEvents cboInterface_NotificationPosition As FW.Forms.Controls.ComboBoxEx
        Friend WithEvents labInterface_NotificationPosition As System.Windows.Forms.Label
        Friend WithEvents sepInterface_MouseKeyboard As FW.Forms.Controls.Separator
        Friend WithEvents sepNetwork_Instrumentation As FW.Forms.Controls.Separator

        Private userFired As Boolean
        Private activeLinkLabel As System.Windows.Forms.LinkLabel
        ''' <summary>
        ''' The active panel starts as SettingsPanels.Startup until another value is assigned.
        ''' </summary>
        Private _activePanel As SettingsPanels = SettingsPanels.Startup
        Private activateControl_control As System.Windows.Forms.Control

        ''' <summary>
        ''' InitializeComponent must run here before any code reads the control fields, since they
        ''' hold Nothing until it assigns them.
        ''' </summary>
        Public Sub New()

            InitializeComponent()

        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            ' The Try/Finally makes MyBase.Dispose run even if disposing the components container
            ' throws.
            Try
                ' When disposing is False, such as on a finalizer call, the managed components are
                ' left alone and only the base class is asked to clean up.
                If disposing AndAlso components IsNot Nothing Then
                    components.Dispose()
                End If
            Finally
                MyBase.Dispose(disposing)
            End Try
        End Sub

    End Class

End Namespace
