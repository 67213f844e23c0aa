Public Class 基础数据
    ''' <summary>
    ''' Each tabpack keeps the page returned by TabControl2, and the paired flag records that the
    ''' page was added. Only the user-settings pair is used in this class.
    ''' </summary>
    Public yonghushezhi_mdi_tabpack
    Public yonghushezhi_mdi As Boolean

    Public xinximoban_mdi_tabpack
    Public xinximoban_mdi As Boolean

    Public yewuyuanxinxi_mdi_tabpack
    Public yewuyuanxinxi_mdi As Boolean

    Public xitongcanshu_mdi_tabpack
    Public xitongcanshu_mdi As Boolean

    Sub yonghushezhi()
        ' The first call creates the user-management form in a new tab. Later calls bring the
        ' stored page forward instead of adding a duplicate.
        If yonghushezhi_mdi = False Then
            Dim fm As 用户管理 = New 用户管理()
            yonghushezhi_mdi_tabpack = Form1.TabControl2.TabPages.Add(fm)
            yonghushezhi_mdi = True
        Else
            Form1.TabControl2.TabPages.SetToTabPackShow(yonghushezhi_mdi_tabpack)
        End If
    End Sub

    Private Sub PngButtonLable1_BtnClick(sender As Object, e As EventArgs) Handles PngButtonLable1.Buf79F0tsyw
        yonghushezhi()
    End Sub

    Private Sub 基础数据_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Unsubscribing on close stops the language and skin events from still calling into this
        ' closed form.
        RemoveHandler ShiJianBianHua.ChangesInLanguageed, AddressOf my_LanguageChanged
        RemoveHandler ShiJianBianHua.ChangesInSkined, AddressOf my_SkinChanged
    End Sub

    Private Sub 基础数据_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Each handler is attached and then run once, so the current language and skin apply when
        ' the form first shows.
        AddHandler ShiJianBianHua.ChangesInLanguageed, AddressOf my_LanguageChanged
        my_ChangesInLanguageed()

        AddHandler ShiJianBianHua.ChangesInSkined, AddressOf my_SkinChanged
        my_ChangesInSkined()
        ' The toolbar button is enabled only for administrators or users whose permission list
        ' holds the 基础数据 button value.
        If QuanXianDBO.GetQuanXian(my_Contants.Button_Quanxian基础数据, DangQianCaoZuoYuan.quanxian, DangQianCaoZuoYuan.guanliyuan) = True Then
            Me.PngButtonLable1.Enabled = True
        Else
            Me.PngButtonLable1.Enabled = False
        End If
    End Sub
    Private Sub my_LanguageChanged(ByVal language As Integer)
        my_ChangesInLanguageed()
    End Sub
    Private Sub my_ChangesInLanguageed()
    End Sub
    Private Sub my_ChangesInSkined()
        Me.BackgroundImage = PiFu.GetBackImg(2)
    End Sub
    ''' <summary>
    ''' Skin changes simply reapply the background, so the new skin replaces it immediately.
    ''' </summary>
    Private Sub my_SkinChanged(skin As String)
        my_ChangesInSkined()
    End Sub
End Class
