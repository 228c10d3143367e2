Imports System.IO
Imports System.Security.Cryptography

Imports FW.Win32.ShlWApi

Imports FW.ExtensionMethods

Namespace IO

    ''' <summary> Class for operations with files. </summary>
    <System.Xml.Serialization.XmlType("VellaZa.Framework.IO.File")>
    Partial Public NotInheritable Class File

        ''' <summary> Checks if a file exists. </summary>
        ''' <param name="path"> File path to check. </param>
        ''' <exception cref="ArgumentNullException"> Thrown when one or more required arguments are null. </exception>
        Public Shared Function Exists(path As String) As (Result As Boolean, ErrorMessage As String)
            If path.IsEmpty Then Throw New ArgumentNullException(NameOf(path), $"{NameOf(path)} is null (Nothing in Visual Basic) or empty.")

            ' Only an empty path throws; any failure inside the check itself comes back as (False,
            ' message).
            Try
                Return (System.IO.File.Exists(path), Nothing)
            Catch ex As Exception
                Return (False, ex.Message)
            End Try
        End Function

        ''' <summary> Checks if a file is writeable. </summary>
        ''' <param name="path"> File path to check. </param>
        ''' <exception cref="ArgumentNullException"> Thrown when one or more required arguments are null. </exception>
        Public Shared Function IsWriteable(path As String) As (Result As Boolean, ErrorMessage As String)
            If path.IsEmpty Then Throw New ArgumentNullException(NameOf(path), $"{NameOf(path)} is null (Nothing in Visual Basic) or empty.")
            If Not Exists(path).Result Then Throw New FileNotFoundException($"{NameOf(path)} does not exist.")

            Try
                ' Opening for ReadWrite with FileShare.None fails while any other handle is open
                ' on the file or it is read-only; that failure becomes (False, message).
                Dim ft = New FileStream(path, FileMode.Open, FileAccess.ReadWrite, FileShare.None)
                ft.Close()
            Catch ex As Exception
                Return (False, ex.Message)
            End Try

            ' Success carries an empty string, not Nothing, as the message.
            Return (True, "")
        End Function

        ''' <summary> Moves a file to a new location. </summary>
        ''' <param name="sourcePath"> File to move. </param>
        ''' <param name="destinationPath"> Path to move the file to. </param>
        ''' <exception cref="ArgumentNullException"> Thrown when one or more required arguments are null. </exception>
        ''' <exception cref="FileNotFoundException"> Thrown when the specified file is not found. </exception>
        Public Shared Function Move(sourcePath As String, destinationPath As String) As (Result As Boolean, ErrorMessage As String)
            If sourcePath.IsEmpty Then Throw New ArgumentNullException(NameOf(sourcePath), $"{NameOf(sourcePath)} is null (Nothing in Visual Basic) or empty.")
            If destinationPath.IsEmpty Then Throw New ArgumentNullException(NameOf(destinationPath), $"{NameOf(destinationPath)} is null (Nothing in Visual Basic) or empty.")
            If Not Exists(sourcePath).Result Then Throw New FileNotFoundException($"{sourcePath} does not exist.")

            Try
                ' An existing destination is deleted first, even if read-only, so the move
                ' replaces it. The check compares the raw strings, and when source and destination
                ' are the same string nothing is deleted.
                If System.IO.File.Exists(destinationPath) AndAlso sourcePath <> destinationPath Then Delete(destinationPath)
                My.Computer.FileSystem.MoveFile(sourcePath, destinationPath, True)
            Catch ex As Exception
                Return (False, ex.Message)
            End Try

            Return (True, Nothing)
        End Function

        ''' <summary> Copies a file from one location to another. </summary>
        ''' <param name="sourcePath"> File to copy. </param>
        ''' <param name="destinationPath"> Path to copy the file to. </param>
        ''' <exception cref="ArgumentNullException"> Thrown when one or more required arguments are null. </exception>
        ''' <exception cref="FileNotFoundException"> Thrown when the specified file is not found. </exception>
        Public Shared Function Copy(sourcePath As String, destinationPath As String) As (Result As Boolean, ErrorMessage As String)
            If sourcePath.IsEmpty Then Throw New ArgumentNullException(NameOf(sourcePath), $"{NameOf(sourcePath)} is null (Nothing in Visual Basic) or empty.")
            If destinationPath.IsEmpty Then Throw New ArgumentNullException(NameOf(destinationPath), $"{NameOf(destinationPath)} is null (Nothing in Visual Basic) or empty.")
            If Not Exists(sourcePath).Result Then Throw New FileNotFoundException($"{NameOf(sourcePath)} does not exist.")

            Try
                ' OnlyErrorDialogs lets Windows show a dialog when the copy fails;
                ' UICancelOption.ThrowException makes cancelling that dialog throw, so it is
                ' reported as a failure.
                My.Computer.FileSystem.CopyFile(sourcePath, destinationPath, Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.UICancelOption.ThrowException)
            Catch ex As Exception
                Return (False, ex.Message)
            End Try

            Return (True, Nothing)
        End Function

        ''' <summary> Creates a file and sets it to a zero-byte state. </summary>
        ''' <param name="path"> Path for the file. </param>
        ''' <exception cref="ArgumentNullException"> Thrown when one or more required arguments are null. </exception>
        Public Shared Function Create(path As String) As (Result As Boolean, ExistingItem As Boolean, ErrorMessage As String)
            If path.IsEmpty Then Throw New ArgumentNullException(NameOf(path), $"{NameOf(path)} is null (Nothing in Visual Basic) or empty.")
            ' An existing file is left untouched rather than truncated, and is reported through
            ' ExistingItem = True.
            If Exists(path).Result Then Return (True, True, Nothing)

            Try
                ' Dispose closes the handle at once so the new zero-byte file is not left locked.
                ' A newly created file reports ExistingItem as False.
                System.IO.File.Create(path).Dispose()
            Catch ex As Exception
                Return (False, Nothing, ex.Message)
            End Try

            Return (True, Nothing, Nothing)
        End Function

        ''' <summary> Deletes a file from disk. </summary>
        ''' <param name="path"> Path of the file to be deleted. </param>
        ''' <exception cref="ArgumentNullException"> Thrown when one or more required arguments are null. </exception>
        Public Shared Function Delete(path As String) As (Result As Boolean, ErrorMessage As String)
            If path.IsEmpty Then Throw New ArgumentNullException(NameOf(path), $"{NameOf(path)} is null (Nothing in Visual Basic) or empty.")
            ' A file that is already missing counts as deleted and returns success with no
            ' message.
            If Not Exists(path).Result Then Return (True, Nothing)

            Try
                Dim fileAttributesNormalizer = New FileInfo(path)
                ' File.Delete refuses read-only files, so only the ReadOnly bit is cleared here;
                ' every other attribute keeps its value.
                If (fileAttributesNormalizer.Attributes And FileAttributes.ReadOnly) <> 0 Then fileAttributesNormalizer.Attributes = fileAttributesNormalizer.Attributes And Not FileAttributes.ReadOnly
                System.IO.File.Delete(path)
            Catch ex As Exception
                Return (False, ex.Message)
            End Try

            Return (True, Nothing)
        End Function

    End Class

End Namespace
