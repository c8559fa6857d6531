' Shows each currency record (name, symbol, exchange rate and FID) in a grid and lets the user
' add, edit or delete records through the toolbar. initdata reloads the whole grid from the
' CurrencyType table. It runs on load and again after each add or edit dialog closes. Edit and
' delete both read the FID from the last grid column of the selected row. A currency is deleted
' only if no AccountBookInfo row uses it and the user confirms.
Imports System.Data.OleDb
Imports C1.Win.C1FlexGrid


Public Class Frmbz

    Private Sub FRMCUST_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        c1fgcust.Rows(0).HeightDisplay = 30  '设置第1行的高度
        initdata("")
    End Sub

    ''' <summary>
    ''' Fills a DataTable ordered by FID, copies field k-1 into grid column k, and numbers each row
    ''' in column 0. For 3 records the grid gets 4 rows: row 0 is the header and rows 1 to 3 hold
    ''' the data.
    ''' </summary>
    Private Sub initdata(ByVal strwhere As String)
        Dim con As OleDbConnection
        con = New OleDbConnection(strsysdata)
        Dim cmd As OleDbCommand
        cmd = New OleDbCommand
        ' Resetting to the header row before querying means a failed query leaves only the header
        ' showing.
        c1fgcust.Rows.Count = 1
        cmd.Connection = con

        Dim da As OleDbDataAdapter
        da = New OleDbDataAdapter
        Dim dt As DataTable
        dt = New DataTable


        Dim i As Short, k As Short

        Try

            con.Open()
            cmd.CommandText = "SELECT  CurrencyType.CurrencyName, CurrencyType.CurrencySymbol, CurrencyType.ExchangeRate, CurrencyType.FID " & _
                                            "FROM  CurrencyType order by   fid"
            If strwhere <> "" Then
                cmd.CommandText += " and " & strwhere
            End If
 
            da.SelectCommand = cmd
            da.Fill(dt)
            c1fgcust.Rows.Count = dt.Rows.Count + 1
            con.Close()
            For i = 0 To dt.Rows.Count - 1
                For k = 1 To c1fgcust.Cols.Count - 1
                    ' False skips coercion, so cells keep the types the DataTable returned.
                    c1fgcust.SetData(i + 1, k, dt.Rows(i).Item(k - 1), False)
                Next
                c1fgcust(i + 1, 0) = i + 1
            Next
            Exit Sub

        Catch ex As Exception
            If con.State = ConnectionState.Open Then
                con.Close()

            End If
            MsgBox("程序运行出错。" & ex.Message, MsgBoxStyle.Information, "应收应付")
            Exit Sub
        Finally
            If con.State = ConnectionState.Open Then
                con.Close()
            End If
            ' Finally runs even after the Exit Sub in Try or Catch, so the connection is disposed
            ' on every path.
            con.Dispose()

        End Try
    End Sub
    

    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        Dim b As System.Windows.Forms.ToolBarButton
        b = e.Button
        Select Case b.Tag
            Case "添加"
                Dim frmaddtype As FRMADDbz
                ' 0 is passed here, where edit passes the selected row's FID.
                frmaddtype = New FRMADDbz(0)
                frmaddtype.ShowDialog()
                initdata("")
            Case "修改"
                ' Row 0 is the header, and the last-column FID must be numeric before CInt
                ' converts it for the dialog.
                If c1fgcust.Row > 0 AndAlso IsNumeric(c1fgcust(c1fgcust.Row, c1fgcust.Cols.Count - 1)) Then
                    Dim frmaddtype As FRMADDbz
                    frmaddtype = New FRMADDbz(CInt(c1fgcust(c1fgcust.Row, c1fgcust.Cols.Count - 1)))
                    frmaddtype.ShowDialog()
                    initdata("")

                End If
            Case "删除"
                If c1fgcust.Row >= 1 AndAlso IsNumeric(c1fgcust(c1fgcust.Row, c1fgcust.Cols.Count - 1)) Then
                    Dim con As OleDbConnection
                    con = New OleDbConnection(strsysdata)
                    Dim cmd As OleDbCommand
                    cmd = New OleDbCommand
                    Dim n1 As String
                    Dim jge As Boolean = False

                    n1 = CStr(c1fgcust(c1fgcust.Row, c1fgcust.Cols.Count - 1))
                    cmd.Connection = con

                    Try
                        con.Open()
                        cmd.CommandText = "select fid  FROM AccountBookInfo  where FCurrency = ?"
                        ' The FID text is converted to Double for the comparison with FCurrency.
                        cmd.Parameters.AddWithValue("?", CDbl(n1))
                        Dim dr1 As OleDbDataReader
                        dr1 = cmd.ExecuteReader
                        ' A single returned row is enough to mark the currency as in use and block
                        ' the delete.
                        If dr1.Read Then
                            jge = True
                        End If

                        con.Close()
                        If jge = True Then
                            MsgBox("币种 " & c1fgcust(c1fgcust.Row, 1) & "已经使用，不能删除。", MsgBoxStyle.OkOnly, "提示")
                            Exit Sub
                        End If
                        If MsgBox("确定要删除币种 " & c1fgcust(c1fgcust.Row, 1) & "吗？", _
                                MsgBoxStyle.YesNo, _
                                "提示") = MsgBoxResult.Yes Then

                            con.Open()
                            ' The delete reuses the parameter added for the usage check, so both
                            ' statements bind the same FID.
                            cmd.CommandText = "delete from CurrencyType where fid = ?"
                            cmd.ExecuteNonQuery()
                            con.Close()
                            MsgBox("币种 " & c1fgcust(c1fgcust.Row, 1) & " " & "已被删除。", _
                                   MsgBoxStyle.Information, _
                                   "币种设置")
                            ' The grid row is removed directly instead of reloading the grid, so
                            ' the numbers in column 0 of the remaining rows keep their old values.
                            c1fgcust.Rows.Remove(c1fgcust.Row)
                        End If

                        Exit Sub
                    Catch ex As Exception
                        If con.State = ConnectionState.Open Then
                            con.Close()
                        End If

                        MsgBox("程序运行出错。" & ex.Message, MsgBoxStyle.Information, "币种设置")
                        Exit Sub
                    Finally
                        If con.State = ConnectionState.Open Then
                            con.Close()
                        End If
                        con.Dispose()

                    End Try
                End If
            Case "关闭"
                Me.Close()
        End Select
    End Sub

    Private Sub c1fgcust_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles c1fgcust.DoubleClick
        ' Double-clicking a row opens the same edit dialog as the edit button and reloads the grid
        ' afterwards.
        If c1fgcust.Row > 0 AndAlso IsNumeric(c1fgcust(c1fgcust.Row, c1fgcust.Cols.Count - 1)) Then
            Dim frmaddtype As FRMADDbz
            frmaddtype = New FRMADDbz(CInt(c1fgcust(c1fgcust.Row, c1fgcust.Cols.Count - 1)))
            frmaddtype.ShowDialog()
            initdata("")

        End If
    End Sub
End Class
