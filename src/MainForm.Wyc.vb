' Keeps three tables (wyc, badkws, mykws) editable through one add-or-edit pattern, and runs
' schemes over articles. Double-clicking a row loads it through Picked into text boxes and a
' hidden id box, sets the save button's text to 保存修改 and shows a label that turns the group back
' to 确定添加. The save handler reads that button text to choose between insert and update. LoadWyc
' copies scheme titles into the combos that pick a scheme for the one-article try and for each
' batch page. Every batch goes through WycRun, which calls ApplyWyc on each checked row and hands
' the result to a save routine for its source: the content table, text files, or an external
' Access, SQL Server or MySQL table.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.IO
Imports MySQLDriverCS

' 伪原创: schemes (wyc), replacement words (badkws), my keywords (mykws), the one-article try and the batch runs.
Partial Public Class MainForm

    Private Sub Wyc_Load() Handles MyBase.Load
        ' Any failing step, such as a table that cannot be read, is skipped, so the remaining
        ' lists still load.
        On Error Resume Next
        Fill(ListView15, "select * from badkws order by id desc", "kws", "rpkws")
        LoadMykws()
        LoadWyc() ' the batch pages' scheme combos, before the 伪原创 tab is first shown
    End Sub

    Private Sub Tip(s As String)
        MsgBox(s, MsgBoxStyle.Information, "提示")
    End Sub

    ' The rows of sql in lv: cols as text and subitems, Tag = id.
    Private Sub Fill(lv As ListView, sql As String, ParamArray cols() As String)
        ' The SQL must return an id column, because each row's Tag is set from it.
        Dim dr As OleDbDataReader = db_record(sql)
        lv.Items.Clear()
        Do While dr.Read()
            ' Concatenating with "" turns a null cell (DBNull) into an empty string rather than an
            ' error.
            Dim it As ListViewItem = lv.Items.Add(dr(cols(0)) & "")
            For i As Integer = 1 To cols.Length - 1
                it.SubItems.Add(dr(cols(i)) & "")
            Next
            ' Picked, the delete buttons and the batch saves all find the database row again
            ' through this Tag.
            it.Tag = dr("id")
        Loop
        dr.Close()
    End Sub

    ' The first column of sql in each combo.
    Private Sub FillCombos(sql As String, ParamArray cbs() As ComboBox)
        Dim dr As OleDbDataReader = db_record(sql)
        ' All the combos are cleared first and then fill in step, so each one ends up with the
        ' same list and a reload adds no duplicates.
        For Each c As ComboBox In cbs
            c.Items.Clear()
        Next
        Do While dr.Read()
            For Each c As ComboBox In cbs
                c.Items.Add(dr(0) & "")
            Next
        Loop
        dr.Close()
    End Sub

    Private Sub LoadMykws()
        Fill(ListView14, "select * from mykws order by id desc", "kws", "url", "class")
        ' The class lists come from the keywords themselves, so a class exists only while at least
        ' one keyword carries it.
        FillCombos("select distinct class from mykws", ComboBox55, ComboBox63, ComboBox64, ComboBox65)
    End Sub

    ' ListView12 and the scheme combos, as TabControl1's case 0 fills them.
    Private Sub LoadWyc()
        Fill(ListView12, "select id,title from wyc order by id desc", "title")
        FillCombos("select title from wyc order by id desc", ComboBox59, ComboBox5, ComboBox6, ComboBox22, ComboBox44, ComboBox48)
        For Each c As ComboBox In New ComboBox() {ComboBox59, ComboBox5, ComboBox6, ComboBox22, ComboBox44, ComboBox48}
            ' The first scheme, which is the newest, becomes preselected; an empty combo keeps
            ' Text "", which the run handlers reject.
            If c.Items.Count > 0 Then c.SelectedIndex = 0
        Next
    End Sub

    ' The row of table whose id is the Tag of lv's selected item; Nothing when there is none.
    Private Function Picked(lv As ListView, table As String) As OleDbDataReader
        ' The returned reader is already positioned on the row, and the caller must close it.
        If lv.SelectedItems.Count = 0 Then Return Nothing
        Picked = db_record("select * from " & table & " where id = ?", lv.SelectedItems(0).Tag)
        ' If the row was deleted after the list was filled, no row comes back; the reader is
        ' closed here and the caller gets Nothing.
        If Not Picked.Read() Then Picked.Close() : Return Nothing
    End Function

    Private Sub ListView12_DoubleClick() Handles ListView12.DoubleClick, Button74.Click
        On Error Resume Next
        Dim dr As OleDbDataReader = Picked(ListView12, "wyc")
        If dr Is Nothing Then Tip("请先选中要编辑的方案！") : Exit Sub
        TextBox60.Text = dr("title") & ""
        ' Button75 uses this id both in the update and to leave the row out of its own duplicate
        ' check.
        txttitleid.Text = dr("id")
        oldtitle.Text = TextBox60.Text
        ' The flags are stored as 1 or 0, and only 1 counts as checked.
        CheckBox13.Checked = dr("rpcontent") = 1
        CheckBox14.Checked = dr("rptitle") = 1
        CheckBox17.Checked = dr("usemykws") = 1
        ListView13.Items.Clear()
        ' mykwsclass holds class names joined by "|": "a|b" gives two items, and empty pieces are
        ' dropped, so "" gives none.
        For Each s As String In (dr("mykwsclass") & "").Split("|"c)
            If s <> "" Then ListView13.Items.Add(s)
        Next
        dr.Close()
        ' This text is the mode flag that Button75_Click tests.
        Button75.Text = "保存修改"
        Label132.Visible = True
        GroupBox24.Text = "修改伪原创方案：" & oldtitle.Text
    End Sub

    Private Sub Button75_Click() Handles Button75.Click
        On Error Resume Next
        Dim t As String = TextBox60.Text.Trim, cls As String = "", adding As Boolean = Button75.Text = "确定添加"
        If t = "" Then Tip("必须输入方案名称！") : TextBox60.Focus() : Exit Sub
        ' ids start at 1, so 0 leaves no row out of the duplicate check when adding.
        If db_check("select id from wyc where title = ? and id <> ?", t, If(adding, 0, Val(txttitleid.Text))) Then Tip("相同名称的方案已经存在！") : Exit Sub
        For Each it As ListViewItem In ListView13.Items
            cls = cls & IIf(cls = "", "", "|") & it.Text
        Next
        ' The values follow the column order of both the insert and the update.
        Dim v() As Object = {t, IIf(CheckBox13.Checked, 1, 0), IIf(CheckBox14.Checked, 1, 0), IIf(CheckBox17.Checked, 1, 0), cls}
        If adding Then
            db_do("insert into wyc (title,rpcontent,rptitle,usemykws,mykwsclass) values (?,?,?,?,?)", v)
        Else
            ' The update needs the id as a sixth value, after the five SET values, to fill the
            ' "where id=?" marker.
            ReDim Preserve v(5)
            v(5) = Val(txttitleid.Text)
            db_do("update wyc set title=?,rpcontent=?,rptitle=?,usemykws=?,mykwsclass=? where id=?", v)
            oldtitle.Text = t
        End If
        ' Reloading puts a new or renamed title into every scheme combo; it also resets each combo
        ' to the first entry.
        LoadWyc()
        Tip(IIf(adding, "添加成功！", "修改成功！"))
    End Sub

    Private Sub Label132_Click() Handles Label132.Click
        Label132.Visible = False
        Button75.Text = "确定添加"
        GroupBox24.Text = "添加伪原创方案"
        TextBox60.Text = "" : txttitleid.Text = "" : oldtitle.Text = ""
        ' These are the defaults for a new scheme. Unchecking CheckBox17 also disables the class
        ' controls, through its CheckedChanged handler.
        CheckBox13.Checked = True : CheckBox14.Checked = False : CheckBox17.Checked = False
        ListView13.Items.Clear()
    End Sub

    Private Sub Button77_Click(sender As Object, e As EventArgs) Handles Button77.Click, Button83.Click, Button96.Click
        ' One confirmation serves all three delete buttons; the sender chooses the list and the
        ' table.
        If MsgBox("是否真的要删除？", MsgBoxStyle.YesNo) <> vbYes Then Exit Sub
        If sender Is Button83 Then DelListDb(ListView14, "delete * from mykws where id =")
        If sender Is Button96 Then DelListDb(ListView15, "delete * from badkws where id =")
        ' Only the schemes feed the combos, so only their deletion needs LoadWyc.
        If sender Is Button77 Then DelListDb(ListView12, "delete * from wyc where id =") : LoadWyc()
    End Sub

    Private Sub CheckBox17_CheckedChanged() Handles CheckBox17.CheckedChanged
        ' The class list of my keywords is edited only while the scheme uses them.
        For Each c As Control In New Control() {ComboBox55, Button76, Button79, Button80, ListView13}
            c.Enabled = CheckBox17.Checked
        Next
    End Sub

    Private Sub RadioButton5_CheckedChanged() Handles RadioButton5.CheckedChanged
        ' Neither RadioButton5 nor Panel32 is created (nothing tells their meaning), so this never runs.
        Panel32.Enabled = RadioButton5.Checked
    End Sub

    Private Sub Button76_Click() Handles Button76.Click
        ' Blank names are ignored, and so are names already listed; the comparison is exact and
        ' case-sensitive.
        Dim s As String = ComboBox55.Text.Trim
        For Each it As ListViewItem In ListView13.Items
            If it.Text = s Then Exit Sub
        Next
        If s <> "" Then ListView13.Items.Add(s)
    End Sub

    Private Sub Button79_Click() Handles Button79.Click
        For Each it As ListViewItem In ListView13.SelectedItems
            it.Remove()
        Next
    End Sub

    Private Sub Button80_Click() Handles Button80.Click
        ListView13.Items.Clear()
    End Sub

    Private Sub Button78_Click(sender As Object, e As EventArgs) Handles Button78.Click, Button84.Click, Button97.Click
        ' Any sender other than Button78 or Button84, which means Button97, selects ListView15.
        SelectAll(sender, If(sender Is Button78, ListView12, If(sender Is Button84, ListView14, ListView15)))
    End Sub

    Private Sub ListView15_DoubleClick() Handles ListView15.DoubleClick
        On Error Resume Next
        Dim dr As OleDbDataReader = Picked(ListView15, "badkws")
        ' With no row selected, the double-click does nothing and shows no tip.
        If dr Is Nothing Then Exit Sub
        TextBox63.Text = dr("kws") & ""
        TextBox64.Text = dr("rpkws") & ""
        txtbadkwsid.Text = dr("id")
        oldbadkws.Text = TextBox63.Text
        dr.Close()
        Button91.Text = "保存修改"
        Label157.Visible = True
        GroupBox29.Text = "修改替换词"
    End Sub

    Private Sub Button91_Click() Handles Button91.Click
        On Error Resume Next
        Dim k As String = TextBox63.Text.Trim, r As String = TextBox64.Text.Trim, adding As Boolean = Button91.Text = "确定添加"
        If k = "" Or r = "" Then
            Tip("原词和替换词都必须输入！")
        ElseIf db_check("select id from badkws where kws = ? and rpkws = ? and id <> ?", k, r, If(adding, 0, Val(txtbadkwsid.Text))) Then
            Tip("相同的替换词已经存在！")
        ElseIf adding Then
            db_do("insert into badkws (kws,rpkws) values (?,?)", k, r)
            With ListView15.Items.Add(k)
                .SubItems.Add(r)
                ' The new item's Tag is the largest id in badkws after the insert. The item is
                ' added at the end, while a full Fill lists the newest first.
                .Tag = db_maxid("badkws", "id")
            End With
            Tip("添加成功！")
        Else
            db_do("update badkws set kws=?,rpkws=? where id=?", k, r, Val(txtbadkwsid.Text))
            oldbadkws.Text = k
            ' After an edit the whole list is refilled rather than one item being patched.
            Fill(ListView15, "select * from badkws order by id desc", "kws", "rpkws")
            Tip("修改成功！")
        End If
    End Sub

    Private Sub Label157_Click() Handles Label157.Click
        Label157.Visible = False
        Button91.Text = "确定添加"
        GroupBox29.Text = "添加替换词"
        TextBox63.Text = "" : TextBox64.Text = "" : txtbadkwsid.Text = "" : oldbadkws.Text = ""
    End Sub

    Private Sub ListView14_DoubleClick() Handles ListView14.DoubleClick
        On Error Resume Next
        Dim dr As OleDbDataReader = Picked(ListView14, "mykws")
        If dr Is Nothing Then Exit Sub
        TextBox65.Text = dr("kws") & ""
        TextBox66.Text = dr("url") & ""
        ComboBox65.Text = dr("class") & ""
        txtmykwsid.Text = dr("id")
        dr.Close()
        Button88.Text = "保存修改"
        Label154.Visible = True
        GroupBox26.Text = "修改我的关键词"
    End Sub

    Private Sub Button88_Click() Handles Button88.Click
        On Error Resume Next
        Dim k As String = TextBox65.Text.Trim, u As String = TextBox66.Text.Trim, c As String = ComboBox65.Text.Trim, adding As Boolean = Button88.Text = "确定添加"
        If k = "" Or u = "" Then Tip("关键词和链接地址都必须输入！") : Exit Sub
        ' A keyword with no class is filed under 默认分类.
        If c = "" Then c = "默认分类"
        ' Unlike badkws, a keyword alone counts as a duplicate, whatever its address.
        If db_check("select id from mykws where kws = ? and id <> ?", k, If(adding, 0, Val(txtmykwsid.Text))) Then Tip("相同的关键词已经存在！") : Exit Sub
        If adding Then
            db_do("insert into mykws (kws,url,class) values (?,?,?)", k, u, c)
        Else
            db_do("update mykws set kws=?,url=?,class=? where id=?", k, u, c, Val(txtmykwsid.Text))
        End If
        LoadMykws()
        ' LoadMykws refills ComboBox65's items, so the saved class is written back into its text.
        ComboBox65.Text = c
        Tip(IIf(adding, "添加成功！", "修改成功！"))
    End Sub

    Private Sub Label154_Click() Handles Label154.Click
        Label154.Visible = False
        Button88.Text = "确定添加"
        GroupBox26.Text = "添加我的关键词"
        TextBox65.Text = "" : TextBox66.Text = "" : ComboBox65.Text = "" : txtmykwsid.Text = ""
    End Sub

    ' Export and import use Button93/Button95's file: one "keyword|address|class" line each.
    Private Sub Button82_Click() Handles Button82.Click
        On Error Resume Next
        If Not CheckLvSel(ListView14) Then Tip("请至少选择一条记录导出！") : Exit Sub
        SaveFileDialog1.FileName = ""
        SaveFileDialog1.Title = "请输入要导出Txt文件的文件名"
        SaveFileDialog1.Filter = "文本文档(*.txt)|*.txt"
        SaveFileDialog1.ShowDialog()
        If SaveFileDialog1.FileName = "" Then Exit Sub
        Dim w As String = ""
        For Each it As ListViewItem In ListView14.CheckedItems
            w = w & it.Text & "|" & it.SubItems(1).Text & "|" & it.SubItems(2).Text & vbCrLf
        Next
        SaveToFile(w, SaveFileDialog1.FileName)
        Tip("导出完成！")
    End Sub

    Private Sub Button87_Click() Handles Button87.Click
        On Error Resume Next
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.Title = "请选择要导入的Txt文件"
        OpenFileDialog1.Filter = "文本文档(*.txt)|*.txt"
        OpenFileDialog1.ShowDialog()
        If OpenFileDialog1.FileName = "" Then Exit Sub
        ' The text is split on CRLF only; a file that uses bare LF arrives as a single line.
        For Each line As String In Split(LoadFile(OpenFileDialog1.FileName), vbCrLf)
            ' Appending "||" guarantees that a(1) and a(2) exist: "k|u" becomes {k, u, "", ""}, so
            ' the class is 默认分类. A line without "|" has an empty a(1) and is skipped.
            Dim a As String() = (line & "||").Split("|"c)
            ' A known keyword is kept as it is; a missing class is 默认分类.
            If a(0).Trim <> "" And a(1).Trim <> "" AndAlso Not db_check("select id from mykws where kws = ?", a(0).Trim) Then
                db_do("insert into mykws (kws,url,class) values (?,?,?)", a(0).Trim, a(1).Trim, IIf(a(2).Trim = "", "默认分类", a(2).Trim))
            End If
        Next
        LoadMykws()
        Tip("导入完成！")
    End Sub

    Private Sub Button86_Click() Handles Button86.Click
        GroupBox27.Visible = Not GroupBox27.Visible
        ' The panel is placed so that its bottom edge sits on Button86's top, measured in
        ' Panel30's container.
        GroupBox27.Top = Panel30.Top + Button86.Top - GroupBox27.Height
    End Sub

    Private Sub Button89_Click() Handles Button89.Click
        If Not CheckLvSel(ListView14) Then Tip("请至少选中一条记录进行操作！") : Exit Sub
        For Each it As ListViewItem In ListView14.CheckedItems
            ' Each checked keyword gets the chosen class, or 默认分类 when the box is blank.
            db_do("update mykws set class = ? where id = ?", IIf(ComboBox64.Text.Trim = "", "默认分类", ComboBox64.Text.Trim), it.Tag)
        Next
        Tip("更改分类成功！")
        GroupBox27.Visible = False
        ' Reloading drops classes that no keyword uses any more.
        LoadMykws()
    End Sub

    Private Sub Button90_Click() Handles Button90.Click
        GroupBox27.Visible = False
    End Sub

    ' WebBrowser has no engine under Mono, so its text is kept in Tag; it is shown through a page under HTMLedit.
    Private Sub ShowHtml(wb As WebBrowser, page As String, html As String)
        On Error Resume Next
        ' Button81 reads the source text back from WebBrowser2.Tag, not from the rendered page.
        wb.Tag = html
        SaveToFile("<body>" & vbCrLf & html & vbCrLf & "</body>", Application.StartupPath & "\HTMLedit\" & page)
        wb.Navigate(Application.StartupPath & "\HTMLedit\" & page)
    End Sub

    ' The original pane of the one-article try.
    Private Sub ShowOriginal(title As String, html As String)
        ' The one-article try sits on tab 1 and its sub-tab 0.
        TabControl1.SelectedIndex = 1
        TabControl2.SelectedIndex = 0
        TextBox61.Text = title
        ShowHtml(WebBrowser2, "wycsrc.htm", html)
    End Sub

    Private Sub ListView2_DoubleClick() Handles ListView2.DoubleClick
        On Error Resume Next
        Dim dr As OleDbDataReader = Picked(ListView2, "content")
        ' With nothing selected, Picked returns Nothing and dr("title") raises an error; On Error
        ' Resume Next skips this call and the Close, so nothing is shown.
        ShowOriginal(dr("title") & "", dr("content") & "")
        dr.Close()
    End Sub

    Private Sub ListView2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView2.SelectedIndexChanged

    End Sub

    Private Sub ListView3_DoubleClick() Handles ListView3.DoubleClick
        ' In ListView3, SubItem 1 holds the fetched content column, the same text that TableWycRun
        ' processes.
        If ListView3.SelectedItems.Count > 0 Then ShowOriginal(ListView3.SelectedItems(0).Text, ListView3.SelectedItems(0).SubItems(1).Text)
    End Sub

    Private Sub ListView6_DoubleClick() Handles ListView6.DoubleClick
        On Error Resume Next
        ' In ListView6, SubItem 1 is the full file path that Button42 stored.
        ShowOriginal(ListView6.SelectedItems(0).Text, LoadFile(ListView6.SelectedItems(0).SubItems(1).Text))
    End Sub

    Private Sub Button81_Click() Handles Button81.Click
        Dim t As String = TextBox61.Text, c As String = WebBrowser2.Tag & ""
        If ComboBox59.Text = "" Then
            Tip("请选择伪原创方案！")
        ElseIf t = "" And c = "" Then
            Tip("请先双击批量伪原创列表中的文章载入原文！")
        ElseIf ApplyWyc(ComboBox59.Text, t, c) Then
            TextBox62.Text = t
            ShowHtml(WebBrowser3, "wycnew.htm", c)
        End If
    End Sub

    ' A batch over lv's checked rows with the scheme cb names: load(row) gives the content (and may set the row's
    ' title), save(row, title, content) stores the result; a row that fails is passed over.
    Private Sub WycRun(lv As ListView, cb As ComboBox, btn As Button, load As Func(Of ListViewItem, String), save As Action(Of ListViewItem, String, String))
        If Not CheckLvSel(lv) Then Tip("请至少选择一条数据！") : Exit Sub
        If cb.Text = "" Then Tip("请选择伪原创方案！") : Exit Sub
        btn.Enabled = False
        status1.Text = "进行中..."
        Dim n As Integer
        For Each it As ListViewItem In lv.CheckedItems
            Try
                ' load runs before it.Text is read, so a title that load sets (as Button8's does)
                ' is the one passed to ApplyWyc.
                Dim c As String = load(it), t As String = it.Text
                ' Only rows that ApplyWyc accepts are saved and counted in n.
                If ApplyWyc(cb.Text, t, c) Then save(it, t, c) : n += 1
            Catch
            End Try
            ' Lets the window repaint and handle input between rows.
            My.Application.DoEvents()
        Next
        btn.Enabled = True
        status1.Text = "就绪"
        Tip("伪原创完成，共处理 " & n & " 条！")
    End Sub

    Private Sub Button8_Click() Handles Button8.Click
        WycRun(ListView2, ComboBox5, Button8,
               Function(it)
                   ' Button8's load reads the title and content fresh from the database by the
                   ' row's id, instead of using the list text.
                   Using dr As OleDbDataReader = db_record("select title,content from content where id = ?", it.Tag)
                       dr.Read()
                       it.Text = dr(0) & ""
                       Return dr(1) & ""
                   End Using
               End Function,
               Sub(it, t, c)
                   db_do("update content set title=?,content=? where id=?", t, c, it.Tag)
                   it.Text = t
               End Sub)
    End Sub

    Private Sub Button42_Click() Handles Button42.Click
        On Error Resume Next
        If TextBox37.Text = "" Then Tip("请先选择文章所在的文件夹！") : Exit Sub
        ListView6.Items.Clear()
        ' All subfolders are searched. Each file is listed by its name without the extension, with
        ' the full path as SubItem 1.
        For Each f As String In Directory.GetFiles(TextBox37.Text, "*.txt", SearchOption.AllDirectories)
            ListView6.Items.Add(Path.GetFileNameWithoutExtension(f)).SubItems.Add(f)
        Next
    End Sub

    ' The files are rewritten in place; the title (the file name) is not.
    Private Sub Button44_Click() Handles Button44.Click
        WycRun(ListView6, ComboBox22, Button44, Function(it) LoadFile(it.SubItems(1).Text), Sub(it, t, c) SaveToFile(c, it.SubItems(1).Text))
    End Sub

    ' A batch over a database page's fetched rows (title, content, the ID field's value as Tag): save(values) updates
    ' the title and content columns where the ID column equals the Tag, the values given as {title, content, Tag}.
    Private Sub TableWycRun(lv As ListView, cb As ComboBox, btn As Button, save As Action(Of Object()))
        ' The content comes from the list as it was fetched, not from a new read.
        WycRun(lv, cb, btn, Function(it) it.SubItems(1).Text,
               Sub(it, t, c)
                   ' {title, content, Tag} fills the SET title, SET content and WHERE id markers
                   ' in that order.
                   save({t, c, it.Tag})
                   ' The list is updated so that a later run or double-click starts from the
                   ' rewritten text.
                   it.Text = t
                   it.SubItems(1).Text = c
               End Sub)
    End Sub

    Private Sub Button41_Click() Handles Button41.Click
        ' ComboBox7 names the table, 8 the title column, 9 the content column and 68 the id
        ' column. A "]" in a name is doubled inside the brackets, so a]b becomes [a]]b].
        Dim q As String = "update [" & ComboBox7.Text.Trim.Replace("]", "]]") & "] set [" & ComboBox8.Text.Trim.Replace("]", "]]") & "] = ?, [" &
            ComboBox9.Text.Trim.Replace("]", "]]") & "] = ? where [" & ComboBox68.Text.Trim.Replace("]", "]]") & "] = ?"
        TableWycRun(ListView3, ComboBox6, Button41,
                    Sub(v)
                        Dim cmd As New OleDbCommand(q, BaseFun.accessConn)
                        ' OLE DB binds ? markers by position, so the names given here play no
                        ' part.
                        For Each x In v : cmd.Parameters.AddWithValue("?", x) : Next
                        cmd.ExecuteNonQuery()
                    End Sub)
    End Sub

    Private Sub Button94_Click() Handles Button94.Click
        ' SQL Server binds by name, and @p0 to @p2 take the title, the content and the id in that
        ' order.
        Dim q As String = "update [" & ComboBox47.Text.Trim.Replace("]", "]]") & "] set [" & ComboBox46.Text.Trim.Replace("]", "]]") & "] = @p0, [" &
            ComboBox45.Text.Trim.Replace("]", "]]") & "] = @p1 where [" & ComboBox52.Text.Trim.Replace("]", "]]") & "] = @p2"
        TableWycRun(ListView10, ComboBox44, Button94,
                    Sub(v)
                        Dim cmd As New SqlCommand(q, BaseFun.sqlserverConn)
                        For i As Integer = 0 To 2 : cmd.Parameters.AddWithValue("@p" & i, v(i)) : Next
                        cmd.ExecuteNonQuery()
                    End Sub)
    End Sub

    Private Sub Button98_Click() Handles Button98.Click
        ' MySQL quotes names with backquotes, and a "`" in a name is doubled.
        Dim q As String = "update `" & ComboBox51.Text.Trim.Replace("`", "``") & "` set `" & ComboBox50.Text.Trim.Replace("`", "``") & "` = ?, `" &
            ComboBox49.Text.Trim.Replace("`", "``") & "` = ? where `" & ComboBox53.Text.Trim.Replace("`", "``") & "` = ?"
        TableWycRun(ListView11, ComboBox48, Button98,
                    Sub(v)
                        Dim cmd As New MySQLCommand With {.Connection = BaseFun.mysqlConn, .CommandText = q}
                        ' Each value is sent as DbType.String with an empty name; the three values
                        ' fill the ? markers in order.
                        For Each x In v : cmd.Parameters.Add(New MySQLParameter("", DbType.String, ParameterDirection.Input, x)) : Next
                        cmd.ExecuteNonQuery()
                        cmd.Dispose()
                    End Sub)
    End Sub

    Private Sub Button92_Click() Handles Button92.Click
        Tip("免费版不支持此功能，请升级正式版！")
    End Sub

End Class
