''' <summary>
''' Charts inbound and outbound counts one month at a time. Button3 turns the combo text into the
''' first day of the start and end months, stores them in the hidden pickers, and starts
''' BackgroundWorker3. DoWork counts one calendar month beginning at date_查询开始日期 into the shared
''' count fields. RunWorkerCompleted plots those counts, advances date_查询开始日期 by a month and
''' restarts the worker until it passes DateTimePicker2. Months therefore run strictly one after
''' another, never in parallel.
''' </summary>
Public Class 每月进出港数分析
    Private Sub 每月进出港数分析_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Unsubscribing stops the shared MultilingualChanges events from calling into this closed
        ' form.
        Form1.mymdi_daishoudaofu.meiyuejinchugan_mdi = False
        RemoveHandler ShiJianBianHua.ChangesInLanguageed, AddressOf ChangesInLanguageed
        RemoveHandler ShiJianBianHua.ChangesInSkined, AddressOf ChangesInSkined
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim rq As Date = New Date
        rq = Now
        ' Button3 parses this text: the first four characters as the year, and the number the
        ' month text starts with.
        Me.ComboBox1.Text = rq.Year & "年"
        Me.ComboBox2.Text = rq.Month & "月"
        Me.ComboBox3.Text = rq.Year & "年"
        Me.ComboBox4.Text = rq.Month & "月"

        AddHandler ShiJianBianHua.ChangesInLanguageed, AddressOf ChangesInLanguageed
        ChangesInLanguageed()

        AddHandler ShiJianBianHua.ChangesInSkined, AddressOf ChangesInSkined
        ChangesInSkined()

        Dim aa As Date = Format(Me.DateTimePicker2.Value, "yyyy-MM-dd")
        Me.DateTimePicker1.Value = aa & " 00:00:00"
        Me.DateTimePicker2.Value = aa & " 23:00:00"

    End Sub
    Private Sub ChangesInLanguageed(ByVal LanguageClass As Integer)
        ChangesInLanguageed()
    End Sub
    Private Sub ChangesInLanguageed()

    End Sub
    Private Sub ChangesInSkined(ByVal SkinINI As String)
        ChangesInSkined()
    End Sub
    Private Sub ChangesInSkined()

    End Sub
    '===================================================================================
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' A click made while a query is still running does nothing.
        If BackgroundWorker3.IsBusy Then Exit Sub
        Dim bb As Date
        ' Worked example: "2024年" and "8月" give "2024-8-01", so the range always starts on day one
        ' of a month.
        bb = Mid(Me.ComboBox1.Text, 1, 4) & "-" & Val(Me.ComboBox2.Text) & "-01"
        Me.DateTimePicker1.Value = Format(bb, "yyyy-MM-dd")

        bb = Mid(Me.ComboBox3.Text, 1, 4) & "-" & Val(Me.ComboBox4.Text) & "-01"
        Me.DateTimePicker2.Value = Format(bb, "yyyy-MM-dd")
        Dim aa As Date = Format(Me.DateTimePicker1.Value, "yyyy-MM-dd")
        Me.DateTimePicker1.Value = aa & " 00:00:00"
        aa = Format(Me.DateTimePicker2.Value, "yyyy-MM-dd")
        ' The end becomes the first day of the end month at 23:00. The end month is included
        ' because that month's start is still earlier than this value.
        Me.DateTimePicker2.Value = aa & " 23:00:00"
        If Me.DateTimePicker1.Value <= Me.DateTimePicker2.Value Then
            date_查询开始日期 = Me.DateTimePicker1.Value
            BackgroundWorker3.WorkerReportsProgress = True   ' 指示 BackgroundWorker 发送进度更新
            BackgroundWorker3.WorkerSupportsCancellation = True  ' 指示 BackgroundWorker 支持中途取消
            Me.MyProgress1.SetLeiXing = 0
            Me.MyProgress1.SetNeiRong = "正在查询，请等待......"
            Me.MyProgress1.GengXinWeiZhi()
            Me.MyProgress1.Visible = True
            ' Points are cleared so a new query draws a fresh chart.
            Me.Chart2.Series("进港数").Points.Clear()
            Me.Chart2.Series("出港数").Points.Clear()
            BackgroundWorker3.RunWorkerAsync()
        Else
            Dim a As New 提示("统计的期间有误。", "3600")
            a.ShowDialog()
        End If
    End Sub
    Dim date_查询开始日期 As Date
    Dim int_总数 As Long
    Dim dbl_比率 As Double
    Dim int_进港数 As Long
    Dim int_出港数 As Long

    Private Sub BackgroundWorker3_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker3.DoWork
        Dim dd As Date = Format(date_查询开始日期, "yyyy-MM-dd")
        Dim aa As Date = dd & " 00:00:00"
        Dim bb As Date = dd & " 23:59:59"

        ' Adding a month and then subtracting the new day number gives the last day of the start
        ' month. For example, 2024-01-01 23:59:59 becomes 2024-02-01 23:59:59, then 2024-01-31 23:59:59.
        bb = bb.AddMonths(1)
        bb = bb.AddDays(-bb.Day)
        int_进港数 = 0
        ' These fields are set on the worker thread and read in RunWorkerCompleted only after
        ' DoWork has finished.
        int_进港数 = MeiRiJinGanFenXiDBO.GetTableJiShu1(aa, bb)
        int_出港数 = 0
        int_出港数 = MeiriLanShouFenXiDBO.GetTableJiShu1(aa, bb)
    End Sub

    Private Sub BackgroundWorker3_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker3.RunWorkerCompleted
        If e.Error IsNot Nothing Then
            MyProgress1.Visible = False
            Dim messbox = New 提示(e.Error.Message, "False")
            messbox.ShowDialog()
            Exit Sub
        End If
        Dim bj As String = Format(date_查询开始日期, "yyyy年MM月")
        Me.Chart2.Series("进港数").Points.Add(int_进港数)
        ' Only the inbound series gets the label, such as "2024年01月". Both series add one point
        ' per month, so their columns share the same index.
        Me.Chart2.Series("进港数").Points(Me.Chart2.Series("进港数").Points.Count - 1).AxisLabel = bj
        Me.Chart2.Series("出港数").Points.Add(int_出港数)
        date_查询开始日期 = date_查询开始日期.AddMonths(1)

        ' Example: for January to March, after March the start becomes April 1, which is later
        ' than March 1 23:00, so the loop stops.
        If Me.DateTimePicker2.Value >= date_查询开始日期 Then
            BackgroundWorker3.WorkerReportsProgress = True   ' 指示 BackgroundWorker 发送进度更新
            BackgroundWorker3.WorkerSupportsCancellation = True  ' 指示 BackgroundWorker 支持中途取消
            If BackgroundWorker3.IsBusy <> True Then   ' 如果 BackgroundWorker 没有处于运行状态，那么执行异步操作
                BackgroundWorker3.RunWorkerAsync()
            End If
        Else
            Me.MyProgress1.Visible = False
        End If
    End Sub
End Class
