' Supports the import form's source-file step: it picks a file, loads it into dgvMain, offers the
' grid's column names in the mapping combo boxes and checks the chosen mapping. importCSVfileToDGV
' takes the file name as a table name, fills the grid through openTextFileAsDataSet, then drops
' rows whose column 1 is empty. A QIF file is first turned into CvrtFromQIF.csv next to it by
' OpenTextFileAndLoopToEOF and ParseQIF. Both paths set PathtoTextFile to the source folder, so
' the file must be opened before that value is read. getTextFileHeaders feeds fillHdrComboboxes,
' and fieldMappingValidated then checks the result.
Imports System.IO

Partial Public Class fmImportTextToDB
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Joins every grid column name except column 0 with "|" after each one. Columns Skip, A, B
    ''' give "A|B|", so a split of the result ends with one empty item.
    ''' </summary>
    Private Function getTextFileHeaders() As String
        Dim sHeaders As String = ""

        Dim i As Integer
        For i = 1 To dgvMain.Columns().Count - 1
            Dim DGVcol As DataGridViewColumn = dgvMain.Columns(i)
            sHeaders = sHeaders & DGVcol.Name & "|"
        Next

        Return sHeaders
    End Function
    Private Sub fillHdrComboboxes(ByVal sHdr As String)
        ' Combo boxes are found by type name and reached late-bound. Each is refilled with "Not
        ' Found" at index 0 ahead of the header names, so index 0 always means the field has no
        ' source column.
        For Each gCtl In grpMatchField.Controls
            If gCtl.GetType().ToString.ToLower.Contains("combobox") Then
                gCtl.items.clear
                gCtl.Items.Add("Not Found")
                gCtl.Items.AddRange(Split(sHdr, "|"))
            End If
        Next
    End Sub
    Private Sub fillHdrComboboxesText(ByVal sHdr As String)
        ' Fills the nine combo boxes by position from a comma-separated list: item 0 goes to Date
        ' and item 8 to Commission. Items past 8 are ignored, and with fewer items the later boxes
        ' keep their text.
        Dim aData() As String = Split(sHdr, ",")
        Dim i As Integer
        For i = 0 To aData.GetLength(0) - 1
            If i = 0 Then cboDate.Text = aData(i)
            If i = 1 Then cboSymbol.Text = aData(i)
            If i = 2 Then cboDesc.Text = aData(i)
            If i = 3 Then cboType.Text = aData(i)
            If i = 4 Then cboQty.Text = aData(i)
            If i = 5 Then cboPrice.Text = aData(i)
            If i = 6 Then cboAmount.Text = aData(i)
            If i = 7 Then cboFee.Text = aData(i)
            If i = 8 Then cboCommission.Text = aData(i)
        Next

    End Sub
    Private Function fieldMappingValidated() As Boolean
        Dim n As Integer = 0
        ' First pass: any mapping combo box that is blank or has nothing selected turns yellow and
        ' counts as one error.
        For Each gCtl In grpMatchField.Controls
            If gCtl.GetType().ToString.ToLower.Contains("combobox") Then
                If gCtl.Text = "" Or gCtl.SelectedIndex = -1 Then
                    gCtl.BackColor = Color.Yellow
                    n = n + 1
                End If
            End If
        Next gCtl
        ' Second pass: a box left on "Not Found" turns red and counts. Date, Description, Type and
        ' Amount are always required. Commission is never checked here.
        If cboDate.Text = "Not Found" Then n = n + 1 : cboDate.BackColor = Color.Red
        If cboDesc.Text = "Not Found" Then n = n + 1 : cboDesc.BackColor = Color.Red
        If cboType.Text = "Not Found" Then n = n + 1 : cboType.BackColor = Color.Red
        If cboAmount.Text = "Not Found" Then n = n + 1 : cboAmount.BackColor = Color.Red

        ' Symbol, Qty, Price and Fee are needed only when the category is not "bank account" (any
        ' case), since bank rows carry no security data.
        If lblAccountCategory.Text.ToLower <> "bank account" Then
            If cboSymbol.Text = "Not Found" Then n = n + 1 : cboSymbol.BackColor = Color.Red
            If cboQty.Text = "Not Found" Then n = n + 1 : cboQty.BackColor = Color.Red
            If cboPrice.Text = "Not Found" Then n = n + 1 : cboPrice.BackColor = Color.Red
            If cboFee.Text = "Not Found" Then n = n + 1 : cboFee.BackColor = Color.Red
        End If

        If n = 0 Then
            Return True
        Else
            Return False
        End If

    End Function
    Private Function CheckIfFieldIsInTheCboHeaderList() As Integer
        Dim n As Integer = 0
        ' Returns how many of the nine boxes have no selection, so 0 means every box points at a
        ' list entry. Each unmatched box is marked yellow as it is counted.
        If cboDate.SelectedIndex = -1 Then cboDate.BackColor = Color.Yellow : n = n + 1
        If cboSymbol.SelectedIndex = -1 Then cboSymbol.BackColor = Color.Yellow : n = n + 1
        If cboDesc.SelectedIndex = -1 Then cboDesc.BackColor = Color.Yellow : n = n + 1
        If cboType.SelectedIndex = -1 Then cboType.BackColor = Color.Yellow : n = n + 1
        If cboQty.SelectedIndex = -1 Then cboQty.BackColor = Color.Yellow : n = n + 1
        If cboPrice.SelectedIndex = -1 Then cboPrice.BackColor = Color.Yellow : n = n + 1
        If cboAmount.SelectedIndex = -1 Then cboAmount.BackColor = Color.Yellow : n = n + 1
        If cboFee.SelectedIndex = -1 Then cboFee.BackColor = Color.Yellow : n = n + 1
        If cboCommission.SelectedIndex = -1 Then cboCommission.BackColor = Color.Yellow : n = n + 1
        Return n
    End Function
    Private Sub radTemplateFile_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles radTemplateFile.CheckedChanged
        ' With a template chosen, the Next button is hidden and the template path is used. Without
        ' one, Next is shown again and the template box's colour is reset.
        If radTemplateFile.Checked = True Then
            txtTemplateFile.Enabled = True
            btnOpenTemplateFile.Enabled = True
            btnNext.Visible = False
        Else
            btnOpenTemplateFile.Enabled = False
            btnNext.Visible = True
            txtTemplateFile.BackColor = Nothing
        End If

    End Sub
#Region "OpenFileDialog"
    Private Sub openTextFileDialog(ByVal oTxtBox As System.Windows.Forms.TextBox)
        Try
            With Me.OpenFileDialog1
                .CheckFileExists = True
                .CheckPathExists = True
                ' The dialog starts in the userFiles folder under gDBLocation. On Cancel the text
                ' box keeps its value, and any error goes to a message box titled with the form's
                ' caption.
                .InitialDirectory = gDBLocation & "userFiles"
                .DefaultExt = "csv"
                .DereferenceLinks = False
                .Filter = "Text Files (*.csv)|*.csv|All Files|*.*"
                .ReadOnlyChecked = False
                .ShowReadOnly = True
                .RestoreDirectory = True
                .ValidateNames = True
                .Title = "Select A File To Open"
                Try
                    If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                        oTxtBox.Text = .FileName
                    End If
                Catch ex2 As Exception
                    Throw ex2
                End Try
            End With
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub

    Public Sub savingTextFileDialog(ByVal sContentToSave As String)
        ' Saves the given text to a file the user picks in the userFiles folder. Only the file
        ' name, not the folder, must fit ^[a-zA-Z0-9_.]+$, so "my template.csv" is refused for its
        ' space and "my_template.csv" is written. An existing file is overwritten, not appended
        ' to.
        Dim sFileDir As String = myInvestments.gDBLocation & "userFiles"

        Dim sFileNameOnly As String = ""
        Try

            With SaveFileDialog1
                .DefaultExt = "csv"
                .DereferenceLinks = False
                .InitialDirectory = sFileDir
                .Filter = "TextFiles (*.csv)|*.csv|All Files|*.*"
                .RestoreDirectory = True
                .Title = "Saving file..."
                .ValidateNames = True

                Try
                    If .ShowDialog = Windows.Forms.DialogResult.OK Then
                        sFileNameOnly = IO.Path.GetFileName(.FileName)
                        If Not isMatchedRegExPattern(sFileNameOnly, "^[a-zA-Z0-9_.]+$") Then
                            MsgBox("The template file name should not contain none alphanumeric character(s). The template file is not saved.")
                        Else
                            My.Computer.FileSystem.WriteAllText(.FileName, sContentToSave, False)

                        End If
                    End If
                Catch ex2 As Exception
                    Throw ex2
                End Try
            End With
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, Me.Text)
        End Try

    End Sub

#End Region

    Private Sub importCSVfileToDGV(ByVal sFile As String, ByVal Caller As String)
        Dim sSelect As String = ""
        Dim sOpMode As String = "FillDGV"
        ' The file name after the last backslash becomes the table name: "C:\data\trades.csv"
        ' gives ndx 7, table "trades.csv" and PathtoTextFile "C:\data\". With no backslash, ndx is
        ' -1, so the whole string is the name and the path is empty.
        Dim ndx As Integer = sFile.LastIndexOfAny("\")
        Dim sTableName As String = Strings.Right(sFile, sFile.Length - ndx - 1)

        'check file name for invalid characters
        Dim iCheck As Integer = 0
        If sTableName.Contains(" ") Then iCheck = iCheck + 1
        If sTableName.Contains("-") Then iCheck = iCheck + 1
        If sTableName.Contains("{") Then iCheck = iCheck + 1
        If sTableName.Contains("}") Then iCheck = iCheck + 1
        If sTableName.Contains("[") Then iCheck = iCheck + 1
        If sTableName.Contains("]") Then iCheck = iCheck + 1
        If sTableName.Contains("'") Then iCheck = iCheck + 1
        If sTableName.Contains("&") Then iCheck = iCheck + 1
        If sTableName.Contains("$") Then iCheck = iCheck + 1
        If sTableName.Contains("%") Then iCheck = iCheck + 1
        If sTableName.Contains("#") Then iCheck = iCheck + 1
        If sTableName.Contains("@") Then iCheck = iCheck + 1
        ' The name goes inside [ ] in the select text, so any of the listed characters blocks the
        ' import and keeps Next disabled.
        If iCheck <> 0 Then
            MsgBox("The file name of the source file, '" & sTableName & "', contains illegal character(s). Please rename the file with ONLY alphanumeric characters without space and try the import again.")
            btnNext.Enabled = False
            Exit Sub
        Else
            btnNext.Enabled = True
        End If

        If sSelect = "" Then sSelect = "Select * From [" & sTableName & "]"

        PathtoTextFile = Strings.Left(sFile, ndx + 1)

        Try
            Dim DS As DataSet = openTextFileAsDataSet(sSelect, sTableName, sOpMode)
            ' The data set is expected to hold a table keyed by the same file name used in the
            ' query.
            dgvMain.DataSource = DS.Tables.Item(sTableName).DefaultView

            ' Only the "NewDataGrid" caller gets the regrouped layout; every other caller just
            ' gets columns sized to their contents.
            If Caller = "NewDataGrid" Then
                FormatDGVMain()
            Else
                dgvMain.AutoResizeColumns()
            End If
        Catch ex As Exception
            MsgBox("Error opening the source file, '" & sTableName & "'. It could be caused by illegal character(s)in the file name. Please rename the file with ONLY alphanumeric characters without space and try the import again.")
            btnNext.Enabled = False
            Exit Sub
        End Try

        ' A count of 1 or less is treated as a file that yielded no data rows.
        If dgvMain.RowCount > 1 Then
            RemoveBadDataDGVRows()
        Else
            MsgBox("It can not retrieve data from your file " & sTableName & ". Please be sure that the file format of it is suitable for import.")
        End If


    End Sub

    ''' <summary>
    ''' Lays out the regrouped grid (0 Skip, 1 TrxCode, 2 Date ... 9 Fees). The rows are imported in
    ''' grid order, and a re-sort of the bound rows would lose the Skip ticks, so sorting is off.
    ''' </summary>
    Private Sub FormatDGVMain()
        For Each col As DataGridViewColumn In dgvMain.Columns
            col.SortMode = DataGridViewColumnSortMode.NotSortable
            ' Columns from index 6 up are right-aligned, e.g. Fees at index 9.
            If col.Index >= 6 Then col.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Next
        dgvMain.AutoResizeColumns()
    End Sub

    Private Sub RemoveBadDataDGVRows()
        Dim strDataValue As String = ""

        For Each dgvR As DataGridViewRow In dgvMain.Rows
            ' Only column 1 is tested. A row is marked for removal when that cell is DBNull or an
            ' empty string, and the uncommitted new row is never marked.
            For iCol = 1 To 1
                If IsDBNull(dgvR.Cells(iCol).Value) Then
                    If dgvR.IsNewRow = False Then
                        dgvR.Selected = True
                    End If
                Else
                    strDataValue = CStr(dgvR.Cells(iCol).Value)

                    If strDataValue = "" Then
                        If dgvR.IsNewRow = False Then
                            dgvR.Selected = True
                        End If
                    End If
                End If
            Next
        Next

        ' Rows are first marked by selection and removed in a second loop, so the grid is not
        ' changed while its rows are being walked.
        For Each r As DataGridViewRow In dgvMain.SelectedRows
            dgvMain.Rows.Remove(r)
        Next
    End Sub

    Private Function OpenTextFileAndLoopToEOF(ByVal sFile As String) As Boolean
        Dim filecontents As String
        Dim sText As String = ""
        filecontents = ""

        Try
            ' Any read failure returns False before the extension is looked at.
            filecontents = My.Computer.FileSystem.ReadAllText(sFile)
        Catch ex As Exception
            Return False
        End Try

        ' The extension is the last three characters in any case. "qif" is converted; "ofx" and
        ' all other extensions return True with nothing written and PathtoTextFile left as it was.
        Select Case Strings.Right(sFile, 3).ToLower
            Case "qif"
                sText = ParseQIF(filecontents)

                If sText <> "" Then
                    Dim ndx As Integer = sFile.LastIndexOfAny("\")
                    PathtoTextFile = Strings.Left(sFile, ndx + 1)
                    Try
                        ' The converted data always goes to CvrtFromQIF.csv in the source folder,
                        ' overwriting an earlier conversion there.
                        My.Computer.FileSystem.WriteAllText(PathtoTextFile & "CvrtFromQIF.csv", sText, False)
                    Catch ex As Exception
                        MsgBox("File conversion part II - writing to disk operation failed.", MsgBoxStyle.Exclamation, "Warning")
                        Return False
                    End Try
                Else
                    Return False
                End If
            Case "ofx"

        End Select

        Return True
    End Function


#Region "start of parseQIF"

    Private Function ParseQIF(ByVal fileContents As String) As String
        ' CRLF wins when it occurs anywhere. Otherwise a lone CR beats a lone LF, because the
        ' later checks overwrite the earlier ones.
        Dim delimiter As String = vbCrLf
        If fileContents.Contains(vbLf) Then delimiter = vbLf
        If fileContents.Contains(vbCr) Then delimiter = vbCr
        If fileContents.Contains(vbCrLf) Then delimiter = vbCrLf
        Dim csvContents As String = ""

        Dim aData() As String
        aData = Split(fileContents, delimiter)
        Dim iLineCount As Integer = 0
        Dim qifLine As String = ""
        Dim bIsError As Boolean = False
        Dim qifAccountType As String = ""

        'Check that the first line of the data file is either !Type:Bank or !Type:Invst
        If Not aData(0).Contains("!Type") Then
            MsgBox("Not a valid QIF format")
            Return ""
        End If
        ' If the header names both kinds, Bank wins because its check runs last.
        If aData(0).Contains("Invst") Then qifAccountType = "Invst"
        If aData(0).Contains("Bank") Then qifAccountType = "Bank"
        If qifAccountType = "" Then
            MsgBox("Currently, only Investment and Banking data can be imported from the Quicken file mormat.", MsgBoxStyle.Information, "Information")
            Return ""
        End If

        'determine current year
        Dim current_yr As Integer = Year(Now())
        Dim year_str As String = ""
        Dim i As Integer = 0
        Dim aTx As String = ""
        Dim startIdx As Integer = 0
        Dim dcount As Integer = 0
        Dim tlen As Integer = 0

        Const kCSVFileHdr As String = "Date,Symbol,Description,Action,Qty,Price,Amount,Fees" & vbCrLf

        Dim Dte As String = ""
        Dim Desc As String = ""
        Dim Mem As String = ""   'for some csv exports
        Dim Payee As String = ""
        Dim Actn As String = ""
        Dim Qty As String = "0.00"
        Dim Price As String = "1.00"
        Dim TrAmt As String = "0.00"
        Dim Fees As String = "0.00"
        aData(0) = "^"

        For i = 0 To aData.GetLength(0) - 1
            If aData(i).Contains("^") Then startIdx = i + 1 : Exit For
        Next i

        For i = startIdx To aData.GetLength(0) - 1
            qifLine = aData(i)
            If qifLine <> "" Then
                tlen = qifLine.Length
                ' aTx is the line without its one-letter field code, which the Select below
                ' switches on.
                aTx = Strings.Right(qifLine, tlen - 1)
                Select Case Strings.Left(qifLine, 1)
                    Case "D" 'Date
                        If qifLine.Contains("'") Then
                            ' dcount counts the digits after the apostrophe. For "D1/15'24" it is
                            ' 2, so year_str is the first 2 digits of the current year followed by
                            ' "24", and the line becomes "D1/15/2024".
                            dcount = Trim(Mid(qifLine, (qifLine.LastIndexOfAny("'") + 2))).Length
                            year_str = Mid(current_yr, 1, dcount) & Strings.Right(qifLine, 4 - dcount)
                            qifLine = "D" & Mid(qifLine, 2, qifLine.IndexOf("'") - 1) & "/" & year_str
                        End If
                        ' Dte is the line without its leading "D", after any apostrophe year has
                        ' been expanded.
                        Dte = Mid(qifLine, 2, qifLine.Length - 1)

                    Case "Y" 'Security (ticker) Name (Symbol)
                        Desc = aTx

                    Case "M" 'Memo
                        Mem = aTx

                    Case "N" 'Type (Action)
                        Actn = aTx

                    Case "Q" 'Quantity
                        ' Thousands separators are removed because the numeric fields are written
                        ' unquoted; "1,250.5" would otherwise split into two CSV columns.
                        If aTx.Contains(",") Then aTx = aTx.Replace(",", "")
                        Qty = aTx

                    Case "I" ' Unit Price
                        If aTx.Contains(",") Then aTx = aTx.Replace(",", "")
                        Price = aTx

                    Case "T" 'Transaction Amount
                        If aTx.Contains(",") Then aTx = aTx.Replace(",", "")
                        TrAmt = aTx

                    Case "O" 'Commission (Fees)
                        If aTx.Contains(",") Then aTx = aTx.Replace(",", "")
                        Fees = aTx
                    Case "P" 'Payee
                        ' The payee is stored with a ": " prefix, so memo "Rent" and payee "Smith"
                        ' become "Rent: Smith" in the Description column.
                        Payee = ": " & aTx

                    Case "^"
                        ' A record is written only when its "^" line is reached, so fields after
                        ' the last "^" never reach the output. The Y value goes into the Symbol
                        ' column, and memo plus payee share the Description column; both are
                        ' quoted, so a comma in them stays inside the column.
                        csvContents = csvContents & Dte & ",""" & Desc & """,""" & Mem & Payee & """," & Actn & "," & Qty & "," & Price & "," & TrAmt & "," & Fees & vbCrLf
                        ' Every field goes back to its default after a record is written, so a
                        ' record that leaves out Q, I, T or O gets Qty 0.00, Price 1.00, Amount
                        ' 0.00 and Fees 0.00.
                        Dte = ""
                        Desc = ""
                        Mem = ""
                        Payee = ""
                        Actn = ""
                        Qty = "0.00"
                        Price = "1.00"
                        TrAmt = "0.00"
                        Fees = "0.00"

                End Select
            End If
        Next 'qifLine
        If csvContents.EndsWith(vbCrLf) Then csvContents = csvContents.Trim(vbCr)
        Return kCSVFileHdr & csvContents 'this will be a new text file for next process to the text file to be input in the dgv.
    End Function

#End Region
End Class
