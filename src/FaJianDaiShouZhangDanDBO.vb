Imports System.Data.SqlClient
Public Class FaJianDaiShouZhangDanDBO
#Region "得到所有数据"
    '尚未使用
    Shared Function GetAllTableData(shijian1 As DateTimePicker, shijian2 As DateTimePicker) As DataTable
        Dim sqlConnection As SqlConnection = ShuJuKu.sqlConnection
        Dim tablename As String
        ' Filters on QianShouSaoMiaoRiQi. Each picker value is formatted as yyyy-MM-dd text and
        ' written into the SQL string, so its time of day is dropped and BETWEEN keeps both end
        ' values; picking the same day in both pickers compares that one day string at both ends.
        Dim sqlcmd As String = "select * from FaJianDaiShouZhangDan where QianShouSaoMiaoRiQi between '" & Format(shijian1.Value, "yyyy-MM-dd") & "' and '" & Format(shijian2.Value, "yyyy-MM-dd") & "'"
        tablename = "FaJianDaiShouZhangDan"
        Return GetDataTable(sqlcmd, tablename, sqlConnection)
    End Function
    ''' <summary>
    ''' Same query as GetAllTableData but filtered on DaoRuRiQi; the dates are again cut to
    ''' yyyy-MM-dd text and placed in the SQL string rather than passed as parameters.
    ''' </summary>
    Shared Function GetAllTableData_DaoRuTrim(shijian1 As DateTimePicker, shijian2 As DateTimePicker) As DataTable
        Dim sqlConnection As SqlConnection = ShuJuKu.sqlConnection
        Dim tablename As String
        Dim sqlcmd As String = "select * from FaJianDaiShouZhangDan where DaoRuRiQi between '" & Format(shijian1.Value, "yyyy-MM-dd") & "' and '" & Format(shijian2.Value, "yyyy-MM-dd") & "'"
        tablename = "FaJianDaiShouZhangDan"
        Return GetDataTable(sqlcmd, tablename, sqlConnection)
    End Function
    Shared Function GetAllTableData_DanHao(DanHao As String) As DataTable
        Dim sqlConnection As SqlConnection = ShuJuKu.sqlConnection
        Dim tablename As String
        Dim sqlcmd As String = "select * from FaJianDaiShouZhangDan where DanHao = @DanHao"
        tablename = "FaJianDaiShouZhangDan"
        ' A Nothing DanHao is sent as an empty string, so the query still runs and matches only
        ' rows whose DanHao is empty. The call goes to the private overload that binds parameters.
        Return GetDataTable(sqlcmd, tablename, sqlConnection, New SqlParameter("@DanHao", If(DanHao, "")))
    End Function
#End Region
#Region "共用模块"
    '共用模块 获取数据集
    Shared Function GetDataTable(sqlcmd As String, tablename As String, sqlConnection As SqlConnection) As DataTable
        ' Fills a new DataSet under tablename and returns that table. Errors are not thrown: the
        ' full exception text is shown in a message box and an empty, column-less DataTable is
        ' returned, so callers see zero rows instead of a failure. SqlDataAdapter.Fill opens the
        ' shared connection itself if it is closed and puts it back in its earlier state.
        Dim sqlCommand As SqlCommand
        Dim sqlAdapter As New SqlDataAdapter
        Dim sqlDataSet As New DataSet
        Dim dt As New DataTable

        sqlCommand = New SqlCommand(sqlcmd, sqlConnection)
        Try
            sqlAdapter.SelectCommand = sqlCommand
            sqlAdapter.Fill(sqlDataSet, tablename)
            dt = sqlDataSet.Tables(tablename)
            GetDataTable = dt
        Catch ex As Exception
            MsgBox(ex.ToString)
            GetDataTable = dt
        End Try
    End Function
    ''' <summary>
    ''' Same as the public GetDataTable, but it adds the given parameters to the command first.
    ''' Being private, it is reached from outside only through GetAllTableData_DanHao.
    ''' </summary>
    Private Shared Function GetDataTable(sqlcmd As String, tablename As String, sqlConnection As SqlConnection, ParamArray paras As SqlParameter()) As DataTable
        Dim sqlCommand As SqlCommand
        Dim sqlAdapter As New SqlDataAdapter
        Dim sqlDataSet As New DataSet
        Dim dt As New DataTable

        sqlCommand = New SqlCommand(sqlcmd, sqlConnection)
        If Not (paras Is Nothing) Then
            sqlCommand.Parameters.AddRange(paras)
        End If
        Try
            sqlAdapter.SelectCommand = sqlCommand
            sqlAdapter.Fill(sqlDataSet, tablename)
            dt = sqlDataSet.Tables(tablename)
            GetDataTable = dt
        Catch ex As Exception
            MsgBox(ex.ToString)
            GetDataTable = dt
        End Try
    End Function
#End Region

#Region "用单号查询 存在返回True,不存在返回False"
    ''' <summary>
    ''' Returns True when at least one row has this DanHao and False otherwise. Unlike the DataTable
    ''' queries, it calls ExecuteReader directly, so the shared connection must already be open and
    ''' any database error goes up to the caller.
    ''' </summary>
    Shared Function Isnothing(DanHao As String) As Boolean
        Dim mycmd As SqlCommand
        Dim sqlConnection As SqlConnection = ShuJuKu.sqlConnection
        Dim dr As SqlDataReader
        Dim sqlstring As String = "select 序号 from FaJianDaiShouZhangDan where DanHao = @DanHao"
        mycmd = New SqlCommand(sqlstring, sqlConnection)
        mycmd.Parameters.AddWithValue("@DanHao", If(DanHao, ""))
        dr = mycmd.ExecuteReader
        ' The reader is closed on both branches because, unless MARS is enabled, a connection
        ' carries only one open reader. A reader left open would make the next command on
        ' ShuJuKu.sqlConnection fail.
        If dr.Read Then
            dr.Close()
            Return True
        Else
            dr.Close()
            Return False
        End If
    End Function
#End Region
#Region "用单号找出一个数据"
    ''' <summary>
    ''' Loads the first row matching DanHao into a new FaJianDaiShouZhangDan. Fields are read by
    ''' column position 0 to 8 of select *, so the table's column order must match the assignments
    ''' below. Reordering or inserting columns would put values into the wrong fields.
    ''' </summary>
    Shared Function GetOneData(DanHao As String) As FaJianDaiShouZhangDan
        Dim mycmd As SqlCommand
        Dim sqlConnection As SqlConnection
        Dim sqlstring As String
        Dim dr As SqlDataReader
        Dim oneshougong = New FaJianDaiShouZhangDan
        sqlConnection = ShuJuKu.sqlConnection
        sqlstring = "select * from FaJianDaiShouZhangDan where DanHao = @DanHao"
        mycmd = New SqlCommand(sqlstring, sqlConnection)
        mycmd.Parameters.AddWithValue("@DanHao", If(DanHao, ""))
        dr = mycmd.ExecuteReader
        If dr.Read Then
            oneshougong.XuHao = dr.GetValue(0)
            oneshougong.DaoRuRiQi = dr.GetValue(1)
            oneshougong.ZhangDanShengChengRiQi = dr.GetValue(2)
            oneshougong.QianShouSaoMiaoRiQi = dr.GetValue(3)
            oneshougong.DanHao = dr.GetValue(4)
            oneshougong.DaiShouJinE = dr.GetValue(5)
            oneshougong.KeHuDaiMa = dr.GetValue(6)
            oneshougong.YeWuYuanGongHao = dr.GetValue(7)
            oneshougong.YeWuYuanXingMing = dr.GetValue(8)
            dr.Close()
            Return oneshougong
        Else
            ' When nothing matches, the untouched new instance is returned rather than Nothing. A
            ' caller can tell "not found" apart only by its contents, or by asking Isnothing
            ' first.
            dr.Close()
            Return oneshougong
        End If
    End Function
#End Region
#Region "添加"
        ''' <summary>
        ''' Inserts one record from myshougong's fields and returns True when a row was written.
        ''' XuHao is not sent, so the database decides that column. No existing-DanHao check is made
        ''' here, so calling it twice stores two rows unless the table refuses them.
        ''' </summary>
        Shared Function Addonedata(myshougong As FaJianDaiShouZhangDan) As Boolean
            Dim mycmd As SqlCommand
            Dim myparas As SqlParameter()
            Dim sqlConnection As SqlConnection
            Dim sqlstring As String
            sqlstring = "insert into FaJianDaiShouZhangDan (DaoRuRiQi,ZhangDanShengChengRiQi,QianShouSaoMiaoRiQi,DanHao,DaiShouJinE,KeHuDaiMa,YeWuYuanGongHao,YeWuYuanXingMing) " +
                       "values " +
                        "(@DaoRuRiQi,@ZhangDanShengChengRiQi,@QianShouSaoMiaoRiQi,@DanHao,@DaiShouJinE,@KeHuDaiMa,@YeWuYuanGongHao,@YeWuYuanXingMing) "
        myparas = New SqlParameter() {
                                  New SqlParameter("@DaoRuRiQi", SqlDbType.DateTime),
                                  New SqlParameter("@ZhangDanShengChengRiQi", SqlDbType.DateTime),
                                  New SqlParameter("@QianShouSaoMiaoRiQi", SqlDbType.DateTime),
                                  New SqlParameter("@DanHao", SqlDbType.VarChar),
                                  New SqlParameter("@DaiShouJinE", SqlDbType.Decimal),
                                  New SqlParameter("@KeHuDaiMa", SqlDbType.VarChar),
                                  New SqlParameter("@YeWuYuanGongHao", SqlDbType.VarChar),
                                  New SqlParameter("@YeWuYuanXingMing", SqlDbType.VarChar)
                                  }
        sqlConnection = ShuJuKu.sqlConnection
        mycmd = New SqlCommand(sqlstring, sqlConnection)
        If Not (myparas Is Nothing) Then
            mycmd.Parameters.AddRange(myparas)
        End If
        ' Values are set by array index, so these indexes must follow the order of myparas; for
        ' example, index 4 is @DaiShouJinE, typed Decimal.
        myparas(0).Value = myshougong.DaoRuRiQi
        myparas(1).Value = myshougong.ZhangDanShengChengRiQi
        myparas(2).Value = myshougong.QianShouSaoMiaoRiQi
        myparas(3).Value = myshougong.DanHao
        myparas(4).Value = myshougong.DaiShouJinE
        myparas(5).Value = myshougong.KeHuDaiMa
        myparas(6).Value = myshougong.YeWuYuanGongHao
        myparas(7).Value = myshougong.YeWuYuanXingMing
        ' ExecuteNonQuery needs the shared connection already open, and database errors are not
        ' caught here.
        Return mycmd.ExecuteNonQuery() > 0

    End Function
#End Region
#Region "修改"
    Shared Function Editonedata(myshougong As FaJianDaiShouZhangDan) As Boolean
        Dim mycmd As SqlCommand
        Dim myparas As SqlParameter()
        Dim sqlConnection As SqlConnection
        Dim sqlstring As String
        sqlstring = "update FaJianDaiShouZhangDan set " +
                    "DaoRuRiQi=@DaoRuRiQi, " +
                    "ZhangDanShengChengRiQi=@ZhangDanShengChengRiQi, " +
                    "QianShouSaoMiaoRiQi=@QianShouSaoMiaoRiQi, " +
                    "DanHao=@DanHao, " +
                    "DaiShouJinE=@DaiShouJinE, " +
                    "KeHuDaiMa=@KeHuDaiMa, " +
                    "YeWuYuanGongHao=@YeWuYuanGongHao, " +
                    "YeWuYuanXingMing=@YeWuYuanXingMing " +
                   "where DanHao=@DanHao"

        myparas = New SqlParameter() {
                                  New SqlParameter("@DaoRuRiQi", SqlDbType.DateTime),
                                  New SqlParameter("@ZhangDanShengChengRiQi", SqlDbType.DateTime),
                                  New SqlParameter("@QianShouSaoMiaoRiQi", SqlDbType.DateTime),
                                  New SqlParameter("@DanHao", SqlDbType.VarChar),
                                  New SqlParameter("@DaiShouJinE", SqlDbType.Decimal),
                                  New SqlParameter("@KeHuDaiMa", SqlDbType.VarChar),
                                  New SqlParameter("@YeWuYuanGongHao", SqlDbType.VarChar),
                                  New SqlParameter("@YeWuYuanXingMing", SqlDbType.VarChar)
                                  }

        sqlConnection = ShuJuKu.sqlConnection
        mycmd = New SqlCommand(sqlstring, sqlConnection)
        If Not (myparas Is Nothing) Then
            mycmd.Parameters.AddRange(myparas)
        End If
        myparas(0).Value = myshougong.DaoRuRiQi
        myparas(1).Value = myshougong.ZhangDanShengChengRiQi
        myparas(2).Value = myshougong.QianShouSaoMiaoRiQi
        myparas(3).Value = myshougong.DanHao
        myparas(4).Value = myshougong.DaiShouJinE
        myparas(5).Value = myshougong.KeHuDaiMa
        myparas(6).Value = myshougong.YeWuYuanGongHao
        myparas(7).Value = myshougong.YeWuYuanXingMing
        Return mycmd.ExecuteNonQuery() > 0
    End Function
#End Region
#Region "删除一个"
    ''' <summary>
    ''' Removes every row with this DanHao, where a Nothing value becomes an empty string. It
    ''' returns True when at least one row was deleted; a DanHao stored twice is removed in one
    ''' call.
    ''' </summary>
    Shared Function DeleteOneData(DanHao As String) As Boolean
        Dim mycmd As SqlCommand
        Dim sqlConnection As SqlConnection
        Dim sqlstring As String
        sqlstring = "delete FaJianDaiShouZhangDan where DanHao=@DanHao"
        sqlConnection = ShuJuKu.sqlConnection
        mycmd = New SqlCommand(sqlstring, sqlConnection)
        mycmd.Parameters.AddWithValue("@DanHao", If(DanHao, ""))
        Return mycmd.ExecuteNonQuery() > 0
    End Function
#End Region
End Class
