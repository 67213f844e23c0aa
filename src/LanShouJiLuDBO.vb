Imports System.Data.SqlClient

''' <summary>
''' Shared data access for 揽收记录表, the pickup record table. Every method uses the one connection held
''' in ShuJuKu.sqlConnection and never opens or closes it, so the reader and non-query calls expect
''' it to be open already.
''' </summary>
Public Class LanShouJiLuDBO
#Region "得到所有数据库表中的数据"
    ''' <summary>
    ''' Returns the rows whose 到入日期 lies between the two picker values, with both ends inclusive,
    ''' ordered by 序号. A failed query yields an empty table through GetDataTable.
    ''' </summary>
    Public Shared Function GetAllTableData(ByVal shijian1 As DateTimePicker, _
                                      ByVal shijian2 As DateTimePicker) As DataTable
        Dim sqlConnection As SqlConnection = ShuJuKu.sqlConnection
        Dim sqlcommand As String
        ' Each picker value is turned into text by Format$ and embedded as a quoted literal, so
        ' SQL Server must parse that text as a date. The comparison uses the full date and time
        ' held by each picker.
        sqlcommand = "select 序号,到入日期,揽收日期,单号,时效,重量,目的网点代码,目的网点名称,业务员工号,业务员姓名,客户编码,操作员工号,操作员姓名 " + _
                     " from 揽收记录表 where 到入日期>='" + Format$(shijian1.Value) + "' and 到入日期<='" + Format$(shijian2.Value) + "' " + _
                     "order by 序号 "

        Dim tablename As String = "揽收记录表"
        Return GetDataTable(sqlcommand, tablename, sqlConnection)

    End Function

    ''' <summary>
    ''' Builds the same query text as GetAllTableData, so for the same two pickers it returns the
    ''' same rows.
    ''' </summary>
    Public Shared Function GetAllTableData_DaoRuTrim(ByVal shijian1 As DateTimePicker, _
                                      ByVal shijian2 As DateTimePicker) As DataTable
        Dim sqlConnection As SqlConnection = ShuJuKu.sqlConnection
        Dim sqlcommand As String
        sqlcommand = "select 序号,到入日期,揽收日期,单号,时效,重量,目的网点代码,目的网点名称,业务员工号,业务员姓名,客户编码,操作员工号,操作员姓名 " + _
                     " from 揽收记录表 where 到入日期>='" + Format$(shijian1.Value) + "' and 到入日期<='" + Format$(shijian2.Value) + "' " + _
                     "order by 序号 "

        Dim tablename As String = "揽收记录表"
        Return GetDataTable(sqlcommand, tablename, sqlConnection)

    End Function

    ''' <summary>
    ''' Looks up rows by tracking number and returns them as a table, which is empty when nothing
    ''' matches.
    ''' </summary>
    Public Shared Function GetAllTableData_DanHao(ByVal DanHao As String) As DataTable
        Dim sqlConnection As SqlConnection = ShuJuKu.sqlConnection
        Dim sqlcommand As String
        ' Doubling each single quote keeps the whole tracking number inside one string literal;
        ' for example, A'1 becomes 'A''1'.
        sqlcommand = "select 序号,到入日期,揽收日期,单号,时效,重量,目的网点代码,目的网点名称,业务员工号,业务员姓名,客户编码,操作员工号,操作员姓名 " + _
                     " from 揽收记录表 where 单号='" & Replace(DanHao, "'", "''") & "' "

        Dim tablename As String = "揽收记录表"
        Return GetDataTable(sqlcommand, tablename, sqlConnection)

    End Function

#End Region
#Region "得到具体DataTable"
    ''' <summary>
    ''' Shared runner for the select queries above. The table name both names the filled DataTable
    ''' and is used to pick it back out of the DataSet.
    ''' </summary>
    Public Shared Function GetDataTable(ByVal sqlcmd As String, ByVal tablename As String, _
                                        ByVal sqlConnection As SqlConnection) As DataTable
        Dim ad As New SqlDataAdapter
        Dim ds As New DataSet
        Dim dt As New DataTable
        Dim cm As String = sqlcmd
        Dim sc As New SqlCommand(cm, sqlConnection)
        Try
            ad.SelectCommand = sc
            ' Fill opens a closed connection for the duration of the call and leaves it as it was,
            ' so unlike the reader methods this path works whether the shared connection is open
            ' or not.
            ad.Fill(ds, tablename)
            dt = ds.Tables(tablename)
            Return dt
        Catch ex As Exception
            ' On any error the full exception text is shown and the still-empty table created
            ' above is returned, so callers always get a DataTable rather than Nothing.
            MsgBox(ex.ToString)
            Return dt
        End Try
    End Function
#End Region
#Region "按照单号检查表中是否存在此单号"
    ''' <summary>
    ''' Despite the name, returns True when at least one row with this tracking number exists and
    ''' False when none does.
    ''' </summary>
    Public Shared Function Isnothing(ByVal DanHao As String) As Boolean
        Dim cmd As SqlCommand
        Dim sqlConnection As SqlConnection = ShuJuKu.sqlConnection
        Dim sqlcmd As String = "select * from 揽收记录表 where 单号='" & Replace(DanHao, "'", "''") & "' "
        Dim MyDataReader As SqlDataReader
        cmd = New SqlCommand(sqlcmd, sqlConnection)
        ' ExecuteReader needs the shared connection open. The reader is closed on both branches
        ' before returning, so the connection is free for the next command.
        MyDataReader = cmd.ExecuteReader
        If MyDataReader.Read Then
            MyDataReader.Close()
            Return True
        Else
            MyDataReader.Close()
            Return False
        End If
    End Function

#End Region
#Region "返回相应的一条信息"
    ''' <summary>
    ''' Loads the first row with this tracking number into a new LanShouJiLu. When no row matches,
    ''' the object comes back exactly as its constructor left it.
    ''' </summary>
    Public Shared Function GetOneData(ByVal DanHao As String) As LanShouJiLu
        Dim onemember As New LanShouJiLu
        Dim sqlConnection As SqlConnection = ShuJuKu.sqlConnection
        Dim sqlcmd As String = "select * from 揽收记录表 where 单号='" & Replace(DanHao, "'", "''") & "' "
        Dim cmd As SqlCommand = New SqlCommand(sqlcmd, sqlConnection)
        Dim MyDataReader As SqlDataReader = cmd.ExecuteReader

        If MyDataReader.Read Then
            ' Fields are read by position from select *, so this mapping holds only while the
            ' table's columns stay in the order 序号, 到入日期, 揽收日期, 单号 and so on through 操作员姓名,
            ' matching the list used by the queries above.
            onemember.XuHao = MyDataReader.GetValue(0)
            onemember.DaoRuRiQi = MyDataReader.GetValue(1)
            onemember.LanShouRiQi = MyDataReader.GetValue(2)
            onemember.DanHao = MyDataReader.GetValue(3)
            onemember.ShiXiao = MyDataReader.GetValue(4)
            onemember.ZhongLiang = MyDataReader.GetValue(5)
            onemember.MuDeWangDianDaiMa = MyDataReader.GetValue(6)
            onemember.MuDeWangDianMingCheng = MyDataReader.GetValue(7)
            onemember.YeWuYuanGongHao = MyDataReader.GetValue(8)
            onemember.YeWuYuanXingMing = MyDataReader.GetValue(9)
            onemember.KeHuBianMa = MyDataReader.GetValue(10)
            onemember.CaoZuoYuanGongHao = MyDataReader.GetValue(11)
            onemember.CaoZuoYuanXingMing = MyDataReader.GetValue(12)
            MyDataReader.Close()
            Return onemember
        Else
            MyDataReader.Close()
            Return onemember
        End If

    End Function

#End Region
#Region "添加一条新记录"
    ''' <summary>
    ''' Inserts one record and returns True when SQL Server reports a row written.
    ''' </summary>
    Public Shared Function Addonedata(ByVal myshougong As LanShouJiLu) As Boolean
        Dim cmd As SqlCommand
        Dim MyparaArrlist As SqlParameter()
        ' The insert names no columns and supplies twelve values, so they are matched to the
        ' table's columns in order after 序号, which the database must generate itself.
        Dim sqlcmd As String = "insert into 揽收记录表 values(@DaoRuRiQi,@LanShouRiQi,@DanHao,@ShiXiao,@ZhongLiang,@MuDeWangDianDaiMa,@MuDeWangDianMingCheng,@YeWuYuanGongHao,@YeWuYuanXingMing,@KeHuBianMa,@CaoZuoYuanGongHao,@CaoZuoYuanXingMing)"
        Dim sqlparaArr As SqlParameter() = { _
                    New SqlParameter("@DaoRuRiQi", SqlDbType.DateTime), _
                    New SqlParameter("@LanShouRiQi", SqlDbType.DateTime), _
                    New SqlParameter("@DanHao", SqlDbType.VarChar), _
                    New SqlParameter("@ShiXiao", SqlDbType.VarChar), _
                    New SqlParameter("@ZhongLiang", SqlDbType.Decimal), _
                    New SqlParameter("@MuDeWangDianDaiMa", SqlDbType.VarChar), _
                    New SqlParameter("@MuDeWangDianMingCheng", SqlDbType.VarChar), _
                    New SqlParameter("@YeWuYuanGongHao", SqlDbType.VarChar), _
                    New SqlParameter("@YeWuYuanXingMing", SqlDbType.VarChar), _
                    New SqlParameter("@KeHuBianMa", SqlDbType.VarChar), _
                    New SqlParameter("@CaoZuoYuanGongHao", SqlDbType.VarChar), _
                    New SqlParameter("@CaoZuoYuanXingMing", SqlDbType.VarChar) _
                                                                                        }
        MyparaArrlist = sqlparaArr
        Dim sqlConnection As SqlConnection = ShuJuKu.sqlConnection
        cmd = New SqlCommand(sqlcmd, sqlConnection)
        ' Parameters are attached before their values are set. This works because the collection
        ' holds the same objects that are filled in below.
        If MyparaArrlist IsNot Nothing Then
            cmd.Parameters.AddRange(MyparaArrlist)
        End If
        ' Each index must line up with the parameter order declared above; swapping two entries
        ' would store a value in the wrong column or fail a type conversion.
        sqlparaArr(0).Value = myshougong.DaoRuRiQi
        sqlparaArr(1).Value = myshougong.LanShouRiQi
        sqlparaArr(2).Value = myshougong.DanHao
        sqlparaArr(3).Value = myshougong.ShiXiao
        sqlparaArr(4).Value = myshougong.ZhongLiang
        sqlparaArr(5).Value = myshougong.MuDeWangDianDaiMa
        sqlparaArr(6).Value = myshougong.MuDeWangDianMingCheng
        sqlparaArr(7).Value = myshougong.YeWuYuanGongHao
        sqlparaArr(8).Value = myshougong.YeWuYuanXingMing
        sqlparaArr(9).Value = myshougong.KeHuBianMa
        sqlparaArr(10).Value = myshougong.CaoZuoYuanGongHao
        sqlparaArr(11).Value = myshougong.CaoZuoYuanXingMing
        If cmd.ExecuteNonQuery > 0 Then
            Return True
        Else
            Return False
        End If

    End Function
#End Region
#Region "修改一条新记录"
    ''' <summary>
    ''' Rewrites every field of the record whose tracking number equals myshougong.DanHao and
    ''' returns True when at least one row changed.
    ''' </summary>
    Public Shared Function Editonedata(ByVal myshougong As LanShouJiLu) As Boolean
        Dim cmd As SqlCommand
        Dim MyparaArrlist As SqlParameter()
        ' @DanHao appears both in the SET list and in the WHERE clause, so the row is found by the
        ' tracking number carried in the record. That number is written back unchanged, and all
        ' rows sharing it receive the same values.
        Dim sqlcmd As String = "update 揽收记录表 set 到入日期=@DaoRuRiQi,揽收日期=@LanShouRiQi,单号=@DanHao,时效=@ShiXiao,重量=@ZhongLiang," & _
                                "目的网点代码=@MuDeWangDianDaiMa,目的网点名称=@MuDeWangDianMingCheng,业务员工号=@YeWuYuanGongHao,业务员姓名=@YeWuYuanXingMing," & _
                                "客户编码=@KeHuBianMa,操作员工号=@CaoZuoYuanGongHao,操作员姓名=@CaoZuoYuanXingMing" & _
                                " where 单号=@DanHao "
        Dim sqlparaArr As SqlParameter() = { _
                    New SqlParameter("@DaoRuRiQi", SqlDbType.DateTime), _
                    New SqlParameter("@LanShouRiQi", SqlDbType.DateTime), _
                    New SqlParameter("@DanHao", SqlDbType.VarChar), _
                    New SqlParameter("@ShiXiao", SqlDbType.VarChar), _
                    New SqlParameter("@ZhongLiang", SqlDbType.Decimal), _
                    New SqlParameter("@MuDeWangDianDaiMa", SqlDbType.VarChar), _
                    New SqlParameter("@MuDeWangDianMingCheng", SqlDbType.VarChar), _
                    New SqlParameter("@YeWuYuanGongHao", SqlDbType.VarChar), _
                    New SqlParameter("@YeWuYuanXingMing", SqlDbType.VarChar), _
                    New SqlParameter("@KeHuBianMa", SqlDbType.VarChar), _
                    New SqlParameter("@CaoZuoYuanGongHao", SqlDbType.VarChar), _
                    New SqlParameter("@CaoZuoYuanXingMing", SqlDbType.VarChar) _
                                                                                        }
        MyparaArrlist = sqlparaArr
        Dim sqlConnection As SqlConnection = ShuJuKu.sqlConnection
        cmd = New SqlCommand(sqlcmd, sqlConnection)
        If MyparaArrlist IsNot Nothing Then
            cmd.Parameters.AddRange(MyparaArrlist)
        End If
        sqlparaArr(0).Value = myshougong.DaoRuRiQi
        sqlparaArr(1).Value = myshougong.LanShouRiQi
        sqlparaArr(2).Value = myshougong.DanHao
        sqlparaArr(3).Value = myshougong.ShiXiao
        sqlparaArr(4).Value = myshougong.ZhongLiang
        sqlparaArr(5).Value = myshougong.MuDeWangDianDaiMa
        sqlparaArr(6).Value = myshougong.MuDeWangDianMingCheng
        sqlparaArr(7).Value = myshougong.YeWuYuanGongHao
        sqlparaArr(8).Value = myshougong.YeWuYuanXingMing
        sqlparaArr(9).Value = myshougong.KeHuBianMa
        sqlparaArr(10).Value = myshougong.CaoZuoYuanGongHao
        sqlparaArr(11).Value = myshougong.CaoZuoYuanXingMing
        ' Zero affected rows, meaning no record had this tracking number, returns False rather
        ' than raising an error.
        If cmd.ExecuteNonQuery > 0 Then
            Return True
        Else
            Return False
        End If
    End Function

#End Region
#Region "删除一条记录，可以用删除所有记录"
    ''' <summary>
    ''' Deletes every row carrying this tracking number and returns True when at least one was
    ''' removed, False when none matched.
    ''' </summary>
    Public Shared Function DeleteOneData(ByVal DanHao As String) As Boolean
        Dim cmd As SqlCommand
        Dim sqlcmd As String = "delete from 揽收记录表 where 单号='" & Replace(DanHao, "'", "''") & "' "
        Dim sqlConnection As SqlConnection = ShuJuKu.sqlConnection
        cmd = New SqlCommand(sqlcmd, sqlConnection)
        If cmd.ExecuteNonQuery > 0 Then
            Return True
        Else
            Return False
        End If
    End Function

#End Region
End Class
