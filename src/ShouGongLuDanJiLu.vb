''' <summary>
''' Holds the details of one manually entered waybill as public fields with empty or zero defaults.
''' </summary>
Public Class ShouGongLuDanJiLu
    Public XuHao As Long = 0 '序号
    ''' <summary>
    ''' Formatting Now to a date string and converting back drops the time, so both dates default to
    ''' today at midnight.
    ''' </summary>
    Public DaoRuRiQi As Date = CDate(Format(Now, "yyyy-MM-dd")) '导入日期
    Public LanShouRiQi As Date = CDate(Format(Now, "yyyy-MM-dd")) '揽收日期
    Public DanHao As String = "" '单号
    Public ShengFen As String = "" '省份
    Public ZhongLiang As Double = 0 '重量
    Public JinE As Double = 0 '金额
    Public KeHuMingCheng As String = "" '客户名称
    Public LeiXing As String = "" '类型
    Public DaiShouJinE As Double = 0 '代收金额
    Public DaoFuJinE As Double = 0 '到付金额
    Public YeWuYuanGongHao As String = "" '业务员工号
    Public YeWuYuanXingMing As String = "" '业务员姓名
    Public BeiZhu As String = "" '备注

End Class
