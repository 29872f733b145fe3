' Stand-in for DAO (Data Access Objects, COM) over Jet 4.0: DBEngine.CompactDatabase on the SQLite files
' that stand for the .mdb databases. Only the members the program calls are here.
Namespace DAO
    Public Class DBEngine
        ' Writes a compacted copy of SrcName to DstName (SQLite's VACUUM INTO); like Jet, it fails when
        ' DstName already exists. The locale and password arguments mean nothing here.
        Public Sub CompactDatabase(ByVal SrcName As String, ByVal DstName As String, Optional ByVal DstLocale As Object = Nothing, Optional ByVal Options As Object = Nothing, Optional ByVal SrcLocale As Object = Nothing)
            Dim src = System.Data.OleDb.JetEngine.ResolvePath(SrcName)
            Dim dst = DstName.Replace("\"c, "/"c)
            dst = IO.Path.Combine(System.Data.OleDb.JetEngine.ResolvePath(IO.Path.GetDirectoryName(dst)), IO.Path.GetFileName(dst))
            If IO.Directory.GetFiles(IO.Path.GetDirectoryName(dst)).Any(Function(f) String.Equals(f, dst, StringComparison.OrdinalIgnoreCase)) Then
                Throw New IO.IOException("Database already exists.")
            End If
            Using cnn = System.Data.OleDb.JetEngine.Connect(src), cmd As New Mono.Data.Sqlite.SqliteCommand("VACUUM INTO '" & dst.Replace("'", "''") & "'", cnn)
                cmd.ExecuteNonQuery()
            End Using
        End Sub
    End Class
End Namespace
