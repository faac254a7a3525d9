''' <summary>
''' Shows and saves the program's settings: the search address of each keyword source.
''' </summary>
Public Class BaseSetting

    ''' <summary>
    ''' Fills TextBox1 to TextBox3 with the stored addresses each time the form opens.
    ''' </summary>
    Private Sub BaseSetting_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TextBox1.Text = My.Settings.SearchNews
        TextBox2.Text = My.Settings.SearchBlog
        TextBox3.Text = My.Settings.SearchAsk
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Surrounding spaces are trimmed before each address is stored.
        My.Settings.SearchNews = TextBox1.Text.Trim
        My.Settings.SearchBlog = TextBox2.Text.Trim
        My.Settings.SearchAsk = TextBox3.Text.Trim
        ' Save keeps the values for later runs of the program.
        My.Settings.Save()
        MsgBox("保存成功！", MsgBoxStyle.Information, "提示")
        Me.Close()
    End Sub

    ''' <summary>
    ''' Edits are discarded, because the settings change only in Button1_Click.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
