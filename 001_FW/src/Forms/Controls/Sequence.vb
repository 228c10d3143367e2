Imports System.ComponentModel

Namespace Forms.Controls
''' <summary>
''' A timed sequence: Start raises SequenceStarting (which may cancel it), then SequencePlaying
''' every Interval with the next frame number, until Stop raises SequenceEnding.
''' </summary>
Public Class Sequence
    Inherits Component

    Public Class SequenceStartingEventArgs
        Inherits CancelEventArgs
    End Class

    Public Class SequenceEventArgs
        Inherits EventArgs

        Public Sub New(frame As Integer)
            Me.Frame = frame
        End Sub

        Public ReadOnly Property Frame As Integer
    End Class

    Public Class SequenceEndingEventArgs
        Inherits EventArgs
    End Class

    Public Event SequenceStarting(sender As Object, e As SequenceStartingEventArgs)
    Public Event SequencePlaying(sender As Object, e As SequenceEventArgs)
    Public Event SequenceEnding(sender As Object, e As SequenceEndingEventArgs)

    ''' <summary>
    ''' Interval is in milliseconds; the first tick comes one interval after Start, not at once.
    ''' </summary>
    Private WithEvents _timer As New Timer With {.Interval = 100}
    ''' <summary>
    ''' Number for the next tick. Start resets it to 0, so each run reports frames 0, 1, 2 and so
    ''' on.
    ''' </summary>
    Private _frame As Integer

    Public Sub New()
    End Sub

    Public Sub New(container As IContainer)
        ' Adding to the container lets the container dispose the sequence along with itself.
        container?.Add(Me)
    End Sub

    <DefaultValue(100)>
    Public Property Interval As Integer
        Get
            Return _timer.Interval
        End Get
        Set(value As Integer)
            _timer.Interval = value
        End Set
    End Property

    <Browsable(False)>
    Public ReadOnly Property IsPlaying As Boolean
        Get
            ' IsPlaying mirrors the timer, so Start while playing and Stop while stopped both
            ' return without raising events.
            Return _timer.Enabled
        End Get
    End Property

    Public Sub Start()
        If IsPlaying Then Return
        Dim e As New SequenceStartingEventArgs()
        RaiseEvent SequenceStarting(Me, e)
        ' A cancelled start leaves the frame counter and the timer untouched.
        If e.Cancel Then Return
        _frame = 0
        _timer.Start()
    End Sub

    Public Sub [Stop]()
        If Not IsPlaying Then Return
        ' The timer stops before SequenceEnding, so handlers see IsPlaying False and may call
        ' Start again.
        _timer.Stop()
        RaiseEvent SequenceEnding(Me, New SequenceEndingEventArgs())
    End Sub

    Private Sub _timer_Tick(sender As Object, e As EventArgs) Handles _timer.Tick
        ' The event carries the current number; the counter advances only after handlers return.
        RaiseEvent SequencePlaying(Me, New SequenceEventArgs(_frame))
        _frame += 1
    End Sub

    Protected Overrides Sub Dispose(disposing As Boolean)
        ' Disposing stops the timer silently; SequenceEnding is not raised.
        If disposing Then _timer.Dispose()
        MyBase.Dispose(disposing)
    End Sub
End Class
End Namespace
