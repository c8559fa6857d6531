' Provides a dialog for adding or editing one record in the xin_wldw table, and the constructor
' argument picks the mode: 0 adds a new record and any other value edits the record with that fid.
' On load in edit mode, initdate fills the controls from the database. Button1 validates the
' input, rejects a code or name already used by another undeleted record, and then runs an INSERT
' or UPDATE. Typing a name fills txtjm through transpy and change, one letter per character.
Imports System.Data.OleDb
Public Class FRMADDcust
    ''' <summary>
    ''' Mode switch and key: 0 means add mode, and any other value is the fid of the record being
    ''' edited.
    ''' </summary>
    Private intdeptid As Integer
    Sub New(ByVal parfid As Integer)
        ' 此调用是 Windows 窗体设计器所必需的。
        InitializeComponent()
        intdeptid = parfid
        ' 在 InitializeComponent() 调用之后添加任何初始化。
    End Sub

    ''' <summary>
    ''' Save. The code and name are required. The two duplicate checks run before the write, and
    ''' every early exit skips saving.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        '保存
        If txtcode.Text = "" Then
            MsgBox("请输入编号。", vbInformation, "往来单位管理")
            Exit Sub

        End If
        If txtname.Text = "" Then
            MsgBox("请输入名称。", vbInformation, "往来单位管理")
            Exit Sub
        End If
        ' With no type selected, the handler selects the first item and returns without saving, so
        ' the user has to click again.
        If combolx.SelectedIndex = -1 Then
            combolx.SelectedIndex = 0
            Exit Sub
        End If

        Dim dbcon As New OleDbConnection(strsysdata)
        Dim dbcmd As New OleDbCommand
        Dim blnexist As Boolean = False
        dbcmd.Connection = dbcon
        Try
            dbcon.Open()
            ' The fid <> intdeptid filter keeps an edited record from clashing with itself. In add
            ' mode (0) every undeleted row is compared.
            dbcmd.CommandText = "select fid from xin_wldw where  fid <> " & intdeptid & " and fbh =? and fdeleted =0"
            dbcmd.Parameters.Clear()
            dbcmd.Parameters.AddWithValue("@fbh", txtcode.Text)
            Dim dbdr As OleDbDataReader = dbcmd.ExecuteReader
            If dbdr.Read Then
                blnexist = True
            End If
            dbdr.Close()
            ' blnexist is reused by the name check below. That is only correct because a true
            ' value here always exits first.
            If blnexist = True Then
                dbcon.Close()
                MsgBox("已经存在编号为 " & txtcode.Text & " 的往来单位，请输入一个新的编号。", vbInformation, "往来单位管理")
                Exit Sub
            End If
            dbcmd.CommandText = "select fid from xin_wldw where  fid <> " & intdeptid & " and fmc =? and fdeleted =0"
            dbcmd.Parameters.Clear()
            dbcmd.Parameters.AddWithValue("@fmc", txtname.Text)
            dbdr = dbcmd.ExecuteReader
            If dbdr.Read Then
                blnexist = True
            End If
            dbdr.Close()
            If blnexist = True Then
                dbcon.Close()
                MsgBox("已经存在名称为 " & txtname.Text & " 的往来单位，请输入一个新的名称。", vbInformation, "往来单位管理")
                Exit Sub
            End If
            ' The next id is max(fid)+1. An empty table yields DBNull, which gives 1, and rows
            ' with any fdeleted value count. The id is computed in both modes but only used by the
            ' INSERT.
            dbcmd.CommandText = "select max(fid) from xin_wldw"
            dbcmd.Parameters.Clear()
            dbdr = dbcmd.ExecuteReader
            dbdr.Read()
            Dim intid As Integer
            If IsDBNull(dbdr.Item(0)) Then
                intid = 1
            Else
                intid = dbdr.Item(0) + 1
            End If
            dbdr.Close()
            If intdeptid = 0 Then
                ' OleDb binds ? placeholders by position, not by name. The three parameters added
                ' in each branch must follow that branch's column order: FBH, FLX, FMC for the
                ' insert and fbh, fmc, flx for the update.
                dbcmd.CommandText = "insert into xin_wldw(fid, fdeleted, FBH, FLX, FMC, FDZ, FYB, FCZ, FLXR, FDH, FSJ, FKHH, FYHZH,FWZ, FDZYX, FBZ, FXYE, FQCJE, FPYJM) values(" & intid & ",0,?,?,?," & _
                "?,?,?,?,?,?,?,?,?,?,?," & numxye.Value & "," & numqcje.Value & ",?)"
                dbcmd.Parameters.AddWithValue("@fbh", txtcode.Text)
                dbcmd.Parameters.AddWithValue("@flx", combolx.Text)
                dbcmd.Parameters.AddWithValue("@fmc", txtname.Text)
            Else
                ' The fdeleted=0 filter means an edit of a deleted record affects no rows. No
                ' error is raised in that case.
                dbcmd.CommandText = "update  xin_wldw set fbh =?,fmc =?,flx=?" & _
                    ",fdz=?,fyb=?,fcz=?,flxr =?,fdh=?,fsj=?,fkhh =?" & _
                    ",fyhzh =?,fwz =?,fdzyx =?,fbz=?,fxye=" & numxye.Value & ",fqcje =" & numqcje.Value & ",fpyjm=?" & _
                      "   where fdeleted=0 and fid =" & intdeptid
                dbcmd.Parameters.AddWithValue("@fbh", txtcode.Text)
                dbcmd.Parameters.AddWithValue("@fmc", txtname.Text)
                dbcmd.Parameters.AddWithValue("@flx", combolx.Text)
            End If
            ' These twelve parameters fill the remaining placeholders in the same order for both
            ' statements, ending with fpyjm.
            dbcmd.Parameters.AddWithValue("@fdz", txtaddress.Text)
            dbcmd.Parameters.AddWithValue("@fyb", txtyb.Text)
            dbcmd.Parameters.AddWithValue("@fcz", txtcz.Text)
            dbcmd.Parameters.AddWithValue("@flxr", txtlxr.Text)
            dbcmd.Parameters.AddWithValue("@fdh", txttel.Text)
            dbcmd.Parameters.AddWithValue("@fsj", txtsj.Text)
            dbcmd.Parameters.AddWithValue("@fkhh", txtkhh.Text)
            dbcmd.Parameters.AddWithValue("@fyhzh", txtyhzh.Text)
            dbcmd.Parameters.AddWithValue("@fwz", txtwz.Text)
            dbcmd.Parameters.AddWithValue("@fdzyx", txtyx.Text)
            dbcmd.Parameters.AddWithValue("@fbz", txtnote.Text)
            dbcmd.Parameters.AddWithValue("@fpyjm", txtjm.Text)
            dbcmd.ExecuteNonQuery()
            dbcon.Close()
            MsgBox("保存成功。", vbInformation, "往来单位管理")
            ' In add mode the form is cleared so another record can be entered. In edit mode the
            ' saved values stay on screen.
            If intdeptid = 0 Then
                txtcode.Text = ""
                combolx.Text = ""
                txtname.Text = ""
                txtaddress.Text = ""
                txtyb.Text = ""
                txtcz.Text = ""
                txtlxr.Text = ""
                txttel.Text = ""
                txtsj.Text = ""
                txtkhh.Text = ""
                txtyhzh.Text = ""
                txtwz.Text = ""
                txtyx.Text = ""
                txtnote.Text = ""
                txtjm.Text = ""
                numxye.Value = 0
                numqcje.Value = 0
            End If
            ' Exit Sub inside Try still runs Finally, so the connection is disposed on every path.
            Exit Sub
        Catch ex As Exception
            If dbcon.State = ConnectionState.Open Then dbcon.Close()
            MsgBox("程序运行出错。" & ex.Message, vbInformation, "往来单位管理")
            Exit Sub
        Finally
            ' The connection may already be closed by an earlier branch or by Catch. The State
            ' check avoids a second Close, and Dispose runs regardless.
            If dbcon.State = ConnectionState.Open Then dbcon.Close()
            dbcon.Dispose()
        End Try
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Maps one non-empty character to a letter by comparing its Asc code with boundary characters
    ''' 啊, 芭, 擦 and so on. Codes below 啊 are returned unchanged, so "5" returns "5". Later lines
    ''' overwrite earlier ones, and the default is "*".
    ''' </summary>
    Function change(ByVal str As String) As String
        Dim cyy As String = "*"
        If Asc(str) < Asc("啊") Then cyy = str
        If Asc(str) >= Asc("啊") And Asc(str) < Asc("芭") Then cyy = "A"
        If Asc(str) >= Asc("芭") And Asc(str) < Asc("擦") Then cyy = "B"
        If Asc(str) >= Asc("擦") And Asc(str) < Asc("搭") Then cyy = "C"
        If Asc(str) >= Asc("搭") And Asc(str) < Asc("蛾") Then cyy = "D"
        If Asc(str) >= Asc("蛾") And Asc(str) < Asc("发") Then cyy = "E"
        If Asc(str) >= Asc("发") And Asc(str) < Asc("噶") Then cyy = "F"
        If Asc(str) >= Asc("噶") And Asc(str) < Asc("哈") Then cyy = "G"
        If Asc(str) >= Asc("哈") And Asc(str) < Asc("击") Then cyy = "H"
        If Asc(str) >= Asc("击") And Asc(str) < Asc("喀") Then cyy = "J"
        ' In a one-line If, the Else If part applies only when the range test fails. That lets the
        ' listed exception characters get this letter wherever they fall.
        If Asc(str) >= Asc("喀") And Asc(str) < Asc("垃") Then cyy = "K" Else If str = "剀" Then cyy = "K"
        If Asc(str) >= Asc("垃") And Asc(str) < Asc("妈") Then cyy = "L"
        If Asc(str) >= Asc("妈") And Asc(str) < Asc("拿") Then cyy = "M"
        If Asc(str) >= Asc("拿") And Asc(str) < Asc("哦") Then cyy = "N"
        If Asc(str) >= Asc("哦") And Asc(str) < Asc("啪") Then cyy = "O"
        If Asc(str) >= Asc("啪") And Asc(str) < Asc("期") Then cyy = "P" Else If str = "翩" Then cyy = "P"
        If Asc(str) >= Asc("期") And Asc(str) < Asc("然") Then cyy = "Q"
        If Asc(str) >= Asc("然") And Asc(str) < Asc("撒") Then cyy = "R"
        If Asc(str) >= Asc("撒") And Asc(str) < Asc("塌") Then cyy = "S"
        If Asc(str) >= Asc("塌") And Asc(str) < Asc("挖") Then cyy = "T"
        If Asc(str) >= Asc("挖") And Asc(str) < Asc("昔") Then cyy = "W" Else If str = "炜" Then cyy = "W"
        If Asc(str) >= Asc("昔") And Asc(str) < Asc("压") Then cyy = "X" Else If str = "馨" Or str = "鑫" Then cyy = "X"
        If Asc(str) >= Asc("压") And Asc(str) < Asc("匝") Then cyy = "Y" Else If str = "懿" Then cyy = "Y"
        ' Everything from 匝 upward becomes Z except the exception characters. Without this
        ' exclusion they would lose the letters assigned above.
        If Asc(str) >= Asc("匝") And str <> "馨" And str <> "懿" And str <> "炜" And str <> "翩" And str <> "剀" And str <> "鑫" Then cyy = "Z"
        ' This runs last, so any ASCII letter becomes its uppercase form regardless of earlier
        ' lines. For example, "b" returns "B".
        If UCase(str) <= "Z" And UCase(str) >= "A" Then cyy = UCase(str)
        Return cyy

    End Function
    ''' <summary>
    ''' Concatenates change for each character, one per position. An empty input returns "" and
    ''' never calls change, which needs at least one character for Asc.
    ''' </summary>
    Function transpy(ByVal strhz As String) As String
        Dim str As String = ""
        For ii As Integer = 0 To strhz.Length - 1
            str = str & change(strhz.Substring(ii, 1))
        Next
        Return str
    End Function

    ''' <summary>
    ''' Each edit of the name rebuilds the txtjm code. Clearing the name after a save therefore also
    ''' clears txtjm.
    ''' </summary>
    Private Sub txtname_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtname.TextChanged
        txtjm.Text = transpy(txtname.Text)
    End Sub

    Private Sub FRMADDDEPT_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Add mode starts with empty controls, so there is nothing to load.
        If intdeptid = 0 Then Exit Sub
        Call initdate()

    End Sub
    ''' <summary>
    ''' Reads the record by fid alone, without the fdeleted filter used when saving. If no row
    ''' matches, the controls stay empty.
    ''' </summary>
    Private Sub initdate()
        Dim dbcon As New OleDbConnection(strsysdata)
        Dim dbcmd As New OleDbCommand
        dbcmd.Connection = dbcon
        Try
            dbcon.Open()
            dbcmd.CommandText = "select  FBH, FLX, FMC, FDZ, FYB, FCZ, FLXR, FDH, FSJ, FKHH, FYHZH,FWZ, FDZYX, FBZ, FXYE, FQCJE, FPYJM,fid, fdeleted from xin_wldw where fid =" & intdeptid
            Dim dbdr As OleDbDataReader = dbcmd.ExecuteReader
            If dbdr.Read Then
                ' Setting txtname.Text below fires TextChanged and regenerates txtjm. Item 16 is
                ' assigned afterwards, so the stored code replaces the generated one.
                txtcode.Text = dbdr.Item(0)
                combolx.Text = dbdr.Item(1)
                txtname.Text = dbdr.Item(2)
                txtaddress.Text = dbdr.Item(3)
                txtyb.Text = dbdr.Item(4)
                txtcz.Text = dbdr.Item(5)
                txtlxr.Text = dbdr.Item(6)
                txttel.Text = dbdr.Item(7)
                txtsj.Text = dbdr.Item(8)
                txtkhh.Text = dbdr.Item(9)
                txtyhzh.Text = dbdr.Item(10)
                txtwz.Text = dbdr.Item(11)
                txtyx.Text = dbdr.Item(12)
                txtnote.Text = dbdr.Item(13)
                txtjm.Text = dbdr.Item(16)
                ' Items 14 and 15 are FXYE and FQCJE. They are assigned to the numeric controls
                ' after the text fields, out of index order.
                numxye.Value = dbdr.Item(14)
                numqcje.Value = dbdr.Item(15)
            End If
            dbdr.Close()
            dbcon.Close()
            Exit Sub
        Catch ex As Exception
            If dbcon.State = ConnectionState.Open Then dbcon.Close()
            MsgBox("程序运行出错。" & ex.Message, vbInformation, "往来单位管理")
            Exit Sub
        Finally
            If dbcon.State = ConnectionState.Open Then dbcon.Close()
            dbcon.Dispose()
        End Try
    End Sub
End Class
