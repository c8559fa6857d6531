' Lets a user write off an issued cheque. On load it reads the usable account books and the active
' users into combo boxes. Choosing an account loads that account's issued cheques into dtzp and
' the cheque combo. Saving checks the amount against the cheque's limit tier, marks the cheque row
' as written off, then opens FRMADDYHRJZhx with the account id, cheque number, amount and date.
' The optional constructor string can preselect an account and a cheque.
Imports System.Data.OleDb
Public Class FRMzphx

    ''' <summary>
    ''' Account books (bookname, fid) from initdate; the row order matches combozh's items.
    ''' </summary>
    Private dtzh As New DataTable
    ''' <summary>
    ''' Cheques (fid, fnum, fxe) of the selected account; the row order matches combozphm's items,
    ''' so a combo index is also a row index.
    ''' </summary>
    Private dtzp As New DataTable
    ''' <summary>
    ''' Holds the fid of the cheque being written off, not a department.
    ''' </summary>
    Private intdeptid As Integer
    ''' <summary>
    ''' Either empty or "account name,cheque fid", which the Load handler splits on the comma.
    ''' </summary>
    Private strsel As String = ""
    Public Sub New(Optional ByVal parstr As String = "")

        ' 此调用是 Windows 窗体设计器所必需的。
        InitializeComponent()
        strsel = parstr
        ' 在 InitializeComponent() 调用之后添加任何初始化。

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsave.Click
        If combozh.SelectedIndex < 0 Then
            MsgBox("请选择账户名称。", MsgBoxStyle.Information, "提示")
            Return
        End If
        If combozphm.SelectedIndex < 0 Then
            MsgBox("请选择要领用的支票。", MsgBoxStyle.Information, "提示")
            Return
        End If
        If numje.Value <= 0 Then
            MsgBox("核销金额必须大于零。", MsgBoxStyle.Information, "提示")
            Return
        End If
        Dim strxe As String = ""
        Dim dv As DataView = dtzp.DefaultView
        dv.RowFilter = ""
        ' Uses the index directly when the row's number matches the combo text. Otherwise it looks
        ' the cheque up by the typed text, and quits without a message if no row matches.
        If dtzp.Rows(combozphm.SelectedIndex).Item("fnum") = combozphm.Text Then
            intdeptid = dtzp.Rows(combozphm.SelectedIndex).Item("fid")
            If Not IsDBNull(dtzp.Rows(combozphm.SelectedIndex).Item("fxe")) Then
                strxe = dtzp.Rows(combozphm.SelectedIndex).Item("fxe")
            End If
        Else
            dv.RowFilter = "fnum ='" & combozphm.Text & "'"
            If dv.Count <= 0 Then Return
            intdeptid = dv(0).Item("fid")
            If Not IsDBNull(dv(0).Item("fxe")) Then
                strxe = dv(0).Item("fxe")
            End If
        End If
        ' fxe names a limit tier. For example, "百" with an amount of 150 fails because 150 > 100.
        ' A null fxe or any label not listed skips the limit check.
        Select Case strxe
            Case "十"
                If numje.Value > 10 Then
                    MsgBox("超出限额（十）。", MsgBoxStyle.OkOnly, "提示")
                    Return
                End If
            Case "百"
                If numje.Value > 100 Then
                    MsgBox("超出限额（百）。", MsgBoxStyle.OkOnly, "提示")
                    Return
                End If
            Case "千"
                If numje.Value > 1000 Then
                    MsgBox("超出限额（千）。", MsgBoxStyle.OkOnly, "提示")
                    Return
                End If
            Case "万"
                If numje.Value > 10000 Then
                    MsgBox("超出限额（万）。", MsgBoxStyle.OkOnly, "提示")
                    Return
                End If
            Case "十万"
                If numje.Value > 100000 Then
                    MsgBox("超出限额（十万）。", MsgBoxStyle.OkOnly, "提示")
                    Return
                End If
            Case "百万"
                If numje.Value > 1000000 Then
                    MsgBox("超出限额（百万）。", MsgBoxStyle.OkOnly, "提示")
                    Return
                End If
            Case "千万"
                If numje.Value > 10000000 Then
                    MsgBox("超出限额（千万）。", MsgBoxStyle.OkOnly, "提示")
                    Return
                End If
        End Select
        Dim cn As New OleDbConnection(strsysdata)
        Dim cm As New OleDbCommand
        cm.Connection = cn
        Try
            cn.Open()
            ' The handler's name goes in through the positional "?" parameter. The date, in #
            ' delimiters, and the amount are written into the SQL text.
            cm.CommandText = "update cheque set fhxdate = #" & daterq.Value.Date & "#,fzt='核销',fhxman=?,fje=" & numje.Value & " where fid =" & intdeptid
            cm.Parameters.AddWithValue("?", combolyr.Text)
            cm.ExecuteNonQuery()
            ' The update is committed here, so an exception from the later steps shows the error
            ' box while the cheque is already marked.
            cn.Close()
            MsgBox("核销成功。", MsgBoxStyle.OkOnly, "提示")
            Dim dv1 As DataView = dtzh.DefaultView
            ' Finds the selected account's fid for the follow-up dialog. Quotes are doubled so
            ' names containing an apostrophe still match.
            dv1.RowFilter = "bookname ='" & combozh.Text.Replace("'", "''") & "'"
            Dim frm As New FRMADDYHRJZhx(dv1(0).Item("fid"), combozphm.Text, numje.Value, daterq.Value.Date)
            frm.ShowDialog()
            ' OK is set only after the follow-up dialog closes.
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()

        Catch ex As Exception
            If cn.State = ConnectionState.Open Then cn.Close()
            MsgBox("程序运行出错。" & ex.Message, MsgBoxStyle.Information, "提示")
        Finally
            If cn.State = ConnectionState.Open Then cn.Close()
            cn.Dispose()
        End Try
    End Sub

    
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub combozh_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles combozh.SelectedIndexChanged
        ' Clears the previous account's cheques first, so neither the table nor the combo mixes
        ' accounts.
        dtzp.Rows.Clear()
        combozphm.Items.Clear()
        If combozh.SelectedIndex < 0 Then Return
        Dim dv As DataView = dtzh.DefaultView
        dv.RowFilter = "bookname ='" & combozh.Text.Replace("'", "''") & "'"
        Dim intzh As Integer = dv(0).Item("fid")
        Dim cn As New OleDbConnection(strsysdata)
        Dim cm As New OleDbCommand
        cm.Connection = cn
        Dim da As New OleDbDataAdapter
        da.SelectCommand = cm
        ' Only cheques with fzf = 0 and status '领用' for this account are offered.
        cm.CommandText = "select fid ,fnum,fxe from cheque where fzf =0 and fzt ='领用'  and fzh =" & intzh
        ' The adapter opens and closes the closed connection itself.
        da.Fill(dtzp)
        For i As Integer = 0 To dtzp.Rows.Count - 1
            combozphm.Items.Add(dtzp.Rows(i).Item("fnum"))
        Next

    End Sub

    Private Sub FRMADDDEPT_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        initdate()
        ' initdate has already selected the first account. Setting Text to a matching item
        ' reselects the account and reloads dtzp before the loop below. For example, "A,42" picks
        ' account A and then its cheque with fid 42.
        If strsel = "" Then Return
        Dim str As String() = strsel.Split(",")
        Me.combozh.Text = str(0)
        For j As Integer = 0 To dtzp.Rows.Count - 1
            If dtzp.Rows(j).Item("fid") = str(1) Then
                Me.combozphm.SelectedIndex = j
                Return
            End If
        Next
    End Sub
    Private Sub initdate()

        Dim cn As New OleDbConnection(strsysdata)
        Dim cm As New OleDbCommand
        cm.Connection = cn
        Dim da As New OleDbDataAdapter
        Try
            cn.Open()
            'dtzh
            cm.CommandText = "select bookname,fid from accountbookinfo where booktype =1 and UsedFlag = -1 order by bookname"
            da.SelectCommand = cm
            da.Fill(dtzh)
            'combo人员
            cm.CommandText = "select fmc from xin_user where fdeleted =0 order by fmc"
            Dim mysch As OleDbDataReader = cm.ExecuteReader

            ' The leading blank item lets the handler be left empty.
            combolyr.Items.Add("")
            While (mysch.Read())
                combolyr.Items.Add(mysch.Item(0))
            End While
            mysch.Close()

            cn.Close()
            'combobox账户
            For i As Short = 0 To dtzh.Rows.Count - 1
                combozh.Items.Add(dtzh.Rows(i).Item("bookname"))
            Next
            ' Selecting index 0 fires combozh_SelectedIndexChanged, which loads the first
            ' account's cheques.
            If combozh.Items.Count > 0 Then combozh.SelectedIndex = 0

        Catch ex As Exception
            If cn.State = ConnectionState.Open Then cn.Close()
            MsgBox("程序运行出错。" & ex.Message, MsgBoxStyle.Information, "提示")
        Finally
            ' Also covers the success path. The Catch block has already closed the connection on
            ' failure.
            If cn.State = ConnectionState.Open Then cn.Close()
            cn.Dispose()
        End Try
    End Sub

End Class
