Imports System.Data.OleDb
Imports System.IO
Imports System.Data.Odbc

Imports MySQLDriverCS

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents 在线升级 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    ''' <summary>
    ''' List of scraping rules; each item's Tag holds the rule's id in the spiderule table, and only
    ''' checked items are exported.
    ''' </summary>
    Friend WithEvents ListView4 As System.Windows.Forms.ListView
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    ''' <summary>
    ''' List of replacement pairs: an item's Text is the word to replace and SubItems(1) is its
    ''' replacement, as both the import and the export handlers rely on.
    ''' </summary>
    Friend WithEvents ListView15 As System.Windows.Forms.ListView
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents WebBrowser4 As System.Windows.Forms.WebBrowser



    Private Sub Button16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button16.Click
        ' Any runtime error skips to the next statement, so a failing rule does not stop the loop
        ' and the completion message is still shown.
        On Error Resume Next
        Dim sitecount, reccount As Integer
        Dim rs As OleDbDataReader
        Dim sSql As String
        Dim ruleText As String
        Dim urllist As Object
        Dim urllistText As String

        FolderBrowserDialog1.Description = "选择一个目标文件夹，每个规则导出一个文本文件,规则名为文件名，规则内容为文件内容。"
        FolderBrowserDialog1.SelectedPath = ""
        FolderBrowserDialog1.ShowDialog()
        FolderBrowserDialog1.ShowNewFolderButton = True
        ' An empty SelectedPath means no folder was chosen, and then nothing is exported.
        Dim folder As String = FolderBrowserDialog1.SelectedPath

        If folder <> "" Then

            ' Rules are written only when BaseFun.CheckLvSel returns True; otherwise the user is
            ' asked to select at least one.
            If BaseFun.CheckLvSel(ListView4) = True Then

                For sitecount = 0 To ListView4.Items.Count - 1

                    If ListView4.Items(sitecount).Checked = True Then
                        ruleText = ""
                        ' The Tag value is appended to the SQL unquoted, so the id is matched as a
                        ' number.
                        sSql = "select * from spiderule where id = " & ListView4.Items(sitecount).Tag
                        rs = DbFun.db_record(sSql)
                        ' Only the first row is read, since the id selects a single rule.
                        rs.Read()
                        ' The first line of the file holds both charsets joined by a comma, for
                        ' example "gb2312,utf-8".
                        ruleText = ruleText & rs("charset1") & "," & rs("charset2") & vbCrLf
                        ruleText = ruleText & rs("timespan") & vbCrLf
                        ruleText = ruleText & rs("saveclass") & vbCrLf
                        '//////////////////////
                        ruleText = ruleText & "[列表页]" & vbCrLf
                        ' A null urllist becomes an empty string, so Split yields one empty
                        ' element, which the check below skips.
                        urllistText = IIf(IsDBNull(rs("urllist")), "", rs("urllist"))


                        ' List URLs are stored one per CRLF line; blank lines are dropped, so "a"
                        ' CRLF CRLF "b" exports as two lines, "a" and "b".
                        urllist = Split(urllistText, vbCrLf)
                        For reccount = 0 To UBound(urllist)
                            If urllist(reccount) <> "" Then
                                ruleText = ruleText & urllist(reccount) & vbCrLf
                            End If
                        Next reccount
                        ruleText = ruleText & "[/列表页]" & vbCrLf
                        '/////////////////////
                        ruleText = ruleText & "[内容页网址规则-" & rs("ctbeginhtm") & "//*//]" & vbCrLf
                        ruleText = ruleText & rs("cturlbeginhtm") & "//*//" & rs("cturlendhtm") & vbCrLf
                        ruleText = ruleText & "[/内容页网址规则-" & rs("ctendhtm") & "//*//]" & vbCrLf
                        ruleText = ruleText & "[文章标题-" & rs("titlemustin") & "//*//]" & vbCrLf
                        ruleText = ruleText & rs("titlebeginhtm") & "//*//" & rs("titleendhtm") & vbCrLf
                        ruleText = ruleText & "[/文章标题-" & rs("titlenotin") & "//*//]" & vbCrLf
                        ruleText = ruleText & "[文章内容-" & rs("contentmustin") & "//*//]" & vbCrLf
                        ruleText = ruleText & rs("contentbeginhtm") & "//*//" & rs("contentendhtm") & vbCrLf
                        ruleText = ruleText & "[/文章内容-" & rs("contentnotin") & "//*//]" & vbCrLf
                        ruleText = ruleText & "[文章时间-" & rs("timemustin") & "]" & vbCrLf
                        ruleText = ruleText & rs("timebeginhtm") & "//*//" & rs("timeendhtm") & vbCrLf
                        ruleText = ruleText & "[/文章时间]" & vbCrLf
                        ruleText = ruleText & "[文章来源-" & rs("frommustin") & "//*//]" & vbCrLf
                        ruleText = ruleText & rs("frombeginhtm") & "//*//" & rs("fromendhtm") & vbCrLf
                        ruleText = ruleText & "[/文章来源-" & rs("fromnotin") & "//*//]" & vbCrLf
                        ruleText = ruleText & "[文章作者-" & rs("authormustin") & "//*//]" & vbCrLf
                        ruleText = ruleText & rs("authorbeginhtm") & "//*//" & rs("authorendhtm") & vbCrLf
                        ruleText = ruleText & "[/文章作者-" & rs("authornotin") & "//*//]" & vbCrLf
                        ruleText = ruleText & "[/列表页]" & vbCrLf


                        ' The file is named after the rule's title column, so writing to
                        ' folder\title.txt overwrites an earlier export of a rule with the same title.
                        BaseFun.SaveToFile(ruleText, folder & "\" & rs("title") & ".txt")
                        rs.Close()
                        ' Lets the form repaint between rules while a long export runs.
                        My.Application.DoEvents()

                    End If
                Next
                MsgBox("导出完成！", MsgBoxStyle.Information, "提示")

            Else
                MsgBox("请至少选择一条数据！", MsgBoxStyle.Information, "提示")
            End If
        End If
    End Sub


    Private Sub ListView4_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView4.SelectedIndexChanged

    End Sub

    Private Sub 常规挖掘ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 常规挖掘ToolStripMenuItem.Click
    End Sub

    Private Sub 官方网站_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 官方网站.Click
        TabControl1.SelectedIndex = 0
    End Sub

    Private Sub 关于软件_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 关于软件.Click
        About.ShowDialog()
    End Sub

    Private Sub 软件基本设置ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 软件基本设置ToolStripMenuItem.Click
        BaseSetting.ShowDialog()
    End Sub

    Private Sub 在线升级_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 在线升级.Click
        On Error Resume Next

        ' Only a Yes answer launches the updater and closes the form.
        If MsgBox("在线更新前，将会先关闭本软件，确实要更新吗？", MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes Then
            Dim path As String
            path = Application.StartupPath & "/在线升级.exe"
            ' Starts the updater from the application folder, in a normal window with focus, before
            ' this form is disposed.
            Shell(path, AppWinStyle.NormalFocus)
            ' Disposing the form after the launch lets the updater run while this window is torn
            ' down.
            Me.Dispose()
        End If

    End Sub

    Private Sub 退出系统ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 退出系统ToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        About.Show()
    End Sub

    Private Sub ToolStripButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton5.Click
        Me.Close()
    End Sub


    Private Sub Button95_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button95.Click
        ' A failing line, for example a database error, is skipped and the import goes on to the
        ' next line.
        On Error Resume Next
        Dim linearr As Object
        Dim arr As Object
        Dim i As Integer
        Dim vfrom, vto As String
        Dim sSql As String
        Dim isok As Boolean
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.Title = "请选择要导入的Txt文件"
        OpenFileDialog1.Filter = "文本文档(*.txt)|*.txt"


        OpenFileDialog1.ShowDialog()
        Dim path As String = OpenFileDialog1.FileName

        If path <> "" Then
            Dim str As String = BaseFun.LoadFile(path)
            ' The file is read whole and split on CRLF, giving one word pair per line.
            linearr = Split(str, vbCrLf)

            For i = 0 To UBound(linearr)

                ' Only lines containing "|" are used; "foo|bar" gives the word foo and its
                ' replacement bar, and any text after a second "|" is ignored.
                If InStr(linearr(i), "|") <> 0 Then
                    arr = Split(linearr(i), "|")
                    vfrom = arr(0)
                    vto = arr(1)
                    ' Single quotes are doubled so the values can sit inside the SQL string
                    ' literals.
                    sSql = "select * from badkws where kws = '" & Replace(vfrom.Trim, "'", "''") & "' and rpkws = '" & Replace(vto.Trim, "'", "''") & "'"
                    ' A pair already stored is skipped, so importing the same file twice adds no
                    ' duplicate rows or list items.
                    isok = DbFun.db_check(sSql)
                    If isok = False Then
                        ' The stored values are trimmed, while the list item below shows them as
                        ' they were read.
                        sSql = "insert into badkws (kws,rpkws) values ('" & Replace(vfrom.Trim, "'", "''") & "','" & Replace(vto.Trim, "'", "''") & "')"
                        DbFun.db_do(sSql)
                        ' The new pair is added to the list at once, so it appears without
                        ' reloading from the database.
                        ListView15.Items.Add(vfrom)
                        ListView15.Items(ListView15.Items.Count - 1).SubItems.Add(vto)
                        ListView15.Items(ListView15.Items.Count - 1).Tag = DbFun.db_maxid("badkws", "id")
                    End If
                End If
            Next

            MsgBox("导入完成！", MsgBoxStyle.Information, "提示")

        End If


    End Sub

    Private Sub Button93_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button93.Click
        On Error Resume Next
        Dim i As Integer
        Dim fileName, exportText As String

        ' Nothing is exported unless BaseFun.CheckLvSel returns True for the list.
        If BaseFun.CheckLvSel(ListView15) = True Then
            SaveFileDialog1.FileName = ""
            SaveFileDialog1.Title = "请输入要导出Txt文件的文件名"
            SaveFileDialog1.Filter = "文本文档(*.txt)|*.txt"

            SaveFileDialog1.ShowDialog()
            fileName = SaveFileDialog1.FileName

            ' An empty FileName means the save dialog was cancelled.
            If fileName <> "" Then

                For i = 0 To ListView15.Items.Count - 1

                    If ListView15.Items(i).Checked = True Then
                        ' Each checked pair is put in front of the text built so far, so the file
                        ' lists pairs in reverse list order: checked items A→x then B→y give "B|y"
                        ' then "A|x". Each line uses the same "word|replacement" format that the
                        ' import reads.
                        exportText = ListView15.Items(i).Text & "|" & ListView15.Items(i).SubItems(1).Text & vbCrLf & exportText
                        My.Application.DoEvents()
                    End If
                Next
                BaseFun.SaveToFile(exportText, fileName)
                MsgBox("导出完成！", MsgBoxStyle.Information)
                ' Opens the saved file with the program Windows associates with .txt files, so the
                ' user can check the result.
                ShellExecute(Me.Handle.ToInt32(), "Open", fileName, "", "", 1)

            End If
        Else
            MsgBox("请至少选择一条记录导出！", MsgBoxStyle.Information, "提示")

        End If
    End Sub

    Private Sub WebBrowser4_DocumentCompleted(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs)

        Dim element As HtmlElement = Nothing
        Dim doc As HtmlDocument = WebBrowser4.Document
        For i As Integer = 0 To doc.All.Count - 1
            element = doc.All(i)
            If element.TagName = "DIV" Then
                If Len(element.InnerHtml) > 10000 Then

                End If
            End If
        Next
    End Sub


End Class
