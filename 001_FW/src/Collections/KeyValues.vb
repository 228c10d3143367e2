Namespace Collections.KeyValues

    ''' <summary>
    ''' A text shown in a list together with the value it stands for.
    ''' </summary>
    Public Class StringValue

        Public ReadOnly Property Text As String
        Public ReadOnly Property Value As Object

        Public Sub New(text As String, value As Object)
            Me.Text = text
            Me.Value = value
        End Sub

        Public Overrides Function ToString() As String
            Return Me.Text
        End Function

    End Class

End Namespace
