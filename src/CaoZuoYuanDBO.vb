' Provides shared data access for the caozuoyuan table through ShuJuKu.sqlConnection: lookups that
' fill a CaoZuoYuan from one row, existence checks, guanliyuan checks, and insert, update and
' delete of rows. Each method builds its SQL from the constants below, runs one SqlCommand on the
' shared connection and closes its reader before returning, because a SqlConnection can serve only
' one open reader at a time unless multiple active result sets are enabled. Text values put
' straight into SQL have each single quote doubled so they stay inside their literal. The
' connection must already be open when any method runs.
Imports System.Data.SqlClient
Public Class CaoZuoYuanDBO
    'caozuoyuan 表的SQL片段：列顺序 gonghao,xingming,mima,leixing,guanliyuan,quanxian；后接转义后的值与 '
    Private Const sp_getone As String = "select gonghao,xingming,mima,leixing,guanliyuan,quanxian from caozuoyuan where gonghao='"
    Private Const sp_getone1 As String = "select gonghao,xingming,mima,leixing,guanliyuan,quanxian from caozuoyuan where xingming='"
    Private Const sp_isnothing As String = "select * from caozuoyuan where gonghao='"
    ''' <summary>
    ''' sp_isnothing1 turns the query into "gonghao=… or xingming=…" so a match on either column
    ''' counts, while sp_isnothing2 requires both columns to match.
    ''' </summary>
    Private Const sp_isnothing1 As String = "' or xingming='"
    Private Const sp_isnothing2 As String = "' and xingming='"
    Private Const sp_guanliyuan As String = "select * from caozuoyuan where guanliyuan=1"
    ''' <summary>
    ''' The count subquery makes this match only when exactly one row has guanliyuan=1 and that row
    ''' has the given gonghao; with two such rows the count is 2 and no row is returned.
    ''' </summary>
    Private Const sp_guanliyuan1 As String = "select * from caozuoyuan where guanliyuan=1 and (select count(*) from caozuoyuan where guanliyuan=1)=1 and gonghao='"
    Private Const sp_adddata As String = "insert into caozuoyuan (gonghao,xingming,mima,leixing,guanliyuan,quanxian) values (@gonghao,@xingming,@mima,@leixing,@guanliyuan,@quanxian)"
    Private Const sp_edit_one1 As String = "update caozuoyuan set mima=@mima where gonghao='"
    Private Const sp_edit_quanxian1 As String = "update caozuoyuan set quanxian=@quanxian where gonghao='"
    Private Const sp_deletedata As String = "delete from caozuoyuan where gonghao='"
    ''' <summary>
    ''' sp_edit_one0 closes the gonghao literal and adds a xingming condition, so updates and
    ''' deletes touch a row only when both columns match.
    ''' </summary>
    Private Const sp_edit_one0 As String = "' and xingming='"
    '操作员姓名列表获取
    Public Shared Function GetOneVal(ByRef mystr() As String) As Boolean
        Dim conn As SqlConnection
        conn = ShuJuKu.sqlConnection
        Dim sql As String
        sql = "select distinct xingming from caozuoyuan"

        Dim cmd As SqlCommand
        cmd = New SqlCommand(sql, conn)

        '读数
        Dim reader As SqlDataReader
        reader = cmd.ExecuteReader
        ' Starting at -1 puts the first row at index 0, so after n rows mystr spans 0 to n-1.
        Dim i As Long = -1
        If (reader.HasRows) Then
            While reader.Read()
                i = i + 1
                ' ReDim Preserve grows the array by one element per row and keeps the names
                ' already read.
                ReDim Preserve mystr(0 To i)
                mystr(i) = reader.GetValue(0)
            End While
            reader.Close()
            Return True
        Else
            reader.Close()
            Return False
        End If
    End Function
    '根据操作员工号获取操作员信息
    Public Shared Function GetoneYuanGongDataGH(ByVal gonghao As String) As CaoZuoYuan
        ' With On Error Resume Next a failing step is skipped instead of thrown, so a default or
        ' partly filled object can be returned rather than an exception.
        On Error Resume Next
        '一个属性
        Dim myc As New CaoZuoYuan
        '数据库操作-------------------------
        Dim conn As SqlConnection
        conn = ShuJuKu.sqlConnection
        Dim cmd As SqlCommand
        Dim sql As String

        ' Doubling quotes keeps the value inside the literal, for example a'b becomes 'a''b'.
        sql = sp_getone & Replace(gonghao, "'", "''") & "'"
        cmd = New SqlCommand(sql, conn)

        '读数
        Dim reader As SqlDataReader
        reader = cmd.ExecuteReader()
        '读到了
        If (reader.Read()) Then
            myc.gonghao = reader.GetValue(0)
            myc.xingming = reader.GetValue(1)
            myc.mima = reader.GetValue(2)
            myc.leixing = reader.GetValue(3)
            ' The bit column is converted to Boolean on assignment.
            myc.guanliyuan = reader.GetValue(4)
            myc.quanxian = reader.GetValue(5)
            reader.Close()
            Return myc
        Else
            reader.Close()
            Return myc
        End If
    End Function
    ''' <summary>
    ''' Same lookup keyed by xingming; when several rows share a xingming, the first row the reader
    ''' returns is used.
    ''' </summary>
    Public Shared Function GetoneYuanGongData(ByVal xingming As String) As CaoZuoYuan
        On Error Resume Next
        '一个属性
        Dim myc As New CaoZuoYuan
        '数据库操作-------------------------
        Dim conn As SqlConnection
        conn = ShuJuKu.sqlConnection
        Dim cmd As SqlCommand
        Dim sql As String

        sql = sp_getone1 & Replace(xingming, "'", "''") & "'"
        cmd = New SqlCommand(sql, conn)

        '读数
        Dim reader As SqlDataReader
        reader = cmd.ExecuteReader()
        '读到了
        If (reader.Read()) Then
            myc.gonghao = reader.GetValue(0)
            myc.xingming = reader.GetValue(1)
            myc.mima = reader.GetValue(2)
            myc.leixing = reader.GetValue(3)
            myc.guanliyuan = reader.GetValue(4)
            myc.quanxian = reader.GetValue(5)
            reader.Close()
            Return myc
        Else
            reader.Close()
            Return myc
        End If
    End Function


    '是否存在
    Public Shared Function Isnothing(ByVal gonghao As String, ByVal xingming As String) As Boolean
        Dim conn As SqlConnection
        conn = ShuJuKu.sqlConnection
        Dim sql As String
        sql = sp_isnothing & Replace(gonghao, "'", "''") & sp_isnothing1 & Replace(xingming, "'", "''") & "'"
        Dim cmd As SqlCommand
        cmd = New SqlCommand(sql, conn)
        '读数
        Dim reader As SqlDataReader
        reader = cmd.ExecuteReader
        If reader.Read Then
            reader.Close()
            Return True
        Else
            reader.Close()
            Return False
        End If
    End Function
    '是否存在
    Public Shared Function Isnothing1(ByVal gonghao As String, ByVal xingming As String) As Boolean
        Dim conn As SqlConnection
        conn = ShuJuKu.sqlConnection
        Dim sql As String
        sql = sp_isnothing & Replace(gonghao, "'", "''") & sp_isnothing2 & Replace(xingming, "'", "''") & "'"
        Dim cmd As SqlCommand
        cmd = New SqlCommand(sql, conn)
        '读数
        Dim reader As SqlDataReader
        reader = cmd.ExecuteReader
        If reader.Read Then
            reader.Close()
            Return True
        Else
            reader.Close()
            Return False
        End If
    End Function
    ''' <summary>
    ''' Returns True when at least one row has guanliyuan=1.
    ''' </summary>
    Public Shared Function IsGuanLiYuan() As Boolean
        Dim conn As SqlConnection
        conn = ShuJuKu.sqlConnection
        Dim sql As String
        sql = sp_guanliyuan
        Dim cmd As SqlCommand
        cmd = New SqlCommand(sql, conn)
        '读数
        Dim reader As SqlDataReader
        reader = cmd.ExecuteReader
        If reader.Read Then
            reader.Close()
            Return True
        Else
            reader.Close()
            Return False
        End If
    End Function
    ''' <summary>
    ''' Returns True only when the given gonghao belongs to the one and only row with guanliyuan=1.
    ''' </summary>
    Public Shared Function IsGuanLiYuan(ByVal gonghao As String) As Boolean
        Dim conn As SqlConnection
        conn = ShuJuKu.sqlConnection
        Dim sql As String
        sql = sp_guanliyuan1 & Replace(gonghao, "'", "''") & "'"
        Dim cmd As SqlCommand
        cmd = New SqlCommand(sql, conn)
        '读数
        Dim reader As SqlDataReader
        reader = cmd.ExecuteReader
        If reader.Read Then
            reader.Close()
            Return True
        Else
            reader.Close()
            Return False
        End If
    End Function

    '添加一个个体
    Public Shared Function Addonedata(ByVal myshougong As CaoZuoYuan) As Boolean
        Dim conn As SqlConnection
        Dim Command As SqlCommand

        Dim sql As String
        sql = sp_adddata


        Dim parameters() As SqlParameter = {
        New SqlParameter("@gonghao", SqlDbType.VarChar),
        New SqlParameter("@xingming", SqlDbType.VarChar),
        New SqlParameter("@mima", SqlDbType.VarChar),
        New SqlParameter("@leixing", SqlDbType.VarChar),
        New SqlParameter("@guanliyuan", SqlDbType.Bit),
        New SqlParameter("@quanxian", SqlDbType.VarChar)
        }

        parameters(0).Value = myshougong.gonghao
        parameters(1).Value = myshougong.xingming
        parameters(2).Value = myshougong.mima
        parameters(3).Value = myshougong.leixing
        ' The Boolean is sent as a Bit, matching the guanliyuan=1 tests above.
        parameters(4).Value = myshougong.guanliyuan
        parameters(5).Value = myshougong.quanxian

        conn = ShuJuKu.sqlConnection

        Command = New SqlCommand(sql, conn)
        Command.Parameters.AddRange(parameters)

        Dim result As Integer = Command.ExecuteNonQuery

        Return result > 0
    End Function
    '编辑
    Public Shared Function Editonedata(ByVal myshougong As CaoZuoYuan) As Boolean
        Dim conn As SqlConnection
        Dim Command As SqlCommand
        Dim sql As String
        sql = sp_edit_one1 & Replace(myshougong.gonghao, "'", "''") & sp_edit_one0 & Replace(myshougong.xingming, "'", "''") & "'"
        Dim parameters() As SqlParameter = {
        New SqlParameter("@gonghao", SqlDbType.VarChar),
        New SqlParameter("@xingming", SqlDbType.VarChar),
        New SqlParameter("@mima", SqlDbType.VarChar)
        }
        parameters(0).Value = myshougong.gonghao
        parameters(1).Value = myshougong.xingming
        parameters(2).Value = myshougong.mima

        conn = ShuJuKu.sqlConnection

        Command = New SqlCommand(sql, conn)
        Command.Parameters.AddRange(parameters)

        Dim result As Integer = Command.ExecuteNonQuery

        Return result > 0
    End Function
    '改变权限
    Public Shared Function EditQuanXian(ByVal myshougong As CaoZuoYuan) As Boolean
        Dim conn As SqlConnection
        Dim Command As SqlCommand
        Dim sql As String
        sql = sp_edit_quanxian1 & Replace(myshougong.gonghao, "'", "''") & sp_edit_one0 & Replace(myshougong.xingming, "'", "''") & "'"
        Dim parameters() As SqlParameter = {
        New SqlParameter("@quanxian", SqlDbType.VarChar)
        }
        parameters(0).Value = myshougong.quanxian

        conn = ShuJuKu.sqlConnection

        Command = New SqlCommand(sql, conn)
        Command.Parameters.AddRange(parameters)

        Dim result As Integer = Command.ExecuteNonQuery

        Return result > 0
    End Function
    '删除一个个体
    Public Shared Function DeleteOneData(ByVal gonghao As String, ByVal xingming As String) As Boolean
        Dim conn As SqlConnection
        Dim Command As SqlCommand
        Dim sql As String
        sql = sp_deletedata & Replace(gonghao, "'", "''") & sp_edit_one0 & Replace(xingming, "'", "''") & "'"
        conn = ShuJuKu.sqlConnection
        Command = New SqlCommand(sql, conn)
        ' ExecuteNonQuery gives the number of affected rows, so a value of 0 means no row had that
        ' gonghao and xingming pair.
        Dim result As Integer = Command.ExecuteNonQuery
        Return result > 0
    End Function

End Class
