''' <summary>
''' The six analyses of 数据统计: records written through LanShouJiLuDBO / XiaCheJiLuDBO (the bases of
''' dbo.MeiRiLanShouFenXi and dbo.MeiRiJinGanFenXi) in 2031, each test on days or months no other
''' test uses; the form's Button3 run (count and weight, or inbound and outbound) over that range;
''' the chart's points checked. The monthly tests pick month items ("9" threw, "10"-"12"
''' became January) and put a record on the evening of a month's last day; 每月到车 must
''' open at all.
''' </summary>
Public Class ChartTests

    Private ReadOnly lanshoudanhao As New List(Of String)
    Private ReadOnly xiachedanhao As New List(Of String)

    Private Sub LanShou(ByVal riqi As Date, Optional ByVal zhongliang As Double = 1)
        Dim dh = TestBase.XinDanHao()
        Assert.True(LanShouJiLuDBO.Addonedata(New LanShouJiLu With {.DanHao = dh, .LanShouRiQi = riqi, .ZhongLiang = zhongliang}))
        lanshoudanhao.Add(dh)
    End Sub

    Private Sub XiaChe(ByVal riqi As Date, Optional ByVal zhongliang As Double = 1)
        Dim dh = TestBase.XinDanHao()
        Assert.True(XiaCheJiLuDBO.Addonedata(New XiaCheJiLu With {.DanHao = dh, .XiaCheRiQi = riqi, .ZhongLiang = zhongliang}))
        xiachedanhao.Add(dh)
    End Sub

    ''' <summary>
    ''' Shows the form (its Load runs), lets the test set the range, clicks the button and pumps
    ''' messages until the worker chain has ended, as the program's message loop would; then removes
    ''' the test's records again.
    ''' </summary>
    Private Sub YunXing(ByVal f As Form, ByVal fanwei As Action, ByVal anniu As Button, ByVal worker As System.ComponentModel.BackgroundWorker)
        Dim jiu = Threading.SynchronizationContext.Current
        Threading.SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
        Try
            f.Show()
            Application.DoEvents()
            fanwei()
            anniu.PerformClick()
            Dim xian = Now.AddSeconds(60)
            Do While worker.IsBusy
                Assert.True(Now < xian, "the analysis run did not finish")
                Application.DoEvents()
                Threading.Thread.Sleep(5)
            Loop
        Finally
            Threading.SynchronizationContext.SetSynchronizationContext(jiu)
            For Each dh In lanshoudanhao : LanShouJiLuDBO.DeleteOneData(dh) : Next
            For Each dh In xiachedanhao : XiaCheJiLuDBO.DeleteOneData(dh) : Next
        End Try
    End Sub

    ''' <summary>Values and axis labels of a series; labels only where the form sets them.</summary>
    Private Shared Sub Dian(ByVal s As System.Windows.Forms.DataVisualization.Charting.Series, ByVal zhi As Double(), Optional ByVal biaoqian As String() = Nothing)
        Assert.Equal(zhi, s.Points.Select(Function(p) p.YValues(0)).ToArray())
        If biaoqian IsNot Nothing Then Assert.Equal(biaoqian, s.Points.Select(Function(p) p.AxisLabel).ToArray())
    End Sub

    <Fact>
    Public Sub MeiRiLanJian()
        TestBase.QiDong()
        LanShou(#1/10/2031 8:00:00 AM#, 1.5)
        LanShou(#1/10/2031 3:00:00 PM#, 2.5)
        LanShou(#1/11/2031 11:30:00 PM#, 3)
        Using f As New 每日揽件数据分析
            YunXing(f, Sub()
                           f.DateTimePicker1.Value = #1/10/2031#
                           f.DateTimePicker2.Value = #1/11/2031#
                       End Sub, f.Button3, f.BackgroundWorker3)
            Dian(f.Chart2.Series("票数"), {2, 1}, {"2031-01-10", "2031-01-11"})
            Dian(f.Chart2.Series("重量"), {4, 3})
        End Using
    End Sub

    <Fact>
    Public Sub MeiYueLanJian()
        TestBase.QiDong()
        LanShou(#9/1/2031#, 1)
        LanShou(#9/30/2031 11:30:00 PM#, 2)
        LanShou(#10/15/2031 10:00:00 AM#, 5)
        Using f As New 每月揽件数据分析
            YunXing(f, Sub()
                           f.ComboBox1.Text = "2031"
                           f.ComboBox2.SelectedItem = "9"
                           f.ComboBox3.Text = "2031"
                           f.ComboBox4.SelectedItem = "10"
                       End Sub, f.Button3, f.BackgroundWorker3)
            Dian(f.Chart2.Series("票数"), {2, 1}, {"2031年09月", "2031年10月"})
            Dian(f.Chart2.Series("重量"), {3, 5})
        End Using
    End Sub

    <Fact>
    Public Sub MeiRiDaoChe()
        TestBase.QiDong()
        XiaChe(#1/10/2031 8:00:00 AM#, 1.5)
        XiaChe(#1/10/2031 3:00:00 PM#, 2.5)
        XiaChe(#1/11/2031 11:30:00 PM#, 3)
        Using f As New 每日到车件数据分析
            YunXing(f, Sub()
                           f.DateTimePicker1.Value = #1/10/2031#
                           f.DateTimePicker2.Value = #1/11/2031#
                       End Sub, f.Button3, f.BackgroundWorker3)
            Dian(f.Chart2.Series("票数"), {2, 1}, {"2031-01-10", "2031-01-11"})
            Dian(f.Chart2.Series("重量"), {4, 3})
        End Using
    End Sub

    <Fact>
    Public Sub MeiYueDaoChe()
        TestBase.QiDong()
        XiaChe(#9/2/2031#, 1)
        XiaChe(#9/30/2031 11:30:00 PM#, 2)
        XiaChe(#10/31/2031 8:00:00 PM#, 5)
        Using f As New 每月到车件数据分析
            YunXing(f, Sub()
                           f.ComboBox1.Text = "2031"
                           f.ComboBox2.SelectedItem = "9"
                           f.ComboBox3.Text = "2031"
                           f.ComboBox4.SelectedItem = "10"
                       End Sub, f.Button3, f.BackgroundWorker3)
            Dian(f.Chart2.Series("维修件数"), {2, 1}, {"2031年09月", "2031年10月"})
            Dian(f.Chart2.Series("不合格件数"), {3, 5})
        End Using
    End Sub

    <Fact>
    Public Sub MeiRiJinChuGang()
        TestBase.QiDong()
        XiaChe(#6/10/2031 9:00:00 AM#)
        XiaChe(#6/10/2031 6:00:00 PM#)
        XiaChe(#6/11/2031 11:30:00 PM#)
        LanShou(#6/11/2031 11:30:00 PM#)
        Using f As New 每日进出港数分析
            YunXing(f, Sub()
                           f.DateTimePicker1.Value = #6/10/2031#
                           f.DateTimePicker2.Value = #6/11/2031#
                       End Sub, f.Button3, f.BackgroundWorker3)
            Dian(f.Chart2.Series("柱子"), {2, 1}, {"2031-06-10", "2031-06-11"})
            Dian(f.Chart2.Series("柱子2"), {0, 1})
        End Using
    End Sub

    <Fact>
    Public Sub MeiYueJinChuGang()
        TestBase.QiDong()
        XiaChe(#11/30/2031 11:30:00 PM#)
        XiaChe(#12/5/2031#)
        LanShou(#12/31/2031 11:30:00 PM#)
        Using f As New 每月进出港数分析
            ' The run is started here; the second click, on other months while it runs, changes nothing.
            YunXing(f, Sub()
                           f.ComboBox1.Text = "2031"
                           f.ComboBox2.SelectedItem = "11"
                           f.ComboBox3.Text = "2031"
                           f.ComboBox4.SelectedItem = "12"
                           f.Button3.PerformClick()
                           f.ComboBox2.SelectedItem = "1"
                           f.ComboBox4.SelectedItem = "2"
                       End Sub, f.Button3, f.BackgroundWorker3)
            Dian(f.Chart2.Series("进港数"), {1, 1}, {"2031年11月", "2031年12月"})
            Dian(f.Chart2.Series("出港数"), {0, 1})
        End Using
    End Sub
End Class
