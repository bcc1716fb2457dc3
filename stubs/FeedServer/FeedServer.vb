' Stand-in for the program's update server, which can't be had here. It listens on 127.0.0.1 at
' the port given on its command line and answers GET /soft/update.xml, whatever host the request
' names, with the file update.xml kept beside it. Started with http_proxy pointing at it, the
' program's update check (S_UPDATE_CHECK) reaches it with no change to its code. A TcpListener is
' used because HttpListener refuses requests for any host other than the one it listens on.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text

Module FeedServer

    Sub Main(ByVal args As String())
        Dim port As Integer = Integer.Parse(args(0))
        Dim feed As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "update.xml")
        Dim listener As New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Console.WriteLine("Serving " & feed & " on 127.0.0.1:" & port)
        Do
            Using client As TcpClient = listener.AcceptTcpClient(), stream As NetworkStream = client.GetStream()
                Dim reader As New StreamReader(stream, Encoding.ASCII)
                ' Request line, e.g. "GET http://update.example/soft/update.xml HTTP/1.1" through a
                ' proxy or "GET /soft/update.xml HTTP/1.1" directly; the headers are read and ignored.
                Dim requestLine As String() = (If(reader.ReadLine(), "")).Split(" "c)
                Do While Not String.IsNullOrEmpty(reader.ReadLine())
                Loop
                Dim target As String = If(requestLine.Length > 1, requestLine(1), "")
                If target.Contains("://") Then target = New Uri(target).AbsolutePath
                Dim status As String = "404 Not Found"
                Dim body As Byte() = New Byte() {}
                If requestLine(0) = "GET" AndAlso target = "/soft/update.xml" Then
                    status = "200 OK"
                    body = File.ReadAllBytes(feed)
                End If
                Dim head As Byte() = Encoding.ASCII.GetBytes("HTTP/1.1 " & status & vbCrLf & "Content-Type: text/xml" & vbCrLf & _
                                                            "Content-Length: " & body.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
                stream.Write(head, 0, head.Length)
                stream.Write(body, 0, body.Length)
            End Using
        Loop
    End Sub

End Module
