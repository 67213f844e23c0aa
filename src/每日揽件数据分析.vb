''' <summary>
''' Charts parcel pickups per day over the range in the two date pickers, fetching one day at a time
''' on a background worker. Each button snaps the range to whole days, sets the cursor field
''' DanRiEndData to the first day, clears its target series and starts its worker. DoWork queries
''' that day into MyInt1 and/or ZhongLiang. RunWorkerCompleted, back on the UI thread, appends the
''' point, moves the cursor one day forward and restarts the same worker until the cursor passes the
''' end date. Button1 plots counts and Button2 weights in Chart1; Button3 plots both in Chart2.
''' </summary>
Public Class 每日揽件数据分析

    ''' <summary>
    ''' Day cursor shared by all three worker chains: a button sets it, DoWork reads it and
    ''' RunWorkerCompleted advances it, so it holds midnight of the day being fetched.
    ''' </summary>
    Dim DanRiEndData As DateTime
    ''' <summary>
    ''' Item count for the current day, written on the worker thread and read in RunWorkerCompleted,
    ''' which fires only after DoWork has returned.
    ''' </summary>
    Dim MyInt1 As Long
    ''' <summary>
    ''' Total weight for the current day, handed between threads the same way as MyInt1.
    ''' </summary>
    Dim ZhongLiang As Double
    ''' <summary>
    ''' Removes the handlers added in Load so the shared change notifiers stop calling into this
    ''' closed form.
    ''' </summary>
    Private Sub 每日揽件数据分析_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Form1.mymdi_daishoudaofu.meirilanshou_mdi = False
        RemoveHandler ShiJianBianHua.ChangesInLanguageed, AddressOf Me.LanguageChanged
        RemoveHandler ShiJianBianHua.ChangesInSkined, AddressOf Me.SkinChanged
    End Sub

    Private Sub 每日揽件数据分析_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AddHandler ShiJianBianHua.ChangesInLanguageed, AddressOf Me.LanguageChanged
        ChangeLanguages()


        AddHandler ShiJianBianHua.ChangesInSkined, AddressOf Me.SkinChanged
        Changeskins()

        ' The default range is the single day shown in DateTimePicker2: its value is cut to the
        ' date, then rejoined with a start time for the first picker and the last millisecond for
        ' the second.
        Dim oDate As DateTime = Format(DateTimePicker2.Value, "yyyy-MM-dd")
        DateTimePicker1.Value = oDate & " 00:00:00.0"
        DateTimePicker2.Value = oDate & " 23:59:59.999"

    End Sub

#Region "换肤 和 语言切换"
    Private Sub LanguageChanged(ByVal indexed As Integer)
        ChangeLanguages()
    End Sub

    Private Sub ChangeLanguages()

    End Sub

    Private Sub Changeskins()

    End Sub

    Private Sub SkinChanged(ByVal skinname As String)
        Changeskins()
    End Sub
#End Region

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click


        Chart1.Visible = True
        Chart2.Visible = False

        ' Snaps both pickers to whole days before the check, so a start of 1st 15:00 and an end of
        ' 1st 09:00 become 1st 00:00 to 1st 23:59:59.999 and pass.
        Dim oDate As DateTime = Format(DateTimePicker1.Value, "yyyy-MM-dd")
        DateTimePicker1.Value = oDate & " 00:00:00.0"
        oDate = Format(DateTimePicker2.Value, "yyyy-MM-dd")
        DateTimePicker2.Value = oDate & " 23:59:59.999"

        ' Only a start later than the end is rejected, with a modal message and no fetch.
        If DateTimePicker1.Value <= DateTimePicker2.Value Then
        Else
            Dim xiaoxi As New 提示("时间选择错误", "接货开始时间不能大于接货截止时间")
            xiaoxi.ShowDialog()
            Exit Sub
        End If

        BackgroundWorker1.WorkerReportsProgress = True
        BackgroundWorker1.WorkerSupportsCancellation = True
        ' While an earlier run of any button is still fetching, nothing new starts; the click only
        ' changes chart visibility and the pickers.
        If Not (BackgroundWorker1.IsBusy OrElse BackgroundWorker2.IsBusy OrElse BackgroundWorker3.IsBusy) Then
            DanRiEndData = DateTimePicker1.Value
            MyProgress1.SetLeiXing = 0
            MyProgress1.SetNeiRong = "正在加载数据，请稍候……。"
            MyProgress1.GengXinWeiZhi()
            MyProgress1.Visible = True
            ' Old points are cleared only when a new run starts, so each run draws into an empty
            ' series.
            Chart1.Series("数据").Points.Clear()

            BackgroundWorker1.RunWorkerAsync()
        End If


    End Sub
    ''' <summary>
    ''' Builds a start-to-end window for the cursor's day and asks for that day's item count; it
    ''' runs off the UI thread and touches only fields.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Dim oDate As DateTime = Format(DanRiEndData, "yyyy-MM-dd")
        Dim sTart As DateTime = oDate & " 00:00:00.0"
        Dim [eNd] As DateTime = oDate & " 23:59:59.999"
        MyInt1 = 0
        MyInt1 = MeiriLanShouFenXiDBO.GetTableJiShu1(sTart, [eNd])
    End Sub
    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        If e.Error IsNot Nothing Then
            MyProgress1.Visible = False
            Dim cuowu As New 提示("数据加载错误", e.Error.Message)
            cuowu.ShowDialog()
            Exit Sub
        End If

        Dim sDate As String = Format(DanRiEndData, "yyyy-MM-dd")
        ' Each finished day adds one point labelled with its date, so the points stay in date
        ' order.
        Chart1.Series("数据").Points.Add(MyInt1)
        Chart1.Series("数据").Points(Chart1.Series("数据").Points.Count - 1).AxisLabel = sDate

        DanRiEndData = DanRiEndData.AddDays(1)


        ' Stop rule: for a range from the 1st to the 3rd, the cursor becomes 4th 00:00 after the
        ' third day, which is later than 3rd 23:59:59.999, so three points are drawn and the
        ' progress panel hides.
        If DateTimePicker2.Value >= DanRiEndData Then
            BackgroundWorker1.WorkerReportsProgress = True
            BackgroundWorker1.WorkerSupportsCancellation = True
            If BackgroundWorker1.IsBusy <> True Then
                BackgroundWorker1.RunWorkerAsync()
            End If
        Else
            MyProgress1.Visible = False
        End If

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        Chart1.Visible = True
        Chart2.Visible = False

        Dim oDate As DateTime = Format(DateTimePicker1.Value, "yyyy-MM-dd")
        DateTimePicker1.Value = oDate & " 00:00:00.0"
        oDate = Format(DateTimePicker2.Value, "yyyy-MM-dd")
        DateTimePicker2.Value = oDate & " 23:59:59.999"

        If DateTimePicker1.Value <= DateTimePicker2.Value Then
        Else
            Dim xiaoxi As New 提示("时间选择错误", "接货开始时间不能大于接货截止时间")
            xiaoxi.ShowDialog()
            Exit Sub
        End If

        BackgroundWorker2.WorkerReportsProgress = True
        BackgroundWorker2.WorkerSupportsCancellation = True
        If Not (BackgroundWorker1.IsBusy OrElse BackgroundWorker2.IsBusy OrElse BackgroundWorker3.IsBusy) Then
            DanRiEndData = DateTimePicker1.Value
            MyProgress1.SetLeiXing = 0
            MyProgress1.SetNeiRong = "正在加载数据，请稍候……。"
            MyProgress1.GengXinWeiZhi()
            MyProgress1.Visible = True
            ' Weights go into the same Chart1 series as the counts, so this run replaces any count
            ' bars.
            Chart1.Series("数据").Points.Clear()

            BackgroundWorker2.RunWorkerAsync()
        End If
    End Sub

    Private Sub BackgroundWorker2_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker2.DoWork
        Dim oDate As DateTime = Format(DanRiEndData, "yyyy-MM-dd")
        Dim sTart As DateTime = oDate & " 00:00:00.0"
        Dim [eNd] As DateTime = oDate & " 23:59:59.999"
        ZhongLiang = 0.0
        ' Same day window as the count query, but returns the day's total weight.
        ZhongLiang = MeiriLanShouFenXiDBO.GetTableZhongLiang(sTart, [eNd])
    End Sub

    Private Sub BackgroundWorker2_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker2.RunWorkerCompleted
        If e.Error IsNot Nothing Then
            MyProgress1.Visible = False
            Dim cuowu As New 提示("数据加载错误", e.Error.Message)
            cuowu.ShowDialog()
            Exit Sub
        End If
        Dim sDate As String = Format(DanRiEndData, "yyyy-MM-dd")
        Chart1.Series("数据").Points.Add(ZhongLiang)
        Chart1.Series("数据").Points(Chart1.Series("数据").Points.Count - 1).AxisLabel = sDate

        DanRiEndData = DanRiEndData.AddDays(1)


        If DateTimePicker2.Value >= DanRiEndData Then
            BackgroundWorker2.WorkerReportsProgress = True
            BackgroundWorker2.WorkerSupportsCancellation = True
            If BackgroundWorker2.IsBusy <> True Then
                BackgroundWorker2.RunWorkerAsync()
            End If
        Else
            MyProgress1.Visible = False
        End If
    End Sub
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        Chart1.Visible = False
        Chart2.Visible = True

        Dim oDate As DateTime = Format(DateTimePicker1.Value, "yyyy-MM-dd")
        DateTimePicker1.Value = oDate & " 00:00:00.0"
        oDate = Format(DateTimePicker2.Value, "yyyy-MM-dd")
        DateTimePicker2.Value = oDate & " 23:59:59.999"

        If DateTimePicker1.Value <= DateTimePicker2.Value Then
        Else
            Dim xiaoxi As New 提示("时间选择错误", "接货开始时间不能大于接货截止时间")
            xiaoxi.ShowDialog()
            Exit Sub
        End If

        BackgroundWorker3.WorkerReportsProgress = True
        BackgroundWorker3.WorkerSupportsCancellation = True
        If Not (BackgroundWorker1.IsBusy OrElse BackgroundWorker2.IsBusy OrElse BackgroundWorker3.IsBusy) Then
            DanRiEndData = DateTimePicker1.Value
            MyProgress1.SetLeiXing = 0
            MyProgress1.SetNeiRong = "正在加载数据，请稍候……。"
            MyProgress1.GengXinWeiZhi()
            MyProgress1.Visible = True
            ' Both series are cleared here and each gains one point per day, so point i in either
            ' series belongs to the same day.
            Chart2.Series("票数").Points.Clear()
            Chart2.Series("重量").Points.Clear()
            BackgroundWorker3.RunWorkerAsync()
        End If
    End Sub
    Private Sub BackgroundWorker3_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker3.DoWork
        Dim oDate As DateTime = Format(DanRiEndData, "yyyy-MM-dd")
        Dim sTart As DateTime = oDate & " 00:00:00.0"
        Dim [eNd] As DateTime = oDate & " 23:59:59.999"
        ZhongLiang = 0.0
        ' Two queries run one after the other for the same day window; RunWorkerCompleted reads
        ' both fields.
        ZhongLiang = MeiriLanShouFenXiDBO.GetTableZhongLiang(sTart, [eNd])

        MyInt1 = 0
        MyInt1 = MeiriLanShouFenXiDBO.GetTableJiShu1(sTart, [eNd])
    End Sub
    Private Sub BackgroundWorker3_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker3.RunWorkerCompleted
        If e.Error IsNot Nothing Then
            MyProgress1.Visible = False
            Dim cuowu As New 提示("数据加载错误", e.Error.Message)
            cuowu.ShowDialog()
            Exit Sub
        End If
        Dim sDate As String = Format(DanRiEndData, "yyyy-MM-dd")
        Chart2.Series("票数").Points.Add(MyInt1)
        Chart2.Series("票数").Points(Chart2.Series("票数").Points.Count - 1).AxisLabel = sDate


        ' Added right after that day's count point, which keeps the two series the same length.
        Chart2.Series("重量").Points.Add(ZhongLiang)

        DanRiEndData = DanRiEndData.AddDays(1)
        ' Same day-by-day stop rule as the Button1 chain.
        If DateTimePicker2.Value >= DanRiEndData Then
            BackgroundWorker3.WorkerReportsProgress = True
            BackgroundWorker3.WorkerSupportsCancellation = True
            If BackgroundWorker3.IsBusy <> True Then
                BackgroundWorker3.RunWorkerAsync()
            End If
        Else
            MyProgress1.Visible = False
        End If
    End Sub
End Class
