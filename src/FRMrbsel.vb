Imports System.Data.OleDb

''' <summary>
''' Dialog for the daily fund report returning "yyyy-MM-dd,fid" in strreturn (the date and the
''' CurrencyType fid). An empty parstrsel shows the business date and the first currency;
''' otherwise the previous choice is preselected.
''' </summary>
Public Class FRMrbsel

    ''' <summary>
    ''' Holds the fid and CurrencyName of each CurrencyType row. Load and Button1 both filter it
    ''' through the same DefaultView, so each RowFilter they set replaces the one before.
    ''' </summary>
    Dim dtzh As DataTable = New DataTable
    Public strreturn As String
    Dim strsel As String = ""
    Public Sub New(ByVal parstrsel As String)
        InitializeComponent()
        strsel = parstrsel
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim tempdv As DataView = dtzh.DefaultView
        ' Quotes in the combo text are doubled so the filter stays a valid string literal. A name
        ' typed by hand that matches no row leaves the view empty.
        tempdv.RowFilter = "CurrencyName ='" & combolx.Text.Replace("'", "''") & "'"
        If tempdv.Count = 0 Then
            MsgBox("请选择币种。", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        ' The date is written culture-free, since FRMzjrbb parses it with the invariant culture.
        strreturn = Format(daterq.Value, "yyyy-MM-dd") & "," & tempdv(0)("fid")
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub FRMrbsel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim dbconn As New OleDbConnection(strsysdata)
        Dim dbcmd As New OleDbCommand
        dbcmd.Connection = dbconn
        Dim sa As New OleDbDataAdapter
        Try
            ' The date is set before the query, so the business date still shows if loading fails.
            daterq.Value = nowdate.Date
            dbconn.Open()
            dbcmd.CommandText = "select fid,CurrencyName from CurrencyType order by CurrencyName"
            sa.SelectCommand = dbcmd
            sa.Fill(dtzh)
            dbconn.Close()
            For i As Integer = 0 To dtzh.Rows.Count - 1
                combolx.Items.Add(dtzh.Rows(i)("CurrencyName"))
            Next
            ' Index 0 stays selected if the saved fid is not found below.
            If combolx.Items.Count > 0 Then combolx.SelectedIndex = 0
            If strsel <> "" Then
                Dim strtempnsel() As String = strsel.Split(",")
                ' A value such as "yyyy-MM-dd,7" splits into the date text and "7", so the filter
                ' becomes "fid =7".
                daterq.Value = Date.Parse(strtempnsel(0), System.Globalization.CultureInfo.InvariantCulture)
                Dim tempdv As DataView = dtzh.DefaultView
                tempdv.RowFilter = "fid =" & CInt(strtempnsel(1))
                If tempdv.Count > 0 Then combolx.Text = tempdv(0)("CurrencyName")
            End If
        Catch ex As Exception
            ' Any failure lands here, including a parstrsel that will not parse. The dialog stays
            ' open with whatever had already loaded.
            If dbconn.State = ConnectionState.Open Then dbconn.Close()
            MsgBox("程序运行出错。" & ex.Message, MsgBoxStyle.Information, "提示")
        Finally
            If dbconn.State = ConnectionState.Open Then dbconn.Close()
            dbconn.Dispose()
        End Try
    End Sub

End Class
