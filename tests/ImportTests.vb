''' <summary>
''' The Excel imports of 本地数据导入 and 系统账单导入: a workbook written here with NPOI is dropped on the
''' form and imported by its own button (the new record forms: JiaZai and KaiShiDaoRu) against the
''' SQL Server stand-in, and the rows are read back through the DBOs.
''' </summary>
Public Class ImportTests
    ''' <summary>
    ''' All workbooks of this class are written under this one temp folder, named with
    ''' TestBase.YunXing, and the two-folder drop test also makes a subfolder inside it.
    ''' </summary>
    Private Shared ReadOnly MuLu As String = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "teldalin_daoru_" & TestBase.YunXing)

    ''' <summary>Writes a one-sheet workbook (.xls or .xlsx by the name): each line is one row, cells split at commas.</summary>
    Private Shared Function XieBiao(ByVal mingzi As String, ByVal ParamArray hang() As String) As String
        Dim book As NPOI.SS.UserModel.IWorkbook
        ' The format follows the file name: only a name ending in ".xls" gets an HSSF (binary)
        ' workbook, and any other name gets XSSF. So "揽收_1.xlsx" gives .xlsx, because ".xlsx" does
        ' not end in ".xls", while the 派件 test's ".xls" file takes the HSSF path.
        If mingzi.EndsWith(".xls") Then book = New NPOI.HSSF.UserModel.HSSFWorkbook() Else book = New NPOI.XSSF.UserModel.XSSFWorkbook()
        Dim sheet = book.CreateSheet("Sheet1")
        For i As Integer = 0 To hang.Length - 1
            ' A cell can never hold a comma, since a row's text is split on every comma.
            Dim ge() As String = hang(i).Split(","c)
            ' Row i is line i, so the first string is sheet row 0, which the import forms read as
            ' the header, and data starts at row 1.
            Dim r = sheet.CreateRow(i)
            For j As Integer = 0 To ge.Length - 1
                ' Every cell is written as a string, including weights, amounts and dates such as
                ' "2.5" or "2024-05-01". The imports therefore have to read numbers and dates from
                ' text cells.
                r.CreateCell(j).SetCellValue(ge(j))
            Next
        Next
        ' The folder must exist before the FileStream opens. CreateDirectory does nothing when it
        ' is already there, so each call may repeat it.
        System.IO.Directory.CreateDirectory(MuLu)
        Dim lujing As String = System.IO.Path.Combine(MuLu, mingzi)
        ' FileMode.Create overwrites a file of the same name, so a rerun with the same name
        ' replaces the workbook instead of failing.
        Using fs As New System.IO.FileStream(lujing, System.IO.FileMode.Create)
            book.Write(fs)
        End Using
        Return lujing
    End Function

    ''' <summary>Drops the files on the control, as a user drags them from the file manager.</summary>
    Private Shared Sub Tuo(ByVal kongjian As Control, ByVal ParamArray lujing() As String)
        ' The data object carries the path array under DataFormats.FileDrop, as a file-manager
        ' drop does. The key state and coordinates are zero, all effects are allowed and Move is
        ' the chosen effect.
        Dim e As New DragEventArgs(New DataObject(DataFormats.FileDrop, lujing), 0, 0, 0, DragDropEffects.All, DragDropEffects.Move)
        ' OnDragDrop is protected, so it is found on Control by reflection and invoked on the
        ' given control. This raises that control's DragDrop handlers directly, with no drag loop
        ' and no shown window. An exception from a handler arrives wrapped in a
        ' TargetInvocationException.
        GetType(Control).GetMethod("OnDragDrop", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(kongjian, New Object() {e})
    End Sub

    ''' <summary>Clicks the button (TestBase answers the messages it shows).</summary>
    Private Shared Sub Dian(ByVal anniu As Control)
        ' The protected OnClick is invoked instead of PerformClick because these forms are never
        ' shown. Button.PerformClick fires only when the button can be selected, and a hidden
        ' button cannot.
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(anniu, New Object() {EventArgs.Empty})
    End Sub

    ' ---- 本地数据导入 ----

    <Fact>
    Public Sub LanShou_DaoRu()
        TestBase.QiDong()
        ' Each test makes its own number with XinDanHao and reads back only that number, so its
        ' asserts look at the rows it wrote.
        Dim dh = TestBase.XinDanHao()
        Using f As New 揽收记录导入
            ' A header row plus one data row. Its 重量 2.5 and 业务员姓名 张三 are the values read back
            ' after the form is disposed.
            Tuo(f.DataGridView1, XieBiao("揽收_" & dh & ".xlsx", "接单日期,单号,时效,重量,目的网点代码,目的网点名称,业务员工号,业务员姓名,客户编码,操作员工号,操作员姓名",
                                         "2024-05-01," & dh & ",次日,2.5,571001,杭州,Y01,张三,K9,C01,李四"))
            Dian(f.Button2)
        End Using
        Dim jiLu = LanShouJiLuDBO.GetOneData(dh)
        Assert.Equal(2.5, jiLu.ZhongLiang)
        Assert.Equal("张三", jiLu.YeWuYuanXingMing)
    End Sub

    <Fact>
    Public Sub LanShou_ZengLiangBuGai_FuGaiGai()
        TestBase.QiDong()
        Dim dh = TestBase.XinDanHao()
        ' A record with weight 1 exists before the import, so the two modes can be told apart by
        ' whether that weight changes to the file's 7.
        Assert.True(LanShouJiLuDBO.Addonedata(New LanShouJiLu With {.DanHao = dh, .ZhongLiang = 1}))
        Dim lujing = XieBiao("揽收2_" & dh & ".xlsx", "接单日期,单号,时效,重量,目的网点代码,目的网点名称,业务员工号,业务员姓名,客户编码,操作员工号,操作员姓名",
                             "2024-05-01," & dh & ",次日,7,571001,杭州,Y01,张三,K9,C01,李四")
        Using f As New 揽收记录导入
            ' The default mode is incremental: the test drops and imports without touching the
            ' radio buttons.
            Assert.Equal("增量导入模式", f.RadioButton2.Text)
            Tuo(f.DataGridView1, lujing)
            Dian(f.Button2)
            ' The incremental import left the existing record alone, so the weight is still 1 and
            ' not the file's 7.
            Assert.Equal(1.0, LanShouJiLuDBO.GetOneData(dh).ZhongLiang)
            ' The loaded file is imported again without a new drop, now with RadioButton1
            ' (overwrite) checked.
            f.RadioButton1.Checked = True
            Assert.Equal("覆盖导入模式", f.RadioButton1.Text)
            Dian(f.Button2)
            Assert.Equal(7.0, LanShouJiLuDBO.GetOneData(dh).ZhongLiang)
        End Using
    End Sub

    <Fact>
    Public Sub PaiJian_DaoRu_YiJieSuanDeJiPaiJianRiQi()
        TestBase.QiDong()
        Dim dh = TestBase.XinDanHao()
        ' A 派件代收到付 bill for the number is stored first. Then 312-314 check that the dispatch
        ' import also fills the 到件 record's 派件日期 and 业务员姓名.
        Assert.True(PaiJianDaiShouDaoFuZhangDanDBO.Addonedata(New PaiJianDaiShouDaoFuZhangDan With {.DanHao = dh}))
        Using f As New 派件记录导入
            ' This is the one .xls file in the class, so the HSSF branch of XieBiao and the form's
            ' .xls reading are both used here.
            Tuo(f.DataGridView1, XieBiao("派件_" & dh & ".xls", "派件日期,单号,重量,业务员工号,业务员姓名,联系电话,派件设备,操作员工号,操作员姓名",
                                         "2024-05-02," & dh & ",3.5,Y02,王五,13800000000,PDA1,C01,李四"))
            Dian(f.Button2)
        End Using
        Assert.Equal(3.5, PaiJianJiLuDBO.GetOneData(dh).ZhongLiang)
        Dim daoJian = DaiShouDaoFuDaoJianJiLuDBO.GetOneData(dh)
        Assert.Equal(#5/2/2024#, daoJian.PaiJianRiQi)
        Assert.Equal("王五", daoJian.YeWuYuanXingMing)
    End Sub

    <Fact>
    Public Sub QianShou_DaoRu_MoBan()
        TestBase.QiDong()
        Dim dh = TestBase.XinDanHao()
        Using f As New 签收记录导入
            Tuo(f.DataGridView1, XieBiao("签收_" & dh & ".xlsx", "签收日期,单号,业务员工号,业务员姓名,操作员工号,操作员姓名",
                                         "2024-05-03," & dh & ",Y03,赵六,C01,李四"))
            f.CheckBox1.Checked = True ' only the template layout takes the unified date
            ' The file says 2024-05-03, but the stored 签收日期 must be the picked 5/10, which shows
            ' the picker's date replaced the file's date.
            f.DateTimePicker1.Value = #5/10/2024#
            Dian(f.Button2)
        End Using
        Dim jiLu = QianShouJiLuDBO.GetOneData(dh)
        Assert.Equal(#5/10/2024#, jiLu.QianShouRiQi)
        Assert.Equal("赵六", jiLu.YeWuYuanXingMing)
        ' The copy of the imported file is looked for under StartupPath, then the current year,
        ' then the month, then the named folder. CStr of the month has no leading zero, so month 5
        ' is "5" and not "05".
        Dim beifen = System.IO.Path.Combine(Application.StartupPath, CStr(Now.Year), CStr(Now.Month), "签收记录导入Excel的标题")
        Assert.NotEmpty(System.IO.Directory.GetFiles(beifen))
    End Sub

    <Fact>
    Public Sub QianShou_DaoRu_AnBiaoTouMingDuiYing()
        TestBase.QiDong()
        Dim dh = TestBase.XinDanHao()
        Using f As New 签收记录导入
            ' The columns are in another order than the template, and 备注 is added. 345-347 show
            ' that the values were matched by header name, not by position.
            Tuo(f.DataGridView1, XieBiao("签收2_" & dh & ".xlsx", "单号,备注,操作员姓名,签收日期,业务员姓名",
                                         dh & ",无,李四,2024-05-04,孙七"))
            Dian(f.Button2)
        End Using
        Dim jiLu = QianShouJiLuDBO.GetOneData(dh)
        Assert.Equal(#5/4/2024#, jiLu.QianShouRiQi)
        Assert.Equal("孙七", jiLu.YeWuYuanXingMing)
        Assert.Equal("李四", jiLu.CaoZuoYuanXingMing)
    End Sub

    <Fact>
    Public Sub XiaChe_DaoRu()
        TestBase.QiDong()
        Dim dh = TestBase.XinDanHao()
        Using f As New 下车记录导入
            ' JiaZai loads the file directly, and KaiShiDaoRu runs the import, with no drop and no
            ' click.
            f.JiaZai(XieBiao("下车_" & dh & ".xlsx", "单号,下车日期,重量,车签号", dh & ",2024-05-05,4,CQ88"))
            f.KaiShiDaoRu()
        End Using
        Dim jiLu = XiaCheJiLuDBO.GetOneData(dh)
        Assert.Equal(#5/5/2024#, jiLu.XiaCheRiQi)
        Assert.Equal("CQ88", jiLu.CheQianHao)
    End Sub

    <Fact>
    Public Sub XiaChe_MeiYouDanHaoLie_BuDaoRu()
        TestBase.QiDong()
        Dim dh = TestBase.XinDanHao()
        Using f As New 下车记录导入
            ' The number column is headed 运单, so the file has no 单号 column at all.
            f.JiaZai(XieBiao("下车2_" & dh & ".xlsx", "运单,下车日期,车签号", dh & ",2024-05-05,CQ88"))
            ' Calling QingXiaoXi once here, before the import, makes sure the string checked after
            ' KaiShiDaoRu holds only what this import produced.
            TestBase.QingXiaoXi()
            f.KaiShiDaoRu()
            Assert.Contains("没有单号列", TestBase.QingXiaoXi())
        End Using
        ' Isnothing returns True for a number that has a stored row (see the last test). False
        ' here means no 下车 record was written.
        Assert.False(XiaCheJiLuDBO.Isnothing(dh))
    End Sub

    <Fact>
    Public Sub DaiShouDaoFuDaoJian_DaoRu_WeiPaiJian()
        TestBase.QiDong()
        Dim dh = TestBase.XinDanHao()
        Using f As New 代收到付到件记录导入
            f.JiaZai(XieBiao("到件_" & dh & ".xlsx", "下车日期,单号,到付金额,代收金额,业务员姓名", "2024-05-06," & dh & ",12,30,周八"))
            f.KaiShiDaoRu()
        End Using
        Dim jiLu = DaiShouDaoFuDaoJianJiLuDBO.GetOneData(dh)
        Assert.Equal(12.0, jiLu.DaoFuJinE)
        Assert.Equal(30.0, jiLu.DaiShouJinE)
        ' The imported 到件 record is not marked as dispatched.
        Assert.False(DaiShouDaoFuDaoJianJiLuDBO.IsPaiJian(dh))
    End Sub

    <Fact>
    Public Sub DaiShouDaoFuShouJian_DaoRu()
        TestBase.QiDong()
        Dim dh = TestBase.XinDanHao()
        Using f As New 代收到付收件记录导入
            f.JiaZai(XieBiao("收件_" & dh & ".xlsx", "揽收日期,单号,到付金额,代收金额,客户编码", "2024-05-07," & dh & ",8,20,K7"))
            f.KaiShiDaoRu()
        End Using
        Dim jiLu = DaiShouDaoFuShouJianJiLuDBO.GetOneData(dh)
        Assert.Equal(20.0, jiLu.DaiShouJinE)
        Assert.Equal("K7", jiLu.KeHuBianMa)
    End Sub

    <Fact>
    Public Sub ShouGongLuDan_DaoRu()
        TestBase.QiDong()
        Dim dh = TestBase.XinDanHao()
        Using f As New 手工录单记录导入
            f.JiaZai(XieBiao("录单_" & dh & ".xlsx", "揽收日期,单号,省份,金额,客户名称,备注", "2024-05-08," & dh & ",浙江,15,某公司,加急"))
            f.KaiShiDaoRu()
        End Using
        Dim jiLu = ShouGongLuDanJiLuDBO.GetOneData(dh)
        Assert.Equal(15.0, jiLu.JinE)
        Assert.Equal("浙江", jiLu.ShengFen)
    End Sub

    ' ---- 系统账单导入 ----

    <Fact>
    Public Sub ZhongZhuanFei_DaoRu_GengXinZhiGaiTongLeiXing()
        TestBase.QiDong()
        Dim dh = TestBase.XinDanHao()
        ' Both files share this header, so the two imports differ only in their rows and in the
        ' mode chosen.
        Const biaotou As String = "揽收日期,账单生成日期,单号,中心重量,揽收重量,中转费,附加费,操作费,新疆仲费,收发类型"
        Using f As New 中转费账单导入
            ' Two rows with the same number differ only in 收发类型 (发件 with 中转费 5, 到件 with 6), so
            ' both must be stored as separate rows.
            Tuo(f.ListView1, XieBiao("中转费_" & dh & ".xlsx", biaotou, "2024-05-01,2024-05-09," & dh & ",1,1,5,0,0,0,发件", "2024-05-01,2024-05-09," & dh & ",1,1,6,0,0,0,到件"))
            Dian(f.Button3)
            ' SubItems(4) of a file's list item is its result text, 成功 or 失败.
            Assert.Equal("成功", f.ListView1.Items(0).SubItems(4).Text)
            ' The second file is imported with RadioButton1 checked. Its single 到件 row, with 中转费
            ' 9, must replace only the 到件 row.
            f.RadioButton1.Checked = True
            Tuo(f.ListView1, XieBiao("中转费2_" & dh & ".xlsx", biaotou, "2024-05-01,2024-05-09," & dh & ",1,1,9,0,0,0,到件"))
            Dian(f.Button3)
        End Using
        ' The rows for the number are sorted by 收发类型. There must be exactly two: 到件 now at 9 and
        ' 发件 still at 5, with no third row added by the update.
        Dim hang = ZhongZhuanFeiZhangDanDBO.GetAllTableData_DanHao(dh).Select("", "收发类型")
        Assert.Equal(2, hang.Length)
        Assert.Equal(9.0, CDbl(hang(0)("中转费")))
        Assert.Equal(5.0, CDbl(hang(1)("中转费")))
    End Sub

    <Fact>
    Public Sub ZhongZhuanFei_QueZhongZhuanFeiLie_JuJue()
        TestBase.QiDong()
        Dim dh = TestBase.XinDanHao()
        Using f As New 中转费账单导入
            ' The header has no 中转费 column (时效 is there instead), so the file is expected to fail
            ' as a whole.
            Tuo(f.ListView1, XieBiao("中转费3_" & dh & ".xlsx", "揽收日期,账单生成日期,单号,中心重量,揽收重量,附加费,操作费,新疆仲费,收发类型,时效",
                                     "2024-05-01,2024-05-09," & dh & ",1,1,0,0,0,发件,次日"))
            Dian(f.Button3)
            Assert.Equal("失败", f.ListView1.Items(0).SubItems(4).Text)
        End Using
        ' Isnothing is False, so no bill row exists for the number after the refused file.
        Assert.False(ZhongZhuanFeiZhangDanDBO.Isnothing(dh))
    End Sub

    <Fact>
    Public Sub CaoZuoFei_DaoRu_DanHaoJingQueDuiBi()
        TestBase.QiDong()
        Dim dh = TestBase.XinDanHao()
        Using f As New 操作费账单导入
            ' Two numbers, one being the other with a "9" appended. Each must keep its own amount
            ' (1 and 2), so a lookup that matched one number by the other's prefix would break
            ' 459-460.
            Tuo(f.ListView1, XieBiao("操作费_" & dh & ".xlsx", "单号,金额,业务员姓名,签收网点代码,签收网点名称",
                                     dh & "9,1,张三,571001,杭州", dh & ",2,张三,571001,杭州"))
            Dian(f.Button3)
        End Using
        Assert.Equal(1.0, CaoZuoFeiZhangDanDBO.GetOneData(dh & "9").JinE)
        Assert.Equal(2.0, CaoZuoFeiZhangDanDBO.GetOneData(dh).JinE)
    End Sub

    <Fact>
    Public Sub PaiJianFei_DaoRu()
        TestBase.QiDong()
        Dim dh = TestBase.XinDanHao()
        Using f As New 派件费账单导入
            Tuo(f.ListView1, XieBiao("派件费_" & dh & ".xlsx", "单号,派送费,始发网点代码,始发网点名称", dh & ",1.5,571001,杭州"))
            Dian(f.Button3)
        End Using
        Assert.Equal(1.5, PaiJianFeiZhangDanDBO.GetOneData(dh).PaiSongFei)
    End Sub

    <Fact>
    Public Sub TeShuPaiFei_DaoRu()
        TestBase.QiDong()
        Dim dh = TestBase.XinDanHao()
        Using f As New 特殊派费账单导入
            Tuo(f.ListView1, XieBiao("特殊派费_" & dh & ".xlsx", "账单生成日期,单号,件数,金额,业务员姓名,派送网点代码,派送网点名称",
                                     "2024-05-09," & dh & ",2,6,张三,571001,杭州"))
            Dian(f.Button3)
        End Using
        Assert.Equal(6.0, TeShuPaiFeiZhangDanDBO.GetOneData(dh).JinE)
    End Sub

    <Fact>
    Public Sub PaiJianDaiShou_DaoRu_XiTongJinE()
        TestBase.QiDong()
        Dim dh = TestBase.XinDanHao()
        Using f As New 派件代收账单
            Tuo(f.ListView1, XieBiao("派件代收_" & dh & ".xlsx", "单号,代收金额,支付类型,业务员姓名", dh & ",40,现金,张三"))
            Dian(f.Button3)
        End Using
        ' One 派件代收 import writes three places: the bill itself, the 到件 record's system amount and
        ' the 派件代收到付 bill.
        Assert.Equal(40.0, PaiJianDaiShouZhangDanDBO.GetOneData(dh).DaiShouJinE)
        Assert.Equal(40.0, DaiShouDaoFuDaoJianJiLuDBO.GetOneData(dh).XiTongDaiShouJinE)
        Assert.Equal(40.0, PaiJianDaiShouDaoFuZhangDanDBO.GetOneData(dh).DaiShouJinE)
    End Sub

    <Fact>
    Public Sub PaiJianDaoFu_DaoRu_XiTongJinE()
        TestBase.QiDong()
        Dim dh = TestBase.XinDanHao()
        Using f As New 派件到付账单导入
            Tuo(f.ListView1, XieBiao("派件到付_" & dh & ".xlsx", "单号,到付金额,业务员姓名", dh & ",25,张三"))
            Dian(f.Button3)
        End Using
        ' The 到付 import reaches the same three tables as the 代收 one, through 到付 fields.
        Assert.Equal(25.0, PaiJianDaoFuZhangDanDBO.GetOneData(dh).DaoFuJinE)
        Assert.Equal(25.0, DaiShouDaoFuDaoJianJiLuDBO.GetOneData(dh).XiTongDaoFuJinE)
        Assert.Equal(25.0, PaiJianDaiShouDaoFuZhangDanDBO.GetOneData(dh).DaoFuJinE)
    End Sub

    <Fact>
    Public Sub ShouJianDaiShou_DaoRu_XiTongJinE()
        TestBase.QiDong()
        Dim dh = TestBase.XinDanHao()
        Using f As New 收件代收账单导入
            Tuo(f.ListView1, XieBiao("收件代收_" & dh & ".xlsx", "单号,代收金额,客户代码,业务员姓名", dh & ",50,K9,张三"))
            Dian(f.Button3)
        End Using
        ' The 收件 bill import also sets the system 代收 amount of the 收件 record.
        Assert.Equal(50.0, FaJianDaiShouZhangDanDBO.GetOneData(dh).DaiShouJinE)
        Assert.Equal(50.0, DaiShouDaoFuShouJianJiLuDBO.GetOneData(dh).XiTongDaiShouJinE)
    End Sub

    ''' <summary>
    ''' Files dropped together from two folders are each sized and imported from their own folder;
    ''' a dropped folder leaves the list as it is.
    ''' </summary>
    <Fact>
    Public Sub ShouJianDaiShou_TuoLiangGeWenJianJia()
        TestBase.QiDong()
        Dim dh1 = TestBase.XinDanHao(), dh2 = TestBase.XinDanHao()
        Dim yi = XieBiao("收件代收_" & dh1 & ".xlsx", "单号,代收金额,客户代码,业务员姓名", dh1 & ",11,K9,张三")
        ' The second file is moved into a subfolder named after dh2, so the two dropped files lie
        ' in different folders.
        Dim er = System.IO.Path.Combine(MuLu, dh2)
        System.IO.Directory.CreateDirectory(er)
        er = System.IO.Path.Combine(er, "收件代收_" & dh2 & ".xlsx")
        System.IO.File.Move(XieBiao("收件代收_" & dh2 & ".xlsx", "单号,代收金额,客户代码,业务员姓名", dh2 & ",22,K9,张三"), er)
        Using f As New 收件代收账单导入
            ' Both paths are dropped in one event, making two list items.
            Tuo(f.ListView1, yi, er)
            ' Dropping the folder MuLu itself must add nothing, which the count of 2 then
            ' confirms.
            Tuo(f.ListView1, MuLu)
            Assert.Equal(2, f.ListView1.Items.Count)
            ' Every item is checked before the import, so both files take part.
            For Each x As ListViewItem In f.ListView1.Items
                x.Checked = True
            Next
            Dian(f.Button3)
        End Using
        Assert.Equal(11.0, FaJianDaiShouZhangDanDBO.GetOneData(dh1).DaiShouJinE)
        Assert.Equal(22.0, FaJianDaiShouZhangDanDBO.GetOneData(dh2).DaiShouJinE)
    End Sub

    ''' <summary>A stored record with an empty column fails to load, and the shared connection stays usable.</summary>
    <Fact>
    Public Sub ShouJianJiLu_KongLie_LianJieKeYong()
        TestBase.QiDong()
        Dim dh = TestBase.XinDanHao()
        ' A raw insert on the shared connection fills only DanHao, leaving the other columns
        ' empty.
        Using cmd As New SqlClient.SqlCommand("insert into DAISHOUDAOFUSHOU (DanHao) values (@p0)", 模块.ShuJuKu.sqlConnection)
            cmd.Parameters.AddWithValue("@p0", dh)
            cmd.ExecuteNonQuery()
        End Using
        ' Reading that incomplete row must throw, for any exception type.
        Assert.ThrowsAny(Of Exception)(Function() DaiShouDaoFuShouJianJiLuDBO.GetOneData(dh))
        ' The same shared connection answers the next query, and Isnothing is True because the row
        ' exists.
        Assert.True(DaiShouDaoFuShouJianJiLuDBO.Isnothing(dh))
    End Sub

    <Fact>
    Public Sub ShouJianDaoFu_DaoRu_XiTongJinE()
        TestBase.QiDong()
        Dim dh = TestBase.XinDanHao()
        Using f As New 发件到付账单导入
            Tuo(f.ListView1, XieBiao("收件到付_" & dh & ".xlsx", "单号,到付金额,业务员姓名", dh & ",18,张三"))
            Dian(f.Button3)
        End Using
        Assert.Equal(18.0, FaJianDaoFuZhangDanDBO.GetOneData(dh).DaoFuJinE)
        ' The 发件到付 import also sets the 收件 record's system 到付 amount.
        Assert.Equal(18.0, DaiShouDaoFuShouJianJiLuDBO.GetOneData(dh).XiTongDaoFuJinE)
    End Sub
End Class
