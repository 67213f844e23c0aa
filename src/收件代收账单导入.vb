Imports System
Imports System.Windows.Forms
Imports System.Data
Imports System.IO
Imports Microsoft.VisualBasic
Imports teldalin.GongYong.GongYongMoKuai

''' <summary>
''' Import form for Excel bill files. Files are first listed in ListView1, from a folder, a single
''' file or a drop. Button3_Click then loads each checked file into DataGridView1 through
''' myExcel.DaoRuExcel. DaoRuShuJuLieBiao maps the grid columns to the header names in title.ini and
''' writes one bill and one collection record per row. A backup copy of each file is made after it
''' imports.
''' </summary>
Public Class 收件代收账单导入

    ''' <summary>
    ''' Folder of the listed files, without a trailing separator. Every list-filling path sets it,
    ''' and Button3_Click joins it with the name in SubItems(2) to open each file that carries no
    ''' full path of its own in Tag (only files dropped several at a time carry one).
    ''' </summary>
    Private CuiShouDanHaoFilePath As String
    '每个表头的集合
    Private NeedShuJuKuBiaoTouList(7) As BiaoTouXinXi
    Private Structure BiaoTouXinXi 'Excel列号与列名
        Dim LieSuoYin As Integer
        Dim BiaoTouMingCheng As String
    End Structure
    ''' <summary>
    ''' Set in FormClosing. Each long loop checks it after Application.DoEvents and stops, because
    ''' the form can be closed while messages are pumped mid-import.
    ''' </summary>
    Private ChuangTiYiGuanBi As Boolean = False '窗体是否已关闭

    Sub New()
        InitializeComponent()
    End Sub


#Region "窗体加载"
    ''' <summary>
    ''' Raises the flag first so running loops stop at their next check. It then clears the outlet
    ''' flag on Form1 and detaches the two global handlers added in Load, so later language or skin
    ''' events no longer call into this closed form.
    ''' </summary>
    Private Sub 收件代收账单导入_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ChuangTiYiGuanBi = True
        Form1.mymdi_paijiancaozuo.shoujiandaishou_mdi = False
        RemoveHandler ShiJianBianHua.ChangesInLanguageed, AddressOf yiyanqiehuan
        RemoveHandler ShiJianBianHua.ChangesInSkined, AddressOf pifuqiehuan
    End Sub
    ''' <summary>
    ''' Subscribes to the global events and applies the current language and skin at once, so the
    ''' form starts in the active settings.
    ''' </summary>
    Private Sub 收件代收账单导入_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AddHandler ShiJianBianHua.ChangesInLanguageed, AddressOf yiyanqiehuan
        Call Changelanguage()
        AddHandler ShiJianBianHua.ChangesInSkined, AddressOf pifuqiehuan
        Call Changeskin()
    End Sub

#End Region

#Region "语言切换事件"
    Private Sub yiyanqiehuan(ByVal yuyan As Integer)
        Call Changelanguage()
    End Sub

    Private Sub Changelanguage()


    End Sub
#End Region

#Region "皮肤切换事件"
    Private Sub pifuqiehuan(ByVal pifu As String)
        Call Changeskin()
    End Sub
    '换皮肤 
    Private Sub Changeskin() '根据所设置的皮肤做相应的改变


    End Sub


#End Region

#Region "载入文件到系统"
    ''' <summary>
    ''' The list is replaced only when the dialog returns OK. Files listed here start unchecked,
    ''' unlike the single-file paths, so the user must tick them before importing.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim dishijishuliang As New List(Of String)
        Dim kdljishuliang As New List(Of String)
        Dim qingdanshu As Int64 = 0
        If FolderBrowserDialog1.ShowDialog = DialogResult.OK Then
            ListView1.Items.Clear()
            CuiShouDanHaoFilePath = FolderBrowserDialog1.SelectedPath
            Form1.ToolStripStatusLabel1.Text = "载入文件目录:" & CuiShouDanHaoFilePath
            ' GetFiles is not recursive, so files in subfolders are not listed.
            dishijishuliang.AddRange(Directory.GetFiles(CuiShouDanHaoFilePath))

            For i As Integer = 0 To dishijishuliang.Count - 1
                ' Accepts names ending in .xls or .xlsx and skips Office lock files, which begin
                ' with "~$".
                If (Microsoft.VisualBasic.Right(Path.GetFileName(dishijishuliang(i)), 4) = ".xls" Or Microsoft.VisualBasic.Right(Path.GetFileName(dishijishuliang(i)), 5) = ".xlsx") And Microsoft.VisualBasic.Left(Path.GetFileName(dishijishuliang(i)), 2) <> "~$" Then
                    qingdanshu = qingdanshu + 1
                    Dim lvi As New ListViewItem()
                    ' The item's own text is the empty checkbox column 0, so the added subitems
                    ' become columns 1 to 4. Button3_Click relies on this layout: it reads the
                    ' file name from SubItems(2) and writes the status into SubItems(4).
                    lvi.SubItems.Add(qingdanshu) '序号
                    lvi.SubItems.Add(Path.GetFileName(dishijishuliang(i))) '文件名
                    ' Size is bytes divided by 1024, rounded by CLng to even: 1536 bytes gives 1.5
                    ' and shows "2kb", while 2560 bytes gives 2.5 and shows "2kb".
                    lvi.SubItems.Add(CLng(FileLen(CuiShouDanHaoFilePath & "/" & Path.GetFileName(dishijishuliang(i))) / 1024) & "kb")  '大小
                    lvi.SubItems.Add("") '状态
                    ListView1.Items.Add(lvi)
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Cancels every resize and keeps the old width, so the user cannot change the column widths.
    ''' </summary>
    Private Sub ListView1_ColumnWidthChanging(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ColumnWidthChangingEventArgs) Handles ListView1.ColumnWidthChanging
        Dim col As ColumnHeader = ListView1.Columns.Item(e.ColumnIndex)
        e.NewWidth = ListView1.Columns(e.ColumnIndex).Width
        e.Cancel = True
    End Sub

    '全选
    Private Sub LinkLabelQuanXuan_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        For i As Integer = 0 To ListView1.Items.Count - 1
            ListView1.Items.Item(i).Checked = True
        Next
    End Sub
    '全取消
    Private Sub LinkLabelQuanQuXiao_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        For i As Integer = 0 To ListView1.Items.Count - 1
            ListView1.Items.Item(i).Checked = False
        Next
    End Sub

    '反选
    Private Sub Linklabel4_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        ' Flips each item's checked state one by one.
        For i As Integer = 0 To ListView1.Items.Count - 1
            ListView1.Items.Item(i).Checked = Not ListView1.Items.Item(i).Checked
        Next
    End Sub

    ''' <summary>
    ''' Replaces the list with the one chosen file and checks it, so Button3 can import it at once.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Try
            Dim ofd As New OpenFileDialog()
            ofd.Filter = "Execl表文件(*.xls*)|*.xls*"
            ofd.FilterIndex = 2
            ofd.RestoreDirectory = True
            If ofd.ShowDialog = DialogResult.OK Then
                ListView1.Items.Clear()


                Dim lvi As New ListViewItem()
                lvi.SubItems.Add(1) '序号
                lvi.SubItems.Add(Path.GetFileName(ofd.FileName)) '文件名
                lvi.SubItems.Add(CLng(FileLen(ofd.FileName) / 1024) & "kb")  '大小
                lvi.SubItems.Add("") '状态
                ListView1.Items.Add(lvi)


                ' Strips the file name and its separator from the full path. For "D:\bills\a.xls",
                ' length 14 minus 5 for "a.xls" minus 1 gives Mid(…, 1, 8), which is "D:\bills".
                CuiShouDanHaoFilePath = Mid(ofd.FileName, 1, Len(ofd.FileName) - Len(Path.GetFileName(ofd.FileName)) - 1)

                For i As Integer = 0 To ListView1.Items.Count - 1
                    ListView1.Items.Item(i).Checked = True
                Next

            End If

        Catch ex As Exception
            ' Any failure while picking or measuring the file ends here with a prompt, and the
            ' list keeps whatever was added before the failure.
            Dim t As New 提示("请重启软件试试看~", "系统提示")
            t.ShowDialog()
        End Try
    End Sub
    '删除单个
    Private Sub 删除单项ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 删除单项ToolStripMenuItem.Click
        ' MultiSelect is off, so at most one item is selected and removed.
        If Me.ListView1.SelectedItems.Count = 0 Then Exit Sub
        Me.ListView1.SelectedItems.Item(0).Remove()
        ' Renumbers column 1 so the sequence stays 1-based and without gaps after a removal.
        For i As Integer = ListView1.Items.Count - 1 To 0 Step -1
            Try
                ListView1.Items.Item(i).SubItems.Item(1).Text = i + 1
            Catch ex As Exception

            End Try

        Next
    End Sub
    '删除选中的
    Private Sub 删除选中项ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 删除选中项ToolStripMenuItem.Click
        ' Walks backward so that removing an item does not shift the indexes still to be visited.
        For i As Integer = ListView1.Items.Count - 1 To 0 Step -1
            If Me.ListView1.Items.Item(i).Checked = True Then
                ListView1.Items.Item(i).Remove()
            End If
        Next
        For i As Integer = ListView1.Items.Count - 1 To 0 Step -1
            Try
                ListView1.Items.Item(i).SubItems.Item(1).Text = i + 1
            Catch ex As Exception

            End Try
        Next
    End Sub

    '全选
    Private Sub 全选ToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 全选ToolStripMenuItem1.Click
        For i As Integer = 0 To ListView1.Items.Count - 1
            ListView1.Items.Item(i).Checked = True
        Next
    End Sub
    '全取消
    Private Sub 全取消ToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 全取消ToolStripMenuItem1.Click
        For i As Integer = 0 To ListView1.Items.Count - 1
            ListView1.Items.Item(i).Checked = False
        Next
    End Sub
    '反选
    Private Sub 反选ToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 反选ToolStripMenuItem1.Click
        For i As Integer = 0 To ListView1.Items.Count - 1
            ListView1.Items.Item(i).Checked = Not ListView1.Items.Item(i).Checked
        Next
    End Sub

    ''' <summary>
    ''' Shared drop handler for the list, the grid and the bottom panel. With several files, the
    ''' folder is taken from the first file, and each item keeps its own full path in Tag, for its
    ''' size and import. Only Excel files are listed, and they are left unchecked.
    ''' </summary>
    Private Sub ListView1_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ListView1.DragDrop, DataGridView1.DragDrop, Panel5.DragDrop
        Dim files() As String = CType(e.Data.GetData(DataFormats.FileDrop, False), String())
        Dim qingdanshu As Int64 = 0

        If files.Length > 1 Then
            ListView1.Items.Clear()
            CuiShouDanHaoFilePath = Mid(files(0), 1, Len(files(0)) - Len(Path.GetFileName(files(0))) - 1)
            For i As Integer = 0 To files.Length - 1
                If (Microsoft.VisualBasic.Right(Path.GetFileName(files(i)), 4) = ".xls" Or Microsoft.VisualBasic.Right(Path.GetFileName(files(i)), 5) = ".xlsx") And Microsoft.VisualBasic.Left(Path.GetFileName(files(i)), 2) <> "~$" Then
                    qingdanshu = qingdanshu + 1
                    Dim lvi As New ListViewItem()
                    lvi.SubItems.Add(qingdanshu) '序号
                    lvi.SubItems.Add(Path.GetFileName(files(i))) '文件名
                    lvi.Tag = files(i)
                    lvi.SubItems.Add(CLng(FileLen(files(i)) / 1024) & "kb")  '大小
                    lvi.SubItems.Add("") '状态
                    ListView1.Items.Add(lvi)
                End If
            Next
        Else
            ' A single dropped file is listed as it is, without the extension test, and is
            ' checked.
            If Not IO.File.Exists(files(0)) Then Exit Sub
            ListView1.Items.Clear()
            Dim lvi As New ListViewItem()
            lvi.SubItems.Add(1) '序号
            lvi.SubItems.Add(Path.GetFileName(files(0))) '文件名
            lvi.SubItems.Add(CLng(FileLen(files(0)) / 1024) & "kb")  '大小
            lvi.SubItems.Add("") '状态
            ListView1.Items.Add(lvi)

            CuiShouDanHaoFilePath = Mid(files(0), 1, Len(files(0)) - Len(Path.GetFileName(files(0))) - 1)

            For i As Integer = 0 To ListView1.Items.Count - 1
                ListView1.Items.Item(i).Checked = True
            Next
        End If
    End Sub

    ''' <summary>
    ''' Shows the Move effect only for file drops. Anything else gets None, so DragDrop only ever
    ''' receives a file list.
    ''' </summary>
    Private Sub ListView1_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ListView1.DragEnter, DataGridView1.DragEnter, Panel5.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Move
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub
#End Region

#Region "开始导入"
    ''' <summary>
    ''' Locks every control that could change the list, the selection or the mode while an import
    ''' runs. kaishishuliaoru1 is its exact inverse.
    ''' </summary>
    Private Sub kaishishuliaoru()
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
    Private Sub kaishishuliaoru1()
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
    ''' Processes the checked files in list order. Each file's status column records its outcome,
    ''' and a single completion prompt appears at the end.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If ListView1.Items.Count > 0 Then  '确认有数据

            '程序开始执行，禁止操作
            kaishishuliaoru()
            '求选中的第一个文件

            Dim jixuchuli As Int32
            ' If no item is checked, the loop runs to the end and leaves jixuchuli equal to Count.
            ' With 3 items, that is 3, which is greater than 2, so the test below fires.
            For jixuchuli = 0 To ListView1.Items.Count - 1
                If ListView1.Items.Item(jixuchuli).Checked = True Then
                    Exit For
                End If
            Next
            If jixuchuli > ListView1.Items.Count - 1 Then '判断是否有选中的
                kaishishuliaoru1()
                Dim t As New 提示("请先选择要导入的文件~", "系统提示")
                t.ShowDialog()
                Exit Sub
            End If
            ' DoEvents keeps the progress display live and lets FormClosing set the flag. An early
            ' exit skips re-enabling the controls, since the form is going away.
            For jixuchuli = 0 To Me.ListView1.Items.Count - 1
                Application.DoEvents()
                If ChuangTiYiGuanBi = True Then
                    Exit Sub
                End If

                If ListView1.Items.Item(jixuchuli).Checked = True Then   '选中的则导入
                    '设置状态
                    ListView1.Items.Item(jixuchuli).SubItems.Item(4).Text = "导入中..."
                    MyProgress1.SetLeiXing = 1
                    MyProgress1.SetNeiRong = "文件名:" & ListView1.Items.Item(jixuchuli).SubItems.Item(2).Text
                    MyProgress1.GengXinWeiZhi()
                    MyProgress1.Visible = True
                    ' Only when the load reports True is DataGridView1 read for this file.
                    ' Otherwise the file is marked for manual handling.
                    If myExcel.DaoRuExcel(DataGridView1, CStr(If(ListView1.Items.Item(jixuchuli).Tag, CuiShouDanHaoFilePath & "\" & ListView1.Items.Item(jixuchuli).SubItems.Item(2).Text))) = True Then

                        Application.DoEvents()
                        If ChuangTiYiGuanBi = True Then
                            Exit Sub
                        End If

                        ' Shows the row count of the file just loaded, not a running total.
                        Label4.Text = DataGridView1.RowCount
                        ' The backup copy is made only after the records were written, so files
                        ' that failed are never copied.
                        If DaoRuShuJuLieBiao(jixuchuli) = True Then
                            ListView1.Items.Item(jixuchuli).SubItems.Item(4).Text = "导入成功,单号已生成~"
                            帮用户重命名文件(CStr(If(ListView1.Items.Item(jixuchuli).Tag, CuiShouDanHaoFilePath & "\" & ListView1.Items.Item(jixuchuli).SubItems.Item(2).Text)))
                        Else

                            If ChuangTiYiGuanBi = True Then
                                Exit Sub
                            End If

                            ListView1.Items.Item(jixuchuli).SubItems.Item(4).Text = "未成功导入请手动"
                        End If
                    Else

                        ListView1.Items.Item(jixuchuli).SubItems.Item(4).Text = "未成功导入请手动"
                    End If
                End If

            Next
            MyProgress1.Visible = False
            kaishishuliaoru1()
            Dim t1 As New 提示("导入完成~", "系统提示")
            t1.ShowDialog()
        Else
            Dim t As New 提示("请先选择要导入的文件~", "系统提示")
            t.ShowDialog()
        End If
    End Sub
    ''' <summary>
    ''' The ini keys biaotou1 to biaotou7 are re-read on every call, so header edits take effect
    ''' from the next file. Every index is reset to -1 before matching.
    ''' </summary>
    Private Function DaoRuShuJuLieBiao(ByVal i As Int32) As Boolean
        Dim i1 As Integer
        For i1 = 1 To UBound(NeedShuJuKuBiaoTouList)
            NeedShuJuKuBiaoTouList(i1).LieSuoYin = -1
            NeedShuJuKuBiaoTouList(i1).BiaoTouMingCheng = PeiZhi.GetINI(Application.StartupPath & "\ding\title.ini", "biaotou", "biaotou" & i1, "")
        Next i1

        ' Header text must match the configured name exactly. If two columns share a name, the
        ' later column wins, because each match overwrites the index.
        For t As Integer = 0 To DataGridView1.ColumnCount - 1
            For t2 As Integer = 1 To UBound(NeedShuJuKuBiaoTouList)
                Try '匹配到数组里来了
                    If NeedShuJuKuBiaoTouList(t2).BiaoTouMingCheng = DataGridView1.Columns.Item(t).HeaderText.ToString Then
                        NeedShuJuKuBiaoTouList(t2).LieSuoYin = t
                    End If
                Catch

                End Try
            Next t2
        Next t

        '判断是否有正确的列表
        Dim p As Int64 = 0
        For mm As Integer = 1 To UBound(NeedShuJuKuBiaoTouList)
            If NeedShuJuKuBiaoTouList(mm).LieSuoYin >= 0 Then
                p = p + 1
            End If
        Next
        ' Needs at least half the slots matched (p >= 3.5, so at least 4 of 7) and both slot 4 and
        ' slot 5 matched. For example, slots 3, 4 and 5 alone give p = 3, and the file is
        ' rejected.
        If p >= UBound(NeedShuJuKuBiaoTouList) / 2 And NeedShuJuKuBiaoTouList(4).LieSuoYin <> -1 And NeedShuJuKuBiaoTouList(5).LieSuoYin <> -1 Then
            '开始导入--------------
            Dim FaJianDanMyModel As New FaJianDaiShouZhangDan
            MyProgress1.SetLeiXing = 1
            MyProgress1.SetName = "正在导入中..."
            MyProgress1.GengXinWeiZhi()
            MyProgress1.Visible = True
            Dim zongshu As Int64 = DataGridView1.RowCount
            ' The last pass uses index zongshu, which has no grid row. Every cell read in
            ' DeLingFaJianDan_DaoRu then falls into its Catch, so DanHao becomes "" and the pass
            ' is skipped.
            For hang As Int64 = 0 To zongshu
                Application.DoEvents()
                If ChuangTiYiGuanBi = True Then
                    Return False
                End If
                MyProgress1.SetJinDu(hang, zongshu)

                FaJianDanMyModel = DeLingFaJianDan_DaoRu(CInt(hang))
                MyProgress1.SetNeiRong = "导入中:" & "单号:" & FaJianDanMyModel.DanHao & " 共计:" & hang & "/" & zongshu

                ' Rows without a DanHao create neither a bill nor a collection record.
                If FaJianDanMyModel.DanHao = "" Then
                    Continue For
                ElseIf FaJianDaiShouZhangDanDBO.Isnothing(FaJianDanMyModel.DanHao) = True Then
                    If RadioButton1.Checked = True Then FaJianDaiShouZhangDanDBO.Editonedata(FaJianDanMyModel)
                Else
                    FaJianDaiShouZhangDanDBO.Addonedata(FaJianDanMyModel)
                End If


                ' The collection record is written in both modes. For an existing record, only the
                ' amount is replaced, and the two staff fields are replaced only when the row has
                ' either of them, so blank staff cells do not erase stored ones.
                Dim JieSuanMyModel As New DaiShouDaoFuShouJianJiLu
                If DaiShouDaoFuShouJianJiLuDBO.Isnothing(FaJianDanMyModel.DanHao) = True Then
                    JieSuanMyModel = DaiShouDaoFuShouJianJiLuDBO.GetOneData(FaJianDanMyModel.DanHao)
                    JieSuanMyModel.DanHao = FaJianDanMyModel.DanHao
                    JieSuanMyModel.XiTongDaiShouJinE = FaJianDanMyModel.DaiShouJinE
                    If FaJianDanMyModel.YeWuYuanGongHao <> "" Or FaJianDanMyModel.YeWuYuanXingMing <> "" Then
                        JieSuanMyModel.YeWuYuanGongHao = FaJianDanMyModel.YeWuYuanGongHao
                        JieSuanMyModel.YeWuYuanXingMing = FaJianDanMyModel.YeWuYuanXingMing
                    End If
                    DaiShouDaoFuShouJianJiLuDBO.Editonedata_XITONGDAISHOUJinE(JieSuanMyModel)
                Else
                    ' A new record takes all its fields from the bill row, including the import
                    ' date.
                    JieSuanMyModel.DanHao = FaJianDanMyModel.DanHao
                    JieSuanMyModel.YeWuYuanGongHao = FaJianDanMyModel.YeWuYuanGongHao
                    JieSuanMyModel.YeWuYuanXingMing = FaJianDanMyModel.YeWuYuanXingMing
                    JieSuanMyModel.XiTongDaiShouJinE = FaJianDanMyModel.DaiShouJinE
                    JieSuanMyModel.DaoRuRiQi = FaJianDanMyModel.DaoRuRiQi
                    DaiShouDaoFuShouJianJiLuDBO.Addonedata(JieSuanMyModel)
                End If
            Next
            ' True means the columns were accepted, even if every row was skipped.
            Return True
        Else
            Return False
        End If
    End Function

    '把EXCEL表单行生成发件代收单
    Private Function DeLingFaJianDan_DaoRu(ByVal i As Int32) As FaJianDaiShouZhangDan

        ' Each field is read only when its slot matched a column; fields whose slot is unmatched
        ' keep whatever a new FaJianDaiShouZhangDan holds. When a cell read fails, dates fall back
        ' to today as "yyyy-MM-dd", the amount to 0 and the texts to "".
        Dim MyModel As New FaJianDaiShouZhangDan

        ' DaoRuRiQi is always today, whatever the file contains.
        MyModel.DaoRuRiQi = Format(Now, "yyyy-MM-dd")

        If NeedShuJuKuBiaoTouList(1).LieSuoYin <> -1 Then
            Try
                MyModel.ZhangDanShengChengRiQi = DataGridView1.Rows(i).Cells(NeedShuJuKuBiaoTouList(1).LieSuoYin).Value
            Catch ex As Exception
                MyModel.ZhangDanShengChengRiQi = Format(Now, "yyyy-MM-dd")
            End Try
        End If
        If NeedShuJuKuBiaoTouList(2).LieSuoYin <> -1 Then
            Try
                MyModel.QianShouSaoMiaoRiQi = DataGridView1.Rows(i).Cells(NeedShuJuKuBiaoTouList(2).LieSuoYin).Value
            Catch ex As Exception
                MyModel.QianShouSaoMiaoRiQi = Format(Now, "yyyy-MM-dd")
            End Try
        End If
        If NeedShuJuKuBiaoTouList(3).LieSuoYin <> -1 Then
            Try
                MyModel.DanHao = DataGridView1.Rows(i).Cells(NeedShuJuKuBiaoTouList(3).LieSuoYin).Value
            Catch ex As Exception
                MyModel.DanHao = ""
            End Try
        End If
        If NeedShuJuKuBiaoTouList(4).LieSuoYin <> -1 Then
            Try
                ' Val reads only the leading number: "12.5" gives 12.5, and "1,200" gives 1.
                MyModel.DaiShouJinE = Val(DataGridView1.Rows(i).Cells(NeedShuJuKuBiaoTouList(4).LieSuoYin).Value)
            Catch ex As Exception
                MyModel.DaiShouJinE = 0
            End Try
        End If
        If NeedShuJuKuBiaoTouList(5).LieSuoYin <> -1 Then
            Try
                MyModel.KeHuDaiMa = DataGridView1.Rows(i).Cells(NeedShuJuKuBiaoTouList(5).LieSuoYin).Value
            Catch ex As Exception
                MyModel.KeHuDaiMa = ""
            End Try
        End If
        If NeedShuJuKuBiaoTouList(6).LieSuoYin <> -1 Then
            Try
                MyModel.YeWuYuanGongHao = DataGridView1.Rows(i).Cells(NeedShuJuKuBiaoTouList(6).LieSuoYin).Value
            Catch ex As Exception
                MyModel.YeWuYuanGongHao = ""
            End Try
        End If
        If NeedShuJuKuBiaoTouList(7).LieSuoYin <> -1 Then
            Try
                MyModel.YeWuYuanXingMing = DataGridView1.Rows(i).Cells(NeedShuJuKuBiaoTouList(7).LieSuoYin).Value
            Catch ex As Exception
                MyModel.YeWuYuanXingMing = ""
            End Try
        End If
        Return MyModel
    End Function


    ''' <summary>
    ''' Copies the imported file into StartupPath\ding\运单备份\year\month and leaves the original in
    ''' place. The name joins the prefix, the year, the month and the day with no padding, then "."
    ''' and houzhui.
    ''' </summary>
    Private Sub 帮用户重命名文件(ByVal yuanwenjian As String)


        Dim ChuLiKeHu As String = Application.StartupPath & "\ding\运单备份"
        Dim kaipiaoren As String = "发件代收账单"
        Dim houzhui As String


        ' GetExtension keeps its leading dot, so the first candidate ends in "..xls" and the
        ' numbered ones end in ".1.xls", ".2.xls" and so on.
        houzhui = Path.GetExtension(yuanwenjian)
        Dim i As Int64 = 1
        Dim mubiaowenjian As String = ""

        Dim year As String = Now.Year.ToString
        Dim monty As String = Now.Month.ToString

        Dim day As String = Now.Day.ToString

        ' OpreationFile treats an empty file as absent, so a zero-length file already at the
        ' candidate name is overwritten rather than numbered past.
        If (OpreationFile(ChuLiKeHu & "\" & year & "\" & monty & "\" & kaipiaoren & year & monty & day & "." & houzhui)) = True Then

            ' Raises the number until a free name is found. For example, if ".1" and ".2" are
            ' taken, the copy gets ".3".
            While True
                If (OpreationFile(ChuLiKeHu & "\" & year & "\" & monty & "\" & kaipiaoren & year & monty & day & "." & i & houzhui)) = True Then
                    i = i + 1
                Else
                    mubiaowenjian = (ChuLiKeHu & "\" & year & "\" & monty & "\" & kaipiaoren & year & monty & day & "." & i & houzhui)
                    Exit While
                End If
            End While
        Else
            mubiaowenjian = (ChuLiKeHu & "\" & year & "\" & monty & "\" & kaipiaoren & year & monty & day & "." & houzhui)
        End If
        ' The copy's result is ignored, and the import status stays the same either way.
        CopyFile(yuanwenjian, mubiaowenjian)

    End Sub

    '复制文件
    Private Function CopyFile(ByVal SourcePath As String, ByVal DestPath As String) As Boolean
        '判断文件是否存在

        If OpreationFile(SourcePath) = False Then
            ' A missing or zero-length source is not copied.
            Return False
        Else
            '判断目录是否存在
            CreatePath(DestPath)
            ' Creates any missing folders before copying. Overwrite is on, so an existing target
            ' is replaced.
            Try
                File.Copy(SourcePath, DestPath, True)
                Return True
            Catch ex As Exception
                Return False
            End Try
        End If
    End Function
    '检测文件是否存在
    Private Function OpreationFile(ByVal Path As String) As Boolean '检查文件是否存在

        ' True only for a file that exists and has more than zero bytes. Only ApplicationException
        ' is caught, so other exceptions reach the caller.
        Try
            If File.Exists(Path) Then
                Dim fileInfoVar As New FileInfo(Path)
                If fileInfoVar.Length <= 0 Then
                    OpreationFile = False
                Else
                    OpreationFile = True
                End If
                fileInfoVar = Nothing
            Else
                OpreationFile = False
            End If
        Catch ex As ApplicationException
            OpreationFile = False
        End Try

        GC.Collect()
    End Function

    '根据路径创建所有文件夹
    Private Sub CreatePath(ByVal destFile As String)
        ' Builds each path prefix except the last part, which is the file name, and creates the
        ' missing ones. For "C:\a\b\f.xls", that is "C:\", then "C:\a\", then "C:\a\b\". Only
        ' backslash separators are split.
        If Not File.Exists(destFile) Then
            Dim dirs() As String = destFile.Split("\"c)
            Dim dir As String = String.Empty
            Dim intI As Integer
            For intI = 0 To dirs.Length - 2
                dir += dirs(intI).Trim + "\"
                If Not Directory.Exists(dir) Then
                    Directory.CreateDirectory(dir)
                End If
            Next
        End If
    End Sub
#End Region


End Class
