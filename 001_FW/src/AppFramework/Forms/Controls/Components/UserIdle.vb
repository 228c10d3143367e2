Namespace AppFramework.Forms.Controls.Components
''' <summary>
''' Raises UserIdle once no keyboard or mouse input has come for <see cref="Interval" /> milliseconds,
''' and UserWakeUp at the next input.
''' </summary>
Public Class UserIdle : Inherits ComponentModel.Component : Implements IMessageFilter

#Region " Events "

    Public Event UserIdle(ByVal sender As Object, ByVal e As EventArgs)
    Public Event UserWakeUp(ByVal sender As Object, ByVal e As EventArgs)

#End Region

#Region " Fields "

    ''' <summary>
    ''' The timer polls every half second for two reasons. It catches cursor movement that brings
    ''' the application no message, such as movement over other windows. It also checks the timeout,
    ''' so UserIdle comes up to about 500 ms after Interval has passed.
    ''' </summary>
    Private WithEvents tmrPoll As New System.Windows.Forms.Timer With {.Interval = 500}
    ''' <summary>
    ''' Time of the last input seen; each tick compares it against Interval.
    ''' </summary>
    Private lastActivity As DateTime = DateTime.Now
    Private lastMousePosition As Point
    ''' <summary>
    ''' True from a raised UserIdle until the next input, so each idle period raises UserIdle once
    ''' and UserWakeUp once.
    ''' </summary>
    Private isIdle As Boolean
    Private _enabled As Boolean

#End Region

#Region " Properties "

    ''' <summary>
    ''' Milliseconds without input after which the user counts as idle.
    ''' </summary>
    Public Property Interval As Integer = 300000

    Public Property Enabled As Boolean
        Get
            Return Me._enabled
        End Get
        Set(value As Boolean)
            ' Setting the same value again does nothing, so the message filter is never added
            ' twice or removed when it was not added.
            If value = Me._enabled Then Return
            Me._enabled = value
            If value Then
                ' Resetting the clock and cursor position here means nothing from before enabling
                ' counts. For example, enabling with Interval 300000 gives the first UserIdle no
                ' sooner than five minutes later.
                Me.lastActivity = DateTime.Now
                Me.lastMousePosition = Control.MousePosition
                Me.isIdle = False
                Application.AddMessageFilter(Me)
                Me.tmrPoll.Start()
            Else
                Application.RemoveMessageFilter(Me)
                Me.tmrPoll.Stop()
            End If
        End Set
    End Property

#End Region

#Region " Methods "

    ''' <summary>
    ''' Keyboard (WM_KEYFIRST..WM_KEYLAST) and mouse (WM_MOUSEFIRST..WM_MOUSELAST) messages count as input.
    ''' </summary>
    Private Function PreFilterMessage(ByRef m As Message) As Boolean Implements IMessageFilter.PreFilterMessage
        If (m.Msg >= &H100 AndAlso m.Msg <= &H109) OrElse (m.Msg >= &H201 AndAlso m.Msg <= &H20E) Then Me.OnActivity()
        ' Returning False lets every message go on to its control; the filter only watches input
        ' and never consumes it.
        Return False
    End Function

    Private Sub OnActivity()
        Me.lastActivity = DateTime.Now
        ' Input while already active only moves lastActivity forward; only the change from idle to
        ' active raises UserWakeUp.
        If Not Me.isIdle Then Return
        Me.isIdle = False
        RaiseEvent UserWakeUp(Me, EventArgs.Empty)
    End Sub

    Private Sub tmrPoll_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrPoll.Tick
        Dim position As Point = Control.MousePosition
        ' Any change of the cursor's screen position since the last tick counts as input, just as
        ' a filtered message does.
        If position <> Me.lastMousePosition Then
            Me.lastMousePosition = position
            Me.OnActivity()
        ElseIf Not Me.isIdle AndAlso (DateTime.Now - Me.lastActivity).TotalMilliseconds >= Me.Interval Then
            Me.isIdle = True
            RaiseEvent UserIdle(Me, EventArgs.Empty)
        End If
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            ' Setting Enabled to False removes the message filter and stops the timer before the
            ' timer is disposed.
            Me.Enabled = False
            Me.tmrPoll.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

#End Region

End Class
End Namespace
