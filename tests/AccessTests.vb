' 批量伪原创 → Access数据库批量 and 发布 → 发布至Access, on user databases made here (SQLite files of Free's OleDb stand-in).
Public Class AccessTests

    ' A statement on c through Free's OleDb stand-in; values bind to its ? markers.
    Private Shared Function Q(ByVal c As Object, ByVal sql As String, ByVal ParamArray values As Object()) As Object
        ' Looks up OleDbCommand in the assembly that defines c's own type, so the command always
        ' matches whatever connection NewConn returns. The ? markers are positional, so values
        ' bind in the order given and the "?" name is never used for matching.
        Dim cmd As Object = Activator.CreateInstance(c.GetType().Assembly.GetType("System.Data.OleDb.OleDbCommand"), sql, c)
        For Each v As Object In values
            cmd.Parameters.AddWithValue("?", v)
        Next
        ' The command comes back unexecuted so each caller picks ExecuteNonQuery or ExecuteScalar.
        Return cmd
    End Function

    ' Tables news (3 articles), pages and one msys table, which holds the password when there is one.
    Private Shared Function MakeDb(ByVal name As String, ByVal pwd As String) As String
        ' The file sits beside the program and is rewritten on every run. Writing zero bytes
        ' empties any earlier copy before the connection opens it.
        Dim p As String = Path.Combine(Application.StartupPath, name)
        File.WriteAllBytes(p, New Byte() {})
        ' The connection string is replaced so that this connection works on the new file instead.
        Dim c As Object = Free.LinkBase.DbFun.NewConn()
        c.ConnectionString = "Data Source=" & p
        c.Open()
        ' The column names are the Chinese field names that the tests later pick in the mapping
        ' combos.
        Q(c, "create table news(id integer primary key, 标题 text, 内容 text, 时间 text, 来源 text, 作者 text)").ExecuteNonQuery()
        Q(c, "create table pages(id integer primary key, title text)").ExecuteNonQuery()
        For i As Integer = 1 To 3
            ' For example, i = 2 inserts id 2, 新闻2, 正文2, a time string ending in 2, 来源2 and 作者2.
            ' Ids 1..3 are what the ascending and descending fetches are checked against.
            Q(c, "insert into news values(?,?,?,?,?,?)", i, "新闻" & i, "正文" & i, "2024-01-0" & i, "来源" & i, "作者" & i).ExecuteNonQuery()
        Next
        ' Either way a third table whose name starts with MSys exists, and both tests expect it to
        ' be left out of the table list, which must read news|pages.
        Q(c, "create table " & If(pwd = "", "MSysObjects(id)", "MSysPassword(pwd)")).ExecuteNonQuery()
        ' Because of this row, the first open without 密码1 is expected to report "password".
        If pwd <> "" Then Q(c, "insert into MSysPassword values(?)", pwd).ExecuteNonQuery()
        c.Close()
        Return p
    End Function

    ' The messages btn gives with boxes set to good but, in turn: each box empty, the third box equal to
    ' the second, no open database.
    Private Shared Function Refusals(ByVal btn As Button, ByVal boxes As ComboBox(), ByVal good As String()) As String
        Dim conn = Free.LinkBase.BaseFun.accessConn, target = Free.LinkBase.BaseFun.publishAccessConn
        H.Msgs.Clear()
        ' The loop runs boxes.Length + 2 rounds. With 4 boxes that is 6 rounds: four with one box
        ' blank, one with a duplicate, one with no connection. That gives the six messages the
        ' callers expect.
        For i As Integer = 0 To boxes.Length + 1
            For j As Integer = 0 To boxes.Length - 1
                boxes(j).Text = If(i = j, "", good(j))
            Next
            ' The fixed index 2 means at least three boxes are needed; copying the second box's
            ' value into the third one triggers the "must not be the same" refusal.
            If i = boxes.Length Then boxes(2).Text = good(1)
            ' Both connections are cleared, which covers whichever one btn's handler checks.
            If i > boxes.Length Then Free.LinkBase.BaseFun.accessConn = Nothing : Free.LinkBase.BaseFun.publishAccessConn = Nothing
            btn.PerformClick()
        Next
        Free.LinkBase.BaseFun.accessConn = conn : Free.LinkBase.BaseFun.publishAccessConn = target
        ' Each click must add exactly one message. An extra or missing message shifts the whole
        ' joined string.
        Return String.Join("|", H.Msgs.Select(Function(m) m.Trim()))
    End Function

    ''' <summary>
    ''' Preview sets this from TestDb's Label2 after loading ends, and the test reads it for the
    ''' success or failure text.
    ''' </summary>
    Private Shared Loaded As String

    ' TestDb's rows as Button46 shows them (ID, title, content, time, source, author), read once loaded;
    ' its closing label goes to Loaded.
    Private Shared Function Preview() As String
        Dim rows As String = Nothing
        H.OnDialog(Sub(d)
                       Dim t As Free.TestDb = d, until As Date = Now.AddSeconds(20)
                       ' AndAlso binds tighter than OrElse, so the loop ends when both the label
                       ' and Button1 show loading is over, or after 20 s. Both 数据加载完毕 and 数据加载失败
                       ' match the prefix.
                       Do Until t.Label2.Text.StartsWith("数据加载") AndAlso t.Button1.Enabled OrElse Now > until
                           Application.DoEvents() : Threading.Thread.Sleep(20)
                       Loop
                       Loaded = t.Label2.Text
                       rows = String.Join("|", t.ListView7.Items.Cast(Of ListViewItem).Select(Function(x) String.Join(" ", x.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text))))
                       If t.Button1.Enabled Then t.Button1.PerformClick() Else t.Close()
                       ' H's poll skips forms whose Tag is "done", so clearing it lets the same
                       ' instance be answered when shown again.
                       t.Tag = Nothing ' the same TestDb is shown again
                   End Sub)
        H.Main.Button46.PerformClick()
        Return rows
    End Function

    ''' <summary>
    ''' Uses the source page of 批量伪原创 (tab 3, node 2): a missing file, then a password, then tables,
    ''' columns, fetches in both orders, select-all, a failing query and every refusal.
    ''' </summary>
    Public Sub TestOpenColumnsRowsAndSelectAll()
        Dim f = H.Main
        f.TabControl1.SelectedIndex = 3
        H.NodeClick(f.TreeView3, 2)
        Dim p As String = MakeDb("acc_src.mdb", "密码1")
        ' The ".none" suffix names a file that does not exist, so the open fails.
        f.TextBox5.Text = p & ".none"
        f.Button10.PerformClick()
        H.Said("数据库文件打开失败，原因：")
        ' The choice is queued before the click that shows the dialog, because the dialog blocks
        ' until the poll timer answers it.
        H.Choose(f.OpenFileDialog1, p)
        H.Raise(f.TextBox5, "OnClick", EventArgs.Empty)
        f.Button10.PerformClick()
        H.Said("password")
        f.CheckBox7.Checked = True
        f.TextBox36.Text = "密码1"
        f.Button10.PerformClick()
        H.Eq("news|pages", String.Join("|", f.ComboBox7.Items.Cast(Of String)), "tables without msys")
        f.Button11.PerformClick()
        H.Eq("id|标题|内容|时间|来源|作者", String.Join("|", f.ComboBox8.Items.Cast(Of String)), "columns")
        f.ComboBox8.Text = "标题" : f.ComboBox9.Text = "内容" : f.ComboBox68.Text = "id"
        f.TextBox72.Text = "2"
        ' With a limit of 2 and id as the ID field, index 0 yields ids 3, 2 and index 1 yields 1,
        ' 2. Each row's Tag holds the id.
        For Each order In {0, 1}
            f.ComboBox71.SelectedIndex = order
            f.Button39.PerformClick()
            H.Said("共获取 2 条数据！")
            H.Eq(If(order = 0, "新闻3 正文3 3|新闻2 正文2 2", "新闻1 正文1 1|新闻2 正文2 2"), String.Join("|", f.ListView3.Items.Cast(Of ListViewItem).Select(Function(x) x.Text & " " & x.SubItems(1).Text & " " & x.Tag)), "rows")
        Next
        f.Button9.PerformClick()
        H.Check(f.ListView3.Items.Cast(Of ListViewItem).All(Function(x) x.Checked), "all checked")
        f.ComboBox68.Text = "编号" ' a field the table lacks: the query fails
        ' If Button39 has not returned within 20 s, the whole run exits as failed instead of
        ' hanging.
        H.Within(20, Sub() f.Button39.PerformClick())
        H.Said("共获取 0 条数据！")
        ' The status back at 就绪 and the button enabled again show that the fetch wound down
        ' despite the error.
        H.Eq("就绪|True", f.status1.Text & "|" & f.Button39.Enabled, "fetch ended")
        ' The six messages follow Refusals' order: each of the four boxes empty, then duplicate
        ' fields, then no database.
        H.Eq("请先选择数据表，然后再设置数据字段！|必须设置文章标题对应的字段！|必须设置文章内容对应的字段！|必须设置文章ID对应的字段！|内容对应字段、标题对应字段、文章ID字段不能又相同！|请先打开数据库获取数据表！",
             Refusals(f.Button39, {f.ComboBox7, f.ComboBox8, f.ComboBox9, f.ComboBox68}, {"news", "标题", "内容", "id"}), "Button39 checks")
    End Sub

    ''' <summary>
    ''' Uses the 发布至Access page (tab 4, node 0) on a database without a password: table and column
    ''' lists, previews, a publish of checked local articles, refusals, a closed connection, and
    ''' finally the source page still reading its own database.
    ''' </summary>
    Public Sub TestTargetTablePreviewAndPublish()
        Dim f = H.Main
        f.TabControl1.SelectedIndex = 4
        H.NodeClick(f.TreeView4, 0)
        Dim p As String = MakeDb("acc_dst.mdb", "")
        H.Choose(f.OpenFileDialog1, p)
        H.Raise(f.TextBox38, "OnClick", EventArgs.Empty)
        f.Button45.PerformClick()
        H.Eq("news|pages", String.Join("|", f.ComboBox11.Items.Cast(Of String)), "tables without msys")
        f.Button12.PerformClick()
        ' The trailing "|" is a blank last item in ComboBox16, which lets the time mapping stay
        ' empty.
        H.Eq("id|标题|内容|时间|来源|作者|", String.Join("|", f.ComboBox16.Items.Cast(Of String)), "columns")
        f.ComboBox14.Text = "标题" : f.ComboBox13.Text = "内容" : f.ComboBox12.Text = "来源" : f.ComboBox15.Text = "作者" : f.ComboBox33.Text = "id"
        f.TextBox74.Text = "2" : f.ComboBox72.SelectedIndex = 1
        ' Time is unmapped here, so its column is empty (two spaces). Index 1 lists ids 1, 2.
        H.Eq("1 新闻1 正文1  来源1 作者1|2 新闻2 正文2  来源2 作者2", Preview(), "preview, time unset")
        H.Eq("数据加载完毕!", Loaded, "loaded")
        ' 笔者 is no column of news, so loading fails; the author mapping is then restored for the
        ' publish.
        f.ComboBox15.Text = "笔者" : Preview() : f.ComboBox15.Text = "作者"
        H.Check(Loaded.StartsWith("数据加载失败："), "a field the table lacks is told: " & Loaded)
        ' Three local articles; the first and last listed are published, the time mapping left empty.
        Dim c As Object = Free.LinkBase.DbFun.NewConn()
        c.Open()
        For Each t In {"甲文", "乙文", "丙文"}
            Q(c, "insert into content(title,content,cls,fromwhere,author,dt) values(?,?,'发布测试',?,?,'2024-02-02')", t, t & "正文", t & "源", t & "者").ExecuteNonQuery()
        Next
        c.Close()
        ' The class filter 发布测试 limits Button47's list to these three articles. The list shows
        ' them in reverse order of insertion.
        f.ComboBox24.Text = "发布测试" : f.ComboBox23.SelectedIndex = 0
        f.Button47.PerformClick()
        H.Eq("丙文|乙文|甲文", String.Join("|", f.ListView7.Items.Cast(Of ListViewItem).Select(Function(x) x.Text)), "local articles")
        f.Button50.PerformClick()
        H.Said("请先选择需要发布的文章！")
        ' Items 0 and 2 are 丙文 and 甲文, so these two are published.
        f.ListView7.Items(0).Checked = True : f.ListView7.Items(2).Checked = True
        f.Button50.PerformClick()
        H.Said("共发布 2 条数据！")
        c.ConnectionString = "Data Source=" & p
        c.Open()
        ' Ids above 3 are the published rows. ifnull shows "-" for a NULL time, proving the
        ' unmapped time column was left unset. 丙文 comes first because it was listed first.
        H.Eq("丙文/丙文正文/-/丙文源/丙文者|甲文/甲文正文/-/甲文源/甲文者", Q(c, "select group_concat(标题||'/'||内容||'/'||ifnull(时间,'-')||'/'||来源||'/'||作者, '|') from news where id>3").ExecuteScalar(), "published rows")
        c.Close()
        f.ComboBox16.Text = "时间" : f.TextBox74.Text = "3" : f.ComboBox72.SelectedIndex = 0
        ' With time mapped, a limit of 3 and index 0, ids 5, 4, 3 appear. The published rows still
        ' show an empty time, while row 3 shows its seeded one.
        H.Eq("5 甲文 甲文正文  甲文源 甲文者|4 丙文 丙文正文  丙文源 丙文者|3 新闻3 正文3 2024-01-03 来源3 作者3", Preview(), "preview after publishing")
        H.Check(f.Enabled, "main window enabled after 退出")
        Dim refused As String = "请先选择数据表，然后再设置数据字段！|必须设置标题对应的字段！|必须选择内容对应的字段！|内容对应字段和标题对应字段不能相同！|请先打开数据库获取数据表!"
        H.Eq(refused, Refusals(f.Button50, {f.ComboBox11, f.ComboBox14, f.ComboBox13}, {"news", "标题", "内容"}), "Button50 checks, nothing published")
        ' The connection stays assigned but closed, and Button50 must still refuse with the
        ' no-database message.
        Free.LinkBase.BaseFun.publishAccessConn.Close()
        f.Button50.PerformClick()
        H.Said("请先打开数据库获取数据表!")
        ' Button46 (preview) makes the same checks, with the same texts, as Button50 (publish).
        H.Eq(refused, Refusals(f.Button46, {f.ComboBox11, f.ComboBox14, f.ComboBox13}, {"news", "标题", "内容"}), "Button46 checks")
        ' 批量伪原创's source, opened before this target, is still the one its rows come from.
        f.TabControl1.SelectedIndex = 3
        H.NodeClick(f.TreeView3, 2)
        ' The fetched titles still come from acc_src, so opening the publish target did not
        ' replace the source connection.
        H.Within(20, Sub() f.Button39.PerformClick())
        H.Eq("新闻3 新闻2", String.Join(" ", f.ListView3.Items.Cast(Of ListViewItem).Select(Function(x) x.Text)), "source rows")
    End Sub

End Class
