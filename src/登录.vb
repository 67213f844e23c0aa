' Runs a login window. On load it opens the database on a background worker; when that finishes,
' DengLuDBO.Isnothing decides whether Button1_Click checks credentials against the database or
' against a fixed local account. A four-character verification code is kept in the shared
' checkCode and drawn into pictureBox2. Both login paths require the typed code to match it
' case-insensitively, and a rejected login replaces it. The text boxes show gray localized
' placeholders while empty, and Panel7 with Label2 acts as an error tip that many focus and mouse
' events hide again.
Imports System.IO
Imports System.Drawing.Imaging


Public Class 登录


    ''' <summary>
    ''' Set on the worker thread by DoWork and read on the UI thread in RunWorkerCompleted.
    ''' </summary>
    Dim _DBLinked As Boolean
    ''' <summary>
    ''' Chooses the branch in Button1_Click: True uses the database check, False falls through to
    ''' the local account.
    ''' </summary>
    Dim _UseDBLogin As Boolean
    ''' <summary>
    ''' True while the database dialog is open from the menu, so a worker completion during that
    ''' modal dialog does not open a second copy.
    ''' </summary>
    Dim _DBLinkBack As Boolean
    ''' <summary>
    ''' Shared, so it holds the most recently generated code for every instance of the form.
    ''' </summary>
    Public Shared checkCode As String = ""
    Public Declare Function ReleaseCapture Lib "user32.dll" () As Boolean
    Public Declare Function SendMessage Lib "user32.dll" (ByVal hWnd As IntPtr, ByVal Msg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer

    ''' <summary>
    ''' Dragging Label6 with the left button moves the window, except when it is maximized.
    ''' </summary>
    Private Sub Label6_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label6.MouseDown
        If e.Button = System.Windows.Forms.MouseButtons.Left And Not (Me.WindowState = FormWindowState.Maximized) Then

            Call MoveForm()
        End If
    End Sub

    ''' <summary>
    ''' Releasing capture and then sending WM_NCLBUTTONDOWN (0xA1) with HTCAPTION (2) makes Windows
    ''' treat the press as a title-bar drag.
    ''' </summary>
    Private Sub MoveForm()
        ReleaseCapture()
        SendMessage(Me.Handle, &HA1, 2, 0)
    End Sub
    ''' <summary>
    ''' The database probe starts first so that it runs while the rest of the form is prepared; the
    ''' IsBusy check avoids an exception from starting a worker that is already running.
    ''' </summary>
    Private Sub 登录_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        FormBorderStyle = FormBorderStyle.FixedSingle
        BackgroundWorker1.WorkerReportsProgress = True
        BackgroundWorker1.WorkerSupportsCancellation = True
        If BackgroundWorker1.IsBusy <> True Then
            BackgroundWorker1.RunWorkerAsync()
        End If
        checkCode = GetCheckCode(4)
        DrawCheckCode(checkCode)
        ' Restores the last user name from the INI section 系统设置, key 登录用户.
        TextBox1.Text = PeiZhi.GetINI("系统设置", "登录用户", "")
        If TextBox1.Text <> YuYan.GetStr(127) Then
            TextBox1.ForeColor = Color.Black
        End If
        ' Handlers are attached here and detached in FormClosing so the shared events stop calling
        ' into a closed form.
        AddHandler ShiJianBianHua.ChangesInLanguageed, AddressOf LanguageChanged
        LoadLanguage()
        AddHandler ShiJianBianHua.ChangesInSkined, AddressOf SkinChanged
        LoadSkin()
        Me.Refresh()
        TextBox1.Focus()
    End Sub
    Private Sub LanguageChanged(ByVal lang As Integer)
        LoadLanguage()
    End Sub
    ''' <summary>
    ''' TextBox2 and TextBox3 are always reset to their placeholders, while TextBox1 only gets its
    ''' placeholder when empty, so a remembered user name survives a language change.
    ''' </summary>
    Private Sub LoadLanguage()

        Button1.Text = YuYan.GetStr(3)
        ToolTip1.SetToolTip(PngButton1, YuYan.GetStr(6))
        ToolTip1.SetToolTip(PngButton2, YuYan.GetStr(7))
        If TextBox1.Text = "" Then
            TextBox1.Text = YuYan.GetStr(127)
        End If
        TextBox2.Text = YuYan.GetStr(9)
        TextBox3.Text = YuYan.GetStr(10)
        数据库设置ToolStripMenuItem.Text = YuYan.GetStr(16)
    End Sub
    Private Sub 登录_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        RemoveHandler ShiJianBianHua.ChangesInLanguageed, AddressOf LanguageChanged
        RemoveHandler ShiJianBianHua.ChangesInSkined, AddressOf SkinChanged
    End Sub
    Private Sub LoadSkin()
        Me.BackgroundImage = PiFu.GetBackImg(3)
    End Sub
    Private Sub SkinChanged(skin As String)
        LoadSkin()
    End Sub
    ''' <summary>
    ''' Builds the code by drawing indexes into strList, rejecting an index equal to the previous
    ''' one and retrying that position.
    ''' </summary>
    Private Function GetCheckCode(length As Integer) As String
        '        获取验证码

        Dim strList() As String
        Dim charString As String '获取验证码满足指定长度

        ' The list has 58 entries (indexes 0 to 57), omitting I, O, l and o.
        strList = "1,2,3,4,5,6,7,8,9,A,B,C,D,E,F,G,H,J,K,L,M,N,P,Q,R,S,T,U,V,W,X,Y,Z,9,a,b,c,d,e,f,g,h,i,j,k,m,n,p,q,r,s,t,u,v,w,x,y,z".Split(",")

        charString = ""
        Dim iTemp As Integer = -1 '记录上次的随机数

        Dim rd As New Random
        Dim x As Integer
        ' Loops a fixed four times, so the result is always four characters long.
        For I As Integer = 0 To 4 - 1
            ' From the second pick onward, a new generator seeded from the current ticks is
            ' created; Mod 2147483647 keeps the seed within Integer range.
            If iTemp <> -1 Then
                Dim nCurTime As Date = Date.Now
                Dim nSeed As Integer = nCurTime.Ticks Mod 2147483647 '随机数种子
                rd = New Random(nSeed) '使用不同的种子初始化随机数的发生器
            End If

            x = rd.Next(61) + 1
            If x > strList.Length - 1 Then x = strList.Length - 1
            If iTemp = x Then '如果上次和这次的随机数相同，那么重现随机一次
                I -= 1
                charString = Strings.Left(charString, I)
            End If

            iTemp = x
            charString += strList(x)
        Next

        Return charString

    End Function

    ''' <summary>
    ''' Renders the code on a light gray bitmap 14 pixels per character wide and 21 high. Digits are
    ''' drawn in dark red and other characters in black, with a 12-pixel step; four characters give
    ''' a 56-pixel bitmap with glyphs at x = 3, 15, 27 and 39.
    ''' </summary>
    Private Sub DrawCheckCode(code As String)
        Dim w As Integer = code.Length * 14
        Dim bmp As New Bitmap(w, 21)
        Dim g As Graphics = Graphics.FromImage(bmp)
        Dim font = New System.Drawing.Font("微软雅黑", 10)

        Dim myBrush2 As System.Drawing.Brush = New SolidBrush(Color.Black)
        Dim myBrush1 As System.Drawing.Brush = New SolidBrush(Color.FromArgb(166, 8, 8))
        g.Clear(ColorTranslator.FromHtml("#DFDFDF"))

        Dim chars As Char() = code.ToCharArray()

        For i As Integer = 0 To chars.Length - 1


            If chars(i) >= "0" And chars(i) <= "9" Then
                g.DrawString(chars(i).ToString(), font, myBrush1, 3 + (i * 12), 3) '在指定位置画上相应的字符
            Else
                g.DrawString(chars(i).ToString(), font, myBrush2, 3 + (i * 12), 3) '在指定位置画上相应的字符
            End If


        Next

        Dim ms As System.IO.MemoryStream = New System.IO.MemoryStream
        bmp.Save(ms, ImageFormat.Jpeg)
        pictureBox2.Image = bmp
    End Sub
    ''' <summary>
    ''' Clicking the image gives the user a new code without attempting a login.
    ''' </summary>
    Private Sub pictureBox2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pictureBox2.Click
        checkCode = GetCheckCode(4)
        Call DrawCheckCode(checkCode)
    End Sub
    Private Sub BackgroundWorker1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        ' Errors raised while opening are swallowed here rather than reaching RunWorkerCompleted
        ' as e.Error.
        On Error Resume Next
        If ShuJuKu.Openjhdb = True Then

            _DBLinked = True
        Else
            _DBLinked = False
        End If

    End Sub
    ''' <summary>
    ''' Runs on the UI thread. A failed connection opens the connection dialog unless the menu
    ''' already has it open, and _UseDBLogin is then re-read after the dialog closes.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted

        If _DBLinked = True Then
            Button1.Enabled = True
            _UseDBLogin = DengLuDBO.Isnothing
        Else
            If _DBLinkBack = False Then
                Dim f As New 设置数据库连接
                f.ShowDialog()

                _UseDBLogin = DengLuDBO.Isnothing
            End If
        End If
    End Sub

    ''' <summary>
    ''' Checks run in a fixed order: user name, password, empty code, then code match. Each failure
    ''' moves Panel7 to the row of the offending field (Top 41, 80 or 119) and stops there.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button1.Click
        Panel7.Visible = False
        If _UseDBLogin = True Then
            Dim username As String = NameAndPwd.FilterStr(TextBox1.Text)
            Dim password As String = NameAndPwd.FilterStr(TextBox2.Text)

            If username = "" Then
                Panel7.Top = 41
                Panel7.Visible = True
                Label2.Text = "用户名不允许为空"
                Exit Sub
            End If
            If password = "" Then
                Panel7.Top = 80
                Panel7.Visible = True
                Label2.Text = "密码不允许为空"
                Exit Sub
            End If
            If TextBox3.Text.Trim = "" Then
                Panel7.Top = 119
                Panel7.Visible = True
                Label2.Text = "验证码不允许为空"
                Exit Sub
            End If
            If checkCode.ToLower <> TextBox3.Text.Trim.ToLower Then
                Panel7.Top = 119
                Panel7.Visible = True
                Label2.Text = "验证码不正确"
                Exit Sub
            End If

            ' On success, the operator record for the name is loaded into DangQianCaoZuoYuan and
            ' the filtered credentials are stored in NameAndPwd before Form1 opens.
            Dim boolxdl As Boolean = DengLuDBO.loadzh(username, password)

            If boolxdl Then
                DangQianCaoZuoYuan = CaoZuoYuanDBO.GetoneYuanGongDataGH(username)

                NameAndPwd.UserName = username
                NameAndPwd.Password = password

                Me.Hide()
                My.Forms.Form1.Show()
                Me.Close()

            Else
                Panel7.Top = 80
                Panel7.Visible = True
                Label2.Text = "此用户不存在或密码不正确"
                ' A rejected login always gets a fresh code, so each attempt needs a newly read
                ' code.
                checkCode = GetCheckCode(4)
                DrawCheckCode(checkCode)
            End If


            Exit Sub
        End If
        '使用本地
        Dim username1 As String = NameAndPwd.FilterStr(TextBox1.Text)
        Dim password1 As String = NameAndPwd.FilterStr(TextBox2.Text)

        If username1 = "" Then
            Panel7.Top = 41
            Panel7.Visible = True
            Label2.Text = "用户名不允许为空"
            Exit Sub
        End If
        If password1 = "" Then
            Panel7.Top = 80
            Panel7.Visible = True
            Label2.Text = "密码不允许为空"
            Exit Sub
        End If
        If TextBox3.Text.Trim = "" Then
            Panel7.Top = 119
            Panel7.Visible = True
            Label2.Text = "验证码不允许为空"
            Exit Sub
        End If
        If checkCode.ToLower <> TextBox3.Text.Trim.ToLower Then
            Panel7.Top = 119
            Panel7.Visible = True
            Label2.Text = "验证码不正确"
            Exit Sub
        End If
        ' The local account compares the trimmed raw text, not the FilterStr result, against a
        ' fixed pair, then fills DangQianCaoZuoYuan by hand with administrator rights and an empty
        ' job number.
        If Trim(TextBox1.Text) = "admin" And Trim(TextBox2.Text) = "jiuheng2000" Then
            NameAndPwd.UserName = username1
            NameAndPwd.Password = password1
            DangQianCaoZuoYuan.gonghao = ""
            DangQianCaoZuoYuan.guanliyuan = True

            DangQianCaoZuoYuan.mima = "jiuheng2000"
            DangQianCaoZuoYuan.quanxian = ""
            DangQianCaoZuoYuan.xingming = "admin"

            My.Forms.Form1.Show()
            Me.Close()
        Else
            Panel7.Top = 80
            Panel7.Visible = True
            Label2.Text = "此用户不存在或密码不正确"
            checkCode = GetCheckCode(4)
            DrawCheckCode(checkCode)
        End If

    End Sub
    ''' <summary>
    ''' Enter moves from name to password to code, and from the code box triggers the login; Handled
    ''' stops the key from reaching the box.
    ''' </summary>
    Private Sub TextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            TextBox2.Focus()
            e.Handled = True
        End If
    End Sub
    Private Sub TextBox2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox2.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            TextBox3.Focus()
            e.Handled = True
        End If
    End Sub
    Private Sub TextBox3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox3.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            e.Handled = True
            Button1.PerformClick()
        End If
    End Sub
    ''' <summary>
    ''' Placeholder handling is recognized by comparing the text with the localized string, so the
    ''' gray text is cleared only when it is still the untouched placeholder.
    ''' </summary>
    Private Sub TextBox3_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles TextBox3.GotFocus
        If TextBox3.Text = YuYan.GetStr(10) Then
            TextBox3.Text = ""
            TextBox3.ForeColor = Color.Black
        End If
        Panel7.Visible = False

    End Sub
    Private Sub TextBox3_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles TextBox3.LostFocus
        Panel7.Visible = False
        If TextBox3.Text = "" Then
            Dim a_Color As New Color
            Dim r As Integer = 200
            Dim g As Integer = 200
            Dim b As Integer = 200
            a_Color = Color.FromArgb(r, g, b)
            TextBox3.ForeColor = a_Color
            TextBox3.Text = YuYan.GetStr(10)
        End If

    End Sub
    Private Sub TextBox1_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles TextBox1.GotFocus
        Panel7.Visible = False
        If TextBox1.Text = YuYan.GetStr(127) Then
            TextBox1.Text = ""
            TextBox1.ForeColor = Color.Black
        End If
       
    End Sub

    Private Sub TextBox1_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles TextBox1.LostFocus
        Panel7.Visible = False
        If TextBox1.Text = "" Then
            Dim a_Color As New Color
            Dim r As Integer = 200
            Dim g As Integer = 200
            Dim b As Integer = 200
            a_Color = Color.FromArgb(r, g, b)
            TextBox1.ForeColor = a_Color
            TextBox1.Text = YuYan.GetStr(127)
        End If
      
    End Sub
    Private Sub TextBox2_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles TextBox2.GotFocus
        Panel7.Visible = False
        If TextBox2.Text = YuYan.GetStr(9) Then
            TextBox2.PasswordChar = "●"
            TextBox2.Text = ""
            TextBox2.ForeColor = Color.Black
        End If
       
    End Sub
    Private Sub TextBox2_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles TextBox2.LostFocus
        Panel7.Visible = False
        If TextBox2.Text = "" Then
            Dim a_Color As New Color
            Dim r As Integer = 200
            Dim g As Integer = 200
            Dim b As Integer = 200
            a_Color = Color.FromArgb(r, g, b)
            TextBox2.PasswordChar = Chr(0)
            TextBox2.ForeColor = a_Color
            TextBox2.Text = YuYan.GetStr(9)
        End If
       
    End Sub
    Private Sub PngButton1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PngButton1.Click
        Me.Close()
    End Sub
    Private Sub PngButton2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PngButton2.Click
        ' Adds the button's position to the form's screen position so the menu opens just below
        ' PngButton2.
        ContextMenuStrip1.Show(New System.Drawing.Point(Me.Left + PngButton2.Left, Me.Top + PngButton2.Top + PngButton2.Height))

    End Sub
    ''' <summary>
    ''' Sets _DBLinkBack around the modal dialog, then reruns the database probe so the new settings
    ''' decide the login path.
    ''' </summary>
    Private Sub 数据库设置ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 数据库设置ToolStripMenuItem.Click
        Me._DBLinkBack = True
        Me.Focus()
        Dim f As New 设置数据库连接
        f.ShowDialog()
        Me._DBLinkBack = False
        BackgroundWorker1.WorkerReportsProgress = True
        BackgroundWorker1.WorkerSupportsCancellation = True
        If BackgroundWorker1.IsBusy <> True Then
            BackgroundWorker1.RunWorkerAsync()
        End If
    End Sub
    Private Sub 登录_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles Me.LostFocus
        Panel7.Visible = False
    End Sub

    Private Sub 登录_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Me.MouseDown
        Panel7.Visible = False

    End Sub
    Private Sub Label1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Label1.Click
        TextBox1.Focus()
    End Sub
    Private Sub Label3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Label3.Click
        TextBox2.Focus()
    End Sub
    Private Sub Label4_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Label4.Click
        TextBox3.Focus()
    End Sub

    ''' <summary>
    ''' Moving the mouse over the error tip or its label hides it, so it never blocks the fields
    ''' beneath.
    ''' </summary>
    Private Sub Panel7_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Panel7.MouseMove
        Panel7.Visible = False
    End Sub
    Private Sub Label2_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Label2.MouseMove
        Panel7.Visible = False

    End Sub
End Class
