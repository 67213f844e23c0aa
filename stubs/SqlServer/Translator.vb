' Stand-in for Microsoft SQL Server (teldalin's tests and local runs): turns the T-SQL that the program
' sends, and its schema script, into SQLite's SQL. It covers what the program's statements use: dbo.
' prefixes, [brackets], alias = expr, CAST, datename, LEFT, TRIM, + on strings, TOP, INSERT without a
' column list, DELETE without FROM, and datetime columns compared with character dates as SQL Server
' does (the literal is read as a date, so '2026-01-31' is that day's midnight).

Public Enum TokKind
    Word
    Str
    Num
    Param
    Op
End Enum

Public Class Token
    Public Kind As TokKind
    Public Value As String
    Public Quoted As Boolean

    Public Sub New(kind As TokKind, value As String, Optional quoted As Boolean = False)
        Me.Kind = kind : Me.Value = value : Me.Quoted = quoted
    End Sub

    ' True for an unquoted word equal to one of the keywords, in any case.
    Public Function IsWord(ParamArray words() As String) As Boolean
        If Kind <> TokKind.Word OrElse Quoted Then Return False
        For Each w In words
            If String.Equals(Value, w, StringComparison.OrdinalIgnoreCase) Then Return True
        Next
        Return False
    End Function

    Public Function IsOp(op As String) As Boolean
        Return Kind = TokKind.Op AndAlso Value = op
    End Function

    Public Overrides Function ToString() As String
        Select Case Kind
            Case TokKind.Word : Return If(Quoted, """" & Value.Replace("""", """""") & """", Value)
            Case TokKind.Str : Return "'" & Value.Replace("'", "''") & "'"
            Case Else : Return Value
        End Select
    End Function
End Class

Public Module Lexer
    Private Function IsIdent(c As Char, first As Boolean) As Boolean
        If Char.IsLetter(c) OrElse c = "_"c OrElse c = "#"c OrElse AscW(c) > 127 Then Return True
        Return Not first AndAlso (Char.IsDigit(c) OrElse c = "$"c OrElse c = "@"c)
    End Function

    ' Reads up to the closing quote q; a doubled q stands for one.
    Private Function Quoted(s As String, ByRef i As Integer, q As Char) As String
        Dim sb As New StringBuilder
        i += 1
        While i < s.Length
            If s(i) = q Then
                If i + 1 < s.Length AndAlso s(i + 1) = q Then
                    sb.Append(q) : i += 2 : Continue While
                End If
                i += 1 : Return sb.ToString()
            End If
            sb.Append(s(i)) : i += 1
        End While
        Return sb.ToString()
    End Function

    Public Function Tokenize(sql As String) As List(Of Token)
        Dim toks As New List(Of Token), i = 0, n = sql.Length
        While i < n
            Dim c = sql(i)
            Dim nx = If(i + 1 < n, sql(i + 1), ChrW(0))
            If Char.IsWhiteSpace(c) Then
                i += 1
            ElseIf c = "-"c AndAlso nx = "-"c Then
                While i < n AndAlso sql(i) <> vbLf : i += 1 : End While
            ElseIf c = "/"c AndAlso nx = "*"c Then
                Dim e = sql.IndexOf("*/", i + 2, StringComparison.Ordinal)
                i = If(e < 0, n, e + 2)
            ElseIf c = "'"c Then
                toks.Add(New Token(TokKind.Str, Quoted(sql, i, "'"c)))
            ElseIf (c = "N"c OrElse c = "n"c) AndAlso nx = "'"c Then
                i += 1 : toks.Add(New Token(TokKind.Str, Quoted(sql, i, "'"c)))
            ElseIf c = "["c Then
                toks.Add(New Token(TokKind.Word, Quoted(sql, i, "]"c), True))
            ElseIf c = """"c Then
                toks.Add(New Token(TokKind.Word, Quoted(sql, i, """"c), True))
            ElseIf Char.IsDigit(c) OrElse (c = "."c AndAlso Char.IsDigit(nx)) Then
                Dim st = i
                While i < n AndAlso (Char.IsDigit(sql(i)) OrElse sql(i) = "."c) : i += 1 : End While
                If i < n AndAlso (sql(i) = "e"c OrElse sql(i) = "E"c) Then
                    i += 1
                    If i < n AndAlso (sql(i) = "+"c OrElse sql(i) = "-"c) Then i += 1
                    While i < n AndAlso Char.IsDigit(sql(i)) : i += 1 : End While
                End If
                toks.Add(New Token(TokKind.Num, sql.Substring(st, i - st)))
            ElseIf c = "@"c OrElse IsIdent(c, True) Then
                Dim st = i
                i += 1
                While i < n AndAlso IsIdent(sql(i), False) : i += 1 : End While
                toks.Add(New Token(If(c = "@"c, TokKind.Param, TokKind.Word), sql.Substring(st, i - st)))
            Else
                Dim two = c & nx
                If {">=", "<=", "<>", "!=", "!<", "!>", "||"}.Contains(two) Then
                    toks.Add(New Token(TokKind.Op, two)) : i += 2
                Else
                    toks.Add(New Token(TokKind.Op, c.ToString())) : i += 1
                End If
            End If
        End While
        Return toks
    End Function

    ' Splits a batch at its semicolons; empty statements are dropped.
    Public Function SplitStatements(toks As List(Of Token)) As List(Of List(Of Token))
        Dim all As New List(Of List(Of Token)), cur As New List(Of Token)
        For Each t In toks
            ' Only semicolons separate statements here: SQL Server also runs a batch whose
            ' statements have no separator, which here stays one statement and is translated as
            ' one.
            If t.IsOp(";") Then
                If cur.Count > 0 Then all.Add(cur)
                cur = New List(Of Token)
            Else
                cur.Add(t)
            End If
        Next
        If cur.Count > 0 Then all.Add(cur)
        Return all
    End Function

    ' Splits at the commas outside parentheses.
    Public Function SplitTop(toks As List(Of Token)) As List(Of List(Of Token))
        Dim all As New List(Of List(Of Token)), cur As New List(Of Token), depth = 0
        For Each t In toks
            If t.IsOp("(") Then depth += 1
            If t.IsOp(")") Then depth -= 1
            If depth = 0 AndAlso t.IsOp(",") Then
                all.Add(cur) : cur = New List(Of Token)
            Else
                cur.Add(t)
            End If
        Next
        If cur.Count > 0 Then all.Add(cur)
        Return all
    End Function

    ' Index of the parenthesis that closes the one at open.
    Public Function Match(toks As List(Of Token), open As Integer) As Integer
        Dim depth = 0
        For i = open To toks.Count - 1
            If toks(i).IsOp("(") Then depth += 1
            If toks(i).IsOp(")") Then
                depth -= 1
                If depth = 0 Then Return i
            End If
        Next
        Return toks.Count - 1
    End Function

    Public Function JoinTokens(toks As IEnumerable(Of Token)) As String
        Dim sb As New StringBuilder, prev As Token = Nothing
        For Each t In toks
            If prev IsNot Nothing AndAlso Not t.IsOp(".") AndAlso Not prev.IsOp(".") Then sb.Append(" "c)
            sb.Append(t.ToString())
            prev = t
        Next
        Return sb.ToString()
    End Function
End Module

' One translated statement: the SQLite text, its verb, the result types SQLite cannot tell
' (by output column name) and the @parameters it uses (lower case, as bound).
Public Class Translated
    Public Sql As String
    Public Verb As String = ""
    Public Hints As New Dictionary(Of String, ColType)(StringComparer.OrdinalIgnoreCase)
    Public Params As New List(Of String)
End Class

Public Class Translator
    ' Alias given to unnamed expression columns; SQL Server sends such columns without a name.
    Public Const ExprAlias As String = "__expr"
    Private Const NowSql As String = "strftime('%Y-%m-%d %H:%M:%f','now','localtime')"
    Private Shared ReadOnly Aggregates As String() = {"count", "count_big", "sum", "min", "max", "avg"}
    Private Shared ReadOnly Compares As String() = {"=", "<>", "!=", "<", ">", "<=", ">=", "!<", "!>"}
    Private ReadOnly Schema As SchemaInfo
    Private T As List(Of Token)
    Private ReadOnly Tables As New List(Of String)

    Public Sub New(schema As SchemaInfo)
        Me.Schema = schema
    End Sub

    Private Shared Function W(text As String) As Token
        Return New Token(TokKind.Word, text)
    End Function

    Private Shared Function Op(text As String) As Token
        Return New Token(TokKind.Op, text)
    End Function

    Public Function Translate(stmt As List(Of Token)) As Translated
        T = New List(Of Token)(stmt)
        Dim r As New Translated
        For i = T.Count - 3 To 0 Step -1   ' dbo.X -> X
            If T(i).Kind = TokKind.Word AndAlso T(i).Value.Equals("dbo", StringComparison.OrdinalIgnoreCase) AndAlso T(i + 1).IsOp(".") AndAlso T(i + 2).Kind = TokKind.Word Then T.RemoveRange(i, 2)
        Next
        For Each tk In T
            If tk.Kind = TokKind.Word AndAlso Schema.Tables.ContainsKey(tk.Value) AndAlso Not Tables.Contains(tk.Value) Then Tables.Add(tk.Value)
            If tk.Kind = TokKind.Param AndAlso Not tk.Value.StartsWith("@@") Then
                tk.Value = tk.Value.ToLowerInvariant()
                If Not r.Params.Contains(tk.Value) Then r.Params.Add(tk.Value)
            End If
        Next
        If T.Count = 0 OrElse T(0).Kind <> TokKind.Word Then Throw New TsqlException(102, "Incorrect syntax near '" & If(T.Count > 0, T(0).Value, "") & "'.")
        r.Verb = T(0).Value.ToUpperInvariant()
        Select Case r.Verb
            Case "SET"
                ' SET statements are returned with no SQL and so never run: SET NOCOUNT, SET
                ' DATEFORMAT or SET @v = 1 change nothing here, while SQL Server applies each of
                ' them.
                r.Verb = "" : Return r
            Case "DELETE"
                If T.Count > 1 AndAlso Not T(1).IsWord("FROM") Then T.Insert(1, W("FROM"))
            Case "INSERT"
                FixInsert()
            Case "CREATE"
                If T.Count > 3 AndAlso T(1).IsWord("TABLE") Then
                    r.Sql = CreateTable() : Return r
                End If
        End Select
        Dim limit = SelectLists(r)
        Expressions()
        r.Sql = JoinTokens(T) & If(limit Is Nothing, "", " LIMIT " & limit)
        Return r
    End Function

    ' INSERT t VALUES (...) -> INSERT INTO t (every column but identity and computed ones) VALUES (...)
    Private Sub FixInsert()
        If T.Count > 1 AndAlso Not T(1).IsWord("INTO") Then T.Insert(1, W("INTO"))
        If T.Count < 4 OrElse Not T(3).IsWord("VALUES", "SELECT") OrElse Not Schema.Tables.ContainsKey(T(2).Value) Then Return
        Dim cols As New List(Of Token) From {Op("(")}
        For Each c In Schema.Tables(T(2).Value)
            If c.Identity OrElse c.Generated Then Continue For
            If cols.Count > 1 Then cols.Add(Op(","))
            cols.Add(New Token(TokKind.Word, c.Name, True))
        Next
        cols.Add(Op(")"))
        T.InsertRange(3, cols)
    End Sub

    ' Name of the column when toks is a plain (possibly qualified) column reference, "*" for a star.
    Private Shared Function ColumnRef(toks As List(Of Token)) As String
        If toks.Count = 0 Then Return Nothing
        For i = 0 To toks.Count - 1
            Dim wanted = If(i Mod 2 = 0, toks(i).Kind = TokKind.Word OrElse (i = toks.Count - 1 AndAlso toks(i).IsOp("*")), toks(i).IsOp("."))
            If Not wanted Then Return Nothing
        Next
        If toks.Count Mod 2 = 0 Then Return Nothing
        Return If(toks.Last.IsOp("*"), "*", toks.Last.Value)
    End Function

    Private Function RefType(toks As List(Of Token)) As ColType
        Dim name = ColumnRef(toks)
        Return If(name Is Nothing OrElse name = "*", Nothing, Schema.FindType(name, Tables))
    End Function

    ' Rewrites every select list: alias = expr becomes expr AS alias, unnamed expressions get an alias,
    ' and the types SQL Server would give aggregates and casts are noted. Returns the TOP of the outer
    ' SELECT, which becomes a LIMIT.
    Private Function SelectLists(r As Translated) As String
        Dim limit As String = Nothing
        For s = T.Count - 1 To 0 Step -1
            If Not T(s).IsWord("SELECT") Then Continue For
            Dim j = s + 1
            If j < T.Count AndAlso T(j).IsWord("DISTINCT", "ALL") Then j += 1
            If j + 1 < T.Count AndAlso T(j).IsWord("TOP") Then
                Dim paren = T(j + 1).IsOp("(")
                Dim n = T(If(paren, j + 2, j + 1)).Value
                T.RemoveRange(j, If(paren, 4, 2))
                ' Only the TOP of a statement that begins with SELECT becomes a LIMIT; a TOP in a
                ' subquery or in INSERT ... SELECT is removed and limits nothing, unlike SQL
                ' Server, where SELECT TOP 1 in a subquery returns one row.
                If s = 0 Then limit = n
            End If
            Dim e = j, depth = 0
            While e < T.Count
                If T(e).IsOp("(") Then
                    depth += 1
                ElseIf T(e).IsOp(")") Then
                    If depth = 0 Then Exit While
                    depth -= 1
                ElseIf depth = 0 AndAlso T(e).IsWord("FROM", "WHERE", "GROUP", "ORDER", "HAVING", "UNION", "INTO", "EXCEPT", "INTERSECT") Then
                    Exit While
                End If
                e += 1
            End While
            Dim grouped = False
            depth = 0
            For k = e To T.Count - 1
                If T(k).IsOp("(") Then depth += 1
                If T(k).IsOp(")") Then
                    If depth = 0 Then Exit For
                    depth -= 1
                End If
                If depth = 0 AndAlso T(k).IsWord("GROUP") Then grouped = True
            Next
            Dim items = SplitTop(T.GetRange(j, e - j))
            Dim out As New List(Of Token), bare As String = Nothing, aggregated = False
            For n = 0 To items.Count - 1
                Dim it = items(n), name As String = Nothing, expr = it
                If it.Count >= 3 AndAlso it(0).Kind = TokKind.Word AndAlso it(1).IsOp("=") Then
                    name = it(0).Value : expr = it.GetRange(2, it.Count - 2)
                ElseIf it.Count >= 3 AndAlso it(it.Count - 2).IsWord("AS") Then
                    name = it.Last.Value : expr = it.GetRange(0, it.Count - 2)
                ElseIf it.Count >= 2 AndAlso it.Last.Kind = TokKind.Word AndAlso Not it.Last.IsWord("END") AndAlso
                       (it(it.Count - 2).Kind <> TokKind.Op OrElse it(it.Count - 2).IsOp(")")) Then
                    name = it.Last.Value : expr = it.GetRange(0, it.Count - 1)
                End If
                Dim ref = ColumnRef(expr)
                If ref IsNot Nothing Then
                    If ref <> "*" AndAlso bare Is Nothing Then bare = String.Join("", expr.Select(Function(x) x.Value))
                Else
                    If name Is Nothing Then name = ExprAlias & n
                    Dim h = Hint(expr)
                    If h IsNot Nothing Then r.Hints(name) = h
                    If expr.Count > 1 AndAlso expr(0).IsWord(Aggregates) AndAlso expr(1).IsOp("(") AndAlso Not expr.Exists(Function(x) x.IsWord("OVER")) Then aggregated = True
                End If
                If out.Count > 0 Then out.Add(Op(","))
                out.AddRange(expr)
                If name IsNot Nothing Then
                    out.Add(W("AS")) : out.Add(New Token(TokKind.Word, name, True))
                End If
            Next
            ' The 8120 check applies only without GROUP BY: a grouped query whose select list
            ' holds a column outside both the aggregates and the GROUP BY passes here, while SQL
            ' Server rejects it with the same error.
            If aggregated AndAlso bare IsNot Nothing AndAlso Not grouped Then
                Throw New TsqlException(8120, "Column '" & bare & "' is invalid in the select list because it is not contained in either an aggregate function or the GROUP BY clause.")
            End If
            T.RemoveRange(j, e - j)
            T.InsertRange(j, out)
        Next
        Return limit
    End Function

    ' The type SQL Server gives an expression column, where SQLite's value would not tell it.
    Private Function Hint(e As List(Of Token)) As ColType
        If e.Count >= 3 AndAlso e(0).Kind = TokKind.Word AndAlso e(1).IsOp("(") Then
            Dim close = Match(e, 1)
            Dim args = SplitTop(e.GetRange(2, close - 2))
            Dim at = If(args.Count > 0, RefType(args(0)), Nothing)
            Select Case e(0).Value.ToLowerInvariant()
                Case "count" : Return New ColType(SqlKind.Int)
                Case "count_big", "row_number", "rank", "dense_rank" : Return New ColType(SqlKind.BigInt)
                Case "sum", "avg"
                    If at IsNot Nothing AndAlso at.Kind = SqlKind.Decimal Then Return New ColType(SqlKind.Decimal, 38, If(e(0).IsWord("avg"), Math.Max(6, at.Scale), at.Scale))
                    Return at
                Case "min", "max", "isnull", "ifnull", "coalesce" : Return at
                Case "getdate", "sysdatetime" : Return New ColType(SqlKind.DateTime)
                Case "cast"
                    Dim a = e.FindIndex(2, Function(x) x.IsWord("AS"))
                    If a > 0 AndAlso a < close Then Return ColType.FromDecl(String.Join("", e.GetRange(a + 1, close - a - 1).Select(Function(x) x.Value)))
                Case "datename", "trim", "ltrim", "rtrim", "left", "right", "substring", "replace", "upper", "lower"
                    Return New ColType(SqlKind.Text)
            End Select
            Return Nothing
        End If
        ' arithmetic over columns: decimal when a decimal column takes part
        Dim scale = -1
        For i = 0 To e.Count - 1
            If e(i).Kind <> TokKind.Word Then Continue For
            If i + 1 < e.Count AndAlso e(i + 1).IsOp("(") Then Return Nothing
            If i + 1 < e.Count AndAlso e(i + 1).IsOp(".") Then Continue For
            Dim ct = Schema.FindType(e(i).Value, Tables)
            If ct IsNot Nothing AndAlso ct.Kind = SqlKind.Decimal Then scale = Math.Max(scale, ct.Scale)
        Next
        ' Any operator over decimal columns gets decimal(38, largest scale); SQL Server's result
        ' scale depends on the operator, so price * qty over two decimal(10,2) columns has scale 4
        ' there but 2 in this hint.
        Return If(scale >= 0, New ColType(SqlKind.Decimal, 38, scale), Nothing)
    End Function

    ' Function names, CAST, + on strings and character dates compared with datetime columns.
    Private Sub Expressions()
        Dim i = 0
        While i < T.Count
            Dim tk = T(i)
            If tk.Kind = TokKind.Word AndAlso Not tk.Quoted AndAlso i + 1 < T.Count AndAlso T(i + 1).IsOp("(") Then
                Select Case tk.Value.ToLowerInvariant()
                    Case "getdate", "sysdatetime"
                        If i + 2 < T.Count AndAlso T(i + 2).IsOp(")") Then
                            T.RemoveRange(i, 3) : T.Insert(i, W(NowSql))
                        End If
                    Case "isnull"
                        tk.Value = "ifnull"
                    Case "left", "right"
                        tk.Value = "tsql_" & tk.Value.ToLowerInvariant()
                    Case "datename"
                        tk.Value = "tsql_datename"
                        If i + 2 < T.Count Then T(i + 2) = New Token(TokKind.Str, T(i + 2).Value.ToLowerInvariant())
                    Case "cast"
                        Cast(i)
                End Select
                If T(i).IsWord("trim", "ltrim", "rtrim", "tsql_left", "tsql_right", "upper", "lower", "replace", "substring") Then AsText(i + 2)
            ElseIf tk.IsOp("+") AndAlso ((i > 0 AndAlso T(i - 1).Kind = TokKind.Str) OrElse (i + 1 < T.Count AndAlso T(i + 1).Kind = TokKind.Str)) Then
                tk.Value = "||"
            ElseIf tk.Kind = TokKind.Op AndAlso Compares.Contains(tk.Value) Then
                If i + 1 < T.Count AndAlso T(i + 1).Kind = TokKind.Str AndAlso i > 0 AndAlso T(i - 1).Kind = TokKind.Word Then DateLiteral(Schema.FindType(T(i - 1).Value, Tables), i + 1)
                If i > 0 AndAlso T(i - 1).Kind = TokKind.Str Then DateLiteral(TypeAfter(i + 1), i - 1)
            ElseIf tk.IsWord("BETWEEN") AndAlso i > 0 AndAlso i + 3 < T.Count AndAlso T(i + 2).IsWord("AND") Then
                Dim before = If(T(i - 1).IsWord("NOT") AndAlso i > 1, i - 2, i - 1)
                Dim ct = If(T(before).Kind = TokKind.Word, Schema.FindType(T(before).Value, Tables), Nothing)
                If T(i + 1).Kind = TokKind.Str Then DateLiteral(ct, i + 1)
                If T(i + 3).Kind = TokKind.Str Then DateLiteral(ct, i + 3)
            End If
            i += 1
        End While
    End Sub

    ' Type of the column reference starting at k (qualified or not), if it is one.
    Private Function TypeAfter(k As Integer) As ColType
        If k >= T.Count OrElse T(k).Kind <> TokKind.Word Then Return Nothing
        While k + 2 < T.Count AndAlso T(k + 1).IsOp(".") AndAlso T(k + 2).Kind = TokKind.Word
            k += 2
        End While
        If k + 1 < T.Count AndAlso T(k + 1).IsOp("(") Then Return Nothing
        Return Schema.FindType(T(k).Value, Tables)
    End Function

    ' A character literal compared with a datetime column is read as a date, as SQL Server does.
    Private Sub DateLiteral(ct As ColType, k As Integer)
        If ct Is Nothing OrElse ct.Kind <> SqlKind.DateTime Then Return
        Dim d = DateText.Parse(T(k).Value)
        If d Is Nothing Then Throw New TsqlException(241, "Conversion failed when converting date and/or time from character string.")
        T(k) = New Token(TokKind.Str, DateText.ToCanon(If(ct.DateOnly, d.Value.Date, d.Value)))
    End Sub

    ' A date, number or bit column turned into text reads as SQL Server writes it.
    Private Sub AsText(k As Integer)
        If k >= T.Count OrElse T(k).Kind <> TokKind.Word Then Return
        Dim m = k
        While m + 2 < T.Count AndAlso T(m + 1).IsOp(".") AndAlso T(m + 2).Kind = TokKind.Word
            m += 2
        End While
        If m + 1 >= T.Count OrElse Not (T(m + 1).IsOp(",") OrElse T(m + 1).IsOp(")") OrElse T(m + 1).IsWord("AS")) Then Return
        Dim ct = Schema.FindType(T(m).Value, Tables)
        If ct Is Nothing OrElse ct.Kind = SqlKind.Text Then Return
        T.InsertRange(m + 1, {Op(","), New Token(TokKind.Str, ct.Decl), Op(")")})
        T.InsertRange(k, {W("tsql_str"), Op("(")})
    End Sub

    ' CAST(x AS type) with SQLite's types; dates stay the stored text (date keeps only the day).
    Private Sub Cast(i As Integer)
        Dim close = Match(T, i + 1)
        Dim a = T.FindIndex(i + 2, Function(x) x.IsWord("AS"))
        If a < 0 OrElse a > close Then Return
        Dim ct = ColType.FromDecl(String.Join("", T.GetRange(a + 1, close - a - 1).Select(Function(x) x.Value)))
        Select Case ct.Kind
            Case SqlKind.DateTime
                Dim x = T.GetRange(i + 2, a - i - 2)
                T.RemoveRange(i, close - i + 1)
                Dim repl As New List(Of Token) From {Op("(")}
                If ct.DateOnly Then
                    repl.AddRange({W("substr"), Op("(")}) : repl.AddRange(x)
                    repl.AddRange({Op(","), New Token(TokKind.Num, "1"), Op(","), New Token(TokKind.Num, "10"), Op(")"), Op("||"), New Token(TokKind.Str, " 00:00:00.000")})
                Else
                    ' CAST to datetime keeps the operand's text unchecked, so a string SQL Server
                    ' cannot read as a date passes here instead of raising error 241.
                    repl.AddRange(x)
                End If
                repl.Add(Op(")"))
                T.InsertRange(i, repl)
            Case Else
                T.RemoveRange(a + 1, close - a - 1)
                ' decimal and numeric casts become REAL, which keeps every digit: CAST(2.345 AS
                ' decimal(10,2)) is 2.35 on SQL Server but 2.345 here.
                T.Insert(a + 1, W(If(ct.Kind = SqlKind.Text, "TEXT", If(ct.Kind = SqlKind.Decimal OrElse ct.Kind = SqlKind.Float, "REAL", "INTEGER"))))
                If ct.Kind = SqlKind.Text Then AsText(i + 2)
        End Select
    End Sub

    ' CREATE TABLE of the schema script: IDENTITY -> INTEGER PRIMARY KEY AUTOINCREMENT, computed
    ' columns -> generated columns, GETDATE() defaults, and SQL Server's case-insensitive text collation.
    Private Function CreateTable() As String
        Dim close = Match(T, 3)
        Dim defs As New List(Of String)
        For Each d In SplitTop(T.GetRange(4, close - 4))
            If d(0).IsWord("PRIMARY", "CONSTRAINT", "UNIQUE", "FOREIGN", "CHECK") Then
                defs.Add(JoinTokens(d)) : Continue For
            End If
            Dim col = New Token(TokKind.Word, d(0).Value, True).ToString()
            If d(1).IsWord("AS") Then
                Dim e = d.GetRange(2, d.Count - 2)
                Dim ct = If(Hint(e), New ColType(SqlKind.Text))
                Dim inner As New Translator(Schema) With {.T = e}
                inner.Expressions()
                defs.Add(col & " " & ct.Decl & " GENERATED ALWAYS AS (" & JoinTokens(inner.T) & ") VIRTUAL")
                Continue For
            End If
            Dim k = 2, typ = d(1).Value
            If k < d.Count AndAlso d(k).IsOp("(") Then
                Dim m = Match(d, k)
                Dim args = String.Join("", d.GetRange(k + 1, m - k - 1).Select(Function(x) x.Value))
                If Not args.Equals("max", StringComparison.OrdinalIgnoreCase) Then typ &= "(" & args & ")"
                k = m + 1
            End If
            Dim rest As New StringBuilder, identity = False
            While k < d.Count
                If d(k).IsWord("IDENTITY") Then
                    identity = True
                    ' The seed and increment of IDENTITY(seed, increment) are skipped:
                    ' AUTOINCREMENT numbers an empty table from 1 in steps of 1, while SQL
                    ' Server's IDENTITY(100, 5) gives 100, 105, and so on.
                    If k + 1 < d.Count AndAlso d(k + 1).IsOp("(") Then k = Match(d, k + 1)
                ElseIf d(k).IsWord("DEFAULT") AndAlso k + 1 < d.Count Then
                    Dim m = If(d(k + 1).IsOp("("), Match(d, k + 1), k + 1)
                    If d(k + 1).IsWord("GETDATE") OrElse (d(k + 1).IsOp("(") AndAlso d(k + 2).IsWord("GETDATE")) Then
                        If d(k + 1).IsWord("GETDATE") Then m = k + 3
                        rest.Append(" DEFAULT (" & NowSql & ")")
                    Else
                        rest.Append(" DEFAULT " & JoinTokens(d.GetRange(k + 1, m - k)))
                    End If
                    k = m
                Else
                    rest.Append(" " & d(k).ToString())
                End If
                k += 1
            End While
            If identity Then
                defs.Add(col & " INTEGER PRIMARY KEY AUTOINCREMENT")
            Else
                defs.Add(col & " " & typ & If(ColType.FromDecl(typ).Kind = SqlKind.Text, " COLLATE TSQL", "") & rest.ToString())
            End If
        Next
        Return "CREATE TABLE " & New Token(TokKind.Word, T(2).Value, True).ToString() & " (" & String.Join(", ", defs) & ")"
    End Function
End Class
