''' <summary>
''' Counts arrival records and totals their weight in MeiRiJinGanFenXi for a date range that
''' includes both ends. GetTableJiShu loads the rows through GetDataTable and counts them in memory.
''' GetTableJiShu1 and GetTableZhongLiang have SQL Server aggregate and read one value with a reader
''' on the shared ShuJuKu connection. That connection must already be open and free of other readers,
''' so each branch closes its reader.
''' </summary>
Public Class MeiRiJinGanFenXiDBO
    '获取数据 总记数
    Public Shared Function GetTableJiShu(shijian1 As Date, shijian2 As Date) As Long
        Dim sqlConnection As SqlClient.SqlConnection
        Dim TableName, SelectCmd As String
        ' Both bounds use >= and <=, so a record stamped exactly at shijian2 is included; the
        ' precision kept is set by ConstStrs.geshi.
        SelectCmd = "select * from dbo.MeiRiJinGanFenXi where

shijian>='" & Format(shijian1, ConstStrs.geshi) & "' and  shijian<='" & Format(shijian2, ConstStrs.geshi) & "'"

        sqlConnection = ShuJuKu.sqlConnection
        TableName = ConstStrs.mrrz_JinGan
        ' If the query fails, GetDataTable hands back an empty table, so this returns 0.
        Return GetDataTable(SelectCmd, TableName, sqlConnection).Rows.Count
    End Function
    Public Shared Function GetTableJiShu1(shijian1 As Date, shijian2 As Date) As Long
        Dim sqlconnection As SqlClient.SqlConnection
        sqlconnection = ShuJuKu.sqlConnection

        Dim sqlcommand As SqlClient.SqlCommand
        Dim sqlDataReader As SqlClient.SqlDataReader
        Dim SelectCmd As String
        SelectCmd = "select count(*) from dbo.MeiRiJinGanFenXi where
 
shijian>='" & Format(shijian1, ConstStrs.geshi) & "' and  shijian<='" & Format(shijian2, ConstStrs.geshi) & "'"

        sqlcommand = New SqlClient.SqlCommand(SelectCmd, sqlconnection)
        sqlDataReader = sqlcommand.ExecuteReader
        If sqlDataReader.Read Then
            ' count(*) is a SQL int, hence GetInt32 before widening to Long.
            GetTableJiShu1 = sqlDataReader.GetInt32(0)
            sqlDataReader.Close()
            Exit Function
        Else
            GetTableJiShu1 = 0
            sqlDataReader.Close()
        End If
    End Function
    '查询语句 今时重量
    Public Shared Function GetTableZhongLiang(shijian1 As Date, shijian2 As Date) As Long
        Dim sqlconnection As SqlClient.SqlConnection
        Dim sqlcommand As SqlClient.SqlCommand
        Dim sqlDataReader As SqlClient.SqlDataReader
        Dim SelectCmd As String
        sqlconnection = ShuJuKu.sqlConnection
        SelectCmd = "select sum(zhongliang) from dbo.MeiRiJinGanFenXi where
 
shijian>='" & Format(shijian1, ConstStrs.geshi) & "' and  shijian<='" & Format(shijian2, ConstStrs.geshi) & "'"

        sqlcommand = New SqlClient.SqlCommand(SelectCmd, sqlconnection)
        sqlDataReader = sqlcommand.ExecuteReader

        If sqlDataReader.Read Then
            Try
                ' An empty range makes sum return NULL, and converting that DBNull to Long throws,
                ' so the catch gives 0; a fractional sum rounds to even, e.g. 12.5 gives 12.
                GetTableZhongLiang = sqlDataReader.GetValue(0)
                sqlDataReader.Close()
            Catch ex As Exception
                sqlDataReader.Close()
                GetTableZhongLiang = 0
            End Try
        Else
            GetTableZhongLiang = 0
            sqlDataReader.Close()
        End If
    End Function
    Public Shared Function GetDataTable(sqlcmd As String, tablename As String, sqlConnection As SqlClient.SqlConnection) As DataTable
        Dim sqlcommand As SqlClient.SqlCommand

        Dim sqlDataAdapter As New SqlClient.SqlDataAdapter
        Dim sqlDataSet As New DataSet
        Dim dt As New DataTable

        Dim selectCmd As String = sqlcmd
        sqlcommand = New SqlClient.SqlCommand(selectCmd, sqlConnection)
        Try
            sqlDataAdapter.SelectCommand = sqlcommand
            ' Fill opens a closed connection itself and stores the rows under tablename, which the
            ' next line looks up.
            sqlDataAdapter.Fill(sqlDataSet, tablename)
            dt = sqlDataSet.Tables(tablename)
            Return dt
        Catch ex As Exception
            ' The error is only displayed, and the caller gets the empty DataTable made above.
            MsgBox(ex.ToString)
            Return dt
        End Try
    End Function
End Class
