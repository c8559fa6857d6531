' Lets the user pick one active account book and returns its fid. On load, initdata reads rows
' with booktype 1 and UsedFlag -1 into dtzh and lists their names in combolx. It can preselect a
' book from the constructor argument. Button1 maps the chosen name back to its fid through the
' same dtzh, and the caller reads strreturn after the dialog closes with OK.
Imports System.Data.OleDb
Public Class FRMyetjsel

    Dim strsel As String = ""
    ''' <summary>
    ''' Holds the chosen book's fid only after OK; it is reset to empty on each OK click.
    ''' </summary>
    Public strreturn As String

    Dim dtzh As New DataTable
    Dim flaginitdata As Boolean

    Dim shortperiod As Int16

    Public Sub New(ByVal parstrsel As String)
        MyBase.New()

        InitializeComponent()

        strsel = parstrsel

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click


        strreturn = ""

        Dim mydv As DataView = dtzh.DefaultView

        ' Doubling single quotes keeps a name containing an apostrophe valid inside the filter
        ' expression. A name matching no row leaves strreturn empty and the dialog open.
        mydv.RowFilter = "bookname ='" & combolx.Text.Replace("'", "''") & "'"
        If mydv.Count = 0 Then Exit Sub
        ' If several books share a name, the first row in bookname order wins.
        strreturn = mydv(0).Item("fid")
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub FRMADDDEPT_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        initdata()
    End Sub

    Private Sub initdata()
        Dim sqlcon As New OleDbConnection(strsysdata)
        Dim mycommand As New OleDbCommand

        Dim mydapter As OleDbDataAdapter

        mycommand.Connection = sqlcon
        mydapter = New OleDbDataAdapter

        Try
            flaginitdata = True
            sqlcon.Open()

            mycommand.CommandText = "select bookname,fid,CloseOffDate,SubjectCode from accountbookinfo " & _
             " where booktype =1 and  UsedFlag = -1 order by  booktype, bookname"

            mydapter.SelectCommand = mycommand
            mydapter.Fill(dtzh)

            Dim shorti As Int16
            For shorti = 0 To dtzh.Rows.Count - 1
                Me.combolx.Items.Add(dtzh.Rows(shorti).Item("bookname"))
            Next


            sqlcon.Close()

            If strsel = "" Then

                flaginitdata = False
                If combolx.Items.Count > 0 Then
                    ' With no preselection, the first listed book is selected when any exist.
                    combolx.SelectedIndex = 0
                End If
            Else
                Dim strwhere() As String
                Dim mydv As DataView = dtzh.DefaultView
                ' Only the text before the first comma is used, so "12,3" preselects fid 12.
                strwhere = strsel.Split(",")

                mydv.RowFilter = "fid =" & strwhere(0)

                If mydv.Count > 0 Then

                    combolx.Text = mydv(0).Item("bookname")

                End If
            End If

            Exit Sub
        Catch ex As Exception
            If sqlcon.State = ConnectionState.Open Then sqlcon.Close()
            MsgBox("程序运行出错。" + ex.Message, MsgBoxStyle.Information, "提示")

            Exit Sub
        Finally
            ' Finally also runs after Exit Sub, so the connection is disposed and flaginitdata
            ' cleared on both paths.
            If sqlcon.State = ConnectionState.Open Then sqlcon.Close()
            sqlcon.Dispose()
            flaginitdata = False
        End Try
    End Sub

End Class
