Public Class 数据统计

    ''' <summary>
    ''' Holds whatever TabPages.Add returned for the daily pickup analysis page. It has no declared
    ''' type, so it is Object, and its only use is being handed back to SetToTabPackShow.
    ''' </summary>
    Public meirilanshou_mdi_tabpack
    ''' <summary>
    ''' Stays False until the first tab has been added. Once True, meirilanshou reuses the stored
    ''' page instead of building a second analysis form.
    ''' </summary>
    Public meirilanshou_mdi As Boolean
    ''' <summary>
    ''' Creates the analysis form and adds it as a tab on the first call, then only brings that same
    ''' tab forward on later calls. The five subs below repeat this pattern, each with its own pair
    ''' of fields.
    ''' </summary>
    Public Sub meirilanshou()

        If meirilanshou_mdi = False Then

            Dim f As New 每日揽件数据分析
            ' The page is stored before the flag is set. If Add throws, the flag stays False and
            ' the next click tries again.
            meirilanshou_mdi_tabpack = Form1.TabControl2.TabPages.Add(f)
            meirilanshou_mdi = True
        Else
            Form1.TabControl2.TabPages.SetToTabPackShow(meirilanshou_mdi_tabpack)
        End If
    End Sub

    ''' <summary>
    ''' The Handles clauses decide which button opens which analysis, not the sub names. Buttons 1
    ''' to 6 run meirilanshou, meiyuelanshou, meiridaoche, meiyuedaoche, meirijinchugan and
    ''' meiyuejinchugan in that order.
    ''' </summary>
    Private Sub PngButtonLable3_Buf79F0tsyw(ByVal sender As Object, ByVal e As System.EventArgs) Handles PngButtonLable1.Buf79F0tsyw
        Call meirilanshou()
    End Sub

    Public meiyuelanshou_mdi_tabpack
    Public meiyuelanshou_mdi As Boolean
    Public Sub meiyuelanshou()

        If meiyuelanshou_mdi = False Then

            Dim f As New 每月揽件数据分析
            meiyuelanshou_mdi_tabpack = Form1.TabControl2.TabPages.Add(f)
            meiyuelanshou_mdi = True
        Else
            Form1.TabControl2.TabPages.SetToTabPackShow(meiyuelanshou_mdi_tabpack)
        End If
    End Sub

    ''' <summary>
    ''' Answers PngButtonLable2, so it opens the monthly pickup analysis.
    ''' </summary>
    Private Sub PngButtonLable4_Buf79F0tsyw(ByVal sender As Object, ByVal e As System.EventArgs) Handles PngButtonLable2.Buf79F0tsyw
        Call meiyuelanshou()
    End Sub

    Public meiridaoche_mdi_tabpack
    Public meiridaoche_mdi As Boolean
    Public Sub meiridaoche()

        If meiridaoche_mdi = False Then

            Dim f As New 每日到车件数据分析
            meiridaoche_mdi_tabpack = Form1.TabControl2.TabPages.Add(f)
            meiridaoche_mdi = True
        Else
            Form1.TabControl2.TabPages.SetToTabPackShow(meiridaoche_mdi_tabpack)
        End If
    End Sub

    ''' <summary>
    ''' Answers PngButtonLable3, so it opens the daily arrival analysis.
    ''' </summary>
    Private Sub PngButtonLable1_Buf79F0tsyw(ByVal sender As Object, ByVal e As System.EventArgs) Handles PngButtonLable3.Buf79F0tsyw
        Call meiridaoche()
    End Sub

    Public meiyuedaoche_mdi_tabpack
    Public meiyuedaoche_mdi As Boolean
    Public Sub meiyuedaoche()

        If meiyuedaoche_mdi = False Then

            Dim f As New 每月到车件数据分析
            meiyuedaoche_mdi_tabpack = Form1.TabControl2.TabPages.Add(f)
            meiyuedaoche_mdi = True
        Else
            Form1.TabControl2.TabPages.SetToTabPackShow(meiyuedaoche_mdi_tabpack)
        End If
    End Sub

    Private Sub PngButtonLable2_Buf79F0tsyw(ByVal sender As Object, ByVal e As System.EventArgs) Handles PngButtonLable4.Buf79F0tsyw
        Call meiyuedaoche()
    End Sub

    Public meirijinchugan_mdi_tabpack
    Public meirijinchugan_mdi As Boolean
    Public Sub meirijinchugan()

        If meirijinchugan_mdi = False Then

            Dim f As New 每日进出港数分析
            meirijinchugan_mdi_tabpack = Form1.TabControl2.TabPages.Add(f)
            meirijinchugan_mdi = True
        Else
            Form1.TabControl2.TabPages.SetToTabPackShow(meirijinchugan_mdi_tabpack)
        End If
    End Sub

    Private Sub PngButtonLable5_Buf79F0tsyw(ByVal sender As Object, ByVal e As System.EventArgs) Handles PngButtonLable5.Buf79F0tsyw
        Call meirijinchugan()
    End Sub

    Public meiyuejinchugan_mdi_tabpack
    Public meiyuejinchugan_mdi As Boolean
    Public Sub meiyuejinchugan()

        If meiyuejinchugan_mdi = False Then

            Dim f As New 每月进出港数分析
            meiyuejinchugan_mdi_tabpack = Form1.TabControl2.TabPages.Add(f)
            meiyuejinchugan_mdi = True
        Else
            Form1.TabControl2.TabPages.SetToTabPackShow(meiyuejinchugan_mdi_tabpack)
        End If
    End Sub

    Private Sub PngButtonLable6_Buf79F0tsyw(ByVal sender As Object, ByVal e As System.EventArgs) Handles PngButtonLable6.Buf79F0tsyw
        Call meiyuejinchugan()
    End Sub

    ''' <summary>
    ''' Detaches the handlers that Load attached, so the shared event source stops holding this form
    ''' and stops calling InitLanguage or InitSkin on it once it has closed.
    ''' </summary>
    Private Sub 数据统计_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        RemoveHandler ShiJianBianHua.ChangesInLanguageed, AddressOf Changes_Languageed
        RemoveHandler ShiJianBianHua.ChangesInSkined, AddressOf Changes_Skined
    End Sub

    Private Sub 数据统计_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Each handler is attached before its Init call runs, so a change raised after this point
        ' is picked up.
        AddHandler ShiJianBianHua.ChangesInLanguageed, AddressOf Changes_Languageed
        Call InitLanguage()
        AddHandler ShiJianBianHua.ChangesInSkined, AddressOf Changes_Skined

        ' Applies the current skin straight away, because Changes_Skined runs only when a later
        ' change raises the event.
        Call InitSkin()

        Dim kk As Boolean

        ' kk is reused for all six checks. Each block calls GetQuanXian with the current user's
        ' quanxian and guanliyuan and enables one button only when the result is True.
        kk = teldalin.QuanXianDBO.GetQuanXian("", DangQianCaoZuoYuan.quanxian, DangQianCaoZuoYuan.guanliyuan)
        If kk = True Then
            PngButtonLable1.Enabled = True
        Else
            PngButtonLable1.Enabled = False
        End If

        kk = teldalin.QuanXianDBO.GetQuanXian("", DangQianCaoZuoYuan.quanxian, DangQianCaoZuoYuan.guanliyuan)
        If kk = True Then
            PngButtonLable2.Enabled = True
        Else
            PngButtonLable2.Enabled = False
        End If

        kk = teldalin.QuanXianDBO.GetQuanXian("", DangQianCaoZuoYuan.quanxian, DangQianCaoZuoYuan.guanliyuan)
        If kk = True Then
            PngButtonLable3.Enabled = True
        Else
            PngButtonLable3.Enabled = False
        End If

        kk = teldalin.QuanXianDBO.GetQuanXian("", DangQianCaoZuoYuan.quanxian, DangQianCaoZuoYuan.guanliyuan)
        If kk = True Then
            PngButtonLable4.Enabled = True
        Else
            PngButtonLable4.Enabled = False
        End If

        kk = teldalin.QuanXianDBO.GetQuanXian("", DangQianCaoZuoYuan.quanxian, DangQianCaoZuoYuan.guanliyuan)
        If kk = True Then
            PngButtonLable5.Enabled = True
        Else
            PngButtonLable5.Enabled = False
        End If

        kk = teldalin.QuanXianDBO.GetQuanXian("", DangQianCaoZuoYuan.quanxian, DangQianCaoZuoYuan.guanliyuan)
        If kk = True Then
            PngButtonLable6.Enabled = True
        Else
            PngButtonLable6.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' LanguageType is not used; the handler just reruns InitLanguage.
    ''' </summary>
    Private Sub Changes_Languageed(ByVal LanguageType As Integer)
        Call InitLanguage()
    End Sub

    Private Sub InitLanguage()

    End Sub

    ''' <summary>
    ''' SKinbm is not used; the background is fetched again through InitSkin.
    ''' </summary>
    Private Sub Changes_Skined(ByVal SKinbm As String)
        Call InitSkin()
    End Sub

    Private Sub InitSkin()
        ' Replaces the background image set in the designer with the one SkinManager returns for
        ' 2. Load calls this and so does each skin change.
        Me.BackgroundImage = PiFu.GetBackImg(2)
    End Sub


End Class
