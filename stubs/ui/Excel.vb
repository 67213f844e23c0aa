' Stand-in for Excel's automation object, CreateObject("excel.application") (COM, Windows with Office
' only), used by MergeXlsFile for Excel表格合并's 合并只导出. Mono's CreateObject makes the class of the
' program whose ProgId attribute fits. It has only the members MergeXlsFile calls and hands the
' workbook work on to NPOI: workbooks.Add makes an .xlsx workbook with one sheet, Open reads .xls or
' .xlsx, SaveAs writes .xls for a name ending in .xls and .xlsx otherwise. Range.Copy keeps the range
' (Excel's clipboard), PasteSpecial(-4104, xlPasteAll) copies its values and cell formats; formulas
' paste as their last computed values.
Namespace Excel

    <System.Runtime.InteropServices.ProgId("Excel.Application")>
    Public Class Application
        Public ReadOnly Property workbooks As New Workbooks
        Friend Shared Copied As Range

        ''' <summary>Closes the workbooks still open, unsaved.</summary>
        Public Sub Quit()
            For Each book As Workbook In workbooks.Open_.ToArray()
                book.Close()
            Next
            Copied = Nothing
        End Sub
    End Class

    Public Class Workbooks
        Friend ReadOnly Open_ As New List(Of Workbook)

        Public Function Add() As Workbook
            Dim book As New NPOI.XSSF.UserModel.XSSFWorkbook()
            book.CreateSheet("Sheet1")
            Return New Workbook(Me, book)
        End Function

        Public Function Open(ByVal Filename As String) As Workbook
            Using fs As New IO.FileStream(Filename, IO.FileMode.Open, IO.FileAccess.Read)
                Return New Workbook(Me, NPOI.SS.UserModel.WorkbookFactory.Create(fs))
            End Using
        End Function
    End Class

    Public Class Workbook
        Private ReadOnly Books As Workbooks
        Friend Book As NPOI.SS.UserModel.IWorkbook
        Friend ReadOnly Styles As New Dictionary(Of Tuple(Of NPOI.SS.UserModel.IWorkbook, Short), NPOI.SS.UserModel.ICellStyle)
        Public ReadOnly Property sheets As Sheets

        Friend Sub New(ByVal books As Workbooks, ByVal book As NPOI.SS.UserModel.IWorkbook)
            Me.Books = books
            Me.Book = book
            sheets = New Sheets(Me)
            books.Open_.Add(Me)
        End Sub

        Public Sub SaveAs(ByVal Filename As String)
            ' The format follows the extension; Excel's SaveAs without FileFormat keeps the
            ' workbook's format (xlsx for a new one) whatever the extension.
            If Filename.EndsWith(".xls", StringComparison.OrdinalIgnoreCase) AndAlso TypeOf Book Is NPOI.XSSF.UserModel.XSSFWorkbook Then
                Dim xls As New Workbook(Books, New NPOI.HSSF.UserModel.HSSFWorkbook())
                For i As Integer = 1 To sheets.count
                    Dim used As Range = sheets(i).usedrange
                    ' The .xls copy takes only each sheet's used cells, their values and formats;
                    ' merged cells, column widths and formulas are lost, which Excel keeps when
                    ' converting.
                    used.CopyTo(New Worksheet(xls, xls.Book.CreateSheet(Book.GetSheetName(i - 1))).Cells(used.Row1, used.Col1))
                Next
                Books.Open_.Remove(xls)
                Book = xls.Book
                Styles.Clear()
            End If
            Using fs As New IO.FileStream(Filename, IO.FileMode.Create, IO.FileAccess.Write)
                Book.Write(fs)
            End Using
        End Sub

        Public Sub Close()
            Book.Close()
            Books.Open_.Remove(Me)
        End Sub
    End Class

    Public Class Sheets
        Private ReadOnly Owner As Workbook

        Friend Sub New(ByVal owner As Workbook)
            Me.Owner = owner
        End Sub

        Public ReadOnly Property count As Integer
            Get
                Return Owner.Book.NumberOfSheets
            End Get
        End Property

        ''' <summary>Sheet by number, from 1.</summary>
        Default Public ReadOnly Property Item(ByVal Index As Object) As Worksheet
            Get
                ' Index must be a number: Excel also takes a sheet name, as in Sheets("Sheet1"),
                ' which CInt rejects here.
                Return New Worksheet(Owner, Owner.Book.GetSheetAt(CInt(Index) - 1))
            End Get
        End Property

        ''' <summary>A new sheet in front of Before (at the end without it).</summary>
        Public Function Add(Optional ByVal Before As Object = Nothing) As Worksheet
            Dim sheet = Owner.Book.CreateSheet("Sheet" & (count + 1))
            If Before IsNot Nothing Then Owner.Book.SetSheetOrder(sheet.SheetName, Owner.Book.GetSheetIndex(CType(Before, Worksheet).Sheet))
            Return New Worksheet(Owner, sheet)
        End Function
    End Class

    Public Class Worksheet
        Friend ReadOnly Owner As Workbook
        Friend ReadOnly Sheet As NPOI.SS.UserModel.ISheet

        Friend Sub New(ByVal owner As Workbook, ByVal sheet As NPOI.SS.UserModel.ISheet)
            Me.Owner = owner
            Me.Sheet = sheet
        End Sub

        ''' <summary>From the first to the last row and column holding a cell; A1 on an empty sheet.</summary>
        Public ReadOnly Property usedrange As Range
            Get
                Dim r1, r2, c1, c2 As Integer
                For Each row As NPOI.SS.UserModel.IRow In Sheet
                    If row.LastCellNum > 0 Then
                        If r1 = 0 Then r1 = row.RowNum + 1
                        r2 = row.RowNum + 1
                        If c1 = 0 OrElse row.FirstCellNum + 1 < c1 Then c1 = row.FirstCellNum + 1
                        If row.LastCellNum > c2 Then c2 = row.LastCellNum
                    End If
                Next
                If r1 = 0 Then Return Cells(1, 1)
                Return New Range(Me, r1, c1, r2, c2)
            End Get
        End Property

        Public Function Cells(ByVal RowIndex As Object, ByVal ColumnIndex As Object) As Range
            Return New Range(Me, CInt(RowIndex), CInt(ColumnIndex), CInt(RowIndex), CInt(ColumnIndex))
        End Function

        Public Function Range(ByVal Cell1 As Range, ByVal Cell2 As Range) As Range
            Return New Range(Me, Math.Min(Cell1.Row1, Cell2.Row1), Math.Min(Cell1.Col1, Cell2.Col1), Math.Max(Cell1.Row2, Cell2.Row2), Math.Max(Cell1.Col2, Cell2.Col2))
        End Function
    End Class

    ''' <summary>Rows Row1..Row2 and columns Col1..Col2 of a sheet, numbered from 1.</summary>
    Public Class Range
        Friend ReadOnly Sheet As Worksheet
        Friend ReadOnly Row1, Col1, Row2, Col2 As Integer
        Private CountBy As Char = "c"c

        Friend Sub New(ByVal sheet As Worksheet, ByVal row1 As Integer, ByVal col1 As Integer, ByVal row2 As Integer, ByVal col2 As Integer)
            Me.Sheet = sheet
            Me.Row1 = row1
            Me.Col1 = col1
            Me.Row2 = row2
            Me.Col2 = col2
        End Sub

        Public ReadOnly Property Rows As Range
            Get
                Return New Range(Sheet, Row1, Col1, Row2, Col2) With {.CountBy = "r"c}
            End Get
        End Property

        Public ReadOnly Property Columns As Range
            Get
                Return New Range(Sheet, Row1, Col1, Row2, Col2) With {.CountBy = "l"c}
            End Get
        End Property

        ''' <summary>Rows of Rows, columns of Columns, cells otherwise.</summary>
        Public ReadOnly Property count As Integer
            Get
                If CountBy = "r"c Then Return Row2 - Row1 + 1
                If CountBy = "l"c Then Return Col2 - Col1 + 1
                Return (Row2 - Row1 + 1) * (Col2 - Col1 + 1)
            End Get
        End Property

        ''' <summary>Selecting shows nothing: the application has no window.</summary>
        Public Sub [Select]()
        End Sub

        Public Sub Copy()
            Application.Copied = Me
        End Sub

        ''' <summary>
        ''' Paste is ignored, so every paste copies values and formats; in Excel xlPasteValues
        ''' (-4163) or xlPasteFormats (-4122) copy only one of them.
        ''' </summary>
        Public Sub PasteSpecial(Optional ByVal Paste As Integer = -4104)
            Application.Copied.CopyTo(Me)
        End Sub

        ''' <summary>Values and formats of this range's cells into the sheet of target from its top left cell.</summary>
        Friend Sub CopyTo(ByVal target As Range)
            Dim book = target.Sheet.Owner
            For r As Integer = Row1 To Row2
                Dim source As NPOI.SS.UserModel.IRow = Sheet.Sheet.GetRow(r - 1)
                If source Is Nothing Then Continue For
                Dim row = target.Sheet.Sheet.GetRow(target.Row1 + r - Row1 - 1)
                If row Is Nothing Then row = target.Sheet.Sheet.CreateRow(target.Row1 + r - Row1 - 1)
                For c As Integer = Col1 To Col2
                    Dim cell As NPOI.SS.UserModel.ICell = source.GetCell(c - 1)
                    If cell Is Nothing Then Continue For
                    Dim copy = row.CreateCell(target.Col1 + c - Col1 - 1)
                    Dim type = If(cell.CellType = NPOI.SS.UserModel.CellType.Formula, cell.CachedFormulaResultType, cell.CellType)
                    Select Case type
                        Case NPOI.SS.UserModel.CellType.Numeric : copy.SetCellValue(cell.NumericCellValue)
                        Case NPOI.SS.UserModel.CellType.String : copy.SetCellValue(cell.StringCellValue)
                        Case NPOI.SS.UserModel.CellType.Boolean : copy.SetCellValue(cell.BooleanCellValue)
                        Case NPOI.SS.UserModel.CellType.Error : copy.SetCellErrorValue(cell.ErrorCellValue)
                    End Select
                    Dim key = Tuple.Create(Sheet.Owner.Book, cell.CellStyle.Index)
                    If Not book.Styles.ContainsKey(key) Then
                        Dim style = book.Book.CreateCellStyle()
                        If style.GetType() Is cell.CellStyle.GetType() Then
                            style.CloneStyleFrom(cell.CellStyle)
                        Else
                            ' Between an .xls and an .xlsx book only the number format carries
                            ' over, not font, fill or borders, unlike Excel, which pastes the
                            ' whole format.
                            style.DataFormat = book.Book.CreateDataFormat().GetFormat(cell.CellStyle.GetDataFormatString())
                        End If
                        book.Styles(key) = style
                    End If
                    copy.CellStyle = book.Styles(key)
                Next
            Next
        End Sub
    End Class
End Namespace
