''' <summary>
''' Fixed texts of the analysis queries: geshi is the format their date bounds are written in (it
''' keeps the time of day), mrrz_JinGan the name of the DataTable they fill.
''' </summary>
Public Class ConstStrs
    Public Const geshi As String = "yyyy-MM-dd HH:mm:ss"
    Public Const mrrz_JinGan As String = "mrrz_JinGan"
End Class
