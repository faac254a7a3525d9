''' <summary>
''' Edits the list-page addresses of a rule: ListBox1 holds single pages, ListBox2 ranged pages.
''' MainForm fills both from ListView5 before showing it; 确定 writes them back.
''' </summary>
Public Class UrlList

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim url As String = TextBox1.Text.Trim
        If url = "" Then
            MsgBox("请输入网址！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        ' The same test ListView4_DoubleClick uses to mark a loaded address 多页.
        If InStr(url, "(") > 0 And InStr(url, ")") > 0 Then
            ListBox2.Items.Add(url)
        Else
            ListBox1.Items.Add(url)
        End If
        TextBox1.Text = ""
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If ListBox1.SelectedIndex >= 0 Then ListBox1.Items.RemoveAt(ListBox1.SelectedIndex)
        If ListBox2.SelectedIndex >= 0 Then ListBox2.Items.RemoveAt(ListBox2.SelectedIndex)
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        MainForm.ListView5.Items.Clear()
        For Each url As String In ListBox1.Items
            MainForm.ListView5.Items.Add(url).SubItems.Add("单页")
        Next
        For Each url As String In ListBox2.Items
            MainForm.ListView5.Items.Add(url).SubItems.Add("多页")
        Next
        Me.Close()
    End Sub
End Class
