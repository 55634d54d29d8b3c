' Stand-in web server for two servers that these machines can't reach; its clients call it on 127.0.0.1
' (Mono's HttpListener needs the prefix "*", on every address, to take the vendor's host through a proxy):
' - the video site: for each video <folder>/<id>/<title>.<ext> it serves /watch?v=<id>, the page that
'   stubs/VideoLibrary reads, and /stream?v=<id>, the video's bytes; a file named "ciphered" beside
'   the video marks its stream as ciphered. Anything else gets 404.
' - the vendor's licence server, reached through http_proxy: it refuses every lookup (404).
' Usage: mono Server.exe <port> <folder>

Public Module Server
    Sub Main(args As String())
        Serve(args(0), args(1))
    End Sub

    Public Sub Serve(port As String, folder As String)
        Dim address As String = "http://127.0.0.1:" + port + "/"
        Dim listener As New HttpListener
        listener.Prefixes.Add("http://*:" + port + "/")
        listener.Start()
        Do
            Dim context As HttpListenerContext = listener.GetContext()
            Dim id As String = context.Request.QueryString("v")
            Dim videoFolder As String = Path.Combine(folder, If(id, ""))
            Dim video As String = Nothing
            If id IsNot Nothing AndAlso context.Request.Url.Host = "127.0.0.1" AndAlso Directory.Exists(videoFolder) Then
                video = Directory.GetFiles(videoFolder).FirstOrDefault(Function(f) Path.GetFileName(f) <> "ciphered")
            End If
            Dim body As Byte() = {}
            If video Is Nothing Then
                context.Response.StatusCode = 404
            ElseIf context.Request.Url.AbsolutePath = "/watch" Then
                body = Encoding.UTF8.GetBytes("title=" + Uri.EscapeDataString(Path.GetFileNameWithoutExtension(video)) +
                    "&ext=" + Path.GetExtension(video).TrimStart("."c) +
                    "&url=" + Uri.EscapeDataString(address + "stream?v=" + id) +
                    "&ciphered=" + File.Exists(Path.Combine(videoFolder, "ciphered")).ToString)
            ElseIf context.Request.Url.AbsolutePath = "/stream" Then
                body = File.ReadAllBytes(video)
            Else
                context.Response.StatusCode = 404
            End If
            context.Response.OutputStream.Write(body, 0, body.Length)
            context.Response.Close()
        Loop
    End Sub
End Module
