'*---------------------------------------------------------
' Stand-in for the vendor's information web site, which cannot be reached. It listens on
' 127.0.0.1 (port from the command line) and serves the files in www/ beside it by the request's
' path. The program reaches it through the http_proxy setting, so a request names the whole URL:
'   GET http://vendor.example/eboy/LineMessage.txt HTTP/1.1  →  www/eboy/LineMessage.txt
'*---------------------------------------------------------
Module mdlVendor

    Sub Main(ByVal args() As String)
        Dim strRoot As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "www")
        Dim listener As New TcpListener(IPAddress.Loopback, Integer.Parse(args(0)))
        listener.Start()
        Console.WriteLine("vendor stand-in: http://127.0.0.1:" & args(0) & "/ serving " & strRoot)
        Do
            Using client As TcpClient = listener.AcceptTcpClient()
                Try
                    Serve(client.GetStream(), strRoot)
                Catch ex As Exception
                    Console.WriteLine(ex.Message)
                End Try
            End Using
        Loop
    End Sub

    Private Sub Serve(ByVal stream As NetworkStream, ByVal strRoot As String)
        Dim reader As New StreamReader(stream)
        Dim strRequest() As String = reader.ReadLine().Split(" "c)
        Do While reader.ReadLine() <> ""
        Loop

        ' "http://host/eboy/x.txt" or "/eboy/x.txt": only the path names the file.
        Dim strPath As String = New Uri(New Uri("http://localhost/"), strRequest(1)).AbsolutePath
        Dim strFile As String = Path.GetFullPath(Path.Combine(strRoot, Uri.UnescapeDataString(strPath).TrimStart("/"c)))
        Dim strStatus As String = "200 OK"
        Dim bytBody() As Byte
        If strFile.StartsWith(strRoot) AndAlso File.Exists(strFile) Then
            bytBody = File.ReadAllBytes(strFile)
        Else
            strStatus = "404 Not Found"
            bytBody = Text.Encoding.UTF8.GetBytes("not found")
        End If
        Console.WriteLine(strRequest(0) & " " & strRequest(1) & " " & strStatus)

        Dim strType As String = If(strFile.EndsWith(".htm"), "text/html", "text/plain") & "; charset=utf-8"
        Dim bytHead() As Byte = Text.Encoding.ASCII.GetBytes("HTTP/1.1 " & strStatus & vbCrLf &
            "Content-Type: " & strType & vbCrLf & "Content-Length: " & bytBody.Length & vbCrLf &
            "Connection: close" & vbCrLf & "Proxy-Connection: close" & vbCrLf & vbCrLf)
        stream.Write(bytHead, 0, bytHead.Length)
        stream.Write(bytBody, 0, bytBody.Length)
    End Sub

End Module
