' A print-settings dialog collects page header and footer lines, their font sizes and alignments,
' and grid row colors, then copies them onto FmAccount when it closes. On load, the three color
' lists are filled and every optional control is locked. Each check box handler then unlocks,
' clears or relocks its paired controls. The footer combos can overwrite their footer text with
' the user's name or today's long date. Closing the form runs ClosingForm, which joins the
' non-empty lines with a pilcrow and writes everything to FmAccount.
Imports System.Drawing.Printing

Public Class fmPrintSettings

    ''' <summary>
    ''' Built in Load from row 0, columns 1 and 2 of gArrLoginToken, joined by a space, and used in
    ''' the "Printed by" footer text.
    ''' </summary>
    Dim sUserName As String

#Region "   Form Loading   "
    ''' <summary>
    ''' Copying the settings here rather than in btnOK_Click means they are also saved when the
    ''' window is closed another way.
    ''' </summary>
    Private Sub fmPrintSettings_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Call ClosingForm()
    End Sub

    Private Sub fmPrintSettings_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' All three combos get the same list, so the fixed indexes used in chkBody and chkColHdr
        ' mean the same colors in each: 1 is Beige, 8 is CadetBlue and 12 is CornflowerBlue.
        Call fillComboBoxItemList(cboColHdrGridColor)
        Call fillComboBoxItemList(cboDataGridColorOddRow)
        Call fillComboBoxItemList(cboDataGridColorEvenRow)

        Call setAllboxesToReadOnly()

        sUserName = gArrLoginToken(0, 1) & " " & gArrLoginToken(0, 2)

    End Sub
#End Region

    ''' <summary>
    ''' The items are Color values, so SelectedItem later returns a boxed Color. Clearing first
    ''' stops the list doubling if this runs again, and index 0 preselects White.
    ''' </summary>
    Private Sub fillComboBoxItemList(ByVal Combo As ComboBox)
        Combo.Items.Clear()
        Combo.Items.Add(Color.White)
        Combo.Items.Add(Color.Beige)
        Combo.Items.Add(Color.Bisque)
        Combo.Items.Add(Color.BlanchedAlmond)
        Combo.Items.Add(Color.Blue)
        Combo.Items.Add(Color.BlueViolet)
        Combo.Items.Add(Color.Brown)
        Combo.Items.Add(Color.BurlyWood)
        Combo.Items.Add(Color.CadetBlue)
        Combo.Items.Add(Color.Chartreuse)
        Combo.Items.Add(Color.Chocolate)
        Combo.Items.Add(Color.Coral)
        Combo.Items.Add(Color.CornflowerBlue)
        Combo.Items.Add(Color.Cornsilk)
        Combo.Items.Add(Color.Crimson)
        Combo.Items.Add(Color.Cyan)
        Combo.SelectedIndex = 0
    End Sub


#Region "   Page Footer Items   "

    ''' <summary>
    ''' Only indexes 0 and 1 write a fixed text. Any other choice leaves whatever the user typed.
    ''' </summary>
    Private Sub cboPgFooter1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPgFooter1.SelectedIndexChanged

        If cboPgFooter1.SelectedIndex = 0 Then
            txtPgFooter1.Text = "Printed by: " & sUserName
        End If
        If cboPgFooter1.SelectedIndex = 1 Then
            txtPgFooter1.Text = "Print Date: " & Now.ToLongDateString
        End If


    End Sub

    ''' <summary>
    ''' Works the same way as the first footer line.
    ''' </summary>
    Private Sub cboPgFooter2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPgFooter2.SelectedIndexChanged

        If cboPgFooter2.SelectedIndex = 0 Then
            txtPgFooter2.Text = "Printed by: " & sUserName
        End If
        If cboPgFooter2.SelectedIndex = 1 Then
            txtPgFooter2.Text = "Print Date: " & Now.ToLongDateString
        End If

    End Sub


#End Region

#Region "   Check changes"

    ''' <summary>
    ''' Unchecking empties the text, and ClosingForm tests only for non-empty text, so that header
    ''' line is dropped.
    ''' </summary>
    Private Sub chkPgHdr2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPgHdr2.CheckedChanged
        If chkPgHdr2.Checked Then
            txtPgHdr2.ReadOnly = False
        Else
            txtPgHdr2.Text = ""
            txtPgHdr2.ReadOnly = True
        End If
    End Sub

    Private Sub chkPgHdr3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPgHdr3.CheckedChanged
        If chkPgHdr3.Checked Then
            txtPgHdr3.ReadOnly = False
        Else
            txtPgHdr3.Text = ""
            txtPgHdr3.ReadOnly = True
        End If
    End Sub

    ''' <summary>
    ''' The alignment and font size are shared by both footer lines, so they are locked only when
    ''' neither footer box is checked.
    ''' </summary>
    Private Sub chkPgFooter1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPgFooter1.CheckedChanged
        If chkPgFooter1.Checked Then
            txtPgFooter1.ReadOnly = False
            cboPgFooter1.Enabled = True
            cboFooterAlign.Enabled = True
            nUpDnFooterFontSize.Enabled = True
        Else
            txtPgFooter1.Text = ""
            txtPgFooter1.ReadOnly = True
            cboPgFooter1.Enabled = False
            If chkPgFooter1.Checked = False And chkPgFooter2.Checked = False Then
                cboFooterAlign.Enabled = False
                nUpDnFooterFontSize.Enabled = False
            End If

        End If
    End Sub

    Private Sub chkPgFooter2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPgFooter2.CheckedChanged
        If chkPgFooter2.Checked Then
            txtPgFooter2.ReadOnly = False
            cboPgFooter2.Enabled = True
            cboFooterAlign.Enabled = True
            nUpDnFooterFontSize.Enabled = True
        Else
            txtPgFooter2.Text = ""
            txtPgFooter2.ReadOnly = True
            cboPgFooter2.Enabled = False
            If chkPgFooter1.Checked = False And chkPgFooter2.Checked = False Then
                cboFooterAlign.Enabled = False
                nUpDnFooterFontSize.Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each check resets the rows to Beige (odd) and CadetBlue (even), replacing any earlier
    ''' choice.
    ''' </summary>
    Private Sub chkBody_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkBody.CheckedChanged
        If chkBody.Checked Then
            cboDataGridColorOddRow.Enabled = True
            cboDataGridColorEvenRow.Enabled = True
            cboDataGridColorOddRow.SelectedIndex = 1
            cboDataGridColorEvenRow.SelectedIndex = 8
        Else
            cboDataGridColorOddRow.Enabled = False
            cboDataGridColorEvenRow.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Each check resets the header row color to CornflowerBlue.
    ''' </summary>
    Private Sub chkColHdr_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkColHdr.CheckedChanged
        If chkColHdr.Checked Then
            cboColHdrGridColor.Enabled = True
            cboColHdrGridColor.SelectedIndex = 12
        Else
            cboColHdrGridColor.Enabled = False
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Sets the starting state. Alignments start at the first entry, and every optional input stays
    ''' locked until its check box is ticked. chkPgHdr1 is disabled, and ClosingForm always writes a
    ''' first header line.
    ''' </summary>
    Private Sub setAllboxesToReadOnly()
        cboFooterAlign.SelectedIndex = 0
        cboHdrAlign.SelectedIndex = 0
        txtPgFooter1.ReadOnly = True
        txtPgFooter2.ReadOnly = True
        cboFooterAlign.Enabled = False
        nUpDnFooterFontSize.Enabled = False
        chkPgHdr1.Enabled = False
        txtPgHdr2.ReadOnly = True
        txtPgHdr3.ReadOnly = True
        cboColHdrGridColor.Enabled = False
        cboDataGridColorOddRow.Enabled = False
        cboDataGridColorEvenRow.Enabled = False
        cboPgFooter1.Enabled = False
        cboPgFooter2.Enabled = False
    End Sub

    Private Sub txtPgHdr1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPgHdr1.TextChanged
        ' Nothing becomes Color.Empty, so the box falls back to its default background.
        txtPgHdr1.BackColor = Nothing
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub

    Public Sub ClosingForm()

        ' Used as the line separator. For example, headers "Sales", empty and "Q3" give
        ' "Sales¶Q3".
        Dim sEOL As Char = "¶"
        With FmAccount
            .sHdrLines = ""
            .sFtrLines = ""

            ' The first header line is never empty; a placeholder takes its place.
            If txtPgHdr1.Text <> "" Then
                .sHdrLines &= txtPgHdr1.Text
            Else
                .sHdrLines &= "Header1 line: Untitled"
            End If

            If txtPgHdr2.Text <> "" Then
                .sHdrLines &= sEOL & txtPgHdr2.Text
            End If

            If txtPgHdr3.Text <> "" Then
                .sHdrLines &= sEOL & txtPgHdr3.Text
            End If


            ' The separator is added only between two non-empty lines. If only footer 2 is filled,
            ' for example "Page", the result is just "Page", with no leading pilcrow.
            If txtPgFooter1.Text <> "" Then
                .sFtrLines = txtPgFooter1.Text
                If txtPgFooter2.Text <> "" Then .sFtrLines &= sEOL & txtPgFooter2.Text
            Else
                If txtPgFooter2.Text <> "" Then .sFtrLines &= txtPgFooter2.Text
            End If

            ' Value is a Decimal. Convert.ToInt32 rounds halves to even, so 10.5 becomes 10.
            If IsNumeric(nUpDnHdrFontSize.Value) Then
                .nHdrFontSz = Convert.ToInt32(nUpDnHdrFontSize.Value)
            End If

            ' This is copied even while the footer size control is disabled.
            If IsNumeric(nUpDnFooterFontSize.Value) Then
                .nFtrFontSz = Convert.ToInt32(nUpDnFooterFontSize.Value)
            End If

            ' An unchecked box turns the coloring off; the colors on FmAccount keep any earlier
            ' values.
            .ToColorColHdrRow = chkColHdr.Checked
            If chkColHdr.Checked Then
                .colHdrRowColor = cboColHdrGridColor.SelectedItem
            End If

            .ToColorDataGridRow = chkBody.Checked
            If chkBody.Checked Then
                .oddDataRowColor = cboDataGridColorOddRow.SelectedItem
                .EvenDataRowColor = cboDataGridColorEvenRow.SelectedItem
            End If

            ' The header alignment is always copied. The footer alignment is copied only when a
            ' footer line is enabled; otherwise FmAccount keeps its earlier value.
            .HdrAlign = cboHdrAlign.Text

            If chkPgFooter1.Checked Or chkPgFooter2.Checked Then
                .FtrAlign = cboFooterAlign.Text
            End If

        End With

    End Sub


End Class
