''' <summary>
''' Holds one freight-collect bill row, with the same layout as PaiJianDaiShouZhangDan but carrying
''' DaoFuJinE and no ZhiFuLeiXing. Its dates default to today at midnight.
''' </summary>
Public Class PaiJianDaoFuZhangDan
    Public XuHao As Long = 0                    '序号(int主键,自增)
    Public DaoRuRiQi As Date = Format(Now, "yyyy-MM-dd")                '导入日期
    Public ZhangDanShengChengRiQi As Date = Format(Now, "yyyy-MM-dd")    '帐单生成日期 
    Public QianShouSaoMiaoRiQi As Date = Format(Now, "yyyy-MM-dd")    '签收扫描日期
    Public DanHao As String = ""                 '单号(nvacher(50))
    Public DaoFuJinE As Double = 0            '到付金额(money给较大精度)   
    Public YeWuYuanGongHao As String = ""        '业务员工工号
    Public YeWuYuanXingMing As String = ""        '业务员姓名

End Class
