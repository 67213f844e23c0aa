''' <summary>
''' Loads a spreadsheet of unloading records into the grid and imports it row by row into 下车记录
''' through XiaCheJiLuDBO. Columns are found by their header names (BiaoTou), in any order, and the
''' 单号 column must be among them. After each run the source file is copied into a dated archive
''' folder.
''' </summary>
Public Class 下车记录导入
    Private wenjian_yuanyou As Boolean = False
    Private Dao_Ru_Zhong As Boolean = False
    Private DaoRuWenJian As String = ""
    ''' <summary>
    ''' Header names of the columns DuQuHang reads, slot by slot; LieHao holds each one's grid column,
    ''' or -1 when the sheet lacks it.
    ''' </summary>
    Private ReadOnly BiaoTou() As String = {"下车日期", "单号", "时效", "重量", "上一网点代码", "下一网点代码", "车签号", "操作员工号", "操作员姓名"}
    Private LieHao(8) As Integer

    Private Sub 下车记录导入_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dao_Ru_Zhong = False
        Form1.mymdi_daochecaozuo.xiachedaoru_mdi = False
    End Sub

    Private Sub 下车记录导入_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MyProgress1.Setobject(Panel4)
        Label3.Text = "Excel表头（顺序不限）：" & String.Join("、", BiaoTou)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim openfile As New OpenFileDialog()
        openfile.Filter = "Excel(*.xls;*.xlsx)|*.xls;*.xlsx"
        openfile.RestoreDirectory = True
        If openfile.ShowDialog() = DialogResult.OK Then JiaZai(openfile.FileName)
    End Sub

    Private Sub WenJian_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles DataGridView1.DragDrop, Label1.DragDrop, Panel5.DragDrop
        Dim fileNames() As String = CType(e.Data.GetData(DataFormats.FileDrop, False), String())
        If Dao_Ru_Zhong = False AndAlso fileNames.Length = 1 Then JiaZai(fileNames(0))
    End Sub

    Private Sub WenJian_DragEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles DataGridView1.DragEnter, Label1.DragEnter, Panel5.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Move
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    ''' <summary>
    ''' Fills the grid from the workbook; only a successful load arms the import and records the path.
    ''' </summary>
    Friend Sub JiaZai(ByVal lujing As String)
        If myExcel.DaoRuExcel(DataGridView1, lujing) = True Then wenjian_yuanyou = True : DaoRuWenJian = lujing
        Label4.Text = CStr(DataGridView1.RowCount)
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        KaiShiDaoRu()
    End Sub

    ''' <summary>
    ''' Maps the headers, then writes every row with a 单号: a new number is added, an existing one is
    ''' overwritten only in 覆盖导入模式 (RadioButton1) and left as it is in 增量导入模式.
    ''' </summary>
    Friend Sub KaiShiDaoRu()
        If wenjian_yuanyou = False Then
            Dim ti As New 提示("请先选择或拖入下车记录文件！", "提示")
            ti.ShowDialog()
            Exit Sub
        End If
        For i As Integer = 0 To UBound(LieHao)
            LieHao(i) = -1
            For j As Integer = 0 To DataGridView1.ColumnCount - 1
                If DataGridView1.Columns(j).HeaderText = BiaoTou(i) Then LieHao(i) = j
            Next
        Next
        If LieHao(1) = -1 Then
            Dim ti As New 提示("Excel的表头里没有单号列，无法导入！", "提示")
            ti.ShowDialog()
            Exit Sub
        End If

        Dao_Ru_Zhong = True
        Button2.Enabled = False
        MyProgress1.SetLeiXing = 1
        MyProgress1.SetName = "正在导入..."
        MyProgress1.GengXinWeiZhi()
        MyProgress1.Visible = True
        Dim zuidahang As Integer = DataGridView1.RowCount
        For hang As Integer = 0 To zuidahang - 1
            Application.DoEvents()
            If Dao_Ru_Zhong = False Then Exit For
            MyProgress1.SetJinDu(hang, zuidahang)
            Dim jiLu As XiaCheJiLu = DuQuHang(hang)
            If jiLu.DanHao <> "" Then
                If XiaCheJiLuDBO.Isnothing(jiLu.DanHao) = True Then
                    If RadioButton1.Checked = True Then XiaCheJiLuDBO.Editonedata(jiLu)
                Else
                    XiaCheJiLuDBO.Addonedata(jiLu)
                End If
            End If
        Next
        Button2.Enabled = True
        MyProgress1.Visible = False
        Dao_Ru_Zhong = False
        GuiDang(DaoRuWenJian)

        Dim wancheng As New 提示("导入完成！", "提示")
        wancheng.ShowDialog()
    End Sub

    ''' <summary>
    ''' Builds a record from grid row hang. A missing column or a cell that does not convert gives
    ''' today's date, 0 or ""; 导入日期 is today.
    ''' </summary>
    Private Function DuQuHang(ByVal hang As Integer) As XiaCheJiLu
        Dim jiLu As New XiaCheJiLu
        jiLu.DaoRuRiQi = CDate(Format(Now, "yyyy-MM-dd"))
        jiLu.XiaCheRiQi = If(IsDate(Zhi(hang, 0)), CDate(Zhi(hang, 0)), CDate(Format(Now, "yyyy-MM-dd")))
        jiLu.DanHao = Zhi(hang, 1)
        jiLu.ShiXiao = Zhi(hang, 2)
        jiLu.ZhongLiang = Val(Zhi(hang, 3))
        jiLu.ShangYiWangDianDaiMa = Zhi(hang, 4)
        jiLu.XiaYiWangDianDaiMa = Zhi(hang, 5)
        jiLu.CheQianHao = Zhi(hang, 6)
        jiLu.CaoZuoYuanGongHao = Zhi(hang, 7)
        jiLu.CaoZuoYuanXingMing = Zhi(hang, 8)
        Return jiLu
    End Function

    Private Function Zhi(ByVal hang As Integer, ByVal i As Integer) As String
        If LieHao(i) = -1 Then Return ""
        Return Convert.ToString(DataGridView1.Rows(hang).Cells(LieHao(i)).Value).Trim()
    End Function

    ''' <summary>
    ''' Copies the imported workbook to 日常资料\记录导入模板\导出记录\year\month\导入记录XIACHE\ under a name
    ''' made of the import time. A failed copy is only logged.
    ''' </summary>
    Private Sub GuiDang(ByVal yuan As String)
        Dim mulu As String = Application.StartupPath & "\日常资料\记录导入模板\导出记录\" & Now.Year & "\" & Now.Month & "\导入记录XIACHE"
        Try
            System.IO.Directory.CreateDirectory(mulu)
            System.IO.File.Copy(yuan, mulu & "\" & Format(Now, "yyyy年M月d日HHmmssfff") & System.IO.Path.GetExtension(yuan), True)
        Catch ex As Exception
            MeDeBug.WriterLog(ex.ToString)
        End Try
    End Sub
End Class
