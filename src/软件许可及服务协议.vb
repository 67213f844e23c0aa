''' <summary>
''' The agreement dialog 帮助 opens: its title and a close button.
''' </summary>
Public Class 软件许可及服务协议
End Class
