' Stand-in for ADODB (Microsoft ActiveX Data Objects, COM) over Jet 4.0: skeleton, filled in by the Jet stand-in work.
Namespace ADODB
    Public Class Connection
        Public Sub Open(ByVal ConnectionString As String)
            Throw New NotImplementedException()
        End Sub
        Public Function Execute(ByVal CommandText As String) As Recordset
            Throw New NotImplementedException()
        End Function
        Public Sub Close()
        End Sub
    End Class

    Public Class Recordset
        Public Sub Open(ByVal Source As Object, ByVal ActiveConnection As Object, Optional ByVal CursorType As Integer = -1, Optional ByVal LockType As Integer = -1)
            Throw New NotImplementedException()
        End Sub
        Public ReadOnly Property RecordCount As Integer
            Get
                Throw New NotImplementedException()
            End Get
        End Property
        Public ReadOnly Property EOF As Boolean
            Get
                Throw New NotImplementedException()
            End Get
        End Property
        Public Sub MoveFirst()
        End Sub
        Public Sub MoveNext()
        End Sub
        Public Sub Find(ByVal Criteria As String, Optional ByVal SkipRecords As Integer = 0, Optional ByVal SearchDirection As Integer = 1, Optional ByVal Start As Object = Nothing)
        End Sub
        Public ReadOnly Property Fields As Fields
            Get
                Throw New NotImplementedException()
            End Get
        End Property
        Public Sub AddNew()
        End Sub
        Public Sub Update()
        End Sub
        Public Function Clone() As Recordset
            Throw New NotImplementedException()
        End Function
    End Class

    Public Class Fields
        Public ReadOnly Property Count As Integer
            Get
                Throw New NotImplementedException()
            End Get
        End Property
        Default Public ReadOnly Property Item(ByVal Index As Object) As Field
            Get
                Throw New NotImplementedException()
            End Get
        End Property
    End Class

    Public Class Field
        Public Property Value As Object
    End Class
End Namespace
