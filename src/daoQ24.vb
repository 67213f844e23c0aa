''' <summary>
''' Holds the column setting type of 操作费账单导入.
''' </summary>
Public Class daoQ24
    Public Structure jihesnl 'Excel列号与列名
        Dim LieHao As Integer
        Dim LieMing As String
    End Structure
End Class
