' Stand-in for the vendor's update server, which can't be had here. It serves, from this machine,
' the version document that FW.AppFramework.Updates.UpdateChecker reads (its default address is
' http://127.0.0.1:8765/updates.json) and the update files that the document names.
'
' Usage: mono UpdateServer.exe [folder] [port]   (defaults: ./updates beside the exe, 8765)
' Publish an update by placing its file at <folder>/<application id>/<version>/<file>, e.g.
' updates/someapp/2.1.0.0/Some App.exe. /updates.json then lists, for each application id,
' the highest version folder and the first file in it:
'   { "someapp": { "version": "2.1.0.0", "file": "someapp/2.1.0.0/Some%20App.exe" } }

Imports System.IO
Imports System.Net
Imports System.Text

Module Program

    Sub Main(ByVal args As String())
        Dim root As String = Path.GetFullPath(If(args.Length > 0, args(0), Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "updates")))
        Dim port As Integer = If(args.Length > 1, Integer.Parse(args(1)), 8765)
        Directory.CreateDirectory(root)
        Using listener As New HttpListener
            listener.Prefixes.Add(String.Format("http://127.0.0.1:{0}/", port))
            listener.Start()
            Console.WriteLine("Serving {0} at http://127.0.0.1:{1}/updates.json", root, port)
            Do
                Dim context As HttpListenerContext = listener.GetContext()
                Try
                    Answer(context, root)
                Catch ex As Exception
                    Console.WriteLine("{0}: {1}", context.Request.Url, ex.Message)
                    context.Response.StatusCode = 500
                End Try
                context.Response.Close()
            Loop
        End Using
    End Sub

    Private Sub Answer(ByVal context As HttpListenerContext, ByVal root As String)
        Dim relative As String = Uri.UnescapeDataString(context.Request.Url.AbsolutePath).TrimStart("/"c)
        Console.WriteLine("GET /{0}", relative)
        Dim body As Byte()
        If relative = "updates.json" Then
            body = Encoding.UTF8.GetBytes(VersionDocument(root))
            context.Response.ContentType = "application/json"
        Else
            Dim file As String = Path.GetFullPath(Path.Combine(root, relative))
            If Not file.StartsWith(root & Path.DirectorySeparatorChar) OrElse Not System.IO.File.Exists(file) Then
                context.Response.StatusCode = 404
                Return
            End If
            body = System.IO.File.ReadAllBytes(file)
            context.Response.ContentType = "application/octet-stream"
        End If
        context.Response.ContentLength64 = body.Length
        context.Response.OutputStream.Write(body, 0, body.Length)
    End Sub

    ''' <summary>
    ''' Lists the newest version folder of each application folder and its first file.
    ''' </summary>
    Private Function VersionDocument(ByVal root As String) As String
        Dim entries As New List(Of String)
        For Each application As String In Directory.GetDirectories(root)
            Dim newest = Directory.GetDirectories(application).
                Select(Function(d) New With {.Folder = d, .Version = ParseVersion(Path.GetFileName(d))}).
                Where(Function(v) v.Version IsNot Nothing AndAlso Directory.GetFiles(v.Folder).Length > 0).
                OrderByDescending(Function(v) v.Version).FirstOrDefault()
            If newest Is Nothing Then Continue For
            Dim id As String = Path.GetFileName(application)
            Dim file As String = Path.GetFileName(Directory.GetFiles(newest.Folder).OrderBy(Function(f) f).First())
            entries.Add(String.Format("""{0}"": {{ ""version"": ""{1}"", ""file"": ""{2}/{3}/{4}"" }}",
                                      id, newest.Version, Uri.EscapeDataString(id), Uri.EscapeDataString(Path.GetFileName(newest.Folder)), Uri.EscapeDataString(file)))
        Next
        Return "{ " & String.Join(", ", entries) & " }"
    End Function

    Private Function ParseVersion(ByVal text As String) As Version
        Dim value As Version = Nothing
        Return If(Version.TryParse(text, value), value, Nothing)
    End Function

End Module
