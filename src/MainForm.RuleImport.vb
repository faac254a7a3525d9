Imports System.ComponentModel
Imports System.Management
Imports System.Data.OleDb
Imports System.IO

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Doubles every single quote so the value can sit inside a quoted SQL literal; for example,
    ''' it's becomes it''s. Nothing is returned unchanged, and the &amp; operator joins it as an
    ''' empty string.
    ''' </summary>
    Private Shared Function SqlText(ByVal value As String) As String
        If value Is Nothing Then Return value
        Return value.Replace("'", "''")
    End Function

    Private Sub Button27_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button27.Click
        On Error Resume Next
        FolderBrowserDialog1.Description = "选择一个目标文件夹,软件将导入该文件夹下的所有txt文件,文件名为采集规则的标题,文件内容为采集规则的内容。"
        ' Clearing the path first lets the test on strFilePath tell a cancelled dialog from a
        ' chosen folder.
        FolderBrowserDialog1.SelectedPath = ""
        FolderBrowserDialog1.ShowDialog()
        FolderBrowserDialog1.ShowNewFolderButton = True

        Dim strFilePath As String = FolderBrowserDialog1.SelectedPath
        Dim linkList As New LinkBase.Links
        Dim Arr As Object
        Dim ArrNum As Integer
        Dim i As Integer
        ' An empty path means no folder was chosen. In that case nothing is read and no message is
        ' shown.
        If Not (strFilePath = "") Then

            Dim dir As New System.IO.DirectoryInfo(strFilePath)
            Dim filepath As System.IO.FileInfo
            ' Every .txt file directly inside the folder is read. Subfolders are not visited.
            For Each filepath In dir.GetFiles("*.txt")
                Dim filename As String = filepath.Name
                ' Keeps only the text before the first dot, trimmed, so rules.v2.txt gives the title
                ' rules.
                filename = filename.Split(".")(0).Trim
                Dim filecontent As String = LoadFile(filepath.FullName)
                ' The text is split on vbCrLf only. The first three lines hold fixed settings,
                ' while the bracketed sections below are searched in the whole file text.
                Dim linearr As Object = Split(filecontent, vbCrLf)

                '基本设置
                Dim charset1 As String = Split(linearr(0), ",")(0)
                ' The first line holds two charsets separated by a comma; for example, utf-8,gbk
                ' gives charset1 utf-8 and charset2 gbk. Without a comma, index 1 raises an error,
                ' which the resume rule skips.
                Dim charset2 As String = Split(linearr(0), ",")(1)
                ' The second line is the interval. It is stored through Val, so 30 becomes 30, and
                ' empty or non-numeric text becomes 0.
                Dim timespanvalue As String = linearr(1)
                Dim saveclass As String = linearr(2)

                '列表页
                Dim urllist As String = getmemo(filecontent, "[列表页]", "[/列表页]")


                '网址规则
                Dim cturlbeginhtm As String = getmemo(filecontent, "[内容页网址规则-", "//*//]") '开始网址
                Dim cturlendhtm As String = getmemo(filecontent, "[/内容页网址规则-", "//*//]") '结束网址
                ' v is narrowed twice with getmemo, first by the section's own markers and then by
                ' ] and [. The result is treated as lines of pattern pairs.
                Dim v As String = getmemo(filecontent, "内容页网址规则-", "/内容页网址规则")
                v = getmemo(v, "]", "[")
                Arr = Split(v, vbCrLf)
                Dim cturlmustin As String = ""
                Dim cturlnotin As String = ""
                For ArrNum = 0 To UBound(Arr)
                    If Arr(ArrNum) <> "" Then
                        ' The first kept line gets no leading separator. Only the left accumulator
                        ' is tested to decide this.
                        If cturlmustin = "" Then
                            cturlmustin = cturlmustin & Split(Arr(ArrNum), "//*//")(0)
                            cturlnotin = cturlnotin & Split(Arr(ArrNum), "//*//")(1)
                        Else
                            cturlmustin = cturlmustin & vbCrLf & Split(Arr(ArrNum), "//*//")(0)
                            cturlnotin = cturlnotin & vbCrLf & Split(Arr(ArrNum), "//*//")(1)
                        End If
                    End If
                Next
                '网址规则

                '判断标题
                Dim ctbeginhtm As String = getmemo(filecontent, "[文章标题-", "//*//]")
                Dim ctendhtm As String = getmemo(filecontent, "[/文章标题-", "//*//]")
                ' The title, content, time, source and author sections repeat the same two-step
                ' narrowing and splitting, each into its own pair of strings.
                v = getmemo(filecontent, "文章标题-", "/文章标题")
                v = getmemo(v, "]", "[")
                Arr = Split(v, vbCrLf)
                Dim titlename As String = ""
                Dim namevalue As String = ""
                For ArrNum = 0 To UBound(Arr)
                    If Arr(ArrNum) <> "" Then
                        If titlename = "" Then
                            titlename = titlename & Split(Arr(ArrNum), "//*//")(0)
                            namevalue = namevalue & Split(Arr(ArrNum), "//*//")(1)
                        Else
                            titlename = titlename & vbCrLf & Split(Arr(ArrNum), "//*//")(0)
                            namevalue = namevalue & vbCrLf & Split(Arr(ArrNum), "//*//")(1)
                        End If
                    End If
                Next
                '判断标题

                '判断内容
                Dim contentbeginhtm As String = getmemo(filecontent, "[文章内容-", "//*//]")
                Dim contentendhtm As String = getmemo(filecontent, "[/文章内容-", "//*//]")
                v = getmemo(filecontent, "文章内容-", "/文章内容")
                v = getmemo(v, "]", "[")
                Arr = Split(v, vbCrLf)
                Dim contentname As String = ""
                Dim contentnamevalue As String = ""
                For ArrNum = 0 To UBound(Arr)
                    If Arr(ArrNum) <> "" Then
                        If contentname = "" Then
                            contentname = contentname & Split(Arr(ArrNum), "//*//")(0)
                            contentnamevalue = contentnamevalue & Split(Arr(ArrNum), "//*//")(1)
                        Else
                            contentname = contentname & vbCrLf & Split(Arr(ArrNum), "//*//")(0)
                            contentnamevalue = contentnamevalue & vbCrLf & Split(Arr(ArrNum), "//*//")(1)
                        End If
                    End If
                Next
                '判断内容


                Dim timebeginhtm As String = getmemo(filecontent, "[文章时间-", "]")
                v = getmemo(filecontent, "文章时间-", "/文章时间")
                v = getmemo(v, "]", "[")
                Arr = Split(v, vbCrLf)
                Dim timename As String = ""
                Dim timevalue As String = ""
                For ArrNum = 0 To UBound(Arr)
                    If Arr(ArrNum) <> "" Then
                        If timename = "" Then
                            timename = timename & Split(Arr(ArrNum), "//*//")(0)
                            timevalue = timevalue & Split(Arr(ArrNum), "//*//")(1)
                        Else
                            timename = timename & vbCrLf & Split(Arr(ArrNum), "//*//")(0)
                            timevalue = timevalue & vbCrLf & Split(Arr(ArrNum), "//*//")(1)
                        End If
                    End If
                Next
                '时间


                Dim frombeginhtm As String = getmemo(filecontent, "[文章来源-", "//*//]")
                Dim fromendhtm As String = getmemo(filecontent, "[/文章来源-", "//*//]")
                v = getmemo(filecontent, "文章来源-", "/文章来源")
                v = getmemo(v, "]", "[")
                Arr = Split(v, vbCrLf)

                Dim fromname As String = ""
                Dim fromvalue As String = ""
                For ArrNum = 0 To UBound(Arr)
                    If Arr(ArrNum) <> "" Then
                        If fromname = "" Then
                            fromname = fromname & Split(Arr(ArrNum), "//*//")(0)
                            fromvalue = fromvalue & Split(Arr(ArrNum), "//*//")(1)
                        Else
                            fromname = fromname & vbCrLf & Split(Arr(ArrNum), "//*//")(0)
                            fromvalue = fromvalue & vbCrLf & Split(Arr(ArrNum), "//*//")(1)
                        End If
                    End If
                Next


                Dim authorbeginhtm As String = getmemo(filecontent, "[文章作者-", "//*//]")
                Dim authorendhtm As String = getmemo(filecontent, "[/文章作者-", "//*//]")
                v = getmemo(filecontent, "文章作者-", "/文章作者")
                v = getmemo(v, "]", "[")
                Arr = Split(v, vbCrLf)

                Dim authorname As String = ""
                Dim authorvalue As String = ""
                For ArrNum = 0 To UBound(Arr)
                    If Arr(ArrNum) <> "" Then
                        If authorname = "" Then
                            authorname = authorname & Split(Arr(ArrNum), "//*//")(0)
                            authorvalue = authorvalue & Split(Arr(ArrNum), "//*//")(1)
                        Else
                            authorname = authorname & vbCrLf & Split(Arr(ArrNum), "//*//")(0)
                            authorvalue = authorvalue & vbCrLf & Split(Arr(ArrNum), "//*//")(1)
                        End If
                    End If
                Next


                ' A rule is inserted only when db_check returns False for a lookup by the trimmed
                ' title. Otherwise the file is passed over and is not counted.
                If db_check("select id from spiderule where title = '" & SqlText(filename.Trim) & "'") = False Then
                    ' Every text value goes through SqlText so embedded quotes stay inside their
                    ' literals. The timespan and the time start value are written unquoted as
                    ' numbers produced by Val.
                    Dim sqlstr As String = "insert into spiderule (title,charset1,charset2,timespan,saveclass,urllist,cturlbeginhtm,cturlendhtm,ctbeginhtm,ctendhtm,titlebeginhtm,titleendhtm,titlemustin,titlenotin,contentbeginhtm,contentendhtm,contentmustin,contentnotin,timebeginhtm,timeendhtm,timemustin,frombeginhtm,fromendhtm,frommustin,fromnotin,authorbeginhtm,authorendhtm,authormustin,authornotin) values ('" & SqlText(filename) & "','" & SqlText(charset1) & "','" & SqlText(charset2) & "'," & Val(timespanvalue) & ",'" & SqlText(saveclass) & "','" & SqlText(urllist) & "','" & SqlText(cturlmustin) & "','" & SqlText(cturlnotin) & "','" & SqlText(cturlbeginhtm) & "','" & SqlText(cturlendhtm) & "','" & SqlText(titlename) & "','" & SqlText(namevalue) & "','" & SqlText(ctbeginhtm) & "','" & SqlText(ctendhtm) & "','" & SqlText(contentname) & "','" & SqlText(contentnamevalue) & "','" & SqlText(contentbeginhtm) & "','" & SqlText(contentendhtm) & "','" & SqlText(timename) & "','" & SqlText(timevalue) & "'," & Val(timebeginhtm) & ",'" & SqlText(fromname) & "','" & SqlText(fromvalue) & "','" & SqlText(frombeginhtm) & "','" & SqlText(fromendhtm) & "','" & SqlText(authorname) & "','" & SqlText(authorvalue) & "','" & SqlText(authorbeginhtm) & "','" & SqlText(authorendhtm) & "')"
                    Err.Clear()
                    db_do(sqlstr)
                    ' A failed insert stores nothing: the file gets no list row and is not counted.
                    If Err.Number <> 0 Then Continue For

                    Dim listitem As New ListViewItem
                    listitem.Text = filename
                    listitem.SubItems.Add(saveclass)
                    ' Called right after db_do on the same table. Its result becomes the item's
                    ' Tag, linking the list row to a database id.
                    Dim maxid As Integer = db_maxid("spiderule", "id")
                    listitem.Tag = maxid
                    ListView4.Items.Add(listitem)
                    ' Counts only rules that reached the insert branch; files skipped by the title
                    ' check add nothing.
                    i = i + 1
                End If
            Next

            ' Shown once after the whole folder has been processed. It reports the count even when
            ' it is zero.
            MsgBox("成功导入" & i & "条数据！", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")
        End If
    End Sub


End Class
