Imports System.Data.SqlClient

''' <summary>
''' Loads shipments from 发件代收到付 whose issign is null, empty or not 是 and whose 出发日期 lies between the
''' dates of two pickers, sorted by 出发日期 then 出发时间. Both query functions build the SQL text and pass
''' it to GetDataTable, together with the table name and the connection from ShuJuKu.sqlConnection.
''' GetDataTable fills a DataSet and returns the table of that name.
''' </summary>
Public Class FaJianWeiQianShouChaXunDBO
    Public Shared Function GetAllTableData(shijian1 As DateTimePicker, shijian2 As DateTimePicker) As DataTable
        Dim SqlConneton As SqlConnection = ShuJuKu.sqlConnection
        ' Only the date part of each picker is used, formatted yyyy-MM-dd, and both bounds are
        ' inclusive. For example, 2017-01-01 to 2017-01-19 keeps rows dated on either of those
        ' days.
        Dim selctString As String = "select 物流公司,单号,托运部,托运人名字,托运人电话,托运人手机,收货人名字,收货人手机,收货人电话,品名,件数,收货部门,运行下的路线名字,首项费用,出发日期,出发时间,到达日期,到达时间,所到部门,到货部门,司机,状态,KEY_INDEX,Form_ID from 发件代收到付 where (issign is null or issign ='' or issign !='是') and 出发日期>='" & Format(shijian1.Value, "yyyy-MM-dd") & "' and 出发日期<='" & Format(shijian2.Value, "yyyy-MM-dd") & "' order by 出发日期,出发时间"
        Dim TableName As String = "发件代收到付"
        Return GetDataTable(selctString, TableName, SqlConneton)
    End Function
    Public Shared Function GetAllTableData_DaoRuTrim(shijian1 As DateTimePicker, shijian2 As DateTimePicker) As DataTable
        Dim SqlConneton As SqlConnection = ShuJuKu.sqlConnection
        ' Uses the same filter and order as GetAllTableData, but casts every text column to
        ' varchar(max) under its own name and also returns 表单状态. KEY_INDEX and Form_ID keep their
        ' column types.
        Dim selctString As String = "select 物流公司 = CAST(物流公司 AS varchar(max)),单号 = CAST(单号 AS varchar(max)),托运部 = CAST(托运部 AS varchar(max)),托运人名字 = CAST(托运人名字 AS varchar(max)), 托运人电话 = CAST(托运人电话 AS varchar(max)),托运人手机= CAST(托运人手机 AS varchar(max)),收货人名字 = CAST(收货人名字 AS varchar(max)), 收货人手机 = CAST(收货人手机 AS varchar(max)), 收货人电话 = CAST(收货人电话 AS varchar(max)), 品名 = CAST(品名 AS varchar(max)), 件数 = CAST(件数 AS varchar(max)), 收货部门 = CAST(收货部门 AS varchar(max)), 运行下的路线名字 = CAST(运行下的路线名字 AS varchar(max)), 首项费用 = CAST(首项费用 AS varchar(max)), 出发日期 = CAST(出发日期 AS varchar(max)), 出发时间 = CAST(出发时间 AS varchar(max)), 到达日期 = CAST(到达日期 AS varchar(max)), 到达时间 = CAST(到达时间 AS varchar(max)), 所到部门 = CAST(所到部门 AS varchar(max)), 到货部门 = CAST(到货部门 AS varchar(max)), 司机 = CAST(司机 AS varchar(max)), 状态 = CAST(状态 AS varchar(max)), 表单状态 = CAST(表单状态 AS varchar(max)), KEY_INDEX, Form_ID  from 发件代收到付 where (issign is null or issign ='' or issign !='是') and 出发日期>='" & Format(shijian1.Value, "yyyy-MM-dd") & "' and 出发日期<='" & Format(shijian2.Value, "yyyy-MM-dd") & "' order by 出发日期,出发时间"
        Dim TableName As String = "发件代收到付"
        Return GetDataTable(selctString, TableName, SqlConneton)
    End Function
    ''' <summary>
    ''' SqlDataAdapter.Fill opens the connection if it is closed and leaves it in the state it found
    ''' it, so callers need not open it first.
    ''' </summary>
    Public Shared Function GetDataTable(ByVal sqlcmd As String, ByVal tablename As String, ByVal sqlConnection As SqlConnection) As DataTable
        Dim cmd As SqlCommand
        Dim adapter As New SqlDataAdapter
        Dim ds As New DataSet
        Dim dt As New DataTable
        Dim sql As String = sqlcmd
        cmd = New SqlCommand(sql, sqlConnection)
        Try
            adapter.SelectCommand = cmd
            adapter.Fill(ds, tablename)
            dt = ds.Tables(tablename)
            Return dt
        Catch ex As Exception
            MsgBox(ex.ToString())
            Return dt
        End Try
    End Function
End Class
