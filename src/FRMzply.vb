' Issues a cheque from stock. On load it fills pick lists of account books, users, purposes and
' units, and selects the first account. Each account change reloads that account's unused cheques
' into dtzp and combozphm, keeping their row order the same. Saving marks the chosen cheque as 领用
' with the issue date, people, purpose and an optional reminder date, then closes with
' DialogResult OK. A constructor string can preselect an account and cheque.
Imports System.Data.OleDb
Public Class FRMzply



    ''' <summary>
    ''' Account books (bookname, fid), filled once by initdate and looked up by name when the
    ''' account selection changes.
    ''' </summary>
    Dim dtzh As New DataTable
    ''' <summary>
    ''' Unused cheques (fid, fnum) of the selected account; row i matches combozphm item i because
    ''' both are filled in the same order.
    ''' </summary>
    Dim dtzp As New DataTable

    Dim intdeptid As Integer

    ''' <summary>
    ''' Optional preselection passed to the constructor, read in Load as "account name,cheque fid".
    ''' </summary>
    Dim strsel As String = ""

    Public Sub New(Optional ByVal parstr As String = "")

        ' 此调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

        strsel = parstr

        ' 在 InitializeComponent() 调用之后添加任何初始化。

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsave.Click
        If combozh.SelectedIndex < 0 Then
            MsgBox("请选择账户名称。", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        If combozphm.SelectedIndex < 0 Then
            MsgBox("请选择要领用的支票。", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "提示")
            Exit Sub
        End If

        Dim intid As Integer
        Dim dv As DataView


        dv = dtzp.DefaultView
        ' Resets any filter left from an earlier save attempt so the fallback lookup below starts
        ' fresh.
        dv.RowFilter = ""


        ' The fast path trusts the index-to-row match; if the combo text no longer equals that
        ' row's fnum, the cheque is found by number instead, and the save silently stops when none
        ' matches.
        If dtzp.Rows(combozphm.SelectedIndex).Item("fnum") = combozphm.Text Then
            intid = dtzp.Rows(combozphm.SelectedIndex).Item("fid")
        Else
            dv.RowFilter = "fnum ='" & combozphm.Text.Replace("'", "''") & "'"
            If dv.Count > 0 Then
                intid = dv(0).Item("fid")
            Else
                Exit Sub
            End If
        End If

        Dim dbCon As New OleDbConnection(strsysdata)
        Dim dbCmd As New OleDbCommand
        dbCmd.Connection = dbCon
        Try
            dbCon.Open()

            ' OleDb binds ? placeholders by position, not by name, so the AddWithValue calls below
            ' must stay in this column order.
            dbCmd.CommandText = "update cheque set fusedate = #" & daterq.Value.Date & "#,fzt='领用',fuseman=?" & _
                                ",fspman=?,fxe=?,f1=?,fyt =? "
            dbCmd.Parameters.AddWithValue("@fuseman", combolyr.Text)
            dbCmd.Parameters.AddWithValue("@fspman", combospr.Text)
            dbCmd.Parameters.AddWithValue("@fxe", comboxe.Text)
            dbCmd.Parameters.AddWithValue("@f1", combodw.Text)
            dbCmd.Parameters.AddWithValue("@fyt", comboyt.Text)

            ' combotx picks the reminder offset: indexes 1–7 add that many days, 8 adds 14, 9 adds
            ' 21 and 10 adds 30, so index 9 on day D stores D+21; index 0 leaves freminddate
            ' unchanged.
            Select Case combotx.SelectedIndex
                Case 0
                Case 1
                    dbCmd.CommandText += ",freminddate=#" & daterq.Value.Date.AddDays(1).Date & "#"
                Case 2
                    dbCmd.CommandText += ",freminddate=#" & daterq.Value.Date.AddDays(2).Date & "#"
                Case 3
                    dbCmd.CommandText += ",freminddate=#" & daterq.Value.Date.AddDays(3).Date & "#"
                Case 4
                    dbCmd.CommandText += ",freminddate=#" & daterq.Value.Date.AddDays(4).Date & "#"
                Case 5
                    dbCmd.CommandText += ",freminddate=#" & daterq.Value.Date.AddDays(5).Date & "#"
                Case 6
                    dbCmd.CommandText += ",freminddate=#" & daterq.Value.Date.AddDays(6).Date & "#"
                Case 7
                    dbCmd.CommandText += ",freminddate=#" & daterq.Value.Date.AddDays(7).Date & "#"
                Case 8
                    dbCmd.CommandText += ",freminddate=#" & daterq.Value.Date.AddDays(14).Date & "#"
                Case 9
                    dbCmd.CommandText += ",freminddate=#" & daterq.Value.Date.AddDays(21).Date & "#"
                Case 10
                    dbCmd.CommandText += ",freminddate=#" & daterq.Value.Date.AddDays(30).Date & "#"
            End Select

            ' The where clause is appended last, after any reminder column, so the SET list stays
            ' complete.
            dbCmd.CommandText += "  where fid =" & intid
            dbCmd.ExecuteNonQuery()

            dbCon.Close()

            MsgBox("领用成功。", MsgBoxStyle.OkOnly, "提示")

            ' Lets the opening form tell a completed issue from a cancel.
            Me.DialogResult = Windows.Forms.DialogResult.OK

            Me.Close()
        Catch ex As Exception
            If dbCon.State = ConnectionState.Open Then
                dbCon.Close()
            End If

            MsgBox("程序运行出错。" & ex.Message, MsgBoxStyle.Information, "提示")
        Finally
            ' Runs on both success and error paths, so the connection is closed and disposed
            ' whatever happened above.
            If dbCon.State = ConnectionState.Open Then
                dbCon.Close()
            End If

            dbCon.Dispose()
        End Try

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub combozh_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles combozh.SelectedIndexChanged

        ' Fill appends rows, so the previous account's cheques must be cleared first or indexes
        ' would no longer match combozphm.
        dtzp.Rows.Clear()

        combozphm.Items.Clear()
        If combozh.SelectedIndex >= 0 Then
            Dim dv As DataView = dtzh.DefaultView
            dv.RowFilter = "bookname ='" & combozh.Text.Replace("'", "''") & "'"
            Dim fzh As Integer = dv(0).Item("fid")

            Dim dbCon As New OleDbConnection(strsysdata)
            Dim dbCmd As New OleDbCommand

            dbCmd.Connection = dbCon

            Dim fAdapter As New OleDbDataAdapter
            fAdapter.SelectCommand = dbCmd

            ' Only rows with fzf = 0 and status 未用 for the selected account's fid are offered.
            dbCmd.CommandText = "select fid ,fnum from cheque where fzf =0 and fzt ='未用'  and fzh =" & fzh

            Dim i As Integer
            fAdapter.Fill(dtzp)
            For i = 0 To dtzp.Rows.Count - 1
                combozphm.Items.Add(dtzp.Rows(i).Item("fnum"))
            Next

        End If


    End Sub

    Private Sub FRMADDDEPT_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        comboxe.SelectedIndex = 0
        ' Index 0 of combotx means no reminder date is written on save.
        combotx.SelectedIndex = 0

        ' Must run before the preselection below, because the account and cheque lists are empty
        ' until initdate fills them.
        Call initdate()

        If strsel <> "" Then

            Dim strpar() As String = strsel.Split(",")
            ' Setting Text to a listed account name selects that item, which raises
            ' combozh_SelectedIndexChanged and reloads dtzp for that account before the loop
            ' searches it.
            combozh.Text = strpar(0)

            Dim i As Integer
            For i = 0 To dtzp.Rows.Count - 1
                ' The stored fid is compared with the string part of strsel through VB's loose
                ' comparison.
                If dtzp.Rows(i).Item("fid") = strpar(1) Then
                    combozphm.SelectedIndex = i
                    Exit For
                End If
            Next

        End If

    End Sub


    Private Sub initdate()
        Dim dbCon As New OleDbConnection(strsysdata)
        Dim dbCmd As New OleDbCommand

        dbCmd.Connection = dbCon

        Dim fAdapter As New OleDbDataAdapter

        Try
            dbCon.Open()

            dbCmd.CommandText = "select bookname,fid from accountbookinfo where booktype =1 and UsedFlag = -1 order by bookname"
            fAdapter.SelectCommand = dbCmd
            ' Fill uses the already open connection and leaves it open for the readers that
            ' follow.
            fAdapter.Fill(dtzh)

            dbCmd.CommandText = "select fmc from xin_user where fdeleted =0 order by fmc"
            Dim dbdr As OleDbDataReader = dbCmd.ExecuteReader
            ' The leading empty item lets these person fields be left blank.
            combolyr.Items.Add("")
            combospr.Items.Add("")
            While dbdr.Read
                combolyr.Items.Add(dbdr(0))
                combospr.Items.Add(dbdr(0))
            End While
            ' Each reader is closed before the shared command runs its next query, since only one
            ' reader can be open on the connection.
            dbdr.Close()

            dbCmd.CommandText = "select usename from chequeuse  order by usename"
            dbdr = dbCmd.ExecuteReader
            comboyt.Items.Add("")
            While dbdr.Read
                comboyt.Items.Add(dbdr(0))
            End While
            dbdr.Close()

            dbCmd.CommandText = "select fmc from xin_wldw where fdeleted =0   order by fmc"
            dbdr = dbCmd.ExecuteReader
            combodw.Items.Add("")
            While dbdr.Read
                combodw.Items.Add(dbdr(0))
            End While
            dbdr.Close()

            dbCon.Close()


            Dim i As Int16
            For i = 0 To dtzh.Rows.Count - 1
                combozh.Items.Add(dtzh.Rows(i).Item("bookname"))
            Next

            If combozh.Items.Count > 0 Then
                ' Selecting the first account raises SelectedIndexChanged, so its cheques are
                ' loaded straight away.
                combozh.SelectedIndex = 0
            End If

        Catch ex As Exception

            If dbCon.State = ConnectionState.Open Then
                dbCon.Close()
            End If

            MsgBox("程序运行出错。" & ex.Message, MsgBoxStyle.Information, "提示")

        Finally
            If dbCon.State = ConnectionState.Open Then
                dbCon.Close()
            End If

            dbCon.Dispose()

        End Try


    End Sub
End Class
