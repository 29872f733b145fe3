''' <summary>
''' Records a cash deposit, withdrawal or charge against an account and updates that account's
''' running totals. Loading the form fills the account list, and choosing an account loads its ID,
''' name, broker number and four balances. Save validates the inputs, applies the amount to those
''' balances in memory, inserts a Transactions row and then updates the Accounts row by ID. The
''' balance fields are shared by the selection handler, the validator (which changes them) and
''' fillAcctStr (which writes them out), so an account must be selected before saving.
''' </summary>
Public Class FmCashTransaction
    ''' <summary>
    ''' Taken from field 0 of the selected account record and used only in the WHERE clause of the
    ''' account update.
    ''' </summary>
    Dim intAcctID As Integer
    ''' <summary>
    ''' Balances of the selected account, adjusted by ValidateFmCashTransaction and written back by
    ''' fillAcctStr.
    ''' </summary>
    Dim gInvestment, gWithdrawals, gCashOnHand, gCharges As Double

    Private Sub FmCashTransaction_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim tempStr As String

        ' The account numbers come back as one "|"-joined string, so splitting it gives one combo
        ' item per account.
        tempStr = pLoopthroughTblReturnsSglField("Accounts", "", "AcctNum", "FmCashTran:FmLoad")
        Me.cboAcctNum.Items.AddRange(Split(tempStr, "|"))

        gInvestment = 0.0
        gWithdrawals = 0.0
        gCashOnHand = 0.0
        gCharges = 0.0

        ' Stays False until a save inserts a transaction row.
        needToRefreshAccountDataDisplay = False
    End Sub

    Private Sub cboAcctNum_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboAcctNum.SelectedValueChanged
        'recursive validation loop occurs when validating against combo box
        ' normally the combo box was validated against the db. at clicking the save button
        ' this added validation required because when the user selected an account from the comboBox
        ' the rest of the info does not carry along.

        Dim tempStr As String
        Dim tempStrArray() As String

        ' Returns early once the box is cleared, as ResetFmCashTransaction does.
        If cboAcctNum.Text = "" Then Exit Sub
        ' The record comes back as one string split on gFieldSeparator. The positions used are 0
        ' ID, 3 name, 4 broker number, 7 investment, 9 charges, 10 withdrawals and 11 cash
        ' balance. Each is converted implicitly, so a non-numeric balance field throws here.
        tempStr = pSearch4Record("Accounts", "", "AcctNum", cboAcctNum.SelectedItem, "FmCashTrans:cboAcctNum")

        tempStrArray = Split(tempStr, gFieldSeparator)

        lblAccount.Text = tempStrArray(3)
        txtBrokerNum.Text = tempStrArray(4)
        intAcctID = tempStrArray(0)
        gInvestment = tempStrArray(7)
        gWithdrawals = tempStrArray(10)
        gCashOnHand = tempStrArray(11)
        gCharges = tempStrArray(9)
    End Sub

    ''' <summary>
    ''' Marks each failing input yellow and counts it, and applies the amount to the balances only
    ''' when none fail. Example: withdrawing 100 with investment 1000, cash 400 and withdrawals 0
    ''' gives withdrawals 100, investment 900 and cash 300. Each call applies the amount again.
    ''' </summary>
    Private Function ValidateFmCashTransaction() As Boolean
        Dim errorCnt As Integer

        errorCnt = 0

        If txtDesc.Text = "" Then
            txtDesc.BackColor = Color.Yellow
            errorCnt = errorCnt + 1
        End If

        If cboAction.SelectedIndex = -1 Then
            cboAction.BackColor = Color.Yellow
            errorCnt = errorCnt + 1
        End If

        If Not IsDate(mtxtDate.Text) Then
            mtxtDate.BackColor = Color.Yellow
            errorCnt = errorCnt + 1
        End If

        If Not IsNumeric(txtAmt.Text) Then
            txtAmt.BackColor = Color.Yellow
            errorCnt = errorCnt + 1
        End If

        If cboAcctNum.SelectedIndex = -1 Then
            cboAcctNum.BackColor = Color.Yellow
            errorCnt = errorCnt + 1
        End If

        If txtBrokerNum.Text = "" Then
            txtBrokerNum.BackColor = Color.Yellow
            errorCnt = errorCnt + 1
        End If

        If errorCnt = 0 Then
            Try
                ' An action text that matches no case passes validation and leaves every balance
                ' unchanged.
                Select Case cboAction.Text
                    Case "Deposit"
                        gInvestment = gInvestment + 0.0 + CDbl(txtAmt.Text)   ' 0.0 + cdbl() to make sure it is double prior to an addtion
                        gCashOnHand = gCashOnHand + 0.0 + CDbl(txtAmt.Text)

                    Case "Withdraw"
                        gWithdrawals = gWithdrawals + CDbl(txtAmt.Text)
                        gInvestment = gInvestment - CDbl(txtAmt.Text)
                        gCashOnHand = gCashOnHand - CDbl(txtAmt.Text)

                    ' These labels must match the cboAction items character for character, or the
                    ' charge is not counted.
                    Case "Charge - Serivce Charge", "Charge - Early Withdrawal Penalty", "Charge - Foreign Tax Paid", "Charge - Margin Interest", "Charge - Other Charges"  ' charges
                        gCharges = gCharges + CDbl(txtAmt.Text)
                        gCashOnHand = gCashOnHand - CDbl(txtAmt.Text)

                End Select

            Catch w As Exception
                ' A conversion failure counts as an error, so Save writes nothing.
                errorCnt = errorCnt + 1
                MsgBox("ValidateFmCashTrans:CalAcctBal-" & w.Message)
            End Try
        End If

        If errorCnt > 0 Then Return False

        Return True

    End Function

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim transRecord As String = ""
        Dim accountRecord As String = ""

        If ValidateFmCashTransaction() = True Then
            ' Must run after validation, because it reads the balances that validation just
            ' adjusted.
            accountRecord = fillAcctStr()  ' before with drawal call

            ' fillAcctStr builds only the SET part, and the account is chosen here by its ID
            ' rather than its number.
            accountRecord = accountRecord & " Where [ID] = " & intAcctID

            transRecord = FillCashTransactionStr()

            ' The transaction row is written first, and the account is updated only when that
            ' insert succeeds.
            If pInsertRecord(transRecord) = True Then
                lblStatus.Text = "The Transactions Table Updated"
                ' Disabling Save stops the same amount being applied to the balances twice.
                ' Editing the action re-enables it.
                btnSave.Enabled = False
            Else
                lblStatus.Text = "Error Updating The Transactions Table"
                ' Without its transaction row the account is left as it was, and its balances are
                ' read again.
                cboAcctNum_SelectedValueChanged(cboAcctNum, EventArgs.Empty)
                Exit Sub
            End If

            ' A failure here is only reported, and the transaction row already inserted stays in
            ' place.
            If pSetAndUpdateFieldValue("Accounts", accountRecord) = True Then
                lblStatus.Text = "The Accounts Table Updated"
            Else
                lblStatus.Text = "Error Updating The Accounts Table"
            End If

            ' Runs whenever the insert succeeded, whether or not the account update did.
            ResetFmCashTransaction()

            needToRefreshAccountDataDisplay = True
        End If

    End Sub

    ''' <summary>
    ''' Each balance is formatted to two decimals and quoted as text, so 900 becomes '900.00'.
    ''' </summary>
    Private Function fillAcctStr() As String
        Dim tempStr As String = ""
        Dim caohStr, chgesStr As String
        Dim invstStr As String = ""
        Dim wdrawStr As String = ""

        caohStr = ""
        chgesStr = ""

        invstStr = Format(gInvestment, "0.00")
        wdrawStr = Format(gWithdrawals, "0.00")
        caohStr = Format(gCashOnHand, "0.00")
        chgesStr = Format(gCharges, "0.00")

        tempStr = "UPDATE Accounts SET [Investment]='" & invstStr & "',"
        tempStr = tempStr + "[Charges]='" & chgesStr & "',[WithDraw]='" & wdrawStr & "',"
        tempStr = tempStr + "[CashBalance]='" & caohStr & "'"

        Return tempStr

    End Function

    ''' <summary>
    ''' Single quotes in user text are doubled to keep the literal intact. Category, Type, Unit,
    ''' UnitPrice, Fee and isTaxable are fixed values, and the amount fills both Quantity and
    ''' NetAmount.
    ''' </summary>
    Private Function FillCashTransactionStr() As String
        Dim tempStr As String = ""

        tempStr = "INSERT INTO Transactions([Symbol],[TransactionDesc],[Category],[Type],[Action],[TransactionDate],[Unit],[UnitPrice],[Quantity],[NetAmount],[Fee],[AcctNum],[BrokerNum],[isTaxable]) VALUES("

        tempStr = tempStr & "'" & Replace(txtSymbol.Text, "'", "''") & "',"
        tempStr = tempStr & "'" & Replace(txtDesc.Text, "'", "''") & "',"
        tempStr = tempStr & "'" & "Cash" & "','" & "Cash" & "',"
        tempStr = tempStr & "'" & Replace(cboAction.Text, "'", "''") & "',"
        tempStr = tempStr & "'" & Replace(mtxtDate.Text, "'", "''") & "',"
        tempStr = tempStr & "'" & "Dollar" & "','" & "1.000" & "',"
        tempStr = tempStr & "'" & Replace(txtAmt.Text, "'", "''") & "',"
        tempStr = tempStr & "'" & Replace(txtAmt.Text, "'", "''") & "',"
        tempStr = tempStr & "'" & "0.00" & "',"
        tempStr = tempStr & "'" & Replace(cboAcctNum.Text, "'", "''") & "',"
        tempStr = tempStr & "'" & Replace(txtBrokerNum.Text, "'", "''") & "','" & "No" & "')"

        Return tempStr
    End Function

    ''' <summary>
    ''' Clears the inputs only. The balances and intAcctID keep their values until another account
    ''' is selected.
    ''' </summary>
    Private Sub ResetFmCashTransaction()
        txtDesc.Text = ""
        cboAction.Text = ""
        lblAccount.Text = ""
        ' The date string is converted implicitly to a Date, and setting Value also fires
        ' DateTimePicker1_ValueChanged.
        DateTimePicker1.Value = Now.ToShortDateString
        mtxtDate.Text = Now.ToShortDateString
        txtAmt.Text = "0.00"
        cboAcctNum.Text = ""
        txtBrokerNum.Text = ""
    End Sub

    Private Sub DateTimePicker1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimePicker1.ValueChanged
        mtxtDate.Text = DateTimePicker1.Value.ToShortDateString
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub txtAmt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAmt.TextChanged
        ' Clears the yellow marking as soon as the amount is edited.
        txtAmt.BackColor = Nothing
    End Sub

    Private Sub txtAmt_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAmt.Validated
        ' A non-numeric amount keeps focus in the box.
        If Not IsNumeric(txtAmt.Text) Then
            txtAmt.BackColor = Color.Yellow
            txtAmt.Focus()
            Exit Sub
        End If

        ' A valid amount is reformatted to three decimals, so "12.5" becomes "12.500".
        txtAmt.Text = Format(CDbl(txtAmt.Text), "0.000")
    End Sub

    Private Sub cboAction_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboAction.TextChanged
        cboAction.BackColor = Nothing
        ' Re-enables Save after a save or a failed attempt.
        btnSave.Enabled = True
    End Sub

    Private Sub cboAction_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboAction.Validated
        lblStatus.Text = "Ready"

        ' Only informs the user, since the action is checked again on save.
        If cboAction.SelectedIndex = -1 Then
            MsgBox("Please select an item from the drop-down list.", MsgBoxStyle.Information, "Information")
        End If
    End Sub

    Private Sub mtxtDate_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mtxtDate.Validated
        If Not IsDate(mtxtDate.Text) Then
            mtxtDate.BackColor = Color.Yellow
            mtxtDate.Focus()
        End If
    End Sub

    Private Sub mtxtDate_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mtxtDate.TextChanged
        mtxtDate.BackColor = Nothing
    End Sub

    Private Sub txtDesc_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDesc.TextChanged
        txtDesc.BackColor = Nothing
    End Sub

    Private Sub cboAcctNum_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboAcctNum.TextChanged
        cboAcctNum.BackColor = Nothing
    End Sub

    Private Sub cboAcctNum_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboAcctNum.Validated
        'rev alert : may stuck in recursive loop
        If cboAcctNum.SelectedIndex = -1 Then
            ' Only informs the user, since the selection is checked again on save.
            MsgBox("Please select an item from the drop-down list.", MsgBoxStyle.Information, "Information")
        End If
    End Sub

    Private Sub txtBrokerNum_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBrokerNum.TextChanged
        ' Sets white here, where the other handlers reset the colour to Nothing.
        txtBrokerNum.BackColor = Color.White
    End Sub

End Class
