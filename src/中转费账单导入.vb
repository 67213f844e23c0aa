Imports System.Windows.Forms
Imports System.IO

Public Class 中转费账单导入
    ''' <summary>
    ''' Folder of the files in the list, with no trailing backslash. Button1, Button2 and the drop
    ''' handler set it, and Button3 joins it with the name of each listed file that carries no full
    ''' path of its own in Tag (only files dropped several at a time carry one).
    ''' </summary>
    Private WinPath As String
    ''' <summary>
    ''' Slots 1 to 18 are used and slot 0 is never touched, because every loop runs from 1 to
    ''' UBound. Each slot pairs a header text read from the settings file with the grid column that
    ''' carries it. 查找数据 fixes what each slot means: 3 is DanHao, 6 is ZhongZhuanFei and 15 is
    ''' ShouFaLeiXing.
    ''' </summary>
    Private arrCol(18) As ToCol
    Private Structure ToCol 'Excel列号与列名
        Dim ShuJuKuColumnID As Integer
        Dim ExcelColuName As String
    End Structure
    Private Const ICOLIB As String = "提示"
    ''' <summary>
    ''' Set once the form starts closing. The import loops check it right after each
    ''' Application.DoEvents and stop at once, so they never go on to touch the controls of a closed
    ''' form.
    ''' </summary>
    Private bCF As Boolean = False

    ''' <summary>
    ''' Clears the flag Form1 keeps for this window and detaches the handlers added in Load. Without
    ''' this, the shared 语句 events would keep calling into the closed form.
    ''' </summary>
    Private Sub 中转费账单导入_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        bCF = True
        Form1.mymdi_paijiancaozuo.zhongzhuangfei_mdi = False
        RemoveHandler ShiJianBianHua.ChangesInLanguageed, AddressOf 语言选择
        RemoveHandler ShiJianBianHua.ChangesInSkined, AddressOf 切换皮肤
    End Sub

    ''' <summary>
    ''' Both handlers are called once here so the current language and skin apply before any change
    ''' event fires.
    ''' </summary>
    Private Sub 中转费账单导入_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AddHandler ShiJianBianHua.ChangesInLanguageed, AddressOf 语言选择
        语言1()
        AddHandler ShiJianBianHua.ChangesInSkined, AddressOf 切换皮肤
        切换皮肤1()
    End Sub

    Private Sub 语言选择(ByVal NewValue As Integer)
        语言1()
    End Sub

    Private Sub 语言1()

    End Sub

    Private Sub 切换皮肤1()

    End Sub

    Private Sub 切换皮肤(ByVal SkinName As String)
        切换皮肤1()
    End Sub

    ''' <summary>
    ''' Lists the Excel files of a chosen folder. The item text stays empty under the checkbox
    ''' column; subitem 1 is the running number, 2 the file name, 3 the size and 4 the result.
    ''' Button3 reads subitems 2 and 4 by these indexes. Items added here start unchecked.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Dim r As Integer
        Dim PathList As New List(Of String)
        Dim PathList1 As New List(Of String)
        Dim c = 0L

        If FolderBrowserDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ListView1.Items.Clear()
            WinPath = FolderBrowserDialog1.SelectedPath
            Form1.ToolStripStatusLabel1.Text = "工作目录为：" & WinPath
            PathList.AddRange(Directory.GetFiles(WinPath))
            Dim strFileName As String = ""
            If PathList.Count > 0 Then strFileName = Path.GetFileName(PathList(r))
            For r = 0 To PathList.Count - 1
                ' The test is case-sensitive, so "A.XLS" is not listed. ".xlsx" needs its own test
                ' because its last four characters are "xlsx". Names starting with "~$" are Office
                ' lock files and are left out. c counts only the files kept, so numbering has no
                ' gaps.
                If (Microsoft.VisualBasic.Right(Path.GetFileName(PathList(r)), 4) = ".xls" Or Microsoft.VisualBasic.Right(Path.GetFileName(PathList(r)), 5) = ".xlsx") And Microsoft.VisualBasic.Left(Path.GetFileName(PathList(r)), 2) <> "~$" Then
                    c = c + 1
                    Dim XXX As New ListViewItem
                    XXX.SubItems.Add(c)
                    XXX.SubItems.Add(Path.GetFileName(PathList(r)))
                    ' Size in K is bytes / 1024 rounded by CLng, which rounds halves to even. For
                    ' example, 1536 bytes gives 1.5, shown as 2K, and 2560 bytes gives 2.5, shown
                    ' as 2K.
                    XXX.SubItems.Add(CLng(FileLen(WinPath & "/" & Path.GetFileName(PathList(r))) / 1024) & "K")
                    XXX.SubItems.Add("")
                    ListView1.Items.Add(XXX)
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' Cancelling the event with the old width keeps every column at its designer width.
    ''' </summary>
    Private Sub ListView1_ColumnWidthChanging(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ColumnWidthChangingEventArgs) Handles ListView1.ColumnWidthChanging
        Dim columnHeader As ColumnHeader = Me.ListView1.Columns(e.ColumnIndex)
        e.NewWidth = Me.ListView1.Columns(e.ColumnIndex).Width
        e.Cancel = True
    End Sub

    Private Sub LinkLabel3_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        For i = 0 To ListView1.Items.Count - 1
            ListView1.Items(i).Checked = Not (ListView1.Items(i).Checked)
        Next
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        For i = 0 To ListView1.Items.Count - 1
            ListView1.Items(i).Checked = True
        Next
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        For i = 0 To ListView1.Items.Count - 1
            ListView1.Items(i).Checked = False
        Next
    End Sub

    ''' <summary>
    ''' Lists one chosen file and checks it. FilterIndex 2 preselects the all-files filter, and no
    ''' extension test runs here, so a non-Excel file can be listed; it only fails later in
    ''' DaoRuExcel.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Try
            Dim jjjr As New OpenFileDialog
            jjjr.Filter = "Excel 工作簿|*.xls;*.xlsx|所有文件 (*.*)|*.*"
            jjjr.FilterIndex = 2
            jjjr.RestoreDirectory = True
            If jjjr.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ListView1.Items.Clear()
                Dim XXX As New ListViewItem
                XXX.SubItems.Add(1)
                XXX.SubItems.Add(Path.GetFileName(jjjr.FileName))
                XXX.SubItems.Add(CLng(FileLen(jjjr.FileName) / 1024) & "K")
                XXX.SubItems.Add("")
                ListView1.Items.Add(XXX)

                ' WinPath is the full name minus the file name and its separator. For example,
                ' "C:\a\b.xls" has length 10 and "b.xls" length 5, so Mid takes 10 - 5 - 1 = 4
                ' characters, giving "C:\a".
                WinPath = Mid(jjjr.FileName, 1, Len(jjjr.FileName) - Len(Path.GetFileName(jjjr.FileName)) - 1)
                For i = 0 To ListView1.Items.Count - 1
                    ListView1.Items(i).Checked = True
                Next
            End If
        Catch ex As Exception
            Dim zz As New 提示("请选择Excel文件", ICOLIB)
            zz.ShowDialog()
            Exit Sub
        End Try
    End Sub


    ''' <summary>
    ''' After removing the selected row, each remaining row's number is rewritten as its index + 1,
    ''' so the list reads 1..n again.
    ''' </summary>
    Private Sub 删除单项ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 删除单项ToolStripMenuItem.Click
        If ListView1.SelectedItems.Count = 0 Then Exit Sub
        ListView1.SelectedItems.Item(0).Remove()
        For ir = ListView1.Items.Count - 1 To 0 Step -1
            Try
                ListView1.Items(ir).SubItems.Item(1).Text = ir + 1
            Catch ex As Exception
            End Try

        Next
    End Sub

    ''' <summary>
    ''' Runs from the end so that removing a checked item does not shift the items still to be
    ''' visited. Then renumbers as the single-item delete does.
    ''' </summary>
    Private Sub 删除选中项ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 删除选中项ToolStripMenuItem.Click
        For i = ListView1.Items.Count - 1 To 0 Step -1
            If ListView1.Items(i).Checked = True Then
                ListView1.Items(i).Remove()
            End If
        Next
        For ir = ListView1.Items.Count - 1 To 0 Step -1
            Try
                ListView1.Items(ir).SubItems.Item(1).Text = ir + 1
            Catch ex As Exception
            End Try

        Next
    End Sub

    Private Sub 全选ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 全选ToolStripMenuItem1.Click
        For i = 0 To ListView1.Items.Count - 1
            ListView1.Items(i).Checked = True
        Next
    End Sub

    Private Sub 全取消ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 全取消ToolStripMenuItem1.Click
        For i = 0 To ListView1.Items.Count - 1
            ListView1.Items(i).Checked = False
        Next
    End Sub

    Private Sub 反选ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 反选ToolStripMenuItem1.Click
        For i = 0 To ListView1.Items.Count - 1
            ListView1.Items(i).Checked = Not (ListView1.Items(i).Checked)
        Next
    End Sub

    ''' <summary>
    ''' One drop handler serves the grid, the list and Panel5. With several files, WinPath comes
    ''' from the first file only, while each item keeps its own full path in Tag for its size and
    ''' import. The extension filter applies, and the items stay unchecked.
    ''' </summary>
    Private Sub DataGridView1_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles DataGridView1.DragDrop, ListView1.DragDrop, Panel5.DragDrop
        Dim filename() As String
        filename = CType(e.Data.GetData(DataFormats.FileDrop, False), String())
        Dim c = 0L
        If filename.Length > 1 Then
            ListView1.Items.Clear()
            WinPath = Mid(filename(0), 1, Len(filename(0)) - Len(Path.GetFileName(filename(0))) - 1)
            For r = 0 To filename.Length - 1
                If (Microsoft.VisualBasic.Right(Path.GetFileName(filename(r)), 4) = ".xls" Or Microsoft.VisualBasic.Right(Path.GetFileName(filename(r)), 5) = ".xlsx") And Microsoft.VisualBasic.Left(Path.GetFileName(filename(r)), 2) <> "~$" Then
                    c = c + 1
                    Dim XXX As New ListViewItem
                    XXX.SubItems.Add(c)
                    XXX.SubItems.Add(Path.GetFileName(filename(r)))
                    XXX.Tag = filename(r)
                    XXX.SubItems.Add(CLng(FileLen(filename(r)) / 1024) & "K")
                    XXX.SubItems.Add("")
                    ListView1.Items.Add(XXX)
                End If
            Next
        Else
            ' A single dropped file is listed without the extension test and checked, matching
            ' Button2.
            If Not File.Exists(filename(0)) Then Exit Sub
            ListView1.Items.Clear()
            Dim XXX As New ListViewItem
            XXX.SubItems.Add(1)
            XXX.SubItems.Add(Path.GetFileName(filename(0)))
            XXX.SubItems.Add(CLng(FileLen(filename(0)) / 1024) & "K")
            XXX.SubItems.Add("")
            ListView1.Items.Add(XXX)
            WinPath = Mid(filename(0), 1, Len(filename(0)) - Len(Path.GetFileName(filename(0))) - 1)
            For i = 0 To ListView1.Items.Count - 1
                ListView1.Items(i).Checked = True
            Next
        End If
    End Sub

    ''' <summary>
    ''' Only file drops are accepted. The Move effect just sets the cursor; the drop handler only
    ''' reads the paths.
    ''' </summary>
    Private Sub DataGridView1_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles DataGridView1.DragEnter, ListView1.DragEnter, Panel5.DragEnter
        '如果拖入的对象是文件类型，则使拖入有效
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Move
        Else
            e.Effect = DragDropEffects.None      '否则，拖入无效
        End If
    End Sub

    ''' <summary>
    ''' Locks every control that could change the list, the mode or the grid while Button3's loop
    ''' runs. DoEvents inside the loop would otherwise let such clicks through.
    ''' </summary>
    Private Sub JinYongAnNiu()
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

    Private Sub QiYongAnNiu()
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

    ''' <summary>
    ''' Imports each checked file in list order. DaoRuExcel fills DataGridView1 from the file,
    ''' RuKuChaoZuoShuJu writes the grid rows to the database, and on success DuDaBaKuai copies the
    ''' file into the archive. The result column shows 正在导入, then 成功 or 失败.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If ListView1.Items.Count > 0 Then
            JinYongAnNiu()
            Dim c As Integer
            For c = 0 To ListView1.Items.Count - 1
                If ListView1.Items(c).Checked Then Exit For
            Next
            ' A For loop that ends without Exit For leaves c at Count. For example, with 3 items
            ' and none checked, c becomes 3, which is past the last index 2.
            If c > ListView1.Items.Count - 1 Then
                QiYongAnNiu()
                Dim zz1 As New 提示("请选择要导入的文件", ICOLIB)
                zz1.ShowDialog()
                Exit Sub
            End If
            For c = 0 To ListView1.Items.Count - 1
                Application.DoEvents()
                ' Leaving here on close skips QiYongAnNiu and the final prompt, which only matter
                ' while the form is open.
                If bCF Then Exit Sub
                If ListView1.Items(c).Checked = True Then
                    ListView1.Items(c).SubItems(4).Text = "正在导入"
                    MyProgress1.SetLeiXing = 1
                    MyProgress1.SetNeiRong = "正在导入：" & ListView1.Items(c).SubItems(2).Text
                    MyProgress1.GengXinWeiZhi()
                    MyProgress1.Visible = True
                    ' Subitem 2 is the file name, joined to WinPath with a backslash.
                    If myExcel.DaoRuExcel(DataGridView1, CStr(If(ListView1.Items(c).Tag, WinPath & "\" & ListView1.Items(c).SubItems(2).Text))) = True Then
                        Application.DoEvents()
                        If bCF Then Exit Sub
                        Label4.Text = DataGridView1.RowCount
                        If RuKuChaoZuoShuJu(c) Then '成功
                            ListView1.Items(c).SubItems(4).Text = "成功"
                            DuDaBaKuai(CStr(If(ListView1.Items(c).Tag, WinPath & "\" & ListView1.Items(c).SubItems(2).Text)))
                        Else '失败
                            If bCF Then Exit Sub
                            ListView1.Items(c).SubItems(4).Text = "失败"
                        End If
                    Else
                        ListView1.Items(c).SubItems(4).Text = "失败"
                    End If
                End If
            Next
            MyProgress1.Visible = False
            QiYongAnNiu()
            Dim zz As New 提示("完成导入数据", ICOLIB)
            zz.ShowDialog()
        Else
            Dim zz As New 提示("请选择要导入的文件", ICOLIB)
            zz.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Maps the grid's headers to the 18 fields and writes every row. It returns False when too few
    ''' columns match, and also when the form closes mid-file; Button3 then marks the file 失败.
    ''' </summary>
    Private Function RuKuChaoZuoShuJu(ByVal CiShu As Integer) As Boolean

        ' The IDs are reset to -1 for each file because column positions differ between files.
        ' Header names come from keys arr1..arr18 in section 中转费账单 of Excel对照表.ini next to the
        ' program.
        For h = 1 To UBound(arrCol)
            arrCol(h).ShuJuKuColumnID = -1
            arrCol(h).ExcelColuName = PeiZhi.GetINI(Application.StartupPath & "\Excel对照表.ini", "中转费账单", "arr" & h, "")
        Next

        ' If the same header appears in two grid columns, the later column wins, since i rises. If
        ' two keys name the same header, both slots point to the same column.
        For i = 0 To DataGridView1.ColumnCount - 1
            For c = 1 To UBound(arrCol)
                Try
                    If arrCol(c).ExcelColuName = DataGridView1.Columns(i).HeaderText.ToString Then
                        arrCol(c).ShuJuKuColumnID = i
                    End If
                Catch ex As Exception
                End Try
            Next
        Next

        Dim COU = 0L
        For c = 1 To UBound(arrCol)
            If arrCol(c).ShuJuKuColumnID >= 0 Then
                COU = COU + 1
            End If
        Next

        ' The file needs at least 18 / 2 = 9 matched slots, and slot 6 (ZhongZhuanFei) among them.
        ' For example, 9 matches including slot 6 pass; 12 matches without slot 6 fail; 8 matches
        ' fail either way.
        If COU >= UBound(arrCol) / 2 And arrCol(6).ShuJuKuColumnID <> -1 Then

            Dim aaa As New ZhongZhuanFeiZhangDan

            MyProgress1.SetLeiXing = 1
            MyProgress1.SetName = "铁卡多"
            MyProgress1.GengXinWeiZhi()
            MyProgress1.Visible = True
            For j As Long = 0 To DataGridView1.RowCount - 1
                Application.DoEvents()
                If bCF Then Return False
                MyProgress1.SetJinDu(j, DataGridView1.RowCount)
                aaa = 查找数据(j)
                MyProgress1.SetNeiRong = "正在导入：" & aaa.DanHao & "，第" & j & "/" & DataGridView1.RowCount
                ' A row whose DanHao is empty, or whose DanHao cell cannot be read, is skipped
                ' without error.
                If aaa.DanHao = "" Then
                Else
                    ' A True result means a record with this DanHao and ShouFaLeiXing already
                    ' exists. 更新数据库 overwrites it, while the default 追加数据库 leaves it as is.
                    ' Missing records are added in both modes.
                    If ZhongZhuanFeiZhangDanDBO.Isnothing(aaa.DanHao, aaa.ShouFaLeiXing) Then '已存在
                        If RadioButton1.Checked Then
                            ZhongZhuanFeiZhangDanDBO.Editonedata(aaa)
                        End If
                    Else '不存在
                        ZhongZhuanFeiZhangDanDBO.Addonedata(aaa)
                    End If
                End If
            Next
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Builds one record from grid row XuHao. A field is filled only when its slot has a column. If
    ''' reading the cell throws, a date field falls back to today's date as yyyy-MM-dd, a number to
    ''' 0 and a text field to "". DaoRuRiQi is always today.
    ''' </summary>
    Private Function 查找数据(ByVal XuHao As Integer) As ZhongZhuanFeiZhangDan
        Dim sss As New ZhongZhuanFeiZhangDan
        sss.DaoRuRiQi = Format(Now, "yyyy-MM-dd")
        If arrCol(1).ShuJuKuColumnID <> -1 Then
            Try
                sss.LanShouRiQi = DataGridView1.Rows(XuHao).Cells(arrCol(1).ShuJuKuColumnID).Value
            Catch ex As Exception
                sss.LanShouRiQi = Format(Now, "yyyy-MM-dd")
            End Try
        End If

        If arrCol(2).ShuJuKuColumnID <> -1 Then
            Try
                sss.ZhangDanShengChengRiQi = DataGridView1.Rows(XuHao).Cells(arrCol(2).ShuJuKuColumnID).Value
            Catch ex As Exception
                sss.ZhangDanShengChengRiQi = Format(Now, "yyyy-MM-dd")
            End Try
        End If

        If arrCol(3).ShuJuKuColumnID <> -1 Then
            Try
                sss.DanHao = DataGridView1.Rows(XuHao).Cells(arrCol(3).ShuJuKuColumnID).Value
            Catch ex As Exception
                sss.DanHao = ""
            End Try
        End If

        If arrCol(4).ShuJuKuColumnID <> -1 Then
            Try
                ' Val reads leading digits and stops at the first character it cannot read.
                ' "12.5元" gives 12.5, "1,200" gives 1 and "abc" gives 0.
                sss.ZhongXinZhongLiang = Val(DataGridView1.Rows(XuHao).Cells(arrCol(4).ShuJuKuColumnID).Value)
            Catch ex As Exception
                sss.ZhongXinZhongLiang = 0
            End Try
        End If

        If arrCol(5).ShuJuKuColumnID <> -1 Then
            Try
                sss.LanShouZhongLiang = Val(DataGridView1.Rows(XuHao).Cells(arrCol(5).ShuJuKuColumnID).Value)
            Catch ex As Exception
                sss.LanShouZhongLiang = 0
            End Try
        End If

        If arrCol(6).ShuJuKuColumnID <> -1 Then
            Try
                sss.ZhongZhuanFei = Val(DataGridView1.Rows(XuHao).Cells(arrCol(6).ShuJuKuColumnID).Value)
            Catch ex As Exception
                sss.ZhongZhuanFei = 0
            End Try
        End If

        If arrCol(7).ShuJuKuColumnID <> -1 Then
            Try
                sss.FuJiaFei = Val(DataGridView1.Rows(XuHao).Cells(arrCol(7).ShuJuKuColumnID).Value)
            Catch ex As Exception
                sss.FuJiaFei = 0
            End Try
        End If

        If arrCol(8).ShuJuKuColumnID <> -1 Then
            Try
                sss.CaoZuoFei = Val(DataGridView1.Rows(XuHao).Cells(arrCol(8).ShuJuKuColumnID).Value)
            Catch ex As Exception
                sss.CaoZuoFei = 0
            End Try
        End If

        If arrCol(9).ShuJuKuColumnID <> -1 Then
            Try
                sss.XinJiZhongFei = Val(DataGridView1.Rows(XuHao).Cells(arrCol(9).ShuJuKuColumnID).Value)
            Catch ex As Exception
                sss.XinJiZhongFei = 0
            End Try
        End If

        If arrCol(10).ShuJuKuColumnID <> -1 Then
            Try
                sss.QiTaFeiYong = Val(DataGridView1.Rows(XuHao).Cells(arrCol(10).ShuJuKuColumnID).Value)
            Catch ex As Exception
                sss.QiTaFeiYong = 0
            End Try
        End If

        If arrCol(11).ShuJuKuColumnID <> -1 Then
            Try
                sss.YunZuoFei = Val(DataGridView1.Rows(XuHao).Cells(arrCol(11).ShuJuKuColumnID).Value)
            Catch ex As Exception
                sss.YunZuoFei = 0
            End Try
        End If

        If arrCol(12).ShuJuKuColumnID <> -1 Then
            Try
                sss.ZongJinE = Val(DataGridView1.Rows(XuHao).Cells(arrCol(12).ShuJuKuColumnID).Value)
            Catch ex As Exception
                sss.ZongJinE = 0
            End Try
        End If

        If arrCol(13).ShuJuKuColumnID <> -1 Then
            Try
                sss.MuDeWangDianDaiMa = DataGridView1.Rows(XuHao).Cells(arrCol(13).ShuJuKuColumnID).Value
            Catch ex As Exception
                sss.MuDeWangDianDaiMa = ""
            End Try
        End If

        If arrCol(14).ShuJuKuColumnID <> -1 Then
            Try
                sss.MuDeWangDianMingCheng = DataGridView1.Rows(XuHao).Cells(arrCol(14).ShuJuKuColumnID).Value
            Catch ex As Exception
                sss.MuDeWangDianMingCheng = ""
            End Try
        End If

        If arrCol(15).ShuJuKuColumnID <> -1 Then
            Try
                sss.ShouFaLeiXing = DataGridView1.Rows(XuHao).Cells(arrCol(15).ShuJuKuColumnID).Value
            Catch ex As Exception
                sss.ShouFaLeiXing = ""
            End Try
        End If

        If arrCol(16).ShuJuKuColumnID <> -1 Then
            Try
                sss.ShiXiao = DataGridView1.Rows(XuHao).Cells(arrCol(16).ShuJuKuColumnID).Value
            Catch ex As Exception
                sss.ShiXiao = ""
            End Try
        End If

        If arrCol(17).ShuJuKuColumnID <> -1 Then
            Try
                sss.YeWuYuanGongHao = DataGridView1.Rows(XuHao).Cells(arrCol(17).ShuJuKuColumnID).Value
            Catch ex As Exception
                sss.YeWuYuanGongHao = ""
            End Try
        End If

        If arrCol(18).ShuJuKuColumnID <> -1 Then
            Try
                sss.YeWuYuanXingMing = DataGridView1.Rows(XuHao).Cells(arrCol(18).ShuJuKuColumnID).Value
            Catch ex As Exception
                sss.YeWuYuanXingMing = ""
            End Try
        End If

        Return sss
    End Function

    ''' <summary>
    ''' The archive path is StartupPath\已导入\year\month\中转费账单\ followed by year, month and day
    ''' without zero padding, then the extension. For example, in month 3 on day 5 the name is
    ''' &lt;year&gt;35.xls. If that name is taken, the loop tries &lt;year&gt;351.xls,
    ''' &lt;year&gt;352.xls and so on. Month 1 day 12 and month 11 day 2 both give &lt;year&gt;112,
    ''' but in different month folders.
    ''' </summary>
    Private Sub DuDaBaKuai(ByVal FilePaPa As String)
        Dim PaPath As String = Application.StartupPath & "\已导入"
        Dim LeiXing As String = "中转费账单"
        Dim FileH As String = Path.GetExtension(FilePaPa)
        Dim COU = 1L
        Dim FileRespath As String = ""
        Dim Yea As String = Now.Year.ToString
        Dim Mon As String = Now.Month.ToString
        Dim Day As String = Now.Day.ToString

        ' fileExist counts a zero-length file as absent, so an empty file at the target name is
        ' reused and then overwritten by the copy.
        If fileExist(PaPath & "\" & Yea & "\" & Mon & "\" & LeiXing & "\" & Yea & "" & Mon & "" & Day & "" & FileH) Then
            Do While fileExist(PaPath & "\" & Yea & "\" & Mon & "\" & LeiXing & "\" & Yea & "" & Mon & "" & Day & "" & COU & FileH)
                COU = COU + 1
            Loop
            FileRespath = PaPath & "\" & Yea & "\" & Mon & "\" & LeiXing & "\" & Yea & "" & Mon & "" & Day & "" & COU & FileH
        Else
            FileRespath = PaPath & "\" & Yea & "\" & Mon & "\" & LeiXing & "\" & Yea & "" & Mon & "" & Day & "" & FileH
        End If
        CopyFileTo(FilePaPa, FileRespath)
    End Sub

    ''' <summary>
    ''' Returns False when the source is missing or empty, or when the copy throws. Otherwise it
    ''' creates the target folders and copies with overwrite.
    ''' </summary>
    Private Function CopyFileTo(ByVal sourcePath As String, ByVal destPath As String) As Boolean
        If Not fileExist(sourcePath) Then
            Return False
        Else
            MakeDirectory(destPath)
            Try
                File.Copy(sourcePath, destPath, True)
                Return True
            Catch ex As Exception
                Return False
            End Try
        End If
    End Function

    ''' <summary>
    ''' True only for an existing file longer than zero bytes. Only ApplicationException is caught
    ''' here; other exceptions from File.Exists or FileInfo reach the caller. A garbage collection
    ''' is forced on every call.
    ''' </summary>
    Private Function fileExist(ByVal filepath As String) As Boolean
        Try
            If File.Exists(filepath) Then
                Dim mFile As New FileInfo(filepath)
                If mFile.Length <= 0 Then ' 文件大小为0 则返回false
                    fileExist = False
                Else
                    fileExist = True
                End If

                mFile = Nothing
            Else

                fileExist = False
            End If

        Catch apx As ApplicationException
            fileExist = False
        End Try

        GC.Collect()
    End Function

    ''' <summary>
    ''' Splits the path on "\" and drops the last part, the file name. It then creates each prefix
    ''' that is missing, in order. For example, "D:\x\y\f.xls" checks "D:\", then "D:\x\", then
    ''' "D:\x\y\". Each part is trimmed, so " x" becomes "x".
    ''' </summary>
    Private Sub MakeDirectory(ByVal fileAbsolutePath As String)
        If Not File.Exists(fileAbsolutePath) Then
            Dim pathText() As String = fileAbsolutePath.Split("\"c)
            Dim fullPath As String = String.Empty

            '最后一个是文件名,排除后再在循环中加上"\"
            For i As Integer = 0 To pathText.Length - 2
                fullPath += pathText(i).Trim() + "\"
                If Not Directory.Exists(fullPath) Then
                    Directory.CreateDirectory(fullPath)
                End If
            Next
        End If
    End Sub

End Class
