Imports Microsoft.Win32

Namespace Registry

    ''' <summary> Registry helpers. </summary>
    Public NotInheritable Class Common

        Private Const RunKey As String = "Software\Microsoft\Windows\CurrentVersion\Run"

        Private Sub New()
        End Sub

        ''' <summary>
        ''' Adds or removes a value under the current user's Run key. Returns True only if that
        ''' change went through without an exception.
        ''' </summary>
        Public Shared Function StartWithWindows(name As String, fileName As String, parameters As String, enable As Boolean) As Boolean
            If parameters Is Nothing Then parameters = ""

            Try
                Using regKey As RegistryKey = Global.Microsoft.Win32.Registry.CurrentUser.CreateSubKey(RunKey)
                    If enable Then
                        ' The path is quoted so spaces in it do not split the command, e.g.
                        ' "C:\Program Files\App\app.exe" /min.
                        regKey.SetValue(name, Chr(34) & fileName & Chr(34) & " " & parameters)
                    Else
                        ' Passing False means a value that is already absent raises no error, so
                        ' disabling twice still succeeds.
                        regKey.DeleteValue(name, False)
                    End If
                End Using
            Catch ex As Exception
                Return False
            End Try

            Return True
        End Function

        ''' <summary> True when the Run key holds a value of this name (whatever program it starts). </summary>
        Public Shared Function DoesStartWithWindows(name As String) As Boolean
            If String.IsNullOrEmpty(name) Then Return False

            Try
                Using regKey As RegistryKey = Global.Microsoft.Win32.Registry.CurrentUser.OpenSubKey(RunKey, False)
                    Return regKey?.GetValue(name, Nothing) IsNot Nothing
                End Using
            Catch ex As Exception
                Return False
            End Try
        End Function

    End Class

End Namespace
