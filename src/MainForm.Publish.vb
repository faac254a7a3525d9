' Copies the checked local articles into a chosen table of the separately opened target Access
' database. Each article is read by id through myConn and then inserted through publishAccessConn
' with only the mapped columns. The column list and the parameters are built from the same boxes
' in the same order, so they line up. The total shown adds the row counts that the inserts report.
Imports System.Data.OleDb
Partial Public Class MainForm
    ' 发布数据: each checked ListView7 article (Tag = content id) becomes a row of ComboBox11's table, through
    ' the mapping TestDb shows: ComboBox14 title, 13 content, 16 time, 12 source, 15 author; an empty one is left out.
    Private Sub Button50_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button50.Click
        ' After an error, execution goes on with the next statement, so a failed insert adds
        ' nothing to n.
        On Error Resume Next
        If Not BaseFun.CheckLvSel(ListView7) Then
            MsgBox("请先选择需要发布的文章！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        If Not AccessMappingOk() Then Exit Sub
        If BaseFun.publishAccessConn Is Nothing OrElse BaseFun.publishAccessConn.State <> ConnectionState.Open Then
            MsgBox("请先打开数据库获取数据表!", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        Dim boxes() As ComboBox = {ComboBox14, ComboBox13, ComboBox16, ComboBox12, ComboBox15}
        Dim fields() As String = {"title", "content", "dt", "fromwhere", "author"}
        Dim names As String = "", marks As String = "", i, n As Integer
        For i = 0 To 4
            If boxes(i).Text.Trim <> "" Then
                ' Doubling ] keeps a name that contains a bracket inside its [ ] quoting.
                names &= ",[" & boxes(i).Text.Trim.Replace("]", "]]") & "]"
                marks &= ",?"
            End If
        Next
        ' Substring(1) drops the leading comma of each list, so ",[a],[b]" becomes "[a],[b]".
        Dim cmd As New OleDbCommand("insert into [" & ComboBox11.Text.Trim.Replace("]", "]]") & "] (" & names.Substring(1) & ") values (" & marks.Substring(1) & ")", BaseFun.publishAccessConn)
        Dim src As New OleDbCommand("select * from content where id=?", myConn)
        If myConn.State = ConnectionState.Closed Then myConn.Open()
        For Each it As ListViewItem In ListView7.CheckedItems
            src.Parameters.Clear()
            src.Parameters.AddWithValue("?", it.Tag)
            Dim rs As OleDbDataReader = src.ExecuteReader()
            If rs.Read() Then
                cmd.Parameters.Clear()
                For i = 0 To 4
                    ' OleDb binds ? markers by position, so values are added in the same i order
                    ' as names.
                    If boxes(i).Text.Trim <> "" Then cmd.Parameters.AddWithValue("?", rs(fields(i)))
                Next
                n += cmd.ExecuteNonQuery()
            End If
            rs.Close()
        Next
        MsgBox("共发布 " & n & " 条数据！", MsgBoxStyle.Information, "提示")
    End Sub
End Class
