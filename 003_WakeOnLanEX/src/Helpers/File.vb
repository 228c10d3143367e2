Imports System.Drawing
Imports System.IO

Namespace Helpers

    ''' <summary>
    ''' Shared file helpers that catch exceptions and report the outcome as a Boolean, a Nothing
    ''' result or a message string instead of throwing.
    ''' </summary>
    Friend Class File

        ''' <summary>
        ''' Returns False for a null or empty name, for a path FileInfo rejects, and for a
        ''' directory, because FileInfo.Exists is true only for files.
        ''' </summary>
        Friend Shared Function Exists(fileName As String) As Boolean

            If fileName Is Nothing OrElse fileName.Length = 0 Then Return False

            Try

                Dim f As New FileInfo(fileName)
                Dim b As Boolean = f.Exists
                f = Nothing

                Return b

            Catch ex As Exception
                Return False

            End Try

        End Function

        Friend Shared Function Move(source As String, destination As String) As Boolean

            Try
                ' File.Move will not overwrite, so any existing destination is removed first. If
                ' that delete fails, the Move below throws and the function returns False.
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
                    ' With DoNothing, cancelling the shell dialog raises no exception, so the
                    ' function still returns True.
                    My.Computer.FileSystem.DeleteFile(fileName, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.SendToRecycleBin, FileIO.UICancelOption.DoNothing)
                Else
                    System.IO.File.Delete(fileName)
                End If
                Return True
            Catch ex As Exception
                Return False
            End Try

        End Function

        ''' <summary>
        ''' The name is forced to .png and looked up in the active theme folder, so "wake.ico" loads
        ''' "&lt;theme&gt;\wake.png".
        ''' </summary>
        Friend Shared Function LoadThemeImage(fileName As String) As Image

            If fileName Is Nothing Then Return Nothing
            If fileName.Length = 0 Then Return Nothing

            fileName = System.IO.Path.Combine(Common.Locations.Path.ActiveTheme, System.IO.Path.ChangeExtension(fileName, "png"))

            If Exists(fileName) = False Then Return Nothing

            Try
                Dim origImage As Image = Image.FromFile(fileName)
                ' Image.FromFile keeps the file locked until the image is disposed. Returning a
                ' Bitmap copy releases the lock, so the theme file can be replaced while the image
                ' is in use.
                Dim newImage As New Bitmap(origImage)
                origImage.Dispose()
                Return newImage
            Catch ex As Exception
                Return Nothing
            End Try

        End Function

        ''' <summary> XML load of FW.IO.File.Xml: Nothing when the file is missing or unreadable. </summary>
        Friend Shared Function [Load](Of T)(fileName As String) As T
            Return FW.IO.File.Xml.Load(Of T)(fileName)
        End Function

        ''' <summary> XML save of FW.IO.File.Xml: Nothing on success, else the error message. </summary>
        Friend Shared Function Save(objectToSave As Object, fileName As String) As String
            Return FW.IO.File.Xml.Save(objectToSave, fileName)
        End Function

    End Class

End Namespace
