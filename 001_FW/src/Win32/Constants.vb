Namespace Win32

    ''' <summary> Values of the Windows API calls that the framework and the programs name. </summary>
    Public NotInheritable Class Constants

        Private Sub New()
        End Sub

        ''' <summary> Detail level of a file search (FindFirstFileEx). </summary>
        Public Enum FINDEX_INFO_LEVELS
            FindExInfoStandard = 0
            ''' <summary> No short (8.3) names. </summary>
            FindExInfoBasic = 1
        End Enum

        ''' <summary> Kind of file search (FindFirstFileEx). </summary>
        Public Enum FINDEX_SEARCH_OP
            FindExSearchNameMatch = 0
            FindExSearchLimitToDirectories = 1
        End Enum

        ''' <summary> Flags of a file search (FindFirstFileEx); the default search ignores case. </summary>
        <Flags>
        Public Enum FINDEX_SEARCH_FLAG
            FindExCaseInsensitive = 0
            FIND_FIRST_EX_LARGE_FETCH = 2
        End Enum

        ''' <summary> State of a list view group (LVGS_*). </summary>
        <Flags>
        Public Enum ListViewGroupState
            Normal = 0
            Collapsed = 1
            Collapsible = 8
            LVGS_COLLAPSIBLE = Collapsible
        End Enum

    End Class

End Namespace
