' Lists the entries of one account book in a grid and lets the user add, edit or delete them. The
' book id comes from the constructor and is kept in intzh. initdata loads the BookOfAccount rows
' for that book, and it is called again after any modal edit dialog closes. Edit and delete both
' find the record by the fid value in the grid's last column.
Option Strict Off
Option Explicit On
Imports System.Data.OleDb
Public Class FRMYHWD
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Account book id used in every query and passed to the edit dialog; it is set only in the
    ''' constructor.
    ''' </summary>
    Dim intzh As Integer = 0
    Public Sub New(ByVal parzh As Integer, ByVal parname As String)
        MyBase.New()
        InitializeComponent()
        intzh = parzh
        Me.Text = Me.Text + "--" + parname
    End Sub
    Private Sub FRMCUST_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.c1fgcust.Rows(0).HeightDisplay = 30
        Call initdata("")
    End Sub


    ''' <summary>
    ''' Resets the grid to its header row, then fills the grid by copying DataTable columns by
    ''' position into grid columns. For example, 5 returned rows give Rows.Count = 6, and data row i
    ''' lands in grid row i+1.
    ''' </summary>
    Private Sub initdata(ByVal strwhere As String)
        '银行未达账
        '进行实例化操作
        Dim myconbasic As New OleDbConnection(main.strsysdata)
        Dim myconcmd As New OleDbCommand
        c1fgcust.Rows.Count = 1
        myconcmd.Connection = myconbasic
        Dim mybanhelpadp As New OleDbDataAdapter
        Dim mydtbanhelp As New DataTable
        Try
            myconbasic.Open()

            ' The column order matters because fid is selected last and the handlers read it from
            ' the grid's last column.
            myconcmd.CommandText = "SELECT  fdate,FSettleStyle,FChequeID,FSummary,FMoney,FMoneyDirect,fid from BookOfAccount where FAccountBookID =" & intzh & " and fbooktype =1 order by fid "
            If strwhere <> "" Then
                myconcmd.CommandText += " and " & strwhere
            End If
            mybanhelpadp.SelectCommand = myconcmd
            mybanhelpadp.Fill(mydtbanhelp)
            c1fgcust.Rows.Count = 1 + mydtbanhelp.Rows.Count
            myconbasic.Close()
            Dim intfor As Short
            Dim intfor1 As Short
            For intfor = 0 To mydtbanhelp.Rows.Count - 1
                For intfor1 = 0 To c1fgcust.Cols.Count - 1
                    ' The last argument is False, so values are stored as they are.
                    c1fgcust.SetData(intfor + 1, intfor1, mydtbanhelp.Rows(intfor).Item(intfor1), False)
                Next
            Next
        Catch sqlexp As Exception
            Dim mysql As Exception
            mysql = sqlexp
            If myconbasic.State = ConnectionState.Open Then myconbasic.Close()
            MsgBox("程序运行出错。" & mysql.Message, MsgBoxStyle.Information, "常用摘要")
        Finally
            If myconbasic.State = ConnectionState.Open Then myconbasic.Close()
            myconbasic.Dispose()
        End Try
    End Sub


    ''' <summary>
    ''' Buttons are dispatched on their Tag text, not their caption.
    ''' </summary>
    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        Select Case e.Button.Tag
            Case "添加"
                ' Passes 0 as the first argument, where edit passes the selected row's fid, then
                ' reloads the grid after the dialog closes.
                Dim obj As New FRMADDYHwd(0, intzh)
                obj.ShowDialog()
                Call initdata("")
            Case "修改"
                ' Row 0 is the header, and a non-numeric fid means there is no record to open.
                If c1fgcust.Row > 0 AndAlso IsNumeric(c1fgcust.Item(c1fgcust.Row, c1fgcust.Cols.Count - 1)) Then
                    Dim obj As New FRMADDYHwd(CInt(c1fgcust.Item(c1fgcust.Row, c1fgcust.Cols.Count - 1)), intzh)
                    obj.ShowDialog()
                    Call initdata("")
                End If
            Case "删除"
                If c1fgcust.Row < 1 OrElse IsNumeric(c1fgcust.Item(c1fgcust.Row, c1fgcust.Cols.Count - 1)) = False Then Exit Sub
                '对银行未达账释放进行定义
                Dim myconbanhelp As New OleDbConnection(main.strsysdata)
                Dim mybanhelpcomm As New OleDbCommand
                Dim varbanfid As String = c1fgcust.Item(c1fgcust.Row, c1fgcust.Cols.Count - 1)
                mybanhelpcomm.Connection = myconbanhelp
                Try
                    If MsgBox("删除确认。", MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes Then
                        myconbanhelp.Open()
                        ' The fid is sent as a parameter rather than joined into the SQL text.
                        mybanhelpcomm.CommandText = "delete from BookOfAccount where fid = ?"
                        mybanhelpcomm.Parameters.AddWithValue("?", CInt(varbanfid))
                        mybanhelpcomm.ExecuteNonQuery()
                        myconbanhelp.Close()
                        ' Only the selected grid row is removed, so the grid is not reloaded from
                        ' the database.
                        c1fgcust.Rows.Remove(c1fgcust.Row)

                    End If
                Catch sqlexp As Exception
                    Dim mysql As Exception
                    mysql = sqlexp
                    If myconbanhelp.State = ConnectionState.Open Then myconbanhelp.Close()
                    MsgBox("程序运行出错。" & mysql.Message, MsgBoxStyle.Information, "常用摘要")
                Finally
                    If myconbanhelp.State = ConnectionState.Open Then myconbanhelp.Close()
                    myconbanhelp.Dispose()
                End Try
            Case "关闭"
                Me.Close()
        End Select
    End Sub

    Private Sub c1fgcust_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles c1fgcust.DoubleClick
        ' Double-click does the same thing as the edit button.
        If c1fgcust.Row > 0 AndAlso IsNumeric(c1fgcust.Item(c1fgcust.Row, c1fgcust.Cols.Count - 1)) Then
            Dim obj As New FRMADDYHwd(CInt(c1fgcust.Item(c1fgcust.Row, c1fgcust.Cols.Count - 1)), intzh)
            obj.ShowDialog()
            Call initdata("")
        End If
    End Sub

End Class
