<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Parallelization is turned off for the whole assembly, so these tests never overlap with
''' ServiceTests, which binds port 18787 and replaces the process-wide WebRequest.DefaultWebProxy.
''' </summary>
Public Class FormTests
    ''' <summary>The form the way the program opens it: My.Application's OnCreateMainForm, then shown.</summary>
    Friend Shared Function StartForm() As MainForm
        ' The application object is created but never run, so no message loop is started. Its
        ' protected OnCreateMainForm builds the form, which is then read back through the base
        ' class's non-public MainForm property.
        Dim app As New App.Settings.My.MyApplication()
        Invoke(app, "OnCreateMainForm")
        Dim form As MainForm = CType(GetType(ApplicationServices.WindowsFormsApplicationBase).GetProperty("MainForm", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(app), MainForm)
        form.Show()
        ' Pumping messages once lets the handlers queued by Show run before any test makes its
        ' assertions.
        Application.DoEvents()
        Return form
    End Function

    ''' <summary>Calls a protected member as the framework does: for a control, the On... method through which a user's action raises its event.</summary>
    Friend Shared Sub Invoke(ByVal target As Object, ByVal method As String, ByVal ParamArray args() As Object)
        ' Lookup is by name only, with the instance and non-public flags, so it also finds
        ' protected members inherited from the control's base classes.
        target.GetType().GetMethod(method, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(target, args)
    End Sub

    Private Shared Function LeftClick() As MouseEventArgs
        ' A single left click at (5, 5) with a wheel delta of zero.
        Return New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)
    End Function

    ''' <summary>
    ''' Polls every 20 ms and pumps messages between polls, so that timers on this thread can fire.
    ''' It returns as soon as the condition holds or the time runs out; callers then assert for
    ''' themselves.
    ''' </summary>
    Private Shared Sub WaitFor(ByVal condition As Func(Of Boolean), ByVal milliseconds As Integer)
        Dim until As Date = Now.AddMilliseconds(milliseconds)
        While Not condition() AndAlso Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
    End Sub

    <Fact>
    Public Sub StartOpensTheWindowWithPictureIconAndServices()
        Using form As MainForm = StartForm()
            Assert.True(form.Visible)
            Assert.NotNull(form.HeaderPictureBox.Image)
            Assert.NotNull(form.Icon)
            ' Only the six service boxes start checked. Any other checked box, such as cb_topmost,
            ' would raise the count above six.
            Assert.Equal(6, form.Controls.OfType(Of CheckBox)().Count(Function(c) c.Checked))
        End Using
    End Sub

    <Fact>
    Public Sub ShortenWithNothingCheckedAsksForAService()
        Using form As MainForm = StartForm()
            form.UncheckAllButton.PerformClick()
            form.ShortenButton.PerformClick()
            Assert.Equal(Color.Red, form.tssl_status.ForeColor)
            ' With no service chosen, Shorten sends no request and shows this red prompt.
            Assert.Equal("请先选择服务商，以压缩网址", form.tssl_status.Text)
        End Using
    End Sub

    <Fact>
    Public Sub RestoreOfAnotherUrlEmptiesTheBoxesAndSaysSo()
        Using form As MainForm = StartForm()
            ' All six result boxes are filled first, so the test can show that a refused restore
            ' empties every one of them.
            For Each box As TextBox In {form.tb_google, form.tb_isgd, form.tb_tinyurl, form.BaiduUrlBox, form.S8UrlBox, form.XuameUrlBox}
                box.Text = "http://old.example/"
            Next
            ' A tinyurl.com address is one that restore refuses. The original box keeps what the
            ' user typed.
            form.OriginalUrlBox.Text = "http://tinyurl.com/abc"
            form.RestoreButton.PerformClick()
            Assert.Equal(Color.Red, form.tssl_status.ForeColor)
            Assert.Equal("对不起，暂未支持此网址还原功能", form.tssl_status.Text)
            Assert.Equal("http://tinyurl.com/abc", form.OriginalUrlBox.Text)
            Assert.All({form.tb_google, form.tb_isgd, form.tb_tinyurl, form.BaiduUrlBox, form.S8UrlBox, form.XuameUrlBox}, Sub(box) Assert.Equal("", box.Text))
        End Using
    End Sub

    <Fact>
    Public Sub ClickOnAFilledBoxCopiesItsText()
        Using form As MainForm = StartForm()
            form.S8UrlBox.Text = "http://s8.hk/1"
            ' Invoking OnMouseClick follows the path of a real click. The test expects the whole
            ' text to be selected, copied to the clipboard, and reported in blue.
            Invoke(form.S8UrlBox, "OnMouseClick", LeftClick())
            Assert.Equal("http://s8.hk/1", form.S8UrlBox.SelectedText)
            Assert.Equal("http://s8.hk/1", Clipboard.GetText())
            Assert.Equal(Color.Blue, form.tssl_status.ForeColor)
            Assert.Equal("网址已复制", form.tssl_status.Text)
        End Using
    End Sub

    <Fact>
    Public Sub CheckAllAndUncheckAll()
        Using form As MainForm = StartForm()
            form.UncheckAllButton.PerformClick()
            ' cb_topmost is left out of both checks because it is not a service box.
            Assert.All(form.Controls.OfType(Of CheckBox)().Where(Function(c) c IsNot form.cb_topmost), Sub(c) Assert.False(c.Checked))
            form.CheckAllButton.PerformClick()
            Assert.All(form.Controls.OfType(Of CheckBox)().Where(Function(c) c IsNot form.cb_topmost), Sub(c) Assert.True(c.Checked))
        End Using
    End Sub

    <Fact>
    Public Sub StatusFadesAfterThreeSeconds()
        Using form As MainForm = StartForm()
            form.UncheckAllButton.PerformClick()
            form.ShortenButton.PerformClick()
            ' The status must still show after 2.5 s and be empty by 4 s, which pins the fade to
            ' the window between those two times.
            WaitFor(Function() form.tssl_status.Text = "", 2500)
            Assert.NotEqual("", form.tssl_status.Text)
            WaitFor(Function() form.tssl_status.Text = "", 1500)
            Assert.Equal("", form.tssl_status.Text)
        End Using
    End Sub

    <Fact>
    Public Sub MinimizeHidesToTheTrayAndATrayClickBringsItBack()
        Using form As MainForm = StartForm()
            form.WindowState = FormWindowState.Minimized
            ' Hiding happens through the form's own reaction to the state change, so the test
            ' waits up to 3 s for it.
            WaitFor(Function() Not form.Visible, 3000)
            Assert.False(form.Visible)
            Assert.False(form.ShowInTaskbar)
            Assert.True(form.TrayIcon.Visible)
            Assert.Same(form.Icon, form.TrayIcon.Icon)
            ' A tray click must undo everything the minimize did: the form is shown again, it
            ' reappears in the taskbar, its state returns to Normal, and the tray icon is hidden.
            Invoke(form.TrayIcon, "OnMouseClick", LeftClick())
            Application.DoEvents()
            Assert.True(form.Visible)
            Assert.True(form.ShowInTaskbar)
            Assert.Equal(FormWindowState.Normal, form.WindowState)
            Assert.False(form.TrayIcon.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub KeepOnTopFollowsItsCheckBox()
        Using form As MainForm = StartForm()
            ' No messages are pumped here, so TopMost has to follow the checkbox synchronously
            ' when its Checked value changes.
            form.cb_topmost.Checked = True
            Assert.True(form.TopMost)
            form.cb_topmost.Checked = False
            Assert.False(form.TopMost)
        End Using
    End Sub
End Class
