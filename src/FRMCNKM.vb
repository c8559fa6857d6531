' Lists the rows of the CODE table in a grid and lets the user add, edit or delete them from a
' toolbar or by double-clicking. Every path that changes data runs through FRMADDkm or a delete
' query and then refills the grid, except delete, which drops the grid row directly. Each of these
' paths takes the record id from the last grid column.
Imports System.Data.OleDb
Imports C1.Win.C1FlexGrid
Public Class FRMCNKM

  
	Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

		initdata("")
	End Sub

	Private Sub FRMCUST_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

		' The expression evaluates to 30.03 for the header row's height.
		c1fgcust.Rows(0).HeightDisplay = 30 + 0.001 * 30
		initdata("")

	End Sub
	Private Sub initdata(ByVal strwhere As String)

		Dim dbconn As New OleDbConnection(strsysdata)
		Dim dbcmd As New OleDbCommand
		' Data rows are cleared before the query, so a failed load leaves only the header row.
		c1fgcust.Rows.Count = 1
		dbcmd.Connection = dbconn
		Dim dbadp As New OleDbDataAdapter
		Dim dbtab As New DataTable
		Try
			dbconn.Open()
			dbcmd.CommandText = "select CODE.Fcode,  CODE.Fname,CODE.FID FROM CODE order by   fid"
			Dim i As Short
			If strwhere <> "" Then
				dbcmd.CommandText += " and " & strwhere
			End If
			dbadp.SelectCommand = dbcmd
			dbadp.Fill(dbtab)
			' Row 0 is the header, so 5 records give 6 grid rows.
			c1fgcust.Rows.Count = 1 + dbtab.Rows.Count
			dbconn.Close()
			For i = 0 To dbtab.Rows.Count - 1
				Dim ii As Short
				For ii = 1 To c1fgcust.Cols.Count - 1

					' Grid column ii takes table column ii-1, leaving column 0 free for the
					' running row number.
					c1fgcust.SetData(i + 1, ii, dbtab.Rows(i).Item(ii - 1), False)
				Next ii
				c1fgcust.Item(i + 1, 0) = i + 1
			Next i


		Catch ee As Exception
			Dim a As Exception
			a = ee

			If dbconn.State = ConnectionState.Open Then dbconn.Close()
			MsgBox(a.Message, , "提示")

		Finally
			If dbconn.State = ConnectionState.Open Then dbconn.Close()
			dbconn.Dispose()
		End Try


	End Sub

	Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
		Dim i As Object
		i = e.Button.Tag

		If i = "添加" Then
			' An id of 0 opens the editor for a new record.
			Dim frmadd As New FRMADDkm(0)

			frmadd.ShowDialog()
			frmadd.Dispose()
			initdata("")

		ElseIf i = "修改" Then
			' Editing needs a data row selected and a numeric id in its last column.
			If c1fgcust.Row > 0 AndAlso IsNumeric(c1fgcust.Item(c1fgcust.Row, c1fgcust.Cols.Count - 1)) Then
				Dim frmadd As New FRMADDkm(CInt(c1fgcust.Item(c1fgcust.Row, c1fgcust.Cols.Count - 1)))

				frmadd.ShowDialog()
				frmadd.Dispose()
				initdata("")
			End If
		ElseIf i = "删除" Then
			If c1fgcust.Row < 1 OrElse Not IsNumeric(c1fgcust.Item(c1fgcust.Row, c1fgcust.Cols.Count - 1)) Then Exit Sub
			Dim dbconn As New OleDbConnection(strsysdata)
			Dim dbcmd As New OleDbCommand
			Dim userid As String
			userid = c1fgcust.Item(c1fgcust.Row, c1fgcust.Cols.Count - 1)
			dbcmd.Connection = dbconn
			Try

				If MsgBox("确认要删除科目 " & c1fgcust.Item(c1fgcust.Row, 1) & "吗？", MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes Then

					dbconn.Open()
					dbcmd.CommandText = "delete from CODE where fid = ?"
					' OleDb binds "?" placeholders by position, so the parameter name is not used.
					dbcmd.Parameters.AddWithValue("?", userid)
					dbcmd.ExecuteNonQuery()
					dbconn.Close()
					MsgBox(c1fgcust.Item(c1fgcust.Row, 1) & " 已被删除。", MsgBoxStyle.Information, "提示")

					' The grid row is removed in place instead of reloading the whole table.
					c1fgcust.Rows.Remove(c1fgcust.Row)
				End If
			Catch ee As Exception
				Dim a As Exception
				a = ee
				If dbconn.State = ConnectionState.Open Then dbconn.Close()

				MsgBox(a.Message, , "提示")

			Finally
				If dbconn.State = ConnectionState.Open Then dbconn.Close()
				dbconn.Dispose()
			End Try
		ElseIf i = "关闭" Then
			Me.Close()
		End If
	End Sub
	Private Sub c1fgcust_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c1fgcust.Click

	End Sub

	Private Sub c1fgcust_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles c1fgcust.DoubleClick
		' Same check and reload as the toolbar's edit branch.
		If c1fgcust.Row > 0 AndAlso IsNumeric(c1fgcust.Item(c1fgcust.Row, c1fgcust.Cols.Count - 1)) Then
			Dim frmadd As New FRMADDkm(CInt(c1fgcust.Item(c1fgcust.Row, c1fgcust.Cols.Count - 1)))

			frmadd.ShowDialog()
			frmadd.Dispose()
			initdata("")
		End If

	End Sub
End Class
