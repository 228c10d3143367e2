Namespace Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.Xml.Serialization.XmlTypeAttribute("TD.Forms.RateLimit")> _
Partial Class RateLimit
    Inherits System.Windows.Forms.Form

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
        Me.lvwRateLimits = New FW.Forms.Controls.ListView()
        Me.lvwRateLimits_Name = New System.Windows.Forms.ColumnHeader()
        Me.lvwRateLimits_Current = New System.Windows.Forms.ColumnHeader()
        Me.lvwRateLimits_Limit = New System.Windows.Forms.ColumnHeader()
        Me.lvwRateLimits_Reset = New System.Windows.Forms.ColumnHeader()
        Me.imlImages = New System.Windows.Forms.ImageList(Me.components)
        Me.tbrMain = New System.Windows.Forms.ToolStrip()
        Me.tbrMain_Refresh = New System.Windows.Forms.ToolStripButton()
        Me.graRefreshing = New FW.Forms.Controls.GradientPanel()
        Me.tbrMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'lvwRateLimits
        '
        Me.lvwRateLimits.AlternateLineColor = System.Drawing.Color.Empty
        Me.lvwRateLimits.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.lvwRateLimits_Name, Me.lvwRateLimits_Current, Me.lvwRateLimits_Limit, Me.lvwRateLimits_Reset})
        Me.lvwRateLimits.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvwRateLimits.FullRowSelect = True
        Me.lvwRateLimits.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvwRateLimits.HideSelection = False
        Me.lvwRateLimits.InsertionMarkColor = System.Drawing.SystemColors.HotTrack
        Me.lvwRateLimits.Location = New System.Drawing.Point(0, 25)
        Me.lvwRateLimits.MultiSelect = False
        Me.lvwRateLimits.Name = "lvwRateLimits"
        Me.lvwRateLimits.Size = New System.Drawing.Size(539, 106)
        Me.lvwRateLimits.SmallImageList = Me.imlImages
        Me.lvwRateLimits.TabIndex = 0
        Me.lvwRateLimits.UseCompatibleStateImageBehavior = False
        Me.lvwRateLimits.View = System.Windows.Forms.View.Details
        '
        'lvwRateLimits_Name
        '
        Me.lvwRateLimits_Name.Text = "Name"
        Me.lvwRateLimits_Name.Width = 226
        '
        'lvwRateLimits_Current
        '
        Me.lvwRateLimits_Current.Text = "Current"
        Me.lvwRateLimits_Current.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.lvwRateLimits_Current.Width = 90
        '
        'lvwRateLimits_Limit
        '
        Me.lvwRateLimits_Limit.Text = "Limit"
        Me.lvwRateLimits_Limit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.lvwRateLimits_Limit.Width = 90
        '
        'lvwRateLimits_Reset
        '
        Me.lvwRateLimits_Reset.Text = "Reset Time"
        Me.lvwRateLimits_Reset.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.lvwRateLimits_Reset.Width = 111
        '
        'imlImages
        '
        Me.imlImages.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.imlImages.ImageSize = New System.Drawing.Size(16, 16)
        Me.imlImages.TransparentColor = System.Drawing.Color.Transparent
        '
        'tbrMain
        '
        Me.tbrMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tbrMain_Refresh})
        Me.tbrMain.Location = New System.Drawing.Point(0, 0)
        Me.tbrMain.Name = "tbrMain"
        Me.tbrMain.Size = New System.Drawing.Size(539, 25)
        Me.tbrMain.TabIndex = 1
        Me.tbrMain.Text = "ToolStrip1"
        '
        'tbrMain_Refresh
        '
        Me.tbrMain_Refresh.Image = My.Resources.Resources.clock_history
        Me.tbrMain_Refresh.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbrMain_Refresh.Name = "tbrMain_Refresh"
        Me.tbrMain_Refresh.Size = New System.Drawing.Size(66, 22)
        Me.tbrMain_Refresh.Text = "Refresh"
        Me.tbrMain_Refresh.ToolTipText = "Update the shown rate limit information [Key: F5]"
        '
        'graRefreshing
        '
        Me.graRefreshing.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.graRefreshing.BorderColor = System.Drawing.SystemColors.ScrollBar
        Me.graRefreshing.BorderHighlight = System.Drawing.SystemColors.ControlDark
        Me.graRefreshing.BorderLowlight = System.Drawing.SystemColors.ControlLightLight
        Me.graRefreshing.Borders = CType(5, FW.Forms.Common.Structures.Sides)
        Me.graRefreshing.BordersStyle = System.Windows.Forms.Border3DStyle.Flat
        Me.graRefreshing.EndColor = System.Drawing.SystemColors.Window
        Me.graRefreshing.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.graRefreshing.HighlightAlpha = 0
        Me.graRefreshing.Location = New System.Drawing.Point(132, 72)
        Me.graRefreshing.MiddleColor = System.Drawing.SystemColors.Info
        Me.graRefreshing.Name = "graRefreshing"
        Me.graRefreshing.PanelStyle = FW.Forms.Controls.GradientPanel.GradientStyleFlag.VerticalGradient
        Me.graRefreshing.Size = New System.Drawing.Size(274, 30)
        Me.graRefreshing.StartColor = System.Drawing.SystemColors.Window
        Me.graRefreshing.TabIndex = 2
        Me.graRefreshing.TextColor = System.Drawing.SystemColors.GrayText
        Me.graRefreshing.TextString = "... please wait; refreshing ..."
        Me.graRefreshing.TitleColor = System.Drawing.SystemColors.ControlText
        Me.graRefreshing.TitleFont = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.graRefreshing.Visible = False
        '
        'RateLimit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(539, 131)
        Me.Controls.Add(Me.graRefreshing)
        Me.Controls.Add(Me.lvwRateLimits)
        Me.Controls.Add(Me.tbrMain)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HelpButton = True
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "RateLimit"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "Twitter Rate Limits"
        Me.tbrMain.ResumeLayout(False)
        Me.tbrMain.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lvwRateLimits As FW.Forms.Controls.ListView
    Friend WithEvents lvwRateLimits_Name As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvwRateLimits_Current As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvwRateLimits_Limit As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvwRateLimits_Reset As System.Windows.Forms.ColumnHeader
    Friend WithEvents tbrMain As System.Windows.Forms.ToolStrip
    Friend WithEvents tbrMain_Refresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents imlImages As System.Windows.Forms.ImageList
    Friend WithEvents graRefreshing As FW.Forms.Controls.GradientPanel
End Class
End Namespace
