' Builds a cash journal query selection from a list of account books and encodes it as a
' tab-separated string. When Timer1 ticks, initdata loads active books into dtzh and the book
' combo, then restores the controls from the incoming string by field position. Choosing a book
' makes combolx_SelectedIndexChanged fill the filter combos with that book's distinct values from
' bookofaccount. OK rebuilds the string from the controls in the order initdata reads it. All
' three methods share dtzh and overwrite its DefaultView RowFilter before each lookup.
Imports System.Data.OleDb
''' <summary>
''' Selection dialog for the cash journal. The caller passes the last selection string in, and on OK
''' reads strreturn, which uses the same 16-field tab-separated layout.
''' </summary>
Public Class FRMxjrjzsel

    ''' <summary>
    ''' Holds the bookname, fid, CloseOffDate and SubjectCode rows; every lookup resets the
    ''' DefaultView filter, so set RowFilter before reading it.
    ''' </summary>
    Private dtzh As New DataTable
    Private flaginitdata As Boolean
    Private shortperiod As Short
    ''' <summary>
    ''' Reset to an empty string on each OK attempt and completed only when the typed book name
    ''' matches, so read it only after DialogResult is OK.
    ''' </summary>
    Public strreturn As String
    ''' <summary>
    ''' An empty string means there is no earlier selection, and initdata then just selects the
    ''' first book.
    ''' </summary>
    Private strsel As String = ""

    ''' <summary>
    ''' Only stores the string; nothing loads until Timer1 runs initdata.
    ''' </summary>
    Public Sub New(ByVal parstrsel As String)

        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        strsel = parstrsel
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        strreturn = ""
        Dim dv As DataView = dtzh.DefaultView

        ' Doubling apostrophes keeps a book name such as O'Hara from breaking the filter
        ' expression.
        dv.RowFilter = "bookname ='" & Replace(combolx.Text, "'", "''") & "'"
        If dv.Count = 0 Then Exit Sub
        ' The filter needs a bookname that matches exactly; with none the dialog stays open.
        strreturn = dv(0).Item("fid")

        If radioperiod.Checked = True Then
            ' Field 1 is "0" for period mode, and the stored periods are 1-based, so initdata
            ' subtracts 1. For example, SelectedIndex 0 and 2 give "fid, 0, 1, 3".
            strreturn = strreturn & vbTab & "0" & vbTab & comboperiod.SelectedIndex + 1 & vbTab & comboperiod2.SelectedIndex + 1 & vbTab
        Else
            ' Dates become text through implicit conversion and are read back with CDate, so both
            ' directions use the current culture's date format.
            strreturn = strreturn & vbTab & "1" & vbTab & daterq.Value.Date & vbTab & daterq2.Value.Date & vbTab
        End If
        ' Fields 4–14 follow in a fixed order. initdata splits on tabs and reads them by position,
        ' so any change here must change vararr indices there too.
        strreturn = strreturn & txtbegin.Text & vbTab & txtend.Text & vbTab & combojsfs.Text & vbTab & txtjsh.Text & vbTab
        strreturn = strreturn & numj.Value & vbTab & numd.Value & vbTab & combobm.Text & vbTab & combodw.Text & vbTab & combozy.Text & vbTab
        strreturn = strreturn & combobxr.Text & vbTab & comboxmmc.Text & vbTab
        ' The last field gets no trailing tab, so a split gives exactly 16 fields (0–15). initdata
        ' assigns this "1" or "0" straight to Checked.
        If chkprint.Checked = True Then
            strreturn = strreturn & "1"
        Else
            strreturn = strreturn & "0"
        End If
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub


    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' OK is enabled only for a real list entry; a typed name can still fail the exact-match filter
    ''' in Button1_Click.
    ''' </summary>
    Private Sub combolx_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles combolx.SelectedIndexChanged
        If combolx.SelectedIndex < 0 Then
            Button1.Enabled = False
        Else
            Button1.Enabled = True
        End If

        Dim Conn As New OleDbConnection(strsysdata)
        Dim cmd As New OleDbCommand
        cmd.Connection = Conn
        Dim dap As New OleDbDataAdapter

        Try
            flaginitdata = True
            Conn.Open()
            Dim dvsd As DataView = dtzh.DefaultView
            dvsd.RowFilter = "bookname ='" + Replace(combolx.Text, "'", "''") + "'"
            If dvsd.Count > 0 Then
                Dim fid As Integer
                fid = dvsd(0).Item("fid")
                ' Clearing first stops entries from piling up across book changes. The leading
                ' blank entry lets the user leave this filter empty.
                combojsfs.Items.Clear()
                combojsfs.Items.Add("")
                ' fid is an Integer, so only a number is concatenated into this SQL.
                cmd.CommandText = "select distinct fsettlestyle from bookofaccount where faccountbookid =" & fid & " order by fsettlestyle"
                ' The next ExecuteReader on this command reuses the same connection, so each
                ' reader is closed before the following query.
                Dim dr As OleDbDataReader = cmd.ExecuteReader
                While dr.Read
                    combojsfs.Items.Add(dr.Item(0))
                End While
                dr.Close()


                combobm.Items.Clear()
                combobm.Items.Add("")
                cmd.CommandText = "select distinct fdept from bookofaccount where faccountbookid =" & fid & " order by fdept"
                dr = cmd.ExecuteReader
                While dr.Read
                    combobm.Items.Add(dr.Item(0))
                End While
                dr.Close()

                combodw.Items.Clear()
                combodw.Items.Add("")
                cmd.CommandText = "select distinct FOppCo from bookofaccount where faccountbookid =" & fid & " order by FOppCo"
                dr = cmd.ExecuteReader
                While dr.Read
                    combodw.Items.Add(dr.Item(0))
                End While
                dr.Close()

                combozy.Items.Clear()
                combozy.Items.Add("")
                cmd.CommandText = "select distinct FSummary from bookofaccount where faccountbookid =" & fid & " order by FSummary"
                dr = cmd.ExecuteReader
                While dr.Read
                    combozy.Items.Add(dr.Item(0))
                End While
                dr.Close()

                combobxr.Items.Clear()
                combobxr.Items.Add("")
                cmd.CommandText = "select distinct FPayee from bookofaccount where faccountbookid =" & fid & " order by FPayee"
                dr = cmd.ExecuteReader
                While dr.Read
                    combobxr.Items.Add(dr.Item(0))
                End While
                dr.Close()

                comboxmmc.Items.Clear()
                comboxmmc.Items.Add("")
                cmd.CommandText = "select distinct FItem from bookofaccount where faccountbookid =" & fid & " order by FItem"
                dr = cmd.ExecuteReader
                While dr.Read
                    comboxmmc.Items.Add(dr.Item(0))
                End While
                dr.Close()


                Conn.Close()
            End If
        Catch ex As Exception
            If Conn.State = ConnectionState.Open Then Conn.Close()
            MsgBox("程序运行出错。" + ex.Message, MsgBoxStyle.Information, "提示")
        Finally
            ' The state check stops a second Close when the Try or Catch already closed the
            ' connection.
            If Conn.State = ConnectionState.Open Then Conn.Close()
            Conn.Dispose()
            flaginitdata = False
        End Try
    End Sub

    Private Sub FRMADDDEPT_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Both combos default to the current month; in March, for example, both get index 2.
        ' initdata overwrites them when a saved selection exists.
        comboperiod.SelectedIndex = Now.Date.Month - 1
        comboperiod2.SelectedIndex = Now.Date.Month - 1
    End Sub

    Private Sub initdata()
        Dim Conn As New OleDbConnection(strsysdata)
        Dim cmd As New OleDbCommand
        cmd.Connection = Conn
        Dim dap As New OleDbDataAdapter

        Try

            flaginitdata = True
            Conn.Open()

            ' Only books with booktype 0 and UsedFlag -1 are listed, ordered by name to match the
            ' combo.
            cmd.CommandText = "select bookname,fid,CloseOffDate,SubjectCode from accountbookinfo where booktype =0 and  UsedFlag = -1 order by   bookname"
            dap.SelectCommand = cmd
            ' Fill adds to whatever dtzh already holds, so running initdata again would list each
            ' book twice.
            dap.Fill(dtzh)
            For jj As Int16 = 0 To dtzh.Rows.Count - 1
                combolx.Items.Add(dtzh.Rows(jj).Item("bookname"))
            Next jj
            Conn.Close()

            If strsel = "" Then
                If combolx.Items.Count > 0 Then
                    ' Selecting index 0 raises SelectedIndexChanged, which loads that book's
                    ' filter lists.
                    combolx.SelectedIndex = 0
                End If
                Exit Sub
            End If
            Dim vararr As String()
            vararr = strsel.Split(vbTab)

            Dim dv As DataView = dtzh.DefaultView
            ' If the saved fid is no longer among the active books, none of the fields are
            ' restored.
            dv.RowFilter = "fid =" & vararr(0)
            If dv.Count > 0 Then
                ' Setting Text to an existing entry selects it, which fills the filter combos
                ' before their Text is restored below.
                combolx.Text = dv(0).Item("bookname")
                ' The string field is compared to 0 through implicit numeric conversion, so "0"
                ' selects period mode.
                If vararr(1) = 0 Then
                    radioperiod.Checked = True
                    comboperiod.SelectedIndex = vararr(2) - 1
                    comboperiod2.SelectedIndex = vararr(3) - 1
                Else
                    radiorq.Checked = True
                    daterq.Value = CDate(vararr(2))
                    daterq2.Value = CDate(vararr(3))
                End If
                txtbegin.Text = vararr(4)
                txtend.Text = vararr(5)
                combojsfs.Text = vararr(6)
                txtjsh.Text = vararr(7)
                numj.Value = CDec(vararr(8))
                numd.Value = CDec(vararr(9))
                combobm.Text = vararr(10)
                combodw.Text = vararr(11)
                combozy.Text = vararr(12)
                combobxr.Text = vararr(13)
                comboxmmc.Text = vararr(14)
                chkprint.Checked = vararr(15)
            End If
        Catch ex As Exception
            If Conn.State = ConnectionState.Open Then Conn.Close()
            MsgBox("程序运行出错。" + ex.Message, MsgBoxStyle.Information, "提示")
        Finally
            If Conn.State = ConnectionState.Open Then Conn.Close()
            Conn.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Both radio buttons share this handler, so either change shows only the period combos or only
    ''' the date pickers.
    ''' </summary>
    Private Sub radioperiod_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radioperiod.CheckedChanged, radiorq.CheckedChanged
        comboperiod.Visible = radioperiod.Checked
        comboperiod2.Visible = radioperiod.Checked
        daterq.Visible = Not radioperiod.Checked
        daterq2.Visible = Not radioperiod.Checked
    End Sub


    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Disabling the timer first keeps a later tick from running initdata again.
        Timer1.Enabled = False
        initdata()

    End Sub
End Class
