Namespace Forms
    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Class Instrumentation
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
            Me.components = New System.ComponentModel.Container
            Me.lvwStats = New FW.Forms.Controls.ListView
            Me.lvwStats_Name = New System.Windows.Forms.ColumnHeader
            Me.lvwStats_Value = New System.Windows.Forms.ColumnHeader
            Me.ctxStats = New System.Windows.Forms.ContextMenuStrip(Me.components)
            Me.ctxStats_Show = New System.Windows.Forms.ToolStripMenuItem
            Me.imlImages = New System.Windows.Forms.ImageList(Me.components)
            Me.tmrRefresh = New System.Windows.Forms.Timer(Me.components)
            Me.graDescription = New FW.Forms.Controls.SimpleGradientPanel
            Me.labDescription = New FW.Forms.Controls.Metro.MetroLabel
            Me.SplitContainer = New System.Windows.Forms.SplitContainer
            Me.ToolTip = New FW.Forms.Controls.ToolTipEx(Me.components)
            Me.ctxStats.SuspendLayout()
            Me.graDescription.SuspendLayout()
            CType(Me.SplitContainer, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.SplitContainer.Panel1.SuspendLayout()
            Me.SplitContainer.Panel2.SuspendLayout()
            Me.SplitContainer.SuspendLayout()
            Me.SuspendLayout()
            '
            'WindowSizerBottom
            '
            Me.WindowSizerBottom.Location = New System.Drawing.Point(2, 336)
            Me.WindowSizerBottom.Size = New System.Drawing.Size(320, 10)
            '
            'WindowSizerBottomRight
            '
            Me.WindowSizerBottomRight.Location = New System.Drawing.Point(322, 328)
            '
            'WindowSizerRight
            '
            Me.WindowSizerRight.Location = New System.Drawing.Point(333, 30)
            Me.WindowSizerRight.Size = New System.Drawing.Size(9, 306)
            '
            'WindowSizerLeft
            '
            Me.WindowSizerLeft.Size = New System.Drawing.Size(9, 306)
            '
            'WindowButtons
            '
            Me.WindowButtons.Location = New System.Drawing.Point(318, 1)
            Me.WindowButtons.Size = New System.Drawing.Size(24, 23)
            '
            'lvwStats
            '
            Me.lvwStats.AlternateLineColor = System.Drawing.Color.Empty
            Me.lvwStats.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.lvwStats_Name, Me.lvwStats_Value})
            Me.lvwStats.ContextMenuStrip = Me.ctxStats
            Me.lvwStats.Dock = System.Windows.Forms.DockStyle.Fill
            Me.lvwStats.FullRowSelect = True
            Me.lvwStats.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
            Me.lvwStats.InsertionMarkColor = System.Drawing.SystemColors.HotTrack
            Me.lvwStats.Location = New System.Drawing.Point(0, 0)
            Me.lvwStats.MultiSelect = False
            Me.lvwStats.Name = "lvwStats"
            Me.lvwStats.Size = New System.Drawing.Size(334, 319)
            Me.lvwStats.SmallImageList = Me.imlImages
            Me.lvwStats.TabIndex = 12
            Me.lvwStats.UseCompatibleStateImageBehavior = False
            Me.lvwStats.View = System.Windows.Forms.View.Details
            '
            'lvwStats_Name
            '
            Me.lvwStats_Name.Text = "Name"
            Me.lvwStats_Name.Width = 143
            '
            'lvwStats_Value
            '
            Me.lvwStats_Value.Text = "Value"
            Me.lvwStats_Value.Width = 167
            '
            'ctxStats
            '
            Me.ctxStats.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ctxStats_Show})
            Me.ctxStats.Name = "ctxStats"
            Me.ctxStats.Size = New System.Drawing.Size(104, 26)
            '
            'ctxStats_Show
            '
            Me.ctxStats_Show.Name = "ctxStats_Show"
            Me.ctxStats_Show.Size = New System.Drawing.Size(103, 22)
            Me.ctxStats_Show.Text = "&Show"
            '
            'imlImages
            '
            Me.imlImages.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
            Me.imlImages.ImageSize = New System.Drawing.Size(16, 16)
            Me.imlImages.TransparentColor = System.Drawing.Color.Transparent
            '
            'tmrRefresh
            '
            Me.tmrRefresh.Interval = 1000
            '
            'graDescription
            '
            Me.graDescription.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            Me.graDescription.Controls.Add(Me.labDescription)
            Me.graDescription.Dock = System.Windows.Forms.DockStyle.Fill
            Me.graDescription.EndColor = System.Drawing.SystemColors.Control
            Me.graDescription.Location = New System.Drawing.Point(0, 0)
            Me.graDescription.Name = "graDescription"
            Me.graDescription.Size = New System.Drawing.Size(334, 50)
            Me.graDescription.TabIndex = 13
            '
            'labDescription
            '
            Me.labDescription.BackColor = System.Drawing.Color.Transparent
            Me.labDescription.Location = New System.Drawing.Point(3, 4)
            Me.labDescription.Name = "labDescription"
            Me.labDescription.Size = New System.Drawing.Size(328, 39)
            Me.labDescription.TabIndex = 0
            Me.labDescription.Text = "..."
            '
            'SplitContainer
            '
            Me.SplitContainer.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                        Or ((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right))), System.Windows.Forms.AnchorStyles)
            Me.SplitContainer.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
            Me.SplitContainer.IsSplitterFixed = True
            Me.SplitContainer.Location = New System.Drawing.Point(4, 24)
            Me.SplitContainer.Name = "SplitContainer"
            Me.SplitContainer.Orientation = System.Windows.Forms.Orientation.Horizontal
            '
            'SplitContainer.Panel1
            '
            Me.SplitContainer.Panel1.Controls.Add(Me.lvwStats)
            '
            'SplitContainer.Panel2
            '
            Me.SplitContainer.Panel2.Controls.Add(Me.graDescription)
            Me.SplitContainer.Panel2Collapsed = True
            Me.SplitContainer.Size = New System.Drawing.Size(334, 319)
            Me.SplitContainer.SplitterDistance = 265
            Me.SplitContainer.TabIndex = 14
            '
            'ToolTip
            '
            '
            'Instrumentation
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.ClientSize = New System.Drawing.Size(342, 347)
            Me.Controls.Add(Me.SplitContainer)
            Me.KeyPreview = True
            Me.MaximizeBox = False
            Me.MinimizeBox = False
            Me.MinimumSize = New System.Drawing.Size(225, 67)
            Me.Name = "Instrumentation"
            Me.ShowIcon = False
            Me.ShowInTaskbar = False
            Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
            Me.Text = "Instrumentation"
            Me.TextLeftEdge = 5
            Me.TextTopEdge = -3
            Me.WindowButtonsVisible = True
            Me.Controls.SetChildIndex(Me.WindowSizerBottom, 0)
            Me.Controls.SetChildIndex(Me.WindowSizerRight, 0)
            Me.Controls.SetChildIndex(Me.WindowSizerLeft, 0)
            Me.Controls.SetChildIndex(Me.WindowSizerBottomRight, 0)
            Me.Controls.SetChildIndex(Me.WindowButtons, 0)
            Me.Controls.SetChildIndex(Me.SplitContainer, 0)
            Me.ctxStats.ResumeLayout(False)
            Me.graDescription.ResumeLayout(False)
            Me.SplitContainer.Panel1.ResumeLayout(False)
            Me.SplitContainer.Panel2.ResumeLayout(False)
            CType(Me.SplitContainer, System.ComponentModel.ISupportInitialize).EndInit()
            Me.SplitContainer.ResumeLayout(False)
            Me.ResumeLayout(False)
            Me.PerformLayout()

        End Sub
        Friend WithEvents lvwStats As FW.Forms.Controls.ListView
        Friend WithEvents lvwStats_Name As System.Windows.Forms.ColumnHeader
        Friend WithEvents lvwStats_Value As System.Windows.Forms.ColumnHeader
        Friend WithEvents tmrRefresh As System.Windows.Forms.Timer
        Friend WithEvents ctxStats As System.Windows.Forms.ContextMenuStrip
        Friend WithEvents ctxStats_Show As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents imlImages As System.Windows.Forms.ImageList
        Friend WithEvents graDescription As FW.Forms.Controls.SimpleGradientPanel
        Friend WithEvents SplitContainer As System.Windows.Forms.SplitContainer
        Friend WithEvents labDescription As FW.Forms.Controls.Metro.MetroLabel
        Friend WithEvents ToolTip As FW.Forms.Controls.ToolTipEx
    End Class
End Namespace
