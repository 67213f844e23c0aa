''' <summary>
''' The program's message box: the second argument (mostly a caption, sometimes the detail) above the
''' message, and 确定.
''' </summary>
Public Class 提示
    Public Sub New(ByVal xiaoxi As String, ByVal biaoti As String)
        InitializeComponent()
        Me.Text = biaoti
        Label1.Text = biaoti
        Label2.Text = xiaoxi
    End Sub
End Class
