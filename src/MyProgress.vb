''' <summary>
''' Shows a title and detail line over a bar with two modes chosen by SetLeiXing: type 0 loops the
''' bar from Timer1 whenever the control becomes visible, and other types let callers drive it
''' through SetJinDu. WenWeiYi_ZhiXing marks that the bar's range has been set, and hiding the
''' control clears it. GengXinWeiZhi centers the control over the host passed to Setobject.
''' </summary>
Public Class MyProgress
    Dim WenWeiYi_Name As String = "更新数据"
    Dim WenWeiYi_NeiRong As String
    Dim WenWeiYi_Leixing As Int64
    Dim WenWeiYi_Object As Object
    Dim WenWeiYi_ZhiXing As Boolean
    Private Sub MyProgress_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' The mode is applied each time the control is shown, so a new SetLeiXing value fully
        ' takes effect on the next show.
        If Me.Visible = True Then
            '窗体可视
            If SetLeiXing = 0 Then
                '外观类型
                ProgressBar1.Style = ProgressBarStyle.Marquee

                ProgressBar1.Maximum = 100
                ProgressBar1.Minimum = 1
                ProgressBar1.Value = 1
                Timer1.Enabled = True
                Label1.Text = "更新数据"
                Label2.Text = WenWeiYi_NeiRong
            Else
                Timer1.Enabled = False
                ProgressBar1.Style = ProgressBarStyle.Blocks
            End If
        Else
            '窗体不可视
            If SetLeiXing = 0 Then
                '外观类型
                Timer1.Enabled = False

            Else
                ' Clearing the flag makes the next SetJinDu call set Maximum from its new total.
                WenWeiYi_ZhiXing = False
            End If
        End If
    End Sub

    Public Overridable Property SetName() As String
        Get
            Return WenWeiYi_Name
        End Get
        Set(ByVal value As String)
            WenWeiYi_Name = value
            Label1.Text = WenWeiYi_Name
        End Set

    End Property
    Public Overridable Property SetNeiRong() As String
        Get
            Return WenWeiYi_NeiRong
        End Get
        Set(ByVal value As String)
            WenWeiYi_NeiRong = value
            Label2.Text = WenWeiYi_NeiRong
        End Set

    End Property
    Public Overridable Property SetLeiXing() As Int64
        Get
            Return WenWeiYi_Leixing
        End Get
        Set(ByVal value As Int64)
            WenWeiYi_Leixing = value
            ' Only type 1 stops the timer here; any other value just restores the default title.
            If WenWeiYi_Leixing = 1 Then
                '事件
                Timer1.Enabled = False
            Else
                Label1.Text = "更新数据"
            End If
        End Set

    End Property
    Public Sub Setobject(ByVal meobject As Object)
        WenWeiYi_Object = meobject
    End Sub

    Public Sub SetJinDu(ByVal dqjindu As Int64, ByVal zongjindu As Int64)
        ' Calls with a current value of zero or one above the total are ignored; for example,
        ' SetJinDu(3, 10) on a fresh run sets the range 1 to 10 and the value 3.
        If dqjindu > 0 And dqjindu <= zongjindu Then

            If WenWeiYi_ZhiXing = False Then
                ProgressBar1.Maximum = zongjindu
                ProgressBar1.Minimum = 1
                WenWeiYi_ZhiXing = True
            End If

            Try
                ProgressBar1.Value = dqjindu
            Catch ex As Exception
                ' A value outside the current range, such as 12 after a first total of 10, lands
                ' here: the range is rebuilt from the new total, but this call leaves the value
                ' unchanged.
                Try
                    ProgressBar1.Style = ProgressBarStyle.Blocks
                    ProgressBar1.Maximum = zongjindu
                    ProgressBar1.Minimum = 1
                    WenWeiYi_ZhiXing = True
                Catch ex2 As Exception
                End Try

            End Try

        End If
    End Sub


    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' At the 20 ms interval the value climbs from 1 to 100 and then wraps, so one cycle takes
        ' about two seconds.
        If ProgressBar1.Value = 100 Then
            ProgressBar1.Value = 1
        Else
            ProgressBar1.Value += 1
        End If
    End Sub
    Public Sub GengXinWeiZhi()
        Try
            ' Width and height are read late-bound. An 800×600 host gives Left 210 and Top 240,
            ' and any failure, such as no host being set, leaves the position unchanged.
            Me.Left = (WenWeiYi_Object.width - Me.Width) / 2
            Me.Top = (WenWeiYi_Object.height - Me.Height) / 2
        Catch ex As Exception
        End Try
    End Sub
End Class
