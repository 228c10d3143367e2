Namespace Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SambaNetworkCredentials
  Inherits FW.Forms.MetroForm

  'Form overrides dispose to clean up the component list.
  <System.Diagnostics.DebuggerNonUserCode()> _
  Protected Overrides Sub Dispose(ByVal disposing As Boolean)
    Try
      If disposing AndAlso components IsNot Nothing Then
        components.Dispose()
      End If
    Finally
      MyBase.Dispose(disposing)
    End Try
  End Sub

  'Required by the Windows Form Designer
  Private components As System.ComponentModel.IContainer

  'NOTE: The following procedure is required by the Windows Form Designer
  'It can be modified using the Windows Form Designer.  
  'Do not modify it using the code editor.
  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
    Me.graFooter = New FW.Forms.Controls.Metro.MetroFooter()
    Me.labUsername = New FW.Forms.Controls.Metro.MetroLabel()
    Me.labPassword = New FW.Forms.Controls.Metro.MetroLabel()
    Me.txtUsername = New System.Windows.Forms.TextBox()
    Me.txtPassword = New System.Windows.Forms.TextBox()
    Me.SuspendLayout()
    '
    'WindowSizerBottom
    '
    Me.WindowSizerBottom.Location = New System.Drawing.Point(2, 160)
    Me.WindowSizerBottom.Size = New System.Drawing.Size(415, 10)
    '
    'WindowSizerBottomRight
    '
    Me.WindowSizerBottomRight.Location = New System.Drawing.Point(418, 152)
    '
    'WindowSizerRight
    '
    Me.WindowSizerRight.Location = New System.Drawing.Point(428, 30)
    Me.WindowSizerRight.Size = New System.Drawing.Size(9, 130)
    '
    'WindowSizerLeft
    '
    Me.WindowSizerLeft.Size = New System.Drawing.Size(9, 130)
    '
    'WindowButtons
    '
    Me.WindowButtons.Location = New System.Drawing.Point(413, 1)
    Me.WindowButtons.Size = New System.Drawing.Size(24, 23)
    '
    'graFooter
    '
    Me.graFooter.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.graFooter.ButtonCancelText = "&Cancel"
    Me.graFooter.ButtonOkayText = "&Use"
    Me.graFooter.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.graFooter.Location = New System.Drawing.Point(1, 134)
    Me.graFooter.Name = "graFooter"
    Me.graFooter.Size = New System.Drawing.Size(435, 36)
    Me.graFooter.TabIndex = 4
    '
    'labUsername
    '
    Me.labUsername.BackColor = System.Drawing.Color.Transparent
    Me.labUsername.Location = New System.Drawing.Point(18, 73)
    Me.labUsername.Name = "labUsername"
    Me.labUsername.Size = New System.Drawing.Size(71, 16)
    Me.labUsername.TabIndex = 0
    Me.labUsername.Text = "&Username"
    '
    'labPassword
    '
    Me.labPassword.BackColor = System.Drawing.Color.Transparent
    Me.labPassword.Location = New System.Drawing.Point(21, 100)
    Me.labPassword.Name = "labPassword"
    Me.labPassword.Size = New System.Drawing.Size(68, 16)
    Me.labPassword.TabIndex = 2
    Me.labPassword.Text = "&Password"
    '
    'txtUsername
    '
    Me.txtUsername.Location = New System.Drawing.Point(88, 70)
    Me.txtUsername.Name = "txtUsername"
    Me.txtUsername.Size = New System.Drawing.Size(334, 23)
    Me.txtUsername.TabIndex = 1
    '
    'txtPassword
    '
    Me.txtPassword.Location = New System.Drawing.Point(88, 97)
    Me.txtPassword.Name = "txtPassword"
    Me.txtPassword.Size = New System.Drawing.Size(334, 23)
    Me.txtPassword.TabIndex = 3
    Me.txtPassword.UseSystemPasswordChar = True
    '
    'SambaNetworkCredentials
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(437, 171)
    Me.Controls.Add(Me.txtPassword)
    Me.Controls.Add(Me.txtUsername)
    Me.Controls.Add(Me.labPassword)
    Me.Controls.Add(Me.labUsername)
    Me.Controls.Add(Me.graFooter)
    Me.FormStyle = FW.Forms.MetroForm.FormStyles.Editor
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.MinimumSize = New System.Drawing.Size(225, 67)
    Me.Name = "SambaNetworkCredentials"
    Me.ShowIcon = False
    Me.ShowInTaskbar = False
    Me.Sizable = False
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
    Me.Text = "SAMBA Network Credentials"
    Me.TextDescription = "Set the username and password to use for accessing the device's remote share."
    Me.TextLeftEdge = 16
    Me.TextTopEdge = 5
    Me.WindowButtonsVisible = True
    Me.Controls.SetChildIndex(Me.WindowSizerBottom, 0)
    Me.Controls.SetChildIndex(Me.WindowSizerRight, 0)
    Me.Controls.SetChildIndex(Me.WindowSizerLeft, 0)
    Me.Controls.SetChildIndex(Me.WindowSizerBottomRight, 0)
    Me.Controls.SetChildIndex(Me.graFooter, 0)
    Me.Controls.SetChildIndex(Me.labUsername, 0)
    Me.Controls.SetChildIndex(Me.labPassword, 0)
    Me.Controls.SetChildIndex(Me.txtUsername, 0)
    Me.Controls.SetChildIndex(Me.txtPassword, 0)
    Me.Controls.SetChildIndex(Me.WindowButtons, 0)
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub

  Friend WithEvents graFooter As FW.Forms.Controls.Metro.MetroFooter
  Friend WithEvents labUsername As FW.Forms.Controls.Metro.MetroLabel
  Friend WithEvents labPassword As FW.Forms.Controls.Metro.MetroLabel
  Friend WithEvents txtUsername As System.Windows.Forms.TextBox
  Friend WithEvents txtPassword As System.Windows.Forms.TextBox
End Class
End Namespace
