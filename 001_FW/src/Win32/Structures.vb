Namespace Win32

    ''' <summary> Data structures of the Windows API calls the framework names. </summary>
    Public NotInheritable Class Structures

        Private Sub New()
        End Sub

        ''' <summary> One entry found by a file search: file times are FILETIME values, the size comes in two 32-bit halves. </summary>
        Public Structure WIN32_FIND_DATA
            Public dwFileAttributes As System.IO.FileAttributes
            Public ftCreationTime As Long
            Public ftLastAccessTime As Long
            Public ftLastWriteTime As Long
            Public nFileSizeHigh As UInteger
            Public nFileSizeLow As UInteger
            Public cFileName As String
            ''' <summary> Short (8.3) name; empty where the file system has none. </summary>
            Public cAlternate As String
        End Structure

    End Class

End Namespace
