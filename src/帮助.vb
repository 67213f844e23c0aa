''' <summary>
''' Toolbar form whose image buttons each start one action: a mail client, a web page, the local
''' help file, or a modal dialog. On load it subscribes to the shared language and skin events on
''' ShiJianBianHua and applies both right away. On closing it removes the same handlers, so the
''' trigger stops calling into a closed form.
''' </summary>
Public Class 帮助


    Private Sub PngButtonLable2_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PngButtonLable2.Buf79F0tsyw
        ' Process.Start passes the mailto URI to the shell's default mail handler; nothing is
        ' caught here, so a machine without one raises an error from the click.
        System.Diagnostics.Process.Start("mailto:feedback@mail.example")
    End Sub

    Private Sub PngButtonLable3_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PngButtonLable3.Buf79F0tsyw
        System.Diagnostics.Process.Start("http://www.support.example/zengquan.php?aaa=Y&bbb=12332Z")
    End Sub

    Private Sub PngButtonLable1_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PngButtonLable1.Buf79F0tsyw
        Try
            ' The help page is looked up beside the executable; a missing file or failed launch is
            ' swallowed, so the click then does nothing.
            System.Diagnostics.Process.Start(Application.StartupPath & "\帮助.htm")
        Catch ex As Exception

        End Try

    End Sub

    Private Sub PngButtonLable5_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PngButtonLable5.Buf79F0tsyw
        ' ShowDialog blocks this toolbar until the dialog closes.
        Dim a = New 关于
        a.ShowDialog()
    End Sub

    Private Sub PngButtonLable6_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PngButtonLable6.Buf79F0tsyw
        Dim b = New 软件许可及服务协议
        b.ShowDialog()
    End Sub

    Private Sub PngButtonLable4_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PngButtonLable4.Buf79F0tsyw
        Dim a = New 检查更新
        a.ShowDialog()
    End Sub

#Region "事件注册"


    Private Sub 帮助_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' A fresh delegate still removes the earlier one, because delegate equality compares
        ' target and method.
        RemoveHandler ShiJianBianHua.ChangesInLanguageed, New EventChanges.ChangesInLanguageedEventHandler(AddressOf Me.LanguageChanged)
        RemoveHandler ShiJianBianHua.ChangesInSkined, New EventChanges.ChangesInSkinedEventHandler(AddressOf Me.SkinChanged)
    End Sub

    Private Sub 帮助_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '将主窗体的 事件处理 附加到 事件触发窗体
        AddHandler ShiJianBianHua.ChangesInLanguageed, New EventChanges.ChangesInLanguageedEventHandler(AddressOf Me.LanguageChanged)
        Me.ApplyLanguage()

        AddHandler ShiJianBianHua.ChangesInSkined, New EventChanges.ChangesInSkinedEventHandler(AddressOf Me.SkinChanged)
        Me.ApplySkin()
    End Sub


#End Region
    ''' <summary>
    ''' The passed value is ignored; ApplyLanguage reapplies everything.
    ''' </summary>
    Private Sub LanguageChanged(ByVal a As System.Int32)
        Me.ApplyLanguage()
    End Sub

    Private Sub ApplyLanguage()
        '语言变化的效果写在这
    End Sub
#Region "皮肤相关"


    '用来变化皮肤的
    '就是改变图片
    Private Sub ApplySkin()
        ' Only the form background follows the skin; the buttons keep their designer images.
        Me.BackgroundImage = PiFu.GetBackImg(2)

    End Sub
    ''' <summary>
    ''' The skin name is ignored because ApplySkin asks SkinManager for the current image.
    ''' </summary>
    Private Sub SkinChanged(ByVal a As System.String)
        ApplySkin()
    End Sub
#End Region

End Class
