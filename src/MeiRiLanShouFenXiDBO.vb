''' <summary>
''' Counts pickup records and totals their weight in MeiRiLanShouFenXi between two inclusive times.
''' One counter fills a DataTable via GetDataTable and takes its row count, while the other counter
''' and the weight total read a single aggregate through a data reader. The reader methods do not
''' open ShuJuKu.sqlConnection, so it must be open before they run, and each closes its reader so the
''' connection can take the next command.
''' </summary>
Public Class MeiriLanShouFenXiDBO
    '获取数据 总记数
    Public Shared Function GetTableJiShu(shijian1 As Date, shijian2 As Date) As Long
        Dim sqlConnection As SqlClient.SqlConnection
        Dim TableName, SelectCmd As String
        SelectCmd = "select * from dbo.MeiRiLanShouFenXi where

shijian>='" & Format(shijian1, ConstStrs.geshi) & "' and  shijian<='" & Format(shijian2, ConstStrs.geshi) & "'"

        sqlConnection = ShuJuKu.sqlConnection
        ' This name only labels the DataTable inside the DataSet; the rows come from the table
        ' named in SelectCmd.
        TableName = ConstStrs.mrrz_JinGan
        ' An empty table from a failed query makes this count 0.
        Return GetDataTable(SelectCmd, TableName, sqlConnection).Rows.Count
    End Function
    Public Shared Function GetTableJiShu1(shijian1 As Date, shijian2 As Date) As Long
        Dim sqlconnection As SqlClient.SqlConnection
        sqlconnection = ShuJuKu.sqlConnection

        Dim sqlcommand As SqlClient.SqlCommand
        Dim sqlDataReader As SqlClient.SqlDataReader
        Dim SelectCmd As String
        SelectCmd = "select count(*) from dbo.MeiRiLanShouFenXi where
 
shijian>='" & Format(shijian1, ConstStrs.geshi) & "' and  shijian<='" & Format(shijian2, ConstStrs.geshi) & "'"

        sqlcommand = New SqlClient.SqlCommand(SelectCmd, sqlconnection)
        sqlDataReader = sqlcommand.ExecuteReader
        If sqlDataReader.Read Then
            ' The server returns count(*) as int, so GetInt32 reads it and the function widens it
            ' to Long.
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
        SelectCmd = "select sum(zhongliang) from dbo.MeiRiLanShouFenXi where
 
shijian>='" & Format(shijian1, ConstStrs.geshi) & "' and  shijian<='" & Format(shijian2, ConstStrs.geshi) & "'"

        sqlcommand = New SqlClient.SqlCommand(SelectCmd, sqlconnection)
        sqlDataReader = sqlcommand.ExecuteReader

        If sqlDataReader.Read Then
            Try
                ' With no matching rows sum yields NULL, and assigning DBNull to Long throws and
                ' lands in the catch, returning 0; fractions round to even, e.g. 13.5 becomes 14.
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
            ' If the connection is closed, Fill opens and closes it around the query.
            sqlDataAdapter.Fill(sqlDataSet, tablename)
            dt = sqlDataSet.Tables(tablename)
            Return dt
        Catch ex As Exception
            ' The caller still receives a DataTable, the empty one created above.
            MsgBox(ex.ToString)
            Return dt
        End Try
    End Function
End Class
