' Stand-in for the update server that C_VersionCheck asks at VERUPURL, which cannot be had here.
' The program reaches it as its HTTP proxy (http_proxy), so any URL ending in
' vercheck.php?software=...&version=... is answered: "0" when the version asked about is the latest
' one or newer, otherwise the new version's lines (the version, its archive and its change log).
' The latest version is read at each request from the file given as the second argument. An https
' address reaches it as a CONNECT tunnel, in which it answers over TLS with the certificate of
' the third argument (a PKCS#12 file without password), which run.sh makes for updates.example.
'   update-server PORTFILE LATESTFILE PFXFILE   listens on a free port of 127.0.0.1 and writes it to PORTFILE
Module UpdateServer

    Sub Main(ByVal args As String())
        Dim listener As New TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        File.WriteAllText(args(0), CType(listener.LocalEndpoint, IPEndPoint).Port.ToString())
        While True
            Using client As TcpClient = listener.AcceptTcpClient()
                Dim stream As Stream = client.GetStream()
                Dim reader As New StreamReader(stream)
                Dim requestLine As String = reader.ReadLine()
                While reader.ReadLine() <> ""
                End While
                Dim base As String = "http://localhost/"
                If requestLine.StartsWith("CONNECT ") Then
                    base = "https://" & requestLine.Split(" "c)(1).Split(":"c)(0) & "/"
                    Dim established As Byte() = Text.Encoding.ASCII.GetBytes("HTTP/1.1 200 Connection established" & vbCrLf & vbCrLf)
                    stream.Write(established, 0, established.Length)
                    Dim tls As New Security.SslStream(stream)
                    tls.AuthenticateAsServer(New Security.Cryptography.X509Certificates.X509Certificate2(args(2), ""))
                    stream = tls
                    reader = New StreamReader(tls)
                    requestLine = reader.ReadLine()
                    While reader.ReadLine() <> ""
                    End While
                End If
                Dim body As String = If(Answer(New Uri(New Uri(base), requestLine.Split(" "c)(1)), args(1)), "")
                Dim data As Byte() = Text.Encoding.UTF8.GetBytes(body)
                Dim head As String = If(body = "", "HTTP/1.0 404 Not Found", "HTTP/1.0 200 OK") & vbCrLf &
                    "Content-Type: text/plain; charset=utf-8" & vbCrLf & "Content-Length: " & data.Length & vbCrLf & vbCrLf
                Dim headData As Byte() = Text.Encoding.ASCII.GetBytes(head)
                stream.Write(headData, 0, headData.Length)
                stream.Write(data, 0, data.Length)
            End Using
        End While
    End Sub

    ''' <summary>
    ''' The answer to one vercheck.php request, or Nothing for any other address.
    ''' </summary>
    Function Answer(ByVal uri As Uri, ByVal latestFile As String) As String
        If Not uri.AbsolutePath.EndsWith("/vercheck.php") Then Return Nothing
        Dim query = Web.HttpUtility.ParseQueryString(uri.Query)
        Dim latest As New Version(File.ReadAllText(latestFile).Trim())
        If New Version(query("version")) >= latest Then Return "0" & vbLf
        Return latest.ToString() & vbLf &
            uri.Scheme & "://" & uri.Host & "/application/" & query("software") & "_" & latest.ToString() & ".zip" & vbLf &
            "log.txt" & vbLf
    End Function

End Module
