' Shared helpers for the application: an access-rights lookup, a disk-serial registration check,
' conversion of amounts into Chinese financial wording, Excel export and formatting of C1FlexGrid
' contents, storage of per-column print widths, and in-place upgrades of the database schema.
' Every database routine opens its own OleDb connection from strsysdata and closes and disposes it
' in Finally, so callers share no open connection. The Excel routines pair up: PrintProcess fills
' a new workbook and then formats it, while PrintProcess2 only formats a workbook that already
' exists. Both work out the grid's visible column count first and pass it down.
Imports System.Data.OleDb
Imports System.Management
Imports System.Security.Cryptography
Imports System.Text

Imports C1.Win.C1FlexGrid

Imports Microsoft.Office.Interop


Module Module1
    ''' <summary>
    ''' Returns False only when an acl row exists for curuserid and parmodule with accctrl equal to
    ''' 1. A missing row, any other value, or a failed query (after the error message) all leave the
    ''' initial True. OleDb binds "?" parameters by position, so they must be added as user first
    ''' and module second.
    ''' </summary>
    Public Function checkright(ByVal parmodule As Short) As Boolean
        Dim bl_Check As Boolean = True
        Dim conn As New OleDbConnection(strsysdata)
        Dim command As New OleDbCommand
        command.Connection = conn
        Try
            conn.Open()
            command.CommandText = "select accctrl from acl where username =? and moduleid =?"
            command.Parameters.AddWithValue("?", curuserid)
            command.Parameters.AddWithValue("?", parmodule)
            Dim rs As OleDbDataReader = command.ExecuteReader()
            If rs.Read Then
                If rs.Item(0) = 1 Then
                    bl_Check = False
                Else
                    bl_Check = True
                End If
            Else
                bl_Check = True
            End If
            conn.Close()

        Catch ex As Exception
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
            MsgBox("程序运行出错。" & ex.Message, MsgBoxStyle.Information, "产品管理")
        Finally
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
            conn.Dispose()
        End Try
        checkright = bl_Check
    End Function
    ''' <summary>
    ''' Sets xinsysdata to True when a hash of the first disk drive's serial number plus
    ''' strsyssoftnamey matches strsysregcode. A mismatch leaves the flag as it was.
    ''' </summary>
    Public Sub saverk()
        Dim searcher As New ManagementObjectSearcher("SELECT * FROM Win32_DiskDrive")
        Dim serialnumber As String
        Dim obj As ManagementObject

        serialnumber = ""
        ' Only the first drive returned by WMI is used. With no drives the serial stays empty and
        ' only the suffix is hashed.
        For Each obj In searcher.Get
            serialnumber = obj("serialnumber")
            Exit For
        Next
        serialnumber = Trim(serialnumber) + strsyssoftnamey

        Dim cpReg As SHA1 = SHA1.Create()
        Dim bytes As Byte() = Encoding.UTF8.GetBytes(serialnumber)
        ' A SHA1 digest is 20 bytes, which is 28 Base64 characters ending in one "="; after the
        ' trim below the key is 27 characters.
        Dim generatedKey As String = Convert.ToBase64String(cpReg.ComputeHash(bytes))

        ' Trim off any padding
        generatedKey = generatedKey.Trim(New Char() {"="c})

        If generatedKey = strsysregcode Then
            xinsysdata = True
        End If
        cpReg.Clear()
    End Sub
    ''' <summary>
    ''' Removes length characters starting at the 1-based position start. For example,
    ''' KillWord("abcde", 2) gives Left 1 "a" plus Right(5-2+1-1 = 3) "cde", which is "acde".
    ''' </summary>
    Public Function KillWord(ByVal char1 As String, ByVal start As Integer, Optional ByVal length As Integer = 1) As String
        KillWord = Left(char1, start - 1) + Right(char1, Len(char1) - start + 1 - length)
    End Function

    ''' <summary>
    ''' Maps a single digit 0–9 to its uppercase financial numeral. Anything outside that range
    ''' gives an empty string.
    ''' </summary>
    Public Function N2C(ByVal N As Integer) As String

        If N < 0 Or N >= 10 Then
            N2C = ""
        Else
            N2C = Mid("零壹贰叁肆伍陆柒捌玖", N + 1, 1)
        End If
    End Function

    ''' <summary>
    ''' Builds the uppercase amount text digit by digit from the lowest unit (分) upward, then
    ''' removes the redundant 零 and unit characters. Zero gives an empty string, and values above
    ''' 999999999999 give "Error".
    ''' </summary>
    Public Function NumToChinese(ByVal Number As Double) As String

        If Number = 0 Then
            NumToChinese = ""
            Exit Function
        End If
        If Number > 999999999999 Then
            NumToChinese = "Error"
            Exit Function
        End If
        Dim I As Integer
        Dim Num As String = ""
        Dim StrNum As String
        ' Rounding to two decimals and scaling by 100 turns the amount into whole 分. For example,
        ' 10.5 becomes "1050".
        StrNum = LTrim(System.Math.Round(Number, 2) * 100)
        Dim Digit(Len(StrNum) - 1) As Integer
        For I = 0 To Len(StrNum) - 1
            ' Digit(0) holds the rightmost character (分), Digit(1) 角, Digit(2) 元, and so on. For
            ' "1050" this gives 0, 5, 0, 1.
            Digit(I) = System.Math.Round(Val(Mid(StrNum, Len(StrNum) - I, 1)))
        Next
        For I = 0 To Len(StrNum) - 1
            Dim N2C_string As String = N2C(Digit(I))
            Dim Digit_string As String = Mid("仟佰拾亿仟佰拾万仟佰拾元角分", Len("仟佰拾亿仟佰拾万仟佰拾元角分") - I, 1)
            ' A zero digit loses its unit unless that unit is a group marker (亿, 万, 元), which must
            ' stay to keep the magnitude. For 10.5 the loop builds "壹拾零元伍角零".
            If Digit(I) = 0 AndAlso Not (Digit_string = "亿" Or Digit_string = "万" Or Digit_string = "元") Then
                Digit_string = ""
            End If
            Num = N2C_string & Digit_string & Num
        Next
        Do While InStr(1, Num, "零零") <> 0
            ' Each pass removes one 零 of a doubled pair until no two are adjacent.
            Num = KillWord(Num, InStr(Num, "零零"))
        Loop
        ' When a marker is absent InStr returns 0, so Abs(-1) points at the first character and
        ' the test does not match. Otherwise a 零 directly before the marker is removed. For 10.5,
        ' "壹拾零元伍角零" becomes "壹拾元伍角零".
        If Mid(Num, Math.Abs(InStr(1, Num, "亿") - 1), 1) = "零" Then Num = KillWord(Num, InStr(1, Num, "亿") - 1)
        If Mid(Num, Math.Abs(InStr(1, Num, "万") - 1), 1) = "零" Then Num = KillWord(Num, InStr(1, Num, "万") - 1)
        If Mid(Num, Math.Abs(InStr(1, Num, "元") - 1), 1) = "零" Then Num = KillWord(Num, InStr(1, Num, "元") - 1)
        ' If 万 directly follows 亿, the whole 万 group was zero, so the 万 is dropped.
        If Mid(Num, Math.Abs(InStr(1, Num, "万") - 1), 1) = "亿" Then Num = KillWord(Num, InStr(1, Num, "万"))
        ' A trailing 零 (zero 分) is replaced by 整. For 10.5 the final result is "壹拾元伍角整".
        If Right(Num, 1) = "零" Then Num = KillWord(Num, Len(Num)) & "整"
        NumToChinese = Num
    End Function

    ''' <summary>
    ''' Copies the displayed text of visible, non-zero-width columns into a rows × parcol array.
    ''' parcol must equal that column count, as PrintProcess and PrintProcess2 compute it with the
    ''' same filter, or the array index overflows. After the loop, row equals Rows.Count, so the
    ''' target range covers every grid row, fixed rows included.
    ''' </summary>
    Private Sub AddTextToExcel(ByRef xlSheet1 As Microsoft.Office.Interop.Excel.Worksheet, parcg As C1.Win.C1FlexGrid.C1FlexGrid, parcol As Short)
        Dim row As Integer, col As Integer
        Dim itcol As Short
        Dim mydata(parcg.Rows.Count - 1, parcol - 1) As Object

        itcol = 0
        For row = 0 To parcg.Rows.Count - 1
            itcol = 0
            For col = 0 To parcg.Cols.Count - 1
                If parcg.Cols(col).Visible And parcg.Cols(col).WidthDisplay <> 0 Then
                    mydata(row, itcol) = parcg.GetDataDisplay(row, col)
                    itcol = itcol + 1
                End If
            Next
        Next
        '将本数组一次性输入
        xlSheet1.Range("A1").Resize(row, parcol).Value = mydata
    End Sub

    ''' <summary>
    ''' Formats the top-left block of the active sheet, sized from the grid's row count and parcol,
    ''' with thin borders, autofit, no printed headings, and the grid's normal font. It works
    ''' through Select/Selection, so the target workbook must be the active one.
    ''' </summary>
    Private Sub SetExcelTextFormat(ByRef xlApp1 As Microsoft.Office.Interop.Excel.ApplicationClass, parcg As C1.Win.C1FlexGrid.C1FlexGrid, parcol As Short)
        Dim printrow As Integer, printcol As Integer
        Dim str_range As String
        printrow = parcg.Rows.Count - 1
        printcol = parcol
        If printcol >= 27 Then
            ' Builds two-letter column names. For example, 28 columns gives (27)\26 = 1 → "A" and
            ' 27 Mod 26 = 1 → "B", so the range is "a1:AB" plus the row count.
            str_range = "a1:" + Format(Chr((printcol - 1) \ 26 + 64)) + Format(Chr((printcol - 1) Mod 26 + 65)) + Format(printrow + 1)

        Else
            ' Single-letter column. For example, 5 columns gives Chr(69) = "E".
            str_range = "a1:" + Format(Chr(printcol + 64)) + Format(printrow + 1)

        End If
        xlApp1.Range(str_range).Select '设置引导字母和行数，结束列尽量大点
        With xlApp1.Selection
            .Borders(Excel.XlBordersIndex.xlInsideVertical).LineStyle = Excel.XlLineStyle.xlContinuous
            .Borders(Excel.XlBordersIndex.xlInsideHorizontal).LineStyle = Excel.XlLineStyle.xlContinuous
            With .Borders(Excel.XlBordersIndex.xlEdgeLeft)
                .LineStyle = Excel.XlLineStyle.xlContinuous
                .Weight = Excel.XlBorderWeight.xlThin
                .ColorIndex = Excel.Constants.xlAutomatic
            End With
            With .Borders(Excel.XlBordersIndex.xlEdgeRight)
                .LineStyle = Excel.XlLineStyle.xlContinuous
                .Weight = Excel.XlBorderWeight.xlThin
                .ColorIndex = Excel.Constants.xlAutomatic
            End With
            With .Borders(Excel.XlBordersIndex.xlEdgeBottom)
                .LineStyle = Excel.XlLineStyle.xlContinuous
                .Weight = Excel.XlBorderWeight.xlThin
                .ColorIndex = Excel.Constants.xlAutomatic
            End With
            With .Borders(Excel.XlBordersIndex.xlEdgeTop)
                .LineStyle = Excel.XlLineStyle.xlContinuous
                .Weight = Excel.XlBorderWeight.xlThin
                .ColorIndex = Excel.Constants.xlAutomatic
            End With
            .Borders(Excel.XlBordersIndex.xlDiagonalDown).LineStyle = Excel.Constants.xlNone
            .Borders(Excel.XlBordersIndex.xlDiagonalUp).LineStyle = Excel.Constants.xlNone
        End With
        xlApp1.Selection.Columns.AutoFit()
        xlApp1.Selection.Rows.AutoFit()
        xlApp1.ActiveSheet.PageSetup.PrintHeadings = False '不打印行号列标

        '将制定区域设置成指定字体，当模板里已有样式不用设置
        With xlApp1.Selection.Font 'set font
            .Name = parcg.Styles.Normal.Font.Name
            .Size = parcg.Styles.Normal.Font.Size
            .Strikethrough = False
            .Superscript = False
            .Subscript = False
            .OutlineFont = False
            .Shadow = False
            .Underline = Excel.XlUnderlineStyle.xlUnderlineStyleNone
            .ColorIndex = Excel.Constants.xlAutomatic
        End With

    End Sub

    '输出Excel文件
    Public Sub PrintProcess(parcg As C1.Win.C1FlexGrid.C1FlexGrid)
        Dim brsfilenam As String
        Dim parcol As Short

        brsfilenam = ""

        ' The workbook is created before Try, so the Finally below can always close it and quit
        ' Excel, even when the dialog is cancelled and nothing is written.
        Dim xlApp As New Microsoft.Office.Interop.Excel.ApplicationClass
        Dim xlBook As Microsoft.Office.Interop.Excel.WorkbookClass = xlApp.Workbooks.Add()
        Try
        Dim xlSheet1 As Microsoft.Office.Interop.Excel.Worksheet = xlBook.Worksheets(1)
        System.Windows.Forms.Application.DoEvents()
        '选择要保存的路径和文件名
        Dim sfd As New System.Windows.Forms.SaveFileDialog

        sfd.DefaultExt = "*.xls"
        sfd.Filter = "EXCEL 文件 (*.XLS)|*.XLS"
        sfd.CheckPathExists = True
        sfd.FilterIndex = 1
        sfd.OverwritePrompt = True
        If sfd.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            brsfilenam = sfd.FileName
            parcol = 0
            ' Counts the same visible, non-zero-width columns that AddTextToExcel writes, so the
            ' array width and the formatted range match the data.
            For cols As Short = 0 To parcg.Cols.Count - 1
                If parcg.Cols(cols).Visible And parcg.Cols(cols).WidthDisplay <> 0 Then
                    parcol = parcol + 1
                End If
            Next
            Call AddTextToExcel(xlSheet1, parcg, parcol)
            Call SetExcelTextFormat(xlApp, parcg, parcol)
            xlBook.Saved = True
            xlApp.Visible = False
            xlBook.SaveAs(brsfilenam)
            MessageBox.Show("另存为：" & brsfilenam, strsyssoftname & "出纳通", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        Finally
            ' Marking the book as saved lets Close run without Excel asking to save changes.
            xlBook.Saved = True
            xlBook.Close()
            xlApp.Quit()
            xlApp = Nothing
        End Try
    End Sub
    '把Excel转化为Grid处理
    Public Sub PrintProcess2(ByVal parfilename As String, parcg As C1.Win.C1FlexGrid.C1FlexGrid)
        Dim brsfilenam As String
        Dim parcol As Short

        brsfilenam = parfilename

        Dim xlApp As New Microsoft.Office.Interop.Excel.ApplicationClass
        ' Opens an existing workbook, applies the grid-based formatting to its first block, and
        ' saves it back under the same name. The formatted range is sized from the grid, not from
        ' the sheet's own contents.
        Dim xlBook As Microsoft.Office.Interop.Excel.Workbook = xlApp.Workbooks.Open(brsfilenam)
        Try
        Dim xlSheet1 As Microsoft.Office.Interop.Excel.Worksheet = xlBook.Worksheets(1)
        System.Windows.Forms.Application.DoEvents()
        '把现在Excel格式化后，再让他按实际情况过滤一下，然后再那个另存
        parcol = 0
        For cols As Short = 0 To parcg.Cols.Count - 1
            If parcg.Cols(cols).Visible And parcg.Cols(cols).WidthDisplay <> 0 Then
                parcol = parcol + 1
            End If
        Next
        Call SetExcelTextFormat(xlApp, parcg, parcol)
        xlApp.Visible = False

        xlBook.Save() '输出到文件刚选定的文件名，需要供人工选择文件名
        MessageBox.Show("另存为：" & brsfilenam, strsyssoftname & "出纳通", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            xlBook.Saved = True
            xlBook.Close()
            xlApp.Quit()
            xlApp = Nothing
        End Try


    End Sub


    ''' <summary>
    ''' Replaces the stored print widths for layout parfid with one XIN_PRINTSYS2 row per grid
    ''' column. Hidden columns get width 0, and other columns get their displayed width.
    ''' </summary>
    Public Sub savemrdykd(ByVal parfid As Integer, c1fgcust As C1.Win.C1FlexGrid.C1FlexGrid)
        Dim conn As New OleDbConnection(strsysdata)
        Dim command As New OleDbCommand
        command.Connection = conn
        Try
            conn.Open()
            Dim ftableexists As Boolean = True

            command.CommandText = "select top 1 fid from   XIN_PRINTSYS2"
            Try
                ' The probe select throws when the table does not exist, which leaves ftableexists
                ' True and leads to the create below. Any successful read clears it.
                Dim rs As OleDbDataReader = command.ExecuteReader()
                If rs.Read Then
                    ftableexists = False
                End If
                rs.Close()
                ftableexists = False
            Catch exsql As Exception
            End Try
            If ftableexists = True Then
                command.CommandText = "create table  XIN_PRINTSYS2(fid integer,frow integer,fwidth float)"
                command.ExecuteNonQuery()
            End If

            ftableexists = False
            ' Deleting the old rows for this fid first means repeated saves do not accumulate
            ' duplicate column rows.
            command.CommandText = "delete  from   XIN_PRINTSYS2 where fid =" & parfid
            command.ExecuteNonQuery()
            Dim i As Short
            For i = 0 To c1fgcust.Cols.Count - 1
                If Not c1fgcust.Cols(i).Visible Then
                    command.CommandText = "insert into XIN_PRINTSYS2(fid,frow,fwidth) values(" & parfid & "," & Str(i) & ",0)"
                    command.ExecuteNonQuery()
                Else
                    command.CommandText = "insert into XIN_PRINTSYS2(fid,frow,fwidth) values(" & parfid & "," & Str(i) & "," & c1fgcust.Cols(i).WidthDisplay & ")"
                    command.ExecuteNonQuery()
                End If
            Next
            conn.Close()
            MsgBox("默认打印列宽保存成功！", MsgBoxStyle.OkOnly, strsyssoftname)

        Catch ex As Exception
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
            MsgBox(ex.Message)
        Finally
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
            conn.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Applies the schema upgrades in order, each guarded by a check so a later run skips what is
    ''' already done. The upgrades are: the print-width table, an FLX column on ItemTable, a Single
    ''' type for xin_user.fstatus, and the review ("SH") setting. An exception stops the remaining
    ''' steps after showing its message.
    ''' </summary>
    Public Sub updatesoft()
        Dim conn As New OleDbConnection(strsysdata)
        Dim command As New OleDbCommand
        command.Connection = conn
        Try
            conn.Open()
            Dim ftableexists As Boolean = True

            command.CommandText = "select top 1 fid from   XIN_PRINTSYS2"
            Try
                Dim rs As OleDbDataReader = command.ExecuteReader()
                If rs.Read Then
                    ftableexists = False
                End If
                rs.Close()
                ftableexists = False
            Catch exsql As Exception
            End Try
            If ftableexists = True Then
                command.CommandText = "create table  XIN_PRINTSYS2(fid integer,frow integer,fwidth float)"
                command.ExecuteNonQuery()
            End If
            Dim fdtt, fdtt2 As DataTable
            fdtt = New DataTable
            ' fid = 0 is used to fetch the column layout. Contains ignores case, so the column
            ' added as "FlX" is found on later runs.
            command.CommandText = "select  * FROM ItemTable where fid =0"

            Dim fda As OleDbDataAdapter
            fda = New OleDbDataAdapter
            fda.SelectCommand = command
            fda.Fill(fdtt)
            ' Existing items get the value '收支' in the new column.
            If Not fdtt.Columns.Contains("FLX") Then
                command.CommandText = "alter   table   ItemTable  add   column   FlX   text(10)"
                command.ExecuteNonQuery()
                command.CommandText = "update itemtable set flx ='收支'"
                command.ExecuteNonQuery()
            End If

            fdtt2 = New DataTable
            command.CommandText = "select  fstatus FROM xin_user where fid =0"
            fda.SelectCommand = command
            fda.Fill(fdtt2)
            If fdtt2.Columns("fstatus").DataType.Name = "Int32" Then
                command.CommandText = "alter   table   xin_user  alter   column   fstatus  Single"
                command.ExecuteNonQuery()
            End If
            ' Clear removes rows but keeps columns, so the next Fill adds fid and fvalue beside
            ' fstatus. Rows.Count then reflects only the sysparam query.
            fdtt2.Clear()

            command.CommandText = "Select fid,fvalue from sysparam where fname ='SH'"
            fda.SelectCommand = command
            fda.Fill(fdtt2)
            ' SHTNEEDSH stays 0 when the SH parameter is first created, which matches the '0'
            ' inserted below.
            SHTNEEDSH = 0
            If fdtt2.Rows.Count = 0 Then
                ' A missing SH parameter is treated as a database without review support. The
                ' review columns, the parameter, and the review module entry (id 10) are added
                ' together.
                command.CommandText = "alter   table   BookOfAccount  add   column   FSH    BYTE,FSHR text(10),FSHSJ Date"
                command.ExecuteNonQuery()
                command.CommandText = "insert into sysparam(fname,fvalue,FDescription) values('SH','0','是否审核')"
                command.ExecuteNonQuery()
                command.CommandText = "insert into ModuleTable(fid,[desc]) values(10,'日记账审核')"
                command.ExecuteNonQuery()
            Else
                SHTNEEDSH = fdtt2.Rows(0)("fvalue")
            End If

            conn.Close()

        Catch ex As Exception
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
            MsgBox(ex.Message)
        Finally
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
            conn.Dispose()
        End Try

    End Sub
End Module
