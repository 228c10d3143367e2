Imports System.Runtime.CompilerServices

Namespace ExtensionMethods

    ''' <summary> Extension methods on images. </summary>
    Public Module ImageExtensions

        ''' <summary> A copy with opacity, saturation and brightness changed (1 = unchanged); see Utility.Image. </summary>
        <Extension>
        Public Function SetOpacitySaturationBrightness(image As Image, opacity As Single, saturation As Single, brightness As Single) As Image
            Return Utility.Image.SetOpacitySaturationBrightness(image, opacity, saturation, brightness)
        End Function

        ''' <summary> A copy drawn at the given opacity. </summary>
        <Extension>
        Public Function Opacity(image As Image, value As Single) As Image
            Return Utility.Image.SetOpacitySaturationBrightness(image, value, 1, 1)
        End Function

        ''' <summary> A copy toned for a watermark behind Metro content: drawn at the given opacity and saturation. </summary>
        <Extension>
        Public Function SetupMetroImageContrast(image As Image, opacity As Single, saturation As Single) As Image
            Return Utility.Image.SetOpacitySaturationBrightness(image, opacity, saturation, 1)
        End Function

        <Extension>
        Public Function ToIcon(image As Bitmap) As Icon
            If image Is Nothing Then Return Nothing
            Return Icon.FromHandle(image.GetHicon())
        End Function

        ''' <summary> Puts the image on the clipboard, trying again up to retries times while another program holds it. </summary>
        <Extension>
        Public Function ToClipboard(image As Image, Optional retries As Integer = 4) As (Result As Boolean, ErrorMessage As String)
            If image Is Nothing Then Return (False, "There is no image to copy.")
            Try
                Global.System.Windows.Forms.Clipboard.SetDataObject(New DataObject(DataFormats.Bitmap, image), True, Math.Max(1, retries), 100)
            Catch ex As Exception
                Return (False, ex.Message)
            End Try
            Return (True, Nothing)
        End Function

    End Module

End Namespace
