''' <summary>
''' Holds two Excel merge routines that share the same flow and differ only in where each file's
''' block is pasted. Ac stacks rows, dropping the header row after the first file. MergeXlsFile_lie
''' places whole sheets side by side in columns.
''' </summary>
Public Class MergeXlsFile
    '合并多个表到指定文件夹，原格式不变，下载大于5M有问题，分开不好，方法暂无问题最大能下到12M只要有内存方法能用。
    '联合多个Excel中的sheet到一个文件，并把每个文件的sheet1联合在一起
    Public Function ac(ByRef mydata As ListView, ByVal strPath As String, ByRef shuchu As ToolStripStatusLabel, Optional ByVal SheetCount As Byte = 1) As Boolean
        Dim genjiapath As String = strPath '复制每个表要修改的路径，这个路径不能变化，因为每次都要还原成原来的路径
        Dim excel, shujubiao, Workss, fanwei, sheetzuihouguan As Object
        Dim f, mybiao As String
        Dim shujanm As Byte
        Dim Bname() As Integer
        Dim Biao, labhang1, labhang2 As Long
        Try
            ' Adds a trailing backslash so the file names from column 2 can be appended directly,
            ' while genjiapath keeps the path as passed for the dialog.
            If Right(strPath, 1) <> "\" Then strPath = strPath & "\"
            ' A zero SheetCount returns before Excel is ever started.
            If SheetCount < 1 Then Return False
            excel = CreateObject("excel.application")
            Workss = excel.workbooks.Add()
            ' Bname(n) counts the rows already filled in target sheet n. Indices 1 to SheetCount
            ' are used, all starting at 0, so the first paste lands in row 1.
            ReDim Bname(SheetCount)
            ' Tops up the new workbook's default sheets to SheetCount. If Excel starts with 3
            ' sheets and SheetCount is 5, two are added; if SheetCount is 3 or less, the loop body
            ' never runs.
            For Biao = 1 To SheetCount - Workss.sheets.count
                '给新工作簿添加sheet，一直增加到要合并的sheet数量
                Workss.sheets.Add(Workss.sheets(Workss.sheets.count))
            Next
            For i As Integer = 0 To mydata.Items.Count() - 1
                ' Lets the status label repaint between files, since the whole merge runs on the
                ' UI thread.
                Application.DoEvents() '强制实时刷新获取
                f = mydata.Items(i).SubItems(2).Text
                f = strPath & f
                shuchu.Text = "打开第" & i + 1 & "个，文件名称是：" & mydata.Items(i).SubItems(2).Text
                shujubiao = excel.workbooks.Open(f)
                ' Takes the smaller of the source's sheet count and SheetCount. With 2 source
                ' sheets and SheetCount 3, only target sheets 1 and 2 get data from this file.
                shujanm = IIf(shujubiao.sheets.count < SheetCount, shujubiao.sheets.count, SheetCount)
                For Biao = 1 To shujanm '多个sheet
                    sheetzuihouguan = shujubiao.sheets(Biao)
                    labhang1 = sheetzuihouguan.usedrange.Rows.count '最后一行
                    labhang2 = sheetzuihouguan.usedrange.Columns.count '最后一列
                    ' Only the first file contributes row 1; later files start at row 2, so the
                    ' header appears once.
                    If i = 0 Then
                        '复制工作表，从第1个单元格开始，一直复制
                        fanwei = sheetzuihouguan.Range(sheetzuihouguan.Cells(1, 1), sheetzuihouguan.Cells(labhang1, labhang2))
                    Else
                        fanwei = sheetzuihouguan.Range(sheetzuihouguan.Cells(2, 1), sheetzuihouguan.Cells(labhang1, labhang2))
                    End If
                    fanwei.Select()
                    fanwei.Copy()
                    ' -4104 is Excel's xlPasteAll constant. Trace: the first file has 10 rows, so
                    ' Bname is 10; the second file's rows 2 to 8 paste at row 11.
                    Workss.sheets(Biao).Cells(Bname(Biao) + 1, 1).PasteSpecial(-4104) '复制到新表，第二个从第二行开始到最结束一行，接在已有行的后面。
                    ' Re-reads the target's used rows after the paste, which is 17 in that trace,
                    ' so the next file appends below.
                    Bname(Biao) = Workss.sheets(Biao).usedrange.Rows.count '修改每个sheet的行数
                Next
                ' Replaces the clipboard contents so the copied range is released before its
                ' workbook closes.
                Clipboard.SetDataObject(System.DBNull.Value) '清除剪切板
                shujubiao.Close()
                ' Checks the list item to mark the file as merged; a failure part-way leaves later
                ' items unchecked.
                mydata.Items(i).Checked = True
            Next
            ' The first listed file's extension picks the file type used for the cancel-path save.
            If Right(mydata.Items(0).SubItems(2).Text, 5) = ".xlsx" Then '第一行的后5位数就是要保存的文件类型。
                mybiao = ".xlsx"
            Else
                mybiao = ".xls"
            End If
            Dim ofdsavn As New SaveFileDialog
            ofdsavn.Title = "保存刚合并多表的文件"
            ofdsavn.FileName = "已合并"
            ofdsavn.Filter = "Excel文件|*.xlsx;*.xls"
            ofdsavn.InitialDirectory = genjiapath
            ofdsavn.RestoreDirectory = True
            ' On OK, an existing file at the chosen name is deleted first, so SaveAs writes a
            ' fresh file.
            If ofdsavn.ShowDialog = Windows.Forms.DialogResult.OK Then
                '保存到指定目录
                If Dir(ofdsavn.FileName) <> "" Then Kill(ofdsavn.FileName)
                Workss.SaveAs(ofdsavn.FileName)
                Workss.Close()
                shuchu.Text = "表格已经保存到路径："
                excel.Quit()
                Bname = Nothing
                fanwei = Nothing
                sheetzuihouguan = Nothing
                Workss = Nothing
                shujubiao = Nothing
                Return True
            Else
                '删除已经存在的文件
                '保存到指定目录
                Dim linshi As String = System.IO.Path.Combine(System.IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & mybiao)
                Workss.SaveAs(linshi)
                ' On cancel, the workbook is saved under a unique temporary name and closed, then
                ' that file is deleted, so no output remains.
                Workss.Close()
                Kill(linshi)
                shuchu.Text = "用户取消合并"
                excel.Quit()
                Bname = Nothing
                fanwei = Nothing
                sheetzuihouguan = Nothing
                Workss = Nothing
                shujubiao = Nothing
                Return False
            End If
        Catch ex As Exception
            ' On error the references are cleared, but Excel.Quit is not reached here.
            Bname = Nothing
            fanwei = Nothing
            sheetzuihouguan = Nothing
            Workss = Nothing
            shujubiao = Nothing
            ' Shows the full exception text, including the stack trace, and returns False like a
            ' cancel.
            Dim tishi As New 提示(ex.ToString, "错误")
            tishi.ShowDialog()
            Return False
        End Try
    End Function

    '合并多个Excel中的sheet到一个文件，并把每个文件的sheet1联合在一起，按列排列，格式没有
    Public Function MergeXlsFile_lie(ByRef mydata As ListView, ByVal strPath As String, ByRef shuchu As ToolStripStatusLabel, Optional ByVal SheetCount As Byte = 1) As Boolean
        Dim genjiapath As String = strPath '复制每个表要修改的路径，这个路径不能变化，因为每次都要还原成原来的路径
        Dim excel, shujubiao, Workss, fanwei, sheetzuihouguan As Object
        Dim f, mybiao As String
        Dim shujanm As Byte
        Dim Bname() As Integer
        Dim Biao, labhang1, labhang2 As Long
        Try
            If Right(strPath, 1) <> "\" Then strPath = strPath & "\"
            If SheetCount < 1 Then Return False
            excel = CreateObject("excel.application")
            Workss = excel.workbooks.Add()
            ' Here Bname(n) counts the columns already filled in target sheet n rather than rows.
            ReDim Bname(SheetCount)
            For Biao = 1 To SheetCount - Workss.sheets.count
                '给新工作簿添加sheet，一直增加到要合并的sheet数量
                Workss.sheets.Add(Workss.sheets(Workss.sheets.count))
            Next
            ' Same per-file loop as ac: open the file, copy up to SheetCount sheets, clear the
            ' clipboard, close the file and check its item.
            For i As Integer = 0 To mydata.Items.Count() - 1
                Application.DoEvents() '强制实时刷新获取
                f = mydata.Items(i).SubItems(2).Text
                f = strPath & f
                shuchu.Text = "打开第" & i + 1 & "个，文件名称是：" & mydata.Items(i).SubItems(2).Text
                shujubiao = excel.workbooks.Open(f)
                shujanm = IIf(shujubiao.sheets.count < SheetCount, shujubiao.sheets.count, SheetCount)
                For Biao = 1 To shujanm '多个sheet
                    sheetzuihouguan = shujubiao.sheets(Biao)
                    labhang1 = sheetzuihouguan.usedrange.Rows.count '最后一行
                    ' Every file, including its header row, is copied from cell A1 through the
                    ' used row and column counts.
                    labhang2 = sheetzuihouguan.usedrange.Columns.count '最后一列
                    '复制工作表，从第1个单元格开始，一直复制
                    fanwei = sheetzuihouguan.Range(sheetzuihouguan.Cells(1, 1), sheetzuihouguan.Cells(labhang1, labhang2))
                    fanwei.Select()
                    fanwei.Copy()
                    ' Always pastes at row 1, one column past what is already filled. A first file
                    ' 4 columns wide puts the next file at column 5.
                    Workss.sheets(Biao).Cells(1, Bname(Biao) + 1).PasteSpecial(-4104) '复制到新表，接在已有列的后面。
                    ' The width is taken from the target's used range after the paste, so the next
                    ' block starts just past it.
                    Bname(Biao) = Workss.sheets(Biao).usedrange.Columns.count '修改每个sheet的列数
                Next
                Clipboard.SetDataObject(System.DBNull.Value) '清除剪切板
                shujubiao.Close()
                mydata.Items(i).Checked = True
            Next
            ' As in ac, this extension only names the temporary file saved on cancel.
            If Right(mydata.Items(0).SubItems(2).Text, 5) = ".xlsx" Then '第一行的后5位数就是要保存的文件类型。
                mybiao = ".xlsx"
            Else
                mybiao = ".xls"
            End If
            Dim ofdsavn As New SaveFileDialog
            ofdsavn.Title = "保存刚合并多表的文件"
            ofdsavn.FileName = "已合并"
            ofdsavn.Filter = "Excel文件|*.xlsx;*.xls"
            ofdsavn.InitialDirectory = genjiapath
            ofdsavn.RestoreDirectory = True
            If ofdsavn.ShowDialog = Windows.Forms.DialogResult.OK Then
                '保存到指定目录
                If Dir(ofdsavn.FileName) <> "" Then Kill(ofdsavn.FileName)
                Workss.SaveAs(ofdsavn.FileName)
                Workss.Close()
                shuchu.Text = "表格已经保存到路径："
                excel.Quit()
                Bname = Nothing
                fanwei = Nothing
                sheetzuihouguan = Nothing
                Workss = Nothing
                shujubiao = Nothing
                Return True
            Else
                '删除已经存在的文件
                '保存到指定目录
                Dim linshi As String = System.IO.Path.Combine(System.IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & mybiao)
                Workss.SaveAs(linshi)
                Workss.Close()
                ' Deletes the temporary file just saved, so a cancelled merge leaves nothing
                ' behind and returns False.
                Kill(linshi)
                shuchu.Text = "用户取消合并"
                excel.Quit()
                Bname = Nothing
                fanwei = Nothing
                sheetzuihouguan = Nothing
                Workss = Nothing
                shujubiao = Nothing
                Return False
            End If
        Catch ex As Exception
            Bname = Nothing
            fanwei = Nothing
            sheetzuihouguan = Nothing
            Workss = Nothing
            shujubiao = Nothing
            ' Errors surface as a dialog with the exception text rather than propagating to the
            ' caller.
            Dim tishi As New 提示(ex.ToString, "错误")
            tishi.ShowDialog()
            Return False
        End Try
    End Function
End Class
