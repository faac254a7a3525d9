Imports kwspider



Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    Private listkws As List(Of String) = New List(Of String)
    Private listkwsstat As Dictionary(Of String, Integer) = New Dictionary(Of String, Integer)
    Private listkwsinfo As Dictionary(Of String, List(Of String)) = New Dictionary(Of String, List(Of String))

    Private listrule As List(Of String) = New List(Of String)
    Private listrulestat As Dictionary(Of String, Integer) = New Dictionary(Of String, Integer)

    Private t1, t2, t3, t4, t5, t6, t7, t8, t9, t10 As System.Threading.Thread

    'shell32 exists only on Windows; elsewhere the call fails and its caller passes over it.
    Private Declare Function ShellExecute Lib "shell32.dll" Alias "ShellExecuteA" (ByVal hwnd As Integer, ByVal lpOperation As String, ByVal lpFile As String, ByVal lpParameters As String, ByVal lpDirectory As String, ByVal nShowCmd As Integer) As Integer

    ''' <summary>
    ''' InitializeComponent must run first so the designer-built controls exist before anything
    ''' touches them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' components stays Nothing when the designer created no components, so the check
            ' avoids a null call.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Sitting in Finally, the base form is disposed even if disposing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private Sub MainForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        ' ListView1_DoubleClick rewrites this page and refreshes the browser to show an article.
        WebBrowser1.Navigate(Application.StartupPath & "\HTMLedit\blankpage2.htm")
    End Sub

    Private Sub MainForm_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' TabControl1 fills the window by docking; each page lays itself out in its own handlers.
    End Sub

    Private Sub GroupBox23_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupBox23.Resize
        ListView12.Width = GroupBox23.Width - 20
        ListView12.Height = GroupBox23.Height - 70
        Button77.Top = ListView12.Height + 30
        Button78.Top = ListView12.Height + 30
        Button74.Top = ListView12.Height + 30
    End Sub

    Private Sub TabPage28_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPage28.Resize
        ' The keyword form keeps its 340 pixels on the right of the list.
        GroupBox25.Width = TabPage28.Width - 350
        GroupBox25.Height = TabPage28.Height - 10
        GroupBox26.Left = GroupBox25.Right + 10
    End Sub

    Private Sub GroupBox25_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupBox25.Resize
        ListView14.Width = GroupBox25.Width - 20
        ListView14.Height = GroupBox25.Height - 95
        Panel30.Top = ListView14.Bottom + 5
    End Sub

    Private Sub TabPage29_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPage29.Resize
        GroupBox28.Width = TabPage29.Width - 350
        GroupBox28.Height = TabPage29.Height - 10
        GroupBox29.Left = GroupBox28.Right + 10
    End Sub

    Private Sub GroupBox28_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupBox28.Resize
        ListView15.Width = GroupBox28.Width - 20
        ListView15.Height = GroupBox28.Height - 70
        Panel31.Top = ListView15.Bottom + 5
    End Sub

    Private Sub Panel29_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel29.Resize
        TextBox61.Width = Panel29.Width - 10
        WebBrowser2.Width = Panel29.Width - 10
        WebBrowser2.Height = Panel29.Height - 75
    End Sub

    Private Sub Panel28_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel28.Resize
        TextBox62.Width = Panel28.Width - 10
        WebBrowser3.Width = Panel28.Width - 10
        WebBrowser3.Height = Panel28.Height - 75
    End Sub

End Class
