Namespace IO

    Partial Public NotInheritable Class File

        ''' <summary> Unpacks archives by running the archiver program (7z). </summary>
        Public Class Archive

            ''' <summary> Archive formats the archiver is driven for. </summary>
            Public Enum ArchiveType
                SevenZipLzma2
            End Enum

            Private ReadOnly _archiverPath As String

            ''' <param name="archiverPath"> Path of 7z.exe; when empty or missing, "7z" is taken from the PATH. </param>
            Public Sub New(archiverPath As String)
                _archiverPath = archiverPath
            End Sub

            Public Property Archiver As ArchiveType = ArchiveType.SevenZipLzma2
            ''' <summary> Lets the archiver use every processor core. </summary>
            Public Property MultiThreaded As Boolean
            ''' <summary> Folder the archive is unpacked into. </summary>
            Public Property DecompressionDestination As String
            ''' <summary> The archive file. </summary>
            Public Property Filename As String
            ''' <summary> Entries to extract (with their paths); empty extracts everything. </summary>
            Public ReadOnly Property Filenames As New List(Of String)
            ''' <summary> What the archiver printed on its last run, as one line. </summary>
            Public ReadOnly Property OutputStandardAsLine As String

            ''' <summary> Unpacks Filename into DecompressionDestination; True when the archiver reports success. </summary>
            Public Function Decompress() As Boolean
                Dim args As New List(Of String) From {"x", Quote(Filename), Quote("-o" & DecompressionDestination), "-y"}
                If MultiThreaded Then args.Add("-mmt=on")
                args.AddRange(Filenames.Select(Function(f) Quote(f.Replace("\"c, System.IO.Path.DirectorySeparatorChar))))
                Return Run(String.Join(" ", args))
            End Function

            Private Function Run(arguments As String) As Boolean
                Dim exe = If(String.IsNullOrEmpty(_archiverPath) OrElse Not System.IO.File.Exists(_archiverPath), "7z", _archiverPath)
                Dim info As New ProcessStartInfo(exe, arguments) With {.UseShellExecute = False, .CreateNoWindow = True,
                                                                       .RedirectStandardOutput = True, .RedirectStandardError = True, .RedirectStandardInput = True}
                Try
                    Using p = Process.Start(info)
                        p.StandardInput.Close()
                        Dim errorText = Task.Run(Function() p.StandardError.ReadToEnd())
                        Dim output = p.StandardOutput.ReadToEnd() & errorText.Result
                        p.WaitForExit()
                        _OutputStandardAsLine = String.Join(" ", output.Split({vbCr, vbLf}, StringSplitOptions.RemoveEmptyEntries)).Trim
                        Return p.ExitCode = 0
                    End Using
                Catch ex As Exception
                    _OutputStandardAsLine = ex.Message
                    Return False
                End Try
            End Function

            Private Shared Function Quote(text As String) As String
                Return """" & text & """"
            End Function

        End Class

    End Class

End Namespace
