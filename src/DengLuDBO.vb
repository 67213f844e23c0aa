' Checks login data in the A登陆 table over the shared ShuJuKu.sqlConnection, which must already be
' open with no other reader pending. Isnothing only tests whether any row exists. loadzh matches
' an account and password and, on success, records the row's first column, the account and the
' password in 全局, and saves the account through PeiZhi.WriteINI.
Imports System.Data.SqlClient
Imports System.Data

Public Class DengLuDBO

    ''' <summary>
    ''' Returns True when A登陆 has at least one row; any exception, such as a closed connection,
    ''' gives False.
    ''' </summary>
    Public Shared Function Isnothing() As Boolean
        Try

            Dim mySqlConnection As SqlConnection = ShuJuKu.sqlConnection
            Dim mySqlCommand As SqlCommand
            Dim reader2 As SqlDataReader
            Dim 页 As String = "select * from A登陆"
            mySqlCommand = New SqlCommand(页, mySqlConnection)
            reader2 = mySqlCommand.ExecuteReader()
            If reader2.Read = True Then
                ' The reader is closed on both branches so the shared connection can run its next
                ' command.
                reader2.Close()
                Return True
            Else
                reader2.Close()
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function
    Public Shared Function loadzh(ByVal zhanghao As String, ByVal mima As String) As Boolean
        Dim mySqlConnection As SqlConnection = ShuJuKu.sqlConnection
        Dim mySqlCommand As SqlCommand
        Dim reader2 As SqlDataReader
        Dim 页 As String = "select * from A登陆 where 账号=@zhanghao and 密码=@mima"
        mySqlCommand = New SqlCommand(页, mySqlConnection)
        ' Nothing becomes an empty string, so each parameter always gets a string value.
        mySqlCommand.Parameters.AddWithValue("@zhanghao", If(zhanghao, ""))
        mySqlCommand.Parameters.AddWithValue("@mima", If(mima, ""))
        ' Unlike Isnothing there is no Try here, so query errors reach the caller.
        reader2 = mySqlCommand.ExecuteReader()
        ' The first column is read before the reader closes.
        If reader2.Read = True Then
            全局.当前登陆则号 = reader2.GetValue(0)
            reader2.Close()
            PeiZhi.WriteINI("系统设置", "登录用户", zhanghao)
            全局.登陆账号全局 = zhanghao
            全局.登陆密码全局 = mima
            Return True
        Else
            reader2.Close()
            Return False
        End If
    End Function
End Class
