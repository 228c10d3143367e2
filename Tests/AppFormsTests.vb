Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading
Imports FW.AppFramework.Forms
Imports FW.AppFramework.Updates
Imports Xunit

''' <summary>
''' Backup and restore archives, and the update check against a version document served here.
''' </summary>
Public Class AppFormsTests

    <Fact>
    Public Sub Backup_RestoredIntoEmptiedPlaces_GivesBackTheSameBytes()
        ' Unique names keep separate runs apart, and the Finally block removes both root and
        ' archive even when an assertion fails.
        Dim root As String = Path.Combine(Path.GetTempPath(), "fwbackup-" & Guid.NewGuid().ToString("N"))
        Dim fileA As String = Path.Combine(root, "a.bin")
        Dim fileB As String = Path.Combine(root, "sub", "b.txt")
        Dim folder As String = Path.Combine(root, "folder")
        Dim nested As String = Path.Combine(folder, "deep", "c.dat")
        Dim archive As String = Path.Combine(Path.GetTempPath(), "fwbackup-" & Guid.NewGuid().ToString("N") & ".zip")
        Try
            Directory.CreateDirectory(Path.GetDirectoryName(fileB))
            Directory.CreateDirectory(Path.GetDirectoryName(nested))
            ' The empty subfolder holds no files, so the check after the restore shows whether
            ' folders without files survive the round trip.
            Directory.CreateDirectory(Path.Combine(folder, "empty"))
            ' The nested file is 3000 bytes; i Mod 251 keeps each value within 0 to 250, so CByte
            ' never overflows.
            Dim bytes As New Dictionary(Of String, Byte()) From {
                {fileA, New Byte() {0, 1, 2, 255, 254}},
                {fileB, Encoding.UTF8.GetBytes("second file")},
                {nested, Enumerable.Range(0, 3000).Select(Function(i) CByte(i Mod 251)).ToArray()},
                {Path.Combine(folder, "top.txt"), Encoding.UTF8.GetBytes("top")}}
            For Each pair In bytes
                File.WriteAllBytes(pair.Key, pair.Value)
            Next

            ' Two loose files and one folder are passed, but the expected count of 4 matches the
            ' four files written (a.bin, b.txt, top.txt, deep/c.dat), so the count is of files.
            Assert.Equal(4, BackupRestore.CreateBackup(archive, {fileA, fileB, folder}))
            File.Delete(fileA)
            File.Delete(fileB)
            ' The recursive delete also removes deep and empty, so the restore must recreate
            ' nested folders as well as files.
            Directory.Delete(folder, True)

            Assert.Equal(4, BackupRestore.RestoreBackup(archive))
            For Each pair In bytes
                ' xUnit compares the two byte arrays element by element.
                Assert.Equal(pair.Value, File.ReadAllBytes(pair.Key))
            Next
            Assert.True(Directory.Exists(Path.Combine(folder, "empty")))
        Finally
            If Directory.Exists(root) Then Directory.Delete(root, True)
            If File.Exists(archive) Then File.Delete(archive)
        End Try
    End Sub

    <Theory>
    <InlineData("1.2.4", UpdateChecker.CheckVerdict.Newer)>
    <InlineData("1.2.3.0", UpdateChecker.CheckVerdict.UpToDate)>
    Public Sub UpdateCheck_ComparesTheServedVersionWithTheProgram(ByVal served As String, ByVal expected As UpdateChecker.CheckVerdict)
        ' The document is keyed by the name passed as the second argument below, and its file path
        ' is relative.
        Dim document As String = "{""testapp"": {""version"": """ & served & """, ""file"": ""files/testapp.exe""}}"
        Using server As New OneFileServer(document)
            ' Result blocks until the task ends; the server answers any path, so only the body
            ' matters.
            Dim result As UpdateChecker.CheckResult = UpdateChecker.FetchResultAsync(server.Address & "updates.json", "testapp", New Version(1, 2, 3)).Result
            Assert.Equal(expected, result.Verdict)
            ' The relative file path is resolved against the server's base address.
            Assert.Equal(New Uri(server.Address & "files/testapp.exe"), result.FileAddress)
        End Using
    End Sub

    <Fact>
    Public Sub UpdateDownload_SavesTheServedFileUnderItsName()
        Dim folder As String = Path.Combine(Path.GetTempPath(), "fwupdates-" & Guid.NewGuid().ToString("N"))
        Try
            Using server As New OneFileServer("program bytes")
                ' The saved name comes from the third argument, not from x.exe in the address.
                Dim saved As String = UpdateChecker.DownloadAsync(New Uri(server.Address & "files/x.exe"), folder, "New Program.exe").Result
                Assert.Equal(Path.Combine(folder, "New Program.exe"), saved)
                Assert.Equal("program bytes", File.ReadAllText(saved))
            End Using
        Finally
            If Directory.Exists(folder) Then Directory.Delete(folder, True)
        End Try
    End Sub

    ''' <summary>
    ''' An HttpListener on a free local port that answers every request with one body.
    ''' </summary>
    Friend NotInheritable Class OneFileServer : Implements IDisposable
        Private ReadOnly listener As New HttpListener
        Public ReadOnly Address As String

        Public Sub New(ByVal body As String)
            ' Port 0 makes the system choose a free loopback port, which is read back and released
            ' so HttpListener can take it.
            Dim probe As New TcpListener(IPAddress.Loopback, 0)
            probe.Start()
            Dim port As Integer = DirectCast(probe.LocalEndpoint, IPEndPoint).Port
            probe.Stop()
            ' HttpListener prefixes must end with a slash.
            Me.Address = String.Format("http://127.0.0.1:{0}/", port)
            Me.listener.Prefixes.Add(Me.Address)
            Me.listener.Start()
            Dim content As Byte() = Encoding.UTF8.GetBytes(body)
            ' A background thread does not keep the test process alive after the tests finish.
            Dim worker As New Thread(Sub()
                                         Try
                                             Do
                                                 ' GetContext blocks until a request arrives; once
                                                 ' Dispose closes the listener, it throws and ends
                                                 ' the loop.
                                                 Dim context As HttpListenerContext = Me.listener.GetContext()
                                                 ' The length is set before any body bytes are
                                                 ' written.
                                                 context.Response.ContentLength64 = content.Length
                                                 context.Response.OutputStream.Write(content, 0, content.Length)
                                                 context.Response.Close()
                                             Loop
                                         Catch ex As Exception
                                             ' The listener was stopped.
                                         End Try
                                     End Sub) With {.IsBackground = True}
            worker.Start()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Me.listener.Close()
        End Sub
    End Class

End Class
