Namespace AppFramework

    ''' <summary>
    ''' The application's notifications component (App.Notifications).
    ''' </summary>
    Public Class AppNotifications

        Private ReadOnly _parent As App

        Public Sub New(ByVal parent As App)
            Me._parent = parent
        End Sub

    End Class

End Namespace
