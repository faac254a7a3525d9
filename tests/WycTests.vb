' Tests 伪原创 through the main form: schemes (wyc), replacement words (badkws) and my keywords
' (mykws) are each added, edited, imported, exported and deleted. One article is then rewritten
' with a chosen scheme. Batches run over the local store, a folder of text files, and a .mdb table
' opened through the connection that DbFun.NewConn returns. Page moves to a page and sets the
' shared f, NewDir resets the shared folder d, AddScheme saves a scheme in add mode, and LoadStore
' lists every stored article in ListView2.
Imports Free.LinkBase

' 伪原创: schemes, replacement words, my keywords, the one-article try and the batch runs.
Public Class WycTests
    ''' <summary>
    ''' These are shared between calls. Page sets f and NewDir sets d, so a test must call one of
    ''' them (AddScheme calls Page) before using either.
    ''' </summary>
    Private Shared f As Free.MainForm, d As String


    Private Shared Sub CheckOnly(lv As ListView, ParamArray t As String())
        For Each it As ListViewItem In lv.Items : it.Checked = t.Contains(it.Text) : Next
    End Sub

    Private Shared Function Col(lv As ListView, i As Integer) As String
        Return String.Join(",", lv.Items.Cast(Of ListViewItem).Select(Function(x) x.SubItems(i).Text))
    End Function

    ' A new folder d.
    Private Shared Sub NewDir()
        ' d is one fixed folder, so its contents from any earlier test are wiped. Creating 子目录
        ' also creates d itself.
        d = Path.Combine(Path.GetTempPath(), "wyctests")
        If Directory.Exists(d) Then Directory.Delete(d, True)
        Directory.CreateDirectory(d & "/子目录")
    End Sub

    ' The 伪原创 tab's page p (0 schemes, 1 my keywords, 2 replacement words), or 批量伪原创's source p - 10.
    Private Shared Sub Page(p As Integer)
        f = H.Main
        ' In this single-line If, each branch runs both statements after its Then or Else. A p of
        ' 10 or more selects tab 3 and node p - 10, and a lower p selects tab 1 and page p of
        ' TabControl2.
        If p >= 10 Then f.TabControl1.SelectedIndex = 3 : H.NodeClick(f.TreeView3, p - 10) Else f.TabControl1.SelectedIndex = 1 : f.TabControl2.SelectedIndex = p
    End Sub

    Private Shared Sub AddScheme(name As String, rptitle As Boolean, cls As String)
        Page(0) : H.Raise(f.Label132, "OnClick", EventArgs.Empty)
        ' CheckBox17 is on only when a class is given, and Button76 adds that class to ListView13
        ' before Button75 saves.
        f.TextBox60.Text = name : f.CheckBox14.Checked = rptitle : f.CheckBox17.Checked = cls <> ""
        f.ComboBox55.Text = cls : f.Button76.PerformClick() : f.Button75.PerformClick() : H.Said("添加成功！")
    End Sub

    Private Shared Sub LoadStore()
        Page(10) : f.ComboBox4.Text = "所有分类" : f.ComboBox10.Text = "所有时间" : f.Button7.PerformClick()
    End Sub

    Public Sub TestSchemes()
        Page(0)
        f.TextBox60.Text = "" : f.Button75.PerformClick() : H.Said("必须输入方案名称！")
        f.TextBox60.Text = "方案甲" : f.CheckBox13.Checked = False : f.CheckBox14.Checked = True : f.CheckBox17.Checked = True
        ' 类一 is offered twice but kept once. Removing ListView13 item 1 (类二) leaves 类一|类三, which
        ' is what gets saved; a kept duplicate would have left 类一 at the end as well.
        For Each s In {"类一", "类二", "类三", "类一"} : f.ComboBox55.Text = s : f.Button76.PerformClick() : Next
        f.ListView13.Items(1).Selected = True : f.Button79.PerformClick()
        f.Button75.PerformClick() : H.Said("添加成功！")
        ' The saved 0|1|1 lines up with CheckBox13 off and CheckBox14 and CheckBox17 on, followed
        ' by the classes joined by |.
        H.Eq("0|1|1|类一|类三", Q("select rpcontent||'|'||rptitle||'|'||usemykws||'|'||mykwsclass from wyc where title='方案甲'"), "saved")
        f.Button75.PerformClick() : H.Said("相同名称的方案已经存在！")
        H.Raise(f.Label132, "OnClick", EventArgs.Empty)
        H.Eq("|确定添加|False|0", f.TextBox60.Text & "|" & f.Button75.Text & "|" & f.ComboBox55.Enabled & "|" & f.ListView13.Items.Count, "cancelled")
        f.ListView12.SelectedItems.Clear() : f.Button74.PerformClick() : H.Said("请先选中要编辑的方案！")
        f.ListView12.Items(Row(f.ListView12, "方案甲")).Selected = True : f.Button74.PerformClick()
        H.Eq("方案甲|保存修改|False|True|类一,类三", f.TextBox60.Text & "|" & f.Button75.Text & "|" & f.CheckBox13.Checked & "|" & f.CheckBox14.Checked & "|" & Col(f.ListView13, 0), "loaded")
        f.TextBox60.Text = "方案乙" : f.Button75.PerformClick() : H.Said("修改成功！")
        ' The new name reaches ComboBox6 and the old one is gone from ComboBox59, so other pages'
        ' scheme lists follow the edit.
        H.Check(Row(f.ListView12, "方案甲") < 0 And f.ComboBox6.Items.Contains("方案乙") And Not f.ComboBox59.Items.Contains("方案甲"), "renamed")
        f.TabControl1.SelectedIndex = 0 : Page(0)
        ' Leaving the tab and returning reloads the lists, and ComboBox5 must not gain a second
        ' copy of each scheme.
        H.Eq(f.ListView12.Items.Count, f.ComboBox5.Items.Count, "no repeats")
        f.Button78.PerformClick() : H.Eq(f.ListView12.Items.Count, f.ListView12.CheckedItems.Count, "all checked")
        CheckOnly(f.ListView12, "方案乙") : H.Answer = DialogResult.Yes : f.Button77.PerformClick()
        H.Check(Q("select id from wyc where title='方案乙'") = "" And Not f.ComboBox22.Items.Contains("方案乙"), "deleted")
    End Sub

    Public Sub TestReplacementWords()
        Page(2) : NewDir()
        f.TextBox63.Text = "旧词" : f.TextBox64.Text = "" : f.Button91.PerformClick() : H.Said("原词和替换词都必须输入！")
        f.TextBox64.Text = "新词" : f.Button91.PerformClick() : H.Said("添加成功！")
        f.Button91.PerformClick() : H.Said("相同的替换词已经存在！")
        H.DoubleClick(f.ListView15, Row(f.ListView15, "旧词"))
        f.TextBox64.Text = "新词二" : f.Button91.PerformClick() : H.Said("修改成功！")
        H.Eq("新词二", Q("select rpkws from badkws where kws='旧词'"), "saved")
        H.Raise(f.Label157, "OnClick", EventArgs.Empty) : H.Eq("确定添加|", f.Button91.Text & "|" & f.TextBox63.Text, "cancelled")
        ' 旧词|新词二 already exists and 导入词|导入后 is new. The export below shows one line each, in
        ' kws|rpkws form.
        File.WriteAllText(d & "/in.txt", "旧词|新词二" & vbCrLf & "导入词|导入后")
        H.Choose(f.OpenFileDialog1, d & "/in.txt") : f.Button95.PerformClick() : H.Said("导入完成！")
        f.Button97.PerformClick() : H.Eq(f.ListView15.Items.Count, f.ListView15.CheckedItems.Count, "all checked")
        CheckOnly(f.ListView15, "旧词", "导入词")
        H.Choose(f.SaveFileDialog1, d & "/out.txt") : f.Button93.PerformClick() : H.Said("导出完成！")
        ' Lines are sorted before joining, so the file's line order does not matter.
        H.Eq("导入词|导入后,旧词|新词二", String.Join(",", File.ReadAllLines(d & "/out.txt").OrderBy(Function(x) x)), "exported")
        H.Answer = DialogResult.Yes : f.Button96.PerformClick()
        H.Eq("0", Q("select count(*) from badkws where kws in ('旧词','导入词')"), "deleted")
    End Sub

    Public Sub TestMyKeywords()
        Page(1) : NewDir()
        f.TextBox65.Text = "关键甲" : f.TextBox66.Text = "" : f.Button88.PerformClick() : H.Said("关键词和链接地址都必须输入！")
        ' An empty class is stored as 默认分类, as the reload shows.
        f.TextBox66.Text = "http://a.cn/" : f.ComboBox65.Text = "" : f.Button88.PerformClick() : H.Said("添加成功！")
        f.Button88.PerformClick() : H.Said("相同的关键词已经存在！")
        H.DoubleClick(f.ListView14, Row(f.ListView14, "关键甲"))
        H.Eq("http://a.cn/|默认分类", f.TextBox66.Text & "|" & f.ComboBox65.Text, "loaded")
        f.TextBox66.Text = "http://b.cn/" : f.ComboBox65.Text = "类K" : f.Button88.PerformClick() : H.Said("修改成功！")
        H.Check(f.ComboBox64.Items.Contains("类K"), "class combo")
        H.Raise(f.Label154, "OnClick", EventArgs.Empty) : H.Eq("确定添加|", f.Button88.Text & "|" & f.txtmykwsid.Text, "cancelled")
        File.WriteAllText(d & "/in.txt", "关键甲|http://x.cn/|类X" & vbCrLf & "关键乙|http://c.cn/")
        H.Choose(f.OpenFileDialog1, d & "/in.txt") : f.Button87.PerformClick() : H.Said("导入完成！")
        CheckOnly(f.ListView14) : f.Button82.PerformClick() : H.Said("请至少选择一条记录导出！")
        CheckOnly(f.ListView14, "关键甲", "关键乙")
        H.Choose(f.SaveFileDialog1, d & "/out.txt") : f.Button82.PerformClick() : H.Said("导出完成！")
        H.Eq("关键乙|http://c.cn/|默认分类,关键甲|http://b.cn/|类K", String.Join(",", File.ReadAllLines(d & "/out.txt")), "exported")
        f.Button86.PerformClick() : f.ComboBox64.Text = "类M" : f.Button89.PerformClick() : H.Said("更改分类成功！")
        ' group_concat with '|' gives 类M|类M for the two keywords matched by 关键_ (one character
        ' after 关键), and the class box is closed after the change.
        H.Eq("类M|类M|False", Q("select group_concat(class,'|') from mykws where kws like '关键_'") & "|" & f.GroupBox27.Visible, "class changed")
        f.Button86.PerformClick() : f.Button89.PerformClick() : H.Said("请至少选中一条记录进行操作！")
        f.Button90.PerformClick() : H.Check(Not f.GroupBox27.Visible, "class box hidden")
        f.Button84.PerformClick() : H.Eq(f.ListView14.Items.Count, f.ListView14.CheckedItems.Count, "all checked")
        CheckOnly(f.ListView14, "关键甲", "关键乙") : H.Answer = DialogResult.Yes : f.Button83.PerformClick()
        H.Eq("0", Q("select count(*) from mykws where kws like '关键_'"), "deleted")
    End Sub

    Public Sub TestTryOneArticle()
        DbFun.db_do("insert into badkws (kws,rpkws) values ('试原词','试新词')")
        DbFun.db_do("insert into mykws (kws,url,class) values ('链接词','http://k.cn/','试用类')")
        ' The title attribute also holds 试原词, so the result shows whether a replacement touches
        ' text inside tags.
        DbFun.db_do("insert into content (title,content) values ('试原词标题','<p title=""试原词"">试原词和链接词</p>')")
        AddScheme("试用方案", False, "试用类") : AddScheme("试用标题方案", True, "")
        ' An empty TextBox61 and a Nothing Tag on WebBrowser2 mean no original is loaded, which
        ' Button81 refuses.
        f.TextBox61.Text = "" : f.WebBrowser2.Tag = Nothing : f.Button81.PerformClick() : H.Said("请先双击批量伪原创列表中的文章载入原文！")
        LoadStore() : H.DoubleClick(f.ListView2, Row(f.ListView2, "试原词标题"))
        H.Eq("1|试原词标题", f.TabControl1.SelectedIndex & "|" & f.TextBox61.Text, "original pane")
        f.ComboBox59.Text = "" : f.Button81.PerformClick() : H.Said("请选择伪原创方案！")
        f.ComboBox59.Text = "试用方案" : f.Button81.PerformClick()
        H.Eq("试原词标题|<p title=""试原词"">试新词和<a href=""http://k.cn/"">链接词</a></p>", f.TextBox62.Text & "|" & f.WebBrowser3.Tag, "content only")
        H.Check(File.ReadAllText(Application.StartupPath & "/HTMLedit/wycnew.htm").Contains("试新词和<a"), "shown page")
        f.ComboBox59.Text = "试用标题方案" : f.Button81.PerformClick()
        ' With no class chosen, 链接词 stays plain text, while the title's 试原词 becomes 试新词.
        H.Eq("试新词标题|<p title=""试原词"">试新词和链接词</p>", f.TextBox62.Text & "|" & f.WebBrowser3.Tag, "title too")
    End Sub

    Public Sub TestBatch()
        DbFun.db_do("insert into badkws (kws,rpkws) values ('批量词','换后词')")
        DbFun.db_do("insert into content (title,content) values ('批量词一','含批量词'),('批量词二','含批量词')")
        AddScheme("批量方案", True, "") : NewDir()
        LoadStore() : CheckOnly(f.ListView2) : f.Button8.PerformClick() : H.Said("请至少选择一条数据！")
        CheckOnly(f.ListView2, "批量词一", "批量词二") : f.ComboBox5.Text = "" : f.Button8.PerformClick() : H.Said("请选择伪原创方案！")
        f.ComboBox5.Text = "批量方案" : f.Button8.PerformClick() : H.Said("共处理 2 条！")
        ' '换后词_' matches 换后词 plus one character, so both rewritten titles (换后词一, 换后词二) must also
        ' carry the content 含换后词.
        H.Eq("2|就绪", Q("select count(*) from content where title like '换后词_' and content='含换后词'") & "|" & f.status1.Text, "local store")
        Page(11) : File.WriteAllText(d & "/甲.txt", "批量词甲") : File.WriteAllText(d & "/子目录/乙.txt", "批量词乙")
        f.TextBox37.Text = "" : f.Button42.PerformClick() : H.Said("请先选择文章所在的文件夹！")
        H.Choose(f.FolderBrowserDialog1, d) : H.Raise(f.TextBox37, "OnClick", EventArgs.Empty) : f.Button42.PerformClick()
        ' Two files are listed, one of them in 子目录, so subfolders are read as well.
        H.Eq(2, f.ListView6.Items.Count, "files listed")
        H.DoubleClick(f.ListView6, Row(f.ListView6, "甲")) : H.Eq("甲|批量词甲", f.TextBox61.Text & "|" & f.WebBrowser2.Tag, "file shown")
        Page(11) : CheckOnly(f.ListView6, "甲", "乙") : f.ComboBox22.Text = "批量方案" : f.Button44.PerformClick() : H.Said("共处理 2 条！")
        ' The files are rewritten in place, each keeping its name.
        H.Eq("换后词甲|换后词乙", File.ReadAllText(d & "/甲.txt") & "|" & File.ReadAllText(d & "/子目录/乙.txt"), "files")
        Dim c As Object = DbFun.NewConn(), p As String = d & "/user.mdb"
        File.WriteAllBytes(p, New Byte() {}) : c.ConnectionString = "Data Source=" & p : c.Open()
        ' The command type is taken from the connection's own assembly and called late-bound
        ' through Object. Two statements in one text create art and insert two rows.
        Activator.CreateInstance(c.GetType().Assembly.GetType("System.Data.OleDb.OleDbCommand"), "create table art(aid integer primary key, t text, body text);" &
            "insert into art values(1,'批量词A','批量词a'),(2,'批量词B','批量词b')", c).ExecuteNonQuery()
        c.Close()
        Page(12) : f.TextBox5.Text = p : f.CheckBox7.Checked = False : f.Button10.PerformClick() : f.Button11.PerformClick()
        f.ComboBox8.Text = "t" : f.ComboBox9.Text = "body" : f.ComboBox68.Text = "aid" : f.TextBox72.Text = "0" : f.Button39.PerformClick()
        ' Row 0 is 批量词B, the aid 2 row, so rows come back ordered by aid with the higher one
        ' first.
        H.DoubleClick(f.ListView3, 0) : H.Eq("批量词B", f.TextBox61.Text, "row shown")
        Page(12) : CheckOnly(f.ListView3, "批量词A", "批量词B") : f.ComboBox6.Text = "批量方案" : f.Button41.PerformClick() : H.Said("共处理 2 条！")
        ' After the batch, the same listing shows the titles and bodies rewritten, in that order.
        f.Button39.PerformClick() : H.Eq("换后词B,换后词A|换后词b,换后词a", Col(f.ListView3, 0) & "|" & Col(f.ListView3, 1), "access table")
    End Sub
End Class
