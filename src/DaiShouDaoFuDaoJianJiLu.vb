''' <summary>
''' All fields start at zero, an empty string or today's date, so a new record holds no Nothing
''' strings; only PaiJianRiQi starts empty (stored as NULL) until the waybill is dispatched.
''' </summary>
Public Class DaiShouDaoFuDaoJianJiLu
    Public XuHao As Long = 0 '序号
    ''' <summary>
    ''' Turning the formatted text back into a Date drops the time of day, so a record made in the
    ''' afternoon still holds midnight; the next date does the same.
    ''' </summary>
    Public DaoRuRiQi As Date = Format(Now, "yyyy-MM-dd") '导入日期
    Public XiaCheRiQi As Date = Format(Now, "yyyy-MM-dd") '下车日期
    Public PaiJianRiQi As Date '派件日期
    Public DanHao As String = "" '运单号
    Public ZhongLiang As Double = 0 '重量
    Public DaoFuJinE As Double = 0 '到付金额
    Public DaiShouJinE As Double = 0 '代收金额
    Public XiTongDaoFuJinE As Double = 0 '（系统）到付金额
    Public XiTongDaiShouJinE As Double = 0 '（系统）代收金额
    Public LeiXing As String = "" '类型：到付 、代收
    Public YeWuYuanGongHao As String = "" '业务员编号
    Public YeWuYuanXingMing As String = "" '业务员姓名
    Public CaoZuoYuanGongHao As String = "" '操作员编号
    Public CaoZuoYuanXingMing As String = "" '操作员姓名
End Class
