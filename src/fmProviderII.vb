Public Class fmProviderII

    Dim gIsDataChangedButNotSaved As Boolean = False

    Private Sub fmProviderII_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        InvestMain.needToRefreshAccountDataDisplay = False   ' initialization. Let the calling form know that there is no need to refresh data that was displayed
    End Sub

    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSave.Click
        PrepareToUpdateAccountsTbl()
    End Sub
    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        If gIsDataChangedButNotSaved = True Then
            If MsgBox("The data has been changed but not saved. Are you sure to exit?", MsgBoxStyle.YesNo, "Warning...") = MsgBoxResult.Yes Then
                Me.Close()
            End If
        Else
            Me.Close()
        End If

    End Sub
    Private Sub PrepareToUpdateAccountsTbl()
        Dim mySQL As String = ""
        If ValidateMe() = True Then
            mySQL = fmEntriesToString()    'form the sql statement with the data extracted from the form
            If InvestMain.pInsertRecord(mySQL) = True Then
                MsgBox("Record Saved", MsgBoxStyle.Information, "Saving Account Information")
                InvestMain.needToRefreshAccountDataDisplay = True
                Me.Close()
            Else
                MsgBox("Error. Record not saved!", MsgBoxStyle.Exclamation, "Saving Account Information")
            End If
        End If
    End Sub

    Private Function ValidateMe() As Boolean
        Dim whatIsMissing As Integer = 0
        If txtDesc.Text = "" Then
            txtDesc.BackColor = Color.Yellow
            whatIsMissing = whatIsMissing + 1
        End If
        If txtBroker.Text = "" Then
            txtBroker.BackColor = Color.Yellow
            whatIsMissing = whatIsMissing + 1
        End If

        If whatIsMissing = 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    Private Function fmEntriesToString() As String
        Dim myTable As String = "Providers"
        Dim mySQLentriesToString As String = ""   ' used by Insert or Update commands
        Dim myASep As String = InvestMain.gFieldSeparator   ' Access vs MySQL
        Dim dataSourceCategory As String ' to form an identity column

        ' the account fields
        If chkBank.Checked = True Then
            dataSourceCategory = "Bank"
        Else
            dataSourceCategory = "Investment Broker"
        End If

        mySQLentriesToString = mySQLentriesToString & txtBroker.Text & myASep & txtDesc.Text & myASep & dataSourceCategory


        '--------------------------------------------------------------------------------
        ' this part of code does not need to change from project to project
        Dim myFieldNames, myValues, mySQL As String
        'ProviderID is a primary key therefore it cannot be duplicated so Access is set to generate 
        'an ID and assign it to the record automatically. The following steps are taken to supply Access
        'database with data
        myFieldNames = "ProviderID,Provider,Category"
        myValues = "',','"   ' skip the UniqueID because it is an auto count field
        mySQL = InvestMain.pConstructSQLstr(myFieldNames, myValues, mySQLentriesToString, myTable, myASep, "Insert Record")
        Return mySQL
    End Function

    Private Sub txtDesc_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDesc.TextChanged
        gIsDataChangedButNotSaved = True
        txtDesc.BackColor = Color.Empty
    End Sub

    Private Sub txtBroker_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBroker.TextChanged
        gIsDataChangedButNotSaved = True
        txtBroker.BackColor = Color.Empty
    End Sub

    Private Sub txtBroker_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBroker.Validated
        txtBroker.Text = txtBroker.Text.ToUpper    ' automatically capitalize all letters in the name
        Dim errorstr As String = "The broker " & txtBroker.Text & " is already on file. This form is only for adding a new broker."
        If Search4ExistingAccount() = True Then
            MsgBox(errorstr, MsgBoxStyle.Information, "Adding New Account")
            txtBroker.BackColor = Color.Yellow
            btnSave.Enabled = False
        Else
            btnSave.Enabled = True
        End If
    End Sub

    Private Function Search4ExistingAccount() As Boolean
        Dim myTable, myCriteria, mySearchField, myValueToSearchFor, myCaller, myResult As String
        myTable = "Providers"
        myCriteria = ""
        mySearchField = "ProviderID"
        myValueToSearchFor = txtBroker.Text
        myCaller = "FmProviderII"
        myResult = ""

        myResult = InvestMain.pSearch4Record(myTable, myCriteria, mySearchField, myValueToSearchFor, myCaller)

        If myResult = "" Then    ' the account is not on file so it is ok to load a new account
            Return False
        Else
            Return True
        End If

    End Function
End Class
