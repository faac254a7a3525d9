Imports System.Data.OleDb

Partial Public Class MainForm

    ' 删除网址: removes the selected list-page addresses; Button29 saves the list.
    Private Sub Button26_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button26.Click
        Do While ListView5.SelectedItems.Count > 0
            ListView5.SelectedItems(0).Remove()
        Loop
    End Sub

    ''' <summary>
    ''' Saves the fields of the article ListView1_DoubleClick showed (txtdocid) and updates its row.
    ''' Another article with the new title is refused, as Button1_Click does with oldkw.
    ''' </summary>
    Private Sub Button36_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button36.Click
        On Error Resume Next
        If txtdocid.Text = "" Then Exit Sub
        If TextBox2.Text.Trim = "" Then
            MsgBox("必须输入文章标题！", MsgBoxStyle.Information, "提示")
            TextBox2.Focus()
            Exit Sub
        End If
        If myConn.State = ConnectionState.Closed Then myConn.Open()
        Dim cmd As New OleDbCommand("select id from content where title = ? and title <> ?", myConn)
        cmd.Parameters.AddWithValue("?", TextBox2.Text.Trim)
        cmd.Parameters.AddWithValue("?", olddoctitle.Text)
        Dim dr As OleDbDataReader = cmd.ExecuteReader
        Dim found As Boolean = dr.Read
        dr.Close()
        If found Then
            MsgBox("相同标题的文章已经存在！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        Dim v As String() = {TextBox2.Text.Trim, TextBox14.Text, TextBox23.Text, TextBox25.Text, TextBox24.Text}
        cmd.Parameters.Clear()
        cmd.CommandText = "update content set title = ?,fromwhere = ?,author = ?,dt = ?,adddt = ? where id = ?"
        For Each s As String In v
            cmd.Parameters.AddWithValue("?", s)
        Next
        cmd.Parameters.AddWithValue("?", CLng(txtdocid.Text))
        cmd.ExecuteNonQuery()
        cmd.Dispose()
        olddoctitle.Text = v(0)
        ' ListView1's columns: title, class, source, author, published, added.
        For Each it As ListViewItem In ListView1.Items
            If CStr(it.Tag) = txtdocid.Text Then
                it.Text = v(0)
                For i As Integer = 1 To 4
                    it.SubItems(i + 1).Text = v(i)
                Next
            End If
        Next
        MsgBox("修改成功！", MsgBoxStyle.Information, "提示")
    End Sub

    ''' <summary>
    ''' Exports each checked article as title.txt holding its content, the shape the text-file batch
    ''' (TextBox37) reads back.
    ''' </summary>
    Private Sub Button35_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button35.Click
        On Error Resume Next
        If Not BaseFun.CheckLvSel(ListView1) Then
            MsgBox("请至少选择一条数据！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        FolderBrowserDialog1.Description = "选择一个目标文件夹，每篇文章导出一个文本文件,文章标题为文件名，文章内容为文件内容。"
        FolderBrowserDialog1.SelectedPath = ""
        FolderBrowserDialog1.ShowDialog()
        Dim folder As String = FolderBrowserDialog1.SelectedPath
        If folder = "" Then Exit Sub
        If myConn.State = ConnectionState.Closed Then myConn.Open()
        Dim cmd As New OleDbCommand("select title,content from content where id = ?", myConn)
        For Each it As ListViewItem In ListView1.CheckedItems
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("?", it.Tag)
            Dim dr As OleDbDataReader = cmd.ExecuteReader
            If dr.Read Then
                ' Characters Windows refuses in a file name become "_".
                Dim name As String = dr("title") & ""
                For Each c As Char In "\/:*?""<>|"
                    name = name.Replace(c, "_"c)
                Next
                BaseFun.SaveToFile(dr("content") & "", folder & "\" & name & ".txt")
            End If
            dr.Close()
        Next
        cmd.Dispose()
        MsgBox("导出完成！", MsgBoxStyle.Information, "提示")
    End Sub
End Class
