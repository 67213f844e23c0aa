''' <summary>
''' Windows form that lists bill spreadsheets and imports the checked ones row by row into three
''' record stores. Files enter the list from a folder, an open-file dialog or a drop, and every
''' listed name is resolved against the single folder held in LuJing. The import button loads each
''' checked file into DataGridView1 through myExcel. DaoRuShuJu then maps the grid headers to the
''' configured names in LieDuiYingBiao and writes every row that HuoQuHangShuJu builds, and
''' shanchumoban copies each successful file into a dated backup tree. Long loops call
''' Application.DoEvents and check YaoQiuGuanBi, which FormClosing sets, so closing the form stops
''' the import.
''' </summary>
Public Class 派件到付账单导入
    ''' <summary>
    ''' Folder that listed file names are joined to, both for sizing and for importing; each way of
    ''' filling the list overwrites it. Files dropped several at a time keep their own full path in
    ''' Tag instead.
    ''' </summary>
    Dim LuJing As String
    ''' <summary>
    ''' Header map for indexes 1 to 6 (index 0 is never used): 1 ZhangDanShengChengRiQi, 2
    ''' QianShouSaoMiaoRiQi, 3 DanHao, 4 DaoFuJinE, 5 YeWuYuanGongHao, 6 YeWuYuanXingMing. Each
    ''' entry holds the configured header text in LieMing and the matched grid column in LieHao, or
    ''' -1 when no column matched.
    ''' </summary>
    Private LieDuiYingBiao(6) As LieDuiYing
    Private Structure LieDuiYing 'Excel列号与列名
        Dim LieHao As Integer
        Dim LieMing As String
    End Structure
    ''' <summary>
    ''' Set once the form starts closing; the import loops check it after each DoEvents and return,
    ''' because DoEvents can let the close run while those loops are still on the stack.
    ''' </summary>
    Private YaoQiuGuanBi As Boolean = False

    Private Sub 派件到付账单导入_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Raised first so that any import loop still running returns at its next check.
        YaoQiuGuanBi = True

        Form1.mymdi_paijiancaozuo.paijiandaofu_mdi = False

        ' Mirrors the AddHandler calls in Load, so the global event source stops calling back into
        ' this closed instance.
        RemoveHandler ShiJianBianHua.ChangesInLanguageed, AddressOf GlobalEventChanges_ChangesInLanguageed
        RemoveHandler ShiJianBianHua.ChangesInSkined, AddressOf GlobalEventChanges_ChangesInSkined

    End Sub

    Private Sub 派件到付账单导入_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Each handler is attached and then applied once, so the form starts in the current
        ' language and skin and follows later changes until FormClosing detaches it.
        AddHandler ShiJianBianHua.ChangesInLanguageed, AddressOf GlobalEventChanges_ChangesInLanguageed
        Changelanguage()

        AddHandler ShiJianBianHua.ChangesInSkined, AddressOf GlobalEventChanges_ChangesInSkined
        Changeskin()
    End Sub

    Private Sub GlobalEventChanges_ChangesInLanguageed(ByVal languageID As Integer)
        Changelanguage()
    End Sub

    Private Sub Changelanguage()

        '语言
    End Sub
    Private Sub Changeskin()

    End Sub

    Private Sub GlobalEventChanges_ChangesInSkined(ByVal skinName As String)
        Changeskin()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim arrayfilename As New List(Of String)
        Dim allfilename As New List(Of String)
        Dim filehao As Long = 0


        ' Cancelling the dialog leaves the list and LuJing as they were.
        If FolderBrowserDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then

            ListView1.Items.Clear()
            Me.LuJing = FolderBrowserDialog1.SelectedPath
            Form1.ToolStripStatusLabel1.Text = "当前打开路径：" & LuJing

            ' Only the top level of the folder is read; subfolders are not scanned.
            arrayfilename.AddRange(System.IO.Directory.GetFiles(LuJing))


            Dim mingcheng As String = ""
            If arrayfilename.Count > 0 Then
                mingcheng = System.IO.Path.GetFileName(arrayfilename(0))
            End If
            For I = 0 To arrayfilename.Count - 1
                ' Keeps .xls and .xlsx names and drops names starting with ~$, which Excel uses
                ' for its lock files; entries added here start unchecked.
                If (Strings.Right(System.IO.Path.GetFileName(arrayfilename(I)), 4) = ".xls" Or Strings.Right(System.IO.Path.GetFileName(arrayfilename(I)), 5) = ".xlsx") And Not Strings.Left(System.IO.Path.GetFileName(arrayfilename(I)), 2) = "~$" Then
                    filehao += 1
                    ' SubItems(0) is the item's own empty text under the checkbox column, so the
                    ' adds below fill 1 serial number, 2 file name, 3 size and 4 status; the
                    ' import and renumbering code rely on these indexes.
                    Dim lvi = New ListViewItem
                    lvi.SubItems.Add(filehao)
                    lvi.SubItems.Add(System.IO.Path.GetFileName(arrayfilename(I)))
                    ' Size in kilobytes rounded by CLng, which rounds halves to even: 1536 bytes
                    ' gives 1.5 and shows 2kb, and 2560 bytes gives 2.5 and also shows 2kb.
                    lvi.SubItems.Add(CLng(FileLen(LuJing & "/" & System.IO.Path.GetFileName(arrayfilename(I))) / 1024) & "kb")
                    lvi.SubItems.Add("待处理")
                    ListView1.Items.Add(lvi)
                End If
            Next
        End If

    End Sub
    Private Sub ListView1_ColumnWidthChanging(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnWidthChangingEventArgs) Handles ListView1.ColumnWidthChanging
        Dim columnHeader As ColumnHeader = ListView1.Columns(e.ColumnIndex)
        ' Restoring the old width and cancelling keeps every column at its designed width.
        e.NewWidth = ListView1.Columns(e.ColumnIndex).Width
        e.Cancel = True
    End Sub

    ''' <summary>
    ''' Check all, uncheck all and invert here mirror the three context-menu items below.
    ''' </summary>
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

    Private Sub LinkLabel3_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        For i = 0 To ListView1.Items.Count - 1

            ListView1.Items(i).Checked = Not ListView1.Items(i).Checked
        Next
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Try
            Dim ofd As OpenFileDialog = New OpenFileDialog()
            ofd.Filter = "Excel文件(*.xls或者.xlsx的文件)|*.xls;*.xlsx|所包含的文件(*.*)|*.*"
            '默认为第二个，即ofd.Filter的第二部分
            ofd.FilterIndex = 2
            '恢复ofd.InitialDirectory目录
            ofd.RestoreDirectory = True

            If ofd.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' Replaces the whole list with the one chosen file and checks it, so it is ready
                ' for import.
                ListView1.Items.Clear()
                Dim lvi = New ListViewItem
                lvi.SubItems.Add(1)
                lvi.SubItems.Add(System.IO.Path.GetFileName(ofd.FileName))
                lvi.SubItems.Add(CLng(FileLen(ofd.FileName) / 1024) & "kb")
                lvi.SubItems.Add("待处理")
                ListView1.Items.Add(lvi)

                ' Cuts the file name and its separator off the full path: D:\bills\a.xls has 14
                ' characters and a 5-character name, so the first 14-5-1 = 8 characters, D:\bills,
                ' are kept.
                LuJing = Mid(ofd.FileName, 1, Len(ofd.FileName) - Len(System.IO.Path.GetFileName(ofd.FileName)) - 1)

                For i = 0 To ListView1.Items.Count - 1
                    ListView1.Items(i).Checked = True
                Next

            End If

        Catch ex As Exception
            Dim xtsx As New 提示("源代码已被删除。", "提示：")
            xtsx.ShowDialog()
        End Try

    End Sub

    Private Sub 删除单项ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 删除单项ToolStripMenuItem.Click

        ' With no selection there is nothing to remove; MultiSelect is off, so at most one item is
        ' selected.
        If ListView1.SelectedItems.Count = 0 Then
            Exit Sub
        End If

        ListView1.SelectedItems(0).Remove()

        ' Renumbers the serial column 1..n after the removal so the numbers stay contiguous; the
        ' empty Catch skips any row that lacks that sub-item.
        For I = ListView1.Items.Count - 1 To 0 Step -1
            Try
                ListView1.Items(I).SubItems(1).Text = I + 1
            Catch ex As Exception

            End Try

        Next

    End Sub

    Private Sub 删除选中项ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 删除选中项ToolStripMenuItem.Click

        ' Walks backwards so that removing an item does not shift the indexes still to be visited.
        For I = ListView1.Items.Count - 1 To 0 Step -1
            If (ListView1.Items(I).Checked = True) Then
                ListView1.Items(I).Remove()
            End If
        Next

        For I = ListView1.Items.Count - 1 To 0 Step -1
            Try
                ListView1.Items(I).SubItems(1).Text = I + 1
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

            ListView1.Items(i).Checked = Not ListView1.Items(i).Checked
        Next
    End Sub

    ''' <summary>
    ''' Shared by the list, the grid and the link panel, so a drop on any of them replaces the list.
    ''' </summary>
    Private Sub ListView1_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ListView1.DragDrop, DataGridView1.DragDrop, Panel5.DragDrop

        Dim s As String()
        ' DragEnter only allows drops that carry FileDrop data, so s holds the dropped paths.
        s = e.Data.GetData(DataFormats.FileDrop, False)

        Dim shuliang As Long = 0
        ' Several paths are filtered by extension and left unchecked; a single path is taken as
        ' is, with no extension check, and is checked at once.
        If s.Length > 1 Then

            ListView1.Items.Clear()

            ' LuJing comes from the first path; each item keeps its own full path in Tag, for its
            ' size and import.
            LuJing = Mid(s(0), 1, Len(s(0)) - Len(System.IO.Path.GetFileName(s(0))) - 1)

            For I = 0 To s.Length - 1
                If (Strings.Right(System.IO.Path.GetFileName(s(I)), 4) = ".xls" Or Strings.Right(System.IO.Path.GetFileName(s(I)), 5) = ".xlsx") And Not Strings.Left(System.IO.Path.GetFileName(s(I)), 2) = "~$" Then
                    shuliang += 1
                    Dim lvi = New ListViewItem
                    lvi.SubItems.Add(shuliang)
                    lvi.SubItems.Add(System.IO.Path.GetFileName(s(I)))
                    lvi.Tag = s(I)
                    lvi.SubItems.Add(CLng(FileLen(s(I)) / 1024) & "kb")
                    lvi.SubItems.Add("待处理")
                    ListView1.Items.Add(lvi)

                End If
            Next
        Else
            If Not IO.File.Exists(s(0)) Then Exit Sub
            ListView1.Items.Clear()
            Dim lvi = New ListViewItem
            lvi.SubItems.Add(1)
            lvi.SubItems.Add(System.IO.Path.GetFileName(s(0)))
            lvi.SubItems.Add(CLng(FileLen(s(0)) / 1024) & "kb")
            lvi.SubItems.Add("待处理")
            ListView1.Items.Add(lvi)

            LuJing = Mid(s(0), 1, Len(s(0)) - Len(System.IO.Path.GetFileName(s(0))) - 1)

            For i = 0 To ListView1.Items.Count - 1
                ListView1.Items(i).Checked = True
            Next
        End If

    End Sub

    Private Sub ListView1_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ListView1.DragEnter, DataGridView1.DragEnter, Panel5.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            ' Move only sets the cursor feedback; the drop handler just reads the paths and never
            ' moves the files.
            e.Effect = DragDropEffects.Move
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub
    ''' <summary>
    ''' Locks every input while an import runs so the list, LuJing and the radio choice cannot
    ''' change under it; Jiesuojiemian_jiesuo below is its inverse and must list the same controls.
    ''' </summary>
    Private Sub Jiesuojiemian()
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

    Private Sub Jiesuojiemian_jiesuo()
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
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If ListView1.Items.Count > 0 Then

            Call Jiesuojiemian()

            Dim flag As Integer

            ' If no item is checked the loop runs to the end and leaves flag equal to Count: with
            ' 3 unchecked items flag becomes 3, which is past the last index 2.
            For flag = 0 To ListView1.Items.Count - 1
                If ListView1.Items(flag).Checked = True Then
                    Exit For
                End If
            Next

            If flag > ListView1.Items.Count - 1 Then
                ' Unlocks before the message, since the return below skips the unlock at the end.
                Call Jiesuojiemian_jiesuo()
                Dim xtsx As New 提示("Listview1没有选择任何一项。", "提示：")
                xtsx.ShowDialog()
                Exit Sub
            End If


            ' Unchecked items are skipped and keep their status text.
            For I = 0 To ListView1.Items.Count - 1
                ' 检查是否要求关闭窗体。

                Application.DoEvents()

                ' Returning here leaves the controls locked; the form is closing at this point.
                If YaoQiuGuanBi Then
                    Exit Sub
                End If


                If ListView1.Items(I).Checked = True Then

                    ' Status goes in sub-item 4, while SubItems(2) holds the file name that is
                    ' joined to LuJing below.
                    ListView1.Items.Item(I).SubItems(4).Text = "正在处理"

                    Me.MyProgress1.SetLeiXing = 1
                    Me.MyProgress1.SetNeiRong = "正在处理：" & ListView1.Items(I).SubItems(2).Text
                    Me.MyProgress1.GengXinWeiZhi()
                    Me.MyProgress1.Visible = True

                    ' A False result marks the file as failed without calling DaoRuShuJu.
                    If (myExcel.DaoRuExcel(DataGridView1, CStr(If(ListView1.Items(I).Tag, LuJing & "\" & ListView1.Items(I).SubItems(2).Text)))) Then

                        ' 检查是否要求关闭窗体。

                        Application.DoEvents()

                        If YaoQiuGuanBi Then
                            Exit Sub
                        End If

                        ' Shows the row count of the file just loaded; it is replaced for each
                        ' file.
                        Label4.Text = DataGridView1.RowCount

                        ' Only a file whose rows were written is copied to the backup tree.
                        ' DaoRuShuJu also returns False on a close request, which is checked next
                        ' so the status of a closing form is left alone.
                        If Me.DaoRuShuJu(I) Then

                            ListView1.Items.Item(I).SubItems(4).Text = "处理成功"
                            Call Me.shanchumoban(CStr(If(ListView1.Items(I).Tag, LuJing & "\" & ListView1.Items(I).SubItems(2).Text)))

                        Else
                            If YaoQiuGuanBi Then
                                Exit Sub
                            End If
                            ListView1.Items(I).SubItems(4).Text = "处理失败1"

                        End If
                    Else
                        ListView1.Items(I).SubItems(4).Text = "处理失败1"
                    End If

                End If

            Next
            Me.MyProgress1.Visible = False
            Call Jiesuojiemian_jiesuo()
            Dim xtsn As New 提示("Sheet1处理完毕。", "提示：")
            xtsn.ShowDialog()
        Else
            Dim xtsn As New 提示("Listview1没有选择任何一项。", "提示：")
            xtsn.ShowDialog()

        End If
    End Sub

    ''' <summary>
    ''' Maps the headers and writes every grid row to the three stores; returns False without
    ''' writing when too few headers match, or when closing interrupts it.
    ''' </summary>
    Private Function DaoRuShuJu(ByVal data As Integer) As Boolean
        Dim ms As Integer
        ' The mapping is rebuilt for each file: every LieHao is reset to -1, and the header names
        ' are read again from keys d1 to d6 of the INI file under the startup path.
        For I = 1 To UBound(LieDuiYingBiao)
            LieDuiYingBiao(I).LieHao = -1
            LieDuiYingBiao(I).LieMing = PeiZhi.GetINI(Application.StartupPath & "\load.YUqEkUGAln", "Datagdafvsd", "d" & I, "")
        Next
        For ms = 0 To DataGridView1.ColumnCount - 1

            ' Needs an exact text match between the configured name and the header; if two grid
            ' columns share a header, the later column wins.
            For I = 1 To UBound(LieDuiYingBiao)
                Try
                    If LieDuiYingBiao(I).LieMing = DataGridView1.Columns(ms).HeaderText.ToString Then
                        LieDuiYingBiao(I).LieHao = ms
                    End If

                Catch ex As Exception

                End Try
            Next

        Next

        Dim cd_ms_shuliang As Long = 0

        For I = 1 To UBound(LieDuiYingBiao)
            If LieDuiYingBiao(I).LieHao >= 0 Then
                cd_ms_shuliang = cd_ms_shuliang + 1
            End If
        Next

        ' Needs at least half of the six names matched, plus columns 4 and 6. With d1, d3, d4 and
        ' d6 matched, the count 4 meets 6/2 = 3 and the import runs; with only d4 and d6 the count
        ' is 2 and the file fails.
        If cd_ms_shuliang >= (UBound(LieDuiYingBiao)) / 2 And
            (Not LieDuiYingBiao(4).LieHao = -1) And (Not LieDuiYingBiao(6).LieHao = -1) Then

            Dim tm As New PaiJianDaoFuZhangDan
            Me.MyProgress1.SetLeiXing = 1
            Me.MyProgress1.SetName = "正在录入数据"
            Me.MyProgress1.GengXinWeiZhi()
            Me.MyProgress1.Visible = True

            Dim hangshu As Long = DataGridView1.RowCount

            For i As Long = 0 To hangshu

                ' 检查是否要求关闭窗体。

                Application.DoEvents()

                If YaoQiuGuanBi Then
                    Return False
                End If

                ' Moves the progress display to row i of hangshu.
                Me.MyProgress1.SetJinDu(i, hangshu)

                tm = Me.HuoQuHangShuJu(CInt(i))

                Me.MyProgress1.SetNeiRong = "正在处理表格：" & tm.DanHao & "，行号：" & i & "/" & hangshu

                ' Rows without a DanHao are skipped entirely and touch none of the stores.
                If tm.DanHao = "" Then
                    Continue For
                Else
                    ' A True result from Isnothing leads to an update and False to an insert. An
                    ' existing bill is overwritten only when RadioButton1 is checked; otherwise it
                    ' stays as it was.
                    If PaiJianDaoFuZhangDanDBO.Isnothing(tm.DanHao) Then
                        If Me.RadioButton1.Checked Then
                            Call PaiJianDaoFuZhangDanDBO.Editonedata(tm)
                        End If
                    Else
                        Call PaiJianDaoFuZhangDanDBO.Addonedata(tm)
                    End If

                    Dim jilu As New DaiShouDaoFuDaoJianJiLu

                    ' For an existing record only the amount is always updated. The staff fields
                    ' are replaced only when at least one of them is non-empty, so a sheet without
                    ' staff columns does not blank them.
                    If DaiShouDaoFuDaoJianJiLuDBO.Isnothing(tm.DanHao) Then

                        jilu = DaiShouDaoFuDaoJianJiLuDBO.GetOneData(tm.DanHao)
                        jilu.DanHao = tm.DanHao
                        jilu.XiTongDaoFuJinE = tm.DaoFuJinE

                        If Not tm.YeWuYuanGongHao = "" Or Not tm.YeWuYuanXingMing = "" Then
                            jilu.YeWuYuanGongHao = tm.YeWuYuanGongHao
                            jilu.YeWuYuanXingMing = tm.YeWuYuanXingMing
                        End If

                        Call DaiShouDaoFuDaoJianJiLuDBO.Editonedata_XITONGDAOFUJinE(jilu)
                    Else
                        jilu.DanHao = tm.DanHao
                        jilu.YeWuYuanGongHao = tm.YeWuYuanGongHao
                        jilu.YeWuYuanXingMing = tm.YeWuYuanXingMing
                        jilu.XiTongDaoFuJinE = tm.DaoFuJinE
                        ' A new record carries the import date that HuoQuHangShuJu stamped on the
                        ' row.
                        jilu.DaoRuRiQi = tm.DaoRuRiQi
                        Call DaiShouDaoFuDaoJianJiLuDBO.Addonedata(jilu)
                    End If

                    Dim zhangdan As New PaiJianDaiShouDaoFuZhangDan
                    ' An existing entry here gets only its DaoFuJinE refreshed; the staff fields
                    ' and import date come from the row only when the entry is created.
                    If PaiJianDaiShouDaoFuZhangDanDBO.Isnothing(tm.DanHao) Then
                        zhangdan = PaiJianDaiShouDaoFuZhangDanDBO.GetOneData(tm.DanHao)
                        zhangdan.DaoFuJinE = tm.DaoFuJinE
                        Call PaiJianDaiShouDaoFuZhangDanDBO.Editonedata(zhangdan)
                    Else
                        zhangdan.DanHao = tm.DanHao
                        zhangdan.YeWuYuanGongHao = tm.YeWuYuanGongHao
                        zhangdan.YeWuYuanXingMing = tm.YeWuYuanXingMing
                        zhangdan.DaoFuJinE = tm.DaoFuJinE
                        zhangdan.DaoRuRiQi = tm.DaoRuRiQi
                        Call PaiJianDaiShouDaoFuZhangDanDBO.Addonedata(zhangdan)
                    End If
                End If
            Next
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Builds one bill from grid row data, reading only mapped columns; an unmapped field keeps the
    ''' value that a new PaiJianDaoFuZhangDan starts with.
    ''' </summary>
    Private Function HuoQuHangShuJu(ByVal data As Integer) As PaiJianDaoFuZhangDan
        Dim tm As New PaiJianDaoFuZhangDan
        ' Every row is stamped with today's date as yyyy-MM-dd text.
        tm.DaoRuRiQi = Format(Now(), "yyyy-MM-dd")
        If Not LieDuiYingBiao(1).LieHao = -1 Then
            Try
                ' An empty or unparsable date cell falls back to today's date.
                tm.ZhangDanShengChengRiQi = CDate((DataGridView1.Rows(data).Cells(LieDuiYingBiao(1).LieHao).Value))
            Catch ex As Exception
                tm.ZhangDanShengChengRiQi = Format(Now(), "yyyy-MM-dd")
            End Try

        End If
        If Not LieDuiYingBiao(2).LieHao = -1 Then
            Try
                tm.QianShouSaoMiaoRiQi = CDate(DataGridView1.Rows(data).Cells(LieDuiYingBiao(2).LieHao).Value)
            Catch ex As Exception
                tm.QianShouSaoMiaoRiQi = Format(Now(), "yyyy-MM-dd")
            End Try

        End If
        If Not LieDuiYingBiao(3).LieHao = -1 Then
            Try
                ' A DBNull or unconvertible cell throws on the string assignment and falls back to
                ' an empty DanHao, which makes DaoRuShuJu skip the row.
                tm.DanHao = DataGridView1.Rows(data).Cells(LieDuiYingBiao(3).LieHao).Value
            Catch ex As Exception
                tm.DanHao = ""
            End Try
        End If
        If Not LieDuiYingBiao(4).LieHao = -1 Then
            Try
                ' Val reads the leading number and ignores the rest: 12.5元 gives 12.5, 1,200 gives
                ' 1 because Val stops at the comma, and text with no leading digits gives 0.
                tm.DaoFuJinE = Val(DataGridView1.Rows(data).Cells(LieDuiYingBiao(4).LieHao).Value)
            Catch ex As Exception
                tm.DaoFuJinE = 0.0
            End Try

        End If

        If Not LieDuiYingBiao(5).LieHao = -1 Then
            Try
                tm.YeWuYuanGongHao = DataGridView1.Rows(data).Cells(LieDuiYingBiao(5).LieHao).Value
            Catch ex As Exception
                tm.YeWuYuanGongHao = ""
            End Try

        End If
        If Not LieDuiYingBiao(6).LieHao = -1 Then
            Try
                tm.YeWuYuanXingMing = DataGridView1.Rows(data).Cells(LieDuiYingBiao(6).LieHao).Value
            Catch ex As Exception
                tm.YeWuYuanXingMing = ""
            End Try
        End If

        Return tm

    End Function

    ''' <summary>
    ''' Copies an imported file into MyMoban\year\month under the startup path, named 派件到付账单模版_
    ''' followed by the year, month and day and the source extension.
    ''' </summary>
    Private Sub shanchumoban(ByVal aa As String)

        Dim MyMoBan As String = System.Windows.Forms.Application.StartupPath & "\MyMoban"

        Dim newname As String = "派件到付账单模版"
        Dim HouZhuiming As String = System.IO.Path.GetExtension(aa)
        Dim FileBAKHaoMa As Long = 1
        Dim Beifenwenjianming As String = ""
        Dim _year As String
        Dim _month As String
        Dim _day As String

        ' Month and day are not zero-padded, so the third month goes in folder 3 rather than 03.
        _year = Now.Year.ToString
        _month = Now.Month.ToString
        _day = Now.Day.ToString

        ' If the base name is taken, the numbers 1, 2, ... are tried before the extension and the
        ' first free one is used: with the base and suffix 1 present, suffix 2 is chosen.
        ' CheckFileExists treats empty files as absent, so a zero-length backup can be
        ' overwritten.
        If Me.CheckFileExists(MyMoBan & "\" & _year & "\" & _month & "\" & newname & "_" & _year & "年" & _month & "月" & _day & "日" & HouZhuiming) Then
            While Me.CheckFileExists(MyMoBan & "\" & _year & "\" & _month & "\" & newname & "_" & _year & "年" & _month & "月" & _day & "日" & FileBAKHaoMa & HouZhuiming)
                FileBAKHaoMa = FileBAKHaoMa + 1
            End While

            Beifenwenjianming = MyMoBan & "\" & _year & "\" & _month & "\" & newname & "_" & _year & "年" & _month & "月" & _day & "日" & FileBAKHaoMa & HouZhuiming
        Else
            Beifenwenjianming = MyMoBan & "\" & _year & "\" & _month & "\" & newname & "_" & _year & "年" & _month & "月" & _day & "日" & HouZhuiming
        End If

        Call Copybaklogfile(aa, Beifenwenjianming)

    End Sub

    ''' <summary>
    ''' Returns False when the source is absent or empty, or when the copy throws; missing folders
    ''' are created first, and an existing target is overwritten.
    ''' </summary>
    Private Function Copybaklogfile(ByVal sourcefilepath As String, ByVal copypath As String) As Boolean

        If Not CheckFileExists(sourcefilepath) Then
            Return False
        End If

        CreateFilepath(copypath)

        Try
            System.IO.File.Copy(sourcefilepath, copypath, True)

            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Returns True only for an existing file longer than zero bytes.
    ''' </summary>
    Private Function CheckFileExists(ByVal path As String) As Boolean
        Dim jieguo As Boolean

        Try

            If (System.IO.File.Exists(path)) Then

                Dim fi As New System.IO.FileInfo(path)

                If fi.Length <= 0 Then
                    jieguo = False
                Else
                    jieguo = True
                End If

                fi = Nothing
            Else
                jieguo = False
            End If

        Catch ex As ApplicationException

            jieguo = False
        End Try

        System.GC.Collect()
        Return jieguo
    End Function

    ''' <summary>
    ''' Creates each missing folder on the path and skips the last segment as the file name: for
    ''' C:\a\b\x.xls it ensures C:\, C:\a\ and C:\a\b\. Segments are trimmed, and nothing is done
    ''' when the file itself already exists.
    ''' </summary>
    Private Sub CreateFilepath(ByVal path As String)
        If Not System.IO.File.Exists(path) Then
            Dim pathArr() As String = path.Split("\")
            Dim pathstr As String = String.Empty
            For i As Integer = 0 To pathArr.Length - 2
                pathstr += pathArr(i).Trim + "\"
                If Not System.IO.Directory.Exists(pathstr) Then
                    System.IO.Directory.CreateDirectory(pathstr)
                End If
            Next
        End If
    End Sub

End Class
