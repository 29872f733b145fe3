''' <summary>
''' Shows the agreement text stored in row ID 1 of TheAgreement and records whether the user accepts
''' it. If the text is empty on load, the form closes and the application exits. On Next, rejecting
''' exits the application; accepting writes ID 1, "Yes" and the current time to Validation, then
''' closes the form.
''' </summary>
Public Class fmAgreement

    Private Sub fmAgreement_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim sResult As String
        Dim sSql As String

        sSql = "Select [ID],[Agreement] From TheAgreement Where [ID]=1"
        sResult = sQueryTbl4ReturnValue(sSql, "Agreement")
        If sResult = "" Then
            MsgBox("One or more data table is missing. Operation aborted.")
            Me.Dispose()
            Application.Exit()
        End If
        txtAgreement.Text = sResult

    End Sub

    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        Dim sFields As String
        Dim sValues As String

        If radReject.Checked = True Then
            MsgBox("The agreement is not acepted. Please click 'OK' to close the application.")
            Me.Close()
            Application.Exit()
        Else
            ' When the button reads "Close", nothing is written and the form simply closes.
            If btnNext.Text <> "Close" Then
                sFields = "ID,isAgreementSigned,AgrmtSignedDt"
                ' The values line up with the type list "n,s,s": the ID as a number, then the flag
                ' and the time as strings.
                sValues = "1,Yes," & Now
                Call pUpdateRecordUsingStringFieldName("Validation", "n,s,s", sFields, sValues, "none", ",", "SingleRow")
            End If
            Me.Close()
        End If

    End Sub

    Private Sub txtAgreement_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAgreement.TextChanged
        txtAgreement.BackColor = Nothing

    End Sub
End Class
