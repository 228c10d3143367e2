Namespace Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class NetworkAdapters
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
        Me.lvwNICs = New FW.Forms.Controls.ListView()
        Me.lvwNICs_Adapter = New System.Windows.Forms.ColumnHeader()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'WindowSizerBottom
        '
        Me.WindowSizerBottom.Location = New System.Drawing.Point(2, 493)
        Me.WindowSizerBottom.Size = New System.Drawing.Size(487, 10)
        '
        'WindowSizerBottomRight
        '
        Me.WindowSizerBottomRight.Location = New System.Drawing.Point(489, 485)
        '
        'WindowSizerRight
        '
        Me.WindowSizerRight.Location = New System.Drawing.Point(500, 30)
        Me.WindowSizerRight.Size = New System.Drawing.Size(9, 463)
        '
        'WindowSizerLeft
        '
        Me.WindowSizerLeft.Size = New System.Drawing.Size(9, 463)
        '
        'WindowButtons
        '
        Me.WindowButtons.BackTheme = FW.Themes.AccentedColor.Transparent
        Me.WindowButtons.Location = New System.Drawing.Point(485, 1)
        Me.WindowButtons.Size = New System.Drawing.Size(24, 23)
        '
        'lvwNICs
        '
        Me.lvwNICs.AlternateLineColor = System.Drawing.Color.Empty
        Me.lvwNICs.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.lvwNICs_Adapter})
        Me.lvwNICs.FullRowSelect = True
        Me.lvwNICs.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvwNICs.InsertionMarkColor = System.Drawing.SystemColors.HotTrack
        Me.lvwNICs.Location = New System.Drawing.Point(21, 60)
        Me.lvwNICs.Name = "lvwNICs"
        Me.lvwNICs.Size = New System.Drawing.Size(468, 312)
        Me.lvwNICs.TabIndex = 12
        Me.lvwNICs.UseCompatibleStateImageBehavior = False
        Me.lvwNICs.View = System.Windows.Forms.View.Details
        '
        'lvwNICs_Adapter
        '
        Me.lvwNICs_Adapter.Text = "Network Interface"
        Me.lvwNICs_Adapter.Width = 442
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(125, 378)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(238, 22)
        Me.TextBox1.TabIndex = 13
        '
        'NetworkAdapters
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(509, 504)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.lvwNICs)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormStyle = FW.Forms.MetroForm.FormStyles.Editor
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(225, 67)
        Me.Name = "NetworkAdapters"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Sizable = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Network Adapters"
        Me.TextLeftEdge = 16
        Me.TextTopEdge = 5
        Me.WindowButtonsVisible = True
        Me.Controls.SetChildIndex(Me.WindowSizerBottom, 0)
        Me.Controls.SetChildIndex(Me.WindowSizerRight, 0)
        Me.Controls.SetChildIndex(Me.WindowSizerLeft, 0)
        Me.Controls.SetChildIndex(Me.WindowSizerBottomRight, 0)
        Me.Controls.SetChildIndex(Me.lvwNICs, 0)
        Me.Controls.SetChildIndex(Me.TextBox1, 0)
        Me.Controls.SetChildIndex(Me.WindowButtons, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lvwNICs As FW.Forms.Controls.ListView
    Friend WithEvents lvwNICs_Adapter As System.Windows.Forms.ColumnHeader
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
End Class
End Namespace
