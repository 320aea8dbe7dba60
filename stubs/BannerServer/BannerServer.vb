' Stand-in for the banner server, an ad service that cannot be had here. A small HTTP server that
' serves the files of its own folder (osp/banner-main.png, osp/banner-fill.png, osp/jump.html) by
' the request's path. It answers GET and HEAD, for a file or a folder (a folder with an empty body),
' and 404 for anything else.
' Usage: mono BannerServer.exe PORT, then point http_proxy at http://127.0.0.1:PORT
Imports System.IO
Imports System.Net

Module BannerServer

    Sub Main(ByVal args As String())
        Dim root As String = AppDomain.CurrentDomain.BaseDirectory
        Dim listener As New HttpListener()
        listener.Prefixes.Add("http://*:" & args(0) & "/")
        listener.Start()
        Console.WriteLine("Banner server stand-in: serving " & root & " on port " & args(0))
        Do
            Dim context As HttpListenerContext = listener.GetContext()
            Dim request As HttpListenerRequest = context.Request
            Dim response As HttpListenerResponse = context.Response
            Dim localPath As String = Path.Combine(root, Uri.UnescapeDataString(request.Url.AbsolutePath).TrimStart("/"c))
            Dim isRead As Boolean = request.HttpMethod = "GET" OrElse request.HttpMethod = "HEAD"
            If isRead AndAlso File.Exists(localPath) Then
                Dim body As Byte() = File.ReadAllBytes(localPath)
                response.ContentType = If(localPath.EndsWith(".png"), "image/png", "text/html")
                response.ContentLength64 = body.Length
                If request.HttpMethod = "GET" Then response.OutputStream.Write(body, 0, body.Length)
            ElseIf isRead AndAlso Directory.Exists(localPath) Then
                response.ContentLength64 = 0
            Else
                response.StatusCode = 404
            End If
            Console.WriteLine(request.HttpMethod & " " & request.Url.ToString() & " " & response.StatusCode)
            response.Close()
        Loop
    End Sub

End Module
