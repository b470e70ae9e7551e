' Stand-in for the web service that Form1's Launch button asks for the machine's external
' address: it listens on 127.0.0.1 and the port given as its argument, and answers each HTTP
' request with the address of the caller. stubs/with-stubs starts it and points http_proxy at it.
Module AddressService
    Sub Main(ByVal args() As String)
        Dim listener As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, CInt(args(0)))
        listener.Start()
        Do
            Using client As Net.Sockets.TcpClient = listener.AcceptTcpClient()
                Dim reader As New IO.StreamReader(client.GetStream())
                ' Reads the request line and headers, up to the blank line that ends them.
                Do While reader.ReadLine() <> ""
                Loop
                Dim address As String = CType(client.Client.RemoteEndPoint, Net.IPEndPoint).Address.ToString()
                Dim writer As New IO.StreamWriter(client.GetStream())
                writer.Write("HTTP/1.0 200 OK" & vbCrLf & "Content-Length: " & address.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf & address)
                writer.Flush()
            End Using
        Loop
    End Sub
End Module
