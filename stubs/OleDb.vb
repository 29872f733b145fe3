' Stand-in for System.Data.OleDb over Jet 4.0 and the Jet text driver: skeleton, filled in by the Jet stand-in work.
Namespace Global.System.Data.OleDb
    Public Class OleDbConnection
        Public Sub New(ByVal connectionString As String)
        End Sub
    End Class
    Public Class OleDbCommand
        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection)
        End Sub
        Public ReadOnly Property Parameters As OleDbParameterCollection
            Get
                Throw New NotImplementedException()
            End Get
        End Property
    End Class
    Public Class OleDbParameterCollection
        Public Function AddWithValue(ByVal parameterName As String, ByVal value As Object) As Object
            Throw New NotImplementedException()
        End Function
    End Class
    Public Class OleDbDataAdapter
        Public Sub New(ByVal selectCommandText As String, ByVal selectConnection As OleDbConnection)
        End Sub
        Public Sub New(ByVal selectCommand As OleDbCommand)
        End Sub
        Public Function Fill(ByVal dataSet As DataSet, ByVal srcTable As String) As Integer
            Throw New NotImplementedException()
        End Function
    End Class
End Namespace
