Public Class 本地数据导入
    ''' <summary>
    ''' Handle returned by TabPages.Add for the pickup import page; it only has meaning once
    ''' lanshoudaoru_mdi is True.
    ''' </summary>
    Public lanshoudaoru_mdi_tabpack As Object
    ''' <summary>
    ''' Starts False, as Boolean fields do, and becomes True after the first tab is added.
    ''' </summary>
    Public lanshoudaoru_mdi As Boolean
    ''' <summary>
    ''' On the first call, builds a new 揽收记录导入 form, adds it to Form1's TabControl2 and keeps the
    ''' returned handle. Every later call skips creation and passes that handle to SetToTabPackShow,
    ''' so two clicks show one tab, not two.
    ''' </summary>
    Public Sub lanshoudaoru()
        If lanshoudaoru_mdi = False Then
            Dim frm = New 揽收记录导入
            lanshoudaoru_mdi_tabpack = My.Forms.Form1.TabControl2.TabPages.Add(frm)
            ' Set only after Add returns, so if adding throws, the flag stays False and the next
            ' click tries again.
            lanshoudaoru_mdi = True
        Else
            My.Forms.Form1.TabControl2.TabPages.SetToTabPackShow(lanshoudaoru_mdi_tabpack)
        End If
    End Sub
    ''' <summary>
    ''' The button only delegates, so a click and a direct call to lanshoudaoru share one flag and
    ''' open the same single tab.
    ''' </summary>
    Private Sub PngButtonLable1_CBtnClick(sender As Object, e As EventArgs) Handles PngButtonLable1.Buf79F0tsyw
        lanshoudaoru()
    End Sub
    ''' <summary>
    ''' Same open-once pattern for the unloading import page, with its own flag and handle, so each
    ''' page type is tracked on its own.
    ''' </summary>
    Public xiachedaoru_mdi_tabpack As Object
    Public xiachedaoru_mdi As Boolean
    Public Sub xiachedaoru()
        If xiachedaoru_mdi = False Then
            Dim frm = New 下车记录导入
            xiachedaoru_mdi_tabpack = My.Forms.Form1.TabControl2.TabPages.Add(frm)
            xiachedaoru_mdi = True
        Else
            My.Forms.Form1.TabControl2.TabPages.SetToTabPackShow(xiachedaoru_mdi_tabpack)
        End If
    End Sub
    Private Sub PngButtonLable2_CBtnClick(sender As Object, e As EventArgs) Handles PngButtonLable2.Buf79F0tsyw
        xiachedaoru()
    End Sub

    ''' <summary>
    ''' Delivery import page, opened once per flag like the others.
    ''' </summary>
    Public paijiandaoru_mdi_tabpack As Object
    Public paijiandaoru_mdi As Boolean
    Public Sub paijiandaoru()
        If paijiandaoru_mdi = False Then
            Dim frm = New 派件记录导入
            paijiandaoru_mdi_tabpack = My.Forms.Form1.TabControl2.TabPages.Add(frm)
            paijiandaoru_mdi = True
        Else
            My.Forms.Form1.TabControl2.TabPages.SetToTabPackShow(paijiandaoru_mdi_tabpack)
        End If
    End Sub
    Private Sub PngButtonLable3_CBtnClick(sender As Object, e As EventArgs) Handles PngButtonLable3.Buf79F0tsyw
        paijiandaoru()
    End Sub


    ''' <summary>
    ''' Sign-off import page; it is reached from PngButtonLable7, not from a button numbered in
    ''' sequence.
    ''' </summary>
    Public qianshoudaoru_mdi_tabpack As Object
    Public qianshoudaoru_mdi As Boolean
    Public Sub qianshoudaoru()
        If qianshoudaoru_mdi = False Then
            Dim frm = New 签收记录导入
            qianshoudaoru_mdi_tabpack = My.Forms.Form1.TabControl2.TabPages.Add(frm)
            qianshoudaoru_mdi = True
        Else
            My.Forms.Form1.TabControl2.TabPages.SetToTabPackShow(qianshoudaoru_mdi_tabpack)
        End If
    End Sub
    Private Sub PngButtonLable7_CBtnClick(sender As Object, e As EventArgs) Handles PngButtonLable7.Buf79F0tsyw
        qianshoudaoru()
    End Sub
    ''' <summary>
    ''' Cash-on-delivery arrivals page, wired to PngButtonLable4.
    ''' </summary>
    Public daishoudaofudaoru_mdi_tabpack As Object
    Public daishoudaofudaoru_mdi As Boolean
    Public Sub daishoudaofudaoru()
        If daishoudaofudaoru_mdi = False Then
            Dim frm = New 代收到付到件记录导入
            daishoudaofudaoru_mdi_tabpack = My.Forms.Form1.TabControl2.TabPages.Add(frm)
            daishoudaofudaoru_mdi = True
        Else
            My.Forms.Form1.TabControl2.TabPages.SetToTabPackShow(daishoudaofudaoru_mdi_tabpack)
        End If
    End Sub
    Private Sub PngButtonLable4_CBtnClick(sender As Object, e As EventArgs) Handles PngButtonLable4.Buf79F0tsyw
        daishoudaofudaoru()
    End Sub
    ''' <summary>
    ''' Cash-on-delivery pickups page, wired to PngButtonLable5.
    ''' </summary>
    Public shoujiandaishoudaofudaoru_mdi_tabpack As Object
    Public shoujiandaishoudaofudaoru_mdi As Boolean
    Public Sub shoujiandaishoudaofudaoru()
        If shoujiandaishoudaofudaoru_mdi = False Then
            Dim frm = New 代收到付收件记录导入
            shoujiandaishoudaofudaoru_mdi_tabpack = My.Forms.Form1.TabControl2.TabPages.Add(frm)
            shoujiandaishoudaofudaoru_mdi = True
        Else
            My.Forms.Form1.TabControl2.TabPages.SetToTabPackShow(shoujiandaishoudaofudaoru_mdi_tabpack)
        End If
    End Sub
    Private Sub PngButtonLable5_CBtnClick(sender As Object, e As EventArgs) Handles PngButtonLable5.Buf79F0tsyw
        shoujiandaishoudaofudaoru()
    End Sub
    ''' <summary>
    ''' Manually entered waybills page, wired to PngButtonLable6.
    ''' </summary>
    Public shougongludandaoru_mdi_tabpack As Object
    Public shougongludandaoru_mdi As Boolean
    Public Sub shougongludandaoru()
        If shougongludandaoru_mdi = False Then
            Dim frm = New 手工录单记录导入
            shougongludandaoru_mdi_tabpack = My.Forms.Form1.TabControl2.TabPages.Add(frm)
            shougongludandaoru_mdi = True
        Else
            My.Forms.Form1.TabControl2.TabPages.SetToTabPackShow(shougongludandaoru_mdi_tabpack)
        End If
    End Sub
    Private Sub PngButtonLable6_CBtnClick(sender As Object, e As EventArgs) Handles PngButtonLable6.Buf79F0tsyw
        shougongludandaoru()
    End Sub
    ''' <summary>
    ''' Detaches the handlers added in Load; without this the language manager would keep a
    ''' reference to this form and keep calling changeinlang and changeinskin after it closes.
    ''' </summary>
    Private Sub 本地数据导入_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        RemoveHandler ShiJianBianHua.ChangesInLanguageed, AddressOf Me.changeinlang
        RemoveHandler ShiJianBianHua.ChangesInSkined, AddressOf Me.changeinskin
    End Sub

    Private Sub 本地数据导入_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Subscribes before applying the current text and skin, so the form starts in the present
        ' state and then follows every later change.
        AddHandler ShiJianBianHua.ChangesInLanguageed, AddressOf Me.changeinlang
        lan()
        AddHandler ShiJianBianHua.ChangesInSkined, AddressOf Me.changeinskin
        skin()

        '权限
        If QuanXianDBO.GetQuanXian("送达查询", DangQianCaoZuoYuan.quanxian, DangQianCaoZuoYuan.guanliyuan) Then
            ' Enabled is set in both branches, so each button's state comes only from GetQuanXian,
            ' never from the designer default.
            PngButtonLable1.Enabled = True
        Else
            PngButtonLable1.Enabled = False
        End If

        ' Each check passes the button's own designer caption as the permission name, with the
        ' operator's quanxian and guanliyuan. The checks run only in Load, so a changed permission
        ' shows after the form loads again.
        If QuanXianDBO.GetQuanXian("派件去向查询", DangQianCaoZuoYuan.quanxian, DangQianCaoZuoYuan.guanliyuan) Then
            PngButtonLable2.Enabled = True
        Else
            PngButtonLable2.Enabled = False
        End If

        If QuanXianDBO.GetQuanXian("录单", DangQianCaoZuoYuan.quanxian, DangQianCaoZuoYuan.guanliyuan) Then
            PngButtonLable3.Enabled = True
        Else
            PngButtonLable3.Enabled = False
        End If

        If QuanXianDBO.GetQuanXian("签收记录", DangQianCaoZuoYuan.quanxian, DangQianCaoZuoYuan.guanliyuan) Then
            PngButtonLable4.Enabled = True
        Else
            PngButtonLable4.Enabled = False
        End If

        If QuanXianDBO.GetQuanXian("退件单查询", DangQianCaoZuoYuan.quanxian, DangQianCaoZuoYuan.guanliyuan) Then
            PngButtonLable5.Enabled = True
        Else
            PngButtonLable5.Enabled = False
        End If

        If QuanXianDBO.GetQuanXian("揽收件数/快件打包", DangQianCaoZuoYuan.quanxian, DangQianCaoZuoYuan.guanliyuan) Then
            PngButtonLable6.Enabled = True
        Else
            PngButtonLable6.Enabled = False
        End If

        If QuanXianDBO.GetQuanXian("客户及合约信息管理", DangQianCaoZuoYuan.quanxian, DangQianCaoZuoYuan.guanliyuan) Then
            PngButtonLable7.Enabled = True
        Else
            PngButtonLable7.Enabled = False
        End If


    End Sub

    ''' <summary>
    ''' Language event handler; reruns lan() so the text follows a language switch.
    ''' </summary>
    Private Sub changeinlang(ByVal a As Integer)
        lan()
    End Sub
    Private Sub lan()
    End Sub
    ''' <summary>
    ''' Called by the skin event; the string argument is not passed on, and skin() reads the theme
    ''' manager again instead.
    ''' </summary>
    Private Sub changeinskin(ByVal a As String)
        skin()
    End Sub
    Private Sub skin()
        ' Replaces the designer's main_bg, at Load and on each skin change, with the image
        ' GetBackImg(2) returns.
        Me.BackgroundImage = PiFu.GetBackImg(2)
    End Sub

End Class
