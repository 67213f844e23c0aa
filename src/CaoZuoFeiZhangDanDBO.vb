Imports System.Data.SqlClient

''' <summary>
''' Holds one operation-fee bill row; GetOneData fills the fields in this order from column
''' positions 0 to 9, so the field order must match the table's column order.
''' </summary>
Public Class CaoZuoFeiZhangDan
    ''' <summary>
    ''' Read from column 0 by GetOneData, but Addonedata and Editonedata never send it, so the
    ''' database keeps its own value.
    ''' </summary>
    Public XuHao As Long
    Public DaoRuRiQi As Date  '导入单据的导入日期
    Public ZhangDanShengChengRiQi As Date  '账单生成日期
    Public QianShouSaoMiaoRiQi As Date  '签收扫描日期
    Public DanHao As String
    ''' <summary>
    ''' Sent to the database as a Decimal parameter, so the Double is converted when it is written.
    ''' </summary>
    Public JinE As Double  '金额
    Public YeWuYuanGongHao As String  '业务员工号
    Public YeWuYuanXingMing As String  '业务员姓名
    Public QianShouWangDianDaiMa As String  '签收网点代码
    Public QianShouWangDianMingCheng As String   '签收网点名称

    ''' <summary>
    ''' Format returns a string, which is converted back to a Date, so each date field gets today's
    ''' date at midnight; a call at 15:30 still stores 00:00. A record that no query has filled
    ''' keeps these defaults.
    ''' </summary>
    Sub New()
        XuHao = 0
        DaoRuRiQi = Format(Now, "yyyy-MM-dd")
        ZhangDanShengChengRiQi = Format(Now, "yyyy-MM-dd")
        QianShouSaoMiaoRiQi = Format(Now, "yyyy-MM-dd")
        DanHao = ""
        JinE = 0
        YeWuYuanGongHao = ""
        YeWuYuanXingMing = ""
        QianShouWangDianDaiMa = ""
        QianShouWangDianMingCheng = ""
    End Sub
End Class


Public Class CaoZuoFeiZhangDanDBO
    ''' <summary>
    ''' The range is inclusive at both ends and uses only the date part of each picker; a picker
    ''' holding a time of 09:00 still compares from midnight of that day.
    ''' </summary>
    Public Shared Function GetAllTableData(ByVal shijian1 As DateTimePicker, ByVal shijian2 As DateTimePicker) As DataTable
        Dim sqlConnection As SqlConnection = ShuJuKu.sqlConnection
        Dim tablename As String = "PDT"
        Dim sqlcmd As String = "select * From 文本_操作费账单 where ZhangDanShengChengRiQi>='" & Format(shijian1.Value, "yyyy-MM-dd") & "' and ZhangDanShengChengRiQi<='" & Format(shijian2.Value, "yyyy-MM-dd") & "'  ORDER BY 序号 ASC"
        Return GetDataTable(sqlcmd, tablename, sqlConnection)
    End Function
    ''' <summary>
    ''' Same inclusive date-only range as GetAllTableData, but it filters on the import date column
    ''' instead of the bill date.
    ''' </summary>
    Public Shared Function GetAllTableData_DaoRuTrim(ByVal shijian1 As DateTimePicker, ByVal shijian2 As DateTimePicker) As DataTable
        Dim sqlConnection As SqlConnection = ShuJuKu.sqlConnection
        Dim tablename As String = "PDT"
        Dim sqlcmd As String = "select * From 文本_操作费账单 where DaoRuRiQi>='" & Format(shijian1.Value, "yyyy-MM-dd") & "' and DaoRuRiQi<='" & Format(shijian2.Value, "yyyy-MM-dd") & "'  ORDER BY 序号 ASC"
        Return GetDataTable(sqlcmd, tablename, sqlConnection)
    End Function
    ''' <summary>
    ''' Partial match: any row whose DanHao contains the text is returned, and doubling single
    ''' quotes keeps the text inside the quoted pattern. An empty DanHao gives '%%' and returns
    ''' every row.
    ''' </summary>
    Public Shared Function GetAllTableData_DanHao(ByVal DanHao As String) As DataTable  '根据DanHao查找
        Dim sqlConnection As SqlConnection = ShuJuKu.sqlConnection
        Dim tablename As String = "PDT"
        Dim sqlcmd As String = "select * From 文本_操作费账单 where DanHao like '%" & Replace(DanHao, "'", "''") & "%'"
        Return GetDataTable(sqlcmd, tablename, sqlConnection)
    End Function
    ''' <summary>
    ''' All three list queries funnel through here; the adapter opens the connection itself if it is
    ''' closed and leaves it in the state it found it.
    ''' </summary>
    Public Shared Function GetDataTable(ByVal sqlcmd As String, ByVal tablename As String, ByVal sqlConnection As SqlConnection) As DataTable

        Dim Da As New SqlDataAdapter '数据适配器
        Dim Ds As New DataSet '内存，用于存储

        Dim Dt As New DataTable
        '子函数运行完返回之前，需要将结果放入到Dt中
        '创建数据库命令对象
        Dim sqlstr As String = sqlcmd
        ' The command is bound to the shared connection passed in; this method creates no
        ' connection of its own.
        Dim Comm As New SqlCommand(sqlstr, sqlConnection)

        Try
            Da.SelectCommand = Comm
            ' The filled table is named after tablename so it can be fetched back by that name on
            ' the next line.
            Da.Fill(Ds, tablename)
            Dt = Ds.Tables(tablename)


            Return Dt
        Catch ex As Exception

            ' Errors are shown in a message box and not rethrown, so callers get an empty table
            ' and cannot tell a failure from a query with no matches.
            MsgBox(ex.ToString)
            Return Dt
        End Try


    End Function

    '实现对数据库表_账单的操作
    Public Shared Function Isnothing(ByVal DanHao As String) As Boolean  '查找DanHao对应的记录是否存在表_账单中
        ' Unlike the adapter path, ExecuteReader does not open the connection, so
        ' ShuJuKu.sqlConnection must already be open when this runs.
        Dim sqlConnection As SqlConnection = ShuJuKu.sqlConnection
        Dim sqlcmd As String = "select * from 文本_操作费账单 where DanHao = @DanHao"
        Dim Comm As New SqlCommand(sqlcmd, sqlConnection)
        ' A Nothing argument becomes an empty string, which matches only rows with an empty DanHao.
        Comm.Parameters.AddWithValue("@DanHao", If(DanHao, ""))
        Dim result As SqlDataReader  '查找结果
        result = Comm.ExecuteReader()

        ' Only the first row is needed to answer the question; the reader is closed on both paths
        ' so the shared connection can run its next command.
        If result.Read() = True Then
            result.Close()
            Return True
        Else
            result.Close()
            Return False
        End If

    End Function
    Public Shared Function GetOneData(ByVal DanHao As String) As CaoZuoFeiZhangDan  '账单类数据  通过单号进行数据查找
        '需将对应记录，放到类中，不要在函数中进行太多的逻辑操作
        Dim onedata As New CaoZuoFeiZhangDan
        ' When several rows carry the number, only the first one the server returns is used.
        Dim sqlConnection As SqlConnection = ShuJuKu.sqlConnection
        Dim sqlcmd As String = "select * from 文本_操作费账单 where DanHao = @DanHao"
        Dim Comm As New SqlCommand(sqlcmd, sqlConnection)
        Comm.Parameters.AddWithValue("@DanHao", If(DanHao, ""))
        Dim result As SqlDataReader  '查找结果
        result = Comm.ExecuteReader()


        If result.Read() = True Then
            ' Values are read by ordinal position, 0 for 序号 through 9 for the outlet name, and
            ' converted implicitly to each field's type.
            onedata.XuHao = result.GetValue(0)
            onedata.DaoRuRiQi = result.GetValue(1)
            onedata.ZhangDanShengChengRiQi = result.GetValue(2)
            onedata.QianShouSaoMiaoRiQi = result.GetValue(3)
            onedata.DanHao = result.GetValue(4)
            onedata.JinE = result.GetValue(5)
            onedata.YeWuYuanGongHao = result.GetValue(6)
            onedata.YeWuYuanXingMing = result.GetValue(7)
            onedata.QianShouWangDianDaiMa = result.GetValue(8)
            onedata.QianShouWangDianMingCheng = result.GetValue(9)

            result.Close()
            Return onedata
        Else
            result.Close()
            ' When nothing matches, the caller gets the constructor defaults: XuHao 0, today's
            ' dates and empty strings.
            Return onedata
        End If
    End Function
    Public Shared Function Addonedata(ByVal myshougong As CaoZuoFeiZhangDan) As Boolean  '添加单个账单记录
        ' No column list is given, so the nine values fill the table's columns in order after the
        ' first (序号), which the server supplies.
        Dim sqlcmd As String = "INSERT INTO 文本_操作费账单 VALUES (@DaoRuRiQi,@ZhangDanShengChengRiQi,@QianShouSaoMiaoRiQi,@DanHao,@JinE,@YeWuYuanGongHao,@YeWuYuanXingMing,@QianShouWangDianDaiMa,@QianShouWangDianMingCheng)"
        Dim myparameter() As SqlParameter = {
                New SqlParameter("@DaoRuRiQi", SqlDbType.DateTime),
           New SqlParameter("@ZhangDanShengChengRiQi", SqlDbType.DateTime),
           New SqlParameter("@QianShouSaoMiaoRiQi", SqlDbType.DateTime),
           New SqlParameter("@DanHao", SqlDbType.VarChar),
           New SqlParameter("@JinE", SqlDbType.Decimal),
           New SqlParameter("@YeWuYuanGongHao", SqlDbType.VarChar),
           New SqlParameter("@YeWuYuanXingMing", SqlDbType.VarChar),
           New SqlParameter("@QianShouWangDianDaiMa", SqlDbType.VarChar),
           New SqlParameter("@QianShouWangDianMingCheng", SqlDbType.VarChar)
           }

        Dim sqlConnection As SqlConnection = ShuJuKu.sqlConnection
        Dim Comm As New SqlCommand(sqlcmd, sqlConnection)
        ' Parameters are attached first and given values afterwards; this works because the array
        ' elements are the same objects the command now holds.
        Comm.Parameters.AddRange(myparameter)
        myparameter(0).Value = myshougong.DaoRuRiQi
        myparameter(1).Value = myshougong.ZhangDanShengChengRiQi
        myparameter(2).Value = myshougong.QianShouSaoMiaoRiQi
        myparameter(3).Value = myshougong.DanHao
        myparameter(4).Value = myshougong.JinE
        myparameter(5).Value = myshougong.YeWuYuanGongHao
        myparameter(6).Value = myshougong.YeWuYuanXingMing
        myparameter(7).Value = myshougong.QianShouWangDianDaiMa
        myparameter(8).Value = myshougong.QianShouWangDianMingCheng
        ' True when at least one row was inserted; database errors are not caught here and reach
        ' the caller.
        Return Comm.ExecuteNonQuery() > 0
    End Function
    Public Shared Function Editonedata(ByVal myshougong As CaoZuoFeiZhangDan) As Boolean  '更新单个账单记录
        ' Every row with the given DanHao is overwritten with the same values, DanHao included; 序号
        ' is left as it is.
        Dim sqlcmd As String = "update 文本_操作费账单 set DaoRuRiQi=@DaoRuRiQi,ZhangDanShengChengRiQi=@ZhangDanShengChengRiQi,QianShouSaoMiaoRiQi=@QianShouSaoMiaoRiQi,DanHao=@DanHao,JinE=@JinE,YeWuYuanGongHao=@YeWuYuanGongHao,YeWuYuanXingMing=@YeWuYuanXingMing,QianShouWangDianDaiMa=@QianShouWangDianDaiMa,QianShouWangDianMingCheng=@QianShouWangDianMingCheng where DanHao = @DanHao"
        Dim myparameter() As SqlParameter = {
                New SqlParameter("@DaoRuRiQi", SqlDbType.DateTime),
           New SqlParameter("@ZhangDanShengChengRiQi", SqlDbType.DateTime),
           New SqlParameter("@QianShouSaoMiaoRiQi", SqlDbType.DateTime),
           New SqlParameter("@DanHao", SqlDbType.VarChar),
           New SqlParameter("@JinE", SqlDbType.Decimal),
           New SqlParameter("@YeWuYuanGongHao", SqlDbType.VarChar),
           New SqlParameter("@YeWuYuanXingMing", SqlDbType.VarChar),
           New SqlParameter("@QianShouWangDianDaiMa", SqlDbType.VarChar),
           New SqlParameter("@QianShouWangDianMingCheng", SqlDbType.VarChar)
           }
        Dim sqlConnection As SqlConnection = ShuJuKu.sqlConnection
        Dim Comm As New SqlCommand(sqlcmd, sqlConnection)
        Comm.Parameters.AddRange(myparameter)
        myparameter(0).Value = myshougong.DaoRuRiQi
        myparameter(1).Value = myshougong.ZhangDanShengChengRiQi
        myparameter(2).Value = myshougong.QianShouSaoMiaoRiQi
        myparameter(3).Value = myshougong.DanHao
        myparameter(4).Value = myshougong.JinE
        myparameter(5).Value = myshougong.YeWuYuanGongHao
        myparameter(6).Value = myshougong.YeWuYuanXingMing
        myparameter(7).Value = myshougong.QianShouWangDianDaiMa
        myparameter(8).Value = myshougong.QianShouWangDianMingCheng
        ' True when one or more rows were updated, so a True result can mean several rows changed.
        Return Comm.ExecuteNonQuery() > 0
    End Function

    ''' <summary>
    ''' Deletes every row with this DanHao; an empty or Nothing argument matches only rows with an
    ''' empty DanHao.
    ''' </summary>
    Public Shared Function DeleteOneData(ByVal DanHao As String) As Boolean '删除
        Dim sqlcmd As String = "delete from 文本_操作费账单 where DanHao = @DanHao"
        Dim sqlConnection As SqlConnection = ShuJuKu.sqlConnection
        Dim Comm As New SqlCommand(sqlcmd, sqlConnection)
        Comm.Parameters.AddWithValue("@DanHao", If(DanHao, ""))
        ' The connection must already be open, and any database error is passed on to the caller.
        Return Comm.ExecuteNonQuery() > 0
    End Function


End Class
