Namespace AppFramework

    ''' <summary>
    ''' The application's notification-area icon (a NotifyIcon, created on first use) and the hiding of the
    ''' main window into it. Its mouse and balloon events are raised as App's Systray_* events.
    ''' </summary>
    Public Class Systray : Implements IDisposable

        Private ReadOnly _parent As App
        Private WithEvents notifyIcon As NotifyIcon
        Private WithEvents mainForm As Form
        Private _image As Image
        Private _inSystray As Boolean
        Private _restoreState As FormWindowState = FormWindowState.Normal

        Public Sub New(ByVal parent As App)
            Me._parent = parent
        End Sub

#Region " Properties "

        ''' <summary> The NotifyIcon, created when first needed. </summary>
        Private ReadOnly Property TrayIcon As NotifyIcon
            Get
                If Me.notifyIcon Is Nothing Then Me.notifyIcon = New NotifyIcon()
                Return Me.notifyIcon
            End Get
        End Property

        ''' <summary> Shows or hides the icon. </summary>
        Public Property Enabled As Boolean
            Get
                Return Me.notifyIcon IsNot Nothing AndAlso Me.notifyIcon.Visible
            End Get
            Set(value As Boolean)
                Me.TrayIcon.Visible = value
            End Set
        End Property

        ''' <summary> The tooltip text (at most 63 characters are used). </summary>
        Public Property Text As String
            Get
                Return If(Me.notifyIcon Is Nothing, "", Me.notifyIcon.Text)
            End Get
            Set(value As String)
                If value IsNot Nothing AndAlso value.Length > 63 Then value = value.Substring(0, 63)
                Me.TrayIcon.Text = value
            End Set
        End Property

        ''' <summary> The icon image. </summary>
        Public Property Image As Image
            Get
                Return Me._image
            End Get
            Set(value As Image)
                Me._image = value
                Dim bmp As Bitmap = TryCast(value, Bitmap)
                If value IsNot Nothing AndAlso bmp Is Nothing Then bmp = New Bitmap(value)
                Me.TrayIcon.Icon = If(bmp Is Nothing, Nothing, Global.System.Drawing.Icon.FromHandle(bmp.GetHicon()))
            End Set
        End Property

        ''' <summary> The menu shown on a right-click of the icon. </summary>
        Public Property ContextMenuStrip As ContextMenuStrip
            Get
                Return If(Me.notifyIcon Is Nothing, Nothing, Me.notifyIcon.ContextMenuStrip)
            End Get
            Set(value As ContextMenuStrip)
                Me.TrayIcon.ContextMenuStrip = value
            End Set
        End Property

        ''' <summary> When True, minimising the form given to <see cref="SetMainForm"/> hides it into the systray. </summary>
        Public Property HideToSystrayOnMinimise As Boolean

        ''' <summary> Whether the main window is hidden in the systray; setting it hides or restores the window. </summary>
        Public Property IsMainWindowInSystray As Boolean
            Get
                Return Me._inSystray
            End Get
            Set(value As Boolean)
                Dim form As Form = If(Me.mainForm, Me._parent.MainForm)
                Me._inSystray = value
                If form Is Nothing OrElse form.IsDisposed Then Return
                If value Then
                    If form.WindowState <> FormWindowState.Minimized Then Me._restoreState = form.WindowState
                    form.Hide()
                Else
                    form.Show()
                    If form.WindowState = FormWindowState.Minimized Then form.WindowState = Me._restoreState
                    form.Activate()
                End If
            End Set
        End Property

#End Region

#Region " Methods "

        ''' <summary> Attaches the main form for <see cref="HideToSystrayOnMinimise"/>; Nothing detaches it. </summary>
        Public Sub SetMainForm(ByVal form As Form)
            Me.mainForm = form
        End Sub

        ''' <summary>
        ''' Hides the main window into the systray, or restores it. A restored window that lies on no screen is
        ''' placed at the bottom-right corner of the working area (near the icon), moved by the offsets.
        ''' </summary>
        Public Sub ToggleWindow(ByVal xOffset As Integer, ByVal yOffset As Integer)
            Me.IsMainWindowInSystray = Not Me.IsMainWindowInSystray
            Dim form As Form = If(Me.mainForm, Me._parent.MainForm)
            If Me.IsMainWindowInSystray OrElse form Is Nothing OrElse form.IsDisposed Then Return
            If Not Screen.AllScreens.Any(Function(s) s.WorkingArea.IntersectsWith(form.Bounds)) Then
                Dim area As Rectangle = Screen.PrimaryScreen.WorkingArea
                form.Location = New Point(area.Right - form.Width + xOffset, area.Bottom - form.Height + yOffset)
            End If
        End Sub

        Private Sub mainForm_Resize(sender As Object, e As EventArgs) Handles mainForm.Resize
            If Not Me.HideToSystrayOnMinimise OrElse Me.mainForm.WindowState <> FormWindowState.Minimized Then Return
            Me.IsMainWindowInSystray = True
            Me._parent.RaiseEvent_MainForm_MinimisedToSystray(Me, New App.MainFormMinimisedToSystrayEventArgs(True))
        End Sub

#End Region

#Region " Icon Events "

        Private Sub notifyIcon_Click(sender As Object, e As EventArgs) Handles notifyIcon.Click
            Me._parent.RaiseEvent_Systray_Click(Me, e)
        End Sub

        Private Sub notifyIcon_DoubleClick(sender As Object, e As EventArgs) Handles notifyIcon.DoubleClick
            Me._parent.RaiseEvent_Systray_DoubleClick(Me, e)
        End Sub

        Private Sub notifyIcon_MouseClick(sender As Object, e As MouseEventArgs) Handles notifyIcon.MouseClick
            Me._parent.RaiseEvent_Systray_MouseClick(Me, e)
        End Sub

        Private Sub notifyIcon_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles notifyIcon.MouseDoubleClick
            Me._parent.RaiseEvent_Systray_MouseDoubleClick(Me, e)
        End Sub

        Private Sub notifyIcon_MouseDown(sender As Object, e As MouseEventArgs) Handles notifyIcon.MouseDown
            Me._parent.RaiseEvent_Systray_Mousedown(Me, e)
        End Sub

        Private Sub notifyIcon_MouseMove(sender As Object, e As MouseEventArgs) Handles notifyIcon.MouseMove
            Me._parent.RaiseEvent_Systray_Mousemove(Me, e)
        End Sub

        Private Sub notifyIcon_MouseUp(sender As Object, e As MouseEventArgs) Handles notifyIcon.MouseUp
            Me._parent.RaiseEvent_Systray_MouseUp(Me, e)
        End Sub

        Private Sub notifyIcon_BalloonTipShown(sender As Object, e As EventArgs) Handles notifyIcon.BalloonTipShown
            Me._parent.RaiseEvent_Systray_BalloonTipShown(Me, e)
        End Sub

        Private Sub notifyIcon_BalloonTipClicked(sender As Object, e As EventArgs) Handles notifyIcon.BalloonTipClicked
            Me._parent.RaiseEvent_Systray_BalloonTipClicked(Me, e)
        End Sub

        Private Sub notifyIcon_BalloonTipClosed(sender As Object, e As EventArgs) Handles notifyIcon.BalloonTipClosed
            Me._parent.RaiseEvent_Systray_BalloonTipClosed(Me, e)
        End Sub

#End Region

        Public Sub Dispose() Implements IDisposable.Dispose
            Me.mainForm = Nothing
            If Me.notifyIcon IsNot Nothing Then
                Me.notifyIcon.Visible = False
                Me.notifyIcon.Dispose()
                Me.notifyIcon = Nothing
            End If
        End Sub

    End Class

End Namespace
