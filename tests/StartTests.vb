''' <summary>
''' Walks the main window's sections. For tabs 2, 3 and 4, each node of TreeView1, TreeView3 and
''' TreeView4 is paired with the same-numbered page of TabControl3, 4 and 5 and a "-功能介绍" heading. A
''' status1 of 进行中... keeps TabControl4 on its page when another node is clicked. The About item and
''' the home-page link are also tried.
''' </summary>
Public Class StartTests

    Public Sub TestWindowSectionsAndTreeNodes()
        Dim f = H.Main
        H.Eq(5, f.TabControl1.TabPages.Count, "TabControl1 pages")
        H.Eq("就绪", f.status1.Text, "status1")
        f.TabControl1.SelectedIndex = 2
        For i As Integer = 0 To 2
            H.NodeClick(f.TreeView1, i)
            H.Eq(i, f.TabControl3.SelectedIndex, "TabControl3 page")
            H.Eq(f.TreeView1.Nodes(i).Text & "-功能介绍", f.Label5.Text, "Label5")
            H.Check(f.TextBox1.Text <> "", "introduction shown")
        Next
        f.TabControl1.SelectedIndex = 3
        For i As Integer = 0 To 4
            H.NodeClick(f.TreeView3, i)
            H.Eq(i, f.TabControl4.SelectedIndex, "TabControl4 page")
            H.Eq(f.TreeView3.Nodes(i).Text & "-功能介绍", f.Label6.Text, "Label6")
        Next
        f.TabControl1.SelectedIndex = 4
        For i As Integer = 0 To 2
            H.NodeClick(f.TreeView4, i)
            H.Eq(i, f.TabControl5.SelectedIndex, "TabControl5 page")
            H.Eq(f.TreeView4.Nodes(i).Text & "-功能介绍", f.Label25.Text, "Label25")
        Next
        ' status1 is set to the running text by hand. Page 4 is simply where the TreeView3 loop
        ' left TabControl4.
        f.status1.Text = "进行中..."
        H.NodeClick(f.TreeView3, 1)
        H.Said("请先暂停当前的操作！")
        H.Eq(4, f.TabControl4.SelectedIndex, "page kept while running")
        f.status1.Text = "就绪"
    End Sub

    Public Sub TestAboutAndHomePage()
        Dim f = H.Main
        f.TabControl1.SelectedIndex = 3
        Dim shown As String = Nothing
        H.OnDialog(Sub(d)
                       shown = d.Text
                       d.Close()
                   End Sub)
        f.关于软件.PerformClick()
        H.Eq("关于软件", shown, "About dialog")
        f.官方网站.PerformClick()
        H.Eq(0, f.TabControl1.SelectedIndex, "home page")
    End Sub
End Class
