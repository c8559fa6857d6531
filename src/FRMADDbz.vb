Imports System.Data.OleDb
''' <summary>
''' Dialog to add (parfid 0) or edit a CurrencyType row: name, symbol and exchange rate.
''' </summary>
Public Class FRMADDbz
    ''' <summary>
    ''' The CurrencyType fid being edited, or 0 for a new currency; the save, the duplicate check
    ''' and Load all branch on it.
    ''' </summary>
    Dim intdeptid As Integer
    Public Sub New(ByVal parfid As Integer)
        ' 此调用是设计器所必需的。
        InitializeComponent()
        ' 在 InitializeComponent() 调用之后添加任何初始化。
        intdeptid = parfid
    End Sub

    Private Sub btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsave.Click
        ' Only an empty name is refused; the symbol and the rate are not checked here.
        If txtname.Text = "" Then
            MsgBox("请输入币种名称。", MsgBoxStyle.Information, "币种设置")
            Exit Sub
        End If
        Dim ccon As New OleDbConnection(strsysdata)
        Dim ccom As New OleDbCommand
        Dim chaveRecords As Boolean = False
        ccom.Connection = ccon
        Try
            ccon.Open()
            ' The name must be unique among the other rows. Leaving out the row's own fid lets an
            ' edit keep its name, and with 0 nothing is left out because fids made here start at
            ' 1.
            ccom.CommandText = "select fid from CurrencyType where fid <> ? and CurrencyName =?"
            ccom.Parameters.AddWithValue("?", intdeptid)
            ccom.Parameters.AddWithValue("?", txtname.Text)
            Dim cread As OleDbDataReader = ccom.ExecuteReader
            If cread.Read Then chaveRecords = True
            cread.Close()
            ' The command is reused and placeholders bind by position, so leftover values would
            ' shift every placeholder of the next statement.
            ccom.Parameters.Clear()
            If chaveRecords Then
                ccon.Close()
                MsgBox("已经存在名称为 " & txtname.Text & " 的币种，请输入一个新的名称。", MsgBoxStyle.Information, "币种设置")
                Exit Sub
            End If
            If intdeptid = 0 Then
                ' The fid is max(fid) + 1, 1 for an empty table, as for the other lists.
                ccom.CommandText = "select max(fid) from CurrencyType"
                cread = ccom.ExecuteReader
                cread.Read()
                Dim intid As Integer = 1
                ' With fids 1, 2 and 5 the new fid is 6; gaps are not reused.
                If Not IsDBNull(cread.Item(0)) Then intid = cread.Item(0) + 1
                cread.Close()
                ccom.CommandText = "insert into CurrencyType(FID,CurrencyName,CurrencySymbol,ExchangeRate) values(?,?,?,?)"
                ' For the insert the fid comes first, matching its column list.
                ccom.Parameters.AddWithValue("?", intid)
            Else
                ccom.CommandText = "update CurrencyType set CurrencyName =?,CurrencySymbol =?,ExchangeRate =? where fid =?"
            End If
            ccom.Parameters.AddWithValue("?", txtname.Text)
            ccom.Parameters.AddWithValue("?", txtsymbol.Text)
            ' numrate.Value is a Decimal and is stored as a Double.
            ccom.Parameters.AddWithValue("?", CDbl(numrate.Value))
            ' The update's where fid =? is its fourth placeholder, so the id is bound last.
            If intdeptid <> 0 Then ccom.Parameters.AddWithValue("?", intdeptid)
            ccom.ExecuteNonQuery()
            ccon.Close()
            MsgBox("保存成功。", MsgBoxStyle.Information, "币种设置")
            ' On success the form closes; an error takes the Catch path and leaves the dialog open
            ' with what was typed.
            Me.Close()
        Catch ex As Exception
            If ccon.State = ConnectionState.Open Then ccon.Close()
            MsgBox("程序运行出错。" & ex.Message, MsgBoxStyle.Information, "币种设置")
        Finally
            If ccon.State = ConnectionState.Open Then ccon.Close()
            ccon.Dispose()
        End Try
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub FRMADDbz_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Only an edit loads stored values; a new currency starts from the designer defaults.
        If intdeptid <> 0 Then initdate()
    End Sub

    Private Sub initdate()
        Dim ccon As New OleDbConnection(strsysdata)
        Dim ccom As New OleDbCommand
        ccom.Connection = ccon
        Try
            ccon.Open()
            ccom.CommandText = "select CurrencyName,CurrencySymbol,ExchangeRate from CurrencyType where fid =?"
            ccom.Parameters.AddWithValue("?", intdeptid)
            Dim cread As OleDbDataReader = ccom.ExecuteReader
            If cread.Read Then
                txtname.Text = cread(0).ToString
                txtsymbol.Text = cread(1).ToString
                ' The rate is rounded to 4 places first, so 6.83456 shows as 6.8346; a Null rate
                ' keeps the default, and a value outside the control's range throws and ends in
                ' the error message.
                If Not IsDBNull(cread(2)) Then numrate.Value = Math.Round(CDec(cread(2)), 4)
            End If
            cread.Close()
            ccon.Close()
        Catch ex As Exception
            If ccon.State = ConnectionState.Open Then ccon.Close()
            MsgBox("程序运行出错。" & ex.Message, MsgBoxStyle.Information, "币种设置")
        Finally
            If ccon.State = ConnectionState.Open Then ccon.Close()
            ccon.Dispose()
        End Try
    End Sub
End Class
