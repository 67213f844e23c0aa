''' <summary>
''' What DengLuDBO.loadzh keeps of a successful database login: the 账号 column read back, and the
''' account and password that were typed.
''' </summary>
Public Class 全局
    Public Shared 当前登陆则号 As String = ""
    Public Shared 登陆账号全局 As String = ""
    Public Shared 登陆密码全局 As String = ""
End Class
