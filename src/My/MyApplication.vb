Namespace My
    ''' <summary>
    ''' The start: the globals of 模块 first, then 登录. 登录 shows Form1 and closes itself, so the
    ''' program lives until the last form closes (Form1's closing ends it with End). An error that
    ''' escapes a handler is written to the log and the program goes on, as Windows Forms does.
    ''' </summary>
    Partial Friend Class MyApplication
        Public Sub New()
            MyBase.New(ApplicationServices.AuthenticationMode.Windows)
            Me.IsSingleInstance = False
            Me.EnableVisualStyles = True
            Me.SaveMySettingsOnExit = False
            Me.ShutdownStyle = ApplicationServices.ShutdownMode.AfterAllFormsClose
        End Sub

        Protected Overrides Sub OnCreateMainForm()
            AddHandler System.Windows.Forms.Application.ThreadException, AddressOf CuoWu
            模块.ChuShiHua()
            Me.MainForm = Global.teldalin.My.Forms.登录
        End Sub

        Private Sub CuoWu(ByVal sender As Object, ByVal e As System.Threading.ThreadExceptionEventArgs)
            MeDeBug.WriterLog(e.Exception.ToString())
        End Sub
    End Class
End Namespace
