''' <summary>
''' Lets the user edit, test and save the database connection settings. On load it fills the five
''' text boxes from the "sql" section, decrypting the stored password, then subscribes to language
''' and skin change events and applies both once; closing removes those subscriptions. Test and Save
''' both push the trimmed box values into ShuJuKu through Setsqlxinxi. Testing opens the
''' connection on BackgroundWorker1, records the outcome in k and reports it on the UI thread when
''' the worker completes.
''' </summary>
Public Class 设置数据库连接

    ''' <summary>
    ''' Written in DoWork on the worker thread and read in RunWorkerCompleted, which runs only after
    ''' DoWork has returned.
    ''' </summary>
    Dim k As Boolean
    Sub New()
        ' 此调用是设计器所必需的。
        InitializeComponent()
        '' 在 InitializeComponent() 调用之后添加任何初始化。

    End Sub

    Private Sub me_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        RemoveHandler ShiJianBianHua.ChangesInLanguageed, AddressOf rbqt_ChangesInLanguageed
        RemoveHandler ShiJianBianHua.ChangesInSkined, AddressOf Skined
    End Sub
    Private Sub windownome_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.FormBorderStyle = 1

        '读取数据库设置
        TextBox1.Text = PeiZhi.GetINI("sql", "ip", "")
        TextBox2.Text = PeiZhi.GetINI("sql", "mane", "")
        TextBox3.Text = PeiZhi.GetINI("sql", "zhanghao", "")
        TextBox5.Text = PeiZhi.GetINI("sql", "duankou", "")
        ' The password is decrypted with the same key string used wherever it is written back,
        ' before it is shown masked.
        TextBox4.Text = JieMi(PeiZhi.GetINI("sql", "mima", ""), "0")

        AddHandler ShiJianBianHua.ChangesInLanguageed, AddressOf rbqt_ChangesInLanguageed
        Langed()

        AddHandler ShiJianBianHua.ChangesInSkined, AddressOf Skined
        Skined()

    End Sub
    ''' <summary>
    ''' The integer argument is ignored; any language change reapplies every text.
    ''' </summary>
    Private Sub rbqt_ChangesInLanguageed(ByVal a As Integer)
        Langed()

    End Sub

    ''' <summary>
    ''' Each number selects an entry in the current language table, so Button1 shows entry 4 and
    ''' Label6 entry 12; changing a number changes which text appears.
    ''' </summary>
    Private Sub Langed()
        Me.ToolTip1.SetToolTip(Me.PngButton1, YuYan.GetStr(6))

        Me.Label6.Text = YuYan.GetStr(12)
        Me.Button1.Text = YuYan.GetStr(4)
        Me.Button2.Text = YuYan.GetStr(5)

        Me.Label1.Text = YuYan.GetStr(13)
        Me.Label2.Text = YuYan.GetStr(14)
        Me.Label3.Text = YuYan.GetStr(8)
        Me.Label4.Text = YuYan.GetStr(9)
        Me.Label5.Text = YuYan.GetStr(15)


    End Sub

    Private Sub Skined()
        Me.BackgroundImage = PiFu.GetBackImg(3)
    End Sub

    ''' <summary>
    ''' Overload whose signature matches ChangesInSkined; the style is ignored and background image
    ''' 3 is reloaded.
    ''' </summary>
    Private Sub Skined(style As String)
        Skined()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        k = False

        ''测试连接数据库
        ShuJuKu.Setsqlxinxi(Trim(TextBox1.Text), Trim(TextBox5.Text), Trim(TextBox3.Text), Trim(TextBox2.Text), Trim(TextBox4.Text))
        ' A click while a test is running still updates ShuJuKu's settings, but no second run is
        ' started.
        Me.BackgroundWorker1.WorkerReportsProgress = True
        Me.BackgroundWorker1.WorkerSupportsCancellation = True
        '判断线程工作者是否正在执行其他任务 
        If (Not Me.BackgroundWorker1.IsBusy) Then
            ' 开始执行后台操作 
            Call Me.BackgroundWorker1.RunWorkerAsync()
        End If

    End Sub

    Private Sub BackgroundWorker1_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        If ShuJuKu.Openjhdb Then
            k = True
        Else
            k = False
        End If
    End Sub

    Private Sub BackgroundWorker1_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        If k = True Then
            ' A successful test also saves, so it has the same effect as Save.
            ShuJuKu.SaveData()     '保存数据库系表默认内容
            Dim qrcf As New 提示("连接成功，数据已经保存！", "C")
            qrcf.TopMost = True
            qrcf.ShowDialog()
        Else
            Dim qrcf As New 提示("连接失败！", "C")
            qrcf.TopMost = True
            qrcf.ShowDialog()
        End If

    End Sub


    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        '保存设置
        ShuJuKu.Setsqlxinxi(Trim(TextBox1.Text), Trim(TextBox5.Text), Trim(TextBox3.Text), Trim(TextBox2.Text), Trim(TextBox4.Text))
        ' Saves without testing, so settings that cannot connect are stored too.
        ShuJuKu.SaveData()
    End Sub

    Private Sub PngButton1_MouseClick(sender As Object, e As MouseEventArgs) Handles PngButton1.MouseClick
        Me.Close()
    End Sub

    ''令现在窗口可以拖动
    Private Sub Label6_MouseDown(sender As Object, e As MouseEventArgs) Handles Label6.MouseDown
        ' Dragging starts only from the title label, only with the left button and only when not
        ' maximized.
        If e.Button = Windows.Forms.MouseButtons.Left And Me.WindowState <> FormWindowState.Maximized Then
            Call MoveForm()
        End If
    End Sub

    Private Sub MoveForm()
        ReleaseCapture()
        ' Sent after ReleaseCapture so the label no longer holds the mouse when the window handles
        ' the message.
        SendMessage(Me.Handle, &HA1, 2, 0)
    End Sub

    <System.Runtime.InteropServices.DllImportAttribute("user32.dll")> _
    Public Shared Function ReleaseCapture() As Boolean
    End Function
    <System.Runtime.InteropServices.DllImportAttribute("user32.dll")> _
    Public Shared Function SendMessage(ByVal hWnd As IntPtr, ByVal Msg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
    End Function

End Class
