''' <summary>
''' Shows the program's name and version.
''' </summary>
Public Class 关于
    Private Sub 关于_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        Label1.Text = Application.ProductName & vbCrLf & "版本 " & Application.ProductVersion
    End Sub
End Class
