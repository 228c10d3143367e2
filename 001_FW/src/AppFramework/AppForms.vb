#Region " Imports "

Imports FW.AppFramework.Settings
Imports System.Globalization

#End Region

Namespace AppFramework
''' <summary>
''' Registers the application's forms (position, keys, theme, dragging) and shows the framework's windows.
''' </summary>
Public Class AppForms

#Region " Types "

    ''' <summary>
    ''' What <see cref="Register" /> does to a form.
    ''' </summary>
    <Flags>
    Public Enum RegisterFormOptions
        ''' <summary>The same as <see cref="[Default]" />.</summary>
        Auto = 0
        CenterOnScreen = &H1
        ''' <summary>Bounds and open state are kept in the system settings.</summary>
        RememberPosition = &H10
        ''' <summary>The form moves when dragged by itself, its labels, panels and pictures.</summary>
        DragEveryControlOnTheForm = &H100
        ''' <summary>Ctrl+W closes the form; the program's main form is left to the program.</summary>
        CtrlW = &H1000
        ''' <summary>The active theme is applied to the form's tool strips.</summary>
        ApplyTheme = &H10000
        [Default] = RememberPosition Or CtrlW Or ApplyTheme
        AllForms = CenterOnScreen Or RememberPosition Or DragEveryControlOnTheForm Or CtrlW Or ApplyTheme
    End Enum

    ''' <summary>
    ''' Moves a form while the mouse is dragged on it or on one of its passive controls.
    ''' </summary>
    Private Class FormDragger
        Private ReadOnly form As Form
        Private dragging As Boolean
        Private mouseStart As Point
        Private formStart As Point

        Public Sub New(ByVal form As Form)
            Me.form = form
            Me.Attach(form)
        End Sub

        Private Sub Attach(ByVal control As Control)
            If control Is Me.form OrElse
               (TypeOf control Is Label AndAlso Not TypeOf control Is LinkLabel) OrElse
               TypeOf control Is PictureBox OrElse TypeOf control Is Panel OrElse TypeOf control Is GroupBox Then
                AddHandler control.MouseDown, AddressOf Me.Control_MouseDown
                AddHandler control.MouseMove, AddressOf Me.Control_MouseMove
                AddHandler control.MouseUp, AddressOf Me.Control_MouseUp
            End If
            For Each child As Control In control.Controls
                Me.Attach(child)
            Next
        End Sub

        Private Sub Control_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs)
            If e.Button <> MouseButtons.Left Then Return
            Me.dragging = True
            Me.mouseStart = Control.MousePosition
            Me.formStart = Me.form.Location
        End Sub

        Private Sub Control_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs)
            If Not Me.dragging Then Return
            Dim now As Point = Control.MousePosition
            Me.form.Location = New Point(Me.formStart.X + now.X - Me.mouseStart.X, Me.formStart.Y + now.Y - Me.mouseStart.Y)
        End Sub

        Private Sub Control_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs)
            Me.dragging = False
        End Sub
    End Class

#End Region

#Region " Fields "

    Private ReadOnly parent As App

    ''' <summary>
    ''' The open registered forms and their options.
    ''' </summary>
    Private ReadOnly registered As New Dictionary(Of Form, RegisterFormOptions)

    ''' <summary>
    ''' Set once the main form closes: forms closing from then on were open at exit.
    ''' </summary>
    Private isExiting As Boolean

    ''' <summary>
    ''' Prefix of the system settings keys holding a form's state "x,y,width,height,maximised,open".
    ''' </summary>
    Private Const STATE_KEY As String = "AppForms."

#End Region

#Region " Constructor "

    Public Sub New(ByVal parent As App)
        Me.parent = parent
    End Sub

#End Region

#Region " Registering "

    ''' <summary>
    ''' Registers a form and applies the options (call it from the form's Load or before it is shown).
    ''' </summary>
    Public Sub Register(ByVal form As Form, Optional ByVal options As RegisterFormOptions = RegisterFormOptions.Auto)
        If form Is Nothing Then Throw New ArgumentNullException(NameOf(form))
        If options = RegisterFormOptions.Auto Then options = RegisterFormOptions.[Default]
        If Me.registered.ContainsKey(form) Then Return
        Me.registered.Add(form, options)
        AddHandler form.FormClosing, AddressOf Me.Form_FormClosing
        AddHandler form.FormClosed, AddressOf Me.Form_FormClosed

        Dim saved As String() = If(Has(options, RegisterFormOptions.RememberPosition), Me.ReadState(form.Name), Nothing)
        If saved IsNot Nothing Then
            Dim bounds As New Rectangle(CInt(saved(0)), CInt(saved(1)), CInt(saved(2)), CInt(saved(3)))
            If Screen.AllScreens.Any(Function(s) s.WorkingArea.IntersectsWith(bounds)) Then
                form.StartPosition = FormStartPosition.Manual
                If form.FormBorderStyle = FormBorderStyle.Sizable OrElse form.FormBorderStyle = FormBorderStyle.SizableToolWindow Then
                    form.Bounds = bounds
                Else
                    form.Location = bounds.Location
                End If
                If saved(4) = "1" Then form.WindowState = FormWindowState.Maximized
            Else
                saved = Nothing
            End If
        End If
        If saved Is Nothing AndAlso Has(options, RegisterFormOptions.CenterOnScreen) Then
            Dim area As Rectangle = Screen.FromRectangle(form.Bounds).WorkingArea
            form.StartPosition = FormStartPosition.Manual
            form.Location = New Point(area.X + (area.Width - form.Width) \ 2, area.Y + (area.Height - form.Height) \ 2)
        End If

        If Has(options, RegisterFormOptions.CtrlW) Then
            form.KeyPreview = True
            AddHandler form.KeyDown, AddressOf Me.Form_KeyDown
        End If

        If Has(options, RegisterFormOptions.ApplyTheme) AndAlso FW.MetroBackend.ActiveTheme IsNot Nothing Then
            Dim strips As New List(Of ToolStrip)
            CollectToolStrips(form, strips)
            If strips.Count > 0 Then FW.MetroBackend.ActiveTheme.Apply(strips.ToArray())
        End If

        If Has(options, RegisterFormOptions.DragEveryControlOnTheForm) Then
            Dim dragger As New FormDragger(form)
        End If
    End Sub

    ''' <summary>
    ''' Whether the named form was open when the program last closed (forms registered with RememberPosition).
    ''' </summary>
    Public Function ShouldAutoOpen(ByVal name As String) As Boolean
        Dim saved As String() = Me.ReadState(name)
        Return saved IsNot Nothing AndAlso saved(5) = "1"
    End Function

#End Region

#Region " Showing "

    ''' <summary>
    ''' Asks the user whether to go on after the licence file failed to load; Cancel ends the program.
    ''' </summary>
    Public Function ShowLicenseLoadError() As DialogResult
        Return Me.parent.Message("The licence file could not be loaded, so {app} runs unlicensed.||Press OK to continue or Cancel to exit.",
                                 Nothing, MessageBoxButtons.OKCancel, MessageBoxIcon.Warning)
    End Function

    Public Sub ShowAbout(ByVal owner As Form)
        Using about As New Forms.About(Me.parent)
            about.ShowDialog(owner)
        End Using
    End Sub

    Public Sub ShowBackupRestore(ByVal owner As Form)
        Using backupRestore As New Forms.BackupRestore(Me.parent)
            backupRestore.ShowDialog(owner)
        End Using
    End Sub

    ''' <summary>
    ''' Shows the log window (one at a time; App.Exit closes it).
    ''' </summary>
    Public Sub ShowLog(ByVal owner As Form)
        If Me.parent.LoggingForm Is Nothing OrElse Me.parent.LoggingForm.IsDisposed Then
            Me.parent.LoggingForm = New Forms.Logging(Me.parent)
            Me.parent.LoggingForm.Show(owner)
        Else
            Me.parent.LoggingForm.RefreshEntries()
            Me.parent.LoggingForm.Activate()
        End If
    End Sub

    ''' <summary>
    ''' Shows the language editor for the forms in <paramref name="options" />, leaving out the <paramref name="excluded" /> controls.
    ''' </summary>
    Public Sub ShowLanguageEditor(ByVal options As Forms.Editors.LanguageEditor.LanguageOptions,
                                  ByVal owner As Form,
                                  Optional ByVal excluded As List(Of Object) = Nothing)
        If Me.parent.LanguageEditorForm IsNot Nothing AndAlso Not Me.parent.LanguageEditorForm.IsDisposed Then Me.parent.LanguageEditorForm.Close()
        Me.parent.LanguageEditorForm = New Forms.Editors.LanguageEditor(Me.parent, options, excluded)
        Me.parent.LanguageEditorForm.Show(owner)
    End Sub

#End Region

#Region " Private Methods "

    Private Shared Function Has(ByVal options As RegisterFormOptions, ByVal flag As RegisterFormOptions) As Boolean
        Return (options And flag) = flag
    End Function

    Private Shared Sub CollectToolStrips(ByVal control As Control, ByVal strips As List(Of ToolStrip))
        If TypeOf control Is ToolStrip Then strips.Add(DirectCast(control, ToolStrip))
        If control.ContextMenuStrip IsNot Nothing AndAlso Not strips.Contains(control.ContextMenuStrip) Then strips.Add(control.ContextMenuStrip)
        For Each child As Control In control.Controls
            CollectToolStrips(child, strips)
        Next
    End Sub

    Private ReadOnly Property CurrentSystem As SystemSettings
        Get
            Return If(Me.parent.Settings Is Nothing, Nothing, Me.parent.Settings.System)
        End Get
    End Property

    ''' <summary>
    ''' Returns the six state parts saved for a form, or Nothing.
    ''' </summary>
    Private Function ReadState(ByVal name As String) As String()
        Dim sys As SystemSettings = Me.CurrentSystem
        If sys Is Nothing OrElse String.IsNullOrEmpty(name) Then Return Nothing
        Dim value As String = sys.Properties.Item(Of String)(STATE_KEY & name)
        If String.IsNullOrEmpty(value) Then Return Nothing
        Dim parts As String() = value.Split(","c)
        Dim number As Integer
        If parts.Length <> 6 OrElse Not parts.Take(4).All(Function(p) Integer.TryParse(p, NumberStyles.Integer, CultureInfo.InvariantCulture, number)) Then Return Nothing
        Return parts
    End Function

    Private Sub SaveState(ByVal form As Form, ByVal isOpen As Boolean)
        Dim sys As SystemSettings = Me.CurrentSystem
        If sys Is Nothing OrElse String.IsNullOrEmpty(form.Name) Then Return
        Dim bounds As Rectangle = If(form.WindowState = FormWindowState.Normal, form.Bounds, form.RestoreBounds)
        sys.Properties.Add(STATE_KEY & form.Name, String.Format(CultureInfo.InvariantCulture, "{0},{1},{2},{3},{4},{5}",
                                                                   bounds.X, bounds.Y, bounds.Width, bounds.Height,
                                                                   If(form.WindowState = FormWindowState.Maximized, 1, 0), If(isOpen, 1, 0)))
    End Sub

#End Region

#Region " Events "

    Private Sub Form_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
        If e.KeyData <> (Keys.Control Or Keys.W) OrElse sender Is Me.parent.MainForm Then Return
        e.Handled = True
        e.SuppressKeyPress = True
        DirectCast(sender, Form).Close()
    End Sub

    Private Sub Form_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs)
        If sender Is Me.parent.MainForm AndAlso Not e.Cancel Then Me.isExiting = True
    End Sub

    Private Sub Form_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs)
        Dim form As Form = DirectCast(sender, Form)
        RemoveHandler form.FormClosing, AddressOf Me.Form_FormClosing
        RemoveHandler form.FormClosed, AddressOf Me.Form_FormClosed
        Dim options As RegisterFormOptions = Me.registered(form)
        Me.registered.Remove(form)

        ' The main form closes first: the forms still open are saved as open, before App.Exit saves the settings.
        If form Is Me.parent.MainForm Then
            Me.isExiting = True
            For Each pair As KeyValuePair(Of Form, RegisterFormOptions) In Me.registered
                If Has(pair.Value, RegisterFormOptions.RememberPosition) AndAlso Not pair.Key.IsDisposed Then Me.SaveState(pair.Key, True)
            Next
        End If

        If Has(options, RegisterFormOptions.RememberPosition) Then
            Me.SaveState(form, Me.isExiting OrElse (e.CloseReason <> CloseReason.UserClosing AndAlso e.CloseReason <> CloseReason.None))
        End If
    End Sub

#End Region

End Class
End Namespace
