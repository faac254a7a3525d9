' Drives 智能采集 end to end against a local web server on port 18089 that serves tests/data/web. Each
' test starts that server with StartWeb, adds keywords through the main window with AddKw, and
' checks only the rows it needs with Only. It then runs with Button6 (start, or pause while
' running) and Button99 (stop), waits for status1 to read 已完成, and reads back the content table by
' class through Titles. The main form and the program database persist across tests. For that
' reason StartWeb deletes earlier articles from this site, and Idle checks that a run left the
' window fully stopped.
Imports Free.LinkBase

''' <summary>智能采集 runs against the web stand-in serving tests/data/web on 127.0.0.1:18089.</summary>
Public Class KwsTests
    ''' <summary>
    ''' This must match the port StartWeb passes to the server. It is also the prefix that StartWeb
    ''' deletes from content.
    ''' </summary>
    Const Site As String = "http://127.0.0.1:18089/"

    Public Sub TestRunTwoSourcesFiltersAmountsAndSetting()
        Dim f = H.Main
        Dim web = StartWeb()
        Try
            Free.My.MySettings.Default.SearchNews = Site & "search?in=none&q={kw}"
            Dim shown As String = Nothing, b As Free.BaseSetting = Nothing
            ' The action swaps in three search addresses. Port 9 is meant to be unreachable, so
            ' the 问答 source finds nothing. BeginInvoke posts the save click so that it runs after
            ' this action returns to the poll timer.
            H.OnDialog(Sub(d)
                           b = d
                           shown = b.TextBox1.Text
                           b.TextBox1.Text = Site & "search?in=news&q={kw}"
                           b.TextBox2.Text = Site & "search?in=blog&q={kw}"
                           b.TextBox3.Text = "http://127.0.0.1:9/search?q={kw}"
                           b.BeginInvoke(New Action(AddressOf b.Button1.PerformClick))
                       End Sub)
            f.软件基本设置ToolStripMenuItem.PerformClick()
            b.Dispose() ' Mono's finalizer of an undisposed owned dialog can crash at exit
            H.Said("保存成功！")
            H.Eq(Site & "search?in=none&q={kw}", shown, "address shown")
            ' Inserted after StartWeb's delete. The blog run is then expected not to save 咖啡小店
            ' again, so 默认分类 gets only 咖啡手记.
            DbFun.db_do("insert into content (title,cls,fromwhere) values ('咖啡小店','旧','" & Site & "old')")
            AddKw(f, "茶叶", f.source1, "2", "茶类")
            AddKw(f, "咖啡", f.source2, "5", "")
            AddKw(f, "奶茶", f.source3, "5", "问答类")
            ' Keys are the keyword text followed by the source column, such as 茶叶 with 新闻.
            Only(f, "茶叶新闻", "咖啡博客", "奶茶问答")
            f.CheckBox1.Checked = True : f.CheckBox2.Checked = True : f.TextBox3.Text = "15" : f.NumericUpDown2.Value = 2
            f.Button6.PerformClick()
            ' While running, the caption changes to 暂停采集 and the stop button is enabled.
            H.Check(f.Button6.Text = "暂停采集" AndAlso f.Button99.Enabled, "running")
            H.Wait(Function() f.status1.Text = "已完成")
            H.Eq("茶叶上市|茶叶出口", Titles("茶类"), "news")
            H.Eq("咖啡手记", Titles("默认分类"), "blog")
            H.Eq("咖啡小店", Titles("旧"), "stored title")
            ' The unreachable address stores nothing, yet the run still reaches 已完成.
            H.Eq("", Titles("问答类"), "unreachable search address")
            Using r = DbFun.db_record("select content,fromwhere,adddt from content where title='茶叶上市'")
                r.Read()
                ' The stored text must keep the article's words but drop the page's navigation
                ' text and script text.
                H.Check(r(0).Contains("春茶") AndAlso Not r(0).Contains("首页") AndAlso Not r(0).Contains("脚本"), "main text: " & r(0))
                H.Eq(Site & "news/n1.htm", r(1), "fromwhere")
                H.Check((Now - CDate(r(2))).TotalMinutes < 5, "adddt")
            End Using
            ' The status shows per-keyword progress: 2 saved out of the amount of 2.
            H.Check(f.status2.Text.Contains("茶叶(2/2)"), "status2: " & f.status2.Text)
            Idle(f, "已完成")
        Finally
            web.Kill() : web.WaitForExit()
        End Try
    End Sub

    Public Sub TestPauseAndResume()
        Dim f = H.Main
        Dim web = StartWeb()
        Try
            Free.My.MySettings.Default.SearchAsk = Site & "search?in=ask&q={kw}"
            AddKw(f, "绿茶", f.source3, "10", "暂停类")
            Only(f, "绿茶问答")
            f.CheckBox1.Checked = False : f.CheckBox2.Checked = False : f.NumericUpDown2.Value = 1
            ' Two clicks in a row start and then immediately pause the run.
            f.Button6.PerformClick()
            f.Button6.PerformClick()
            H.Check(f.status1.Text = "已暂停" AndAlso f.Button6.Text = "开始采集" AndAlso Not f.Button99.Enabled, "paused")
            Dim saved As String = Titles("暂停类")
            ' DoEvents keeps timers running for 1.5 s. The stored titles must not change during
            ' that time.
            Pump(1500)
            H.Check(saved = Titles("暂停类") AndAlso f.status1.Text = "已暂停", "nothing saved while paused")
            f.Button6.PerformClick()
            H.Eq("进行中...", f.status1.Text, "resumed")
            H.Wait(Function() f.status1.Text = "已完成")
            H.Eq("绿茶怎么泡|绿茶能放多久", Titles("暂停类"), "all saved after resume")
            ' A run over eight pages with two threads, paused at random moments, each pause with a tab switch that
            ' loads lists: the window never waits for good, and the run still ends.
            Free.My.MySettings.Default.SearchAsk = Site & "search?in=&q={kw}"
            AddKw(f, "。", f.source3, "100", "暂停多")
            f.NumericUpDown2.Value = 2
            Dim rnd As New Random()
            ' There are 40 start-and-pause rounds, each pause after 0 to 19 ms (rnd.Next(20)). A
            ' tab switch under Within ends the run as failed if the window freezes.
            For i As Integer = 1 To 40
                Only(f, "。问答") : f.Button6.PerformClick()
                Threading.Thread.Sleep(rnd.Next(20))
                f.Button6.PerformClick()
                H.Within(20, Sub()
                                 f.TabControl1.SelectedIndex = 1 : f.TabControl1.SelectedIndex = 2
                             End Sub)
            Next
            Only(f, "。问答") : f.Button6.PerformClick()
            H.Wait(Function() f.status1.Text = "已完成")
            ' The titles are in id order, and each appears once, despite all the pauses.
            H.Eq("咖啡手记|咖啡小店|茶叶上市|春季新闻|茶叶简讯|茶叶出口|茶叶评测", Titles("暂停多"), "each page stored once")
        Finally
            web.Kill() : web.WaitForExit()
        End Try
    End Sub

    Public Sub TestStopInTheMiddleThenRunAgain()
        Dim f = H.Main
        Dim web = StartWeb(), hold As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 18091)
        Try
            hold.Start() ' a search address that keeps the thread waiting
            Free.My.MySettings.Default.SearchAsk = "http://127.0.0.1:18091/search?q={kw}"
            AddKw(f, "茶叶", f.source3, "10", "停止类")
            Only(f, "茶叶问答")
            f.CheckBox1.Checked = False : f.CheckBox2.Checked = False : f.NumericUpDown2.Value = 1
            f.Button6.PerformClick()
            ' Pending turns true once the collector has connected, so the stop below hits a thread
            ' that is mid-request.
            H.Wait(Function() hold.Pending())
            Dim t0 As Date = Now
            f.Button99.PerformClick()
            H.Said("采集完毕！")
            Idle(f, "已完成")
            ' The stop must return within 3 s instead of waiting for the held request.
            H.Check((Now - t0).TotalSeconds < 3, "stop waits for no fetch")
            ' The held request is answered late with a link to a real article. Nothing may be
            ' saved from it after the stop.
            Using c = hold.AcceptTcpClient(), w As New StreamWriter(c.GetStream())
                w.Write("HTTP/1.0 200 OK" & vbCrLf & vbCrLf & "<a href=""" & Site & "news/n1.htm"">x</a>")
            End Using
            Pump(1000)
            H.Eq("", Titles("停止类"), "nothing saved after the stop")
            Free.My.MySettings.Default.SearchAsk = Site & "search?in=news&q={kw}"
            f.Button6.PerformClick()
            H.Wait(Function() f.status1.Text = "已完成")
            ' A fresh run after the stop must collect again, with five titles in 停止类.
            H.Eq(5, Titles("停止类").Split("|"c).Length, "a new run")
        Finally
            hold.Stop() : web.Kill() : web.WaitForExit()
        End Try
    End Sub

    Public Sub TestStartWithNoKeywordChecked()
        Dim f = H.Main
        f.TabControl1.SelectedIndex = 2 : H.NodeClick(f.TreeView1, 0)
        ' With no keys, Only unchecks every row, so the start must refuse.
        Only(f)
        f.Button6.PerformClick()
        H.Said("请至少选中一个要采集的关键词！")
        Idle(f, "就绪")
    End Sub

    ' The web stand-in (built by .ci/run) on tests/data/web; articles of earlier runs removed.
    Private Function StartWeb() As Process
        ' The arguments are the port and the quoted data folder.
        Dim p = H.StartStub("WebServer/bin/Debug/net48/WebServer.exe", "18089 """ & Path.Combine(H.Root(), "tests", "data", "web") & """")
        ' The check passes once a TCP connection succeeds, meaning the server is listening. Wait
        ' throws after its default 20 s.
        H.Wait(Function()
                   Try
                       Using c As New Net.Sockets.TcpClient("127.0.0.1", 18089)
                       End Using
                       Return True
                   Catch ex As Exception
                       Return False
                   End Try
               End Function)
        DbFun.db_do("delete from content where fromwhere like '" & Site & "%'")
        Return p
    End Function

    Private Sub AddKw(ByVal f As Free.MainForm, ByVal kw As String, ByVal src As RadioButton, ByVal amount As String, ByVal cls As String)
        ' Switches to the keyword page before filling its boxes. Each add must answer 添加成功！.
        f.TabControl1.SelectedIndex = 2 : H.NodeClick(f.TreeView1, 0)
        f.txtkw.Text = kw : src.Checked = True : f.txtmaxnum.Text = amount : f.txtclass.Text = cls
        f.Button1.PerformClick()
        H.Said("添加成功！")
    End Sub

    Private Sub Only(ByVal f As Free.MainForm, ByVal ParamArray keys As String())
        For Each it As ListViewItem In f.ListView22.Items
            it.Checked = keys.Contains(it.Text & it.SubItems(1).Text)
        Next
    End Sub

    Private Sub Idle(ByVal f As Free.MainForm, ByVal status As String)
        ' All four must hold: the status text, the caption back to 开始采集, stop disabled and Timer1
        ' stopped.
        H.Check(f.status1.Text = status AndAlso f.Button6.Text = "开始采集" AndAlso Not f.Button99.Enabled AndAlso Not f.Timer1.Enabled, "idle, " & status)
    End Sub

    Private Function Titles(ByVal cls As String) As String
        Dim l As New List(Of String)
        ' Ordering by id makes the joined titles follow the order in which they were saved.
        Using r = DbFun.db_record("select title from content where cls='" & cls & "' order by id")
            While r.Read() : l.Add(r(0)) : End While
        End Using
        Return String.Join("|", l)
    End Function

    Private Sub Pump(ByVal ms As Integer)
        Dim until As Date = Now.AddMilliseconds(ms)
        Do While Now < until
            ' Unlike a plain Sleep, this lets timers and handlers run during the wait.
            Application.DoEvents() : Threading.Thread.Sleep(20)
        Loop
    End Sub
End Class
