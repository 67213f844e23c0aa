''' <summary>
''' COD hand-ins (DaiShouDaoFuJiaoDanJiLu) by hand-in date: all of them, or only those whose 代收金额
''' and 代付金额 differ; each also in the DBO's _DaoRuTrim form.
''' </summary>
Public Class 代收到付交单记录

    ''' <summary>
    ''' Resets daishoudaofujiaodanjilu_mdi on Form1.mymdi_shoujiancaozuo whenever this form closes.
    ''' </summary>
    Private Sub 代收到付交单记录_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Form1.mymdi_shoujiancaozuo.daishoudaofujiaodanjilu_mdi = False
    End Sub

    ''' <summary>
    ''' Both pickers go to the DBO as controls, so the range is whatever they show when the button
    ''' is clicked.
    ''' </summary>
    Public Sub ChaXun()
        XianShi(DaiShouDaoFuJiaoDanJiLuDBO.GetAllTableData(DateTimePicker1, DateTimePicker2))
    End Sub

    Public Sub ChaXun_DaoRuTrim()
        XianShi(DaiShouDaoFuJiaoDanJiLuDBO.GetAllTableData_DaoRuTrim(DateTimePicker1, DateTimePicker2))
    End Sub

    Public Sub ChaYi()
        XianShi(DaiShouDaoFuJiaoDanJiLuDBO.GetChaYiTableData(DateTimePicker1, DateTimePicker2))
    End Sub

    Public Sub ChaYi_DaoRuTrim()
        XianShi(DaiShouDaoFuJiaoDanJiLuDBO.GetChaYiTableData_DaoRuTrim(DateTimePicker1, DateTimePicker2))
    End Sub

    ''' <summary>
    ''' All four queries end here: the grid takes the table as its source and Label4 shows its row
    ''' count, so dt must not be Nothing.
    ''' </summary>
    Private Sub XianShi(ByVal dt As DataTable)
        DataGridView1.DataSource = dt
        Label4.Text = CStr(dt.Rows.Count)
    End Sub

    ''' <summary>
    ''' Buttons 1 to 4 map one to one onto ChaXun, ChaXun_DaoRuTrim, ChaYi and ChaYi_DaoRuTrim.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ChaXun()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ChaXun_DaoRuTrim()
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ChaYi()
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        ChaYi_DaoRuTrim()
    End Sub
End Class
