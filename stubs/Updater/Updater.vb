' Stand-in for Free's online updater (在线升级.exe), which 在线升级_Click starts: it only shows a window and closes.
Imports System.Windows.Forms

Public Class Updater
    Inherits Form

    Friend WithEvents Label1 As Label
    Friend WithEvents Button1 As Button

    Shared Sub Main()
        Application.EnableVisualStyles()
        Application.Run(New Updater())
    End Sub

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Me.Label1 = New Label()
        Me.Button1 = New Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(320, 40)
        Me.Label1.Text = "在线升级程序的替身：本程序不连接任何升级服务器。"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(257, 65)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 25)
        Me.Button1.Text = "关闭"
        '
        'Updater
        '
        Me.AcceptButton = Me.Button1
        Me.ClientSize = New System.Drawing.Size(344, 102)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Button1)
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "Updater"
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.Text = "在线升级"
        Me.ResumeLayout(False)
    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
End Class
