' Collects a user's registration details, checks the name and email fields, then stores them in
' the local Validation table and emails them. btnSend_Click drives the flow: ValidateMe gates it,
' GetRecString builds a separator-joined record in one of two layouts, SaveUserInfoToValidationTbl
' turns the first layout into an UPDATE of row 1, and PrepareToSandEmail mails the second layout
' plus the user's message over SMTP. Boxes that validation marks yellow go back to their default
' colour when their text changes.
Imports System.Net.Mail

Public Class fmValidation
    Private Sub fmValidation_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' GetRecString reads the PC serial back from this box, so any edit the user makes to it
        ' goes into both records.
        Me.txtPCsn.Text = InvestMain.pGetPCSn()
        cboDonationMethod.SelectedItem = "PayPal"
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSend.Click
        Dim strRecString As String = ""
        Dim isValidated As Boolean

        ' ValidateMe runs again inside each GetRecString call, so on this path GetRecString never
        ' returns its empty string. The row is saved before the mail is sent, and a failed send
        ' does not undo the save.
        isValidated = ValidateMe()
        If isValidated = True Then
            strRecString = GetRecString("SavingToValidatationTbl")
            'saving the User Info
            Call SaveUserInfoToValidationTbl(strRecString)

            strRecString = GetRecString("SendVrequest")
            Me.PrepareToSandEmail(strRecString)
        End If
    End Sub

    Private Sub PrepareToSandEmail(ByVal strBody As String)
        Const Subj As String = "Registration"
        Dim fromAddress As String
        Dim toAddress As String
        Dim mailObj As MailMessage
        Dim MyCredential As System.Net.NetworkCredential
        Dim SMTP As SmtpClient
        Dim fAddr As MailAddress
        Dim toAddr As MailAddress

        Try
            toAddress = "registration@mail.example"
            fromAddress = Me.txtEmailAddr.Text
            ' The user's free text goes straight after the record's trailing separator, with
            ' nothing between them.
            strBody += Me.txtMsg.Text
            mailObj = New MailMessage
            ' A malformed from-address makes the MailAddress constructor throw, and the Catch
            ' below reports it. ValidateMe has already checked the address against its pattern.
            fAddr = New MailAddress(fromAddress)
            toAddr = New MailAddress(toAddress)
            'START
            With mailObj
                .From = fAddr
                .To.Add(toAddr)
                .Subject = Subj
                .Body = strBody
            End With
            'END
            MyCredential = New System.Net.NetworkCredential("registration@mail.example", "<password>") 'This is the email account which will be used to send the email.
            SMTP = New SmtpClient()
            With SMTP 'The SMTP Client
                .Host = "smtp.googlemail.com" 'This is GMail's Host, You'll have to Google your mail client's SMTP mail host
                .Port = 587 'I think this is the GMail port since it's TLS
                ' With UseDefaultCredentials off, the explicit credential is used instead of the
                ' Windows login. EnableSsl on port 587 has the client upgrade the connection with
                ' STARTTLS.
                .UseDefaultCredentials = False
                .Credentials = MyCredential
                .EnableSsl = True
                .Send(mailObj) 'Send the built MailMessage object
            End With
            ' This line is reached only after Send returns, because any exception from it jumps to
            ' the Catch.
            MsgBox("Your registration is sussessfully sent. Thank you.")
        Catch ex As Exception
            MessageBox.Show("Error Sending Mail:" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Both layouts share seven leading tokens: two skips, then first name, last name, email, phone
    ''' and company. The table layout has 18 tokens in total, matching the 18 column names in
    ''' SaveUserInfoToValidationTbl, and has no trailing separator. The email layout ends with a
    ''' separator.
    ''' </summary>
    Private Function GetRecString(ByVal TheCaller As String) As String
        Dim strReply As String = ""
        Dim isValidated As Boolean

        isValidated = ValidateMe()
        If isValidated = False Then
            Return strReply
        End If

        Dim uFirst As String = Me.txtFirstName.Text
        Dim uLast As String = Me.txtLastName.Text
        Dim uEmail As String = Me.txtEmailAddr.Text
        Dim uPhone As String = Me.mtxtPhone.Text
        Dim uCompany As String = Me.txtCompany.Text
        Dim ComputerName As String = My.Computer.Name
        Dim PCsn As String = Me.txtPCsn.Text
        Dim InstallPath As String = My.Computer.FileSystem.CurrentDirectory

        Dim TotalPhysicalMemory As String
        Dim Memory As Double = (My.Computer.Info.TotalPhysicalMemory / 1024)
        TotalPhysicalMemory = Memory.ToString()
        Dim OsInfo As String = My.Computer.Info.OSFullName

        Dim strAllCodeStr As String = InvestMain.pGenerateValidationCode(PCsn)
        Dim strSerial As String
        ' Only the last 11 characters of the generated code are kept. A 15-character code loses
        ' its first 4, and a shorter code is used whole.
        If Len(strAllCodeStr) >= 11 Then
            strSerial = Microsoft.VisualBasic.Strings.Right(strAllCodeStr, 11)
        Else
            strSerial = strAllCodeStr
        End If

        strReply += "skip" + InvestMain.gFieldSeparator
        strReply += "skip" + InvestMain.gFieldSeparator
        strReply += uFirst + InvestMain.gFieldSeparator
        strReply += uLast + InvestMain.gFieldSeparator
        strReply += uEmail + InvestMain.gFieldSeparator
        strReply += uPhone + InvestMain.gFieldSeparator
        strReply += uCompany + InvestMain.gFieldSeparator

        Select Case TheCaller
            Case "SendVrequest"
                strReply += Now.ToShortDateString + InvestMain.gFieldSeparator 'wanted to pass the current date
                strReply += "skip" + InvestMain.gFieldSeparator
                strReply += PCsn + InvestMain.gFieldSeparator
                strReply += Me.txtVersionNum.Text + InvestMain.gFieldSeparator
                strReply += Me.txtPurchaseDt.Text + InvestMain.gFieldSeparator
                ' Value is a Decimal, so & is used to turn it into text. For example, 25 becomes
                ' "25".
                strReply += Me.nUpDnAmount.Value & InvestMain.gFieldSeparator
                strReply += Me.cboDonationMethod.Text + InvestMain.gFieldSeparator
            Case "SavingToValidatationTbl"
                strReply += "skip" + InvestMain.gFieldSeparator
                strReply += InstallPath + InvestMain.gFieldSeparator
                ' strSerial fills both SerialNum here and CustNum in the last token. The PCsn
                ' column gets a skip in this layout.
                strReply += strSerial + InvestMain.gFieldSeparator
                strReply += "skip" + InvestMain.gFieldSeparator
                strReply += ComputerName + InvestMain.gFieldSeparator
                strReply += "skip" + InvestMain.gFieldSeparator
                strReply += "skip" + InvestMain.gFieldSeparator
                strReply += "skip" + InvestMain.gFieldSeparator
                strReply += "skip" + InvestMain.gFieldSeparator
                strReply += "skip" + InvestMain.gFieldSeparator
                strReply += strSerial
        End Select

        Return strReply
    End Function

    ''' <summary>
    ''' Token i of the record is written to column i of sFields. A record with fewer than 18 tokens
    ''' makes sRecArray(i) throw. Columns whose token is "skip" are left out of the SET list, so
    ''' they keep their stored values.
    ''' </summary>
    Private Sub SaveUserInfoToValidationTbl(ByVal sRecord As String)
        Dim sFields As String
        Dim sFieldsArray() As String
        Dim sRecArray() As String

        'no need to Validated field, it will be updated from Registration
        sFields = "ID,Validated,First,Last,Email,Phone,Company,InstalledDate,InstallPath,SerialNum,ValidateDate,PcName,PCsn,TransactionLimit,ExpirationDate,isAgreementSigned,AgrmtSignedDt,CustNum"

        sFieldsArray = Split(sFields, ",")
        sRecArray = Split(sRecord, InvestMain.gFieldSeparator)

        Dim aOnePair As String = ""
        Dim strSql As String = "UPDATE Validation SET ["
        Dim i As Integer
        For i = 0 To sFieldsArray.GetUpperBound(0)
            aOnePair = sRecArray(i)
            If aOnePair <> "skip" Then
                ' Each kept pair adds "[Name]='value',[" and doubles any single quote, so O'Neil
                ' becomes O''Neil. With only First=Ann kept, the string becomes "UPDATE Validation
                ' SET [First]='Ann',[" and the two trims below reduce it to "...[First]='Ann'".
                strSql += sFieldsArray(i) + "]='" + aOnePair.Replace("'", "''") + "',["
            End If
        Next
        If strSql.EndsWith("[") Then
            strSql = strSql.TrimEnd("[")
        End If
        If strSql.EndsWith(",") Then 'if the last character is , 
            strSql = strSql.TrimEnd(",") 'trim off it, to become ]='lastvalue'
        End If

        strSql += " WHERE [ID]=1"
        Dim tempTrans As Integer
        tempTrans = InvestMain.gTransactionLimit
        ' The update is called with the limit set one above gTransactionRecCnts, and the previous
        ' limit is put back straight after the call.
        InvestMain.gTransactionLimit = InvestMain.gTransactionRecCnts + 1  'temporarily set this to update the record
        InvestMain.pSetAndUpdateFieldValue("Validation", strSql)
        InvestMain.gTransactionLimit = tempTrans
    End Sub

    ''' <summary>
    ''' Counts the fields that fail, marks each of them yellow, and returns True only when the count
    ''' is zero. It never clears the colours; the TextChanged handlers do that.
    ''' </summary>
    Private Function ValidateMe() As Boolean
        Dim FieldCnts As Integer = 0
        Dim sPattern As String = "^([\w-\.]+)@((\[[0-9]{1,3}\.[0-9]{1,3}\.[0-9]{1,3}\.)|(([\w-]+\.)+))([a-zA-Z]{2,4}|[0-9]{1,3})(\]?)$"
        If InvestMain.isMatchedRegExPattern(Me.txtEmailAddr.Text, sPattern) = False Then
            FieldCnts += 1
            Me.txtEmailAddr.BackColor = Color.Yellow
        End If
        ' Only ASCII letters are accepted, so names with spaces, hyphens, apostrophes or accents
        ' are rejected.
        If InvestMain.isMatchedRegExPattern(Me.txtFirstName.Text, "^[A-Za-z]+$") = False Then
            Me.txtFirstName.BackColor = Color.Yellow
            FieldCnts += 1
        End If
        If InvestMain.isMatchedRegExPattern(Me.txtLastName.Text, "^[A-Za-z]+$") = False Then
            Me.txtLastName.BackColor = Color.Yellow
            FieldCnts += 1
        End If
        If FieldCnts = 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    Private Sub txtFirstName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFirstName.TextChanged
        ' Color.Empty puts the control back to its default background.
        Me.txtFirstName.BackColor = Color.Empty
    End Sub

    Private Sub txtLastName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLastName.TextChanged
        Me.txtLastName.BackColor = Color.Empty
    End Sub

    Private Sub txtEmailAddr_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEmailAddr.TextChanged
        Me.txtEmailAddr.BackColor = Color.Empty
    End Sub

    Private Sub DateTimePicker1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimePicker1.ValueChanged
        ' Writing the date here also raises txtPurchaseDt's TextChanged event, which clears any
        ' yellow mark.
        Me.txtPurchaseDt.Text = Me.DateTimePicker1.Value.ToShortDateString
    End Sub

    Private Sub txtPurchaseDt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPurchaseDt.TextChanged
        Me.txtPurchaseDt.BackColor = Color.Empty
    End Sub

    Private Sub txtPurchaseDt_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPurchaseDt.Validated
        'If validated and the text box has something, let's validate it
        If Me.txtPurchaseDt.Text <> "" AndAlso IsDate(Me.txtPurchaseDt.Text) = False Then
            Me.txtPurchaseDt.BackColor = Color.Yellow
        End If
    End Sub

    Private Sub lblGoPayPal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblGoPayPal.Click
        Dim FullUrl As Object
        Dim Mystring1 As String
        ' The spinner's value is placed into the query string just before a fixed suffix, so an
        ' amount of 25 adds "25" there.
        Mystring1 = "_xclick&business=donations%40mail%2eexample&item_name=myInvestments Registration&currency_code=USD&amount=" & Me.nUpDnAmount.Value & "%2e00"
        FullUrl = "https://www.paypal.com/cgi-bin/webscr?cmd=" & Mystring1

        Dim fm As New fmIxdeTix
        ' The address box shows the base page without the query string, while the browser loads
        ' the full URL built above.
        fm.cboURLAddress.Text = "https://www.paypal.com/cgi-bin/webscr"

        fm.webIxdeTix.Navigate(FullUrl)
        fm.Show()
    End Sub

    Private Sub cboDonationMethod_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDonationMethod.Validated
        ' SelectedIndex is -1 when the typed or empty text matches no list item. The selection is
        ' then reset to "PayPal", which works only if "PayPal" is among the items.
        If Me.cboDonationMethod.SelectedIndex = -1 Then
            MsgBox("Please select an item from the drop-down list.", MsgBoxStyle.Information, "Information")
            cboDonationMethod.SelectedItem = "PayPal"
        End If
    End Sub
End Class
