' Loads the selected table into dgvMain and turns its rows into totals in the tab's text boxes. It
' also handles the form's account, holder, import, archive and database menu commands.
' btnSubmit_Click checks the search options and calls PrepareToFillDGV, which builds the query,
' sets canGo and fills the grid. It then calls the summary routine for the chosen view, which
' reads the rows just loaded, so the grid must be filled first. Each summary also sets the shared
' print layout fields (sAllColHdr, sAllColWidth, nTotalWidth, sFieldType, nSubformsToPrint,
' sSubFormTitle). The positions summary additionally fills strCostView, strCostViewTLs and
' isThereDataToFillDgvCostView.
Imports System.ComponentModel
Imports myInvestments.InvestMain
Imports System.Management
Imports System.Threading

Partial Public Class FmAccount
    Inherits Form

    ''' <summary>
    ''' Adds up the five year-to-date earning columns over every grid row and divides four of them
    ''' by the total earnings column to get each one's share. Example: interest 200, dividends 300
    ''' and a total of 500 give 40.00% and 60.00%.
    ''' </summary>
    Private Sub SummarizeEarnings()
        'display and summarize Earnings
        Dim dbl_InterestYTD, dbl_DividendYTD, dbl_CapGainYTD, dbl_OtherIncomeYTD As Double
        Dim dbl_InterestPcnt, dbl_DividendPcnt, dbl_CapGainPcnt, dbl_OtherIncomePcnt As Double
        Dim dbl_TLTotalEarning, dbl_TLotherPcnt As Double

        ' Boxes are cleared and captions set before the row check, so a grid that is too small
        ' still shows an empty earnings summary.
        ResetTextBoxesInTabControl()
        ReNameTabPage1("EarningsSummary")

        ' A grid holding at most one row ends the summary here, with the print layout fields left
        ' as the previous view set them.
        If dgvMain.RowCount <= 1 Then Return  ' no code past this point if datagridview is empty

        ' The header, width and type lists are parallel comma lists, where item i of each
        ' describes column i. "s" and "n" mark text and number fields. Each list has 16 items.
        sAllColHdr = "Sybol,Description,Record ID,Account#,Broker#,Interest YTD,Divident YTD,CapGain YTD,Other YTD,TL Earng YTD,ReInvested,UnReInvested,Accum. Earnings,Taxable,Auto R.I.,TaxYear"
        sAllColWidth = "8,20,13,18,15,13,13,14,13,14,11,14,15,8,9,8"
        ' This equals the sum of the sixteen widths (8 + 20 + ... + 8 = 206) and must be kept in
        ' step when a width changes.
        nTotalWidth = 206
        sFieldType = "s,s,s,s,s,n,n,n,n,n,n,n,n,s,s,s"

        nSubformsToPrint = 1
        sSubFormTitle = "------ Earnings Summary (Amount/Percentage) ------"

        dbl_InterestYTD = 0
        dbl_InterestPcnt = 0
        dbl_DividendYTD = 0
        dbl_DividendPcnt = 0
        dbl_CapGainYTD = 0
        dbl_CapGainPcnt = 0
        dbl_OtherIncomeYTD = 0
        dbl_OtherIncomePcnt = 0
        dbl_TLTotalEarning = 0
        dbl_TLotherPcnt = 0

        ' Cell values are converted to Double by late binding, so each of these five cells must
        ' hold a number.
        For j As Integer = 0 To (dgvMain.RowCount - 1)

            dbl_InterestYTD = dbl_InterestYTD + dgvMain.Item("Interest_YTD", j).Value
            dbl_DividendYTD = dbl_DividendYTD + dgvMain.Item("Dividend_YTD", j).Value
            dbl_CapGainYTD = dbl_CapGainYTD + dgvMain.Item("CapGain_YTD", j).Value
            dbl_OtherIncomeYTD = dbl_OtherIncomeYTD + dgvMain.Item("Other_YTD", j).Value
            dbl_TLTotalEarning = dbl_TLTotalEarning + dgvMain.Item("TL_Earnings_YTD", j).Value
        Next

        ' Each share is a fraction of the total earnings column, and the "#0.00%" format
        ' multiplies it by 100, so 0.4 is shown as 40.00%.
        dbl_InterestPcnt = dbl_InterestYTD / dbl_TLTotalEarning
        dbl_DividendPcnt = dbl_DividendYTD / dbl_TLTotalEarning
        dbl_CapGainPcnt = dbl_CapGainYTD / dbl_TLTotalEarning
        dbl_OtherIncomePcnt = dbl_OtherIncomeYTD / dbl_TLTotalEarning
        ' The four shares add to 100% only when the four category columns add up to the total
        ' column. If the total is 600 while the categories add to 500, this shows 83.33%.
        dbl_TLotherPcnt = dbl_InterestPcnt + dbl_DividendPcnt + dbl_CapGainPcnt + dbl_OtherIncomePcnt

        ' These boxes are shared with the positions view. Here txtTLMVAmt holds interest, txtTLEQ
        ' dividends, txtTLBal capital gains, txtTLFix other income and txtOther the total.
        txtTLMVAmt.Text = Format(dbl_InterestYTD, "###,##0.00")
        txtTLEQ.Text = Format(dbl_DividendYTD, "###,##0.00")
        txtTLBal.Text = Format(dbl_CapGainYTD, "###,##0.00")
        txtTLFix.Text = Format(dbl_OtherIncomeYTD, "###,##0.00")
        txtOther.Text = Format(dbl_TLTotalEarning, "###,##0.00")
        txtMVpcnt.Text = Format(dbl_InterestPcnt, "#0.00%")
        txtEQpcnt.Text = Format(dbl_DividendPcnt, "#0.00%")
        txtBalPcnt.Text = Format(dbl_CapGainPcnt, "#0.00%")
        txtFixPcnt.Text = Format(dbl_OtherIncomePcnt, "#0.00%")
        txtOther2.Text = Format(dbl_TLotherPcnt, "#0.00%")

    End Sub

    ''' <summary>
    ''' Sorts each grid row by its lower-cased Action into five groups, adding its NetAmount to the
    ''' group total and counting the row. Example: "Buy" 500 and "buy back" 200 give 700 over 2 rows
    ''' in the first group.
    ''' </summary>
    Private Sub SummarizeTransactions()

        'display and summarize transactions of selected Account
        ResetTextBoxesInTabControl()
        ReNameTabPage1("ShowTransaction")

        If dgvMain.RowCount <= 1 Then Return  ' no code past this point if datagridview is empty
        ' Fourteen headers, widths and types, parallel by position. The widths add up to 164.
        sAllColHdr = "Symbol,Description,Category,Type,Action,Date,Unit,Unit Price,Quantity,Net Amount,Fee,Account#,Broker#,Taxable"
        sAllColWidth = "8,22,12,12,12,12,7,12,12,12,7,15,13,8"
        nTotalWidth = 164
        sFieldType = "s,s,s,s,s,s,s,n,n,n,n,s,s,s"
        nSubformsToPrint = 1

        sSubFormTitle = "------ Transaction Summary (Amount/Transaction Count) ------"

        Dim dbl_MV As Double, dbl_EQ As Double, dbl_Bal As Double, dbl_Fix As Double, dbl_Other As Double, dbl_NetAmount As Double
        Dim n_MVpcnt As Integer, n_EQpcnt As Integer, n_Balpcnt As Integer, n_Fixpcnt As Integer, n_Otherpcnt As Integer
        Dim sAction As String = ""

        dbl_MV = 0
        n_MVpcnt = 0
        dbl_EQ = 0
        n_EQpcnt = 0
        dbl_Bal = 0
        n_Balpcnt = 0
        dbl_Fix = 0
        n_Fixpcnt = 0
        dbl_Other = 0
        n_Otherpcnt = 0
        dbl_NetAmount = 0

        For i As Integer = 0 To (dgvMain.RowCount - 1)

            ' The cell is assigned straight to a String. NetAmount is converted to Double in the
            ' same way, so it must be numeric.
            sAction = dgvMain.Item("Action", i).Value
            dbl_NetAmount = dgvMain.Item("NetAmount", i).Value

            ' The first row with an empty Action ends the loop, so no row after it is counted.
            If sAction = "" Then Exit For

            ' Lower-casing makes the match ignore case. Earned, earnings and the four income
            ' actions all share the third group. Any other action, such as "transfer", lands in
            ' the last group.
            Select Case sAction.ToLower
                Case "buy", "buy back"
                    dbl_MV = dbl_MV + dbl_NetAmount
                    n_MVpcnt = n_MVpcnt + 1
                Case "sell", "sell short"
                    dbl_EQ = dbl_EQ + dbl_NetAmount
                    n_EQpcnt = n_EQpcnt + 1
                Case "earned", "earning", "earnings"
                    dbl_Bal = dbl_Bal + dbl_NetAmount
                    n_Balpcnt = n_Balpcnt + 1
                Case "interest", "dividend", "cap gain", "other income"
                    dbl_Bal = dbl_Bal + dbl_NetAmount
                    n_Balpcnt = n_Balpcnt + 1
                Case "reinvested"
                    dbl_Fix = dbl_Fix + dbl_NetAmount
                    n_Fixpcnt = n_Fixpcnt + 1
                Case Else
                    dbl_Other = dbl_Other + dbl_NetAmount
                    n_Otherpcnt = n_Otherpcnt + 1
            End Select

            ' The boxes are rewritten on every pass, so the final pass leaves the finished totals.
            ' The reinvested total goes to txtTLBal and the earnings total to txtTLFix.
            txtTLMVAmt.Text = Format(dbl_MV, "###,##0.00")
            txtTLEQ.Text = Format(dbl_EQ, "###,##0.00")
            txtTLBal.Text = Format(dbl_Fix, "###,##0.00")
            txtTLFix.Text = Format(dbl_Bal, "###,##0.00")
            txtOther.Text = Format(dbl_Other, "###,##0.00")
            ' The counts are Integers assigned to Text and are shown as plain numbers, not
            ' percentages.
            txtMVpcnt.Text = n_MVpcnt
            txtEQpcnt.Text = n_EQpcnt
            txtBalPcnt.Text = n_Fixpcnt
            txtFixPcnt.Text = n_Balpcnt
            txtOther2.Text = n_Otherpcnt
        Next

    End Sub

    ''' <summary>
    ''' For each position row, looks up the symbol's profile to get its price, asset class and cap
    ''' size. It rewrites the row's quote and market value and adds the value to one asset-class
    ''' total and one cap-size total. It also adds any short adjustment and writes a cost-view
    ''' record. Afterwards it fills the three summary groups, sums cash and investment from
    ''' Accounts, and reports total value and gain against the amount invested.
    ''' </summary>
    Private Sub DisplayAndSummarizePositions()
        'display and summarize positions of selected Account
        ' return items in a datagridview 
        Dim dvCurrBal(,) As Object, dvClosedBal(,) As Object
        Dim dblCost As Double, arrProfile() As String
        Dim dbl_AssetClass_EQ As Double, dbl_AssetClass_BalAcc As Double, dbl_AssetClass_MM As Double, dbl_AssetClass_Other As Double
        Dim dbl_GainLoss As Double
        Dim dbl_MVBigCap As Double, dbl_MVMidCap As Double, dbl_MVSmCap As Double, dbl_MVMicroCap As Double, dbl_MVother As Double
        Dim sAssetClass As String, sCapSize As String, sSymbol As String, dblMV As Double, dblQuotePrice As Double
        Dim tblToLoop As String, dblInvestmentAmt As Double
        Dim sSQL As String, sSQLAppend As String, iCount As Integer
        Dim sMktIdx As String, sTaxableOrAcct As String, tblAccts As String, sInitValue As String
        Dim dbl_GlRatio As Double, dbl_AssetPcnt As Double, dbl_CapPcnt As Double, total_PurP As Double, total_MV As Double, total_GL As Double, total_shortAmt As Double
        Dim dblCashAmt As Double, dblEarningAmtNotReInvested As Double
        Dim total_Balance As Double, sSql2 As String

        ' in need of a quote price update for positions then wait until it is finished
        If sQuotePriceUpdtStat <> "skip" Then
            ' A fixed half-second pause runs once. Setting the status to "skip" lets later calls
            ' go straight on.
            Thread.Sleep(500)

            sQuotePriceUpdtStat = "skip"
        End If
        ReNameTabPage1("ShowPosition")

        ' With no rows to show, the cost-view flag is cleared so the cost view is not filled from
        ' an earlier result.
        If dgvMain.RowCount <= 1 Then  ' no code past this point if datagridview is empty
            ResetTextBoxesInTabControl()
            isThereDataToFillDgvCostView = False
            Return
        End If

        total_Balance = 0
        total_PurP = 0
        total_GL = 0
        ' strCostView grows by one record per row below, so it must start empty.
        strCostView = ""
        sAllColHdr = "Symbol,Description,Pur. Date,Unit,Pur. Price,Pur. QTY,Balance,Quote Price,Market Value,Account#,Broker#,Taxable,Position Type"
        sAllColWidth = "8,22,11,7,9,10,9,11,12,13,13,8,10"
        nTotalWidth = 143
        sFieldType = "s,s,s,s,n,n,n,n,n,s,s,s,s"
        ' This view prints three subforms, while the other views print one.
        nSubformsToPrint = 3

        sSubFormTitle = "------ Equity Allocation Summary ------"

        sSQLAppend = ""
        grpDateSelection.Enabled = False

        sInitValue = ""
        sSymbol = ""
        total_MV = 0
        dbl_AssetClass_EQ = 0
        dbl_AssetClass_BalAcc = 0
        dbl_AssetClass_MM = 0
        dbl_AssetClass_Other = 0
        dbl_MVBigCap = 0
        dbl_MVMidCap = 0
        dbl_MVSmCap = 0
        dbl_MVMicroCap = 0
        dbl_MVother = 0
        total_shortAmt = 0

        tblAccts = "Accounts"
        sSql2 = ""
        ' sSql2 selects the Accounts rows whose cash and investment are summed after the loop. It
        ' covers all accounts, those matching the search options, or just the chosen account.
        If cboAcctNum.Text = "*" Then
            sSql2 = "Select * From " & tblAccts
            If chkMoreOptions.Checked Then
                iCount = 0
                ' For all accounts with More Options, the search field must be brokernum (any
                ' case). Any other field, or a blank one, is marked yellow.
                If cboSearchField.Text = "" Or cboSearchField.Text.ToLower <> "brokernum" Then
                    cboSearchField.BackColor = Color.Yellow
                    iCount = iCount + 1
                End If
                If txtSearchMe.Text = "" Then
                    txtSearchMe.BackColor = Color.Yellow
                    iCount = iCount + 1
                End If
                ' Leaving here skips the loop, so the summary boxes keep their old values while
                ' strCostView has already been emptied.
                If iCount <> 0 Then
                    Exit Sub
                End If

                ' The same clause is reused for the EarningsSummary query below, so both sums
                ' cover the same accounts.
                sSQLAppend = GetOptionalSQLstr()
                sSql2 += sSQLAppend
            End If

        Else 'If cboAcctNum.Text = "*" Then
            ' Single quotes are doubled so an account number containing one stays a single string
            ' literal, for example A'1 becomes 'A''1'.
            sSql2 = "Select * From " & tblAccts & " Where [AcctNum] = " & "'" & Replace(cboAcctNum.Text, "'", "''") & "'"
        End If
        btnSubmit.Enabled = True

        sAssetClass = ""
        sCapSize = ""
        sMktIdx = ""
        sTaxableOrAcct = ""
        dblQuotePrice = 0
        dblMV = 0
        For j As Integer = 0 To (dgvMain.RowCount - 1)
            sSymbol = Trim(dgvMain.Item("Symbol", j).Value)

            ' The Profiles record comes back as one string split on gFieldSeparator, and fields 3,
            ' 4, 5, 6 and 8 are read by position, so that column order must hold. An empty result
            ' skips pricing and grouping for the row, leaving its Market_Value cell as loaded and
            ' out of every total except the cost view.
            sInitValue = pSearch4Record("Profiles", "", "Symbol", sSymbol, "dgvMain")
            If sInitValue <> "" Then
                arrProfile = Split(sInitValue, gFieldSeparator)
                sAssetClass = arrProfile(3)
                sCapSize = arrProfile(4)
                sMktIdx = arrProfile(5)
                sTaxableOrAcct = arrProfile(6)
                dblQuotePrice = arrProfile(8)

                ' A profile price of zero or less falls back to the grid's own quote. A positive
                ' one overwrites the grid cell, for example 12.5 shown as "12.50".
                If dblQuotePrice <= 0 Then
                    dblQuotePrice = dgvMain.Item("Quote_Price", j).Value
                Else
                    dgvMain.Item("Quote_Price", j).Value = Format(dblQuotePrice, "0.00")
                End If

                ' Market value is Balance times price, for example 100 × 12.50 = 1250.00. It is
                ' stored in the grid as text with two decimals.
                dblMV = dgvMain.Item("Balance", j).Value * dblQuotePrice
                dgvMain.Item("Market_Value", j).Value = Format(dblMV, "0.00")

                total_MV += dblMV

                ' Class names must match exactly. "Fixed Income" joins the money-market total,
                ' and any unlisted class goes into dbl_AssetClass_Other, which is shown in
                ' txtOther.
                Select Case sAssetClass
                    Case "Equity", "EQ"
                        dbl_AssetClass_EQ += dblMV
                    Case "Balance", "Balanced", "Blended"
                        dbl_AssetClass_BalAcc += dblMV
                    Case "Money Mkt Eqv", "Money Market", "Fixed Income"
                        dbl_AssetClass_MM += dblMV
                    Case Else
                        dbl_AssetClass_Other += dblMV
                End Select

                ' Only the listed spellings are recognised. Any other cap size, such as "small
                ' cap", is counted in dbl_MVother.
                Select Case sCapSize
                    Case "Big Cap", "BigCap"
                        dbl_MVBigCap += dblMV
                    Case "Mid Cap", "MidCap"
                        dbl_MVMidCap += dblMV
                    Case "Sm Cap", "SM Cap", "sm Cap", "Small Cap"
                        dbl_MVSmCap += dblMV
                    Case "Micro Cap", "MicroCap"
                        dbl_MVMicroCap += dblMV
                    Case Else
                        dbl_MVother += dblMV
                End Select
            End If

            ' short positions add twice the difference between purchase value and current value
            If dgvMain.Item("PositionType", j).Value = "Short" Then
                ' This uses the Quote_Price cell as updated above. Example: 100 shares shorted at
                ' 20 and now quoted at 15 give (2000 − 1500) × 2 = 1000.
                total_shortAmt += (dgvMain.Item("Balance", j).Value * dgvMain.Item("Purchase_Price", j).Value - dgvMain.Item("Balance", j).Value * dgvMain.Item("Quote_Price", j).Value) * 2
            End If
            With dgvMain
                ' Cost is Balance times purchase price, and gain is market value minus cost.
                ' Example: 100 × 10 = 1000 cost and a market value of 1250 give a gain of 250 and
                ' a ratio of 0.25.
                dblCost = .Rows(j).Cells("Balance").Value * .Rows(j).Cells("Purchase_price").Value
                dbl_GainLoss = .Rows(j).Cells("Market_Value").Value - dblCost
                dbl_GlRatio = dbl_GainLoss / dblCost

                ' Each cost-view record holds eight "|"-separated fields: symbol, description,
                ' balance, quote, cost, market value, gain and ratio.
                strCostView &= .Rows(j).Cells("Symbol").Value & "|"
                strCostView &= .Rows(j).Cells("Desc").Value & "|"
                strCostView &= .Rows(j).Cells("Balance").Value & "|"
                strCostView &= .Rows(j).Cells("Quote_Price").Value & "|"
                strCostView &= dblCost & "|"
                strCostView &= .Rows(j).Cells("Market_Value").Value & "|"
                strCostView &= dbl_GainLoss & "|"
                strCostView &= dbl_GlRatio & "|"

                total_Balance += .Rows(j).Cells("Balance").Value
                total_PurP += dblCost
                total_GL += dbl_GainLoss
            End With
            ' The closing pipe is dropped so the record ends with the ratio before gRecSeparator
            ' is added.
            If strCostView.EndsWith("|") Then strCostView = strCostView.TrimEnd("|"c)

            strCostView += gRecSeparator
        Next

        ' The first group shows total market value with each asset-class total and its share of
        ' that value.
        txtTLMVAmt.Text = Format(total_MV, "###,##0.00")

        txtTLEQ.Text = Format(dbl_AssetClass_EQ, "###,##0.00")
        txtTLBal.Text = Format(dbl_AssetClass_BalAcc, "###,##0.00")
        txtTLFix.Text = Format(dbl_AssetClass_MM, "###,##0.00")
        txtOther.Text = Format(dbl_AssetClass_Other, "###,##0.00")

        txtEQpcnt.Text = Format(dbl_AssetClass_EQ / total_MV, "#0.00%")
        txtBalPcnt.Text = Format(dbl_AssetClass_BalAcc / total_MV, "#0.00%")
        txtFixPcnt.Text = Format(dbl_AssetClass_MM / total_MV, "#0.00%")
        txtOther2.Text = Format(dbl_AssetClass_Other / total_MV, "#0.00%")
        ' Every value added to total_MV is also added to exactly one asset class, so this sum
        ' shows 100.00% whenever total_MV is not zero.
        dbl_AssetPcnt = (dbl_AssetClass_EQ / total_MV) + (dbl_AssetClass_BalAcc / total_MV) + (dbl_AssetClass_MM / total_MV) + (dbl_AssetClass_Other / total_MV)
        txtMVpcnt.Text = Format(dbl_AssetPcnt, "#0.00%")

        ' The second group splits the same total by cap size. Each value again falls into exactly
        ' one cap group, so txtMV2pcnt also comes to 100.00%.
        txtTLMV2.Text = Format(total_MV, "###,##0.00")
        txtTLBigCap.Text = Format(dbl_MVBigCap, "###,##0.00")
        txtTLMidCap.Text = Format(dbl_MVMidCap, "###,##0.00")
        txtTLSmCap.Text = Format(dbl_MVSmCap, "###,##0.00")
        txtTLMicroCap.Text = Format(dbl_MVMicroCap, "###,##0.00")
        txtOtherCap.Text = Format(dbl_MVother, "###,##0.00")
        txtBigCapPcnt.Text = Format(dbl_MVBigCap / total_MV, "#0.00%")
        txtMidCapPcnt.Text = Format(dbl_MVMidCap / total_MV, "#0.00%")
        txtSMCapPcnt.Text = Format(dbl_MVSmCap / total_MV, "#0.00%")
        txtMicroCapPcnt.Text = Format(dbl_MVMicroCap / total_MV, "#0.00%")
        txtOtherCapPcnt.Text = Format(dbl_MVother / total_MV, "#0.00%")
        dbl_CapPcnt = (dbl_MVBigCap / total_MV) + (dbl_MVMidCap / total_MV) + (dbl_MVSmCap / total_MV) + (dbl_MVMicroCap / total_MV) + (dbl_MVother / total_MV)
        txtMV2pcnt.Text = Format(dbl_CapPcnt, "#0.00%")

        txtTLMV3.Text = Format(total_MV, "###,##0.00")

        txtShtPosAdj.Text = Format(total_shortAmt, "###,##0.00")

        'find Cash balance 
        dvCurrBal = {{"CashBalance", 0}, {"Investment", 0}}

        pLoopthroughTblReturnsSumOfFields("Accounts", sSql2, dvCurrBal, "GetSums")

        dblCashAmt = dvCurrBal(0, 1)

        dblInvestmentAmt = dvCurrBal(1, 1)

        ' The UnReInvested sum is taken from EarningsSummary, filtered by the same account choice
        ' or search clause as the Accounts query.
        dvClosedBal = {{"UnReInvested", 0}}
        tblToLoop = "EarningsSummary"
        sSQL = "Select * From " & tblToLoop
        If cboAcctNum.Text = "*" Then
            If chkMoreOptions.Checked Then sSQL += sSQLAppend
        Else
            sSQL += " Where [AcctNum] = '" & Replace(cboAcctNum.Text, "'", "''") & "'"
        End If
        pLoopthroughTblReturnsSumOfFields(tblToLoop, sSQL, dvClosedBal, "GetSums")
        dblEarningAmtNotReInvested = 0

        txtTLCash.Text = Format(dblCashAmt, "###,##0.00")
        txtTLInvestment.Text = Format(dblInvestmentAmt, "###,##0.00")
        txtUnReInvEarngs.Text = Format(dblEarningAmtNotReInvested, "###,##0.00")
        ' Total value is market value plus short adjustment plus cash plus unreinvested earnings.
        ' Example: 10,000 + 1,000 + 500 + 0 = 11,500. Against an investment of 10,000, the gain is
        ' 1,500, or 15.00%.
        txtTLValues.Text = Format(total_MV + total_shortAmt + dblCashAmt + dblEarningAmtNotReInvested, "###,##0.00")

        txtGainOrLoss.Text = Format(total_MV + total_shortAmt + dblCashAmt + dblEarningAmtNotReInvested - dblInvestmentAmt, "###,##0.00")
        txtGLpcnt.Text = Format(((total_MV + total_shortAmt + dblCashAmt + dblEarningAmtNotReInvested - dblInvestmentAmt)) / dblInvestmentAmt, "#0.00%")

        ' The caption names one account, all accounts, or the accounts chosen by the search
        ' options.
        If cboAcctNum.Text <> "*" Then
            grpAcct.Text = "Account Information For " & cboAcctNum.Text
        ElseIf chkMoreOptions.Checked = False Then
            grpAcct.Text = "Account Information For ALL Accounts"
        Else
            grpAcct.Text = "Account Information For Selective Accounts"
        End If

        ' The trailing record separator is removed so no empty record follows the last one.
        If strCostView.EndsWith(gRecSeparator) Then strCostView = strCostView.TrimEnd(CChar(gRecSeparator))
        ' The totals line adds up balance, cost, market value and gain. Its ratio is total gain
        ' over total cost, for example 250 / 1000 = 25.00%.
        strCostViewTLs = "Totals|(Cost View)|" & Format(total_Balance, "0.00") & "|||" & Format(total_PurP, "0.00") & "|" & Format(total_MV, "0.00") & "|" & Format(total_GL, "0.00") & "|" & Format(total_GL / total_PurP, "0.00%")

        ' The flag depends only on whether any record was written.
        If strCostView <> "" Then
            isThereDataToFillDgvCostView = True
        Else
            isThereDataToFillDgvCostView = False
        End If

        ' Only the all-accounts view also fills the account information boxes from summed Accounts
        ' fields.
        If cboAcctNum.Text = "*" Then
            GetAndFillAcctInfoIfForAllAccts()
        End If

    End Sub

    ''' <summary>
    ''' Sums five money fields over all accounts, or over those matching the search options, and
    ''' shows them in the account information boxes.
    ''' </summary>
    Private Sub GetAndFillAcctInfoIfForAllAccts()

        Dim sSQL As String = ""
        sSQL = "Select * From Accounts"
        Dim dvCashBal(,) As Object

        If chkMoreOptions.Checked Then sSQL += GetOptionalSQLstr()

        ' The row order sets the indices read below: 0 cash, 1 investment, 2 accumulated earnings,
        ' 3 charges, 4 withdrawals.
        dvCashBal = {{"CashBalance", 0}, {"Investment", 0}, {"Accum_Earnings", 0}, {"Charges", 0}, {"WithDraw", 0}}
        pLoopthroughTblReturnsSumOfFields("Accounts", sSQL, dvCashBal, "GetSums")

        If cboAcctNum.Text = "*" Then
            txtAccumEarnings.Text = Format(dvCashBal(2, 1), "0.00")
            txtCharges.Text = Format(dvCashBal(3, 1), "0.00")
            txtWithDraw.Text = Format(dvCashBal(4, 1), "0.00")
            txtCashBal.Text = Format(dvCashBal(0, 1), "0.00")
            txtInvestAmt.Text = Format(dvCashBal(1, 1), "0.00")
        End If

    End Sub


    ''' <summary>
    ''' Chooses the table from the checked view button and builds a query limited by account or
    ''' search options and, for every view but positions, by dates. It then sets the report title in
    ''' sHdrLines and loads the grid. canGo records whether the dates passed their check, and
    ''' btnSubmit_Click reads it afterwards.
    ''' </summary>
    Private Sub PrepareToFillDGV()

        Dim TblName As String
        TblName = ""
        Dim sqlQuery As String, sDateSQLstr As String, strTitle As String, sOriginalHdr As String
        sqlQuery = ""
        sDateSQLstr = ""
        strTitle = ""
        sOriginalHdr = ""

        sHdrLines = ""
        ' canGo starts true on every call, so only a failed date check on this pass stops the
        ' load.
        canGo = True

        If radPosition.Checked Then
            TblName = "Positions"
            strTitle = "Positions - "
        End If
        If radTransaction.Checked Then
            TblName = "Transactions"
            strTitle = "Transactions - "
            ' With Not Applicable chosen, no date filter is added and no dates are checked.
            If Not radNotApplicable.Checked Then
                If ValidateDateGrp() = False Then
                    canGo = False
                Else
                    sDateSQLstr = GetDateSQLString()
                End If
            End If
        End If
        If radEarnings.Checked Then
            TblName = "EarningsSummary"
            strTitle = "Earning Summary - "
            If Not radNotApplicable.Checked Then
                If ValidateDateGrp() = False Then
                    canGo = False
                Else
                    sDateSQLstr = GetDateSQLString()
                End If
            End If
        End If
        If radPL.Checked Then
            TblName = "Profits"
            strTitle = "Profit or Loss - "
            If Not radNotApplicable.Checked Then
                If ValidateDateGrp() = False Then
                    canGo = False
                Else
                    sDateSQLstr = GetDateSQLString()
                End If
            End If
        End If

        sqlQuery = "Select * From " & TblName
        ' A single account turns More Options off, and its date filter joins the account filter
        ' with And.
        If cboAcctNum.Text <> "*" Then
            strTitle = strTitle & txtAccount.Text & " Account"
            chkMoreOptions.Checked = False
            sqlQuery += " Where [AcctNum]=" & "'" & Replace(cboAcctNum.Text, "'", "''") & "'"
            If sDateSQLstr <> "" Then sqlQuery += " And " & sDateSQLstr
        Else
            strTitle = strTitle & "All Accounts"
            sOriginalHdr = sHdrLines ' address the issue of slightly different subformtitle for each subform
            sHdrLines = ""
            If chkMoreOptions.Checked Then
                ' The date filter is joined to the search string with And, so the search string
                ' must carry its own Where.
                sqlQuery += GetOptionalSQLstr()
                If sDateSQLstr <> "" Then sqlQuery += " And " & sDateSQLstr
            Else
                ' Without search options, the date filter opens the Where clause by itself.
                If sDateSQLstr <> "" Then sqlQuery += " Where " & sDateSQLstr
            End If
        End If

        If sHdrLines <> "" Then
            sHdrLines = strTitle & fieldDelim & sHdrLines
        Else
            sHdrLines = strTitle
        End If
        If sOriginalHdr <> "" Then
            sHdrLines = sHdrLines & fieldDelim & sOriginalHdr
        End If

        ' When a date check failed, the grid keeps its previous rows.
        If canGo Then
            GetDataSetAndFillDgv(TblName, sqlQuery)
        End If

    End Sub

    ''' <summary>
    ''' Loads the grid for the chosen view, account, dates and search options, then shows that
    ''' view's summary, as the start-up path does for positions. With More Options on, both the
    ''' field and the search text are required, as on FmViewOrExportDBTbl.
    ''' </summary>
    Private Sub btnSubmit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSubmit.Click
        If chkMoreOptions.Checked Then
            Dim intCtr As Integer = 0
            If cboSearchField.Text = "" Then
                cboSearchField.BackColor = Color.Yellow
                intCtr = intCtr + 1
            End If
            If txtSearchMe.Text = "" Then
                txtSearchMe.BackColor = Color.Yellow
                intCtr = intCtr + 1
            End If
            ' Any empty box ends the click before the grid is loaded, so both boxes are marked at
            ' once.
            If intCtr <> 0 Then
                Exit Sub
            End If
        End If

        Call PrepareToFillDGV()
        ' A date that failed its check has been marked and the grid was not loaded.
        If Not canGo Then Exit Sub

        If radPosition.Checked Then Call DisplayAndSummarizePositions()
        If radTransaction.Checked Then Call SummarizeTransactions()
        If radEarnings.Checked Then Call SummarizeEarnings()
        ' No summary routine exists for profits; the boxes are reset under the Profits captions.
        If radPL.Checked Then
            Call ResetTextBoxesInTabControl()
            Call ReNameTabPage1("Profits")
        End If
    End Sub

    Private Sub WatchListToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WatchListToolStripMenuItem.Click
        Dim frmProfile As New FmInvestmentObjectProfile()
        frmProfile.ShowDialog()

        ' The profile form raises no refresh flag, but its prices value the positions on display,
        ' so an account on display is refreshed.
        If cboAcctNum.Text <> "" Then
            Call RefreshAccountDataDisplay()
        End If
    End Sub

    ''' <summary>
    ''' Opens the same new-account path as the label does.
    ''' </summary>
    Private Sub NewAccountToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewAccountToolStripMenuItem.Click
        Call AddingNewAccount("", False)
    End Sub

    Private Sub lblAddNewAcct_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblAddNewAcct.Click
        Call AddingNewAccount("", False)
    End Sub

    ''' <summary>
    ''' The label starts adding a position through the same routine used elsewhere.
    ''' </summary>
    Private Sub lblAddNewPosition_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblAddNewPosition.Click
        Call GoToFmPositions()
    End Sub

    ''' <summary>
    ''' The button beside the capital amount opens the cash form as its menu item does.
    ''' </summary>
    Private Sub btnAddCash_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddCash.Click
        Call CashDepositOrWithdrawalToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub lblAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblAdd.Click
        Dim myHolder As String = ""

        ' InputBox returns an empty string on Cancel, so cancelling adds nothing.
        myHolder = InputBox("Enter Holder Name (First Last): ", "Add Account Holder")

        If myHolder <> "" Then
            lstAcctHolders.Items.Add(myHolder)
            ' Clearing the colour removes the yellow mark ValidateFmAccounts sets when the list is
            ' empty.
            lstAcctHolders.BackColor = Color.Empty
        End If
    End Sub

    Private Sub lblRemovingAcctHldr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblRemovingAcctHldr.Click
        ' SelectedIndex is -1 when nothing is selected, and removing at that index would fail, so
        ' the user is asked to pick one.
        If lstAcctHolders.SelectedIndex = -1 Then
            MsgBox("Please select an item to delete", MsgBoxStyle.Information, "Removing Account Holder...")
        Else    '> -1, means a existing is selected
            lstAcctHolders.Items.RemoveAt(lstAcctHolders.SelectedIndex)
        End If
    End Sub

    ''' <summary>
    ''' Saves the edits of the account on display once they pass the checks fmAccountJr makes on
    ''' a new account. The holders are joined with "|" and a maturity is kept only for a CD, as
    ''' fmAccountJr saves them; the money boxes belong to the transactions and are not written.
    ''' </summary>
    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        Dim strAcctHolders As String = ""
        Dim strIsTaxableAcct As String = "Yes"
        ' Accounts that are not a CD are saved with this fixed maturity text.
        Dim strMaturityDate As String = "9/9/9999"
        Dim strFieldNames As String
        Dim strFieldsTypes As String
        Dim strValues As String
        Dim strMsg As String
        Dim sep As String = gFieldSeparator

        If ValidateFmAccounts() = False Then Exit Sub

        ' Each holder is followed by "|", and the last pipe is trimmed below, so "A" and "B"
        ' become "A|B".
        For intX As Integer = 0 To lstAcctHolders.Items.Count - 1
            strAcctHolders = strAcctHolders & lstAcctHolders.Items(intX).ToString & "|"
        Next
        If strAcctHolders.EndsWith("|") = True Then
            strAcctHolders = strAcctHolders.TrimEnd("|"c)
        End If
        ' A pension account is saved as not taxable, and every other account as taxable.
        If chkItsPensionAcct.Checked = True Then strIsTaxableAcct = "No"
        If cboType.Text = "Certificate Deposit" Then strMaturityDate = txtMaturity.Text

        ' The first field is the key of the Where clause.
        strFieldNames = "AcctNum" & sep & "Account" & sep & "AcctDesc" & sep & "BrokerNum" & sep & "Category" & sep & "Type" & sep & _
                        "IsTaxableAcct" & sep & "Holders" & sep & "OpenDate" & sep & "Maturity"
        ' Ten "s" types, one for each field name and each value, in the same order.
        strFieldsTypes = "s" & sep & "s" & sep & "s" & sep & "s" & sep & "s" & sep & "s" & sep & "s" & sep & "s" & sep & "s" & sep & "s"
        strValues = cboAcctNum.Text & sep & txtAccount.Text & sep & txtAcctDesc.Text & sep & cboBrokerID.Text & sep & _
                    cboCategory.Text & sep & cboType.Text & sep & strIsTaxableAcct & sep & strAcctHolders & sep & _
                    txtOpendate.Text & sep & strMaturityDate
        ' Success is recognised only by "Is Updated" in the returned text. Any other text is shown
        ' to the user as the error.
        strMsg = pUpdateRecordUsingStringFieldName("Accounts", strFieldsTypes, strFieldNames, strValues, gRecSeparator, sep, "MultiRow")

        If strMsg.Contains("Is Updated") Then
            MsgBox("Record Saved", MsgBoxStyle.Information, "Saving Account Information")
            Call RefreshAccountDataDisplay()
        Else
            MsgBox("Error. Record not saved! " & strMsg, MsgBoxStyle.Exclamation, "Saving Account Information")
        End If
    End Sub

    ''' <summary>
    ''' Marks every empty or invalid box yellow, as fmAccountJr.ValidateFmAccounts does; the
    ''' boxes' TextChanged handlers clear the colour.
    ''' </summary>
    Private Function ValidateFmAccounts() As Boolean
        ' Every check runs even after one fails, so all bad boxes are marked at once.
        Dim counterNum As Integer = 0   'starts as no-error

        If txtAccount.Text = "" Then
            txtAccount.BackColor = Color.Yellow
            counterNum += 1
        End If
        If txtAcctDesc.Text = "" Then
            txtAcctDesc.BackColor = Color.Yellow
            counterNum += 1
        End If
        ' A broker counts only when an item in the list is selected.
        If cboBrokerID.SelectedIndex = -1 Then
            cboBrokerID.BackColor = Color.Yellow
            counterNum += 1
        End If
        If lstAcctHolders.Items.Count = 0 Then
            lstAcctHolders.BackColor = Color.Yellow
            counterNum += 1
        End If
        ' IsDate accepts any text that converts to a date, so the open date may be written in any
        ' date form the system recognises.
        If IsDate(txtOpendate.Text) <> True Then
            txtOpendate.BackColor = Color.Yellow
            counterNum += 1
        End If
        ' A maturity date is required only for a Certificate Deposit, matching what
        ' btnUpdate_Click saves.
        If cboType.Text = "Certificate Deposit" Then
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

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub ImportDataFromBrToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportDataFromBrToolStripMenuItem.Click
        Dim frmImport As New fmImportTextToDB()
        frmImport.ShowDialog()

        ' The display is refreshed only when needToRefreshAccountDataDisplay is true after the
        ' import form closes.
        If needToRefreshAccountDataDisplay = True Then
            Call RefreshAccountDataDisplay()
        End If
    End Sub

    Private Sub ViewImportLogFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewImportLogFileToolStripMenuItem.Click
        ' gDBLocation is joined directly to the file name, with no separator added between them.
        Call ViewImportFile(gDBLocation & fmImportTextToDB.kImportLogFile, "View Data Import Log File")
    End Sub

    Private Sub ViewSkippedDataFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewSkippedDataFileToolStripMenuItem.Click
        Call ViewImportFile(gDBLocation & fmImportTextToDB.kSkippedDataFile, "View Skipped Data File")
    End Sub

    ''' <summary>
    ''' Shows a file that the data import saved in fmWeb4DBImport, or says that there is none
    ''' yet.
    ''' </summary>
    Private Sub ViewImportFile(ByVal strFileName As String, ByVal strTitle As String)
        ' A missing file gets a message instead of the viewer.
        If My.Computer.FileSystem.FileExists(strFileName) = False Then
            MsgBox("The file " & strFileName & " is not found. It is saved when data is imported.", MsgBoxStyle.Information, strTitle)
            Exit Sub
        End If

        Dim frmViewFile As New fmWeb4DBImport()
        frmViewFile.Text = strTitle
        ' The viewer's text box receives the file's path, not its contents.
        frmViewFile.TextBox1.Text = strFileName
        frmViewFile.ShowDialog()
    End Sub

    ''' <summary>
    ''' The form archives the source table it is given, Transactions, into TransactionHist and
    ''' removes the archived records from it.
    ''' </summary>
    Private Sub ArchiveTransactionRecordsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ArchiveTransactionRecordsToolStripMenuItem.Click
        Dim frmArchive As New fmArchiveOrDeleteRecords()
        ' The table names are set before the form is shown, so it opens with them filled in.
        frmArchive.txtSourceTbl.Text = "Transactions"
        frmArchive.txtTargetTbl.Text = "TransactionHist"
        frmArchive.ShowDialog()

        ' The form raises no refresh flag; an account on display is refreshed.
        If cboAcctNum.Text <> "" Then
            Call RefreshAccountDataDisplay()
        End If
    End Sub

    ''' <summary>
    ''' The same form deleting from TransactionHist. Its archive copies into TransactionHist, so
    ''' only Delete Records Only is left to choose.
    ''' </summary>
    Private Sub PurgeTransactionHistoryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PurgeTransactionHistoryToolStripMenuItem.Click
        Dim frmPurge As New fmArchiveOrDeleteRecords()
        frmPurge.txtSourceTbl.Text = "TransactionHist"
        ' The delete choice is checked before the other two are disabled, so the form opens with
        ' its only usable option already selected.
        frmPurge.radDeleteOnly.Checked = True
        frmPurge.radArchiveOnly.Enabled = False
        frmPurge.radArchiveAndDelete.Enabled = False
        frmPurge.ShowDialog()
    End Sub

    Private Sub CompactDatabaseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CompactDatabaseToolStripMenuItem.Click
        ' pCompactDB's returned text is shown as the message, whatever the result.
        MsgBox(pCompactDB(), MsgBoxStyle.Information, "Compact and Repair Database")
    End Sub

End Class
