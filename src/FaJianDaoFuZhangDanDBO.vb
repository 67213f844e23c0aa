Public Class FaJianDaoFuZhangDanDBO

#Region "函数----------------------------"

    '查询所有数据
    Public Shared Function GetAllTableData(shijian1 As DateTimePicker, shijian2 As DateTimePicker) As DataTable
        ' Every method here uses the one connection held by My_Form_Denglu.Instance and never
        ' opens or closes it. Fill opens a closed connection by itself, but the reader and
        ' non-query methods below need it already open.
        Dim sqlConnection As SqlClient.SqlConnection = ShuJuKu.sqlConnection
        Dim strTable = "fafuzhangdan"
        ' Both pickers are cut to yyyy-MM-dd before being joined into the text, so the range runs
        ' from midnight of the first day up to, but not including, midnight after the last. If
        ' 转账生成日期 holds a time of day, a row at 15:00 on the last day still falls inside it.
        Dim strSql = "select * from fajiandaofuzhangdan where 1=1 and 转账生成日期>='" & Format(shijian1.Value, "yyyy-MM-dd") & "' and 转账生成日期<'" & Format(shijian2.Value.AddDays(1), "yyyy-MM-dd") & "'"
        GetAllTableData = GetDataTable(strSql, strTable, sqlConnection)
    End Function

    '查询所有数据
    Public Shared Function GetAllTableData_DaoRuTrim(shijian1 As DateTimePicker, shijian2 As DateTimePicker) As DataTable
        Dim sqlConnection As SqlClient.SqlConnection = ShuJuKu.sqlConnection
        Dim strTable = "fafuzhangdan"
        ' Uses the same range as GetAllTableData but keeps only rows with 到付金额 above 0 and
        ' 到付表明到齐签收 equal to '是'. A row with an amount of 0 is dropped even if it was signed for.
        Dim strSql = "select * from fajiandaofuzhangdan where 1=1 and 到付金额 > 0 and 到付表明到齐签收 = '是' and 转账生成日期>='" & Format(shijian1.Value, "yyyy-MM-dd") & "' and 转账生成日期<'" & Format(shijian2.Value.AddDays(1), "yyyy-MM-dd") & "'"
        GetAllTableData_DaoRuTrim = GetDataTable(strSql, strTable, sqlConnection)
    End Function

    '-----------------------指定单号----------------------------------
    Public Shared Function GetAllTableData_DanHao(DanHao As String) As DataTable
        Dim sqlConnection As SqlClient.SqlConnection = ShuJuKu.sqlConnection
        Dim strTable = "fafuzhangdan"
        Dim strSql = "select * from fajiandaofuzhangdan where 1=1 and 单号 = @单号"
        Dim daCommand As New SqlClient.SqlCommand(strSql, sqlConnection)
        ' If turns Nothing into an empty string, so the parameter always has a value. A Nothing
        ' waybill therefore matches only rows whose 单号 is empty.
        daCommand.Parameters.Add("@单号", SqlDbType.VarChar).Value = If(DanHao, "")
        GetAllTableData_DanHao = GetDataTable(daCommand, strTable)
    End Function


    '通用的从数据库获取datatable的函数    
    Public Shared Function GetDataTable(ByVal sqlcmd As String, ByVal tablename As String, ByVal sqlConnection As SqlClient.SqlConnection) As DataTable
        ' Fill runs the query into a DataSet under tablename, and that table is returned. On any
        ' exception the error is shown in a message box and an empty DataTable comes back, so
        ' callers see a failure the same way as no matching rows.
        Dim sqlDataAdapter As New SqlClient.SqlDataAdapter()
        Dim myds As New DataSet
        Dim myDataTable As New DataTable()
        Dim strSQL = sqlcmd
        Dim daCommand As New SqlClient.SqlCommand(strSQL, sqlConnection)
        Try
            sqlDataAdapter.SelectCommand = daCommand
            sqlDataAdapter.Fill(myds, tablename)
            myDataTable = myds.Tables(tablename)
            Return myDataTable
        Catch objException As Exception
            MsgBox(objException.ToString())
            Return myDataTable
        End Try
    End Function

    '用带参数的命令从数据库获取datatable
    Private Shared Function GetDataTable(ByVal daCommand As SqlClient.SqlCommand, ByVal tablename As String) As DataTable
        ' Uses the same fill and fall-back as the string overload, but keeps the caller's command
        ' with its parameters and connection.
        Dim sqlDataAdapter As New SqlClient.SqlDataAdapter()
        Dim myds As New DataSet
        Dim myDataTable As New DataTable()
        Try
            sqlDataAdapter.SelectCommand = daCommand
            sqlDataAdapter.Fill(myds, tablename)
            myDataTable = myds.Tables(tablename)
            Return myDataTable
        Catch objException As Exception
            MsgBox(objException.ToString())
            Return myDataTable
        End Try
    End Function



    '如果已存过该单号，返回true
    Public Shared Function Isnothing(ByVal DanHao As String) As Boolean
        Dim sqlConnection As SqlClient.SqlConnection = ShuJuKu.sqlConnection
        Dim strsql = "select * from fajiandaofuzhangdan where 单号=@单号"
        Dim SQLcommand As System.Data.SqlClient.SqlCommand
        SQLcommand = New System.Data.SqlClient.SqlCommand(strsql, sqlConnection)
        SQLcommand.Parameters.Add("@单号", SqlDbType.VarChar).Value = If(DanHao, "")
        Dim dr As System.Data.SqlClient.SqlDataReader
        ' The reader is closed on both branches before returning, because a reader left open
        ' blocks further commands on the same connection unless it allows multiple active result
        ' sets.
        dr = SQLcommand.ExecuteReader()
        If dr.Read Then
            dr.Close()
            Return True
        Else
            dr.Close()
            Return False
        End If
    End Function

    '获取一行数据
    Public Shared Function GetOneData(ByVal DanHao As String) As FaJianDaoFuZhangDan
        Dim SQLcommand As System.Data.SqlClient.SqlCommand
        Dim onedata As New FaJianDaoFuZhangDan
        Dim sqlConnection As SqlClient.SqlConnection = ShuJuKu.sqlConnection
        Dim strsql = "select * from fajiandaofuzhangdan where 单号=@单号"
        SQLcommand = New System.Data.SqlClient.SqlCommand(strsql, sqlConnection)
        SQLcommand.Parameters.Add("@单号", SqlDbType.VarChar).Value = If(DanHao, "")
        Dim dr As System.Data.SqlClient.SqlDataReader
        dr = SQLcommand.ExecuteReader()
        Try
        If dr.Read Then
            ' Columns are read by position from select *, so these ordinals depend on the table's
            ' column order. Each value is converted as it is assigned, so a null in any of the
            ' eight columns throws.
            onedata.XuHao = dr.GetValue(0)
            onedata.DaoRuRiQi = dr.GetValue(1)
            onedata.ZhangDanShengChengRiQi = dr.GetValue(2)
            onedata.QianShouSaoMiaoRiQi = dr.GetValue(3)
            onedata.DanHao = dr.GetValue(4)
            onedata.DaoFuJinE = dr.GetValue(5)
            onedata.YeWuYuanGongHao = dr.GetValue(6)
            onedata.YeWuYuanXingMing = dr.GetValue(7)
            dr.Close()
            Return onedata
        Else
            ' With no match the caller gets a freshly constructed FaJianDaoFuZhangDan rather than
            ' Nothing, so call Isnothing first to tell the two cases apart.
            dr.Close()
            Return onedata
        End If
        Finally
            dr.Close()
        End Try
    End Function

    '添加一行
    Public Shared Function Addonedata(ByVal myshougong As FaJianDaoFuZhangDan) As Boolean
        Dim sqlConnection As SqlClient.SqlConnection = ShuJuKu.sqlConnection
        Dim strSql = "insert into FaJianDaoFuZhangDan(到齐签收扫描日期,到付入账日期, 转账生成日期, 单号, 到付金额, 业务员工号,业务员姓名) values(@到齐签收扫描日期,@到付入账日期,@转账生成日期,@单号,@到付金额,@业务员工号,@业务员姓名)"
        ' Parameters bind to the SQL by name, so the column order above does not matter. The
        ' indexes below must follow this array: 0 到付入账日期, 1 转账生成日期, 2 到齐签收扫描日期, 3 单号, 4 到付金额, 5
        ' 业务员工号, 6 业务员姓名. XuHao is never sent.
        Dim parameters As SqlClient.SqlParameter() = {New SqlClient.SqlParameter("@到付入账日期", SqlDbType.DateTime), New SqlClient.SqlParameter("@转账生成日期", SqlDbType.DateTime), New SqlClient.SqlParameter("@到齐签收扫描日期", SqlDbType.DateTime), New SqlClient.SqlParameter("@单号", SqlDbType.VarChar), New SqlClient.SqlParameter("@到付金额", SqlDbType.Decimal), New SqlClient.SqlParameter("@业务员工号", SqlDbType.VarChar), New SqlClient.SqlParameter("@业务员姓名", SqlDbType.VarChar)}
        Dim sqlCommand = New SqlClient.SqlCommand(strSql, sqlConnection)
        If (parameters IsNot Nothing) Then
            sqlCommand.Parameters.AddRange(parameters)
        End If
        parameters(0).Value = myshougong.DaoRuRiQi
        parameters(1).Value = myshougong.ZhangDanShengChengRiQi
        parameters(2).Value = myshougong.QianShouSaoMiaoRiQi
        parameters(3).Value = myshougong.DanHao
        parameters(4).Value = myshougong.DaoFuJinE
        parameters(5).Value = myshougong.YeWuYuanGongHao
        parameters(6).Value = myshougong.YeWuYuanXingMing
        ' ExecuteNonQuery returns the count of affected rows, so True means the row went in. A
        ' database error throws instead of returning False.
        Return sqlCommand.ExecuteNonQuery() > 0
    End Function

    '修改一行
    Public Shared Function Editonedata(ByVal myshougong As FaJianDaoFuZhangDan) As Boolean
        Dim sqlConnection As SqlClient.SqlConnection = ShuJuKu.sqlConnection
        ' 单号 is set and matched through the same @单号, so an edit can never change a waybill
        ' number. It rewrites the other columns of every row that carries that 单号.
        Dim strSql = "update FaJianDaoFuZhangDan set 到付入账日期=@到付入账日期,到齐签收扫描日期=@到齐签收扫描日期, 转账生成日期=@转账生成日期, 单号=@单号, 到付金额=@到付金额, 业务员工号=@业务员工号,业务员姓名=@业务员姓名 where 单号 = @单号"
        Dim parameters As SqlClient.SqlParameter() = {New SqlClient.SqlParameter("@到付入账日期", SqlDbType.DateTime), New SqlClient.SqlParameter("@转账生成日期", SqlDbType.DateTime), New SqlClient.SqlParameter("@到齐签收扫描日期", SqlDbType.DateTime), New SqlClient.SqlParameter("@单号", SqlDbType.VarChar), New SqlClient.SqlParameter("@到付金额", SqlDbType.Decimal), New SqlClient.SqlParameter("@业务员工号", SqlDbType.VarChar), New SqlClient.SqlParameter("@业务员姓名", SqlDbType.VarChar)}
        Dim sqlCommand = New SqlClient.SqlCommand(strSql, sqlConnection)
        If (parameters IsNot Nothing) Then
            sqlCommand.Parameters.AddRange(parameters)
        End If
        parameters(0).Value = myshougong.DaoRuRiQi
        parameters(1).Value = myshougong.ZhangDanShengChengRiQi
        parameters(2).Value = myshougong.QianShouSaoMiaoRiQi
        parameters(3).Value = myshougong.DanHao
        parameters(4).Value = myshougong.DaoFuJinE
        parameters(5).Value = myshougong.YeWuYuanGongHao
        parameters(6).Value = myshougong.YeWuYuanXingMing
        ' False means no row had this 单号. Duplicate rows would all be updated and still return
        ' True.
        Return sqlCommand.ExecuteNonQuery() > 0
    End Function

    '删除一行
    Public Shared Function DeleteOneData(ByVal DanHao As String) As Boolean
        Dim sqlConnection As SqlClient.SqlConnection = ShuJuKu.sqlConnection
        Dim strSql = "delete from fajiandaofuzhangdan Where 单号=@单号"
        Dim sqlCommand = New SqlClient.SqlCommand(strSql, sqlConnection)
        sqlCommand.Parameters.Add("@单号", SqlDbType.VarChar).Value = If(DanHao, "")
        ' Removes every row with this 单号 and returns False when none matched.
        Return sqlCommand.ExecuteNonQuery() > 0
    End Function

#End Region

End Class
