Namespace Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated(), _
 Global.System.Xml.Serialization.XmlType("TD.Forms.ImportTwitterData")> _
Partial Class ImportTwitterData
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ImportTwitterData))
        Me.labImportNotice = New FW.Forms.Controls.Metro.MetroLabel()
        Me.MetroLabel1 = New FW.Forms.Controls.Metro.MetroLabel()
        Me.MetroLabel2 = New FW.Forms.Controls.Metro.MetroLabel()
        Me.cmdGoToTwitterAccount = New FW.Forms.Controls.Metro.MetroButton()
        Me.MetroLabel3 = New FW.Forms.Controls.Metro.MetroLabel()
        Me.cmdImportTwitterFeedArchive = New FW.Forms.Controls.Metro.MetroButton()
        Me.dlgOpen = New System.Windows.Forms.OpenFileDialog()
        Me.busyImporting = New FW.Forms.Controls.Metro.MetroBusy()
        Me.ToolTipEx = New FW.Forms.Controls.ToolTipEx(Me.components)
        Me.MetroLabel4 = New FW.Forms.Controls.Metro.MetroLabel()
        Me.SuspendLayout()
        '
        'WindowSizerBottom
        '
        Me.WindowSizerBottom.Location = New System.Drawing.Point(2, 376)
        Me.WindowSizerBottom.Size = New System.Drawing.Size(568, 10)
        '
        'WindowSizerBottomRight
        '
        Me.WindowSizerBottomRight.Location = New System.Drawing.Point(571, 368)
        '
        'WindowSizerRight
        '
        Me.WindowSizerRight.Location = New System.Drawing.Point(581, 30)
        Me.WindowSizerRight.Size = New System.Drawing.Size(9, 346)
        '
        'WindowSizerLeft
        '
        Me.WindowSizerLeft.Size = New System.Drawing.Size(9, 346)
        '
        'WindowButtons
        '
        Me.WindowButtons.Location = New System.Drawing.Point(566, 1)
        Me.WindowButtons.Size = New System.Drawing.Size(24, 23)
        '
        'labImportNotice
        '
        Me.labImportNotice.BackColor = System.Drawing.Color.Transparent
        Me.labImportNotice.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labImportNotice.Location = New System.Drawing.Point(18, 69)
        Me.labImportNotice.Name = "labImportNotice"
        Me.labImportNotice.Size = New System.Drawing.Size(562, 31)
        Me.labImportNotice.TabIndex = 12
        Me.labImportNotice.Text = "In order for Twitter Delitter to allow you to search your tweets and optionally q" & _
    "ueue them up for deletion, you will need to import your Twitter feed data."
        Me.labImportNotice.ThemeColor = FW.Themes.AccentedColor.Blue
        '
        'MetroLabel1
        '
        Me.MetroLabel1.BackColor = System.Drawing.Color.Transparent
        Me.MetroLabel1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MetroLabel1.Location = New System.Drawing.Point(18, 113)
        Me.MetroLabel1.Name = "MetroLabel1"
        Me.MetroLabel1.Size = New System.Drawing.Size(562, 32)
        Me.MetroLabel1.TabIndex = 13
        Me.MetroLabel1.Text = "To begin, you will need to go to your Twitter account and download your tweet arc" & _
    "hive. You can do that by clicking the link below and then on Twitter - Download" & _
    " Data at the bottom of the page."
        Me.MetroLabel1.ThemeColor = FW.Themes.AccentedColor.Green
        '
        'MetroLabel2
        '
        Me.MetroLabel2.BackColor = System.Drawing.Color.Transparent
        Me.MetroLabel2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MetroLabel2.ForeColor = System.Drawing.Color.Red
        Me.MetroLabel2.Location = New System.Drawing.Point(18, 162)
        Me.MetroLabel2.Name = "MetroLabel2"
        Me.MetroLabel2.Size = New System.Drawing.Size(562, 31)
        Me.MetroLabel2.TabIndex = 14
        Me.MetroLabel2.Text = "Please note that this will launch your web-browser; Twitter Delitter has nothing " & _
    "to do with the browser window that opens and does not interact with it in any way."
        '
        'cmdGoToTwitterAccount
        '
        Me.cmdGoToTwitterAccount.BackColor = System.Drawing.Color.Transparent
        Me.cmdGoToTwitterAccount.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdGoToTwitterAccount.Location = New System.Drawing.Point(184, 205)
        Me.cmdGoToTwitterAccount.Name = "cmdGoToTwitterAccount"
        Me.cmdGoToTwitterAccount.Size = New System.Drawing.Size(223, 31)
        Me.cmdGoToTwitterAccount.TabIndex = 0
        Me.cmdGoToTwitterAccount.Text = "&Go to your Twitter Account"
        Me.ToolTipEx.SetToolTip(Me.cmdGoToTwitterAccount, "&Go to your Twitter Account|Launch the system's browser to visit the Twitter.com " & _
        "site so you can download your Tweet data archive.||F2")
        Me.cmdGoToTwitterAccount.UseVisualStyleBackColor = False
        '
        'MetroLabel3
        '
        Me.MetroLabel3.BackColor = System.Drawing.Color.Transparent
        Me.MetroLabel3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MetroLabel3.Location = New System.Drawing.Point(18, 258)
        Me.MetroLabel3.Name = "MetroLabel3"
        Me.MetroLabel3.Size = New System.Drawing.Size(562, 31)
        Me.MetroLabel3.TabIndex = 16
        Me.MetroLabel3.Text = "Once you have received an email with the archive link and you have downloaded it " & _
    "to your computer, click on the import button below and select it for Twitter Deli" & _
    "tter to import all of its tweets."
        Me.MetroLabel3.ThemeColor = FW.Themes.AccentedColor.Magenta
        '
        'cmdImportTwitterFeedArchive
        '
        Me.cmdImportTwitterFeedArchive.BackColor = System.Drawing.Color.Transparent
        Me.cmdImportTwitterFeedArchive.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdImportTwitterFeedArchive.Location = New System.Drawing.Point(184, 327)
        Me.cmdImportTwitterFeedArchive.Name = "cmdImportTwitterFeedArchive"
        Me.cmdImportTwitterFeedArchive.Size = New System.Drawing.Size(223, 31)
        Me.cmdImportTwitterFeedArchive.TabIndex = 1
        Me.cmdImportTwitterFeedArchive.Text = "&Import Twitter Feed Archive"
        Me.ToolTipEx.SetToolTip(Me.cmdImportTwitterFeedArchive, resources.GetString("cmdImportTwitterFeedArchive.ToolTip"))
        Me.cmdImportTwitterFeedArchive.UseVisualStyleBackColor = False
        '
        'busyImporting
        '
        Me.busyImporting.AnimationInterval = 75
        Me.busyImporting.BackColor = System.Drawing.Color.Transparent
        Me.busyImporting.Direction = FW.Forms.Controls.Metro.MetroBusy.DirectionFlag.Right
        Me.busyImporting.ForeColor = System.Drawing.Color.FromArgb(CType(CType(197, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.busyImporting.ForeTheme = FW.Themes.AccentedColor.Blue
        Me.busyImporting.IndicatorStyle = FW.Forms.Controls.Metro.MetroBusy.StyleFlag.SteadyScrambleFade
        Me.busyImporting.Location = New System.Drawing.Point(186, 360)
        Me.busyImporting.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.busyImporting.Name = "busyImporting"
        Me.busyImporting.Segments = 20
        Me.busyImporting.Size = New System.Drawing.Size(220, 7)
        Me.busyImporting.TabIndex = 22
        Me.ToolTipEx.SetToolTip(Me.busyImporting, "Please Wait|Importing tweets...")
        Me.busyImporting.Visible = False
        '
        'ToolTipEx
        '
        Me.ToolTipEx.AutoPopDelay = 32766
        Me.ToolTipEx.FieldSeparator = New Char() {"|"c}
        Me.ToolTipEx.InitialDelay = 500
        Me.ToolTipEx.OwnerDraw = True
        Me.ToolTipEx.ReshowDelay = 100
        Me.ToolTipEx.SubtitleColor = System.Drawing.SystemColors.HotTrack
        '
        'MetroLabel4
        '
        Me.MetroLabel4.BackColor = System.Drawing.Color.Transparent
        Me.MetroLabel4.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MetroLabel4.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.MetroLabel4.IgnoreTextFlags = True
        Me.MetroLabel4.Location = New System.Drawing.Point(18, 299)
        Me.MetroLabel4.Name = "MetroLabel4"
        Me.MetroLabel4.Size = New System.Drawing.Size(562, 16)
        Me.MetroLabel4.TabIndex = 23
        Me.MetroLabel4.Text = "The archive is a .zip file."
        Me.MetroLabel4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'ImportTwitterData
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(590, 387)
        Me.Controls.Add(Me.MetroLabel4)
        Me.Controls.Add(Me.busyImporting)
        Me.Controls.Add(Me.cmdImportTwitterFeedArchive)
        Me.Controls.Add(Me.MetroLabel3)
        Me.Controls.Add(Me.cmdGoToTwitterAccount)
        Me.Controls.Add(Me.MetroLabel2)
        Me.Controls.Add(Me.MetroLabel1)
        Me.Controls.Add(Me.labImportNotice)
        Me.FormStyle = FW.Forms.MetroForm.FormStyles.Fixed_Dialog_With_Sizer
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(225, 67)
        Me.Name = "ImportTwitterData"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Sizable = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Import Twitter Data"
        Me.TextLeftEdge = 16
        Me.TextTopEdge = 5
        Me.WatermarkImage = My.Resources.Resources._256_TwitterBird_faded_12_
        Me.WatermarkImageOffset = New System.Drawing.Point(-12, 7)
        Me.WindowButtonsVisible = True
        Me.Controls.SetChildIndex(Me.WindowSizerBottom, 0)
        Me.Controls.SetChildIndex(Me.WindowSizerRight, 0)
        Me.Controls.SetChildIndex(Me.WindowSizerLeft, 0)
        Me.Controls.SetChildIndex(Me.WindowSizerBottomRight, 0)
        Me.Controls.SetChildIndex(Me.labImportNotice, 0)
        Me.Controls.SetChildIndex(Me.MetroLabel1, 0)
        Me.Controls.SetChildIndex(Me.MetroLabel2, 0)
        Me.Controls.SetChildIndex(Me.cmdGoToTwitterAccount, 0)
        Me.Controls.SetChildIndex(Me.MetroLabel3, 0)
        Me.Controls.SetChildIndex(Me.cmdImportTwitterFeedArchive, 0)
        Me.Controls.SetChildIndex(Me.busyImporting, 0)
        Me.Controls.SetChildIndex(Me.MetroLabel4, 0)
        Me.Controls.SetChildIndex(Me.WindowButtons, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents labImportNotice As FW.Forms.Controls.Metro.MetroLabel
    Friend WithEvents MetroLabel1 As FW.Forms.Controls.Metro.MetroLabel
    Friend WithEvents MetroLabel2 As FW.Forms.Controls.Metro.MetroLabel
    Friend WithEvents cmdGoToTwitterAccount As FW.Forms.Controls.Metro.MetroButton
    Friend WithEvents MetroLabel3 As FW.Forms.Controls.Metro.MetroLabel
    Friend WithEvents cmdImportTwitterFeedArchive As FW.Forms.Controls.Metro.MetroButton
    Friend WithEvents dlgOpen As System.Windows.Forms.OpenFileDialog
    Friend WithEvents busyImporting As FW.Forms.Controls.Metro.MetroBusy
    Friend WithEvents ToolTipEx As FW.Forms.Controls.ToolTipEx
    Friend WithEvents MetroLabel4 As FW.Forms.Controls.Metro.MetroLabel
End Class
End Namespace
