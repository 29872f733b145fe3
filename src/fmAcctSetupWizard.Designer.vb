<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fmAcctSetupWizard
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fmAcctSetupWizard))
        Me.lblSetup = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btnBack = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnNext = New System.Windows.Forms.Button
        Me.lblJobSteps = New System.Windows.Forms.Label
        Me.grpAccountInfo = New System.Windows.Forms.GroupBox
        Me.txtMaturity = New System.Windows.Forms.TextBox
        Me.dtMaturity = New System.Windows.Forms.DateTimePicker
        Me.lblMaturity = New System.Windows.Forms.Label
        Me.txtAccountNum = New System.Windows.Forms.TextBox
        Me.radOther = New System.Windows.Forms.RadioButton
        Me.radCD = New System.Windows.Forms.RadioButton
        Me.radChecking = New System.Windows.Forms.RadioButton
        Me.radSavings = New System.Windows.Forms.RadioButton
        Me.chkBankingAcct = New System.Windows.Forms.CheckBox
        Me.chkItsPensionAcct = New System.Windows.Forms.CheckBox
        Me.btnAddNew = New System.Windows.Forms.Button
        Me.txtOpendate = New System.Windows.Forms.TextBox
        Me.btnRemoveHolder = New System.Windows.Forms.Button
        Me.lstAcctHolders = New System.Windows.Forms.ListBox
        Me.dtOpendate = New System.Windows.Forms.DateTimePicker
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.cboBrokerID = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtAccount = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtAcctDesc = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblBroker = New System.Windows.Forms.Label
        Me.grpBrokerInfo = New System.Windows.Forms.GroupBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.chkBank = New System.Windows.Forms.CheckBox
        Me.txtDesc = New System.Windows.Forms.TextBox
        Me.txtBroker = New System.Windows.Forms.TextBox
        Me.Panel1.SuspendLayout()
        Me.grpAccountInfo.SuspendLayout()
        Me.grpBrokerInfo.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblSetup
        '
        Me.lblSetup.AutoSize = True
        Me.lblSetup.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSetup.Location = New System.Drawing.Point(24, 24)
        Me.lblSetup.Name = "lblSetup"
        Me.lblSetup.Size = New System.Drawing.Size(387, 17)
        Me.lblSetup.TabIndex = 0
        Me.lblSetup.Text = "What is your broker that you have the account with?"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Highlight
        Me.Panel1.Controls.Add(Me.btnBack)
        Me.Panel1.Controls.Add(Me.btnCancel)
        Me.Panel1.Controls.Add(Me.btnNext)
        Me.Panel1.Controls.Add(Me.lblJobSteps)
        Me.Panel1.Location = New System.Drawing.Point(0, 281)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(550, 31)
        Me.Panel1.TabIndex = 1
        '
        'btnBack
        '
        Me.btnBack.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBack.ForeColor = System.Drawing.SystemColors.WindowText
        Me.btnBack.Location = New System.Drawing.Point(275, 8)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(75, 23)
        Me.btnBack.TabIndex = 9
        Me.btnBack.Text = "Back"
        Me.btnBack.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.ForeColor = System.Drawing.SystemColors.WindowText
        Me.btnCancel.Location = New System.Drawing.Point(355, 8)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 8
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnNext
        '
        Me.btnNext.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNext.ForeColor = System.Drawing.SystemColors.WindowText
        Me.btnNext.Location = New System.Drawing.Point(436, 8)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(75, 23)
        Me.btnNext.TabIndex = 7
        Me.btnNext.Text = "Next"
        Me.btnNext.UseVisualStyleBackColor = True
        '
        'lblJobSteps
        '
        Me.lblJobSteps.AutoSize = True
        Me.lblJobSteps.ForeColor = System.Drawing.Color.Transparent
        Me.lblJobSteps.Location = New System.Drawing.Point(14, 11)
        Me.lblJobSteps.Name = "lblJobSteps"
        Me.lblJobSteps.Size = New System.Drawing.Size(54, 13)
        Me.lblJobSteps.TabIndex = 6
        Me.lblJobSteps.Text = "Job Steps"
        '
        'grpAccountInfo
        '
        Me.grpAccountInfo.Controls.Add(Me.txtMaturity)
        Me.grpAccountInfo.Controls.Add(Me.dtMaturity)
        Me.grpAccountInfo.Controls.Add(Me.lblMaturity)
        Me.grpAccountInfo.Controls.Add(Me.txtAccountNum)
        Me.grpAccountInfo.Controls.Add(Me.radOther)
        Me.grpAccountInfo.Controls.Add(Me.radCD)
        Me.grpAccountInfo.Controls.Add(Me.radChecking)
        Me.grpAccountInfo.Controls.Add(Me.radSavings)
        Me.grpAccountInfo.Controls.Add(Me.chkBankingAcct)
        Me.grpAccountInfo.Controls.Add(Me.chkItsPensionAcct)
        Me.grpAccountInfo.Controls.Add(Me.btnAddNew)
        Me.grpAccountInfo.Controls.Add(Me.txtOpendate)
        Me.grpAccountInfo.Controls.Add(Me.btnRemoveHolder)
        Me.grpAccountInfo.Controls.Add(Me.lstAcctHolders)
        Me.grpAccountInfo.Controls.Add(Me.dtOpendate)
        Me.grpAccountInfo.Controls.Add(Me.Label9)
        Me.grpAccountInfo.Controls.Add(Me.Label8)
        Me.grpAccountInfo.Controls.Add(Me.cboBrokerID)
        Me.grpAccountInfo.Controls.Add(Me.Label7)
        Me.grpAccountInfo.Controls.Add(Me.txtAccount)
        Me.grpAccountInfo.Controls.Add(Me.Label13)
        Me.grpAccountInfo.Controls.Add(Me.txtAcctDesc)
        Me.grpAccountInfo.Controls.Add(Me.Label1)
        Me.grpAccountInfo.Controls.Add(Me.lblBroker)
        Me.grpAccountInfo.Location = New System.Drawing.Point(27, 57)
        Me.grpAccountInfo.Name = "grpAccountInfo"
        Me.grpAccountInfo.Size = New System.Drawing.Size(492, 207)
        Me.grpAccountInfo.TabIndex = 2
        Me.grpAccountInfo.TabStop = False
        Me.grpAccountInfo.Text = "Account Information"
        '
        'txtMaturity
        '
        Me.txtMaturity.BackColor = System.Drawing.SystemColors.Window
        Me.txtMaturity.Location = New System.Drawing.Point(357, 122)
        Me.txtMaturity.Name = "txtMaturity"
        Me.txtMaturity.Size = New System.Drawing.Size(74, 20)
        Me.txtMaturity.TabIndex = 9
        '
        'dtMaturity
        '
        Me.dtMaturity.Location = New System.Drawing.Point(432, 122)
        Me.dtMaturity.Name = "dtMaturity"
        Me.dtMaturity.Size = New System.Drawing.Size(18, 20)
        Me.dtMaturity.TabIndex = 58
        Me.dtMaturity.TabStop = False
        '
        'lblMaturity
        '
        Me.lblMaturity.AutoSize = True
        Me.lblMaturity.Location = New System.Drawing.Point(303, 127)
        Me.lblMaturity.Name = "lblMaturity"
        Me.lblMaturity.Size = New System.Drawing.Size(44, 13)
        Me.lblMaturity.TabIndex = 59
        Me.lblMaturity.Text = "Maturity"
        '
        'txtAccountNum
        '
        Me.txtAccountNum.Location = New System.Drawing.Point(97, 20)
        Me.txtAccountNum.MaxLength = 27
        Me.txtAccountNum.Name = "txtAccountNum"
        Me.txtAccountNum.Size = New System.Drawing.Size(176, 20)
        Me.txtAccountNum.TabIndex = 0
        '
        'radOther
        '
        Me.radOther.AutoSize = True
        Me.radOther.Location = New System.Drawing.Point(380, 73)
        Me.radOther.Name = "radOther"
        Me.radOther.Size = New System.Drawing.Size(51, 17)
        Me.radOther.TabIndex = 56
        Me.radOther.TabStop = True
        Me.radOther.Text = "Other"
        Me.radOther.UseVisualStyleBackColor = True
        '
        'radCD
        '
        Me.radCD.AutoSize = True
        Me.radCD.Location = New System.Drawing.Point(311, 73)
        Me.radCD.Name = "radCD"
        Me.radCD.Size = New System.Drawing.Size(40, 17)
        Me.radCD.TabIndex = 55
        Me.radCD.TabStop = True
        Me.radCD.Text = "CD"
        Me.radCD.UseVisualStyleBackColor = True
        '
        'radChecking
        '
        Me.radChecking.AutoSize = True
        Me.radChecking.Location = New System.Drawing.Point(380, 58)
        Me.radChecking.Name = "radChecking"
        Me.radChecking.Size = New System.Drawing.Size(70, 17)
        Me.radChecking.TabIndex = 54
        Me.radChecking.TabStop = True
        Me.radChecking.Text = "Checking"
        Me.radChecking.UseVisualStyleBackColor = True
        '
        'radSavings
        '
        Me.radSavings.AutoSize = True
        Me.radSavings.Location = New System.Drawing.Point(311, 58)
        Me.radSavings.Name = "radSavings"
        Me.radSavings.Size = New System.Drawing.Size(63, 17)
        Me.radSavings.TabIndex = 7
        Me.radSavings.TabStop = True
        Me.radSavings.Text = "Savings"
        Me.radSavings.UseVisualStyleBackColor = True
        '
        'chkBankingAcct
        '
        Me.chkBankingAcct.AutoSize = True
        Me.chkBankingAcct.Location = New System.Drawing.Point(296, 44)
        Me.chkBankingAcct.Name = "chkBankingAcct"
        Me.chkBankingAcct.Size = New System.Drawing.Size(102, 17)
        Me.chkBankingAcct.TabIndex = 6
        Me.chkBankingAcct.Text = "A bank account"
        Me.chkBankingAcct.UseVisualStyleBackColor = True
        '
        'chkItsPensionAcct
        '
        Me.chkItsPensionAcct.AutoSize = True
        Me.chkItsPensionAcct.Location = New System.Drawing.Point(296, 23)
        Me.chkItsPensionAcct.Name = "chkItsPensionAcct"
        Me.chkItsPensionAcct.Size = New System.Drawing.Size(149, 17)
        Me.chkItsPensionAcct.TabIndex = 5
        Me.chkItsPensionAcct.Text = "A pension or IRA Account"
        Me.chkItsPensionAcct.UseVisualStyleBackColor = True
        '
        'btnAddNew
        '
        Me.btnAddNew.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddNew.Location = New System.Drawing.Point(33, 156)
        Me.btnAddNew.Name = "btnAddNew"
        Me.btnAddNew.Size = New System.Drawing.Size(60, 19)
        Me.btnAddNew.TabIndex = 4
        Me.btnAddNew.Text = "Add New"
        Me.btnAddNew.UseVisualStyleBackColor = True
        '
        'txtOpendate
        '
        Me.txtOpendate.BackColor = System.Drawing.SystemColors.Window
        Me.txtOpendate.Location = New System.Drawing.Point(357, 96)
        Me.txtOpendate.Name = "txtOpendate"
        Me.txtOpendate.Size = New System.Drawing.Size(74, 20)
        Me.txtOpendate.TabIndex = 8
        '
        'btnRemoveHolder
        '
        Me.btnRemoveHolder.Location = New System.Drawing.Point(34, 137)
        Me.btnRemoveHolder.Name = "btnRemoveHolder"
        Me.btnRemoveHolder.Size = New System.Drawing.Size(59, 19)
        Me.btnRemoveHolder.TabIndex = 45
        Me.btnRemoveHolder.Text = "Remove"
        Me.btnRemoveHolder.UseVisualStyleBackColor = True
        '
        'lstAcctHolders
        '
        Me.lstAcctHolders.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstAcctHolders.FormattingEnabled = True
        Me.lstAcctHolders.Location = New System.Drawing.Point(99, 143)
        Me.lstAcctHolders.Name = "lstAcctHolders"
        Me.lstAcctHolders.Size = New System.Drawing.Size(174, 43)
        Me.lstAcctHolders.TabIndex = 44
        Me.lstAcctHolders.TabStop = False
        '
        'dtOpendate
        '
        Me.dtOpendate.Location = New System.Drawing.Point(357, 96)
        Me.dtOpendate.Name = "dtOpendate"
        Me.dtOpendate.Size = New System.Drawing.Size(93, 20)
        Me.dtOpendate.TabIndex = 43
        Me.dtOpendate.TabStop = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(96, 127)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(90, 13)
        Me.Label9.TabIndex = 50
        Me.Label9.Text = "Account Holders*"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(288, 100)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(63, 13)
        Me.Label8.TabIndex = 49
        Me.Label8.Text = "Open Date*"
        '
        'cboBrokerID
        '
        Me.cboBrokerID.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboBrokerID.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboBrokerID.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboBrokerID.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboBrokerID.FormattingEnabled = True
        Me.cboBrokerID.Location = New System.Drawing.Point(98, 96)
        Me.cboBrokerID.Name = "cboBrokerID"
        Me.cboBrokerID.Size = New System.Drawing.Size(175, 21)
        Me.cboBrokerID.Sorted = True
        Me.cboBrokerID.TabIndex = 3
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(34, 47)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(58, 13)
        Me.Label7.TabIndex = 37
        Me.Label7.Text = "Account#*"
        '
        'txtAccount
        '
        Me.txtAccount.Location = New System.Drawing.Point(99, 44)
        Me.txtAccount.MaxLength = 30
        Me.txtAccount.Name = "txtAccount"
        Me.txtAccount.Size = New System.Drawing.Size(174, 20)
        Me.txtAccount.TabIndex = 1
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(31, 73)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(61, 13)
        Me.Label13.TabIndex = 39
        Me.Label13.Text = "Acct Desc*"
        '
        'txtAcctDesc
        '
        Me.txtAcctDesc.Location = New System.Drawing.Point(98, 70)
        Me.txtAcctDesc.MaxLength = 60
        Me.txtAcctDesc.Name = "txtAcctDesc"
        Me.txtAcctDesc.Size = New System.Drawing.Size(175, 20)
        Me.txtAcctDesc.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(18, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(74, 13)
        Me.Label1.TabIndex = 36
        Me.Label1.Text = "Acct Name*"
        '
        'lblBroker
        '
        Me.lblBroker.AutoSize = True
        Me.lblBroker.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBroker.ForeColor = System.Drawing.SystemColors.Highlight
        Me.lblBroker.Location = New System.Drawing.Point(50, 99)
        Me.lblBroker.Name = "lblBroker"
        Me.lblBroker.Size = New System.Drawing.Size(42, 13)
        Me.lblBroker.TabIndex = 38
        Me.lblBroker.Text = "Broker*"
        '
        'grpBrokerInfo
        '
        Me.grpBrokerInfo.Controls.Add(Me.Label2)
        Me.grpBrokerInfo.Controls.Add(Me.Label3)
        Me.grpBrokerInfo.Controls.Add(Me.chkBank)
        Me.grpBrokerInfo.Controls.Add(Me.txtDesc)
        Me.grpBrokerInfo.Controls.Add(Me.txtBroker)
        Me.grpBrokerInfo.Location = New System.Drawing.Point(48, 50)
        Me.grpBrokerInfo.Name = "grpBrokerInfo"
        Me.grpBrokerInfo.Size = New System.Drawing.Size(446, 182)
        Me.grpBrokerInfo.TabIndex = 60
        Me.grpBrokerInfo.TabStop = False
        Me.grpBrokerInfo.Text = "Broker or Bank Information"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(98, 84)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(54, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Full Name"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(43, 42)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(109, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Broker or Bank Name"
        '
        'chkBank
        '
        Me.chkBank.AutoSize = True
        Me.chkBank.Location = New System.Drawing.Point(161, 127)
        Me.chkBank.Name = "chkBank"
        Me.chkBank.Size = New System.Drawing.Size(92, 17)
        Me.chkBank.TabIndex = 2
        Me.chkBank.Text = "This is a bank"
        Me.chkBank.UseVisualStyleBackColor = True
        '
        'txtDesc
        '
        Me.txtDesc.Location = New System.Drawing.Point(161, 81)
        Me.txtDesc.MaxLength = 60
        Me.txtDesc.Name = "txtDesc"
        Me.txtDesc.Size = New System.Drawing.Size(192, 20)
        Me.txtDesc.TabIndex = 1
        '
        'txtBroker
        '
        Me.txtBroker.Location = New System.Drawing.Point(161, 39)
        Me.txtBroker.MaxLength = 30
        Me.txtBroker.Name = "txtBroker"
        Me.txtBroker.Size = New System.Drawing.Size(192, 20)
        Me.txtBroker.TabIndex = 0
        '
        'fmAcctSetupWizard
        '
        Me.AcceptButton = Me.btnNext
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(548, 313)
        Me.ControlBox = False
        Me.Controls.Add(Me.grpBrokerInfo)
        Me.Controls.Add(Me.grpAccountInfo)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.lblSetup)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "fmAcctSetupWizard"
        Me.Text = "myInvestments -Initial Setup Wizard"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.grpAccountInfo.ResumeLayout(False)
        Me.grpAccountInfo.PerformLayout()
        Me.grpBrokerInfo.ResumeLayout(False)
        Me.grpBrokerInfo.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblSetup As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnBack As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents lblJobSteps As System.Windows.Forms.Label
    Friend WithEvents grpAccountInfo As System.Windows.Forms.GroupBox
    Friend WithEvents txtMaturity As System.Windows.Forms.TextBox
    Friend WithEvents dtMaturity As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblMaturity As System.Windows.Forms.Label
    Friend WithEvents txtAccountNum As System.Windows.Forms.TextBox
    Friend WithEvents radOther As System.Windows.Forms.RadioButton
    Friend WithEvents radCD As System.Windows.Forms.RadioButton
    Friend WithEvents radChecking As System.Windows.Forms.RadioButton
    Friend WithEvents radSavings As System.Windows.Forms.RadioButton
    Friend WithEvents chkBankingAcct As System.Windows.Forms.CheckBox
    Friend WithEvents chkItsPensionAcct As System.Windows.Forms.CheckBox
    Friend WithEvents btnAddNew As System.Windows.Forms.Button
    Friend WithEvents txtOpendate As System.Windows.Forms.TextBox
    Friend WithEvents btnRemoveHolder As System.Windows.Forms.Button
    Friend WithEvents lstAcctHolders As System.Windows.Forms.ListBox
    Friend WithEvents dtOpendate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cboBrokerID As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtAccount As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtAcctDesc As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblBroker As System.Windows.Forms.Label
    Friend WithEvents grpBrokerInfo As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents chkBank As System.Windows.Forms.CheckBox
    Friend WithEvents txtDesc As System.Windows.Forms.TextBox
    Friend WithEvents txtBroker As System.Windows.Forms.TextBox
End Class
