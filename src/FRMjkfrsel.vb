' Shows a dialog where the user picks an account book, either a month range or a date range, and a
' borrower, then packs the choice into strreturn as five comma-separated fields: fid, mode (0 for
' months, 1 for dates), start, end and borrower. A timer tick calls initdata, which fills dtzh and
' the account combo from the database. When the constructor received an earlier selection string,
' initdata also restores that string into the controls. Each account change refills the borrower
' list. The OK handler writes the same layout that initdata parses.
Imports System.Data.OleDb
Public Class FRMjkfrsel
    Private dtzh As New DataTable
    Private flaginitdata As Boolean
    Private shortperiod As Int16
    ''' <summary>
    ''' Read by the caller after OK; for example, fid 5, months 1 to 3 and borrower X give
    ''' "5,0,1,3,X".
    ''' </summary>
    Public strreturn As String
    ''' <summary>
    ''' An earlier selection in the strreturn layout; when empty, the first account is selected
    ''' instead.
    ''' </summary>
    Private strsel As String = ""
    Public Sub New(ByVal parstrsel As String)
        InitializeComponent()
        strsel = parstrsel
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        strreturn = ""
        Dim dv = dtzh.DefaultView
        ' Single quotes are doubled so account names containing an apostrophe still match in the
        ' filter expression.
        dv.RowFilter = "bookname ='" & combolx.Text.Replace("'", "''") & "'"
        ' If the typed text matches no loaded account, the dialog stays open and strreturn stays
        ' empty.
        If dv.Count = 0 Then Exit Sub
        strreturn = dv.Item(0)("fid")
        If radioperiod.Checked Then
            ' Month indexes are written one-based, so index 2 becomes 3; initdata subtracts 1 when
            ' it restores them.
            strreturn &= ",0," & comboperiod.SelectedIndex + 1 & "," & comboperiod2.SelectedIndex + 1 & ","
        Else
            ' Dates are converted to text implicitly, and initdata converts them back the same
            ' way.
            strreturn &= ",1," & daterq.Value.Date & "," & daterq2.Value.Date & ","
        End If
        ' Falls back to the first borrower so the last field is filled whenever the list has
        ' entries.
        If combojkr.SelectedIndex < 0 AndAlso combojkr.Items.Count > 0 Then combojkr.SelectedIndex = 0
        strreturn &= combojkr.Text
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub combolx_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles combolx.SelectedIndexChanged
        ' OK is enabled only while an item from the list is selected.
        If combolx.SelectedIndex < 0 Then
            Button1.Enabled = False
        Else
            Button1.Enabled = True
        End If
        Dim cnsearch As OleDbConnection = New OleDbConnection(strsysdata)
        Dim cmdsearch As New OleDbCommand
        cmdsearch.Connection = cnsearch
        Dim adp As OleDbDataAdapter = New OleDbDataAdapter
        Try
            flaginitdata = True
            cnsearch.Open()

            combojkr.Items.Clear()
            ' Borrowers come from distinct fjkr values where fjk=1; if there are none, user names
            ' from xin_user are listed instead.
            cmdsearch.CommandText = "select distinct fjkr from bookofaccount where fjk=1 order by fjkr"
            Dim dr As OleDbDataReader = cmdsearch.ExecuteReader()
            Do While dr.Read()
                combojkr.Items.Add(dr(0))
            Loop
            dr.Close()
            If combojkr.Items.Count = 0 Then
                cmdsearch.CommandText = "select fmc from xin_user order by fmc"
                dr = cmdsearch.ExecuteReader()
                Do While dr.Read()
                    combojkr.Items.Add(dr(0))
                Loop
                dr.Close()
            End If
            cnsearch.Close()
        Catch ex As Exception
            If cnsearch.State = ConnectionState.Open Then cnsearch.Close()
            MsgBox("程序运行出错。" & ex.Message, MsgBoxStyle.OkOnly Or MsgBoxStyle.Information, "提示")
        Finally
            If cnsearch.State = ConnectionState.Open Then cnsearch.Close()
            cnsearch.Dispose()
            flaginitdata = False
        End Try

    End Sub

    Private Sub FRMADDDEPT_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The month number minus one gives the index, so March selects index 2 in both combos.
        comboperiod.SelectedIndex = Now.Date.Month - 1
        comboperiod2.SelectedIndex = Now.Date.Month - 1
    End Sub
    Private Sub initdata()
        Dim cnsearch As OleDbConnection = New OleDbConnection(strsysdata)
        Dim cmdsearch As New OleDbCommand
        cmdsearch.Connection = cnsearch
        Dim adp As OleDbDataAdapter = New OleDbDataAdapter
        Try
            flaginitdata = True
            cnsearch.Open()
            '获取账户
            cmdsearch.CommandText = "select bookname,fid,CloseOffDate,SubjectCode from accountbookinfo where booktype =0 and  UsedFlag = -1 order by   bookname"
            adp.SelectCommand = cmdsearch
            adp.Fill(dtzh)
            For i As Int16 = 0 To dtzh.Rows.Count - 1
                combolx.Items.Add(dtzh.Rows(i)("bookname"))

            Next
            cnsearch.Close()
            '初始化账户名称
            If strsel = "" Then
                If combolx.Items.Count > 0 Then
                    ' Selecting an item raises combolx_SelectedIndexChanged, which loads the
                    ' borrowers and enables OK.
                    combolx.SelectedIndex = 0
                End If
            Else
                ' The borrower in str(4) is restored after the account is selected.
                Dim str() As String = strsel.Split(",")
                Dim dv = dtzh.DefaultView
                ' The fid is inserted unquoted, so it is compared as a number.
                dv.RowFilter = "fid =" & str(0)
                If dv.Count > 0 Then
                    ' Setting Text to a listed name selects it, which clears and refills combojkr
                    ' before the borrower is set.
                    combolx.Text = dv.Item(0)("bookname")
                    If str.Length > 4 Then combojkr.Text = str(4)
                    ' The text field is compared with 0 through implicit numeric conversion, so
                    ' "0" selects month mode.
                    If str(1) = 0 Then
                        radioperiod.Checked = True
                        comboperiod.SelectedIndex = str(2) - 1
                        comboperiod2.SelectedIndex = str(3) - 1
                    Else
                        radiorq.Checked = True
                        daterq.Value = str(2)
                        daterq2.Value = str(3)
                    End If

                End If
            End If
        Catch ex As Exception
            If cnsearch.State = ConnectionState.Open Then cnsearch.Close()
            MsgBox("程序运行出错。" & ex.Message, MsgBoxStyle.OkOnly Or MsgBoxStyle.Information, "提示")
        Finally
            If cnsearch.State = ConnectionState.Open Then cnsearch.Close()
            cnsearch.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Both radio buttons share this handler, which shows the month combos or the date pickers,
    ''' never both.
    ''' </summary>
    Private Sub radioperiod_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radiorq.CheckedChanged, radioperiod.CheckedChanged
        comboperiod.Visible = radioperiod.Checked
        comboperiod2.Visible = radioperiod.Checked
        daterq.Visible = Not radioperiod.Checked
        daterq2.Visible = Not radioperiod.Checked
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' The timer is stopped first so initdata runs once and does not add the accounts to the
        ' combo again.
        Timer1.Enabled = False
        initdata()
    End Sub
End Class
