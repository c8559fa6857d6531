Imports System.Data.OleDb
''' <summary>
''' Dialog to add (parfid 0) or edit a staff member in XIN_USER. 编号 and 姓名 are required and unique
''' among rows not deleted; the name is the key other forms use.
''' </summary>
Public Class FRMADDzy
    ''' <summary>
    ''' The fid of the XIN_USER row being edited, or 0 to add; Load and the save both branch on it.
    ''' </summary>
    Private intdeptid As Integer
    Sub New(ByVal parfid As Integer)
        ' 此调用是 Windows 窗体设计器所必需的。
        InitializeComponent()
        intdeptid = parfid
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Both checks use the raw text, so leading or trailing spaces make a different code or
        ' name.
        If txtcode.Text = "" Then
            MsgBox("请输入编号。", vbInformation, "职员管理")
            Exit Sub
        End If
        If txtname.Text = "" Then
            MsgBox("请输入姓名。", vbInformation, "职员管理")
            Exit Sub
        End If
        Dim dbcon As New OleDbConnection(strsysdata)
        Dim dbcmd As New OleDbCommand
        Dim blnexist As Boolean = False
        dbcmd.Connection = dbcon
        Try
            dbcon.Open()
            ' Only live rows count, so a deleted person's code may be used again; leaving out the
            ' own fid lets an edit keep its code.
            dbcmd.CommandText = "select fid from XIN_USER where fid <> ? and fbh =? and fdeleted =0"
            dbcmd.Parameters.AddWithValue("@fid", intdeptid)
            dbcmd.Parameters.AddWithValue("@fbh", txtcode.Text)
            Dim dbdr As OleDbDataReader = dbcmd.ExecuteReader
            If dbdr.Read Then blnexist = True
            dbdr.Close()
            If blnexist = True Then
                dbcon.Close()
                MsgBox("已经存在编号为 " & txtcode.Text & " 的职员，请输入一个新的编号。", vbInformation, "职员管理")
                Exit Sub
            End If
            ' blnexist is still False here, since the first check exits when it is True, so it can
            ' be reused.
            dbcmd.CommandText = "select fid from XIN_USER where fid <> ? and fmc =? and fdeleted =0"
            ' Cleared because the command is reused and ? placeholders bind by position.
            dbcmd.Parameters.Clear()
            dbcmd.Parameters.AddWithValue("@fid", intdeptid)
            dbcmd.Parameters.AddWithValue("@fmc", txtname.Text)
            dbdr = dbcmd.ExecuteReader
            If dbdr.Read Then blnexist = True
            dbdr.Close()
            If blnexist = True Then
                dbcon.Close()
                MsgBox("已经存在姓名为 " & txtname.Text & " 的职员，请输入一个新的姓名。", vbInformation, "职员管理")
                Exit Sub
            End If
            dbcmd.Parameters.Clear()
            If intdeptid = 0 Then
                ' The fid is max(fid) + 1 over all rows, deleted ones included; 1 for an empty
                ' table.
                dbcmd.CommandText = "select max(fid) from XIN_USER"
                dbdr = dbcmd.ExecuteReader
                dbdr.Read()
                Dim intid As Integer = 1
                If Not IsDBNull(dbdr.Item(0)) Then intid = dbdr.Item(0) + 1
                dbdr.Close()
                ' fdeleted and fstatus are written as literal 0, so a new person starts live;
                ' every other value is bound below.
                dbcmd.CommandText = "insert into XIN_USER(fid, fdeleted, fstatus, FBH, FMC, FXB, FCSRQ, FSFZH, FDH, FYB, FDZ, fgyrq, FBMMC, FZW, fnote, FZT) values(?,0,0,?,?,?,?,?,?,?,?,?,?,?,?,?)"
                dbcmd.Parameters.AddWithValue("@fid", intid)
            Else
                ' The update also requires fdeleted=0, so it never changes a deleted row.
                dbcmd.CommandText = "update XIN_USER set FBH =?,FMC =?,FXB =?,FCSRQ =?,FSFZH =?,FDH =?,FYB =?,FDZ =?,fgyrq =?,FBMMC =?,FZW =?,fnote =?,FZT =? where fdeleted=0 and fid =?"
            End If
            ' The placeholders follow the same order in both statements.
            dbcmd.Parameters.AddWithValue("@fbh", txtcode.Text)
            dbcmd.Parameters.AddWithValue("@fmc", txtname.Text)
            dbcmd.Parameters.AddWithValue("@fxb", comboxb.Text)
            ' An unticked box stores Null and a ticked one stores the date without its time; the
            ' parameter is typed Date so both fit the column.
            dbcmd.Parameters.Add("@fcsrq", OleDbType.Date).Value = IIf(datecsrq.Checked, datecsrq.Value.Date, DBNull.Value)
            dbcmd.Parameters.AddWithValue("@fsfzh", txtsfzh.Text)
            dbcmd.Parameters.AddWithValue("@fdh", txttel.Text)
            dbcmd.Parameters.AddWithValue("@fyb", txtyb.Text)
            dbcmd.Parameters.AddWithValue("@fdz", txtaddress.Text)
            ' Same rule as the birth date: no tick, no date.
            dbcmd.Parameters.Add("@fgyrq", OleDbType.Date).Value = IIf(dategyrq.Checked, dategyrq.Value.Date, DBNull.Value)
            dbcmd.Parameters.AddWithValue("@fbmmc", combobm.Text)
            dbcmd.Parameters.AddWithValue("@fzw", txtzw.Text)
            dbcmd.Parameters.AddWithValue("@fnote", txtnote.Text)
            dbcmd.Parameters.AddWithValue("@fzt", txtzt.Text)
            ' The update's where fid =? is its last placeholder, so the id is bound after FZT; the
            ' insert bound it first.
            If intdeptid <> 0 Then dbcmd.Parameters.AddWithValue("@fid", intdeptid)
            dbcmd.ExecuteNonQuery()
            dbcon.Close()
            ' In edit mode the form stays open with the saved values.
            MsgBox("保存成功。", vbInformation, "职员管理")
            ' After an insert the fields are cleared so another person can be entered.
            If intdeptid = 0 Then
                txtcode.Text = ""
                txtname.Text = ""
                comboxb.Text = ""
                datecsrq.Checked = False
                txtsfzh.Text = ""
                txttel.Text = ""
                txtyb.Text = ""
                txtaddress.Text = ""
                dategyrq.Checked = False
                ' Index 0 is the empty item added in Load, so the department resets to none.
                combobm.SelectedIndex = 0
                txtzw.Text = ""
                txtnote.Text = ""
                txtzt.Text = ""
            End If
        Catch ex As Exception
            If dbcon.State = ConnectionState.Open Then dbcon.Close()
            MsgBox("程序运行出错。" & ex.Message, vbInformation, "职员管理")
        Finally
            If dbcon.State = ConnectionState.Open Then dbcon.Close()
            dbcon.Dispose()
        End Try
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub FRMADDzy_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim dbcon As New OleDbConnection(strsysdata)
        Dim dbcmd As New OleDbCommand
        dbcmd.Connection = dbcon
        Try
            dbcon.Open()
            ' The leading empty item means no department.
            combobm.Items.Add("")
            ' Only live departments are listed, sorted by name; a person stores the department as
            ' text, not as an id.
            dbcmd.CommandText = "select fname from xin_dept where fdeleted =0  order by fname"
            Dim dbdr As OleDbDataReader = dbcmd.ExecuteReader
            While dbdr.Read
                combobm.Items.Add(dbdr(0))
            End While
            dbdr.Close()
            ' Selecting the empty item makes a new person default to no department.
            combobm.SelectedIndex = 0
            If intdeptid <> 0 Then
                dbcmd.CommandText = "select FBH, FMC, FXB, FCSRQ, FSFZH, FDH, FYB, FDZ, fgyrq, FBMMC, FZW, fnote, FZT from XIN_USER where fid =?"
                ' The department query bound no parameters, so this is the only one on the
                ' command.
                dbcmd.Parameters.AddWithValue("@fid", intdeptid)
                dbdr = dbcmd.ExecuteReader
                If dbdr.Read Then
                    txtcode.Text = dbdr(0).ToString
                    txtname.Text = dbdr(1).ToString
                    comboxb.Text = dbdr(2).ToString
                    ' Dates may be empty; the unticked box stands for no date.
                    If IsDBNull(dbdr(3)) Then datecsrq.Checked = False Else datecsrq.Value = dbdr(3) : datecsrq.Checked = True
                    txtsfzh.Text = dbdr(4).ToString
                    txttel.Text = dbdr(5).ToString
                    txtyb.Text = dbdr(6).ToString
                    txtaddress.Text = dbdr(7).ToString
                    If IsDBNull(dbdr(8)) Then dategyrq.Checked = False Else dategyrq.Value = dbdr(8) : dategyrq.Checked = True
                    ' A department no longer in the list is kept as it is.
                    If dbdr(9).ToString <> "" AndAlso Not combobm.Items.Contains(dbdr(9).ToString) Then combobm.Items.Add(dbdr(9).ToString)
                    ' Runs after the add above, so a stored department is among the items.
                    combobm.Text = dbdr(9).ToString
                    txtzw.Text = dbdr(10).ToString
                    txtnote.Text = dbdr(11).ToString
                    txtzt.Text = dbdr(12).ToString
                End If
                dbdr.Close()
            End If
            dbcon.Close()
        Catch ex As Exception
            If dbcon.State = ConnectionState.Open Then dbcon.Close()
            MsgBox("程序运行出错。" & ex.Message, vbInformation, "职员管理")
        Finally
            If dbcon.State = ConnectionState.Open Then dbcon.Close()
            dbcon.Dispose()
        End Try
    End Sub
End Class
