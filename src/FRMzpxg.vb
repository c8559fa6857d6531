' Edits the issue details of one existing cheque record in a database reached through OleDb. On
' load, the form fills its pick lists from three lookup tables. It then reads the cheque row
' matching the constructor's id and copies the stored values into the controls, turning the stored
' reminder date back into an offset choice. On save it checks the selection, the amount and the
' limit tier, then writes every field back to that same row with one UPDATE and closes with OK;
' the other button closes with Cancel.
Imports System.Data.OleDb
Public Class FRMzpxg
    ''' <summary>
    ''' Id of the cheque row being edited; set once by the constructor and used as the fid filter
    ''' both by initdate and by the UPDATE's where clause.
    ''' </summary>
    Dim intfid As Integer
    ''' <summary>
    ''' The caller must pass the fid of an existing cheque row; nothing is read until the form
    ''' loads.
    ''' </summary>
    Public Sub New(ByVal parfid As Integer)

        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        intfid = parfid
    End Sub
    ''' <summary>
    ''' Validates, then saves. Each failed check shows a message and returns before the database is
    ''' touched, leaving the form open.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsave.Click
        If combozphm.SelectedIndex < 0 Then
            MsgBox("请选择要领用的支票。", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")
            Exit Sub
        End If
        If numje.Value <= 0 Then
            MsgBox("支票金额必须大于零。", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")
            Exit Sub
        End If
        ' The limit tier caps the amount at its power of ten, from 10 up to 10,000,000. For
        ' example, tier 千 with an amount of 1500 is rejected because 1500 > 1000, while 1000
        ' itself passes. Text matching no case skips the limit check.
        Select Case comboxe.Text
            Case "十"
                If numje.Value > 10 Then
                    MsgBox("超出限额（十）。", MsgBoxStyle.OkOnly, "提示")
                    Exit Sub
                End If
            Case "百"
                If numje.Value > 100 Then
                    MsgBox("超出限额（百）。", MsgBoxStyle.OkOnly, "提示")
                    Exit Sub
                End If
            Case "千"
                If numje.Value > 1000 Then
                    MsgBox("超出限额（千）。", MsgBoxStyle.OkOnly, "提示")
                    Exit Sub
                End If
            Case "万"
                If numje.Value > 10000 Then
                    MsgBox("超出限额（万）。", MsgBoxStyle.OkOnly, "提示")
                    Exit Sub
                End If
            Case "十万"
                If numje.Value > 100000 Then
                    MsgBox("超出限额（十万）。", MsgBoxStyle.OkOnly, "提示")
                    Exit Sub
                End If
            Case "百万"
                If numje.Value > 1000000 Then
                    MsgBox("超出限额（百万）。", MsgBoxStyle.OkOnly, "提示")
                    Exit Sub
                End If
            Case "千万"
                If numje.Value > 10000000 Then
                    MsgBox("超出限额（千万）。", MsgBoxStyle.OkOnly, "提示")
                    Exit Sub
                End If
        End Select
        Dim accessCn As OleDbConnection = New OleDbConnection(strsysdata)
        Dim accessCm As OleDbCommand = New OleDbCommand
        accessCm.Connection = accessCn
        Try
            accessCn.Open()
            ' The two dates and the amount are concatenated straight into the SQL text, with #
            ' marking each date literal; the other fields use ? placeholders.
            accessCm.CommandText = "update cheque set fusedate = #" & date1.Value.Date & "#,fhxdate =#" & daterq.Value.Date & _
            "#,fuseman=?,fspman=?,fhxman =?" & _
            ",fxe=?,f1=?,fyt =? ,f2=?,fje =" & _
            numje.Value & ",fnote =?"
            ' OleDb binds ? placeholders by position, not by name, so these calls must stay in the
            ' same order as the ? marks above: fuseman, fspman, fhxman, fxe, f1, fyt, f2, fnote.
            accessCm.Parameters.AddWithValue("@fuseman", combolyr.Text)
            accessCm.Parameters.AddWithValue("@fspman", combospr.Text)
            accessCm.Parameters.AddWithValue("@fhxman", combohxr.Text)
            accessCm.Parameters.AddWithValue("@fxe", comboxe.Text)
            accessCm.Parameters.AddWithValue("@f1", combodw.Text)
            accessCm.Parameters.AddWithValue("@fyt", comboyt.Text)
            accessCm.Parameters.AddWithValue("@f2", txtpw.Text)
            accessCm.Parameters.AddWithValue("@fnote", txtnote.Text)
            ' Index 0 and any unlisted index append nothing, so freminddate keeps its stored value
            ' instead of being cleared. The base is the use date (date1), as when issuing. Example:
            ' use date on the 2nd with index 8 gives a reminder on the 16th.
            Select Case combotx.SelectedIndex
                Case 1
                    Dim datetx As Date = (date1.Value.Date).AddDays(1)
                    accessCm.CommandText &= ",freminddate=#" & datetx.Date & "#"
                Case 2
                    Dim datetx As Date = (date1.Value.Date).AddDays(2)
                    accessCm.CommandText &= ",freminddate=#" & datetx.Date & "#"
                Case 3
                    Dim datetx As Date = (date1.Value.Date).AddDays(3)
                    accessCm.CommandText &= ",freminddate=#" & datetx.Date & "#"
                Case 4
                    Dim datetx As Date = (date1.Value.Date).AddDays(4)
                    accessCm.CommandText &= ",freminddate=#" & datetx.Date & "#"
                Case 5
                    Dim datetx As Date = (date1.Value.Date).AddDays(5)
                    accessCm.CommandText &= ",freminddate=#" & datetx.Date & "#"
                Case 6
                    Dim datetx As Date = (date1.Value.Date).AddDays(6)
                    accessCm.CommandText &= ",freminddate=#" & datetx.Date & "#"
                Case 7
                    Dim datetx As Date = (date1.Value.Date).AddDays(7)
                    accessCm.CommandText &= ",freminddate=#" & datetx.Date & "#"
                Case 8
                    ' Indexes 8 to 10 jump to 14, 21 and 30 days; initdate maps these gaps back to
                    ' the same indexes, so the two tables must change together.
                    Dim datetx As Date = (date1.Value.Date).AddDays(14)
                    accessCm.CommandText &= ",freminddate=#" & datetx.Date & "#"
                Case 9
                    Dim datetx As Date = (date1.Value.Date).AddDays(21)
                    accessCm.CommandText &= ",freminddate=#" & datetx.Date & "#"
                Case 10
                    Dim datetx As Date = (date1.Value.Date).AddDays(30)
                    accessCm.CommandText &= ",freminddate=#" & datetx.Date & "#"
            End Select
            ' Appended last, after the optional reminder assignment, so it always ends the
            ' statement; it limits the update to the row loaded for this form.
            accessCm.CommandText &= "  where fid =" & intfid
            accessCm.ExecuteNonQuery()
            accessCn.Close()
            ' OK tells the caller the row was saved. Exit Sub inside Try still runs the Finally
            ' block, which disposes the connection.
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
            Exit Sub
        Catch ex As Exception
            ' On any failure the message includes the exception text, and the form stays open so
            ' the user can try again.
            If accessCn.State = ConnectionState.Open Then
                accessCn.Close()
            End If
            MsgBox("程序运行出错。" & ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")
            Exit Sub
        Finally
            If accessCn.State = ConnectionState.Open Then
                accessCn.Close()
            End If
            accessCn.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Closes without saving anything.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    ''' <summary>
    ''' The defaults are set before initdate so that stored values read there overwrite them; a
    ''' cheque with no stored tier or reminder keeps index 0.
    ''' </summary>
    Private Sub FRMADDDEPT_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        comboxe.SelectedIndex = 0
        combotx.SelectedIndex = 0
        initdate()
    End Sub
    Private Sub initdate()
        ' One connection and command serve four queries in sequence; each reader is closed before
        ' the next ExecuteReader, since an open reader blocks further commands on the connection.
        Dim accessCn As OleDbConnection = New OleDbConnection(strsysdata)
        Dim accessCm As OleDbCommand = New OleDbCommand
        accessCm.Connection = accessCn
        Try
            Dim accessRd As OleDbDataReader
            accessCn.Open()
            accessCm.CommandText = "select fmc from xin_user where fdeleted =0 order by fmc"
            accessRd = accessCm.ExecuteReader()
            ' A blank first entry allows choosing no one; the same active-user names fill both the
            ' user and approver lists.
            combolyr.Items.Add("")
            combospr.Items.Add("")
            While accessRd.Read()
                combolyr.Items.Add(accessRd.Item(0))
                combospr.Items.Add(accessRd.Item(0))
            End While
            accessRd.Close()
            accessCm.CommandText = "select usename from chequeuse  order by usename"
            accessRd = accessCm.ExecuteReader()
            comboyt.Items.Add("")
            While accessRd.Read()
                comboyt.Items.Add(accessRd.Item(0))
            End While
            accessRd.Close()
            accessCm.CommandText = "select fmc from xin_wldw where fdeleted =0   order by fmc"
            accessRd = accessCm.ExecuteReader()
            combodw.Items.Add("")
            While accessRd.Read()
                combodw.Items.Add(accessRd.Item(0))
            End While
            accessRd.Close()
            ' In this column list, positions 6 and 7 are FUseDate and FhxDate, which the code
            ' below reads by ordinal, so the column order must not change.
            accessCm.CommandText = "SELECT Cheque.FID, Cheque.FName, Cheque.FNUM, Cheque.F1, Cheque.Fje, Cheque.Fyt, " & _
            "Cheque.FUseDate, Cheque.FhxDate, Cheque.FZT, Cheque.FUseMan, Cheque.FSPMan, " & _
            " Cheque.FHXMan, Cheque.FXE, Cheque.F2, Cheque.FZH, Cheque.Fnote, Cheque.FRemindDate, " & _
            "Cheque.FZF  FROM Cheque  where fid = " & intfid
            accessRd = accessCm.ExecuteReader()
            ' Only the first row is read; if no row has this fid, the Item calls throw and the
            ' Catch reports the error.
            accessRd.Read()
            ' The cheque number list holds only this cheque, so setting Text to it selects that
            ' item and the save handler's selection check passes.
            combozphm.Items.Add(accessRd.Item("Fnum"))
            combozphm.Text = accessRd.Item("Fnum")
            If Not IsDBNull(accessRd.Item(6)) Then
                ' date1 must be loaded before the reminder mapping below, which measures days from
                ' it.
                date1.Value = accessRd.Item(6)
            End If
            If Not IsDBNull(accessRd.Item(7)) Then
                daterq.Value = accessRd.Item(7)
            End If
            If Not IsDBNull(accessRd.Item("f2")) Then
                txtpw.Text = accessRd.Item("f2")
            End If
            If Not IsDBNull(accessRd.Item("f2")) Then
                txtpw.Text = accessRd.Item("f2")
            End If
            If Not IsDBNull(accessRd.Item("FUseMan")) Then
                combolyr.Text = accessRd.Item("FUseMan")
            End If
            If Not IsDBNull(accessRd.Item("FSPMan")) Then
                combospr.Text = accessRd.Item("FSPMan")
            End If
            If Not IsDBNull(accessRd.Item("FhxMan")) Then
                combohxr.Text = accessRd.Item("FhxMan")
            End If
            If Not IsDBNull(accessRd.Item("Fyt")) Then
                comboyt.Text = accessRd.Item("Fyt")
            End If
            If Not IsDBNull(accessRd.Item("Fxe")) Then
                comboxe.Text = accessRd.Item("Fxe")
            End If
            If Not IsDBNull(accessRd.Item("Fje")) Then
                ' A stored amount outside numje's Minimum/Maximum makes this assignment throw,
                ' which ends loading in the Catch.
                numje.Value = accessRd.Item("Fje")
            End If
            ' IsDate returns False for DBNull, so a cheque with no reminder keeps index 0.
            If IsDate(accessRd.Item("FRemindDate")) Then
                Dim datetxd As Date = accessRd.Item("FRemindDate")
                ' Maps the day gap between the use date and the stored reminder back to an option
                ' index. For example, a use date on the 2nd and a reminder on the 23rd give 21, so
                ' index 9 is chosen. Gaps of 28, 30 and 31 days all select index 10, which saving
                ' writes back as 30 days; any other gap leaves index 0.
                Select Case CShort(DateDiff(DateInterval.Day, date1.Value.Date, datetxd))
                    Case 1
                        combotx.SelectedIndex = 1
                    Case 2
                        combotx.SelectedIndex = 2
                    Case 3
                        combotx.SelectedIndex = 3
                    Case 4
                        combotx.SelectedIndex = 4
                    Case 5
                        combotx.SelectedIndex = 5
                    Case 6
                        combotx.SelectedIndex = 6
                    Case 7
                        combotx.SelectedIndex = 7
                    Case 14
                        combotx.SelectedIndex = 8
                    Case 21
                        combotx.SelectedIndex = 9
                    Case 28, 30, 31
                        combotx.SelectedIndex = 10
                End Select
            End If
            If Not IsDBNull(accessRd.Item("Fnote")) Then
                txtnote.Text = accessRd.Item("Fnote")
            End If
            If Not IsDBNull(accessRd.Item("F1")) Then
                ' The check uses F1 and the read uses f1; the reader's name lookup falls back to a
                ' case-insensitive match, so both resolve to the same column.
                combodw.Text = accessRd.Item("f1")
            End If
            accessCn.Close()
        Catch ex As Exception
            ' The error is shown, but the form still opens with whatever values were loaded before
            ' the failure.
            If accessCn.State = ConnectionState.Open Then accessCn.Close()
            MsgBox("程序运行出错。" & ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "提示")
        Finally
            If accessCn.State = ConnectionState.Open Then
                accessCn.Close()
            End If
            accessCn.Dispose()
        End Try
    End Sub

End Class
