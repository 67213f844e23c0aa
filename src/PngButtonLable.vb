''' <summary>
''' PngButton with its caption drawn: CBtnButtonText in CBtnTextColor at CBtnTextAlpha, centred in a
''' band TextGao pixels high along the bottom edge. A click raises Buf79F0tsyw.
''' </summary>
Public Class PngButtonLable
    Inherits PngButton
    Private M7 As Integer = 22 '文字区高度

    Public Event Buf79F0tsyw(ByVal sender As Object, ByVal e As EventArgs)

    Public Property TextGao() As Integer
        Get
            Return M7
        End Get
        Set(ByVal value As Integer)
            M7 = value
            Refresh()
        End Set
    End Property

    Protected Overrides Sub OnClick(ByVal e As EventArgs)
        MyBase.OnClick(e)
        RaiseEvent Buf79F0tsyw(Me, e)
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        If CBtnButtonText = "" Then Return
        Dim quyu As New Rectangle(0, Height - TextGao, Width, TextGao)
        Using bi As New SolidBrush(Color.FromArgb(CBtnTextAlpha, CBtnTextColor)), geshi As New StringFormat
            geshi.Alignment = StringAlignment.Center
            geshi.LineAlignment = StringAlignment.Center
            e.Graphics.DrawString(CBtnButtonText, Font, bi, quyu, geshi)
        End Using
    End Sub
End Class
