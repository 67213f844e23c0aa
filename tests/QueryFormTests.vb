''' <summary>
''' The record and bill query forms of 本地数据查询 and 系统账单查询: a record written through its DBO's
''' Addonedata is in the grid after the form's own query; 导出 to .xlsx; 手工录单's date range.
''' </summary>
Public Class QueryFormTests

    ''' <summary>Pickers from yesterday to tomorrow (today's records fall inside every DBO's bounds).</summary>
    Private Shared Sub RiQi(ByVal riqi1 As DateTimePicker, ByVal riqi2 As DateTimePicker, Optional ByVal cong As Integer = -1, Optional ByVal dao As Integer = 1)
        ' Both offsets count whole days from Today, which is at midnight. The defaults give
        ' yesterday to tomorrow, and -1, 0 gives yesterday to today at 00:00.
        riqi1.Value = Today.AddDays(cong)
        riqi2.Value = Today.AddDays(dao)
    End Sub

    ''' <summary>True when a grid row holds danhao in column lie.</summary>
    Private Shared Function YouDanHao(ByVal grid As DataGridView, ByVal lie As String, ByVal danhao As String) As Boolean
        For Each r As DataGridViewRow In grid.Rows
            ' Nothing & "" is "", so an empty cell compares as empty text. Only the cell value is
            ' trimmed, not danhao, and a column name the grid lacks throws.
            If Trim(CStr(r.Cells(lie).Value & "")) = danhao Then Return True
        Next
        Return False
    End Function

    <Fact>
    Public Sub LanShouJiLu_ChaXun()
        TestBase.QiDong()
        Dim dh = TestBase.XinDanHao()
        ' Only DanHao is set, so whatever date Addonedata stores has to fall in yesterday to
        ' tomorrow for the record to be listed.
        Assert.True(LanShouJiLuDBO.Addonedata(New LanShouJiLu With {.DanHao = dh}))
        Using f As New 揽收记录查询
            RiQi(f.DateTimePicker1, f.DateTimePicker2)
            ' ChaXun is called directly on a form that is never shown, and the grid is filled from
            ' it.
            f.ChaXun()
            Assert.True(YouDanHao(f.DataGridView1, "单号", dh))
        End Using
    End Sub

    ''' <summary>Each button of the 本地数据查询 toolbar opens the query form of the permission that enables it.</summary>
    <Fact>
    Public Sub GongJuLan_AnNiuDuiYingQuanXian()
        TestBase.QiDong()
        ' Form1's default instance is shown so that its toolbar can open child forms.
        Dim zhu As Form1 = teldalin.My.MyProject.Forms.Form1
        zhu.Show()
        Dim gj As 本地数据查询 = zhu.mymdi_bendishujuchaxun
        ' The names are in button order: button i+1 must open the form whose flag is ming(i) &
        ' "_mdi".
        Dim ming() As String = {"lanshoudaoru", "xiachedaoru", "paijiandaoru", "qianshoudaoru", "shoujiandaishoudaofudaoru", "daishoudaofudaoru", "shougongludandaoru"}
        For i As Integer = 0 To ming.Length - 1
            ' Each private click handler PngButtonLableN_CBtnClick is found by name and invoked
            ' with the toolbar as sender.
            gj.GetType().GetMethod("PngButtonLable" & (i + 1) & "_CBtnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(gj, {gj, EventArgs.Empty})
            ' The flag <name>_mdi, read by CallByName, must be True after the click. The message
            ' gives the button number that failed.
            Assert.True(CBool(CallByName(gj, ming(i) & "_mdi", CallType.Get)), "button " & (i + 1))
            ' The opened form, reached through <name>_mdi_tabpack, is closed before the next
            ' button is tried.
            CType(CallByName(gj, ming(i) & "_mdi_tabpack", CallType.Get), teldalin.TabPage).Form.Close()
        Next
        zhu.Hide()
    End Sub

    <Fact>
    Public Sub XiaCheJiLu_ChaXun()
        TestBase.QiDong()
        Dim dh = TestBase.XinDanHao()
        Assert.True(XiaCheJiLuDBO.Addonedata(New XiaCheJiLu With {.DanHao = dh}))
        Dim xiawu = TestBase.XinDanHao()
        ' This record is dated today at 15:00, later than the Today value a picker gets.
        Assert.True(XiaCheJiLuDBO.Addonedata(New XiaCheJiLu With {.DanHao = xiawu, .XiaCheRiQi = Today.AddHours(15)}))
        Using f As New 下车记录查询
            RiQi(f.DateTimePicker1, f.DateTimePicker2)
            f.ChaXun()
            Assert.True(YouDanHao(f.DataGridView1, "单号", dh))
            ' A record of the afternoon of the last picked day is listed, by the query and its export form.
            RiQi(f.DateTimePicker1, f.DateTimePicker2, -1, 0)
            f.ChaXun()
            Assert.True(YouDanHao(f.DataGridView1, "单号", xiawu))
            ' ChaXun_DaoRuTrim must list the afternoon record over the same range as ChaXun.
            f.ChaXun_DaoRuTrim()
            Assert.True(YouDanHao(f.DataGridView1, "单号", xiawu))
        End Using
    End Sub

    <Fact>
    Public Sub PaiJianJiLu_ChaXun()
        TestBase.QiDong()
        Dim dh = TestBase.XinDanHao()
        Assert.True(PaiJianJiLuDBO.Addonedata(New PaiJianJiLu With {.DanHao = dh}))
        Using f As New 派件记录查询
            RiQi(f.DateTimePicker1, f.DateTimePicker2)
            f.ChaXun()
            Assert.True(YouDanHao(f.DataGridView1, "单号", dh))
        End Using
    End Sub

    <Fact>
    Public Sub QianShouJiLu_ChaXun()
        TestBase.QiDong()
        Dim dh = TestBase.XinDanHao()
        Assert.True(QianShouJiLuDBO.Addonedata(New QianShouJiLu With {.DanHao = dh}))
        Using f As New 签收记录查询
            RiQi(f.DateTimePicker1, f.DateTimePicker2)
            f.ChaXun()
            ' The 签收 grid shows the number in 订单号, not 单号.
            Assert.True(YouDanHao(f.DataGridView1, "订单号", dh))
        End Using
    End Sub

    <Fact>
    Public Sub DaiShouDaoFuDaoJianJiLu_ChaXun()
        TestBase.QiDong()
        Dim dh = TestBase.XinDanHao()
        Assert.True(DaiShouDaoFuDaoJianJiLuDBO.Addonedata(New DaiShouDaoFuDaoJianJiLu With {.DanHao = dh}))
        Using f As New 代收到付到件记录查询
            RiQi(f.DateTimePicker1, f.DateTimePicker2)
            f.ChaXun()
            ' This grid's number column is named DanHao.
            Assert.True(YouDanHao(f.DataGridView1, "DanHao", dh))
        End Using
    End Sub

    <Fact>
    Public Sub DaiShouDaoFuShouJianJiLu_ChaXun()
        TestBase.QiDong()
        Dim dh = TestBase.XinDanHao()
        Assert.True(DaiShouDaoFuShouJianJiLuDBO.Addonedata(New DaiShouDaoFuShouJianJiLu With {.DanHao = dh}))
        Using f As New 代收到付收件记录查询
            RiQi(f.DateTimePicker1, f.DateTimePicker2)
            f.ChaXun()
            Assert.True(YouDanHao(f.DataGridView1, "DanHao", dh))
        End Using
    End Sub

    <Fact>
    Public Sub ShouGongLuDanJiLu_ChaXun_DanHao()
        TestBase.QiDong()
        Dim dh = TestBase.XinDanHao()
        Assert.True(ShouGongLuDanJiLuDBO.Addonedata(New ShouGongLuDanJiLu With {.DanHao = dh}))
        Using f As New 手工录单记录查询
            f.TextBox1.Text = dh
            ' The query is by the number typed in TextBox1, not by the pickers.
            f.ChaXun_DanHao()
            Assert.True(YouDanHao(f.DataGridView1, "单号", dh))
        End Using
    End Sub

    ''' <summary>a record dated between the two picked days is in the range, not only the end days.</summary>
    <Fact>
    Public Sub ShouGongLuDanJiLu_ChaXun_ZhongJianRi()
        TestBase.QiDong()
        Dim dh = TestBase.XinDanHao()
        ' The record is dated yesterday, and the range runs from two days ago to today, so
        ' yesterday is the middle day and neither end.
        Assert.True(ShouGongLuDanJiLuDBO.Addonedata(New ShouGongLuDanJiLu With {.DanHao = dh, .DaoRuRiQi = Today.AddDays(-1)}))
        Using f As New 手工录单记录查询
            RiQi(f.DateTimePicker1, f.DateTimePicker2, -2, 0)
            f.ChaXun()
            Assert.True(YouDanHao(f.DataGridView1, "单号", dh))
        End Using
    End Sub

    ''' <summary>删除 passes 手工录单's key, the selected row's 序号, to DeleteOneData after 确认提示.</summary>
    <Fact>
    Public Sub ShouGongLuDanJiLu_ShanChu()
        TestBase.QiDong()
        Dim dh = TestBase.XinDanHao()
        Assert.True(ShouGongLuDanJiLuDBO.Addonedata(New ShouGongLuDanJiLu With {.DanHao = dh}))
        Using f As New 手工录单记录查询
            f.TextBox1.Text = dh
            f.ChaXun_DanHao()
            ' The first row must be the current row, since 删除 acts on the selected row.
            f.DataGridView1.CurrentCell = f.DataGridView1.Rows(0).Cells(0)
            ' OK is the answer TestBase gives to the 确认提示 that ShanChu shows.
            TestBase.QueRen = DialogResult.OK
            f.ShanChu()
            ' After the delete the grid is empty, and 731 shows the row is gone from the table
            ' too.
            Assert.Equal(0, f.DataGridView1.Rows.Count)
        End Using
        Assert.Equal(0, ShouGongLuDanJiLuDBO.GetAllTableData_DanHao(dh).Rows.Count)
    End Sub

    <Fact>
    Public Sub ZhongZhuanFeiZhangDan_ChaXun()
        TestBase.QiDong()
        Dim dh = TestBase.XinDanHao()
        Assert.True(ZhongZhuanFeiZhangDanDBO.Addonedata(New ZhongZhuanFeiZhangDan With {.DanHao = dh, .DaoRuRiQi = Today, .LanShouRiQi = Today, .ZhangDanShengChengRiQi = Today}))
        Using f As New 中转费账单查询
            RiQi(f.DateTimePicker1, f.DateTimePicker2)
            f.ChaXun()
            Assert.True(YouDanHao(f.DataGridView1, "单号", dh))
        End Using
    End Sub

    ''' <summary>查询 lists a bill over its 账单生成日期, 按导入日期 over its import day (导入日期).</summary>
    <Fact>
    Public Sub PaiJianFeiZhangDan_ChaXun()
        TestBase.QiDong()
        Dim dh = TestBase.XinDanHao()
        ' The 账单生成日期 is 8 days ago, and the range -9 to -7 holds it but not today.
        Assert.True(PaiJianFeiZhangDanDBO.Addonedata(New PaiJianFeiZhangDan With {.DanHao = dh, .ZhangDanShengChengRiQi = Today.AddDays(-8)}))
        Using f As New 派件费账单查询
            RiQi(f.DateTimePicker1, f.DateTimePicker2, -9, -7)
            f.ChaXun()
            Assert.True(YouDanHao(f.DataGridView1, "单号", dh))
            ' The range is back to yesterday to tomorrow, which holds today. So 按导入日期 lists the
            ' bill only if its 导入日期 is today, whatever its 账单生成日期.
            RiQi(f.DateTimePicker1, f.DateTimePicker2)
            f.ChaXun_DaoRuTrim()
            Assert.True(YouDanHao(f.DataGridView1, "单号", dh))
        End Using
    End Sub

    ''' <summary>the 导入日期 range is sent as dates SQL Server reads.</summary>
    <Fact>
    Public Sub TeShuPaiFeiZhangDan_ChaXun()
        TestBase.QiDong()
        Dim dh = TestBase.XinDanHao()
        Assert.True(TeShuPaiFeiZhangDanDBO.Addonedata(New TeShuPaiFeiZhangDan With {.DanHao = dh}))
        Using f As New 特殊派费账单查询
            RiQi(f.DateTimePicker1, f.DateTimePicker2)
            f.ChaXun()
            ' This form shows the number in 账单单号.
            Assert.True(YouDanHao(f.DataGridView1, "账单单号", dh))
        End Using
    End Sub

    <Fact>
    Public Sub CaoZuoFeiZhangDan_ChaXun()
        TestBase.QiDong()
        Dim dh = TestBase.XinDanHao()
        Assert.True(CaoZuoFeiZhangDanDBO.Addonedata(New CaoZuoFeiZhangDan With {.DanHao = dh}))
        Using f As New 操作费账单查询
            RiQi(f.DateTimePicker1, f.DateTimePicker2)
            f.ChaXun()
            Assert.True(YouDanHao(f.DataGridView1, "DanHao", dh))
        End Using
    End Sub

    <Fact>
    Public Sub PaiJianDaiShouZhangDan_ChaXun()
        TestBase.QiDong()
        Dim dh = TestBase.XinDanHao()
        Assert.True(PaiJianDaiShouZhangDanDBO.Addonedata(New PaiJianDaiShouZhangDan With {.DanHao = dh}))
        Using f As New 派件代收账单查询
            RiQi(f.DateTimePicker1, f.DateTimePicker2)
            f.ChaXun()
            Assert.True(YouDanHao(f.DataGridView1, "DanHao", dh))
        End Using
    End Sub

    <Fact>
    Public Sub PaiJianDaiShouDaoFuZhangDan_ChaXun_HeBing()
        TestBase.QiDong()
        Dim dh = TestBase.XinDanHao()
        Assert.True(PaiJianDaiShouDaoFuZhangDanDBO.Addonedata(New PaiJianDaiShouDaoFuZhangDan With {.DanHao = dh}))
        Using f As New 派件代收账单查询
            RiQi(f.DateTimePicker1, f.DateTimePicker2)
            ' A bill written by PaiJianDaiShouDaoFuZhangDanDBO is listed by 派件代收账单查询 through
            ' ChaXun_HeBing, in its 单号 column.
            f.ChaXun_HeBing()
            Assert.True(YouDanHao(f.DataGridView1, "单号", dh))
        End Using
    End Sub

    <Fact>
    Public Sub PaiJianDaoFuZhangDan_ChaXun()
        TestBase.QiDong()
        Dim dh = TestBase.XinDanHao()
        Assert.True(PaiJianDaoFuZhangDanDBO.Addonedata(New PaiJianDaoFuZhangDan With {.DanHao = dh}))
        Using f As New 派件到付账单查询
            RiQi(f.DateTimePicker1, f.DateTimePicker2)
            f.ChaXun()
            Assert.True(YouDanHao(f.DataGridView1, "DanHao", dh))
        End Using
    End Sub

    <Fact>
    Public Sub FaJianDaiShouZhangDan_ChaXun()
        TestBase.QiDong()
        Dim dh = TestBase.XinDanHao()
        Assert.True(FaJianDaiShouZhangDanDBO.Addonedata(New FaJianDaiShouZhangDan With {.DanHao = dh}))
        Using f As New 收件代收账单查询
            RiQi(f.DateTimePicker1, f.DateTimePicker2)
            f.ChaXun()
            Assert.True(YouDanHao(f.DataGridView1, "DanHao", dh))
        End Using
    End Sub

    <Fact>
    Public Sub FaJianDaoFuZhangDan_ChaXun()
        TestBase.QiDong()
        Dim dh = TestBase.XinDanHao()
        Assert.True(FaJianDaoFuZhangDanDBO.Addonedata(New FaJianDaoFuZhangDan With {.DanHao = dh}))
        Dim xiawu = TestBase.XinDanHao()
        ' This bill's 账单生成日期 is today at 15:00, so with the range ending today it lies after the
        ' end picker's midnight value.
        Assert.True(FaJianDaoFuZhangDanDBO.Addonedata(New FaJianDaoFuZhangDan With {.DanHao = xiawu, .ZhangDanShengChengRiQi = Today.AddHours(15)}))
        Using f As New 收件到付账单查询
            RiQi(f.DateTimePicker1, f.DateTimePicker2)
            f.ChaXun()
            Assert.True(YouDanHao(f.DataGridView1, "单号", dh))
            ' A bill made in the afternoon of the last picked day is listed too.
            RiQi(f.DateTimePicker1, f.DateTimePicker2, -1, 0)
            f.ChaXun()
            Assert.True(YouDanHao(f.DataGridView1, "单号", xiawu))
        End Using
    End Sub

    ''' <summary>
    ''' 导出 to a name ending in .xlsx writes an .xlsx workbook. The save dialog (Mono's own
    ''' form) is answered by TestBase with the file name and its 保存 button.
    ''' </summary>
    <Fact>
    Public Sub DaoChu_xlsx()
        TestBase.QiDong()
        Dim dh = TestBase.XinDanHao()
        Assert.True(LanShouJiLuDBO.Addonedata(New LanShouJiLu With {.DanHao = dh}))
        Dim lujing = IO.Path.Combine(IO.Path.GetTempPath(), dh & ".xlsx")
        Using f As New 揽收记录查询
            f.TextBox1.Text = dh
            f.ChaXun_DanHao()
            ' BaoCunLuJing is the file name TestBase gives the save dialog.
            TestBase.BaoCunLuJing = lujing
            Try
                f.DaoChu()
            Finally
                ' It is cleared in Finally even when DaoChu throws, so no later dialog is answered
                ' with this path.
                TestBase.BaoCunLuJing = Nothing
            End Try
        End Using
        Using s = IO.File.OpenRead(lujing)
            ' Opening the file as an XSSFWorkbook fails unless it really is .xlsx.
            Dim sheet = New NPOI.XSSF.UserModel.XSSFWorkbook(s).GetSheetAt(0)
            ' Column 3 holds 单号, with its header in row 0 and the one record in row 1.
            Assert.Equal("单号", sheet.GetRow(0).GetCell(3).StringCellValue)
            Assert.Equal(dh, sheet.GetRow(1).GetCell(3).StringCellValue)
        End Using
        ' The exported file is removed from the temp folder after the check.
        IO.File.Delete(lujing)
    End Sub
End Class
