''' <summary>
''' Sent 发件代收到付 waybills not yet signed for, by departure date (查询), or the same rows with every text column cast (导入数据查询).
''' </summary>
Public Class 发件未签收查询

    Private Sub 发件未签收查询_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Form1.mymdi_shujuchaxun.fajianweiqianshou_mdi = False
    End Sub

    Public Sub ChaXun()
        XianShi(FaJianWeiQianShouChaXunDBO.GetAllTableData(DateTimePicker1, DateTimePicker2))
    End Sub

    Public Sub ChaXun_DaoRuTrim()
        XianShi(FaJianWeiQianShouChaXunDBO.GetAllTableData_DaoRuTrim(DateTimePicker1, DateTimePicker2))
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
