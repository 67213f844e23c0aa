''' <summary>
''' Reversible text encoding used by 模块.JiaMi/JieMi. EncryptData mixes the UTF-8 bytes of the
''' text with the key and gives Base64; EnTextLook turns that into hexadecimal digits, so the result
''' fits on an INI line. DeTextLook and DecryptData undo the two steps. An empty text stays empty.
''' </summary>
Public Class myLock
    Private MiYao() As Byte

    Public Sub New(ByVal key As String)
        MiYao = System.Text.Encoding.UTF8.GetBytes(If(key, ""))
        If MiYao.Length = 0 Then MiYao = New Byte() {0}
    End Sub

    Private Function HunHe(ByVal b() As Byte) As Byte()
        Dim r(b.Length - 1) As Byte
        For i As Integer = 0 To b.Length - 1
            r(i) = b(i) Xor MiYao(i Mod MiYao.Length) Xor CByte((i * 31 + 7) And 255)
        Next
        Return r
    End Function

    Public Function EncryptData(ByVal s As String) As String
        Return Convert.ToBase64String(HunHe(System.Text.Encoding.UTF8.GetBytes(If(s, ""))))
    End Function

    Public Function DecryptData(ByVal s As String) As String
        Return System.Text.Encoding.UTF8.GetString(HunHe(Convert.FromBase64String(If(s, ""))))
    End Function

    Public Function EnTextLook(ByVal s As String, ByVal key As String) As String
        Dim py As Integer = YiWei(key)
        Dim sb As New System.Text.StringBuilder
        For Each c As Char In If(s, "")
            sb.Append(((AscW(c) + py) And 255).ToString("X2"))
        Next
        Return sb.ToString()
    End Function

    Public Function DeTextLook(ByVal s As String, ByVal key As String) As String
        Dim py As Integer = YiWei(key)
        Dim sb As New System.Text.StringBuilder
        For i As Integer = 0 To Len(s) - 2 Step 2
            sb.Append(ChrW((Convert.ToInt32(s.Substring(i, 2), 16) - py + 256) And 255))
        Next
        Return sb.ToString()
    End Function

    Private Function YiWei(ByVal key As String) As Integer
        Dim h As Integer = 0
        For Each c As Char In If(key, "")
            h = (h + AscW(c)) And 255
        Next
        Return h
    End Function
End Class
