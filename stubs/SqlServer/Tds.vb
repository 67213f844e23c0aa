' Stand-in for Microsoft SQL Server (teldalin's tests and local runs): the part of TDS 7.4 that Mono's
' System.Data.SqlClient uses. PRELOGIN (no encryption), LOGIN7, SQL batches, RPC sp_executesql, result
' sets, row counts and errors. One TdsSession per TCP connection, on its own thread.

Public Class TdsSession
    Private Shared ReadOnly PreloginReply As Byte() = {0, 0, &H1A, 0, 6, 1, 0, &H20, 0, 1, 2, 0, &H21, 0, 1, 3, 0, &H22, 0, 0, 4, 0, &H22, 0, 1, &HFF,
                                                       &HC, 0, 7, &HD0, 0, 0, 2, 0, 0}
    Private ReadOnly Client As TcpClient
    Private ReadOnly Net As NetworkStream
    Private Db As SqlDatabase

    Public Sub New(client As TcpClient)
        Me.Client = client
        Net = client.GetStream()
    End Sub

    Public Sub Run()
        Try
            Do
                Dim type As Byte
                Dim msg = ReadMessage(type)
                If msg Is Nothing Then Exit Do
                Select Case type
                    ' Sends the same fixed PRELOGIN reply whatever options the client sent, so
                    ' encryption is never negotiated; a real SQL Server builds its reply from the
                    ' client's options and its own configuration.
                    Case &H12 : Send(PreloginReply)
                    Case &H10 : If Not Login(msg) Then Exit Do
                    Case &H1 : Reply(Db.Execute(Encoding.Unicode.GetString(msg, HeadersEnd(msg), msg.Length - HeadersEnd(msg)), Nothing))
                    Case &H3 : Rpc(msg)
                    Case &H6 : Dim w As New TokenWriter : w.Done(&H20, 0, 0) : Send(w.ToArray())
                    ' Other request types, such as bulk load or transaction manager requests, get
                    ' error 50000 here; a real SQL Server processes them.
                    Case Else : Reply(New List(Of StatementResult) From {New StatementResult With {.Err = New TsqlException(50000, "request type " & type & " is not supported by the stand-in")}})
                End Select
            Loop
        Catch ex As Exception When TypeOf ex Is IOException OrElse TypeOf ex Is SocketException OrElse TypeOf ex Is ObjectDisposedException
        Catch ex As Exception
            Console.Error.WriteLine(ex.ToString())
        Finally
            Client.Close()
        End Try
    End Sub

    ' One message, joined from its packets (the RESETCONNECTION flag needs nothing: no state is kept per connection).
    Private Function ReadMessage(ByRef type As Byte) As Byte()
        Dim ms As New MemoryStream, head(7) As Byte
        Do
            If Not ReadFull(head) Then Return Nothing
            type = head(0)
            Dim body((CInt(head(2)) << 8 Or head(3)) - 9) As Byte
            If Not ReadFull(body) Then Return Nothing
            ms.Write(body, 0, body.Length)
            If (head(1) And 1) = 1 Then Return ms.ToArray()
        Loop
    End Function

    Private Function ReadFull(buf As Byte()) As Boolean
        Dim got = 0
        While got < buf.Length
            Dim n = Net.Read(buf, got, buf.Length - got)
            If n = 0 Then Return False
            got += n
        End While
        Return True
    End Function

    ' Replies go out in packets of at most 8000 bytes.
    Private Sub Send(payload As Byte())
        Dim pos = 0, id = 1
        Do
            Dim n = Math.Min(8000 - 8, payload.Length - pos)
            Dim last = pos + n >= payload.Length
            Dim len = n + 8
            Net.Write({4, CByte(If(last, 1, 0)), CByte(len >> 8), CByte(len And &HFF), 0, &H33, CByte(id And &HFF), 0}, 0, 8)
            Net.Write(payload, pos, n)
            pos += n : id += 1
            If last Then Exit Do
        Loop
        Net.Flush()
    End Sub

    Private Shared Function U16(m As Byte(), p As Integer) As Integer
        Return BitConverter.ToUInt16(m, p)
    End Function

    ' Batches and RPCs start with ALL_HEADERS, whose first field is its total length.
    Private Shared Function HeadersEnd(m As Byte()) As Integer
        Return BitConverter.ToInt32(m, 0)
    End Function

    Private Function Login(m As Byte()) As Boolean
        Dim text = Function(off As Integer) Encoding.Unicode.GetString(m, U16(m, off), U16(m, off + 2) * 2)
        Dim user = text(40), database = text(68)
        Dim pw(U16(m, 46) * 2 - 1) As Byte
        For i = 0 To pw.Length - 1
            Dim b = m(U16(m, 44) + i) Xor &HA5
            pw(i) = CByte(((b << 4) And &HF0) Or (b >> 4))
        Next
        Dim w As New TokenWriter
        ' Only the one user and password given on the command line can log in, with the user name
        ' compared case-insensitively; a real SQL Server checks against its own logins.
        If Not user.Equals(Program.User, StringComparison.OrdinalIgnoreCase) OrElse Encoding.Unicode.GetString(pw) <> Program.Password Then
            w.ErrorToken(18456, 1, 14, "Login failed for user '" & user & "'.")
            w.Done(2, 0, 0) : Send(w.ToArray())
            Return False
        End If
        If database = "" Then database = "master"
        Try
            Db = SqlDatabase.Open(database)
        Catch ex As Exception
            Console.Error.WriteLine("cannot open database " & database & ": " & ex.Message)
            w.ErrorToken(4060, 1, 11, "Cannot open database """ & database & """ requested by the login. The login failed.")
            w.Done(2, 0, 0) : Send(w.ToArray())
            Return False
        End Try
        w.EnvChange(1, database, "master")
        w.EnvCollation()
        w.LoginAck()
        ' Always reports a packet size of 8000, whatever size the client asked for in LOGIN7; a
        ' real SQL Server grants the requested size within its limits.
        w.EnvChange(4, "8000", "4096")
        w.Done(0, 0, 0)
        Send(w.ToArray())
        Return True
    End Function

    ' sp_executesql: @stmt, @params, then the parameters by name.
    Private Sub Rpc(m As Byte())
        Dim p = HeadersEnd(m)
        Dim nameLen = U16(m, p)
        ' The procedure name or id is skipped without being checked, so every RPC is run as
        ' sp_executesql; a real SQL Server runs the procedure it names.
        p += If(nameLen = &HFFFF, 4, 2 + nameLen * 2) + 2   ' procedure id or name, option flags
        Dim values As New List(Of Object), names As New List(Of String), missing As String = Nothing
        Try
            While p < m.Length
                Dim name As String = Nothing, status As Byte
                Dim v = ReadParam(m, p, name, status)
                If (status And 2) <> 0 AndAlso values.Count >= 2 AndAlso missing Is Nothing Then missing = name
                values.Add(v) : names.Add(name)
            End While
        Catch ex As TsqlException
            Reply(New List(Of StatementResult) From {New StatementResult With {.Err = ex}})
            Return
        End Try
        If missing IsNot Nothing Then
            Reply(New List(Of StatementResult) From {New StatementResult With {.Err = New TsqlException(8178,
                  "The parameterized query '(" & CStr(values(1)) & ")' expects the parameter '" & missing & "', which was not supplied.")}})
            Return
        End If
        Dim params As New Dictionary(Of String, Object)
        For i = 2 To values.Count - 1
            params(names(i).ToLowerInvariant()) = values(i)
        Next
        Reply(Db.Execute(CStr(values(0)), params))
    End Sub

    ' One RPC parameter: name, status, TYPE_INFO and value, for the types the client sends.
    Private Shared Function ReadParam(m As Byte(), ByRef p As Integer, ByRef name As String, ByRef status As Byte) As Object
        name = Encoding.Unicode.GetString(m, p + 1, m(p) * 2)
        p += 1 + m(p) * 2
        status = m(p)
        Dim type = m(p + 1)
        p += 2
        Select Case type
            Case &HE7, &HA7, &HEF, &HAF      ' nvarchar, varchar, nchar, char: max length, collation
                Dim wide = type = &HE7 OrElse type = &HEF
                Dim maxLen = U16(m, p)
                p += 7
                Dim data As Byte()
                If maxLen = &HFFFF Then
                    data = ReadPlp(m, p)
                Else
                    Dim l = U16(m, p)
                    p += 2
                    If l = &HFFFF Then Return Nothing
                    data = m.Skip(p).Take(l).ToArray()
                    p += l
                End If
                If data Is Nothing Then Return Nothing
                ' Non-Unicode strings are always decoded with code page 936, and the collation
                ' sent with the parameter is ignored; a real SQL Server decodes them by that
                ' collation.
                Return If(wide, Encoding.Unicode, Encoding.GetEncoding(936)).GetString(data)
            Case &H63, &H23                  ' ntext, text: max length, collation, length
                Dim l = BitConverter.ToInt32(m, p + 9)
                p += 13
                If l < 0 Then Return Nothing
                Dim s = If(type = &H63, Encoding.Unicode, Encoding.GetEncoding(936)).GetString(m, p, l)
                p += l
                Return s
            Case &H26, &H6D, &H68, &H6F, &H6A, &H6C
                Dim scale As Byte = 0
                If type = &H6A OrElse type = &H6C Then
                    scale = m(p + 2) : p += 3    ' length, precision, scale
                Else
                    p += 1
                End If
                Dim l = m(p)
                p += 1
                If l = 0 Then Return Nothing
                Dim v As Object
                Select Case type
                    Case &H26 : v = If(l = 8, BitConverter.ToInt64(m, p), If(l = 4, BitConverter.ToInt32(m, p), If(l = 2, BitConverter.ToInt16(m, p), m(p))))
                    Case &H6D : v = If(l = 8, BitConverter.ToDouble(m, p), CDbl(BitConverter.ToSingle(m, p)))
                    Case &H68 : v = m(p) <> 0
                    Case &H6F : v = If(l = 8, DateText.FromTds(BitConverter.ToInt32(m, p), BitConverter.ToUInt32(m, p + 4)),
                                                New Date(1900, 1, 1).AddDays(BitConverter.ToUInt16(m, p)).AddMinutes(BitConverter.ToUInt16(m, p + 2)))
                    Case Else
                        Dim mag(15) As Byte
                        Array.Copy(m, p + 1, mag, 0, Math.Min(l - 1, 12))
                        v = New Decimal(BitConverter.ToInt32(mag, 0), BitConverter.ToInt32(mag, 4), BitConverter.ToInt32(mag, 8), m(p) = 0, scale)
                End Select
                p += l
                Return v
            Case Else
                ' Types such as varbinary or uniqueidentifier are rejected here, though a real SQL
                ' Server accepts them as parameters.
                Throw New TsqlException(50000, "parameter '" & name & "' has type 0x" & type.ToString("X2") & ", which the stand-in does not read")
        End Select
    End Function

    Private Shared Function ReadPlp(m As Byte(), ByRef p As Integer) As Byte()
        Dim total = BitConverter.ToUInt64(m, p)
        p += 8
        If total = ULong.MaxValue Then Return Nothing
        Dim ms As New MemoryStream
        Do
            Dim n = BitConverter.ToInt32(m, p)
            p += 4
            If n = 0 Then Exit Do
            ms.Write(m, p, n)
            p += n
        Loop
        Return ms.ToArray()
    End Function

    Private Shared Function CurCmd(verb As String) As Integer
        Select Case verb
            Case "INSERT" : Return &HC3
            Case "DELETE" : Return &HC4
            Case "UPDATE" : Return &HC5
            Case Else : Return 0
        End Select
    End Function

    ' Result sets and counts of each statement; MORE on every DONE but the last.
    Private Sub Reply(results As List(Of StatementResult))
        Dim w As New TokenWriter
        If results.Count = 0 Then w.Done(0, 0, 0)
        For i = 0 To results.Count - 1
            Dim r = results(i), more = If(i < results.Count - 1, 1, 0)
            If r.Err IsNot Nothing Then
                w.ErrorToken(r.Err.Number, r.Err.State, r.Err.Cls, r.Err.Message)
                w.Done(2, 0, 0)
            ElseIf r.Columns IsNot Nothing Then
                w.ColMetadata(r.Columns)
                For Each row In r.Rows
                    w.Row(r.Columns, row)
                Next
                w.Done(&H10 Or more, &HC1, r.Rows.Count)
            ElseIf CurCmd(r.Verb) <> 0 Then
                w.Done(&H10 Or more, CurCmd(r.Verb), r.Count)
            Else
                w.Done(more, 0, 0)
            End If
        Next
        Send(w.ToArray())
    End Sub
End Class

' Writes TDS tokens (little-endian).
Public Class TokenWriter
    Private ReadOnly Ms As New MemoryStream
    Private ReadOnly W As New BinaryWriter(Ms)
    Private Shared ReadOnly Collation As Byte() = {&H4, &H8, &HD0, 0, 0}   ' LCID 0x0804, case-insensitive: code page 936

    Public Function ToArray() As Byte()
        W.Flush()
        Return Ms.ToArray()
    End Function

    Private Shared Function BVarChar(s As String) As Byte()
        Return {CByte(s.Length)}.Concat(Encoding.Unicode.GetBytes(s)).ToArray()
    End Function

    Private Sub Token(type As Byte, body As Byte())
        W.Write(type) : W.Write(CUShort(body.Length)) : W.Write(body)
    End Sub

    Public Sub Done(status As Integer, curCmd As Integer, count As Long)
        W.Write(CByte(&HFD)) : W.Write(CUShort(status)) : W.Write(CUShort(curCmd)) : W.Write(count)
    End Sub

    Public Sub ErrorToken(number As Integer, state As Byte, cls As Byte, message As String)
        Dim b As New MemoryStream, bw As New BinaryWriter(b)
        If message.Length > 4000 Then message = message.Substring(0, 4000)
        bw.Write(number) : bw.Write(state) : bw.Write(cls)
        bw.Write(CUShort(message.Length)) : bw.Write(Encoding.Unicode.GetBytes(message))
        ' The server name is fixed, the procedure name is empty and the line number is always 1; a
        ' real SQL Server reports the procedure and line where the error arose.
        bw.Write(BVarChar("teldalin-sqlserver")) : bw.Write(BVarChar("")) : bw.Write(1)
        bw.Flush()
        Token(&HAA, b.ToArray())
    End Sub

    Public Sub EnvChange(type As Byte, newValue As String, oldValue As String)
        Token(&HE3, {type}.Concat(BVarChar(newValue)).Concat(BVarChar(oldValue)).ToArray())
    End Sub

    Public Sub EnvCollation()
        Token(&HE3, New Byte() {7, 5}.Concat(Collation).Concat(New Byte() {0}).ToArray())
    End Sub

    Public Sub LoginAck()
        Token(&HAD, New Byte() {1, &H74, 0, 0, 4}.Concat(BVarChar("Microsoft SQL Server")).Concat(New Byte() {12, 0, 7, &HD0}).ToArray())
    End Sub

    Public Sub ColMetadata(cols As List(Of ResultColumn))
        W.Write(CByte(&H81)) : W.Write(CUShort(cols.Count))
        For Each c In cols
            W.Write(0UI) : W.Write(CUShort(9))
            Select Case c.Type.Kind
                ' Every text column is described as nvarchar with the same collation, whatever its
                ' declared type; a real SQL Server reports the column's own type and collation.
                Case SqlKind.Text : W.Write(CByte(&HE7)) : W.Write(CUShort(If(c.Type.Max, &HFFFF, 8000))) : W.Write(Collation)
                Case SqlKind.Int : W.Write({CByte(&H26), CByte(4)})
                Case SqlKind.BigInt : W.Write({CByte(&H26), CByte(8)})
                Case SqlKind.Float : W.Write({CByte(&H6D), CByte(8)})
                Case SqlKind.Decimal : W.Write({CByte(&H6A), CByte(17), c.Type.Precision, c.Type.Scale})
                Case SqlKind.DateTime : W.Write({CByte(&H6F), CByte(8)})
                Case SqlKind.Bit : W.Write({CByte(&H68), CByte(1)})
            End Select
            Dim name = If(c.Name.Length > 128, c.Name.Substring(0, 128), c.Name)
            W.Write(BVarChar(name))
        Next
    End Sub

    Public Sub Row(cols As List(Of ResultColumn), vals As Object())
        W.Write(CByte(&HD1))
        For i = 0 To cols.Count - 1
            Dim v = vals(i), t = cols(i).Type
            If t.Kind = SqlKind.Text Then
                If v Is Nothing Then
                    If t.Max Then W.Write(ULong.MaxValue) Else W.Write(CUShort(&HFFFF))
                Else
                    Dim b = Encoding.Unicode.GetBytes(CStr(v))
                    If t.Max Then
                        W.Write(CULng(b.Length))
                        If b.Length > 0 Then W.Write(b.Length) : W.Write(b)
                        W.Write(0)
                    Else
                        W.Write(CUShort(b.Length)) : W.Write(b)
                    End If
                End If
            ElseIf v Is Nothing Then
                W.Write(CByte(0))
            Else
                Select Case t.Kind
                    Case SqlKind.Int : W.Write(CByte(4)) : W.Write(CInt(v))
                    Case SqlKind.BigInt : W.Write(CByte(8)) : W.Write(CLng(v))
                    Case SqlKind.Float : W.Write(CByte(8)) : W.Write(CDbl(v))
                    Case SqlKind.Bit : W.Write(CByte(1)) : W.Write(CByte(If(CBool(v), 1, 0)))
                    Case SqlKind.DateTime
                        Dim d = CDate(v)
                        Dim days = (d.Date - New Date(1900, 1, 1)).Days
                        Dim ticks = CLng(Math.Round(d.TimeOfDay.TotalMilliseconds * 0.3))
                        If ticks >= 25920000 Then days += 1 : ticks = 0
                        W.Write(CByte(8)) : W.Write(days) : W.Write(CUInt(ticks))
                    Case SqlKind.Decimal
                        Dim d = CDec(v), mag = Math.Abs(d)
                        For k = 1 To t.Scale
                            mag *= 10D
                        Next
                        Dim bits = Decimal.GetBits(Decimal.Truncate(mag))
                        W.Write(CByte(17)) : W.Write(CByte(If(d < 0, 0, 1)))
                        W.Write(bits(0)) : W.Write(bits(1)) : W.Write(bits(2)) : W.Write(0)
                End Select
            End If
        Next
    End Sub
End Class
