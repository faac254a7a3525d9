Imports Microsoft.Win32
Imports System.ComponentModel 'BackgroundWorker
Imports System.Management '获取硬件序列号
Imports System.Data.OleDb
Imports System.Drawing.Imaging
Imports System.Data.SqlClient
Imports MySQLDriverCS
Imports Free.LinkBase

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    '管理
    Private Sub TreeView3_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView3.NodeMouseClick
        ' On Error Resume Next means a failure below, such as the local store query in case 0, is
        ' swallowed, and the handler carries on with the next statement.
        On Error Resume Next
        ' The status label doubles as a busy flag. While a batch shows "进行中...", switching tabs is
        ' refused, so the running job's controls stay on screen.
        If status1.Text = "进行中..." Then
            MsgBox("请先暂停当前的操作！", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")
        Else
            ' Tree nodes map to TabControl4 pages by position: node 0 opens page 0, node 1 opens
            ' page 1, and so on. Reordering either side breaks the pairing.
            TabControl4.SelectedIndex = e.Node.Index
            Select Case e.Node.Index
                Case 0
                    Label6.Text = "本地库批量-功能介绍"
                    TextBox4.Text = "针对采集到本地的数据（本地库）进行批量伪原创：根据条件，获取数据，选择需要批量伪原创的数据，选择伪原创规则，点击开始批量伪原创，伪原创后将直接更新本地库中的标题和内容。"
                    Dim sql, str As String
                    Dim rs As OleDbDataReader
                    ' The category filter is filled from the distinct cls values of the local
                    ' store's content table, which DbFun.db_record reads.
                    sql = "select distinct cls from content"
                    rs = DbFun.db_record(sql)
                    ComboBox4.Items.Clear()
                    ' "所有分类" always sits at index 0 and is selected at the end, so the filter
                    ' starts with no category restriction.
                    ComboBox4.Items.Add("所有分类")
                    Do While rs IsNot Nothing AndAlso rs.Read()
                        ' Null and empty categories both appear as "默认分类". If the table holds
                        ' both, that entry is listed twice, because distinct treats null and empty
                        ' as different values.
                        If IsDBNull(rs.Item(0)) Then
                            ComboBox4.Items.Add("默认分类")
                        Else
                            If rs.Item(0) = "" Then
                                ComboBox4.Items.Add("默认分类")
                            Else
                                ComboBox4.Items.Add(rs.Item(0))
                            End If
                        End If
                        ' DoEvents keeps the window repainting while many categories are read.
                        My.Application.DoEvents()
                    Loop
                    rs.Close()
                    ComboBox4.SelectedIndex = 0
                Case 1
                    Label6.Text = "本地文本文件批量-功能介绍"
                    TextBox4.Text = "针对本地文件夹下面的所有文本文件进行批量伪原创：文本文件标题为文章标题，文本文件内容为文章内容，伪原创后将直接替换原来文本文件的内容。"

                Case 2
                    Label6.Text = "Access数据库批量-功能介绍"
                    TextBox4.Text = "针对任意Access数据库里的数据进行批量伪原创：首先根据设置打开数据库获取数据表，然后选择一个数据表并获取表里的字段，再设置好文章标题、内容等各自对应的字段后获取数据库表里的数据，选定需要的数据进行批量伪原创，伪原创后将直接更新数据库中的标题和内容。"

                Case 3
                    Label6.Text = "SQLServer批量-功能介绍"
                    TextBox4.Text = "针对任意SQLServer数据库进行批量伪原创：首先设定好链接数据库的基本信息打开数据库获取数据表，然后选择一个数据表并获取表里的字段，再设置好文章标题、内容等各自对应的字段后获取数据库表里的数据，选定需要的数据进行批量伪原创，伪原创后将直接更新数据库中的标题和内容。"

                Case 4
                    Label6.Text = "MySql批量-功能介绍"
                    TextBox4.Text = "针对任意MySql数据库进行批量伪原创：首先设定好链接数据库的基本信息打开数据库获取数据表，然后选择一个数据表并获取表里的字段，再设置好文章标题、内容等各自对应的字段后获取数据库表里的数据，选定需要的数据进行批量伪原创，伪原创后将直接更新数据库中的标题和内容。"

            End Select
        End If

    End Sub
    '发布管理各个分页居然大小
    Private Sub TabPage11_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPage11.Resize
        ''access
        ListView2.Width = TabPage11.Width - 20
        ' The list fills the page minus a fixed band, and the button panel is pinned 110 pixels
        ' above the bottom edge. For example, a page 500 pixels high gives a list height of 340
        ' and a panel top of 390.
        ListView2.Height = TabPage11.Height - 160
        Panel20.Top = TabPage11.Height - 110
    End Sub
    Private Sub TabPage12_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPage12.Resize
        ''MySql
        ListView6.Width = TabPage12.Width - 20
        ListView6.Height = TabPage12.Height - 160
        Panel22.Top = TabPage12.Height - 110
    End Sub

    Private Sub TabPage13_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPage13.Resize
        ''sqlServer
        ListView3.Width = TabPage13.Width - 20
        ' This page reserves 255 pixels below the list instead of 160. A page 500 pixels high
        ' gives a list height of 245 and a panel top of 390, leaving a 145-pixel gap.
        ListView3.Height = TabPage13.Height - 255
        Panel21.Top = TabPage13.Height - 110
    End Sub
    Private Sub TabPage17_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPage17.Resize
        ''Free
        ListView10.Width = TabPage17.Width - 20
        ' With a 265-pixel reserve, a page 500 pixels high gives a list height of 235 and a panel
        ' top of 390.
        ListView10.Height = TabPage17.Height - 265
        Panel23.Top = TabPage17.Height - 110
    End Sub

    Private Sub TabPage26_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPage26.Resize
        ''文本文件
        ListView11.Width = TabPage26.Width - 20
        ' The same 265-pixel layout is used as on TabPage17.
        ListView11.Height = TabPage26.Height - 265
        Panel24.Top = TabPage26.Height - 110
    End Sub

    Private Sub Button7_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button7.Click
        ' The button is disabled while BaseFun.GetContent fills ListView2, using the category in
        ' ComboBox4 and the value in ComboBox10, so a second click cannot start an overlapping
        ' load.
        Button7.Enabled = False
        Call BaseFun.GetContent(ListView2, ComboBox4.Text, ComboBox10.Text)
        Button7.Enabled = True
    End Sub
    '以下是发布至Access数据库的部分

    '以下是发布至数据库 aceess 的部分
    '数据库密码的判断
    Private Sub CheckBox7_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox7.CheckedChanged
        ' The password box is editable only while the box is ticked. Unticking clears it, so
        ' Button10 then builds the passwordless connection string.
        If CheckBox7.Checked = True Then
            TextBox36.Enabled = True
            TextBox36.Text = "输入数据库密码"
        Else
            TextBox36.Enabled = False
            TextBox36.Text = ""
        End If
    End Sub
    Private Sub TextBox37_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox37.Click
        FolderBrowserDialog1.Description = "选择一个目标文件夹,软件将遍历该文件夹下的所有文件夹,导入每个文件夹（含子文件夹）下的所有txt格式的文章,文件名为文章标题,文件内容为文章内容。"
        FolderBrowserDialog1.SelectedPath = ""
        FolderBrowserDialog1.ShowDialog()
        ' Because this is set after ShowDialog, it takes effect the next time the dialog opens.
        FolderBrowserDialog1.ShowNewFolderButton = True
        ' The path is read whatever the dialog result. Cancelling leaves the SelectedPath that was
        ' reset just before, so the box becomes empty.
        TextBox37.Text = FolderBrowserDialog1.SelectedPath
    End Sub
    '浏览文件
    Private Sub TextBox5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox5.Click
        OpenFileDialog1.Title = "请选择Access数据库文件所在路径"
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.ShowDialog()
        ' Only a chosen file replaces the path. FileName was reset to empty, so cancelling keeps
        ' the previous text.
        If OpenFileDialog1.FileName <> "" Then
            TextBox5.Text = OpenFileDialog1.FileName
        End If
    End Sub
    '打开数据库获取数据表
    Private Sub Button10_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button10.Click
        ' With Resume Next, a failed Open does not jump anywhere. It leaves Err.Description set,
        ' and that is checked right after Open.
        On Error Resume Next
        If TextBox5.Text = "" Then
            MsgBox("必须设定数据库文件！", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")
            TextBox5.Focus()
            Exit Sub
        End If
        Dim ConnStr As String
        ' An empty password box selects the plain Jet 4.0 string. Otherwise the text is appended
        ' as Jet OLEDB:Database Password.
        If TextBox36.Text = "" Then 'accessConn
            ConnStr = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & TextBox5.Text.Trim & ";Persist Security Info=False" 'Access没有密码时候的写法(连接字符串)
        Else
            ConnStr = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & TextBox5.Text.Trim & ";Jet OLEDB:Database Password=" + TextBox36.Text 'Access有密码时候的写法(连接字符串)
        End If
        ' The connection is kept in BaseFun.accessConn, which Button11, Button39 and Button41 also
        ' use (发布至Access keeps its own). Opening here closes and replaces any Access connection
        ' already held there, and the new one stays open.
        If Not BaseFun.accessConn Is Nothing Then BaseFun.accessConn.Close()
        BaseFun.accessConn = New OleDbConnection(ConnStr)
        BaseFun.accessConn.Open()
        If Err.Description <> "" Then
            MsgBox("数据库文件打开失败，原因：" + vbCrLf + Err.Description)
        Else
            ' Each schema row carries the table name in column 2.
            Dim Data As DataTable = BaseFun.accessConn.GetSchema("tables")
            ' The loop below walks Data.Rows, not this filtered DefaultView. Tables are therefore
            ' screened by name inside the loop instead.
            Data.DefaultView.RowFilter = "table_type='table'"
            Dim dataR As DataRow
            ComboBox7.Items.Clear()
            For Each dataR In Data.Rows
                ' InStr returns 0 when "msys" is absent, so only names without it are kept.
                ' MSysObjects is dropped, and so would be a user table named "cmsys_log", because
                ' the match is case-insensitive and anywhere in the name.
                If InStr(dataR(2).ToString.ToLower, "msys") <= 0 Then
                    ComboBox7.Items.Add(dataR(2).ToString)
                End If
            Next
            ' The first table is preselected so Button11 can read its columns at once.
            If ComboBox7.Items.Count > 0 Then
                ComboBox7.SelectedIndex = 0
            Else
                MsgBox("未获取到数据表信息！", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")
            End If
        End If
    End Sub

    Private Sub Button11_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button11.Click
        On Error Resume Next
        ' Columns can only be listed after Button10 has filled the table list.
        If ComboBox7.Items.Count = 0 Then
            MsgBox("未获取数据表，请先打开数据库获取数据表。", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")
            Button10.Focus()
            Exit Sub
        End If
        If BaseFun.accessConn Is Nothing Then
            MsgBox("请先打开数据库获取数据表!" + vbCrLf + Err.Description)
        Else
            ' The restriction array is catalog, schema, table. Only the table is given, so the
            ' columns of ComboBox7's table come back, with the column name in column 3.
            Dim data As DataTable = BaseFun.accessConn.GetSchema("columns", New String() {Nothing, Nothing, ComboBox7.Text})
            Dim dataR As DataRow
            ' The three combos get the same field list. Button39 reads them as the title
            ' (ComboBox8), content (ComboBox9) and ID (ComboBox68) fields.
            ComboBox8.Items.Clear()
            ComboBox9.Items.Clear()
            ComboBox68.Items.Clear()
            For Each dataR In data.Rows
                ComboBox8.Items.Add(dataR(3).ToString)
                ComboBox9.Items.Add(dataR(3).ToString)
                ComboBox68.Items.Add(dataR(3).ToString)
            Next
            ' Exit Sub here means an empty column list produces one message rather than three.
            If ComboBox8.Items.Count > 0 Then
                ComboBox8.SelectedIndex = 0
            Else
                MsgBox("未获取字段信息！", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")
                Exit Sub
            End If
            If ComboBox9.Items.Count > 0 Then
                ComboBox9.SelectedIndex = 0
            Else
                MsgBox("未获取字段信息！", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")
            End If
            If ComboBox68.Items.Count > 0 Then
                ComboBox68.SelectedIndex = 0
            Else
                MsgBox("未获取字段信息！", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")
            End If
        End If
    End Sub

    Private Sub Button39_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button39.Click
        On Error Resume Next
        ' Checks run in order: table, title, content, ID, distinctness, then connection. Only the
        ' first failing one is reported.
        If ComboBox7.Text = "" Then
            MsgBox("请先选择数据表，然后再设置数据字段！", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")
            ComboBox7.Focus()
            Exit Sub
        End If
        If ComboBox8.Text = "" Then
            MsgBox("必须设置文章标题对应的字段！", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")
            Exit Sub
        End If

        If ComboBox9.Text = "" Then
            MsgBox("必须设置文章内容对应的字段！", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")
            Exit Sub
        End If
        If ComboBox68.Text = "" Then
            MsgBox("必须设置文章ID对应的字段！", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")
            Exit Sub
        End If
        ' Title, content and ID must name three different columns. Any pair that matches is
        ' rejected before a query runs.
        If ComboBox9.Text = ComboBox8.Text Or ComboBox68.Text = ComboBox8.Text Or ComboBox9.Text = ComboBox68.Text Then
            MsgBox("内容对应字段、标题对应字段、文章ID字段不能又相同！", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")
            Exit Sub
        End If
        If BaseFun.accessConn Is Nothing Then
            MsgBox("请先打开数据库获取数据表！", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")
            Exit Sub
        End If
        ' Marking the status busy blocks both tree handlers from switching tabs until it is reset
        ' to "就绪".
        status1.Text = "进行中..."
        Button39.Text = "正在获取中..."
        Button39.Enabled = False
        Dim Cmd As New OleDbCommand
        Cmd.Connection = BaseFun.accessConn

        Dim sortOrder As String
        ' ComboBox71 index 0 sorts by the ID field descending. Any other index sorts ascending.
        If ComboBox71.SelectedIndex = 0 Then
            sortOrder = " desc"
        Else
            sortOrder = " asc"
        End If
        Dim rs As OleDbDataReader
        Dim i As Integer
        Dim SQLstr As String
        ' TextBox72 caps the row count through Jet's TOP clause. "0" or non-numeric text loads
        ' every row. For example, "50" with table T and ID field id gives "select top 50 * from
        ' [T] order by [id] desc".
        If IsNumeric(TextBox72.Text) Then
            If TextBox72.Text = "0" Then
                ' Names are bracketed with "]" doubled, so a name containing spaces or a closing
                ' bracket still parses. For example, table a]b becomes [a]]b].
                SQLstr = "select * from [" & ComboBox7.Text.Trim.Replace("]", "]]") & "] order by [" & ComboBox68.Text.Trim.Replace("]", "]]") & "]" & sortOrder
            Else
                SQLstr = "select top " & CLng(TextBox72.Text.Trim) & " * from [" & ComboBox7.Text.Trim.Replace("]", "]]") & "] order by [" & ComboBox68.Text.Trim.Replace("]", "]]") & "]" & sortOrder
            End If
        Else
            SQLstr = "select * from [" & ComboBox7.Text.Trim.Replace("]", "]]") & "] order by [" & ComboBox68.Text.Trim.Replace("]", "]]") & "]" & sortOrder
        End If
        Cmd.CommandText = SQLstr
        rs = Cmd.ExecuteReader()
        ListView3.Items.Clear()
        Do While rs IsNot Nothing AndAlso rs.Read()
            ' Each row becomes one ListView3 item: the title as its text, the content as a
            ' subitem, and the ID in Tag. Null values become empty strings.
            ListView3.Items.Add(IIf(IsDBNull(rs.Item(ComboBox8.Text.Trim)), "", rs.Item(ComboBox8.Text.Trim)))
            ListView3.Items(ListView3.Items.Count - 1).SubItems.Add(IIf(IsDBNull(rs.Item(ComboBox9.Text.Trim)), "", rs.Item(ComboBox9.Text.Trim)))
            ListView3.Items(ListView3.Items.Count - 1).Tag = IIf(IsDBNull(rs.Item(ComboBox68.Text.Trim)), "", rs.Item(ComboBox68.Text.Trim))
            i = i + 1
            ' DoEvents runs every 10 rows, which keeps the window responsive without paying its
            ' cost on every row.
            If i Mod 10 = 0 Then
                My.Application.DoEvents()
            End If
        Loop
        rs.Close()
        status2.Text = "已获取 " + CType(ListView10.Items.Count, String) + " 条数据！"
        status2.Text = ""
        ' Resetting the status to "就绪" re-enables tab switching in the tree handlers.
        status1.Text = "就绪"
        MsgBox("共获取 " + CType(ListView3.Items.Count, String) + " 条数据！", MsgBoxStyle.OkOnly)
        Button39.Text = "获取数据库数据"
        Button39.Enabled = True
    End Sub
    Private Sub Button9_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button9.Click
        ' Selection over ListView3 is delegated to BaseFun.SelectAll, which also receives this
        ' button.
        Call BaseFun.SelectAll(Button9, ListView3)
    End Sub
    Private Sub Button57_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button57.Click
        On Error Resume Next
        ' All four fields are required, password included. The string built below carries User ID
        ' and Password, so SQL Server authentication is what gets attempted.
        If TextBox40.Text = "" Then
            MsgBox("必须设置数据库服务器地址!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")
            TextBox40.Focus()
            Exit Sub
        End If
        If TextBox39.Text = "" Then
            MsgBox("必须设置数据库用户名!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")
            TextBox39.Focus()
            Exit Sub
        End If
        If TextBox41.Text = "" Then
            MsgBox("必须设置数据库用户密码!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")
            TextBox41.Focus()
            Exit Sub
        End If
        If TextBox42.Text = "" Then
            MsgBox("必须设置数据库名称!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")
            TextBox42.Focus()
            Exit Sub
        End If
        ' The button text changes, and DoEvents repaints it, before Open blocks the UI thread.
        Button57.Text = "正在打开中，请稍后..."
        Button57.Enabled = False
        My.Application.DoEvents()
        Dim ConnStr As String
        ' Server, User ID, Password and Database are joined into a SqlClient connection string
        ' from the trimmed box texts.
        ConnStr = "Server=" & TextBox40.Text.Trim & ";User ID=" & TextBox39.Text.Trim & ";Password=" & TextBox41.Text.Trim & ";Database=" & TextBox42.Text.Trim 'sqlServer2008的连接语句
        ' Like the Access connection, this one is kept in BaseFun and stays open after the handler
        ' returns; the one it replaces is closed first.
        If Not BaseFun.publishSqlserverConn Is Nothing Then BaseFun.publishSqlserverConn.Close()
        BaseFun.publishSqlserverConn = New SqlConnection(ConnStr)
        BaseFun.publishSqlserverConn.Open()
        If Err.Description <> "" Then
            MsgBox("打开数据库失败，原因：" + vbCrLf + Err.Description)
            Button57.Text = " 打开数据库   获取数据表"
            Button57.Enabled = True
            Err.Description = ""
            Exit Sub
        Else
            Button57.Text = " 打开数据库   获取数据表"
            Button57.Enabled = True
            ' Table names are read from column 2. Unlike the Access path, no name screening is
            ' done: the rows the filter keeps (tables, not views) are all listed.
            Dim Data As DataTable = BaseFun.publishSqlserverConn.GetSchema("tables")
            Data.DefaultView.RowFilter = "table_type='BASE TABLE'"
            Dim dataR As DataRow
            ComboBox27.Items.Clear()

            For Each dataR In Data.DefaultView.ToTable().Rows
                ComboBox27.Items.Add(dataR(2).ToString)
            Next
            If ComboBox27.Items.Count > 0 Then
                ComboBox27.SelectedIndex = 0
            Else
                MsgBox("未获取数据表信息！", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")
            End If
        End If
    End Sub
    Private Sub TreeView4_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView4.NodeMouseClick
        ' This is the same busy guard as TreeView3, here leaving early with Exit Sub.
        If status1.Text = "进行中..." Then
            MsgBox("请先暂停当前的操作！", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")
            Exit Sub
        Else
            Dim num As Integer
            ' Node index selects the TabControl5 page: 0 for Access, 1 for SQL Server, 2 for
            ' MySQL.
            TabControl5.SelectedIndex = e.Node.Index
            Select Case e.Node.Index
                Case 0
                    Label25.Text = "发布至Access-功能介绍"
                    TextBox6.Text = "首先配置好需要发布的Access数据库：先根据设置打开数据库获取数据表，然后选择一个数据表并获取表里的字段，再设置好需要发布的文章标题、内容等各自对应的字段，同时可以点击测试查看目前数据库中的数据。然后获取本地库中的数据，选定发布需要的数据进行数据发布。"
                Case 1
                    Label25.Text = "发布至SQLserver-功能介绍"
                    TextBox6.Text = "首先配置好需要发布的SQLserver数据库：先设定好链接数据库的基本信息打开数据库获取数据表，然后选择一个数据表并获取表里的字段，再设置好需要发布的文章标题、内容等各自对应的字段，同时可以点击测试查看目前数据库中的数据。然后获取本地库中的数据，选定需要发布的数据进行数据发布。"

                Case 2
                    Label25.Text = "发布至MySQL-功能介绍"
                    TextBox6.Text = "首先配置好需要发布的MySQL数据库：先设定好链接数据库的基本信息打开数据库获取数据表，然后选择一个数据表并获取表里的字段，再设置好需要发布的文章标题、内容等各自对应的字段，同时可以点击测试查看目前数据库中的数据。然后获取本地库中的数据，选定需要发布的数据进行数据发布。"
            End Select
        End If

    End Sub

    Private Sub Button45_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button45.Click
        On Error Resume Next
        ' This mirrors Button10 for the publishing side, reading TextBox38 and TextBox7 and
        ' filling ComboBox11.
        If TextBox38.Text = "" Then
            MsgBox("必须输入数据库文件路径！", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")
            TextBox38.Focus()
            Exit Sub
        End If
        Dim ConnStr As String
        If TextBox7.Text = "" Then 'publishAccessConn
            ConnStr = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & TextBox38.Text.Trim & ";Persist Security Info=False" 'Access没有密码时候的写法(连接字符串)
        Else
            ConnStr = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & TextBox38.Text.Trim & ";Jet OLEDB:Database Password=" + TextBox7.Text 'Access有密码时候的写法(连接字符串)
        End If
        ' It writes BaseFun.publishAccessConn, not Button10's accessConn, so the database opened
        ' for 批量伪原创 stays in use there. The connection it replaces is closed first.
        If Not BaseFun.publishAccessConn Is Nothing Then BaseFun.publishAccessConn.Close()
        BaseFun.publishAccessConn = New OleDbConnection(ConnStr)
        BaseFun.publishAccessConn.Open()
        If Err.Description <> "" Then
            MsgBox("打开数据库失败，原因：" + vbCrLf + Err.Description)
            ' On failure the handler stops before reading any schema, so ComboBox11 keeps its
            ' previous tables.
            Err.Description = ""
            Exit Sub
        End If
        Dim Data As DataTable = BaseFun.publishAccessConn.GetSchema("tables")
        Data.DefaultView.RowFilter = "table_type='table'"
        Dim dataR As DataRow
        ComboBox11.Items.Clear()
        For Each dataR In Data.Rows
            If InStr(dataR(2).ToString.ToLower, "msys") <= 0 Then
                ComboBox11.Items.Add(dataR(2).ToString)
            End If
        Next
        If ComboBox11.Items.Count > 0 Then
            ComboBox11.SelectedIndex = 0
        Else
            MsgBox("未获取数据表信息！", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")
        End If

    End Sub

    Private Sub Button12_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button12.Click
        On Error Resume Next
        ' Field mapping requires the table list that Button45 fills.
        If ComboBox11.Items.Count = 0 Then
            MsgBox("未获取数据表，请先打开数据库获取数据表。", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")
            Button38.Focus()
            Exit Sub
        End If
        If BaseFun.publishAccessConn Is Nothing Then
            MsgBox("请先打开数据库获取数据表!" + vbCrLf + Err.Description)
            Exit Sub
        End If
        Dim cmd As New OleDbCommand
        If Err.Description <> "" Then
            MsgBox("打开数据库失败，原因：" + vbCrLf + Err.Description)
            Err.Description = ""
            Exit Sub
        End If
        cmd.Connection = BaseFun.publishAccessConn
        ' This is the same column query as Button11, aimed at the publishing table chosen in
        ' ComboBox11.
        Dim data As DataTable = BaseFun.publishAccessConn.GetSchema("columns", New String() {Nothing, Nothing, ComboBox11.Text})
        If data Is Nothing Then
            MsgBox("获取字段失败，原因：" + vbCrLf + Err.Description, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")
            Exit Sub
        End If
        Dim dataR As DataRow
        ' All six mapping combos are cleared and refilled with an identical column list.
        ComboBox12.Items.Clear()
        ComboBox13.Items.Clear()
        ComboBox14.Items.Clear()
        ComboBox15.Items.Clear()
        ComboBox16.Items.Clear()
        ComboBox33.Items.Clear()
        For Each dataR In data.Rows
            ComboBox12.Items.Add(dataR(3).ToString)
            ComboBox13.Items.Add(dataR(3).ToString)
            ComboBox14.Items.Add(dataR(3).ToString)
            ComboBox15.Items.Add(dataR(3).ToString)
            ComboBox16.Items.Add(dataR(3).ToString)
            ComboBox33.Items.Add(dataR(3).ToString)
        Next
        ' Only ComboBox12, ComboBox15 and ComboBox16 get a trailing blank entry, so those three
        ' can be left without a column. The other three always name a real field.
        ComboBox12.Items.Add("")
        ComboBox15.Items.Add("")
        ComboBox16.Items.Add("")

        ' Only ComboBox14, ComboBox13 and ComboBox33 get a default of the first column. The three
        ' combos with blanks start with no selection.
        If ComboBox14.Items.Count > 0 Then
            ComboBox14.SelectedIndex = 0
            ComboBox13.SelectedIndex = 0
            ComboBox33.SelectedIndex = 0
        End If
    End Sub
    Private Sub TextBox38_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox38.Click
        OpenFileDialog1.Title = "请选择Access数据库文件所在路径"
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.ShowDialog()
        ' Cancelling shows a prompt and leaves the existing path in TextBox38.
        If OpenFileDialog1.FileName = "" Then
            MsgBox("请输入数据库文件名！", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")
        Else
            TextBox38.Text = OpenFileDialog1.FileName
        End If

    End Sub

    Private Sub CheckBox8_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox8.CheckedChanged
        ' This is the publishing-side copy of CheckBox7. It governs TextBox7, which Button45 reads
        ' when choosing between the plain and the password connection string.
        If CheckBox8.Checked = True Then
            TextBox7.Enabled = True
            TextBox7.Text = "输入数据库密码"

        Else
            TextBox7.Enabled = False
            TextBox7.Text = ""
        End If
    End Sub
End Class
