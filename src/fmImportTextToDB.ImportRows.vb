' Imports the rows of the grid dgvMain into the account's database tables, one row at a time,
' after the user confirms. ProcessDGVrowsAndPerformingDataImport reads each unflagged row into a
' pipe-delimited entry and then branches on the action column. Trades go through updateTables,
' using position lots found by pLoopRS4MatchedPosition. Earnings go through the EarningsSummary
' record built by FillEarningsSummaryString, and capital movements through Accounts updates.
' Missing stock profiles are created from Russell3000 data via GetProfileAddNewString, account,
' symbol and broker text is quoted through SqlText, and a row that fails or is skipped gets its
' column-0 value set to 1.
Option Strict Off
Option Explicit On

Partial Public Class fmImportTextToDB
    Inherits System.Windows.Forms.Form

    '----------------------------------------------------------
    ' sub to process the import data from datagrid
    '----------------------------------------------------------
    Private Function ProcessDGVrowsAndPerformingDataImport() As Boolean
        Dim SplitEntry() As String
        Dim SplitPosition() As String

        Dim strNewEntry As String = ""
        Dim sCellValue As String = ""
        Dim sDesc As String = ""
        Dim sLotDesc As String = ""
        Dim sChars As String = ""
        Dim sDate As String = ""
        Dim sMatchedLots As String = ""
        Dim sPrice As String = ""
        ' sPosType and sOpenDesc keep their values from one row to the next; only the sell/buy
        ' back branch changes them, and it sets both before it uses them.
        Dim sPosType As String = "Long"
        Dim sOpenDesc As String = "Purchased"
        Dim sTranDesc As String = ""
        Dim sCheck4Entry As String = ""
        Dim sNewReInvested As String = ""
        Dim sNewUnReInvested As String = ""
        Dim sAction As String = ""
        Dim sSymbol As String = ""
        Dim sAmount As String = ""
        Dim sCharges As String = ""
        Dim sMessage As String = ""
        Dim sQuantity As String = ""
        ' IsEarning marks deposit, withdrawal and expenses rows, whose prepared Accounts update
        ' and Capital transaction run after the Select; it is cleared at the start of every row.
        Dim IsEarning As Boolean
        Dim sRetValue As String

        '-- let's ask if the user positively wants to import the data to db
        sMessage = "You are about to import data to your database. WARNING! Any entry made by this process can not be reversed other than the restore of the entire database from your last backup, if any. Are you sure to continue? "
        '-- to log the import activity
        lstImportLogs.Items.Add("Date: " & Now())
        lstImportLogs.Items.Add("Broker: " & lblBrokerNum.Text)
        lstImportLogs.Items.Add("Account: " & cboAccount.Text)
        lstImportLogs.Items.Add("Source File: " & txtCSVFile.Text)
        ' The count minus one matches the loop below, which never processes the grid's last row.
        lstImportLogs.Items.Add("Number of lines to process: " & dgvMain.Rows.Count - 1)
        lstImportLogs.Items.Add("----- Data import in progress -----")

        ' The log header is already written at this point, so declining leaves it in lstImportLogs
        ' with no rows after it.
        If MsgBox(sMessage, vbYesNo, "Warning!") = vbNo Then
            Return False
        End If

        ' RowCount - 2 stops before the grid's last row; with five rows, j runs from 0 to 3.
        For j = 0 To dgvMain.RowCount - 2 Step 1
            IsEarning = False
            'ok. lets process those with "process" key and perform tasks along the row column indices
            If Not CBool(dgvMain.Rows(j).Cells(0).Value) Then
                ' The action is taken from column 5 before the column loop, and the loop below has
                ' no branch for that index.
                sAction = dgvMain.Rows(j).Cells(5).Value.ToString
                ' Columns 2 to the last are read, but only 2, 3, 4, 6, 7, 8 and 9 are kept, and a
                ' DBNull cell becomes an empty string.
                For x = 2 To dgvMain.ColumnCount - 1 Step 1
                    If Not IsDBNull(dgvMain.Rows(j).Cells(x).Value) Then
                        sCellValue = dgvMain.Rows(j).Cells(x).Value
                    Else
                        sCellValue = ""
                    End If
                    ' Each column index fills exactly one field variable; columns past 9 are read
                    ' but nothing is done with them.
                    If x = 2 Then
                        sDate = sCellValue
                    End If
                    If x = 3 Then
                        sSymbol = sCellValue
                    End If
                    If x = 4 Then
                        sChars = sCellValue
                    End If
                    If x = 6 Then
                        sQuantity = sCellValue
                    End If
                    If x = 7 Then
                        sPrice = sCellValue
                    End If
                    If x = 8 Then
                        ' Amount and charges are reformatted to two decimals, so 12.5 becomes
                        ' 12.50; an empty cell cannot convert to Double and throws.
                        sAmount = Format(CType(sCellValue, Double), "0.00")
                    End If
                    If x = 9 Then
                        sCharges = Format(CType(sCellValue, Double), "0.00")
                    End If
                Next
                ' Because the entry is always built in the same order, index 4 is always the
                ' quantity and index 6 the two-decimal amount quoted by later log lines.
                strNewEntry = sDate & "|" & sSymbol & "|" & sChars & "|" & sAction & "|" & sQuantity & "|" & sPrice & "|" & sAmount & "|" & sCharges

                ' The action is matched without regard to case; any action not listed falls to
                ' Case Else, which only logs it and flags the row.
                Select Case sAction.ToLower
                    Case "sell short"
                        sTranDesc = "Sell Short " & sQuantity & " Shares of " & sSymbol

                        lstImportLogs.Items.Add(sTranDesc)

                        ' Here SplitPosition is the row alone, indices 0 to 7, because a short
                        ' sale is passed to updateTables without a lot record joined to it.
                        SplitPosition = Split(strNewEntry, "|")
                        '12/27/2010 - check profile and russell 3000 database to see if a profile for the stock is there. if not add one
                        sCheck4Entry = "Select [symbol], [Category], [Type] From Profiles where [Symbol]='" & SqlText(sSymbol) & "'"
                        ' A profile counts as present only when its Category reads back non-empty;
                        ' otherwise one is built from the Russell3000 row for the symbol.
                        If pQueryTbl4ReturnValue(sCheck4Entry, "Category") = "" Then
                            Dim sProfileInsert As String = ""
                            Dim sDBRequest As String = ""
                            Dim sDBResponse As String = ""
                            Dim sDBFields As String = ""

                            sDBFields = "[Symbol],[Description],[Category],[CapSize],[Characteristic],[Type],[Beg_Yr_Price],[Cur_Price] "

                            Dim sProfileFieldRecords As String = "Symbol|Description|Category|CapSize|Characteristic|Type|Beg_Yr_Price|Cur_Price"
                            sDBRequest = "Select " & sDBFields & " From Russell3000 where [Symbol]='" & SqlText(sSymbol) & "'"
                            sDBResponse = sQueryTbl4ReturnValue(sDBRequest, sProfileFieldRecords)
                            If sDBResponse = "" Then
                                ' With no Russell3000 match, a placeholder record is used: the
                                ' symbol as both symbol and description, NA for the four text
                                ' fields and 0.00 for both prices.
                                sDBResponse = sSymbol & "|" & sSymbol & "|NA|NA|NA|NA|0.00|0.00"
                            Else
                                ' When several records come back joined by gRecSeparator, only the
                                ' first one feeds the new profile.
                                If sDBResponse.Contains(gRecSeparator) Then
                                    Dim sResultArray() As String
                                    sResultArray = Split(sDBResponse, gRecSeparator)
                                    sDBResponse = sResultArray(0)
                                End If
                            End If
                            'get add to profiles string:
                            sProfileInsert = GetProfileAddNewString(sDBResponse)
                            ' The result of pInsertRecord is not checked, so a failed profile
                            ' insert does not stop the trade from being recorded.
                            pInsertRecord(sProfileInsert)
                        End If
                        '---- end adding entry to profiles based on russell 3000 record data.

                        If Not updateTables(SplitPosition, "Sell Short") Then
                            ' A failed trade update flags the row and ends the whole import with
                            ' False, so no later rows are processed.
                            lstImportLogs.Items.Add("  Skipped: data table update error")
                            dgvMain.Rows(j).Cells(0).Value = 1
                            Return False
                        End If
                    Case "sell", "buy back"

                        ' A buy back is matched against Short positions and a sell against Long
                        ' ones; sPosType picks the positions searched, and sOpenDesc only feeds
                        ' the log text.
                        If sAction.ToLower = "buy back" Then
                            sPosType = "Short"
                            sOpenDesc = "Sell-Short"
                        Else
                            sPosType = "Long"
                            sOpenDesc = "Purchased"
                        End If
                        sTranDesc = sAction & "  " & sQuantity & " Shares of " & sSymbol
                        '-- Create and return the sell line
                        sCheck4Entry = "Select * From positions Where [AcctNum]='" & SqlText(cboAccount.Text) & "' And " & _
                                     "[Symbol]='" & SqlText(sSymbol) & "' And " & _
                                     "[PositionType] = '" & sPosType & "'"

                        ' The return is read three ways: containing gFieldSeparator means several
                        ' lots, containing only "|" means one lot record, and anything else is a
                        ' message that is logged as the skip reason.
                        sRetValue = pLoopRS4MatchedPosition(sCheck4Entry, sQuantity, "DataImportProcess")
                        sMatchedLots = sRetValue
                        If sMatchedLots.Contains(gFieldSeparator) Then
                            sChars = sTranDesc & " that " & sOpenDesc & " (split enties)"
                            lstImportLogs.Items.Add(sChars)
                            ' Each element of SplitEntry is one lot's pipe-delimited record; it is
                            ' joined after the row's eight fields and passed to updateTables as
                            ' "Sell" or "Buy Back", according to the position type.
                            SplitEntry = Split(sMatchedLots, gFieldSeparator)
                            For i = 0 To SplitEntry.GetLength(0) - 1 Step 1
                                If i > 0 Then
                                    sCharges = 0
                                End If
                                ' Indices 0 to 7 are the row fields in this order: sDate,
                                ' sSymbol, sChars, sAction, sQuantity, sPrice, sAmount,
                                ' sCharges. The matched lot's fields start at index 8, so
                                ' SplitPosition(9), (14) and (15) are that record's second,
                                ' seventh and eighth fields.
                                SplitPosition = Split(strNewEntry & "|" & SplitEntry(i), "|")
                                ' For example, a lot record whose second field is 40 and whose
                                ' seventh is 25.10 logs as its eighth field followed by "40 shares
                                ' @ 25.10".
                                sLotDesc = SplitPosition(15) & " " & SplitPosition(9) & " shares @ " & SplitPosition(14)
                                lstImportLogs.Items.Add("  " & sLotDesc)
                                ' If any lot fails, the import ends with False, and the lots
                                ' handled earlier in this loop stay applied.
                                If Not updateTables(SplitPosition, If(sPosType = "Long", "Sell", "Buy Back")) Then
                                    lstImportLogs.Items.Add("  Skipped: data table update error")
                                    dgvMain.Rows(j).Cells(0).Value = 1
                                    Return False
                                End If
                            Next i
                        Else
                            sChars = sTranDesc & " that " & sOpenDesc
                            lstImportLogs.Items.Add(sChars)
                            ' A single lot uses the same layout as the split case, with its record
                            ' appended after index 7.
                            If sMatchedLots.Contains("|") Then
                                SplitPosition = Split(strNewEntry & "|" & sMatchedLots, "|")
                                sLotDesc = SplitPosition(15) & " " & SplitPosition(9) & " shares @ " & SplitPosition(14)
                                lstImportLogs.Items.Add("  " & sLotDesc)
                                If Not updateTables(SplitPosition, If(sPosType = "Long", "Sell", "Buy Back")) Then
                                    lstImportLogs.Items.Add("  Skipped: data table update error")
                                    dgvMain.Rows(j).Cells(0).Value = 1
                                    Return False
                                End If
                            Else
                                ' An unmatched sale flags the row, but the loop goes on to the
                                ' next row, unlike an update failure.
                                lstImportLogs.Items.Add("  Skipped: " & sMatchedLots)
                                dgvMain.Rows(j).Cells(0).Value = 1
                            End If
                        End If
                    Case "buy"
                        sTranDesc = "Buy " & sQuantity & " Shares of " & sSymbol

                        lstImportLogs.Items.Add(sTranDesc)

                        ' The same profile check as for the short sale runs first, then the row
                        ' alone is passed to updateTables as "Buy".
                        SplitPosition = Split(strNewEntry, "|")
                        '12/27/2010 - check profile and russell 3000 database to see if a profile for the stock is there. if not add one
                        sCheck4Entry = "Select [symbol], [Category], [Type] From Profiles where [Symbol]='" & SqlText(sSymbol) & "'"
                        If pQueryTbl4ReturnValue(sCheck4Entry, "Category") = "" Then
                            Dim sProfileInsert As String = ""
                            Dim sDBRequest As String = ""
                            Dim sDBResponse As String = ""
                            Dim sDBFields As String = ""

                            sDBFields = "[Symbol],[Description],[Category],[CapSize],[Characteristic],[Type],[Beg_Yr_Price],[Cur_Price] "

                            Dim sProfileFieldRecords As String = "Symbol|Description|Category|CapSize|Characteristic|Type|Beg_Yr_Price|Cur_Price"
                            sDBRequest = "Select " & sDBFields & " From Russell3000 where [symbol]='" & SqlText(sSymbol) & "'"
                            sDBResponse = sQueryTbl4ReturnValue(sDBRequest, sProfileFieldRecords)
                            If sDBResponse = "" Then
                                sDBResponse = sSymbol & "|" & sSymbol & "|NA|NA|NA|NA|0.00|0.00"
                            Else
                                If sDBResponse.Contains(gRecSeparator) Then
                                    Dim sResultArray() As String
                                    sResultArray = Split(sDBResponse, gRecSeparator)
                                    sDBResponse = sResultArray(0)
                                End If

                            End If
                            'get add to profiles string:
                            sProfileInsert = GetProfileAddNewString(sDBResponse)
                            pInsertRecord(sProfileInsert)
                        End If
                        '---- end adding entry to profiles based on russell 3000 record data.

                        If Not updateTables(SplitPosition, "Buy") Then
                            lstImportLogs.Items.Add("  Skipped: data table update error")
                            dgvMain.Rows(j).Cells(0).Value = 1
                            Return False
                        End If
                    Case "reinvested"

                        ' For reinvested rows the money moved is the amount column, while the
                        ' quantity column is what the position lookup below uses.
                        sTranDesc = "Earnings Reinvested on " & sSymbol.ToUpper
                        sChars = sTranDesc
                        '-- earnings
                        lstImportLogs.Items.Add(sChars & " - " & "Amount: " & sAmount)

                        '--update the earnings table
                        sCheck4Entry = "Select * From EarningsSummary Where [MyID] = '" & SqlText(cboAccount.Text & "EARNINGS") & "'"
                        ' The earnings summary record is keyed by the account text followed by
                        ' EARNINGS; an empty result means there is nothing to reinvest, and the
                        ' row is flagged.
                        sRetValue = pSearch4Record("EarningsSummary", sCheck4Entry, "[MyID]", cboAccount.Text & "EARNINGS", "ImportWizard:EI")
                        If sRetValue = "" Then
                            lstImportLogs.Items.Add("  Skipped. No earnings in record to 'Reinvest'")
                            dgvMain.Rows(j).Cells(0).Value = 1
                        Else
                            ' Judging by the UPDATE below, index 0 is the record's ID, 11 its
                            ' ReInvested value and 12 its UnReInvested value.
                            SplitPosition = Split(sRetValue, gFieldSeparator)
                            ' For example, with UnReInvested at 25.50, an amount of 30.00 is
                            ' refused, while an amount of exactly 25.50 is allowed and leaves
                            ' 0.00.
                            If CType(sAmount, Double) > CType(SplitPosition(12), Double) Then
                                lstImportLogs.Items.Add("  Skipped. Not enough earnings in record to 'Reinvest'")
                                dgvMain.Rows(j).Cells(0).Value = 1
                            Else
                                ' For example, ReInvested 10.00, UnReInvested 25.50 and an amount
                                ' of 5.50 give 15.50 and 20.00; the money moves between the two
                                ' columns and their sum stays the same.
                                sNewReInvested = Format(CDbl(SplitPosition(11)) + CDbl(sAmount), "0.00")
                                sNewUnReInvested = Format(CDbl(SplitPosition(12)) - CDbl(sAmount), "0.00")

                                sCheck4Entry = "UPDATE EarningsSummary SET [ReInvested] = '" & sNewReInvested & "', [UnReInvested] = '" & sNewUnReInvested & "' Where [ID] = " & SplitPosition(0)
                                ' The update is tried twice, 100 ms apart; if both attempts fail,
                                ' the row is flagged and GoTo exitme2 jumps past the position
                                ' update, so no shares are added.
                                If Not pSetAndUpdateFieldValue("EarningsSumary", sCheck4Entry) Then
                                    '--- if error make one more attempt
                                    System.Threading.Thread.Sleep(100)
                                    If Not pSetAndUpdateFieldValue("EarningsSumary", sCheck4Entry) Then
                                        lstImportLogs.Items.Add("  Skipped. EarningsSummary table update error.")
                                        dgvMain.Rows(j).Cells(0).Value = 1
                                        GoTo exitme2
                                    End If
                                End If


                                sCheck4Entry = "Select * From positions Where [AcctNum]='" & SqlText(cboAccount.Text) & "' And " & _
                                            "[Symbol]='" & SqlText(sSymbol) & "' And " & _
                                            "[PositionType] = 'Long'"
                                ' Only one long position is fetched, and the reinvested shares are
                                ' added to it through updateTables as "ReInvested".
                                sRetValue = pLoopRS4MatchedPosition(sCheck4Entry, sQuantity, "RetrieveSingleRecordOnly")
                                sMatchedLots = sRetValue
                                If sMatchedLots.Contains("|") Then
                                    ' The joined array has the same layout as for sales, so
                                    ' indices 9, 14 and 15 again come from the matched position
                                    ' record.
                                    SplitPosition = Split(strNewEntry & "|" & sMatchedLots, "|")
                                    sLotDesc = "Add to existing Position that purchased on " & SplitPosition(15) & " " & SplitPosition(9) & " shares @ " & SplitPosition(14)
                                    lstImportLogs.Items.Add("  " & sLotDesc)
                                    If Not updateTables(SplitPosition, "ReInvested") Then
                                        lstImportLogs.Items.Add("  Skipped: data table update error")
                                        dgvMain.Rows(j).Cells(0).Value = 1
                                        Return False
                                    End If
                                Else
                                    ' By this point the summary has already moved the amount to
                                    ' ReInvested; this branch only logs the message and flags the
                                    ' row.
                                    lstImportLogs.Items.Add("  " & sMatchedLots & ". Line not imported.")
                                    dgvMain.Rows(j).Cells(0).Value = 1
                                End If
                            End If
                        End If
' exitme2 marks the end of the reinvested case and is reached early only through the GoTo after a
' failed summary update.
exitme2:
                    Case "dividend", "cap gain", "interest", "other income", "foreign tax paid"
                        If sAction.ToLower = "foreign tax paid" Then
                            ' Foreign tax is handled as a negative amount, so 3.20 becomes -3.20
                            ' and lowers Other_YTD, CashBalance and Accum_Earnings below.
                            sAmount = Format(CDbl(sAmount) * -1, "0.00")
                        End If
                        Dim sTempEarningRec As String = ""
                        Dim sEarningsMode As String = "ConsolidateEarnings"
                        Dim sRequestedEarnings As String = ""
                        Dim sOpMode As String = "Update"
                        Dim bIsConsolidated As Boolean = True

                        sTranDesc = "Earnings on " & sSymbol.ToUpper
                        sChars = sTranDesc
                        '-- earnings
                        lstImportLogs.Items.Add(sChars & " - " & "Amount: " & sAmount)

                        '--update the earnings table
                        sCheck4Entry = "Select * From EarningsSummary Where [MyID] = '" & SqlText(cboAccount.Text & "EARNINGS") & "'"
                        sRetValue = pSearch4Record("EarningsSummary", sCheck4Entry, "[MyID]", cboAccount.Text & "EARNINGS", "ImportWizard:EI")
                        ' When no summary record exists yet, existing earning records are
                        ' consolidated into one, and a new summary row is inserted from it with
                        ' this amount added.
                        If sRetValue = "" Then 'start new account earnings (EARNINGS) from TXT file
                            sTempEarningRec = ConsolidateExistingEarningRecsOrGetSingleRecord(sEarningsMode)

                            '-- add new earning entry
                            sOpMode = "AddNew"
                            ' FillEarningsSummaryString takes the tax year from sDate, so the
                            ' row's date column decides the TaxYear written.
                            sRequestedEarnings = FillEarningsSummaryString(sTempEarningRec, CDbl(sAmount), sDate, sAction, sOpMode)
                            If pInsertRecord(sRequestedEarnings) Then
                                'update account cash balance
                                If Not sTempEarningRec.StartsWith("|") Then
                                    Dim sResult() As String = Split(sTempEarningRec, "|")
                                    bIsConsolidated = DelOldEarningsRecordsAfterConsolidation(sResult(EarningsSummaryFld.ID))
                                    ' If the deletion is reported as failed, no cash is credited
                                    ' for the consolidated total.
                                    If bIsConsolidated Then
                                        '-- resplit sTempEarningRec as the content may have changed.
                                        sResult = Split(sTempEarningRec, "|")
                                        ' The consolidated unreinvested total is added to cash
                                        ' only after the old records were deleted.
                                        sCheck4Entry = "Update Accounts Set [CashBalance] = [CashBalance] + 0 + " & Str(CDbl(sResult(EarningsSummaryFld.UnReInvested))) & " Where AcctNum = '" & SqlText(cboAccount.Text) & "'"
                                        ' A credit that still fails after one retry is only
                                        ' logged, with the amount to adjust by hand, and the
                                        ' import carries on.
                                        If Not pSetAndUpdateFieldValue("Accounts", sCheck4Entry) Then
                                            System.Threading.Thread.Sleep(100)
                                            If Not pSetAndUpdateFieldValue("Accounts", sCheck4Entry) Then
                                                lstImportLogs.Items.Add("The cash balance upate failed. Please make adjustment of " & sResult(EarningsSummaryFld.UnReInvested) & " to account: " & cboAccount.Text)
                                            End If
                                        End If
                                    End If
                                End If
                            Else
                                lstImportLogs.Items.Add("  Skipped: data table update error")
                                dgvMain.Rows(j).Cells(0).Value = 1
                                Return False
                            End If

                        Else

                            ' When a summary record exists, the single record is fetched and
                            ' updated in place.
                            sEarningsMode = "GetSingleRecord"
                            sTempEarningRec = ConsolidateExistingEarningRecsOrGetSingleRecord(sEarningsMode)

                            '-- update the earnings entry
                            sOpMode = "UPdate"
                            ' Any mode other than the exact string AddNew makes
                            ' FillEarningsSummaryString build an UPDATE, so this casing still
                            ' yields an update.
                            sRequestedEarnings = FillEarningsSummaryString(sTempEarningRec, CDbl(sAmount), sDate, sAction, sOpMode)
                            If Not pSetAndUpdateFieldValue("EarningsSummary", sRequestedEarnings) Then
                                System.Threading.Thread.Sleep(100)
                                If Not pSetAndUpdateFieldValue("EarningsSummary", sRequestedEarnings) Then
                                    lstImportLogs.Items.Add("  Skipped: data table update error")
                                    dgvMain.Rows(j).Cells(0).Value = 1
                                    Return False
                                End If
                            End If
                        End If

                        ' The Accounts update runs for every earnings row; if it fails after a
                        ' retry, the log quotes index 6, which is the amount as it stood in the
                        ' grid row, and the import goes on.
                        SplitPosition = Split(strNewEntry, "|")
                        'update account cash balance
                        sCheck4Entry = "Update Accounts Set [CashBalance] = [CashBalance] + 0 + " & Str(CDbl(sAmount)) & _
                                    ", [Charges] = [Charges] + 0 + " & Str(CDbl(sCharges)) & _
                                    ", [Accum_Earnings] = [Accum_Earnings] + 0 + " & Str(CDbl(sAmount)) & _
                                    " Where AcctNum = '" & SqlText(cboAccount.Text) & "'"
                        If Not pSetAndUpdateFieldValue("Accounts", sCheck4Entry) Then
                            System.Threading.Thread.Sleep(100)
                            If Not pSetAndUpdateFieldValue("Accounts", sCheck4Entry) Then
                                lstImportLogs.Items.Add("The cash balance upate failed. Please make adjustment of " & SplitPosition(6) & " to account: " & cboAccount.Text)
                            End If
                        End If
                        sDesc = sAction & " - " & sSymbol
                        ' The earnings row is recorded as a transaction of category Earnings, with
                        ' the action passed as the type and used for the description.
                        InsertNewTransactionRec(SplitPosition, "Earnings", sAction, sDesc, sAction)
                    Case "deposit"
                        ' A deposit takes its description from column 4, and the prepared update
                        ' raises Investment and CashBalance by the amount and Charges by the
                        ' charges; it runs after the Select.
                        sDesc = sChars

                        IsEarning = True
                        lstImportLogs.Items.Add(sDesc & ". Amount: " & sAmount)

                        'update account table
                        sCheck4Entry = "Update Accounts Set [Investment] = [Investment] + 0 + " & Str(CDbl(sAmount)) & _
                                       ", [CashBalance] = [CashBalance] + 0 + " & Str(CDbl(sAmount)) & _
                                       ", [Charges] = [Charges] + 0 + " & Str(CDbl(sCharges)) & _
                                       " Where AcctNum = '" & SqlText(cboAccount.Text) & "'"
                    Case "withdrawal"
                        sDesc = sChars
                        ' For example, a 200.00 withdrawal becomes -200.00, so Investment and
                        ' CashBalance fall by 200.00 and WithDraw rises by 200.00.
                        sAmount = Format(CDbl(sAmount) * -1, "0.00")
                        lstImportLogs.Items.Add(sDesc & ". Amount: " & sAmount)

                        IsEarning = True

                        'update account table
                        sCheck4Entry = "Update Accounts Set [Investment] = [Investment] + 0 + " & Str(CDbl(sAmount)) & _
                                        ", [CashBalance] = [CashBalance] + 0 + " & Str(CDbl(sAmount)) & _
                                        ", [Charges] = [Charges] + 0 + " & Str(CDbl(sCharges)) & _
                                        ", [WithDraw] = [WithDraw] + 0 + " & Str(CDbl(sAmount) * -1) & _
                                        " Where AcctNum = '" & SqlText(cboAccount.Text) & "'"
                    Case "expenses"
                        sDesc = sChars
                        ' For example, an amount of 15.00 with charges of 1.00 lowers CashBalance
                        ' by 15.00 and raises Charges by 16.00, the charges plus the expense.
                        sAmount = Format(CDbl(sAmount) * -1, "0.00")
                        lstImportLogs.Items.Add(sDesc & ". Amount: " & sAmount)

                        IsEarning = True
                        'update account table
                        sCheck4Entry = "Update Accounts Set [CashBalance] = [CashBalance] + 0 + " & Str(CDbl(sAmount)) & _
                                        ", [Charges] = [Charges] + 0 + " & Str(CDbl(sCharges)) & "+" & Str(CDbl(sAmount) * -1) & _
                                        " Where AcctNum = '" & SqlText(cboAccount.Text) & "'"
                    Case Else
                        lstImportLogs.Items.Add("Transaction type not supported '" & sAction & "' - Amount: " & sAmount)
                        dgvMain.Rows(j).Cells(0).Value = 1
                End Select
                ' Deposits, withdrawals and expenses share this tail: their prepared Accounts
                ' update runs with one retry, and the row is recorded as a Capital transaction
                ' even when that update failed.
                If IsEarning Then
                    ' SplitPosition is rebuilt from strNewEntry, which was formed before any
                    ' negation, so index 6 still holds the grid's own amount.
                    SplitPosition = Split(strNewEntry, "|")
                    If Not pSetAndUpdateFieldValue("Accounts", sCheck4Entry) Then
                        '--- if error make one more attempt
                        System.Threading.Thread.Sleep(100)
                        If Not pSetAndUpdateFieldValue("Accounts", sCheck4Entry) Then
                            lstImportLogs.Items.Add("The cash balance upate failed. Please make adjustment of " & SplitPosition(6) & " to account: " & cboAccount.Text)
                        End If
                    End If
                    InsertNewTransactionRec(SplitPosition, "Capital", sAction, sDesc, sAction)
                End If
            End If
        Next

        Return True

    End Function
    ''' <summary>
    ''' Deletes the EarningsSummary rows named in the first pipe field of sIDs; that text is placed
    ''' inside IN (...), so it may be one ID or a comma-separated list. Success is judged by the
    ''' word "successfully" in the message from pArchiveOrDeleteRecords; any other message is shown
    ''' to the user and False is returned.
    ''' </summary>
    Private Function DelOldEarningsRecordsAfterConsolidation(ByVal sIDs As String) As Boolean
        Dim sSearchResult() As String
        Dim sIDList As String
        Dim sSQLstring As String
        Dim sResult As String


        sSearchResult = Split(sIDs, "|")
        sIDList = sSearchResult(0)
        sSQLstring = "Delete From EarningsSummary where [ID] IN (" & sIDList & ")"
        sResult = pArchiveOrDeleteRecords(sSQLstring)
        If sResult.Contains("successfully") Then
            Return True
        Else
            MsgBox(sResult, MsgBoxStyle.Information, "Record Deletion")
            Return False
        End If

    End Function
    ''' <summary>
    ''' Builds the INSERT or UPDATE text for the account's earnings summary after adding dAmount to
    ''' the YTD field for sType and to the running totals. sEarnings is a pipe-delimited summary
    ''' record read by EarningsSummaryFld positions; sOpMode "AddNew" gives an INSERT, and any other
    ''' value gives an UPDATE of the record's ID.
    ''' </summary>
    Private Function FillEarningsSummaryString(ByVal sEarnings As String, _
                                                    ByVal dAmount As Double, _
                                                    ByVal sdate As String, _
                                                    ByVal sType As String, _
                                                    ByVal sOpMode As String) As String
        Dim SplitEntry() As String
        Dim sDBfield As String = "Other_YTD"
        Dim sAccNumEarningName As String = ""
        Dim sTempNum As String = ""
        Dim nYear As Integer

        Dim strTaxYear As String
        Dim sInterest_YTD As String
        Dim sDividend_YTD As String
        Dim sCapGain_YTD As String
        Dim sOther_YTD As String
        Dim sTL_Earnings_YTD As String
        Dim sReInvested As String
        Dim sUnReInvested As String
        Dim sAccum_Earnings As String
        Dim IsAutoReinvested As String
        Dim sUpdStr As String = ""

        sAccNumEarningName = cboAccount.Text & "EARNINGS"

        SplitEntry = Split(sEarnings, "|")

        sInterest_YTD = SplitEntry(EarningsSummaryFld.Interest_YTD)
        sDividend_YTD = SplitEntry(EarningsSummaryFld.Dividend_YTD)
        sCapGain_YTD = SplitEntry(EarningsSummaryFld.CapGain_YTD)
        sOther_YTD = SplitEntry(EarningsSummaryFld.Other_YTD)
        sTL_Earnings_YTD = SplitEntry(EarningsSummaryFld.TL_Earnings_YTD)
        sReInvested = SplitEntry(EarningsSummaryFld.ReInvested)
        sUnReInvested = SplitEntry(EarningsSummaryFld.UnReInvested)
        sAccum_Earnings = SplitEntry(EarningsSummaryFld.Accum_Earnings)
        IsAutoReinvested = "Yes"
        ' isAutoReinvested is stored as Yes or No from chkIsERi, the same box that decides below
        ' whether UnReInvested grows.
        If Not chkIsERi.Checked Then
            IsAutoReinvested = "No"
        End If
        ' sdate is the date column (column 2), so for earnings rows it must convert to a date, and
        ' its year becomes TaxYear. A non-date value throws here.
        nYear = Year(sdate)
        strTaxYear = nYear.ToString

        ' Each earnings type maps to one YTD column, and other income and foreign tax paid share
        ' Other_YTD; for example, Dividend_YTD 12.40 plus 3.10 gives 15.50.
        If sType.ToLower = "interest" Then
            sInterest_YTD = Format(CDbl(sInterest_YTD) + dAmount, "0.00")
            sTempNum = sInterest_YTD
            sDBfield = "Interest_YTD"
        End If
        If sType.ToLower = "dividend" Then
            sDividend_YTD = Format(CDbl(sDividend_YTD) + dAmount, "0.00")
            sTempNum = sDividend_YTD
            sDBfield = "Dividend_YTD"
        End If
        If sType.ToLower = "cap gain" Then
            sCapGain_YTD = Format(CDbl(sCapGain_YTD) + dAmount, "0.00")
            sTempNum = sCapGain_YTD
            sDBfield = "CapGain_YTD"
        End If
        If sType.ToLower = "other income" Then
            sOther_YTD = Format(CDbl(sOther_YTD) + dAmount, "0.00")
            sTempNum = sOther_YTD
            sDBfield = "Other_YTD"
        End If
        If sType.ToLower = "foreign tax paid" Then
            sOther_YTD = Format(CDbl(sOther_YTD) + dAmount, "0.00")
            sTempNum = sOther_YTD
            sDBfield = "Other_YTD"
        End If
        ' TL_Earnings_YTD and Accum_Earnings always take the amount, UnReInvested grows only when
        ' chkIsERi is checked, and ReInvested is carried over unchanged.
        sTL_Earnings_YTD = Format(CDbl(sTL_Earnings_YTD) + dAmount, "0.00")
        If chkIsERi.Checked Then
            sUnReInvested = Format(CDbl(sUnReInvested) + dAmount, "0.00")
        End If
        sAccum_Earnings = Format(CDbl(sAccum_Earnings) + dAmount, "0.00")
        If sOpMode = "AddNew" Then
            ' The INSERT writes every column, with Symbol set to EARNINGS and MyID set to the
            ' account text plus EARNINGS, which is the key the import searches by.
            sUpdStr = "INSERT INTO EarningsSummary([Symbol],[MyID],[Desc],[AcctNum],[BrokerNum],[Interest_YTD]," & _
                "[Dividend_YTD],[CapGain_YTD],[Other_YTD],[TL_Earnings_YTD],[ReInvested],[UnReInvested]," & _
                     "[Accum_Earnings],[isTaxable],[isAutoReinvested],[TaxYear]) VALUES(" & _
                     "'EARNINGS'," & _
                    "'" & SqlText(sAccNumEarningName) & "','Earnings','" & _
                    SqlText(cboAccount.Text) & "','" & SqlText(strBrokerNum) & "','" & sInterest_YTD & "','" & sDividend_YTD & "','" & sCapGain_YTD & _
                    "','" & sOther_YTD & "','" & sTL_Earnings_YTD & "','" & sReInvested & "','" & sUnReInvested & "','" & sAccum_Earnings & _
                    "','" & SqlText(txtTaxable.Text) & "','" & IsAutoReinvested & "','" & strTaxYear & "')"
        Else
            ' The UPDATE sets only the one changed YTD column plus the totals and TaxYear, so the
            ' other YTD columns keep their stored values.
            sUpdStr = "UPDATE EarningsSummary Set " & _
                    "[" & sDBfield & "] = '" & sTempNum & _
                    "', [TL_Earnings_YTD] = '" & sTL_Earnings_YTD & _
                    "', [ReInvested] = '" & sReInvested & _
                    "', [UnReInvested] = '" & sUnReInvested & _
                    "', [Accum_Earnings] = '" & sAccum_Earnings & _
                    "', [TaxYear] = '" & strTaxYear & _
                    "' WHERE [ID] = " & SplitEntry(EarningsSummaryFld.ID)
        End If
        Return sUpdStr
    End Function
    ''' <summary>
    ''' Doubles single quotes so a value can sit inside a quoted SQL literal, turning AB'C into
    ''' AB''C; Nothing becomes an empty string.
    ''' </summary>
    Private Function SqlText(ByVal sValue As String) As String
        If sValue Is Nothing Then
            Return ""
        End If
        Return sValue.Replace("'", "''")
    End Function
    ''' <summary>
    ''' Builds the INSERT of a new Profiles row from one record in the order
    ''' Symbol|Description|Category|CapSize|Characteristic|Type|Beg_Yr_Price|Cur_Price (a Russell3000
    ''' row or the placeholder); the P/E fields start at 0.00.
    ''' </summary>
    Private Function GetProfileAddNewString(ByVal sRec As String) As String
        ' ReDim Preserve to eight slots lets indices 0 to 7 be read even from a shorter record,
        ' and the new slots are Nothing, which SqlText returns as empty text; fields past the
        ' eighth are dropped.
        Dim aRec() As String = Split(sRec, "|")
        ' The query helper trims empty fields off the end of a record.
        ReDim Preserve aRec(7)
        ' The symbol is stored in upper case, whatever case the source record used.
        Return "INSERT INTO Profiles([Symbol],[Desc],[Category],[CapSize],[Characteristic],[Type],[Beg_Yr_Price],[Cur_Price],[PE_T12],[PE_Next_Yr]) VALUES('" & _
            SqlText(aRec(0)).ToUpper & "','" & SqlText(aRec(1)) & "','" & SqlText(aRec(2)) & "','" & SqlText(aRec(3)) & "','" & _
            SqlText(aRec(4)) & "','" & SqlText(aRec(5)) & "','" & SqlText(aRec(6)) & "','" & SqlText(aRec(7)) & "','0.00','0.00')"
    End Function
End Class
