''' <summary>
''' Eight image buttons along a strip each open one billing-import form as a tab in
''' Form1.TabControl2. Each click handler calls a public opener method. On the first call, that
''' method creates the form, adds it as a tab, keeps the returned tab in a field and sets a flag.
''' Later calls pass the stored tab to SetToTabPackShow instead of building another form. On load
''' the window subscribes to the shared language and skin change events, applies the current skin,
''' and enables each button from a permission lookup for the logged-in user; on closing it
''' unsubscribes.
''' </summary>
Public Class 系统账单导入
    '菜单打开-中转费账单导入
    Public zhongzhuangfei_mdi_tabpack
    ''' <summary>
    ''' False until zhongzhuangfei first runs; this flag and the untyped tab field above work as a
    ''' pair, since the flag is set only right after the tab field receives the result of Add, and
    ''' together they decide between building a new form and reshowing the kept tab.
    ''' </summary>
    Public zhongzhuangfei_mdi As Boolean = False
    ''' <summary>
    ''' Public, so code outside this window can open the same tab and share the one-instance guard
    ''' instead of going through the button.
    ''' </summary>
    Public Sub zhongzhuangfei()
        If zhongzhuangfei_mdi = False Then
            Dim ceshi As New 中转费账单导入
            ' The form itself is handed to TabPages.Add; the returned value, held as Object, is
            ' the handle later passed to SetToTabPackShow.
            zhongzhuangfei_mdi_tabpack = Form1.TabControl2.TabPages.Add(ceshi)
            ' Set only after Add returns, so if Add throws the flag stays False and the next click
            ' tries again.
            zhongzhuangfei_mdi = True
        Else
            ' Second and later calls land here: no new form is built, the stored tab is shown
            ' again.
            Form1.TabControl2.TabPages.SetToTabPackShow(zhongzhuangfei_mdi_tabpack)
        End If

    End Sub
    ''' <summary>
    ''' The seven handlers below follow the same pattern, each calling its own opener with its own
    ''' flag and tab field.
    ''' </summary>
    Private Sub PngButtonLable1_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PngButtonLable1.Buf79F0tsyw
        zhongzhuangfei()
    End Sub

    '菜单打开派件费账单导入
    Public paijianfei_mdi_tabpack
    ''' <summary>
    ''' Same flag and tab pairing as above, guarding a single 派件费账单导入 tab.
    ''' </summary>
    Public paijianfei_mdi As Boolean = False
    Public Sub paijianfei()
        If paijianfei_mdi = False Then
            Dim paijianfei As New 派件费账单导入
            paijianfei_mdi_tabpack = Form1.TabControl2.TabPages.Add(paijianfei)
            paijianfei_mdi = True
        Else
            Form1.TabControl2.TabPages.SetToTabPackShow(paijianfei_mdi_tabpack)
        End If

    End Sub
    Private Sub PngButtonLable2_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PngButtonLable2.Buf79F0tsyw
        paijianfei()
    End Sub

    '菜单打开-特殊派费账单导入
    Public teshupaifei_mdi_tabpack
    ''' <summary>
    ''' Guards a single 特殊派费账单导入 tab.
    ''' </summary>
    Public teshupaifei_mdi As Boolean = False
    Public Sub teshupaifei()
        If teshupaifei_mdi = False Then
            Dim teshupaifei As New 特殊派费账单导入
            teshupaifei_mdi_tabpack = Form1.TabControl2.TabPages.Add(teshupaifei)
            teshupaifei_mdi = True
        Else
            Form1.TabControl2.TabPages.SetToTabPackShow(teshupaifei_mdi_tabpack)
        End If

    End Sub
    Private Sub PngButtonLable3_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PngButtonLable3.Buf79F0tsyw
        teshupaifei()
    End Sub

    '菜单打开-操作费账单导入
    Public caozuofei_mdi_tabpack
    ''' <summary>
    ''' Guards a single 操作费账单导入 tab.
    ''' </summary>
    Public caozuofei_mdi As Boolean = False
    Public Sub caozuofei()
        If caozuofei_mdi = False Then
            Dim caozuofei As New 操作费账单导入
            caozuofei_mdi_tabpack = Form1.TabControl2.TabPages.Add(caozuofei)
            caozuofei_mdi = True
        Else
            Form1.TabControl2.TabPages.SetToTabPackShow(caozuofei_mdi_tabpack)
        End If

    End Sub
    Private Sub PngButtonLable4_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PngButtonLable4.Buf79F0tsyw
        caozuofei()
    End Sub

    '打开派件代收账单。
    Public paijiandaishou_mdi_tabpack
    ''' <summary>
    ''' Guards a single 派件代收账单 tab.
    ''' </summary>
    Public paijiandaishou_mdi As Boolean = False
    Public Sub paijiandaishou()
        If paijiandaishou_mdi = False Then
            Dim paijiandaishou As New 派件代收账单
            paijiandaishou_mdi_tabpack = Form1.TabControl2.TabPages.Add(paijiandaishou)
            paijiandaishou_mdi = True
        Else
            Form1.TabControl2.TabPages.SetToTabPackShow(paijiandaishou_mdi_tabpack)
        End If

    End Sub
    Private Sub PngButtonLable5_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PngButtonLable5.Buf79F0tsyw
        paijiandaishou()
    End Sub


    '打开派件到付账单
    Public paijiandaofu_mdi_tabpack
    ''' <summary>
    ''' Guards a single 派件到付账单导入 tab.
    ''' </summary>
    Public paijiandaofu_mdi As Boolean = False
    Public Sub paijiandaofu()
        If paijiandaofu_mdi = False Then
            Dim paijiandaofu As New 派件到付账单导入
            paijiandaofu_mdi_tabpack = Form1.TabControl2.TabPages.Add(paijiandaofu)
            paijiandaofu_mdi = True
        Else
            Form1.TabControl2.TabPages.SetToTabPackShow(paijiandaofu_mdi_tabpack)
        End If

    End Sub
    Private Sub PngButtonLable6_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PngButtonLable6.Buf79F0tsyw
        paijiandaofu()
    End Sub

    '打开收件代收账单
    Public shoujiandaishou_mdi_tabpack
    ''' <summary>
    ''' Guards a single 收件代收账单导入 tab.
    ''' </summary>
    Public shoujiandaishou_mdi As Boolean = False
    Public Sub shoujiandaishou()
        If shoujiandaishou_mdi = False Then
            Dim shoujiandaishou As New 收件代收账单导入
            shoujiandaishou_mdi_tabpack = Form1.TabControl2.TabPages.Add(shoujiandaishou)
            shoujiandaishou_mdi = True
        Else
            Form1.TabControl2.TabPages.SetToTabPackShow(shoujiandaishou_mdi_tabpack)
        End If

    End Sub
    Private Sub PngButtonLable7_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PngButtonLable7.Buf79F0tsyw
        shoujiandaishou()
    End Sub

    '打开收件到付账单
    Public shoujiandaofu_mdi_tabpack
    ''' <summary>
    ''' Guards a single 发件到付账单导入 tab, opened by the eighth button.
    ''' </summary>
    Public shoujiandaofu_mdi As Boolean = False
    Public Sub shoujiandaofu()
        If shoujiandaofu_mdi = False Then
            Dim shoujiandaofu As New 发件到付账单导入
            shoujiandaofu_mdi_tabpack = Form1.TabControl2.TabPages.Add(shoujiandaofu)
            shoujiandaofu_mdi = True
        Else
            Form1.TabControl2.TabPages.SetToTabPackShow(shoujiandaofu_mdi_tabpack)
        End If

    End Sub
    Private Sub PngButtonLable8_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PngButtonLable8.Buf79F0tsyw
        shoujiandaofu()
    End Sub
    Private Sub 系统账单导入_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The EventChange events outlive this window, so unsubscribing on close stops
        ' ChangeLanguage and ChangeSkin from running for a closed form; a freshly built delegate
        ' still removes the handler because VB matches handlers by method and target.
        RemoveHandler ShiJianBianHua.ChangesInLanguageed, New EventChanges.ChangesInLanguageedEventHandler(AddressOf ChangeLanguage)
        RemoveHandler ShiJianBianHua.ChangesInSkined, New EventChanges.ChangesInSkinedEventHandler(AddressOf ChangeSkin)
    End Sub
    Private Sub 系统账单导入_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Subscribed before the first LoadLanguage and LoadSkin, so a change raised after this
        ' point also reaches the form.
        AddHandler ShiJianBianHua.ChangesInLanguageed, New EventChanges.ChangesInLanguageedEventHandler(AddressOf ChangeLanguage)
        LoadLanguage()
        AddHandler ShiJianBianHua.ChangesInSkined, New EventChanges.ChangesInSkinedEventHandler(AddressOf ChangeSkin)
        LoadSkin()
        '权限
        Dim Qx As Boolean = QuanXianDBO.GetQuanXian(YuYan.GetStr(350), DangQianCaoZuoYuan.quanxian, DangQianCaoZuoYuan.guanliyuan)
        ' Enabled simply mirrors the lookup result: True enables the button, False disables it.
        If Qx = True Then
            Me.PngButtonLable1.Enabled = True
        Else
            Me.PngButtonLable1.Enabled = False
        End If
        Qx = QuanXianDBO.GetQuanXian(YuYan.GetStr(352), DangQianCaoZuoYuan.quanxian, DangQianCaoZuoYuan.guanliyuan)
        If Qx = True Then
            Me.PngButtonLable2.Enabled = True
        Else
            Me.PngButtonLable2.Enabled = False
        End If
        Qx = QuanXianDBO.GetQuanXian(YuYan.GetStr(354), DangQianCaoZuoYuan.quanxian, DangQianCaoZuoYuan.guanliyuan)
        If Qx = True Then
            Me.PngButtonLable3.Enabled = True
        Else
            Me.PngButtonLable3.Enabled = False
        End If
        Qx = QuanXianDBO.GetQuanXian(YuYan.GetStr(356), DangQianCaoZuoYuan.quanxian, DangQianCaoZuoYuan.guanliyuan)
        If Qx = True Then
            Me.PngButtonLable4.Enabled = True
        Else
            Me.PngButtonLable4.Enabled = False
        End If
        Qx = QuanXianDBO.GetQuanXian(YuYan.GetStr(358), DangQianCaoZuoYuan.quanxian, DangQianCaoZuoYuan.guanliyuan)
        If Qx = True Then
            Me.PngButtonLable5.Enabled = True
        Else
            Me.PngButtonLable5.Enabled = False
        End If
        Qx = QuanXianDBO.GetQuanXian(YuYan.GetStr(360), DangQianCaoZuoYuan.quanxian, DangQianCaoZuoYuan.guanliyuan)
        If Qx = True Then
            Me.PngButtonLable6.Enabled = True
        Else
            Me.PngButtonLable6.Enabled = False
        End If
        Qx = QuanXianDBO.GetQuanXian(YuYan.GetStr(362), DangQianCaoZuoYuan.quanxian, DangQianCaoZuoYuan.guanliyuan)
        If Qx = True Then
            Me.PngButtonLable7.Enabled = True
        Else
            Me.PngButtonLable7.Enabled = False
        End If
        Qx = QuanXianDBO.GetQuanXian(YuYan.GetStr(364), DangQianCaoZuoYuan.quanxian, DangQianCaoZuoYuan.guanliyuan)
        ' The last of the eight checks, for the eighth button.
        If Qx = True Then
            Me.PngButtonLable8.Enabled = True
        Else
            Me.PngButtonLable8.Enabled = False
        End If
    End Sub
    '语言包
    Private Sub ChangeLanguage(ByVal languageId As Integer)
        ' languageId is not used; the handler just reruns LoadLanguage.
        LoadLanguage()
    End Sub
    Private Sub LoadLanguage()

    End Sub
    '皮肤背景
    Private Sub LoadSkin()
        ' Replaces the designer's 底部大图 background with the skin image, both at load and on every
        ' skin change.
        BackgroundImage = PiFu.GetBackImg(2)
    End Sub
    Private Sub ChangeSkin(ByVal skinName As String)
        ' skinName is not passed on; LoadSkin fetches the image through PiFu.GetBackImg(2)
        ' each time.
        LoadSkin()
    End Sub
End Class
