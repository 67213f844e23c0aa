Imports System.Windows.Forms.DataVisualization.Charting
Imports System.ComponentModel

''' <summary>
''' Each of the three buttons reads the chosen month range and then starts a chain of background
''' runs. Each run loads exactly one month on a worker thread, and its completion handler, which
''' runs on the UI thread, plots that month. The handler then restarts the same worker for the next
''' month until the cursor passes the end month.
''' </summary>
Public Class 每月到车件数据分析
    ''' <summary>
    ''' Cursor for the month being loaded, shared by all three worker chains. A button sets it to
    ''' the 1st of the start month, DoWork reads it, and RunWorkerCompleted uses it for the axis
    ''' label and then moves it on by one month.
    ''' </summary>
    Private s起始时间 As Date
    ''' <summary>
    ''' Hand-off between threads: DoWork writes these fields on the worker thread and
    ''' RunWorkerCompleted reads them on the UI thread after that same run ends. BackgroundWorker3
    ''' writes both.
    ''' </summary>
    Private l件数 As Long
    Private dZhongLiang As Double
    ''' <summary>
    ''' Removing the handlers stops the shared event source from calling back into a closed form.
    ''' </summary>
    Private Sub 每月到车件数据分析_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Form1.mymdi_daishoudaofu.meiyuedaoche_mdi = False
        RemoveHandler ShiJianBianHua.ChangesInLanguageed, AddressOf 语言变更
        RemoveHandler ShiJianBianHua.ChangesInSkined, AddressOf 皮肤变更
    End Sub
    ''' <summary>
    ''' Pre-fills the year and month boxes with suffixed text such as "2024年" and "5月". The button
    ''' handlers take the first four characters of the year text and the number the month text
    ''' starts with.
    ''' </summary>
    Private Sub 每月到车件数据分析_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim dNow As New DateTime
        dNow = Now
        ComboBox1.Text = dNow.Year & "年"
        ComboBox2.Text = dNow.Month & "月"
        ComboBox3.Text = dNow.Year & "年"
        ComboBox4.Text = dNow.Month & "月"

        AddHandler ShiJianBianHua.ChangesInLanguageed, AddressOf 语言变更
        Me中文化()
        AddHandler ShiJianBianHua.ChangesInSkined, AddressOf 皮肤变更
        皮肤设置()
        ' Format produces a "yyyy年MM月" string, which is converted back to the 1st of that month;
        ' DateTimePicker1 gets the 1st and DateTimePicker2 the 10th. Both lines here start from
        ' DateTimePicker2's value.
        Dim t As DateTime = Format(DateTimePicker2.Value, "yyyy年MM月")
        DateTimePicker1.Value = t
        DateTimePicker2.Value = t.AddDays(9)
    End Sub
    ''' <summary>
    ''' The integer argument is ignored; any language change just re-runs Me中文化.
    ''' </summary>
    Private Sub 语言变更(ByVal a As Integer)
        Me中文化()
    End Sub

    Private Sub Me中文化()
    End Sub
    Private Sub 皮肤设置()
    End Sub
    Private Sub 皮肤变更(vvCComStr As String)
        皮肤设置()
    End Sub

    ''' <summary>
    ''' Turns the combo text into a date: "2024年" and "5月" become "2024-5-1". The start is pinned to
    ''' the 1st and the end to the 10th. Because the cursor always sits on a 1st, the check at 724
    ''' then includes the end month. For May through July: May 1, Jun 1 and Jul 1 are each ≤ Jul 10,
    ''' so all three load. Aug 1 is past Jul 10, so the chain stops.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If BackgroundWorker1.IsBusy OrElse BackgroundWorker2.IsBusy OrElse BackgroundWorker3.IsBusy Then Return
        Chart1.Visible = True
        Chart2.Visible = False
        Dim dt3 As DateTime
        dt3 = CDate(Mid(ComboBox1.Text, 1, 4) & "-" & Val(ComboBox2.Text) & "-1")
        DateTimePicker1.Value = Format(dt3, "yyyy年MM月")
        dt3 = CDate(Mid(ComboBox3.Text, 1, 4) & "-" & Val(ComboBox4.Text) & "-1")
        DateTimePicker2.Value = Format(dt3, "yyyy年MM月")
        Dim t As DateTime = Format(DateTimePicker1.Value, "yyyy年MM月")
        DateTimePicker1.Value = t
        t = Format(DateTimePicker2.Value, "yyyy年MM月")
        DateTimePicker2.Value = t.AddDays(9)
        ' Equal start and end months pass this check, since the 1st is earlier than the 10th.
        If DateTimePicker1.Value <= DateTimePicker2.Value Then
            s起始时间 = DateTimePicker1.Value
            Me.BackgroundWorker1.WorkerReportsProgress = True '能报告积极性
            Me.BackgroundWorker1.WorkerSupportsCancellation = True '能撤消
            If Me.BackgroundWorker1.IsBusy <> True Then
                MyProgress1.SetLeiXing = 0
                MyProgress1.SetNeiRong = "数据处理中..."
                MyProgress1.GengXinWeiZhi()
                MyProgress1.Visible = True
                ' Button1 and Button2 share Series1 on Chart1, so the old points are cleared
                ' before a new chain starts appending.
                Me.Chart1.Series("Series1").Points.Clear()
                BackgroundWorker1.RunWorkerAsync()
            End If
        Else
            Dim tixing As New 提示("起止日期不能早于截至日期!", "0")
            tixing.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Builds the month's bounds. r数据 is the 1st. r数据1 moves from the 10th to the 10th of the next
    ''' month and then steps back to that month's 1st and one second more, giving 23:59:59 of the
    ''' month's last day. Example: Feb 10, 2024 becomes Mar 10, then Feb 29 23:59:59.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Dim dt3 As DateTime = Format(s起始时间, "yyyy年MM月")
        Dim r数据 As DateTime = dt3
        Dim r数据1 As DateTime = dt3.AddDays(9)
        r数据1 = r数据1.AddMonths(1)
        r数据1 = r数据1.AddDays(1 - r数据1.Day).AddSeconds(-1)
        ' If the query throws, RunWorkerCompleted sees e.Error and ends the chain without plotting
        ' that month.
        l件数 = 0
        l件数 = MeiRiJinGanFenXiDBO.GetTableJiShu1(r数据, r数据1)
    End Sub
    ''' <summary>
    ''' Labels the new point with the cursor before advancing it, so each point's label names the
    ''' month that was just loaded. By the time this handler runs the worker no longer reports busy,
    ''' so the restart at 728 goes ahead and the next month is loaded.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        If e.Error IsNot Nothing Then
            MyProgress1.Visible = False
            Dim tixing As New 提示(e.Error.Message, "0")
            tixing.ShowDialog()
            Return
        End If
        Dim str As String = Format(s起始时间, "yyyy年MM月")
        Me.Chart1.Series("Series1").Points.Add(l件数)
        Me.Chart1.Series("Series1").Points(Me.Chart1.Series("Series1").Points.Count - 1).AxisLabel = str

        s起始时间 = s起始时间.AddMonths(1)
        If DateTimePicker2.Value >= s起始时间 Then
            Me.BackgroundWorker1.WorkerReportsProgress = True '能报告积极性
            Me.BackgroundWorker1.WorkerSupportsCancellation = True '能撤消
            If Me.BackgroundWorker1.IsBusy <> True Then
                BackgroundWorker1.RunWorkerAsync()
            End If
        Else
            ' The chain ends here, so the progress panel is hidden only after the last month is
            ' plotted.
            MyProgress1.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Same range handling as Button1, but the chain plots the arrived weight into the shared
    ''' Series1.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        If BackgroundWorker1.IsBusy OrElse BackgroundWorker2.IsBusy OrElse BackgroundWorker3.IsBusy Then Return
        Chart1.Visible = True
        Chart2.Visible = False
        Dim dt3 As DateTime
        dt3 = CDate(Mid(ComboBox1.Text, 1, 4) & "-" & Val(ComboBox2.Text) & "-1")
        DateTimePicker1.Value = Format(dt3, "yyyy年MM月")
        dt3 = CDate(Mid(ComboBox3.Text, 1, 4) & "-" & Val(ComboBox4.Text) & "-1")
        DateTimePicker2.Value = Format(dt3, "yyyy年MM月")
        Dim t As DateTime = Format(DateTimePicker1.Value, "yyyy年MM月")
        DateTimePicker1.Value = t
        t = Format(DateTimePicker2.Value, "yyyy年MM月")
        DateTimePicker2.Value = t.AddDays(9)
        If DateTimePicker1.Value <= DateTimePicker2.Value Then
            s起始时间 = DateTimePicker1.Value
            Me.BackgroundWorker2.WorkerReportsProgress = True '能报告积极性
            Me.BackgroundWorker2.WorkerSupportsCancellation = True '能撤消
            If Me.BackgroundWorker2.IsBusy <> True Then
                MyProgress1.SetLeiXing = 0
                MyProgress1.SetNeiRong = "数据处理中..."
                MyProgress1.GengXinWeiZhi()
                MyProgress1.Visible = True
                Me.Chart1.Series("Series1").Points.Clear()
                BackgroundWorker2.RunWorkerAsync()
            End If
        Else
            Dim tixing As New 提示("起止日期不能早于截至日期!", "0")
            tixing.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Same month bounds as BackgroundWorker1_DoWork, but queries weight instead of count.
    ''' </summary>
    Private Sub BackgroundWorker2_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker2.DoWork
        Dim dt3 As DateTime = Format(s起始时间, "yyyy年MM月")
        Dim r数据 As DateTime = dt3
        Dim r数据1 As DateTime = dt3.AddDays(9)
        r数据1 = r数据1.AddMonths(1)
        r数据1 = r数据1.AddDays(1 - r数据1.Day).AddSeconds(-1)
        dZhongLiang = 0
        dZhongLiang = MeiRiJinGanFenXiDBO.GetTableZhongLiang(r数据, r数据1)
    End Sub
    Private Sub BackgroundWorker2_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker2.RunWorkerCompleted
        If e.Error IsNot Nothing Then
            MyProgress1.Visible = False
            Dim tixing As New 提示(e.Error.Message, "0")
            tixing.ShowDialog()
            Return
        End If
        Dim str As String = Format(s起始时间, "yyyy年MM月")
        Me.Chart1.Series("Series1").Points.Add(dZhongLiang)
        Me.Chart1.Series("Series1").Points(Me.Chart1.Series("Series1").Points.Count - 1).AxisLabel = str

        s起始时间 = s起始时间.AddMonths(1)
        If DateTimePicker2.Value >= s起始时间 Then
            Me.BackgroundWorker2.WorkerReportsProgress = True '能报告积极性
            Me.BackgroundWorker2.WorkerSupportsCancellation = True '能撤消
            If Me.BackgroundWorker2.IsBusy <> True Then
                BackgroundWorker2.RunWorkerAsync()
            End If
        Else
            MyProgress1.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Shows Chart2 instead of Chart1 and clears both of its series, because each run appends one
    ''' point to each.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        If BackgroundWorker1.IsBusy OrElse BackgroundWorker2.IsBusy OrElse BackgroundWorker3.IsBusy Then Return
        Chart1.Visible = False
        Chart2.Visible = True

        Dim dt3 As DateTime
        dt3 = CDate(Mid(ComboBox1.Text, 1, 4) & "-" & Val(ComboBox2.Text) & "-1")
        DateTimePicker1.Value = Format(dt3, "yyyy年MM月")
        dt3 = CDate(Mid(ComboBox3.Text, 1, 4) & "-" & Val(ComboBox4.Text) & "-1")
        DateTimePicker2.Value = Format(dt3, "yyyy年MM月")
        Dim t As DateTime = Format(DateTimePicker1.Value, "yyyy年MM月")
        DateTimePicker1.Value = t
        t = Format(DateTimePicker2.Value, "yyyy年MM月")
        DateTimePicker2.Value = t.AddDays(9)
        If DateTimePicker1.Value <= DateTimePicker2.Value Then
            s起始时间 = DateTimePicker1.Value
            Me.BackgroundWorker3.WorkerReportsProgress = True '能报告积极性
            Me.BackgroundWorker3.WorkerSupportsCancellation = True '能撤消
            If Me.BackgroundWorker3.IsBusy <> True Then
                MyProgress1.SetLeiXing = 0
                MyProgress1.SetNeiRong = "数据处理中..."
                MyProgress1.GengXinWeiZhi()
                MyProgress1.Visible = True
                Me.Chart2.Series("维修件数").Points.Clear()
                Me.Chart2.Series("不合格件数").Points.Clear()
                BackgroundWorker3.RunWorkerAsync()
            End If
        Else
            Dim tixing As New 提示("起止日期不能早于截至日期!", "0")
            tixing.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Runs both queries one after the other within a single run, so each month's weight and count
    ''' come from the same bounds.
    ''' </summary>
    Private Sub BackgroundWorker3_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker3.DoWork
        Dim dt3 As DateTime = Format(s起始时间, "yyyy年MM月")
        Dim r数据 As DateTime = dt3
        Dim r数据1 As DateTime = dt3.AddDays(9)
        r数据1 = r数据1.AddMonths(1)
        r数据1 = r数据1.AddDays(1 - r数据1.Day).AddSeconds(-1)
        dZhongLiang = 0
        dZhongLiang = MeiRiJinGanFenXiDBO.GetTableZhongLiang(r数据, r数据1)
        l件数 = 0
        l件数 = MeiRiJinGanFenXiDBO.GetTableJiShu1(r数据, r数据1)
    End Sub
    ''' <summary>
    ''' "维修件数" gets the count and the month label. "不合格件数" gets dZhongLiang with no label of its own
    ''' and lines up with the first series by point order.
    ''' </summary>
    Private Sub BackgroundWorker3_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker3.RunWorkerCompleted
        If e.Error IsNot Nothing Then
            MyProgress1.Visible = False
            Dim tixing As New 提示(e.Error.Message, "0")
            tixing.ShowDialog()
            Return
        End If
        Dim str As String = Format(s起始时间, "yyyy年MM月")
        Me.Chart2.Series("维修件数").Points.Add(l件数)
        Me.Chart2.Series("维修件数").Points(Me.Chart2.Series("维修件数").Points.Count - 1).AxisLabel = str
        Me.Chart2.Series("不合格件数").Points.Add(dZhongLiang)
        s起始时间 = s起始时间.AddMonths(1)
        If DateTimePicker2.Value >= s起始时间 Then
            Me.BackgroundWorker3.WorkerReportsProgress = True '能报告积极性
            Me.BackgroundWorker3.WorkerSupportsCancellation = True '能撤消
            If Me.BackgroundWorker3.IsBusy <> True Then
                BackgroundWorker3.RunWorkerAsync()
            End If
        Else
            MyProgress1.Visible = False
        End If

    End Sub
End Class
