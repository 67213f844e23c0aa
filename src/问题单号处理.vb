Public Class 问题单号处理

    ''' <summary>
    ''' Holds whatever TabPages.Add returned for the 交单未作揽收 page. It is read back only to reshow
    ''' that page, so it must stay set once the flag below is True.
    ''' </summary>
    Public jiaodanweilanshou_mdi_tabpack As Object
    ''' <summary>
    ''' False until the first open. Nothing in this class sets it back, so after one open every
    ''' later call takes the reshow branch.
    ''' </summary>
    Public jiaodanweilanshou_mdi As Boolean
    ''' <summary>
    ''' Opens the page once and afterwards only brings it forward. On the first call the flag is
    ''' False, so a new 交单未作揽收 is added to Form1's TabControl2 and recorded. On the second call the
    ''' flag is True, so the stored reference goes to SetToTabPackShow and no second copy is made.
    ''' </summary>
    Public Sub jiaodanweilanshou()
        If Not jiaodanweilanshou_mdi Then
            Dim nc As New 交单未作揽收
            jiaodanweilanshou_mdi_tabpack = My.Forms.Form1.TabControl2.TabPages.Add(nc)
            ' The flag is set only after Add returns, so if Add throws, the flag stays False and
            ' the next click tries to create the page again.
            jiaodanweilanshou_mdi = True
        Else
            My.Forms.Form1.TabControl2.TabPages.SetToTabPackShow(jiaodanweilanshou_mdi_tabpack)
        End If
    End Sub
    ''' <summary>
    ''' Its Handles clause, not its name, binds it to PngButtonLable1, the one button that
    ''' Form1_Load may disable by permission.
    ''' </summary>
    Private Sub PngButtonLable2_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PngButtonLable1.Buf79F0tsyw
        jiaodanweilanshou()
    End Sub


    Public shoujianweijiao_mdi_tabpack As Object
    Public shoujianweijiao_mdi As Boolean
    ''' <summary>
    ''' Uses the same open-once pattern for 收件未交单. Each page type has its own pair of fields, so
    ''' opening one page never marks another as open.
    ''' </summary>
    Public Sub shoujianweijiao()
        If Not shoujianweijiao_mdi Then
            Dim nc As New 收件未交单
            shoujianweijiao_mdi_tabpack = My.Forms.Form1.TabControl2.TabPages.Add(nc)
            shoujianweijiao_mdi = True
        Else
            My.Forms.Form1.TabControl2.TabPages.SetToTabPackShow(shoujianweijiao_mdi_tabpack)
        End If
    End Sub
    ''' <summary>
    ''' Handles PngButtonLable2. Up to PngButtonLable4_ButtonClick_1, each handler serves the button
    ''' numbered one lower than its name.
    ''' </summary>
    Private Sub PngButtonLable3_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PngButtonLable2.Buf79F0tsyw
        shoujianweijiao()
    End Sub


    Public daishoudaofuxiacheweijiaoo_mdi_tabpack As Object
    Public daishoudaofuxiacheweijiaoo_mdi As Boolean
    ''' <summary>
    ''' Uses the same open-once pattern for the 未交代收到付_按下车 page.
    ''' </summary>
    Public Sub daishoudaofuxiacheweijiaoo()
        If Not daishoudaofuxiacheweijiaoo_mdi Then
            Dim nc As New 未交代收到付_按下车
            daishoudaofuxiacheweijiaoo_mdi_tabpack = My.Forms.Form1.TabControl2.TabPages.Add(nc)
            daishoudaofuxiacheweijiaoo_mdi = True
        Else
            My.Forms.Form1.TabControl2.TabPages.SetToTabPackShow(daishoudaofuxiacheweijiaoo_mdi_tabpack)
        End If
    End Sub
    Private Sub PngButtonLable4_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PngButtonLable3.Buf79F0tsyw
        daishoudaofuxiacheweijiaoo()
    End Sub


    Public daishoudaofuzhangdanweijiao_mdi_tabpack As Object
    Public daishoudaofuzhangdanweijiao_mdi As Boolean
    ''' <summary>
    ''' Uses the same open-once pattern for the 未交代收到付_按账单 page, opened from PngButtonLable4.
    ''' </summary>
    Public Sub daishoudaofuzhangdanweijiao()
        If Not daishoudaofuzhangdanweijiao_mdi Then
            Dim nc As New 未交代收到付_按账单
            daishoudaofuzhangdanweijiao_mdi_tabpack = My.Forms.Form1.TabControl2.TabPages.Add(nc)
            daishoudaofuzhangdanweijiao_mdi = True
        Else
            My.Forms.Form1.TabControl2.TabPages.SetToTabPackShow(daishoudaofuzhangdanweijiao_mdi_tabpack)
        End If
    End Sub
    Private Sub PngButtonLable4_ButtonClick_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PngButtonLable4.Buf79F0tsyw
        daishoudaofuzhangdanweijiao()
    End Sub

    Public paijianweiqianshou_mdi_tabpack As Object
    Public paijianweiqianshou_mdi As Boolean
    Public Sub paijianweiqianshou()
        If Not paijianweiqianshou_mdi Then
            Dim nc As New 派件未签收单号
            paijianweiqianshou_mdi_tabpack = My.Forms.Form1.TabControl2.TabPages.Add(nc)
            paijianweiqianshou_mdi = True
        Else
            My.Forms.Form1.TabControl2.TabPages.SetToTabPackShow(paijianweiqianshou_mdi_tabpack)
        End If
    End Sub
    ''' <summary>
    ''' From here on, handler names match the buttons they handle.
    ''' </summary>
    Private Sub PngButtonLable5_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PngButtonLable5.Buf79F0tsyw
        paijianweiqianshou()
    End Sub

    Public daishoudaofujiaodan_mdi_tabpack As Object
    Public daishoudaofujiaodan_mdi As Boolean
    Public Sub daishoudaofujiaodan()
        If Not daishoudaofujiaodan_mdi Then
            Dim nc As New 提交代收到付单
            daishoudaofujiaodan_mdi_tabpack = My.Forms.Form1.TabControl2.TabPages.Add(nc)
            daishoudaofujiaodan_mdi = True
        Else
            My.Forms.Form1.TabControl2.TabPages.SetToTabPackShow(daishoudaofujiaodan_mdi_tabpack)
        End If
    End Sub
    Private Sub PngButtonLable6_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PngButtonLable6.Buf79F0tsyw
        daishoudaofujiaodan()
    End Sub


    Public daishoudaofujiaodanjilu_mdi_tabpack As Object
    Public daishoudaofujiaodanjilu_mdi As Boolean
    ''' <summary>
    ''' Uses the same open-once pattern for 代收到付交单记录, opened from PngButtonLable7.
    ''' </summary>
    Public Sub daishoudaofujiaodanjilu()
        If Not daishoudaofujiaodanjilu_mdi Then
            Dim nc As New 代收到付交单记录
            daishoudaofujiaodanjilu_mdi_tabpack = My.Forms.Form1.TabControl2.TabPages.Add(nc)
            daishoudaofujiaodanjilu_mdi = True
        Else
            My.Forms.Form1.TabControl2.TabPages.SetToTabPackShow(daishoudaofujiaodanjilu_mdi_tabpack)
        End If
    End Sub
    Private Sub PngButtonLable7_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PngButtonLable7.Buf79F0tsyw
        daishoudaofujiaodanjilu()
    End Sub


#Region "双语放上面不然报错"


    ''' <summary>
    ''' Detaches both handlers that Form1_Load attached. Without this, the global event object would
    ''' keep the closed form reachable and keep calling its language and skin routines.
    ''' </summary>
    Private Sub 问题单号处理_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        RemoveHandler ShiJianBianHua.ChangesInLanguageed, AddressOf Me.ChangesInLanguageed
        RemoveHandler ShiJianBianHua.ChangesInSkined, AddressOf skinChange


    End Sub

    ''' <summary>
    ''' Each handler is attached and then applied at once, so the form starts with the current
    ''' language and skin instead of waiting for the next change.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        AddHandler ShiJianBianHua.ChangesInLanguageed, AddressOf Me.ChangesInLanguageed
        SetAllLanguage()

        AddHandler ShiJianBianHua.ChangesInSkined, AddressOf skinChange
        setSkinChange()

        ' Only PngButtonLable1 depends on this check. The other six buttons keep the enabled state
        ' set in the designer.
        If QuanXianDBO.GetQuanXian("问题单号处理", DangQianCaoZuoYuan.quanxian, DangQianCaoZuoYuan.guanliyuan) Then
            PngButtonLable1.Enabled = True
        Else
            PngButtonLable1.Enabled = False
        End If

    End Sub
#End Region

#Region "语言转换-ChangesInLanguageed   "

    ''' <summary>
    ''' Lang is not read; every language change just reruns SetAllLanguage, the same routine Load
    ''' calls.
    ''' </summary>
    Private Sub ChangesInLanguageed(ByVal Lang As Integer)
        SetAllLanguage()
    End Sub

    Private Sub SetAllLanguage()
    End Sub

#End Region

    '皮肤转换-ChangesInSkined   
    Private Sub skinChange(ByVal skName As String)
        ' skName is not read; the image always comes from the skin manager's current state.
        setSkinChange()
    End Sub

    '皮肤转换-ChangesInSkined    设置图片
    Private Sub setSkinChange()
        ' Both the initial load and every later skin change set the background through this one
        ' line.
        Me.BackgroundImage = PiFu.GetBackImg(2) 'ChangesInSkined Form事件
    End Sub


End Class
