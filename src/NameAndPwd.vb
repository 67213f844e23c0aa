''' <summary>
''' Login input of 登录: FilterStr cleans what was typed, UserName and Password keep the account and
''' password of the last successful login.
''' </summary>
Public Class NameAndPwd
    Public Shared UserName As String = ""
    Public Shared Password As String = ""

    ''' <summary>
    ''' Removes the blanks around the typed text; Nothing gives "".
    ''' </summary>
    Public Shared Function FilterStr(ByVal s As String) As String
        Return Trim(s)
    End Function
End Class
