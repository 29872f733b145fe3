''' <summary>
''' InvestMain's data helpers on fresh databases made from the shipped schema, as an unregistered copy
''' on its trial (issue 2).
''' </summary>
Public Class InvestMainTests

    ' As FmAccount's fillValidationInfoIntoArray sets them for an unregistered copy: 30 trial days * 3.
    Private Shared Sub Trial()
        ' pInsertRecord reads gIsRegistered, gTransactionLimit and gTransactionRecCnts, so each
        ' test that inserts calls this first. An unregistered copy gets the limit of 90.
        InvestMain.gIsRegistered = False
        InvestMain.gTransactionLimit = 90
        ' The count comes from the Transactions table itself, so it is 0 on a fresh database and
        ' matches any rows a test already holds. RecordCntOnly returns it as text, hence the CInt.
        InvestMain.gTransactionRecCnts = CInt(InvestMain.pSearch4Record("Transactions", "", "id", "1", "RecordCntOnly"))
    End Sub

    Private Shared Sub Insert(ParamArray ByVal sqls() As String)
        For Each sql As String In sqls
            ' The statement is also the assertion message, so a refused insert names the SQL that
            ' failed.
            Assert.True(InvestMain.pInsertRecord(sql), sql)
        Next
    End Sub

    ' Rows written the way the forms write them: quoted numbers, dates as M/d/yyyy text.
    Private Shared Function Position(ByVal symbol As String, ByVal acct As String, ByVal bought As String, ByVal balance As String, ByVal value As String) As String
        ' Balance fills both Purchased_QTY and Balance, and every lot has a price of 100.00 and a
        ' quote of 110.00. For example, Position("MSFT","A1","1/5/2024","10","1100") is a whole
        ' lot of 10 shares valued at 1100.
        Return "INSERT INTO Positions([Symbol],[Desc],[DatePurchased],[Unit],[Purchase_Price],[Purchased_QTY],[Balance],[Quote_Price],[Market_Value],[AcctNum],[BrokerNum],[isTaxable],[PositionType]) VALUES('" &
            symbol & "','Lot','" & bought & "','Share','100.00','" & balance & "','" & balance & "','110.00','" & value & "','" & acct & "','B1','Yes','Long')"
    End Function

    Private Shared Function Trx(ByVal symbol As String, ByVal day As String, Optional ByVal qty As String = "1") As String
        ' NetAmount is qty with "0.00" appended, which equals qty times the 10.00 unit price only
        ' for whole quantities. Qty "10" gives "100.00", and the default "1" gives "10.00".
        Return "INSERT INTO Transactions([Symbol],[TransactionDesc],[Category],[Type],[Action],[TransactionDate],[Unit],[UnitPrice],[Quantity],[NetAmount],[Fee],[AcctNum],[BrokerNum],[isTaxable]) VALUES('" &
            symbol & "','Trade','Stock','Equity','Buy','" & day & "','Share','10.00','" & qty & "','" & qty & "0.00','0.00','A1','B1','Yes')"
    End Function

    <Fact>
    Public Sub pSearch4Record_FindsARowCountsRowsAndGivesEmptyWhenNothingMatches()
        Using db As New TestDb()
            ' db.Seen gathers the messages shown during the test, so the final Assert.Empty proves
            ' none of these lookups raised one.
            db.Answer()
            ' the seeded Admin, found by a name written in another case; every field in table order
            Assert.Equal("1¶System¶Administrator¶Admin¶V9PNTCIbIB0s//0vQvgAaw==¶10", InvestMain.pSearch4Record("Users", "", "UserName", "ADMIN", "login"))
            ' a numeric ID matched by its quoted text, as FmAccount reads the Validation row
            Dim validation = Split(InvestMain.pSearch4Record("validation", "", "ID", "1", "getValidation"), InvestMain.gFieldSeparator)
            ' The Validation row has 18 fields joined by gFieldSeparator. Field 13 holds the 30 on
            ' which Trial's limit of 90 is built.
            Assert.Equal(18, validation.Length)
            Assert.Equal("30", validation(13))
            ' With no field and no value the count covers the whole table: one user, the seeded
            ' Admin.
            Assert.Equal("1", InvestMain.pSearch4Record("Users", "", "", "", "RecordCntOnly"))
            Assert.Equal("0", InvestMain.pSearch4Record("Transactions", "", "id", "1", "RecordCntOnly"))
            ' A lookup that finds nothing gives an empty string, not Nothing.
            Assert.Equal("", InvestMain.pSearch4Record("Users", "", "UserName", "nobody", "login"))
            Assert.Equal("", InvestMain.pSearch4Record("Transactions", "", "id", "1", "empty"))
            Assert.Empty(db.Seen)
        End Using
    End Sub

    <Fact>
    Public Sub TheSeededAdminPasswordDecryptsWithFmUsersKey()
        Using db As New TestDb()
            db.Answer()
            ' The key is read out of FmUsers.vb's source by a regex that captures the text between
            ' the quotes after secretKey, so this test follows whatever key that form holds.
            Dim key = Text.RegularExpressions.Regex.Match(File.ReadAllText(Path.Combine(TestDb.SourceFolder(), "FmUsers.vb")), "secretKey As String = ""([^""]*)""").Groups(1).Value
            Dim admin = Split(InvestMain.pSearch4Record("Users", "", "UserName", "Admin", "login"), InvestMain.gFieldSeparator)
            ' Field 4 of the login row, the fifth in table order, is the stored password.
            Assert.Equal("me123", PrivateKey.PrivateKey.Decrypt(admin(4), key))
            ' A password beyond ASCII comes back as it was typed.
            Assert.Equal("Zoë€123", PrivateKey.PrivateKey.Decrypt(PrivateKey.PrivateKey.Encrypt("Zoë€123", key), key))
        End Using
    End Sub

    <Fact>
    Public Sub LoopHelpers_GiveDistinctValuesAndSumsOverRows()
        Using db As New TestDb()
            db.Answer()
            Trial()
            ' MSFT and msft differ only in case, and IBM's 2.5 and 300.50 check that fractional
            ' values are summed.
            Insert(Position("MSFT", "A1", "1/5/2024", "10", "1100"), Position("msft", "A2", "2/1/2024", "5", "550"), Position("IBM", "A1", "3/1/2024", "2.5", "300.50"))
            ' distinct without regard to case, in table order
            Assert.Equal("MSFT|IBM", InvestMain.pLoopthroughTblReturnsSglField("Positions", "", "Symbol", "t"))
            ' When SQL is given it replaces the whole-table scan. 'ibm' finds the row stored as
            ' IBM, so the match ignores case.
            Assert.Equal("A1", InvestMain.pLoopthroughTblReturnsSglField("Positions", "Select * From Positions Where [Symbol]='ibm'", "AcctNum", "t"))
            ' Each row pairs a field name with a running total that the helper overwrites in
            ' place. The lower-case market_value still finds Market_Value.
            Dim sums(,) As Object = {{"Balance", 0.0}, {"market_value", 0.0}}
            InvestMain.pLoopthroughTblReturnsSumOfFields("Positions", "", sums, "t")
            ' 10 + 5 + 2.5 = 17.5 shares.
            Assert.Equal(17.5, CDbl(sums(0, 1)))
            ' 1100 + 550 + 300.50 = 1950.5.
            Assert.Equal(1950.5, CDbl(sums(1, 1)))
            Assert.Empty(db.Seen)
        End Using
    End Sub

    <Fact>
    Public Sub InsertRecordThenQuery_OnTheUserAndTheSystemDatabase()
        Using db As New TestDb()
            db.Answer()
            Trial()
            Insert(Trx("MSFT", "1/5/2024", "10"), Trx("ibm", "12/15/2023 3:04:05 PM", "2"))
            ' Fields are joined with | and rows with §, in table order. The text "10" and "100.00"
            ' come back as the numbers 10 and 100. Dates go through CStr, so the expectation
            ' follows the test machine's culture.
            Assert.Equal("MSFT|10|100|" & CStr(#1/5/2024#) & "§ibm|2|20|" & CStr(#12/15/2023 3:04:05 PM#),
                         InvestMain.pQueryTbl4ReturnValue("Select * From Transactions", "Symbol|Quantity|NetAmount|TransactionDate"))
            ' No matching row gives an empty string.
            Assert.Equal("", InvestMain.pQueryTbl4ReturnValue("Select * From Transactions Where [Symbol]='AAPL'", "Symbol"))
            ' sInsertRecord writes to the system database, not the user's. The read-back uses ID
            ' 2, the row after the one TheAgreement already holds.
            Assert.True(InvestMain.sInsertRecord("INSERT INTO TheAgreement([Agreement]) VALUES('Second text')"))
            Assert.Equal("2|Second text", InvestMain.sQueryTbl4ReturnValue("Select [ID],[Agreement] From TheAgreement Where [ID]=2", "ID|Agreement"))
            Assert.Empty(db.Seen)
        End Using
    End Sub

    <Fact>
    Public Sub UpdateHelpers_ParameterisedSingleAndMultiRowAndPlainSql()
        Using db As New TestDb()
            db.Answer()
            Trial()
            Insert("INSERT INTO Profiles([Symbol],[Desc],[Cur_Price],[Is_Active]) VALUES('MSFT','Microsoft','300.00','Yes')",
                   "INSERT INTO Profiles([Symbol],[Desc],[Cur_Price],[Is_Active]) VALUES('IBM','IBM','150.00','Yes')")
            ' FmUsers' quote update: rows matched by lower-case symbols, text parameters into number and date columns
            Assert.Equal("The Profiles Data Table Is Updated", InvestMain.pUpdateRecordUsingStringFieldName("Profiles", "s,s,s,s,s,s,s,s,n",
                "Symbol,CUR_Price,PE_T12,PE_Next_Yr,Fifty2_Wk_Lo,Fifty2_Wk_Hi,PEG,Last_Update,Is_Active",
                "msft,410.5,35.1,30.2,300,420,2.1,12/15/2025,1|ibm,99,20,18,90,160,1.5,1/2/2026,1", "|", ",", "MultiRow"))
            ' Each MultiRow row updated the profile whose Symbol equals its first value, ignoring
            ' case, and the text values were stored as numbers and dates. For example, msft got
            ' 410.5 and a PEG of 2.1.
            Assert.Equal("MSFT|410.5|2.1|" & CStr(#12/15/2025#) & "§IBM|99|1.5|" & CStr(#1/2/2026#),
                         InvestMain.pQueryTbl4ReturnValue("Select * From Profiles", "Symbol|Cur_Price|PEG|Last_Update"))
            ' FmInvestmentObjectProfile's reset: SingleRow has no WHERE, so every row
            InvestMain.pUpdateRecordUsingStringFieldName("Profiles", "s,n", "*,Is_Active", "*,0", "none", ",", "SingleRow")
            Assert.Equal(0L, CLng(db.Scalar("Select count(*) From Profiles Where Is_Active <> 0")))
            ' pSetAndUpdateFieldValue runs the SQL as written, and 'ibm' again matches IBM.
            Assert.True(InvestMain.pSetAndUpdateFieldValue("Profiles", "Update Profiles Set [Desc]='Big Blue', [Is_Active]=True Where [Symbol]='ibm'"))
            ' Booleans come back as False and True, and MSFT keeps the 0 from the reset.
            Assert.Equal("MSFT|Microsoft|False§IBM|Big Blue|True", InvestMain.pQueryTbl4ReturnValue("Select * From Profiles", "Symbol|Desc|Is_Active"))
            Assert.Empty(db.Seen)
        End Using
    End Sub

    <Fact>
    Public Sub pDeleteRecOrReturnDataSet_FillsATypedTableAndDeletes()
        Using db As New TestDb()
            db.Answer()
            Trial()
            ' 'Yes' and 'No' are stored in the boolean Is_Active column as true and false.
            Insert("INSERT INTO Profiles([Symbol],[Last_Update],[Is_Active]) VALUES('MSFT','12/15/2025','Yes')",
                   "INSERT INTO Profiles([Symbol],[Last_Update],[Is_Active]) VALUES('IBM','1/2/2026','No')")
            ' FmInvestmentObjectProfile's query of the inactive profiles; the grid compares the cell = True
            Dim t = InvestMain.pDeleteRecOrReturnDataSet("Select * From Profiles where [Is_Active]<>" & True, "Profiles", "FillDGV").Tables("Profiles")
            ' Concatenating True yields the text "<>True", which the query still reads as a
            ' boolean test, leaving only IBM.
            Assert.Equal(1, t.Rows.Count)
            Assert.Equal("IBM", CStr(t.Rows(0)("Symbol")))
            ' FillDGV gives a typed table: Is_Active is a Boolean and Last_Update a Date, not
            ' text.
            Assert.False(Assert.IsType(Of Boolean)(t.Rows(0)("Is_Active")))
            Assert.Equal(#1/2/2026#, Assert.IsType(Of Date)(t.Rows(0)("Last_Update")))
            ' FmPosition's delete, written without a space before IN
            Assert.NotNull(InvestMain.pDeleteRecOrReturnDataSet("delete from Profiles where [ID]IN (1)", "Profiles", "Delete"))
            ' Only row 1, MSFT, was deleted.
            Assert.Equal("IBM", CStr(db.Scalar("Select group_concat(Symbol) From Profiles")))
            ' A query that fails gives Nothing instead of throwing.
            Assert.Null(InvestMain.pDeleteRecOrReturnDataSet("Select * From NoSuchTable", "NoSuchTable", "FillDGV"))
        End Using
    End Sub

    <Fact>
    Public Sub DateLiteralBetween_PicksTheRowsOfTheRangeAcrossMonthsAndYears()
        Using db As New TestDb()
            db.Answer()
            Trial()
            Insert(Trx("A", "12/31/2023"), Trx("B", "1/5/2024"), Trx("C", "2/10/2024"), Trx("D", "10/1/2024"), Trx("E", "1/5/2025"))
            ' The range is compared as dates, not text. As strings, "10/1/2024" would sort before
            ' "2/10/2024", yet D falls inside 2024 and E, in 2025, is left out.
            Assert.Equal("B§C§D", InvestMain.pQueryTbl4ReturnValue("Select * From Transactions Where [TransactionDate] Between #1/1/2024# And #12/31/2024#", "Symbol"))
            Assert.Equal("A", InvestMain.pQueryTbl4ReturnValue("Select * From Transactions Where [TransactionDate] < #1/1/2024#", "Symbol"))
            ' Equality on a date literal matches the row stored without a time.
            Assert.Equal("B", InvestMain.pQueryTbl4ReturnValue("Select * From Transactions Where [TransactionDate]=#1/5/2024#", "Symbol"))
            Assert.Empty(db.Seen)
        End Using
    End Sub

    <Fact>
    Public Sub pLoopRS4MatchedPosition_SellsAcrossTwoLots()
        Using db As New TestDb()
            db.Answer()
            Trial()
            Insert(Position("MSFT", "A1", "1/5/2024", "10", "1100"), Position("MSFT", "A1", "2/1/2024", "5", "550"))
            Dim sql = "Select * From Positions Where [AcctNum]='A1' And [Symbol]='msft'"
            ' 12 shares: all of the first lot (deleted), 2 of the second (3 left)
            Dim lots = Split(InvestMain.pLoopRS4MatchedPosition(sql, 12, "sell"), InvestMain.gFieldSeparator)
            ' There is one entry per lot touched, joined by gFieldSeparator. Each starts with the
            ' lot ID, the shares taken, the shares left, and whether the lot is deleted or
            ' updated.
            Assert.Equal(2, lots.Length)
            ' Lot 1 is emptied (10 taken, 0 left, so Delete), followed by its stored balance,
            ' price, purchase date and position type.
            Assert.StartsWith("1|10|0|Delete|1|10|100|" & CStr(#1/5/2024#) & "|Long|", lots(0))
            ' Lot 2 supplies the remaining 2 of the 12 and keeps 3 of its 5, so Update.
            Assert.StartsWith("2|2|3|Update|2|5|100|", lots(1))
            ' The first call changed nothing in the table: lot 1 still holds 10 here, and 10
            ' shares use it up exactly.
            Assert.StartsWith("1|10|0|Delete|1|", InvestMain.pLoopRS4MatchedPosition(sql, 10, "sell"))
            ' 20 is more than the 15 held across both lots, so a message replaces the entries.
            Assert.Equal("Insufficient holdings", InvestMain.pLoopRS4MatchedPosition(sql, 20, "sell"))
            Assert.Empty(db.Seen)
        End Using
    End Sub

    <Fact>
    Public Sub pCompactDB_CompactsTheOpenDatabaseInPlace()
        Using db As New TestDb()
            db.Answer()
            Trial()
            For i = 1 To 40
                ' 40 rows of 3000-character symbols make the file grow, so the delete below leaves
                ' free space to reclaim.
                Insert(Trx(New String("X"c, 3000), "1/5/2024"))
            Next
            Assert.NotNull(InvestMain.pDeleteRecOrReturnDataSet("Delete From Transactions", "Transactions", "Delete"))
            Dim file = Path.Combine(db.Folder, "myInvestments.MDB")
            Dim before = New FileInfo(file).Length
            ' The file keeps its name and location, ends smaller, and the temporary copy is
            ' removed afterwards.
            Assert.Equal("The Database Compacted Successfully.", InvestMain.pCompactDB())
            Assert.True(New FileInfo(file).Length < before)
            Assert.False(IO.File.Exists(Path.Combine(db.Folder, "Temp.mdb")))
            ' The compacted file still answers queries: the seeded user is there.
            Assert.Equal("1", InvestMain.pSearch4Record("Users", "", "", "", "RecordCntOnly"))
        End Using
    End Sub

    <Fact>
    Public Sub Trial_RefusesNewRecordsOnceTheLimitIsReached()
        Using db As New TestDb()
            Trial()
            ' this machine's serial is not the empty one of the unregistered Validation row
            Assert.NotEqual("", InvestMain.pGetPCSn())
            ' At the limit, pInsertRecord refuses the row and shows one message, answered with OK.
            InvestMain.gTransactionRecCnts = InvestMain.gTransactionLimit
            db.Answer("OK")
            Assert.False(InvestMain.pInsertRecord(Trx("MSFT", "1/5/2024")))
            Assert.Contains("Update Denied", Assert.Single(db.Seen))
            ' The refused statement never reached the table.
            Assert.Equal(0L, CLng(db.Scalar("Select count(*) From Transactions")))
            ' One below the limit, the same insert goes through.
            InvestMain.gTransactionRecCnts = InvestMain.gTransactionLimit - 1
            Assert.True(InvestMain.pInsertRecord(Trx("MSFT", "1/5/2024")))
        End Using
    End Sub
End Class
