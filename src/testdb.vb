' Loads rows from one of three database connections (OleDb, SqlClient or MySQLDriverCS) into
' ListView7, using the table, sort column, row limit and display columns chosen in MainForm's
' controls. The caller sets one of the public connection fields; if more than one is set, loaddb
' uses the first in that order. Load starts Timer1, each tick calls loaddb while isdo is False,
' and loaddb stops the timer when it ends, so one load runs per Load. isdo also stops a tick
' pumped by DoEvents mid-load from starting a second, nested load.
Imports System.Data.OleDb
Imports System.Data.SqlClient

Public Class TestDb
    ''' <summary>
    ''' Each connection field is checked in this order by loaddb, which sets the one it used to
    ''' Nothing afterwards without closing it.
    ''' </summary>
    Public testoleconn As OleDbConnection
    Public testdbconn As SqlConnection
    Public testmyconn As MySQLDriverCS.MySQLConnection

    ''' <summary>
    ''' True only while loaddb runs; Timer1_Tick reads it to avoid re-entering loaddb.
    ''' </summary>
    Private isdo As Boolean
    Public Sub loaddb()
        ' Any failing statement is skipped and execution goes on with the next one. A bad table or
        ' column name therefore leaves the list partly filled, yet the closing lines still run: the
        ' label (which then tells of the failure), the enabled exit button, isdo reset and the timer
        ' stopped.
        On Error Resume Next
        ' Counts rows read, starting at 0, and only paces the progress label; only one branch
        ' runs, so no reset is needed.
        Dim rowCount As Integer
        ' Set before any query so that ticks handled during DoEvents see a load in progress and
        ' return at once.
        isdo = True
        '从Access中载入数据
        If Not (testoleconn Is Nothing) Then
            Dim strSelected As String
            Dim olecmd As New OleDbCommand
            Dim oleReader As OleDbDataReader
            ' An already open connection is reused as is; only a Closed one is opened here.
            If testoleconn.State = ConnectionState.Closed Then
                testoleconn.Open()
            End If
            olecmd.Connection = testoleconn
            Dim sortOrder As String
            ' Index 0 gives descending order; any other index, including -1 when nothing is
            ' selected, gives ascending.
            If MainForm.ComboBox72.SelectedIndex = 0 Then
                sortOrder = " desc"
            Else
                sortOrder = " asc"
            End If
            ' Only the exact text "0" or non-numeric text loads every row. Any other numeric text,
            ' such as "00" or " 0", goes into TOP as a whole number, because this comparison uses
            ' the untrimmed text.
            If IsNumeric(MainForm.TextBox74.Text) Then
                If MainForm.TextBox74.Text = "0" Then
                    strSelected = "select * from " & MainForm.ComboBox11.Text.Trim & " order by " & MainForm.ComboBox33.Text.Trim & sortOrder
                Else
                    ' CLng rounds non-whole text to even, so "2.5" gives "top 2" and "3.5" gives
                    ' "top 4".
                    strSelected = "select top " & CLng(MainForm.TextBox74.Text.Trim) & " * from " & MainForm.ComboBox11.Text.Trim & " order by " & MainForm.ComboBox33.Text.Trim & sortOrder
                End If
            Else
                strSelected = "select * from " & MainForm.ComboBox11.Text.Trim & " order by " & MainForm.ComboBox33.Text.Trim & sortOrder
            End If
            olecmd.CommandText = strSelected
            ' Under On Error Resume Next a failed query leaves oleReader as Nothing; the list is
            ' still cleared and the Nothing check below skips the read loop.
            oleReader = olecmd.ExecuteReader()
            ListView7.Items.Clear()
            If Not (oleReader Is Nothing) Then
                While oleReader.Read()
                    ' The sort column's value becomes the item text, with DBNull shown as an empty
                    ' string; the next line adds the second column with no check for an empty
                    ' name.
                    ListView7.Items.Add(IIf(IsDBNull(oleReader.Item(MainForm.ComboBox33.Text.Trim)), "", oleReader.Item(MainForm.ComboBox33.Text.Trim)))
                    ListView7.Items(ListView7.Items.Count - 1).SubItems.Add(IIf(IsDBNull(oleReader.Item(MainForm.ComboBox14.Text.Trim)), "", oleReader.Item(MainForm.ComboBox14.Text.Trim)))
                    ' Each of the four optional columns adds either its value or an empty string,
                    ' so every row ends with the same six cells and the cells stay aligned under
                    ' their headers.
                    If MainForm.ComboBox13.Text.Trim <> "" Then
                        ListView7.Items(ListView7.Items.Count - 1).SubItems.Add(IIf(IsDBNull(oleReader.Item(MainForm.ComboBox13.Text.Trim)), "", oleReader.Item(MainForm.ComboBox13.Text.Trim)))
                    Else
                        ListView7.Items(ListView7.Items.Count - 1).SubItems.Add("")
                    End If
                    If MainForm.ComboBox16.Text.Trim <> "" Then
                        ListView7.Items(ListView7.Items.Count - 1).SubItems.Add(IIf(IsDBNull(oleReader.Item(MainForm.ComboBox16.Text.Trim)), "", oleReader.Item(MainForm.ComboBox16.Text.Trim)))
                    Else
                        ListView7.Items(ListView7.Items.Count - 1).SubItems.Add("")
                    End If
                    If MainForm.ComboBox12.Text.Trim <> "" Then
                        ListView7.Items(ListView7.Items.Count - 1).SubItems.Add(IIf(IsDBNull(oleReader.Item(MainForm.ComboBox12.Text.Trim)), "", oleReader.Item(MainForm.ComboBox12.Text.Trim)))
                    Else
                        ListView7.Items(ListView7.Items.Count - 1).SubItems.Add("")
                    End If
                    If MainForm.ComboBox15.Text.Trim <> "" Then
                        ListView7.Items(ListView7.Items.Count - 1).SubItems.Add(IIf(IsDBNull(oleReader.Item(MainForm.ComboBox15.Text.Trim)), "", oleReader.Item(MainForm.ComboBox15.Text.Trim)))
                    Else
                        ListView7.Items(ListView7.Items.Count - 1).SubItems.Add("")
                    End If
                    rowCount += 1
                    ' The label is refreshed every 10 rows: with 25 rows it shows 10, then 20, and
                    ' stays at 20, while Label2 reports the finish.
                    If rowCount Mod 10 = 0 Then
                        Me.Label1.Text = "已获取 " & ListView7.Items.Count & " 条数据！"
                        ' Lets the form repaint and handle input during a long read; Timer1 ticks
                        ' handled here return at once because isdo is True.
                        My.Application.DoEvents()
                    End If
                End While
                oleReader.Close()
            End If
            olecmd.Dispose()
            olecmd = Nothing
            ' Clearing the field makes a later call skip this branch and fall through to the next
            ' connection that is still set.
            testoleconn = Nothing
            '从Mssql中载入数据
        ElseIf Not (testdbconn Is Nothing) Then
            Dim strSelected As String
            Dim sqlcmd As New SqlCommand
            Dim sqlReader As SqlDataReader
            If testdbconn.State = ConnectionState.Closed Then
                testdbconn.Open()
            End If
            sqlcmd.Connection = testdbconn
            Dim sortOrder As String
            ' Same ordering rule as the Access branch, read from ComboBox73.
            If MainForm.ComboBox73.SelectedIndex = 0 Then
                sortOrder = " desc"
            Else
                sortOrder = " asc"
            End If
            ' TOP takes the row limit just as in the Access branch; the exact text "0" or
            ' non-numeric text loads all rows.
            If IsNumeric(MainForm.TextBox75.Text) Then
                If MainForm.TextBox75.Text = "0" Then
                    strSelected = "select * from " & MainForm.ComboBox27.Text.Trim & " order by " & MainForm.ComboBox34.Text.Trim & sortOrder
                Else
                    strSelected = "select top " & CLng(MainForm.TextBox75.Text.Trim) & " * from " & MainForm.ComboBox27.Text.Trim & " order by " & MainForm.ComboBox34.Text.Trim & sortOrder
                End If
            Else
                strSelected = "select * from " & MainForm.ComboBox27.Text.Trim & " order by " & MainForm.ComboBox34.Text.Trim & sortOrder
            End If
            sqlcmd.CommandText = strSelected
            sqlReader = sqlcmd.ExecuteReader()
            ListView7.Items.Clear()
            If Not (sqlReader Is Nothing) Then
                While sqlReader.Read()
                    ' The SQL Server branch takes its table from ComboBox27, its sort column from
                    ' ComboBox34 and its display columns from ComboBox28 to ComboBox32.
                    ListView7.Items.Add(IIf(IsDBNull(sqlReader.Item(MainForm.ComboBox34.Text.Trim)), "", sqlReader.Item(MainForm.ComboBox34.Text.Trim)))
                    ListView7.Items(ListView7.Items.Count - 1).SubItems.Add(IIf(IsDBNull(sqlReader.Item(MainForm.ComboBox32.Text.Trim)), "", sqlReader.Item(MainForm.ComboBox32.Text.Trim)))
                    If MainForm.ComboBox31.Text.Trim <> "" Then
                        ListView7.Items(ListView7.Items.Count - 1).SubItems.Add(IIf(IsDBNull(sqlReader.Item(MainForm.ComboBox31.Text.Trim)), "", sqlReader.Item(MainForm.ComboBox31.Text.Trim)))
                    Else
                        ListView7.Items(ListView7.Items.Count - 1).SubItems.Add("")
                    End If
                    If MainForm.ComboBox30.Text.Trim <> "" Then
                        ListView7.Items(ListView7.Items.Count - 1).SubItems.Add(IIf(IsDBNull(sqlReader.Item(MainForm.ComboBox30.Text.Trim)), "", sqlReader.Item(MainForm.ComboBox30.Text.Trim)))
                    Else
                        ListView7.Items(ListView7.Items.Count - 1).SubItems.Add("")
                    End If
                    If MainForm.ComboBox29.Text.Trim <> "" Then
                        ListView7.Items(ListView7.Items.Count - 1).SubItems.Add(IIf(IsDBNull(sqlReader.Item(MainForm.ComboBox29.Text.Trim)), "", sqlReader.Item(MainForm.ComboBox29.Text.Trim)))
                    Else
                        ListView7.Items(ListView7.Items.Count - 1).SubItems.Add("")
                    End If
                    If MainForm.ComboBox28.Text.Trim <> "" Then
                        ListView7.Items(ListView7.Items.Count - 1).SubItems.Add(IIf(IsDBNull(sqlReader.Item(MainForm.ComboBox28.Text.Trim)), "", sqlReader.Item(MainForm.ComboBox28.Text.Trim)))
                    Else
                        ListView7.Items(ListView7.Items.Count - 1).SubItems.Add("")
                    End If
                    rowCount += 1
                    If rowCount Mod 10 = 0 Then
                        Me.Label1.Text = "已获取 " & ListView7.Items.Count & " 条数据！"
                        My.Application.DoEvents()
                    End If
                End While
                sqlReader.Close()
            End If
            sqlcmd.Dispose()
            sqlcmd = Nothing
            ' As in the Access branch, only this form's reference is dropped and the connection is
            ' not closed here.
            testdbconn = Nothing
            '从Mysql中载入数据
        ElseIf Not (testmyconn Is Nothing) Then
            Dim setNamesCmd As New MySQLDriverCS.MySQLCommand
            Dim mycmd As New MySQLDriverCS.MySQLCommand
            Dim strSelected As String
            Dim myReader As MySQLDriverCS.MySQLDataReader
            If testmyconn.State = ConnectionState.Closed Then
                testmyconn.Open()
            End If
            setNamesCmd.Connection = testmyconn
            ' Sets the session's client character set to gb2312 on this connection before the
            ' select, so text columns come back in that set.
            setNamesCmd.CommandText = "Set Names 'gb2312'"
            setNamesCmd.ExecuteNonQuery()
            setNamesCmd.Dispose()
            Dim sortOrder As String
            If MainForm.ComboBox74.SelectedIndex = 0 Then
                sortOrder = " desc"
            Else
                sortOrder = " asc"
            End If
            If IsNumeric(MainForm.TextBox76.Text) Then
                If MainForm.TextBox76.Text = "0" Then
                    strSelected = "select * from " & MainForm.ComboBox36.Text.Trim & " order by " & MainForm.ComboBox35.Text.Trim & sortOrder
                Else
                    ' MySQL has no TOP, so the limit is appended after the ordering: "50" gives
                    ' "... order by col asc limit 50".
                    strSelected = "select * from " & MainForm.ComboBox36.Text.Trim & " order by " & MainForm.ComboBox35.Text.Trim & sortOrder & " limit " & CLng(MainForm.TextBox76.Text.Trim)
                End If
            Else
                strSelected = "select * from " & MainForm.ComboBox36.Text.Trim & " order by " & MainForm.ComboBox35.Text.Trim & sortOrder
            End If
            mycmd.Connection = testmyconn
            mycmd.CommandText = strSelected
            ' The select runs on the same connection as the Set Names command, so it uses the
            ' character set chosen above.
            myReader = mycmd.ExecuteReader()
            ListView7.Items.Clear()
            If Not (myReader Is Nothing) Then
                While myReader.Read()
                    ' The MySQL branch reads its display columns from ComboBox35 and ComboBox37 to
                    ' ComboBox41, in the same six-cell layout as the other branches.
                    ListView7.Items.Add(IIf(IsDBNull(myReader.Item(MainForm.ComboBox35.Text.Trim)), "", myReader.Item(MainForm.ComboBox35.Text.Trim)))
                    ListView7.Items(ListView7.Items.Count - 1).SubItems.Add(IIf(IsDBNull(myReader.Item(MainForm.ComboBox41.Text.Trim)), "", myReader.Item(MainForm.ComboBox41.Text.Trim)))
                    If MainForm.ComboBox40.Text.Trim <> "" Then
                        ListView7.Items(ListView7.Items.Count - 1).SubItems.Add(IIf(IsDBNull(myReader.Item(MainForm.ComboBox40.Text.Trim)), "", myReader.Item(MainForm.ComboBox40.Text.Trim)))
                    Else
                        ListView7.Items(ListView7.Items.Count - 1).SubItems.Add("")
                    End If
                    If MainForm.ComboBox39.Text.Trim <> "" Then
                        ListView7.Items(ListView7.Items.Count - 1).SubItems.Add(IIf(IsDBNull(myReader.Item(MainForm.ComboBox39.Text.Trim)), "", myReader.Item(MainForm.ComboBox39.Text.Trim)))
                    Else
                        ListView7.Items(ListView7.Items.Count - 1).SubItems.Add("")
                    End If
                    If MainForm.ComboBox38.Text.Trim <> "" Then
                        ListView7.Items(ListView7.Items.Count - 1).SubItems.Add(IIf(IsDBNull(myReader.Item(MainForm.ComboBox38.Text.Trim)), "", myReader.Item(MainForm.ComboBox38.Text.Trim)))
                    Else
                        ListView7.Items(ListView7.Items.Count - 1).SubItems.Add("")
                    End If
                    If MainForm.ComboBox37.Text.Trim <> "" Then
                        ListView7.Items(ListView7.Items.Count - 1).SubItems.Add(IIf(IsDBNull(myReader.Item(MainForm.ComboBox37.Text.Trim)), "", myReader.Item(MainForm.ComboBox37.Text.Trim)))
                    Else
                        ListView7.Items(ListView7.Items.Count - 1).SubItems.Add("")
                    End If
                    rowCount += 1
                    If rowCount Mod 10 = 0 Then
                        Me.Label1.Text = "已获取 " & ListView7.Items.Count & " 条数据！"
                        My.Application.DoEvents()
                    End If
                End While
                myReader.Close()
            End If
            mycmd.Dispose()
            mycmd = Nothing
            testmyconn = Nothing
        End If
        ' Err keeps the most recent error raised in this method, so one failed statement anywhere
        ' gives the failure text with that error's description, even if later statements succeed.
        Me.Label2.Text = If(Err.Number = 0, "数据加载完毕!", "数据加载失败：" & Err.Description)
        ' Runs whether the load succeeded, failed or found no connection set, so the exit button
        ' always ends up enabled.
        Me.Button1.Enabled = True
        isdo = False
        ' Stopping the timer here means no further tick calls loaddb after this load.
        Timer1.Enabled = False
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' A tick during a running load, reached through DoEvents, does nothing.
        If isdo = False Then
            Call loaddb()
        End If
    End Sub

    Private Sub TestDb_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The load starts from a later tick rather than inside Load, so this handler returns
        ' before the blocking query runs.
        Me.Timer1.Enabled = True
        ' Clears the guard so that the first tick starts loaddb.
        isdo = False
    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Setting the result ends the dialog (Hide left the main window disabled under Mono); the form
        ' is not disposed, so this instance and its loaded list remain available.
        Me.DialogResult = DialogResult.Cancel
    End Sub

End Class
