' Lists the records of the BookOfAccount table that belong to the account book given to the
' constructor and have book type 2, and lets the user add, edit and delete them. The constructor
' stores the account id, and Load fills the grid through initdata. The add and edit buttons and a
' double-click open the FRMADDqywd dialog with a record fid (0 when adding) and the account id,
' then reload the grid. Delete removes the record by fid and then drops only that grid row,
' without a reload.
Imports System.Data.OleDb
Public Class FRMQYWD
    ''' <summary>
    ''' Account book id that filters the query and is passed to every edit dialog.
    ''' </summary>
    Dim intzh As Integer = 0
    Public Sub New(ByVal parzh As Integer, ByVal parname As String)
        '此调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

        '在 InitializeComponent() 调用之后添加任何初始化。
        intzh = parzh
        Me.Text = Me.Text & "--" & parname
    End Sub
    Private Sub FRMCUST_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Row 0 is the header row and holds no data.
        c1fgcust.Rows(0).HeightDisplay = 30
        initdata("")
    End Sub
    Private Sub initdata(ByVal strwhere As String)
        Dim conn As New OleDbConnection(strsysdata) '新建连接
        Dim myCommand As New OleDbCommand()
        ' Cuts the grid back to the header first, so old rows are gone even if the query fails.
        c1fgcust.Rows.Count = 1
        myCommand.Connection = conn
        Dim MyDataAdapter As New OleDbDataAdapter()
        Dim dt As New DataTable
        Try
            conn.Open()
            ' Columns are copied into the grid by position, so this order must match the grid's
            ' column order. fid comes last so that it lands in the last grid column, where the
            ' handlers read the row key.
            myCommand.CommandText = "SELECT  fdate,FSettleStyle,FChequeID,FSummary,FMoney,FMoneyDirect,fid from BookOfAccount where FAccountBookID =" & intzh & "  and fbooktype =2 order by fid "
            If strwhere <> "" Then
                myCommand.CommandText &= " and " & strwhere
            End If
            MyDataAdapter.SelectCommand = myCommand
            MyDataAdapter.Fill(dt)
            c1fgcust.Rows.Count = 1 + dt.Rows.Count
            conn.Close()
            Dim i As Short
            Dim j As Short
            For i = 0 To dt.Rows.Count - 1
                ' Grid column j takes data column j, so the grid must not have more than the seven
                ' selected columns. With seven, j = 6 copies fid.
                For j = 0 To c1fgcust.Cols.Count - 1
                    c1fgcust.SetData(i + 1, j, dt.Rows(i)(j))
                Next
            Next
        Catch ex As Exception
            If conn.State = ConnectionState.Open Then conn.Close()
            MsgBox("程序运行出错。" & ex.Message, MsgBoxStyle.Information, "常用摘要")
            Exit Sub
        Finally
            ' Also runs after the Exit Sub in Catch, so the connection is always released.
            If conn.State = ConnectionState.Open Then conn.Close()
            conn.Dispose()

        End Try
    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        Select Case e.Button.Tag
            Case "添加"
                ' An id of 0 opens the dialog for a new record.
                Dim frmadd As New FRMADDqywd(0, intzh)
                frmadd.ShowDialog()
                frmadd.Dispose()
                initdata("")
            Case "修改"
                ' The selected row must be a data row whose last cell, fid, is numeric.
                If c1fgcust.Row > 0 AndAlso IsNumeric(c1fgcust(c1fgcust.Row, c1fgcust.Cols.Count - 1)) Then
                    Dim frmadd As New FRMADDqywd(c1fgcust(c1fgcust.Row, c1fgcust.Cols.Count - 1), intzh)
                    frmadd.ShowDialog()
                    frmadd.Dispose()
                    initdata("")
                End If
            Case "删除"
                If c1fgcust.Row >= 1 AndAlso IsNumeric(c1fgcust(c1fgcust.Row, c1fgcust.Cols.Count - 1)) Then
                    Dim conn As New OleDbConnection(strsysdata) '新建连接
                    Dim myCommand As New OleDbCommand()
                    Dim intkey As String = c1fgcust(c1fgcust.Row, c1fgcust.Cols.Count - 1)
                    myCommand.Connection = conn
                    Try
                        If MsgBox("删除确认。", MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes Then
                            conn.Open()
                            myCommand.CommandText = "delete from BookOfAccount where fid =" & intkey
                            myCommand.ExecuteNonQuery()
                            conn.Close()
                            ' Removes the row locally instead of re-querying.
                            c1fgcust.Rows.Remove(c1fgcust.Row)
                        End If
                    Catch ex As Exception
                        If conn.State = ConnectionState.Open Then conn.Close()
                        MsgBox("程序运行出错。" & ex.Message, MsgBoxStyle.Information, "常用摘要")
                        Exit Sub
                    Finally
                        If conn.State = ConnectionState.Open Then conn.Close()
                        conn.Dispose()
                    End Try
                End If
            Case "关闭"
                Me.Close()
        End Select
    End Sub

    ''' <summary>
    ''' Double-clicking a row does the same as the edit button.
    ''' </summary>
    Private Sub c1fgcust_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles c1fgcust.DoubleClick
        If c1fgcust.Row > 0 AndAlso IsNumeric(c1fgcust(c1fgcust.Row, c1fgcust.Cols.Count - 1)) Then
            Dim frmadd As New FRMADDqywd(c1fgcust(c1fgcust.Row, c1fgcust.Cols.Count - 1), intzh)
            frmadd.ShowDialog()
            frmadd.Dispose()
            initdata("")
        End If
    End Sub
End Class
