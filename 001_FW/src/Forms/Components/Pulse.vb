Imports System.ComponentModel
Imports System.Threading

Namespace Forms.Components

    ''' <summary>
    ''' Debounce timer: TimedOut is raised once, Interval milliseconds after the last Beat. The event
    ''' comes on a thread-pool thread.
    ''' </summary>
    Public Class Pulse
        Inherits Component

        Private Shared ReadOnly clock As Stopwatch = Stopwatch.StartNew()
        Private ReadOnly gate As New Object()
        Private timer As System.Threading.Timer
        Private pending As Boolean
        Private dueAt As Long
        Private _enabled As Boolean = True

        Public Event TimedOut(sender As Object, e As TimedOutEventArgs)

        Public Sub New()
        End Sub

        Public Sub New(container As IContainer)
            container?.Add(Me)
        End Sub

        ''' <summary>Quiet time in milliseconds after the last Beat before TimedOut.</summary>
        <DefaultValue(1000)>
        Public Property Interval As Integer = 1000

        ''' <summary>False drops a pending time-out and ignores Beats.</summary>
        <DefaultValue(True)>
        Public Property Enabled As Boolean
            Get
                Return _enabled
            End Get
            Set(value As Boolean)
                _enabled = value
                If Not value Then
                    SyncLock gate
                        pending = False
                        timer?.Change(Timeout.Infinite, Timeout.Infinite)
                    End SyncLock
                End If
            End Set
        End Property

        ''' <summary>Starts, or restarts, the wait of Interval milliseconds.</summary>
        Public Sub Beat()
            If Not _enabled Then Return
            SyncLock gate
                If timer Is Nothing Then timer = New System.Threading.Timer(AddressOf Elapsed)
                pending = True
                dueAt = clock.ElapsedMilliseconds + Math.Max(0, Interval)
                timer.Change(Math.Max(0, Interval), Timeout.Infinite)
            End SyncLock
        End Sub

        ''' <summary>Raises TimedOut now and drops the pending one.</summary>
        Public Sub PerformTimeOut()
            SyncLock gate
                pending = False
                timer?.Change(Timeout.Infinite, Timeout.Infinite)
            End SyncLock
            RaiseEvent TimedOut(Me, New TimedOutEventArgs())
        End Sub

        Private Sub Elapsed(state As Object)
            SyncLock gate
                If Not pending Then Return
                Dim remaining = dueAt - clock.ElapsedMilliseconds
                If remaining > 0 Then
                    ' A Beat came in after this callback was queued; wait out the rest.
                    timer.Change(CInt(remaining), Timeout.Infinite)
                    Return
                End If
                pending = False
            End SyncLock
            RaiseEvent TimedOut(Me, New TimedOutEventArgs())
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then
                SyncLock gate
                    pending = False
                    timer?.Dispose()
                    timer = Nothing
                End SyncLock
            End If
            MyBase.Dispose(disposing)
        End Sub

        Public Class TimedOutEventArgs
            Inherits EventArgs
        End Class

    End Class

End Namespace
