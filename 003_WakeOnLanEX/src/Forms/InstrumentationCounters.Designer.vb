Namespace Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class InstrumentationCounters
    Inherits FW.Forms.MetroForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.lvwCategories = New FW.Forms.Controls.ListView()
        Me.lvwCategories_Name = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.imlImages = New System.Windows.Forms.ImageList(Me.components)
        Me.lvwInstances = New FW.Forms.Controls.ListView()
        Me.lvwInstances_Name = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.graDescription = New FW.Forms.Controls.SimpleGradientPanel()
        Me.labDescription = New FW.Forms.Controls.Metro.MetroLabel()
        Me.lvwSelected = New FW.Forms.Controls.ListView()
        Me.lvwSelected_Name = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.graDescription.SuspendLayout()
        Me.SuspendLayout()
        '
        'WindowSizerBottom
        '
        Me.WindowSizerBottom.Location = New System.Drawing.Point(2, 552)
        Me.WindowSizerBottom.Size = New System.Drawing.Size(631, 10)
        '
        'WindowSizerBottomRight
        '
        Me.WindowSizerBottomRight.Location = New System.Drawing.Point(633, 544)
        '
        'WindowSizerRight
        '
        Me.WindowSizerRight.Location = New System.Drawing.Point(644, 30)
        Me.WindowSizerRight.Size = New System.Drawing.Size(9, 522)
        '
        'WindowSizerLeft
        '
        Me.WindowSizerLeft.Size = New System.Drawing.Size(9, 522)
        '
        'WindowButtons
        '
        Me.WindowButtons.Location = New System.Drawing.Point(629, 1)
        Me.WindowButtons.Size = New System.Drawing.Size(24, 23)
        '
        'lvwCategories
        '
        Me.lvwCategories.AlternateLineColor = System.Drawing.Color.Empty
        Me.lvwCategories.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.lvwCategories_Name})
        Me.lvwCategories.FullRowSelect = True
        Me.lvwCategories.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvwCategories.InsertionMarkColor = System.Drawing.SystemColors.HotTrack
        Me.lvwCategories.Location = New System.Drawing.Point(8, 63)
        Me.lvwCategories.Name = "lvwCategories"
        Me.lvwCategories.Size = New System.Drawing.Size(315, 397)
        Me.lvwCategories.SmallImageList = Me.imlImages
        Me.lvwCategories.TabIndex = 12
        Me.lvwCategories.UseCompatibleStateImageBehavior = False
        Me.lvwCategories.View = System.Windows.Forms.View.Details
        '
        'lvwCategories_Name
        '
        Me.lvwCategories_Name.Text = "Name"
        Me.lvwCategories_Name.Width = 290
        '
        'imlImages
        '
        Me.imlImages.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.imlImages.ImageSize = New System.Drawing.Size(16, 16)
        Me.imlImages.TransparentColor = System.Drawing.Color.Transparent
        '
        'lvwInstances
        '
        Me.lvwInstances.AlternateLineColor = System.Drawing.Color.Empty
        Me.lvwInstances.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.lvwInstances_Name})
        Me.lvwInstances.FullRowSelect = True
        Me.lvwInstances.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvwInstances.InsertionMarkColor = System.Drawing.SystemColors.HotTrack
        Me.lvwInstances.Location = New System.Drawing.Point(329, 63)
        Me.lvwInstances.Name = "lvwInstances"
        Me.lvwInstances.Size = New System.Drawing.Size(315, 141)
        Me.lvwInstances.SmallImageList = Me.imlImages
        Me.lvwInstances.TabIndex = 13
        Me.lvwInstances.UseCompatibleStateImageBehavior = False
        Me.lvwInstances.View = System.Windows.Forms.View.Details
        '
        'lvwInstances_Name
        '
        Me.lvwInstances_Name.Text = "Instances"
        Me.lvwInstances_Name.Width = 290
        '
        'graDescription
        '
        Me.graDescription.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.graDescription.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.graDescription.Controls.Add(Me.labDescription)
        Me.graDescription.EndColor = System.Drawing.SystemColors.Control
        Me.graDescription.Location = New System.Drawing.Point(8, 467)
        Me.graDescription.Name = "graDescription"
        Me.graDescription.Size = New System.Drawing.Size(636, 87)
        Me.graDescription.TabIndex = 14
        '
        'labDescription
        '
        Me.labDescription.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.labDescription.BackColor = System.Drawing.Color.Transparent
        Me.labDescription.Location = New System.Drawing.Point(3, 4)
        Me.labDescription.Name = "labDescription"
        Me.labDescription.Size = New System.Drawing.Size(630, 79)
        Me.labDescription.TabIndex = 0
        Me.labDescription.Text = "<please select a Counter above for its description>"
        '
        'lvwSelected
        '
        Me.lvwSelected.AlternateLineColor = System.Drawing.Color.Empty
        Me.lvwSelected.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.lvwSelected_Name})
        Me.lvwSelected.FullRowSelect = True
        Me.lvwSelected.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvwSelected.InsertionMarkColor = System.Drawing.SystemColors.HotTrack
        Me.lvwSelected.Location = New System.Drawing.Point(329, 319)
        Me.lvwSelected.Name = "lvwSelected"
        Me.lvwSelected.Size = New System.Drawing.Size(315, 141)
        Me.lvwSelected.SmallImageList = Me.imlImages
        Me.lvwSelected.TabIndex = 15
        Me.lvwSelected.UseCompatibleStateImageBehavior = False
        Me.lvwSelected.View = System.Windows.Forms.View.Details
        '
        'lvwSelected_Name
        '
        Me.lvwSelected_Name.Text = "Selected Counters"
        Me.lvwSelected_Name.Width = 290
        '
        'InstrumentationCounters
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(653, 563)
        Me.Controls.Add(Me.lvwSelected)
        Me.Controls.Add(Me.graDescription)
        Me.Controls.Add(Me.lvwInstances)
        Me.Controls.Add(Me.lvwCategories)
        Me.FormStyle = FW.Forms.MetroForm.FormStyles.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(225, 67)
        Me.Name = "InstrumentationCounters"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Instrumentation Counters"
        Me.TextLeftEdge = 16
        Me.TextTopEdge = 5
        Me.WindowButtonsVisible = True
        Me.Controls.SetChildIndex(Me.WindowSizerBottom, 0)
        Me.Controls.SetChildIndex(Me.WindowSizerRight, 0)
        Me.Controls.SetChildIndex(Me.WindowSizerLeft, 0)
        Me.Controls.SetChildIndex(Me.WindowSizerBottomRight, 0)
        Me.Controls.SetChildIndex(Me.lvwCategories, 0)
        Me.Controls.SetChildIndex(Me.lvwInstances, 0)
        Me.Controls.SetChildIndex(Me.graDescription, 0)
        Me.Controls.SetChildIndex(Me.WindowButtons, 0)
        Me.Controls.SetChildIndex(Me.lvwSelected, 0)
        Me.graDescription.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lvwCategories As FW.Forms.Controls.ListView
    Friend WithEvents lvwCategories_Name As ColumnHeader
    Friend WithEvents lvwInstances As FW.Forms.Controls.ListView
    Friend WithEvents lvwInstances_Name As ColumnHeader
    Friend WithEvents imlImages As ImageList
    Friend WithEvents graDescription As FW.Forms.Controls.SimpleGradientPanel
    Friend WithEvents labDescription As FW.Forms.Controls.Metro.MetroLabel
    Friend WithEvents lvwSelected As FW.Forms.Controls.ListView
    Friend WithEvents lvwSelected_Name As ColumnHeader
End Class
End Namespace
