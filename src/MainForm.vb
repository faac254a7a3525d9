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

End Class
