''' <summary>
''' The main window's menu items, buttons and links that had no method: each is clicked as the user
''' would (its Click raised, so the handler its Handles clause joins runs), on databases made from
''' the shipped schema, and the test looks at what the job leaves in the database or the window.
''' </summary>
Public Class MainMenuTests

    Private Shared Sub Click(ByVal item As Object)
        ' OnClick is the protected method that raises Click, so calling it runs every handler a
        ' Handles clause joins, as a real click does. The parameter-type array selects the
        ' overload taking EventArgs, and the lookup works on menu items, buttons and labels alike.
        item.GetType().GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance, Nothing, {GetType(EventArgs)}, Nothing) _
            .Invoke(item, {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Broker BRK1 and its account ACC1 (two holders) on file, in a trial copy as
    ''' fillValidationInfoIntoArray sets one up; ACC1 chosen in the main window when asked.
    ''' </summary>
    Private Shared Function MainWindow(ByVal showAcc1 As Boolean) As FmAccount
        ' The globals are reset on every call so no test inherits another's trial count. With 0
        ' recorded against a limit of 90, pInsertRecord accepts the rows below.
        gIsRegistered = False
        gTransactionLimit = 90
        gTransactionRecCnts = 0
        sQuotePriceUpdtStat = "skip"
        needToRefreshAccountDataDisplay = False
        ' ACC1 refers to BRK1 by BrokerNum, so the provider goes in first.
        pInsertRecord("Insert Into Providers ([ProviderID],[Provider],[Category]) Values ('BRK1','Broker One','Broker')")
        ' Holders is stored as one |-joined text holding the two names the window lists.
        ' Investment 1000 and CashBalance 500 are the figures the cash and earnings tests compute
        ' from.
        pInsertRecord("Insert Into Accounts ([AcctNum],[Account],[AcctDesc],[BrokerNum],[Category],[Type],[IsTaxableAcct],[Holders],[OpenDate],[Maturity]," &
                      "[Investment],[Accum_Earnings],[Charges],[WithDraw],[CashBalance]) Values ('ACC1','111-222','Old desc','BRK1','Broker Account'," &
                      "'Broker Account','Yes','John Doe|Mary Doe','1/2/2015','9/9/9999',1000.00,0.00,0.00,0.00,500.00)")
        Dim f As New FmAccount()
        If showAcc1 Then
            ' The lists are filled directly rather than loaded, with * first, as the main window
            ' holds it.
            f.cboBrokerID.Items.Add("BRK1")
            f.cboAcctNum.Items.AddRange({"*", "ACC1"})
            ' Choosing index 1, ACC1, runs the window's selection handling, which loads the
            ' account and its rows into the window.
            f.cboAcctNum.SelectedIndex = 1
        End If
        Return f
    End Function

    Private Shared Function Transaction(ByVal sAction As String, ByVal sDate As String, ByVal sAmount As String) As String
        ' Only the action, date and amount vary; every row is 10 AAPL shares at 50.00 in ACC1 at
        ' BRK1.
        Return "Insert Into Transactions ([Symbol],[TransactionDesc],[Category],[Type],[Action],[TransactionDate],[Unit],[UnitPrice],[Quantity]," &
               "[NetAmount],[Fee],[AcctNum],[BrokerNum],[isTaxable]) Values ('AAPL','Apple','Equity','Stock','" & sAction & "','" & sDate &
               "','Share','50.00','10.00','" & sAmount & "','0.00','ACC1','BRK1','Yes')"
    End Function

    Private Shared Function GridRows(ByVal f As FmAccount) As Integer
        ' The grid is bound to a DataView, so this counts the rows it shows after any filter.
        Return CType(f.dgvMain.DataSource, DataView).Count
    End Function

    <Fact>
    Public Sub NewAccount_IsSavedAndListed()
        Using db As New TestDb(), f = MainWindow(False)
            ' db.Act queues one action per window in the order the windows open. The first fills
            ' fmAccountJr and saves; the second answers the saved message.
            db.Act(Sub(w)
                       Dim j = CType(w, fmAccountJr)
                       j.txtAccountNum.Text = "NEW1"
                       j.txtAccount.Text = "333-444"
                       j.txtAcctDesc.Text = "New account"
                       ' Index 0 is BRK1, the only provider on file.
                       j.cboBrokerID.SelectedIndex = 0
                       j.lstAcctHolders.Items.Add("Ann Lee")
                       j.txtOpendate.Text = "5/6/2016"
                       TestDb.Press("Save and Exit")(w)
                   End Sub,
                   TestDb.Press("OK"))
            Click(f.NewAccountToolStripMenuItem)

            ' Each window or message shown is recorded as its caption, a colon, and its text.
            Assert.Contains(db.Seen, Function(s) s.StartsWith("Account Information: "))
            Assert.Contains("Saving Account Information: Record Saved", db.Seen)
            ' A single holder is stored with no separator.
            Assert.Equal("333-444|New account|BRK1|Ann Lee", db.Query("Select Account, AcctDesc, BrokerNum, Holders From Accounts Where AcctNum='NEW1'") _
                         .Rows.Cast(Of DataRow)().Select(Function(r) String.Join("|", r.ItemArray)).Single())
            ' The main window's account list is refreshed with the new number.
            Assert.Contains("NEW1", f.cboAcctNum.Items.Cast(Of Object)().Select(Function(o) o.ToString()))
        End Using

        ' The "Add New Account" link opens the same form.
        Using db As New TestDb(), f = MainWindow(False)
            ' Closing without saving asks for confirmation, which is answered Yes.
            db.Act(TestDb.Press("Close"), TestDb.Press("Yes"))
            Click(f.lblAddNewAcct)
            Assert.StartsWith("Account Information: ", db.Seen.First())
            ' Only the ACC1 that MainWindow put on file remains.
            Assert.Equal(1L, db.Scalar("Select Count(*) From Accounts"))
        End Using
    End Sub

    <Fact>
    Public Sub ProviderProfile_AddsBrokerAndBankWithTheirCategories()
        Using db As New TestDb(), f = MainWindow(False)
            ' Without a full name the broker is marked and not saved; with one it is.
            Dim emptyName As Drawing.Color
            ' With only the ID typed, Save marks the empty full name and keeps the form open, so
            ' the next queued action runs on the same form.
            db.Type(Of fmProviderII)(Sub(p) p.txtBroker.Text = "BRK2", "Save")
            db.Type(Of fmProviderII)(Sub(p)
                                         ' The color is read before the name is filled, while the
                                         ' field is still marked.
                                         emptyName = p.txtDesc.BackColor
                                         p.txtDesc.Text = "Broker Two"
                                     End Sub, "Save")
            ' OK answers the message that follows a successful save.
            db.Answer("OK")
            Click(f.NewBrokerServiceProviderToolStripMenuItem)
            Assert.Equal(Drawing.Color.Yellow, emptyName)

            db.Type(Of fmProviderII)(Sub(p)
                                         p.txtBroker.Text = "BNK1"
                                         p.txtDesc.Text = "Bank One"
                                         p.chkBank.Checked = True
                                     End Sub, "Save")
            db.Answer("OK")
            Click(f.NewBrokerServiceProviderToolStripMenuItem)

            ' Exactly two saves succeeded: BRK2 and BNK1.
            Assert.Equal(2L, db.Seen.LongCount(Function(s) s = "Saving Account Information: Record Saved"))
            ' The category follows the bank box: unchecked gives Investment Broker, checked gives
            ' Bank. BRK1 keeps the Broker that MainWindow wrote.
            Assert.Equal({"BRK1|Broker One|Broker", "BRK2|Broker Two|Investment Broker", "BNK1|Bank One|Bank"},
                         db.Query("Select ProviderID, Provider, Category From Providers Order By ID") _
                         .Rows.Cast(Of DataRow)().Select(Function(r) String.Join("|", r.ItemArray)))
            ' The main window's broker list is reloaded from the table in sorted order, so BNK1
            ' comes before BRK1.
            Assert.Equal({"BNK1", "BRK1", "BRK2"}, f.cboBrokerID.Items.Cast(Of String)())
        End Using
    End Sub

    <Fact>
    Public Sub CashTransactions_ChangeTheAccountBalances()
        Using db As New TestDb(), f = MainWindow(False)
            ' entry builds the action for one cash window: ACC1, the action, the same text as the
            ' description, a date and the amount, then Save.
            Dim entry = Function(action As String, amount As String) As Action(Of Form)
                            Return Sub(w)
                                       Dim c = CType(w, FmCashTransaction)
                                       c.cboAcctNum.SelectedIndex = 0
                                       c.cboAction.SelectedItem = action
                                       c.txtDesc.Text = action
                                       c.mtxtDate.Text = "6/1/2016"
                                       c.txtAmt.Text = amount
                                       TestDb.Press("Save")(w)
                                   End Sub
                        End Function
            Dim emptyAmount As Drawing.Color
            ' The first Save has no amount, so it is refused and the amount box is marked. The
            ' second action, on the same window, reads that color and saves a 100 deposit; the
            ' third closes the window.
            db.Act(entry("Deposit", ""),
                   Sub(w)
                       emptyAmount = CType(w, FmCashTransaction).txtAmt.BackColor
                       entry("Deposit", "100")(w)
                   End Sub,
                   TestDb.Press("Close"))
            Click(f.CashDepositOrWithdrawalToolStripMenuItem)
            ' Chosen again after a save, the account is not reloaded (its broker stays empty): each entry opens the window anew.
            db.Act(entry("Withdraw", "30"), TestDb.Press("Close"))
            Click(f.CashDepositOrWithdrawalToolStripMenuItem)
            db.Act(entry("Charge - Serivce Charge", "5"), TestDb.Press("Close"))
            Click(f.CashDepositOrWithdrawalToolStripMenuItem)

            Assert.Equal(Drawing.Color.Yellow, emptyAmount)
            ' Investment is 1070 = 1000 + 100 − 30, WithDraw is 30, Charges is 5, and CashBalance
            ' is 565 = 500 + 100 − 30 − 5. A withdrawal lowers both the investment and the cash; a
            ' charge lowers only the cash.
            Assert.Equal("1070|30|5|565", String.Join("|", db.Query("Select Investment, WithDraw, Charges, CashBalance From Accounts").Rows(0).ItemArray))
            ' Each entry is written as a Cash transaction carrying the account's broker.
            Assert.Equal({"Deposit|100|Cash|ACC1|BRK1", "Withdraw|30|Cash|ACC1|BRK1", "Charge - Serivce Charge|5|Cash|ACC1|BRK1"},
                         db.Query("Select Action, NetAmount, Category, AcctNum, BrokerNum From Transactions Order By ID") _
                         .Rows.Cast(Of DataRow)().Select(Function(r) String.Join("|", r.ItemArray)))
        End Using
    End Sub

    <Fact>
    Public Sub AccountHolders_AreAddedAndRemovedInTheList()
        Using db As New TestDb(), f = MainWindow(True)
            ' The holder prompt is a window with one text box, and the second action answers the
            ' message that follows it.
            db.Act(Sub(w)
                       w.Controls.OfType(Of TextBox)().Single().Text = "Ann Lee"
                       TestDb.Press("OK")(w)
                   End Sub,
                   TestDb.Press("OK"))
            ' Before the click the list shows the two names split from the stored Holders text.
            Assert.Equal({"John Doe", "Mary Doe"}, f.lstAcctHolders.Items.Cast(Of String)())

            Click(f.lblAdd)
            ' The new holder is appended after the existing two.
            Assert.Equal({"John Doe", "Mary Doe", "Ann Lee"}, f.lstAcctHolders.Items.Cast(Of String)())

            ' Nothing chosen: the user is asked to choose.
            f.lstAcctHolders.SelectedIndex = -1
            ' With nothing selected, a message asks for a choice and the list keeps all three
            ' names.
            Click(f.lblRemovingAcctHldr)
            Assert.Contains("Removing Account Holder...: Please select an item to delete", db.Seen)
            Assert.Equal(3, f.lstAcctHolders.Items.Count)

            f.lstAcctHolders.SelectedIndex = 0
            Click(f.lblRemovingAcctHldr)
            ' The selected first name is removed, and the rest keep their order.
            Assert.Equal({"Mary Doe", "Ann Lee"}, f.lstAcctHolders.Items.Cast(Of String)())
        End Using
    End Sub

    <Fact>
    Public Sub UpdateAccount_SavesTheCheckedEdits()
        Using db As New TestDb(), f = MainWindow(True)
            ' An empty description and no holder are marked, and nothing is saved.
            f.txtAcctDesc.Text = ""
            f.lstAcctHolders.Items.Clear()
            ' One click checks both the empty description and the empty holder list, and marks
            ' both yellow.
            Click(f.btnUpdate)
            Assert.Equal(Drawing.Color.Yellow, f.txtAcctDesc.BackColor)
            Assert.Equal(Drawing.Color.Yellow, f.lstAcctHolders.BackColor)
            ' The refused update left the stored description unchanged.
            Assert.Equal("Old desc", db.Scalar("Select AcctDesc From Accounts Where AcctNum='ACC1'"))

            f.txtAcctDesc.Text = "Family savings"
            f.lstAcctHolders.Items.AddRange({"Mary Doe", "Ann Lee"})
            ' Marking the account as a pension account saves IsTaxableAcct as No.
            f.chkItsPensionAcct.Checked = True
            db.Answer("OK")
            Click(f.btnUpdate)

            ' Only one message appears, the save confirmation, answered with OK.
            Assert.Equal({"Saving Account Information: Record Saved"}, db.Seen)
            ' The holders are stored joined by |, so the joined row shows them between the broker
            ' and the tax flag.
            Assert.Equal("111-222|Family savings|BRK1|Mary Doe|Ann Lee|No", db.Query("Select Account, AcctDesc, BrokerNum, Holders, IsTaxableAcct From Accounts") _
                         .Rows.Cast(Of DataRow)().Select(Function(r) String.Join("|", r.ItemArray)).Single())
            ' The window shows the account as saved.
            Assert.Equal("Family savings", f.txtAcctDesc.Text)
            ' The holder list keeps the order in which the names were added.
            Assert.Equal({"Mary Doe", "Ann Lee"}, f.lstAcctHolders.Items.Cast(Of String)())
        End Using
    End Sub

    <Fact>
    Public Sub Submit_LoadsEachViewWithItsSummary()
        Using db As New TestDb()
            ' The trial globals are set here because these inserts run before MainWindow, which
            ' sets them too; the data must be on file before ACC1 is selected.
            gIsRegistered = False
            gTransactionLimit = 90
            pInsertRecord("Insert Into Positions ([Symbol],[Desc],[DatePurchased],[Unit],[Purchase_Price],[Purchased_QTY],[Balance],[Quote_Price],[Market_Value]," &
                          "[AcctNum],[BrokerNum],[isTaxable],[PositionType]) Values ('AAPL','Apple','3/4/2015','Share','50.00','10.00','10.00','55.00','550.00','ACC1','BRK1','Yes','Long')")
            pInsertRecord("Insert Into Profiles ([Symbol],[Desc],[Category],[CapSize],[Characteristic],[Type],[Beg_Yr_Price],[Cur_Price],[PE_T12],[PE_Next_Yr]) " &
                          "Values ('AAPL','Apple','Equity','Big Cap','Growth','Stock','40.00','60.00','0.00','0.00')")
            pInsertRecord(Transaction("Buy", "3/4/2015", "500.00"))
            pInsertRecord(Transaction("Dividend", "6/1/2015", "20.00"))
            pInsertRecord("Insert Into EarningsSummary ([Symbol],[MyID],[Desc],[AcctNum],[BrokerNum],[Interest_YTD],[Dividend_YTD],[CapGain_YTD],[Other_YTD]," &
                          "[TL_Earnings_YTD],[ReInvested],[UnReInvested],[Accum_Earnings],[isTaxable],[isAutoReinvested],[TaxYear]) " &
                          "Values ('AAPL','1','Apple','ACC1','BRK1','0.00','20.00','0.00','0.00','20.00','0.00','20.00','20.00','Yes','No','2015')")
            pInsertRecord("Insert Into Profits ([Symbol],[Desc],[DtBought],[DtSold],[SalesAmt],[Cost],[PL],[PLpct],[DaysHeld],[AcctNum],[BrokerNum],[isTaxable],[TaxYear],[PositionType]) " &
                          "Values ('MSFT','Microsoft','1/5/2015','2/5/2015','300.00','250.00','50.00','0.2','31','ACC1','BRK1','Yes','2015','Long')")
            Using f = MainWindow(True)
                ' Choosing the account shows its positions, priced from the profile.
                Assert.Equal(1, GridRows(f))
                ' The market value is priced from the profile: 10 shares × Cur_Price 60.00 =
                ' 600.00, not the stored 550.00.
                Assert.Equal("600.00", f.txtTLMVAmt.Text)

                f.radTransaction.Checked = True
                ' The Transaction view lists both AAPL rows.
                Click(f.btnSubmit)
                Assert.Equal(2, GridRows(f))
                ' 500.00 is the sum of the buys only; the 20.00 dividend is shown as earned.
                Assert.Equal("500.00", f.txtTLMVAmt.Text)   ' buys
                Assert.Equal("20.00", f.txtTLFix.Text)      ' earned
                ' Submit is disabled once the view is loaded.
                Assert.False(f.btnSubmit.Enabled)

                ' One day: a date that is not one is marked and the grid stays; a real one filters.
                f.radOneDay.Checked = True
                f.txtDate1.Text = "13/45/2015"
                Click(f.btnSubmit)
                ' 13/45/2015 is not a date, so the box turns coral and the two rows stay on
                ' screen.
                Assert.Equal(Drawing.Color.Coral, f.txtDate1.BackColor)
                Assert.Equal(2, GridRows(f))
                f.txtDate1.Text = "6/1/2015"
                Click(f.btnSubmit)
                ' Only the 6/1/2015 dividend falls on that day.
                Assert.Equal(1, GridRows(f))
                ' The same day typed day first, as a British user writes 1 June.
                TestDb.InCulture("en-GB", Sub()
                                              ' Under en-GB, "01/06/2015" is read day first as 1
                                              ' June, giving the same dividend row.
                                              f.txtDate1.Text = "01/06/2015"
                                              Click(f.btnSubmit)
                                          End Sub)
                Assert.Equal(1, GridRows(f))

                f.radEarnings.Checked = True
                Click(f.btnSubmit)
                Assert.Equal(1, GridRows(f))
                ' The Earnings view totals TL_Earnings_YTD, the 20.00 of the one summary row, and
                ' renames the tab.
                Assert.Equal("20.00", f.txtOther.Text)     ' TL earnings YTD
                Assert.Equal("Earnings", f.TabPage1.Text)

                f.radPL.Checked = True
                Click(f.btnSubmit)
                ' The SalesAmt column shows that the grid was rebound to the Profits table.
                Assert.True(f.dgvMain.Columns.Contains("SalesAmt"))
                Assert.Equal(1, GridRows(f))
                Assert.Equal("Profits", f.TabPage1.Text)

                f.radPosition.Checked = True
                Click(f.btnSubmit)
                Assert.True(f.dgvMain.Columns.Contains("Market_Value"))
                ' Back on Positions, the total is again 10 × 60.00.
                Assert.Equal("600.00", f.txtTLMVAmt.Text)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub ArchiveThenPurgeTransactions()
        Using db As New TestDb(), f = MainWindow(False)
            ' One transaction falls before the 1/1/2016 cutoff and one after it.
            pInsertRecord(Transaction("Buy", "1/15/2014", "500.00"))
            pInsertRecord(Transaction("Sell", "6/1/2020", "700.00"))
            ' The same choice serves both menus: rows older than 1/1/2016, then Go.
            Dim olderThan2016 As Action(Of Form) =
                Sub(w)
                    Dim a = CType(w, fmArchiveOrDeleteRecords)
                    a.radOlderThan.Checked = True
                    a.txtDateOlderThan.Text = "1/1/2016"
                    TestDb.Press("Go")(w)
                End Sub

            ' The queued actions run on the archive form, then on the result message, then press
            ' the form's Close.
            db.Act(olderThan2016, TestDb.Press("OK"), TestDb.Press("Close"))
            Click(f.ArchiveTransactionRecordsToolStripMenuItem)
            Assert.Contains("myInvestments: The operation competed successfully.", db.Seen)
            ' Archiving moved the 2014 Buy into TransactionHist and left the 2020 Sell in
            ' Transactions.
            Assert.Equal("Sell", db.Scalar("Select Group_Concat([Action]) From Transactions"))
            Assert.Equal("Buy", db.Scalar("Select Group_Concat([Action]) From TransactionHist"))

            Dim archiveChoices As Boolean = True
            db.Act(Sub(w)
                       Dim a = CType(w, fmArchiveOrDeleteRecords)
                       ' archiveChoices stays True if either archive option is enabled or Delete
                       ' Only is not checked. The assertion below therefore needs both archive
                       ' options disabled and Delete Only checked.
                       archiveChoices = a.radArchiveOnly.Enabled Or a.radArchiveAndDelete.Enabled Or Not a.radDeleteOnly.Checked
                       olderThan2016(w)
                   End Sub, TestDb.Press("OK"), TestDb.Press("Close"))
            Click(f.PurgeTransactionHistoryToolStripMenuItem)
            Assert.False(archiveChoices)
            ' The purge emptied the history and left current transactions alone.
            Assert.Equal(0L, db.Scalar("Select Count(*) From TransactionHist"))
            Assert.Equal("Sell", db.Scalar("Select Group_Concat([Action]) From Transactions"))
        End Using
    End Sub

    <Fact>
    Public Sub CompactDatabase_ShrinksTheDatabase()
        Using db As New TestDb(), f = MainWindow(False)
            db.Query("Create Table Filler (x Text)")
            ' 2000 rows of 500 random bytes in hex (about 1000 characters each, roughly 2 MB) are
            ' written and then dropped, leaving free pages for the compaction to reclaim.
            db.Query("With Recursive n(i) As (Select 1 Union All Select i + 1 From n Where i < 2000) Insert Into Filler Select hex(randomblob(500)) From n")
            db.Query("Drop Table Filler")
            Dim dbFile = Path.Combine(db.Folder, dbName)
            Dim before = New FileInfo(dbFile).Length

            db.Answer("OK")
            Click(f.CompactDatabaseToolStripMenuItem)

            Assert.Equal({"Compact and Repair Database: The Database Compacted Successfully."}, db.Seen)
            ' The file ends at under a tenth of its earlier size, and the account row survives.
            Assert.True(New FileInfo(dbFile).Length < before \ 10)
            Assert.Equal("Old desc", db.Scalar("Select AcctDesc From Accounts"))
        End Using
    End Sub

    <Fact>
    Public Sub ViewImportLog_ShowsTheSavedLog()
        Using db As New TestDb(), f = MainWindow(False)
            ' Nothing imported yet.
            db.Answer("OK")
            ' Before any import the skipped-data file does not exist, and a message says so.
            Click(f.ViewSkippedDataFileToolStripMenuItem)
            Assert.Contains("is not found", db.Seen.Single())

            ' The log is written where the import form keeps it: under gDBLocation, with its
            ' kImportLogFile name.
            File.WriteAllText(gDBLocation & fmImportTextToDB.kImportLogFile, "Account: ACC1" & vbCrLf & "----- Data import in progress -----" & vbCrLf)
            ' Seen is cleared so that Single below sees only the log viewer's message.
            db.Seen.Clear()
            db.Answer()
            Click(f.ViewImportLogFileToolStripMenuItem)
            ' The viewer shows the whole log text in one message titled with its caption.
            Assert.StartsWith("View Data Import Log File: ", db.Seen.Single())
            Assert.Contains("Account: ACC1", db.Seen.Single())
            Assert.Contains("----- Data import in progress -----", db.Seen.Single())
        End Using
    End Sub

    ''' <summary>The user leaves one box for another, so the first one's Validated runs.</summary>
    Private Shared Sub Leave(ByVal box As Control, ByVal nextBox As Control)
        ' Moving focus from one box to the next runs the first box's Validating and Validated, as
        ' leaving it by hand does.
        box.Focus()
        nextBox.Focus()
    End Sub

    <Fact>
    Public Sub ManageEarnings_EarningsThenTheirReinvestment()
        Using db As New TestDb(), f = MainWindow(True)
            ' VFIAX has a profile priced at 85.00 but no position in ACC1.
            pInsertRecord("Insert Into Profiles ([Symbol],[Desc],[Category],[CapSize],[Characteristic],[Type],[Cur_Price]) " &
                          "Values ('VFIAX','Index fund','Equity','Big Cap','Growth','Mutual Fund','85.00')")
            Dim rows = Function(sql As String) db.Query(sql).Rows.Cast(Of DataRow)().Select(Function(r) String.Join("|", r.ItemArray))
            ' earn enters one earning: the type, the amount, a leave so the amount's validation
            ' runs, then Calculate and Save.
            Dim earn = Sub(e As FmIncomeReInvest, type As String, amount As String)
                           e.cboType.SelectedItem = type
                           e.txtAmt.Text = amount
                           Leave(e.txtAmt, e.txtDesc)
                           e.btnCalculate.PerformClick()
                           e.btnSave.PerformClick()
                       End Sub
            Dim cashAfterEarnings As Object = Nothing
            Dim updateOffered As Boolean = True
            ' ACC1 holds no VFIAX: the symbol is typed and the warning answered.
            db.Act(Sub(w)
                       Dim e = CType(w, FmIncomeReInvest)
                       e.cboAcctNum.SelectedItem = "ACC1"
                       e.chkEarningsReinvested.Checked = True
                       e.cboSymbol.Text = "vfiax"
                       Leave(e.cboSymbol, e.txtDesc)
                   End Sub,
                   TestDb.Press("OK"),
                   Sub(w)
                       Dim e = CType(w, FmIncomeReInvest)
                       ' Calculated, then saved with a date that is not one: no row, and Update is not offered.
                       e.cboType.SelectedItem = "Interest"
                       e.txtAmt.Text = "12.5"
                       Leave(e.txtAmt, e.txtDesc)
                       e.btnCalculate.PerformClick()
                       ' The filled-in date is kept so it can be restored after the invalid one.
                       Dim typedDate = e.txtDate.Text
                       e.txtDate.Text = "13/45/2016"
                       e.btnSave.PerformClick()
                       ' A save with an invalid date writes nothing and leaves Update disabled.
                       updateOffered = e.btnUpdate.Enabled
                       e.txtDate.Text = typedDate
                       e.btnSave.PerformClick()
                       earn(e, "Dividend", "30")
                       ' Update applies the two saved earnings to the account.
                       e.btnUpdate.PerformClick()
                       ' The cash is read between the steps: 500 + 12.50 + 30 = 542.50.
                       cashAfterEarnings = db.Scalar("Select CashBalance From Accounts")
                       ' The 42.50 yet to reinvest, at 8.50 a share.
                       e.cboType.SelectedItem = "ReInvested"
                       ' The 42.50 earned buys 42.50 / 8.50 = 5 shares.
                       e.txtShrPrice.Text = "8.5"
                       Leave(e.txtShrPrice, e.txtDesc)
                       e.cboCategory.SelectedItem = "Equity"
                       e.cboSubCat.SelectedItem = "Mutual Fund"
                       e.btnCalculate.PerformClick()
                       e.btnSave.PerformClick()
                       ' Update applies the reinvestment: the cash goes back to 500 and a VFIAX
                       ' position is opened.
                       e.btnUpdate.PerformClick()
                       e.btnClose.PerformClick()
                   End Sub)
            Click(f.ManageEarningsToolStripMenuItem)

            ' The warning shows the symbol in upper case.
            Assert.Contains(db.Seen, Function(s) s.StartsWith("myInvestments: You have no position on this symbol: VFIAX under account ACC1"))
            Assert.False(updateOffered)
            Assert.Equal(542.5, cashAfterEarnings)
            ' There is one summary row for ACC1: 12.5 + 30 = 42.5 in total, all reinvested, with
            ' nothing left to reinvest.
            Assert.Equal({"ACC1EARNINGS|12.5|30|42.5|42.5|0|42.5|Yes"},
                         rows("Select MyID, Interest_YTD, Dividend_YTD, TL_Earnings_YTD, ReInvested, UnReInvested, Accum_Earnings, isAutoReinvested From EarningsSummary"))
            ' Earnings are saved as dollar amounts with a quantity of 1, and the reinvestment as 5
            ' shares at 8.5.
            Assert.Equal({"Interest|Earned|Dollar|12.5|1|12.5|Earnings", "Dividend|Earned|Dollar|30|1|30|Earnings", "ReInvested|ReInvested|Share|5|8.5|42.5|Equity"},
                         rows("Select [Type], [Action], Unit, Quantity, UnitPrice, NetAmount, Category From Transactions Order By ID"))
            Assert.Equal({"500|42.5"}, rows("Select CashBalance, Accum_Earnings From Accounts"))
            ' The reinvestment becomes a long VFIAX lot of 5 shares, valued at its 8.5 cost, for
            ' 42.5.
            Assert.Equal({"VFIAX|Long|5|5|8.5|42.5"}, rows("Select Symbol, PositionType, Purchased_QTY, Balance, Purchase_Price, Market_Value From Positions"))
            ' The main window, refreshed, lists the new position.
            Assert.Equal(1, GridRows(f))
        End Using
    End Sub

    <Fact>
    Public Sub ManageStockProfile_SavedByHandThenEdited()
        Using db As New TestDb(), f = MainWindow(False)
            ' The table the first login makes; no quote comes from the Internet here.
            db.Query("Create Table Russell3000 (ID Integer Primary Key Autoincrement, Symbol Text, Description Text, Category Text, " &
                     "CapSize Text, Characteristic Text, [Type] Text, Beg_Yr_Price Text, Cur_Price Text, Sector Text, Source Text)", "myInvSys.mdb")
            ' rows reads the Profiles fields the form fills, as one |-joined string per row.
            Dim rows = Function() db.Query("Select Symbol, [Desc], Category, CapSize, Characteristic, [Type], Cur_Price From Profiles") _
                                    .Rows.Cast(Of DataRow)().Select(Function(r) String.Join("|", r.ItemArray)).ToArray()
            Dim atZeroPrice As String() = Nothing, saved As String() = Nothing
            Dim zeroPriceColor As Drawing.Color
            Dim steps As Action(Of Form) = Nothing
            ' steps is declared first so that the lambda can queue itself again.
            steps = Sub(w)
                        Dim p = CType(w, FmInvestmentObjectProfile)
                        ' The symbol box opens a few seconds after the form.
                        If Not p.cboSymbol.Enabled Then db.Act(steps) : Return
                        p.cboSymbol.Text = "ibm"
                        ' Leaving the box looks the symbol up. IBM is not on file, so the form
                        ' says so and carries on with the symbol in upper case.
                        Leave(p.cboSymbol, p.txtDesc)
                        p.txtDesc.Text = "International Business Machines"
                        p.cboCategory.SelectedItem = "Equity"
                        p.cboCapSize.SelectedItem = "Big Cap"
                        p.cboCharacteristic.SelectedItem = "Value"
                        p.cboType.SelectedItem = "Stock"
                        ' With no price, the first Update saves nothing and marks the price box
                        ' yellow.
                        p.btnUpdate.PerformClick()
                        atZeroPrice = rows()
                        zeroPriceColor = p.txtPriceCyr.BackColor
                        p.txtPriceCyr.Text = "120.5"
                        ' With a price, the profile is saved under IBM.
                        p.btnUpdate.PerformClick()
                        saved = rows()
                        ' Typed again, the symbol is on file and its profile is edited.
                        p.cboSymbol.Text = "ibm"
                        Leave(p.cboSymbol, p.txtDesc)
                        p.txtDesc.Text = "IBM Corp"
                        p.cboCharacteristic.SelectedItem = "Growth"
                        p.txtPriceCyr.Text = "131.25"
                        ' The second Update edits the existing IBM row rather than adding one, as
                        ' the single row at the end shows.
                        p.btnUpdate.PerformClick()
                        p.btnClose.PerformClick()
                    End Sub
            db.Act(steps)
            Click(f.WatchListToolStripMenuItem)

            Assert.Contains("Get Stock Quote: IBM is not on file. It will try to retrieve the quote information from the Internet", db.Seen)
            Assert.Empty(atZeroPrice)
            Assert.Equal(Drawing.Color.Yellow, zeroPriceColor)
            Assert.Equal({"IBM|International Business Machines|Equity|Big Cap|Value|Stock|120.5"}, saved)
            Assert.Equal({"IBM|IBM Corp|Equity|Big Cap|Growth|Stock|131.25"}, rows())
        End Using
    End Sub

    <Fact>
    Public Sub Openers_ReachTheirForms()
        Using db As New TestDb(), f = MainWindow(True)
            db.Answer()
            ' Each click opens a form, and the loop below checks only that its caption was
            ' recorded.
            Click(f.WatchListToolStripMenuItem)
            Click(f.lblAddNewPosition)
            Click(f.btnAddCash)
            Click(f.ImportDataFromBrToolStripMenuItem)
            For Each caption In {"Stock/Fund Profile: ", "Manage Your Position: ", "Cash Deposit or Withdrawal: ", "Import Data From Text File: "}
                Assert.Contains(db.Seen, Function(s) s.StartsWith(caption))
            Next
        End Using
    End Sub

    ''' <summary>Types the symbol, presses the button, enters the trade and saves it, as the user does in the position form.</summary>
    Private Shared Sub Trade(ByVal p As FmPosition, ByVal button As Button, ByVal price As String, ByVal fee As String, ByVal shares As String)
        p.cboSymbol.Text = "IBM"
        Leave(p.cboSymbol, p.txtDesc)
        ' When the form shows the buy choice, Long is picked and confirmed before the trade button
        ' is pressed.
        If p.grpBuyChoice.Visible Then
            p.radBuyLong.Checked = True
            p.btnOK.PerformClick()
        End If
        button.PerformClick()
        p.txtPrice.Text = price
        p.txtFee.Text = fee
        p.txtShares.Text = shares
        ' Leaving the shares box runs its validation, which decides whether Update is enabled.
        Leave(p.txtShares, p.txtDesc)
        p.btnUpdate.PerformClick()
    End Sub

    <Fact>
    Public Sub PortfolioEntry_BuyBuyMoreAndSellPartOfALot()
        Using db As New TestDb(), f = MainWindow(False)
            pInsertRecord("Insert Into Profiles ([Symbol],[Desc],[Category],[CapSize],[Characteristic],[Type],[Beg_Yr_Price],[Cur_Price],[PE_T12],[PE_Next_Yr]) " &
                          "Values ('IBM','Intl Business Machines','Equity','Big Cap','Value','Stock','150.00','155.00','0.00','0.00')")
            Dim emptySharesRefused As Boolean
            db.Act(Sub(w)
                       Dim p = CType(w, FmPosition)
                       p.cboAcctNum.SelectedIndex = 0
                       ' 10 shares at 100 plus a fee of 5 cost 1005, stored as 100.5 a share.
                       Trade(p, p.btnBuyMore, "100", "5", "10")
                       ' 5 more at 110 with no fee, 550 in all, are kept as a second lot.
                       Trade(p, p.btnBuyMore, "110", "0", "5")
                       p.cboSymbol.Text = "IBM"
                       Leave(p.cboSymbol, p.txtDesc)
                       p.btnSell.PerformClick()
                       p.txtPrice.Text = "120"
                       p.txtShares.Text = ""
                       Leave(p.txtShares, p.txtDesc)
                       ' With no shares typed, Update stays disabled.
                       emptySharesRefused = Not p.btnUpdate.Enabled
                       ' Selling 4 at 120 less a fee of 1 nets 479 and draws on the first lot.
                       Trade(p, p.btnSell, "120", "1", "4")
                       p.Close()
                   End Sub)
            Click(f.ViewPortfolioToolStripMenuItem)

            Assert.True(emptySharesRefused)
            Assert.Equal({"IBM|100.5|6", "IBM|110|5"}, db.Query("Select Symbol, Purchase_Price, Balance From Positions Order By ID") _
                         .Rows.Cast(Of DataRow)().Select(Function(r) String.Join("|", r.ItemArray)))
            Assert.Equal({"Buy|10|1005", "Buy|5|550", "Sell|4|479"}, db.Query("Select Action, Quantity, NetAmount From Transactions Order By ID") _
                         .Rows.Cast(Of DataRow)().Select(Function(r) String.Join("|", r.ItemArray)))
            ' The cost is 4 × 100.5 = 402, so the profit is 479 − 402 = 77.
            Assert.Equal("479|402|77", String.Join("|", db.Query("Select SalesAmt, Cost, PL From Profits").Rows.Cast(Of DataRow)().Single().ItemArray))
            ' Cash starts at 500, pays for both buys and receives the sale.
            Assert.Equal(500.0 - 1005 - 550 + 479, CDbl(db.Scalar("Select CashBalance From Accounts")))
        End Using
    End Sub

    <Fact>
    Public Sub DoubleClickOnAPositionRow_OpensThatPosition()
        Using db As New TestDb()
            pInsertRecord("Insert Into Profiles ([Symbol],[Desc],[Category],[CapSize],[Characteristic],[Type],[Beg_Yr_Price],[Cur_Price],[PE_T12],[PE_Next_Yr]) " &
                          "Values ('AAPL','Apple','Equity','Big Cap','Growth','Stock','40.00','60.00','0.00','0.00')")
            ' The second lot's description holds a comma.
            For Each lot In {"'Apple','3/4/2015','Share','50.00','10.00'", "'Apple, Inc.','3/4/2015','Share','60.00','4.00'"}
                pInsertRecord("Insert Into Positions ([Symbol],[Desc],[DatePurchased],[Unit],[Purchase_Price],[Purchased_QTY],[Balance],[Quote_Price],[Market_Value]," &
                              "[AcctNum],[BrokerNum],[isTaxable],[PositionType]) Values ('AAPL'," & lot & ",'10.00','55.00','550.00','ACC1','BRK1','Yes','Long')")
            Next
            Using f = MainWindow(True)
                Dim opened As String = ""
                db.Act(Sub(w)
                           Dim p = CType(w, FmPosition)
                           opened = p.lblRecID.Text & "|" & p.cboSymbol.Text & "|" & p.txtDesc.Text & "|" & p.txtPurchasePrice.Text & "|" & p.txtAcctNum.Text
                           p.Close()
                       End Sub)
                ' Row 1 is the second lot, ID 2.
                f.dgvMain.CurrentCell = f.dgvMain.Rows(1).Cells(2)
                ' OnCellDoubleClick is invoked by reflection with column 2 and row 1, as a double
                ' click on that cell would raise it.
                f.dgvMain.GetType().GetMethod("OnCellDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance) _
                    .Invoke(f.dgvMain, {New DataGridViewCellEventArgs(2, 1)})
                ' The position form opens on record 2 with the whole description, comma included,
                ' and the price shown to three decimal places.
                Assert.Equal("2|AAPL|Apple, Inc.|60.000|ACC1", opened)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub ExportDataTable_WritesTheHeaderAndOneLineARow()
        Using db As New TestDb(), f = MainWindow(False)
            ' The last two cells, U_price4BuyBack and Option_Exp_Date, are empty; the description holds a comma.
            pInsertRecord("Insert Into Positions ([Symbol],[Desc],[DatePurchased],[Unit],[Purchase_Price],[Purchased_QTY],[Balance],[Quote_Price],[Market_Value]," &
                          "[AcctNum],[BrokerNum],[isTaxable],[PositionType]) Values ('AAPL','Apple, Inc.','3/4/2015','Share','50.00','10.00','10.00','55.00','550.00','ACC1','BRK1','Yes','Long')")
            pInsertRecord(Transaction("Buy", "1/2/2016", "500.00"))
            pInsertRecord(Transaction("Sell", "2/1/2016", "700.00"))
            Dim dayShown As String = ""
            Dim exportAfterFailedLoad As Boolean = True
            db.Act(Sub(w)
                       Dim v = CType(w, FmViewOrExportDBTbl)
                       ' The default view is loaded and then exported to a file.
                       v.btnSubmit.PerformClick()
                       v.btnExport.PerformClick()
                       ' One day typed day first, as a British user writes 2 January.
                       v.radTransaction.Checked = True
                       v.radOneDay.Checked = True
                       TestDb.InCulture("en-GB", Sub()
                                                     ' Under en-GB, "02/01/2016" is read as 2 January, so
                                                     ' the Buy row is shown, not the 1 February Sell.
                                                     v.txtDate1.Text = "02/01/2016"
                                                     v.btnSubmit.PerformClick()
                                                 End Sub)
                       ' The grid's new-row placeholder is skipped when the Action cells are read.
                       dayShown = String.Join("|", v.dgvDBTbl.Rows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow).Select(Function(r) r.Cells("Action").Value))
                       ' A load that fails leaves the last rows on screen, not for export.
                       v.GetDataSetAndFillDgv("Transactions", "Select * From NoSuchTable")
                       ' After the failed load, Export is disabled.
                       exportAfterFailedLoad = v.btnExport.Enabled
                   End Sub, TestDb.Press("OK"), TestDb.Press("OK"), TestDb.Press("Close"))
            Click(f.SaveToTextFileToolStripMenuItem)

            Assert.Contains(db.Seen, Function(s) s.Contains("successfully"))
            ' The export is written to userFiles under the table's name with a .csv extension.
            Dim lines = File.ReadAllLines(Path.Combine(db.Folder, "userFiles", "Positions.csv"))
            ' The file holds one header line and one line for the single position.
            Assert.Equal(2, lines.Length)
            Assert.StartsWith("Symbol,Desc,", lines(0))
            ' The header has 15 columns, and none of its names holds a comma.
            Assert.Equal(15, lines(0).Split(","c).Length)
            ' The description with a comma is quoted, so it stays one field.
            Assert.StartsWith("AAPL,""Apple, Inc."",", lines(1))
            ' With the quoted field blanked, the line still splits into 15 parts, the same count
            ' as the header, even with the last two cells empty.
            Assert.Equal(15, lines(1).Replace("""Apple, Inc.""", "").Split(","c).Length)
            Assert.Equal("Buy", dayShown)
            ' The failed load showed a message naming GetDataSetAndFillDgv.
            Assert.Contains(db.Seen, Function(s) s.Contains("GetDataSetAndFillDgv: "))
            Assert.False(exportAfterFailedLoad)
        End Using
    End Sub
End Class
