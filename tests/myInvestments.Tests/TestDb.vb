Imports Mono.Data.Sqlite

' The program keeps its database location and working folder in globals: the tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' A fresh copy of the shipped databases in a temporary folder, with the program pointed at it,
''' and a timer that answers the modal boxes a job shows, so that no test waits on a user.
''' </summary>
Public Class TestDb
    Implements IDisposable

    Public ReadOnly Folder As String
    Private ReadOnly answers As New List(Of String)
    Private WithEvents answerTimer As New Timer With {.Interval = 150}

    Public Sub New()
        Folder = Path.Combine(Path.GetTempPath(), "myInvTest" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Path.Combine(Folder, "userFiles"))
        Dim src = SourceFolder()
        MakeDb(Path.Combine(src, "MyInvestments.sql"), "myInvestments.MDB")
        MakeDb(Path.Combine(src, "MyInvestments.sql"), "blankDB.mdb")
        MakeDb(Path.Combine(src, "myInvSys.sql"), "myInvSys.mdb")
        myInvestments.InvestMain.gDBLocation = Folder & "\"
        myInvestments.InvestMain.dbName = "myInvestments.MDB"
        Environment.CurrentDirectory = Folder
    End Sub

    ''' <summary>The src folder of the repository, where the schema files are.</summary>
    Public Shared Function SourceFolder() As String
        Dim d = New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        While d IsNot Nothing AndAlso Not File.Exists(Path.Combine(d.FullName, "src", "MyInvestments.sql"))
            d = d.Parent
        End While
        Return Path.Combine(d.FullName, "src")
    End Function

    Private Sub MakeDb(ByVal sqlFile As String, ByVal name As String)
        Using cnn As New SqliteConnection("Data Source=" & Path.Combine(Folder, name))
            cnn.Open()
            Using cmd As New SqliteCommand(File.ReadAllText(sqlFile), cnn)
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>Runs SQL straight on a database of the folder, as a check from outside the program.</summary>
    Public Function Query(ByVal sql As String, Optional ByVal db As String = "myInvestments.MDB") As DataTable
        Using cnn As New SqliteConnection("Data Source=" & Path.Combine(Folder, db))
            cnn.Open()
            Dim t As New DataTable()
            Using cmd As New SqliteCommand(sql, cnn), r = cmd.ExecuteReader()
                t.Load(r)
            End Using
            Return t
        End Using
    End Function

    Public Function Scalar(ByVal sql As String, Optional ByVal db As String = "myInvestments.MDB") As Object
        Using cnn As New SqliteConnection("Data Source=" & Path.Combine(Folder, db))
            cnn.Open()
            Using cmd As New SqliteCommand(sql, cnn)
                Return cmd.ExecuteScalar()
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Answers the modal boxes that open from now on, one a tick: each answer is the text of the
    ''' button to press ("OK", "Yes", "No", "Cancel"...); with no answer left, the box is closed.
    ''' The texts of the boxes answered are kept in Seen.
    ''' </summary>
    Public ReadOnly Seen As New List(Of String)
    Public Sub Answer(ParamArray ByVal buttons() As String)
        answers.AddRange(buttons)
        answerTimer.Start()
    End Sub

    Private Sub answerTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles answerTimer.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If Not f.Modal Then Continue For
            Dim msg = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            Seen.Add(f.Text & ": " & If(msg IsNot Nothing, msg.GetValue(f), String.Join(" ", f.Controls.Cast(Of Control)().Select(Function(c) c.Text))))
            Dim btn = If(answers.Count > 0, FindButton(f, answers(0)), Nothing)
            If answers.Count > 0 Then answers.RemoveAt(0)
            If btn IsNot Nothing Then btn.PerformClick() Else f.Close()
            Exit For
        Next
    End Sub

    Private Shared Function FindButton(ByVal parent As Control, ByVal text As String) As Button
        For Each c As Control In parent.Controls
            Dim b = TryCast(c, Button)
            If b IsNot Nothing AndAlso b.Text.Replace("&", "") = text Then Return b
            Dim inner = FindButton(c, text)
            If inner IsNot Nothing Then Return inner
        Next
        Return Nothing
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        answerTimer.Stop()
        Environment.CurrentDirectory = Path.GetTempPath()
        Try
            Directory.Delete(Folder, True)
        Catch
        End Try
    End Sub
End Class
