Namespace Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LogIntoTwitter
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LogIntoTwitter))
        Me.Label1 = New FW.Forms.Controls.Metro.MetroLabel()
        Me.cmdLogIntoTwitter = New FW.Forms.Controls.Metro.MetroButton()
        Me.cmdForgetLoginDetails = New FW.Forms.Controls.Metro.MetroButton()
        Me.MetroLabel1 = New FW.Forms.Controls.Metro.MetroLabel()
        Me.MetroLabel2 = New FW.Forms.Controls.Metro.MetroLabel()
        Me.chkLoginAtStartup = New FW.Forms.Controls.Metro.MetroCheckBox()
        Me.ToolTipEx = New FW.Forms.Controls.ToolTipEx(Me.components)
        Me.picGoToSettingsTwitter = New FW.Forms.Controls.PictureBoxEx()
        Me.SuspendLayout()
        '
        'WindowSizerBottom
        '
        Me.WindowSizerBottom.Location = New System.Drawing.Point(2, 354)
        Me.WindowSizerBottom.Size = New System.Drawing.Size(689, 10)
        '
        'WindowSizerBottomRight
        '
        Me.WindowSizerBottomRight.Location = New System.Drawing.Point(692, 346)
        '
        'WindowSizerRight
        '
        Me.WindowSizerRight.Location = New System.Drawing.Point(702, 30)
        Me.WindowSizerRight.Size = New System.Drawing.Size(9, 324)
        '
        'WindowSizerLeft
        '
        Me.WindowSizerLeft.Size = New System.Drawing.Size(9, 324)
        '
        'WindowButtons
        '
        Me.WindowButtons.Location = New System.Drawing.Point(687, 1)
        Me.WindowButtons.Size = New System.Drawing.Size(24, 23)
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(29, 50)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(650, 41)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = resources.GetString("Label1.Text")
        Me.Label1.ThemeColor = FW.Themes.AccentedColor.Teal
        '
        'cmdLogIntoTwitter
        '
        Me.cmdLogIntoTwitter.BackColor = System.Drawing.Color.Transparent
        Me.cmdLogIntoTwitter.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdLogIntoTwitter.Location = New System.Drawing.Point(59, 143)
        Me.cmdLogIntoTwitter.Name = "cmdLogIntoTwitter"
        Me.cmdLogIntoTwitter.Size = New System.Drawing.Size(223, 31)
        Me.cmdLogIntoTwitter.TabIndex = 13
        Me.cmdLogIntoTwitter.Text = "&Log into Twitter"
        Me.ToolTipEx.SetToolTip(Me.cmdLogIntoTwitter, "&Log into Twitter|Log into Twitter using your previously entered credentials.||F2")
        Me.cmdLogIntoTwitter.UseVisualStyleBackColor = False
        '
        'cmdForgetLoginDetails
        '
        Me.cmdForgetLoginDetails.BackColor = System.Drawing.Color.Transparent
        Me.cmdForgetLoginDetails.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdForgetLoginDetails.ForeColor = System.Drawing.Color.Maroon
        Me.cmdForgetLoginDetails.Location = New System.Drawing.Point(376, 143)
        Me.cmdForgetLoginDetails.Name = "cmdForgetLoginDetails"
        Me.cmdForgetLoginDetails.Size = New System.Drawing.Size(223, 31)
        Me.cmdForgetLoginDetails.TabIndex = 14
        Me.cmdForgetLoginDetails.Text = "&Forget Login Details"
        Me.cmdForgetLoginDetails.UseVisualStyleBackColor = False
        '
        'MetroLabel1
        '
        Me.MetroLabel1.BackColor = System.Drawing.Color.Transparent
        Me.MetroLabel1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MetroLabel1.Location = New System.Drawing.Point(56, 177)
        Me.MetroLabel1.Name = "MetroLabel1"
        Me.MetroLabel1.Size = New System.Drawing.Size(244, 32)
        Me.MetroLabel1.TabIndex = 15
        Me.MetroLabel1.Text = "Log into Twitter using your login details."
        Me.MetroLabel1.ThemeColor = FW.Themes.AccentedColor.Color4
        '
        'MetroLabel2
        '
        Me.MetroLabel2.BackColor = System.Drawing.Color.Transparent
        Me.MetroLabel2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MetroLabel2.Location = New System.Drawing.Point(373, 177)
        Me.MetroLabel2.Name = "MetroLabel2"
        Me.MetroLabel2.Size = New System.Drawing.Size(281, 58)
        Me.MetroLabel2.TabIndex = 16
        Me.MetroLabel2.Text = "Completely purge Twitter Delitter of your login details; you'll need to reauthent" & _
    "icate TD in the future to be able to delete and post tweets."
        Me.MetroLabel2.ThemeColor = FW.Themes.AccentedColor.Color4
        '
        'chkLoginAtStartup
        '
        Me.chkLoginAtStartup.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkLoginAtStartup.BackColor = System.Drawing.Color.Transparent
        Me.chkLoginAtStartup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.chkLoginAtStartup.Location = New System.Drawing.Point(53, 277)
        Me.chkLoginAtStartup.Name = "chkLoginAtStartup"
        Me.chkLoginAtStartup.Size = New System.Drawing.Size(601, 53)
        Me.chkLoginAtStartup.TabIndex = 17
        Me.chkLoginAtStartup.Text = "&Automatically Login to Twitter When Required"
        Me.chkLoginAtStartup.TextDescription = resources.GetString("chkLoginAtStartup.TextDescription")
        Me.chkLoginAtStartup.UseVisualStyleBackColor = False
        '
        'ToolTipEx
        '
        Me.ToolTipEx.AutoPopDelay = 32766
        Me.ToolTipEx.FieldSeparator = New Char() {Global.Microsoft.VisualBasic.ChrW(124)}
        Me.ToolTipEx.InitialDelay = 500
        Me.ToolTipEx.OwnerDraw = True
        Me.ToolTipEx.ReshowDelay = 100
        Me.ToolTipEx.SubtitleColor = System.Drawing.SystemColors.HotTrack
        '
        'picGoToSettingsTwitter
        '
        Me.picGoToSettingsTwitter.AutoScroll = True
        Me.picGoToSettingsTwitter.AutoScrollMinSize = New System.Drawing.Size(24, 24)
        Me.picGoToSettingsTwitter.BackColor = System.Drawing.Color.Transparent
        Me.picGoToSettingsTwitter.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picGoToSettingsTwitter.Image = Global.TD.My.Resources.Resources.preferences_next
        Me.picGoToSettingsTwitter.ImageMode = FW.Forms.Controls.PictureBoxEx.ImageModeFlag.Smush
        Me.picGoToSettingsTwitter.Location = New System.Drawing.Point(628, 302)
        Me.picGoToSettingsTwitter.Name = "picGoToSettingsTwitter"
        Me.picGoToSettingsTwitter.Size = New System.Drawing.Size(26, 26)
        Me.picGoToSettingsTwitter.TabIndex = 18
        '
        'LogIntoTwitter
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(711, 365)
        Me.Controls.Add(Me.picGoToSettingsTwitter)
        Me.Controls.Add(Me.chkLoginAtStartup)
        Me.Controls.Add(Me.MetroLabel2)
        Me.Controls.Add(Me.MetroLabel1)
        Me.Controls.Add(Me.cmdForgetLoginDetails)
        Me.Controls.Add(Me.cmdLogIntoTwitter)
        Me.Controls.Add(Me.Label1)
        Me.FormStyle = FW.Forms.MetroForm.FormStyles.ThinBorder
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(225, 67)
        Me.Name = "LogIntoTwitter"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Sizable = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "log into twitter"
        Me.TextLeftEdge = 16
        Me.TextTopEdge = 5
        Me.WatermarkImage = Global.TD.My.Resources.Resources._256_TwitterBird_keys_faded_12_
        Me.WatermarkImageOffset = New System.Drawing.Point(-20, -15)
        Me.WindowButtonsVisible = True
        Me.Controls.SetChildIndex(Me.WindowSizerBottom, 0)
        Me.Controls.SetChildIndex(Me.WindowSizerRight, 0)
        Me.Controls.SetChildIndex(Me.WindowSizerLeft, 0)
        Me.Controls.SetChildIndex(Me.WindowSizerBottomRight, 0)
        Me.Controls.SetChildIndex(Me.Label1, 0)
        Me.Controls.SetChildIndex(Me.cmdLogIntoTwitter, 0)
        Me.Controls.SetChildIndex(Me.cmdForgetLoginDetails, 0)
        Me.Controls.SetChildIndex(Me.MetroLabel1, 0)
        Me.Controls.SetChildIndex(Me.MetroLabel2, 0)
        Me.Controls.SetChildIndex(Me.chkLoginAtStartup, 0)
        Me.Controls.SetChildIndex(Me.WindowButtons, 0)
        Me.Controls.SetChildIndex(Me.picGoToSettingsTwitter, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As FW.Forms.Controls.Metro.MetroLabel
    Friend WithEvents cmdLogIntoTwitter As FW.Forms.Controls.Metro.MetroButton
    Friend WithEvents cmdForgetLoginDetails As FW.Forms.Controls.Metro.MetroButton
    Friend WithEvents MetroLabel1 As FW.Forms.Controls.Metro.MetroLabel
    Friend WithEvents MetroLabel2 As FW.Forms.Controls.Metro.MetroLabel
    Friend WithEvents chkLoginAtStartup As FW.Forms.Controls.Metro.MetroCheckBox
    Friend WithEvents ToolTipEx As FW.Forms.Controls.ToolTipEx
    Friend WithEvents picGoToSettingsTwitter As FW.Forms.Controls.PictureBoxEx
End Class
End Namespace
