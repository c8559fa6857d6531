' Builds a printable report from the cells a C1FlexGrid currently displays. Form load first runs
' setprintpar to look up the account-book name and currency names, then writedata2 to pick a
' template by intmk, give tmpdt its columns and load the template with its header parameters. The
' report's FetchRecord event later fills tmpdt from the grid and hands it to the report. The
' toolbar button opens FRMGRIDD on the same template path.
Imports System.Data.oledb

Public Class FRMGRID
    Private intmk As Short
    Private intzh As Integer
    ''' <summary>
    ''' One report object per form; the template is loaded into it, it is previewed in grp1 or
    ''' printed, and it raises FetchRecord for its rows.
    ''' </summary>
    Private rptMain As gregn6Lib.GridppReport = New gregn6Lib.GridppReportClass
    Private strzh As String = ""
    Private strbz As String = ""
    Private strbz2 As String = ""
    Private c1fg2 As C1.Win.C1FlexGrid.C1FlexGrid
    Private Flagisprint As Boolean = True
    Private strsel As String = ""

    Public Sub New(ByVal parmk As Short, ByVal parc1fg As C1.Win.C1FlexGrid.C1FlexGrid, ByVal parmc As String, ByVal parzh As Integer, ByVal parprintfalg As Boolean, Optional ByVal parstrsel As String = "")

        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        intmk = parmk
        c1fg2 = parc1fg
        Me.Text = parmc
        intzh = parzh
        Flagisprint = parprintfalg
        strsel = parstrsel
    End Sub

    Private Sub setprintpar()
        Dim myoleconn As New OleDbConnection(strsysdata)
        Dim cmd As New OleDbCommand
        cmd.Connection = myoleconn
        Dim dr As OleDbDataReader
        With cmd
            Try
                myoleconn.Open()

                ' A zero intzh skips both lookups, so strzh stays empty.
                If intzh <> 0 Then
                    .CommandText = "SELECT AccountBookInfo.BookName, AccountBookInfo.FCurrency FROM AccountBookInfo where fid =" & intzh
                    dr = .ExecuteReader
                    ' If no book row matches, zh stays 0 and the currency lookup runs with fid 0.
                    Dim zh As Integer = 0
                    If dr.Read Then
                        strzh = dr(0)
                        zh = dr(1)
                    End If
                    dr.Close()
                    .CommandText = "SELECT CurrencyType.CurrencyName FROM CurrencyType where fid =" & zh
                    dr = .ExecuteReader
                    If dr.Read Then
                        strbz = dr(0)
                    End If
                    dr.Close()
                End If

                ' Only modes 2 and 3 read strsel.
                If intmk = 2 Or intmk = 3 Then
                    Dim strs() As String = strsel.Split(",")
                    .CommandText = "SELECT CurrencyType.CurrencyName FROM CurrencyType where fid = ?"
                    .Parameters.Clear()
                    ' Modes 2 and 3 need strsel to have at least two comma-separated fields, the
                    ' second an integer. For example, "5,3" looks up currency fid 3. Anything else
                    ' throws and is reported below, leaving strbz2 empty.
                    .Parameters.AddWithValue("?", CInt(strs(1)))
                    dr = .ExecuteReader
                    If dr.Read Then
                        strbz2 = dr(0)
                    End If
                    dr.Close()
                End If
                myoleconn.Close()
            Catch ex As Exception
                If myoleconn.State = ConnectionState.Open Then
                    myoleconn.Close()
                End If
                MessageBox.Show(ex.Message)
            Finally
                If myoleconn.State = ConnectionState.Open Then
                    myoleconn.Close()
                End If
                myoleconn.Dispose()
            End Try

        End With
    End Sub

    ''' <summary>
    ''' Shared by writedata2, which adds its columns, printdata, which fills it, and
    ''' ReportFetchRecord, which adds the grid rows.
    ''' </summary>
    Private tmpdt As New DataTable

    Private Sub printdata(ByVal parmb As String, ByVal parsel As String)
        rptMain.LoadFromFile(parmb)
        ' The query written by writedata2 ends in "where 1=0", so Fill returns no rows and tmpdt
        ' keeps only the columns already added.
        Dim myadp As OleDbDataAdapter = New OleDbDataAdapter(parsel, strsysdata)
        myadp.Fill(tmpdt)
        rptMain.ParameterByName("单位名称").AsString = strsysreguser
        rptMain.ParameterByName("账套名称").AsString = strsyszdname
        rptMain.ParameterByName("表名").AsString = Me.Text
        ' The book name looked up in setprintpar goes into this parameter.
        rptMain.ParameterByName("账号").AsString = strzh

    End Sub

    Private Sub ReportFetchRecord()
        Try
            Dim rowi, maxrows As Integer
            Dim colj As Short
            maxrows = c1fg2.Rows.Count - 1
            Dim maxcols As Short = CShort(c1fg2.Cols.Count - 1)
            ' Row 0 and column 0 are skipped. Grid column j goes to tmpdt column j-1, which is
            ' F(j). With 4 grid columns, columns 1 to 3 fill F1 to F3.
            For rowi = 1 To maxrows
                Dim r As DataRow = tmpdt.NewRow
                For colj = 1 To maxcols
                    r(colj - 1) = c1fg2.GetDataDisplay(rowi, colj)
                Next
                tmpdt.Rows.Add(r)
            Next
            ' Errors while copying are shown, and no records reach the report.
            Utility.FillRecordToReport(rptMain, tmpdt)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the template of this report, gives tmpdt one text column per grid column after column
    ''' 0 (F1, F2, …, the field names the templates use), and shows the report in the viewer, or
    ''' prints it and closes when the form was opened for printing.
    ''' </summary>
    Private Sub writedata2()
        Dim mb As String = ""
        ' Modes 7, 8 and 9 each have their own template, and every other mode uses XJRJZ.grf.
        ' ToolStripButton1_Click repeats this mapping, so change both together.
        Select Case intmk
            Case 7
                mb = Application.StartupPath & "\Print\CDHP.grf"
            Case 8
                mb = Application.StartupPath & "\Print\XJLL.grf"
            Case 9
                mb = Application.StartupPath & "\Print\ZP.grf"
            Case Else
                mb = Application.StartupPath & "\Print\XJRJZ.grf"
        End Select
        Dim strfields As String = ""
        For j As Integer = 1 To c1fg2.Cols.Count - 1
            tmpdt.Columns.Add("F" & j, GetType(String))
            ' For a grid with 3 columns, strfields becomes "'' as F1,'' as F2".
            strfields = strfields & IIf(j = 1, "", ",") & "'' as F" & j
        Next
        Try
            printdata(mb, "select " & strfields & " from sysparam where 1=0")
        Catch ex As Exception
            ' If the template cannot be loaded, the form closes before any handler is attached.
            MsgBox("无法打开报表模板：" & ex.Message, MsgBoxStyle.Information, Me.Text)
            Me.Close()
            Exit Sub
        End Try
        ' The handler is attached after the template is loaded, so the grid rows reach the report
        ' when it asks for data during preview or print.
        AddHandler rptMain.FetchRecord, AddressOf ReportFetchRecord
        If Flagisprint = False Then
            ' In print-only mode, the form is hidden while printing and closed afterward.
            Me.Visible = False
            rptMain.Print(True)
            Me.Close()
        Else
            grp1.Report = rptMain
            grp1.Start()
        End If
    End Sub

    Private Sub FRMGRID_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        setprintpar()
        writedata2()
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        Dim mb As String = ""
        Select Case intmk
            Case 7
                mb = Application.StartupPath & "\Print\CDHP.grf"
            Case 8
                mb = Application.StartupPath & "\Print\XJLL.grf"
            Case 9
                mb = Application.StartupPath & "\Print\ZP.grf"
            Case Else
                mb = Application.StartupPath & "\Print\XJRJZ.grf"
        End Select
        ' The same template file is opened modally in FRMGRIDD, and the form is disposed once that
        ' dialog returns.
        Dim openwin As New FRMGRIDD(mb)
        openwin.ShowDialog()
        openwin.Dispose()
    End Sub
End Class
