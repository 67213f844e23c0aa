Imports System.IO
''' <summary>
''' Lists spreadsheet files in ListView1. On Button3 it reads each checked file into DataGridView1,
''' maps the header row to eight configured columns, writes each row through TeShuPaiFeiZhangDanDBO
''' and archives the file. Every handler shares the list's subitem layout: subitem 0 is empty for
''' the checkbox column, 1 is the sequence number, 2 the bare file name, 3 the size and 4 the status
''' text.
''' </summary>
Public Class 特殊派费账单导入
    ''' <summary>
    ''' Folder of the listed files, without a trailing separator. Button1, Button2 and drag-and-drop
    ''' set it, and at import time it is joined with "\" and the subitem-2 name to rebuild each full
    ''' path for each file that carries no full path of its own in Tag (only files dropped several
    ''' at a time carry one).
    ''' </summary>
    Dim pdirectory As String
    ''' <summary>
    ''' Only slots 1 to 8 are used; slot 0 never is. Slot j holds the header name read from INI key
    ''' "列j" and the grid column index where that name was found, or -1. The slot order decides
    ''' which field 读取行数据 fills from it.
    ''' </summary>
    Dim p列名对应(8) As 列名对应数据表
    Private Structure 列名对应数据表 'Excel列号与列名
        Dim 列号 As Integer
        Dim 列名 As String
    End Structure
    ''' <summary>
    ''' Set once the form starts closing. The import loops poll it after each Application.DoEvents,
    ''' so closing during an import stops further grid and database work.
    ''' </summary>
    Dim pClosing As Boolean = False

    ''' <summary>
    ''' Pairs with Load: the handlers attached to the Common events there are detached here, so
    ''' those events stop calling into a closed form.
    ''' </summary>
    Private Sub 特殊派费账单导入_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        pClosing = True
        My.Forms.Form1.mymdi_paijiancaozuo.teshupaifei_mdi = False

        RemoveHandler ShiJianBianHua.ChangesInLanguageed, AddressOf OnLanguageChanged
        RemoveHandler ShiJianBianHua.ChangesInSkined, AddressOf OnSkinChanged
    End Sub

    Private Sub 特殊派费账单导入_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        AddHandler ShiJianBianHua.ChangesInLanguageed, AddressOf OnLanguageChanged
        ApplyLanguage()
        AddHandler ShiJianBianHua.ChangesInSkined, AddressOf OnSkinChanged
        ApplySkin()
    End Sub

    Private Sub OnLanguageChanged(ByVal v As Integer)
        ApplyLanguage()
    End Sub

    Private Sub ApplyLanguage()


    End Sub

    Private Sub ApplySkin()

    End Sub

    Private Sub OnSkinChanged(ByVal v As String)
        ApplySkin()
    End Sub


    ''' <summary>
    ''' Fills the list with each .xls or .xlsx file directly in the chosen folder (not subfolders),
    ''' skipping names that start with "~$". Files are numbered 1, 2, 3 in the order
    ''' Directory.GetFiles returns them and left unchecked, so the user must check them before
    ''' importing.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim vFileArr = New List(Of String) From {}, vFileNameArr = New List(Of String) From {}
        Dim i As Integer
        Dim OkNumber As Long
        Dim vfileName As String
        OkNumber = 0

        If FolderBrowserDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then

            ListView1.Items.Clear()

            pdirectory = FolderBrowserDialog1.SelectedPath
            My.Forms.Form1.ToolStripStatusLabel1.Text = "数据源：" & pdirectory

            vFileArr.AddRange(Directory.GetFiles(pdirectory))

            If vFileArr.Count > 0 Then
                vfileName = Path.GetFileName(vFileArr.Item(0))
            End If

            For i = 0 To vFileArr.Count - 1

                ' The suffix test is case-sensitive, so "A.XLS" does not match and is skipped.
                If (Microsoft.VisualBasic.Right(Path.GetFileName(vFileArr.Item(i)), 4) = ".xls" Or Microsoft.VisualBasic.Right(Path.GetFileName(vFileArr.Item(i)), 5) = ".xlsx") And Microsoft.VisualBasic.Left(Path.GetFileName(vFileArr.Item(i)), 2) <> "~$" Then

                    OkNumber = OkNumber + 1



                    Dim lvi As New ListViewItem
                    lvi.SubItems.Add(OkNumber)
                    lvi.SubItems.Add(Path.GetFileName(vFileArr.Item(i)))
                    ' Size is bytes / 1024 rounded by CLng, which rounds halves to even: 1536
                    ' bytes is 1.5, shown as 2 KB; 2560 bytes is 2.5, shown as 2 KB; files under
                    ' 512 bytes show 0 KB.
                    lvi.SubItems.Add(CLng(FileLen(pdirectory & "/" & Path.GetFileName(vFileArr.Item(i))) / 1024) & " KB")
                    lvi.SubItems.Add("未处理")
                    ListView1.Items.Add(lvi)
                End If

            Next

        End If

    End Sub

    ''' <summary>
    ''' Column widths are fixed: the drag is cancelled and the width reset to its current value.
    ''' </summary>
    Private Sub ListView1_ColumnWidthChanging(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnWidthChangingEventArgs) Handles ListView1.ColumnWidthChanging
        Dim ch As ColumnHeader = ListView1.Columns(e.ColumnIndex)    '获取正在改变宽度的列
        e.NewWidth = ListView1.Columns(e.ColumnIndex).Width '强制列宽度不能改变
        e.Cancel = True
    End Sub


    ''' <summary>
    ''' The three links and the last three context-menu items do the same check-all, uncheck-all and
    ''' invert over every list item.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Dim i As Integer
        For i = 0 To ListView1.Items.Count - 1
            ListView1.Items(i).Checked = True
        Next
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        Dim i As Integer
        For i = 0 To ListView1.Items.Count - 1
            ListView1.Items(i).Checked = False
        Next
    End Sub

    Private Sub LinkLabel3_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        Dim i As Integer
        For i = 0 To ListView1.Items.Count - 1
            ListView1.Items(i).Checked = Not ListView1.Items(i).Checked
        Next
    End Sub

    ''' <summary>
    ''' Replaces the list with the one chosen file, already checked, whatever its extension when the
    ''' "All files" filter is used. FilterIndex 2 preselects *.xlsx.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click

        Try
            Dim fd As OpenFileDialog = New OpenFileDialog()

            fd.Filter = "Text files(*.xls)|*.xls|Text files(*.xlsx)|*.xlsx|All files(*.*)|*.*"
            fd.FilterIndex = 2
            fd.RestoreDirectory = True

            If fd.ShowDialog() = DialogResult.OK Then
                ListView1.Items.Clear()
                Dim lvi As New ListViewItem
                lvi.SubItems.Add(1)
                lvi.SubItems.Add(Path.GetFileName(fd.FileName))
                lvi.SubItems.Add(CLng(FileLen(fd.FileName) / 1024) & " KB")
                lvi.SubItems.Add("未处理")
                ListView1.Items.Add(lvi)

                ' Drops the name and the separator before it: for "C:\d\a.xls" (10 chars, name 5
                ' chars) Mid keeps the first 4, giving "C:\d".
                pdirectory = Mid(fd.FileName, 1, Len(fd.FileName) - Len(Path.GetFileName(fd.FileName)) - 1)

                Dim i As Integer
                For i = 0 To ListView1.Items.Count - 1
                    ListView1.Items(i).Checked = True
                Next
            End If

        Catch ex As Exception
            ' Any exception from the dialog or from FileLen ends here and is reported with this
            ' one message.
            Dim k As New 提示("未找到指定文件夹！", "0")
            k.ShowDialog()
        End Try


    End Sub

    ''' <summary>
    ''' Removes only the first selected item (MultiSelect is off), then renumbers subitem 1 so the
    ''' numbers stay 1..n without gaps.
    ''' </summary>
    Private Sub 删除单项ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 删除单项ToolStripMenuItem.Click
        Dim i As Integer
        If ListView1.SelectedItems.Count <> 0 Then
            ListView1.SelectedItems(0).Remove()
            For i = ListView1.Items.Count - 1 To 0 Step -1
                Try
                    ListView1.Items(i).SubItems(1).Text = i + 1
                Catch ex As Exception

                End Try

            Next
        End If
    End Sub

    ''' <summary>
    ''' Walks backwards so that removing an item does not shift the indexes still to be visited,
    ''' then renumbers the same way as 删除单项.
    ''' </summary>
    Private Sub 删除选中项ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 删除选中项ToolStripMenuItem.Click
        Dim i As Integer
        For i = ListView1.Items.Count - 1 To 0 Step -1
            If ListView1.Items(i).Checked = True Then
                ListView1.Items(i).Remove()
            End If
        Next

        For i = ListView1.Items.Count - 1 To 0 Step -1
            Try
                ListView1.Items(i).SubItems(1).Text = i + 1
            Catch ex As Exception

            End Try

        Next
    End Sub

    Private Sub 全选ToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 全选ToolStripMenuItem1.Click
        Dim i As Integer
        For i = 0 To ListView1.Items.Count - 1
            ListView1.Items(i).Checked = True
        Next
    End Sub

    Private Sub 全取消ToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 全取消ToolStripMenuItem1.Click
        Dim i As Integer
        For i = 0 To ListView1.Items.Count - 1
            ListView1.Items(i).Checked = False
        Next
    End Sub

    Private Sub 反选ToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 反选ToolStripMenuItem1.Click
        Dim i As Integer
        For i = 0 To ListView1.Items.Count - 1
            ListView1.Items(i).Checked = Not ListView1.Items(i).Checked
        Next
    End Sub

    ''' <summary>
    ''' Shared by the list, the grid and the bottom panel. With several files, the folder comes from
    ''' the first file, only .xls/.xlsx files are listed, unchecked, and their sizes are read from
    ''' pdirectory, so files dropped from different folders are looked up in the first file's
    ''' folder. A single file is listed checked and unfiltered, as Button2 does it.
    ''' </summary>
    Private Sub ListView1_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ListView1.DragDrop, DataGridView1.DragDrop, Panel5.DragDrop
        Dim ss() As String = CType(e.Data.GetData(DataFormats.FileDrop, False), String())  ' ss数组为拖入的文件名
        Dim lvi As ListViewItem
        Dim OkNumber As Long
        Dim i As Integer
        OkNumber = 0

        If ss.Length > 1 Then

            ListView1.Items.Clear()
            pdirectory = Mid(ss(0), 1, Len(ss(0)) - Len(Path.GetFileName(ss(0))) - 1)

            For i = 0 To ss.Length - 1

                If (Microsoft.VisualBasic.Right(Path.GetFileName(ss(i)), 4) = ".xls" Or Microsoft.VisualBasic.Right(Path.GetFileName(ss(i)), 5) = ".xlsx") And Microsoft.VisualBasic.Left(Path.GetFileName(ss(i)), 2) <> "~$" Then
                    OkNumber = OkNumber + 1
                    lvi = New ListViewItem
                    lvi.SubItems.Add(OkNumber)
                    lvi.SubItems.Add(Path.GetFileName(ss(i)))
                    lvi.Tag = ss(i)
                    lvi.SubItems.Add(CLng(FileLen(ss(i)) / 1024) & " KB")
                    lvi.SubItems.Add("未处理")
                    ListView1.Items.Add(lvi)
                End If
            Next

        Else

            If Not File.Exists(ss(0)) Then Exit Sub
            ListView1.Items.Clear()
            lvi = New ListViewItem
            lvi.SubItems.Add(1)
            lvi.SubItems.Add(Path.GetFileName(ss(0)))
            lvi.SubItems.Add(CLng(FileLen(ss(0)) / 1024) & " KB")
            lvi.SubItems.Add("未处理")
            ListView1.Items.Add(lvi)

            pdirectory = Mid(ss(0), 1, Len(ss(0)) - Len(Path.GetFileName(ss(0))) - 1)

            For i = 0 To ListView1.Items.Count - 1
                ListView1.Items(i).Checked = True
            Next
        End If
    End Sub

    ''' <summary>
    ''' Only file drops are accepted. The Move effect just sets the cursor; DragDrop reads the names
    ''' and never moves the files.
    ''' </summary>
    Private Sub ListView1_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ListView1.DragEnter, DataGridView1.DragEnter, Panel5.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then     '判断拖入的内容是否文件
            e.Effect = DragDropEffects.Move
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub


    ''' <summary>
    ''' Locks the inputs while Button3 imports, so the list, pdirectory and grid cannot change under
    ''' the running loop; 启用控件 undoes exactly this set.
    ''' </summary>
    Private Sub 禁用控件()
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

    Private Sub 启用控件()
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
    ''' Needs at least one checked item, then handles the checked items top to bottom. For each:
    ''' myExcel.DaoRuExcel fills the grid, 处理数据 maps and writes the rows, the file is archived on
    ''' success, and subitem 4 shows the outcome.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.Click

        Dim i As Integer
        If ListView1.Items.Count > 0 Then

            禁用控件()

            ' If no item is checked, the For loop ends with i equal to Count, which the next test
            ' catches. Exit For leaves i at the first checked index instead.
            For i = 0 To ListView1.Items.Count - 1
                If ListView1.Items(i).Checked = True Then
                    Exit For
                End If
            Next

            If i > ListView1.Items.Count - 1 Then

                启用控件()

                Dim k As New 提示("请选择文件！", "0")
                k.ShowDialog()


            Else
                For i = 0 To ListView1.Items.Count - 1

                    ' Keeps the window painting and lets a close request set pClosing between
                    ' files. The controls stay disabled on that early exit, since the form is
                    ' going away.
                    Application.DoEvents()

                    If pClosing = True Then
                        Exit Sub
                    End If

                    If ListView1.Items(i).Checked = True Then

                        ListView1.Items(i).SubItems(4).Text = "正在处理……"
                        MyProgress1.SetLeiXing = 1
                        MyProgress1.SetNeiRong = "正在处理：" & ListView1.Items(i).SubItems(2).Text

                        MyProgress1.GengXinWeiZhi()
                        MyProgress1.Visible = True
                        '状态为正在处理

                        If myExcel.DaoRuExcel(DataGridView1, CStr(If(ListView1.Items(i).Tag, pdirectory & "\" & ListView1.Items(i).SubItems(2).Text))) = True Then

                            Application.DoEvents()

                            If pClosing = True Then
                                Exit Sub
                            End If

                            ' Shows how many rows the just-loaded grid holds.
                            Label4.Text = DataGridView1.RowCount

                            ' The file is archived only after its rows are written, so a file that
                            ' fails mapping is neither written nor copied.
                            If 处理数据(i) = True Then
                                ListView1.Items(i).SubItems(4).Text = "处理完毕！"

                                备份文件(CStr(If(ListView1.Items(i).Tag, pdirectory & "\" & ListView1.Items(i).SubItems(2).Text)))

                            Else
                                ' 处理数据 also returns False when pClosing stops it. This check keeps
                                ' a closing form from marking that file as badly formatted.
                                If pClosing = True Then
                                    Exit Sub
                                End If
                                ListView1.Items(i).SubItems(4).Text = "格式不对！"
                            End If


                        Else
                            ' DaoRuExcel returned False, so the grid was not read and nothing is
                            ' written for this file.
                            ListView1.Items(i).SubItems(4).Text = "格式不对！"
                        End If


                    End If
                Next

                MyProgress1.Visible = False
                启用控件()

                Dim k As New 提示("已处理完毕！", "0")
                k.ShowDialog()

            End If
        Else
            Dim k As New 提示("请选择文件！", "0")
            k.ShowDialog()
        End If

    End Sub

    ''' <summary>
    ''' Re-reads the mapping from XtlistSet.ini on each call, so INI edits apply to the next file. A
    ''' header matches only on exact, case-sensitive text, and if two grid columns share a header
    ''' the rightmost one wins.
    ''' </summary>
    Private Function 处理数据(ByVal index As Integer) As Boolean
        Dim dRow As Long
        Dim i, j, k As Integer
        Dim obj As TeShuPaiFeiZhangDan

        For j = 1 To UBound(p列名对应)
            p列名对应(j).列号 = -1

            p列名对应(j).列名 = PeiZhi.GetINI(System.Windows.Forms.Application.StartupPath & "\XtlistSet.ini", "特殊派费账单", "列" & j, "")

        Next
        '初始化参数，获取列名,文件表头
        For i = 0 To DataGridView1.ColumnCount - 1

            For j = 1 To UBound(p列名对应)
                Try
                    If p列名对应(j).列名 = DataGridView1.Columns.Item(i).HeaderText.ToString Then
                        p列名对应(j).列号 = i
                    End If

                Catch ex As Exception

                End Try

            Next
            '根据列名取得列id
        Next

        dRow = 0

        For k = 1 To UBound(p列名对应)
            If p列名对应(k).列号 >= 0 Then
                dRow = dRow + 1
            End If
        Next

        ' UBound is 8, so 8*2/3 ≈ 5.33 and at least 6 of the 8 slots must be found; slots 4, 6, 7
        ' and 8 are required as well. Example: slots 1, 3, 4, 6, 7 and 8 found gives 6 ≥ 5.33 and
        ' passes even with 2 and 5 missing; dropping slot 1 as well leaves 5 and fails.
        If dRow >= UBound(p列名对应) * 2 / 3 And p列名对应(4).列号 <> -1 And p列名对应(6).列号 <> -1 And p列名对应(7).列号 <> -1 And p列名对应(8).列号 <> -1 Then

            obj = New TeShuPaiFeiZhangDan


            MyProgress1.SetLeiXing = 1
            MyProgress1.SetName = "处理列表"
            MyProgress1.GengXinWeiZhi()
            MyProgress1.Visible = True

            Dim nMax As Long
            Dim nStart As Long

            nMax = DataGridView1.RowCount

            For nStart = 0 To nMax
                Application.DoEvents()
                If pClosing = True Then
                    Return False
                End If
                ' Progress advances by grid row against the row count taken before the loop.
                MyProgress1.SetJinDu(nStart, nMax)
                obj = 读取行数据(nStart)

                MyProgress1.SetNeiRong = "正在处理：" & obj.DanHao & "  " & nStart & "/" & nMax

                ' Rows whose DanHao is empty write nothing.
                If obj.DanHao = "" Then

                Else

                    ' When Isnothing returns True, the row goes through Editonedata only while
                    ' RadioButton1 is checked and is otherwise skipped. When it returns False, the
                    ' row is inserted with Addonedata.
                    If TeShuPaiFeiZhangDanDBO.Isnothing(obj.DanHao) = True Then
                        If RadioButton1.Checked = True Then
                            TeShuPaiFeiZhangDanDBO.Editonedata(obj)
                        End If
                    Else
                        TeShuPaiFeiZhangDanDBO.Addonedata(obj)
                    End If

                End If

            Next

            Return True

        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Builds one record from grid row rowIndex using the slot-to-column map that 处理数据 builds, so
    ''' that must run first. A slot that was not found leaves its field as New TeShuPaiFeiZhangDan
    ''' sets it. A read that throws falls back to today's date, an empty string or 0.
    ''' </summary>
    Private Function 读取行数据(ByVal rowIndex As Integer) As TeShuPaiFeiZhangDan
        Dim obj As TeShuPaiFeiZhangDan = New TeShuPaiFeiZhangDan
        ' The import date is always today in yyyy-MM-dd form, whatever the sheet holds.
        obj.DaoRuRiQi = Format(Now(), "yyyy-MM-dd")
        If p列名对应(1).列号 <> -1 Then
            Try
                obj.ZhangDanShengChengRiQi = DataGridView1.Rows(rowIndex).Cells(p列名对应(1).列号).Value
            Catch ex As Exception
                obj.ZhangDanShengChengRiQi = Format(Now(), "yyyy-MM-dd")
            End Try
        End If
        If p列名对应(2).列号 <> -1 Then
            Try
                obj.DanHao = DataGridView1.Rows(rowIndex).Cells(p列名对应(2).列号).Value
            Catch ex As Exception
                obj.DanHao = ""
            End Try
        End If
        If p列名对应(3).列号 <> -1 Then
            Try
                ' Val reads the leading number and ignores the rest: "12件" gives 12, and "abc"
                ' gives 0.
                obj.JianShu = Val(DataGridView1.Rows(rowIndex).Cells(p列名对应(3).列号).Value)
            Catch ex As Exception
                obj.JianShu = 0
            End Try
        End If
        If p列名对应(4).列号 <> -1 Then
            Try
                obj.JinE = Val(DataGridView1.Rows(rowIndex).Cells(p列名对应(4).列号).Value)
            Catch ex As Exception
                obj.JinE = 0
            End Try
        End If
        If p列名对应(5).列号 <> -1 Then
            Try
                obj.YeWuYuanGongHao = DataGridView1.Rows(rowIndex).Cells(p列名对应(5).列号).Value
            Catch ex As Exception
                obj.YeWuYuanGongHao = ""
            End Try
        End If
        If p列名对应(6).列号 <> -1 Then
            Try
                obj.YeWuYuanXingMing = DataGridView1.Rows(rowIndex).Cells(p列名对应(6).列号).Value
            Catch ex As Exception
                obj.YeWuYuanXingMing = ""
            End Try
        End If
        If p列名对应(7).列号 <> -1 Then
            Try
                obj.PaiSongWangDianDaiMa = DataGridView1.Rows(rowIndex).Cells(p列名对应(7).列号).Value
            Catch ex As Exception
                obj.PaiSongWangDianDaiMa = ""
            End Try
        End If
        If p列名对应(8).列号 <> -1 Then
            Try
                obj.PaiSongWangDianMingCheng = DataGridView1.Rows(rowIndex).Cells(p列名对应(8).列号).Value
            Catch ex As Exception
                obj.PaiSongWangDianMingCheng = ""
            End Try
        End If


        Return obj

    End Function

    ''' <summary>
    ''' Copies the imported file into StartupPath\对比数据\year\month\账单文件.xls\, named from today's
    ''' year, month and day with 年/月/日 and the source extension. Month and day are not zero-padded.
    ''' If that name is taken, 1, 2, ... is added before the extension and the first unused number
    ''' is used.
    ''' </summary>
    Private Sub 备份文件(ByVal sFile As String)
        Dim wenjianming, 文件格式, 文件名 As String
        Dim myyear, mymonth, myday As String
        Dim FileLoc As String
        Dim i As Long

        FileLoc = Application.StartupPath & "\对比数据"

        文件名 = "账单文件.xls"

        文件格式 = System.IO.Path.GetExtension(sFile)

        i = 1
        wenjianming = ""
        myyear = Now.Year.ToString
        mymonth = Now.Month.ToString
        myday = Now.Day.ToString

        ' 文件存在 treats a zero-length file as absent, so such a file's name is reused and
        ' overwritten rather than numbered past.
        If 文件存在(FileLoc & "\" & myyear & "\" & mymonth & "\" & 文件名 & "\" & myyear & "年" & mymonth & "月" & myday & "日" & 文件格式) = True Then

            Do While 文件存在(FileLoc & "\" & myyear & "\" & mymonth & "\" & 文件名 & "\" & myyear & "年" & mymonth & "月" & myday & "日" & CStr(i) & 文件格式) = True
                i = i + 1
            Loop

            wenjianming = FileLoc & "\" & myyear & "\" & mymonth & "\" & 文件名 & "\" & myyear & "年" & mymonth & "月" & myday & "日" & CStr(i) & 文件格式

        Else

            wenjianming = FileLoc & "\" & myyear & "\" & mymonth & "\" & 文件名 & "\" & myyear & "年" & mymonth & "月" & myday & "日" & 文件格式

        End If


        复制文件(sFile, wenjianming)


    End Sub


    ''' <summary>
    ''' Returns False when the source is missing or empty or when the copy throws. It creates the
    ''' destination folders first and overwrites an existing destination file.
    ''' </summary>
    Private Function 复制文件(ByVal sourceFile As String, ByVal destFile As String) As Boolean
        If 文件存在(sourceFile) = True Then

            创建目录(destFile)

            Try
                System.IO.File.Copy(sourceFile, destFile, True)
                Return True
            Catch ex As Exception
                Return False
            End Try
        Else
            Return False
        End If


    End Function
    ''' <summary>
    ''' True only for an existing file of nonzero length. Only ApplicationException is caught; other
    ''' exception types from FileInfo reach the caller.
    ''' </summary>
    Private Function 文件存在(ByVal aPFile As String) As Boolean
        Try
            If System.IO.File.Exists(aPFile) Then
                Dim FileInfo As New System.IO.FileInfo(aPFile)
                If FileInfo.Length > 0 Then
                    文件存在 = True
                Else
                    文件存在 = False
                End If
                FileInfo = Nothing
            Else
                文件存在 = False
            End If
        Catch ex As System.ApplicationException
            文件存在 = False
        End Try
        System.GC.Collect()
    End Function

    ''' <summary>
    ''' Takes a file path, splits it on "\" and creates each missing folder along it, leaving out
    ''' the last segment, the file name. For "D:\x\y\f.xls" it checks "D:\", "D:\x\" and "D:\x\y\".
    ''' Segments are trimmed, so spaces around a folder name are dropped. Nothing is done if the
    ''' file itself already exists.
    ''' </summary>
    Private Sub 创建目录(ByVal szFilePath As String)
        If Not System.IO.File.Exists(szFilePath) Then
            Dim arr() As String = szFilePath.Split("\"c)
            Dim szFileDirectory As String = String.Empty

            For i As Integer = 0 To arr.Length - 2
                szFileDirectory = szFileDirectory & arr(i).Trim & "\"

                If System.IO.Directory.Exists(szFileDirectory) = False Then
                    System.IO.Directory.CreateDirectory(szFileDirectory)
                End If
            Next
        End If
    End Sub

End Class
