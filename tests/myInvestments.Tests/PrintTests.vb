Imports System.Drawing.Printing
Imports System.Reflection

''' <summary>
''' The main window's printing (issue 6): Print Options, Print Preview, and the print run of the
''' grid's current view, seen through a preview print controller, as there is no printer here.
''' </summary>
Public Class PrintTests

    Private Const Priv As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance

    ''' <summary>
    ''' Mono previews only on a valid printer, and this machine has none. When no printer is
    ''' installed, one named "Preview" is put into Mono's printer list, in a list that keeps it
    ''' when Mono reloads the list from CUPS.
    ''' </summary>
    Private Class KeptPrinters
        Inherits Hashtable
        Public Overrides Sub Clear()
        End Sub
    End Class

    Shared Sub New()
        Dim asm = GetType(PrintDocument).Assembly
        Dim unix = asm.GetType("System.Drawing.Printing.PrintingServicesUnix")
        If unix Is Nothing OrElse PrinterSettings.InstalledPrinters.Count > 0 Then Return
        Dim printers As New KeptPrinters
        printers("Preview") = Activator.CreateInstance(asm.GetType("System.Drawing.Printing.SysPrn+Printer"), Priv Or BindingFlags.Public,
                                                       Nothing, New Object() {"", "", "Ready", ""}, Nothing)
        unix.GetField("installed_printers", BindingFlags.Static Or BindingFlags.NonPublic).SetValue(Nothing, printers)
        unix.GetField("default_printer", BindingFlags.Static Or BindingFlags.NonPublic).SetValue(Nothing, "Preview")
    End Sub

    ''' <summary>
    ''' A fresh main window (the default instance, which fmPrintSettings writes to), with the print
    ''' defaults that FmAccount_Load sets after the login.
    ''' </summary>
    Private Shared Function NewMainWindow() As myInvestments.FmAccount
        myInvestments.My.MyProject.Forms.FmAccount = Nothing
        Dim frm = myInvestments.My.MyProject.Forms.FmAccount
        GetType(myInvestments.FmAccount).GetField("fieldDelim", Priv).SetValue(frm, "¶"c)
        frm.nHdrFontSz = 12 : frm.nColHdrFontSz = 9 : frm.nBodyFontSz = 8 : frm.nFtrFontSz = 7
        frm.PrintPreviewDialog1.Document = frm.PrintDocument1
        Return frm
    End Function

    Private Shared Function Run(ByVal frm As myInvestments.FmAccount, ByVal method As String) As Object
        Return GetType(myInvestments.FmAccount).GetMethod(method, Priv).Invoke(frm, If(method.EndsWith("_Click"), New Object() {Nothing, EventArgs.Empty}, Nothing))
    End Function

    Private Shared Function Field(ByVal frm As myInvestments.FmAccount, ByVal name As String) As Object
        Return GetType(myInvestments.FmAccount).GetField(name, Priv).GetValue(frm)
    End Function

    ''' <summary>All accounts' transactions in the grid, as Submit shows them.</summary>
    Private Shared Sub ShowTransactions(ByVal frm As myInvestments.FmAccount)
        frm.cboAcctNum.Text = "*"
        frm.radTransaction.Checked = True
        frm.radNotApplicable.Checked = True
        Run(frm, "PrepareToFillDGV")
        Run(frm, "SummarizeTransactions")
    End Sub

    ''' <summary>Print Options, filled in and closed with OK by a timer while it is open.</summary>
    Private Shared Sub SetPrintOptions(ByVal frm As myInvestments.FmAccount, ByVal hdr1 As String, ByVal hdr2 As String, ByVal colorRows As Boolean)
        Dim fill As New Timer With {.Interval = 100}
        AddHandler fill.Tick, Sub()
                                  Dim f = Application.OpenForms.OfType(Of myInvestments.fmPrintSettings)().FirstOrDefault()
                                  If f Is Nothing Then Return
                                  fill.Stop()
                                  f.txtPgHdr1.Text = hdr1
                                  f.chkPgHdr2.Checked = hdr2 <> ""
                                  f.txtPgHdr2.Text = hdr2
                                  f.chkBody.Checked = colorRows
                                  f.btnOK.PerformClick()
                              End Sub
        fill.Start()
        Run(frm, "PrintOptionsToolStripMenuItem_Click")
        fill.Dispose()
    End Sub

    <Fact>
    Public Sub PrintRunGivesThePagesTheRowsNeedUnderTheHeaderLinesOfPrintOptions()
        Using db As New TestDb()
            db.Query("WITH RECURSIVE n(i) AS (SELECT 1 UNION ALL SELECT i + 1 FROM n WHERE i < 150) " &
                     "INSERT INTO Transactions (Symbol, TransactionDesc, Category, [Type], [Action], TransactionDate, Unit, UnitPrice, Quantity, NetAmount, Fee, AcctNum, BrokerNum, isTaxable) " &
                     "SELECT 'SYM' || i, 'Bought ' || i, 'Stock', 'Equity', 'Buy', '2015-01-02', 'Share', 12.5, 10, 125, 0, 'ACC1', 'BRK1', 'Yes' FROM n")
            Dim frm = NewMainWindow()
            Try
                ShowTransactions(frm)
                SetPrintOptions(frm, "My Portfolio", "For the tax return", True)
                Assert.True(frm.ToColorDataGridRow)

                ' Rows printed by the end of each page, read after the program's own PrintPage.
                Dim printedByPage As New List(Of Integer)
                AddHandler frm.PrintDocument1.PrintPage, Sub(s, e) printedByPage.Add(CInt(Field(frm, "TLRowsPrinted")))
                Dim preview As New PreviewPrintController
                frm.PrintDocument1.PrintController = preview
                frm.PrintDocument1.Print()

                Assert.Equal(New String() {"My Portfolio", "For the tax return"}, CType(Field(frm, "arrHDRs"), String()))
                ' Column 0 (the record ID) is not printed; the grid's new-row placeholder is no row.
                Assert.Equal("SYM1", CType(CType(Field(frm, "arrData"), Array).GetValue(0), String())(0))
                Assert.Equal(150, printedByPage.Last())
                ' Every page but the last is filled with rows; the summary goes on the page after
                ' the last row when it does not fit below it.
                Dim perPage = printedByPage(0)
                Assert.InRange(perPage, 1, 149)
                Dim rowPages = CInt(Math.Ceiling(150 / perPage))
                Assert.Equal(Enumerable.Range(1, rowPages).Select(Function(p) Math.Min(150, p * perPage)), printedByPage.Take(rowPages))
                Assert.InRange(printedByPage.Count, rowPages, rowPages + 1)
                Assert.Equal(printedByPage.Count, preview.GetPreviewPageInfo().Length)

                ' A second run (the preview, then Print) starts again at page 1; an unchecked
                ' box in Print Options turns the row colors off again.
                SetPrintOptions(frm, "My Portfolio", "For the tax return", False)
                Assert.False(frm.ToColorDataGridRow)
                Dim firstRun = printedByPage.ToList()
                printedByPage.Clear()
                frm.PrintDocument1.Print()
                Assert.Equal(firstRun, printedByPage)
                Assert.Equal(firstRun.Count, preview.GetPreviewPageInfo().Length)
            Finally
                myInvestments.My.MyProject.Forms.FmAccount = Nothing
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub EmptyGridPrintsNoDataRows()
        Using db As New TestDb()
            Dim frm = NewMainWindow()
            Try
                ShowTransactions(frm)
                Dim pages = 0
                AddHandler frm.PrintDocument1.PrintPage, Sub(s, e) pages += 1
                db.Answer("OK")
                Run(frm, "PrintPreviewToolStripMenuItem_Click")
                Assert.Contains(db.Seen, Function(t) t.Contains("No item to print under this view"))
                Assert.Equal(0, pages)
            Finally
                myInvestments.My.MyProject.Forms.FmAccount = Nothing
            End Try
        End Using
    End Sub
End Class
