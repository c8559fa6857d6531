Imports System.Data.OleDb

Public Class FRMybsel

    Dim dtzh As DataTable = New DataTable
    Dim flaginitdata As Boolean
    Public strreturn As String
    Dim strsel As String = ""
    ''' <summary>
    ''' Takes a previous selection in the same "period,fid" form this dialog returns, or an empty
    ''' string to use defaults; initdata applies it on Load.
    ''' </summary>
    Public Sub New(ByVal parstrsel As String)
        dtzh = New DataTable
        InitializeComponent()
        strsel = parstrsel

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        strreturn = ""
        Dim tempdv As DataView = dtzh.DefaultView
        ' Doubling single quotes keeps a currency name that contains an apostrophe from breaking
        ' the filter expression.
        tempdv.RowFilter = "CurrencyName ='" & combolx.Text.Replace("'", "''") & "'"
        ' If no currency matches the typed text, strreturn stays empty and the dialog stays open.
        If tempdv.Count = 0 Then Exit Sub
        ' The period is returned 1-based, so picking the third period item with a currency whose
        ' fid is 7 gives "3,7".
        strreturn = comboperiod.SelectedIndex + 1
        strreturn = strreturn & "," & tempdv(0)("fid")
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub FRMADDDEPT_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        initdata()
    End Sub

    ''' <summary>
    ''' Loads CurrencyType into dtzh and the currency combo, then restores the selection from strsel
    ''' or applies defaults.
    ''' </summary>
    Private Sub initdata()
        Dim dbconn As New OleDbConnection(strsysdata)
        Dim dbcmd As New OleDbCommand
        dbcmd.Connection = dbconn
        Dim sa As New OleDbDataAdapter

        Try
            flaginitdata = True
            dbconn.Open()

            dbcmd.CommandText = "select fid,CurrencyName,ExchangeRate from CurrencyType order by CurrencyName"

            sa.SelectCommand = dbcmd
            sa.Fill(dtzh)
            Dim i As Int16
            For i = 0 To dtzh.Rows.Count - 1
                combolx.Items.Add(dtzh.Rows(i)("CurrencyName"))
            Next
            dbconn.Close()

            If strsel = "" Then
                flaginitdata = False
                If combolx.Items.Count > 0 Then combolx.SelectedIndex = 0
                ' Period items follow the months, so in March index 2 is selected.
                comboperiod.SelectedIndex = nowdate.Month - 1
            Else
                ' strsel needs at least two comma-separated parts: part 0 is the 1-based period
                ' and part 1 is the fid.
                Dim strtempnsel() As String = strsel.Split(",")

                Dim tempdv As DataView = dtzh.DefaultView
                tempdv.RowFilter = "fid =" & strtempnsel(1)
                If tempdv.Count > 0 Then
                    combolx.Text = tempdv(0)("CurrencyName")
                    comboperiod.SelectedIndex = strtempnsel(0) - 1
                End If
            End If
        Catch ex As Exception
            Dim exc As Exception
            exc = ex
            If dbconn.State = ConnectionState.Open Then dbconn.Close()
            MsgBox("程序运行出错。" & exc.Message, MsgBoxStyle.Information, "提示")
        Finally
            If dbconn.State = ConnectionState.Open Then dbconn.Close()
            dbconn.Dispose()
            flaginitdata = False
        End Try

    End Sub

End Class
