Namespace ExtensionMethods

    ''' <summary> Clean-up hook for rich text box helpers. </summary>
    Public Module RichTextBoxExtensions

        ''' <summary> Called by App on exit. No rich text box helper holds state, so there is nothing to release. </summary>
        Public Sub CleanUpRichTextBoxExtensions()
        End Sub

    End Module

End Namespace
