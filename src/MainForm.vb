Imports System.Drawing.Drawing2D
Public Class MainForm

    Private shortener As UrlShortener = New UrlShortener() '使用短网址压缩服务类

    ''' <summary>
    ''' (新增)窗体初始化
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        Me.InitializeComponent()
    End Sub

    ''' <summary>
    ''' (新增)开始变短
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ShortenButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShortenButton.Click
        '开始变短
        tssl_status.ForeColor = Color.Blue
        ' Each checked service overwrites this label, so only the last one's message stays
        ' visible. An empty label at the end means no box was checked.
        tssl_status.Text = ""
        ' The services are called one after another on the UI thread, so the form stays
        ' unresponsive until every checked call has returned.
        If GoogleCheckBox.Checked Then
            tb_google.Text = shortener.ShortenWithGooGl(OriginalUrlBox.Text)
            tssl_status.Text = "goo.gl 解析完毕"
        End If
        If cb_isgd.Checked Then
            tb_isgd.Text = shortener.ShortenWithIsGd(OriginalUrlBox.Text)
            tssl_status.Text = "is.gd 解析完毕"
        End If
        If TinyUrlCheckBox.Checked Then
            tb_tinyurl.Text = shortener.ShortenWithTinyUrl(OriginalUrlBox.Text)
            tssl_status.Text = "tinyurl.com 解析完毕"
        End If
        If BaiduCheckBox.Checked Then
            BaiduUrlBox.Text = shortener.ShortenWithDwz(OriginalUrlBox.Text)
            tssl_status.Text = "dwz.cn 解析完毕"
        End If
        If cb_s8.Checked Then
            S8UrlBox.Text = shortener.ShortenWithS8Hk(OriginalUrlBox.Text)
            tssl_status.Text = "s8.hk 解析完毕"
        End If
        If XuameCheckBox.Checked Then
            XuameUrlBox.Text = shortener.ShortenWithXua(OriginalUrlBox.Text)
            tssl_status.Text = "xua.me 解析完毕"
        End If
        ' This relies on the clear above: the text can only still be empty if none of the six
        ' branches ran.
        If tssl_status.Text = "" Then  '如果都没有勾选任何选项，提示用户。
            tssl_status.ForeColor = Color.Red
            tssl_status.Text = "请先选择服务商，以压缩网址"
        End If
    End Sub

    ''' <summary>
    ''' (新增)还原
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub RestoreButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RestoreButton.Click
        '如果是还原，则后面的地址用来当做状态变量
        Dim shortUrl As String = OriginalUrlBox.Text
        ' All result boxes are cleared so results from an earlier shortening don't sit beside the
        ' restored address.
        tb_google.Text = ""
        BaiduUrlBox.Text = ""
        S8UrlBox.Text = ""
        tb_isgd.Text = ""
        tb_tinyurl.Text = ""
        XuameUrlBox.Text = ""
        '几个已开放还原的地址
        If (shortUrl.IndexOf("dwz.cn") >= 0) Then
            ' shortUrl keeps the short link from before OriginalUrlBox is overwritten, so it can be
            ' moved into its own result box below.
            OriginalUrlBox.Text = shortener.ExpandDwzUrl(OriginalUrlBox.Text)
            BaiduUrlBox.Text = shortUrl
        ElseIf (shortUrl.IndexOf("s8.hk") >= 0) Then
            OriginalUrlBox.Text = shortener.ExpandWithS8Hk(OriginalUrlBox.Text)
            S8UrlBox.Text = shortUrl
        Else
            tssl_status.ForeColor = Color.Red
            tssl_status.Text = "对不起，暂未支持此网址还原功能"
        End If

    End Sub

    ''' <summary>
    ''' (新增)设置托盘图标
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub MainForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' A tray icon without an Icon is not displayed, so it borrows the form's icon before it is
        ' ever shown.
        TrayIcon.Icon = Me.Icon
    End Sub

    ''' <summary>
    ''' (新增)画图
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub MainForm_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles Me.Paint
        Dim G As Graphics = e.Graphics
        G.SmoothingMode = SmoothingMode.HighQuality
        ' The bracket is placed by hand just right of BaiduUrlBox and S8UrlBox, whose right edge
        ' is 301 + 135 = 436. The 174 and 205 are the vertical middles of those rows (163 + 23 / 2
        ' and 194 + 23 / 2). If the boxes move, these numbers must move with them.
        G.DrawLine(Pens.Black, 444, 174, 452, 174)
        G.DrawLine(Pens.Black, 452, 174, 452, 205)
        G.DrawLine(Pens.Black, 452, 205, 444, 205)
        ' The label marks dwz.cn and s8.hk as the two services the restore button can expand.
        G.DrawString("可反查", Me.Font, Brushes.Black, 455, 179)
    End Sub

    ''' <summary>
    ''' (新增)使用鼠标左键，在 goo.gl 地址上单击，复制到剪贴板
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub tb_google_MouseClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tb_google.MouseClick
        If tb_google.Text <> "" Then
            tb_google.SelectAll()
            Call CopyToClipboard(tb_google.Text)
        End If
    End Sub

    ''' <summary>
    ''' (新增)使用鼠标左键，在百度地址上单击，复制到剪贴板
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BaiduUrlBox_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BaiduUrlBox.MouseClick
        If BaiduUrlBox.Text <> "" Then
            BaiduUrlBox.SelectAll()
            Call CopyToClipboard(BaiduUrlBox.Text)
        End If
    End Sub

    ''' <summary>
    ''' (新增)使用鼠标左键，在 is.gd 地址上单击，复制到剪贴板
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub tb_isgd_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tb_isgd.MouseClick
        If tb_isgd.Text <> "" Then
            tb_isgd.SelectAll()
            Call CopyToClipboard(tb_isgd.Text)
        End If
    End Sub

    ''' <summary>
    ''' (新增)使用鼠标左键，在 s8.hk 地址上单击，复制到剪贴板
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub S8UrlBox_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles S8UrlBox.MouseClick
        If S8UrlBox.Text <> "" Then
            S8UrlBox.SelectAll()
            Call CopyToClipboard(S8UrlBox.Text)
        End If
    End Sub

    ''' <summary>
    ''' (新增)使用鼠标左键，在 tiny 地址上单击，复制到剪贴板
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub tb_tinyurl_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tb_tinyurl.MouseClick
        If tb_tinyurl.Text <> "" Then
            tb_tinyurl.SelectAll()
            Call CopyToClipboard(tb_tinyurl.Text)
        End If
    End Sub

    ''' <summary>
    ''' (新增)使用鼠标左键，在 xuame 地址上单击，复制到剪贴板
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub XuameUrlBox_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles XuameUrlBox.MouseClick
        If XuameUrlBox.Text <> "" Then
            XuameUrlBox.SelectAll()
            Call CopyToClipboard(XuameUrlBox.Text)
        End If
    End Sub


    ''' <summary>
    ''' (新增)将 s字符串 复制到系统剪贴板
    ''' </summary>
    ''' <param name="s"></param>
    ''' <remarks></remarks>
    Private Sub CopyToClipboard(ByVal s As String)
        Try
            ' The clipboard can be held open by another process, and these calls then throw. That
            ' is why failure is only reported in the status bar.
            My.Computer.Clipboard.Clear()
            ' Callers pass only non-empty text, because SetText rejects an empty string.
            My.Computer.Clipboard.SetText(s)
            tssl_status.ForeColor = Color.Blue
            tssl_status.Text = "网址已复制"
        Catch ex As Exception
            tssl_status.ForeColor = Color.Red
            tssl_status.Text = "复制网址到剪贴板失败"
        End Try
    End Sub

    ''' <summary>
    ''' (新增)全部选中
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub CheckAllButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckAllButton.Click
        BaiduCheckBox.Checked = True
        GoogleCheckBox.Checked = True
        cb_isgd.Checked = True
        cb_s8.Checked = True
        TinyUrlCheckBox.Checked = True
        XuameCheckBox.Checked = True
    End Sub

    ''' <summary>
    ''' (新增)全部取消
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub UncheckAllButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UncheckAllButton.Click
        BaiduCheckBox.Checked = False
        GoogleCheckBox.Checked = False
        cb_isgd.Checked = False
        cb_s8.Checked = False
        TinyUrlCheckBox.Checked = False
        XuameCheckBox.Checked = False
    End Sub

    ''' <summary>
    ''' (新增)状态栏信息定时消失
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub tssl_status_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tssl_status.TextChanged
        ' This also runs when the timer itself clears the label, which re-enables the timer.
        HideStatusTimer.Interval = 3000
        HideStatusTimer.Enabled = True
    End Sub

    ''' <summary>
    ''' (新增)状态栏信息定时消失
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub HideStatusTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HideStatusTimer.Tick
        tssl_status.Text = ""
        ' This must come after the clear above: clearing the text re-enables the timer through
        ' TextChanged, and this line turns it back off.
        HideStatusTimer.Enabled = False
    End Sub

    ''' <summary>
    ''' (新增)状态栏超链接
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub AuthorLinkLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AuthorLinkLabel.Click
        System.Diagnostics.Process.Start("http://blog.example/author")
    End Sub

    ''' <summary>
    ''' (新增)最小化隐藏
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub MainForm_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' On minimize the window leaves the taskbar, and the tray icon becomes the only way back.
        If Me.WindowState = FormWindowState.Minimized Then
            Me.Visible = False
            Me.ShowInTaskbar = False
            TrayIcon.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' (新增)托盘点击
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub TrayIcon_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TrayIcon.MouseClick
        Me.Visible = True
        Me.ShowInTaskbar = True
        ' Setting Normal raises Resize again, but the minimized check there no longer matches, so
        ' the form stays visible.
        Me.WindowState = FormWindowState.Normal
        TrayIcon.Visible = False
    End Sub

    ''' <summary>
    ''' (新增) 前端显示窗口Checkbox
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cb_topmost_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cb_topmost.CheckedChanged
        If cb_topmost.Checked = True Then
            Me.TopMost = True
        Else
            Me.TopMost = False
        End If
    End Sub
End Class
