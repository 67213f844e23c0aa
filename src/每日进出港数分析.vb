Public Class 每日进出港数分析

    ''' <summary>
    ''' Clears the flag on Form1.mymdi_daishoudaofu and detaches both ToolStripSkin1 handlers, so
    ''' later language or skin changes no longer call into this closed form.
    ''' </summary>
    Private Sub 每日进出港数分析_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Form1.mymdi_daishoudaofu.meirijinchugan_mdi = False
        RemoveHandler ShiJianBianHua.ChangesInLanguageed, AddressOf Changes_In_Languageed
        RemoveHandler ShiJianBianHua.ChangesInSkined, AddressOf Changes_In_Skined
    End Sub

    '定义变量为窗体级变量
    '定义开始时间
    Dim starttime As Date
    '查询进港记录数
    Dim jinchugangjiluzhi As Long
    '查询出港记录数
    Dim jinchugangjiluzhi2 As Double
    '查询进港记录数
    Dim JINCHUGANG As Long
    '查询出港记录数
    Dim CHUGANG As Long

    Private Sub 每日进出港数分析_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        AddHandler ShiJianBianHua.ChangesInLanguageed, AddressOf Changes_In_Languageed
        Changes_In_Languaged()

        AddHandler ShiJianBianHua.ChangesInSkined, AddressOf Changes_In_Skined
        Changes_In_Skin()

        ' Format gives only the date part, so the pickers are reset to cover the whole of today,
        ' 00:00:00 to 23:59:59, whatever time DateTimePicker2 held.
        Dim today As Date = Format(DateTimePicker2.Value, "yyyy-MM-dd")
        DateTimePicker1.Value = today & " 00:00:00"
        DateTimePicker2.Value = today & " 23:59:59"
    End Sub
    '当语言改变时发生
    Private Sub Changes_In_Languageed(ByVal k As Integer)
        Changes_In_Languaged()
    End Sub
    '各种语言设置，
    Private Sub Changes_In_Languaged()

    End Sub
    '各种皮肤设置
    Private Sub Changes_In_Skin()

    End Sub
    '当皮肤改变时发生
    Private Sub Changes_In_Skined(ByVal coloring As String)
        Changes_In_Skin()
    End Sub
    '查询
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        ' Both pickers are snapped to whole days, so the end day counts in full; a start of 14:30
        ' becomes 00:00:00 of that day.
        Dim today As Date = Format(DateTimePicker1.Value, "yyyy-MM-dd")
        DateTimePicker1.Value = today & " 00:00:00"

        today = Format(DateTimePicker2.Value, "yyyy-MM-dd")
        DateTimePicker2.Value = today & " 23:59:59"
        '从时间不能大于到时间
        If Me.DateTimePicker1.Value <= Me.DateTimePicker2.Value Then
        Else
            Dim messbox = New 提示("从时间小于到时间", "False")
            messbox.ShowDialog()
            Exit Sub
        End If
        ' starttime is the day cursor shared with DoWork and RunWorkerCompleted; each pass handles
        ' only the day it points to.
        BackgroundWorker3.WorkerReportsProgress = True
        BackgroundWorker3.WorkerSupportsCancellation = True
        ' A click while a query is still running is ignored, so the bars of one run never mix with
        ' another.
        If BackgroundWorker3.IsBusy <> True Then
            starttime = Me.DateTimePicker1.Value
            MyProgress1.SetLeiXing = 0
            MyProgress1.SetNeiRong = "正在查询数据。"
            MyProgress1.GengXinWeiZhi()
            MyProgress1.Visible = True
            Chart2.Series("柱子").Points.Clear()
            Chart2.Series("柱子2").Points.Clear()
            BackgroundWorker3.RunWorkerAsync()
        End If
    End Sub

    ''' <summary>
    ''' Runs off the UI thread and counts just one day, from 00:00:00 to 23:59:59 of starttime's
    ''' date, leaving the results in the form fields for the completed handler.
    ''' </summary>
    Private Sub BackgroundWorker3_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker3.DoWork
        Dim today As Date = Format(starttime, "yyyy-MM-dd")

        Dim time1 As Date = today & " 00:00:00"
        Dim time2 As Date = today & " 23:59:59"
        JINCHUGANG = 0
        '查询进港记录数
        JINCHUGANG = MeiRiJinGanFenXiDBO.GetTableJiShu1(time1, time2)

        CHUGANG = 0
        '查询出港记录数
        CHUGANG = MeiriLanShouFenXiDBO.GetTableJiShu1(time1, time2)

    End Sub

    '完成查询事件
    Private Sub BackgroundWorker3_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker3.RunWorkerCompleted

        Dim today As String = Format(starttime, "yyyy-MM-dd")

        If e.Error IsNot Nothing Then
            MyProgress1.Visible = False
            Dim messbox = New 提示(e.Error.Message, "False")
            messbox.ShowDialog()
            Exit Sub
        End If

        ' Each day adds one point to each series at the same index; only 柱子 sets the date label,
        ' which the shared X axis shows under both bars.
        Chart2.Series("柱子").Points.Add(JINCHUGANG)
        Chart2.Series("柱子").Points(Chart2.Series("柱子").Points.Count - 1).AxisLabel = today
        Chart2.Series("柱子2").Points.Add(CHUGANG)

        ' Advancing the cursor and starting the worker again here loops day by day; for a
        ' three-day range the query runs three times, then starttime passes DateTimePicker2's
        ' 23:59:59 and the loop ends.
        starttime = starttime.AddDays(1)
        If DateTimePicker2.Value >= starttime Then
            BackgroundWorker3.WorkerReportsProgress = True
            BackgroundWorker3.WorkerSupportsCancellation = True
            If BackgroundWorker3.IsBusy <> True Then
                BackgroundWorker3.RunWorkerAsync()
            End If
            Exit Sub
        End If
        ' Reached only after the last day, so the progress panel stays up for the whole run.
        MyProgress1.Visible = False
    End Sub
End Class
