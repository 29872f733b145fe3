''' <summary>
''' Gathers the details of one new account, checks them, and inserts them as a single row of the
''' Accounts table. Control runs from btnUpdate through ValidateFmAccounts, then
''' AcctEntriesToString, which joins the entries with gFieldSeparator and builds the SQL through
''' pConstructSQLstr, then pInsertRecord. The edit handlers set the shared gIsDataChangedButNotSaved
''' flag, which btnClose checks before closing, and they clear the yellow marks that validation
''' sets. The banking check box and the CD option show or hide the account-type and maturity
''' controls. Broker IDs come from the Providers table, and a typed ID that is not in the list opens
''' the fmProviderII dialog.
''' </summary>
Public Class fmAccountJr
    ''' <summary>
    ''' Set True by edits to the entry controls and the holder list; only btnClose_Click reads it,
    ''' to ask before discarding edits.
    ''' </summary>
    Private gIsDataChangedButNotSaved As Boolean = False

    Private Sub fmAccountJr_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Cleared on load; PrepareToUpdateAccountsTbl sets it True after a save, and
        ' AddingNewBroker tests and resets it after its dialog closes.
        needToRefreshAccountDataDisplay = False
        FillCboBrokerID("fmAccountJrLoad")
        ' Starts with the bank-only controls hidden and unchecked and the maturity set to the
        ' far-off placeholder, as for a broker account.
        SetAcctTypeRadioVisible(False)
    End Sub
    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        Call PrepareToUpdateAccountsTbl()
    End Sub
    Private Sub PrepareToUpdateAccountsTbl()
        Dim strSqlStr As String = ""

        ' Nothing is built or saved unless every required field passes; failing fields stay yellow
        ' for the user to correct.
        If ValidateFmAccounts() = True Then
            strSqlStr = AcctEntriesToString()

            If pInsertRecord(strSqlStr) = True Then
                MsgBox("Record Saved", MsgBoxStyle.Information, "Saving Account Information")
                ' Set before Close so it reads True once this form is gone; the save path closes
                ' directly and so skips the unsaved-changes prompt in btnClose_Click.
                needToRefreshAccountDataDisplay = True
                Close()
            Else
                MsgBox("Error. Record not saved!", MsgBoxStyle.Exclamation, "Saving Account Information")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Builds the insert statement from the form. The pension box picks the default type and
    ''' taxable flag, the banking box the category, and a checked radio button overrides the type.
    ''' For example, banking checked, CD selected and pension unchecked gives Category "Bank
    ''' Account", Type "Certificate Deposit", IsTaxableAcct "Yes" and the maturity typed in
    ''' txtMaturity; with nothing checked the row gets "Broker Account", "Broker Account", "Yes" and
    ''' 9/9/9999.
    ''' </summary>
    Private Function AcctEntriesToString() As String
        Dim strFieldNames As String
        Dim strFieldsTypes As String
        Dim strTblName As String = "Accounts"
        Dim strSql As String
        Dim myStrSeparator As String
        Dim strAcctHolders As String = ""
        Dim strInsertValues As String = ""
        Dim strCategory As String
        Dim strAcctNature As String
        Dim strIsTaxableAcct As String
        Dim intX As Integer
        Dim strMaturityDate As String

        strCategory = "Broker Account"
        strAcctNature = "Broker Account"
        strIsTaxableAcct = "No"
        strMaturityDate = "9/9/9999"

        If chkItsPensionAcct.Checked = False Then
            strIsTaxableAcct = "Yes"
        Else
            strAcctNature = "Retirements Account"
        End If

        If chkBankingAcct.Checked = True Then
            strCategory = "Bank Account"
        End If

        If radSavings.Checked = True Then
            strAcctNature = "Savings"
        End If

        If radChecking.Checked = True Then
            strAcctNature = "Checking"
        End If

        If radCD.Checked = True Then
            strAcctNature = "Certificate Deposit"
            strMaturityDate = txtMaturity.Text
        End If

        If radOther.Checked = True Then
            strAcctNature = "Other"
        End If

        ' Holders are joined with "|", so "Ann Lee" and "Bo Ray" become "Ann Lee|Bo Ray" once the
        ' trailing bar is trimmed. The single-holder branch reads Items(0) directly; validation
        ' has already required at least one holder.
        If lstAcctHolders.Items.Count >= 2 Then
            For intX = 0 To lstAcctHolders.Items.Count - 1
                strAcctHolders = strAcctHolders & lstAcctHolders.Items(intX).ToString & "|"
            Next

            If strAcctHolders.EndsWith("|") = True Then
                strAcctHolders = strAcctHolders.TrimEnd("|"c)
            End If
        Else
            strAcctHolders = CStr(lstAcctHolders.Items(0))
        End If

        myStrSeparator = gFieldSeparator

        ' Values must appear in the same order as strFieldNames, fifteen in all; the last five
        ' amounts start at 0.00 for a new account.
        strInsertValues = strInsertValues & txtAccountNum.Text & myStrSeparator & txtAccount.Text & myStrSeparator
        strInsertValues = strInsertValues & txtAcctDesc.Text & myStrSeparator & cboBrokerID.Text & myStrSeparator

        strInsertValues = strInsertValues & strCategory & myStrSeparator & strAcctNature & myStrSeparator
        strInsertValues = strInsertValues & strIsTaxableAcct & myStrSeparator
        strInsertValues = strInsertValues & strAcctHolders & myStrSeparator
        strInsertValues = strInsertValues & txtOpendate.Text & myStrSeparator & strMaturityDate & myStrSeparator

        strInsertValues = strInsertValues & "0.00" & myStrSeparator
        strInsertValues = strInsertValues & "0.00" & myStrSeparator & "0.00" & myStrSeparator
        strInsertValues = strInsertValues & "0.00" & myStrSeparator & "0.00"

        strFieldNames = "AcctNum,Account,AcctDesc,BrokerNum,Category,Type," & _
                    "IsTaxableAcct,Holders,OpenDate,Maturity,Investment,Accum_Earnings,Charges,WithDraw,CashBalance"
        ' One marker per field name in the same order: the ten ' markers line up with the ten text
        ' values and the five ! markers with the five 0.00 amounts.
        strFieldsTypes = "',',',',',',',',',',!,!,!,!,!"
        strSql = pConstructSQLstr(strFieldNames, strFieldsTypes, strInsertValues, strTblName, myStrSeparator, "Insert Record")

        Return strSql
    End Function
    ''' <summary>
    ''' Showing only makes the radio buttons visible. Hiding also unchecks them and resets and hides
    ''' the maturity controls, so the type and maturity fall back to their broker-account values in
    ''' AcctEntriesToString.
    ''' </summary>
    Private Sub SetAcctTypeRadioVisible(ByVal setToVisible As Boolean)

        If setToVisible = True Then
            radCD.Visible = True
            radChecking.Visible = True
            radOther.Visible = True
            radSavings.Visible = True
        Else
            radCD.Checked = False
            radChecking.Checked = False
            radOther.Checked = False
            radSavings.Checked = False

            radCD.Visible = False
            radChecking.Visible = False
            radOther.Visible = False
            radSavings.Visible = False

            txtMaturity.Text = "9/9/9999"
            txtMaturity.Visible = False
            lblMaturity.Visible = False
            dtMaturity.Visible = False
        End If
    End Sub
    Private Function ValidateFmAccounts() As Boolean
        ' Counts failures instead of stopping at the first, so every missing or bad field is
        ' turned yellow in one pass.
        Dim counterNum As Integer = 0   'starts as no-error

        If txtAccountNum.Text = "" Then
            txtAccountNum.BackColor = Color.Yellow
            counterNum += 1
        End If
        If txtAccount.Text = "" Then
            txtAccount.BackColor = Color.Yellow
            counterNum += 1
        End If
        If txtAcctDesc.Text = "" Then
            txtAcctDesc.BackColor = Color.Yellow
            counterNum += 1
        End If
        ' A broker counts only if picked from the list; typed text with no matching item leaves
        ' SelectedIndex at -1.
        If cboBrokerID.SelectedIndex = -1 Then
            cboBrokerID.BackColor = Color.Yellow
            counterNum += 1
        End If
        If lstAcctHolders.Items.Count = 0 Then
            lstAcctHolders.BackColor = Color.Yellow
            counterNum += 1
        End If
        If IsDate(txtOpendate.Text) <> True Then
            txtOpendate.BackColor = Color.Yellow
            counterNum += 1
        End If
        ' The maturity date is checked only for a CD; other types store the 9/9/9999 placeholder.
        If radCD.Checked = True Then
            If IsDate(txtMaturity.Text) <> True Then
                txtMaturity.BackColor = Color.Yellow
                counterNum += 1
            End If
        End If

        If counterNum > 0 Then  'if counterNum=0, return True (no-error)
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Each TextChanged handler removes the yellow mark as soon as the user edits that field and
    ''' records an unsaved change.
    ''' </summary>
    Private Sub txtAcctDesc_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAcctDesc.TextChanged
        txtAcctDesc.BackColor = Color.Empty
        gIsDataChangedButNotSaved = True
    End Sub
    Private Sub txtAccountNum_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAccountNum.TextChanged
        txtAccountNum.BackColor = Color.Empty
        gIsDataChangedButNotSaved = True
    End Sub
    Private Sub txtAccount_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAccount.TextChanged
        txtAccount.BackColor = Color.Empty
        gIsDataChangedButNotSaved = True
    End Sub

    Private Sub cboBrokerID_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboBrokerID.TextChanged
        cboBrokerID.BackColor = Color.Empty
        gIsDataChangedButNotSaved = True
    End Sub
    Private Sub txtOpendate_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtOpendate.TextChanged
        txtOpendate.BackColor = Color.Empty
        gIsDataChangedButNotSaved = True
    End Sub
    Private Sub txtMaturity_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMaturity.TextChanged
        txtMaturity.BackColor = Color.Empty
        gIsDataChangedButNotSaved = True
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' Closing prompts only when the flag is set; answering No keeps the form open with its
        ' entries.
        If gIsDataChangedButNotSaved = True Then
            If MsgBox("The data has been changed but not saved. Are you sure to exit?", MsgBoxStyle.YesNo, "Warning...") = MsgBoxResult.Yes Then
                Close()
            End If
        Else
            Close()
        End If
    End Sub

    Private Sub cboBrokerID_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboBrokerID.Validated
        ' An empty broker is marked yellow; text that matches no list item opens the new-provider
        ' dialog prefilled with that text.
        If cboBrokerID.Text = "" Then
            cboBrokerID.BackColor = Color.Yellow
        Else
            If cboBrokerID.SelectedIndex = -1 Then  'A new Broker has been entered in ComboBox
                AddingNewBroker(cboBrokerID.Text, True)
            End If
        End If
    End Sub
    Private Sub FillCboBrokerID(ByVal strMyID As String)
        Dim strTblName As String
        Dim strWhereStr As String
        Dim strFieldName As String
        Dim strIDs As String

        strTblName = "Providers"
        strWhereStr = ""
        strFieldName = "ProviderID"
        ' strMyID is passed through as the caller's tag. The result is split on "|" into
        ' ProviderID items; an empty result leaves the current items untouched.
        strIDs = pLoopthroughTblReturnsSglField(strTblName, strWhereStr, strFieldName, strMyID)
        If strIDs = "" Then Exit Sub

        With cboBrokerID
            .Items.Clear()
            .Items.AddRange(Split(strIDs, "|"))
        End With
    End Sub
    'This check box will trigger the account type radio buttons.
    Private Sub chkBankingAcct_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkBankingAcct.CheckedChanged
        ' Turning banking on defaults the type to Savings, so a bank account starts with one type
        ' chosen.
        If chkBankingAcct.Checked = True Then
            SetAcctTypeRadioVisible(True)
            radSavings.Checked = True
        Else
            SetAcctTypeRadioVisible(False)
        End If
    End Sub
    Private Sub btnAddNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddNew.Click
        Dim myHolder As String = ""

        myHolder = InputBox("Enter Holder Name (First Last): ", "Add Account Holder")

        ' InputBox returns an empty string on Cancel, so cancelling or entering nothing adds no
        ' holder.
        If myHolder <> "" Then
            lstAcctHolders.Items.Add(myHolder)
            lstAcctHolders.BackColor = Color.Empty
            gIsDataChangedButNotSaved = True
        End If
    End Sub
    Private Sub dtOpendate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtOpendate.ValueChanged
        ' The picker only fills the text box; txtOpendate.Text is what is validated and saved.
        txtOpendate.Text = dtOpendate.Value.ToShortDateString
    End Sub
    Private Sub radCD_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radCD.CheckedChanged

        ' Blanking the maturity makes ValidateFmAccounts reject the CD until a date is entered or
        ' picked.
        If radCD.Checked = True Then    'Give user a chance to enter maturity date
            txtMaturity.Visible = True
            lblMaturity.Visible = True
            dtMaturity.Visible = True
            txtMaturity.Text = ""
        Else    'Set maturity date even-far-off
            txtMaturity.Text = "9/9/9999"
            txtMaturity.Visible = False
            lblMaturity.Visible = False
            dtMaturity.Visible = False
        End If
    End Sub
    Private Sub txtAccountNum_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAccountNum.Validated
        Dim myMsg As String

        ' Upper-cased before the lookup so the search and the saved value use the same form. The
        ' yellow mark is set after this line, so the TextChanged reset it may trigger does not
        ' undo the mark.
        txtAccountNum.Text = txtAccountNum.Text.ToUpper
        myMsg = "The account " & txtAccountNum.Text & " is already on file. This form is only for adding a new account."

        ' A duplicate account number disables Save until a number not on file is entered and
        ' validated again.
        If Search4ExistingAccount() = True Then
            MsgBox(myMsg, MsgBoxStyle.Information, "Adding New Account")
            txtAccountNum.BackColor = Color.Yellow
            btnUpdate.Enabled = False
        Else
            btnUpdate.Enabled = True
        End If
    End Sub
    Private Function Search4ExistingAccount() As Boolean
        Dim strTblName As String
        Dim strWhereStr As String
        Dim strFieldName As String
        Dim strCriteria As String
        Dim strMyID As String
        Dim strFoundRecord As String

        strTblName = "Accounts"
        strWhereStr = ""
        strFieldName = "AcctNum"
        strCriteria = txtAccountNum.Text
        strMyID = "FmAccountJr"
        strFoundRecord = ""

        ' Any non-empty result from pSearch4Record is treated as a match.
        strFoundRecord = pSearch4Record(strTblName, strWhereStr, strFieldName, strCriteria, strMyID)
        If strFoundRecord = "" Then
            Return False
        Else
            Return True
        End If
    End Function

#Region "Add New Broker"
    Private Sub btnAddBroker_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddBroker.Click
        ' A broker can be added only once an account number is entered; otherwise that field is
        ' marked.
        If txtAccountNum.Text = "" Then
            txtAccountNum.BackColor = Color.Yellow
        Else
            AddingNewBroker("", False)
        End If
    End Sub
    Private Sub AddingNewBroker(ByVal strBrokerID As String, ByVal BlankCboText As Boolean)
        Dim fAddingNewBroker As New fmProviderII

        'If BlankCboText=True then cboBrokerID' text will be blank, for user to re-enter. Used by
        '   cboBrokerID_Validated event because the one the user entered doesn't exist in
        '       the table.
        fAddingNewBroker.txtBroker.Text = strBrokerID
        ' ShowDialog blocks until the dialog closes. If the shared flag is then True, the broker
        ' list is reloaded and the flag cleared so it starts False for the next check. Otherwise
        ' focus returns to the combo box, which is blanked first when the typed broker was not
        ' found.
        fAddingNewBroker.ShowDialog()

        If needToRefreshAccountDataDisplay = True Then
            FillCboBrokerID("AfterAddingNewBroker")
            needToRefreshAccountDataDisplay = False
        Else
            If BlankCboText = True Then
                cboBrokerID.Text = ""
            End If
            cboBrokerID.Focus()
        End If
    End Sub
#End Region

    Private Sub dtMaturity_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtMaturity.ValueChanged
        ' As with the open date, the picker's short date string is what ends up saved as Maturity.
        txtMaturity.Text = dtMaturity.Value.ToShortDateString
    End Sub

    Private Sub lblRemovingAcctHldr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblRemovingAcctHldr.Click
        ' Removal needs a selected holder; removing the last one leaves an empty list, which
        ' validation flags on save.
        If lstAcctHolders.SelectedIndex = -1 Then
            MsgBox("Please select an item to delete", MsgBoxStyle.Information, "Removing Account Holder...")
        Else    '> -1, means a existing is selected
            lstAcctHolders.Items.RemoveAt(lstAcctHolders.SelectedIndex)
            gIsDataChangedButNotSaved = True
        End If
    End Sub
End Class
