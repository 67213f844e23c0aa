Imports System.IO
Imports System.Threading

Partial Public Class multi_window

    ''' <summary>
    ''' Path or URL of the audio file given to every player; only the one-argument constructor sets
    ''' it, so after the parameterless one it stays Nothing.
    ''' </summary>
    Dim file As String

    Sub New()
        InitializeComponent()
    End Sub

    Sub New(ByVal file_path_ As String)
        InitializeComponent()
        file = file_path_
    End Sub


    Dim new_thread As Thread

    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Each click starts MusicPlayer on a fresh thread and replaces the reference kept in
        ' new_thread.
        new_thread = New Thread(AddressOf MusicPlayer)
        new_thread.Start()
    End Sub

    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If new_thread IsNot Nothing Then
            new_thread.Abort()
        End If
        SyncLock player_lock
            For Each p As WMPLib.WindowsMediaPlayer In prevent_BoomBoom
                p.controls.stop()
            Next
        End SyncLock
    End Sub

    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub multi_window_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '设置窗口位置
        Dim w = My.Computer.Screen.WorkingArea.Width
        Dim h = My.Computer.Screen.WorkingArea.Height
        ' Places the window at 15% across and 25% down the working area; for a 1920 by 1040 area
        ' that gives Left 288 and Top 260.
        Me.Left = (w) * 0.15
        Me.Top = (h) * 0.25

        '定时器设置
        Timer1.Interval = 1000
        ' Ticks once per second.
        Timer1.Enabled = True

        './*创建文件夹*/
        Dim user_home_path As String = System.Environment.GetFolderPath(Environment.SpecialFolder.UserProfile) + "\AppData\Local\teldalin"
        ' Creates the per-user folder under the profile's AppData\Local only when it is absent.
        If Not System.IO.Directory.Exists(user_home_path) Then
            System.IO.Directory.CreateDirectory(user_home_path)
        End If
    End Sub

    ''' <summary>
    ''' Both play routines pause this player before starting a new one; any failure of that pause is
    ''' swallowed by the empty Catch.
    ''' </summary>
    Dim myplayer As New WMPLib.WindowsMediaPlayer

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        Dim disp As String
        disp = DateTime.Now ' --- 时间 ---

        Dim yyyyMMddhhmmss As String
        yyyyMMddhhmmss = DateTime.Now.ToString("yyyy年MM月dd日 HH时mm分ss秒") ' --- 格式化 ---

        ' --- 分析日期 ---
        Dim strdatetime As String
        Dim xi As DateTime
        xi = DateTime.Now
        strdatetime = xi.ToString("yyyy年MM月dd日 HH时mm分ss秒")

        ' --- 格式化 ---
        Dim strdatetime1 As String
        strdatetime1 = xi.ToShortDateString() & " " &
                        xi.ToShortTimeString()

        ' --- freespace ---
        Dim info As System.IO.DriveInfo = New System.IO.DriveInfo(IO.Path.GetPathRoot(My.Computer.FileSystem.CurrentDirectory))
    End Sub

    ''' <summary>
    ''' One player is added per play and none is ever removed, so every earlier player stays
    ''' referenced.
    ''' </summary>
    Dim prevent_BoomBoom As New List(Of WMPLib.WindowsMediaPlayer)
    Private ReadOnly player_lock As New Object

    Dim FLAG_suspend_ As Integer = 0
    Private Sub Button_suspend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The index wraps to 0 when it reaches the list length. The first call plays item 0 and
        ' leaves the index at 1. The second call resets to 0, adds a player and plays that new
        ' item 1. The third call plays item 2.
        SyncLock player_lock
        If FLAG_suspend_ >= prevent_BoomBoom.Count Then
            FLAG_suspend_ = 0
        End If

        Try
            myplayer.controls.pause()
            For Each p As WMPLib.WindowsMediaPlayer In prevent_BoomBoom
                p.controls.pause()
            Next
        Catch ex As Exception
        End Try

        prevent_BoomBoom.Add(New WMPLib.WindowsMediaPlayer)
        FLAG_suspend_ = prevent_BoomBoom.Count - 1
        Dim mp As WMPLib.WindowsMediaPlayer = prevent_BoomBoom(FLAG_suspend_)
        prevent_BoomBoom(FLAG_suspend_).URL = file

        mp.controls.play()
        FLAG_suspend_ += 1
        End SyncLock

    End Sub

    Dim _stop_1 As Thread
    ''' <summary>
    ''' Repeats Button_suspend_Click's steps on the thread started by Button12_Click, sharing the
    ''' same list and index.
    ''' </summary>
    Sub MusicPlayer()
        SyncLock player_lock

        If FLAG_suspend_ >= prevent_BoomBoom.Count Then
            FLAG_suspend_ = 0
        End If

        Try
            myplayer.controls.pause()
            For Each p As WMPLib.WindowsMediaPlayer In prevent_BoomBoom
                p.controls.pause()
            Next
        Catch ex As Exception

        End Try

        prevent_BoomBoom.Add(New WMPLib.WindowsMediaPlayer)
        FLAG_suspend_ = prevent_BoomBoom.Count - 1
        Dim mp As WMPLib.WindowsMediaPlayer = prevent_BoomBoom(FLAG_suspend_)

        prevent_BoomBoom(FLAG_suspend_).URL = file

        mp.controls.play()

        FLAG_suspend_ += 1
        End SyncLock
    End Sub

End Class
