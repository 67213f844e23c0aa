Imports System.Data.SqlClient
Public Class myytoDBO
    ''' <summary>
    ''' These field initializers read section sql through 模块.PeiZhi when the object is constructed,
    ''' so PeiZhi must exist first. The stored password is decrypted with JieMi.
    ''' </summary>
    Dim ip As String = 模块.PeiZhi.GetINI("sql", "ip", "")
    Dim duankou As String = 模块.PeiZhi.GetINI("sql", "duankou", "")
    Dim zhanghao As String = 模块.PeiZhi.GetINI("sql", "zhanghao", "")
    Dim mane As String = 模块.PeiZhi.GetINI("sql", "mane", "")
    Dim mima As String = 模块.JieMi(模块.PeiZhi.GetINI("sql", "mima", ""), "0")
    Dim cishu As Long
    ''' <summary>
    ''' Built once from the fields above, which initialize first in textual order. It is not
    ''' recomputed when the fields change, so Setsqlxinxi must rebuild it.
    ''' </summary>
    Friend Constr As String = "server=" & ip & "," & duankou & ";database=" & mane & ";uid=" & zhanghao & ";pwd=" & mima & ";"
    Public sqlConnection As SqlClient.SqlConnection
    Public Sub Setsqlxinxi(ByVal ip As String, ByVal duankou As String, ByVal zhanghao As String, ByVal mane As String, ByVal mima As String)
        Me.ip = ip : Me.duankou = duankou : Me.zhanghao = zhanghao : Me.mane = mane : Me.mima = mima
        Constr = "server=" & Me.ip & "," & Me.duankou & ";database=" & Me.mane & ";uid=" & Me.zhanghao & ";pwd=" & Me.mima & ";"
    End Sub
    ''' <summary>
    ''' Writes the current fields back to the INI. The password is re-encrypted with the same key
    ''' JieMi uses, so the next construction can read it back.
    ''' </summary>
    Public Sub SaveData()
        模块.PeiZhi.WriteINI("sql", "ip", ip)
        模块.PeiZhi.WriteINI("sql", "duankou", duankou)
        模块.PeiZhi.WriteINI("sql", "zhanghao", zhanghao)
        模块.PeiZhi.WriteINI("sql", "mane", mane)
        模块.PeiZhi.WriteINI("sql", "mima", 模块.JiaMi(mima, "0"))
    End Sub
    ''' <summary>
    ''' Creates a new connection on each call. Any failure to open returns False, and the exception
    ''' is discarded.
    ''' </summary>
    Public Function Openjhdb() As Boolean

        If sqlConnection IsNot Nothing Then sqlConnection.Dispose()
        sqlConnection = New SqlClient.SqlConnection(Constr)
        Try
            sqlConnection.Open()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Call only after Openjhdb has assigned sqlConnection.
    ''' </summary>
    Public Function IsOpen() As Boolean

        If sqlConnection.State = ConnectionState.Open Then
            Return True
        Else
            Return False
        End If

    End Function

End Class
