''' <summary>
''' One record of a parcel unloaded from a vehicle, held in public fields. The constructor gives
''' every field a value, so no field starts as Nothing.
''' </summary>
Public Class XiaCheJiLu
    Public XuHao As Int64
    Public DaoRuRiQi As Date
    Public XiaCheRiQi As Date
    Public DanHao As String
    Public ShiXiao As String
    Public ZhongLiang As Double
    Public ShangYiWangDianDaiMa As String
    Public XiaYiWangDianDaiMa As String
    Public CheQianHao As String
    Public CaoZuoYuanGongHao As String
    Public CaoZuoYuanXingMing As String

    Public Sub New()
        XuHao = 0
        ' Format produces today's date as "yyyy-MM-dd" text, which converts back to a Date at
        ' midnight. Created at 15:30, both dates hold that same day at 00:00.
        DaoRuRiQi = Format(Now, "yyyy-MM-dd")
        XiaCheRiQi = Format(Now, "yyyy-MM-dd")
        DanHao = ""
        ShiXiao = ""
        ZhongLiang = 0
        ShangYiWangDianDaiMa = ""
        XiaYiWangDianDaiMa = ""
        CheQianHao = ""
        CaoZuoYuanGongHao = ""
        CaoZuoYuanXingMing = ""
    End Sub
End Class
