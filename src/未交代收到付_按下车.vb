''' <summary>
''' Per person (姓名) in 刀辅代收未交下车纪录 between the two dates: trips not handed in, Σ到辅公司付状态收入 and Σ代收劳务费.
''' Clicking a line of the summary lists that person's rows; 全部明细 lists every row. The detail
''' list reads the same source as the last 统计 (DaoRuTrim).
''' </summary>
Public Class 未交代收到付_按下车
    ''' <summary>
    ''' Starts False, so 全部明细 pressed before any 统计 lists rows from the non-DaoRuTrim queries; each
    ''' 统计 variant sets it before it queries.
    ''' </summary>
    Private DaoRuTrim As Boolean = False

    Private Sub 未交代收到付_按下车_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Form1.mymdi_shoujiancaozuo.daishoudaofuxiacheweijiaoo_mdi = False
    End Sub

    Public Sub TongJi()
        ' Set before the query and kept even when GetOneVal finds nothing, so a later detail list
        ' still follows this button's source.
        DaoRuTrim = False
        ' Cleared first, so an empty or failed name lookup leaves an empty summary instead of the
        ' previous run's lines.
        ListView1.Items.Clear()
        Dim mingzi() As String = Nothing
        ' GetOneVal fills mingzi, and the loop runs only when it returns True.
        If DaoFuDaiShouWeiJiaoXiaCheJiLuDBO.GetOneVal(mingzi, DateTimePicker1, DateTimePicker2) Then
            For Each xingming As String In mingzi
                ' Reset for each name; whatever GetDataTongJi leaves in them becomes that person's
                ' line, so a summary of n names costs n + 1 queries.
                Dim piaoshu As Long = 0
                Dim daofujine As Double = 0
                Dim daishoujine As Double = 0
                DaoFuDaiShouWeiJiaoXiaCheJiLuDBO.GetDataTongJi(xingming, piaoshu, daofujine, daishoujine, DateTimePicker1, DateTimePicker2)
                TianJiaHang(xingming, piaoshu, daofujine, daishoujine)
            Next
        End If
    End Sub

    Public Sub TongJi_DaoRuTrim()
        DaoRuTrim = True
        ListView1.Items.Clear()
        Dim mingzi() As String = Nothing
        If DaoFuDaiShouWeiJiaoXiaCheJiLuDBO.GetOneVal_DaoRuTrim(mingzi, DateTimePicker1, DateTimePicker2) Then
            For Each xingming As String In mingzi
                Dim piaoshu As Long = 0
                Dim daofujine As Double = 0
                Dim daishoujine As Double = 0
                DaoFuDaiShouWeiJiaoXiaCheJiLuDBO.GetDataTongJi_DaoRuTrim(xingming, piaoshu, daofujine, daishoujine, DateTimePicker1, DateTimePicker2)
                TianJiaHang(xingming, piaoshu, daofujine, daishoujine)
            Next
        End If
    End Sub

    Private Sub TianJiaHang(ByVal xingming As String, ByVal piaoshu As Long, ByVal daofujine As Double, ByVal daishoujine As Double)
        ' Columns in order: 姓名, count, 到付 total, 代收 total; the "0.00" format keeps two decimals,
        ' so 1234.5 shows as 1234.50 and 0 as 0.00.
        Dim hang As ListViewItem = ListView1.Items.Add(xingming)
        hang.SubItems.Add(CStr(piaoshu))
        hang.SubItems.Add(Format(daofujine, "0.00"))
        hang.SubItems.Add(Format(daishoujine, "0.00"))
    End Sub

    ''' <summary>
    ''' The rows of one person, or of everyone when xingming is "".
    ''' </summary>
    Public Sub MingXi(ByVal xingming As String)
        Dim dt As DataTable
        ' Button3 passes "" here; a clicked summary line passes its first column, the name
        ' TianJiaHang put there.
        If xingming = "" Then
            If DaoRuTrim Then
                dt = DaoFuDaiShouWeiJiaoXiaCheJiLuDBO.GetAllTableData_DaoRuTrim(DateTimePicker1, DateTimePicker2)
            Else
                dt = DaoFuDaiShouWeiJiaoXiaCheJiLuDBO.GetAllTableData(DateTimePicker1, DateTimePicker2)
            End If
        Else
            If DaoRuTrim Then
                dt = DaoFuDaiShouWeiJiaoXiaCheJiLuDBO.GetAllTableData_DaoRuTrim(xingming, DateTimePicker1, DateTimePicker2)
            Else
                dt = DaoFuDaiShouWeiJiaoXiaCheJiLuDBO.GetAllTableData(xingming, DateTimePicker1, DateTimePicker2)
            End If
        End If
        DataGridView1.DataSource = dt
        ' Label4 shows the number of rows now bound to the grid; 12 rows give "12".
        Label4.Text = CStr(dt.Rows.Count)
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        TongJi()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        TongJi_DaoRuTrim()
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        MingXi("")
    End Sub

    Private Sub ListView1_MouseClick(sender As Object, e As MouseEventArgs) Handles ListView1.MouseClick
        ' The count check covers a click that leaves nothing selected; SelectedItems(0).Text is
        ' the 姓名 column.
        If ListView1.SelectedItems.Count > 0 Then MingXi(ListView1.SelectedItems(0).Text)
    End Sub
End Class
