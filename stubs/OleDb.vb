' Stand-in for System.Data.OleDb over Jet 4.0 (Microsoft.Jet.OLEDB.4.0) and the Jet text driver.
' Each .mdb is an SQLite database file under the same name, reached through Mono.Data.Sqlite; JetEngine
' below is the Jet part that the ADODB and DAO stand-ins share: the connection string, the SQL dialect
' and the typed values. Only the members the program calls are here.
Namespace Global.System.Data.OleDb
    Public Class OleDbConnection
        Friend ReadOnly ConnectionString As String
        Public Sub New(ByVal connectionString As String)
            Me.ConnectionString = connectionString
        End Sub
    End Class

    Public Class OleDbCommand
        Friend ReadOnly CommandText As String
        Friend ReadOnly Connection As OleDbConnection
        Private ReadOnly params As New OleDbParameterCollection
        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection)
            CommandText = cmdText
            Me.Connection = connection
        End Sub
        Public ReadOnly Property Parameters As OleDbParameterCollection
            Get
                Return params
            End Get
        End Property
    End Class

    ' Jet's OLE DB parameters are positional: the names are not looked at, the values bind to the ? in order.
    Public Class OleDbParameterCollection
        Friend ReadOnly Values As New List(Of Object)
        Public Function AddWithValue(ByVal parameterName As String, ByVal value As Object) As Object
            Values.Add(value)
            Return value
        End Function
    End Class

    Public Class OleDbDataAdapter
        Private ReadOnly cmd As OleDbCommand
        Public Sub New(ByVal selectCommandText As String, ByVal selectConnection As OleDbConnection)
            cmd = New OleDbCommand(selectCommandText, selectConnection)
        End Sub
        Public Sub New(ByVal selectCommand As OleDbCommand)
            cmd = selectCommand
        End Sub
        ' A SELECT fills the table srcTable of the DataSet; any other statement just runs (Jet does the same).
        Public Function Fill(ByVal dataSet As DataSet, ByVal srcTable As String) As Integer
            Dim cs = cmd.Connection.ConnectionString
            Dim t As DataTable
            If JetEngine.IsTextDriver(cs) Then
                Dim m = Text.RegularExpressions.Regex.Match(cmd.CommandText, "\bFROM\s+(?:\[([^\]]+)\]|(\S+))", Text.RegularExpressions.RegexOptions.IgnoreCase)
                t = JetEngine.ReadCsv(JetEngine.ResolvePath(IO.Path.Combine(JetEngine.DataSource(cs), (m.Groups(1).Value & m.Groups(2).Value).Replace("\"c, "/"c))))
            Else
                t = JetEngine.Run(JetEngine.ResolvePath(JetEngine.DataSource(cs)), cmd.CommandText, cmd.Parameters.Values)
                If t Is Nothing Then Return 0
            End If
            t.TableName = srcTable
            dataSet.Tables.Add(t)
            Return t.Rows.Count
        End Function
    End Class

    ''' <summary>Jet 4.0 on SQLite, shared by the ADODB, OleDb and DAO stand-ins.</summary>
    Friend NotInheritable Class JetEngine
        Private Const IsoFormat As String = "yyyy-MM-dd HH:mm:ss"
        Private Const IsoGlob As String = "'[0-9][0-9][0-9][0-9]-[0-9][0-9]-[0-9][0-9] [0-9][0-9]:[0-9][0-9]:[0-9][0-9]'"
        Private Const Opts As Text.RegularExpressions.RegexOptions = Text.RegularExpressions.RegexOptions.IgnoreCase
        Private Shared ReadOnly Inv As Globalization.CultureInfo = Globalization.CultureInfo.InvariantCulture

        ' The kinds of Jet column: Date, Boolean (Yes/No), Integer (Long), Double, String; None for an expression.
        Friend Enum Kind
            None
            [Date]
            [Boolean]
            [Integer]
            [Double]
            [String]
        End Enum

        Shared Sub New()
            Mono.Data.Sqlite.SqliteFunction.RegisterFunction(GetType(JetValueFunction))
        End Sub

        ' The Data Source of a connection string as written (a Jet .mdb, or the folder of the text driver).
        Friend Shared Function DataSource(ByVal cs As String) As String
            Return Text.RegularExpressions.Regex.Match(cs, "Data Source\s*=\s*([^;""]*)", Opts).Groups(1).Value.Trim()
        End Function

        Friend Shared Function IsTextDriver(ByVal cs As String) As Boolean
            Return Text.RegularExpressions.Regex.IsMatch(cs, "Extended Properties\s*=\s*""?\s*text\b", Opts)
        End Function

        ' A path as the program writes it (backslashes, any letter case) to the existing file or folder.
        ' A missing one is an error, as with Jet, which never creates a database on open.
        Friend Shared Function ResolvePath(ByVal p As String) As String
            Dim cur = If(p.StartsWith("/") OrElse p.StartsWith("\"), "/", Environment.CurrentDirectory)
            For Each part In p.Replace("\"c, "/"c).Split("/"c)
                If part = "" OrElse part = "." Then Continue For
                Dim nxt = IO.Path.Combine(cur, part)
                If Not IO.File.Exists(nxt) AndAlso Not IO.Directory.Exists(nxt) Then
                    nxt = If(IO.Directory.Exists(cur), IO.Directory.GetFileSystemEntries(cur).FirstOrDefault(
                        Function(e) String.Equals(IO.Path.GetFileName(e), part, StringComparison.OrdinalIgnoreCase)), Nothing)
                    If nxt Is Nothing Then Throw New IO.FileNotFoundException("Could not find file '" & p & "'.", p)
                End If
                cur = nxt
            Next
            Return cur
        End Function

        Friend Shared Function Connect(ByVal file As String) As Mono.Data.Sqlite.SqliteConnection
            Dim cnn As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & file)
            cnn.Open()
            Return cnn
        End Function

        Friend Shared Function IsSelect(ByVal sql As String) As Boolean
            Return Text.RegularExpressions.Regex.IsMatch(sql, "^[\s(]*SELECT\b", Opts)
        End Function

        ' Runs one statement on the database file: a SELECT gives its rows as a typed DataTable; any other
        ' statement runs and gives Nothing, after the values it wrote are stored the way Jet keeps them.
        Friend Shared Function Run(ByVal file As String, ByVal sql As String, Optional ByVal params As IEnumerable(Of Object) = Nothing) As DataTable
            Using cnn = Connect(file), cmd As New Mono.Data.Sqlite.SqliteCommand(Translate(sql), cnn)
                If params IsNot Nothing Then
                    For Each v In params
                        cmd.Parameters.Add(New Mono.Data.Sqlite.SqliteParameter() With {.Value = ToStored(v)})
                    Next
                End If
                If IsSelect(sql) Then
                    Using r = cmd.ExecuteReader()
                        Return Load(r)
                    End Using
                End If
                cmd.ExecuteNonQuery()
                Dim m = Text.RegularExpressions.Regex.Match(sql, "^\s*(?:INSERT\s+INTO|UPDATE)\s+\[?(\w+)", Opts)
                If m.Success Then Normalise(cnn, m.Groups(1).Value)
                Return Nothing
            End Using
        End Function

        ' Jet SQL to SQLite, outside the quoted strings: #m/d/yyyy# date literals become stored date text;
        ' Create Table's "ID INT IDENTITY(1,1) NOT NULL primary key" becomes an autoincrement key, and its
        ' text columns compare without regard to case, as Jet's do.
        Friend Shared Function Translate(ByVal sql As String) As String
            Dim parts = Text.RegularExpressions.Regex.Split(sql, "('(?:[^']|'')*')")
            Dim isCreate = Text.RegularExpressions.Regex.IsMatch(sql, "^\s*CREATE\s+TABLE\b", Opts)
            For i = 0 To parts.Length - 1 Step 2
                parts(i) = Text.RegularExpressions.Regex.Replace(parts(i), "#([^#]+)#", Function(m) "'" & LiteralDate(m.Groups(1).Value).ToString(IsoFormat, Inv) & "'")
                If isCreate Then
                    parts(i) = Text.RegularExpressions.Regex.Replace(parts(i), "\bINT(?:EGER)?\s+IDENTITY\s*\(\s*\d+\s*,\s*\d+\s*\)((?:\s+NOT\s+NULL)?)\s+PRIMARY\s+KEY", "INTEGER$1 PRIMARY KEY AUTOINCREMENT", Opts)
                    parts(i) = Text.RegularExpressions.Regex.Replace(parts(i), "\b((?:VAR)?CHAR\s*\(\s*\d+\s*\)|TEXT|MEMO)(?!\s+COLLATE)", "$1 COLLATE NOCASE", Opts)
                End If
            Next
            Return String.Concat(parts)
        End Function

        ' A date literal as Jet reads it: month first, whatever the culture; day first only where that
        ' is no date.
        Private Shared Function LiteralDate(ByVal s As String) As Date
            Dim d As Date
            If Date.TryParse(s, Inv, Globalization.DateTimeStyles.None, d) Then Return d
            Return CDate(JetValue(s, Kind.Date))
        End Function

        ' The kind of a declared column type (the shipped schema writes DATETIME, YESNO, INTEGER, DOUBLE, TEXT...).
        Friend Shared Function KindOf(ByVal declType As String) As Kind
            Dim t = If(declType, "").ToUpperInvariant()
            If t = "" Then Return Kind.None
            If t.Contains("DATE") OrElse t.Contains("TIME") Then Return Kind.Date
            If t.Contains("YESNO") OrElse t.Contains("BIT") OrElse t.Contains("BOOL") Then Return Kind.Boolean
            If t.Contains("INT") Then Return Kind.Integer
            If t.Contains("DOUBLE") OrElse t.Contains("REAL") OrElse t.Contains("FLOAT") OrElse t.Contains("NUMERIC") OrElse t.Contains("CURRENCY") Then Return Kind.Double
            Return Kind.String
        End Function

        Friend Shared Function KindOf(ByVal t As Type) As Kind
            For Each k As Kind In [Enum].GetValues(GetType(Kind))
                If k <> Kind.None AndAlso ClrType(k) Is t Then Return k
            Next
            Return Kind.None
        End Function

        Friend Shared Function ClrType(ByVal k As Kind) As Type
            Select Case k
                Case Kind.Date : Return GetType(Date)
                Case Kind.Boolean : Return GetType(Boolean)
                Case Kind.Integer : Return GetType(Integer)
                Case Kind.Double : Return GetType(Double)
                Case Kind.String : Return GetType(String)
            End Select
            Return GetType(Object)
        End Function

        ' A value as Jet gives it for a column of that kind: Date, Boolean, Integer, Double or String,
        ' DBNull for Null or for what the kind cannot hold; text is read as the culture writes it
        ' (dates as M/d/yyyy with or without a time, "Yes"/"True"/-1 as True).
        Friend Shared Function JetValue(ByVal v As Object, ByVal k As Kind) As Object
            If v Is Nothing OrElse IsDBNull(v) Then Return DBNull.Value
            Dim s = TryCast(v, String)
            If s IsNot Nothing Then s = s.Trim()
            Try
                Select Case k
                    Case Kind.Date
                        If TypeOf v Is Date Then Return v
                        Dim d As Date
                        If Date.TryParseExact(s, IsoFormat, Inv, Globalization.DateTimeStyles.None, d) OrElse
                           Date.TryParse(s, Globalization.CultureInfo.CurrentCulture, Globalization.DateTimeStyles.None, d) OrElse
                           Date.TryParse(s, Inv, Globalization.DateTimeStyles.None, d) Then Return d
                    Case Kind.Boolean
                        If s Is Nothing Then Return Convert.ToDouble(v) <> 0
                        Select Case s.ToLowerInvariant()
                            Case "yes", "true", "on" : Return True
                            Case "no", "false", "off", "" : Return False
                        End Select
                        Return Double.Parse(s, Globalization.CultureInfo.CurrentCulture) <> 0
                    Case Kind.Integer, Kind.Double
                        Dim x As Double = If(s Is Nothing, Convert.ToDouble(v), If(s = "", Double.NaN, Double.Parse(s, Globalization.NumberStyles.Any, Globalization.CultureInfo.CurrentCulture)))
                        If Double.IsNaN(x) Then Return DBNull.Value
                        If k = Kind.Integer Then Return CInt(x)
                        Return x
                    Case Kind.String
                        Return Convert.ToString(v, Inv)
                    Case Else
                        Return v
                End Select
            Catch ex As Exception When TypeOf ex Is FormatException OrElse TypeOf ex Is InvalidCastException OrElse TypeOf ex Is OverflowException
            End Try
            Return DBNull.Value
        End Function

        ' A value as it is stored: dates as ISO text (so =, < and Between compare in calendar order), Yes/No as 1 or 0.
        Friend Shared Function ToStored(ByVal v As Object) As Object
            If TypeOf v Is Date Then Return CDate(v).ToString(IsoFormat, Inv)
            If TypeOf v Is Boolean Then Return If(CBool(v), 1, 0)
            Return v
        End Function

        ' Keeps what a write left in table tbl the way Jet stores it: text in Date columns as ISO dates,
        ' Yes/No as 1/0, text in number columns as numbers ('' is Null in both, or the column's default).
        Friend Shared Sub Normalise(ByVal cnn As Mono.Data.Sqlite.SqliteConnection, ByVal tbl As String)
            Dim sets As New List(Of String), conds As New List(Of String)
            Using cmd As New Mono.Data.Sqlite.SqliteCommand("PRAGMA table_info([" & tbl & "])", cnn), r = cmd.ExecuteReader()
                While r.Read()
                    Dim c = "[" & r.GetString(1) & "]", k = KindOf(r.GetString(2))
                    If k = Kind.Date OrElse k = Kind.Boolean OrElse k = Kind.Integer OrElse k = Kind.Double Then
                        sets.Add(c & "=jetvalue(" & c & "," & CInt(k) & ")")
                        conds.Add(If(k = Kind.Date, "(typeof(" & c & ")='text' AND " & c & " NOT GLOB " & IsoGlob & ")",
                                  If(k = Kind.Boolean, "(" & c & " NOT IN (0,1))", "typeof(" & c & ")='text'")))
                    End If
                End While
            End Using
            If sets.Count = 0 Then Return
            Using cmd As New Mono.Data.Sqlite.SqliteCommand("UPDATE OR REPLACE [" & tbl & "] SET " & String.Join(",", sets) & " WHERE " & String.Join(" OR ", conds), cnn)
                cmd.ExecuteNonQuery()
            End Using
        End Sub

        ' The rows of a reader as a DataTable typed the way Jet types its columns.
        Friend Shared Function Load(ByVal r As Mono.Data.Sqlite.SqliteDataReader) As DataTable
            Dim t As New DataTable
            Dim kinds(r.FieldCount - 1) As Kind
            For i = 0 To r.FieldCount - 1
                kinds(i) = KindOf(r.GetDataTypeName(i))
                Dim name = r.GetName(i)
                If t.Columns.Contains(name) Then name = name & i
                t.Columns.Add(name, ClrType(kinds(i)))
            Next
            While r.Read()
                Dim row(r.FieldCount - 1) As Object
                For i = 0 To r.FieldCount - 1
                    Dim v As Object
                    Try
                        v = r.GetValue(i)
                    Catch ex As FormatException
                        v = r.GetString(i)
                    End Try
                    row(i) = If(kinds(i) = Kind.None, v, JetValue(v, kinds(i)))
                Next
                t.Rows.Add(row)
            End While
            Return t
        End Function

        ' The Jet text driver: a comma-delimited file, fields optionally in double quotes, the first line the
        ' column names (HDR=YES). A column whose values are all numbers is Double, all dates DateTime, else
        ' text; an empty field is Null.
        Friend Shared Function ReadCsv(ByVal file As String) As DataTable
            Dim rows As New List(Of List(Of String)), row As New List(Of String), fld As New Text.StringBuilder
            Dim s = IO.File.ReadAllText(file), quoted = False, i = 0
            While i < s.Length
                Dim c = s(i)
                If quoted Then
                    If c <> """"c Then
                        fld.Append(c)
                    ElseIf i + 1 < s.Length AndAlso s(i + 1) = """"c Then
                        fld.Append(c) : i += 1
                    Else
                        quoted = False
                    End If
                ElseIf c = """"c Then
                    quoted = True
                ElseIf c = ","c Then
                    row.Add(fld.ToString()) : fld.Clear()
                ElseIf c = vbCr OrElse c = vbLf Then
                    If c = vbCr AndAlso i + 1 < s.Length AndAlso s(i + 1) = vbLf Then i += 1
                    row.Add(fld.ToString()) : fld.Clear()
                    If row.Count > 1 OrElse row(0) <> "" Then rows.Add(row)
                    row = New List(Of String)
                Else
                    fld.Append(c)
                End If
                i += 1
            End While
            If fld.Length > 0 OrElse row.Count > 0 Then row.Add(fld.ToString()) : rows.Add(row)
            Dim t As New DataTable, kinds As New List(Of Kind)
            If rows.Count = 0 Then Return t
            For col = 0 To rows(0).Count - 1
                Dim name = rows(0)(col).Trim(), n = col
                If name = "" OrElse t.Columns.Contains(name) Then name = "F" & (col + 1)
                Dim values = rows.Skip(1).Select(Function(x) If(n < x.Count, x(n).Trim(), "")).Where(Function(x) x <> "").ToList()
                Dim k = Kind.String
                If values.Count > 0 AndAlso values.All(Function(x) Not IsDBNull(JetValue(x, Kind.Double))) Then
                    k = Kind.Double
                ElseIf values.Count > 0 AndAlso values.All(Function(x) Not IsDBNull(JetValue(x, Kind.Date))) Then
                    k = Kind.Date
                End If
                t.Columns.Add(name, ClrType(k))
                kinds.Add(k)
            Next
            For Each x In rows.Skip(1)
                t.Rows.Add(Enumerable.Range(0, t.Columns.Count).Select(Function(c) If(c < x.Count AndAlso x(c).Trim() <> "", JetValue(x(c).Trim(), kinds(c)), DBNull.Value)).ToArray())
            Next
            Return t
        End Function
    End Class

    ' jetvalue(x, kind) in SQL: the stored form of a value written into a column of that kind (see Normalise).
    <Mono.Data.Sqlite.SqliteFunction(Name:="jetvalue", Arguments:=2, FuncType:=Mono.Data.Sqlite.FunctionType.Scalar)>
    Friend Class JetValueFunction
        Inherits Mono.Data.Sqlite.SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            Dim k = CType(CInt(args(1)), JetEngine.Kind)
            If TypeOf args(0) Is String AndAlso CStr(args(0)).Trim() <> "" AndAlso IsDBNull(JetEngine.JetValue(args(0), k)) Then Return args(0)
            Return JetEngine.ToStored(JetEngine.JetValue(args(0), k))
        End Function
    End Class
End Namespace
