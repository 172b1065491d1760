' Stand-in for the two outside servers that the main window asks through HTTP: the IP-check
' server (http://checkip.dyndns.org/) and the update server
' (http://updates.example/update/smisoftupdatecheck). It listens on 127.0.0.1 only and is reached
' as the program's HTTP proxy (http_proxy=http://127.0.0.1:PORT), so it reads the absolute URL of
' each request and its Host header.
'   Usage: mono StandInServer.exe PORT VERSIONFILE
' The IP check answers with the address that the request came from; the update check answers
' "ShowMyIP:<version>", the version being read from VERSIONFILE at each request; anything else
' gets 404.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text

Module StandInServer

    Sub Main(ByVal args As String())
        Dim versionFile As String = args(1)
        Dim listener As New TcpListener(IPAddress.Loopback, CInt(args(0)))
        listener.Start()
        Console.WriteLine("Stand-in server on 127.0.0.1:" & args(0))
        Do
            Using client As TcpClient = listener.AcceptTcpClient()
                Try
                    Answer(client, versionFile)
                Catch ex As IOException
                    Console.WriteLine(ex.Message)
                End Try
            End Using
        Loop
    End Sub

    Private Sub Answer(ByVal client As TcpClient, ByVal versionFile As String)
        Dim stream As NetworkStream = client.GetStream()
        Dim reader As New StreamReader(stream, Encoding.ASCII)
        ' "GET http://host/path HTTP/1.1" through a proxy, "GET /path HTTP/1.1" without one; nothing
        ' from a client that only connected.
        Dim requestLine As String = reader.ReadLine()
        If requestLine Is Nothing Then Return
        Dim target As String = requestLine.Split(" "c)(1)
        Dim host As String = ""
        Dim line As String = reader.ReadLine()
        Do While Not String.IsNullOrEmpty(line)
            If line.StartsWith("Host:", StringComparison.OrdinalIgnoreCase) Then host = line.Substring(5).Trim()
            line = reader.ReadLine()
        Loop
        Dim uri As New Uri(If(target.StartsWith("/"), "http://" & host & target, target))

        Dim status As String = "200 OK"
        Dim body As String
        If uri.Host = "checkip.dyndns.org" AndAlso uri.AbsolutePath = "/" Then
            Dim caller As IPAddress = CType(client.Client.RemoteEndPoint, IPEndPoint).Address
            body = "<html><head><title>Current IP Check</title></head><body>Current IP Address: " & caller.ToString() & "</body></html>"
        ElseIf uri.Host = "updates.example" AndAlso uri.AbsolutePath = "/update/smisoftupdatecheck" Then
            body = "ShowMyIP:" & File.ReadAllText(versionFile).Trim()
        Else
            status = "404 Not Found"
            body = "Not found"
        End If
        Console.WriteLine(uri.ToString() & " -> " & status)

        Dim bytes As Byte() = Encoding.ASCII.GetBytes(body)
        Dim head As Byte() = Encoding.ASCII.GetBytes("HTTP/1.1 " & status & vbCrLf & "Content-Type: text/html" & vbCrLf & "Content-Length: " & bytes.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
        stream.Write(head, 0, head.Length)
        stream.Write(bytes, 0, bytes.Length)
    End Sub
End Module
