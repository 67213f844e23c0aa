Imports System.Data.SqlClient
Imports System.Drawing.Printing

Public Class DaoFuDaiShouWeiJiaoXiaCheJiLuDBO

    ''' <summary>
    ''' Collects the distinct names that have records dated within the pickers' range, sorted, into
    ''' mystr, and returns True only if at least one name was found. It runs on the shared
    ''' connection, which must already be open with no other reader active on it.
    ''' </summary>
    Public Shared Function GetOneVal(ByRef mystr As String(), shijian1 As DateTimePicker, shijian2 As DateTimePicker) As Boolean
        Dim sqlConnection As SqlConnection
        Dim selectcmd As String
        Dim sqlCommand As SqlCommand
        Dim sqlDataReader As SqlDataReader
        sqlConnection = ShuJuKu.sqlConnection
        ' Both bounds are inclusive and written as day-only literals, so the time of day in each
        ' picker's Value is dropped. Grouping by 姓名 makes each name appear once.
        selectcmd = "select 姓名 from 刀辅代收未交下车纪录  where   日期 >= '" + Format(shijian1.Value, "yyyy-MM-dd") + "' and 日期<='" + Format(shijian2.Value, "yyyy-MM-dd") + "' Group By 姓名 order by 姓名 "
        sqlCommand = New SqlCommand(selectcmd, sqlConnection)
        sqlDataReader = sqlCommand.ExecuteReader
        ' i starts at -1 so the first row lands at index 0. Each row grows the array by one, so
        ' three names give mystr(0) to mystr(2) with length 3.
        Dim i As Long = -1
        ' When there are no rows, mystr is left exactly as the caller passed it, so check the
        ' return value before reading the array.
        If sqlDataReader.HasRows Then
            While sqlDataReader.Read
                i = i + 1
                ReDim Preserve mystr(i)
                mystr(i) = sqlDataReader.GetValue(0)
            End While
            ' The reader is closed on both return paths, because another reader cannot be opened
            ' on the same connection while this one stays open.
            sqlDataReader.Close()
            Return True
        End If
        sqlDataReader.Close()
        Return False
    End Function

    Public Shared Function GetOneVal_DaoRuTrim(ByRef mystr As String(), shijian1 As DateTimePicker, shijian2 As DateTimePicker) As Boolean
        Dim sqlConnection As SqlConnection
        Dim selectcmd As String
        Dim sqlCommand As SqlCommand
        Dim sqlDataReader As SqlDataReader
        sqlConnection = ShuJuKu.sqlConnection
        ' Names are trimmed in the output and in the grouping, so a name stored both with and
        ' without surrounding spaces forms one group and appears once.
        selectcmd = "select  rtrim(ltrim(姓名)) as 姓名 from 刀辅代收未交下车纪录  where   日期 >= '" + Format(shijian1.Value, "yyyy-MM-dd") + "' and 日期<='" + Format(shijian2.Value, "yyyy-MM-dd") + "' Group By rtrim(ltrim(姓名)) order by rtrim(ltrim(姓名)) "
        sqlCommand = New SqlCommand(selectcmd, sqlConnection)
        sqlDataReader = sqlCommand.ExecuteReader
        Dim i As Long = -1
        If sqlDataReader.HasRows Then
            While sqlDataReader.Read
                i = i + 1
                ReDim Preserve mystr(i)
                mystr(i) = sqlDataReader.GetValue(0)
            End While
            sqlDataReader.Close()
            Return True
        End If
        sqlDataReader.Close()
        Return False
    End Function

    Public Shared Function GetDataTongJi(ByVal xingming As String, ByRef piaoshu As Long, ByRef daofujine As Double, ByRef daishoujine As Double, shijian1 As DateTimePicker, shijian2 As DateTimePicker) As Boolean
        Dim sqlConnection As SqlConnection
        Dim selectcmd As String
        Dim sqlCommand As SqlCommand
        Dim sqlDataReader As SqlDataReader
        sqlConnection = ShuJuKu.sqlConnection
        ' Because the name is fixed and the rows are grouped by 姓名, at most one row comes back,
        ' holding the trip count and the two sums. Doubling single quotes keeps a name with an
        ' apostrophe inside its string literal.
        selectcmd = "select  count(*)as 拼单趟数,isnull(sum(到辅公司付状态收入),0) as 到辅公司付状态收入,isnull(sum(代收劳务费),0) as 代收劳务费 from 刀辅代收未交下车纪录    where 姓名='" + Replace(xingming, "'", "''") + "' and 日期 >= '" + Format(shijian1.Value, "yyyy-MM-dd") + "' and 日期<='" + Format(shijian2.Value, "yyyy-MM-dd") + "' Group By 姓名 order by 姓名 "
        sqlCommand = New SqlCommand(selectcmd, sqlConnection)
        sqlDataReader = sqlCommand.ExecuteReader
        If sqlDataReader.HasRows Then
            If sqlDataReader.Read Then
                ' If every value in a summed column is NULL, isnull turns the sum into 0. If a
                ' conversion still fails, the catch zeroes all three outputs, including the trip
                ' count that was already read.
                Try
                    piaoshu = CLng(sqlDataReader.GetValue(0))
                    daofujine = CDbl(sqlDataReader.GetValue(1))
                    daishoujine = CDbl(sqlDataReader.GetValue(2))
                Catch ex As Exception
                    piaoshu = 0
                    daofujine = 0
                    daishoujine = 0
                End Try
            End If
            sqlDataReader.Close()
            ' True means a row existed, even when the catch has replaced the figures with zeros.
            Return True
        End If
        ' No matching rows returns False and leaves piaoshu and both amounts unchanged, so callers
        ' should reset them first or check the result.
        sqlDataReader.Close()
        Return False
    End Function

    Public Shared Function GetDataTongJi_DaoRuTrim(ByVal xingming As String, ByRef piaoshu As Long, ByRef daofujine As Double, ByRef daishoujine As Double, shijian1 As DateTimePicker, shijian2 As DateTimePicker) As Boolean
        Dim sqlConnection As SqlConnection
        Dim selectcmd As String
        Dim sqlCommand As SqlCommand
        Dim sqlDataReader As SqlDataReader
        sqlConnection = ShuJuKu.sqlConnection
        ' The name is compared with both sides trimmed, so a trimmed name from
        ' GetOneVal_DaoRuTrim also matches rows whose stored name has surrounding spaces.
        selectcmd = "select  count(*)as 拼单趟数,isnull(sum(到辅公司付状态收入),0) as 到辅公司付状态收入,isnull(sum(代收劳务费),0) as 代收劳务费 from 刀辅代收未交下车纪录    where rtrim(ltrim(姓名))='" + Replace(Trim(xingming), "'", "''") + "' and 日期 >= '" + Format(shijian1.Value, "yyyy-MM-dd") + "' and 日期<='" + Format(shijian2.Value, "yyyy-MM-dd") + "' Group By rtrim(ltrim(姓名)) order by rtrim(ltrim(姓名)) "
        sqlCommand = New SqlCommand(selectcmd, sqlConnection)
        sqlDataReader = sqlCommand.ExecuteReader
        If sqlDataReader.HasRows Then
            If sqlDataReader.Read Then
                Try
                    piaoshu = CLng(sqlDataReader.GetValue(0))
                    daofujine = CDbl(sqlDataReader.GetValue(1))
                    daishoujine = CDbl(sqlDataReader.GetValue(2))
                Catch ex As Exception
                    piaoshu = 0
                    daofujine = 0
                    daishoujine = 0
                End Try
            End If
            sqlDataReader.Close()
            Return True
        End If
        sqlDataReader.Close()
        Return False
    End Function

    Public Shared Function GetAllTableData(shijian1 As DateTimePicker, shijian2 As DateTimePicker) As DataTable

        Dim sqlConnection As SqlConnection
        Dim tablename As String
        Dim sqlcmd As String
        sqlConnection = ShuJuKu.sqlConnection
        ' Rows are sorted by 代收日期 and 流水号 even though neither column is selected. SQL Server
        ' allows this because the query has no grouping or DISTINCT.
        sqlcmd = "select 日期,单号,拼车类型,看单,乘车人姓名,乘车人电话,乘车人城市,接人,实收订单金额,状态,到辅公司付单号,到辅公司付状态收入,代收劳务费,到付金额_给渠道,接单员,派单员,到辅公司付金额类型,班次时间,到达时间,接站城市,送站城市,上车地点,行程备注,预计点到时间 from 刀辅代收未交下车纪录  where   日期 >= '" + Format(shijian1.Value, "yyyy-MM-dd") + "' and 日期<='" + Format(shijian2.Value, "yyyy-MM-dd") + "'"
        sqlcmd += " order by 代收日期,流水号 "
        tablename = "刀辅代收未交下车纪录"
        Return GetDataTable(sqlcmd, tablename, sqlConnection)

    End Function

    Public Shared Function GetAllTableData_DaoRuTrim(shijian1 As DateTimePicker, shijian2 As DateTimePicker) As DataTable

        Dim sqlConnection As SqlConnection
        Dim tablename As String
        Dim sqlcmd As String
        sqlConnection = ShuJuKu.sqlConnection
        ' Trimming converts each wrapped column to text, so amount columns such as 到辅公司付状态收入 and
        ' 代收劳务费 arrive as strings rather than numbers. Code that sums or formats these columns
        ' must convert them first.
        sqlcmd = "select 日期,单号,rtrim(ltrim(拼车类型)) As 拼车类型,rtrim(ltrim(看单)) as 看单,rtrim(ltrim(乘车人姓名)) as 乘车人姓名,rtrim(ltrim(乘车人电话)) as 乘车人电话,rtrim(ltrim(乘车人城市)) as 乘车人城市,rtrim(ltrim(接人)) as 接人,实收订单金额,状态,rtrim(ltrim(到辅公司付单号)) as 到辅公司付单号,rtrim(ltrim(到辅公司付状态收入)) as 到辅公司付状态收入,rtrim(ltrim(代收劳务费)) as 代收劳务费,rtrim(ltrim(到付金额_给渠道)) as 到付金额_给渠道,rtrim(ltrim(接单员)) as 接单员,rtrim(ltrim(派单员)) as 派单员,rtrim(ltrim(到辅公司付金额类型)) as 到辅公司付金额类型,rtrim(ltrim(班次时间)) as 班次时间,rtrim(ltrim(到达时间)) as 到达时间,rtrim(ltrim(接站城市)) as 接站城市,rtrim(ltrim(送站城市)) as 送站城市,rtrim(ltrim(上车地点)) as 上车地点,rtrim(ltrim(行程备注)) as 行程备注,rtrim(ltrim(预计点到时间)) as 预计点到时间 from 刀辅代收未交下车纪录  where   日期 >= '" + Format(shijian1.Value, "yyyy-MM-dd") + "' and 日期<='" + Format(shijian2.Value, "yyyy-MM-dd") + "'"
        sqlcmd += " order by 代收日期,流水号 "
        tablename = "刀辅代收未交下车纪录"
        Return GetDataTable(sqlcmd, tablename, sqlConnection)

    End Function

    Public Shared Function GetAllTableData(ByVal yewuyuanxingming As String, shijian1 As DateTimePicker, shijian2 As DateTimePicker) As DataTable

        Dim sqlConnection As SqlConnection
        Dim tablename As String
        Dim sqlcmd As String
        sqlConnection = ShuJuKu.sqlConnection
        ' This overload keeps only the rows for one staff name, using the same quote doubling and
        ' inclusive date range as the unfiltered version.
        sqlcmd = "select 日期,单号,拼车类型,看单,乘车人姓名,乘车人电话,乘车人城市,接人,实收订单金额,状态,到辅公司付单号,到辅公司付状态收入,代收劳务费,到付金额_给渠道,接单员,派单员,到辅公司付金额类型,班次时间,到达时间,接站城市,送站城市,上车地点,行程备注,预计点到时间 from 刀辅代收未交下车纪录  where  姓名='" + Replace(yewuyuanxingming, "'", "''") + "' and 日期 >= '" + Format(shijian1.Value, "yyyy-MM-dd") + "' and 日期<='" + Format(shijian2.Value, "yyyy-MM-dd") + "'"
        sqlcmd += " order by 代收日期,流水号 "
        tablename = "刀辅代收未交下车纪录"
        Return GetDataTable(sqlcmd, tablename, sqlConnection)

    End Function

    Public Shared Function GetAllTableData_DaoRuTrim(ByVal yewuyuanxingming As String, shijian1 As DateTimePicker, shijian2 As DateTimePicker) As DataTable

        Dim sqlConnection As SqlConnection
        Dim tablename As String
        Dim sqlcmd As String
        sqlConnection = ShuJuKu.sqlConnection
        ' It returns the trimmed columns of the unfiltered GetAllTableData_DaoRuTrim and compares
        ' the names trimmed, as GetDataTongJi_DaoRuTrim does.
        sqlcmd = "select 日期,单号,rtrim(ltrim(拼车类型)) As 拼车类型,rtrim(ltrim(看单)) as 看单,rtrim(ltrim(乘车人姓名)) as 乘车人姓名,rtrim(ltrim(乘车人电话)) as 乘车人电话,rtrim(ltrim(乘车人城市)) as 乘车人城市,rtrim(ltrim(接人)) as 接人,实收订单金额,状态,rtrim(ltrim(到辅公司付单号)) as 到辅公司付单号,rtrim(ltrim(到辅公司付状态收入)) as 到辅公司付状态收入,rtrim(ltrim(代收劳务费)) as 代收劳务费,rtrim(ltrim(到付金额_给渠道)) as 到付金额_给渠道,rtrim(ltrim(接单员)) as 接单员,rtrim(ltrim(派单员)) as 派单员,rtrim(ltrim(到辅公司付金额类型)) as 到辅公司付金额类型,rtrim(ltrim(班次时间)) as 班次时间,rtrim(ltrim(到达时间)) as 到达时间,rtrim(ltrim(接站城市)) as 接站城市,rtrim(ltrim(送站城市)) as 送站城市,rtrim(ltrim(上车地点)) as 上车地点,rtrim(ltrim(行程备注)) as 行程备注,rtrim(ltrim(预计点到时间)) as 预计点到时间 from 刀辅代收未交下车纪录  where  rtrim(ltrim(姓名))='" + Replace(Trim(yewuyuanxingming), "'", "''") + "' and 日期 >= '" + Format(shijian1.Value, "yyyy-MM-dd") + "' and 日期<='" + Format(shijian2.Value, "yyyy-MM-dd") + "'"
        sqlcmd += " order by 代收日期,流水号 "
        tablename = "刀辅代收未交下车纪录"
        Return GetDataTable(sqlcmd, tablename, sqlConnection)

    End Function

    ''' <summary>
    ''' Every table method routes through here. The query text is run on the given connection, and
    ''' the result is filled into a fresh DataSet under tablename, then that named table is
    ''' returned.
    ''' </summary>
    Public Shared Function GetDataTable(ByVal sqlcmd As String, ByVal tablename As String, ByVal sqlConnection As SqlConnection) As DataTable
        Dim da As New SqlDataAdapter
        Dim ds As New DataSet
        Dim dt As New DataTable
        Dim selectcmd As String
        Dim sqlCommand As SqlCommand
        selectcmd = sqlcmd
        sqlCommand = New SqlCommand(selectcmd, sqlConnection)
        Try
            da.SelectCommand = sqlCommand
            ' Fill opens the connection if it is closed and closes it again afterwards. If the
            ' connection is already open, Fill leaves it open.
            da.Fill(ds, tablename)
            dt = ds.Tables(tablename)
            Return dt
        Catch ex As Exception
            ' On any failure the exception text is shown in a message box and the new, empty
            ' DataTable is returned. That table has no columns, which is how a caller can tell an
            ' error apart from a query that simply matched no rows.
            MsgBox(ex.ToString)
            Return dt
        End Try
    End Function

End Class
