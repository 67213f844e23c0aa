''' <summary>
''' Records COD hand-ins (DaiShouDaoFuJiaoDanJiLu): add, change or delete the one in the boxes; the
''' grid lists the hand-ins of the chosen 交单日期.
''' </summary>
Public Class 提交代收到付单

    Private Sub 提交代收到付单_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Form1.mymdi_shoujiancaozuo.daishoudaofujiaodan_mdi = False
    End Sub

    ''' <summary>
    ''' Passes the same picker as both the start and the end of the range, so the list follows the
    ''' one date chosen there.
    ''' </summary>
    Public Sub LieBiao()
        Dim dt As DataTable = DaiShouDaoFuJiaoDanJiLuDBO.GetAllTableData(DateTimePicker1, DateTimePicker1)
        DataGridView1.DataSource = dt
        Label4.Text = CStr(dt.Rows.Count)
    End Sub

    ''' <summary>
    ''' Fills the boxes from the stored row for DanHao, so a grid click loads that hand-in for
    ''' editing.
    ''' </summary>
    Public Sub XuanZe(ByVal DanHao As String)
        Dim jiaodan As DaiShouDaoFuJiaoDanJiLu = DaiShouDaoFuJiaoDanJiLuDBO.GetOneData(DanHao)
        TextBox1.Text = jiaodan.DanHao
        TextBox2.Text = CStr(jiaodan.DaiShouJinE)
        TextBox3.Text = CStr(jiaodan.DaoFuJinE)
        TextBox4.Text = jiaodan.YeWuYuanGongHao
        TextBox5.Text = jiaodan.YeWuYuanXingMing
    End Sub

    Private Sub TianXie(ByVal jiaodan As DaiShouDaoFuJiaoDanJiLu)
        ' .Date drops the time of day: a picker value of 14:30 on a day is stored as 00:00 of that
        ' day.
        jiaodan.JiaoDanRiQi = DateTimePicker1.Value.Date
        jiaodan.DanHao = Trim(TextBox1.Text)
        jiaodan.DaiShouJinE = Val(TextBox2.Text)
        jiaodan.DaoFuJinE = Val(TextBox3.Text)
        jiaodan.YeWuYuanGongHao = Trim(TextBox4.Text)
        jiaodan.YeWuYuanXingMing = Trim(TextBox5.Text)
    End Sub

    ''' <summary>
    ''' False when 单号 is empty or already handed in.
    ''' </summary>
    Public Function TianJia() As Boolean
        ' OrElse tests the empty 单号 first, so Isnothing is never asked about a blank number;
        ' Isnothing being True means the number already exists.
        If Trim(TextBox1.Text) = "" OrElse DaiShouDaoFuJiaoDanJiLuDBO.Isnothing(Trim(TextBox1.Text)) Then Return False
        Dim jiaodan As New DaiShouDaoFuJiaoDanJiLu
        TianXie(jiaodan)
        Return DaiShouDaoFuJiaoDanJiLuDBO.Addonedata(jiaodan)
    End Function

    ''' <summary>
    ''' Keeps the row's 导入日期; False when no row has this 单号.
    ''' </summary>
    Public Function XiuGai() As Boolean
        ' Starts from the stored row so fields TianXie does not set keep their values; 交单日期 is
        ' replaced by the picker's date, moving the hand-in to that day.
        Dim jiaodan As DaiShouDaoFuJiaoDanJiLu = DaiShouDaoFuJiaoDanJiLuDBO.GetOneData(Trim(TextBox1.Text))
        TianXie(jiaodan)
        Return DaiShouDaoFuJiaoDanJiLuDBO.Editonedata(jiaodan)
    End Function

    Public Function ShanChu() As Boolean
        ' Deletes by the 单号 typed in TextBox1, not by the grid selection.
        Return DaiShouDaoFuJiaoDanJiLuDBO.DeleteOneData(Trim(TextBox1.Text))
    End Function

    Private Sub 提交代收到付单_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LieBiao()
    End Sub

    ''' <summary>
    ''' Changing the date relists at once, so the grid always matches the picker.
    ''' </summary>
    Private Sub DateTimePicker1_ValueChanged(sender As Object, e As EventArgs) Handles DateTimePicker1.ValueChanged
        LieBiao()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If TianJia() Then
            LieBiao()
            Dim t As New 提示("添加成功！", "提示") : t.ShowDialog()
        Else
            Dim t As New 提示("单号为空或已经交单！", "提示") : t.ShowDialog()
        End If
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        If XiuGai() Then
            LieBiao()
            Dim t As New 提示("修改成功！", "提示") : t.ShowDialog()
        Else
            Dim t As New 提示("没有这个单号！", "提示") : t.ShowDialog()
        End If
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Dim q As New 确认提示("确定删除单号 " & Trim(TextBox1.Text) & " ？", "删除")
        ' Nothing is deleted unless the user confirms with OK.
        If q.ShowDialog() <> DialogResult.OK Then Exit Sub
        If ShanChu() Then
            LieBiao()
            Dim t As New 提示("删除成功！", "提示") : t.ShowDialog()
        Else
            Dim t As New 提示("没有这个单号！", "提示") : t.ShowDialog()
        End If
    End Sub

    Private Sub DataGridView1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        ' A RowIndex of -1 is the header row and is ignored; the cell is read through the column
        ' named 单号.
        If e.RowIndex >= 0 Then XuanZe(DataGridView1.Rows(e.RowIndex).Cells("单号").Value.ToString)
    End Sub
End Class
