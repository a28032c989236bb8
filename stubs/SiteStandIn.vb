' Stand-in for the web sites that Form3's buttons ask for (www.google.com, www.microsoft.com and
' www.apple.com), which this machine can't reach. It is an HTTP proxy on 127.0.0.1, at the port
' given on its command line: a request for a site that has a page in pages/ is answered 200 with that
' page, one for any other site 404. The program reaches it through http_proxy=http://127.0.0.1:PORT.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text

Public Module SiteStandIn

    Sub Main(args As String())
        Serve(Listen(CInt(args(0))))
    End Sub

    Public Function Listen(port As Integer) As TcpListener
        Dim listener As New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Return listener
    End Function

    ''' <summary>
    ''' Answers the proxy requests that reach the listener, one connection at a time, for ever.
    ''' </summary>
    Public Sub Serve(listener As TcpListener)
        Dim pages As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "pages")
        Do
            Using client As TcpClient = listener.AcceptTcpClient(), stream As NetworkStream = client.GetStream()
                Dim reader As New StreamReader(stream, Encoding.ASCII)
                ' A request through a proxy names the whole URL: GET http://www.google.com/ HTTP/1.1
                Dim requestLine As String() = reader.ReadLine().Split(" "c)
                Do While reader.ReadLine() <> ""
                Loop
                Dim page As String = Path.Combine(pages, New Uri(requestLine(1)).Host & ".html")
                Dim status As String = "404 Not Found"
                Dim body As Byte() = {}
                If File.Exists(page) Then
                    status = "200 OK"
                    body = File.ReadAllBytes(page)
                End If
                Dim head As Byte() = Encoding.ASCII.GetBytes("HTTP/1.1 " & status & vbCrLf & "Content-Type: text/html" & vbCrLf &
                    "Content-Length: " & body.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
                stream.Write(head, 0, head.Length)
                stream.Write(body, 0, body.Length)
            End Using
        Loop
    End Sub

End Module
