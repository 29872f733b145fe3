' Stand-in for DAO (Data Access Objects, COM) over Jet 4.0: skeleton, filled in by the Jet stand-in work.
Namespace DAO
    Public Class DBEngine
        Public Sub CompactDatabase(ByVal SrcName As String, ByVal DstName As String, Optional ByVal DstLocale As Object = Nothing, Optional ByVal Options As Object = Nothing, Optional ByVal SrcLocale As Object = Nothing)
            Throw New NotImplementedException()
        End Sub
    End Class
End Namespace
