Imports System.Reflection
Imports System.Runtime.ExceptionServices

''' <summary>
''' The start of the program (licence agreement, login, registration state read from Validation)
''' and the jobs of the main window joined in issue 4, run as the program runs them: FmAccount, its
''' default instance, as the main form of the program's own application context until the program
''' ends, on fresh databases from the shipped schema.
''' </summary>
Public Class StartupTests

    ''' <summary>
    ''' Runs the program's main window until the program ends. onMain runs once the window is up;
    ''' the window is then closed, answering No to the backup question.
    ''' </summary>
    Private Shared Sub RunProgram(ByVal db As TestDb, ByVal main As myInvestments.FmAccount, Optional ByVal onMain As Action = Nothing)
        ' Only the first failure is kept by the thread-exception handler and by the timeout. A
        ' later error raised while the window closes then cannot hide the one that broke the test.
        ' It is rethrown with its own stack once the message loop has ended.
        Dim failure As ExceptionDispatchInfo = Nothing
        ' Windows Forms passes an exception left unhandled in an event handler on the UI thread to
        ' Application.ThreadException when a handler is attached. The program's own errors inside
        ' Application.Run land here instead of ending the loop unseen.
        Dim onThreadException As Threading.ThreadExceptionEventHandler = Sub(s, e) If failure Is Nothing Then failure = ExceptionDispatchInfo.Capture(e.Exception)
        AddHandler Application.ThreadException, onThreadException
        ' Shown is raised once, when the window is first displayed. A 50 ms timer defers onMain so
        ' that it runs from the message loop after Shown has returned, with the window already up.
        AddHandler main.Shown, Sub()
                                   Dim later As New Timer With {.Interval = 50}
                                   AddHandler later.Tick, Sub()
                                                              ' The timer is stopped first, so this tick runs
                                                              ' once. Otherwise a modal box opened by onMain would
                                                              ' pump messages and fire the tick again.
                                                              later.Stop()
                                                              Try
                                                                  If onMain IsNot Nothing Then onMain()
                                                              Catch ex As Exception
                                                                  failure = ExceptionDispatchInfo.Capture(ex)
                                                              End Try
                                                              ' onMain may already have closed the window itself,
                                                              ' as the File Exit test does, so Close is called
                                                              ' only on a window that still exists.
                                                              If Not main.IsDisposed Then
                                                                  ' Closing the main window asks about a backup. "No"
                                                                  ' answers it, so this close writes no copy of the
                                                                  ' database.
                                                                  db.Answer("No")
                                                                  main.Close()
                                                              End If
                                                          End Sub
                                   later.Start()
                               End Sub
        ' This is the program's own application context, so the test runs FmAccount the way the
        ' program's start runs it.
        Dim context = myInvestments.My.MyProject.Application.ApplicationContext
        ' The program has ended once its main window is disposed and no box is left; Mono's loop may
        ' miss the quit message meant for a disposed window, so the test then ends the loop itself.
        ' A program that does not end fails the test instead of hanging it.
        Dim started = DateTime.Now
        ' Every 200 ms the watch checks whether the program has ended. That means the main window
        ' is disposed and no visible modal box is left open. It gives up after one minute.
        Dim watch As New Timer With {.Interval = 200}
        AddHandler watch.Tick, Sub()
                                   Dim timedOut = DateTime.Now - started > TimeSpan.FromMinutes(1)
                                   ' The watch returns and waits while the program is still
                                   ' running and the minute has not passed. Either condition
                                   ' failing falls through to end the loop.
                                   If Not timedOut AndAlso Not (main.IsDisposed AndAlso Not Application.OpenForms.Cast(Of Form)().Any(Function(f) f.Modal AndAlso f.Visible)) Then Return
                                   watch.Stop()
                                   ' A timeout is reported only when nothing failed before it. A
                                   ' hang caused by an earlier error then shows that error
                                   ' instead.
                                   If timedOut AndAlso failure Is Nothing Then failure = ExceptionDispatchInfo.Capture(New TimeoutException("the program did not end"))
                                   ' A new form, whose native window is created by reading Handle,
                                   ' replaces the disposed window as the context's main form.
                                   ' ExitThread then ends the loop that was started with this
                                   ' context.
                                   Dim quitTo As New Form()
                                   Dim created = quitTo.Handle
                                   context.MainForm = quitTo
                                   Application.ExitThread()
                               End Sub
        watch.Start()
        Try
            ' The main form is set just before Application.Run. Run blocks until ExitThread, or
            ' until the context ends on its main form's close.
            context.MainForm = main
            Application.Run(context)
        Finally
            ' The watch and the handler are removed even when Run throws. A later test's loop then
            ' never calls into this test's closures.
            watch.Stop()
            RemoveHandler Application.ThreadException, onThreadException
        End Try
        ' ExceptionDispatchInfo.Throw rethrows the captured exception with its original stack
        ' trace. A failed assertion inside onMain therefore reports where it failed.
        If failure IsNot Nothing Then failure.Throw()
    End Sub

    ' The shipped userFiles\Russell3000.csv, from which the first login makes the Russell3000 table.
    Private Shared Sub ShipUserFiles(ByVal db As TestDb)
        ' File.Copy without the overwrite flag throws if the target exists, so this runs at most
        ' once for each database folder. The userFiles folder must already exist.
        File.Copy(Path.Combine(TestDb.SourceFolder(), "userFiles", "Russell3000.csv"), Path.Combine(db.Folder, "userFiles", "Russell3000.csv"))
    End Sub

    Private Shared Sub SignAgreement(ByVal db As TestDb)
        ' With the agreement marked as signed, the start goes straight to the login.
        db.Query("UPDATE Validation SET isAgreementSigned='Yes' WHERE ID=1")
    End Sub

    Private Shared Sub LogIn(ByVal db As TestDb, ByVal password As String)
        ' The login form is filled in as Admin with the given password and submitted. The
        ' wrong-password test relies on "ME123" differing from "me123" only in case.
        db.Type(Of myInvestments.FmUsers)(Sub(f)
                                                 f.txtUserName.Text = "Admin"
                                                 f.txtPWD.Text = password
                                             End Sub, "Submit")
    End Sub

    ' Rows written the way the forms write them (quoted numbers, dates as M/d/yyyy text), as a trial copy.
    Private Shared Sub Insert(ParamArray ByVal sqls() As String)
        ' The registration globals are set as a trial copy with a 90-transaction limit. The
        ' transaction count is read from the table as it stands, so inserts run in the state the
        ' forms see.
        myInvestments.InvestMain.gIsRegistered = False
        myInvestments.InvestMain.gTransactionLimit = 90
        myInvestments.InvestMain.gTransactionRecCnts = CInt(myInvestments.InvestMain.pSearch4Record("Transactions", "", "id", "1", "RecordCntOnly"))
        For Each sql As String In sqls
            ' Each insert must report success. The SQL text is the assertion's message, so a
            ' failure names the statement.
            Assert.True(myInvestments.InvestMain.pInsertRecord(sql), sql)
        Next
    End Sub

    ''' <summary>
    ''' Trx builds one IBM transaction with only the action and the net amount varying. For example,
    ''' Trx("Sell", "300.00") stores Action 'Sell' and NetAmount '300.00'.
    ''' </summary>
    Private Shared Function Trx(ByVal action As String, ByVal amount As String) As String
        Return "INSERT INTO Transactions([Symbol],[TransactionDesc],[Category],[Type],[Action],[TransactionDate],[Unit],[UnitPrice],[Quantity],[NetAmount],[Fee],[AcctNum],[BrokerNum],[isTaxable]) VALUES('IBM','Trade','Stock','Equity','" &
            action & "','1/5/2024','Share','10.00','1','" & amount & "','0.00','ACCT1','BRK1','No')"
    End Function

    ' A broker and a retirement account with two holders, its positions, transactions and earnings.
    Private Shared Sub SeedAccount()
        ' The seed has two positions: 10 IBM bought at 100 and 4 VFIAX bought at 40. The holders
        ' are stored as "Jane Doe|John Doe", which the main window shows as two list items. The
        ' transactions are two buys (1,000 and 400), a sell (300) and a deposit (2,000).
        Insert("INSERT INTO Providers([ProviderID],[Provider],[Category]) VALUES('BRK1','Broker One','Investment Broker')",
               "INSERT INTO Accounts([AcctNum],[Account],[AcctDesc],[BrokerNum],[Category],[Type],[IsTaxableAcct],[Holders],[OpenDate],[Maturity],[Investment],[Accum_Earnings],[Charges],[WithDraw],[CashBalance]) " &
               "VALUES('ACCT1','12345','Brokerage','BRK1','Broker Account','Retirements Account','No','Jane Doe|John Doe','1/5/2015','9/9/9999',1000.00,0.00,0.00,0.00,200.00)",
               "INSERT INTO Profiles([Symbol],[Desc],[Category],[CapSize],[Characteristic],[Type],[Cur_Price]) VALUES('IBM','IBM','Equity','Big Cap','Value','Stock','120.00')",
               "INSERT INTO Profiles([Symbol],[Desc],[Category],[CapSize],[Characteristic],[Type],[Cur_Price]) VALUES('VFIAX','Index','Balanced','Mid Cap','Growth','Mutual Fund','50.00')",
               "INSERT INTO Positions([Symbol],[Desc],[DatePurchased],[Unit],[Purchase_Price],[Purchased_QTY],[Balance],[Quote_Price],[Market_Value],[AcctNum],[BrokerNum],[isTaxable],[PositionType]) VALUES('IBM','IBM','1/5/2024','Share','100.00','10','10','110.00','1100.00','ACCT1','BRK1','No','Long')",
               "INSERT INTO Positions([Symbol],[Desc],[DatePurchased],[Unit],[Purchase_Price],[Purchased_QTY],[Balance],[Quote_Price],[Market_Value],[AcctNum],[BrokerNum],[isTaxable],[PositionType]) VALUES('VFIAX','Index','1/6/2024','Share','40.00','4','4','45.00','180.00','ACCT1','BRK1','No','Long')",
               Trx("Buy", "1000.00"), Trx("Buy", "400.00"), Trx("Sell", "300.00"), Trx("Deposit", "2000.00"),
               "INSERT INTO EarningsSummary([Symbol],[MyID],[Desc],[AcctNum],[BrokerNum],[Interest_YTD],[Dividend_YTD],[CapGain_YTD],[Other_YTD],[TL_Earnings_YTD],[ReInvested],[UnReInvested],[Accum_Earnings],[isTaxable],[isAutoReinvested],[TaxYear]) " &
               "VALUES('EARNINGS','ACCT1EARNINGS','Earnings','ACCT1','BRK1','10.00','30.00','0.00','0.00','40.00','0.00','40.00','40.00','No','No','2024')")
    End Sub

    ' A started program with the agreement signed, ACCT1 on file and Admin logged in.
    Private Shared Sub ReadyToLogIn(ByVal db As TestDb)
        ' The steps run in the order the start needs them: shipped files, signed agreement, data
        ' on file, then the login answered with the right password.
        ShipUserFiles(db)
        SignAgreement(db)
        SeedAccount()
        LogIn(db, "me123")
    End Sub

    ''' <summary>
    ''' No arguments are passed, so this reaches only private parameterless instance methods such as
    ''' PrepareToFillDGV.
    ''' </summary>
    Private Shared Sub Invoke(ByVal main As myInvestments.FmAccount, ByVal method As String)
        GetType(myInvestments.FmAccount).GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(main, Nothing)
    End Sub

    Private Shared Function DataRows(ByVal main As myInvestments.FmAccount) As Integer
        ' The grid's new-row placeholder is not counted, so an empty view gives 0.
        Return main.dgvMain.Rows.Cast(Of DataGridViewRow)().Count(Function(r) Not r.IsNewRow)
    End Function

    <Fact>
    Public Sub FirstStart_TheAcceptedAgreementIsRecordedAndAdminOpensTheMainWindowOnTheTrial()
        ' The first start runs with an unsigned agreement and a blank login token, then checks the
        ' state the login leaves behind.
        Using db As New TestDb()
            ShipUserFiles(db)
            ' a 10 day trial with two transactions on file; no broker or account yet
            db.Query("UPDATE Validation SET TransactionLimit=10 WHERE ID=1")
            ' Two transactions are on file, so the start must count 2 of them.
            Insert(Trx("Buy", "10.00"), Trx("Sell", "5.00"))
            ' The login token's user name is cleared, so the later check proves that the login
            ' wrote "Admin" there.
            myInvestments.InvestMain.gArrLoginToken(0, 3) = ""
            ' The agreement form is answered by checking its accept option and pressing Next.
            db.Type(Of myInvestments.fmAgreement)(Sub(f) f.radAcept.Checked = True, "Next")
            LogIn(db, "me123")
            ' the setup wizard, canceled
            db.Answer("Cancel", "Yes")
            ' The default instance is taken before the run, so the same object can be checked as
            ' disposed afterwards.
            Dim main = myInvestments.My.MyProject.Forms.FmAccount
            RunProgram(db, main, Sub()
                Assert.Equal("Yes", db.Scalar("SELECT isAgreementSigned FROM Validation"))
                Assert.Equal("Admin", myInvestments.InvestMain.gArrLoginToken(0, 3))
                ' The third box seen is the setup wizard that the empty database opens. It is
                ' canceled and the cancel is confirmed.
                Assert.StartsWith("myInvestments -Initial Setup Wizard", db.Seen(2))
                Assert.Equal({"*"}, main.cboAcctNum.Items.Cast(Of String)())
                Assert.Equal("No Account On File", main.lblStatus.Text)
                Assert.False(main.NewAccountToolStripMenuItem.Enabled)
                Assert.False(main.PortfolioToolStripMenuItem.Enabled)
                ' the trial read from Validation: 3 transactions a day, counted once
                Assert.False(myInvestments.InvestMain.gIsRegistered)
                ' The 10 days set in Validation at 3 transactions a day give 30. This replaces the
                ' 90 that Insert put in place.
                Assert.Equal(30, myInvestments.InvestMain.gTransactionLimit)
                ' The count read at the start is the two transactions inserted above.
                Assert.Equal(2, myInvestments.InvestMain.gTransactionRecCnts)
                Assert.True(main.EnterValidationCodeToolStripMenuItem.Enabled)
                ' print defaults
                Assert.Same(main.PrintDocument1, main.PrintPreviewDialog1.Document)
                Assert.Same(main.PrintDocument1, main.PageSetupDialog1.Document)
                Assert.True(main.nBodyFontSz > 0 AndAlso main.nColHdrFontSz > 0 AndAlso main.nHdrFontSz > 0 AndAlso main.nFtrFontSz > 0)
            End Sub)
            ' The program ended by closing and disposing its main window.
            Assert.True(main.IsDisposed)
            ' the login made the system table from the shipped file, one row a line after the header
            Assert.Equal(File.ReadAllLines(Path.Combine(db.Folder, "userFiles", "Russell3000.csv")).Skip(1),
                         db.Query("SELECT * FROM Russell3000 ORDER BY ID", "myInvSys.mdb").Rows.Cast(Of DataRow)().Select(Function(r) String.Join(",", r.ItemArray.Skip(1))))
        End Using
    End Sub

    <Fact>
    Public Sub FirstStart_RejectingTheAgreementEndsTheProgramBeforeTheLogin()
        Using db As New TestDb()
            ShipUserFiles(db)
            ' "I Do Not Agree" is chosen to begin with; the exit asks about a backup
            db.Answer("Next", "OK", "No")
            Dim main = myInvestments.My.MyProject.Forms.FmAccount
            RunProgram(db, main)
            ' the start stopped before the login and the lists
            Assert.True(main.IsDisposed)
            ' The account list is filled only after the login, so it stays empty when the start
            ' stops at the agreement.
            Assert.Empty(main.cboAcctNum.Items)
            Assert.Contains("The agreement is not acepted", db.Seen(1))
            ' No box titled "Login" appeared, which shows that the start stopped before the login
            ' form.
            Assert.DoesNotContain(db.Seen, Function(s) s.StartsWith("Login"))
            ' The refusal leaves the agreement unsigned in Validation.
            Assert.Equal("No", db.Scalar("SELECT isAgreementSigned FROM Validation"))
        End Using
    End Sub

    <Fact>
    Public Sub Login_AWrongPasswordIsRefusedAndTheThirdFailureEndsTheProgram()
        Using db As New TestDb()
            ShipUserFiles(db)
            SignAgreement(db)
            ' "ME123" differs from the right password only in case, so this checks that the
            ' password comparison keeps case.
            LogIn(db, "ME123")
            ' Each failure is acknowledged with OK and followed by another Submit. The third
            ' failure brings up one more box, then the program ends. That gives three "Can not
            ' login" boxes and a last box ending in "Login failed".
            db.Answer("OK", "Submit", "OK", "Submit", "OK", "OK")
            Dim main = myInvestments.My.MyProject.Forms.FmAccount
            RunProgram(db, main)
            Assert.True(main.IsDisposed)
            Assert.Empty(main.cboAcctNum.Items)
            Assert.Equal(3, db.Seen.Where(Function(s) s.Contains("Can not login user Admin")).Count())
            Assert.EndsWith("Login failed", db.Seen.Last())
        End Using
    End Sub

    <Fact>
    Public Sub MainWindow_AnAccountsPositionsTransactionsAndEarningsWithTheirSummaries()
        Using db As New TestDb()
            ReadyToLogIn(db)
            Dim main = myInvestments.My.MyProject.Forms.FmAccount
            RunProgram(db, main, Sub()
                ' "*" stands for all accounts and comes before the account numbers on file.
                Assert.Equal({"*", "ACCT1"}, main.cboAcctNum.Items.Cast(Of String)())
                main.cboAcctNum.SelectedItem = "ACCT1"
                ' the account's boxes
                Assert.Equal("12345", main.txtAccount.Text)
                Assert.Equal("Brokerage", main.txtAcctDesc.Text)
                Assert.Equal("BRK1", main.cboBrokerID.Text)
                Assert.Equal("Retirements Account", main.cboType.Text)
                Assert.Equal({"Jane Doe", "John Doe"}, main.lstAcctHolders.Items.Cast(Of String)())
                Assert.True(main.chkItsPensionAcct.Checked)
                Assert.False(main.txtMaturity.Visible)
                Assert.Equal("1000.00", main.txtInvestAmt.Text)
                Assert.Equal("200.00", main.txtCashBal.Text)
                ' positions, valued at the profiles' prices: 10 x 120 equity, 4 x 50 balanced
                Assert.Equal(2, DataRows(main))
                ' At the profiles' prices, 10 × 120 = 1,200 is equity and big cap, and 4 × 50 =
                ' 200 is balanced and mid cap. Together they make 1,400.
                Assert.Equal("1,400.00", main.txtTLMVAmt.Text)
                Assert.Equal("1,200.00", main.txtTLEQ.Text)
                Assert.Equal("200.00", main.txtTLBal.Text)
                Assert.Equal("1,200.00", main.txtTLBigCap.Text)
                Assert.Equal("200.00", main.txtTLMidCap.Text)
                Assert.Equal("200.00", main.txtTLCash.Text)
                ' The 1,400 in positions plus the 200 cash balance make 1,600. The gain of 600
                ' equals 1,600 less the 1,000 invested.
                Assert.Equal("1,600.00", main.txtTLValues.Text)
                Assert.Equal("600.00", main.txtGainOrLoss.Text)
                ' transactions: buys and sells totalled and counted, the rest apart
                main.radTransaction.Checked = True
                Invoke(main, "PrepareToFillDGV")
                Invoke(main, "SummarizeTransactions")
                ' Buys 1,000 + 400 = 1,400 from 2 transactions, the sell is 300, and the 2,000
                ' deposit falls under other.
                Assert.Equal(4, DataRows(main))
                Assert.Equal("1,400.00", main.txtTLMVAmt.Text)
                Assert.Equal("2", main.txtMVpcnt.Text)
                Assert.Equal("300.00", main.txtTLEQ.Text)
                Assert.Equal("2,000.00", main.txtOther.Text)
                ' earnings of the year to date and their shares
                main.radEarnings.Checked = True
                Invoke(main, "PrepareToFillDGV")
                Invoke(main, "SummarizeEarnings")
                Assert.Equal(1, DataRows(main))
                Assert.Equal("10.00", main.txtTLMVAmt.Text)
                Assert.Equal("30.00", main.txtTLEQ.Text)
                Assert.Equal("40.00", main.txtOther.Text)
                ' The dividend of 30 is 75% of the 40 total earnings, next to 10 of interest.
                Assert.Equal("75.00%", main.txtEQpcnt.Text)
            End Sub)
            ' no message box of the program's own (title myInvestments) came up on the way
            Assert.DoesNotContain(db.Seen, Function(s) s.StartsWith("myInvestments:"))
        End Using
    End Sub

    <Fact>
    Public Sub BackupDatabase_ThenRestoreDatabaseBringsTheBackupBack()
        Using db As New TestDb()
            ' The account is seeded without a login, and the window is a new instance rather than
            ' the default one, so no message loop runs.
            SeedAccount()
            Dim main As New myInvestments.FmAccount()
            ' nothing to restore yet
            db.Answer("OK")
            ' Restoring before any backup exists reports that the backup "is not found".
            main.RestoreDatabaseToolStripMenuItem.PerformClick()
            Assert.Contains("is not found", db.Seen.Last())
            db.Answer("OK")
            main.BackupDatabaseToolStripMenuItem.PerformClick()
            Assert.EndsWith("The database is backed up.", db.Seen.Last())
            Assert.True(File.Exists(Path.Combine(db.Folder, "DBBackup", "myInvestments.MDB")))
            ' The account is deleted after the backup, so the restore has to bring ACCT1 back from
            ' the copy.
            db.Query("DELETE FROM Accounts")
            ' the restore closes the window, which asks about a backup
            db.Answer("Yes", "OK", "No")
            main.RestoreDatabaseToolStripMenuItem.PerformClick()
            Assert.True(main.IsDisposed)
            Assert.Contains(db.Seen, Function(s) s.EndsWith("The database is restored. You need to close and re-open the application."))
            Assert.Equal("ACCT1", db.Scalar("SELECT group_concat(AcctNum) FROM Accounts"))
        End Using
    End Sub

    <Fact>
    Public Sub ResetEarningsYTDBalance_NoKeepsTheBalancesYesZeroesThem()
        Using db As New TestDb()
            ReadyToLogIn(db)
            ' From the seeded earnings row, 10 + 30 + 0 + 0 + 40 = 80.
            Dim ytd = "SELECT sum(Interest_YTD + Dividend_YTD + CapGain_YTD + Other_YTD + TL_Earnings_YTD) FROM EarningsSummary"
            Dim main = myInvestments.My.MyProject.Forms.FmAccount
            RunProgram(db, main, Sub()
                ' Declining the reset (No) leads to the "Operation canceled" box (OK), and the
                ' balances stay at 80.
                db.Answer("No", "OK")
                main.ResetEarningsYTDBalanceToolStripMenuItem.PerformClick()
                Assert.EndsWith("Operation canceled", db.Seen.Last())
                Assert.Equal(80.0, CDbl(db.Scalar(ytd)))
                db.Answer("Yes", "OK")
                main.ResetEarningsYTDBalanceToolStripMenuItem.PerformClick()
                Assert.EndsWith("The EarningsSummary Data Table Is Updated", db.Seen.Last())
            End Sub)
            ' After Yes, all five summed year-to-date columns read zero.
            Assert.Equal(0.0, CDbl(db.Scalar(ytd)))
            ' the rest of the row stays
            Assert.Equal(40.0, CDbl(db.Scalar("SELECT sum(Accum_Earnings) FROM EarningsSummary")))
        End Using
    End Sub

    <Fact>
    Public Sub EnterValidationCode_AnEmptyOrAWrongCodeIsRefusedAndNothingIsStored()
        Using db As New TestDb()
            ReadyToLogIn(db)
            Dim main = myInvestments.My.MyProject.Forms.FmAccount
            RunProgram(db, main, Sub()
                ' An empty code is submitted first and refused (OK). The typed code below is
                ' refused next, and then the form is closed.
                db.Answer("Submit", "OK")
                ' a code no serial number gives: the length of a serial is never 0
                db.Type(Of myInvestments.fmInputValidationCode)(Sub(f) f.txtValidationCode.Text = "0-123", "Submit")
                db.Answer("OK", "Close")
                main.EnterValidationCodeToolStripMenuItem.PerformClick()
            End Sub)
            ' Both the empty code and the typed code brought up the refusal.
            Assert.Equal(2, db.Seen.Where(Function(s) s.EndsWith("The validation code is not valid for this computer.")).Count())
            ' In SQLite, || gives NULL when any operand is NULL. A match therefore shows that the
            ' serial and the date are stored as empty text and Validated stays No.
            Assert.Equal("|No|", db.Scalar("SELECT PCsn || '|' || Validated || '|' || ValidateDate FROM Validation WHERE ID=1"))
        End Using
    End Sub

    ' The add/remove button of the login shows once a database is chosen.
    Private Shared Function ClickAddOrRemoveDB() As Action(Of Form)
        ' Button.PerformClick raises Click only when the button can be selected, which needs it to
        ' be visible. The button is shown first for that reason.
        Return Sub(w)
                   Dim login = CType(w, myInvestments.FmUsers)
                   login.btnAddOrRemoveDB.Visible = True
                   login.btnAddOrRemoveDB.PerformClick()
               End Sub
    End Function

    <Fact>
    Public Sub Login_ANewDatabaseIsACopyOfTheBlankOneAndRemovingItsLinkKeepsTheFile()
        Using db As New TestDb()
            ShipUserFiles(db)
            SignAgreement(db)
            SeedAccount()
            ' Whatever box asks for a name gets it in its only text box, and OK is pressed.
            Dim typeName = Sub(name As String) db.Type(Of Form)(Sub(w) w.Controls.OfType(Of TextBox)().Single().Text = name, "OK")
            db.Act(ClickAddOrRemoveDB())
            ' A name with a space is refused with a warning (OK), and a second try with "MaryDB"
            ' is accepted.
            typeName("Mary DB")
            db.Answer("OK")
            db.Act(ClickAddOrRemoveDB())
            typeName("MaryDB")
            LogIn(db, "me123")
            RunProgram(db, myInvestments.My.MyProject.Forms.FmAccount)
            Assert.Contains("Warning: Invalid database name.", db.Seen)
            Dim list = Path.Combine(db.Folder, "userFiles", "DBItems.cbo")
            Dim newDb = Path.Combine(db.Folder, "MaryDB.MDB")
            ' The database list then holds just the new name, and the new file is a byte-for-byte
            ' copy of blankDB.mdb.
            Assert.Equal("MaryDB", File.ReadAllText(list))
            Assert.Equal(File.ReadAllBytes(Path.Combine(db.Folder, "blankDB.mdb")), File.ReadAllBytes(newDb))

            ' Choosing MaryDB and pressing the add/remove button again offers to remove it, and
            ' Yes confirms.
            db.Act(Sub(w)
                       CType(w, myInvestments.FmUsers).cboDB.SelectedItem = "MaryDB"
                       ClickAddOrRemoveDB()(w)
                   End Sub)
            db.Answer("Yes")
            LogIn(db, "me123")
            ' the login opens the chosen database, blank: its setup wizard canceled
            db.Answer("Cancel", "Yes")
            ' The login opened the chosen database, the one selected before the removal.
            RunProgram(db, myInvestments.My.MyProject.Forms.FmAccount, Sub() Assert.Equal("MaryDB.MDB", myInvestments.InvestMain.dbName))
            ' The removal empties the list but leaves MaryDB.MDB on disk.
            Assert.Equal("", File.ReadAllText(list))
            Assert.True(File.Exists(newDb))
        End Using
    End Sub

    <Fact>
    Public Sub ManageUserAccount_AMismatchedConfirmationIsRefusedAndTheAddedUserLogsIn()
        Using db As New TestDb()
            ReadyToLogIn(db)
            Dim main = myInvestments.My.MyProject.Forms.FmAccount
            RunProgram(db, main, Sub()
                ' The confirmation differs from the password only in case, so the first Submit is
                ' refused and the form stays open.
                db.Type(Of myInvestments.FmUsers)(Sub(f)
                                                       f.txtUserName.Text = "jdoe"
                                                       f.txtPWD.Text = "secret1"
                                                       f.txtPWDConfirm.Text = "Secret1"
                                                       f.txtFirst.Text = "John"
                                                       f.txtLast.Text = "Doe"
                                                       f.nbox1.Value = 10
                                                   End Sub, "Submit")
                ' On the same form, the password is retyped to match the confirmation and
                ' submitted again.
                db.Act(Sub(w)
                           Dim f = Assert.IsType(Of myInvestments.FmUsers)(w)
                           f.txtPWD.Text = "Secret1"
                           f.btnSubmit.PerformClick()
                       End Sub)
                db.Answer("OK", "Close")
                main.AddNewUserToolStripMenuItem.PerformClick()
            End Sub)
            ' Only the second submit stored the user, so the update message appears once.
            Assert.Equal(1, db.Seen.Where(Function(s) s = "Add User: Record Updated").Count())
            Dim stored = db.Query("SELECT [First], [Last], [Password], SecuLevel FROM Users WHERE UserName='jdoe'").Rows.Cast(Of DataRow)().Single()
            Assert.Equal({"John", "Doe", "10"}, {stored(0), stored(1), stored(3)}.Select(Function(o) o.ToString()))
            ' The stored password is not the plain text that was typed.
            Assert.NotEqual("Secret1", stored(2))

            db.Type(Of myInvestments.FmUsers)(Sub(f)
                                                   f.txtUserName.Text = "jdoe"
                                                   f.txtPWD.Text = "Secret1"
                                               End Sub, "Submit")
            ' The default instance is read again, because the previous window was disposed and a
            ' new one is needed for the second run.
            main = myInvestments.My.MyProject.Forms.FmAccount
            ' The second login, as the added user, records jdoe in the login token.
            RunProgram(db, main, Sub() Assert.Equal("jdoe", myInvestments.InvestMain.gArrLoginToken(0, 3)))
            Assert.DoesNotContain(db.Seen, Function(s) s.Contains("Can not login"))
        End Using
    End Sub

    <Fact>
    Public Sub FileExit_TheBackupAnsweredYesIsACopyOfTheDatabaseAndNoMakesNone()
        Using db As New TestDb()
            Dim backup = Path.Combine(db.Folder, "DBBackup", "myInvestments.MDB")
            ShipUserFiles(db)
            SignAgreement(db)
            SeedAccount()
            ' The first pass answers the backup question No. The second answers Yes, then OK for
            ' its message.
            For Each answers In {({"No"}), ({"Yes", "OK"})}
                LogIn(db, "me123")
                Dim main = myInvestments.My.MyProject.Forms.FmAccount
                RunProgram(db, main, Sub()
                    db.Answer(answers)
                    main.ExitToolStripMenuItem.PerformClick()
                    Assert.True(main.IsDisposed)
                End Sub)
                ' A backup file exists only after the pass that answered Yes.
                Assert.Equal(answers(0) = "Yes", File.Exists(backup))
            Next
            Assert.EndsWith("The database is backed up.", db.Seen.Last())
            ' The backup is a byte-for-byte copy of the database.
            Assert.Equal(File.ReadAllBytes(Path.Combine(db.Folder, "myInvestments.MDB")), File.ReadAllBytes(backup))
        End Using
    End Sub
End Class
