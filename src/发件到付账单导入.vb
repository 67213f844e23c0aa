Imports System.IO

''' <summary>
''' Form state: the fields below carry the source folder, the header-to-column map and a stop flag
''' from one handler to the next, so the pickers, the import loop and the row reader all depend on
''' them.
''' </summary>
Public Class 发件到付账单导入
    ''' <summary>
    ''' Folder of the listed files, with no trailing separator, set by whichever picker ran last.
    ''' Button3_Click joins it with the name of each file that carries no full path of its own in
    ''' Tag (only files dropped several at a time carry one).
    ''' </summary>
    Private LuJing As String
    ''' <summary>
    ''' Only slots 1 to 6 are used, and slot 0 is never touched. Each slot holds a configured header
    ''' name and the grid column index that matched it, or -1.
    ''' </summary>
    Private DaoRuZhuangTai(6) As DaoRuLieXinXi
    Private Structure DaoRuLieXinXi 'Excel列号与列名
        Dim LieXuHao As Integer
        Dim LieMing As String
    End Structure
    ''' <summary>
    ''' Set only in FormClosing. The import loops check it after each DoEvents and return, so work
    ''' stops once the form is closing.
    ''' </summary>
    Private QieHuanBiaoTi As Boolean = False

    ''' <summary>
    ''' Reverses Load: the handlers added there are removed here, so the shared event source no
    ''' longer calls into the closed form.
    ''' </summary>
    Private Sub 发件到付账单导入_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        QieHuanBiaoTi = True
        My.Forms.Form1.mymdi_paijiancaozuo.shoujiandaofu_mdi = False
        RemoveHandler ShiJianBianHua.ChangesInLanguageed, AddressOf YuYanBianHua
        RemoveHandler ShiJianBianHua.ChangesInSkined, AddressOf PiFuBianHua
    End Sub
    ''' <summary>
    ''' Each handler is subscribed and then the current setting is applied at once, so the form
    ''' reflects settings both when it opens and on later change events.
    ''' </summary>
    Private Sub 发件到付账单导入_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        AddHandler ShiJianBianHua.ChangesInLanguageed, AddressOf YuYanBianHua
        SheZhiYuYan()
        AddHandler ShiJianBianHua.ChangesInSkined, AddressOf PiFuBianHua
        SheZhiPiFu()
    End Sub
    Private Sub YuYanBianHua(ByVal YuYan As Integer)
        SheZhiYuYan()
    End Sub
    Private Sub SheZhiYuYan()
    End Sub
    Private Sub SheZhiPiFu()
    End Sub
    Private Sub PiFuBianHua(ByVal PiFu As String)
        SheZhiPiFu()
    End Sub
    ''' <summary>
    ''' Lists the top-level files of a chosen folder that pass a name test, numbered from 1. The
    ''' items are left unchecked, so the user must tick them before importing.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button1.Click
        Dim i As Integer
        Dim n As Long
        Dim WenJianLieBiao As New List(Of String)
        n = 0
        Dim Xiang As ListViewItem
        If FolderBrowserDialog1.ShowDialog() = DialogResult.OK Then
            ListView1.Items.Clear()
            LuJing = FolderBrowserDialog1.SelectedPath
            My.Forms.Form1.ToolStripStatusLabel1.Text = "" & LuJing
            WenJianLieBiao.AddRange(Directory.GetFiles(LuJing))
            For i = 0 To WenJianLieBiao.Count - 1
                ' Keeps a file only when the end of its name passes either of two suffix tests and
                ' its first two characters fail a prefix test.
                If (Strings.Right(Path.GetFileName(WenJianLieBiao(i)), 4) = "" Or Strings.Right(Path.GetFileName(WenJianLieBiao(i)), 5) = "") And Not (Strings.Left(Path.GetFileName(WenJianLieBiao(i)), 2) = "") Then
                    n = n + 1
                    Xiang = New ListViewItem()
                    ' A new item's sub-item 0 sits under the blank check column, so the added ones
                    ' land at 1 for the number, 2 for the file name, 3 for the size and 4 for the
                    ' status, the indexes the rest of the form reads.
                    Xiang.SubItems.Add(CStr(n))
                    Xiang.SubItems.Add(Path.GetFileName(WenJianLieBiao(i)))
                    ' Size in KB is the byte count divided by 1024 and rounded by CLng, which
                    ' rounds halves to even. For example, 1536 bytes gives 1.5 and shows 2, while
                    ' 2560 bytes gives 2.5 and also shows 2.
                    Xiang.SubItems.Add(CStr(CLng(FileLen(LuJing & "/" & Path.GetFileName(WenJianLieBiao(i))) / 1024)) & "")
                    Xiang.SubItems.Add("")
                    ListView1.Items.Add(Xiang)
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Cancels every resize and keeps the old width, so the column layout stays fixed.
    ''' </summary>
    Private Sub ListView1_ColumnWidthChanging(ByVal sender As Object, ByVal e As ColumnWidthChangingEventArgs) Handles ListView1.ColumnWidthChanging
        e.NewWidth = ListView1.Columns(e.ColumnIndex).Width
        e.Cancel = True
    End Sub
    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        For i As Integer = 0 To ListView1.Items.Count - 1
            ListView1.Items(i).Checked = True
        Next
    End Sub
    Private Sub LinkLabel2_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        For i As Integer = 0 To ListView1.Items.Count - 1
            ListView1.Items(i).Checked = False
        Next
    End Sub
    Private Sub LinkLabel3_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        For i As Integer = 0 To ListView1.Items.Count - 1
            ListView1.Items(i).Checked = Not ListView1.Items(i).Checked
        Next
    End Sub
    ''' <summary>
    ''' Single-file pick: replaces the list with that one file, ticks it, and derives LuJing by
    ''' cutting the file name and the separator before it off the full path.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button2.Click
        Dim DaKaiWenJian As OpenFileDialog
        Dim Xiang As ListViewItem
        Dim i As Integer
        Dim TiShi1 As 提示
        Try
            DaKaiWenJian = New OpenFileDialog()
            DaKaiWenJian.Filter = ""
            DaKaiWenJian.FilterIndex = 2
            DaKaiWenJian.RestoreDirectory = True
            If DaKaiWenJian.ShowDialog() = DialogResult.OK Then
                ListView1.Items.Clear()
                Xiang = New ListViewItem()
                Xiang.SubItems.Add(CStr(1))
                Xiang.SubItems.Add(Path.GetFileName(DaKaiWenJian.FileName))
                Xiang.SubItems.Add(CStr(CLng(FileLen(DaKaiWenJian.FileName) / 1024)) & "")
                Xiang.SubItems.Add("")
                ListView1.Items.Add(Xiang)
                ' For C:\a\b.xls (10 characters, name 5), Mid keeps the first 10-5-1=4 characters,
                ' which is C:\a.
                LuJing = Mid(DaKaiWenJian.FileName, 1, Len(DaKaiWenJian.FileName) - Len(Path.GetFileName(DaKaiWenJian.FileName)) - 1)
                For i = 0 To ListView1.Items.Count - 1
                    ListView1.Items(i).Checked = True
                Next
            End If
        Catch ex As Exception
            ' Any failure while adding the file, such as reading its length, shows a prompt
            ' instead of raising.
            TiShi1 = New 提示("", "")
            TiShi1.ShowDialog()
        End Try
    End Sub
    ''' <summary>
    ''' Removes the selected row, then renumbers sub-item 1 from 1 upwards so the numbers stay
    ''' contiguous.
    ''' </summary>
    Private Sub 删除单项ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 删除单项ToolStripMenuItem.Click
        If ListView1.SelectedItems.Count <> 0 Then
            ListView1.SelectedItems(0).Remove()
            For i As Integer = ListView1.Items.Count - 1 To 0 Step -1
                Try
                    ' A row with fewer sub-items would throw here; the empty catch skips it and
                    ' the loop goes on.
                    ListView1.Items(i).SubItems(1).Text = CStr(i + 1)
                Catch ex As Exception
                End Try
            Next
        End If
    End Sub
    ''' <summary>
    ''' Removes ticked rows walking backwards, because removing forwards would shift the indexes of
    ''' rows not yet visited. It then renumbers the same way as the single delete.
    ''' </summary>
    Private Sub 删除选中项ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 删除选中项ToolStripMenuItem.Click
        For i As Integer = ListView1.Items.Count - 1 To 0 Step -1
            If ListView1.Items(i).Checked Then ListView1.Items(i).Remove()
        Next
        For j As Integer = ListView1.Items.Count - 1 To 0 Step -1
            Try
                ListView1.Items(j).SubItems(1).Text = CStr(j + 1)
            Catch ex As Exception
            End Try
        Next
    End Sub
    Private Sub 全选ToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 全选ToolStripMenuItem1.Click
        For i As Integer = 0 To ListView1.Items.Count - 1
            ListView1.Items(i).Checked = True
        Next
    End Sub
    Private Sub 全取消ToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 全取消ToolStripMenuItem1.Click
        For i As Integer = 0 To ListView1.Items.Count - 1
            ListView1.Items(i).Checked = False
        Next
    End Sub
    Private Sub 反选ToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 反选ToolStripMenuItem1.Click
        For i As Integer = 0 To ListView1.Items.Count - 1
            ListView1.Items(i).Checked = Not ListView1.Items(i).Checked
        Next
    End Sub
    ''' <summary>
    ''' Shared drop target for the list, the link panel and the grid. Several files go through the
    ''' same name test as the folder picker and stay unchecked; a single file skips the test and is
    ''' ticked.
    ''' </summary>
    Private Sub ListView1_DragDrop(ByVal sender As Object, ByVal e As DragEventArgs) Handles ListView1.DragDrop, Panel5.DragDrop, DataGridView1.DragDrop
        Dim n As Long
        Dim WenJian() As String = CType(e.Data.GetData(DataFormats.FileDrop, False), String())
        n = 0
        Dim i As Integer
        Dim Xiang As ListViewItem, Xiang1 As ListViewItem
        Dim j As Integer
        If WenJian.Length > 1 Then
            ListView1.Items.Clear()
            ' LuJing comes from the first dropped file only; each item keeps its own full path in
            ' Tag, for its size and import.
            LuJing = Mid(WenJian(0), 1, Len(WenJian(0)) - Len(Path.GetFileName(WenJian(0))) - 1)
            For i = 0 To WenJian.Length - 1
                If (Strings.Right(Path.GetFileName(WenJian(i)), 4) = "" Or Strings.Right(Path.GetFileName(WenJian(i)), 5) = "") And Not (Strings.Left(Path.GetFileName(WenJian(i)), 2) = "") Then
                    n = n + 1
                    Xiang = New ListViewItem()
                    Xiang.SubItems.Add(CStr(n))
                    Xiang.SubItems.Add(Path.GetFileName(WenJian(i)))
                    Xiang.Tag = WenJian(i)
                    Xiang.SubItems.Add(CStr(CLng(FileLen(WenJian(i)) / 1024)) & "")
                    Xiang.SubItems.Add("")
                    ListView1.Items.Add(Xiang)
                End If
            Next
        Else
            If Not IO.File.Exists(WenJian(0)) Then Exit Sub
            ListView1.Items.Clear()
            Xiang1 = New ListViewItem()
            Xiang1.SubItems.Add(CStr(1))
            Xiang1.SubItems.Add(Path.GetFileName(WenJian(0)))
            Xiang1.SubItems.Add(CStr(CLng(FileLen(WenJian(0)) / 1024)) & "")
            Xiang1.SubItems.Add("")
            ListView1.Items.Add(Xiang1)
            LuJing = Mid(WenJian(0), 1, Len(WenJian(0)) - Len(Path.GetFileName(WenJian(0))) - 1)
            For j = 0 To ListView1.Items.Count - 1
                ListView1.Items(j).Checked = True
            Next
        End If
    End Sub
    ''' <summary>
    ''' Allows a drop only when the data carries file paths, which the drop handler casts to a
    ''' string array without checking.
    ''' </summary>
    Private Sub ListView1_DragEnter(ByVal sender As Object, ByVal e As DragEventArgs) Handles ListView1.DragEnter, Panel5.DragEnter, DataGridView1.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Move
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub
    ''' <summary>
    ''' Disables inputs during an import so the list, the options and LuJing cannot change under the
    ''' running loop. QiYongKongJian is its exact inverse.
    ''' </summary>
    Private Sub JinYongKongJian()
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
    Private Sub QiYongKongJian()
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
    ''' If nothing is ticked, the controls are re-enabled and a prompt is shown. Otherwise each
    ''' ticked file is loaded into the grid by myExcel.DaoRuExcel and its rows are written by
    ''' ZhangDanXinXiXieKongBai. Only on success is the file copied by XiangGuanFangFa, and the
    ''' status sub-item is set for each outcome.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button3.Click
        Dim i As Integer
        Dim TiShi1 As 提示, TiShi2 As 提示, TiShi3 As 提示
        If ListView1.Items.Count > 0 Then
            JinYongKongJian()
            ' Exit For leaves i at the first ticked index. Running to the end leaves i at Count,
            ' which the next test reads as no ticked item.
            For i = 0 To ListView1.Items.Count - 1
                If ListView1.Items(i).Checked Then Exit For
            Next
            If i > ListView1.Items.Count - 1 Then
                QiYongKongJian()
                TiShi1 = New 提示("", "")
                TiShi1.ShowDialog()
            Else
                For i = 0 To ListView1.Items.Count - 1
                    ' DoEvents keeps the window responsive and lets a close run mid-import. The
                    ' check after it returns at once, leaving the closing form's controls
                    ' disabled.
                    Application.DoEvents()
                    If QieHuanBiaoTi Then Return
                    If ListView1.Items(i).Checked Then
                        ListView1.Items(i).SubItems(4).Text = ""
                        MyProgress1.SetLeiXing = 1
                        MyProgress1.SetNeiRong = "" & ListView1.Items(i).SubItems(2).Text
                        MyProgress1.GengXinWeiZhi()
                        MyProgress1.Visible = True
                        ' The grid is reloaded for each file, so the column mapping and row reads
                        ' that follow always refer to the current file.
                        If myExcel.DaoRuExcel(DataGridView1, CStr(If(ListView1.Items(i).Tag, LuJing & "\" & ListView1.Items(i).SubItems(2).Text))) Then
                            Application.DoEvents()
                            If QieHuanBiaoTi Then Return
                            Label4.Text = CStr(DataGridView1.RowCount)
                            If ZhangDanXinXiXieKongBai(i) Then
                                ListView1.Items(i).SubItems(4).Text = ""
                                XiangGuanFangFa(CStr(If(ListView1.Items(i).Tag, LuJing & "\" & ListView1.Items(i).SubItems(2).Text)))
                            Else
                                If QieHuanBiaoTi Then Return
                                ListView1.Items(i).SubItems(4).Text = ""
                            End If
                        Else
                            ListView1.Items(i).SubItems(4).Text = ""
                        End If
                    End If
                Next
                MyProgress1.Visible = False
                QiYongKongJian()
                TiShi2 = New 提示("", "")
                TiShi2.ShowDialog()
            End If
        Else
            TiShi3 = New 提示("", "")
            TiShi3.ShowDialog()
        End If
    End Sub
    ''' <summary>
    ''' Matches configured headers to grid columns, then writes every grid row to both tables.
    ''' Returns False without writing when too few columns match, or stops with False when the form
    ''' closes.
    ''' </summary>
    Private Function ZhangDanXinXiXieKongBai(ByVal a As Integer) As Boolean
        Dim FaJianDaoFuZhangDan1 As FaJianDaoFuZhangDan
        Dim i As Integer = 1, z As Integer, r As Integer, q As Long, k As Integer, KaiShi As Long, JieShu As Long, DaiShouDaoFuShouJianJiLu1 As DaiShouDaoFuShouJianJiLu
        For i = 1 To UBound(DaoRuZhuangTai)
            DaoRuZhuangTai(i).LieXuHao = -1
            ' Names are read from Config.ini in the application folder, one key per slot built
            ' from a fixed prefix plus the slot number. A missing key yields the given default.
            DaoRuZhuangTai(i).LieMing = PeiZhi.GetINI(Application.StartupPath & "\Config.ini", "发件到付账单Excel表头列明", "successveryeasy" & i, "")
        Next
        For z = 0 To DataGridView1.ColumnCount - 1
            For r = 1 To UBound(DaoRuZhuangTai)
                Try
                    ' When two grid columns carry the same header, the later one wins because z
                    ' keeps growing. The Try guards header reads that throw.
                    If DaoRuZhuangTai(r).LieMing = DataGridView1.Columns(z).HeaderText.ToString Then
                        DaoRuZhuangTai(r).LieXuHao = z
                    End If
                Catch ex As Exception
                End Try
            Next
        Next
        q = 0
        For k = 1 To UBound(DaoRuZhuangTai)
            If (DaoRuZhuangTai(k).LieXuHao >= 0) Then
                q = q + 1
            End If
        Next
        ' Needs at least half of the six slots matched, meaning q of 3 or more, and always slots 3,
        ' 4 and 6. For example, slots 3, 4 and 6 matched gives q=3 and passes, while slots 1 to 5
        ' matched gives q=5 but fails without slot 6.
        If (q >= UBound(DaoRuZhuangTai) / 2) And (DaoRuZhuangTai(3).LieXuHao <> -1) And (DaoRuZhuangTai(4).LieXuHao <> -1) And (DaoRuZhuangTai(6).LieXuHao <> -1) Then
            FaJianDaoFuZhangDan1 = New FaJianDaoFuZhangDan()
            MyProgress1.SetLeiXing = 1
            MyProgress1.SetName = "正在删除运单："
            MyProgress1.GengXinWeiZhi()
            MyProgress1.Visible = True
            JieShu = Me.DataGridView1.RowCount
            For KaiShi = 0 To (JieShu)
                Application.DoEvents()
                If (QieHuanBiaoTi = True) Then Return False
                MyProgress1.SetJinDu(KaiShi, JieShu)
                ' Each row is read into a fresh object; a row whose number comes back empty is
                ' skipped for both tables.
                FaJianDaoFuZhangDan1 = HuoQuDanHaoXiang(KaiShi)
                MyProgress1.SetNeiRong = "单号：" & FaJianDaoFuZhangDan1.DanHao & " 当前行：" & KaiShi & "/" & JieShu
                If (FaJianDaoFuZhangDan1.DanHao = "") Then
                Else
                    ' When Isnothing returns True, the bill is edited, and only if RadioButton1 is
                    ' checked; otherwise it is added.
                    If (FaJianDaoFuZhangDanDBO.Isnothing(FaJianDaoFuZhangDan1.DanHao)) Then
                        If Me.RadioButton1.Checked = True Then
                            FaJianDaoFuZhangDanDBO.Editonedata(FaJianDaoFuZhangDan1)
                        End If
                    Else
                        FaJianDaoFuZhangDanDBO.Addonedata(FaJianDaoFuZhangDan1)
                    End If
                    DaiShouDaoFuShouJianJiLu1 = New DaiShouDaoFuShouJianJiLu()
                    ' The collection record follows the same test. An existing one is fetched and
                    ' only its amount, plus the staff fields when either is non-empty, is
                    ' overwritten. Otherwise a new record is filled from the bill, including the
                    ' import date.
                    If (DaiShouDaoFuShouJianJiLuDBO.Isnothing(FaJianDaoFuZhangDan1.DanHao)) Then
                        DaiShouDaoFuShouJianJiLu1 = DaiShouDaoFuShouJianJiLuDBO.GetOneData((FaJianDaoFuZhangDan1.DanHao))
                        DaiShouDaoFuShouJianJiLu1.DanHao = FaJianDaoFuZhangDan1.DanHao
                        DaiShouDaoFuShouJianJiLu1.XiTongDaoFuJinE = FaJianDaoFuZhangDan1.DaoFuJinE
                        ' Blank staff columns in the sheet therefore never erase staff already
                        ' stored on the record.
                        If (FaJianDaoFuZhangDan1.YeWuYuanGongHao <> "") Or (FaJianDaoFuZhangDan1.YeWuYuanXingMing <> "") Then
                            DaiShouDaoFuShouJianJiLu1.YeWuYuanGongHao = FaJianDaoFuZhangDan1.YeWuYuanGongHao
                            DaiShouDaoFuShouJianJiLu1.YeWuYuanXingMing = FaJianDaoFuZhangDan1.YeWuYuanXingMing
                        End If
                        DaiShouDaoFuShouJianJiLuDBO.Editonedata_XITONGDAOFUJinE(DaiShouDaoFuShouJianJiLu1)
                    Else
                        DaiShouDaoFuShouJianJiLu1.DanHao = FaJianDaoFuZhangDan1.DanHao
                        DaiShouDaoFuShouJianJiLu1.YeWuYuanGongHao = FaJianDaoFuZhangDan1.YeWuYuanGongHao
                        DaiShouDaoFuShouJianJiLu1.YeWuYuanXingMing = FaJianDaoFuZhangDan1.YeWuYuanXingMing
                        DaiShouDaoFuShouJianJiLu1.XiTongDaoFuJinE = FaJianDaoFuZhangDan1.DaoFuJinE
                        DaiShouDaoFuShouJianJiLu1.DaoRuRiQi = FaJianDaoFuZhangDan1.DaoRuRiQi
                        DaiShouDaoFuShouJianJiLuDBO.Addonedata(DaiShouDaoFuShouJianJiLu1)
                    End If
                End If
            Next
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Builds one bill from grid row a using the column indexes in DaoRuZhuangTai. Unmatched slots
    ''' leave the property at its default. A matched cell that cannot be read or converted falls
    ''' back: the dates to today, the number and staff fields to empty, and the amount to 0.
    ''' </summary>
    Private Function HuoQuDanHaoXiang(ByVal a As Integer) As FaJianDaoFuZhangDan
        Dim FaJianDaoFuZhangDan1 As New FaJianDaoFuZhangDan
        ' The import date is always today as yyyy-MM-dd text, whatever the sheet contains.
        FaJianDaoFuZhangDan1.DaoRuRiQi = Format(Now(), "yyyy-MM-dd")
        If DaoRuZhuangTai(1).LieXuHao <> -1 Then
            Try
                FaJianDaoFuZhangDan1.ZhangDanShengChengRiQi = DataGridView1.Rows(a).Cells(DaoRuZhuangTai(1).LieXuHao).Value
            Catch ex As Exception
                FaJianDaoFuZhangDan1.ZhangDanShengChengRiQi = Format(Now(), "yyyy-MM-dd")
            End Try
        End If
        If DaoRuZhuangTai(2).LieXuHao <> -1 Then
            Try
                FaJianDaoFuZhangDan1.QianShouSaoMiaoRiQi = DataGridView1.Rows(a).Cells(DaoRuZhuangTai(2).LieXuHao).Value
            Catch ex As Exception
                FaJianDaoFuZhangDan1.QianShouSaoMiaoRiQi = Format(Now(), "yyyy-MM-dd")
            End Try
        End If
        If DaoRuZhuangTai(3).LieXuHao <> -1 Then
            Try
                FaJianDaoFuZhangDan1.DanHao = DataGridView1.Rows(a).Cells(DaoRuZhuangTai(3).LieXuHao).Value
            Catch ex As Exception
                FaJianDaoFuZhangDan1.DanHao = ""
            End Try
        End If
        If DaoRuZhuangTai(4).LieXuHao <> -1 Then
            Try
                ' Val parses the leading number of the cell's text, so "12.5abc" gives 12.5 and
                ' text with no leading digits gives 0.
                FaJianDaoFuZhangDan1.DaoFuJinE = Val(DataGridView1.Rows(a).Cells(DaoRuZhuangTai(4).LieXuHao).Value)
            Catch ex As Exception
                FaJianDaoFuZhangDan1.DaoFuJinE = 0
            End Try
        End If
        If DaoRuZhuangTai(5).LieXuHao <> -1 Then
            Try
                FaJianDaoFuZhangDan1.YeWuYuanGongHao = DataGridView1.Rows(a).Cells(DaoRuZhuangTai(5).LieXuHao).Value
            Catch ex As Exception
                FaJianDaoFuZhangDan1.YeWuYuanGongHao = ""
            End Try
        End If
        If DaoRuZhuangTai(6).LieXuHao <> -1 Then
            Try
                FaJianDaoFuZhangDan1.YeWuYuanXingMing = DataGridView1.Rows(a).Cells(DaoRuZhuangTai(6).LieXuHao).Value
            Catch ex As Exception
                FaJianDaoFuZhangDan1.YeWuYuanXingMing = ""
            End Try
        End If
        Return FaJianDaoFuZhangDan1
    End Function
    ''' <summary>
    ''' Copies the imported file into Temp, then year, then month under the application folder,
    ''' named from a fixed prefix, the date and the original extension. If that name is taken, the
    ''' first free counter suffix (_1, _2, and so on) is used instead.
    ''' </summary>
    Private Sub XiangGuanFangFa(ByVal FilePath As String)
        Dim fileEx, str As String
        Dim temp As String = Application.StartupPath & "\Temp\"
        Dim fileUrl As String = "发件到付账单Excel表头"
        fileEx = System.IO.Path.GetExtension(FilePath)
        Dim i As Long = 1, nowyear As String, nowmonth As String, nowday As String
        str = ""
        nowyear = Now.Year.ToString
        ' Month and day are not zero-padded, so the date part of the name varies in length.
        nowmonth = Now.Month.ToString
        nowday = Now.Day.ToString
        ' WenJianCunZai treats a zero-length file as missing, so an empty earlier copy keeps its
        ' name and is overwritten by the copy.
        If (WenJianCunZai(temp & "\" & nowyear & "\" & nowmonth & "\" & fileUrl & "_" & nowyear & nowmonth & nowday & "_" & fileEx)) Then
            Do While (WenJianCunZai(temp & "\" & nowyear & "\" & nowmonth & "\" & fileUrl & "_" & nowyear & nowmonth & nowday & "_" & i & fileEx))
                i = i + 1
            Loop
            str = temp & "\" & nowyear & "\" & nowmonth & "\" & fileUrl & "_" & nowyear & nowmonth & nowday & "_" & i & fileEx
        Else
            str = temp & "\" & nowyear & "\" & nowmonth & "\" & fileUrl & "_" & nowyear & nowmonth & nowday & "_" & fileEx
        End If
        FuZhiWenJian(FilePath, str)
    End Sub
    ''' <summary>
    ''' Returns False when the source is missing or empty, or when the copy throws. It creates the
    ''' target folders first and overwrites an existing target.
    ''' </summary>
    Private Function FuZhiWenJian(ByVal YuanWenJian As String, ByVal MuBiaoWenJian As String) As Boolean
        If (WenJianCunZai(YuanWenJian) = False) Then Return False
        ChuangJianMuLu(MuBiaoWenJian)
        Try
            System.IO.File.Copy(YuanWenJian, MuBiaoWenJian, True)
            FuZhiWenJian = True
        Catch ex As Exception
            FuZhiWenJian = False
        End Try
    End Function
    ''' <summary>
    ''' True only for a file that exists with a length above zero. Only ApplicationException is
    ''' caught, so other IO errors reach the caller, and every call ends with a forced garbage
    ''' collection.
    ''' </summary>
    Private Function WenJianCunZai(ByVal WenJianLuJing As String) As Boolean
        Try
            If (File.Exists(WenJianLuJing)) Then
                Dim FileInfo1 As System.IO.FileInfo
                FileInfo1 = New System.IO.FileInfo(WenJianLuJing)
                If (FileInfo1.Length <= 0) Then
                    WenJianCunZai = False
                Else
                    WenJianCunZai = True
                End If
                FileInfo1 = Nothing
            Else
                WenJianCunZai = False
            End If
        Catch ex As ApplicationException
            WenJianCunZai = False
        End Try
        System.GC.Collect()
    End Function
    ''' <summary>
    ''' Builds the folder chain prefix by prefix from every segment before the last, which is taken
    ''' as the file name, creating each missing level. For example, C:\T\2\x.xls checks C:\, then
    ''' C:\T\, then C:\T\2\. Nothing is done when the path already names an existing file.
    ''' </summary>
    Private Sub ChuangJianMuLu(ByVal fPath As String)
        Dim dirsPath() As String
        If System.IO.File.Exists(fPath) = False Then
            dirsPath = fPath.Split("\")
            Dim dirPath As String = String.Empty
            For i As Integer = 0 To dirsPath.Length - 2
                dirPath = dirPath + dirsPath(i).Trim() + "\"
                If System.IO.Directory.Exists(dirPath) = False Then
                    System.IO.Directory.CreateDirectory(dirPath)
                End If
            Next
        End If
    End Sub
End Class
