' Dialog that adds a new account row to AccountBookInfo in an OLE DB database, or edits an
' existing one, depending on the id passed to the constructor (0 means add). On load, currency
' rows are read into dtbz to fill combobz, the date picker is bounded by a year read from
' sysparam, and in edit mode initdate copies the stored row into the controls. Changing combozb
' reloads combokm from a SQL Server code table when flaglinksuccess is set, and it turns the bank
' fields on or off. Saving rejects a duplicate BookName, then builds an insert or update whose
' positional ? parameters must be added in the order they appear in the SQL text.
Imports System.Data.OleDb
Imports System.Data.SqlClient

Public Class FRMADDzh

    ''' <summary>
    ''' Currency rows loaded once by initdata. Save and initdate both filter its DefaultView to map
    ''' between the currency name shown in combobz and its fid.
    ''' </summary>
    Dim dtbz As New DataTable
    Dim dtkm As New DataTable
    ''' <summary>
    ''' Id of the AccountBookInfo row being edited; 0 selects add mode in both Load and save.
    ''' </summary>
    Dim intdeptid As Integer
    ''' <summary>
    ''' parfid is stored before Load runs, so FRMADDDEPT_Load can choose between add and edit mode.
    ''' </summary>
    Public Sub New(ByVal parfid As Integer)

        ' 此调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        intdeptid = parfid
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsave.Click
        If txtcode.Text = "" Then
            MsgBox("请输入账户名称。", MsgBoxStyle.Information, "账户管理")
            Exit Sub
        End If
        Dim SysData As OleDbConnection = New OleDbConnection(strsysdata)
        Dim odcmd As OleDbCommand = New OleDbCommand
        Dim flagfind As Boolean = False
        odcmd.Connection = SysData
        Try
            SysData.Open()
            ' Excluding the current fid lets an edited record keep its own name while still
            ' blocking a name used by any other row.
            odcmd.CommandText = "select fid from accountbookinfo where  fid <> " & intdeptid & " and BookName =?"
            odcmd.Parameters.AddWithValue("@BookName", txtcode.Text)
            Dim odread As OleDbDataReader = odcmd.ExecuteReader
            If odread.Read Then
                flagfind = True
            End If
            odread.Close()
            If flagfind Then
                SysData.Close()
                MsgBox("已经存在名称为 " & txtcode.Text & " 的账户，请输入一个新的账户。", MsgBoxStyle.Information, "账户管理")
            Else
                ' An Exit Sub inside the Try still runs the Finally block, which closes and
                ' disposes the connection.
                If combozb.SelectedIndex = 1 Then
                    If txtyhzh.Text = "" Then
                        MsgBox("必须填写银行账号。", MsgBoxStyle.Information, "账户管理")
                        Exit Sub
                    End If
                    If txtkhh.Text = "" Then
                        MsgBox("必须填写开户行。", MsgBoxStyle.Information, "账户管理")
                        Exit Sub
                    End If
                End If
                ' OLE DB binds ? markers by position, not by name, so the duplicate-check
                ' parameter must be removed before the new list is built.
                odcmd.Parameters.Clear()
                If intdeptid = 0 Then
                    ' Type, dates and amounts are concatenated into the text, while names are
                    ' bound as parameters in column order: BookName and Description first, then
                    ' the three bank fields if present, and SubjectCode last.
                    odcmd.CommandText = "insert into AccountBookInfo(BookName, Description, BookType, CreateDate, PreBalance, PreDebit, PreCredit, BankPreBalance, CloseOffDate, UsedFlag, BankName, BankAccount, CompanyName, FCurrency, SubjectCode) values(?,?," & CInt(combozb.SelectedIndex) & ",#" & daterq.Value.Date & "#," & numbegin.Value & "," & numjf.Value & "," & numdf.Value
                    odcmd.Parameters.AddWithValue("@BookName", txtcode.Text)
                    odcmd.Parameters.AddWithValue("@Description", txtname.Text)
                    ' For index 0 the bank columns get literal 0 and empty strings, so only 3
                    ' parameters are bound in total (BookName, Description, SubjectCode). Any
                    ' other index binds 6, with the bank ones between Description and SubjectCode.
                    If combozb.SelectedIndex = 0 Then
                        odcmd.CommandText &= ",0,#" & daterq.Value.Date & "#,0,'','','',"
                    Else
                        ' CloseOffDate takes the same picker date as CreateDate in both branches,
                        ' and UsedFlag is always written as 0 on insert.
                        odcmd.CommandText &= "," & numdz.Value & ",#" & Format(daterq.Value, "yyyy-MM-dd") & "#,0,?,?,?,"
                        odcmd.Parameters.AddWithValue("@BankName", txtkhh.Text)
                        odcmd.Parameters.AddWithValue("@BankAccount", txtyhzh.Text)
                        odcmd.Parameters.AddWithValue("@CompanyName", txtwz.Text)
                    End If
                    ' Forces the first currency when none is chosen, so combobz.Text names a row
                    ' for the filter below.
                    If combobz.SelectedIndex < 0 Then combobz.SelectedIndex = 0
                    Dim dvbzfilter As DataView = dtbz.DefaultView
                    ' Row 0 of the filtered view supplies the fid written to FCurrency. The filter
                    ' stays on the shared DefaultView until the next assignment replaces it.
                    dvbzfilter.RowFilter = "currencyname= '" & combobz.Text & "'"
                    odcmd.CommandText &= dvbzfilter(0).Item("fid") & ",?)"
                    ' The stored SubjectCode is the whole combokm item text, ccode and ccode_name
                    ' joined by '_'. With nothing selected an empty string is stored.
                    If combokm.Items.Count > 0 And combokm.SelectedIndex <> -1 Then
                        odcmd.Parameters.AddWithValue("@SubjectCode", combokm.Text)
                    Else
                        odcmd.Parameters.AddWithValue("@SubjectCode", "")
                    End If
                Else
                    ' Same parameter order as the insert: BookName, Description, the optional bank
                    ' trio, then SubjectCode.
                    odcmd.CommandText = "update  AccountBookInfo set bookname =?,Description =?, BookType =" & CInt(combozb.SelectedIndex) & ",createdate =#" & Format(daterq.Value, "yyyy-MM-dd") & "#, PreBalance =" & numbegin.Value & ",predebit =" & numjf.Value & ",precredit =" & numdf.Value
                    odcmd.Parameters.AddWithValue("@BookName", txtcode.Text)
                    odcmd.Parameters.AddWithValue("@Description", txtname.Text)
                    If combozb.SelectedIndex = 0 Then
                        odcmd.CommandText &= ",BankPreBalance =0, BankName='',BankAccount='',CompanyName ='',"
                    Else
                        odcmd.CommandText &= ",BankPreBalance =" & numdz.Value & ",BankName =?,BankAccount = ?,CompanyName =?,"
                        odcmd.Parameters.AddWithValue("@BankName", txtkhh.Text)
                        odcmd.Parameters.AddWithValue("@BankAccount", txtyhzh.Text)
                        odcmd.Parameters.AddWithValue("@CompanyName", txtwz.Text)
                    End If
                    If combobz.SelectedIndex < 0 Then combobz.SelectedIndex = 0
                    Dim dvbzfilter As DataView = dtbz.DefaultView
                    dvbzfilter.RowFilter = "currencyname= '" & combobz.Text & "'"
                    ' The preceding clause ends with a comma in both branches, so FCurrency
                    ' continues the SET list.
                    odcmd.CommandText &= " FCurrency =" & dvbzfilter(0).Item("fid") & ",SubjectCode =?"
                    If combokm.Items.Count > 0 And combokm.SelectedIndex <> -1 Then
                        odcmd.Parameters.AddWithValue("@SubjectCode", combokm.Text)
                    Else
                        odcmd.Parameters.AddWithValue("@SubjectCode", "")
                    End If
                    ' The key is concatenated last and takes no parameter, so the ? markers still
                    ' line up with the values added above.
                    odcmd.CommandText &= " where fid =" & intdeptid
                End If
                odcmd.ExecuteNonQuery()
                SysData.Close()
                MsgBox("保存成功。", MsgBoxStyle.Information, "账户管理")
                ' After an add the name is cleared so another account can be entered, which also
                ' disables btnsave through txtcode_TextChanged. After an edit the dialog closes.
                If intdeptid = 0 Then
                    txtcode.Text = ""
                Else
                    Me.Close()
                End If
            End If
        Catch ex As Exception
            If SysData.State = ConnectionState.Open Then SysData.Close()
            MsgBox("程序运行出错。" & ex.Message, MsgBoxStyle.Information, "账户管理")
        Finally
            If SysData.State = ConnectionState.Open Then SysData.Close()
            SysData.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Cancel closes the dialog without touching the database.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub

    ''' <summary>
    ''' Reloads combokm from the SQL Server code table only when flaglinksuccess is set, then
    ''' enables the bank inputs for every index except 0.
    ''' </summary>
    Private Sub combozb_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles combozb.SelectedIndexChanged
        If flaglinksuccess Then
            Dim SysServer As SqlConnection = New SqlConnection(strsysserver)
            Dim SqlCmd As SqlCommand = New SqlCommand
            SqlCmd.Connection = SysServer
            combokm.Items.Clear()
            Try
                SysServer.Open()
                ' Index 1 selects one ccode prefix and every other index the other, so combokm
                ' always lists codes matching the chosen type.
                If combozb.SelectedIndex = 1 Then
                    SqlCmd.CommandText = "SELECT ccode, ccode_name, i_id FROM code WHERE (ccode LIKE '1002%')"
                Else
                    SqlCmd.CommandText = "SELECT ccode, ccode_name, i_id FROM code WHERE (ccode LIKE '1001%')"
                End If
                Dim rsread As SqlDataReader = SqlCmd.ExecuteReader
                While rsread.Read
                    ' Builds the same ccode_name text that save stores in SubjectCode and initdate
                    ' matches against.
                    combokm.Items.Add(rsread(0) & "_" & rsread(1))
                End While
                rsread.Close()
                SysServer.Close()
            Catch ex As Exception
                If SysServer.State = ConnectionState.Open Then SysServer.Close()
                MsgBox("程序运行出错。" & ex.Message, MsgBoxStyle.Information, "账户管理")
            Finally
                If SysServer.State = ConnectionState.Open Then SysServer.Close()
                SysServer.Dispose()
            End Try
        End If
        If combozb.SelectedIndex = 0 Then
            GroupBox3.Enabled = False
            txtyhzh.Enabled = False
            txtkhh.Enabled = False
        Else
            GroupBox3.Enabled = True
            txtyhzh.Enabled = True
            txtkhh.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' initdata must run first because initdate reads dtbz to resolve the currency. In add mode,
    ''' setting index 0 fires combozb_SelectedIndexChanged, which fills combokm and disables the
    ''' bank fields.
    ''' </summary>
    Private Sub FRMADDDEPT_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        initdata()
        If intdeptid <> 0 Then initdate() Else combozb.SelectedIndex = 0
    End Sub
    Private Sub initdata()
        Dim SysData As OleDbConnection = New OleDbConnection(strsysdata)
        Dim odcmd As OleDbCommand = New OleDbCommand
        Dim dad As OleDbDataAdapter = New OleDbDataAdapter
        odcmd.Connection = SysData
        Try
            SysData.Open()
            odcmd.CommandText = "SELECT CurrencyType.FID, CurrencyType.CurrencyName, CurrencyType.CurrencySymbol, CurrencyType.ExchangeRate FROM CurrencyType"
            dad.SelectCommand = odcmd
            dad.Fill(dtbz)
            Dim odread As OleDbDataReader
            Dim shortbegindate As Int16
            ' The fvalue of the sysparam row with fid 14 is converted to a year that limits the
            ' picker.
            odcmd.CommandText = "select fvalue from sysparam where fid =14"
            odread = odcmd.ExecuteReader
            If odread.Read Then
                shortbegindate = CShort(odread(0))
            End If
            odread.Close()
            ' Only one bound moves. If the picker's year is later than the stored year, MaxDate
            ' becomes 31 December of that year, pulling the value back into it. If the picker's
            ' year is earlier, MinDate becomes 1 January of that year. If it already matches,
            ' neither bound changes.
            If daterq.Value.Year > shortbegindate Then
                daterq.MaxDate = CDate(CStr(CInt(shortbegindate)) & "-12-31")
            ElseIf daterq.Value.Year < shortbegindate Then
                daterq.MinDate = CDate(CStr(CInt(shortbegindate)) & "-01-01")
            End If
            SysData.Close()
            ' combobz items follow dtbz row order, so the list position and the table row
            ' correspond.
            For i As Int16 = 0 To dtbz.Rows.Count - 1
                combobz.Items.Add(dtbz.Rows(i).Item("CurrencyName"))
            Next
        Catch ex As Exception
            If SysData.State = ConnectionState.Open Then SysData.Close()
        Finally
            If SysData.State = ConnectionState.Open Then SysData.Close()
            SysData.Dispose()
        End Try

    End Sub
    ''' <summary>
    ''' Setting combozb.SelectedIndex here fires the change handler, which refills combokm before
    ''' the SubjectCode match further down runs.
    ''' </summary>
    Private Sub initdate()
        Dim SysData As OleDbConnection = New OleDbConnection(strsysdata)
        Dim odcmd As OleDbCommand = New OleDbCommand
        odcmd.Connection = SysData
        Try
            SysData.Open()
            odcmd.CommandText = "SELECT AccountBookInfo.fID, AccountBookInfo.BookName, AccountBookInfo.Description, AccountBookInfo.BookType, AccountBookInfo.CreateDate, AccountBookInfo.PreBalance, AccountBookInfo.PreDebit, AccountBookInfo.PreCredit, AccountBookInfo.BankPreBalance, AccountBookInfo.UsedFlag, AccountBookInfo.BankName, AccountBookInfo.BankAccount, AccountBookInfo.CompanyName, " & _
                " AccountBookInfo.FCurrency, AccountBookInfo.SubjectCode FROM AccountBookInfo where fid =" & intdeptid
            Dim odread As OleDbDataReader
            odread = odcmd.ExecuteReader
            If odread.Read Then
                txtcode.Text = odread(1)
                txtname.Text = odread(2)
                combozb.SelectedIndex = CInt(odread(3))
                daterq.Value = CDate(odread(4))
                numbegin.Value = CDec(odread(5))
                numjf.Value = CDec(odread(6))
                numdf.Value = CDec(odread(7))
                numdz.Value = CDec(odread(8))
                ' A set UsedFlag locks the record, disabling both saving and renaming. Since
                ' txtcode is assigned earlier, txtcode_TextChanged cannot re-enable btnsave during
                ' loading.
                If CBool(odread(9)) = True Then
                    btnsave.Enabled = False
                    txtcode.Enabled = False
                End If
                txtkhh.Text = odread(10)
                txtyhzh.Text = odread(11)
                txtwz.Text = odread(12)
                Dim intfid As Integer = CInt(odread(13))
                Dim dvbzfilter As DataView = dtbz.DefaultView
                ' Filtering by the stored fid finds the currency name to display in combobz.
                dvbzfilter.RowFilter = "fid=" & CStr(intfid)
                combobz.Text = dvbzfilter(0).Item("CurrencyName")
                Dim strkm As String = odread(14)
                ' Matching is by exact item text, so a stored code missing from the reloaded list
                ' leaves combokm unselected, and a later save would store an empty SubjectCode.
                If strkm <> "" And combokm.Items.Count > 0 Then
                    For i As Int16 = 0 To combokm.Items.Count - 1
                        If strkm = combokm.Items(i) Then
                            combokm.SelectedIndex = CInt(i)
                            Exit For
                        End If
                    Next
                End If

            End If
            odread.Close()
            SysData.Close()
        Catch ex As Exception
            If SysData.State = ConnectionState.Open Then SysData.Close()
            MsgBox("程序运行出错。" & ex.Message, MsgBoxStyle.Information, "账户管理")
        Finally
            If SysData.State = ConnectionState.Open Then SysData.Close()
            SysData.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Keeps btnsave enabled only while a name is entered, mirroring the empty-name check at the
    ''' start of save.
    ''' </summary>
    Private Sub txtcode_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcode.TextChanged
        If txtcode.Text = "" Then
            btnsave.Enabled = False
        Else
            btnsave.Enabled = True
        End If
    End Sub
End Class
