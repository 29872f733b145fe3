Imports System.Data.OleDb

Partial Public Class fmImportTextToDB
    Inherits System.Windows.Forms.Form

    Private Sub fmImportTextToDB_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        needToRefreshAccountDataDisplay = False

        ' Fill the Account combo box
        PathtoTextFile = gDBLocation

        FillCboAccount()

        ' Column 0 holds the per-row error flag. It stays hidden until step 3 shows it.
        dgvMain.Columns(0).Visible = False

        ' This must match a combo box item exactly or nothing is selected.
        cboFileType.SelectedItem = "CSV File"
        cboAccount.Focus()

        ' Initialize variables
        nJobStep = 0

        ' Sets up the screen for step 0.
        JobSteps()

    End Sub


    Private Sub FillCboAccount()
        Dim sTmp As String

        sTmp = pLoopthroughTblReturnsSglField("Accounts", "", "AcctNum", "fillCboAccount")

        ' An empty result leaves the combo box with no accounts. A single account comes back
        ' without a "|" and is added on its own.
        If sTmp = "" Then Exit Sub

        If sTmp.Contains("|") Then
            Me.cboAccount.Items.AddRange(Strings.Split(sTmp, "|"))
        Else
            Me.cboAccount.Items.Add(sTmp)
        End If
    End Sub

    Public Function openTextFileAsDataSet(ByVal strSQL As String, ByVal strTblName As String, ByVal strOpMode As String) As DataSet
        Try
            Dim DS As New DataSet
            Dim DTA As OleDbDataAdapter
            ' The Jet text driver treats Data Source as a folder, and the first line of the file
            ' as column names (HDR=YES).
            Dim oeConn As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & _
            PathtoTextFile & ";Extended Properties=""text;HDR=YES;FMT=Delimited""")

            DTA = New OleDbDataAdapter(strSQL, oeConn)
            Dim csvTbl As New DataTable

            DTA.Fill(DS, strTblName)

            If strOpMode = "FillDGV" Then
                csvTbl.Load(DS.Tables(strTblName).CreateDataReader())
            End If
            Return DS

        Catch ex As Exception

        End Try
        ' Reached only after an exception. Any failure to open, query or fill returns Nothing with
        ' no error passed on, so callers must test for Nothing.
        Return Nothing
    End Function

    Private Sub FillAcctInfo()
        Dim strAcctInfo As String
        Dim arrData() As String
        Dim strQuery As String
        Dim strFields As String

        ' Single quotes are doubled so an account number containing an apostrophe stays inside the
        ' SQL string literal.
        strQuery = "Select [ID],[AcctNum],[AcctDesc],[BrokerNum],[Category],[isTaxableAcct] From Accounts Where [AcctNum] = '" & cboAccount.Text.Replace("'", "''") & "'"
        ' The order of these names fixes the indices used below: 0 ID, 1 AcctDesc, 2 BrokerNum, 3
        ' Category, 4 isTaxableAcct.
        strFields = "ID|AcctDesc|BrokerNum|Category|isTaxableAcct"
        strAcctInfo = pQueryTbl4ReturnValue(strQuery, strFields)

        ' If no account matches, the labels and strBrokerNum keep whatever they held before.
        If strAcctInfo <> "" Then

            arrData = Split(strAcctInfo, "|")

            lblAccountCategory.Text = arrData(3).Trim
            lblBrokerNum.Text = arrData(2) & " - " & arrData(1)
            strBrokerNum = arrData(2).Trim
            txtTaxable.Text = arrData(4).Trim
            ' Every category except "bank account" (compared case-insensitively) checks chkIsERi.
            If lblAccountCategory.Text.ToLower <> "bank account" Then
                chkIsERi.Checked = True
            Else
                chkIsERi.Checked = False
            End If
        End If

    End Sub

    Private Sub cboAccount_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboAccount.SelectedValueChanged
        btnNext.Enabled = True
        FillAcctInfo()
    End Sub

    Private Sub cboAccount_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboAccount.TextChanged
        ' Clears the yellow highlight set when Next was pressed with no account.
        cboAccount.BackColor = Nothing
    End Sub


    Private Sub validateReArangedDataInDGV()
        ' To catch any invalid data in the datagrid cell

        Dim nRowErrors As Integer
        Dim strVal, strTrxCode As String

        Dim ColorReset As Color
        Dim nCntr As Integer

        ColorReset = Nothing
        strVal = ""
        nRowErrors = 0
        strTrxCode = ""

        ' Stops one row short of RowCount, leaving out the last grid row, which is taken to be the
        ' new-row entry line.
        For RowCntr = 0 To dgvMain.RowCount - 2

            nRowErrors = 0
            strTrxCode = dgvMain.Rows(RowCntr).Cells(1).Value.ToString.ToLower

            For nCntr = 2 To dgvMain.ColumnCount - 1

                Dim dgvMainCell As DataGridViewCell

                dgvMainCell = dgvMain.Rows(RowCntr).Cells(nCntr)

                If Not IsDBNull(dgvMainCell.Value) Then
                    ' DBNull is replaced by the text "NULLValue" so every check compares strings.
                    ' A cell that literally holds that text is treated as empty too.
                    strVal = dgvMainCell.Value
                Else
                    strVal = "NULLValue"
                End If

                ' Column layout assumed here: 0 is the error flag, 1 the transaction code, 2 the
                ' date, 3 the investment, 5 the asset category and 8 the amount. Column 4 is not
                ' checked.
                Select Case nCntr
                    Case 2
                        ' validate date
                        If Not IsDate(strVal) Then
                            dgvMainCell.Style.BackColor = Color.Red
                            nRowErrors = nRowErrors + 1
                        Else
                            dgvMainCell.Style.BackColor = ColorReset
                        End If
                    Case 3 ' InvestID
                        ' validate investment name
                        If strVal = "NULLValue" Or strVal = "" Then
                            dgvMainCell.Style.BackColor = Color.Red
                            nRowErrors = nRowErrors + 1
                        Else
                            dgvMainCell.Style.BackColor = ColorReset
                        End If
                    Case 5 ' Asset Category
                        ' validate Asset Category
                        If strVal = "NULLValue" Or strVal = "" Then
                            dgvMainCell.Style.BackColor = Color.Red
                            nRowErrors = nRowErrors + 1
                        Else
                            dgvMainCell.Style.BackColor = ColorReset
                        End If
                    Case 8 'Trx Amt
                        ' validate transaction amount
                        If Not IsNumeric(strVal) Then
                            dgvMainCell.Style.BackColor = Color.Red
                            nRowErrors = nRowErrors + 1
                        Else
                            dgvMainCell.Style.BackColor = ColorReset
                            ' Only zero is rejected, so negative amounts pass. For example -250 is
                            ' valid but 0 is flagged.
                            If CDbl(strVal) = 0 Then
                                dgvMainCell.Style.BackColor = Color.Red
                                nRowErrors = nRowErrors + 1
                            Else
                                dgvMainCell.Style.BackColor = ColorReset
                            End If
                        End If
                End Select

                ' The transaction code is lower-cased first, so "Trade" and "TRADE" both get the
                ' extra checks on columns 6 and 7. These columns are not touched by the first
                ' Select, so the two checks never recolour the same cell.
                Select Case strTrxCode
                    Case "trade"
                        Select Case nCntr
                            Case 6
                                If Not IsNumeric(strVal) Then
                                    dgvMainCell.Style.BackColor = Color.Red
                                    nRowErrors = nRowErrors + 1
                                Else
                                    dgvMainCell.Style.BackColor = ColorReset
                                    ' For trades column 6 must be strictly positive, so 0 or -5
                                    ' are flagged.
                                    If CDbl(strVal) <= 0 Then
                                        dgvMainCell.Style.BackColor = Color.Red
                                        nRowErrors = nRowErrors + 1
                                    Else
                                        dgvMainCell.Style.BackColor = ColorReset
                                    End If
                                End If
                            Case 7 ' Unit Price
                                ' validate unit price
                                If Not IsNumeric(strVal) Then
                                    dgvMainCell.Style.BackColor = Color.Red
                                    nRowErrors = nRowErrors + 1
                                Else
                                    dgvMainCell.Style.BackColor = ColorReset
                                    If CDbl(strVal) <= 0 Then
                                        dgvMainCell.Style.BackColor = Color.Red
                                        nRowErrors = nRowErrors + 1
                                    Else
                                        dgvMainCell.Style.BackColor = ColorReset
                                    End If
                                End If
                            Case Else
                        End Select
                    Case Else

                End Select
            Next

            'Modify data grid view rows color to let user know something is wrong
            If nRowErrors > 0 Then
                dgvMain.Rows(RowCntr).Cells(0).Value = 1
            Else
                dgvMain.Rows(RowCntr).Cells(0).Value = 0
            End If

        Next

    End Sub


    Private Sub btnOpenTemplateFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpenTemplateFile.Click
        Dim strTmp As String

        openTextFileDialog(txtTemplateFile)
        ' An empty path means no file was chosen, so the box is highlighted instead of loading a
        ' template.
        If txtTemplateFile.Text <> "" Then
            strTmp = My.Computer.FileSystem.ReadAllText(txtTemplateFile.Text)
            fillHdrComboboxesText(strTmp)
            btnNext.Visible = True
        Else
            txtTemplateFile.BackColor = Color.Yellow
        End If
    End Sub

    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click

        ' Each click first advances nJobStep when the current step's check passes, then JobSteps
        ' sets up the screen for the resulting step. If a check fails the step stays the same and
        ' JobSteps reruns that step's setup.
        Select Case nJobStep
            Case 0
                If cboAccount.Text = "" Then
                    cboAccount.BackColor = Color.Yellow
                Else
                    nJobStep = nJobStep + 1
                    lblJobSteps.Text = "Select a text file to open. A text file must be comma-delimited."
                End If
            Case 1
                nJobStep = nJobStep + 1
                lblJobSteps.Text = "Map data fields. Select appropiate field from the dispaly to match the field in database"
            Case 2
                If fieldMappingValidated() Then
                    ' cboDate.Text must be the name of a grid column. Rows are sorted ascending by
                    ' it before the user edits them.
                    dgvMain.Sort(dgvMain.Columns(cboDate.Text), System.ComponentModel.ListSortDirection.Ascending)
                    nJobStep = nJobStep + 1
                    lblJobSteps.Text = "View or edit data. Validate the entries after editing."
                End If

            Case 3
                ' Can proceed to import data
                nJobStep = nJobStep + 1
                lblJobSteps.Text = "Data import in progress. Please wait..."
            Case 4
                nJobStep = nJobStep + 1
                lblJobSteps.Text = "Saving skipped datagrid-rows to file"
            Case 5
                ' Done 
                nJobStep = nJobStep + 1
            Case 6
                ' All done
                nJobStep = nJobStep + 1
            Case -1
                Close()
        End Select

        JobSteps()

    End Sub

    Private Sub JobSteps()
        Dim strPath As String

        Select Case nJobStep
            Case 0
                btnCancel.Visible = True
                chkRetrieveAcct.Enabled = True
                chkRetrieveAcct.Checked = False
                chkIsERi.Enabled = True
                cboAccount.Enabled = True
                lblBrokerNum.Visible = True
                chkTextFile.Checked = False
                grpOpenTextFile.Visible = False
                grpMatchField.Visible = False
                btnNext.Enabled = True
                lblJobSteps.Text = "Select an account. WARNING: data import can ONLY be performed one account at a time"
            Case 1
                ' The account is locked from step 1 on, since one import covers one account.
                chkRetrieveAcct.Checked = True
                chkRetrieveAcct.Enabled = False
                cboAccount.Enabled = False
                chkIsERi.Enabled = False
                grpOpenTextFile.Visible = True
                chkTextFile.Checked = False
                grpMatchField.Visible = False
                btnNext.Enabled = False
            Case 2
                chkTextFile.Checked = True
                grpMatchField.Visible = True
                txtTemplateFile.Enabled = False
                btnOpenTemplateFile.Enabled = False

                ' import csv csv file
                Dim strText As String
                ' Step 2 reruns whenever field mapping fails validation. This flag keeps the
                ' header combo boxes from being filled a second time.
                If Not isFieldMappingHeaderFilled Then
                    strText = getTextFileHeaders()
                    ' Fill the combo boxes with the csv file headers 
                    fillHdrComboboxes(strText)
                    isFieldMappingHeaderFilled = True
                End If
            Case 3
                ' Import the text file with revised data to DB
                ' Write contents of DGV to a temp file ---> use it for reimport.

                strPath = My.Computer.FileSystem.CurrentDirectory & "\"

                txtCSVFile.Visible = False
                btnOpenTextFile.Visible = False
                Label1.Visible = False
                cboFileType.Visible = False
                chkTextFile.Text = "Edit Data Before Import"
                Dim strTemplate As String

                strTemplate = reGroupDGVdata()

                If radSaveTemplate.Checked = True Then savingTextFileDialog(strTemplate)

                ' Step 3 continues only if dgvTempFile.csv exists in the current directory.
                ' Otherwise Next is disabled and the wizard stops here.
                If Not My.Computer.FileSystem.FileExists(strPath & "dgvTempFile.csv") Then
                    lblJobSteps.Text = "ERROR: The data process failed at disk operation."
                    btnNext.Enabled = False
                    Exit Sub
                End If
                btnNext.Enabled = True
                ' The old binding is cleared before the grid is reloaded from the temporary file.
                dgvMain.DataSource = Nothing
                dgvMain.Columns(0).Visible = True  'Show the column if log may be created
                importCSVfileToDGV(strPath + "dgvTempFile.csv", "NewDataGrid")
                grpMatchField.Visible = False
                ' Next is hidden here and only Validate is offered.
                btnNext.Visible = False
                btnValidate.Visible = True

            Case 4
                ' Verify data before importing
                btnCancel.Visible = False
                grpMatchField.Visible = False
                grpDataImportLog.Visible = True
                grpDataImportLog.Width = 775
                grpDataImportLog.Height = 160
                grpDataImportLog.Location = New Point(4, 270)

                ' On failure nJobStep becomes -1, so the next click reaches Case -1 in
                ' btnNext_Click and closes the form. needToRefreshAccountDataDisplay then stays
                ' False.
                If Not ProcessDGVrowsAndPerformingDataImport() Then
                    btnNext.Text = "Finish"
                    lstImportLogs.Items.Add("Operation aborted by user or due to error")
                    SaveImportLog()
                    nJobStep = -1
                Else
                    lblJobSteps.Text = "Data import is done. Please check the log for the processing status"
                End If
            Case 5


                SaveSkipDGVrowsToFile()
                btnNext.Text = "Finish"
            Case 6
                'Done
                needToRefreshAccountDataDisplay = True
                Close()

            Case Else

        End Select

    End Sub

    ''' <summary>
    ''' Files kept under gDBLocation: the import log (the lines of lstImportLogs, each import
    ''' appended) and the rows marked Skip by the last import (replaced on every import).
    ''' </summary>
    Friend Const kImportLogFile As String = "userFiles\ImportLog.txt"
    Friend Const kSkippedDataFile As String = "userFiles\SkippedData.csv"

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        If MsgBox("Are you sure to cancel the data import process?", MsgBoxStyle.YesNo, "Cancel confirmation.") = MsgBoxResult.Yes Then
            Me.Close()
        End If
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        Help.ShowHelp(Me, myInvHelp.HelpNamespace, HelpNavigator.Find, "")
    End Sub

    ''' <summary>
    ''' Bad cells turn red and their rows are marked Skip; Done then leads on to the import.
    ''' </summary>
    Private Sub btnValidate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnValidate.Click
        dgvMain.EndEdit()
        validateReArangedDataInDGV()
        btnDone.Visible = True
    End Sub

    ''' <summary>
    ''' Ends the editing (a Skip ticked last is committed) and brings Next back for step 4.
    ''' </summary>
    Private Sub btnDone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDone.Click
        dgvMain.EndEdit()
        btnValidate.Visible = False
        btnDone.Visible = False
        btnNext.Visible = True
        lblJobSteps.Text = "Click Next to import the rows not marked Skip."
    End Sub

    Private Sub cboAccount_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboAccount.Validated
        ' A typed account must be one of the list; step 0 checks only that there is one.
        If cboAccount.SelectedIndex = -1 AndAlso cboAccount.Text <> "" Then
            Dim i As Integer = cboAccount.FindStringExact(cboAccount.Text)
            If i >= 0 Then
                cboAccount.SelectedIndex = i
            Else
                MsgBox("Please select an item from the drop-down list.", MsgBoxStyle.Information, "Information")
                cboAccount.Text = ""
                cboAccount.BackColor = Color.Yellow
            End If
        End If
    End Sub

    Private Sub cboFileType_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFileType.Validated
        ' Any text but "CSV File" would be read as a QIF file.
        If cboFileType.SelectedIndex = -1 Then
            Dim i As Integer = cboFileType.FindStringExact(cboFileType.Text)
            If i >= 0 Then
                cboFileType.SelectedIndex = i
            Else
                MsgBox("Please select an item from the drop-down list.", MsgBoxStyle.Information, "Information")
                cboFileType.SelectedItem = "CSV File"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clears the yellow or red a box was given when it was found missing or unmatched.
    ''' </summary>
    Private Sub MappingBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
            cboDate.TextChanged, cboSymbol.TextChanged, cboDesc.TextChanged, cboType.TextChanged, cboQty.TextChanged, _
            cboPrice.TextChanged, cboAmount.TextChanged, cboFee.TextChanged, cboCommission.TextChanged, _
            txtCSVFile.TextChanged, txtTemplateFile.TextChanged
        sender.BackColor = Nothing
    End Sub

    ''' <summary>
    ''' A typed field name is taken when it is one of the file's columns; otherwise the box turns
    ''' yellow, and Next refuses the mapping.
    ''' </summary>
    Private Sub MappingBox_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
            cboDate.Validated, cboSymbol.Validated, cboDesc.Validated, cboType.Validated, cboQty.Validated, _
            cboPrice.Validated, cboAmount.Validated, cboFee.Validated, cboCommission.Validated
        Dim cbo As ComboBox = sender
        If cbo.SelectedIndex = -1 Then
            Dim i As Integer = cbo.FindStringExact(cbo.Text)
            If i >= 0 Then
                cbo.SelectedIndex = i
            Else
                cbo.BackColor = Color.Yellow
            End If
        End If
    End Sub

    Private Sub cboAmount_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboAmount.SelectedValueChanged
        ' reGroupDGVdata reads the amounts from this column.
        sAmountFieldNameInCSV = cboAmount.Text
    End Sub

    ''' <summary>
    ''' Writes the mapped columns of every grid row to dgvTempFile.csv in the current directory, in
    ''' the order the import reads them back (grid columns 1 to 9, after Skip), and returns the
    ''' mapping as the one-line template that fillHdrComboboxesText reads.
    ''' </summary>
    Private Function reGroupDGVdata() As String
        Dim sFile As String = My.Computer.FileSystem.CurrentDirectory & "\dgvTempFile.csv"
        Dim sText As String = "TrxCode,Date,Symbol,Description,Action,Qty,Price,Amount,Fees" & vbCrLf
        Dim sTrxCode, sDate, sSymbol, sAction As String
        Try
            ' An old copy would let JobSteps go on after a failed write.
            IO.File.Delete(sFile)
            For Each r As DataGridViewRow In dgvMain.Rows
                If r.IsNewRow Then Continue For
                sAction = CellText(r, cboType.Text).Trim
                ' Validation asks a positive quantity and price of trades only.
                Select Case sAction.ToLower
                    Case "buy", "sell", "sell short", "buy back", "reinvested"
                        sTrxCode = "Trade"
                    Case "dividend", "cap gain", "interest", "other income", "foreign tax paid"
                        sTrxCode = "Earnings"
                    Case "deposit", "withdrawal", "expenses"
                        sTrxCode = "Capital"
                    Case Else
                        sTrxCode = "Other"
                End Select
                sDate = CellText(r, cboDate.Text)
                If IsDate(sDate) Then sDate = CDate(sDate).ToShortDateString
                ' A bank account maps no symbol: its rows are cash.
                sSymbol = CellText(r, cboSymbol.Text).Trim.ToUpper
                If cboSymbol.Text = "Not Found" Then sSymbol = "CASH"
                ' Numbers go in without their sign, as the import itself takes buys, withdrawals,
                ' expenses and foreign tax off; fee and commission are charged together.
                sText = sText & sTrxCode & "," & sDate & "," & CsvField(sSymbol) & "," & CsvField(CellText(r, cboDesc.Text)) & "," & _
                    CsvField(sAction) & "," & CellNumber(r, cboQty.Text) & "," & CellNumber(r, cboPrice.Text) & "," & _
                    CellNumber(r, sAmountFieldNameInCSV) & "," & (CellNumber(r, cboFee.Text) + CellNumber(r, cboCommission.Text)) & vbCrLf
            Next
            IO.File.WriteAllText(sFile, sText)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, Me.Text)
            Return ""
        End Try
        Return cboDate.Text & "," & cboSymbol.Text & "," & cboDesc.Text & "," & cboType.Text & "," & cboQty.Text & "," & _
            cboPrice.Text & "," & cboAmount.Text & "," & cboFee.Text & "," & cboCommission.Text
    End Function

    ''' <summary>
    ''' The text of a row's cell in the named column; "" for DBNull or for a column the file has not
    ''' ("Not Found").
    ''' </summary>
    Private Function CellText(ByVal r As DataGridViewRow, ByVal sColumn As String) As String
        If Not dgvMain.Columns.Contains(sColumn) Then Return ""
        If r.Cells(sColumn).Value Is Nothing OrElse IsDBNull(r.Cells(sColumn).Value) Then Return ""
        Return CStr(r.Cells(sColumn).Value)
    End Function

    ''' <summary>
    ''' The size of the number in a row's cell in the named column, 0 when it holds none.
    ''' </summary>
    Private Function CellNumber(ByVal r As DataGridViewRow, ByVal sColumn As String) As Double
        Dim sValue As String = CellText(r, sColumn)
        If IsNumeric(sValue) Then Return Math.Abs(CDbl(sValue))
        Return 0
    End Function

    ''' <summary>
    ''' Saves the rows marked Skip, under the grid's header, to kSkippedDataFile, replacing the last
    ''' import's, then keeps the log.
    ''' </summary>
    Private Sub SaveSkipDGVrowsToFile()
        Dim sFile As String = gDBLocation & kSkippedDataFile
        Dim nSkipped As Integer = 0
        Try
            Dim sText As String = String.Join(",", dgvMain.Columns.Cast(Of DataGridViewColumn)().Skip(1).Select(Function(c) CsvField(c.Name))) & vbCrLf
            For Each r As DataGridViewRow In dgvMain.Rows
                If Not r.IsNewRow AndAlso CBool(r.Cells(0).Value) Then
                    sText = sText & String.Join(",", r.Cells.Cast(Of DataGridViewCell)().Skip(1).Select(Function(c) CsvField(c.Value))) & vbCrLf
                    nSkipped = nSkipped + 1
                End If
            Next
            IO.Directory.CreateDirectory(gDBLocation & "userFiles")
            IO.File.WriteAllText(sFile, sText)
            lstImportLogs.Items.Add(nSkipped & " skipped row(s) saved to " & sFile)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, Me.Text)
        End Try
        SaveImportLog()
    End Sub

    ''' <summary>
    ''' Appends the lines shown in lstImportLogs to kImportLogFile.
    ''' </summary>
    Private Sub SaveImportLog()
        Try
            IO.Directory.CreateDirectory(gDBLocation & "userFiles")
            IO.File.AppendAllText(gDBLocation & kImportLogFile, String.Join(vbCrLf, lstImportLogs.Items.Cast(Of Object)()) & vbCrLf & vbCrLf)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub

End Class
