' Edits one print-settings row of table XIN_PRINTSYS, chosen by the fid passed to the constructor.
' On load, intdata reads that row into the numeric margin and row-count controls, the six text
' boxes and the checkbox. Entering a text box records it in shenter, so each token button appends
' its bracketed token to the last box the user entered. OK inserts a new row if the load found
' none (nowfid still 0), otherwise it updates the row that was read, and then closes with
' DialogResult.OK.
Imports System.Data.OleDb

Public Class FRMdysz
    ''' <summary>
    ''' Key of the row to load, set once by the constructor; the insert branch also uses it as the
    ''' new row's fid.
    ''' </summary>
    Dim intfid As Integer
    ''' <summary>
    ''' Stays 0 until intdata finds a matching row, then holds that fid; btnok_Click chooses insert
    ''' when it is 0 and update when it is not.
    ''' </summary>
    Dim nowfid As Integer = 0
    ''' <summary>
    ''' Which text box (1–6) was entered last; 0 until one is entered, so the token buttons do
    ''' nothing before that. Clicking a button does not reset it, which keeps the last entered box
    ''' as the target.
    ''' </summary>
    Dim shenter As Int16 = 0
    Public Sub New(ByVal parfid As Integer)

        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        intfid = parfid
    End Sub

    ''' <summary>
    ''' Token buttons share one pattern: append a fixed bracketed token to the end of the box
    ''' selected by shenter, with no check for duplicates, so two clicks add the token twice.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Select Case shenter
            Case 1
                txt1.Text = txt1.Text & "[页号]"
            Case 2
                txt2.Text = txt2.Text & "[页号]"
            Case 3
                txt3.Text = txt3.Text & "[页号]"
            Case 4
                txt4.Text = txt4.Text & "[页号]"
            Case 5
                txt5.Text = txt5.Text & "[页号]"
            Case 6
                txt6.Text = txt6.Text & "[页号]"
            Case Else
                Exit Sub
        End Select
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Select Case shenter
            Case 1
                txt1.Text = txt1.Text & "[日期]"
            Case 2
                txt2.Text = txt2.Text & "[日期]"
            Case 3
                txt3.Text = txt3.Text & "[日期]"
            Case 4
                txt4.Text = txt4.Text & "[日期]"
            Case 5
                txt5.Text = txt5.Text & "[日期]"
            Case 6
                txt6.Text = txt6.Text & "[日期]"
            Case Else
                Exit Sub
        End Select
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Select Case shenter
            Case 1
                txt1.Text = txt1.Text & "[时间]"
            Case 2
                txt2.Text = txt2.Text & "[时间]"
            Case 3
                txt3.Text = txt3.Text & "[时间]"
            Case 4
                txt4.Text = txt4.Text & "[时间]"
            Case 5
                txt5.Text = txt5.Text & "[时间]"
            Case 6
                txt6.Text = txt6.Text & "[时间]"
            Case Else
                Exit Sub
        End Select
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Select Case shenter
            Case 1
                txt1.Text = txt1.Text & "[总页数]"
            Case 2
                txt2.Text = txt2.Text & "[总页数]"
            Case 3
                txt3.Text = txt3.Text & "[总页数]"
            Case 4
                txt4.Text = txt4.Text & "[总页数]"
            Case 5
                txt5.Text = txt5.Text & "[总页数]"
            Case 6
                txt6.Text = txt6.Text & "[总页数]"
            Case Else
                Exit Sub
        End Select
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Select Case shenter
            Case 1
                txt1.Text = txt1.Text & "[表名]"
            Case 2
                txt2.Text = txt2.Text & "[表名]"
            Case 3
                txt3.Text = txt3.Text & "[表名]"
            Case 4
                txt4.Text = txt4.Text & "[表名]"
            Case 5
                txt5.Text = txt5.Text & "[表名]"
            Case 6
                txt6.Text = txt6.Text & "[表名]"
            Case Else
                Exit Sub
        End Select
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Select Case shenter
            Case 1
                txt1.Text = txt1.Text & "[单位名称]"
            Case 2
                txt2.Text = txt2.Text & "[单位名称]"
            Case 3
                txt3.Text = txt3.Text & "[单位名称]"
            Case 4
                txt4.Text = txt4.Text & "[单位名称]"
            Case 5
                txt5.Text = txt5.Text & "[单位名称]"
            Case 6
                txt6.Text = txt6.Text & "[单位名称]"
            Case Else
                Exit Sub
        End Select
    End Sub

    ''' <summary>
    ''' Loads the stored values before the form is shown, so an existing row's settings appear as
    ''' the starting point.
    ''' </summary>
    Private Sub FRMdysz_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call intdata()
    End Sub

    ''' <summary>
    ''' Opens its own connection from strsysdata, reads at most one row and maps columns by ordinal
    ''' position, so the order of the SELECT list must match the indexes used below.
    ''' </summary>
    Private Sub intdata()
        Dim cnSYSdata As New OleDbConnection(strsysdata)
        Dim cmdSYSdata As New OleDbCommand()
        cmdSYSdata.Connection = cnSYSdata
        Try
            cnSYSdata.Open()
            ' The numeric fid is concatenated into the query. Ordinal 0 is Fid and is not read
            ' back into any control.
            cmdSYSdata.CommandText = "SELECT XIN_PRINTSYS.Fid, XIN_PRINTSYS.Ftop, XIN_PRINTSYS.Fbottom, XIN_PRINTSYS.Fleft, XIN_PRINTSYS.Fright, XIN_PRINTSYS.Frowcount, XIN_PRINTSYS.Fm1, XIN_PRINTSYS.Fm2, XIN_PRINTSYS.Fm3, XIN_PRINTSYS.Fj1, XIN_PRINTSYS.Fj2, XIN_PRINTSYS.Fj3,XIN_PRINTSYS.F6 FROM XIN_PRINTSYS where fid = " & intfid
            Dim drSYSdata As OleDbDataReader = cmdSYSdata.ExecuteReader
            ' With no matching row, every control keeps its designer default and nowfid stays 0,
            ' so the next save becomes an insert with fid = intfid.
            If drSYSdata.Read Then
                nowfid = intfid
                numtop.Value = drSYSdata(1)
                numbottom.Value = drSYSdata(2)
                numleft.Value = drSYSdata(3)
                numright.Value = drSYSdata(4)
                numrows.Value = drSYSdata(5)
                txt1.Text = drSYSdata(6)
                txt2.Text = drSYSdata(7)
                txt3.Text = drSYSdata(8)
                txt4.Text = drSYSdata(9)
                txt5.Text = drSYSdata(10)
                txt6.Text = drSYSdata(11)
                ' Column F6 is inverted into the checkbox: 0 means checked. For example, a stored
                ' 1 leaves it unchecked, and btnok_Click writes 1 back through the same IIf
                ' mapping.
                If drSYSdata(12) = 0 Then
                    chkzx.Checked = True
                Else
                    chkzx.Checked = False
                End If
            End If
            drSYSdata.Close()
            cnSYSdata.Close()
        Catch ex As Exception
            ' On failure the message is shown and the form stays open with whatever controls were
            ' already filled before the error.
            If cnSYSdata.State = ConnectionState.Open Then cnSYSdata.Close()
            MessageBox.Show(ex.Message)
        Finally
            ' Runs on both paths; the state check avoids closing twice after the Try or Catch has
            ' already closed the connection.
            If cnSYSdata.State = ConnectionState.Open Then cnSYSdata.Close()
            cnSYSdata.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Saves all controls in one statement. Margins, row count and the F6 flag are written into the
    ''' SQL text, and the six text values are passed as parameters.
    ''' </summary>
    Private Sub btnok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnok.Click
        Dim cnSYSdata As New OleDbConnection(strsysdata)
        Dim cmdSYSdata As New OleDbCommand()
        cmdSYSdata.Connection = cnSYSdata
        Try
            cnSYSdata.Open()
            Dim sql As String = ""
            ' nowfid decides the statement: for example, after loading fid 5, nowfid is 5 and the
            ' update targets fid = 5; if nothing was loaded, a row with intfid is inserted.
            If nowfid = 0 Then
                ' The six ? markers fill fm1, fm2, fm3, fj1, fj2 and fj3 in that order.
                sql = "insert into XIN_PRINTSYS(fid,ftop,fbottom,fleft,fright,Frowcount,fm1,fm2,fm3,fj1,fj2,fj3,f6) values(" & intfid & "," & numtop.Value & "," & numbottom.Value & "," & numleft.Value & "," & numright.Value & "," & numrows.Value & ",?,?,?,?,?,?," & IIf(chkzx.Checked, 0, 1) & ")"
            Else
                ' The update does not change fid. Its ? markers appear in the same fm1…fj3 order
                ' as in the insert, so one set of parameters serves both statements.
                sql = "update  XIN_PRINTSYS set Frowcount =" & numrows.Value & ",ftop =" & numtop.Value & ",fbottom =" & numbottom.Value & ",fleft =" & numleft.Value & ",fright =" & numright.Value & ",fm1=?,fm2 =?,fm3 =?,fj1= ?,fj2 =?,fj3=?,f6=" & IIf(chkzx.Checked, 0, 1) & " where fid =" & nowfid
            End If
            cmdSYSdata.CommandText = sql
            ' OleDb binds ? markers by position and ignores these names, so the order of the
            ' AddWithValue calls must match the marker order in both SQL strings.
            cmdSYSdata.Parameters.AddWithValue("@fm1", txt1.Text)
            cmdSYSdata.Parameters.AddWithValue("@fm2", txt2.Text)
            cmdSYSdata.Parameters.AddWithValue("@fm3", txt3.Text)
            cmdSYSdata.Parameters.AddWithValue("@fj1", txt4.Text)
            cmdSYSdata.Parameters.AddWithValue("@fj2", txt5.Text)
            cmdSYSdata.Parameters.AddWithValue("@fj3", txt6.Text)
            cmdSYSdata.ExecuteNonQuery()
            cnSYSdata.Close()
            ' Reached only after ExecuteNonQuery succeeds. A failed save is reported by the
            ' Catch, and the dialog stays open.
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Catch ex As Exception
            If cnSYSdata.State = ConnectionState.Open Then cnSYSdata.Close()
            MessageBox.Show(ex.Message)
        Finally
            If cnSYSdata.State = ConnectionState.Open Then cnSYSdata.Close()
            cnSYSdata.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Closes without writing anything to the database; the caller can tell a cancel from a save by
    ''' the DialogResult.
    ''' </summary>
    Private Sub btncancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Each Enter handler only records which box is the target for the token buttons; none of them
    ''' changes the text.
    ''' </summary>
    Private Sub txt1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt1.Enter
        shenter = 1
    End Sub

    Private Sub txt2_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt2.Enter
        shenter = 2
    End Sub

    Private Sub txt3_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt3.Enter
        shenter = 3
    End Sub

    Private Sub txt4_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt4.Enter
        shenter = 4
    End Sub

    Private Sub txt5_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt5.Enter
        shenter = 5
    End Sub

    Private Sub txt6_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt6.Enter
        shenter = 6
    End Sub

    ''' <summary>
    ''' Works like the other token buttons, but appends the account-set-name token to the box
    ''' selected by shenter.
    ''' </summary>
    Private Sub btnzt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnzt.Click
        Select Case shenter
            Case 1
                txt1.Text = txt1.Text & "[账套名称]"
            Case 2
                txt2.Text = txt2.Text & "[账套名称]"
            Case 3
                txt3.Text = txt3.Text & "[账套名称]"
            Case 4
                txt4.Text = txt4.Text & "[账套名称]"
            Case 5
                txt5.Text = txt5.Text & "[账套名称]"
            Case 6
                txt6.Text = txt6.Text & "[账套名称]"
            Case Else
                Exit Sub
        End Select
    End Sub
End Class
