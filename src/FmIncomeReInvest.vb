' Records interest, dividend, capital-gain, other-income, foreign-tax and reinvestment entries for
' one account and symbol, keeping running earnings totals on screen and writing them to the
' EarningsSummary, Transactions, Accounts and Positions tables. Choosing an account loads its
' Accounts row and symbol list, and the account-plus-symbol key in txtMyID then drives the
' position check and the lookup of the account's earnings summary. Each entry passes through
' Calculate, which adds it to the on-screen totals and to the class-level SumOf session increments
' and locks the account and symbol combos. Save then inserts a Transactions row and marks the
' summary Unsaved. Update writes the summary, adds the session increments to the Accounts row,
' merges any reinvested shares into the long position, and clears the increments and the lock.
Imports System.Math

Public Class FmIncomeReInvest
#Region "Class Level Variable Declarations"
    ''' <summary>
    ''' Session increments added by each Calculate and not yet written by Update. In update mode the
    ''' summary and Accounts writes add them to the stored table values instead of writing the
    ''' screen totals as they stand. btnUpdate_Click resets them to zero after writing, and BlankMe
    ''' discards them.
    ''' </summary>
    Dim SumOfAccumEarnings As Double
    ''' <summary>
    ''' Net cash effect of the session. Earnings add to it, while foreign tax and reinvested amounts
    ''' subtract from it. FillAccountsString adds it to the account's CashBalance.
    ''' </summary>
    Dim SumOfCashFrmEarnings As Double
    Dim SumOfIntEarned As Double
    Dim SumOfDivEarned As Double
    Dim SumOfCapGainEarned As Double
    Dim SumOfOtherEarned As Double
    Dim SumOfTLEarnings As Double
    ''' <summary>
    ''' ReInvested rises and UnReInvested falls by each reinvested amount. UnReInvested also rises
    ''' with each non-reinvest entry while auto reinvest is checked.
    ''' </summary>
    Dim SumOfReInvested As Double
    Dim SumOfUnReInvested As Double

    ''' <summary>
    ''' Shares and dollars reinvested since the last position write. They accumulate over several
    ''' Calculate clicks and are cleared by toUpdatePositionTable and BlankMe.
    ''' </summary>
    Dim dblShares As Double
    Dim dblAmt As Double
    ''' <summary>
    ''' Set only by a ReInvested calculation, so Update touches the Positions table only when shares
    ''' were bought.
    ''' </summary>
    Dim needToSavePosition As Boolean
    ''' <summary>
    ''' Accounts record ID taken from the account lookup. The Accounts UPDATE targets this ID in its
    ''' WHERE clause.
    ''' </summary>
    Dim intAcctAutoID As Integer

    ''' <summary>
    ''' Combo indexes captured at Calculate. While isCboIndexLocked is set, the selection handlers
    ''' snap the combos back to these indexes, so the pending entry stays tied to the same account
    ''' and symbol until Update.
    ''' </summary>
    Dim cboAcctNumIndex As Integer
    Dim cboSymbolIndex As Integer
    ''' <summary>
    ''' Raised by Calculate and cleared by a successful Update. Several account, symbol and MyID
    ''' handlers return early while it is set, so the pending screen totals are not reloaded.
    ''' </summary>
    Dim isCboIndexLocked As Boolean  'to prevent unwated loading from occuring after validated
    Dim isCboAcctNumTextFromCboSelected As Boolean = False
    Dim NeededRefreshPositionDueToSymbolChg As Boolean = False

#End Region
#Region "Form Load, and Control Clicks"
    ''' <summary>
    ''' Starts with empty summary and transaction groups and zeroed session sums. The reinvest-only
    ''' controls and all three action buttons start disabled. The account list arrives as one
    ''' pipe-delimited string of AcctNum values, and an empty result leaves the combo with no items.
    ''' </summary>
    Private Sub FmIncomeReInvest_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        BlankMe()
        blankTransactionGrp()
        SumOfAccumEarnings = 0.0R
        SumOfCashFrmEarnings = 0.0R
        SumOfIntEarned = 0.0R
        SumOfDivEarned = 0.0R
        SumOfCapGainEarned = 0.0R
        SumOfOtherEarned = 0.0R
        SumOfTLEarnings = 0.0R
        SumOfReInvested = 0.0R
        SumOfUnReInvested = 0.0R
        dblShares = 0.0R
        dblAmt = 0.0R
        needToSavePosition = False

        txtShrPrice.Enabled = False
        txtShares.Enabled = False
        cboCategory.Enabled = False
        cboSubCat.Enabled = False
        btnCalculate.Enabled = False
        btnSave.Enabled = False
        btnUpdate.Enabled = False
        isCboIndexLocked = False

        lblSummaryStat.Text = "Ready"
        ' Split on "|" turns a result such as "A1|B2" into two combo items.
        Dim strAcctsList As String = pLoopthroughTblReturnsSglField("Accounts", "", "AcctNum", "FmIncomeReinvest:FmLoad")
        If strAcctsList <> "" Then
            cboAcctNum.Items.AddRange(Split(strAcctsList, "|"))
        End If
        cboSymbol.Focus()
        ' Cleared at load and raised only after a successful Update.
        needToRefreshAccountDataDisplay = False
    End Sub

    ''' <summary>
    ''' Fires whenever the account-plus-symbol key changes, which is how an account or symbol choice
    ''' triggers the position check and the summary lookup. While a calculated entry is pending, the
    ''' lock makes this handler a no-op.
    ''' </summary>
    Private Sub txtMyID_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMyID.TextChanged
        If isCboIndexLocked Then Exit Sub
        btnCalculate.Enabled = False
        btnSave.Enabled = False
        blankTransactionGrp()
        RetrievingPositionsRecord()
        GetEarningsSummaryRecord()
        lblStatus.Text = "Ready"
    End Sub

    ''' <summary>
    ''' Loads the earnings summary for the selected account. It tries the stored EARNINGS row first,
    ''' then the consolidation helper, and falls back to a blank summary in insert mode ("Save")
    ''' when neither returns a record. A missing account or symbol only highlights that combo and
    ''' stops.
    ''' </summary>
    Private Sub GetEarningsSummaryRecord()
        If cboAcctNum.Text = "" Then
            cboAcctNum.BackColor = Color.Yellow
            Exit Sub
        End If
        If cboSymbol.Text = "" Then
            cboSymbol.BackColor = Color.Yellow
            Exit Sub
        End If

        ' The Yes/No flag becomes part of the consolidation search key below.
        Dim isReinvest As String = "Yes"
        If Not chkEarningsReinvested.Checked Then
            isReinvest = "No"
        End If

        EnableTransaction()
        ' Assigning the upper-cased key can change txtMyID's text, which re-enters
        ' txtMyID_TextChanged once. The second pass sets identical text and raises no further
        ' change.
        txtMyID.Text = ((cboAcctNum.Text & cboSymbol.Text)).ToUpper

        Dim sRecords As String
        Dim strTableName As String 'table to conduct the search
        Dim strSearchSQL As String
        Dim strSrchFld As String 'field to perform the search criteria on
        Dim strSrchArg As String 'the argument (i.e. the value) to look for
        Dim strFuncCalled As String 'name of the function that makes the call
        strTableName = "EarningsSummary"
        strSearchSQL = ""

        strSrchFld = "MyID"
        ' The summary row is keyed by account alone. Account "a12" looks up MyID "A12EARNINGS"
        ' whatever symbol is chosen.
        strSrchArg = cboAcctNum.Text.ToUpper & "EARNINGS"
        strFuncCalled = "FmIncomeReInvest:validateMyID"
        sRecords = ""

        sRecords = pSearch4Record(strTableName, strSearchSQL, strSrchFld, strSrchArg, strFuncCalled)
        If sRecords <> "" Then
            'got a record
            fillFmEarningsSummary(sRecords)
        Else
            Dim strSearchCriteria As String
            ' The consolidation key is four pipe-joined values: account, broker number, taxable
            ' flag and Yes/No auto-reinvest.
            strSearchCriteria = cboAcctNum.Text & "|" & txtBrokerNum.Text & "|" & txtIsTaxable.Text & "|" & isReinvest
            sRecords = EarningsConsolidation.pConsolidateExistingEarningRecsOrGetSingleRecord(strSearchCriteria)
            If sRecords <> "" Then
                fillFmEarningsSummary(sRecords)
            Else
                ' With no record found, btnUpdate's caption selects the later write path:
                ' ToUpdateIncomeSummaryTable inserts when the caption reads "Save" and updates
                ' otherwise.
                btnUpdate.Text = "Save" ' no such ID so no need to toUpdateIncomeSummaryTable; changed it to Save
                BlankMe()
                blankTransactionGrp()
                txtDesc.Focus()
                btnUpdate.Enabled = False ' 2006-10-16: wasn't here
                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' Maps a gFieldSeparator-delimited summary row onto the form and puts btnUpdate into update
    ''' mode. The indexes follow the column order of the INSERT in FillEaningsSummaryAddNewString
    ''' shifted by one, with the record ID at 0. Field 3 is Desc, 6 to 13 are the eight amounts, 14
    ''' is isTaxable, 15 is isAutoReinvested and 16 is TaxYear.
    ''' </summary>
    Private Sub fillFmEarningsSummary(ByVal sData As String)
        btnUpdate.Text = "Update"
        Dim sFieldArray() As String
        sFieldArray = Split(sData, gFieldSeparator)

        txtAutoID.Text = sFieldArray(0)
        ' changed from index 4 to 3 to correct the mis-mapping problem 18 Sept
        txtDesc.Text = sFieldArray(3)
        ' A non-numeric amount stops the remaining amount boxes at that point and shows a message.
        ' The taxable, reinvest and tax-year fields after the Try still load.
        Try
            txtInterest.Text = Format(CDbl(sFieldArray(6)), "0.00")
            txtDividend.Text = Format(CDbl(sFieldArray(7)), "0.00")
            txtCapGain.Text = Format(CDbl(sFieldArray(8)), "0.00")
            txtOtherIncome.Text = Format(CDbl(sFieldArray(9)), "0.00")
            txtTLEarnings.Text = Format(CDbl(sFieldArray(10)), "0.00")
            txtReInvested.Text = Format(CDbl(sFieldArray(11)), "0.00")
            txtUnInvested.Text = Format(CDbl(sFieldArray(12)), "0.00")
            txtAccumEarnings.Text = Format(CDbl(sFieldArray(13)), "0.00")
        Catch err As Exception
            MsgBox("FmInceomeReInveste-GetEarningsSummaryRecord: " & err.Message)
        End Try

        ' changed index to 14 from 19 to correct the mis-mapping problem 18 Sept
        txtIsTaxable.Text = sFieldArray(14)
        ' Any casing of "yes" checks the auto-reinvest box; every other value clears it.
        If sFieldArray(15).ToLower = "yes" Then
            chkEarningsReinvested.Checked = True
        Else
            chkEarningsReinvested.Checked = False
        End If
        ' changed index to 16 from 20 to correct the mis-mapping problem 18 Sept
        txtTaxYear.Text = sFieldArray(16)

        ' The share and category controls stay disabled until ReInvested is chosen as the type.
        txtShares.Enabled = False
        txtShrPrice.Enabled = False
        cboCategory.Enabled = False
        cboSubCat.Enabled = False

        btnUpdate.Enabled = True
    End Sub

    ''' <summary>
    ''' Resets the summary group to a zero state and discards every unsaved session increment and
    ''' pending reinvest quantity. Calling it after Calculate but before Update therefore drops
    ''' those figures.
    ''' </summary>
    Private Sub BlankMe()
        txtAutoID.Text = ""
        txtDesc.Text = "Earnings"
        txtInterest.Text = "0.00"
        txtDividend.Text = "0.00"
        txtCapGain.Text = "0.00"
        txtOtherIncome.Text = "0.00"
        txtTLEarnings.Text = "0.00"
        txtReInvested.Text = "0.00"
        txtUnInvested.Text = "0.00"
        txtAccumEarnings.Text = "0.00"

        txtShares.Enabled = False
        txtShrPrice.Enabled = False
        cboCategory.Enabled = False
        cboSubCat.Enabled = False

        SumOfAccumEarnings = 0.0R
        SumOfCashFrmEarnings = 0.0R
        SumOfIntEarned = 0.0R
        SumOfDivEarned = 0.0R
        SumOfCapGainEarned = 0.0R
        SumOfOtherEarned = 0.0R
        SumOfTLEarnings = 0.0R
        SumOfReInvested = 0.0R
        SumOfUnReInvested = 0.0R
        dblShares = 0.0R
        dblAmt = 0.0R
        needToSavePosition = False
    End Sub

    ''' <summary>
    ''' Clears the transaction entry group and dates it today. A default Color value (Color.Empty)
    ''' removes the yellow highlights by returning each control to its default background.
    ''' </summary>
    Private Sub blankTransactionGrp()
        '2011/03/03:
        DateTimePicker1.Value = Now.ToShortDateString
        Dim oColor As Color
        txtDate.BackColor = oColor
        cboType.BackColor = oColor
        cboCategory.BackColor = oColor
        cboSubCat.BackColor = oColor
        cboCategory.Text = ""
        cboSubCat.Text = ""
        '2011/03/02
        txtDate.Text = Now.ToShortDateString
        cboType.Text = ""
        ' end of 2011/03/03 modifications
        cboType.Text = ""
        ' Amount, shares and price reset to three-decimal zeros, which pass IsNumeric. A zero
        ' amount still keeps Calculate off through txtAmt_Validated.
        txtAmt.Text = "0.000"
        txtShares.Text = "0.000"
        txtShrPrice.Text = "0.000"
    End Sub

    ''' <summary>
    ''' An entry inserted by Save but not yet written by Update leaves the status "Unsaved". Closing
    ''' through this button is refused until Update sets the status back to "Ready".
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        If lblSummaryStat.Text = "Unsaved" Then
            MsgBox("You must save the Earnings Summary data before closing the form.")
            btnUpdate.Focus()
            Exit Sub
        Else
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Validates the current entry, folds it into the on-screen totals and the session sums, then
    ''' locks the entry and the account and symbol combos. Each failed check bumps a counter, and
    ''' most also highlight the field in yellow. Any failure disables Save and stops before the
    ''' totals change.
    ''' </summary>
    Private Sub btnCalculate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalculate.Click
        'Make sure there is no blank fields in the txtAmt return, txtShares, and txtSharePrice boxes
        Dim counter As Integer = 0
        If Not IsNumeric(txtAmt.Text) Then txtAmt.BackColor = Color.Yellow : counter += 1
        ' Also requires a symbol, a description, an account and a numeric tax year.
        If Not ValidateEarningsSummaryEntries() Then counter += 1
        If cboType.Text = "ReInvested" Then
            If Not IsNumeric(txtShrPrice.Text) Then
                txtShrPrice.BackColor = Color.Yellow : counter += 1
            Else
                ' Under implicit conversion the text compares as a number. A price of zero or
                ' below is rejected, which keeps the share division below from dividing by zero.
                If txtShrPrice.Text <= 0.0 Then txtShrPrice.BackColor = Color.Yellow : counter += 1
            End If
            If Not IsNumeric(txtShares.Text) Then
                txtShares.BackColor = Color.Yellow : counter += 1
            Else
                ' A share count of exactly zero is rejected.
                If txtShares.Text = 0.0 Then txtShares.BackColor = Color.Yellow : counter += 1
            End If
            If Not IsNumeric(txtAmt.Text) Then
                txtAmt.BackColor = Color.Yellow : counter += 1
            Else
                ' A reinvestment cannot exceed the uninvested balance. With 80.00 uninvested, an
                ' amount of 100 fails.
                If CDbl(txtAmt.Text) > CDbl(txtUnInvested.Text) Then txtAmt.BackColor = Color.Yellow : counter += 1
            End If
            If cboCategory.Text = "" Then cboCategory.BackColor = Color.Yellow : counter += 1
            If cboSubCat.Text = "" Then cboSubCat.BackColor = Color.Yellow : counter += 1
        End If
        ' All eight summary boxes must be numeric, since each is read with CDbl below. These
        ' failures are counted without highlighting.
        If Not IsNumeric(txtInterest.Text) Then counter += 1
        If Not IsNumeric(txtDividend.Text) Then counter += 1
        If Not IsNumeric(txtCapGain.Text) Then counter += 1
        If Not IsNumeric(txtOtherIncome.Text) Then counter += 1
        If Not IsNumeric(txtReInvested.Text) Then counter += 1
        If Not IsNumeric(txtUnInvested.Text) Then counter += 1
        If Not IsNumeric(txtTLEarnings.Text) Then counter += 1
        If Not IsNumeric(txtAccumEarnings.Text) Then counter += 1
        If counter > 0 Then
            btnSave.Enabled = False
            Exit Sub
        Else
            btnSave.Enabled = True
        End If

        ' dblAmtToSum is the signed effect on accumulated earnings and cash. It is positive for
        ' earnings and negative for foreign tax and for reinvestment.
        Dim dblAmtToSum As Double = CDbl(txtAmt.Text)
        lblTransactionDesc.Text = cboType.Text & " eanred from " & cboSymbol.Text
        'Tally the earning summary based on the transaction type
        Select Case cboType.Text
            ' Each earnings type adds the amount to its own box and session sum. With Interest at
            ' 10.00 and an amount of 2.5, the box shows 12.50 and SumOfIntEarned grows by 2.5.
            Case "Interest"
                txtInterest.Text = CStr(CDbl(txtInterest.Text) + 0.0R + CDbl(txtAmt.Text))
                SumOfIntEarned = SumOfIntEarned + CDbl(txtAmt.Text)
                txtInterest.Text = Format(CDbl(txtInterest.Text), "0.00")
                dblAmtToSum = CDbl(txtAmt.Text)
            Case "Dividend"
                txtDividend.Text = CStr(CDbl(txtDividend.Text) + 0.0R + CDbl(txtAmt.Text))
                SumOfDivEarned = SumOfDivEarned + CDbl(txtAmt.Text)
                txtDividend.Text = Format(CDbl(txtDividend.Text), "0.00")
                dblAmtToSum = CDbl(txtAmt.Text)
            Case "Cap Gain"
                txtCapGain.Text = CStr(CDbl(txtCapGain.Text) + 0.0R + CDbl(txtAmt.Text))
                SumOfCapGainEarned = SumOfCapGainEarned + CDbl(txtAmt.Text)
                txtCapGain.Text = Format(CDbl(txtCapGain.Text), "0.00")
                dblAmtToSum = CDbl(txtAmt.Text)
            Case "Other Income"
                txtOtherIncome.Text = CStr(CDbl(txtOtherIncome.Text) + 0.0R + CDbl(txtAmt.Text))
                SumOfOtherEarned = SumOfOtherEarned + CDbl(txtAmt.Text)
                txtOtherIncome.Text = Format(CDbl(txtOtherIncome.Text), "0.00")
                dblAmtToSum = CDbl(txtAmt.Text)

            ' Foreign tax is booked as negative other income. Other Income of 5.00 less 3 gives
            ' 2.00, and the signed amount of -3 later lowers accumulated earnings and cash.
            Case "Foreign Tax Paid"
                txtOtherIncome.Text = CStr(CDbl(txtOtherIncome.Text) - (0.0R + CDbl(txtAmt.Text)))
                SumOfOtherEarned = SumOfOtherEarned - CDbl(txtAmt.Text)
                txtOtherIncome.Text = Format(CDbl(txtOtherIncome.Text), "0.00")
                lblTransactionDesc.Text = cboType.Text & " - " & cboSymbol.Text
                dblAmtToSum = (CDbl(txtAmt.Text) * -1)

            ' A reinvestment buys shares with uninvested earnings instead of adding income.
            Case "ReInvested"
                'Calculate the txtShares field in the Transaction GroupBox
                txtShares.Text = Format(CDbl(txtAmt.Text) / CDbl(txtShrPrice.Text), "0.000")
                txtShrPrice.Text = Format(CDbl(txtAmt.Text) / CDbl(txtShares.Text), "0.000")
                lblTransactionDesc.Text = cboSymbol.Text & " " & "Earnings " & cboType.Text
                ' ReInvested rises and UnInvested falls by the same amount; 80.00 uninvested less
                ' 50 leaves 30.00.
                txtReInvested.Text = CStr(CDbl(txtReInvested.Text) + 0.0R + CDbl(txtAmt.Text))
                SumOfReInvested = SumOfReInvested + CDbl(txtAmt.Text)
                txtUnInvested.Text = CStr(CDbl(txtUnInvested.Text) - CDbl(txtAmt.Text))
                SumOfUnReInvested = SumOfUnReInvested - CDbl(txtAmt.Text)
                ' 18 Sept added the the Format function to anticipate the removal of the IsNumeric() at form load
                txtReInvested.Text = Format(CDbl(txtReInvested.Text), "0.00")
                txtUnInvested.Text = Format(CDbl(txtUnInvested.Text), "0.00")
                'update positions tbl
                dblShares = dblShares + 0.0R + CDbl(txtShares.Text)
                dblAmt = dblAmt + 0.0R + CDbl(txtAmt.Text)
                needToSavePosition = True

                ' The negative amount lowers the account's cash through SumOfCashFrmEarnings.
                ' Because of the ReInvested test below, it leaves accumulated earnings unchanged.
                dblAmtToSum = CDbl(txtAmt.Text) * -1
            Case Else
                Exit Sub
        End Select

        'calculate the TL EArnings
        Dim ex As Exception
        Try
            ' Total earnings are recomputed from the four income boxes, so a foreign-tax entry
            ' lowers the total through Other Income.
            txtTLEarnings.Text = CStr(0.0R + CDbl(txtInterest.Text) + CDbl(txtDividend.Text) + CDbl(txtCapGain.Text) + CDbl(txtOtherIncome.Text))
        Catch ex
            MsgBox("fmincomeReInv:btnCal - " & ex.Message)
        End Try

        ' The session total is the sum of the four session increments, independent of what the
        ' boxes held before.
        SumOfTLEarnings = SumOfIntEarned + SumOfDivEarned + SumOfCapGainEarned + SumOfOtherEarned

        ' For earnings and foreign tax, accumulated earnings move by the signed amount. With auto
        ' reinvest checked, the same amount also moves the uninvested balance, so a 3.00 foreign
        ' tax lowers both by 3.00.
        If cboType.Text <> "ReInvested" Then
            txtAccumEarnings.Text = CStr(CDbl(txtAccumEarnings.Text) + dblAmtToSum)
            SumOfAccumEarnings = SumOfAccumEarnings + dblAmtToSum
            txtAccumEarnings.Text = Format(CDbl(txtAccumEarnings.Text), "0.00")
            If chkEarningsReinvested.Checked Then
                txtUnInvested.Text = CStr(CDbl(txtUnInvested.Text) + dblAmtToSum)
                SumOfUnReInvested += dblAmtToSum
                txtUnInvested.Text = Format(CDbl(txtUnInvested.Text), "0.00")
            End If
        End If
        ' Every recognised type, reinvestment included, reaches the cash tally, which Update adds
        ' to the account's CashBalance.
        SumOfCashFrmEarnings += dblAmtToSum
        btnSave.Focus()
        DisableTransaction()
        ' The indexes and the lock are captured last so that, until Update, any change of account
        ' or symbol snaps back to these selections.
        cboAcctNumIndex = cboAcctNum.SelectedIndex ' incase update button is not clicked and the acct num changed
        cboSymbolIndex = cboSymbol.SelectedIndex ' incase update button is not clicked and the symbol num changed
        isCboIndexLocked = True
        ' Update stays off until Save inserts the transaction. Calculate stays off so one entry is
        ' not counted twice.
        btnUpdate.Enabled = False
        btnCalculate.Enabled = False
    End Sub

    ''' <summary>
    ''' Checks the entry before Save inserts it. A date, a type and a numeric amount are always
    ''' required; a reinvestment also needs numeric shares and price and both category combos. Each
    ''' failure is highlighted and counted, and any failure returns False.
    ''' </summary>
    Private Function ValidateTransactionGrp() As Boolean
        Dim counter As Integer = 0
        If Not IsDate(txtDate.Text) Then txtDate.BackColor = Color.Yellow : counter += 1
        If cboType.Text = "" Then cboType.BackColor = Color.Yellow : counter += 1
        '2006-11-23: Do not validate share price and share amt name because they are not expected to be entered by user
        ' unless tx type is ReInvested
        If Not IsNumeric(txtAmt.Text) Then txtAmt.BackColor = Color.Yellow : counter += 1
        If cboType.Text = "ReInvested" Then
            If Not IsNumeric(txtShares.Text) Then txtShares.BackColor = Color.Yellow : counter += 1
            If Not IsNumeric(txtShrPrice.Text) Then txtShrPrice.BackColor = Color.Yellow : counter += 1
            If cboCategory.Text = "" Then cboCategory.BackColor = Color.Yellow : counter += 1
            If cboSubCat.Text = "" Then cboSubCat.BackColor = Color.Yellow : counter += 1
        End If
        If counter > 0 Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Entering a price derives the share count from the current amount (100 at 25 gives 4.000
    ''' shares) and enables Calculate. A non-numeric amount or price changes nothing.
    ''' </summary>
    Private Sub txtShrPrice_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtShrPrice.Validated
        If Not IsNumeric(txtAmt.Text) Then Exit Sub
        If IsNumeric(txtShrPrice.Text) Then
            txtShares.Text = Format(CDbl(txtAmt.Text) / CDbl(txtShrPrice.Text), "0.000")
            txtShrPrice.Text = Format(CDbl(txtShrPrice.Text), "0.000")
            btnCalculate.Enabled = True
        End If
    End Sub

    Private Sub txtShares_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtShares.TextChanged
        Dim oColor As Color
        txtShares.BackColor = oColor
    End Sub

    ''' <summary>
    ''' Mirrors the price handler: entering shares derives the price, so 100 over 4 shares gives
    ''' 25.000.
    ''' </summary>
    Private Sub txtShares_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtShares.Validated
        If Not IsNumeric(txtAmt.Text) Then Exit Sub
        If IsNumeric(txtShares.Text) Then
            txtShrPrice.Text = Format(CDbl(txtAmt.Text) / CDbl(txtShares.Text), "0.000")
            txtShares.Text = Format(CDbl(txtShares.Text), "0.000")
            btnCalculate.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Keeps the text date in step with the picker. Save validates this text and writes it as the
    ''' transaction date.
    ''' </summary>
    Private Sub DateTimePicker1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTimePicker1.ValueChanged
        txtDate.Text = DateTimePicker1.Value.ToShortDateString
    End Sub

    Private Sub cboType_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboType.MouseHover
        lblStatus.Text = "Select a transaction type from the drop-down box"
    End Sub

    Private Sub cboType_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboType.MouseLeave
        lblStatus.Text = "Ready"
    End Sub

    ''' <summary>
    ''' Switches the entry between earnings mode and reinvest mode. A reinvestment needs a Profiles
    ''' row with a Category for the symbol; without one the type is cleared and Calculate disabled.
    ''' With one, the share, price and category controls open, and the amount is prefilled with the
    ''' whole uninvested balance, the most Calculate accepts.
    ''' </summary>
    Private Sub cboType_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboType.SelectedValueChanged
        If cboType.Text = "ReInvested" Then
            Dim strSql As String
            'Check the profiles table to see if the stock exists
            strSql = "Select [symbol], [Category], [Type] From Profiles where [Symbol]='" & SqlText(cboSymbol.Text) & "'"
            If pQueryTbl4ReturnValue(strSql, "Category") = "" Then
                MsgBox("Stock profile " & cboSymbol.Text & " not on file. Action canceled by system.", MsgBoxStyle.Exclamation, "Warning")
                cboType.BackColor = Color.Yellow
                cboType.SelectedIndex = -1
                txtAmt.Text = "0.000"
                If btnCalculate.Enabled Then btnCalculate.Enabled = False
                Exit Sub
            Else
                txtShrPrice.Enabled = True
                txtShares.Enabled = True
                cboCategory.Enabled = True
                cboSubCat.Enabled = True
                Dim oColor As Color

                cboCategory.BackColor = oColor
                cboSubCat.BackColor = oColor
                If IsNumeric(txtUnInvested.Text) Then
                    txtAmt.Text = Format(CDbl(txtUnInvested.Text), "0.000")
                End If
            End If
        Else
            ' Any other type closes the share and category controls. Calculate and
            ' FillTransactionsString ignore their values for non-reinvest types.
            txtShrPrice.Enabled = False
            txtShares.Enabled = False
            cboCategory.Enabled = False
            cboSubCat.Enabled = False
            Dim oColor As Color
            cboCategory.BackColor = oColor
            cboSubCat.BackColor = oColor
        End If
        lblStatus.Text = "Ready"
    End Sub

    ''' <summary>
    ''' Normalises the amount to three decimals. Calculate is enabled only when the amount is
    ''' non-zero and a type and a valid date are present. A non-numeric amount is blanked and focus
    ''' returns to it.
    ''' </summary>
    Private Sub txtAmt_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAmt.Validated
        'Formats the amount to 3 decimals 
        If IsNumeric(txtAmt.Text) Then
            txtAmt.Text = Format(CDbl(txtAmt.Text), "0.000")
        Else
            txtAmt.Text = ""
            txtAmt.Focus()
            Exit Sub
        End If

        If Not IsNumeric(txtAmt.Text) Or cboType.Text = "" Or Not IsDate(txtDate.Text) Then
            btnCalculate.Enabled = False
            btnSave.Enabled = False
            If Not IsNumeric(txtAmt.Text) Then txtAmt.BackColor = Color.Yellow
            If Not IsDate(txtDate.Text) Then txtDate.BackColor = Color.Yellow
            Exit Sub
        End If

        ' A zero amount keeps Calculate and Save off.
        If CDbl(txtAmt.Text) = 0.0R Then
            btnCalculate.Enabled = False
            btnSave.Enabled = False
            Exit Sub
        End If

        btnCalculate.Enabled = True
        txtAmt.Text = Format(CDbl(txtAmt.Text), "0.000")
        btnCalculate.Focus()

    End Sub

    ''' <summary>
    ''' Inserts the calculated entry as a Transactions row and leaves the summary flagged "Unsaved"
    ''' until Update writes the totals. Unregistered users are refused once the global transaction
    ''' count has reached the limit.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' Check limit if user is not registred
        If Not gIsRegistered AndAlso gTransactionRecCnts >= gTransactionLimit Then
            MsgBox("Update Denied. Please See <Help:About>", MsgBoxStyle.Information, "Information")
            Exit Sub
        End If

        ' Only a valid entry is inserted. On failure nothing is written and focus moves to the
        ' date.
        If ValidateTransactionGrp() Then
            ' Update is offered only once the transaction row is saved.
            btnUpdate.Enabled = True
            ToUpdateTransactionsTbl2() ' insert record into transactions table
            lblSummaryStat.Text = "Unsaved"
            btnSave.Enabled = False
            btnCalculate.Enabled = False
            ' Reopening and blanking the entry group lets a further entry be calculated against
            ' the same account and symbol, which the combo lock still holds.
            EnableTransaction()
            blankTransactionGrp()
        End If
        txtDate.Focus()
    End Sub

    ''' <summary>
    ''' Builds the Transactions INSERT for the current entry. A reinvestment is recorded in shares,
    ''' with the share count, per-share price and chosen category. Any other type is recorded in
    ''' dollars with a unit price of 1.000, a quantity equal to the amount and the Earnings
    ''' category. The type text goes to [Type], and the net amount is the entered amount for every
    ''' type, foreign tax included.
    ''' </summary>
    Private Function FillTransactionsString() As String
        'This function forms and returns the string for data insertion into the Transactions Table
        Dim strSqlFields As String
        Dim strSqlValues As String
        Dim strCategory As String = "Earnings" '2011/03/05: default value is 'Earnings'
        Dim strFee As String
        Dim strSubCat As String = ""
        strFee = "0.00"
        Dim strAction As String = "", strUnit As String = ""
        Dim strUnitPrice As String = "1.000", strQty As String = "0.000"
        strAction = ""
        If cboType.Text = "ReInvested" Then
            strAction = "ReInvested"
            strUnit = "Share"
            strQty = txtShares.Text
            strUnitPrice = txtShrPrice.Text
            strCategory = cboCategory.Text '2011/03/05
            strSubCat = cboSubCat.Text
        Else
            strAction = "Earned"
            strUnit = "Dollar"
            strQty = txtAmt.Text
            strSubCat = cboType.Text '2011/03/05
            ' Foreign tax keeps the Dollar unit but gets its own action label.
            If cboType.Text = "Foreign Tax Paid" Then strAction = "Foreign Tax"
        End If
        strSqlFields = ""
        strSqlValues = ""
        strSqlFields = "INSERT INTO Transactions(" & _
        "[Symbol],[TransactionDesc],[Category],[Type],[Action],[TransactionDate],[Unit],[UnitPrice],[Quantity],[NetAmount],[Fee],[AcctNum],[BrokerNum],[isTaxable])"

        ' Values follow the order of the column list above. Text from user-editable controls
        ' passes through SqlText.
        strSqlValues = " VALUES(" & _
        "'" & SqlText(cboSymbol.Text) & "','" & SqlText(lblTransactionDesc.Text) & "','" & SqlText(strCategory) & "','" & SqlText(cboType.Text) & "','" & strAction & "','" & SqlText(txtDate.Text) & "','" & strUnit & "','" & strUnitPrice & "','" & _
        strQty & "','" & txtAmt.Text & "','" & strFee & "','" & SqlText(cboAcctNum.Text) & "','" & SqlText(txtBrokerNum.Text) & "','" & SqlText(txtIsTaxable.Text) & "')"

        Return strSqlFields & strSqlValues
    End Function

    ''' <summary>
    ''' Runs the insert and reports the outcome only in lblStatus. btnSave_Click moves to the
    ''' Unsaved state either way.
    ''' </summary>
    Private Sub ToUpdateTransactionsTbl2()
        Dim strSql As String
        strSql = ""
        strSql = FillTransactionsString()
        If pInsertRecord(strSql) Then
            lblStatus.Text = "Record UPdated"
        Else
            lblStatus.Text = "Error Updating Record"
        End If
    End Sub

#End Region
#Region "Sum and Calculate, Update Earnings Summary Tbe"
    ''' <summary>
    ''' Replaces the on-screen totals with values derived from the stored EARNINGS row and this
    ''' session's increments, just before the UPDATE string is built from the boxes. Each SumArgu
    ''' row pairs a column name with a session sum as its seed, and column 1 is read back into the
    ''' boxes after the summing call. When the call adds the stored value to the seed, a stored
    ''' Interest_YTD of 10.00 with 2.50 earned this session shows 12.50.
    ''' </summary>
    Private Sub SumEarningsWithBalInTableAndUpdateTextBox()
        Dim SumArgu(,) As Object
        Dim intXarraylength As Integer
        Dim intYArrayLength As Integer
        Dim iRow As Integer  'index for the first dimension of the array
        Dim iCol As Integer  'index for the second dimension of the array
        Dim strSql As String

        strSql = "Select * From EarningsSummary Where [MyID] = '" & SqlText(cboAcctNum.Text.ToUpper) & "EARNINGS'"

        'This is a 2 Dim array, with 8 pairs of data [this is array of the number of fields to be summed]
        ReDim SumArgu(7, 1)
        SumArgu(0, 0) = "Interest_YTD" : SumArgu(0, 1) = SumOfIntEarned
        SumArgu(1, 0) = "Dividend_YTD" : SumArgu(1, 1) = SumOfDivEarned
        SumArgu(2, 0) = "CapGain_YTD" : SumArgu(2, 1) = SumOfCapGainEarned
        SumArgu(3, 0) = "Other_YTD" : SumArgu(3, 1) = SumOfOtherEarned
        SumArgu(4, 0) = "TL_Earnings_YTD" : SumArgu(4, 1) = SumOfTLEarnings
        SumArgu(5, 0) = "ReInvested" : SumArgu(5, 1) = SumOfReInvested
        SumArgu(6, 0) = "UnReInvested" : SumArgu(6, 1) = SumOfUnReInvested
        SumArgu(7, 0) = "Accum_Earnings" : SumArgu(7, 1) = SumOfAccumEarnings
        pLoopthroughTblReturnsSumOfFields("EarningsSummary", strSql, SumArgu, "GetSums")

        intXarraylength = SumArgu.GetLength(0) - 1
        intYArrayLength = SumArgu.GetLength(1) - 1
        For iRow = 0 To intXarraylength
            ' Column 1 is the only value column, so this inner loop makes a single pass per row.
            For iCol = 1 To intYArrayLength Step 2
                'Store the result into the form NOT in the DB.
                Try
                    'Do a double check on the value of intRows of the SumArgu() array to ensure correct mapping
                    'This becomes useful should another field e.g. currency be added to the array in the future
                    If iRow = 0 Then txtInterest.Text = Format(CDbl(SumArgu(iRow, iCol)), "0.00")
                    If iRow = 1 Then txtDividend.Text = Format(CDbl(SumArgu(iRow, iCol)), "0.00")
                    If iRow = 2 Then txtCapGain.Text = Format(CDbl(SumArgu(iRow, iCol)), "0.00")
                    If iRow = 3 Then txtOtherIncome.Text = Format(CDbl(SumArgu(iRow, iCol)), "0.00")
                    If iRow = 4 Then txtTLEarnings.Text = Format(CDbl(SumArgu(iRow, iCol)), "0.00")
                    If iRow = 5 Then txtReInvested.Text = Format(CDbl(SumArgu(iRow, iCol)), "0.00")
                    If iRow = 6 Then txtUnInvested.Text = Format(CDbl(SumArgu(iRow, iCol)), "0.00")
                    If iRow = 7 Then txtAccumEarnings.Text = Format(CDbl(SumArgu(iRow, iCol)), "0.00")

                Catch err As Exception
                    MsgBox("FmInceomeReInveste-GetEarningsSummaryRecord: " & err.Message)
                End Try
            Next
        Next
    End Sub 'Xupdate Entry To EarningsSummary Form 

    ''' <summary>
    ''' Applies the session's cash and accumulated-earnings changes to the account row found by
    ''' RetrievingAccountsInformation. The ID must have been loaded by an earlier account lookup.
    ''' </summary>
    Private Sub ToUpdateAccountsTable()
        Dim strSql As String
        strSql = ""
        strSql = FillAccountsString()
        strSql = strSql & " where [ID] = " & intAcctAutoID
        If pSetAndUpdateFieldValue("Accounts", strSql) Then
            lblStatus.Text = "Record Updated"
        Else
            lblStatus.Text = "Error Updating Record"
        End If
    End Sub 'Xupdate Entry To Accounts Table from EarningSummary Form 

    ''' <summary>
    ''' Builds the SET part of the Accounts UPDATE, and the caller appends the WHERE clause.
    ''' CashBalance and Accum_Earnings are seeded with the session changes and read back after the
    ''' summing call. When the call adds the stored value, a balance of 1000.00 with 12.50 earned
    ''' and 50 reinvested is written as 962.50.
    ''' </summary>
    Private Function FillAccountsString() As String
        'This function forms and returns the string for data update into the Accounts Table. This is done with with the
        'input data keyed-in by the user.
        'Since we are updating AN EXISTING RECORD rather than inserting a new record, we first have to retrieve the ID
        'field of _that record_ and make the updates based on the value input by the user and not fuss with the UPDATE String as done for all other tables for which
        'we were inserting new records, that is, our UPDATE Sql String been dynamic (that's dynamic, not static)

        Dim strSql As String = ""
        Dim sArray(1, 1) As Object
        Dim dblAccumEarnings As Double
        Dim dblCashBalance As Double
        Dim strAccumEarnings As String
        Dim strCashBalance As String
        Dim strSqlStr As String = "Select * From Accounts Where [AcctNum] = '" & SqlText(cboAcctNum.Text) & "'"
        sArray(0, 0) = "CashBalance" : sArray(0, 1) = SumOfCashFrmEarnings
        sArray(1, 0) = "Accum_Earnings" : sArray(1, 1) = SumOfAccumEarnings
        pLoopthroughTblReturnsSumOfFields("Accounts", strSqlStr, sArray, "GetSums")
        dblAccumEarnings = CDbl(sArray(1, 1))
        dblCashBalance = CDbl(sArray(0, 1))

        strAccumEarnings = Format(dblAccumEarnings, "0.00")
        strCashBalance = Format(dblCashBalance, "0.00")


        ' Both values are written as two-decimal strings inside quotes.
        strSql = "UPDATE Accounts SET [Accum_Earnings]='" & strAccumEarnings & "',[CashBalance]='" & strCashBalance & "'"

        Return strSql
    End Function

    ''' <summary>
    ''' A "Save" caption means no summary row was found, so a new one is inserted from the screen
    ''' values. Otherwise the existing row, identified by the txtAutoID that fillFmEarningsSummary
    ''' set, is updated. Failures only show a message, and btnUpdate_Click continues with the
    ''' Accounts and Positions writes.
    ''' </summary>
    Private Sub ToUpdateIncomeSummaryTable()
        Dim strSql As String
        strSql = ""
        If btnUpdate.Text = "Save" Then
            strSql = FillEaningsSummaryAddNewString()
            If Not pInsertRecord(strSql) Then MsgBox("Error Updating Record", MsgBoxStyle.Exclamation, "Error")
        Else
            strSql = FillEarningsSummaryUPdateString()
            strSql = strSql & " where [ID] = " & txtAutoID.Text
            If Not pSetAndUpdateFieldValue("EarningsSummary", strSql) Then MsgBox("Error Updating Record", MsgBoxStyle.Exclamation, "Error")

        End If
    End Sub 'Sub UpToDateExistingEarningsSummaryTbl()

    ''' <summary>
    ''' Builds the EarningsSummary INSERT from the screen. It is reached only while the caption
    ''' reads "Save", so the summing step is skipped and the boxes are written as Calculate left
    ''' them. On a summary blanked by BlankMe, those boxes equal the session increments.
    ''' </summary>
    Private Function FillEaningsSummaryAddNewString() As String
        If btnUpdate.Text = "Update" Then
            SumEarningsWithBalInTableAndUpdateTextBox()
        End If
        Dim strSqlFields As String
        Dim strSqlValues As String
        Dim strMyID As String = ""
        Dim strSql As String = ""

        Dim isReinvest As String = "No"
        If chkEarningsReinvested.Checked Then
            isReinvest = "Yes"
        End If

        ' MyID ties the row to the account and matches the key GetEarningsSummaryRecord searches
        ' for.
        strMyID = cboAcctNum.Text.ToUpper & "EARNINGS"

        strSqlFields = "INSERT INTO EarningsSummary(" & _
        "[Symbol],[MyID],[Desc],[AcctNum],[BrokerNum],[Interest_YTD],[Dividend_YTD],[CapGain_YTD],[Other_YTD],[TL_Earnings_YTD],[ReInvested],[UnReInvested],[Accum_Earnings],[isTaxable],[isAutoReinvested],[TaxYear])"

        strSqlValues = " VALUES(" & _
        "'" & SqlText(cboSymbol.Text) & "','" & SqlText(strMyID) & "','" & SqlText(txtDesc.Text) & "','" & SqlText(cboAcctNum.Text) & "','" & SqlText(txtBrokerNum.Text) & "','" & txtInterest.Text & "','" & txtDividend.Text & "','" & txtCapGain.Text & "','" & txtOtherIncome.Text & "','" & txtTLEarnings.Text & "','" & txtReInvested.Text & "','" & txtUnInvested.Text & "','" & txtAccumEarnings.Text & "','" & SqlText(txtIsTaxable.Text) & "','" & isReinvest & "','" & SqlText(txtTaxYear.Text) & "')"
        strSql = strSqlFields & strSqlValues
        Return strSql
    End Function


    ''' <summary>
    ''' Builds the SET part of the EarningsSummary UPDATE, and ToUpdateIncomeSummaryTable appends
    ''' the WHERE clause. In update mode it first recomputes the boxes from the stored row and the
    ''' session increments, so the written amounts build on the database values.
    ''' </summary>
    Private Function FillEarningsSummaryUPdateString() As String
        If btnUpdate.Text = "Update" Then
            SumEarningsWithBalInTableAndUpdateTextBox()
        End If
        Dim strMyID As String = ""
        Dim strSql As String = ""
        Dim isReinvest As String = "No"
        If chkEarningsReinvested.Checked Then
            isReinvest = "Yes"
        End If

        strMyID = cboAcctNum.Text.ToUpper & "EARNINGS"

        ' Every column, MyID included, is rewritten, and the symbol column takes the currently
        ' selected symbol.
        strSql = "UPDATE EarningsSummary SET [Symbol]='" & SqlText(cboSymbol.Text) & "',[MyID]='" & SqlText(strMyID) & "',[Desc]='" & SqlText(txtDesc.Text) & "',[AcctNum]='" & SqlText(cboAcctNum.Text) & "',[BrokerNum]='" & SqlText(txtBrokerNum.Text) & "',[Interest_YTD]='" & txtInterest.Text & "',[Dividend_YTD]='" & txtDividend.Text & "',[CapGain_YTD]='" & txtCapGain.Text & "',[Other_YTD]='" & txtOtherIncome.Text & "',[TL_Earnings_YTD]='" & txtTLEarnings.Text & "',[ReInvested]='" & txtReInvested.Text & "',[UnReInvested]='" & txtUnInvested.Text & "',[Accum_Earnings]='" & txtAccumEarnings.Text & "',[isTaxable]='" & SqlText(txtIsTaxable.Text) & "',[isAutoReinvested]='" & isReinvest & "',[TaxYear]='" & SqlText(txtTaxYear.Text) & "'"
        Return strSql
    End Function

#End Region
#Region "Manage Portfolio"
    ''' <summary>
    ''' Writes the accumulated reinvested shares to the account's Long position for the symbol. An
    ''' existing row is updated in place by ID; otherwise a new row is inserted. Afterwards the
    ''' pending shares, amount and flag are cleared whether or not the write succeeded.
    ''' </summary>
    Private Sub toUpdatePositionTable()
        'This subroutine does not require "looping through" the Positions Tbl 
        Dim strSql As String
        Dim strPosRecord As String
        Dim tmpfields() As String
        ' This placeholder ID is passed along only on the insert path, where FillPositionsStr does
        ' not read it.
        Dim intPosRecID As Integer = 999999
        Dim isNewRecord As Boolean = False
        Dim strDesc As String = ""
        strSql = ""
        strPosRecord = ""
        strDesc = ""

        ' Only Long positions qualify, and the search also names Symbol as the field and value to
        ' match.
        strSql = "Select * From Positions Where [AcctNum] ='" & SqlText(cboAcctNum.Text) & "' And [Symbol] = '" & SqlText(cboSymbol.Text) & "' And [PositionType] = 'Long'"

        strPosRecord = pSearch4Record("positions", strSql, "Symbol", cboSymbol.Text, "FmIncomeReInvest:Cal")

        If strPosRecord <> "" Then
            ' a record is found, so use the record ID to update record
            tmpfields = Split(strPosRecord, gFieldSeparator)
            intPosRecID = CInt(tmpfields(0))
            strDesc = tmpfields(2)
            isNewRecord = False
            strSql = FillPositionsStr(isNewRecord, intPosRecID, strDesc)
            strSql = strSql & " Where [ID] = " & intPosRecID
            If Not pSetAndUpdateFieldValue("Positions", strSql) Then MsgBox("Error Updating Record", MsgBoxStyle.Exclamation, "Error")
        Else
            ' no record exists so add new record
            isNewRecord = True
            strSql = FillPositionsStr(isNewRecord, intPosRecID, strDesc)
            If Not pInsertRecord(strSql) Then MsgBox("Error Updating Record", MsgBoxStyle.Exclamation, "Error")
        End If
        dblShares = 0.0R
        dblAmt = 0.0R
        needToSavePosition = False

    End Sub

    ''' <summary>
    ''' Returns either the SET part of an UPDATE for an existing position, blending in the
    ''' reinvested shares, or a full INSERT for a new position.
    ''' </summary>
    Private Function FillPositionsStr(ByVal isNewRecord As Boolean, ByVal intRecID As Integer, ByVal strPositionDesc As String) As String
        Dim strPsition As String = ""

        If Not isNewRecord Then
            'Call function that append to existing position instead of creating a new record
            Dim strExistingPosRecStr As String = ""
            Dim strExistPosArray() As String

            Dim newPurchPrice As String = ""
            Dim newPurch_QTY As String = ""
            Dim newBalance As String = ""
            Dim newMktValue As String = ""

            ' The marker is appended only once; a description already containing " includes" is
            ' kept as it is.
            If Not strPositionDesc.Contains(" includes") Then
                strPositionDesc = strPositionDesc & " includes E.R."
            End If
            strExistingPosRecStr = AddToExistingPosition4EarningsReInvested(intRecID)

            strExistPosArray = Split(strExistingPosRecStr, gFieldSeparator)
            ' AddToExistingPosition4EarningsReInvested returns price, quantity, balance, a
            ' placeholder and market value in that order, so index 3 is skipped.
            newPurchPrice = strExistPosArray(0)
            newPurch_QTY = strExistPosArray(1)
            newBalance = strExistPosArray(2)
            newMktValue = strExistPosArray(4)

            strPsition = "UPDATE Positions SET [Desc]='" & SqlText(strPositionDesc) & "',[Purchase_Price]='" & newPurchPrice & "',[Purchased_QTY]='" & newPurch_QTY & "',[Balance]='" & _
            newBalance & "',[Market_Value]='" & newMktValue & "'"

        Else ' new record
            ' A new position opens at the reinvestment's own average price. For 100.00 over 4
            ' shares that is 25.000, used as both purchase and quote price, with balance and
            ' purchased quantity both 4.000 and market value 100.00.
            Dim txDesc As String = cboSymbol.Text & " - " & "Earings Reinvested"
            'Create new record on positions tbl if no record for this STOCK QUOTE exist
            Dim dblRoundedAmt As Double
            Dim dblRoundedPrice As Double
            Dim strConvRoundedAmt As String
            Dim strConvRoundedPrice As String
            Dim strConvShares As String
            Dim strSqlFields As String

            dblRoundedAmt = Round(dblAmt, 2)
            dblRoundedPrice = Round(dblAmt / dblShares, 3)
            strConvRoundedAmt = Format(dblRoundedAmt, "0.00")
            strConvRoundedPrice = Format(dblRoundedPrice, "0.000")
            strConvShares = Format(dblShares, "0.000")

            '2009/01/13: dateborugt is now txdate

            strSqlFields = "INSERT INTO Positions([Symbol],[Desc],[DatePurchased],[Unit],[Purchase_Price],[Purchased_QTY],[Balance],[Quote_Price],[Market_Value],[AcctNum],[BrokerNum],[isTaxable],[PositionType],[U_price4BuyBack])"
            strSqlFields = strSqlFields & " VALUES('" & SqlText(cboSymbol.Text) & "','" & SqlText(txDesc) & "','" & _
            SqlText(txtDate.Text) & "','Share','" & strConvRoundedPrice & "','" & strConvShares & "','" & _
            strConvShares & "','" & strConvRoundedPrice & "','" & strConvRoundedAmt & "','" & _
            SqlText(cboAcctNum.Text) & "','" & SqlText(txtBrokerNum.Text) & "','" & _
            SqlText(txtIsTaxable.Text) & "','Long','" & dblRoundedPrice & "')"

            strPsition = strSqlFields
        End If
        Return strPsition
    End Function

    ''' <summary>
    ''' Computes the blended figures for an existing position. SumArgu seeds Purchased_QTY with the
    ''' new shares and the other three columns with zero. If the summing call over this single ID
    ''' adds the stored values, quantity reads as stored plus new while balance, price and quote
    ''' read as stored. The new price weights the old price by the old balance: 10 shares at 20.00
    ''' plus 4 shares bought for 100.00 gives 300 / 14 = 21.429.
    ''' </summary>
    Private Function AddToExistingPosition4EarningsReInvested(ByVal intRecID As Integer) As String
        'Only called in FillPositionsStr(). 
        'This function will compute the new weighted purch price, new total purch qty, new balance, and new mktvalue
        Dim strSql As String = "Select * From Positions Where [ID] = " & intRecID
        Dim dblNewShares As Double
        Dim dblNewAmt As Double
        Dim newWeightedPurchPric As Double
        Dim exPurchQty As Double
        Dim exPurchPrice As Double
        Dim exBalance As Double
        Dim unRoundedBalance As Double
        Dim newBalance As Double
        Dim newPurchQty As Double
        Dim newPurchPrice As Double
        Dim newMktValue As Double

        Dim strNewPosDetails As String
        Dim strNewPurch_QTY As String
        Dim strNewBalance As String
        Dim strNewePurchPrice As String
        Dim strNewMktValue As String

        strNewPosDetails = ""
        ' Shares are rounded to three places and dollars to two before blending, matching the
        ' precision used when they are stored.
        Try
            dblNewShares = Round(dblShares, 3)
            dblNewAmt = Round(dblAmt, 2)
        Catch ex As Exception
            MsgBox(ex.Message)
            Return ""
        End Try

        Dim SumArgu(,) As Object
        ReDim SumArgu(3, 1)
        SumArgu(0, 0) = "Balance" : SumArgu(0, 1) = 0
        SumArgu(1, 0) = "Purchased_QTY" : SumArgu(1, 1) = dblNewShares
        SumArgu(2, 0) = "Purchase_Price" : SumArgu(2, 1) = 0
        SumArgu(3, 0) = "Quote_Price" : SumArgu(3, 1) = 0

        pLoopthroughTblReturnsSumOfFields("Positions", strSql, SumArgu, "GetSums")


        '--
        exPurchPrice = CDbl(SumArgu(2, 1))
        exBalance = CDbl(SumArgu(0, 1))
        exPurchQty = CDbl(SumArgu(1, 1))

        unRoundedBalance = 0.0R + exBalance + dblNewShares
        ' The divisor is the new balance, so a position with a stored balance of zero takes the
        ' reinvestment's own average price.
        newWeightedPurchPric = ((exPurchPrice * exBalance) + dblNewAmt) / unRoundedBalance

        ' Market value is the new balance times the stored quote price, rounded to cents below.
        newMktValue = CDbl(unRoundedBalance * SumArgu(3, 1))
        newBalance = Round(unRoundedBalance, 3)
        newPurchPrice = Round(newWeightedPurchPric, 3)
        ' The quantity already includes the new shares through its seed, so it is only rounded
        ' here.
        newPurchQty = Round(exPurchQty, 3)
        newMktValue = Round(newMktValue, 2)


        strNewBalance = Format(newBalance, "0.000")
        strNewePurchPrice = Format(newPurchPrice, "0.000")
        strNewPurch_QTY = Format(newPurchQty, "0.000")
        strNewMktValue = Format(newMktValue, "0.00")

        strNewPosDetails = strNewePurchPrice & gFieldSeparator & strNewPurch_QTY _
        & gFieldSeparator & strNewBalance & gFieldSeparator & "skip" & gFieldSeparator & strNewMktValue

        Return strNewPosDetails
    End Function

#End Region
#Region "Save, Update, Caculate, and Enable-Disable Transaction Grp "

    ''' <summary>
    ''' Commits the session in order: the earnings summary, then the account's cash and accumulated
    ''' earnings, then the position if shares were reinvested. The session sums must stay intact
    ''' until all three writes have read them. After a first insert the summary is reloaded so
    ''' txtAutoID and the Update caption point at the new row. If validation fails, nothing is
    ''' written and Update stays disabled.
    ''' </summary>
    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        ' Check limit if user is not registred
        If Not gIsRegistered AndAlso gTransactionRecCnts >= gTransactionLimit Then
            MsgBox("Update Denied. Please See <Help:About>", MsgBoxStyle.Information, "Information")
            Exit Sub
        End If

        ' The button is turned off before writing, and the next Save or summary load turns it back
        ' on.
        btnUpdate.Enabled = False
        If ValidateEarningsSummaryEntries() Then
            ToUpdateIncomeSummaryTable()
            ToUpdateAccountsTable()
            If needToSavePosition Then toUpdatePositionTable()
            lblSummaryStat.Text = "Ready"
            ' The lock is still set here, so the txtMyID assignment inside the reload does not
            ' trigger another full reload. The reload finds the row just inserted and sets
            ' txtAutoID from it.
            If btnUpdate.Text = "Save" Then
                GetEarningsSummaryRecord()
                btnUpdate.Text = "Update"
            End If
            SumOfAccumEarnings = 0.0R
            SumOfCashFrmEarnings = 0.0R
            SumOfIntEarned = 0.0R
            SumOfDivEarned = 0.0R
            SumOfCapGainEarned = 0.0R
            SumOfOtherEarned = 0.0R
            SumOfTLEarnings = 0.0R
            SumOfReInvested = 0.0R
            SumOfUnReInvested = 0.0R
            SumOfAccumEarnings = 0.0R
            ' Releasing the lock lets account and symbol changes load data again.
            isCboIndexLocked = False
            needToRefreshAccountDataDisplay = True

        End If
    End Sub

    ''' <summary>
    ''' Checks the header fields that every write needs: symbol, description and account present and
    ''' a numeric tax year. Failures are highlighted and also disable Update.
    ''' </summary>
    Private Function ValidateEarningsSummaryEntries() As Boolean
        Dim counter As Integer = 0 ' to count # ioempty fields
        ValidateEarningsSummaryEntries = False

        If cboSymbol.Text = "" Then cboSymbol.BackColor = Color.Yellow : counter = counter + 1
        If txtDesc.Text = "" Then txtDesc.BackColor = Color.Yellow : counter = counter + 1
        If cboAcctNum.Text = "" Then cboAcctNum.BackColor = Color.Yellow : counter = counter + 1
        If Not IsNumeric(txtTaxYear.Text) Then txtTaxYear.BackColor = Color.Yellow : counter = counter + 1
        If counter > 0 Then
            ValidateEarningsSummaryEntries = False
            btnUpdate.Enabled = False
        Else
            ValidateEarningsSummaryEntries = True
        End If
    End Function
    ''' <summary>
    ''' Opens the entry group for input and clears the date and type highlights. The share and price
    ''' boxes become editable only when the type is already ReInvested.
    ''' </summary>
    Private Sub EnableTransaction()
        Dim oColor As Color
        txtDate.BackColor = oColor
        DateTimePicker1.Enabled = True
        cboType.Enabled = True
        cboType.BackColor = oColor
        txtAmt.ReadOnly = False

        If cboType.Text = "ReInvested" Then
            txtShares.ReadOnly = False
            txtShrPrice.ReadOnly = False
        End If

    End Sub

    ''' <summary>
    ''' Freezes a calculated entry so its amounts cannot change between Calculate and Save. Shares
    ''' and price are frozen only for a reinvestment, the one type that uses them.
    ''' </summary>
    Private Sub DisableTransaction()
        If cboType.Text = "ReInvested" Then
            txtShares.ReadOnly = True
            txtShrPrice.ReadOnly = True
        End If
        DateTimePicker1.Enabled = False
        cboType.Enabled = False
        txtAmt.ReadOnly = True
    End Sub

#End Region
#Region "Other Control Click and Validate Events"
    ''' <summary>
    ''' Typing clears the yellow highlight left by a failed check; the other TextChanged handlers
    ''' with a default Color do the same for their controls.
    ''' </summary>
    Private Sub txtAmt_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAmt.TextChanged
        Dim oColor As Color
        txtAmt.BackColor = oColor
    End Sub

    ''' <summary>
    ''' Looks up the Accounts row for the chosen or typed account number and copies its record ID,
    ''' description, broker number and taxable flag from fields 0, 3, 4 and 15. An unknown account
    ''' clears the form and the key and returns focus to the account combo.
    ''' </summary>
    Private Sub RetrievingAccountsInformation()

        Dim sRecords As String
        Dim strTableName As String 'table to conduct the search
        Dim strSearchSQL As String
        Dim strSrchFld As String 'field to perform the search criteria on
        Dim strSrchArg As String 'the argument (i.e. the value) to look for
        Dim strFuncCalled As String 'name of the function that makes the call
        Dim aryStrFldsInfo() As String

        strTableName = "Accounts"
        strSearchSQL = ""
        strSrchFld = "AcctNum"
        strSrchArg = cboAcctNum.Text
        strFuncCalled = "FmIncomeReInvest:validateAcctNum"
        sRecords = ""

        sRecords = pSearch4Record(strTableName, strSearchSQL, strSrchFld, strSrchArg, strFuncCalled)
        If sRecords = "" Then
            MsgBox(cboAcctNum.Text & " is not a valid account.")
            BlankMe()
            blankTransactionGrp()
            txtMyID.Text = ""
            lblAcctDesc.Text = ""
            txtBrokerNum.Text = ""
            cboAcctNum.Focus()
            Exit Sub
        End If


        aryStrFldsInfo = Split(sRecords, gFieldSeparator)
        intAcctAutoID = CInt(aryStrFldsInfo(0))
        lblAcctDesc.Text = aryStrFldsInfo(3)
        txtBrokerNum.Text = aryStrFldsInfo(4)
        txtIsTaxable.Text = aryStrFldsInfo(15)
        EnableTransaction()
    End Sub

    Private Sub txtTaxYear_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTaxYear.TextChanged
        Dim oColor As Color
        txtTaxYear.BackColor = oColor
    End Sub

    ''' <summary>
    ''' A tax year must be four characters long and numeric; otherwise it is highlighted and keeps
    ''' focus.
    ''' </summary>
    Private Sub txtTaxYear_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTaxYear.Validated

        If Not IsNumeric(txtTaxYear.Text) Or Not txtTaxYear.Text.Length = 4 Then
            txtTaxYear.BackColor = Color.Yellow
            txtTaxYear.Focus()
        End If
    End Sub
    Private Sub txtDate_TextChanged_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDate.TextChanged
        Dim oColor As Color
        txtDate.BackColor = oColor
    End Sub

    Private Sub txtShrPrice_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtShrPrice.TextChanged
        Dim oColor As Color
        txtShrPrice.BackColor = oColor
    End Sub

    ''' <summary>
    ''' Replaces the symbol list with the symbols of the account's positions, pipe-delimited as for
    ''' the account list. When the account has no positions, the previous list stays.
    ''' </summary>
    Private Sub fillCboSymbolItems()
        Dim strSql As String
        Dim strQueryResult As String
        strSql = ""
        strSql = "Select * From Positions Where [AcctNum] = '" & SqlText(cboAcctNum.Text) & "'"
        strQueryResult = pLoopthroughTblReturnsSglField("Positions", strSql, "Symbol", "FmIncomeReinvest:FmLoad")
        If strQueryResult <> "" Then
            cboSymbol.Items.Clear()
            cboSymbol.Items.AddRange(Split(strQueryResult, "|"))
        End If
    End Sub

    Private Sub cboAcctNum_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboAcctNum.MouseHover
        lblStatus.Text = "Select an account for which you want to input earnings data"
    End Sub

    ''' <summary>
    ''' Typing in the account combo only clears its highlight. The lookup happens in
    ''' SelectedValueChanged or, for typed text not in the list, in Validated.
    ''' </summary>
    Private Sub cboAcctNum_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboAcctNum.TextChanged
        If cboAcctNum.Text = "" Then Exit Sub
        If isCboIndexLocked Then Exit Sub

        Dim oColor As Color
        cboAcctNum.BackColor = oColor
        isCboAcctNumTextFromCboSelected = False
        If lblSummaryStat.Text = "Unsaved" Then
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Picking an account loads its details and symbol list, then rebuilds the MyID key, which
    ''' loads the summary through txtMyID_TextChanged. While the lock is set, the selection is
    ''' forced back to the captured index instead.
    ''' </summary>
    Private Sub cboAcctNum_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboAcctNum.SelectedValueChanged

        If isCboIndexLocked Then cboAcctNum.SelectedIndex = cboAcctNumIndex : Exit Sub
        If cboAcctNum.Text = "" Then cboAcctNum.BackColor = Color.Yellow : Exit Sub

        RetrievingAccountsInformation()
        fillCboSymbolItems()

        If cboSymbol.Text <> "" Then txtMyID.Text = cboAcctNum.Text & cboSymbol.Text

    End Sub 'Enable Transaction Group if valid account number and acct_descrpt is retrieved and displayed

    ''' <summary>
    ''' Handles account numbers typed rather than picked (SelectedIndex -1). The symbol list is not
    ''' rebuilt on this path.
    ''' </summary>
    Private Sub cboAcctNum_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboAcctNum.Validated
        If cboAcctNum.SelectedIndex = -1 Then
            If isCboIndexLocked Then cboAcctNum.SelectedIndex = cboAcctNumIndex : Exit Sub
            If cboAcctNum.Text = "" Then cboAcctNum.BackColor = Color.Yellow : Exit Sub

            RetrievingAccountsInformation()
            If cboSymbol.Text <> "" Then txtMyID.Text = cboAcctNum.Text & cboSymbol.Text
            ' Enable Transaction Group if valid account number and acct_descrpt is retrieved and displayed
        End If
    End Sub

    Private Sub cboSymbol_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSymbol.MouseHover
        lblStatus.Text = "Select the position which you want to input earnings data"
    End Sub

    Private Sub cboSymbol_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSymbol.MouseLeave
        lblStatus.Text = "Ready"
    End Sub

    ''' <summary>
    ''' Upper-cases the chosen symbol and rebuilds the key so txtMyID_TextChanged runs the position
    ''' check and summary lookup. Under the lock it snaps back to the captured symbol.
    ''' </summary>
    Private Sub cboSymbol_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSymbol.SelectedValueChanged
        If isCboIndexLocked Then cboSymbol.SelectedIndex = cboSymbolIndex : Exit Sub
        If cboSymbol.Text = "" Then cboSymbol.BackColor = Color.Yellow : Exit Sub

        cboSymbol.Text = (cboSymbol.Text).ToUpper
        If cboAcctNum.Text <> "" Then txtMyID.Text = cboAcctNum.Text & cboSymbol.Text
        NeededRefreshPositionDueToSymbolChg = False
    End Sub

    Private Sub cboSymbol_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSymbol.TextChanged
        If cboSymbol.Text = "" Then Exit Sub
        Dim oColor As Color
        cboSymbol.BackColor = oColor
        If isCboIndexLocked Then Exit Sub
    End Sub

    ''' <summary>
    ''' Covers symbols typed rather than picked, upper-casing them the same way as a picked symbol.
    ''' </summary>
    Private Sub cboSymbol_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSymbol.Validated
        If cboSymbol.SelectedIndex = -1 Then

            If cboSymbol.Text = "" Then cboSymbol.BackColor = Color.Yellow : Exit Sub
            If isCboIndexLocked Then cboSymbol.SelectedIndex = cboSymbolIndex : Exit Sub

            cboSymbol.Text = (cboSymbol.Text).ToUpper

            ' While the summary is Unsaved, the key is left unchanged so the pending totals are
            ' not reloaded.
            If lblSummaryStat.Text = "Unsaved" Then Exit Sub

            If cboAcctNum.Text <> "" Then txtMyID.Text = cboAcctNum.Text & cboSymbol.Text
        End If

    End Sub

    ''' <summary>
    ''' Warns when the account holds no position in the symbol but does not block the entry. The
    ''' search limits Positions to the account and matches Symbol within those rows.
    ''' </summary>
    Private Sub RetrievingPositionsRecord()
        If isCboIndexLocked Then Exit Sub
        If cboAcctNum.Text = "" Then cboAcctNum.BackColor = Color.Yellow : Exit Sub

        Dim strTblName As String
        Dim strSearchSQL As String
        Dim strSrchFld As String
        Dim strSrchArg As String
        Dim strFuncCalled As String
        Dim strRecord As String 'array

        'Check the Positions Table to ensure that the Symbol entered exists among the ACCOUNT selected
        'An account "A" may not contain any position record for symbol "IBM"
        'but account "B" may have one or more positions for the same symbol e.g. BUY 500 IBM @ $12.5, and
        'BUY 1300 IBM @ $132.75 - these are two separate 'positions' available
        'to be selected and for which transactions are conducted 
        '"IBM" may exists in the positions TblReturnsSglField but
        '           the account number under which it exist may be different

        strTblName = "Positions"
        strSearchSQL = ""
        strSrchFld = "Symbol"
        strSrchArg = cboSymbol.Text
        strFuncCalled = "FmIncomeReInvest:validateSymbol"
        strRecord = ""

        strSearchSQL = "Select * From " & strTblName & " Where [AcctNum] = '" & SqlText(cboAcctNum.Text) & "'"

        strRecord = pSearch4Record(strTblName, strSearchSQL, strSrchFld, strSrchArg, strFuncCalled)

        If strRecord = "" Then
            MsgBox("You have no position on this symbol: " & cboSymbol.Text & " under account " & _
            cboAcctNum.Text & vbCrLf & "Normally, you don't have earnings unless you have the position. " & vbCrLf & "However, you may still enter earnings if you wish.")
            cboSymbol.Focus()
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Each summary box normalises itself to two decimals. The assignment raises TextChanged once
    ''' more, where the formatted text formats to itself and the cycle stops.
    ''' </summary>
    Private Sub txtInterest_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtInterest.TextChanged
        If IsNumeric(txtInterest.Text) Then
            txtInterest.Text = Format(CDbl(txtInterest.Text), "0.00")
        End If
    End Sub

    Private Sub txtDividend_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDividend.TextChanged
        If IsNumeric(txtDividend.Text) Then
            txtDividend.Text = Format(CDbl(txtDividend.Text), "0.00")
        End If
    End Sub

    Private Sub txtCapGain_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCapGain.TextChanged
        If IsNumeric(txtCapGain.Text) Then
            txtCapGain.Text = Format(CDbl(txtCapGain.Text), "0.00")
        End If
    End Sub

    Private Sub txtOtherIncome_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtOtherIncome.TextChanged
        If IsNumeric(txtOtherIncome.Text) Then
            txtOtherIncome.Text = Format(CDbl(txtOtherIncome.Text), "0.00")
        End If
    End Sub

    Private Sub txtTLEarnings_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTLEarnings.TextChanged
        If IsNumeric(txtTLEarnings.Text) Then
            txtTLEarnings.Text = Format(CDbl(txtTLEarnings.Text), "0.00")
        End If
    End Sub

    Private Sub txtReInvested_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtReInvested.TextChanged
        If IsNumeric(txtReInvested.Text) Then
            txtReInvested.Text = Format(CDbl(txtReInvested.Text), "0.00")
        End If
    End Sub

    Private Sub txtUnInvested_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtUnInvested.TextChanged
        If IsNumeric(txtUnInvested.Text) Then
            txtUnInvested.Text = Format(CDbl(txtUnInvested.Text), "0.00")
        End If
    End Sub

    Private Sub txtAccumEarnings_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAccumEarnings.TextChanged
        If IsNumeric(txtAccumEarnings.Text) Then
            txtAccumEarnings.Text = Format(CDbl(txtAccumEarnings.Text), "0.00")
        End If
    End Sub

    Private Sub txtIsTaxable_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtIsTaxable.TextChanged
        txtIsTaxable.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' An unparseable date is highlighted and keeps focus.
    ''' </summary>
    Private Sub txtDate_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDate.Validated
        If Not IsDate(txtDate.Text) Then txtDate.BackColor = Color.Yellow : txtDate.Focus()
    End Sub

    Private Sub cboType_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboType.TextChanged
        Dim oColor As Color
        cboType.BackColor = oColor
    End Sub

    ''' <summary>
    ''' Typed text that is not a list item is rejected, since Calculate and FillTransactionsString
    ''' match the type text exactly.
    ''' </summary>
    Private Sub cboType_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboType.Validated
        If cboType.SelectedIndex = -1 Then
            MsgBox("Please select an item from the drop-down list.", MsgBoxStyle.Information, "Information")
            cboType.Text = ""
            cboType.Focus()
        End If
    End Sub

    Private Sub cboCategory_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCategory.TextChanged
        Dim oColor As Color
        cboCategory.BackColor = oColor
    End Sub

    ''' <summary>
    ''' Category and sub-category must also come from their lists; Calculate and Save require them
    ''' only for a reinvestment.
    ''' </summary>
    Private Sub cboCategory_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCategory.Validated
        If cboCategory.SelectedIndex = -1 Then
            MsgBox("Please select an item from the drop-down list.", MsgBoxStyle.Information, "Information")
            cboCategory.Text = ""
            cboCategory.Focus()
        End If
    End Sub

    Private Sub cboSubCat_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSubCat.TextChanged
        Dim oColor As Color
        cboSubCat.BackColor = oColor
    End Sub

    Private Sub cboSubCat_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSubCat.Validated
        If cboSubCat.SelectedIndex = -1 Then
            MsgBox("Please select an item from the drop-down list.", MsgBoxStyle.Information, "Information")
            cboSubCat.Text = ""
            cboSubCat.Focus()
        End If
    End Sub

    Private Sub cboAcctNum_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboAcctNum.MouseLeave
        lblStatus.Text = "Ready"
    End Sub

    Private Sub txtDesc_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDesc.TextChanged
        Dim oColor As Color
        txtDesc.BackColor = oColor
    End Sub

    'Doubles single quotes so a value can stand inside a quoted SQL literal
    Private Function SqlText(ByVal strValue As String) As String
        Return Replace(strValue, "'", "''")
    End Function
#End Region

End Class
