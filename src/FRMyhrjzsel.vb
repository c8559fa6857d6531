' A dialog for choosing a bank book and its journal filters, returning the choices as one
' tab-separated string. On the first Timer1 tick, initdata loads the account books into dtzh and
' fills combolx. If the constructor was given an earlier selection string, initdata restores every
' control from it. Picking a book queries bookofaccount for that book and refills the six filter
' lists. Button1 writes the fields in the same order initdata reads them, so a caller can pass
' strreturn back in to reopen the dialog with the same choices.
Imports System.data.OleDb
''' <summary>
''' Dialog that collects the bank journal options and returns them in strreturn as one
''' tab-separated string of 16 fields.
''' </summary>
Public Class FRMyhrjzsel
    Public strreturn As String
    ''' <summary>
    ''' Earlier selection in the same 16-field layout; an empty string makes initdata select the
    ''' first book instead.
    ''' </summary>
    Private strsel As String = ""
    ''' <summary>
    ''' Filled once by initdata; both handlers set their own RowFilter on its DefaultView before
    ''' reading from it.
    ''' </summary>
    Private dtzh As New DataTable

    ''' <summary>
    ''' Only stores the selection; loading is left to the timer so it runs after the form has
    ''' loaded.
    ''' </summary>
    Sub New(ByVal parstrsel As String)

        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        strsel = parstrsel
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        strreturn = ""
        Dim dvzh As DataView = dtzh.DefaultView
        ' Quotes are doubled so a book name containing an apostrophe still forms a valid filter
        ' expression; typed text that matches no book name finds no row.
        dvzh.RowFilter = "bookname ='" & combolx.Text.Replace("'", "''") & "'"
        ' The dialog stays open and strreturn stays empty.
        If dvzh.Count = 0 Then Exit Sub
        strreturn = dvzh(0).Item("fid")
        If radioperiod.Checked = True Then
            ' Mode "0" stores 1-based periods; for example, indexes 0 and 2 give "0", "1", "3",
            ' and initdata subtracts 1 to restore them.
            strreturn &= vbTab & "0" & vbTab & (comboperiod.SelectedIndex + 1) & vbTab & (comboperiod2.SelectedIndex + 1) & vbTab
        Else
            ' Mode "1" stores the two dates as text, which initdata assigns back to the pickers
            ' through implicit conversion.
            strreturn &= vbTab & "1" & vbTab & daterq.Value.Date & vbTab & daterq2.Value.Date & vbTab
        End If
        ' The values are joined with tabs, which no text box or list entry holds, so a comma inside
        ' a text field stays in that field when the string is split again.
        strreturn &= txtbegin.Text & vbTab & txtend.Text & vbTab & combojsfs.Text & vbTab & txtjsh.Text & vbTab
        strreturn &= numj.Value & vbTab & numd.Value & vbTab & combobm.Text & vbTab & combodw.Text & vbTab & combozy.Text & vbTab
        strreturn &= combobxr.Text & vbTab & comboxmmc.Text & vbTab
        ' The print flag is the last field and has no trailing tab, so splitting the string gives
        ' exactly 16 fields (indexes 0 to 15).
        If chkprint.Checked Then
            strreturn &= ("1")
        Else
            strreturn &= ("0")
        End If
        ' Setting DialogResult to OK makes ShowDialog return OK, and the caller then reads
        ' strreturn.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' OK is enabled only when a list entry is selected; the filter lists are then rebuilt for that
    ''' book.
    ''' </summary>
    Private Sub combolx_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles combolx.SelectedIndexChanged
        If combolx.SelectedIndex < 0 Then
            Button1.Enabled = False
        Else
            Button1.Enabled = True
        End If

        Dim conn As New OleDbConnection(strsysdata)
        Dim icmd As New OleDbCommand
        icmd.Connection = conn
        Dim da As New OleDbDataAdapter
        Try
            ' The flag is raised while the lists load and is lowered in Finally, whether or not
            ' the load fails.
            flaginitdata = True
            conn.Open()
            Dim dvzh As DataView = dtzh.DefaultView
            dvzh.RowFilter = "bookname ='" & combolx.Text.Replace("'", "''") & "'"
            If dvzh.Count > 0 Then
                Dim fid As Integer = dvzh(0).Item("fid")
                combojsfs.Items.Clear()
                ' Every list starts with a blank entry, and that blank is what Button1 sends as an
                ' empty field.
                combojsfs.Items.Add("")
                ' The same pattern repeats for six columns: distinct values from rows with
                ' FBookType 1 for this book, sorted.
                icmd.CommandText = "select distinct fsettlestyle from bookofaccount where  FBookType =1 and faccountbookid =" & fid & " order by fsettlestyle"
                Dim dr As OleDbDataReader
                dr = icmd.ExecuteReader
                While (dr.Read())
                    combojsfs.Items.Add(dr.Item(0))
                End While
                ' Each reader is closed before the next ExecuteReader, because the command and
                ' connection are shared.
                dr.Close()

                combobm.Items.Clear()
                combobm.Items.Add("")
                icmd.CommandText = "select distinct fdept from bookofaccount where  FBookType =1 and faccountbookid =" & fid & " order by fdept"
                dr = icmd.ExecuteReader
                While (dr.Read())
                    combobm.Items.Add(dr.Item(0))
                End While
                dr.Close()

                combodw.Items.Clear()
                combodw.Items.Add("")
                icmd.CommandText = "select distinct FOppCo from bookofaccount where FBookType =1 and faccountbookid =" & fid & " order by FOppCo"
                dr = icmd.ExecuteReader
                While (dr.Read())
                    combodw.Items.Add(dr.Item(0))
                End While
                dr.Close()

                combozy.Items.Clear()
                combozy.Items.Add("")
                icmd.CommandText = "select distinct FSummary from bookofaccount where FBookType =1 and faccountbookid =" & fid & " order by FSummary"
                dr = icmd.ExecuteReader
                While (dr.Read())
                    combozy.Items.Add(dr.Item(0))
                End While
                dr.Close()

                combobxr.Items.Clear()
                combobxr.Items.Add("")
                icmd.CommandText = "select distinct FPayee from bookofaccount where FBookType =1 and faccountbookid =" & fid & " order by FPayee"
                dr = icmd.ExecuteReader
                While (dr.Read())
                    combobxr.Items.Add(dr.Item(0))
                End While
                dr.Close()

                comboxmmc.Items.Clear()
                comboxmmc.Items.Add("")
                icmd.CommandText = "select distinct FItem from bookofaccount where FBookType =1 and faccountbookid =" & fid & " order by FItem"
                dr = icmd.ExecuteReader
                While (dr.Read())
                    comboxmmc.Items.Add(dr.Item(0))
                End While
                dr.Close()

                ' This close runs only when the book is found; otherwise Finally closes the
                ' connection.
                conn.Close()
            End If

        Catch ex As Exception
            ' Finally checks the connection state again, so it does not close an already closed
            ' connection a second time.
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
            MsgBox("程序运行出错。" & ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "提示")
        Finally
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
            conn.Dispose()
            flaginitdata = False
        End Try
    End Sub

    Private Sub FRMADDDEPT_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Both period lists default to the current month, so March gives index 2, which is period
        ' 3. initdata may replace these values later.
        comboperiod.SelectedIndex = Now.Date.Month - 1
        comboperiod2.SelectedIndex = Now.Date.Month - 1
    End Sub

    Private Sub initdata()
        Dim conn As New OleDbConnection(strsysdata)
        Dim icmd As New OleDbCommand
        icmd.Connection = conn
        Dim da As New OleDbDataAdapter
        Try
            flaginitdata = True
            conn.Open()
            icmd.CommandText = "select bookname,fid,CloseOffDate,SubjectCode from accountbookinfo where booktype =1 and  UsedFlag = -1 order by   bookname"
            da.SelectCommand = icmd
            ' Fill adds rows to dtzh; the timer disables itself, so this runs once.
            da.Fill(dtzh)
            For i As Int16 = 0 To dtzh.Rows.Count - 1
                combolx.Items.Add(dtzh.Rows(i).Item("bookname"))
            Next
            conn.Close()

            If strsel = "" Then
                If combolx.Items.Count > 0 Then
                    ' Selecting the first book fires combolx_SelectedIndexChanged, which fills the
                    ' filter lists.
                    combolx.SelectedIndex = 0
                End If
            Else
                Dim strselarr() As String = strsel.Split(vbTab)
                Dim dvzh As DataView = dtzh.DefaultView
                ' The first field is the numeric fid, so the filter needs no quotes.
                dvzh.RowFilter = "fid =" & strselarr(0)
                If dvzh.Count > 0 Then
                    ' The book is restored before the filter fields because selecting it reruns
                    ' combolx_SelectedIndexChanged, which clears and refills those lists.
                    combolx.Text = dvzh(0).Item("bookname")
                    ' The string "0" is compared with the number 0 by implicit conversion; any
                    ' other mode value restores the date range.
                    If strselarr(1) = 0 Then
                        radioperiod.Checked = True
                        ' Periods are stored 1-based, so 1 is subtracted to get the list index.
                        comboperiod.SelectedIndex = strselarr(2) - 1
                        comboperiod2.SelectedIndex = strselarr(3) - 1
                    Else
                        radiorq.Checked = True
                        daterq.Value = strselarr(2)
                        daterq2.Value = strselarr(3)
                    End If
                    txtbegin.Text = strselarr(4)
                    txtend.Text = strselarr(5)
                    combojsfs.Text = strselarr(6)
                    txtjsh.Text = strselarr(7)
                    numj.Value = strselarr(8)
                    numd.Value = strselarr(9)
                    combobm.Text = strselarr(10)
                    combodw.Text = strselarr(11)
                    combozy.Text = strselarr(12)
                    combobxr.Text = strselarr(13)
                    comboxmmc.Text = strselarr(14)

                    ' CBool turns "1" into True and "0" into False.
                    chkprint.Checked = CBool(strselarr(15))

                End If
            End If
        Catch ex As Exception
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
            MsgBox("程序运行出错。" & ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "提示")
        Finally
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
            conn.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Both radio buttons share this handler. It shows the period lists when radioperiod is checked
    ''' and the date pickers otherwise.
    ''' </summary>
    Private Sub radioperiod_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radioperiod.CheckedChanged, radiorq.CheckedChanged
        comboperiod.Visible = radioperiod.Checked
        comboperiod2.Visible = radioperiod.Checked
        daterq.Visible = Not radioperiod.Checked
        daterq2.Visible = Not radioperiod.Checked
    End Sub

    Dim flaginitdata As Boolean
    Dim shortperiod As Int16
    ''' <summary>
    ''' The timer turns itself off before calling initdata, so the data loads only once.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        initdata()
    End Sub
End Class
