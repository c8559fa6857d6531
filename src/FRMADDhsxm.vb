' Adds or edits one ItemTable row, which holds a name and a flx category chosen through three
' radio buttons. The id passed to the constructor picks the mode: 0 means a new row, and any other
' value is the fid of the row to edit, whose values the Load handler copies into the controls. On
' save, the code first checks that no other row has the same name. It then runs an insert or an
' update and closes the form after the success message.
Imports System.Data.OleDb
Public Class FRMADDhsxm
    Dim dtbz As New DataTable
    Dim dtkm As New DataTable
    ''' <summary>
    ''' fid of the row being edited, or 0 when adding; it is set once in the constructor and read by
    ''' the load, duplicate check and save steps.
    ''' </summary>
    Dim intdeptid As Integer
    Public Sub New(ByVal parfid As Integer)

        ' 此调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        intdeptid = parfid
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsave.Click
        If txtcode.Text = "" Then
            MsgBox("请输入名称。", MsgBoxStyle.Information, "核算项目")
            Exit Sub
        End If
        Dim cn As New OleDbConnection(strsysdata)
        Dim cmd As New OleDbCommand
        Dim isExists As Boolean = False
        cmd.Connection = cn
        Try
            cn.Open()
            ' Leaving out the row's own fid lets an edit keep its current name: when editing fid 5
            ' named "A" and saving "A", no other row matches and the save goes on.
            cmd.CommandText = " select ItemTable.FID, ItemTable.ItemName FROM ItemTable where  fid <> " & intdeptid & " and ItemName = ?"
            cmd.Parameters.AddWithValue("@ItemName", txtcode.Text)
            Dim myreader As OleDbDataReader
            myreader = cmd.ExecuteReader
            If myreader.Read Then
                isExists = True
            End If
            myreader.Close()
            ' OleDb binds ? markers by position, so the check's parameter is cleared and the
            ' single ? in the insert or update receives only the name added below.
            cmd.Parameters.Clear()
            If isExists Then
                cn.Close()
                MsgBox("已经存在名称为 " & txtcode.Text & " 的核算项目，请输入一个新的核算项目。", MsgBoxStyle.Information, "核算项目")
                Exit Sub
            Else
                ' The category text goes into the SQL directly; radiosr gives 收入, radiozc gives
                ' 支出, and any other state, including no button checked, falls through to 收支.
                If intdeptid = 0 Then
                    cmd.CommandText = "insert into ItemTable(ItemName,flx) values(?,'"
                    If radiosr.Checked = True Then
                        cmd.CommandText &= "收入')"
                    ElseIf radiozc.Checked = True Then
                        cmd.CommandText &= "支出')"
                    Else
                        cmd.CommandText &= "收支')"
                    End If
                Else
                    cmd.CommandText = "update  ItemTable set ItemName =?,flx  ='"
                    If radiosr.Checked = True Then
                        cmd.CommandText &= "收入'"
                    ElseIf radiozc.Checked = True Then
                        cmd.CommandText &= "支出'"
                    Else
                        cmd.CommandText &= "收支'"
                    End If
                    cmd.CommandText &= " where fid =" & intdeptid
                End If
                ' The name is the only ? in both statements, so this one parameter serves the
                ' insert and the update alike.
                cmd.Parameters.AddWithValue("@ItemName", txtcode.Text)
                cmd.ExecuteNonQuery()
                cn.Close()
                MsgBox("保存成功。", MsgBoxStyle.Information, "核算项目")
                Me.Close()
            End If
        Catch ex As Exception
            Dim myex As Exception = ex
            If cn.State = ConnectionState.Open Then
                cn.Close()
            End If
            MsgBox("程序运行出错。" & myex.Message, MsgBoxStyle.Information, "核算项目")
        Finally
            If cn.State = ConnectionState.Open Then
                cn.Close()
            End If
            cn.Dispose()
        End Try
    End Sub


    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub


    Private Sub FRMADDDEPT_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load, Me.Load

        ' Only edit mode reads the database; a new item starts with the controls as the designer
        ' left them.
        If intdeptid <> 0 Then
            initdate()
        End If
    End Sub


    Private Sub initdate()
        Dim cn As New OleDbConnection(strsysdata)
        Dim cmd As New OleDbCommand
        cmd.Connection = cn
        Try
            cn.Open()
            cmd.CommandText = "select ItemTable.ItemName,flx FROM ItemTable  where fid =" & intdeptid
            Dim myreader As OleDbDataReader
            myreader = cmd.ExecuteReader
            If myreader.Read Then
                txtcode.Text = myreader.Item(0)
                ' A NULL flx, or a value other than the three known texts, changes no radio button
                ' and leaves the designer's default checked.
                If Not IsDBNull(myreader.Item(1)) Then
                    Select Case CStr(myreader.Item(1))
                        Case "收入"
                            radiosr.Checked = True
                        Case "支出"
                            radiozc.Checked = True
                        Case "收支"
                            radiosj.Checked = True
                    End Select
                End If
            End If
            myreader.Close()
            cn.Close()
        Catch ex As Exception
            Dim myex As Exception = ex
            If cn.State = ConnectionState.Open Then
                cn.Close()
            End If
            MsgBox("程序运行出错。" & myex.Message, MsgBoxStyle.Information, "核算项目")
        Finally
            If cn.State = ConnectionState.Open Then
                cn.Close()
            End If
            cn.Dispose()
        End Try
    End Sub


    Private Sub txtcode_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcode.TextChanged
        ' Keeps the save button unusable while the name is empty, alongside the explicit check in
        ' the save handler.
        If txtcode.Text = "" Then
            btnsave.Enabled = False
        Else
            btnsave.Enabled = True
        End If
    End Sub
End Class
