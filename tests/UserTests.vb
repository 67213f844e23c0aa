''' <summary>
''' 用户管理 (基础数据 → 用户设置) against table caozuoyuan: add, duplicate 工号, password edit, delete after
''' confirmation, the first operator as administrator and the last administrator kept, permissions
''' saved from the tree and ticked again on selection.
''' </summary>
Public Class UserTests
    ''' <summary>
    ''' Counter shared by every test in the class; each XinGongHao call increments it, so within one
    ''' run every generated 工号 differs, e.g. YunXing "45" and the second call give "7452".
    ''' </summary>
    Private Shared hao As Integer = 0

    ''' <summary>A 工号 (digits) no other test of this run uses; the 姓名 is built from it.</summary>
    Private Shared Function XinGongHao() As String
        hao += 1
        Return "7" & TestBase.YunXing & hao
    End Function

    Private Shared Function XinYuan(ByVal gonghao As String, Optional ByVal guanliyuan As Boolean = False) As CaoZuoYuan
        ' The 姓名 and 密码 are derived from the 工号, so tests can later find the row by "用户"+工号 and
        ' check the boxes against "m"+工号.
        Dim y As New CaoZuoYuan With {.gonghao = gonghao, .xingming = "用户" & gonghao, .mima = "m" & gonghao, .guanliyuan = guanliyuan}
        ' The row is written straight through the data class, not the form, and the test stops
        ' here if the insert reports failure.
        Assert.True(CaoZuoYuanDBO.Addonedata(y))
        Return y
    End Function

    ''' <summary>Runs a button of the form and waits until its list worker has refilled ListView1.</summary>
    Private Shared Sub ShuaXin(ByVal f As 用户管理, ByVal dong As Action)
        Dim wan As Boolean = False
        ' The handler is attached before the action runs, so a worker that finishes quickly cannot
        ' complete unseen.
        Dim h As New System.ComponentModel.RunWorkerCompletedEventHandler(Sub(s, e) wan = True)
        AddHandler f.BackgroundWorker1.RunWorkerCompleted, h
        dong()
        Dim dao As Date = Now.AddSeconds(20)
        ' RunWorkerCompleted arrives through the form's message loop, so DoEvents must pump
        ' messages for wan to turn True; the loop gives up after 20 seconds.
        While Not wan AndAlso Now < dao
            Application.DoEvents()
        End While
        ' The handler is removed before asserting, so a timed-out wait leaves nothing attached
        ' that a later ShuaXin call could trip over.
        RemoveHandler f.BackgroundWorker1.RunWorkerCompleted, h
        Assert.True(wan, "list not refreshed")
    End Sub

    Private Shared Function DaKai() As 用户管理
        Dim f As New 用户管理
        ' Show counts as the action, so the returned form already has ListView1 filled before any
        ' test reads it.
        ShuaXin(f, AddressOf f.Show)
        Return f
    End Function

    Private Shared Function LieBiaoYou(ByVal f As 用户管理, ByVal xingming As String, ByVal gonghao As String) As Boolean
        For Each it As ListViewItem In f.ListView1.Items
            ' A row matches only when both column 0 (姓名) and subitem 1 (工号) agree.
            If it.Text = xingming AndAlso it.SubItems(1).Text = gonghao Then Return True
        Next
        Return False
    End Function

    ''' <summary>Selects the operator's row and clicks it, as the user does.</summary>
    Private Shared Sub XuanZe(ByVal f As 用户管理, ByVal xingming As String)
        For Each it As ListViewItem In f.ListView1.Items
            ' Every row is set, so rows selected earlier are cleared; a duplicate 姓名 would leave
            ' several rows selected.
            it.Selected = (it.Text = xingming)
        Next
        ' Selecting rows does not raise the form's click handler, so the private
        ' ListView1_MouseClick is invoked by reflection with a left click at (5,5); renaming it
        ' makes GetMethod return Nothing and Invoke throw.
        f.GetType().GetMethod("ListView1_MouseClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f, {f.ListView1, New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)})
    End Sub

    Private Shared Sub TianXie(ByVal f As 用户管理, ByVal xingming As String, ByVal gonghao As String, ByVal mima As String)
        f.TextBox1.Text = xingming
        f.TextBox2.Text = gonghao
        f.TextBox3.Text = mima
    End Sub

    <Fact>
    Public Sub TianJia()
        TestBase.QiDong()
        Dim gh = XinGongHao()
        Using f = DaKai()
            TianXie(f, "用户" & gh, gh, "abc")
            ' Messages collected so far are cleared, so the assert after the click sees only what
            ' this click produced, in "标题|内容" form.
            TestBase.QingXiaoXi()
            ShuaXin(f, AddressOf f.Button1.PerformClick)
            Assert.Equal("提示|保存成功！", TestBase.QingXiaoXi())
            Assert.True(LieBiaoYou(f, "用户" & gh, gh))
        End Using
        Dim y = CaoZuoYuanDBO.GetoneYuanGongDataGH(gh)
        Assert.Equal("用户" & gh, y.xingming)
        Assert.Equal("abc", y.mima)
    End Sub

    <Fact>
    Public Sub TianJia_GongHaoChongFu()
        TestBase.QiDong()
        Dim y = XinYuan(XinGongHao())
        Using f = DaKai()
            TianXie(f, "别人" & y.gonghao, y.gonghao, "x")
            TestBase.QingXiaoXi()
            ShuaXin(f, AddressOf f.Button1.PerformClick)
            Assert.Equal("提示|此工号已经被使用！", TestBase.QingXiaoXi())
        End Using
        Assert.Equal(y.xingming, CaoZuoYuanDBO.GetoneYuanGongDataGH(y.gonghao).xingming)
        ' A lookup by a name that does not exist is expected to return a record whose gonghao is
        ' "".
        Assert.Equal("", CaoZuoYuanDBO.GetoneYuanGongData("别人" & y.gonghao).gonghao)
    End Sub

    <Fact>
    Public Sub XuanZe_XiuGaiMiMa()
        TestBase.QiDong()
        Dim y = XinYuan(XinGongHao())
        Using f = DaKai()
            XuanZe(f, y.xingming)
            Assert.Equal(y.xingming, f.TextBox1.Text)
            Assert.Equal(y.gonghao, f.TextBox2.Text)
            Assert.Equal(y.mima, f.TextBox3.Text)
            f.TextBox3.Text = "xin" & y.gonghao
            TestBase.QingXiaoXi()
            ShuaXin(f, AddressOf f.Button2.PerformClick)
            Assert.Equal("提示|修改成功！", TestBase.QingXiaoXi())
        End Using
        Assert.Equal("xin" & y.gonghao, CaoZuoYuanDBO.GetoneYuanGongDataGH(y.gonghao).mima)
    End Sub

    <Fact>
    Public Sub ShanChu_QueRenHou()
        TestBase.QiDong()
        Dim y = XinYuan(XinGongHao())
        Using f = DaKai()
            XuanZe(f, y.xingming)
            TestBase.QingXiaoXi()
            ' QueRen decides how the confirmation box answers; Cancel must leave the row in place,
            ' and it is set back to OK so later clicks go through.
            TestBase.QueRen = DialogResult.Cancel
            f.Button3.PerformClick()
            TestBase.QueRen = DialogResult.OK
            Assert.Equal("删除确认|确认删除" & y.xingming & "的账号", TestBase.QingXiaoXi())
            ' Isnothing1 returning True means the row is still present, as the False after the
            ' real delete shows.
            Assert.True(CaoZuoYuanDBO.Isnothing1(y.gonghao, y.xingming))
            ' The confirmation names the account typed in the boxes, the one that would be deleted.
            TianXie(f, "别人" & y.gonghao, y.gonghao, "")
            TestBase.QueRen = DialogResult.Cancel
            f.Button3.PerformClick()
            TestBase.QueRen = DialogResult.OK
            Assert.Equal("删除确认|确认删除别人" & y.gonghao & "的账号", TestBase.QingXiaoXi())
            ' The boxes are reloaded from the real row, so the delete targets the account created
            ' here.
            XuanZe(f, y.xingming)

            ShuaXin(f, AddressOf f.Button3.PerformClick)
            ' EndsWith, because the confirmation message comes before the success message in the
            ' same buffer.
            Assert.EndsWith("提示|删除成功！", TestBase.QingXiaoXi())
            Assert.False(LieBiaoYou(f, y.xingming, y.gonghao))
        End Using
        Assert.False(CaoZuoYuanDBO.Isnothing1(y.gonghao, y.xingming))
    End Sub

    ''' <summary>
    ''' With no administrator in the table (others' are set aside for the test and given back), the first
    ''' operator saved becomes administrator, the next does not, and the only administrator can't be deleted.
    ''' </summary>
    <Fact>
    Public Sub GuanLiYuan_DiYiGe_ZuiHouYiGe()
        TestBase.QiDong()
        Dim taRen As New List(Of String)
        ' Existing administrators are recorded so they can be demoted for the test and restored
        ' afterwards.
        Using cmd As New SqlClient.SqlCommand("select gonghao from caozuoyuan where guanliyuan=1", 模块.ShuJuKu.sqlConnection)
            Using r = cmd.ExecuteReader()
                While r.Read() : taRen.Add(r.GetString(0)) : End While
            End Using
        End Using
        ' Both 工号 are made before Try, so Finally can always delete a.
        Dim a = XinGongHao(), b = XinGongHao()
        Try
            ' With every other administrator demoted, a becomes the only administrator the form
            ' can see.
            For Each g In taRen : SheGuanLiYuan(g, False) : Next
            Using f = DaKai()
                TianXie(f, "用户" & a, a, "1")
                ShuaXin(f, AddressOf f.Button1.PerformClick)
                TianXie(f, "用户" & b, b, "2")
                ShuaXin(f, AddressOf f.Button1.PerformClick)
                Assert.True(CaoZuoYuanDBO.GetoneYuanGongDataGH(a).guanliyuan)
                Assert.False(CaoZuoYuanDBO.GetoneYuanGongDataGH(b).guanliyuan)

                XuanZe(f, "用户" & a)
                TestBase.QingXiaoXi()
                ShuaXin(f, AddressOf f.Button3.PerformClick)
                ' The refusal follows the confirmation text, and the row must remain both in the
                ' list and in the table.
                Assert.EndsWith("提示|不能删除最后一个管理员账号！", TestBase.QingXiaoXi())
                Assert.True(LieBiaoYou(f, "用户" & a, a))
            End Using
            Assert.True(CaoZuoYuanDBO.Isnothing1(a, "用户" & a))
        Finally
            ' Runs even after a failed assert, so the table gets its administrators back.
            CaoZuoYuanDBO.DeleteOneData(a, "用户" & a)
            For Each g In taRen : SheGuanLiYuan(g, True) : Next
        End Try
    End Sub

    Private Shared Sub SheGuanLiYuan(ByVal gonghao As String, ByVal shi As Boolean)
        Using cmd As New SqlClient.SqlCommand("update caozuoyuan set guanliyuan=@guanliyuan where gonghao=@gonghao", 模块.ShuJuKu.sqlConnection)
            cmd.Parameters.AddWithValue("@guanliyuan", shi)
            cmd.Parameters.AddWithValue("@gonghao", gonghao)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    <Fact>
    Public Sub QuanXian_BaoCun_DuHui()
        TestBase.QiDong()
        Dim y = XinYuan(XinGongHao())
        ' The logged-in operator is global state; it is saved here and put back in Finally.
        Dim denglu = 模块.DangQianCaoZuoYuan
        Try
            Using f = DaKai()
                XuanZe(f, y.xingming)
                模块.DangQianCaoZuoYuan = New CaoZuoYuan
                TestBase.QingXiaoXi()
                f.Button4.PerformClick()
                Assert.Equal("提示|您无权限设置账号权限！", TestBase.QingXiaoXi())

                模块.DangQianCaoZuoYuan = New CaoZuoYuan With {.xingming = "admin", .guanliyuan = True}
                f.TreeView1.Nodes(0).Checked = True
                ' Ticks node 0 and the third child of node 1.
                f.TreeView1.Nodes(1).Nodes(2).Checked = True
                f.Button4.PerformClick()
                Assert.Equal("确认更新|确认更新" & y.xingming & "的权限" & vbLf & "提示|数据更新完成！相关软件需要重新打开或登入时才会体现相关更改！", TestBase.QingXiaoXi())
                ' Ticked nodes are stored in tree order, each followed by a comma.
                Assert.Equal("10,1112,", CaoZuoYuanDBO.GetoneYuanGongDataGH(y.gonghao).quanxian)
            End Using
            ' A new form instance, so the ticks shown must come from the saved quanxian and not
            ' from the earlier tree.
            Using f = DaKai()
                XuanZe(f, y.xingming)
                Assert.True(f.TreeView1.Nodes(0).Checked)
                Assert.True(f.TreeView1.Nodes(1).Nodes(2).Checked)
                ' Only the saved nodes are ticked again: the parent of a ticked child and the
                ' child of a ticked parent stay unticked.
                Assert.False(f.TreeView1.Nodes(1).Checked)
                Assert.False(f.TreeView1.Nodes(0).Nodes(0).Checked)
            End Using
        Finally
            模块.DangQianCaoZuoYuan = denglu
        End Try
    End Sub
End Class
