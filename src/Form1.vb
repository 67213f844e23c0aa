Partial Public Class Form1
    Inherits CCWin.SkinMain

    ''' <summary>
    ''' Together with SendMessage, this lets a borderless window be dragged or resized by the
    ''' system. Releasing mouse capture first makes Windows treat the next message as a button press
    ''' on the window's own frame.
    ''' </summary>
    Declare Function ReleaseCapture Lib "user32.dll" Alias "ReleaseCapture" () As Boolean
    ''' <summary>
    ''' Win32 SendMessage with integer parameters. It is used only with message &amp;HA1, the
    ''' non-client left-button-down message, where wParam carries the hit-test code.
    ''' </summary>
    Declare Function SendMessage Lib "user32.dll" Alias "SendMessage" (ByVal hWnd As IntPtr, ByVal Msg As Int32, ByVal wParam As Int32, ByVal lParam As Int32) As Int32
    '更新用到的变量
    Dim netfilename As String '网络文件名
    Dim Netpath As String '网络路径
    Dim m_xmldocg As New System.Xml.XmlDocument '全局XML文档

    ''' <summary>
    ''' Base address put in front of every relative file name that DownNetFile requests. It is
    ''' resolved once, when the form is constructed.
    ''' </summary>
    Dim Updatefilesurl As String = jiamifanhuivalue(2222)
    ''' <summary>
    ''' Local root that DownNetFile puts in front of the downloaded file name. While it is empty,
    ''' the saved path is relative to the process's current directory.
    ''' </summary>
    Dim Mypath As String = ""   '本地路径
    Dim downflag As Boolean = False   '标记是否全部下载完成
    ''' <summary>
    ''' Both times start at Now in Form1_Load. newdowntime is later overwritten by the time read
    ''' from the database, and the expiry check compares it with the local clock.
    ''' </summary>
    Dim olddowntime As Date = Nothing  '记录旧的下载时间
    Dim newdowntime As Date = Nothing
    Private loginflag As Boolean
    Dim m_WinState As Boolean = True  '记录是否更新

    ''' <summary>
    ''' Which window edge or corner the mouse is over. Form1_MouseMove picks the value and
    ''' ResizeWindow turns it into a hit-test code.
    ''' </summary>
    Enum ResizeDirection   '定义重置方向的选项
        None
        Left
        TopLeft
        Top
        TopRight
        Right
        BottomRight
        Bottom
        BottomLeft
    End Enum
    Dim _resizeDir As ResizeDirection = ResizeDirection.None '重置方向属性

    ''' <summary>
    ''' The GetTabRegion handler is attached after InitializeComponent, because TabControl1 does not
    ''' exist before that call runs.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        AddHandler TabControl1.GetTabRegion, AddressOf TabControl1_GetTabRegion
    End Sub

    ''' <summary>
    ''' The module tabs keep the control's own tab outline, so the points are left as given.
    ''' </summary>
    Private Sub TabControl1_GetTabRegion(ByVal sender As Object, ByVal e As TabControl.GetTabRegionEventArgs)
    End Sub

    ''' <summary>
    ''' Setting the direction also sets the form cursor, so hovering over a 6-pixel border at once
    ''' shows the matching double arrow. None restores the default cursor.
    ''' </summary>
    Property resizeDir() As ResizeDirection   '让窗体能够向任意方向缩放的属性
        Get
            Return _resizeDir
        End Get
        Set(ByVal value As ResizeDirection)
            _resizeDir = value
            Select Case _resizeDir
                Case ResizeDirection.Left, ResizeDirection.Right
                    Me.Cursor = Cursors.SizeWE
                Case ResizeDirection.Top, ResizeDirection.Bottom
                    Me.Cursor = Cursors.SizeNS
                Case ResizeDirection.BottomLeft, ResizeDirection.TopRight
                    Me.Cursor = Cursors.SizeNESW
                Case ResizeDirection.TopLeft, ResizeDirection.BottomRight
                    Me.Cursor = Cursors.SizeNWSE
                Case Else
                    Me.Cursor = Cursors.Default
            End Select
        End Set
    End Property
    ''' <summary>
    ''' A faked left-button press on the caption hit-test code 2 hands the drag to Windows, which
    ''' moves the window until the button is released. ReleaseCapture must come first, or the
    ''' control that got the MouseDown would keep the mouse.
    ''' </summary>
    Private Sub MoveWindow()   '用来移动窗体的方法，通过发送一个捕捉消息给窗体系统
        ReleaseCapture()
        SendMessage(Me.Handle, &HA1, 2, 0)
    End Sub

    ''' <summary>
    ''' Maps the direction to the Windows hit-test code for that edge (10 left, 11 right, 12 top, 15
    ''' bottom, 13/14/16/17 corners) and sends it the same way as MoveWindow, so Windows runs a
    ''' native resize drag. None leaves Rtn at -1 and nothing is sent, so a click away from the
    ''' border does nothing.
    ''' </summary>
    Private Sub ResizeWindow(ByVal direction As ResizeDirection)  '缩放窗体
        Dim Rtn As Integer = -1  '表示检测完毕和光标无关   
        Select Case direction    '使用select case语句通过选项决定数值
            Case ResizeDirection.Top
                Rtn = 12
            Case ResizeDirection.TopLeft
                Rtn = 13
            Case ResizeDirection.Left
                Rtn = 10
            Case ResizeDirection.BottomLeft
                Rtn = 16
            Case ResizeDirection.Bottom
                Rtn = 15
            Case ResizeDirection.BottomRight
                Rtn = 17
            Case ResizeDirection.Right
                Rtn = 11
            Case ResizeDirection.TopRight
                Rtn = 14
        End Select
        If (Not Rtn = -1) Then  '发送消息给窗体系统  
            ReleaseCapture()
            SendMessage(Me.Handle, &HA1, Rtn, 0)
        End If
    End Sub

    ''' <summary>
    ''' The caption panel covers the top of the form, so a left press here drags the window. It is
    ''' skipped when maximized, because the window then fills the working area.
    ''' </summary>
    Private Sub pnlCaption_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pnlCaption.MouseDown
        If (e.Button = MouseButtons.Left And Not Me.WindowState = FormWindowState.Maximized) Then
            MoveWindow()      '只有在窗体不是最大化的情况下，鼠标按下时触发移动窗口的方法
        End If
    End Sub

    ''' <summary>
    ''' Resets the direction so a cursor left over from the form border does not stay as a resize
    ''' arrow once the mouse is over the caption.
    ''' </summary>
    Private Sub pnlCaption_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pnlCaption.MouseMove
        resizeDir = ResizeDirection.None    '当鼠标在窗体上移动时重置检测缩放窗体的方向为无，不缩放
    End Sub

    ''' <summary>
    ''' Both handlers were attached in Form1_Load and are detached here, before the process ends, so
    ''' the shared event sources hold no reference to this form. End then stops the whole
    ''' application, not just this window.
    ''' </summary>
    Private Sub Form1_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        RemoveHandler ShiJianBianHua.ChangesInLanguageed, AddressOf Me.CName
        RemoveHandler ShiJianBianHua.ChangesInSkined, AddressOf Me.SkinName

        Me.Hide()
        End
    End Sub

    ''' <summary>
    ''' Starts a resize only if Form1_MouseMove has already placed the cursor in a border zone. With
    ''' None, ResizeWindow sends nothing.
    ''' </summary>
    Private Sub Form1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        If (e.Button = MouseButtons.Left And Not Me.WindowState = FormWindowState.Maximized) Then
            ResizeWindow(resizeDir)
        End If
    End Sub

    ''' <summary>
    ''' Corners are tested before edges, so a point that lies in two zones counts as the corner.
    ''' Example: on a 1020x712 form, (3, 709) has X&lt;6 and Y&gt;706, giving BottomLeft rather than
    ''' Left; (1016, 300) passes only X&gt;1014, giving Right.
    ''' </summary>
    Private Sub Form1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        If (e.Location.X < 6) And (e.Location.Y < 6) Then '检测鼠标光标是否在窗体的某个位置，然后设置相应的光标
            resizeDir = ResizeDirection.TopLeft          '如果要为窗体增加一个可移动缩放的边框的话      
        ElseIf (e.Location.X < 6) And (e.Location.Y > Me.Height - 6) Then   '那么那个边框的宽度就是6
            resizeDir = ResizeDirection.BottomLeft
        ElseIf (e.Location.X > Me.Width - 6) And (e.Location.Y > Me.Height - 6) Then
            resizeDir = ResizeDirection.BottomRight
        ElseIf (e.Location.X > Me.Width - 6) And (e.Location.Y < 6) Then
            resizeDir = ResizeDirection.TopRight
        ElseIf (e.Location.X < 6) Then
            resizeDir = ResizeDirection.Left
        ElseIf (e.Location.X > Me.Width - 6) Then
            resizeDir = ResizeDirection.Right
        ElseIf (e.Location.Y < 6) Then
            resizeDir = ResizeDirection.Top
        ElseIf (e.Location.Y > Me.Height - 6) Then
            resizeDir = ResizeDirection.Bottom
        Else     '如果不在最外边的范围，设置成无
            resizeDir = ResizeDirection.None
        End If
    End Sub

    ''' <summary>
    ''' True between a left press on the status strip and its release, so that MouseLeave knows
    ''' whether a resize was in progress.
    ''' </summary>
    Dim m_WinStatus As Boolean   '标记窗体是否在缩放状态
    ''' <summary>
    ''' The status strip sits on the bottom edge and hides the form's own bottom border, so a resize
    ''' must also be startable from its events.
    ''' </summary>
    Private Sub BottomPanel_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles StatusStrip1.MouseDown
        If (e.Button = MouseButtons.Left And Not Me.WindowState = FormWindowState.Maximized) Then
            ResizeWindow(resizeDir)
            m_WinStatus = True  '如果窗体处于缩放状态置成真
        End If
    End Sub

    Private Sub BottomPanel_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles StatusStrip1.MouseUp
        resizeDir = ResizeDirection.None
        m_WinStatus = False   '窗体鼠标弹起，不是缩放状态
    End Sub

    ''' <summary>
    ''' Clears the direction only while a press is active; otherwise the hover direction is left
    ''' alone.
    ''' </summary>
    Private Sub BottomPanel_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles StatusStrip1.MouseLeave
        If (m_WinStatus = True) Then
            resizeDir = ResizeDirection.None   '鼠标离开重置方向不缩放
        End If
    End Sub

    ''' <summary>
    ''' Only the bottom-right corner of the strip sets a direction. The other border zones return
    ''' and keep whatever value was last set, and the inner area sets None. Example: on a 1020x26
    ''' strip, the mouse at (1017, 22) passes X&gt;1014 and Y&gt;20 and yields BottomRight.
    ''' </summary>
    Private Sub BottomPanel_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles StatusStrip1.MouseMove
        If (e.Location.X < 6) And (e.Location.Y < 6) Then
            Return
        ElseIf (e.Location.X < 6) And (e.Location.Y > StatusStrip1.Height - 6) Then
            Return
        ElseIf (e.Location.X > StatusStrip1.Width - 6) And (e.Location.Y > StatusStrip1.Height - 6) Then
            resizeDir = ResizeDirection.BottomRight
        ElseIf (e.Location.X > StatusStrip1.Width - 6) And (e.Location.Y < 6) Then
            Return
        ElseIf (e.Location.X < 6) Then
            Return
        ElseIf (e.Location.X > StatusStrip1.Width - 6) Then
            Return
        ElseIf (e.Location.Y < 6) Then
            Return
        ElseIf (e.Location.Y > StatusStrip1.Height - 6) Then
            Return
        Else
            resizeDir = ResizeDirection.None
        End If
    End Sub


    ''' <summary>
    ''' Lets the title label drag the window too, because mouse presses on the label do not reach
    ''' the caption panel underneath.
    ''' </summary>
    Private Sub Label6_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label6.MouseDown
        If (e.Button = MouseButtons.Left And Not Me.WindowState = FormWindowState.Maximized) Then
            MoveWindow()
        End If
    End Sub

    ''' <summary>
    ''' Each module has three members: an instance created with the form, the object returned by
    ''' TabPages.Add, and a flag set once the tab is added so Form1_Load never adds it twice. The
    ''' home page goes to TabControl2 and the other modules to TabControl1.
    ''' </summary>
    Public shouye_mdi_tabpack As Object    '标记主窗体
    Public shouye_mdi As Boolean = False    '标记主窗体
    Public mymdi_jichushuju As New 基础数据
    Public jichushuju_mdi_tabpack As Object
    Public jichushuju_mdi As Boolean = False
    Public mymdi_daochecaozuo As New 本地数据导入
    Public daochecaozuo_mdi_tabpack As Object
    Public daochecaozuo_mdi As Boolean = False
    Public mymdi_paijiancaozuo As New 系统账单导入
    Public paijiancaozuo_mdi_tabpack As Object
    Public paijiancaozuo_mdi As Boolean = False
    Public mymdi_shoujiancaozuo As New 问题单号处理
    Public shoujiancaozuo_mdi_tabpack As Object
    Public shoujiancaozuo_mdi As Boolean = False
    Public mymdi_daishoudaofu As New 数据统计
    Public daishoudaofu_mdi_tabpack As Object
    Public daishoudaofu_mdi As Boolean = False
    Public mymdi_shujuchaxun As New 单号跟踪
    Public shujuchaxun_mdi_tabpack As Object
    Public shujuchaxun_mdi As Boolean = False
    Public mymdi_bendishujuchaxun As New 本地数据查询
    Public bendishujuchaxun_mdi_tabpack As Object
    Public bendishujuchaxun_mdi As Boolean = False
    Public mymdi_xitongzhangdanchaxun As New 系统账单查询
    Public xitongzhangdanchaxun_mdi_tabpack As Object
    Public xitongzhangdanchaxun_mdi As Boolean = False
    Public mymdi_bangzhu As New 帮助
    Public bangzhu_mdi_tabpack As Object
    Public bangzhu_mdi As Boolean = False
    Public mymdi_gongjuxiang As New 工具箱
    Public gongjuxiang_mdi_tabpack As Object
    Public gongjuxiang_mdi As Boolean = False
    Private saveflag1 As Boolean
    Private saveflag2 As Boolean
    Private savestr1 As String
    Private savestr2 As String
    Private savestr3 As String
    Private savestr4 As String
    Private savestr5 As String
    Private savestr6 As String
    Private endflag As Boolean = False

    ''' <summary>
    ''' Builds the window once the user is known. The home and help tabs are always added; every
    ''' other module tab is added only when QuanXianDBO.GetQuanXian approves its key for the user's
    ''' permission and admin values. Then the language and skin handlers are attached and applied
    ''' once, so the first texts and colors match the current settings, and the session check timer
    ''' starts.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Maximizing a borderless form would otherwise cover the taskbar, so this limits it to the
        ' working area of the current screen.
        Me.MaximizedBounds = Screen.GetWorkingArea(Me)
        Me.ToolStripStatusLabel1.Text = "当前时间：" + Now.ToString
        Me.SkinMobile = False
        If shouye_mdi = False Then
            Dim shouyefrm1 As New 首页
            shouye_mdi_tabpack = TabControl2.TabPages.Add(shouyefrm1)
            shouye_mdi = True
        End If
        If bangzhu_mdi = False Then
            bangzhu_mdi_tabpack = TabControl1.TabPages.Add(mymdi_bangzhu)
            bangzhu_mdi = True
        End If
        If QuanXianDBO.GetQuanXian(jiamifanhuivalue(3480), DangQianCaoZuoYuan.quanxian, DangQianCaoZuoYuan.guanliyuan) Then
            If xitongzhangdanchaxun_mdi = False Then
                xitongzhangdanchaxun_mdi_tabpack = TabControl1.TabPages.Add(mymdi_xitongzhangdanchaxun)
                xitongzhangdanchaxun_mdi = True
            End If
        End If
        If QuanXianDBO.GetQuanXian(jiamifanhuivalue(3488), DangQianCaoZuoYuan.quanxian, DangQianCaoZuoYuan.guanliyuan) Then
            If bendishujuchaxun_mdi = False Then
                bendishujuchaxun_mdi_tabpack = TabControl1.TabPages.Add(mymdi_bendishujuchaxun)
                bendishujuchaxun_mdi = True
            End If
        End If
        If QuanXianDBO.GetQuanXian(jiamifanhuivalue(3496), DangQianCaoZuoYuan.quanxian, DangQianCaoZuoYuan.guanliyuan) Then
            If daishoudaofu_mdi = False Then
                daishoudaofu_mdi_tabpack = TabControl1.TabPages.Add(mymdi_daishoudaofu)
                daishoudaofu_mdi = True
            End If
        End If

        If QuanXianDBO.GetQuanXian(jiamifanhuivalue(3504), DangQianCaoZuoYuan.quanxian, DangQianCaoZuoYuan.guanliyuan) Then
            If shujuchaxun_mdi = False Then
                shujuchaxun_mdi_tabpack = TabControl1.TabPages.Add(mymdi_shujuchaxun)
                shujuchaxun_mdi = True
            End If
        End If
        If QuanXianDBO.GetQuanXian(jiamifanhuivalue(3512), DangQianCaoZuoYuan.quanxian, DangQianCaoZuoYuan.guanliyuan) Then
            If shoujiancaozuo_mdi = False Then
                shoujiancaozuo_mdi_tabpack = TabControl1.TabPages.Add(mymdi_shoujiancaozuo)
                shoujiancaozuo_mdi = True
            End If
        End If
        If QuanXianDBO.GetQuanXian(jiamifanhuivalue(3520), DangQianCaoZuoYuan.quanxian, DangQianCaoZuoYuan.guanliyuan) Then
            If paijiancaozuo_mdi = False Then
                paijiancaozuo_mdi_tabpack = TabControl1.TabPages.Add(mymdi_paijiancaozuo)
                paijiancaozuo_mdi = True
            End If
        End If
        If QuanXianDBO.GetQuanXian(jiamifanhuivalue(3528), DangQianCaoZuoYuan.quanxian, DangQianCaoZuoYuan.guanliyuan) Then
            If daochecaozuo_mdi = False Then
                daochecaozuo_mdi_tabpack = TabControl1.TabPages.Add(mymdi_daochecaozuo)
                daochecaozuo_mdi = True
            End If
        End If
        If QuanXianDBO.GetQuanXian(jiamifanhuivalue(3536), DangQianCaoZuoYuan.quanxian, DangQianCaoZuoYuan.guanliyuan) Then
            If jichushuju_mdi = False Then
                jichushuju_mdi_tabpack = TabControl1.TabPages.Add(mymdi_jichushuju)
                jichushuju_mdi = True
            End If
        End If
        If QuanXianDBO.GetQuanXian(SystemQuanxianDBO.工具箱, DangQianCaoZuoYuan.quanxian, DangQianCaoZuoYuan.guanliyuan) Then
            If gongjuxiang_mdi = False Then
                gongjuxiang_mdi_tabpack = TabControl1.TabPages.Add(mymdi_gongjuxiang)
                gongjuxiang_mdi = True
            End If
        End If

        ' Brings the 系统账单导入 tab to the front after all tabs are added, whatever order they were
        ' added in.
        TabControl1.TabPages.SetToTabPackShow(paijiancaozuo_mdi_tabpack)
        AddHandler ShiJianBianHua.ChangesInLanguageed, AddressOf Me.CName
        修改窗体语言()
        AddHandler ShiJianBianHua.ChangesInSkined, AddressOf Me.SkinName
        修改窗体底色()
        '初始化信息
        Dim r As New Random()
        newdowntime = Now
        olddowntime = Now
        ' Random.Next excludes its upper bound, so the interval falls between 4895+885 = 5780 ms
        ' and 4895+4125 = 9020 ms. This replaces the 1000 ms set in the designer.
        Timer2.Interval = 4895 + r.Next(885, 4126)
        Timer2.Enabled = True
        Me.HelpProvider1.HelpNamespace = Application.StartupPath & jiamifanhuivalue(3544)


        '显示登录用户
        ToolStripStatusLabel5.Text = "登录账户：" & NameAndPwd.UserName


    End Sub


    ''' <summary>
    ''' Handler for ChangesInLanguageed. The number passed in is ignored, and the texts are read
    ''' again from YuYan.
    ''' </summary>
    Private Sub CName(ByVal mynamenumber As Integer)
        修改窗体语言()
    End Sub
    ''' <summary>
    ''' Reads the menu captions by fixed index from YuYan, so the texts follow whatever language
    ''' that object currently serves.
    ''' </summary>
    Private Sub 修改窗体语言()
        皮肤设置ToolStripMenuItem.Text = YuYan.GetStr(217)
        语言设置ToolStripMenuItem.Text = YuYan.GetStr(218)
        简体中文ToolStripMenuItem.Text = YuYan.GetStr(219)
        英文ToolStripMenuItem.Text = YuYan.GetStr(220)
    End Sub
    ''' <summary>
    ''' Takes the caption image and the status strip and tab colors by fixed index from
    ''' PiFu. Both tab controls use index 1 for the tab colors and indexes 3 and 4 for the
    ''' background.
    ''' </summary>
    Private Sub 修改窗体底色()
        pnlCaption.BackgroundImage = PiFu.GetBackImg(1)
        StatusStrip1.BackColor = PiFu.GetBackColor(6)
        TabControl1.TabBackHighColorDisabled = PiFu.GetBackColor(1)  '取消选中后大标签
        TabControl1.TabBackLowColorDisabled = PiFu.GetBackColor(2)  '取消选中后小标签
        TabControl1.TabBackHighColor = PiFu.GetBackColor(1)  '取消选中后大标签
        TabControl1.TabBackLowColor = PiFu.GetBackColor(1)  '取消选中后小标签'
        TabControl1.BackHighColor = PiFu.GetBackColor(3)
        TabControl1.BackLowColor = PiFu.GetBackColor(4)
        TabControl2.TabBackHighColorDisabled = PiFu.GetBackColor(1)  '取消选中后大标签
        TabControl2.TabBackLowColorDisabled = PiFu.GetBackColor(2)  '取消选中后小标签
        TabControl2.TabBackHighColor = PiFu.GetBackColor(1)  '取消选中后大标签
        TabControl2.TabBackLowColor = PiFu.GetBackColor(1)  '取消选中后小标签'
        TabControl2.BackHighColor = PiFu.GetBackColor(3)
        TabControl2.BackLowColor = PiFu.GetBackColor(4)
    End Sub
    ''' <summary>
    ''' Handler for ChangesInSkined. The skin name passed in is ignored, and the current images and
    ''' colors are read again.
    ''' </summary>
    Private Sub SkinName(ByVal myskinname As String)
        修改窗体底色()
    End Sub

    Private Sub PngButton1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PngButton1.MouseClick
        Me.Close()
    End Sub

    ''' <summary>
    ''' Toggles between maximized and normal. The maximized size is limited by the MaximizedBounds
    ''' set in Form1_Load.
    ''' </summary>
    Private Sub PngButton4_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PngButton4.MouseClick
        If Me.WindowState = FormWindowState.Maximized Then
            Me.WindowState = FormWindowState.Normal
        Else
            Me.WindowState = FormWindowState.Maximized
        End If
    End Sub

    Private Sub PngButton3_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PngButton3.MouseClick
        Me.WindowState = FormWindowState.Minimized
    End Sub

    ''' <summary>
    ''' The icon panel sits on the caption, so a press on it also starts a window drag.
    ''' </summary>
    Private Sub Panel3_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel3.MouseDown
        If (e.Button = MouseButtons.Left And Not Me.WindowState = FormWindowState.Maximized) Then
            MoveWindow()
        End If
    End Sub

    Private Sub Panel3_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel3.MouseMove
        resizeDir = ResizeDirection.None
    End Sub

    ''' <summary>
    ''' Timer1 fires every 1000 ms, as set in the designer, and refreshes the clock in the status
    ''' bar.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Me.ToolStripStatusLabel1.Text = "当前时间：" + Now.ToString
    End Sub

    Private Sub Label1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label1.MouseDown
        If (e.Button = MouseButtons.Left And Not Me.WindowState = FormWindowState.Maximized) Then
            MoveWindow()
        End If
    End Sub

    ''' <summary>
    ''' The timer is stopped before the check starts and restarted only in RunWorkerCompleted, so a
    ''' slow database never lets checks overlap. IsBusy is a second guard.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        '判断是否登录失效，如果失效，强制退出
        Timer2.Enabled = False
        Me.BackgroundWorker2.WorkerReportsProgress = True
        Me.BackgroundWorker2.WorkerSupportsCancellation = True
        If Not BackgroundWorker2.IsBusy Then
            BackgroundWorker2.RunWorkerAsync()
        End If

    End Sub

    ''' <summary>
    ''' Runs on a worker thread. panduanshifoudenglu writes the database time straight into
    ''' newdowntime through its ByRef parameter, and loginflag is read back on the UI thread in
    ''' RunWorkerCompleted.
    ''' </summary>
    Private Sub BackgroundWorker2_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker2.DoWork

        loginflag = panduanshifoudenglu(newdowntime)

    End Sub

    ''' <summary>
    ''' When the query returned a row, the database time is compared with the local clock. If the
    ''' Hours part of the difference is 1 or more, a 提示 dialog is shown and the application ends.
    ''' Example: database 10:00 and local 11:30 give -1:30, Hours -1, absolute value 1, so it exits;
    ''' 10:00 against 10:45 gives 0, so the check repeats. With no row or an error, nothing happens
    ''' and the timer restarts.
    ''' </summary>
    Private Sub BackgroundWorker2_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker2.RunWorkerCompleted
        If loginflag Then
            Dim olddatetime As Date = Nothing
            Dim nowdatetime As Date = Nothing
            olddatetime = newdowntime
            nowdatetime = Now
            Dim xiangcha As TimeSpan = New TimeSpan
            xiangcha = olddatetime.Subtract(nowdatetime)
            Dim f As Double = Math.Abs(xiangcha.Hours)
            If f >= 1 Then
                Dim formtips As New 提示(jiamifanhuivalue(3566), jiamifanhuivalue(3598))
                formtips.StartPosition = FormStartPosition.CenterScreen
                formtips.ShowDialog()
                Me.Hide()
                End
            End If
        End If
        Timer2.Enabled = True
    End Sub

    ''' <summary>
    ''' Runs the command from jiamifanhuivalue(3606) on a connection of its own, opened from
    ''' ShuJuKu's settings and closed when the check is done, so it never meets the user's queries on
    ''' the shared connection. It reads column 0 of the first row as a DateTime. It returns True with
    ''' the parameter set when a row exists. It returns False with the parameter unchanged when there
    ''' is no row or any exception occurs, including a connection that cannot be opened or a column
    ''' that is not a date.
    ''' </summary>
    Private Function panduanshifoudenglu(ByRef myserholddowntime As Date) As Boolean
        Dim sqlConnection As New SqlClient.SqlConnection(ShuJuKu.Constr)
        Try
            sqlConnection.Open()
            Dim insertsqlstring As String = jiamifanhuivalue(3606)
            Dim sqlcommand1 As New SqlClient.SqlCommand(insertsqlstring, sqlConnection)
            Dim m_co1 As SqlClient.SqlDataReader
            m_co1 = sqlcommand1.ExecuteReader()
            If m_co1.Read Then   '如果读到一行数据
                myserholddowntime = m_co1.GetDateTime(0)
                m_co1.Close()
                Return True
            Else
                m_co1.Close()
                Return False
            End If
        Catch ex As Exception
            Return False
        Finally
            sqlConnection.Close()
        End Try
    End Function
    ''' <summary>
    ''' Returns the last time read by the session check, or the load time if no check has succeeded
    ''' yet.
    ''' </summary>
    Public Function GetFuWuQiTime() As Date
        Return newdowntime
    End Function

    ''' <summary>
    ''' Downloads one file into memory and writes it under Mypath. The name is relative to
    ''' Updatefilesurl, with forward slashes in the URL and backslashes on disk. A name ending in
    ''' .zip or .exe, in any case, is uppercased as a whole before the request.
    ''' </summary>
    Private Sub DownNetFile(ByVal DownNetFileName As String, ByVal s As Integer)
        Dim FileSize As Long = 0  '此变量保存下载文件的字节数
        Try
            DownNetFileName = DownNetFileName.Replace("\", "/")   '如果有反斜杠，改成左斜杠
            If Microsoft.VisualBasic.Right(UCase(DownNetFileName), 4) = ".ZIP" Then
                DownNetFileName = DownNetFileName.ToUpper.Replace(".ZIP", ".ZIP")
            End If   '最后一个文件的名字会变化，所以替换名字
            If Microsoft.VisualBasic.Right(UCase(DownNetFileName), 4) = ".EXE" Then
                DownNetFileName = DownNetFileName.ToUpper.Replace(".EXE", ".EXE")
            End If   '最后一个文件的名字会变化，所以替换名字
            Dim MyRequest As System.Net.WebRequest
            Dim MyResponse As System.Net.WebResponse
            Dim MyFileStrem As IO.FileStream = Nothing
            MyRequest = System.Net.WebRequest.Create(Updatefilesurl & DownNetFileName)
            MyResponse = MyRequest.GetResponse
            Try
            FileSize = MyResponse.ContentLength   '取得文件的大小
            ' A length of 0 or less, including an unknown length reported as -1, ends the method
            ' without writing anything.
            If FileSize <= 0 Then Exit Sub      '如果提取失败退出
            Dim TotalDownloadedByte As Double = 0   '记录已下载的字节数
            Dim ReadedLength As Integer              '循环中每次实际读出的字节数
            Dim MyReturnStream As System.IO.Stream    '接收网络返回到流
            Dim MyDataStream As System.IO.StreamReader   '将MyReturnSteam的内容保存到MyDataStream中
            MyReturnStream = MyResponse.GetResponseStream
            MyDataStream = New IO.StreamReader(MyReturnStream)
            ' The buffer is sized from ContentLength. VB array bounds are inclusive, so an upper
            ' bound of FileSize - 1 gives exactly FileSize bytes.
            Dim bufferBytes(FileSize - 1) As Byte  '定义byte数组，确保能保存整个文件  
            Dim surplusLenght As Integer = bufferBytes.Length
            Dim startPos As Integer = 0   '确保读完所有字节  
            ' Reads until the stream returns 0. Example: 2048 bytes arriving in two reads of 1024
            ' move startPos from 0 to 1024 to 2048 and leave surplusLenght at 0. The next Read
            ' asks for 0 bytes, returns 0 and leaves the loop.
            Do While (FileSize > 0)
                '避免循坏产生的“停止响应”效果
                Application.DoEvents()
                ReadedLength = MyReturnStream.Read(bufferBytes, startPos, surplusLenght)  'ReadedLength表示读取流的长度
                If ReadedLength = 0 Then Exit Do
                startPos = startPos + ReadedLength
                surplusLenght = surplusLenght - ReadedLength
                TotalDownloadedByte = ReadedLength + TotalDownloadedByte  '计算已下载的字节数
                Dim t1 As Single = startPos / 1024   '已下载的字节数
                Dim t2 As Single = bufferBytes.Length / 1024  '服务器上获取文件的字节数
                Dim iPercent As Integer = Convert.ToInt32((t1 / t2) * 100) '计算百分比
            Loop
            DownNetFileName = DownNetFileName.Replace("/", "\")
            ' Creates each parent folder of the target path first, because opening the FileStream
            ' fails when a folder is missing.
            CreateDirectory(Mypath & DownNetFileName)   '根据刚才的代码，一个一个创建文件夹
            MyFileStrem = New IO.FileStream(Mypath & DownNetFileName, IO.FileMode.Create, IO.FileAccess.Write)
            ' The whole buffer is written in one call, and only after the download loop has
            ' finished.
            MyFileStrem.Write(bufferBytes, 0, bufferBytes.Length)
            MyReturnStream.Close()
            MyDataStream.Close()
            MyFileStrem.Close()
            Finally
                If MyFileStrem IsNot Nothing Then MyFileStrem.Close()
                MyResponse.Close()
            End Try
        Catch ex As System.Net.WebException
        End Try
    End Sub

    ''' <summary>
    ''' True only for an existing file whose length is above zero; an empty or missing file counts
    ''' as absent.
    ''' </summary>
    Private Function FileExist(ByVal path As String) As Boolean
        '是否文件存在
        Try
            If IO.File.Exists(path) Then
                Dim fileinfo As IO.FileInfo
                fileinfo = New IO.FileInfo(path)
                If fileinfo.Length <= 0 Then FileExist = False Else FileExist = True
                fileinfo = Nothing
            Else
                FileExist = False
            End If
        Catch es As ApplicationException
            FileExist = False
        End Try
        GC.Collect()
    End Function

    ''' <summary>
    ''' Splits the path on backslashes and creates every prefix except the last segment, which is
    ''' taken as the file name. Example: "C:\a\b\f.exe" gives "C:\", "C:\a\" and "C:\a\b\", and
    ''' folders that already exist are skipped. Nothing is done when the path already names an
    ''' existing file.
    ''' </summary>
    Private Sub CreateDirectory(ByVal path As String)
        If Not IO.File.Exists(path) Then
            Dim pathsplit() As String = path.Split("\")
            Dim pathTmp As String = String.Empty
            For i As Integer = 0 To pathsplit.Length - 2
                pathTmp = pathTmp + pathsplit(i).Trim + "\"
                If Not IO.Directory.Exists(pathTmp) Then
                    IO.Directory.CreateDirectory(pathTmp)
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' ContextMenuStrip.Show takes screen coordinates. The button sits in the caption at the
    ''' top-left of the borderless form, so adding the form's position places the menu just below
    ''' it. Example: form at (100, 50) and button at (878, 0) with height 32 give (978, 82).
    ''' </summary>
    Private Sub PngButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PngButton2.Click
        ContextMenuStrip1.Show(New Point(Me.Left + PngButton2.Left, Me.Top + PngButton2.Top + PngButton2.Height))
    End Sub

    ''' <summary>
    ''' Only sets the language number on YuYan; this form changes its own texts solely through
    ''' CName.
    ''' </summary>
    Private Sub 简体中文ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 简体中文ToolStripMenuItem.Click
        YuYan.MyLanguageNumber = 2
    End Sub

    Private Sub 英文ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 英文ToolStripMenuItem.Click
        YuYan.MyLanguageNumber = 1
    End Sub

    ''' <summary>
    ''' Only sets the skin name on PiFu; this form recolors itself solely through SkinName.
    ''' </summary>
    Private Sub 天空蓝ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 天空蓝ToolStripMenuItem.Click
        PiFu.MySkinName = "天空蓝"
    End Sub

    Private Sub 翡翠绿ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 翡翠绿ToolStripMenuItem.Click
        PiFu.MySkinName = "翡翠绿"
    End Sub

    Private Sub 默认ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 默认ToolStripMenuItem.Click
        PiFu.MySkinName = "默认"
    End Sub

    ''' <summary>
    ''' Source of Form1's hidden strings. They are not decoded: each call returns its number as text.
    ''' </summary>
    Private Function jiamifanhuivalue(ByVal n As Integer) As String
        Return CStr(n)
    End Function
End Class
