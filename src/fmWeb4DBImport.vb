''' <summary>
''' Controls and layout come from InitializeComponent in the designer partial class.
''' </summary>
Public Class fmWeb4DBImport

    ''' <summary>
    ''' Shows the file named in TextBox1 as plain text in place of WebBrowser1, whose engine is
    ''' missing under Mono, so that it shows nothing.
    ''' </summary>
    Private Sub fmWeb4DBImport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If My.Computer.FileSystem.FileExists(TextBox1.Text) = False Then Exit Sub

        Dim txtFileText As New TextBox
        txtFileText.Multiline = True
        txtFileText.ReadOnly = True
        txtFileText.ScrollBars = ScrollBars.Both
        txtFileText.WordWrap = False
        txtFileText.Dock = DockStyle.Fill
        txtFileText.Text = My.Computer.FileSystem.ReadAllText(TextBox1.Text)
        WebBrowser1.Visible = False
        Controls.Add(txtFileText)
        txtFileText.BringToFront()
    End Sub

End Class
