''' <summary>
''' Holds one operator row's fields; the constructor sets every String field to "" and guanliyuan to
''' False.
''' </summary>
Public Class CaoZuoYuan
    Public xingming As String
    Public gonghao As String
    Public mima As String
    Public xuhao As Int64 = 0
    Public leixing As String
    Public guanliyuan As Boolean
    Public quanxian As String


    Sub New()
        xingming = ""
        gonghao = ""
        mima = ""
        leixing = ""
        guanliyuan = False
        quanxian = ""
    End Sub
End Class
