Imports System.Data.SqlClient
Public Class DaiShouDaoFuDaoJianJiLuDBO
    ''' <summary>
    ''' Returns every record whose DaoRuRiQi falls between the two pickers' dates, with both ends
    ''' included. Each bound is cut to a date-only 'yyyy-MM-dd' string, so any time of day set in
    ''' the picker is dropped before the comparison. The query goes to the GetDataTable method
    ''' below, which fills a table named after the database table.
    ''' </summary>
    Public Shared Function GetAllTableData(ByVal shijian1 As DateTimePicker, ByVal shijian2 As DateTimePicker) As DataTable
        Dim cnstr As SqlConnection = ShuJuKu.sqlConnection
        Dim sqlstr As String = "select * from DaiShouDaoFuDaoJianJiLu Where DaoRuRiQi >='" & Format(shijian1.Value, "yyyy-MM-dd") & "' AND DaoRuRiQi<= '" & _
            Format(shijian2.Value, "yyyy-MM-dd") + "'"
        Dim tablename As String = "DaiShouDaoFuDaoJianJiLu"
        Return GetDataTable(sqlstr, tablename, cnstr)
    End Function
    ''' <summary>
    ''' Returns the same date range as the other GetAllTableData method, but only rows whose
    ''' PaiJianRiQi is NULL, meaning rows not yet dispatched. A row leaves this list as soon as
    ''' Editonedata_PaiJianYuan writes a dispatch date for it.
    ''' </summary>
    Public Shared Function GetAllTableData_DaoRuTrim(ByVal shijian1 As DateTimePicker, ByVal shijian2 As DateTimePicker) As DataTable
        Dim cnstr As SqlConnection = ShuJuKu.sqlConnection
        Dim sqlstr As String = "select * from DaiShouDaoFuDaoJianJiLu Where PaiJianRiQi IS NULL And DaoRuRiQi >='" & Format(shijian1.Value, "yyyy-MM-dd") & "' AND DaoRuRiQi<= '" & _
            Format(shijian2.Value, "yyyy-MM-dd") + "'"
        Dim tablename As String = "DaiShouDaoFuDaoJianJiLu"
        Return GetDataTable(sqlstr, tablename, cnstr)
    End Function
    ''' <summary>
    ''' Matches DanHao with LIKE, so the caller supplies the pattern. Only single quotes are
    ''' escaped, which means the % and _ wildcards pass through unchanged. For example, "1234%"
    ''' returns every waybill starting with 1234, while a value with no wildcard behaves like an
    ''' exact match.
    ''' </summary>
    Public Shared Function GetAllTableData_DanHao(ByVal DanHao As String) As DataTable
        Dim cnstr As SqlConnection = ShuJuKu.sqlConnection
        ' Replace doubles each single quote so the value stays inside the string literal. For
        ' example, 12'3 is sent as '12''3'.
        Dim sqlstr As String = "select * from DaiShouDaoFuDaoJianJiLu Where DanHao Like'" + Replace(DanHao, "'", "''") + "'"
        Dim tablename As String = "DaiShouDaoFuDaoJianJiLu"
        Return GetDataTable(sqlstr, tablename, cnstr)
    End Function
    ''' <summary>
    ''' This overload, taking a string, returns the rows whose DanHao is exactly the given value.
    ''' The overload taking two DateTimePickers filters by date instead.
    ''' </summary>
    Public Shared Function GetAllTableData(ByVal DanHao As String) As DataTable
        Dim cnstr As SqlConnection = ShuJuKu.sqlConnection
        Dim sqlstr As String = "select * from DaiShouDaoFuDaoJianJiLu where DanHao = '" + Replace(DanHao, "'", "''") + "'"
        Dim tablename As String = "DaiShouDaoFuDaoJianJiLu"
        Return GetDataTable(sqlstr, tablename, cnstr)
    End Function
    ''' <summary>
    ''' Every list query in this class runs through this method, and the sqlConnection parameter
    ''' here hides the shared connection of the same name. If any step fails, the exception text is
    ''' shown in a message box and an empty, unnamed DataTable is returned instead of throwing, so
    ''' callers get zero rows rather than an error.
    ''' </summary>
    Public Shared Function GetDataTable(ByVal sqlcmd As String, ByVal tablename As String, ByVal sqlConnection As SqlConnection) As DataTable
        Dim dataadapter As SqlDataAdapter = New SqlDataAdapter()
        Dim dataset As DataSet = New DataSet()
        Dim datatable As DataTable = New DataTable()
        Dim selectcmd_str As String = sqlcmd
        Dim selectcommand As SqlCommand = New SqlCommand(selectcmd_str, sqlConnection)
        Try
            dataadapter.SelectCommand = selectcommand
            ' Fill adds the result to the DataSet under tablename, which is why the next line can
            ' look the table up by that same name.
            dataadapter.Fill(dataset, tablename)
            datatable = dataset.Tables(tablename)
            Return datatable
        Catch ex As System.Exception
            MsgBox(ex.ToString)
            Return datatable
        End Try
    End Function
    ''' <summary>
    ''' Returns True when at least one row with this exact DanHao exists, and False when none does.
    ''' It runs ExecuteReader directly on the shared connection, so that connection must already be
    ''' open when this is called.
    ''' </summary>
    Public Shared Function Isnothing(ByVal DanHao As String) As Boolean
        Dim SqlCon As SqlConnection = ShuJuKu.sqlConnection
        Dim readcmd As String = "SELECT * from DaiShouDaoFuDaoJianJiLu where DanHao = '" + Replace(DanHao, "'", "''") + "'"
        Dim sqlcmd As SqlCommand = New SqlCommand(readcmd, SqlCon)
        Dim myread As SqlDataReader = sqlcmd.ExecuteReader
        ' Only the first row matters here, so the reader is closed on both branches before
        ' returning. Closing it frees the shared connection for the next command.
        If myread.Read Then
            myread.Close()
            Return True
        Else
            myread.Close()
            Return False
        End If
    End Function
    ''' <summary>
    ''' Returns True only when a row with this DanHao exists and its PaiJianRiQi is set. A waybill
    ''' that is missing from the table and one that is present but not yet dispatched both give
    ''' False, so callers that need to tell them apart also call Isnothing.
    ''' </summary>
    Public Shared Function IsPaiJian(ByVal DanHao As String) As Boolean
        Dim SqlCon As SqlConnection = ShuJuKu.sqlConnection
        Dim readcmd As String = "SELECT * from DaiShouDaoFuDaoJianJiLu where DanHao = '" + Replace(DanHao, "'", "''") + "' AND PaiJianRiQi IS NOT NULL"
        Dim sqlcmd As SqlCommand = New SqlCommand(readcmd, SqlCon)
        Dim myread As SqlDataReader = sqlcmd.ExecuteReader
        If myread.Read Then
            myread.Close()
            Return True
        Else
            myread.Close()
            Return False
        End If
    End Function

    ''' <summary>
    ''' 返回单条数据
    ''' </summary>
    Public Shared Function GetOneData(ByVal DanHao As String) As DaiShouDaoFuDaoJianJiLu
        ' A new instance is built before the query runs. When no row matches, this same unfilled
        ' instance is returned rather than Nothing, so the caller always receives an object.
        Dim InStance As New DaiShouDaoFuDaoJianJiLu
        Dim SqlCon As SqlConnection = ShuJuKu.sqlConnection
        Dim selectcmd As String = "SELECT * from DaiShouDaoFuDaoJianJiLu where DanHao = '" + Replace(DanHao, "'", "''") + "'"
        Dim sqlcmd As SqlCommand = New SqlCommand(selectcmd, SqlCon)
        Dim myreader As SqlDataReader = sqlcmd.ExecuteReader
        ' The columns are read by position 0 to 14, so this mapping only holds while the table's
        ' column order stays XuHao, DaoRuRiQi, XiaCheRiQi, PaiJianRiQi, DanHao and so on, as
        ' listed below. Adding or reordering columns in the table shifts every value that follows
        ' the change.
        If myreader.Read Then
            InStance.XuHao = CLng((myreader.GetValue(0)))
            InStance.DaoRuRiQi = CDate(myreader.GetValue(1))
            InStance.XiaCheRiQi = CDate(myreader.GetValue(2))
            InStance.PaiJianRiQi = If(IsDBNull(myreader.GetValue(3)), Nothing, CDate(myreader.GetValue(3)))
            InStance.DanHao = CStr(myreader.GetValue(4))
            InStance.ZhongLiang = CDbl(myreader.GetValue(5))
            InStance.DaoFuJinE = CDbl(myreader.GetValue(6))
            InStance.DaiShouJinE = CDbl(myreader.GetValue(7))
            InStance.XiTongDaoFuJinE = CDbl(myreader.GetValue(8))
            InStance.XiTongDaiShouJinE = CDbl(myreader.GetValue(9))
            InStance.LeiXing = CStr(myreader.GetValue(10))
            InStance.YeWuYuanGongHao = CStr(myreader.GetValue(11))
            InStance.YeWuYuanXingMing = CStr(myreader.GetValue(12))
            InStance.CaoZuoYuanGongHao = CStr(myreader.GetValue(13))
            InStance.CaoZuoYuanXingMing = CStr(myreader.GetValue(14))
            myreader.Close()
            Return InStance
        Else
            myreader.Close()
            Return InStance
        End If
    End Function

    ''' <summary>
    ''' Inserts one record and returns True when the insert affects at least one row. XuHao is not
    ''' in the column list, so this insert never sets it. Like the other write methods, it executes
    ''' on the shared connection, which must already be open.
    ''' </summary>
    Public Shared Function Addonedata(ByVal myshougong As DaiShouDaoFuDaoJianJiLu) As Boolean
        Dim AddCmdstr As String = "INSERT INTO DaiShouDaoFuDaoJianJiLu (DaoRuRiQi, XiaCheRiQi, PaiJianRiQi,DanHao, ZhongLiang,DaoFuJinE,DAISHOUJinE,XiTongDaoFuJinE,XiTongDaiShouJinE,LeiXing,YeWuYuanGongHao,YeWuYuanXingMing,CaoZuoYuanGongHao,CaoZuoYuanXingMing) VALUES " & _
    "(@DaoRuRiQi,@XiaCheRiQi,@PaiJianRiQi,@DanHao,@ZhongLiang,@DaoFuJinE,@DAISHOUJinE,@XiTongDaoFuJinE,@XiTongDaiShouJinE,@LeiXing,@YeWuYuanGongHao,@YeWuYuanXingMing,@CaoZuoYuanGongHao,@CaoZuoYuanXingMing)"
        ' The parameters are filled by array index further down, so index 0 to 13 must stay in the
        ' same order as this list. Inserting or moving an entry here without updating the index
        ' assignments below would put values into the wrong columns.
        Dim myParameters() As SqlParameter = {New SqlParameter("@DaoRuRiQi", SqlDbType.DateTime), _
                                              New SqlParameter("@XiaCheRiQi", SqlDbType.DateTime), _
                                              New SqlParameter("@PaiJianRiQi", SqlDbType.DateTime), _
                                              New SqlParameter("@DanHao", SqlDbType.VarChar), _
                                              New SqlParameter("@ZhongLiang", SqlDbType.Decimal), _
                                              New SqlParameter("@DaoFuJinE", SqlDbType.Decimal), _
                                              New SqlParameter("@DaiShouJinE", SqlDbType.Decimal), _
                                              New SqlParameter("@XiTongDaoFuJinE", SqlDbType.Decimal), _
                                              New SqlParameter("@XiTongDaiShouJinE", SqlDbType.Decimal), _
                                              New SqlParameter("@LeiXing", SqlDbType.VarChar), _
                                              New SqlParameter("@YeWuYuanGongHao", SqlDbType.VarChar), _
                                              New SqlParameter("@YeWuYuanXingMing", SqlDbType.VarChar), _
                                              New SqlParameter("@CaoZuoYuanGongHao", SqlDbType.VarChar), _
                                              New SqlParameter("@CaoZuoYuanXingMing", SqlDbType.VarChar)}
        Dim SqlCon As SqlConnection = ShuJuKu.sqlConnection
        Dim command As SqlCommand = New SqlCommand(AddCmdstr, SqlCon)
        If myParameters IsNot Nothing Then
            command.Parameters.AddRange(myParameters)
        End If
        myParameters(0).Value = myshougong.DaoRuRiQi
        myParameters(1).Value = myshougong.XiaCheRiQi
        myParameters(2).Value = If(myshougong.PaiJianRiQi = Nothing, DBNull.Value, CObj(myshougong.PaiJianRiQi))
        myParameters(3).Value = myshougong.DanHao
        myParameters(4).Value = myshougong.ZhongLiang
        myParameters(5).Value = myshougong.DaoFuJinE
        myParameters(6).Value = myshougong.DaiShouJinE
        myParameters(7).Value = myshougong.XiTongDaoFuJinE
        myParameters(8).Value = myshougong.XiTongDaiShouJinE
        myParameters(9).Value = myshougong.LeiXing
        myParameters(10).Value = myshougong.YeWuYuanGongHao
        myParameters(11).Value = myshougong.YeWuYuanXingMing
        myParameters(12).Value = myshougong.CaoZuoYuanGongHao
        myParameters(13).Value = myshougong.CaoZuoYuanXingMing
        ' ExecuteNonQuery returns the number of rows affected, so a result of 0 becomes False.
        Return command.ExecuteNonQuery > 0
    End Function
    ''' <summary>
    ''' Rewrites the general fields of the rows that have this DanHao. PaiJianRiQi, XiTongDaoFuJinE
    ''' and XiTongDaiShouJinE are not touched; they have their own update methods below.
    ''' </summary>
    Public Shared Function Editonedata(ByVal myshougong As DaiShouDaoFuDaoJianJiLu) As Boolean
        Dim UpdateCmdstr As String = "UPDATE DaiShouDaoFuDaoJianJiLu SET DaoRuRiQi = @DaoRuRiQi" & _
                                    ",XiaCheRiQi = @XiaCheRiQi" & _
                                    ",DanHao= @DanHao" & _
                                    ",ZhongLiang= @ZhongLiang" & _
                                    ",DaoFuJinE = @DaoFuJinE" & _
                                    ",DaiShouJinE= @DaiShouJinE" & _
                                    ",LeiXing = @LeiXing" & _
                                    ",YeWuYuanGongHao= @YeWuYuanGongHao" & _
                                     ",YeWuYuanXingMing= @YeWuYuanXingMing" & _
                                      ",CaoZuoYuanGongHao= @CaoZuoYuanGongHao" & _
                                     ",CaoZuoYuanXingMing= @CaoZuoYuanXingMing" & _
                                     " WHERE DanHao='" & Replace(myshougong.DanHao, "'", "''") & "'"
        Dim myParameters() As SqlParameter = {New SqlParameter("@DaoRuRiQi", SqlDbType.DateTime), _
                                             New SqlParameter("@XiaCheRiQi", SqlDbType.DateTime), _
                                             New SqlParameter("@DanHao", SqlDbType.VarChar), _
                                             New SqlParameter("@ZhongLiang", SqlDbType.Decimal), _
                                             New SqlParameter("@DaoFuJinE", SqlDbType.Decimal), _
                                             New SqlParameter("@DaiShouJinE", SqlDbType.Decimal), _
                                             New SqlParameter("@LeiXing", SqlDbType.VarChar), _
                                             New SqlParameter("@YeWuYuanGongHao", SqlDbType.VarChar), _
                                              New SqlParameter("@YeWuYuanXingMing", SqlDbType.VarChar), _
                                              New SqlParameter("@CaoZuoYuanGongHao", SqlDbType.VarChar), _
                                              New SqlParameter("@CaoZuoYuanXingMing", SqlDbType.VarChar)}
        Dim SqlCon As SqlConnection = ShuJuKu.sqlConnection
        Dim command As SqlCommand = New SqlCommand(UpdateCmdstr, SqlCon)
        If myParameters IsNot Nothing Then
            command.Parameters.AddRange(myParameters)
        End If
        ' Indexes 0 to 10 here must line up with the order of the parameter array above, not with
        ' the order of the SET clause.
        myParameters(0).Value = myshougong.DaoRuRiQi
        myParameters(1).Value = myshougong.XiaCheRiQi
        myParameters(2).Value = myshougong.DanHao
        myParameters(3).Value = myshougong.ZhongLiang
        myParameters(4).Value = myshougong.DaoFuJinE
        myParameters(5).Value = myshougong.DaiShouJinE
        myParameters(6).Value = myshougong.LeiXing
        myParameters(7).Value = myshougong.YeWuYuanGongHao
        myParameters(8).Value = myshougong.YeWuYuanXingMing
        myParameters(9).Value = myshougong.CaoZuoYuanGongHao
        myParameters(10).Value = myshougong.CaoZuoYuanXingMing
        Return command.ExecuteNonQuery > 0
    End Function

    ''' <summary>
    ''' Records dispatch by setting PaiJianRiQi together with the two pairs of YeWuYuan and
    ''' CaoZuoYuan fields. Once PaiJianRiQi is non-null, IsPaiJian returns True for the waybill and
    ''' GetAllTableData_DaoRuTrim stops listing it.
    ''' </summary>
    Public Shared Function Editonedata_PaiJianYuan(ByVal myshougong As DaiShouDaoFuDaoJianJiLu) As Boolean
        Dim UpdateCmdstr As String = "UPDATE DaiShouDaoFuDaoJianJiLu SET PaiJianRiQi = @PaiJianRiQi" & _
                                     ",YeWuYuanGongHao= @YeWuYuanGongHao" & _
                                     ",YeWuYuanXingMing= @YeWuYuanXingMing" & _
                                      ",CaoZuoYuanGongHao= @CaoZuoYuanGongHao" & _
                                     ",CaoZuoYuanXingMing= @CaoZuoYuanXingMing" & _
                                     " WHERE DanHao='" & Replace(myshougong.DanHao, "'", "''") & "'"
        Dim myParameters() As SqlParameter = {New SqlParameter("@PaiJianRiQi", SqlDbType.DateTime), _
                                             New SqlParameter("@YeWuYuanGongHao", SqlDbType.VarChar), _
                                              New SqlParameter("@YeWuYuanXingMing", SqlDbType.VarChar), _
                                              New SqlParameter("@CaoZuoYuanGongHao", SqlDbType.VarChar), _
                                              New SqlParameter("@CaoZuoYuanXingMing", SqlDbType.VarChar)}
        Dim SqlCon As SqlConnection = ShuJuKu.sqlConnection
        Dim command As SqlCommand = New SqlCommand(UpdateCmdstr, SqlCon)
        If myParameters IsNot Nothing Then
            command.Parameters.AddRange(myParameters)
        End If
        myParameters(0).Value = myshougong.PaiJianRiQi
        myParameters(1).Value = myshougong.YeWuYuanGongHao
        myParameters(2).Value = myshougong.YeWuYuanXingMing
        myParameters(3).Value = myshougong.CaoZuoYuanGongHao
        myParameters(4).Value = myshougong.CaoZuoYuanXingMing
        Return command.ExecuteNonQuery > 0
    End Function
    ''' <summary>
    ''' Changes only the YeWuYuan and CaoZuoYuan fields and leaves PaiJianRiQi as it is. This lets
    ''' those fields be reassigned without changing the dispatch state.
    ''' </summary>
    Public Shared Function Editonedata_QianShouPaiJianYuan(ByVal myshougong As DaiShouDaoFuDaoJianJiLu) As Boolean
        Dim UpdateCmdstr As String = "UPDATE DaiShouDaoFuDaoJianJiLu SET" & _
                                     " YeWuYuanGongHao= @YeWuYuanGongHao" & _
                                     ",YeWuYuanXingMing= @YeWuYuanXingMing" & _
                                      ",CaoZuoYuanGongHao= @CaoZuoYuanGongHao" & _
                                     ",CaoZuoYuanXingMing= @CaoZuoYuanXingMing" & _
                                     " WHERE DanHao='" & Replace(myshougong.DanHao, "'", "''") & "'"
        Dim myParameters() As SqlParameter = {New SqlParameter("@YeWuYuanGongHao", SqlDbType.VarChar), _
                                              New SqlParameter("@YeWuYuanXingMing", SqlDbType.VarChar), _
                                              New SqlParameter("@CaoZuoYuanGongHao", SqlDbType.VarChar), _
                                              New SqlParameter("@CaoZuoYuanXingMing", SqlDbType.VarChar)}
        Dim SqlCon As SqlConnection = ShuJuKu.sqlConnection
        Dim command As SqlCommand = New SqlCommand(UpdateCmdstr, SqlCon)
        If myParameters IsNot Nothing Then
            command.Parameters.AddRange(myParameters)
        End If
        myParameters(0).Value = myshougong.YeWuYuanGongHao
        myParameters(1).Value = myshougong.YeWuYuanXingMing
        myParameters(2).Value = myshougong.CaoZuoYuanGongHao
        myParameters(3).Value = myshougong.CaoZuoYuanXingMing
        Return command.ExecuteNonQuery > 0
    End Function
    ''' <summary>
    ''' Overwrites only the DaoFuJinE and DaiShouJinE amounts of the rows matching DanHao. Every
    ''' other column, including the XiTong amounts, stays as it was.
    ''' </summary>
    Public Shared Function Editonedata_JinE(ByVal myshougong As DaiShouDaoFuDaoJianJiLu) As Boolean
        Dim UpdateCmdstr As String = "UPDATE DaiShouDaoFuDaoJianJiLu SET" & _
                                    " DaoFuJinE = @DaoFuJinE" & _
                                    ",DaiShouJinE= @DaiShouJinE" & _
                                     " WHERE DanHao='" & Replace(myshougong.DanHao, "'", "''") & "'"
        Dim myParameters() As SqlParameter = {New SqlParameter("@DaoFuJinE", SqlDbType.Decimal), _
                                             New SqlParameter("@DaiShouJinE", SqlDbType.Decimal)}
        Dim SqlCon As SqlConnection = ShuJuKu.sqlConnection
        Dim command As SqlCommand = New SqlCommand(UpdateCmdstr, SqlCon)
        If myParameters IsNot Nothing Then
            command.Parameters.AddRange(myParameters)
        End If
        myParameters(0).Value = myshougong.DaoFuJinE
        myParameters(1).Value = myshougong.DaiShouJinE
        Return command.ExecuteNonQuery > 0
    End Function
    ''' <summary>
    ''' Sets XiTongDaiShouJinE together with the YeWuYuanGongHao and YeWuYuanXingMing fields. The
    ''' CaoZuoYuan fields and the other amounts are not changed by this update.
    ''' </summary>
    Public Shared Function Editonedata_XITONGDAISHOUJinE(ByVal myshougong As DaiShouDaoFuDaoJianJiLu) As Boolean
        Dim UpdateCmdstr As String = "UPDATE DaiShouDaoFuDaoJianJiLu SET" & _
                                    " XiTongDaiShouJinE = @XiTongDaiShouJinE" & _
                                     ",YeWuYuanGongHao= @YeWuYuanGongHao" & _
                                      ",YeWuYuanXingMing= @YeWuYuanXingMing" & _
                                     " WHERE DanHao='" & Replace(myshougong.DanHao, "'", "''") & "'"
        Dim myParameters() As SqlParameter = {New SqlParameter("@XiTongDaiShouJinE", SqlDbType.Decimal), _
                                              New SqlParameter("@YeWuYuanGongHao", SqlDbType.VarChar), _
                                              New SqlParameter("@YeWuYuanXingMing", SqlDbType.VarChar)}
        Dim SqlCon As SqlConnection = ShuJuKu.sqlConnection
        Dim command As SqlCommand = New SqlCommand(UpdateCmdstr, SqlCon)
        If myParameters IsNot Nothing Then
            command.Parameters.AddRange(myParameters)
        End If
        myParameters(0).Value = myshougong.XiTongDaiShouJinE
        myParameters(1).Value = myshougong.YeWuYuanGongHao
        myParameters(2).Value = myshougong.YeWuYuanXingMing
        Return command.ExecuteNonQuery > 0
    End Function
    ''' <summary>
    ''' This is the counterpart of the method above for XiTongDaoFuJinE. It writes the amount
    ''' together with the YeWuYuan fields and leaves the rest of the row unchanged.
    ''' </summary>
    Public Shared Function Editonedata_XITONGDAOFUJinE(ByVal myshougong As DaiShouDaoFuDaoJianJiLu) As Boolean
        Dim UpdateCmdstr As String = "UPDATE DaiShouDaoFuDaoJianJiLu SET" & _
                                     " XiTongDaoFuJinE = @XiTongDaoFuJinE" & _
                                     ",YeWuYuanGongHao= @YeWuYuanGongHao" & _
                                      ",YeWuYuanXingMing= @YeWuYuanXingMing" & _
                                     " WHERE DanHao='" & Replace(myshougong.DanHao, "'", "''") & "'"
        Dim myParameters() As SqlParameter = {New SqlParameter("@XiTongDaoFuJinE", SqlDbType.Decimal), _
                                          New SqlParameter("@YeWuYuanGongHao", SqlDbType.VarChar), _
                                          New SqlParameter("@YeWuYuanXingMing", SqlDbType.VarChar)}
        Dim SqlCon As SqlConnection = ShuJuKu.sqlConnection
        Dim command As SqlCommand = New SqlCommand(UpdateCmdstr, SqlCon)
        If myParameters IsNot Nothing Then
            command.Parameters.AddRange(myParameters)
        End If
        myParameters(0).Value = myshougong.XiTongDaoFuJinE
        myParameters(1).Value = myshougong.YeWuYuanGongHao
        myParameters(2).Value = myshougong.YeWuYuanXingMing
        Return command.ExecuteNonQuery > 0
    End Function
    ''' <summary>
    ''' Deletes every row with exactly this DanHao and returns True if at least one row was removed.
    ''' When the waybill is absent, nothing is deleted and the method returns False without raising
    ''' an error.
    ''' </summary>
    Public Shared Function DeleteOneData(ByVal DanHao As String) As Boolean
        Dim DeleteOnestr As String = "DELETE FROM DaiShouDaoFuDaoJianJiLu Where DanHao = '" + Replace(DanHao, "'", "''") + "'"
        Dim SqlConn As SqlConnection = ShuJuKu.sqlConnection
        Dim sqlcmd As SqlCommand = New SqlCommand(DeleteOnestr, SqlConn)
        Return sqlcmd.ExecuteNonQuery > 0
    End Function
End Class
