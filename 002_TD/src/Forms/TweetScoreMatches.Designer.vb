Namespace Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TweetScoreMatches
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
        Me.SimpleGradientPanel1 = New FW.Forms.Controls.SimpleGradientPanel
        Me.labTweet = New System.Windows.Forms.Label
        Me.SimpleGradientPanel2 = New FW.Forms.Controls.SimpleGradientPanel
        Me.lvwMatches = New FW.Forms.Controls.ListView
        Me.lvwMatches_RuleSet = New System.Windows.Forms.ColumnHeader
        Me.lvwMatches_Rule = New System.Windows.Forms.ColumnHeader
        Me.lvwMatches_RuleScore = New System.Windows.Forms.ColumnHeader
        Me.SimpleGradientPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'SimpleGradientPanel1
        '
        Me.SimpleGradientPanel1.Controls.Add(Me.labTweet)
        Me.SimpleGradientPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.SimpleGradientPanel1.EndColor = System.Drawing.SystemColors.Control
        Me.SimpleGradientPanel1.Location = New System.Drawing.Point(0, 0)
        Me.SimpleGradientPanel1.Name = "SimpleGradientPanel1"
        Me.SimpleGradientPanel1.Size = New System.Drawing.Size(499, 48)
        Me.SimpleGradientPanel1.TabIndex = 0
        '
        'labTweet
        '
        Me.labTweet.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.labTweet.BackColor = System.Drawing.Color.Transparent
        Me.labTweet.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.labTweet.Location = New System.Drawing.Point(9, 9)
        Me.labTweet.Name = "labTweet"
        Me.labTweet.Size = New System.Drawing.Size(480, 32)
        Me.labTweet.TabIndex = 0
        Me.labTweet.Text = "Please select a tweet to display its Tweet Score matched RuleSets below..."
        '
        'SimpleGradientPanel2
        '
        Me.SimpleGradientPanel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.SimpleGradientPanel2.EndColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.SimpleGradientPanel2.Location = New System.Drawing.Point(0, 48)
        Me.SimpleGradientPanel2.Name = "SimpleGradientPanel2"
        Me.SimpleGradientPanel2.Size = New System.Drawing.Size(499, 6)
        Me.SimpleGradientPanel2.StartColor = System.Drawing.Color.DarkGray
        Me.SimpleGradientPanel2.TabIndex = 2
        '
        'lvwMatches
        '
        Me.lvwMatches.AlternateLineColor = System.Drawing.Color.Empty
        Me.lvwMatches.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwMatches.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.lvwMatches_RuleSet, Me.lvwMatches_Rule, Me.lvwMatches_RuleScore})
        Me.lvwMatches.FullRowSelect = True
        Me.lvwMatches.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvwMatches.HideSelection = False
        Me.lvwMatches.InsertionMarkColor = System.Drawing.SystemColors.HotTrack
        Me.lvwMatches.Location = New System.Drawing.Point(5, 56)
        Me.lvwMatches.Name = "lvwMatches"
        Me.lvwMatches.Size = New System.Drawing.Size(489, 332)
        Me.lvwMatches.TabIndex = 3
        Me.lvwMatches.UseCompatibleStateImageBehavior = False
        Me.lvwMatches.View = System.Windows.Forms.View.Details
        '
        'lvwMatches_RuleSet
        '
        Me.lvwMatches_RuleSet.Text = "Rule Set"
        Me.lvwMatches_RuleSet.Width = 137
        '
        'lvwMatches_Rule
        '
        Me.lvwMatches_Rule.Text = "Rule"
        Me.lvwMatches_Rule.Width = 243
        '
        'lvwMatches_RuleScore
        '
        Me.lvwMatches_RuleScore.Text = "Rule Score"
        Me.lvwMatches_RuleScore.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.lvwMatches_RuleScore.Width = 85
        '
        'TweetScoreMatches
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(499, 393)
        Me.Controls.Add(Me.lvwMatches)
        Me.Controls.Add(Me.SimpleGradientPanel2)
        Me.Controls.Add(Me.SimpleGradientPanel1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(432, 148)
        Me.Name = "TweetScoreMatches"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "Tweet Score : Matches"
        Me.SimpleGradientPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SimpleGradientPanel1 As FW.Forms.Controls.SimpleGradientPanel
    Friend WithEvents labTweet As System.Windows.Forms.Label
    Friend WithEvents SimpleGradientPanel2 As FW.Forms.Controls.SimpleGradientPanel
    Friend WithEvents lvwMatches As FW.Forms.Controls.ListView
    Friend WithEvents lvwMatches_RuleSet As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvwMatches_Rule As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvwMatches_RuleScore As System.Windows.Forms.ColumnHeader
End Class
End Namespace
