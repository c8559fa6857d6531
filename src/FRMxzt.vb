' Creates a new account set or edits an existing one, depending on whether the constructor
' received a folder name. In create mode, the save button checks the inputs and makes the folder
' data\code_name_year under the startup path. It copies the template data.dll into that folder as
' data.mdb and writes five sysparam rows (fid 12 to 16) through a Jet OLE DB connection; on any
' error the new folder is removed. In edit mode, the load handler locks code, name and year, fills
' them from the folder name and the database, and saving goes through updatezc, which rewrites the
' same five rows in place.
Imports System.Data.OleDb
Imports System.IO
Public Class FRMxzt
    ''' <summary>
    ''' Folder name under data of the set being edited; empty means the form creates a new set. Only
    ''' the constructor sets it, and the load and save handlers read it to choose the mode.
    ''' </summary>
    Private strztmc As String = ""
    Public Sub New(ByVal parstrztmc As String)
        ' 此调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        Me.strztmc = parstrztmc
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' The year checks run in both modes.
        If Me.txtnd.Text = "" Then
            MsgBox("请输入账套年度。", MsgBoxStyle.OkOnly, main.strsyssoftname & "出纳通")
            Exit Sub
        End If

        If Not IsNumeric(Me.txtnd.Text) Then
            MsgBox("请输入账套年度（只输入数字）。", MsgBoxStyle.OkOnly, main.strsyssoftname & "出纳通")
            Exit Sub
        End If
        ' CDbl accepts any numeric text, so "2024" passes, "1999" and "10001" are rejected, and a
        ' fraction such as "2024.5" also passes.
        If CDbl(Me.txtnd.Text) < 2000 Or CDbl(Me.txtnd.Text) > 10000 Then
            MsgBox("账套年度超出范围，请重新输入。", MsgBoxStyle.OkOnly, main.strsyssoftname & "出纳通")
            Exit Sub
        End If

        ' Edit mode stops here, so code and name are not checked: they are locked and filled from
        ' the folder name.
        If Me.strztmc <> "" Then
            Call updatezc()
            Exit Sub
        End If
        If Me.txtcode.Text = "" Then
            MsgBox("请输入帐套代码。", MsgBoxStyle.Information, "帐套管理")
            Exit Sub
        End If
        If Me.txtname.Text = "" Then
            MsgBox("请输入帐套路径。", MsgBoxStyle.Information, "帐套管理")
            Exit Sub
        End If

        Dim zcmc As String
        ' Code, name and year are joined with "_". For example, code A1, name Shop and year 2024
        ' give A1_Shop_2024, and the load handler later splits this name back apart.
        zcmc = Me.txtcode.Text & "_" & Me.txtname.Text & "_" & Me.txtnd.Text

        ' A combination whose folder already exists is refused, so an existing data.mdb is not
        ' overwritten. File.Copy below would also throw on an existing file.
        If Directory.Exists(Application.StartupPath & "\data\" & zcmc) Then
            MsgBox("已经存在代码和名称为" & Me.txtcode.Text & " 的账套，请输入一个不存在的代码和名称组合。", MsgBoxStyle.OkOnly, "提示")
            Exit Sub
        End If
        Dim zcfile As String
        zcfile = Application.StartupPath & "\data\" & zcmc & "\data.mdb"
        If Not Directory.Exists(Application.StartupPath & "\data\" & zcmc) Then
            Directory.CreateDirectory(Application.StartupPath & "\data\" & zcmc)
        End If
        ' The path is quoted inside Data Source so the connection string stays valid when the
        ' startup path contains spaces.
        Dim conn As New OleDbConnection("Provider=Microsoft.jet.oledb.4.0;Data Source=""" & zcfile & """")
        Dim comm As New OleDbCommand
        comm.Connection = conn
        Try
            ' The template data.dll becomes data.mdb.
            File.Copy(Application.StartupPath & "\data.dll", zcfile)
            ' The copy must finish before opening, because the connection points at the copied
            ' file.
            conn.Open()
            ' 公司全称 fid=12
            comm.CommandText = "update sysparam set fvalue =? where fid =12"
            ' OleDb binds parameters by position, and the command is reused, so the list is
            ' cleared each time. Otherwise the earlier value would stay first and bind to the ?.
            comm.Parameters.Clear()
            comm.Parameters.AddWithValue("?", txtgsmc.Text)
            comm.ExecuteNonQuery()
            comm.CommandText = "update sysparam set fvalue =? where fid =13"
            comm.Parameters.Clear()
            comm.Parameters.AddWithValue("?", txtdz.Text)
            comm.ExecuteNonQuery()
            comm.CommandText = "update sysparam set fvalue =? where fid =14"
            comm.Parameters.Clear()
            comm.Parameters.AddWithValue("?", txtnd.Text)
            comm.ExecuteNonQuery()
            comm.CommandText = "update sysparam set fvalue =? where fid =15"
            comm.Parameters.Clear()
            ' fid 15 receives today's date from main.nowdate as text in the current culture's
            ' format. Saving an edit overwrites it as well.
            comm.Parameters.AddWithValue("?", main.nowdate.Date.ToString)
            comm.ExecuteNonQuery()
            comm.CommandText = "update sysparam set fvalue =? where fid =16"
            comm.Parameters.Clear()
            comm.Parameters.AddWithValue("?", txtname.Text)
            comm.ExecuteNonQuery()
            conn.Close()

            MsgBox("保存成功。", MsgBoxStyle.Information, "帐套管理")
            Me.Close()
        Catch ex As Exception
            Dim exIndex As Exception = ex
            Dim Msg As String = exIndex.Message
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
            ' A failed creation is rolled back by deleting the whole new folder, including a
            ' partly written data.mdb. The folder was absent at the earlier check, so the delete
            ' removes what this click created.
            If Directory.Exists(Application.StartupPath & "\data\" & zcmc) Then
                Directory.Delete(Application.StartupPath & "\data\" & zcmc, True)
            End If
            MsgBox("程序运行出错。" & Msg, MsgBoxStyle.Information, "帐套管理")
        Finally
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
            conn.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Saves the edit form's values into the existing set's data.mdb. It makes no copy and does no
    ''' rollback, so a failure leaves in place any rows already updated.
    ''' </summary>
    Private Sub updatezc()
        Dim zcmc As String
        ' The folder path is the existing folder name of the set being edited.
        zcmc = Me.strztmc

        Dim zcfile As String
        zcfile = Application.StartupPath & "\data\" & zcmc & "\data.mdb"
        Dim conn As New OleDbConnection("Provider=Microsoft.jet.oledb.4.0;Data Source=""" & zcfile & """")
        Dim comm As New OleDbCommand
        comm.Connection = conn
        Try
            conn.Open()
            ' 公司全称 fid=12
            comm.CommandText = "update sysparam set fvalue =? where fid =12"
            comm.Parameters.Clear()
            comm.Parameters.AddWithValue("?", txtgsmc.Text)
            comm.ExecuteNonQuery()
            comm.CommandText = "update sysparam set fvalue =? where fid =13"
            comm.Parameters.Clear()
            comm.Parameters.AddWithValue("?", txtdz.Text)
            comm.ExecuteNonQuery()
            comm.CommandText = "update sysparam set fvalue =? where fid =14"
            comm.Parameters.Clear()
            comm.Parameters.AddWithValue("?", txtnd.Text)
            comm.ExecuteNonQuery()
            comm.CommandText = "update sysparam set fvalue =? where fid =15"
            comm.Parameters.Clear()
            comm.Parameters.AddWithValue("?", main.nowdate.Date.ToString)
            comm.ExecuteNonQuery()
            comm.CommandText = "update sysparam set fvalue =? where fid =16"
            comm.Parameters.Clear()
            comm.Parameters.AddWithValue("?", txtname.Text)
            comm.ExecuteNonQuery()
            conn.Close()
            MsgBox("保存成功。", MsgBoxStyle.Information, "帐套管理")
            Me.Close()
        Catch ex As Exception
            Dim exIndex As Exception = ex
            Dim Msg As String = exIndex.Message
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
            MsgBox("程序运行出错。" & Msg, MsgBoxStyle.Information, "帐套管理")
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
            conn.Dispose()
        End Try
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Cancel closes the form without writing anything.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    ''' <summary>
    ''' This handler does work only in edit mode. Company name, txtdz and year are read from fid 12,
    ''' 13 and 14, and a NULL value leaves that box unchanged. txtname comes from the folder name
    ''' instead.
    ''' </summary>
    Private Sub FRMADDDEPT_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Me.strztmc <> "" Then
            Me.txtcode.Enabled = False
            Me.txtname.Enabled = False
            Me.txtnd.Enabled = False
            ' The folder name is code_name_year. Part 0 is taken as the code and the text between
            ' the first and last "_" as the name, e.g. "A1_Shop_…" gives "A1" and "Shop".
            Dim strzts() As String = strztmc.Split("_"c)
            Me.txtcode.Text = strzts(0)
            If strzts.Length > 2 Then
                ' For A1_My_Shop_2024, the start is 3 and the last "_" is at 10, so the length is
                ' 10-2-1=7, which gives My_Shop. Names that contain "_" therefore come back whole.
                Me.txtname.Text = strztmc.Substring(strzts(0).Length + 1, strztmc.LastIndexOf("_"c) - strzts(0).Length - 1)
            Else
                ' With exactly two parts, such as A1_Shop, the second part is the name.
                Me.txtname.Text = strzts(1)
            End If
            Dim strzt As String = Me.strztmc
            Dim zcfile As String
            zcfile = Application.StartupPath & "\data\" & strzt & "\data.mdb"
            Dim conn As New OleDbConnection("Provider=Microsoft.jet.oledb.4.0;Data Source=""" & zcfile & """")
            Dim comm As New OleDbCommand
            comm.Connection = conn
            Try
                conn.Open()
                ' 公司全称 fid=12
                comm.CommandText = "select fvalue from  sysparam  where fid =12"
                Dim dr As OleDbDataReader = comm.ExecuteReader()
                If dr.Read Then
                    If Not IsDBNull(dr.Item(0)) Then
                        Me.txtgsmc.Text = CStr(dr.Item(0))
                    End If
                End If
                ' Each reader is closed before the next ExecuteReader, because the command cannot
                ' run again while its reader is open.
                dr.Close()
                comm.CommandText = "select fvalue from  sysparam  where fid =13"
                dr = comm.ExecuteReader()
                If dr.Read Then
                    If Not IsDBNull(dr.Item(0)) Then
                        Me.txtdz.Text = CStr(dr.Item(0))
                    End If
                End If
                dr.Close()
                comm.CommandText = "select fvalue from  sysparam  where fid =14"
                dr = comm.ExecuteReader()
                If dr.Read Then
                    If Not IsDBNull(dr.Item(0)) Then
                        Me.txtnd.Text = CStr(dr.Item(0))
                    End If
                End If
                dr.Close()
                conn.Close()
            Catch ex As Exception
                Dim exIndex As Exception = ex
                Dim Msg As String = exIndex.Message
                If conn.State = ConnectionState.Open Then
                    conn.Close()
                End If
                MsgBox("程序运行出错。" & Msg, MsgBoxStyle.Information, "帐套管理")
            Finally
                If conn.State = ConnectionState.Open Then
                    conn.Close()
                End If
                conn.Dispose()
            End Try
        End If
    End Sub
End Class
