Imports System.Data.SqlClient

''' <summary>
''' Data access for the 收公路单记录 table, with every method shared. All of them use the single
''' connection ShuJuKu.sqlConnection. The reader, insert, update and delete methods execute directly
''' and never open it, so that connection must already be open when they are called. The two
''' GetDataTable overloads go through SqlDataAdapter.Fill, which opens and closes a closed
''' connection by itself.
''' </summary>
Public Class ShouGongLuDanJiLuDBO


    ''' <summary>
    ''' Returns rows whose 到达日期 lies between the two pickers' dates, both ends inclusive. Format
    ''' keeps only the day, so each bound is that day at midnight and rows stamped later on the end
    ''' day are left out.
    ''' </summary>
    Shared Function GetAllTableData(ByVal shijian1 As Windows.Forms.DateTimePicker, ByVal shijian2 As Windows.Forms.DateTimePicker) As DataTable
        Dim sqlConnection As SqlConnection = ShuJuKu.sqlConnection
        Dim sqlcmd, tablename As String
        sqlcmd = "select * from 收公路单记录 where 到达日期>='" + Format(shijian1.Value, "yyyy-MM-dd") + "' and 到达日期<='" + Format(shijian2.Value, "yyyy-MM-dd") + "'"
        tablename = "单记录"
        Return GetDataTable(sqlcmd, tablename, sqlConnection)
    End Function

    ''' <summary>
    ''' Runs the same query with the same table name as GetAllTableData, so it returns the same
    ''' rows.
    ''' </summary>
    Shared Function GetAllTableData_DaoRuTrim(ByVal shijian1 As Windows.Forms.DateTimePicker, ByVal shijian2 As Windows.Forms.DateTimePicker) As DataTable
        Dim sqlConnection As SqlConnection = ShuJuKu.sqlConnection
        Dim sqlcmd, tablename As String
        sqlcmd = "select * from 收公路单记录 where 到达日期>='" + Format(shijian1.Value, "yyyy-MM-dd") + "' and 到达日期<='" + Format(shijian2.Value, "yyyy-MM-dd") + "'"
        tablename = "单记录"
        Return GetDataTable(sqlcmd, tablename, sqlConnection)
    End Function


    ''' <summary>
    ''' Lookup by 单号 through a parameter. It yields every matching row, so duplicates give several
    ''' rows and no match gives an empty table.
    ''' </summary>
    Shared Function GetAllTableData_DanHao(ByVal DanHao As String) As DataTable
        Dim sqlConnection As SqlConnection = ShuJuKu.sqlConnection
        Dim sqlcmd, tablename As String
        sqlcmd = "select * from 收公路单记录 where 单号=@单号"
        tablename = "单记录"
        Return GetDataTable(sqlcmd, tablename, sqlConnection, New SqlParameter("@单号", DanHao))
    End Function

    ''' <summary>
    ''' Fills a fresh DataSet under the given table name and returns that table. On any exception it
    ''' shows the full exception text in a message box and returns a new DataTable with no columns.
    ''' Callers therefore get an empty table both on failure and on no match.
    ''' </summary>
    Public Shared Function GetDataTable(ByVal sqlcmd As String, ByVal tablename As String, ByVal sqlConnection As SqlConnection) As DataTable
        Dim sqlCommand As SqlCommand
        Dim sqlDataAdapter As New SqlDataAdapter
        Dim sqlDataSet As New DataSet
        Dim datatable As New DataTable
        sqlCommand = New SqlCommand(sqlcmd, sqlConnection)
        Try
            sqlDataAdapter.SelectCommand = sqlCommand
            sqlDataAdapter.Fill(sqlDataSet, tablename)
            datatable = sqlDataSet.Tables(tablename)
            Return datatable
        Catch ex As Exception
            MsgBox(ex.ToString)
            Return datatable
        End Try
    End Function

    ''' <summary>
    ''' Same flow as the public overload, with one parameter attached. The Add happens before the
    ''' Try, so an exception from it reaches the caller without a message box.
    ''' </summary>
    Private Shared Function GetDataTable(ByVal sqlcmd As String, ByVal tablename As String, ByVal sqlConnection As SqlConnection, ByVal parameter As SqlParameter) As DataTable
        Dim sqlCommand As SqlCommand
        Dim sqlDataAdapter As New SqlDataAdapter
        Dim sqlDataSet As New DataSet
        Dim datatable As New DataTable
        sqlCommand = New SqlCommand(sqlcmd, sqlConnection)
        sqlCommand.Parameters.Add(parameter)
        Try
            sqlDataAdapter.SelectCommand = sqlCommand
            sqlDataAdapter.Fill(sqlDataSet, tablename)
            datatable = sqlDataSet.Tables(tablename)
            Return datatable
        Catch ex As Exception
            MsgBox(ex.ToString)
            Return datatable
        End Try
    End Function

    '以下函数判断单号是否已存在
    Shared Function Isnothing(ByVal DanHao As String) As Boolean
        Dim sqlConnection As SqlConnection = ShuJuKu.sqlConnection
        Dim sqlCommand As SqlCommand
        Dim sqlDataReader As SqlDataReader
        Dim sqlcmd As String
        sqlcmd = "select * from 收公路单记录 where 单号=@单号"
        sqlCommand = New SqlCommand(sqlcmd, sqlConnection)
        sqlCommand.Parameters.AddWithValue("@单号", DanHao)
        sqlDataReader = sqlCommand.ExecuteReader
        ' The reader is closed on both branches so the shared connection is free for the next
        ' command it runs.
        If sqlDataReader.Read Then
            sqlDataReader.Close()
            Return True
        Else
            sqlDataReader.Close()
            Return False
        End If
    End Function


    '以下函数获取一条数据
    Shared Function GetOneData(ByVal DanHao As String) As ShouGongLuDanJiLu
        ' When no row matches, this freshly constructed object is returned unchanged, so the
        ' result is never Nothing.
        Dim myShouGongLuDanJiLu As New ShouGongLuDanJiLu
        Dim sqlConnection As SqlConnection = ShuJuKu.sqlConnection
        Dim sqlCommand As SqlCommand
        Dim sqlDataReader As SqlDataReader
        Dim sqlcmd As String
        sqlcmd = "select * from 收公路单记录 where 单号=@单号"
        sqlCommand = New SqlCommand(sqlcmd, sqlConnection)
        sqlCommand.Parameters.AddWithValue("@单号", DanHao)
        sqlDataReader = sqlCommand.ExecuteReader
        If sqlDataReader.Read Then
            ' Columns are read by position, which assumes the table's column order is 序号 followed
            ' by the thirteen columns in the order used by the insert below. Reordering the
            ' table's columns would put values into the wrong fields.
            myShouGongLuDanJiLu.XuHao = sqlDataReader.GetValue(0)
            myShouGongLuDanJiLu.DaoRuRiQi = sqlDataReader.GetValue(1)
            myShouGongLuDanJiLu.LanShouRiQi = sqlDataReader.GetValue(2)


            myShouGongLuDanJiLu.DanHao = sqlDataReader.GetValue(3)
            myShouGongLuDanJiLu.ShengFen = sqlDataReader.GetValue(4)
            myShouGongLuDanJiLu.ZhongLiang = sqlDataReader.GetValue(5)
            myShouGongLuDanJiLu.JinE = sqlDataReader.GetValue(6)
            myShouGongLuDanJiLu.KeHuMingCheng = sqlDataReader.GetValue(7)
            myShouGongLuDanJiLu.LeiXing = sqlDataReader.GetValue(8)
            myShouGongLuDanJiLu.DaiShouJinE = sqlDataReader.GetValue(9)
            myShouGongLuDanJiLu.DaoFuJinE = sqlDataReader.GetValue(10)


            myShouGongLuDanJiLu.YeWuYuanGongHao = sqlDataReader.GetValue(11)
            myShouGongLuDanJiLu.YeWuYuanXingMing = sqlDataReader.GetValue(12)
            myShouGongLuDanJiLu.BeiZhu = sqlDataReader.GetValue(13)

            sqlDataReader.Close()
            Return myShouGongLuDanJiLu
        Else
            sqlDataReader.Close()
            Return myShouGongLuDanJiLu
        End If
    End Function
    '以下函数增加一条数据
    Shared Function Addonedata(ByVal myshougong As ShouGongLuDanJiLu) As Boolean
        Dim sqlConnection As SqlConnection = ShuJuKu.sqlConnection
        Dim sqlCommand As SqlCommand
        Dim sqlcmd As String
        Dim MySqlParameter() As SqlParameter
        ' 序号 is not in the column list, so the table itself must supply it.
        sqlcmd = "insert into 收公路单记录 (到达日期,揽收日期,单号,省份,重量,金额,客户名称,类型,待收金额,到付金额,业务员工号,业务员姓名,备注) values (@到达日期,@揽收日期,@单号,@省份,@重量,@金额,@客户名称,@类型,@待收金额,@到付金额,@业务员工号,@业务员姓名,@备注)"
        ' The thirteen slots (indexes 0 to 12) must stay in the same order as the value
        ' assignments below, because values are set by index, not by name.
        Dim SqlParam(12) As SqlParameter
        SqlParam(0) = New SqlParameter("@到达日期", SqlDbType.DateTime)
        SqlParam(1) = New SqlParameter("@揽收日期", SqlDbType.DateTime)
        ' VarChar parameters are given no size, so SqlClient sizes each one from the value
        ' assigned to it.
        SqlParam(2) = New SqlParameter("@单号", SqlDbType.VarChar)
        SqlParam(3) = New SqlParameter("@省份", SqlDbType.VarChar)
        SqlParam(4) = New SqlParameter("@重量", SqlDbType.Decimal)
        SqlParam(5) = New SqlParameter("@金额", SqlDbType.Decimal)
        SqlParam(6) = New SqlParameter("@客户名称", SqlDbType.VarChar)
        SqlParam(7) = New SqlParameter("@类型", SqlDbType.VarChar)
        SqlParam(8) = New SqlParameter("@待收金额", SqlDbType.Decimal)
        SqlParam(9) = New SqlParameter("@到付金额", SqlDbType.Decimal)
        SqlParam(10) = New SqlParameter("@业务员工号", SqlDbType.VarChar)
        SqlParam(11) = New SqlParameter("@业务员姓名", SqlDbType.VarChar)
        SqlParam(12) = New SqlParameter("@备注", SqlDbType.VarChar)

        MySqlParameter = SqlParam
        sqlCommand = New SqlCommand(sqlcmd, sqlConnection)
        If Not (MySqlParameter Is Nothing) Then sqlCommand.Parameters.AddRange(MySqlParameter)

        MySqlParameter(0).Value = myshougong.DaoRuRiQi
        MySqlParameter(1).Value = myshougong.LanShouRiQi
        MySqlParameter(2).Value = myshougong.DanHao
        MySqlParameter(3).Value = myshougong.ShengFen
        MySqlParameter(4).Value = myshougong.ZhongLiang
        MySqlParameter(5).Value = myshougong.JinE
        MySqlParameter(6).Value = myshougong.KeHuMingCheng
        MySqlParameter(7).Value = myshougong.LeiXing
        MySqlParameter(8).Value = myshougong.DaiShouJinE
        MySqlParameter(9).Value = myshougong.DaoFuJinE
        MySqlParameter(10).Value = myshougong.YeWuYuanGongHao
        MySqlParameter(11).Value = myshougong.YeWuYuanXingMing
        MySqlParameter(12).Value = myshougong.BeiZhu

        ' Returns True when a row was written. Nothing here rejects a 单号 that already exists, and
        ' Isnothing is what reports that. Database errors are not caught, so they reach the caller
        ' as exceptions.
        If sqlCommand.ExecuteNonQuery > 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    '以下函数编辑一条数据
    Shared Function Editonedata(ByVal myshougong As ShouGongLuDanJiLu) As Boolean
        Dim sqlConnection As SqlConnection = ShuJuKu.sqlConnection
        Dim sqlCommand As SqlCommand
        Dim sqlcmd As String
        Dim MySqlParameter() As SqlParameter

        ' @单号 appears both in SET and in WHERE, so this can never change a record's 单号. It finds
        ' rows by the 单号 carried in the object, and XuHao is ignored. If two rows share that 单号,
        ' both are overwritten and the method still returns True.
        sqlcmd = "update 收公路单记录 set 到达日期=@到达日期,揽收日期=@揽收日期,单号=@单号,省份=@省份,重量=@重量,金额=@金额,客户名称=@客户名称,类型=@类型,待收金额=@待收金额,到付金额=@到付金额,业务员工号=@业务员工号,业务员姓名=@业务员姓名,备注=@备注 where 单号 = @单号"
        Dim SqlParam(12) As SqlParameter
        SqlParam(0) = New SqlParameter("@到达日期", SqlDbType.DateTime)
        SqlParam(1) = New SqlParameter("@揽收日期", SqlDbType.DateTime)
        SqlParam(2) = New SqlParameter("@单号", SqlDbType.VarChar)
        SqlParam(3) = New SqlParameter("@省份", SqlDbType.VarChar)
        SqlParam(4) = New SqlParameter("@重量", SqlDbType.Decimal)
        SqlParam(5) = New SqlParameter("@金额", SqlDbType.Decimal)
        SqlParam(6) = New SqlParameter("@客户名称", SqlDbType.VarChar)
        SqlParam(7) = New SqlParameter("@类型", SqlDbType.VarChar)
        SqlParam(8) = New SqlParameter("@待收金额", SqlDbType.Decimal)
        SqlParam(9) = New SqlParameter("@到付金额", SqlDbType.Decimal)
        SqlParam(10) = New SqlParameter("@业务员工号", SqlDbType.VarChar)
        SqlParam(11) = New SqlParameter("@业务员姓名", SqlDbType.VarChar)
        SqlParam(12) = New SqlParameter("@备注", SqlDbType.VarChar)

        MySqlParameter = SqlParam
        sqlCommand = New SqlCommand(sqlcmd, sqlConnection)
        If Not (MySqlParameter Is Nothing) Then sqlCommand.Parameters.AddRange(MySqlParameter)

        MySqlParameter(0).Value = myshougong.DaoRuRiQi
        MySqlParameter(1).Value = myshougong.LanShouRiQi
        MySqlParameter(2).Value = myshougong.DanHao
        MySqlParameter(3).Value = myshougong.ShengFen
        MySqlParameter(4).Value = myshougong.ZhongLiang
        MySqlParameter(5).Value = myshougong.JinE
        MySqlParameter(6).Value = myshougong.KeHuMingCheng
        MySqlParameter(7).Value = myshougong.LeiXing
        MySqlParameter(8).Value = myshougong.DaiShouJinE
        MySqlParameter(9).Value = myshougong.DaoFuJinE
        MySqlParameter(10).Value = myshougong.YeWuYuanGongHao
        MySqlParameter(11).Value = myshougong.YeWuYuanXingMing
        MySqlParameter(12).Value = myshougong.BeiZhu

        ' Returns False when no row has the given 单号.
        If sqlCommand.ExecuteNonQuery > 0 Then
            Return True
        Else
            Return False
        End If
    End Function


    '以下函数删除一条数据
    Shared Function DeleteOneData(ByVal xuhao As String) As Boolean
        Dim sqlConnection As SqlConnection
        Dim sqlCommand As SqlCommand
        Dim sqlcmd As String
        sqlcmd = "delete from 收公路单记录 where 序号 = @序号"
        sqlConnection = ShuJuKu.sqlConnection
        sqlCommand = New SqlCommand(sqlcmd, sqlConnection)
        ' The key arrives as a string, and AddWithValue sends it as a string parameter. SQL Server
        ' converts it to the column's type when comparing, so text that cannot convert raises an
        ' exception here.
        sqlCommand.Parameters.AddWithValue("@序号", xuhao)
        ' Returns False when no row had that 序号, so nothing was deleted.
        If sqlCommand.ExecuteNonQuery > 0 Then
            Return True
        Else
            Return False
        End If
    End Function

End Class
