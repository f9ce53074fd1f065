' Stand-in for the signal hub web site and its sign-in service, which can't be had here: a plain
' HTTP server on 127.0.0.1:PORT that the program uses as its HTTP proxy (http_proxy), so every page
' request reaches it with its absolute URL. It prints each URL that it is asked for, one a line.
'     signalhub PORT [ACCOUNT_FILE]
' A login page (a path ending in /app/login, with no query) redirects to the same URL plus ?cstt=
' and the Base64 of the account file's first line, as the site does once a user has signed in; with
' no account file, to the same URL plus #vfx_applogin, the site's sign-in form. Any other URL gets a
' minimal page whose title is the path and query that was asked for.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text

Module signalhub

    Sub Main(args As String())
        Dim account_file As String = If(args.Length > 1, args(1), Nothing)
        Dim listener As New TcpListener(IPAddress.Loopback, CInt(args(0)))
        listener.Start()
        Do
            Dim client As TcpClient = listener.AcceptTcpClient()
            Task.Run(Sub() Answer(client, account_file))
        Loop
    End Sub

    Private Sub Answer(client As TcpClient, account_file As String)
        Using client
            Dim stream As NetworkStream = client.GetStream()
            Dim reader As New StreamReader(stream, Encoding.ASCII)
            Dim url As String = reader.ReadLine().Split(" "c)(1)
            Do While reader.ReadLine() <> ""
            Loop
            Console.WriteLine(url)

            Dim page As New Uri(url)
            Dim head As String
            Dim body As String = ""
            If page.AbsolutePath.EndsWith("/app/login") AndAlso page.Query = "" Then
                Dim location As String = url & "#vfx_applogin"
                If account_file IsNot Nothing AndAlso File.Exists(account_file) Then
                    Dim account As String = File.ReadAllLines(account_file, Encoding.UTF8)(0)
                    location = url & "?cstt=" & Convert.ToBase64String(Encoding.UTF8.GetBytes(account))
                End If
                head = "HTTP/1.0 302 Found" & vbCrLf & "Location: " & location
            Else
                body = "<html><head><title>" & WebUtility.HtmlEncode(page.PathAndQuery) & "</title></head><body></body></html>"
                head = "HTTP/1.0 200 OK" & vbCrLf & "Content-Type: text/html; charset=utf-8"
            End If
            Dim content As Byte() = Encoding.UTF8.GetBytes(body)
            Dim header As Byte() = Encoding.ASCII.GetBytes(head & vbCrLf & "Content-Length: " & content.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
            stream.Write(header, 0, header.Length)
            stream.Write(content, 0, content.Length)
        End Using
    End Sub

End Module
