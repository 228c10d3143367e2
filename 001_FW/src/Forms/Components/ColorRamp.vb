Namespace Forms.Components

    ''' <summary>
    ''' Steps a colour from a start colour to an end colour (and back, for SelfReverseOnce) on a
    ''' timer, raising ColorChanging at each step.
    ''' </summary>
    Public Class ColorRamp

        ''' <summary>
        ''' Once plays the ramp from start to end; SelfReverseOnce plays it out to the end colour
        ''' and back again within a single play.
        ''' </summary>
        Public Enum AnimationModes
            Once = 0
            SelfReverseOnce = 1
        End Enum

        Private ReadOnly startColor, endColor As Color
        Private ReadOnly steps As Integer
        Private WithEvents timer As System.Windows.Forms.Timer
        ''' <summary>
        ''' position counts the ticks of the current play and goes back to 0 when a play ends; plays
        ''' counts the plays finished since StartAnimation.
        ''' </summary>
        Private position, plays As Integer

        Public Event ColorChanging(sender As Object, e As ColorChangedEventArgs)

        Public Sub New(startColor As Color, endColor As Color, steps As Integer)
            Me.startColor = startColor
            Me.endColor = endColor
            ' Clamped to at least 1 so the divisions in timer_Tick never divide by zero.
            Me.steps = Math.Max(1, steps)
        End Sub

        Public Property AnimationMode As AnimationModes

        ''' <summary>How many times the ramp plays; 0 for no limit.</summary>
        Public Property PlayLimit As Integer = 1

        Public Sub StartAnimation()
            ' Disposes any running timer first, so a restart never leaves two timers ticking.
            StopAnimation()
            position = 0
            plays = 0
            ' At 40 ms a tick, a Once ramp of 10 steps takes about 400 ms.
            timer = New System.Windows.Forms.Timer() With {.Interval = 40}
            timer.Start()
        End Sub

        Public Sub StopAnimation()
            timer?.Dispose()
            timer = Nothing
        End Sub

        ''' <summary>Stops a running ramp at its final colour; False when none was running.</summary>
        Public Function FinishAnimation() As Boolean
            If timer Is Nothing Then Return False
            StopAnimation()
            ' Jumps straight to where the ramp would end, which is back at the start colour for
            ' SelfReverseOnce.
            RaiseEvent ColorChanging(Me, New ColorChangedEventArgs(If(AnimationMode = AnimationModes.SelfReverseOnce, startColor, endColor)))
            Return True
        End Function

        Private Sub timer_Tick(sender As Object, e As EventArgs) Handles timer.Tick
            position += 1
            Dim frames = If(AnimationMode = AnimationModes.SelfReverseOnce, steps * 2, steps)
            ' With steps = 4 and SelfReverseOnce, frames is 8 and positions 1 to 8 give 0.25, 0.5,
            ' 0.75, 1, 0.75, 0.5, 0.25, 0. With Once, frames is 4 and the amount rises to 1.
            Dim amount = If(position <= steps, position / steps, (frames - position) / steps)
            ' amount has already been taken, so the last frame of a play is still raised below,
            ' even when the limit stops the timer here.
            If position >= frames Then
                position = 0
                plays += 1
                ' A PlayLimit of 0 or less never stops the ramp.
                If PlayLimit > 0 AndAlso plays >= PlayLimit Then StopAnimation()
            End If
            RaiseEvent ColorChanging(Me, New ColorChangedEventArgs(Themes.BaseTheme.Blend(startColor, endColor, amount)))
        End Sub

        Public Class ColorChangedEventArgs
            Inherits EventArgs

            Public Sub New(color As Color)
                Me.Color = color
            End Sub

            Public ReadOnly Property Color As Color
        End Class

    End Class

End Namespace
