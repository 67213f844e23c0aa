''' <summary>
''' 正在导入 becomes True only after a spreadsheet loads into the grid, and the Import All button checks
''' it. 停止导入 is True while the import loop runs, and the loop goes on only while it stays True.
''' 导入文件的路径 is the loaded file that gets backed up after an import.
''' </summary>
Public Class 签收记录导入
    Private 正在导入 As Boolean = False
    Private 停止导入 As Boolean = False
    Private 导入文件的路径 As String = ""

    ''' <summary>
    ''' Seven slots, 0 to 6, but every loop and lookup uses only 1 to 6. Each slot pairs a header
    ''' text read from the INI file with the grid column index where that header was found, or -1.
    ''' </summary>
    Dim 标题() As 列标题 = New 列标题(6) {}
    Private Structure 列标题 'Excel列号与列名
        Dim Excel中列号 As Integer
        Dim 列标题 As String
    End Structure

    ''' <summary>
    ''' Setting 停止导入 to False makes a running import loop exit on its next row. This works because
    ''' the loop calls Application.DoEvents, which lets the close event run mid-import.
    ''' </summary>
    Private Sub 签收记录导入_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        停止导入 = False
        Form1.mymdi_daochecaozuo.qianshoudaoru_mdi = False
        ' These removals pair with the AddHandler calls in Load, so the language and skin events
        ' stop reaching this form once it is closed.
        RemoveHandler ShiJianBianHua.ChangesInLanguageed, AddressOf Me.更改多国语言
        RemoveHandler ShiJianBianHua.ChangesInSkined, AddressOf Me.修改皮肤
    End Sub

    Private Sub 签收记录导入_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        MyProgress1.Setobject(Me.Panel4)
        ' Drops the time of day, so the picker holds today's date at 00:00:00.
        Dim 时间 As Date = CDate(Format(DateTimePicker1.Value, "yyyy-MM-dd"))
        DateTimePicker1.Value = 时间 + " 00:00:00" '查询用

        AddHandler ShiJianBianHua.ChangesInLanguageed, AddressOf Me.更改多国语言
        Call 更改多国语言()

        AddHandler ShiJianBianHua.ChangesInSkined, AddressOf Me.修改皮肤
        Call 修改皮肤()
    End Sub
    ''' <summary>
    ''' The overloads with a parameter only match the event signatures and forward to the
    ''' parameterless versions, whose bodies are empty.
    ''' </summary>
    Private Sub 更改多国语言(ByVal Language As Integer)
        Call 更改多国语言()
    End Sub
    Private Sub 更改多国语言()
    End Sub
    Private Sub 修改皮肤()
    End Sub
    Private Sub 修改皮肤(ByVal ziti As String)
        Call 修改皮肤()
    End Sub
    Private Sub 打开模板_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Opens the template under the startup folder's 模板 subfolder with the shell's default
        ' program. Any failure shows a message and is logged.
        Dim 附件路径 As String = Application.StartupPath & "\模板\签收记录导入模板.xlsx"
        Try
            Process.Start(附件路径)
        Catch ex As Exception
            Me.Focus()
            Dim MYtiShi3 As New 提示("不能打开模板，可能该文件已经处于打开状态。", "提示框") '显示提示 注意不能换行，可以在输入文字中用 & vbNewLine &
            MYtiShi3.ShowDialog()
            Call MeDeBug.WriterLog(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Loads a chosen spreadsheet into the grid through myExcel.DaoRuExcel. FilterIndex 2
    ''' preselects the all-files filter.
    ''' </summary>
    Private Sub 导入Excel文件_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim dialog As New OpenFileDialog() '使用Opendlg
        dialog.Filter = "Excel文件(*.xlsx;*.xls)|*.xlsx;*.xls|所有文件(*.*)|*.*"   '选择文件类型
        dialog.FilterIndex = 2
        dialog.RestoreDirectory = True     '保存目录
        If dialog.ShowDialog() = DialogResult.OK Then   '设置对话框
            MyProgress1.SetLeiXing = 1 '1,进度提示
            MyProgress1.SetName = "提示信息"
            MyProgress1.GengXinWeiZhi() '需要先显示才能获取宽度和高度，所以先更新坐标

            MyProgress1.Visible = True
            ' Only a successful load sets the flag and records the path. A failed load leaves the
            ' values from any earlier successful load in place.
            If myExcel.DaoRuExcel(DataGridView1, dialog.FileName) = True Then
                正在导入 = True
                导入文件的路径 = dialog.FileName
            End If
            MyProgress1.Visible = False


            ' AllowUserToAddRows is False, so RowCount is exactly the number of loaded data rows.
            Label4.Text = Me.DataGridView1.RowCount - 0

            GC.Collect()
        End If
    End Sub
  

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        If CheckBox1.Checked Then 'True
            DateTimePicker1.Enabled = True
        Else
            DateTimePicker1.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Reads expected headers 标题1 to 标题6 from Excel固定表头.Ini and marks each as not found. It then
    ''' scans every grid column header for an exact text match and keeps the column index. If the
    ''' same header appears twice, the later column wins. The check passes when at least 6/2 = 3
    ''' headers are found and headers 1, 4 and 6 are all among them. For example, finding 1, 2, 4
    ''' and 6 gives 4 ≥ 3, so it passes. Finding 1, 2, 3, 5 and 6 fails because 4 is missing.
    ''' </summary>
    Private Function ExcelTitle是否包括必要的字段() As Boolean

        For i As Integer = 1 To UBound(标题)
            标题(i).Excel中列号 = -1
            标题(i).列标题 = PeiZhi.GetINI(Application.StartupPath & "\INI\" & "Excel固定表头.Ini", "签收记录导入Excel的标题", "标题" & CStr(i), "")
        Next i
        For jj As Integer = 0 To Me.DataGridView1.ColumnCount - 1
            For i As Integer = 1 To UBound(标题)  '对比Excel实际列的内容，和每个标题是否匹配，匹配保存列号在数值中
                Try
                    If 标题(i).列标题 = Me.DataGridView1.Columns.Item(jj).HeaderText.ToString Then
                        标题(i).Excel中列号 = jj
                    End If
                Catch ex As Exception

                End Try
            Next i
        Next jj
        Dim 包含标题的数量 As Long = 0
        For i As Integer = 1 To UBound(标题)  '统计Excel中包含的标题数量
            If 标题(i).Excel中列号 >= 0 Then
                '有该标题
                包含标题的数量 += 1
            End If
        Next i

        ' UBound(标题) / 2 is floating division, giving 3.0.
        If 包含标题的数量 >= ((UBound(标题) / 2)) And 标题(1).Excel中列号 <> -1 And 标题(4).Excel中列号 <> -1 And 标题(6).Excel中列号 <> -1 Then
            '至少包括一半的标题，并且标题(1)、标题(4)、标题(6)必要的包含，应该可以导入了
            Return True
        End If

        Return False
    End Function
    ''' <summary>
    ''' Builds a record from the columns found by ExcelTitle是否包括必要的字段, so that check must run first.
    ''' A missing header leaves the property at QianShouJiLu's default. A cell that fails to convert
    ''' falls back to today's date or "". Unlike 按标准格式构造对象, this path ignores the unified-date
    ''' checkbox.
    ''' </summary>
    Private Function 从数据库中取值并构造对象(ByVal gridview行数 As Integer) As QianShouJiLu

        ' 日期时间 '转换成对象的属性
        Dim 当前对象 As New QianShouJiLu
        当前对象.DaoRuRiQi = CDate(Format(Now, "yyyy-MM-dd")) '今天的日期

        If 标题(1).Excel中列号 <> -1 Then
            Try
                当前对象.QianShouRiQi = CDate(Me.DataGridView1.Rows(gridview行数).Cells(标题(1).Excel中列号).Value)
            Catch ex As Exception
                当前对象.QianShouRiQi = CDate(Format(Now, "yyyy-MM-dd"))
            End Try
        End If
        If 标题(2).Excel中列号 <> -1 Then
            Try
                当前对象.DanHao = CStr(Me.DataGridView1.Rows(gridview行数).Cells(标题(2).Excel中列号).Value)
            Catch ex As Exception
                当前对象.DanHao = ""
            End Try
        End If
        If 标题(3).Excel中列号 <> -1 Then
            Try
                当前对象.YeWuYuanGongHao = CStr(Me.DataGridView1.Rows(gridview行数).Cells(标题(3).Excel中列号).Value)
            Catch ex As Exception
                当前对象.YeWuYuanGongHao = ""
            End Try
        End If
        If 标题(4).Excel中列号 <> -1 Then
            Try
                当前对象.YeWuYuanXingMing = CStr(Me.DataGridView1.Rows(gridview行数).Cells(标题(4).Excel中列号).Value)
            Catch ex As Exception
                当前对象.YeWuYuanXingMing = ""
            End Try
        End If
        If 标题(5).Excel中列号 <> -1 Then
            Try
                当前对象.CaoZuoYuanGongHao = CStr(Me.DataGridView1.Rows(gridview行数).Cells(标题(5).Excel中列号).Value)
            Catch ex As Exception
                当前对象.CaoZuoYuanGongHao = ""
            End Try
        End If
        If 标题(6).Excel中列号 <> -1 Then
            Try
                当前对象.CaoZuoYuanXingMing = CStr(Me.DataGridView1.Rows(gridview行数).Cells(标题(6).Excel中列号).Value)
            Catch ex As Exception
                当前对象.CaoZuoYuanXingMing = ""
            End Try
        End If


        Return 当前对象
    End Function
    ''' <summary>
    ''' Mode 0 reads fixed column positions and is chosen when the first six headers are the template's.
    ''' Otherwise mode 1 maps columns by header text and refuses the file if the header check fails.
    ''' </summary>
    Private Sub 全部导入_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim 导入方法 As Long = 0
        If 正在导入 = True Then
            Dim 结果 As Boolean = 是否有在DataGridView中下载标准的标题()
            If 结果 = False Then
                If ExcelTitle是否包括必要的字段() = False Then
                    Dim MYtiShi8 As New 提示("下载文件标题与要求不一致，为避免混淆无法导入。", "提示框") '显示提示 注意不能换行，可以在输入文字中用 & vbNewLine &
                    MYtiShi8.ShowDialog()
                    Return
                Else
                    导入方法 = 1
                End If
            Else
                导入方法 = 0
            End If

            Dim 当前对象 As QianShouJiLu = New QianShouJiLu

            ' Marks the import as running. Drops are ignored while it is True. Disabling the
            ' button stops DoEvents from starting a second run.
            Me.停止导入 = True
            Me.Button2.Enabled = False

            MyProgress1.SetLeiXing = 1 '1,进度提示
            MyProgress1.SetName = "提示信息"
            MyProgress1.GengXinWeiZhi() '需要先显示才能获取宽度和高度，所以先更新坐标

            MyProgress1.Visible = True
            Dim 最大数 As Long = Me.DataGridView1.RowCount
            For i As Long = 0 To 最大数 - 1
                ' Keeps the form responsive and lets a close request clear 停止导入 between rows.
                Application.DoEvents()
                ' i starts at 0, so the last report is 最大数 - 1 of 最大数.
                MyProgress1.SetJinDu(i, 最大数)

                If 停止导入 = True Then
                Else
                    Exit For
                End If

                If 导入方法 = 0 Then
                    当前对象 = 按标准格式构造对象(i)
                Else
                    当前对象 = 从数据库中取值并构造对象(CInt(i))
                End If
                MyProgress1.SetNeiRong = "正在导入 " & 当前对象.DanHao & "   " & i & " / " & 最大数


                ' Rows with a blank number skip the sign-off table. The pending-inspection step
                ' below still runs for them.
                If 当前对象.DanHao = "" Then
                Else
                    ' When Isnothing returns True, the existing record is edited, but only in
                    ' update mode; append mode leaves it unchanged. When it returns False, the
                    ' record is added in either mode.
                    If QianShouJiLuDBO.Isnothing(当前对象.DanHao) = True Then
                        If RadioButton1.Checked Then
                            QianShouJiLuDBO.Editonedata(当前对象)
                        Else
                            '不进行插入
                        End If
                    Else
                        QianShouJiLuDBO.Addonedata(当前对象)
                    End If

                End If

                ' For rows this check selects, Isnothing False adds a pending-inspection record,
                ' and True edits it through Editonedata_QianShouPaiJianYuan. Only the number and
                ' the four staff fields are copied; no dates are.
                If 是否需要在待收到妇到检记录中插入(当前对象.DanHao) = True Then  '如果在不应签收的情况下录入后即做了待收到妇到检记录

                    Dim 当前数据库中是否否 As Boolean = DaiShouDaoFuDaoJianJiLuDBO.Isnothing(当前对象.DanHao)
                    If 当前数据库中是否否 = False Then
                        Dim 待收到妇到检实例 As New DaiShouDaoFuDaoJianJiLu

                        待收到妇到检实例.DanHao = 当前对象.DanHao
                        待收到妇到检实例.YeWuYuanGongHao = 当前对象.YeWuYuanGongHao
                        待收到妇到检实例.YeWuYuanXingMing = 当前对象.YeWuYuanXingMing
                        待收到妇到检实例.CaoZuoYuanGongHao = 当前对象.CaoZuoYuanGongHao
                        待收到妇到检实例.CaoZuoYuanXingMing = 当前对象.CaoZuoYuanXingMing
                        DaiShouDaoFuDaoJianJiLuDBO.Addonedata(待收到妇到检实例)   '插入一条到数据库
                    Else

                        Dim 待收到妇到检实例 As New DaiShouDaoFuDaoJianJiLu
                        待收到妇到检实例.DanHao = 当前对象.DanHao
                        待收到妇到检实例.YeWuYuanGongHao = 当前对象.YeWuYuanGongHao
                        待收到妇到检实例.YeWuYuanXingMing = 当前对象.YeWuYuanXingMing
                        待收到妇到检实例.CaoZuoYuanGongHao = 当前对象.CaoZuoYuanGongHao
                        待收到妇到检实例.CaoZuoYuanXingMing = 当前对象.CaoZuoYuanXingMing
                        DaiShouDaoFuDaoJianJiLuDBO.Editonedata_QianShouPaiJianYuan(待收到妇到检实例)  '更新一条到数据库如果是签收员状态
                    End If
                End If

            Next i

            ' This runs whether the loop finished or was stopped by closing, so a partial import
            ' is still backed up and reported as complete.
            Me.Button2.Enabled = True  '导入完毕
            MyProgress1.Visible = False
            停止导入 = False
            备份导入文件(Me.导入文件的路径)
            Dim MYtiShi5 As New 提示("导入完成", "提示框") '显示提示 注意不能换行，可以在输入文字中用 & vbNewLine &
            Me.Focus()
            MYtiShi5.ShowDialog()
        Else
            ' Reached when no spreadsheet has loaded successfully yet.
            Dim MYtiShi5 As New 提示("总数1.1", "提示框") '显示提示 注意不能换行，可以在输入文字中用 & vbNewLine &
            MYtiShi5.ShowDialog()
        End If
    End Sub
    ''' <summary>
    ''' Fixed layout: column 0 is the sign-off date, column 1 the number, and columns 2 to 5 the
    ''' staff numbers and names. With the checkbox ticked, every row takes the picker's date instead
    ''' of column 0. An empty cell makes .Value.ToString throw, and the catch turns that into "".
    ''' </summary>
    Private Function 按标准格式构造对象(ByVal gridview行数 As Long) As QianShouJiLu
        Dim 当前对象 As New QianShouJiLu
        当前对象.DaoRuRiQi = CDate(Format(Now, "yyyy-MM-dd")) '今天的日期

        Try
            If CheckBox1.Checked Then
                当前对象.QianShouRiQi = CDate(Format(DateTimePicker1.Value, "yyyy-MM-dd"))
            Else
                当前对象.QianShouRiQi = CDate(Me.DataGridView1.Rows(CInt(gridview行数)).Cells(0).Value)
            End If
        Catch ex As Exception
            当前对象.QianShouRiQi = CDate(Format(Now, "yyyy-MM-dd"))
        End Try
        Try
            当前对象.DanHao = CStr(Me.DataGridView1.Rows(CInt(gridview行数)).Cells(1).Value)
        Catch ex As Exception
            当前对象.DanHao = ""
        End Try
        Try
            当前对象.YeWuYuanGongHao = Me.DataGridView1.Rows(CInt(gridview行数)).Cells(2).Value.ToString
        Catch ex As Exception
            当前对象.YeWuYuanGongHao = ""
        End Try
        Try
            当前对象.YeWuYuanXingMing = Me.DataGridView1.Rows(CInt(gridview行数)).Cells(3).Value.ToString
        Catch ex As Exception
            当前对象.YeWuYuanXingMing = ""
        End Try
        Try
            当前对象.CaoZuoYuanGongHao = Me.DataGridView1.Rows(CInt(gridview行数)).Cells(4).Value.ToString
        Catch ex As Exception
            当前对象.CaoZuoYuanGongHao = ""
        End Try
        Try
            当前对象.CaoZuoYuanXingMing = Me.DataGridView1.Rows(CInt(gridview行数)).Cells(5).Value.ToString
        Catch ex As Exception
            当前对象.CaoZuoYuanXingMing = ""
        End Try

        Return 当前对象
    End Function
    ''' <summary>
    ''' True only when columns 0 to 5 carry the headers of 模板\签收记录导入模板.xlsx in order. With fewer
    ''' than six columns, Columns(5) throws and the result is False.
    ''' </summary>
    Private Function 是否有在DataGridView中下载标准的标题() As Boolean
        Dim 结果 As Boolean = False
        Try
            If Me.DataGridView1.Columns(0).HeaderText = "签收日期" AndAlso _
               Me.DataGridView1.Columns(1).HeaderText = "单号" AndAlso _
               Me.DataGridView1.Columns(2).HeaderText = "业务员工号" AndAlso _
               Me.DataGridView1.Columns(3).HeaderText = "业务员姓名" AndAlso _
               Me.DataGridView1.Columns(4).HeaderText = "操作员工号" AndAlso _
               Me.DataGridView1.Columns(5).HeaderText = "操作员姓名" Then
                结果 = True
            End If
        Catch ex As Exception
            结果 = False
        End Try
        Return 结果
    End Function
    ''' <summary>
    ''' Shares one handler across the grid, the panel and the label. Drops are ignored while an
    ''' import runs, and more than one file is rejected.
    ''' </summary>
    Private Sub 拖拽文件到DataGridView(ByVal sender As Object, ByVal e As DragEventArgs) Handles DataGridView1.DragDrop, Panel5.DragDrop, Label1.DragDrop
        If 停止导入 = False Then
            Dim fpath() As String = CType(e.Data.GetData(DataFormats.FileDrop, False), String()) '获取拖拽的所有文件路径
            If fpath.Length > 1 Then '只支持单个文件拖入
                Return
            End If

            MyProgress1.SetLeiXing = 1 '1,进度提示
            MyProgress1.SetName = "提示信息"
            MyProgress1.GengXinWeiZhi() '需要先显示才能获取宽度和高度，所以先更新坐标

            MyProgress1.Visible = True
            ' Lets the progress box paint before the blocking load starts.
            Application.DoEvents()
            If myExcel.DaoRuExcel(Me.DataGridView1, fpath(0)) = True Then
                正在导入 = True
                导入文件的路径 = fpath(0)
            End If

            Label4.Text = Me.DataGridView1.RowCount - 0
            MyProgress1.Visible = False

        End If


    End Sub
    ''' <summary>
    ''' Accepts only file drops. The Move effect sets the cursor the user sees, and the drop handler
    ''' reads only the path.
    ''' </summary>
    Private Sub 拖拽文件进入DataGridView(ByVal sender As Object, ByVal e As DragEventArgs) Handles DataGridView1.DragEnter, Panel5.DragEnter, Label1.DragEnter
        '如果拖拽的是单个文件即文件名
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            '指定拖拽事件为移动（前面的图标代表可做的操作）
            e.Effect = DragDropEffects.Move
        Else
            '如果不是文件，则不接受（图标表示不接受）
            e.Effect = DragDropEffects.None
        End If
    End Sub
    ''' <summary>
    ''' Builds the backup name as startup path\year\month\文件夹名\ and then year年month月day日, so month
    ''' and day stay unpadded. When that name is taken, it tries
    ''' appending 序号 1, 2 and so on until a free one turns up. For example, if the base name and the
    ''' name with 1 both exist, the copy uses 2. A zero-byte file counts as free and is overwritten.
    ''' </summary>
    Private Sub 备份导入文件(ByVal 文件路径 As String)
        Dim 备份目录 As String = Application.StartupPath & ""
        Dim 文件夹名 As String = "签收记录导入Excel的标题"
        Dim 扩展名 As String = IO.Path.GetExtension(文件路径)
        Dim 序号 As Long = 1
        Dim 目标路径 As String = ""
        Dim 年 As String = Now.Year.ToString()
        Dim 月 As String = Now.Month.ToString()
        Dim 日 As String = Now.Day.ToString()
        If Me.文件是否存在(备份目录 & "\" & 年 & "\" & 月 & "\" & 文件夹名 & "\" & 年 & "年" & 月 & "月" & 日 & "日" & 扩展名) Then
            Do While Me.文件是否存在(备份目录 & "\" & 年 & "\" & 月 & "\" & 文件夹名 & "\" & 年 & "年" & 月 & "月" & 日 & "日" & 序号 & 扩展名)
                序号 += 1
            Loop
            目标路径 = 备份目录 & "\" & 年 & "\" & 月 & "\" & 文件夹名 & "\" & 年 & "年" & 月 & "月" & 日 & "日" & 序号 & 扩展名
        Else
            目标路径 = 备份目录 & "\" & 年 & "\" & 月 & "\" & 文件夹名 & "\" & 年 & "年" & 月 & "月" & 日 & "日" & 扩展名
        End If
        复制文件(文件路径, 目标路径)
    End Sub
    ''' <summary>
    ''' Returns False when the source is missing or empty, or when the copy throws. An existing
    ''' target is overwritten. 备份导入文件 ignores the result.
    ''' </summary>
    Private Function 复制文件(ByVal 源文件 As String, ByVal 目标文件 As String) As Boolean
        Dim 结果 As Boolean
        If Not 文件是否存在(源文件) Then
            结果 = False
        Else
            创建文件夹(目标文件)
            Try
                IO.File.Copy(源文件, 目标文件, True)
                结果 = True
            Catch ex As Exception
                结果 = False
            End Try
        End If
        Return 结果
    End Function
    ''' <summary>
    ''' A file exists here only if it is present with length above 0. Only ApplicationException is
    ''' caught, so other exceptions reach the caller.
    ''' </summary>
    Private Function 文件是否存在(ByVal 文件路径 As String) As Boolean
        Dim 结果 As Boolean
        Dim 文件信息 As IO.FileInfo
        Try
            If IO.File.Exists(文件路径) Then
                文件信息 = New IO.FileInfo(文件路径)
                If 文件信息.Length <= 0 Then
                    结果 = False
                Else
                    结果 = True
                End If
                文件信息 = Nothing
            Else
                结果 = False
            End If
        Catch ex As ApplicationException
            结果 = False
        End Try
        GC.Collect()
        Return 结果
    End Function
    ''' <summary>
    ''' Runs only when the target file does not exist. It walks every segment except the last,
    ''' appends each trimmed segment to 文件夹, and creates that directory if it is missing.
    ''' </summary>
    Private Sub 创建文件夹(ByVal 文件路径 As String)
        If Not IO.File.Exists(文件路径) Then
            Dim 路径段() As String = 文件路径.Split("\"c)
            Dim 文件夹 As String = String.Empty
            For i As Integer = 0 To 路径段.Length - 2
                文件夹 = 文件夹 & 路径段(i).Trim() & "\"
                If Not IO.Directory.Exists(文件夹) Then IO.Directory.CreateDirectory(文件夹)
            Next i
        End If
    End Sub
    ''' <summary>
    ''' True when the signed waybill is a cash-on-delivery or freight-collect one (listed in PaiJianDaiShouDaoFuZhangDan), so it belongs in DaiShouDaoFuDaoJianJiLu.
    ''' </summary>
    Private Function 是否需要在待收到妇到检记录中插入(ByVal DanHao As String) As Boolean
        Dim cmd As New SqlClient.SqlCommand("select count(*) from PaiJianDaiShouDaoFuZhangDan where 单号=@单号", ShuJuKu.sqlConnection)
        cmd.Parameters.Add(New SqlClient.SqlParameter("@单号", SqlDbType.NVarChar, 50)).Value = DanHao
        Return CInt(cmd.ExecuteScalar()) > 0
    End Function
End Class
