' Dialog that adds or edits one row in the XJLLKM table, which holds codes in up to three levels.
' The length of each level comes from the sysparam row named 'XJLL'. On load, initdate fills in
' the name and code of the row whose fid was given to the constructor and replaces the default
' level lengths, so the length checks in the save handler use those values. Saving checks the
' input, confirms that the parent code exists and that no other row has the same code, then
' inserts or updates the row. After saving a level 2 or level 3 code, it also sets fmc to 0 on
' that code's parent. Each handler opens its own OleDb connection from strsysdata and closes it
' before it returns.
Imports System.Data.OleDb
Public Class FRMADDxjll
    Dim dtbz As New DataTable
    Dim dtkm As New DataTable
    ''' <summary>
    ''' fid of the row being edited; 0 means a new row is added, and any other value means that row
    ''' is updated and its code cannot be changed.
    ''' </summary>
    Dim intdeptid As Integer
    '科目级别长度
    Dim KMJB1 As Int16 = 2
    Dim KMJB2 As Int16 = 2
    Dim KMJB3 As Int16 = 2
    Sub New(ByVal parfid As Integer)
        InitializeComponent()
        intdeptid = parfid
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsave.Click
        If txtcode.Text = "" Then
            MsgBox("代码不能为空。", MsgBoxStyle.OkOnly, "提示")
            Exit Sub
        End If
        If txtname.Text = "" Then
            MsgBox("名称不能为空。", MsgBoxStyle.OkOnly, "提示")
            Exit Sub
        End If
        ' The code length decides the level: it must equal the first level length, or the sum of
        ' the first two, or the sum of all three; any other length is rejected before the database
        ' is opened.
        If txtcode.Text.Length <> KMJB1 AndAlso txtcode.Text.Length <> KMJB1 + KMJB2 AndAlso txtcode.Text.Length <> KMJB1 + KMJB2 + KMJB3 Then
            MsgBox("代码长度不符合系统设置，只能为" & KMJB1 & "、" & KMJB1 + KMJB2 & "、" & KMJB1 + KMJB2 + KMJB3 & "位。", MsgBoxStyle.OkOnly, "提示")
            Exit Sub
        End If
        Dim fenrelor1 As New OleDbConnection(strsysdata)
        Dim cmd As New OleDbCommand
        Dim isexit As Boolean = False
        cmd.Connection = fenrelor1
        Try
            fenrelor1.Open()
            ' A level 2 code needs a row whose code is its first KMJB1 characters, and a level 3
            ' code needs a row whose code is its first KMJB1+KMJB2 characters; with 2,2,2 the code
            ' 010203 needs 0102, and 0102 needs 01. The row being edited is left out of the
            ' search.
            If txtcode.Text.Length = KMJB1 + KMJB2 Then
                Dim bmid As String = txtcode.Text
                bmid = bmid.Substring(0, KMJB1)
                cmd.CommandText = " select XJLLKM.FID, XJLLKM.Fname FROM XJLLKM where  fid <> ? and Fcode =?"
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@fid", intdeptid)
                cmd.Parameters.AddWithValue("@fcode", bmid)
                Dim myread As OleDbDataReader = cmd.ExecuteReader
                If myread.Read Then
                    isexit = True
                End If
                myread.Close()
                If isexit = False Then
                    fenrelor1.Close()
                    MsgBox("还未建立此科目的上级科目。", MsgBoxStyle.OkOnly, "提示")
                    Exit Sub
                End If
            ElseIf txtcode.Text.Length = KMJB1 + KMJB2 + KMJB3 Then
                Dim bmid As String = txtcode.Text
                bmid = bmid.Substring(0, KMJB1 + KMJB2)
                cmd.CommandText = " select XJLLKM.FID, XJLLKM.Fname FROM XJLLKM where  fid <> ? and Fcode =?"
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@fid", intdeptid)
                cmd.Parameters.AddWithValue("@fcode", bmid)
                Dim myread As OleDbDataReader = cmd.ExecuteReader
                If myread.Read Then
                    isexit = True
                End If
                myread.Close()
                If isexit = False Then
                    fenrelor1.Close()
                    MsgBox("还未建立此科目的上级科目。", MsgBoxStyle.OkOnly, "提示")
                    Exit Sub
                End If
            End If
            ' isexit is reset because the parent check above may have set it to True.
            isexit = False
            ' Duplicate check: another row with the same code blocks the save. The fid <> ? filter
            ' keeps an edited row from matching itself; for a new row it filters on fid 0.
            cmd.CommandText = " select XJLLKM.FID, XJLLKM.Fname FROM XJLLKM where  fid <> ? and Fcode =?"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@fid", intdeptid)
            cmd.Parameters.AddWithValue("@fcode", txtcode.Text)
            Dim myread1 As OleDbDataReader = cmd.ExecuteReader
            If myread1.Read Then
                isexit = True
            End If
            myread1.Close()
            If isexit = True Then
                fenrelor1.Close()
                MsgBox("已经存在此科目。", MsgBoxStyle.OkOnly, "提示")
                Exit Sub
            End If
            ' The level branches differ only in the flevel value written on insert (0, 1 or 2) and
            ' in the parent update that follows. Every new row starts with fmc 1.
            If txtcode.Text.Length = KMJB1 Then
                cmd.Parameters.Clear()
                If intdeptid = 0 Then
                    cmd.CommandText = "insert into XJLLKM(fcode,Fname,flevel,fmc) values(?,?,0,1)"
                    cmd.Parameters.AddWithValue("@fcode", txtcode.Text)
                    cmd.Parameters.AddWithValue("@fname", txtname.Text)
                Else
                    ' An update leaves flevel and fmc unchanged and rewrites only the name and
                    ' code.
                    cmd.CommandText = "update  XJLLKM set Fname =?,fcode =? "
                    cmd.CommandText += " where fid =?"
                    cmd.Parameters.AddWithValue("@fname", txtname.Text)
                    cmd.Parameters.AddWithValue("@fcode", txtcode.Text)
                    cmd.Parameters.AddWithValue("@fid", intdeptid)
                End If
                cmd.ExecuteNonQuery()
            ElseIf txtcode.Text.Length = KMJB1 + KMJB2 Then
                cmd.Parameters.Clear()
                If intdeptid = 0 Then
                    cmd.CommandText = "insert into XJLLKM(fcode,Fname,flevel,fmc) values(?,?,1,1)"
                    cmd.Parameters.AddWithValue("@fcode", txtcode.Text)
                    cmd.Parameters.AddWithValue("@fname", txtname.Text)
                Else
                    cmd.CommandText = "update  XJLLKM set Fname =?,fcode =? "
                    cmd.CommandText += " where fid =?"
                    cmd.Parameters.AddWithValue("@fname", txtname.Text)
                    cmd.Parameters.AddWithValue("@fcode", txtcode.Text)
                    cmd.Parameters.AddWithValue("@fid", intdeptid)
                End If
                cmd.ExecuteNonQuery()
                ' After a level 2 row is saved, its parent, found by the first KMJB1 characters,
                ' gets fmc 0. This also happens on update, so saving a child always sets fmc on
                ' its parent.
                Dim bmid As String = txtcode.Text
                bmid = bmid.Substring(0, KMJB1)
                cmd.CommandText = "update XJLLKM set fmc =0 where fcode =?"
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@fcode", bmid)
                cmd.ExecuteNonQuery()
            ElseIf txtcode.Text.Length = KMJB1 + KMJB2 + KMJB3 Then
                cmd.Parameters.Clear()
                If intdeptid = 0 Then
                    cmd.CommandText = "insert into XJLLKM(fcode,Fname,flevel,fmc) values(?,?,2,1)"
                    cmd.Parameters.AddWithValue("@fcode", txtcode.Text)
                    cmd.Parameters.AddWithValue("@fname", txtname.Text)
                Else
                    cmd.CommandText = "update  XJLLKM set Fname =?,fcode =? "
                    cmd.CommandText += " where fid =?"
                    cmd.Parameters.AddWithValue("@fname", txtname.Text)
                    cmd.Parameters.AddWithValue("@fcode", txtcode.Text)
                    cmd.Parameters.AddWithValue("@fid", intdeptid)
                End If
                cmd.ExecuteNonQuery()
                Dim bmid As String = txtcode.Text
                bmid = bmid.Substring(0, KMJB1 + KMJB2)
                cmd.CommandText = "update XJLLKM set fmc =0 where fcode =?"
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@fcode", bmid)
                cmd.ExecuteNonQuery()
            End If
            ' The form closes only when the save succeeds; on any validation or database error it
            ' stays open so the user can correct the input.
            fenrelor1.Close()
            Me.Close()
        Catch ex As Exception
            ' Any database error, and any exception raised by the queries, is shown in a message
            ' box, and the form stays open.
            If fenrelor1.State = ConnectionState.Open Then fenrelor1.Close()
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "提示")
        Finally
            If fenrelor1.State = ConnectionState.Open Then
                fenrelor1.Close()
            End If
            fenrelor1.Dispose()
        End Try
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Cancel is set as the result so the caller can tell the user closed the dialog without
        ' saving.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub FRMADDDEPT_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load, Me.Load
        ' initdate reads the level lengths from sysparam for a new item too; with id 0 it finds no
        ' item row and the fields stay empty.
        initdate()
        ' When editing, the code box is locked, so only the name can change; the save handler
        ' still runs all the code checks on the loaded code.
        If intdeptid <> 0 Then
            txtcode.Enabled = False
        End If
    End Sub
    Private Sub initdate()
        Dim fenrelor1 As New OleDbConnection(strsysdata)
        Dim cmd As New OleDbCommand
        cmd.Connection = fenrelor1
        Try
            fenrelor1.Open()
            Dim myread As OleDbDataReader
            ' With intdeptid 0 no row matches, so both text boxes keep their designer values.
            cmd.CommandText = "select XJLLKM.Fname,fcode FROM XJLLKM  where fid =?"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@fid", intdeptid)
            myread = cmd.ExecuteReader
            If myread.Read Then
                txtname.Text = myread(0)
                txtcode.Text = myread(1)
            End If
            myread.Close()
            ' The level lengths are stored as digits in FDescription. Only the first matching row
            ' is read.
            cmd.CommandText = "select  fname,fvalue,FDescription from sysparam where fname='XJLL'"
            cmd.Parameters.Clear()
            myread = cmd.ExecuteReader
            If myread.Read Then
                Dim Str As String
                Str = myread(2)
                ' Values that are not numeric, or that are 10 or below, keep the defaults. A value
                ' outside the Int16 range makes CShort throw, and the Catch below reports it.
                If IsNumeric(Str) AndAlso CInt(Str) > 10 Then
                    Dim kmjb As Int16 = CShort(Str)
                    ' Each decimal digit gives one level length: for 224, KMJB1 = 2, the remainder
                    ' 24 gives KMJB2 = 2 and KMJB3 = 4, so codes may be 2, 4 or 8 characters long.
                    KMJB1 = kmjb \ 100
                    kmjb = kmjb - KMJB1 * 100
                    KMJB2 = kmjb \ 10
                    KMJB3 = kmjb Mod 10
                End If
            End If
            myread.Close()
            fenrelor1.Close()
        Catch ex As Exception
            If fenrelor1.State = ConnectionState.Open Then fenrelor1.Close()
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "提示")
        Finally
            If fenrelor1.State = ConnectionState.Open Then
                fenrelor1.Close()
            End If
            fenrelor1.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Although the method is named for the code box, it is wired to the name box: the save button
    ''' is enabled only while the name is not empty.
    ''' </summary>
    Private Sub txtcode_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtname.TextChanged
        If txtname.Text = "" Then
            btnsave.Enabled = False
        Else
            btnsave.Enabled = True
        End If
    End Sub
End Class
