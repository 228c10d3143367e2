Imports System.Drawing.Imaging

Namespace Utility

    ''' <summary> Image adjustments. </summary>
    Public NotInheritable Class Image

        Private Sub New()
        End Sub

        ''' <summary>
        ''' Returns a copy of the image drawn through a colour matrix. Opacity and brightness scale the alpha and colour
        ''' channels (1 = unchanged); saturation 0 gives grey, 1 leaves the colours as they are. Nothing gives Nothing.
        ''' </summary>
        Public Shared Function SetOpacitySaturationBrightness(image As Global.System.Drawing.Image, opacity As Single, saturation As Single, brightness As Single) As Global.System.Drawing.Image
            If image Is Nothing Then Return Nothing

            ' Luminance weights: at saturation 0 each channel becomes the same weighted grey.
            Dim r = (1 - saturation) * 0.3086F, g = (1 - saturation) * 0.6094F, b = (1 - saturation) * 0.082F
            Dim matrix = New ColorMatrix(New Single()() {
                New Single() {(r + saturation) * brightness, r * brightness, r * brightness, 0, 0},
                New Single() {g * brightness, (g + saturation) * brightness, g * brightness, 0, 0},
                New Single() {b * brightness, b * brightness, (b + saturation) * brightness, 0, 0},
                New Single() {0, 0, 0, opacity, 0},
                New Single() {0, 0, 0, 0, 1}})

            Dim result = New Bitmap(image.Width, image.Height, PixelFormat.Format32bppArgb)
            Using attributes = New ImageAttributes(), canvas = Graphics.FromImage(result)
                attributes.SetColorMatrix(matrix)
                canvas.DrawImage(image, New Rectangle(0, 0, image.Width, image.Height), 0, 0, image.Width, image.Height, GraphicsUnit.Pixel, attributes)
            End Using
            Return result
        End Function

    End Class

End Namespace
