''' <summary>
''' One bill row. GetOneData fills its fields by column position 0 to 8, and Addonedata and
''' Editonedata write them back. Both skip XuHao because the database assigns it.
''' </summary>
Public Class PaiJianDaiShouZhangDan
    Public XuHao As Long = 0                    '序号(int主键,自增)
    ''' <summary>
    ''' Format gives a yyyy-MM-dd string that converts back to a Date. Each new instance therefore
    ''' defaults to today at midnight with no time part, and the two dates below work the same way.
    ''' </summary>
    Public DaoRuRiQi As Date = Format(Now, "yyyy-MM-dd")                '导入日期
    Public ZhangDanShengChengRiQi As Date = Format(Now, "yyyy-MM-dd")    '帐单生成日期 
    Public QianShouSaoMiaoRiQi As Date = Format(Now, "yyyy-MM-dd")    '签收扫描日期
    Public DanHao As String = ""                 '单号(nvacher(50))
    ''' <summary>
    ''' Held as a Double here but sent to the database through a Decimal parameter in Addonedata and
    ''' Editonedata.
    ''' </summary>
    Public DaiShouJinE As Double = 0            '代收金额(money给较大精度)   
    Public ZhiFuLeiXing As String = ""           '支付类型 一般为现金，或者是签单也算
    Public YeWuYuanGongHao As String = ""        '业务员工工号
    Public YeWuYuanXingMing As String = ""        '业务员姓名

End Class
''' <summary>
''' 排件代收账单的数据层
''' </summary>
Public Class PaiJianDaiShouZhangDanDBO


    ''' <summary>
    ''' 1 GetAllTableData:需要根据时间查询获得Gridview数据
    ''' </summary>
    Public Shared Function GetAllTableData(ByVal shijian1 As DateTimePicker, ByVal shijian2 As DateTimePicker) As DataTable

        Dim tablename As String = "T_PaiJianDaiShouZhangDan"
        Dim sqlcmd As String
        ' This is the shared connection from GongYongVar. The adapter in GetDataTable opens it if
        ' it is closed and restores its state afterwards, so this path works whether or not the
        ' connection is already open.
        Dim sqlConnection As SqlClient.SqlConnection = ShuJuKu.sqlConnection

        sqlcmd = "select * from T_PaiJianDaiShouZhangDan"
        ' Both bounds become midnight of the chosen day and both are inclusive. If the same day is
        ' picked in both pickers, only rows stamped exactly at that midnight come back, which is
        ' how rows built from the class defaults are stored.
        sqlcmd = sqlcmd & " where ZhangDanShengChengRiQi >= '" & Format(shijian1.Value, "yyyy-MM-dd") & "' and ZhangDanShengChengRiQi<='" & Format(shijian2.Value, "yyyy-MM-dd") & "'"

        tablename = "T_PaiJianDaiShouZhangDan"
        Return GetDataTable(sqlcmd, tablename, sqlConnection)

    End Function
    ''' <summary>
    ''' Same query as GetAllTableData, but it filters on the import date DaoRuRiQi instead of the
    ''' bill generation date.
    ''' </summary>
    Public Shared Function GetAllTableData_DaoRuTrim(ByVal shijian1 As DateTimePicker, ByVal shijian2 As DateTimePicker) As DataTable

        Dim tablename As String = "T_PaiJianDaiShouZhangDan"
        Dim sqlcmd As String
        Dim sqlConnection As SqlClient.SqlConnection = ShuJuKu.sqlConnection

        sqlcmd = "select * from T_PaiJianDaiShouZhangDan"
        sqlcmd = sqlcmd & " where DaoRuRiQi >= '" & Format(shijian1.Value, "yyyy-MM-dd") & "' and DaoRuRiQi<='" & Format(shijian2.Value, "yyyy-MM-dd") & "'"

        tablename = "T_PaiJianDaiShouZhangDan"
        Return GetDataTable(sqlcmd, tablename, sqlConnection)

    End Function
    ''' <summary>
    ''' 2 单号查询：
    ''' </summary>
    Public Shared Function GetAllTableData_DanHao(ByVal DanHao As String) As DataTable

        Dim tablename As String = "T_PaiJianDaiShouZhangDan"
        Dim sqlcmd As String
        Dim sqlConnection As SqlClient.SqlConnection = ShuJuKu.sqlConnection

        ' Replace doubles each single quote so the text stays inside the string literal. The % on
        ' both sides makes this a substring search, so 123 matches A1234, and an empty DanHao
        ' returns every row.
        sqlcmd = "select *  from T_PaiJianDaiShouZhangDan where DanHao like '%" & Replace(DanHao, "'", "''") & "%'"

        tablename = "T_PaiJianDaiShouZhangDan"
        Return GetDataTable(sqlcmd, tablename, sqlConnection)

    End Function

    ''' <summary>
    ''' 4  数据库操作
    ''' </summary>
    Public Shared Function GetDataTable(ByVal sqlcmd As String, ByVal tablename As String, ByVal sqlConnection As SqlClient.SqlConnection) As DataTable

        ' Fills a new DataSet under tablename and returns that table. On any error it shows the
        ' full exception in a message box and returns an empty DataTable with no columns, so
        ' callers never see an exception and can only tell a failure from an empty result by the
        ' missing columns.
        Dim myadapter As New SqlClient.SqlDataAdapter
        Dim dtSet As New DataSet
        Dim dt As New DataTable
        Dim sql As String

        sql = sqlcmd
        Dim mysqlcmd As New SqlClient.SqlCommand(sql, sqlConnection)

        Try
            myadapter.SelectCommand = mysqlcmd
            myadapter.Fill(dtSet, tablename)
            dt = dtSet.Tables(tablename)
            GetDataTable = dt
        Catch ex As Exception
            MsgBox(ex.ToString)
            GetDataTable = dt
        End Try

    End Function
    ''' <summary>
    ''' Returns True when at least one bill with exactly this DanHao exists and False otherwise, so
    ''' True means found. The shared connection must already be open because ExecuteReader does not
    ''' open it.
    ''' </summary>
    Public Shared Function Isnothing(ByVal DanHao As String) As Boolean

        Dim sqlcmd As String
        Dim sqlConnection As SqlClient.SqlConnection = ShuJuKu.sqlConnection
        Dim myreader As SqlClient.SqlDataReader
        Dim mysqlcmd As SqlClient.SqlCommand

        sqlcmd = "select *  from T_PaiJianDaiShouZhangDan where DanHao =@DanHao"

        mysqlcmd = New SqlClient.SqlCommand(sqlcmd, sqlConnection)
        ' If turns Nothing into an empty string, so a null waybill looks for rows whose DanHao is
        ' empty.
        mysqlcmd.Parameters.AddWithValue("@DanHao", If(DanHao, ""))
        myreader = mysqlcmd.ExecuteReader

        If myreader.Read Then
            ' The reader is closed on both branches before returning because, without MARS, the
            ' shared connection can carry only one open reader at a time.
            myreader.Close()
            Isnothing = True
        Else
            myreader.Close()
            Isnothing = False
        End If
    End Function

    ''' <summary>
    ''' 5 GetOneData:需要根据查询获得编号数据 DB
    ''' </summary>
    Public Shared Function GetOneData(ByVal DanHao As String) As PaiJianDaiShouZhangDan

        ' Starts from the class defaults, so when no row matches, the caller gets XuHao 0, an
        ' empty DanHao and today's dates rather than Nothing.
        Dim mysoudan As New PaiJianDaiShouZhangDan
        Dim sqlcmd As String
        Dim sqlConnection As SqlClient.SqlConnection = ShuJuKu.sqlConnection
        Dim mysqlcmd As SqlClient.SqlCommand
        Dim myreader As SqlClient.SqlDataReader

        sqlcmd = "select *  from T_PaiJianDaiShouZhangDan where DanHao =@DanHao"


        mysqlcmd = New SqlClient.SqlCommand(sqlcmd, sqlConnection)
        mysqlcmd.Parameters.AddWithValue("@DanHao", If(DanHao, ""))
        myreader = mysqlcmd.ExecuteReader
        Try

        If myreader.Read Then
            ' Columns are read by position, so the table's order must be XuHao, DaoRuRiQi,
            ' ZhangDanShengChengRiQi, QianShouSaoMiaoRiQi, DanHao, DaiShouJinE, ZhiFuLeiXing,
            ' YeWuYuanGongHao, YeWuYuanXingMing. Only the first matching row is read when DanHao
            ' repeats.
            mysoudan.XuHao = myreader.GetValue(0)
            mysoudan.DaoRuRiQi = myreader.GetValue(1)
            mysoudan.ZhangDanShengChengRiQi = myreader.GetValue(2)
            mysoudan.QianShouSaoMiaoRiQi = myreader.GetValue(3)
            mysoudan.DanHao = myreader.GetValue(4)
            mysoudan.DaiShouJinE = myreader.GetValue(5)
            mysoudan.ZhiFuLeiXing = myreader.GetValue(6)
            mysoudan.YeWuYuanGongHao = myreader.GetValue(7)
            mysoudan.YeWuYuanXingMing = myreader.GetValue(8)
            myreader.Close()
            GetOneData = mysoudan
        Else
            myreader.Close()
            GetOneData = mysoudan
        End If
        Finally
            myreader.Close()
        End Try

    End Function
    ''' <summary>
    ''' 6 添加功能AddOne
    ''' </summary>
    Public Shared Function Addonedata(ByVal myshougong As PaiJianDaiShouZhangDan) As Boolean

        Dim sqlcmd As String
        ' XuHao is left out of the column list because the database fills it.
        sqlcmd = "insert into T_PaiJianDaiShouZhangDan(" &
                                                                      "DaoRuRiQi," &
                                                                      "ZhangDanShengChengRiQi," &
                                                                      "QianShouSaoMiaoRiQi," &
                                                                      "DanHao," &
                                                                      "DaiShouJinE," &
                                                                      "ZhiFuLeiXing," &
                                                                      "YeWuYuanGongHao," &
                                                                      "YeWuYuanXingMing) " &
                                 "values(@DaoRuRiQi,@ZhangDanShengChengRiQi,@QianShouSaoMiaoRiQi,@DanHao,@DaiShouJinE,@ZhiFuLeiXing,@YeWuYuanGongHao,@YeWuYuanXingMing)"

        Dim sqlConnection As SqlClient.SqlConnection = ShuJuKu.sqlConnection
        Dim sqlParams() As SqlClient.SqlParameter = New SqlClient.SqlParameter() {
                                                         New SqlClient.SqlParameter("@DaoRuRiQi", SqlDbType.DateTime),
                                                         New SqlClient.SqlParameter("@ZhangDanShengChengRiQi", SqlDbType.DateTime),
                                                         New SqlClient.SqlParameter("@QianShouSaoMiaoRiQi", SqlDbType.DateTime),
                                                              New SqlClient.SqlParameter("@DanHao", SqlDbType.VarChar),
                                                              New SqlClient.SqlParameter("@DaiShouJinE", SqlDbType.Decimal),
                                                              New SqlClient.SqlParameter("@ZhiFuLeiXing", SqlDbType.VarChar),
                                                                  New SqlClient.SqlParameter("@YeWuYuanGongHao", SqlDbType.VarChar),
                                                                  New SqlClient.SqlParameter("@YeWuYuanXingMing", SqlDbType.VarChar)}

        Dim mysqlcmd As New SqlClient.SqlCommand(sqlcmd, sqlConnection)
        If Not sqlParams Is Nothing Then mysqlcmd.Parameters.AddRange(sqlParams)


        ' The indexes follow the order of the sqlParams array above. Reordering either list
        ' without the other puts values into the wrong columns.
        sqlParams(0).Value = myshougong.DaoRuRiQi
        sqlParams(1).Value = myshougong.ZhangDanShengChengRiQi
        sqlParams(2).Value = myshougong.QianShouSaoMiaoRiQi
        sqlParams(3).Value = myshougong.DanHao
        sqlParams(4).Value = myshougong.DaiShouJinE
        sqlParams(5).Value = myshougong.ZhiFuLeiXing
        sqlParams(6).Value = myshougong.YeWuYuanGongHao
        sqlParams(7).Value = myshougong.YeWuYuanXingMing

        ' Needs the shared connection open and returns True once the row is inserted. No duplicate
        ' check on DanHao is made here; Isnothing answers that question.
        Dim rowsaffected As Integer = mysqlcmd.ExecuteNonQuery()

        Return rowsaffected > 0

    End Function
    ''' <summary>
    ''' 7EditOneData： 需要 
    ''' </summary>
    Public Shared Function Editonedata(ByVal myshougong As PaiJianDaiShouZhangDan) As Boolean
        Dim sqlcmd As String
        ' The row is found by DanHao, and DanHao is also set to that same value, so this cannot
        ' change a waybill number. Every row sharing the number receives the same values.
        sqlcmd = "update T_PaiJianDaiShouZhangDan set " &
                                                    "DaoRuRiQi=@DaoRuRiQi," &
                                                                      "ZhangDanShengChengRiQi=@ZhangDanShengChengRiQi," &
                                                                      "QianShouSaoMiaoRiQi=@QianShouSaoMiaoRiQi," &
                                                                      "DanHao=@DanHao," &
                                                                      "DaiShouJinE=@DaiShouJinE," &
                                                                      "ZhiFuLeiXing=@ZhiFuLeiXing," &
                                                                      "YeWuYuanGongHao=@YeWuYuanGongHao," &
                                                                      "YeWuYuanXingMing=@YeWuYuanXingMing where DanHao =@DanHao"

        Dim sqlConnection As SqlClient.SqlConnection = ShuJuKu.sqlConnection
        Dim sqlParams() As SqlClient.SqlParameter = New SqlClient.SqlParameter() {
                                                         New SqlClient.SqlParameter("@DaoRuRiQi", SqlDbType.DateTime),
                                                         New SqlClient.SqlParameter("@ZhangDanShengChengRiQi", SqlDbType.DateTime),
                                                         New SqlClient.SqlParameter("@QianShouSaoMiaoRiQi", SqlDbType.DateTime),
                                                              New SqlClient.SqlParameter("@DanHao", SqlDbType.VarChar),
                                                              New SqlClient.SqlParameter("@DaiShouJinE", SqlDbType.Decimal),
                                                              New SqlClient.SqlParameter("@ZhiFuLeiXing", SqlDbType.VarChar),
                                                                  New SqlClient.SqlParameter("@YeWuYuanGongHao", SqlDbType.VarChar),
                                                                  New SqlClient.SqlParameter("@YeWuYuanXingMing", SqlDbType.VarChar)}

        Dim mysqlcmd As New SqlClient.SqlCommand(sqlcmd, sqlConnection)
        If Not sqlParams Is Nothing Then mysqlcmd.Parameters.AddRange(sqlParams)


        ' Same index-to-placeholder pairing as in Addonedata. Parameter 3 feeds both the SET and
        ' the WHERE of DanHao.
        sqlParams(0).Value = myshougong.DaoRuRiQi
        sqlParams(1).Value = myshougong.ZhangDanShengChengRiQi
        sqlParams(2).Value = myshougong.QianShouSaoMiaoRiQi
        sqlParams(3).Value = myshougong.DanHao
        sqlParams(4).Value = myshougong.DaiShouJinE
        sqlParams(5).Value = myshougong.ZhiFuLeiXing
        sqlParams(6).Value = myshougong.YeWuYuanGongHao
        sqlParams(7).Value = myshougong.YeWuYuanXingMing

        ' Returns False when no row has this DanHao; in that case nothing is added.
        Dim rowsaffected As Integer = mysqlcmd.ExecuteNonQuery()

        Return rowsaffected > 0

    End Function
    ''' <summary>
    ''' Removes every row whose DanHao equals the argument, with Nothing treated as empty. Returns
    ''' True if at least one row was deleted, and needs the shared connection open.
    ''' </summary>
    Public Shared Function DeleteOneData(ByVal DanHao As String) As Boolean
        Dim sqlcmd As String
        sqlcmd = "delete from  T_PaiJianDaiShouZhangDan where DanHao=@DanHao"

        Dim sqlConnection As SqlClient.SqlConnection = ShuJuKu.sqlConnection
        Dim mysqlcmd As New SqlClient.SqlCommand(sqlcmd, sqlConnection)
        mysqlcmd.Parameters.AddWithValue("@DanHao", If(DanHao, ""))
        Dim rowsaffected As Integer = mysqlcmd.ExecuteNonQuery()

        Return rowsaffected > 0
    End Function
End Class
