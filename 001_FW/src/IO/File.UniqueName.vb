Namespace IO

    Partial Public NotInheritable Class File

        ''' <summary>
        ''' Returns the first name in <paramref name="path"/> that no file or folder takes. "?" in
        ''' <paramref name="baseName"/> marks the index slot: "Book?.jso" gives "Book.jso", then
        ''' "Book 1.jso", "Book 2.jso"... with the default mask, as IO.Directory.GetNextUniqueName does for folders.
        ''' </summary>
        ''' <param name="returnFullPath"> True for the full path, False for the name alone. </param>
        Public Shared Function GetNextUniqueName(path As String, baseName As String, Optional replacementMask As String = " %index%", Optional returnFullPath As Boolean = True) As (Result As String, SuggestedIndex As Integer?)
            If String.IsNullOrEmpty(path) Then Throw New ArgumentNullException(NameOf(path))
            If String.IsNullOrEmpty(baseName) Then Throw New ArgumentNullException(NameOf(baseName))

            Dim index As Integer? = Nothing
            Dim name = baseName.Replace("?", "")
            While System.IO.File.Exists(System.IO.Path.Combine(path, name)) OrElse System.IO.Directory.Exists(System.IO.Path.Combine(path, name))
                index = index.GetValueOrDefault + 1
                name = baseName.Replace("?", replacementMask.Replace("%index%", index.ToString))
            End While

            Return (If(returnFullPath, System.IO.Path.Combine(path, name), name), index)
        End Function

    End Class

End Namespace
