' Tests the MySQL source and target pages against the MariaDB database freetest. MakeTable
' rebuilds ft from DbTest.Table so that each test starts with the same three rows. Each test then
' clicks through the page in the order it needs: open, list tables, columns, then fetch, preview
' or publish. Messages are checked with H.Said and lists with the DbTest helpers. DbTest also
' holds the expected strings and the scheme, refusal and preview routines.
Imports Free.LinkBase
Imports MySQLDriverCS

' 批量伪原创 → MySql批量 and 发布 → 发布至MySQL against MariaDB (freetest, user free / free123).
Public Class MySqlTests
    Private Sub MakeTable()
        Dim c As New MySQLConnection(New MySQLConnectionString("127.0.0.1", "freetest", "free", "free123", 3306).AsString)
        c.Open()
        ' Drop, create and insert are one command text, split by semicolons.
        Call New MySQLCommand With {.Connection = c, .CommandText = "drop table if exists ft;" & Table}.ExecuteNonQuery()
        c.Close()
    End Sub

    Public Sub TestSourceOpenColumnsRows()
        MakeTable()
        Dim f = H.Main
        f.TabControl1.SelectedIndex = 3
        H.NodeClick(f.TreeView3, 4)
        ' Checks server, port, user and database name in that order, each reported when missing.
        Missing(f.Button73, {f.TextBox55, f.TextBox56, f.TextBox54, f.TextBox52}, {"127.0.0.1", "3306", "free", "freetest"}, {"服务器地址", "端口", "用户名", "名称"})
        f.TextBox53.Text = "wrong"
        f.Button73.PerformClick()
        ' Both texts must appear in the same, last message.
        H.Said("打开数据库失败") : H.Said("Access denied")
        ' After a failed open, the caption returns to its idle text.
        H.Eq(" 打开数据库   获取数据表", f.Button73.Text, "caption restored")
        f.TextBox53.Text = "free123"
        f.Button73.PerformClick()
        f.ComboBox51.SelectedItem = "ft"
        f.Button72.PerformClick()
        H.Eq("id title body dt src au", Items(f.ComboBox53), "columns")
        ' Mapping both content and ID to body triggers the "不能又相同" refusal.
        f.ComboBox50.SelectedItem = "title" : f.ComboBox49.SelectedItem = "body" : f.ComboBox53.SelectedItem = "body"
        f.Button71.PerformClick()
        H.Said("不能又相同")
        ' Index 0 with a limit of 2 yields ids 3, 2, which is Desc2.
        f.ComboBox53.SelectedItem = "id" : f.TextBox73.Text = "2" : f.ComboBox20.SelectedIndex = 0
        f.Button71.PerformClick()
        H.Said("共获取 2 条数据！")
        H.Eq(Desc2, Rows(f.ListView11), "desc, limit 2")
        f.Button69.PerformClick()
        H.Eq(2, f.ListView11.CheckedItems.Count, "all checked")
        f.ComboBox53.Text = "编号" ' a field the table lacks: the query fails
        H.Within(20, Sub() f.Button71.PerformClick())
        H.Said("共获取 0 条数据！")
        H.Eq("就绪|True", f.status1.Text & "|" & f.Button71.Enabled, "fetch ended")
        ' Runs last, and puts the good password back afterwards.
        ReopenFails(f.Button73, f.TextBox53, f.Button72)
    End Sub

    ' Opening again with a wrong password fails; the column button then says why instead of hanging.
    Private Shared Sub ReopenFails(ByVal open As Button, ByVal password As TextBox, ByVal columns As Button)
        password.Text = "wrong"
        open.PerformClick()
        H.Said("打开数据库失败")
        ' Within ends the run if the column click hangs on the failed connection.
        H.Within(20, Sub() columns.PerformClick())
        H.Said("获取字段失败")
        password.Text = "free123"
    End Sub

    Public Sub TestBatchWyc()
        MakeTable()
        Dim f = TableScheme(4)
        f.TextBox55.Text = "127.0.0.1" : f.TextBox56.Text = "3306" : f.TextBox54.Text = "free" : f.TextBox53.Text = "free123" : f.TextBox52.Text = "freetest"
        f.Button73.PerformClick()
        f.ComboBox51.SelectedItem = "ft"
        f.Button72.PerformClick()
        ' With a limit of 0, the later fetch returns all 3 rows.
        f.ComboBox50.SelectedItem = "title" : f.ComboBox49.Text = "" : f.ComboBox53.Text = "" : f.TextBox73.Text = "0"
        f.Button71.PerformClick() : H.Said("必须选择文章内容对应的字段！")
        f.ComboBox49.Text = "body"
        f.Button71.PerformClick() : H.Said("必须选择文章ID对应的字段！")
        ' The refusals must leave the button usable and the list empty.
        H.Check(f.Button71.Enabled AndAlso f.ListView11.Items.Count = 0, "window usable")
        f.ComboBox53.Text = "id"
        f.Button71.PerformClick()
        H.Said("共获取 3 条数据！")
        H.Eq(TableWycDone, TableWyc(f.ListView11, f.ComboBox48, f.Button98), "rows")
        ' Reads ft through the program's own connection, opened by Button73. src is left out
        ' because concat yields NULL when any argument is NULL, as row 2's src is.
        Dim c As New MySQLCommand With {.Connection = BaseFun.mysqlConn, .CommandText = "select group_concat(concat(id,title,body,dt,au) order by id) from ft"}
        Dim r = c.ExecuteReader() : r.Read()
        H.Eq(TableAfter, r(0), "table")
        r.Close()
    End Sub

    Public Sub TestPublishTargetAndArticles()
        MakeTable()
        Dim f = H.Main
        f.TabControl1.SelectedIndex = 4
        H.NodeClick(f.TreeView4, 2)
        f.TextBox45.Text = "127.0.0.1" : f.TextBox47.Text = "3306" : f.TextBox46.Text = "free" : f.TextBox44.Text = "free123" : f.TextBox43.Text = "freetest"
        f.Button59.PerformClick()
        f.ComboBox36.SelectedItem = "ft"
        f.Button58.PerformClick()
        ' Seven items means six columns plus a blank, so the date, source and author combos (38,
        ' 39, 37) can stay unmapped. The title combo (41) has no blank.
        H.Eq("id title body dt src au |7|7|6", Items(f.ComboBox37) & "|" & f.ComboBox38.Items.Count & "|" & f.ComboBox39.Items.Count & "|" & f.ComboBox41.Items.Count, "blank only in 37-39")
        f.ComboBox41.Text = "title" : f.ComboBox40.Text = "body" : f.ComboBox39.Text = "dt" : f.ComboBox38.Text = "src" : f.ComboBox37.Text = "au"
        ' Index 0 with a limit of 2 gives ids 3, 2. Row 2's NULL source shows as empty in
        ' Preview2.
        f.ComboBox35.Text = "id" : f.ComboBox74.SelectedIndex = 0 : f.TextBox76.Text = "2"
        H.Eq(Preview2, Preview(f.Button13), "preview desc, limit 2")
        ReopenFails(f.Button59, f.TextBox44, f.Button58)
        ' One old article and one stamped now, both in class 发布My. The 今天 filter must list only
        ' 新文.
        DbFun.db_do("insert into content (title, cls, adddt) values ('旧文', '发布My', '2000-01-01 00:00:00'), ('新文', '发布My', '" & Now.ToString("yyyy-MM-dd HH:mm:ss") & "')")
        ' Leaving the tab and returning reloads the class list, so 发布My is selectable.
        f.TabControl1.SelectedIndex = 0 : f.TabControl1.SelectedIndex = 4
        f.ComboBox43.SelectedItem = "发布My" : f.ComboBox42.Text = "今天"
        f.Button63.PerformClick()
        H.Eq("新文", Titles(f.ListView9), "today's article of the class")
        f.Button62.PerformClick()
        f.Button61.PerformClick()
        ' After Button62 and Button61, the listed article is gone from both the list and content,
        ' while 旧文 remains.
        H.Check(f.ListView9.Items.Count = 0 AndAlso DbFun.db_check("select id from content where cls = '发布My' and title <> '新文'"), "listed one deleted")
        f.Button60.PerformClick()
        H.Said("免费版不支持此功能")
    End Sub
End Class

' What the MariaDB and SQL Server stand-in tests share.
Friend Module DbTest
    ' Table ft with three Chinese titles (ids 1..3).
    Friend Const Table = "create table ft (id int primary key, title varchar(50), body text, dt varchar(20), src varchar(20), au varchar(20));" &
        "insert into ft values (1, '春天的故事', '一', '2020-01-01', '新华网', '张三'), (2, '夏日长', '二', '2020-02-02', null, '李四'), (3, '秋风起', '三', '2020-03-03', '人民网', '王五')"
    ''' <summary>
    ''' Each entry is title, content, then the id from the row's Tag, for ids 3 and 2.
    ''' </summary>
    Friend Const Desc2 = "秋风起 三 3|夏日长 二 2"
    ''' <summary>
    ''' The two spaces come from row 2's NULL source.
    ''' </summary>
    Friend Const Preview2 = "3 秋风起 三 2020-03-03 人民网 王五|2 夏日长 二 2020-02-02  李四"

    ' Clicks btn with the boxes empty, then fills them one by one: each click names the next missing field, once.
    Friend Sub Missing(ByVal btn As Button, ByVal boxes As TextBox(), ByVal vals As String(), ByVal said As String())
        For Each b In boxes : b.Text = "" : Next
        For i = 0 To 3
            btn.PerformClick()
            H.Said("必须设置数据库" & said(i))
            boxes(i).Text = vals(i)
        Next
        ' Expects H.Msgs to be empty before the first click, so that four clicks give exactly four
        ' messages.
        H.Eq(4, H.Msgs.Count, "one message a click")
    End Sub

    ' A scheme 表方案 replacing 秋风, 春天, 一, 二 and 三 in titles and contents, shown in the combos of
    ' 批量伪原创's source page (3 SQL Server, 4 MySQL).
    Friend Function TableScheme(ByVal page As Integer) As Free.MainForm
        ' The lookup by title adds the scheme and its replacements only once per database.
        If Not DbFun.db_check("select id from wyc where title = '表方案'") Then
            DbFun.db_do("insert into wyc (title, rpcontent, rptitle) values ('表方案', 1, 1)")
            DbFun.db_do("insert into badkws (kws, rpkws) values ('秋风', '秋雨'), ('春天', '春日'), ('一', '壹'), ('二', '贰'), ('三', '叁')")
        End If
        Dim f = H.Main
        f.TabControl1.SelectedIndex = 0 : f.TabControl1.SelectedIndex = 1 : f.TabControl1.SelectedIndex = 3 ' 伪原创 reloads the scheme combos
        H.NodeClick(f.TreeView3, page)
        Return f
    End Function

    ' With the fetched rows of ft (ids 3, 2, 1): the run with nothing checked, then on ids 3 and 1; the rows after it.
    Friend Function TableWyc(ByVal lv As ListView, ByVal cb As ComboBox, ByVal btn As Button) As String
        ' Unchecking every row first produces the "select at least one row" refusal.
        For Each it As ListViewItem In lv.Items : it.Checked = False : Next
        btn.PerformClick() : H.Said("请至少选择一条数据！")
        ' The rows were fetched in descending order, so items 0 and 2 are ids 3 and 1.
        lv.Items(0).Checked = True : lv.Items(2).Checked = True
        ' 秋风起 becomes 秋雨起 with 三 becoming 叁, and 春天的故事 becomes 春日的故事 with 一 becoming 壹. Row 2
        ' stays unchecked and unchanged.
        cb.SelectedItem = "表方案" : btn.PerformClick() : H.Said("伪原创完成，共处理 2 条！")
        Return Rows(lv)
    End Function
    Friend Const TableWycDone = "秋雨起 叁 3|夏日长 二 2|春日的故事 壹 1"
    ''' <summary>
    ''' The database rows are rewritten too. This reads in id order without src.
    ''' </summary>
    Friend Const TableAfter = "1春日的故事壹2020-01-01张三,2夏日长二2020-02-02李四,3秋雨起叁2020-03-03王五"

    ' Clicks the test button and returns TestDb's rows once it has loaded them.
    Friend Function Preview(ByVal btn As Button) As String
        Dim got As String = Nothing
        H.OnDialog(Sub(d)
                       Dim t = CType(d, Free.TestDb)
                       Try
                           H.Wait(Function() t.Label2.Text = "数据加载完毕!", 10)
                           got = Rows(t.ListView7)
                       Catch
                       End Try
                       d.Close() : d.Tag = Nothing ' TestDb is one instance: let H answer its next showing too
                   End Sub)
        btn.PerformClick()
        H.Check(got IsNot Nothing, "TestDb loaded")
        Return got
    End Function

    Friend Function Titles(ByVal lv As ListView) As String
        Return String.Join(" ", lv.Items.Cast(Of ListViewItem).Select(Function(x) x.Text))
    End Function

    Friend Function Items(ByVal c As ComboBox) As String
        ' A blank item adds a trailing space, as the column checks expect.
        Return String.Join(" ", c.Items.Cast(Of Object))
    End Function

    ' Rows as "text subitems… tag", joined by |.
    Friend Function Rows(ByVal lv As ListView) As String
        ' The sub-items are late-bound through Object, and the Tag is appended only when set.
        Return String.Join("|", lv.Items.Cast(Of ListViewItem).Select(Function(x) String.Join(" ", x.SubItems.Cast(Of Object).Select(Function(s) s.Text)) & If(x.Tag Is Nothing, "", " " & x.Tag)))
    End Function
End Module
