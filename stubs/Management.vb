' Stand-in for System.Management (WMI): skeleton, filled in by the WMI stand-in work.
Namespace Global.System.Management
    Public Class ConnectionOptions
    End Class
    Public Class ManagementScope
        Public Sub New(ByVal path As String, ByVal options As ConnectionOptions)
        End Sub
        Public Sub Connect()
        End Sub
    End Class
    Public Class ObjectQuery
    End Class
    Public Class WqlObjectQuery
        Inherits ObjectQuery
        Public Sub New(ByVal query As String)
        End Sub
    End Class
    Public Class ManagementObject
        Default Public ReadOnly Property Item(ByVal propertyName As String) As Object
            Get
                Throw New NotImplementedException()
            End Get
        End Property
    End Class
    Public Class ManagementObjectSearcher
        Public Sub New(ByVal scope As ManagementScope, ByVal query As ObjectQuery)
        End Sub
        Public Function [Get]() As List(Of ManagementObject)
            Throw New NotImplementedException()
        End Function
    End Class
End Namespace
