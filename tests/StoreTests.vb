' Drives the local store through its tabs, reading both the lists and the tables behind them. It
' covers keywords in ctkws and rules in spiderule, including rule export and import as files. It
' covers articles in content with filtering, editing, reclassing, export and deletion, and the
' lists each tab loads when entered. CheckOnly with no texts unchecks every row, Sec picks a
' section of the 采集 tab, and NewDir gives each call its own temp folder.
Imports Free.LinkBase

' Local store: keywords, rules, rule files, collected articles and the lists the tabs load.
Public Class StoreTests


    Private Shared Function Texts(lv As ListView) As String
        Return String.Join(",", lv.Items.Cast(Of ListViewItem).Select(Function(x) x.Text))
    End Function

    Private Shared Sub CheckOnly(lv As ListView, ParamArray texts As String())
        For Each it As ListViewItem In lv.Items : it.Checked = texts.Contains(it.Text) : Next
    End Sub

    Private Shared Sub Click(b As Button, said As String)
        b.PerformClick() : H.Said(said)
    End Sub

    ' 全选 checks every row and becomes 取消全选; a second click undoes both.
    Private Shared Sub SelAll(b As Button, lv As ListView)
        b.PerformClick() : H.Check(lv.CheckedItems.Count = lv.Items.Count And b.Text = "取消全选", "all checked")
        b.PerformClick() : H.Check(lv.CheckedItems.Count = 0 And b.Text = "全选", "none checked")
    End Sub

    ' The 采集 tab's section n (0 智能采集, 1 规则采集, 2 采集数据管理).
    Private Shared Function Sec(n As Integer) As Free.MainForm
        H.Main.TabControl1.SelectedIndex = 2 : H.NodeClick(H.Main.TreeView1, n)
        Return H.Main
    End Function

    ''' <summary>
    ''' Now.Ticks in the name makes each call's folder distinct; callers delete it when done.
    ''' </summary>
    Private Shared Function NewDir() As String
        Return Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "storetests" & Now.Ticks)).FullName
    End Function

    Public Sub TestKeywords()
        Dim f = Sec(0)
        f.txtkw.Text = "" : Click(f.Button1, "必须输入关键词")
        f.txtkw.Text = "skw" : f.txtmaxnum.Text = "x" : Click(f.Button1, "必须输入数字")
        f.txtmaxnum.Text = "" : f.source2.Checked = True : Click(f.Button1, "添加成功")
        ' Submitting an empty amount fills txtmaxnum with 10.
        H.Eq("10", f.txtmaxnum.Text, "empty amount")
        ' The same keyword and source are refused a second time, but switching to source1 lets skw
        ' in again, as one row per source.
        Click(f.Button1, "已经存在")
        f.source1.Checked = True : Click(f.Button1, "添加成功")
        f.txtruleid.Text = "r"
        H.DoubleClick(f.ListView22, Row(f.ListView22, "skw"))
        H.Eq("r|修改采集关键词", f.txtruleid.Text & "|" & f.GroupBox3.Text, "edit mode")
        f.source1.Checked = True : Click(f.Button1, "已经存在") ' the 博客 row moved onto the 新闻 one
        f.txtkw.Text = "skw2" : f.txtmaxnum.Text = "5" : Click(f.Button1, "修改成功")
        ' SubItems(2) is the amount column, which now reads 5.
        H.Eq("5", f.ListView22.Items(Row(f.ListView22, "skw2")).SubItems(2).Text, "saved row")
        H.Raise(f.Label55, "OnClick", EventArgs.Empty)
        H.Eq("添加采集关键词|确定添加|", f.GroupBox3.Text & "|" & f.Button1.Text & "|" & f.txtkw.Text, "cancelled")
        SelAll(f.Button2, f.ListView22)
        CheckOnly(f.ListView22, "skw2", "skw") : f.Button3.PerformClick()
        H.Check(Row(f.ListView22, "skw2") < 0 And Q("select id from ctkws where kw='skw2'") = "", "deleted")
    End Sub

    ' UrlList adds the typed addresses, removes the selected ranged one; 确定 writes both lists back.
    Private Shared Sub EditUrls(remove As Integer, ParamArray urls As String())
        H.OnDialog(Sub(d)
                       Dim u As Free.UrlList = d
                       For Each s In urls : u.TextBox1.Text = s : u.Button1.PerformClick() : Next
                       u.ListBox2.SelectedIndex = remove : u.Button2.PerformClick()
                       u.Button3.PerformClick()
                   End Sub)
    End Sub

    Public Sub TestRules()
        Dim f = Sec(1)
        H.Raise(f.Label53, "OnClick", EventArgs.Empty)
        ' boxes and said line up by index. Before boxes(i) is filled, Button29 is clicked and
        ' paired with said(i), so each message names the first empty field, and the empty entries
        ' at 3, 5 and 7 have no message of their own. At i = 8, TextBox11 already holds "<7>"
        ' while TextBox12 is still empty, which gives 不能有一个为空.
        Dim boxes = {f.TextBox8, f.TextBox9, f.TextBox10, f.TextBox15, f.TextBox13, f.TextBox21, f.TextBox20, f.TextBox11, f.TextBox12}
        Dim said = {"必须输入规则名称", "文章列表网址不能为空", "未设置文章内容页网址规则", "", "未设置文章标题规则", "", "未设置文章内容规则", "", "不能有一个为空"}
        f.CheckBox4.Checked = True
        H.Check(f.TextBox11.Enabled And f.TextBox12.Enabled, "block fields on")
        For i = 0 To 8
            If said(i) <> "" Then Click(f.Button29, said(i))
            If i = 1 Then
                ' At i = 1 the URL list is filled. The ranged entry at ListBox2 index 0,
                ' x_(0-1-2), is removed, leaving a.html and three ranges.
                EditUrls(0, "a.html", "x_(0-1-2)", "l_[#].html(0-1-3-1-false)", "l_[#].html(0-8-10-1-true)", "l_[#](1-65-67)")
                f.Button25.PerformClick()
            End If
            boxes(i).Text = If(i = 0, "srule", "<" & i & ">")
        Next
        Click(f.Button29, "添加规则成功")
        Dim shown As String = ""
        H.OnDialog(Sub(d)
                       shown = String.Join(",", CType(d, Free.TestRule).TreeView1.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text))
                       d.Close()
                   End Sub)
        f.Button28.PerformClick()
        ' The expansion traced: (0-1-3-1-false) gives 1 to 3, and (0-8-10-1-true) pads to two
        ' digits as 08, 09, 10. (1-65-67) gives A to C. x_(0-1-2) is absent because it was
        ' removed.
        H.Eq("a.html,l_1.html,l_2.html,l_3.html,l_08.html,l_09.html,l_10.html,l_A,l_B,l_C", shown, "TestRule")
        H.DoubleClick(f.ListView4, Row(f.ListView4, "srule"))
        ' ListView5 holds a.html and the three ranges, and item 3, the (1-65-67) one, is 多页.
        H.Eq("保存修改|<7>|4|多页", f.Button29.Text & "|" & f.TextBox11.Text & "|" & f.ListView5.Items.Count & "|" & f.ListView5.Items(3).SubItems(1).Text, "loaded")
        ' Removing ranged index 2 drops the (1-65-67) entry and adds b.html. Row 0, a.html, is
        ' then selected and Button26 clicked, after which a.html is gone from ListView5.
        EditUrls(2, "b.html")
        H.DoubleClick(f.ListView5, 0)
        f.TabControl6.SelectedIndex = 1 : f.ListView5.Items(0).Selected = True : f.Button26.PerformClick()
        H.Eq("b.html,l_[#].html(0-1-3-1-false),l_[#].html(0-8-10-1-true)", Texts(f.ListView5), "ListView5")
        ' A value containing a double quote (a"b) is saved under a new title and reloads
        ' unchanged.
        f.TextBox8.Text = "srule2" : f.TextBox19.Text = "a""b"
        Click(f.Button29, "保存成功")
        H.DoubleClick(f.ListView4, Row(f.ListView4, "srule2"))
        H.Eq("a""b|3", f.TextBox19.Text & "|" & f.ListView5.Items.Count, "saved")
        H.Raise(f.Label53, "OnClick", EventArgs.Empty)
        H.Eq("确定添加|添加采集规则|0", f.Button29.Text & "|" & f.GroupBox13.Text & "|" & f.ListView5.Items.Count, "cancelled")
        H.Check(Not f.TextBox11.Enabled And Not f.TextBox12.Enabled, "block fields off")
        SelAll(f.Button24, f.ListView4)
        CheckOnly(f.ListView4, "srule2") : H.Answer = DialogResult.Yes : f.Button23.PerformClick()
        H.Check(Row(f.ListView4, "srule2") < 0 And Q("select id from spiderule where title='srule2'") = "", "deleted")
    End Sub

    Public Sub TestRuleFiles()
        ' cols lists every spiderule column except id. Each value starts as the quoted '<name>' of
        ' its column, then four positions get fixed values, with the address field holding two
        ' lines joined by CRLF.
        Dim cols = Q("select group_concat(name) from pragma_table_info('spiderule') where name<>'id'")
        ' all joins every column with '|', so one string compares the whole row before and after
        ' the round trip.
        Dim v = cols.Split(","c).Select(Function(c) "'<" & c & ">'").ToArray(), all = "select " & cols.Replace(",", "||'|'||") & " from spiderule where title='规则文件'"
        v(0) = "'规则文件'" : v(3) = "30" : v(5) = "'a.html' || char(13,10) || 'b_(0-1-2-1-false)'" : v(20) = "2"
        DbFun.db_do("insert into spiderule (" & cols & ") values (" & String.Join(",", v) & ")")
        Dim before = Q(all), f = Sec(1), dir = NewDir()
        CheckOnly(f.ListView4, "规则文件")
        H.Choose(f.FolderBrowserDialog1, dir) : Click(f.Button16, "导出完成")
        DbFun.db_do("delete from spiderule where title='规则文件'")
        H.Choose(f.FolderBrowserDialog1, dir) : Click(f.Button27, "成功导入1条数据")
        ' Line breaks are stripped on both sides, so the two-line address field compares
        ' regardless of the line ending the file round trip leaves.
        H.Eq(before.Replace(vbCrLf, ""), Q(all).Replace(vbCrLf, ""), "every field")
        H.Check(Row(f.ListView4, "规则文件") >= 0, "listed")
        ' A rule file saved as UTF-16 reads as text with NULs, which the insert refuses: not counted or listed.
        File.WriteAllText(Path.Combine(dir, "坏规则.txt"), File.ReadAllText(Path.Combine(dir, "规则文件.txt")), Text.Encoding.Unicode)
        H.Choose(f.FolderBrowserDialog1, dir) : Click(f.Button27, "成功导入0条数据")
        H.Check(Row(f.ListView4, "坏规则") < 0, "not listed")
        Directory.Delete(dir, True)
    End Sub

    Public Sub TestArticles()
        ' Three articles are inserted: 文甲 now in 存储类, 文乙 ten days old with an empty class, and 文丙
        ' two days old in 存储类.
        For Each a In {"'文甲','<p>正文</p>','存储类',datetime('now','localtime')", "'文乙','','',datetime('now','-10 days')", "'文丙','','存储类',datetime('now','-2 days')"}
            DbFun.db_do("insert into content (title,content,cls,adddt) values (" & a & ")")
        Next
        Dim f = Sec(2)
        H.Check(f.ComboBox17.Items.Contains("存储类") And f.ComboBox1.Items.Contains("默认分类"), "classes")
        f.ComboBox17.Text = "存储类" : f.ComboBox2.Text = "所有时间" : f.Button14.PerformClick()
        H.Eq("文丙,文甲", Texts(f.ListView1), "by class")
        ' 文乙, which has an empty class, shows under 默认分类 but drops out once the range is 最近一周,
        ' being ten days old.
        f.ComboBox17.Text = "默认分类" : f.Button14.PerformClick() : H.Check(Row(f.ListView1, "文乙") >= 0, "default class")
        f.ComboBox2.Text = "最近一周" : f.Button14.PerformClick() : H.Check(Row(f.ListView1, "文乙") < 0, "time range")
        f.ComboBox17.Text = "所有分类" : f.Button14.PerformClick()
        H.DoubleClick(f.ListView1, Row(f.ListView1, "文甲"))
        H.Eq("文甲", f.TextBox2.Text, "shown")
        H.Check(File.ReadAllText(Path.Combine(Application.StartupPath, "HTMLedit", "blankpage2.htm")).Contains("<p>正文</p>"), "preview")
        f.TextBox2.Text = "" : Click(f.Button36, "必须输入文章标题")
        f.TextBox2.Text = "文丙" : Click(f.Button36, "已经存在")
        f.TextBox2.Text = "文甲:改" : f.TextBox23.Text = "作者" : Click(f.Button36, "修改成功")
        ' SubItems(3) holds the author, and both the list and the database carry the new 作者.
        H.Eq("作者|作者", f.ListView1.Items(Row(f.ListView1, "文甲:改")).SubItems(3).Text & "|" & Q("select author from content where title='文甲:改'"), "saved")
        f.Button15.PerformClick() : H.Check(f.GroupBox16.Visible, "class box")
        f.Button37.PerformClick() : H.Check(Not f.GroupBox16.Visible, "class box hidden")
        f.Button15.PerformClick() : CheckOnly(f.ListView1) : Click(f.Button38, "请至少选中一条记录")
        CheckOnly(f.ListView1, "文甲:改", "文丙")
        ' Both checked articles move, so 存储类二 counts 2.
        f.ComboBox1.Text = "存储类二" : Click(f.Button38, "更改分类成功")
        H.Eq("2", Q("select count(*) from content where cls='存储类二'"), "class")
        Dim dir = NewDir()
        H.Choose(f.FolderBrowserDialog1, dir) : Click(f.Button35, "导出完成")
        ' The colon in 文甲:改 becomes an underscore in the file name, and the file holds the article
        ' content.
        H.Eq("<p>正文</p>", BaseFun.LoadFile(Path.Combine(dir, "文甲_改.txt")), "exported")
        H.Eq(2, Directory.GetFiles(dir).Length, "one file each")
        Directory.Delete(dir, True)
        CheckOnly(f.ListView1) : Click(f.Button35, "请至少选择一条数据")
        SelAll(f.Button19, f.ListView1)
        ' With H.Answer at No, 文丙 stays; at Yes, it leaves both the list and content.
        CheckOnly(f.ListView1, "文丙") : H.Answer = DialogResult.No : f.Button18.PerformClick()
        H.Check(Row(f.ListView1, "文丙") >= 0, "kept on No")
        H.Answer = DialogResult.Yes : f.Button18.PerformClick()
        H.Check(Row(f.ListView1, "文丙") < 0 And Q("select id from content where title='文丙'") = "", "deleted")
    End Sub

    Public Sub TestTabLoads()
        DbFun.db_do("insert into content (title,cls) values ('t','载入类')")
        DbFun.db_do("insert into ctkws (kw,source,maxnum,dts,class) values ('tkw','新闻',3,'不限','')")
        DbFun.db_do("insert into spiderule (title,saveclass) values ('trule','')")
        Dim f = H.Main
        ' ListView22 is emptied on tab 0, so any rows it shows on returning to tab 2 can only come
        ' from the tab load.
        f.TabControl1.SelectedIndex = 0 : f.ListView22.Items.Clear() : f.TabControl1.SelectedIndex = 2
        H.Check(Row(f.ListView22, "tkw") >= 0, "tab keywords")
        f.TabControl1.SelectedIndex = 3 : H.Check(f.ComboBox4.Items.Contains("载入类"), "tab batch classes")
        f.TabControl1.SelectedIndex = 4
        H.Check(f.ComboBox24.Items.Contains("载入类"), "tab publish classes")
        f.TabControl1.SelectedIndex = 2 : f.ListView22.Items.Clear() : H.NodeClick(f.TreeView1, 0)
        H.Check(f.txtclass.Items.Contains("载入类") And Row(f.ListView22, "tkw") >= 0, "keyword section")
        H.NodeClick(f.TreeView1, 1) : H.Check(Row(f.ListView4, "trule") >= 0, "rule section")
        ' With the articles unreadable, the class lists stay empty instead of the window hanging.
        DbFun.db_do("alter table content rename to content_off")
        Try
            H.Within(20, Sub()
                             H.NodeClick(f.TreeView1, 0) : H.NodeClick(f.TreeView1, 2)
                             f.TabControl1.SelectedIndex = 3 : H.NodeClick(f.TreeView3, 0)
                         End Sub)
            H.Eq("0|所有分类", f.txtclass.Items.Count & "|" & String.Join(",", f.ComboBox4.Items.Cast(Of Object)), "no classes")
        Finally
            DbFun.db_do("alter table content_off rename to content")
        End Try
    End Sub
End Class
