Imports System.Data.SqlClient

Public Class TeShuPaiFeiZhangDanDBO

    ''' <summary>
    ''' Lists bills whose 导入日期 lies between the two pickers' dates, with both ends inclusive. Each
    ''' picker value is formatted as year-month-day text with a zero-padded month and day, so its
    ''' time of day plays no part in the filter.
    ''' </summary>
    Public Shared Function GetAllTableData(ByVal shijian1 As DateTimePicker, ByVal shijian2 As DateTimePicker) As DataTable
        Dim sqlConnection As SqlConnection = ShuJuKu.sqlConnection
        Dim tablename, sqlcmd As String
        sqlcmd = "select * from 特殊派费通道迪士尼账单 where 导入日期>='" + Format(shijian1.Value, "yyyy-MM-dd") + "' and 导入日期<='" + Format(shijian2.Value, "yyyy-MM-dd") + "'"
        tablename = "特殊派费通道迪士尼账单"
        Return GetDataTable(sqlcmd, tablename, sqlConnection)
    End Function

    ''' <summary>
    ''' Runs the same inclusive date-range query against the 导入表 table. The result is still named
    ''' 特殊派费通道迪士尼账单, so callers find it under the same name that GetAllTableData uses.
    ''' </summary>
    Public Shared Function GetAllTableData_DaoRuTrim(ByVal shijian1 As DateTimePicker, ByVal shijian2 As DateTimePicker) As DataTable
        Dim sqlConnection As SqlConnection = ShuJuKu.sqlConnection
        Dim tablename, sqlcmd As String
        sqlcmd = "select * from 特殊派费通道迪士尼账单_导入表 where 导入日期>='" + Format(shijian1.Value, "yyyy-MM-dd") + "' and 导入日期<='" + Format(shijian2.Value, "yyyy-MM-dd") + "'"
        tablename = "特殊派费通道迪士尼账单"

        Return GetDataTable(sqlcmd, tablename, sqlConnection)
    End Function

    Public Shared Function GetAllTableData_DanHao(ByVal DanHao As String) As DataTable
        Dim sqlConnection As SqlConnection = ShuJuKu.sqlConnection
        Dim tablename, sqlcmd As String
        ' Each single quote in the bill number is doubled, so the value stays one string literal.
        ' For example, AB'1 becomes 'AB''1'.
        sqlcmd = "select * from 特殊派费通道迪士尼账单 where 账单单号 = '" & Replace(DanHao, "'", "''") & "'"
        tablename = "特殊派费通道迪士尼账单"

        Return GetDataTable(sqlcmd, tablename, sqlConnection)
    End Function

    ''' <summary>
    ''' Shared by the three list queries. It fills a new DataSet under tablename and returns that
    ''' table. On any exception it shows the full exception text and returns the freshly created
    ''' empty DataTable, so callers always receive a table and never Nothing.
    ''' </summary>
    Public Shared Function GetDataTable(ByVal sqlcmd As String, ByVal tablename As String, ByVal sqlConnection As SqlConnection) As DataTable
        Dim adapter As New SqlDataAdapter
        Dim ds As New DataSet
        Dim mytable As New DataTable
        Dim cmd As String = sqlcmd
        Dim myCommand As New SqlCommand(cmd, sqlConnection)
        Try
            adapter.SelectCommand = myCommand
            ' Fill opens the connection itself if it is closed, and leaves it in the state it
            ' found it.
            adapter.Fill(ds, tablename)
            mytable = ds.Tables(tablename)
            Return mytable
        Catch ex As Exception
            MsgBox(ex.ToString)
            Return mytable
        End Try
    End Function

    ''' <summary>
    ''' Returns True when at least one bill with this number exists, and False when none does.
    ''' Despite its name, True means the bill was found.
    ''' </summary>
    Public Shared Function Isnothing(ByVal DanHao As String) As Boolean

        Dim sqlConnection As SqlConnection = ShuJuKu.sqlConnection
        Dim sqlcmd As String
        sqlcmd = "select * from 特殊派费通道迪士尼账单 where 账单单号 = @账单单号"

        Dim cmd As New SqlCommand(sqlcmd, sqlConnection)
        ' A Nothing bill number is sent as an empty string, so the query matches only bills whose
        ' number is blank.
        cmd.Parameters.Add("@账单单号", SqlDbType.VarChar).Value = If(DanHao, "")
        ' ExecuteReader needs the connection already open and does not open it. Any database error
        ' propagates to the caller because nothing here catches it.
        Dim dr As SqlDataReader = cmd.ExecuteReader()

        ' The reader is closed on both branches because a SqlConnection allows only one open
        ' reader by default, and the next command on this connection would fail otherwise.
        If dr.Read Then
            dr.Close()
            Return True
        Else
            dr.Close()
            Return False
        End If
    End Function

    ''' <summary>
    ''' When no bill matches, it returns the newly constructed record unchanged, so the caller
    ''' cannot tell "not found" from the result alone.
    ''' </summary>
    Public Shared Function GetOneData(ByVal DanHao As String) As TeShuPaiFeiZhangDan

        Dim i As TeShuPaiFeiZhangDan = New TeShuPaiFeiZhangDan

        Dim sqlConnection As SqlConnection = ShuJuKu.sqlConnection
        Dim sqlcmd As String = "select * from 特殊派费通道迪士尼账单 where 账单单号 = @账单单号"

        Dim cmd As New SqlCommand(sqlcmd, sqlConnection)
        cmd.Parameters.Add("@账单单号", SqlDbType.VarChar).Value = If(DanHao, "")
        Dim dr As SqlDataReader = cmd.ExecuteReader()

        If dr.Read Then
            ' Columns are read by position 0 to 9. This depends on the table's column order
            ' matching this field order, with 序号 first.
            i.XuHao = dr.GetValue(0)
            i.DaoRuRiQi = dr.GetValue(1)
            i.ZhangDanShengChengRiQi = dr.GetValue(2)
            i.DanHao = dr.GetValue(3)
            i.JianShu = dr.GetValue(4)
            i.JinE = dr.GetValue(5)
            i.YeWuYuanGongHao = dr.GetValue(6)
            i.YeWuYuanXingMing = dr.GetValue(7)
            i.PaiSongWangDianDaiMa = dr.GetValue(8)
            i.PaiSongWangDianMingCheng = dr.GetValue(9)

            dr.Close()

            Return i
        Else
            dr.Close()
            Return i
        End If
    End Function

    ''' <summary>
    ''' Inserts every field except XuHao, which is not written. It returns True when the insert
    ''' affects at least one row, and exceptions propagate to the caller.
    ''' </summary>
    Public Shared Function Addonedata(ByVal myshougong As TeShuPaiFeiZhangDan) As Boolean

        Dim sqlcmd As String
        sqlcmd = "insert into 特殊派费通道迪士尼账单 (导入日期,账单生成日期,账单单号,件数,金额,业务员工号,业务员姓名,派送网点代码,派送网点名称)" &
            "values(@导入日期,@账单生成日期,@账单单号,@件数,@金额,@业务员工号,@业务员姓名,@派送网点代码,@派送网点名称)"
        Dim sqlParameter() As SqlParameter = {
            New System.Data.SqlClient.SqlParameter("@导入日期", SqlDbType.DateTime),
            New System.Data.SqlClient.SqlParameter("@账单生成日期", SqlDbType.DateTime),
            New System.Data.SqlClient.SqlParameter("@账单单号", SqlDbType.VarChar),
            New System.Data.SqlClient.SqlParameter("@件数", SqlDbType.Decimal),
            New System.Data.SqlClient.SqlParameter("@金额", SqlDbType.Decimal),
            New System.Data.SqlClient.SqlParameter("@业务员工号", SqlDbType.VarChar),
            New System.Data.SqlClient.SqlParameter("@业务员姓名", SqlDbType.VarChar),
            New System.Data.SqlClient.SqlParameter("@派送网点代码", SqlDbType.VarChar),
            New System.Data.SqlClient.SqlParameter("@派送网点名称", SqlDbType.VarChar)}

        Dim sqlConnection As SqlConnection = ShuJuKu.sqlConnection
        Dim cmd As New SqlCommand(sqlcmd, sqlConnection)
        If sqlParameter IsNot Nothing Then
            cmd.Parameters.AddRange(sqlParameter)
        End If
        ' The values are set after AddRange. This works because the command holds these same
        ' parameter objects.
        sqlParameter(0).Value = myshougong.DaoRuRiQi : sqlParameter(1).Value = myshougong.ZhangDanShengChengRiQi : sqlParameter(2).Value = myshougong.DanHao : sqlParameter(3).Value = myshougong.JianShu
        sqlParameter(4).Value = myshougong.JinE : sqlParameter(5).Value = myshougong.YeWuYuanGongHao : sqlParameter(6).Value = myshougong.YeWuYuanXingMing : sqlParameter(7).Value = myshougong.PaiSongWangDianDaiMa
        sqlParameter(8).Value = myshougong.PaiSongWangDianMingCheng

        If cmd.ExecuteNonQuery() > 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Matches rows on the record's own DanHao and writes that same number back, so this method
    ''' cannot change a bill's number. Every row sharing that number is overwritten. It returns
    ''' False when no row has the number.
    ''' </summary>
    Public Shared Function Editonedata(ByVal myshougong As TeShuPaiFeiZhangDan) As Boolean

        Dim sqlcmd As String
        sqlcmd = "update 特殊派费通道迪士尼账单 set 导入日期 = @导入日期,账单生成日期 = @账单生成日期,账单单号 = @账单单号,件数 = @件数,金额 = @金额,业务员工号 = @业务员工号,业务员姓名  = @业务员姓名,派送网点代码 = @派送网点代码,派送网点名称  = @派送网点名称" &
            " where 账单单号= @账单单号"
        Dim sqlParameter() As SqlParameter = {
            New System.Data.SqlClient.SqlParameter("@导入日期", SqlDbType.DateTime),
            New System.Data.SqlClient.SqlParameter("@账单生成日期", SqlDbType.DateTime),
            New System.Data.SqlClient.SqlParameter("@账单单号", SqlDbType.VarChar),
            New System.Data.SqlClient.SqlParameter("@件数", SqlDbType.Decimal),
            New System.Data.SqlClient.SqlParameter("@金额", SqlDbType.Decimal),
            New System.Data.SqlClient.SqlParameter("@业务员工号", SqlDbType.VarChar),
            New System.Data.SqlClient.SqlParameter("@业务员姓名", SqlDbType.VarChar),
            New System.Data.SqlClient.SqlParameter("@派送网点代码", SqlDbType.VarChar),
            New System.Data.SqlClient.SqlParameter("@派送网点名称", SqlDbType.VarChar)}

        Dim sqlConnection As SqlConnection = ShuJuKu.sqlConnection
        Dim cmd As New SqlCommand(sqlcmd, sqlConnection)
        If sqlParameter IsNot Nothing Then
            cmd.Parameters.AddRange(sqlParameter)
        End If
        sqlParameter(0).Value = myshougong.DaoRuRiQi : sqlParameter(1).Value = myshougong.ZhangDanShengChengRiQi : sqlParameter(2).Value = myshougong.DanHao : sqlParameter(3).Value = myshougong.JianShu
        sqlParameter(4).Value = myshougong.JinE : sqlParameter(5).Value = myshougong.YeWuYuanGongHao : sqlParameter(6).Value = myshougong.YeWuYuanXingMing : sqlParameter(7).Value = myshougong.PaiSongWangDianDaiMa
        sqlParameter(8).Value = myshougong.PaiSongWangDianMingCheng

        If cmd.ExecuteNonQuery() > 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Removes every row with this bill number and returns True if any row was deleted. A Nothing
    ''' bill number is treated as an empty string.
    ''' </summary>
    Public Shared Function DeleteOneData(ByVal DanHao As String) As Boolean

        Dim sqlcmd As String

        sqlcmd = "Delete From 特殊派费通道迪士尼账单 where 账单单号=@账单单号"

        Dim sqlConnection As SqlConnection = ShuJuKu.sqlConnection
        Dim cmd As New SqlCommand(sqlcmd, sqlConnection)
        cmd.Parameters.Add("@账单单号", SqlDbType.VarChar).Value = If(DanHao, "")
        If cmd.ExecuteNonQuery() > 0 Then
            Return True
        Else
            Return False
        End If
    End Function


End Class
