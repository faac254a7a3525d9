Imports System.Data.OleDb
Imports MySQLDriverCS
Imports System.Management
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Validates the form, then either inserts a new rule or updates the loaded one, and refreshes
    ''' ListView4 to match the database.
    ''' </summary>
    Private Sub Button29_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button29.Click
        ' Any statement that raises an error is skipped and execution continues with the next one.
        ' An error met by the time the rule is written (a failed insert or update, or an id that
        ' is not a number) is reported, and the list is left as it was.
        On Error Resume Next

        If TextBox8.Text = "" Then
            MsgBox("必须输入规则名称！", MsgBoxStyle.Information, "提示")
            TabControl6.SelectedIndex = 0
            TextBox8.Focus()
            Exit Sub
        End If
        If Me.ListView5.Items.Count = 0 Then
            MsgBox("文章列表网址不能为空！", MsgBoxStyle.Information, "提示")
            TabControl6.SelectedIndex = 1
            Exit Sub
        End If
        ' The link-area start and end markers, TextBox9 and TextBox10, are both required.
        If TextBox9.Text = "" Or TextBox10.Text = "" Then
            MsgBox("未设置文章内容页网址规则！", MsgBoxStyle.Information, "提示")
            TabControl6.SelectedIndex = 1
            Exit Sub
        End If
        If TextBox13.Text = "" Or TextBox15.Text = "" Then
            MsgBox("未设置文章标题规则！", MsgBoxStyle.Information, "提示")
            TabControl6.SelectedIndex = 2
            TabControl7.SelectedIndex = 0
            Exit Sub

        End If
        If TextBox20.Text = "" Or TextBox21.Text = "" Then
            MsgBox("未设置文章内容规则！", MsgBoxStyle.Information, "提示")
            TabControl6.SelectedIndex = 2
            TabControl7.SelectedIndex = 1
            Exit Sub

        End If
        ' The start and end markers for cutting the link area must be both empty or both filled.
        ' For example, start "<ul>" with an empty end is rejected, while both empty passes.
        If (TextBox11.Text = "" And TextBox12.Text <> "") Or (TextBox12.Text = "" And TextBox11.Text <> "") Then
            MsgBox("内容网址区块截取的开始字符串和结束字符串不能有一个为空！")
            Exit Sub
        End If
        If Me.ListView5.Items.Count = 0 Then
            MsgBox("请至少添加一个文章列表页网址！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        ' Uses the shared myConn, opening it only when it is closed and leaving it open for later
        ' handlers.
        If myConn.State = ConnectionState.Closed Then
            myConn.Open()
        End If
        Dim cmd As New OleDbCommand
        cmd.Connection = myConn
        Dim temprule, sql As String
        Dim rsse As OleDbDataReader
        temprule = ""
        Dim i As Integer
        ' Each address is followed by a newline, so two items "a" and "b" give "a" newline "b"
        ' newline. The trailing empty piece is dropped again when the list is loaded.
        For i = 0 To Me.ListView5.Items.Count - 1
            temprule = temprule & Me.ListView5.Items.Item(i).Text & vbNewLine
        Next
        If Button29.Text = "确定添加" Then

            ' timespan and timemustin are written into the text as literals, so 27 "?" markers
            ' remain. OLE DB binds them by position, so the AddWithValue calls below must follow
            ' this column list exactly.
            sql = "insert into spiderule (title,charset1,charset2,timespan,saveclass,urllist,cturlbeginhtm,cturlendhtm,ctbeginhtm,ctendhtm,titlebeginhtm,titleendhtm,titlemustin,titlenotin,contentbeginhtm,contentendhtm,contentmustin,contentnotin,timebeginhtm,timeendhtm,timemustin,frombeginhtm,fromendhtm,frommustin,fromnotin,authorbeginhtm,authorendhtm,authormustin,authornotin) values (?,?,?," & Me.NumericUpDown1.Value & ",?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?," & Me.ComboBox19.SelectedIndex & ",?,?,?,?,?,?,?,?)"
            cmd.CommandText = sql
            cmd.Parameters.AddWithValue("?", Me.TextBox8.Text.Trim)
            cmd.Parameters.AddWithValue("?", Me.ComboBox70.Text.Trim)
            cmd.Parameters.AddWithValue("?", Me.ComboBox18.Text.Trim)
            ' Same default-category rule as the list entry added below, so the database row and
            ' ListView4 show the same text.
            cmd.Parameters.AddWithValue("?", IIf(Me.ComboBox21.Text = "", "默认分类", Me.ComboBox21.Text.Trim))
            cmd.Parameters.AddWithValue("?", temprule)
            cmd.Parameters.AddWithValue("?", Me.TextBox9.Text.Trim)
            cmd.Parameters.AddWithValue("?", Me.TextBox10.Text.Trim)
            ' ctbeginhtm takes TextBox12 and ctendhtm takes TextBox11, in that crossed order.
            ' ListView4_DoubleClick loads them back the same way, reading ordinal 9 into
            ' TextBox12.
            cmd.Parameters.AddWithValue("?", Me.TextBox12.Text.Trim)
            cmd.Parameters.AddWithValue("?", Me.TextBox11.Text.Trim)
            ' Title begin and end come from TextBox15 and TextBox13, the two fields validation
            ' requires. TextBox16 and TextBox17 fill titlemustin and titlenotin.
            cmd.Parameters.AddWithValue("?", Me.TextBox15.Text.Trim)
            cmd.Parameters.AddWithValue("?", Me.TextBox13.Text.Trim)
            cmd.Parameters.AddWithValue("?", Me.TextBox16.Text.Trim)
            cmd.Parameters.AddWithValue("?", Me.TextBox17.Text.Trim)
            ' Content markers follow the same pattern: begin TextBox21, end TextBox20, must-in
            ' TextBox19, not-in TextBox18.
            cmd.Parameters.AddWithValue("?", Me.TextBox21.Text.Trim)
            cmd.Parameters.AddWithValue("?", Me.TextBox20.Text.Trim)
            cmd.Parameters.AddWithValue("?", Me.TextBox19.Text.Trim)
            cmd.Parameters.AddWithValue("?", Me.TextBox18.Text.Trim)
            ' Time begin and end come from TextBox27 and TextBox26. The source fields come from
            ' TextBox31 to TextBox28, and the author fields from TextBox35 to TextBox32, each
            ' group in descending box order.
            cmd.Parameters.AddWithValue("?", Me.TextBox27.Text.Trim)
            cmd.Parameters.AddWithValue("?", Me.TextBox26.Text.Trim)
            cmd.Parameters.AddWithValue("?", Me.TextBox31.Text.Trim)
            cmd.Parameters.AddWithValue("?", Me.TextBox30.Text.Trim)
            cmd.Parameters.AddWithValue("?", Me.TextBox29.Text.Trim)
            cmd.Parameters.AddWithValue("?", Me.TextBox28.Text.Trim)
            cmd.Parameters.AddWithValue("?", Me.TextBox35.Text.Trim)
            cmd.Parameters.AddWithValue("?", Me.TextBox34.Text.Trim)
            cmd.Parameters.AddWithValue("?", Me.TextBox33.Text.Trim)
            cmd.Parameters.AddWithValue("?", Me.TextBox32.Text.Trim)
            cmd.ExecuteNonQuery()
            If Err.Number <> 0 Then
                MsgBox("保存规则失败，原因：" & vbCrLf & Err.Description, MsgBoxStyle.Information, "提示")
                Exit Sub
            End If
            ' Clears the bound values so the follow-up query runs with no stray parameters.
            cmd.Parameters.Clear()
            ' The new row's id is taken as the largest id in the table. It is stored in the
            ' ListView item's Tag so a later double-click can load that row.
            sql = "select max(id) from spiderule"
            cmd.CommandText = sql
            rsse = cmd.ExecuteReader
            rsse.Read()
            ' The new rule is appended to the end of ListView4, while a save in edit mode rebuilds
            ' the list in descending id order.
            Me.ListView4.Items.Add(Me.TextBox8.Text.Trim)
            Me.ListView4.Items(Me.ListView4.Items.Count - 1).SubItems.Add(IIf(Me.ComboBox21.Text = "", "默认分类", Me.ComboBox21.Text.Trim))
            Me.ListView4.Items(Me.ListView4.Items.Count - 1).Tag = rsse.Item(0)
            cmd.Dispose()
            rsse.Close()
            MsgBox("添加规则成功", MsgBoxStyle.Information, "提示")
        Else
            ' If txtruleid is not a number, the conversion fails and, under On Error Resume Next,
            ' ruleid keeps its default of 0; the error is reported after the update.
            Dim ruleid As Integer = CType(Me.txtruleid.Text, Integer)

            ' Same positional binding as the insert: timespan and timemustin are literals and the
            ' remaining 27 markers take the calls below in order, ending with the where clause on
            ' ruleid.
            sql = "update spiderule set title = ?,charset1 = ?,charset2 = ?,timespan =" & Me.NumericUpDown1.Value & ",saveclass = ?,urllist = ?,cturlbeginhtm = ?,cturlendhtm = ?,ctbeginhtm = ?,ctendhtm = ?,titlebeginhtm = ?,titleendhtm = ?,titlemustin = ?,titlenotin = ?,contentbeginhtm = ?,contentendhtm = ?,contentmustin = ?,contentnotin = ?" & ",timebeginhtm = ?,timeendhtm = ?,timemustin = " & Me.ComboBox19.SelectedIndex & ",frombeginhtm = ?,fromendhtm = ?,frommustin = ?,fromnotin = ?,authorbeginhtm = ?,authorendhtm = ?,authormustin = ?,authornotin = ? where id = " & ruleid
            cmd.CommandText = sql
            ' In this branch every value has each double quote replaced by the text "{-1-}" before
            ' it is stored, while the insert branch stores the raw text.
            cmd.Parameters.AddWithValue("?", Me.TextBox8.Text.Trim.Replace("""", "{-1-}"))
            cmd.Parameters.AddWithValue("?", Me.ComboBox70.Text.Trim.Replace("""", "{-1-}"))
            cmd.Parameters.AddWithValue("?", Me.ComboBox18.Text.Trim.Replace("""", "{-1-}"))
            cmd.Parameters.AddWithValue("?", CStr(IIf(Me.ComboBox21.Text = "", "默认分类", Me.ComboBox21.Text.Trim)).Replace("""", "{-1-}"))
            cmd.Parameters.AddWithValue("?", temprule.Replace("""", "{-1-}"))
            cmd.Parameters.AddWithValue("?", Me.TextBox9.Text.Trim.Replace("""", "{-1-}"))
            cmd.Parameters.AddWithValue("?", Me.TextBox10.Text.Trim.Replace("""", "{-1-}"))
            cmd.Parameters.AddWithValue("?", Me.TextBox12.Text.Trim.Replace("""", "{-1-}"))
            cmd.Parameters.AddWithValue("?", Me.TextBox11.Text.Trim.Replace("""", "{-1-}"))
            cmd.Parameters.AddWithValue("?", Me.TextBox15.Text.Trim.Replace("""", "{-1-}"))
            cmd.Parameters.AddWithValue("?", Me.TextBox13.Text.Trim.Replace("""", "{-1-}"))
            cmd.Parameters.AddWithValue("?", Me.TextBox16.Text.Trim.Replace("""", "{-1-}"))
            cmd.Parameters.AddWithValue("?", Me.TextBox17.Text.Trim.Replace("""", "{-1-}"))
            cmd.Parameters.AddWithValue("?", Me.TextBox21.Text.Trim.Replace("""", "{-1-}"))
            cmd.Parameters.AddWithValue("?", Me.TextBox20.Text.Trim.Replace("""", "{-1-}"))
            cmd.Parameters.AddWithValue("?", Me.TextBox19.Text.Trim.Replace("""", "{-1-}"))
            cmd.Parameters.AddWithValue("?", Me.TextBox18.Text.Trim.Replace("""", "{-1-}"))
            cmd.Parameters.AddWithValue("?", Me.TextBox27.Text.Trim.Replace("""", "{-1-}"))
            cmd.Parameters.AddWithValue("?", Me.TextBox26.Text.Trim.Replace("""", "{-1-}"))
            cmd.Parameters.AddWithValue("?", Me.TextBox31.Text.Trim.Replace("""", "{-1-}"))
            cmd.Parameters.AddWithValue("?", Me.TextBox30.Text.Trim.Replace("""", "{-1-}"))
            cmd.Parameters.AddWithValue("?", Me.TextBox29.Text.Trim.Replace("""", "{-1-}"))
            cmd.Parameters.AddWithValue("?", Me.TextBox28.Text.Trim.Replace("""", "{-1-}"))
            cmd.Parameters.AddWithValue("?", Me.TextBox35.Text.Trim.Replace("""", "{-1-}"))
            cmd.Parameters.AddWithValue("?", Me.TextBox34.Text.Trim.Replace("""", "{-1-}"))
            cmd.Parameters.AddWithValue("?", Me.TextBox33.Text.Trim.Replace("""", "{-1-}"))
            cmd.Parameters.AddWithValue("?", Me.TextBox32.Text.Trim.Replace("""", "{-1-}"))
            cmd.ExecuteNonQuery()
            If Err.Number <> 0 Then
                MsgBox("保存规则失败，原因：" & vbCrLf & Err.Description, MsgBoxStyle.Information, "提示")
                Exit Sub
            End If
            cmd.Parameters.Clear()
            ' After an update the whole list is reloaded, newest id first, so an edited title or
            ' category shows at once.
            sql = "select * from spiderule order by id desc"
            cmd.CommandText = sql
            rsse = cmd.ExecuteReader
            Me.ListView4.Items.Clear()
            While rsse IsNot Nothing AndAlso rsse.Read
                Me.ListView4.Items.Add(rsse.Item("title"))
                Me.ListView4.Items(Me.ListView4.Items.Count - 1).SubItems.Add(rsse.Item("saveclass"))
                ' Column 0 is taken as the id; the Tag must hold it for ListView4_DoubleClick to
                ' find the row.
                Me.ListView4.Items(Me.ListView4.Items.Count - 1).Tag = rsse.Item(0)
                ' Lets the form process pending window messages between rows, so it stays
                ' responsive while a long list loads.
                My.Application.DoEvents()
            End While
            rsse.Close()
            cmd.Dispose()
            MsgBox("保存成功！", MsgBoxStyle.Information, "提示")
        End If
    End Sub

    ''' <summary>
    ''' Returns the form to add mode: it restores the button caption and group title and clears
    ''' every field. The charsets default to gb2312 and the interval to 100.
    ''' </summary>
    Private Sub Label53_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label53.Click
        Me.Label53.Visible = False
        ' The caption change is what switches the next Button29 click to the insert branch.
        Me.Button29.Text = "确定添加"
        Me.GroupBox13.Text = "添加采集规则"
        Me.TextBox8.Text = ""
        Me.ComboBox18.Text = "gb2312"
        Me.ComboBox70.Text = "gb2312"
        Me.NumericUpDown1.Value = 100
        Me.ComboBox21.Text = ""
        Me.ListView5.Items.Clear()
        Me.CheckBox4.Checked = False
        Me.TextBox9.Text = ""
        Me.TextBox10.Text = ""
        Me.TextBox11.Text = ""
        Me.TextBox12.Text = ""
        Me.TextBox13.Text = ""
        Me.TextBox15.Text = ""
        Me.TextBox16.Text = ""
        Me.TextBox17.Text = ""
        Me.TextBox18.Text = ""
        Me.TextBox19.Text = ""
        Me.TextBox20.Text = ""
        Me.TextBox21.Text = ""
        Me.TextBox26.Text = ""
        Me.TextBox27.Text = ""
        Me.TextBox28.Text = ""
        Me.TextBox29.Text = ""
        Me.TextBox30.Text = ""
        Me.TextBox31.Text = ""
        Me.TextBox32.Text = ""
        Me.TextBox33.Text = ""
        Me.TextBox34.Text = ""
        Me.TextBox35.Text = ""

    End Sub
    ''' <summary>
    ''' Loads the double-clicked rule into the form and switches to edit mode, recording its id in
    ''' txtruleid for the update branch of Button29_Click.
    ''' </summary>
    Private Sub ListView4_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView4.DoubleClick
        If myConn.State = ConnectionState.Closed Then
            myConn.Open()
        End If
        Dim cmd As New OleDbCommand
        cmd.Connection = myConn
        Dim x, ruleid As Integer
        Dim rsse As OleDbDataReader
        Dim sqlstr, rulestr As String
        ' The id comes from the item's Tag, which both branches of Button29_Click set to column 0
        ' of the row.
        ruleid = CType(Me.ListView4.SelectedItems(0).Tag, Integer)

        txtruleid.Text = ruleid
        sqlstr = "select * from spiderule where id = " & ruleid
        cmd.CommandText = sqlstr
        rsse = cmd.ExecuteReader
        rsse.Read()
        rulestr = filterrule(rsse.Item("urllist"))
        Me.TextBox8.Text = filterrule(rsse.Item("title"))
        Me.ComboBox70.Text = filterrule(rsse.Item("charset1"))
        Me.ComboBox18.Text = filterrule(rsse.Item("charset2"))
        Me.ComboBox21.Text = filterrule(rsse.Item("saveclass"))
        Me.NumericUpDown1.Value = rsse.Item("timespan")
        Dim urls As Object

        ' Splits the stored list on newlines. Empty pieces, such as the one left by the trailing
        ' newline, are skipped below.
        urls = Split(rulestr, vbNewLine)
        Me.ListView5.Items.Clear()
        For x = 0 To UBound(urls)

            If urls(x) <> "" Then
                Me.ListView5.Items.Add(urls(x))
                ' An address containing both "(" and ")" is marked "多页" (multi-page); any other
                ' address is marked "单页" (single page). For example, "list_(1).htm" is multi-page
                ' and "list.htm" is single-page.
                If InStr(urls(x), "(") > 0 And InStr(urls(x), ")") > 0 Then
                    Me.ListView5.Items(Me.ListView5.Items.Count - 1).SubItems.Add("多页")
                Else
                    Me.ListView5.Items(Me.ListView5.Items.Count - 1).SubItems.Add("单页")
                End If

            End If
        Next
        Me.Button29.Text = "保存修改"
        Me.Label53.Visible = True
        Me.GroupBox13.Text = "修改采集规则：" & filterrule(rsse.Item("title"))
        ' The remaining fields are read by ordinal, which matches the insert column list when id
        ' is column 0: 7 is cturlbeginhtm, 9 and 10 the link-area markers, 11 to 14 title, 15 to
        ' 18 content, 19 to 21 time, 22 to 25 source, and 26 to 29 author.
        Me.TextBox9.Text = filterrule(rsse.Item(7))
        Me.TextBox10.Text = filterrule(rsse.Item(8))
        Me.TextBox12.Text = filterrule(rsse.Item(9))
        Me.TextBox11.Text = filterrule(rsse.Item(10))
        Me.TextBox15.Text = filterrule(rsse.Item(11))
        Me.TextBox13.Text = filterrule(rsse.Item(12))
        Me.TextBox16.Text = filterrule(rsse.Item(13))
        Me.TextBox17.Text = filterrule(rsse.Item(14))
        ' The link-area option is ticked only when both of its markers are present, matching the
        ' both-or-neither rule enforced on save.
        If Me.TextBox12.Text <> "" And Me.TextBox11.Text <> "" Then
            Me.CheckBox4.Checked = True
        Else
            Me.CheckBox4.Checked = False
        End If
        Me.TextBox21.Text = filterrule(rsse.Item(15))
        Me.TextBox20.Text = filterrule(rsse.Item(16))
        Me.TextBox19.Text = filterrule(rsse.Item(17))
        Me.TextBox18.Text = filterrule(rsse.Item(18))

        Me.TextBox27.Text = filterrule(rsse.Item(19))
        Me.TextBox26.Text = filterrule(rsse.Item(20))
        ' The stored timemustin value is used directly as the selected index, so a row saved with
        ' no selection (-1) loads with no selection.
        Me.ComboBox19.SelectedIndex = rsse.Item(21)
        Me.TextBox31.Text = filterrule(rsse.Item(22))
        Me.TextBox30.Text = filterrule(rsse.Item(23))
        Me.TextBox29.Text = filterrule(rsse.Item(24))
        Me.TextBox28.Text = filterrule(rsse.Item(25))
        Me.TextBox35.Text = filterrule(rsse.Item(26))
        Me.TextBox34.Text = filterrule(rsse.Item(27))
        Me.TextBox33.Text = filterrule(rsse.Item(28))
        Me.TextBox32.Text = filterrule(rsse.Item(29))

        rsse.Close()
        cmd.Dispose()
    End Sub
End Class
