Partial Public Class FmAccount
    Inherits System.Windows.Forms.Form

    Private Sub txtDate2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDate2.TextChanged
        ' Nothing becomes Color.Empty, which returns the box to its default background once the
        ' user edits it.
        txtDate2.BackColor = Nothing
        btnSubmit.Enabled = True
    End Sub

    Private Sub SaveToTextFileToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaveToTextFileToolStripMenuItem.Click
        Dim f As New FmViewOrExportDBTbl
        f.ShowDialog()
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub txtInvestAmt_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtInvestAmt.TextChanged
        If IsNumeric(txtInvestAmt.Text) = True Then
            ' Assigning Text raises TextChanged again. The second pass formats "5.00" to the same
            ' string, so the recursion stops there. For example, typing 5 becomes 5.00. The caret
            ' moves when Text is replaced.
            txtInvestAmt.Text = Format(CDbl(txtInvestAmt.Text), "0.00")
        End If
    End Sub

    Private Sub txtAccumEarnings_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAccumEarnings.TextChanged
        If IsNumeric(txtAccumEarnings.Text) Then
            txtAccumEarnings.Text = Format(CDbl(txtAccumEarnings.Text), "0.00")
        End If
    End Sub

    Private Sub txtCharges_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCharges.TextChanged
        If IsNumeric(txtCharges.Text) Then
            txtCharges.Text = Format(CDbl(txtCharges.Text), "0.00")
        End If
    End Sub

    Private Sub txtWithDraw_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWithDraw.TextChanged
        If IsNumeric(txtWithDraw.Text) Then
            txtWithDraw.Text = Format(CDbl(txtWithDraw.Text), "0.00")
        End If
    End Sub

    Private Sub txtCashBal_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCashBal.TextChanged
        If IsNumeric(txtCashBal.Text) Then
            txtCashBal.Text = Format(CDbl(txtCashBal.Text), "0.00")
        End If
    End Sub

    Private Sub txtAccount_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAccount.TextChanged
        txtAccount.BackColor = Nothing
    End Sub

    Private Sub txtAcctDesc_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAcctDesc.TextChanged
        txtAcctDesc.BackColor = Nothing
    End Sub

    Private Sub cboBrokerID_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboBrokerID.SelectedValueChanged
        ' While the lock is set, any change of selection is put back to cboBrokerIdIdx. This keeps
        ' the broker fixed during that stage.
        If IsCboBrokerIDIdxLock Then
            cboBrokerID.SelectedIndex = cboBrokerIdIdx
        End If
    End Sub

    Private Sub cboBrokerID_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboBrokerID.TextChanged
        cboBrokerID.BackColor = Nothing
    End Sub

    Private Sub cboBrokerID_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboBrokerID.Validated
        'requeres the user change is lock to user input stage.
        If IsCboBrokerIDIdxLock Then
            cboBrokerID.SelectedIndex = cboBrokerIdIdx
            Exit Sub
        End If

        'We should allow user to add an new item using Validated method
        '       If we use SelectedValue changed, it will prevent user to 
        'add a new item that does not exist in the drop-down list. I have to upper case
        'the user input here because i am using combo box instead of dropdown list, hence
        'the collator on the data base column has to match user input, in this case,
        'it has to be uppercase.
        'If user input a custodian that does not exist in our table, we have to prompt the 
        'user to input the Broker info prior to adding a new account
        If cboBrokerID.SelectedIndex = -1 Then
            ' When the account combo shows "*", the prompt is skipped and the method still exits.
            If cboAcctNum.Text <> "*" Then
                MsgBox("Please select an item from the drop-down list", MsgBoxStyle.Information, "Information")
            End If
            Exit Sub
        End If
        ''''''''''''''' after this item, the selected index is no longer = -1 , therefore, 
        'selected index is ruled out.''''''''''''''''''''''

        cboBrokerID.Text = cboBrokerID.Text.ToUpper
        ' GetBrokerName runs only for a selected, upper-cased, non-empty broker.
        If cboBrokerID.Text = "" Then
            Exit Sub
        End If
        GetBrokerName()
    End Sub

    ''' <summary>
    ''' Shows the broker's full name (Providers field 2) as the broker box's tool tip; FmAccount has
    ''' no label for it. When the broker is not found, the tool tip stays as it was.
    ''' </summary>
    Private Sub GetBrokerName()
        Dim AllRecords As String
        Dim MyArray() As String

        AllRecords = pSearch4Record("Providers", "", "ProviderID", cboBrokerID.Text, "FmAccount-Broker")

        If AllRecords <> "" Then
            MyArray = Split(AllRecords, gFieldSeparator)
            ToolTip1.SetToolTip(cboBrokerID, MyArray(2))
        End If
    End Sub

    Private Sub lstAcctHolders_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstAcctHolders.TextChanged
        lstAcctHolders.BackColor = Nothing
    End Sub

    Private Sub btnRefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        RefreshAccountDataDisplay()
    End Sub
    ''' <summary>
    ''' The refresh flag is cleared only after the display is rebuilt.
    ''' </summary>
    Private Sub RefreshAccountDataDisplay()
        ' With no account chosen there is nothing to refresh.
        If cboAcctNum.Text <> "" Then AfterCboAcctNumSelectedValueChgeOrValidated()
        lblStatus.Text = "Ready"
        rePositionLblStatus()
        '' resets internal flag that a reverted tranaction requiring a refresh of the account datadisplay: 
        InvestMain.needToRefreshAccountDataDisplay = False
    End Sub

    Private Sub rePositionLblStatus()
        'keeps the status label, whose width follows its text, at the right end of the window
        Me.lblStatus.Location = New Point(Me.Width - Me.lblStatus.Width - 15, 9)
    End Sub

    Private Sub ContentsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ContentsToolStripMenuItem.Click
        ' An empty keyword with HelpNavigator.Find opens the help file's search view.
        Help.ShowHelp(Me, MyInvHelp.HelpNamespace, HelpNavigator.Find, "")
    End Sub

    Private Sub txtOpendate_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOpendate.TextChanged
        txtOpendate.BackColor = Color.White
    End Sub

    Private Sub txtMaturity_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMaturity.TextChanged
        txtMaturity.BackColor = Color.White
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        Dim frmAbout As New fmHelpAbout
        frmAbout.ShowDialog()
    End Sub

    ''' <summary>
    ''' The start of the program: the licence agreement until it is accepted, the login, which
    ''' chooses the database, the registration state, the broker and account lists and the menus,
    ''' the setup wizard while no broker or account is on file, and the print defaults.
    ''' </summary>
    Private Sub FmAccount_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim arrValidation() As String

        'field 15 of the Validation row is isAgreementSigned, which fmAgreement sets when it is accepted
        arrValidation = Split(pSearch4Record("validation", "", "ID", "1", "getAgreement"), gFieldSeparator)
        If UBound(arrValidation) < 15 OrElse arrValidation(15) <> "Yes" Then
            Dim frmAgreement As New fmAgreement
            frmAgreement.ShowDialog()
            'on "I Do Not Agree" fmAgreement exits the application, which disposes this form
            If Me.IsDisposed Then Exit Sub
        End If

        'the login chooses the database
        Dim frmLogin As New FmUsers
        frmLogin.Text = "Login"
        frmLogin.pnlNewUserLbl.Hide()
        frmLogin.pnlNewUsertxt.Hide()
        frmLogin.btnClose.Enabled = False
        frmLogin.ShowDialog()
        'Cancel, or a third failed login, disposes this form, which ends the program
        If Me.IsDisposed Then Exit Sub

        Call fillValidationInfoIntoArray()

        lblStatus.Text = sQuotePriceUpdtStat
        Call rePositionLblStatus()

        Call FillCboBrokerID("FmAccountLoad")
        Call FillCboAcctNum("FmAccountLoad")

        'no broker or no account on file yet: the initial setup wizard
        If pSearch4Record("Providers", "", "id", "1", "RecordCntOnly") = 0 Or pSearch4Record("Accounts", "", "id", "1", "RecordCntOnly") = 0 Then
            Dim frmSetupWizard As New fmAcctSetupWizard
            frmSetupWizard.ShowDialog()
            If gInitialAcctSetupSucceed = True Then
                Call FillCboBrokerID("AfterInitialSetup")
                Call FillCboAcctNum("AfterInitialSetup")
            End If
        End If

        'the menus follow what is on file now; with no broker the status says "No Account On File"
        Call EnableOrDisableMenuItems()

        'print defaults: the header lines are joined with the same separator as fmPrintSettings uses
        fieldDelim = gFieldSeparator
        nHdrFontSz = 12
        nColHdrFontSz = 9
        nBodyFontSz = 8
        nFtrFontSz = 7
        PrintDialog1.Document = PrintDocument1
        PageSetupDialog1.Document = PrintDocument1
        PrintPreviewDialog1.Document = PrintDocument1
    End Sub
    Private Sub fillValidationInfoIntoArray()
        'ID,ActCode,ActCodeValue,SetupFee,Maint_Fee,Processing_Fee_Rate,Transaction_Charge,Portfolio_Cnt_Max,
        'NewPort_Charge,Port_Name_End_Wth,CashDep_WD_End_Wth,AddPos_To_Port_End_Wth,PCSn,NumofTransaction,EnforceSecur,setupdate,maintenFeeLastDue

        Dim sSql As String
        Dim sPCSn As String
        Dim sRegPCSn As String

        'since the inputValidationCode form pass the info (the validation code, userName,company)to database Validation table
        'the information in the tale should be read into the program
        sSql = pSearch4Record("validation", "", "ID", "1", "getValidation")
        gArrValidation = Split(sSql, gFieldSeparator)
        'check if the computer is the same as the final registered computer
        'if not, enable the register submenu and the account number combo box
        sPCSn = pGetPCSn()
        'gArrValidation(12) is the PCSn filled by the validation code input in the DB Validation table
        sRegPCSn = gArrValidation(12)
        ' The comparison ignores case. Any mismatch, including an empty registered value, treats
        ' the copy as unregistered. The split record must have at least 14 fields, since indexes
        ' 12 and 13 are read.
        If sPCSn.ToLower <> sRegPCSn.ToLower Then
            gIsRegistered = False
            EnterValidationCodeToolStripMenuItem.Enabled = True
            'backendtrailDayLeftToNextInvoiceCalc depends on TransactionLimit, TransactionLimit depends on trial period if used unregistered.
            '*3: since a day can have a max of 3 transactions. 
            If IsNumeric(gArrValidation(13)) Then
                ' Each allowed trial day counts for three transactions, so a value of 30 in field
                ' 13 gives a limit of 90. The non-numeric fallback of 90 matches that 30-day case.
                gTransactionLimit = gArrValidation(13) * 3
            Else
                gTransactionLimit = 90 '90 is the cap if the gArrValidation(13) is corrupted. 
            End If
            ' The transaction count is read only on the unregistered path. On the registered path
            ' gTransactionRecCnts keeps whatever value it had.
            gTransactionRecCnts = pSearch4Record("Transactions", "", "id", "1", "RecordCntOnly") 'for unregistered version, only count once.
        Else
            'means it is registered 
            gIsRegistered = True
            EnterValidationCodeToolStripMenuItem.Enabled = False
            ' The registered path uses this large number so the trial limit never applies in
            ' practice.
            gTransactionLimit = 999999
        End If
    End Sub
    Private Sub EnableOrDisableMenuItems()
        Dim cnt As Integer
        Dim acctCnt As Integer
        'the Providers table provides both Custodian, brokerID
        cnt = pSearch4Record("Providers", "", "id", "1", "RecordCntOnly")
        acctCnt = pSearch4Record("Accounts", "", "id", "1", "RecordCntOnly")
        If cnt = 0 Then
            NewAccountToolStripMenuItem.Enabled = False
            ' The form activation logic reads gNewAcctMenuEnabled, so this flag must stay in step
            ' with the menu item.
            gNewAcctMenuEnabled = False 'the form activation event determines if the raidobutton Account Creation should be enabled 
            'based on the value of gNewAcctMenuEnabled, if the NewAccount menu is enabled/disabled based on the existence of provider
            lblStatus.Text = "No Account On File"
            rePositionLblStatus()
        Else
            NewAccountToolStripMenuItem.Enabled = True 'ok to cretae new accounts
            'if there is at least one provider, allow the user to create new account. If not, prevent it
            gNewAcctMenuEnabled = True
        End If
        If acctCnt = 0 Then
            CashDepositOrWithdrawalToolStripMenuItem.Enabled = False 'all these menu items are for transaction which requires 
            'the existence of account number
            PortfolioToolStripMenuItem.Enabled = False
        Else
            CashDepositOrWithdrawalToolStripMenuItem.Enabled = True 'all these menu items are for transaction which requires 
            'account number
            PortfolioToolStripMenuItem.Enabled = True
            lblAddNewPosition.Visible = True
        End If
    End Sub
    Private Sub UpdateValidationTbl4Agreement()
        Dim FieldNameList As String
        Dim FieldValueList As String
        'prepare update variables
        FieldNameList = "ID,isAgreementSigned,AgrmtSignedDt"
        ' The values are joined with "," and pUpdateRecordUsingStringFieldName splits on the same
        ' separator. No value may contain a comma. Now() is rendered in the current culture's date
        ' format and stored in a string-typed field.
        FieldValueList = "1" & "," & "Yes" & "," & Now()
        ' "n,s,s" gives one type per field, in the same order as FieldNameList.
        pUpdateRecordUsingStringFieldName("Validation", "n,s,s", FieldNameList, FieldValueList, "none", ",", "SingleRow")

    End Sub

    Private Sub EnterValidationCodeToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles EnterValidationCodeToolStripMenuItem.Click
        Dim frmValidationCode As New fmInputValidationCode
        frmValidationCode.ShowDialog()
    End Sub

    Private Function BackupOrRestoreDB(ByVal sMode As String) As String
        Dim ans As Long 'MsgBoxReturn, just for the sake of clarity
        Dim CurDir As String
        Dim sOrgTitle As String
        Dim sBackupPath As String ' user's current folder name + DBBackup. 
        Dim SrcFileName As String
        Dim DestFileName As String
        Dim ProgressInfo As String
        Dim DBBackupPath As String

        SrcFileName = ""
        DestFileName = ""
        ProgressInfo = ""
        DBBackupPath = ""
        Dim FileExist As Boolean
        FileExist = False
        Dim TmpStr As String
        TmpStr = ""
        sOrgTitle = Me.Text

        ' The backup folder sits under the process working directory, not under the executable's
        ' folder. A different working directory finds a different DBBackup.
        CurDir = My.Computer.FileSystem.CurrentDirectory
        Try
            ' FileExist ends up True only when the DBBackup folder already existed and already
            ' held dbName. Creating the folder here always means no earlier backup.
            If (My.Computer.FileSystem.DirectoryExists(CurDir & "\" & "DBBackup") = False) Then
                My.Computer.FileSystem.CreateDirectory(CurDir & "\" & "DBBackup")
                FileExist = False
            Else
                If My.Computer.FileSystem.FileExists(CurDir & "\" & "DBBackup" & "\" & dbName) Then
                    FileExist = True
                Else
                    FileExist = False
                End If
            End If
            If sMode = "Backup" Then
                ProgressInfo = "Backing up database, please wait..."
                SrcFileName = CurDir & "\" & dbName
                DestFileName = CurDir & "\" & "DBBackup" & "\" & dbName
                TmpStr = "The database is backed up."
            Else
                'if there is no backed file, exit the function
                If Not FileExist Then
                    ' A restore with no backup file returns before any prompt or copy.
                    BackupOrRestoreDB = "The source file " & CurDir & "\" & "DBBackup" & "\" & dbName & " is not found"
                    Exit Function
                Else
                    ProgressInfo = "Restoring database, please wait..."
                    SrcFileName = CurDir & "\" & "DBBackup" & "\" & dbName
                    DestFileName = CurDir & "\" & dbName
                    TmpStr = "The database is restored."
                End If
            End If

            If sMode = "Backup" Then
                If FileExist Then
                    ans = MsgBox("Are you sure to over-write " & DestFileName & " with" & vbCrLf & SrcFileName & "?", MsgBoxStyle.YesNo, "Warning")
                Else
                    ' A first backup copies without asking because nothing would be overwritten.
                    ans = MsgBoxResult.Yes
                End If
            Else
                ans = MsgBox("Are you sure to over-write " & DestFileName & " with" & vbCrLf & SrcFileName & "?", MsgBoxStyle.YesNo, "Warning")
            End If
            ' Any other answer goes on to the copy.
            If ans = MsgBoxResult.No Then
                BackupOrRestoreDB = "Operation aborted."
                Exit Function
            Else
                Me.Text = ProgressInfo
                ' The True argument overwrites the destination. A restore replaces the live
                ' database file.
                My.Computer.FileSystem.CopyFile(SrcFileName, DestFileName, True)
                Me.Text = sOrgTitle
            End If
        Catch ex As Exception
            TmpStr = "Operation aborted: " & ex.Message
            Me.Text = sOrgTitle
        End Try
        ' When CopyFile throws, the catch message replaces the success text.
        BackupOrRestoreDB = TmpStr
    End Function

    Private Sub BackupDatabaseToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BackupDatabaseToolStripMenuItem.Click
        Dim sTmp As String
        sTmp = BackupOrRestoreDB("Backup")
        MsgBox(sTmp, MsgBoxStyle.Information, "Backup Database")
    End Sub

    Private Sub RestoreDatabaseToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RestoreDatabaseToolStripMenuItem.Click
        Dim sTmp As String
        sTmp = BackupOrRestoreDB("Restore")
        ' Success is detected by the word "restored" in the message of BackupOrRestoreDB.
        ' Rewording that message would stop the close-and-reopen path.
        If sTmp.Contains("restored") Then
            MsgBox(sTmp & " You need to close and re-open the application.", MsgBoxStyle.Information, "Restore Database.")
            Me.Close()
        Else
            MsgBox(sTmp, MsgBoxStyle.Information, "Restore Database.")
        End If
    End Sub

    Private Sub FmAccount_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Dim ans As Long
        ans = MsgBox("Do you want to backup your database before exiting?", MsgBoxStyle.YesNo, "Backup Database?")
        If ans = MsgBoxResult.Yes Then
            Dim sTmp As String
            sTmp = BackupOrRestoreDB("Backup")
            ' Both branches show the same box. The test depends on the "backed up" wording set in
            ' BackupOrRestoreDB.
            If sTmp.Contains("backed up") Then
                MsgBox(sTmp, MsgBoxStyle.Information, "Backup Database.")
            Else
                MsgBox(sTmp, MsgBoxStyle.Information, "Backup Database.")
            End If
        End If

    End Sub

    Private Sub ResetEarningsYTDBalanceToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ResetEarningsYTDBalanceToolStripMenuItem.Click
        'reset all Earnings_YTD, Dividend_YTD, Interest_YTD, CapGain_YTD, Other_YTD at the beginning of the year anniversary
        'so that it will not accumulate growing year after year
        'which fields name should be reset to 0.00 in the table earningSummary
        'user should be warning about the task ahead and asked to verify. 
        Dim ans As Long
        ans = MsgBox("This procedure will reset all Earning YTD balance to 0 in the EarningsSummary Table. Are you sure to proceed?", MsgBoxStyle.YesNo, "Zero Out YTD Balance")
        If ans = MsgBoxResult.No Then
            MsgBox("Operation canceled", MsgBoxStyle.Information, "Information")
            Exit Sub
        End If

        'this is the faster way to reset the entire column (investor) to zero
        Dim Msg As String
        Msg = ""
        Dim FieldTypes As String
        Dim FieldList As String
        Dim FieldValueList As String
        FieldTypes = "s,s,s,s,s,s"
        ' FieldTypes, FieldList and FieldValueList line up position by position, six entries each.
        ' Adding or removing a column means changing all three.
        FieldList = "*,Interest_YTD,Dividend_YTD,CapGain_YTD,Other_YTD,TL_Earnings_YTD"
        FieldValueList = "*,0.00,0.00,0.00,0.00,0.00"
        'update command should have the field type, 
        Msg = pUpdateRecordUsingStringFieldName("EarningsSummary", FieldTypes, FieldList, FieldValueList, "|", ",", "SingleRow")
        MsgBox(Msg, MsgBoxStyle.Information, "Reset YTD To 0")
    End Sub

    Private Sub TabControl1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.Click
        ' Tabs 1 and 2 show position data only. Without radPosition checked, the tab control is
        ' forced back to tab 0.
        If radPosition.Checked = False AndAlso (TabControl1.SelectedIndex = 1 Or TabControl1.SelectedIndex = 2) Then
            MsgBox("No item to dispaly under this view")
            TabControl1.SelectedIndex = 0 ' display the Available Balance tabe
        End If
    End Sub

    Private Sub PrintDocument1_BeginPrint(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument1.BeginPrint

        ' The printing variables are reset and the environment set up before the formats are
        ' built. New StringFormat objects are created for every print job.
        ReSetPrintingVariables()
        PrintEnvSetup()
        'reset printing variables
        oStringFormat = New StringFormat
        ' Near alignment draws text from the left. Line alignment centres it vertically, and long
        ' text is cut with an ellipsis.
        oStringFormat.Alignment = StringAlignment.Near
        oStringFormat.LineAlignment = StringAlignment.Center
        oStringFormat.Trimming = StringTrimming.EllipsisCharacter

        oStringFormatN = New StringFormat
        ' Far alignment draws from the right edge, with the same centring and ellipsis trimming.
        oStringFormatN.Alignment = StringAlignment.Far
        oStringFormatN.LineAlignment = StringAlignment.Center
        oStringFormatN.Trimming = StringTrimming.EllipsisCharacter


    End Sub

End Class
