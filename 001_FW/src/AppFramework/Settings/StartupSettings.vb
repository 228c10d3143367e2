Namespace AppFramework.Settings

    ''' <summary>
    ''' Settings of the application start.
    ''' </summary>
    Public Class StartupSettings

        ''' <summary> Milliseconds after App.Run before the startup tasks (scheduled update check) run; 0 or less skips them. </summary>
        Public Property TaskDelay As Integer = 5000

        ''' <summary> Use profile-guided optimisation of the start (the PGO folder). </summary>
        Public Property EnablePGO As Boolean = True

    End Class

End Namespace
