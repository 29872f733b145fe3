' Handles the control events of a position entry screen. Picking an account fills the symbol list,
' and picking or typing a symbol loads that position's data and its profile. A transaction such as
' a stock split is then entered in the transaction group and saved with btnUpdate. Validated
' handlers reformat numeric text and rerun ValidateInputAndCalculateNetPL, enabling btnUpdate only
' when it succeeds. Changes to balance, price and quote flow into cost and market value, which
' drive CalcGainLoss under the shared CostTriggeredGLcalc and MVTriggeredGLcalc flags. A value of
' 999999 in lblRecID means no transaction is open, and only then may the account combo box change
' freely.
Partial Public Class FmPosition
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Sets up a stock split entry once the main form validates: it clears and enables the
    ''' transaction group, fills the action and the date, and turns the other transaction buttons
    ''' off. It stores the current cost and share balance in dPositionCost and dBookShareBal. Each
    ''' is stored only when its text is numeric, so an empty or non-numeric box leaves the field's
    ''' earlier value in place.
    ''' </summary>
    Private Sub btnStockSplit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStockSplit.Click
        If ValidateMainForm() = False Then Return

        ClearTransactionGroup()

        Dim strTranactionType = "Stock Split"

        ' The position record cannot be saved while a transaction is being entered.
        btnUpdatePosition.Enabled = False
        grpTransactions.Enabled = True
        grpAddedInfo.Enabled = True
        btnCancel.Enabled = True

        ' btnUpdate ends disabled with the caption "Update". The Validated handlers enable it
        ' again once the inputs pass ValidateInputAndCalculateNetPL.
        btnUpdate.Enabled = True
        btnUpdate.Text = "Update"
        btnUpdate.Enabled = False

        ' For a split, only the transaction date is editable; the purchase date stays fixed.
        txtPurchaseDt.Enabled = False
        txtAction.Text = strTranactionType

        TransactionEntries(strTranactionType)

        If IsNumeric(txtCost.Text) Then
            dPositionCost = CDbl(txtCost.Text)
        End If

        If IsNumeric(txtBalance.Text) Then
            dBookShareBal = CDbl(txtBalance.Text)
        End If

        lblAdditinalShares.Visible = True
        changeTransactionBtnStatus("Off")

    End Sub

    ''' <summary>
    ''' Presets fields for the given transaction type. Sell and Buy Back fill the share count with
    ''' the whole balance, so by default the full position is closed. The short types and Stock
    ''' Split clear the advice label, while Buy and Buy More change nothing. An unmatched type also
    ''' changes nothing, and every type then gets today's short date and focus on the date box.
    ''' </summary>
    Private Sub TransactionEntries(strTranactionType As String)
        Select Case strTranactionType
            Case "Sell"
                txtShares.Text = txtBalance.Text
            Case "Buy"
            Case "Buy More"
            Case "Buy Back"
                lblAdvice.Text = ""
                txtShares.Text = txtBalance.Text
            Case "Sell Short", "More Short-sell"
                lblAdvice.Text = ""
            Case "Stock Split"
                lblAdvice.Text = ""
        End Select

        txtTransactionDt.Text = Now.ToShortDateString
        txtTransactionDt.Focus()

    End Sub
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()

    End Sub
    ''' <summary>
    ''' Unregistered copies are refused once gTransactionRecCnts reaches gTransactionLimit. With a
    ''' limit of 10 and 10 records, for example, the message shows and nothing is saved. Otherwise
    ''' the input is checked again and the tables are updated. For a new position, btnOK_Click has
    ''' set the caption to "Save", and in that case gain/loss is recalculated.
    ''' </summary>
    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click

        If gIsRegistered = False Then
            If gTransactionRecCnts >= gTransactionLimit Then
                MsgBox("Update Denied. Please See <Help:About>", MsgBoxStyle.Information, "Information")
                Exit Sub
            End If
        End If


        If ValidateInputAndCalculateNetPL() = False Then Return

        PrepareToUpdateTables()

        If btnUpdate.Text = "Save" Then CalcGainLoss("FromBtnUpdate")

        btnUpdate.Enabled = False

        'when new positon entered this number prevent fraudulent entry of transaction actions before entry of positions
        lblRecID.Text = 999999

        ' Makes the next account text change reload the position information (see
        ' txtAcctNum_TextChanged).
        NeededRefreshPositionDueToSymbolChg = True
        btnClose.Focus()

        needToRefreshAccountDataDisplay = True

    End Sub
    ''' <summary>
    ''' Drops the transaction in progress: it clears the group, restores the 999999 marker that
    ''' unlocks the account combo box, and disables both transaction groups and btnUpdate. The
    ''' caption "Canceling..." is not reset here.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        btnCancel.Text = "Canceling..."

        ClearTransactionGroup()

        'to prevent fraudulent entry of transaction actions before entry of positions
        lblRecID.Text = 999999

        NeededRefreshPositionDueToSymbolChg = True
        btnUpdate.Enabled = False

        grpTransactions.Enabled = False
        grpAddedInfo.Enabled = False
    End Sub

    ''' <summary>
    ''' Puts the price in three-decimal form, so "12.5" becomes "12.500". The net amount is
    ''' recalculated only when shares are entered, and btnUpdate's state follows the result.
    ''' </summary>
    Private Sub txtPrice_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPrice.Validated
        If IsNumeric(txtPrice.Text) Then
            txtPrice.Text = Format(CDbl(txtPrice.Text), "0.000")
        End If

        If txtShares.Text = "" Then Exit Sub

        If ValidateInputAndCalculateNetPL() Then
            btnUpdate.Enabled = True
        Else
            btnUpdate.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Any edit clears the yellow highlight that the validation handlers set. The other TextChanged
    ''' handlers that reset BackColor work the same way.
    ''' </summary>
    Private Sub txtPrice_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPrice.TextChanged
        txtPrice.BackColor = Color.Empty
    End Sub

    ''' <summary>
    ''' Puts the fee in two-decimal form, so "1" becomes "1.00". The net amount is recalculated only
    ''' when both shares and price are filled in.
    ''' </summary>
    Private Sub txtFee_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFee.Validated
        If IsNumeric(txtFee.Text) Then
            txtFee.Text = Format(CDbl(txtFee.Text), "0.00")
        End If

        If txtShares.Text <> "" And txtPrice.Text <> "" Then
            If ValidateInputAndCalculateNetPL() Then
                btnUpdate.Enabled = True
            Else
                btnUpdate.Enabled = False
            End If
        End If

    End Sub

    Private Sub txtFee_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFee.TextChanged
        txtFee.BackColor = Color.Empty
    End Sub

    ''' <summary>
    ''' Rounds to three places and writes the text back. Writing Text raises this event again, but
    ''' the text is already formatted, so the second pass leaves it unchanged.
    ''' </summary>
    Private Sub txtNetAmt_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNetAmt.TextChanged
        If IsNumeric(txtNetAmt.Text) Then
            txtNetAmt.Text = Format(Math.Round(CDbl(txtNetAmt.Text), 3), "0.000")
        End If

    End Sub

    ''' <summary>
    ''' The net amount is reformatted only after validation succeeds.
    ''' </summary>
    Private Sub txtNetAmt_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNetAmt.Validated
        If ValidateInputAndCalculateNetPL() Then
            If IsNumeric(txtNetAmt.Text) Then
                txtNetAmt.Text = Format(CDbl(txtNetAmt.Text), "0.000")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows the picked date as a short date in the text box.
    ''' </summary>
    Private Sub dtTransactionDt_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtTransactionDt.ValueChanged
        txtTransactionDt.Text = dtTransactionDt.Value.ToShortDateString

    End Sub


    Private Sub dtPurchase_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtPurchase.ValueChanged
        txtPurchaseDt.Text = dtPurchase.Value.ToShortDateString
    End Sub


    ''' <summary>
    ''' Formats shares to three decimals. For Sell and Buy Back it blocks selling more than the
    ''' balance. For example, a balance of 100 and 150 shares gives -50, which triggers the message
    ''' and a yellow highlight, disables btnUpdate and skips the recalculation.
    ''' </summary>
    Private Sub txtShares_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtShares.Validated
        If IsNumeric(txtShares.Text) Then
            txtShares.Text = Format(CDbl(txtShares.Text), "0.000")
        End If

        If (txtAction.Text = "Sell" Or txtAction.Text = "Buy Back") _
            And IsNumeric(txtShares.Text) Then
            If CDbl(txtBalance.Text) - CDbl(txtShares.Text) < 0 Then
                MsgBox("You can not over-sold the position!")
                btnUpdate.Enabled = False
                txtShares.BackColor = Color.Yellow
                Exit Sub
            End If
        End If

        If ValidateInputAndCalculateNetPL() Then
            btnUpdate.Enabled = True
        Else
            btnUpdate.Enabled = False
        End If

    End Sub

    Private Sub txtShares_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtShares.TextChanged
        txtShares.BackColor = Color.Empty
    End Sub

    Private Sub cboAcctNum_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboAcctNum.MouseHover
        lblStatus.Text = "Select an account; then at the Symbol field to select a position to retrieve"
    End Sub

    Private Sub cboAcctNum_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboAcctNum.MouseLeave
        lblStatus.Text = "Ready"
    End Sub

    ''' <summary>
    ''' While a record is open (lblRecID is not 999999) and the change did not come from symbol
    ''' selection, the selection goes back to cboAcctNumIndex. The lock message shows only once
    ''' because toShowFieldLockMsg is then cleared. Otherwise the account is copied into txtAcctNum,
    ''' whose TextChanged refills the symbol list, and then the description is looked up.
    ''' </summary>
    Private Sub cboAcctNum_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboAcctNum.SelectedValueChanged
        If lblRecID.Text <> 999999 And isFromCboSymbol = False Then
            cboAcctNum.SelectedIndex = cboAcctNumIndex
            If toShowFieldLockMsg Then
                MsgBox("The field is locked until the transaction data is saved or the transaction is canceled.")
                toShowFieldLockMsg = False
            End If
            Exit Sub
        End If

        txtAcctNum.Text = cboAcctNum.SelectedItem
        GetAcctDesc()

    End Sub

    ''' <summary>
    ''' Saves the position only when the balance is a non-zero number and
    ''' validateBeforesavingPosition passes. The update text is limited to the record whose ID is in
    ''' lblRecID. A zero or non-numeric balance exits without any status message.
    ''' </summary>
    Private Sub btnUpdatePosition_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdatePosition.Click
        If IsNumeric(txtBalance.Text) Then
            If CDbl(txtBalance.Text) = 0 Then
                Exit Sub
            End If

            If validateBeforesavingPosition() = False Then Return

            Dim strUpdate As String = ""
            strUpdate = FillPositionsUpdateString()
            strUpdate = strUpdate & " Where [ID] = " & lblRecID.Text
            If pSetAndUpdateFieldValue("Positions", strUpdate) = True Then
                lblStatus.Text = "Record Updated"
            Else
                lblStatus.Text = "Error Updating Record"

            End If
        End If

    End Sub


    Private Sub txtQuotePrice_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtQuotePrice.TextChanged
        txtQuotePrice.BackColor = Color.Empty
    End Sub

    ''' <summary>
    ''' After formatting the quote to two decimals, the market value is recalculated.
    ''' </summary>
    Private Sub txtQuotePrice_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtQuotePrice.Validated
        If IsNumeric(txtQuotePrice.Text) Then
            txtQuotePrice.Text = Format(CDbl(txtQuotePrice.Text), "0.00")
        End If
        CalMV()

    End Sub

    ''' <summary>
    ''' Market value is balance times quote price, to two decimals. For example, 100.000 × 12.34
    ''' gives 1234.00. Empty boxes are first set to zero, which makes the product 0.00. Writing
    ''' txtMarketValue raises its TextChanged, which may run CalcGainLoss.
    ''' </summary>
    Private Sub CalMV()
        If txtBalance.Text = "" Then txtBalance.Text = "0.000"
        If txtQuotePrice.Text = "" Then txtQuotePrice.Text = "0.00"

        txtMarketValue.Text = Format(CDbl(txtBalance.Text) * CDbl(txtQuotePrice.Text), "0.00")

    End Sub


    Private Sub cboAction_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboAction.SelectedValueChanged
        txtAction.Text = CStr(cboAction.SelectedItem)
    End Sub


    Private Sub txtAcctNum_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAcctNum.MouseHover
        lblStatus.Text = "Select an account; then at the Symbol field to select a position to retrieve"
    End Sub

    ''' <summary>
    ''' Every account change reloads the symbol list. When NeededRefreshPositionDueToSymbolChg is
    ''' set, as it is after a save, a cancel or a typed symbol, it also turns the transaction
    ''' buttons on and reloads the position information. It then clears the flag so later changes
    ''' skip the reload.
    ''' </summary>
    Private Sub txtAcctNum_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAcctNum.TextChanged
        txtAcctNum.BackColor = Color.White

        FillCboSymbolItemList()

        If NeededRefreshPositionDueToSymbolChg = True Then
            changeTransactionBtnStatus("On")

            GetPositionsInfoAftercboSymbolValidated()
            NeededRefreshPositionDueToSymbolChg = False
        End If
        cboSymbol.Focus()
    End Sub

    ''' <summary>
    ''' Gets the Symbol values of the account's positions. Single quotes are doubled so that an
    ''' apostrophe in the account number cannot end the SQL literal. The result is split on "|", so
    ''' a returned "A|B" becomes the two items A and B. An empty account exits and keeps the old
    ''' list; an empty result leaves the list cleared.
    ''' </summary>
    Private Sub FillCboSymbolItemList()
        If txtAcctNum.Text = "" Then Exit Sub

        cboSymbol.Items.Clear()
        Dim strSymbol As String
        Dim strSQL As String = "Select * From Positions Where [AcctNum] = " & "'" & Replace(txtAcctNum.Text, "'", "''") & "'"
        strSymbol = pLoopthroughTblReturnsSglField("Positions", strSQL, "Symbol", "FmPosition:txtAcctNumChg")
        If strSymbol <> "" Then
            cboSymbol.Items.Clear()
            cboSymbol.Items.AddRange(Split(strSymbol, "|"))
        End If
    End Sub

    Private Sub cboSymbol_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSymbol.MouseHover
        lblStatus.Text = "Select an existing position; or input a new stock/fund symbol here. You must select an account first."
    End Sub

    Private Sub cboSymbol_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSymbol.TextChanged
        cboSymbol.BackColor = Color.Empty
    End Sub

    ''' <summary>
    ''' A blank symbol is marked yellow. Otherwise isFromCboSymbol is set before loading, which lets
    ''' cboAcctNum_SelectedValueChanged accept account changes instead of reverting them. The
    ''' refresh flag is cleared because the data has just been loaded.
    ''' </summary>
    Private Sub cboSymbol_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSymbol.SelectedValueChanged
        If cboSymbol.Text = "" Then
            cboSymbol.BackColor = Color.Yellow
            Exit Sub
        End If


        changeTransactionBtnStatus("On")

        isFromCboSymbol = True

        RetievingPositionAndProfileDataFromTable()

        NeededRefreshPositionDueToSymbolChg = False

    End Sub

    ''' <summary>
    ''' Handles a typed symbol that is not in the list (SelectedIndex -1); list picks are handled in
    ''' SelectedValueChanged. The data loads the same way, but the refresh flag is set so the next
    ''' account text change reloads the position.
    ''' </summary>
    Private Sub cboSymbol_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSymbol.Validated
        If cboSymbol.SelectedIndex = -1 Then
            If cboSymbol.Text = "" Then
                cboSymbol.BackColor = Color.Yellow
                Exit Sub
            End If

            changeTransactionBtnStatus("On")

            RetievingPositionAndProfileDataFromTable()

            NeededRefreshPositionDueToSymbolChg = True
        End If

    End Sub

    ''' <summary>
    ''' Takes one of two paths based on lblIsFromDGV. For "FromDGV" it loads only the profile, looks
    ''' up the account description in Accounts, and sets the button captions from the position type.
    ''' It then resets the marker, so the next call takes the other path. The other path upper-cases
    ''' the symbol, clears the transaction group, and loads the profile first and then the position.
    ''' </summary>
    Private Sub RetievingPositionAndProfileDataFromTable()


        If lblIsFromDGV.Text = "FromDGV" Then
            GetProfilesInfoAftercboSymbolValidated()

            Dim strSQL As String = "Select * From Accounts Where [AcctNum]='" & Replace(txtAcctNum.Text, "'", "''") & "'"
            lblAcctDesc.Text = pLoopthroughTblReturnsSglField("Accounts", strSQL, "AcctDesc", "FmPosition:FillBoxFromDGV")
            SetCmdBtnText()

            lblIsFromDGV.Text = "NotFromDGV"
        Else
            cboSymbol.Text = UCase(cboSymbol.Text)

            ClearTransactionGroup()

            GetProfilesInfoAftercboSymbolValidated()
            GetPositionsInfoAftercboSymbolValidated()

        End If
    End Sub

    Private Sub txtTransactionDt_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTransactionDt.TextChanged
        txtTransactionDt.BackColor = Color.Empty
    End Sub

    Private Sub txtBegYrPrice_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBegYrPrice.TextChanged
        txtBegYrPrice.BackColor = Color.Empty
    End Sub


    ''' <summary>
    ''' Non-numeric input is marked yellow but not blocked; numeric input is formatted to two
    ''' decimals.
    ''' </summary>
    Private Sub txtBegYrPrice_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBegYrPrice.Validated
        If IsNumeric(txtBegYrPrice.Text) = False Then
            txtBegYrPrice.BackColor = Color.Yellow
        Else
            txtBegYrPrice.Text = Format(CDbl(txtBegYrPrice.Text), "0.00")
        End If
    End Sub

    Private Sub txtCurPrice_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCurPrice.TextChanged
        txtCurPrice.BackColor = Color.Empty
    End Sub


    ''' <summary>
    ''' Follows the same pattern as txtBegYrPrice_Validated; so do the two P/E boxes below.
    ''' </summary>
    Private Sub txtCurPrice_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCurPrice.Validated
        If IsNumeric(txtCurPrice.Text) = False Then
            txtCurPrice.BackColor = Color.Yellow
        Else
            txtCurPrice.Text = Format(CDbl(txtCurPrice.Text), "0.00")
        End If
    End Sub

    Private Sub txtPEt12_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPEt12.TextChanged
        txtPEt12.BackColor = Color.Empty
    End Sub


    Private Sub txtPEt12_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPEt12.Validated
        If IsNumeric(txtPEt12.Text) = False Then
            txtPEt12.BackColor = Color.Yellow
        Else
            txtPEt12.Text = Format(CDbl(txtPEt12.Text), "0.00")
        End If
    End Sub

    Private Sub txtPEnxYr_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPEnxYr.TextChanged
        txtPEnxYr.BackColor = Color.Empty
    End Sub


    Private Sub txtPEnxYr_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPEnxYr.Validated
        If IsNumeric(txtPEnxYr.Text) = False Then
            txtPEnxYr.BackColor = Color.Yellow
        Else
            txtPEnxYr.Text = Format(CDbl(txtPEnxYr.Text), "0.00")
        End If
    End Sub

    ''' <summary>
    ''' The hint shows only when a symbol is entered and no description exists yet.
    ''' </summary>
    Private Sub txtDesc_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDesc.MouseHover
        If cboSymbol.Text <> "" And txtDesc.Text = "" Then
            lblStatus.Text = "Optional: Create " & cboSymbol.Text & " profile first: See menu in main form"
        End If

    End Sub

    Private Sub txtDesc_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDesc.MouseLeave
        lblStatus.Text = "Ready"
    End Sub

    Private Sub txtDesc_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDesc.TextChanged
        txtDesc.BackColor = Color.Empty
    End Sub

    ''' <summary>
    ''' An empty description is marked yellow but does not stop the user from moving on.
    ''' </summary>
    Private Sub txtDesc_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDesc.Validated
        If txtDesc.Text = "" Then
            txtDesc.BackColor = Color.Yellow
        End If
    End Sub

    Private Sub txtUnit_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUnit.TextChanged
        txtUnit.BackColor = Color.Empty
    End Sub


    Private Sub txtUnit_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUnit.Validated
        If txtUnit.Text = "" Then
            txtUnit.BackColor = Color.Yellow
        End If

    End Sub

    ''' <summary>
    ''' Reformats to two decimals and runs CalcGainLoss only when MVTriggeredGLcalc is set.
    ''' CalcGainLoss sets both trigger flags back to True when it ends.
    ''' </summary>
    Private Sub txtMarketValue_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMarketValue.TextChanged
        If IsNumeric(txtMarketValue.Text) Then
            txtMarketValue.Text = Format(CDbl(txtMarketValue.Text), "0.00")

            If MVTriggeredGLcalc Then _
                CalcGainLoss("txtMarketValue_TextChge")

        End If


    End Sub


    ''' <summary>
    ''' Net P/L is rounded on every change, while the percentage is rounded only when the user
    ''' leaves the box.
    ''' </summary>
    Private Sub txtNetPL_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNetPL.TextChanged
        If IsNumeric(txtNetPL.Text) Then
            txtNetPL.Text = Format(Math.Round(CDbl(txtNetPL.Text), 2), "0.00")
        End If
    End Sub

    Private Sub txtNetPLpct_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNetPLpct.Validated
        If IsNumeric(txtNetPLpct.Text) Then
            txtNetPLpct.Text = Format(Math.Round(CDbl(txtNetPLpct.Text), 2), "0.00")
        End If
    End Sub

    Private Sub txtUnsoldshrs_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUnsoldshrs.TextChanged
        If IsNumeric(txtUnsoldshrs.Text) Then
            txtUnsoldshrs.Text = Format(CDbl(txtUnsoldshrs.Text), "0.000")
        End If
    End Sub


    ''' <summary>
    ''' The broker name is looked up again on every edit of the number.
    ''' </summary>
    Private Sub txtBrokerNum_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBrokerNum.TextChanged
        GetBrokerName()
    End Sub

    Private Sub txtPurchseQTY_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPurchseQTY.TextChanged
        If IsNumeric(txtPurchseQTY.Text) Then
            txtPurchseQTY.Text = Format(CDbl(txtPurchseQTY.Text), "0.000")
        End If
    End Sub

    ''' <summary>
    ''' Non-numeric text exits. CostTriggeredGLcalc is cleared before the cost is written, so
    ''' txtCost_TextChanged skips gain/loss. The calculation runs once, from the market value write.
    ''' For example, balance 200, price 10 and quote 12 give a cost of 2000.00, a market value of
    ''' 2400.00 and a gain of 400.00. The balance is then put in three-decimal form.
    ''' </summary>
    Private Sub txtBalance_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBalance.TextChanged
        If IsNumeric(txtBalance.Text) = False Then Exit Sub


        If IsNumeric(txtPurchasePrice.Text) = True Then
            CostTriggeredGLcalc = False
            txtCost.Text = Format(CDbl(txtBalance.Text) * CDbl(txtPurchasePrice.Text), "0.00")
        End If

        If IsNumeric(txtQuotePrice.Text) = True Then
            MVTriggeredGLcalc = True
            txtMarketValue.Text = Format(CDbl(txtBalance.Text) * CDbl(txtQuotePrice.Text), "0.00")
        End If

        txtBalance.Text = Format(CDbl(txtBalance.Text), "0.000")

    End Sub

    ''' <summary>
    ''' Recalculates cost from the balance, then rounds the price to three places.
    ''' CostTriggeredGLcalc is not cleared here, so the cost write can run gain/loss while that flag
    ''' is set.
    ''' </summary>
    Private Sub txtPurchasePrice_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPurchasePrice.TextChanged
        If IsNumeric(txtPurchasePrice.Text) Then
            If IsNumeric(txtBalance.Text) = True Then
                txtCost.Text = Format(CDbl(txtBalance.Text) * CDbl(txtPurchasePrice.Text), "0.00")
            End If
            txtPurchasePrice.Text = Format(Math.Round(CDbl(txtPurchasePrice.Text), 3), "0.000")
        End If

    End Sub

    ''' <summary>
    ''' Relabels the transaction buttons from lblPositionType. Text containing "Short" gives More
    ''' Short-sell and Buy Back; text containing "Long" gives Buy More and Sell. Either match
    ''' enables the buttons and clears gNewSymbol, while text with neither leaves them unchanged.
    ''' </summary>
    Private Sub SetCmdBtnText()
        Dim strList As String = ""

        If InStr(lblPositionType.Text, "Short") Then
            btnBuyMore.Enabled = True
            btnBuyMore.Text = "More Short-sell"
            btnSell.Enabled = True
            btnSell.Text = "Buy Back"
            btnUpdatePosition.Enabled = True

            gNewSymbol = False
            strList = "Sell Short,Buy Back"

        End If

        If InStr(lblPositionType.Text, "Long") Then
            btnBuyMore.Enabled = True
            btnBuyMore.Text = "Buy More"
            btnSell.Enabled = True
            btnSell.Text = "Sell"
            btnUpdatePosition.Enabled = True

            gNewSymbol = False

            strList = "Buy,Sell"
        End If

    End Sub

    ''' <summary>
    ''' Gain/loss follows a cost change only while CostTriggeredGLcalc is set.
    ''' </summary>
    Private Sub txtCost_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCost.TextChanged
        If CostTriggeredGLcalc Then
            CalcGainLoss("txtCostChanged")
        End If
    End Sub


    ''' <summary>
    ''' Needs both cost and market value to be numeric; if not, it only resets the flags. A short
    ''' position gains when cost exceeds market value, with the ratio taken over market value. A
    ''' long position gains on market value minus cost, over cost. The ratio is rounded to three
    ''' places and not scaled to percent. Long example: cost 1000 and market value 900 show 100.00
    ''' with "LOSS (0.1)" in red. Short example: cost 1000 and market value 1100 give "LOSS
    ''' (0.091)".
    ''' </summary>
    Private Sub CalcGainLoss(strCaller As Object)
        Dim gainPct As Double

        If IsNumeric(txtMarketValue.Text) And IsNumeric(txtCost.Text) Then

            If gPositionType.Contains("Short") Then
                txtGainLoss.Text = Format(CDbl(txtCost.Text) - CDbl(txtMarketValue.Text), "0.00")
                gainPct = Math.Round(CDbl(txtGainLoss.Text) / CDbl(txtMarketValue.Text), 3)
            Else

                txtGainLoss.Text = Format(CDbl(txtMarketValue.Text) - CDbl(txtCost.Text), "0.00")
                gainPct = Math.Round(CDbl(txtGainLoss.Text) / CDbl(txtCost.Text), 3)
            End If


            If CDbl(txtGainLoss.Text) >= 0 Then
                lblGainLoss.Text = "Gain" & " (" & CStr(gainPct) & ")"
                txtGainLoss.BackColor = Color.Empty
                lblGainLoss.BackColor = Color.Empty
            Else
                txtGainLoss.Text = Format(CDbl(txtGainLoss.Text) * -1, "0.00")
                gainPct = gainPct * -1
                lblGainLoss.Text = "LOSS" & " (" & CStr(gainPct) & ")"
                txtGainLoss.BackColor = Color.Red
                lblGainLoss.BackColor = Color.Red
            End If

        End If

        CostTriggeredGLcalc = True
        MVTriggeredGLcalc = True

    End Sub

    ''' <summary>
    ''' Sets lblPositionType from the checked option. Long and Short also set gPositionType, which
    ''' CalcGainLoss reads. No Action disables everything except Close. Buy Long or Sell Short
    ''' enables the first button as "Buy" or "Sell Short" and sets btnUpdate's caption to "Save",
    ''' which makes btnUpdate_Click run CalcGainLoss; it also marks gNewSymbol. The option choices
    ''' change only the label.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If radBuyLong.Checked Then
            lblPositionType.Text = "Buy Long"
            lblPurchasePrice.Text = "Purchase Price"
            lblCost.Text = "Purchase Cost"
            gPositionType = "Long"

        End If

        If radSellShort.Checked Then
            lblPositionType.Text = "Sell Short"
            lblPurchasePrice.Text = "Sht  Sale  Price"
            lblCost.Text = "Short Sale Amt"
            gPositionType = "Short"
        End If

        If radNoAction.Checked Then
            lblPositionType.Text = "No Action"
        End If

        If radBuyCallOption.Checked Then
            lblPositionType.Text = "Buy Call Option"
        End If

        If radBuyPutOption.Checked Then
            lblPositionType.Text = "Buy Put Option"
        End If

        Select Case lblPositionType.Text
            Case "No Action"
                btnBuyMore.Enabled = False
                btnUpdate.Enabled = False
                btnSell.Enabled = False
                btnUpdatePosition.Enabled = False
                btnClose.Enabled = True
            Case "Buy Long", "Sell Short"
                btnBuyMore.Enabled = True
                btnBuyMore.Text = "Buy"
                If lblPositionType.Text = "Sell Short" Then
                    btnBuyMore.Text = "Sell Short"
                End If
                btnUpdate.Text = "Save"
                btnSell.Enabled = False
                btnUpdatePosition.Enabled = False
                gNewSymbol = True
        End Select


        grpBuyChoice.Visible = False

    End Sub


    Private Sub txtAction_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAction.TextChanged
        txtAction.BackColor = Color.White
    End Sub

    Private Sub txtIsTaxable_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIsTaxable.TextChanged
        txtIsTaxable.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' Formats the value to two decimals.
    ''' </summary>
    Private Sub txtUPrice4BB_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUPrice4BB.TextChanged
        If IsNumeric(txtUPrice4BB.Text) Then
            txtUPrice4BB.Text = Format(CDbl(txtUPrice4BB.Text), "0.00")
        End If
    End Sub

    Private Sub cboCategory_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCategory.TextChanged
        cboCategory.BackColor = Color.Empty
    End Sub

    ''' <summary>
    ''' Only list items are accepted. Typed text is cleared with a message and focus returns to the
    ''' box; cboCapSize follows the same rule.
    ''' </summary>
    Private Sub cboCategory_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCategory.Validated
        If cboCategory.SelectedIndex = -1 Then
            MsgBox("Please select an item from the drop-down list.", MsgBoxStyle.Information, "Information")
            cboCategory.Text = ""
            cboCategory.Focus()
        End If

    End Sub


    Private Sub cboCapSize_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCapSize.TextChanged
        cboCapSize.BackColor = Color.Empty
    End Sub

    Private Sub cboCapSize_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCapSize.Validated
        If cboCapSize.SelectedIndex = -1 Then
            MsgBox("Please select an item from the drop-down list.", MsgBoxStyle.Information, "Information")
            cboCapSize.Text = ""
            cboCapSize.Focus()
        End If
    End Sub

    Private Sub cboCharacteristic_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCharacteristic.TextChanged
        cboCharacteristic.BackColor = Color.Empty
    End Sub

End Class
