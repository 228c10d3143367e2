Namespace AppFramework.Plugins

    ''' <summary>
    ''' What the application offers its plugins; applications derive their own host from it.
    ''' </summary>
    Public Class PluginHost

        Public Sub New(ByVal app As App)
            Me.App = app
        End Sub

        ''' <summary> The hosting application. </summary>
        Public ReadOnly Property App As App

    End Class

End Namespace
