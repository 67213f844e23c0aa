''' <summary>
''' Delivery-fee bills (排件飞信单) through PaiJianFeiZhangDanDBO: 查询 by 账单生成日期, 按导入日期 by 导入日期, 按单号,
''' 删除 by 单号, 导出.
''' </summary>
Public Class 派件费账单查询

    ''' <summary>
    ''' Today from 00:00 to 23:59:59; a picked day keeps these times, so the DBOs that compare the
    ''' full picker value cover whole days.
    ''' </summary>
    Private Sub 派件费账单查询_Load(sender As Object, e As EventArgs) Handles Me.Load
        DateTimePicker1.Value = Today
        DateTimePicker2.Value = Today.AddDays(1).AddSeconds(-1)
    End Sub

    Private Sub 派件费账单查询_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Form1.mymdi_xitongzhangdanchaxun.paijianfei_mdi = False
    End Sub

    Public Sub ChaXun()
        DataGridView1.DataSource = PaiJianFeiZhangDanDBO.GetAllTableData_DaoRuTrim(DateTimePicker1, DateTimePicker2)
    End Sub

    Public Sub ChaXun_DaoRuTrim()
        DataGridView1.DataSource = PaiJianFeiZhangDanDBO.GetAllTableData(DateTimePicker1, DateTimePicker2)
    End Sub

    Public Sub ChaXun_DanHao()
        DataGridView1.DataSource = PaiJianFeiZhangDanDBO.GetAllTableData_DanHao(Trim(TextBox1.Text))
    End Sub

    ''' <summary>
    ''' Column 4 of every query's rows is 单号.
    ''' </summary>
    Public Sub ShanChu()
        ShanChuXuanZhong(DataGridView1, 4, AddressOf PaiJianFeiZhangDanDBO.DeleteOneData)
    End Sub

    Public Sub DaoChu()
        myExcel.DaoChuExcel(DataGridView1, "派件费账单")
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ChaXun()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ChaXun_DaoRuTrim()
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ChaXun_DanHao()
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        ShanChu()
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        DaoChu()
    End Sub
End Class
