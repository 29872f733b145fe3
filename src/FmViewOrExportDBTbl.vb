''' <summary>
''' Lets the user pick one database table, narrow it with an optional date filter and an optional
''' field search, show the matching rows in a grid and write them to a CSV file. Submit, or the
''' matching menu item, runs the search-box checks. PrepareToFillDGV then turns the radio buttons
''' and boxes into a Select statement, and GetDataSetAndFillDgv fetches it through InvestMain and
''' styles the grid with formatDGV. Export turns the grid back into CSV text and writes it under
''' userFiles. Submit is turned off after each successful load and back on by any change to the
''' criteria, while Export is turned on only by a successful load and off after each successful
''' write.
''' </summary>
Public Class FmViewOrExportDBTbl

    ''' <summary>
    ''' Set True at the start of each PrepareToFillDGV and cleared there when the date boxes fail
    ''' ValidateDateGrp; it decides whether that call goes on to run the query.
    ''' </summary>
    Dim canGo As Boolean = True
    ''' <summary>
    ''' Starting state: no field search, Positions chosen, and nothing to export until a query has
    ''' filled the grid.
    ''' </summary>
    Private Sub FmViewOrExportDBTbl_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        chkMoreOptions.Checked = False
        grpMoreOptions.Enabled = False
        radPosition.Checked = True
        btnExport.Enabled = False
    End Sub
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' With field search turned on, both the field and the value must be filled. Each blank one
    ''' turns yellow, and its TextChanged handler clears the colour later. Both are checked before
    ''' leaving, so every gap is marked at once and nothing is queried.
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
            If intCtr <> 0 Then
                Exit Sub
            End If
        End If

        PrepareToFillDGV()

    End Sub
    ''' <summary>
    ''' Returns the grid as CSV text with the header line first, or an empty string when there are
    ''' no records, which both export handlers treat as nothing to write. Column 0 is left out of
    ''' the header and of every row, since both loops start at 1, so each field stays under its
    ''' name.
    ''' </summary>
    Private Function LoopThroughDGVandAppendRecToStr() As String
        Dim iRow As Integer
        Dim strAppended As String = ""
        Dim strHeader As String = ""

        ' A count of 1 or less means only the placeholder row is present, so the query matched
        ' nothing.
        If dgvDBTbl.RowCount <= 1 Then
            MsgBox("No record meets the condition.")
            Return ""
        End If
        ' For columns A, B, C this builds "B,C,", which the next step trims to "B,C".
        For iCol = 1 To (dgvDBTbl.ColumnCount - 1)
            strHeader = strHeader & dgvDBTbl.Columns(iCol).Name & ","
        Next iCol
        If strHeader.EndsWith(",") Then
            strHeader = strHeader.Remove(strHeader.Length - 1)
        End If
        strHeader = strHeader & vbCrLf

        ' The last row is the grid's empty new-row placeholder.
        iRow = dgvDBTbl.RowCount - 2
        ' With RowCount 4 the loop covers rows 0 to 2, the three real records.
        For r = 0 To iRow

            ' CsvField quotes a value that holds a comma, a quote or a line break.
            For iCol = 1 To (dgvDBTbl.ColumnCount - 1)
                strAppended = strAppended & CsvField(dgvDBTbl.Item(iCol, r).Value) & ","
            Next iCol
            ' Only the separator after the last cell is dropped, so empty last cells keep their fields.
            If strAppended.EndsWith(",") Then
                strAppended = strAppended.Remove(strAppended.Length - 1)
            End If
            ' Each record line ends with CR LF, like the header.
            strAppended = strAppended & vbCrLf
        Next r
        Return strHeader & strAppended

    End Function
    ''' <summary>
    ''' Builds the query for the chosen table, checks the date boxes, sets the default file name and
    ''' runs the query unless the dates failed. Positions never gets a date clause, because its
    ''' radio handler sets Not applicable and locks the date group.
    ''' </summary>
    Private Sub PrepareToFillDGV()
        Dim strTable As String = ""
        Dim strDateSqlStr As String = ""
        Dim strSql As String = ""
        canGo = True
        If radPosition.Checked Then
            strTable = "Positions"
        End If
        If radTransaction.Checked Then
            strTable = "Transactions"
            ' Each table other than Positions repeats this step. With a date choice other than Not
            ' applicable, the boxes must pass ValidateDateGrp before the clause is built. On
            ' failure the clause stays empty and canGo blocks the query.
            If Not radNotApplicable.Checked Then
                If Not ValidateDateGrp() Then
                    canGo = False
                Else
                    strDateSqlStr = GetDateSQLString()
                End If
            End If
        End If
        If radEarnings.Checked Then
            strTable = "EarningsSummary"
            If Not radNotApplicable.Checked Then
                If Not ValidateDateGrp() Then
                    canGo = False
                Else
                    strDateSqlStr = GetDateSQLString()
                End If
            End If
        End If

        If radPL.Checked Then
            strTable = "Profits"
            If Not radNotApplicable.Checked Then
                If Not ValidateDateGrp() Then
                    canGo = False
                Else
                    strDateSqlStr = GetDateSQLString()
                End If
            End If
        End If
        If radTransactionHist.Checked Then
            strTable = "TransactionHist"
            If Not radNotApplicable.Checked Then
                If Not ValidateDateGrp() Then
                    canGo = False
                Else
                    strDateSqlStr = GetDateSQLString()
                End If
            End If
        End If

        ' GetOptionalSQLstr already starts with " Where ", so a date clause is joined to it with "
        ' And ". Without the search, the date clause opens its own Where. For example,
        ' EarningsSummary with an exact BrokerNum search and a tax year gives Select * From
        ' EarningsSummary Where [BrokerNum] = 'x' And [TaxYear]='y'.
        strSql = "Select * From " & strTable
        If chkMoreOptions.Checked Then
            strSql = strSql & GetOptionalSQLstr()

            If strDateSqlStr <> "" Then
                strSql = strSql & " And " & strDateSqlStr
            End If
        Else
            If strDateSqlStr <> "" Then
                strSql = strSql & " Where " & strDateSqlStr
            End If
        End If

        ' The suggested file name follows the table even when the query is blocked, and the user
        ' may edit it before exporting.
        txtTargetFileName.Text = strTable & ".csv"
        ' When blocked, the failing boxes are already coral and the grid keeps whatever it showed
        ' before.
        If canGo Then
            GetDataSetAndFillDgv(strTable, strSql)
        End If
    End Sub
    ''' <summary>
    ''' Loads a query result into the grid and styles it, and an empty query string falls back to
    ''' the whole table. Success turns Submit off and Export on. Any failure shows its message and
    ''' leaves Export off.
    ''' </summary>
    Public Sub GetDataSetAndFillDgv(ByVal strTblName As String, ByVal strSQL As String)
        If strSQL = "" Then
            strSQL = "Select * From " & strTblName
        End If
        Dim strOper As String = "Open"
        Try
            Dim ds As System.Data.DataSet
            ' The "Open" operation asks InvestMain for a DataSet. Its table must carry the name
            ' passed in, because the next line looks it up by that name and a missing table ends
            ' in the Catch.
            ds = InvestMain.pDeleteRecOrReturnDataSet(strSQL, strTblName, strOper)
            dgvDBTbl.DataSource = ds.Tables(strTblName).DefaultView
            ' formatDGV runs inside the Try, so a column it expects but the table lacks also lands
            ' in the Catch and keeps Export off.
            formatDGV(strTblName)

        Catch ex As Exception
            ' The grid may still hold the last table's rows: they are not offered for export.
            MsgBox("GetDataSetAndFillDgv: " & ex.Message)
            btnExport.Enabled = False
            Exit Sub
        End Try
        ' Submit stays off until one of the criteria handlers turns it back on.
        btnSubmit.Enabled = False
        btnExport.Enabled = True
    End Sub
    ''' <summary>
    ''' Styles the grid for the loaded table. Symbol and ID are touched before the per-table case,
    ''' so every table shown here needs both columns. Each case also names further columns that its
    ''' table must have.
    ''' </summary>
    Private Sub formatDGV(ByVal strTblName As String)
        dgvDBTbl.Columns("Symbol").Frozen = True
        dgvDBTbl.Columns("ID").Width = 28
        dgvDBTbl.Columns("Symbol").Width = 49


        dgvDBTbl.AutoResizeColumns()
        ' Symbol is first returned to a plain style, so only Positions gets the underlined
        ' dark-blue look.
        dgvDBTbl.Columns("Symbol").DefaultCellStyle.Font = New Font(Control.DefaultFont, System.Drawing.FontStyle.Regular)
        dgvDBTbl.Columns("Symbol").DefaultCellStyle.Alignment = DataGridViewContentAlignment.NotSet
        ' An unassigned Color is Color.Empty, which as ForeColor lets the cells fall back to the
        ' inherited colour.
        Dim myColor As System.Drawing.Color
        dgvDBTbl.Columns("Symbol").DefaultCellStyle.ForeColor = myColor
        Select Case strTblName
            Case "Positions"
                dgvDBTbl.Columns("Symbol").DefaultCellStyle.Font = New Font(Control.DefaultFont, System.Drawing.FontStyle.Underline)
                dgvDBTbl.Columns("Symbol").DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomLeft
                dgvDBTbl.Columns("Symbol").DefaultCellStyle.ForeColor = Color.DarkBlue
                dgvDBTbl.Columns("Purchase_Price").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                dgvDBTbl.Columns("Purchased_QTY").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                dgvDBTbl.Columns("Balance").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                dgvDBTbl.Columns("Quote_Price").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                dgvDBTbl.Columns("Market_Value").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

                ' These two Positions columns are hidden only in the view. The CSV still includes
                ' them, because it walks every column from 1 without checking Visible.
                dgvDBTbl.Columns("U_price4BuyBack").Visible = False
                dgvDBTbl.Columns("Option_Exp_Date").Visible = False

            Case "Transactions"
                dgvDBTbl.Columns("UnitPrice").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                dgvDBTbl.Columns("Quantity").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                dgvDBTbl.Columns("NetAmount").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                dgvDBTbl.Columns("Fee").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Case "EarningsSummary"
                dgvDBTbl.Columns("Interest_YTD").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                dgvDBTbl.Columns("Dividend_YTD").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                dgvDBTbl.Columns("CapGain_YTD").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                dgvDBTbl.Columns("Other_YTD").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                dgvDBTbl.Columns("TL_Earnings_YTD").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                dgvDBTbl.Columns("reInvested").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                dgvDBTbl.Columns("UnreInvested").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                dgvDBTbl.Columns("Accum_Earnings").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Case "Profits"
                dgvDBTbl.Columns("SalesAmt").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                dgvDBTbl.Columns("Cost").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                dgvDBTbl.Columns("PL").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                dgvDBTbl.Columns("PLpct").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                dgvDBTbl.Columns("DaysHeld").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            ' Any other table, TransactionHist included, gets the same plain Symbol style as
            ' above.
            Case Else
                dgvDBTbl.Columns("Symbol").DefaultCellStyle.Font = New Font(Control.DefaultFont, System.Drawing.FontStyle.Regular)
                dgvDBTbl.Columns("Symbol").DefaultCellStyle.Alignment = DataGridViewContentAlignment.NotSet
                dgvDBTbl.Columns("Symbol").DefaultCellStyle.ForeColor = myColor
        End Select
    End Sub

    ''' <summary>
    ''' Returns the condition for the chosen date option, or an empty string for Not applicable.
    ''' Dates are written between # signs as date literals, and the tax year as a quoted string.
    ''' </summary>
    Private Function GetDateSQLString() As String
        Dim strOut As String = ""
        If radTaxYr.Checked Then
            ' The year is compared as text, so for a box showing y the clause is [TaxYear]='y'.
            strOut = "[TaxYear]=" & "'" & cboTaxYr.Text & "'"
        End If
        If radOneDay.Checked Then
            ' CDate reads the box in the current culture; the literal is written month first, as
            ' it is read, here and in the range below.
            strOut = " [TransactionDate]=#" & Format(CDate(txtDate1.Text), "M\/d\/yyyy") & "#"
        End If
        If radDayRange.Checked Then
            ' Between includes both ends, so a range whose two boxes hold the same day covers that
            ' single day.
            strOut = "([TransactionDate] Between #" & Format(CDate(txtDate1.Text), "M\/d\/yyyy") & "# And #" & Format(CDate(txtDate2.Text), "M\/d\/yyyy") & "#)"
        End If
        If radNotApplicable.Checked Then
            strOut = ""
        End If
        Return strOut
    End Function
    ''' <summary>
    ''' Checks only the boxes that the chosen date option uses: the first date for One day, both
    ''' dates for a range, and a numeric year for Tax year. Not applicable always passes. Every
    ''' failing box turns coral before the result is returned, so all errors show together, and each
    ''' colour clears on that box's next text change.
    ''' </summary>
    Private Function ValidateDateGrp() As Boolean
        Dim intCtr As Integer = 0
        If radOneDay.Checked Or radDayRange.Checked Then
            If Not IsDate(txtDate1.Text) Then
                txtDate1.BackColor = Color.Coral
                intCtr = intCtr + 1
            End If
            If radDayRange.Checked Then
                If Not IsDate(txtDate2.Text) Then
                    txtDate2.BackColor = Color.Coral
                    intCtr = intCtr + 1
                End If
            End If
        End If
        If radTaxYr.Checked Then
            If Not IsNumeric(cboTaxYr.Text) Then
                cboTaxYr.BackColor = Color.Coral
                intCtr = intCtr + 1
            End If
        End If
        If intCtr <> 0 Then
            Return False
        End If
        Return True
    End Function


    ''' <summary>
    ''' Builds the field search for PrepareToFillDGV. Any "]" is removed from the field name so it
    ''' cannot end the brackets early. Each single quote in the value is doubled so it stays inside
    ''' the string literal: O'Neil becomes 'O''Neil'. Contains wraps the value in % signs, so ab
    ''' becomes Like '%ab%'.
    ''' </summary>
    Private Function GetOptionalSQLstr() As String
        Dim strOut As String = ""
        Dim strField As String = cboSearchField.Text.Replace("]", "")
        Dim strValue As String = txtSearchMe.Text.Replace("'", "''")
        If radExactMatch.Checked Then
            strOut = " Where [" & strField & "] = '" & strValue & "'"
        End If
        If radContains.Checked Then
            strOut = " Where [" & strField & "] Like '%" & strValue & "%'"
        End If
        Return strOut
    End Function


    ''' <summary>
    ''' Positions has no date filter, so choosing it forces Not applicable, locks the date group and
    ''' offers BrokerNum as the only search field. Like every table handler here, it does not test
    ''' Checked, so it also runs when its button is cleared.
    ''' </summary>
    Private Sub radPosition_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radPosition.CheckedChanged
        btnSubmit.Enabled = True

        radNotApplicable.Checked = True
        grpDateSelection.Enabled = False
        cboSearchField.Items.Clear()
        cboSearchField.Items.Add("BrokerNum")

    End Sub

    ''' <summary>
    ''' Transactions allows one day or a range but not a tax year. The date choice resets to Not
    ''' applicable, the year box is emptied, and Action and BrokerNum are offered for search.
    ''' </summary>
    Private Sub radTransaction_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radTransaction.CheckedChanged
        btnSubmit.Enabled = True

        grpDateSelection.Enabled = True
        radTaxYr.Checked = False
        radOneDay.Enabled = True
        radDayRange.Enabled = True
        radDayRange.Checked = False
        radOneDay.Checked = False
        radNotApplicable.Checked = True
        cboTaxYr.Text = ""
        radTaxYr.Enabled = False
        cboSearchField.Items.Clear()
        cboSearchField.Items.Add("Action")
        cboSearchField.Items.Add("BrokerNum")

    End Sub

    ''' <summary>
    ''' Earnings summary allows only a tax year. The day options are disabled and both date boxes
    ''' are emptied.
    ''' </summary>
    Private Sub radEarnings_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radEarnings.CheckedChanged
        btnSubmit.Enabled = True

        grpDateSelection.Enabled = True
        radDayRange.Checked = False
        radOneDay.Checked = False
        radOneDay.Enabled = False
        radDayRange.Enabled = False
        txtDate1.Text = ""
        txtDate2.Text = ""

        radTaxYr.Enabled = True
        radNotApplicable.Checked = True
        cboSearchField.Items.Clear()
        cboSearchField.Items.Add("BrokerNum")

    End Sub

    ''' <summary>
    ''' Same setup as EarningsSummary, for the Profits table.
    ''' </summary>
    Private Sub radPL_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radPL.CheckedChanged
        btnSubmit.Enabled = True

        grpDateSelection.Enabled = True
        radDayRange.Checked = False
        radOneDay.Checked = False
        radOneDay.Enabled = False
        radDayRange.Enabled = False
        txtDate1.Text = ""
        txtDate2.Text = ""
        radTaxYr.Enabled = True
        radNotApplicable.Checked = True
        cboSearchField.Items.Clear()
        cboSearchField.Items.Add("BrokerNum")
    End Sub

    ''' <summary>
    ''' Changing the match kind only turns Submit back on; the next query reads the choice.
    ''' </summary>
    Private Sub radContains_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radContains.CheckedChanged
        btnSubmit.Enabled = True

    End Sub

    Private Sub radExactMatch_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radExactMatch.CheckedChanged
        btnSubmit.Enabled = True

    End Sub
    ''' <summary>
    ''' Choosing one day puts today's date in the picker and the box, and locks the second date.
    ''' Setting the picker also raises its ValueChanged, which writes the same short date into
    ''' txtDate1.
    ''' </summary>
    Private Sub radOneDay_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radOneDay.CheckedChanged
        btnSubmit.Enabled = True

        If radOneDay.Checked Then
            txtDate1.Enabled = True

            DateTimePicker1.Enabled = True
            DateTimePicker1.Value = Now.ToShortDateString
            txtDate1.Text = Now.ToShortDateString
            txtDate2.Enabled = False
            DateTimePicker2.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Runs on both check and uncheck. When checked, both dates start at today. When cleared, the
    ''' inputs are set up for One day if that is now chosen, and otherwise every date input is
    ''' locked.
    ''' </summary>
    Private Sub radDayRange_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radDayRange.CheckedChanged
        btnSubmit.Enabled = True

        If radDayRange.Checked Then

            txtDate1.Enabled = True
            txtDate2.Enabled = True
            DateTimePicker1.Enabled = True

            DateTimePicker2.Enabled = True
            DateTimePicker1.Value = Now.ToShortDateString
            txtDate1.Text = Now.ToShortDateString
            DateTimePicker2.Value = Now.ToShortDateString
            txtDate2.Text = Now.ToShortDateString

        Else
            If radOneDay.Checked Then
                txtDate1.Enabled = True
                DateTimePicker1.Enabled = True
                DateTimePicker1.Value = Now.ToShortDateString
                txtDate1.Text = Now.ToShortDateString
            Else
                txtDate1.Enabled = False
                txtDate2.Enabled = False
                DateTimePicker1.Enabled = False
                DateTimePicker2.Enabled = False
            End If
        End If

    End Sub

    ''' <summary>
    ''' Tax year starts at the current year as text; clearing the option locks the box.
    ''' </summary>
    Private Sub radTaxYr_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radTaxYr.CheckedChanged
        btnSubmit.Enabled = True
        If radTaxYr.Checked Then
            cboTaxYr.Enabled = True
            cboTaxYr.Text = Year(Now)
        Else
            cboTaxYr.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Not applicable locks every date and year input. The boxes keep their text, but nothing reads
    ''' them while this option is chosen.
    ''' </summary>
    Private Sub radNotApplicable_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radNotApplicable.CheckedChanged
        btnSubmit.Enabled = True

        If radNotApplicable.Checked Then
            txtDate1.Enabled = False
            txtDate2.Enabled = False
            DateTimePicker1.Enabled = False
            DateTimePicker2.Enabled = False
            cboTaxYr.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Keeps the text box in step with the picker in short-date form, the culture format that
    ''' IsDate and CDate read back.
    ''' </summary>
    Private Sub DateTimePicker1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimePicker1.ValueChanged
        txtDate1.Text = DateTimePicker1.Value.ToShortDateString
    End Sub

    Private Sub DateTimePicker2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimePicker2.ValueChanged
        txtDate2.Text = DateTimePicker2.Value.ToShortDateString
    End Sub

    ''' <summary>
    ''' Turning the search off clears its field and value, so they start blank when it is turned on
    ''' again. Either way, a new query is allowed.
    ''' </summary>
    Private Sub chkMoreOptions_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkMoreOptions.CheckedChanged
        If chkMoreOptions.Checked Then
            grpMoreOptions.Enabled = True

        Else
            cboSearchField.Text = ""
            txtSearchMe.Text = ""
            grpMoreOptions.Enabled = False
        End If
        btnSubmit.Enabled = True

    End Sub

    ''' <summary>
    ''' Clears the yellow or coral mark set by the checks. Nothing gives the empty colour, so the
    ''' box falls back to its default back colour.
    ''' </summary>
    Private Sub txtSearchMe_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSearchMe.TextChanged
        txtSearchMe.BackColor = Nothing
        btnSubmit.Enabled = True

    End Sub

    Private Sub txtDate1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDate1.TextChanged
        txtDate1.BackColor = Nothing
        btnSubmit.Enabled = True

    End Sub

    Private Sub txtDate2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDate2.TextChanged
        txtDate2.BackColor = Nothing
        btnSubmit.Enabled = True

    End Sub

    ''' <summary>
    ''' Writes to userFiles under the current directory, creating the folder if needed. An existing
    ''' file with the same name is overwritten.
    ''' </summary>
    Private Sub btnExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExport.Click
        Dim strUserDirPath As String
        ' An empty result means there are no records; LoopThroughDGVandAppendRecToStr has already
        ' said so, and the "No data" message follows.
        Dim strAll As String = LoopThroughDGVandAppendRecToStr()
        strUserDirPath = My.Computer.FileSystem.CurrentDirectory
        If Not My.Computer.FileSystem.DirectoryExists(strUserDirPath & "\userFiles") Then
            My.Computer.FileSystem.CreateDirectory(strUserDirPath & "\userFiles")
        End If
        ' The name comes from the box that PrepareToFillDGV filled with the table name plus
        ' ".csv". A blank name turns the box coral and nothing is written.
        Dim strTargetFile As String = strUserDirPath & "\userFiles\" & txtTargetFileName.Text

        If strAll = "" Then
            MsgBox("No data to export!")
        Else
            If txtTargetFileName.Text <> "" Then

                Try
                    My.Computer.FileSystem.WriteAllText(strTargetFile, strAll, False)
                    MsgBox("Data exported to " & strTargetFile & " successfully.")
                    ' Export stays off after a write until the next successful load.
                    btnExport.Enabled = False
                Catch ex As Exception
                    MsgBox("Export error: " & ex.Message)
                End Try

            Else
                txtTargetFileName.BackColor = Color.Coral

            End If
        End If
    End Sub

    Private Sub btnClose_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub txtTargetFileName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTargetFileName.TextChanged
        txtTargetFileName.BackColor = Nothing
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Despite its name, this runs the same search check and query as Submit, and it writes no
    ''' file.
    ''' </summary>
    Private Sub SaveToTextFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToTextFileToolStripMenuItem.Click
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
            If intCtr <> 0 Then
                Exit Sub
            End If
        End If

        PrepareToFillDGV()
    End Sub

    ''' <summary>
    ''' Writes the grid like the Export button, but to a path relative to the current directory and
    ''' without creating userFiles. The folder must already exist, or the Catch shows the write
    ''' error.
    ''' </summary>
    Private Sub ExportToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportToolStripMenuItem.Click
        Dim strAll As String = LoopThroughDGVandAppendRecToStr()
        Dim strTargetFile As String = ".\userFiles\" & txtTargetFileName.Text

        If strAll = "" Then
            MsgBox("No data to export!")
        Else
            If txtTargetFileName.Text <> "" Then

                Try
                    My.Computer.FileSystem.WriteAllText(strTargetFile, strAll, False)
                    MsgBox("Data exported to " & strTargetFile & " successfully.")
                    btnExport.Enabled = False
                Catch ex As Exception
                    MsgBox("Export error: " & ex.Message)
                End Try

            Else
                txtTargetFileName.BackColor = Color.Coral

            End If
        End If
    End Sub

    Private Sub cboSearchField_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSearchField.SelectedValueChanged
        btnSubmit.Enabled = True

    End Sub

    Private Sub cboSearchField_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSearchField.TextChanged
        cboSearchField.BackColor = Nothing
    End Sub

    ''' <summary>
    ''' Text typed that is not one of the listed items is cleared and focus is sent back, so the
    ''' search field stays one of the listed names.
    ''' </summary>
    Private Sub cboSearchField_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSearchField.Validated
        If cboSearchField.SelectedIndex = -1 Then
            MsgBox("Please select an item from the drop-down list.", MsgBoxStyle.Information, "Information")
            cboSearchField.Text = ""
            cboSearchField.Focus()
        End If

    End Sub

    Private Sub cboTaxYr_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTaxYr.SelectedValueChanged
        btnSubmit.Enabled = True
    End Sub

    Private Sub cboTaxYr_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTaxYr.TextChanged
        cboTaxYr.BackColor = Nothing
    End Sub

    ''' <summary>
    ''' Same rule for the tax year: a typed year that is not in the list is cleared.
    ''' </summary>
    Private Sub cboTaxYr_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTaxYr.Validated
        If cboTaxYr.SelectedIndex = -1 Then
            MsgBox("Please select an item from the drop-down list.", MsgBoxStyle.Information, "Information")
            cboTaxYr.Text = ""
            cboTaxYr.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Leaving the box with text that is not a date clears it and keeps focus there.
    ''' </summary>
    Private Sub txtDate1_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDate1.Validated
        If Not IsDate(txtDate1.Text) Then
            txtDate1.BackColor = Color.Coral
            txtDate1.Text = ""
            txtDate1.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Same rule for the second date of a range.
    ''' </summary>
    Private Sub txtDate2_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDate2.Validated
        If Not IsDate(txtDate2.Text) Then
            txtDate2.BackColor = Color.Coral
            txtDate2.Text = ""
            txtDate2.Focus()
        End If
    End Sub
End Class
