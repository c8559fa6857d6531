' Menu click handlers for the main form: two refresh the status bar, one opens a help file beside
' the executable, and the rest do nothing, while Dispose releases the designer's component
' container.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports C1.Win.C1FlexGrid

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    Private Sub ToolStripMenuItem31_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub ToolStripMenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The status bar is refreshed only while main.bolsysLOGINSUCCESS is true.
        If main.bolsysLOGINSUCCESS Then
            initstatusbar()
        End If
    End Sub

    Private Sub ToolStripMenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub 部门设置ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub 更换帐套AToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Unlike ToolStripMenuItem8_Click, this refreshes the status bar without checking the
        ' login flag.
        initstatusbar()
    End Sub

    Private Sub 使用说明HToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim strFile As String = Application.StartupPath & "\help.chm"
        ' If help.chm is absent from the startup folder, the click does nothing and shows no
        ' message.
        If System.IO.File.Exists(strFile) Then
            System.Diagnostics.Process.Start(strFile)
        End If
    End Sub

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on explicit disposal, not from the finalizer path.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The Finally block ensures base disposal still runs if releasing components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
