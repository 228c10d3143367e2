Namespace AppFramework.Settings

    ''' <summary>
    ''' Settings of the application log.
    ''' </summary>
    Public Class LoggingSettings

        Private ReadOnly _parent As App

        Public Sub New(ByVal parent As App)
            Me._parent = parent
        End Sub

        ''' <summary> Keep log entries and write them to the log file on exit. </summary>
        Public Property EnableLogging As Boolean = True

        ''' <summary> How many log files CleanLogFiles keeps. </summary>
        Public Property MaximumLogFiles As Integer = 10

        ''' <summary> Deletes all but the newest MaximumLogFiles log files in the Logs folder. </summary>
        Public Sub CleanLogFiles()
            Dim folder As String = Me._parent.Locations.Path.Logs
            If String.IsNullOrEmpty(folder) OrElse Not Global.System.IO.Directory.Exists(folder) Then Return
            Dim old = New Global.System.IO.DirectoryInfo(folder).GetFiles("*.log").OrderByDescending(Function(f) f.LastWriteTimeUtc).Skip(Math.Max(0, Me.MaximumLogFiles))
            For Each file As Global.System.IO.FileInfo In old
                Try
                    file.Delete()
                Catch ex As Global.System.IO.IOException
                Catch ex As UnauthorizedAccessException
                End Try
            Next
        End Sub

    End Class

End Namespace
