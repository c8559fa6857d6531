' Lists the account sets kept as subfolders of the data folder under the application's startup
' path and lets the user add, edit or delete them. initdata rebuilds the grid in two passes: it
' first parses each folder name into columns 1, 2 and 7, then opens each folder's data.mdb to read
' four sysparam values into columns 3 to 6. The add, edit and double-click handlers open the
' FRMxzt dialog modally and reload the grid after it closes, and the first load is started by
' Timer1.
Imports System.IO

Public Class frmztgl


    ''' <summary>
    ''' Row 0 is the header, so only a data row opens the dialog, and it gets that row's full folder
    ''' name from column 7.
    ''' </summary>
    Private Sub c1fg1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles c1fg1.DoubleClick
        If c1fg1.Row > 0 Then
            Dim a As New FRMxzt(c1fg1(c1fg1.Row, 7))
            a.ShowDialog()
            initdata()
        End If

    End Sub
    ''' <summary>
    ''' If the data folder does not exist yet, it is created and the method returns without touching
    ''' the grid.
    ''' </summary>
    Private Sub initdata()
        Dim dataDir As String
        dataDir = Application.StartupPath & "\data"

        If Not System.IO.Directory.Exists(dataDir) Then
            System.IO.Directory.CreateDirectory(dataDir)
            Return
        End If

        Dim bl As New System.IO.DirectoryInfo(dataDir)
        Dim fi As System.IO.DirectoryInfo()
        Dim strm As String = ""
        Dim i As Integer = 1

        fi = bl.GetDirectories()
        ' Row 0 is the header, so there is one row per folder plus one. With no folders,
        ' GetUpperBound returns -1 and only the header row remains.
        c1fg1.Rows.Count = fi.GetUpperBound(0) + 2
        For i = 0 To fi.GetUpperBound(0)
            strm = fi(i).Name
            Dim b() As String
            ' The first underscore part fills column 1, and the text between the first and last "_"
            ' column 2. The full folder name goes in column 7 so the database path below can be rebuilt.
            b = strm.Split("_"c)
            c1fg1.SetData(i + 1, 1, b(0))
            If b.Length > 2 Then
                ' For "A_B_C_D", b(0) is "A" and the last "_" is at index 5, so the substring
                ' starts at 2 with length 5-1-1 = 3, giving "B_C".
                c1fg1.SetData(i + 1, 2, strm.Substring(b(0).Length + 1, strm.LastIndexOf("_"c) - b(0).Length - 1))
            ElseIf b.Length > 1 Then
                c1fg1.SetData(i + 1, 2, b(1))
            End If
            c1fg1.SetData(i + 1, 7, strm)
        Next

        ' One connection and command are reused for every row. The connection string is replaced
        ' with that row's data.mdb path before each Open.
        Dim conn As New System.Data.OleDb.OleDbConnection(main.strsysdatasys)
        Dim comm As New OleDb.OleDbCommand
        comm.Connection = conn

        Try
            For i = 1 To c1fg1.Rows.Count - 1

                dataDir = Application.StartupPath & "\data\" & c1fg1(i, 7) & "\data.mdb"
                dataDir = "Provider=Microsoft.jet.oledb.4.0;Data Source=""" & dataDir & """"

                Dim dr As System.Data.OleDb.OleDbDataReader
                conn.ConnectionString = dataDir
                ' The whole loop is in one Try, so a folder whose database cannot be opened stops
                ' the rest of the rows and shows the message. Rows already read keep their values.
                conn.Open()

                ' Parameters fid 12 to 15 go to columns 3 to 6. If a query returns no record, that
                ' cell is left unchanged.
                comm.CommandText = "select fvalue from  sysparam  where fid =12"
                dr = comm.ExecuteReader()
                If dr.Read Then
                    c1fg1.SetData(i, 3, dr(0))
                End If
                dr.Close()


                comm.CommandText = "select fvalue from  sysparam  where fid =13"
                dr = comm.ExecuteReader()
                If dr.Read Then
                    c1fg1.SetData(i, 4, dr(0))
                End If
                dr.Close()

                comm.CommandText = "select fvalue from  sysparam  where fid =14"
                dr = comm.ExecuteReader()
                If dr.Read Then
                    c1fg1.SetData(i, 5, dr(0))
                End If
                dr.Close()

                comm.CommandText = "select fvalue from  sysparam  where fid =15"
                dr = comm.ExecuteReader()
                If dr.Read Then
                    c1fg1.SetData(i, 6, dr(0))
                End If
                dr.Close()

                conn.Close()
            Next i
        Catch ex As Exception
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
            MsgBox("程序运行出错。" & ex.Message, MsgBoxStyle.Information Or MsgBoxStyle.OkOnly, "帐套管理")
        Finally
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
            conn.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' The timer is disabled first so the grid is loaded only once.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        initdata()
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        ' An empty folder name is passed here, unlike the edit handlers, which pass column 7.
        Dim a As New FRMxzt("")
        a.ShowDialog()
        initdata()
    End Sub

    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        If c1fg1.Row > 0 Then
            Dim a As New FRMxzt(c1fg1(c1fg1.Row, 7))
            a.ShowDialog()
            initdata()
        End If

    End Sub

    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        Dim settingsDir As String
        If c1fg1.Row >= 1 Then
            If MsgBox("要删除帐套" & c1fg1(c1fg1.Row, 1) & "_" & c1fg1(c1fg1.Row, 2) & "吗?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "帐套管理") = MsgBoxResult.Yes Then
                ' The folder name is taken from column 7, and the recursive delete
                ' also removes the set's database. The row is removed even if no folder was found.
                settingsDir = Application.StartupPath & "\data\" & c1fg1(c1fg1.Row, 7)
                If System.IO.Directory.Exists(settingsDir) = True Then
                    System.IO.Directory.Delete(settingsDir, True)
                End If
                ' Only the grid row is removed here, and the grid is not reloaded from disk.
                c1fg1.Rows.Remove(c1fg1.Row)
            End If
        End If

    End Sub

    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        Me.Close()

    End Sub

    Private Sub frmztgl_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub


  
End Class
