''' <summary>
''' Lists Excel handling-fee bills chosen by folder, file dialog or drag and drop in ListView1, then
''' imports each checked file in turn. myExcel.DaoRuExcel loads a file into DataGridView1,
''' panduanshujuzhunque matches the grid headers to eight column names from config\操作费.ini and
''' writes each row through CaoZuoFeiZhangDanDBO, and yidongwenjian copies the imported file into a
''' dated archive folder. pathesname holds the folder of the listed files and is set by every action
''' that fills the list, because Button3_Click joins it with each item's file name. fhzhi is set on
''' closing and is polled after every Application.DoEvents, so a running import stops while the form
''' goes away.
''' </summary>
Public Class 操作费账单导入
    ''' <summary>
    ''' Folder of the files currently listed, without a trailing backslash; combined with the file
    ''' name in SubItems(2) to rebuild each full path.
    ''' </summary>
    Private pathesname As String
    ''' <summary>
    ''' Slots 1 to 8 pair a configured column name (LieMing) with the grid column index it was found
    ''' at (LieHao, -1 when absent); slot 0 is never used.
    ''' </summary>
    Private dgv1jihesnl(8) As daoQ24.jihesnl
    ''' <summary>
    ''' Becomes True once the form starts closing; every long loop checks it after DoEvents and
    ''' leaves at once.
    ''' </summary>
    Private fhzhi As Boolean = False

    Private Sub 操作费账单导入_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        fhzhi = True

        ' Clears a flag held by Form1's mymdi_paijiancaozuo, and the handlers added in Load are
        ' removed so the shared 皮肤语言 events no longer reach this closed form.
        Form1.mymdi_paijiancaozuo.caozuofei_mdi = False
        RemoveHandler ShiJianBianHua.ChangesInLanguageed, AddressOf 更新语言
        RemoveHandler ShiJianBianHua.ChangesInSkined, AddressOf 更新皮肤
    End Sub
    Private Sub 操作费账单导入_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        AddHandler ShiJianBianHua.ChangesInLanguageed, AddressOf 更新语言

        更新语言()

        AddHandler ShiJianBianHua.ChangesInSkined, AddressOf 更新皮肤

        更新皮肤()
    End Sub

    ''' <summary>
    ''' The parameter only fits the event's signature and is ignored; both this overload and
    ''' 更新皮肤(String) forward to the parameterless versions, whose bodies are empty.
    ''' </summary>
    Private Sub 更新语言(ByVal a As Integer)
        更新语言()
    End Sub
    Private Sub 更新语言()
    End Sub

    Private Sub 更新皮肤()
    End Sub
    Private Sub 更新皮肤(ByVal a As String)
        更新皮肤()
    End Sub

#Region "导入文件夹"
    ''' <summary>
    ''' Refills the list from the chosen folder's top-level files, keeping only names ending in .xls
    ''' or .xlsx and skipping Office lock files that start with ~$; items are left unchecked.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim files As New List(Of String)
        Dim listfname As New List(Of String)
        Dim xh As Long = 0
        If FolderBrowserDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ListView1.Items.Clear()

            pathesname = FolderBrowserDialog1.SelectedPath
            Form1.ToolStripStatusLabel1.Text = "选择路径：" & pathesname
            files.AddRange(IO.Directory.GetFiles(pathesname))
            Dim i As Integer
            For i = 0 To files.Count - 1
                ' The extension test is case-sensitive, so a file ending in .XLS is not listed.
                If (Microsoft.VisualBasic.Right(IO.Path.GetFileName(files.Item(i)), 4) = ".xls" Or Microsoft.VisualBasic.Right(IO.Path.GetFileName(files.Item(i)), 5) = ".xlsx") And Microsoft.VisualBasic.Left(IO.Path.GetFileName(files.Item(i)), 2) <> "~$" Then
                    xh += 1
                    ' The item's own text stays empty for the checkbox column, so SubItems(1) is
                    ' the number, (2) the file name, (3) the size and (4) the status that
                    ' Button3_Click updates.
                    Dim itemx As New ListViewItem
                    itemx.SubItems.Add(xh)
                    itemx.SubItems.Add(IO.Path.GetFileName(files.Item(i)))
                    ' Size in kilobytes rounded by CLng, for example 5000 bytes gives 4.88 and
                    ' shows 5k, while 500 bytes shows 0k.
                    itemx.SubItems.Add(CLng(FileLen(Me.pathesname & "/" & IO.Path.GetFileName(files.Item(i))) / 1024) & "k")
                    itemx.SubItems.Add("等待")
                    Me.ListView1.Items.Add(itemx)
                End If
            Next
        End If
    End Sub
#End Region

#Region "选项增加至5列"
    ''' <summary>
    ''' Cancels every column resize, so the widths set in the designer stay fixed.
    ''' </summary>
    Private Sub ColumnWidthChanging(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnWidthChangingEventArgs) Handles ListView1.ColumnWidthChanging

        Dim cch As ColumnHeader = Me.ListView1.Columns(e.ColumnIndex)

        e.NewWidth = Me.ListView1.Columns(e.ColumnIndex).Width
        e.Cancel = True
    End Sub

#End Region

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Dim i As Integer
        For i = 0 To Me.ListView1.Items.Count - 1
            Me.ListView1.Items(i).Checked = True
        Next
    End Sub
    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        Dim i As Integer
        For i = 0 To Me.ListView1.Items.Count - 1
            Me.ListView1.Items(i).Checked = False
        Next
    End Sub
    Private Sub LinkLabel3_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        Dim i As Integer
        For i = 0 To Me.ListView1.Items.Count - 1
            Me.ListView1.Items(i).Checked = Not Me.ListView1.Items(i).Checked
        Next
    End Sub

#Region "导入单个文件"
    ''' <summary>
    ''' Replaces the list with the one chosen file and checks it, so it can be imported straight
    ''' away; any failure while reading the file shows a prompt instead.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Try
            Dim openFileDialog1 As New OpenFileDialog
            openFileDialog1.Filter = "Excel 文件|*.xls;*.xlsx"
            openFileDialog1.FilterIndex = 2
            openFileDialog1.RestoreDirectory = True
            If openFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ListView1.Items.Clear()
                Dim itemx As New ListViewItem
                itemx.SubItems.Add(1)
                itemx.SubItems.Add(IO.Path.GetFileName(openFileDialog1.FileName))
                itemx.SubItems.Add(CLng(FileLen(openFileDialog1.FileName) / 1024) & "k")
                itemx.SubItems.Add("等待")
                Me.ListView1.Items.Add(itemx)
                ' Cuts the file name and its separating backslash off the full path, for example
                ' C:\bills\a.xls has length 14 and name length 5, so Mid takes 8 characters and
                ' gives C:\bills.
                pathesname = Mid(openFileDialog1.FileName, 1, Len(openFileDialog1.FileName) - Len(IO.Path.GetFileName(openFileDialog1.FileName)) - 1)
                Dim i As Integer
                For i = 0 To ListView1.Items.Count - 1
                    ListView1.Items(i).Checked = True
                Next
            End If
        Catch ex As Exception
            Dim mytishi As New 提示("文件加载出现错误，请检查重试", "操作提示")
            mytishi.ShowDialog()
        End Try

    End Sub


#End Region

#Region "单项删除"
    ''' <summary>
    ''' Removes only the first selected item (MultiSelect is off), then renumbers the rest from 1 so
    ''' the numbers stay consecutive.
    ''' </summary>
    Private Sub 删除单项ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 删除单项ToolStripMenuItem.Click
        If ListView1.SelectedItems.Count <> 0 Then

            Dim itemx As ListViewItem = ListView1.SelectedItems(0)

            itemx.Remove()
            Dim i As Integer
            For i = ListView1.Items.Count - 1 To 0 Step -1
                Try
                    ' The Try guards the renumbering; a failure leaves that item's number
                    ' unchanged.
                    ListView1.Items(i).SubItems(1).Text = i + 1
                Catch ex As Exception
                End Try

            Next
        End If
    End Sub

#End Region

#Region "删除选中项"
    ''' <summary>
    ''' Walks backwards so that removing an item does not shift the indexes still to be visited;
    ''' renumbering follows once all checked items are gone.
    ''' </summary>
    Private Sub 删除选中项ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 删除选中项ToolStripMenuItem.Click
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

#End Region

#Region "full"

    Private Sub 全选ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 全选ToolStripMenuItem1.Click
        Dim i As Integer
        For i = 0 To ListView1.Items.Count - 1
            ListView1.Items(i).Checked = True
        Next
    End Sub

    Private Sub 全取消ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 全取消ToolStripMenuItem1.Click
        Dim i As Integer
        For i = 0 To ListView1.Items.Count - 1
            ListView1.Items(i).Checked = False
        Next
    End Sub

    Private Sub 反选ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 反选ToolStripMenuItem1.Click
        Dim i As Integer
        For i = 0 To ListView1.Items.Count - 1
            ListView1.Items(i).Checked = Not ListView1.Items(i).Checked
        Next
    End Sub

#End Region

#Region "拖动文件添加"

    ''' <summary>
    ''' Shared by the list, the grid and the lower panel; several dropped files are filtered like a
    ''' folder and left unchecked, while a single dropped file is listed without an extension test
    ''' and is checked.
    ''' </summary>
    Private Sub listview1_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ListView1.DragDrop, DataGridView1.DragDrop, Panel5.DragDrop
        Dim xx As String() = e.Data.GetData(DataFormats.FileDrop, False)
        Dim xh As Long = 0

        If (xx.Length > 1) Then

            ListView1.Items.Clear()
            ' The folder of the first dropped file is kept in pathesname; each item keeps its own
            ' full path in Tag, for its size and import.
            pathesname = Mid(xx(0), 1, Len(xx(0)) - Len(IO.Path.GetFileName(xx(0))) - 1)
            Dim j As Integer
            For j = 0 To xx.Length - 1
                If (Microsoft.VisualBasic.Right(IO.Path.GetFileName(xx(j)), 4) = ".xls" Or Microsoft.VisualBasic.Right(IO.Path.GetFileName(xx(j)), 5) = ".xlsx") And Microsoft.VisualBasic.Left(IO.Path.GetFileName(xx(j)), 2) <> "~$" Then
                    xh = xh + 1
                    Dim itemx1 As New ListViewItem
                    itemx1.SubItems.Add(xh)
                    itemx1.SubItems.Add(IO.Path.GetFileName(xx(j)))
                    itemx1.Tag = xx(j)
                    itemx1.SubItems.Add(CLng(FileLen(xx(j)) / 1024) & "k")
                    itemx1.SubItems.Add("等待")
                    ListView1.Items.Add(itemx1)
                End If
            Next
        Else
            '文件导入
            If Not IO.File.Exists(xx(0)) Then Exit Sub
            ListView1.Items.Clear()
            Dim itemx As New ListViewItem
            itemx.SubItems.Add(1)
            itemx.SubItems.Add(IO.Path.GetFileName(xx(0)))
            itemx.SubItems.Add(CLng(FileLen(xx(0)) / 1024) & "k")
            itemx.SubItems.Add("等待")
            ListView1.Items.Add(itemx)
            pathesname = Mid(xx(0), 1, Len(xx(0)) - Len(IO.Path.GetFileName(xx(0))) - 1)
            Dim i As Integer
            For i = 0 To ListView1.Items.Count - 1
                ListView1.Items(i).Checked = True
            Next
        End If

    End Sub

    Private Sub listview1_DragEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ListView1.DragEnter, DataGridView1.DragEnter, Panel5.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            ' Only file drops are accepted; any other data shows the no-drop cursor and DragDrop
            ' is not raised.
            e.Effect = DragDropEffects.Move
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub
#End Region

#Region "入口处理"
    ''' <summary>
    ''' Disables every control that could change the list or start another run, since
    ''' Application.DoEvents inside the import loops lets clicks through.
    ''' </summary>
    Private Sub jinyongkongjian()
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
    Private Sub qiyongkongjian()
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
#End Region

#Region "导入入口"
    ''' <summary>
    ''' Imports each checked file in list order, setting its status to 成功 only when the file loads
    ''' and panduanshujuzhunque accepts its columns, and to 失败 otherwise.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If (Me.ListView1.Items.Count > 0) Then
            Dim ks As Integer
            '首先，判断至少要有一个被选中
            Call jinyongkongjian()
            For ks = 0 To ListView1.Items.Count - 1
                If Me.ListView1.Items(ks).Checked = True Then
                    Exit For
                End If
            Next
            ' When no item is checked the For loop runs to its end and leaves ks one past the last
            ' index, for example 3 with three items, which is greater than 2.
            If ks > Me.ListView1.Items.Count - 1 Then
                '''无选中项目''''

                qiyongkongjian()
                Dim mytishi As New 提示("未选中任何一项，请勾选选项", "操作提示")
                mytishi.ShowDialog()
            Else
                Dim i As Integer
                ''''检测每项数据中是否有符合标准的数据'''
                For i = 0 To Me.ListView1.Items.Count - 1
                    Application.DoEvents()
                    ' Leaving here skips qiyongkongjian, which is acceptable only because the form
                    ' is closing.
                    If fhzhi = True Then Exit Sub
                    If Me.ListView1.Items(i).Checked = True Then

                        Me.ListView1.Items(i).SubItems(4).Text = "操作中..."
                        Me.MyProgress1.SetLeiXing = 1
                        Me.MyProgress1.SetNeiRong = "正在导入文件：" & Me.ListView1.Items(i).SubItems(2).Text
                        Me.MyProgress1.GengXinWeiZhi()
                        Me.MyProgress1.Visible = True
                        ' Only a True result from DaoRuExcel leads on to the column check and
                        ' import; any other result marks the file as 失败 and the loop moves on.
                        If (myExcel.DaoRuExcel(Me.DataGridView1, CStr(If(Me.ListView1.Items(i).Tag, Me.pathesname & "\" & Me.ListView1.Items(i).SubItems(2).Text))) = True) Then
                            Application.DoEvents()
                            If fhzhi = True Then Exit Sub
                            ' Label4 shows how many rows the just-loaded file put into the grid.
                            Label4.Text = DataGridView1.RowCount
                            If Me.panduanshujuzhunque(i) = True Then
                                Me.ListView1.Items(i).SubItems(4).Text = "成功"
                                ' The archive copy is made only after the rows have been written,
                                ' so files that failed are not archived.
                                Me.yidongwenjian(CStr(If(Me.ListView1.Items(i).Tag, Me.pathesname & "\" & Me.ListView1.Items(i).SubItems(2).Text)))
                            Else
                                If fhzhi = True Then Exit Sub
                                Me.ListView1.Items(i).SubItems(4).Text = "失败"
                            End If
                        Else
                            Me.ListView1.Items(i).SubItems(4).Text = "失败"
                        End If
                    End If
                Next
                Me.MyProgress1.Visible = False
                qiyongkongjian()
                Dim mytishi As New 提示("操作完成", "操作提示")
                mytishi.ShowDialog()


            End If
        Else
            Dim mytishi As New 提示("未选中任何一项，请勾选选项", "操作提示")
            mytishi.ShowDialog()
        End If


    End Sub

#Region "判断数据的准确性，大于N个以上的字段才算入库"
    ''' <summary>
    ''' Reloads the eight column names from the ini file for every file, records where each appears
    ''' in the grid header, and imports the rows only if enough columns are present; the argument o
    ''' is not read.
    ''' </summary>
    Private Function panduanshujuzhunque(ByVal o As Integer) As Boolean
        Dim i As Integer
        For i = 1 To UBound(dgv1jihesnl)
            Me.dgv1jihesnl(i).LieHao = -1
            Me.dgv1jihesnl(i).LieMing = PeiZhi.GetINI(Application.StartupPath & "\config\操作费.ini", "column", "c" & CStr(i), "")
        Next

        Dim j As Integer
        For j = 0 To Me.DataGridView1.ColumnCount - 1
            ' When two grid columns carry the same configured header, the later column wins
            ' because it is assigned last.
            For i = 1 To UBound(dgv1jihesnl)
                Try
                    If (Me.dgv1jihesnl(i).LieMing = Me.DataGridView1.Columns(j).HeaderText.ToString()) Then
                        Me.dgv1jihesnl(i).LieHao = j
                    End If
                Catch ex As Exception
                End Try

            Next
        Next
        Dim sl As Long = 0
        For i = 1 To UBound(dgv1jihesnl)
            If Me.dgv1jihesnl(i).LieHao >= 0 Then sl = sl + 1
        Next

        ' With UBound 8 the count test needs at least 4 matched columns, but the four columns
        ' required by name (4, 6, 7 and 8) already give 4, so in practice those four decide the
        ' result.
        If (sl >= UBound(dgv1jihesnl) / 2) And (Me.dgv1jihesnl(4).LieHao <> -1) And (Me.dgv1jihesnl(6).LieHao <> -1) And (Me.dgv1jihesnl(7).LieHao <> -1) And (Me.dgv1jihesnl(8).LieHao <> -1) Then
            '符合条件
            Dim caozuofei As New CaoZuoFeiZhangDan
            Me.MyProgress1.SetLeiXing = 1
            Me.MyProgress1.SetName = "truedanju"
            Me.MyProgress1.GengXinWeiZhi()
            Me.MyProgress1.Visible = True
            ' vgvqh is also the total passed to SetJinDu, so the progress runs from 0 to the row
            ' count.
            Dim vgvqh As Long = Me.DataGridView1.RowCount()
            Dim n As Long
            For n = 0 To vgvqh
                Application.DoEvents()
                If fhzhi = True Then Exit Function

                Me.MyProgress1.SetJinDu(n, vgvqh)
                caozuofei = Me.duquyihang(n)

                Me.MyProgress1.SetNeiRong = "正在导入第" & caozuofei.DanHao & "个单据：" & n & "/" & vgvqh
                ' Rows without a DanHao, including ones whose column is missing or failed to
                ' convert, are skipped and write nothing.
                If caozuofei.DanHao = "" Then

                Else
                    ' When Isnothing returns True the row is written with Editonedata only in the
                    ' 幂等性转换 mode (RadioButton1); in the default 转换新数据 mode such rows are left
                    ' alone, and otherwise the row is added.
                    If CaoZuoFeiZhangDanDBO.Isnothing(caozuofei.DanHao) = True Then
                        If Me.RadioButton1.Checked = True Then
                            CaoZuoFeiZhangDanDBO.Editonedata(caozuofei)
                        End If
                    Else
                        CaoZuoFeiZhangDanDBO.Addonedata(caozuofei)
                    End If

                End If

            Next
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Builds one bill from grid row h using the column indexes set by panduanshujuzhunque; a field
    ''' whose column was not found keeps the default of the new object, and a value that fails to
    ''' convert falls back to today's date, an empty string or 0.
    ''' </summary>
    Private Function duquyihang(ByVal h As Integer) As CaoZuoFeiZhangDan
        Dim hanshu As New CaoZuoFeiZhangDan
        ' The import date is always today, formatted as year/month/day.
        hanshu.DaoRuRiQi = Format(Now(), "yyyy/MM/dd")

        If (Me.dgv1jihesnl(1).LieHao <> -1) Then

            Try
                hanshu.ZhangDanShengChengRiQi = CDate(Me.DataGridView1.Rows(h).Cells(Me.dgv1jihesnl(1).LieHao).Value)
            Catch ex As Exception
                hanshu.ZhangDanShengChengRiQi = Format(Now(), "yyyy/MM/dd")
            End Try

        End If
        If (Me.dgv1jihesnl(2).LieHao <> -1) Then
            Try
                hanshu.QianShouSaoMiaoRiQi = CDate(Me.DataGridView1.Rows(h).Cells(Me.dgv1jihesnl(2).LieHao).Value)
            Catch ex As Exception
                hanshu.QianShouSaoMiaoRiQi = Format(Now(), "yyyy/MM/dd")
            End Try

        End If
        If (Me.dgv1jihesnl(3).LieHao <> -1) Then
            Try
                hanshu.DanHao = CStr(Me.DataGridView1.Rows(h).Cells(Me.dgv1jihesnl(3).LieHao).Value)
            Catch ex As Exception
                hanshu.DanHao = ""
            End Try

        End If
        If (Me.dgv1jihesnl(4).LieHao <> -1) Then

            Try
                ' Val reads the leading number of the cell text, so 12.5元 gives 12.5 and text with
                ' no leading digits gives 0.
                hanshu.JinE = Val(Me.DataGridView1.Rows(h).Cells(Me.dgv1jihesnl(4).LieHao).Value)
            Catch ex As Exception
                hanshu.JinE = 0
            End Try

        End If
        If (Me.dgv1jihesnl(5).LieHao <> -1) Then
            Try
                hanshu.YeWuYuanGongHao = CStr(Me.DataGridView1.Rows(h).Cells(Me.dgv1jihesnl(5).LieHao).Value)
            Catch ex As Exception
                hanshu.YeWuYuanGongHao = ""
            End Try

        End If
        If (Me.dgv1jihesnl(6).LieHao <> -1) Then
            Try
                hanshu.YeWuYuanXingMing = CStr(Me.DataGridView1.Rows(h).Cells(Me.dgv1jihesnl(6).LieHao).Value)
            Catch ex As Exception
                hanshu.YeWuYuanXingMing = ""
            End Try

        End If
        If (Me.dgv1jihesnl(7).LieHao <> -1) Then
            Try
                hanshu.QianShouWangDianDaiMa = CStr(Me.DataGridView1.Rows(h).Cells(Me.dgv1jihesnl(7).LieHao).Value)
            Catch ex As Exception
                hanshu.QianShouWangDianDaiMa = ""
            End Try

        End If
        If (Me.dgv1jihesnl(8).LieHao <> -1) Then

            Try
                hanshu.QianShouWangDianMingCheng = CStr(Me.DataGridView1.Rows(h).Cells(Me.dgv1jihesnl(8).LieHao).Value)
            Catch ex As Exception
                hanshu.QianShouWangDianMingCheng = ""
            End Try

        End If


        Return hanshu

    End Function
#End Region

#Region "文件移动"
    ''' <summary>
    ''' Builds the archive path StartupPath\文件转移\year\month\prefix_年月日 plus extension, where month
    ''' and day are not zero-padded, and copies the file there.
    ''' </summary>
    Private Sub yidongwenjian(ByVal wjm As String)
        Dim diryj As String = Application.StartupPath & "\文件转移"
        Dim dirname As String = "国通"
        Dim kzm As String = IO.Path.GetExtension(wjm)
        Dim xh As Long = 1
        Dim fname As String = ""
        Dim fname1 As String = Now.Year.ToString
        Dim fname2 As String = Now.Month.ToString
        Dim fname3 As String = Now.Day.ToString
        ' When the plain name is already taken, numbers from 1 upward are tried, for example if
        ' the plain name and suffix 1 both exist the copy gets suffix 2.
        If (Me.wenjiancunzai(diryj & "\" & fname1 & "\" & fname2 & "\" & dirname & "_" & fname1 & "年" & fname2 & "月" & fname3 & "日" & kzm) = True) Then

            Do While (Me.wenjiancunzai(diryj & "\" & fname1 & "\" & fname2 & "\" & dirname & "_" & fname1 & "年" & fname2 & "月" & fname3 & "日" & xh & kzm) = True)
                xh = xh + 1
            Loop

            fname = diryj & "\" & fname1 & "\" & fname2 & "\" & dirname & "_" & fname1 & "年" & fname2 & "月" & fname3 & "日" & xh & kzm
        Else
            fname = diryj & "\" & fname1 & "\" & fname2 & "\" & dirname & "_" & fname1 & "年" & fname2 & "月" & fname3 & "日" & kzm
        End If

        yidongwenjian(wjm, fname)

    End Sub
    ''' <summary>
    ''' Copies rather than moves: the source stays in place and an existing target is overwritten;
    ''' returns False when the source counts as missing or the copy throws.
    ''' </summary>
    Private Function yidongwenjian(ByVal yuanwenjian As String, ByVal mubiaowenjian As String) As Boolean
        If Me.wenjiancunzai(yuanwenjian) = False Then Return False
        '检测
        Me.chuangjianmulu(mubiaowenjian)
        Try
            IO.File.Copy(yuanwenjian, mubiaowenjian, True)
            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Treats a zero-length file the same as a missing one, so an empty archive file can be reused
    ''' by the naming loop and overwritten.
    ''' </summary>
    Private Function wenjiancunzai(ByVal path As String) As Boolean
        Try
            If IO.File.Exists(path) = True Then

                Dim MyFile As New IO.FileInfo(path)
                If MyFile.Length <= 0 Then
                    wenjiancunzai = False
                Else
                    wenjiancunzai = True
                End If
                MyFile = Nothing
            Else
                wenjiancunzai = False
            End If
        Catch ex As ApplicationException
            wenjiancunzai = False
        End Try
        GC.Collect()
    End Function


    ''' <summary>
    ''' Expects a file path and creates each folder above the file, one level at a time, skipping
    ''' any that already exist; nothing is done when the file itself already exists.
    ''' </summary>
    Private Sub chuangjianmulu(ByVal fil As String) '文件型路径
        Dim vSubs As String() '记录拆分后的数组（各个文件夹所在路径）
        Dim strPath As String '记录逐步叠加的路径
        Dim i As Integer
        If Not IO.File.Exists(fil) Then
            vSubs = fil.Split("\") '将文件路径拆分到数组中
            strPath = String.Empty
            ' Stops before the last part, which is the file name, so for D:\app\x\y.xls the
            ' folders D:\, D:\app\ and D:\app\x\ are checked.
            For i = 0 To vSubs.Length - 2
                strPath = strPath & vSubs(i).Trim & "\"
                If Not IO.Directory.Exists(strPath) Then
                    IO.Directory.CreateDirectory(strPath)
                End If '目录存在则继续循环
            Next
        End If

    End Sub
#End Region


#End Region
End Class
