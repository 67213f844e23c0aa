Public Class MeSkin
    Private _MySkinName As String
    Public Property MySkinName() As String
        Get
            Return _MySkinName
        End Get
        Set(ByVal value As String)
            ' Only a real change is acted on: the name is saved, both caches are rebuilt, and only
            ' then is the main form told, so it reads the new images and colours. _MySkinName must
            ' be set first, because the loaders build their paths from MySkinName rather than from
            ' their parameter.
            If MySkinName <> value Then
                _MySkinName = value
                Call PeiZhi.WriteINI("BeiJing", "JianPanPeiZhiPiFu", _MySkinName)
                Call GetImg(_MySkinName)
                Call GetBackColorFuSheng(_MySkinName)
                ShiJianBianHua.ChangesInSkin(_MySkinName)
            End If
        End Set
    End Property
    Public Sub New()
        ' When no skin name is saved in the settings INI, 皮肤1 is used, and the image and colour
        ' caches are filled before the object is first used.
        _MySkinName = PeiZhi.GetINI("BeiJing", "JianPanPeiZhiPiFu", "")
        If _MySkinName = "" Then
            _MySkinName = "皮肤1"
        End If
        Call GetImg(_MySkinName)
        Call GetBackColorFuSheng(_MySkinName)
    End Sub
    Private skin As Image
    Private skinhover As Image
    Private skinclick As Image
    Private Sub GetImg(ByVal skinName As String)
        skin = GetImgFuSheng("皮肤")
        skinhover = GetImgFuSheng("皮肤xuanzhong")
        skinclick = GetImgFuSheng("皮肤dianji")
    End Sub
    Private Function GetImgFuSheng(ByVal imageName As String) As Image
        ' For skin 皮肤1 and name 皮肤xuanzhong, the path is StartupPath\程序资源\皮肤1\皮肤xuanzhong.png.
        ' When Dir finds no such file, the embedded resource of the same name is returned, and any
        ' other name gets the 皮肤dianji resource.
        Dim path As String = Application.StartupPath & "\程序资源\" & MySkinName & "\" & imageName & ".png"
        If Dir(path) <> "" Then
            Return Image.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(path)))
        End If
        Select Case imageName
            Case "皮肤dianji"
                Return My.Resources.皮肤dianji
            Case "皮肤"
                Return My.Resources.皮肤
            Case "皮肤xuanzhong"
                Return My.Resources.皮肤xuanzhong
        End Select
        Return My.Resources.皮肤dianji
    End Function
    ''' <summary>
    ''' 1 gives the hover image, 2 the normal image and 3 the click image; any other value also
    ''' gives the click image.
    ''' </summary>
    Public Function GetBackImg(ByVal xuhao As Long) As Image
        Select Case xuhao
            Case 1 : Return skinhover
            Case 2 : Return skin
            Case 3 : Return skinclick
        End Select
        Return skinclick
    End Function
    Private QianSe1 As Color
    Private QianSe2 As Color
    Private QianSe3 As Color
    Private QianSe4 As Color
    Private QianSe5 As Color
    Private QianSe6 As Color
    Private Sub GetBackColorFuSheng(ByVal skinName As String)
        QianSe1 = GetyanseFuSheng(1)
        QianSe2 = GetyanseFuSheng(2)
        QianSe3 = GetyanseFuSheng(3)
        QianSe4 = GetyanseFuSheng(4)
        QianSe5 = GetyanseFuSheng(5)
        QianSe6 = GetyanseFuSheng(6)
    End Sub
    Private Function GetyanseFuSheng(ByVal index As Long) As Color
        Dim iniPath As String = Application.StartupPath & "\程序资源\" & MySkinName & "\颜色设置.ini"
        Try
            Dim text As String = ""
            ' The value comes from key 背景色N in section 背景色 of the skin's 颜色设置.ini, so
            ' "200,220,240" becomes Color(200,220,240). A missing key, a count other than three
            ' parts, or a part above 255 (FromArgb throws, and the Catch handles it) all give
            ' 249,252,252.
            text = PeiZhi.GetINI(iniPath, "背景色", "背景色" & index, "")
            If text <> "" Then
                Dim parts() As String = text.Split(","c)
                If parts.Length = 3 Then
                    Return Color.FromArgb(CInt(Val(parts(0))), CInt(Val(parts(1))), CInt(Val(parts(2))))
                Else
                    Return Color.FromArgb(249, 252, 252)
                End If
            End If
            Return Color.FromArgb(249, 252, 252)
        Catch ex As Exception
            Return Color.FromArgb(249, 252, 252)
        End Try
    End Function
    ''' <summary>
    ''' Only indexes 1 to 6 map to loaded colours; any other index gets the same fallback colour
    ''' that the loader uses.
    ''' </summary>
    Public Function GetBackColor(ByVal xuhao As Long) As Color
        Select Case xuhao
            Case 1 : Return QianSe1
            Case 2 : Return QianSe2
            Case 3 : Return QianSe3
            Case 4 : Return QianSe4
            Case 5 : Return QianSe5
            Case 6 : Return QianSe6
        End Select
        Return Color.FromArgb(249, 252, 252)
    End Function
End Class
Public Class FaChuDaoFuDanGenZong
    Public XuHao As Long = 0
    ''' <summary>
    ''' Formatting and then reparsing drops the fraction of a second, so each date starts as the
    ''' creation time to the whole second.
    ''' </summary>
    Public ChuLiRiQi As Date = CDate(Format(Now, "yyyy-MM-dd HH:mm:ss"))
    Public LanShouRiQi As Date = CDate(Format(Now, "yyyy-MM-dd HH:mm:ss"))
    Public DanHao As String = ""
    Public DaoFuJinE As Double = 0
    Public DaiShouJinE As Double = 0
    Public ZhuangTai As String = "已发出"
    Public BeiZhu As String = ""
    Public YeWuYuanGongHao As String = ""
    Public YeWuYuanXingMing As String = ""
End Class
