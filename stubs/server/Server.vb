' Stand-in for the hosts that the program names and this machine cannot reach: both mirrors of
' the picture site, the time page, the translator, google.com (HTTP, port 80) and the mail server
' (SMTP submission with STARTTLS, port 587). It listens on 127.0.0.1 only; the start command's
' hosts file points those names here. Pages and pictures are made from the date asked; the
' translator only marks the text with the target language, as no package translates.
'   apod-stand-in-server.exe [--down HOST] [--mail FILE]
'     --down HOST  that host answers 503 (the picture site is down, the internet is up)
'     --mail FILE  where each mail received is appended (default /tmp/apod-mail.txt)
' The mail server's certificate and key are /tmp/apod-smtp.pfx, which the start command makes.
Imports System.Globalization
Imports System.IO
Imports System.Net
Imports System.Net.Security
Imports System.Net.Sockets
Imports System.Security.Cryptography.X509Certificates
Imports System.Text
Imports System.Threading

Module Server
    ReadOnly Mirrors As String() = {"http://apod.nasa.gov/apod/", "http://www.star.ucl.ac.uk/~apod/apod/"}
    ReadOnly FirstDay As New Date(1995, 6, 20)
    ReadOnly English As CultureInfo = CultureInfo.InvariantCulture
    Dim downHost As String = ""
    Dim mailFile As String = "/tmp/apod-mail.txt"
    ReadOnly certFile As String = "/tmp/apod-smtp.pfx"

    Sub Main(ByVal args As String())
        For i As Integer = 0 To args.Length - 2
            If args(i) = "--down" Then downHost = args(i + 1).ToLowerInvariant()
            If args(i) = "--mail" Then mailFile = args(i + 1)
        Next
        Listen(80, AddressOf ServeHttp)
        Listen(587, AddressOf ServeMail)
        Console.WriteLine("stand-in server ready on 127.0.0.1:80 and :587")
        Thread.Sleep(Timeout.Infinite)
    End Sub

    Sub Listen(ByVal port As Integer, ByVal serve As Action(Of TcpClient))
        Dim listener As New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Dim loop_ As New Thread(Sub()
                                    While True
                                        Dim client As TcpClient = listener.AcceptTcpClient()
                                        ThreadPool.QueueUserWorkItem(Sub()
                                                                         Try
                                                                             serve(client)
                                                                         Catch ex As Exception
                                                                             Console.WriteLine("connection ended: " & ex.Message)
                                                                         End Try
                                                                     End Sub)
                                    End While
                                End Sub)
        loop_.IsBackground = True
        loop_.Start()
    End Sub

    Function PacificNow() As Date
        Return TimeZoneInfo.ConvertTimeBySystemTimeZoneId(Date.UtcNow, "America/Los_Angeles")
    End Function

    '---------- HTTP ----------
    Sub ServeHttp(ByVal client As TcpClient)
        Using client
            Dim stream As NetworkStream = client.GetStream()
            Dim reader As New StreamReader(stream, Encoding.ASCII)
            Dim request As String() = Split(reader.ReadLine() & "", " ")
            Dim host As String = ""
            Dim line As String = reader.ReadLine()
            While Not String.IsNullOrEmpty(line)
                If line.ToLowerInvariant().StartsWith("host:") Then host = line.Substring(5).Trim().Split(":"c)(0).ToLowerInvariant()
                line = reader.ReadLine()
            End While
            ' A request line with fewer than two parts closes the connection with no answer at
            ' all, where an HTTP server would answer 400 Bad Request.
            If request.Length < 2 Then Exit Sub
            Dim status As String = "200 OK"
            Dim type As String = "text/html; charset=utf-8"
            Dim body As Byte() = Answer(host, request(1), status, type)
            Dim head As String = "HTTP/1.1 " & status & vbCrLf & "Content-Type: " & type & vbCrLf &
                "Content-Length: " & body.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf
            Dim headBytes As Byte() = Encoding.ASCII.GetBytes(head)
            stream.Write(headBytes, 0, headBytes.Length)
            If request(0) <> "HEAD" Then stream.Write(body, 0, body.Length)
            Console.WriteLine(status & " " & host & request(1))
        End Using
    End Sub

    Function Answer(ByVal host As String, ByVal target As String, ByRef status As String, ByRef type As String) As Byte()
        If host = downHost Then
            status = "503 Service Unavailable"
            Return Page("Service Unavailable", "<h1>Service Unavailable</h1>")
        End If
        Dim address As String = "http://" & host & target
        For Each mirror As String In Mirrors
            If address.StartsWith(mirror) Then Return Picture(address.Substring(mirror.Length), status, type)
        Next
        Select Case host
            Case "time.example"
                Dim now As Date = PacificNow()
                Return Page("Pacific time", "<h1>Time in Los Angeles</h1><div id=""analog-digital"">" & now.ToString("h:mm:ss tt", English) &
                            "</div><p><strong>" & now.ToString("dddd, MMMM d, yyyy", English) & "</strong></p>")
            Case "translate.google.com"
                Dim query As New Dictionary(Of String, String)
                For Each pair As String In target.Substring(target.IndexOf("?"c) + 1).Split("&"c)
                    Dim parts As String() = pair.Split(New Char() {"="c}, 2)
                    If parts.Length = 2 Then query(parts(0)) = Uri.UnescapeDataString(parts(1).Replace("+", " "))
                Next
                Return Page("Translate", "<div id=""result_box"">[" & WebUtility.HtmlEncode(query("tl") & "] " & query("q")) & "</div>")
            Case "google.com", "www.google.com"
                Return Page("Search", "<h1>Search</h1>")
        End Select
        Return Missing(status)
    End Function

    'A mirror's pages: the root, apYYMMDD.html for each day up to today's Pacific date, and the
    'pictures under image/. The first day of each month is a video day.
    Function Picture(ByVal path As String, ByRef status As String, ByRef type As String) As Byte()
        If path = "" OrElse path = "index.html" Then Return Page("Astronomy Picture of the Day", "<h1>Astronomy Picture of the Day</h1>")
        Dim day As Date
        Dim name As String = IO.Path.GetFileNameWithoutExtension(path)
        Dim known As Boolean = Date.TryParseExact(Mid(name, 3, 6), "yyMMdd", English, DateTimeStyles.None, day) AndAlso
            day >= FirstDay AndAlso day <= PacificNow().Date
        If known AndAlso path = "ap" & day.ToString("yyMMdd") & ".html" Then
            Dim title As String = "Sky of " & day.ToString("MMMM d, yyyy", English)
            Dim image As String = "image/" & day.ToString("yyMM") & "/ap" & day.ToString("yyMMdd")
            Dim shown As String = "<a href=""" & image & "_big.jpg""><img src=""" & image & ".jpg"" alt=""See Explanation.  Clicking on the picture will download the highest resolution version available.""></a>"
            If day.Day = 1 Then shown = "<iframe width=""960"" height=""540"" src=""https://www.youtube.com/embed/ap" & day.ToString("yyMMdd") & "?rel=0"" frameborder=""0""></iframe>"
            Return Page("APOD: " & day.ToString("yyyy MMMM d", English) & " - " & title,
                        "<center><h1>Astronomy Picture of the Day</h1>" & day.ToString("yyyy MMMM d", English) & "<br>" & shown & "</center>" &
                        "<center><b>" & title & "</b><br><b>Image Credit &amp; Copyright:</b> Stand-in Observatory</center>" &
                        "<p><b>Explanation:</b> The sky as it stood on " & day.ToString("MMMM d, yyyy", English) &
                        ". See also <a href=""ap" & day.AddDays(-1).ToString("yyMMdd") & ".html"">the day before</a>.</p>")
        End If
        If known AndAlso path.StartsWith("image/" & day.ToString("yyMM") & "/") AndAlso path.EndsWith(".jpg") Then
            type = "image/jpeg"
            Return Drawing(day, path.EndsWith("_big.jpg"))
        End If
        Return Missing(status)
    End Function

    Function Drawing(ByVal day As Date, ByVal big As Boolean) As Byte()
        Dim scale As Integer = If(big, 2, 1)
        Using picture As New Bitmap(720 * scale, 480 * scale), canvas As Graphics = Graphics.FromImage(picture), stream As New MemoryStream()
            canvas.Clear(Color.FromArgb(10, 12, 40))
            Dim stars As New Random(day.DayOfYear + day.Year)
            For i As Integer = 1 To 200
                canvas.FillEllipse(Brushes.White, stars.Next(picture.Width), stars.Next(picture.Height), 2 * scale, 2 * scale)
            Next
            Using font As New Font(FontFamily.GenericSansSerif, 28 * scale)
                canvas.DrawString(day.ToString("yyyy-MM-dd") & If(big, " (large)", ""), font, Brushes.Gold, 20 * scale, 20 * scale)
            End Using
            picture.Save(stream, Imaging.ImageFormat.Jpeg)
            Return stream.ToArray()
        End Using
    End Function

    Function Missing(ByRef status As String) As Byte()
        status = "404 Not Found"
        Return Page("404 Not Found", "<h1>Not Found</h1><h2 id=""whatToTry"">What to try</h2><p>There is no page at this address.</p>")
    End Function

    Function Page(ByVal title As String, ByVal body As String) As Byte()
        Return Encoding.UTF8.GetBytes("<html><head><title>" & title & "</title></head><body>" & body & "</body></html>")
    End Function

    '---------- SMTP ----------
    'As a submission server does, it signs in no one before the connection is encrypted.
    Sub ServeMail(ByVal client As TcpClient)
        Using client
            Dim stream As Stream = client.GetStream()
            Dim secure As Boolean = False
            Dim reader As New StreamReader(stream, Encoding.ASCII)
            Dim writer As New StreamWriter(stream, Encoding.ASCII) With {.AutoFlush = True, .NewLine = vbCrLf}
            Dim mail As New StringBuilder()
            writer.WriteLine("220 smtp stand-in ready")
            Dim line As String = reader.ReadLine()
            While line IsNot Nothing
                Dim command As String = line.ToUpperInvariant()
                If command.StartsWith("EHLO") Then
                    writer.WriteLine("250-smtp stand-in" & vbCrLf & If(secure, "250-AUTH LOGIN PLAIN", "250-STARTTLS") & vbCrLf & "250 OK")
                ElseIf command = "STARTTLS" AndAlso Not secure Then
                    writer.WriteLine("220 Ready to start TLS")
                    stream = New SslStream(stream)
                    CType(stream, SslStream).AuthenticateAsServer(New X509Certificate2(certFile, ""))
                    reader = New StreamReader(stream, Encoding.ASCII)
                    writer = New StreamWriter(stream, Encoding.ASCII) With {.AutoFlush = True, .NewLine = vbCrLf}
                    secure = True
                ElseIf command.StartsWith("AUTH") AndAlso Not secure Then
                    writer.WriteLine("530 Must issue a STARTTLS command first")
                ElseIf command = "AUTH LOGIN" Then
                    ' Every user name and password is accepted with 235 here: the password line is
                    ' read and dropped, where a real submission server checks the credentials and
                    ' refuses wrong ones with 535.
                    writer.WriteLine("334 VXNlcm5hbWU6")
                    mail.AppendLine("User: " & Encoding.UTF8.GetString(Convert.FromBase64String(reader.ReadLine())))
                    writer.WriteLine("334 UGFzc3dvcmQ6")
                    reader.ReadLine()
                    writer.WriteLine("235 Authenticated")
                ElseIf command.StartsWith("AUTH PLAIN") Then
                    Dim token As String = Mid(line, 12).Trim()
                    If token = "" Then
                        writer.WriteLine("334 ")
                        token = reader.ReadLine()
                    End If
                    mail.AppendLine("User: " & Encoding.UTF8.GetString(Convert.FromBase64String(token)).Split(ChrW(0))(1))
                    writer.WriteLine("235 Authenticated")
                ElseIf command = "DATA" Then
                    writer.WriteLine("354 End data with <CR><LF>.<CR><LF>")
                    line = reader.ReadLine()
                    ' Lines are kept exactly as sent, so a leading dot that the client doubled
                    ' stays doubled, where a real SMTP server removes it when it undoes
                    ' dot-stuffing.
                    While line IsNot Nothing AndAlso line <> "."
                        mail.AppendLine(line)
                        line = reader.ReadLine()
                    End While
                    mail.AppendLine("----")
                    File.AppendAllText(mailFile, mail.ToString())
                    Console.WriteLine("mail received:" & vbCrLf & mail.ToString())
                    mail.Clear()
                    writer.WriteLine("250 OK")
                ElseIf command = "QUIT" Then
                    writer.WriteLine("221 Bye")
                    Exit While
                Else
                    ' Any other command, known or not, gets 250 OK, where a real SMTP server
                    ' answers an unrecognised command with 500.
                    If command.StartsWith("MAIL FROM") OrElse command.StartsWith("RCPT TO") Then mail.AppendLine(line)
                    writer.WriteLine("250 OK")
                End If
                line = reader.ReadLine()
            End While
        End Using
    End Sub
End Module
