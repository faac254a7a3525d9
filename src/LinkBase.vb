Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.IO
Imports System.Text

Namespace LinkBase

    ''' <summary>
    ''' Shared helpers of the forms: list views, the local articles, files and rule text.
    ''' </summary>
    Public Module BaseFun
        Public accessConn As OleDbConnection
        Public sqlserverConn As SqlConnection
        Public mysqlConn As MySQLDriverCS.MySQLConnection
        ' 发布's own connections, so opening a target database leaves 批量伪原创's source where it was.
        Public publishAccessConn As OleDbConnection
        Public publishSqlserverConn As SqlConnection
        Public publishMysqlConn As MySQLDriverCS.MySQLConnection

        ''' <summary>The text between the first beginStr and the next endStr after it; "" when either is missing.</summary>
        Public Function GetMemo(ByVal text As String, ByVal beginStr As String, ByVal endStr As String) As String
            text = text & ""
            Dim i As Integer = text.IndexOf(beginStr & "", StringComparison.Ordinal)
            If i < 0 Then Return ""
            i += (beginStr & "").Length
            Dim j As Integer = text.IndexOf(endStr & "", i, StringComparison.Ordinal)
            Return If(j < 0, "", text.Substring(i, j - i))
        End Function

        ''' <summary>Caption 全选 checks every row and becomes 取消全选; otherwise every row is unchecked and it becomes 全选.</summary>
        Public Sub SelectAll(ByVal btn As Button, ByVal list As ListView)
            Dim all As Boolean = btn.Text.Trim() = "全选"
            For Each it As ListViewItem In list.Items
                it.Checked = all
            Next
            btn.Text = If(all, "取消全选", "全选")
        End Sub

        Public Function CheckLvSel(ByVal list As ListView) As Boolean
            For Each it As ListViewItem In list.Items
                If it.Checked Then Return True
            Next
            Return False
        End Function

        ''' <summary>Runs sql &amp; Tag for each checked row (sql ends in "id =") and removes the row.</summary>
        Public Sub DelListDb(ByVal list As ListView, ByVal sql As String)
            For i As Integer = list.Items.Count - 1 To 0 Step -1
                If list.Items(i).Checked Then
                    db_do(sql & list.Items(i).Tag)
                    list.Items.RemoveAt(i)
                End If
            Next
        End Sub

        ''' <summary>Articles as title, cls, fromwhere, author, dt, adddt.</summary>
        Public Sub GetContent(ByVal list As ListView, ByVal cls As String, ByVal timeRange As String)
            FillContent(list, cls, timeRange, {"cls", "fromwhere", "author", "dt", "adddt"})
        End Sub

        ''' <summary>Articles as title, cls, dt, fromwhere, author, adddt.</summary>
        Public Sub GetContent1(ByVal list As ListView, ByVal cls As String, ByVal timeRange As String)
            FillContent(list, cls, timeRange, {"cls", "dt", "fromwhere", "author", "adddt"})
        End Sub

        ' Fills list from content, newest first, Tag = id. 所有分类 (or nothing) is every class; 默认分类 also
        ' takes an empty or missing class. timeRange is one of 所有时间, 今天, 最近三天, 最近一周, 最近一月 on adddt.
        Private Sub FillContent(ByVal list As ListView, ByVal cls As String, ByVal timeRange As String, ByVal cols As String())
            Dim since As Date = Date.MinValue
            Select Case timeRange
                Case "今天" : since = Date.Today
                Case "最近三天" : since = Date.Now.AddDays(-3)
                Case "最近一周" : since = Date.Now.AddDays(-7)
                Case "最近一月" : since = Date.Now.AddMonths(-1)
            End Select
            Using c As OleDbConnection = NewConn()
                c.Open()
                Dim cmd As New OleDbCommand("select * from content where 1=1", c)
                cls = (cls & "").Trim()
                If cls = "默认分类" Then
                    cmd.CommandText &= " and (cls = ? or cls is null or cls = '')"
                    cmd.Parameters.AddWithValue("?", cls)
                ElseIf cls <> "" AndAlso cls <> "所有分类" Then
                    cmd.CommandText &= " and cls = ?"
                    cmd.Parameters.AddWithValue("?", cls)
                End If
                If since > Date.MinValue Then
                    cmd.CommandText &= " and adddt >= ?"
                    cmd.Parameters.AddWithValue("?", since)
                End If
                cmd.CommandText &= " order by id desc"
                list.BeginUpdate()
                list.Items.Clear()
                Using r As OleDbDataReader = cmd.ExecuteReader()
                    While r.Read()
                        Dim it As ListViewItem = list.Items.Add(r("title") & "")
                        For Each col As String In cols
                            it.SubItems.Add(r(col) & "")
                        Next
                        it.Tag = r("id")
                    End While
                End Using
                list.EndUpdate()
            End Using
        End Sub

        ' Windows-style paths from the forms work on Linux too.
        Private Function LocalPath(ByVal p As String) As String
            Return If(Path.DirectorySeparatorChar = "/"c, p.Replace("\", "/"), p)
        End Function

        ''' <summary>Writes text as UTF-8, making the folder when it is missing.</summary>
        Public Sub SaveToFile(ByVal text As String, ByVal path As String)
            path = LocalPath(path)
            Dim dir As String = IO.Path.GetDirectoryName(path)
            If dir <> "" Then Directory.CreateDirectory(dir)
            File.WriteAllText(path, text, Encoding.UTF8)
        End Sub

        ''' <summary>Reads a text file: UTF-8 (with or without BOM), else GB2312.</summary>
        Public Function LoadFile(ByVal path As String) As String
            Dim b As Byte() = File.ReadAllBytes(LocalPath(path))
            Try
                Return New UTF8Encoding(False, True).GetString(b).TrimStart(ChrW(&HFEFF))
            Catch ex As DecoderFallbackException
                Return Encoding.GetEncoding("gb2312").GetString(b)
            End Try
        End Function

        ''' <summary>A stored rule field as text: DBNull gives "", "{-1-}" turns back into a double quote.</summary>
        Public Function filterrule(ByVal value As Object) As String
            If value Is Nothing OrElse IsDBNull(value) Then Return ""
            Return CStr(value).Replace("{-1-}", """")
        End Function
    End Module

    ''' <summary>
    ''' The program's own database, Free.mdb beside the program, made from schema.sql at first use.
    ''' Each db_* call uses a connection of its own, so collection threads and the window can use them
    ''' at the same time; myConn is the window's shared connection (UI thread only).
    ''' </summary>
    Public Module DbFun
        Private ReadOnly Lock As New Object
        Public myConn As OleDbConnection = NewConn()

        ''' <summary>A new, closed connection to the program's database; makes the file when it is missing.</summary>
        Public Function NewConn() As OleDbConnection
            Dim f As String = Path.Combine(Application.StartupPath, "Free.mdb")
            Dim cs As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & f
            ' The lock only while the file is missing: a collection thread paused in here must hold none.
            If Not File.Exists(f) Then
                SyncLock Lock
                    If Not File.Exists(f) Then
                        File.WriteAllBytes(f, New Byte() {}) ' an empty file is an empty SQLite database
                        Try
                            Using c As New OleDbConnection(cs)
                                c.Open()
                                For Each s As String In File.ReadAllText(Path.Combine(Application.StartupPath, "schema.sql")).Split(";"c)
                                    If s.Trim() <> "" Then Call New OleDbCommand(s, c).ExecuteNonQuery()
                                Next
                            End Using
                        Catch
                            File.Delete(f)
                            Throw
                        End Try
                    End If
                End SyncLock
            End If
            Return New OleDbConnection(cs)
        End Function

        ''' <summary>An open reader; closing it closes its connection.</summary>
        ''' <summary>An open reader over sql, its ? markers bound to args in order.</summary>
        Public Function db_record(ByVal sql As String, ByVal ParamArray args() As Object) As OleDbDataReader
            Dim c As OleDbConnection = NewConn()
            c.Open()
            Try
                Return Command(sql, c, args).ExecuteReader(CommandBehavior.CloseConnection)
            Catch
                c.Close()
                Throw
            End Try
        End Function

        Public Sub db_do(ByVal sql As String, ByVal ParamArray args() As Object)
            Using c As OleDbConnection = NewConn()
                c.Open()
                Command(sql, c, args).ExecuteNonQuery()
            End Using
        End Sub

        Private Function Command(ByVal sql As String, ByVal c As OleDbConnection, ByVal args() As Object) As OleDbCommand
            Command = New OleDbCommand(sql, c)
            For Each a As Object In args
                Command.Parameters.AddWithValue("?", a)
            Next
        End Function

        ''' <summary>True when the query returns a row.</summary>
        Public Function db_check(ByVal sql As String, ByVal ParamArray args() As Object) As Boolean
            Using r As OleDbDataReader = db_record(sql, args)
                Return r.Read()
            End Using
        End Function

        ''' <summary>The largest value of column in table, 0 when the table is empty.</summary>
        Public Function db_maxid(ByVal table As String, ByVal column As String) As Integer
            Using r As OleDbDataReader = db_record("select max([" & column & "]) from [" & table & "]")
                r.Read()
                Return If(IsDBNull(r(0)), 0, CInt(r(0)))
            End Using
        End Function
    End Module

    ''' <summary>Button27_Click only creates one; it uses no member.</summary>
    Public Class Links
    End Class

End Namespace
