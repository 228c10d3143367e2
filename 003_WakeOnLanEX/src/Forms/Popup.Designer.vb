Option Explicit On
Option Strict On

Namespace Forms

	<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
	Partial Class Popup
		Inherits System.Windows.Forms.Form

		'Das Formular überschreibt den Löschvorgang der Basisklasse und reinigt die Komponentenliste.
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

		'Wird vom Windows Form-Designer benötigt.
		Private components As System.ComponentModel.IContainer

		'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
		'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
		'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
		<System.Diagnostics.DebuggerStepThrough()> _
		Private Sub InitializeComponent()
			Me.components = New System.ComponentModel.Container()
			Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Popup))
			Me.tmrCloseWindow = New System.Windows.Forms.Timer(Me.components)
			Me.tmrFade = New System.Windows.Forms.Timer(Me.components)
			Me.imlImages = New System.Windows.Forms.ImageList(Me.components)
			Me.panelBkg = New FW.Forms.Controls.GradientPanel()
			Me.SuspendLayout()
			'
			'tmrCloseWindow
			'
			Me.tmrCloseWindow.Interval = 5000
			'
			'tmrFade
			'
			Me.tmrFade.Interval = 25
			'
			'imlImages
			'
			Me.imlImages.ImageStream = CType(resources.GetObject("imlImages.ImageStream"), System.Windows.Forms.ImageListStreamer)
			Me.imlImages.TransparentColor = System.Drawing.Color.Transparent
			Me.imlImages.Images.SetKeyName(0, "state_offline")
			Me.imlImages.Images.SetKeyName(1, "state_online")
			Me.imlImages.Images.SetKeyName(2, "state_unknown")
			Me.imlImages.Images.SetKeyName(3, "state_error")
			Me.imlImages.Images.SetKeyName(4, "state_fatalerror")
			Me.imlImages.Images.SetKeyName(5, "state_matt_offline")
			Me.imlImages.Images.SetKeyName(6, "state_matt_online")
			Me.imlImages.Images.SetKeyName(7, "state_matt_unknown")
			Me.imlImages.Images.SetKeyName(8, "state_matt_error")
			Me.imlImages.Images.SetKeyName(9, "state_matt_fatalerror")
			Me.imlImages.Images.SetKeyName(10, "state_test")
			'
			'panelBkg
			'
			Me.panelBkg.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
				Or System.Windows.Forms.AnchorStyles.Left) _
				Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
			Me.panelBkg.BorderColor = System.Drawing.Color.DarkGray
			Me.panelBkg.BorderHighlight = System.Drawing.SystemColors.ControlDark
			Me.panelBkg.BorderLowlight = System.Drawing.SystemColors.ControlLightLight
			Me.panelBkg.BordersStyle = System.Windows.Forms.Border3DStyle.Flat
			Me.panelBkg.BorderStyle = FW.Forms.Common.Structures.Borders.Flat
			Me.panelBkg.EndColor = System.Drawing.SystemColors.Window
			Me.panelBkg.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.panelBkg.HighlightAlpha = 220
			Me.panelBkg.HighlightBottom = -1
			Me.panelBkg.ImageOffset = New System.Drawing.Point(6, 4)
			Me.panelBkg.Location = New System.Drawing.Point(0, 0)
			Me.panelBkg.MiddleColor = System.Drawing.SystemColors.AppWorkspace
			Me.panelBkg.Name = "panelBkg"
			Me.panelBkg.PanelStyle = FW.Forms.Controls.GradientPanel.GradientStyleFlag.Normal
			Me.panelBkg.Size = New System.Drawing.Size(283, 36)
			Me.panelBkg.StartColor = System.Drawing.SystemColors.Window
			Me.panelBkg.TabIndex = 0
			Me.panelBkg.Title = "Your mum has come online"
			Me.panelBkg.TitleBodyOffset = New System.Drawing.Point(40, 9)
			Me.panelBkg.TitleColor = System.Drawing.SystemColors.ControlText
			Me.panelBkg.TitleFont = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			'
			'Popup
			'
			Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
			Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
			Me.ClientSize = New System.Drawing.Size(283, 36)
			Me.ControlBox = False
			Me.Controls.Add(Me.panelBkg)
			Me.DoubleBuffered = True
			Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
			Me.MaximizeBox = False
			Me.MinimizeBox = False
			Me.Name = "Popup"
			Me.ShowIcon = False
			Me.ShowInTaskbar = False
			Me.ResumeLayout(False)

		End Sub

		Friend WithEvents panelBkg As FW.Forms.Controls.GradientPanel
		Friend WithEvents tmrCloseWindow As Timer
		Friend WithEvents tmrFade As Timer
		Friend WithEvents imlImages As ImageList
	End Class

End Namespace
