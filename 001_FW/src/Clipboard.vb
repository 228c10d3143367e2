''' <summary> Clipboard access that returns an empty value instead of throwing when the clipboard is busy or unavailable. </summary>
Public NotInheritable Class Clipboard

    Private Sub New()
    End Sub

    Public Shared Function GetText(format As TextDataFormat) As String
        Try
            Return System.Windows.Forms.Clipboard.GetText(format)
        Catch ex As Exception
            Return ""
        End Try
    End Function

End Class
