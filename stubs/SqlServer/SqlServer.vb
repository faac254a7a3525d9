' Stand-in for SQL Server for this program's tests and README: answers the part of TDS that
' System.Data.SqlClient uses here and keeps the tables in one SQLite file.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Module SqlServer
    Dim User, Pass, DbFile As String

    ' mono SqlServer.exe PORT USER PASSWORD FILE.db  or  mono SqlServer.exe --exec FILE.db ["SQL"] (SQL read from stdin when left out)
    Sub Main(ByVal args() As String)
        If args(0) = "--exec" Then
            Dim sql = If(args.Length > 2, args(2), New StreamReader(Console.OpenStandardInput(), Encoding.UTF8).ReadToEnd())
            Try
                Using db = Open(args(1)), cmd As New SqliteCommand(Fix(sql), db)
                    Console.WriteLine(cmd.ExecuteNonQuery())
                End Using
            Catch ex As Exception
                Console.Error.WriteLine(ex.Message)
                Environment.Exit(1)
            End Try
            Return
        End If
        User = args(1) : Pass = args(2) : DbFile = args(3)
        Dim l As New TcpListener(IPAddress.Loopback, CInt(args(0)))
        l.Start()
        Console.WriteLine("listening on 127.0.0.1," & args(0))
        Do
            Dim t As New Threading.Thread(AddressOf Serve)
            t.IsBackground = True
            t.Start(l.AcceptTcpClient())
        Loop
    End Sub

    Function Open(ByVal f As String) As SqliteConnection
        Open = New SqliteConnection("Data Source=" & f)
        Open.Open()
    End Function

    ' One thread per client: read a request message, answer it with one tabular-result message.
    Sub Serve(ByVal o As Object)
        Dim c As TcpClient = o, s = c.GetStream(), db As SqliteConnection = Nothing
        Try
            Do
                Dim t As Integer, m = Receive(s, t), w As New BinaryWriter(New MemoryStream)
                Try
                    Select Case t
                        Case &H12 ' pre-login: version 9.0.1399, encryption not supported, instance ok, no MARS
                            w.Write(New Byte() {0, 0, 21, 0, 6, 1, 0, 27, 0, 1, 2, 0, 28, 0, 1, 4, 0, 29, 0, 1, &HFF, 9, 0, 5, &H77, 0, 0, 2, 0, 0})
                        Case &H10
                            db = Login(m, w)
                        Case 1 ' SQL batch after the ALL_HEADERS block
                            Dim h = BitConverter.ToInt32(m, 0)
                            Run(db, Encoding.Unicode.GetString(m, h, m.Length - h), Nothing, Nothing, w, False)
                        Case 3
                            Rpc(db, m, w)
                        Case 6 ' attention
                            Done(w, &HFD, &H20, 0, 0)
                    End Select
                Catch ex As Exception When t = 1 OrElse t = 3
                    ' Every SQLite failure goes back as error number 50000, class 16, in this
                    ' stub, whereas SQL Server reports a number specific to the error, such as 208
                    ' for an invalid object name.
                    Fail(w, 50000, 16, ex.Message.Replace("SQLite error" & vbCrLf, "").Replace(vbCrLf, " ").Replace(vbLf, " "), If(t = 3, &HFE, &HFD))
                End Try
                Send(s, w)
                If t = &H10 AndAlso db Is Nothing Then Exit Do
            Loop
        Catch
        Finally
            c.Close()
            If db IsNot Nothing Then db.Close()
        End Try
    End Sub

    ' A message is one or more packets (8-byte header, big-endian length) up to the end-of-message bit.
    Function Receive(ByVal s As Stream, ByRef t As Integer) As Byte()
        Dim m As New MemoryStream, h(7) As Byte
        Do
            Fill(s, h)
            Dim d(h(2) * 256 + h(3) - 9) As Byte
            Fill(s, d)
            m.Write(d, 0, d.Length)
            t = h(0)
        Loop Until (h(1) And 1) = 1
        Return m.ToArray()
    End Function

    Sub Fill(ByVal s As Stream, ByVal b As Byte())
        Dim n = 0
        While n < b.Length
            Dim k = s.Read(b, n, b.Length - n)
            If k <= 0 Then Throw New EndOfStreamException()
            n += k
        End While
    End Sub

    Sub Send(ByVal s As Stream, ByVal w As BinaryWriter)
        Dim b = CType(w.BaseStream, MemoryStream).ToArray(), p = 0, id = 1
        Do
            Dim n = Math.Min(4088, b.Length - p)
            s.Write(New Byte() {4, If(p + n = b.Length, 1, 0), (n + 8) >> 8, (n + 8) And 255, 0, 0, id And 255, 0}, 0, 8)
            s.Write(b, p, n)
            p += n : id += 1
        Loop While p < b.Length
    End Sub

    ' Login7: user name, password (nibble-swapped, xor A5) and database are offset/length pairs.
    Function Login(ByVal m As Byte(), ByVal w As BinaryWriter) As SqliteConnection
        Dim f = Function(i As Integer) Encoding.Unicode.GetString(m, BitConverter.ToUInt16(m, i), BitConverter.ToUInt16(m, i + 2) * 2)
        Dim a = BitConverter.ToUInt16(m, 44)
        For i = a To a + BitConverter.ToUInt16(m, 46) * 2 - 1
            Dim b = m(i) Xor &HA5
            m(i) = ((b << 4) Or (b >> 4)) And 255
        Next
        Dim u = f(40), name = f(68)
        If u <> User OrElse f(44) <> Pass Then
            Fail(w, 18456, 14, "Login failed for user '" & u & "'.", &HFD)
            Return Nothing
        End If
        ' Any database name in the login is accepted and served from the one SQLite file, unlike
        ' SQL Server, which refuses a login to a database that does not exist or that the user
        ' cannot open.
        Dim db = Open(DbFile), q = "select '" & name.Replace("'", "''") & "' TABLE_CATALOG, 'dbo' TABLE_SCHEMA, m.name collate nocase TABLE_NAME, "
        Dim tb = " from main.sqlite_master m where m.type in ('table', 'view') and m.name not like 'sqlite%'"
        ' CHARACTER_MAXIMUM_LENGTH, NUMERIC_PRECISION and the other columns built below are always
        ' null, and every schema is dbo, whereas SQL Server fills them from each column's declared
        ' type and its real schema.
        Using cmd As New SqliteCommand("create temp view INFORMATION_SCHEMA_TABLES as " & q & "case m.type when 'view' then 'VIEW' else 'BASE TABLE' end TABLE_TYPE" & tb & _
            "; create temp view INFORMATION_SCHEMA_COLUMNS as " & q & "p.name collate nocase COLUMN_NAME, p.cid + 1 ORDINAL_POSITION, p.dflt_value COLUMN_DEFAULT, " & _
            "case p.""notnull"" when 0 then 'YES' else 'NO' end IS_NULLABLE, lower(trim(substr(p.type, 1, instr(p.type || '(', '(') - 1))) DATA_TYPE, null " & _
            "CHARACTER_MAXIMUM_LENGTH CHARACTER_OCTET_LENGTH NUMERIC_PRECISION NUMERIC_PRECISION_RADIX NUMERIC_SCALE DATETIME_PRECISION CHARACTER_SET_CATALOG CHARACTER_SET_SCHEMA CHARACTER_SET_NAME COLLATION_CATALOG".Replace(" ", ", null ") & _
            tb.Replace(" where", ", pragma_table_info(m.name) p where"), db)
            cmd.ExecuteNonQuery()
        End Using
        EnvChange(w, 1, name, "master")
        w.Write(New Byte() {&HE3, 8, 0, 7, 5, 9, 4, &HD0, 0, &H34, 0}) ' collation Latin1_General CI_AS
        ' The packet size is always reported as 4096, and Send always splits replies at that size
        ' whatever size the client asked for, while SQL Server grants the requested size within
        ' its limits.
        EnvChange(w, 4, "4096", "4096")
        Dim pn = "Microsoft SQL Server"
        w.Write(CByte(&HAD)) : w.Write(CUShort(10 + pn.Length * 2)) ' LOGINACK: SQL, TDS 7.2, server 9.0.1399
        w.Write(New Byte() {1, &H72, 9, 0, 2})
        BVar(w, pn)
        w.Write(New Byte() {9, 0, 5, &H77})
        Done(w, &HFD, 0, 0, 0)
        Return db
    End Function

    ' RPC: only sp_executesql (statement, declarations, then the named values).
    Sub Rpc(ByVal db As SqliteConnection, ByVal m As Byte(), ByVal w As BinaryWriter)
        Dim p = BitConverter.ToInt32(m, 0), n = BitConverter.ToUInt16(m, p), pr = "sp_executesql"
        If n = &HFFFF Then
            If BitConverter.ToUInt16(m, p + 2) <> 10 Then pr = "#" & BitConverter.ToUInt16(m, p + 2)
            p += 6
        Else
            pr = Encoding.Unicode.GetString(m, p + 2, n * 2)
            p += 4 + n * 2
        End If
        If Not pr.ToLower().EndsWith("sp_executesql") Then Throw New Exception("Could not find stored procedure '" & pr & "'.")
        Dim names As New List(Of String), vals As New List(Of Object)
        While p < m.Length
            names.Add(Encoding.Unicode.GetString(m, p + 1, m(p) * 2))
            p += 2 + m(p) * 2
            vals.Add(Value(m, p))
        End While
        Run(db, vals(0), names, vals, w, True)
    End Sub

    ' One RPC parameter value: type byte, type info, then the value; p moves past it.
    Function Value(ByVal m As Byte(), ByRef p As Integer) As Object
        Dim t = m(p), b As Byte()
        Select Case t
            Case &HE7, &HEF, &HA7, &HAF ' (n)(var)char: max length, collation, value (PLP chunks for max)
                Dim mx = BitConverter.ToUInt16(m, p + 1)
                p += 8
                If mx = &HFFFF Then
                    p += 8
                    If BitConverter.ToInt64(m, p - 8) = -1 Then Return DBNull.Value
                    Dim ms As New MemoryStream
                    Do
                        Dim k = BitConverter.ToInt32(m, p)
                        ms.Write(m, p + 4, k)
                        p += 4 + k
                        If k = 0 Then Exit Do
                    Loop
                    b = ms.ToArray()
                Else
                    Dim k = BitConverter.ToUInt16(m, p)
                    p += 2
                    If k = &HFFFF Then Return DBNull.Value
                    b = New Byte(k - 1) {}
                    Array.Copy(m, p, b, 0, k)
                    p += k
                End If
                Return If(t > &HB0, Encoding.Unicode, Encoding.UTF8).GetString(b)
            Case &H26, &H68, &H6D ' INTN, BITN, FLTN: max length, length, value
                Dim k = m(p + 2)
                p += 3 + k
                If k = 0 Then Return DBNull.Value
                If t = &H6D Then Return If(k = 4, CDbl(BitConverter.ToSingle(m, p - 4)), BitConverter.ToDouble(m, p - 8))
                If k = 1 Then Return CLng(m(p - 1))
                If k = 2 Then Return CLng(BitConverter.ToInt16(m, p - 2))
                If k = 4 Then Return CLng(BitConverter.ToInt32(m, p - 4))
                Return BitConverter.ToInt64(m, p - 8)
        End Select
        ' A parameter of any other type, such as datetime, decimal or varbinary, fails the whole
        ' request here, while SQL Server accepts those types.
        Throw New Exception("Unsupported parameter type 0x" & Hex(t))
    End Function

    ' Runs a batch or sp_executesql statement on SQLite; use/set statements are accepted and ignored.
    Sub Run(ByVal db As SqliteConnection, ByVal sql As String, ByVal names As List(Of String), ByVal vals As List(Of Object), ByVal w As BinaryWriter, ByVal rpc As Boolean)
        Dim last = If(rpc, &HFE, &HFD)
        If Regex.IsMatch(sql, "^\s*(use|set)\s", RegexOptions.IgnoreCase) Then Done(w, last, 0, 0, 0) : Return
        Using cmd As New SqliteCommand(Fix(sql), db)
            For i = 2 To If(names Is Nothing, 0, names.Count - 1)
                cmd.Parameters.AddWithValue(names(i), vals(i))
            Next
            Using r = cmd.ExecuteReader()
                Do
                    If r.FieldCount > 0 Then Rows(r, w, If(rpc, &HFF, &HFD))
                Loop While r.NextResult()
                If rpc Then w.Write(New Byte() {&H79, 0, 0, 0, 0}) ' return status 0
                Done(w, last, If(r.RecordsAffected >= 0, &H10, 0), 0, Math.Max(r.RecordsAffected, 0))
            End Using
        End Using
    End Sub

    ' SQL Server spellings SQLite lacks: N'..' literals, INFORMATION_SCHEMA.X, (n)varchar(max), select top N.
    Function Fix(ByVal sql As String) As String
        Dim b As New StringBuilder, q = False
        For i = 0 To sql.Length - 1
            Dim c = sql(i)
            If c = "'"c Then q = Not q
            If q OrElse "Nn".IndexOf(c) < 0 OrElse i + 1 = sql.Length OrElse sql(i + 1) <> "'"c OrElse (i > 0 AndAlso (Char.IsLetterOrDigit(sql(i - 1)) OrElse sql(i - 1) = "_"c)) Then b.Append(c)
        Next
        sql = Regex.Replace(b.ToString(), "INFORMATION_SCHEMA\.", "INFORMATION_SCHEMA_", RegexOptions.IgnoreCase)
        sql = Regex.Replace(sql, "(char|binary)\s*\(\s*max\s*\)", "$1", RegexOptions.IgnoreCase)
        ' Only a TOP at the very start of the statement is rewritten, so a TOP inside a subquery
        ' reaches SQLite as written, whereas SQL Server accepts TOP there too.
        Return Regex.Replace(sql, "^\s*select\s+top\s*\(?\s*(\d+)\s*\)?\s+([\s\S]*?)[;\s]*$", "select $2 limit $1", RegexOptions.IgnoreCase)
    End Function

    ' A result set: COLMETADATA, ROWs, DONE. Each column's type comes from its values:
    ' integers → bigint, real → float, DateTime → datetime, anything else → nvarchar(max).
    Sub Rows(ByVal r As SqliteDataReader, ByVal w As BinaryWriter, ByVal tok As Integer)
        Dim n = r.FieldCount, k(n - 1) As Integer, all As New List(Of Object())
        While r.Read()
            Dim v(n - 1) As Object
            r.GetValues(v)
            all.Add(v)
            For i = 0 To n - 1
                Dim c = Type.GetTypeCode(v(i).GetType())
                Dim e = If(c = 3 OrElse (c >= 5 AndAlso c <= 12), 1, If(c >= 13 AndAlso c <= 15, 2, If(c = 16, 3, If(c = 2, 0, 4))))
                If e > 0 AndAlso k(i) <> e Then k(i) = If(k(i) = 0, e, If(k(i) + e = 3, 2, 4))
            Next
        End While
        w.Write(CByte(&H81)) : w.Write(CUShort(n))
        For i = 0 To n - 1
            If k(i) = 0 Then k(i) = 4
            ' Every column is declared nullable, while SQL Server clears the nullable flag for NOT
            ' NULL columns.
            w.Write(0) : w.Write(CUShort(1)) ' user type, nullable
            If k(i) = 4 Then w.Write(New Byte() {&HE7, &HFF, &HFF, 9, 4, &HD0, 0, &H34}) Else w.Write(New Byte() {Choose(k(i), &H26, &H6D, &H6F), 8})
            BVar(w, r.GetName(i))
        Next
        For Each v In all
            w.Write(CByte(&HD1))
            For i = 0 To n - 1
                If IsDBNull(v(i)) Then
                    If k(i) = 4 Then w.Write(ULong.MaxValue) Else w.Write(CByte(0))
                ElseIf k(i) = 4 Then
                    Dim b = Encoding.Unicode.GetBytes(Convert.ToString(v(i), Globalization.CultureInfo.InvariantCulture))
                    w.Write(CULng(b.Length))
                    If b.Length > 0 Then w.Write(b.Length) : w.Write(b)
                    w.Write(0)
                Else
                    w.Write(CByte(8))
                    If k(i) = 1 Then w.Write(Convert.ToInt64(v(i)))
                    If k(i) = 2 Then w.Write(Convert.ToDouble(v(i)))
                    If k(i) = 3 Then w.Write(CDate(v(i)).Subtract(#1/1/1900#).Days) : w.Write(CInt(CDate(v(i)).TimeOfDay.Ticks * 3 \ 100000))
                End If
            Next
        Next
        Done(w, tok, &H11, &HC1, all.Count)
    End Sub

    Sub Done(ByVal w As BinaryWriter, ByVal tok As Integer, ByVal status As Integer, ByVal cmd As Integer, ByVal count As Long)
        w.Write(CByte(tok)) : w.Write(CUShort(status)) : w.Write(CUShort(cmd)) : w.Write(count)
    End Sub

    ' ERROR token (number, state, class, message, server, procedure, line), then DONE with the error bit.
    Sub Fail(ByVal w As BinaryWriter, ByVal num As Integer, ByVal cls As Byte, ByVal msg As String, ByVal tok As Integer)
        w.Write(CByte(&HAA)) : w.Write(CUShort(14 + msg.Length * 2))
        w.Write(num) : w.Write(CByte(1)) : w.Write(cls)
        w.Write(CUShort(msg.Length)) : w.Write(Encoding.Unicode.GetBytes(msg))
        w.Write(CUShort(0)) : w.Write(1)
        Done(w, tok, 2, 0, 0)
    End Sub

    Sub EnvChange(ByVal w As BinaryWriter, ByVal t As Byte, ByVal nv As String, ByVal ov As String)
        w.Write(CByte(&HE3)) : w.Write(CUShort(3 + (nv.Length + ov.Length) * 2)) : w.Write(t)
        BVar(w, nv) : BVar(w, ov)
    End Sub

    Sub BVar(ByVal w As BinaryWriter, ByVal s As String)
        w.Write(CByte(s.Length)) : w.Write(Encoding.Unicode.GetBytes(s))
    End Sub
End Module
