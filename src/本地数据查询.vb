''' <summary>
''' Toolbar form whose buttons each open one query form as a tab in Form1.TabControl2. Load
''' subscribes to the shared Skinchange events and enables each button from QuanXianDBO.GetQuanXian,
''' and FormClosing removes those subscriptions. Each tab method keeps a flag and the object
''' returned by TabPages.Add, so a second call re-shows the existing tab instead of adding another.
''' </summary>
Public Class 本地数据查询

#Region "皮肤修改"
    ''' <summary>
    ''' Skinchange's events would otherwise keep referencing this closed form and keep calling its
    ''' handlers. A new delegate instance still removes the earlier one because .NET delegates
    ''' compare equal when they have the same target and method.
    ''' </summary>
    Private Sub 本地数据查询_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        RemoveHandler ShiJianBianHua.ChangesInLanguageed, New EventChanges.ChangesInLanguageedEventHandler(AddressOf wuliu_ChangesInLanguageed)
        RemoveHandler ShiJianBianHua.ChangesInSkined, New EventChanges.ChangesInSkinedEventHandler(AddressOf skin_ChangesInSkined)
    End Sub
    ''' <summary>
    ''' Subscribes first and then applies the current language and skin directly, so the form starts
    ''' in the current state and follows later changes.
    ''' </summary>
    Private Sub 本地数据查询_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        AddHandler ShiJianBianHua.ChangesInLanguageed, New EventChanges.ChangesInLanguageedEventHandler(AddressOf wuliu_ChangesInLanguageed)
        wuliu_ChangesInLanguage()
        AddHandler ShiJianBianHua.ChangesInSkined, New EventChanges.ChangesInSkinedEventHandler(AddressOf skin_ChangesInSkined)
        skin_ChangesInSkin()
        ' Each block checks one permission name against DangQianCaoZuoYuan.quanxian and DangQianCaoZuoYuan.guanliyuan and
        ' sets Enabled for one button. The name checked is the literal string in that block, not
        ' the button's CBtnButtonText.
        If QuanXianDBO.GetQuanXian("揽收", DangQianCaoZuoYuan.quanxian, DangQianCaoZuoYuan.guanliyuan) = True Then
            Me.PngButtonLable1.Enabled = True
        Else : Me.PngButtonLable1.Enabled = False
        End If
        If QuanXianDBO.GetQuanXian("下车", DangQianCaoZuoYuan.quanxian, DangQianCaoZuoYuan.guanliyuan) = True Then
            Me.PngButtonLable2.Enabled = True
        Else : Me.PngButtonLable2.Enabled = False
        End If
        If QuanXianDBO.GetQuanXian("派件", DangQianCaoZuoYuan.quanxian, DangQianCaoZuoYuan.guanliyuan) = True Then
            Me.PngButtonLable3.Enabled = True
        Else : Me.PngButtonLable3.Enabled = False
        End If
        If QuanXianDBO.GetQuanXian("签收", DangQianCaoZuoYuan.quanxian, DangQianCaoZuoYuan.guanliyuan) = True Then
            Me.PngButtonLable4.Enabled = True
        Else : Me.PngButtonLable4.Enabled = False
        End If
        If QuanXianDBO.GetQuanXian("代收到付收件", DangQianCaoZuoYuan.quanxian, DangQianCaoZuoYuan.guanliyuan) = True Then
            Me.PngButtonLable5.Enabled = True
        Else : Me.PngButtonLable5.Enabled = False
        End If
        If QuanXianDBO.GetQuanXian("代收到付到件", DangQianCaoZuoYuan.quanxian, DangQianCaoZuoYuan.guanliyuan) = True Then
            Me.PngButtonLable6.Enabled = True
        Else : Me.PngButtonLable6.Enabled = False
        End If
        If QuanXianDBO.GetQuanXian("手工录单", DangQianCaoZuoYuan.quanxian, DangQianCaoZuoYuan.guanliyuan) = True Then
            Me.PngButtonLable7.Enabled = True
        Else : Me.PngButtonLable7.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Adapter matching the ChangesInLanguageedEventHandler signature. The language number is
    ''' ignored and the whole refresh runs again.
    ''' </summary>
    Private Sub wuliu_ChangesInLanguageed(ByVal language As Integer)
        wuliu_ChangesInLanguage()
    End Sub
    ''' <summary>
    ''' Has no body, so a language change leaves this form unchanged.
    ''' </summary>
    Private Sub wuliu_ChangesInLanguage()

    End Sub
    ''' <summary>
    ''' The background comes from PiFu.GetBackImg with index 2. This runs once on Load and again
    ''' on every skin change.
    ''' </summary>
    Private Sub skin_ChangesInSkin()
        Me.BackgroundImage = PiFu.GetBackImg(2)
    End Sub
    ''' <summary>
    ''' skinPath is ignored, so SkinImg alone decides the image.
    ''' </summary>
    Private Sub skin_ChangesInSkined(ByVal skinPath As String)
        skin_ChangesInSkin()
    End Sub
#End Region

#Region "加载功能窗体"

    ''' <summary>
    ''' Holds the object returned by TabPages.Add. It is typed Object and cast back to TabPage when
    ''' the tab is shown again.
    ''' </summary>
    Public lanshoudaoru_mdi_tabpack As Object
    ''' <summary>
    ''' Starts False. This class never sets it back, so once it is True every call re-shows the
    ''' stored tab instead of creating a new form.
    ''' </summary>
    Public lanshoudaoru_mdi As Boolean
    ''' <summary>
    ''' The first call builds a new 揽收记录查询 and adds it as a tab. Later calls pass the stored object
    ''' to SetToTabPackShow.
    ''' </summary>
    Public Sub lanshoudaoru()
        If lanshoudaoru_mdi = False Then
            Dim wuliu As New 揽收记录查询
            lanshoudaoru_mdi_tabpack = Form1.TabControl2.TabPages.Add(wuliu)
            lanshoudaoru_mdi = True
        Else
            Form1.TabControl2.TabPages.SetToTabPackShow(CType(lanshoudaoru_mdi_tabpack, TabPage))
        End If
    End Sub

    ''' <summary>
    ''' Same once-only pattern as lanshoudaoru, for 下车记录查询.
    ''' </summary>
    Public xiachedaoru_mdi_tabpack As Object
    Public xiachedaoru_mdi As Boolean
    Public Sub xiachedaoru()
        If xiachedaoru_mdi = False Then
            Dim wuliu As New 下车记录查询
            xiachedaoru_mdi_tabpack = Form1.TabControl2.TabPages.Add(wuliu)
            xiachedaoru_mdi = True
        Else
            Form1.TabControl2.TabPages.SetToTabPackShow(CType(xiachedaoru_mdi_tabpack, TabPage))
        End If
    End Sub

    ''' <summary>
    ''' Same once-only pattern, for 派件记录查询.
    ''' </summary>
    Public paijiandaoru_mdi_tabpack As Object
    Public paijiandaoru_mdi As Boolean
    Public Sub paijiandaoru()
        If paijiandaoru_mdi = False Then
            Dim wuliu As New 派件记录查询
            paijiandaoru_mdi_tabpack = Form1.TabControl2.TabPages.Add(wuliu)
            paijiandaoru_mdi = True
        Else
            Form1.TabControl2.TabPages.SetToTabPackShow(CType(paijiandaoru_mdi_tabpack, TabPage))
        End If
    End Sub

    ''' <summary>
    ''' Same once-only pattern, for 签收记录查询.
    ''' </summary>
    Public qianshoudaoru_mdi_tabpack As Object
    Public qianshoudaoru_mdi As Boolean
    Public Sub qianshoudaoru()
        If qianshoudaoru_mdi = False Then
            Dim wuliu As New 签收记录查询
            qianshoudaoru_mdi_tabpack = Form1.TabControl2.TabPages.Add(wuliu)
            qianshoudaoru_mdi = True
        Else
            Form1.TabControl2.TabPages.SetToTabPackShow(CType(qianshoudaoru_mdi_tabpack, TabPage))
        End If
    End Sub

    ''' <summary>
    ''' Same once-only pattern, for 代收到付到件记录查询.
    ''' </summary>
    Public daishoudaofudaoru_mdi_tabpack As Object
    Public daishoudaofudaoru_mdi As Boolean
    Public Sub daishoudaofudaoru()
        If daishoudaofudaoru_mdi = False Then
            Dim wuliu As New 代收到付到件记录查询
            daishoudaofudaoru_mdi_tabpack = Form1.TabControl2.TabPages.Add(wuliu)
            daishoudaofudaoru_mdi = True
        Else
            Form1.TabControl2.TabPages.SetToTabPackShow(CType(daishoudaofudaoru_mdi_tabpack, TabPage))
        End If
    End Sub

    ''' <summary>
    ''' Same once-only pattern, for 代收到付收件记录查询.
    ''' </summary>
    Public shoujiandaishoudaofudaoru_mdi_tabpack As Object
    Public shoujiandaishoudaofudaoru_mdi As Boolean
    Public Sub shoujiandaishoudaofudaoru()
        If shoujiandaishoudaofudaoru_mdi = False Then
            Dim wuliu As New 代收到付收件记录查询
            shoujiandaishoudaofudaoru_mdi_tabpack = Form1.TabControl2.TabPages.Add(wuliu)
            shoujiandaishoudaofudaoru_mdi = True
        Else
            Form1.TabControl2.TabPages.SetToTabPackShow(CType(shoujiandaishoudaofudaoru_mdi_tabpack, TabPage))
        End If
    End Sub

    ''' <summary>
    ''' Same once-only pattern, for 手工录单记录查询. The flag and stored tab are separate from the other
    ''' six pairs, so each query form gets at most one tab.
    ''' </summary>
    Public shougongludandaoru_mdi_tabpack As Object
    Public shougongludandaoru_mdi As Boolean
    Public Sub shougongludandaoru()
        If shougongludandaoru_mdi = False Then
            Dim wuliu As New 手工录单记录查询
            shougongludandaoru_mdi_tabpack = Form1.TabControl2.TabPages.Add(wuliu)
            shougongludandaoru_mdi = True
        Else
            Form1.TabControl2.TabPages.SetToTabPackShow(CType(shougongludandaoru_mdi_tabpack, TabPage))
        End If
    End Sub

#End Region
#Region "界面按钮"
    ''' <summary>
    ''' Each handler forwards a PngButtonLable CBtnClick to one of the Public tab methods, which
    ''' code elsewhere can also call directly.
    ''' </summary>
    Private Sub PngButtonLable1_CBtnClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PngButtonLable1.Buf79F0tsyw
        lanshoudaoru()
    End Sub

    Private Sub PngButtonLable2_CBtnClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PngButtonLable2.Buf79F0tsyw
        xiachedaoru()
    End Sub

    Private Sub PngButtonLable3_CBtnClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PngButtonLable3.Buf79F0tsyw
        paijiandaoru()
    End Sub


    Private Sub PngButtonLable4_CBtnClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PngButtonLable4.Buf79F0tsyw
        qianshoudaoru()
    End Sub

    Private Sub PngButtonLable5_CBtnClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PngButtonLable5.Buf79F0tsyw
        shoujiandaishoudaofudaoru()
    End Sub

    Private Sub PngButtonLable6_CBtnClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PngButtonLable6.Buf79F0tsyw
        daishoudaofudaoru()
    End Sub

    Private Sub PngButtonLable7_CBtnClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PngButtonLable7.Buf79F0tsyw
        shougongludandaoru()
    End Sub
#End Region
End Class
