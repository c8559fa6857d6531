' Edits one row of SummaryTable through a dialog. The id given to the constructor picks the mode:
' 0 adds a new summary, and any other value edits the row with that fid. On load in edit mode,
' initdate copies the stored text into txtcode. Saving rejects text that another row already
' holds, then inserts or updates and closes the form. Each database routine opens its own
' connection from strsysdata and disposes of it in Finally.
Imports System.Data.OleDb

Public Class FRMADDcnzy
    Dim dtbz As New DataTable
    Dim dtkm As New DataTable
    ''' <summary>
    ''' Set only by the constructor; 0 means a new record, otherwise it is the fid of the row being
    ''' edited.
    ''' </summary>
    Dim intdeptid As Integer
    Public Sub New(ByVal parfid As Integer)

        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        intdeptid = parfid
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsave.Click
        If txtcode.Text = "" Then
            MsgBox("请输入名称。", MsgBoxStyle.Information, "常用摘要")
            Exit Sub
        End If
        Dim ccon As New OleDbConnection(strsysdata)
        Dim ccom As New OleDbCommand
        Dim chaveRecords As Boolean = False
        ccom.Connection = ccon
        Try
            ccon.Open()
            ' Excluding the row's own fid lets an unchanged name save: editing fid 5 with its
            ' existing text matches only row 5, which is filtered out, so no duplicate is
            ' reported.
            ccom.CommandText = "select fid from   SummaryTable where  fid <> " & intdeptid & " and Summary =?"
            ccom.Parameters.AddWithValue("?", txtcode.Text)
            Dim cread As OleDbDataReader
            cread = ccom.ExecuteReader
            If cread.Read Then
                chaveRecords = True
            Else
                chaveRecords = False
            End If
            cread.Close()
            If chaveRecords Then
                ccon.Close()
                MsgBox("已经存在名称为 " & txtcode.Text & " 的摘要，请输入一个新的摘要。", MsgBoxStyle.Information, "常用摘要")
                Exit Sub
            End If
            ' The duplicate check's parameter must be removed, or the insert or update would carry
            ' two values for its single placeholder.
            ccom.Parameters.Clear()
            ' The same text parameter serves both statements; only the SQL differs by mode.
            If intdeptid = 0 Then
                ccom.CommandText = "insert into SummaryTable(Summary) " & _
                "values(?)"
            Else
                ccom.CommandText = "update  SummaryTable set Summary =? "
                ccom.CommandText = ccom.CommandText & " where fid =" & intdeptid
            End If
            ccom.Parameters.AddWithValue("?", txtcode.Text)
            ccom.ExecuteNonQuery()
            ccon.Close()
            MsgBox("保存成功。", MsgBoxStyle.Information, "常用摘要")
            Me.Close()
        Catch myerror As Exception
            If ccon.State = ConnectionState.Open Then
                ccon.Close()
            End If
            MsgBox("程序运行出错。" + myerror.Message, MsgBoxStyle.Information, "常用摘要")
        Finally
            If ccon.State = ConnectionState.Open Then
                ccon.Close()
            End If
            ccon.Dispose()


        End Try
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub FRMADDDEPT_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A new record has nothing to load, so the box starts empty.
        If intdeptid <> 0 Then
            initdate()
        End If
    End Sub
    Private Sub initdate()
        Dim ccon As New OleDbConnection(strsysdata)
        Dim ccom As New OleDbCommand
        ccom.Connection = ccon
        Try
            ccon.Open()
            ccom.CommandText = "select  SummaryTable.Summary,SummaryTable.fID FROM SummaryTable where fid =" & intdeptid
            Dim cread As OleDbDataReader
            cread = ccom.ExecuteReader
            If cread.Read Then
                ' If no row has this fid, the box is left unchanged.
                txtcode.Text = cread(0)
            End If
            cread.Close()
            ccon.Close()
        Catch myerror As Exception
            If ccon.State = ConnectionState.Open Then
                ccon.Close()
            End If
            MsgBox("程序运行出错。" + myerror.Message, MsgBoxStyle.Information, "常用摘要")
        Finally
            If ccon.State = ConnectionState.Open Then
                ccon.Close()
            End If
            ccon.Dispose()


        End Try
    End Sub

    Private Sub txtcode_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcode.TextChanged
        ' Keeps Save disabled while the box is empty, alongside the empty-text check in the save
        ' handler.
        If txtcode.Text = "" Then
            btnsave.Enabled = False
        Else
            btnsave.Enabled = True
        End If
    End Sub
End Class
