Imports System.Data.SqlClient

''' <summary>
''' Every member is Shared and runs its SQL on the connection held by ShuJuKu.sqlConnection,
''' and none of them opens, closes or disposes it. SqlDataAdapter.Fill opens a closed connection for
''' the query and closes it again, but ExecuteReader and ExecuteNonQuery need it already open, so
''' the lookup and write methods depend on the caller's connection state.
''' </summary>
Public Class ZhongZhuanFeiZhangDanDBO
    '起始时间到终止时间（获取所有表中的数据,表格）
    Public Shared Function GetAllTableData(ByVal shijian1 As System.Windows.Forms.DateTimePicker, ByVal shijian2 As System.Windows.Forms.DateTimePicker) As DataTable

        Dim sqlConnection As SqlConnection = ShuJuKu.sqlConnection
        ' Rows are grouped by 单号, so each waybill becomes one row: weights and fees are summed, 序号
        ' takes the largest value and the other columns take the smallest. For example, two rows
        ' for one waybill with 中转费 3 and 5 and 序号 10 and 12 come back as one row with 中转费 8 and 序号
        ' 12. Only the date part of each picker goes into the text, so the time set on the pickers
        ' plays no part, and BETWEEN includes both ends.
        Dim sqlcmd As String = "select max(序号) 序号 ,MIN(导入日期) 导入日期, min(揽收日期) 揽收日期,min(账单生成日期) 账单生成日期,单号  ,sum(中心重量) 中心重量,sum(揽收重量) 揽收重量,SUM(中转费) 中转费,Sum(附加费) 附加费,SUM(操作费) 操作费,SUM(新疆仲费) 新疆仲费,SUM(其他费用) 其他费用,SUM(运作费) 运作费,SUM(总金额) 总金额,min(目的网点代码) 目的网点代码,MIN(目的网点名称) 目的网点名称,min(收发类型) 收发类型,min(时效) 时效 ,min(业务员工号) 业务员工号,min(业务员姓名) 业务员姓名 from zhongzhuanfeizhangdan where 揽收日期 between  '" & Format(shijian1.Value, "yyyy-MM-dd") & "' and '" & Format(shijian2.Value, "yyyy-MM-dd") & "' group by 单号 order by 账单生成日期 desc  "
        Dim tablename As String = "zhongzhuanfeizhangdan"
        ' The table name given here is the key under which GetDataTable stores and then looks up
        ' the filled table.
        Return GetDataTable(sqlcmd, tablename, sqlConnection)
    End Function

    '起始时间到终止时间（获取所有表中的数据,表格）
    Public Shared Function GetAllTableData_DaoRuTrim(ByVal shijian1 As System.Windows.Forms.DateTimePicker, ByVal shijian2 As System.Windows.Forms.DateTimePicker) As DataTable

        Dim sqlConnection As SqlConnection = ShuJuKu.sqlConnection
        ' Same grouping and totals as GetAllTableData, but the range is tested against 导入日期
        ' instead of 揽收日期.
        Dim sqlcmd As String = "select max(序号) 序号 ,MIN(导入日期) 导入日期, min(揽收日期) 揽收日期,min(账单生成日期) 账单生成日期,单号  ,sum(中心重量) 中心重量,sum(揽收重量) 揽收重量,SUM(中转费) 中转费,Sum(附加费) 附加费,SUM(操作费) 操作费,SUM(新疆仲费) 新疆仲费,SUM(其他费用) 其他费用,SUM(运作费) 运作费,SUM(总金额) 总金额,min(目的网点代码) 目的网点代码,MIN(目的网点名称) 目的网点名称,min(收发类型) 收发类型,min(时效) 时效 ,min(业务员工号) 业务员工号,min(业务员姓名) 业务员姓名 from zhongzhuanfeizhangdan where 导入日期 between '" & Format(shijian1.Value, "yyyy-MM-dd") & "' and '" & Format(shijian2.Value, "yyyy-MM-dd") & "' group by 单号 order by 账单生成日期 desc  "
        Dim tablename As String = "zhongzhuanfeizhangdan"
        Return GetDataTable(sqlcmd, tablename, sqlConnection)
    End Function

    ''获取所有表中的数据,表格
    Public Shared Function GetAllTableData_DanHao(ByVal DanHao As String) As DataTable
        Dim sqlConnection As SqlConnection = ShuJuKu.sqlConnection
        Dim sqlcmd As String = "select * from zhongzhuanfeizhangdan where 单号=@单号  "
        Dim tablename As String = "zhongzhuanfeizhangdan"
        ' Unlike the two range queries, this returns every raw row for the waybill, ungrouped. A
        ' Nothing waybill is sent as an empty string, so it matches rows whose 单号 is empty.
        Return GetDataTable(sqlcmd, tablename, sqlConnection, {New SqlParameter("@单号", SqlDbType.VarChar) With {.Value = If(DanHao, String.Empty)}})
    End Function

    ''获取所有表中的数据,表格
    Public Shared Function GetDataTable(ByVal sqlcmd As String, ByVal tablename As String, ByVal sqlConnection As SqlConnection) As DataTable
        Dim sqlDataAdapter As New SqlDataAdapter
        Dim sqlDataSet As New DataSet
        Dim sqlDataTable As New DataTable
        Dim sqlCommand As SqlCommand
        sqlCommand = New SqlCommand(sqlcmd, sqlConnection)
        Try
            sqlDataAdapter.SelectCommand = sqlCommand
            ' Fill creates a table named tablename inside the new DataSet, and the next line
            ' fetches it by that same name.
            sqlDataAdapter.Fill(sqlDataSet, tablename)
            sqlDataTable = sqlDataSet.Tables(tablename)
            Return sqlDataTable
        Catch ex As Exception
            ' Any failure, including a connection or SQL error, is shown to the user as a message
            ' box and not rethrown.
            MsgBox(ex.ToString)
            ' On failure the caller gets the empty DataTable made at the start rather than
            ' Nothing, so a grid bound to it simply shows no rows.
            Return sqlDataTable
        End Try
    End Function

    ''获取所有表中的数据,表格（带参数）
    Private Shared Function GetDataTable(ByVal sqlcmd As String, ByVal tablename As String, ByVal sqlConnection As SqlConnection, ByVal sqlParameters() As SqlParameter) As DataTable
        Dim sqlDataAdapter As New SqlDataAdapter
        Dim sqlDataSet As New DataSet
        Dim sqlDataTable As New DataTable
        Dim sqlCommand As SqlCommand
        sqlCommand = New SqlCommand(sqlcmd, sqlConnection)
        ' Only callers inside this class can reach this overload; passing Nothing runs the command
        ' with no parameters.
        If sqlParameters IsNot Nothing Then sqlCommand.Parameters.AddRange(sqlParameters)
        Try
            sqlDataAdapter.SelectCommand = sqlCommand
            sqlDataAdapter.Fill(sqlDataSet, tablename)
            sqlDataTable = sqlDataSet.Tables(tablename)
            Return sqlDataTable
        Catch ex As Exception
            MsgBox(ex.ToString)
            Return sqlDataTable
        End Try
    End Function

    ''判断单号是否存在
    Public Shared Function Isnothing(ByVal DanHao As String) As Boolean
        Dim sqlConnection As SqlConnection
        Dim sqlCommand As SqlCommand
        sqlConnection = ShuJuKu.sqlConnection
        ' Returns True when at least one row has this 单号 and False when none does; only the first
        ' row is read.
        Dim addoneyuangongcmd As String = "select * from zhongzhuanfeizhangdan where 单号=@单号  "
        sqlCommand = New SqlCommand(addoneyuangongcmd, sqlConnection)
        sqlCommand.Parameters.Add("@单号", SqlDbType.VarChar).Value = If(DanHao, String.Empty)
        Dim sqldatareader As SqlDataReader
        sqldatareader = sqlCommand.ExecuteReader
        If sqldatareader.Read Then
            ' The reader is closed on both branches because the connection is shared, and ADO.NET
            ' allows one open reader per connection unless MARS is on.
            sqldatareader.Close()
            Return True
        Else
            sqldatareader.Close()
            Return False
        End If
    End Function

    ''判断单号和收发类型是否存在
    Public Shared Function Isnothing(ByVal DanHao As String, ByVal shoufaleixing As String) As Boolean
        Dim sqlConnection As SqlConnection
        Dim sqlCommand As SqlCommand
        sqlConnection = ShuJuKu.sqlConnection
        ' Both values must match on the same row, so a waybill stored only under another 收发类型
        ' gives False.
        Dim addoneyuangongcmd As String = "select * from zhongzhuanfeizhangdan where 单号=@单号 and 收发类型=@收发类型 "
        sqlCommand = New SqlCommand(addoneyuangongcmd, sqlConnection)
        sqlCommand.Parameters.Add("@单号", SqlDbType.VarChar).Value = If(DanHao, String.Empty)
        ' As with 单号, a Nothing value becomes an empty string.
        sqlCommand.Parameters.Add("@收发类型", SqlDbType.VarChar).Value = If(shoufaleixing, String.Empty)
        Dim sqldatareader As SqlDataReader
        sqldatareader = sqlCommand.ExecuteReader
        If sqldatareader.Read Then
            sqldatareader.Close()
            Return True
        Else
            sqldatareader.Close()
            Return False
        End If
    End Function

    ''获取一条数据
    Public Shared Function GetOneData(ByVal DanHao As String) As ZhongZhuanFeiZhangDan
        Dim myshougong As New ZhongZhuanFeiZhangDan
        Dim sqlConnection As SqlConnection = ShuJuKu.sqlConnection
        Dim sqlCommand As SqlCommand
        Dim sqldatareader As SqlDataReader
        ' When the waybill has several rows, only the first one the reader returns is copied.
        Dim cmdstring As String = "select *  from zhongzhuanfeizhangdan  where 单号=@单号 "
        sqlCommand = New SqlCommand(cmdstring, sqlConnection)
        sqlCommand.Parameters.Add("@单号", SqlDbType.VarChar).Value = If(DanHao, String.Empty)
        sqldatareader = sqlCommand.ExecuteReader
        If sqldatareader.Read Then
            ' Fields are read by position, so this mapping assumes the table's columns run in the
            ' order 序号, 导入日期, 揽收日期 and so on, as in the insert list. A column reordering in the
            ' table would fill the wrong properties.
            myshougong.XuHao = (sqldatareader.GetValue(0))
            myshougong.DaoRuRiQi = sqldatareader.GetValue(1)
            myshougong.LanShouRiQi = sqldatareader.GetValue(2)
            myshougong.ZhangDanShengChengRiQi = sqldatareader.GetValue(3)
            myshougong.DanHao = (sqldatareader.GetValue(4))
            myshougong.ZhongXinZhongLiang = (sqldatareader.GetValue(5))
            myshougong.LanShouZhongLiang = (sqldatareader.GetValue(6))
            myshougong.ZhongZhuanFei = (sqldatareader.GetValue(7))
            myshougong.FuJiaFei = (sqldatareader.GetValue(8))
            myshougong.CaoZuoFei = (sqldatareader.GetValue(9))
            myshougong.XinJiZhongFei = (sqldatareader.GetValue(10))
            myshougong.QiTaFeiYong = (sqldatareader.GetValue(11))
            myshougong.YunZuoFei = (sqldatareader.GetValue(12))
            myshougong.ZongJinE = (sqldatareader.GetValue(13))
            myshougong.MuDeWangDianDaiMa = (sqldatareader.GetValue(14))
            myshougong.MuDeWangDianMingCheng = (sqldatareader.GetValue(15))
            myshougong.ShouFaLeiXing = (sqldatareader.GetValue(16))
            myshougong.ShiXiao = (sqldatareader.GetValue(17))
            myshougong.YeWuYuanGongHao = (sqldatareader.GetValue(18))
            myshougong.YeWuYuanXingMing = (sqldatareader.GetValue(19))
            sqldatareader.Close()
            Return myshougong
        Else
            sqldatareader.Close()
            ' With no matching row the caller receives a new ZhongZhuanFeiZhangDan with its
            ' default values, not Nothing, so a missing waybill has to be recognised from those
            ' values.
            Return myshougong
        End If
    End Function

    ''添加一条数据
    Public Shared Function Addonedata(ByVal myshougong As ZhongZhuanFeiZhangDan) As Boolean
        Dim sqlCommand As SqlCommand
        Dim sqlConnection As SqlConnection
        ' 序号 is left out of the column list, so its value comes from the database.
        Dim cmdstring As String = "insert into zhongzhuanfeizhangdan (导入日期,揽收日期,账单生成日期,单号,中心重量,揽收重量,中转费,附加费,操作费,新疆仲费,其他费用,运作费,总金额,目的网点代码,目的网点名称,收发类型,时效,业务员工号,业务员姓名) values (@导入日期,@揽收日期,@账单生成日期,@单号,@中心重量,@揽收重量,@中转费,@附加费,@操作费,@新疆仲费,@其他费用,@运作费,@总金额,@目的网点代码,@目的网点名称,@收发类型,@时效,@业务员工号,@业务员姓名) "
        ' Each parameter's position in this array is the index used when its value is set below: 0
        ' is 导入日期 and 18 is 业务员姓名.
        Dim myparam() As SqlParameter = {
        New SqlClient.SqlParameter("@导入日期", SqlDbType.DateTime), New SqlClient.SqlParameter("@揽收日期", SqlDbType.DateTime) _
        , New SqlClient.SqlParameter("@账单生成日期", SqlDbType.DateTime), New SqlClient.SqlParameter("@单号", SqlDbType.VarChar) _
        , New SqlClient.SqlParameter("@中心重量", SqlDbType.Decimal), New SqlClient.SqlParameter("@揽收重量", SqlDbType.Decimal) _
        , New SqlClient.SqlParameter("@中转费", SqlDbType.Decimal), New SqlClient.SqlParameter("@附加费", SqlDbType.Decimal) _
        , New SqlClient.SqlParameter("@操作费", SqlDbType.Decimal), New SqlClient.SqlParameter("@新疆仲费", SqlDbType.Decimal), New SqlClient.SqlParameter("@其他费用", SqlDbType.Decimal) _
        , New SqlClient.SqlParameter("@运作费", SqlDbType.Decimal), New SqlClient.SqlParameter("@总金额", SqlDbType.Decimal) _
        , New SqlClient.SqlParameter("@目的网点代码", SqlDbType.VarChar), New SqlClient.SqlParameter("@目的网点名称", SqlDbType.VarChar) _
        , New SqlClient.SqlParameter("@收发类型", SqlDbType.VarChar), New SqlClient.SqlParameter("@时效", SqlDbType.VarChar) _
        , New SqlClient.SqlParameter("@业务员工号", SqlDbType.VarChar), New SqlClient.SqlParameter("@业务员姓名", SqlDbType.VarChar)}
        sqlConnection = ShuJuKu.sqlConnection
        sqlCommand = New SqlCommand(cmdstring, sqlConnection)
        ' The command holds the same parameter objects as the array, so values assigned through
        ' myparam afterwards are still the ones sent.
        If myparam IsNot Nothing Then sqlCommand.Parameters.AddRange(myparam)

        myparam(0).Value = myshougong.DaoRuRiQi
        myparam(1).Value = myshougong.LanShouRiQi
        myparam(2).Value = myshougong.ZhangDanShengChengRiQi
        myparam(3).Value = myshougong.DanHao
        myparam(4).Value = myshougong.ZhongXinZhongLiang
        myparam(5).Value = myshougong.LanShouZhongLiang
        myparam(6).Value = myshougong.ZhongZhuanFei
        myparam(7).Value = myshougong.FuJiaFei
        myparam(8).Value = myshougong.CaoZuoFei
        myparam(9).Value = myshougong.XinJiZhongFei
        myparam(10).Value = myshougong.QiTaFeiYong
        myparam(11).Value = myshougong.YunZuoFei
        myparam(12).Value = myshougong.ZongJinE
        myparam(13).Value = myshougong.MuDeWangDianDaiMa
        myparam(14).Value = myshougong.MuDeWangDianMingCheng
        myparam(15).Value = myshougong.ShouFaLeiXing
        myparam(16).Value = myshougong.ShiXiao
        myparam(17).Value = myshougong.YeWuYuanGongHao
        myparam(18).Value = myshougong.YeWuYuanXingMing

        '这里使用excutenonquery 不是datareader 是执行插入语句
        If sqlCommand.ExecuteNonQuery > 0 Then
            ' ExecuteNonQuery returns the number of rows affected, so a single-row insert gives 1
            ' and True; a failing insert raises an exception rather than returning False.
            Return True
        Else
            Return False
        End If
    End Function

    ''修改一条数据
    Public Shared Function Editonedata(ByVal myshougong As ZhongZhuanFeiZhangDan) As Boolean
        Dim sqlConnection As SqlConnection
        Dim sqlCommand As SqlCommand
        ' @单号 and @收发类型 are used in both the SET list and the WHERE clause, so this method can never
        ' change a bill's key; only the row with that 单号 and 收发类型 is overwritten, as Isnothing tests.
        Dim cmdstring As String = "update zhongzhuanfeizhangdan set 导入日期=@导入日期,揽收日期=@揽收日期, 账单生成日期=@账单生成日期,单号=@单号,中心重量=@中心重量,揽收重量=@揽收重量,中转费=@中转费,附加费=@附加费,操作费=@操作费,新疆仲费=@新疆仲费,其他费用=@其他费用,运作费=@运作费,总金额=@总金额,目的网点代码=@目的网点代码,目的网点名称=@目的网点名称,收发类型=@收发类型,时效=@时效,业务员工号=@业务员工号,业务员姓名=@业务员姓名 where 单号=@单号 and 收发类型=@收发类型 "
        ' The parameter layout and indexes match Addonedata exactly, so a column added to one
        ' method has to be added at the same index in the other.
        Dim myparam() As SqlParameter = {
        New SqlClient.SqlParameter("@导入日期", SqlDbType.DateTime), New SqlClient.SqlParameter("@揽收日期", SqlDbType.DateTime) _
        , New SqlClient.SqlParameter("@账单生成日期", SqlDbType.DateTime), New SqlClient.SqlParameter("@单号", SqlDbType.VarChar) _
        , New SqlClient.SqlParameter("@中心重量", SqlDbType.Decimal), New SqlClient.SqlParameter("@揽收重量", SqlDbType.Decimal) _
        , New SqlClient.SqlParameter("@中转费", SqlDbType.Decimal), New SqlClient.SqlParameter("@附加费", SqlDbType.Decimal) _
        , New SqlClient.SqlParameter("@操作费", SqlDbType.Decimal), New SqlClient.SqlParameter("@新疆仲费", SqlDbType.Decimal), New SqlClient.SqlParameter("@其他费用", SqlDbType.Decimal) _
        , New SqlClient.SqlParameter("@运作费", SqlDbType.Decimal), New SqlClient.SqlParameter("@总金额", SqlDbType.Decimal) _
        , New SqlClient.SqlParameter("@目的网点代码", SqlDbType.VarChar), New SqlClient.SqlParameter("@目的网点名称", SqlDbType.VarChar) _
        , New SqlClient.SqlParameter("@收发类型", SqlDbType.VarChar), New SqlClient.SqlParameter("@时效", SqlDbType.VarChar) _
        , New SqlClient.SqlParameter("@业务员工号", SqlDbType.VarChar), New SqlClient.SqlParameter("@业务员姓名", SqlDbType.VarChar)}
        sqlConnection = ShuJuKu.sqlConnection
        sqlCommand = New SqlCommand(cmdstring, sqlConnection)
        If myparam IsNot Nothing Then sqlCommand.Parameters.AddRange(myparam)

        myparam(0).Value = myshougong.DaoRuRiQi
        myparam(1).Value = myshougong.LanShouRiQi
        myparam(2).Value = myshougong.ZhangDanShengChengRiQi
        ' This one value both selects the rows to update and rewrites 单号 with itself.
        myparam(3).Value = myshougong.DanHao
        myparam(4).Value = myshougong.ZhongXinZhongLiang
        myparam(5).Value = myshougong.LanShouZhongLiang
        myparam(6).Value = myshougong.ZhongZhuanFei
        myparam(7).Value = myshougong.FuJiaFei
        myparam(8).Value = myshougong.CaoZuoFei
        myparam(9).Value = myshougong.XinJiZhongFei
        myparam(10).Value = myshougong.QiTaFeiYong
        myparam(11).Value = myshougong.YunZuoFei
        myparam(12).Value = myshougong.ZongJinE
        myparam(13).Value = myshougong.MuDeWangDianDaiMa
        myparam(14).Value = myshougong.MuDeWangDianMingCheng
        myparam(15).Value = myshougong.ShouFaLeiXing
        myparam(16).Value = myshougong.ShiXiao
        myparam(17).Value = myshougong.YeWuYuanGongHao
        myparam(18).Value = myshougong.YeWuYuanXingMing
        If sqlCommand.ExecuteNonQuery > 0 Then
            ' True whenever at least one row matched. A waybill with two rows, for example one per
            ' 收发类型, gets a count of 2, and both rows now hold identical values.
            Return True
        Else
            Return False
        End If
    End Function

    ''删除一条数据
    Public Shared Function DeleteOneData(ByVal DanHao As String) As Boolean
        Dim sqlConnection As SqlConnection
        Dim sqlCommand As SqlCommand
        ' Removes every row carrying this 单号, not only the one GetOneData would return.
        Dim cmdstring As String = "delete from zhongzhuanfeizhangdan  where 单号=@单号 "
        sqlConnection = ShuJuKu.sqlConnection
        sqlCommand = New SqlCommand(cmdstring, sqlConnection)
        ' A Nothing waybill becomes an empty string, so only rows with an empty 单号 are deleted.
        sqlCommand.Parameters.Add("@单号", SqlDbType.VarChar).Value = If(DanHao, String.Empty)
        If sqlCommand.ExecuteNonQuery > 0 Then
            ' False means no row had this 单号; database errors surface as exceptions instead.
            Return True
        Else
            Return False
        End If
    End Function

End Class
