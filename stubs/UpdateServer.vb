' Stand-in for the update web folder: a small HTTP server on 127.0.0.1 that serves the files of one folder.
' The program reaches it through http_proxy, so a request line may carry the whole URL; its path,
' percent-escapes undone, is looked up under the folder. Usage: stubs.exe FOLDER [PORT]
Public Module UpdateServer
    Sub Main(args As String())
        Dim listener = Start(args(0), If(args.Length > 1, CInt(args(1)), 8080))
        Console.WriteLine("Serving " & args(0) & " on http://" & listener.LocalEndpoint.ToString() & "/")
        Thread.Sleep(Timeout.Infinite)
    End Sub

    Public Function Start(folder As String, port As Integer) As TcpListener
        Dim listener As New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Dim acceptor As New Thread(Sub()
                                       Do
                                           Dim client = listener.AcceptTcpClient()
                                           ThreadPool.QueueUserWorkItem(Sub() Answer(client, folder))
                                       Loop
                                   End Sub)
        acceptor.IsBackground = True
        acceptor.Start()
        Return listener
    End Function

    Private Sub Answer(client As TcpClient, folder As String)
        Using client
            Dim stream = client.GetStream()
            Dim reader As New StreamReader(stream, Encoding.ASCII)
            Dim target As New Uri(New Uri("http://localhost/"), reader.ReadLine().Split(" "c)(1))
            Do While reader.ReadLine() <> ""
            Loop
            Dim file = Path.Combine(folder, Uri.UnescapeDataString(target.AbsolutePath).TrimStart("/"c))
            Dim status = "200 OK", body As Byte()
            If IO.File.Exists(file) Then
                body = IO.File.ReadAllBytes(file)
            Else
                status = "404 Not Found"
                body = Encoding.ASCII.GetBytes("Not found: " & target.AbsolutePath)
            End If
            Dim head = Encoding.ASCII.GetBytes("HTTP/1.1 " & status & vbCrLf & "Content-Length: " & body.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
            stream.Write(head, 0, head.Length)
            stream.Write(body, 0, body.Length)
        End Using
    End Sub
End Module
