''' <summary>
''' Field-only record for a special delivery-fee bill. It holds count, amount, operator and
''' delivering-outlet fields.
''' </summary>
Public Class TeShuPaiFeiZhangDan
    Public XuHao As Long '序号，int型,自增
    Public DaoRuRiQi As Date '文件中的账单生成日期，为了排序，必须改为日期型，否则天会跟着单号排序
    Public ZhangDanShengChengRiQi As Date
    Public DanHao As String '为了和快递资费库中的单号对应上，需要是文本格式，文件中此列含有中文排列时，会自动转成日期格式，因此，程序中要强制转化回文本格式
    Public JianShu As Double
    Public JinE As Double
    Public YeWuYuanGongHao As String
    Public YeWuYuanXingMing As String
    Public PaiSongWangDianDaiMa As String
    Public PaiSongWangDianMingCheng As String
    ''' <summary>
    ''' Fills every field, so strings start empty rather than Nothing. Formatting Now and parsing it
    ''' back drops the time, leaving today's date at midnight.
    ''' </summary>
    Public Sub New()
        XuHao = 0
        DaoRuRiQi = CType(Format(Now, "yyyy/MM/dd"), Date)
        ZhangDanShengChengRiQi = CType(Format(Now, "yyyy/MM/dd"), Date)
        DanHao = ""
        JianShu = 0
        JinE = 0
        YeWuYuanGongHao = ""
        YeWuYuanXingMing = ""
        PaiSongWangDianDaiMa = ""
        PaiSongWangDianMingCheng = ""
    End Sub
End Class
