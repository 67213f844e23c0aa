''' <summary>
''' 单号跟踪 (发件代收到付生成, 发件代收到付跟踪, 发件未签收查询) and 问题单号处理 (交单未作揽收, 收件未交单,
''' 未交代收到付_按下车/_按账单, 派件未签收单号, 提交代收到付单, 代收到付交单记录), each through the form's own
''' methods on rows the test writes.
''' </summary>
Public Class TrackingTests

    ''' <summary>Writes a row into a table the program only reads.</summary>
    Private Shared Sub XieRu(ByVal sql As String, ByVal ParamArray zhi() As Object)
        ' XieRu uses the shared connection, so TestBase.QiDong must have opened it first. Values
        ' bind in order as @p0, @p1 and so on, and one placeholder may appear twice, as @p2 does
        ' in AnZhangDan_TongJiMingXi. AddWithValue takes the SQL type from the value, so Today
        ' goes as a date and 30D as a decimal.
        Using cmd As New SqlClient.SqlCommand(sql, 模块.ShuJuKu.sqlConnection)
            For i As Integer = 0 To zhi.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, zhi(i))
            Next
            ' Exactly one affected row is required, so an insert that touches none or several
            ' fails right here.
            Assert.Equal(1, cmd.ExecuteNonQuery())
        End Using
    End Sub

    ''' <summary>
    ''' Values are trimmed before comparing so padded stored text still matches. A column name
    ''' missing from the table makes the DataRow indexer throw ArgumentException instead of
    ''' returning False.
    ''' </summary>
    Private Shared Function You(ByVal dt As DataTable, ByVal lie As String, ByVal zhi As String) As Boolean
        Return dt.Rows.Cast(Of DataRow).Any(Function(r) r(lie).ToString.Trim = zhi)
    End Function

    ''' <summary>
    ''' Single throws when no row, or more than one row, has that text in column lie. So a match
    ''' also proves the person appears once. Column 0 is the item's own text.
    ''' </summary>
    Private Shared Function Hang(ByVal lv As ListView, ByVal lie As Integer, ByVal zhi As String) As ListViewItem
        Return lv.Items.Cast(Of ListViewItem).Single(Function(x) x.SubItems(lie).Text = zhi)
    End Function

    ''' <summary>
    ''' GenZong writes the tracking record directly through the DBO. The clerk number is "G" plus
    ''' the name, so xingming "X" gives "GX".
    ''' </summary>
    Private Shared Function GenZong(ByVal danhao As String, ByVal riqi As Date, ByVal xingming As String, ByVal daofu As Double, ByVal daishou As Double) As FaChuDaoFuDanGenZong
        Dim g As New FaChuDaoFuDanGenZong
        g.DanHao = danhao : g.ChuLiRiQi = riqi : g.YeWuYuanGongHao = "G" & xingming : g.YeWuYuanXingMing = xingming
        g.DaoFuJinE = daofu : g.DaiShouJinE = daishou
        Assert.True(FaChuDaoFuDanGenZongDBO.Addonedata(g))
        Return g
    End Function

    ''' <summary>Opens a form through its toolbar, then closes its tab: the toolbar's flag is False again.</summary>
    Private Shared Sub DaKaiGuanBi(ByVal gongjulan As Object, ByVal ming As String, ByVal tabpack As String)
        ' Every member is reached by name at run time. The open method is ming, its flag is ming &
        ' "_mdi", and tabpack names the property holding the teldalin.TabPage. A misspelt string
        ' fails only when the call runs, with MissingMemberException.
        CallByName(gongjulan, ming, CallType.Method)
        Assert.True(CBool(CallByName(gongjulan, ming & "_mdi", CallType.Get)))
        ' Closing the page's form is what must turn the flag False again, as the next assert
        ' checks.
        CType(CallByName(gongjulan, tabpack, CallType.Get), teldalin.TabPage).Form.Close()
        Assert.False(CBool(CallByName(gongjulan, ming & "_mdi", CallType.Get)))
    End Sub

    <Fact> Public Sub GongJuLan_DaKaiGuanBi()
        TestBase.QiDong()
        Dim zhu As Form1 = teldalin.My.MyProject.Forms.Form1
        zhu.Show()
        Dim gz As 单号跟踪 = zhu.mymdi_shujuchaxun
        For Each ming As String In {"daishoudaofushengcheng", "daishoudaofugenzong", "fajianweiqianshou"}
            DaKaiGuanBi(gz, ming, ming & "_tabpack")
        Next
        Dim wt As 问题单号处理 = zhu.mymdi_shoujiancaozuo
        ' These tab properties end in "_mdi_tabpack", unlike 单号跟踪's "_tabpack". Each name must
        ' match the member exactly as declared, including daishoudaofuxiacheweijiaoo.
        For Each ming As String In {"jiaodanweilanshou", "shoujianweijiao", "daishoudaofuxiacheweijiaoo", "daishoudaofuzhangdanweijiao", "paijianweiqianshou", "daishoudaofujiaodan", "daishoudaofujiaodanjilu"}
            DaKaiGuanBi(wt, ming, ming & "_mdi_tabpack")
        Next
        zhu.Hide()
    End Sub

    <Fact> Public Sub ShengCheng_TianJiaXiuGaiShanChu()
        TestBase.QiDong()
        ' A run-unique number keeps rows from earlier runs and other tests from colliding with
        ' this one.
        Dim danhao As String = TestBase.XinDanHao()
        Using f As New 发件代收到付生成
            f.TextBox1.Text = danhao : f.TextBox2.Text = "120.5" : f.TextBox3.Text = "80" : f.TextBox7.Text = "李四"
            ' The second TianJia with the same number returns False, so a duplicate waybill is
            ' refused.
            Assert.True(f.TianJia())
            Assert.False(f.TianJia())
            ' The range runs from today to tomorrow so the row just added falls inside it.
            f.DateTimePicker1.Value = Today : f.DateTimePicker2.Value = Today.AddDays(1)
            f.ChaXun()
            Assert.True(You(CType(f.DataGridView1.DataSource, DataTable), "DanHao", danhao))
            ' TextBox2 is the amount that XiuGai stores as DaoFuJinE, as the check below reads
            ' back 99.
            f.TextBox2.Text = "99"
            Assert.True(f.XiuGai())
            Assert.Equal(99.0, FaChuDaoFuDanGenZongDBO.GetOneData(danhao).DaoFuJinE)
            Assert.True(f.ShanChu())
            ' After ShanChu, Isnothing returns False, so Isnothing returns True while the row
            ' exists, despite its name. The same holds in JiaoDan_TianJiaXiuGaiShanChu.
            Assert.False(FaChuDaoFuDanGenZongDBO.Isnothing(danhao))
        End Using
    End Sub

    ''' <summary>the range reads ChuLiRiQi at both ends (CaoZuoRiQi is never written).</summary>
    <Fact> Public Sub ShengCheng_ChaXun_ChuLiRiQi()
        TestBase.QiDong()
        Dim danhao As String = TestBase.XinDanHao()
        ' A date three years ahead keeps other tests' rows out. It also lets both pickers sit on
        ' that single day.
        Dim riqi As Date = Today.AddYears(3)
        GenZong(danhao, riqi, "王五", 10, 0)
        Using f As New 发件代收到付生成
            f.DateTimePicker1.Value = riqi : f.DateTimePicker2.Value = riqi
            f.ChaXun()
            Assert.True(You(CType(f.DataGridView1.DataSource, DataTable), "DanHao", danhao))
        End Using
    End Sub

    <Fact> Public Sub GenZong_TongJi()
        TestBase.QiDong()
        ' Building the name from a waybill number makes this test's summary line unique, so Hang
        ' finds exactly one.
        Dim xingming As String = "跟踪" & TestBase.XinDanHao()
        ' Across both records the 到付 total is 100 + 50 = 150 and the 代收 total is 30 + 20 = 50.
        ' Their difference is 100, and the count is 2, in columns 2 to 5 with two decimals.
        GenZong(TestBase.XinDanHao(), Today, xingming, 100, 30)
        GenZong(TestBase.XinDanHao(), Today, xingming, 50, 20)
        Using f As New 发件代收到付跟踪
            f.DateTimePicker1.Value = Today : f.DateTimePicker2.Value = Today.AddDays(1)
            f.TongJi()
            Dim h As ListViewItem = Hang(f.ListView1, 1, xingming)
            Assert.Equal("2", h.SubItems(2).Text)
            Assert.Equal("150.00", h.SubItems(3).Text)
            Assert.Equal("50.00", h.SubItems(4).Text)
            Assert.Equal("100.00", h.SubItems(5).Text)
        End Using
    End Sub

    ''' <summary>both detail lists group their count, so SQL Server accepts them.</summary>
    <Fact> Public Sub GenZong_MingXi()
        TestBase.QiDong()
        Dim xingming As String = "明细" & TestBase.XinDanHao()
        ' The 差额 of d1 is 100 − 30 = 70. For d2 it is 50 − 50 = 0, and d2 must still be listed.
        Dim d1 As String = TestBase.XinDanHao(), d2 As String = TestBase.XinDanHao()
        GenZong(d1, Today, xingming, 100, 30)
        GenZong(d2, Today, xingming, 50, 50)
        Using f As New 发件代收到付跟踪
            f.DateTimePicker1.Value = Today : f.DateTimePicker2.Value = Today.AddDays(1)
            f.MingXi(xingming)
            Dim dt As DataTable = CType(f.DataGridView1.DataSource, DataTable)
            Assert.Equal(2, dt.Rows.Count)
            Assert.Equal(70D, CDec(dt.Select("单号='" & d1 & "'")(0)("差额")))
            ' An empty name lists every person in the range, so d2 shows up there too.
            f.MingXi("")
            Assert.True(You(CType(f.DataGridView1.DataSource, DataTable), "单号", d2))
        End Using
    End Sub

    <Fact> Public Sub GenZong_XiuGaiZhuangTaiBeiZhu()
        TestBase.QiDong()
        Dim danhao As String = TestBase.XinDanHao()
        GenZong(danhao, Today, "赵六", 10, 0)
        Using f As New 发件代收到付跟踪
            ' XuanZe fills the boxes from the stored record. GenZong sets no ZhuangTai, yet the
            ' box reads 已发出.
            f.XuanZe(danhao)
            Assert.Equal("已发出", f.TextBox2.Text)
            f.TextBox2.Text = "已签收"
            Assert.True(f.XiuGaiZhuangTai())
            ' XiuGaiBeiZhu stores both boxes: the record read back afterwards has the status from
            ' TextBox2 as well as the remark from TextBox3.
            f.TextBox2.Text = "已到账" : f.TextBox3.Text = "已电话"
            Assert.True(f.XiuGaiBeiZhu())
        End Using
        Dim g As FaChuDaoFuDanGenZong = FaChuDaoFuDanGenZongDBO.GetOneData(danhao)
        Assert.Equal("已到账", g.ZhuangTai)
        Assert.Equal("已电话", g.BeiZhu)
    End Sub

    <Fact> Public Sub FaJianWeiQianShou_ChaXun()
        TestBase.QiDong()
        Dim weiqian As String = TestBase.XinDanHao(), qianle As String = TestBase.XinDanHao()
        ' Only issign "否" counts as unsigned. The "是" row on the same day must be left out.
        XieRu("insert into 发件代收到付 (单号, 出发日期, 出发时间, issign) values (@p0, @p1, '08:00', @p2)", weiqian, Today, "否")
        XieRu("insert into 发件代收到付 (单号, 出发日期, 出发时间, issign) values (@p0, @p1, '09:00', @p2)", qianle, Today, "是")
        Using f As New 发件未签收查询
            f.DateTimePicker1.Value = Today : f.DateTimePicker2.Value = Today
            f.ChaXun()
            Dim dt As DataTable = CType(f.DataGridView1.DataSource, DataTable)
            Assert.True(You(dt, "单号", weiqian))
            Assert.False(You(dt, "单号", qianle))
            f.ChaXun_DaoRuTrim()
            Assert.True(You(CType(f.DataGridView1.DataSource, DataTable), "单号", weiqian))
        End Using
    End Sub

    <Fact> Public Sub JiaoDanWeiLanShou_ChaXun()
        TestBase.QiDong()
        Dim weiling As String = TestBase.XinDanHao(), lingle As String = TestBase.XinDanHao()
        ' Both rows are handed in (jiaoDanMark '是'). lingquMark, passed as @p2, decides which one
        ' is listed.
        Const fba As String = "insert into fba_cash (dTime, daofuDetail, 门店, 业务员, yewuyuan, money, daishou, km, jiaoDanMark, lingquMark) values (@p0, @p1, '一店', '钱七', '钱七', 10, 0, '到付', '是', @p2)"
        XieRu(fba, Today, weiling, "否")
        XieRu(fba, Today, lingle, "是")
        ' weiling alone also gets a dbo.DaoFucash row, the one the second query variant is checked
        ' against.
        XieRu("insert into dbo.DaoFucash (daofudate, daofuDetail, store, yewuyuan, money, daishou, km, jiaoDanMark, lingquMark) values (@p0, @p1, '一店', '钱七', 10, 0, '到付', '是', '否')", Today, weiling)
        Using f As New 交单未作揽收
            f.DateTimePicker1.Value = Today : f.DateTimePicker2.Value = Today
            f.ChaXun()
            Dim dt As DataTable = CType(f.DataGridView1.DataSource, DataTable)
            Assert.True(You(dt, "交单号", weiling))
            Assert.False(You(dt, "交单号", lingle))
            f.ChaXun_DaoRuTrim()
            Assert.True(You(CType(f.DataGridView1.DataSource, DataTable), "交单号", weiling))
        End Using
    End Sub

    <Fact> Public Sub ShouJianWeiJiaoDan_ChaXun()
        TestBase.QiDong()
        Dim weijiao As String = TestBase.XinDanHao(), jiaole As String = TestBase.XinDanHao()
        ' Only jiaoDanMark, passed as @p2, differs between the two rows. Here "否" marks the
        ' business number as not yet handed in.
        Const yunfei As String = "insert into fba_yunfei (dTime, businessNumber, yewuyuan, goodsname, dest, receive, phone, jiaoDanMark) values (@p0, @p1, '孙八', '文件', '北京', '周九', '13800000000', @p2)"
        XieRu(yunfei, Today, weijiao, "否")
        XieRu(yunfei, Today, jiaole, "是")
        ' The matching dbo.Yunfeicash row gives ChaXun_DaoRuTrim a row for weijiao only.
        XieRu("insert into dbo.Yunfeicash (yundate, businessNumber, yewuyuan, goodsname, dest, receive, phone, jiaoDanMark) values (@p0, @p1, '孙八', '文件', '北京', '周九', '13800000000', '否')", Today, weijiao)
        Using f As New 收件未交单
            f.DateTimePicker1.Value = Today : f.DateTimePicker2.Value = Today
            f.ChaXun()
            Dim dt As DataTable = CType(f.DataGridView1.DataSource, DataTable)
            Assert.True(You(dt, "业务号码", weijiao))
            Assert.False(You(dt, "业务号码", jiaole))
            f.ChaXun_DaoRuTrim()
            Assert.True(You(CType(f.DataGridView1.DataSource, DataTable), "业务号码", weijiao))
        End Using
    End Sub

    ''' <summary>
    ''' XiaChe always dates the record Today, so callers pick Today for both pickers.
    ''' </summary>
    Private Shared Sub XiaChe(ByVal xingming As String, ByVal danhao As String, ByVal shouru As Decimal, ByVal laowu As Decimal)
        XieRu("insert into 刀辅代收未交下车纪录 (日期, 姓名, 单号, 到辅公司付状态收入, 代收劳务费) values (@p0, @p1, @p2, @p3, @p4)", Today, xingming, danhao, shouru, laowu)
    End Sub

    <Fact> Public Sub AnXiaChe_TongJiMingXi()
        TestBase.QiDong()
        Dim xingming As String = "下车" & TestBase.XinDanHao()
        ' The two records give a count of 2, 收入 of 100 + 50 = 150 and 劳务费 of 10 + 5 = 15, with the
        ' name in column 0.
        XiaChe(xingming, TestBase.XinDanHao(), 100, 10)
        XiaChe(xingming, TestBase.XinDanHao(), 50, 5)
        Using f As New 未交代收到付_按下车
            f.DateTimePicker1.Value = Today : f.DateTimePicker2.Value = Today
            f.TongJi()
            Dim h As ListViewItem = Hang(f.ListView1, 0, xingming)
            Assert.Equal("2", h.SubItems(1).Text)
            Assert.Equal("150.00", h.SubItems(2).Text)
            Assert.Equal("15.00", h.SubItems(3).Text)
            f.MingXi(xingming)
            Assert.Equal(2, CType(f.DataGridView1.DataSource, DataTable).Rows.Count)
        End Using
    End Sub

    <Fact> Public Sub AnXiaChe_TongJi_DaoRuTrim()
        TestBase.QiDong()
        Dim xingming As String = "下车" & TestBase.XinDanHao(), danhao As String = TestBase.XinDanHao()
        XiaChe(xingming, danhao, 20, 2)
        ' The same person stored once more with a leading space is one line with both sums.
        XiaChe(" " & xingming, TestBase.XinDanHao(), 30, 3)
        Using f As New 未交代收到付_按下车
            f.DateTimePicker1.Value = Today : f.DateTimePicker2.Value = Today
            ' The trimmed summary merges both spellings, so the line for xingming reads 20 + 30 =
            ' 50.00.
            f.TongJi_DaoRuTrim()
            Assert.Equal("50.00", Hang(f.ListView1, 0, xingming).SubItems(2).Text)
            f.MingXi("")
            Assert.True(You(CType(f.DataGridView1.DataSource, DataTable), "单号", danhao))
            ' The detail list for xingming also trims, so it returns both records, including the
            ' one stored with the space.
            f.MingXi(xingming)
            Assert.Equal(2, CType(f.DataGridView1.DataSource, DataTable).Rows.Count)
        End Using
    End Sub

    ''' <summary>the summary lists each salesperson once, by name, with his sums.</summary>
    <Fact> Public Sub AnZhangDan_TongJiMingXi()
        TestBase.QiDong()
        Dim xingming As String = "账单" & TestBase.XinDanHao()
        ' @p2 fills both 业务员 and yewuyuan. Neither row is handed in nor collected.
        Const fba As String = "insert into fba_cash (dTime, daofuDetail, 门店, 业务员, yewuyuan, money, daishou, km, jiaoDanMark, lingquMark) values (@p0, @p1, '一店', @p2, @p2, @p3, @p4, '到付', '否', '否')"
        ' money is 30 + 20 = 50 and daishou is 5 + 0 = 5 across the two rows, for a count of 2.
        XieRu(fba, Today, TestBase.XinDanHao(), xingming, 30D, 5D)
        XieRu(fba, Today, TestBase.XinDanHao(), xingming, 20D, 0D)
        Using f As New 未交代收到付_按账单
            f.DateTimePicker1.Value = Today : f.DateTimePicker2.Value = Today
            f.TongJi()
            Dim h As ListViewItem = Hang(f.ListView1, 0, xingming)
            Assert.Equal("2", h.SubItems(1).Text)
            Assert.Equal("50.00", h.SubItems(2).Text)
            Assert.Equal("5.00", h.SubItems(3).Text)
            f.MingXi(xingming)
            Assert.Equal(2, CType(f.DataGridView1.DataSource, DataTable).Rows.Count)
        End Using
    End Sub

    <Fact> Public Sub AnZhangDan_TongJi_DaoRuTrim()
        TestBase.QiDong()
        Dim xingming As String = "账单" & TestBase.XinDanHao()
        ' A single dbo.DaoFucash row gives the trimmed summary 40.00 and one detail row.
        XieRu("insert into dbo.DaoFucash (daofudate, daofuDetail, store, yewuyuan, 业务员, money, daishou, km, jiaoDanMark, lingquMark) values (@p0, @p1, '一店', @p2, @p2, 40, 4, '到付', '否', '否')", Today, TestBase.XinDanHao(), xingming)
        Using f As New 未交代收到付_按账单
            f.DateTimePicker1.Value = Today : f.DateTimePicker2.Value = Today
            f.TongJi_DaoRuTrim()
            Assert.Equal("40.00", Hang(f.ListView1, 0, xingming).SubItems(2).Text)
            f.MingXi(xingming)
            Assert.Equal(1, CType(f.DataGridView1.DataSource, DataTable).Rows.Count)
        End Using
    End Sub

    <Fact> Public Sub PaiJianWeiQianShou_ChaXun()
        TestBase.QiDong()
        Dim danhao As String = TestBase.XinDanHao()
        ' The time is noon while both pickers are Today, so the row is found only if the whole end
        ' day is included.
        XieRu("insert into 下车未签收记录表 (创建时间, 单号) values (@p0, @p1)", Today.AddHours(12), danhao)
        XieRu("insert into 下车未签收记录表导入 (创建时间, 单号) values (@p0, @p1)", Today.AddHours(12), danhao)
        Using f As New 派件未签收单号
            f.DateTimePicker1.Value = Today : f.DateTimePicker2.Value = Today
            f.ChaXun()
            Assert.True(You(CType(f.DataGridView1.DataSource, DataTable), "单号", danhao))
            f.ChaXun_DaoRuTrim()
            Assert.True(You(CType(f.DataGridView1.DataSource, DataTable), "单号", danhao))
        End Using
    End Sub

    <Fact> Public Sub JiaoDan_TianJiaXiuGaiShanChu()
        TestBase.QiDong()
        Dim danhao As String = TestBase.XinDanHao()
        Using f As New 提交代收到付单
            f.DateTimePicker1.Value = Today
            ' TextBox3 is the amount stored as DaoFuJinE, as the check after XiuGai reads back 25.
            f.TextBox1.Text = danhao : f.TextBox2.Text = "30" : f.TextBox3.Text = "30" : f.TextBox5.Text = "吴十"
            Assert.True(f.TianJia())
            Assert.False(f.TianJia())
            f.LieBiao()
            Assert.True(You(CType(f.DataGridView1.DataSource, DataTable), "单号", danhao))
            f.TextBox3.Text = "25"
            Assert.True(f.XiuGai())
            Assert.Equal(25.0, DaiShouDaoFuJiaoDanJiLuDBO.GetOneData(danhao).DaoFuJinE)
            Assert.True(f.ShanChu())
            Assert.False(DaiShouDaoFuJiaoDanJiLuDBO.Isnothing(danhao))
        End Using
        ' A hand-in stored without 交单日期 can't be read into the boxes, but the connection stays usable.
        Dim kong As String = TestBase.XinDanHao()
        ' The row is written without 交单日期 so reading it into the boxes fails.
        XieRu("insert into DaiShouDaoFuJiaoDanJiLu (导入日期, 单号, 代收金额, 代付金额) values (@p0, @p1, 1, 1)", Today, kong)
        ' ThrowsAny accepts any exception type from GetOneData.
        Assert.ThrowsAny(Of Exception)(Function() DaiShouDaoFuJiaoDanJiLuDBO.GetOneData(kong))
        Assert.True(DaiShouDaoFuJiaoDanJiLuDBO.Isnothing(kong))
        ' The row is deleted so it does not linger in later lists.
        Assert.True(DaiShouDaoFuJiaoDanJiLuDBO.DeleteOneData(kong))
    End Sub

    ''' <summary>both difference lists leave out hand-ins whose two amounts agree.</summary>
    <Fact> Public Sub JiaoDanJiLu_ChaXunChaYi()
        TestBase.QiDong()
        Dim xiangtong As String = TestBase.XinDanHao(), butong As String = TestBase.XinDanHao()
        ' One hand-in has equal amounts (10 and 10) and one differs (10 and 12). The plain lists
        ' show both, and the difference lists only the second.
        For Each j As DaiShouDaoFuJiaoDanJiLu In New DaiShouDaoFuJiaoDanJiLu() {New DaiShouDaoFuJiaoDanJiLu With {.DanHao = xiangtong, .DaiShouJinE = 10, .DaoFuJinE = 10},
                       New DaiShouDaoFuJiaoDanJiLu With {.DanHao = butong, .DaiShouJinE = 10, .DaoFuJinE = 12}}
            Assert.True(DaiShouDaoFuJiaoDanJiLuDBO.Addonedata(j))
        Next
        Using f As New 代收到付交单记录
            f.DateTimePicker1.Value = Today : f.DateTimePicker2.Value = Today
            f.ChaXun()
            Assert.True(You(CType(f.DataGridView1.DataSource, DataTable), "单号", xiangtong))
            f.ChaXun_DaoRuTrim()
            Assert.True(You(CType(f.DataGridView1.DataSource, DataTable), "单号", xiangtong))
            f.ChaYi()
            Dim dt As DataTable = CType(f.DataGridView1.DataSource, DataTable)
            Assert.True(You(dt, "单号", butong))
            Assert.False(You(dt, "单号", xiangtong))
            f.ChaYi_DaoRuTrim()
            dt = CType(f.DataGridView1.DataSource, DataTable)
            Assert.True(You(dt, "单号", butong))
            Assert.False(You(dt, "单号", xiangtong))
        End Using
    End Sub
End Class
