''' <summary>
''' Handed-in fba_cash entries not yet collected, by date (查询), or the same from dbo.DaoFucash (导入数据查询).
''' </summary>
Public Class 交单未作揽收

    ''' <summary>
    ''' Resets jiaodanweilanshou_mdi on Form1.mymdi_shoujiancaozuo whenever this form closes,
    ''' whatever the close reason.
    ''' </summary>
    Private Sub 交单未作揽收_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Form1.mymdi_shoujiancaozuo.jiaodanweilanshou_mdi = False
    End Sub

    Public Sub ChaXun()
        XianShi(JiaoDanNotLanShouDBO.GetAllTableData(DateTimePicker1, DateTimePicker2))
    End Sub

    Public Sub ChaXun_DaoRuTrim()
        XianShi(JiaoDanNotLanShouDBO.GetAllTableData_DaoRuTrim(DateTimePicker1, DateTimePicker2))
    End Sub

    ''' <summary>
    ''' Both queries end here: the grid takes the table as its source and Label4 shows its row
    ''' count, so dt must not be Nothing.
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
