' Stand-in for Jet/OLE DB (System.Data.OleDb) on non-Windows: the .mdb named by "Data Source=" is a SQLite file, used through Mono.Data.Sqlite.
' A file holding a table MSysPassword(pwd) opens only with that "Jet OLEDB:Database Password"; other files open with or without one.
' Every SQLite call runs on the stand-in's own thread (SqliteThread), which the program never suspends.
Imports System.Globalization
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    ' Mono.Data.Sqlite holds a process-wide lock inside its calls: a caller thread suspended there (the collectors'
    ' pause is Thread.Suspend) would keep it from the window for good. So the calls run here, one at a time, on one
    ' thread; a caller pushes its call on a lock-free list and waits on an event of its own, holding no lock.
    Friend NotInheritable Class SqliteThread
        Private Class Job
            Public Work As Action, Err As Exception, NextJob As Job, Done As New Threading.ManualResetEvent(False)
        End Class
        Private Shared Head As Job
        Private Shared ReadOnly Wake As New Threading.AutoResetEvent(False)
        Private Shared ReadOnly Worker As Threading.Thread = Start()

        Private Shared Function Start() As Threading.Thread
            Start = New Threading.Thread(AddressOf Serve) With {.IsBackground = True}
            Start.Start()
        End Function

        Private Shared Sub Serve()
            Do
                Dim j As Job = Threading.Interlocked.Exchange(Head, Nothing)
                If j Is Nothing Then Wake.WaitOne()
                While j IsNot Nothing
                    Try
                        j.Work()
                    Catch ex As Exception
                        j.Err = ex
                    End Try
                    Dim n As Job = j.NextJob
                    j.Done.Set()
                    j = n
                End While
            Loop
        End Sub

        Public Shared Function Run(Of T)(ByVal f As Func(Of T)) As T
            If Threading.Thread.CurrentThread Is Worker Then Return f()
            Dim result As T, j As New Job With {.Work = Sub() result = f()}
            Do
                j.NextJob = Head
            Loop Until Threading.Interlocked.CompareExchange(Head, j, j.NextJob) Is j.NextJob
            Wake.Set()
            j.Done.WaitOne()
            j.Done.Close()
            If j.Err IsNot Nothing Then Throw j.Err
            Return result
        End Function

        Public Shared Sub Run(ByVal a As Action)
            Run(Function()
                    a()
                    Return True
                End Function)
        End Sub
    End Class

    Public Class OleDbConnection
        Implements IDisposable
        Private Db As SqliteConnection
        Public Property ConnectionString As String

        Public Sub New()
        End Sub

        Public Sub New(ByVal connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        Public ReadOnly Property State As ConnectionState
            Get
                Return If(Db Is Nothing, ConnectionState.Closed, Db.State)
            End Get
        End Property

        Private Function Key(ByVal name As String) As String
            For Each p As String In ConnectionString.Split(";"c)
                Dim i As Integer = p.IndexOf("="c)
                If i > 0 AndAlso String.Equals(p.Substring(0, i).Trim(), name, StringComparison.OrdinalIgnoreCase) Then Return p.Substring(i + 1).Trim()
            Next
            Return ""
        End Function

        Public Sub Open()
            If State = ConnectionState.Open Then Return
            Dim f As String = Key("Data Source")
            If Path.DirectorySeparatorChar = "/"c Then f = f.Replace("\", "/")
            ' A missing file raises FileNotFoundException here, whereas the real Jet provider
            ' reports it as an OleDbException.
            If f = "" OrElse Not File.Exists(f) Then Throw New FileNotFoundException("Could not find file '" & f & "'.")
            SqliteThread.Run(
                Sub()
                    Db = New SqliteConnection("Data Source=" & f & ";Journal Mode=Default") ' keep the file's own journal mode (WAL for Free.mdb)
                    Db.Open()
                    Try
                        Names("PRAGMA busy_timeout=30000") ' waits for other processes' writes
                        If Names("select name from sqlite_master where type='table' and name='MSysPassword'").Count > 0 AndAlso
                           Not Names("select pwd from MSysPassword").Contains(Key("Jet OLEDB:Database Password")) Then
                            Throw New InvalidOperationException("Not a valid password.")
                        End If
                    Catch
                        Close()
                        Throw
                    End Try
                End Sub)
        End Sub

        Public Sub Close()
            SqliteThread.Run(Sub() If Db IsNot Nothing Then Db.Dispose())
            Db = Nothing
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub

        Friend Function Live() As SqliteConnection
            If State <> ConnectionState.Open Then Throw New InvalidOperationException("The connection is closed.")
            Return Db
        End Function

        ' The first column of every row, as text.
        Private Function Names(ByVal sql As String) As List(Of String)
            Dim l As New List(Of String)
            Using c As New SqliteCommand(sql, Live()), r As SqliteDataReader = c.ExecuteReader()
                While r.Read()
                    l.Add(Convert.ToString(r.GetValue(0)))
                End While
            End Using
            Return l
        End Function

        ' "tables": TABLE_NAME in column 2; "columns" with {catalog, schema, table}: COLUMN_NAME in column 3.
        Public Function GetSchema(ByVal collection As String, Optional ByVal restrictions As String() = Nothing) As DataTable
            Return SqliteThread.Run(Function() Schema(collection, restrictions))
        End Function

        Private Function Schema(ByVal collection As String, ByVal restrictions As String()) As DataTable
            Dim isCols As Boolean = String.Equals(collection, "columns", StringComparison.OrdinalIgnoreCase)
            If Not isCols AndAlso Not String.Equals(collection, "tables", StringComparison.OrdinalIgnoreCase) Then
                Throw New ArgumentException("The requested collection (" & collection & ") is not defined.")
            End If
            Dim t As New DataTable(collection)
            ' Only the tables and columns collections exist, each with just these four columns,
            ' while the real provider's collections carry many more; reading any other column by
            ' name fails here.
            For Each c As String In {"TABLE_CATALOG", "TABLE_SCHEMA", "TABLE_NAME", If(isCols, "COLUMN_NAME", "TABLE_TYPE")}
                t.Columns.Add(c)
            Next
            Dim want As String = If(restrictions IsNot Nothing AndAlso restrictions.Length > 2, restrictions(2), Nothing)
            For Each n As String In Names("select name from sqlite_master where type='table' and name not like 'sqlite\_%' escape '\' order by name")
                If Not isCols Then
                    ' TABLE_TYPE is only TABLE or SYSTEM TABLE, and views are not listed, unlike
                    ' the real provider.
                    t.Rows.Add(Nothing, Nothing, n, If(n = "MSysPassword", "SYSTEM TABLE", "TABLE"))
                ElseIf want Is Nothing OrElse String.Equals(n, want, StringComparison.OrdinalIgnoreCase) Then
                    Using c As New SqliteCommand("PRAGMA table_info(""" & n.Replace("""", """""") & """)", Db), r As SqliteDataReader = c.ExecuteReader()
                        While r.Read()
                            t.Rows.Add(Nothing, Nothing, n, r("name"))
                        End While
                    End Using
                End If
            Next
            Return t
        End Function
    End Class

    ' Values for the command's ? markers, bound in order.
    Public Class OleDbParameterCollection
        Inherits List(Of Object)

        ''' <summary>
        ''' The name is dropped and nothing is returned, unlike the real AddWithValue, which returns
        ''' the new OleDbParameter; both bind ? markers by position.
        ''' </summary>
        Public Sub AddWithValue(ByVal name As String, ByVal value As Object)
            Add(value)
        End Sub
    End Class

    Public Class OleDbCommand
        Implements IDisposable
        Public Property Connection As OleDbConnection
        Public Property CommandText As String
        Public ReadOnly Property Parameters As New OleDbParameterCollection

        Public Sub New()
        End Sub

        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection)
            CommandText = cmdText
            Me.Connection = connection
        End Sub

        ' Jet SQL into SQLite: "delete * from" -> "delete from", "select top N ..." -> "select ... limit N",
        ' each ? outside quotes and brackets -> @pN.
        Friend Shared Function ToSqlite(ByVal sql As String) As String
            ' Only these two Jet forms are rewritten; any other Jet-only syntax reaches SQLite
            ' unchanged.
            Dim s As String = sql.Trim().TrimEnd(";"c)
            s = Regex.Replace(s, "^delete\s+\*\s+from\b", "delete from", RegexOptions.IgnoreCase)
            Dim m As Match = Regex.Match(s, "^select\s+(distinct\s+)?top\s+(\d+)\s+", RegexOptions.IgnoreCase)
            If m.Success Then s = "select " & m.Groups(1).Value & s.Substring(m.Length) & " limit " & m.Groups(2).Value
            Dim b As New StringBuilder, q As Char = ChrW(0), n As Integer = 0
            For Each ch As Char In s
                If q <> ChrW(0) Then
                    If ch = q Then q = ChrW(0)
                ElseIf ch = "'"c OrElse ch = """"c Then
                    q = ch
                ElseIf ch = "["c Then
                    q = "]"c
                ElseIf ch = "?"c Then
                    n += 1
                    b.Append("@p" & n)
                    Continue For
                End If
                b.Append(ch)
            Next
            Return b.ToString()
        End Function

        Private Function Prepare() As SqliteCommand
            If Connection Is Nothing Then Throw New InvalidOperationException("The command has no connection.")
            Dim c As New SqliteCommand(ToSqlite(CommandText), Connection.Live())
            For i As Integer = 0 To Parameters.Count - 1
                Dim v As Object = Parameters(i)
                If v Is Nothing Then v = DBNull.Value
                ' Dates are sent as yyyy-MM-dd HH:mm:ss text, whereas the real provider binds them
                ' as date values.
                If TypeOf v Is Date Then v = CDate(v).ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture)
                c.Parameters.AddWithValue("@p" & (i + 1), v)
            Next
            Return c
        End Function

        Public Function ExecuteNonQuery() As Integer
            Return SqliteThread.Run(
                Function()
                    Using c As SqliteCommand = Prepare()
                        Return c.ExecuteNonQuery()
                    End Using
                End Function)
        End Function

        Public Function ExecuteScalar() As Object
            Return SqliteThread.Run(
                Function()
                    Using c As SqliteCommand = Prepare()
                        Return OleDbDataReader.Fit(c.ExecuteScalar())
                    End Using
                End Function)
        End Function

        Public Function ExecuteReader(Optional ByVal behavior As CommandBehavior = CommandBehavior.Default) As OleDbDataReader
            Return SqliteThread.Run(
                Function()
                    Dim c As SqliteCommand = Prepare()
                    Return New OleDbDataReader(c, c.ExecuteReader(), If((behavior And CommandBehavior.CloseConnection) <> 0, Connection, Nothing))
                End Function)
        End Function

        ''' <summary>
        ''' This does nothing, unlike the real Dispose; each SqliteCommand is disposed inside its
        ''' own call or by the reader's Close.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class OleDbDataReader
        Implements IDisposable
        Private ReadOnly c As SqliteCommand, r As SqliteDataReader, owner As OleDbConnection

        ' owner: the connection to close with the reader (CommandBehavior.CloseConnection), or Nothing.
        Friend Sub New(ByVal cmd As SqliteCommand, ByVal reader As SqliteDataReader, ByVal owner As OleDbConnection)
            c = cmd
            r = reader
            Me.owner = owner
        End Sub

        ' Whole numbers come back as Integer where they fit, as Jet's Long columns do.
        Friend Shared Function Fit(ByVal v As Object) As Object
            If TypeOf v Is Long AndAlso CLng(v) >= Integer.MinValue AndAlso CLng(v) <= Integer.MaxValue Then Return CInt(v)
            Return v
        End Function

        Default Public ReadOnly Property Item(ByVal ordinal As Integer) As Object
            Get
                Return SqliteThread.Run(Function() Fit(r.GetValue(ordinal)))
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal name As String) As Object
            Get
                Return SqliteThread.Run(Function() Fit(r.GetValue(r.GetOrdinal(name))))
            End Get
        End Property

        Public Function Read() As Boolean
            Return SqliteThread.Run(Function() r.Read())
        End Function

        Public ReadOnly Property HasRows As Boolean
            Get
                Return SqliteThread.Run(Function() r.HasRows)
            End Get
        End Property

        Public ReadOnly Property FieldCount As Integer
            Get
                Return SqliteThread.Run(Function() r.FieldCount)
            End Get
        End Property

        Public Function IsDBNull(ByVal ordinal As Integer) As Boolean
            Return SqliteThread.Run(Function() r.IsDBNull(ordinal))
        End Function

        Public Sub Close()
            SqliteThread.Run(
                Sub()
                    r.Close()
                    c.Dispose()
                    If owner IsNot Nothing Then owner.Close()
                End Sub)
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub
    End Class

End Namespace
