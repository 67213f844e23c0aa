Imports System.Data.SqlClient
''' <summary>
''' Reads and writes cash-on-delivery hand-in records in the DaiShouDaoFuJiaoDanJiLu table through
''' the shared ShuJuKu.sqlConnection. The four range queries build a hand-in date filter from two
''' pickers and pass the SQL to GetDataTable, which fills a DataTable. The single-record methods key
''' on the waybill number 单号: Isnothing tests for a row, GetOneData maps one row into a
''' DaiShouDaoFuJiaoDanJiLu by column position, and Addonedata, Editonedata and DeleteOneData report
''' success as at least one affected row. ExecuteReader and ExecuteNonQuery need that connection to
''' be open already, whereas the adapter's Fill opens and restores a closed one.
''' </summary>
Public Class DaiShouDaoFuJiaoDanJiLuDBO
    Public Shared Function GetAllTableData(shijian1 As DateTimePicker, shijian2 As DateTimePicker) As DataTable
        Dim sqlConnection As SqlConnection
        sqlConnection = ShuJuKu.sqlConnection

        Dim sqlcmd As String
        ' Format keeps only the date part of each picker, so both bounds compare as midnight: with
        ' an end day D, a row stamped D at 10:00 is later than D at midnight and is left out,
        ' while one at D 00:00 is kept.
        sqlcmd = "select * from DaiShouDaoFuJiaoDanJiLu where 交单日期>='" & Format(shijian1.Value, "yyyy-MM-dd") & "' and 交单日期<='" & Format(shijian2.Value, "yyyy-MM-dd") & "'"

        Dim tablename As String
        tablename = "查询代收与代付的表格的数据"


        Return GetDataTable(sqlcmd, tablename, sqlConnection)
    End Function

    Public Shared Function GetAllTableData_DaoRuTrim(shijian1 As DateTimePicker, shijian2 As DateTimePicker) As DataTable
        Dim sqlConnection As SqlConnection
        sqlConnection = ShuJuKu.sqlConnection

        Dim sqlcmd As String
        ' Rows with a NULL hand-in date are excluded; the range comparisons on their own would not
        ' match them either.
        sqlcmd = "select * from DaiShouDaoFuJiaoDanJiLu where 交单日期 is not null and 交单日期>='" & Format(shijian1.Value, "yyyy-MM-dd") & "' and 交单日期<='" & Format(shijian2.Value, "yyyy-MM-dd") & "'"

        Dim tablename As String
        tablename = "查询代收与代付的表格的数据"


        Return GetDataTable(sqlcmd, tablename, sqlConnection)
    End Function

    Public Shared Function GetChaYiTableData(shijian1 As DateTimePicker, shijian2 As DateTimePicker) As DataTable
        Dim sqlConnection As SqlConnection
        sqlConnection = ShuJuKu.sqlConnection

        Dim sqlcmd As String
        ' A row whose collected or paid amount is NULL is never returned, because != against NULL
        ' is not true in SQL.
        sqlcmd = "select * from DaiShouDaoFuJiaoDanJiLu where 交单日期 is not null and 代收金额!=代付金额"
        sqlcmd = sqlcmd & " and 交单日期>='" & Format(shijian1.Value, "yyyy-MM-dd") & "' and 交单日期<='" & Format(shijian2.Value, "yyyy-MM-dd") & "'"

        Dim tablename As String
        ' The same name is used by every query here; it only serves as the key under which
        ' GetDataTable stores and looks up the filled table.
        tablename = "查询代收与代付的表格的数据"


        Return GetDataTable(sqlcmd, tablename, sqlConnection)
    End Function
    Public Shared Function GetChaYiTableData_DaoRuTrim(shijian1 As DateTimePicker, shijian2 As DateTimePicker) As DataTable
        Dim sqlConnection As SqlConnection
        sqlConnection = ShuJuKu.sqlConnection

        Dim sqlcmd As String
        sqlcmd = "select * from DaiShouDaoFuJiaoDanJiLu where 交单日期 is not null and 代收金额!=代付金额 and 交单日期>='" & Format(shijian1.Value, "yyyy-MM-dd") & "' and 交单日期<='" & Format(shijian2.Value, "yyyy-MM-dd") & "'"

        Dim tablename As String
        tablename = "查询代收与代付的表格的数据"


        Return GetDataTable(sqlcmd, tablename, sqlConnection)
    End Function

    ''' <summary>
    ''' Fills a fresh DataSet under tablename and returns that table. On any error it shows the
    ''' exception text and returns the new empty DataTable, so callers always get an object back and
    ''' never see the exception.
    ''' </summary>
    Public Shared Function GetDataTable(ByVal sqlcmd As String, ByVal tablename As String, ByVal sqlConnection As SqlConnection) As DataTable
        Dim sqlda As New SqlDataAdapter
        Dim sdst As New DataSet
        Dim dt As New DataTable

        Dim sqlstr As String
        sqlstr = sqlcmd

        Dim sqlcms As New SqlCommand(sqlstr, sqlConnection)
        Try
            sqlda.SelectCommand = sqlcms
            sqlda.Fill(sdst, tablename)
            dt = sdst.Tables(tablename)
            Return dt
        Catch ex As Exception
            MsgBox(ex.ToString)
            Return dt
        End Try
    End Function


    ''' <summary>
    ''' Returns True when at least one row has this waybill number. A Nothing argument is sent as an
    ''' empty string.
    ''' </summary>
    Public Shared Function Isnothing(ByVal DanHao As String) As Boolean
        Dim sqlConnection As SqlConnection
        sqlConnection = ShuJuKu.sqlConnection

        Dim sqlstr As String
        sqlstr = "select * from DaiShouDaoFuJiaoDanJiLu where 单号=@单号"

        Dim sqlcms As New SqlCommand(sqlstr, sqlConnection)
        sqlcms.Parameters.Add(New SqlParameter("@单号", SqlDbType.VarChar)).Value = If(DanHao, String.Empty)

        Dim dr As SqlDataReader
        dr = sqlcms.ExecuteReader()
        ' The reader is closed on both paths because an open reader keeps the shared connection
        ' busy for the next command.
        If dr.Read = True Then
            dr.Close()
            Return True
        Else
            dr.Close()
            Return False
        End If
    End Function
    ''' <summary>
    ''' When no row matches, the new object is returned with its default property values, so callers
    ''' cannot tell a miss from this result alone; use Isnothing first.
    ''' </summary>
    Public Shared Function GetOneData(ByVal DanHao As String) As DaiShouDaoFuJiaoDanJiLu
        Dim myshougong As New DaiShouDaoFuJiaoDanJiLu
        Dim sqlConnection As SqlConnection
        sqlConnection = ShuJuKu.sqlConnection

        Dim sqlstr As String
        sqlstr = "select * from DaiShouDaoFuJiaoDanJiLu where 单号=@单号"

        Dim sqlcms As New SqlCommand(sqlstr, sqlConnection)
        sqlcms.Parameters.Add(New SqlParameter("@单号", SqlDbType.VarChar)).Value = If(DanHao, String.Empty)

        Dim dr As SqlDataReader
        dr = sqlcms.ExecuteReader()
        Try
        If dr.Read = True Then
            ' Columns are read by position 0 to 7, so the table's column order must match these
            ' assignments, and CDate, CDbl and CStr throw on a DBNull value in any of them (the
            ' reader is still closed, so the shared connection stays usable).
            myshougong.XuHao = CLng(dr.GetValue(0))
            myshougong.DaoRuRiQi = CDate(dr.GetValue(1))
            myshougong.JiaoDanRiQi = CDate(dr.GetValue(2))
            myshougong.DanHao = CStr(dr.GetValue(3))
            myshougong.DaiShouJinE = CDbl(dr.GetValue(4))
            myshougong.DaoFuJinE = CDbl(dr.GetValue(5))
            myshougong.YeWuYuanGongHao = CStr(dr.GetValue(6))
            myshougong.YeWuYuanXingMing = CStr(dr.GetValue(7))
            dr.Close()
            Return myshougong
        Else
            dr.Close()
            Return myshougong
        End If
        Finally
            dr.Close()
        End Try
    End Function
    Public Shared Function Addonedata(ByVal myshougong As DaiShouDaoFuJiaoDanJiLu) As Boolean
        Dim sqlConnection As SqlConnection


        Dim sqlstr As String

        ' With no column list, the seven values fill the table's columns after the first in order.
        ' The first column (read as XuHao by GetOneData) must therefore be one the server fills
        ' itself.
        sqlstr = "insert into DaiShouDaoFuJiaoDanJiLu values (@导入日期,@交单日期,@单号,@代收金额,@代付金额,@业务员工号,@业务员姓名)"

        Dim sqlcms As SqlCommand


        Dim sqlParameter As SqlParameter() = New SqlParameter(6) {
            New SqlParameter("@导入日期", SqlDbType.DateTime),
            New SqlParameter("@交单日期", SqlDbType.DateTime),
            New SqlParameter("@单号", SqlDbType.VarChar),
            New SqlParameter("@代收金额", SqlDbType.Decimal),
            New SqlParameter("@代付金额", SqlDbType.Decimal),
             New SqlParameter("@业务员工号", SqlDbType.VarChar),
            New SqlParameter("@业务员姓名", SqlDbType.VarChar)
        }


        sqlConnection = ShuJuKu.sqlConnection

        sqlcms = New SqlCommand(sqlstr, sqlConnection)
        If Not sqlParameter Is Nothing Then sqlcms.Parameters.AddRange(sqlParameter)


        ' Parameter values are set after AddRange; the array and the command share the same
        ' SqlParameter objects, so the order of these steps does not matter.
        sqlParameter(0).Value = myshougong.DaoRuRiQi
        sqlParameter(1).Value = myshougong.JiaoDanRiQi
        sqlParameter(2).Value = myshougong.DanHao
        ' The Double amounts go into Decimal parameters and are converted when the command runs.
        sqlParameter(3).Value = myshougong.DaiShouJinE
        sqlParameter(4).Value = myshougong.DaoFuJinE
        sqlParameter(5).Value = myshougong.YeWuYuanGongHao
        sqlParameter(6).Value = myshougong.YeWuYuanXingMing

        Dim rows As Integer
        rows = 0
        rows = sqlcms.ExecuteNonQuery()

        If rows > 0 Then
            Return True
        Else
            Return False
        End If

    End Function
    Public Shared Function Editonedata(ByVal myshougong As DaiShouDaoFuJiaoDanJiLu) As Boolean
        Dim sqlConnection As SqlConnection

        Dim sqlstr As String
        ' @单号 appears in both SET and WHERE, so this statement cannot change a record's waybill
        ' number. Every row with that number receives the same values.
        sqlstr = "update DaiShouDaoFuJiaoDanJiLu set 导入日期=@导入日期, 交单日期=@交单日期,单号=@单号,代收金额=@代收金额, 代付金额=@代付金额, 业务员工号=@业务员工号, 业务员姓名=@业务员姓名 where 单号=@单号"

        Dim sqlcms As SqlCommand


        Dim sqlParameter As SqlParameter() = New SqlParameter(6) {
            New SqlParameter("@导入日期", SqlDbType.DateTime),
            New SqlParameter("@交单日期", SqlDbType.DateTime),
            New SqlParameter("@单号", SqlDbType.VarChar),
            New SqlParameter("@代收金额", SqlDbType.Decimal),
            New SqlParameter("@代付金额", SqlDbType.Decimal),
             New SqlParameter("@业务员工号", SqlDbType.VarChar),
            New SqlParameter("@业务员姓名", SqlDbType.VarChar)
        }


        sqlConnection = ShuJuKu.sqlConnection

        sqlcms = New SqlCommand(sqlstr, sqlConnection)
        If Not sqlParameter Is Nothing Then sqlcms.Parameters.AddRange(sqlParameter)

        sqlParameter(0).Value = myshougong.DaoRuRiQi
        sqlParameter(1).Value = myshougong.JiaoDanRiQi
        sqlParameter(2).Value = myshougong.DanHao
        sqlParameter(3).Value = myshougong.DaiShouJinE
        sqlParameter(4).Value = myshougong.DaoFuJinE
        sqlParameter(5).Value = myshougong.YeWuYuanGongHao
        sqlParameter(6).Value = myshougong.YeWuYuanXingMing

        Dim rows As Integer
        rows = 0
        rows = sqlcms.ExecuteNonQuery()

        ' Returns False when no row has the waybill number; nothing is inserted in that case.
        If rows > 0 Then
            Return True
        Else
            Return False
        End If
    End Function
    Public Shared Function DeleteOneData(ByVal DanHao As String) As Boolean
        Dim sqlstr As String
        ' T-SQL allows DELETE without FROM. All rows with this waybill number are removed, and a
        ' Nothing argument matches rows whose number is an empty string.
        sqlstr = "delete DaiShouDaoFuJiaoDanJiLu where 单号=@单号"

        Dim sqlConnection As SqlConnection
        sqlConnection = ShuJuKu.sqlConnection

        Dim sqlcms As New SqlCommand(sqlstr, sqlConnection)
        sqlcms.Parameters.Add(New SqlParameter("@单号", SqlDbType.VarChar)).Value = If(DanHao, String.Empty)

        Dim rows As Integer
        rows = 0

        rows = sqlcms.ExecuteNonQuery()
        If rows > 0 Then
            Return True
        Else
            Return False
        End If

    End Function

End Class
