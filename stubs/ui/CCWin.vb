' Stand-in for CCWin.SkinMain of the CSkin skin library (no registry serves it).
' Form1, 登录, 检查更新, 设置数据库连接 and Excel表格合并 inherit it. It is a plain borderless Form:
' those forms draw their own caption and move themselves. SkinMobile is the one skin member the
' code sets (Form1 turns it off); it is kept and does nothing here.
Namespace CCWin
    Public Class SkinMain
        Inherits System.Windows.Forms.Form

        Public Property SkinMobile As Boolean = True

        Public Sub New()
            Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        End Sub
    End Class
End Namespace
