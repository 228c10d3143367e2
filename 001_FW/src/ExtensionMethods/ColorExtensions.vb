Imports System.Runtime.CompilerServices

Namespace ExtensionMethods

    ''' <summary> Extension methods on colours. </summary>
    Public Module ColorExtensions

        ''' <summary> The colour moved percent (-100..100) of the way towards white (positive) or black (negative); alpha is kept. </summary>
        <Extension>
        Public Function ChangeColorBrightness(color As Color, percent As Integer) As Color
            Dim factor = Math.Max(-100, Math.Min(100, percent)) / 100.0
            Dim shift = Function(channel As Integer) CInt(If(factor < 0, channel * (1 + factor), channel + (255 - channel) * factor))
            Return Color.FromArgb(color.A, shift(color.R), shift(color.G), shift(color.B))
        End Function

        ''' <summary> The colour moved percent of the way towards white. </summary>
        <Extension>
        Public Function LightenColor(color As Color, percent As Integer) As Color
            Return ChangeColorBrightness(color, Math.Abs(percent))
        End Function

    End Module

End Namespace
