' Prints the account window's main grid as a paged table, with a block of summary group boxes
' after the last row. The public print-option fields are filled by the Print Options window, and
' the comma lists sAllColHdr, sAllColWidth and sFieldType give the column layout. A run resets its
' counters, then PrintEnvSetup copies the grid's rows into arrData. PrintPage then draws one page
' per call and keeps its place in the private fields nPageNo, TLRowsPrinted, PrintingSubFormOnly
' and isSubFormPrinted until the summary is out. Preview and Print both check IsThereDataToPrint
' first.
Imports System.Drawing.Printing
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FmAccount
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblBroker As System.Windows.Forms.Label
    Friend WithEvents cboAcctNum As System.Windows.Forms.ComboBox
    Friend WithEvents txtInvestAmt As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents grpAcct As System.Windows.Forms.GroupBox
    Friend WithEvents radPL As System.Windows.Forms.RadioButton
    Friend WithEvents radPosition As System.Windows.Forms.RadioButton
    Friend WithEvents grpDateSelection As System.Windows.Forms.GroupBox
    Friend WithEvents radOneDay As System.Windows.Forms.RadioButton
    Friend WithEvents grpTblSelection As System.Windows.Forms.GroupBox
    Friend WithEvents radDayRange As System.Windows.Forms.RadioButton
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimePicker2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblTo As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents cboCategory As System.Windows.Forms.ComboBox
    Friend WithEvents dgvMain As System.Windows.Forms.DataGridView
    Friend WithEvents radTransaction As System.Windows.Forms.RadioButton
    Friend WithEvents txtID As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents grpMoreOptions As System.Windows.Forms.GroupBox
    Friend WithEvents radContains As System.Windows.Forms.RadioButton
    Friend WithEvents radExactMatch As System.Windows.Forms.RadioButton
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cboSearchField As System.Windows.Forms.ComboBox
    Friend WithEvents txtSearchMe As System.Windows.Forms.TextBox
    Friend WithEvents chkMoreOptions As System.Windows.Forms.CheckBox
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveToTextFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cboType As System.Windows.Forms.ComboBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtWithDraw As System.Windows.Forms.TextBox
    Friend WithEvents txtCharges As System.Windows.Forms.TextBox
    Friend WithEvents dtOpendate As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtMaturity As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblMaturity As System.Windows.Forms.Label
    Friend WithEvents btnUpdate As System.Windows.Forms.Button
    Friend WithEvents txtAcctDesc As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents lstAcctHolders As System.Windows.Forms.ListBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtCashBal As System.Windows.Forms.TextBox
    Friend WithEvents AccountsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewAccountToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PortfolioToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CashDepositOrWithdrawalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtAccumEarnings As System.Windows.Forms.TextBox
    Friend WithEvents NewBrokerServiceProviderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtMaturity As System.Windows.Forms.TextBox
    Friend WithEvents txtOpendate As System.Windows.Forms.TextBox
    Friend WithEvents txtDate2 As System.Windows.Forms.TextBox
    Friend WithEvents txtDate1 As System.Windows.Forms.TextBox
    Friend WithEvents radTaxYr As System.Windows.Forms.RadioButton
    Friend WithEvents cboTaxYr As System.Windows.Forms.ComboBox
    Friend WithEvents radNotApplicable As System.Windows.Forms.RadioButton
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cboBrokerID As System.Windows.Forms.ComboBox
    Friend WithEvents btnRefresh As System.Windows.Forms.Button
    Friend WithEvents txtShtPosAdj As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContentsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MyInvHelp As System.Windows.Forms.HelpProvider
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EnterValidationCodeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BackupDatabaseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProceduresAndReportsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ResetEarningsYTDBalanceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents PageSetupDialog1 As System.Windows.Forms.PageSetupDialog
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents RestoreDatabaseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PageSetupToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintOptionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintPreviewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TabControl2 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents dgvCostView As System.Windows.Forms.DataGridView
    Friend WithEvents ArchiveTransactionRecordsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CompactDatabaseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PurgeTransactionHistoryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents DataImportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportDataFromBrToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewImportLogFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewSkippedDataFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents chkItsPensionAcct As System.Windows.Forms.CheckBox
    Friend WithEvents lblAddNewAcct As System.Windows.Forms.Label
    Friend WithEvents btnAddCash As System.Windows.Forms.Button
    Friend WithEvents lblAddNewPosition As System.Windows.Forms.Label
    Friend WithEvents lblRemovingAcctHldr As System.Windows.Forms.Label
    Friend WithEvents lblAdd As System.Windows.Forms.Label

    Dim gStrTblInDGVDisplay As String
    Dim gIsNewProviderAdded As Boolean

    Dim IsExecutedAtSelectedItemChgeSub As Boolean

    Dim canGo As Boolean
    Dim IsCboBrokerIDIdxLock As Boolean
    Dim cboBrokerIdIdx As Integer

    ''' <summary>
    ''' Separator used to split sHdrLines into the printed header lines.
    ''' </summary>
    Dim fieldDelim As Char

    '********** print options-preference****************
    '*********variables to hold the print options preferences ********************

    Public sHdrLines As String
    ''' <summary>
    ''' Split on ¶ anew at the top of every page; each piece is one footer line drawn above the
    ''' centred page number.
    ''' </summary>
    Public sFtrLines As String
    ''' <summary>
    ''' Point sizes; the body and column-header sizes are scaled down by fitToPgRatial on page 1,
    ''' while the header and footer sizes print as chosen.
    ''' </summary>
    Public nHdrFontSz As Integer
    Public nColHdrFontSz As Integer
    Public nBodyFontSz As Integer
    Public nFtrFontSz As Integer
    ''' <summary>
    ''' Fills alternate by TLRowsPrinted parity, so the first data row takes oddDataRowColor and the
    ''' colours carry on unbroken over page breaks.
    ''' </summary>
    Public ToColorDataGridRow As Boolean
    Public oddDataRowColor As System.Drawing.Color
    Public EvenDataRowColor As System.Drawing.Color
    Public ToColorColHdrRow As Boolean
    Public colHdrRowColor As System.Drawing.Color
    ''' <summary>
    ''' Only "Center" and "Right" change the alignment; any other value prints left.
    ''' </summary>
    Public HdrAlign As String
    Public FtrAlign As String

    ''' <summary>
    ''' oStringFormat lays out text cells and summary labels, and oStringFormatN lays out numeric
    ''' ("n") cells and summary text boxes.
    ''' </summary>
    Private oStringFormat As StringFormat
    Private oStringFormatN As StringFormat
    ''' <summary>
    ''' Sum of the column widths counted in characters; times cTOpFactor it gives the table's width
    ''' in page units.
    ''' </summary>
    Private nTotalWidth As Short
    Private nRowPos As Short
    Private isNewPage As Boolean
    ''' <summary>
    ''' Pages drawn so far in this run; page 1 is where the body fonts are sized.
    ''' </summary>
    Private nPageNo As Short
    Private strNumOfPages As String
    ''' <summary>
    ''' Width of one "0" in the unscaled body font, kept as a whole number because the field is
    ''' Integer.
    ''' </summary>
    Private cTOpFactor As Integer
    ''' <summary>
    ''' Always in (0, 1]: tables narrower than the margins are never enlarged.
    ''' </summary>
    Private fitToPgRatial As Double
    Private fontSize As Double
    Private HdrFont As Font
    Private ColHdrFont As Font
    Private BodyFont As Font
    Private footerFont As Font
    Private hdrBrush As SolidBrush
    Private colHdrBrush As SolidBrush
    Private colhdrDrawBrush As SolidBrush
    Private bodyBrush As SolidBrush
    Private bodyDrawingBrush As SolidBrush
    Private footrBrush As SolidBrush
    Private lastRowPosition As Integer
    ''' <summary>
    ''' Together with TLRowsPrinted this carries the table across pages; the two are equal once
    ''' every row is out.
    ''' </summary>
    Private TLRowsToPrint As Integer
    Private TLRowsPrinted As Integer
    Private nRowsPerPage As Integer
    Private nRowsPrinted As Integer
    ''' <summary>
    ''' One String array per grid row, in print-column order.
    ''' </summary>
    Private arrData As Array
    Private arrColHdr() As String
    Private arrColWidth() As String
    Private arrFieldType() As String
    Private arrHDRs() As String
    Private isHighPerRowSetYet As Boolean
    Private isHighPerColHdrSetYet As Boolean
    Private sAllColHdr As String
    Private sAllColWidth As String
    Private sFieldType As String
    ''' <summary>
    ''' How many of the three summary boxes print, taken in the order Category, Cap Size, Return On
    ''' Investment.
    ''' </summary>
    Private nSubformsToPrint As Integer
    ''' <summary>
    ''' Set when the summary did not fit under the last row, so the next page skips the table and
    ''' draws only the summary.
    ''' </summary>
    Private PrintingSubFormOnly As Boolean
    Private sSubFormTitle As String
    Private nSubFormHi As Short
    ''' <summary>
    ''' Becomes True once the summary is drawn, which ends the run through HasMorePages.
    ''' </summary>
    Private isSubFormPrinted As Boolean
    Private TLSubFmRows As Integer

    Dim strCostViewTLs As String
    Dim strCostView As String
    Dim isDGVCostViewSetUpYet As Boolean
    Dim isThereDataToFillDgvCostView As Boolean

    Dim OriHdrLines As String
    Dim OriColHdr As String
    Dim OriColwidth As String
    Dim OriFieldType As String
    Dim OriTotalWidth As Integer

    Dim ActiveDGV As String
    Dim intToggle As Integer

#Region "   Printing   "
    ''' <summary>
    ''' Called first in PrintDocument1_BeginPrint: every print run (the preview, then Print) starts
    ''' again at page 1 with the first row, and the fonts, brushes and formats of the last run are
    ''' let go before new ones are made.
    ''' </summary>
    Private Sub ReSetPrintingVariables()
        ' PrintPage increments before use, so the first page is numbered 1.
        nPageNo = 0
        TLRowsToPrint = 0
        TLRowsPrinted = 0
        isSubFormPrinted = False
        PrintingSubFormOnly = False
        arrData = Nothing
        ' The Nothing check lets the first run through, when none of these objects exist yet.
        For Each o As IDisposable In New IDisposable() {HdrFont, ColHdrFont, BodyFont, footerFont, hdrBrush, colHdrBrush, _
                colhdrDrawBrush, bodyBrush, bodyDrawingBrush, footrBrush, oStringFormat, oStringFormatN}
            If o IsNot Nothing Then o.Dispose()
        Next
    End Sub

    ''' <summary>
    ''' Called second in PrintDocument1_BeginPrint: takes the current view's column layout and title
    ''' lines (set by PrepareToFillDGV and the view's summary) and the grid's rows as text, and makes
    ''' the header and footer fonts and the brushes. The body and column-header fonts depend on the
    ''' page width, so the first page makes them.
    ''' </summary>
    Private Sub PrintEnvSetup()
        ' All three lists are indexed up to UBound(arrColHdr), so each needs at least as many
        ' entries as there are headers.
        arrColHdr = Split(sAllColHdr, ",")
        arrColWidth = Split(sAllColWidth, ",")
        arrFieldType = Split(sFieldType, ",")
        arrHDRs = Split(sHdrLines, fieldDelim)

        ' Print column k is grid column k + 1, because column 0 is the record ID. The grid's
        ' new-row placeholder is not a data row.
        TLRowsToPrint = dgvMain.Rows.Cast(Of DataGridViewRow)().Count(Function(r) Not r.IsNewRow)
        ' With no data rows this is a zero-length array, and the body loop in PrintPage draws
        ' nothing.
        Dim data(TLRowsToPrint - 1)() As String
        For i As Integer = 0 To TLRowsToPrint - 1
            ReDim data(i)(UBound(arrColHdr))
            For k As Integer = 0 To UBound(arrColHdr)
                ' FormattedValue makes the printed text match the grid's display format, and
                ' Convert.ToString turns an empty cell into "".
                data(i)(k) = Convert.ToString(dgvMain.Rows(i).Cells(k + 1).FormattedValue)
            Next
        Next
        arrData = data

        ' The header font keeps its chosen size even when the table is shrunk.
        HdrFont = New Font(dgvMain.Font.FontFamily, nHdrFontSz, FontStyle.Bold)
        footerFont = New Font(dgvMain.Font.FontFamily, nFtrFontSz)
        hdrBrush = New SolidBrush(Color.Black)
        colhdrDrawBrush = New SolidBrush(Color.Black)
        bodyDrawingBrush = New SolidBrush(Color.Black)
        footrBrush = New SolidBrush(Color.Black)
        ' Fills of the column-header row and of the odd and even rows, used only when Print
        ' Options turned them on.
        colHdrBrush = New SolidBrush(colHdrRowColor)
        ' Starts at the odd colour; PrintPage switches its Color row by row.
        bodyBrush = New SolidBrush(oddDataRowColor)
    End Sub

    ''' <summary>
    ''' Prints one page: the header lines, the column headers and as many rows as fit above the
    ''' footer; after the last row the view's summary blocks (on a page of their own when they do
    ''' not fit below it); then the footer lines and the page number.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Dim g As Graphics = e.Graphics
        Dim mb As Rectangle = e.MarginBounds
        Dim y As Single = mb.Top
        Dim rowHi As Single
        Dim sFtr() As String = Split(sFtrLines, "¶") ' fmPrintSettings joins the footer lines with ¶
        ' Room is kept for every footer line plus the page-number line; two footer lines put
        ' ftrTop three footer-line heights above the bottom margin.
        Dim ftrTop As Single = mb.Bottom - (UBound(sFtr) + 2) * footerFont.GetHeight(g)

        nPageNo += 1
        If nPageNo = 1 Then
            ' Column widths count characters of the body font. A table wider than the page is
            ' shrunk to fit, and its fonts with it.
            Using f As New Font(dgvMain.Font.FontFamily, nBodyFontSz)
                cTOpFactor = g.MeasureString("0", f, PointF.Empty, StringFormat.GenericTypographic).Width
            End Using
            ' Example: nTotalWidth 120 with cTOpFactor 7 is 840 wide; a 650-wide margin gives
            ' about 0.774, so a 10-point body font prints at about 7.7 points.
            fitToPgRatial = Math.Min(1, mb.Width / (nTotalWidth * cTOpFactor))
            fontSize = nBodyFontSz * fitToPgRatial
            BodyFont = New Font(dgvMain.Font.FontFamily, CSng(fontSize))
            ColHdrFont = New Font(dgvMain.Font.FontFamily, CSng(nColHdrFontSz * fitToPgRatial), FontStyle.Bold)
        End If

        For Each sLine As String In arrHDRs
            PrintAlignedLine(g, sLine, HdrFont, hdrBrush, HdrAlign, mb, y)
        Next
        ' Half a header line of space before the table.
        y += HdrFont.GetHeight(g) / 2

        If Not PrintingSubFormOnly Then
            ' The row is 1.4 line heights tall, and the fill uses the same scaled table width as
            ' the columns.
            rowHi = ColHdrFont.GetHeight(g) * 1.4
            If ToColorColHdrRow Then g.FillRectangle(colHdrBrush, mb.Left, y, nTotalWidth * cTOpFactor * CSng(fitToPgRatial), rowHi)
            PrintOneRow(g, arrColHdr, ColHdrFont, colhdrDrawBrush, mb.Left, y, rowHi)
            y += rowHi

            rowHi = BodyFont.GetHeight(g) * 1.3
            ' A row prints only if its whole height ends at or above ftrTop; the rest move to the
            ' next page.
            Do While TLRowsPrinted < TLRowsToPrint AndAlso y + rowHi <= ftrTop
                If ToColorDataGridRow Then
                    bodyBrush.Color = If(TLRowsPrinted Mod 2 = 0, oddDataRowColor, EvenDataRowColor)
                    g.FillRectangle(bodyBrush, mb.Left, y, nTotalWidth * cTOpFactor * CSng(fitToPgRatial), rowHi)
                End If
                PrintOneRow(g, arrData.GetValue(TLRowsPrinted), BodyFont, bodyDrawingBrush, mb.Left, y, rowHi)
                TLRowsPrinted += 1
                y += rowHi
            Loop
        End If

        ' Reached on the page that prints the last row, and on every summary-only page.
        If TLRowsPrinted = TLRowsToPrint Then
            ' One row height of gap below the table; on a summary-only page rowHi is still 0, so
            ' there is no gap.
            y += rowHi
            ' If the summary does not fit, PrintSubForms draws nothing and returns False; the next
            ' page then prints headers, skips the table, and forces the summary to draw.
            isSubFormPrinted = PrintSubForms(g, mb, y, ftrTop)
            PrintingSubFormOnly = Not isSubFormPrinted
        End If

        ' The footer sits at a fixed height on every page, however far the body reached.
        y = ftrTop
        For Each sLine As String In sFtr
            PrintAlignedLine(g, sLine, footerFont, footrBrush, FtrAlign, mb, y)
        Next
        strNumOfPages = "Page " & nPageNo
        PrintAlignedLine(g, strNumOfPages, footerFont, footrBrush, "Center", mb, y)

        ' A page with rows still to print always asks for another page, because isSubFormPrinted
        ' stays False until the summary is drawn.
        e.HasMorePages = Not isSubFormPrinted
    End Sub

    ''' <summary>
    ''' One line across the page, aligned as Print Options chose ("Default" and "Left" are left);
    ''' y moves down by the line.
    ''' </summary>
    Private Sub PrintAlignedLine(ByVal g As Graphics, ByVal sLine As String, ByVal oFont As Font, ByVal oBrush As Brush, _
                                 ByVal sAlign As String, ByVal mb As Rectangle, ByRef y As Single)
        Using oFormat As New StringFormat
            ' StringFormat defaults to near (left) alignment, so "Default", "Left" or any other
            ' value print left.
            If sAlign = "Center" Then oFormat.Alignment = StringAlignment.Center
            If sAlign = "Right" Then oFormat.Alignment = StringAlignment.Far
            g.DrawString(sLine, oFont, oBrush, New RectangleF(mb.Left, y, mb.Width, oFont.GetHeight(g)), oFormat)
        End Using
        ' y is ByRef, so callers stack lines one under another with repeated calls.
        y += oFont.GetHeight(g)
    End Sub

    ''' <summary>
    ''' One table row in the view's columns: text left-aligned, numbers ("n") right-aligned, kept
    ''' a little off the column's edges so that neighbouring cells do not touch.
    ''' </summary>
    Private Sub PrintOneRow(ByVal g As Graphics, ByVal sCells() As String, ByVal oFont As Font, ByVal oBrush As Brush, _
                            ByVal x As Single, ByVal y As Single, ByVal rowHi As Single)
        Dim w As Single
        For k As Integer = 0 To UBound(arrColHdr)
            ' Example: width "12", cTOpFactor 7 and ratio 0.774 give about 65 units; the text then
            ' gets 61 of them, starting 2 in from the left edge.
            w = CSng(arrColWidth(k)) * cTOpFactor * CSng(fitToPgRatial)
            ' sCells must hold at least UBound(arrColHdr) + 1 entries; a data row and arrColHdr
            ' itself both do.
            g.DrawString(sCells(k), oFont, oBrush, New RectangleF(x + 2, y, w - 4, rowHi), If(arrFieldType(k) = "n", oStringFormatN, oStringFormat))
            x += w
        Next
    End Sub

    ''' <summary>
    ''' The view's summary group boxes (the first nSubformsToPrint of Category, Cap Size and Return
    ''' On Investment) side by side under sSubFormTitle, laid out as on the form. Returns False,
    ''' drawing nothing, when they do not fit above yMax, unless the page is theirs alone.
    ''' </summary>
    Private Function PrintSubForms(ByVal g As Graphics, ByVal mb As Rectangle, ByVal y As Single, ByVal yMax As Single) As Boolean
        Dim grps() As GroupBox = {grpCategory, grpCapSize, grpReturnOnInvestment}
        Dim wAll As Single = 0, hMax As Single = 0, s As Single, x As Single = mb.Left
        For n As Integer = 0 To nSubformsToPrint - 1
            ' Each box adds a 10-unit gap, which is also counted after the last one.
            wAll += grps(n).Width + 10
            hMax = Math.Max(hMax, grps(n).Height)
        Next
        ' Example: three boxes 250 wide give wAll 780; a 650-wide margin gives s ≈ 0.833. With no
        ' boxes, wAll is 0, the division gives infinity and s stays 1.
        s = Math.Min(1, mb.Width / wAll)

        ' The summary text uses the grid's font scaled by the same s as the boxes, so labels keep
        ' their place inside them.
        Using f As New Font(dgvMain.Font.FontFamily, dgvMain.Font.SizeInPoints * s), fb As New Font(f, FontStyle.Bold)
            ' Space needed: the bold title line plus the tallest scaled box.
            nSubFormHi = fb.GetHeight(g) + hMax * s
            ' On a summary-only page the fit test is skipped, so the summary is drawn even if it
            ' runs into the footer.
            If y + nSubFormHi > yMax AndAlso Not PrintingSubFormOnly Then Return False

            ' Advances y past the title, so the boxes start under it.
            PrintAlignedLine(g, sSubFormTitle, fb, hdrBrush, "Center", mb, y)
            For n As Integer = 0 To nSubformsToPrint - 1
                ' Gray outline the size of the scaled box, with the box's caption in bold at its
                ' top-left.
                g.DrawRectangle(Pens.Gray, x, y, grps(n).Width * s, grps(n).Height * s)
                g.DrawString(grps(n).Text, fb, bodyDrawingBrush, x + 6 * s, y)
                ' Each child control's Text is drawn in the control's own scaled rectangle; text
                ' boxes are aligned like numbers, all other controls like text.
                For Each c As Control In grps(n).Controls
                    g.DrawString(c.Text, f, bodyDrawingBrush, New RectangleF(x + c.Left * s, y + c.Top * s, c.Width * s, c.Height * s), _
                                 If(TypeOf c Is TextBox, oStringFormatN, oStringFormat))
                Next
                ' Moves right by the box's width plus the gap, scaled exactly as wAll counted
                ' them.
                x += (grps(n).Width + 10) * s
            Next
        End Using
        Return True
    End Function

    Private Sub PageSetupToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PageSetupToolStripMenuItem.Click
        PageSetupDialog1.ShowDialog()
    End Sub

    ''' <summary>
    ''' fmPrintSettings writes its choices into this window's print fields when it closes.
    ''' </summary>
    Private Sub PrintOptionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintOptionsToolStripMenuItem.Click
        Dim frmPrintSettings As New fmPrintSettings
        frmPrintSettings.Text = "Print Options"
        frmPrintSettings.ShowDialog()
    End Sub

    Private Sub PrintPreviewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintPreviewToolStripMenuItem.Click
        If IsThereDataToPrint() Then PrintPreviewDialog1.ShowDialog()
    End Sub

    Private Sub PrintToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintToolStripMenuItem.Click
        ' Printing starts only when the print dialog returns OK; cancelling prints nothing.
        If IsThereDataToPrint() AndAlso PrintDialog1.ShowDialog() = DialogResult.OK Then PrintDocument1.Print()
    End Sub

    ''' <summary>
    ''' The print layout is set by the view's summary only when the grid has rows, and the Profit or
    ''' Loss view has none, so there is nothing to print then.
    ''' </summary>
    Private Function IsThereDataToPrint() As Boolean
        ' A row count of 1 also counts as empty, because that single row can be the grid's new-row
        ' placeholder.
        If dgvMain.RowCount <= 1 Or radPL.Checked Then
            MsgBox("No item to print under this view")
            Return False
        End If
        Return True
    End Function
#End Region

End Class
