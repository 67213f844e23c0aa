Public Class PaiJianDaiShouDaoFuZhangDanDBO

#Region "函数----------------------------"

    '查询所有数据
    Public Shared Function GetAllTableData(shijian1 As DateTimePicker, shijian2 As DateTimePicker) As DataTable
        ' Uses the connection held by My_Form_Denglu.Instance without opening or closing it. Fill
        ' opens a closed connection itself, but the reader and non-query methods below need it
        ' already open.
        Dim sqlConnection As SqlClient.SqlConnection = ShuJuKu.sqlConnection
        Dim strTable = "fafuzhangdan"
        ' The dates are cut to yyyy-MM-dd, so the range ends at midnight of the second picker's
        ' day. A 转账生成日期 carrying a later time on that day is left out.
        Dim strSql = "select * from PaiJianDaiShouDaoFuZhangDan where 1=1 and 转账生成日期>='" & Format(shijian1.Value, "yyyy-MM-dd") & "' and 转账生成日期<='" & Format(shijian2.Value, "yyyy-MM-dd") & "'"
        GetAllTableData = GetDataTable(strSql, strTable, sqlConnection)
    End Function

    '通用的从数据库获取datatable的函数    
    Public Shared Function GetDataTable(ByVal sqlcmd As String, ByVal tablename As String, ByVal sqlConnection As SqlClient.SqlConnection) As DataTable
        ' On any exception the message box shows the error and an empty DataTable is returned,
        ' which looks the same as a range with no rows.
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

    '如果已存过该单号，返回true
    Public Shared Function Isnothing(ByVal DanHao As String) As Boolean
        Dim sqlConnection As SqlClient.SqlConnection = ShuJuKu.sqlConnection
        Dim strsql = "select * from paijiandaishoudaofuzhangdan where 单号=@单号"
        Dim SQLcommand As System.Data.SqlClient.SqlCommand
        SQLcommand = New System.Data.SqlClient.SqlCommand(strsql, sqlConnection)
        ' Nothing becomes an empty string, so the parameter always has a value. The method returns
        ' True as soon as the reader gets a first row.
        SQLcommand.Parameters.Add("@单号", SqlDbType.VarChar).Value = If(DanHao, "")
        Dim dr As System.Data.SqlClient.SqlDataReader
        dr = SQLcommand.ExecuteReader()
        ' The reader is closed before either return so that later commands on the shared
        ' connection are not blocked by an open reader.
        If dr.Read Then
            dr.Close()
            Return True
        Else
            dr.Close()
            Return False
        End If
    End Function

    '获取一行数据
    Public Shared Function GetOneData(ByVal DanHao As String) As PaiJianDaiShouDaoFuZhangDan
        Dim SQLcommand As System.Data.SqlClient.SqlCommand
        Dim onedata As New PaiJianDaiShouDaoFuZhangDan
        Dim sqlConnection As SqlClient.SqlConnection = ShuJuKu.sqlConnection
        Dim strsql = "select * from paijiandaishoudaofuzhangdan where 单号=@单号"
        SQLcommand = New System.Data.SqlClient.SqlCommand(strsql, sqlConnection)
        SQLcommand.Parameters.Add("@单号", SqlDbType.VarChar).Value = If(DanHao, "")
        Dim dr As System.Data.SqlClient.SqlDataReader
        dr = SQLcommand.ExecuteReader()
        Try
        If dr.Read Then
            ' Columns are read by position: 5 is 带收金额 and 6 is 到付金额, so the courier number and
            ' name sit at 7 and 8. A null in any read column throws on conversion.
            onedata.XuHao = dr.GetValue(0)
            onedata.DaoRuRiQi = dr.GetValue(1)
            onedata.ZhangDanShengChengRiQi = dr.GetValue(2)
            onedata.QianShouSaoMiaoRiQi = dr.GetValue(3)
            onedata.DanHao = dr.GetValue(4)
            onedata.DaiShouJinE = dr.GetValue(5)
            onedata.DaoFuJinE = dr.GetValue(6)
            onedata.YeWuYuanGongHao = dr.GetValue(7)
            onedata.YeWuYuanXingMing = dr.GetValue(8)
            dr.Close()
            Return onedata
        Else
            ' With no match the result keeps the class defaults: XuHao 0, empty strings, zero
            ' amounts and today's date. Callers cannot tell this from a real row without checking
            ' Isnothing.
            dr.Close()
            Return onedata
        End If
        Finally
            dr.Close()
        End Try
    End Function

    '添加一行
    Public Shared Function Addonedata(ByVal myshougong As PaiJianDaiShouDaoFuZhangDan) As Boolean
        Dim sqlConnection As SqlClient.SqlConnection = ShuJuKu.sqlConnection
        Dim strSql = "insert into PaiJianDaiShouDaoFuZhangDan(到齐签收扫描日期,到付入账日期, 转账生成日期, 单号, 带收金额, 到付金额, 业务员工号,业务员姓名) values(@到齐签收扫描日期,@到付入账日期,@转账生成日期,@单号,@带收金额,@到付金额,@业务员工号,@业务员姓名)"
        ' Parameters bind by name, so the indexes below must follow this array. 4 is 带收金额 and 5 is
        ' 到付金额, and both take the Double fields as decimal values.
        Dim parameters As SqlClient.SqlParameter() = {New SqlClient.SqlParameter("@到付入账日期", SqlDbType.DateTime), New SqlClient.SqlParameter("@转账生成日期", SqlDbType.DateTime), New SqlClient.SqlParameter("@到齐签收扫描日期", SqlDbType.DateTime), New SqlClient.SqlParameter("@单号", SqlDbType.VarChar), New SqlClient.SqlParameter("@带收金额", SqlDbType.Decimal), New SqlClient.SqlParameter("@到付金额", SqlDbType.Decimal), New SqlClient.SqlParameter("@业务员工号", SqlDbType.VarChar), New SqlClient.SqlParameter("@业务员姓名", SqlDbType.VarChar)}
        Dim sqlCommand = New SqlClient.SqlCommand(strSql, sqlConnection)
        If (parameters IsNot Nothing) Then
            sqlCommand.Parameters.AddRange(parameters)
        End If
        parameters(0).Value = myshougong.DaoRuRiQi
        parameters(1).Value = myshougong.ZhangDanShengChengRiQi
        parameters(2).Value = myshougong.QianShouSaoMiaoRiQi
        parameters(3).Value = myshougong.DanHao
        parameters(4).Value = myshougong.DaiShouJinE
        parameters(5).Value = myshougong.DaoFuJinE
        parameters(6).Value = myshougong.YeWuYuanGongHao
        parameters(7).Value = myshougong.YeWuYuanXingMing
        ' True means one row was inserted. XuHao is not in the column list.
        Return sqlCommand.ExecuteNonQuery() > 0
    End Function

    '修改一行
    Public Shared Function Editonedata(ByVal myshougong As PaiJianDaiShouDaoFuZhangDan) As Boolean
        Dim sqlConnection As SqlClient.SqlConnection = ShuJuKu.sqlConnection
        ' The same @单号 is used in SET and WHERE, so the waybill number itself never changes. Every
        ' row with that 单号 is rewritten.
        Dim strSql = "update PaiJianDaiShouDaoFuZhangDan set 到付入账日期=@到付入账日期, 到齐签收扫描日期=@到齐签收扫描日期, 转账生成日期=@转账生成日期, 单号=@单号, 带收金额=@带收金额, 到付金额=@到付金额, 业务员工号=@业务员工号,业务员姓名=@业务员姓名 where 单号 = @单号"
        Dim parameters As SqlClient.SqlParameter() = {New SqlClient.SqlParameter("@到付入账日期", SqlDbType.DateTime), New SqlClient.SqlParameter("@转账生成日期", SqlDbType.DateTime), New SqlClient.SqlParameter("@到齐签收扫描日期", SqlDbType.DateTime), New SqlClient.SqlParameter("@单号", SqlDbType.VarChar), New SqlClient.SqlParameter("@带收金额", SqlDbType.Decimal), New SqlClient.SqlParameter("@到付金额", SqlDbType.Decimal), New SqlClient.SqlParameter("@业务员工号", SqlDbType.VarChar), New SqlClient.SqlParameter("@业务员姓名", SqlDbType.VarChar)}
        Dim sqlCommand = New SqlClient.SqlCommand(strSql, sqlConnection)
        If (parameters IsNot Nothing) Then
            sqlCommand.Parameters.AddRange(parameters)
        End If
        parameters(0).Value = myshougong.DaoRuRiQi
        parameters(1).Value = myshougong.ZhangDanShengChengRiQi
        parameters(2).Value = myshougong.QianShouSaoMiaoRiQi
        parameters(3).Value = myshougong.DanHao
        parameters(4).Value = myshougong.DaiShouJinE
        parameters(5).Value = myshougong.DaoFuJinE
        parameters(6).Value = myshougong.YeWuYuanGongHao
        parameters(7).Value = myshougong.YeWuYuanXingMing
        ' False means no row had this 单号, so nothing changed.
        Return sqlCommand.ExecuteNonQuery() > 0
    End Function

    '删除一行
    Public Shared Function DeleteOneData(ByVal DanHao As String) As Boolean
        Dim sqlConnection As SqlClient.SqlConnection = ShuJuKu.sqlConnection
        Dim strSql = "delete from paijiandaishoudaofuzhangdan Where 单号=@单号"
        Dim sqlCommand = New SqlClient.SqlCommand(strSql, sqlConnection)
        sqlCommand.Parameters.Add("@单号", SqlDbType.VarChar).Value = If(DanHao, "")
        ' Deletes all rows with this 单号 and returns False when none existed.
        Return sqlCommand.ExecuteNonQuery() > 0
    End Function

#End Region

End Class
