Imports System.Data.OleDb
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents status1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents TreeView1 As System.Windows.Forms.TreeView
    Friend WithEvents TabControl3 As System.Windows.Forms.TabControl
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents txtclass As System.Windows.Forms.ComboBox
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ListView22 As System.Windows.Forms.ListView
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents ComboBox17 As System.Windows.Forms.ComboBox
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Switches the right-hand area to the section of the clicked tree node and fills that
    ''' section's lists from the database. It runs only when no keyword collection is in progress
    ''' and status1 does not show the running text. Because of On Error Resume Next, a failing
    ''' statement is skipped and execution goes on with the next line, so a failed query leaves the
    ''' lists partly filled instead of raising an error.
    ''' </summary>
    Private Sub TreeView1_NodeMouseClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView1.NodeMouseClick
        On Error Resume Next
        ' Checked first, so an active keyword collection blocks the switch even if status1 shows
        ' no running work.
        If listkws.Count > 0 Then
            MsgBox("正在进行关键词文章采集，请先停止后再切换栏目！", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")
            Exit Sub
        End If

        If status1.Text = "进行中..." Then
            MsgBox("请先暂停当前的操作！", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")
            Exit Sub
        End If
        ' The node's index among its siblings picks the section; indexes 0, 1 and 2 also pick the
        ' TabControl3 page of the same number, and any other index changes nothing.
        Select Case e.Node.Index
            Case 0

                '智能采集管理
                Me.Label5.Text = "智能采集-功能介绍"
                Me.TextBox1.Text = "智能采集：即傻瓜型采集，你只要输入一个关键词，做一些基本的设置，就可以采集该关键词相关的新闻文章或者博客文章。智能采集简单易用，无须设置复杂的采集规则，但是也存在采集成功率不高，采集文章质量参差不齐等缺点。一般适合新手或者无固定采集数据源的用户使用。"
                Me.TabControl3.SelectedIndex = 0

                '列出数据库分类
                Dim sqlstr As String = "select distinct cls from content"
                Dim dr As OleDbDataReader
                dr = DbFun.db_record(sqlstr)
                Me.txtclass.Items.Clear()
                ' Each distinct cls value becomes one class choice; a NULL and an empty string
                ' both show as the default class name, so both together add that name twice.
                While dr IsNot Nothing AndAlso dr.Read()

                    If IsDBNull(dr(0)) Then
                        Me.txtclass.Items.Add("默认分类")
                    Else
                        If dr(0) = "" Then
                            Me.txtclass.Items.Add("默认分类")
                        Else
                            Me.txtclass.Items.Add(dr(0))
                        End If
                    End If

                    ' Lets the form repaint and process input between rows while the reader is
                    ' open.
                    Application.DoEvents()

                End While
                dr.Close()


                '列出所有采集的关键词
                sqlstr = "select * from ctkws order by id desc"
                ' Emptied first, so a failed query leaves no closed reader for the loop below.
                dr = Nothing
                dr = DbFun.db_record(sqlstr)
                Me.ListView22.Items.Clear()
                While dr IsNot Nothing AndAlso dr.Read()
                    ' Subitems are added in the order kw, source, maxnum, dts, class, which must
                    ' match the ListView22 column order.
                    Me.ListView22.Items.Add(dr("kw"))
                    Me.ListView22.Items(Me.ListView22.Items.Count - 1).SubItems.Add(dr("source"))
                    Me.ListView22.Items(Me.ListView22.Items.Count - 1).SubItems.Add(dr("maxnum"))
                    Me.ListView22.Items(Me.ListView22.Items.Count - 1).SubItems.Add(dr("dts"))
                    Me.ListView22.Items(Me.ListView22.Items.Count - 1).SubItems.Add(dr("class"))
                    ' The row's first column is kept in Tag so later actions on the item can find
                    ' its row without using the displayed text.
                    Me.ListView22.Items(Me.ListView22.Items.Count - 1).Tag = dr(0)

                    Application.DoEvents()
                End While
                dr.Close()


            Case 1
                '规则采集管理
                Me.Label5.Text = "规则采集-功能介绍"
                Me.TextBox1.Text = "规则采集：即定向型采集，专门针对某一个网站进行数据采集，但是需要对采集网站的列表页和内容页指定相应的规则，才可以采集该网站的数据。智能采集速度快，成功率高，一般适合需要固定采集网站采集数据且对网站采集规则比较了解的用户。"
                Me.TabControl3.SelectedIndex = 1

                '列出所有采集规则
                Dim sqlstr As String = "select * from spiderule order by id desc"
                Dim dr As OleDbDataReader
                dr = DbFun.db_record(sqlstr)
                Me.ListView4.Items.Clear()
                While dr IsNot Nothing AndAlso dr.Read()
                    ' Only the rule title and its save class are shown; the first column goes into
                    ' Tag as in the keyword list.
                    Me.ListView4.Items.Add(dr("title"))
                    Me.ListView4.Items(Me.ListView4.Items.Count - 1).SubItems.Add(dr("saveclass"))

                    Me.ListView4.Items(Me.ListView4.Items.Count - 1).Tag = dr(0)

                    Application.DoEvents()
                End While
                dr.Close()


            Case 2
                Me.Label5.Text = "采集数据管理-功能介绍"
                Me.TextBox1.Text = "采集数据管理：通过采集得到的数据将根据各自的分类进入本地数据库，在这个栏目里，你可以对数据进行分类更改、删除、更新、导入导出等操作。"
                Me.TabControl3.SelectedIndex = 2

                '列出数据库分类
                Dim sqlstr As String = "select distinct cls from content"
                Dim dr As OleDbDataReader
                dr = DbFun.db_record(sqlstr)
                Me.ComboBox17.Items.Clear()
                ' The all-classes entry is added before the database classes, so index 0 of
                ' ComboBox17 always means no class filter, and the selection below relies on that.
                Me.ComboBox17.Items.Add("所有分类")

                ' ComboBox1 gets the same classes as ComboBox17 but without the all-classes entry,
                ' so its indexes are one lower.
                Me.ComboBox1.Items.Clear()
                While dr IsNot Nothing AndAlso dr.Read()
                    If IsDBNull(dr(0)) Then
                        Me.ComboBox17.Items.Add("默认分类")
                        Me.ComboBox1.Items.Add("默认分类")
                    Else
                        If dr(0) = "" Then
                            Me.ComboBox17.Items.Add("默认分类")
                            Me.ComboBox1.Items.Add("默认分类")
                        Else
                            Me.ComboBox17.Items.Add(dr(0))
                            Me.ComboBox1.Items.Add(dr(0))
                        End If

                    End If

                    Application.DoEvents()
                End While
                dr.Close()
                Me.ComboBox17.SelectedIndex = 0


        End Select
    End Sub
    Private Sub Panel6_Resize(sender As Object, e As EventArgs) Handles Panel6.Resize
        ' Keeps GroupBox1 70 pixels shorter than the panel, so it follows the panel's height.
        Me.GroupBox1.Height = Me.Panel6.Height - 70

    End Sub

    Private Sub GroupBox1_Resize(sender As Object, e As EventArgs) Handles GroupBox1.Resize
        ' ListView22 fills the group box apart from a fixed 70-pixel band in height and 20 pixels
        ' in width. The buttons below are moved to 30 pixels past the list's height, so they stay
        ' in one row under the list.
        Me.ListView22.Height = Me.GroupBox1.Height - 70
        Me.ListView22.Width = Me.GroupBox1.Width - 20

        Me.Button2.Top = Me.ListView22.Height + 30
        Me.Button3.Top = Me.ListView22.Height + 30
        Me.Button4.Top = Me.ListView22.Height + 30
        Me.Button5.Top = Me.ListView22.Height + 30
        Me.Button6.Top = Me.ListView22.Height + 30
        Me.Button99.Top = Me.ListView22.Height + 30
    End Sub

    Private Sub Panel7_Resize(sender As Object, e As EventArgs) Handles Panel7.Resize
        ' The three group boxes keep the panel's width less 10. GroupBox5 also follows the panel's
        ' height less a fixed 435, so it grows and shrinks one for one with the panel.
        Me.GroupBox3.Width = Me.Panel7.Width - 10
        Me.GroupBox4.Width = Me.Panel7.Width - 10
        Me.GroupBox5.Width = Me.Panel7.Width - 10
        Me.GroupBox5.Height = Me.Panel7.Height - 435
    End Sub

    Private Sub Panel18_Resize(sender As Object, e As EventArgs) Handles Panel18.Resize
        ' Same scheme as Panel7_Resize, with GroupBox10 taking the panel's height less 480.
        Me.GroupBox13.Width = Me.Panel18.Width - 10
        Me.GroupBox31.Width = Me.Panel18.Width - 10
        Me.GroupBox10.Width = Me.Panel18.Width - 10
        Me.GroupBox10.Height = Me.Panel18.Height - 480
    End Sub

    Private Sub GroupBox13_Resize(sender As Object, e As EventArgs) Handles GroupBox13.Resize
        Me.TabControl6.Width = Me.GroupBox13.Width - 10
    End Sub


    Private Sub TabPage20_Resize(sender As Object, e As EventArgs) Handles TabPage20.Resize
        ' Keeps TabControl7 10 pixels inside TabPage20 in both directions.
        Me.TabControl7.Width = Me.TabPage20.Width - 10
        Me.TabControl7.Height = Me.TabPage20.Height - 10
    End Sub

    ''' <summary>
    ''' Splits the list-page entries of ListView5 into single pages (ListBox1) and all other entries
    ''' (ListBox2) on the UrlList form, then shows it modally. Both boxes are cleared first, so
    ''' opening the form again does not repeat entries. ListView5_DoubleClick does exactly the same.
    ''' </summary>
    Private Sub Button25_Click(sender As Object, e As EventArgs) Handles Button25.Click
        UrlList.ListBox1.Items.Clear()
        UrlList.ListBox2.Items.Clear()
        For i As Integer = 0 To Me.ListView5.Items.Count - 1
            If Me.ListView5.Items(i).SubItems(1).Text.ToString() = "单页" Then
                UrlList.ListBox1.Items.Add(Me.ListView5.Items(i).Text)
            Else
                UrlList.ListBox2.Items.Add(Me.ListView5.Items(i).Text)
            End If
        Next
        UrlList.ShowDialog()
    End Sub

    Private Sub ListView5_DoubleClick(sender As Object, e As EventArgs) Handles ListView5.DoubleClick
        UrlList.ListBox1.Items.Clear()
        UrlList.ListBox2.Items.Clear()
        For i As Integer = 0 To Me.ListView5.Items.Count - 1
            If Me.ListView5.Items(i).SubItems(1).Text.ToString() = "单页" Then
                UrlList.ListBox1.Items.Add(Me.ListView5.Items(i).Text)
            Else
                UrlList.ListBox2.Items.Add(Me.ListView5.Items(i).Text)
            End If
        Next
        UrlList.ShowDialog()
    End Sub

    Private Sub Button28_Click(sender As Object, e As EventArgs) Handles Button28.Click
        CheckRule()
    End Sub

    ''' <summary>
    ''' Expands every list-page entry in ListView5 into the concrete addresses it stands for
    ''' (ListUrls) and shows them in TestRule's tree. ComboBox70 and ComboBox18 are copied into
    ''' TestRule first.
    ''' </summary>
    Private Sub CheckRule()
        On Error Resume Next


        ' And binds tighter than Or, so the test is true when exactly one of the two block strings
        ' is empty; both empty or both filled passes.
        If Me.TextBox11.Text = "" And Me.TextBox12.Text <> "" Or Me.TextBox12.Text = "" And Me.TextBox11.Text <> "" Then
            MsgBox("内容网址区块截取的开始字符串和结束字符串不能有一个为空！", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")
            Me.TabControl6.SelectedIndex = 1
            Exit Sub
        End If

        If Me.ListView5.Items.Count = 0 Then
            MsgBox("请至少添加一个文章列表页网址！", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")
            Me.TabControl6.SelectedIndex = 1
            Exit Sub
        End If

        Dim i As Integer

        TestRule.TextBox7.Text = Me.ComboBox70.Text.Trim
        TestRule.TextBox8.Text = Me.ComboBox18.Text.Trim
        TestRule.TreeView1.Nodes.Clear()

        For i = 0 To Me.ListView5.Items.Count - 1
            For Each u As String In ListUrls(Me.ListView5.Items(i).Text, Me.ListView5.Items(i).SubItems(1).Text = "单页")
                TestRule.TreeView1.Nodes.Add(u)
            Next
        Next
        ' Shown modally, so CheckRule returns only after the preview is closed.
        TestRule.ShowDialog()
    End Sub

    ''' <summary>
    ''' The addresses one list-page entry stands for. A single page is taken as it is. A ranged
    ''' entry keeps the text before its first "(" as the template, and its "[#]" is replaced by
    ''' each value of the range. The range is read from the dash-separated value that GetMemo
    ''' returns for the "(" and ")" delimiters.
    ''' </summary>
    Private Function ListUrls(ByVal url As String, ByVal onepage As Boolean) As List(Of String)
        On Error Resume Next
        Dim arr, arr2
        Dim template, ChangeStrs, Memo As String
        Dim Beg, Ends, d, increment As Integer
        Dim zeroPad As Boolean
        Dim addstr As String
        Dim p As Integer

        ListUrls = New List(Of String)
        If onepage Then
            ListUrls.Add(url)
        Else

            arr = Split(url, "(")
            template = arr(0)
            Memo = BaseFun.GetMemo(url, "(", ")")

            ' Fields of the range: type, start, end, then for the numeric type a step and a
            ' padding flag. These fields are converted implicitly on assignment to the Integer
            ' and Boolean variables.
            arr2 = Split(Memo, "-")
            Beg = arr2(1)
            Ends = arr2(2)

            ' Type 0 is a numeric range with step and optional zero padding; any other type is
            ' a character-code range.
            If CInt(arr2(0)) = 0 Then

                increment = arr2(3)
                ' Only the exact lowercase text "false" turns padding off; any other value
                ' turns it on.
                If arr2(4) = "false" Then ''不补零
                    zeroPad = False
                Else
                    zeroPad = True
                End If
                ' With start 2, end 10 and step 4, the values are 2, 6 and 10.
                For d = Beg To Ends Step increment
                    addstr = ""
                    p = 0
                    ' Padding widens each number to the digit count of the end value. With end
                    ' 100 and d = 7, p = 3 - 1 = 2, so "[#]" in list_[#].html becomes 007 and
                    ' the address is list_007.html.
                    If Len(CStr(d)) < Len(CStr(Ends)) Then
                        p = Len(CStr(Ends)) - Len(CStr(d))
                    End If
                    If zeroPad = True Then
                        For h As Integer = 1 To p
                            addstr = addstr & "0"
                        Next
                    End If
                    ChangeStrs = template.Replace("[#]", addstr & d)
                    ListUrls.Add(ChangeStrs)
                Next

            Else


                ' Start and end are character codes taken one by one, with no step or padding;
                ' 65 to 67 gives the addresses with A, B and C in place of "[#]".
                For d = Beg To Ends
                    ChangeStrs = template.Replace("[#]", Chr(d))
                    ListUrls.Add(ChangeStrs)
                Next

            End If

        End If
    End Function
End Class
