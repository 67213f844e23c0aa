''' <summary>
''' Lets the user pick a folder, lists its .xls/.xlsx workbooks in ListView1, moves checked or
''' highlighted rows into ListView2, and hands ListView2's files to the merge and export routines.
''' Every row in both lists stores its running number in sub-item 1, the file name in sub-item 2 and
''' the size text in sub-item 3. Every move or delete copies those sub-items and then renumbers the
''' affected list by position. The folder path saved by the folder button is joined with each
''' sub-item 2 name to locate files at export time. Generating output disables the controls, picks
''' the combined or per-worksheet export from the radio buttons, and re-enables the controls
''' afterwards.
''' </summary>
Public Class Excel表格合并
    ''' <summary>
    ''' Detaches the handlers added in Load, so the app-wide language and skin events stop calling
    ''' into this form and stop holding a reference to it once it is closed.
    ''' </summary>
    Private Sub Excel表格合并_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        RemoveHandler ShiJianBianHua.ChangesInLanguageed, AddressOf ChangeLanguage
        RemoveHandler ShiJianBianHua.ChangesInSkined, AddressOf ChangeSkin
    End Sub

    ''' <summary>
    ''' Subscribes to the app-wide change events and applies the current language and background
    ''' once straight away, so the form is right before any change event arrives.
    ''' </summary>
    Private Sub Excel表格合并_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        AddHandler ShiJianBianHua.ChangesInLanguageed, AddressOf ChangeLanguage
        SetLanguage()

        AddHandler ShiJianBianHua.ChangesInSkined, AddressOf ChangeSkin
        SetBackImg()

    End Sub

    ''' <summary>
    ''' 移动窗口，请作用于全部标题为Label6的Mouse按下事件中
    ''' </summary>
    <System.Runtime.InteropServices.DllImport("user32.dll", EntryPoint:="ReleaseCapture")> _
    Public Shared Function ReleaseCapture() As Boolean
    End Function
    ''' <summary>
    ''' SendMessage is paired with ReleaseCapture in 移动窗口 so the title label can drag the form.
    ''' </summary>
    <System.Runtime.InteropServices.DllImport("user32.dll", EntryPoint:="SendMessage")> _
    Public Shared Function SendMessage _
                    (ByVal hWnd As System.IntPtr, ByVal Msg As Integer, _
                    ByVal wParam As Integer, ByVal lParam As Integer) As Integer
    End Function

    ''' <summary>
    ''' Wired to Label6, not Label1. A drag starts only on a left-button press while the form is not
    ''' maximized.
    ''' </summary>
    Private Sub Label1_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles Label6.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left And Me.WindowState <> FormWindowState.Maximized Then
            移动窗口()
        End If
    End Sub
    Private Sub 移动窗口()
        ' Releases the label's mouse capture first; the message that follows goes to the form's
        ' own handle, so the form, not the label, receives it.
        ReleaseCapture()
        SendMessage(Me.Handle, &HA1, 2, 0)
    End Sub
    ''' <summary>
    ''' The index argument is ignored; the language is reapplied whatever value the event passes.
    ''' </summary>
    Private Sub ChangeLanguage(ByVal index As Integer)
        SetLanguage()
    End Sub
    Private Sub SetLanguage()
    End Sub
    Private Sub SetBackImg()
        ' The background is fetched from the shared skin image store by a fixed index and fetched
        ' again on every skin change.
        Me.BackgroundImage = PiFu.GetBackImg(3)
    End Sub
    ''' <summary>
    ''' The skin name argument is ignored; the background is simply fetched again.
    ''' </summary>
    Private Sub ChangeSkin(ByVal skinname As String)
        SetBackImg()
    End Sub

    Private Sub PngButton1_Click(sender As System.Object, e As System.EventArgs) Handles PngButton1.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' The folder most recently chosen with Button1. Later file paths are this value plus "\" plus
    ''' a row's file name. ListView2 can only be filled from ListView1, which is filled only after a
    ''' folder is chosen, so the export routines never run before this is set.
    ''' </summary>
    Dim 所选文件夹 As String
    ''' <summary>
    ''' Rebuilds ListView1 from the files directly inside the chosen folder; Directory.GetFiles does
    ''' not search subfolders. Kept files are numbered from 1 in the order GetFiles returns them.
    ''' </summary>
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Dim i As Long = 0
        Dim 控制变量1 As Integer
        Dim 文件名集合 As New List(Of String)
        Dim 文件列表名 As New List(Of String)
        ' If the dialog is cancelled, the list, the saved folder and the status text all stay as
        ' they were.
        If Me.FolderBrowserDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Me.ListView1.Items.Clear()
            ' Rows already in ListView2 name files in the previous folder, so they are cleared when
            ' the folder changes.
            If 所选文件夹 <> Me.FolderBrowserDialog1.SelectedPath Then Me.ListView2.Items.Clear()
            所选文件夹 = Me.FolderBrowserDialog1.SelectedPath
            Form1.ToolStripStatusLabel1.Text = "待合并表格文件夹：" & 所选文件夹
            '取得所有文件的文件名放到文件名集合里
            文件名集合.AddRange(IO.Directory.GetFiles(所选文件夹))
            Dim 表格名 As String = ""
            If 文件名集合.Count > 0 Then 表格名 = IO.Path.GetFileName(文件名集合(控制变量1))  '获取文件名
            For 控制变量1 = 0 To 文件名集合.Count - 1
                ' Keeps names ending in ".xls" or ".xlsx" and drops those starting with "~$",
                ' which are the temporary lock files Excel leaves beside open workbooks.
                If (Microsoft.VisualBasic.Right(IO.Path.GetFileName(文件名集合(控制变量1)), 4) = ".xls" Or Microsoft.VisualBasic.Right(IO.Path.GetFileName(文件名集合(控制变量1)), 5) = ".xlsx") And Microsoft.VisualBasic.Left(IO.Path.GetFileName(文件名集合(控制变量1)), 2) <> "~$" Then
                    i += 1
                    Dim lvi As New ListViewItem
                    ' The new item's own text stays empty, so the number, name and size land in
                    ' sub-items 1, 2 and 3, the indexes every other handler reads.
                    lvi.SubItems.Add(i)
                    lvi.SubItems.Add(IO.Path.GetFileName(文件名集合(控制变量1)))
                    ' Size in kilobytes, rounded by CLng. For example, 5120 bytes gives 5 and
                    ' shows "5Kb"; 1536 bytes gives 1.5, which rounds to "2Kb".
                    lvi.SubItems.Add(CLng(FileLen(所选文件夹 & "\" & IO.Path.GetFileName(文件名集合(控制变量1))) / 1024) & "Kb")
                    Me.ListView1.Items.Add(lvi)
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Cancels every column resize and pins the width to its current value, so the fixed column
    ''' layout can't be dragged out of shape.
    ''' </summary>
    Private Sub ListView1_ColumnWidthChanging(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnWidthChangingEventArgs) Handles ListView1.ColumnWidthChanging
        Dim col As ColumnHeader
        col = Me.ListView1.Columns(e.ColumnIndex)
        e.NewWidth = Me.ListView1.Columns(e.ColumnIndex).Width
        e.Cancel = True
    End Sub
    ''' <summary>
    ''' Same column-width lock for ListView2.
    ''' </summary>
    Private Sub ListView2_ColumnWidthChanging(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnWidthChangingEventArgs) Handles ListView2.ColumnWidthChanging
        Dim col As ColumnHeader
        col = Me.ListView2.Columns(e.ColumnIndex)
        e.NewWidth = Me.ListView2.Columns(e.ColumnIndex).Width
        e.Cancel = True
    End Sub

    ''' <summary>
    ''' Footer links 1 to 3 check all, uncheck all and invert the checks in ListView1.
    ''' </summary>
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
            Me.ListView1.Items(i).Checked = Not Me.ListView1.Items(i).Checked()
        Next
    End Sub
    ''' <summary>
    ''' Moves every checked ListView1 row to ListView2 in two passes: copy first, then delete. That
    ''' way the forward copy loop never runs over rows that have already been removed. Copied rows
    ''' arrive unchecked.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim i As Integer
        Dim j As Integer
        For i = 0 To Me.ListView1.Items.Count - 1
            If Me.ListView1.Items(i).Checked = True Then
                Dim lvi As New ListViewItem
                ' Numbers each copy one past ListView2's count at that moment. With 2 rows already
                ' there, three checked rows get 3, 4 and 5.
                lvi.SubItems.Add(ListView2.Items.Count + 1)
                ' If a source row lacks this sub-item, an empty cell is added instead, so the name
                ' and size still land at indexes 2 and 3.
                Try
                    lvi.SubItems.Add(Me.ListView1.Items(i).SubItems(2).Text)
                Catch ex As Exception
                    lvi.SubItems.Add("")
                End Try
                Try
                    lvi.SubItems.Add(Me.ListView1.Items(i).SubItems(3).Text)
                Catch ex As Exception
                    lvi.SubItems.Add("")
                End Try
                Me.ListView2.Items.Add(lvi)
            End If
        Next
        ' Removal walks backwards, so deleting a row doesn't shift the index of rows still to be
        ' visited.
        For j = Me.ListView1.Items.Count - 1 To 0 Step -1
            If Me.ListView1.Items(j).Checked = True Then
                Me.ListView1.Items(j).Remove()
            End If
        Next
        ' Renumbers the remaining rows by position. After removing the middle row of 1, 2, 3, the
        ' survivors read 1, 2.
        For j = Me.ListView1.Items.Count - 1 To 0 Step -1
            Try
                Me.ListView1.Items(j).SubItems(1).Text = j + 1
            Catch ex As Exception
            End Try

        Next

    End Sub
    ''' <summary>
    ''' Mirror of Button2: moves checked ListView2 rows back into ListView1, numbering them after
    ''' ListView1's rows, then renumbers ListView2.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim i As Integer
        Dim j As Integer
        For i = 0 To Me.ListView2.Items.Count - 1
            If Me.ListView2.Items(i).Checked = True Then
                Dim lvi As New ListViewItem
                lvi.SubItems.Add(ListView1.Items.Count + 1)
                Try
                    lvi.SubItems.Add(Me.ListView2.Items(i).SubItems(2).Text)
                Catch ex As Exception
                    lvi.SubItems.Add("")
                End Try
                Try
                    lvi.SubItems.Add(Me.ListView2.Items(i).SubItems(3).Text)
                Catch ex As Exception
                    lvi.SubItems.Add("")
                End Try

                Me.ListView1.Items.Add(lvi)
            End If
        Next
        For j = Me.ListView2.Items.Count - 1 To 0 Step -1
            If Me.ListView2.Items(j).Checked = True Then
                Me.ListView2.Items(j).Remove()
            End If
        Next
        For j = Me.ListView2.Items.Count - 1 To 0 Step -1
            Try
                Me.ListView2.Items(j).SubItems(1).Text = j + 1
            Catch ex As Exception
            End Try
        Next
    End Sub
    ''' <summary>
    ''' Footer links 6, 5 and 4 check all, uncheck all and invert the checks in ListView2.
    ''' </summary>
    Private Sub LinkLabel6_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel6.LinkClicked
        Dim i As Integer
        For i = 0 To Me.ListView2.Items.Count - 1
            Me.ListView2.Items(i).Checked = True
        Next
    End Sub
    Private Sub LinkLabel5_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel5.LinkClicked
        Dim i As Integer
        For i = 0 To Me.ListView2.Items.Count - 1
            Me.ListView2.Items(i).Checked = False
        Next
    End Sub
    Private Sub LinkLabel4_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        Dim i As Integer
        For i = 0 To Me.ListView2.Items.Count - 1
            Me.ListView2.Items(i).Checked = Not Me.ListView2.Items(i).Checked
        Next
    End Sub
    ''' <summary>
    ''' ListView1's context menu offers check all, uncheck all and invert. The handler names don't
    ''' match the menu items they handle, so check the Handles clause before editing.
    ''' </summary>
    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 全选ToolStripMenuItem1.Click
        Dim i As Integer
        For i = 0 To Me.ListView1.Items.Count - 1
            Me.ListView1.Items(i).Checked = True
        Next
    End Sub

    Private Sub ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 全取消ToolStripMenuItem1.Click
        Dim i As Integer
        For i = 0 To Me.ListView1.Items.Count - 1
            Me.ListView1.Items(i).Checked = False
        Next
    End Sub
    Private Sub ToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 反选ToolStripMenuItem1.Click
        Dim i As Integer
        For i = 0 To Me.ListView1.Items.Count - 1
            Me.ListView1.Items(i).Checked = Not Me.ListView1.Items(i).Checked
        Next
    End Sub
    ''' <summary>
    ''' The same three check operations for ListView2's context menu.
    ''' </summary>
    Private Sub ToolStripMenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 全选ToolStripMenuItem.Click
        Dim i As Integer
        For i = 0 To Me.ListView2.Items.Count - 1
            Me.ListView2.Items(i).Checked = True
        Next
    End Sub
    Private Sub ToolStripMenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 全取消ToolStripMenuItem.Click
        Dim i As Integer
        For i = 0 To Me.ListView2.Items.Count - 1
            Me.ListView2.Items(i).Checked = False
        Next
    End Sub
    Private Sub ToolStripMenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 反选ToolStripMenuItem.Click
        Dim i As Integer
        For i = 0 To Me.ListView2.Items.Count - 1
            Me.ListView2.Items(i).Checked = Not Me.ListView2.Items(i).Checked
        Next
    End Sub
    ''' <summary>
    ''' Deletes only the highlighted ListView1 row and renumbers the rest. MultiSelect is off, so at
    ''' most one row is highlighted. Nothing happens when no row is highlighted.
    ''' </summary>
    Private Sub ToolStripMenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 删除单项ToolStripMenuItem.Click
        If Me.ListView1.SelectedItems.Count = 0 Then
            Exit Sub
        Else
            Me.ListView1.SelectedItems(0).Remove()
            Dim i As Integer
            For i = Me.ListView1.Items.Count - 1 To 0 Step -1
                Try
                    Me.ListView1.Items(i).SubItems(1).Text = i + 1
                Catch ex As Exception
                End Try

            Next
        End If
    End Sub
    ''' <summary>
    ''' Deletes every checked ListView1 row, walking backwards, then renumbers the survivors by
    ''' position.
    ''' </summary>
    Private Sub ToolStripMenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 删除选中项ToolStripMenuItem.Click
        Dim i As Integer
        For i = Me.ListView1.Items.Count - 1 To 0 Step -1
            If Me.ListView1.Items(i).Checked = True Then
                Me.ListView1.Items(i).Remove()
            End If
        Next
        For i = Me.ListView1.Items.Count - 1 To 0 Step -1
            Try
                Me.ListView1.Items(i).SubItems(1).Text = i + 1
            Catch ex As Exception
            End Try
        Next
    End Sub
    ''' <summary>
    ''' Moves the highlighted ListView1 row to ListView2. The copy must be built before Remove,
    ''' because SelectedItems(0) refers to the row being moved.
    ''' </summary>
    Private Sub ToolStripMenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 添加单项ToolStripMenuItem.Click
        If Me.ListView1.SelectedItems.Count = 0 Then
            Exit Sub
        Else
            Dim lvi As New ListViewItem
            lvi.SubItems.Add(ListView2.Items.Count + 1)
            Try
                lvi.SubItems.Add(Me.ListView1.SelectedItems(0).SubItems(2).Text)
            Catch ex As Exception
                lvi.SubItems.Add("")
            End Try
            Try
                lvi.SubItems.Add(Me.ListView1.SelectedItems(0).SubItems(3).Text)
            Catch ex As Exception
                lvi.SubItems.Add("")
            End Try
            Me.ListView2.Items.Add(lvi)
            Me.ListView1.SelectedItems(0).Remove()
            Dim i As Integer
            For i = Me.ListView1.Items.Count - 1 To 0 Step -1
                Try
                    Me.ListView1.Items(i).SubItems(1).Text = i + 1
                Catch ex As Exception
                End Try
            Next
        End If
    End Sub

    ''' <summary>
    ''' ListView2's menu item that deletes the highlighted row, then renumbers ListView2.
    ''' </summary>
    Private Sub ToolStripMenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        If Me.ListView2.SelectedItems.Count = 0 Then
            Exit Sub
        Else
            Me.ListView2.SelectedItems(0).Remove()
            Dim i As Integer
            For i = Me.ListView2.Items.Count - 1 To 0 Step -1
                Try
                    Me.ListView2.Items(i).SubItems(1).Text = i + 1
                Catch ex As Exception
                End Try
            Next
        End If
    End Sub
    ''' <summary>
    ''' Deletes every checked ListView2 row, then renumbers the survivors.
    ''' </summary>
    Private Sub ToolStripMenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click
        Dim i As Integer
        For i = Me.ListView2.Items.Count - 1 To 0 Step -1
            If Me.ListView2.Items(i).Checked = True Then
                Me.ListView2.Items(i).Remove()
            End If
        Next
        For i = Me.ListView2.Items.Count - 1 To 0 Step -1
            Try
                Me.ListView2.Items(i).SubItems(1).Text = i + 1
            Catch ex As Exception
            End Try
        Next
    End Sub
    ''' <summary>
    ''' Moves the highlighted ListView2 row back into ListView1, copying it before removing it, then
    ''' renumbers ListView2.
    ''' </summary>
    Private Sub ToolStripMenuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem3.Click
        If Me.ListView2.SelectedItems.Count = 0 Then
            Exit Sub
        Else
            Dim lvi As New ListViewItem
            lvi.SubItems.Add(ListView1.Items.Count + 1)
            Try
                lvi.SubItems.Add(Me.ListView2.SelectedItems(0).SubItems(2).Text)
            Catch ex As Exception
                lvi.SubItems.Add("")
            End Try
            Try
                lvi.SubItems.Add(Me.ListView2.SelectedItems(0).SubItems(3).Text)
            Catch ex As Exception
                lvi.SubItems.Add("")
            End Try
            Me.ListView1.Items.Add(lvi)
            Me.ListView2.SelectedItems(0).Remove()
            Dim i As Integer
            For i = Me.ListView2.Items.Count - 1 To 0 Step -1
                Try
                    Me.ListView2.Items(i).SubItems(1).Text = i + 1
                Catch ex As Exception
                End Try

            Next
        End If
    End Sub

    ''' <summary>
    ''' Menu counterpart of Button3: moves checked ListView2 rows back into ListView1.
    ''' </summary>
    Private Sub ToolStripMenuItem15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem4.Click
        Dim i As Integer
        Dim j As Integer
        For i = 0 To Me.ListView2.Items.Count - 1
            If Me.ListView2.Items(i).Checked = True Then
                Dim lvi As New ListViewItem
                lvi.SubItems.Add(ListView1.Items.Count + 1)
                Try
                    lvi.SubItems.Add(Me.ListView2.Items(i).SubItems(2).Text)
                Catch ex As Exception
                    lvi.SubItems.Add("")
                End Try
                Try
                    lvi.SubItems.Add(Me.ListView2.Items(i).SubItems(3).Text)
                Catch ex As Exception
                    lvi.SubItems.Add("")
                End Try

                Me.ListView1.Items.Add(lvi)
            End If
        Next
        For j = Me.ListView2.Items.Count - 1 To 0 Step -1
            If Me.ListView2.Items(j).Checked = True Then
                Me.ListView2.Items(j).Remove()
            End If
        Next
        For j = Me.ListView2.Items.Count - 1 To 0 Step -1
            Try
                Me.ListView2.Items(j).SubItems(1).Text = j + 1
            Catch ex As Exception
            End Try
        Next
    End Sub
    ''' <summary>
    ''' Menu counterpart of Button2: moves checked ListView1 rows into ListView2.
    ''' </summary>
    Private Sub ToolStripMenuItem16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 添加选中项ToolStripMenuItem.Click
        Dim i As Integer
        Dim j As Integer
        For i = 0 To Me.ListView1.Items.Count - 1
            If Me.ListView1.Items(i).Checked = True Then
                Dim lvi As New ListViewItem
                lvi.SubItems.Add(ListView2.Items.Count + 1)
                Try
                    lvi.SubItems.Add(Me.ListView1.Items(i).SubItems(2).Text)
                Catch ex As Exception
                    lvi.SubItems.Add("")
                End Try
                Try
                    lvi.SubItems.Add(Me.ListView1.Items(i).SubItems(3).Text)
                Catch ex As Exception
                    lvi.SubItems.Add("")
                End Try

                Me.ListView2.Items.Add(lvi)
            End If
        Next
        For j = Me.ListView1.Items.Count - 1 To 0 Step -1
            If Me.ListView1.Items(j).Checked = True Then
                Me.ListView1.Items(j).Remove()
            End If
        Next
        For j = Me.ListView1.Items.Count - 1 To 0 Step -1
            Try
                Me.ListView1.Items(j).SubItems(1).Text = j + 1
            Catch ex As Exception

            End Try
        Next
    End Sub

    ''' <summary>
    ''' Disables the controls for the whole run, because the export path pumps messages with
    ''' DoEvents and clicks could otherwise start a second run or reshuffle ListView2 mid-loop.
    ''' Controls are re-enabled on every path that returns normally.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        禁止用户运行时的操作()
        Dim s As String = ""
        If Me.ListView2.Items.Count > 0 Then
            ' At least two workbooks are required. One row only shows a notice, and an empty list
            ' shows the hint to add workbooks first.
            If Me.ListView2.Items.Count = 1 Then
                Dim 提示1 As New 提示("不能合并单个文档", "提示")
                提示1.ShowDialog()
            Else
                ' All checks are cleared first, because the per-worksheet export checks each row
                ' as its workbook is read, so the checks show progress.
                For i As Integer = Me.ListView2.Items.Count - 1 To 0 Step -1
                    Me.ListView2.Items.Item(i).Checked = False
                Next
                ' RadioButton1 selects a single combined output; otherwise the per-worksheet
                ' export runs.
                If Me.RadioButton1.Checked Then '合并的事
                    合并并输出的事()
                Else
                    合并后分工作簿输出的事()
                End If
            End If
        Else
            Dim 提示2 As New 提示("请首先将要合并的工作簿添加到右侧下方", "提示")
            提示2.ShowDialog()
        End If
        允许用户运行时的操作()
    End Sub

    Private Sub 合并并输出的事()
        Dim m1 As New MergeXlsFile
        ' The whole ListView2, the folder and the status label are handed to the merge call. Only
        ' a True result shows the confirmation; any other result ends silently.
        If m1.ac(Me.ListView2, 所选文件夹, Form1.ToolStripStatusLabel2, 1) = True Then
            Me.Focus()
            Dim 提示a As New 提示("数据已生成！", "提示")
            提示a.ShowDialog()
        End If
        ' Forces a collection so the memory used by the merge is reclaimed now, not at some later
        ' automatic collection.
        GC.Collect()
    End Sub

    Private Sub 合并后分工作簿输出的事()
        ' One DataTable per ListView2 row, with index i matching row i. The array must stay in row
        ' order, because it is passed whole to the export.
        Dim dt(Me.ListView2.Items.Count - 1) As DataTable
        Dim i As Integer
        Dim xlsadd As String
        Dim 是否有错误 As Boolean
        For i = 0 To Me.ListView2.Items.Count - 1
            是否有错误 = False
            ' Lets the form repaint and the status text update between workbooks, since the loop
            ' runs on the UI thread.
            Application.DoEvents()
            dt(i) = New DataTable
            ' The path is the saved folder plus the row's file name, so every row is expected to
            ' come from that folder.
            xlsadd = 所选文件夹 & "\" & Me.ListView2.Items(i).SubItems(2).Text '假如你要读取的xls文件的路径为C:\a.xls，你可以修改这两个值来循环取你要读取的所有的xls文件的值
            dt(i) = myExcel.GetTabelFromExcel(xlsadd, 是否有错误)
            ' The code treats a False flag as a failed read. The status shows the failure and the
            ' routine returns before exporting, leaving earlier rows checked.
            If 是否有错误 = False Then
                Form1.ToolStripStatusLabel2.Text = "获取数据失败"
                Exit Sub
            End If
            ' Checks the row as its workbook finishes loading, so the list shows how far reading
            ' got.
            Me.ListView2.Items(i).Checked = True
            Form1.ToolStripStatusLabel2.Text = "正在加载第" & i + 1 & "张工作簿表格数据：" & Me.ListView2.Items(i).SubItems(2).Text
        Next
        ' Passes all loaded tables, the output folder and the status label to the export. Only a
        ' True result shows the confirmation and resets the status text.
        If myExcel.DaoChuExcel_NPOI_max(dt, 所选文件夹, Form1.ToolStripStatusLabel2) = True Then
            Me.Focus()
            Dim 提示a As New 提示("数据已生成！", "提示")
            提示a.ShowDialog()
            Form1.ToolStripStatusLabel2.Text = "正在等待..."
        End If
        GC.Collect()
    End Sub

    ''' <summary>
    ''' Locks both lists, all buttons, the radio buttons and the footer links. The context menus are
    ''' also out of reach, because they open from the disabled lists.
    ''' </summary>
    Private Sub 禁止用户运行时的操作()
        Me.ListView1.Enabled = False
        Me.ListView2.Enabled = False
        Me.Button1.Enabled = False
        Me.Button2.Enabled = False
        Me.Button3.Enabled = False
        Me.Button4.Enabled = False
        Me.RadioButton1.Enabled = False
        Me.RadioButton2.Enabled = False
        Me.LinkLabel1.Enabled = False
        Me.LinkLabel2.Enabled = False
        Me.LinkLabel3.Enabled = False
        Me.LinkLabel4.Enabled = False
        Me.LinkLabel5.Enabled = False
        Me.LinkLabel6.Enabled = False
    End Sub
    ''' <summary>
    ''' Reverses 禁止用户运行时的操作 exactly. Any control added to one list of settings must be added to the
    ''' other.
    ''' </summary>
    Private Sub 允许用户运行时的操作()
        Me.ListView1.Enabled = True
        Me.ListView2.Enabled = True
        Me.Button1.Enabled = True
        Me.Button2.Enabled = True
        Me.Button3.Enabled = True
        Me.Button4.Enabled = True
        Me.RadioButton1.Enabled = True
        Me.RadioButton2.Enabled = True
        Me.LinkLabel1.Enabled = True
        Me.LinkLabel2.Enabled = True
        Me.LinkLabel3.Enabled = True
        Me.LinkLabel4.Enabled = True
        Me.LinkLabel5.Enabled = True
        Me.LinkLabel6.Enabled = True
    End Sub
End Class
