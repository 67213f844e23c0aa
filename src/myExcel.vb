' Moves tabular data between DataGridView or DataTable and Excel files through NPOI. For export,
' DaoChuExcel (with a save dialog) or DaoChuExcel_Path hands off to DaoChuExcel_NPOI. That method
' builds a header row and one text cell per value, serializes to a MemoryStream, and has
' SaveToFile write it out. For import, DaoRuExcel calls GetTabelFromExcel, which turns the first
' sheet into a DataTable of columns named from row 0. DaoChuExcel_NPOI_max stacks several tables
' into one .xls sheet before asking where to save; across the file, ".xlsx" selects XSSF and other
' names HSSF.
Imports System.Data.OleDb
Imports System.IO
Imports NPOI.HSSF.UserModel
Imports NPOI.XSSF.UserModel
Imports NPOI.SS.UserModel

Public Class myExcel
    '默认文件名为"导出数据"，可以通过参数wenjianname指定。
    Public Shared Function DaoChuExcel(ByVal datagrid As DataGridView, Optional ByVal wenjianname As String = "导出数据") As Boolean

        Dim fileName As String = ""
        Dim fileExtension As String
        Dim theme As DataTable = New DataTable
        Dim mySave As SaveFileDialog = New SaveFileDialog

        ' The grid's DataSource is assigned as a DataTable, so an unbound grid gives Nothing and
        ' the check below handles it.
        theme = datagrid.DataSource

        ' Nothing and zero rows show the same 提示 dialog, then Exit Function returns the default
        ' False.
        If theme Is Nothing Then
            Dim t1 As New 提示("导出表格失败", "没有数据可供导出！")
            t1.ShowDialog()
            Exit Function
        Else
            If theme.Rows.Count > 0 Then
                fileName = ""

                With mySave
                    .RestoreDirectory = True
                    .AddExtension = True
                    .DefaultExt = "xls"
                    .Filter = "Execl Files(*.xls)|*.xls|Execl Files(97-2003)|*.xlsx"
                    .Title = "导出Excel2003文件"
                    .FileName = wenjianname

                    ' A cancelled dialog leaves fileName empty, so Right gives "" and the function
                    ' returns False.
                    If .ShowDialog = Windows.Forms.DialogResult.OK Then
                        fileName = .FileName
                    End If
                End With

                ' Only four characters are taken, so "a.xlsx" yields "xlsx", which fails the
                ' ".xls" test; the five-character test catches it, and any other ending returns
                ' False without saving.
                fileExtension = Right(fileName, 4)

                If fileExtension = "" Then
                    Exit Function
                ElseIf (fileExtension = ".xls") Or (Right(fileName, 5) = ".xlsx") Then
                    Return DaoChuExcel_NPOI(datagrid.DataSource, fileName)
                Else
                    Exit Function
                End If
            Else
                Dim t1 As New 提示("导出表格失败", "没有数据可供导出！")
                t1.ShowDialog()
                Exit Function
            End If
        End If
    End Function

    '生成excel文件不弹对话框。直接生成的参数
    Public Shared Function DaoChuExcel_Path(ByVal datagrid As DataGridView, ByVal filepath As String) As Boolean
        ' True is returned whenever DaoChuExcel_NPOI doesn't throw; its own result isn't checked.
        DaoChuExcel_NPOI(datagrid.DataSource, filepath)
        Return True

    End Function

    '底层NPIO方法导出excel  。 dt:数据集  fileName: 全目录文件名
    Public Shared Function DaoChuExcel_NPOI(ByVal dt As DataTable, ByVal fileName As String) As Boolean

        ' Any name not ending in ".xlsx", including ".xls" or no extension, gets an HSSF (.xls)
        ' workbook.
        Dim book As IWorkbook = If(Right(fileName, 5) = ".xlsx", CType(New XSSFWorkbook(), IWorkbook), New HSSFWorkbook())
        Dim sheet As ISheet = book.CreateSheet("Sheet1")
        Dim row As IRow = sheet.CreateRow(0)
        '生成列名
        For i As Integer = 0 To dt.Columns.Count - 1
            ' Row 0 holds the column names, and DataRow i goes to sheet row i + 1, so the first
            ' data row lands on row 1.
            row.CreateCell(i).SetCellValue(dt.Columns(i).ColumnName)
        Next
        '生成内容
        For i As Integer = 0 To dt.Rows.Count - 1
            Dim rowx As IRow = sheet.CreateRow(i + 1)
            For c As Integer = 0 To dt.Columns.Count - 1
                ' Every value is stored as its ToString text, so numbers and dates become text
                ' cells.
                rowx.CreateCell(c).SetCellValue(dt.Rows(i).Item(c).ToString())
            Next
        Next
        '保存内容到文件中。
        Dim ms As MemoryStream = New MemoryStream
        ' The workbook is serialized to memory first, and SaveToFile then copies those bytes to
        ' disk.
        book.Write(ms)
        Call SaveToFile(ms, fileName)
        book = Nothing
        ms.Close()
        ms.Dispose()
        Return True
    End Function
    '仅仅是为了调用写入文件
    Public Shared Function SaveToFile(ByVal ms As MemoryStream, ByVal fileName As String) As Boolean
        ' FileMode.Create replaces an existing file or makes a new one, and the whole buffer is
        ' written in one call.
        Dim fs As FileStream = New FileStream(fileName, FileMode.Create, FileAccess.Write)
        Dim data As Byte() = ms.ToArray()
        fs.Write(data, 0, data.Length)
        fs.Flush()
        fs.Close()
        fs.Dispose()
        data = Nothing
        Return True
    End Function

    '导入excel
    Public Shared Function DaoRuExcel(ByVal datagrid As DataGridView, ByVal mypath As String) As Boolean
        Dim kk As Boolean
        Try
            ' kk comes back True only after a successful read; otherwise GetTabelFromExcel returns
            ' Nothing and the grid is unbound.
            datagrid.DataSource = GetTabelFromExcel(mypath, kk)
            DaoRuExcel = kk
        Catch ex As Exception
            datagrid.DataSource = GetTabelFromExcel(mypath, kk)
            DaoRuExcel = kk
        End Try
        datagrid = Nothing
    End Function



    Public Shared Function GetTabelFromExcel(ByVal lofile As String, ByRef onfoo As Boolean) As DataTable
        onfoo = False
        Dim filextension As String = ""
        Dim dt As DataTable
        Dim filepath As String = lofile
        filextension = System.IO.Path.GetExtension(lofile)

        '使用NPOI方法
        Try
            Dim tempguibdkjg As String = System.Guid.NewGuid.ToString()
            Dim hzm1 As String = lofile
            filepath = hzm1
            If (filextension = ".xlsx") Then
                Try
                    Dim fs As FileStream = New FileStream(filepath, FileMode.Open, FileAccess.Read)
                    Dim book As XSSFWorkbook
                    ' The Using block closes the file right after the workbook is built from it.
                    Using fs
                        book = New XSSFWorkbook(fs)
                    End Using
                    Dim sheet1 As XSSFSheet = book.GetSheetAt(0)
                    Dim rows As System.Collections.IEnumerator = sheet1.GetRowEnumerator()
                    dt = New DataTable()
                    ' Header cells must hold text, since StringCellValue on a missing or numeric
                    ' cell throws. Duplicate names also throw because DataTable column names must
                    ' be unique. Either case lands in the Catch.
                    For i As Integer = 0 To sheet1.GetRow(0).LastCellNum - 1 '写入列标题
                        dt.Columns.Add(sheet1.GetRow(0).GetCell(i).StringCellValue)

                    Next

                    ' The enumerator also returns row 0, so the header is added as a data row and
                    ' removed after the loop.
                    While (rows.MoveNext())

                        Dim row As XSSFRow = DirectCast(rows.Current, XSSFRow)
                        Dim dr As DataRow = dt.NewRow()

                        ' Absent cells are stored as Nothing; a row longer than the header gives
                        ' an index error that fails the whole import.
                        For i As Integer = 0 To row.LastCellNum - 1 '写入内容
                            Dim cell As XSSFCell = row.GetCell(i)
                            If cell Is Nothing Then
                                dr(i) = Nothing
                            Else
                                ' Every column holds the cell's ToString text rather than a typed
                                ' value.
                                dr(i) = cell.ToString()
                            End If
                        Next
                        dt.Rows.Add(dr)
                    End While
                    ' Drops the header row that the enumerator added as the first data row.
                    dt.Rows.RemoveAt(0) '移除列标题
                    onfoo = True
                    Return dt
                Catch ex As Exception
                    ' After the dialog, control falls to the end, so the function returns Nothing
                    ' with onfoo False.
                    onfoo = False
                    Dim t1 As New 提示("Excel文件错误", "没有数据可供导出！")
                    t1.ShowDialog()

                End Try
            ElseIf (filextension = ".xls") Then
                Try
                    ' The .xls branch repeats the .xlsx steps with the HSSF types.
                    Dim fs As FileStream = New FileStream(filepath, FileMode.Open, FileAccess.Read)
                    Dim book As HSSFWorkbook
                    Using fs
                        book = New HSSFWorkbook(fs)
                    End Using
                    Dim sheet1 As HSSFSheet = book.GetSheetAt(0)
                    Dim rows As System.Collections.IEnumerator = sheet1.GetRowEnumerator()
                    dt = New DataTable()
                    For i As Integer = 0 To sheet1.GetRow(0).LastCellNum - 1 '写入列标题
                        dt.Columns.Add(sheet1.GetRow(0).GetCell(i).StringCellValue)

                    Next

                    While (rows.MoveNext())

                        Dim row As HSSFRow = DirectCast(rows.Current, HSSFRow)
                        Dim dr As DataRow = dt.NewRow()

                        For i As Integer = 0 To row.LastCellNum - 1 '写入内容
                            Dim cell As HSSFCell = row.GetCell(i)
                            If cell Is Nothing Then
                                dr(i) = Nothing
                            Else
                                dr(i) = cell.ToString()
                            End If
                        Next
                        dt.Rows.Add(dr)
                    End While
                    dt.Rows.RemoveAt(0) '移除列标题
                    onfoo = True
                    Return dt
                Catch ex As Exception
                    onfoo = False
                    Dim t1 As New 提示("Excel文件错误", "没有数据可供导出！")
                    t1.ShowDialog()

                End Try
            Else
                ' Any extension other than ".xlsx" or ".xls" is rejected without opening the file.
                onfoo = False
                Dim t1 As New 提示("导入失败", "没有数据可供导出！")
                t1.ShowDialog()
            End If
        Catch ex As Exception
            onfoo = False
            Dim t1 As New 提示("导入失败", "没有数据可供导出！")
            t1.ShowDialog()
        Finally
        End Try
    End Function

    '导出excel到文本例子。dt: 是tatable数组 例如Datatable("aa")一个参数  dt(0) = aa表名   shuchu语句显示哦   必须按照供选择文件路径写哦
    Public Shared Function DaoChuExcel_NPOI_max(ByVal dt() As DataTable, ByVal fileName As String, ByRef shuchu As System.Windows.Forms.ToolStripStatusLabel) As Boolean

        Dim i_co As Long = 0
        Dim max As Long = 0
        Dim max1 As Long = 0
        ' UBound gives the last index, so three tables give max = 2; the loop runs 0 to 2, and the
        ' label shows 1/3 to 3/3.
        max = UBound(dt)

        Dim book As HSSFWorkbook = New HSSFWorkbook()
        Dim sheet As NPOI.HSSF.UserModel.HSSFSheet = book.CreateSheet("Sheet1")
        Dim row As NPOI.HSSF.UserModel.HSSFRow = sheet.CreateRow(0)
        For i As Long = 0 To max

            shuchu.Text = "正在导出第" & i + 1 & "/" & max + 1
            '生成列名
            If i = 0 Then
                ' Only the first table's column names become the header; later tables write their
                ' values into the same column positions.
                For j As Integer = 0 To dt(i).Columns.Count - 1
                    row.CreateCell(j).SetCellValue(dt(i).Columns(j).ColumnName)

                Next

            End If
            '生成内容
            For m As Integer = 0 To dt(i).Rows.Count - 1
                ' max1 counts data rows across all tables and is also the sheet row index. Rows 1
                ' to 65535 are written, plus header row 0, for 65536 rows in total. Reaching 65536
                ' stops with False and saves nothing.
                max1 = max1 + 1
                If max1 >= 65536 Then
                    shuchu.Text = "导出超过最大行数，不能导出"
                    Return False
                End If
                Dim rowx As NPOI.HSSF.UserModel.HSSFRow = sheet.CreateRow(max1)
                For c As Integer = 0 To dt(i).Columns.Count - 1
                    rowx.CreateCell(c).SetCellValue(dt(i).Rows(m).Item(c).ToString())
                Next
            Next
        Next
        ' The dialog appears only after the whole sheet is built, and the fileName argument only
        ' sets its starting folder.
        Dim savesa As New SaveFileDialog
        With savesa
            .Title = "请选择要导出xls类型文件的所在目录："
            .FileName = "导出Excel版本2003.xls"
            .Filter = "(*.xls)|*.xls"
            .DefaultExt = "xls"
            .InitialDirectory = fileName
            .RestoreDirectory = True
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' An existing file at the chosen path is deleted before SaveToFile creates it
                ' again.
                If Dir(.FileName, vbNormal) <> "" Then Call Kill(.FileName)

                Dim ms As MemoryStream = New MemoryStream
                book.Write(ms)
                Call SaveToFile(ms, savesa.FileName)
                book = Nothing
                ms.Close()
                ms.Dispose()
                Return True
            Else
                book = Nothing
                shuchu.Text = "没有导出任何数据！"
                Return False
            End If
        End With
    End Function

End Class
