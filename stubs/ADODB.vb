' Stand-in for ADODB (Microsoft ActiveX Data Objects, COM) over Jet 4.0: Connection and a client-side
' Recordset on the SQLite files that stand for the .mdb databases (Jet itself is System.Data.OleDb.JetEngine,
' in OleDb.vb). Only the members the program calls are here.
Namespace ADODB
    Public Class Connection
        Friend File As String
        Public Sub Open(ByVal ConnectionString As String)
            File = System.Data.OleDb.JetEngine.ResolvePath(System.Data.OleDb.JetEngine.DataSource(ConnectionString))
        End Sub
        Public Function Execute(ByVal CommandText As String) As Recordset
            Dim rst As New Recordset
            rst.Open(CommandText, Me)
            Return rst
        End Function
        Public Sub Close()
            File = Nothing
        End Sub
    End Class

    ' The rows of a query read at Open; Update writes the current (or new) row back to the table named in the SELECT.
    Public Class Recordset
        Private file, table As String
        Friend names As New List(Of String)
        Private kinds As New List(Of System.Data.OleDb.JetEngine.Kind)
        Private rows As New List(Of Object())
        Private pos As Integer
        Private changed As New List(Of Integer)
        Private adding As Boolean

        ''' <summary>
        ''' CursorType and LockType are ignored in this stub, so any recordset can be updated,
        ''' unlike ADO, where the default read-only lock makes Update fail.
        ''' </summary>
        Public Sub Open(ByVal Source As Object, ByVal ActiveConnection As Object, Optional ByVal CursorType As Integer = -1, Optional ByVal LockType As Integer = -1)
            file = CType(ActiveConnection, Connection).File
            Dim t = System.Data.OleDb.JetEngine.Run(file, CStr(Source))
            If t Is Nothing Then Return
            table = Text.RegularExpressions.Regex.Match(CStr(Source), "\bFROM\s+\[?(\w+)", Text.RegularExpressions.RegexOptions.IgnoreCase).Groups(1).Value
            For Each c As DataColumn In t.Columns
                names.Add(c.ColumnName)
                kinds.Add(System.Data.OleDb.JetEngine.KindOf(c.DataType))
            Next
            rows = t.Rows.Cast(Of DataRow)().Select(Function(r) r.ItemArray).ToList()
        End Sub
        ''' <summary>
        ''' Gives the number of rows read whatever the cursor, whereas ADO gives -1 for its default
        ''' forward-only cursor.
        ''' </summary>
        Public ReadOnly Property RecordCount As Integer
            Get
                Return rows.Count
            End Get
        End Property
        Public ReadOnly Property EOF As Boolean
            Get
                Return pos >= rows.Count
            End Get
        End Property
        Public Sub MoveFirst()
            pos = 0
        End Sub
        ''' <summary>
        ''' At EOF this stub leaves the position where it is, unlike ADO, which raises an error.
        ''' </summary>
        Public Sub MoveNext()
            If pos < rows.Count Then pos += 1
        End Sub
        ' Criteria "Field='value'" (or [Field]): the first row from the current one whose field equals the value,
        ' compared as text without regard to case (numbers as numbers); EOF when none does.
        Public Sub Find(ByVal Criteria As String, Optional ByVal SkipRecords As Integer = 0, Optional ByVal SearchDirection As Integer = 1, Optional ByVal Start As Object = Nothing)
            ' SkipRecords, SearchDirection and Start are ignored here, and the search always runs
            ' forward from the current row; ADO honours all three.
            Dim m = Text.RegularExpressions.Regex.Match(Criteria, "^\s*\[?([^\]=\s]+)\]?\s*=\s*(.*?)\s*$")
            Dim i = Fields.IndexOf(m.Groups(1).Value)
            Dim value = m.Groups(2).Value
            If value.Length >= 2 AndAlso value.StartsWith("'") AndAlso value.EndsWith("'") Then value = value.Substring(1, value.Length - 2).Replace("''", "'")
            While pos < rows.Count
                Dim v = rows(pos)(i)
                If Not IsDBNull(v) AndAlso (String.Equals(CStr(v), value, StringComparison.OrdinalIgnoreCase) OrElse
                    ((TypeOf v Is Double OrElse TypeOf v Is Integer) AndAlso IsNumeric(value) AndAlso CDbl(v) = CDbl(value))) Then Return
                pos += 1
            End While
        End Sub
        Public ReadOnly Property Fields As Fields
            Get
                Return New Fields(Me)
            End Get
        End Property
        ''' <summary>
        ''' Field changes still pending on the current row are not saved first, unlike ADO, whose
        ''' AddNew calls Update on them.
        ''' </summary>
        Public Sub AddNew()
            rows.Add(Enumerable.Repeat(Of Object)(DBNull.Value, names.Count).ToArray())
            pos = rows.Count - 1
            adding = True
        End Sub
        ' Writes the fields set since the last Update: an INSERT after AddNew, else an UPDATE of the row by its ID.
        Public Sub Update()
            If changed.Count = 0 Then Return
            Dim cols = changed.Select(Function(i) "[" & names(i) & "]")
            Dim values = changed.Select(Function(i) rows(pos)(i)).ToList()
            If adding Then
                System.Data.OleDb.JetEngine.Run(file, "INSERT INTO [" & table & "](" & String.Join(",", cols) & ") VALUES(" & String.Join(",", cols.Select(Function(c) "?")) & ")", values)
                Dim id = Fields.IndexOf("ID", False)
                If id >= 0 Then rows(pos)(id) = System.Data.OleDb.JetEngine.Run(file, "SELECT max(ID) FROM [" & table & "]").Rows(0)(0)
            Else
                values.Add(Fields("ID").Value)
                System.Data.OleDb.JetEngine.Run(file, "UPDATE [" & table & "] SET " & String.Join(",", cols.Select(Function(c) c & "=?")) & " WHERE [ID]=?", values)
            End If
            changed.Clear()
            adding = False
        End Sub
        Public Function Clone() As Recordset
            Dim rst = CType(MemberwiseClone(), Recordset)
            rst.pos = 0
            rst.changed = New List(Of Integer)
            Return rst
        End Function

        Friend Function GetValue(ByVal i As Integer) As Object
            If EOF Then Throw New InvalidOperationException("Either BOF or EOF is True, or the current record has been deleted. Requested operation requires a current record.")
            Return rows(pos)(i)
        End Function
        Friend Sub SetValue(ByVal i As Integer, ByVal value As Object)
            Dim v = System.Data.OleDb.JetEngine.JetValue(value, kinds(i))
            If IsDBNull(v) AndAlso Not (value Is Nothing OrElse IsDBNull(value) OrElse value.ToString().Trim() = "") Then
                Throw New InvalidCastException("Multiple-step operation generated errors. Check each status value.")
            End If
            GetValue(i)
            rows(pos)(i) = v
            If Not changed.Contains(i) Then changed.Add(i)
        End Sub
    End Class

    Public Class Fields
        Private ReadOnly rst As Recordset
        Friend Sub New(ByVal rst As Recordset)
            Me.rst = rst
        End Sub
        Public ReadOnly Property Count As Integer
            Get
                Return rst.names.Count
            End Get
        End Property
        ' By ordinal or by name (any letter case).
        Default Public ReadOnly Property Item(ByVal Index As Object) As Field
            Get
                If TypeOf Index Is String Then Return New Field(rst, IndexOf(CStr(Index)))
                Return New Field(rst, CInt(Index))
            End Get
        End Property
        Friend Function IndexOf(ByVal name As String, Optional ByVal mustExist As Boolean = True) As Integer
            Dim i = rst.names.FindIndex(Function(n) String.Equals(n, name, StringComparison.OrdinalIgnoreCase))
            If i < 0 AndAlso mustExist Then Throw New IndexOutOfRangeException("Item cannot be found in the collection corresponding to the requested name or ordinal.")
            Return i
        End Function
    End Class

    Public Class Field
        Private ReadOnly rst As Recordset
        Private ReadOnly index As Integer
        Friend Sub New(ByVal rst As Recordset, ByVal index As Integer)
            Me.rst = rst
            Me.index = index
        End Sub
        Public Property Value As Object
            Get
                Return rst.GetValue(index)
            End Get
            Set(ByVal v As Object)
                rst.SetValue(index, v)
            End Set
        End Property
    End Class
End Namespace
