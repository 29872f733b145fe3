' Sets up the position form and looks up an existing position once a symbol is chosen. On load it
' disables editing, resets shared flags and fills the account list. After the symbol is validated,
' the account and symbol are searched in Positions. A match fills the form and enables stock
' split. No match clears it and asks for a buy selection.
Imports myInvestments.InvestMain

Partial Public Class FmPosition
    Inherits System.Windows.Forms.Form

    Private Sub FmPosition_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        grpTransactions.Enabled = False
        grpAddedInfo.Enabled = False
        btnUpdate.Enabled = False
        btnCancel.Enabled = False
        isFromCboSymbol = False
        gNewSymbol = False
        toShowFieldLockMsg = True

        ' Account numbers come back joined by "|"; an empty result adds nothing to the list.
        Dim lastSearchResult As String = pLoopthroughTblReturnsSglField("Accounts", "", "AcctNum", "FmPosition:FmLoad")
        If lastSearchResult <> "" Then
            cboAcctNum.Items.AddRange(Split(lastSearchResult, "|"))
        End If
        needToRefreshAccountDataDisplay = False
    End Sub

    Private Sub GetPositionsInfoAftercboSymbolValidated()
        ' Without an account number no search runs, and the box is highlighted instead.
        If txtAcctNum.Text = "" Then
            txtAcctNum.BackColor = Color.Yellow
            Exit Sub
        End If

        Dim returnedpSearch4RecordValue As String = ""
        Dim TableName As String = "Positions"
        Dim CriteriaClause As String = ""
        Dim FldName As String = "Symbol"
        Dim FldValue As String = cboSymbol.Text
        Dim FormWhoCallme As String = ""
        Dim Separator As String = gFieldSeparator

        ' Single quotes are doubled so an account number such as O'Neil becomes 'O''Neil' inside
        ' the SQL literal.
        CriteriaClause = "Select * From " & TableName & " where [AcctNum] = '" & Replace(txtAcctNum.Text, "'", "''") & "'"
        returnedpSearch4RecordValue = pSearch4Record(TableName, CriteriaClause, FldName, FldValue, FormWhoCallme)

        If returnedpSearch4RecordValue = "" Then
            grpBuyChoice.Visible = True
            txtBuySelection.Text = "No such position under the " & txtAcctNum.Text & " account. Please make a selection"
            BlankMe()
            ClearTransactionGroup()
            btnUpdate.Enabled = False
            btnStockSplit.Enabled = False
            If grpProfile.Text.Length > 8 Then  'don't wipe out profile name
                ' Copies up to 30 characters starting at character 10 of the group title.
                txtDesc.Text = Mid(grpProfile.Text, 10, 30)
            End If
            FormWhoCallme = "FmPosition-NotDGV"
            gPositionType = "Long"
        Else
            FillFmPositionBoxes(returnedpSearch4RecordValue, Separator, "NoNeed")
            SetCmdBtnText()
            lblDGVindex.Text = -1
            btnStockSplit.Enabled = True
        End If

    End Sub

End Class
