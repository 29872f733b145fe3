''' <summary>
''' Profile editor for the Profiles table. WebBrowser2 stays hidden and only carries the quote
''' requests whose replies are read back as text; WebBrowser1 shows pages and links to the user.
''' </summary>
Public Class FmInvestmentObjectProfile
    Inherits System.Windows.Forms.Form

    Dim isAllUpdatedOrNoNeedToUpdate As Boolean = False  'Flag to decide if quotes of all the stocks have been updated

    ''' <summary>
    ''' The four fields from here carry state across the UserDeletingRow calls of one multi-row
    ''' delete. They are reset when that batch ends.
    ''' </summary>
    Dim gIfDelDgvRowOK As Boolean = False
    Dim gRecIdToMatch As String = ""
    Dim TLRowsToDel As Integer = 0
    Dim InNings As Integer = 0
    ''' <summary>
    ''' The second of the minute at which the symbol box is enabled again.
    ''' </summary>
    Dim intEnableSymbolSecond As Integer = 0

    Private Sub FmInvestmentObjectProfile_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Initially, the postiions table will be inspected. A list of available stock symbols should be put in the combo box
        'for the user to choose from. That way the user won't type a wrong symbol

        '1. Loop through the accounts on file
        loopThroughPositionsTblAndGetSymbols()

        '2. Populate stock symbols to combo box control
        FillSybolCombolBox()

        lblStatus.Text = "Updating quote price. Please wait..."
        rePositionLblStatus()

        cboSymbol.Enabled = False
        ' The symbol box stays disabled for about four seconds, which gives the quote request sent
        ' by loopThroughPositionsTblAndGetSymbols time to load before the first selection reads
        ' it. For example, a load at second 57 gives 61, which wraps to 2.
        intEnableSymbolSecond = Now.Second + 4
        If intEnableSymbolSecond > 59 Then
            intEnableSymbolSecond = intEnableSymbolSecond - 59
        End If
        ' Timer1 keeps its default interval, so it ticks several times a second and each second
        ' value is normally seen.
        Timer1.Enabled = True

    End Sub

    Private Sub FillSybolCombolBox()
        'This proc will populate the combo box's drop-down list with all the symbols from the position table so that
        'the user can choose from the list. That renders an easy lookup.
        Dim strSymbols As String

        Dim tblText As String = "Profiles"
        Dim strfilter As String = ""
        Dim strFld As String = "Symbol"
        Dim CallForm As String = "FmInvestmentOBJ:Fmload"

        ' Symbols come back joined by |. Splitting an empty result gives one empty string, so an
        ' empty table still adds one blank entry after *.
        strSymbols = pLoopthroughTblReturnsSglField(tblText, strfilter, strFld, CallForm)
        ' Choosing * shows every profile in the grid instead of loading a single symbol.
        cboSymbol.Items.Add("*")
        cboSymbol.Items.AddRange(Split(strSymbols, "|"))
    End Sub

    Private Sub SearchIfSymbolOnFile()
        'This procedure is invoged once a symbol is being chosen by the user from the drop-down list.
        Dim tblText As String = "Profiles"
        Dim strfilter As String = ""
        Dim fldSymbol As String = "Symbol"
        Dim fldValue As String = cboSymbol.Text
        Dim strCallForm As String = "FmInvestmentObjectProfile:Search4Symbol"
        Dim returnString As String = ""
        Dim strDelimiter As String = gFieldSeparator   'Delimiter

        returnString = pSearch4Record(tblText, strfilter, fldSymbol, fldValue, strCallForm)

        btnUpdate.Enabled = True

        '2. Fillup the txtboxes
        If returnString = "" Then   'If this is a new symbol

            'At return, the values will be stored to the controls with format.
            httpToYahooAndGetQuotes(fldValue, "&f=snl1rr7jkr5")
            ' The defaults are written after the request is sent. The values parsed below
            ' overwrite them.
            BlankMainFm()
            btnUpdate.Text = "Save"
            grpObjProFile.Text = "New entry (Note: the  *  fields are the required fields)"

            ' While this modal box is open the message loop keeps running, which lets WebBrowser2
            ' load the reply before getWebDocument reads it.
            MsgBox(fldValue & " is not on file. It will try to retrieve the quote information from the Internet", MsgBoxStyle.Information, "Get Stock Quote")

#Region "    Retrieve new quote from Internet"
            Dim sLine As String = ""
            sLine = getWebDocument()

            '1. Find if this share is in Russell 3000 file. 
            Dim FieldsList As String = "[Symbol],[Description],[Category],[CapSize],[Characteristic],[Type] "
            Dim Flds As String = "Symbol|Description|Category|CapSize|Characteristic|Type"
            Dim sStr As String = "Select " & FieldsList & " From Russell3000 where [Symbol]='" & SqlQuote(fldValue) & "'"
            Dim returnBaseStr As String = ""

            returnBaseStr = sQueryTbl4ReturnValue(sStr, Flds)
            If sLine = "" Then
                sLine = getWebDocument()
            End If


            '2. Update the form's text fields
            If sLine <> "" Then
                '<price> <Symbol>,"Description",Beg Yr Price, Cur Price, PE_T12, PE_Next_Yr, Fifty2_Wk_Lo, Fifty2_Wk_Hi, PEG,LastUpdate
                sLine = sLine.Trim
                ' Missing values become skip so the loop leaves the defaults from BlankMainFm in
                ' place. A field of 0.00 is treated the same way; only whole fields are replaced.
                If sLine.Contains("n/a") Then
                    sLine = System.Text.RegularExpressions.Regex.Replace(sLine, "(?<=^|,)n/a(?=,|$)", "skip")
                End If
                If sLine.Contains("0.00") Then
                    sLine = System.Text.RegularExpressions.Regex.Replace(sLine, "(?<=^|,)0\.00(?=,|$)", "skip")
                End If

                ' A comma inside the quoted name does not split it; the quotes are dropped from the
                ' name below.
                Dim allStockYFTags() As String = System.Text.RegularExpressions.Regex.Split(sLine, ",(?=(?:[^""]*""[^""]*"")*[^""]*$)")   'Already know the defined FieldSeparator and its type
                Dim sNextMember As String = ""

                ' Index 0 is the symbol and is not copied. Indexes 1 to 7 are name, current price,
                ' PE T12, PE next year, 52-week low, 52-week high and PEG. A shorter reply leaves
                ' the remaining boxes at their defaults.
                For n As Integer = 1 To allStockYFTags.GetUpperBound(0)  '1st member will not replace or add to the form
                    sNextMember = allStockYFTags(n)    'retrieve next entry

                    If sNextMember = "skip" Then      'if the next entry is from the n/a getting removed then skip
                        GoTo gotoNextMember
                    End If

                    If n = 1 Then  'if n = 1 then txt name should be updated (1st member, "name")
                        txtDesc.Text = Replace(allStockYFTags(1), Chr(34), "").ToUpper
                    End If
                    If n = 2 Then  'if n=2 then current price
                        txtPriceCyr.Text = allStockYFTags(2)
                    End If
                    If n = 3 Then  'if n=3 then PE T12
                        txtPEt12.Text = allStockYFTags(3)
                    End If
                    If n = 4 Then  'if n=4 the PE Nxt yr
                        txtPEnxYr.Text = allStockYFTags(4)
                    End If
                    If n = 5 Then  'if n=5 then 52 Wk Lo
                        txt52wkLo.Text = allStockYFTags(5)
                    End If
                    If n = 6 Then  'if n=6 then 52 wk Hi
                        txt52WkHi.Text = allStockYFTags(6)
                    End If
                    If n = 7 Then  'if n = 7 then Peg
                        txtPeg.Text = allStockYFTags(7)
                    End If
gotoNextMember:
                Next
                ' The Russell3000 row comes back in the order of Flds, so 2 is Category, 3 is
                ' CapSize and 5 is Type. Index 4, Characteristic, is not copied and has to be
                ' chosen by hand before saving.
                If returnBaseStr <> "" Then   'If it could find the rest of the info from the Russell file.
                    Dim AllBaseStr() As String = Split(returnBaseStr, "|")
                    cboCategory.Text = AllBaseStr(2)
                    cboCapSize.Text = AllBaseStr(3)
                    cboType.Text = AllBaseStr(5)
                End If
            End If
#End Region

        Else  'This symbol is existent on file, populate the DGV and load all the child boxes with values

            BlankMainFm()

            '1. Populate the main boxes with values from the table
            Call FillFmInvestmentObjProfileBoxes(returnString, strDelimiter, strCallForm)
            btnUpdate.Text = "Update"

            'Update status label
            lblStatus.Text = "Ready"
            rePositionLblStatus()

        End If

    End Sub

    ''' <summary>
    ''' strOneRecord holds a Profiles row in column order: 0 ID, 1 Symbol, 2 Description to 6 Type,
    ''' 7 to 13 the numeric fields, 14 to 16 the three links and 17 Last_Update. It needs at least
    ''' two members because the group title reads index 1. strDelimiter must be the separator the
    ''' record was built with; the caller passes gFieldSeparator.
    ''' </summary>
    Private Sub FillFmInvestmentObjProfileBoxes(ByVal strOneRecord As String, ByVal strDelimiter As String, _
                                                ByVal strMyID As String)
        'This handles the search if this symbol is already on the database.
        '*************Make sure the holding symbols sent to this procedure are separated with the delimiter "|"

        Dim AllMfields() As String = Split(strOneRecord, strDelimiter)

        For n As Integer = 0 To UBound(AllMfields)
            If n = 0 Then
                lblID.Text = AllMfields(n)
            End If
            If n = 1 Then
                cboSymbol.Text = AllMfields(n)
            End If

            'This represents the Description field in the Profiles table
            If n = 2 Then
                txtDesc.Text = AllMfields(n)
            End If

            'This represents the Category field in the Profiles table
            If n = 3 Then
                cboCategory.Text = AllMfields(n)
            End If

            'This represents the CapSize field in the Profiles table
            If n = 4 Then
                cboCapSize.Text = AllMfields(n)
            End If

            'This represents the Characteristic field in the Profiles table
            If n = 5 Then
                cboCharacteristic.Text = AllMfields(n)
            End If

            'This represents the Type field in the Profiles table
            If n = 6 Then
                cboType.Text = AllMfields(n)
            End If

            'This represents the Beg_Yr_Price field in the Profiles table
            If n = 7 And IsNumeric(AllMfields(n)) Then
                txtPriceByr.Text = Format(CDbl(AllMfields(n)), "0.00")
            End If

            'This represents the Cur_Price field in the Profiles table
            If n = 8 And IsNumeric(AllMfields(n)) Then
                txtPriceCyr.Text = Format(CDbl(AllMfields(n)), "0.00")
            End If

            'This represents the PE_T12 field in the Profiles table
            If n = 9 And IsNumeric(AllMfields(n)) Then
                txtPEt12.Text = Format(CDbl(AllMfields(n)), "0.00")
            End If

            'This represents the PE_Next_Yr field in the Profiles table
            If n = 10 And IsNumeric(AllMfields(n)) Then
                txtPEnxYr.Text = Format(CDbl(AllMfields(n)), "0.00")
            End If

            'This represents the Fifty2_Wk_Lo  field in the Profiles table
            If n = 11 And IsNumeric(AllMfields(n)) Then
                txt52wkLo.Text = Format(CDbl(AllMfields(n)), "0.00")
            End If

            'This represents the Fifty2_Wk_Hi field in the Profiles table
            If n = 12 And IsNumeric(AllMfields(n)) Then
                txt52WkHi.Text = Format(CDbl(AllMfields(n)), "0.00")
            End If

            'This represents the PEG field in the Profiles table
            If n = 13 And IsNumeric(AllMfields(n)) Then
                txtPeg.Text = Format(CDbl(AllMfields(n)), "0.00")
            End If

            'This represents the Recommended_By field in the Profiles table
            If n = 14 Then
                txtRecommended.Text = AllMfields(n)
            End If

            'This represents the Document_Link field in the Profiles table
            If n = 15 Then
                txtDocumentLk.Text = AllMfields(n)
            End If

            'This represents the Profiles_Link field in the Profiles table
            If n = 16 Then
                txtProfileLk.Text = AllMfields(n)
            End If

            'This represents the Last_Update field in the Profiles table
            If n = 17 Then
                txtLastUpdate.Text = AllMfields(n)
            End If
        Next
        grpObjProFile.Text = "The Basic Information of " & AllMfields(1)
    End Sub

    Private Sub BlankMainFm()
        'This will clear the values from the main form's boxes

        'The ID field is numeric. When we update the form we don't want the new numeric values be added to
        'the former numeric values. 
        lblID.TabIndex = 9999   'Make sure it's a big value so that when  a new value 
        'is assigned to the other text boxes on the add new record form as we leave the ID will be guaranteed
        'to be less than this.
        txtDesc.Text = ""
        cboCategory.Text = ""
        cboCapSize.Text = ""
        cboCharacteristic.Text = ""
        cboType.Text = ""
        txtPriceByr.Text = "0.00"
        txtPriceCyr.Text = "0.00"
        txtPEt12.Text = "0.00"
        txtPEnxYr.Text = "0.00"
        txt52wkLo.Text = "0.00"
        txt52WkHi.Text = "0.00"
        txtPeg.Text = "0.00"
        ' The link click handlers treat none as "no link".
        txtRecommended.Text = "none"
        txtDocumentLk.Text = "none"
        txtProfileLk.Text = "none"
        ' Last_Update defaults to today's short date, which passes the IsDate check in validateMe.
        txtLastUpdate.Text = Now.ToShortDateString

    End Sub

    Private Function GetProfileAddNewString() As String
        'This string is used to add a new record to the Profiles table
        Dim topStr As String = ""
        Dim bottomStr As String = ""
        ' The column list and the value list must stay in the same order, 17 of each. Every value,
        ' numeric ones included, is written as a quoted text literal.
        topStr = "INSERT INTO Profiles("
        topStr &= "[Symbol],[Desc],[Category],[CapSize],"
        topStr &= "[Characteristic],[Type],[Beg_Yr_Price],[Cur_Price],"
        topStr &= "[PE_T12],[PE_Next_Yr],[Fifty2_Wk_Lo],[Fifty2_Wk_Hi],"
        topStr &= "[PEG],[Recommended_By],[Document_Link],[Profile_Link],"
        topStr &= "[Last_Update]) VALUES("
        bottomStr = "'" & SqlQuote(cboSymbol.Text) & "','" & SqlQuote(txtDesc.Text) & "','" & SqlQuote(cboCategory.Text) & "','" & SqlQuote(cboCapSize.Text) & "','" & _
                    SqlQuote(cboCharacteristic.Text) & "','" & SqlQuote(cboType.Text) & "','" & SqlQuote(txtPriceByr.Text) & "','" & SqlQuote(txtPriceCyr.Text) & "','" & _
                    SqlQuote(txtPEt12.Text) & "','" & SqlQuote(txtPEnxYr.Text) & "','" & SqlQuote(txt52wkLo.Text) & "','" & SqlQuote(txt52WkHi.Text) & "','" & _
                    SqlQuote(txtPeg.Text) & "','" & SqlQuote(txtRecommended.Text) & "','" & SqlQuote(txtDocumentLk.Text) & "','" & SqlQuote(txtProfileLk.Text) & "','" & _
                    SqlQuote(txtLastUpdate.Text) & "')"
        GetProfileAddNewString = topStr & bottomStr
    End Function

    Private Function GetProfileUpdateString() As String
        'This string is to update a record to the Profiles table
        Dim topStr As String = ""
        Dim bottomStr As String = ""
        ' No WHERE clause is added here. ToUpdateProfilesTbl appends where [ID] = lblID.Text;
        ' without that clause every row would be set to these values.
        topStr = "UPDATE Profiles SET "
        topStr &= "[Symbol]='" & SqlQuote(cboSymbol.Text) & "',[Desc]='" & SqlQuote(txtDesc.Text) & "',[Category]='" & SqlQuote(cboCategory.Text) & "',[CapSize]='" & _
                    SqlQuote(cboCapSize.Text) & "',"
        topStr &= "[Characteristic]='" & SqlQuote(cboCharacteristic.Text) & "',[Type]='" & SqlQuote(cboType.Text) & "',[Beg_Yr_Price]='" & SqlQuote(txtPriceByr.Text) & "',[Cur_Price]='" & _
                    SqlQuote(txtPriceCyr.Text) & "',"
        topStr &= "[PE_T12]='" & SqlQuote(txtPEt12.Text) & "',[PE_Next_Yr]='" & SqlQuote(txtPEnxYr.Text) & "',[Fifty2_Wk_Lo]='" & _
                    SqlQuote(txt52wkLo.Text) & "',[Fifty2_Wk_Hi]='" & SqlQuote(txt52WkHi.Text) & "',"
        topStr &= "[PEG]='" & SqlQuote(txtPeg.Text) & "',[Recommended_By]='" & SqlQuote(txtRecommended.Text) & "',[Document_Link]='" & _
                    SqlQuote(txtDocumentLk.Text) & "',[Profile_Link]='" & SqlQuote(txtProfileLk.Text) & "',"
        topStr &= "[Last_Update]='" & SqlQuote(txtLastUpdate.Text) & "'"

        GetProfileUpdateString = topStr
    End Function

    ''' <summary>
    ''' For example, O'Neil becomes O''Neil.
    ''' </summary>
    Private Function SqlQuote(ByVal strValue As String) As String
        'Doubles the single quotes so that the value can stand inside a quoted SQL literal
        SqlQuote = Replace(strValue, "'", "''")
    End Function


    Private Sub FillDGVorBrowsingWeb()
        'This proc will fill up the Data Grid View with a particular symbol
        'when the user chooses one from the symbols drop-down list box
        Dim strTblName As String = "Profiles"
        Dim strCallingProc As String = "FillDGV"
        Dim strsql As String = ""
        Dim DataRecPath As String = ""
        ' * fills the grid with every profile. Any other symbol only opens its quote page in
        ' WebBrowser1, and the grid keeps what it showed before.
        If cboSymbol.Text = "*" Then
            strsql = "Select * from " & strTblName
            Dim Ds As DataSet = pDeleteRecOrReturnDataSet(strsql, strTblName, strCallingProc)

            'Adjustments
            TabPgDGV.Show()
            dgvWatchList.DataSource = Ds.Tables(strTblName).DefaultView
            Call formatDGV("")
            grpObjProFile.Text = "The Profile of"
        Else   'symbol entered thorugh text entry 
            strsql = "Select * From " & strTblName & " Where [symbol]='" & _
                        SqlQuote(cboSymbol.Text) & "'"
            ' The symbol is lowercased and trimmed before it goes into the quote page address.
            DataRecPath = "http://finance.yahoo.com/q?s=" & cboSymbol.Text.ToLower.Trim
            WebBrowser1.Navigate(DataRecPath)
            tabPgIE.Show()
        End If

    End Sub

    ''' <summary>
    ''' The grid must already be bound to Profiles, and every column named here has to exist. The
    ''' strTblName parameter is not read.
    ''' </summary>
    Private Sub formatDGV(ByVal strTblName As String)
        'here we assign the column to be frozen 
        'after scroll right the column stays to help u indicate which row is which 

        'This proc is just to format the DGV 
        dgvWatchList.Columns("Symbol").Frozen = True
        dgvWatchList.Columns("ID").Width = 28
        dgvWatchList.Columns("Symbol").Width = 49

        dgvWatchList.AutoResizeColumns()


        dgvWatchList.Columns("Symbol").DefaultCellStyle.Font = New Font(DefaultFont, FontStyle.Regular)
        dgvWatchList.Columns("Symbol").DefaultCellStyle.Alignment = DataGridViewContentAlignment.NotSet
        ' A new Color is Color.Empty, which leaves the Symbol fore color unset so the column takes
        ' the grid's default.
        Dim myColor As New Color
        dgvWatchList.Columns("Symbol").DefaultCellStyle.ForeColor = myColor
        dgvWatchList.Columns("Beg_Yr_Price").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvWatchList.Columns("Cur_Price").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvWatchList.Columns("PE_T12").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvWatchList.Columns("PE_Next_Yr").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvWatchList.Columns("Fifty2_WK_Lo").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvWatchList.Columns("Fifty2_Wk_Hi").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvWatchList.Columns("PEG").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

    End Sub

    Private Sub cboSymbol_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSymbol.SelectedValueChanged
        Dim sQ As String = ""

        ' The bulk quote page requested at load is parsed only on the first selection. This must
        ' run before SearchIfSymbolOnFile below, because that sends a new request through
        ' WebBrowser2 and replaces the page read here. getWebDocument also sets the flag when the
        ' page has no <pre> block, so a page like that is not read again on every selection.
        If isAllUpdatedOrNoNeedToUpdate = False Then
            sQ = getWebDocument()
            ' An empty result means WebBrowser2 had no document yet. One more read is tried, and
            ' if it is also empty the next selection tries again.
            If sQ = "" Then
                sQ = getWebDocument()
            End If
            If sQ <> "" Then
                updateStockProfileWithLiveQuote(sQ)
                isAllUpdatedOrNoNeedToUpdate = True
            End If
        End If

        cboSymbol.Text = cboSymbol.Text.ToUpper
        If cboSymbol.Text = "" Then
            cboSymbol.BackColor = Color.Yellow
            Exit Sub
        End If
        If cboSymbol.Text = "*" Then
            btnUpdate.Enabled = False
            BlankMainFm()
            FillDGVorBrowsingWeb()
            ' Index 1 is the Data View tab and 0 is the Web tab, from the order in which the pages
            ' are added to tabCtl.
            tabCtl.SelectedIndex = 1
        Else
            btnUpdate.Enabled = True
            FillDGVorBrowsingWeb()
            SearchIfSymbolOnFile()
            tabCtl.SelectedIndex = 0
        End If
    End Sub

    Private Sub btnUpdate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        ToUpdateProfilesTbl()
    End Sub

    Private Sub ToUpdateProfilesTbl()
        'This procedure will update the current symbol's profile if the user increases or decreases the holdings
        If validateMe() = False Then    'it will return false if all the fields are not populated when the "Save" button is clicked
            Exit Sub
        End If

        Dim updateStr As String = ""
        Dim tblText As String = "Profiles"

        ' The button text is the mode switch: Save or New inserts a new row, and anything else
        ' updates the row whose ID is in lblID.
        If btnUpdate.Text = "Save" Or btnUpdate.Text = "New" Then
            updateStr = GetProfileAddNewString()
            If pInsertRecord(updateStr) Then
                lblStatus.Text = "Record Updated"
                btnUpdate.Text = "Update"
                ' The button is disabled after a successful insert, so a second click cannot
                ' insert the same entry again.
                btnUpdate.Enabled = False
                rePositionLblStatus()
            Else
                lblStatus.Text = "Error Updating Record"

            End If
        Else   'update profiles table
            updateStr = GetProfileUpdateString()
            updateStr &= " where [ID] = " & lblID.Text
            If pSetAndUpdateFieldValue("Profiles", updateStr) Then
                lblStatus.Text = "Record Updated"
                rePositionLblStatus()
            Else
                lblStatus.Text = "Error Updating Record"
            End If
        End If

    End Sub

    ''' <summary>
    ''' Returns True only when every required field passes. All failing boxes are marked yellow in
    ''' one pass. The current price must be numeric and at least 0.01; the other numbers only have
    ''' to be numeric, so 0.00 is accepted for them.
    ''' </summary>
    Private Function validateMe() As Boolean
        'This will validate the controls on the main form. If anyone on it is empty the pointer will move to it
        'Except the AcctNo box
        Dim cntr As Integer = 0

        If cboSymbol.Text = "" Then
            cntr = cntr + 1
            cboSymbol.BackColor = Color.Yellow
        End If

        If cboCategory.Text = "" Then
            cntr = cntr + 1
            cboCategory.BackColor = Color.Yellow
        End If

        If cboCapSize.Text = "" Then
            cntr = cntr + 1
            cboCapSize.BackColor = Color.Yellow
        End If

        If cboCharacteristic.Text = "" Then
            cntr = cntr + 1
            cboCharacteristic.BackColor = Color.Yellow
        End If

        If cboType.Text = "" Then
            cntr = cntr + 1
            cboType.BackColor = Color.Yellow
        End If

        If txtDesc.Text = "" Then
            cntr = cntr + 1
            txtDesc.BackColor = Color.Yellow
        End If

        If Not IsNumeric(txtPriceCyr.Text) Then
            cntr = cntr + 1
            txtPriceCyr.BackColor = Color.Yellow
        Else
            If CDbl(txtPriceCyr.Text) < 0.01 Then
                cntr = cntr + 1
                txtPriceCyr.BackColor = Color.Yellow
            End If
        End If

        If Not IsNumeric(txtPriceByr.Text) Then
            cntr = cntr + 1
            txtPriceByr.BackColor = Color.Yellow
        End If

        If Not IsNumeric(txtPEt12.Text) Then
            txtPEt12.BackColor = Color.Yellow
            cntr = cntr + 1
        End If

        If Not IsNumeric(txtPEnxYr.Text) Then
            txtPEnxYr.BackColor = Color.Yellow
            cntr = cntr + 1
        End If

        If Not IsNumeric(txt52wkLo.Text) Then
            txt52wkLo.BackColor = Color.Yellow
            cntr = cntr + 1
        End If

        If Not IsNumeric(txt52WkHi.Text) Then
            txt52WkHi.BackColor = Color.Yellow
            cntr = cntr + 1
        End If

        If Not IsNumeric(txtPeg.Text) Then
            txtPeg.BackColor = Color.Yellow
            cntr = cntr + 1
        End If

        If IsDate(txtLastUpdate.Text) = False Then
            txtLastUpdate.BackColor = Color.Yellow
            cntr = cntr + 1
        End If

        If cntr = 0 Then
            validateMe = True
        Else
            validateMe = False
        End If

    End Function

    Private Sub DateTimePicker1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTimePicker1.ValueChanged
        txtLastUpdate.Text = DateTimePicker1.Value.ToShortDateString
    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' Save is shown only for a new symbol that has not been inserted yet, so only that case
        ' asks before closing.
        If btnUpdate.Text = "Save" Then
            If MsgBox("Data has not been saved. Are you sure to exit?", MsgBoxStyle.YesNo, "Warning") = MsgBoxResult.No Then
                Exit Sub
            End If
        End If
        Me.Close()
    End Sub

    ''' <summary>
    ''' strLink picks the target box and must be DocLink, ProfileLink or RecommendedLk, as passed by
    ''' the three button handlers. Any other value shows the dialog but changes nothing. A cancelled
    ''' dialog leaves the box as it was.
    ''' </summary>
    Private Sub setDocumentLinksWithopenFileDialog(ByVal strLink As String)
        'This procedure is to set the file paths of the word document, personal profile and brokerage firm Investment
        'research (if any) of the account on file.
        With Me.OFdialog1
            Try
                .CheckFileExists = True
                .CheckPathExists = True
                ' A path that starts with \ is relative to the root of the current drive.
                .InitialDirectory = "\userFiles"    'reset default directory to display when open dialoge box
                .DefaultExt = "DOC"								'default extension .doc
                .DereferenceLinks = False                  'do not return the path referenced by the link-unless no link, return path of the LNK file itself
                .Filter = "Words (*.Doc)|*.Doc|All Files|*.*"     'what file types are displayed
                .ReadOnlyChecked = False                        'start without read-only checked
                .ShowReadOnly = True                        'show the read-only box
                .RestoreDirectory = True                    ' ensure curr dir does not change when user browses for files
                .ValidateNames = True                       'check that file names are valid
                .Title = "Select a File"
                Try
                    If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                        If strLink = "DocLink" Then
                            txtDocumentLk.Text = .FileName
                        End If
                        If strLink = "ProfileLink" Then
                            txtProfileLk.Text = .FileName
                        End If
                        If strLink = "RecommendedLk" Then
                            txtRecommended.Text = .FileName
                        End If
                    End If
                Catch ex As System.Exception
                    ' This is rethrown to the outer handler, which shows the message in a box.
                    Throw (ex)
                End Try
            Catch ex As System.Exception
                MsgBox(ex.Message, MsgBoxStyle.Exclamation, Me.Text)
            End Try
        End With

    End Sub


    Private Sub btnDocLink_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDocLink.Click
        Dim strLink As String = "DocLink"
        setDocumentLinksWithopenFileDialog(strLink)
    End Sub

    Private Sub btnprofileLink_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnprofileLink.Click
        Dim strLink As String = "ProfileLink"
        setDocumentLinksWithopenFileDialog(strLink)
    End Sub

    Private Sub btnRecommendedLk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRecommendedLk.Click
        Dim strLink As String = "RecommendedLk"
        setDocumentLinksWithopenFileDialog(strLink)
    End Sub

    'To browse if there's a link posted in the txtRecommended textbox
    Private Sub txtRecommended_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtRecommended.MouseClick
        ' Empty or none means no link has been set.
        If txtRecommended.Text = "" Or txtRecommended.Text = "none" Then

            Exit Sub

        End If
        WebBrowser1.Navigate(txtRecommended.Text)

    End Sub

    'To browse if there's a link posted in the txtDocumentLk textbox
    Private Sub txtDocumentLk_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtDocumentLk.MouseClick
        If txtDocumentLk.Text = "" Or txtDocumentLk.Text = "none" Then

            Exit Sub

        End If
        WebBrowser1.Navigate(txtDocumentLk.Text)
    End Sub

    'To browse if there's a link posted in the txtProfileLk textbox
    Private Sub txtProfileLk_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtProfileLk.MouseClick
        If txtProfileLk.Text = "" Or txtProfileLk.Text = "none" Then

            Exit Sub

        End If
        WebBrowser1.Navigate(txtProfileLk.Text)
    End Sub

    Private Sub cboSymbol_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSymbol.TextChanged
        cboSymbol.BackColor = Nothing
    End Sub

    Private Sub cboSymbol_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSymbol.Validated
        'To make sure that a value is selected from the drop-down list
        If cboSymbol.SelectedIndex = -1 Then
            cboSymbol.Text = cboSymbol.Text.ToUpper
            If cboSymbol.Text = "" Then
                cboSymbol.BackColor = Color.Yellow

            Else
                If cboSymbol.Text = "*" Then
                    FillDGVorBrowsingWeb()
                Else
                    FillDGVorBrowsingWeb()
                    SearchIfSymbolOnFile()
                End If

                'Update status label
                lblStatus.Text = "Ready"
                rePositionLblStatus()

            End If
        End If
    End Sub

    Private Sub txtPriceByr_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPriceByr.TextChanged
        txtPriceByr.BackColor = Nothing
    End Sub

    Private Sub txtPriceByr_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPriceByr.Validated
        If IsNumeric(txtPriceByr.Text) = False Then
            txtPriceByr.BackColor = Color.Yellow
        Else
            txtPriceByr.Text = Format(CDbl(txtPriceByr.Text), "0.00")
        End If
    End Sub

    Private Sub txtPriceCyr_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPriceCyr.TextChanged
        txtPriceCyr.BackColor = Nothing
    End Sub

    Private Sub txtPriceCyr_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPriceCyr.Validated
        If IsNumeric(txtPriceCyr.Text) = False Then
            txtPriceCyr.BackColor = Color.Yellow
        Else
            txtPriceCyr.Text = Format(CDbl(txtPriceCyr.Text), "0.00")
        End If
    End Sub

    Private Sub txtPEt12_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPEt12.TextChanged
        txtPEt12.BackColor = Nothing
    End Sub

    Private Sub txtPEt12_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPEt12.Validated
        If IsNumeric(txtPEt12.Text) = False Then
            txtPEt12.BackColor = Color.Yellow
        Else
            txtPEt12.Text = Format(CDbl(txtPEt12.Text), "0.00")
        End If
    End Sub

    Private Sub txtPEnxYr_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPEnxYr.TextChanged
        txtPEnxYr.BackColor = Nothing
    End Sub

    Private Sub txtPEnxYr_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPEnxYr.Validated
        If IsNumeric(txtPEnxYr.Text) = False Then
            txtPEnxYr.BackColor = Color.Yellow
        Else
            txtPEnxYr.Text = Format(CDbl(txtPEnxYr.Text), "0.00")
        End If
    End Sub

    Private Sub txt52wkLo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt52wkLo.TextChanged
        txt52wkLo.BackColor = Nothing
    End Sub

    Private Sub txt52wkLo_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt52wkLo.Validated
        If IsNumeric(txt52wkLo.Text) = False Then
            txt52wkLo.BackColor = Color.Yellow
        Else
            txt52wkLo.Text = Format(CDbl(txt52wkLo.Text), "0.00")
        End If
    End Sub

    Private Sub txt52WkHi_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt52WkHi.TextChanged
        txt52WkHi.BackColor = Nothing
    End Sub

    Private Sub txt52WkHi_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt52WkHi.Validated
        If IsNumeric(txt52WkHi.Text) = False Then
            txt52WkHi.BackColor = Color.Yellow
        Else
            txt52WkHi.Text = Format(CDbl(txt52WkHi.Text), "0.00")
        End If
    End Sub

    Private Sub txtPeg_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPeg.TextChanged
        txtPeg.BackColor = Nothing
    End Sub

    Private Sub txtPeg_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPeg.Validated
        If IsNumeric(txtPeg.Text) = False Then
            txtPeg.BackColor = Color.Yellow
        Else
            txtPeg.Text = Format(CDbl(txtPeg.Text), "0.00")
        End If
    End Sub

    Private Sub cboCategory_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCategory.SelectedIndexChanged
        cboCategory.BackColor = Nothing
    End Sub

    Private Sub txtDesc_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDesc.TextChanged
        txtDesc.BackColor = Nothing
    End Sub

    Private Sub txtLastUpdate_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLastUpdate.TextChanged
        txtLastUpdate.BackColor = Nothing
    End Sub

    Private Sub txtLastUpdate_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLastUpdate.Validated
        If IsDate(txtLastUpdate.Text) = False Then
            txtLastUpdate.BackColor = Color.Yellow

        End If
    End Sub

    Private Sub loopThroughPositionsTblAndGetSymbols()

        Dim Symbols As String = ""
        Dim sQuery As String = ""
        Dim sField As String = "Symbol"
        Dim sProcName As String = "fmProfileGetSymbols"
        Dim sTable As String = "Profiles"
        Dim yahooTags As String = "&f=sl1rr7jkr5"

        ' True joined into a string gives the text True, so the query reads where
        ' [Is_Active]<>True.
        sQuery = "Select * From Profiles where [Is_Active]<>" & True   'Want to loop through the ones that are not active
        Symbols = pLoopthroughTblReturnsSglField(sTable, sQuery, sField, sProcName)
        If Symbols <> "" Then
            ' For the quote request the separator becomes +, so IBM|MSFT turns into IBM+MSFT.
            Symbols = Replace(Symbols, "|", "+")
            httpToYahooAndGetQuotes(Symbols, yahooTags)
        End If

    End Sub

    Private Sub httpToYahooAndGetQuotes(ByVal sSymbols As String, ByVal sYahooTags As String)
        WebBrowser2.Visible = False

        If sYahooTags = "" Then   'tags=sl1rr7jkr5
            sYahooTags = "&f=sl1rr7jkr5"
        End If

        ' The tags are appended straight after the symbol list, so they must begin with &f=. The
        ' reply is read later through getWebDocument, not here.
        Dim sRequest As String = "http://download.finance.yahoo.com/d/?s=" & sSymbols & sYahooTags
        WebBrowser2.Navigate(sRequest)

    End Sub

    ''' <summary>
    ''' Returns the lowercased text between &lt;pre&gt; and &lt;/pre&gt; of the page WebBrowser2
    ''' holds at the moment of the call. Navigate is asynchronous, so this may still be the earlier
    ''' page. Returns empty while no page, or only its start, has loaded. A loaded page without
    ''' &lt;pre&gt; also returns empty, but it sets isAllUpdatedOrNoNeedToUpdate so callers stop
    ''' asking.
    ''' </summary>
    Private Function getWebDocument() As String

        Dim sText As String = WebBrowser2.DocumentText
        sText = sText.ToLower

        If sText <> "" And (sText.Contains("<pre>") = True) And sText.Contains("</pre>") Then
            sText = Mid(sText, InStr(sText, "<pre>") + 5)
            ' Requires a </pre> after <pre>. The + 5 above skips the five characters of <pre>.
            sText = Strings.Left(sText, (InStr(sText, "</pre>") - 1))
            getWebDocument = sText
            Exit Function

        End If
        If sText <> "" And (sText.Contains("<pre>") = False) Then
            isAllUpdatedOrNoNeedToUpdate = True
        End If

        sText = ""
        getWebDocument = sText
    End Function

    Private Sub updateStockProfileWithLiveQuote(ByVal sQ As String)
        If sQ.Contains("missing symbols list") Then
            'This means no record has to be updated 
            Exit Sub

        End If

        Dim allStockYFTags() As String
        ' The reply holds one quote per line, split on CRLF. An empty trailing line is skipped by
        ' the check below.
        Dim allStockQuotes() As String = Split(sQ, vbCrLf)
        Dim SingleQuote As String = ""
        Dim SingularQuoteGoodToUpdate As Boolean = False
        Dim tmpSingularQuoteGoodToUpdate As String = ""
        Dim NotAlphaOrNumC As String = ""
        Dim ValidQuoteArray As String = ""

        '1. Hold on RegMode
        Dim CurRegMode As Boolean = gIsRegistered
        If gIsRegistered = False Then
            gIsRegistered = True
        End If

        '2. Loop through the Quotes Array here.The return will have the format of 
        '<price> <Symbol>,"Description",Beg Yr Price, Cur Price, PE_T12, PE_Next_Yr, Fifty2_Wk_Lo, Fifty2_Wk_Hi, PEG,LastUpdate
        For m As Integer = 0 To allStockQuotes.GetUpperBound(0)   'Loop thru the stock quotes array
            SingularQuoteGoodToUpdate = False
            tmpSingularQuoteGoodToUpdate = ""
            ' The symbol arrives in lower case because getWebDocument lowercases the whole page.
            SingleQuote = allStockQuotes(m)     'Get a singular quote from the Quotes Array  allStockQuotes(m)

            If SingleQuote <> "" Then    'test if the stock price has been updated in a previous round. If not continue
                If SingleQuote.Contains(Chr(34)) Then   'get rid of the quotes for symbol & description
                    SingleQuote = Replace(SingleQuote, Chr(34), "")
                End If
                If SingleQuote.Contains("n/a") Then
                    ' n/a becomes 0.00, so a missing value is stored as zero instead of dropping
                    ' the line.
                    SingleQuote = Replace(SingleQuote, "n/a", "0.00")
                End If

                allStockYFTags = Split(SingleQuote, ",")   'Split the Singular Quote into substring

                ' A usable line has exactly seven comma fields: the symbol plus the six numbers
                ' asked for by the tags sl1rr7jkr5. A line of any other length is dropped.
                If allStockYFTags.GetUpperBound(0) = 6 Then
                    tmpSingularQuoteGoodToUpdate = allStockYFTags(0) & ","  'symbol the 1st member

                    ' Every number is rewritten to two decimals, and one non-numeric member drops
                    ' the whole line. For example ibm,190.5,12.3,11,150,200,1.5 becomes
                    ' ibm,190.50,12.30,11.00,150.00,200.00,1.50 followed by today's short date.
                    For n As Integer = 1 To allStockYFTags.GetUpperBound(0)   'Loop thru the substring
                        NotAlphaOrNumC = allStockYFTags(n)    'retrieve 2nd member 7.82939  allStockYFTags(n)

                        'Currently, the valid members aren't (Are no letters ) "". Do checking for letters & "" to eliminate letters and ""
                        If IsNumeric(NotAlphaOrNumC) Then   'If valid then rebuild an updated quote to update the Profiles table
                            NotAlphaOrNumC = Format(CDbl(NotAlphaOrNumC), "0.00")
                            tmpSingularQuoteGoodToUpdate &= NotAlphaOrNumC & ","
                            SingularQuoteGoodToUpdate = True 'mark for updating
                        Else
                            SingularQuoteGoodToUpdate = False
                            Exit For   'If one is false then it's false
                        End If
                    Next
                    tmpSingularQuoteGoodToUpdate &= Now.ToShortDateString
                    If tmpSingularQuoteGoodToUpdate.EndsWith(",") Then
                        tmpSingularQuoteGoodToUpdate = tmpSingularQuoteGoodToUpdate.TrimEnd(",")
                    End If
                Else
                    SingularQuoteGoodToUpdate = False
                End If
                If SingularQuoteGoodToUpdate Then
                    ValidQuoteArray &= tmpSingularQuoteGoodToUpdate & "|"
                End If
            End If
        Next
        If ValidQuoteArray.EndsWith("|") Then
            ValidQuoteArray = ValidQuoteArray.TrimEnd("|")
        End If

        ' Each row in ValidQuoteArray must line up with sFields: Symbol, five prices or ratios and
        ' PEG, then Last_Update, eight members in all. NonNumFields has one entry per field, rows
        ' are separated by | and fields by a comma.
        If ValidQuoteArray <> "" Then
            Dim NonNumFields As String = "s,s,s,s,s,s,s,s"
            Dim sFields As String = "Symbol,CUR_Price,PE_T12,PE_Next_Yr,Fifty2_Wk_Lo,Fifty2_Wk_Hi,PEG,Last_Update"
            Dim passReturnValue As String = pUpdateRecordUsingStringFieldName("Profiles", NonNumFields, _
                                                       sFields, ValidQuoteArray, "|", ",", "MultiRow")
        End If

        'Assign original BypassRegMode value back to the global var
        gIsRegistered = CurRegMode

    End Sub

    Private Sub ResetActivePositionAndSymbolLinksToNotLinked()
        'Resetting the Is Active field for every symbol in the Profile table from "True" to "False"
        Dim passReturnValue As String = pUpdateRecordUsingStringFieldName("Profiles", "s,n", _
                                                       "*,Is_Active", "*,0", "none", ",", "SingleRow")
        lblStatus.Text = passReturnValue
        rePositionLblStatus()
    End Sub

    Private Sub ReplaceBegYrStockPriceWithCurPrice()
        'This proc will replace the value of the <Beg Yr price> field with the value of the 
        'Current Price field for the same stock symbol. It's meant to be run at the last day of the Year

        Dim msgRet As Integer = MsgBoxResult.No
        Dim strMsg As String = ""
        strMsg &= "This procedure will replace the value of the <Beg Yr price> field with the "
        strMsg &= "value of the <Current Price> field for the same stock symbol. It's meant to "
        strMsg &= "be run at the last day of the Year. Are you sure to run this procedure?"
        msgRet = MsgBox(strMsg, MsgBoxStyle.YesNo, "Replacing Beginning Year Stock Price")
        If msgRet = MsgBoxResult.Yes Then

            Dim fldArray(0, 2) As String

            fldArray(0, 0) = "Beg_Yr_Price"
            fldArray(0, 1) = "Fx=Fy"          'Fx = current field, Fy = other Field: Replace "Beg_Yr_Price" with "Cur_Price"
            fldArray(0, 2) = "Cur_Price"
            strMsg = pLoopthroughTblAndModifyStringFields("Profiles", "", fldArray, "ResetSymbolLines")
            lblStatus.Text = strMsg
            rePositionLblStatus()
        Else
            lblStatus.Text = "Operation Aborted."
            rePositionLblStatus()
        End If
    End Sub


    Private Sub btnResetIsActiveField_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnResetIsActiveField.Click

        Call ResetActivePositionAndSymbolLinksToNotLinked()
        ' Only this button blocks deletion afterwards. The menu item that runs the same reset
        ' leaves CanUserDeleteStockProfile unchanged.
        CanUserDeleteStockProfile = False

    End Sub

    Private Sub ResetStockSymbolToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResetStockSymbolToolStripMenuItem.Click
        Call ResetActivePositionAndSymbolLinksToNotLinked()
    End Sub

    Private Sub ResetBeginningYearStockPriceToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResetBeginningYearStockPriceToolStripMenuItem.Click
        Call ReplaceBegYrStockPriceWithCurPrice()
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' DataGridView raises this once for each selected row. InNings counts the calls: the first
    ''' call asks once and its answer covers the rest of the rows. When the count reaches
    ''' TLRowsToDel, the collected IDs are deleted in one statement. Example: three rows are
    ''' selected, IDs 4 and 9 can be deleted and one row is active. Two rows leave the grid, the
    ''' third is cancelled, Delete From Profiles where [ID] IN (4,9) runs and the status shows 2
    ''' Record(s) Deleted.
    ''' </summary>
    Private Sub dgvWatchList_UserDeletingRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowCancelEventArgs) Handles dgvWatchList.UserDeletingRow
        '1. Test if the row can be deleted. If the user has reset links then no record can be deleted.
        Dim RecId As Integer = e.Row.Cells("ID").Value

        '2. Test if the profile is an active profile The ones with "Is_Active"="True" is equivalent to
        'an "Active profile" If the user tries to delete a profile which is active then don't

        If CanUserDeleteStockProfile = True Then
            If InNings = 0 Then
                'The ok flag will be on for the rest of the rows in this session of "DeletingRow" invoke.
                '    Therefore, we don't want to ask again for deleting the rest of the rows.
                ' The blank new-entry row raises no call, so it is not counted.
                TLRowsToDel = dgvWatchList.SelectedRows.Cast(Of DataGridViewRow)().Count(Function(r) Not r.IsNewRow)
                Dim iret As Integer = MsgBox("You are about to delete " & TLRowsToDel & " Records. (Note: Any active profile will be skipped.)" & vbCrLf & _
                       "Are you sure to continue? ", MsgBoxStyle.YesNo, "Warning")
                If iret = MsgBoxResult.No Then
                    gIfDelDgvRowOK = False

                Else
                    gIfDelDgvRowOK = True
                End If
            End If


        Else
            ' When deletion is blocked, the message shows only on the first call of the batch, and
            ' every row is cancelled.
            If InNings = 0 Then
                TLRowsToDel = dgvWatchList.SelectedRows.Cast(Of DataGridViewRow)().Count(Function(r) Not r.IsNewRow)
                MsgBox("You can't delete stock profiles at this point either " & _
                    "because you've just 'Reset Links' or you've added new position. Please try it again the " & _
                     "next time you logged in.", MsgBoxStyle.Information, "Information")
            End If
            gIfDelDgvRowOK = False

        End If

        If gIfDelDgvRowOK = False Then

            e.Cancel = True

        ElseIf e.Row.Cells("Is_Active").Value = True Then  'No deleting allowed on active profile
            e.Cancel = True

        Else   'make a list of to-be-deleted IDs in the profile table and then pass the list to a global string for later on deletion
            e.Cancel = False
            gRecIdToMatch &= RecId.ToString & ","   'set up a list of to-be-deleted account numbers

        End If

        InNings += 1
        If InNings >= TLRowsToDel Then

            'By the time InNings = Total Row Number to be deleted, the global variable gRecIdToMatch have grown to contain values of
            'the rows to be deleted.

            If gRecIdToMatch.EndsWith(",") Then   'Strip off the comma at the end of the string
                gRecIdToMatch = gRecIdToMatch.TrimEnd(",")     'now we have a list of ID(s) to be deleted
            End If

            If gRecIdToMatch <> "" Then
                'Pass the selected to-be-deleted IDs to the db and delete them one by one from the profile table
                Dim strID() As String   'Init a string array to store the ID string
                Dim sDelStr As String = "Delete From Profiles where [ID] IN (" & gRecIdToMatch & ")"
                ' The delete runs once per batch, with the IDs joined by commas into the IN list.
                Dim msgPrompt As String = pArchiveOrDeleteRecords(sDelStr)
                strID = Split(gRecIdToMatch, ",")   'mark the rows that have got deleted physically from the profile table
                If msgPrompt.Contains("successfully") Then
                    lblStatus.Text = strID.GetUpperBound(0) + 1 & " Record(s) Deleted."
                    rePositionLblStatus()
                Else
                    MsgBox(msgPrompt, MsgBoxStyle.Information, "Record Deletion")

                End If

            Else
                lblStatus.Text = "No Record is deleted."
                rePositionLblStatus()
            End If

            'Reset all the member varibles back to "0" or "" so the next time the procedure is invoked it will start fresh
            InNings = 0
            TLRowsToDel = 0
            gRecIdToMatch = ""

        End If
    End Sub

    Private Sub cboCategory_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCategory.TextChanged
        cboCategory.BackColor = Nothing
    End Sub

    Private Sub cboCategory_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCategory.Validated
        ' A typed value that is not in the list is cleared, which keeps these fields to the fixed
        ' items set in the designer.
        If cboCategory.SelectedIndex = -1 Then
            MsgBox("Please select an item from the drop-down list.", MsgBoxStyle.Information, "Information")
            cboCategory.Text = ""
            cboCategory.Focus()
        End If
    End Sub

    Private Sub cboCapSize_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCapSize.TextChanged
        cboCapSize.BackColor = Nothing
    End Sub

    Private Sub cboCapSize_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCapSize.Validated
        If cboCapSize.SelectedIndex = -1 Then
            MsgBox("Please select an item from the drop-down list.", MsgBoxStyle.Information, "Information")
            cboCapSize.Text = ""
            cboCapSize.Focus()
        End If
    End Sub

    Private Sub cboCharacteristic_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCharacteristic.TextChanged
        cboCharacteristic.BackColor = Nothing
    End Sub

    Private Sub cboCharacteristic_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCharacteristic.Validated
        If cboCharacteristic.SelectedIndex = -1 Then
            MsgBox("Please select an item from the drop-down list.", MsgBoxStyle.Information, "Information")
            cboCharacteristic.Text = ""
            cboCharacteristic.Focus()
        End If
    End Sub

    Private Sub cboType_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboType.TextChanged
        cboType.BackColor = Nothing
    End Sub

    Private Sub cboType_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboType.Validated
        If cboType.SelectedIndex = -1 Then
            MsgBox("Please select an item from the drop-down list.", MsgBoxStyle.Information, "Information")
            cboType.Text = ""
            cboType.Focus()
        End If
    End Sub

    Private Sub rePositionLblStatus()
        'This procedure will reposition the label control during window resize
        Me.lblStatus.Location = New Point(Me.Width - Me.lblStatus.Width - 15, 9)
    End Sub

    Private Sub FmInvestmentObjectProfile_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ResizeEnd
        Call rePositionLblStatus()
    End Sub

    Private Sub FmInvestmentObjectProfile_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged
        Call rePositionLblStatus()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        'This tick event is going to catch every seconds. The Main form's ticking event is going to catch
        'every minute.
        If Now.Second = intEnableSymbolSecond Then  '2. grant the ok for the user to choose symbol
            cboSymbol.Enabled = True
            lblStatus.Text = "Ready"
            rePositionLblStatus()
            cboSymbol.Focus()
            Timer1.Enabled = False
        End If

    End Sub
End Class
