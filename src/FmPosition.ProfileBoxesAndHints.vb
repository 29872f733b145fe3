' Checks the position form's drop-downs and transaction date after focus leaves them, toggles the
' three transaction buttons together, and keeps the status bar text in step with mouse hover and
' leave.
Option Strict Off
Option Explicit On
Partial Public Class FmPosition
	Inherits System.Windows.Forms.Form

	Private Sub cboCharacteristic_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCharacteristic.Validated
		' A SelectedIndex of -1 means the typed text matches no list item, so the text is cleared
		' and focus is sent back until a real item is chosen.
		If cboCharacteristic.SelectedIndex = -1 Then
            MsgBox("Please select an item from the drop-down list.", MsgBoxStyle.Information, "Information")
            cboCharacteristic.Text = ""
            cboCharacteristic.Focus()
        End If
	End Sub
	
	Private Sub cboType_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboType.TextChanged
        ' Color.Empty puts the default background back, so any colour set on this box clears as
        ' soon as its text changes.
        cboType.BackColor = Color.Empty
	End Sub
	
	Private Sub cboType_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboType.Validated
		If cboType.SelectedIndex = -1 Then
            MsgBox("Please select an item from the drop-down list.", MsgBoxStyle.Information, "Information")
            cboType.Text = ""
            cboType.Focus()
        End If
	End Sub
	
	Private Sub txtTransactionDt_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTransactionDt.Validated
		' Text that IsDate cannot read as a date is marked yellow and keeps focus; nothing in this
		' handler resets the colour.
		If Not IsDate(txtTransactionDt.Text) Then
            txtTransactionDt.BackColor = Color.Yellow
            txtTransactionDt.Focus()
        End If
	End Sub
	
	Private Sub changeTransactionBtnStatus(ByVal sMode As String)
        ' Only the exact value "On" enables the buttons; any other string, empty included,
        ' disables all three.
        If sMode = "On" Then
            btnSell.Enabled = True
            btnBuyMore.Enabled = True
            btnStockSplit.Enabled = True
        Else
            btnSell.Enabled = False
            btnBuyMore.Enabled = False
            btnStockSplit.Enabled = False
        End If
	End Sub

	Private Sub txtAcctNum_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAcctNum.MouseLeave
		' Puts the status bar back to its idle text once the pointer leaves this control.
		lblStatus.Text = "Ready"
	End Sub

	Private Sub cboSymbol_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSymbol.MouseLeave
		lblStatus.Text = "Ready"
	End Sub

	Private Sub btnStockSplit_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnStockSplit.MouseHover
		lblStatus.Text = "Click to input stock split (or stock reverse split)"
	End Sub

	Private Sub btnStockSplit_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnStockSplit.MouseLeave
		lblStatus.Text = "Ready"
	End Sub
End Class
