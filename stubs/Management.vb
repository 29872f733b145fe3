' Stand-in for System.Management (WMI), which Mono does not implement: the one query the program makes,
' Win32_ComputerSystemProduct, answers IdentifyingNumber with this machine's own identity (the DMI product
' UUID when readable, else /etc/machine-id), so that a copy registered elsewhere, or not at all, is not
' taken as registered here. Only the members the program calls are here.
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
        Friend QueryString As String
    End Class
    Public Class WqlObjectQuery
        Inherits ObjectQuery
        Public Sub New(ByVal query As String)
            QueryString = query
        End Sub
    End Class
    Public Class ManagementObject
        Private ReadOnly props As Dictionary(Of String, Object)
        Friend Sub New(ByVal props As Dictionary(Of String, Object))
            Me.props = props
        End Sub
        Default Public ReadOnly Property Item(ByVal propertyName As String) As Object
            Get
                Return props(propertyName)
            End Get
        End Property
    End Class
    Public Class ManagementObjectSearcher
        Private ReadOnly query As ObjectQuery
        Public Sub New(ByVal scope As ManagementScope, ByVal query As ObjectQuery)
            Me.query = query
        End Sub
        Public Function [Get]() As List(Of ManagementObject)
            Dim found As New List(Of ManagementObject)
            If query.QueryString.IndexOf("Win32_ComputerSystemProduct", StringComparison.OrdinalIgnoreCase) < 0 Then Return found
            Dim id = ""
            For Each f In {"/sys/class/dmi/id/product_uuid", "/etc/machine-id"}
                Try
                    id = IO.File.ReadAllText(f).Trim()
                Catch ex As Exception
                End Try
                If id <> "" Then Exit For
            Next
            found.Add(New ManagementObject(New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase) From {{"IdentifyingNumber", id}}))
            Return found
        End Function
    End Class
End Namespace
