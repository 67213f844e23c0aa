''' <summary>
''' Holds a computed ticket count and amount, both starting at zero.
''' </summary>
Public Class PiaoShuAndJinE

    Public piaoshu As Long = 0
    Public jine As Double = 0
    '算出的 票数、金额

End Class
