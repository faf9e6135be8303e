''' <summary>Shortening and restoring through the services' stand-in in stubs/, reached as the proxy.</summary>
Public Class ServiceTests
    Implements IDisposable

    ''' <summary>
    ''' The query string, the '&amp;', the '+' and the fragment check that the whole address
    ''' survives encoding, with nothing cut off at a special character.
    ''' </summary>
    Private Const LongUrl As String = "http://shop.example/item?id=7&ref=mail+news#top"
    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test gets a fresh stub with an empty
    ''' table of codes. Because the port is fixed, the tests must run one after another.
    ''' </summary>
    Private ReadOnly stub As New ServiceStub(18787)

    Public Sub New()
        stub.Start()
        ' This proxy setting is process-wide and stays in place after Dispose, so every later
        ' WebRequest also goes to the port.
        WebRequest.DefaultWebProxy = New WebProxy("http://localhost:18787")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        stub.Stop()
    End Sub

    ''' <summary>
    ''' Clearing every box first and then checking one means only that single service is asked to
    ''' shorten.
    ''' </summary>
    Private Shared Sub Shorten(ByVal form As MainForm, ByVal url As String, ByVal service As CheckBox)
        form.UncheckAllButton.PerformClick()
        service.Checked = True
        form.OriginalUrlBox.Text = url
        form.ShortenButton.PerformClick()
    End Sub

    <Fact>
    Public Sub ShortenFillsEachCheckedBoxWithAShortUrlOfTheWholeAddress()
        Using form As MainForm = FormTests.StartForm()
            form.OriginalUrlBox.Text = LongUrl
            ' All six services start checked, so one click sends the URL to each of them.
            form.ShortenButton.PerformClick()
            Dim hosts As New Dictionary(Of TextBox, String) From {{form.tb_google, "goo.gl"}, {form.tb_isgd, "is.gd"},
                {form.tb_tinyurl, "tinyurl.com"}, {form.BaiduUrlBox, "dwz.cn"}, {form.S8UrlBox, "s8.hk"}, {form.XuameUrlBox, "xua.me"}}
            For Each pair As KeyValuePair(Of TextBox, String) In hosts
                Assert.StartsWith("http://" & pair.Value & "/", pair.Key.Text)
                Assert.Equal(LongUrl, stub.Expand(pair.Key.Text))
            Next
            ' The status shows the message for xua.me, which is expected to be the last service to
            ' report.
            Assert.Equal("xua.me 解析完毕", form.tssl_status.Text)
        End Using
    End Sub

    <Fact>
    Public Sub RestoreOfADwzShortUrlBringsBackTheLongOne()
        Using form As MainForm = FormTests.StartForm()
            Shorten(form, LongUrl, form.BaiduCheckBox)
            Dim shortUrl As String = form.BaiduUrlBox.Text
            form.tb_google.Text = "http://goo.gl/old"
            form.OriginalUrlBox.Text = shortUrl
            form.RestoreButton.PerformClick()
            Assert.Equal(LongUrl, form.OriginalUrlBox.Text)
            Assert.Equal(shortUrl, form.BaiduUrlBox.Text)
            ' Restoring clears result boxes that hold older text, but it keeps the dwz.cn short
            ' URL that was just restored.
            Assert.Equal("", form.tb_google.Text)
        End Using
    End Sub

    <Fact>
    Public Sub RestoreOfAnS8ShortUrlBringsBackTheLongOne()
        Using form As MainForm = FormTests.StartForm()
            Shorten(form, LongUrl, form.cb_s8)
            Dim shortUrl As String = form.S8UrlBox.Text
            form.OriginalUrlBox.Text = shortUrl
            form.RestoreButton.PerformClick()
            Assert.Equal(LongUrl, form.OriginalUrlBox.Text)
            Assert.Equal(shortUrl, form.S8UrlBox.Text)
        End Using
    End Sub

    <Fact>
    Public Sub RefusalsShowTheServicesMessage()
        Using form As MainForm = FormTests.StartForm()
            form.OriginalUrlBox.Text = "http://dwz.cn/nosuchcode"
            form.RestoreButton.PerformClick()
            Assert.Equal("短网址不存在", form.OriginalUrlBox.Text)
            Shorten(form, "not an address", form.BaiduCheckBox)
            Assert.Equal("网址格式不正确", form.BaiduUrlBox.Text)
            Shorten(form, "not an address", form.GoogleCheckBox)
            ' An error from goo.gl is shown as its raw JSON, not as a decoded message.
            Assert.Equal("{""error_message"":""Invalid URL""}", form.tb_google.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ServicesThatDoNotAnswerLeaveTheErrorInTheirBoxes()
        Using form As MainForm = FormTests.StartForm()
            ' With the listener closed, each request fails with a WebException. Every box then
            ' holds "err" followed by the exception text.
            stub.Stop()
            form.OriginalUrlBox.Text = LongUrl
            form.ShortenButton.PerformClick()
            Assert.All({form.tb_google, form.tb_isgd, form.tb_tinyurl, form.BaiduUrlBox, form.S8UrlBox, form.XuameUrlBox},
                       Sub(box) Assert.StartsWith("errSystem.Net.WebException", box.Text))
        End Using
    End Sub
End Class
