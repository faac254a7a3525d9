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

    Private Sub BackgroundProcessKws()
        Throw New NotImplementedException()
    End Sub

End Class
