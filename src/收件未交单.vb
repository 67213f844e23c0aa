''' <summary>
''' Received fba_yunfei waybills not yet handed in, by date (查询), or the same from dbo.Yunfeicash (导入数据查询).
''' </summary>
Public Class 收件未交单

    Private Sub 收件未交单_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Form1.mymdi_shoujiancaozuo.shoujianweijiao_mdi = False
    End Sub

    Public Sub ChaXun()
        XianShi(ShouJiaoWeiJiaoDanDBO.GetAllTableData(DateTimePicker1, DateTimePicker2))
    End Sub

    Public Sub ChaXun_DaoRuTrim()
        XianShi(ShouJiaoWeiJiaoDanDBO.GetAllTableData_DaoRuTrim(DateTimePicker1, DateTimePicker2))
    End Sub

    Private Sub XianShi(ByVal dt As DataTable)
        DataGridView1.DataSource = dt
        Label4.Text = CStr(dt.Rows.Count)
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ChaXun()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ChaXun_DaoRuTrim()
    End Sub
End Class
