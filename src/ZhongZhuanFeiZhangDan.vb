Public Class ZhongZhuanFeiZhangDan

    Public XuHao As Long = 0
    ''' <summary>
    ''' The three date fields start from the date part of Now, with no time of day, when an
    ''' instance is created.
    ''' </summary>
    Public DaoRuRiQi As Date = Now.Date
    Public LanShouRiQi As Date = Now.Date
    Public ZhangDanShengChengRiQi As Date = Now.Date
    Public DanHao As String = ""
    ''' <summary>
    ''' The Double amount and weight fields start at 0. The String fields start as empty strings
    ''' rather than Nothing.
    ''' </summary>
    Public ZhongXinZhongLiang, LanShouZhongLiang, ZhongZhuanFei, FuJiaFei As Double
    Public CaoZuoFei, XinJiZhongFei, QiTaFeiYong, YunZuoFei As Double
    Public ZongJinE As Double
    Public MuDeWangDianDaiMa As String = "", MuDeWangDianMingCheng As String = ""
    Public ShouFaLeiXing As String = ""
    Public ShiXiao As String = ""
    Public YeWuYuanGongHao As String = "", YeWuYuanXingMing As String = ""

End Class
