Imports System.ComponentModel
Imports System.Runtime.InteropServices

Namespace Forms.Controls
''' <summary>
''' Adds "About..." to the parent form's window (system) menu and raises AboutClick when it is
''' chosen. Only Windows has that menu; elsewhere the component does nothing.
''' </summary>
Public Class SystemMenu
    Inherits Component

    Public Event AboutClick(sender As Object, e As EventArgs)

    ''' <summary>
    ''' Windows sends this message when a window or system menu command is chosen.
    ''' </summary>
    Private Const WM_SYSCOMMAND As Integer = &H112
    Private Const MF_STRING As Integer = 0
    Private Const MF_SEPARATOR As Integer = &H800
    ''' <summary>
    ''' Command ID given to the appended item; WndProc matches it against the low word of WParam.
    ''' </summary>
    Private Const ABOUT_ID As Integer = &H1F01

    Private Declare Auto Function GetSystemMenu Lib "user32.dll" (hWnd As IntPtr, bRevert As Boolean) As IntPtr
    Private Declare Auto Function AppendMenu Lib "user32.dll" (hMenu As IntPtr, uFlags As Integer, uIDNewItem As IntPtr, lpNewItem As String) As Boolean

    ''' <summary>
    ''' Nothing while no form is set. Detach uses it to find the form it must restore.
    ''' </summary>
    Private _parentForm As Form
    ''' <summary>
    ''' Not Nothing only while attached; Detach relies on this to decide whether to release the hook
    ''' and revert the menu.
    ''' </summary>
    Private _hook As Hook

    Public Sub New()
    End Sub

    Public Sub New(container As IContainer)
        container?.Add(Me)
    End Sub

    Public Property ParentForm As Form
        Get
            Return _parentForm
        End Get
        Set(value As Form)
            ' Detaching first gives the previous form its own menu back and drops any pending
            ' HandleCreated handler.
            Detach()
            _parentForm = value
            ' On other platforms the form is stored, but nothing is attached.
            If _parentForm Is Nothing OrElse Environment.OSVersion.Platform <> PlatformID.Win32NT Then Return
            ' A form without a window handle has no system menu yet, so attaching waits for
            ' HandleCreated.
            If _parentForm.IsHandleCreated Then Attach() Else AddHandler _parentForm.HandleCreated, AddressOf Form_HandleCreated
        End Set
    End Property

    Private Sub Form_HandleCreated(sender As Object, e As EventArgs)
        ' Removed at once, so the handler attaches only once.
        RemoveHandler _parentForm.HandleCreated, AddressOf Form_HandleCreated
        Attach()
    End Sub

    Private Sub Attach()
        ' With bRevert False, GetSystemMenu returns a menu handle the window lets callers change.
        Dim menu = GetSystemMenu(_parentForm.Handle, False)
        AppendMenu(menu, MF_SEPARATOR, IntPtr.Zero, Nothing)
        AppendMenu(menu, MF_STRING, New IntPtr(ABOUT_ID), "&About...")
        _hook = New Hook(Me)
        ' AssignHandle subclasses the form's window, so Hook.WndProc sees its messages first.
        _hook.AssignHandle(_parentForm.Handle)
    End Sub

    ''' <summary>Gives the form back its own system menu.</summary>
    Public Sub Detach()
        If _parentForm Is Nothing Then Return
        ' Covers a form whose handle was never created; removing an unregistered handler does
        ' nothing.
        RemoveHandler _parentForm.HandleCreated, AddressOf Form_HandleCreated
        If _hook IsNot Nothing Then
            _hook.ReleaseHandle()
            _hook = Nothing
            ' GetSystemMenu with bRevert True restores the default menu, dropping the added items.
            ' This is skipped once the handle is gone.
            If _parentForm.IsHandleCreated Then GetSystemMenu(_parentForm.Handle, True)
        End If
    End Sub

    Private Sub RaiseAboutClick()
        RaiseEvent AboutClick(Me, EventArgs.Empty)
    End Sub

    Protected Overrides Sub Dispose(disposing As Boolean)
        If disposing Then Detach()
        MyBase.Dispose(disposing)
    End Sub

    Private Class Hook
        Inherits NativeWindow

        Private ReadOnly _owner As SystemMenu

        Public Sub New(owner As SystemMenu)
            _owner = owner
        End Sub

        Protected Overrides Sub WndProc(ByRef m As Message)
            ' The low 16 bits of WParam hold the command ID. ToInt64 avoids overflow on 64-bit
            ' processes.
            If m.Msg = WM_SYSCOMMAND AndAlso (m.WParam.ToInt64() And &HFFFF) = ABOUT_ID Then
                _owner.RaiseAboutClick()
                ' The About command stops here; every other message reaches the form unchanged.
                Return
            End If
            MyBase.WndProc(m)
        End Sub
    End Class
End Class
End Namespace
