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
    Private ReadOnly answers As New Queue(Of KeyValuePair(Of String, Action(Of Form)))
    Private WithEvents answerTimer As New Timer With {.Interval = 150}
    Private busy As Boolean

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
    ''' Answers the modal windows that open from now on as a user would, the newest first, one step a
    ''' tick: each answer is the text of the button to press ("OK", "Yes", "No", "Cancel"...), pressed
    ''' once it is enabled on the window on top; a window without it, or with no step left, is closed.
    ''' "caption: message" of every window answered is kept in Seen. A step runs from the message loop,
    ''' not inside the tick (Mono holds a timer while its tick runs), so the boxes it opens are met in turn.
    ''' </summary>
    Public ReadOnly Seen As New List(Of String)
    Public Sub Answer(ParamArray ByVal buttons() As String)
        For Each button As String In buttons
            Type(Of Form)(Nothing, button)
        Next
        answerTimer.Start()
    End Sub

    ''' <summary>A step that types into the window on top, a TForm (any other is closed), and presses the button.</summary>
    Public Sub Type(Of TForm As Form)(ByVal typing As Action(Of TForm), ByVal button As String)
        answers.Enqueue(New KeyValuePair(Of String, Action(Of Form))(button,
            Sub(w)
                Dim typed = TryCast(w, TForm)
                If typed Is Nothing Then
                    Seen.Add("(not a " & GetType(TForm).Name & ")")
                    w.Close()
                    Return
                End If
                If typing IsNot Nothing Then typing(typed)
                FindButton(w, button).PerformClick()
            End Sub))
        answerTimer.Start()
    End Sub

    ''' <summary>Steps that each do what they will with the window on top (Press(text) presses a button).</summary>
    Public Sub Act(ParamArray ByVal steps() As Action(Of Form))
        For Each a In steps
            answers.Enqueue(New KeyValuePair(Of String, Action(Of Form))(Nothing, a))
        Next
        answerTimer.Start()
    End Sub

    Public Shared Function Press(ByVal text As String) As Action(Of Form)
        Return Sub(w) FindButton(w, text).PerformClick()
    End Function

    Private Sub answerTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles answerTimer.Tick
        If busy Then Return
        Dim w = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(x) x.Modal AndAlso x.Visible AndAlso x.DialogResult = DialogResult.None)
        If w Is Nothing Then Return
        Dim act As Action(Of Form) = Sub(x) x.Close()
        If answers.Count > 0 Then
            Dim button = answers.Peek().Key
            Dim b = If(button Is Nothing, Nothing, FindButton(w, button))
            If b IsNot Nothing AndAlso Not b.Enabled Then Return
            If button Is Nothing OrElse b IsNot Nothing Then act = answers.Dequeue().Value
        End If
        Dim msg = w.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Seen.Add(w.Text & ": " & If(msg IsNot Nothing, msg.GetValue(w), String.Join(" ", w.Controls.Cast(Of Control)().Select(Function(c) c.Text))))
        busy = True
        w.BeginInvoke(Sub()
                          busy = False
                          act(w)
                      End Sub)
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

    ''' <summary>Runs steps as a user of another culture would, then puts the culture back.</summary>
    Public Shared Sub InCulture(ByVal name As String, ByVal steps As Action)
        Dim culture = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo(name)
        Try
            steps()
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = culture
        End Try
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        answerTimer.Stop()
        Environment.CurrentDirectory = Path.GetTempPath()
        Try
            Directory.Delete(Folder, True)
        Catch
        End Try
    End Sub
End Class
