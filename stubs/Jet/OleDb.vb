' Stand-in for the Jet 4.0 OLE DB provider (System.Data.OleDb), written from the program's callers: it runs the
' program's Access SQL on SQLite files through Mono.Data.Sqlite (#date# literals, TOP n, "< =", string "+",
' ALTER TABLE ADD with several columns, positional ? parameters, -1 booleans) and gives values back typed as Jet
' does (DateTime for date columns, Int32, Single, Decimal ...). One file per database: no pooling, no WAL.
Imports System.Globalization
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Enum OleDbType
        [Date] = 7
        [Integer] = 3
        VarWChar = 202
    End Enum

    Public Class OleDbConnection
        Implements IDisposable
        Public Property ConnectionString As String
        Friend Db As SqliteConnection
        Friend Tran As OleDbTransaction

        Public Sub New()
        End Sub
        Public Sub New(ByVal connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        Public ReadOnly Property State As ConnectionState
            Get
                Return If(Db Is Nothing, ConnectionState.Closed, ConnectionState.Open)
            End Get
        End Property

        ''' <summary>Opens the file named by Data Source (quoted or not, backslashes as on Windows).</summary>
        Public Sub Open()
            If Db IsNot Nothing Then Throw New InvalidOperationException("The connection is already open.")
            Dim m = Regex.Match(If(ConnectionString, ""), "Data Source\s*=\s*(?:""([^""]*)""|([^;]*))", RegexOptions.IgnoreCase)
            Dim path = (m.Groups(1).Value & m.Groups(2).Value).Trim().Replace("\"c, "/"c)
            ' A missing or unnamed file throws FileNotFoundException in this stub, while
            ' System.Data.OleDb reports the same message as an OleDbException.
            If path = "" OrElse Not IO.File.Exists(path) Then Throw New IO.FileNotFoundException("Could not find file '" & path & "'.", path)
            Dim c As New SqliteConnection("Data Source=""" & path & """;Pooling=False")
            c.Open()
            Db = c
        End Sub

        ''' <summary>Closing rolls back a transaction still open, as Jet does.</summary>
        Public Sub Close()
            If Db Is Nothing Then Return
            If Tran IsNot Nothing Then Tran.Rollback()
            Db.Close()
            Db.Dispose()
            Db = Nothing
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub

        Public Function BeginTransaction() As OleDbTransaction
            If Db Is Nothing Then Throw New InvalidOperationException("The connection is not open.")
            Tran = New OleDbTransaction(Me, Db.BeginTransaction())
            Return Tran
        End Function
    End Class

    Public Class OleDbTransaction
        Private ReadOnly conn As OleDbConnection
        Private ReadOnly tr As SqliteTransaction

        Friend Sub New(ByVal c As OleDbConnection, ByVal t As SqliteTransaction)
            conn = c
            tr = t
        End Sub
        Public Sub Commit()
            tr.Commit()
            conn.Tran = Nothing
        End Sub
        Public Sub Rollback()
            tr.Rollback()
            conn.Tran = Nothing
        End Sub
    End Class

    Public Class OleDbParameter
        Public Property Value As Object
        Friend Kind As OleDbType?

        ''' <summary>The value as SQLite stores it: dates as sortable text, booleans -1/0.</summary>
        Friend Function DbValue() As Object
            Dim v = Value
            If v Is Nothing OrElse TypeOf v Is DBNull Then Return DBNull.Value
            If Kind = OleDbType.Date Then v = CDate(v)
            If Kind = OleDbType.Integer Then v = CLng(v)
            If Kind = OleDbType.VarWChar Then v = CStr(v)
            If TypeOf v Is Date Then Return CDate(v).ToString(JetSql.Stored, CultureInfo.InvariantCulture)
            If TypeOf v Is Boolean Then Return If(CBool(v), -1L, 0L)
            If TypeOf v Is Decimal OrElse TypeOf v Is Single Then Return CDbl(v)
            If TypeOf v Is Byte OrElse TypeOf v Is Short OrElse TypeOf v Is Integer Then Return CLng(v)
            Return v
        End Function
    End Class

    ''' <summary>Parameters bind by position to the ? marks; their names are ignored, as in Jet.</summary>
    Public Class OleDbParameterCollection
        Inherits List(Of OleDbParameter)

        Public Function AddWithValue(ByVal name As String, ByVal value As Object) As OleDbParameter
            Dim p As New OleDbParameter With {.Value = value}
            Add(p)
            Return p
        End Function
        Public Overloads Function Add(ByVal name As String, ByVal type As OleDbType) As OleDbParameter
            Dim p As New OleDbParameter With {.Kind = type}
            Add(p)
            Return p
        End Function
    End Class

    Public Class OleDbCommand
        Public Property Connection As OleDbConnection
        Public Property CommandText As String
        ''' <summary>
        ''' Never read in this stub: each command simply runs inside whatever transaction its
        ''' connection holds. System.Data.OleDb instead throws InvalidOperationException when the
        ''' connection has a pending transaction that was not assigned to the command.
        ''' </summary>
        Public Property Transaction As OleDbTransaction
        Public ReadOnly Property Parameters As New OleDbParameterCollection

        Public Function ExecuteNonQuery() As Integer
            Dim n As Integer = 0
            Run(n)
            Return n
        End Function

        ''' <summary>The rows are read at once, so the reader outlives its connection; on an UPDATE it is empty.</summary>
        Public Function ExecuteReader() As OleDbDataReader
            Return New OleDbDataReader(Run(0))
        End Function

        Friend Function Run(ByRef changed As Integer) As DataTable
            If Connection Is Nothing OrElse Connection.Db Is Nothing Then Throw New InvalidOperationException("The command requires an open connection.")
            Dim used As Integer = 0, result As DataTable = Nothing
            For Each stmt In JetSql.Translate(CommandText)
                Using c = Connection.Db.CreateCommand()
                    c.CommandText = stmt
                    For i = 1 To JetSql.CountMarks(stmt)
                        If used >= Parameters.Count Then Throw New InvalidOperationException("No value given for one or more required parameters.")
                        c.Parameters.Add(New SqliteParameter With {.Value = Parameters(used).DbValue()})
                        used += 1
                    Next
                    Using r = c.ExecuteReader()
                        result = JetSql.Load(r)
                        If r.RecordsAffected > 0 Then changed += r.RecordsAffected
                    End Using
                End Using
            Next
            Return result
        End Function
    End Class

    Public Class OleDbDataReader
        Private ReadOnly table As DataTable
        Private pos As Integer = -1

        Friend Sub New(ByVal t As DataTable)
            table = t
        End Sub
        Public Function Read() As Boolean
            pos += 1
            Return pos < table.Rows.Count
        End Function
        Default Public ReadOnly Property Item(ByVal i As Integer) As Object
            Get
                ' Before the first Read, or after Read has returned False, the row lookup fails
                ' with IndexOutOfRangeException from DataRowCollection. The real OleDbDataReader
                ' throws InvalidOperationException ("No data exists for the row/column") in that
                ' case.
                Return table.Rows(pos)(i)
            End Get
        End Property
        Default Public ReadOnly Property Item(ByVal name As String) As Object
            Get
                Return table.Rows(pos)(name)
            End Get
        End Property
        ''' <summary>
        ''' Empty in this stub: Read and Item keep working after Close, and nothing is released,
        ''' since the rows are already held in memory. With the real OleDbDataReader, Close ends the
        ''' reader, and reading from it afterwards throws InvalidOperationException.
        ''' </summary>
        Public Sub Close()
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Public Property SelectCommand As OleDbCommand

        Public Sub New()
        End Sub
        Public Sub New(ByVal sql As String, ByVal connection As OleDbConnection)
            SelectCommand = New OleDbCommand With {.CommandText = sql, .Connection = connection}
        End Sub
        Public Sub New(ByVal sql As String, ByVal connectionString As String)
            Me.New(sql, New OleDbConnection(connectionString))
        End Sub

        ''' <summary>Opens and closes a closed connection itself; appends to the table, adding missing columns.</summary>
        Public Function Fill(ByVal table As DataTable) As Integer
            Dim conn = SelectCommand.Connection, opened = conn.State = ConnectionState.Closed
            If opened Then conn.Open()
            Dim src As DataTable
            Try
                src = SelectCommand.Run(0)
            Finally
                If opened Then conn.Close()
            End Try
            For Each c As DataColumn In src.Columns
                If Not table.Columns.Contains(c.ColumnName) Then table.Columns.Add(c.ColumnName, c.DataType)
            Next
            For Each r As DataRow In src.Rows
                Dim nr = table.NewRow()
                For Each c As DataColumn In src.Columns
                    nr(c.ColumnName) = r(c)
                Next
                table.Rows.Add(nr)
                nr.AcceptChanges()
            Next
            Return src.Rows.Count
        End Function
    End Class

    ''' <summary>Access SQL to SQLite, and SQLite values to the types Jet gives.</summary>
    Friend NotInheritable Class JetSql
        Friend Const Stored As String = "yyyy-MM-dd HH:mm:ss"
        Private Shared ReadOnly Formats As String() = {"yyyy-M-d H:m:s", "yyyy-M-d", "yyyy/M/d H:m:s", "yyyy/M/d",
            "yyyy-M-d H:m", "yyyy/M/d H:m", "yyyy-M-dTH:m:s", "M/d/yyyy H:m:s", "M/d/yyyy h:m:s tt", "M/d/yyyy", "M/d/yyyy H:m"}

        ''' <summary>Reads date text as Jet does: y/m/d, ISO, m/d/y, then the current culture. Nothing if it is no date.</summary>
        Friend Shared Function ToDate(ByVal s As String) As Object
            Dim d As Date
            s = s.Trim()
            If Date.TryParseExact(s, Formats, CultureInfo.InvariantCulture, DateTimeStyles.None, d) OrElse
               Date.TryParse(s, CultureInfo.CurrentCulture, DateTimeStyles.None, d) Then Return d
            Return Nothing
        End Function

        ''' <summary>Even items are SQL text, odd items the quoted literals between them.</summary>
        Private Shared Function Pieces(ByVal sql As String) As String()
            Return Regex.Split(sql, "('(?:[^']|'')*')")
        End Function

        Friend Shared Function CountMarks(ByVal sql As String) As Integer
            Dim p = Pieces(sql), n = 0
            For i = 0 To p.Length - 1 Step 2
                n += p(i).Split("?"c).Length - 1
            Next
            Return n
        End Function

        Friend Shared Function Translate(ByVal sql As String) As List(Of String)
            Dim p = Pieces(If(sql, ""))
            For i = 0 To p.Length - 1 Step 2
                p(i) = Regex.Replace(p(i), "#([^#]*)#", AddressOf DateLiteral)
                p(i) = Regex.Replace(p(i), "([<>])\s+([=>])", "$1$2")
            Next
            ' "+" next to a text literal joins text (FCode +'_' + Fname); SQLite would add numbers.
            For i = 1 To p.Length - 1 Step 2
                p(i - 1) = Regex.Replace(p(i - 1), "\+\s*$", "||")
                If i + 1 < p.Length Then p(i + 1) = Regex.Replace(p(i + 1), "^\s*\+", "||")
            Next
            Dim s = String.Join("", p).Trim().TrimEnd(";"c)
            Dim m = Regex.Match(s, "^(select\s+)top\s+(\d+)\s", RegexOptions.IgnoreCase)
            If m.Success Then s = m.Groups(1).Value & s.Substring(m.Length) & " LIMIT " & m.Groups(2).Value
            Dim list As New List(Of String)
            m = Regex.Match(s, "^alter\s+table\s+(\S+)\s+add\s+column\s+(.*)$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            If m.Success Then
                For Each col In Regex.Split(m.Groups(2).Value, ",(?![^(]*\))")
                    list.Add("alter table " & m.Groups(1).Value & " add column " & col.Trim())
                Next
            Else
                list.Add(s)
            End If
            Return list
        End Function

        Private Shared Function DateLiteral(ByVal m As Match) As String
            Dim d = ToDate(m.Groups(1).Value)
            If d Is Nothing Then Throw New InvalidOperationException("Syntax error in date in query expression '" & m.Value & "'.")
            Return "'" & CDate(d).ToString(Stored, CultureInfo.InvariantCulture) & "'"
        End Function

        ''' <summary>The .NET type Jet gives for a column type of the schemas (src/db); Nothing for expressions.</summary>
        Private Shared Function DeclaredType(ByVal decl As String) As Type
            decl = If(decl, "").ToUpperInvariant()
            If decl = "" Then Return Nothing
            If decl.Contains("TEXT") Then Return GetType(String)
            If decl.Contains("DATE") Then Return GetType(Date)
            If decl.Contains("BIT") Then Return GetType(Boolean)
            If decl.Contains("BYTE") Then Return GetType(Byte)
            If decl.Contains("INT") Then Return GetType(Integer)
            If decl.Contains("SINGLE") Then Return GetType(Single)
            If decl.Contains("FLOAT") Then Return GetType(Double)
            If decl.Contains("MONEY") Then Return GetType(Decimal)
            Return Nothing
        End Function

        ''' <summary>Type of an expression column from its values: whole numbers Int32 (or Int64), other numbers Decimal,
        ''' stored date text DateTime, else String.</summary>
        Private Shared Function ValueType(ByVal rows As List(Of Object()), ByVal i As Integer) As Type
            Dim ints = 0, nums = 0, dates = 0, texts = 0, big = False
            For Each v In rows
                If TypeOf v(i) Is Long Then
                    ints += 1
                    big = big OrElse CLng(v(i)) > Integer.MaxValue OrElse CLng(v(i)) < Integer.MinValue
                ElseIf TypeOf v(i) Is Double Then
                    nums += 1
                ElseIf TypeOf v(i) Is String Then
                    texts += 1
                    If Regex.IsMatch(CStr(v(i)), "^\d{4}-\d\d-\d\d \d\d:\d\d:\d\d$") Then dates += 1
                End If
            Next
            If texts > 0 Then Return If(dates = texts AndAlso ints + nums = 0, GetType(Date), GetType(String))
            If nums > 0 Then Return GetType(Decimal)
            If ints > 0 Then Return If(big, GetType(Long), GetType(Integer))
            Return GetType(String)
        End Function

        Friend Shared Function Load(ByVal r As SqliteDataReader) As DataTable
            Dim t As New DataTable, n = r.FieldCount
            Dim types(n - 1) As Type
            For i = 0 To n - 1
                types(i) = DeclaredType(r.GetDataTypeName(i))
            Next
            Dim rows As New List(Of Object())
            While r.Read()
                Dim v(n - 1) As Object
                For i = 0 To n - 1
                    If r.IsDBNull(i) Then
                        v(i) = DBNull.Value
                    ElseIf types(i) Is GetType(Date) Then
                        v(i) = If(ToDate(r.GetString(i)), DBNull.Value)
                    Else
                        v(i) = r.GetValue(i)
                    End If
                Next
                rows.Add(v)
            End While
            For i = 0 To n - 1
                If types(i) Is Nothing Then types(i) = ValueType(rows, i)
                Dim name = r.GetName(i), k = 0
                While t.Columns.Contains(name)
                    k += 1
                    name = r.GetName(i) & k
                End While
                t.Columns.Add(name, types(i))
            Next
            For Each v In rows
                For i = 0 To n - 1
                    If types(i) Is GetType(Date) AndAlso TypeOf v(i) Is String Then v(i) = ToDate(CStr(v(i)))
                    If Not TypeOf v(i) Is DBNull Then v(i) = Convert.ChangeType(v(i), types(i), CultureInfo.InvariantCulture)
                Next
                t.Rows.Add(v)
            Next
            Return t
        End Function
    End Class

End Namespace
