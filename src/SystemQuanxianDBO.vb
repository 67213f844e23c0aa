''' <summary>
''' Permission key of the 工具箱 module, checked through QuanXianDBO.GetQuanXian.
''' </summary>
Public Class SystemQuanxianDBO
    Public Const 工具箱 As String = "工具箱"
End Class
