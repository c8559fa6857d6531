' Stand-in for the uplinked Microsoft SQL Server that holds the accounting system's general-ledger database.
' A small TDS 7.4 server on 127.0.0.1 for the program's own System.Data.SqlClient: pre-login without encryption,
' LOGIN7 with SQL authentication, SQL batches, RPC sp_executesql with typed parameters, result sets, row counts and
' errors. Each database is an SQLite file <name>.db in one folder (the login's database picks the file); master
' answers sysdatabases from that folder. Statements run on SQLite as sent, save that a column compared with a
' datetime parameter is compared through datetime().
' Settings: argument name=value, else the default:
'   folder (databases), port (1433), user (sa), password (empty).
' Start: mono SqlServer.exe folder=<databases folder> port=1433 user=sa password=<password>
Module Server
    Public Folder, User, Password As String

    Function Setting(args As String(), name As String, def As String) As String
        For Each a In args
            If a.StartsWith(name & "=", StringComparison.OrdinalIgnoreCase) Then Return a.Substring(name.Length + 1)
        Next
        Return def
    End Function

    Sub Main(args As String())
        Folder = Path.GetFullPath(Setting(args, "folder", "databases"))
        User = Setting(args, "user", "sa")
        Password = Setting(args, "password", "")
        Dim port = CInt(Setting(args, "port", "1433"))
        Directory.CreateDirectory(Folder)
        Dim listener As New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Console.WriteLine("listening on 127.0.0.1," & port & ", databases in " & Folder)
        Do
            Dim s As New Session(listener.AcceptTcpClient())
            Dim t As New Thread(AddressOf s.Run)
            t.IsBackground = True
            t.Start()
        Loop
    End Sub
End Module

' One client connection: reads the client's TDS messages and answers each.
Class Session
    Private ReadOnly client As TcpClient, net As NetworkStream
    Private db As SqliteConnection, dbName As String
    Private packetSize As Integer = 4096
    Private Shared ReadOnly Inv As CultureInfo = CultureInfo.InvariantCulture
    Private Shared ReadOnly Collation As Byte() = {4, 8, &HD0, 0, 0} ' Chinese_PRC_CI_AS

    Sub New(c As TcpClient)
        client = c
        net = c.GetStream()
    End Sub

    Sub Run()
        Try
            Dim type As Byte
            Dim msg = ReadMessage(type)
            Do While msg IsNot Nothing
                Select Case type
                    Case &H12 : Send(PreLogin())
                    Case &H10 : If Not Login(msg) Then Exit Do
                    Case &H1 : Send(Batch(msg))
                    Case &H3 : Send(Rpc(msg))
                    Case &H6 ' attention: the request was already answered
                        Dim w = NewW()
                        Done(w, &HFD, &H20, 0, 0)
                        Send(w)
                    Case Else : Send(Failure(40000, 16, "TDS message type " & type & " is not supported.", &HFD))
                End Select
                msg = ReadMessage(type)
            Loop
        Catch ex As Exception
            If Not TypeOf ex Is IOException Then Console.Error.WriteLine(ex)
        End Try
        If db IsNot Nothing Then db.Dispose()
        client.Close()
    End Sub

    ' A message: the data of its packets up to the one marked end-of-message. Nothing when the client has gone.
    Function ReadMessage(ByRef type As Byte) As Byte()
        Dim body As New MemoryStream
        Do
            Dim h = ReadExact(8)
            If h Is Nothing Then Return Nothing
            type = h(0)
            Dim data = ReadExact(h(2) * 256 + h(3) - 8)
            If data Is Nothing Then Return Nothing
            body.Write(data, 0, data.Length)
            If (h(1) And 1) = 1 Then Return body.ToArray()
        Loop
    End Function

    Function ReadExact(n As Integer) As Byte()
        Dim b(n - 1) As Byte, got = 0
        Do While got < n
            Dim k = net.Read(b, got, n - got)
            If k <= 0 Then Return Nothing
            got += k
        Loop
        Return b
    End Function

    ' Sends the tokens as a tabular-result message, cut into packets of the negotiated size.
    Sub Send(w As BinaryWriter)
        Dim data = CType(w.BaseStream, MemoryStream).ToArray()
        Dim pos = 0, id = 1
        Do
            Dim n = Math.Min(packetSize - 8, data.Length - pos)
            Dim last = pos + n >= data.Length
            Dim h As Byte() = {4, If(last, 1, 0), (n + 8) >> 8, (n + 8) And 255, 0, 0, id And 255, 0}
            net.Write(h, 0, 8)
            net.Write(data, pos, n)
            pos += n
            id += 1
            If last Then Exit Do
        Loop
    End Sub

    Shared Function NewW() As BinaryWriter
        Return New BinaryWriter(New MemoryStream, Encoding.Unicode)
    End Function

    Shared Sub BVar(w As BinaryWriter, s As String)
        w.Write(CByte(s.Length))
        w.Write(Encoding.Unicode.GetBytes(s))
    End Sub

    ' A token with a 2-byte length before its data.
    Shared Sub Token(w As BinaryWriter, type As Integer, t As BinaryWriter)
        Dim data = CType(t.BaseStream, MemoryStream).ToArray()
        w.Write(CByte(type))
        w.Write(CUShort(data.Length))
        w.Write(data)
    End Sub

    Shared Sub Done(w As BinaryWriter, type As Integer, status As Integer, cmd As Integer, count As Long)
        w.Write(CByte(type))
        w.Write(CUShort(status))
        w.Write(CUShort(cmd))
        w.Write(count)
    End Sub

    Shared Function Failure(number As Integer, cls As Integer, msg As String, doneType As Integer) As BinaryWriter
        Dim w = NewW(), t = NewW()
        t.Write(number)
        t.Write(CByte(1))
        t.Write(CByte(cls))
        t.Write(CUShort(msg.Length))
        t.Write(Encoding.Unicode.GetBytes(msg))
        BVar(t, "")
        BVar(t, "")
        t.Write(1)
        Token(w, &HAA, t)
        Done(w, doneType, 2, 0, 0)
        Return w
    End Function

    ' Options VERSION, ENCRYPTION (2: not supported), INSTOPT, THREADID, MARS, then their data.
    Function PreLogin() As BinaryWriter
        Dim w = NewW()
        Dim opts = {New Byte() {11, 0, 8, 52, 0, 0}, New Byte() {2}, New Byte() {0}, New Byte() {0, 0, 0, 0}, New Byte() {0}}
        Dim off = opts.Length * 5 + 1
        For i = 0 To opts.Length - 1
            w.Write(New Byte() {i, off >> 8, off And 255, 0, opts(i).Length})
            off += opts(i).Length
        Next
        w.Write(CByte(255))
        For Each o In opts
            w.Write(o)
        Next
        Return w
    End Function

    ' A string of the LOGIN7 record: its offset and length in characters stand at pos.
    Shared Function Field(b As Byte(), pos As Integer) As String
        Return Encoding.Unicode.GetString(b, BitConverter.ToUInt16(b, pos), BitConverter.ToUInt16(b, pos + 2) * 2)
    End Function

    Function Login(b As Byte()) As Boolean
        packetSize = Math.Max(512, Math.Min(32767, BitConverter.ToInt32(b, 8)))
        Dim name = Field(b, 40), dbn = Field(b, 68)
        Dim pb(BitConverter.ToUInt16(b, 46) * 2 - 1) As Byte
        For i = 0 To pb.Length - 1 ' the client swaps the nibbles of each byte and xors it with A5
            Dim x = b(BitConverter.ToUInt16(b, 44) + i) Xor &HA5
            pb(i) = ((x And 15) << 4) Or (x >> 4)
        Next
        If dbn = "" Then dbn = "master"
        If Not name.Equals(User, StringComparison.OrdinalIgnoreCase) OrElse Encoding.Unicode.GetString(pb) <> Password Then
            Send(Failure(18456, 14, "Login failed for user '" & name & "'.", &HFD))
            Return False
        End If
        If Not OpenDb(dbn) Then
            Send(Failure(4060, 11, "Cannot open database """ & dbn & """ requested by the login. The login failed.", &HFD))
            Return False
        End If
        Dim w = NewW(), t = NewW()
        t.Write(CByte(1)) ' database
        BVar(t, dbName)
        BVar(t, "master")
        Token(w, &HE3, t)
        t = NewW()
        t.Write(New Byte() {7, 5}) ' collation
        t.Write(Collation)
        t.Write(CByte(0))
        Token(w, &HE3, t)
        t = NewW()
        t.Write(CByte(4)) ' packet size
        BVar(t, CStr(packetSize))
        BVar(t, "4096")
        Token(w, &HE3, t)
        t = NewW()
        t.Write(New Byte() {1, &H74, 0, 0, 4}) ' LOGINACK: T-SQL, TDS 7.4
        BVar(t, "SQL Server stand-in")
        t.Write(New Byte() {11, 0, 8, 52})
        Token(w, &HAD, t)
        Done(w, &HFD, 0, 0, 0)
        Send(w)
        Return True
    End Function

    Function OpenDb(name As String) As Boolean
        Dim f = ":memory:"
        If Not name.Equals("master", StringComparison.OrdinalIgnoreCase) Then
            f = Directory.GetFiles(Folder, "*.db").FirstOrDefault(Function(p) Path.GetFileNameWithoutExtension(p).Equals(name, StringComparison.OrdinalIgnoreCase))
            If f Is Nothing Then Return False
        End If
        db = New SqliteConnection("Data Source=" & f)
        db.Open()
        dbName = If(f = ":memory:", "master", Path.GetFileNameWithoutExtension(f))
        If dbName = "master" Then Exec("CREATE TABLE sysdatabases (name nvarchar(128) COLLATE NOCASE)")
        Return True
    End Function

    Sub Exec(sql As String, Optional value As Object = Nothing)
        Using c As New SqliteCommand(sql, db)
            c.Parameters.AddWithValue("@v", value)
            c.ExecuteNonQuery()
        End Using
    End Sub

    ' SQL batch: ALL_HEADERS, then the text.
    Function Batch(b As Byte()) As BinaryWriter
        Dim h = BitConverter.ToInt32(b, 0)
        Return Execute(Encoding.Unicode.GetString(b, h, b.Length - h), New Dictionary(Of String, Object), False)
    End Function

    ' RPC: ALL_HEADERS, the procedure (SqlClient sends sp_executesql as id 10), option flags, then the parameters:
    ' the statement, the declarations, then the named values.
    Function Rpc(b As Byte()) As BinaryWriter
        Dim names As New List(Of String), vals As New List(Of Object)
        Dim p = BitConverter.ToInt32(b, 0)
        If BitConverter.ToUInt16(b, p) <> &HFFFF OrElse BitConverter.ToUInt16(b, p + 2) <> 10 Then
            Return Failure(2812, 16, "Only sp_executesql is supported.", &HFE)
        End If
        Try
            p += 6
            Do While p < b.Length
                names.Add(Encoding.Unicode.GetString(b, p + 1, b(p) * 2))
                p += 2 + b(p) * 2
                vals.Add(ReadValue(b, p))
            Loop
        Catch ex As Exception
            Return Failure(8009, 16, ex.Message, &HFE)
        End Try
        Dim pars As New Dictionary(Of String, Object)
        For i = 2 To vals.Count - 1
            pars(names(i)) = vals(i)
        Next
        Return Execute(CStr(vals(0)), pars, True)
    End Function

    ' One parameter value: its TYPE_INFO, then the value (NULL as DBNull). The program sends text and dates.
    Function ReadValue(b As Byte(), ByRef p As Integer) As Object
        Dim t = b(p)
        p += 1
        Select Case t
            Case &HE7, &HEF ' nvarchar, nchar: max length, collation, then 2-byte length
                p += 7
                Dim l = BitConverter.ToUInt16(b, p)
                p += 2
                If l = &HFFFF Then Return DBNull.Value
                p += l
                Return Encoding.Unicode.GetString(b, p - l, l)
            Case &H6F ' datetime: days since 1900-01-01, then 1/300 seconds since midnight
                Dim l = b(p + 1), s = p + 2
                p = s + l
                If l = 0 Then Return DBNull.Value
                Return New DateTime(1900, 1, 1).AddDays(BitConverter.ToInt32(b, s)).AddMilliseconds(Math.Round(BitConverter.ToUInt32(b, s + 4) / 0.3))
        End Select
        Throw New NotSupportedException("Parameter type 0x" & Hex(t) & " is not supported.")
    End Function

    ' Runs a T-SQL text with its parameters. Each result set ends with DONE (DONEINPROC in an RPC); the answer ends
    ' with DONE, or RETURNSTATUS and DONEPROC. A failure answers ERROR and a DONE marked as error.
    Function Execute(sql As String, pars As Dictionary(Of String, Object), rpc As Boolean) As BinaryWriter
        Dim w = NewW(), inner = If(rpc, &HFF, &HFD)
        Try
            If dbName = "master" Then
                Exec("DELETE FROM sysdatabases")
                Exec("INSERT INTO sysdatabases VALUES (@v)", "master")
                For Each f In Directory.GetFiles(Folder, "*.db")
                    Exec("INSERT INTO sysdatabases VALUES (@v)", Path.GetFileNameWithoutExtension(f))
                Next
            End If
            Using cmd As New SqliteCommand(sql, db)
                For Each p In pars
                    Dim v = p.Value
                    If TypeOf v Is DateTime Then
                        v = CDate(v).ToString("yyyy-MM-dd HH:mm:ss", Inv)
                        cmd.CommandText = Regex.Replace(cmd.CommandText, "([\w.\[\]]+)\s*(<=|>=|<>|!=|=|<|>)\s*" & Regex.Escape(p.Key) & "\b", "datetime($1) $2 " & p.Key)
                    End If
                    cmd.Parameters.AddWithValue(p.Key, v)
                Next
                Using r = cmd.ExecuteReader()
                    Dim sets = 0
                    Do
                        If r.FieldCount > 0 Then WriteResult(w, r, inner) : sets += 1
                    Loop While r.NextResult()
                    If sets = 0 Then Done(w, inner, &H11, 0, Math.Max(0, r.RecordsAffected))
                End Using
            End Using
        Catch ex As Exception
            Dim lines = ex.Message.Split({vbCr, vbLf}, StringSplitOptions.RemoveEmptyEntries)
            Return Failure(50000, 16, lines(lines.Length - 1), If(rpc, &HFE, &HFD))
        End Try
        If rpc Then
            w.Write(CByte(&H79))
            w.Write(0)
            Done(w, &HFE, 0, 0, 0)
        Else
            Done(w, &HFD, 0, 0, 0)
        End If
        Return w
    End Function

    ' The TDS type of a column, from its declared type (ledger.sql), else from its first value:
    ' i int, b bigint, m money, f float, d datetime, s nvarchar.
    Shared Function Kind(decl As String, vals As List(Of Object)) As Char
        Dim d = decl.ToLowerInvariant()
        If d = "" AndAlso vals.Count > 0 Then d = vals(0).GetType().Name.ToLowerInvariant()
        If d.Contains("int") Then Return If(vals.All(Function(x) Math.Abs(Convert.ToInt64(x, Inv)) <= Integer.MaxValue), "i"c, "b"c)
        If d.Contains("money") Then Return "m"c
        If d.Contains("double") Then Return "f"c
        If d.Contains("date") Then Return "d"c
        Return "s"c
    End Function

    ' COLMETADATA, a ROW per row, DONE with the row count.
    Sub WriteResult(w As BinaryWriter, r As SqliteDataReader, doneType As Integer)
        Dim n = r.FieldCount, rows As New List(Of Object())
        Do While r.Read()
            Dim v(n - 1) As Object
            For i = 0 To n - 1
                v(i) = r.GetValue(i)
            Next
            rows.Add(v)
        Loop
        Dim kinds(n - 1) As Char
        w.Write(CByte(&H81))
        w.Write(CUShort(n))
        For i = 0 To n - 1
            Dim k = i
            kinds(i) = Kind(r.GetDataTypeName(i), rows.Select(Function(x) x(k)).Where(Function(x) Not IsDBNull(x)).ToList())
            w.Write(0UI) ' user type
            w.Write(CUShort(1)) ' nullable
            Select Case kinds(i)
                Case "i"c : w.Write(New Byte() {&H26, 4})
                Case "b"c : w.Write(New Byte() {&H26, 8})
                Case "m"c : w.Write(New Byte() {&H6E, 8})
                Case "f"c : w.Write(New Byte() {&H6D, 8})
                Case "d"c : w.Write(New Byte() {&H6F, 8})
                Case Else
                    w.Write(CByte(&HE7))
                    w.Write(CUShort(8000))
                    w.Write(Collation)
            End Select
            BVar(w, r.GetName(i))
        Next
        For Each row In rows
            w.Write(CByte(&HD1))
            For i = 0 To n - 1
                Dim v = row(i)
                If IsDBNull(v) Then
                    If kinds(i) = "s"c Then w.Write(UShort.MaxValue) Else w.Write(CByte(0))
                    Continue For
                End If
                Select Case kinds(i)
                    Case "i"c
                        w.Write(CByte(4))
                        w.Write(Convert.ToInt32(v, Inv))
                    Case "b"c
                        w.Write(CByte(8))
                        w.Write(Convert.ToInt64(v, Inv))
                    Case "m"c ' 1/10000 units, the high half first
                        Dim x = CLng(Math.Round(Convert.ToDecimal(v, Inv) * 10000D))
                        w.Write(CByte(8))
                        w.Write(CInt(x >> 32))
                        w.Write(CUInt(x And &HFFFFFFFFL))
                    Case "f"c
                        w.Write(CByte(8))
                        w.Write(Convert.ToDouble(v, Inv))
                    Case "d"c ' days since 1900-01-01, then 1/300 seconds since midnight
                        Dim t = If(TypeOf v Is DateTime, CDate(v), DateTime.Parse(CStr(v), Inv))
                        w.Write(CByte(8))
                        w.Write(CInt((t.Date - New DateTime(1900, 1, 1)).TotalDays))
                        w.Write(CUInt(Math.Min(25919999, Math.Round(t.TimeOfDay.TotalMilliseconds * 0.3))))
                    Case Else
                        Dim s = If(TypeOf v Is DateTime, CDate(v).ToString("yyyy-MM-dd HH:mm:ss", Inv), Convert.ToString(v, Inv))
                        If s.Length > 4000 Then s = s.Substring(0, 4000)
                        w.Write(CUShort(s.Length * 2))
                        w.Write(Encoding.Unicode.GetBytes(s))
                End Select
            Next
        Next
        Done(w, doneType, &H11, &HC1, rows.Count)
    End Sub
End Class
