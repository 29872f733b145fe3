''' <summary>
''' Entry of the validation code received for a registration request (Help, "Enter Validation
''' Code"). The code is the one pGenerateValidationCode gives for this computer's serial number;
''' it is kept in row 1 of Validation, where fillValidationInfoIntoArray finds it at the next start.
''' </summary>
Public Class fmInputValidationCode

    Private Sub fmInputValidationCode_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The serial number is shown so that the user can quote it.
        txtPCsn.Text = InvestMain.pGetPCSn()
    End Sub

    Private Sub btnSubmit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSubmit.Click
        Dim sPCSn As String
        Dim sCode As String
        Dim sFields As String
        Dim sValues As String
        Dim sResult As String

        sPCSn = InvestMain.pGetPCSn()
        sCode = txtValidationCode.Text.Trim

        ' pGenerateValidationCode needs a serial number, so an unreadable one is refused too.
        If sCode = "" OrElse sPCSn = "" OrElse sCode <> InvestMain.pGenerateValidationCode(sPCSn) Then
            txtValidationCode.BackColor = Color.Yellow
            MsgBox("The validation code is not valid for this computer.", MsgBoxStyle.Exclamation, "Enter Validation Code")
            Exit Sub
        End If

        ' "MultiRow" updates the row whose ID is the first value; this computer's serial number in
        ' PCsn is what makes the next start count as registered.
        sFields = "ID¶PCsn¶Validated¶ValidateDate"
        sValues = "1¶" & sPCSn & "¶Yes¶" & Now.ToShortDateString
        sResult = InvestMain.pUpdateRecordUsingStringFieldName("Validation", "n¶s¶s¶s", sFields, sValues, InvestMain.gRecSeparator, InvestMain.gFieldSeparator, "MultiRow")

        If sResult.Contains("Updated") Then
            MsgBox("Thank you for registering myInvestments. The registration takes effect the next time myInvestments starts.", MsgBoxStyle.Information, "Enter Validation Code")
            Me.Close()
        Else
            MsgBox(sResult, MsgBoxStyle.Exclamation, "Enter Validation Code")
        End If
    End Sub

    Private Sub txtValidationCode_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtValidationCode.TextChanged
        txtValidationCode.BackColor = Nothing
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
