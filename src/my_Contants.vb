''' <summary>
''' Permission key of the 基础数据 module, checked through QuanXianDBO.GetQuanXian.
''' </summary>
Public Class my_Contants
    Public Const Button_Quanxian基础数据 As String = "基础数据"
End Class
