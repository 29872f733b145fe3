' Drives the account window: choosing an account in cboAcctNum clears and refills the account
' boxes from the Accounts table, or opens fmAccountJr to add an account that is not on file, and
' then shows that account's positions. The view radios and the date, tax-year and search options
' build SQL fragments that GetDataSetAndFillDgv runs into dgvMain, and formatDGV styles the grid
' by table name. Shared state ties the steps together: gStrTblInDGVDisplay records which table the
' grid shows, sHdrLines collects header text, and btnSubmit is disabled after each load and
' re-enabled by changes to the options. Child forms open modally, and
' needToRefreshAccountDataDisplay decides whether the display is refreshed after they close.
Partial Public Class FmAccount
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads one table into dgvMain. An empty strSQL becomes a select of every row of strTblName,
    ''' and the DataSet returned must hold a table under that same name, because that table's
    ''' default view is bound to the grid. A failure while loading or formatting is caught here
    ''' without a message, but the table name is still recorded and btnSubmit is still disabled.
    ''' </summary>
    Sub GetDataSetAndFillDgv(ByVal strTblName As String, ByVal strSQL As String)

        '20131216
        If strSQL = "" Then strSQL = "Select * From " & strTblName

        ' Recorded before the load so that dgvMain_CellDoubleClick knows which table the rows
        ' belong to.
        gStrTblInDGVDisplay = strTblName

        Try
            Dim dsPosition As DataSet

            dsPosition = pDeleteRecOrReturnDataSet(strSQL, strTblName, "Open")

            '20131219
            dgvMain.DataSource = dsPosition.Tables.Item(strTblName).DefaultView

            ' formatDGV looks columns up by name, so it needs the binding to be in place first; a
            ' name missing from the table throws, and the catch below ends the formatting there.
            Call formatDGV(strTblName)
        Catch ex As Exception

        End Try


        '20150209 after any underlying data update, user has to first reselect for update
        'this is to avoid resend repeated/stale/unintented update transaction
        '20150209 after submit or refresh the underlying DB data ,
        'need to first reselect again for update to avoid unwanted repeat run which may cause 
        'unwanted data overwriting to underlying DB
        btnSubmit.Enabled = False
    End Sub

    '20150223
    Private Sub formatDGV(ByVal strTblName As String)
        ' Every table passed here needs ID and Symbol columns, since those are styled before the
        ' table name is checked. Symbol is frozen so it stays in view while the other columns
        ' scroll sideways.
        dgvMain.Columns.Item("Symbol").Frozen() = True

        dgvMain.Columns.Item("ID").Width() = 28
        dgvMain.Columns.Item("Symbol").Width() = 49

        dgvMain.AutoResizeColumns()

        ' Symbol starts each call from a plain style: regular font, no set alignment and colorx,
        ' which is never assigned and so holds the default Color value. Only the Positions case
        ' below changes it.
        dgvMain.Columns.Item("Symbol").DefaultCellStyle.Font() = New Font(Control.DefaultFont, FontStyle.Regular)
        dgvMain.Columns.Item("Symbol").DefaultCellStyle.Alignment() = DataGridViewContentAlignment.NotSet
        Dim colorx As Color

        dgvMain.Columns.Item("Symbol").DefaultCellStyle.ForeColor() = colorx

        ' Money and count columns are right aligned per table, and each name listed must exist in
        ' that table or the lookup throws. Tables not named here keep the plain Symbol style,
        ' which Case Else sets again.
        Select Case strTblName
            ' In the Positions view Symbol is underlined, dark blue and bottom left, marking the
            ' column the double click opens from; U_price4BuyBack and Option_Exp_Date are hidden
            ' but stay in the row, so the double click still reads them.
            Case "Positions"
                dgvMain.Columns.Item("Symbol").DefaultCellStyle.Font() = New Font(Control.DefaultFont, FontStyle.Underline)
                dgvMain.Columns.Item("Symbol").DefaultCellStyle.Alignment() = DataGridViewContentAlignment.BottomLeft
                dgvMain.Columns.Item("Symbol").DefaultCellStyle.ForeColor() = Color.DarkBlue

                dgvMain.Columns.Item("Purchase_Price").DefaultCellStyle.Alignment() = DataGridViewContentAlignment.MiddleRight
                dgvMain.Columns.Item("Purchased_QTY").DefaultCellStyle.Alignment() = DataGridViewContentAlignment.MiddleRight
                dgvMain.Columns.Item("Balance").DefaultCellStyle.Alignment() = DataGridViewContentAlignment.MiddleRight
                dgvMain.Columns.Item("Quote_Price").DefaultCellStyle.Alignment() = DataGridViewContentAlignment.MiddleRight
                dgvMain.Columns.Item("Market_Value").DefaultCellStyle.Alignment() = DataGridViewContentAlignment.MiddleRight

                dgvMain.Columns.Item("U_price4BuyBack").Visible = False
                dgvMain.Columns.Item("Option_Exp_Date").Visible = False

            Case "Transactions"
                dgvMain.Columns.Item("UnitPrice").DefaultCellStyle.Alignment() = DataGridViewContentAlignment.MiddleRight
                dgvMain.Columns.Item("Quantity").DefaultCellStyle.Alignment() = DataGridViewContentAlignment.MiddleRight
                dgvMain.Columns.Item("NetAmount").DefaultCellStyle.Alignment() = DataGridViewContentAlignment.MiddleRight
                dgvMain.Columns.Item("Fee").DefaultCellStyle.Alignment() = DataGridViewContentAlignment.MiddleRight
            Case "EarningsSummary"
                dgvMain.Columns.Item("Interest_YTD").DefaultCellStyle.Alignment() = DataGridViewContentAlignment.MiddleRight
                dgvMain.Columns.Item("Dividend_YTD").DefaultCellStyle.Alignment() = DataGridViewContentAlignment.MiddleRight
                dgvMain.Columns.Item("CapGain_YTD").DefaultCellStyle.Alignment() = DataGridViewContentAlignment.MiddleRight
                dgvMain.Columns.Item("Other_YTD").DefaultCellStyle.Alignment() = DataGridViewContentAlignment.MiddleRight
                dgvMain.Columns.Item("TL_Earnings_YTD").DefaultCellStyle.Alignment() = DataGridViewContentAlignment.MiddleRight
                dgvMain.Columns.Item("reInvested").DefaultCellStyle.Alignment() = DataGridViewContentAlignment.MiddleRight
                dgvMain.Columns.Item("UnreInvested").DefaultCellStyle.Alignment() = DataGridViewContentAlignment.MiddleRight
                dgvMain.Columns.Item("Accum_Earnings").DefaultCellStyle.Alignment() = DataGridViewContentAlignment.MiddleRight
            Case "Profits"
                dgvMain.Columns.Item("SalesAmt").DefaultCellStyle.Alignment() = DataGridViewContentAlignment.MiddleRight
                dgvMain.Columns.Item("Cost").DefaultCellStyle.Alignment() = DataGridViewContentAlignment.MiddleRight
                dgvMain.Columns.Item("PL").DefaultCellStyle.Alignment() = DataGridViewContentAlignment.MiddleRight
                dgvMain.Columns.Item("PLpct").DefaultCellStyle.Alignment() = DataGridViewContentAlignment.MiddleRight
                dgvMain.Columns.Item("DaysHeld").DefaultCellStyle.Alignment() = DataGridViewContentAlignment.MiddleRight

            Case Else
                dgvMain.Columns.Item("Symbol").DefaultCellStyle.Font() = New Font(Control.DefaultFont, FontStyle.Regular)
                dgvMain.Columns.Item("Symbol").DefaultCellStyle.Alignment() = DataGridViewContentAlignment.NotSet
                dgvMain.Columns.Item("Symbol").DefaultCellStyle.ForeColor() = colorx
        End Select
    End Sub

    ''' <summary>
    ''' Builds the date part of a WHERE clause from whichever date radio is checked, without the
    ''' Where keyword, and as a side effect sets sHdrLines to a matching header. The texts go
    ''' through CDate, so ValidateDateGrp should pass first, because an invalid date would throw
    ''' here. Not applicable, or no date radio checked, returns an empty string.
    ''' </summary>
    Private Function GetDateSQLString() As String

        Dim strDateSQL As String = ""
        Dim strTaxYr As String
        Dim strDay As String
        Dim dtDay1 As DateTime
        Dim dtDay2 As DateTime

        If radTaxYr.Checked Then
            strTaxYr = cboTaxYr.Text
            ' Quotes in the tax year are doubled so they stay inside the string literal: a year of
            ' 2014 gives [TaxYear]='2014'.
            strDateSQL = "[TaxYear]='" & strTaxYr.Replace("'", "''") & "'"
            sHdrLines = "For The Tax Year Of " & strTaxYr
        End If

        If radOneDay.Checked Then
            strDay = txtDate1.Text
            ' The # delimiters are the Access date literal form, read month first whatever the
            ' culture.
            strDateSQL = " [TransactionDate]=#" & Format(CDate(strDay), "M\/d\/yyyy") & "#"
            sHdrLines = "For The day Of " & strDay
        End If

        If radDayRange.Checked Then
            dtDay1 = CDate(txtDate1.Text)
            dtDay2 = CDate(txtDate2.Text)

            ' Between includes both ends. Dates are written month first, as the literal is read,
            ' whatever the culture: a January range gives "([TransactionDate] Between #1/1/2015#
            ' And #1/31/2015#)".
            strDateSQL = "([TransactionDate] Between #" & Format(dtDay1, "M\/d\/yyyy") & "# And #" & Format(dtDay2, "M\/d\/yyyy") & "#)"
            sHdrLines = "For The Day Range Of " & txtDate1.Text & " To " & txtDate2.Text
        End If

        If radNotApplicable.Checked Then
            strDateSQL = ""
        End If

        GetDateSQLString = strDateSQL
    End Function                                        'end function

    ''' <summary>
    ''' Checks only the boxes that the chosen date radio uses, colours each bad one coral and counts
    ''' them; the result is True only when there are no errors. For example, a day range whose
    ''' second date reads abc counts 1 and returns False, and the first box keeps its colour.
    ''' txtDate1_TextChanged clears the coral on the first date box.
    ''' </summary>
    Private Function ValidateDateGrp() As Boolean
        Dim iErrCounter As Integer = 0

        ' Both day modes need the first date; only the range needs the second.
        If (radOneDay.Checked Or radDayRange.Checked) Then
            If IsDate(txtDate1.Text) = False Then
                txtDate1.BackColor = Color.Coral
                iErrCounter = iErrCounter + 1
            End If
        End If

        If radDayRange.Checked Then
            If IsDate(txtDate2.Text) = False Then
                txtDate2.BackColor = Color.Coral
                iErrCounter = iErrCounter + 1
            End If
        End If

        If radTaxYr.Checked Then
            ' The tax year only has to be numeric; its range is not checked.
            If IsNumeric(cboTaxYr.Text) = False Then
                cboTaxYr.BackColor = Color.Coral
                iErrCounter = iErrCounter + 1
            End If
        End If

        If iErrCounter = 0 Then
            ValidateDateGrp = True
        Else
            ValidateDateGrp = False
        End If


    End Function

    ''' <summary>
    ''' Builds the optional search filter, with its own leading Where, from cboSearchField and
    ''' txtSearchMe. A closing bracket is removed from the field name so it cannot end the brackets
    ''' early, and single quotes in the value are doubled. For example, field Symbol and text A'B
    ''' with Contains give Where [Symbol] Like '%A''B%'. With neither match radio checked the filter
    ''' is empty.
    ''' </summary>
    Private Function GetOptionalSQLstr() As String
        Dim strOptional As String = ""

        If radExactMatch.Checked Then
            strOptional = " Where [" & Me.cboSearchField.Text.Replace("]", "") & "] = '" & Me.txtSearchMe.Text.Replace("'", "''") & "'"
        End If

        If radContains.Checked Then
            strOptional = " Where [" & Me.cboSearchField.Text.Replace("]", "") & "] Like '%" & Me.txtSearchMe.Text.Replace("'", "''") & "%'"
        End If

        ' The header is replaced by the search text unless it already holds Under, so a header set
        ' by GetDateSQLString is overwritten when this runs after it. It changes even when no
        ' filter is built.
        If sHdrLines.Contains("Under") = False Then
            sHdrLines = "Under " & Me.txtSearchMe.Text
        End If
        GetOptionalSQLstr = strOptional
    End Function

    ''' <summary>
    ''' Sets every summary box back to 0.00 rather than blank, across the three groups of amount and
    ''' percent boxes.
    ''' </summary>
    Private Sub ResetTextBoxesInTabControl()
        '20150323 resetting the txtboxes instead Blank out/Erase.

        txtTLMVAmt.Text = "0.00"
        txtTLEQ.Text = "0.00"
        txtTLBal.Text = "0.00"
        txtTLFix.Text = "0.00"
        txtOther.Text = "0.00"
        txtMVpcnt.Text = "0.00"
        txtEQpcnt.Text = "0.00"
        txtBalPcnt.Text = "0.00"
        txtBigCapPcnt.Text = "0.00"
        txtFixPcnt.Text = "0.00"
        txtOther2.Text = "0.00"

        txtTLMV2.Text = "0.00"
        txtTLBigCap.Text = "0.00"
        txtTLMidCap.Text = "0.00"
        txtTLSmCap.Text = "0.00"
        txtTLMicroCap.Text = "0.00"
        txtOtherCap.Text = "0.00"
        txtMV2pcnt.Text = "0.00"
        txtBigCapPcnt.Text = "0.00"
        txtMidCapPcnt.Text = "0.00"
        txtSMCapPcnt.Text = "0.00"
        txtMicroCapPcnt.Text = "0.00"
        txtOtherCapPcnt.Text = "0.00"

        txtTLMV3.Text = "0.00"
        txtShtPosAdj.Text = "0.00"
        txtTLCash.Text = "0.00"
        txtUnReInvEarngs.Text = "0.00"
        txtTLValues.Text = "0.00"
        txtTLInvestment.Text = "0.00"
        txtGainOrLoss.Text = "0.00"
        txtGLpcnt.Text = "0.00"

    End Sub

    ''' <summary>
    ''' Relabels the shared summary labels and tab captions for the view in strShowWhat, which is
    ''' ShowPosition, ShowTransaction, EarningsSummary or Profits. Any other value leaves the labels
    ''' as they were, though the tab selection and the TabPage5 caption still change.
    ''' </summary>
    Private Sub ReNameTabPage1(ByVal strShowWhat As String)

        ' TabControl1 goes to its first tab except in the positions view, where the current tab is
        ' kept; TabControl2 always returns to its first tab.
        If radPosition.Checked = False Then TabControl1.SelectedIndex = 0
        TabControl2.SelectedIndex = 0

        TabPage5.Text = "Positions In Cost View"

        Select Case strShowWhat
            Case "ShowPosition"
                lblMV.Text = "Market Value"
                lblEQ1.Text = "Equity"
                lblBal.Text = "Balanced"
                lblFixIncome.Text = "Fixed Income"
                lblOther.Text = "Other"
                lblPcnt.Text = "Percent"
                grpCategory.Text = "Category Allocation"
                TabPage1.Text = "Category"
                TabPage4.Text = "Positions"
            Case "ShowTransaction"
                lblMV.Text = "Buys"
                lblEQ1.Text = "Sells"
                lblBal.Text = "ReInvested"
                lblFixIncome.Text = "Earned"
                lblOther.Text = "Other"
                lblPcnt.Text = "Count"
                grpCategory.Text = "Transaction Type Summary"
                TabPage1.Text = "Tranactions"
                TabPage4.Text = "Transactions"
            Case "EarningsSummary"
                lblMV.Text = "Int. E. YTD"
                lblEQ1.Text = "Div. E. YTD"
                lblBal.Text = "Cap G. E. YTD"
                lblFixIncome.Text = "Other E. YTD"
                lblOther.Text = "TL Earngs YTD"
                lblPcnt.Text = "Percent"
                grpCategory.Text = "Earnings Summary"
                TabPage1.Text = "Earnings"
                TabPage4.Text = "Earnings"
            Case "Profits"
                lblMV.Text = "Sales Amt"
                lblEQ1.Text = " - Costs"
                lblBal.Text = "= Profit/Loss"
                lblFixIncome.Text = "Profit/Loss %"
                lblOther.Text = "Avg Days Held"
                lblPcnt.Text = "Averaged"
                grpCategory.Text = "Profit or Loss Summary"
                TabPage1.Text = "Profits"
                TabPage4.Text = "Profit/Loss"
        End Select

    End Sub

    ''' <summary>
    ''' CheckedChanged fires on unchecking as well as on checking, and none of these view handlers
    ''' tests Checked, so each one also runs when its radio is left. Every option change re-enables
    ''' btnSubmit, undoing the lock that GetDataSetAndFillDgv sets after a load. Positions take no
    ''' date filter.
    ''' </summary>
    Private Sub radPosition_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radPosition.CheckedChanged

        btnSubmit.Enabled = True

        radNotApplicable.Checked = True
        grpDateSelection.Enabled = False
    End Sub

    ''' <summary>
    ''' Transactions can be filtered by one day or by a day range but not by tax year, so the
    ''' tax-year radio is unchecked, its text cleared and the radio disabled; the view starts with
    ''' Not applicable.
    ''' </summary>
    Private Sub radTransaction_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radTransaction.CheckedChanged


        btnSubmit.Enabled = True

        grpDateSelection.Enabled = True
        radTaxYr.Checked = False
        radOneDay.Enabled = True
        radDayRange.Enabled = True

        radDayRange.Checked = False
        radOneDay.Checked = False
        radNotApplicable.Checked = True
        cboTaxYr.Text = ""

        radTaxYr.Enabled = False

    End Sub

    ''' <summary>
    ''' Earnings are filtered by tax year only: the day modes are unchecked and disabled, their date
    ''' texts cleared, and Not applicable is chosen to begin with.
    ''' </summary>
    Private Sub radEarnings_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radEarnings.CheckedChanged
        btnSubmit.Enabled = True

        grpDateSelection.Enabled = True
        radDayRange.Checked = False
        radOneDay.Checked = False

        radOneDay.Enabled = False
        radDayRange.Enabled = False
        txtDate1.Text = ""
        txtDate2.Text = ""
        radTaxYr.Enabled = True
        radNotApplicable.Checked = True
    End Sub

    ''' <summary>
    ''' Profits follow the same date rules as earnings: tax year or nothing.
    ''' </summary>
    Private Sub radPL_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radPL.CheckedChanged
        btnSubmit.Enabled = True

        grpDateSelection.Enabled = True
        radDayRange.Checked = False
        radOneDay.Checked = False
        radOneDay.Enabled = False
        radDayRange.Enabled = False
        txtDate1.Text = ""
        txtDate2.Text = ""
        radTaxYr.Enabled = True

        radNotApplicable.Checked = True
    End Sub

    ''' <summary>
    ''' Switching the search mode changes the filter, so the user may submit again.
    ''' </summary>
    Private Sub radContains_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radContains.CheckedChanged

        btnSubmit.Enabled = True

    End Sub

    Private Sub radExactMatch_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radExactMatch.CheckedChanged
        btnSubmit.Enabled = True
    End Sub

    ''' <summary>
    ''' On checking, only the first date is open, and both the box and its picker are set to today;
    ''' CDate of the short date string drops the time of day. Setting the picker may raise
    ''' DateTimePicker1_ValueChanged, which writes the same text into txtDate1.
    ''' </summary>
    Private Sub radOneDay_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radOneDay.CheckedChanged

        btnSubmit.Enabled = True

        If radOneDay.Checked = True Then
            txtDate1.Enabled = True

            DateTimePicker1.Enabled = True
            DateTimePicker1.Value = CDate(Now.ToShortDateString)

            txtDate1.Text = Now.ToShortDateString

            txtDate2.Enabled = False
            DateTimePicker2.Enabled = False

        End If


    End Sub

    ''' <summary>
    ''' Also runs when the range is unchecked. If One day is now checked, the first date stays open
    ''' and is reset to today; otherwise both dates and both pickers are closed. When One day is
    ''' checked, radOneDay_CheckedChanged closes the second date.
    ''' </summary>
    Private Sub radDayRange_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radDayRange.CheckedChanged

        btnSubmit.Enabled = True

        If radDayRange.Checked = True Then
            txtDate1.Enabled = True
            txtDate2.Enabled = True

            DateTimePicker1.Enabled = True
            DateTimePicker2.Enabled = True

            DateTimePicker1.Value = CDate(Now.ToShortDateString)
            DateTimePicker2.Value = CDate(Now.ToShortDateString)

            txtDate1.Text = Now.ToShortDateString
            txtDate2.Text = Now.ToShortDateString

        Else
            If radOneDay.Checked = True Then
                txtDate1.Enabled = True

                DateTimePicker1.Enabled = True
                DateTimePicker1.Value = CDate(Now.ToShortDateString)

                txtDate1.Text = Now.ToShortDateString

            Else
                txtDate1.Enabled = False
                txtDate2.Enabled = False
                DateTimePicker1.Enabled = False
                DateTimePicker2.Enabled = False
            End If
        End If

    End Sub

    ''' <summary>
    ''' The tax-year box is open only while Tax year is checked; its text is kept when the box is
    ''' closed.
    ''' </summary>
    Private Sub radTaxYr_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radTaxYr.CheckedChanged

        btnSubmit.Enabled = True

        If radTaxYr.Checked = True Then
            cboTaxYr.Enabled = True


        Else
            cboTaxYr.Enabled = False



        End If

    End Sub

    ''' <summary>
    ''' Closes every date and tax-year input but leaves their texts, which GetDateSQLString then
    ''' ignores because it returns an empty filter.
    ''' </summary>
    Private Sub radNotApplicable_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radNotApplicable.CheckedChanged
        btnSubmit.Enabled = True

        If radNotApplicable.Checked = True Then
            txtDate1.Enabled = False
            txtDate2.Enabled = False
            DateTimePicker1.Enabled = False
            DateTimePicker2.Enabled = False
            cboTaxYr.Enabled = False

        End If

    End Sub

    ''' <summary>
    ''' Opens FmPosition for the grid's current row, and only in the Positions view; the other
    ''' tables are ignored. The row used is CurrentRow, not the row index in e.
    ''' </summary>
    Private Sub dgvMain_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvMain.CellDoubleClick
        'goes to position detail
        Select Case gStrTblInDGVDisplay
            Case "EarningsSummary"
                Exit Sub
            Case "Transactions"

            Case "Positions"
                ' A grid with one row or fewer is treated as having nothing to open.
                If dgvMain.RowCount <= 1 Then Exit Sub

                Dim s As String = ""
                ' Every column of the current row is joined, hidden ones included, so field
                ' positions follow the grid's column order. The field separator, not a comma,
                ' joins them, so a comma in a value stays inside its field.
                For i = 0 To dgvMain.ColumnCount - 1
                    With dgvMain.CurrentRow
                        s &= .Cells(i).Value & gFieldSeparator
                    End With
                Next
                ' Only the last separator is dropped, so empty fields at the end of the row keep
                ' their places.
                If s.EndsWith(gFieldSeparator) Then
                    s = s.Remove(s.Length - 1)
                End If

                ' The joined row and its separator go to FillFmPositionBoxesNotMe, which splits
                ' them again and reads the fields by position.
                Call FillFmPositionBoxesNotMe(s, gFieldSeparator, "dgv-Dclick")

            Case "Profits"

        End Select

    End Sub

    ''' <summary>
    ''' Fills a new FmPosition from a separator-joined row and shows it modally. Fields are read by
    ''' position: 0 record ID, 1 symbol, 2 description, 3 purchase date, 4 unit, 5 to 9 the amounts,
    ''' 10 account, 11 broker, 12 taxable, 13 position type and 14 the buy-back price; fields past
    ''' 14 are ignored. Field 13 is read before the loop and again after it, so the row needs at
    ''' least 14 fields.
    ''' </summary>
    Private Sub FillFmPositionBoxesNotMe(ByVal strOnePosition As String, ByVal strDelimiter As String,
                                         ByVal strMyID As String)

        Dim strSymbol As String = ""

        'now fill labels and TXTbox

        Dim i As Integer
        Dim arr() As String

        Dim frmPosition As New FmPosition
        ' The current row index goes into a label of the new form, and lblIsFromDGV is marked
        ' below. GoToFmPositions passes -1 and leaves that mark off, which sets the double-click
        ' path apart from the menu path.
        frmPosition.lblDGVindex.Text = CStr(dgvMain.CurrentRow.Index)

        arr = Split(strOnePosition, strDelimiter)


        '0-n/a
        '1symbol

        frmPosition.gPositionType = arr(13)

        For i = 0 To UBound(arr)
            If i = 0 Then frmPosition.lblRecID.Text = arr(i)
            If i = 1 Then strSymbol = arr(i)

            If i = 2 Then frmPosition.txtDesc.Text = arr(i)
            If i = 3 Then frmPosition.txtPurchaseDt.Text = arr(i)
            If i = 4 Then frmPosition.txtUnit.Text = arr(i)

            ' Fields 5 to 9 are shown with two decimals when they are numeric, so 12.5 shows as
            ' 12.50; a value that is not numeric leaves that box untouched. A conversion failure
            ' shows a message naming this routine, and the loop goes on with the next field.
            Try
                If (i = 5) And (IsNumeric(arr(i))) Then frmPosition.txtPurchasePrice.Text = Format(CDbl(arr(i)), "0.00")

                If (i = 6) And (IsNumeric(arr(i))) Then frmPosition.txtPurchseQTY.Text = Format(CDbl(arr(i)), "0.00")

                If (i = 7) And (IsNumeric(arr(i))) Then frmPosition.txtBalance.Text = Format(CDbl(arr(i)), "0.00")

                If (i = 8) And (IsNumeric(arr(i))) Then frmPosition.txtQuotePrice.Text = Format(CDbl(arr(i)), "0.00")

                If (i = 9) And (IsNumeric(arr(i))) Then frmPosition.txtMarketValue.Text = Format(CDbl(arr(i)), "0.00")

            Catch ex As Exception
                MsgBox("FillFmPositionFromFmAccounts: " & ex.Message)
            End Try

            If i = 10 Then frmPosition.txtAcctNum.Text = arr(i)
            ' The account number fills both the text box and the combo of the form.
            If i = 10 Then frmPosition.cboAcctNum.Text = arr(i)
            If i = 11 Then frmPosition.txtBrokerNum.Text = arr(i)
            If i = 12 Then frmPosition.txtIsTaxable.Text = arr(i)
            If i = 13 Then frmPosition.lblPositionType.Text = arr(i) & " Position"
            If i = 14 Then frmPosition.txtUPrice4BB.Text = arr(i)
        Next

        ' A type containing Short renames the price and cost labels for a short sale; any other
        ' type, such as Long, keeps the purchase captions.
        If arr(13).Contains("Short") Then
            frmPosition.lblPurchasePrice.Text = "Sht  Sale  Price"
            frmPosition.lblCost.Text = "Short Sale Amt"
        Else
            frmPosition.lblPurchasePrice.Text = "Purchase Price"
            frmPosition.lblCost.Text = "Purchase Cost"
        End If

        frmPosition.lblIsFromDGV.Text = "FromDGV"
        '20150429
        frmPosition.cboSymbol.Text = strSymbol

        ' ShowDialog blocks until FmPosition closes; the display is refreshed afterwards only when
        ' needToRefreshAccountDataDisplay is True by then.
        frmPosition.ShowDialog()

        If needToRefreshAccountDataDisplay = True Then
            Call RefreshAccountDataDisplay()
        End If
    End Sub

    ''' <summary>
    ''' Only a login whose rights value, the sixth entry in the first row of gArrLoginToken, is 10
    ''' or more may add users. FmUsers is set up for adding: the new-user panels are shown and
    ''' enabled, Cancel is disabled and the database choice controls are hidden.
    ''' </summary>
    Private Sub AddNewUserToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddNewUserToolStripMenuItem.Click

        If CInt(gArrLoginToken(0, 5)) < 10 Then
            MsgBox("Insufficient Rights")
        Else
            Dim frmNewUser As New FmUsers

            frmNewUser.Text = "Add User"
            frmNewUser.lblFmUsersTitle.Text = "New User Information"
            frmNewUser.pnlNewUserLbl.Enabled = True
            frmNewUser.pnlNewUsertxt.Enabled = True
            frmNewUser.pnlNewUserLbl.Show()
            frmNewUser.pnlNewUsertxt.Show()
            frmNewUser.btnCancel.Enabled = False
            frmNewUser.btnClose.Enabled = True
            frmNewUser.lblLogInto.Visible = False
            frmNewUser.cboDB.Visible = False
            frmNewUser.btnAddOrRemoveDB.Visible = False
            frmNewUser.ShowDialog()

        End If


    End Sub

    ''' <summary>
    ''' Opens the earnings form modally and refreshes the display when
    ''' needToRefreshAccountDataDisplay is True after it closes.
    ''' </summary>
    Private Sub ManageEarningsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ManageEarningsToolStripMenuItem.Click
        Dim frmManageEarn As New FmIncomeReInvest()
        frmManageEarn.ShowDialog()

        If needToRefreshAccountDataDisplay = True Then
            Call RefreshAccountDataDisplay()
        End If

    End Sub

    Private Sub ViewPortfolioToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewPortfolioToolStripMenuItem.Click


        Call GoToFmPositions()

    End Sub

    ''' <summary>
    ''' Opens FmPosition without a grid row, as a Long position. The index label gets -1 and the
    ''' record label gets 999999, where the double-click path passes the current row index and the
    ''' row's ID, and lblIsFromDGV is not marked.
    ''' </summary>
    Private Sub GoToFmPositions()
        'goes to position detail

        Dim frmPosition As New FmPosition
        '20130729

        frmPosition.lblDGVindex.Text = CStr(-1)
        frmPosition.lblRecID.Text = CStr(999999)

        frmPosition.gPositionType = "Long"

        frmPosition.ShowDialog()

        If needToRefreshAccountDataDisplay = True Then
            Call RefreshAccountDataDisplay()
        End If
    End Sub

    ''' <summary>
    ''' Toggles whether the account number in txtAccount is masked with asterisks, under the same
    ''' rights check as adding users.
    ''' </summary>
    Private Sub btnAcctMask_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAcctMask.Click

        If CInt(gArrLoginToken(0, 5)) < 10 Then
            MsgBox("Insufficient Rights")
            Exit Sub
        End If

        If txtAccount.PasswordChar = "*" Then
            txtAccount.PasswordChar = ""
        Else
            txtAccount.PasswordChar = "*"
        End If

    End Sub

    ''' <summary>
    ''' Opens the cash form with a deposit-or-withdrawal title and refreshes afterwards when the
    ''' flag is set.
    ''' </summary>
    Private Sub CashDepositOrWithdrawalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CashDepositOrWithdrawalToolStripMenuItem.Click

        Dim frmCashTransaction As New FmCashTransaction

        frmCashTransaction.Text = "Cash Deposit or Withdrawal"

        frmCashTransaction.ShowDialog()

        If needToRefreshAccountDataDisplay = True Then
            Call RefreshAccountDataDisplay()
        End If


    End Sub

    ''' <summary>
    ''' gIsNewProviderAdded is set before the provider form opens, and the broker list is refilled
    ''' after it closes whether or not a provider was saved.
    ''' </summary>
    Private Sub NewBrokerServiceProviderToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewBrokerServiceProviderToolStripMenuItem.Click


        gIsNewProviderAdded = True


        Dim frmProvider As New fmProviderII


        frmProvider.ShowDialog()

        Call FillCboBrokerID("AfterAddingNewBroker")

        '20140818 a new provider is added to the list. 
        'if after an exception taking place - while adding new account, the menu is disabled,
        'the cboBroker Idx change should NOT form a feedback loop to execute cboAcctNum SubID too.
        If (NewAccountToolStripMenuItem.Enabled = False AndAlso gNewAcctMenuEnabled = True) Then
            NewAccountToolStripMenuItem.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Replaces the broker list with the ProviderID values that pLoopthroughTblReturnsSglField
    ''' returns joined by |, so a result of B1|B2 gives two items. An empty result exits before
    ''' Clear, and the old list stays.
    ''' </summary>
    Private Sub FillCboBrokerID(ByVal strMyID As String)
        Dim strIDs As String

        strIDs = pLoopthroughTblReturnsSglField("Providers", "", "ProviderID", strMyID)
        If strIDs = "" Then Exit Sub

        With cboBrokerID
            .Items.Clear()
            .Items.AddRange(Split(strIDs, "|"))
        End With
    End Sub

    ''' <summary>
    ''' The account list, with "*" for all accounts, as the list's tool tip says.
    ''' </summary>
    Private Sub FillCboAcctNum(ByVal strMyID As String)
        Dim strAcctNums As String

        strAcctNums = pLoopthroughTblReturnsSglField("Accounts", "", "AcctNum", strMyID)

        With cboAcctNum
            .Items.Clear()
            .Items.Add("*")
            ' Unlike the broker list, the account list is always cleared and * is always added, so
            ' with no accounts on file it holds * alone.
            If strAcctNums <> "" Then .Items.AddRange(Split(strAcctNums, "|"))
        End With
    End Sub

    ''' <summary>
    ''' Each picker writes its date into its text box in short date form, the culture form that
    ''' CDate reads back in GetDateSQLString and IsDate accepts in ValidateDateGrp.
    ''' </summary>
    Private Sub DateTimePicker1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimePicker1.ValueChanged
        txtDate1.Text = DateTimePicker1.Value.ToShortDateString
    End Sub

    Private Sub DateTimePicker2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimePicker2.ValueChanged
        txtDate2.Text = DateTimePicker2.Value.ToShortDateString
    End Sub

    '20150411 201504
    Private Sub cboAcctNum_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboAcctNum.SelectedValueChanged
        ' Choosing an item reloads the account; lblStatus is then reset and repositioned.
        Call AfterCboAcctNumSelectedValueChgeOrValidated()

        lblStatus.Text = "Ready"
        Call rePositionLblStatus()
    End Sub

    ''' <summary>
    ''' Runs when focus leaves the account combo. An empty text is flagged yellow and stops here,
    ''' and a selected item stops too, because selecting it raised cboAcctNum_SelectedValueChanged.
    ''' Only typed text that is not an item goes on to the reload, which opens fmAccountJr when the
    ''' account is not on file.
    ''' </summary>
    Private Sub cboAcctNum_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboAcctNum.Validated
        '20141213
        If cboAcctNum.Text = "" Then
            cboAcctNum.BackColor = Color.Yellow
            Exit Sub
        Else
            If cboAcctNum.SelectedIndex <> -1 Then Exit Sub
        End If


        '20141213 need to code so it doesn't trigger Idx chg event
        'while both triggered, they eventually arrived destination of change
        '******** it is done by a couple of controls in BtnUpdate_Click Sub
        '*******using gIsCboBrokerSub  gIsCboAcctNUmSub

        Call AfterCboAcctNumSelectedValueChgeOrValidated()

        lblStatus.Text = "Ready"
        Call rePositionLblStatus()

    End Sub

    ''' <summary>
    ''' Shared reload for the account combo. It upper-cases the text, resets the options, blanks the
    ''' account boxes and the summaries and unbinds the grid, then takes one of two paths: * or ALL
    ''' shows all accounts with update and cash disabled, and any other text is looked up in
    ''' Accounts by AcctNum. Both paths end by checking the positions view, preparing and filling
    ''' the grid and summarizing positions, except for a number not on file, which opens fmAccountJr
    ''' and returns before any of that.
    ''' </summary>
    Private Sub AfterCboAcctNumSelectedValueChgeOrValidated()
        ' When this changes the text, it raises cboAcctNum_TextChanged, which clears the yellow
        ' flag and the broker lock.
        cboAcctNum.Text = cboAcctNum.Text.ToUpper
        grpTblSelection.Enabled = True

        chkMoreOptions.Checked = False
        cboSearchField.Text = ""
        txtSearchMe.Text = ""

        grpMoreOptions.Enabled = False
        grpDateSelection.Enabled = False


        Call BlankMe()

        Call ResetTextBoxesInTabControl()

        '20150622
        If dgvMain.RowCount > 0 Then
            ' The old rows are dropped so that the previous account's data does not stay on screen
            ' while the new one loads.
            dgvMain.DataSource = Nothing
        End If

        ' Both * and ALL mean every account; the extra search options are allowed only here, and
        ' the maturity fields are hidden.
        If cboAcctNum.Text = "*" Or cboAcctNum.Text = "ALL" Then
            btnAddCash.Visible = False
            btnUpdate.Enabled = False
            chkMoreOptions.Enabled = True

            txtAcctDesc.Text = "All Accounts"
            radPosition.Checked = True
            grpAcct.Text = "Account Information" & " For " & "All Accounts"

            Call ShowMaturityDate(False)

        Else
            btnAddCash.Visible = True
            grpAcct.Text = "Account Information" & " For " & cboAcctNum.Text
            btnUpdate.Enabled = True

            chkMoreOptions.Checked = False
            chkMoreOptions.Enabled = False
            grpMoreOptions.Enabled = False

            Dim strRtnString1 As String = ""
            Dim strDelimiter As String
            Dim strTable As String = "Accounts"
            Dim strWhat2Return As String = ""
            Dim strSearchWhat As String = "AcctNum"
            Dim strSearchData As String = cboAcctNum.Text

            Dim strOriginatedForm As String = "FmAccount"


            strDelimiter = gFieldSeparator

            ' The matching Accounts row comes back joined by gFieldSeparator; an empty result is
            ' handled as no such account.
            strRtnString1 = pSearch4Record(strTable, strWhat2Return, strSearchWhat, _
                                               strSearchData, strOriginatedForm)

            '20150909

            If strRtnString1 = "" Then

                ' With no such account, the table, option and date groups and the buttons that run
                ' queries are closed, and fmAccountJr is opened with the typed number; the grid is
                ' not filled on this path.
                btnRefresh.Enabled = False
                btnSubmit.Enabled = False
                grpTblSelection.Enabled = False
                grpMoreOptions.Enabled = False
                grpDateSelection.Enabled = False
                grpAcct.Text = "Adding New Account..."
                Call AddingNewAccount(cboAcctNum.Text, True)
                Exit Sub

            End If

            btnRefresh.Enabled = True

            ' The boxes are filled from the row found, and FillFmAccountInputBoxes also locks the
            ' broker choice.
            Call FillFmAccountInputBoxes(strRtnString1, strDelimiter, strOriginatedForm)

            btnUpdate.Text = "Update"

        End If


        '20150219
        btnSubmit.Enabled = True

        '201501219
        radPosition.Checked = True
        '20141218d >>>
        Call PrepareToFillDGV()

        '20150629 DisplayAndSummarizePositions

        Call DisplayAndSummarizePositions()

    End Sub

    ''' <summary>
    ''' Clears the account boxes before another account, or all accounts, is shown. cboAcctNum
    ''' keeps the account being chosen. The broker lock is dropped first, so that clearing the
    ''' broker box is not put back by cboBrokerID_SelectedValueChanged.
    ''' </summary>
    Private Sub BlankMe()
        IsCboBrokerIDIdxLock = False

        txtID.Text = "9999"
        txtAccount.Text = ""
        txtAcctDesc.Text = ""
        ' Index and text are both cleared because these combos can hold text that is not one of
        ' their items, since FillFmAccountInputBoxes sets them by Text.
        cboBrokerID.SelectedIndex = -1
        cboBrokerID.Text = ""
        cboCategory.SelectedIndex = -1
        cboCategory.Text = ""
        cboType.SelectedIndex = -1
        cboType.Text = ""
        lstAcctHolders.Items.Clear()
        txtOpendate.Text = ""
        txtMaturity.Text = ""
        chkItsPensionAcct.Checked = False

        txtInvestAmt.Text = "0.00"
        txtAccumEarnings.Text = "0.00"
        txtCharges.Text = "0.00"
        txtWithDraw.Text = "0.00"
        txtCashBal.Text = "0.00"
    End Sub

    ''' <summary>
    ''' Only a certificate of deposit has a maturity date; the other accounts keep "9/9/9999".
    ''' </summary>
    Private Sub ShowMaturityDate(ByVal bShow As Boolean)
        txtMaturity.Visible = bShow
        lblMaturity.Visible = bShow
        dtMaturity.Visible = bShow
    End Sub

    ''' <summary>
    ''' Opens fmAccountJr modally with the account number filled in. When it closes with
    ''' needToRefreshAccountDataDisplay set, the account list is rebuilt and the flag is cleared
    ''' here, so no display refresh follows; otherwise focus returns to the account combo.
    ''' </summary>
    Private Sub AddingNewAccount(ByVal strAcctNum As String, ByVal BlankCboText As Boolean)
        Dim fAddingNewAccount As New fmAccountJr

        'If BlankCboText=True then cboAcctNum' text will be blank, for user to re-enter. Used by
        '   cboAcctNum_Validated because the account the user entered doesn't exist in the table.
        fAddingNewAccount.txtAccountNum.Text = strAcctNum
        fAddingNewAccount.ShowDialog()

        If needToRefreshAccountDataDisplay = True Then
            FillCboAcctNum("AfterAddingNewAccount")
            needToRefreshAccountDataDisplay = False
        Else
            If BlankCboText = True Then
                cboAcctNum.Text = ""
            End If
            cboAcctNum.Focus()
        End If
    End Sub

    ''' <summary>
    ''' strRecord is the Accounts row as pSearch4Record returns it, in table order: 0 ID, 1 AcctNum,
    ''' 2 Account, 3 AcctDesc, 4 BrokerNum, 5 Category, 6 Type, 7 Investment, 8 Accum_Earnings,
    ''' 9 Charges, 10 WithDraw, 11 CashBalance, 12 Holders, 13 OpenDate, 14 Maturity and
    ''' 15 IsTaxableAcct. The account number itself is already in cboAcctNum.
    ''' </summary>
    Private Sub FillFmAccountInputBoxes(ByVal strRecord As String, ByVal strDelimiter As String,
                                        ByVal strOriginatedForm As String)
        Dim i As Integer
        Dim arr() As String

        arr = Split(strRecord, strDelimiter)

        ' Field 1 is skipped, and a record with fewer fields leaves the later boxes as BlankMe
        ' left them.
        For i = 0 To UBound(arr)
            If i = 0 Then txtID.Text = arr(i)
            If i = 2 Then txtAccount.Text = arr(i)
            If i = 3 Then txtAcctDesc.Text = arr(i)
            If i = 4 Then cboBrokerID.Text = arr(i)
            If i = 5 Then cboCategory.Text = arr(i)
            If i = 6 Then cboType.Text = arr(i)
            If i = 7 Then txtInvestAmt.Text = arr(i)
            If i = 8 Then txtAccumEarnings.Text = arr(i)
            If i = 9 Then txtCharges.Text = arr(i)
            If i = 10 Then txtWithDraw.Text = arr(i)
            If i = 11 Then txtCashBal.Text = arr(i)
            ' The holders are saved joined by "|" (fmAccountJr).
            If i = 12 AndAlso arr(i) <> "" Then lstAcctHolders.Items.AddRange(Split(arr(i), "|"))
            If i = 13 Then txtOpendate.Text = arr(i)
            If i = 14 Then txtMaturity.Text = arr(i)
            ' A retirement account is the one saved as not taxable.
            If i = 15 Then chkItsPensionAcct.Checked = (arr(i) = "No")
        Next

        ' The maturity fields show only when the type text is exactly Certificate Deposit.
        Call ShowMaturityDate(cboType.Text = "Certificate Deposit")

        ' The broker of an account on file stays as it is while the account is shown.
        cboBrokerIdIdx = cboBrokerID.SelectedIndex
        ' The lock holds the index saved just before it; cboAcctNum_TextChanged and BlankMe
        ' release the lock.
        IsCboBrokerIDIdxLock = True
    End Sub
    ''' <summary>
    ''' Any edit of the account text clears the yellow flag for an empty account, releases the
    ''' broker lock and clears IsExecutedAtSelectedItemChgeSub, so a new choice starts unlocked.
    ''' </summary>
    Private Sub cboAcctNum_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboAcctNum.TextChanged

        cboAcctNum.BackColor = Nothing

        IsCboBrokerIDIdxLock = False
        '20150418
        IsExecutedAtSelectedItemChgeSub = False ' executed only at complete selected de
    End Sub

    ''' <summary>
    ''' Unchecking clears the search field and text and closes the group; either way the field's
    ''' validation colour is cleared and a new submit is allowed. GetOptionalSQLstr reads the match
    ''' radios, not this box.
    ''' </summary>
    Private Sub chkMoreOptions_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkMoreOptions.CheckedChanged

        If chkMoreOptions.Checked = True Then
            grpMoreOptions.Enabled = True
            cboSearchField.BackColor = Nothing

        Else
            cboSearchField.Text = ""
            txtSearchMe.Text = ""

            grpMoreOptions.Enabled = False
            cboSearchField.BackColor = Nothing
        End If
        btnSubmit.Enabled = True
    End Sub

    ''' <summary>
    ''' Typing search text clears its validation colour and allows a new submit.
    ''' </summary>
    Private Sub txtSearchMe_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearchMe.TextChanged
        txtSearchMe.BackColor = Nothing
        btnSubmit.Enabled = True

    End Sub

    ''' <summary>
    ''' Editing the first date, by hand or through DateTimePicker1, clears the coral that
    ''' ValidateDateGrp set and allows a new submit.
    ''' </summary>
    Private Sub txtDate1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDate1.TextChanged
        txtDate1.BackColor = Nothing

        btnSubmit.Enabled = True

    End Sub

End Class
