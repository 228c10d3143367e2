' Wraps file-system and XML persistence so that callers get a Boolean, Nothing or an error message
' instead of an exception. Exists is the shared guard: Move, Delete and LoadThemeImage call it
' first. Save reuses Delete to clear the old file. Save writes to a temporary file beside the
' target and only then swaps it in. Load reads a file back into an instance of a given type with
' XmlSerializer.
Imports System.Drawing
Imports System.IO
Imports System.Text
Imports System.Xml
Imports System.Xml.Serialization

Namespace Helpers

    Friend Class File

        Friend Shared Function Exists(fileName As String) As Boolean

            ' A null or empty name counts as missing, so the FileInfo constructor never receives
            ' one.
            If fileName Is Nothing OrElse fileName.Length = 0 Then Return False

            Try

                Dim f As New FileInfo(fileName)
                Dim b As Boolean = f.Exists
                f = Nothing

                Return b

            Catch ex As Exception
                ' Any FileInfo error, such as a malformed path or denied access, is reported as
                ' "not there".
                Return False

            End Try

        End Function

        Friend Shared Function Move(source As String, destination As String) As Boolean

            Try
                ' File.Move fails when the destination already exists, so that file is removed
                ' first. A failed delete is ignored here and shows up as a failed move below.
                If Exists(destination) = True Then System.IO.File.Delete(destination)
            Catch ex As Exception
            End Try

            Try
                System.IO.File.Move(source, destination)
            Catch ex As Exception
                Return False
            End Try

            Return True

        End Function

        Friend Shared Function Delete(fileName As String, deleteToRecycleBin As Boolean) As Boolean

            ' A file that is already absent counts as deleted.
            If Exists(fileName) = False Then Return True

            Try
                If deleteToRecycleBin = True Then
                    ' The Visual Basic file-system API is used because System.IO has no recycle
                    ' bin. It shows only error dialogs, and a user cancel does nothing rather than
                    ' throw.
                    My.Computer.FileSystem.DeleteFile(fileName, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.SendToRecycleBin, FileIO.UICancelOption.DoNothing)
                Else
                    System.IO.File.Delete(fileName)
                End If
                Return True
            Catch ex As Exception
                Return False
            End Try

        End Function

        Friend Shared Function LoadThemeImage(fileName As String) As Image

            If fileName Is Nothing Then Return Nothing
            If fileName.Length = 0 Then Return Nothing

            ' Only the caller's name is kept: its extension is forced to png and it is looked up
            ' in the active theme folder, so "online.ico" becomes "online.png" there.
            fileName = System.IO.Path.Combine(Common.Locations.Path.ActiveTheme, System.IO.Path.ChangeExtension(fileName, "png"))

            If Exists(fileName) = False Then Return Nothing

            Try
                ' Image.FromFile keeps the file locked while the image lives. The picture is
                ' copied into a new Bitmap and the original is disposed, which frees the file and
                ' leaves the caller owning the copy.
                Dim origImage As Image = Image.FromFile(fileName)
                Dim newImage As New Bitmap(origImage)
                origImage.Dispose()
                Return newImage
            Catch ex As Exception
                Return Nothing
            End Try

        End Function

        Friend Shared Function [Load](Of T)(fileName As String) As T

            ' A missing file yields the default of T, which is Nothing for a class.
            If System.IO.File.Exists(fileName) = False Then Return Nothing

            Dim serializer As XmlSerializer

            Try
                serializer = New XmlSerializer(GetType(T))
            Catch ex As Exception
                ' Serializer construction failures are rethrown, unlike read failures, which
                ' return the default.
                Throw New Exception(ex.Message, ex)
            End Try

            Try

                Using reader As New XmlTextReader(fileName)

                    ' With no resolver, the reader does not fetch external resources that the
                    ' document refers to.
                    reader.XmlResolver = Nothing
                    ' Assigning to the function name sets the return value, which is returned once
                    ' the Using block closes the reader.
                    [Load] = CType(serializer.Deserialize(reader), T)

                End Using

            Catch ex As Exception
                ' A malformed or unreadable file gives the default of T instead of an exception.
                Return Nothing
            End Try

        End Function

        ''' <summary>
        ''' Returns Nothing on success, or the exception message on failure.
        ''' </summary>
        Friend Shared Function Save(objectToSave As Object, fileName As String) As String

            If fileName Is Nothing OrElse fileName.Length = 0 Then Throw New Exception("fileName does not contain a valid path and file.")

            Dim serializer As XmlSerializer
            ' For example, settings.xml is first written as settings.bqsxmltemp in the same
            ' folder.
            Dim tempFile As String = System.IO.Path.ChangeExtension(fileName, ".bqsxmltemp")

            Try
                serializer = New XmlSerializer(objectToSave.GetType)
            Catch ex As Exception
                Throw New Exception(ex.Message, ex)
            End Try

            Try

                ' The Using block closes the writer before the move, because the temporary file
                ' must not be held open when it is renamed.
                Using writer As New XmlTextWriter(tempFile, Encoding.UTF8)

                    writer.Formatting = Formatting.Indented
                    writer.Indentation = 1
                    writer.IndentChar = ControlChars.Tab
                    serializer.Serialize(writer, objectToSave)

                End Using

                ' The old file must go before File.Move can succeed. If serialization failed, the
                ' old file is still intact. If this delete fails, the move throws and its message
                ' is returned.
                If System.IO.File.Exists(fileName) = True Then
                    Delete(fileName, False)
                End If

                System.IO.File.Move(tempFile, fileName)

            Catch ex As Exception
                Return ex.Message
            End Try

            Return Nothing

        End Function

    End Class

End Namespace
