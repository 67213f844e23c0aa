Imports System.Data.SqlClient
''' <summary>
''' Lists cash records marked jiaoDanMark '是' and lingquMark '否' in the date range from either
''' source table, sorted by salesperson.
''' </summary>
Public Class JiaoDanNotLanShouDBO

    Public Shared Function GetAllTableData(ByVal shijian1 As DateTimePicker, ByVal shijian2 As DateTimePicker) As DataTable

        Dim sqlConnection As SqlConnection = ShuJuKu.sqlConnection ' 获得数据库连接


        Dim tablename As String
        Dim sqlcmd As String

        ' Here 业务员 is read directly from fba_cash, while the dbo.DaoFucash query maps yewuyuan to
        ' it. Both bounds are inclusive calendar days.
        sqlcmd = "select dTime as 日期, left(daofuDetail,20) as 交单号,门店, 业务员, money as 金额, km as 科目   from  fba_cash   where jiaoDanMark = '是' and lingquMark ='否'  and  dTime >= " & "'" & Format(shijian1.Value, "yyyy-MM-dd") & "'" & " and dTime <= " & "'" & Format(shijian2.Value, "yyyy-MM-dd") & "'" & "  and  jiaoDanMark = '是' and lingquMark ='否'  "
        ' The leading space keeps ORDER BY apart from the preceding condition.
        sqlcmd = sqlcmd & " order by 业务员"

        ' Only names the DataTable; the rows come from the query.
        tablename = "fba_cash"
        Return GetDataTable(sqlcmd, tablename, sqlConnection)
    End Function

    Public Shared Function GetAllTableData_DaoRuTrim(ByVal shijian1 As DateTimePicker, ByVal shijian2 As DateTimePicker) As DataTable

        Dim sqlConnection As SqlConnection = ShuJuKu.sqlConnection ' 获得数据库连接

        Dim tablename As String
        Dim sqlcmd As String

        sqlcmd = "select daofudate as 日期, daofuDetail as 交单号,store as 门店, yewuyuan as 业务员, money as 金额, km as 科目   from  dbo.DaoFucash   where jiaoDanMark = '是' and lingquMark ='否'  and  daofudate >= " & "'" & Format(shijian1.Value, "yyyy-MM-dd") & "'" & " and daofudate <= " & "'" & Format(shijian2.Value, "yyyy-MM-dd") & "'" & "  and  jiaoDanMark = '是' and lingquMark ='否'  "
        sqlcmd = sqlcmd & " order by 业务员"

        tablename = "fba_cash"
        Return GetDataTable(sqlcmd, tablename, sqlConnection)
    End Function

    ''' <summary>
    ''' Fill opens a closed connection on its own. Any error shows a message box and yields an empty
    ''' DataTable rather than Nothing.
    ''' </summary>
    Public Shared Function GetDataTable(ByVal sqlcmd As String, ByVal tablename As String, _
                     ByVal sqlConnection As SqlConnection) As DataTable
        Dim sqldataAdapter As New SqlDataAdapter
        Dim dataSet As New DataSet
        Dim dataTable As New DataTable

        Dim mycmd As SqlCommand
        mycmd = New SqlCommand(sqlcmd, sqlConnection)
        Try
            sqldataAdapter.SelectCommand = mycmd
            sqldataAdapter.Fill(dataSet, tablename)
            dataTable = dataSet.Tables(tablename)
            GetDataTable = dataTable
        Catch ex As Exception
            MsgBox(ex.ToString)
            GetDataTable = dataTable
        End Try
    End Function
End Class
