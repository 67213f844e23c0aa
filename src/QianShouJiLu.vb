Public Class QianShouJiLu
    Public XuHao As Long
    Public DaoRuRiQi As DateTime
    Public QianShouRiQi As DateTime
    Public DanHao As String
    Public YeWuYuanGongHao As String
    Public YeWuYuanXingMing As String
    Public CaoZuoYuanGongHao As String
    Public CaoZuoYuanXingMing As String
    ''' <summary>
    ''' Starts with 序号 at zero, empty text fields, and both dates set to today at midnight. Format
    ''' turns Now into a yyyy-MM-dd string, which converts back to a DateTime without the time of
    ''' day.
    ''' </summary>
    Public Sub New()
        XuHao = 0
        DaoRuRiQi = Format(Now, "yyyy-MM-dd")
        QianShouRiQi = Format(Now, "yyyy-MM-dd")
        DanHao = ""
        YeWuYuanGongHao = ""
        YeWuYuanXingMing = ""
        CaoZuoYuanGongHao = ""
        CaoZuoYuanXingMing = ""

    End Sub
End Class
