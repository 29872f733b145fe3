''' <summary>
''' A Windows form that copies transaction rows from a user-named table into TransactionHist,
''' deletes them, or does both, chosen by date. Two radio buttons switch between a from/to range and
''' an older-than cutoff, and enable only the matching pickers and text boxes. Each picker writes
''' its date into its text box, which is what validation reads. On Go, validateMe turns the enabled
''' boxes into a condition on [TransactionDate] and appends it to an insert or delete statement.
''' That statement goes to pArchiveOrDeleteRecords, and the message it returns is shown to the user.
''' </summary>
Public Class fmArchiveOrDeleteRecords

    ''' <summary>
    ''' The older-than controls start disabled and stay so until radOlderThan is checked.
    ''' </summary>
    Private Sub fmArchiveOrDeleteRecords_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DateTimePicker3.Enabled = False
        txtDateOlderThan.Enabled = False
    End Sub

    Private Sub DateTimePicker1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimePicker1.ValueChanged
        ' The text box can also be typed into, so the picker only fills it and validateMe checks
        ' whatever text is there.
        txtDateFrom.Text = DateTimePicker1.Value.ToShortDateString
    End Sub
    Private Sub DateTimePicker2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimePicker2.ValueChanged
        txtDateTo.Text = DateTimePicker2.Value.ToShortDateString
    End Sub
    Private Sub DateTimePicker3_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimePicker3.ValueChanged
        txtDateOlderThan.Text = DateTimePicker3.Value.ToShortDateString
    End Sub
    Private Sub radOlderThan_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radOlderThan.CheckedChanged
        ' The handler acts only on the button being checked, so it sets all six controls itself
        ' rather than relying on radDayRange's handler.
        If radOlderThan.Checked Then
            DateTimePicker3.Enabled = True
            txtDateOlderThan.Enabled = True
            DateTimePicker1.Enabled = False
            txtDateFrom.Enabled = False
            DateTimePicker2.Enabled = False
            txtDateTo.Enabled = False
        End If
    End Sub

    Private Sub radDayRange_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radDayRange.CheckedChanged
        If radDayRange.Checked Then
            DateTimePicker3.Enabled = False
            txtDateOlderThan.Enabled = False
            DateTimePicker1.Enabled = True
            txtDateFrom.Enabled = True
            DateTimePicker2.Enabled = True
            txtDateTo.Enabled = True
        End If
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnGo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGo.Click
        Dim query As String = ""
        Dim qryArch As String = ""
        Dim qryDel As String = ""
        Dim qryResp As String = ""
        ' An empty result means a field failed validation or neither mode is checked, and then no
        ' statement runs.
        Dim qryCriteria As String = validateMe()
        Dim sourceTable As String = txtSourceTbl.Text
        If qryCriteria = "" Then
            Exit Sub
        End If

        qryArch = "Insert into TransactionHist([Symbol],[TransactionDesc],[Category],[Type],[Action],"
        qryArch = qryArch + "[TransactionDate],[Unit],[UnitPrice],[Quantity],[NetAmount],[Fee],[AcctNum],[BrokerNum],[isTaxable])"
        qryArch = qryArch + "Select [Symbol],[TransactionDesc],[Category],[Type],[Action],[TransactionDate],[Unit],"
        ' The criteria are appended directly after [TransactionDate], so each fragment from
        ' validateMe starts with a space and an operator, such as " < #date#".
        qryArch = qryArch + "[UnitPrice],[Quantity],[NetAmount],[Fee],[AcctNum],[BrokerNum],[isTaxable] From " + sourceTable + " where [TransactionDate]"

        qryDel = "Delete From " + sourceTable + " where [TransactionDate]"

        If qryCriteria <> "" Then
            ' Both the archive-only and archive-and-delete modes run the insert first; only
            ' radDeleteOnly skips it.
            If Not radDeleteOnly.Checked Then           'Archive
                query = qryArch + qryCriteria           'add criteria
                qryResp = pArchiveOrDeleteRecords(query)        'call function

                ' The delete runs only if the archive response contains "successfully", so a
                ' failed copy leaves the source rows in place.
                If radArchiveAndDelete.Checked And qryResp.Contains("successfully") Then                  'Archive and Delete
                    'check for success before deleting
                    query = qryDel + qryCriteria
                    qryResp = pArchiveOrDeleteRecords(query)        'call function
                End If
            Else
                query = qryDel + qryCriteria           'add criteria
                qryResp = pArchiveOrDeleteRecords(query)        'call function
            End If
            ' qryResp holds only the last call's message, so in archive-and-delete mode the
            ' archive message is replaced by the delete's.
            MsgBox(qryResp)
        End If

    End Sub

    ''' <summary>
    ''' Marks each bad date box yellow and counts it in errCtr, returning the criteria text or ""
    ''' when any check fails.
    ''' </summary>
    Private Function validateMe() As String
        Dim resp As String
        Dim errCtr As Integer = 0
        resp = ""
        If radDayRange.Checked Then
            If txtDateFrom.Text = "" Or Not IsDate(txtDateFrom.Text) Then
                txtDateFrom.BackColor = Color.Yellow
                errCtr = errCtr + 1
            End If
            If txtDateTo.Text = "" Or Not IsDate(txtDateTo.Text) Then
                txtDateTo.BackColor = Color.Yellow
                errCtr = errCtr + 1
            ElseIf errCtr = 0 AndAlso CDate(txtDateTo.Text) < CDate(txtDateFrom.Text) Then
                MsgBox("The <TO> date can't be earlier the the <FROM> date", vbInformation, "Date Entry")
                txtDateTo.BackColor = Color.Yellow
                errCtr = errCtr + 1
            End If
            If errCtr = 0 Then
                ' Between includes both end dates, and # marks each date as a date literal, giving
                ' " Between #From# And #To#". A date literal is read month first, whatever the
                ' culture.
                resp = " Between #" + Format(CDate(txtDateFrom.Text), "M\/d\/yyyy") + "# And #" & Format(CDate(txtDateTo.Text), "M\/d\/yyyy") & "#"
            End If
        End If

        If radOlderThan.Checked Then
            If txtDateOlderThan.Text = "" Or Not IsDate(txtDateOlderThan.Text) Then
                txtDateOlderThan.BackColor = Color.Yellow
                errCtr = errCtr + 1
            Else
                ' The < comparison is strict, so rows on the cutoff date itself are kept.
                resp = " < #" + Format(CDate(txtDateOlderThan.Text), "M\/d\/yyyy") + "#"
            End If
        End If
        Return resp
    End Function

    Private Sub txtDateFrom_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDateFrom.TextChanged
        ' Color.Empty restores the default back color and clears the yellow error mark once the
        ' user edits.
        txtDateFrom.BackColor = Color.Empty
    End Sub

    Private Sub txtDateTo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDateTo.TextChanged
        ' Clears the yellow mark on edit, as txtDateFrom does.
        txtDateTo.BackColor = Color.Empty
    End Sub

    Private Sub txtDateOlderThan_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDateOlderThan.TextChanged
        txtDateOlderThan.BackColor = Color.Empty
    End Sub

End Class
