''' <summary>
''' Holds the export column setting type of 派件代收账单.
''' </summary>
Public Class Globals
    Public Structure DaoChuSheZhiXiang 'Excel列号与表头名
        Dim xiangduiweizhi As Integer
        Dim biaotouming As String
    End Structure
End Class
