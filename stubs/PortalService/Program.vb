' Stand-in for the portal's web service (http://portal-service.example/), which can't be reached
' here. The program reaches it through the http_proxy variable, so its URLs stay as they are.
'   manage/ and manage/chkAccount/USER/PASSWORD/rent|sale: sign-in, 200 only for the account this
'     stand-in was started with (basic authentication after a 401 challenge), else 401.
'   module/getPortalExportPerm.php: the export permission, a licence check: always refused ("0").
' Usage: PortalService.exe PORT USER PASSWORD   (listens on 127.0.0.1:PORT, one request a connection)
Imports System.IO
Imports System.Net.Sockets

Module Program

    Sub Main(args() As String)
        Dim port = CInt(args(0)), user = args(1), password = args(2)
        Dim listener As New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Console.WriteLine("portal stand-in on 127.0.0.1:" & port)
        Do
            Using client = listener.AcceptTcpClient(), stream = client.GetStream()
                Dim reader As New StreamReader(stream, Text.Encoding.ASCII)
                Dim requestLine = reader.ReadLine()
                If requestLine Is Nothing Then Continue Do
                Dim headers As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
                Dim line = reader.ReadLine()
                While Not String.IsNullOrEmpty(line)
                    Dim colon = line.IndexOf(":"c)
                    headers(line.Substring(0, colon).Trim()) = line.Substring(colon + 1).Trim()
                    line = reader.ReadLine()
                End While
                If headers.ContainsKey("Expect") Then Send(stream, "HTTP/1.1 100 Continue" & vbCrLf & vbCrLf)
                If headers.ContainsKey("Content-Length") Then reader.Read(New Char(CInt(headers("Content-Length")) - 1) {}, 0, CInt(headers("Content-Length")))

                ' A proxied request line names the whole URL: GET http://host/path HTTP/1.1
                Dim path = New Uri(New Uri("http://portal-service.example/"), requestLine.Split(" "c)(1)).AbsolutePath
                Dim status = "200 OK", answer = "0", challenge = ""
                If path.StartsWith("/manage/") Then
                    Dim signedIn = headers.ContainsKey("Authorization") AndAlso headers("Authorization") = "Basic " & Convert.ToBase64String(Text.Encoding.UTF8.GetBytes(user & ":" & password))
                    If path.StartsWith("/manage/chkAccount/") Then
                        signedIn = signedIn AndAlso (path = "/manage/chkAccount/" & user & "/" & password & "/rent" OrElse path = "/manage/chkAccount/" & user & "/" & password & "/sale")
                    End If
                    If signedIn Then
                        answer = "OK"
                    Else
                        status = "401 Unauthorized"
                        answer = "Unauthorized"
                        challenge = "WWW-Authenticate: Basic realm=""portal""" & vbCrLf
                    End If
                ElseIf Not path.StartsWith("/module/getPortalExportPerm.php") Then
                    status = "404 Not Found"
                    answer = "Not Found"
                End If
                Console.WriteLine(requestLine & " -> " & status)
                ' Reached as a proxy, the client reads Proxy-Connection, not Connection, to know that
                ' this connection is not reused.
                Send(stream, "HTTP/1.1 " & status & vbCrLf & challenge & "Content-Type: text/plain" & vbCrLf &
                     "Content-Length: " & answer.Length & vbCrLf & "Connection: close" & vbCrLf & "Proxy-Connection: close" & vbCrLf & vbCrLf & answer)
            End Using
        Loop
    End Sub

    Private Sub Send(stream As Stream, message As String)
        Dim bytes = Text.Encoding.ASCII.GetBytes(message)
        stream.Write(bytes, 0, bytes.Length)
        stream.Flush()
    End Sub

End Module
