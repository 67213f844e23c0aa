''' <summary>
''' A toolbar form whose three image buttons each open one tab in Form1.TabControl2, for 发件代收到付生成,
''' 发件代收到付跟踪 or 发件未签收查询. Each tab is created on the first click. Its _mdi flag and the object from
''' TabPages.Add remember it, and later clicks bring it forward with SetToTabPackShow. On load the
''' form subscribes to language and skin change events, applies the current skin and enables each
''' button from the user's permission; closing removes those handlers.
''' </summary>
Public Class 单号跟踪
    ''' <summary>
    ''' Holds what TabPages.Add returned for the 发件代收到付生成 tab. It is meaningful only while
    ''' daishoudaofushengcheng_mdi is True.
    ''' </summary>
    Public daishoudaofushengcheng_tabpack As Object
    Public daishoudaofushengcheng_mdi As Boolean
    Public daishoudaofugenzong_tabpack As Object
    Public daishoudaofugenzong_mdi As Boolean
    Public fajianweiqianshou_tabpack As Object
    Public fajianweiqianshou_mdi As Boolean
    Public Sub daishoudaofushengcheng()
        ' Nothing in this class sets the flag back to False. After the first click, every later
        ' click only re-shows the stored tab and never builds a new form.
        If daishoudaofushengcheng_mdi = False Then
            Dim newkehudangan As New 发件代收到付生成
            daishoudaofushengcheng_tabpack = teldalin.Form1.TabControl2.TabPages.Add(newkehudangan)
            daishoudaofushengcheng_mdi = True
        Else
            teldalin.Form1.TabControl2.TabPages.SetToTabPackShow(daishoudaofushengcheng_tabpack)
        End If
    End Sub
    Public Sub daishoudaofugenzong()
        If daishoudaofugenzong_mdi = False Then
            Dim newkehudangan As New 发件代收到付跟踪
            daishoudaofugenzong_tabpack = teldalin.Form1.TabControl2.TabPages.Add(newkehudangan)
            daishoudaofugenzong_mdi = True
        Else
            teldalin.Form1.TabControl2.TabPages.SetToTabPackShow(daishoudaofugenzong_tabpack)
        End If
    End Sub
    Public Sub fajianweiqianshou()
        If fajianweiqianshou_mdi = False Then
            Dim newkehudangan As New 发件未签收查询
            fajianweiqianshou_tabpack = teldalin.Form1.TabControl2.TabPages.Add(newkehudangan)
            fajianweiqianshou_mdi = True
        Else
            teldalin.Form1.TabControl2.TabPages.SetToTabPackShow(fajianweiqianshou_tabpack)
        End If
    End Sub
    Private Sub PngButtonLable1_CBtnClick(sender As Object, e As EventArgs) Handles PngButtonLable1.Buf79F0tsyw
        daishoudaofushengcheng()
    End Sub
    Private Sub PngButtonLable2_CBtnClick(sender As Object, e As EventArgs) Handles PngButtonLable2.Buf79F0tsyw
        daishoudaofugenzong()
    End Sub
    Private Sub PngButtonLable3_CBtnClick(sender As Object, e As EventArgs) Handles PngButtonLable3.Buf79F0tsyw
        fajianweiqianshou()
    End Sub
    Private Sub 单号跟踪_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Removes the handlers added in Load, so a closed form no longer gets language or skin
        ' change calls.
        RemoveHandler ShiJianBianHua.ChangesInLanguageed, AddressOf OnChangesInLanguageed
        RemoveHandler ShiJianBianHua.ChangesInSkined, AddressOf 单号跟踪_ChangesInSkined
    End Sub
    Private Sub 单号跟踪_Load(sender As Object, e As EventArgs) Handles Me.Load
        AddHandler ShiJianBianHua.ChangesInLanguageed, AddressOf OnChangesInLanguageed
        ' ShuaXinZiYuan has an empty body, so a language change has no visible effect on this
        ' form.
        ShuaXinZiYuan()
        AddHandler ShiJianBianHua.ChangesInSkined, AddressOf 单号跟踪_ChangesInSkined
        ShuaXinSkin()
        ' The permission name passed to GetQuanXian matches the button's caption. The user's
        ' quanxian and guanliyuan values decide the result, and False leaves the button disabled.
        If QuanXianDBO.GetQuanXian("发件代收到付生成", DangQianCaoZuoYuan.quanxian, DangQianCaoZuoYuan.guanliyuan) = True Then
            Me.PngButtonLable1.Enabled = True
        Else
            Me.PngButtonLable1.Enabled = False
        End If
        If QuanXianDBO.GetQuanXian("发件代收到付跟踪", DangQianCaoZuoYuan.quanxian, DangQianCaoZuoYuan.guanliyuan) = True Then
            Me.PngButtonLable2.Enabled = True
        Else
            Me.PngButtonLable2.Enabled = False
        End If
        If QuanXianDBO.GetQuanXian("发件未签收查询", DangQianCaoZuoYuan.quanxian, DangQianCaoZuoYuan.guanliyuan) = True Then
            Me.PngButtonLable3.Enabled = True
        Else
            Me.PngButtonLable3.Enabled = False
        End If
    End Sub
    Private Sub OnChangesInLanguageed(ByVal index As Integer)
        ShuaXinZiYuan()
    End Sub
    Private Sub ShuaXinZiYuan()
        '作废
    End Sub
    Private Sub 单号跟踪_ChangesInSkined(ByVal skinstring As String)
        ShuaXinSkin()
    End Sub
    Private Sub ShuaXinSkin()
        ' Called on load and on every skin change, so the background follows the current skin.
        Me.BackgroundImage = PiFu.GetBackImg(2)
    End Sub
End Class
