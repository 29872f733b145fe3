Option Strict Off
Option Explicit On
Module EarningsConsolidation

    ''' <summary>
    ''' Positions of the fields in one row of sYTDData (the order of sFields) and of sEarnings.
    ''' </summary>
    Friend Enum EarningsSummaryFld
        ID = 0
        Interest_YTD = 1
        Dividend_YTD = 2
        CapGain_YTD = 3
        Other_YTD = 4
        TL_Earnings_YTD = 5
        ReInvested = 6
        UnReInvested = 7
        Accum_Earnings = 8
        isAutoReinvested = 9
        TaxYear = 10
        MyID = 11
    End Enum

    ''' <summary>
    ''' Positions of the fields in sAcctInfo, as FmIncomeReInvest builds it:
    ''' account|broker|taxable|Yes or No (the reinvest choice).
    ''' </summary>
    Friend Enum AccountFld
        AccountNum = 0
        BrokerNum = 1
        isTaxable = 2
        isAutoReinvested = 3
    End Enum

    ''' <summary>
    ''' Merges every EarningsSummary row for the account in sAcctInfo (pipe-delimited, account
    ''' number first) into one new row and returns the row found by myID. With no rows, a
    ''' zero-valued row for the current year is inserted instead.
    ''' </summary>
    Public Function pConsolidateExistingEarningRecsOrGetSingleRecord(ByVal sAcctInfo As String) As String
        Dim aData(), aTemp() As String
        Dim j, y As Integer
        Dim sQuery, sFields, sEarnings, sData, sYTDData As String
        Dim nInterestYTD, nDividendYTD, nCapGainYTD, nOtherYTD, nTL_Earnings, nTL_AccumEarnings As Double
        Dim nReInvested, nUnReInvested As Double
        ' The unreinvested earnings of the rows that are not yet the merged row; the merged row's
        ' went into CashBalance when it was merged.
        Dim nUnmergedUnReInvested As Double
        Dim nSavedTransactionLimit As Integer
        Dim mAccountNum, sMatchCode, sID As String
        Dim sYear, sAutoReinvested As String
        Dim sAccumulate, sInterestYTD, sDividendYTD, sCapGainYTD, sOtherYTD, sTL_Earnings, sReInvested, sUnReInvested As String
        'let's start with 1 YTD record only 
        Dim bRecExist As Boolean
        'sEarnings starts with the initial EarningsSummary values; when records exist, they are consolidated and the whole earnings part of the record is rewritten
        mAccountNum = Split(sAcctInfo, "|")(AccountFld.AccountNum)
        ' Collects the IDs of the old rows as a comma list. It is gathered before the insert, so
        ' the new row's ID is never in it.
        sID = "" 'accumulate keys of all Earnings recs for consolidation and delete after the new 1 YTD record gets inserted
        sYTDData = ""
        sData = "" : sAutoReinvested = "" : bRecExist = False
        sID = "" : sFields = "" : sEarnings = ""

        'key is the same for both accounts! even if accounts are at different brokers.  the broker is only changed at the account record level and in Transaction.BrokerNum incase the account was transferred to a different broker. 
        sMatchCode = mAccountNum & "EARNINGS" 'key and myID

        sAccumulate = "0.00" : sInterestYTD = "0.00" : sDividendYTD = "0.00" : sCapGainYTD = "0.00" : sOtherYTD = "0.00" : sTL_Earnings = "0.00" : sReInvested = "0.00" : sUnReInvested = "0.00"
        sID = "" : sAutoReinvested = ""

        ' Default tax year, kept only when no existing row supplies one.
        sYear = Year(Now)
        'myID|Interest_YTD|Dividend_YTD|CapGain_YTD|Other_YYTD|TL_Earnings_YTD|ReInvested|UnReInvested|Accum_Earnings|isAutoReinvested
        sEarnings = sID & "|" & sInterestYTD & "|" & sDividendYTD & "|" & sCapGainYTD & "|" & sOtherYTD & "|" & sTL_Earnings & "|" & sReInvested & "|" & sUnReInvested & "|" & sAccumulate & "|" & sAutoReinvested & "|" & sYear

        ' Apostrophes in the account number are doubled so the SQL literal stays closed.
        sYTDData = "Select [ID],[Interest_YTD],[Dividend_YTD],[CapGain_YTD],[Other_YTD],[TL_Earnings_YTD],[ReInvested],[UnReInvested],[Accum_Earnings],[isAutoReinvested],[TaxYear],[MyID] " & "From EarningsSummary Where [AcctNum] = '" & Replace(mAccountNum, "'", "''") & "'"
        'Change from DAO to ADODB method - error given for "mdb Read only" resolved
        sFields = "ID|Interest_YTD|Dividend_YTD|CapGain_YTD|Other_YTD|TL_Earnings_YTD|ReInvested|UnReInvested|Accum_Earnings|isAutoReinvested|TaxYear|MyID"
        sData = InvestMain.pQueryTbl4ReturnValue(sYTDData, sFields)
        If sData <> "" Then
            bRecExist = True
            ' Each gRecSeparator piece is one row; within a row, fields follow EarningsSummaryFld
            ' order.
            aTemp = Split(sData, InvestMain.gRecSeparator)
            For y = 0 To aTemp.GetUpperBound(0)
                aData = Split(aTemp(y), "|")
                For j = 0 To aData.GetUpperBound(0)
                    If j = EarningsSummaryFld.ID Then sID &= aData(j) & "," ''ID
                    ' Option Strict Off converts the text to Double here. For example, rows
                    ' holding 10.00 and 5.50 give 15.50.
                    If j = EarningsSummaryFld.Interest_YTD Then nInterestYTD = nInterestYTD + aData(j) ''InterestYTD
                    If j = EarningsSummaryFld.Dividend_YTD Then nDividendYTD = nDividendYTD + aData(j) ''DividendYTD
                    If j = EarningsSummaryFld.CapGain_YTD Then nCapGainYTD = nCapGainYTD + aData(j) 'CapGainYTD
                    If j = EarningsSummaryFld.Other_YTD Then nOtherYTD = nOtherYTD + aData(j) ''OTHER YTD 'OTHER YTD - not used always zero
                    If j = EarningsSummaryFld.TL_Earnings_YTD Then nTL_Earnings = nTL_Earnings + aData(j) ''TL_YTD
                    If j = EarningsSummaryFld.ReInvested Then nReInvested = nReInvested + aData(j) ''ReInvested
                    If j = EarningsSummaryFld.UnReInvested Then nUnReInvested = nUnReInvested + aData(j) ''UNREINVESTED
                    If j = EarningsSummaryFld.Accum_Earnings Then nTL_AccumEarnings = nTL_AccumEarnings + aData(j) ''ACCUMEARNINGS
                    ' Flag and tax year are not summed; the last row read wins.
                    If j = EarningsSummaryFld.isAutoReinvested Then sAutoReinvested = aData(j)
                    If j = EarningsSummaryFld.TaxYear Then sYear = aData(j)
                    If j = EarningsSummaryFld.MyID AndAlso StrComp(aData(j), sMatchCode, CompareMethod.Text) <> 0 Then nUnmergedUnReInvested += aData(EarningsSummaryFld.UnReInvested)
                Next j
            Next y
            ' Drops the trailing comma so the list can go straight into IN (...).
            If sID.EndsWith(",") Then
                sID = sID.TrimEnd(","c)
            End If
            ' Rounds to two decimals, e.g. 15.5 becomes "15.50".
            sInterestYTD = Format(nInterestYTD, "0.00")
            sDividendYTD = Format(nDividendYTD, "0.00")
            sCapGainYTD = Format(nCapGainYTD, "0.00")
            sOtherYTD = Format(nOtherYTD, "0.00")
            sTL_Earnings = Format(nTL_Earnings, "0.00")
            sReInvested = Format(nReInvested, "0.00")
            sUnReInvested = Format(nUnReInvested, "0.00")
            sAccumulate = Format(nTL_AccumEarnings, "0.00")

            sEarnings = sID & "|" & sInterestYTD & "|" & sDividendYTD & "|" & sCapGainYTD & "|" & sOtherYTD & "|" & sTL_Earnings & "|" & sReInvested & "|" & sUnReInvested & "|" & sAccumulate & "|" & sAutoReinvested & "|" & sYear
        End If

        sQuery = FillEarningsSummaryStr(sEarnings, sAcctInfo)

        ' The current limit is saved here and restored after the insert, update and delete.
        nSavedTransactionLimit = InvestMain.gTransactionLimit
        InvestMain.gTransactionLimit = InvestMain.gTransactionRecCnts + 10
        ' A failed insert clears bRecExist, so the cash balance is left alone and the old rows are
        ' kept.
        If InvestMain.pInsertRecord(sQuery) = False Then
            bRecExist = False
        End If
        If bRecExist Then

            ' Only the unreinvested earnings of rows merged for the first time go into CashBalance,
            ' written with a decimal point whatever the culture.
            sQuery = "Update Accounts Set [CashBalance] = [CashBalance] + 0 + " & Str(Math.Round(nUnmergedUnReInvested, 2)) & " Where AcctNum = '" & Replace(mAccountNum, "'", "''") & "'"
            If InvestMain.pSetAndUpdateFieldValue("Accounts", sQuery) Then
                ' The delete runs only after the insert and the cash update both succeed, so the
                ' old rows are never removed without their merged replacement.
                sQuery = "Delete From EarningsSummary where [ID] IN (" & sID & ")"
                InvestMain.pArchiveOrDeleteRecords(sQuery)
            End If
        End If

        InvestMain.gTransactionLimit = nSavedTransactionLimit
        ' Looks the merged row up by the same account-plus-EARNINGS key the insert used as MyID.
        sQuery = "" : sData = InvestMain.pSearch4Record("EarningsSummary", sQuery, "myID", sMatchCode, "Consolidation")

        pConsolidateExistingEarningRecsOrGetSingleRecord = sData

    End Function

    ''' <summary>
    ''' Builds the INSERT for one EarningsSummary row. sEarnings must hold fields in
    ''' EarningsSummaryFld order, and sAccountInfo in AccountFld order. The incoming ID field is
    ''' ignored.
    ''' </summary>
    Private Function FillEarningsSummaryStr(ByVal sEarnings As String, ByVal sAccountInfo As String) As String
        Dim aAccountInfo(), aTemp() As String
        Dim sMatchCode As String
        Dim sAccountNum, sBroker, sYear, sIsTaxable As String
        Dim sQuery, sTemp As String

        aAccountInfo = Split(sAccountInfo, "|")
        sAccountNum = aAccountInfo(AccountFld.AccountNum)
        sBroker = aAccountInfo(AccountFld.BrokerNum)
        sIsTaxable = aAccountInfo(AccountFld.isTaxable)

        sMatchCode = sAccountNum & "EARNINGS" 'key for Earnings record and myID must be the same. here, it is myID
        sQuery = ""
        sTemp = ""

        'gettins ID
        'close the SELECT statement and have VALUES in INSERT

        Dim sInterest, sDividend, sCapGain, sOther, sTL_Earnings, sReInvested, sUnReInvested, sAccumEarnings, sAutoReinvested As String

        aTemp = Split(sEarnings, "|")

        sInterest = aTemp(EarningsSummaryFld.Interest_YTD)
        sDividend = aTemp(EarningsSummaryFld.Dividend_YTD)
        sCapGain = aTemp(EarningsSummaryFld.CapGain_YTD)
        sOther = aTemp(EarningsSummaryFld.Other_YTD)
        sTL_Earnings = aTemp(EarningsSummaryFld.TL_Earnings_YTD)
        sReInvested = aTemp(EarningsSummaryFld.ReInvested)
        sUnReInvested = aTemp(EarningsSummaryFld.UnReInvested)
        sAccumEarnings = aTemp(EarningsSummaryFld.Accum_Earnings)
        sAutoReinvested = aTemp(EarningsSummaryFld.isAutoReinvested)
        ' With no row to take it from, the new row gets the reinvest choice the caller passed.
        If sAutoReinvested = "" Then sAutoReinvested = aAccountInfo(AccountFld.isAutoReinvested)
        sYear = aTemp(EarningsSummaryFld.TaxYear)

        sQuery = "INSERT INTO EarningsSummary([Symbol],[MyID],[Desc],[AcctNum],[BrokerNum],[Interest_YTD],[Dividend_YTD],[CapGain_YTD],[Other_YTD],[TL_Earnings_YTD],[ReInvested],[UnReInvested],[Accum_Earnings],[isTaxable],[isAutoReinvested],[TaxYear]) VALUES("
        ' The isTaxable column receives the account's taxable field.
        sTemp = "'" & "EARNINGS" & "','" & Replace(sMatchCode, "'", "''") & "','" & "Earnings" & "','" & Replace(sAccountNum, "'", "''") & "','" & Replace(sBroker, "'", "''") & "','" & sInterest & "','" & sDividend & "','" & sCapGain & "','" & sOther & "','" & sTL_Earnings & "','" & sReInvested & "','" & sUnReInvested & "','" & sAccumEarnings & "','" & Replace(sIsTaxable, "'", "''") & "','" & sAutoReinvested & "','" & sYear & "')"

        FillEarningsSummaryStr = sQuery & sTemp

    End Function

End Module
