' Directory helpers that answer with a Boolean rather than throw. IsWritable reuses Exists, then
' proves write access by creating, writing and deleting a probe file in the folder.
Imports System.Windows.Forms
Imports System.Threading
Imports System.IO

Namespace Helpers

Friend Class Path

    Friend Shared Function CreateDir(path As String) As Boolean
        Try
            ' Returns True when the directory already existed as well as when it was just created.
            If Directory.Exists(path) = False Then Directory.CreateDirectory(path)
            Return True
        Catch ex As Exception
        End Try
        Return False
    End Function

    Friend Shared Function Exists(path As String) As Boolean

        If path Is Nothing Then Return False
        If path.Length = 0 Then Return False

        Try
            Return Directory.Exists(path)
        Catch ex As Exception
            Return False
        End Try

    End Function

    Friend Shared Function IsWritable(path As String, applicationName As String) As Boolean

        If path Is Nothing Then Return False
        If path.Length = 0 Then Return False
        If Exists(path) = False Then Return False

        Dim f As String = System.IO.Path.Combine(path, "writable.test")

        Try
            ' A leftover probe from an earlier run is removed. A failure here is ignored, because
            ' the create below will report it.
            If System.IO.File.Exists(f) Then System.IO.File.Delete(f)
        Catch ex As Exception
        End Try

        Try
            Dim sw As TextWriter = System.IO.File.CreateText(f)
            sw.WriteLine("This is a test by " & applicationName & " to see if this path is writable.")
            sw.WriteLine("This file should ordinarily be deleted by the program, but")
            sw.WriteLine("for some reason it wasn't, so feel free to delete it.")
            sw.Flush()
            sw.Close()
            ' Waits 100 ms and pumps pending window messages before deleting the probe.
            Thread.Sleep(100)
            Application.DoEvents()
            ' A failed delete also makes the path count as not writable, since any exception in
            ' this block returns False.
            System.IO.File.Delete(f)
        Catch ex As Exception
            Return False
        End Try

        Return True

    End Function

End Class

End Namespace
