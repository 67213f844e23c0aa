''' <summary>
''' Shows a button that opens the spreadsheet-merge dialog, enabled only by a permission check, and
''' keeps the background in step with the parent's skin while open.
''' </summary>
Public Class 工具箱
    Private Sub PngButtonLable1_Click(sender As Object, e As EventArgs) Handles PngButtonLable1.Click
        Dim FRM As New Excel表格合并
        ' Modal: blocks this window until the merge dialog closes.
        FRM.ShowDialog()
        FRM.Dispose()
    End Sub

    Private Sub 工具箱_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Unhooking here stops the parent from calling into this closed form.
        RemoveHandler ShiJianBianHua.ChangesInLanguageed, AddressOf Changesinlanguage
        RemoveHandler ShiJianBianHua.ChangesInSkined, AddressOf ChangesinSkined
    End Sub
    Private Sub 工具箱_Load(sender As Object, e As EventArgs) Handles Me.Load
        AddHandler ShiJianBianHua.ChangesInLanguageed, AddressOf Changesinlanguage
        changesinlanguage()
        AddHandler ShiJianBianHua.ChangesInSkined, AddressOf ChangesinSkined
        changesinSkined()
        If QuanXianDBO.GetQuanXian(SystemQuanxianDBO.工具箱, DangQianCaoZuoYuan.quanxian, DangQianCaoZuoYuan.guanliyuan) Then
            PngButtonLable1.Enabled = True
        Else
            PngButtonLable1.Enabled = False
        End If
    End Sub
    Private Sub changesinlanguage()
    End Sub
    Private Sub changesinSkined()
        ' Replaces the designer's default background on load and on each skin change.
        Me.BackgroundImage = PiFu.GetBackImg(2)
    End Sub

End Class
