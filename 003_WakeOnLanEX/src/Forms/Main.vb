' Declares part of the main MetroForm-based window's state: a column editor, a list item comparer,
' a stored point, two Boolean flags, the component container, and menu items plus a label held in
' WithEvents fields.
Imports System.Threading
Imports WakeOnLanEX.API
Imports WakeOnLanEX.API.AddressBook
Imports WakeOnLanEX.Forms.Ribbon

Namespace Forms

    <Global.System.Xml.Serialization.XmlType("WoLEX.Forms.Main")>
    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated>
    Partial Public Class Main
        Inherits FW.Forms.MetroForm

        Friend ColumnEditor As FW.ColumnEditor

#Region "Form - Members"

        Private columnSorterMods As FW.Forms.Controls.ListView.ListViewItemComparer
        Private initialAddressBookLocation As Point
        ''' <summary>
        ''' Being Friend, this flag can be set from other code in the assembly; like allowFormClose
        ''' it starts False.
        ''' </summary>
        Friend UserFired As Boolean
        Private allowFormClose As Boolean

#End Region

#Region "Components"

        Private components As System.ComponentModel.IContainer

#End Region

#Region "Forms"

        ''' <summary>
        ''' WithEvents fields are Nothing until assigned, and any Handles clauses attach to whatever
        ''' object is stored here, rebinding when the field is reassigned.
        ''' </summary>
        Friend WithEvents ctxInstrumentation_UpdateRate_2000 As ToolStripMenuItem
        Friend WithEvents ctxInstrumentation_UpdateRate_5000 As ToolStripMenuItem
        Friend WithEvents ctxInstrumentation_UpdateRate_10000 As ToolStripMenuItem
        Friend WithEvents ctxInstrumentation_UpdateRate_500 As ToolStripMenuItem
        Friend WithEvents labAddressBookIsReadOnly As FW.Forms.Controls.Metro.MetroLabel
        Friend WithEvents tbrMain_Menu_Developer As ToolStripMenuItem
        Friend WithEvents tbrMain_Menu_Developer_NotificationTest As ToolStripMenuItem
        Friend WithEvents tbrMain_Menu_DeveloperSeparator As ToolStripSeparator

#End Region

    End Class

End Namespace
