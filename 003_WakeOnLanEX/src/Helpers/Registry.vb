' Manages this user's value under the Run key, which starts a program at sign-in. StartWithWindows
' writes or removes the named value. DoesStartWithWindows only checks that the value exists, not
' what it holds. Both methods close the key in Finally, whatever happens.
Imports Microsoft.Win32

Namespace Helpers

    Friend Class Registry

        Friend Shared Function StartWithWindows(name As String, fileName As String, parameters As String, enable As Boolean) As Boolean

            Dim regKey As RegistryKey = Nothing
            Dim succeeded As Boolean = False

            ' For example, fileName C:\app.exe with parameters /min gives "C:\app.exe" /min. With
            ' no parameters, a trailing space remains.
            If parameters Is Nothing Then parameters = ""

            Try
                ' CreateSubKey opens the key for writing and makes it first where it is missing
                ' (Mono's registry has no Run key until one is written).
                regKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Software\Microsoft\Windows\CurrentVersion\Run")
                If enable Then
                    regKey.SetValue(name, Chr(34) & fileName & Chr(34) & " " & parameters)
                    succeeded = True
                Else
                    ' Passing False means removing a value that is not there still succeeds.
                    regKey.DeleteValue(name, False)
                    succeeded = True
                End If
            Catch ex As Exception
                succeeded = False
            Finally
                If regKey IsNot Nothing Then regKey.Close()

            End Try

            Return succeeded

        End Function

        Friend Shared Function DoesStartWithWindows(name As String) As Boolean

            If name Is Nothing OrElse name.Length = 0 Then Return False

            Dim regKey As RegistryKey = Nothing
            Dim startKey As Object = Nothing

            Try
                regKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run", False)
                ' If the Run key is missing, OpenSubKey returns Nothing. GetValue then throws, the
                ' error is swallowed and startKey stays Nothing, so the result is False.
                startKey = regKey.GetValue(name, Nothing)
            Catch ex As Exception
            Finally
                If regKey IsNot Nothing Then regKey.Close()
            End Try

            ' Any stored value, even an empty string, counts as enabled.
            Return (startKey IsNot Nothing)

        End Function

    End Class

End Namespace
