Imports System.Data.SqlClient
''' <summary>
''' Reads and writes the FaChuDaoFuDanGenZong table of cash-on-delivery waybill tracking rows,
''' joined where needed to YongHu_Info, ShouGong and SiJi_Info. Every method uses the shared
''' ShuJuKu.sqlConnection as it finds it and never opens or closes it, so that connection must
''' already be open. Date-range queries format the two DateTimePicker values as yyyy-MM-dd text and
''' compare them against ChuLiRiQi with inclusive bounds. Queries that return grids go through
''' GetDataTable, while scalar and single-row lookups use a SqlDataReader and close it before
''' returning, because the shared connection can hold only one open reader at a time. Writes pass
''' column values as SqlParameters but select the row by a DanHao literal whose single quotes are
''' doubled.
''' </summary>
Public Class FaChuDaoFuDanGenZongDBO
    Public Shared Function GetOneVal(ByRef mystr() As String, shijian1 As DateTimePicker, shijian2 As DateTimePicker) As Boolean

        Dim myConnection As SqlConnection = ShuJuKu.sqlConnection
        ' The inner join keeps only salesperson numbers that also appear as a GongHao in
        ' YongHu_Info, and DISTINCT lists each number once even when that salesperson has many
        ' waybills in the range.
        Dim mycmd As String = "SELECT  DISTINCT a.YeWuYuanGongHao 
                                 FROM    FaChuDaoFuDanGenZong a
                                         inner join YongHu_Info c on a.YeWuYuanGongHao = c.GongHao
                                         WHERE  a.ChuLiRiQi >='" + Format(shijian1.Value, "yyyy-MM-dd") + "' and  a.ChuLiRiQi <='" + Format(shijian2.Value, "yyyy-MM-dd") + "' "

        Dim sqlcmd As New SqlCommand(mycmd, myConnection)
        Dim reader As SqlDataReader = sqlcmd.ExecuteReader()
        ' The index starts at -1 so that the first row grows the array to upper bound 0. After
        ' three rows, mystr has indices 0 to 2.
        Dim index As Long = -1
        If reader.HasRows Then
            While reader.Read()
                index = index + 1
                ' Preserve keeps the entries already copied while the array grows by one slot per
                ' row. When the query returns no rows, the caller's array is left exactly as it
                ' was passed in.
                ReDim Preserve mystr(CInt(index))
                mystr(CInt(index)) = CType(reader.GetValue(0), String)
            End While
            reader.Close()
            Return True
        Else
            reader.Close()
            Return False
        End If
    End Function
    Public Shared Function GetDataTongJi(ByVal xingming As String, ByRef piaoshu As Long, ByRef daofujine As Double, ByRef daishoujine As Double, ByVal shijian1 As DateTimePicker, ByVal shijian2 As DateTimePicker) As Boolean
        Dim myConnection As SqlConnection = ShuJuKu.sqlConnection
        ' Because the aggregate has no GROUP BY, it always returns exactly one row. Rows are
        ' filtered by salesperson name, not number. The commented-out join condition means the
        ' left join matches on number alone.
        Dim mycmd As String = "SELECT    count(1)
		                            ,sum(a.DaoFuJinE)
                                    ,sum(a.DaiShouJinE)
                                    FROM    FaChuDaoFuDanGenZong a
                                    left join YongHu_Info c 
                                    on a.YeWuYuanGongHao = c.GongHao 
                                    -- and  a.YeWuYuanXingMing = c.XingMing
                                    WHERE   a.YeWuYuanXingMing='" + Replace(xingming, "'", "''") + "'  and  a.ChuLiRiQi >='" + Format(shijian1.Value, "yyyy-MM-dd") + "' and  a.ChuLiRiQi <='" + Format(shijian2.Value, "yyyy-MM-dd") + "' "

        Dim sqlcmd As New SqlCommand(mycmd, myConnection)
        Dim reader As SqlDataReader = sqlcmd.ExecuteReader()
        If reader.HasRows Then
            If (reader.Read()) Then
                ' When no waybill matches, count is 0 but both sums are NULL. Casting DBNull to
                ' Double then throws, so the catch zeroes all three outputs. In that case a real
                ' count is also reported as 0.
                Try
                    ' count(1) comes back as an Integer and widens into the Long output.
                    piaoshu = CType(reader.GetValue(0), Long)
                    daofujine = CType(reader.GetValue(1), Double)
                    daishoujine = CType(reader.GetValue(2), Double)
                Catch ex As Exception
                    piaoshu = 0
                    daofujine = 0
                    daishoujine = 0
                End Try

            End If
            reader.Close()
            Return True
        Else
            reader.Close()
            Return False
        End If
    End Function

    ''' <summary>
    ''' The first overload filters by salesperson name and date range. Each row also carries the
    ''' waybill's balance, computed as the amount due minus the amount collected. For example, 120
    ''' due and 80 collected gives 40.
    ''' </summary>
    Public Shared Function GetAllTableData(ByVal yewuyuanxingming As String, shijian1 As DateTimePicker, shijian2 As DateTimePicker) As DataTable
        Dim myConnection As SqlConnection = ShuJuKu.sqlConnection
        Dim sqlcmd As String = "SELECT   a.YeWuYuanGongHao AS 业务员工号, 
                                         a.YeWuYuanXingMing AS  业务员姓名, 
                                         a.DaoFuJinE AS 到付金额 ,count(dbo.FaChuDaoFuDanGenZong.ZhuangTai) AS 到付单数,a.DaiShouJinE AS 已收付款金额,
                                         (a.DaoFuJinE- a.DaiShouJinE) AS 差额,a.BeiZhu AS 备注 ,a.DanHao AS 单号
                                 FROM  FaChuDaoFuDanGenZong as a left join FaChuDaoFuDanGenZong
                                 on  FaChuDaoFuDanGenZong.XuHao=a.XuHao where   a.YeWuYuanXingMing='" + Replace(yewuyuanxingming, "'", "''") + "'  and  a.ChuLiRiQi >='" + Format(shijian1.Value, "yyyy-MM-dd") + "' and  a.ChuLiRiQi <='" + Format(shijian2.Value, "yyyy-MM-dd") + "' group by a.YeWuYuanGongHao,a.YeWuYuanXingMing,a.DaoFuJinE,a.DaiShouJinE,a.BeiZhu,a.DanHao "
        Dim tablename As String = "FaChuDaoFuDanGenZong"
        Return GetDataTable(sqlcmd, tablename, myConnection)
    End Function

    ''' <summary>
    ''' This overload returns the same columns as the name-filtered version but for every
    ''' salesperson in the date range.
    ''' </summary>
    Public Shared Function GetAllTableData(ByVal shijian1 As DateTimePicker, shijian2 As DateTimePicker) As DataTable
        Dim myConnection As SqlConnection = ShuJuKu.sqlConnection
        Dim sqlcmd As String = "SELECT   a.YeWuYuanGongHao AS 业务员工号, 
                                         a.YeWuYuanXingMing AS  业务员姓名,
                                         a.DaoFuJinE AS 到付金额 ,count(dbo.FaChuDaoFuDanGenZong.ZhuangTai) AS 到付单数,a.DaiShouJinE AS 已收付款金额,
                                         (a.DaoFuJinE- a.DaiShouJinE) AS 差额,a.BeiZhu AS 备注 ,a.DanHao AS 单号
                                 FROM  FaChuDaoFuDanGenZong as a left join FaChuDaoFuDanGenZong 
                                 on  FaChuDaoFuDanGenZong.XuHao=a.XuHao 
                                 where  a.ChuLiRiQi >='" + Format(shijian1.Value, "yyyy-MM-dd") + "' and  a.ChuLiRiQi <='" + Format(shijian2.Value, "yyyy-MM-dd") + "' group by a.YeWuYuanGongHao,a.YeWuYuanXingMing,a.DaoFuJinE,a.DaiShouJinE,a.BeiZhu,a.DanHao "
        Dim tablename As String = "FaChuDaoFuDanGenZong"
        Return GetDataTable(sqlcmd, tablename, myConnection)
    End Function
    ''' <summary>
    ''' Returns every column of the tracking table whose ChuLiRiQi lies in the range.
    ''' </summary>
    Public Shared Function GetAllTableData_ALL(ByVal shijian1 As DateTimePicker, shijian2 As DateTimePicker) As DataTable
        Dim myConnection As SqlConnection = ShuJuKu.sqlConnection
        Dim sqlcmd As String = "SELECT   a.*
                                 FROM  FaChuDaoFuDanGenZong as a where a.ChuLiRiQi >='" + Format(shijian1.Value, "yyyy-MM-dd") + "' and  a.ChuLiRiQi <='" + Format(shijian2.Value, "yyyy-MM-dd") + "' "

        Dim tablename As String = "FaChuDaoFuDanGenZong"
        Return GetDataTable(sqlcmd, tablename, myConnection)
    End Function
    ''' <summary>
    ''' Looks up one waybill together with its receipt and driver details. Both inner joins require
    ''' ZhuangTai = 1 on the ShouGong row and on the SiJi_Info row. A waybill without such rows
    ''' therefore comes back as an empty table, even if it exists in the tracking table.
    ''' </summary>
    Public Shared Function GetAllTableData(ByVal DanHao As String) As DataTable
        Dim myConnection As SqlConnection = ShuJuKu.sqlConnection
        Dim sqlcmd As String = "select ShouGong.BianHao as 编号,ShouGong.TiaoMaHao as 条码号,
                                        ShouGong.HuoWuMingChen As 物品名称,
                                        ShouGong.ShuLiang as 数量,
                                        ShouGong.RiQi as 收单日期,
                                        SiJi_Info.XingMing as 司机姓名,
                                        ShouGong.ShouHuoRen as 收件人,
                                        ShouGong.ShouHuoRenDianHua as 收件人电话,
                                        ShouGong.ShouGongGuiDian AS 收件归属,
                                        FaChuDaoFuDanGenZong.CaoZuoRiQi AS 操作时间,
                                        FaChuDaoFuDanGenZong.DaoFuJinE AS 到付金额,
                                        FaChuDaoFuDanGenZong.ZhuangTai AS 状态,
                                        FaChuDaoFuDanGenZong.BeiZhu AS 备注
                                        from FaChuDaoFuDanGenZong inner join ShouGong   
                                        on FaChuDaoFuDanGenZong.DanHao = ShouGong.BianHao and ShouGong.ZhuangTai = 1
                                        INNER join SiJi_Info ON ShouGong.SiJiGongHao = SiJi_Info.GongHao and SiJi_Info.ZhuangTai=1
                                        WHERE FaChuDaoFuDanGenZong.DanHao='" + Replace(DanHao, "'", "''") + "' "
        Dim tablename As String = "FaChuDaoFuDanGenZong"
        Return GetDataTable(sqlcmd, tablename, myConnection)
    End Function
    Public Shared Function GetAllTableData1(ByVal shijian1 As DateTimePicker, shijian2 As DateTimePicker) As DataTable
        Dim myConnection As SqlConnection = ShuJuKu.sqlConnection
        ' Returns distinct pairs of salesperson number and name for the range. One number recorded
        ' under two names appears as two rows.
        Dim sqlcmd As String = "SELECT   DISTINCT YeWuYuanGongHao ,
                                         YeWuYuanXingMing
                                 FROM  dbo.FaChuDaoFuDanGenZong as a where   a.ChuLiRiQi >='" + Format(shijian1.Value, "yyyy-MM-dd") + "' and  a.ChuLiRiQi <='" + Format(shijian2.Value, "yyyy-MM-dd") + "' "
        ' The WHERE text ends in a space, so the appended ORDER BY does not run into the date
        ' literal.
        sqlcmd &= "ORDER BY   a.YeWuYuanXingMing ASC "

        Dim tablename As String = "FaChuDaoFuDanGenZong"
        Return GetDataTable(sqlcmd, tablename, myConnection)
    End Function
    Public Shared Function GetAllTableData_DaoRuTrim1(ByVal shijian1 As DateTimePicker, shijian2 As DateTimePicker) As DataTable
        Dim myConnection As SqlConnection = ShuJuKu.sqlConnection
        ' Returns the full rows for the range, sorted by salesperson name so that each
        ' salesperson's waybills sit together.
        Dim sqlcmd As String = "SELECT   a.*
                                         
                                 FROM  FaChuDaoFuDanGenZong as a where a.ChuLiRiQi >='" + Format(shijian1.Value, "yyyy-MM-dd") + "' and  a.ChuLiRiQi <='" + Format(shijian2.Value, "yyyy-MM-dd") + "' "
        sqlcmd &= "ORDER BY   a.YeWuYuanXingMing ASC "

        Dim tablename As String = "FaChuDaoFuDanGenZong"
        Return GetDataTable(sqlcmd, tablename, myConnection)
    End Function

    ''' <summary>
    ''' Shared by all the grid queries. It builds a command from the SQL text on the given
    ''' connection and fills a fresh DataSet under tablename. Returning ds.Tables(tablename) gives
    ''' back the table the adapter just filled.
    ''' </summary>
    Public Shared Function GetDataTable(ByVal sqlcmd As String, ByVal tablename As String, ByVal sqlConnection As SqlConnection) As DataTable

        Dim da As New SqlDataAdapter
        Dim ds As New DataSet
        Dim dt As New DataTable
        Dim cmdText As String
        cmdText = sqlcmd
        Dim mycmd As New SqlCommand(cmdText, sqlConnection)

        Try
            da.SelectCommand = mycmd
            da.Fill(ds, tablename)
            dt = ds.Tables(tablename)
            Return dt
        Catch ex As Exception
            MsgBox(ex.ToString)
            Return dt
        End Try
    End Function
    ''' <summary>
    ''' Returns True when at least one tracking row has this waybill number, and False when none
    ''' does.
    ''' </summary>
    Public Shared Function Isnothing(ByVal DanHao As String) As Boolean
        Dim myConnection As SqlConnection = ShuJuKu.sqlConnection
        Dim myisnothing As String = "select * from FaChuDaoFuDanGenZong where  DanHao ='" + Replace(DanHao, "'", "''") + "' "
        Dim sqlcmd As New SqlCommand(myisnothing, myConnection)
        Dim reader As SqlDataReader = sqlcmd.ExecuteReader()
        ' Only the first row is read. Closing the reader in both branches frees the shared
        ' connection for the next command.
        If (reader.Read()) Then
            reader.Close()
            Return True
        Else
            reader.Close()
            Return False
        End If
    End Function
    ''' <summary>
    ''' Returns a new FaChuDaoFuDanGenZong object in either case. When no row matches, the object
    ''' keeps its default values, so callers cannot tell "not found" from the result alone. When
    ''' several rows match, only the first is used.
    ''' </summary>
    Public Shared Function GetOneData(ByVal DanHao As String) As FaChuDaoFuDanGenZong
        Dim myshougong As New FaChuDaoFuDanGenZong
        Dim myConnection As SqlConnection = ShuJuKu.sqlConnection
        Dim mycmd As String = "SELECT  * FROM   FaChuDaoFuDanGenZong WHERE  DanHao='" + Replace(DanHao, "'", "''") + "' "
        Dim sqlcmd As New SqlCommand(mycmd, myConnection)
        Dim reader As SqlDataReader = sqlcmd.ExecuteReader()
        If (reader.Read()) Then
            ' Columns are read by position 0 to 9, so this mapping depends on the column order
            ' that SELECT * returns for the table.
            myshougong.XuHao = CType(reader.GetValue(0), Long)
            myshougong.ChuLiRiQi = CType(reader.GetValue(1), Date)
            myshougong.LanShouRiQi = CType(reader.GetValue(2), Date)
            myshougong.DanHao = CType(reader.GetValue(3), String)
            myshougong.DaoFuJinE = CType(reader.GetValue(4), Double)
            myshougong.DaiShouJinE = CType(reader.GetValue(5), Double)
            myshougong.ZhuangTai = CType(reader.GetValue(6), String)
            myshougong.BeiZhu = CType(reader.GetValue(7), String)
            myshougong.YeWuYuanGongHao = CType(reader.GetValue(8), String)
            myshougong.YeWuYuanXingMing = CType(reader.GetValue(9), String)
            reader.Close()
            Return myshougong
        Else
            reader.Close()
            Return myshougong
        End If

    End Function
    ''' <summary>
    ''' The column list leaves out XuHao, so its value is not set here and comes from the database.
    ''' Returns True when the insert affected at least one row.
    ''' </summary>
    Public Shared Function Addonedata(ByVal myshougong As FaChuDaoFuDanGenZong) As Boolean
        Dim mycmd As String = "insert into FaChuDaoFuDanGenZong (ChuLiRiQi,LanShouRiQi,DanHao,DaoFuJinE,DaiShouJinE,ZhuangTai,BeiZhu,YeWuYuanGongHao,YeWuYuanXingMing) 
        values (@ChuLiRiQi,@LanShouRiQi,@DanHao,@DaoFuJinE,@DaiShouJinE,@ZhuangTai,@BeiZhu,@YeWuYuanGongHao,@YeWuYuanXingMing)"
        Dim mypara() As SqlParameter = {New SqlParameter("@ChuLiRiQi", SqlDbType.DateTime),
                                        New SqlParameter("@LanShouRiQi", SqlDbType.DateTime),
                                        New SqlParameter("@DanHao", SqlDbType.VarChar),
                                        New SqlParameter("@DaoFuJinE", SqlDbType.Decimal),
                                        New SqlParameter("@DaiShouJinE", SqlDbType.Decimal),
                                         New SqlParameter("@ZhuangTai", SqlDbType.VarChar),
                                          New SqlParameter("@BeiZhu", SqlDbType.VarChar),
                                        New SqlParameter("@YeWuYuanGongHao", SqlDbType.VarChar),
                                        New SqlParameter("@YeWuYuanXingMing", SqlDbType.VarChar)}
        Dim myConnection As SqlConnection = ShuJuKu.sqlConnection
        Dim sqlcmd As New SqlCommand(mycmd, myConnection)
        ' The parameters are attached before their values are set. This order works because the
        ' values are only read when ExecuteNonQuery runs.
        sqlcmd.Parameters.AddRange(mypara)
        mypara(0).Value = myshougong.ChuLiRiQi
        mypara(1).Value = myshougong.LanShouRiQi
        mypara(2).Value = myshougong.DanHao
        ' Both amounts are sent as SqlDbType.Decimal even though the object holds them as Double.
        mypara(3).Value = myshougong.DaoFuJinE
        mypara(4).Value = myshougong.DaiShouJinE
        mypara(5).Value = myshougong.ZhuangTai
        mypara(6).Value = myshougong.BeiZhu
        mypara(7).Value = myshougong.YeWuYuanGongHao
        mypara(8).Value = myshougong.YeWuYuanXingMing
        If sqlcmd.ExecuteNonQuery > 0 Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Overwrites every column except XuHao on all rows whose DanHao equals the object's DanHao.
    ''' Because the same DanHao is used both to find the row and as the new value, this method
    ''' cannot change a waybill number. Returns True if any row was updated.
    ''' </summary>
    Public Shared Function Editonedata(ByVal myshougong As FaChuDaoFuDanGenZong) As Boolean
        Dim mycmd As String = "update  FaChuDaoFuDanGenZong 
                                set  ChuLiRiQi=@ChuLiRiQi,LanShouRiQi=@LanShouRiQi,DanHao=@DanHao,DaoFuJinE=@DaoFuJinE,DaiShouJinE=@DaiShouJinE,ZhuangTai=@ZhuangTai,BeiZhu=@BeiZhu,YeWuYuanGongHao=@YeWuYuanGongHao
                                ,YeWuYuanXingMing=@YeWuYuanXingMing
                                 where DanHao ='" + Replace(myshougong.DanHao, "'", "''") + "' "
        Dim mypara() As SqlParameter = {New SqlParameter("@ChuLiRiQi", SqlDbType.DateTime),
                                        New SqlParameter("@LanShouRiQi", SqlDbType.DateTime),
                                        New SqlParameter("@DanHao", SqlDbType.VarChar),
                                         New SqlParameter("@DaoFuJinE", SqlDbType.Decimal),
                                        New SqlParameter("@DaiShouJinE", SqlDbType.Decimal),
                                         New SqlParameter("@ZhuangTai", SqlDbType.VarChar),
                                        New SqlParameter("@BeiZhu", SqlDbType.VarChar),
                                        New SqlParameter("@YeWuYuanGongHao", SqlDbType.VarChar),
                                        New SqlParameter("@YeWuYuanXingMing", SqlDbType.VarChar)}
        Dim myConnection As SqlConnection = ShuJuKu.sqlConnection
        Dim sqlcmd As New SqlCommand(mycmd, myConnection)
        sqlcmd.Parameters.AddRange(mypara)
        mypara(0).Value = myshougong.ChuLiRiQi
        mypara(1).Value = myshougong.LanShouRiQi
        mypara(2).Value = myshougong.DanHao
        mypara(3).Value = myshougong.DaoFuJinE
        mypara(4).Value = myshougong.DaiShouJinE
        mypara(5).Value = myshougong.ZhuangTai
        mypara(6).Value = myshougong.BeiZhu
        mypara(7).Value = myshougong.YeWuYuanGongHao
        mypara(8).Value = myshougong.YeWuYuanXingMing
        If sqlcmd.ExecuteNonQuery > 0 Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Changes only the status and the remark of the rows that have this waybill number, leaving
    ''' the dates, amounts and salesperson untouched.
    ''' </summary>
    Public Shared Function Editonedata_beizhu(ByVal myshougong As FaChuDaoFuDanGenZong) As Boolean
        Dim mycmd As String = "update  FaChuDaoFuDanGenZong 
                                set  ZhuangTai=@ZhuangTai,BeiZhu=@BeiZhu
                                 where DanHao ='" + Replace(myshougong.DanHao, "'", "''") + "' "

        Dim mypara() As SqlParameter = {New SqlParameter("@ZhuangTai", SqlDbType.VarChar),
                                        New SqlParameter("@BeiZhu", SqlDbType.VarChar)}
        Dim myConnection As SqlConnection = ShuJuKu.sqlConnection
        Dim sqlcmd As New SqlCommand(mycmd, myConnection)
        sqlcmd.Parameters.AddRange(mypara)
        mypara(0).Value = myshougong.ZhuangTai
        mypara(1).Value = myshougong.BeiZhu

        If sqlcmd.ExecuteNonQuery > 0 Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Changes only the status column. All other fields of the passed object are ignored except
    ''' DanHao, which selects the rows.
    ''' </summary>
    Public Shared Function Editonedata_zhuangtai(ByVal myshougong As FaChuDaoFuDanGenZong) As Boolean
        Dim mycmd As String = "update  FaChuDaoFuDanGenZong 
                                set ZhuangTai=@ZhuangTai
                                 where DanHao ='" + Replace(myshougong.DanHao, "'", "''") + "' "
        Dim mypara() As SqlParameter = {New SqlParameter("@ZhuangTai", SqlDbType.VarChar)}
        Dim myConnection As SqlConnection = ShuJuKu.sqlConnection
        Dim sqlcmd As New SqlCommand(mycmd, myConnection)
        sqlcmd.Parameters.AddRange(mypara)

        mypara(0).Value = myshougong.ZhuangTai

        If sqlcmd.ExecuteNonQuery > 0 Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Deletes every tracking row that has this waybill number. Returns False when no row matched,
    ''' so nothing was removed.
    ''' </summary>
    Public Shared Function DeleteOneData(ByVal DanHao As String) As Boolean

        Dim mycmd As String = "delete FROM FaChuDaoFuDanGenZong WHERE DanHao='" + Replace(DanHao, "'", "''") + "' "
        Dim myConnection As SqlConnection = ShuJuKu.sqlConnection
        Dim sqlcmd As New SqlCommand(mycmd, myConnection)
        If sqlcmd.ExecuteNonQuery > 0 Then
            Return True
        Else
            Return False
        End If
    End Function


End Class
