' Loads one delimited position record into the form, resets the position and transaction inputs,
' and writes a finished buy, sell, short sale or buy-back to the database. PrepareToUpdateTables
' runs the writes in a fixed order: it inserts, updates or deletes the Positions row, saves the
' profile when lblProfileID reads -1, inserts a Transactions row, adds a Profits row for closing
' actions, and then rewrites the account's cash balance and charges. Each Fill...String function
' builds SQL text from the current control values, and its ToUpdate... caller sends that text to
' pInsertRecord or pSetAndUpdateFieldValue. The two click handlers set txtAction and the btnUpdate
' caption, and those values later decide which branches the SQL builders take.
Option Strict Off
Option Explicit On
Partial Public Class FmPosition
    Inherits System.Windows.Forms.Form
#Region "Methods"


#Region "Public Methods - Initialization"

        ''' <summary>
        ''' Maps fields by position: 0 record id, 1 symbol, 2 description, 3 purchase date, 4 unit,
        ''' 5–7 price, quantity and balance, 8–9 quote and market value, 10 account, 11 broker, 12
        ''' taxable flag, 13 position type, 14 buy-back unit price. The record needs at least 14
        ''' fields, because index 13 is read before the loop. Fields past index 14 are ignored.
        ''' </summary>
        Private Sub FillFmPositionBoxes(ByVal strOnePosition As String, ByVal strDelimiter As String, ByVal strMyID As String)

            ' Set at index 8 when the profile's current price is usable. At index 9 it stops the
            ' stored market value from replacing the value just recomputed.
            Dim bGotRealTimeQuote As Boolean = False

            Dim strArray() As String
            strArray = Split(strOnePosition, strDelimiter)

            gPositionType = strArray(13)
            Dim i As Integer
            ' Each index matches only one If, so the fields fill in record order. Index 8 depends
            ' on this order, because it reads txtBalance, which was filled at index 7.
            For i = 0 To UBound(strArray)

                If i = 0 Then lblRecID.Text = strArray(i)
                If i = 1 Then cboSymbol.Text = strArray(i)
                If i = 2 Then txtDesc.Text = strArray(i)
                If i = 3 Then txtPurchaseDt.Text = strArray(i)
                If i = 4 Then txtUnit.Text = strArray(i)
                ' Only the numeric conversions for indexes 5–9 are guarded. A failure shows a
                ' message and the loop goes on to the next field, so the rest of the record still
                ' loads.
                Try
                    ' Non-numeric text leaves the box's previous value. Numeric text is shown with
                    ' three decimals, so "12.5" becomes "12.500".
                    If i = 5 And IsNumeric(strArray(i)) Then txtPurchasePrice.Text = Format(CDbl(strArray(i)), "0.000")
                    If i = 6 And IsNumeric(strArray(i)) Then txtPurchseQTY.Text = Format(CDbl(strArray(i)), "0.000")
                    If i = 7 And IsNumeric(strArray(i)) Then txtBalance.Text = Format(CDbl(strArray(i)), "0.000")
                    If i = 8 Then
                        ' A positive current price from the profile is used instead of the stored
                        ' quote. With a current price of 20 and a balance of 100.000, the quote
                        ' becomes 20.00 and the market value 2000.00.
                        If IsNumeric(txtCurPrice.Text) AndAlso CDbl(txtCurPrice.Text) > 0 Then 'closingPrice
                            txtQuotePrice.Text = Format(CDbl(txtCurPrice.Text), "0.00")
                            txtMarketValue.Text = Format(CDbl(txtQuotePrice.Text) * CDbl(txtBalance.Text), "0.00")
                            bGotRealTimeQuote = True
                        Else
                            ' This line has no IsNumeric check, so non-numeric text goes to the
                            ' Catch and the quote box keeps its old text.
                            txtQuotePrice.Text = Format(CDbl(strArray(i)), "0.00")
                        End If
                    End If
                    ' The stored market value is used only when no current price was found at
                    ' index 8.
                    If i = 9 Then If bGotRealTimeQuote = False Then txtMarketValue.Text = Format(CDbl(strArray(i)), "0.00")
                Catch ex As Exception
                    MsgBox("FillFmPositionBoxes: " & ex.Message)
                End Try
                If i = 10 Then txtAcctNum.Text = strArray(i)
                If i = 10 Then cboAcctNum.Text = strArray(i)
                If i = 11 Then txtBrokerNum.Text = strArray(i)
                If i = 12 Then txtIsTaxable.Text = strArray(i)
                ' The " Position" suffix is added to the label, so later code tests it with
                ' Contains("Long") or Contains("Short") rather than with equality.
                If i = 13 Then lblPositionType.Text = strArray(i) & " Position"
                If i = 14 Then
                    If IsNumeric(strArray(i)) Then
                        txtUPrice4BB.Text = strArray(i)
                    End If
                End If
            Next
            GetAcctDesc()
            GetBrokerName()
            ' Only the "FmPosition-NotDGV" caller id resets lblDGVindex to -1; any other id leaves
            ' it unchanged.
            Select Case strMyID
                Case "FmPosition-NotDGV"
                    lblDGVindex.Text = "-1"
            End Select
            cboAcctNumIndex = Me.cboAcctNum.SelectedIndex
            toShowFieldLockMsg = True

            ' Short positions relabel the price and cost captions to show short-sale terms.
            If lblPositionType.Text.Contains("Short") Then
                lblPurchasePrice.Text = "Sht  Sale  Price"
                lblCost.Text = "Short Sale Amt"
            Else
                lblPurchasePrice.Text = "Purchase Price"
                lblCost.Text = "Purchase Cost"
            End If
        End Sub
        ''' <summary>
        ''' Resets the position fields to a blank share position. lblRecID ends as 999999, since
        ''' that later assignment replaces the blank. Numbers assigned to Text are converted to
        ''' strings because Option Strict is off.
        ''' </summary>
        Private Sub BlankMe()

            Me.lblRecID.Text = ""
            Me.txtDesc.Text = ""
            Me.txtUnit.Text = "Share"
            Me.txtPurchasePrice.Text = "0.000"
            Me.txtPurchseQTY.Text = "0.000"
            Me.txtBalance.Text = "0.000"
            txtQuotePrice.Text = "0.00"
            Me.txtMarketValue.Text = "0.00"
            Me.txtCost.Text = "0.00"
            Me.txtGainLoss.Text = "0.00"
            lblGainLoss.Text = "Gain/Loss"
            Me.lblDGVindex.Text = -1
            Me.lblRecID.Text = 999999
            Me.txtUPrice4BB.Text = 0
        End Sub

        ''' <summary>
        ''' Empties the transaction group, sets both date controls to the current date, and resets
        ''' the share balance and position cost to 0. PrepareToUpdateTables calls it only after
        ''' every table write has read these boxes.
        ''' </summary>
        Private Sub ClearTransactionGroup()


            Me.lblTransactionDesc.Text = ""
            Me.cboAction.Text = ""
            Me.txtAction.Text = ""
            Me.dtTransactionDt.Value = Now
            Me.txtTransactionDt.Text = Now.ToShortDateString
            Me.txtPrice.Text = "0.000"
            Me.txtShares.Text = "0.000"
            Me.txtNetAmt.Text = "0.00"
            Me.txtFee.Text = "0.00"
            Me.txtNumOfDays.Text = 0
            Me.txtNetPL.Text = "0.00"
            Me.txtNetPLpct.Text = "0.00"
            Me.txtUnsoldshrs.Text = "0.000"
            ' myColor is never assigned, so it holds the default Color. Setting that as BackColor
            ' makes each control fall back to its normal background and removes any highlight.
            Dim myColor As Drawing.Color
            Me.lblTransactionDesc.BackColor = myColor
            Me.cboAction.BackColor = myColor
            Me.txtAction.BackColor = myColor
            Me.txtTransactionDt.BackColor = myColor
            Me.txtPrice.BackColor = myColor
            Me.txtShares.BackColor = myColor
            Me.txtNetAmt.BackColor = myColor
            Me.txtFee.BackColor = myColor
            Me.txtNumOfDays.BackColor = myColor
            Me.txtNetPL.BackColor = myColor
            Me.txtNetPLpct.BackColor = myColor
            Me.txtUnsoldshrs.BackColor = myColor
            ' Cancel stays disabled until a click handler starts a new transaction and enables it
            ' again.
            Me.btnCancel.Text = "Cancel"
            Me.btnCancel.Enabled = False

            Me.lblAdditinalShares.Visible = False
            Me.dBookShareBal = 0
            dPositionCost = 0
        End Sub

#End Region
#Region "Public Methods - Update Table"
        ''' <summary>
        ''' The order is required. Every write reads txtAction, txtShares, txtNetAmt and
        ''' txtUnsoldshrs, so those writes must finish before ClearTransactionGroup resets the boxes
        ''' at the end.
        ''' </summary>
        Private Sub PrepareToUpdateTables()
            ToUpdatePositionsTbl()
            ' With Option Strict off, the label text is compared as a number, so "-1" matches.
            ' Text that is not numeric raises a conversion error here.
            If Me.lblProfileID.Text = -1 Then 'ToUpdateProfilesTbl will have to updated the profile
                ToUpdateProfilesTbl()
            End If
            ToUpdateTransactionsTbl() 'need to recalculate average cost on the fly.
            ' A profit row is recorded only for actions that close shares, either a sale of a long
            ' position or a buy-back of a short one.
            If txtAction.Text = "Sell" Or txtAction.Text = "Buy Back" Then
                ToUpdateProfitsTable()
            End If
            ToUpdateAccountsTable() 'need to recalculate cash balance
            ' The new share balance is copied before ClearTransactionGroup sets txtUnsoldshrs back
            ' to "0.000".
            Me.txtBalance.Text = Me.txtUnsoldshrs.Text

            Call ClearTransactionGroup()
            grpTransactions.Enabled = False
            grpAddedInfo.Enabled = False

        End Sub
        ''' <summary>
        ''' gNewSymbol decides between inserting a profile and updating the one whose ID is in
        ''' lblProfileID. The ID is appended without quotes, as a numeric key. A failure only shows
        ''' a message, and the caller continues with the other tables.
        ''' </summary>
        Private Sub ToUpdateProfilesTbl()
            Dim strMySQL As String = ""
            If Me.gNewSymbol = True Then
                strMySQL = FillProfileAddNewString()
                If pInsertRecord(strMySQL) = False Then
                    MsgBox("Error Updating The Profiles Table", MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "Error")
                End If
            Else

                strMySQL = FillProfileUpdateString()
                strMySQL = strMySQL & " where [ID] = " & Me.lblProfileID.Text
                If pSetAndUpdateFieldValue("Profiles", strMySQL) = False Then
                    MsgBox("Error Updating The Profiles Table", MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "Error")
                End If
            End If

        End Sub

        ''' <summary>
        ''' Doubles each apostrophe so the value stays inside its single-quoted SQL literal; for
        ''' example O'Neil becomes O''Neil.
        ''' </summary>
        Private Function EscapeSql(ByVal strValue As String) As String
            Return Replace(strValue, "'", "''")
        End Function

        ''' <summary>
        ''' Every column, prices included, is written as a quoted string. No WHERE clause is added
        ''' here; ToUpdateProfilesTbl appends it.
        ''' </summary>
        Private Function FillProfileUpdateString() As String
            Dim strMySQL As String = ""
            Dim strDt As String = ""

            strMySQL = "UPDATE Profiles SET "
            strMySQL = strMySQL & "[Symbol]='" & EscapeSql(Me.cboSymbol.Text) & "'" & ",[Desc]='" & EscapeSql(Me.txtDesc.Text) & "'" & ",[Category]='" & EscapeSql(Me.cboCategory.Text) & "'" & ",[CapSize]='" & EscapeSql(Me.cboCapSize.Text) & "'" & ","
            strMySQL = strMySQL & "[Characteristic]='" & EscapeSql(Me.cboCharacteristic.Text) & "'" & ",[Type]='" & EscapeSql(Me.cboType.Text) & "'" & ",[Beg_Yr_Price]='" & EscapeSql(Me.txtBegYrPrice.Text) & "'" & ",[Cur_Price]='" & EscapeSql(Me.txtCurPrice.Text) & "'" & ","
            strMySQL = strMySQL & "[PE_T12]='" & EscapeSql(Me.txtPEt12.Text) & "'" & ",[PE_Next_Yr]='" & EscapeSql(Me.txtPEnxYr.Text) & "'"

            Return strMySQL
        End Function

        ''' <summary>
        ''' The VALUES list must stay in the same order as the ten column names above it.
        ''' </summary>
        Private Function FillProfileAddNewString() As String
            Dim strMySQL As String = ""
            Dim strDt As String = ""

            strMySQL = "INSERT INTO Profiles("
            strMySQL = strMySQL & "[Symbol],[Desc],[Category],[CapSize],"
            strMySQL = strMySQL & "[Characteristic],[Type],[Beg_Yr_Price],[Cur_Price],"
            strMySQL = strMySQL & "[PE_T12],[PE_Next_Yr]) VALUES("
            strDt = "'" & EscapeSql(Me.cboSymbol.Text) & "','" & EscapeSql(Me.txtDesc.Text) & "','" & EscapeSql(Me.cboCategory.Text) & "','" & EscapeSql(Me.cboCapSize.Text) & "','" & EscapeSql(Me.cboCharacteristic.Text) & "','" & EscapeSql(Me.cboType.Text) & "','" & EscapeSql(Me.txtBegYrPrice.Text) & "','" & EscapeSql(Me.txtCurPrice.Text) & "','" & EscapeSql(Me.txtPEt12.Text) & "','" & EscapeSql(Me.txtPEnxYr.Text) & "')"

            strMySQL = strMySQL & strDt

            Return strMySQL
        End Function

        ''' <summary>
        ''' Updates every Accounts row whose AcctNum matches. The status text set here replaces the
        ''' one written earlier by ToUpdateTransactionsTbl.
        ''' </summary>
        Private Sub ToUpdateAccountsTable()
            Dim strMySQL As String = ""
            strMySQL = FillAccountsString()

            strMySQL = strMySQL & " where [AcctNum] = '" & EscapeSql(Me.txtAcctNum.Text) & "'"
            If pSetAndUpdateFieldValue("Accounts", strMySQL) = True Then
                Me.lblStatus.Text = "Record Updated"
            Else
                Me.lblStatus.Text = "Error Updating Record"
            End If

        End Sub

        ''' <summary>
        ''' Reads the account's current CashBalance and Charges sums, adds the fee to charges, and
        ''' moves cash by action. Starting from cash of 5000: a Sell with net 1000 gives 6000 and a
        ''' Buy gives 4000. Sell Short of 10 shares at a buy-back price of 50 takes 500 off. Buy
        ''' Back of those 10 shares with a net P/L of 30 adds 530.
        ''' </summary>
        Private Function FillAccountsString() As String


            Dim strMySQL As String
            Dim MySQL As String = ""
            Dim strCashBalance As String
            Dim strCharges As String
            Dim dCashBalance As Double = 0
            Dim dCharges As Double = 0


            MySQL = "Select * From Accounts Where [AcctNum] = '" & EscapeSql(Me.txtAcctNum.Text) & "'"
            ' Untyped 2×2 array: column 0 holds each field name and column 1 receives its summed
            ' value from pLoopthroughTblReturnsSumOfFields. Both sums start at 0.
            Dim Net_CashBalance_Charges(1, 1)
            Net_CashBalance_Charges(0, 0) = "CashBalance"
            Net_CashBalance_Charges(0, 1) = 0
            Net_CashBalance_Charges(1, 0) = "Charges"
            Net_CashBalance_Charges(1, 1) = 0
            Call pLoopthroughTblReturnsSumOfFields("Accounts", MySQL, Net_CashBalance_Charges, "GetSums")
            dCashBalance = Net_CashBalance_Charges(0, 1)
            dCharges = Net_CashBalance_Charges(1, 1)
            ' A failed conversion shows a message, but whatever was already added is still
            ' written. For example, if the fee converts but the net amount does not, only charges
            ' change.
            Try
                dCharges = dCharges + 0 + CDbl(Me.txtFee.Text)

                Select Case Me.txtAction.Text
                    Case "Sell"
                        dCashBalance = dCashBalance + 0 + CDbl(Me.txtNetAmt.Text)
                    Case "Buy"
                        dCashBalance = dCashBalance - 0 - CDbl(Me.txtNetAmt.Text)
                    Case "Sell Short"
                        dCashBalance = dCashBalance - CDbl(Me.txtShares.Text) * CDbl(Me.txtUPrice4BB.Text)
                    Case "Buy Back"
                        dCashBalance = dCashBalance + (CDbl(Me.txtShares.Text) * CDbl(Me.txtUPrice4BB.Text) + CDbl(Me.txtNetPL.Text))
                End Select
            Catch ex As Exception
                MsgBox("FillAccountStr: " & ex.Message)
            End Try
            ' Rounded to cents and formatted with two decimals, then stored as quoted text.
            dCharges = System.Math.Round(dCharges, 2)
            dCashBalance = System.Math.Round(dCashBalance, 2)

            strCashBalance = Format(dCashBalance, "0.00")
            strCharges = Format(dCharges, "0.00")

            strMySQL = ""
            strMySQL = "UPDATE Accounts SET [Charges]='" & strCharges & "',[CashBalance]='" & strCashBalance & "'"
            Return strMySQL

        End Function

        Private Sub ToUpdateProfitsTable()
            Dim strMySQL As String = ""
            strMySQL = FillProfitsString()
            If pInsertRecord(strMySQL) = False Then
                MsgBox("Error Updating The Profits Table", MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "Error")
            End If

        End Sub

        ''' <summary>
        ''' The tax year comes from the transaction date, or "0000" when that text is not a date.
        ''' The branch depends on the btnSell caption, not txtAction. If the caption is neither
        ''' "Sell" nor "Buy Back", both amounts stay 0 and the position type is empty.
        ''' </summary>
        Private Function FillProfitsString() As String
            Dim strMySQL As String = ""
            Dim strYear As String = "0000"
            Dim Cost As Double
            Dim SalesAmt As Double
            Dim strCost As String
            Dim strSalesAmt As String
            Dim strPositionType As String = ""

            If IsDate(txtTransactionDt.Text) Then
                strYear = Year(CDate(Me.txtTransactionDt.Text))
            End If
            ' Long sale: the proceeds are the net amount and the cost is shares times purchase
            ' price. Selling 10 shares bought at 40 for a net of 500 gives 500.00 proceeds and
            ' 400.00 cost.
            If Me.btnSell.Text = "Sell" Then
                strPositionType = "Long"
                SalesAmt = CDbl(Me.txtNetAmt.Text)
                Cost = CDbl(Me.txtShares.Text) * CDbl(Me.txtPurchasePrice.Text)
            End If

            ' Short buy-back reverses the roles. The proceeds are shares times the original
            ' short-sale price, and the cost is the net amount paid to buy the shares back.
            If Me.btnSell.Text = "Buy Back" Then
                strPositionType = "Short"
                SalesAmt = CDbl(Me.txtShares.Text) * CDbl(Me.txtPurchasePrice.Text)
                Cost = CDbl(Me.txtNetAmt.Text)
            End If

            SalesAmt = Math.Round(SalesAmt, 2)
            Cost = Math.Round(Cost, 2)

            strSalesAmt = Format(SalesAmt, "0.00")
            strCost = Format(Cost, "0.00")

            strMySQL = ""
            strMySQL = "INSERT INTO Profits([Symbol],[Desc],[DtBought],[DtSold],[SalesAmt],[Cost],[PL],[PLpct],[DaysHeld],[AcctNum],[BrokerNum],[isTaxable],[TaxYear],[PositionType]) VALUES("
            ' P/L, P/L percent and days held are copied as text from the transaction boxes, which
            ' were filled before this call.
            strMySQL = strMySQL & "'" & EscapeSql(Me.cboSymbol.Text) & "','" & EscapeSql(Me.lblTransactionDesc.Text) & "','" & EscapeSql(Me.txtPurchaseDt.Text) & "','" & EscapeSql(Me.txtTransactionDt.Text) & "','" & strSalesAmt & "','" & strCost & "','" & EscapeSql(Me.txtNetPL.Text) & "','" & EscapeSql(Me.txtNetPLpct.Text) & "','" & EscapeSql(Me.txtNumOfDays.Text) & "','" & EscapeSql(Me.txtAcctNum.Text) & "','" & EscapeSql(Me.txtBrokerNum.Text) & "','" & EscapeSql(Me.txtIsTaxable.Text) & "','" & strYear & "','" & strPositionType & "')"
            Return strMySQL
        End Function

        ''' <summary>
        ''' Inserts one Transactions row for every recorded action and shows whether the insert
        ''' succeeded.
        ''' </summary>
        Private Sub ToUpdateTransactionsTbl()
            Dim strMySQL As String = ""
            strMySQL = FillTransactionsString()
            If pInsertRecord(strMySQL) = True Then
                Me.lblStatus.Text = "Record Updated"
            Else
                Me.lblStatus.Text = "Error Updating Record"
            End If
        End Sub

        Private Function FillTransactionsString() As String
            Dim strMySQL As String = ""
            Dim strDt As String = ""
            Dim strUPrice As String
            Dim strAmt As String

            strUPrice = Me.txtPrice.Text
            strAmt = Me.txtNetAmt.Text

            ' The test uses the description label, not txtAction. For a short sale, the stored
            ' amount is buy-back price times shares with three decimals, so 50 × 10 gives
            ' "500.000". This matches the cash deduction in FillAccountsString.
            If Me.lblTransactionDesc.Text.Contains("Sell Short") Then
                strAmt = Format(CDbl(Me.txtUPrice4BB.Text) * CDbl(Me.txtShares.Text), "0.000")
            End If
            strMySQL = "INSERT INTO Transactions([Symbol],[TransactionDesc],[Category],[Type],[Action],[TransactionDate],[Unit],[UnitPrice],[Quantity],[NetAmount],[Fee],[AcctNum],[BrokerNum],[isTaxable]) VALUES("
            strDt = "'" & EscapeSql(Me.cboSymbol.Text) & "','" & EscapeSql(Me.lblTransactionDesc.Text) & "','" & EscapeSql(Me.cboCategory.Text) & "','" & EscapeSql(Me.cboType.Text) & "','" & EscapeSql(Me.txtAction.Text) & "','" & EscapeSql(Me.txtTransactionDt.Text) & "','" & EscapeSql(Me.txtUnit.Text) & "','" & EscapeSql(strUPrice) & "','" & EscapeSql(Me.txtShares.Text) & "','" & EscapeSql(strAmt) & "','" & EscapeSql(Me.txtFee.Text) & "','" & EscapeSql(Me.txtAcctNum.Text) & "','" & EscapeSql(Me.txtBrokerNum.Text) & "','" & EscapeSql(Me.txtIsTaxable.Text) & "')"
            strMySQL = strMySQL & strDt
            Return strMySQL

        End Function

        ''' <summary>
        ''' Acts on the share balance after the transaction. A positive balance with the caption
        ''' "Save" inserts a row, and with "Update" rewrites row lblRecID. A zero balance deletes
        ''' the row, and a negative balance only shows a message while the caller goes on to the
        ''' other tables.
        ''' </summary>
        Private Sub ToUpdatePositionsTbl()

            Dim strBtnLabel As String = btnUpdate.Text
            Dim strMySQL As String = ""
            Dim dBalance As Double

            ' Non-numeric text raises an error here, before any table is written.
            dBalance = CDbl(Me.txtUnsoldshrs.Text)
            If dBalance > 0 Then
                Select Case strBtnLabel
                    Case "Save"
                        'Add record to Positions table
                        strMySQL = FillPositionsAddNewString()
                        If pInsertRecord(strMySQL) = False Then MsgBox("Error Updating The Positions Record", MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "Error")
                        ' After a new position is inserted, the profile is marked as not
                        ' deletable.
                        CanUserDeleteStockProfile = False
                    Case "Update"
                        ' Update the positions record where ...
                        strMySQL = FillPositionsUpdateString()
                        strMySQL = strMySQL & " Where [ID] = " & Me.lblRecID.Text
                        If pSetAndUpdateFieldValue("Positions", strMySQL) = False Then MsgBox("Error Updating The Positions Record", MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "Error")
                    Case "Delete"
                        'no longer needed.
                End Select

            ElseIf dBalance < 0 Then
                MsgBox("You can not oversold your position!")
            ElseIf dBalance = 0 Then
                'delete record:

                Dim intID As Integer = CInt(Me.lblRecID.Text)
                strMySQL = ""

                ' lblRecID must convert to an Integer, or CInt raises an error first. The delete
                ' uses an IN list holding that single ID.
                strMySQL = "delete from " & "Positions" & " where [ID]IN (" & intID & ")"
                pDeleteRecOrReturnDataSet(strMySQL, "Positions", "Delete")

            End If

        End Sub
        ''' <summary>
        ''' The position type comes from the label text. For Sell or Buy Back, the balance is the
        ''' unsold shares and the market value is quote times unsold shares; a quote of 20 with 60
        ''' shares left gives 1200.00. Other actions, or non-numeric unsold text, keep the current
        ''' balance and stored market value.
        ''' </summary>
        Private Function FillPositionsAddNewString() As String
            Dim strSQL As String
            Dim strBalance As String
            Dim strMktValue As String
            Dim dBalance As Double
            Dim dMktValue As Double = 0
            Dim strPositionType As String = ""
            Dim bAddUPrice4SellShort As Boolean
            bAddUPrice4SellShort = False
            'Add record to Positions table
            If Me.lblPositionType.Text.Contains("Long") Then strPositionType = "Long"
            If Me.lblPositionType.Text.Contains("Short") Then strPositionType = "Short"

            If IsNumeric(Me.txtUnsoldshrs.Text) = False Then
                dBalance = CDbl(Me.txtBalance.Text)
                If IsNumeric(Me.txtMarketValue.Text) Then dMktValue = CDbl(Me.txtMarketValue.Text)
            Else
                If Me.txtAction.Text = "Sell" Or Me.txtAction.Text = "Buy Back" Then
                    dBalance = CDbl(Me.txtUnsoldshrs.Text)
                    dMktValue = CDbl(Me.txtQuotePrice.Text) * CDbl(Me.txtUnsoldshrs.Text)
                Else
                    dBalance = CDbl(Me.txtBalance.Text)
                    If IsNumeric(Me.txtMarketValue.Text) Then dMktValue = CDbl(Me.txtMarketValue.Text)
                End If
            End If

            strBalance = Format(dBalance, "0.000")
            strMktValue = Format(dMktValue, "0.00")
            ' U_price4BuyBack is written only for Buy or Sell Short, the actions that open or add
            ' to a position.
            If Me.txtAction.Text = "Sell Short" Or Me.txtAction.Text = "Buy" Then bAddUPrice4SellShort = True

            strSQL = "INSERT INTO Positions([Symbol],[Desc],[DatePurchased],[Unit],[Purchase_Price],[Purchased_QTY],[Balance],[Quote_Price],[Market_Value],[AcctNum],[BrokerNum],[isTaxable],[PositionType]"
            Dim strValues As String
            strValues = ") VALUES('" & EscapeSql(Me.cboSymbol.Text) & "','" & EscapeSql(Me.txtDesc.Text) & "','" & EscapeSql(Me.txtPurchaseDt.Text) & "','" & EscapeSql(Me.txtUnit.Text) & "','" & EscapeSql(Me.txtPurchasePrice.Text) & "','" & EscapeSql(Me.txtPurchseQTY.Text) & "','" & strBalance & "','" & EscapeSql(Me.txtQuotePrice.Text) & "','" & strMktValue & "','" & EscapeSql(Me.txtAcctNum.Text) & "','" & EscapeSql(Me.txtBrokerNum.Text) & "','" & EscapeSql(Me.txtIsTaxable.Text) & "','" & strPositionType & "'"
            ' The extra column is appended to both the column list and the values. Each branch
            ' closes the VALUES parenthesis, so the two lists stay matched.
            If bAddUPrice4SellShort = True Then
                strSQL = strSQL & ",[U_price4BuyBack]"
                strValues = strValues & ",'" & EscapeSql(Me.txtUPrice4BB.Text) & "')"
            Else
                strValues = strValues & ")"
            End If
            strSQL = strSQL & strValues
            Return strSQL

        End Function

        ''' <summary>
        ''' Uses the same balance, market-value and type rules as FillPositionsAddNewString, written
        ''' as SET pairs. The caller appends the WHERE on [ID].
        ''' </summary>
        Private Function FillPositionsUpdateString() As String
            Dim strSQL As String
            Dim strBalance As String
            Dim strMktValue As String
            Dim dBalance As Double
            Dim dMktValue As Double = 0
            Dim strPositionType As String = ""
            Dim bAddUPrice4SellShort As Boolean
            bAddUPrice4SellShort = False
            If Me.lblPositionType.Text.Contains("Long") Then strPositionType = "Long"
            If Me.lblPositionType.Text.Contains("Short") Then strPositionType = "Short"

            If IsNumeric(Me.txtUnsoldshrs.Text) = False Then
                dBalance = CDbl(Me.txtBalance.Text)
                If IsNumeric(Me.txtMarketValue.Text) Then dMktValue = CDbl(Me.txtMarketValue.Text)
            Else
                If Me.txtAction.Text = "Sell" Or Me.txtAction.Text = "Buy Back" Then
                    dBalance = CDbl(Me.txtUnsoldshrs.Text)
                    dMktValue = CDbl(Me.txtQuotePrice.Text) * CDbl(Me.txtUnsoldshrs.Text)
                Else
                    dBalance = CDbl(Me.txtBalance.Text)
                    If IsNumeric(Me.txtMarketValue.Text) Then dMktValue = CDbl(Me.txtMarketValue.Text)
                End If
            End If

            strBalance = Format(dBalance, "0.000")
            strMktValue = Format(dMktValue, "0.00")
            If Me.txtAction.Text = "Sell Short" Or Me.txtAction.Text = "Buy" Then bAddUPrice4SellShort = True

            strSQL = "UPDATE Positions SET [Symbol]='" & EscapeSql(Me.cboSymbol.Text) & "',[Desc]='" & EscapeSql(Me.txtDesc.Text) & "',[DatePurchased]='" & EscapeSql(Me.txtPurchaseDt.Text) & "',[Unit]='" & EscapeSql(Me.txtUnit.Text) & "',[Purchase_Price]='" & EscapeSql(Me.txtPurchasePrice.Text) & "',[Purchased_QTY]='" & EscapeSql(Me.txtPurchseQTY.Text) & "',[Balance]='" & strBalance & "',[Quote_Price]='" & EscapeSql(Me.txtQuotePrice.Text) & "',[Market_Value]='" & strMktValue & "',[AcctNum]='" & EscapeSql(Me.txtAcctNum.Text) & "',[BrokerNum]='" & EscapeSql(Me.txtBrokerNum.Text) & "',[isTaxable]='" & EscapeSql(Me.txtIsTaxable.Text) & "',[PositionType]='" & strPositionType & "'"
            ' As in the insert, the buy-back price changes only for Buy or Sell Short, so a sale
            ' or buy-back leaves the stored value as it was.
            If bAddUPrice4SellShort = True Then strSQL = strSQL & ",[U_price4BuyBack]='" & EscapeSql(Me.txtUPrice4BB.Text) & "'"
            Return strSQL
        End Function

#End Region
#End Region

#Region "Contorl Events"
#Region "Button Click"

        ''' <summary>
        ''' The btnSell caption ("Sell" or "Buy Back") becomes txtAction. The "Update" caption makes
        ''' ToUpdatePositionsTbl rewrite the existing row. btnUpdate ends disabled, and the purchase
        ''' date stays editable.
        ''' </summary>
        Private Sub btnSell_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSell.Click
            If Not ValidateMainForm() Then Exit Sub
            ClearTransactionGroup()
            Dim strBtnLabel As String = Trim(btnSell.Text)
            btnUpdatePosition.Enabled = False
            grpTransactions.Enabled = True
            grpAddedInfo.Enabled = True
            btnCancel.Enabled = True
            btnUpdatePosition.Enabled = False
            btnUpdate.Enabled = True
            btnUpdate.Text = "Update"
            btnUpdate.Enabled = False
            txtPurchaseDt.Enabled = True

            txtAction.Text = strBtnLabel
            TransactionEntries(strBtnLabel)
            changeTransactionBtnStatus("Off")

        End Sub

        ''' <summary>
        ''' Maps the button captions to the action names that the SQL builders test: "Buy More"
        ''' becomes "Buy" and "More Short-sell" becomes "Sell Short". The "Save" caption makes
        ''' ToUpdatePositionsTbl insert a new Positions row. The purchase date is locked.
        ''' </summary>
        Private Sub btnBuyMore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuyMore.Click
            If Not ValidateMainForm() Then Exit Sub
            ClearTransactionGroup()
            Dim strBtnLabel As String = Trim(btnBuyMore.Text)
            btnUpdatePosition.Enabled = False
            If strBtnLabel = "Buy More" Then strBtnLabel = "Buy"
            If strBtnLabel = "More Short-sell" Then strBtnLabel = "Sell Short"

            grpTransactions.Enabled = True
            grpAddedInfo.Enabled = True
            btnCancel.Enabled = True
            btnUpdate.Enabled = True
            btnUpdate.Text = "Save"
            btnUpdate.Enabled = False
            txtPurchaseDt.Enabled = False
            txtAction.Text = strBtnLabel
            TransactionEntries(strBtnLabel)
            changeTransactionBtnStatus("Off")
        End Sub

#End Region
#End Region

End Class
