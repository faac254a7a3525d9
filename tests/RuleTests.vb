' Drives 规则采集 end to end against a local HTTP server process that Serve starts on port 18090.
' AddRule fills in a rule through the form, saves it and leaves only that rule checked in
' ListView4. Button100 then starts or pauses collection and Button20 stops it. Rows and Count read
' back what reached the content table for the rule's class. Each test that starts the server kills
' it in its Finally block, so the next test can reuse the port.
Imports System.Diagnostics
Imports Free.LinkBase

''' <summary>规则采集 over data/web/rule (GB2312 list pages, UTF-8 articles), served by the web stand-in.</summary>
Public Class RuleTests
    ''' <summary>
    ''' Base for every rule URL; the port must match the 18090 that Serve passes to the server.
    ''' </summary>
    Private Const Site As String = "http://127.0.0.1:18090/rule/"

    ' Starts the web stand-in on data/web and waits until it answers.
    Private Function Serve() As Process
        Dim p As Process = H.StartStub("WebServer/bin/Debug/net48/WebServer.exe", "18090 """ & Path.Combine(H.Root(), "tests", "data", "web") & """")
        H.Wait(Function()
                   Try
                       ' A new WebClient is made on each poll. Any connection failure throws,
                       ' lands in the Catch and counts as not ready. Only a non-empty k1.htm
                       ' counts as ready.
                       Return New Net.WebClient().DownloadData(Site & "k1.htm").Length > 0
                   Catch ex As Exception
                       Return False
                   End Try
               End Function)
        Return p
    End Function

    ' Adds a rule through the form (Button29), saving into class title, and checks only it in ListView4.
    ' texts fill, in order: content-address, block, title, content, time, source and author fields.
    Private Sub AddRule(ByVal f As Free.MainForm, ByVal title As String, ByVal url As String, ByVal kind As String, ByVal wait As Integer, ByVal timemust As Integer, ByVal ParamArray texts() As String)
        f.TabControl1.SelectedIndex = 2
        H.NodeClick(f.TreeView1, 1)
        ' StoreTests.TestRules shows that raising Label53 returns the form to add mode (Button29
        ' reads 确定添加 and ListView5 is empty), so Button29 adds a new rule here rather than saving
        ' over one loaded earlier.
        H.Raise(f.Label53, "OnClick", EventArgs.Empty)
        f.TextBox8.Text = title : f.ComboBox21.Text = title
        f.ComboBox70.Text = "gb2312" : f.ComboBox18.Text = "utf-8"
        f.NumericUpDown1.Value = wait : f.ComboBox19.SelectedIndex = timemust
        f.ListView5.Items.Add(Site & url).SubItems.Add(kind)
        ' The block option is on only when a block start is given. texts(2) and texts(3) go to
        ' TextBox12 and TextBox11, the two fields that TestRules shows CheckBox4 enabling.
        f.CheckBox4.Checked = texts(2) <> ""
        Dim boxes = {f.TextBox9, f.TextBox10, f.TextBox12, f.TextBox11, f.TextBox15, f.TextBox13, f.TextBox16, f.TextBox17, f.TextBox21, f.TextBox20, f.TextBox19, f.TextBox18,
            f.TextBox27, f.TextBox26, f.TextBox31, f.TextBox30, f.TextBox29, f.TextBox28, f.TextBox35, f.TextBox34, f.TextBox33, f.TextBox32}
        For i As Integer = 0 To texts.Length - 1
            boxes(i).Text = texts(i)
        Next
        f.Button29.PerformClick()
        H.Said("添加规则成功")
        ' Leaves only this rule checked when Button100 is clicked later.
        For Each it As ListViewItem In f.ListView4.Items
            it.Checked = it.Text = title
        Next
    End Sub

    ' The stored articles of a class as title|content|dt|fromwhere|author, ";" between them.
    Private Function Rows(ByVal cls As String) As String
        Dim s As New List(Of String)
        Using r = DbFun.db_record("select * from content where cls = '" & cls & "' order by id")
            While r.Read()
                ' Each row read is also held to an adddt within five minutes of now; Math.Abs
                ' covers both sides.
                H.Check(Math.Abs((CDate(r("adddt")) - Now).TotalMinutes) < 5, "adddt " & r("adddt"))
                s.Add(r("title") & "|" & r("content") & "|" & r("dt") & "|" & r("fromwhere") & "|" & r("author"))
            End While
        End Using
        Return String.Join(";", s)
    End Function

    Private Function Count(ByVal cls As String) As Integer
        Dim s As String = Rows(cls)
        ' An empty join means no rows, because splitting "" would still give one piece. Otherwise
        ' two rows joined as "a;b" split into 2.
        Return If(s = "", 0, s.Split(";"c).Length)
    End Function

    Private Sub Pause(ByVal ms As Integer)
        Dim until As Date = Now.AddMilliseconds(ms)
        H.Wait(Function() Now > until)
    End Sub

    Public Sub TestCollectRangedListWithFiltersThenSkipStored()
        Dim web As Process = Serve()
        Try
            Dim f = H.Main
            ' Here wait is 0 and timemust is 1. TestRules shows (0-1-3-1-false) yielding l_1 to
            ' l_3, so this range covers list_1.htm and list_2.htm. Each field gets its two markers
            ' followed by two words, e.g. <h1> and </h1> for the title, then 新闻 and 广告.
            AddRule(f, "规则测试采集", "list_[#].htm(0-1-2-1-false)", "多页", 0, 1, "href=""", """", "列表开始", "列表结束",
                    "<h1>", "</h1>", "新闻", "广告", "<div>", "</div>", "正文", "违禁", "<i>", "</i>", "<b>", "</b>", "日报", "晚报", "<u>", "</u>", "记者", "实习")
            ' The second run over the same pages finds both articles already stored. Its progress
            ' reads 0 篇 instead of 2, and Rows still returns the same two rows with no duplicates.
            For run As Integer = 1 To 2
                f.Button100.PerformClick()
                H.Eq("暂停采集", f.Button100.Text, "running caption")
                H.Eq("进行中...", f.status1.Text, "status1")
                H.Check(f.Button20.Enabled, "Button20 on")
                H.Wait(Function() Not f.Timer2.Enabled)
                H.Said("采集完毕！")
                H.Eq("已完成", f.status1.Text, "status1 at the end")
                H.Eq("开始采集", f.Button100.Text, "caption at the end")
                H.Check(Not f.Button20.Enabled, "Button20 off")
                H.Eq("已采集文章：" & If(run = 1, 2, 0) & " 篇", f.status2.Text, "progress")
                H.Eq("规则新闻一|<p>正文规则新闻一</p>|2024-05-01 10:00|人民日报|张记者;规则新闻二|<p>正文规则新闻二</p>|2024-05-02 10:00|人民日报|张记者", Rows("规则测试采集"), "articles")
            Next
        Finally
            web.Kill() : web.WaitForExit()
        End Try
    End Sub

    ' Titles are the pages' times here, so these articles are new whatever ran before.
    Public Sub TestPauseResumeAndStopInTheMiddle()
        Dim web As Process = Serve()
        Try
            Dim f = H.Main
            AddRule(f, "规则测试停止", "list_1.htm", "单页", 400, 0, "href=""", """", "", "", "<i>", "</i>", "", "", "<div>", "</div>")
            f.NumericUpDown3.Value = 2
            f.Button100.PerformClick()
            ' Waiting for the first stored article puts the pause below in the middle of a run
            ' rather than before it starts.
            H.Wait(Function() Rows("规则测试停止") <> "")
            f.Button100.PerformClick()
            H.Eq("已暂停", f.status1.Text, "status1 paused")
            H.Eq("开始采集", f.Button100.Text, "caption paused")
            ' The 300 ms settle lets work already under way land before n is taken. The following
            ' 1500 ms window must then add nothing.
            Pause(300)
            Dim n As Integer = Count("规则测试停止")
            Pause(1500)
            H.Eq(n, Count("规则测试停止"), "nothing collected while paused")
            f.Button100.PerformClick()
            H.Eq("进行中...", f.status1.Text, "status1 resumed")
            H.Wait(Function() Count("规则测试停止") > n)
            f.Button20.PerformClick()
            H.Said("采集完毕！")
            H.Eq("已完成", f.status1.Text, "status1 stopped")
            H.Eq("开始采集", f.Button100.Text, "caption stopped")
            H.Check(Not f.Button20.Enabled And Not f.Timer2.Enabled, "Button20 and Timer2 off")
            Pause(300)
            n = Count("规则测试停止")
            Pause(1500)
            H.Eq(n, Count("规则测试停止"), "nothing collected after the stop")
            H.Check(n < 6, "stopped in the middle")
            ' Runs of a rule with no wait, paused at random moments, each pause with a tab switch and a list load:
            ' the window never waits for good, and stop still ends the run.
            AddRule(f, "规则测试多停", "list_1.htm", "单页", 0, 0, "href=""", """", "", "", "<i>", "</i>", "", "", "<div>", "</div>")
            ' Each round starts, then pauses after 0 to 19 ms (rnd.Next(20) excludes 20). It then
            ' switches tabs away and back and loads the rule's class in the 采集数据管理 section.
            Dim rnd As New Random()
            For i As Integer = 1 To 40
                H.NodeClick(f.TreeView1, 1)
                For Each it As ListViewItem In f.ListView4.Items : it.Checked = it.Text = "规则测试多停" : Next
                f.Button100.PerformClick()
                Threading.Thread.Sleep(rnd.Next(20))
                f.Button100.PerformClick()
                H.Within(20, Sub()
                                 f.TabControl1.SelectedIndex = 1 : f.TabControl1.SelectedIndex = 2
                                 H.NodeClick(f.TreeView1, 2) : f.ComboBox17.Text = "规则测试多停" : f.Button14.PerformClick()
                             End Sub)
            Next
            H.NodeClick(f.TreeView1, 1)
            ' The last round may leave a run going or already over. Button20 is clicked only when
            ' it is enabled, as it is during a run in the first test.
            If f.Button20.Enabled Then f.Button20.PerformClick() : H.Said("采集完毕！")
            ' count(*) minus count(distinct title) is zero only when no title occurs twice in
            ' content. For example, 5 rows with 5 titles give 0, and one repeated title gives 1.
            H.Eq("已完成|0", f.status1.Text & "|" & H.Q("select count(*) - count(distinct title) from content"), "stopped, each page stored once")
        Finally
            ' f is scoped to the Try block, so H.Main is used here to set NumericUpDown3 back from
            ' 2 to 1 for later tests.
            H.Main.NumericUpDown3.Value = 1
            web.Kill() : web.WaitForExit()
        End Try
    End Sub

    Public Sub TestStartWithNoRuleChecked()
        Dim f = H.Main
        f.TabControl1.SelectedIndex = 2
        H.NodeClick(f.TreeView1, 1)
        For Each it As ListViewItem In f.ListView4.Items
            it.Checked = False
        Next
        f.Button100.PerformClick()
        H.Said("请至少选中一个要采集的规则！")
        H.Eq("就绪", f.status1.Text, "status1")
        H.Eq("开始采集", f.Button100.Text, "caption")
        H.Check(Not f.Timer2.Enabled, "Timer2 off")
    End Sub
End Class
