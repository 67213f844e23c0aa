Public Class PaiJianDaiShouDaoFuZhangDan
    Public XuHao As Long = 0

    ''' <summary>
    ''' Format gives a yyyy-MM-dd string that converts back to Date, so each date starts as today at
    ''' midnight.
    ''' </summary>
    Public DaoRuRiQi As Date = Format(Now(), "yyyy-MM-dd")

    Public ZhangDanShengChengRiQi As Date = Format(Now(), "yyyy-MM-dd")

    Public QianShouSaoMiaoRiQi As Date = Format(Now(), "yyyy-MM-dd")


    Public DanHao As String = ""

    Public DaiShouJinE As Double = 0

    Public DaoFuJinE As Double = 0

    Public YeWuYuanGongHao As String = ""

    Public YeWuYuanXingMing As String = ""

End Class
