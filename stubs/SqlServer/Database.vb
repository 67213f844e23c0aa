' Stand-in for Microsoft SQL Server (teldalin's tests and local runs): one SQLite file per database,
' created from the program's T-SQL schema script on first use; runs translated statements and types
' their results as SQL Server would (count int, decimals at their scale, datetimes, bits, DBNull).

Public Enum SqlKind
    Text
    Int
    BigInt
    Float
    [Decimal]
    DateTime
    Bit
End Enum

Public Class ColType
    Public Kind As SqlKind
    Public Precision As Byte = 18
    Public Scale As Byte
    Public DateOnly As Boolean
    Public Max As Boolean        ' text longer than 4000 characters goes out as nvarchar(max)
    Public Decl As String

    Public Sub New(kind As SqlKind, Optional precision As Integer = 18, Optional scale As Integer = 0)
        Me.Kind = kind : Me.Precision = CByte(precision) : Me.Scale = CByte(scale)
        Decl = {"nvarchar", "int", "bigint", "float", "decimal(" & precision & "," & scale & ")", "datetime", "bit"}(kind)
    End Sub

    ' The SQL Server type of a declared type name such as decimal(18,2), datetime or varchar(50).
    Public Shared Function FromDecl(decl As String) As ColType
        Dim d = If(decl, "").Trim().ToLowerInvariant(), args = ""
        Dim p = d.IndexOf("("c)
        If p >= 0 Then
            args = d.Substring(p + 1).TrimEnd(")"c, " "c)
            d = d.Substring(0, p).Trim()
        End If
        Dim ct As ColType
        Select Case d
            ' datetime2, smalldatetime and date all become datetime here, so they round to 1/300
            ' second and reject years before 1753. SQL Server keeps datetime2 to 100 nanoseconds,
            ' rounds smalldatetime to the minute and lets date and datetime2 start at year 1.
            Case "datetime", "smalldatetime", "datetime2", "date"
                ct = New ColType(SqlKind.DateTime) With {.DateOnly = (d = "date")}
            Case "bit" : ct = New ColType(SqlKind.Bit)
            Case "bigint" : ct = New ColType(SqlKind.BigInt)
            ' ColType keeps no range for smallint and tinyint, so ToValue accepts any integer for
            ' them; SQL Server raises an arithmetic overflow for values outside their narrower
            ' ranges.
            Case "int", "integer", "smallint", "tinyint" : ct = New ColType(SqlKind.Int)
            ' real maps to the 8-byte float here, while SQL Server's real is 4-byte and keeps
            ' about 7 significant digits.
            Case "float", "real", "double" : ct = New ColType(SqlKind.Float)
            Case "money" : ct = New ColType(SqlKind.Decimal, 19, 4)
            Case "smallmoney" : ct = New ColType(SqlKind.Decimal, 10, 4)
            Case "decimal", "numeric"
                Dim ps = args.Split(","c)
                ct = New ColType(SqlKind.Decimal, If(args = "", 18, CInt(ps(0))), If(ps.Length > 1, CInt(ps(1)), 0))
            Case Else : ct = New ColType(SqlKind.Text)
        End Select
        ct.Decl = decl
        Return ct
    End Function
End Class

Public Class TsqlException
    Inherits Exception
    Public ReadOnly Number As Integer, Cls As Byte, State As Byte

    Public Sub New(number As Integer, message As String, Optional cls As Byte = 16, Optional state As Byte = 1)
        MyBase.New(message)
        Me.Number = number : Me.Cls = cls : Me.State = state
    End Sub

    ' SQLite's error in SQL Server's words where they have one.
    Public Shared Function FromSqlite(ex As SqliteException) As TsqlException
        Dim m = Regex.Match(ex.Message, "'(.*)'\.?$", RegexOptions.Singleline)
        Dim msg = If(m.Success, m.Groups(1).Value, ex.Message), g As Match
        g = Regex.Match(msg, "^no such table: (?:\w+\.)?(.+)$")
        If g.Success Then Return New TsqlException(208, "Invalid object name '" & g.Groups(1).Value & "'.")
        g = Regex.Match(msg, "^no such column: (.+)$")
        If g.Success Then Return New TsqlException(207, "Invalid column name '" & g.Groups(1).Value & "'.")
        If msg.Contains("values for") OrElse msg.Contains("columns but") Then Return New TsqlException(213, "Column name or number of supplied values does not match table definition.")
        g = Regex.Match(msg, "^NOT NULL constraint failed: (.+)\.(.+)$")
        If g.Success Then Return New TsqlException(515, "Cannot insert the value NULL into column '" & g.Groups(2).Value & "', table '" & g.Groups(1).Value & "'; column does not allow nulls. INSERT fails.")
        g = Regex.Match(msg, "near ""(.*)"": syntax error")
        If g.Success Then Return New TsqlException(102, "Incorrect syntax near '" & g.Groups(1).Value & "'.")
        If msg.StartsWith("Conversion failed") Then Return New TsqlException(241, msg)
        Return New TsqlException(50000, msg)
    End Function
End Class

' SQL Server's reading of character dates, and the text form dates are stored in.
Public Module DateText
    ''' <summary>
    ''' Only numeric dates are matched; SQL Server also converts text that spells the month as an
    ''' English name or abbreviation before the day and year, which gives Nothing here.
    ''' </summary>
    Private ReadOnly Rx As New Regex("^(?:(?<y>\d{4})(?<s>[-/.])(?<m>\d{1,2})\k<s>(?<d>\d{1,2})|(?<m>\d{1,2})(?<s>[-/.])(?<d>\d{1,2})\k<s>(?<y>\d{4})|(?<y>\d{4})(?<m>\d{2})(?<d>\d{2}))?" &
                                     "(?:(?:\s+|T|^)(?<h>\d{1,2}):(?<mi>\d{1,2})(?::(?<sec>\d{1,2})(?:(?<fs>[.:])(?<f>\d{1,9}))?)?\s*(?<ap>[AaPp][Mm])?)?$")

    Public Function ToCanon(d As Date) As String
        Return d.ToString("yyyy-MM-dd HH:mm:ss.fff", CultureInfo.InvariantCulture)
    End Function

    ' datetime keeps 1/300 seconds: .999 becomes the next second, as on SQL Server.
    Public Function Round300(d As Date) As Date
        Dim ms = d.TimeOfDay.TotalMilliseconds
        Return d.Date.AddMilliseconds(Math.Round(Math.Round(ms * 0.3) / 0.3))
    End Function

    Public Function FromTds(days As Integer, ticks As UInteger) As Date
        Return New Date(1900, 1, 1).AddDays(days).AddMilliseconds(Math.Round(ticks / 0.3))
    End Function

    ' Nothing when SQL Server would not convert the text (error 241).
    Public Function Parse(s As String) As Date?
        s = s.Trim()
        If s = "" Then Return New Date(1900, 1, 1)
        Dim m = Rx.Match(s)
        If Not m.Success Then Return Nothing
        Try
            Dim d = New Date(1900, 1, 1)
            If m.Groups("y").Success Then d = New Date(CInt(m.Groups("y").Value), CInt(m.Groups("m").Value), CInt(m.Groups("d").Value))
            If d.Year < 1753 Then Return Nothing
            If m.Groups("h").Success Then
                Dim h = CInt(m.Groups("h").Value), ap = m.Groups("ap").Value.ToUpperInvariant()
                If ap = "PM" AndAlso h < 12 Then h += 12
                If ap = "AM" AndAlso h = 12 Then h = 0
                Dim ms = 0.0
                If m.Groups("f").Success Then ms = If(m.Groups("fs").Value = ":", CDbl(m.Groups("f").Value), CDbl("0." & m.Groups("f").Value) * 1000)
                If h > 23 OrElse CInt(m.Groups("mi").Value) > 59 OrElse ms > 999.9999 Then Return Nothing
                d = d.AddHours(h).AddMinutes(CInt(m.Groups("mi").Value)).AddSeconds(If(m.Groups("sec").Success, CInt(m.Groups("sec").Value), 0)).AddMilliseconds(ms)
            End If
            Return Round300(d)
        Catch ex As ArgumentOutOfRangeException
            Return Nothing
        End Try
    End Function
End Module

Public Class ColInfo
    Public Name As String, Decl As String, Identity As Boolean, Generated As Boolean
End Class

' Tables and views with their columns, read from SQLite (declared types as written in the schema).
Public Class SchemaInfo
    Public ReadOnly Tables As New Dictionary(Of String, List(Of ColInfo))(StringComparer.OrdinalIgnoreCase)

    Public Sub Load(conn As SqliteConnection)
        Tables.Clear()
        Dim names As New List(Of String)
        Using cmd = conn.CreateCommand()
            cmd.CommandText = "SELECT name FROM sqlite_schema WHERE type IN ('table','view') AND name NOT LIKE 'sqlite_%'"
            Using r = cmd.ExecuteReader()
                While r.Read() : names.Add(r.GetString(0)) : End While
            End Using
            For Each n In names
                Dim cols As New List(Of ColInfo)
                cmd.CommandText = "SELECT name, type, pk, hidden FROM pragma_table_xinfo(@t)"
                cmd.Parameters.Clear() : cmd.Parameters.AddWithValue("@t", n)
                Using r = cmd.ExecuteReader()
                    While r.Read()
                        cols.Add(New ColInfo With {.Name = r.GetString(0), .Decl = r.GetString(1),
                                 .Identity = r.GetInt64(2) > 0 AndAlso r.GetString(1).Equals("INTEGER", StringComparison.OrdinalIgnoreCase),
                                 .Generated = r.GetInt64(3) >= 2})
                    End While
                End Using
                Tables(n) = cols
            Next
        End Using
    End Sub

    Public Function Column(table As String, name As String) As ColInfo
        Dim cols As List(Of ColInfo) = Nothing
        If table Is Nothing OrElse Not Tables.TryGetValue(table, cols) Then Return Nothing
        Return cols.Find(Function(c) c.Name.Equals(name, StringComparison.OrdinalIgnoreCase))
    End Function

    ' Type of a column name, looked up in the statement's tables first, then in all of them.
    Public Function FindType(name As String, preferred As List(Of String)) As ColType
        For Each t In preferred.Concat(Tables.Keys)
            Dim c = Column(t, name)
            If c IsNot Nothing Then Return ColType.FromDecl(c.Decl)
        Next
        Return Nothing
    End Function
End Class

Public Class ResultColumn
    Public Name As String
    Public Type As ColType
End Class

Public Class StatementResult
    Public Verb As String
    Public Columns As List(Of ResultColumn)     ' Nothing when the statement returns no rows
    Public Rows As New List(Of Object())        ' values already of the column's .NET type, Nothing for NULL
    Public Count As Long
    Public Err As TsqlException
End Class

Public Class SqlDatabase
    Private Shared ReadOnly Opened As New Dictionary(Of String, SqlDatabase)(StringComparer.OrdinalIgnoreCase)
    Private Shared ReadOnly Cmp As CompareInfo = ChineseCompare()
    Private ReadOnly Conn As SqliteConnection
    Private ReadOnly Schema As New SchemaInfo

    Public Shared Function Open(name As String) As SqlDatabase
        SyncLock Opened
            Dim db As SqlDatabase = Nothing
            If Not Opened.TryGetValue(name, db) Then
                db = New SqlDatabase(name)
                Opened(name) = db
            End If
            Return db
        End SyncLock
    End Function

    Private Shared Function ChineseCompare() As CompareInfo
        Try
            Return CultureInfo.GetCultureInfo("zh-CN").CompareInfo
        Catch ex As CultureNotFoundException
            Return CultureInfo.InvariantCulture.CompareInfo
        End Try
    End Function

    Private Sub New(name As String)
        If name.IndexOfAny(Path.GetInvalidFileNameChars()) >= 0 OrElse name.StartsWith(".") Then Throw New ArgumentException(name)
        Directory.CreateDirectory(Program.DataFolder)
        Dim file = Path.Combine(Program.DataFolder, name.ToLowerInvariant() & ".db")
        Dim isNew = Not IO.File.Exists(file)
        Conn = New SqliteConnection("Data Source=" & file & ";Pooling=False")
        Conn.Open()
        ' Chinese_PRC_CI_AS: case- and width-insensitive, trailing spaces ignored
        Conn.CreateCollation("TSQL", Function(a, b) Cmp.Compare(a.TrimEnd(" "c), b.TrimEnd(" "c), CompareOptions.IgnoreCase Or CompareOptions.IgnoreKanaType Or CompareOptions.IgnoreWidth))
        Conn.CreateFunction(Of Object, Object, String)("tsql_left", Function(s, n) If(s Is Nothing OrElse n Is Nothing, Nothing, Strings.Left(CStr(s), CInt(n))), True)
        Conn.CreateFunction(Of Object, Object, String)("tsql_right", Function(s, n) If(s Is Nothing OrElse n Is Nothing, Nothing, Strings.Right(CStr(s), CInt(n))), True)
        Conn.CreateFunction(Of String, Object, String)("tsql_datename", AddressOf DatePart, True)
        Conn.CreateFunction(Of Object, String, String)("tsql_str", AddressOf AsText, True)
        Exec("PRAGMA synchronous=OFF")
        If isNew Then
            Try
                CreateFromScript()
            Catch
                Conn.Close()
                IO.File.Delete(file)
                Throw
            End Try
        End If
        Schema.Load(Conn)
    End Sub

    Private Sub Exec(sql As String)
        Using cmd = Conn.CreateCommand()
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ' The schema script is T-SQL: batches separated by GO lines, statements by semicolons.
    Private Sub CreateFromScript()
        Dim script = File.ReadAllText(Program.SchemaPath)
        For Each batch In Regex.Split(script, "^\s*GO\s*$", RegexOptions.Multiline Or RegexOptions.IgnoreCase)
            For Each stmt In SplitStatements(Tokenize(batch))
                Dim tr = New Translator(Schema).Translate(stmt)
                If tr.Verb = "" Then Continue For
                Exec(tr.Sql)
                Schema.Load(Conn)
            Next
        Next
    End Sub

    ' datename under the Simplified Chinese server language (months are "01".."12").
    Private Shared Function DatePart(part As String, v As Object) As String
        If v Is Nothing Then Return Nothing
        Dim d = DateText.Parse(CStr(v))
        If d Is Nothing Then Throw New InvalidOperationException("Conversion failed when converting date and/or time from character string.")
        Dim x = d.Value
        Select Case part
            Case "yy", "yyyy", "year" : Return x.Year.ToString()
            Case "mm", "m", "month" : Return x.Month.ToString("00")
            Case "dd", "d", "day" : Return x.Day.ToString()
            Case "hh", "hour" : Return x.Hour.ToString()
            Case "mi", "n", "minute" : Return x.Minute.ToString()
            Case "ss", "s", "second" : Return x.Second.ToString()
            Case "dw", "weekday" : Return "星期" & "日一二三四五六"(x.DayOfWeek)
            ' Parts such as quarter, dayofyear, week and millisecond, which SQL Server's datename
            ' accepts, throw here.
            Case Else : Throw New InvalidOperationException("Invalid parameter 1 specified for datename.")
        End Select
    End Function

    ' A typed column converted to varchar as SQL Server writes it (datetime in style 0).
    Private Shared Function AsText(v As Object, decl As String) As String
        If v Is Nothing Then Return Nothing
        Dim ct = ColType.FromDecl(decl)
        Dim x = ToValue(v, ct)
        If x Is Nothing Then Return CStr(v)
        Select Case ct.Kind
            Case SqlKind.DateTime
                Dim d = CDate(x)
                Dim h = If(d.Hour Mod 12 = 0, 12, d.Hour Mod 12)
                Return d.Month.ToString("00") & " " & d.Day.ToString().PadLeft(2) & " " & d.Year & " " & h.ToString().PadLeft(2) & ":" & d.Minute.ToString("00") & If(d.Hour < 12, "AM", "PM")
            Case SqlKind.Decimal : Return CDec(x).ToString("F" & ct.Scale, CultureInfo.InvariantCulture)
            Case SqlKind.Bit : Return If(CBool(x), "1", "0")
            Case SqlKind.Float : Return CDbl(x).ToString("G6", CultureInfo.InvariantCulture)
            Case Else : Return Convert.ToString(x, CultureInfo.InvariantCulture)
        End Select
    End Function

    ' A SQLite value as the .NET value of the SQL Server type; Nothing for NULL or what does not convert.
    Public Shared Function ToValue(v As Object, ct As ColType) As Object
        If v Is Nothing OrElse TypeOf v Is DBNull Then Return Nothing
        Dim inv = CultureInfo.InvariantCulture
        Try
            Select Case ct.Kind
                Case SqlKind.Text
                    If TypeOf v Is Double Then Return CDbl(v).ToString("R", inv)
                    Return Convert.ToString(v, inv)
                Case SqlKind.Int, SqlKind.BigInt
                    If TypeOf v Is String Then Return Long.Parse(CStr(v), inv)
                    Return Convert.ToInt64(v)
                Case SqlKind.Float
                    Return Convert.ToDouble(v, inv)
                Case SqlKind.Decimal
                    Dim d = If(TypeOf v Is String, Decimal.Parse(CStr(v), NumberStyles.Float, inv), Convert.ToDecimal(v))
                    ' Precision is not checked: a value with more integer digits than the declared
                    ' precision allows comes back rounded to the scale, where SQL Server raises
                    ' arithmetic overflow error 8115.
                    Return Math.Round(d, ct.Scale, MidpointRounding.AwayFromZero)
                Case SqlKind.DateTime
                    If TypeOf v IsNot String Then Return Nothing
                    Dim d = DateText.Parse(CStr(v))
                    If d Is Nothing Then Return Nothing
                    Return If(ct.DateOnly, d.Value.Date, d.Value)
                Case Else
                    If TypeOf v Is String Then Return CStr(v) = "1" OrElse CStr(v).Equals("true", StringComparison.OrdinalIgnoreCase)
                    Return Convert.ToDouble(v) <> 0
            End Select
        Catch ex As Exception When TypeOf ex Is FormatException OrElse TypeOf ex Is OverflowException OrElse TypeOf ex Is InvalidCastException
            Return Nothing
        End Try
    End Function

    ' A parameter value as SQLite stores it: dates as text, decimals as REAL, bits as 0/1.
    Private Shared Function ToSqlite(v As Object) As Object
        If v Is Nothing Then Return DBNull.Value
        If TypeOf v Is Date Then Return DateText.ToCanon(CDate(v))
        ' Decimals become doubles, so values beyond about 15 significant digits lose digits that a
        ' SQL Server decimal keeps exactly.
        If TypeOf v Is Decimal Then Return CDbl(v)
        If TypeOf v Is Boolean Then Return If(CBool(v), 1L, 0L)
        Return v
    End Function

    ' Runs a batch or the statement of sp_executesql. Stops at the first error, which ends the list.
    Public Function Execute(sql As String, params As Dictionary(Of String, Object)) As List(Of StatementResult)
        Dim results As New List(Of StatementResult)
        SyncLock Me
            ' One failed statement ends the whole batch here; SQL Server goes on with the next
            ' statement of the batch after many statement-level errors, such as 515.
            Try
                For Each stmt In SplitStatements(Tokenize(sql))
                    results.Add(Run(New Translator(Schema).Translate(stmt), If(params, New Dictionary(Of String, Object))))
                Next
            Catch ex As TsqlException
                results.Add(New StatementResult With {.Err = ex})
            Catch ex As SqliteException
                results.Add(New StatementResult With {.Err = TsqlException.FromSqlite(ex)})
            Catch ex As Exception
                results.Add(New StatementResult With {.Err = New TsqlException(50000, ex.Message)})
            End Try
        End SyncLock
        For Each r In results
            If r.Err IsNot Nothing Then Console.Error.WriteLine("error " & r.Err.Number & ": " & r.Err.Message & " in: " & sql)
        Next
        Return results
    End Function

    Private Function Run(tr As Translated, params As Dictionary(Of String, Object)) As StatementResult
        Dim res As New StatementResult With {.Verb = tr.Verb}
        If tr.Verb = "" Then Return res
        Using cmd = Conn.CreateCommand()
            cmd.CommandText = tr.Sql
            For Each p In tr.Params
                If Not params.ContainsKey(p) Then Throw New TsqlException(137, "Must declare the scalar variable """ & p & """.")
                cmd.Parameters.AddWithValue(p, ToSqlite(params(p)))
            Next
            Using r = cmd.ExecuteReader()
                If r.FieldCount = 0 Then
                    res.Count = r.RecordsAffected
                Else
                    Dim info = r.GetSchemaTable()
                    Dim raw As New List(Of Object())
                    While r.Read()
                        Dim vals(r.FieldCount - 1) As Object
                        For i = 0 To r.FieldCount - 1
                            vals(i) = r.GetValue(i)
                        Next
                        raw.Add(vals)
                    End While
                    res.Columns = New List(Of ResultColumn)
                    For i = 0 To r.FieldCount - 1
                        Dim name = r.GetName(i), ct As ColType = Nothing
                        If Not tr.Hints.TryGetValue(name, ct) Then
                            Dim col = Schema.Column(TryCast(info.Rows(i)("BaseTableName"), String), TryCast(info.Rows(i)("BaseColumnName"), String))
                            ct = If(col IsNot Nothing, ColType.FromDecl(col.Decl), Infer(raw, i))
                        End If
                        Dim c = i
                        ' Widening to bigint differs from SQL Server, where an int expression such
                        ' as SUM over int columns that leaves the int range raises arithmetic
                        ' overflow error 8115.
                        If ct.Kind = SqlKind.Int AndAlso raw.Exists(Function(row) TypeOf row(c) Is Long AndAlso (CLng(row(c)) > Integer.MaxValue OrElse CLng(row(c)) < Integer.MinValue)) Then ct = New ColType(SqlKind.BigInt)
                        res.Columns.Add(New ResultColumn With {.Name = If(name.StartsWith(Translator.ExprAlias), "", name), .Type = ct})
                    Next
                    For Each row In raw
                        Dim vals(row.Length - 1) As Object
                        For i = 0 To row.Length - 1
                            vals(i) = ToValue(row(i), res.Columns(i).Type)
                            If TypeOf vals(i) Is String AndAlso CStr(vals(i)).Length > 4000 Then res.Columns(i).Type.Max = True
                        Next
                        res.Rows.Add(vals)
                    Next
                End If
            End Using
        End Using
        If tr.Verb = "CREATE" OrElse tr.Verb = "DROP" OrElse tr.Verb = "ALTER" Then Schema.Load(Conn)
        Return res
    End Function

    ' Type of an expression column from its values, when neither the schema nor the translator knows it.
    Private Shared Function Infer(rows As List(Of Object()), i As Integer) As ColType
        Dim kind As SqlKind? = Nothing
        For Each row In rows
            Dim v = row(i)
            If TypeOf v Is String OrElse TypeOf v Is Byte() Then Return New ColType(SqlKind.Text)
            If TypeOf v Is Double Then kind = SqlKind.Float
            If TypeOf v Is Long AndAlso kind Is Nothing Then kind = SqlKind.Int
        Next
        Return New ColType(If(kind, SqlKind.Text))
    End Function
End Class
