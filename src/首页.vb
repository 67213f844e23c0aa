''' <summary>
''' The home tab Form1 opens first; it greets the logged-in operator.
''' </summary>
Public Class 首页
    Private Sub 首页_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        Label1.Text = "欢迎使用，" & 模块.DangQianCaoZuoYuan.xingming
    End Sub
End Class
