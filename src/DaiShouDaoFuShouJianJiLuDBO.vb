''' <summary>
''' In-memory copy of one DAISHOUDAOFUSHOU row. GetOneData fills it by column position, and the
''' insert and update methods copy its fields into SQL parameters, so a field added here must be
''' added in all of them.
''' </summary>
Public Class DaiShouDaoFuShouJianJiLu
    Public XuHao As Long '编号
    Public DaoRuRiQi As Date '导入日期
    Public LanShouRiQi As Date '揽收日期
    Public DanHao As String '单号
    Public ZhongLiang As Double '重量
    Public DaoFuJinE As Double '到付金额
    Public DaiShouJinE As Double '代收金额
    Public XiTongDaoFuJinE As Double '系统到付金额
    Public XiTongDaiShouJinE As Double '系统代收金额
    Public MuDeWangDianDaiMa As String '目的网点代码
    Public MuDeWangDianMingCheng As String '目的网点名称
    Public YeWuYuanGongHao As String '业务员工号
    Public YeWuYuanXingMing As String '业务员姓名
    Public KeHuBianMa As String '客户编码
    Public CaoZuoYuanGongHao As String '操作员工号
    Public CaoZuoYuanXingMing As String '操作员姓名
    Sub New()
        ' XuHao starts at 0, and GetOneData leaves it at 0 when no row matches.
        XuHao = 0 '编号
        ' Format yields a "yyyy-MM-dd" string, which is converted back to Date without the time of
        ' day, so a call at 15:30 stores today at 00:00. That matches the midnight bounds used by
        ' GetAllTableData.
        DaoRuRiQi = Format(Now(), "yyyy-MM-dd") '导入日期
        LanShouRiQi = Format(Now, "yyyy-MM-dd") '揽收日期
        DanHao = "" '单号
        ZhongLiang = 0 '重量
        DaoFuJinE = 0 '到付金额
        DaiShouJinE = 0 '代收金额
        XiTongDaoFuJinE = 0 '系统到付金额
        XiTongDaiShouJinE = 0 '系统代收金额
        MuDeWangDianDaiMa = "" '目的网点代码
        MuDeWangDianMingCheng = "" '默认
        YeWuYuanGongHao = "" '默认
        YeWuYuanXingMing = "" '默认
        KeHuBianMa = "" '默认
        CaoZuoYuanGongHao = "" '默认
        CaoZuoYuanXingMing = "" '默认
    End Sub
End Class
''' <summary>
''' Shared data-access methods for the DAISHOUDAOFUSHOU table, all run on the one shared
''' ShuJuKu.sqlConnection. Reads go through GetDataTable or a data reader. Writes bind SqlParameters
''' and report success as at least one affected row. Records are found by DanHao, not by XuHao.
''' </summary>
Public Class DaiShouDaoFuShouJianJiLuDBO
#Region "读取-共通处理"
    ''' <summary>
    ''' Lists rows whose DaoRuRiQi falls between the two pickers' dates, inclusive. Only the date
    ''' part of each picker is sent, so both bounds are midnight. A row with DaoRuRiQi at 10:00 on
    ''' the end day falls outside the range.
    ''' </summary>
    Public Shared Function GetAllTableData(shijian1 As DateTimePicker, shijian2 As DateTimePicker) As DataTable
        Dim sqlConnection As SqlClient.SqlConnection = ShuJuKu.sqlConnection
        Dim tablename As String
        Dim sqlcmd As String = "select * from DAISHOUDAOFUSHOU where DaoRuRiQi between '" + Format(shijian1.Value, "yyyy-MM-dd") + "' and '" + Format(shijian2.Value, "yyyy-MM-dd") + "'"
        tablename = "DAISHOU"
        Return GetDataTable(sqlcmd, tablename, sqlConnection)
    End Function
    ''' <summary>
    ''' Same range query as GetAllTableData, but it filters on the DaoRuRiQi_Trim column instead of
    ''' DaoRuRiQi.
    ''' </summary>
    Public Shared Function GetAllTableData_DaoRuTrim(shijian1 As DateTimePicker, shijian2 As DateTimePicker) As DataTable
        Dim sqlConnection As SqlClient.SqlConnection = ShuJuKu.sqlConnection
        Dim tablename As String
        Dim sqlcmd As String = "select * from DAISHOUDAOFUSHOU where DaoRuRiQi_Trim between '" + Format(shijian1.Value, "yyyy-MM-dd") + "' and '" + Format(shijian2.Value, "yyyy-MM-dd") + "'"
        tablename = "DAISHOU"
        Return GetDataTable(sqlcmd, tablename, sqlConnection)
    End Function
    ''' <summary>
    ''' Returns every row with exactly this DanHao. Single quotes in the input are doubled so they
    ''' stay inside the literal, so O'1 is sent as 'O''1'.
    ''' </summary>
    Public Shared Function GetAllTableData_DanHao(DanHao As String) As DataTable
        Dim sqlConnection As SqlClient.SqlConnection = ShuJuKu.sqlConnection
        Dim tablename As String
        Dim sqlcmd As String = "select * from DAISHOUDAOFUSHOU where DanHao = '" + Replace(DanHao, "'", "''") + "'"
        tablename = "DAISHOU"
        Return GetDataTable(sqlcmd, tablename, sqlConnection)
    End Function
    ''' <summary>
    ''' Runs the read queries above. SqlDataAdapter.Fill opens the connection itself if it is closed
    ''' and restores its state afterwards, so callers need not open it. On any error the message is
    ''' shown in a box and a new, empty DataTable with no columns is returned, so callers never
    ''' receive Nothing.
    ''' </summary>
    Public Shared Function GetDataTable(sqlcmd As String, tablename As String, sqlConnection As SqlClient.SqlConnection) As DataTable
        Dim sqldataadapter As New SqlClient.SqlDataAdapter
        Dim myds As New DataSet
        Dim mytable As New DataTable
        Dim mysqlcommand As New SqlClient.SqlCommand(sqlcmd, sqlConnection)
        Try
            sqldataadapter.SelectCommand = mysqlcommand
            ' Naming the table lets the next line fetch it back from the DataSet by the same name.
            sqldataadapter.Fill(myds, tablename)
            mytable = myds.Tables(tablename)
            Return mytable
        Catch ex As Exception
            MsgBox(ex.ToString)
            Return mytable
        End Try
    End Function
    '判断表已经存在某一行那
    Public Shared Function Isnothing(DanHao As String) As Boolean
        Dim sqlConnection As SqlClient.SqlConnection = ShuJuKu.sqlConnection
        Dim mysqlcommand As SqlClient.SqlCommand
        Dim sqlcmd As String = "select * from DAISHOUDAOFUSHOU where Danhao = '" + Replace(DanHao, "'", "''") + "'"
        mysqlcommand = New SqlClient.SqlCommand(sqlcmd, sqlConnection)
        Dim reader As SqlClient.SqlDataReader
        reader = mysqlcommand.ExecuteReader
        If reader.Read Then
            ' The reader is closed on both paths because an open reader holds the shared
            ' connection and would block the next command run on it.
            reader.Close()
            Return True
        End If
        reader.Close()
        Return False
    End Function
#End Region
#Region "获取单条记录"
    ''' <summary>
    ''' Loads the first row with this DanHao into a DaiShouDaoFuShouJianJiLu. When nothing matches,
    ''' the freshly built object comes back unchanged (XuHao 0, DanHao empty), never Nothing, so
    ''' callers spot a miss by checking those fields. The shared connection must be open.
    ''' </summary>
    Public Shared Function GetOneData(DanHao As String) As DaiShouDaoFuShouJianJiLu
        Dim mydaoda As New DaiShouDaoFuShouJianJiLu
        Dim sqlConnection As SqlClient.SqlConnection = ShuJuKu.sqlConnection
        Dim sqlcmd As String = "select * from DAISHOUDAOFUSHOU where DanHao = '" + Replace(DanHao, "'", "''") + "'"
        Dim mysqlcommand As New SqlClient.SqlCommand(sqlcmd, sqlConnection)
        Dim reader As SqlClient.SqlDataReader
        reader = mysqlcommand.ExecuteReader
        Try
        If reader.Read Then
            ' Columns are read by position, so the table's column order must be XuHao, DaoRuRiQi,
            ' LanShouRiQi, DanHao and so on as listed here. Each value is converted implicitly to
            ' the field's type, and a NULL column cannot be converted and throws.
            mydaoda.XuHao = reader.GetValue(0) '编号
            mydaoda.DaoRuRiQi = reader.GetValue(1) '导入日期
            mydaoda.LanShouRiQi = reader.GetValue(2) '揽收日期
            mydaoda.DanHao = reader.GetValue(3) '单号
            mydaoda.ZhongLiang = reader.GetValue(4) '重量
            mydaoda.DaoFuJinE = reader.GetValue(5) '到付金额
            mydaoda.DaiShouJinE = reader.GetValue(6) '代收金额
            mydaoda.XiTongDaoFuJinE = reader.GetValue(7) '系统到付金额
            mydaoda.XiTongDaiShouJinE = reader.GetValue(8) '系统代收金额
            mydaoda.MuDeWangDianDaiMa = reader.GetValue(9) '目的网点代码
            mydaoda.MuDeWangDianMingCheng = reader.GetValue(10) '目的网点名称
            mydaoda.YeWuYuanGongHao = reader.GetValue(11) '业务员工号
            mydaoda.YeWuYuanXingMing = reader.GetValue(12) '业务员姓名
            mydaoda.KeHuBianMa = reader.GetValue(13) '客户编码
            mydaoda.CaoZuoYuanGongHao = reader.GetValue(14) '操作员工号
            mydaoda.CaoZuoYuanXingMing = reader.GetValue(15) '操作员姓名
            ' Closing before returning frees the shared connection for the next command.
            reader.Close()
            Return mydaoda
        End If
        reader.Close()
        Return mydaoda
        Finally
            reader.Close()
        End Try
    End Function
#End Region
#Region "新增处理"
    ''' <summary>
    ''' Inserts one record and returns True when the row is written. XuHao is not in the column
    ''' list, so its value is never sent. ExecuteNonQuery does not open the connection, so it must
    ''' already be open, and a database error passes up to the caller.
    ''' </summary>
    Public Shared Function Addonedata(myshougong As DaiShouDaoFuShouJianJiLu) As Boolean
        Dim sqlcmd As String = "insert into DAISHOUDAOFUSHOU (DaoRuRiQi,LanShouRiQi,DanHao,ZhongLiang,DaoFuJinE,DaiShouJinE,XiTongDaoFuJinE,XiTongDaiShouJinE,MuDeWangDianDaiMa,MuDeWangDianMingCheng,YeWuYuanGongHao,YeWuYuanXingMing,KeHuBianMa,CaoZuoYuanGongHao,CaoZuoYuanXingMing) values " + "(@DaoRuRiQi,@LanShouRiQi,@DanHao,@ZhongLiang,@DaoFuJinE,@DaiShouJinE,@XiTongDaoFuJinE,@XiTongDaiShouJinE,@MuDeWangDianDaiMa,@MuDeWangDianMingCheng,@YeWuYuanGongHao,@YeWuYuanXingMing,@KeHuBianMa,@CaoZuoYuanGongHao,@CaoZuoYuanXingMing)"
        ' The array order is what ties each parameter to a field. The index assignments below rely
        ' on it, so adding or moving a parameter means renumbering them.
        Dim sqlparameters As SqlClient.SqlParameter() = {
            New SqlClient.SqlParameter("@DaoRuRiQi", SqlDbType.DateTime),
            New SqlClient.SqlParameter("@LanShouRiQi", SqlDbType.DateTime),
            New SqlClient.SqlParameter("@DanHao", SqlDbType.VarChar),
            New SqlClient.SqlParameter("@ZhongLiang", SqlDbType.Decimal),
            New SqlClient.SqlParameter("@DaoFuJinE", SqlDbType.Decimal),
            New SqlClient.SqlParameter("@DaiShouJinE", SqlDbType.Decimal),
            New SqlClient.SqlParameter("@XiTongDaoFuJinE", SqlDbType.Decimal),
            New SqlClient.SqlParameter("@XiTongDaiShouJinE", SqlDbType.Decimal),
            New SqlClient.SqlParameter("@MuDeWangDianDaiMa", SqlDbType.VarChar),
            New SqlClient.SqlParameter("@MuDeWangDianMingCheng", SqlDbType.VarChar),
            New SqlClient.SqlParameter("@YeWuYuanGongHao", SqlDbType.VarChar),
            New SqlClient.SqlParameter("@YeWuYuanXingMing", SqlDbType.VarChar),
            New SqlClient.SqlParameter("@KeHuBianMa", SqlDbType.VarChar),
            New SqlClient.SqlParameter("@CaoZuoYuanGongHao", SqlDbType.VarChar),
            New SqlClient.SqlParameter("@CaoZuoYuanXingMing", SqlDbType.VarChar)
            }
        Dim sqlConnection As SqlClient.SqlConnection = ShuJuKu.sqlConnection
        Dim mysqlcommand As New SqlClient.SqlCommand(sqlcmd, sqlConnection)
        If Not sqlparameters Is Nothing Then
            mysqlcommand.Parameters.AddRange(sqlparameters)
        End If
        ' Values are set after AddRange, which works because the command holds these same
        ' parameter objects. The Double weight and amounts go into Decimal parameters and are
        ' converted on send.
        sqlparameters(0).Value = myshougong.DaoRuRiQi
        sqlparameters(1).Value = myshougong.LanShouRiQi
        sqlparameters(2).Value = myshougong.DanHao
        sqlparameters(3).Value = myshougong.ZhongLiang
        sqlparameters(4).Value = myshougong.DaoFuJinE
        sqlparameters(5).Value = myshougong.DaiShouJinE
        sqlparameters(6).Value = myshougong.XiTongDaoFuJinE
        sqlparameters(7).Value = myshougong.XiTongDaiShouJinE
        sqlparameters(8).Value = myshougong.MuDeWangDianDaiMa
        sqlparameters(9).Value = myshougong.MuDeWangDianMingCheng
        sqlparameters(10).Value = myshougong.YeWuYuanGongHao
        sqlparameters(11).Value = myshougong.YeWuYuanXingMing
        sqlparameters(12).Value = myshougong.KeHuBianMa
        sqlparameters(13).Value = myshougong.CaoZuoYuanGongHao
        sqlparameters(14).Value = myshougong.CaoZuoYuanXingMing
        ' Nothing here checks for an existing DanHao, so a second insert of the same number adds
        ' another row. Isnothing can be called first to check.
        Return mysqlcommand.ExecuteNonQuery() > 0
    End Function
#End Region
#Region "修改编辑单条记录"
    ''' <summary>
    ''' Overwrites the record whose DanHao equals myshougong.DanHao with every field except XuHao
    ''' and the two XiTong amounts, which keep their stored values. Because the key is the object's
    ''' own DanHao, this method cannot change a waybill number. Every row sharing that DanHao is
    ''' updated, and False means none matched.
    ''' </summary>
    Public Shared Function Editonedata(myshougong As DaiShouDaoFuShouJianJiLu) As Boolean
        ' The WHERE value is built into the text with its quotes doubled, while the SET values go
        ' through parameters.
        Dim sqlcmd As String = "update DAISHOUDAOFUSHOU set DaoRuRiQi=@DaoRuRiQi,LanShouRiQi=@LanShouRiQi,DanHao=@DanHao,ZhongLiang=@ZhongLiang,DaoFuJinE=@DaoFuJinE,DaiShouJinE=@DaiShouJinE,MuDeWangDianDaiMa=@MuDeWangDianDaiMa,MuDeWangDianMingCheng=@MuDeWangDianMingCheng,YeWuYuanGongHao=@YeWuYuanGongHao,YeWuYuanXingMing=@YeWuYuanXingMing, KeHuBianMa=@KeHuBianMa,CaoZuoYuanGongHao=@CaoZuoYuanGongHao,CaoZuoYuanXingMing=@CaoZuoYuanXingMing where DanHao = '" + Replace(myshougong.DanHao, "'", "''") + "'"
        Dim sqlparameters As SqlClient.SqlParameter() = {
            New SqlClient.SqlParameter("@DaoRuRiQi", SqlDbType.DateTime),
            New SqlClient.SqlParameter("@LanShouRiQi", SqlDbType.DateTime),
            New SqlClient.SqlParameter("@DanHao", SqlDbType.VarChar),
            New SqlClient.SqlParameter("@ZhongLiang", SqlDbType.Decimal),
            New SqlClient.SqlParameter("@DaoFuJinE", SqlDbType.Decimal),
            New SqlClient.SqlParameter("@DaiShouJinE", SqlDbType.Decimal),
            New SqlClient.SqlParameter("@MuDeWangDianDaiMa", SqlDbType.VarChar),
            New SqlClient.SqlParameter("@MuDeWangDianMingCheng", SqlDbType.VarChar),
            New SqlClient.SqlParameter("@YeWuYuanGongHao", SqlDbType.VarChar),
            New SqlClient.SqlParameter("@YeWuYuanXingMing", SqlDbType.VarChar),
            New SqlClient.SqlParameter("@KeHuBianMa", SqlDbType.VarChar),
            New SqlClient.SqlParameter("@CaoZuoYuanGongHao", SqlDbType.VarChar),
            New SqlClient.SqlParameter("@CaoZuoYuanXingMing", SqlDbType.VarChar)
            }
        Dim sqlConnection As SqlClient.SqlConnection = ShuJuKu.sqlConnection
        Dim mysqlcommand As New SqlClient.SqlCommand(sqlcmd, sqlConnection)
        If Not sqlparameters Is Nothing Then
            mysqlcommand.Parameters.AddRange(sqlparameters)
        End If
        ' These indexes follow the 13-entry array above, which has no XiTong entries, so index 6
        ' is MuDeWangDianDaiMa rather than XiTongDaoFuJinE as in Addonedata.
        sqlparameters(0).Value = myshougong.DaoRuRiQi
        sqlparameters(1).Value = myshougong.LanShouRiQi
        sqlparameters(2).Value = myshougong.DanHao
        sqlparameters(3).Value = myshougong.ZhongLiang
        sqlparameters(4).Value = myshougong.DaoFuJinE
        sqlparameters(5).Value = myshougong.DaiShouJinE
        sqlparameters(6).Value = myshougong.MuDeWangDianDaiMa
        sqlparameters(7).Value = myshougong.MuDeWangDianMingCheng
        sqlparameters(8).Value = myshougong.YeWuYuanGongHao
        sqlparameters(9).Value = myshougong.YeWuYuanXingMing
        sqlparameters(10).Value = myshougong.KeHuBianMa
        sqlparameters(11).Value = myshougong.CaoZuoYuanGongHao
        sqlparameters(12).Value = myshougong.CaoZuoYuanXingMing
        Return mysqlcommand.ExecuteNonQuery() > 0
    End Function
    ''' <summary>
    ''' Updates only XiTongDaiShouJinE and the salesperson number and name on rows with this DanHao,
    ''' leaving the other columns as stored. Returns True when at least one row changed.
    ''' </summary>
    Public Shared Function Editonedata_XITONGDAISHOUJinE(myshougong As DaiShouDaoFuShouJianJiLu) As Boolean
        Dim sqlcmd As String = "update DAISHOUDAOFUSHOU set XiTongDaiShouJinE=@XiTongDaiShouJinE,YeWuYuanGongHao=@YeWuYuanGongHao,YeWuYuanXingMing=@YeWuYuanXingMing where DanHao = '" + Replace(myshougong.DanHao, "'", "''") + "'"
        Dim sqlparameters As SqlClient.SqlParameter() = {
            New SqlClient.SqlParameter("@XiTongDaiShouJinE", SqlDbType.Decimal),
            New SqlClient.SqlParameter("@YeWuYuanGongHao", SqlDbType.VarChar),
            New SqlClient.SqlParameter("@YeWuYuanXingMing", SqlDbType.VarChar)
            }
        Dim sqlConnection As SqlClient.SqlConnection = ShuJuKu.sqlConnection
        Dim mysqlcommand As New SqlClient.SqlCommand(sqlcmd, sqlConnection)
        If Not sqlparameters Is Nothing Then
            mysqlcommand.Parameters.AddRange(sqlparameters)
        End If
        sqlparameters(0).Value = myshougong.XiTongDaiShouJinE
        sqlparameters(1).Value = myshougong.YeWuYuanGongHao
        sqlparameters(2).Value = myshougong.YeWuYuanXingMing
        Return mysqlcommand.ExecuteNonQuery() > 0
    End Function
    ''' <summary>
    ''' Works like the method above but for XiTongDaoFuJinE, with the same three-column update and
    ''' the same return rule.
    ''' </summary>
    Public Shared Function Editonedata_XITONGDAOFUJinE(myshougong As DaiShouDaoFuShouJianJiLu) As Boolean
        Dim sqlcmd As String = "update DAISHOUDAOFUSHOU set XiTongDaoFuJinE=@XiTongDaoFuJinE,YeWuYuanGongHao=@YeWuYuanGongHao,YeWuYuanXingMing=@YeWuYuanXingMing where DanHao = '" + Replace(myshougong.DanHao, "'", "''") + "'"
        Dim sqlparameters As SqlClient.SqlParameter() = {
            New SqlClient.SqlParameter("@XiTongDaoFuJinE", SqlDbType.Decimal),
            New SqlClient.SqlParameter("@YeWuYuanGongHao", SqlDbType.VarChar),
            New SqlClient.SqlParameter("@YeWuYuanXingMing", SqlDbType.VarChar)
            }
        Dim sqlConnection As SqlClient.SqlConnection = ShuJuKu.sqlConnection
        Dim mysqlcommand As New SqlClient.SqlCommand(sqlcmd, sqlConnection)
        If Not sqlparameters Is Nothing Then
            mysqlcommand.Parameters.AddRange(sqlparameters)
        End If
        sqlparameters(0).Value = myshougong.XiTongDaoFuJinE
        sqlparameters(1).Value = myshougong.YeWuYuanGongHao
        sqlparameters(2).Value = myshougong.YeWuYuanXingMing
        Return mysqlcommand.ExecuteNonQuery() > 0
    End Function
#End Region
#Region "删除单条记录"
    ''' <summary>
    ''' Removes every row with this DanHao, not just one, and returns True when at least one was
    ''' deleted. A number with no rows returns False rather than throwing.
    ''' </summary>
    Public Shared Function DeleteOneData(DanHao As String) As Boolean
        Dim sqlcmd As String = "Delete  From DAISHOUDAOFUSHOU  where DanHao = '" + Replace(DanHao, "'", "''") + "'"
        Dim sqlConnection As SqlClient.SqlConnection = ShuJuKu.sqlConnection
        Dim mysqlcommand As New SqlClient.SqlCommand(sqlcmd, sqlConnection)
        Return mysqlcommand.ExecuteNonQuery() > 0
    End Function
#End Region
End Class
''' <summary>
''' Record with the same date, waybill, weight, outlet and staff fields as DaiShouDaoFuShouJianJiLu,
''' plus ShiXiao, and with no amount fields.
''' </summary>
Public Class LanShouJiLu
    Public XuHao As Long '编号
    Public DaoRuRiQi As Date '导入日期
    Public LanShouRiQi As Date '揽收日期
    Public DanHao As String '单号
    Public ShiXiao As String '时效
    Public ZhongLiang As Double '重量
    Public MuDeWangDianDaiMa As String '目的网点代码
    Public MuDeWangDianMingCheng As String '目的网点名称
    Public YeWuYuanGongHao As String '业务员工号
    Public YeWuYuanXingMing As String '业务员姓名
    Public KeHuBianMa As String '客户编码
    Public CaoZuoYuanGongHao As String '操作员工号
    Public CaoZuoYuanXingMing As String '操作员姓名
    Sub New()
        XuHao = 0 '编号
        ' As in DaiShouDaoFuShouJianJiLu, the date string converts back to today at midnight.
        DaoRuRiQi = Format(Now(), "yyyy-MM-dd") '导入日期
        LanShouRiQi = Format(Now, "yyyy-MM-dd") '揽收日期
        DanHao = "" '单号
        ShiXiao = "" '时效
        ZhongLiang = 0 '重量
        MuDeWangDianDaiMa = "" '目的网点代码
        MuDeWangDianMingCheng = "" '默认
        YeWuYuanGongHao = "" '默认
        YeWuYuanXingMing = "" '默认
        KeHuBianMa = "" '默认
        CaoZuoYuanGongHao = "" '默认
        CaoZuoYuanXingMing = "" '默认
    End Sub
End Class
