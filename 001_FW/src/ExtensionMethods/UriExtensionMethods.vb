Imports System.Runtime.CompilerServices

Namespace ExtensionMethods

    ''' <summary> Extension methods on addresses. </summary>
    Public Module UriExtensionMethods

        ''' <summary> Opens the address in the system's web browser. </summary>
        <Extension>
        Public Function LaunchInBrowser(url As Uri) As (Result As Boolean, ErrorMessage As String)
            If url Is Nothing Then Return (False, "No address was given.")
            Return StringExtensions.LaunchInBrowser(url.OriginalString)
        End Function

    End Module

End Namespace
