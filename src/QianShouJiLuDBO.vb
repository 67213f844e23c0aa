Imports System.Data.SqlClient

''' <summary>
''' All members are Shared and share the single connection returned by ShuJuKu.sqlConnection;
''' the Fill-based readers open and close that connection themselves, but the ExecuteReader and
''' ExecuteNonQuery methods expect it to be open already.
''' </summary>
Public Class QianShouJiLuDBO


    '获取所有信息
    Public Shared Function GetAllTableData(ByVal shijian1 As DateTimePicker, ByVal shijian2 As DateTimePicker) As DataTable
        Dim sqlnonquery As String
        Dim sqlConnection As SqlConnection = ShuJuKu.sqlConnection
        ' The range is half-open on whole days: time parts are dropped by Format, rows on the
        ' start day are included and rows on the end day are not, so picking the same day in both
        ' pickers returns no rows.
        sqlnonquery = "SELECT 序号,到仓日期, 出发日期, 订单号, 业务员工号, 业务员姓名, 操作员工号, 操作员姓名 FROM 签收记录表 where 出发日期>='" & Format(shijian1.Value, "yyyy-MM-dd") & "' and 出发日期<'" & Format(shijian2.Value, "yyyy-MM-dd") & "'"
        Dim tablename As String
        tablename = "签收记录表"

        Dim sqlda As New SqlDataAdapter
        Dim dataset As New DataSet
        Dim datatable As New DataTable
        Dim sqlcommand As SqlCommand = New SqlCommand(sqlnonquery, sqlConnection)
        Try
            sqlda.SelectCommand = sqlcommand
            ' Fill stores the result under tablename so the next line can pull that table back out
            ' of the DataSet by name.
            sqlda.Fill(dataset, tablename)
            datatable = dataset.Tables(tablename)
            Return datatable
        Catch ex As Exception
            MsgBox(ex.ToString)
            Return datatable
        End Try

    End Function

    Public Shared Function GetAllTableData_DaoRuTrim(ByVal shijian1 As DateTimePicker, ByVal shijian2 As DateTimePicker) As DataTable
        Dim sqlnonquery As String
        Dim sqlConnection As SqlConnection = ShuJuKu.sqlConnection
        ' Same date filter as GetAllTableData, but every column is trimmed of surrounding spaces;
        ' the trimmed columns have no aliases, so they lose the table's column names and are best
        ' read by position.
        sqlnonquery = "SELECT Trim(序号),Trim(到仓日期), Trim(出发日期), Trim(订单号), Trim(业务员工号), Trim(业务员姓名), Trim(操作员工号), Trim(操作员姓名) FROM 签收记录表 where 出发日期>='" & Format(shijian1.Value, "yyyy-MM-dd") & "' and 出发日期<'" & Format(shijian2.Value, "yyyy-MM-dd") & "'"
        Dim tablename As String
        tablename = "签收记录表"

        Dim sqlda As New SqlDataAdapter
        Dim dataset As New DataSet
        Dim datatable As New DataTable
        Dim sqlcommand As SqlCommand = New SqlCommand(sqlnonquery, sqlConnection)
        Try
            sqlda.SelectCommand = sqlcommand
            sqlda.Fill(dataset, tablename)
            datatable = dataset.Tables(tablename)
            Return datatable
        Catch ex As Exception
            MsgBox(ex.ToString)
            Return datatable
        End Try

    End Function

    '获取所有信息按单号
    Public Shared Function GetAllTableData_DanHao(ByVal DanHao As String) As DataTable
        Dim sqlnonquery As String
        Dim sqlConnection As SqlConnection = ShuJuKu.sqlConnection
        sqlnonquery = "SELECT 序号,到仓日期, 出发日期, 订单号, 业务员工号, 业务员姓名, 操作员工号, 操作员姓名 FROM 签收记录表 where 订单号 = @订单号"
        Dim tablename As String
        tablename = "签收记录表"

        Dim sqlda As New SqlDataAdapter
        Dim dataset As New DataSet
        Dim datatable As New DataTable
        Dim sqlcommand As SqlCommand = New SqlCommand(sqlnonquery, sqlConnection)
        ' A Nothing order number is replaced by an empty string so the parameter always carries a
        ' value; the query then matches only rows whose order number is empty.
        sqlcommand.Parameters.AddWithValue("@订单号", If(DanHao, ""))
        Try
            sqlda.SelectCommand = sqlcommand
            sqlda.Fill(dataset, tablename)
            datatable = dataset.Tables(tablename)
            Return datatable
        Catch ex As Exception
            MsgBox(ex.ToString)
            Return datatable
        End Try

    End Function

    '从数据库获取增加一条数据
    Public Shared Function GetDataTable(ByVal sqlcmd As String, ByVal tablename As String, ByVal sqlConnection As SqlConnection) As DataTable
        Dim sqlcommand As SqlCommand
        Dim sqlda As New SqlDataAdapter
        Dim dataset As New DataSet
        Dim datatable As New DataTable

        Dim sqlnonquery As String = sqlcmd
        sqlcommand = New SqlCommand(sqlnonquery, sqlConnection)
        Try
            sqlda.SelectCommand = sqlcommand
            sqlda.Fill(dataset, tablename)
            datatable = dataset.Tables(tablename)
            Return datatable
        Catch ex As Exception
            MsgBox(ex.ToString)
            Return datatable
        End Try


    End Function

    '判断一条数据是否已经存在
    Public Shared Function Isnothing(ByVal DanHao As String) As Boolean
        Dim sqlConnection As SqlConnection = ShuJuKu.sqlConnection
        Dim sqlcommand As SqlCommand
        Dim MyDataReader As SqlDataReader
        Dim sqlnonquery As String
        sqlnonquery = "select * from 签收记录表 where 订单号 = @订单号"
        sqlcommand = New SqlCommand(sqlnonquery, sqlConnection)
        sqlcommand.Parameters.AddWithValue("@订单号", If(DanHao, ""))
        ' Unlike Fill, ExecuteReader does not open the connection, so the shared connection must
        ' already be open here.
        MyDataReader = sqlcommand.ExecuteReader '获取数据
        If (MyDataReader.Read()) Then
            ' The reader is closed on both paths before returning because an open reader keeps the
            ' shared connection busy for other commands.
            MyDataReader.Close() '关闭连接
            Return True
        Else
            MyDataReader.Close() '关闭连接
            Return False
        End If
    End Function

    '按照单号获取一条数据
    Public Shared Function GetOneData(ByVal DanHao As String) As QianShouJiLu
        Dim sqlConnection As SqlConnection = ShuJuKu.sqlConnection
        Dim sqlcommand As SqlCommand
        Dim sqlnonquery As String
        Dim MyDataReader As SqlDataReader
        ' Created before the query so that a missing order number returns this default object
        ' instead of Nothing.
        Dim myshou As New QianShouJiLu
        sqlnonquery = "select * from 签收记录表 where 订单号 = @订单号"
        sqlcommand = New SqlCommand(sqlnonquery, sqlConnection)
        sqlcommand.Parameters.AddWithValue("@订单号", If(DanHao, ""))
        MyDataReader = sqlcommand.ExecuteReader '获取数据
        Try
        If (MyDataReader.Read()) Then

            ' Columns come from select * and are read by position, so this mapping depends on the
            ' table keeping the column order used in GetAllTableData; the third column, 出发日期, goes
            ' into QianShouRiQi.
            myshou.XuHao = MyDataReader.GetValue(0)
            myshou.DaoRuRiQi = MyDataReader.GetValue(1)
            myshou.QianShouRiQi = MyDataReader.GetValue(2)
            myshou.DanHao = MyDataReader.GetValue(3)
            myshou.YeWuYuanGongHao = MyDataReader.GetValue(4)
            myshou.YeWuYuanXingMing = MyDataReader.GetValue(5)
            myshou.CaoZuoYuanGongHao = MyDataReader.GetValue(6)
            myshou.CaoZuoYuanXingMing = MyDataReader.GetValue(7)
            MyDataReader.Close() '关闭连接
            Return myshou
        Else
            MyDataReader.Close() '关闭连接
            Return myshou
        End If
        Finally
            MyDataReader.Close() '关闭连接
        End Try
    End Function

    '增加一条数据
    Public Shared Function Addonedata(ByVal myshougong As QianShouJiLu) As Boolean
        Dim sqlConnection As SqlConnection = ShuJuKu.sqlConnection
        Dim sqlcommand As SqlCommand
        Dim sqlnonquery As String
        Dim datalen As Integer


        ' 序号 is not in the column list, so its value comes from the database and myshougong.XuHao
        ' is ignored.
        sqlnonquery = "insert into 签收记录表(到仓日期,出发日期,订单号,业务员工号,业务员姓名,操作员工号,操作员姓名) values(@到仓日期,@出发日期,@订单号,@业务员工号,@业务员姓名,@操作员工号,@操作员姓名)"
        ' The array order must match the index assignments below, since values are set by
        ' position.
        Dim params() As SqlParameter = New SqlParameter() {
            New SqlParameter("@到仓日期", SqlDbType.DateTime),
            New SqlParameter("@出发日期", SqlDbType.DateTime),
            New SqlParameter("@订单号", SqlDbType.VarChar),
            New SqlParameter("@业务员工号", SqlDbType.VarChar),
            New SqlParameter("@业务员姓名", SqlDbType.VarChar),
            New SqlParameter("@操作员工号", SqlDbType.VarChar),
            New SqlParameter("@操作员姓名", SqlDbType.VarChar)
        }
        sqlConnection = ShuJuKu.sqlConnection
        sqlcommand = New SqlCommand(sqlnonquery, sqlConnection)
        If (Not (params) Is Nothing) Then

            sqlcommand.Parameters.AddRange(params)

        End If
        ' Values are assigned after AddRange, which still works because the collection holds these
        ' same parameter objects.
        params(0).Value = myshougong.DaoRuRiQi
        params(1).Value = myshougong.QianShouRiQi
        params(2).Value = myshougong.DanHao
        params(3).Value = myshougong.YeWuYuanGongHao
        params(4).Value = myshougong.YeWuYuanXingMing
        params(5).Value = myshougong.CaoZuoYuanGongHao
        params(6).Value = myshougong.CaoZuoYuanXingMing
        ' No Try here, so database errors propagate to the caller; the result is True when at
        ' least one row was inserted.
        datalen = sqlcommand.ExecuteNonQuery '获取数据
        Return datalen > 0
    End Function

    '修改一条数据
    Public Shared Function Editonedata(ByVal myshougong As QianShouJiLu) As Boolean
        Dim sqlConnection As SqlConnection = ShuJuKu.sqlConnection
        Dim sqlcommand As SqlCommand
        Dim sqlnonquery As String
        Dim datalen As Integer

        ' 订单号 is both the match key and a set target fed by the same parameter, so an order number
        ' cannot be changed here, and every row with that number is overwritten; 序号 is left
        ' untouched.
        sqlnonquery = "update 签收记录表 set 到仓日期= @到仓日期,出发日期=@出发日期,订单号=@订单号,业务员工号=@业务员工号,业务员姓名=@业务员姓名,操作员工号=@操作员工号,操作员姓名=@操作员姓名 where 订单号 = @订单号"
        Dim params() As SqlParameter = New SqlParameter() {
            New SqlParameter("@到仓日期", SqlDbType.DateTime),
            New SqlParameter("@出发日期", SqlDbType.DateTime),
            New SqlParameter("@订单号", SqlDbType.VarChar),
            New SqlParameter("@业务员工号", SqlDbType.VarChar),
           New SqlParameter("@业务员姓名", SqlDbType.VarChar),
            New SqlParameter("@操作员工号", SqlDbType.VarChar),
            New SqlParameter("@操作员姓名", SqlDbType.VarChar)
        }
        sqlConnection = ShuJuKu.sqlConnection
        sqlcommand = New SqlCommand(sqlnonquery, sqlConnection)
        If (Not (params) Is Nothing) Then

            sqlcommand.Parameters.AddRange(params)

        End If
        params(0).Value = myshougong.DaoRuRiQi
        params(1).Value = myshougong.QianShouRiQi
        params(2).Value = myshougong.DanHao
        params(3).Value = myshougong.YeWuYuanGongHao
        params(4).Value = myshougong.YeWuYuanXingMing
        params(5).Value = myshougong.CaoZuoYuanGongHao
        params(6).Value = myshougong.CaoZuoYuanXingMing
        datalen = sqlcommand.ExecuteNonQuery '获取数据
        Return datalen > 0
    End Function

    '删除一条数据
    Public Shared Function DeleteOneData(ByVal DanHao As String) As Boolean
        Dim sqlConnection As SqlConnection
        Dim sqlcommand As SqlCommand
        Dim sqlnonquery As String
        Dim datalen As Integer

        sqlnonquery = "delete from 签收记录表 where 订单号 = @订单号"
        sqlConnection = ShuJuKu.sqlConnection
        sqlcommand = New SqlCommand(sqlnonquery, sqlConnection)
        sqlcommand.Parameters.AddWithValue("@订单号", If(DanHao, ""))

        datalen = sqlcommand.ExecuteNonQuery '获取数据
        Return datalen > 0
    End Function

End Class
