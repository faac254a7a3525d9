Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySQLDriverCS
Imports System.ComponentModel
Imports System.Security.Cryptography
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

#Region "任务管理器"


    ''' <summary>
    ''' Connects to SQL Server and MySQL databases, fills combo boxes with their table and column
    ''' names, checks the title and content column mappings, and hands an open connection to the
    ''' TestDb preview dialog. Each panel runs in three steps: an open button stores its connection
    ''' in a BaseFun field (sqlserverConn or mysqlConn for 批量伪原创, publishSqlserverConn or
    ''' publishMysqlConn for 发布) and lists the tables, a column button reads that field to list the
    ''' chosen table's columns, and a test button checks the mappings and passes the connection to
    ''' TestDb. Each panel has its own field, so opening a database in one leaves the other's
    ''' connection alone. Every handler runs under On Error Resume Next, so
    ''' failures never throw. After each open call, only a non-empty Err.Description marks failure.
    ''' Resize handlers keep each tab's group box, list view and buttons in step with the window.
    ''' </summary>
    Private Sub Button46_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button46.Click
        On Error Resume Next
        If Not AccessMappingOk() Then Exit Sub

        ' publishAccessConn is 发布至Access's OLE DB connection field; without it the preview has
        ' nothing to read from.
        If publishAccessConn Is Nothing Then
            MsgBox("请先打开数据库获取数据表!" & vbCrLf & Err.Description)
            Exit Sub
        End If


        ' The label warns that about a thousand records take around ten seconds to load. The OLE
        ' DB connection goes in through testoleconn, and ShowDialog blocks this form until the
        ' preview closes.
        TestDb.Label2.Text = "一千条数据需要10秒钟左右加载完毕！"
        TestDb.testoleconn = publishAccessConn
        TestDb.ShowDialog()


    End Sub

    ' 发布至Access's field mapping, as Button46 (测试) and Button50 (发布数据) need it: False after a message.
    Private Function AccessMappingOk() As Boolean
        ' The title and content mappings are read from the combo text, so typed values pass these
        ' checks as well as picked ones.
        If Me.ComboBox11.Text = "" Then
            MsgBox("请先选择数据表，然后再设置数据字段！", MsgBoxStyle.Information, "提示")
            Me.ComboBox11.Focus()

            Exit Function
        End If

        If Me.ComboBox14.Text = "" Then
            MsgBox("必须设置标题对应的字段！", MsgBoxStyle.Information, "提示")
            Me.ComboBox14.Focus()

            Exit Function
        End If


        If Me.ComboBox13.Text = "" Then
            MsgBox("必须选择内容对应的字段！", MsgBoxStyle.Information, "提示")
            Me.ComboBox13.Focus()

            Exit Function
        End If

        ' Mapping title and content to one column would give the preview the same text for both,
        ' so equal choices are refused.
        If Me.ComboBox13.Text = Me.ComboBox14.Text Then
            MsgBox("内容对应字段和标题对应字段不能相同！", MsgBoxStyle.Information, "提示")

            Exit Function
        End If
        Return True
    End Function

    Private Sub Button56_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button56.Click
        On Error Resume Next
        ' An empty table list means the open step never succeeded, so focus moves to Button57 for
        ' the user to open the database first.
        If Me.ComboBox27.Items.Count = 0 Then
            MsgBox("未获取数据表，请先打开数据库获取数据表。", MsgBoxStyle.Information, "提示")
            Me.Button57.Focus()
            Exit Sub
        End If

        If publishSqlserverConn Is Nothing Then
            MsgBox("请先打开数据库获取数据表！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If

        Dim dt As DataTable
        ' The GetSchema restrictions array is catalog, owner, table. Only the third is set, so
        ' columns of every table with this name come back, whatever its owner.
        dt = publishSqlserverConn.GetSchema("columns", New String() {Nothing, Nothing, Me.ComboBox27.Text})
        If dt Is Nothing Then
            MsgBox("获取字段失败，原因：" & vbCrLf & Err.Description, MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        Dim dr As DataRow

        Me.ComboBox28.Items.Clear()
        Me.ComboBox29.Items.Clear()
        Me.ComboBox30.Items.Clear()


        Me.ComboBox31.Items.Clear()
        Me.ComboBox32.Items.Clear()

        Me.ComboBox34.Items.Clear()


        ' Column 3 of the Columns schema row is COLUMN_NAME. Each name goes into all six combos,
        ' so every mapping picks from the same list.
        For Each dr In dt.Rows
            Me.ComboBox28.Items.Add(dr(3).ToString())
            Me.ComboBox29.Items.Add(dr(3).ToString())
            Me.ComboBox30.Items.Add(dr(3).ToString())


            Me.ComboBox31.Items.Add(dr(3).ToString())
            Me.ComboBox32.Items.Add(dr(3).ToString())
            Me.ComboBox34.Items.Add(dr(3).ToString())

        Next

        ' Only these three mappings get a trailing blank entry, which lets the user leave them
        ' unset. The title and content combos get no blank, so they always hold a real column.
        ComboBox28.Items.Add("")
        ComboBox29.Items.Add("")
        ComboBox30.Items.Add("")


        ' All six combos are filled in the same loop, so testing ComboBox32 stands for all of
        ' them. Title and content both start on the first column, so the user must change one
        ' before Button55's equality check passes.
        If Me.ComboBox32.Items.Count > 0 Then
            ComboBox31.SelectedIndex = 0
            ComboBox32.SelectedIndex = 0
            ComboBox34.SelectedIndex = 0
        End If

    End Sub
    Private Sub Button55_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button55.Click
        On Error Resume Next
        If publishSqlserverConn Is Nothing Then
            MsgBox("请先选择并打开数据库！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If

        ' Same checks as the OLE DB test above, here against the SQL Server panel's combos: 27 for
        ' the table, 32 for the title, 31 for the content.
        If Me.ComboBox27.Text = "" Then
            MsgBox("请先选择数据表，然后再设置数据字段！", MsgBoxStyle.Information, "提示")
            Me.ComboBox27.Focus()

            Exit Sub
        End If

        If Me.ComboBox32.Text = "" Then
            MsgBox("必须设置标题对应的字段！", MsgBoxStyle.Information, "提示")
            Me.ComboBox32.Focus()

            Exit Sub
        End If


        If Me.ComboBox31.Text = "" Then
            MsgBox("必须选择内容对应的字段！", MsgBoxStyle.Information, "提示")
            Me.ComboBox31.Focus()

            Exit Sub
        End If

        If Me.ComboBox31.Text = Me.ComboBox32.Text Then
            MsgBox("内容对应字段和标题对应字段不能相同！", MsgBoxStyle.Information, "提示")

            Exit Sub
        End If

        If publishSqlserverConn Is Nothing Then
            MsgBox("请先打开数据库获取数据表!" & vbCrLf & Err.Description)
            Exit Sub
        End If


        TestDb.Label2.Text = "一千条数据需要10秒钟左右加载完毕！"
        ' SQL Server connections go in through testdbconn rather than testoleconn.
        TestDb.testdbconn = publishSqlserverConn
        TestDb.ShowDialog()


    End Sub


    Private Sub TabPage15_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPage15.Resize
        ' The tab keeps 350 pixels to the right and 80 below for other controls. For example, a
        ' 1000×600 tab gives a 650×520 group box.
        GroupBox17.Width = TabPage15.Width - 350
        GroupBox17.Height = TabPage15.Height - 80
    End Sub


    Private Sub GroupBox17_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupBox17.Resize
        ' With a 650×520 group box, the list view becomes 630×430, the buttons sit at top 485, and
        ' the checkbox at top 495. The checkbox is set 10 pixels lower than the buttons so it
        ' lines up with them vertically.
        ListView8.Width = GroupBox17.Width - 20
        ListView8.Height = GroupBox17.Height - 90
        Button51.Top = GroupBox17.Height - 35
        Button52.Top = GroupBox17.Height - 35
        Button53.Top = GroupBox17.Height - 35
        CheckBox10.Top = GroupBox17.Height - 25

    End Sub
    Private Sub TabPage14_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPage14.Resize
        ' Same layout rule as TabPage15, applied to GroupBox8 and, through its own resize handler,
        ' to ListView7 and its buttons.
        GroupBox8.Width = TabPage14.Width - 350
        GroupBox8.Height = TabPage14.Height - 80
    End Sub
    Private Sub GroupBox8_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupBox8.Resize
        ListView7.Width = GroupBox8.Width - 20
        ListView7.Height = GroupBox8.Height - 90
        Button48.Top = GroupBox8.Height - 35
        Button49.Top = GroupBox8.Height - 35
        Button50.Top = GroupBox8.Height - 35
        CheckBox9.Top = GroupBox8.Height - 25

    End Sub
    Private Sub TabPage16_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPage16.Resize
        ' Same 350 by 80 margins for the third tab. GroupBox20_Resize then lays out ListView9 and
        ' its buttons.
        GroupBox20.Width = TabPage16.Width - 350
        GroupBox20.Height = TabPage16.Height - 80
    End Sub

    Private Sub GroupBox20_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupBox20.Resize
        ListView9.Width = GroupBox20.Width - 20
        ListView9.Height = GroupBox20.Height - 90
        Button60.Top = GroupBox20.Height - 35
        Button61.Top = GroupBox20.Height - 35
        Button62.Top = GroupBox20.Height - 35
        CheckBox11.Top = GroupBox20.Height - 25

    End Sub

    Private Sub Button59_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button59.Click
        On Error Resume Next
        ' Server, port, user name and database name are required. TextBox44 goes into the
        ' connection unchecked, so it may be empty.
        If Me.TextBox45.Text = "" Then
            MsgBox("必须设置数据库服务器地址!", MsgBoxStyle.Information, "提示")
            Me.TextBox45.Focus()
            Exit Sub

        End If

        If Me.TextBox47.Text = "" Then
            MsgBox("必须设置数据库端口!", MsgBoxStyle.Information, "提示")
            Me.TextBox47.Focus()
            Exit Sub

        End If


        If Me.TextBox46.Text = "" Then
            MsgBox("必须设置数据库用户名!", MsgBoxStyle.Information, "提示")
            Me.TextBox46.Focus()
            Exit Sub

        End If

        If Me.TextBox43.Text = "" Then
            MsgBox("必须设置数据库名称!", MsgBoxStyle.Information, "提示")
            Me.TextBox43.Focus()
            Exit Sub

        End If

        ' The button is disabled during the open so a second click cannot start another
        ' connection. DoEvents repaints the new caption before the blocking Open call.
        Me.Button59.Text = "正在打开中，请稍后..."
        Me.Button59.Enabled = False
        Application.DoEvents()

        ' The connection held so far is closed first. A port that isn't numeric makes CInt fail.
        ' The error is skipped, publishMysqlConn keeps its previous value (opened again below), and
        ' the Err.Description test below reports the failure.
        If Not publishMysqlConn Is Nothing Then publishMysqlConn.Close()
        publishMysqlConn = New MySQLConnection(New MySQLConnectionString(Me.TextBox45.Text.Trim(), Me.TextBox43.Text.Trim(), Me.TextBox46.Text.Trim(), Me.TextBox44.Text.Trim(), CInt(Me.TextBox47.Text.Trim())).AsString)

        publishMysqlConn.Open()


        ' Under Resume Next, this non-empty description is the only sign that building or opening
        ' the connection failed. The button is restored either way.
        If Err.Description <> "" Then
            MsgBox("打开数据库失败，原因：" & vbCrLf & Err.Description)
            Me.Button59.Text = " 打开数据库   获取数据表"
            Me.Button59.Enabled = True

            ' Clearing the description lets a later check run with no leftover message.
            Err.Description = ""

            Exit Sub

        End If

        Me.Button59.Text = " 打开数据库   获取数据表"
        Me.Button59.Enabled = True

        Dim cmd As MySQLCommand = New MySQLCommand


        cmd.Connection = publishMysqlConn


        ' SHOW TABLES returns one row per table with the name in column 0.
        cmd.CommandText = "show tables"

        Dim reader As MySQLDataReader = cmd.ExecuteReader()

        Me.ComboBox36.Items.Clear()
        While reader.Read()

            ' DoEvents inside the loop keeps the window responsive while a long table list is
            ' read.
            Me.ComboBox36.Items.Add(reader(0))
            Application.DoEvents()
        End While


        If Me.ComboBox36.Items.Count > 0 Then
            ComboBox36.SelectedIndex = 0

        Else
            MsgBox("未获取数据表信息！", MsgBoxStyle.Information, "提示")

        End If

        ' The reader is closed before the command is disposed, which leaves the shared connection
        ' free for the next command.
        reader.Close()
        cmd.Dispose()
    End Sub
    Private Sub Button58_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button58.Click
        On Error Resume Next
        ' An empty table list means no database was opened, so focus goes to the open button.
        If Me.ComboBox36.Items.Count = 0 Then
            MsgBox("未获取数据表，请先打开数据库获取数据表。", MsgBoxStyle.Information, "提示")
            Me.Button59.Focus()
            Exit Sub
        End If

        If publishMysqlConn Is Nothing Then
            MsgBox("请先打开数据库获取数据表！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If



        Dim cmd As MySQLCommand = New MySQLCommand


        cmd.Connection = publishMysqlConn


        ' The name is wrapped in backticks, and any backtick inside it is doubled, so a name such
        ' as a`b becomes `a``b` and stays one identifier. DESCRIBE returns one row per column with
        ' the column name in field 0.
        cmd.CommandText = "DESCRIBE `" & Me.ComboBox36.Text.Trim().Replace("`", "``") & "`"

        Dim reader As MySQLDataReader = cmd.ExecuteReader()
        If reader Is Nothing Then
            MsgBox("获取字段失败，原因：" & vbCrLf & Err.Description, MsgBoxStyle.Information, "提示")
            Exit Sub
        End If

        Me.ComboBox35.Items.Clear()
        Me.ComboBox37.Items.Clear()
        Me.ComboBox39.Items.Clear()


        Me.ComboBox40.Items.Clear()
        Me.ComboBox41.Items.Clear()

        Me.ComboBox38.Items.Clear()

        While reader.Read()
            ComboBox35.Items.Add(reader(0))
            ComboBox37.Items.Add(reader(0))
            ComboBox39.Items.Add(reader(0))

            ComboBox40.Items.Add(reader(0))
            ComboBox41.Items.Add(reader(0))

            ComboBox38.Items.Add(reader(0))
        End While

        ' These three mappings get a blank entry so they can stay unset. Combos 35, 40 and 41 get
        ' none and start on the first column.
        ComboBox37.Items.Add("")
        ComboBox38.Items.Add("")
        ComboBox39.Items.Add("")


        If Me.ComboBox41.Items.Count > 0 Then
            ComboBox35.SelectedIndex = 0
            ComboBox40.SelectedIndex = 0
            ComboBox41.SelectedIndex = 0
        End If

        reader.Close()
        cmd.Dispose()
    End Sub
    Private Sub Button68_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button68.Click
        On Error Resume Next


        ' The SQL Server panel requires all four fields, including the password, since the string
        ' always uses SQL Server authentication.
        If Me.TextBox49.Text = "" Then
            MsgBox("必须设置数据库服务器地址!", MsgBoxStyle.Information, "提示")
            Me.TextBox49.Focus()
            Exit Sub

        End If
        If Me.TextBox48.Text = "" Then
            MsgBox("必须设置数据库用户名!", MsgBoxStyle.Information, "提示")
            Me.TextBox48.Focus()
            Exit Sub

        End If

        If Me.TextBox50.Text = "" Then
            MsgBox("必须设置数据库用户密码!", MsgBoxStyle.Information, "提示")
            Me.TextBox50.Focus()
            Exit Sub

        End If

        If Me.TextBox51.Text = "" Then
            MsgBox("必须设置数据库名称!", MsgBoxStyle.Information, "提示")
            Me.TextBox51.Focus()
            Exit Sub

        End If


        Me.Button68.Text = "正在打开中，请稍后..."
        Application.DoEvents()

        Dim connectionString As String
        Dim dt As DataTable

        ' The trimmed fields are joined straight into a key=value connection string, for example
        ' Server=host;User ID=sa;Password=pw;Database=news.
        connectionString = "Server=" & Me.TextBox49.Text.Trim & ";User ID=" & Me.TextBox48.Text.Trim & ";Password=" & Me.TextBox50.Text.Trim & ";Database=" & Me.TextBox51.Text.Trim()

        If Not sqlserverConn Is Nothing Then sqlserverConn.Close()
        sqlserverConn = New SqlConnection(connectionString)
        sqlserverConn.Open()

        ' Unlike the MySQL panel, only the caption changes here, and the button stays enabled
        ' during the attempt.
        If Err.Description <> "" Then
            MsgBox("打开数据库失败，原因：" & vbCrLf & Err.Description)

            Me.Button68.Text = " 打开数据库   获取数据表"

            Err.Description = ""

            Exit Sub

        End If

        Me.Button68.Text = " 打开数据库   获取数据表"

        ' The Tables schema collection holds one row per table or view, with TABLE_NAME in column
        ' 2. Only the rows the filter keeps, the tables, are listed.
        dt = sqlserverConn.GetSchema("tables")


        dt.DefaultView.RowFilter = "table_type='BASE TABLE'"
        Me.ComboBox47.Items.Clear()

        Dim dr As DataRow

        For Each dr In dt.DefaultView.ToTable().Rows

            Me.ComboBox47.Items.Add(dr(2).ToString())

        Next

        ' The first table is preselected so the column step can run at once. An empty result is
        ' reported instead.
        If ComboBox47.Items.Count > 0 Then
            ComboBox47.SelectedIndex = 0

        Else
            MsgBox("未获取数据表信息！", MsgBoxStyle.Information, "提示")

        End If

    End Sub
    Private Sub Button67_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button67.Click
        On Error Resume Next
        If Me.ComboBox47.Items.Count = 0 Then
            MsgBox("未获取数据表，请先打开数据库获取数据表。", MsgBoxStyle.Information, "提示")
            Me.Button68.Focus()
            Exit Sub
        End If


        ' These repeat the open step's field checks, although the column list below reads only
        ' from the already-open sqlserverConn.
        If Me.TextBox49.Text = "" Then
            MsgBox("必须设置数据库服务器地址!", MsgBoxStyle.Information, "提示")
            Me.TextBox49.Focus()
            Exit Sub

        End If
        If Me.TextBox48.Text = "" Then
            MsgBox("必须设置数据库用户名!", MsgBoxStyle.Information, "提示")
            Me.TextBox48.Focus()
            Exit Sub

        End If

        If Me.TextBox50.Text = "" Then
            MsgBox("必须设置数据库用户密码!", MsgBoxStyle.Information, "提示")
            Me.TextBox50.Focus()
            Exit Sub

        End If

        If Me.TextBox51.Text = "" Then
            MsgBox("必须设置数据库名称!", MsgBoxStyle.Information, "提示")
            Me.TextBox51.Focus()
            Exit Sub

        End If

        If sqlserverConn Is Nothing Then
            MsgBox("请先打开数据库获取数据表！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If

        Dim dt As DataTable
        ' Columns are fetched for the table named in ComboBox47, and COLUMN_NAME from column 3
        ' fills all three mapping combos.
        dt = sqlserverConn.GetSchema("columns", New String() {Nothing, Nothing, Me.ComboBox47.Text})
        If dt Is Nothing Then
            MsgBox("获取字段失败，原因：" & vbCrLf & Err.Description, MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        Dim dr As DataRow

        Me.ComboBox46.Items.Clear()
        Me.ComboBox45.Items.Clear()

        Me.ComboBox52.Items.Clear()

        For Each dr In dt.Rows
            Me.ComboBox46.Items.Add(dr(3).ToString())
            Me.ComboBox45.Items.Add(dr(3).ToString())

            Me.ComboBox52.Items.Add(dr(3).ToString())
            Application.DoEvents()
        Next

        ' This panel adds no blank entry, so all three mappings start on the first column.
        If Me.ComboBox46.Items.Count > 0 Then

            ComboBox46.SelectedIndex = 0
            ComboBox45.SelectedIndex = 0
            ComboBox52.SelectedIndex = 0
        End If

    End Sub
    Private Sub Button73_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button73.Click
        On Error Resume Next
        ' Second MySQL panel, with the same checks and connection as Button59. It writes to
        ' mysqlConn, closing the connection held there first; Button59 keeps publishMysqlConn.
        If Me.TextBox55.Text = "" Then
            MsgBox("必须设置数据库服务器地址!", MsgBoxStyle.Information, "提示")
            Me.TextBox55.Focus()
            Exit Sub

        End If

        If Me.TextBox56.Text = "" Then
            MsgBox("必须设置数据库端口!", MsgBoxStyle.Information, "提示")
            Me.TextBox56.Focus()
            Exit Sub

        End If


        If Me.TextBox54.Text = "" Then
            MsgBox("必须设置数据库用户名!", MsgBoxStyle.Information, "提示")
            Me.TextBox54.Focus()
            Exit Sub

        End If

        If Me.TextBox52.Text = "" Then
            MsgBox("必须设置数据库名称!", MsgBoxStyle.Information, "提示")
            Me.TextBox52.Focus()
            Exit Sub

        End If

        ' Only the caption shows progress here; the button stays enabled during the open.
        Me.Button73.Text = "正在打开中，请稍后..."

        Application.DoEvents()

        ' Arguments come in the same order as in Button59: server, database name, user name,
        ' TextBox53, and the port as an integer.
        If Not mysqlConn Is Nothing Then mysqlConn.Close()
        mysqlConn = New MySQLConnection(New MySQLConnectionString(Me.TextBox55.Text.Trim(), Me.TextBox52.Text.Trim(), Me.TextBox54.Text.Trim(), Me.TextBox53.Text.Trim(), CInt(Me.TextBox56.Text.Trim())).AsString)

        mysqlConn.Open()


        ' A failed or skipped open leaves a message in Err.Description. It is shown and cleared,
        ' and the caption is restored.
        If Err.Description <> "" Then
            MsgBox("打开数据库失败，原因：" & vbCrLf & Err.Description)
            Me.Button73.Text = " 打开数据库   获取数据表"

            Err.Description = ""

            Exit Sub

        End If
        Me.Button73.Text = " 打开数据库   获取数据表"

        Dim cmd As MySQLCommand = New MySQLCommand


        cmd.Connection = mysqlConn
        cmd.CommandText = "show tables"

        Dim reader As MySQLDataReader = cmd.ExecuteReader()

        Me.ComboBox51.Items.Clear()
        While reader.Read()

            Me.ComboBox51.Items.Add(reader(0))
            Application.DoEvents()
        End While

        ' Selecting the first table lets Button72 list columns right away.
        If Me.ComboBox51.Items.Count > 0 Then
            ComboBox51.SelectedIndex = 0

        Else
            MsgBox("未获取到数据表信息！", MsgBoxStyle.Information, "提示")

        End If

        reader.Close()
        cmd.Dispose()
    End Sub
    Private Sub Button72_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button72.Click
        On Error Resume Next
        If Me.ComboBox51.Items.Count = 0 Then
            MsgBox("未获取数据表，请先打开数据库获取数据表。", MsgBoxStyle.Information, "提示")
            Me.Button73.Focus()
            Exit Sub
        End If

        ' The connection fields are checked again even though only the stored mysqlConn is used
        ' below.
        If Me.TextBox55.Text = "" Then
            MsgBox("必须设置数据库服务器地址!", MsgBoxStyle.Information, "提示")
            Me.TextBox55.Focus()
            Exit Sub

        End If

        If Me.TextBox56.Text = "" Then
            MsgBox("必须设置数据库端口!", MsgBoxStyle.Information, "提示")
            Me.TextBox56.Focus()
            Exit Sub

        End If


        If Me.TextBox54.Text = "" Then
            MsgBox("必须设置数据库用户名!", MsgBoxStyle.Information, "提示")
            Me.TextBox54.Focus()
            Exit Sub

        End If

        If Me.TextBox52.Text = "" Then
            MsgBox("必须设置数据库名称!", MsgBoxStyle.Information, "提示")
            Me.TextBox52.Focus()
            Exit Sub

        End If

        ' mysqlConn is the connection Button73 opened; DESCRIBE runs against its database.
        If mysqlConn Is Nothing Then
            MsgBox("请先打开数据库获取数据表！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If


        Dim cmd As MySQLCommand = New MySQLCommand


        cmd.Connection = mysqlConn


        ' The same backtick escaping as Button58 keeps the chosen table name a single quoted
        ' identifier.
        cmd.CommandText = "DESCRIBE `" & Me.ComboBox51.Text.Trim().Replace("`", "``") & "`"

        Dim reader As MySQLDataReader = cmd.ExecuteReader()
        If reader Is Nothing Then
            MsgBox("获取字段失败，原因：" & vbCrLf & Err.Description, MsgBoxStyle.Information, "提示")
            Exit Sub
        End If

        Me.ComboBox50.Items.Clear()
        Me.ComboBox49.Items.Clear()

        Me.ComboBox53.Items.Clear()
        While reader.Read()

            Me.ComboBox50.Items.Add(reader(0))
            Me.ComboBox49.Items.Add(reader(0))

            Me.ComboBox53.Items.Add(reader(0))
            Application.DoEvents()
        End While

        ' All three combos are filled together, so checking ComboBox50 covers them all. Each
        ' starts on the first column.
        If Me.ComboBox50.Items.Count > 0 Then


            ComboBox50.SelectedIndex = 0
            ComboBox49.SelectedIndex = 0
            ComboBox53.SelectedIndex = 0
        End If

        reader.Close()
        cmd.Dispose()
    End Sub


#End Region

End Class
