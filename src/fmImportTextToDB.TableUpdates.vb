Imports System.IO

Partial Public Class fmImportTextToDB
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns one pipe-joined row in the order ID, Interest, Dividend, CapGain, Other, Total,
    ''' ReInvested, UnReInvested, Accum. With no matching record it returns an empty ID followed by
    ''' eight "0.00" fields.
    ''' </summary>
    Private Function ConsolidateExistingEarningRecsOrGetSingleRecord(ByVal sMode As String) As String

        Dim arrAllRecords() As String
        Dim arrSglRecord() As String
        Dim dInterest As Double
        Dim dDividend As Double
        Dim dCapGain As Double
        Dim dOther As Double
        Dim dTotalE As Double
        Dim dReInvested As Double
        Dim dAccE As Double
        Dim dUReInvested As Double
        Dim sSQL As String = ""
        Dim sFlds As String = ""
        Dim rtnVal As String = ""
        Dim sID As String = ""
        Dim sInterest As String = "0.00"
        Dim sDividend As String = "0.00"
        Dim sCapGain As String = "0.00"
        Dim sOther As String = "0.00"
        Dim sTotalE As String = "0.00"
        Dim sReInvested As String = "0.00"
        Dim sAccE As String = "0.00"
        Dim sUReInvested As String = "0.00"
        Dim ssglRecs As String = ""
        Dim i As Int32
        Dim j As Int32

        ssglRecs = sID & "|" & sInterest & "|" & sDividend & "|" & sCapGain & "|" _
                    & sOther & "|" & sTotalE & "|" & sReInvested & "|" _
                    & sUReInvested & "|" & sAccE
        ' "ConsolidateEarnings" sums every earnings record of the account. Any other mode reads
        ' the record whose MyID is the account text followed by "EARNINGS".
        If sMode = "ConsolidateEarnings" Then
            sSQL = "Select [ID],[Interest_YTD],[Dividend_YTD],[CapGain_YTD],[Other_YTD],[TL_Earnings_YTD],[ReInvested],[UnReInvested],[Accum_Earnings]" _
                & " From EarningsSummary Where [AcctNum] = '" & SqlText(Me.cboAccount.Text) & "'"
        Else
            sSQL = "Select [ID],[Interest_YTD],[Dividend_YTD],[CapGain_YTD],[Other_YTD],[TL_Earnings_YTD],[ReInvested],[UnReInvested],[Accum_Earnings]" _
                & " From EarningsSummary Where [MyID] = '" & SqlText(Me.cboAccount.Text) & "EARNINGS'"
        End If
        sFlds = "ID|Interest_YTD|Dividend_YTD|CapGain_YTD|Other_YTD|TL_Earnings_YTD|" _
                & "ReInvested|UnReInvested|Accum_Earnings"

        rtnVal = pQueryTbl4ReturnValue(sSQL, sFlds)
        If Not rtnVal = "" Then
            arrAllRecords = Split(rtnVal, gRecSeparator)
            For i = 0 To arrAllRecords.GetUpperBound(0)
                arrSglRecord = Split(arrAllRecords(i), "|")
                For j = 0 To arrSglRecord.GetUpperBound(0)
                    ' IDs are joined with commas, so records 4 and 7 give "4,7", and the amounts
                    ' are summed. A blank or non-numeric amount makes CDbl throw.
                    If j = EarningsSummaryFld.ID Then sID = sID & arrSglRecord(j) & ","
                    If j = EarningsSummaryFld.Interest_YTD Then dInterest = dInterest + CDbl(arrSglRecord(j))
                    If j = EarningsSummaryFld.Dividend_YTD Then dDividend = dDividend + CDbl(arrSglRecord(j))
                    If j = EarningsSummaryFld.CapGain_YTD Then dCapGain = dCapGain + CDbl(arrSglRecord(j))
                    If j = EarningsSummaryFld.Other_YTD Then dOther = dOther + CDbl(arrSglRecord(j))
                    If j = EarningsSummaryFld.TL_Earnings_YTD Then dTotalE = dTotalE + CDbl(arrSglRecord(j))
                    If j = EarningsSummaryFld.ReInvested Then dReInvested = dReInvested + CDbl(arrSglRecord(j))
                    If j = EarningsSummaryFld.UnReInvested Then dUReInvested = dUReInvested + CDbl(arrSglRecord(j))
                    If j = EarningsSummaryFld.Accum_Earnings Then dAccE = dAccE + CDbl(arrSglRecord(j))
                Next j
            Next i
            If sID.EndsWith(",") Then sID = sID.TrimEnd(",")
            sInterest = Format(dInterest, "0.00")

            sDividend = Format(dDividend, "0.00")
            sCapGain = Format(dCapGain, "0.00")
            sOther = Format(dOther, "0.00")
            sTotalE = Format(dTotalE, "0.00")
            sReInvested = Format(dReInvested, "0.00")
            sUReInvested = Format(dUReInvested, "0.00")
            sAccE = Format(dAccE, "0.00")

            ssglRecs = sID & "|" & sInterest & "|" & sDividend & "|" & sCapGain & "|" _
                    & sOther & "|" & sTotalE & "|" & sReInvested & "|" _
                    & sUReInvested & "|" & sAccE
        End If

        Return ssglRecs
    End Function
    ''' <summary>
    ''' Applies one statement row to Positions, Profits, Accounts and Transactions. It returns False
    ''' only when a Positions or Profits write fails.
    ''' </summary>
    Private Function updateTables(ByVal arrSglRec() As String, ByVal sTransactionType As String) As Boolean

        ' These conversions run for every row before the type check. So arrSglRec(4), (6) and (7)
        ' must be numeric even for types that are skipped.
        Dim dCharges As Double = CDbl(arrSglRec(7))
        Dim dBalanceChangeOfSelectedHolding As Double = 0.0
        Dim nPositionRec_ID As Int32 = 99999
        Dim dQuotePrice As Double = 0.0
        Dim sCashBalance As String = ""
        Dim sMsg As String = ""
        Dim dOldBalance As Double
        Dim sSQL As String = ""
        Dim dNewBalance As Double

        Dim dAveragedPrice As Double = CDbl(arrSglRec(6)) / CDbl(arrSglRec(4))

        'Fill Accounts Table, first record
        Select Case sTransactionType.ToLower
            Case "sell", "buy", "reinvested", "buy back", "sell short"

                'The cash is isolated. It will maybe used to update the account table CashBalance field instead of Amount field.
                'When it is a classic case, the amount = netamt 
                ' but in Options case, the value of Amount field is netamt + or - charges)
                'CASH BALANCE is going to be updated since the charges portion has been isolated out.
                'For instance, for Sell transaction, the amount involved has been reduced by the amount of Charges.
                'for Buy, the cost = amount + charges
                'and for Reinvested, the amount of Charges are listed  right within the record where UnReinvested EarningRecord is created.


                'New transaction recs for Sell, Buy, Reinvested,  and BuyBack transaction (SellShort needs no new rec)

                'with all these transactions, Accumulated Earning and Realized Earning will be affected
                ',as a result, RealizedE record in Positions table will get balanced, be it added (short sells get bought or covered at lower price) or subtracted.
                'also, Accumulated Earning summary record, Interest or Dividend, or Cap Gain record (ID=2) in Positions table will get added or reduced by a new amount.

                'so, one can only sell from an existing record in Position table (ID>2 and <=99999), buy only insert a new record (ID=100000).
                'For Shorting shares, you can Buy back the shares in the existing record, or increase the outstanding shares, or sell them.
                'From what I see, the Buy is a separate transaction from Selling a short position.
                'so Buy here is for an existing record (ID>2 and <=99999). reducing the outstanding shares is done in Transaction of Buy back here.

            Case Else
                ' Any other transaction type touches no table and still reports success.
                Return True

        End Select
        'select sell or buy transactions for:
        'Positions table: Update balance 
        'Accounts table: Update cash and earning
        'Transactions table: add new transaction rec
        'Profits table: in case of sell or buy back (selling short position), add new rec for Profits table and 
        Select Case sTransactionType.ToLower
            Case "sell", "buy back"
                'This is transaction for selling outstanding shares or buyback a short position
                Dim dRealzedE As Double = 0.0
                dBalanceChangeOfSelectedHolding = 0.0
                ' arrSglRec(10) becomes the new [Balance], and zero deletes the row. arrSglRec(18)
                ' is the per-share price that is multiplied into [Market_Value].
                nPositionRec_ID = CInt(arrSglRec(12))
                dQuotePrice = CDbl(arrSglRec(18))
                dNewBalance = CDbl(arrSglRec(10))
                If sTransactionType.ToLower = "sell" Then 'Sell paramter is sent din arrSglRec(5) is the full price per unit. There is no charges, whcih are already substracted out
                    ' This is the net sale price per share after charges. Price 20, quantity 100
                    ' and charges 10 give (2000 - 10) / 100 = 19.90, and the next line times 60
                    ' shares sold gives 1194.
                    dAveragedPrice = (CDbl(arrSglRec(5)) * CDbl(arrSglRec(4)) - CDbl(arrSglRec(7))) / CDbl(arrSglRec(4)) 'charges and the price not yet affected
                    dBalanceChangeOfSelectedHolding = CDbl(arrSglRec(9)) * dAveragedPrice   'calc R_Earning
                Else 'Buy back, no Charges at this time, Buy Back handles covering short shares (even added shares), Buy handles buying shares after sold some shares or qty in Balance field is less than Purchased_QTY field

                    'year, sold short at 50 earlier, this year bought at 70 (Buy Back transaction for 100 shares), now Balance becomes 0
                    'it supposed to decimate the earning records created when selling it short earlier
                    'R.E += (SP-CP)*Balance, Acc.E -= SP*Balance, Cash.balacne -= CP*Balance. simplied to +- Interest 
                    dOldBalance = CDbl(arrSglRec(9)) * CDbl(arrSglRec(17)) 'The amount when it was sold short earlier
                    ' Cash changes by arrSglRec(9) × (arrSglRec(17) + arrSglRec(14)) minus
                    ' arrSglRec(9) × amount / quantity. For example, 100 shares with 50, 50 and
                    ' 7000 / 100 give 5000 + (5000 - 7000) = 3000.
                    Dim dCurrentSPrice As Double = CDbl(arrSglRec(9)) * CDbl(arrSglRec(14))   'Get the current total cost to change
                    Dim dBuyBackCost As Double = CDbl(arrSglRec(9)) * (CDbl(arrSglRec(6)) / CDbl(arrSglRec(4)))   'Get the current total cost to change
                    dRealzedE = dCurrentSPrice - dBuyBackCost  'for Realized.E
                    dBalanceChangeOfSelectedHolding = dOldBalance + dRealzedE   'for Realzets.E changes

                End If
                ' This is rounded to cents because the number goes straight into the SQL text and
                ' into the failure message.
                dBalanceChangeOfSelectedHolding = Math.Round(dBalanceChangeOfSelectedHolding, 2)
                ' Str writes the Doubles into the SQL text with a decimal point, whatever the
                ' culture. Sell and buy back add to CashBalance, while buy, sell short and
                ' reinvested subtract from it.
                sCashBalance = "Update Accounts Set [CashBalance] = [CashBalance] + " _
                    & Str(dBalanceChangeOfSelectedHolding) & ", [Charges] = [Charges] + " _
                    & Str(dCharges) & " Where AcctNum = '" & SqlText(Me.cboAccount.Text) & "'"

                sMsg = sTransactionType & " " & arrSglRec(9) _
                    & " share of " & arrSglRec(1).ToUpper

                '--Positions table

                'Update Balance and MarketVal fields in the Postions table
                If Not updatePositionTbl(nPositionRec_ID, dNewBalance, dQuotePrice) Then
                    Return False
                End If
                '--Profits table

                'see Notes if I need to modify existing rec in Profits table or keep as the original record.
                'in case of buy back of short sell record, a new rec is created in the Profits table 
                sSQL = FillProfitsString(arrSglRec, sTransactionType)

                ' There is one retry after a 100 ms pause, and the same pattern guards the writes
                ' below.
                If Not pInsertRecord(sSQL) Then
                    System.Threading.Thread.Sleep(100)
                    If Not pInsertRecord(sSQL) Then Return False
                End If

            ' Buy and sell short always insert a new Positions row and never add to an existing
            ' one.
            Case "buy", "sell short"  ' The Buy here is for adding shares into the existing position or for initial purchase shares. The holding Rec is recognized by array Rec#13 as ID which is a standard ID#.
                'so rec# 19 in array matches with record in positions records where symbol = selected symbol, Desc, Unit, Purchase_Price, Purchased_QTY "849 shares out of orignal 900" The ID is invisible in UI, but used in code
                Dim sPositionType As String = ""
                If sTransactionType.ToLower = "buy" Then
                    sPositionType = "Long"
                Else
                    sPositionType = "Short"
                End If
                dBalanceChangeOfSelectedHolding = CDbl(arrSglRec(6))
                sMsg = sTransactionType & " " & arrSglRec(4) _
                    & " share of " & arrSglRec(1).ToUpper

                sSQL = FillPositionsString(arrSglRec, sPositionType)

                ' A failure here returns before cash or transactions are touched.
                If Not pInsertRecord(sSQL) Then
                    Return False
                End If

                '--Accounts table
                'Fill Accounts Table, first record
                sCashBalance = "Update Accounts Set [CashBalance] = [CashBalance] - " _
                    & Str(dBalanceChangeOfSelectedHolding) & ", [Charges] = [Charges] + " _
                    & Str(dCharges) & " Where AcctNum = '" & SqlText(Me.cboAccount.Text) & "'"


            Case "reinvested"
                ' Purchased_QTY is set to arrSglRec(8) plus arrSglRec(9), kept to three decimals.
                Dim sReinvestedQty As String = Format(CDbl(arrSglRec(8)) + CDbl(arrSglRec(9)), "0.000")
                Dim dPurchaseAmt As Double
                Dim sPurchasePrice As String
                Dim sDesc As String
                Dim sBalance As String
                Dim sMarketVal As String
                '--Positions
                'Purchase_price: DRIP involved extra shares as a result of the dividend and rounding, which was not reported in txt statement.
                dPurchaseAmt = CDbl(arrSglRec(14)) * CDbl(arrSglRec(13)) + CDbl(arrSglRec(6))
                sPurchasePrice = Format(dPurchaseAmt / CDbl(arrSglRec(10)), "0.000")
                'Desc, U_price4BuyBack, RealizedE
                sDesc = arrSglRec(11)
                ' Checking for " includes" keeps the suffix from being added again on later
                ' reinvestments. The result is then capped at 60 characters.
                If sDesc.Contains(" includes") = False Then sDesc = sDesc & " includes E.R."
                If sDesc.Length > 60 Then
                    sDesc = Strings.Left(sDesc, 60)
                End If
                sBalance = Format(CDbl(arrSglRec(10)), "0.000")
                sMarketVal = Format(CDbl(arrSglRec(10)) * CDbl(arrSglRec(18)), "0.00")
                nPositionRec_ID = CInt(arrSglRec(12)) ' position table can not hold these 2 fields.
                dBalanceChangeOfSelectedHolding = CDbl(arrSglRec(6))               'from now all Amount moved to CashBalance

                sMsg = "Earnings Reinvested on " & arrSglRec(1).ToUpper
                ' Numeric values are written as quoted text, and only [ID] is unquoted.
                sSQL = "UPdate Positions Set [Desc] = '" & SqlText(sDesc) _
                            & "', [Purchase_Price] = '" & sPurchasePrice & "', "
                sSQL = sSQL _
                            & "[Purchased_QTY] = '" & sReinvestedQty _
                            & "', [Balance] = '" & sBalance & "', "
                sSQL = sSQL _
                            & "[Market_Value] = '" & sMarketVal _
                            & "' Where [ID] = " & nPositionRec_ID

                If Not pSetAndUpdateFieldValue("Positions", sSQL) Then
                    System.Threading.Thread.Sleep(100)
                    If Not pSetAndUpdateFieldValue("Positions", sSQL) Then Return False
                End If

                '--Accounts
                sCashBalance = "Update Accounts Set [CashBalance] = [CashBalance] - " _
                    & Str(dBalanceChangeOfSelectedHolding) & ", [Charges] = [Charges] + " _
                    & Str(dCharges) & " Where AcctNum = '" & SqlText(Me.cboAccount.Text) & "'"

        End Select


        '-- Accounts table
        If Not pSetAndUpdateFieldValue("Accounts", sCashBalance) Then
            System.Threading.Thread.Sleep(100)
            If Not pSetAndUpdateFieldValue("Accounts", sCashBalance) Then
                MsgBox("The cash balance upate failed. Please make adjustment of " _
                    & dBalanceChangeOfSelectedHolding _
                    & " to account: " & Me.cboAccount.Text)
            End If
        End If


        '--Transactions table

        InsertNewTransactionRec(arrSglRec, "GoGetIt", "GoGetIt", sMsg, sTransactionType)

        Return True
    End Function
    Private Function FillProfitsString(ByVal arrSglRec() As String, ByVal sTransactionType As String) As String
        Dim dPrice As Double
        Dim dSalesAmt As Double
        Dim dPLamount As Double
        Dim dPLpct As Double
        Dim ndateHelddays As Int32
        Dim recCost As String
        Dim recSalesAmt As String
        Dim ProfitString As String = ""
        Dim recPLamount As String
        Dim recPLpct As String
        Dim recPreFix As String
        Dim nYear As String = "0000"
        Dim sDesc As String
        Dim nCost As Double
        Dim sPosition As String = ""

        sDesc = sTransactionType & " " & arrSglRec(9) & " Shares of " & arrSglRec(1).ToUpper
        dPrice = CDbl(arrSglRec(6)) / CDbl(arrSglRec(4))
        If IsDate(arrSglRec(0)) = True Then nYear = Year(arrSglRec(0))
        ' This match is case-sensitive, unlike updateTables, which lowercases. Callers must pass
        ' exactly "Sell" or "Buy Back", or both amounts stay at zero.
        If sTransactionType = "Sell" Then
            sPosition = "Long"
            ' For a long sale, sales are shares sold times amount per share, and cost is shares
            ' sold times arrSglRec(14).
            dSalesAmt = CDbl(arrSglRec(9)) * dPrice
            nCost = CDbl(arrSglRec(9)) * CDbl(arrSglRec(14)) '.Rounding (2)is removing the discripency, but who knows how many pennies I lost here.
        End If
        If sTransactionType = "Buy Back" Then ' A Buy Back marks a short position was purchased back eariler

            Dim nTmp As Double
            sPosition = "Short"
            nTmp = CDbl(arrSglRec(9)) * CDbl(arrSglRec(17)) 'get total orginal cost
            ' For a short cover the roles swap: arrSglRec(14) gives the sales side and the amount
            ' per share gives the cost.
            dSalesAmt = CDbl(arrSglRec(9)) * CDbl(arrSglRec(14)) 'get current sales cost
            nCost = CDbl(arrSglRec(9)) * (CDbl(arrSglRec(6)) / CDbl(arrSglRec(4)))
        End If
        ' Both dates must parse, because CDate throws otherwise. The "0000" year fallback above
        ' only covers [TaxYear].
        ndateHelddays = DateDiff(DateInterval.Day, CDate(arrSglRec(15)), CDate(arrSglRec(0)))
        dPLamount = dSalesAmt - nCost
        ' For example, sales of 5000 against a cost of 4000 give a PL of 1000 and 25.00 percent. A
        ' zero cost gives an infinite or NaN percentage rather than an exception.
        dPLpct = dPLamount / nCost * 100
        recSalesAmt = Format(dSalesAmt, "0.00")
        recCost = Format(nCost, "0.00")
        recPLamount = Format(dPLamount, "0.00")
        recPLpct = Format(dPLpct, "0.00")
        '--Profits table
        recPreFix = "INSERT INTO Profits([Symbol],[Desc],[DtBought],[DtSold],[SalesAmt],[Cost],[PL],[PLpct],[DaysHeld],[AcctNum],[BrokerNum],[isTaxable],[TaxYear],[PositionType]) Values("


        ' The two dates go to [DtBought] and then [DtSold].
        ProfitString = recPreFix & "'" & SqlText(arrSglRec(1)) & "','" & SqlText(sDesc) & "','" & arrSglRec(15) _
                            & "','" & arrSglRec(0) & "','" & recSalesAmt _
                            & "','" & recCost _
                            & "','" & recPLamount & "','" & recPLpct & "','" _
                            & ndateHelddays & "','" & SqlText(Me.cboAccount.Text) & "','" _
                            & SqlText(strBrokerNum) & "','" & SqlText(Me.txtTaxable.Text) _
                            & "','" & nYear & "','" & sPosition & "')"
        Return ProfitString
    End Function

    'Because this type of transaction does not require a user interaction,
    'all fields are filled here.
    Private Function InsertNewTransactionRec(ByVal arrSglRec() As String, ByVal sCat As String, _
                                            ByVal sType As String, ByVal TransDesc As String, _
                                            ByVal sAction As String) As Boolean
        Dim strFlds As String ' Fields names for DB
        Dim StrValues As String ' values of those DB fields to be inserted into the DB
        Dim sSymbol As String
        Dim sTransAction As String
        Dim sTransDate As String
        Dim sFee As String
        Dim strUnit As String = "Share"
        Dim strUnitPrice As String = ""
        Dim dQty As Double
        Dim dNetAmt As Double
        Dim sNetAmount As String
        Dim sQty As String
        Dim sSQL As String = ""

        sSymbol = arrSglRec(1)
        sTransAction = arrSglRec(3)
        sFee = Format(CDbl(arrSglRec(7)), "0.00")
        sTransDate = arrSglRec(0)

        dNetAmt = CDbl(arrSglRec(6))

        ' A zero quantity falls back to the amount, so the unit price comes out as 1.000.
        If Not CDbl(arrSglRec(4)) = 0.0 Then
            dQty = CDbl(arrSglRec(4))
        Else
            dQty = dNetAmt
        End If
        strUnitPrice = Format((dNetAmt / dQty), "0.000")
        ' For a sell, the quantity becomes the shares sold and the amount is recomputed from the
        ' rounded unit price. For example, 20.000 × 60 = 1200.
        If sAction.ToLower = "sell" Then
            dQty = CDbl(arrSglRec(9))
            dNetAmt = (CDbl(strUnitPrice) * dQty)
        End If
        sQty = Format(dQty, "0.000")
        sNetAmount = Format(dNetAmt, "0.000")

        strFlds = ""
        StrValues = ""

        'if cat = Goo get it the 2 falgs will lose their meaning
        'So the record has to be modified, so does data tableView
        If sCat = "GoGetIt" Then
            sSQL = "Select [symbol], [Category], [Type] From Profiles where [Symbol]='" & SqlText(sSymbol) & "'"
            sCat = pQueryTbl4ReturnValue(sSQL, "Category")
            sType = pQueryTbl4ReturnValue(sSQL, "Type")
            Dim arrTmp() As String
            If sCat.Contains(gRecSeparator) Then
                arrTmp = Split(sCat, gRecSeparator)
                sCat = arrTmp(0)
            End If
            If sType.Contains(gRecSeparator) Then
                arrTmp = Split(sType, gRecSeparator)
                sType = arrTmp(0)
            End If
        End If
        ' Earnings and capital records are counted in dollars rather than shares.
        If sCat = "Earnings" Or sCat = "Capital" Then
            strUnit = "Dollar"
        End If
        ' A nonzero price in arrSglRec(5) replaces the computed unit price.
        If Not CDbl(arrSglRec(5)) = 0.0 Then 'check transaction fee includes share price?
            strUnitPrice = Format(CDbl(arrSglRec(5)), "0.000")
        End If

        strFlds = "INSERT INTO Transactions([Symbol],[TransactionDesc],[Category]," _
            & "[Type],[Action],[TransactionDate],[Unit],[UnitPrice],[Quantity],[NetAmount]," _
            & "[Fee],[AcctNum],[BrokerNum],[isTaxable]) VALUES("

        StrValues = "'" & SqlText(sSymbol) _
            & "','" & SqlText(TransDesc) _
            & "','" & SqlText(sCat) _
            & "','" & SqlText(sType) _
            & "','" & SqlText(sTransAction) _
            & "','" & sTransDate _
             & "','" & strUnit _
            & "','" & strUnitPrice _
            & "','" & sQty _
            & "','" & sNetAmount _
            & "','" & sFee _
            & "','" & SqlText(Me.cboAccount.Text) & "','" & SqlText(strBrokerNum) & "','" & SqlText(Me.txtTaxable.Text) & "')"

        If Not pInsertRecord(strFlds & StrValues) Then
            MsgBox("Failed to add new record to the Transactions table for the " & sTransAction)
            Return False
        End If

        Return True

    End Function
    ''' <summary>
    ''' Builds the INSERT for a new position. Purchased_QTY and Balance both start at the traded
    ''' quantity, and Market_Value starts at the amount in arrSglRec(6).
    ''' </summary>
    Private Function FillPositionsString(ByVal arrSglRec() As String, ByVal sPositionType As String) As String
        Dim sSQL As String
        Dim sValues As String
        Dim sFlds As String
        Dim sPrice As String
        Dim sQty As String
        Dim sQuotePrice As String
        Dim sMarketValue As String
        Dim sU_Price4BuyBack As String
        Dim arrTmp() As String
        Dim sDesc As String

        sSQL = "Select [symbol], [Desc] From Profiles where [Symbol]='" & SqlText(arrSglRec(1).Trim) & "'"
        sDesc = pQueryTbl4ReturnValue(sSQL, "Desc")
        If sDesc.Contains(gRecSeparator) Then
            arrTmp = Split(sDesc, gRecSeparator)
            sDesc = arrTmp(0)
        End If
        ' When there is no profile description, the upper-cased symbol is used.
        If sDesc = "" Then sDesc = arrSglRec(1).ToUpper
        sValues = ""
        sPrice = ""
        sQuotePrice = ""
        sQty = arrSglRec(4)
        sMarketValue = ""
        sU_Price4BuyBack = ""
        If sPositionType = "Long" Then
            ' A long position's cost includes charges per share, so (20 × 100 + 10) / 100 = 20.10.
            ' A short position records 19.90 as its price and 20.10 as its buy-back price.
            sPrice = ((CDbl(arrSglRec(5)) * CDbl(sQty)) + CDbl(arrSglRec(7))) / CDbl(sQty)
            sU_Price4BuyBack = sPrice
        Else
            sPrice = ((CDbl(arrSglRec(5)) * CDbl(sQty)) - CDbl(arrSglRec(7))) / CDbl(sQty)
            sU_Price4BuyBack = ((CDbl(arrSglRec(5)) * CDbl(sQty)) + CDbl(arrSglRec(7))) / CDbl(sQty)
        End If
        ' The purchase price keeps three decimals, and the quote price is the same value at two.
        sPrice = Format(CDbl(sPrice), "0.000")
        sQuotePrice = Format(CDbl(sPrice), "0.00")
        sU_Price4BuyBack = Format(CDbl(sU_Price4BuyBack), "0.00")

        sMarketValue = Format(CDbl(arrSglRec(6)), "0.00")
        sQty = Format(CDbl(sQty), "0.000")
        sFlds = "INSERT INTO Positions([Symbol],[Desc],[DatePurchased],[Unit],[Purchase_Price]," _
            & "[Purchased_QTY],[Balance],[Quote_Price],[Market_Value],[AcctNum],[BrokerNum]," _
            & "[isTaxable],[PositionType],[U_price4BuyBack]) VALUES("

        sValues = sValues _
            & "'" & SqlText(arrSglRec(1).ToUpper) _
            & "','" & SqlText(sDesc) _
            & "','" & arrSglRec(0) _
            & "','Share','" & sPrice _
            & "','" & sQty _
            & "','" & sQty _
            & "','" & sQuotePrice _
            & "','" & sMarketValue _
            & "','" & SqlText(Me.cboAccount.Text) _
            & "','" & SqlText(strBrokerNum) _
            & "','" & SqlText(Me.txtTaxable.Text) _
            & "','" & sPositionType _
            & "','" & sU_Price4BuyBack _
            & "')"

        Return sFlds & sValues

    End Function
    ''' <summary>
    ''' A new balance of exactly zero deletes the row and a positive one rewrites Balance and
    ''' Market_Value. A negative one returns False without writing anything.
    ''' </summary>
    Private Function updatePositionTbl(ByVal recID As Int32, ByVal dNewBal As Double, ByVal dQuotePrice As Double) As Boolean
        Dim sSQL As String = ""
        Dim strMarketValue As String
        Dim strBalance As String = ""

        'Check Positions table
        Select Case (dNewBal)
            ' This match is exact, so a fractional remainder such as 0.0001 keeps the row.
            Case 0.0 'Sell transactions and selling from short transactions to wipe out all shares of the existing holding in the Positions table

                sSQL = "Delete From Positions Where [ID] = " & recID
                'I have problem with syncronizing the process
                'solution could be suing user control and derived class to get a complete sense of finished task
                'now in compiled form, it works fine
                If Not pSetAndUpdateFieldValue("Positions", sSQL) Then
                    System.Threading.Thread.Sleep(100)
                    If Not pSetAndUpdateFieldValue("Positions", sSQL) Then Return False
                End If

                Return True

            Case Is > 0.0 'Sell transaction, selling from short transaction and BuyBack to add shares to the existing position. (Buy shares to add to the pool of share)
                'Buy means adding shares possibly for different price to the same name. should I record them on
                ' seperate records row in Positions table? It makes sense for trailed purchase whichwill not expose the change
                ' at DG cell level.Blanks are not betwen 2nd level table unless I open up to 3rd level and that is not a safe way to go.
                strBalance = Format(dNewBal, "0.000")
                ' For example, 50 shares at 21.5 store Balance "50.000" and Market_Value
                ' "1075.00".
                strMarketValue = Format(dNewBal * dQuotePrice, "0.00")
                sSQL = "UPdate Positions Set [Balance] = '" & strBalance & "', [Market_Value] = '" _
                    & strMarketValue & "' Where [ID] = " & recID

                If Not pSetAndUpdateFieldValue("Positions", sSQL) Then
                    System.Threading.Thread.Sleep(100)
                    If Not pSetAndUpdateFieldValue("Positions", sSQL) Then Return False
                End If

                Return True

            Case Else
                Return False
        End Select
    End Function

    Private Sub btnOpenTextFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOpenTextFile.Click
        'this procedure is intended to allow user to choose a file and update tableview to show such a file
        'an option button will be exposed to allow user to choose a file type.
        'For CSV, CSV file will be loaded to the tableview.
        'Fox Stat, each line of text has to be translated to correpsonding fields in the table. 

        openTextFileDialog(Me.txtCSVFile)
        If Me.txtCSVFile.Text <> "" Then
            ' This is reset for each new file so the field mapping is rebuilt.
            isFieldMappingHeaderFilled = False
            Me.btnNext.Enabled = True


            'need to release engine allocated to hold the csv image in the engine memory

            Me.dgvMain.DataSource = Nothing

            If Me.cboFileType.Text = "CSV File" Then
                importCSVfileToDGV(Me.txtCSVFile.Text, "OpenTextFileClick")
            Else
                ' For other file types, CvrtFromQIF.csv is then loaded from the chosen file's
                ' folder, so that file must be there after this call.
                Dim bConverted As Boolean = OpenTextFileAndLoopToEOF(Me.txtCSVFile.Text)
                ' A file that was not converted would load an older CvrtFromQIF.csv.
                If Not bConverted Then Me.btnNext.Enabled = False : Exit Sub
                ' If the path has no backslash the index is -1, so the folder is empty and the
                ' bare file name is used.
                Dim i As Int32 = Me.txtCSVFile.Text.LastIndexOfAny("\")
                Me.PathtoTextFile = Microsoft.VisualBasic.Left(Me.txtCSVFile.Text, i + 1)

                importCSVfileToDGV(Me.PathtoTextFile & "CvrtFromQIF.csv", "OpenTextFileClick") 'mode = "OpenTextFileClick"
            End If

            ' The header combo boxes are filled only once the job has reached step 2.
            If nJobStep >= 2 Then
                Dim sHdr As String
                sHdr = getTextFileHeaders()
                fillHdrComboboxes(sHdr)
                isFieldMappingHeaderFilled = True
            End If
        Else
            Me.btnNext.Enabled = False
        End If


    End Sub
End Class
