Imports System.Data.SqlClient
Public Class XiaCheJiLuDBO

#Region "access-SELECT查询数据方法"
    ''' <summary>
    ''' 获取所有数据的方法
    ''' </summary>
    Public Shared Function GetAllTableData(ByVal shijian1 As DateTimePicker, ByVal shijian2 As DateTimePicker) As DataTable
        ' Both bounds are cut to midnight by .Date, so a picker showing 15:30 searches from that
        ' day's 00:00; the end bound is the next day's midnight, so the whole end day matches.
        Dim sqlcmd As String
        Dim myconn As SqlConnection = ShuJuKu.sqlConnection
        Dim tablename As String
        sqlcmd = "Select * From 下车记录 where 下车日期>=@开始日期 and 下车日期<@结束日期"
        tablename = "XiaCheJiLu"
        ' The table is named XiaCheJiLu. On a query error, the result is an empty table with no
        ' columns, because GetDataTable catches the exception.
        Return GetDataTable(sqlcmd, tablename, myconn, New SqlParameter() { _
            New SqlParameter("@开始日期", SqlDbType.DateTime) With {.Value = shijian1.Value.Date}, _
            New SqlParameter("@结束日期", SqlDbType.DateTime) With {.Value = shijian2.Value.Date.AddDays(1)}})
    End Function
    ''' <summary>
    ''' Uses the same date filter as GetAllTableData but reshapes the rows for export. The numeric
    ''' key is replaced by a running number, and both dates become text.
    ''' </summary>
    Public Shared Function GetAllTableData_DaoRuTrim(ByVal shijian1 As DateTimePicker, ByVal shijian2 As DateTimePicker) As DataTable
        Dim sqlcmd As String
        Dim myconn As SqlConnection = ShuJuKu.sqlConnection
        Dim tablename As String
        ' ROW_NUMBER numbers the filtered rows 1, 2, 3… in 到达日期 order, independent of stored keys.
        ' Each date is built by joining its datename parts with 年, 月 and 日. As a result, those
        ' columns come back as strings, not DateTime values.
        sqlcmd = "Select  ROW_NUMBER() OVER(ORDER BY 到达日期) AS 序号,datename(yy,[到达日期])+'年'+ datename(mm,[到达日期])+'月'+ datename(dd,[到达日期])+'日' as 到达日期," & _
"datename(yy,[下车日期])+'年'+ datename(mm,[下车日期])+'月'+ datename(dd,[下车日期])+'日' as 下车日期,单号,时效,重量,上一网点代码,下一网点代码,车签号,操作员工号,操作员姓名  From 下车记录 where 下车日期>=@开始日期 and 下车日期<@结束日期"
        tablename = "XiaCheJiLu"
        Return GetDataTable(sqlcmd, tablename, myconn, New SqlParameter() { _
            New SqlParameter("@开始日期", SqlDbType.DateTime) With {.Value = shijian1.Value.Date}, _
            New SqlParameter("@结束日期", SqlDbType.DateTime) With {.Value = shijian2.Value.Date.AddDays(1)}})
    End Function
    ''' <summary>
    ''' access数据库根据单号获取某一条数据的方法
    ''' </summary>
    Public Shared Function GetAllTableData_DanHao(ByVal DanHao As String) As DataTable
        ' A null waybill number becomes an empty string, so only rows with an empty 单号 can match.
        ' Every row sharing the number is returned.
        Dim sqlcmd As String
        Dim myconn As SqlConnection = ShuJuKu.sqlConnection
        Dim tablename As String
        sqlcmd = "Select * From 下车记录 where 单号=@单号"
        tablename = "XiaCheJiLu"
        Return GetDataTable(sqlcmd, tablename, myconn, New SqlParameter() { _
            New SqlParameter("@单号", SqlDbType.VarChar) With {.Value = If(DanHao, "")}})
    End Function

    ''' <summary>
    ''' Public entry for raw SQL with no parameters; it passes an empty array to the private
    ''' overload.
    ''' </summary>
    Public Shared Function GetDataTable(ByVal sqlcmd As String, ByVal tablename As String, ByVal sqlConnection As SqlConnection) As DataTable
        Return GetDataTable(sqlcmd, tablename, sqlConnection, New SqlParameter() {})
    End Function

    ''' <summary>
    ''' This is the shared fill routine for all the list queries. SqlDataAdapter.Fill opens the
    ''' connection itself if it is closed and restores that state afterwards.
    ''' </summary>
    Private Shared Function GetDataTable(ByVal sqlcmd As String, ByVal tablename As String, ByVal sqlConnection As SqlConnection, ByVal parameters() As SqlParameter) As DataTable
        Dim myAdapter As New SqlDataAdapter
        Dim myDataset As New DataSet
        Dim myDat As New DataTable
        Dim cmd As String = sqlcmd
        Dim sqlCmd0 As SqlClient.SqlCommand
        sqlCmd0 = New SqlClient.SqlCommand(cmd, sqlConnection)
        sqlCmd0.Parameters.AddRange(parameters)

        Try
            myAdapter.SelectCommand = sqlCmd0
            ' The DataSet table name must match the name read back on the next line. Otherwise
            ' Tables(tablename) would not find the filled table.
            myAdapter.Fill(myDataset, tablename)
            myDat = myDataset.Tables(tablename)

            Return myDat

        Catch ex As Exception
            MsgBox(ex.ToString())
            Return myDat
        End Try

    End Function

#End Region

#Region "access-判断单号是否存在方法"
    ''' <summary>
    ''' 判断该单号的记录是否存在
    ''' </summary>
    Public Shared Function Isnothing(ByVal DanHao As String) As Boolean
        ' Returns True when at least one row with this waybill number exists, and False otherwise.
        ' Only the first row is read.
        Dim sqlConn As SqlClient.SqlConnection = ShuJuKu.sqlConnection
        Dim sqlCmd As SqlClient.SqlCommand
        Dim sqlCmdstring As String = "SELECT * FROM 下车记录 WHERE 单号=@单号"
        Dim sqlReader As SqlClient.SqlDataReader

        sqlCmd = New SqlClient.SqlCommand(sqlCmdstring, sqlConn)
        sqlCmd.Parameters.Add("@单号", SqlDbType.VarChar).Value = If(DanHao, "")
        ' ExecuteReader, unlike the adapter fill, needs the connection to be open already. The
        ' connection must also have no other open reader, which is why each branch closes the
        ' reader before returning.
        sqlReader = sqlCmd.ExecuteReader()
        If sqlReader.Read() Then
            sqlReader.Close()
            Return True
        Else
            sqlReader.Close()
            Return False
        End If
    End Function
#End Region

#Region "access-SELECT查询一条数据方法"
    ''' <summary>
    ''' 根据单号，取一条记录
    ''' </summary>
    ''' <param name="DanHao"></param>
    Public Shared Function GetOneData(ByVal DanHao As String) As XiaCheJiLu
        ' This object is returned even when nothing matches, so a missing waybill yields a record
        ' with default field values rather than Nothing.
        Dim oneData As New XiaCheJiLu
        Dim sqlcmd As String
        Dim sqlconn As SqlClient.SqlConnection = ShuJuKu.sqlConnection
        Dim sqlCmd0 As SqlClient.SqlCommand
        Dim mysqlreader As SqlClient.SqlDataReader

        ' Fields are read below by column position 0 to 10, so SELECT * only maps correctly while
        ' the table's columns stay in this order. The order is: key, arrival date, unload date,
        ' waybill, time limit, weight, previous and next outlet codes, vehicle tag, operator
        ' number and operator name.
        sqlcmd = "SELECT * FROM 下车记录 where 单号=@单号"
        sqlCmd0 = New SqlClient.SqlCommand(sqlcmd, sqlconn)
        sqlCmd0.Parameters.Add("@单号", SqlDbType.VarChar).Value = If(DanHao, "")

        mysqlreader = sqlCmd0.ExecuteReader

        ' When duplicates exist, only the first row returned is copied.
        If mysqlreader.Read() Then

            oneData.XuHao = mysqlreader.GetValue(0)
            oneData.DaoRuRiQi = mysqlreader.GetValue(1)
            oneData.XiaCheRiQi = mysqlreader.GetValue(2)
            oneData.DanHao = mysqlreader.GetValue(3)
            oneData.ShiXiao = mysqlreader.GetValue(4)
            oneData.ZhongLiang = mysqlreader.GetValue(5)
            oneData.ShangYiWangDianDaiMa = mysqlreader.GetValue(6)
            oneData.XiaYiWangDianDaiMa = mysqlreader.GetValue(7)
            oneData.CheQianHao = mysqlreader.GetValue(8)
            oneData.CaoZuoYuanGongHao = mysqlreader.GetValue(9)
            oneData.CaoZuoYuanXingMing = mysqlreader.GetValue(10)

            mysqlreader.Close()
            Return oneData

        Else
            mysqlreader.Close()
            Return oneData
        End If

    End Function

#End Region

#Region "access-INSERT INTO方法"
    ''' <summary>
    ''' access--INSERT INTO一条数据
    ''' </summary>
    ''' <param name="myshougong"></param>
    Public Shared Function Addonedata(ByVal myshougong As XiaCheJiLu) As Boolean
        ' XuHao is not part of the insert; only the ten remaining columns are supplied.
        Dim sqlCmdstring As String

        sqlCmdstring = "INSERT INTO 下车记录 (到达日期,下车日期,单号,时效,重量,上一网点代码,下一网点代码,车签号,操作员工号,操作员姓名) VALUES (@到达日期,@下车日期,@单号,@时效,@重量,@上一网点代码,@下一网点代码,@车签号,@操作员工号,@操作员姓名)"

        ' The order of this array matters. Values are assigned below by index 0 to 9, which must
        ' line up with the names and types declared here.
        Dim myParameters() As System.Data.SqlClient.SqlParameter = New System.Data.SqlClient.SqlParameter() {New System.Data.SqlClient.SqlParameter("@到达日期", System.Data.SqlDbType.DateTime), _
                                                                                                       New System.Data.SqlClient.SqlParameter("@下车日期", System.Data.SqlDbType.DateTime), _
                        New System.Data.SqlClient.SqlParameter("@单号", System.Data.SqlDbType.VarChar), _
                        New System.Data.SqlClient.SqlParameter("@时效", System.Data.SqlDbType.VarChar), _
                        New System.Data.SqlClient.SqlParameter("@重量", System.Data.SqlDbType.Decimal), _
                        New System.Data.SqlClient.SqlParameter("@上一网点代码", System.Data.SqlDbType.VarChar), _
                        New System.Data.SqlClient.SqlParameter("@下一网点代码", System.Data.SqlDbType.VarChar), _
                        New System.Data.SqlClient.SqlParameter("@车签号", System.Data.SqlDbType.VarChar), _
                        New System.Data.SqlClient.SqlParameter("@操作员工号", System.Data.SqlDbType.VarChar), _
                        New System.Data.SqlClient.SqlParameter("@操作员姓名", System.Data.SqlDbType.VarChar)}
        ' The connection must already be open, as the note below states.
        Dim sqlConn As SqlClient.SqlConnection = ShuJuKu.sqlConnection
        Dim sqlCmd As SqlClient.SqlCommand

        sqlCmd = New SqlClient.SqlCommand(sqlCmdstring, sqlConn) 'SqlConnection必须已打开.
        If Not myParameters Is Nothing Then
            sqlCmd.Parameters.AddRange(myParameters)
        End If

        ' Values are set after AddRange. This works because the command's collection holds these
        ' same parameter objects.
        myParameters(0).Value = myshougong.DaoRuRiQi
        myParameters(1).Value = myshougong.XiaCheRiQi
        myParameters(2).Value = myshougong.DanHao
        myParameters(3).Value = myshougong.ShiXiao
        ' 重量 is sent as Decimal. ZhongLiang must therefore convert to a number, or ExecuteNonQuery
        ' throws.
        myParameters(4).Value = myshougong.ZhongLiang
        myParameters(5).Value = myshougong.ShangYiWangDianDaiMa
        myParameters(6).Value = myshougong.XiaYiWangDianDaiMa
        myParameters(7).Value = myshougong.CheQianHao
        myParameters(8).Value = myshougong.CaoZuoYuanGongHao
        myParameters(9).Value = myshougong.CaoZuoYuanXingMing


        ' True when the insert wrote a row. Errors from SQL Server, such as a type mismatch, are
        ' not caught here and reach the caller.
        Return sqlCmd.ExecuteNonQuery() > 0

    End Function

#End Region


#Region "access-更新Update方法"
    ''' <summary>
    ''' access--更新一行数据，根据单号更新
    ''' </summary>
    ''' <param name="myshougong"></param>
    Public Shared Function Editonedata(ByVal myshougong As XiaCheJiLu) As Boolean
        ' @单号 serves both as the new value and as the WHERE key. The statement can therefore
        ' overwrite the other fields of a record but cannot change its waybill number. Every row
        ' sharing that number is updated.
        Dim sqlCmdstring = "UPDATE 下车记录 SET 到达日期=@到达日期,下车日期=@下车日期,单号=@单号,时效=@时效,重量=@重量,上一网点代码=@上一网点代码,下一网点代码=@下一网点代码,车签号=@车签号,操作员工号=@操作员工号,操作员姓名=@操作员姓名 WHERE 单号=@单号"
        Dim myParameters() As System.Data.SqlClient.SqlParameter = New System.Data.SqlClient.SqlParameter() {New System.Data.SqlClient.SqlParameter("@到达日期", System.Data.SqlDbType.DateTime), _
                                                                                                       New System.Data.SqlClient.SqlParameter("@下车日期", System.Data.SqlDbType.DateTime), _
                        New System.Data.SqlClient.SqlParameter("@单号", System.Data.SqlDbType.VarChar), _
                        New System.Data.SqlClient.SqlParameter("@时效", System.Data.SqlDbType.VarChar), _
                        New System.Data.SqlClient.SqlParameter("@重量", System.Data.SqlDbType.Decimal), _
                        New System.Data.SqlClient.SqlParameter("@上一网点代码", System.Data.SqlDbType.VarChar), _
                        New System.Data.SqlClient.SqlParameter("@下一网点代码", System.Data.SqlDbType.VarChar), _
                        New System.Data.SqlClient.SqlParameter("@车签号", System.Data.SqlDbType.VarChar), _
                        New System.Data.SqlClient.SqlParameter("@操作员工号", System.Data.SqlDbType.VarChar), _
                        New System.Data.SqlClient.SqlParameter("@操作员姓名", System.Data.SqlDbType.VarChar)}
        Dim sqlConn As SqlClient.SqlConnection = ShuJuKu.sqlConnection
        Dim sqlCmd As SqlClient.SqlCommand

        sqlCmd = New SqlClient.SqlCommand(sqlCmdstring, sqlConn) 'SqlConnection必须已打开.
        If Not myParameters Is Nothing Then
            sqlCmd.Parameters.AddRange(myParameters)
        End If

        ' The parameters follow the same index layout as in Addonedata, so any reordering must be
        ' done in both methods.
        myParameters(0).Value = myshougong.DaoRuRiQi
        myParameters(1).Value = myshougong.XiaCheRiQi
        myParameters(2).Value = myshougong.DanHao
        myParameters(3).Value = myshougong.ShiXiao
        myParameters(4).Value = myshougong.ZhongLiang
        myParameters(5).Value = myshougong.ShangYiWangDianDaiMa
        myParameters(6).Value = myshougong.XiaYiWangDianDaiMa
        myParameters(7).Value = myshougong.CheQianHao
        myParameters(8).Value = myshougong.CaoZuoYuanGongHao
        myParameters(9).Value = myshougong.CaoZuoYuanXingMing

        ' False means no row had this waybill number, so nothing was changed.
        Return sqlCmd.ExecuteNonQuery() > 0

    End Function

#End Region

#Region "access-DELETE删除一条数据方法"
    ''' <summary>
    ''' access删除一条数据的方法
    ''' </summary>
    Public Shared Function DeleteOneData(ByVal DanHao As String) As Boolean
        ' Every row with the given waybill number is removed, not just one.
        Dim sqlCmdstring As String = "DELETE FROM 下车记录 Where 单号=@单号"
        Dim sqlConn As SqlClient.SqlConnection = ShuJuKu.sqlConnection
        Dim sqlCmd As SqlClient.SqlCommand

        sqlCmd = New SqlClient.SqlCommand(sqlCmdstring, sqlConn)
        ' A null number becomes an empty string, which deletes only rows whose 单号 is empty.
        sqlCmd.Parameters.Add("@单号", SqlDbType.VarChar).Value = If(DanHao, "")

        ' True when at least one row was deleted. It needs an open connection, as the other write
        ' methods do.
        Return sqlCmd.ExecuteNonQuery() > 0
    End Function
#End Region


End Class
