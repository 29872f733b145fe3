Imports System.Text.RegularExpressions

Module InvestMain
    ''----------------------------------------------------------------------------------------------------
    '' For Program Validation and Registration
    Public gIsRegistered As Boolean
    Public gArrValidation() As String
    ''' <summary>
    ''' When gIsRegistered is False, pUpdateTabl, pSetAndUpdateFieldValue, pInsertRecord,
    ''' sInsertRecord and the Delete mode of pDeleteRecOrReturnDataSet and sDeleteRecOrReturnDataSet
    ''' refuse to run once gTransactionRecCnts is equal to or above this limit. This module reads
    ''' both counters but never assigns them.
    ''' </summary>
    Public gTransactionLimit As Integer
    Public gTransactionRecCnts As Integer
    ''For initial setup or create new accounts only
    Public gNewAcctMenuEnabled As Boolean
    ''' <summary>
    ''' One row of six string slots, indexes 0 to 5 in the second dimension.
    ''' </summary>
    Public gArrLoginToken(0, 5) As String
    ''' <summary>
    ''' Joins column values in pSearch4Record results and separates lot entries in
    ''' pLoopRS4MatchedPosition, so the values carried in those results must not contain this
    ''' character.
    ''' </summary>
    Public gFieldSeparator As String = "¶"
    ''' <summary>
    ''' Row separator in the strings built by pQueryTbl4ReturnValue and sQueryTbl4ReturnValue, whose
    ''' columns are joined with "|".
    ''' </summary>
    Public gRecSeparator As String = "§"
    ''' <summary>
    ''' Taken from the process's current directory when the module is first used. It ends with a
    ''' backslash so that dbName, Temp.mdb and myInvSys.mdb can be appended directly. Later changes
    ''' of the current directory do not move it.
    ''' </summary>
    Public gDBLocation As String = My.Computer.FileSystem.CurrentDirectory & "\"
    Public CanUserDeleteStockProfile As Boolean = True
    ''' <summary>
    ''' File name joined to gDBLocation in every Jet connection string and in pCompactDB. The
    ''' s-prefixed functions at the end open myInvSys.mdb instead.
    ''' </summary>
    Public dbName As String = "MyInvestments.mdb"
    Public sQuotePriceUpdtStat As String
    Public needToRefreshAccountDataDisplay As Boolean = False
    Public gInitialAcctSetupSucceed As Boolean = False
    '--------------------------------------------------------------

    Public Function pSearch4Record(ByVal strTblName As String, ByVal strSQL As String, ByVal strSearchField As String, _
                                   ByVal strSearchMe As String, ByVal strMyID As String) As String
        '---------------------------------------------------------------------------------------------------------------------------
        Dim i As Integer
        ' Returns the first row whose strSearchField equals strSearchMe as one string of column
        ' values in table order, joined by gFieldSeparator. It returns "" when no row matches, and
        ' the row count when strMyID is "RecordCntOnly". A non-empty strSQL replaces the default
        ' Select * over strTblName. On an error a message box names strMyID, and the text
        ' collected so far is returned.
        Dim sExtractFields As String = ""
        Try
            Dim cnn As New ADODB.Connection
            Dim rst As New ADODB.Recordset
            Dim strConn As String
            Dim strSQLstatement1 As String
            strConn = ""
            ' An empty strSQL reads the whole table; a non-empty one is used as is, and strTblName
            ' then plays no part.
            If strSQL = "" Then
                strSQLstatement1 = "Select * From " & strTblName
            Else
                strSQLstatement1 = strSQL
            End If
            strConn = "Provider=Microsoft.Jet.Oledb.4.0; Data Source=" & gDBLocation _
                      & dbName & "; JET OLEDB:database password = YOUR_DB_PASSWORD"
            cnn.Open(strConn)
            ' Cursor type 3 (adOpenStatic) with lock type 1 (adLockReadOnly) gives a read-only
            ' snapshot whose RecordCount is the real number of rows, which both the count mode and
            ' the MoveFirst guard rely on.
            rst.Open(strSQLstatement1, cnn, 3, 1)
            If strMyID = "RecordCntOnly" Then
                ' The Integer count goes out through the String return type, so 12 rows come back
                ' as "12", and no search is made in this mode.
                Return rst.RecordCount
            Else
                If rst.RecordCount <> 0 Then rst.MoveFirst()
                ' Find gets the criterion field='value' with embedded single quotes doubled, so
                ' O'Neil becomes 'O''Neil'. SearchDirection 1 searches forward and Start 1 begins
                ' at the first record. The field is always compared against a quoted text literal,
                ' and when nothing matches the cursor stops at EOF.
                rst.Find(strSearchField & "=" & "'" & Replace(strSearchMe, "'", "''") & "'", , 1, 1)
                If rst.EOF Then
                    Return ""
                End If
                For i = 0 To rst.Fields.Count - 1
                    sExtractFields = sExtractFields & rst.Fields(i).Value & gFieldSeparator
                Next i
                ' TrimEnd strips every trailing separator, not only the last one, so empty values
                ' in the final columns vanish too and splitting the result can give fewer parts
                ' than there are columns.
                If sExtractFields.EndsWith(gFieldSeparator) Then sExtractFields = sExtractFields.TrimEnd(gFieldSeparator)
            End If
        Catch ex As Exception
            MsgBox("pSearch4Record-" & strMyID & ": " & ex.Message)
        End Try
        Return sExtractFields
    End Function
    '---------------------------------------------------------------------------
    Public Function pLoopthroughTblReturnsSglField(ByVal strTblName As String, ByVal strSQL As String, ByVal strFieldToReturn As String, ByVal strMyID As String) As String
        '---------------------------------------------------------------------------------------------------------
        Dim rtValue, sLoopFieldValue As String    '''use to collect data from 'strFieldToReturn'
        ' Collects the distinct values of strFieldToReturn over the rows of strSQL (or all of
        ' strTblName), compared case-insensitively and kept in first-seen spelling, joined by "|".
        ' For example, rows IBM, ibm, MSFT give "IBM|MSFT". It returns "" when the query has no
        ' rows.
        sLoopFieldValue = ""
        ' Starting with "|" lets each value be tested as "|value|". A value that is only part of
        ' another, such as AA after "|AAPL|", is therefore not mistaken for a duplicate.
        rtValue = "|"
        Try
            Dim cnn As New ADODB.Connection
            Dim rst As New ADODB.Recordset
            Dim strConn As String
            Dim strSQLstatement1 As String
            strConn = "Provider=Microsoft.Jet.Oledb.4.0; Data Source=" & gDBLocation _
                      & dbName & "; JET OLEDB:database password = YOUR_DB_PASSWORD"
            If strSQL = "" Then
                strSQLstatement1 = "Select * From " & strTblName
            Else
                strSQLstatement1 = strSQL
            End If
            cnn.Open(strConn)
            rst.Open(strSQLstatement1, cnn, 3, 1)
            If rst.RecordCount = 0 Then Return ""
            rst.MoveFirst()
            While Not rst.EOF
                ' Assigning the field to a String needs a non-Null value; a Null raises an error
                ' that ends the loop in the Catch block.
                sLoopFieldValue = rst.Fields(strFieldToReturn).Value
                If Not rtValue.ToUpper.Contains("|" & sLoopFieldValue.ToUpper & "|") Then
                    rtValue = rtValue & sLoopFieldValue & "|"
                End If
                rst.MoveNext()
            End While
            ' Removes the framing pipes placed before the first value and after each value.
            If rtValue.EndsWith("|") Then rtValue = rtValue.TrimEnd("|")
            If rtValue.StartsWith("|") Then rtValue = rtValue.TrimStart("|")
        Catch ex As Exception
            MsgBox("pLoopthroughTblReturnsSglField: " & ex.Message)
        End Try
        Return rtValue
    End Function
    '-----------------------------------------------------------------------------------------------------------
    Public Function pLoopthroughTblReturnsSumOfFields(ByVal strTblName As String, ByVal strSQL As String, _
                                                      ByRef arrFieldsToSum As Array, ByVal strMyID As String) As Array
        '''' Loop through the entire table and summing fields values. '''''
        Dim i As Integer
        ' Adds the values of several columns over every row of the query onto running totals in
        ' arrFieldsToSum, a two-column array where (i,0) holds a field name and (i,1) its total.
        ' Totals build on whatever the caller put in column 1, so it should start at 0. For
        ' example, seeded with 0, Qty values 10 and 5 give (i,1)=15. The same array is returned,
        ' unchanged when there are no rows.
        Try
            Dim cnn As New ADODB.Connection
            Dim rst As New ADODB.Recordset
            Dim strConn As String
            Dim strSQLstatement1 As String
            strConn = "Provider=Microsoft.Jet.Oledb.4.0; Data Source=" & gDBLocation _
                      & dbName & "; JET OLEDB:database password = YOUR_DB_PASSWORD"
            If strSQL = "" Then
                strSQLstatement1 = "Select * From " & strTblName
            Else
                strSQLstatement1 = strSQL
            End If
            cnn.Open(strConn)
            rst.Open(strSQLstatement1, cnn, 3, 1)
            If rst.RecordCount = 0 Then Return arrFieldsToSum
            rst.MoveFirst()
            While Not rst.EOF
                For i = 0 To arrFieldsToSum.GetUpperBound(0)
                    ' Column 1 is read back and rewritten for each row, so its starting content is
                    ' the base of the sum.
                    arrFieldsToSum(i, 1) = arrFieldsToSum(i, 1) + rst.Fields(arrFieldsToSum(i, 0)).Value
                Next
                rst.MoveNext()
            End While  '''End of Loop --------------------------------------------------------------------------
            rst.Clone()
            cnn.Close()
        Catch ex As Exception
            MsgBox("pLoopthroughTblReturnsSumOfFields: " & ex.Message)
        End Try
        Return arrFieldsToSum
    End Function
    '''----------------------------------------------------------------------------------------------------------
    Public Function pLoopthroughTblAndReplaceFieldsValue(ByVal strTblName As String, ByVal strSQL As String, _
                                                      ByRef arrFieldsToChange As Array, ByVal strMyID As String) As String
        '''' Loop through the entire table and apply the arithmetic operation to numeric field values. '''''
        Dim sFdValue, sOpr, sReplaceWithValue, sSQLstatement1, sTemp, sResultValue As String
        ' Applies an arithmetic step to numeric columns of every row returned by strSQL (or all of
        ' strTblName). Each row i of arrFieldsToChange holds a field name, an operator (+, -, *, /
        ' or =) and an operand. For example, Price "10" with "*" and "1.5" stores "15.00". It
        ' returns a status sentence, or "No record in table to change." when there are no rows.
        sFdValue = ""
        sOpr = ""
        sReplaceWithValue = ""
        Dim sResult As Double = 0.0
        sResultValue = ""
        sTemp = ""
        Dim bToUpdate As Boolean = False

        Try
            Dim cnn As New ADODB.Connection
            Dim rst As New ADODB.Recordset
            Dim strConn As String
            strConn = "Provider=Microsoft.Jet.Oledb.4.0; Data Source=" & gDBLocation _
                      & dbName & "; JET OLEDB:database password = YOUR_DB_PASSWORD"
            If strSQL = "" Then
                sSQLstatement1 = "Select * From " & strTblName
            Else
                sSQLstatement1 = strSQL
            End If
            cnn.Open(strConn)
            ' Cursor 2 (adOpenDynamic) with lock 3 (adLockOptimistic) makes the recordset
            ' updatable, which the field assignments and Update below need.
            rst.Open(sSQLstatement1, cnn, 2, 3)
            If rst.RecordCount = 0 Then
                Return "No record in table to change."
            End If
            rst.MoveFirst()
            While Not rst.EOF
                For i As Integer = 0 To arrFieldsToChange.getupperbound(0)
                    sFdValue = rst.Fields(arrFieldsToChange(i, 0)).Value
                    sOpr = arrFieldsToChange(i, 1)   ''string
                    sReplaceWithValue = arrFieldsToChange(i, 2)
                    ' Both the current value and the operand must pass IsNumeric; a text field is
                    ' left as it is and does not mark the row for update.
                    If (IsNumeric(sFdValue) And IsNumeric(sReplaceWithValue)) Then '' only act on fields that are numeric
                        Select Case sOpr
                            Case "+"
                                sResult = CDbl(sFdValue) + CDbl(sReplaceWithValue)
                            Case "-"
                                sResult = CDbl(sFdValue) - CDbl(sReplaceWithValue)
                            Case "*"
                                sResult = CDbl(sFdValue) * CDbl(sReplaceWithValue)
                            Case "/"
                                sResult = CDbl(sFdValue) / CDbl(sReplaceWithValue)
                            Case "="
                                sResult = CDbl(sReplaceWithValue)
                        End Select
                        ' Every result is rounded to two decimals and written as text, so 2 / 3
                        ' stores "0.67".
                        sResultValue = Format(sResult, "0.00")
                        rst.Fields(arrFieldsToChange(i, 0)).Value = sResultValue
                        bToUpdate = True
                        ' Resetting the working values keeps one field's operand or result from
                        ' carrying into the next field of the same row.
                        sFdValue = ""
                        sOpr = ""
                        sReplaceWithValue = ""
                        sResult = 0.0
                        sResultValue = ""
                    End If
                Next
                ' Update runs once per row and only when at least one of its fields changed.
                If bToUpdate = True Then
                    rst.Update()
                    bToUpdate = False
                End If
                If Not rst.EOF Then rst.MoveNext()
            End While
            ' This status is set only after every row was processed. An error in any row goes to
            ' the Catch, with the rows before it already saved by their own Update.
            sTemp = "Talbe " & strTblName & " is updated."
        Catch ex As Exception
            sTemp = "Talbe " & strTblName & " update failed."
            MsgBox("pLoopthroughTblAndReplaceFieldsValue: " & ex.Message)
        End Try
        Return sTemp
    End Function
    '-----x----strFieldValue With ReplaceValue------------------------strFieldName----sOpr---ReplaceWithStr----------------------
    Public Function pLoopthroughTblAndModifyStringFields(ByVal strTblName As String, ByVal strSQL As String, _
                                                      ByRef arrFieldsToChange As Array, ByVal strMyID As String) As String
        '''' Modify string 'strfieldName' with the value of 'ReplaceValue in the 'strOpr' token
        Dim sFdValue, sOpr, sReplaceWithValue, sSQLstatement1, sTemp, sResultValue As String
        ' Rewrites text columns of every row returned by strSQL (or all of strTblName). Each row
        ' of arrFieldsToChange holds a field name, an operator and a value. "b&" puts the value in
        ' front, "&e" appends it, "==" replaces the field with it, and "Fx=Fy" copies the field
        ' named in column 2. For example, Desc "Apple" with "b&" and "X-" becomes "X-Apple". Other
        ' operators leave the field alone. Status and error texts are returned, not shown.
        sFdValue = ""
        sOpr = ""
        sReplaceWithValue = ""
        sResultValue = ""
        sTemp = ""
        Dim bToUpdate, bUpdateSuceeded As Boolean
        bToUpdate = False
        bUpdateSuceeded = False
        Try
            Dim cnn As New ADODB.Connection
            Dim rst As New ADODB.Recordset
            Dim strConn As String

            strConn = "Provider=Microsoft.Jet.Oledb.4.0; Data Source=" & gDBLocation _
                      & dbName & "; JET OLEDB:database password = YOUR_DB_PASSWORD"
            If strSQL = "" Then
                sSQLstatement1 = "Select * From " & strTblName
            Else
                sSQLstatement1 = strSQL
            End If
            cnn.Open(strConn)
            rst.Open(sSQLstatement1, cnn, 2, 3)
            If rst.RecordCount = 0 Then
                ' Assigning to the function name sets the return value without leaving, so the
                ' Else branch is skipped and control falls through to the end.
                pLoopthroughTblAndModifyStringFields = "No record in table to change."
            Else
                rst.MoveFirst()
                While Not rst.EOF
                    For i As Integer = 0 To arrFieldsToChange.getupperbound(0)
                        sFdValue = rst.Fields(arrFieldsToChange(i, 0)).Value
                        sOpr = arrFieldsToChange(i, 1)   ''string
                        sReplaceWithValue = arrFieldsToChange(i, 2)
                        Select Case sOpr
                            Case "b&"    ''''''''prepend the new value
                                sResultValue = sReplaceWithValue & sFdValue
                                bUpdateSuceeded = True
                            Case "&e"    ''''''''append the new value
                                sResultValue = sFdValue & sReplaceWithValue
                                bUpdateSuceeded = True
                            Case "=="  ''''''''adopt the new value
                                sResultValue = sReplaceWithValue
                                bUpdateSuceeded = True
                            Case "Fx=Fy"  ''copy value of field(y) [sReplaceWithValue] to field(x)
                                ' Here column 2 is a field name, and the copy is read from that
                                ' field of the current row. A field changed earlier in the same
                                ' loop is therefore read with its new value.
                                sResultValue = rst.Fields(arrFieldsToChange(i, 2)).Value
                                bUpdateSuceeded = True
                            Case Else
                                bUpdateSuceeded = False
                        End Select
                        ' Every Case sets bUpdateSuceeded, so it reflects only the current
                        ' operator, while bToUpdate records that at least one field of the row
                        ' changed.
                        If bUpdateSuceeded = True Then
                            rst.Fields(arrFieldsToChange(i, 0)).Value = sResultValue
                            bToUpdate = True
                        End If
                        sFdValue = ""
                        sOpr = ""
                        sReplaceWithValue = ""
                        sResultValue = ""
                    Next
                    If bToUpdate = True Then
                        rst.Update()
                        bToUpdate = False
                    End If
                    bUpdateSuceeded = False
                    If Not rst.EOF Then rst.MoveNext()
                End While
                pLoopthroughTblAndModifyStringFields = "Talbe " & strTblName & " is updated."
            End If
        Catch ex As Exception
            pLoopthroughTblAndModifyStringFields = "Talbe " & strTblName & " update failed. " & ex.Message
        End Try
    End Function
    Public Function pArchiveOrDeleteRecords(ByVal strSQL As String) As String
        ' Opens strSQL through an ADO Recordset with an updatable cursor, which executes it; no
        ' rows are read back. The result is the success sentence or "pArchiveRecords: " followed
        ' by the error message. The transaction limit is not checked here.
        pArchiveOrDeleteRecords = ""
        Try
            Dim strConn As String
            strConn = "Provider=Microsoft.Jet.Oledb.4.0; Data Source=" & gDBLocation _
                      & dbName & "; JET OLEDB:database password = YOUR_DB_PASSWORD"
            Dim cnn As New ADODB.Connection
            cnn.Open(strConn)
            Dim rst As New ADODB.Recordset
            rst.Open(strSQL, cnn, 2, 3)
            pArchiveOrDeleteRecords = "The operation competed successfully."

        Catch ex As Exception
            pArchiveOrDeleteRecords = "pArchiveRecords: " & ex.Message
        End Try

    End Function
    Public Function pUpdateTabl(ByVal strSQL As String, ByVal strTheRecord As String, ByVal strDelimiter As String, _
                                ByVal strMode As String, ByVal strCaller As String, ByVal isSilent As Boolean) As String
        ' Writes one record from a delimited string: strTheRecord is split on strDelimiter, and
        ' each trimmed piece goes to the column at the same position in the recordset opened by
        ' strSQL. With strMode "Add" a new row is appended; any other mode changes the current
        ' row, the first of strSQL's result. It returns a status sentence, the denial text or the
        ' error message.
        pUpdateTabl = ""
        Dim strReturn As String = ""
        ' Unregistered copies are refused once gTransactionRecCnts reaches gTransactionLimit,
        ' before the database is opened.
        If Not gIsRegistered Then
            If gTransactionRecCnts >= gTransactionLimit Then
                strReturn = "Update Denied. Please See <Help:About>"
                Return strReturn
            End If
        End If

        Try
            Dim cnn As New ADODB.Connection
            Dim strConn As String
            strConn = "Provider=Microsoft.Jet.Oledb.4.0; Data Source=" & gDBLocation _
                      & dbName & "; JET OLEDB:database password = YOUR_DB_PASSWORD"
            Dim rst As New ADODB.Recordset
            Dim fSplitStrFields() As String    'field values of data rec strTheRecord
            cnn.Open(strConn)
            rst.Open(strSQL, cnn, 2, 3)
            ' The empty-record check comes after the recordset is opened, so an invalid strSQL
            ' still reports its error first.
            If strTheRecord = "" Then
                pUpdateTabl = "No record to update."
                Exit Function
            End If
            Dim UpdtFldVal As String
            UpdtFldVal = ""
            ' Pieces map to columns by position, so their order must follow the column order of
            ' strSQL's result. For example, "ABC¶skip¶12.5" split on "¶" sets columns 0 and 2 and
            ' leaves column 1 as is. More pieces than columns makes Fields(i) raise an error,
            ' which is returned as the message.
            fSplitStrFields = Split(strTheRecord, strDelimiter)
            If strMode = "Add" Then rst.AddNew()
            For i As Integer = 0 To UBound(fSplitStrFields)
                UpdtFldVal = Trim(fSplitStrFields(i))
                ' The token "skip" (after trimming) leaves that column unchanged, which lets a
                ' caller set some columns by position without knowing the values of the others.
                If UpdtFldVal <> "skip" Then rst.Fields(i).Value = UpdtFldVal
            Next
            rst.Update()
            pUpdateTabl = "Record(s) Successfully Updated"
        Catch er As Exception
            pUpdateTabl = er.Message
            Exit Function
        End Try

    End Function
    Public Function pDeleteRecOrReturnDataSet(ByVal strSQL As String, ByVal strTblName As String, ByVal strOpMode As String) As DataSet
        ' Runs strSQL through an OleDbDataAdapter and returns the filled DataSet with any result
        ' under strTblName. Fill executes the statement, so in "Delete" mode a DELETE passed in
        ' strSQL takes effect this way. It returns Nothing on any error, and also, in Delete mode
        ' only, for unregistered copies past the transaction limit; callers cannot tell these two
        ' cases apart.
        pDeleteRecOrReturnDataSet = Nothing
        If strOpMode = "Delete" Then
            If Not gIsRegistered Then
                If gTransactionRecCnts >= gTransactionLimit Then
                    Return Nothing
                End If
            End If
        End If
        Try
            Dim oDs As New DataSet
            Dim cnnInvest As New OleDb.OleDbConnection("Provider=Microsoft.Jet.OleDB.4.0; Data Source = " & gDBLocation & dbName & "; JET OLEDB:database password = YOUR_DB_PASSWORD")
            Dim adpInvest = New OleDb.OleDbDataAdapter(strSQL, cnnInvest)
            Dim tblaccts As New DataTable
            ' Fill opens and closes the connection itself, which is why cnnInvest is never opened
            ' explicitly.
            adpInvest.Fill(oDs, strTblName)
            If strOpMode = "FillDGV" Then
                tblaccts.Load(oDs.Tables(strTblName).CreateDataReader)
            End If
            pDeleteRecOrReturnDataSet = oDs
        Catch e As Exception
            Return Nothing
        End Try
    End Function
    Public Function pUpdateRecordUsingStringFieldName(ByVal TblName As String, ByVal strFieldType As String, ByVal StrFieldHdrs As String, _
                                              ByVal strDataRows As String, ByVal Rowterminater As String, ByVal FieldDelim As String, _
                                              ByVal strOpMode As String) As String
        ' Builds and runs parameterized UPDATE statements from delimited text. StrFieldHdrs,
        ' strFieldType and each data row are split on FieldDelim and line up by position: index 0
        ' is the key column, and indexes from 1 are the columns to set. In multi-row mode
        ' strDataRows is first split on Rowterminater, and each row gets its own Update ... Where
        ' [key]=? statement. It returns a status sentence or the error message.
        pUpdateRecordUsingStringFieldName = ""
        Dim fdsFieldType() As String
        Dim rowArr() As String
        Dim fieldName() As String
        Dim fldValueArr() As String
        '--------------------------------------------------------------------------------------------
        Dim strFHead, strFValue As String
        Dim sSQLstatement1 As String = "Update " & TblName & " Set "
        Dim sSQLstatSetFlds As String = ""
        Dim sSQLstatConditn As String = ""
        Dim strDRows As String = strDataRows
        Dim sSQLstatementToRun As String = ""
        strFHead = ""
        strFValue = ""
        ' The type list needs an entry for every header, since the same index picks the type of
        ' each value; "n" marks a numeric column.
        fdsFieldType = Split(strFieldType, FieldDelim)
        fieldName = Split(StrFieldHdrs, FieldDelim)
        Try
            Dim oDs As New DataSet
            Dim cnnInvest As New OleDb.OleDbConnection("Provider=Microsoft.Jet.OleDB.4.0; Data Source = " & gDBLocation & dbName & "; JET OLEDB:database password = YOUR_DB_PASSWORD")
            Dim lstParamValues As New List(Of Object)
            ' SingleRow mode builds the Set list from index 1 upward but adds no Where clause. The
            ' values are therefore written to every row of TblName, and index 0 of the row is not
            ' used.
            If strOpMode = "SingleRow" Then
                fldValueArr = Split(strDRows, FieldDelim)
                For iFields As Integer = 1 To fieldName.GetUpperBound(0)
                    strFHead = fieldName(iFields)
                    strFValue = fldValueArr(iFields)
                    ' Each column becomes [name]=? with a positional placeholder. OLE DB matches
                    ' parameters by order, so lstParamValues must be filled in the same order as
                    ' the placeholders.
                    sSQLstatSetFlds = sSQLstatSetFlds & "[" & strFHead & "]=?, "
                    lstParamValues.Add(pFieldParamValue(fdsFieldType(iFields), strFValue))  ''Numeric fields or other types of fields
                Next
                sSQLstatSetFlds = sSQLstatSetFlds.Trim  ''trim the string
                ' Trim removes the final space of ", " and TrimEnd then removes the comma, so
                ' "[Price]=?, [Qty]=?, " becomes "[Price]=?, [Qty]=?".
                If sSQLstatSetFlds.EndsWith(",") Then sSQLstatSetFlds = sSQLstatSetFlds.TrimEnd(",")  ''remove trailing comma
                sSQLstatementToRun = sSQLstatement1 & sSQLstatSetFlds   ''from the replacement fields declared above

                ' Fill runs the UPDATE. No result rows come back, so only the change in the table
                ' matters.
                Dim adpInvest = New OleDb.OleDbDataAdapter(pCreateParamCommand(sSQLstatementToRun, cnnInvest, lstParamValues))
                adpInvest.Fill(oDs, TblName)
                lstParamValues.Clear()
                strFHead = ""
                strFValue = ""
                strDRows = ""
                sSQLstatSetFlds = ""  ''reset
            Else
                ' Each row element gets its own statement. A failure in one row jumps to the Catch
                ' and leaves the rows before it already updated.
                rowArr = Split(strDataRows, Rowterminater)   ''''''define the row terminater
                For irow As Integer = 0 To rowArr.GetUpperBound(0)
                    strDRows = rowArr(irow)
                    fldValueArr = Split(strDRows, FieldDelim)
                    For iFields As Integer = 1 To fieldName.GetUpperBound(0)
                        strFHead = fieldName(iFields)
                        strFValue = fldValueArr(iFields)
                        sSQLstatSetFlds = sSQLstatSetFlds & "[" & strFHead & "]=?, "
                        lstParamValues.Add(pFieldParamValue(fdsFieldType(iFields), strFValue))
                    Next
                    sSQLstatSetFlds = sSQLstatSetFlds.Trim  ''trim the string
                    If sSQLstatSetFlds.EndsWith(",") Then sSQLstatSetFlds = sSQLstatSetFlds.TrimEnd(",")  ''remove trailing comma
                    sSQLstatConditn = " Where [" & fieldName(0) & "]=?"
                    ' The key value is added last because its placeholder is last in the
                    ' statement. For example, headers "ID|Price|Qty", types "s|n|n" and row
                    ' "5|10.25|100" give Update T Set [Price]=?, [Qty]=? Where [ID]=? with
                    ' parameters 10.25, 100 and "5".
                    lstParamValues.Add(pFieldParamValue(fdsFieldType(0), fldValueArr(0)))
                    sSQLstatementToRun = sSQLstatement1 & sSQLstatSetFlds & sSQLstatConditn   ''from the replacement fields declared above

                    Dim adpInvest = New OleDb.OleDbDataAdapter(pCreateParamCommand(sSQLstatementToRun, cnnInvest, lstParamValues))
                    adpInvest.Fill(oDs, TblName)
                    ' Clearing the list and the string pieces before the next row keeps this row's
                    ' parameters and Set text out of the next statement.
                    lstParamValues.Clear()
                    strFHead = ""
                    strFValue = ""
                    strDRows = ""
                    sSQLstatSetFlds = ""  ''reset
                    sSQLstatConditn = ""
                Next
            End If
            pUpdateRecordUsingStringFieldName = "The " & TblName & " Data Table Is Updated"
        Catch ex As Exception
            pUpdateRecordUsingStringFieldName = ex.Message
        End Try
    End Function
    ''' <summary>
    ''' Turns a text value into a parameter object. Type "n" is parsed as a Double with the
    ''' invariant culture, so "1234.5" is read with a dot as the decimal separator whatever the
    ''' machine's settings, and text that is not a number throws. Any other type code passes the
    ''' text through unchanged.
    ''' </summary>
    Private Function pFieldParamValue(ByVal sFieldType As String, ByVal sValue As String) As Object
        If sFieldType = "n" Then
            Return Double.Parse(sValue, System.Globalization.CultureInfo.InvariantCulture)
        End If
        Return sValue
    End Function
    ''' <summary>
    ''' Wraps the SQL in a command on cnn and adds one parameter per list entry in list order. The
    ''' name "?" is only a label, since OLE DB parameters are bound by position.
    ''' </summary>
    Private Function pCreateParamCommand(ByVal sSQL As String, ByVal cnn As OleDb.OleDbConnection, ByVal lstValues As List(Of Object)) As OleDb.OleDbCommand
        Dim cmd As New OleDb.OleDbCommand(sSQL, cnn)
        For Each oValue As Object In lstValues
            cmd.Parameters.AddWithValue("?", oValue)
        Next
        Return cmd
    End Function
    '''--------------------------------------------------------------------------------------------------------------------
    Public Function pGetPCSn() As String

        ' Reads the IdentifyingNumber of Win32_ComputerSystemProduct over WMI on the local machine
        ' ("."), returning "" when the namespace cannot be reached. If the query yields several
        ' instances, the last value wins. Errors while enumerating are swallowed, and the value
        ' read so far is returned.
        Dim connection As New System.Management.ConnectionOptions()
        Dim scope As System.Management.ManagementScope
        Dim query As System.Management.ObjectQuery
        Dim searcher As System.Management.ManagementObjectSearcher
        Dim m As System.Management.ManagementObject
        Dim computer As String = "."
        Dim wmiPath As String = "\\" + computer + "\root\cimv2"
        scope = New System.Management.ManagementScope(wmiPath, Nothing)
        Dim wmiQuery As String = "Select * from Win32_ComputerSystemProduct"
        query = New System.Management.WqlObjectQuery(wmiQuery)
        searcher = New System.Management.ManagementObjectSearcher(scope, query)
        Dim sData As String
        sData = ""
        Try
            scope.Connect()
        Catch er As Exception
            Return ""
        End Try
        Try
            For Each m In searcher.Get()
                sData = m.Item("IdentifyingNumber").ToString
            Next
        Catch ex As Exception

        End Try
        Return sData
    End Function
    Public Function pGenerateValidationCode(ByVal PCsn As String) As String
        ''-----Pseudo Code.
        'String PCsn = function return value
        'get the length of the PC sn
        'a for loop
        'get the ascii code of each char while looping through PCsn
        'Inflate rtValue with ascii value (as string)
        Dim charAt As Char
        ' Builds a code from a serial string. The character codes of its characters are written
        ' one after another as decimal digits, the first and last digit are dropped, and the
        ' trimmed length is put in front with a hyphen. For example, "AB1" gives codes 65, 66 and
        ' 49, so "656649", then "5664", and finally "3-5664".
        Dim lenPCSn As Integer
        Dim sValidationCode As String = ""
        lenPCSn = 0
        If PCsn <> "" Then
            lenPCSn = Len(Trim(PCsn))
            For i As Integer = 1 To lenPCSn
                charAt = Mid(PCsn, i, 1)
                sValidationCode = sValidationCode & Asc(charAt)
            Next
        End If
        ' PCsn must not be empty: the code would stay "", and Right with a length of -1 raises an
        ' error.
        sValidationCode = Right(sValidationCode, (Len(sValidationCode) - 1))  ''drop the first digit
        sValidationCode = Left(sValidationCode, (Len(sValidationCode) - 1))  ''drop the last digit
        sValidationCode = lenPCSn & "-" & sValidationCode
        Return sValidationCode
    End Function
    Public Function pCompactDB() As String
        ' Compacts the database with DAO into Temp.mdb beside it, using the same password. It then
        ' copies the compacted file over the original and deletes the temporary one. It returns
        ' the success sentence, also when no database file exists, or the error message.
        pCompactDB = ""
        Try
            Dim sDbFile As String
            Dim sTempDb As String
            sDbFile = gDBLocation & dbName
            sTempDb = gDBLocation & "Temp.mdb"
            If My.Computer.FileSystem.FileExists(sDbFile) Then  '''file found
                Dim daoEngine As New DAO.DBEngine
                daoEngine.CompactDatabase(sDbFile, sTempDb, , , ";pwd=YOUR_DB_PASSWORD")
            End If
            ' The original is overwritten only when a compacted file exists. The temporary file is
            ' removed only after the copy succeeded, so a failed copy leaves Temp.mdb in place.
            If My.Computer.FileSystem.FileExists(sTempDb) Then
                My.Computer.FileSystem.CopyFile(sTempDb, sDbFile, True)
                My.Computer.FileSystem.DeleteFile(sTempDb)
            End If
            pCompactDB = "The Database Compacted Successfully."
        Catch exc As Exception
            pCompactDB = exc.Message
        End Try

    End Function
    ''' <summary>
    ''' One value as a CSV field: empty for DBNull, in double quotes (inner ones doubled) when it
    ''' holds a comma, a quote or a line break, so that it stays one field of its row.
    ''' </summary>
    Public Function CsvField(ByVal oValue As Object) As String
        Dim sValue As String = ""
        If Not (oValue Is Nothing OrElse IsDBNull(oValue)) Then sValue = CStr(oValue)
        ' For example, the value a"b,c becomes "a""b,c" with the surrounding quotes, while 12.5 is
        ' returned without quotes.
        If sValue.IndexOfAny({","c, """"c, ControlChars.Cr, ControlChars.Lf}) >= 0 Then sValue = """" & sValue.Replace("""", """""") & """"
        Return sValue
    End Function
    ''' <summary>
    ''' True when sRegExPattern matches anywhere in theTestString, unless the pattern is anchored
    ''' with ^ and $. An invalid pattern raises ArgumentException to the caller.
    ''' </summary>
    Public Function isMatchedRegExPattern(ByVal theTestString As String, ByVal sRegExPattern As String) As Boolean
        Return Regex.IsMatch(theTestString, sRegExPattern)
    End Function
    ''' <summary>
    ''' Matches a sale of nShares against the lots returned by strSQL, in the order the query gives
    ''' them. It takes whole lots until the remainder fits inside one lot. Each lot used yields
    ''' "seq|shares taken|remaining balance|Delete or Update|lot fields", and entries are joined by
    ''' gFieldSeparator. For example, selling 150 from lots of 100 and 80 gives
    ''' "1|100|0|Delete|…¶2|50|30|Update|…". It returns "Insufficient holdings" when the lots run
    ''' out and "No match record found" when there are no rows.
    ''' </summary>
    Public Function pLoopRS4MatchedPosition(ByVal strSQL As String, ByRef nShares As Double, ByVal strMyID As String) As String
        Dim sLotRecord As String
        Dim dLotShares, dBalance As Double
        Dim dOriStk2Sell As Double = nShares
        dBalance = 0.0
        Dim dOriBal As Double = nShares
        Dim dAccuSharesToSold As Double = nShares
        Dim dNewBalance As Double = nShares
        dLotShares = 0.0
        Dim sResult, sTemp As String
        Dim iLooper As Integer
        sResult = ""
        sTemp = ""
        iLooper = 0
        Try
            Dim cnn As New ADODB.Connection
            Dim rst As New ADODB.Recordset
            Dim strConn As String
            strConn = "Provider=Microsoft.Jet.Oledb.4.0; Data Source=" & gDBLocation _
                      & dbName & "; JET OLEDB:database password = YOUR_DB_PASSWORD"

            cnn.Open(strConn)
            rst.Open(strSQL, cnn, 3, 1)
            If rst.RecordCount = 0 Then
                Return "No match record found"
            End If
            rst.MoveFirst()
            While Not rst.EOF
                dLotShares = rst.Fields("Balance").Value
                ' The lot part of every result carries ID, Balance, Purchase_Price, DatePurchased,
                ' PositionType, U_Price4BuyBack and Quote_price in that order, joined by "|". A
                ' caller splitting on "|" finds them after the first four parts.
                sLotRecord = rst.Fields("ID").Value & "|" & rst.Fields("Balance").Value & "|" & _
                rst.Fields("Purchase_Price").Value & "|" & rst.Fields("DatePurchased").Value & "|" & _
                rst.Fields("PositionType").Value & "|" & rst.Fields("U_Price4BuyBack").Value & "|" & rst.Fields("Quote_price").Value
                ' This mode reads only the first row and returns Purchased_QTY, nShares, the lot
                ' balance plus nShares, Desc and the lot fields; no matching is done. For example,
                ' a balance of 40 with nShares 10 gives a new balance of 50.
                If strMyID = "RetrieveSingleRecordOnly" Then
                    dNewBalance = dLotShares + nShares
                    sResult = rst.Fields("Purchased_QTY").Value & "|" & nShares & "|" & dNewBalance & "|" & rst.Fields("Desc").Value & "|" & sLotRecord
                    Return sResult
                End If
                ' A lot whose balance equals the full order is returned alone as a complete Delete
                ' entry.
                If dLotShares = dOriStk2Sell Then  ' exactly 1 record
                    sResult = "1|" & dLotShares & "|0|Delete|" & sLotRecord
                    Return sResult
                End If
                '' a position may contain multiple buys whose total is needed to cover the shares to be sold
                iLooper = iLooper + 1
                ' dOriBal keeps the shares still to sell before this lot is subtracted. It becomes
                ' the shares taken when this lot covers the remainder only in part.
                dOriBal = dAccuSharesToSold
                dAccuSharesToSold = dAccuSharesToSold - dLotShares
                ' The sign of the remainder decides the lot's fate: zero closes the order with
                ' this lot, positive uses the lot up and continues, and negative sells only part
                ' of it. Comparisons are exact Double equality, so fractional share counts must
                ' add up exactly to reach the zero case.
                Select Case dAccuSharesToSold
                    Case 0   ''Holdings = shares to sell
                        If iLooper > 1 Then
                            sResult = sResult & iLooper & "|" & dLotShares & "|0|Delete|" & sLotRecord
                            Return sResult
                        End If
                    Case Is > 0   ''this position is used up, more shares remain to be sold
                        ' More lots must remain to cover the rest. On the last lot with shares
                        ' still unsold, the collected entries are dropped and only the shortage
                        ' text is returned.
                        If iLooper < rst.RecordCount Then
                            sResult = sResult & iLooper & "|" & dLotShares & "|0|Delete|" & sLotRecord & gFieldSeparator
                        Else
                            sResult = "Insufficient holdings"
                            Return sResult
                        End If
                    Case Is < 0    ''partial sale of this position
                        ' Remaining balance of the partly sold lot: 80 held with 50 still to sell
                        ' leaves 30.
                        dBalance = dLotShares - dOriBal
                        sResult = sResult & iLooper & "|" & dOriBal & "|" & dBalance & "|Update|" & sLotRecord   ''update last record
                        Return sResult
                End Select
                rst.MoveNext()
            End While
        Catch ex As Exception
            MsgBox("pLoopRS4MatchingPositionSold: " & ex.Message)
        End Try
        Return sResult
    End Function
    Public Function pSetAndUpdateFieldValue(ByVal TblName As String, ByVal strSQL As String) As Boolean
        ' Runs strSQL through OleDbDataAdapter.Fill and returns True when it completes.
        ' Unregistered copies past the transaction limit are refused with a message, and any error
        ' shows a message box and returns False.
        If Not gIsRegistered Then
            If gTransactionRecCnts >= gTransactionLimit Then
                MsgBox("Update Denied. Please See <Help:About>", MsgBoxStyle.Information, "Information")
                Return False
            End If
        End If
        Try
            Dim oDs As New DataSet
            Dim cnn As New OleDb.OleDbConnection("Provider=Microsoft.Jet.OleDB.4.0; Data Source = " & gDBLocation & dbName & "; JET OLEDB:database password = YOUR_DB_PASSWORD")
            Dim adpInvest = New OleDb.OleDbDataAdapter(strSQL, cnn)
            adpInvest.Fill(oDs, TblName)
            Return True
        Catch e As Exception
            MsgBox("Error Updating Table: " & TblName & " - " & e.Message)
            Return False
        End Try
    End Function
    Public Function pInsertRecord(ByVal strSQL As String) As Boolean
        ' Executes strSQL directly with ADO Connection.Execute and returns True on success.
        ' Unregistered copies past the transaction limit are refused with a message, and errors
        ' are shown in full, including their stack trace, before False is returned.
        If Not gIsRegistered Then
            If gTransactionRecCnts >= gTransactionLimit Then
                MsgBox("Update Denied. Please See <Help:About>", MsgBoxStyle.Information, "Information")
                Return False
            End If
        End If
        Dim cnn As New ADODB.Connection
        Dim rst As New ADODB.Recordset
        Dim strConn As String
        Dim strMsg As String = ""
        Try
            strConn = "Provider=Microsoft.Jet.Oledb.4.0; Data Source=" & gDBLocation _
                       & dbName & "; JET OLEDB:database password = YOUR_DB_PASSWORD"
            cnn.Open(strConn)
            rst = cnn.Execute(strSQL)
            cnn.Close()
            Return True
        Catch Ex As Exception
            MsgBox(Ex.ToString)
            Return False
        End Try
    End Function
    Public Function pQueryTbl4ReturnValue(ByVal strSQL As String, ByVal strFields As String) As String
        '----------------------------------------------------------------------------------------------------------
        Dim sFdValues, TokenizeFlds() As String
        ' strFields names the columns to read, separated by "|". Each row's values are joined with
        ' "|" and rows with gRecSeparator, so "Symbol|Qty" over rows (IBM, 10) and (MSFT, 5) gives
        ' "IBM|10§MSFT|5". It returns "" when no rows match; on an error a message box is shown
        ' and the text built so far is returned.
        TokenizeFlds = Split(strFields, "|")
        Dim strFieldToReturn As String = ""
        Dim rtValue As String = ""
        Try
            Dim cnn As New ADODB.Connection
            Dim rst As New ADODB.Recordset
            Dim strConn As String
            strConn = "Provider=Microsoft.Jet.Oledb.4.0; Data Source=" & gDBLocation _
                      & dbName & "; JET OLEDB:database password = YOUR_DB_PASSWORD"
            cnn.Open(strConn)
            rst.Open(strSQL, cnn, 2, 3)
            If rst.RecordCount = 0 Then
                pQueryTbl4ReturnValue = ""
            Else
                While Not rst.EOF
                    For i As Integer = 0 To TokenizeFlds.GetLength(0) - 1
                        strFieldToReturn = TokenizeFlds(i)
                        rtValue = rtValue & rst.Fields(strFieldToReturn).Value & "|"
                    Next
                    ' TrimEnd removes all trailing pipes, so an empty value in the last requested
                    ' column leaves that row with fewer parts.
                    If rtValue.EndsWith("|") Then rtValue = rtValue.TrimEnd("|")  ''remove trailing "|"
                    rtValue = rtValue & gRecSeparator
                    rst.MoveNext()
                End While
                If rtValue.EndsWith(gRecSeparator) Then rtValue = rtValue.TrimEnd(gRecSeparator)  ''remove trailing record separator
                pQueryTbl4ReturnValue = rtValue
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Return rtValue
    End Function
    ''''--------------------------------------------------------------------------------------------------------------------
    'Call pConstructSQLstr() argument list: tablefields, valuesTypes, valuesToUpdate, Target table, delimiter, mode
    ''only string parsed will be correctly updated, Dates need format 4/20/1970. time need format 1:01:01
    '-------------------Construct SQLs-----------------------------------------------------------------
    Public Function pConstructSQLstr(ByVal sTblField As String, ByVal sValueType As String, ByVal sFldValue As String, ByVal sTbl As String, _
                                             ByVal ValueFldSeparator As String, ByVal UpdtMode As String) As String
        ''parameters: Field names, field Types, value to be updated or inserted, Target the data table to be updated, delimiter to tokenize the target value
        If sFldValue.Contains("'") Then
            ' All single quotes are deleted rather than escaped, so O'Neil is stored as ONeil.
            sFldValue = sFldValue.Replace("'", "")   ''get rid of any single quote which wont be able to be posted into the backend.
        End If
        ' Builds an INSERT or UPDATE statement as plain text. sTblField and sValueType are comma
        ' lists that line up by position; each type entry is the text written on both sides of the
        ' value, such as ' or nothing. Values come from sFldValue split on ValueFldSeparator. For
        ' example, fields "Symbol,Qty", types "'," and values "IBM|10" with "|" in mode "Insert
        ' Record" give INSERT INTO Stocks([Symbol],[Qty]) Values('IBM',10). Any other mode builds
        ' Update ... Set with no Where clause.
        Dim arrFieldNames(), arrQuotes(), arrValues() As String
        Dim sConstructedSQL As String = ""
        arrFieldNames = Split(sTblField, ",")
        arrQuotes = Split(sValueType, ",")  ''field types: the quote written around each value
        arrValues = Split(sFldValue, ValueFldSeparator)
        Dim sFields As String = ""
        Dim sValues As String = ""

        If UpdtMode = "Insert Record" Then
            sConstructedSQL = "INSERT INTO " & sTbl & "(["
            For i As Integer = 0 To arrFieldNames.GetUpperBound(0)
                sFields = sFields & arrFieldNames(i) & "],["
                sValues = sValues & arrQuotes(i) & arrValues(i) & arrQuotes(i) & ","
            Next
            ' The loop leaves "],[" at the end. Trimming "[" and then "," closes the field list as
            ' [Symbol],[Qty].
            If sFields.EndsWith("[") Then sFields = sFields.TrimEnd("[")
            If sFields.EndsWith(",") Then sFields = sFields.TrimEnd(",")
            If sValues.EndsWith(",") Then sValues = sValues.TrimEnd(",")
            sConstructedSQL = sConstructedSQL & sFields & ") Values(" & sValues & ")"

        Else  ''Update Mode

            sConstructedSQL = "Update " & sTbl & " Set ["
            For i As Integer = 0 To arrFieldNames.GetUpperBound(0)
                sConstructedSQL = sConstructedSQL & arrFieldNames(i) & "]=" & arrQuotes(i) & arrValues(i) & arrQuotes(i) & ",["
            Next
        End If
        ' The same trims end the Update text, so "Set [Qty]=10,[" becomes "Set [Qty]=10". Insert
        ' text ends with ")" and is left unchanged.
        If sConstructedSQL.EndsWith("[") Then sConstructedSQL = sConstructedSQL.TrimEnd("[")
        If sConstructedSQL.EndsWith(",") Then sConstructedSQL = sConstructedSQL.TrimEnd(",")
        ' Every "!" is removed from the whole statement, including field names and values.
        If sConstructedSQL.Contains("!") Then sConstructedSQL = sConstructedSQL.Replace("!", "")
        Return sConstructedSQL
    End Function

    Public Function sDeleteRecOrReturnDataSet(ByVal strSQL As String, ByVal strTblName As String, ByVal strOpMode As String) As DataSet
        ' Works like pDeleteRecOrReturnDataSet, but the connection targets myInvSys.mdb in
        ' gDBLocation instead of dbName.
        If strOpMode = "Delete" Then
            If Not gIsRegistered Then
                If gTransactionRecCnts >= gTransactionLimit Then
                    Return Nothing
                End If
            End If
        End If
        Try
            Dim oDs As New DataSet
            Dim cnnInvest As New OleDb.OleDbConnection("Provider=Microsoft.Jet.OleDB.4.0; Data Source = " & gDBLocation & "myInvSys.mdb; JET OLEDB:database password = YOUR_DB_PASSWORD")
            Dim adpInvest = New OleDb.OleDbDataAdapter(strSQL, cnnInvest)
            Dim tblaccts As New DataTable
            adpInvest.Fill(oDs, strTblName)
            If strOpMode = "FillDGV" Then
                tblaccts.Load(oDs.Tables(strTblName).CreateDataReader)
            End If
            sDeleteRecOrReturnDataSet = oDs
        Catch e As Exception
            Return Nothing
        End Try
    End Function
    Public Function sInsertRecord(ByVal strSQL As String) As Boolean
        ' Works like pInsertRecord, run against myInvSys.mdb.
        If Not gIsRegistered Then
            If gTransactionRecCnts >= gTransactionLimit Then
                MsgBox("Update Denied. Please See <Help:About>", MsgBoxStyle.Information, "Information")
                Return False
            End If
        End If
        Dim cnn As New ADODB.Connection
        Dim rst As New ADODB.Recordset
        Dim strConn As String
        Dim strMsg As String = ""
        Try
            strConn = "Provider=Microsoft.Jet.Oledb.4.0; Data Source=" & gDBLocation _
                       & "myInvSys.mdb; JET OLEDB:database password = YOUR_DB_PASSWORD"
            cnn.Open(strConn)
            rst = cnn.Execute(strSQL)
            cnn.Close()
            Return True
        Catch Ex As Exception
            MsgBox(Ex.ToString)
            Return False
        End Try
    End Function
    Public Function sQueryTbl4ReturnValue(ByVal strSQL As String, ByVal strFields As String) As String
        '----------------------------------------------------------------------------------------------------------
        Dim sFdValues, TokenizeFlds() As String
        ' Works like pQueryTbl4ReturnValue, reading from myInvSys.mdb. Values are joined with "|"
        ' and rows with gRecSeparator.
        TokenizeFlds = Split(strFields, "|")
        Dim strFieldToReturn As String = ""
        Dim rtValue As String = ""
        Try
            Dim cnn As New ADODB.Connection
            Dim rst As New ADODB.Recordset
            Dim strConn As String
            strConn = "Provider=Microsoft.Jet.Oledb.4.0; Data Source=" & gDBLocation _
                      & "myInvSys.mdb; JET OLEDB:database password = YOUR_DB_PASSWORD"
            cnn.Open(strConn)
            rst.Open(strSQL, cnn, 2, 3)
            If rst.RecordCount = 0 Then
                sQueryTbl4ReturnValue = ""
            Else
                While Not rst.EOF
                    For i As Integer = 0 To TokenizeFlds.GetLength(0) - 1
                        strFieldToReturn = TokenizeFlds(i)
                        rtValue = rtValue & rst.Fields(strFieldToReturn).Value & "|"
                    Next
                    If rtValue.EndsWith("|") Then rtValue = rtValue.TrimEnd("|")  ''remove trailing "|"
                    rtValue = rtValue & gRecSeparator
                    rst.MoveNext()
                End While
                If rtValue.EndsWith(gRecSeparator) Then rtValue = rtValue.TrimEnd(gRecSeparator)  ''remove trailing record separator
                sQueryTbl4ReturnValue = rtValue
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Return rtValue
    End Function
End Module
