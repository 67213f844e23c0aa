''' <summary>
''' Creates, changes and deletes COD/到付 tracking rows (FaChuDaoFuDanGenZong) from the boxes on the
''' left, and lists the rows whose 处理日期 lies between the two dates. A new row's 处理日期 is the
''' moment it is added.
''' </summary>
Public Class 发件代收到付生成

    Private Sub 发件代收到付生成_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Form1.mymdi_shujuchaxun.daishoudaofushengcheng_mdi = False
    End Sub

    ''' <summary>
    ''' The range ends at 00:00 of its last day and new rows carry the time they were added, so the
    ''' end date starts at tomorrow to list today's rows.
    ''' </summary>
    Private Sub 发件代收到付生成_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        DateTimePicker2.Value = Today.AddDays(1)
    End Sub

    Public Sub ChaXun()
        Dim dt As DataTable = FaChuDaoFuDanGenZongDBO.GetAllTableData_ALL(DateTimePicker1, DateTimePicker2)
        DataGridView1.DataSource = dt
        Label4.Text = CStr(dt.Rows.Count)
    End Sub

    Public Sub XuanZe(ByVal DanHao As String)
        Dim genzong As FaChuDaoFuDanGenZong = FaChuDaoFuDanGenZongDBO.GetOneData(DanHao)
        TextBox1.Text = genzong.DanHao
        DateTimePicker3.Value = genzong.LanShouRiQi
        TextBox2.Text = CStr(genzong.DaoFuJinE)
        TextBox3.Text = CStr(genzong.DaiShouJinE)
        TextBox4.Text = genzong.ZhuangTai
        TextBox5.Text = genzong.BeiZhu
        TextBox6.Text = genzong.YeWuYuanGongHao
        TextBox7.Text = genzong.YeWuYuanXingMing
    End Sub

    Private Sub TianXie(ByVal genzong As FaChuDaoFuDanGenZong)
        genzong.DanHao = Trim(TextBox1.Text)
        genzong.LanShouRiQi = DateTimePicker3.Value
        genzong.DaoFuJinE = Val(TextBox2.Text)
        genzong.DaiShouJinE = Val(TextBox3.Text)
        genzong.ZhuangTai = Trim(TextBox4.Text)
        genzong.BeiZhu = TextBox5.Text
        genzong.YeWuYuanGongHao = Trim(TextBox6.Text)
        genzong.YeWuYuanXingMing = Trim(TextBox7.Text)
    End Sub

    ''' <summary>
    ''' False when 单号 is empty or already tracked.
    ''' </summary>
    Public Function TianJia() As Boolean
        If Trim(TextBox1.Text) = "" OrElse FaChuDaoFuDanGenZongDBO.Isnothing(Trim(TextBox1.Text)) Then Return False
        Dim genzong As New FaChuDaoFuDanGenZong
        TianXie(genzong)
        Return FaChuDaoFuDanGenZongDBO.Addonedata(genzong)
    End Function

    ''' <summary>
    ''' Keeps the row's 处理日期; False when no row has this 单号.
    ''' </summary>
    Public Function XiuGai() As Boolean
        Dim genzong As FaChuDaoFuDanGenZong = FaChuDaoFuDanGenZongDBO.GetOneData(Trim(TextBox1.Text))
        TianXie(genzong)
        Return FaChuDaoFuDanGenZongDBO.Editonedata(genzong)
    End Function

    Public Function ShanChu() As Boolean
        Return FaChuDaoFuDanGenZongDBO.DeleteOneData(Trim(TextBox1.Text))
    End Function

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ChaXun()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        If TianJia() Then
            ChaXun()
            Dim t As New 提示("添加成功！", "提示") : t.ShowDialog()
        Else
            Dim t As New 提示("单号为空或已经存在！", "提示") : t.ShowDialog()
        End If
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        If XiuGai() Then
            ChaXun()
            Dim t As New 提示("修改成功！", "提示") : t.ShowDialog()
        Else
            Dim t As New 提示("没有这个单号！", "提示") : t.ShowDialog()
        End If
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Dim q As New 确认提示("确定删除单号 " & Trim(TextBox1.Text) & " ？", "删除")
        If q.ShowDialog() <> DialogResult.OK Then Exit Sub
        If ShanChu() Then
            ChaXun()
            Dim t As New 提示("删除成功！", "提示") : t.ShowDialog()
        Else
            Dim t As New 提示("没有这个单号！", "提示") : t.ShowDialog()
        End If
    End Sub

    Private Sub DataGridView1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        If e.RowIndex >= 0 Then XuanZe(DataGridView1.Rows(e.RowIndex).Cells("DanHao").Value.ToString)
    End Sub
End Class
