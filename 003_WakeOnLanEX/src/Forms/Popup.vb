' Shows a small notification window for a device or image key, coloured by connection state,
' placed at a screen corner or the centre, and closed by a click or a timer. The constructor
' stores the device, the text, the image key and any per-popup style overrides. Load then applies
' the title, position and style, and either shows the popup at once or starts a fade-in. tmrFade
' drives both fade directions, chosen by fadingIn. tmrCloseWindow runs after the fade-in
' completes, or from Load when fading is off, and then fades the popup out or closes it. Closing
' clears the shared Common.Forms.Popup reference.
Option Explicit On
Option Strict On

Imports FW.ExtensionMethods
Imports WakeOnLanEX.Enumerations

Namespace Forms

	<Global.System.Xml.Serialization.XmlType("WoLEX.Forms.Popup")>
	Friend Class Popup

		''' <summary>
		''' Sets the direction in which tmrFade_Tick steps the opacity. FadeIn and FadeOut set it
		''' before they enable the timer.
		''' </summary>
		Private fadingIn As Boolean = True


		Private device As Types.Device
		Private imageKey As String
		Private displayText As String = ""

		''' <summary>
		''' Nothing here means the settings value applies. The If(override, setting) expressions in
		''' ApplyPosition and the style methods use the override only when it has a value.
		''' </summary>
		Private overriddenNotificationPosition As Types.SettingsClasses.Gui.NotificationPositions?
		Private overriddenNotificationBackgroundStyle As Types.SettingsClasses.Gui.NotificationBackgroundStyle?
		Private overriddenNotificationIconStyle As Types.SettingsClasses.Gui.NotificationIconStyle?

		''' <summary>
		''' Lets the popup appear without taking focus from the window the user is working in.
		''' </summary>
		Protected Overrides ReadOnly Property ShowWithoutActivation() As Boolean
			Get
				Return True
			End Get
		End Property

		''' <summary>
		''' The optional arguments default to Nothing, so an override is set only when a caller
		''' passes a value. Otherwise the settings apply.
		''' </summary>
		Public Sub New(ByVal device As Types.Device, ByVal displayText As String, ByVal imageKey As String, Optional ByVal notificationPosition As Types.SettingsClasses.Gui.NotificationPositions? = Nothing, Optional ByVal notificationBackgroundStyle As Types.SettingsClasses.Gui.NotificationBackgroundStyle? = Nothing, Optional ByVal notificationIconStyle As Types.SettingsClasses.Gui.NotificationIconStyle? = Nothing)
			InitializeComponent()

			Me.device = device
			Me.displayText = displayText
			Me.imageKey = imageKey

			If notificationPosition.HasValue Then Me.overriddenNotificationPosition = notificationPosition
			If notificationBackgroundStyle.HasValue Then Me.overriddenNotificationBackgroundStyle = notificationBackgroundStyle
			If notificationIconStyle.HasValue Then Me.overriddenNotificationIconStyle = notificationIconStyle
		End Sub

		Private Sub Popup_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
			Me.panelBkg.Title = Me.displayText

			ApplyPosition()
			ApplyVisualStyle()

			' The setting is in seconds and the timer interval is in milliseconds, so 5 becomes
			' 5000. At zero or below, the close timer is never enabled and the popup stays until
			' it is clicked.
			If Common.Settings.Main.Gui.ShowNotificationInterval > 0 Then tmrCloseWindow.Interval = Common.Settings.Main.Gui.ShowNotificationInterval * 1000

			' When the system menu-fade feature is off, the popup appears at full opacity straight
			' away and the display time starts now.
			If Not OSFeature.IsPresent(SystemParameter.MenuFadeEnabled) Then
				If Common.Settings.Main.Gui.ShowNotificationInterval > 0 Then tmrCloseWindow.Enabled = True

				Me.WindowState = FormWindowState.Normal
				Me.BringToFront()
			Else
				FadeIn()
			End If
		End Sub

		Private Sub Popup_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Click
			Me.Close()
		End Sub

		Private Sub Popup_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
			tmrCloseWindow.Enabled = False
			' This runs on every close path (a click, the timer, or the end of a fade-out), so the
			' shared reference is always released.
			Common.Forms.Popup = Nothing
		End Sub

		Private Sub panelBkg_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles panelBkg.Click
			Me.Close()
		End Sub

		Private Sub tmrCloseWindow_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrCloseWindow.Tick
			tmrCloseWindow.Enabled = False

			' The fade-out path ends in Close, called from tmrFade_Tick once the opacity reaches
			' zero.
			If OSFeature.IsPresent(SystemParameter.MenuFadeEnabled) Then
				FadeOut()
			Else
				Me.Close()
			End If
		End Sub

		Private Sub tmrFade_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrFade.Tick
			If fadingIn Then
				' The fade-in adds 0.02 per tick starting from 0. After 47 ticks the opacity is
				' 0.94, which is still below 0.95, so the 48th tick brings it to 0.96 and the next
				' tick stops the timer. The popup never reaches full opacity.
				If Me.Opacity < 0.95F Then
					Me.Opacity += 0.02F
				Else
					tmrFade.Enabled = False
					' The display time starts only once the popup is fully faded in. As without
					' fading, a zero setting leaves the timer off.
					If Common.Settings.Main.Gui.ShowNotificationInterval > 0 Then tmrCloseWindow.Enabled = True
					Me.WindowState = FormWindowState.Normal
					MyBase.Show()
					Me.Visible = True
				End If
			Else
				If Me.Opacity > 0 Then
					' The fade-out step is much smaller than the fade-in step. Starting from about
					' 0.96, it takes roughly 320 ticks, so the popup fades out far more slowly
					' than it fades in.
					Me.Opacity -= 0.003F
				Else
					Me.Opacity = 0
					tmrFade.Enabled = False
					Me.Close()
				End If
			End If
		End Sub

		Private Sub FadeIn()
			Me.Opacity = 0
			Me.fadingIn = True
			tmrFade.Enabled = True
		End Sub

		Private Sub FadeOut()
			Me.fadingIn = False
			tmrFade.Enabled = True
		End Sub

		Public Sub ApplyPosition()
			Select Case If(Me.overriddenNotificationPosition, Common.Settings.Main.Gui.NotificationPosition)
				Case Types.SettingsClasses.Gui.NotificationPositions.TopLeft
					Me.Location = New Point(5, 5)
				Case Types.SettingsClasses.Gui.NotificationPositions.TopRight
					' The popup sits 5 px in from the working-area edge. For example, a 1920-wide
					' working area and a 300-wide form give X = 1615.
					Me.Location = New Point((Screen.PrimaryScreen.WorkingArea.Width - Me.Width) - 5, 5)
				Case Types.SettingsClasses.Gui.NotificationPositions.MiddleCentre
					Me.SetPosition(FW.Forms.Common.Structures.ContentAlignment.MiddleCenter)
				Case Types.SettingsClasses.Gui.NotificationPositions.BottomLeft
					Me.Location = New Point(5, (Screen.PrimaryScreen.WorkingArea.Height - Me.Height) - 5)
				Case Types.SettingsClasses.Gui.NotificationPositions.BottomRight
					Me.Location = New Point((Screen.PrimaryScreen.WorkingArea.Width - Me.Width) - 5, (Screen.PrimaryScreen.WorkingArea.Height - Me.Height) - 5)
			End Select
		End Sub

		Private Sub ApplyVisualStyle()
			' The background must run first, because it may replace an empty image key with
			' "state_test", and the icon lookup needs that key.
			ApplyVisualStyle_Background()
			ApplyVisualStyle_Icon()
		End Sub

		Public Sub ApplyVisualStyle_Background()
			Dim backColor As Color

			' The colour source has a fixed precedence: the device's connection status first, then
			' substrings of the image key, then a test colour.
			If Me.device IsNot Nothing Then
				Select Case Me.device.InternalState.ConnectionStatus
					Case ConnectionStatus.Online
						backColor = Color.FromArgb(64, 200, 64)
					Case ConnectionStatus.Error
						backColor = Color.FromArgb(200, 64, 64)
					Case ConnectionStatus.FatalError
						backColor = Color.FromArgb(128, 32, 32)
					Case ConnectionStatus.Unknown
						backColor = Color.FromArgb(220, 220, 64)
				End Select
			ElseIf Me.imageKey.IsNotEmpty() Then
				' The checks run in order and the first match wins, so "pc_online" gives green. A
				' key that matches none of them gives yellow.
				If Me.imageKey.Contains("_online") Then
					backColor = Color.FromArgb(64, 200, 64)
				ElseIf Me.imageKey.Contains("_offline") Then
				ElseIf Me.imageKey.Contains("_error") Then
					backColor = Color.FromArgb(200, 64, 64)
				ElseIf Me.imageKey.Contains("_fatalerror") Then
					backColor = Color.FromArgb(128, 32, 32)
				Else
					backColor = Color.FromArgb(220, 220, 64)
				End If
			Else
				Me.imageKey = "state_test"
				backColor = Color.Plum
			End If

			Me.panelBkg.SuspendDrawing()
			Select Case If(Me.overriddenNotificationBackgroundStyle, Common.Settings.Main.Gui.NotificationVisualBackgroundStyle)
				Case Types.SettingsClasses.Gui.NotificationBackgroundStyle.Glass
					' Glass and Matt build the same gradient, with both ends 10% darker than the
					' middle. They differ only in the highlight alpha set below.
					Me.panelBkg.StartColor = ControlPaint.Dark(backColor, 0.1F)
					Me.panelBkg.MiddleColor = backColor
					Me.panelBkg.EndColor = Me.panelBkg.StartColor
					Me.panelBkg.BorderColor = ControlPaint.Dark(Me.panelBkg.MiddleColor, 0.07F)
				Case Types.SettingsClasses.Gui.NotificationBackgroundStyle.Matt
					Me.panelBkg.StartColor = ControlPaint.Dark(backColor, 0.1F)
					Me.panelBkg.MiddleColor = backColor
					Me.panelBkg.EndColor = Me.panelBkg.StartColor
					Me.panelBkg.BorderColor = ControlPaint.Dark(Me.panelBkg.MiddleColor, 0.07F)
				Case Types.SettingsClasses.Gui.NotificationBackgroundStyle.Flat
					Me.panelBkg.StartColor = backColor
					Me.panelBkg.MiddleColor = backColor
					Me.panelBkg.EndColor = backColor
					Me.panelBkg.BorderColor = ControlPaint.Dark(Me.panelBkg.MiddleColor, 0.07F)
			End Select

			' Only the Glass style shows the highlight, at alpha 200. Every other style sets it to
			' 0.
			Me.panelBkg.HighlightAlpha = If(If(Me.overriddenNotificationBackgroundStyle, Common.Settings.Main.Gui.NotificationVisualBackgroundStyle) = Types.SettingsClasses.Gui.NotificationBackgroundStyle.Glass, 200, 0)
			Me.panelBkg.ResumeDrawing()
		End Sub

		Public Sub ApplyVisualStyle_Icon()
			' Icon styles other than Glass and Matt leave the panel's image unchanged.
			Select Case If(Me.overriddenNotificationIconStyle, Common.Settings.Main.Gui.NotificationVisualIconStyle)
				Case Types.SettingsClasses.Gui.NotificationIconStyle.Glass
					Me.panelBkg.Image = Me.imlImages.Images(Me.imageKey)
				Case Types.SettingsClasses.Gui.NotificationIconStyle.Matt
					Me.panelBkg.Image = Me.imlImages.Images(Me.imageKey)
			End Select
		End Sub

	End Class

End Namespace
