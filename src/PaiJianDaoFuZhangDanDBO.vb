Imports System.Data.SqlClient

''' <summary>
''' Shared data-access helpers for the PaiJianDaoFuZhangDan table. Every method borrows the one
''' connection held by 久云兴包裹派件返利ComFun.datafor久恒助理程序, and none of them opens or closes it. So the
''' reader and non-query methods need that connection already open, while SqlDataAdapter.Fill in
''' GetDataTable opens and closes a closed connection by itself.
''' </summary>
Public Class PaiJianDaoFuZhangDanDBO

    Public Shared Function GetAllTableData(shijian1 As DateTimePicker, shijian2 As DateTimePicker) As DataTable

        Dim mysqlconn As SqlConnection
        mysqlconn = ShuJuKu.sqlConnection

        Dim tablename, strCommand As String
        ' Both bounds are inclusive and are formatted as yyyy-MM-dd, so any time of day on the
        ' pickers is dropped and only the calendar dates of shijian1 and shijian2 bound
        ' ZhangDanShengChengRiQi.
        strCommand = "select * from PaiJianDaoFuZhangDan where '" & Format(shijian1.Value, "yyyy-MM-dd") & "'<=PaiJianDaoFuZhangDan.ZhangDanShengChengRiQi and '" & Format(shijian2.Value, "yyyy-MM-dd") & "'>=PaiJianDaoFuZhangDan.ZhangDanShengChengRiQi"
        tablename = "tableAllData"

        Return GetDataTable(strCommand, tablename, mysqlconn)

    End Function

    Public Shared Function GetAllTableData_DaoRuTrim(shijian1 As DateTimePicker, shijian2 As DateTimePicker) As DataTable

        Dim mysqlconn As SqlConnection
        mysqlconn = ShuJuKu.sqlConnection

        Dim tablename, strCommand As String
        ' The inner join keeps only charges whose YeWuYuanGongHao has a matching YeWuYuan row, so
        ' charges for unknown couriers are left out. Select * returns the columns of both tables,
        ' so YeWuYuanGongHao appears twice in the result.
        strCommand = "select *
from PaiJianDaoFuZhangDan 
inner  join YeWuYuan 
on  YeWuYuan.YeWuYuanGongHao=PaiJianDaoFuZhangDan.YeWuYuanGongHao
where '" & Format(shijian1.Value, "yyyy-MM-dd") & "'<=PaiJianDaoFuZhangDan.ZhangDanShengChengRiQi and '" & Format(shijian2.Value, "yyyy-MM-dd") & "'>=PaiJianDaoFuZhangDan.ZhangDanShengChengRiQi"
        tablename = "tableAllData"

        Return GetDataTable(strCommand, tablename, mysqlconn)

    End Function
    Public Shared Function GetAllTableData_DanHao(DanHao As String) As DataTable

        Dim mysqlconn As SqlConnection
        mysqlconn = ShuJuKu.sqlConnection

        Dim tablename, strCommand As String
        ' Single quotes are doubled before the value is spliced into the literal, so a tracking
        ' number AB'1 becomes the literal 'AB''1' and is matched exactly.
        strCommand = "select * from PaiJianDaoFuZhangDan where DanHao='" + Replace(DanHao, "'", "''") + "'"
        tablename = "tableAllData"

        Return GetDataTable(strCommand, tablename, mysqlconn)

    End Function

    ''' <summary>
    ''' Fills a fresh DataSet under tablename and returns that table. On any exception it shows the
    ''' full exception text in a message box and returns the empty DataTable created at the start,
    ''' so a caller sees an empty table rather than an exception and cannot tell a failure from a
    ''' range with no rows.
    ''' </summary>
    Public Shared Function GetDataTable(ByVal sqlcmd As String, ByVal tablename As String, ByVal sqlConnection As SqlConnection) As DataTable

        Dim sqlCommand As SqlCommand
        Dim sqlDataAdapt As SqlDataAdapter = New SqlDataAdapter
        Dim ds As DataSet = New DataSet
        Dim myTable As DataTable = New DataTable

        Dim cmdText As String

        cmdText = sqlcmd
        sqlCommand = New SqlCommand(cmdText, sqlConnection)

        Try

            sqlDataAdapt.SelectCommand = sqlCommand
            sqlDataAdapt.Fill(ds, tablename)

            myTable = ds.Tables(tablename)

            Return myTable
        Catch ex As Exception
            MsgBox(ex.ToString)


            Return myTable
        End Try
    End Function

    ''' <summary>
    ''' Returns True when at least one row has this DanHao, and False when none does.
    ''' </summary>
    Public Shared Function Isnothing(DanHao As String) As Boolean
        Dim sqlConnection As SqlConnection
        Dim sqlCommand As SqlCommand
        Dim dataReader As SqlDataReader

        sqlConnection = ShuJuKu.sqlConnection
        '账单号搜索
        Dim cmdText As String
        cmdText = "select * from PaiJianDaoFuZhangDan where DanHao='" + Replace(DanHao, "'", "''") + "'"
        sqlCommand = New SqlCommand(cmdText, sqlConnection)

        dataReader = sqlCommand.ExecuteReader

        ' The reader is closed on both branches because the shared connection can serve only one
        ' open reader at a time, and later commands on it would otherwise fail.
        If dataReader.Read Then

            dataReader.Close()
            Return True
        Else

            dataReader.Close()
            Return False
        End If
    End Function
    ''' <summary>
    ''' Reads columns by position 0 to 7, so the table's column order must match these ordinals.
    ''' Only the first matching row is used when DanHao is duplicated. When no row matches, the
    ''' freshly created object is returned without any values read into it.
    ''' </summary>
    Public Shared Function GetOneData(DanHao As String) As PaiJianDaoFuZhangDan
        Dim seachit As New PaiJianDaoFuZhangDan
        Dim sqlConnection As SqlConnection
        Dim sqlCommand As SqlCommand
        Dim dataReader As SqlDataReader
        sqlConnection = ShuJuKu.sqlConnection
        '账单号搜索
        Dim cmdText As String
        cmdText = "select * from PaiJianDaoFuZhangDan where DanHao='" + Replace(DanHao, "'", "''") + "'"
        sqlCommand = New SqlCommand(cmdText, sqlConnection)

        dataReader = sqlCommand.ExecuteReader

        Try
        If dataReader.Read Then
            ' CLng, CDate, CDbl and CStr throw on a DBNull value, so a NULL in any of these eight
            ' columns makes the lookup fail instead of returning a partly filled object.
            seachit.XuHao = CLng(dataReader.GetValue(0))
            seachit.DaoRuRiQi = CDate(dataReader.GetValue(1))
            seachit.ZhangDanShengChengRiQi = CDate(dataReader.GetValue(2))
            seachit.QianShouSaoMiaoRiQi = CDate(dataReader.GetValue(3))
            seachit.DanHao = CStr(dataReader.GetValue(4))

            seachit.DaoFuJinE = CDbl(dataReader.GetValue(5))
            seachit.YeWuYuanGongHao = CStr(dataReader.GetValue(6))
            seachit.YeWuYuanXingMing = CStr(dataReader.GetValue(7))

            dataReader.Close()
            Return seachit
        Else

            dataReader.Close()
            Return seachit
        End If
        Finally
            dataReader.Close()
        End Try
    End Function

    Public Shared Function Addonedata(myshougong As PaiJianDaoFuZhangDan) As Boolean
        Dim sqlConnection As SqlConnection
        Dim sqlCommand As SqlCommand

        Dim strCommand As String
        ' XuHao is not in the column list, so its value is left to the database side.
        strCommand = "insert into PaiJianDaoFuZhangDan(
         DaoRuRiQi
        ,ZhangDanShengChengRiQi
        ,QianShouSaoMiaoRiQi
        ,DanHao
        ,DaoFuJinE
        ,YeWuYuanGongHao
        ,YeWuYuanXingMing
        )values(
        @DaoRuRiQi
        ,@ZhangDanShengChengRiQi
        ,@QianShouSaoMiaoRiQi
        ,@DanHao
        ,@DaoFuJinE
        ,@YeWuYuanGongHao
        ,@YeWuYuanXingMing
        )"


        ' The array positions 0 to 6 are what the value assignments below rely on, so reordering a
        ' parameter here means reordering its assignment too.
        Dim paras As SqlParameter() = {
            New SqlParameter("@DaoRuRiQi", SqlDbType.DateTime),
            New SqlParameter("@ZhangDanShengChengRiQi", SqlDbType.DateTime),
            New SqlParameter("@QianShouSaoMiaoRiQi", SqlDbType.DateTime),
            New SqlParameter("@DanHao", SqlDbType.VarChar),
            New SqlParameter("@DaoFuJinE", SqlDbType.Decimal),
            New SqlParameter("@YeWuYuanGongHao", SqlDbType.VarChar),
            New SqlParameter("@YeWuYuanXingMing", SqlDbType.VarChar)
         }


        sqlConnection = ShuJuKu.sqlConnection
        sqlCommand = New SqlCommand(strCommand, sqlConnection)

        If paras IsNot Nothing Then
            sqlCommand.Parameters.AddRange(paras)
        End If


        ' Values are set after AddRange, which works because the command holds these same
        ' parameter objects.
        paras(0).Value = myshougong.DaoRuRiQi
        paras(1).Value = myshougong.ZhangDanShengChengRiQi
        paras(2).Value = myshougong.QianShouSaoMiaoRiQi
        paras(3).Value = myshougong.DanHao
        paras(4).Value = myshougong.DaoFuJinE
        paras(5).Value = myshougong.YeWuYuanGongHao
        paras(6).Value = myshougong.YeWuYuanXingMing


        ' True when at least one row was inserted.
        Return sqlCommand.ExecuteNonQuery > 0

    End Function
    Public Shared Function Editonedata(myshougong As PaiJianDaoFuZhangDan) As Boolean
        Dim sqlConnection As SqlConnection
        Dim sqlCommand As SqlCommand
        Dim strCommand As String
        ' @DanHao is used both as the new value and as the match key, so a record is found by the
        ' DanHao it is being saved with. Changing a record's DanHao therefore makes the update
        ' miss it. Every row sharing that DanHao receives the same values, and the method returns
        ' True when one or more rows changed.
        strCommand = "update PaiJianDaoFuZhangDan set 
         DaoRuRiQi=@DaoRuRiQi
        ,ZhangDanShengChengRiQi=@ZhangDanShengChengRiQi
        ,QianShouSaoMiaoRiQi=@QianShouSaoMiaoRiQi
        ,DanHao=@DanHao
        ,DaoFuJinE=@DaoFuJinE
        ,YeWuYuanGongHao=@YeWuYuanGongHao
        ,YeWuYuanXingMing=@YeWuYuanXingMing
         where DanHao=@DanHao"
        Dim paras As SqlParameter() = {
           New SqlParameter("@DaoRuRiQi", SqlDbType.DateTime),
            New SqlParameter("@ZhangDanShengChengRiQi", SqlDbType.DateTime),
            New SqlParameter("@QianShouSaoMiaoRiQi", SqlDbType.DateTime),
            New SqlParameter("@DanHao", SqlDbType.VarChar),
            New SqlParameter("@DaoFuJinE", SqlDbType.Decimal),
            New SqlParameter("@YeWuYuanGongHao", SqlDbType.VarChar),
            New SqlParameter("@YeWuYuanXingMing", SqlDbType.VarChar)
        }
        sqlConnection = ShuJuKu.sqlConnection
        sqlCommand = New SqlCommand(strCommand, sqlConnection)

        If paras IsNot Nothing Then
            sqlCommand.Parameters.AddRange(paras)
        End If


        paras(0).Value = myshougong.DaoRuRiQi
        paras(1).Value = myshougong.ZhangDanShengChengRiQi
        paras(2).Value = myshougong.QianShouSaoMiaoRiQi
        paras(3).Value = myshougong.DanHao
        paras(4).Value = myshougong.DaoFuJinE
        paras(5).Value = myshougong.YeWuYuanGongHao
        paras(6).Value = myshougong.YeWuYuanXingMing

        Return sqlCommand.ExecuteNonQuery > 0

    End Function




    Public Shared Function DeleteOneData(DanHao As String) As Boolean
        Dim sqlConnection As SqlConnection
        Dim sqlCommand As SqlCommand
        Dim strCommand As String
        ' Removes every row carrying this DanHao, using the same quote doubling as the lookups. It
        ' returns False when nothing matched.
        strCommand = "delete from PaiJianDaoFuZhangDan where DanHao='" + Replace(DanHao, "'", "''") + "'"
        sqlConnection = ShuJuKu.sqlConnection
        sqlCommand = New SqlCommand(strCommand, sqlConnection)

        Return sqlCommand.ExecuteNonQuery > 0
    End Function


End Class


''' <summary>
''' Plain field holder with public fields. The constructor gives every field a non-Nothing starting
''' value.
''' </summary>
Public Class PaiJianFeiZhangDan

    Public XuHao As Long
    Public DaoRuRiQi As DateTime
    Public ZhangDanShengChengRiQi As DateTime
    Public QianShouSaoMiaoRiQi As DateTime
    Public DanHao As String
    Public PaiSongFei As Double
    Public ShiFaWangDianDaiMa As String
    Public ShiFaWangDianMingCheng As String
    Public YeWuYuanGongHao As String
    Public YeWuYuanXingMing As String

    Public Sub New()
        Me.XuHao = CLng(0)
        ' Formatting Now() to yyyy-MM-dd and converting back keeps only today's date, so a call at
        ' 15:42 stores today at 00:00 in each date field.
        Me.DaoRuRiQi = CDate((Format(Now(), "yyyy-MM-dd")))

        Me.ZhangDanShengChengRiQi = CDate((Format(Now(), "yyyy-MM-dd")))
        Me.QianShouSaoMiaoRiQi = CDate((Format(Now(), "yyyy-MM-dd")))
        ' Empty strings rather than Nothing, so string fields can be used without a null check
        ' right after construction.
        Me.DanHao = ""

        Me.PaiSongFei = 0.0

        Me.ShiFaWangDianDaiMa = ""
        Me.ShiFaWangDianMingCheng = ""
        Me.YeWuYuanGongHao = ""
        Me.YeWuYuanXingMing = ""
    End Sub
End Class
