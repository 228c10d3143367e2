' Edits the Samba username and password kept on a device's network settings. The device is given
' to the constructor and must have a non-Nothing Network before the form loads, because loading
' reads both credentials straight from it. SettingsToGui turns the stored secure strings into
' plain text for the two text boxes. Confirming turns the boxes back into secure strings on the
' device and returns DialogResult.OK. Cancelling returns DialogResult.Cancel and leaves the
' device's credentials as they were.
Imports FW.ExtensionMethods

Namespace Forms
Public Class SambaNetworkCredentials
  Inherits FW.Forms.MetroForm


  '---------------------------------------------------------------------------------------------------------------------------------------------------
  'PRIVATES
  '---------------------------------------------------------------------------------------------------------------------------------------------------
  Private _parentDevice As Types.Device


  '---------------------------------------------------------------------------------------------------------------------------------------------------
  'CTOR
  '---------------------------------------------------------------------------------------------------------------------------------------------------
  Public Sub New(parentDevice As Types.Device)
    MyBase.New()

    ' This call is required by the Windows Form Designer.
    InitializeComponent()

    ' Add any initialization after the InitializeComponent() call.
    Me.ParentDevice = parentDevice
  End Sub


  '---------------------------------------------------------------------------------------------------------------------------------------------------
  'PUBLIC PROPERTIES
  '---------------------------------------------------------------------------------------------------------------------------------------------------
  Friend Property ParentDevice As Types.Device
    Get
      Return _parentDevice
    End Get
    Set
      _parentDevice = Value
    End Set
  End Property


  '---------------------------------------------------------------------------------------------------------------------------------------------------
  'EVENTS/HOOKS
  '---------------------------------------------------------------------------------------------------------------------------------------------------
  Private Sub SambaNetworkCredentials_Load(sender As Object, e As EventArgs) Handles Me.Load
    ' Setting the form's Accept and Cancel buttons lets Enter and Escape reach the footer from any
    ' control. This matters for the password box, which has no KeyUp handler of its own.
    Me.AcceptButton = Me.graFooter.ButtonOkay
    Me.CancelButton = Me.graFooter.ButtonCancel

    ' The new bold font is based on the footer's font, so only the style changes, not the family
    ' or size.
    Me.graFooter.ButtonOkay.Font = New Font(Me.graFooter.Font, FontStyle.Bold)

    ' Runs only after the footer buttons are wired, and needs ParentDevice to be set already.
    Me.SettingsToGui()
  End Sub

  Private Sub SambaNetworkCredentials_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
  End Sub

  ''' <summary>
  ''' Only the username box is handled here. Enter confirms, Escape cancels, and Ctrl+W also
  ''' cancels.
  ''' </summary>
  Private Sub txtTextBoxes_KeyUp(sender As Object, e As KeyEventArgs) Handles txtUsername.KeyUp
    Select Case (e.KeyCode)
      Case Keys.Enter
        Me.graFooter.ButtonOkay.PerformClick(False)

      Case Keys.Escape
        Me.graFooter.ButtonCancel.PerformClick(False)

      Case Keys.W
        If e.Control Then
          ' Marks the key as handled, so the text box does not also process Ctrl+W.
          e.Handled = True
          Me.graFooter.ButtonCancel.PerformClick(False)
        End If
    End Select
  End Sub

  Private Sub graFooter_OkayClicked(ByVal sender As Object, ByVal e As FW.Forms.Controls.Metro.MetroFooter.OkayClickedEventArgs) Handles graFooter.OkayClicked
    ' The edits are written before DialogResult is set, so the device already holds the new values
    ' when the caller sees OK.
    Me.GuiToSettings()
    Me.DialogResult = DialogResult.OK
  End Sub

  Private Sub graFooter_CancelClicked(ByVal sender As Object, ByVal e As FW.Forms.Controls.Metro.MetroFooter.CancelClickedEventArgs) Handles graFooter.CancelClicked
    ' Nothing is written back, so the device keeps its earlier credentials.
    Me.DialogResult = DialogResult.Cancel
  End Sub


  '---------------------------------------------------------------------------------------------------------------------------------------------------
  'PRIVATE PROCEDURES
  '---------------------------------------------------------------------------------------------------------------------------------------------------
  Private Sub SettingsToGui()
    ' The secure values are turned into plain text only so they can be shown in the text boxes.
    Me.txtUsername.Text = Me.ParentDevice.Network.SambaUsername.ToUnsecureString()
    Me.txtPassword.Text = Me.ParentDevice.Network.SambaPassword.ToUnsecureString()
  End Sub

  Private Sub GuiToSettings()
    ' Each confirm replaces both stored credentials with new secure strings built from the current
    ' box text.
    Me.ParentDevice.Network.SambaUsername = Me.txtUsername.Text.ToSecureString(True)
    Me.ParentDevice.Network.SambaPassword = Me.txtPassword.Text.ToSecureString(True)
  End Sub
End Class
End Namespace
