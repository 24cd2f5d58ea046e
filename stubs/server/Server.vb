' Stand-in for the hosts that the program names and that can't be had here: the file host
' (files.example), the download counter (www.downloadcounter.de) and the update site with its
' mirror (updates.example, mirror.example). It answers proxy-style requests, so the program
' reaches it with its addresses as written when http_proxy points at this machine.
' Arguments: the data folder (files/ holds the host's files, update.txt the version text) and
' the port.
Module Server

    Private downloads As Integer

    Sub Main(args As String())
        Dim data = args(0)
        Dim listener As New HttpListener()
        listener.Prefixes.Add("http://*:" & args(1) & "/")
        listener.Start()
        Console.WriteLine("Stand-in hosts on port " & args(1))
        Do
            Dim context = listener.GetContext()
            Answer(context.Request, context.Response, data)
            context.Response.Close()
        Loop
    End Sub

    Private Sub Answer(request As HttpListenerRequest, response As HttpListenerResponse, data As String)
        Dim address = request.Url.Host & request.Url.LocalPath
        If address = "files.example/file" OrElse address = "files.example/file/" Then
            Page(response, "GTA Backup Downloader 2012")
        ElseIf address = "files.example/file/stats.html" Then
            Page(response, downloads.ToString())
        ElseIf address.StartsWith("files.example/file/") Then
            Dim file = Path.Combine(data, "files", Path.GetFileName(request.Url.LocalPath))
            If IO.File.Exists(file) Then
                response.ContentType = "application/octet-stream"
                Send(response, IO.File.ReadAllBytes(file))
            Else
                Page(response, "GTA Backup Downloader Web")
            End If
        ElseIf address = "www.downloadcounter.de/counter.pl" Then
            downloads += 1
            response.Redirect(request.QueryString("file"))
        ElseIf address = "updates.example/updater/update.txt" OrElse address = "mirror.example/filemanager/info/update.txt" Then
            response.ContentType = "text/plain"
            Send(response, IO.File.ReadAllBytes(Path.Combine(data, "update.txt")))
        Else
            response.StatusCode = 404
        End If
    End Sub

    Private Sub Page(response As HttpListenerResponse, title As String)
        response.ContentType = "text/html; charset=utf-8"
        Send(response, Text.Encoding.UTF8.GetBytes("<html><head><title>" & WebUtility.HtmlEncode(title) & "</title></head><body></body></html>"))
    End Sub

    Private Sub Send(response As HttpListenerResponse, bytes As Byte())
        response.ContentLength64 = bytes.Length
        response.OutputStream.Write(bytes, 0, bytes.Length)
    End Sub
End Module
