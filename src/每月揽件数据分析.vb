''' <summary>
''' Charts pickups (dbo.MeiRiLanShouFenXi) per month over the months picked in the year and month
''' boxes, one month per background run, as 每月到车件数据分析 does for arrivals. Button1 plots
''' counts and Button2 weights in Chart1; Button3 plots both in Chart2. Each RunWorkerCompleted
''' appends the month's point, moves the cursor s起始时间 on by a month and restarts its worker
''' until the end month is passed.
''' </summary>
Public Class 每月揽件数据分析
    Private s起始时间 As Date
    Private s截止时间 As Date
    Private l件数 As Long
    Private dZhongLiang As Double

    Private Sub 每月揽件数据分析_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Form1.mymdi_daishoudaofu.meiyuelanshou_mdi = False
    End Sub

    Private Sub 每月揽件数据分析_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ComboBox1.Text = Now.Year & "年"
        ComboBox2.Text = Now.Month & "月"
        ComboBox3.Text = Now.Year & "年"
        ComboBox4.Text = Now.Month & "月"
    End Sub

    ''' <summary>
    ''' Reads the boxes ("2024年" or "2024", "5月" or "5") into the 1st of the start and end months
    ''' and sets the cursor; False (with a message) when the start month is later than the end month.
    ''' </summary>
    Private Function QuFanWei() As Boolean
        s起始时间 = CDate(Mid(ComboBox1.Text, 1, 4) & "-" & Val(ComboBox2.Text) & "-1")
        s截止时间 = CDate(Mid(ComboBox3.Text, 1, 4) & "-" & Val(ComboBox4.Text) & "-1")
        If s起始时间 > s截止时间 Then
            Dim tixing As New 提示("起始月份不能晚于截止月份!", "提示")
            tixing.ShowDialog()
            Return False
        End If
        MyProgress1.SetLeiXing = 0
        MyProgress1.SetNeiRong = "数据处理中..."
        MyProgress1.GengXinWeiZhi()
        MyProgress1.Visible = True
        Return True
    End Function

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Chart1.Visible = True
        Chart2.Visible = False
        If BackgroundWorker1.IsBusy OrElse Not QuFanWei() Then Exit Sub
        Chart1.Series("数据").Points.Clear()
        BackgroundWorker1.RunWorkerAsync()
    End Sub
    ''' <summary>From the 1st of the cursor's month to 23:59:59 of its last day.</summary>
    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        l件数 = 0
        l件数 = MeiRiLanShouFenXiDBO.GetTableJiShu1(s起始时间, s起始时间.AddMonths(1).AddSeconds(-1))
    End Sub
    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        Chart1.Series("数据").Points.Add(l件数)
        Chart1.Series("数据").Points(Chart1.Series("数据").Points.Count - 1).AxisLabel = Format(s起始时间, "yyyy年MM月")
        s起始时间 = s起始时间.AddMonths(1)
        If s截止时间 >= s起始时间 Then
            BackgroundWorker1.RunWorkerAsync()
        Else
            MyProgress1.Visible = False
        End If
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Chart1.Visible = True
        Chart2.Visible = False
        If BackgroundWorker2.IsBusy OrElse Not QuFanWei() Then Exit Sub
        Chart1.Series("数据").Points.Clear()
        BackgroundWorker2.RunWorkerAsync()
    End Sub
    Private Sub BackgroundWorker2_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker2.DoWork
        dZhongLiang = 0
        dZhongLiang = MeiRiLanShouFenXiDBO.GetTableZhongLiang(s起始时间, s起始时间.AddMonths(1).AddSeconds(-1))
    End Sub
    Private Sub BackgroundWorker2_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker2.RunWorkerCompleted
        Chart1.Series("数据").Points.Add(dZhongLiang)
        Chart1.Series("数据").Points(Chart1.Series("数据").Points.Count - 1).AxisLabel = Format(s起始时间, "yyyy年MM月")
        s起始时间 = s起始时间.AddMonths(1)
        If s截止时间 >= s起始时间 Then
            BackgroundWorker2.RunWorkerAsync()
        Else
            MyProgress1.Visible = False
        End If
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Chart1.Visible = False
        Chart2.Visible = True
        If BackgroundWorker3.IsBusy OrElse Not QuFanWei() Then Exit Sub
        Chart2.Series("票数").Points.Clear()
        Chart2.Series("重量").Points.Clear()
        BackgroundWorker3.RunWorkerAsync()
    End Sub
    Private Sub BackgroundWorker3_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker3.DoWork
        dZhongLiang = 0
        dZhongLiang = MeiRiLanShouFenXiDBO.GetTableZhongLiang(s起始时间, s起始时间.AddMonths(1).AddSeconds(-1))
        l件数 = 0
        l件数 = MeiRiLanShouFenXiDBO.GetTableJiShu1(s起始时间, s起始时间.AddMonths(1).AddSeconds(-1))
    End Sub
    Private Sub BackgroundWorker3_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker3.RunWorkerCompleted
        Chart2.Series("票数").Points.Add(l件数)
        Chart2.Series("票数").Points(Chart2.Series("票数").Points.Count - 1).AxisLabel = Format(s起始时间, "yyyy年MM月")
        Chart2.Series("重量").Points.Add(dZhongLiang)
        s起始时间 = s起始时间.AddMonths(1)
        If s截止时间 >= s起始时间 Then
            BackgroundWorker3.RunWorkerAsync()
        Else
            MyProgress1.Visible = False
        End If
    End Sub
End Class
