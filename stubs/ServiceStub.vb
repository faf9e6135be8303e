' Stand-in for the six web services that UrlShortener calls (goo.gl, is.gd, tinyurl.com, dwz.cn,
' s8.hk and xua.me), which this machine can't reach. It is an HTTP proxy in their place: the
' program, started with http_proxy pointing here, sends its requests with the services' full
' URLs and Host headers. Each shortening keeps the long URL under a new code on that service's
' host, each expansion looks the code up, and every answer has the form UrlShortener reads.
Public Class ServiceStub
    Private ReadOnly listener As New HttpListener()
    Private ReadOnly longUrls As New Dictionary(Of String, String)

    Public Sub New(ByVal port As Integer)
        listener.Prefixes.Add("http://+:" & port & "/")
    End Sub

    Public Shared Sub Main(ByVal args() As String)
        Dim port As Integer = If(args.Length > 0, CInt(args(0)), 8787)
        Dim stub As New ServiceStub(port)
        stub.Start()
        Console.WriteLine("Services stand-in listening on port " & port)
        Thread.Sleep(Timeout.Infinite)
    End Sub

    Public Sub Start()
        listener.Start()
        Dim worker As New Thread(AddressOf Serve)
        worker.IsBackground = True
        worker.Start()
    End Sub

    Public Sub [Stop]()
        listener.Close()
    End Sub

    ''' <summary>The long URL kept under a short URL, or Nothing for a code it never gave.</summary>
    Public Function Expand(ByVal shortUrl As String) As String
        Dim longUrl As String = Nothing
        SyncLock longUrls
            longUrls.TryGetValue(shortUrl.Trim(), longUrl)
        End SyncLock
        Return longUrl
    End Function

    Private Function Shorten(ByVal host As String, ByVal longUrl As String) As String
        SyncLock longUrls
            Dim shortUrl As String = "http://" & host & "/" & (longUrls.Count + 1).ToString("x")
            longUrls.Add(shortUrl, longUrl)
            Return shortUrl
        End SyncLock
    End Function

    Private Sub Serve()
        While listener.IsListening
            Dim context As HttpListenerContext
            Try
                context = listener.GetContext()
            Catch ex As Exception
                Return
            End Try
            Dim body() As Byte = Encoding.UTF8.GetBytes(Answer(context.Request, context.Response))
            context.Response.ContentType = "text/html; charset=utf-8"
            context.Response.OutputStream.Write(body, 0, body.Length)
            context.Response.Close()
        End While
    End Sub

    Private Function Answer(ByVal request As HttpListenerRequest, ByVal response As HttpListenerResponse) As String
        Dim host As String = request.Url.Host
        Dim fields As NameValueCollection = request.QueryString
        If request.HttpMethod = "POST" Then
            Using reader As New StreamReader(request.InputStream, Encoding.UTF8)
                fields = HttpUtility.ParseQueryString(reader.ReadToEnd())
            End Using
        End If
        Select Case host & request.Url.AbsolutePath
            Case "goo.gl/api/shorten"
                If Not Uri.IsWellFormedUriString(fields("url"), UriKind.Absolute) Then Return "{""error_message"":""Invalid URL""}"
                Return "{""kind"":""urlshortener#url"",""short_url"":""" & Shorten(host, fields("url")) & """}"
            Case "is.gd/create.php"
                Return "<p><b>Your shortened URL is:</b></p><p><input type=""text"" size=""30"" readonly=""1"" value=""" &
                    Shorten(host, fields("url")) & """ onselect=""this.select()""></p>"
            Case "tinyurl.com/api-create.php"
                Return Shorten(host, fields("url"))
            Case "xua.me/index.php"
                Return "<TEXTAREA name=""url"" rows=""1"" cols=""30"" readonly=""readonly"">" & Shorten(host, fields("url")) & "</TEXTAREA>"
            Case "dwz.cn/create.php"
                If Not Uri.IsWellFormedUriString(fields("url"), UriKind.Absolute) Then Return DwzError("网址格式不正确")
                Return "{""status"":0,""tinyurl"":""" & Shorten(host, fields("url")) & """}"
            Case "dwz.cn/query.php"
                Dim longUrl As String = Expand(fields("tinyurl"))
                If longUrl Is Nothing Then Return DwzError("短网址不存在")
                Return "{""status"":0,""longurl"":""" & longUrl.Replace("\", "\\").Replace("""", "\""") & """}"
            Case "s8.hk/api/s"
                Return Shorten(host, fields("u"))
            Case "s8.hk/api/e"
                Dim longUrl As String = Expand(fields("u"))
                If longUrl IsNot Nothing Then Return longUrl
        End Select
        response.StatusCode = 404
        Return "Not Found"
    End Function

    ''' <summary>dwz.cn's error answer: a status other than 0 and the message in \u escapes.</summary>
    Private Function DwzError(ByVal message As String) As String
        Dim escaped As New StringBuilder()
        For Each c As Char In message
            escaped.Append("\u" & AscW(c).ToString("x4"))
        Next
        Return "{""status"":-1,""err_msg"":""" & escaped.ToString() & """}"
    End Function
End Class
