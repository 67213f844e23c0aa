' A Windows Forms screen for adding, editing and deleting operator accounts and for editing their
' permission codes. On load it starts BackgroundWorker1 to fetch the account list, builds a fixed
' two-level permission tree, and subscribes to the shared language and skin events, which
' FormClosing unsubscribes. The three account buttons read the text boxes through getdata, call
' CaoZuoYuanDBO, and then rerun the worker to refresh the list. Clicking a row stores that account
' in xzgonghao and checks the tree nodes named by its permission string, and Button4 writes the
' tree back to that same account.
Imports System.Windows.Forms.TreeView
Imports System.Security.Permissions
Imports System.Web

Public Class 用户管理
    ''' <summary>
    ''' Array handed to CaoZuoYuanDBO.GetOneVal on the worker thread; RunWorkerCompleted adds one
    ''' list row for each entry from 0 to UBound.
    ''' </summary>
    Private ybuy() As String
    ''' <summary>
    ''' Holds what GetOneVal returned. The completed handler fills the list only when it is True. If
    ''' GetOneVal throws, the value from the previous run is kept.
    ''' </summary>
    Private ybul As Boolean
    ''' <summary>
    ''' The account last clicked in the list. Both quanxiandu and Button4 work on this object, not
    ''' on the text boxes, so permission edits apply to the selected row even if the boxes were
    ''' retyped.
    ''' </summary>
    Private xzgonghao As New CaoZuoYuan

    ''' <summary>
    ''' Resets the open flag on Form1. It then removes the two handlers added in Load so the shared
    ''' event source stops calling into the closed form.
    ''' </summary>
    Private Sub 用户管理_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        My.Forms.Form1.mymdi_jichushuju.yonghushezhi_mdi = False
        RemoveHandler ShiJianBianHua.ChangesInLanguageed, AddressOf LanguageChanged
        RemoveHandler ShiJianBianHua.ChangesInSkined, AddressOf SkinChanged
    End Sub

    Private Sub 用户管理_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.BackgroundWorker1.WorkerReportsProgress = True
        Me.BackgroundWorker1.WorkerSupportsCancellation = True

        ' RunWorkerAsync throws if the worker is already running, so the call is made only when it
        ' is idle. The same guard is repeated after every save, edit and delete.
        If Not Me.BackgroundWorker1.IsBusy = True Then
            ' 开始执行后台操作
            BackgroundWorker1.RunWorkerAsync()
        End If

        TreeView1.Nodes.Add("计划")
        TreeView1.Nodes(0).Nodes.Add("用户管理")
        TreeView1.Nodes(0).Nodes.Add("已选择：")
        TreeView1.Nodes(0).ExpandAll()

        TreeView1.Nodes.Add("采购")
        TreeView1.Nodes(1).Nodes.Add("需购审核")
        TreeView1.Nodes(1).Nodes.Add("询价")
        TreeView1.Nodes(1).Nodes.Add("招标")
        TreeView1.Nodes(1).Nodes.Add("补充购买")
        TreeView1.Nodes(1).Nodes.Add("分包")
        TreeView1.Nodes(1).Nodes.Add("订单")
        TreeView1.Nodes(1).Nodes.Add("总发票表")
        TreeView1.Nodes(1).ExpandAll()

        TreeView1.Nodes.Add("物料")
        TreeView1.Nodes(2).Nodes.Add("已购入库")
        TreeView1.Nodes(2).Nodes.Add("库存物料")
        TreeView1.Nodes(2).Nodes.Add("领用")
        TreeView1.Nodes(2).Nodes.Add("分发")
        TreeView1.Nodes(2).Nodes.Add("样本")
        TreeView1.Nodes(2).Nodes.Add("调拨")
        TreeView1.Nodes(2).Nodes.Add("退货")
        TreeView1.Nodes(2).Nodes.Add("借用归还")
        TreeView1.Nodes(2).ExpandAll()

        TreeView1.Nodes.Add("合同")
        TreeView1.Nodes(3).Nodes.Add("合同管理")
        TreeView1.Nodes(3).Nodes.Add("发票管理")
        TreeView1.Nodes(3).Nodes.Add("资料管理")
        TreeView1.Nodes(3).Nodes.Add("保险管理")
        TreeView1.Nodes(3).Nodes.Add("查询")
        TreeView1.Nodes(3).Nodes.Add("子项6")
        TreeView1.Nodes(3).Nodes.Add("子项7")
        TreeView1.Nodes(3).ExpandAll()

        TreeView1.Nodes.Add("数据录入")
        TreeView1.Nodes(4).Nodes.Add("月度KPI数据录入")
        TreeView1.Nodes(4).Nodes.Add("工时")
        TreeView1.Nodes(4).Nodes.Add("销售目标")
        TreeView1.Nodes(4).ExpandAll()

        TreeView1.Nodes.Add("应付账款统计")
        TreeView1.Nodes(5).Nodes.Add("报销申请")
        TreeView1.Nodes(5).Nodes.Add("网银付款")
        TreeView1.Nodes(5).Nodes.Add("网银明细表")
        TreeView1.Nodes(5).Nodes.Add("支票号")
        TreeView1.Nodes(5).Nodes.Add("司机")
        TreeView1.Nodes(5).Nodes.Add("供应商")
        TreeView1.Nodes(5).ExpandAll()

        TreeView1.Nodes.Add("固定资产")
        TreeView1.Nodes(6).Nodes.Add("需购审核")
        TreeView1.Nodes(6).Nodes.Add("询价")
        TreeView1.Nodes(6).Nodes.Add("招标")
        TreeView1.Nodes(6).Nodes.Add("补充购买")
        TreeView1.Nodes(6).Nodes.Add("分包")
        TreeView1.Nodes(6).Nodes.Add("订单")
        TreeView1.Nodes(6).Nodes.Add("总发票表")
        TreeView1.Nodes(6).ExpandAll()

        TreeView1.Nodes.Add("数据统计")
        TreeView1.Nodes(7).Nodes.Add("统计")
        TreeView1.Nodes(7).Nodes.Add("月度统计")
        TreeView1.Nodes(7).Nodes.Add("季度统计")
        TreeView1.Nodes(7).Nodes.Add("年度统计")
        TreeView1.Nodes(7).Nodes.Add("KPI运营统计")
        TreeView1.Nodes(7).Nodes.Add("KPI试剂统计")
        TreeView1.Nodes(7).Nodes.Add("售前成本价格产品统计")
        TreeView1.Nodes(7).Nodes.Add("子项8")
        TreeView1.Nodes(7).ExpandAll()

        TreeView1.Nodes.Add("数据管理")
        TreeView1.Nodes(8).Nodes.Add("客户供应商")
        TreeView1.Nodes(8).ExpandAll()

        ' Each handler is attached and then applied once at once, so the form opens already in the
        ' current language and skin.
        AddHandler ShiJianBianHua.ChangesInLanguageed, AddressOf LanguageChanged
        Call ChangeLanguageForm()
        AddHandler ShiJianBianHua.ChangesInSkined, AddressOf SkinChanged
        Call skinchengs()
    End Sub

    ''' <summary>
    ''' Runs on the worker thread and touches no controls. Exceptions are logged and swallowed, so
    ''' RunWorkerCompleted still runs.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Try
            ybul = CaoZuoYuanDBO.GetOneVal(ybuy)
        Catch ex As Exception
            MeDeBug.WriterLog(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Runs back on the UI thread, so ListView1 can be changed here. The list is cleared first so a
    ''' failed or empty fetch leaves no stale rows.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        Me.ListView1.Items.Clear()
        If ybul Then
            Dim I As Long
            ' Each entry becomes the first column, and a per-row GetoneYuanGongData lookup
            ' supplies the work-number column. This makes one database call per account on the UI
            ' thread.
            For I = 0 To UBound(ybuy)
                Dim TP As New ListViewItem(ybuy(I))
                Dim qtp As New CaoZuoYuan()
                qtp = CaoZuoYuanDBO.GetoneYuanGongData(ybuy(I))
                TP.SubItems.Add(qtp.gonghao)
                ListView1.Items.Add(TP)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Inverse of getdata: copies name, work number and password into the three text boxes.
    ''' </summary>
    Private Sub updatew(ByVal a As CaoZuoYuan)
        '更新全部内容-------------------
        TextBox1.Text = a.xingming
        TextBox2.Text = a.gonghao
        TextBox3.Text = a.mima
    End Sub

    ''' <summary>
    ''' Only these three fields come from the form; every other field of the returned object is
    ''' whatever New CaoZuoYuan gives.
    ''' </summary>
    Private Function getdata() As CaoZuoYuan
        Dim a As New CaoZuoYuan
        'getdata---------------------------
        a.xingming = TextBox1.Text
        a.gonghao = TextBox2.Text
        a.mima = TextBox3.Text
        Return a
    End Function
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim agf As New CaoZuoYuan
        agf = Me.getdata()
        ' Name and work number must both be non-empty; the password may be blank.
        If Not (agf.gonghao = "") And Not (agf.xingming = "") Then
            ' When Isnothing returns True the work number is treated as taken, and nothing is
            ' added.
            If CaoZuoYuanDBO.Isnothing(agf.gonghao, agf.xingming) Then
                Dim w As New 提示("此工号已经被使用！", "提示")
                w.ShowDialog()
            Else
                ' If IsGuanLiYuan with no argument returns False, the account is saved with
                ' guanliyuan set.
                If Not CaoZuoYuanDBO.IsGuanLiYuan() Then
                    agf.guanliyuan = True
                End If
                If CaoZuoYuanDBO.Addonedata(agf) Then
                    Dim w As New 提示("保存成功！", "提示")
                    w.ShowDialog()
                Else
                    Dim w As New 提示("保存失败！", "提示")
                    w.ShowDialog()
                End If

            End If
            '--------------------------更新列表
            Me.BackgroundWorker1.WorkerReportsProgress = True
            Me.BackgroundWorker1.WorkerSupportsCancellation = True
            ' The list is refreshed whether the add succeeded or not. If the worker is still busy
            ' from an earlier run, this refresh is skipped.
            If Not Me.BackgroundWorker1.IsBusy = True Then
                ' 开始执行后台操作
                BackgroundWorker1.RunWorkerAsync()
            End If
        Else
            Dim w As New 提示("数据输入有缺失！", "提示")
            w.ShowDialog()
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Any runtime error in the rest of the method jumps to XiuGaiShiBai, which shows the
        ' edit-failed message instead of raising.
        On Error GoTo XiuGaiShiBai
        Dim agf As New CaoZuoYuan
        agf = Me.getdata()
        If Not (agf.gonghao = "") And Not (agf.xingming = "") Then
            ' Isnothing1 must report the work number and name pair as existing before Editonedata
            ' is attempted.
            If Not CaoZuoYuanDBO.Isnothing1(agf.gonghao, agf.xingming) Then
                Dim w As New 提示("修改数据不存在", "提示")
                w.ShowDialog()
            Else
                If CaoZuoYuanDBO.Editonedata(agf) Then
                    Dim w As New 提示("修改成功！", "提示")
                    w.ShowDialog()
                Else
                    Dim w As New 提示("修改失败！", "提示")
                    w.ShowDialog()
                End If
            End If
            '--------------------------更新列表
            Me.BackgroundWorker1.WorkerReportsProgress = True
            Me.BackgroundWorker1.WorkerSupportsCancellation = True
            If Not Me.BackgroundWorker1.IsBusy = True Then
                ' 开始执行后台操作
                BackgroundWorker1.RunWorkerAsync()
            End If
        Else
            Dim w As New 提示("数据输入有缺失！", "提示")
            w.ShowDialog()
        End If
        ' Keeps the normal path from falling through into the error label below.
        Exit Sub
XiuGaiShiBai:
        Dim sb As New 提示("修改失败！", "提示")
        sb.ShowDialog()
    End Sub

    '删除
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Errors anywhere below are routed to ShanChuShiBai and reported as a failed delete.
        On Error GoTo ShanChuShiBai
        Dim agf As New CaoZuoYuan
        agf = Me.getdata()
        If Not (agf.gonghao = "") And Not (agf.xingming = "") Then
            ' Cancelling the confirmation does nothing at all, not even a list refresh.
            Dim ts As New 确认提示("确认删除" & agf.xingming & "的账号", "删除确认")
            If ts.ShowDialog() = Windows.Forms.DialogResult.OK Then
                If Not CaoZuoYuanDBO.Isnothing1(agf.gonghao, agf.xingming) Then
                    Dim w As New 提示("删除数据不存在", "提示")
                    w.ShowDialog()
                Else
                    ' Deletion is refused whenever IsGuanLiYuan returns True for this work number;
                    ' the message shown refers to the last administrator account.
                    If CaoZuoYuanDBO.IsGuanLiYuan(agf.gonghao) Then
                        Dim w As New 提示("不能删除最后一个管理员账号！", "提示")
                        w.ShowDialog()
                    Else
                        If CaoZuoYuanDBO.DeleteOneData(agf.gonghao, agf.xingming) Then
                            Dim w As New 提示("删除成功！", "提示")
                            w.ShowDialog()
                        Else
                            Dim w As New 提示("删除失败！", "提示")
                            w.ShowDialog()
                        End If
                    End If
                End If
                '--------------------------更新列表
                Me.BackgroundWorker1.WorkerReportsProgress = True
                Me.BackgroundWorker1.WorkerSupportsCancellation = True
                If Not Me.BackgroundWorker1.IsBusy = True Then
                    ' 开始执行后台操作
                    BackgroundWorker1.RunWorkerAsync()
                End If
            End If
        Else
            Dim w As New 提示("数据输入有缺失！", "提示")
            w.ShowDialog()
        End If
        ' Stops the success path before it reaches the failure label.
        Exit Sub
ShanChuShiBai:
        Dim sb As New 提示("删除失败！", "提示")
        sb.ShowDialog()
    End Sub

    Private Sub ListView1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseClick
        '期间任何错误都截止---------------
        '得到整行内容
        '更新页面内容
        Try
            If Not (ListView1.SelectedItems.Count = 0) Then
                ' The first column holds the ybuy entry, which is the same key used with
                ' GetoneYuanGongData when the list was filled.
                Dim data As String = ListView1.SelectedItems(0).SubItems(0).Text
                xzgonghao = CaoZuoYuanDBO.GetoneYuanGongData(data)
                ' The text boxes change only when a name came back. The labels and the tree are
                ' refreshed regardless, so a lookup with an empty name blanks the labels.
                If Not xzgonghao.xingming = "" Then
                    updatew(xzgonghao)
                End If
                Label6.Text = xzgonghao.xingming
                Label7.Text = xzgonghao.gonghao
                '读取相关权限--------------------------------------------
                quanxiandu()
            End If
        Catch ex As Exception
            MeDeBug.WriterLog(ex.ToString)
        End Try

    End Sub

#Region "权限设置"
    ''' <summary>
    ''' Clears every check through nulltree, then splits xzgonghao.quanxian on commas. A
    ''' two-character code checks top node code−10, and a four-character code checks child (last
    ''' two)−10 under parent (first two)−10. Example: "11,1112," yields "11", which checks 采购,
    ''' "1112", which checks its child 招标, and a trailing "" that the length tests skip. Other
    ''' lengths are ignored. If quanxian is Nothing, Split throws before this method's Try and the
    ''' caller's handler logs it.
    ''' </summary>
    Private Sub quanxiandu()
        '重置节点
        nulltree()
        '--------------确定结果
        Dim strarr() As String = xzgonghao.quanxian.Split(","c)
        Dim I As Integer
        Try
            If strarr.Length > 0 Then
                For I = 0 To strarr.Length - 1
                    If Len(strarr(I)) = 2 Then
                        '一级------------------------------
                        Try
                            ' Val("11") gives 11, minus 10 gives index 1. A code outside the tree
                            ' throws, is logged here, and the loop goes on with the remaining
                            ' codes.
                            TreeView1.Nodes(CInt(Val(strarr(I))) - 10).Checked = True
                        Catch ex As Exception
                            MeDeBug.WriterLog("出现错误！" & ex.ToString)
                        End Try
                    ElseIf Len(strarr(I)) = 4 Then
                        Dim a As String = Mid(strarr(I), 1, 2)
                        Dim b As String = Mid(strarr(I), 3, 2)
                        '对应树型结构增加
                        '层级增加
                        '第一级--------------------
                        Try
                            TreeView1.Nodes(CInt(Val(a)) - 10).Nodes(CInt(Val(b)) - 10).Checked = True
                        Catch ex As Exception
                            MeDeBug.WriterLog("出现错误！" & ex.ToString)
                        End Try
                    End If
                Next
            End If
        Catch ex As Exception
            MeDeBug.WriterLog(ex.ToString)
        End Try
        '------------------------
    End Sub

    ''' <summary>
    ''' Builds the string quanxiandu parses. Each checked top node appends "10+I," and each checked
    ''' child appends "(10+I)(10+J),", concatenated as text. Example: 采购 and its 询价 child checked
    ''' gives "11,1111,". Children are recorded whether or not their parent is checked. Codes stay
    ''' two digits per level only while indices are below 90.
    ''' </summary>
    Private Function getquanxian() As String
        Dim I As Integer
        Dim j As Integer
        Dim s As String = ""
        For I = 0 To TreeView1.Nodes.Count - 1
            If TreeView1.Nodes(I).Checked Then
                s = s & (10 + I) & ","
            End If
            For j = 0 To TreeView1.Nodes(I).Nodes.Count - 1
                If TreeView1.Nodes(I).Nodes(j).Checked Then
                    '第二级---------------最好20，10为基数
                    s = s & (10 + I) & (10 + j) & ","
                End If
            Next
        Next
        Return s
    End Function

    ''' <summary>
    ''' Unchecks the two levels built in Load so a newly selected account does not inherit the
    ''' previous account's checks.
    ''' </summary>
    Private Sub nulltree()
        Dim I As Integer
        Dim j As Integer
        '取消全部选择-----------------------
        For I = 0 To TreeView1.Nodes.Count - 1
            TreeView1.Nodes(I).Checked = False
            For j = 0 To TreeView1.Nodes(I).Nodes.Count - 1
                TreeView1.Nodes(I).Nodes(j).Checked = False
            Next
        Next
    End Sub

    Private Sub Button4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' The current operator needs the "yonghushezhi" right, judged by QuanXianDBO from
        ' DangQianCaoZuoYuan's permission string and admin flag.
        If QuanXianDBO.GetQuanXian("yonghushezhi", DangQianCaoZuoYuan.quanxian, DangQianCaoZuoYuan.guanliyuan) Then
            ' Requires a row to have been clicked, because the new permissions are written to
            ' xzgonghao, not to the text-box contents.
            If Not xzgonghao.xingming = "" And Not xzgonghao.gonghao = "" Then
                Dim ddd As New 确认提示("确认更新" & xzgonghao.xingming & "的权限", "确认更新")
                If ddd.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    '更新权限---------------------------
                    xzgonghao.quanxian = getquanxian()
                    '数据库中更新------------------------------
                    If CaoZuoYuanDBO.EditQuanXian(xzgonghao) Then
                        Dim w As New 提示("数据更新完成！相关软件需要重新打开或登入时才会体现相关更改！", "提示")
                        w.ShowDialog()
                    End If
                End If
            Else
                Dim w As New 提示("请选择账号进行设置！", "提示")
                w.ShowDialog()
            End If
        Else
            Dim w As New 提示("您无权限设置账号权限！", "提示")
            w.ShowDialog()
        End If
    End Sub
#End Region

    '界面管理
    Private Sub LanguageChanged(ByVal language As Integer)
        ' The language argument is unused; ChangeLanguageForm rereads every caption through
        ' YuYan.GetStr.
        Call ChangeLanguageForm()
    End Sub

    ''' <summary>
    ''' Label4 and Label5 reuse the name and work-number strings with a 丨 separator appended, and
    ''' the list column headers reuse the same two strings.
    ''' </summary>
    Private Sub ChangeLanguageForm()
        Me.Text = YuYan.GetStr(24)             '"用户管理"
        Me.Button1.Text = YuYan.GetStr(17)           '保存
        Me.Button3.Text = YuYan.GetStr(18)            '删除
        Me.Button2.Text = YuYan.GetStr(19)              '恢复
        Me.Label1.Text = YuYan.GetStr(20)          '姓名
        Me.Label2.Text = YuYan.GetStr(21)          '工号
        Me.Label3.Text = YuYan.GetStr(9)          '密码
        Me.Label8.Text = YuYan.GetStr(22)         '已选择
        Me.Label4.Text = YuYan.GetStr(20) & "丨"
        Me.Label5.Text = YuYan.GetStr(21) & "丨"
        Me.Button4.Text = YuYan.GetStr(5)         '查看权限
        Me.ListView1.Columns.Item(0).Text = YuYan.GetStr(20) '姓名
        Me.ListView1.Columns.Item(1).Text = YuYan.GetStr(21) '工号
    End Sub

    Private Sub skinchengs()
    End Sub

    Private Sub SkinChanged(ByVal skin As String)
        Call skinchengs()
    End Sub

    Private Sub 剪切ToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 剪切ToolStripMenuItem1.Click
        ' The context-menu items send the matching keyboard shortcut through SendKeys, so they act
        ' on whichever control currently has focus.
        SendKeys.Send("^X")
    End Sub

    Private Sub 复制ToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 复制ToolStripMenuItem1.Click
        SendKeys.Send("^C")
    End Sub

    Private Sub 粘贴ToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 粘贴ToolStripMenuItem1.Click
        SendKeys.Send("^V")
    End Sub

    Private Sub 全选ToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 全选ToolStripMenuItem1.Click
        SendKeys.Send("^A")
    End Sub

    Private Sub 删除ToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 删除ToolStripMenuItem1.Click
        SendKeys.Send("{DEL}")
    End Sub

    Private Sub TextBox2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox2.KeyPress
        ' Only digits and Backspace reach the work-number box. Any other key is marked Handled so
        ' it is not inserted.
        If (Char.IsDigit(e.KeyChar) Or e.KeyChar = ChrW(Keys.Back)) Then
            '不处理(也就是没有输入的是数据退格符/数字不处理)
        Else
            e.Handled = True
        End If
    End Sub

End Class
