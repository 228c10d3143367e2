Imports System.Text
Imports System.Xml
Imports System.Xml.Serialization

Namespace IO

    Partial Public NotInheritable Class File

        ''' <summary> Reads and writes objects as XML files (XmlSerializer). </summary>
        Public NotInheritable Class Xml

            Private Sub New()
            End Sub

            ''' <summary>
            ''' Returns Nothing (the default of T) when the file is missing or cannot be deserialized.
            ''' Only a failure to build the serializer propagates.
            ''' </summary>
            Public Shared Function Load(Of T)(fileName As String) As T
                If Not System.IO.File.Exists(fileName) Then Return Nothing

                Dim serializer As XmlSerializer
                Try
                    serializer = New XmlSerializer(GetType(T))
                Catch ex As Exception
                    Throw New Exception(ex.Message, ex)
                End Try

                Try
                    Using reader As New XmlTextReader(fileName)
                        ' External DTDs and entities referenced by the file are not fetched.
                        reader.XmlResolver = Nothing
                        Return CType(serializer.Deserialize(reader), T)
                    End Using
                Catch ex As Exception
                    Return Nothing
                End Try
            End Function

            ''' <summary>
            ''' Returns Nothing on success or the exception message on failure. It throws for an empty
            ''' fileName or when no serializer can be built for the object's type.
            ''' </summary>
            Public Shared Function Save(obj As Object, fileName As String) As String
                If String.IsNullOrEmpty(fileName) Then Throw New ArgumentNullException(NameOf(fileName), "fileName does not contain a valid path and file.")

                Dim serializer As XmlSerializer
                ' The XML goes to a sibling temp file first, e.g. "settings.xml" becomes
                ' "settings.bqsxmltemp". The existing file is only replaced after serialization has
                ' fully succeeded.
                Dim tempFile As String = System.IO.Path.ChangeExtension(fileName, ".bqsxmltemp")

                Try
                    serializer = New XmlSerializer(obj.GetType)
                Catch ex As Exception
                    Throw New Exception(ex.Message, ex)
                End Try

                Try
                    Using writer As New XmlTextWriter(tempFile, Encoding.UTF8)
                        writer.Formatting = Formatting.Indented
                        ' Indents one tab per nesting level.
                        writer.Indentation = 1
                        writer.IndentChar = ControlChars.Tab
                        serializer.Serialize(writer, obj)
                    End Using

                    If System.IO.File.Exists(fileName) Then File.Delete(fileName)
                    System.IO.File.Move(tempFile, fileName)
                Catch ex As Exception
                    Return ex.Message
                End Try

                Return Nothing
            End Function

        End Class

    End Class

End Namespace
