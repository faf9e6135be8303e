Imports System
Imports System.Threading
Imports System.Net
Imports System.Text
Imports System.Convert
Imports System.IO

Public Class UrlShortener
    Public Function ShortenWithGooGl(ByVal FULLURL As String) As String
        Dim json As String = Posting("http://goo.gl/api/shorten", "url=" & Uri.EscapeDataString(FULLURL))
        If Left(json, 3) = "err" Then
            Return json
        End If

        Return GetJsonValue(json, "short_url")
    End Function

    Public Function ShortenWithDwz(ByVal FULLURL As String) As String
        Dim json As String = Posting("http://dwz.cn/create.php", "url=" & Uri.EscapeDataString(FULLURL))
        If Left(json, 3) = "err" Then
            Return json
        End If
        If 0 = CInt(GetJsonValue(json, "status")) Then
            Return GetJsonValue(json, "tinyurl")
        Else
            Return DecodeUnicodeEscapes(GetJsonValue(json, "err_msg"))
        End If

    End Function
    Public Function ExpandDwzUrl(ByVal TINYURL As String) As String
        Dim json As String = Posting("http://dwz.cn/query.php", "tinyurl=" & TINYURL)
        If Left(json, 3) = "err" Then
            Return json
        End If
        If 0 = CInt(GetJsonValue(json, "status")) Then
            Return GetJsonValue(json, "longurl")
        Else
            Return DecodeUnicodeEscapes(GetJsonValue(json, "err_msg"))
        End If
    End Function


    Public Function ShortenWithS8Hk(ByVal FULLURL As String) As String
        Return HttpGet("http://s8.hk/api/s?u=" & Uri.EscapeDataString(FULLURL))
    End Function
    Public Function ExpandWithS8Hk(ByVal TINYURL As String) As String
        Return HttpGet("http://s8.hk/api/e?u=" & TINYURL)
    End Function

    Public Function ShortenWithIsGd(ByVal FULLURL As String) As String
        Dim html As String = Posting("http://is.gd/create.php", "url=" & Uri.EscapeDataString(FULLURL))
        ' Fixed offsets from the marker text tie this to the exact is.gd page markup. Without the
        ' marker (an "err" text from Posting, or another page) the answer is returned as it is.
        If html.IndexOf("Your shortened URL is:") < 0 Then
            Return html
        End If
        html = html.Remove(0, html.IndexOf("Your shortened URL is:") + 82)
        html = html.Remove(html.IndexOf("onselect") - 2)
        Return html
    End Function

    Public Function ShortenWithTinyUrl(ByVal FULLURL As String) As String
        Return HttpGet("http://tinyurl.com/api-create.php?url=" & Uri.EscapeDataString(FULLURL))
    End Function

    Public Function ShortenWithXua(ByVal FULLURL As String) As String
        Dim html As String = HttpGet("http://xua.me/index.php?url=" & Uri.EscapeDataString(FULLURL))
        ' The +60 offset depends on the exact xua.me markup after the TEXTAREA tag. Without the
        ' tag (an "err" text from HttpGet, or another page) the answer is returned as it is.
        If html.IndexOf("<TEXTAREA") < 0 Then
            Return html
        End If
        html = html.Remove(0, html.IndexOf("<TEXTAREA") + 60)
        html = html.Remove(html.IndexOf("</"))
        Return html
    End Function


    Private Function Posting(ByVal POSTURL As String, ByVal PostData As String) As String '使用UTF-8编码

        Try
            Dim httpreq As HttpWebRequest
            Dim httpresp As HttpWebResponse
            Dim httpstream As Stream
            Dim encode As Encoding = Encoding.UTF8
            Dim html As String
            httpreq = WebRequest.Create(POSTURL)
            httpreq.KeepAlive = True
            ' 30000 ms is a 30-second timeout.
            httpreq.Timeout = 30000
            httpreq.Method = "POST"
            httpreq.ContentType = "application/x-www-form-urlencoded"
            Dim postBytes() As Byte = encode.GetBytes(PostData)
            httpreq.ContentLength = postBytes.Length
            Application.DoEvents()
            Dim postStream As Stream = httpreq.GetRequestStream()
            Application.DoEvents()
            postStream.Write(postBytes, 0, postBytes.Length)
            postStream.Close()
            httpresp = httpreq.GetResponse()
            httpstream = httpresp.GetResponseStream()


            Dim reader As StreamReader = New StreamReader(httpstream, encode)
            html = reader.ReadToEnd()
            reader.Close()
            httpstream.Close()
            httpresp.Close()
            httpreq.Abort()
            Return html
        Catch ex As Exception
            ' The "err" prefix is what callers test with Left(json, 3).
            Return "err" & ex.ToString
        End Try
    End Function

    Private Function HttpGet(ByVal GETURL As String) As String ' HttpGet(URL+Data地址)
        Dim html As String
        Try
            Dim httpreq As HttpWebRequest
            Dim httpresp As HttpWebResponse
            Dim httpstream As Stream
            Dim encode As Encoding = Encoding.UTF8
            httpreq = WebRequest.Create(GETURL)
            httpreq.KeepAlive = True
            httpreq.Timeout = 30000
            httpreq.Method = "GET"
            httpreq.ContentType = "application/x-www-form-urlencoded"
            httpresp = httpreq.GetResponse()
            httpstream = httpresp.GetResponseStream()
            Dim reader As StreamReader = New StreamReader(httpstream, encode)
            html = reader.ReadToEnd()
            reader.Close()
            httpstream.Close()
            httpresp.Close()
        Catch ex As Exception
            ' The same "err" prefix as Posting's, so a failure is told from a service's answer.
            html = "err" & ex.ToString
        End Try
        Return html
    End Function

    Private Function GetJsonValue(ByVal json As String, ByVal KEYVALUE As String) As String '格式化JSON里面的需要的KEY的值
        Dim tmptext As String
        tmptext = json.Replace("\", "")
        tmptext = tmptext.Replace(Chr(34), "")
        ' A reply without the key (e.g. a service's error reply) is returned as it is.
        If tmptext.IndexOf(KEYVALUE) < 0 Then
            Return json
        End If
        tmptext = tmptext.Remove(0, tmptext.IndexOf(KEYVALUE) + KEYVALUE.Length + 1)
        Try
            ' If there is no comma, IndexOf gives -1 and Remove throws; the empty Catch keeps the
            ' text as it is.
            tmptext = tmptext.Remove(tmptext.IndexOf(","))
        Catch ex As Exception

        End Try
        Try
            tmptext = tmptext.Remove(tmptext.IndexOf("}"))
        Catch ex As Exception

        End Try
        Return tmptext
    End Function

    Private Function DecodeUnicodeEscapes(ByVal TEXT As String) As String 'JSON字符编码解码
        Dim TextCode As String
        Dim i As Int64
        ' GetJsonValue has already removed the backslashes, so the input looks like
        ' u0041u0042. The four hex digits after each "u" are read as one character, giving "AB",
        ' and what follows them in the piece is kept as it is. The empty piece before the first
        ' "u" is skipped.
        Dim pieces() As String = Split(TEXT, "u")
        TextCode = Nothing
        For i = 0 To UBound(pieces)
            If Len(pieces(i)) <> 0 Then
                TextCode = TextCode & ChrW(Val("&H" & Left(pieces(i), 4))) & Mid(pieces(i), 5)
            End If
        Next
        DecodeUnicodeEscapes = StrConv(TextCode, vbNarrow)
    End Function

End Class
