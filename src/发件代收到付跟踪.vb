''' <summary>
''' COD/到付 tracking per salesperson between the two dates (ChuLiRiQi): 票数, Σ到付, Σ代收 and their
''' difference; a line's waybills (or all, 全部明细) below; picking a waybill lets its 状态 and 备注
''' be changed.
''' </summary>
Public Class 发件代收到付跟踪

    Private Sub 发件代收到付跟踪_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Form1.mymdi_shujuchaxun.daishoudaofugenzong_mdi = False
    End Sub

    ''' <summary>
    ''' The range ends at 00:00 of its last day and tracking rows carry the time they were added, so
    ''' the end date starts at tomorrow to count today's rows.
    ''' </summary>
    Private Sub 发件代收到付跟踪_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        DateTimePicker2.Value = Today.AddDays(1)
    End Sub

    ''' <summary>
    ''' GetDataTongJi filters by 姓名, so the salespeople come from GetAllTableData1 (工号 and 姓名);
    ''' GetOneVal would give 工号 only.
    ''' </summary>
    Public Sub TongJi()
        ListView1.Items.Clear()
        Dim yewuyuan As DataTable = FaChuDaoFuDanGenZongDBO.GetAllTableData1(DateTimePicker1, DateTimePicker2)
        For Each r As DataRow In yewuyuan.Rows
            Dim piaoshu As Long = 0
            Dim daofujine As Double = 0
            Dim daishoujine As Double = 0
            FaChuDaoFuDanGenZongDBO.GetDataTongJi(r(1).ToString, piaoshu, daofujine, daishoujine, DateTimePicker1, DateTimePicker2)
            Dim hang As ListViewItem = ListView1.Items.Add(r(0).ToString)
            hang.SubItems.Add(r(1).ToString)
            hang.SubItems.Add(CStr(piaoshu))
            hang.SubItems.Add(Format(daofujine, "0.00"))
            hang.SubItems.Add(Format(daishoujine, "0.00"))
            hang.SubItems.Add(Format(daofujine - daishoujine, "0.00"))
        Next
    End Sub

    ''' <summary>
    ''' The waybills of one salesperson (by 姓名), or of everyone when xingming is "".
    ''' </summary>
    Public Sub MingXi(ByVal xingming As String)
        Dim dt As DataTable
        If xingming = "" Then
            dt = FaChuDaoFuDanGenZongDBO.GetAllTableData(DateTimePicker1, DateTimePicker2)
        Else
            dt = FaChuDaoFuDanGenZongDBO.GetAllTableData(xingming, DateTimePicker1, DateTimePicker2)
        End If
        DataGridView1.DataSource = dt
        Label4.Text = CStr(dt.Rows.Count)
    End Sub

    Public Sub XuanZe(ByVal DanHao As String)
        Dim genzong As FaChuDaoFuDanGenZong = FaChuDaoFuDanGenZongDBO.GetOneData(DanHao)
        TextBox1.Text = DanHao
        TextBox2.Text = genzong.ZhuangTai
        TextBox3.Text = genzong.BeiZhu
    End Sub

    Public Function XiuGaiZhuangTai() As Boolean
        Dim genzong As New FaChuDaoFuDanGenZong
        genzong.DanHao = Trim(TextBox1.Text)
        genzong.ZhuangTai = Trim(TextBox2.Text)
        Return FaChuDaoFuDanGenZongDBO.Editonedata_zhuangtai(genzong)
    End Function

    ''' <summary>
    ''' Editonedata_beizhu writes 状态 too, so both boxes are saved.
    ''' </summary>
    Public Function XiuGaiBeiZhu() As Boolean
        Dim genzong As New FaChuDaoFuDanGenZong
        genzong.DanHao = Trim(TextBox1.Text)
        genzong.ZhuangTai = Trim(TextBox2.Text)
        genzong.BeiZhu = TextBox3.Text
        Return FaChuDaoFuDanGenZongDBO.Editonedata_beizhu(genzong)
    End Function

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        TongJi()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        MingXi("")
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        If XiuGaiZhuangTai() Then
            Dim t As New 提示("状态已修改！", "提示") : t.ShowDialog()
        Else
            Dim t As New 提示("没有这个单号！", "提示") : t.ShowDialog()
        End If
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        If XiuGaiBeiZhu() Then
            Dim t As New 提示("备注已修改！", "提示") : t.ShowDialog()
        Else
            Dim t As New 提示("没有这个单号！", "提示") : t.ShowDialog()
        End If
    End Sub

    Private Sub ListView1_MouseClick(sender As Object, e As MouseEventArgs) Handles ListView1.MouseClick
        If ListView1.SelectedItems.Count > 0 Then MingXi(ListView1.SelectedItems(0).SubItems(1).Text)
    End Sub

    Private Sub DataGridView1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        If e.RowIndex >= 0 Then XuanZe(DataGridView1.Rows(e.RowIndex).Cells("单号").Value.ToString)
    End Sub
End Class
