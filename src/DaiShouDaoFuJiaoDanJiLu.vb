''' <summary>
''' One cash-on-delivery hand-in record (table DaiShouDaoFuJiaoDanJiLu). All fields start at zero,
''' an empty string or today's date.
''' </summary>
Public Class DaiShouDaoFuJiaoDanJiLu
    Public XuHao As Long = 0 '序号
    Public DaoRuRiQi As Date = Format(Now, "yyyy-MM-dd") '导入日期
    Public JiaoDanRiQi As Date = Format(Now, "yyyy-MM-dd") '交单日期
    Public DanHao As String = "" '单号
    Public DaiShouJinE As Double = 0 '代收金额
    Public DaoFuJinE As Double = 0 '到付金额
    Public YeWuYuanGongHao As String = "" '业务员工号
    Public YeWuYuanXingMing As String = "" '业务员姓名
End Class
