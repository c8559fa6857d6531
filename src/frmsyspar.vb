' Loads a fixed set of named rows from the sysparam table into the dialog's option controls, and
' writes the chosen values back when OK is pressed. On load, initdata reads the whole table once
' into dtparsys and then filters one DataView by fname for each setting. OK_Button_Click opens its
' own connection and runs one update per setting; for XM and SH it first checks whether the row
' exists, then inserts or updates it. Both paths use the strsysdata connection string and show any
' error in a message box.
Imports System.Data.OleDb
Public Class FRMSYSPAR
    ''' <summary>
    ''' Holds every sysparam row read at load time; only initdata reads it, and saving never
    ''' consults it.
    ''' </summary>
    Dim dtparsys As New DataTable
    ''' <summary>
    ''' Closes the dialog with Cancel and writes nothing to the database.
    ''' </summary>
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub FRMSYSPAR_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        initdata()
    End Sub
    ''' <summary>
    ''' Each block filters by one fname and updates its controls only when that row exists, so a
    ''' missing row leaves the control at its designer default.
    ''' </summary>
    Private Sub initdata()
        Dim cnsys As New System.Data.OleDb.OleDbConnection(strsysdata)
        Dim cmd As New System.Data.OleDb.OleDbCommand, da As New System.Data.OleDb.OleDbDataAdapter
        cmd.Connection = cnsys
        Try
            cnsys.Open()
            cmd.CommandText = "select  fname,fvalue,FDescription from sysparam"
            da.SelectCommand = cmd
            da.Fill(dtparsys)
            ' The connection is closed right after Fill, so everything below works on the
            ' in-memory table.
            cnsys.Close()
            Dim dv As DataView = dtparsys.DefaultView
            ' Each new RowFilter replaces the previous one on the same DefaultView, so dv.Item(0)
            ' always refers to the row just selected.
            dv.RowFilter = "fname='BankBillConverse'"
            If dv.Count > 0 Then
                ' A value of 0 selects radiot and any other value selects radiof, mirroring the
                ' '0'/'1' written on save.
                If dv.Item(0).Item("fvalue") = 0 Then
                    radiot.Checked = True
                Else
                    radiof.Checked = True
                End If
            End If
            dv.RowFilter = "fname='XJLL'"
            If dv.Count > 0 Then
                If dv.Item(0).Item("fvalue") = 1 Then
                    chkxjlu.Checked = True
                Else
                    chkxjlu.Checked = False
                End If
                ' FDescription packs three digits as hundreds, tens and units; text that is not
                ' numeric, or a value of 0 or less, leaves the three spinners unchanged.
                If IsNumeric(dv.Item(0).Item("FDescription")) Then
                    If dv.Item(0).Item("FDescription") > 0 Then
                        Dim shor As Int16 = CType(dv.Item(0).Item("FDescription"), Int16)
                        num1.Value = shor \ 100
                        ' Worked example: 352 gives num1 = 3, then 352 - 300 = 52, so num2 = 52 \
                        ' 10 = 5 and num3 = 52 Mod 10 = 2.
                        shor = System.Convert.ToInt16(shor - num1.Value * 100)
                        num2.Value = shor \ 10
                        num3.Value = shor Mod 10
                    End If
                End If
            End If
            dv.RowFilter = "fname='ChequeBookOpt1'"
            If dv.Count > 0 Then
                If dv.Item(0).Item("fvalue") = 0 Then
                    chkzpb.Checked = False
                Else
                    chkzpb.Checked = True
                End If
            End If
            dv.RowFilter = "fname='Period2'"
            If dv.Count > 0 Then
                If dv.Item(0).Item("fvalue") = 0 Then
                    combojzrq.SelectedIndex = 0
                Else
                    ' Index 0 stands for a stored 0, so the search starts at item 1 and picks the
                    ' first item whose text contains the stored value; if nothing matches, the
                    ' selection stays as it was.
                    Dim str As String = dv.Item(0).Item("fvalue")
                    For p1 As Int16 = 1 To combojzrq.Items.Count - 1
                        If combojzrq.Items.Item(p1) Like ("*" & str & "*") Then
                            combojzrq.SelectedIndex = p1
                            Exit For
                        End If
                    Next
                End If


            End If
            dv.RowFilter = "fname='XM'"
            If dv.Count > 0 Then
                ' Relies on VB's implicit conversion of the stored value to Boolean, so a nonzero
                ' number checks the box.
                chkxm.Checked = dv.Item(0).Item("fvalue")
            End If
        Catch ee As Exception
            ' Finally also closes and disposes the connection, so the dialog stays open after the
            ' message.
            If cnsys.State = ConnectionState.Open Then cnsys.Close()
            MsgBox("程序运行出错。" & ee.Message, MsgBoxStyle.Information, "常用摘要")
        Finally
            If cnsys.State = ConnectionState.Open Then cnsys.Close()
            cnsys.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Plain updates only change rows that already exist, and XM and SH are the only settings
    ''' inserted when absent. Any failure stops at the first bad statement, leaving the earlier
    ''' writes in place.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Dim cnsys As New System.Data.OleDb.OleDbConnection(strsysdata)
        Dim cmd As New System.Data.OleDb.OleDbCommand, da As New System.Data.OleDb.OleDbDataAdapter
        cmd.Connection = cnsys
        Try
            cnsys.Open()
            If radiot.Checked Then
                cmd.CommandText = "update sysparam set fvalue ='0' where fname ='BankBillConverse'"
            Else
                cmd.CommandText = "update sysparam set fvalue ='1' where fname ='BankBillConverse'"
            End If
            cmd.ExecuteNonQuery()
            If chkzpb.Checked Then
                cmd.CommandText = "update sysparam set fvalue ='1' where fname ='ChequeBookOpt1'"
            Else
                cmd.CommandText = "update sysparam set fvalue ='0' where fname ='ChequeBookOpt1'"

            End If
            cmd.ExecuteNonQuery()
            If chkxjlu.Checked Then
                cmd.CommandText = "update sysparam set fvalue ='1' where fname ='XJLL'"
                cmd.ExecuteNonQuery()
                ' Repacks the spinners as hundreds, tens and units, so 3, 5, 2 becomes 352. Str
                ' puts a leading space before positive numbers, which Trim removes.
                cmd.CommandText = "update sysparam set FDescription ='" & Str(num1.Value * 100 + num2.Value * 10 + num3.Value).Trim & "' where fname ='XJLL'"
                cmd.ExecuteNonQuery()
            Else
                cmd.CommandText = "update sysparam set fvalue ='0' where fname ='XJLL'"
                cmd.ExecuteNonQuery()
            End If

            ' For index i from 1 to 9, Period2 gets 19 + i and Period1 gets 20 + i (index 3 writes
            ' 22 and 23). Index 0 writes 0 to both, and no selection (-1) writes nothing. On load,
            ' Period2 is matched against the item text.
            If combojzrq.SelectedIndex = 0 Then
                cmd.CommandText = "update sysparam set fvalue ='0' where fname ='Period2'"
                cmd.ExecuteNonQuery()
                cmd.CommandText = "update sysparam set fvalue ='0' where fname ='Period1'"
                cmd.ExecuteNonQuery()
            ElseIf combojzrq.SelectedIndex = 1 Then
                cmd.CommandText = "update sysparam set fvalue ='20' where fname ='Period2'"
                cmd.ExecuteNonQuery()
                cmd.CommandText = "update sysparam set fvalue ='21' where fname ='Period1'"
                cmd.ExecuteNonQuery()
            ElseIf combojzrq.SelectedIndex = 2 Then
                cmd.CommandText = "update sysparam set fvalue ='21' where fname ='Period2'"
                cmd.ExecuteNonQuery()
                cmd.CommandText = "update sysparam set fvalue ='22' where fname ='Period1'"
                cmd.ExecuteNonQuery()
            ElseIf combojzrq.SelectedIndex = 3 Then
                cmd.CommandText = "update sysparam set fvalue ='22' where fname ='Period2'"
                cmd.ExecuteNonQuery()
                cmd.CommandText = "update sysparam set fvalue ='23' where fname ='Period1'"
                cmd.ExecuteNonQuery()
            ElseIf combojzrq.SelectedIndex = 4 Then
                cmd.CommandText = "update sysparam set fvalue ='23' where fname ='Period2'"
                cmd.ExecuteNonQuery()
                cmd.CommandText = "update sysparam set fvalue ='24' where fname ='Period1'"
                cmd.ExecuteNonQuery()
            ElseIf combojzrq.SelectedIndex = 5 Then
                cmd.CommandText = "update sysparam set fvalue ='24' where fname ='Period2'"
                cmd.ExecuteNonQuery()
                cmd.CommandText = "update sysparam set fvalue ='25' where fname ='Period1'"
                cmd.ExecuteNonQuery()
            ElseIf combojzrq.SelectedIndex = 6 Then
                cmd.CommandText = "update sysparam set fvalue ='25' where fname ='Period2'"
                cmd.ExecuteNonQuery()
                cmd.CommandText = "update sysparam set fvalue ='26' where fname ='Period1'"
                cmd.ExecuteNonQuery()
            ElseIf combojzrq.SelectedIndex = 7 Then
                cmd.CommandText = "update sysparam set fvalue ='26' where fname ='Period2'"
                cmd.ExecuteNonQuery()
                cmd.CommandText = "update sysparam set fvalue ='27' where fname ='Period1'"
                cmd.ExecuteNonQuery()
            ElseIf combojzrq.SelectedIndex = 8 Then
                cmd.CommandText = "update sysparam set fvalue ='27' where fname ='Period2'"
                cmd.ExecuteNonQuery()
                cmd.CommandText = "update sysparam set fvalue ='28' where fname ='Period1'"
                cmd.ExecuteNonQuery()
            ElseIf combojzrq.SelectedIndex = 9 Then
                cmd.CommandText = "update sysparam set fvalue ='28' where fname ='Period2'"
                cmd.ExecuteNonQuery()
                cmd.CommandText = "update sysparam set fvalue ='29' where fname ='Period1'"
                cmd.ExecuteNonQuery()
            End If
            ' The reader only checks whether an XM row exists, which decides between insert and
            ' update.
            cmd.CommandText = "select fid from sysparam where fname ='XM'"
            Dim read As OleDbDataReader = cmd.ExecuteReader
            If Not read.Read Then
                ' IIf gives 1 or 0, which is concatenated into the SQL text as a quoted value.
                cmd.CommandText = "insert into sysparam(fname,fvalue,FDescription) values('XM','" & IIf(chkxm.Checked, 1, 0) & "','项目')"
            Else
                cmd.CommandText = "update sysparam set fvalue ='" & IIf(chkxm.Checked, 1, 0) & "' where fname ='XM'"
            End If
            ' The reader is closed before the same command and connection run the insert or
            ' update.
            read.Close()
            cmd.ExecuteNonQuery()
            ' SH follows the same check-then-insert-or-update pattern as XM, driven by chksh.
            cmd.CommandText = "select fid from sysparam where fname ='SH'"
            Dim readsh As OleDbDataReader = cmd.ExecuteReader
            If Not readsh.Read Then
                cmd.CommandText = "insert into sysparam(fname,fvalue,FDescription) values('SH','" & IIf(chksh.Checked, 1, 0) & "','是否审核')"
            Else
                cmd.CommandText = "update sysparam set fvalue ='" & IIf(chksh.Checked, 1, 0) & "' where fname ='SH'"
            End If
            readsh.Close()
            cmd.ExecuteNonQuery()
            cnsys.Close()

        Catch ee As Exception
            If cnsys.State = ConnectionState.Open Then cnsys.Close()
            MsgBox("程序运行出错。" & ee.Message, MsgBoxStyle.Information, "常用摘要")
            ' Exit Sub skips setting DialogResult, so the form stays open; the Finally block still
            ' disposes the connection.
            Exit Sub
        Finally
            If cnsys.State = ConnectionState.Open Then cnsys.Close()
            cnsys.Dispose()
        End Try
        ' Reached only when every statement above succeeded.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
End Class
