Imports System.IO
Public Class 派件记录导入
    ''' <summary>
    ''' True only while the import loop in ButtonKaiShiDaoRu runs; the loop re-reads it after each
    ''' DoEvents, so clearing it on FormClosing stops the import at the next row, and DragDrop
    ''' ignores new files while it is True.
    ''' </summary>
    Dim _mymfuinput As Boolean = False

    ''' <summary>
    ''' Set only after myExcel.DaoRuExcel reports success, and never cleared afterwards, so Button2
    ''' refuses to import until at least one file has loaded.
    ''' </summary>
    Dim _Isinputing As Boolean = False
    ''' <summary>
    ''' Path of the last successfully loaded sheet; after the import it is copied by DaoRuBackup, so
    ''' a failed later load leaves the earlier path here.
    ''' </summary>
    Dim _FileName As String = ""
    ''' <summary>
    ''' Only slots 1 to 6 are used, slot 0 never; slot i takes its Name from the ini key 派件记录名称i and
    ''' its ColumnIndex from the grid header with that text, or -1 when none matches.
    ''' CreateONewPaijian reads them as 1 dispatch date, 2 waybill, 3 weight, 4 staff number, 5
    ''' staff name, 6 phone.
    ''' </summary>
    Dim mDaoruGuanLianDate(6) As DagRuGuanLian 'excel 与数据库 字段对应关系
    Private Structure DagRuGuanLian 'Excel列号与列名
        Dim ColumnIndex As Integer
        Dim Name As String
    End Structure


    ''' <summary>
    ''' Stops a running import and detaches the handlers added in Load, so the shared mychanges
    ''' object no longer calls back into a closed form.
    ''' </summary>
    Private Sub 派件记录导入_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        _mymfuinput = False
        Form1.mymdi_daochecaozuo.paijiandaoru_mdi = False

        RemoveHandler ShiJianBianHua.ChangesInLanguageed, AddressOf RefreshLanguage

        RemoveHandler ShiJianBianHua.ChangesInSkined, AddressOf RefreshSkin

    End Sub


    Private Sub 派件记录导入_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MyProgress1.Setobject(Panel4)


        Dim NewDate As Date
        ' Formatting to a date-only string and parsing it back drops the time part; appending "
        ' 00:00:00" then sets the picker to midnight of the same day, e.g. a value at 15:30
        ' becomes 00:00:00.
        NewDate = CDate(Format(DateTimePicker1.Value, "yyyy年MM月dd日"))
        Me.DateTimePicker1.Value = NewDate & " 00:00:00"


        '语言相关设置
        AddHandler ShiJianBianHua.ChangesInLanguageed, AddressOf RefreshLanguage
        ' Applied once here and again each time the ChangesInLanguageed event fires.
        RefreshLanguage()

        '皮肤相关设置
        AddHandler ShiJianBianHua.ChangesInSkined, AddressOf RefreshSkin
        RefreshSkin()
    End Sub

    ''' <summary>
    ''' These parameterised overloads match the event signatures and ignore their argument,
    ''' forwarding to the parameterless versions.
    ''' </summary>
    Private Sub RefreshLanguage(ByVal g_Language As Integer)
        RefreshLanguage()
    End Sub

    Private Sub RefreshLanguage()
    End Sub

    Private Sub RefreshSkin()
    End Sub

    Private Sub RefreshSkin(ByVal Skin As String)
        RefreshSkin()
    End Sub


    ''' <summary>
    ''' Opens the instructions text file with the shell's default program; if it is missing or
    ''' cannot open, the user sees a warning and the exception is logged.
    ''' </summary>
    Private Sub ChakanFuLiao(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim fpath As String = Application.StartupPath & "\设置\文件转换说明.txt"

        Try
            Process.Start(fpath)
        Catch ex As Exception
            Me.Focus()
            Dim daa As New 提示("打开配置文件时发生错误，请稍后再试！", "警告")
            daa.ShowDialog()
            MeDeBug.WriterLog(ex.ToString)
        End Try

    End Sub

    Private Sub ButtonDianJiXuanZe(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        If _mymfuinput = True Then Exit Sub
        Dim myopenfiledialog As New OpenFileDialog()
        myopenfiledialog.Filter = "Excel(*.xls)|*.xls"
        myopenfiledialog.FilterIndex = 2
        myopenfiledialog.RestoreDirectory = True

        '开始打开对话框
        If (myopenfiledialog.ShowDialog() = DialogResult.OK) Then
            MyProgress1.SetLeiXing = 1
            MyProgress1.SetName = "请求服务器响应..."
            MyProgress1.GengXinWeiZhi()
            MyProgress1.Visible = True

            '调用类的方法导入
            Dim mDaoru As Boolean = myExcel.DaoRuExcel(DataGridView1, myopenfiledialog.FileName)

            If mDaoru = True Then
                _Isinputing = True
                _FileName = myopenfiledialog.FileName
            End If

            MyProgress1.Visible = False

            ' AllowUserToAddRows is False, so RowCount is exactly the number of data rows; the
            ' number is converted implicitly to the label's text.
            Label4.Text = DataGridView1.RowCount - 0
            GC.Collect()

        End If

    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        If CheckBox1.Checked = True Then
            DateTimePicker1.Enabled = True
        Else
            DateTimePicker1.Enabled = False
        End If

    End Sub


    ''' <summary>
    ''' Maps the configured column names onto grid headers by exact text. It succeeds when at least
    ''' half the slots matched (UBound 6 / 2 = 3) and the date, weight and staff-name slots (1, 3,
    ''' 5) are among them: matching 1, 3, 5 gives 3 &gt;= 3 and True, while matching 1, 2, 4, 6
    ''' gives 4 but fails because slot 3 is missing.
    ''' </summary>
    Private Function InitGuanLianDate() As Boolean

        Dim i As Integer
        For i = 1 To UBound(mDaoruGuanLianDate)
            ' Reset first so a column index from an earlier file cannot survive into this one.
            mDaoruGuanLianDate(i).ColumnIndex = -1
            mDaoruGuanLianDate(i).Name = myIni.GetINI(Application.StartupPath & "\设置\设置.ini", "单元格", "派件记录名称" & i, "")
        Next

        For i = 0 To DataGridView1.ColumnCount - 1
            For j As Integer = 1 To UBound(mDaoruGuanLianDate)
                Try

                    ' When two headers carry the same configured name, the later column wins
                    ' because the loop keeps overwriting; any exception is swallowed and leaves
                    ' the slot unmatched.
                    If mDaoruGuanLianDate(j).Name = DataGridView1.Columns(i).HeaderText.ToString Then
                        mDaoruGuanLianDate(j).ColumnIndex = i
                    End If
                Catch ex As Exception
                End Try

            Next
        Next

        Dim JiSuan As Long = 0

        For i = 1 To UBound(mDaoruGuanLianDate)
            If mDaoruGuanLianDate(i).ColumnIndex >= 0 Then JiSuan = JiSuan + 1
        Next


        If JiSuan >= UBound(mDaoruGuanLianDate) / 2 And mDaoruGuanLianDate(1).ColumnIndex <> -1 And mDaoruGuanLianDate(3).ColumnIndex <> -1 And mDaoruGuanLianDate(5).ColumnIndex <> -1 Then
            Return True
        Else
            Return False
        End If


    End Function


    ''' <summary>
    ''' Builds one record from the configured columns; a field is set only if its column matched,
    ''' and a failed conversion falls back to today, an empty string or 0. It ignores CheckBox1 and
    ''' never fills the device or operator fields.
    ''' </summary>
    Private Function CreateONewPaijian(ByVal i As Integer) As PaiJianJiLu

        Dim myPaiJianJiLu As PaiJianJiLu = New PaiJianJiLu

        ' Import date is today with the time removed by the format-and-parse round trip.
        myPaiJianJiLu.DaoRuRiQi = CDate(Format(Now, "yyyy-MM-dd"))

        ' Parsed as (ColumnIndex = -1) = False, meaning the column was matched; the same form
        ' repeats for every slot.
        If mDaoruGuanLianDate(1).ColumnIndex = -1 = False Then
            Try
                myPaiJianJiLu.PaiJianRiQi = CDate(DataGridView1.Rows(i).Cells(mDaoruGuanLianDate(1).ColumnIndex).Value)
            Catch ex As Exception
                myPaiJianJiLu.PaiJianRiQi = CDate(Format(Now, "yyyy-MM-dd"))
            End Try

        End If

        If mDaoruGuanLianDate(2).ColumnIndex = -1 = False Then
            Try
                myPaiJianJiLu.DanHao = DataGridView1.Rows(i).Cells(mDaoruGuanLianDate(2).ColumnIndex).Value
            Catch ex As Exception
                myPaiJianJiLu.DanHao = ""
            End Try
        End If

        If mDaoruGuanLianDate(3).ColumnIndex = -1 = False Then
            Try
                ' Val reads only the leading numeric part, so "1.5kg" gives 1.5 and text with no
                ' leading digits gives 0.
                myPaiJianJiLu.ZhongLiang = Val(DataGridView1.Rows(i).Cells(mDaoruGuanLianDate(3).ColumnIndex).Value)
            Catch ex As Exception
                myPaiJianJiLu.ZhongLiang = 0
            End Try
        End If

        If mDaoruGuanLianDate(4).ColumnIndex = -1 = False Then
            Try
                myPaiJianJiLu.YeWuYuanGongHao = DataGridView1.Rows(i).Cells(mDaoruGuanLianDate(4).ColumnIndex).Value
            Catch ex As Exception
                myPaiJianJiLu.YeWuYuanGongHao = ""
            End Try
        End If

        If mDaoruGuanLianDate(5).ColumnIndex = -1 = False Then
            Try
                myPaiJianJiLu.YeWuYuanXingMing = DataGridView1.Rows(i).Cells(mDaoruGuanLianDate(5).ColumnIndex).Value
            Catch ex As Exception
                myPaiJianJiLu.YeWuYuanXingMing = ""
            End Try
        End If

        If mDaoruGuanLianDate(6).ColumnIndex = -1 = False Then
            Try
                myPaiJianJiLu.LianXiDianHua = DataGridView1.Rows(i).Cells(mDaoruGuanLianDate(6).ColumnIndex).Value
            Catch ex As Exception
                myPaiJianJiLu.LianXiDianHua = ""
            End Try
        End If

        Return myPaiJianJiLu
    End Function


    ''' <summary>
    ''' The fixed template layout is tried first and the configured name mapping only if that fails;
    ''' myFlag keeps the choice (0 template, 1 mapping) for every row, and a mapping failure aborts
    ''' before anything is written.
    ''' </summary>
    Private Sub ButtonKaiShiDaoRu(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim myFlag As Long = 0


        If _Isinputing = True Then

            If IsMoBanGeShi() = False Then
                If InitGuanLianDate() = False Then
                    Dim daa As New 提示("Excel里的列，和相关的列名称和数据库对应关系文件不相符！", "警告")
                    daa.ShowDialog()
                    Exit Sub
                End If
                myFlag = 1
            Else
                myFlag = 0
            End If

            Dim myPaiJianJiLu As New PaiJianJiLu
            _mymfuinput = True

            ' Disabled so the handler cannot re-enter while DoEvents pumps messages inside the
            ' loop.
            Button2.Enabled = False
            MyProgress1.SetLeiXing = 1
            MyProgress1.SetName = "请求服务器响应..."
            MyProgress1.GengXinWeiZhi()
            MyProgress1.Visible = True

            Dim rowcount As Long = DataGridView1.RowCount


            For i As Long = 0 To rowcount - 1
                Application.DoEvents()
                MyProgress1.SetJinDu(i, rowcount)

                If _mymfuinput = False Then Exit For

                If myFlag = 0 Then
                    myPaiJianJiLu = CreateMoBanPaijian(i)
                Else
                    myPaiJianJiLu = CreateONewPaijian(i)
                End If

                MyProgress1.SetNeiRong = "正在导入 " & myPaiJianJiLu.DanHao & "   " & i & " / " & rowcount

                ' Rows with an empty waybill are not written. When PaiJianJiLuDBO.Isnothing
                ' returns True the record is edited, and only in update mode (RadioButton1); in
                ' incremental mode such rows are left as they are, and when it returns False the
                ' record is added.
                If myPaiJianJiLu.DanHao <> "" Then

                    If PaiJianJiLuDBO.Isnothing(myPaiJianJiLu.DanHao) = True Then
                        If RadioButton1.Checked = True Then PaiJianJiLuDBO.Editonedata(myPaiJianJiLu)
                    Else
                        PaiJianJiLuDBO.Addonedata(myPaiJianJiLu)
                    End If

                End If

                '判读代收到付里里面必须是已经结算的

                '判读已结算
                If IsYiJieSuan(myPaiJianJiLu.DanHao) = True Then


                    ' When Isnothing returns False a new arrival entry is added; otherwise the
                    ' entry's staff fields are edited, but only if IsPaiJian returns False. Both
                    ' paths set the dispatch date as PaiJianRiQi, and in mapping mode the operator
                    ' fields are never filled by CreateONewPaijian.
                    If DaiShouDaoFuDaoJianJiLuDBO.Isnothing(myPaiJianJiLu.DanHao) = False Then

                        Dim myDaiShouDaoFuDaoJianJiLu As New DaiShouDaoFuDaoJianJiLu


                        myDaiShouDaoFuDaoJianJiLu.DanHao = myPaiJianJiLu.DanHao
                        myDaiShouDaoFuDaoJianJiLu.PaiJianRiQi = myPaiJianJiLu.PaiJianRiQi

                        myDaiShouDaoFuDaoJianJiLu.YeWuYuanGongHao = myPaiJianJiLu.YeWuYuanGongHao
                        myDaiShouDaoFuDaoJianJiLu.YeWuYuanXingMing = myPaiJianJiLu.YeWuYuanXingMing

                        myDaiShouDaoFuDaoJianJiLu.CaoZuoYuanGongHao = myPaiJianJiLu.CaoZuoYuanGongHao
                        myDaiShouDaoFuDaoJianJiLu.CaoZuoYuanXingMing = myPaiJianJiLu.CaoZuoYuanXingMing


                        DaiShouDaoFuDaoJianJiLuDBO.Addonedata(myDaiShouDaoFuDaoJianJiLu)

                    Else '不存在


                        If Not DaiShouDaoFuDaoJianJiLuDBO.IsPaiJian(myPaiJianJiLu.DanHao) Then


                            Dim myDaiShouDaoFuDaoJianJiLu As New DaiShouDaoFuDaoJianJiLu


                            myDaiShouDaoFuDaoJianJiLu.DanHao = myPaiJianJiLu.DanHao
                            myDaiShouDaoFuDaoJianJiLu.PaiJianRiQi = myPaiJianJiLu.PaiJianRiQi

                            myDaiShouDaoFuDaoJianJiLu.YeWuYuanGongHao = myPaiJianJiLu.YeWuYuanGongHao
                            myDaiShouDaoFuDaoJianJiLu.YeWuYuanXingMing = myPaiJianJiLu.YeWuYuanXingMing

                            myDaiShouDaoFuDaoJianJiLu.CaoZuoYuanGongHao = myPaiJianJiLu.CaoZuoYuanGongHao
                            myDaiShouDaoFuDaoJianJiLu.CaoZuoYuanXingMing = myPaiJianJiLu.CaoZuoYuanXingMing


                            DaiShouDaoFuDaoJianJiLuDBO.Editonedata_PaiJianYuan(myDaiShouDaoFuDaoJianJiLu)

                        End If

                    End If

                End If


            Next


            Button2.Enabled = True
            MyProgress1.Visible = False
            _mymfuinput = False

            ' The backup runs even when closing the form cut the loop short.
            DaoRuBackup(_FileName)

            Dim daa2 As New 提示("完成导入！", "警告")
            Me.Focus()
            daa2.ShowDialog()

        Else
            Dim daa3 As New 提示("请先选择或拖入派件记录文件！", "警告")
            daa3.ShowDialog()
        End If


    End Sub


    ''' <summary>
    ''' Reads the fixed template columns 0 to 8 in IsMoBanGeShi order. A checked CheckBox1 replaces
    ''' every row's dispatch date with the picker's date; any failed read falls back to today, an
    ''' empty string or 0 for that field alone.
    ''' </summary>
    Private Function CreateMoBanPaijian(ByVal i As Long) As PaiJianJiLu
        Dim myPaiJianJiLu As PaiJianJiLu = New PaiJianJiLu

        myPaiJianJiLu.DaoRuRiQi = CDate(Format(Now, "yyyy-MM-dd"))

        Try

            If CheckBox1.Checked = True Then
                myPaiJianJiLu.PaiJianRiQi = CDate(Format(DateTimePicker1.Value, "yyyy-MM-dd"))
            Else

                ' CDate throws on an empty or non-date cell, which sends control to the fallback
                ' of today's date.
                myPaiJianJiLu.PaiJianRiQi = CDate(DataGridView1.Rows(i).Cells(0).Value)
            End If

        Catch ex As Exception
            myPaiJianJiLu.PaiJianRiQi = CDate(Format(Now, "yyyy-MM-dd"))
        End Try

        Try
            myPaiJianJiLu.DanHao = DataGridView1.Rows(i).Cells(1).Value
        Catch ex As Exception
            myPaiJianJiLu.DanHao = ""
        End Try

        Try
            myPaiJianJiLu.ZhongLiang = Val(DataGridView1.Rows(i).Cells(2).Value)
        Catch ex As Exception
            myPaiJianJiLu.ZhongLiang = 0
        End Try

        Try
            myPaiJianJiLu.YeWuYuanGongHao = DataGridView1.Rows(i).Cells(3).Value.ToString
        Catch ex As Exception
            myPaiJianJiLu.YeWuYuanGongHao = ""
        End Try

        Try
            myPaiJianJiLu.YeWuYuanXingMing = DataGridView1.Rows(i).Cells(4).Value.ToString
        Catch ex As Exception
            myPaiJianJiLu.YeWuYuanXingMing = ""
        End Try

        Try
            myPaiJianJiLu.LianXiDianHua = DataGridView1.Rows(i).Cells(5).Value.ToString
        Catch ex As Exception
            myPaiJianJiLu.LianXiDianHua = ""
        End Try

        Try
            myPaiJianJiLu.PaiJianSheBei = DataGridView1.Rows(i).Cells(6).Value.ToString
        Catch ex As Exception
            myPaiJianJiLu.PaiJianSheBei = ""
        End Try

        Try
            myPaiJianJiLu.CaoZuoYuanGongHao = DataGridView1.Rows(i).Cells(7).Value.ToString
        Catch ex As Exception
            myPaiJianJiLu.CaoZuoYuanGongHao = ""
        End Try

        Try
            myPaiJianJiLu.CaoZuoYuanXingMing = DataGridView1.Rows(i).Cells(8).Value.ToString
        Catch ex As Exception
            myPaiJianJiLu.CaoZuoYuanXingMing = ""
        End Try

        Return myPaiJianJiLu


    End Function


    ''' <summary>
    ''' True only when the first nine headers equal the template names in order; extra columns after
    ''' the ninth are allowed, and a sheet with fewer than nine columns throws on Columns(n), which
    ''' is caught and returns False.
    ''' </summary>
    Private Function IsMoBanGeShi() As Boolean
        IsMoBanGeShi = False

        Try
            Dim mLastColumn As Long

            mLastColumn = DataGridView1.ColumnCount - 1

            If DataGridView1.Columns(0).HeaderText = "派件日期" Then
                If DataGridView1.Columns(1).HeaderText = "单号" Then
                    If DataGridView1.Columns(2).HeaderText = "重量" Then
                        If DataGridView1.Columns(3).HeaderText = "业务员工号" Then
                            If DataGridView1.Columns(4).HeaderText = "业务员姓名" Then
                                If DataGridView1.Columns(5).HeaderText = "联系电话" Then
                                    If DataGridView1.Columns(6).HeaderText = "派件设备" Then
                                        If DataGridView1.Columns(7).HeaderText = "操作员工号" Then
                                            If DataGridView1.Columns(8).HeaderText = "操作员姓名" Then

                                                IsMoBanGeShi = True
                                            End If
                                        End If

                                    End If
                                End If

                            End If
                        End If

                    End If
                End If

            End If

        Catch ex As Exception
            IsMoBanGeShi = False
        End Try

    End Function



    ''' <summary>
    ''' Ignored while an import is running, and a drop of more than one file is refused outright;
    ''' DoEvents lets the progress overlay paint before the load blocks the thread.
    ''' </summary>
    Private Sub 派件记录导入_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles DataGridView1.DragDrop, Label1.DragDrop, Panel5.DragDrop

        If _mymfuinput = True Then Exit Sub
        Dim FileNames() As String
        FileNames = CType(e.Data.GetData(DataFormats.FileDrop, False), String())

        If FileNames.Length > 1 Then
            Exit Sub
        End If

        MyProgress1.SetLeiXing = 1
        MyProgress1.SetName = "请求服务器响应..."
        MyProgress1.GengXinWeiZhi()
        MyProgress1.Visible = True
        Application.DoEvents()

        Dim mDaoru As Boolean = myExcel.DaoRuExcel(DataGridView1, FileNames(0))
        If mDaoru = True Then
            _Isinputing = True
            _FileName = FileNames(0)
        End If
        Label4.Text = DataGridView1.RowCount - 0


        MyProgress1.Visible = False

    End Sub

    Private Sub 派件记录导入_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles DataGridView1.DragEnter, Label1.DragEnter, Panel5.DragEnter

        '一定要加上，否则当DataGridView为空时不会被执行
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then

            '此句非常重要，否则drop事件不会被引发
            e.Effect = DragDropEffects.Move
        Else

            e.Effect = DragDropEffects.None
        End If
    End Sub

    ''' <summary>
    ''' The backup goes to &lt;startup&gt;\记事本\派件记录导入\&lt;year&gt;\&lt;month&gt;\ as
    ''' 单元格_&lt;year&gt;年&lt;month&gt;月&lt;day&gt;日 plus the source extension, with month and day
    ''' not zero-padded. If that name already holds a non-empty file, suffixes 1, 2, … are tried
    ''' after 日 until one is free, so the third backup of a day ends in 日2.
    ''' </summary>
    Private Sub DaoRuBackup(ByVal fileName As String)
        Dim myPath As String = Application.StartupPath & "\记事本\派件记录导入\"
        Dim FnamEx As String = "单元格"
        Dim fnamExt As String = Path.GetExtension(fileName)
        Dim j As Long = 1

        Dim myBackupFile As String = ""

        Dim ayearString As String
        ayearString = Now.Year.ToString
        Dim MonthString As String
        MonthString = Now.Month.ToString
        Dim DayString As String
        DayString = Now.Day.ToString


        ' FileDeal counts an empty file as absent, so a zero-length file under the base name is
        ' overwritten rather than skipped.
        If FileDeal(myPath & "\" & ayearString & "\" & MonthString & "\" & FnamEx & "_" & ayearString & "年" & MonthString & "月" & DayString & "日" & fnamExt) = True Then
            Do While FileDeal(myPath & "\" & ayearString & "\" & MonthString & "\" & FnamEx & "_" & ayearString & "年" & MonthString & "月" & DayString & "日" & j & fnamExt) = True
                j = j + 1
            Loop

            myBackupFile = myPath & "\" & ayearString & "\" & MonthString & "\" & FnamEx & "_" & ayearString & "年" & MonthString & "月" & DayString & "日" & j & fnamExt
        Else
            myBackupFile = myPath & "\" & ayearString & "\" & MonthString & "\" & FnamEx & "_" & ayearString & "年" & MonthString & "月" & DayString & "日" & fnamExt
        End If

        CopyBackupFile(fileName, myBackupFile)

    End Sub

    ''' <summary>
    ''' Returns False when the source is missing or empty, or when the copy throws; an existing
    ''' backup of the chosen name is overwritten. DaoRuBackup ignores the result.
    ''' </summary>
    Private Function CopyBackupFile(ByVal fileName As String, ByVal backupFile As String) As Boolean
        If FileDeal(fileName) = False Then

            Return False
        Else

            CreateDirectoryOfFile(backupFile)

            Try
                File.Copy(fileName, backupFile, True)
                Return True
            Catch ex As Exception
                Return False
            End Try

        End If
    End Function

    ''' <summary>
    ''' True only for an existing file longer than zero bytes. Only ApplicationException is caught
    ''' here, so any other exception reaches the caller, and every call forces a garbage collection.
    ''' </summary>
    Private Function FileDeal(ByVal FilePath As String) As Boolean

        Try
            If System.IO.File.Exists(FilePath) Then '判断文件是否为空
                Dim fileinfo As New FileInfo(FilePath)

                If fileinfo.Length <= 0 Then
                    FileDeal = False
                Else
                    FileDeal = True
                End If
                fileinfo = Nothing

            Else
                FileDeal = False
            End If

        Catch ex As System.ApplicationException
            FileDeal = False
        End Try

        System.GC.Collect()
    End Function



    ''' <summary>
    ''' Rebuilds the path one backslash-separated segment at a time, trimming each and creating any
    ''' missing folder; the last segment is the file name and is skipped. Nothing happens when the
    ''' file already exists.
    ''' </summary>
    Private Sub CreateDirectoryOfFile(ByVal fileName As String)
        If Not (System.IO.File.Exists(fileName)) Then

            Dim mytmp As String() = fileName.Split(New Char() {"\"c})
            Dim mystr As String = String.Empty
            For i As Integer = 0 To mytmp.Length - 2
                mystr += (mytmp(i).Trim()) & "\"
                If Not (System.IO.Directory.Exists(mystr)) Then
                    System.IO.Directory.CreateDirectory(mystr)
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' True when the waybill is a settled cash-on-delivery or freight-collect one: the 派件代收/派件到付 bill import has put it in PaiJianDaiShouDaoFuZhangDan.
    ''' </summary>
    Private Function IsYiJieSuan(ByVal DanHao As String) As Boolean
        Dim cmd As New SqlClient.SqlCommand("select count(*) from PaiJianDaiShouDaoFuZhangDan where 单号=@单号", ShuJuKu.sqlConnection)
        cmd.Parameters.Add(New SqlClient.SqlParameter("@单号", SqlDbType.NVarChar, 50)).Value = DanHao
        Return CInt(cmd.ExecuteScalar()) > 0
    End Function
End Class
