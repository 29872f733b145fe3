''' <summary>
''' The forms taken into the build with the import wizard, the wizard's import of CSV and QIF
''' files through its own steps, and EarningsConsolidation.
''' </summary>
Public Class ImportAndFormsTests

    <Fact>
    Public Sub EveryFormConstructsWithItsResources()
        For Each t In {GetType(myInvestments.FmCashTransaction), GetType(myInvestments.FmIncomeReInvest),
                       GetType(myInvestments.FmInvestmentObjectProfile), GetType(myInvestments.FmPosition),
                       GetType(myInvestments.FmViewOrExportDBTbl), GetType(myInvestments.fmAccountJr),
                       GetType(myInvestments.fmAcctSetupWizard), GetType(myInvestments.fmAgreement),
                       GetType(myInvestments.fmArchiveOrDeleteRecords), GetType(myInvestments.fmHelpAbout),
                       GetType(myInvestments.fmImportTextToDB), GetType(myInvestments.fmIxdeTix),
                       GetType(myInvestments.fmProviderII), GetType(myInvestments.fmValidation),
                       GetType(myInvestments.fmWeb4DBImport)}
            Using f = CType(Activator.CreateInstance(t), Form)
                Assert.NotNull(f.Icon)
            End Using
        Next
    End Sub

    ' A broker account to import into, and the Russell3000 table the first login makes in myInvSys.mdb.
    Private Shared Sub AddAccount(ByVal db As TestDb)
        db.Query("INSERT INTO Accounts (AcctNum, Account, AcctDesc, BrokerNum, Category, [Type], IsTaxableAcct) " &
                 "VALUES ('BRK100', 'Brokerage', 'Test brokerage', 'BROKER1', 'Broker Account', 'Broker Account', 'Yes')")
        db.Query("CREATE TABLE Russell3000 (ID INTEGER PRIMARY KEY AUTOINCREMENT, Symbol TEXT, Description TEXT, Category TEXT, " &
                 "CapSize TEXT, Characteristic TEXT, [Type] TEXT, Beg_Yr_Price TEXT, Cur_Price TEXT, Sector TEXT, Source TEXT)", "myInvSys.mdb")
        db.Query("INSERT INTO Russell3000 (Symbol, Description, Category, CapSize, Characteristic, [Type], Beg_Yr_Price, Cur_Price) " &
                 "VALUES ('MSFT', 'MICROSOFT CORP', 'Equity', 'Big Cap', 'Growth', 'Stock', '40.00', '45.00')", "myInvSys.mdb")
        ' A trial copy, as FmAccount's fillValidationInfoIntoArray sets it.
        myInvestments.InvestMain.gIsRegistered = False
        myInvestments.InvestMain.gTransactionLimit = 90
        myInvestments.InvestMain.gTransactionRecCnts = 0
    End Sub

    ' Opens the wizard and takes it, as the user would, to the field mapping of a file in userFiles:
    ' the account, then the file type and the file (its path typed in the box; the open-file dialog
    ' is cancelled).
    Private Shared Function OpenAtMapping(ByVal db As TestDb, ByVal file As String, ByVal fileType As String) As myInvestments.fmImportTextToDB
        Dim f As New myInvestments.fmImportTextToDB
        f.Show()
        f.cboAccount.SelectedItem = "BRK100"
        f.btnNext.PerformClick()
        f.cboFileType.SelectedItem = fileType
        f.txtCSVFile.Text = myInvestments.InvestMain.gDBLocation & "userFiles\" & file
        db.Answer("Cancel")
        f.btnOpenTextFile.PerformClick()
        f.btnNext.PerformClick()
        Return f
    End Function

    ' Maps the table fields (Date, Symbol, Description, Action, Qty, Price, Amount, Fees, Commission) to
    ' the file's columns, saving no template.
    Private Shared Sub Map(ByVal f As myInvestments.fmImportTextToDB, ByVal ParamArray columns() As String)
        Dim boxes = {f.cboDate, f.cboSymbol, f.cboDesc, f.cboType, f.cboQty, f.cboPrice, f.cboAmount, f.cboFee, f.cboCommission}
        For i = 0 To 8
            boxes(i).SelectedItem = columns(i)
        Next
        f.radDonotSaveTemplate.Checked = True
    End Sub

    ' From the mapping to Finish: Next, Validate, the rows to skip ticked, Done, Next to import (its
    ' warning answered Yes), Next to save the skipped rows, Finish.
    Private Shared Sub Import(ByVal db As TestDb, ByVal f As myInvestments.fmImportTextToDB, ByVal ParamArray skipRows() As Integer)
        f.btnNext.PerformClick()
        f.btnValidate.PerformClick()
        For Each r In skipRows
            f.dgvMain.Rows(r).Cells(0).Value = True
        Next
        f.btnDone.PerformClick()
        db.Answer("Yes")
        f.btnNext.PerformClick()
        f.btnNext.PerformClick()
        f.btnNext.PerformClick()
        Assert.True(f.IsDisposed OrElse Not f.Visible)
    End Sub

    <Fact>
    Public Sub ImportWizardImportsCsvAndQifRowsAndSavesSkippedRows()
        Using db As New TestDb()
            AddAccount(db)
            ' A buy, a dividend, a sell written in capitals, and a row the user skips.
            IO.File.WriteAllText(Path.Combine(db.Folder, "userFiles", "Broker1.csv"),
                "TradeDate,Ticker,Memo,Activity,Shares,UnitPrice,NetAmount,Fee,Comm" & vbCrLf &
                "01/03/2024,MSFT,Open position,Buy,10,370.00,3705.00,0.00,5.00" & vbCrLf &
                "02/15/2024,MSFT,""Quarterly dividend, Q1"",Dividend,0,0,7.50,0,0" & vbCrLf &
                "03/01/2024,MSFT,Partial sale,SELL,4,410.00,1635.00,0.00,5.00" & vbCrLf &
                "03/05/2024,IBM,Not wanted,Buy,1,100.00,100.00,0,0" & vbCrLf)
            Dim f = OpenAtMapping(db, "Broker1.csv", "CSV File")
            Map(f, "TradeDate", "Ticker", "Memo", "Activity", "Shares", "UnitPrice", "NetAmount", "Fee", "Comm")
            Import(db, f, 3)

            Dim pos = db.Query("SELECT * FROM Positions")
            Assert.Equal(1, pos.Rows.Count)
            Assert.Equal({"MSFT", "MICROSOFT CORP", "Long"}, {pos.Rows(0)("Symbol"), pos.Rows(0)("Desc"), pos.Rows(0)("PositionType")})
            Assert.Equal(New Object() {10.0, 6.0, 370.5}, {pos.Rows(0)("Purchased_QTY"), pos.Rows(0)("Balance"), pos.Rows(0)("Purchase_Price")})
            ' The sale of 4 of the 10 shares, bought at (3700 + 5) / 10 and sold for 1635 net.
            Dim pl = db.Query("SELECT * FROM Profits")
            Assert.Equal(1, pl.Rows.Count)
            Assert.Equal(New Object() {1635.0, 1482.0, 153.0}, {pl.Rows(0)("SalesAmt"), pl.Rows(0)("Cost"), pl.Rows(0)("PL")})
            Assert.Equal({"Long", "2024"}, {pl.Rows(0)("PositionType"), pl.Rows(0)("TaxYear")})
            Assert.Equal(58L, pl.Rows(0)("DaysHeld"))
            Dim acct = db.Query("SELECT CashBalance, Charges, Accum_Earnings FROM Accounts WHERE AcctNum = 'BRK100'").Rows(0)
            Assert.Equal(New Object() {-3705 + 7.5 + 1635, 10.0, 7.5}, {acct(0), acct(1), acct(2)})
            Dim earn = db.Query("SELECT * FROM EarningsSummary")
            Assert.Equal(1, earn.Rows.Count)
            Assert.Equal({"BRK100EARNINGS", "Yes", "2024"}, {earn.Rows(0)("MyID"), earn.Rows(0)("isAutoReinvested"), earn.Rows(0)("TaxYear")})
            Assert.Equal(New Object() {7.5, 7.5, 7.5}, {earn.Rows(0)("Dividend_YTD"), earn.Rows(0)("UnReInvested"), earn.Rows(0)("Accum_Earnings")})
            Dim trx = db.Query("SELECT [Action], Category, Quantity, NetAmount, Fee FROM Transactions ORDER BY ID")
            Assert.Equal({"Buy", "Dividend", "SELL"}, trx.Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))))
            Assert.Equal({"Equity", "Earnings", "Equity"}, trx.Rows.Cast(Of DataRow).Select(Function(r) CStr(r(1))))
            Assert.Equal({10.0, 7.5, 4.0}, trx.Rows.Cast(Of DataRow).Select(Function(r) CDbl(r(2))))
            Assert.Equal({5.0, 0.0, 5.0}, trx.Rows.Cast(Of DataRow).Select(Function(r) CDbl(r(4))))
            Dim skipped = File.ReadAllLines(Path.Combine(db.Folder, "userFiles", "SkippedData.csv"))
            Assert.Equal(2, skipped.Length)
            Assert.Equal("TrxCode,Date,Symbol,Description,Action,Qty,Price,Amount,Fees", skipped(0))
            Assert.StartsWith("Trade,", skipped(1))
            Assert.Contains(",IBM,Not wanted,Buy,1,100,100,0", skipped(1))
            Assert.Contains("1 skipped row(s) saved to", File.ReadAllText(Path.Combine(db.Folder, "userFiles", "ImportLog.txt")))

            ' A QIF: a buy of a symbol Russell3000 lacks, dated the Quicken way ('yy), a second lot
            ' whose memo holds a comma, and a dividend added to the account's EARNINGS row.
            IO.File.WriteAllText(Path.Combine(db.Folder, "userFiles", "Broker2.qif"),
                "!Type:Invst" & vbCrLf & "D12/31'19" & vbCrLf & "NBuy" & vbCrLf & "YACME" & vbCrLf & "I20.00" & vbCrLf &
                "Q5" & vbCrLf & "T1,001.00" & vbCrLf & "O1.00" & vbCrLf & "MFirst lot" & vbCrLf & "^" & vbCrLf &
                "D01/15/2024" & vbCrLf & "NBuy" & vbCrLf & "YACME" & vbCrLf & "I30.00" & vbCrLf & "Q5" & vbCrLf & "T150.00" & vbCrLf & "MSecond lot, from a plan" & vbCrLf & "^" & vbCrLf &
                "D03/20/2024" & vbCrLf & "NDividend" & vbCrLf & "YMSFT" & vbCrLf & "T2.50" & vbCrLf & "MQ1" & vbCrLf & "^" & vbCrLf)
            f = OpenAtMapping(db, "Broker2.qif", "Quicken QIF File")
            Map(f, "Date", "Symbol", "Description", "Action", "Qty", "Price", "Amount", "Fees", "Not Found")
            Import(db, f)

            Dim acme = db.Query("SELECT Purchased_QTY, Purchase_Price, date(DatePurchased) FROM Positions WHERE Symbol = 'ACME'").Rows(0)
            Assert.Equal(New Object() {5.0, 20.2}, {acme(0), acme(1)})
            Assert.Equal("2019-12-31", acme(2))
            Assert.Equal("ACME", db.Scalar("SELECT [Desc] FROM Profiles WHERE Symbol = 'ACME'"))
            Assert.Equal(10.0, db.Scalar("SELECT Dividend_YTD FROM EarningsSummary WHERE MyID = 'BRK100EARNINGS'"))
            Assert.Equal(New Object() {5.0, 30.0}, db.Query("SELECT Purchased_QTY, Purchase_Price FROM Positions WHERE Symbol = 'ACME'").Rows(1).ItemArray)
            Assert.Equal(-3705 + 7.5 + 1635 - 1001 - 150 + 2.5, db.Scalar("SELECT CashBalance FROM Accounts"))
            Assert.Equal(6L, db.Scalar("SELECT COUNT(*) FROM Transactions"))
            Assert.Single(File.ReadAllLines(Path.Combine(db.Folder, "userFiles", "SkippedData.csv")))
            ' No box but the two open-file dialogs and the two warnings.
            Assert.Equal(4, db.Seen.Count)
        End Using
    End Sub

    <Fact>
    Public Sub ImportWizardRefusesAMappingThatLeavesARequiredFieldOutAndSavesATemplate()
        Using db As New TestDb()
            AddAccount(db)
            IO.File.WriteAllText(Path.Combine(db.Folder, "userFiles", "Broker1.csv"),
                "TradeDate,Ticker,Memo,Activity,Shares,UnitPrice,NetAmount,Fee" & vbCrLf &
                "01/03/2024,MSFT,Open position,Buy,10,370.00,3705.00,5.00" & vbCrLf)
            Dim f = OpenAtMapping(db, "Broker1.csv", "CSV File")
            ' A broker account needs the amount and the symbol; the commission may be left out.
            Map(f, "TradeDate", "Not Found", "Memo", "Activity", "Shares", "UnitPrice", "Not Found", "Fee", "Not Found")
            f.btnNext.PerformClick()
            Assert.True(f.grpMatchField.Visible)
            Assert.False(f.btnValidate.Visible)
            Assert.Equal({Drawing.Color.Red, Drawing.Color.Red}, {f.cboAmount.BackColor, f.cboSymbol.BackColor})
            Map(f, "TradeDate", "Ticker", "Memo", "Activity", "Shares", "UnitPrice", "NetAmount", "Fee", "Not Found")
            f.radSaveTemplate.Checked = True
            ' The template is saved under a plain file name in the folder the Save dialog opens on.
            db.Act(Sub(w)
                       w.Controls.OfType(Of ComboBox)().Single(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = "MyTemplate.csv"
                       TestDb.Press("Save")(w)
                   End Sub)
            f.btnNext.PerformClick()
            Assert.True(f.btnValidate.Visible)
            Assert.Equal("TradeDate,Ticker,Memo,Activity,Shares,UnitPrice,NetAmount,Fee,Not Found",
                         File.ReadAllText(Path.Combine(db.Folder, "userFiles", "MyTemplate.csv")))
            f.Dispose()
        End Using
    End Sub

    <Fact>
    Public Sub EarningsConsolidationFoldsAnAccountsRowsIntoOne()
        Using db As New TestDb()
            AddAccount(db)
            db.Query("UPDATE Accounts SET CashBalance = 100")
            db.Query("INSERT INTO EarningsSummary (Symbol, MyID, [Desc], AcctNum, BrokerNum, Interest_YTD, Dividend_YTD, CapGain_YTD, " &
                     "Other_YTD, TL_Earnings_YTD, ReInvested, UnReInvested, Accum_Earnings, isTaxable, isAutoReinvested, TaxYear) VALUES " &
                     "('MSFT', 'BRK100MSFT', 'Microsoft', 'BRK100', 'BROKER1', 1, 10, 0, 0, 11, 4, 7, 11, 'Yes', 'No', '2023'), " &
                     "('IBM', 'BRK100IBM', 'IBM', 'BRK100', 'BROKER1', 2, 5, 3, 1, 11, 0, 11, 11, 'Yes', 'Yes', '2024')")
            ' The account's criteria as FmIncomeReInvest.GetEarningsSummaryRecord builds them.
            Dim rec = Split(myInvestments.EarningsConsolidation.pConsolidateExistingEarningRecsOrGetSingleRecord("BRK100|BROKER1|Yes|No"), "¶")
            Dim rows = db.Query("SELECT * FROM EarningsSummary WHERE AcctNum = 'BRK100'")
            Assert.Equal(1, rows.Rows.Count)
            Dim r = rows.Rows(0)
            Assert.Equal({"EARNINGS", "BRK100EARNINGS", "Earnings", "BROKER1", "Yes", "Yes", "2024"},
                         {r("Symbol"), r("MyID"), r("Desc"), r("BrokerNum"), r("isTaxable"), r("isAutoReinvested"), r("TaxYear")})
            Assert.Equal(New Object() {3.0, 15.0, 3.0, 1.0, 22.0, 4.0, 18.0, 22.0},
                         {r("Interest_YTD"), r("Dividend_YTD"), r("CapGain_YTD"), r("Other_YTD"), r("TL_Earnings_YTD"), r("ReInvested"), r("UnReInvested"), r("Accum_Earnings")})
            Assert.Equal(118.0, db.Scalar("SELECT CashBalance FROM Accounts"))
            Assert.Equal({CStr(r("ID")), "BRK100EARNINGS", "18"}, {rec(0), rec(2), rec(12)})
            ' Called again, the merged row is fetched as it is: its earnings are in the cash already.
            myInvestments.EarningsConsolidation.pConsolidateExistingEarningRecsOrGetSingleRecord("BRK100|BROKER1|Yes|No")
            Assert.Equal(118.0, db.Scalar("SELECT CashBalance FROM Accounts"))
            Assert.Equal(18.0, db.Scalar("SELECT UnReInvested FROM EarningsSummary WHERE AcctNum = 'BRK100'"))

            ' With no rows, a zero row carrying the reinvest choice passed in.
            myInvestments.EarningsConsolidation.pConsolidateExistingEarningRecsOrGetSingleRecord("SAV200|BANK1|No|No")
            Assert.Equal("No", db.Scalar("SELECT isAutoReinvested FROM EarningsSummary WHERE MyID = 'SAV200EARNINGS'"))
            Assert.Equal(0.0, db.Scalar("SELECT TL_Earnings_YTD FROM EarningsSummary WHERE MyID = 'SAV200EARNINGS'"))
        End Using
    End Sub

End Class
