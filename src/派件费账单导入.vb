Imports NPOI.SS.UserModel
Imports NPOI.HSSF.UserModel
Imports System.IO

Imports AppCommon.GlobalModule

Public Class 派件费账单导入
    Dim WenJianJia_mrz As String ' 文件夹
    Dim myexcel_paijiansheze(8) As ExcelColumnSetting  '派件费帐单 excel 表格列号 以及ini设置名称 
    Private Structure ExcelColumnSetting 'Excel列号与列名
        Dim ColumnIndex As Integer
        Dim ColumnName As String
    End Structure

    '-------------------------------------------------------------------- 窗体 事件
    Dim ChuangTiGuanBi As Boolean = False
    Private Sub 派件费账单导入_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Sets ChuangTiGuanBi, which the import loops check after each DoEvents, so closing the
        ' form during an import stops the work instead of carrying on against a closing form.
        ChuangTiGuanBi = True
        My.Forms.Form1.mymdi_paijiancaozuo.paijianfei_mdi = False
        ' Removes the handlers added in Load, so the shared global language and skin events no
        ' longer call into this closed form.
        RemoveHandler ShiJianBianHua.ChangesInLanguageed, AddressOf YuYanGaiBian   ' 语言事件
        RemoveHandler ShiJianBianHua.ChangesInSkined, AddressOf PiFuGaiBian   ' 皮肤事件
    End Sub
    Private Sub 派件费账单导入_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        ' Handlers are attached here and detached in FormClosing; each language or skin change
        ' then reruns ZhiXingYuYan or HuanFuKongJian, which are also run once now.
        AddHandler ShiJianBianHua.ChangesInLanguageed, AddressOf YuYanGaiBian    ' 语言事件
        ZhiXingYuYan()  ''语言执行事件
        AddHandler ShiJianBianHua.ChangesInSkined, AddressOf PiFuGaiBian   ' 皮肤事件
        HuanFuKongJian()       ' 调用 换肤控件
    End Sub
    Private Sub YuYanGaiBian(a As Integer)
        ZhiXingYuYan()   '执行语言改变
    End Sub
    Private Sub ZhiXingYuYan()
    End Sub
    Private Sub HuanFuKongJian()

    End Sub

    Private Sub PiFuGaiBian(xuanze As String)
        HuanFuKongJian()     '换肤控件
    End Sub

    '---------------------------------------------------------------------------- 选择文件夹
    Private Sub Button1_Click(sender As Object, e As System.EventArgs) Handles Button1.Click
        Dim lianjie_str As New List(Of String)
        Dim xianshi_list As New List(Of String)
        Dim xuhao As Long = 0
        ' Replaces the list with the chosen folder's Excel files; items added here start
        ' unchecked, unlike the single-file and single-drop paths, which check their item.
        If Me.FolderBrowserDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Me.ListView1.Items.Clear()
            WenJianJia_mrz = Me.FolderBrowserDialog1.SelectedPath
            My.Forms.Form1.ToolStripStatusLabel1.Text = "导入项存储文件夹:" & Me.WenJianJia_mrz
            lianjie_str.AddRange(System.IO.Directory.GetFiles(WenJianJia_mrz))
            For i As Integer = 0 To lianjie_str.Count - 1
                ' Keeps names ending in ".xls" or ".xlsx" and drops those starting with "~$", the
                ' prefix Office uses for its lock files.
                If (Strings.Right(System.IO.Path.GetFileName(lianjie_str(i)), 4) = ".xls" Or Strings.Right(System.IO.Path.GetFileName(lianjie_str(i)), 5) = ".xlsx") And Strings.Left(System.IO.Path.GetFileName(lianjie_str(i)), 2) <> "~$" Then
                    xuhao = xuhao + 1
                    Dim moud As New ListViewItem
                    ' The item's own text (subitem 0) stays empty under the checkbox column;
                    ' subitems 1 to 4 are serial, file name, size and status, and Button3_Click
                    ' reads the name at 2 and writes the status at 4 by these positions.
                    moud.SubItems.Add(xuhao)
                    moud.SubItems.Add(System.IO.Path.GetFileName(lianjie_str(i)))
                    ' Size is bytes / 1024 rounded by CLng, e.g. 1536 bytes gives 1.5 and shows as
                    ' "2KB", while a 300-byte file shows "0KB".
                    moud.SubItems.Add(CLng(FileLen(WenJianJia_mrz & "/" & System.IO.Path.GetFileName(lianjie_str(i))) / 1024) & "KB")
                    moud.SubItems.Add("未导入")
                    Me.ListView1.Items.Add(moud)

                End If

            Next
        End If
    End Sub
    ''' <summary>
    ''' Cancels every resize and puts the old width back, so the list's columns stay at their
    ''' designer widths.
    ''' </summary>
    Private Sub ListView1_ColumnWidthChanging(sender As Object, e As System.Windows.Forms.ColumnWidthChangingEventArgs) Handles ListView1.ColumnWidthChanging
        Dim k As ColumnHeader = Me.ListView1.Columns(e.ColumnIndex)
        e.NewWidth = Me.ListView1.Columns(e.ColumnIndex).Width
        e.Cancel = True
    End Sub
    Private Sub LinkLabel1_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        For i As Integer = 0 To Me.ListView1.Items.Count - 1
            Me.ListView1.Items(i).Checked = True
        Next
    End Sub

    Private Sub LinkLabel2_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        For i As Integer = 0 To Me.ListView1.Items.Count - 1
            Me.ListView1.Items(i).Checked = False
        Next
    End Sub

    Private Sub LinkLabel3_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        For i As Integer = 0 To Me.ListView1.Items.Count - 1
            Me.ListView1.Items(i).Checked = Not Me.ListView1.Items(i).Checked
        Next
    End Sub
    '------------------------------------------------------------------------ 只选择一个文件

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        Try
            Dim openFileDialog As New OpenFileDialog()
            openFileDialog.Filter = "Microsoft Office Excel 文件(*.xls)|*.xls|所有文件(*.*)|*.*"
            ' FilterIndex 2 selects the all-files entry, so the dialog opens showing every file
            ' and a non-Excel file can be picked.
            openFileDialog.FilterIndex = 2
            openFileDialog.RestoreDirectory = True
            If openFileDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                Me.ListView1.Items.Clear()
                Dim moud As New ListViewItem
                moud.SubItems.Add(1)
                moud.SubItems.Add(System.IO.Path.GetFileName(openFileDialog.FileName))
                moud.SubItems.Add(CLng(FileLen(openFileDialog.FileName) / 1024) & "KB")
                moud.SubItems.Add("未导入")
                Me.ListView1.Items.Add(moud)
                ' Folder is the full path minus the file name and one separator: "C:\bills\a.xls"
                ' has length 14 and name length 5, so Mid keeps 14 - 5 - 1 = 8 characters,
                ' "C:\bills".
                WenJianJia_mrz = Mid(openFileDialog.FileName, 1, Len(openFileDialog.FileName) - Len(System.IO.Path.GetFileName(openFileDialog.FileName)) - 1)
                For i As Integer = 0 To Me.ListView1.Items.Count - 1
                    Me.ListView1.Items(i).Checked = True
                Next
            End If
        Catch ex As Exception
            ' Items.Clear runs before FileLen, so a failure reading the file size leaves the list
            ' empty when this message shows.
            Dim tixing As New 提示("打开文件出错", "出错")
            tixing.ShowDialog()
        End Try
    End Sub
    Private Sub 删除单项ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 删除单项ToolStripMenuItem.Click
        ' Acts on the highlighted row, not on the checkboxes; MultiSelect is off, so at most one
        ' item can be selected.
        If Me.ListView1.SelectedItems.Count = 0 Then Exit Sub
        Me.ListView1.SelectedItems(0).Remove()
        ' Renumbers the serial column to 1..Count after the removal so the numbers stay
        ' contiguous; errors on single items are swallowed.
        For i As Integer = Me.ListView1.Items.Count - 1 To 0 Step -1
            Try
                Me.ListView1.Items(i).SubItems.Item(1).Text = i + 1
            Catch ex As Exception
            End Try

        Next
    End Sub

    Private Sub 删除选中项ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 删除选中项ToolStripMenuItem.Click

        ' Walks backwards so removing an item doesn't shift the indices still to be visited.
        For i As Integer = Me.ListView1.Items.Count - 1 To 0 Step -1
            If Me.ListView1.Items(i).Checked = True Then
                Me.ListView1.Items(i).Remove()

            End If
        Next
        For i As Integer = Me.ListView1.Items.Count - 1 To 0 Step -1
            Try
                Me.ListView1.Items(i).SubItems.Item(1).Text = i + 1
            Catch ex As Exception

            End Try

        Next
    End Sub
    Private Sub 全选ToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles 全选ToolStripMenuItem1.Click
        For i As Integer = 0 To Me.ListView1.Items.Count - 1
            Me.ListView1.Items(i).Checked = True
        Next
    End Sub

    Private Sub 全取消ToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles 全取消ToolStripMenuItem1.Click
        For i As Integer = 0 To Me.ListView1.Items.Count - 1
            Me.ListView1.Items(i).Checked = False
        Next
    End Sub

    Private Sub 反选ToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles 反选ToolStripMenuItem1.Click
        For i As Integer = 0 To Me.ListView1.Items.Count - 1
            Me.ListView1.Items(i).Checked = Not Me.ListView1.Items(i).Checked
        Next
    End Sub
    '-----------------------
    Private Sub ListView1_DragDrop(sender As System.Object, e As System.Windows.Forms.DragEventArgs) Handles ListView1.DragDrop, Panel5.DragDrop, DataGridView1.DragDrop
        ' FileDrop data is the array of full paths dropped onto the list, Panel5 or the grid.
        Dim lianjie_str() As String = CType(e.Data.GetData(DataFormats.FileDrop, False), String())
        Dim xuhao As Long = 0
        ' Several paths: the folder comes from the first path, while each item keeps its own full
        ' path in Tag for its size and import; only names passing Button1_Click's Excel
        ' filter are added, unchecked.
        If lianjie_str.Length > 1 Then

            Me.ListView1.Items.Clear()
            WenJianJia_mrz = Mid(lianjie_str(0), 1, Len(lianjie_str(0)) - Len(System.IO.Path.GetFileName(lianjie_str(0))) - 1)
            For i As Integer = 0 To lianjie_str.Length - 1
                If (Strings.Right(System.IO.Path.GetFileName(lianjie_str(i)), 4) = ".xls" Or Strings.Right(System.IO.Path.GetFileName(lianjie_str(i)), 5) = ".xlsx") And Strings.Left(System.IO.Path.GetFileName(lianjie_str(i)), 2) <> "~$" Then
                    xuhao = xuhao + 1
                    Dim moud As New ListViewItem
                    moud.SubItems.Add(xuhao)
                    moud.SubItems.Add(System.IO.Path.GetFileName(lianjie_str(i)))
                    moud.Tag = lianjie_str(i)
                    moud.SubItems.Add(CLng(FileLen(lianjie_str(i)) / 1024) & "KB")
                    moud.SubItems.Add("未导入")
                    Me.ListView1.Items.Add(moud)

                End If

            Next
        Else
            ' Single path: added without the extension filter and checked at once, as in
            ' Button2_Click.
            If System.IO.Directory.Exists(lianjie_str(0)) Then Exit Sub
            Me.ListView1.Items.Clear()
            Dim moud As New ListViewItem
            moud.SubItems.Add(1)
            moud.SubItems.Add(System.IO.Path.GetFileName(lianjie_str(0)))
            moud.SubItems.Add(CLng(FileLen(lianjie_str(0)) / 1024) & "KB")
            moud.SubItems.Add("未导入")
            Me.ListView1.Items.Add(moud)
            WenJianJia_mrz = Mid(lianjie_str(0), 1, Len(lianjie_str(0)) - Len(System.IO.Path.GetFileName(lianjie_str(0))) - 1)
            For i As Integer = 0 To Me.ListView1.Items.Count - 1
                Me.ListView1.Items(i).Checked = True
            Next
        End If
    End Sub
    Private Sub ListView1_DragEnter(sender As System.Object, e As System.Windows.Forms.DragEventArgs) Handles ListView1.DragEnter, Panel5.DragEnter, DataGridView1.DragEnter

        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            ' Only file drops are accepted; any other data gets the no-drop effect, so DragDrop is
            ' not raised for it.
            e.Effect = DragDropEffects.Move

        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub
    '-----------------------  控件 禁用 / 启用
    Private Sub JinYongKongJian()
        ' Locks every input the import loop depends on, so the list, the update mode and the grid
        ' can't change while Button3_Click runs; QiYongKongJian re-enables exactly this set.
        Me.Button1.Enabled = False
        Me.Button2.Enabled = False
        Me.RadioButton1.Enabled = False
        Me.RadioButton2.Enabled = False
        Me.Button3.Enabled = False
        Me.LinkLabel1.Enabled = False
        Me.LinkLabel2.Enabled = False
        Me.LinkLabel3.Enabled = False
        Me.DataGridView1.Enabled = False
        Me.ListView1.Enabled = False
    End Sub
    Private Sub QiYongKongJian()
        Me.Button1.Enabled = True
        Me.Button2.Enabled = True
        Me.RadioButton1.Enabled = True
        Me.RadioButton2.Enabled = True
        Me.Button3.Enabled = True
        Me.LinkLabel1.Enabled = True
        Me.LinkLabel2.Enabled = True
        Me.LinkLabel3.Enabled = True
        Me.DataGridView1.Enabled = True
        Me.ListView1.Enabled = True
    End Sub
    '-----------------------  执行导入 
    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click
        Dim i As Integer
        If Me.ListView1.Items.Count > 0 Then

            Me.JinYongKongJian()
            ' Looks for the first checked item; if there is none, the For counter ends at Count,
            ' which the next test catches.
            For i = 0 To Me.ListView1.Items.Count - 1
                If Me.ListView1.Items(i).Checked = True Then
                    Exit For
                End If
            Next
            ' Example: with 3 items and none checked, i leaves the loop as 3, which is greater
            ' than 2, so controls are re-enabled and the warning shows.
            If i > Me.ListView1.Items.Count - 1 Then

                Me.QiYongKongJian()
                Dim Tixing As New 提示("没有选择任何项", "出错")
                Tixing.ShowDialog()

            Else
                ' Second pass imports the checked items one at a time in list order, each reusing
                ' the same grid.
                For i = 0 To Me.ListView1.Items.Count - 1
                    ' DoEvents keeps the form responsive between files; if it handled a close, the
                    ' loop exits at once without re-enabling controls or hiding the progress
                    ' panel.
                    System.Windows.Forms.Application.DoEvents()
                    If ChuangTiGuanBi = True Then Exit Sub
                    If Me.ListView1.Items(i).Checked = True Then
                        Me.ListView1.Items.Item(i).SubItems(4).Text = "正在导入"
                        MyProgress1.SetLeiXing = 1
                        MyProgress1.SetNeiRong = "正在导入ing..." & Me.ListView1.Items(i).SubItems(2).Text
                        MyProgress1.GengXinWeiZhi()
                        MyProgress1.Visible = True
                        ' DaoRuExcel fills DataGridView1 from the file; only on True are the
                        ' grid's rows counted and handed to DaoRuShuJu, otherwise the item is
                        ' marked 导入失败.
                        If myExcel.DaoRuExcel(DataGridView1, CStr(If(Me.ListView1.Items(i).Tag, Me.WenJianJia_mrz & "\" & Me.ListView1.Items(i).SubItems(2).Text))) = True Then
                            System.Windows.Forms.Application.DoEvents()
                            If ChuangTiGuanBi = True Then Exit Sub
                            Me.Label4.Text = Me.DataGridView1.RowCount
                            If Me.DaoRuShuJu(i) = True Then
                                Me.ListView1.Items.Item(i).SubItems(4).Text = "导入完成"
                                ' Only a file whose header check passed is archived; one rejected
                                ' by DaoRuShuJu is marked 导入失败 and left where it is.
                                Me.BeiFenWenJian(CStr(If(Me.ListView1.Items(i).Tag, Me.WenJianJia_mrz & "\" & Me.ListView1.Items(i).SubItems(2).Text)))
                            Else
                                If ChuangTiGuanBi = True Then Exit Sub
                                Me.ListView1.Items.Item(i).SubItems(4).Text = "导入失败"
                            End If

                        Else
                            Me.ListView1.Items.Item(i).SubItems(4).Text = "导入失败"
                        End If

                    End If
                Next

                Me.MyProgress1.Visible = False
                Me.QiYongKongJian()
                Dim Tixing As New 提示("导入完成", "出错")
                Tixing.ShowDialog()
            End If
        Else
            Dim Tixing As New 提示("没有选择任何项", "出错")
            Tixing.ShowDialog()
        End If


    End Sub

    '-----------------
    Private Function DaoRuShuJu(a As Integer) As Boolean
        ' Mapping is reloaded from PeiZhi.ini for every file, so header names edited in the INI
        ' apply to the next file without reopening the form; keys run from 派件费帐单导入1 to 派件费帐单导入8.
        For i As Integer = 1 To UBound(myexcel_paijiansheze)
            ' Reset to -1 first so a column matched in the previous file doesn't carry over when
            ' this file lacks that header.
            myexcel_paijiansheze(i).ColumnIndex = -1
            myexcel_paijiansheze(i).ColumnName = PeiZhi.GetINI(Application.StartupPath & "\PeiZhi.ini", "派件费帐单导入项", "派件费帐单导入" & i, "")
        Next
        ' Whole-text comparison of every grid header with every configured name; if one name
        ' appears on two columns, the later column wins.
        For duboiu As Integer = 0 To Me.DataGridView1.ColumnCount - 1
            For i As Integer = 1 To UBound(Me.myexcel_paijiansheze)
                Try
                    If Me.myexcel_paijiansheze(i).ColumnName = Me.DataGridView1.Columns(duboiu).HeaderText.ToString Then
                        Me.myexcel_paijiansheze(i).ColumnIndex = duboiu
                    End If
                Catch ex As Exception

                End Try
            Next
        Next
        ' Counts how many of the eight slots found a column.
        Dim zhubocounts As Long = 0
        For i As Integer = 1 To UBound(Me.myexcel_paijiansheze)
            If Me.myexcel_paijiansheze(i).ColumnIndex >= 0 Then
                zhubocounts = zhubocounts + 1
            End If
        Next
        ' Needs at least 8 / 2 = 4 matched slots, and slots 4, 5 and 6 (PaiSongFei,
        ' ShiFaWangDianDaiMa, ShiFaWangDianMingCheng) must be among them: slots 3, 4, 5, 6 matched
        ' gives 4 and passes, while 4, 5, 6 alone give 3 and the file is rejected with no rows
        ' written.
        If zhubocounts >= (UBound(Me.myexcel_paijiansheze) / 2) And Me.myexcel_paijiansheze(4).ColumnIndex <> -1 And Me.myexcel_paijiansheze(5).ColumnIndex <> -1 And Me.myexcel_paijiansheze(6).ColumnIndex <> -1 Then

            Dim AA As New PaiJianFeiZhangDan
            Me.MyProgress1.SetLeiXing = 1
            Me.MyProgress1.SetName = "正在导入派件费ing..."
            Me.MyProgress1.GengXinWeiZhi()
            Me.MyProgress1.Visible = True

            Dim hangshu As Long = Me.DataGridView1.RowCount
            For i As Long = 0 To hangshu
                System.Windows.Forms.Application.DoEvents()
                If ChuangTiGuanBi = True Then Return False
                ' Progress is shown as row i of hangshu, the grid's row count taken before the
                ' loop.
                Me.MyProgress1.SetJinDu(i, hangshu)
                ' A fresh record is built for each row; its DanHao decides whether the row is
                ' skipped, edited or added.
                AA = HuoQuHangShuJu(i)
                Me.MyProgress1.SetNeiRong = "正在导入派件费ing..." & AA.DanHao & " 进度:" & i & "/" & hangshu
                ' Rows with an empty bill number are skipped, including rows whose number cell
                ' threw on read.
                If AA.DanHao = "" Then
                    Continue For
                ElseIf PaiJianFeiZhangDanDBO.Isnothing(AA.DanHao) Then
                    '重复  则 不允许 还是更新
                    If Me.RadioButton1.Checked = True Then
                        ' For a bill number that Isnothing returns True for, Editonedata
                        ' overwrites the record only while RadioButton1 is checked; with
                        ' RadioButton2, the designer default, the row is left unchanged.
                        PaiJianFeiZhangDanDBO.Editonedata(AA)
                    End If
                Else
                    ' Any other bill number is inserted as a new record with Addonedata.
                    PaiJianFeiZhangDanDBO.Addonedata(AA)
                    '不重复 则 数据添加
                End If
            Next


            Return True
        Else
            Return False


        End If
    End Function

    ''' <summary>
    ''' Reads grid row a into a PaiJianFeiZhangDan; a field whose slot has no column keeps the
    ''' object's initial value, and a cell that throws on read falls back to today's date, "" or 0
    ''' as below.
    ''' </summary>
    Private Function HuoQuHangShuJu(a As Integer) As PaiJianFeiZhangDan

        Dim bbb As New PaiJianFeiZhangDan
        ' DaoRuRiQi is always today's date as "yyyy/MM/dd" text, whatever the sheet holds.
        bbb.DaoRuRiQi = Format(Now(), "yyyy/MM/dd")
        If Me.myexcel_paijiansheze(1).ColumnIndex <> -1 Then
            Try
                bbb.ZhangDanShengChengRiQi = Me.DataGridView1.Rows(a).Cells(myexcel_paijiansheze(1).ColumnIndex).Value
            Catch ex As Exception
                bbb.ZhangDanShengChengRiQi = Format(Now(), "yyyy/MM/dd")
            End Try

        End If
        If Me.myexcel_paijiansheze(2).ColumnIndex <> -1 Then
            Try
                bbb.QianShouSaoMiaoRiQi = Me.DataGridView1.Rows(a).Cells(myexcel_paijiansheze(2).ColumnIndex).Value
            Catch ex As Exception
                bbb.QianShouSaoMiaoRiQi = Format(Now(), "yyyy/MM/dd")
            End Try

        End If
        If Me.myexcel_paijiansheze(3).ColumnIndex <> -1 Then
            Try
                bbb.DanHao = Me.DataGridView1.Rows(a).Cells(myexcel_paijiansheze(3).ColumnIndex).Value
            Catch ex As Exception
                bbb.DanHao = ""
            End Try

        End If
        If Me.myexcel_paijiansheze(4).ColumnIndex <> -1 Then
            Try
                ' Val reads the leading number of the cell, so "12.5元" gives 12.5 and text without
                ' leading digits gives 0.
                bbb.PaiSongFei = Val(Me.DataGridView1.Rows(a).Cells(myexcel_paijiansheze(4).ColumnIndex).Value)
            Catch ex As Exception
                bbb.PaiSongFei = 0
            End Try

        End If
        If Me.myexcel_paijiansheze(5).ColumnIndex <> -1 Then
            Try
                bbb.ShiFaWangDianDaiMa = Me.DataGridView1.Rows(a).Cells(myexcel_paijiansheze(5).ColumnIndex).Value
            Catch ex As Exception
                bbb.ShiFaWangDianDaiMa = ""
            End Try

        End If
        If Me.myexcel_paijiansheze(6).ColumnIndex <> -1 Then
            Try
                bbb.ShiFaWangDianMingCheng = Me.DataGridView1.Rows(a).Cells(myexcel_paijiansheze(6).ColumnIndex).Value
            Catch ex As Exception
                bbb.ShiFaWangDianMingCheng = ""
            End Try

        End If
        If Me.myexcel_paijiansheze(7).ColumnIndex <> -1 Then
            Try
                bbb.YeWuYuanGongHao = Me.DataGridView1.Rows(a).Cells(myexcel_paijiansheze(7).ColumnIndex).Value
            Catch ex As Exception
                bbb.YeWuYuanGongHao = ""
            End Try

        End If
        If Me.myexcel_paijiansheze(8).ColumnIndex <> -1 Then
            Try
                bbb.YeWuYuanXingMing = Me.DataGridView1.Rows(a).Cells(myexcel_paijiansheze(8).ColumnIndex).Value
            Catch ex As Exception
                bbb.YeWuYuanXingMing = ""
            End Try

        End If
        Return bbb
    End Function
    ''' <summary>
    ''' Copies an imported file to StartupPath\已导入文件存放\year\month\派件费账单\ under a name made of the
    ''' year, month and day, "第", an optional counter and the original extension.
    ''' </summary>
    Private Sub BeiFenWenJian(d As String)
        Dim moulub_path As String = Application.StartupPath & "\已导入文件存放\"
        Dim duibi_str As String = "\派件费账单\"
        Dim weizhi_path As String = System.IO.Path.GetExtension(d)
        Dim xuhao As Long = 1
        Dim weizhi_lj As String = ""
        ' Month and day are not zero-padded, so month 3 gives the folder "3" and "3" in the file
        ' name.
        Dim nian As String = Now.Year.ToString
        Dim yue As String = Now.Month.ToString
        Dim ri As String = Now.Day.ToString
        ' The first copy of a day takes the name ending "第" plus the extension; later copies try
        ' "第1", "第2" and so on and take the first free name, e.g. with "第.xls" and "第1.xls"
        ' present the copy goes to "第2.xls".
        If Me.WenJianCunZai(moulub_path & "\" & nian & "\" & yue & "\" & duibi_str & nian & yue & ri & "第" & weizhi_path) = True Then
            Do While Me.WenJianCunZai(moulub_path & "\" & nian & "\" & yue & "\" & duibi_str & nian & yue & ri & "第" & xuhao & weizhi_path) = True
                xuhao = xuhao + 1
            Loop
            weizhi_lj = moulub_path & "\" & nian & "\" & yue & "\" & duibi_str & nian & yue & ri & "第" & xuhao & weizhi_path
        Else
            weizhi_lj = moulub_path & "\" & nian & "\" & yue & "\" & duibi_str & nian & yue & ri & "第" & weizhi_path
        End If
        ' The copy runs after the status was set to 导入完成, and its Boolean result does not change
        ' that status.
        Me.KaoBeiWenJian(d, weizhi_lj)
    End Sub

#Region "_____________________________________________ 文件拷贝 "

    Private Function KaoBeiWenJian(ByVal YuanLuJing As String, ByVal MuBiaoLuJing As String) As Boolean
        ' A missing or zero-length source returns False before any folder is created.
        If Me.WenJianCunZai(YuanLuJing) = False Then Return False
        ChuangJianMuLu(MuBiaoLuJing)
        Try
            ' Overwrite is True, so a zero-length file already at the target, which WenJianCunZai
            ' counts as absent, is replaced.
            System.IO.File.Copy(YuanLuJing, MuBiaoLuJing, True)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Existence test that also treats a zero-length file as absent; only ApplicationException is
    ''' caught, so other exceptions from FileInfo reach the caller.
    ''' </summary>
    Private Function WenJianCunZai(ByVal _Path As String) As Boolean
        Try
            If System.IO.File.Exists(_Path) Then
                Dim fileInfo As New System.IO.FileInfo(_Path)
                If fileInfo.Length <= 0 Then
                    WenJianCunZai = False
                Else
                    WenJianCunZai = True
                End If
                fileInfo = Nothing
            Else
                WenJianCunZai = False
            End If

        Catch ex As ApplicationException
            WenJianCunZai = False
        End Try
        ' Forces a full garbage collection on every call, including each probe of BeiFenWenJian's
        ' numbering loop.
        GC.Collect()

    End Function
    ''' <summary>
    ''' Creates every folder on the path of a target file; the last segment is taken as the file
    ''' name and not created.
    ''' </summary>
    Private Sub ChuangJianMuLu(ByVal _filePath As String)
        If Not System.IO.File.Exists(_filePath) Then
            Dim str As String() = _filePath.Split("\"c)
            Dim TmpPath As String = String.Empty
            ' Stops at Length - 2 so the file name is skipped: "C:\a\b\x.xls" splits into 4 parts
            ' and builds "C:\", "C:\a\" and "C:\a\b\".
            For i As Integer = 0 To str.Length - 2
                ' Each segment is trimmed, so a folder name with leading or trailing spaces is
                ' created without them.
                TmpPath += str(i).Trim() + "\"
                If Not System.IO.Directory.Exists(TmpPath) Then
                    System.IO.Directory.CreateDirectory(TmpPath)

                End If
            Next
        End If

    End Sub
#End Region
End Class
