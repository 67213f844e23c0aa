Imports System.Data.SqlClient
Imports System.Data
Public Class PaiJianJiLuDBO
    ''' <summary>
    ''' Returns delivery records whose 派件日期 falls in a half-open range of days. The range starts at
    ''' the start of the first picker's day and ends before the second picker's day. Only the date
    ''' part of each picker is used. So picking the same day in both pickers gives an empty table,
    ''' and to include a day the second picker must be set to the day after it.
    ''' </summary>
    Public Shared Function GetAllTableData(shijian1 As DateTimePicker, shijian2 As DateTimePicker) As DataTable
        Dim mysqlconnect As SqlConnection
        mysqlconnect = ShuJuKu.sqlConnection
        Dim sqlcmd As String
        sqlcmd = "select * from 派件记录 where 派件日期>='" + Format(shijian1.Value, "yyyy-MM-dd") + "' and 派件日期<'" + Format(shijian2.Value, "yyyy-MM-dd") + "'"
        ' This value only names the table inside the DataSet that GetDataTable fills and reads
        ' back.
        Dim tablename As String = "张三"
        Return GetDataTable(sqlcmd, tablename, mysqlconnect)
    End Function
    ''' <summary>
    ''' Uses the same half-open range of days as GetAllTableData, but filters on 导入日期 instead of
    ''' 派件日期.
    ''' </summary>
    Public Shared Function GetAllTableData_DaoRuTrim(shijian1 As DateTimePicker, shijian2 As DateTimePicker) As DataTable
        Dim mysqlconnect As SqlConnection
        mysqlconnect = ShuJuKu.sqlConnection
        Dim sqlcmd As String
        sqlcmd = "select * from 派件记录 where 导入日期>='" + Format(shijian1.Value, "yyyy-MM-dd") + "' and 导入日期<'" + Format(shijian2.Value, "yyyy-MM-dd") + "'"
        Dim tablename As String = "张三"
        Return GetDataTable(sqlcmd, tablename, mysqlconnect)
    End Function
    ''' <summary>
    ''' Returns every record with the given tracking number as a table, so duplicate records all
    ''' appear.
    ''' </summary>
    Public Shared Function GetAllTableData_DanHao(DanHao As String) As DataTable
        Dim mysqlconnect As SqlConnection
        mysqlconnect = ShuJuKu.sqlConnection
        Dim sqlcmd As String
        ' Each single quote is doubled so that it stays part of the string literal; for example,
        ' ab'c is sent as 'ab''c'.
        sqlcmd = "select * from 派件记录 where 单号='" + Replace(DanHao, "'", "''") + "'"
        Dim tablename As String = "张三"
        Return GetDataTable(sqlcmd, tablename, mysqlconnect)
    End Function
    ''' <summary>
    ''' Runs the list queries for the three methods above, filling a fresh DataSet through a
    ''' SqlDataAdapter on the given connection. Fill opens the connection itself if it is closed and
    ''' then restores that state. On any error it shows the exception text in a message box and
    ''' returns the empty DataTable with no columns that was created at the start.
    ''' </summary>
    Public Shared Function GetDataTable(ByVal sqlcmd As String, ByVal tablename As String, ByVal sqlConnection As SqlConnection) As DataTable
        Dim sqlAdapter As New SqlDataAdapter
        Dim dset As New DataSet
        Dim dtable As New DataTable

        Dim strSql As String
        strSql = sqlcmd
        Dim sqlCommand As SqlCommand
        sqlCommand = New SqlCommand(strSql, sqlConnection)
        Try
            sqlAdapter.SelectCommand = sqlCommand ''
            sqlAdapter.Fill(dset, tablename) ''
            ' Fill stores its result under tablename, so the same name is used to pull the table
            ' back out.
            dtable = dset.Tables(tablename) ''
            Return dtable
        Catch ex As Exception
            MsgBox(ex.ToString())
            Return dtable
        End Try
    End Function
    ''' <summary>
    ''' Returns True when at least one record has the tracking number and False when none does,
    ''' which is the opposite of what the name suggests. ExecuteReader needs the shared connection
    ''' to be open already. A Nothing argument is sent as an empty string.
    ''' </summary>
    Public Shared Function Isnothing(DanHao As String) As Boolean
        Dim mysqlconnect As SqlConnection = ShuJuKu.sqlConnection

        Dim sqlcmd As String
        sqlcmd = "select * from 派件记录 where 单号=@danhao"
        Dim sqlcommand As New SqlCommand(sqlcmd, mysqlconnect)
        sqlcommand.Parameters.AddWithValue("@danhao", If(DanHao, ""))
        Dim mydatareader As SqlDataReader
        mydatareader = sqlcommand.ExecuteReader()
        ' The reader is closed on both branches before returning. An open reader would block
        ' further commands on the shared connection unless multiple active result sets are
        ' enabled.
        If mydatareader.Read() Then
            mydatareader.Close()
            Return True
        Else
            mydatareader.Close()
            Return False
        End If
    End Function
    ''' <summary>
    ''' Copies the first record with the tracking number into a PaiJianJiLu. When no record matches,
    ''' it returns the object as its constructor left it.
    ''' </summary>
    Public Shared Function GetOneData(ByVal DanHao As String) As PaiJianJiLu
        Dim myshougong As New PaiJianJiLu
        Dim mysqlconnect As SqlConnection
        mysqlconnect = ShuJuKu.sqlConnection
        Dim sqlcmd As String
        sqlcmd = "select * from 派件记录 where 单号=@danhao"
        Dim mycommand As New SqlCommand(sqlcmd, mysqlconnect)
        mycommand.Parameters.AddWithValue("@danhao", If(DanHao, ""))
        Dim myread As SqlDataReader
        myread = mycommand.ExecuteReader()
        If myread.Read() Then
            ' Columns are read by position, 0 to 10, in the order the fields are assigned here.
            ' Reordering the table's columns, or inserting one before column 10, shifts every
            ' later field.
            myshougong.XuHao = myread.GetValue(0)
            myshougong.DaoRuRiQi = myread.GetValue(1)
            myshougong.PaiJianRiQi = myread.GetValue(2)
            myshougong.DanHao = myread.GetValue(3)
            myshougong.ZhongLiang = myread.GetValue(4)
            myshougong.YeWuYuanGongHao = myread.GetValue(5)
            myshougong.YeWuYuanXingMing = myread.GetValue(6)
            myshougong.LianXiDianHua = myread.GetValue(7)
            myshougong.PaiJianSheBei = myread.GetValue(8)
            myshougong.CaoZuoYuanGongHao = myread.GetValue(9)
            myshougong.CaoZuoYuanXingMing = myread.GetValue(10)
            myread.Close()
            Return myshougong
        Else
            myread.Close()
            Return myshougong
        End If
    End Function

    ''' <summary>
    ''' Inserts one record and returns True when the affected row count is above zero. 序号 is not in
    ''' the column list, so myshougong.XuHao is never written and the table supplies that column.
    ''' </summary>
    Public Shared Function Addonedata(myshougong As PaiJianJiLu) As Boolean
        Dim sqlcmd As String = "insert into 派件记录( 导入日期, 派件日期, 单号, 重量, 业务员工号, 业务员姓名, 联系电话, 派件设备, 操作员工号, 操作员姓名) values(@a,@b,@c,@d,@e,@f,@g,@h,@i,@j)"
        Dim paras As SqlParameter() = New SqlParameter(9) {}
        paras(0) = New SqlParameter("@a", SqlDbType.DateTime) '数据类型可不同
        paras(1) = New SqlParameter("@b", SqlDbType.DateTime) '数据类型可不同
        paras(2) = New SqlParameter("@c", SqlDbType.VarChar) '数据类型可不同
        paras(3) = New SqlParameter("@d", SqlDbType.Decimal) '数据类型可不同
        paras(4) = New SqlParameter("@e", SqlDbType.VarChar) '数据类型可不同
        paras(5) = New SqlParameter("@f", SqlDbType.VarChar) '数据类型可不同
        paras(6) = New SqlParameter("@g", SqlDbType.VarChar) '数据类型可不同
        paras(7) = New SqlParameter("@h", SqlDbType.VarChar) '数据类型可不同
        paras(8) = New SqlParameter("@i", SqlDbType.VarChar) '数据类型可不同
        paras(9) = New SqlParameter("@j", SqlDbType.VarChar) '数据类型可不同
        Dim mysqlconnect As SqlConnection
        mysqlconnect = ShuJuKu.sqlConnection
        Dim mysqlcommand As New SqlCommand(sqlcmd, mysqlconnect)
        If Not paras Is Nothing Then
            mysqlcommand.Parameters.AddRange(paras)
        End If
        ' Values are assigned after AddRange. This works because the command holds the same
        ' SqlParameter objects that the array does.
        paras(0).Value = myshougong.DaoRuRiQi
        paras(1).Value = myshougong.PaiJianRiQi
        paras(2).Value = myshougong.DanHao
        paras(3).Value = myshougong.ZhongLiang
        paras(4).Value = myshougong.YeWuYuanGongHao
        paras(5).Value = myshougong.YeWuYuanXingMing
        paras(6).Value = myshougong.LianXiDianHua
        paras(7).Value = myshougong.PaiJianSheBei
        paras(8).Value = myshougong.CaoZuoYuanGongHao
        paras(9).Value = myshougong.CaoZuoYuanXingMing

        Return If(mysqlcommand.ExecuteNonQuery() > 0, True, False)
    End Function
    Public Shared Function Editonedata(myshougong As PaiJianJiLu) As Boolean
        Dim sqlcmd As String = "update 派件记录 set 导入日期=@a,派件日期=@b,单号=@c,重量=@d,业务员工号=@e,业务员姓名=@f,联系电话=@g,派件设备=@h,操作员工号=@i,操作员姓名=@j  where 单号=@c"
        Dim paras As SqlParameter() = New SqlParameter(9) {}
        paras(0) = New SqlParameter("@a", SqlDbType.DateTime) '数据类型可不同
        paras(1) = New SqlParameter("@b", SqlDbType.DateTime) '数据类型可不同
        paras(2) = New SqlParameter("@c", SqlDbType.VarChar) '数据类型可不同
        paras(3) = New SqlParameter("@d", SqlDbType.Decimal) '数据类型可不同
        paras(4) = New SqlParameter("@e", SqlDbType.VarChar) '数据类型可不同
        paras(5) = New SqlParameter("@f", SqlDbType.VarChar) '数据类型可不同
        paras(6) = New SqlParameter("@g", SqlDbType.VarChar) '数据类型可不同
        paras(7) = New SqlParameter("@h", SqlDbType.VarChar) '数据类型可不同
        paras(8) = New SqlParameter("@i", SqlDbType.VarChar) '数据类型可不同
        paras(9) = New SqlParameter("@j", SqlDbType.VarChar) '数据类型可不同
        Dim mysqlconnect As SqlConnection
        mysqlconnect = ShuJuKu.sqlConnection
        Dim mysqlcommand As New SqlCommand(sqlcmd, mysqlconnect)
        If Not paras Is Nothing Then
            mysqlcommand.Parameters.AddRange(paras)
        End If
        paras(0).Value = myshougong.DaoRuRiQi
        paras(1).Value = myshougong.PaiJianRiQi
        paras(2).Value = myshougong.DanHao
        paras(3).Value = myshougong.ZhongLiang
        paras(4).Value = myshougong.YeWuYuanGongHao
        paras(5).Value = myshougong.YeWuYuanXingMing
        paras(6).Value = myshougong.LianXiDianHua
        paras(7).Value = myshougong.PaiJianSheBei
        paras(8).Value = myshougong.CaoZuoYuanGongHao
        paras(9).Value = myshougong.CaoZuoYuanXingMing
        Return If(mysqlcommand.ExecuteNonQuery() > 0, True, False)

    End Function
    ''' <summary>
    ''' Deletes every record with the tracking number and returns True when at least one row was
    ''' removed. A Nothing argument is treated as an empty string.
    ''' </summary>
    Public Shared Function DeleteOneData(DanHao As String) As Boolean
        Dim sqlcmd As String

        sqlcmd = "delete from 派件记录 where 单号=@danhao"
        Dim mysqlconnect As SqlConnection
        mysqlconnect = ShuJuKu.sqlConnection
        Dim mysqlcommand As New SqlCommand(sqlcmd, mysqlconnect)
        mysqlcommand.Parameters.AddWithValue("@danhao", If(DanHao, ""))
        Return If(mysqlcommand.ExecuteNonQuery() > 0, True, False)
    End Function
End Class
