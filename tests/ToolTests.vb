''' <summary>
''' 工具箱's Excel表格合并 in both modes, the internet time from the web-host stand-in (127.0.0.1:18080,
''' started by tests/run.sh), MD5 and the machine ids.
''' </summary>
Public Class ToolTests
    Private Shared ReadOnly YinCang As Reflection.BindingFlags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic

    ''' <summary>A workbook of header 单号/重量 and the given rows.</summary>
    Private Shared Sub XieBiao(ByVal lujing As String, ByVal book As NPOI.SS.UserModel.IWorkbook, ParamArray hangs As Object())
        Dim sheet = book.CreateSheet("Sheet1")
        sheet.CreateRow(0).CreateCell(0).SetCellValue("单号")
        sheet.GetRow(0).CreateCell(1).SetCellValue("重量")
        For i As Integer = 0 To hangs.Length - 1 Step 2
            sheet.CreateRow(i \ 2 + 1).CreateCell(0).SetCellValue(CStr(hangs(i)))
            sheet.GetRow(i \ 2 + 1).CreateCell(1).SetCellValue(CDbl(hangs(i + 1)))
        Next
        Using fs As New IO.FileStream(lujing, IO.FileMode.Create)
            book.Write(fs)
        End Using
    End Sub

    ''' <summary>
    ''' Lists a.xlsx and b.xls of a new folder in Excel表格合并's ListView2 (as its move button does),
    ''' picks the mode and presses 生成表格; the save dialog is answered with chuLu.
    ''' </summary>
    Private Shared Function HeBing(ByVal meiGongZuoBiao As Boolean, ByVal chuLu As String) As NPOI.SS.UserModel.ISheet
        TestBase.QiDong()
        Dim mulu As String = IO.Path.Combine(IO.Path.GetTempPath(), "hebing" & TestBase.XinDanHao())
        IO.Directory.CreateDirectory(mulu)
        XieBiao(IO.Path.Combine(mulu, "a.xlsx"), New NPOI.XSSF.UserModel.XSSFWorkbook(), "A1", 1.5, "A2", 2)
        XieBiao(IO.Path.Combine(mulu, "b.xls"), New NPOI.HSSF.UserModel.HSSFWorkbook(), "B1", 3)
        chuLu = IO.Path.Combine(mulu, chuLu)
        Using f As New Excel表格合并
            f.Show()
            f.GetType().GetField("所选文件夹", YinCang).SetValue(f, mulu)
            For Each ming As String In {"a.xlsx", "b.xls"}
                Dim lvi As New ListViewItem
                lvi.SubItems.Add(f.ListView2.Items.Count + 1)
                lvi.SubItems.Add(ming)
                lvi.SubItems.Add("1Kb")
                f.ListView2.Items.Add(lvi)
            Next
            f.RadioButton2.Checked = meiGongZuoBiao
            TestBase.QingXiaoXi()
            TestBase.BaoCunLuJing = chuLu
            Try
                f.Button4.PerformClick()
            Finally
                TestBase.BaoCunLuJing = Nothing
            End Try
            Assert.Contains("数据已生成！", TestBase.QingXiaoXi())
        End Using
        Dim sheet As NPOI.SS.UserModel.ISheet
        Using s = IO.File.OpenRead(chuLu)
            sheet = NPOI.SS.UserModel.WorkbookFactory.Create(s).GetSheetAt(0)
        End Using
        ' the folder stays: Mono's file dialog remembers it as its last folder, and a later save
        ' dialog opened on a deleted folder no longer saves
        Return sheet
    End Function

    <Fact>
    Public Sub HeBing_ZhiDaoChu()
        Dim sheet = HeBing(False, "合并.xlsx")
        Assert.Equal(3, sheet.LastRowNum)
        Assert.Equal("单号", sheet.GetRow(0).GetCell(0).StringCellValue)
        Assert.Equal("A2", sheet.GetRow(2).GetCell(0).StringCellValue)
        Assert.Equal("B1", sheet.GetRow(3).GetCell(0).StringCellValue)
        Assert.Equal(3.0, sheet.GetRow(3).GetCell(1).NumericCellValue)
    End Sub

    <Fact>
    Public Sub HeBing_MeiGongZuoBiao()
        Dim sheet = HeBing(True, "合并.xls")
        Assert.Equal(3, sheet.LastRowNum)
        Assert.Equal("重量", sheet.GetRow(0).GetCell(1).StringCellValue)
        Assert.Equal("A1", sheet.GetRow(1).GetCell(0).StringCellValue)
        Assert.Equal("B1", sheet.GetRow(3).GetCell(0).StringCellValue)
    End Sub

    <Fact>
    Public Sub BeiJingShiJian()
        TestBase.QiDong()
        Assert.InRange(InternetTimer.GetBeijingTime(), Now.AddMinutes(-1), Now.AddMinutes(1))
    End Sub

    ''' <summary>No time page: the fallback date, not an exception.</summary>
    <Fact>
    Public Sub BeiJingShiJian_WuFuWu()
        TestBase.QiDong()
        Dim wangzhi As String = 模块.PeiZhi.GetINI("北京时间", "网址", "")
        模块.PeiZhi.WriteINI("北京时间", "网址", "http://127.0.0.1:1/time.asp")
        Try
            Assert.Equal(DateTime.MinValue, InternetTimer.GetBeijingTime())
        Finally
            模块.PeiZhi.WriteINI("北京时间", "网址", wangzhi)
        End Try
    End Sub

    <Fact>
    Public Sub MD5_WenJian()
        Dim lujing As String = IO.Path.GetTempFileName()
        IO.File.WriteAllText(lujing, "abc")
        Assert.Equal("90-01-50-98-3C-D2-4F-B0-D6-96-3F-7D-28-E1-7F-72", MD5.Getmd5(lujing))
        IO.File.Delete(lujing)
        Assert.Equal("", MD5.Getmd5(lujing))
    End Sub

    <Fact>
    Public Sub JiQiMa()
        Assert.Matches("^[0-9A-F]{16}$", 模块.HuoQuCpuId())
        Assert.Matches("^([0-9A-F]{2}:){5}[0-9A-F]{2}$", 模块.HuoQuMac())
    End Sub
End Class
