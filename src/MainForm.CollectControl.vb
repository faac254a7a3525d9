Imports System.Management
Imports System.Threading
Imports System.Data.oledb
Imports kwspider.kwspider
Imports System.Runtime.Serialization.Formatters.Binary

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

#Region "采集控制"
    '获取采集规则信息
    Private Sub Button22_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        On Error Resume Next
        ' The shared connection is opened only when it is closed, because ExecuteReader below
        ' needs an open connection. It is left open afterwards.
        If myConn.State = ConnectionState.Closed Then
            myConn.Open()
        End If

        Dim mySelectQuery As String
        Dim dr As OleDb.OleDbDataReader
        Dim mycmd As New OleDb.OleDbCommand

        mycmd.Connection = myConn

        Dim tmpid As Integer

        ' Only the first selected item counts, and its Tag is read as the rule id.
        tmpid = ListView4.SelectedItems(0).Tag
        txtruleid.Text = tmpid
        mySelectQuery = "select * from spiderule where id = " & tmpid
        Dim tmpcontent As String

        mycmd.CommandText = mySelectQuery
        dr = mycmd.ExecuteReader

        ' Read is called once, so only the first row returned for this id fills the form.
        dr.Read()

        tmpcontent = dr("urllist")

        TextBox8.Text = dr("title")

        Dim strs = Split(tmpcontent, vbCrLf)

        Dim i As Integer

        ListView5.Items.Clear()
        For i = 0 To UBound(strs)
            If strs(i) <> "" Then
                ListView5.Items.Add(strs(i))

                ' A line is labelled 多页 (multi-page) when it contains both "(" and ")" anywhere,
                ' in any order, so "x)(y" also counts. Any other line is labelled 单页 (single
                ' page).
                If InStr(strs(i), "(") > 0 And InStr(strs(i), ")") > 0 Then
                    ListView5.Items(ListView5.Items.Count - 1).SubItems.Add("多页")
                Else
                    ListView5.Items(ListView5.Items.Count - 1).SubItems.Add("单页")
                End If

            End If

        Next

        Button29.Text = "保存修改"
        Label53.Visible = True
        GroupBox13.Text = "修改采集规则：" & dr("title")
        dr.Close()
        mycmd.Dispose()

    End Sub

    Private Sub CheckBox4_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox4.CheckedChanged
        ' Both text boxes are enabled or disabled together, following CheckBox4.
        If CheckBox4.Checked Then
            TextBox11.Enabled = True
            TextBox12.Enabled = True
        Else
            TextBox11.Enabled = False
            TextBox12.Enabled = False
        End If
    End Sub

    Private Sub GroupBox10_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupBox10.Resize
        ' The text box keeps a fixed margin inside its group: 20 px narrower and 30 px shorter.
        TextBox22.Width = GroupBox10.Width - 20
        TextBox22.Height = GroupBox10.Height - 30

    End Sub

    Private Sub GroupBox14_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupBox14.Resize
        ' The list leaves 65 px at the bottom for the button row. Every button sits 25 px below
        ' the list's height, so a 400 px group gives a 335 px list and buttons at Top 360.
        ListView4.Height = GroupBox14.Height - 65
        ListView4.Width = GroupBox14.Width - 20

        Button20.Top = ListView4.Height + 25
        Button16.Top = ListView4.Height + 25

        Button27.Top = ListView4.Height + 25
        Button23.Top = ListView4.Height + 25

        Button24.Top = ListView4.Height + 25
        Button100.Top = ListView4.Height + 25

    End Sub

    Private Sub Panel19_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel19.Resize
        ' Resizing Panel19 resizes GroupBox14, which fires GroupBox14_Resize and moves the list
        ' and buttons in turn.
        GroupBox14.Height = Panel19.Height - 70
        GroupBox14.Width = Panel19.Width - 10


    End Sub

    '停止采集
    Private Sub Button20_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button20.Click

        ' Resume Next lets the loop go on when a thread variable was never started or its Resume
        ' or Abort call raises an error.
        On Error Resume Next
        Dim i As Integer
        Dim mynum As Integer
        ' NumericUpDown3 gives the number of threads to stop. Every count above 9 falls to Case
        ' Else, so 12 stops t1 to t9 and then reaches t10 three times.
        mynum = Convert.ToInt32(NumericUpDown3.Value)
        For i = 1 To mynum

            Select Case (i)
                Case 1
                    ' status1 is one label for all threads. When it reads 已暂停 (paused), as set by
                    ' the pause branch of Button6_Click, each thread is resumed before Abort is
                    ' called on it.
                    If status1.Text = "已暂停" Then
                        t1.Resume()
                    End If
                    t1.Abort()
                Case 2
                    If status1.Text = "已暂停" Then
                        t2.Resume()
                    End If
                    t2.Abort()
                Case 3
                    If status1.Text = "已暂停" Then
                        t3.Resume()
                    End If
                    t3.Abort()
                Case 4
                    If status1.Text = "已暂停" Then
                        t4.Resume()
                    End If
                    t4.Abort()
                Case 5
                    If status1.Text = "已暂停" Then
                        t5.Resume()
                    End If
                    t5.Abort()
                Case 6
                    If status1.Text = "已暂停" Then
                        t6.Resume()
                    End If
                    t6.Abort()
                Case 7
                    If status1.Text = "已暂停" Then
                        t7.Resume()
                    End If
                    t7.Abort()
                Case 8
                    If status1.Text = "已暂停" Then
                        t8.Resume()
                    End If
                    t8.Abort()
                Case 9
                    If status1.Text = "已暂停" Then
                        t9.Resume()
                    End If
                    t9.Abort()
                Case Else
                    If status1.Text = "已暂停" Then
                        t10.Resume()
                    End If
                    t10.Abort()
            End Select
        Next

        ' The shared rule lists are emptied so the next run starts with nothing queued.
        listrule.Clear()
        listrulestat.Clear()

        status1.Text = "已停止"

        Button100.Text = "开始采集"

        ' The label ends as 已完成 (finished). The 已停止 (stopped) text set just before is replaced in
        ' the same handler.
        status1.Text = "已完成"

        ' Timer2 is turned off and the stop button is disabled, and Button100's caption goes back
        ' to 开始采集 (start collecting).
        Timer2.Enabled = False
        Button20.Enabled = False

        MsgBox("采集完毕！", MsgBoxStyle.Information, "提示")

    End Sub

#End Region

#Region "收藏夹"

    '直接添加到收藏夹
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' Adds a keyword to ctkws, or edits one, depending on Button1's caption. It then keeps
        ' ListView22 in step with the table.
        On Error Resume Next
        If txtkw.Text = "" Then
            MsgBox("必须输入关键词！", MsgBoxStyle.Information, "提示")
            txtkw.Focus()
            Exit Sub
        End If
        ' An empty amount defaults to 10. A non-numeric amount is selected in full and focused so
        ' the user can retype it.
        If txtmaxnum.Text = "" Then
            txtmaxnum.Text = 10
        Else
            If Not IsNumeric(txtmaxnum.Text) Then
                MsgBox("必须输入数字！", MsgBoxStyle.Information, "提示")
                txtmaxnum.SelectionStart = 0
                txtmaxnum.SelectionLength = Len(txtmaxnum.Text)
                txtmaxnum.Focus()
                Exit Sub
            End If
        End If

        Dim tmpsource As String
        ' The radio buttons give the source: source1 is 新闻 (news), source2 is 博客 (blog), and
        ' anything else is 问答 (Q&A).
        If source1.Checked Then
            tmpsource = "新闻"
        Else
            If source2.Checked Then
                tmpsource = "博客"
            Else
                tmpsource = "问答"
            End If
        End If


        ' The caption 确定添加 (confirm add) means add mode. Any other caption means editing the row
        ' whose id is in txtkwsid.
        If Button1.Text = "确定添加" Then

            Dim tmpsql As String

            ' A duplicate is the same trimmed keyword with the same source. Single quotes are
            ' doubled so the text stays inside the SQL literal.
            tmpsql = "select id from ctkws where kw = '" & txtkw.Text.Trim.Replace("'", "''") & "' and source = '" & tmpsource & "'"

            If Not db_check(tmpsql) Then
                ' An empty category is stored as 默认分类 (default category). CLng rounds the amount,
                ' so "12.6" is stored as 13.
                tmpsql = "insert into ctkws (kw,maxnum,dts,class,source) values ('" & Trim(txtkw.Text).Replace("'", "''") & "'," & CLng(txtmaxnum.Text) & ",'" & txtDate.Text.Replace("'", "''") & "','" & IIf(txtclass.Text.Trim = "", "默认分类", txtclass.Text.Trim.Replace("'", "''")) & "','"
                tmpsql = tmpsql & tmpsource & "')"
                db_do(tmpsql)

                ListView22.Items.Add(txtkw.Text.Trim)
                ListView22.Items(ListView22.Items.Count - 1).SubItems.Add(tmpsource)
                ListView22.Items(ListView22.Items.Count - 1).SubItems.Add(txtmaxnum.Text)
                ListView22.Items(ListView22.Items.Count - 1).SubItems.Add(txtDate.Text.Trim)
                ' The new grid row shows the trimmed text as typed. An empty category stays blank
                ' in the grid even though the table holds 默认分类.
                ListView22.Items(ListView22.Items.Count - 1).SubItems.Add(txtclass.Text.Trim)
                ' The Tag comes from db_maxid over ctkws.id, not from the insert statement itself.
                ListView22.Items(ListView22.Items.Count - 1).Tag = db_maxid("ctkws", "id")
                MsgBox("添加成功！", MsgBoxStyle.Information, "提示")
            Else
                MsgBox("相同设置的关键词已经存在！", MsgBoxStyle.Information, "提示")
            End If
        Else
            Dim tmpsql As String
            Dim dr As OleDb.OleDbDataReader

            '检测其它记录
            tmpsql = "select id from ctkws where kw='" & Trim(txtkw.Text).Replace("'", "''") & "' and id <> " & CLng(txtkwsid.Text)
            tmpsql = tmpsql & " and source = '" & tmpsource & "'"
            If db_check(tmpsql) Then
                MsgBox("相同设置的关键词已经存在！", MsgBoxStyle.Information, "提示")
            Else
                tmpsql = "update ctkws set  kw = '" & Trim(txtkw.Text).Replace("'", "''") & "',maxnum = " & CLng(txtmaxnum.Text) & ",dts = '" & txtDate.Text.Replace("'", "''") & "',class = '" & IIf(txtclass.Text.Trim = "", "默认分类", txtclass.Text.Trim.Replace("'", "''")) & "',source = '"
                ' The update targets the id in txtkwsid, and CLng converts it to a number.
                tmpsql = tmpsql & tmpsource & "' where id = " & CLng(txtkwsid.Text)
                db_do(tmpsql)
                MsgBox("修改成功！", MsgBoxStyle.Information, "提示")

                '改变分类列表
                ListView22.Items.Clear()
                ' In edit mode the grid is rebuilt from the table, newest id first. Add mode only
                ' appends a row at the bottom.
                tmpsql = "select * from ctkws order by id desc"
                dr = db_record(tmpsql)

                Do While dr IsNot Nothing AndAlso dr.Read
                    ListView22.Items.Add(dr("kw"))
                    ListView22.Items(ListView22.Items.Count - 1).SubItems.Add(dr("source"))
                    ListView22.Items(ListView22.Items.Count - 1).SubItems.Add(dr("maxnum"))
                    ListView22.Items(ListView22.Items.Count - 1).SubItems.Add(dr("dts"))
                    ListView22.Items(ListView22.Items.Count - 1).SubItems.Add(dr("class"))
                    ListView22.Items(ListView22.Items.Count - 1).Tag = dr("id")

                Loop
                dr.Close()
            End If
        End If

    End Sub

    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        SelectAll(Button2, ListView22)
    End Sub

    Private Sub Button3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' DelListDb is passed the delete statement up to "id =", together with the grid whose rows
        ' it acts on.
        DelListDb(ListView22, "delete * from ctkws where id =")
    End Sub

    '开始采集
    Private Sub Button6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button6.Click

        ' Button6 toggles between start or resume and pause, judged by its caption. NumericUpDown2
        ' gives the thread count for both directions.
        On Error Resume Next
        Dim i As Integer
        Dim kwcountnum As Integer
        Dim mynum As Integer

        mynum = Convert.ToInt32(NumericUpDown2.Value)

        If Button6.Text = "开始采集" Then

            Button99.Enabled = True
            status1.Text = "进行中..."
            ' A non-empty listkws means a run is already in place and was paused, so the existing
            ' threads are resumed instead of rebuilt.
            If listkws.Count > 0 Then
                For i = 1 To mynum
                    Select Case (i)
                        Case 1
                            t1.Resume()
                        Case 2
                            t2.Resume()
                        Case 3
                            t3.Resume()
                        Case 4
                            t4.Resume()
                        Case 5
                            t5.Resume()
                        Case 6
                            t6.Resume()
                        Case 7
                            t7.Resume()
                        Case 8
                            t8.Resume()
                        Case 9
                            t9.Resume()
                        Case Else
                            t10.Resume()
                    End Select
                Next
            Else
                '将要采集的关键词放到集合中
                Dim tmpitems As List(Of String)

                ' The filter options are copied into fields before any thread starts. A
                ' non-numeric size falls back to 100.
                chkkwsmustin = CheckBox1.Checked
                chkkwsmustover = CheckBox2.Checked

                If IsNumeric(TextBox3.Text) Then
                    chkkwsmustoversize = CInt(TextBox3.Text)
                Else
                    chkkwsmustoversize = 100
                End If

                ' If no keyword is checked, the status and Button99 are reset before the message
                ' box, and nothing is queued.
                If Not CheckLvSel(ListView22) Then
                    Button99.Enabled = False
                    status1.Text = "就绪"
                    MsgBox("请至少选中一个要采集的关键词！", vbInformation + vbOKOnly, "提示")
                    Exit Sub
                End If

                ' Each checked row is keyed by its trimmed keyword. The info list holds columns 1
                ' to 4 in order (source, amount, date, category), and the stat entry starts at 0.
                ' For example, a checked row apple with 新闻, 10, a date and 默认分类 adds the key apple
                ' with those four values and a count of 0.
                For kwcountnum = 0 To ListView22.Items.Count - 1
                    If ListView22.Items(kwcountnum).Checked Then
                        tmpitems = New List(Of String)
                        tmpitems.Add(ListView22.Items(kwcountnum).SubItems(1).Text.Trim)
                        tmpitems.Add(ListView22.Items(kwcountnum).SubItems(2).Text.Trim)
                        tmpitems.Add(ListView22.Items(kwcountnum).SubItems(3).Text.Trim)
                        tmpitems.Add(ListView22.Items(kwcountnum).SubItems(4).Text.Trim)
                        listkwsinfo.Add(ListView22.Items(kwcountnum).Text.Trim, tmpitems)
                        listkwsstat.Add(ListView22.Items(kwcountnum).Text.Trim, 0)
                        listkws.Add(ListView22.Items(kwcountnum).Text.Trim)
                    End If
                Next

                ' Every thread runs BackgroundProcessKws over the same shared collections. Counts
                ' above 9 all land on t10, which is reassigned each time.
                For i = 1 To mynum
                    Select Case (i)
                        Case 1
                            t1 = New Thread(AddressOf BackgroundProcessKws)
                            t1.Start()
                        Case 2
                            t2 = New Thread(AddressOf BackgroundProcessKws)
                            t2.Start()
                        Case 3
                            t3 = New Thread(AddressOf BackgroundProcessKws)
                            t3.Start()
                        Case 4
                            t4 = New Thread(AddressOf BackgroundProcessKws)
                            t4.Start()
                        Case 5
                            t5 = New Thread(AddressOf BackgroundProcessKws)
                            t5.Start()
                        Case 6
                            t6 = New Thread(AddressOf BackgroundProcessKws)
                            t6.Start()
                        Case 7
                            t7 = New Thread(AddressOf BackgroundProcessKws)
                            t7.Start()
                        Case 8
                            t8 = New Thread(AddressOf BackgroundProcessKws)
                            t8.Start()
                        Case 9
                            t9 = New Thread(AddressOf BackgroundProcessKws)
                            t9.Start()
                        Case Else
                            t10 = New Thread(AddressOf BackgroundProcessKws)
                            t10.Start()
                    End Select
                Next

                ' Timer1 is enabled only after the threads have started.
                Timer1.Enabled = True

            End If

            Button6.Text = "暂停采集"
        Else
            ' 已暂停 is the value Button20_Click checks to resume threads before aborting them.
            status1.Text = "已暂停"
            Button99.Enabled = False
            Button6.Text = "开始采集"


            ' NumericUpDown2 is read again here, so changing it between start and pause changes
            ' which of t1 to t10 are suspended.
            For i = 1 To mynum
                Select Case (i)
                    Case 1
                        t1.Suspend()
                    Case 2
                        t2.Suspend()
                    Case 3
                        t3.Suspend()
                    Case 4
                        t4.Suspend()
                    Case 5
                        t5.Suspend()
                    Case 6
                        t6.Suspend()
                    Case 7
                        t7.Suspend()
                    Case 8
                        t8.Suspend()
                    Case 9
                        t9.Suspend()
                    Case Else
                        t10.Suspend()
                End Select
            Next
        End If

    End Sub

#End Region

#Region "文章管理"


    Private Sub GroupBox9_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupBox9.Resize
        ' The list leaves 90 px for controls below it, and each button sits 55 px under the list's
        ' height.
        ListView1.Height = GroupBox9.Height - 90
        ListView1.Width = GroupBox9.Width - 20

        Button17.Top = ListView1.Height + 55
        Button18.Top = ListView1.Height + 55

        Button19.Top = ListView1.Height + 55
        Button15.Top = ListView1.Height + 55
        Button35.Top = ListView1.Height + 55

    End Sub

    Private Sub Panel15_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel15.Resize
        ' Resizing Panel15 resizes GroupBox9, whose own handler then lays out the list and
        ' buttons.
        GroupBox9.Height = Panel15.Height - 70
        GroupBox9.Width = Panel15.Width - 10

    End Sub

    Private Sub Panel16_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel16.Resize
        GroupBox12.Width = Panel16.Width - 10
        GroupBox12.Height = Panel16.Height - 20
    End Sub


    Private Sub GroupBox12_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupBox12.Resize
        WebBrowser1.Width = GroupBox12.Width - 20
        ' The browser takes the group's height minus 230 px, leaving that space for the article
        ' fields in the group.
        WebBrowser1.Height = GroupBox12.Height - 230
    End Sub

    Private Sub Button15_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button15.Click
        ' The category box appears directly above Button15 (its Top is Button15.Top minus its own
        ' height), and a second click hides it.
        If Not GroupBox16.Visible Then
            GroupBox16.Visible = True
            GroupBox16.Top = Button15.Top - GroupBox16.Height
        Else
            GroupBox16.Visible = False
        End If
    End Sub

    Private Sub Button37_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button37.Click
        GroupBox16.Visible = False
    End Sub

    Private Sub Button38_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button38.Click
        Dim flag As Boolean
        Dim i As Integer
        Dim tmpsql As String
        ' The first loop only checks that at least one row is checked. The second loop then runs
        ' one update per checked row, keyed by the row's Tag.
        For i = 0 To ListView1.Items.Count - 1
            If ListView1.Items(i).Checked Then flag = True : Exit For
        Next
        If flag Then
            For i = 0 To ListView1.Items.Count - 1
                If ListView1.Items(i).Checked Then
                    ' An empty combo box stores 默认分类, the same default the keyword form uses.
                    tmpsql = "update content set cls = '" & IIf(ComboBox1.Text.Trim = "", "默认分类", ComboBox1.Text.Trim.Replace("'", "''")) & "' where id =" & ListView1.Items(i).Tag
                    db_do(tmpsql)
                End If
            Next
            MsgBox("更改分类成功！", vbInformation + vbOKOnly, "提示")
            GroupBox16.Visible = False
        Else
            MsgBox("请至少选中一条记录进行操作！", vbInformation + vbOKOnly, "提示")
        End If
    End Sub

    Private Sub Button14_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button14.Click
        ' The button is disabled while GetContent runs on the UI thread, which blocks a second
        ' click until the call returns.
        Button14.Enabled = False
        GetContent(ListView1, ComboBox17.Text, ComboBox2.Text)
        Button14.Enabled = True
    End Sub


    ''' <summary>
    ''' Shows the double-clicked article in the detail fields and previews its HTML in WebBrowser1.
    ''' </summary>
    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick

        On Error Resume Next
        If ListView1.SelectedItems.Count = 0 Then Exit Sub
        Dim dr As OleDb.OleDbDataReader
        Dim strsql As String
        strsql = "select * from content where id = " & ListView1.SelectedItems(0).Tag
        dr = db_record(strsql)

        dr.Read()
        If dr.HasRows Then
            TextBox2.Text = dr("title")
            ' Columns that may hold DBNull are shown as empty strings. The title is assigned
            ' directly.
            TextBox14.Text = IIf(IsDBNull(dr("fromwhere")), "", dr("fromwhere"))
            TextBox23.Text = IIf(IsDBNull(dr("author")), "", dr("author"))
            TextBox25.Text = IIf(IsDBNull(dr("dt")), "", dr("dt"))
            TextBox24.Text = IIf(IsDBNull(dr("adddt")), "", dr("adddt"))
            ' Column 0 of the row is shown as the document id, and the title is also kept in
            ' olddoctitle.
            txtdocid.Text = dr(0)
            olddoctitle.Text = dr("title")

            Dim doccontent As String

            ' The stored content is wrapped in a small page with a 12px body font and zero
            ' paragraph margins. Each ’ is replaced by a plain apostrophe.
            doccontent = "<style> " & vbCrLf & "body{font-size:12px;padding-top:3px;padding-left:3px;padding-right:0px;margin:0px}" & vbCrLf & "p {margin:0;padding:0;}</style>" & vbCrLf
            doccontent = doccontent & "<body>" & vbCrLf & dr("content").ToString().Replace("’", "'") & vbCrLf & "</body>"

            ' The page is written to HTMLedit\blankpage2.htm under the startup folder. Refresh
            ' reloads whatever WebBrowser1 already shows, so the preview changes only while that
            ' file is its document.
            SaveToFile(doccontent, Application.StartupPath & "\HTMLedit\blankpage2.htm")

            WebBrowser1.Refresh()

        End If

        dr.Close()

    End Sub

    Private Sub Button19_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button19.Click
        SelectAll(Button19, ListView1)
    End Sub

    Private Sub Button18_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button18.Click
        ' Articles are deleted only when the answer is Yes.
        If MsgBox("是否真的要删除？", MsgBoxStyle.YesNo) = vbYes Then
            DelListDb(ListView1, "delete * from content where id =")
        End If

    End Sub


#End Region


    Private Sub Button23_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button23.Click
        ' Rules are deleted the same way, using the id in each ListView4 row's Tag.
        If MsgBox("是否真的要删除？", MsgBoxStyle.YesNo) = vbYes Then
            DelListDb(ListView4, "delete * from spiderule where id =")
        End If
    End Sub

    Private Sub Button24_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button24.Click
        ' SelectAll is given the button and ListView4, just like the keyword and article grids.
        SelectAll(Button24, ListView4)
    End Sub
End Class
