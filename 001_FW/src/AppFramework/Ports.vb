Namespace AppFramework

    ''' <summary>
    ''' Holds the application's interprocess-communication ports. None is opened unless one is started, so
    ''' <see cref="[Stop]"/> and <see cref="Dispose"/> then do nothing.
    ''' </summary>
    Public Class Ports : Implements IDisposable

        Private ReadOnly _parent As App

        Public Sub New(ByVal parent As App)
            Me._parent = parent
        End Sub

        ''' <summary> The values of App's Port_ReceivedMessage event. </summary>
        Public Class ReceivedMessageEventArgs : Inherits EventArgs
            Public Sub New(ByVal message As String)
                Me.Message = message
            End Sub
            Public ReadOnly Property Message As String
        End Class

        ''' <summary> Stops any open port. </summary>
        Public Sub [Stop]()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Me.Stop()
        End Sub

    End Class

End Namespace
