Public Class XiaCheWeiQianShouJiLuDBO
    ''' <summary>
    ''' Both picker values are cut to the day. The range runs from midnight of the start day up to
    ''' midnight after the end day, so both days are included whole, and one day when both pickers
    ''' show the same day.
    ''' </summary>
    Public Shared Function GetAllTableData(shijian1 As DateTimePicker, shijian2 As DateTimePicker) As DataTable
        Dim connection As SqlClient.SqlConnection
        Dim sqlcmd, tablename As String
        connection = ShuJuKu.sqlConnection
        ' Format keeps only year, month and day, so the picker's time of day never reaches the
        ' query.
        sqlcmd = "select * from 下车未签收记录表 where 创建时间>='" + Format(shijian1.Value, "yyyy-MM-dd") + "' and 创建时间<'" + Format(shijian2.Value.AddDays(1), "yyyy-MM-dd") + "'"
        ' Newest first, so callers can show the latest records at the top without sorting.
        sqlcmd = sqlcmd + " order by 创建时间 desc"
        ' This name is only the DataSet key that GetDataTable fills and reads back. It must match
        ' there.
        tablename = "下车未签收记录表"
        Return GetDataTable(sqlcmd, tablename, connection)
    End Function
    ''' <summary>
    ''' Reads the imported table but labels the result with the same table name as GetAllTableData,
    ''' so callers see one table name for both sources.
    ''' </summary>
    Public Shared Function GetAllTableData_DaoRuTrim(shijian1 As DateTimePicker, shijian2 As DateTimePicker) As DataTable
        Dim connection As SqlClient.SqlConnection
        Dim sqlcmd, tablename As String
        connection = ShuJuKu.sqlConnection
        sqlcmd = "select * from 下车未签收记录表导入 where 创建时间>='" + Format(shijian1.Value, "yyyy-MM-dd") + "' and 创建时间<'" + Format(shijian2.Value.AddDays(1), "yyyy-MM-dd") + "'"
        sqlcmd = sqlcmd + " order by 创建时间 desc"
        tablename = "下车未签收记录表"
        Return GetDataTable(sqlcmd, tablename, connection)
    End Function
    ''' <summary>
    ''' Builds the same query and table name as GetAllTableData, so it returns the same rows.
    ''' </summary>
    Public Shared Function GetAllTableData_AnQianShou(shijian1 As DateTimePicker, shijian2 As DateTimePicker) As DataTable
        Dim connection As SqlClient.SqlConnection
        Dim sqlcmd, tablename As String
        connection = ShuJuKu.sqlConnection
        sqlcmd = "select * from 下车未签收记录表 where 创建时间>='" + Format(shijian1.Value, "yyyy-MM-dd") + "' and 创建时间<'" + Format(shijian2.Value.AddDays(1), "yyyy-MM-dd") + "'"
        sqlcmd = sqlcmd + " order by 创建时间 desc"
        tablename = "下车未签收记录表"
        Return GetDataTable(sqlcmd, tablename, connection)
    End Function
    ''' <summary>
    ''' Builds the same query and table name as GetAllTableData_DaoRuTrim, so it returns the same
    ''' rows.
    ''' </summary>
    Public Shared Function GetAllTableData_DaoRuTrim_AnQianShou(shijian1 As DateTimePicker, shijian2 As DateTimePicker) As DataTable
        Dim connection As SqlClient.SqlConnection
        Dim sqlcmd, tablename As String
        connection = ShuJuKu.sqlConnection
        sqlcmd = "select * from 下车未签收记录表导入 where 创建时间>='" + Format(shijian1.Value, "yyyy-MM-dd") + "' and 创建时间<'" + Format(shijian2.Value.AddDays(1), "yyyy-MM-dd") + "'"
        sqlcmd = sqlcmd + " order by 创建时间 desc"
        tablename = "下车未签收记录表"
        Return GetDataTable(sqlcmd, tablename, connection)
    End Function
    ''' <summary>
    ''' Builds the same query and table name as GetAllTableData.
    ''' </summary>
    Public Shared Function GetAllTableData_AnZhangDan(shijian1 As DateTimePicker, shijian2 As DateTimePicker) As DataTable
        Dim connection As SqlClient.SqlConnection
        Dim sqlcmd, tablename As String
        connection = ShuJuKu.sqlConnection
        sqlcmd = "select * from 下车未签收记录表 where 创建时间>='" + Format(shijian1.Value, "yyyy-MM-dd") + "' and 创建时间<'" + Format(shijian2.Value.AddDays(1), "yyyy-MM-dd") + "'"
        sqlcmd = sqlcmd + " order by 创建时间 desc"
        tablename = "下车未签收记录表"
        Return GetDataTable(sqlcmd, tablename, connection)
    End Function
    ''' <summary>
    ''' Builds the same query and table name as GetAllTableData_DaoRuTrim.
    ''' </summary>
    Public Shared Function GetAllTableData_DaoRuTrim_AnZhangDan(shijian1 As DateTimePicker, shijian2 As DateTimePicker) As DataTable
        Dim connection As SqlClient.SqlConnection
        Dim sqlcmd, tablename As String
        connection = ShuJuKu.sqlConnection
        sqlcmd = "select * from 下车未签收记录表导入 where 创建时间>='" + Format(shijian1.Value, "yyyy-MM-dd") + "' and 创建时间<'" + Format(shijian2.Value.AddDays(1), "yyyy-MM-dd") + "'"
        sqlcmd = sqlcmd + " order by 创建时间 desc"
        tablename = "下车未签收记录表"
        Return GetDataTable(sqlcmd, tablename, connection)
    End Function


    ''' <summary>
    ''' Every query method above ends here. On success it returns the filled table; on any error it
    ''' returns an empty table with no columns, so callers cannot tell a failure from an empty
    ''' range.
    ''' </summary>
    Public Shared Function GetDataTable(sqlcmd As String, tablename As String, sqlConnection As SqlClient.SqlConnection) As DataTable
        Dim da As New SqlClient.SqlDataAdapter()
        Dim ds As New DataSet()
        Dim dt As New DataTable()
        Dim mycmd As String
        Dim cmd As SqlClient.SqlCommand
        mycmd = sqlcmd
        cmd = New SqlClient.SqlCommand(mycmd, sqlConnection)
        Try
            da.SelectCommand = cmd
            ' Fill opens the shared connection if it is closed and closes it again afterwards.
            da.Fill(ds, tablename)
            dt = ds.Tables(tablename)
            Return dt
        Catch ex As Exception
            ' The full exception text is shown in a modal box, which blocks the caller until it is
            ' dismissed.
            MsgBox(ex.ToString)
            Return dt
        End Try
    End Function

End Class
