' Stand-in for advapi32.dll's token privilege calls (OpenProcessToken, LookupPrivilegeValue, AdjustTokenPrivileges):
' Mono has no Windows privileges to grant, so the call answers as Windows does when it can't adjust the token.
Namespace Win32

    ''' <summary> Privileges of the running process. </summary>
    Public NotInheritable Class AdvApi32

        Private Sub New()
        End Sub

        ''' <summary> Enables or disables a privilege (e.g. "SeShutdownPrivilege") of this process; False when it could not be set, as always here. </summary>
        Public Shared Function SetPrivilege(privilegeName As String, enable As Boolean) As Boolean
            Return False
        End Function

    End Class

End Namespace
