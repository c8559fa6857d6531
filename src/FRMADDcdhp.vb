' Dialog form that edits one row of the CDHPGL table through OleDb: a record id of 0 means a new
' row is inserted on OK, and any other id loads that row on open and updates it on OK. On load,
' initdata fills the controls from the row and applies an optional status passed to the
' constructor. The status combo's change handler then shows one of four detail groups and resizes
' the form. The amount and rate controls drive change handlers that recompute numtxje and the text
' in txtdx. Button1 and Button2 copy a chosen XIN_WLDW row into two sets of boxes, and Button3
' switches the form to another row found by a partial hphm match.
Imports System.Data.OleDb
Public Class FRMADDcdhp
    ''' <summary>
    ''' Id of the CDHPGL row being edited; 0 selects the insert branch in btnok_Click, and
    ''' Button3_Click can replace it so that later saves go to the found row.
    ''' </summary>
    Private intbillid As Integer
    ''' <summary>
    ''' Optional status text that initdata writes into combozt after loading, overriding the stored
    ''' zt; an empty string leaves the stored value.
    ''' </summary>
    Private strcz As String
    Public Sub New(ByVal parfid As Integer, Optional ByVal parstrcz As String = "")

        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        intbillid = parfid
        strcz = parstrcz
    End Sub
    Private Sub btncancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Only the rate box is validated before saving. On success the form closes; on any error the
    ''' message is shown and the form stays open. The finally block disposes the connection on both
    ''' paths.
    ''' </summary>
    Private Sub btnok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnok.Click
        If IsNumeric(txttxl.Text) = False Then
            MsgBox("请输入正确的贴现率。", MsgBoxStyle.OkOnly, "提示")
            Exit Sub
        End If
        Dim mycn As New OleDbConnection(strsysdata)
        Dim mycm As New OleDbCommand
        mycm.Connection = mycn
        Try
            mycn.Open()
            ' With an id of 0 a new row is inserted; otherwise the row whose fid equals intbillid
            ' is updated with the same set of columns.
            If intbillid = 0 Then
                ' Dates and the two numeric-control values are concatenated into the SQL as #...#
                ' date literals and plain numbers, while text fields use ? placeholders; the
                ' insert names 29 columns but has only 18 placeholders.
                mycm.CommandText = "insert into  CDHPGL(hphm, zrdw, pmje, cprq, dqrq, chupr, chipr, bigje, zhbsr, shoupr, " & _
                "zt, zrr, tsrq, dzrq, txrq, Fhead1, Fhead2, Fcprzh, Fcprfkh, FCprZHc, FCPRKHH, FFKHHH, FFKHDZ, Ftxl, Ftxje,fnote,Fzrr,Ftx,Ftxrq) values(" & _
                "?,?," & numje.Value & ",#" & datecpr.Value.Date.Date.ToString & "#,#" & datedqr.Value.Date.Date.ToString & "#,?,?,"
                mycm.CommandText = mycm.CommandText & "?,?,#" & daterq.Value.Date.Date.ToString & "#,?,#" & datezrrq.Value.Date.Date.ToString & "#,#" & datewt.Value.Date.Date.ToString & "#,#" & datedz.Value.Date.Date.ToString & "#,#" & datetxrq.Value.Date.Date.ToString & "#,?,?,?,?,?,?,?,?,?," & numtxje.Value & ",?,?,"
                ' Ftx is written as -1 or 0, the Access values for true and false. Ftxrq is
                ' written from datetx in both branches, even when the box is unchecked.
                If chktx.Checked = True Then
                    mycm.CommandText = mycm.CommandText & "-1,#" & datetx.Value.Date.Date.ToString & "#)"
                Else
                    mycm.CommandText = mycm.CommandText & "0,#" & datetx.Value.Date.Date.ToString & "#)"
                End If
            Else
                mycm.CommandText = "update  CDHPGL set hphm =?,zrdw =?,pmje=" & numje.Value & ",cprq =#" & datecpr.Value.Date.Date.ToString & "#,dqrq=#" & datedqr.Value.Date.Date.ToString & "#,chupr=?,chipr =?,bigje =?,zhbsr =?,shoupr =#" & daterq.Value.Date.Date.ToString & "#,zt =?,zrr =#" & datezrrq.Value.Date.Date.ToString & "#,tsrq =#" & datewt.Value.Date.Date.ToString & "#,dzrq =#" & datedz.Value.Date.Date.ToString & "#,txrq =#" & datetxrq.Value.Date.Date.ToString & "#,Fhead1=?,Fhead2 =?,Fcprzh =?,Fcprfkh =?,FCprZHc =?,FCPRKHH =?,FFKHHH =?,FFKHDZ =?,Ftxl =?,Ftxje =" & numtxje.Value & ",fnote =?,Fzrr =?,"
                If chktx.Checked = True Then
                    mycm.CommandText = mycm.CommandText & "Ftx =-1,Ftxrq =#" & datetx.Value.Date.Date.ToString & "# "
                Else
                    mycm.CommandText = mycm.CommandText & "Ftx =0,Ftxrq =#" & datetx.Value.Date.Date.ToString & "# "
                End If
                mycm.CommandText = mycm.CommandText & " where (fid = " & intbillid & ")"
            End If
            ' OleDb binds ? placeholders by position, not by name, so these 18 additions must stay
            ' in the same order as the ? marks in both the insert and the update text; the @ names
            ' are only labels. A new text column needs its parameter added at the matching
            ' position.
            mycm.Parameters.AddWithValue("@hphm", txtnum.Text)
            mycm.Parameters.AddWithValue("@zrdw", txtdfdw.Text)
            mycm.Parameters.AddWithValue("@chupr", txtcpr.Text)
            mycm.Parameters.AddWithValue("@chipr", txtcprc.Text)
            mycm.Parameters.AddWithValue("@bigje", txtdx.Text)
            mycm.Parameters.AddWithValue("@zhbsr", txtbsr.Text)
            mycm.Parameters.AddWithValue("@zt", combozt.Text)
            mycm.Parameters.AddWithValue("@Fhead1", txthead.Text)
            mycm.Parameters.AddWithValue("@Fhead2", txthead2.Text)
            mycm.Parameters.AddWithValue("@Fcprzh", txtzh.Text)
            mycm.Parameters.AddWithValue("@Fcprfkh", txtfkh.Text)
            mycm.Parameters.AddWithValue("@FCprZHc", txtcprzh.Text)
            mycm.Parameters.AddWithValue("@FCPRKHH", txtcprkhh.Text)
            mycm.Parameters.AddWithValue("@FFKHHH", txtfkhc.Text)
            mycm.Parameters.AddWithValue("@FFKHDZ", txtdz.Text)
            ' CDbl is reached only after the IsNumeric check at the top, so the rate is stored as
            ' a number, e.g. "0.05" becomes 0.05.
            mycm.Parameters.AddWithValue("@Ftxl", CDbl(txttxl.Text))
            mycm.Parameters.AddWithValue("@fnote", txtzy.Text)
            mycm.Parameters.AddWithValue("@Fzrr", txtzrr.Text)
            mycm.ExecuteNonQuery()
            mycn.Close()
            Me.Close()
        Catch myex As Exception
            If mycn.State = ConnectionState.Open Then mycn.Close()
            MsgBox(myex.Message, MsgBoxStyle.OkOnly, "提示")
        Finally
            If mycn.State = ConnectionState.Open Then mycn.Close()
            mycn.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' All loading lives in initdata so that Button3_Click can reuse it after changing intbillid.
    ''' </summary>
    Private Sub FRMADDYHRJZ_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call initdata()
    End Sub
    ''' <summary>
    ''' Reads the row with fid = intbillid into the controls. If no row matches, the controls keep
    ''' their current values and only the status handling after the reader runs.
    ''' </summary>
    Private Sub initdata()
        Dim mycn As New OleDbConnection(strsysdata)
        Dim mycm As New OleDbCommand
        mycm.Connection = mycn
        Try
            mycn.Open()
            mycm.CommandText = " select fid ,hphm, zrdw, pmje, cprq, dqrq, chupr, chipr, bigje, zhbsr, shoupr, " & _
            "zt, zrr,  tsrq, dzrq, txrq, Fhead1, Fhead2, Fcprzh, Fcprfkh, FCprZHc, FCPRKHH, FFKHHH, FFKHDZ, Ftxl, Ftxje,fnote,Fzrr,ftx,ftxrq from CDHPGL where fid =" & intbillid
            Dim myReader As OleDbDataReader = mycm.ExecuteReader
            If myReader.Read Then
                txtnum.Text = myReader("hphm")
                txtdfdw.Text = myReader("zrdw")
                ' Assigning numje fires numje_ValueChanged, which rewrites txtdx and numtxje. The
                ' stored bigje and Ftxje are assigned further down, so they win over those
                ' computed values; keep those loads after this line.
                numje.Value = myReader("pmje")
                If Not IsDBNull(myReader("cprq")) Then datecpr.Value = myReader("cprq")

                If Not IsDBNull(myReader("dqrq")) Then datedqr.Value = myReader("dqrq")
                If Not IsDBNull(myReader("chupr")) Then txtcpr.Text = myReader("chupr")
                If Not IsDBNull(myReader("chipr")) Then txtcprc.Text = myReader("chipr")
                txtdx.Text = IIf(IsDBNull(myReader("bigje")), "", myReader("bigje"))
                txtbsr.Text = IIf(IsDBNull(myReader("zhbsr")), "", myReader("zhbsr"))
                ' A null date falls back to today rather than keeping the picker's previous value.
                daterq.Value = IIf(IsDBNull(myReader("shoupr")), Now.Date, myReader("shoupr"))
                combozt.Text = myReader("zt")


                ' Every status's date and the transferor are loaded, because the update writes
                ' them all back.
                txtzrr.Text = IIf(IsDBNull(myReader("Fzrr")), "", myReader("Fzrr"))
                datezrrq.Value = IIf(IsDBNull(myReader("zrr")), Now.Date, myReader("zrr"))
                datewt.Value = IIf(IsDBNull(myReader("tsrq")), Now.Date, myReader("tsrq"))
                datetxrq.Value = IIf(IsDBNull(myReader("txrq")), Now.Date, myReader("txrq"))
                datedz.Value = IIf(IsDBNull(myReader("dzrq")), Now.Date, myReader("dzrq"))

                ' Setting txttxl fires txttxl_TextChanged, which recomputes numtxje from numje;
                ' the next line then overwrites it with the stored Ftxje.
                If Not IsDBNull(myReader("Ftxl")) Then txttxl.Text = myReader("Ftxl")
                If Not IsDBNull(myReader("Ftxje")) Then numtxje.Value = myReader("Ftxje")
                If Not IsDBNull(myReader("fhead1")) Then txthead.Text = myReader("fhead1")
                If Not IsDBNull(myReader("fhead2")) Then txthead2.Text = myReader("fhead2")
                If Not IsDBNull(myReader("Fcprzh")) Then txtzh.Text = myReader("Fcprzh")
                If Not IsDBNull(myReader("Fcprfkh")) Then txtfkh.Text = myReader("Fcprfkh")
                txtcprzh.Text = IIf(IsDBNull(myReader("FCprZHc")), "", myReader("FCprZHc"))
                txtcprkhh.Text = IIf(IsDBNull(myReader("FCPRKHH")), "", myReader("FCPRKHH"))
                txtfkhc.Text = IIf(IsDBNull(myReader("FFKHHH")), "", myReader("FFKHHH"))
                txtdz.Text = IIf(IsDBNull(myReader("FFKHDZ")), "", myReader("FFKHDZ"))
                txtzy.Text = IIf(IsDBNull(myReader("fnote")), "", myReader("fnote"))

                ' datetx is loaded only when the flag is set, so an unchecked row keeps the
                ' picker's current value, which btnok_Click still writes back to Ftxrq.
                If Not IsDBNull(myReader("ftx")) Then
                    chktx.Checked = myReader("ftx")
                    If chktx.Checked = True Then
                        If Not IsDBNull(myReader("ftxrq")) Then datetx.Value = myReader("ftxrq")
                    End If

                End If
            End If
            myReader.Close()
            mycn.Close()
            ' Runs after the reader closes, whether or not a row matched. Setting the text fires
            ' ComboBox1_SelectedIndexChanged, which shows the matching group and sets the form
            ' height.
            If Not strcz = "" Then combozt.Text = strcz
            ' A new bill starts as 可用.
            If combozt.SelectedIndex < 0 Then combozt.SelectedIndex = 0

        Catch myex As Exception
            If mycn.State = ConnectionState.Open Then mycn.Close()
            MsgBox("程序运行出错。" & myex.Message, MsgBoxStyle.Information, "现金日记账")
        Finally
            If mycn.State = ConnectionState.Open Then mycn.Close()
            mycn.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Hides all four detail groups, then shows the one for the chosen status and switches the form
    ''' between the compact height 460 and the taller 519.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles combozt.SelectedIndexChanged
        ' Setting SelectedIndex here raises this event again, and that nested call does the group
        ' and height work for item 0.
        If combozt.SelectedIndex < 0 Then combozt.SelectedIndex = 0
        grouptx.Visible = False : groupzr.Visible = False : gropwt.Visible = False : groupdz.Visible = False
        Select Case combozt.Text
            Case "转让"
                ' The height grows only when it is exactly 460, the size set by Case Else, so
                ' moving between two of these four statuses keeps 519.
                If Me.Height = 460 Then Me.Height = 519

                groupzr.Visible = True

            Case "托收"
                If Me.Height = 460 Then Me.Height = 519
                gropwt.Visible = True
            Case "贴现"
                If Me.Height = 460 Then Me.Height = 519
                grouptx.Visible = True
            Case "到账"
                If Me.Height = 460 Then Me.Height = 519
                groupdz.Visible = True
            Case Else
                If Not Me.Height = 460 Then Me.Height = 460
        End Select
    End Sub

    ''' <summary>
    ''' Each text change recomputes numtxje as numje / (1 + rate). With numje 10000 and text 0.05
    ''' this gives 10000 / 1.05 ≈ 9523.81, while text 5 gives 10000 / 6 ≈ 1666.67. Non-numeric text,
    ''' including an emptied box, shows the message on each change and leaves numtxje unchanged.
    ''' </summary>
    Private Sub txttxl_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txttxl.TextChanged
        If IsNumeric(txttxl.Text) = False Then
            MsgBox("请输入数值型数据。", MsgBoxStyle.OkOnly, "提示")
            Exit Sub
        End If
        numtxje.Value = numje.Value / (1 + txttxl.Text)
    End Sub

    Private Sub numje_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numje.ValueChanged
        ' Keeps txtdx in step with the amount. numtxje is recomputed only when the rate text is
        ' numeric, so an invalid rate leaves it unchanged without a message.
        txtdx.Text = Module1.NumToChinese(numje.Value)
        If IsNumeric(txttxl.Text) Then numtxje.Value = numje.Value / (1 + txttxl.Text)
    End Sub

    ''' <summary>
    ''' Opens FRMCUSTsel and, on OK, copies FMC, FYHZH and FKHH of the chosen XIN_WLDW row into
    ''' txtcpr, txtzh and txtfkh. Database errors are caught and dropped without a message.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim mysysfrm As New FRMCUSTsel
        If mysysfrm.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim intcustid As Integer
            intcustid = mysysfrm.custid
            Dim mycn As New OleDbConnection(strsysdata)
            Dim mycm As New OleDbCommand
            mycm.Connection = mycn
            Try
                mycn.Open()
                mycm.CommandText = "SELECT XIN_WLDW.fid, XIN_WLDW.FMC, XIN_WLDW.FKHH, XIN_WLDW.FYHZH " & _
                                  "FROM XIN_WLDW where fid =" & intcustid
                Dim myreader As OleDbDataReader = mycm.ExecuteReader
                If myreader.Read Then
                    txtcpr.Text = myreader("fmc")
                    txtzh.Text = myreader("FYHZH")
                    txtfkh.Text = myreader("FKHH")
                End If
                myreader.Close()
                mycn.Close()
            Catch myex As Exception
            Finally
                If mycn.State = ConnectionState.Open Then mycn.Close()
                mycn.Dispose()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Same lookup as Button1_Click, but it fills the second set of boxes (txtcprc, txtcprzh,
    ''' txtcprkhh); keep the two queries in step when changing either.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim mysysfrm As New FRMCUSTsel
        If mysysfrm.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim intcustid As Integer
            intcustid = mysysfrm.custid
            Dim mycn As New OleDbConnection(strsysdata)
            Dim mycm As New OleDbCommand
            mycm.Connection = mycn
            Try
                mycn.Open()
                mycm.CommandText = "SELECT XIN_WLDW.fid, XIN_WLDW.FMC, XIN_WLDW.FKHH, XIN_WLDW.FYHZH" & _
                                  " FROM XIN_WLDW where fid =" & intcustid
                Dim myreader As OleDbDataReader = mycm.ExecuteReader
                If myreader.Read Then
                    txtcprc.Text = myreader("fmc")
                    txtcprzh.Text = myreader("FYHZH")
                    txtcprkhh.Text = myreader("FKHH")
                End If
                myreader.Close()
                mycn.Close()
            Catch myex As Exception
            Finally
                If mycn.State = ConnectionState.Open Then mycn.Close()
                mycn.Dispose()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Finds a bill by part of its hphm, makes it the record being edited and reloads the form from
    ''' it. Errors are caught silently.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If txtsel.Text = "" Then
            MsgBox("请输入票据号码。", MsgBoxStyle.OkOnly, "提示")
            Exit Sub
        End If
        Dim mycn As New OleDbConnection(strsysdata)
        Dim mycm As New OleDbCommand
        mycm.Connection = mycn
        Try
            mycn.Open()
            mycm.CommandText = "SELECT CDHPGL.Fid " & _
                               "FROM CDHPGL where hphm like ?"
            ' The % wildcards on both sides make this a substring match; for example, 123 matches
            ' any hphm that contains 123. With no ORDER BY, which of several matches is read first
            ' is up to the database.
            mycm.Parameters.AddWithValue("@hphm", "%" & txtsel.Text & "%")
            Dim myReader As OleDbDataReader = mycm.ExecuteReader
            ' With no match, intbillid stays as it was, so initdata reloads the current row.
            If myReader.Read Then
                intbillid = myReader(0)
            End If
            myReader.Close()
            mycn.Close()
            ' Because intbillid now holds the found id, a form opened with id 0 will update this
            ' row on OK instead of inserting a new one.
            Call initdata()
        Catch myex As Exception

        Finally
            If mycn.State = ConnectionState.Open Then mycn.Close()
            mycn.Dispose()
        End Try
    End Sub
End Class
