Imports System.Reflection

''' <summary>
''' Test helper: the program's main window as the program creates it, an answerer for modal
''' dialogs (message boxes are recorded and answered, other dialogs get the queued action or
''' are cancelled) and small ways to raise control events.
''' </summary>
Public Module H
    Public Msgs As New List(Of String)
    Public Answer As DialogResult = DialogResult.OK
    Private ReadOnly Actions As New Queue(Of Action(Of Form))
    Private WithEvents Poll As Timer

    Public ReadOnly Property Main As Free.MainForm
        Get
            Dim f As Free.MainForm = Free.My.MyProject.Forms.MainForm
            If Not f.Visible Then f.Show() : Application.DoEvents()
            Return f
        End Get
    End Property

    ''' <summary>Closes what a failed test may have left open, so the next test starts clean.</summary>
    Public Sub Cleanup()
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Not TypeOf f Is Free.MainForm Then f.Close()
        Next
        Application.DoEvents()
    End Sub

    Public Sub Reset()
        Msgs.Clear() : Actions.Clear() : Answer = DialogResult.OK
        If Poll Is Nothing Then Poll = New Timer With {.Interval = 50, .Enabled = True}
    End Sub

    ''' <summary>The next modal dialog that is not a message box is handed to this action.</summary>
    Public Sub OnDialog(ByVal act As Action(Of Form))
        Actions.Enqueue(act)
    End Sub

    ''' <summary>The next file or folder dialog returns this path, as if the user chose it.</summary>
    Public Sub Choose(ByVal dlg As CommonDialog, ByVal path As String)
        OnDialog(Sub(f)
                     If TypeOf dlg Is FolderBrowserDialog Then CType(dlg, FolderBrowserDialog).SelectedPath = path Else CType(dlg, FileDialog).FileName = path
                     f.DialogResult = DialogResult.OK
                 End Sub)
    End Sub

    Private Sub Poll_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Poll.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Not f.Modal OrElse f.Tag Is "done" Then Continue For
            AddHandler f.FormClosed, Sub() f.Tag = Nothing
            Dim text As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
            If text IsNot Nothing Then
                Msgs.Add(CStr(text.GetValue(f)))
                f.Tag = "done" : f.DialogResult = Answer
            ElseIf Actions.Count > 0 Then
                f.Tag = "done"
                Try
                    Actions.Dequeue()(f)
                Catch ex As Exception
                    Msgs.Add("dialog action failed: " & ex.Message) : f.DialogResult = DialogResult.Cancel
                End Try
            Else
                f.Tag = "done" : f.DialogResult = DialogResult.Cancel
            End If
        Next
    End Sub

    ''' <summary>Pumps messages until the condition holds; fails after the given seconds.</summary>
    Public Sub Wait(ByVal cond As Func(Of Boolean), Optional ByVal seconds As Integer = 20)
        Dim until As Date = Now.AddSeconds(seconds)
        Do Until cond()
            If Now > until Then Throw New Exception("timed out waiting")
            Application.DoEvents() : Threading.Thread.Sleep(20)
        Loop
    End Sub

    ''' <summary>Runs act on the window; if it has not returned after the given seconds (the window froze for
    ''' good), the test run ends at once as failed.</summary>
    Public Sub Within(ByVal seconds As Integer, ByVal act As Action)
        Dim done As New Threading.ManualResetEvent(False)
        Call New Threading.Thread(Sub()
                                      If done.WaitOne(seconds * 1000) Then Return
                                      Console.WriteLine("FAIL: the window froze") : Environment.Exit(1)
                                  End Sub) With {.IsBackground = True}.Start()
        act()
        done.Set()
    End Sub

    Public Sub Raise(ByVal c As Control, ByVal method As String, ByVal e As EventArgs)
        c.GetType().GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {e.GetType()}, Nothing).Invoke(c, {e})
        Application.DoEvents()
    End Sub

    Public Sub DoubleClick(ByVal lv As ListView, ByVal index As Integer)
        lv.SelectedItems.Clear() : lv.Items(index).Selected = True
        Raise(lv, "OnDoubleClick", EventArgs.Empty)
    End Sub

    Public Sub NodeClick(ByVal tv As TreeView, ByVal index As Integer)
        Raise(tv, "OnNodeMouseClick", New TreeNodeMouseClickEventArgs(tv.Nodes(index), MouseButtons.Left, 1, 0, 0))
    End Sub

    ''' <summary>The repository folder (the one holding stubs/), found above the test program.</summary>
    Public Function Root() As String
        Dim d As String = AppDomain.CurrentDomain.BaseDirectory
        Do Until Directory.Exists(Path.Combine(d, "stubs"))
            d = Path.GetDirectoryName(d.TrimEnd("/"c, "\"c))
        Loop
        Return d
    End Function

    ''' <summary>Starts a stand-in that .ci/run builds under stubs/, e.g. "WebServer/bin/Debug/net48/WebServer.exe".</summary>
    Public Function StartStub(ByVal exe As String, ByVal args As String) As Process
        Return Process.Start(New ProcessStartInfo("mono", """" & Path.Combine(Root(), "stubs", exe) & """ " & args) With {.UseShellExecute = False, .RedirectStandardOutput = True})
    End Function

    ''' <summary>The first column of the first row of a query on the program's database, or "".</summary>
    Public Function Q(ByVal sql As String) As String
        Using r = Free.LinkBase.DbFun.db_record(sql)
            Return If(r.Read(), r(0) & "", "")
        End Using
    End Function

    Public Function Row(ByVal lv As ListView, ByVal text As String) As Integer
        Return lv.Items.IndexOf(lv.Items.Cast(Of ListViewItem).FirstOrDefault(Function(x) x.Text = text))
    End Function

    Public Sub Check(ByVal cond As Boolean, ByVal what As String)
        If Not cond Then Throw New Exception(what)
    End Sub

    Public Sub Eq(ByVal expected As Object, ByVal actual As Object, ByVal what As String)
        If Not Object.Equals(CStr(expected), CStr(actual)) Then Throw New Exception(what & ": expected [" & CStr(expected) & "] got [" & CStr(actual) & "]")
    End Sub

    ''' <summary>The last message box text, which must contain the given text.</summary>
    Public Sub Said(ByVal text As String)
        Check(Msgs.Count > 0 AndAlso Msgs(Msgs.Count - 1).Contains(text), "expected message [" & text & "], got [" & String.Join(" | ", Msgs) & "]")
    End Sub
End Module
