''' <summary>
''' Unloaded waybills not yet signed for, by creation time (查询 reads 下车未签收记录表, 导入数据查询 下车未签收记录表导入).
''' </summary>
Public Class 派件未签收单号

    ''' <summary>
    ''' Resets the paijianweiqianshou_mdi flag on Form1's mymdi_shoujiancaozuo whenever this form
    ''' closes, whatever the close reason.
    ''' </summary>
    Private Sub 派件未签收单号_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Form1.mymdi_shoujiancaozuo.paijianweiqianshou_mdi = False
    End Sub

    Public Sub ChaXun()
        XianShi(XiaCheWeiQianShouJiLuDBO.GetAllTableData(DateTimePicker1, DateTimePicker2))
    End Sub

    Public Sub ChaXun_DaoRuTrim()
        XianShi(XiaCheWeiQianShouJiLuDBO.GetAllTableData_DaoRuTrim(DateTimePicker1, DateTimePicker2))
    End Sub

    ''' <summary>
    ''' Both queries go through here, so Label4 always shows the row count of the table now bound to
    ''' DataGridView1; for example, a query returning 12 rows sets the label to "12".
    ''' </summary>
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
