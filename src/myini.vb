''' <summary>
''' Reads and writes INI files in managed code (UTF-8). The instance members work on the main INI
''' teldalin.ini beside the program; the Shared GetINI reads any named INI file. A missing file,
''' section or key gives the default. Section and key names match without regard to case.
''' </summary>
Public Class myini
    Private WenJian As String = System.IO.Path.Combine(System.Windows.Forms.Application.StartupPath, "teldalin.ini")

    Public Function GetINI(ByVal JieMing As String, ByVal JianMing As String, ByVal MoRen As String) As String
        Return GetINI(WenJian, JieMing, JianMing, MoRen)
    End Function

    Public Shared Function GetINI(ByVal LuJing As String, ByVal JieMing As String, ByVal JianMing As String, ByVal MoRen As String) As String
        If Not System.IO.File.Exists(LuJing) Then Return MoRen
        Dim ZaiJie As Boolean = False
        For Each Hang As String In System.IO.File.ReadAllLines(LuJing, System.Text.Encoding.UTF8)
            Dim h As String = Hang.Trim()
            If h.StartsWith("[") AndAlso h.EndsWith("]") Then
                ZaiJie = String.Equals(h.Substring(1, h.Length - 2).Trim(), JieMing, StringComparison.OrdinalIgnoreCase)
            ElseIf ZaiJie AndAlso h.IndexOf("="c) > 0 AndAlso String.Equals(h.Substring(0, h.IndexOf("="c)).Trim(), JianMing, StringComparison.OrdinalIgnoreCase) Then
                Return h.Substring(h.IndexOf("="c) + 1).Trim()
            End If
        Next
        Return MoRen
    End Function

    ''' <summary>
    ''' Sets the key in the main INI, adding the key at the end of its section or the section at the
    ''' end of the file; every other line stays as it was.
    ''' </summary>
    Public Sub WriteINI(ByVal JieMing As String, ByVal JianMing As String, ByVal Zhi As String)
        Dim Hangs As New List(Of String)
        If System.IO.File.Exists(WenJian) Then Hangs.AddRange(System.IO.File.ReadAllLines(WenJian, System.Text.Encoding.UTF8))
        Dim XinHang As String = JianMing & "=" & Zhi
        Dim ZaiJie As Boolean = False
        Dim JieWei As Integer = -1 '本节最后一个非空行
        For i As Integer = 0 To Hangs.Count - 1
            Dim h As String = Hangs(i).Trim()
            If h.StartsWith("[") AndAlso h.EndsWith("]") Then
                If ZaiJie Then Exit For
                ZaiJie = String.Equals(h.Substring(1, h.Length - 2).Trim(), JieMing, StringComparison.OrdinalIgnoreCase)
                If ZaiJie Then JieWei = i
            ElseIf ZaiJie Then
                If h.IndexOf("="c) > 0 AndAlso String.Equals(h.Substring(0, h.IndexOf("="c)).Trim(), JianMing, StringComparison.OrdinalIgnoreCase) Then
                    Hangs(i) = XinHang
                    System.IO.File.WriteAllLines(WenJian, Hangs, New System.Text.UTF8Encoding(False))
                    Return
                End If
                If h <> "" Then JieWei = i
            End If
        Next
        If JieWei >= 0 Then
            Hangs.Insert(JieWei + 1, XinHang)
        Else
            Hangs.Add("[" & JieMing & "]")
            Hangs.Add(XinHang)
        End If
        System.IO.File.WriteAllLines(WenJian, Hangs, New System.Text.UTF8Encoding(False))
    End Sub
End Class
