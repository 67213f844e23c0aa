''' <summary>
''' Charts arrivals (dbo.MeiRiJinGanFenXi) per day over the range in the two date pickers, one day
''' per background run, as 每日揽件数据分析 does for pickups. Button1 plots counts and Button2
''' weights in Chart1; Button3 plots both in Chart2. Each RunWorkerCompleted appends the day's point,
''' moves the cursor DanRiEndData on by a day and restarts its worker until the end date is passed.
''' </summary>
Public Class 每日到车件数据分析

    ''' <summary>
    ''' Shared by all three workers. It is assigned only in QuFanWei and in the three completed
    ''' handlers, and each DoWork reads it on the worker thread.
    ''' </summary>
    Dim DanRiEndData As DateTime
    ''' <summary>
    ''' MyInt1 and ZhongLiang carry a day's results from DoWork on the worker thread to
    ''' RunWorkerCompleted on the UI thread, which reads them after the run has finished.
    ''' </summary>
    Dim MyInt1 As Long
    Dim ZhongLiang As Double

    Private Sub 每日到车件数据分析_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Form1.mymdi_daishoudaofu.meiridaoche_mdi = False
    End Sub

    Private Sub 每日到车件数据分析_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DateTimePicker1.Value = Today
        ' The end is 23:59:59.999 of today, the same form QuFanWei gives any picked end day.
        DateTimePicker2.Value = Today.AddDays(1).AddMilliseconds(-1)
    End Sub

    ''' <summary>
    ''' Snaps the pickers to whole days and sets the cursor to the first day; False (with a message)
    ''' when the start is later than the end.
    ''' </summary>
    Private Function QuFanWei() As Boolean
        ' Snapping the start to 00:00 and the end to 23:59:59.999 of its day means the check below
        ' fails only when the start day is after the end day; a start of 10:30 on the end day
        ' still passes.
        DateTimePicker1.Value = DateTimePicker1.Value.Date
        DateTimePicker2.Value = DateTimePicker2.Value.Date.AddDays(1).AddMilliseconds(-1)
        If DateTimePicker1.Value > DateTimePicker2.Value Then
            Dim xiaoxi As New 提示("到车开始时间不能大于到车截止时间", "时间选择错误")
            xiaoxi.ShowDialog()
            Return False
        End If
        ' The cursor starts at 00:00 of the first day; the progress display shown here is hidden
        ' only by a completed handler once the range is used up.
        DanRiEndData = DateTimePicker1.Value
        MyProgress1.SetLeiXing = 0
        MyProgress1.SetNeiRong = "正在加载数据，请稍候……。"
        MyProgress1.GengXinWeiZhi()
        MyProgress1.Visible = True
        Return True
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Chart1.Visible = True
        Chart2.Visible = False
        ' OrElse skips QuFanWei while this worker is busy, so a second click cannot reset the
        ' cursor and pickers in the middle of a run.
        If BackgroundWorker1.IsBusy OrElse Not QuFanWei() Then Exit Sub
        ' The points are cleared only after the range passed its check, so a rejected range leaves
        ' the old chart in place.
        Chart1.Series("数据").Points.Clear()
        BackgroundWorker1.RunWorkerAsync()
    End Sub
    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        MyInt1 = 0
        ' One day: from the cursor's 00:00 to 23:59:59.999.
        MyInt1 = MeiRiJinGanFenXiDBO.GetTableJiShu1(DanRiEndData, DanRiEndData.AddDays(1).AddMilliseconds(-1))
    End Sub
    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        Chart1.Series("数据").Points.Add(MyInt1)
        ' The label is written before the cursor moves, so it names the day just counted.
        Chart1.Series("数据").Points(Chart1.Series("数据").Points.Count - 1).AxisLabel = Format(DanRiEndData, "yyyy-MM-dd")
        DanRiEndData = DanRiEndData.AddDays(1)
        ' With a three-day range, the cursor reaches 00:00 after the third day, which is past the
        ' end's 23:59:59.999, so exactly three points are drawn.
        If DateTimePicker2.Value >= DanRiEndData Then
            BackgroundWorker1.RunWorkerAsync()
        Else
            MyProgress1.Visible = False
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Chart1.Visible = True
        Chart2.Visible = False
        If BackgroundWorker2.IsBusy OrElse Not QuFanWei() Then Exit Sub
        Chart1.Series("数据").Points.Clear()
        BackgroundWorker2.RunWorkerAsync()
    End Sub
    Private Sub BackgroundWorker2_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker2.DoWork
        ZhongLiang = 0.0
        ZhongLiang = MeiRiJinGanFenXiDBO.GetTableZhongLiang(DanRiEndData, DanRiEndData.AddDays(1).AddMilliseconds(-1))
    End Sub
    Private Sub BackgroundWorker2_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker2.RunWorkerCompleted
        Chart1.Series("数据").Points.Add(ZhongLiang)
        Chart1.Series("数据").Points(Chart1.Series("数据").Points.Count - 1).AxisLabel = Format(DanRiEndData, "yyyy-MM-dd")
        DanRiEndData = DanRiEndData.AddDays(1)
        If DateTimePicker2.Value >= DanRiEndData Then
            BackgroundWorker2.RunWorkerAsync()
        Else
            MyProgress1.Visible = False
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Chart1.Visible = False
        Chart2.Visible = True
        If BackgroundWorker3.IsBusy OrElse Not QuFanWei() Then Exit Sub
        Chart2.Series("票数").Points.Clear()
        Chart2.Series("重量").Points.Clear()
        BackgroundWorker3.RunWorkerAsync()
    End Sub
    Private Sub BackgroundWorker3_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker3.DoWork
        ZhongLiang = 0.0
        ' Both values for the cursor's day come from one run, so each pair of points in Chart2
        ' belongs to the same day.
        ZhongLiang = MeiRiJinGanFenXiDBO.GetTableZhongLiang(DanRiEndData, DanRiEndData.AddDays(1).AddMilliseconds(-1))
        MyInt1 = 0
        MyInt1 = MeiRiJinGanFenXiDBO.GetTableJiShu1(DanRiEndData, DanRiEndData.AddDays(1).AddMilliseconds(-1))
    End Sub
    Private Sub BackgroundWorker3_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker3.RunWorkerCompleted
        Chart2.Series("票数").Points.Add(MyInt1)
        Chart2.Series("票数").Points(Chart2.Series("票数").Points.Count - 1).AxisLabel = Format(DanRiEndData, "yyyy-MM-dd")
        Chart2.Series("重量").Points.Add(ZhongLiang)
        DanRiEndData = DanRiEndData.AddDays(1)
        If DateTimePicker2.Value >= DanRiEndData Then
            BackgroundWorker3.RunWorkerAsync()
        Else
            MyProgress1.Visible = False
        End If
    End Sub
End Class
