''' <summary>
''' Works as an image button by swapping its background among three images as the mouse enters,
''' presses, releases and leaves. The text, colour and alpha settings are only stored here, and
''' every setter repaints the control.
''' </summary>
Public Class PngButton
    Private M1 As Image '背景图片Normal模式
    Private M2 As Image '背景图片movin模式
    Private M3 As Image '背景图片down模式
    Private M4 As String = "" '按钮上的文本
    Private M5 As Color = Color.White '按钮上的文本色
    Private M6 As Integer = 255 '按钮文本色不透明度

    Private Sub PngButton_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown

        ' The pressed image stays until the button is released or the pointer leaves.
        Me.BackgroundImage = CBtnanxia

    End Sub
    Private Sub PngButton_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseEnter
        Me.BackgroundImage = CBtnjinru
    End Sub

    Private Sub PngButton_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseLeave
        Me.BackgroundImage = CBtnzhengchang
    End Sub

    Private Sub PngButton_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        ' Releasing returns to the hover image, not the normal one; only MouseLeave restores the
        ' normal image.
        Me.BackgroundImage = CBtnjinru
    End Sub

    Public Property CBtnzhengchang() As Image
        Get
            Return M1
        End Get
        Set(ByVal value As Image)
            ' Storing an image doesn't change BackgroundImage, so a new image appears only at the
            ' next mouse event that selects it.
            M1 = value
            Refresh()
        End Set
    End Property

    Public Property CBtnjinru() As Image
        Get
            Return M2
        End Get
        Set(ByVal value As Image)
            M2 = value
            Refresh()
        End Set
    End Property

    Public Property CBtnanxia() As Image
        Get
            Return M3
        End Get
        Set(ByVal value As Image)
            M3 = value
            Refresh()
        End Set
    End Property
    Public Property CBtnButtonText() As String
        Get
            Return M4
        End Get
        Set(ByVal value As String)
            M4 = value
            Refresh()
        End Set
    End Property
    Public Property CBtnTextColor() As Color
        Get
            Return M5
        End Get
        Set(ByVal value As Color)
            M5 = value
            Refresh()
        End Set
    End Property
    Public Property CBtnTextAlpha() As Integer
        Get
            Return M6
        End Get
        Set(ByVal value As Integer)
            M6 = value
            Refresh()
        End Set

    End Property

End Class
