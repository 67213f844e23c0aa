Imports System.Data.SqlClient

''' <summary>
''' Holds one cash-on-delivery bill; unlike the operation-fee bill it has a collected amount and a
''' customer code, but no outlet fields.
''' </summary>
Public Class FaJianDaiShouZhangDan
    Public XuHao As Long
    Public DaoRuRiQi As Date  '导入单据的导入日期
    Public ZhangDanShengChengRiQi As Date  '账单生成日期
    Public QianShouSaoMiaoRiQi As Date  '签收扫描日期
    Public DanHao As String
    Public DaiShouJinE As Double  '代收金额
    Public KeHuDaiMa As String  '客户代码
    Public YeWuYuanGongHao As String  '业务员工号
    Public YeWuYuanXingMing As String  '业务员姓名


    ''' <summary>
    ''' Each date field is set to today at midnight by converting the formatted date string back to
    ''' a Date.
    ''' </summary>
    Sub New()
        XuHao = 0
        DaoRuRiQi = Format(Now, "yyyy-MM-dd")
        ZhangDanShengChengRiQi = Format(Now, "yyyy-MM-dd")
        QianShouSaoMiaoRiQi = Format(Now, "yyyy-MM-dd")
        DanHao = ""
        DaiShouJinE = 0
        KeHuDaiMa = ""
        YeWuYuanGongHao = ""
        YeWuYuanXingMing = ""

    End Sub
End Class
