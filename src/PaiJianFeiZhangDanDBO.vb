Imports System.Data.SqlClient
Public Class PaiJianFeiZhangDanDBO
    Public Shared Function GetAllTableData(ByVal shijian1 As DateTimePicker, ByVal shijian2 As DateTimePicker) As DataTable
        Dim sqlConnection As SqlConnection = ShuJuKu.sqlConnection
        Dim str As String
        ' Both bounds carry only the day part of the pickers, so each is midnight, and BETWEEN
        ' keeps rows equal to either bound.
        Dim sqlcmd As String = "select * from 排件飞信单 where 导入日期 between '" & Format(shijian1.Value, "yyyy/MM/dd") & "' and '" & Format(shijian2.Value, "yyyy/MM/dd") & "';"
        str = "table"
        Return GetDataTable(sqlcmd, str, sqlConnection)
    End Function

    ''' <summary>
    ''' Same date-range listing as GetAllTableData, but filtered on 账单生成日期 instead of 导入日期.
    ''' </summary>
    Public Shared Function GetAllTableData_DaoRuTrim(ByVal shijian1 As DateTimePicker, ByVal shijian2 As DateTimePicker) As DataTable
        Dim sqlConnection As SqlConnection = ShuJuKu.sqlConnection
        Dim str As String
        Dim sqlcmd As String = "select * from 排件飞信单 where 账单生成日期 between '" & Format(shijian1.Value, "yyyy/MM/dd") & "' and '" & Format(shijian2.Value, "yyyy/MM/dd") & "';"
        str = "table"
        Return GetDataTable(sqlcmd, str, sqlConnection)
    End Function
    Public Shared Function GetAllTableData_DanHao(ByVal DanHao As String) As DataTable
        Dim sqlConnection As SqlConnection = ShuJuKu.sqlConnection
        Dim str As String
        ' Each single quote is doubled so it stays inside the literal; for example O'1 is sent as
        ' 'O''1'.
        Dim sqlcmd As String = "select * from 排件飞信单 where 单号 = '" & Replace(DanHao, "'", "''") & "';"
        str = "table"
        Return GetDataTable(sqlcmd, str, sqlConnection)
    End Function

    ''' <summary>
    ''' Shared by the three listing methods: fills a new DataSet under tablename and returns that
    ''' table. On any error it shows the exception text and returns the empty DataTable made at the
    ''' start, so callers never get Nothing.
    ''' </summary>
    Public Shared Function GetDataTable(ByVal sqlcmd As String, ByVal tablename As String, ByVal sqlConnection As SqlConnection) As DataTable
        Dim sdp As New SqlDataAdapter
        Dim dst As New DataSet()
        Dim dt As New DataTable()
        Dim command As String = sqlcmd
        Dim sqlcmm As New SqlCommand(command, sqlConnection)
        Try
            sdp.SelectCommand = sqlcmm
            ' Fill opens the connection itself when it is closed and leaves it in the state it
            ' found it.
            sdp.Fill(dst, tablename)
            dt = dst.Tables(tablename)
            Return dt
        Catch ex As Exception
            MsgBox(ex.ToString)
            Return dt
        End Try
    End Function

    ''' <summary>
    ''' Returns True when at least one row has this 单号 and False when none does, so True means the
    ''' bill exists. A Nothing number is sent as an empty string.
    ''' </summary>
    Public Shared Function Isnothing(ByVal DanHao As String) As Boolean
        Dim sqlConnection As SqlConnection = ShuJuKu.sqlConnection
        Dim sqlcmm As SqlCommand
        Dim reader As SqlDataReader
        Dim command As String = "select * from 排件飞信单 where 单号=@单号;"
        sqlcmm = New SqlCommand(command, sqlConnection)
        sqlcmm.Parameters.Add("@单号", SqlDbType.VarChar).Value = If(DanHao, "")
        ' ExecuteReader needs the shared connection already open, and the reader is closed on both
        ' branches so the next command on that connection can run.
        reader = sqlcmm.ExecuteReader()
        If reader.Read Then
            reader.Close()
            Return True
        Else
            reader.Close()
            Return False
        End If
    End Function
    ''' <summary>
    ''' Reads only the first matching row and copies columns 0 to 9 by position, so the table's
    ''' column order must match these fields. When no row matches, it returns the new object
    ''' unfilled. A NULL in any read column makes its CType throw.
    ''' </summary>
    Public Shared Function GetOneData(ByVal DanHao As String) As PaiJianFeiZhangDan
        Dim myshougong As PaiJianFeiZhangDan = New PaiJianFeiZhangDan()
        Dim sqlConnection As SqlConnection = ShuJuKu.sqlConnection
        Dim sqlcmm As SqlCommand
        Dim reader As SqlDataReader
        Dim command As String = "select * from 排件飞信单 where 单号=@单号;"
        sqlcmm = New SqlCommand(command, sqlConnection)
        sqlcmm.Parameters.Add("@单号", SqlDbType.VarChar).Value = If(DanHao, "")
        reader = sqlcmm.ExecuteReader()
        If reader.Read Then
            myshougong.XuHao = CType(reader.GetValue(0), Long)
            myshougong.DaoRuRiQi = CType(reader.GetValue(1), Date)
            myshougong.ZhangDanShengChengRiQi = CType(reader.GetValue(2), Date)
            myshougong.QianShouSaoMiaoRiQi = CType(reader.GetValue(3), Date)
            myshougong.DanHao = CType(reader.GetValue(4), String)
            myshougong.PaiSongFei = CType(reader.GetValue(5), Double)
            myshougong.ShiFaWangDianDaiMa = CType(reader.GetValue(6), String)
            myshougong.ShiFaWangDianMingCheng = CType(reader.GetValue(7), String)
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
    ''' The INSERT has no column list, so the nine values must follow the table's column order after
    ''' the first column. Column 0 (XuHao) is never supplied, so that column must fill itself.
    ''' Returns True when a row was inserted.
    ''' </summary>
    Public Shared Function Addonedata(ByVal myshougong As PaiJianFeiZhangDan) As Boolean
        Dim sqlstr As String
        Dim sqlcmm As SqlCommand
        Dim sqlparams() As SqlParameter
        sqlstr = "insert into 排件飞信单 values(@导入日期,@账单生成日期,@签收扫描日期,@单号,@派送费,@始发网点代码,@始发网点名称," & "@业务员工号,@业务员姓名)"
        ' params(8) declares nine slots, indices 0 to 8, one per placeholder in sqlstr.
        Dim params(8) As SqlParameter
        params(0) = New SqlParameter("@导入日期", SqlDbType.DateTime)
        params(1) = New SqlParameter("@账单生成日期", SqlDbType.DateTime)
        params(2) = New SqlParameter("@签收扫描日期", SqlDbType.DateTime)
        params(3) = New SqlParameter("@单号", SqlDbType.VarChar)
        params(4) = New SqlParameter("@派送费", SqlDbType.Decimal)
        params(5) = New SqlParameter("@始发网点代码", SqlDbType.VarChar)
        params(6) = New SqlParameter("@始发网点名称", SqlDbType.VarChar)
        params(7) = New SqlParameter("@业务员工号", SqlDbType.VarChar)
        params(8) = New SqlParameter("@业务员姓名", SqlDbType.VarChar)
        '模板名字不一样，SqlParameter对象也不一样，但是，但是使用卡方法是一样的
        sqlparams = params
        Dim sqlconn As SqlConnection = ShuJuKu.sqlConnection
        sqlcmm = New SqlCommand(sqlstr, sqlconn)
        If sqlparams IsNot Nothing Then
            ' AddRange stores these same parameter objects, so the values assigned below still
            ' reach the command.
            sqlcmm.Parameters.AddRange(sqlparams)
        End If
        params(0).Value = CType(myshougong.DaoRuRiQi, Date)
        params(1).Value = CType(myshougong.ZhangDanShengChengRiQi, Date)
        params(2).Value = CType(myshougong.QianShouSaoMiaoRiQi, Date)
        params(3).Value = CType(myshougong.DanHao, String)
        ' The Double fee is placed in a Decimal-typed parameter, and ADO.NET converts it when the
        ' command runs.
        params(4).Value = CType(myshougong.PaiSongFei, Double)
        params(5).Value = CType(myshougong.ShiFaWangDianDaiMa, String)
        params(6).Value = CType(myshougong.ShiFaWangDianMingCheng, String)
        params(7).Value = CType(myshougong.YeWuYuanGongHao, String)
        params(8).Value = CType(myshougong.YeWuYuanXingMing, String)
        If sqlcmm.ExecuteNonQuery > 0 Then
            Return True
        Else
            Return False
        End If
    End Function
    Public Shared Function Editonedata(ByVal myshougong As PaiJianFeiZhangDan) As Boolean
        Dim sqlstr As String
        Dim sqlcmm As SqlCommand
        Dim sqlparams() As SqlParameter
        sqlstr = "update 排件飞信单 set 导入日期=@导入日期,账单生成日期=@账单生成日期,签收扫描日期=@签收扫描日期,单号=@单号,派送费=@派送费,始发网点代码=@始发网点代码,始发网点名称=@始发网点名称," & "业务员工号=@业务员工号,业务员姓名=@业务员姓名 " & "where 单号 = @单号;"
        Dim params(8) As SqlParameter
        params(0) = New SqlParameter("@导入日期", SqlDbType.DateTime)
        params(1) = New SqlParameter("@账单生成日期", SqlDbType.DateTime)
        params(2) = New SqlParameter("@签收扫描日期", SqlDbType.DateTime)
        params(3) = New SqlParameter("@单号", SqlDbType.VarChar)
        params(4) = New SqlParameter("@派送费", SqlDbType.Decimal)
        params(5) = New SqlParameter("@始发网点代码", SqlDbType.VarChar)
        params(6) = New SqlParameter("@始发网点名称", SqlDbType.VarChar)
        params(7) = New SqlParameter("@业务员工号", SqlDbType.VarChar)
        params(8) = New SqlParameter("@业务员姓名", SqlDbType.VarChar)
        '模板名字不一样，SqlParameter对象也不一样，但是，但是使用卡方法是一样的
        sqlparams = params
        Dim sqlconn As SqlConnection = ShuJuKu.sqlConnection
        sqlcmm = New SqlCommand(sqlstr, sqlconn)
        If sqlparams IsNot Nothing Then
            sqlcmm.Parameters.AddRange(sqlparams)
        End If
        params(0).Value = CType(myshougong.DaoRuRiQi, Date)
        params(1).Value = CType(myshougong.ZhangDanShengChengRiQi, Date)
        params(2).Value = CType(myshougong.QianShouSaoMiaoRiQi, Date)
        params(3).Value = CType(myshougong.DanHao, String)
        params(4).Value = CType(myshougong.PaiSongFei, Double)
        params(5).Value = CType(myshougong.ShiFaWangDianDaiMa, String)
        params(6).Value = CType(myshougong.ShiFaWangDianMingCheng, String)
        params(7).Value = CType(myshougong.YeWuYuanGongHao, String)
        params(8).Value = CType(myshougong.YeWuYuanXingMing, String)
        If sqlcmm.ExecuteNonQuery > 0 Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Removes every row with this 单号 and returns True when at least one was deleted. A Nothing
    ''' number becomes an empty string and matches only rows whose number is empty.
    ''' </summary>
    Public Shared Function DeleteOneData(ByVal DanHao As String) As Boolean '根据单号，删除一单
        Dim sqlstr As String
        Dim sqlcmm As SqlCommand
        sqlstr = "delete from 排件飞信单 where 单号 = @单号;"
        Dim sqlconn As SqlConnection = ShuJuKu.sqlConnection
        sqlcmm = New SqlCommand(sqlstr, sqlconn)
        sqlcmm.Parameters.Add("@单号", SqlDbType.VarChar).Value = If(DanHao, "")
        If sqlcmm.ExecuteNonQuery > 0 Then
            Return True
        Else
            Return False
        End If
    End Function
End Class
