''' <summary>
''' A dialog for picking either a range of two periods or a range of two dates, returned to the
''' caller as a comma-separated string in strreturn. The constructor can take a string in that same
''' format, and the timer applies it after Load, so it overrides the current-month defaults set
''' there. The radio handler shows only the controls that belong to the chosen mode. OK sets
''' DialogResult to OK and Cancel sets it to Cancel; the caller should read strreturn only after OK.
''' </summary>
Public Class FRMxjllsel
    Dim dtzh As New DataTable
    Dim flaginitdata As Boolean
    Dim shortperiod As Short

    Public strreturn As String
    Dim strsel As String = ""
    Sub New(ByVal parstrsel As String)
        ' 此调用是 Windows 窗体设计器所必需的。
        InitializeComponent()
        strsel = parstrsel
        ' 在 InitializeComponent() 调用之后添加任何初始化。
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        strreturn = ""
        If radioperiod.Checked Then
            ' Indexes are stored one-based, so indexes 2 and 4 give "0,3,5,", with a trailing
            ' comma.
            strreturn = strreturn & "0," & comboperiod.SelectedIndex + 1 & "," & comboperiod2.SelectedIndex + 1 & ","
        Else
            ' The dates become text using the current culture, and the timer reads them back with
            ' CDate under that same culture.
            strreturn = strreturn & "1," & CDate(daterq.Value.Date) & "," & CDate(daterq2.Value.Date) & ","

        End If
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub combolx_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub

    Private Sub FRMADDDEPT_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Each combo needs at least as many entries as the current month number, or this
        ' assignment throws.
        comboperiod.SelectedIndex = Now.Date.Month - 1
        comboperiod2.SelectedIndex = Now.Date.Month - 1
    End Sub


    ''' <summary>
    ''' Both radio buttons share this handler, and it reads only radioperiod, so the result is the
    ''' same whichever button raised the event.
    ''' </summary>
    Private Sub radioperiod_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radioperiod.CheckedChanged, radiorq.CheckedChanged
        comboperiod.Visible = radioperiod.Checked
        comboperiod2.Visible = radioperiod.Checked
        daterq.Visible = Not radioperiod.Checked
        daterq2.Visible = Not radioperiod.Checked
    End Sub

    ''' <summary>
    ''' Fires once after Load, so the passed selection ("0,from,to," or "1,date,date,") overrides the defaults.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        If strsel = "" Then Exit Sub
        Dim vararr As String() = strsel.Split(",")
        ' The first field is compared as a number, so any value other than 0 selects date mode;
        ' indexes subtract 1 to undo the one-based values.
        If vararr(0) = 0 Then
            radioperiod.Checked = True
            comboperiod.SelectedIndex = vararr(1) - 1
            comboperiod2.SelectedIndex = vararr(2) - 1
        Else
            radiorq.Checked = True
            daterq.Value = CDate(vararr(1))
            daterq2.Value = CDate(vararr(2))
        End If
    End Sub
End Class
