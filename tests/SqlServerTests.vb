' Exercises the SQL Server source of 批量伪原创 (TreeView3 node 3) and the SQL Server target of 发布
' against a server process on port 14331. Each test wraps its work in a StandIn. A StandIn builds
' a new database file holding Table, serves it with the sa login and removes it on Dispose, so no
' test sees another's rows.
Imports Free.LinkBase

' 批量伪原创 → SQLServer批量 and 发布 → 发布至SQLserver against the stand-in (stubs/SqlServer) on 127.0.0.1,14331.
Public Class SqlServerTests
    ''' <summary>
    ''' Host and port in the comma form that SqlClient uses for a TCP port.
    ''' </summary>
    Const Server = "127.0.0.1,14331"

    ' The stand-in holding Table in a new database file; Dispose stops it.
    Private Class StandIn
        Implements IDisposable
        ReadOnly db As String = Path.GetTempFileName(), p As Process
        Sub New()
            Dim run = Function(a As String) H.StartStub("SqlServer/bin/Debug/net48/SqlServer.exe", a)
            ' A one-shot run with --exec first writes Table into the file and is waited out. The
            ' serving process then starts on that same file.
            run("--exec " & db & " """ & Table & """").WaitForExit()
            p = run("14331 sa Passw0rd " & db)
            ' Reading the first output line blocks until the server has printed it, so no test
            ' connects before the server is listening.
            p.StandardOutput.ReadLine() ' listening on …
        End Sub
        Sub Dispose() Implements IDisposable.Dispose
            p.Kill() : p.WaitForExit() : File.Delete(db)
            SqlClient.SqlConnection.ClearAllPools() ' the next stand-in is a new server
        End Sub
    End Class

    Public Sub TestSourceOpenColumnsRows()
        Using New StandIn()
            Dim f = H.Main
            f.TabControl1.SelectedIndex = 3
            H.NodeClick(f.TreeView3, 3)
            ' The four boxes, their values and their field names line up by position. "bad" is the
            ' password that fails on the next click.
            Missing(f.Button68, {f.TextBox49, f.TextBox48, f.TextBox50, f.TextBox51}, {Server, "sa", "bad", "freetest"}, {"服务器地址", "用户名", "用户密码", "名称"})
            f.Button68.PerformClick()
            H.Said("打开数据库失败") : H.Said("Login failed for user 'sa'")
            f.TextBox50.Text = "Passw0rd"
            f.Button68.PerformClick()
            H.Eq("ft", Items(f.ComboBox47), "tables")
            f.Button67.PerformClick()
            H.Eq("au body dt id src title", Items(f.ComboBox52), "columns")
            ' Using title as both the title column and the ordering column gives the 不能又相同
            ' refusal. Switching the ordering to id, with 2 rows and the first order choice,
            ' yields Desc2.
            f.ComboBox46.SelectedItem = "title" : f.ComboBox45.SelectedItem = "body" : f.ComboBox52.SelectedItem = "title"
            f.Button66.PerformClick()
            H.Said("不能又相同")
            f.ComboBox52.SelectedItem = "id" : f.TextBox69.Text = "2" : f.ComboBox3.SelectedIndex = 0
            f.Button66.PerformClick()
            H.Said("共获取 2 条数据！")
            H.Eq(Desc2, Rows(f.ListView10), "desc, top 2")
            f.Button64.PerformClick()
            H.Eq(2, f.ListView10.CheckedItems.Count, "all checked")
        End Using
    End Sub

    Public Sub TestBatchWyc()
        Using New StandIn()
            Dim f = TableScheme(3)
            f.TextBox49.Text = Server : f.TextBox48.Text = "sa" : f.TextBox50.Text = "Passw0rd" : f.TextBox51.Text = "freetest"
            f.Button68.PerformClick() : f.Button67.PerformClick()
            f.ComboBox46.SelectedItem = "title" : f.ComboBox45.SelectedItem = "body" : f.ComboBox52.SelectedItem = "id" : f.TextBox69.Text = "0"
            f.Button66.PerformClick()
            H.Eq(TableWycDone, TableWyc(f.ListView10, f.ComboBox44, f.Button94), "rows")
            Dim c As New SqlClient.SqlCommand("select group_concat(id||title||body||dt||au, ',') from ft", BaseFun.sqlserverConn)
            H.Eq(TableAfter, c.ExecuteScalar(), "table")
        End Using
    End Sub

    Public Sub TestPublishTargetAndArticles()
        Dim f = H.Main
        Using New StandIn()
            f.TabControl1.SelectedIndex = 4
            H.NodeClick(f.TreeView4, 1)
            f.TextBox40.Text = Server : f.TextBox39.Text = "sa" : f.TextBox41.Text = "Passw0rd" : f.TextBox42.Text = "freetest"
            f.Button57.PerformClick()
            H.Eq("ft", Items(f.ComboBox27), "tables")
            f.Button56.PerformClick()
            ' There are six columns each. The trailing space in the joined text is a blank entry,
            ' which gives ComboBox28 to ComboBox30 seven items against six in ComboBox32.
            H.Eq("au body dt id src title |7|7|6", Items(f.ComboBox28) & "|" & f.ComboBox29.Items.Count & "|" & f.ComboBox30.Items.Count & "|" & f.ComboBox32.Items.Count, "blank only in 28-30")
            f.ComboBox32.Text = "title" : f.ComboBox31.Text = "body" : f.ComboBox30.Text = "dt" : f.ComboBox29.Text = "src" : f.ComboBox28.Text = "au"
            f.ComboBox34.Text = "id" : f.ComboBox73.SelectedIndex = 0 : f.TextBox75.Text = "2"
            H.Eq(Preview2, Preview(f.Button55), "preview desc, top 2")
        End Using
        ' These rows are inserted after the Using block, so the server is already gone and only
        ' the local content table is involved. 丙文 sits in another class.
        DbFun.db_do("insert into content (title, cls) values ('甲文', '发布SQL'), ('乙文', '发布SQL'), ('丙文', '别类')")
        f.TabControl1.SelectedIndex = 0 : f.TabControl1.SelectedIndex = 4
        f.ComboBox26.SelectedItem = "发布SQL" : f.ComboBox25.Text = "所有时间"
        f.Button54.PerformClick()
        ' Two rows belong to 发布SQL; 乙文 was inserted after 甲文 and is listed first, and 丙文 is left
        ' out by class.
        H.Eq("乙文 甲文", Titles(f.ListView8), "class only, newest first")
        f.Button51.PerformClick()
        f.Button53.PerformClick()
        f.Button52.PerformClick()
        H.Check(H.Msgs.Count = 0 AndAlso f.ListView8.Items.Count = 0 AndAlso Not DbFun.db_check("select id from content where cls = '发布SQL'") AndAlso DbFun.db_check("select id from content where cls = '别类'"), "Button51 silent; the listed rows deleted")
    End Sub
End Class
