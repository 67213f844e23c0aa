Imports System.Data.SqlClient
''' <summary>
''' Lists shipment records with jiaoDanMark '否' in the date range, giving business number, goods
''' name, address, recipient and phone, sorted by salesperson.
''' </summary>
Public Class ShouJiaoWeiJiaoDanDBO
    Public Shared Function GetAllTableData(ByVal shijian1 As DateTimePicker, ByVal shijian2 As DateTimePicker) As DataTable

        Dim sqlConnection As SqlConnection = ShuJuKu.sqlConnection ' 获得数据库连接


        Dim tablename As String
        Dim sqlcmd As String
        ' Reads fba_yunfei filtered on dTime. Both picker values are cut to yyyy-MM-dd and
        ' compared inclusively.
        sqlcmd = "select dTime as 日期,businessNumber as 业务号码, yewuyuan as 业务员, goodsname as 品名,  dest as 收件地址, receive as 收件人, phone as 电话   from  fba_yunfei   where jiaoDanMark = '否'  and  dTime >= " & "'" & Format(shijian1.Value, "yyyy-MM-dd") & "'" & " and dTime <= " & "'" & Format(shijian2.Value, "yyyy-MM-dd") & "'" & "    and jiaoDanMark = '否'       "
        ' Relies on the trailing spaces of the base string to keep ORDER BY separate.
        sqlcmd = sqlcmd & "order by 业务员"
        tablename = "fba_Check"
        Return GetDataTable(sqlcmd, tablename, sqlConnection)
    End Function

    Public Shared Function GetAllTableData_DaoRuTrim(ByVal shijian1 As DateTimePicker, ByVal shijian2 As DateTimePicker) As DataTable

        Dim sqlConnection As SqlConnection = ShuJuKu.sqlConnection ' 获得数据库连接


        Dim tablename As String
        Dim sqlcmd As String
        ' Same columns and filter from dbo.Yunfeicash, keyed on yundate instead of dTime.
        sqlcmd = "select yundate as 日期,businessNumber as 业务号码, yewuyuan as 业务员, goodsname as 品名,  dest as 收件地址, receive as 收件人, phone as 电话   from  dbo.Yunfeicash    where jiaoDanMark = '否'  and  yundate >= " & "'" & Format(shijian1.Value, "yyyy-MM-dd") & "'" & " and yundate <= " & "'" & Format(shijian2.Value, "yyyy-MM-dd") & "'" & "    and jiaoDanMark = '否'       "
        sqlcmd = sqlcmd & "order by 业务员"
        tablename = "fba_Check"
        Return GetDataTable(sqlcmd, tablename, sqlConnection)
    End Function


    ''' <summary>
    ''' Fill opens and closes a closed connection itself. On error the exception text is shown and a
    ''' new empty DataTable is returned, never Nothing.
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
