''' <summary>The start and the shell: 登录 against the database and the local fallback, Form1's tabs, language.</summary>
Public Class ShellTests
    ''' <summary>
    ''' ZiDuan looks up the field only on f's runtime type, not its base types, so the named field
    ''' must be declared on 登录 itself. This differs from TestBase.ZiDuan, which walks the base
    ''' types.
    ''' </summary>
    Private Shared Sub ZiDuan(ByVal f As Object, ByVal ming As String, ByVal zhi As Object)
        f.GetType().GetField(ming, BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(f, zhi)
    End Sub

    ''' <summary>Shows 登录, waits for its connection worker, fills the boxes and presses 登录.</summary>
    Private Shared Function DengLu(ByVal yonghu As String, ByVal mima As String, ByVal yongShuJuKu As Boolean) As 登录
        ' Clearing the default Form1 instance means the Form1 checked after the login is the one
        ' this login brings up, not one left visible by an earlier test.
        Global.teldalin.My.MyProject.Forms.Form1 = Nothing
        Dim f As New 登录
        f.Show()
        ' The loop pumps messages so the worker's completion can run on the UI thread. After 20
        ' seconds the test goes on even if the worker is still busy.
        Dim dao As Date = Now.AddSeconds(20)
        While f.BackgroundWorker1.IsBusy AndAlso Now < dao
            Application.DoEvents()
        End While
        ' One more pass lets anything posted as the worker finished run before the fields and
        ' boxes below are set.
        Application.DoEvents()
        ' The mode is forced only after the wait. True takes the database account path and False
        ' the local administrator path.
        ZiDuan(f, "_UseDBLogin", yongShuJuKu)
        f.TextBox1.Text = yonghu
        f.TextBox2.Text = mima
        ' Find searches nested containers because its second argument is True, and (0) takes the
        ' first match. The shared checkCode, upper-cased, makes the verification step pass.
        f.Controls.Find("TextBox3", True)(0).Text = 登录.checkCode.ToUpper()
        f.Button1.PerformClick()
        Application.DoEvents()
        Return f
    End Function

    <Fact>
    Public Sub DengLu_ShuJuKuZhangHao()
        TestBase.QiDong()
        Dim gonghao As String = "8" & TestBase.YunXing
        Dim yuan As New CaoZuoYuan With {.gonghao = gonghao, .xingming = "登录" & gonghao, .mima = "mm1"}
        Assert.True(CaoZuoYuanDBO.Addonedata(yuan))

        ' With a wrong password the login form stays visible and Label2 carries the refusal text.
        Dim cuo As 登录 = DengLu(gonghao, "wrong", True)
        Assert.True(cuo.Visible)
        Assert.Equal("此用户不存在或密码不正确", cuo.Label2.Text)
        cuo.Dispose()

        ' A correct password hides the login, sets the current operator, shows Form1 and stores
        ' the user number in the INI.
        Dim dui As 登录 = DengLu(gonghao, "mm1", True)
        Assert.False(dui.Visible)
        Assert.Equal("登录" & gonghao, 模块.DangQianCaoZuoYuan.xingming)
        Assert.True(Global.teldalin.My.MyProject.Forms.Form1.Visible)
        Assert.Equal(gonghao, 模块.PeiZhi.GetINI("系统设置", "登录用户", ""))
        ' Form1 is hidden again so the next test does not start with it showing.
        Global.teldalin.My.MyProject.Forms.Form1.Hide()
    End Sub

    <Fact>
    Public Sub DengLu_BenDiGuanLiYuan()
        TestBase.QiDong()
        ' An empty password is refused with its own message in Label2.
        Dim kong As 登录 = DengLu("admin", "", False)
        Assert.Equal("密码不允许为空", kong.Label2.Text)
        kong.Dispose()
        Dim f As 登录 = DengLu("admin", "jiuheng2000", False)
        Assert.False(f.Visible)
        Assert.True(模块.DangQianCaoZuoYuan.guanliyuan)
        Dim zhu As Form1 = Global.teldalin.My.MyProject.Forms.Form1
        Assert.True(zhu.Visible)
        ' 帮助, 工具箱 and the eight module toolbars, all open to an administrator; 首页 in the work area
        Assert.Equal(10, zhu.TabControl1.TabPages.Count)
        ' The work area holds only the one page named in the comment above.
        Assert.Equal(1, zhu.TabControl2.TabPages.Count)
        zhu.Hide()
    End Sub

    <Fact>
    Public Sub YuYan_CaiDan()
        TestBase.QiDong()
        Dim zhu As Form1 = Global.teldalin.My.MyProject.Forms.Form1
        ' GetStr(1) reads entry 1 of whichever language is current, so its text shows which menu
        ' click took effect.
        zhu.英文ToolStripMenuItem.PerformClick()
        Assert.Equal("Language", 模块.YuYan.GetStr(1))
        zhu.简体中文ToolStripMenuItem.PerformClick()
        Assert.Equal("语言", 模块.YuYan.GetStr(1))
        ' Switching back also persists the choice as LanguageNumber in the Options section.
        Assert.Equal("2", 模块.PeiZhi.GetINI("Options", "LanguageNumber", ""))
    End Sub

    <Fact>
    Public Sub PiFu_CaiDan()
        TestBase.QiDong()
        Dim zhu As Form1 = Global.teldalin.My.MyProject.Forms.Form1
        zhu.Show()
        ' Resetting first makes moRen the default colour, whatever skin an earlier test left
        ' behind.
        zhu.默认ToolStripMenuItem.PerformClick()
        Dim moRen As Color = zhu.StatusStrip1.BackColor
        zhu.天空蓝ToolStripMenuItem.PerformClick()
        Assert.Equal("天空蓝", 模块.PeiZhi.GetINI("BeiJing", "JianPanPeiZhiPiFu", ""))
        Assert.Equal(模块.PiFu.GetBackColor(6), zhu.StatusStrip1.BackColor)
        Assert.NotEqual(moRen, zhu.StatusStrip1.BackColor)
        ' Restoring the default keeps the INI skin entry from leaking into later tests.
        zhu.默认ToolStripMenuItem.PerformClick()
        zhu.Hide()
    End Sub

    ''' <summary>
    ''' Form1's session check runs on its worker while the user's own queries run on the shared
    ''' connection; every query must still return its rows.
    ''' </summary>
    <Fact>
    Public Sub HuiHuaJianCha_BuDaDuanChaXun()
        TestBase.QiDong()
        ' The added operator guarantees GetOneVal has at least one row to return on every pass.
        Assert.True(CaoZuoYuanDBO.Addonedata(New CaoZuoYuan With {.gonghao = "6" & TestBase.YunXing, .xingming = "查询" & TestBase.YunXing, .mima = "m"}))
        Dim zhu As Form1 = Global.teldalin.My.MyProject.Forms.Form1
        ' RunWorkerAsync throws InvalidOperationException on a busy worker, so it is restarted
        ' only when idle. The 300 passes interleave its session check with queries on the same
        ' connection.
        For i As Integer = 1 To 300
            If Not zhu.BackgroundWorker2.IsBusy Then zhu.BackgroundWorker2.RunWorkerAsync()
            Dim ming() As String = Nothing
            Assert.True(CaoZuoYuanDBO.GetOneVal(ming))
            ' DoEvents lets the worker's completion run so IsBusy can clear.
            Application.DoEvents()
        Next
        ' The worker is drained before the test ends so it no longer uses the connection during
        ' the next test.
        While zhu.BackgroundWorker2.IsBusy
            Application.DoEvents()
        End While
    End Sub

    <Fact>
    Public Sub RiZhi_XieRu()
        ' The log path is StartupPath joined with the name returned by XKIVSCfKTBTQN4Xg79.
        Dim wenJian As String = Application.StartupPath & FormChinese_proofing.XKIVSCfKTBTQN4Xg79("Un9lBhwrLTdNzlxW0}")
        ' A missing file counts as length 0, so any growth after WriterLog shows a write even on a
        ' first run.
        Dim qian As Long = If(IO.File.Exists(wenJian), New IO.FileInfo(wenJian).Length, 0)
        MeDeBug.WriterLog("日志")
        Assert.True(New IO.FileInfo(wenJian).Length > qian)
    End Sub
End Class
