Imports System.ComponentModel

Namespace Forms.Components

    ''' <summary>Shows a control against the light accent colour for HighlightDuration milliseconds.</summary>
    Public Class ControlHighlighter
        Inherits Component

        Private WithEvents timer As New System.Windows.Forms.Timer()
        Private target As Control
        Private savedBackColor As Color

        Public Sub New()
        End Sub

        Public Sub New(container As IContainer)
            container?.Add(Me)
        End Sub

        <DefaultValue(2000)>
        Public Property HighlightDuration As Integer = 2000

        Public Sub Show(control As Control)
            ' The previous control gets its colour back first, so highlighting the same control
            ' twice never saves the accent colour as its own.
            Restore()
            If control Is Nothing OrElse control.IsDisposed Then Return
            target = control
            savedBackColor = control.BackColor
            control.BackColor = MetroBackend.ActiveTheme.Colors.AccentLightest
            ' Zero or negative durations become 1 ms, because a timer interval must be positive.
            timer.Interval = Math.Max(1, HighlightDuration)
            timer.Start()
        End Sub

        Private Sub Restore()
            timer.Stop()
            ' A control disposed while highlighted is left alone, and the reference is still
            ' dropped.
            If target IsNot Nothing AndAlso Not target.IsDisposed Then target.BackColor = savedBackColor
            target = Nothing
        End Sub

        Private Sub timer_Tick(sender As Object, e As EventArgs) Handles timer.Tick
            Restore()
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            ' The timer is disposed only on an explicit Dispose, not from a finaliser.
            If disposing Then timer.Dispose()
            MyBase.Dispose(disposing)
        End Sub

    End Class

End Namespace
