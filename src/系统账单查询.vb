Public Class 系统账单查询
    ''' <summary>
    ''' Holds whatever TabPages.Add returned for the transit-bill page; it has no declared type, so
    ''' it is kept as an Object and handed back unchanged to SetToTabPackShow on later clicks.
    ''' </summary>
    Public zhongzhuangfei_mdi_tabpack
    ''' <summary>
    ''' False until the first click adds the page, then True, so repeated clicks reuse the stored
    ''' tab instead of adding a second one.
    ''' </summary>
    Public zhongzhuangfei_mdi As Boolean
    ''' <summary>
    ''' On the first call, creates a 中转费账单查询 form and adds it to Form1's TabControl2; on later
    ''' calls, brings the stored tab forward. The seven methods below repeat this pattern, each with
    ''' its own field pair.
    ''' </summary>
    Sub zhongzhuangfei()
        If zhongzhuangfei_mdi = False Then
            ' The query form is created only on this branch, so while the flag stays True this
            ' toolbar adds no further copies.
            Dim childForm2 As New 中转费账单查询
            zhongzhuangfei_mdi_tabpack = My.Forms.Form1.TabControl2.TabPages.Add(childForm2)
            ' The flag is set only after Add returns, so if Add throws it stays False and the next
            ' click tries to add the page again.
            zhongzhuangfei_mdi = True
        Else
            ' Passes back the exact object saved from the first Add call rather than looking the
            ' page up again.
            My.Forms.Form1.TabControl2.TabPages.SetToTabPackShow(zhongzhuangfei_mdi_tabpack)
        End If
    End Sub
    ''' <summary>
    ''' Button 1 opens the transit-bill page. Each of the other buttons has its own handler that
    ''' calls one of the open-or-show methods above.
    ''' </summary>
    Private Sub PngButtonLable1_ButtonClickedone(sender As Object, e As EventArgs) Handles PngButtonLable1.Buf79F0tsyw
        zhongzhuangfei()
    End Sub
    Public paijianfei_mdi_tabpack
    Public paijianfei_mdi As Boolean
    Sub paijianfei()
        If paijianfei_mdi = False Then
            Dim childForm2 As New 派件费账单查询
            paijianfei_mdi_tabpack = My.Forms.Form1.TabControl2.TabPages.Add(childForm2)
            paijianfei_mdi = True
        Else
            My.Forms.Form1.TabControl2.TabPages.SetToTabPackShow(paijianfei_mdi_tabpack)
        End If
    End Sub
    ''' <summary>
    ''' Button 2 opens the delivery-fee page, which matches the 系统账单_派件费 permission key checked in
    ''' Load.
    ''' </summary>
    Private Sub PngButtonLable2_ButtonClickedone(sender As Object, e As EventArgs) Handles PngButtonLable2.Buf79F0tsyw
        paijianfei()
    End Sub
    Public teshupaifei_mdi_tabpack
    Public teshupaifei_mdi As Boolean
    Sub teshupaifei()
        If teshupaifei_mdi = False Then
            Dim childForm2 As New 特殊派费账单查询
            teshupaifei_mdi_tabpack = My.Forms.Form1.TabControl2.TabPages.Add(childForm2)
            teshupaifei_mdi = True
        Else
            My.Forms.Form1.TabControl2.TabPages.SetToTabPackShow(teshupaifei_mdi_tabpack)
        End If
    End Sub
    ''' <summary>
    ''' Button 3 opens the special-delivery page, whose permission is 系统账单_特殊派费, although its
    ''' designer caption resource is 头部_集散费.
    ''' </summary>
    Private Sub PngButtonLable3_ButtonClickedone(sender As Object, e As EventArgs) Handles PngButtonLable3.Buf79F0tsyw
        teshupaifei()
    End Sub
    Public caozuofei_mdi_tabpack
    Public caozuofei_mdi As Boolean
    Sub caozuofei()
        If caozuofei_mdi = False Then
            Dim childForm2 As New 操作费账单查询
            caozuofei_mdi_tabpack = My.Forms.Form1.TabControl2.TabPages.Add(childForm2)
            caozuofei_mdi = True
        Else
            My.Forms.Form1.TabControl2.TabPages.SetToTabPackShow(caozuofei_mdi_tabpack)
        End If
    End Sub
    ''' <summary>
    ''' Button 4 opens the handling-fee page, and the caption and permission key match it.
    ''' </summary>
    Private Sub PngButtonLable4_ButtonClickedone(sender As Object, e As EventArgs) Handles PngButtonLable4.Buf79F0tsyw
        caozuofei()
    End Sub
    Public paijiandaishou_mdi_tabpack
    Public paijiandaishou_mdi As Boolean
    Sub paijiandaishou()
        If paijiandaishou_mdi = False Then
            Dim childForm2 As New 派件代收账单查询
            paijiandaishou_mdi_tabpack = My.Forms.Form1.TabControl2.TabPages.Add(childForm2)
            paijiandaishou_mdi = True
        Else
            My.Forms.Form1.TabControl2.TabPages.SetToTabPackShow(paijiandaishou_mdi_tabpack)
        End If
    End Sub
    ''' <summary>
    ''' Buttons 5 to 8 open, in order, delivery cash-on-delivery, delivery freight-collect, pickup
    ''' cash-on-delivery and pickup freight-collect pages.
    ''' </summary>
    Private Sub PngButtonLable5_ButtonClickedone(sender As Object, e As EventArgs) Handles PngButtonLable5.Buf79F0tsyw
        paijiandaishou()
    End Sub
    Public paijiandaofu_mdi_tabpack
    Public paijiandaofu_mdi As Boolean
    Sub paijiandaofu()
        If paijiandaofu_mdi = False Then
            Dim childForm2 As New 派件到付账单查询
            paijiandaofu_mdi_tabpack = My.Forms.Form1.TabControl2.TabPages.Add(childForm2)
            paijiandaofu_mdi = True
        Else
            My.Forms.Form1.TabControl2.TabPages.SetToTabPackShow(paijiandaofu_mdi_tabpack)
        End If
    End Sub
    Private Sub PngButtonLable6_ButtonClickedone(sender As Object, e As EventArgs) Handles PngButtonLable6.Buf79F0tsyw
        paijiandaofu()
    End Sub
    Public shoujiandaishou_mdi_tabpack
    Public shoujiandaishou_mdi As Boolean
    Sub shoujiandaishou()
        If shoujiandaishou_mdi = False Then
            Dim childForm2 As New 收件代收账单查询
            shoujiandaishou_mdi_tabpack = My.Forms.Form1.TabControl2.TabPages.Add(childForm2)
            shoujiandaishou_mdi = True
        Else
            My.Forms.Form1.TabControl2.TabPages.SetToTabPackShow(shoujiandaishou_mdi_tabpack)
        End If
    End Sub
    Private Sub PngButtonLable7_ButtonClickedone(sender As Object, e As EventArgs) Handles PngButtonLable7.Buf79F0tsyw
        shoujiandaishou()
    End Sub
    Public shoujiandaofu_mdi_tabpack
    Public shoujiandaofu_mdi As Boolean
    Sub shoujiandaofu()
        If shoujiandaofu_mdi = False Then
            Dim childForm2 As New 收件到付账单查询
            shoujiandaofu_mdi_tabpack = My.Forms.Form1.TabControl2.TabPages.Add(childForm2)
            shoujiandaofu_mdi = True
        Else
            My.Forms.Form1.TabControl2.TabPages.SetToTabPackShow(shoujiandaofu_mdi_tabpack)
        End If
    End Sub
    Private Sub PngButtonLable8_ButtonClickedone(sender As Object, e As EventArgs) Handles PngButtonLable8.Buf79F0tsyw
        shoujiandaofu()
    End Sub


    ''' <summary>
    ''' Detaches the two ShiJianBianHua handlers added in Load. Without this, those events would
    ''' keep a reference to the closed form and keep calling its methods.
    ''' </summary>
    Private Sub 系统账单查询_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        RemoveHandler ShiJianBianHua.ChangesInLanguageed, AddressOf 语言改变
        RemoveHandler ShiJianBianHua.ChangesInSkined, AddressOf 皮肤改变
    End Sub
    ''' <summary>
    ''' Subscribes to language and skin changes and applies both at once, so the form matches the
    ''' current settings immediately instead of waiting for the next change event.
    ''' </summary>
    Private Sub 货物运送单_Load(sender As Object, e As EventArgs) Handles Me.Load
        AddHandler ShiJianBianHua.ChangesInLanguageed, AddressOf 语言改变
        设置语言()
        AddHandler ShiJianBianHua.ChangesInSkined, AddressOf 皮肤改变
        设置皮肤()

        ' Permissions are read only here, once per form instance, so rights changed after loading
        ' do not update the buttons until the form is created again.
        Dim b As Boolean
        ' Each key is checked against the current user's permission set and admin flag, and the
        ' Boolean result goes straight into Enabled, so each button is usable exactly when its key
        ' returns True.
        b = QuanXianDBO.GetQuanXian("系统账单_重中转费", DangQianCaoZuoYuan.quanxian, DangQianCaoZuoYuan.guanliyuan)
        If b = True Then
            Me.PngButtonLable1.Enabled = True
        Else
            Me.PngButtonLable1.Enabled = False
        End If
        b = QuanXianDBO.GetQuanXian("系统账单_派件费", DangQianCaoZuoYuan.quanxian, DangQianCaoZuoYuan.guanliyuan)
        If b = True Then
            Me.PngButtonLable2.Enabled = True
        Else
            Me.PngButtonLable2.Enabled = False
        End If
        b = QuanXianDBO.GetQuanXian("系统账单_特殊派费", DangQianCaoZuoYuan.quanxian, DangQianCaoZuoYuan.guanliyuan)
        If b = True Then
            Me.PngButtonLable3.Enabled = True
        Else
            Me.PngButtonLable3.Enabled = False
        End If
        b = QuanXianDBO.GetQuanXian("系统账单_操作费", DangQianCaoZuoYuan.quanxian, DangQianCaoZuoYuan.guanliyuan)
        If b = True Then
            Me.PngButtonLable4.Enabled = True
        Else
            Me.PngButtonLable4.Enabled = False
        End If
        b = QuanXianDBO.GetQuanXian("系统账单_派件代收", DangQianCaoZuoYuan.quanxian, DangQianCaoZuoYuan.guanliyuan)
        If b = True Then
            Me.PngButtonLable5.Enabled = True
        Else
            Me.PngButtonLable5.Enabled = False
        End If
        b = QuanXianDBO.GetQuanXian("系统账单_派件到付", DangQianCaoZuoYuan.quanxian, DangQianCaoZuoYuan.guanliyuan)
        If b = True Then
            Me.PngButtonLable6.Enabled = True
        Else
            Me.PngButtonLable6.Enabled = False
        End If
        b = QuanXianDBO.GetQuanXian("系统账单_收件代收", DangQianCaoZuoYuan.quanxian, DangQianCaoZuoYuan.guanliyuan)
        If b = True Then
            Me.PngButtonLable7.Enabled = True
        Else
            Me.PngButtonLable7.Enabled = False
        End If

        ' The last key gates button 8, the pickup freight-collect page.
        b = QuanXianDBO.GetQuanXian("系统账单_收件到付", DangQianCaoZuoYuan.quanxian, DangQianCaoZuoYuan.guanliyuan)
        If b = True Then
            Me.PngButtonLable8.Enabled = True
        Else
            Me.PngButtonLable8.Enabled = False
        End If
    End Sub


    ''' <summary>
    ''' The language ID carried by the event is ignored; the handler just reapplies the current
    ''' language.
    ''' </summary>
    Private Sub 语言改变(ByVal dazhouID As Integer)
        设置语言()
    End Sub
    Private Sub 设置语言()


    End Sub

    ''' <summary>
    ''' The skin name from the event is ignored; the current skin is read again from PiFu.
    ''' </summary>
    Private Sub 皮肤改变(ByVal skin As String)
        设置皮肤()
    End Sub
    Private Sub 设置皮肤()
        ' Replaces the background image set by the designer with the one the current skin
        ' supplies, so the toolbar background follows skin changes while the form is open.
        Me.BackgroundImage = PiFu.GetBackImg(2)
    End Sub
End Class
