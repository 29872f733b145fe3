Public Class FmUsers
    Dim gIntLoginCnt As Integer                 'Global login count variable, used by login action
    Dim secretKey As String = "<secret-key>"
    Dim nQuoteWaitSecond As Integer = 0
    Dim sAddOrRemoveDBStat As String
    Dim cboDBFieldLocked As Boolean
    Dim PreviousSelectedIndex As Integer

    Private Sub FmPWD_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        gIntLoginCnt = 1
        lblShowDate.Text = Now.ToLongDateString
        fillOrSaveCboDbItemList("Fill")     'Items list of cboDB
        sAddOrRemoveDBStat = "AddDB|"
        btnAddOrRemoveDB.Image = My.Resources.AddNew
        btnAddOrRemoveDB.Visible = False
        cboDBFieldLocked = False
    End Sub

    Private Sub txtUserID_Validated(ByVal sender As Object, ByVal e As System.EventArgs)
        txtPWDConfirm.Focus()
    End Sub

    Private Sub txtPWD_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPWD.Validated
        If Me.Text = "Login" Then
            btnSubmit.Focus()
        Else
            txtPWDConfirm.Focus()
        End If
    End Sub

    Private Sub btnSubmit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSubmit.Click
        Select Case Me.Text
            Case "Login"
                LogMeIn()
            Case "Add User", "Edit User"
                ToUpdateUsersTbl()
        End Select
    End Sub

    Private Sub AddOrEditUserEntry()
        Dim strResult As String         'The returned string data after searching record in according to the sInput
        Dim sTm As String
        Dim arrTm() As String           'The array that is converted from strResult

        btnSubmit.Enabled = True
        txtUserName.ReadOnly = False          'By default. In case it is changed in the following code
        strResult = ""
        sTm = ""
        sTm = txtUserName.Text
        If sTm = "" Then
            Exit Sub
        End If

        strResult = pSearch4Record("Users", "", "UserName", sTm, "PWD:UserID")
        If strResult <> "" Then             'Means the user is already in the database
            If MsgBox("User " & txtUserName.Text & " is already exist. Edit User?", _
                     MsgBoxStyle.YesNo, "Information") = MsgBoxResult.No Then
                txtUserName.Text = ""
                txtUserName.Focus()
                Me.Text = "Add User"
                lblFmUsersTitle.Text = "User Information"
                Exit Sub
            Else
                If txtUserName.Text.ToLower = "admin" Then
                    nbox1.Enabled = False
                Else
                    nbox1.Enabled = True
                End If
                txtUserName.ReadOnly = True     'Change to edit mode thus it can not be edited
                Me.Text = "Edit User"
                lblFmUsersTitle.Text = "Edit User Account: " & txtUserName.Text
                arrTm = Split(strResult, gFieldSeparator)
                FillMeFmUsers(arrTm)        'Fill up this form with the data
            End If
        End If
    End Sub

    Private Sub ToUpdateUsersTbl()
        Dim sCmd, sTm As String

        'The procedure of updating users is in fact adding/updating a record based on the search result of its Username
        If UserValidatedOK() = False Then           'Stop when the user entry is not valid
            Exit Sub
        End If
        sCmd = ""
        sTm = PrivateKey.PrivateKey.Encrypt(txtPWD.Text, secretKey)

        If Me.Text = "Add User" Then
            sCmd = "INSERT INTO Users([First],[Last],[UserName],[Password],[SecuLevel]) VALUES("
            sCmd = sCmd & "'" & txtFirst.Text.Replace("'", "''") & "','" & txtLast.Text.Replace("'", "''") & "','" & txtUserName.Text.Replace("'", "''") & "','"
            sCmd = sCmd & sTm & "','" & txtSecuLevel.Text & "')"
            If pInsertRecord(sCmd) Then
                MsgBox("Record Updated", MsgBoxStyle.Information, "Add User")
                btnSubmit.Enabled = False
                'Repeat setting on its value to trigger the text_changed event
                cboDB.Text = ""
                txtUserName.Text = ""
                txtPWD.Text = ""
                txtPWDConfirm.Text = ""
                txtFirst.Text = ""
                txtLast.Text = ""
            Else
                MsgBox("Error Updating Record", MsgBoxStyle.Information, "Add User")
            End If
        Else        'Edit record
            sCmd = "UPDATE Users SET "
            sCmd = sCmd & "[First]='" & txtFirst.Text.Replace("'", "''") & "',[Last]='" & txtLast.Text.Replace("'", "''") & "',[UserName]='" & txtUserName.Text.Replace("'", "''") & "',"
            sCmd = sCmd & "[Password]='" & sTm & "',[SecuLevel]='" & txtSecuLevel.Text & "'"
            sCmd = sCmd & " Where [ID] = " & txtID.Text
            If pSetAndUpdateFieldValue("Users", sCmd) Then
                MsgBox("Record Updated", MsgBoxStyle.Information, "Update User")
            Else
                MsgBox("Error Updating Record", MsgBoxStyle.Information, "Update User")
            End If
        End If
    End Sub

    Private Sub FillMeFmUsers(ByVal arrTm() As String)
        Dim i As Integer

        For i = 0 To UBound(arrTm) Step 1       'Fill the fields from the string array
            If i = 0 Then
                txtID.Text = arrTm(i)
            End If
            If i = 1 Then
                txtFirst.Text = arrTm(i)
            End If
            If i = 2 Then
                txtLast.Text = arrTm(i)
            End If
            If i = 3 Then
                txtUserName.Text = arrTm(i)
            End If
            If i = 5 Then
                txtSecuLevel.Text = arrTm(i)
            End If

        Next
    End Sub

    Private Function UserValidatedOK() As Boolean
        Dim errcnt As Integer
        errcnt = 0
        'Validation starts here for all fields
        If Me.Text = "Add User" Then
            If Not isMatchedRegExPattern(txtUserName.Text, "^[a-zA-Z0-9_-]+$") Then
                errcnt += 1
                txtUserName.BackColor = Color.Yellow
            End If
        Else        'Edit user mode
            If txtUserName.Text = "" Then
                errcnt += 1
                txtUserName.BackColor = Color.Yellow
            End If
        End If

        If txtPWD.Text = "" Then
            errcnt += 1
            txtPWD.BackColor = Color.Yellow
        End If
        If txtPWDConfirm.Text = "" Then
            errcnt += 1
            txtPWDConfirm.BackColor = Color.Yellow
        End If
        If txtPWD.Text <> txtPWDConfirm.Text Then
            errcnt += 1
            txtPWD.BackColor = Color.Yellow
            txtPWDConfirm.BackColor = Color.Yellow
        End If
        If txtFirst.Text = "" Then
            errcnt += 1
            txtFirst.BackColor = Color.Yellow
        End If
        If txtLast.Text = "" Then
            errcnt += 1
            txtLast.BackColor = Color.Yellow
        End If
        If txtSecuLevel.Text = "" Then
            errcnt += 1
            txtSecuLevel.BackColor = Color.Yellow
        End If

        If errcnt > 0 Then
            Return False
        Else
            Return True
        End If
    End Function

    Private Sub LogMeIn()
        Dim strResult, sTm As String
        Dim arrResult() As String      'The array that is converted from strResult

        strResult = ""
        sTm = ""
        gIntLoginCnt += 1
        If txtUserName.Text = "" Then       'Must have txtUserName & cboDB complete in order to login.
            txtUserName.Focus()
            Exit Sub
        End If
        If txtPWD.Text = "" Then
            txtPWD.Focus()
            Exit Sub
        End If
        If cboDB.Text = "" Then
            cboDB.Focus()
            Exit Sub
        End If

        sTm = txtUserName.Text          'in order to avoid triggering textchanged event set
        If sTm <> "" Then
            strResult = pSearch4Record("Users", "", "UserName", sTm, "PWD:UserID")
            If strResult = "" Then
                txtUserName.Focus()
            Else
                arrResult = Split(strResult, gFieldSeparator)
                If PrivateKey.PrivateKey.Decrypt(arrResult(4), secretKey) = txtPWD.Text Then     'If login successfully
                    Dim i As Integer
                    For i = 1 To 5 Step 1                               'Login successfully, store the user's data
                        gArrLoginToken(0, i) = arrResult(i)     'Use to store the global array (public token)
                    Next
                    If Not sAddOrRemoveDBStat.EndsWith("|") Then
                        Dim arrTm2() As String
                        arrTm2 = Split(sAddOrRemoveDBStat, "|")
                        If sAddOrRemoveDBStat.Contains("AddDB|") Then
                            If createNewDB(arrTm2(1)) Then
                                cboDB.Items.Add(arrTm2(1))          'Add into the drop-down list
                            End If
                        End If
                        If sAddOrRemoveDBStat.Contains("RemoveDB|") Then
                            cboDB.Items.Remove(arrTm2(1))   'Remove from the drop-down list
                        End If
                    End If
                    sTm = getWebDocument()
                    If sTm = "" Then            'Try a second time for the possible case
                        sTm = getWebDocument()
                    End If
                    If sTm <> "" Then           ' In case the user's computer has no internet access
                        updateStockProfileWithLiveQuote(sTm)
                        sQuotePriceUpdtStat = "Stock Price Updated"
                    Else
                        sQuotePriceUpdtStat = "The Stock Price Update Failed"
                    End If
                    fillOrSaveCboDbItemList("Save")
                    ProgressBar1.Value = 1
                    lblFootNote.Text = "Adding New Table. Please Wait..."
                    lblShowDate.Visible = False
                    ProgressBar1.Visible = True
                    RetrieveTblToDataSetOrToMakeOneIfNotExist()  'In case the Russell3000 is removed.
                    ProgressBar1.Visible = False
                    Me.Close()          'Close login screen
                    Exit Sub
                Else
                    txtPWD.Focus()
                End If
            End If

            Dim strMsgbox As String
            strMsgbox = "Can not login user " & txtUserName.Text & vbCrLf & "Please enter the correct login name and password and try again."
            MsgBox(strMsgbox)
        End If

        If gIntLoginCnt > 3 Then                'allow user only 3 tries
            MsgBox("Login failed")
            Me.Dispose()
            My.Forms.FmAccount.Dispose()
        End If
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub nbox1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nbox1.ValueChanged
        txtSecuLevel.Text = nbox1.Value
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        MsgBox("Login Canceled")
        Me.Dispose()
        My.Forms.FmAccount.Dispose()
    End Sub

    Private Sub txtUserName_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUserName.Validated
        If Me.Text <> "Login" Then
            AddOrEditUserEntry()
        End If
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        Dim sCmd, sTitle As String
        sCmd = ""
        sTitle = ""
        If Me.Text = "Login" Then
            sTitle = "Login Help"
            sCmd = "The login password is case sensitive. So be sure the "
            sCmd = sCmd & "CapsLock and the NumLock are in their proper state. If it is your "
            sCmd = sCmd & "first login after the installation, use the built-in account to log "
            sCmd = sCmd & "in: User Name: Admin and Password: me123. You are strongly recommended "
            sCmd = sCmd & "to change the Admin account password after your successful login. "
            sCmd = sCmd & "Your myInvestments came with a demo database to let you practice and "
            sCmd = sCmd & "get familiar with the program. You may open the DemoDB instead if you "
            sCmd = sCmd & "are new to myInvestments. You can also create new database or remove "
            sCmd = sCmd & "the link to the existing database as you wish. Adding more database is "
            sCmd = sCmd & "good for multiple users such as your family members or friends that "
            sCmd = sCmd & "share the same computer but want to maintain each individual's financial "
            sCmd = sCmd & "Database."
        Else        'Add or Edit User screen
            sTitle = "User Information Entry Help"
            sCmd = "To add a new user, you simply input a new user name (use only alpha-numeric characters) "
            sCmd = sCmd & "into the <User Name> field  and fill in other relevant fields. "
            sCmd = sCmd & "To edit an existing user, input the existing user name into the "
            sCmd = sCmd & "<User Name> field and confirm that you want to edit the user. "
            sCmd = sCmd & "The login password is case sensitive. So please pay attention to whether the "
            sCmd = sCmd & "Capslock is on or off when you are typing the password. "
            sCmd = sCmd & "Then confirm the password in the <Confirm PWD> field. "
            sCmd = sCmd & "The security level is either 5 or 10. The 10 is the highest level. "
            sCmd = sCmd & "The 5 is the lowest level in which the user can not manage the user "
            sCmd = sCmd & "accounts and the user can not edit certain fields in the application. "
            sCmd = sCmd & "Please get to the Help main menu and search for the keyword 'User Account' "
            sCmd = sCmd & "for further assistance."
        End If
        MsgBox(sCmd, MsgBoxStyle.Information, sTitle)
    End Sub

    Private Sub loopThroughPositionsTblAndGetSymbols()
        Dim sTm As String
        sTm = pLoopthroughTblReturnsSglField("Positions", "", "Symbol", "loopThroughPositionsTblAndGetSymbols")
        If sTm <> "" Then
            sTm = Replace(sTm, "|", "+")
            httpToYahooAndGetQuotes(sTm)
        End If
    End Sub

    ' This sub uses the documentText to use a string of stock symbols to go get live quotes as needed
    Private Sub httpToYahooAndGetQuotes(ByVal sSymbols As String)
        Dim sFormat As String
        Dim sTm As String = ""

        Me.WebBrowser1.Visible = False ' Yahoo
        sFormat = "&f=sl1rr7jkr5"
        '##When change the "jkr5", it also gotta change sub pAddRefLiveQuote() accordingly.
        sTm = "http://download.finance.yahoo.com/d/?s=" & sSymbols & sFormat
        'go get prices for all unique symbols retrieve from Positions - Position - P/L of Positions tbls
        Me.WebBrowser1.Navigate(sTm)
        'On navigation certain events are raised which are:
        '  Navigating event, Navigated event, ProgressChanged event, and the DocumentCompleted event.
        'the Navigating event is raised before the WebBrowser control starts a new navigation.
        'the Navigated event is raised after navigation to the new document has been set up(beg to load in).
        'which indicates the address of the document being navigated to.
        'the ProgressChanged event tracks the progress of downloading the new page(s)information from the Navigated event,
        'gets continously raised while the document loads in.
        'the DocumentCompleted event is raised when the document has completely loaded in to the WebBrowser control.
        'According to Microsoft, the DocumentCompleted event may be raised multiple times for a single document especially
        'if the document is using frames. When a document uses multiple frames there is a separate document created for each of them
        'and each of those document may raise a DocumentCompleted event when it finishes loading in.

    End Sub

    Private Function getWebDocument() As String
        Dim sTm As String
        sTm = WebBrowser1.DocumentText
        sTm = sTm.ToLower
        If sTm <> "" And sTm.Contains("<pre>") And sTm.Contains("</pre>") Then
            sTm = Mid(sTm, InStr(sTm, "<pre>") + 5)
            sTm = Strings.Left(sTm, InStr(sTm, "</pre>") - 1)
        Else
            sTm = ""
        End If
        Return sTm
    End Function

    'Parses the string of stock quotes into an array of string sQ which is sent from the Sub getWebDocument() using sending the string
    ' This sub commits the prices to the database using the current stock symbol
    Private Sub updateStockProfileWithLiveQuote(ByVal sQ As String)
        If sQ.Contains("missing symbols list") Then
            Exit Sub
        End If
        Dim arrQtLines() As String              'Used to store quote lines seperated by vbcrlf 
        Dim arrSglQuote() As String             'Used to process/breakdown a single quote line
        arrQtLines = Split(sQ, vbCrLf)
        Dim sSglQuote As String = ""            'A single quote
        Dim fIsOK As Boolean = False            'True is quote data is valid
        Dim sUpdtData As String = ""            'To be updated
        Dim sFieldData As String = ""           'record value of the current field(or attribute)
        Dim sSymCollect As String = ""          'Collection of multi-rec(sUpdtData) of the arrQtLines
        Dim isReg As Boolean                    'saved regVal for user

        isReg = gIsRegistered                   'makes regVal look like registered user while updating liveQuotes for user
        If gIsRegistered = False Then
            gIsRegistered = True
        End If

        Dim i, ii As Integer
        For i = 0 To arrQtLines.GetUpperBound(0)            'Get single quote line
            fIsOK = False                   'Reset the validation flag
            sUpdtData = ""                  'Reset the sUpdtData
            sSglQuote = arrQtLines(i)

            If sSglQuote <> "" Then
                If sSglQuote.Contains(Chr(34)) Then
                    sSglQuote = Replace(sSglQuote, Chr(34), "")     'Remove all the double quotes from sSglQuote
                End If
                If sSglQuote.Contains("n/a") Then        'There are sometimes "n/a"
                    sSglQuote = Replace(sSglQuote, "n/a", "0.00")     'Removed all the <n/a> and replace with <0.00>
                End If
                arrSglQuote = Split(sSglQuote, ",")
                If arrSglQuote.GetUpperBound(0) = 6 Then          'It is good data in arrSglQuote array
                    sUpdtData = arrSglQuote(0) & ","     'Symbol
                    For ii = 1 To arrSglQuote.GetUpperBound(0) Step 1
                        sFieldData = arrSglQuote(ii)
                        If IsNumeric(sFieldData) Then
                            sFieldData = Format(CDbl(sFieldData), "0.00")
                            sUpdtData = sUpdtData & sFieldData & ","
                            fIsOK = True
                        Else
                            fIsOK = False
                            Exit For
                        End If
                    Next ii
                    sUpdtData = sUpdtData & Now.ToShortDateString & ",1"           'The 1 = True
                    If sUpdtData.EndsWith(",") Then
                        sUpdtData = sUpdtData.TrimEnd(",")
                    End If
                Else        'Symbol might not valid such as with invalid entry
                    fIsOK = False
                End If
                If fIsOK = True Then            'Update operation will be performed only when data is validated
                    sSymCollect = sSymCollect & sUpdtData & "|"         'A multi-line formatted string used to update Profiles
                End If
            End If
        Next
        If sSymCollect.EndsWith("|") Then
            sSymCollect = sSymCollect.TrimEnd("|")
        End If
        'Now go and update the Profiles tables using the string sSymCollect
        If sSymCollect <> "" Then
            Dim sFieldType As String = "s,s,s,s,s,s,s,s,n"       'Field data type
            Dim sFieldName As String = "Symbol,CUR_Price,PE_T12,PE_Next_Yr,Fifty2_Wk_Lo,Fifty2_Wk_Hi,PEG,Last_Update,Is_Active"   'Field names
            Dim sUpdRec As String
            sUpdRec = ""
            'Multi-record in string form, separated by a spearator "|"
            sUpdRec = pUpdateRecordUsingStringFieldName("Profiles", sFieldType, sFieldName, sSymCollect, "|", ",", "MultiRow")   'Update table
        End If
        gIsRegistered = isReg                   ' Set back the user registered status
    End Sub

    Private Sub fillOrSaveCboDbItemList(ByVal sMode As String)
        Dim sFileName As String = "DBItems.cbo"
        Dim sDBItem, sTm As String
        Dim i As Integer
        sTm = ""
        sDBItem = ""
        If sMode = "Fill" Then
            cboDB.Items.Add("myInvestments")         'Mandatory DBitem
            If My.Computer.FileSystem.FileExists(sFileName) Then
                sTm = My.Computer.FileSystem.ReadAllText(sFileName)
                If sTm <> "" Then
                    cboDB.Items.AddRange(Split(sTm, "|"))
                End If
            End If
            cboDB.SelectedItem = "myInvestments"
            PreviousSelectedIndex = cboDB.SelectedIndex
        Else            'Save the cboDB.Items into a file
            For i = 1 To cboDB.Items.Count - 1 Step 1
                sDBItem = cboDB.Items.Item(i)
                If sDBItem <> "" And sDBItem <> "myInvestments" Then
                    sTm = sTm & sDBItem & "|"
                End If
            Next
            If sTm.EndsWith("|") Then
                sTm = sTm.TrimEnd("|")
            End If
            Try
                My.Computer.FileSystem.WriteAllText(sFileName, sTm, False)
                My.Computer.FileSystem.WriteAllText(gDBLocation & "userFiles\DBItems.cbo", sTm, False)
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End If
    End Sub

    Private Sub btnAddOrRemoveDB_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAddOrRemoveDB.MouseHover
        lblFootNote.Text = "Create new or remove existing database"
    End Sub

    Private Sub btnAddOrRemoveDB_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAddOrRemoveDB.MouseLeave
        lblFootNote.Text = "Ready"
    End Sub

    Private Sub cboDB_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDB.MouseHover
        lblFootNote.Text = "Select a database to open"
    End Sub

    Private Sub cboDB_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDB.SelectedValueChanged
        If cboDBFieldLocked Then            'in case it is locked, keep this field value
            cboDB.SelectedIndex = PreviousSelectedIndex
        Else
            PreviousSelectedIndex = cboDB.SelectedIndex
        End If
        If cboDB.Text = "myInvestments" Then                'the default db
            btnAddOrRemoveDB.Image = My.Resources.AddNew
            sAddOrRemoveDBStat = "AddDB|"
        Else                                                'the others are removable
            btnAddOrRemoveDB.Image = My.Resources.Remove
            sAddOrRemoveDBStat = "RemoveDB|"                'Possible values are "AddDB|" or "RemoveDB|" or "AddDB|MaryDB" or "RemoveDB|JoeDB"
        End If
        btnAddOrRemoveDB.Visible = False
    End Sub

    Private Sub cboDB_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDB.Validated
        If cboDBFieldLocked Then
            Exit Sub
        End If
        If cboDB.SelectedIndex = -1 Then        'In this case, the user typed a value that is not in the list
            MsgBox("Please select an item from the drop-down list", MsgBoxStyle.Information, "Information")
            cboDB.Text = ""     'reset its value
            Exit Sub
        Else                    'User select an item from the drop-down list
            dbName = cboDB.SelectedItem & ".MDB"
            dbName = dbName.Trim
            'Update db live quotes before moving on to fmAcc screen
            loopThroughPositionsTblAndGetSymbols()  'Hooks up to httpToYahooAndGetQuotes()
            Wait4QuoteLiveUpdate()      'Wait for the quote live update after the loopThroughPositionsTblAndGetSymbols command runs
        End If
    End Sub

    Private Function createNewDB(ByVal sNewDB As String) As Boolean
        Dim sBlank As String = gDBLocation & "blankDB.mdb"
        Dim sNew As String = gDBLocation & sNewDB & ".MDB"

        If My.Computer.FileSystem.FileExists(sBlank) Then           'Just in case user accidentally removes this file
            If My.Computer.FileSystem.FileExists(sNew) = False Then
                My.Computer.FileSystem.CopyFile(sBlank, sNew, False)                 'False = No overwrite
            End If
            Return True                             'Indicate success
        Else
            Return False                            'Indicate failure
        End If
    End Function

    Private Sub Wait4QuoteLiveUpdate()
        lblFootNote.Text = "Locating database. Please wait..."
        cboDBFieldLocked = True             'lock the field
        btnAddOrRemoveDB.Visible = False

        txtUserName.Enabled = False
        txtPWD.Enabled = False
        btnSubmit.Enabled = False
        nQuoteWaitSecond = Now.Second + 4
        If nQuoteWaitSecond > 59 Then
            nQuoteWaitSecond = nQuoteWaitSecond - 60
        End If
        Timer1.Enabled = True
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If Now.Second = nQuoteWaitSecond Then
            lblFootNote.Text = "Ready"
            txtUserName.Enabled = True          'Focus on the field
            txtPWD.Enabled = True
            btnSubmit.Enabled = True
            txtUserName.Focus()
            Timer1.Enabled = False
            cboDBFieldLocked = False
            btnAddOrRemoveDB.Visible = True
        End If
    End Sub

    Private Sub txtUserName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUserName.TextChanged
        txtUserName.BackColor = Nothing
    End Sub

    Private Sub txtPWD_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPWD.TextChanged
        txtPWD.BackColor = Nothing
    End Sub

    Private Sub txtPWDConfirm_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPWDConfirm.TextChanged
        txtPWDConfirm.BackColor = Nothing
    End Sub

    Private Sub txtFirst_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFirst.TextChanged
        txtFirst.BackColor = Nothing
    End Sub

    Private Sub txtLast_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLast.TextChanged
        txtLast.BackColor = Nothing
    End Sub

    Private Sub txtSecuLevel_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSecuLevel.TextChanged
        txtSecuLevel.BackColor = Color.White
    End Sub

    Private Sub AddOrRemoveDBRequest()
        Dim sMsg As String
        sMsg = "Note: The process will not be completed until you are successfully logged in to the database " & cboDB.SelectedItem & vbCrLf

        If sAddOrRemoveDBStat.Contains("AddDB|") Then
            sMsg = sMsg & "Please enter the new database name(e.g. MaryDB) to add:"
            sAddOrRemoveDBStat = InputBox(sMsg, "Creating New Database")
            If Not isMatchedRegExPattern(sAddOrRemoveDBStat, "^[A-Za-z0-9_]+$") Then
                MsgBox("Invalid database name.", MsgBoxStyle.Information, "Warning")
                sAddOrRemoveDBStat = "AddDB|"
            Else
                sAddOrRemoveDBStat = "AddDB|" & sAddOrRemoveDBStat
            End If
        End If

        If sAddOrRemoveDBStat.Contains("RemoveDB|") Then
            sMsg &= "Are you sure to remove the link to the database " & cboDB.SelectedItem & "?"
            If MsgBox(sMsg, MsgBoxStyle.YesNo, "Removing Database Link") = MsgBoxResult.Yes Then
                sAddOrRemoveDBStat = "RemoveDB|" & cboDB.SelectedItem
            Else
                sAddOrRemoveDBStat = "RemoveDB|"                'Possible values are "AddDB|" or "RemoveDB|" or "AddDB|MaryDB" or "RemoveDB|JoeDB"
            End If
        End If
        txtUserName.Focus()
    End Sub

    Private Sub btnAddOrRemoveDB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddOrRemoveDB.Click
        AddOrRemoveDBRequest()
    End Sub

    'Sub to add a new tbl to the system database when it does not exist yet
    Private Sub RetrieveTblToDataSetOrToMakeOneIfNotExist()
        Dim dataAdapter As OleDb.OleDbDataAdapter
        Dim ds As DataSet                           'Fill in the data adapter
        Dim sCmd, sTbl, rtCode As String            'The rtcode is run-time code
        Dim oleConn As OleDb.OleDbConnection        'OleConnection to the system database myInvSys.mdb
        Dim sCsvFileContents As String              'The string from Reading Russell3000.Csv file
        sCsvFileContents = ""
        rtCode = "AddNewTbl"
        sTbl = "Russell3000"
        ds = New DataSet
        If Not My.Computer.FileSystem.FileExists(gDBLocation & "myInvSys.mdb") Then
            MsgBox("The system database myInvSys.mdb is missing. Some functionality may not be available.")
            Exit Sub
        Else
            oleConn = New OleDb.OleDbConnection("Provider=Microsoft.Jet.OleDB.4.0; Data Source = " & gDBLocation & "myInvSys.mdb; JET OLEDB:database password = <db-password>")
            sCmd = "SELECT * FROM " & sTbl
            dataAdapter = New OleDb.OleDbDataAdapter(sCmd, oleConn)            'Use the connection to build an adapter
            Try     'Selecting "SELECT * FROM ctbl..." returns all records in the table
                dataAdapter.Fill(ds, sTbl)
                'Test data base against missing table
            Catch ex As Exception
                'When the table is not found...
                If My.Computer.FileSystem.FileExists(gDBLocation & "userFiles\Russell3000.csv") Then
                    Try
                        sCsvFileContents = My.Computer.FileSystem.ReadAllText(gDBLocation & "userFiles\Russell3000.csv")
                        Dim sTblCreation As String = "Create Table " & sTbl & _
                                    "(ID INT IDENTITY(1,1) NOT NULL primary key, " & _
                                    "Symbol varchar(10), " & _
                                    "Description varchar(60), " & _
                                    "Category varchar(25), " & _
                                    "CapSize varchar(20), " & _
                                    "Characteristic varchar(30), " & _
                                    "Type varchar(30), " & _
                                    "Beg_Yr_Price varchar(15), " & _
                                    "Cur_Price varchar(15), " & _
                                    "Sector varchar(60), " & _
                                    "Source varchar(60))"           'Create a new tbl
                        ds = sDeleteRecOrReturnDataSet(sTblCreation, sTbl, rtCode)         'Run the sql cmd to build a new table
                        Dim TmpCnt As Integer = gTransactionRecCnts         'Save current value
                        If gIsRegistered = False Then                       'User is not registered
                            If gTransactionRecCnts >= gTransactionLimit Then        'Reach limit
                                gTransactionRecCnts = gTransactionLimit - 1     'So that no limit check in the following codes
                            End If
                        End If
                        btnCancel.Enabled = False
                        btnSubmit.Enabled = False
                        fillTblRussell3000(sTbl, sCsvFileContents)      'Go to fill the new empty table
                        If gTransactionRecCnts <> TmpCnt Then
                            gTransactionRecCnts = TmpCnt
                        End If
                    Catch e As Exception
                    End Try
                Else                    'Russell3000.csv missing
                    MsgBox("A new table is needed for this version of myInvestment. However, the source file " & gDBLocation & "userFiles\Russell3000.csv is missing. The program will still function. But it is recommended that you restore the file to that directory if possible.")
                    Exit Sub
                End If
            End Try
        End If
    End Sub

    'This sub fills a newly added table from the csv file contents, one record per line
    Private Sub fillTblRussell3000(ByVal sTbl As String, ByVal sContents As String)
        Dim sCsvLnArr() As String       'Used to break down the csv file contents into individual lines
        Dim sSqlCmd, sCsvLn As String       'Holds a single line of record from Russell3000.csv file
        sSqlCmd = ""
        sCsvLn = ""
        sContents = sContents.Replace("(", "")                  'Remove the (
        sContents = sContents.Replace(")", "")                  'Remove the )
        sContents = sContents.Replace("[", "")                  'Remove the [
        sContents = sContents.Replace("]", "")                  'Remove the ]
        sContents = sContents.Replace("'", "")                  'Remove the '
        sContents = sContents.Replace(",", "','")       'Replace the , with ','

        sCsvLnArr = Split(sContents, vbCrLf)                'Break down contents to lines by vbcrlf

        Dim iLinesSinceUpdate As Integer = 0
        Dim percentage As String = "0%"
        lblFootNote.Text = "Updating Table(s). " & percentage
        'to process one line of the file's contents
        Dim i As Integer
        For i = 1 To sCsvLnArr.GetUpperBound(0) - 1 Step 1          'Line number
            With ProgressBar1
                .Minimum = 1
                .Maximum = sCsvLnArr.GetUpperBound(0) - 1            'maximum events for ProgressBar  
                If .Value < sCsvLnArr.GetUpperBound(0) - 1 Then      'stops beyond  
                    .Value += 1                                      'Updates the progressbar  
                    iLinesSinceUpdate += 1
                    If iLinesSinceUpdate = 20 Then                 'This is a performance improvement by updating the lable every 20 lines
                        percentage = Format(i / (sCsvLnArr.GetUpperBound(0) - 1), "p")
                        lblFootNote.Text = "Updating Table(s). " & percentage
                        Refresh()
                        iLinesSinceUpdate = 0
                    End If
                End If
                sCsvLn = sCsvLnArr(i)               'Final file output string line
            End With
            If sCsvLn <> "" Then
                sSqlCmd = "INSERT INTO " & sTbl & "([Symbol],[Description],[Category],[CapSize],[Characteristic],[Type],[Beg_Yr_Price],[Cur_Price],[Sector],[Source]) VALUES('" & sCsvLn & "')"
                'Contents are without the characters '(' ')' '[' ']' or "'"
                sInsertRecord(sSqlCmd)          'Build a new table by adding one new record per one line of information
            End If
        Next
    End Sub
End Class
