''' <summary>
''' Holds the fields of one delivery record. The constructor gives every field a non-null starting
''' value.
''' </summary>
Public Class PaiJianJiLu
    Public XuHao As Long
    Public DaoRuRiQi As Date
    Public PaiJianRiQi As Date
    Public DanHao As String
    Public ZhongLiang As Double
    Public YeWuYuanGongHao As String
    Public YeWuYuanXingMing As String
    Public LianXiDianHua As String
    Public PaiJianSheBei As String
    Public CaoZuoYuanGongHao As String
    Public CaoZuoYuanXingMing As String
    Public Sub New()
        XuHao = 0
        ' Now is passed through Format$ and converted back to Date, so both dates start at the
        ' current time without fractional seconds.
        DaoRuRiQi = Format$(Now())
        PaiJianRiQi = Format$(Now())
        DanHao = ""
        ZhongLiang = 0
        YeWuYuanGongHao = ""
        YeWuYuanXingMing = ""
        LianXiDianHua = ""
        PaiJianSheBei = ""
        CaoZuoYuanGongHao = ""
        CaoZuoYuanXingMing = ""
    End Sub
End Class
