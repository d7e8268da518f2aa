' Stand-in for the outside site that "Check for new version" downloads: it listens on a loopback
' port (the first argument) and answers any GET, direct or through http_proxy, with the
' caller's address.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text

Module Site

    Sub Main(ByVal Args As String())
        Dim Listener As New TcpListener(IPAddress.Loopback, CInt(Args(0)))
        Listener.Start()
        Do
            Using Client As TcpClient = Listener.AcceptTcpClient(), Stream As NetworkStream = Client.GetStream()
                Dim Reader As New StreamReader(Stream, Encoding.ASCII)
                Do While Reader.ReadLine() <> ""
                Loop
                Dim Body As Byte() = Encoding.ASCII.GetBytes(CType(Client.Client.RemoteEndPoint, IPEndPoint).Address.ToString())
                Dim Head As Byte() = Encoding.ASCII.GetBytes("HTTP/1.0 200 OK" & vbCrLf & "Content-Type: text/plain" & vbCrLf & "Content-Length: " & Body.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
                Stream.Write(Head, 0, Head.Length)
                Stream.Write(Body, 0, Body.Length)
            End Using
        Loop
    End Sub

End Module
