''' <summary>
''' Holds one freight-collect bill as public fields that callers read and set directly.
''' </summary>
Public Class FaJianDaoFuZhangDan
    Public XuHao As Long
    Public DaoRuRiQi As DateTime
    Public ZhangDanShengChengRiQi As DateTime
    Public QianShouSaoMiaoRiQi As DateTime
    Public DanHao As String
    Public DaoFuJinE As Double
    Public YeWuYuanGongHao As String
    Public YeWuYuanXingMing As String

    Public Sub New()
        XuHao = 0
        ' Formatting Now as a yyyy-MM-dd string and converting it back to DateTime gives today at
        ' midnight, so all three dates start without a time of day.
        DaoRuRiQi = Format(Now, "yyyy-MM-dd")
        ZhangDanShengChengRiQi = Format(Now, "yyyy-MM-dd")
        QianShouSaoMiaoRiQi = Format(Now, "yyyy-MM-dd")
        DanHao = ""
        DaoFuJinE = 0
        YeWuYuanGongHao = ""
        YeWuYuanXingMing = ""
    End Sub
End Class
