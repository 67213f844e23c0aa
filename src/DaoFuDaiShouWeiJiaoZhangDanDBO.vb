Imports System.Data.SqlClient


''' <summary>
''' Every method here is Shared. Each gets its connection from My_daoru_jichudaorumoban, or from
''' My_daoru_TrimVerSion in the _DaoRuTrim variants. Each _DaoRuTrim method repeats its partner's
''' query against dbo.DaoFucash, using daofudate and store in place of dTime and 门店, and returns the
''' same aliased columns.
''' </summary>
Public Class DaoFuDaiShouWeiJiaoZhangDanDBO


    ''' <summary>
    ''' Copies each salesperson (yewuyuan) of the range into mystr, once each.
    ''' </summary>
    Public Shared Function GetOneVal(ByRef mystr() As String, ByVal shijian1 As DateTimePicker, ByVal shijian2 As DateTimePicker) As Boolean
        '目的是通过第一个参数传入的字符串数组字段名，获取对应值后返回
        Dim sqlcmd As String
        ' The shared connection is neither opened nor closed here, so it must already be open when
        ' ExecuteReader runs.
        Dim sqlConnection As SqlConnection = ShuJuKu.sqlConnection ' 获得数据库连接
        Dim mycmd As SqlCommand
        Dim mydataReader As SqlDataReader
        Dim i As Long

        ' Each picker contributes only its calendar day, formatted yyyy-MM-dd and quoted as a
        ' literal, and both bounds are inclusive through >= and <=.
        sqlcmd = "select distinct yewuyuan as 业务员   from  fba_cash    where jiaoDanMark = '否'  and  dTime >= " & "'" & Format(shijian1.Value, "yyyy-MM-dd") & "'" & " and dTime <= " & "'" & Format(shijian2.Value, "yyyy-MM-dd") & "'" & "    and jiaoDanMark = '否'       "

        mycmd = New SqlCommand(sqlcmd, sqlConnection)
        mydataReader = mycmd.ExecuteReader()

        ' Starting at -1 lets the increment at the top of the loop place the first row at index 0.
        ' For example, three rows fill indices 0, 1 and 2 and leave an array of length 3.
        i = -1   ''i 变量是为了逻辑比较容易 如果 i = 0 那么也会判定为false 然后下面数组会有问题
        If (mydataReader.HasRows) Then
            While (mydataReader.Read())
                i = i + 1
                ' ReDim Preserve sets the upper bound to i, so whatever array the caller passed
                ' ends up sized to exactly the number of rows read.
                ReDim Preserve mystr(i)
                mystr(i) = mydataReader.GetValue(0)
            End While

            ' An open SqlDataReader keeps the connection busy, and another command on this shared
            ' connection fails while it stays open unless multiple active result sets are enabled.
            ' That is why both branches close it before returning.
            mydataReader.Close()
            Return True
        Else
            mydataReader.Close() '必须关闭，否则会发生奇怪的错误
            ' When no rows match, mystr is left exactly as the caller passed it.
            Return False
        End If
    End Function

    ''' <summary>
    ''' Same flow as GetOneVal, over dbo.DaoFucash.
    ''' </summary>
    Public Shared Function GetOneVal_DaoRuTrim(ByRef mystr() As String, ByVal shijian1 As DateTimePicker, ByVal shijian2 As DateTimePicker) As Boolean
        '目的是通过第一个参数传入的字符串数组字段名，获取对应值后返回
        Dim sqlcmd As String
        Dim sqlConnection As SqlConnection = ShuJuKu.sqlConnection ' 获得数据库连接
        Dim mycmd As SqlCommand
        Dim mydataReader As SqlDataReader
        Dim i As Long

        sqlcmd = "select distinct yewuyuan as 业务员   from  dbo.DaoFucash   where jiaoDanMark = '否'  and  daofudate >= " & "'" & Format(shijian1.Value, "yyyy-MM-dd") & "'" & " and daofudate <= " & "'" & Format(shijian2.Value, "yyyy-MM-dd") & "'" & "    and jiaoDanMark = '否'       "

        mycmd = New SqlCommand(sqlcmd, sqlConnection)
        mydataReader = mycmd.ExecuteReader()

        i = -1   ''i 变量是为了逻辑比较容易 如果 i = 0 那么也会判定为false 然后下面数组会有问题
        If (mydataReader.HasRows) Then
            While (mydataReader.Read())
                i = i + 1
                ReDim Preserve mystr(i)
                mystr(i) = mydataReader.GetValue(0)
            End While

            mydataReader.Close()
            Return True
        Else
            mydataReader.Close() '必须关闭，否则会发生奇怪的错误
            Return False
        End If
    End Function

    ''' <summary>
    ''' Reports one salesperson's figures through the ByRef outputs: the number of jiaoDanMark '否'
    ''' records in the range, plus the sums of money and daishou.
    ''' </summary>
    Public Shared Function GetDataTongJi(ByVal xingming As String, ByRef piaoshu As Long, ByRef daofujine As Double, ByRef daishoujine As Double, ByVal shijian1 As DateTimePicker, ByVal shijian2 As DateTimePicker) As Boolean
        Dim sqlcmd As String
        Dim sqlConnection As SqlConnection = ShuJuKu.sqlConnection ' 获得数据库连接
        Dim mycmd As SqlCommand
        Dim mydataReader As SqlDataReader

        ' Replace doubles each single quote, so a name containing an apostrophe stays inside the
        ' string literal. An aggregate without GROUP BY always yields exactly one row, so whenever
        ' the query runs the HasRows branch is taken and True is returned.
        sqlcmd = "select count(*) as 票数,isnull(sum(money),0) as 到付金额, isnull(sum(daishou),0) as 代收金额 from  fba_cash    where jiaoDanMark = '否'  and yewuyuan ='" & Replace(xingming, "'", "''") & "' and dTime >= " & "'" & Format(shijian1.Value, "yyyy-MM-dd") & "'" & " and dTime <= " & "'" & Format(shijian2.Value, "yyyy-MM-dd") & "'" & "    and jiaoDanMark = '否'       "

        mycmd = New SqlCommand(sqlcmd, sqlConnection)
        mydataReader = mycmd.ExecuteReader()


        If (mydataReader.HasRows) Then
            If (mydataReader.Read()) Then
                ' When nothing matches, COUNT gives 0 and isnull turns both NULL SUMs into 0, so
                ' all three outputs are zero. The catch still sets all three outputs to zero on
                ' any other read error. Example: three matches with money 10, 20, 30 and daishou 5, 0,
                ' 0 give piaoshu 3, daofujine 60 and daishoujine 5.
                Try
                    piaoshu = mydataReader.GetValue(0)
                    daofujine = mydataReader.GetValue(1)
                    daishoujine = mydataReader.GetValue(2)
                Catch ex As Exception
                    piaoshu = 0
                    daofujine = 0.0
                    daishoujine = 0.0
                End Try
            End If

            mydataReader.Close()
            Return True
        Else
            mydataReader.Close() '必须关闭，否则会发生奇怪的错误
            Return False
        End If
    End Function

    ''' <summary>
    ''' Same aggregation and zero fallback as GetDataTongJi, over dbo.DaoFucash filtered by
    ''' daofudate.
    ''' </summary>
    Public Shared Function GetDataTongJi_DaoRuTrim(ByVal xingming As String, ByRef piaoshu As Long, ByRef daofujine As Double, ByRef daishoujine As Double, ByVal shijian1 As DateTimePicker, ByVal shijian2 As DateTimePicker) As Boolean
        Dim sqlcmd As String
        Dim sqlConnection As SqlConnection = ShuJuKu.sqlConnection ' 获得数据库连接
        Dim mycmd As SqlCommand
        Dim mydataReader As SqlDataReader

        sqlcmd = "select count(*) as 票数,isnull(sum(money),0) as 到付金额, isnull(sum(daishou),0) as 代收金额 from  dbo.DaoFucash    where jiaoDanMark = '否'  and yewuyuan ='" & Replace(xingming, "'", "''") & "' and daofudate >= " & "'" & Format(shijian1.Value, "yyyy-MM-dd") & "'" & " and daofudate <= " & "'" & Format(shijian2.Value, "yyyy-MM-dd") & "'" & "    and jiaoDanMark = '否'       "

        mycmd = New SqlCommand(sqlcmd, sqlConnection)
        mydataReader = mycmd.ExecuteReader()


        If (mydataReader.HasRows) Then
            If (mydataReader.Read()) Then
                Try
                    piaoshu = mydataReader.GetValue(0)
                    daofujine = mydataReader.GetValue(1)
                    daishoujine = mydataReader.GetValue(2)
                Catch ex As Exception
                    piaoshu = 0
                    daofujine = 0.0
                    daishoujine = 0.0
                End Try
            End If

            mydataReader.Close()
            Return True
        Else
            mydataReader.Close() '必须关闭，否则会发生奇怪的错误
            Return False
        End If
    End Function

    ''' <summary>
    ''' Returns every jiaoDanMark '否' record in the range as a DataTable, sorted by salesperson.
    ''' </summary>
    Public Shared Function GetAllTableData(ByVal shijian1 As DateTimePicker, ByVal shijian2 As DateTimePicker) As DataTable

        Dim sqlConnection As SqlConnection = ShuJuKu.sqlConnection ' 获得数据库连接


        Dim tablename As String
        Dim sqlcmd As String

        sqlcmd = "select  dTime as 日期,  left(daofuDetail,20) as 交单号,门店,  yewuyuan as 业务员,  money as 金额, km as 科目   from  fba_cash    where jiaoDanMark = '否'  and  dTime >= " & "'" & Format(shijian1.Value, "yyyy-MM-dd") & "'" & " and dTime <= " & "'" & Format(shijian2.Value, "yyyy-MM-dd") & "'" & "    and jiaoDanMark = '否'       "
        ' The base query ends in spaces, which keep ORDER BY apart from the last condition.
        ' Trimming them would join the words and break the SQL.
        sqlcmd = sqlcmd & "order by 业务员"
        ' This name only labels the DataTable inside the DataSet. It does not choose the source
        ' table.
        tablename = "fba_Check"
        Return GetDataTable(sqlcmd, tablename, sqlConnection)
    End Function

    Public Shared Function GetAllTableData_DaoRuTrim(ByVal shijian1 As DateTimePicker, ByVal shijian2 As DateTimePicker) As DataTable

        Dim sqlConnection As SqlConnection = ShuJuKu.sqlConnection ' 获得数据库连接


        Dim tablename As String
        Dim sqlcmd As String

        sqlcmd = "select daofudate as 日期,  daofuDetail as 交单号,store as 门店, yewuyuan as 业务员,  money as 金额, km as 科目   from  dbo.DaoFucash   where jiaoDanMark = '否'  and  daofudate >= " & "'" & Format(shijian1.Value, "yyyy-MM-dd") & "'" & " and daofudate <= " & "'" & Format(shijian2.Value, "yyyy-MM-dd") & "'" & "    and jiaoDanMark = '否'       "
        sqlcmd = sqlcmd & "order by 业务员"
        tablename = "fba_Check"
        Return GetDataTable(sqlcmd, tablename, sqlConnection)
    End Function

    ''' <summary>
    ''' Overload that limits the list to one salesperson. The name is quote-doubled the same way as
    ''' in GetDataTongJi.
    ''' </summary>
    Public Shared Function GetAllTableData(ByVal yewuyuanxingming As String, ByVal shijian1 As DateTimePicker, ByVal shijian2 As DateTimePicker) As DataTable

        Dim sqlConnection As SqlConnection = ShuJuKu.sqlConnection ' 获得数据库连接


        Dim tablename As String
        Dim sqlcmd As String

        sqlcmd = "select  dTime as 日期,  left(daofuDetail,20) as 交单号,门店,  yewuyuan as 业务员,  money as 金额, km as 科目   from  fba_cash    where jiaoDanMark = '否'  and yewuyuan = " & "'" & Replace(yewuyuanxingming, "'", "''") & "'" & " and  dTime >= " & "'" & Format(shijian1.Value, "yyyy-MM-dd") & "'" & " and dTime <= " & "'" & Format(shijian2.Value, "yyyy-MM-dd") & "'" & "    and jiaoDanMark = '否'       "
        sqlcmd = sqlcmd & "order by 业务员"
        tablename = "fba_Check"
        Return GetDataTable(sqlcmd, tablename, sqlConnection)
    End Function

    Public Shared Function GetAllTableData_DaoRuTrim(ByVal yewuyuanxingming As String, ByVal shijian1 As DateTimePicker, ByVal shijian2 As DateTimePicker) As DataTable

        Dim sqlConnection As SqlConnection = ShuJuKu.sqlConnection ' 获得数据库连接


        Dim tablename As String
        Dim sqlcmd As String

        sqlcmd = "select daofudate as 日期,  daofuDetail as 交单号,store as 门店, yewuyuan as 业务员,  money as 金额, km as 科目    from  dbo.DaoFucash    where jiaoDanMark = '否'  and yewuyuan = " & "'" & Replace(yewuyuanxingming, "'", "''") & "'" & " and  daofudate >= " & "'" & Format(shijian1.Value, "yyyy-MM-dd") & "'" & " and daofudate <= " & "'" & Format(shijian2.Value, "yyyy-MM-dd") & "'" & "    and jiaoDanMark = '否'       "
        sqlcmd = sqlcmd & "order by 业务员"
        tablename = "fba_Check"
        Return GetDataTable(sqlcmd, tablename, sqlConnection)
    End Function

    ''' <summary>
    ''' Fill opens the connection itself if it is closed and restores its state afterwards, so this
    ''' helper runs whether or not the shared connection is open.
    ''' </summary>
    Public Shared Function GetDataTable(ByVal sqlcmd As String, ByVal tablename As String, _
                      ByVal sqlConnection As SqlConnection) As DataTable
        Dim sqldataAdapter As New SqlDataAdapter
        Dim dataSet As New DataSet
        Dim dataTable As New DataTable

        Dim mycmd As SqlCommand
        mycmd = New SqlCommand(sqlcmd, sqlConnection)
        Try
            sqldataAdapter.SelectCommand = mycmd
            sqldataAdapter.Fill(dataSet, tablename)
            dataTable = dataSet.Tables(tablename)
            GetDataTable = dataTable
        Catch ex As Exception
            MsgBox(ex.ToString)
            GetDataTable = dataTable
        End Try

    End Function
End Class
