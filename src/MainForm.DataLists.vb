Imports System.Data.SqlClient
Imports kwspider.Spider
Imports MySQLDriverCS
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads rows from the chosen MySQL table into ListView11: each row's text is the title field
    ''' (ComboBox50), its first subitem is the content field (ComboBox49), and its Tag is the ID field
    ''' (ComboBox53), which is also the sort column. Under On Error Resume Next a failing statement is
    ''' skipped rather than ending the handler, so execution carries on toward the lines that
    ''' restore Button71 and the status labels.
    ''' </summary>
    Private Sub Button71_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button71.Click
        On Error Resume Next
        If ComboBox51.Text = "" Then
            MsgBox("请先选择数据表，然后再设置数据字段！", MsgBoxStyle.Information, "提示")
            ComboBox51.Focus()
            Exit Sub
        End If
        If ComboBox50.Text = "" Then
            MsgBox("必须设置文章标题对应的字段！", MsgBoxStyle.Information, "提示")
            ComboBox50.Focus()
            Exit Sub
        End If
        If ComboBox49.Text = "" Then
            MsgBox("必须选择文章内容对应的字段！", MsgBoxStyle.Information, "提示")
            ComboBox49.Focus()
            Exit Sub
        End If
        If ComboBox53.Text = "" Then
            MsgBox("必须选择文章ID对应的字段！", MsgBoxStyle.Information, "提示")
            ComboBox53.Focus()
            Exit Sub
        End If
        ' The three chosen columns must differ from each other.
        If (ComboBox50.Text = ComboBox49.Text) Or (ComboBox49.Text = ComboBox53.Text) Or (ComboBox50.Text = ComboBox53.Text) Then
            MsgBox("内容对应字段、标题对应字段、文章ID字段不能又相同！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        Dim sortOrder As String
        ' Index 0 gives a descending sort. Any other index, including -1 when nothing is selected,
        ' gives ascending. The tab handler sets index 0 when the import tab is shown.
        If ComboBox20.SelectedIndex = 0 Then
            sortOrder = " desc"
        Else
            sortOrder = " asc"
        End If
        Dim sql0 As String
        ' The row count uses MySQL's trailing LIMIT clause. For example, table "art", sort field
        ' "id", descending and "50" produce "select * from art order by id desc limit 50". A value
        ' of "0" or non-numeric text gives the query with no limit.
        If IsNumeric(TextBox73.Text.Trim) Then
            If TextBox73.Text.Trim = "0" Then
                sql0 = "select * from " & ComboBox51.Text.Trim & " order by " & ComboBox53.Text.Trim & sortOrder
            Else
                sql0 = "select * from " & ComboBox51.Text.Trim & " order by " & ComboBox53.Text.Trim & sortOrder & " limit " & CLng(TextBox73.Text.Trim)
            End If
        Else
            sql0 = "select * from " & ComboBox51.Text.Trim & " order by " & ComboBox53.Text.Trim & sortOrder
        End If

        ' The query is fully built before the connection is checked, so an unopened database only
        ' shows a message and changes no UI state.
        If mysqlConn Is Nothing Then
            MsgBox("请先打开数据库获取数据表！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        status1.Text = "进行中..."
        Button71.Text = "正在获取中..."
        Button71.Enabled = False
        Dim setNamesCmd As New MySQLCommand()
        setNamesCmd.Connection = mysqlConn
        ' Sets the session character set to gb2312 before the read, so the text columns that
        ' follow come back in that encoding. The command is disposed right after, and the reader
        ' gets a separate command.
        setNamesCmd.CommandText = "Set Names 'gb2312'"
        setNamesCmd.ExecuteNonQuery()
        setNamesCmd.Dispose()

        Dim mycmd As New MySQLCommand()
        mycmd.Connection = mysqlConn
        mycmd.CommandText = sql0
        Dim mydr As MySQLDataReader = mycmd.ExecuteReader()
        Dim rowCount As Integer
        ' The list is cleared only after the connection and command are set up, so earlier results
        ' stay visible if validation fails.
        ListView11.Items.Clear()
        Do While mydr IsNot Nothing AndAlso mydr.Read()
            ' DBNull values become empty strings, so every row gets a title, an ID subitem and a
            ' Tag even when fields are missing.
            ListView11.Items.Add(IIf(IsDBNull(mydr.Item(ComboBox50.Text.Trim)), "", mydr.Item(ComboBox50.Text.Trim)))
            ListView11.Items(ListView11.Items.Count - 1).SubItems.Add(IIf(IsDBNull(mydr.Item(ComboBox49.Text.Trim)), "", mydr.Item(ComboBox49.Text.Trim)))
            ListView11.Items(ListView11.Items.Count - 1).Tag = IIf(IsDBNull(mydr.Item(ComboBox53.Text.Trim)), "", mydr.Item(ComboBox53.Text.Trim))
            rowCount += 1
            ' After the tenth row (rowCount = 11 onward), the status count updates and DoEvents runs on
            ' every row, so the window keeps repainting during long reads.
            If rowCount > 10 Then
                status2.Text = "已获取 " & ListView11.Items.Count & " 条数据！"
                My.Application.DoEvents()
            End If
        Loop
        mydr.Close()
        mycmd.Dispose()
        status2.Text = ""
        status1.Text = "就绪"
        ' The final message reports the list's row count rather than rowCount, so it matches what the
        ' user sees.
        MsgBox("共获取 " & ListView11.Items.Count & " 条数据！")
        Button71.Text = "获取数据库数据"
        Button71.Enabled = True
    End Sub

    ''' <summary>
    ''' Checks that a MySQL connection is open and that distinct title and content columns are
    ''' chosen. It then hands the open connection to the TestDb dialog through its testmyconn field
    ''' and shows that dialog modally, so this form waits until it closes.
    ''' </summary>
    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click
        On Error Resume Next
        If publishMysqlConn Is Nothing Then
            MsgBox("请先选择并打开数据库！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        If ComboBox36.Text = "" Then
            MsgBox("请先选择数据表，然后再设置数据字段！", MsgBoxStyle.Information, "提示")
            ComboBox36.Focus()
            Exit Sub
        End If
        If ComboBox41.Text = "" Then
            MsgBox("必须设置标题对应的字段！", MsgBoxStyle.Information, "提示")
            ComboBox41.Focus()
            Exit Sub
        End If
        If ComboBox40.Text = "" Then
            MsgBox("必须设置内容对应的字段！", MsgBoxStyle.Information, "提示")
            ComboBox40.Focus()
            Exit Sub
        End If
        If ComboBox40.Text = ComboBox41.Text Then
            MsgBox("内容对应字段和标题对应字段不能相同！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        If publishMysqlConn Is Nothing Then
            MsgBox("请先打开数据库获取数据表!" & vbCrLf & Err.Description)
            Exit Sub
        End If
        TestDb.Label2.Text = "一千条数据需要10秒钟左右加载完毕！"
        TestDb.testmyconn = publishMysqlConn
        TestDb.ShowDialog()
    End Sub
    ''' <summary>
    ''' Works like the MySQL fetch, but reads through sqlserverConn into ListView10. The title
    ''' (ComboBox46) becomes the row text, the content (ComboBox45) becomes the subitem, and the ID
    ''' column (ComboBox52) is both the Tag and the sort key.
    ''' </summary>
    Private Sub Button66_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button66.Click
        On Error Resume Next
        If ComboBox47.Text = "" Then
            MsgBox("请先选择数据表，然后再设置数据字段！", MsgBoxStyle.Information, "提示")
            ComboBox47.Focus()
            Exit Sub
        End If
        If ComboBox46.Text = "" Then
            MsgBox("必须设置文章标题对应的字段！", MsgBoxStyle.Information, "提示")
            ComboBox46.Focus()
            Exit Sub
        End If
        If ComboBox45.Text = "" Then
            MsgBox("必须选择文章内容对应的字段！", MsgBoxStyle.Information, "提示")
            ComboBox45.Focus()
            Exit Sub
        End If
        If ComboBox52.Text = "" Then
            MsgBox("必须选择文章ID对应的字段！", MsgBoxStyle.Information, "提示")
            ComboBox52.Focus()
            Exit Sub
        End If
        If (ComboBox45.Text = ComboBox46.Text) Or (ComboBox46.Text = ComboBox52.Text) Or (ComboBox45.Text = ComboBox52.Text) Then
            MsgBox("内容对应字段、标题对应字段、文章ID字段不能又相同！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        If sqlserverConn Is Nothing Then
            MsgBox("请先打开数据库获取数据表！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        status1.Text = "进行中..."
        Button66.Text = "正在获取中..."
        Button66.Enabled = False
        Dim mycmd As New SqlCommand()
        mycmd.Connection = sqlserverConn
        Dim sortOrder As String
        If ComboBox3.SelectedIndex = 0 Then
            sortOrder = " desc"
        Else
            sortOrder = " asc"
        End If

        Dim sql0 As String
        ' SQL Server has no LIMIT clause, so the row cap goes into "select top N". For example,
        ' "20" with table "news" and ascending order gives "select top 20 * from news order by id
        ' asc". A value of "0" or non-numeric text selects every row.
        If IsNumeric(TextBox69.Text.Trim) Then
            If TextBox69.Text.Trim = "0" Then
                sql0 = "select * from " & ComboBox47.Text.Trim & " order by " & ComboBox52.Text.Trim & sortOrder
            Else
                sql0 = "select top " & CLng(TextBox69.Text.Trim) & " * from " & ComboBox47.Text.Trim & " order by " & ComboBox52.Text.Trim & sortOrder
            End If
        Else
            sql0 = "select * from " & ComboBox47.Text.Trim & " order by " & ComboBox52.Text.Trim & sortOrder
        End If

        mycmd.CommandText = sql0
        Dim mydr As SqlDataReader = mycmd.ExecuteReader()
        Dim rowCount As Integer
        ListView10.Items.Clear()
        Do While mydr IsNot Nothing AndAlso mydr.Read()
            ListView10.Items.Add(IIf(IsDBNull(mydr.Item(ComboBox46.Text.Trim)), "", mydr.Item(ComboBox46.Text.Trim)))
            ListView10.Items(ListView10.Items.Count - 1).SubItems.Add(IIf(IsDBNull(mydr.Item(ComboBox45.Text.Trim)), "", mydr.Item(ComboBox45.Text.Trim)))
            ListView10.Items(ListView10.Items.Count - 1).Tag = IIf(IsDBNull(mydr.Item(ComboBox52.Text.Trim)), "", mydr.Item(ComboBox52.Text.Trim))
            rowCount += 1
            ' The status refreshes and DoEvents runs only on every tenth row (10, 20, 30...),
            ' which keeps UI work small on large tables.
            If rowCount Mod 10 = 0 Then
                status2.Text = "已获取 " & ListView10.Items.Count & " 条数据！"
                My.Application.DoEvents()
            End If
        Loop
        mydr.Close()
        mycmd.Dispose()
        status2.Text = ""
        status1.Text = "就绪"
        MsgBox("共获取 " & ListView10.Items.Count & " 条数据！")
        Button66.Text = "获取数据库数据"
        Button66.Enabled = True
    End Sub

    ''' <summary>
    ''' Keeps TextBox57 filling its group box with fixed margins. A 400×300 group box gives a
    ''' 380×270 text box.
    ''' </summary>
    Private Sub GroupBox5_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupBox5.Resize
        TextBox57.Width = GroupBox5.Width - 20
        TextBox57.Height = GroupBox5.Height - 30
    End Sub

    ''' <summary>
    ''' Opens one crawl keyword for editing. The selected row's Tag holds the ctkws id that the
    ''' keyword tab loading stored from column 0. The id is used to load the record into the edit
    ''' fields, and the form switches into edit mode.
    ''' </summary>
    Private Sub ListView22_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView22.DoubleClick
        If ListView22.SelectedItems.Count = 0 Then
            Exit Sub
        End If
        ' myConn is opened only when it is closed, which leaves an already open shared connection
        ' as it is.
        If myConn.State = ConnectionState.Closed Then myConn.Open()
        Dim id As Integer = ListView22.SelectedItems(0).Tag
        Dim sql As String = "select * from ctkws where id = " & id
        Dim dr As OleDb.OleDbDataReader = db_record(sql)
        dr.Read()
        Me.txtkw.Text = dr.Item("kw")
        ' oldkw keeps a copy of the loaded keyword next to the editable txtkw, so the value before
        ' editing remains available.
        Me.oldkw.Text = dr.Item("kw")
        Me.txtmaxnum.Text = dr.Item("maxnum")
        Me.txtkwsid.Text = dr.Item("id")
        Me.txtDate.Text = dr.Item("dts")
        Me.txtclass.Text = dr.Item("class")
        Dim source As String = Trim(dr.Item("source"))
        ' Only these three source values select a radio button. Any other value leaves the radio
        ' buttons as they were.
        If source = "新闻" Then
            source1.Checked = True
        ElseIf source = "博客" Then
            source2.Checked = True
        ElseIf source = "问答" Then
            source3.Checked = True
        End If
        ' Edit mode is shown by the button caption, the visible Label55 and the group title.
        ' Label55_Click reverses all three.
        Button1.Text = "保存修改"
        Label55.Visible = True
        GroupBox3.Text = "修改采集关键词"
        dr.Close()
    End Sub

    ''' <summary>
    ''' Returns the keyword panel to add mode. It restores the captions, clears the editable fields
    ''' and selects the first source. txtkwsid and oldkw are not cleared here.
    ''' </summary>
    Private Sub Label55_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label55.Click
        Label55.Visible = False
        Button1.Text = "确定添加"
        GroupBox3.Text = "添加采集关键词"
        txtkw.Text = ""
        txtDate.Text = ""
        txtmaxnum.Text = ""
        txtclass.Text = ""
        source1.Checked = True
    End Sub
    ''' <summary>
    ''' Fills each tab's lists when it is selected. Subtracting one from the index means the first
    ''' tab (index 0) matches no case, and the second tab maps to Case 0. Each case reloads its
    ''' lists from the local database through db_record, so changes made elsewhere show up on the
    ''' next visit.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        On Error Resume Next
        Select Case TabControl1.SelectedIndex - 1
            Case 0
                ' These defaults are applied before the lists reload. ComboBox55 is emptied next
                ' and then filled again from mykws below.
                ComboBox56.SelectedIndex = 0
                ComboBox57.SelectedIndex = 1
                ComboBox58.SelectedIndex = 0
                If ComboBox55.Items.Count > 0 Then ComboBox55.SelectedIndex = 0
                ComboBox60.SelectedIndex = 0
                ComboBox61.SelectedIndex = 0
                ComboBox62.SelectedIndex = 0
                ComboBox66.SelectedIndex = 0
                ComboBox67.SelectedIndex = 0
                CheckBox13.Checked = True
                CheckBox14.Checked = False
                ComboBox55.Text = ""

                CheckBox17.Checked = False

                Me.TextBox58.Text = ""
                Me.TextBox59.Text = ""

                ' Fills ListView12 with wyc titles, newest id first. Each row's Tag holds the
                ' record id.
                Dim sql3 As String = "select id,title from wyc order by id desc"
                Dim dr3 As OleDb.OleDbDataReader = db_record(sql3)
                Me.ListView12.Items.Clear()
                Do While dr3 IsNot Nothing AndAlso dr3.Read()
                    Me.ListView12.Items.Add(dr3.Item("title"))
                    Me.ListView12.Items(Me.ListView12.Items.Count - 1).Tag = dr3.Item("id")
                    My.Application.DoEvents()
                Loop
                dr3.Close()

                ' The distinct classes from mykws fill ComboBox55, and the first one is selected
                ' when any exist.
                Dim sql1 As String = "select distinct class from mykws"
                Dim dr1 As OleDb.OleDbDataReader = db_record(sql1)
                ComboBox55.Items.Clear()
                Do While dr1 IsNot Nothing AndAlso dr1.Read()
                    ComboBox55.Items.Add(dr1.Item(0))
                    My.Application.DoEvents()
                Loop
                If ComboBox55.Items.Count > 0 Then ComboBox55.SelectedIndex = 0
                dr1.Close()

                Dim sql2 As String = "select id,title from wyc order by id desc"
                Dim dr2 As OleDb.OleDbDataReader = db_record(sql2)
                ' All six scheme combos are cleared before this loop. The five other combos receive the
                ' same titles in the same loop, so when ComboBox59 has items, each of them has at
                ' least one to select.
                ComboBox59.Items.Clear()
                ComboBox5.Items.Clear() : ComboBox6.Items.Clear() : ComboBox22.Items.Clear() : ComboBox44.Items.Clear() : ComboBox48.Items.Clear()
                Do While dr2 IsNot Nothing AndAlso dr2.Read()
                    ComboBox59.Items.Add(dr2.Item(1))
                    ComboBox5.Items.Add(dr2.Item(1))
                    ComboBox44.Items.Add(dr2.Item(1))
                    ComboBox22.Items.Add(dr2.Item(1))
                    ComboBox6.Items.Add(dr2.Item(1))
                    ComboBox48.Items.Add(dr2.Item(1))
                    My.Application.DoEvents()
                Loop
                If ComboBox59.Items.Count > 0 Then
                    ComboBox59.SelectedIndex = 0
                    ComboBox5.SelectedIndex = 0
                    ComboBox44.SelectedIndex = 0
                    ComboBox22.SelectedIndex = 0
                    ComboBox6.SelectedIndex = 0
                    ComboBox48.SelectedIndex = 0
                End If
                dr2.Close()
            Case 1
                ' Columns are added in the order kw, source, maxnum, dts, class. Column 0 (id)
                ' goes into the Tag, which ListView22_DoubleClick reads back as the record id.
                Dim sql4 As String = "select * from ctkws order by id desc"
                Dim dr4 As OleDb.OleDbDataReader = db_record(sql4)
                Me.ListView22.Items.Clear()
                Do While dr4 IsNot Nothing AndAlso dr4.Read()
                    Me.ListView22.Items.Add(dr4.Item("kw"))
                    Me.ListView22.Items(Me.ListView22.Items.Count - 1).SubItems.Add(dr4.Item("source"))
                    Me.ListView22.Items(Me.ListView22.Items.Count - 1).SubItems.Add(dr4.Item("maxnum"))
                    Me.ListView22.Items(Me.ListView22.Items.Count - 1).SubItems.Add(dr4.Item("dts"))
                    Me.ListView22.Items(Me.ListView22.Items.Count - 1).SubItems.Add(dr4.Item("class"))
                    Me.ListView22.Items(Me.ListView22.Items.Count - 1).Tag = dr4.Item(0)
                    My.Application.DoEvents()
                Loop
                dr4.Close()
                Me.ComboBox2.Text = "所有时间"
                Me.txtDate.SelectedIndex = 2
            Case 2
                Dim sql1 As String = "select distinct cls from content"
                Dim dr1 As OleDb.OleDbDataReader = db_record(sql1)
                ComboBox4.Items.Clear()
                ' "所有分类" is added first, so index 0 always means every class and SelectedIndex = 0
                ' below always succeeds. Null or empty cls values are shown as "默认分类".
                ComboBox4.Items.Add("所有分类")
                Do While dr1 IsNot Nothing AndAlso dr1.Read()
                    If IsDBNull(dr1.Item(0)) Then
                        ComboBox4.Items.Add("默认分类")
                    Else
                        If dr1.Item(0) = "" Then
                            ComboBox4.Items.Add("默认分类")
                        Else
                            ComboBox4.Items.Add(dr1.Item(0))
                        End If
                    End If
                    My.Application.DoEvents()
                Loop
                ComboBox4.SelectedIndex = 0
                dr1.Close()
                ComboBox10.Text = "所有时间"
                ' Sets the sort combos used by the two database fetch handlers to index 0, which
                ' means descending order there.
                ComboBox3.SelectedIndex = 0
                ComboBox20.SelectedIndex = 0
                ComboBox71.SelectedIndex = 0
            Case 3
                Dim sql1 As String = "select distinct cls from content"
                Dim dr1 As OleDb.OleDbDataReader = db_record(sql1)
                ' These three class combos belong to ListView7, ListView8 and ListView9. The
                ' Button47, Button54 and Button63 handlers pass each one, with its partner
                ' ComboBox23, ComboBox25 or ComboBox42, to GetContent1.
                ComboBox24.Items.Clear()
                ComboBox26.Items.Clear()
                ComboBox43.Items.Clear()
                ComboBox24.Items.Add("所有分类")
                ComboBox26.Items.Add("所有分类")
                ComboBox43.Items.Add("所有分类")
                Do While dr1 IsNot Nothing AndAlso dr1.Read()
                    If IsDBNull(dr1.Item(0)) Then
                        ComboBox24.Items.Add("默认分类")
                        ComboBox26.Items.Add("默认分类")
                        ComboBox43.Items.Add("默认分类")
                    Else
                        If dr1.Item(0) = "" Then
                            ComboBox24.Items.Add("默认分类")
                            ComboBox26.Items.Add("默认分类")
                            ComboBox43.Items.Add("默认分类")
                        Else
                            ComboBox24.Items.Add(dr1.Item(0))
                            ComboBox26.Items.Add(dr1.Item(0))
                            ComboBox43.Items.Add(dr1.Item(0))
                        End If
                    End If
                    My.Application.DoEvents()
                Loop
                ComboBox24.SelectedIndex = 0
                ComboBox26.SelectedIndex = 0
                ComboBox43.SelectedIndex = 0

                ComboBox23.SelectedIndex = 0
                ComboBox25.SelectedIndex = 0
                ComboBox42.SelectedIndex = 0
                dr1.Close()
                ComboBox72.SelectedIndex = 0
                ComboBox73.SelectedIndex = 0
                ComboBox74.SelectedIndex = 0
        End Select
    End Sub
    Private Sub CheckBox12_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox12.CheckedChanged
        ' ComboBox54 and its label Label131 are shown or hidden together, following CheckBox12.
        If Me.CheckBox12.Checked = True Then
            ComboBox54.Visible = True
            Label131.Visible = True
        Else
            ComboBox54.Visible = False
            Label131.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Each select-all button is passed to BaseFun.SelectAll together with the one list it acts on.
    ''' The pairs are Button53 with ListView8, Button48 with ListView7, Button69 with ListView11,
    ''' Button40 with ListView2, Button43 with ListView6, Button64 with ListView10 and Button62 with
    ''' ListView9.
    ''' </summary>
    Private Sub Button53_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button53.Click
        BaseFun.SelectAll(Button53, ListView8)
    End Sub
    Private Sub Button48_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button48.Click
        BaseFun.SelectAll(Button48, ListView7)
    End Sub
    Private Sub Button69_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button69.Click
        BaseFun.SelectAll(Button69, ListView11)
    End Sub
    Private Sub Button40_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button40.Click
        BaseFun.SelectAll(Button40, ListView2)
    End Sub

    Private Sub Button43_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button43.Click
        BaseFun.SelectAll(Button43, ListView6)
    End Sub
    Private Sub Button64_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button64.Click
        BaseFun.SelectAll(Button64, ListView10)
    End Sub
    Private Sub Button62_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button62.Click
        BaseFun.SelectAll(Button62, ListView9)
    End Sub
    ''' <summary>
    ''' Passes ListView7 and a delete statement prefix for the content table that ends in "id =" to
    ''' BaseFun.DelListDb. Button52 and Button61 do the same for ListView8 and ListView9.
    ''' </summary>
    Private Sub Button49_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button49.Click
        BaseFun.DelListDb(ListView7, "delete * from content where id =")
    End Sub
    Private Sub Button47_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button47.Click
        ' The button stays disabled while GetContent1 fills ListView7 from the chosen class and
        ' the ComboBox23 value, so it cannot be clicked again during the call.
        Button47.Enabled = False
        BaseFun.GetContent1(ListView7, ComboBox24.Text, ComboBox23.Text)
        Button47.Enabled = True
    End Sub
    Private Sub Button52_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button52.Click
        BaseFun.DelListDb(ListView8, "delete * from content where id =")
    End Sub
    Private Sub Button61_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button61.Click
        BaseFun.DelListDb(ListView9, "delete * from content where id =")
    End Sub
    Private Sub Button54_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button54.Click
        ' Same pattern for ListView8, using ComboBox26 and ComboBox25.
        Button54.Enabled = False
        BaseFun.GetContent1(ListView8, ComboBox26.Text, ComboBox25.Text)
        Button54.Enabled = True
    End Sub
    Private Sub Button63_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button63.Click
        ' Same pattern for ListView9, using ComboBox43 and ComboBox42.
        Button63.Enabled = False
        BaseFun.GetContent1(ListView9, ComboBox43.Text, ComboBox42.Text)
        Button63.Enabled = True
    End Sub
    Private Sub Button60_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button60.Click
        ' This button only shows a message and performs no action.
        MsgBox("免费版不支持此功能，请升级正式版！", MsgBoxStyle.Information, "提示")
    End Sub

End Class
