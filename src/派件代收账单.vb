Imports System.IO
Public Class 派件代收账单

    ''' <summary>
    ''' Holds the folder that Button1, Button2 and a file drop all set. Button3 joins it with each
    ''' listed file name to build full paths, except for files dropped several at a time, which keep
    ''' their own full path in Tag.
    ''' </summary>
    Dim 导入文件夹路径 As String

    ''' <summary>
    ''' Slots 1 to 7 are used and slot 0 never is. Each slot pairs a header name read from the INI
    ''' file with the grid column index where that header was found, or -1 when it was not found.
    ''' </summary>
    Dim dcsj1(7) As Globals.DaoChuSheZhiXiang
    ''' <summary>
    ''' Set only when the form closes. The import loops check it after every Application.DoEvents
    ''' and stop, so they do not keep working on a form that is closing.
    ''' </summary>
    Dim shifoutuichu As Boolean = False

    ''' <summary>
    ''' Clears the flag on Form1 that marks this child window as open. It also unhooks the global
    ''' language and skin events, so they no longer call into a closed form.
    ''' </summary>
    Private Sub 派件来件(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        shifoutuichu = True
        Form1.mymdi_paijiancaozuo.paijiandaishou_mdi = False
        RemoveHandler ShiJianBianHua.ChangesInLanguageed, AddressOf 更改语言事件
        RemoveHandler ShiJianBianHua.ChangesInSkined, AddressOf 更改皮肤事件
    End Sub

    ''' <summary>
    ''' Subscribes to the global change events and applies the current language and skin once, so
    ''' the form starts in the right state before any event fires.
    ''' </summary>
    Private Sub 派件来件_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AddHandler ShiJianBianHua.ChangesInLanguageed, AddressOf 更改语言事件
        Me.更改语言()
        AddHandler ShiJianBianHua.ChangesInSkined, AddressOf 更改皮肤事件
        更改皮肤()
    End Sub

    ''' <summary>
    ''' 更改语言Event。收到主窗体的发送的更改语言的信息
    ''' </summary>
    ''' <param name="xuanzeyuyan">1：中文；2：英文</param>
    Private Sub 更改语言事件(ByVal xuanzeyuyan As Integer)
        ' The chosen-language argument is ignored. The form simply re-applies its language
        ' settings.
        Me.更改语言()
    End Sub


    ''' <summary>
    ''' 更改语言
    ''' </summary>
    Private Sub 更改语言()

    End Sub


    ''' <summary>
    ''' 更改皮肤
    ''' </summary>
    Private Sub 更改皮肤()

    End Sub

    ''' <summary>
    ''' 更改皮肤Event
    ''' </summary>
    Private Sub 更改皮肤事件(ByVal color As String)
        更改皮肤()
    End Sub


    ''' <summary>
    ''' Replaces the file list with every .xls/.xlsx file found directly in the chosen folder. The
    ''' items are left unchecked, so the user must check them before Button3 will import anything.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim newshuju As New List(Of String)
        Dim shuzu As New List(Of String)
        Dim xuhao As Long = 0

        If FolderBrowserDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then

            ' The list is cleared only after the dialog returns OK, so cancelling keeps the
            ' previous list.
            ListView1.Items.Clear()

            导入文件夹路径 = FolderBrowserDialog1.SelectedPath
            Form1.ToolStripStatusLabel1.Text = "导入文件目录：" & 导入文件夹路径
            ' Directory.GetFiles returns only the top-level files, not files in subfolders.
            newshuju.AddRange(IO.Directory.GetFiles(导入文件夹路径))

            Dim n As Integer
            Dim filename As String = ""
            If newshuju.Count > 0 Then filename = System.IO.Path.GetFileName(newshuju(n))

            For n = 0 To newshuju.Count - 1

                ' The match is on the ending of the name, so "a.xls" and "a.xlsx" pass. Names
                ' beginning with "~$" are Excel's temporary owner files and are skipped.
                If (Strings.Right(LCase(System.IO.Path.GetFileName(newshuju(n))), 4) = ".xls" Or Strings.Right(LCase(System.IO.Path.GetFileName(newshuju(n))), 5) = ".xlsx") And Strings.Left(System.IO.Path.GetFileName(newshuju(n)), 2) <> "~$" Then
                    ' The sequence number counts only the accepted files, so rejected files leave
                    ' no gaps in the numbering.
                    xuhao = xuhao + 1
                    Dim it1 As ListViewItem = New ListViewItem()
                    it1.SubItems.Add(xuhao)
                    it1.SubItems.Add(System.IO.Path.GetFileName(newshuju(n)))

                    ' CLng rounds to the nearest whole number, with ties going to the even number.
                    ' So 1536 bytes gives 1.5, which becomes 2KB, and 2560 bytes gives 2.5, which
                    ' also becomes 2KB. Files under 512 bytes show as 0KB.
                    it1.SubItems.Add(CLng(FileLen(导入文件夹路径 & "\" & System.IO.Path.GetFileName(newshuju(n))) / 1024) & "KB")

                    ' The fifth cell (SubItems(4)) is the status column that Button3 rewrites
                    ' during the import.
                    it1.SubItems.Add("等待导入")
                    ListView1.Items.Add(it1)
                End If
            Next

        End If

    End Sub

    ''' <summary>
    ''' Cancelling the event and restoring the old width keeps every list column at its designed
    ''' size.
    ''' </summary>
    Private Sub ListView1_ColumnWidthChanging(sender As Object, e As ColumnWidthChangingEventArgs) Handles ListView1.ColumnWidthChanging
        Dim ch As ColumnHeader
        ch = Me.ListView1.Columns(e.ColumnIndex)
        e.NewWidth = Me.ListView1.Columns(e.ColumnIndex).Width
        e.Cancel = True
    End Sub

    '全选
    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Dim n As Integer
        For n = 0 To Me.ListView1.Items.Count - 1
            Me.ListView1.Items(n).Checked = True
        Next
    End Sub

    '全取消
    Private Sub LinkLabel2_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        Dim n As Integer
        For n = 0 To Me.ListView1.Items.Count - 1
            Me.ListView1.Items(n).Checked = False
        Next
    End Sub

    '全反
    Private Sub LinkLabel3_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        Dim n As Integer
        For n = 0 To Me.ListView1.Items.Count - 1
            ' Flips each item's check state on its own, so checked items become unchecked and
            ' unchecked items become checked.
            Me.ListView1.Items(n).Checked = Not Me.ListView1.Items(n).Checked
        Next
    End Sub

    '添加Excel文件
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Try
            Dim dialog As OpenFileDialog = New OpenFileDialog()
            dialog.Filter = "Excel文件(*.xls;*xlsx)|*.xls;*.xlsx|所有文件(*.*)|*.*"
            ' FilterIndex counts from 1, so 2 selects the second filter, "all files", by default.
            ' Any file type can therefore be picked here without an extension check.
            dialog.FilterIndex = 2
            dialog.RestoreDirectory = True
            If dialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ListView1.Items.Clear()
                Dim it1 As ListViewItem = New ListViewItem()
                it1.SubItems.Add(1)
                it1.SubItems.Add(System.IO.Path.GetFileName(dialog.FileName))
                it1.SubItems.Add(CLng(FileLen(dialog.FileName) / 1024) & "KB")
                it1.SubItems.Add("等待导入")
                ListView1.Items.Add(it1)
                导入文件夹路径 = Mid(dialog.FileName, 1, Len(dialog.FileName) - Len(System.IO.Path.GetFileName(dialog.FileName)) - 1)

                ' A single picked file is checked straight away, so Button3 can import it with no
                ' further clicks.
                Dim n As Integer
                For n = 0 To ListView1.Items.Count - 1
                    ListView1.Items(n).Checked = True
                Next

            End If

        Catch ex As Exception
            ' Any failure while opening or sizing the file lands here, and the list is left as it
            ' was after the Clear.
            Dim n4 As New 提示("请检查选择内容文件是否时txt文本文件，或者是否已关闭Excel！", "提示")
            n4.ShowDialog()
            Return
        End Try
    End Sub

    '单项删除
    Private Sub 删除单项ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 删除单项ToolStripMenuItem.Click
        ' MultiSelect is off, so at most one item is selected and index 0 is that item.
        If Me.ListView1.SelectedItems.Count <> 0 Then

            ListView1.SelectedItems(0).Remove()

            ' Renumbers the sequence column from 1 upward after the removal. Errors on single
            ' items are swallowed.
            For n As Integer = Me.ListView1.Items.Count - 1 To 0 Step -1

                Try
                    Me.ListView1.Items(n).SubItems(1).Text = n + 1
                Catch ex As Exception

                End Try

            Next
            Return

        End If

    End Sub

    '删除选中项
    Private Sub 删除选中项ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 删除选中项ToolStripMenuItem.Click
        ' Walking backwards keeps the indexes of the items not yet visited valid while earlier
        ' items are removed.
        For n As Integer = Me.ListView1.Items.Count - 1 To 0 Step -1
            If Me.ListView1.Items(n).Checked = True Then
                Me.ListView1.Items(n).Remove()
            End If
        Next

        For n As Integer = Me.ListView1.Items.Count - 1 To 0 Step -1
            Try
                Me.ListView1.Items(n).SubItems(1).Text = n + 1
            Catch ex As Exception

            End Try
        Next

    End Sub

    '全选
    Private Sub 全选ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles 全选ToolStripMenuItem1.Click
        Dim n As Integer
        For n = 0 To Me.ListView1.Items.Count - 1
            Me.ListView1.Items(n).Checked = True
        Next
    End Sub

    '全取消
    Private Sub 全取消ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles 全取消ToolStripMenuItem1.Click
        Dim n As Integer
        For n = 0 To Me.ListView1.Items.Count - 1
            Me.ListView1.Items(n).Checked = False
        Next
    End Sub

    '反选
    Private Sub 反选ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles 反选ToolStripMenuItem1.Click
        Dim n As Integer
        For n = 0 To Me.ListView1.Items.Count - 1
            Me.ListView1.Items(n).Checked = Not Me.ListView1.Items(n).Checked
        Next
    End Sub

    '拖动文件进入容器
    Private Sub 拖动文件Drop事件(ByVal sender As Object, ByVal e As DragEventArgs) Handles DataGridView1.DragDrop, ListView1.DragDrop, Panel5.DragDrop

        ' The dropped data is an array of full paths, one for each dropped file or folder.
        Dim newshuju As String() = e.Data.GetData(System.Windows.Forms.DataFormats.FileDrop, False) ' files是拖入到窗体的文件.

        Dim xuhao As Long = 0

        ' With several paths, only Excel files are kept and none are checked. With one path, the
        ' file is added without any extension check and is checked at once.
        If newshuju.Length > 1 Then

            ListView1.Items.Clear()

            导入文件夹路径 = Mid(newshuju(0), 1, Len(newshuju(0)) - Len(System.IO.Path.GetFileName(newshuju(0))) - 1)
            Dim n As Integer

            For n = 0 To newshuju.Length - 1

                If (Strings.Right(System.IO.Path.GetFileName(newshuju(n)), 4) = ".xls" Or Strings.Right(System.IO.Path.GetFileName(newshuju(n)), 5) = ".xlsx") And Strings.Left(System.IO.Path.GetFileName(newshuju(n)), 2) <> "~$" Then
                    xuhao = xuhao + 1
                    Dim it1 As ListViewItem = New ListViewItem()
                    it1.SubItems.Add(xuhao)
                    it1.SubItems.Add(System.IO.Path.GetFileName(newshuju(n)))
                    ' Each item keeps its own full path in Tag, for its size and import.
                    it1.Tag = newshuju(n)
                    it1.SubItems.Add(CLng(FileLen(newshuju(n)) / 1024) & "KB")
                    it1.SubItems.Add("等待导入")
                    ListView1.Items.Add(it1)
                End If
            Next


        Else
            If Not IO.File.Exists(newshuju(0)) Then Exit Sub
            ListView1.Items.Clear()

            Dim it1 As ListViewItem = New ListViewItem()
            it1.SubItems.Add(1)
            it1.SubItems.Add(System.IO.Path.GetFileName(newshuju(0)))
            it1.SubItems.Add(CLng(FileLen(newshuju(0)) / 1024) & "KB")
            it1.SubItems.Add("等待导入")
            ListView1.Items.Add(it1)
            导入文件夹路径 = Mid(newshuju(0), 1, Len(newshuju(0)) - Len(System.IO.Path.GetFileName(newshuju(0))) - 1)

            For n As Integer = 0 To Me.ListView1.Items.Count - 1
                Me.ListView1.Items(n).Checked = True
            Next

        End If

    End Sub

    '拖动文件进入窗体
    Private Sub 拖动文件进入窗体DragEnter事件(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles DataGridView1.DragEnter, ListView1.DragEnter, Panel5.DragEnter

        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            ' Only file drops are accepted. Any other dragged data shows the no-drop cursor and
            ' does not raise the drop event.
            e.Effect = DragDropEffects.Move
        Else
            e.Effect = DragDropEffects.None
        End If

    End Sub

    ''' <summary>
    ''' Locks the controls that would change the file list or the mode while an import runs, because
    ''' the import pumps messages through Application.DoEvents.
    ''' </summary>
    Private Sub 不能使用()
        Button1.Enabled = False
        Button2.Enabled = False
        RadioButton1.Enabled = False
        RadioButton2.Enabled = False
        Button3.Enabled = False

        LinkLabel1.Enabled = False
        LinkLabel2.Enabled = False
        LinkLabel3.Enabled = False

        DataGridView1.Enabled = False
        ListView1.Enabled = False
    End Sub

    ''' <summary>
    ''' Unlocks the same set of controls that 不能使用 locks.
    ''' </summary>
    Private Sub 可以使用()
        Button1.Enabled = True
        Button2.Enabled = True
        RadioButton1.Enabled = True
        RadioButton2.Enabled = True
        Button3.Enabled = True

        LinkLabel1.Enabled = True
        LinkLabel2.Enabled = True
        LinkLabel3.Enabled = True

        DataGridView1.Enabled = True
        ListView1.Enabled = True

    End Sub

    '导入文件
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click

        ' An empty list shows the "not selected" prompt without locking the form.
        If ListView1.Items.Count > 0 Then

            不能使用()

            Dim n As Integer

            ' If no item is checked, the loop ends with n equal to Items.Count, which the next
            ' test detects.
            For n = 0 To Me.ListView1.Items.Count - 1
                If Me.ListView1.Items(n).Checked Then
                    Exit For
                End If
            Next


            If n > ListView1.Items.Count - 1 Then
                可以使用()

                Dim n4 As New 提示("请检查导入文件是否选中！", "提示")
                n4.ShowDialog()
                Return
            End If
            For n = 0 To Me.ListView1.Items.Count - 1
                ' Lets the window repaint and handle a close request between files. A close sets
                ' shifoutuichu, and the method then returns with the controls still locked.
                Application.DoEvents()
                If shifoutuichu = True Then
                    Return
                End If
                If Me.ListView1.Items(n).Checked Then
                    ' SubItems(2) holds the file name and SubItems(4) holds the status shown while
                    ' this file is processed.
                    Me.ListView1.Items(n).SubItems(4).Text = "正在导入"
                    MyProgress1.SetLeiXing = 1
                    MyProgress1.SetNeiRong = "正在导入第 " & Me.ListView1.Items(n).SubItems(2).Text
                    MyProgress1.GengXinWeiZhi()
                    MyProgress1.Visible = True
                    ' Loads the sheet into DataGridView1. Only when that call returns True are the
                    ' grid rows mapped and written to the records.
                    If myExcel.DaoRuExcel(Me.DataGridView1, CStr(If(Me.ListView1.Items(n).Tag, 导入文件夹路径 & "\" & Me.ListView1.Items(n).SubItems(2).Text))) = True Then
                        Application.DoEvents()
                        If shifoutuichu = True Then
                            Return
                        End If

                        ' Shows the row count of the file just loaded, not a total across files.
                        Label4.Text = DataGridView1.RowCount

                        ' A file is copied to the archive only after its rows were written. Files
                        ' that fail stay only where they were.
                        If 添加数据到数据库(n) = True Then
                            Me.ListView1.Items(n).SubItems(4).Text = "导入成功"
                            导入完成后移动文件到新文件夹(CStr(If(Me.ListView1.Items(n).Tag, 导入文件夹路径 & "\" & Me.ListView1.Items(n).SubItems(2).Text)))
                        Else
                            If shifoutuichu = True Then
                                Return
                            End If
                            Me.ListView1.Items(n).SubItems(4).Text = "导入失败"
                        End If

                    Else
                        Me.ListView1.Items(n).SubItems(4).Text = "导入失败"
                    End If
                End If
            Next

            MyProgress1.Visible = False
            可以使用()
            Dim n1 As New 提示("导入完成！", "提示")
            n1.ShowDialog()
        Else
            Dim n1 As New 提示("请检查导入文件是否选中！", "提示")
            n1.ShowDialog()
        End If
    End Sub

    '添加收件签收表数据到数据库。需传入文件目录
    Private Function 添加数据到数据库(ByVal a As Integer) As Boolean
        ' The header mapping is rebuilt for each file, because each file may order its columns
        ' differently. Each slot n reads key "pdb\n" from section "daochushezhi" of
        ' DaoChuSheZhi.ini, with "" as the default.
        For n As Integer = 1 To UBound(dcsj1)
            dcsj1(n).xiangduiweizhi = -1
            dcsj1(n).biaotouming = PeiZhi.GetINI(Application.StartupPath & "\DaoChuSheZhi.ini", "daochushezhi", "pdb" & "\" & n, "")
        Next

        For n As Integer = 0 To Me.DataGridView1.ColumnCount - 1
            For i As Integer = 1 To UBound(dcsj1)
                Try
                    ' When two grid columns carry the same header text, the later column wins,
                    ' because the match keeps overwriting the index.
                    If dcsj1(i).biaotouming = Me.DataGridView1.Columns(n).HeaderText.ToString() Then
                        dcsj1(i).xiangduiweizhi = n
                    End If
                Catch ex As Exception
                End Try

            Next

        Next

        Dim a1 As Long = 0
        For i As Integer = 1 To UBound(dcsj1)
            If dcsj1(i).xiangduiweizhi >= 0 Then
                a1 = a1 + 1
            End If
        Next

        ' UBound is 7, so at least 4 of the 7 headers must be found (a count of 4 or more passes
        ' 3.5). Slots 3, 4, 5 and 7 must be among them, whatever the others are.
        If a1 >= UBound(dcsj1) * 0.5 And dcsj1(3).xiangduiweizhi <> -1 And dcsj1(4).xiangduiweizhi <> -1 And dcsj1(5).xiangduiweizhi <> -1 And dcsj1(7).xiangduiweizhi <> -1 Then

            Dim a2 As New PaiJianDaiShouZhangDan

            MyProgress1.SetLeiXing = 1
            MyProgress1.SetName = "正在导入数据到数据库："
            MyProgress1.GengXinWeiZhi()
            MyProgress1.Visible = True

            ' Each pass builds one record from grid row i and then updates three sets of records
            ' keyed by its number.
            For i As Long = 0 To Me.DataGridView1.RowCount - 1
                Application.DoEvents()
                If shifoutuichu = True Then
                    Return False
                End If
                ' The progress bar is fed the current index against the grid's total row count.
                MyProgress1.SetJinDu(i, Me.DataGridView1.RowCount)

                a2 = 将DATAGRIDVIEW的值写入A3(i)

                MyProgress1.SetNeiRong = "单号：" & a2.DanHao & "，正在导入第 " & i & "/" & Me.DataGridView1.RowCount

                ' Rows whose number cell is missing, empty or unreadable are skipped without
                ' touching any records.
                If a2.DanHao = "" Then

                    Continue For

                Else
                    '先将派件代收账单内容导入数据库【注意更新，不是添加】
                    If PaiJianDaiShouZhangDanDBO.Isnothing(a2.DanHao) = True Then
                        ' When Isnothing returns True, the code treats the record as existing. It
                        ' is overwritten only while RadioButton1 is checked and is otherwise left
                        ' unchanged. When Isnothing returns False, a new record is added.
                        If Me.RadioButton1.Checked = True Then
                            PaiJianDaiShouZhangDanDBO.Editonedata(a2)
                        End If

                    Else
                        PaiJianDaiShouZhangDanDBO.Addonedata(a2)
                    End If

                    '再将代收达付到件记录导入数据库【注意更新，不是添加】
                    Dim a3 As New DaiShouDaoFuDaoJianJiLu
                    ' The arrival record is updated whatever mode is chosen. An existing record
                    ' gets its number and system amount replaced, and its staff fields are
                    ' replaced only when the import has a staff number or a staff name.
                    If DaiShouDaoFuDaoJianJiLuDBO.Isnothing(a2.DanHao) = True Then
                        '添加修改
                        a3 = DaiShouDaoFuDaoJianJiLuDBO.GetOneData(a2.DanHao)
                        a3.DanHao = a2.DanHao
                        a3.XiTongDaiShouJinE = a2.DaiShouJinE

                        If a2.YeWuYuanGongHao <> "" Or a2.YeWuYuanXingMing <> "" Then
                            a3.YeWuYuanGongHao = a2.YeWuYuanGongHao
                            a3.YeWuYuanXingMing = a2.YeWuYuanXingMing
                        End If
                        DaiShouDaoFuDaoJianJiLuDBO.Editonedata_XITONGDAISHOUJinE(a3)

                    Else
                        a3.DanHao = a2.DanHao
                        a3.YeWuYuanGongHao = a2.YeWuYuanGongHao
                        a3.YeWuYuanXingMing = a2.YeWuYuanXingMing
                        a3.XiTongDaiShouJinE = a2.DaiShouJinE
                        a3.DaoRuRiQi = a2.DaoRuRiQi
                        DaiShouDaoFuDaoJianJiLuDBO.Addonedata(a3)
                    End If

                    '再将派件代收和到付账单导入数据库【注意更新，不是添加】
                    Dim a4 As New PaiJianDaiShouDaoFuZhangDan
                    ' An existing billing entry has only its amount changed, while a new entry
                    ' copies the number, staff, amount and import date from the row.
                    If PaiJianDaiShouDaoFuZhangDanDBO.Isnothing(a2.DanHao) = True Then
                        '添加修改
                        a4 = PaiJianDaiShouDaoFuZhangDanDBO.GetOneData(a2.DanHao)
                        a4.DaiShouJinE = a2.DaiShouJinE
                        PaiJianDaiShouDaoFuZhangDanDBO.Editonedata(a4)
                    Else
                        a4.DanHao = a2.DanHao
                        a4.YeWuYuanGongHao = a2.YeWuYuanGongHao
                        a4.YeWuYuanXingMing = a2.YeWuYuanXingMing
                        a4.DaiShouJinE = a2.DaiShouJinE
                        a4.DaoRuRiQi = a2.DaoRuRiQi
                        PaiJianDaiShouDaoFuZhangDanDBO.Addonedata(a4)
                    End If

                End If

            Next

            ' Returns True even when some rows were skipped, because skipped rows do not count as
            ' a failure.
            Return True

        Else

            ' A header mismatch fails the whole file without writing any rows.
            Return False

        End If

    End Function

    ''' <summary>
    ''' Builds one record from grid row a using the column indexes in dcsj1. Fields whose header was
    ''' not found keep the defaults of a new object, except the import date, which is always set to
    ''' today.
    ''' </summary>
    Private Function 将DATAGRIDVIEW的值写入A3(ByVal a As Integer) As PaiJianDaiShouZhangDan
        Dim 写入临时项 As New PaiJianDaiShouZhangDan


        写入临时项.DaoRuRiQi = Format(Now, "yyyy-MM-dd")

        ' Each cell read is wrapped separately. A failed read falls back to today's date for the
        ' two date fields, "" for text fields and 0 for the amount.
        If dcsj1(1).xiangduiweizhi <> -1 Then
            Try
                写入临时项.ZhangDanShengChengRiQi = Me.DataGridView1.Rows(a).Cells(dcsj1(1).xiangduiweizhi).Value
            Catch ex As Exception
                写入临时项.ZhangDanShengChengRiQi = Format(Now, "yyyy-MM-dd")
            End Try
        End If

        If dcsj1(2).xiangduiweizhi <> -1 Then
            Try
                写入临时项.QianShouSaoMiaoRiQi = Me.DataGridView1.Rows(a).Cells(dcsj1(2).xiangduiweizhi).Value
            Catch ex As Exception
                写入临时项.QianShouSaoMiaoRiQi = Format(Now, "yyyy-MM-dd")
            End Try
        End If

        If dcsj1(3).xiangduiweizhi <> -1 Then
            Try
                写入临时项.DanHao = Me.DataGridView1.Rows(a).Cells(dcsj1(3).xiangduiweizhi).Value
            Catch ex As Exception
                写入临时项.DanHao = ""
            End Try
        End If

        If dcsj1(4).xiangduiweizhi <> -1 Then
            ' Val reads the leading number and ignores what follows, so "12.5元" gives 12.5 and
            ' text with no leading digits gives 0.
            Try
                写入临时项.DaiShouJinE = Val(Me.DataGridView1.Rows(a).Cells(dcsj1(4).xiangduiweizhi).Value)
            Catch ex As Exception
                写入临时项.DaiShouJinE = 0.0
            End Try
        End If

        If dcsj1(5).xiangduiweizhi <> -1 Then
            Try
                写入临时项.ZhiFuLeiXing = Me.DataGridView1.Rows(a).Cells(dcsj1(5).xiangduiweizhi).Value
            Catch ex As Exception
                写入临时项.ZhiFuLeiXing = ""
            End Try
        End If

        If dcsj1(6).xiangduiweizhi <> -1 Then
            Try
                写入临时项.YeWuYuanGongHao = Me.DataGridView1.Rows(a).Cells(dcsj1(6).xiangduiweizhi).Value
            Catch ex As Exception
                写入临时项.YeWuYuanGongHao = ""
            End Try
        End If

        If dcsj1(7).xiangduiweizhi <> -1 Then
            Try
                写入临时项.YeWuYuanXingMing = Me.DataGridView1.Rows(a).Cells(dcsj1(7).xiangduiweizhi).Value
            Catch ex As Exception
                写入临时项.YeWuYuanXingMing = ""
            End Try
        End If
        Return 写入临时项
    End Function

    ''' <summary>
    ''' Builds the archive path StartupPath\派件代收账单\year\month\派件代收账单_year-month-day_ext. Month and
    ''' day are not zero-padded, so the fifth month is written as "5".
    ''' </summary>
    Private Sub 导入完成后移动文件到新文件夹(ByVal a As String)
        Dim 新目录 As String
        Dim 旧目录 As String
        旧目录 = System.Windows.Forms.Application.StartupPath & "\派件代收账单"

        '查找 

        Dim 文件类型 As String = ""
        ' These values come from the current clock, not from the file's own dates.
        Dim 文件年份 As String = ""
        Dim 文件月份 As String = ""
        Dim 文件日期 As String = ""


        新目录 = "派件代收账单"
        文件类型 = Path.GetExtension(a)

        ' The counter starts at 1, so the first duplicate on a given day gets the name "..._1.xls"
        ' and later duplicates get _2, _3 and so on.
        Dim bbb1 As Long = 1
        Dim puituubuB As String = ""

        文件年份 = Now.Year.ToString
        文件月份 = Now.Month.ToString
        文件日期 = Now.Day.ToString

        '查找

        If 最后备份存在判断(旧目录 & "\" & 文件年份 & "\" & 文件月份 & "\" & 新目录 & "_" & 文件年份 & "-" & 文件月份 & "-" & 文件日期 & "_" & 文件类型) = True Then
            ' Tries suffix 1, 2, 3 and so on until a name is free. A zero-length file counts as
            ' free and will be overwritten.
            Do While 最后备份存在判断(旧目录 & "\" & 文件年份 & "\" & 文件月份 & "\" & 新目录 & "_" & 文件年份 & "-" & 文件月份 & "-" & 文件日期 & "_" & bbb1 & 文件类型) = True
                bbb1 = bbb1 + 1
            Loop
            puituubuB = 旧目录 & "\" & 文件年份 & "\" & 文件月份 & "\" & 新目录 & "_" & 文件年份 & "-" & 文件月份 & "-" & 文件日期 & "_" & bbb1 & 文件类型
        Else
            puituubuB = 旧目录 & "\" & 文件年份 & "\" & 文件月份 & "\" & 新目录 & "_" & 文件年份 & "-" & 文件月份 & "-" & 文件日期 & "_" & 文件类型
        End If

        移动文件(a, puituubuB)

    End Sub


    ''' <summary>
    ''' Copies the file rather than moving it, so the source stays in the import folder. An existing
    ''' target is overwritten. Returns False when the source is absent or empty, or when the copy
    ''' throws.
    ''' </summary>
    Private Function 移动文件(ByVal oldfile As String, ByVal newfile As String) As Boolean
        ' The target's parent folders are created before the copy, because File.Copy does not
        ' create missing folders.
        If 最后备份存在判断(oldfile) = True Then
            确定文件夹及文件存在(newfile)
            Try
                IO.File.Copy(oldfile, newfile, True)
                Return True
            Catch ex As Exception
                Return False
            End Try
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Returns True only when the file exists and its length is greater than 0.
    ''' </summary>
    Private Function 最后备份存在判断(ByVal filename As String) As Boolean
        Try
            If System.IO.File.Exists(filename) Then
                '判断文件大小
                Dim a As New IO.FileInfo(filename)
                If a.Length <= 0 Then
                    最后备份存在判断 = False
                Else
                    最后备份存在判断 = True
                End If
                a = Nothing
            Else
                最后备份存在判断 = False
            End If

        Catch ex As ApplicationException
            最后备份存在判断 = False
        End Try
        System.GC.Collect()
    End Function

    ''' <summary>
    ''' 判断文件夹及文件是否在，不存在新建
    ''' </summary>
    Private Sub 确定文件夹及文件存在(ByVal xinwenjian As String)
        ' Rebuilds the path one segment at a time and creates each folder that is missing. The
        ' last segment is the file name and is skipped. For "D:\a\b\f.xls" it checks "D:\", then
        ' "D:\a\", then "D:\a\b\".
        If System.IO.File.Exists(xinwenjian) = False Then
            Dim myPathAry() As String = xinwenjian.Split("\"c)

            Dim myPath As String = String.Empty
            For i As Integer = 0 To myPathAry.Length - 2

                ' Each segment is trimmed before it is joined, so leading or trailing spaces in
                ' folder names are dropped from the created path.
                myPath += myPathAry(i).Trim + "\"

                If System.IO.Directory.Exists(myPath) = False Then
                    System.IO.Directory.CreateDirectory(myPath)
                End If
            Next

        End If
    End Sub


End Class
