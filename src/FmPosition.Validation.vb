' Validates and fills the position-entry form: it looks up symbol profile, broker and account
' data, checks user input by painting each bad field yellow, and derives transaction amounts and
' P/L. GetProfilesInfoAftercboSymbolValidated tries the Profiles table, then falls back to
' Russell3000, and passes the record to FillProfilesGrp by field index.
' ValidateInputAndCalculateNetPL checks the transaction fields and writes the computed values back
' into form text boxes, which validateBeforesavingPosition then checks again. All state is shared
' through the form's controls plus gFieldSeparator, gRecSeparator, dBookShareBal and
' dPositionCost.
Partial Public Class FmPosition
    Inherits System.Windows.Forms.Form

#Region "Validation"

    Private Sub GetProfilesInfoAftercboSymbolValidated()

        Dim TblName As String = "Profiles"
        Dim strReturnFields As String
        Dim SearchField As String = "Symbol"
        Dim SearchValue As String = cboSymbol.Text
        Dim FormWhoCallme As String = "FmPosition-NotDGV"
        Dim RecordCriteria As String = ""
        Dim AllRecords As String
        Dim lCsSeparator As String

        ' Keep the separator in a variable, because the Russell3000 fallback rebuilds the record
        ' with pipes and must switch the delimiter that FillProfilesGrp splits on.
        lCsSeparator = gFieldSeparator
        strReturnFields = ""
        AllRecords = pSearch4Record(TblName, strReturnFields, SearchField, SearchValue, FormWhoCallme)

        ' An empty string means no Profiles row for the symbol, so the same fields are fetched
        ' from Russell3000 instead.
        If AllRecords = "" Then
            Dim TargetTable As String = "Russell3000"
            Dim ReturnFields As String = "[Symbol],[Description],[Category],[CapSize],[Characteristic],[Type],[Beg_Yr_Price],[Cur_Price] "
            Dim ReturnFieldsNames As String = "Symbol|Description|Category|CapSize|Characteristic|Type|Beg_Yr_Price|Cur_Price"
            Dim SQLString As String = ""
            Dim MyProfilesArray() As String
            Dim AllProfiles4Symbol As String
            ' Single quotes in the symbol are doubled so the value stays inside the SQL string
            ' literal.
            SQLString &= "Select " & ReturnFields & " From " & TargetTable & " where [Symbol]='" & SearchValue.Replace("'", "''") & "'"
            AllProfiles4Symbol = sQueryTbl4ReturnValue(SQLString, ReturnFieldsNames)
            ' Both lookups missed: a ProfileID of -1 marks the profile as unsaved and the group is
            ' reset to blanks and zero prices.
            If AllProfiles4Symbol = "" Then
                'Not in Russell3000 either: use default values
                lblProfileID.Text = CStr(-1)
                BlankWatchListGrp()
                Exit Sub
            ElseIf AllProfiles4Symbol.Contains(gRecSeparator) Then
                MyProfilesArray = Split(AllProfiles4Symbol, gRecSeparator)
                AllRecords = MyProfilesArray(0)
            Else
                AllRecords = AllProfiles4Symbol
            End If
            ' Pads the Russell3000 row to the shape FillProfilesGrp expects: -1 at index 0 as the
            ' ProfileID, the eight queried fields at 1 to 8, and 0.00 for both P/E values at 9 and
            ' 10. For example "-1|ABC|Desc|Cat|Large|Growth|Stock|10|12|0.00|0.00".
            AllRecords = "-1" & "|" & AllRecords & "|" & "0.00" & "|" & "0.00"
            lCsSeparator = "|"
        End If
        FillProfilesGrp(AllRecords, lCsSeparator, FormWhoCallme)

    End Sub

    ''' <summary>
    ''' Maps a delimited record onto the profile controls by position; index 1 is never read. A
    ''' short record just fills fewer controls, and extra fields past index 10 are ignored.
    ''' </summary>
    Private Sub FillProfilesGrp(ByVal strOneRecord As String, ByVal strDelimiter As String, ByVal strMyID As String)
        Dim MyArray() As String
        Dim i As Integer
        MyArray = Split(strOneRecord, strDelimiter)
        For i = 0 To UBound(MyArray)
            If i = 0 Then lblProfileID.Text = MyArray(i)
            If i = 2 Then
                grpProfile.Text = "Profile: " & MyArray(i)
            End If
            If i = 3 Then
                cboCategory.Text = MyArray(i)
            End If
            If i = 4 Then
                cboCapSize.Text = MyArray(i)
            End If
            If i = 5 Then cboCharacteristic.Text = MyArray(i)
            If i = 6 Then
                cboType.Text = MyArray(i)
            End If
            Try
                ' Numeric fields are written only when they parse, so a blank or text value leaves
                ' the box's previous contents. Current price keeps three decimals, the others two.
                If i = 7 And IsNumeric(MyArray(i)) Then txtBegYrPrice.Text = Format(CDbl(MyArray(i)), "0.00")
                If i = 8 And IsNumeric(MyArray(i)) Then txtCurPrice.Text = Format(CDbl(MyArray(i)), "0.000")
                If i = 9 And IsNumeric(MyArray(i)) Then txtPEt12.Text = Format(CDbl(MyArray(i)), "0.00")
                If i = 10 And IsNumeric(MyArray(i)) Then txtPEnxYr.Text = Format(CDbl(MyArray(i)), "0.00")
            Catch ex As Exception
                MsgBox("FillProfilesGrp: " & ex.Message)
            End Try
        Next i
    End Sub

    ''' <summary>
    ''' Resets the profile combos to empty and the price and P/E boxes to 0.00, which
    ''' ValidateInputAndCalculateNetPL and ValidateMainForm will then flag as incomplete categories.
    ''' </summary>
    Private Sub BlankWatchListGrp()
        cboCategory.Text = ""
        cboCapSize.Text = ""
        cboCharacteristic.Text = ""
        cboType.Text = ""
        cboCategory.Text = ""
        cboCapSize.Text = ""
        cboCharacteristic.Text = ""
        cboType.Text = ""
        txtBegYrPrice.Text = "0.00"
        txtCurPrice.Text = "0.00"
        txtPEt12.Text = "0.00"
        txtPEnxYr.Text = "0.00"
        grpProfile.Text = "Profile"
    End Sub

    Private Sub GetBrokerName()
        Dim AllRecords As String
        Dim TblName As String = "Providers"
        Dim strReturnFields As String
        Dim SearchField As String = "ProviderID"
        Dim SearchValue As String = txtBrokerNum.Text
        Dim FormWhoCallme As String = "FmPosition-Main"
        Dim RecordCriteria As String = ""
        Dim lCsSeparator As String
        Dim MyArray() As String

        lCsSeparator = ","
        strReturnFields = ""
        ' The returned record is split on gFieldSeparator, not on lCsSeparator; the description is
        ' read from the third field.
        AllRecords = pSearch4Record(TblName, strReturnFields, SearchField, SearchValue, FormWhoCallme)

        ' When the provider is not found, lblBrokerDesc keeps whatever text it held before.
        If AllRecords <> "" Then
            MyArray = Split(AllRecords, gFieldSeparator)
            lblBrokerDesc.Text = MyArray(2)
        Else
            'Must had a Provider Name to store a position for the symbol
            Exit Sub
        End If
    End Sub

    Private Sub GetAcctDesc()
        Dim AllRecords As String
        Dim TblName As String = "Accounts"
        Dim strReturnFields As String
        Dim SearchField As String = "AcctNum"
        Dim SearchValue As String = txtAcctNum.Text
        Dim FormWhoCallme As String = "FmPosition-Main"
        Dim RecordCriteria As String = ""
        Dim MyArray() As String

        strReturnFields = ""
        ' The account record supplies its description at index 3, taxable flag at 15 and provider
        ' at 4.
        AllRecords = pSearch4Record(TblName, strReturnFields, SearchField, SearchValue, FormWhoCallme)

        If AllRecords <> "" Then
            MyArray = Split(AllRecords, gFieldSeparator)
            lblAcctDesc.Text = MyArray(3)
            txtIsTaxable.Text = MyArray(15)
            ' Overwrites txtBrokerNum, so GetBrokerName shows the account's provider only when it
            ' runs after this method.
            txtBrokerNum.Text = MyArray(4)
        Else
            'Must had an account with a provider to store a position for the symbol
            Exit Sub
        End If
    End Sub

    Private Sub ValidateSellEntries()
        ValidateInputAndCalculateNetPL()

    End Sub

    ''' <summary>
    ''' Returns True only when every transaction field passes, then fills the derived amounts for
    ''' the chosen action. Each failing control is turned yellow and counted, so the user sees all
    ''' problems at once; no colour is reset here.
    ''' </summary>
    Private Function ValidateInputAndCalculateNetPL() As Boolean
        Dim iCounter As Integer = 0

        ' A pending cancel consumes this call: the button is reset and disabled and no validation
        ' or calculation runs.
        If btnCancel.Text = "Canceling..." Then
            btnCancel.Text = "Cancel"
            btnCancel.Enabled = False
            Return False
        End If
        If txtAction.Text = "" Then
            txtAction.BackColor = Color.Yellow
            Return False
        End If

        ValidateInputAndCalculateNetPL = False

        If Not IsNumeric(txtPrice.Text) Then
            txtPrice.BackColor = Color.Yellow
            iCounter += 1
        Else
            ' A stock split may carry a zero price, while other actions need at least 0.01.
            If txtAction.Text <> "Stock Split" Then
                If CDbl(txtPrice.Text) < 0.01 Then
                    txtPrice.BackColor = Color.Yellow
                    iCounter += 1
                End If
            Else
                If CDbl(txtPrice.Text) < 0 Then
                    txtPrice.BackColor = Color.Yellow
                    iCounter += 1
                End If
            End If
        End If

        If Not IsNumeric(txtFee.Text) Then
            txtFee.BackColor = Color.Yellow
            iCounter += 1
        End If
        If Not IsNumeric(txtShares.Text) Then
            txtShares.BackColor = Color.Yellow
            iCounter += 1
        Else
            If txtAction.Text <> "Stock Split" Then
                If CDbl(txtShares.Text) < 0.01 Then
                    txtShares.BackColor = Color.Yellow
                    iCounter += 1
                End If
            Else
                ' For a split any non-zero share count passes, including negative ones; other
                ' actions need at least 0.01 shares.
                If CDbl(txtShares.Text) = 0 Then
                    txtShares.BackColor = Color.Yellow
                    iCounter += 1
                End If
            End If

        End If
        If Not IsDate(txtTransactionDt.Text) Then
            txtTransactionDt.BackColor = Color.Yellow
            iCounter += 1
        End If
        If cboCategory.Text = "" Then
            cboCategory.BackColor = Color.Yellow
            iCounter += 1
        End If
        If cboCapSize.Text = "" Then
            cboCapSize.BackColor = Color.Yellow
            iCounter += 1
        End If
        If cboCharacteristic.Text = "" Then
            cboCharacteristic.BackColor = Color.Yellow
            iCounter += 1
        End If
        If cboType.Text = "" Then
            cboType.BackColor = Color.Yellow
            iCounter += 1
        End If

        ' An action text matching none of the cases still passes and sets the label, but leaves
        ' the derived boxes unchanged.
        If iCounter = 0 Then

            Select Case txtAction.Text
                ' Sell reads txtPurchasePrice, txtPurchaseDt and txtBalance, which are not checked
                ' here, so they must already hold a number and a date or CDbl and CDate throw.
                ' Example: 100 shares at 12.50 with fee 5 gives net 1245.00; at purchase price 10
                ' the P/L is 245.00 and the percentage 24.50 of the 1000 cost.
                Case "Sell"
                    txtNetAmt.Text = Format((CDbl(txtShares.Text) * CDbl(txtPrice.Text)) - CDbl(txtFee.Text), "0.00")
                    txtNetPL.Text = Format((CDbl(txtNetAmt.Text) - CDbl(txtPurchasePrice.Text) * CDbl(txtShares.Text)), "0.00")
                    txtNetPLpct.Text = Format((CDbl(txtNetPL.Text) / (CDbl(txtPurchasePrice.Text) * CDbl(txtShares.Text)) * 100), "0.00")
                    txtNumOfDays.Text = DateDiff(DateInterval.Day, CDate(txtPurchaseDt.Text), CDate(txtTransactionDt.Text))
                    txtUnsoldshrs.Text = Format(CDbl(txtBalance.Text) - CDbl(txtShares.Text), "0.000")
                ' Buy Back adds the fee to the cash paid and counts the gain as original proceeds
                ' minus that cost; the percentage is taken against the net amount, not the
                ' original cost.
                Case "Buy Back"
                    txtNetAmt.Text = Format(CDbl(txtShares.Text) * CDbl(txtPrice.Text) + CDbl(txtFee.Text), "0.00")
                    txtNetPL.Text = Format((CDbl(txtPurchasePrice.Text) * CDbl(txtShares.Text) - (CDbl(txtNetAmt.Text))), "0.00")
                    txtNetPLpct.Text = Format((CDbl(txtNetPL.Text) / CDbl(txtNetAmt.Text) * 100), "0.00")
                    txtNumOfDays.Text = DateDiff(DateInterval.Day, CDate(txtPurchaseDt.Text), CDate(txtTransactionDt.Text))
                    txtUnsoldshrs.Text = Format(CDbl(txtBalance.Text) - CDbl(txtShares.Text), "0.000")
                ' A Buy opens the position: quantity, balance and unsold shares all equal the
                ' shares entered, and the fee is folded into the unit cost. Example: 100 shares at
                ' 10 with fee 5 gives net 1005.00 and a purchase price of 10.05.
                Case "Buy" 'Initiate a position per symbol/broker/transactiondate/custodian/ unit
                    txtUnsoldshrs.Text = txtShares.Text
                    txtPurchseQTY.Text = txtShares.Text
                    txtQuotePrice.Text = Format(CDbl(txtPrice.Text), "0.00")
                    txtBalance.Text = txtShares.Text
                    txtPurchaseDt.Text = txtTransactionDt.Text
                    txtMarketValue.Text = Format(CDbl(txtUnsoldshrs.Text) * CDbl(txtQuotePrice.Text), "0.00")
                    txtNetAmt.Text = Format(CDbl(txtShares.Text) * CDbl(txtPrice.Text) + CDbl(txtFee.Text), "0.00")
                    txtPurchasePrice.Text = CStr(Math.Round(CDbl(txtNetAmt.Text) / CDbl(txtPurchseQTY.Text), 3))
                    txtUPrice4BB.Text = CStr((CDbl(txtPrice.Text) * CDbl(txtPurchseQTY.Text) + CDbl(txtFee.Text)) / CDbl(txtPurchseQTY.Text))
                    txtUPrice4BB.Text = CStr(Math.Round(CDbl(txtUPrice4BB.Text), 2))
                ' Sell Short mirrors Buy except the fee is subtracted from the net amount, so the
                ' unit purchase price falls below the quote while txtUPrice4BB still adds the fee.
                Case "Sell Short" 'Initiate a position per symbol/broker/transactiondate/custodian/ unit
                    txtUnsoldshrs.Text = txtShares.Text
                    txtPurchseQTY.Text = txtShares.Text
                    txtQuotePrice.Text = Format(CDbl(txtPrice.Text), "0.00")
                    txtBalance.Text = txtShares.Text
                    txtPurchaseDt.Text = txtTransactionDt.Text
                    txtMarketValue.Text = Format(CDbl(txtUnsoldshrs.Text) * CDbl(txtQuotePrice.Text), "0.00")
                    txtNetAmt.Text = Format(CDbl(txtShares.Text) * CDbl(txtPrice.Text) - CDbl(txtFee.Text), "0.00")
                    txtPurchasePrice.Text = CStr(Math.Round(CDbl(txtNetAmt.Text) / CDbl(txtPurchseQTY.Text), 3))
                    txtUPrice4BB.Text = CStr((CDbl(txtPrice.Text) * CDbl(txtPurchseQTY.Text) + CDbl(txtFee.Text)) / CDbl(txtPurchseQTY.Text))
                    txtUPrice4BB.Text = CStr(Math.Round(CDbl(txtUPrice4BB.Text), 2))
                ' A split adds the entered shares to the booked balance dBookShareBal and spreads
                ' dPositionCost plus any cash paid over the new total. Example: 100 booked shares,
                ' 100 added at price 0 with no fee, and cost 1000 give 200.000 shares at 5.000.
                Case "Stock Split" 'Initiate a position per symbol/broker/transactiondate/custodian/ unit
                    txtUnsoldshrs.Text = Format((0) + dBookShareBal + CDbl(txtShares.Text), "0.000")
                    txtBalance.Text = txtUnsoldshrs.Text
                    txtNetAmt.Text = Format(CDbl(txtShares.Text) * CDbl(txtPrice.Text) + CDbl(txtFee.Text), "0.00")
                    txtPurchasePrice.Text = CStr(Math.Round((0 + dPositionCost + CDbl(txtNetAmt.Text)) / CDbl(txtUnsoldshrs.Text), 3))
                    txtUPrice4BB.Text = txtPurchasePrice.Text
                    ' The case-sensitive check stops the split note from being appended again when
                    ' validation reruns.
                    If Not txtDesc.Text.Contains("stock split") Then
                        txtDesc.Text &= "-stock split: " & txtTransactionDt.Text
                    End If
            End Select
            lblTransactionDesc.Text = txtAction.Text & " " & txtShares.Text & " shares" & " of " &
                                         cboSymbol.Text
            ValidateInputAndCalculateNetPL = True
        Else
            ValidateInputAndCalculateNetPL = False
        End If
    End Function

    ''' <summary>
    ''' Counts every missing or malformed field before answering, so all of them are highlighted in
    ''' one pass; it returns True only when the count stays zero.
    ''' </summary>
    Private Function validateBeforesavingPosition() As Boolean
        Dim iCounter As Integer = 0

        If cboSymbol.Text = "" Then
            cboSymbol.BackColor = Color.Yellow
            iCounter += 1
        End If
        If txtDesc.Text = "" Then
            txtDesc.BackColor = Color.Yellow
            iCounter += 1
        End If
        If Not IsDate(txtPurchaseDt.Text) Then
            txtPurchaseDt.BackColor = Color.Yellow
            iCounter += 1
        End If
        If txtUnit.Text = "" Then
            txtUnit.BackColor = Color.Yellow
            iCounter += 1
        End If
        If Not IsNumeric(txtPurchasePrice.Text) Then
            txtPurchasePrice.BackColor = Color.Yellow
            iCounter += 1
        End If

        If Not IsNumeric(txtPurchseQTY.Text) Then
            txtPurchseQTY.BackColor = Color.Yellow
            iCounter += 1
        End If
        If Not IsNumeric(txtQuotePrice.Text) Then
            txtQuotePrice.BackColor = Color.Yellow
            iCounter += 1
        End If
        If txtAcctNum.Text = "" Then
            txtAcctNum.BackColor = Color.Yellow
            iCounter += 1
        End If
        If txtBrokerNum.Text = "" Then
            txtBrokerNum.BackColor = Color.Yellow
            iCounter += 1
        End If
        If txtIsTaxable.Text = "" Then
            txtIsTaxable.BackColor = Color.Yellow
            iCounter += 1
        End If

        ' The quote price must also be non-zero; a negative value still passes.
        If Not IsNumeric(txtQuotePrice.Text) Then
            txtQuotePrice.BackColor = Color.Yellow
            iCounter += 1
        Else
            If CDbl(txtQuotePrice.Text) = 0 Then
                txtQuotePrice.BackColor = Color.Yellow
                iCounter += 1
            End If
        End If

        If iCounter = 0 Then
            Return True
        Else
            Return False
        End If


    End Function

    ''' <summary>
    ''' Unlike the other checks this stops at the first failure and gives that control focus, so the
    ''' order of the checks decides which field the user is sent to. An early exit returns the
    ''' Boolean default, False.
    ''' </summary>
    Private Function ValidateMainForm() As Boolean
        If cboSymbol.Text = "" Then
            cboSymbol.BackColor = Color.Yellow
            cboSymbol.Focus()
            Exit Function
        End If
        If txtDesc.Text = "" Then
            txtDesc.BackColor = Color.Yellow
            txtDesc.Focus()
            Exit Function
        End If
        If txtAcctNum.Text = "" Then
            txtAcctNum.BackColor = Color.Yellow
            txtAcctNum.Focus()
            Exit Function
        End If
        If txtBrokerNum.Text = "" Then
            txtBrokerNum.BackColor = Color.Yellow
            txtBrokerNum.Focus()
            Exit Function
        End If
        If txtUnit.Text = "" Then
            txtUnit.BackColor = Color.Yellow
            txtUnit.Focus()
            Exit Function
        End If

        If Not IsNumeric(txtQuotePrice.Text) Then
            txtQuotePrice.BackColor = Color.Yellow
            txtQuotePrice.Focus()
            Exit Function
        End If

        If Not IsNumeric(txtCurPrice.Text) Then
            txtCurPrice.BackColor = Color.Yellow
            txtCurPrice.Focus()
            Exit Function
        Else
            ' The current price must be strictly positive, whereas the quote price only needs to
            ' be numeric.
            If CDbl(txtCurPrice.Text) <= 0 Then
                txtCurPrice.BackColor = Color.Yellow
                txtCurPrice.Focus()
                Exit Function
            End If
        End If

        If cboCategory.Text = "" Then
            cboCategory.BackColor = Color.Yellow
            cboCategory.Focus()
            Exit Function
        End If
        If cboCapSize.Text = "" Then
            cboCapSize.BackColor = Color.Yellow
            cboCapSize.Focus()
            Exit Function
        End If
        If cboCharacteristic.Text = "" Then
            cboCharacteristic.BackColor = Color.Yellow
            cboCharacteristic.Focus()
            Exit Function
        End If
        If cboType.Text = "" Then
            cboType.BackColor = Color.Yellow
            cboType.Focus()
            Exit Function
        End If

        ' A purchase date is required only when the update button reads "Update"; any other button
        ' caption skips that check.
        Select Case btnUpdate.Text
            Case "Update"
                If Not IsDate(txtPurchaseDt.Text) Then
                    txtPurchaseDt.BackColor = Color.Yellow
                    txtPurchaseDt.Focus()
                    Exit Function
                End If
            Case Else


        End Select
        ValidateMainForm = True
    End Function

#End Region


End Class
