''' <summary>
''' Shows the about box. On load it fills the license text box with the licensee's details from
''' InvestMain.gArrValidation when InvestMain.gIsRegistered is set, or with a validation prompt
''' quoting InvestMain.gTransactionLimit otherwise. The load handler also sets lblRegister's text,
''' and the click handler reads that text to decide whether to open fmValidation. Other labels open
''' fmIxdeTix at the label's address, or fmAgreement with its choices hidden.
''' </summary>
Public Class fmHelpAbout
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub ToRegister()
        'register the software
        Dim validation As New fmValidation
        ' ShowDialog blocks until validation closes; the license text is not rebuilt afterwards,
        ' so it stays as it was when the form loaded.
        validation.ShowDialog()

    End Sub

    Private Sub fmHelpAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim strText As String = ""
        Dim strCopyRight As String = "©"

        Label2.Text = "Copyright" + strCopyRight + " BRINOREL. All rights reserved."
        If InvestMain.gIsRegistered Then
            ' The name is items 2 and 3 joined, the email item 4 and the serial item 9, so
            ' gArrValidation needs at least ten items or this throws.
            Dim strName As Object = InvestMain.gArrValidation(2) & " " & InvestMain.gArrValidation(3)
            Dim strEmail As Object = InvestMain.gArrValidation(4)
            Dim strSerialNo As Object = InvestMain.gArrValidation(9)
            strText = "Licensed to:" & vbCrLf & vbTab & strName & vbCrLf & vbTab & strEmail _
                            & vbCrLf & vbTab & "Serial Number: " & strSerialNo

            ' The empty label is what makes lblRegister_Click exit early for a registered copy.
            lblRegister.Text = ""

        Else
            strText = "Your copy of myInvestments has not yet been validated. Without validation, "
            strText &= "the total transctions you can add to the database is limited to about "
            strText &= InvestMain.gTransactionLimit & " entries. Please send your validation request today."
            lblRegister.Text = "Request For Validation"
        End If

        txtLicInfo.Text = strText
    End Sub

    Private Sub lblRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblRegister.Click
        ' Any registered copy stops here because its label was emptied at load.
        If lblRegister.Text = "" Then
            Exit Sub
        End If
        If InvestMain.gIsRegistered = False Then
            ToRegister()
        Else
            MsgBox("Your copy is already registered")
        End If

    End Sub

    Private Sub lblIxdeTixSite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblIxdeTixSite.Click
        Dim fmWebBrowser As New fmIxdeTix

        ' The label's visible text serves as both the shown address and the URL navigated to.
        fmWebBrowser.cboURLAddress.Text = lblIxdeTixSite.Text
        fmWebBrowser.webIxdeTix.Navigate(lblIxdeTixSite.Text)

        fmWebBrowser.Show()
    End Sub

    Private Sub Label5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label5.Click
        Dim fmAgreement As New fmAgreement

        fmAgreement.Label1.Text = ""

        ' Accept is preselected and both choices are hidden, so the agreement is only shown for
        ' reading, with a Close button.
        fmAgreement.radAcept.Checked = True
        fmAgreement.radAcept.Visible = False
        fmAgreement.radReject.Visible = False
        fmAgreement.btnNext.Text = "Close"
        fmAgreement.ShowDialog()
    End Sub
End Class
