Namespace Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AuthenticateTwitter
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AuthenticateTwitter))
        Me.Label1 = New FW.Forms.Controls.Metro.MetroLabel()
        Me.MetroHeader1 = New FW.Forms.Controls.Metro.MetroHeader()
        Me.busyAuthenticating = New FW.Forms.Controls.Metro.MetroBusy()
        Me.cmdAuthenticatePin = New FW.Forms.Controls.Metro.MetroButton()
        Me.txtTwitterPin = New FW.Forms.Controls.TextBoxEx()
        Me.cmdGoToTwitter = New FW.Forms.Controls.Metro.MetroButton()
        Me.labInstruction2 = New FW.Forms.Controls.Metro.MetroLabel()
        Me.labInstruction1 = New FW.Forms.Controls.Metro.MetroLabel()
        Me.panelNotRegistered = New System.Windows.Forms.Panel()
        Me.lnkUpgradeInformation = New System.Windows.Forms.LinkLabel()
        Me.MetroLabel1 = New FW.Forms.Controls.Metro.MetroLabel()
        Me.ToolTipEx = New FW.Forms.Controls.ToolTipEx(Me.components)
        Me.panelNotRegistered.SuspendLayout()
        Me.SuspendLayout()
        '
        'WindowSizerBottom
        '
        Me.WindowSizerBottom.Location = New System.Drawing.Point(2, 414)
        Me.WindowSizerBottom.Size = New System.Drawing.Size(686, 10)
        '
        'WindowSizerBottomRight
        '
        Me.WindowSizerBottomRight.Location = New System.Drawing.Point(689, 406)
        '
        'WindowSizerRight
        '
        Me.WindowSizerRight.Location = New System.Drawing.Point(699, 30)
        Me.WindowSizerRight.Size = New System.Drawing.Size(9, 384)
        '
        'WindowSizerLeft
        '
        Me.WindowSizerLeft.Size = New System.Drawing.Size(9, 384)
        '
        'WindowButtons
        '
        Me.WindowButtons.Location = New System.Drawing.Point(684, 1)
        Me.WindowButtons.Size = New System.Drawing.Size(24, 23)
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(29, 50)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(663, 126)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = resources.GetString("Label1.Text")
        Me.Label1.ThemeColor = FW.Themes.AccentedColor.Normal
        '
        'MetroHeader1
        '
        Me.MetroHeader1.BackColor = System.Drawing.Color.Transparent
        Me.MetroHeader1.Font = New System.Drawing.Font("Segoe UI", 14.0!)
        Me.MetroHeader1.Location = New System.Drawing.Point(17, 17)
        Me.MetroHeader1.Name = "MetroHeader1"
        Me.MetroHeader1.Size = New System.Drawing.Size(465, 25)
        Me.MetroHeader1.TabIndex = 1
        Me.MetroHeader1.Text = "Twitter Authentication & Login"
        Me.MetroHeader1.ThemeColor = FW.Themes.AccentedColor.Normal
        '
        'busyAuthenticating
        '
        Me.busyAuthenticating.BackColor = System.Drawing.Color.Transparent
        Me.busyAuthenticating.Direction = FW.Forms.Controls.Metro.MetroBusy.DirectionFlag.Left
        Me.busyAuthenticating.ForeColor = System.Drawing.Color.FromArgb(CType(CType(197, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.busyAuthenticating.ForeTheme = FW.Themes.AccentedColor.Normal
        Me.busyAuthenticating.IndicatorStyle = FW.Forms.Controls.Metro.MetroBusy.StyleFlag.Rhombus
        Me.busyAuthenticating.Location = New System.Drawing.Point(275, 369)
        Me.busyAuthenticating.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.busyAuthenticating.Name = "busyAuthenticating"
        Me.busyAuthenticating.Segments = 20
        Me.busyAuthenticating.Size = New System.Drawing.Size(160, 3)
        Me.busyAuthenticating.TabIndex = 21
        Me.busyAuthenticating.Visible = False
        '
        'cmdAuthenticatePin
        '
        Me.cmdAuthenticatePin.BackColor = System.Drawing.Color.Transparent
        Me.cmdAuthenticatePin.Enabled = False
        Me.cmdAuthenticatePin.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAuthenticatePin.Location = New System.Drawing.Point(273, 379)
        Me.cmdAuthenticatePin.Name = "cmdAuthenticatePin"
        Me.cmdAuthenticatePin.Size = New System.Drawing.Size(163, 25)
        Me.cmdAuthenticatePin.TabIndex = 2
        Me.cmdAuthenticatePin.Text = "&Authenticate"
        Me.ToolTipEx.SetToolTip(Me.cmdAuthenticatePin, "&Authenticate|Check with Twitter that the entered authentication code is valid, a" &
        "nd correspondingly allow Twitter Delitter access to your account.||F3")
        Me.cmdAuthenticatePin.UseVisualStyleBackColor = False
        '
        'txtTwitterPin
        '
        Me.txtTwitterPin.CueBanner = "pin"
        Me.txtTwitterPin.CustomCharacters = CType(resources.GetObject("txtTwitterPin.CustomCharacters"), System.Collections.Generic.List(Of Char))
        Me.txtTwitterPin.Font = New System.Drawing.Font("Segoe UI", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTwitterPin.Location = New System.Drawing.Point(273, 324)
        Me.txtTwitterPin.Name = "txtTwitterPin"
        Me.txtTwitterPin.Options = CType((FW.Forms.Controls.TextBoxEx.InputOptions.NumbersOnly Or FW.Forms.Controls.TextBoxEx.InputOptions.AllowBackspace), FW.Forms.Controls.TextBoxEx.InputOptions)
        Me.txtTwitterPin.Size = New System.Drawing.Size(163, 50)
        Me.txtTwitterPin.TabIndex = 1
        Me.txtTwitterPin.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmdGoToTwitter
        '
        Me.cmdGoToTwitter.BackColor = System.Drawing.Color.Transparent
        Me.cmdGoToTwitter.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdGoToTwitter.Location = New System.Drawing.Point(272, 220)
        Me.cmdGoToTwitter.Name = "cmdGoToTwitter"
        Me.cmdGoToTwitter.Size = New System.Drawing.Size(163, 31)
        Me.cmdGoToTwitter.TabIndex = 0
        Me.cmdGoToTwitter.Text = "Go to &Twitter"
        Me.ToolTipEx.SetToolTip(Me.cmdGoToTwitter, "Go to &Twitter|Launch the Twitter.com site in the system's web-browser.||F2")
        Me.cmdGoToTwitter.UseVisualStyleBackColor = False
        '
        'labInstruction2
        '
        Me.labInstruction2.BackColor = System.Drawing.Color.Transparent
        Me.labInstruction2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labInstruction2.Location = New System.Drawing.Point(29, 278)
        Me.labInstruction2.Name = "labInstruction2"
        Me.labInstruction2.Size = New System.Drawing.Size(663, 35)
        Me.labInstruction2.TabIndex = 23
        Me.labInstruction2.Text = "Once you have obtained the code from Twitter, enter it into the box below and cli" &
    "ck on Authenticate."
        Me.labInstruction2.ThemeColor = FW.Themes.AccentedColor.Accent
        '
        'labInstruction1
        '
        Me.labInstruction1.BackColor = System.Drawing.Color.Transparent
        Me.labInstruction1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labInstruction1.Location = New System.Drawing.Point(29, 191)
        Me.labInstruction1.Name = "labInstruction1"
        Me.labInstruction1.Size = New System.Drawing.Size(663, 24)
        Me.labInstruction1.TabIndex = 24
        Me.labInstruction1.Text = "To begin, click on the Go to Twitter button below and follow the prompts."
        Me.labInstruction1.ThemeColor = FW.Themes.AccentedColor.Accent
        '
        'panelNotRegistered
        '
        Me.panelNotRegistered.BackColor = System.Drawing.Color.Transparent
        Me.panelNotRegistered.Controls.Add(Me.lnkUpgradeInformation)
        Me.panelNotRegistered.Controls.Add(Me.MetroLabel1)
        Me.panelNotRegistered.Location = New System.Drawing.Point(22, 180)
        Me.panelNotRegistered.Name = "panelNotRegistered"
        Me.panelNotRegistered.Size = New System.Drawing.Size(676, 240)
        Me.panelNotRegistered.TabIndex = 25
        '
        'lnkUpgradeInformation
        '
        Me.lnkUpgradeInformation.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkUpgradeInformation.Image = Global.TD.My.Resources.Resources.earth2_next
        Me.lnkUpgradeInformation.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lnkUpgradeInformation.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnkUpgradeInformation.Location = New System.Drawing.Point(196, 133)
        Me.lnkUpgradeInformation.Name = "lnkUpgradeInformation"
        Me.lnkUpgradeInformation.Size = New System.Drawing.Size(289, 21)
        Me.lnkUpgradeInformation.TabIndex = 2
        Me.lnkUpgradeInformation.TabStop = True
        Me.lnkUpgradeInformation.Text = "Click here for information on &upgrading"
        Me.lnkUpgradeInformation.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTipEx.SetToolTip(Me.lnkUpgradeInformation, "View &Upgrade Information|Launch the system's default web-browser to view informat" &
        "ion on upgrading Twitter Delitter...||F4")
        '
        'MetroLabel1
        '
        Me.MetroLabel1.BackColor = System.Drawing.Color.Transparent
        Me.MetroLabel1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MetroLabel1.Location = New System.Drawing.Point(7, 11)
        Me.MetroLabel1.Name = "MetroLabel1"
        Me.MetroLabel1.Size = New System.Drawing.Size(663, 75)
        Me.MetroLabel1.TabIndex = 1
        Me.MetroLabel1.Text = resources.GetString("MetroLabel1.Text")
        Me.MetroLabel1.ThemeColor = FW.Themes.AccentedColor.Accent2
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
        'AuthenticateTwitter
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(708, 425)
        Me.Controls.Add(Me.labInstruction1)
        Me.Controls.Add(Me.labInstruction2)
        Me.Controls.Add(Me.cmdGoToTwitter)
        Me.Controls.Add(Me.busyAuthenticating)
        Me.Controls.Add(Me.cmdAuthenticatePin)
        Me.Controls.Add(Me.txtTwitterPin)
        Me.Controls.Add(Me.MetroHeader1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.panelNotRegistered)
        Me.FormStyle = FW.Forms.MetroForm.FormStyles.Dark
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(225, 67)
        Me.Name = "AuthenticateTwitter"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Sizable = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Authenticate Twitter"
        Me.TextLeftEdge = 16
        Me.TextTopEdge = 5
        Me.WatermarkImage = CType(resources.GetObject("$this.WatermarkImage"), System.Drawing.Image)
        Me.WatermarkImageOffset = New System.Drawing.Point(-20, -15)
        Me.WindowButtonsVisible = True
        Me.Controls.SetChildIndex(Me.panelNotRegistered, 0)
        Me.Controls.SetChildIndex(Me.WindowSizerBottom, 0)
        Me.Controls.SetChildIndex(Me.WindowSizerRight, 0)
        Me.Controls.SetChildIndex(Me.WindowSizerLeft, 0)
        Me.Controls.SetChildIndex(Me.WindowSizerBottomRight, 0)
        Me.Controls.SetChildIndex(Me.WindowButtons, 0)
        Me.Controls.SetChildIndex(Me.Label1, 0)
        Me.Controls.SetChildIndex(Me.MetroHeader1, 0)
        Me.Controls.SetChildIndex(Me.txtTwitterPin, 0)
        Me.Controls.SetChildIndex(Me.cmdAuthenticatePin, 0)
        Me.Controls.SetChildIndex(Me.busyAuthenticating, 0)
        Me.Controls.SetChildIndex(Me.cmdGoToTwitter, 0)
        Me.Controls.SetChildIndex(Me.labInstruction2, 0)
        Me.Controls.SetChildIndex(Me.labInstruction1, 0)
        Me.panelNotRegistered.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As FW.Forms.Controls.Metro.MetroLabel
    Friend WithEvents MetroHeader1 As FW.Forms.Controls.Metro.MetroHeader
    Friend WithEvents busyAuthenticating As FW.Forms.Controls.Metro.MetroBusy
    Friend WithEvents cmdAuthenticatePin As FW.Forms.Controls.Metro.MetroButton
    Friend WithEvents txtTwitterPin As FW.Forms.Controls.TextBoxEx
    Friend WithEvents cmdGoToTwitter As FW.Forms.Controls.Metro.MetroButton
    Friend WithEvents labInstruction2 As FW.Forms.Controls.Metro.MetroLabel
    Friend WithEvents labInstruction1 As FW.Forms.Controls.Metro.MetroLabel
    Friend WithEvents panelNotRegistered As System.Windows.Forms.Panel
    Friend WithEvents MetroLabel1 As FW.Forms.Controls.Metro.MetroLabel
    Friend WithEvents lnkUpgradeInformation As System.Windows.Forms.LinkLabel
    Friend WithEvents ToolTipEx As FW.Forms.Controls.ToolTipEx
End Class
End Namespace
