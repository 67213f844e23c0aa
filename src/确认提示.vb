''' <summary>
''' Asks before a change: the title above the question, 确定 returns DialogResult.OK, 取消 Cancel.
''' </summary>
Public Class 确认提示
    Public Sub New(ByVal xiaoxi As String, ByVal biaoti As String)
        InitializeComponent()
        Me.Text = biaoti
        Label1.Text = biaoti
        Label2.Text = xiaoxi
    End Sub
End Class
