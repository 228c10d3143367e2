Imports System.Runtime.CompilerServices

Namespace ExtensionMethods

    ''' <summary> Extension methods that run work on a form's or control's thread later. </summary>
    Public Module FormExtensions

        ''' <summary> How <see cref="RunAfter"/> calls the action when its time is up. </summary>
        Public Enum RunAfterEvent
            ''' <summary> Through the owning control's Invoke, on its thread; if the owner is gone, the fallback runs instead. </summary>
            Invoke
            ''' <summary> Directly on the timer's thread (the UI thread). </summary>
            Direct
        End Enum

        ''' <summary>
        ''' Runs <paramref name="action"/> once, <paramref name="milliseconds"/> after the call. Where the item's owner
        ''' is no longer available when the time is up, <paramref name="fallback"/> runs instead.
        ''' </summary>
        <Extension>
        Public Sub RunAfter(item As ToolStripItem, milliseconds As Integer, action As Action,
                            Optional runEvent As RunAfterEvent = RunAfterEvent.Invoke, Optional fallback As Action = Nothing)
            Dim timer As New Timer With {.Interval = Math.Max(1, milliseconds)}
            AddHandler timer.Tick,
                Sub()
                    timer.Stop()
                    timer.Dispose()
                    Dim owner As Control = item.Owner
                    If runEvent = RunAfterEvent.Invoke AndAlso (owner Is Nothing OrElse owner.IsDisposed) Then
                        fallback?.Invoke()
                    ElseIf runEvent = RunAfterEvent.Invoke Then
                        owner.Invoke(action)
                    Else
                        action?.Invoke()
                    End If
                End Sub
            timer.Start()
        End Sub

    End Module

End Namespace
