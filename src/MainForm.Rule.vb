Imports System.Data.OleDb
Imports System.Text.RegularExpressions
Imports System.Threading

' 规则采集: Button100 starts, pauses and resumes the run, the threads collect the queued rules, Timer2 ends it.
Partial Public Class MainForm
    ' Index in listrule of the next rule a thread takes.
    Private rulenext As Integer

    '开始/暂停规则采集
    Private Sub Button100_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button100.Click
        On Error Resume Next
        Dim i As Integer
        Dim mynum As Integer = Convert.ToInt32(NumericUpDown3.Value)
        Dim ts As Thread() = {t1, t2, t3, t4, t5, t6, t7, t8, t9, t10}

        If Button100.Text = "开始采集" Then
            ' A non-empty listrule means a paused run, whose threads are resumed instead of rebuilt.
            If listrule.Count > 0 Then
                For i = 0 To mynum - 1
                    ts(i).Resume()
                Next
            Else
                If Not CheckLvSel(ListView4) Then
                    status1.Text = "就绪"
                    MsgBox("请至少选中一个要采集的规则！", vbInformation + vbOKOnly, "提示")
                    Exit Sub
                End If
                ' The checked rules are queued by id (Tag), each with an article count of 0.
                For Each it As ListViewItem In ListView4.Items
                    If it.Checked Then
                        listrule.Add(CStr(it.Tag))
                        listrulestat(CStr(it.Tag)) = 0
                    End If
                Next
                rulenext = 0
                For i = 0 To mynum - 1
                    ts(i) = New Thread(AddressOf BackgroundProcessRule)
                    ts(i).IsBackground = True
                    ts(i).Start()
                Next
                t1 = ts(0) : t2 = ts(1) : t3 = ts(2) : t4 = ts(3) : t5 = ts(4)
                t6 = ts(5) : t7 = ts(6) : t8 = ts(7) : t9 = ts(8) : t10 = ts(9)
                Timer2.Enabled = True
            End If
            status1.Text = "进行中..."
            Button20.Enabled = True
            Button100.Text = "暂停采集"
        Else
            ' 已暂停 is the value Button20_Click checks to resume threads before aborting them.
            status1.Text = "已暂停"
            Button100.Text = "开始采集"
            For i = 0 To mynum - 1
                ts(i).Suspend()
            Next
        End If
    End Sub

    ' Shows the articles collected so far and ends the run once every thread is done.
    Private Sub Timer2_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        Dim n As Integer
        Dim busy As Boolean
        ' Threads first, so the count shown at the end is the final one.
        For Each t As Thread In {t1, t2, t3, t4, t5, t6, t7, t8, t9, t10}
            If t IsNot Nothing AndAlso t.IsAlive Then busy = True
        Next
        For Each id As String In listrule
            n += listrulestat(id)
        Next
        status2.Text = "已采集文章：" & n & " 篇"
        If busy Then Exit Sub
        Timer2.Enabled = False
        listrule.Clear()
        listrulestat.Clear()
        status1.Text = "已完成"
        Button100.Text = "开始采集"
        Button20.Enabled = False
        MsgBox("采集完毕！", MsgBoxStyle.Information, "提示")
    End Sub

    ' A rule thread: takes the queued rules one at a time until none is left.
    Private Sub BackgroundProcessRule()
        Dim id As String
        Do
            SyncLock listrule
                If rulenext >= listrule.Count Then Exit Do
                id = listrule(rulenext)
                rulenext += 1
            End SyncLock
            Try
                CollectRule(id)
            Catch ex As Exception
            End Try
        Loop
    End Sub

    ' The list pages (charset1) of rule id give the content addresses; each content page (charset2)
    ' gives one article cut by the rule's markers.
    Private Sub CollectRule(ByVal id As String)
        Dim r As New Dictionary(Of String, String)
        Using dr As OleDbDataReader = db_record("select * from spiderule where id = " & CLng(id))
            If Not dr.Read() Then Exit Sub
            For Each k As String In Split("charset1 charset2 timespan saveclass urllist cturlbeginhtm cturlendhtm ctbeginhtm ctendhtm " &
                    "titlebeginhtm titleendhtm titlemustin titlenotin contentbeginhtm contentendhtm contentmustin contentnotin timebeginhtm " &
                    "timeendhtm timemustin frombeginhtm fromendhtm frommustin fromnotin authorbeginhtm authorendhtm authormustin authornotin")
                r(k) = filterrule(dr(k))
            Next
        End Using
        Dim wait As Integer = Val(r("timespan"))
        Dim pat As String = Regex.Escape(r("cturlbeginhtm")) & "([\s\S]*?)" & Regex.Escape(r("cturlendhtm"))
        For Each entry As String In Split(r("urllist"), vbNewLine)
            If entry = "" Then Continue For
            ' Ranged as ListView4_DoubleClick marks it: both "(" and ")" in the address.
            For Each listurl As String In ListUrls(entry, Not (entry.Contains("(") And entry.Contains(")")))
                Dim html As String = GetPage(listurl, r("charset1"))
                Thread.Sleep(wait)
                If r("ctbeginhtm") <> "" And r("ctendhtm") <> "" Then html = GetMemo(html, r("ctbeginhtm"), r("ctendhtm"))
                For Each m As Match In Regex.Matches(html, pat)
                    Dim page As String = GetPage(New Uri(New Uri(listurl), m.Groups(1).Value.Trim()).AbsoluteUri, r("charset2"))
                    Thread.Sleep(wait)
                    SaveArticle(id, r, page)
                Next
            Next
        Next
    End Sub

    ' Cuts the article's fields from page and stores it unless a filter drops it or its title is stored.
    Private Sub SaveArticle(ByVal id As String, ByVal r As Dictionary(Of String, String), ByVal page As String)
        Dim f As New Dictionary(Of String, String)
        For Each k As String In {"title", "content", "time", "from", "author"}
            f(k) = GetMemo(page, r(k & "beginhtm"), r(k & "endhtm")).Trim()
            If k = "time" Then Continue For
            If r(k & "mustin") <> "" AndAlso Not f(k).Contains(r(k & "mustin")) Then Exit Sub
            If r(k & "notin") <> "" AndAlso f(k).Contains(r(k & "notin")) Then Exit Sub
        Next
        ' timemustin is ComboBox19's index: 1 (必须有时间) drops an article without a time.
        If f("title") = "" Or (r("timemustin") = "1" And f("time") = "") Then Exit Sub
        SyncLock listrulestat
            If db_check("select id from content where title = ?", f("title")) Then Exit Sub
            db_do("insert into content (title,content,cls,dt,fromwhere,author,adddt) values (?,?,?,?,?,?,?)", f("title"), f("content"), r("saveclass"), f("time"), f("from"), f("author"), Now)
            listrulestat(id) += 1
        End SyncLock
    End Sub

    ' A page's text read in the given charset; "" when it cannot be fetched.
    Private Function GetPage(ByVal url As String, ByVal charset As String) As String
        Try
            Return kwspider.Spider.GetHtml(url, charset)
        Catch ex As Exception
            Return ""
        End Try
    End Function
End Class
