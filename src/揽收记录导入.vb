Option Strict On
''' <summary>
''' Loads a spreadsheet into the grid and then imports it row by row into the waybill store. The
''' workbook arrives through the file dialog or by drag and drop, and the import loop turns each
''' grid row into a LanShouJiLu, which it adds or edits through LanShouJiLuDBO. Rows are read by one
''' of two readers: a fixed-position reader when the headers exactly match the eleven-column
''' standard layout, or a header-matching reader whose column names come from an ini file in the
''' template folder. Some waybills also get a DaiShouDaoFuShouJianJiLu entry. Form-level flags link
''' the load step, the import loop and form closing, and after each run the source file is copied
''' into a dated archive folder.
''' </summary>
Public Class 揽收记录导入
    ''' <summary>
    ''' Set to True only after DaoRuExcel reports success; the import button refuses to run until
    ''' then. Nothing in this form sets it back to False.
    ''' </summary>
    Private wenjian_yuanyou As Boolean = False
    ''' <summary>
    ''' True only while the import loop runs. The loop checks it on every row, so clearing it
    ''' elsewhere, as FormClosing does, stops the import at the next row. Drag-drop loading is
    ''' ignored while it is True.
    ''' </summary>
    Private Dao_Ru_Zhong As Boolean = False
    ''' <summary>
    ''' Path of the last workbook that loaded successfully; GengXinExcelTime archives it after an
    ''' import.
    ''' </summary>
    Private DaoRuWenJian As String = ""


    ''' <summary>
    ''' Slots 1 to 9 hold, for each importable field, the header name from the ini file (LieMing)
    ''' and the matched grid column (LieHao, -1 when unmatched); index 0 is never used.
    ''' </summary>
    Private DaoRuBiao(9) As DaoRuJieGouBian
    Private Structure DaoRuJieGouBian 'Excel列号与列名
        Dim LieHao As Integer
        Dim LieMing As String
    End Structure
    Private Const ChuLiZhong_Language As String = "打开模板文件夹失败！"
    Private Const popupinput_Language As String = "提示"
    Private Const ManagementForm_Language As String = "导入完成！"
    Private Const PleaseEnterACustomerNumber4_Language As String = "请先选择要导入的Excel文件！"


    ''' <summary>
    ''' Clearing Dao_Ru_Zhong lets a running import, which pumps messages through DoEvents, leave
    ''' its loop before the form goes away. The handlers added in Load are removed so the shared
    ''' events stop calling into a closed form.
    ''' </summary>
    Private Sub 揽收记录导入_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dao_Ru_Zhong = False
        Form1.mymdi_daochecaozuo.lanshoudaoru_mdi = False
        RemoveHandler ShiJianBianHua.ChangesInLanguageed, AddressOf OnChangesInLanguageed
        RemoveHandler ShiJianBianHua.ChangesInSkined, AddressOf OnChangesInSkined

    End Sub

    ''' <summary>
    ''' Formatting the picker value to a date string and parsing it back drops the time part, so the
    ''' picker starts at midnight today. Each handler is registered and then invoked once so the
    ''' current language and skin apply at startup.
    ''' </summary>
    Private Sub 揽收记录导入_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        MyProgress1.Setobject(Panel4)
        Dim Aar As Date = CDate(Format(DateTimePicker1.Value, "yyyy-MM-dd"))
        DateTimePicker1.Value = CDate(Aar & " 00:00:00")
        AddHandler ShiJianBianHua.ChangesInLanguageed, AddressOf OnChangesInLanguageed
        ChangesInLanguageed()
        AddHandler ShiJianBianHua.ChangesInSkined, AddressOf OnChangesInSkined
        changesinskined()


    End Sub
    ''' <summary>
    ''' Adapts the event signature; the language argument is ignored.
    ''' </summary>
    Private Sub OnChangesInLanguageed(ByVal cur_languge As Integer)
        Call ChangesInLanguageed()
    End Sub
    Private Sub ChangesInLanguageed()


    End Sub
    Private Sub changesinskined()


    End Sub
    Private Sub OnChangesInSkined(ByVal cur_skin As String)
        changesinskined()
    End Sub

    ''' <summary>
    ''' Opens the template folder through the shell. If that fails, the user sees a prompt and the
    ''' exception goes to the log.
    ''' </summary>
    Private Sub OpenDir(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim muBanLuJing As String = Application.StartupPath & "\日常资料\记录导入模板"
        Try
            Process.Start(muBanLuJing)
        Catch ex As Exception
            Me.Focus()
            Dim a As New 提示(ChuLiZhong_Language, popupinput_Language)
            a.ShowDialog()
            MeDeBug.WriterLog(ex.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' While DaoRuExcel fills the grid, the progress panel is shown.
    ''' </summary>
    Private Sub LoadExcel(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If Dao_Ru_Zhong = True Then Exit Sub
        Dim openfile As OpenFileDialog
        openfile = New OpenFileDialog()
        openfile.Filter = "Excel(所有版本)|*.xls?"
        openfile.FilterIndex = 2 '设置当前的过滤器
        openfile.RestoreDirectory = True '设置对话栏是否记住上次指向的目录
        If openfile.ShowDialog() = DialogResult.OK Then
            MyProgress1.SetLeiXing = 1
            MyProgress1.SetName = "正在加载文件..."
            MyProgress1.GengXinWeiZhi()

            MyProgress1.Visible = True

            ' In a single-line If, both statements after Then run only on success, so a failed
            ' load keeps the previous flag and path.
            If myExcel.DaoRuExcel(Me.DataGridView1, openfile.FileName) = True Then wenjian_yuanyou = True : DaoRuWenJian = openfile.FileName


            MyProgress1.Visible = False

            Label4.Text = CStr(Me.DataGridView1.RowCount - 0)
            System.GC.Collect()
        End If

    End Sub
    ''' <summary>
    ''' The picker is enabled only while the box is checked. Only DuQuBiaoZhunHang reads the picker,
    ''' and only when the box is checked.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        If CheckBox1.Checked = True Then
            DateTimePicker1.Enabled = True
        Else
            DateTimePicker1.Enabled = False
        End If

    End Sub
    ''' <summary>
    ''' Step one reads header names for slots 1 to 9 from keys 导入记录1 to 导入记录9 in the ini section,
    ''' with a missing key giving an empty name. Step two compares every grid header with every
    ''' slot, so when two columns share a header, the later column wins. The match passes when at
    ''' least half the slots match and slots 1, 3 and 4 are among them. UBound/2 is 4.5, so 5
    ''' matched slots pass and 4 fail.
    ''' </summary>
    Private Function PiPeiMoBanLie() As Boolean

        For jam As Integer = 1 To UBound(DaoRuBiao)

            DaoRuBiao(jam).LieHao = -1
            DaoRuBiao(jam).LieMing = PeiZhi.GetINI(Application.StartupPath & "\日常资料\记录导入模板\导入记录模板.ini", "导入记录LAN", "导入记录" & CStr(jam), "")

        Next

        For kpj As Integer = 0 To DataGridView1.ColumnCount - 1
            For ajm As Integer = 1 To UBound(DaoRuBiao)
                Try
                    If DaoRuBiao(ajm).LieMing = DataGridView1.Columns(kpj).HeaderText.ToString Then
                        DaoRuBiao(ajm).LieHao = kpj
                    End If

                Catch ex As Exception

                End Try

            Next


        Next


        '-----
        Dim camgh As Long = 0
        For i As Integer = 1 To UBound(DaoRuBiao)

            If DaoRuBiao(i).LieHao >= 0 Then
                camgh = camgh + 1
            End If
        Next
        If (camgh >= UBound(DaoRuBiao) / 2) And (Not DaoRuBiao(1).LieHao = -1) And (Not DaoRuBiao(3).LieHao = -1) And (Not DaoRuBiao(4).LieHao = -1) Then

            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Builds a record from the columns found by PiPeiMoBanLie. The slots map in order to pickup
    ''' date, waybill number, ShiXiao, weight, destination code, destination name, salesman number,
    ''' salesman name and customer code. An unmatched slot leaves that field at the LanShouJiLu
    ''' default, and a failed conversion falls back to today, an empty string or 0. Neither the
    ''' operator fields nor the custom pickup date are set here.
    ''' </summary>
    Private Function DuQuPiPeiHang(ByVal hang As Integer) As LanShouJiLu
        Dim jiLu As New LanShouJiLu

        jiLu.DaoRuRiQi = CDate(Format(Now, "yyyy-MM-dd"))
        If Not DaoRuBiao(1).LieHao = -1 Then
            Try
                jiLu.LanShouRiQi = CDate(Me.DataGridView1.Rows(hang).Cells(DaoRuBiao(1).LieHao).Value)
            Catch ex As Exception
                jiLu.LanShouRiQi = CDate(Format(Now, "yyyy-MM-dd"))
            End Try
        End If
        If Not DaoRuBiao(2).LieHao = -1 Then
            Try
                jiLu.DanHao = CStr(Me.DataGridView1.Rows(hang).Cells(DaoRuBiao(2).LieHao).Value)
            Catch ex As Exception
                jiLu.DanHao = ""
            End Try
        End If
        If Not DaoRuBiao(3).LieHao = -1 Then
            Try
                jiLu.ShiXiao = CStr(Me.DataGridView1.Rows(hang).Cells(DaoRuBiao(3).LieHao).Value)
            Catch ex As Exception
                jiLu.ShiXiao = ""
            End Try
        End If
        If Not DaoRuBiao(4).LieHao = -1 Then
            Try
                ' Val takes the leading numeric part, so "1.5kg" gives 1.5, and text with no
                ' leading number gives 0.
                jiLu.ZhongLiang = Val(Me.DataGridView1.Rows(hang).Cells(DaoRuBiao(4).LieHao).Value)
            Catch ex As Exception
                jiLu.ZhongLiang = 0.0
            End Try
        End If
        If Not DaoRuBiao(5).LieHao = -1 Then
            Try
                jiLu.MuDeWangDianDaiMa = CStr(Me.DataGridView1.Rows(hang).Cells(DaoRuBiao(5).LieHao).Value)
            Catch ex As Exception
                jiLu.MuDeWangDianDaiMa = ""
            End Try
        End If
        If Not DaoRuBiao(6).LieHao = -1 Then
            Try
                jiLu.MuDeWangDianMingCheng = CStr(Me.DataGridView1.Rows(hang).Cells(DaoRuBiao(6).LieHao).Value)
            Catch ex As Exception
                jiLu.MuDeWangDianMingCheng = ""
            End Try
        End If
        If Not DaoRuBiao(7).LieHao = -1 Then
            Try
                jiLu.YeWuYuanGongHao = CStr(Me.DataGridView1.Rows(hang).Cells(DaoRuBiao(7).LieHao).Value)
            Catch ex As Exception
                jiLu.YeWuYuanGongHao = ""
            End Try

        End If
        If Not DaoRuBiao(8).LieHao = -1 Then
            Try
                jiLu.YeWuYuanXingMing = CStr(Me.DataGridView1.Rows(hang).Cells(DaoRuBiao(8).LieHao).Value)
            Catch ex As Exception
                jiLu.YeWuYuanXingMing = ""
            End Try
        End If
        If Not DaoRuBiao(9).LieHao = -1 Then
            Try
                jiLu.KeHuBianMa = CStr(Me.DataGridView1.Rows(hang).Cells(DaoRuBiao(9).LieHao).Value)
            Catch ex As Exception
                jiLu.KeHuBianMa = ""
            End Try
        End If


        Return jiLu

    End Function

    ''' <summary>
    ''' Runs the whole import. A standard-layout grid uses the fixed reader; otherwise the header
    ''' match must pass, or the user is prompted and nothing is imported.
    ''' </summary>
    Private Sub KaiShiDaoRu(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim zengliang As Long = 0
        If wenjian_yuanyou = True Then

            If ShiBiaoZhunMoBan() = False Then

                If PiPeiMoBanLie() = False Then
                    Dim ada As New 提示(popupinput_Language, popupinput_Language)
                    ada.ShowDialog()
                    Exit Sub
                Else
                    ' zengliang only chooses the row reader: 0 means fixed positions and 1 means
                    ' matched columns.
                    zengliang = 1
                End If

            Else
                zengliang = 0
            End If

            Dim jiLu As New LanShouJiLu
            Dao_Ru_Zhong = True
            Button2.Enabled = False

            MyProgress1.SetLeiXing = 1
            MyProgress1.SetName = "正在加载文件..."
            MyProgress1.GengXinWeiZhi()
            MyProgress1.Visible = True
            Dim zuidahang As Long = Me.DataGridView1.RowCount

            For II As Long = 0 To zuidahang - 1
                ' DoEvents keeps the progress panel painting and lets a form close clear
                ' Dao_Ru_Zhong mid-loop.
                Application.DoEvents()
                MyProgress1.SetJinDu(II, zuidahang)
                If Dao_Ru_Zhong = False Then
                    GoTo 行退出
                End If
                If zengliang = 0 Then

                    jiLu = DuQuBiaoZhunHang(II)
                Else

                    jiLu = DuQuPiPeiHang(CInt(II))

                End If

                MyProgress1.SetNeiRong = "单号：" & jiLu.DanHao & "  " & II & "/" & zuidahang

                ' Rows without a waybill number are skipped entirely.
                If jiLu.DanHao = "" Then

                Else


                    ' When Isnothing returns True, the record is edited, but only with
                    ' RadioButton1 (覆盖导入模式) checked; under the default RadioButton2, such rows are
                    ' left unchanged. Otherwise the record is added.
                    If LanShouJiLuDBO.Isnothing(jiLu.DanHao) = True Then
                        If RadioButton1.Checked = True Then LanShouJiLuDBO.Editonedata(jiLu)
                    Else
                        LanShouJiLuDBO.Addonedata(jiLu)

                    End If

                    If DanHaoLeiXiBiaoDan(jiLu.DanHao) = True Then
                        ' Not has lower precedence than =, so this reads Not (Isnothing(...) =
                        ' True). A DaiShouDaoFuShouJianJiLu entry is added only when Isnothing
                        ' returns False.
                        If Not DaiShouDaoFuShouJianJiLuDBO.Isnothing(jiLu.DanHao) = True Then
                            Dim Aar As New DaiShouDaoFuShouJianJiLu
                            Aar.DanHao = jiLu.DanHao
                            Aar.LanShouRiQi = jiLu.LanShouRiQi
                            Aar.YeWuYuanGongHao = jiLu.YeWuYuanGongHao
                            Aar.YeWuYuanXingMing = jiLu.YeWuYuanXingMing
                            Aar.CaoZuoYuanGongHao = jiLu.CaoZuoYuanGongHao
                            Aar.CaoZuoYuanXingMing = jiLu.CaoZuoYuanXingMing
                            Call DaiShouDaoFuShouJianJiLuDBO.Addonedata(Aar)
                        End If
                    End If
                End If
            Next

行退出:
            ' Reached both after the last row and when the loop is cancelled, so in either case
            ' the button is re-enabled, the file is archived and the finish prompt is shown.
            Button2.Enabled = True
            MyProgress1.Visible = False
            Dao_Ru_Zhong = False

            GengXinExcelTime(DaoRuWenJian)

            Dim ada2 As New 提示(ManagementForm_Language, popupinput_Language)
            Me.Focus()
            ada2.ShowDialog()
        Else
            Dim ada As New 提示(PleaseEnterACustomerNumber4_Language, popupinput_Language)
            ada.ShowDialog()
            Exit Sub


        End If

    End Sub
    ''' <summary>
    ''' Reads a row by fixed position in the order that ShiBiaoZhunMoBan checks, columns 0 to 10.
    ''' When CheckBox1 is checked, the picker date, truncated to midnight, replaces column 0.
    ''' </summary>
    Private Function DuQuBiaoZhunHang(hang As Long) As LanShouJiLu
        Dim jiLu As New LanShouJiLu


        jiLu.DaoRuRiQi = CDate(Format(Now, "yyyy-MM-dd"))

        Try
            '手动计算，还是不直接录入
            If CheckBox1.Checked = True Then
                jiLu.LanShouRiQi = CDate(Format(DateTimePicker1.Value, "yyyy-MM-dd"))
            Else
                jiLu.LanShouRiQi = CDate(Me.DataGridView1.Rows(CInt(hang)).Cells(0).Value)
            End If
        Catch ex As Exception
            jiLu.LanShouRiQi = CDate(Format(Now, "yyyy-MM-dd"))
        End Try
        Try
            jiLu.DanHao = CStr(Me.DataGridView1.Rows(CInt(hang)).Cells(1).Value)
        Catch ex As Exception
            jiLu.DanHao = ""
        End Try
        Try
            ' On an empty cell, .Value is Nothing, so ToString throws and the catch stores an
            ' empty string; the same holds for the other ToString reads below.
            jiLu.ShiXiao = CStr(Me.DataGridView1.Rows(CInt(hang)).Cells(2).Value.ToString)
        Catch ex As Exception
            jiLu.ShiXiao = ""
        End Try
        Try
            jiLu.ZhongLiang = Val(Me.DataGridView1.Rows(CInt(hang)).Cells(3).Value)
        Catch ex As Exception
            jiLu.ZhongLiang = 0.0
        End Try
        Try
            jiLu.MuDeWangDianDaiMa = CStr(Me.DataGridView1.Rows(CInt(hang)).Cells(4).Value.ToString)
        Catch ex As Exception
            jiLu.MuDeWangDianDaiMa = ""
        End Try

        Try
            jiLu.MuDeWangDianMingCheng = CStr(Me.DataGridView1.Rows(CInt(hang)).Cells(5).Value.ToString)
        Catch ex As Exception
            jiLu.MuDeWangDianMingCheng = ""
        End Try
        Try
            jiLu.YeWuYuanGongHao = Me.DataGridView1.Rows(CInt(hang)).Cells(6).Value.ToString
        Catch ex As Exception
            jiLu.YeWuYuanGongHao = ""
        End Try


        Try
            jiLu.YeWuYuanXingMing = CStr(Me.DataGridView1.Rows(CInt(hang)).Cells(7).Value.ToString)
        Catch ex As Exception
            jiLu.YeWuYuanXingMing = ""
        End Try


        Try
            jiLu.KeHuBianMa = CStr(Me.DataGridView1.Rows(CInt(hang)).Cells(8).Value.ToString)
        Catch ex As Exception
            jiLu.KeHuBianMa = ""
        End Try

        Try
            jiLu.CaoZuoYuanGongHao = CStr(Me.DataGridView1.Rows(CInt(hang)).Cells(9).Value.ToString)
        Catch ex As Exception
            jiLu.CaoZuoYuanGongHao = ""
        End Try

        Try
            jiLu.CaoZuoYuanXingMing = CStr(Me.DataGridView1.Rows(CInt(hang)).Cells(10).Value.ToString)
        Catch ex As Exception
            jiLu.CaoZuoYuanXingMing = ""
        End Try


        Return jiLu

    End Function
    ''' <summary>
    ''' True only when columns 0 to 10 carry exactly these eleven headers in this order. Extra
    ''' columns after 10 are allowed. A grid with fewer than eleven columns throws at Columns(i),
    ''' and the catch turns that into False.
    ''' </summary>
    Private Function ShiBiaoZhunMoBan() As Boolean
        Dim jieGuo As Boolean = False
        Try


            Dim lieShu As Long = Me.DataGridView1.ColumnCount - 1

            If Me.DataGridView1.Columns(0).HeaderText = "接单日期" Then
                If Me.DataGridView1.Columns(1).HeaderText = "单号" Then
                    If Me.DataGridView1.Columns(2).HeaderText = "时效" Then
                        If Me.DataGridView1.Columns(3).HeaderText = "重量" Then
                            If Me.DataGridView1.Columns(4).HeaderText = "目的网点代码" Then
                                If Me.DataGridView1.Columns(5).HeaderText = "目的网点名称" Then
                                    If Me.DataGridView1.Columns(6).HeaderText = "业务员工号" Then
                                        If Me.DataGridView1.Columns(7).HeaderText = "业务员姓名" Then
                                            If Me.DataGridView1.Columns(8).HeaderText = "客户编码" Then
                                                If Me.DataGridView1.Columns(9).HeaderText = "操作员工号" Then
                                                    If Me.DataGridView1.Columns(10).HeaderText = "操作员姓名" Then
                                                        jieGuo = True
                                                    End If
                                                End If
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
            jieGuo = False
        End Try

        Return jieGuo


    End Function
    ''' <summary>
    ''' Only a single dropped file is loaded, and drops during an import are ignored. DoEvents lets
    ''' the progress panel paint before the blocking load.
    ''' </summary>
    Private Sub WenJian_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles DataGridView1.DragDrop, Label1.DragDrop, Panel5.DragDrop
        If Not Dao_Ru_Zhong = True Then

            Dim fileNames() As String = CType(e.Data.GetData(DataFormats.FileDrop, False), String())
            If fileNames.Length > 1 Then
                Exit Sub
            End If
            MyProgress1.SetLeiXing = 1
            MyProgress1.SetName = "正在加载文件..."
            MyProgress1.GengXinWeiZhi()
            MyProgress1.Visible = True
            System.Windows.Forms.Application.DoEvents()

            If myExcel.DaoRuExcel(Me.DataGridView1, fileNames(0)) = True Then wenjian_yuanyou = True : DaoRuWenJian = fileNames(0)

            Label4.Text = CStr(Me.DataGridView1.RowCount - 0)
            MyProgress1.Visible = False
        End If
    End Sub


    ''' <summary>
    ''' Accepts a drag only when it carries files, so other data shows the no-drop cursor.
    ''' </summary>
    Private Sub WenJian_DragEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles DataGridView1.DragEnter, Label1.DragEnter, Panel5.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Move
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    ''' <summary>
    ''' Archives the imported workbook under 导出记录\year\month\导入记录LAN. Month and day are unpadded,
    ''' and the file name ends with a space before the extension. If the plain name exists, the loop
    ''' tries numbered names from 1 upward: with the plain name, 1 and 2 taken, xuHao ends at 3.
    ''' </summary>
    Private Sub GengXinExcelTime(ByVal path1 As String)
        Dim path2 As String = Application.StartupPath & "\日常资料\记录导入模板\导出记录"
        Dim path3 As String = "导入记录LAN"
        Dim Ex1 As String = System.IO.Path.GetExtension(path1)
        Dim xuHao As Long = 1
        Dim newname As String = ""

        Dim Nian As String = Now.Year.ToString
        Dim Yue As String = Now.Month.ToString
        Dim Ri As String = Now.Day.ToString
        If Me.IEXistsFile(path2 & "\" & Nian & "\" & Yue & "\" & path3 & "\" & Nian & "年份 " & Yue & "月 " & Ri & "日 " & Ex1) Then
            Do While Me.IEXistsFile(path2 & "\" & Nian & "\" & Yue & "\" & path3 & "\" & Nian & "年份 " & Yue & "月 " & Ri & "日 " & xuHao & Ex1)
                xuHao = xuHao + 1
            Loop
            newname = path2 & "\" & Nian & "\" & Yue & "\" & path3 & "\" & Nian & "年份 " & Yue & "月 " & Ri & "日 " & xuHao & Ex1
        Else
            newname = path2 & "\" & Nian & "\" & Yue & "\" & path3 & "\" & Nian & "年份 " & Yue & "月 " & Ri & "日 " & Ex1

        End If

        CopyFileyiwei(path1, newname)

    End Sub

    ''' <summary>
    ''' Returns False when the source is missing or empty, or when the copy throws. The parent
    ''' folders are created first, and an existing target is overwritten.
    ''' </summary>
    Private Function CopyFileyiwei(ByVal path1 As String, ByVal path2 As String) As Boolean
        If (IEXistsFile(path1)) = False Then

            Return False
        End If
        creatorpath(path2)

        Try


            System.IO.File.Copy(path1, path2, True)

            Return True


        Catch ex As Exception
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Counts a zero-length file as absent, so GengXinExcelTime may reuse, and overwrite, a name
    ''' held by an empty file.
    ''' </summary>
    Private Function IEXistsFile(ByVal Path As String) As Boolean
        Try
            If System.IO.File.Exists(Path) = True Then
                Dim fileInfo1 As New System.IO.FileInfo(Path)
                If fileInfo1.Length <= 0 Then
                    IEXistsFile = False
                Else
                    IEXistsFile = True
                End If
                fileInfo1 = Nothing
            Else

                IEXistsFile = False
            End If
        Catch e As ApplicationException
            IEXistsFile = False
        End Try

        GC.Collect()
    End Function
    ''' <summary>
    ''' Creates every folder on the path except the last segment, which is taken as the file name.
    ''' For C:\a\b\f.xls it checks C:\, then C:\a\, then C:\a\b\. Each segment is trimmed before
    ''' use, and nothing happens when the path already names an existing file.
    ''' </summary>
    Private Sub creatorpath(ByVal path As String)
        If System.IO.File.Exists(path) = False Then
            Dim aa() As String = path.Split("\".ToCharArray())
            Dim path1 As String = String.Empty
            For i As Integer = 0 To aa.Length - 2

                path1 &= (aa(i).Trim() & "\")
                If System.IO.Directory.Exists(path1) = False Then
                    System.IO.Directory.CreateDirectory(path1)
                End If

            Next
        End If

    End Sub


    ''' <summary>
    ''' True when the picked-up waybill is a cash-on-delivery or freight-collect one: the 收件代收 or 收件到付
    ''' bill import has put it in FaJianDaiShouZhangDan or FaJianDaoFuZhangDan.
    ''' </summary>
    Private Function DanHaoLeiXiBiaoDan(ByVal DanHao As String) As Boolean
        Dim cmd As New SqlClient.SqlCommand("select (select count(*) from FaJianDaiShouZhangDan where DanHao=@单号)+(select count(*) from FaJianDaoFuZhangDan where 单号=@单号)", ShuJuKu.sqlConnection)
        cmd.Parameters.Add(New SqlClient.SqlParameter("@单号", SqlDbType.NVarChar, 50)).Value = DanHao
        Return CInt(cmd.ExecuteScalar()) > 0
    End Function
End Class
