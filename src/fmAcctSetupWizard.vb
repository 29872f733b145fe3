''' <summary>
''' A four-step wizard that records a broker and then an account, saving each as an SQL insert
''' through shared helpers. nJobstep tracks the step: btnNext_Click validates the current panel,
''' builds that panel's insert text into strBrokerRec or strAcctRec, and advances. JobSteps then
''' redraws the form for the new step. At step 3 it runs the broker insert and, only if that works,
''' the account insert, and then closes the form. The global flags needToRefreshAccountDataDisplay
''' and gInitialAcctSetupSucceed are cleared on load and set only by a successful save.
''' </summary>
Public Class fmAcctSetupWizard
    ''' <summary>
    ''' Holds the broker insert text built when step 0 passes validation. It is not run until step
    ''' 3, so going Back and forward again rebuilds it from the current entries.
    ''' </summary>
    Private strBrokerRec As String = ""
    Private strAcctRec As String = ""
    ''' <summary>
    ''' Wizard position: 0 is broker entry, 1 is account entry, 2 waits for Done, and 3 saves and
    ''' closes.
    ''' </summary>
    Private nJobstep As Integer = 0
    Private gIsDataChangedButNotSaved As Boolean = False

    ''' <summary>
    ''' Both global flags are cleared first, so a caller sees no success if the wizard is cancelled
    ''' or closed early.
    ''' </summary>
    Private Sub fmAcctSetupWizard_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        needToRefreshAccountDataDisplay = False
        gInitialAcctSetupSucceed = False

        grpAccountInfo.Visible = False
        grpBrokerInfo.Visible = True
        btnBack.Visible = False

        lblJobSteps.Text = "Enter your broker information..."

        ' Loads existing provider IDs into the broker combo. The string argument is passed through
        ' to the shared lookup helper unchanged.
        Call FillCboBrokerID("fmAccountJrLoad")
        ' Starts with the account-type radios hidden, which also puts the maturity placeholder
        ' into txtMaturity.
        Call SetAcctTypeRadioVisible(False)
    End Sub

    ''' <summary>
    ''' When the lookup returns nothing, the combo keeps its current items. Otherwise the "|"-joined
    ''' result replaces them, so "ABC|XYZ" becomes two items.
    ''' </summary>
    Private Sub FillCboBrokerID(ByVal strMyID As String)
        Dim strTblname As String = "Providers"
        Dim strWhereCls As String = ""
        Dim strRtnFieldName As String = "ProviderID"
        Dim strRetrievedItems As String

        strRetrievedItems = pLoopthroughTblReturnsSglField(strTblname, strWhereCls, strRtnFieldName, strMyID)
        If strRetrievedItems = "" Then
            Exit Sub
        End If

        cboBrokerID.Items.Clear()
        cboBrokerID.Items.AddRange(Split(strRetrievedItems, "|", , vbBinaryCompare))
    End Sub

    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        ' Step 0 has no earlier step, so Back does nothing there.
        If nJobstep = 0 Then Exit Sub

        nJobstep = nJobstep - 1
        Call JobSteps(nJobstep)
    End Sub

    ''' <summary>
    ''' The step advances only when the current panel validates. JobSteps is called even when
    ''' validation fails, which redraws the same step and puts focus back on its first field. At
    ''' step 3 the case is empty and JobSteps repeats the save step.
    ''' </summary>
    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        Select Case nJobstep
            Case 0
                If ValidateBroker() Then
                    strBrokerRec = BrokerEntriesToString()
                    ' A broker ID not already in the combo replaces the whole list with just that
                    ' ID. The account panel then offers only the new broker, and the user still
                    ' has to select it because ValidateAccount needs a SelectedIndex.
                    If cboBrokerID.Items.IndexOf(txtBroker.Text) = -1 Then
                        cboBrokerID.Items.Clear()
                        cboBrokerID.Items.Add(txtBroker.Text)
                    End If
                    nJobstep = nJobstep + 1
                End If

            Case 1
                If ValidateAccount() Then
                    strAcctRec = AcctEntriesToString()
                    nJobstep = nJobstep + 1
                End If
            ' The confirmation step has no checks; the next click moves straight on to saving.
            Case 2
                nJobstep = nJobstep + 1
            Case 3
        End Select

        Call JobSteps(nJobstep)
    End Sub

    ''' <summary>
    ''' Sets up the panels and labels for a step. Step 2 only relabels the button, so the account
    ''' panel stays on screen while the wizard waits for Done.
    ''' </summary>
    Private Sub JobSteps(ByVal nStep As Integer)
        Select Case nStep
            Case 0
                lblJobSteps.Text = "Enter your broker information..."
                lblSetup.Text = "What is your broker that you have the account with?"
                grpAccountInfo.Visible = False
                grpBrokerInfo.Visible = True
                btnBack.Visible = False
                btnNext.Text = "Next"
                txtBroker.Focus()
            Case 1
                lblJobSteps.Text = "Enter your account information..."
                lblSetup.Text = "What is your account with the broker?"
                grpBrokerInfo.Visible = False
                grpAccountInfo.Visible = True
                btnBack.Visible = True
                btnNext.Text = "Next"
                txtAccountNum.Focus()
            Case 2
                btnNext.Text = "Done"
            Case 3
                Dim nErrors As Integer = 0
                Dim strMsg As String = ""
                lblJobSteps.Text = "Saving..."
                ' The broker row is written first. The account insert is attempted only after the
                ' broker insert succeeds.
                If Not SavingRec(strBrokerRec) Then
                    strMsg = strMsg & "Error saving the broker record. "
                    nErrors = nErrors + 1
                Else
                    ' Set as soon as the broker is saved, so it stays True even if the account
                    ' insert then fails.
                    gInitialAcctSetupSucceed = True
                    If Not SavingRec(strAcctRec) Then
                        nErrors = nErrors + 1
                        ' This branch is reached only after a successful broker save, so strMsg is
                        ' still empty here and the account message is the one shown.
                        If strMsg = "" Then
                            strMsg = strMsg & "Error saving the account record. "
                        Else
                            strMsg = "Error saving the broker and the account records."
                        End If
                    End If
                End If

                If strMsg <> "" Then MsgBox(strMsg, MsgBoxStyle.Exclamation, "Saving Entries...")
                lblJobSteps.Text = "Done"
                btnBack.Visible = False
                btnCancel.Visible = False

                ' The form closes whether or not a save failed; the message box above is the only
                ' report of a failure.
                Me.Close()

        End Select
    End Sub

    Private Function SavingRec(ByVal strSQL As String) As Boolean
        ' Returns pInsertRecord's result, so True means the insert reported success.
        SavingRec = pInsertRecord(strSQL)
    End Function

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Closing here saves nothing, and the global flags keep the False values set in Load.
        If MsgBox("Are you sure to cancel the data import process?", MsgBoxStyle.YesNo, "Cancel confirmation.") = MsgBoxResult.Yes Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Both fields are checked before returning, so every empty one is highlighted yellow at once.
    ''' Each highlight clears when its TextChanged handler runs.
    ''' </summary>
    Private Function ValidateBroker() As Boolean
        Dim nErrors As Integer = 0

        If txtDesc.Text = "" Then
            txtDesc.BackColor = Color.Yellow
            nErrors = nErrors + 1
        End If

        If txtBroker.Text = "" Then
            txtBroker.BackColor = Color.Yellow
            nErrors = nErrors + 1
        End If

        If nErrors = 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Builds the Providers insert. The values are joined with gFieldSeparator in the same order as
    ''' strFieldList: ID, description, then category.
    ''' </summary>
    Private Function BrokerEntriesToString() As String
        Dim strTbl As String = "Providers"
        Dim strvalues As String = ""
        Dim strFieldList As String
        Dim strValueSeparator As String
        Dim strBrokerType As String
        Dim strFieldsTypes As String


        strValueSeparator = gFieldSeparator
        'Fieldnames are ProviderID, Provider, and Category
        If chkBank.Checked Then
            strBrokerType = "Bank"
        Else
            strBrokerType = "Investment Broker"
        End If

        ' User text has each quote doubled, so O'Neil becomes O''Neil. The category is a fixed
        ' literal and is not escaped.
        strvalues = strvalues & EscapeQuotes(txtBroker.Text) & strValueSeparator & EscapeQuotes(txtDesc.Text) & strValueSeparator & strBrokerType
        strFieldList = "ProviderID,Provider,Category"
        ' Split on commas, this gives three quote markers, one for each field in strFieldList.
        strFieldsTypes = "',','"

        BrokerEntriesToString = pConstructSQLstr(strFieldList, strFieldsTypes, strvalues, strTbl, strValueSeparator, "Insert Record")

    End Function

    Private Function EscapeQuotes(ByVal strValue As String) As String
        ' A Nothing value becomes an empty string instead of failing on Replace.
        If strValue Is Nothing Then Return ""
        Return strValue.Replace("'", "''")
    End Function

    Private Sub txtDesc_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDesc.TextChanged
        gIsDataChangedButNotSaved = True
        ' Setting BackColor to Nothing removes the yellow validation highlight and returns the box
        ' to its default color.
        txtDesc.BackColor = Nothing
    End Sub

    Private Sub txtBroker_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBroker.TextChanged
        gIsDataChangedButNotSaved = True
        txtBroker.BackColor = Nothing
    End Sub

    Private Sub txtBroker_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBroker.Validated

        ' The upper-casing runs once focus leaves the box, and it raises TextChanged again. The ID
        ' compared against the combo at step 0 is normally this upper-cased text.
        txtBroker.Text = txtBroker.Text.ToUpper

    End Sub

#Region " Holders Jobs "
    Private Sub btnAddNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddNew.Click
        Dim strHolder As String = ""
        ' InputBox returns an empty string when cancelled, so nothing is added in that case.
        strHolder = InputBox("Enter Holder Name (First Last): ", "Add Account Holder", "")
        If strHolder <> "" Then
            lstAcctHolders.Items.Add(strHolder)
            lstAcctHolders.BackColor = Nothing
            gIsDataChangedButNotSaved = True
        End If

    End Sub

    Private Sub btnRemoveHolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveHolder.Click
        ' A SelectedIndex of -1 means no holder is selected.
        If lstAcctHolders.SelectedIndex = -1 Then
            MsgBox("Please select an item to delete", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Removing Account Holder...")
        Else
            lstAcctHolders.Items.RemoveAt(lstAcctHolders.SelectedIndex)
            gIsDataChangedButNotSaved = True
        End If

    End Sub
#End Region

#Region " Account Jobs "
    ''' <summary>
    ''' Every required field is checked in one pass so that all problems are highlighted together.
    ''' The maturity date is required only when the CD radio is checked. Dates are accepted whenever
    ''' IsDate can parse the text.
    ''' </summary>
    Private Function ValidateAccount() As Boolean
        Dim nErrors As Integer = 0

        If txtAccountNum.Text = "" Then
            txtAccountNum.BackColor = Color.Yellow
            nErrors = nErrors + 1
        End If

        If txtAccount.Text = "" Then
            txtAccount.BackColor = Color.Yellow
            nErrors = nErrors + 1
        End If

        If txtAcctDesc.Text = "" Then
            txtAcctDesc.BackColor = Color.Yellow
            nErrors = nErrors + 1
        End If

        If cboBrokerID.SelectedIndex = -1 Then
            cboBrokerID.BackColor = Color.Yellow
            nErrors = nErrors + 1
        End If

        ' At least one holder is required; AcctEntriesToString depends on this when it reads
        ' Items(0).
        If lstAcctHolders.Items.Count = 0 Then
            lstAcctHolders.BackColor = Color.Yellow
            nErrors = nErrors + 1
        End If

        If Not IsDate(txtOpendate.Text) Then
            txtOpendate.BackColor = Color.Yellow
            nErrors = nErrors + 1
        End If

        If radCD.Checked Then
            If Not IsDate(txtMaturity.Text) Then
                txtMaturity.BackColor = Color.Yellow
                nErrors = nErrors + 1
            End If
        End If

        If nErrors > 0 Then
            Return False
        Else
            Return True
        End If

    End Function

    ''' <summary>
    ''' Validates, builds and inserts the account row in one go. On success it shows a message, sets
    ''' needToRefreshAccountDataDisplay and closes; on failure the form stays open with the entries
    ''' intact.
    ''' </summary>
    Private Sub PrepareToUpdateAccountsTbl()
        Dim strSQL As String = ""

        If ValidateAccount() Then
            strSQL = AcctEntriesToString()
            If pInsertRecord(strSQL) Then
                MsgBox("Record Saved", MsgBoxStyle.Information, "Saving Account Information")
                needToRefreshAccountDataDisplay = True
                Me.Close()
            Else
                MsgBox("Error. Record not saved!", MsgBoxStyle.Exclamation, "Saving Account Information")
            End If
        End If

    End Sub

    ''' <summary>
    ''' Builds the Accounts insert. Category, type and taxable status are derived from the check
    ''' boxes and radios. For example, with pension unchecked, banking checked and CD selected, the
    ''' row gets Category "Bank Account", Type "Certificate Deposit", Taxable "Yes" and the typed
    ''' maturity date.
    ''' </summary>
    Private Function AcctEntriesToString() As String
        Dim strTbl As String = "Accounts"
        Dim strValues As String = ""
        Dim strHolders As String = ""
        Dim strFieldsTypes As String
        Dim strFieldList As String
        Dim strAcctType As String
        Dim strCategory As String
        Dim strTaxable As String = "No"
        ' Placeholder maturity used for every type except a certificate deposit.
        Dim strMaturity As String = "9/9/9999"
        Dim strValueSeparator As String
        Dim i As Integer

        strCategory = "Broker Account"
        strAcctType = "Broker Account"

        ' A non-pension account is marked taxable. A pension account keeps "No" and starts as
        ' "Retirements Account", though a checked radio below can overwrite that type.
        If Not chkItsPensionAcct.Checked Then
            strTaxable = "Yes"
        Else
            strAcctType = "Retirements Account"
        End If

        If chkBankingAcct.Checked Then strCategory = "Bank Account"

        'Types are: broker account, Retirements, Savings, Checking, Certificate Deposit, and other
        If radSavings.Checked Then strAcctType = "Savings"
        If radChecking.Checked Then strAcctType = "Checking"
        If radCD.Checked Then
            strAcctType = "Certificate Deposit"
            strMaturity = txtMaturity.Text
        End If
        If radOther.Checked Then strAcctType = "Other"

        'parsing account holders
        If lstAcctHolders.Items.Count >= 2 Then
            For i = 0 To lstAcctHolders.Items.Count - 1
                strHolders = strHolders & lstAcctHolders.Items(i).ToString & "|"
            Next

            If strHolders.EndsWith("|") Then strHolders = strHolders.TrimEnd("|"c)
        Else
            strHolders = CStr(lstAcctHolders.Items(0))
        End If

        strValueSeparator = gFieldSeparator
        strValues = strValues & EscapeQuotes(txtAccountNum.Text) & strValueSeparator & EscapeQuotes(txtAccount.Text) & strValueSeparator _
                & EscapeQuotes(txtAcctDesc.Text) & strValueSeparator & EscapeQuotes(cboBrokerID.Text) & strValueSeparator

        strValues = strValues & strCategory & strValueSeparator & strAcctType & strValueSeparator _
                        & strTaxable & strValueSeparator & EscapeQuotes(strHolders) & strValueSeparator _
                        & EscapeQuotes(txtOpendate.Text) & strValueSeparator & EscapeQuotes(strMaturity) & strValueSeparator

        ' The five amount fields always start at 0.00 for a new account.
        strValues = strValues & "0.00" & strValueSeparator & "0.00" & strValueSeparator & "0.00" _
                        & strValueSeparator & "0.00" & strValueSeparator & "0.00"

        strFieldList = "AcctNum,Account,AcctDesc,BrokerNum,Category,Type,IsTaxableAcct,Holders,OpenDate,Maturity,Investment,Accum_Earnings,Charges,WithDraw,CashBalance"
        ' Split on commas, this gives ten quote markers for the ten text fields and five "!"
        ' markers for the five 0.00 amounts, in field-list order.
        strFieldsTypes = "',',',',',',',',',',!,!,!,!,!"

        AcctEntriesToString = pConstructSQLstr(strFieldList, strFieldsTypes, strValues, strTbl, strValueSeparator, "Insert Record")

    End Function

    ''' <summary>
    ''' Hiding also unchecks every radio and resets the maturity, so a type chosen while the radios
    ''' were visible does not carry into AcctEntriesToString.
    ''' </summary>
    Private Sub SetAcctTypeRadioVisible(ByVal setToVisible As Boolean)
        If setToVisible Then
            radCD.Visible = True
            radChecking.Visible = True
            radOther.Visible = True
            radSavings.Visible = True
        Else
            ' Unchecking radCD also raises its CheckedChanged handler, which resets the maturity
            ' fields as well.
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

    Private Sub dtOpendate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtOpendate.ValueChanged
        ' The picker writes a short date into the text box. The text box is what IsDate checks and
        ' what gets saved.
        txtOpendate.Text = dtOpendate.Value.ToShortDateString
    End Sub

    Private Sub chkBankingAcct_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkBankingAcct.CheckedChanged
        'if this a banking account, enable the radio buttons cd, savings, checking and other, set them to visible,
        'this is a dependency logic to select account type, and visibility determined by nature of holding.
        'if not a banking account, no need to show radio buttons because there are no types of holding.
        If chkBankingAcct.Checked Then
            Call SetAcctTypeRadioVisible(True)
            ' Savings is preselected so that a bank account always has a type.
            radSavings.Checked = True
        Else
            Call SetAcctTypeRadioVisible(False)
        End If
    End Sub

    Private Sub radCD_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radCD.CheckedChanged
        If radCD.Checked Then
            txtMaturity.Visible = True
            lblMaturity.Visible = True
            dtMaturity.Visible = True
            ' The maturity is cleared so the user must enter one; ValidateAccount then rejects the
            ' blank text.
            txtMaturity.Text = ""
        Else
            txtMaturity.Text = "9/9/9999"
            txtMaturity.Visible = False
            lblMaturity.Visible = False
            dtMaturity.Visible = False
        End If
    End Sub

    Private Sub dtMaturity_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtMaturity.ValueChanged
        ' As with the open date, the saved and validated value is the text box, not the picker.
        txtMaturity.Text = dtMaturity.Value.ToShortDateString
    End Sub
#End Region

    Private Sub txtAccountNum_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAccountNum.Validated
        'convert all text input to uppercase, then update display on field.
        txtAccountNum.Text = txtAccountNum.Text.ToUpper
    End Sub

    Private Sub txtAcctDesc_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAcctDesc.TextChanged
        txtAcctDesc.BackColor = Nothing
        gIsDataChangedButNotSaved = True
    End Sub

    Private Sub txtAccountNum_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAccountNum.TextChanged
        txtAccountNum.BackColor = Nothing
        gIsDataChangedButNotSaved = True

    End Sub

    Private Sub txtAccount_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAccount.TextChanged
        txtAccount.BackColor = Nothing
        gIsDataChangedButNotSaved = True

    End Sub

    Private Sub cboBrokerID_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboBrokerID.TextChanged
        ' Clears the yellow highlight set when no broker was selected.
        cboBrokerID.BackColor = Nothing
        gIsDataChangedButNotSaved = True

    End Sub

    Private Sub txtOpendate_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtOpendate.TextChanged
        txtOpendate.BackColor = Nothing
        gIsDataChangedButNotSaved = True

    End Sub

    Private Sub txtMaturity_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMaturity.TextChanged
        txtMaturity.BackColor = Nothing
        gIsDataChangedButNotSaved = True

    End Sub

End Class
