Partial Class MainForm
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Me.OriginalUrlLabel = New System.Windows.Forms.Label
        Me.ShortenButton = New System.Windows.Forms.Button
        Me.OriginalUrlBox = New System.Windows.Forms.TextBox
        Me.BaiduUrlBox = New System.Windows.Forms.TextBox
        Me.S8UrlBox = New System.Windows.Forms.TextBox
        Me.RestoreButton = New System.Windows.Forms.Button
        Me.tb_google = New System.Windows.Forms.TextBox
        Me.tb_isgd = New System.Windows.Forms.TextBox
        Me.tb_tinyurl = New System.Windows.Forms.TextBox
        Me.XuameUrlBox = New System.Windows.Forms.TextBox
        Me.tb_xuanme = New System.Windows.Forms.TextBox
        Me.StatusBar = New System.Windows.Forms.StatusStrip
        Me.tssl_status = New System.Windows.Forms.ToolStripStatusLabel
        Me.AuthorLinkLabel = New System.Windows.Forms.ToolStripStatusLabel
        Me.GoogleCheckBox = New System.Windows.Forms.CheckBox
        Me.cb_isgd = New System.Windows.Forms.CheckBox
        Me.TinyUrlCheckBox = New System.Windows.Forms.CheckBox
        Me.BaiduCheckBox = New System.Windows.Forms.CheckBox
        Me.cb_s8 = New System.Windows.Forms.CheckBox
        Me.XuameCheckBox = New System.Windows.Forms.CheckBox
        Me.CheckAllButton = New System.Windows.Forms.Button
        Me.UncheckAllButton = New System.Windows.Forms.Button
        Me.HideStatusTimer = New System.Windows.Forms.Timer(Me.components)
        Me.HeaderPictureBox = New System.Windows.Forms.PictureBox
        Me.TrayIcon = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.cb_topmost = New System.Windows.Forms.CheckBox
        Me.StatusBar.SuspendLayout()
        CType(Me.HeaderPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'OriginalUrlLabel
        '
        Me.OriginalUrlLabel.AutoSize = True
        Me.OriginalUrlLabel.Location = New System.Drawing.Point(9, 86)
        Me.OriginalUrlLabel.Name = "lb_1"
        Me.OriginalUrlLabel.Size = New System.Drawing.Size(56, 17)
        Me.OriginalUrlLabel.TabIndex = 0
        Me.OriginalUrlLabel.Text = "原始地址"
        '
        'ShortenButton
        '
        Me.ShortenButton.Location = New System.Drawing.Point(451, 88)
        Me.ShortenButton.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ShortenButton.Name = "btn_tiny"
        Me.ShortenButton.Size = New System.Drawing.Size(90, 30)
        Me.ShortenButton.TabIndex = 1
        Me.ShortenButton.Text = "变短!"
        Me.ShortenButton.UseVisualStyleBackColor = True
        '
        'OriginalUrlBox
        '
        Me.OriginalUrlBox.Location = New System.Drawing.Point(71, 86)
        Me.OriginalUrlBox.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.OriginalUrlBox.Multiline = True
        Me.OriginalUrlBox.Name = "tb_original"
        Me.OriginalUrlBox.Size = New System.Drawing.Size(365, 69)
        Me.OriginalUrlBox.TabIndex = 2
        '
        'BaiduUrlBox
        '
        Me.BaiduUrlBox.Location = New System.Drawing.Point(301, 163)
        Me.BaiduUrlBox.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.BaiduUrlBox.Name = "tb_baidu"
        Me.BaiduUrlBox.ReadOnly = True
        Me.BaiduUrlBox.Size = New System.Drawing.Size(135, 23)
        Me.BaiduUrlBox.TabIndex = 3
        '
        'S8UrlBox
        '
        Me.S8UrlBox.Location = New System.Drawing.Point(301, 194)
        Me.S8UrlBox.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.S8UrlBox.Name = "tb_s8"
        Me.S8UrlBox.ReadOnly = True
        Me.S8UrlBox.Size = New System.Drawing.Size(135, 23)
        Me.S8UrlBox.TabIndex = 5
        '
        'RestoreButton
        '
        Me.RestoreButton.Location = New System.Drawing.Point(451, 123)
        Me.RestoreButton.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.RestoreButton.Name = "btn_reduction"
        Me.RestoreButton.Size = New System.Drawing.Size(90, 30)
        Me.RestoreButton.TabIndex = 6
        Me.RestoreButton.Text = "还原!"
        Me.RestoreButton.UseVisualStyleBackColor = True
        '
        'tb_google
        '
        Me.tb_google.Location = New System.Drawing.Point(83, 163)
        Me.tb_google.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.tb_google.Name = "tb_google"
        Me.tb_google.ReadOnly = True
        Me.tb_google.Size = New System.Drawing.Size(135, 23)
        Me.tb_google.TabIndex = 7
        '
        'tb_isgd
        '
        Me.tb_isgd.Location = New System.Drawing.Point(83, 194)
        Me.tb_isgd.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.tb_isgd.Name = "tb_isgd"
        Me.tb_isgd.ReadOnly = True
        Me.tb_isgd.Size = New System.Drawing.Size(135, 23)
        Me.tb_isgd.TabIndex = 8
        '
        'tb_tinyurl
        '
        Me.tb_tinyurl.Location = New System.Drawing.Point(83, 225)
        Me.tb_tinyurl.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.tb_tinyurl.Name = "tb_tinyurl"
        Me.tb_tinyurl.ReadOnly = True
        Me.tb_tinyurl.Size = New System.Drawing.Size(135, 23)
        Me.tb_tinyurl.TabIndex = 9
        '
        'XuameUrlBox
        '
        Me.XuameUrlBox.Location = New System.Drawing.Point(301, 225)
        Me.XuameUrlBox.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.XuameUrlBox.Name = "tb_xuame"
        Me.XuameUrlBox.ReadOnly = True
        Me.XuameUrlBox.Size = New System.Drawing.Size(135, 23)
        Me.XuameUrlBox.TabIndex = 13
        '
        'tb_xuanme
        '
        Me.tb_xuanme.Location = New System.Drawing.Point(289, 241)
        Me.tb_xuanme.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.tb_xuanme.Name = "tb_xuanme"
        Me.tb_xuanme.Size = New System.Drawing.Size(150, 21)
        Me.tb_xuanme.TabIndex = 13
        '
        'StatusBar
        '
        Me.StatusBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssl_status, Me.AuthorLinkLabel})
        Me.StatusBar.Location = New System.Drawing.Point(0, 292)
        Me.StatusBar.Name = "StatusStrip1"
        Me.StatusBar.Size = New System.Drawing.Size(552, 22)
        Me.StatusBar.SizingGrip = False
        Me.StatusBar.TabIndex = 14
        Me.StatusBar.Text = "StatusStrip1"
        '
        'tssl_status
        '
        Me.tssl_status.Name = "tssl_status"
        Me.tssl_status.Size = New System.Drawing.Size(0, 17)
        '
        'AuthorLinkLabel
        '
        Me.AuthorLinkLabel.IsLink = True
        Me.AuthorLinkLabel.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.AuthorLinkLabel.Name = "ToolStripStatusLabel1"
        Me.AuthorLinkLabel.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.AuthorLinkLabel.Size = New System.Drawing.Size(537, 17)
        Me.AuthorLinkLabel.Spring = True
        Me.AuthorLinkLabel.Text = "http://blog.example/author"
        Me.AuthorLinkLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GoogleCheckBox
        '
        Me.GoogleCheckBox.AutoSize = True
        Me.GoogleCheckBox.Checked = True
        Me.GoogleCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.GoogleCheckBox.Location = New System.Drawing.Point(12, 165)
        Me.GoogleCheckBox.Name = "cb_google"
        Me.GoogleCheckBox.Size = New System.Drawing.Size(65, 21)
        Me.GoogleCheckBox.TabIndex = 15
        Me.GoogleCheckBox.Text = "goo.gl"
        Me.GoogleCheckBox.UseVisualStyleBackColor = True
        '
        'cb_isgd
        '
        Me.cb_isgd.AutoSize = True
        Me.cb_isgd.Checked = True
        Me.cb_isgd.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_isgd.Location = New System.Drawing.Point(12, 197)
        Me.cb_isgd.Name = "cb_isgd"
        Me.cb_isgd.Size = New System.Drawing.Size(55, 21)
        Me.cb_isgd.TabIndex = 16
        Me.cb_isgd.Text = "is.gd"
        Me.cb_isgd.UseVisualStyleBackColor = True
        '
        'TinyUrlCheckBox
        '
        Me.TinyUrlCheckBox.AutoSize = True
        Me.TinyUrlCheckBox.Checked = True
        Me.TinyUrlCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.TinyUrlCheckBox.Location = New System.Drawing.Point(12, 227)
        Me.TinyUrlCheckBox.Name = "cb_tinyurl"
        Me.TinyUrlCheckBox.Size = New System.Drawing.Size(62, 21)
        Me.TinyUrlCheckBox.TabIndex = 17
        Me.TinyUrlCheckBox.Text = "tinyurl"
        Me.TinyUrlCheckBox.UseVisualStyleBackColor = True
        '
        'BaiduCheckBox
        '
        Me.BaiduCheckBox.AutoSize = True
        Me.BaiduCheckBox.Checked = True
        Me.BaiduCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.BaiduCheckBox.Location = New System.Drawing.Point(231, 165)
        Me.BaiduCheckBox.Name = "cb_dwz"
        Me.BaiduCheckBox.Size = New System.Drawing.Size(51, 21)
        Me.BaiduCheckBox.TabIndex = 18
        Me.BaiduCheckBox.Text = "百度"
        Me.BaiduCheckBox.UseVisualStyleBackColor = True
        '
        'cb_s8
        '
        Me.cb_s8.AutoSize = True
        Me.cb_s8.Checked = True
        Me.cb_s8.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_s8.Location = New System.Drawing.Point(231, 196)
        Me.cb_s8.Name = "cb_s8"
        Me.cb_s8.Size = New System.Drawing.Size(57, 21)
        Me.cb_s8.TabIndex = 19
        Me.cb_s8.Text = "s8.hk"
        Me.cb_s8.UseVisualStyleBackColor = True
        '
        'XuameCheckBox
        '
        Me.XuameCheckBox.AutoSize = True
        Me.XuameCheckBox.Checked = True
        Me.XuameCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.XuameCheckBox.Location = New System.Drawing.Point(231, 227)
        Me.XuameCheckBox.Name = "cb_xuame"
        Me.XuameCheckBox.Size = New System.Drawing.Size(68, 21)
        Me.XuameCheckBox.TabIndex = 20
        Me.XuameCheckBox.Text = "xua.me"
        Me.XuameCheckBox.UseVisualStyleBackColor = True
        '
        'CheckAllButton
        '
        Me.CheckAllButton.Location = New System.Drawing.Point(73, 255)
        Me.CheckAllButton.Name = "btn_CheckAll"
        Me.CheckAllButton.Size = New System.Drawing.Size(70, 23)
        Me.CheckAllButton.TabIndex = 21
        Me.CheckAllButton.Text = "全部选中"
        Me.CheckAllButton.UseVisualStyleBackColor = True
        '
        'UncheckAllButton
        '
        Me.UncheckAllButton.Location = New System.Drawing.Point(148, 255)
        Me.UncheckAllButton.Name = "btn_UnCheckAll"
        Me.UncheckAllButton.Size = New System.Drawing.Size(70, 23)
        Me.UncheckAllButton.TabIndex = 22
        Me.UncheckAllButton.Text = "全部取消"
        Me.UncheckAllButton.UseVisualStyleBackColor = True
        '
        'HideStatusTimer
        '
        '
        'HeaderPictureBox
        '
        Me.HeaderPictureBox.Dock = System.Windows.Forms.DockStyle.Top
        Me.HeaderPictureBox.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.HeaderPictureBox.Location = New System.Drawing.Point(0, 0)
        Me.HeaderPictureBox.Name = "PictureBox1"
        Me.HeaderPictureBox.Size = New System.Drawing.Size(552, 72)
        Me.HeaderPictureBox.TabIndex = 23
        Me.HeaderPictureBox.TabStop = False
        '
        'TrayIcon
        '
        Me.TrayIcon.Text = "NotifyIcon1"
        '
        'cb_topmost
        '
        Me.cb_topmost.AutoSize = True
        Me.cb_topmost.Location = New System.Drawing.Point(231, 257)
        Me.cb_topmost.Name = "cb_topmost"
        Me.cb_topmost.Size = New System.Drawing.Size(75, 21)
        Me.cb_topmost.TabIndex = 24
        Me.cb_topmost.Text = "前端显示"
        Me.cb_topmost.UseVisualStyleBackColor = True
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(552, 314)
        Me.Controls.Add(Me.cb_topmost)
        Me.Controls.Add(Me.HeaderPictureBox)
        Me.Controls.Add(Me.UncheckAllButton)
        Me.Controls.Add(Me.CheckAllButton)
        Me.Controls.Add(Me.XuameCheckBox)
        Me.Controls.Add(Me.cb_s8)
        Me.Controls.Add(Me.BaiduCheckBox)
        Me.Controls.Add(Me.TinyUrlCheckBox)
        Me.Controls.Add(Me.cb_isgd)
        Me.Controls.Add(Me.GoogleCheckBox)
        Me.Controls.Add(Me.StatusBar)
        Me.Controls.Add(Me.XuameUrlBox)
        Me.Controls.Add(Me.tb_isgd)
        Me.Controls.Add(Me.BaiduUrlBox)
        Me.Controls.Add(Me.tb_tinyurl)
        Me.Controls.Add(Me.tb_google)
        Me.Controls.Add(Me.RestoreButton)
        Me.Controls.Add(Me.S8UrlBox)
        Me.Controls.Add(Me.OriginalUrlBox)
        Me.Controls.Add(Me.ShortenButton)
        Me.Controls.Add(Me.OriginalUrlLabel)
        Me.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximumSize = New System.Drawing.Size(568, 352)
        Me.MinimumSize = New System.Drawing.Size(568, 352)
        Me.Name = "TinysForm"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "TinysURL"
        Me.StatusBar.ResumeLayout(False)
        Me.StatusBar.PerformLayout()
        CType(Me.HeaderPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents OriginalUrlLabel As System.Windows.Forms.Label
    Friend WithEvents ShortenButton As System.Windows.Forms.Button
    Friend WithEvents OriginalUrlBox As System.Windows.Forms.TextBox
    Friend WithEvents BaiduUrlBox As System.Windows.Forms.TextBox
    Friend WithEvents S8UrlBox As System.Windows.Forms.TextBox
    Friend WithEvents RestoreButton As System.Windows.Forms.Button
    Friend WithEvents tb_google As System.Windows.Forms.TextBox
    Friend WithEvents tb_isgd As System.Windows.Forms.TextBox
    Friend WithEvents tb_tinyurl As System.Windows.Forms.TextBox
    Friend WithEvents XuameUrlBox As System.Windows.Forms.TextBox
    Friend WithEvents tb_xuanme As System.Windows.Forms.TextBox
    Friend WithEvents StatusBar As System.Windows.Forms.StatusStrip
    Friend WithEvents GoogleCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents cb_isgd As System.Windows.Forms.CheckBox
    Friend WithEvents TinyUrlCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents BaiduCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents cb_s8 As System.Windows.Forms.CheckBox
    Friend WithEvents XuameCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents tssl_status As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents CheckAllButton As System.Windows.Forms.Button
    Friend WithEvents UncheckAllButton As System.Windows.Forms.Button
    Friend WithEvents HideStatusTimer As System.Windows.Forms.Timer
    Friend WithEvents HeaderPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents AuthorLinkLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents TrayIcon As System.Windows.Forms.NotifyIcon
    Friend WithEvents cb_topmost As System.Windows.Forms.CheckBox

End Class
