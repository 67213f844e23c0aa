''' <summary>
''' Sound state of MyMusic: whether sounds are on, and the FMOD stream and channel of the
''' confirmation (guan) and error (cuowu) sounds.
''' </summary>
Public Class zhuti
    Public Shared issoundok As Boolean = False
    Public Shared guanStream As Integer
    Public Shared guanChannel As Integer
    Public Shared cuowuStream As Integer
    Public Shared cuowuChannel As Integer
End Class
