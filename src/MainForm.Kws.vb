Imports System.Threading
Imports kwspider.kwspider
Imports kwspider.Spider

Partial Public Class MainForm

    ' Keywords of listkws handed to a thread so far, those finished, and the run's number, which
    ' ClearKws changes so a thread Abort could not stop (Mono: blocked in a fetch) changes nothing.
    ' All under SyncLock listkws.
    Private kwstaken, kwsdone, kwsrun As Integer

    ''' <summary>
    ''' A collection thread: takes the next keyword not yet taken until none is left. All window
    ''' updates are Timer1's.
    ''' </summary>
    Private Sub BackgroundProcessKws()
        Do
            Dim kw As String, info As List(Of String), run As Integer
            SyncLock listkws
                If kwstaken >= listkws.Count Then Exit Do
                kw = listkws(kwstaken) : info = listkwsinfo(kw) : kwstaken += 1 : run = kwsrun
            End SyncLock
            Try
                CollectKw(kw, info, run)
            Catch ex As Exception
            End Try
            SyncLock listkws
                If run <> kwsrun Then Exit Do
                kwsdone += 1
            End SyncLock
        Loop
    End Sub

    ' info: source, amount, date, class (from ListView22). Saves up to the amount of the articles
    ' the source's search address finds for kw.
    Private Sub CollectKw(ByVal kw As String, ByVal info As List(Of String), ByVal run As Integer)
        Dim search As String = If(info(0) = "新闻", My.Settings.SearchNews, If(info(0) = "博客", My.Settings.SearchBlog, My.Settings.SearchAsk))
        search = search.Replace("{kw}", UrlEncode(kw))
        Dim cls As String = If(info(3) = "", "默认分类", info(3))
        For Each url As String In GetLinks(GetHtml(search), search)
            SyncLock listkws
                If run <> kwsrun OrElse listkwsstat(kw) >= Val(info(1)) Then Exit Sub
            End SyncLock
            Dim html As String
            Try
                html = GetHtml(url)
            Catch ex As Net.WebException
                Continue For
            End Try
            Dim title As String = GetTitle(html), body As String = GetMain(html)
            If title = "" OrElse (chkkwsmustin AndAlso Not title.Contains(kw)) Then Continue For
            If chkkwsmustover AndAlso GetText(body).Length <= chkkwsmustoversize Then Continue For
            SyncLock listkws
                If run <> kwsrun Then Exit Sub
                If Not db_check("select id from content where title = ?", title) Then
                    db_do("insert into content (title,content,cls,fromwhere,adddt) values (?,?,?,?,?)", title, body, cls, url, Now)
                    listkwsstat(kw) += 1
                End If
            End SyncLock
        Next
    End Sub

    '采集进度；全部关键词完成后结束
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' A paused thread may hold the lock: then this tick is skipped.
        If Not Monitor.TryEnter(listkws) Then Exit Sub
        Try
            Dim s As String = ""
            For Each kw As String In listkws
                s &= " " & kw & "(" & listkwsstat(kw) & "/" & listkwsinfo(kw)(1) & ")"
            Next
            status2.Text = "关键词 " & kwsdone & "/" & listkws.Count & ":" & s
            If kwsdone < listkws.Count Then Exit Sub
            ClearKws()
        Finally
            Monitor.Exit(listkws)
        End Try
        status1.Text = "已完成"
        Button6.Text = "开始采集"
        Button99.Enabled = False
        Timer1.Enabled = False
    End Sub

    Private Sub ClearKws()
        SyncLock listkws
            listkws.Clear()
            listkwsstat.Clear()
            listkwsinfo.Clear()
            kwstaken = 0 : kwsdone = 0 : kwsrun += 1
        End SyncLock
    End Sub

    '停止采集
    Private Sub Button99_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button99.Click
        ' As Button20_Click: threads never started are passed over; paused ones are resumed
        ' before Abort.
        On Error Resume Next
        Dim ts As Thread() = {t1, t2, t3, t4, t5, t6, t7, t8, t9, t10}
        For i As Integer = 0 To Convert.ToInt32(NumericUpDown2.Value) - 1
            If status1.Text = "已暂停" Then ts(i).Resume()
            ts(i).Abort()
        Next
        ClearKws()
        Button6.Text = "开始采集"
        status1.Text = "已完成"
        Timer1.Enabled = False
        Button99.Enabled = False
        MsgBox("采集完毕！", MsgBoxStyle.Information, "提示")
    End Sub

End Class
