' Holds the designer-side half of the DeviceEditor form: the fields it shares and the Dispose
' override, which releases designer components before the base form cleans up.
Imports System.Net.Mail
Imports System.Net.NetworkInformation
Imports System.Threading
Imports FW
Imports FW.Extensions
Imports FW.Forms.Extensions
Imports WakeOnLanEX.Controls
Imports WakeOnLanEX.DLLs
Imports WakeOnLanEX.Enumerations
Imports WakeOnLanEX.Extensions
Imports WakeOnLanEX.Types
Imports WakeOnLanEX.Types.DeviceClasses.Advanced
Imports WakeOnLanEX.Types.Global
Imports WakeOnLanEX.Settings

Namespace Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
<System.Xml.Serialization.XmlType("WoLEX.Forms.DeviceEditor")>
Friend Partial Class DeviceEditor
#Region " General Declarations "
    Inherits FW.Forms.MetroForm

    ''' <summary>
    ''' Container for designer components, released only by Dispose below.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    Private enumerateNICsThread As System.Threading.Thread
    Friend WithEvents DatetimeToolStripMenuItem As ToolStripMenuItem

    Private activeLinkLabel As System.Windows.Forms.LinkLabel
    Private userFired As Boolean
    Private _device As Types.Device
    ''' <summary>
    ''' Both NIC lists are created with the form, so they start empty rather than Nothing.
    ''' </summary>
    Private enabledNICs As New List(Of System.Net.NetworkInformation.NetworkInterface)
    Private disabledNICs As New List(Of System.Net.NetworkInformation.NetworkInterface)
    Private activateControl_control As System.Windows.Forms.Control
#End Region

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes sure MyBase.Dispose runs even if releasing the components throws.
        Try
            ' Skipped when called with disposing False, or when no component container was ever
            ' created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
End Namespace
