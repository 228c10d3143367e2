Imports Newtonsoft.Json

Namespace IO

    Partial Public NotInheritable Class File

        ''' <summary> Reads and writes objects as JSON files. </summary>
        Public NotInheritable Class Serializer

            ''' <summary> How the JSON is written. </summary>
            Public Enum SerializerOptions
                ''' <summary> Compact, on one line. </summary>
                None = 0
                ''' <summary> Indented, one member a line. </summary>
                Indented = 1
                ''' <summary> The usual readable form (indented). </summary>
                Normal = Indented
            End Enum

            Private Sub New()
            End Sub

            ''' <summary> Loads a JSON file into a new T; Nothing when the file is missing or unreadable. </summary>
            Public Shared Function LoadJson(Of T)(fileName As String, Optional options As SerializerOptions = SerializerOptions.None) As T
                If String.IsNullOrEmpty(fileName) OrElse Not System.IO.File.Exists(fileName) Then Return Nothing
                Try
                    Return JsonConvert.DeserializeObject(Of T)(System.IO.File.ReadAllText(fileName), JsonSettings(options))
                Catch ex As Exception
                    Return Nothing
                End Try
            End Function

            ''' <summary> Saves an object as JSON; a failure comes back as (False, message). </summary>
            Public Shared Function SaveAsJson(obj As Object, fileName As String, Optional options As SerializerOptions = SerializerOptions.None) As (Success As Boolean, Message As String)
                If String.IsNullOrEmpty(fileName) Then Return (False, $"{NameOf(fileName)} is empty.")
                Try
                    ' Written to a sibling file first, so a failed write leaves the old file whole.
                    Dim tempFile = fileName & ".tmp"
                    System.IO.File.WriteAllText(tempFile, JsonConvert.SerializeObject(obj, JsonSettings(options)))
                    If System.IO.File.Exists(fileName) Then System.IO.File.Delete(fileName)
                    System.IO.File.Move(tempFile, fileName)
                Catch ex As Exception
                    Return (False, ex.Message)
                End Try
                Return (True, Nothing)
            End Function

            Private Shared Function JsonSettings(options As SerializerOptions) As JsonSerializerSettings
                Return New JsonSerializerSettings With {.Formatting = If(options = SerializerOptions.Indented, Formatting.Indented, Formatting.None)}
            End Function

        End Class

    End Class

End Namespace
