Partial Class fmImportTextToDB
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fmImportTextToDB))
        Me.dgvMain = New System.Windows.Forms.DataGridView
        Me.chkSkip = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btnHelp = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnNext = New System.Windows.Forms.Button
        Me.lblJobSteps = New System.Windows.Forms.Label
        Me.chkRetrieveAcct = New System.Windows.Forms.CheckBox
        Me.cboAccount = New System.Windows.Forms.ComboBox
        Me.lblBrokerNum = New System.Windows.Forms.Label
        Me.chkTextFile = New System.Windows.Forms.CheckBox
        Me.txtCSVFile = New System.Windows.Forms.TextBox
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.btnOpenTextFile = New System.Windows.Forms.Button
        Me.grpOpenTextFile = New System.Windows.Forms.GroupBox
        Me.btnValidate = New System.Windows.Forms.Button
        Me.btnDone = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.cboFileType = New System.Windows.Forms.ComboBox
        Me.grpMatchField = New System.Windows.Forms.GroupBox
        Me.radDonotSaveTemplate = New System.Windows.Forms.RadioButton
        Me.radSaveTemplate = New System.Windows.Forms.RadioButton
        Me.btnOpenTemplateFile = New System.Windows.Forms.Button
        Me.txtTemplateFile = New System.Windows.Forms.TextBox
        Me.cboAmount = New System.Windows.Forms.ComboBox
        Me.cboCommission = New System.Windows.Forms.ComboBox
        Me.cboFee = New System.Windows.Forms.ComboBox
        Me.cboPrice = New System.Windows.Forms.ComboBox
        Me.cboQty = New System.Windows.Forms.ComboBox
        Me.cboType = New System.Windows.Forms.ComboBox
        Me.cboDesc = New System.Windows.Forms.ComboBox
        Me.cboSymbol = New System.Windows.Forms.ComboBox
        Me.cboDate = New System.Windows.Forms.ComboBox
        Me.radTemplateFile = New System.Windows.Forms.RadioButton
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.TextBox23 = New System.Windows.Forms.TextBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.TextBox24 = New System.Windows.Forms.TextBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.TextBox13 = New System.Windows.Forms.TextBox
        Me.TextBox14 = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.txtAction = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.TextBox3 = New System.Windows.Forms.TextBox
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.chkMapDataField = New System.Windows.Forms.CheckBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.grpDataImportLog = New System.Windows.Forms.GroupBox
        Me.lstImportLogs = New System.Windows.Forms.ListBox
        Me.txtTaxable = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblAccountCategory = New System.Windows.Forms.Label
        Me.chkIsERi = New System.Windows.Forms.CheckBox
        Me.myInvHelp = New System.Windows.Forms.HelpProvider
        CType(Me.dgvMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.grpOpenTextFile.SuspendLayout()
        Me.grpMatchField.SuspendLayout()
        Me.grpDataImportLog.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgvMain
        '
        Me.dgvMain.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvMain.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.chkSkip})
        Me.dgvMain.Location = New System.Drawing.Point(3, 42)
        Me.dgvMain.Name = "dgvMain"
        Me.dgvMain.Size = New System.Drawing.Size(771, 161)
        Me.dgvMain.TabIndex = 2
        '
        'chkSkip
        '
        Me.chkSkip.HeaderText = "Skip"
        Me.chkSkip.Name = "chkSkip"
        Me.chkSkip.Width = 30
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.Panel1.Controls.Add(Me.btnHelp)
        Me.Panel1.Controls.Add(Me.btnCancel)
        Me.Panel1.Controls.Add(Me.btnNext)
        Me.Panel1.Controls.Add(Me.lblJobSteps)
        Me.Panel1.Location = New System.Drawing.Point(5, 436)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(782, 30)
        Me.Panel1.TabIndex = 3
        '
        'btnHelp
        '
        Me.btnHelp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHelp.ForeColor = System.Drawing.SystemColors.WindowText
        Me.btnHelp.Location = New System.Drawing.Point(541, 3)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(75, 23)
        Me.btnHelp.TabIndex = 5
        Me.btnHelp.Text = "Help"
        Me.btnHelp.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.ForeColor = System.Drawing.SystemColors.WindowText
        Me.btnCancel.Location = New System.Drawing.Point(622, 3)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 4
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnNext
        '
        Me.btnNext.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNext.ForeColor = System.Drawing.SystemColors.WindowText
        Me.btnNext.Location = New System.Drawing.Point(702, 3)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(75, 23)
        Me.btnNext.TabIndex = 1
        Me.btnNext.Text = "Next"
        Me.btnNext.UseVisualStyleBackColor = True
        '
        'lblJobSteps
        '
        Me.lblJobSteps.AutoSize = True
        Me.lblJobSteps.ForeColor = System.Drawing.Color.Transparent
        Me.lblJobSteps.Location = New System.Drawing.Point(3, 3)
        Me.lblJobSteps.Name = "lblJobSteps"
        Me.lblJobSteps.Size = New System.Drawing.Size(54, 13)
        Me.lblJobSteps.TabIndex = 0
        Me.lblJobSteps.Text = "Job Steps"
        '
        'chkRetrieveAcct
        '
        Me.chkRetrieveAcct.AutoSize = True
        Me.chkRetrieveAcct.Location = New System.Drawing.Point(8, 12)
        Me.chkRetrieveAcct.Name = "chkRetrieveAcct"
        Me.chkRetrieveAcct.Size = New System.Drawing.Size(140, 17)
        Me.chkRetrieveAcct.TabIndex = 4
        Me.chkRetrieveAcct.TabStop = False
        Me.chkRetrieveAcct.Text = "Retrieve Broker Accout "
        Me.chkRetrieveAcct.UseVisualStyleBackColor = True
        '
        'cboAccount
        '
        Me.cboAccount.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboAccount.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboAccount.FormattingEnabled = True
        Me.cboAccount.Location = New System.Drawing.Point(154, 10)
        Me.cboAccount.Name = "cboAccount"
        Me.cboAccount.Size = New System.Drawing.Size(121, 21)
        Me.cboAccount.Sorted = True
        Me.cboAccount.TabIndex = 0
        '
        'lblBrokerNum
        '
        Me.lblBrokerNum.AutoSize = True
        Me.lblBrokerNum.Location = New System.Drawing.Point(281, 9)
        Me.lblBrokerNum.Name = "lblBrokerNum"
        Me.lblBrokerNum.Size = New System.Drawing.Size(66, 13)
        Me.lblBrokerNum.TabIndex = 6
        Me.lblBrokerNum.Text = "Broker Code"
        '
        'chkTextFile
        '
        Me.chkTextFile.AutoSize = True
        Me.chkTextFile.Location = New System.Drawing.Point(7, 16)
        Me.chkTextFile.Name = "chkTextFile"
        Me.chkTextFile.Size = New System.Drawing.Size(108, 17)
        Me.chkTextFile.TabIndex = 7
        Me.chkTextFile.Text = "Open Source File"
        Me.chkTextFile.UseVisualStyleBackColor = True
        '
        'txtCSVFile
        '
        Me.txtCSVFile.Location = New System.Drawing.Point(121, 15)
        Me.txtCSVFile.Name = "txtCSVFile"
        Me.txtCSVFile.ReadOnly = True
        Me.txtCSVFile.Size = New System.Drawing.Size(287, 20)
        Me.txtCSVFile.TabIndex = 8
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'btnOpenTextFile
        '
        Me.btnOpenTextFile.Location = New System.Drawing.Point(403, 14)
        Me.btnOpenTextFile.Name = "btnOpenTextFile"
        Me.btnOpenTextFile.Size = New System.Drawing.Size(21, 23)
        Me.btnOpenTextFile.TabIndex = 9
        Me.btnOpenTextFile.Text = ".."
        Me.btnOpenTextFile.UseVisualStyleBackColor = True
        '
        'grpOpenTextFile
        '
        Me.grpOpenTextFile.Controls.Add(Me.btnValidate)
        Me.grpOpenTextFile.Controls.Add(Me.btnDone)
        Me.grpOpenTextFile.Controls.Add(Me.Label1)
        Me.grpOpenTextFile.Controls.Add(Me.cboFileType)
        Me.grpOpenTextFile.Controls.Add(Me.dgvMain)
        Me.grpOpenTextFile.Controls.Add(Me.chkTextFile)
        Me.grpOpenTextFile.Controls.Add(Me.btnOpenTextFile)
        Me.grpOpenTextFile.Controls.Add(Me.txtCSVFile)
        Me.grpOpenTextFile.Location = New System.Drawing.Point(4, 38)
        Me.grpOpenTextFile.Name = "grpOpenTextFile"
        Me.grpOpenTextFile.Size = New System.Drawing.Size(779, 232)
        Me.grpOpenTextFile.TabIndex = 11
        Me.grpOpenTextFile.TabStop = False
        Me.grpOpenTextFile.Text = "Pre-view text file in table format"
        '
        'btnValidate
        '
        Me.btnValidate.Location = New System.Drawing.Point(617, 206)
        Me.btnValidate.Name = "btnValidate"
        Me.btnValidate.Size = New System.Drawing.Size(75, 23)
        Me.btnValidate.TabIndex = 89
        Me.btnValidate.Text = "Validate"
        Me.btnValidate.UseVisualStyleBackColor = True
        Me.btnValidate.Visible = False
        '
        'btnDone
        '
        Me.btnDone.Location = New System.Drawing.Point(698, 206)
        Me.btnDone.Name = "btnDone"
        Me.btnDone.Size = New System.Drawing.Size(75, 23)
        Me.btnDone.TabIndex = 88
        Me.btnDone.Text = "Done"
        Me.btnDone.UseVisualStyleBackColor = True
        Me.btnDone.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(439, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(50, 13)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "File Type"
        '
        'cboFileType
        '
        Me.cboFileType.FormattingEnabled = True
        Me.cboFileType.Items.AddRange(New Object() {"CSV File", "Quicken QIF File"})
        Me.cboFileType.Location = New System.Drawing.Point(495, 14)
        Me.cboFileType.Name = "cboFileType"
        Me.cboFileType.Size = New System.Drawing.Size(111, 21)
        Me.cboFileType.TabIndex = 10
        '
        'grpMatchField
        '
        Me.grpMatchField.Controls.Add(Me.radDonotSaveTemplate)
        Me.grpMatchField.Controls.Add(Me.radSaveTemplate)
        Me.grpMatchField.Controls.Add(Me.btnOpenTemplateFile)
        Me.grpMatchField.Controls.Add(Me.txtTemplateFile)
        Me.grpMatchField.Controls.Add(Me.cboAmount)
        Me.grpMatchField.Controls.Add(Me.cboCommission)
        Me.grpMatchField.Controls.Add(Me.cboFee)
        Me.grpMatchField.Controls.Add(Me.cboPrice)
        Me.grpMatchField.Controls.Add(Me.cboQty)
        Me.grpMatchField.Controls.Add(Me.cboType)
        Me.grpMatchField.Controls.Add(Me.cboDesc)
        Me.grpMatchField.Controls.Add(Me.cboSymbol)
        Me.grpMatchField.Controls.Add(Me.cboDate)
        Me.grpMatchField.Controls.Add(Me.radTemplateFile)
        Me.grpMatchField.Controls.Add(Me.Label23)
        Me.grpMatchField.Controls.Add(Me.Label25)
        Me.grpMatchField.Controls.Add(Me.TextBox23)
        Me.grpMatchField.Controls.Add(Me.Label26)
        Me.grpMatchField.Controls.Add(Me.TextBox24)
        Me.grpMatchField.Controls.Add(Me.Label27)
        Me.grpMatchField.Controls.Add(Me.Label28)
        Me.grpMatchField.Controls.Add(Me.Label13)
        Me.grpMatchField.Controls.Add(Me.Label14)
        Me.grpMatchField.Controls.Add(Me.TextBox13)
        Me.grpMatchField.Controls.Add(Me.TextBox14)
        Me.grpMatchField.Controls.Add(Me.Label16)
        Me.grpMatchField.Controls.Add(Me.txtAction)
        Me.grpMatchField.Controls.Add(Me.Label17)
        Me.grpMatchField.Controls.Add(Me.Label18)
        Me.grpMatchField.Controls.Add(Me.Label11)
        Me.grpMatchField.Controls.Add(Me.Label10)
        Me.grpMatchField.Controls.Add(Me.TextBox3)
        Me.grpMatchField.Controls.Add(Me.TextBox2)
        Me.grpMatchField.Controls.Add(Me.Label9)
        Me.grpMatchField.Controls.Add(Me.TextBox1)
        Me.grpMatchField.Controls.Add(Me.Label7)
        Me.grpMatchField.Controls.Add(Me.chkMapDataField)
        Me.grpMatchField.Controls.Add(Me.Label6)
        Me.grpMatchField.Location = New System.Drawing.Point(4, 290)
        Me.grpMatchField.Name = "grpMatchField"
        Me.grpMatchField.Size = New System.Drawing.Size(716, 143)
        Me.grpMatchField.TabIndex = 12
        Me.grpMatchField.TabStop = False
        Me.grpMatchField.Text = "Match fields"
        '
        'radDonotSaveTemplate
        '
        Me.radDonotSaveTemplate.AutoSize = True
        Me.radDonotSaveTemplate.Location = New System.Drawing.Point(623, 19)
        Me.radDonotSaveTemplate.Name = "radDonotSaveTemplate"
        Me.radDonotSaveTemplate.Size = New System.Drawing.Size(87, 17)
        Me.radDonotSaveTemplate.TabIndex = 82
        Me.radDonotSaveTemplate.Text = "Do Not Save"
        Me.radDonotSaveTemplate.UseVisualStyleBackColor = True
        '
        'radSaveTemplate
        '
        Me.radSaveTemplate.AutoSize = True
        Me.radSaveTemplate.Checked = True
        Me.radSaveTemplate.Location = New System.Drawing.Point(505, 18)
        Me.radSaveTemplate.Name = "radSaveTemplate"
        Me.radSaveTemplate.Size = New System.Drawing.Size(112, 17)
        Me.radSaveTemplate.TabIndex = 81
        Me.radSaveTemplate.TabStop = True
        Me.radSaveTemplate.Text = "Save As Template"
        Me.radSaveTemplate.UseVisualStyleBackColor = True
        '
        'btnOpenTemplateFile
        '
        Me.btnOpenTemplateFile.Location = New System.Drawing.Point(464, 7)
        Me.btnOpenTemplateFile.Name = "btnOpenTemplateFile"
        Me.btnOpenTemplateFile.Size = New System.Drawing.Size(23, 23)
        Me.btnOpenTemplateFile.TabIndex = 85
        Me.btnOpenTemplateFile.Text = ".."
        Me.btnOpenTemplateFile.UseVisualStyleBackColor = True
        '
        'txtTemplateFile
        '
        Me.txtTemplateFile.Location = New System.Drawing.Point(240, 9)
        Me.txtTemplateFile.Name = "txtTemplateFile"
        Me.txtTemplateFile.ReadOnly = True
        Me.txtTemplateFile.Size = New System.Drawing.Size(230, 20)
        Me.txtTemplateFile.TabIndex = 84
        Me.txtTemplateFile.TabStop = False
        '
        'cboAmount
        '
        Me.cboAmount.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboAmount.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboAmount.FormattingEnabled = True
        Me.cboAmount.Location = New System.Drawing.Point(581, 61)
        Me.cboAmount.Name = "cboAmount"
        Me.cboAmount.Size = New System.Drawing.Size(121, 21)
        Me.cboAmount.Sorted = True
        Me.cboAmount.TabIndex = 78
        '
        'cboCommission
        '
        Me.cboCommission.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboCommission.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboCommission.FormattingEnabled = True
        Me.cboCommission.Location = New System.Drawing.Point(581, 109)
        Me.cboCommission.Name = "cboCommission"
        Me.cboCommission.Size = New System.Drawing.Size(121, 21)
        Me.cboCommission.Sorted = True
        Me.cboCommission.TabIndex = 80
        '
        'cboFee
        '
        Me.cboFee.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboFee.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboFee.FormattingEnabled = True
        Me.cboFee.Location = New System.Drawing.Point(581, 85)
        Me.cboFee.Name = "cboFee"
        Me.cboFee.Size = New System.Drawing.Size(121, 21)
        Me.cboFee.Sorted = True
        Me.cboFee.TabIndex = 79
        '
        'cboPrice
        '
        Me.cboPrice.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboPrice.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboPrice.FormattingEnabled = True
        Me.cboPrice.Location = New System.Drawing.Point(349, 109)
        Me.cboPrice.Name = "cboPrice"
        Me.cboPrice.Size = New System.Drawing.Size(121, 21)
        Me.cboPrice.Sorted = True
        Me.cboPrice.TabIndex = 77
        '
        'cboQty
        '
        Me.cboQty.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboQty.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboQty.FormattingEnabled = True
        Me.cboQty.Location = New System.Drawing.Point(349, 85)
        Me.cboQty.Name = "cboQty"
        Me.cboQty.Size = New System.Drawing.Size(121, 21)
        Me.cboQty.Sorted = True
        Me.cboQty.TabIndex = 76
        '
        'cboType
        '
        Me.cboType.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboType.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboType.FormattingEnabled = True
        Me.cboType.Location = New System.Drawing.Point(349, 61)
        Me.cboType.Name = "cboType"
        Me.cboType.Size = New System.Drawing.Size(121, 21)
        Me.cboType.Sorted = True
        Me.cboType.TabIndex = 75
        '
        'cboDesc
        '
        Me.cboDesc.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboDesc.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboDesc.FormattingEnabled = True
        Me.cboDesc.Location = New System.Drawing.Point(107, 109)
        Me.cboDesc.Name = "cboDesc"
        Me.cboDesc.Size = New System.Drawing.Size(127, 21)
        Me.cboDesc.Sorted = True
        Me.cboDesc.TabIndex = 74
        '
        'cboSymbol
        '
        Me.cboSymbol.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboSymbol.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboSymbol.FormattingEnabled = True
        Me.cboSymbol.Location = New System.Drawing.Point(107, 85)
        Me.cboSymbol.Name = "cboSymbol"
        Me.cboSymbol.Size = New System.Drawing.Size(127, 21)
        Me.cboSymbol.Sorted = True
        Me.cboSymbol.TabIndex = 73
        '
        'cboDate
        '
        Me.cboDate.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboDate.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboDate.FormattingEnabled = True
        Me.cboDate.Location = New System.Drawing.Point(107, 61)
        Me.cboDate.Name = "cboDate"
        Me.cboDate.Size = New System.Drawing.Size(127, 21)
        Me.cboDate.Sorted = True
        Me.cboDate.TabIndex = 72
        '
        'radTemplateFile
        '
        Me.radTemplateFile.AutoSize = True
        Me.radTemplateFile.Location = New System.Drawing.Point(116, 10)
        Me.radTemplateFile.Name = "radTemplateFile"
        Me.radTemplateFile.Size = New System.Drawing.Size(118, 17)
        Me.radTemplateFile.TabIndex = 67
        Me.radTemplateFile.TabStop = True
        Me.radTemplateFile.Text = "Using Template File"
        Me.radTemplateFile.UseVisualStyleBackColor = True
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(562, 112)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(13, 13)
        Me.Label23.TabIndex = 63
        Me.Label23.Text = "+"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(565, 64)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(13, 13)
        Me.Label25.TabIndex = 57
        Me.Label25.Text = "="
        '
        'TextBox23
        '
        Me.TextBox23.Location = New System.Drawing.Point(489, 61)
        Me.TextBox23.Name = "TextBox23"
        Me.TextBox23.ReadOnly = True
        Me.TextBox23.Size = New System.Drawing.Size(73, 20)
        Me.TextBox23.TabIndex = 54
        Me.TextBox23.Text = "Amount"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(562, 91)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(13, 13)
        Me.Label26.TabIndex = 53
        Me.Label26.Text = "="
        '
        'TextBox24
        '
        Me.TextBox24.Location = New System.Drawing.Point(489, 88)
        Me.TextBox24.Name = "TextBox24"
        Me.TextBox24.ReadOnly = True
        Me.TextBox24.Size = New System.Drawing.Size(73, 20)
        Me.TextBox24.TabIndex = 52
        Me.TextBox24.Text = "Fees"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(578, 45)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(87, 13)
        Me.Label27.TabIndex = 51
        Me.Label27.Text = "Field on Text File"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(486, 45)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(71, 13)
        Me.Label28.TabIndex = 50
        Me.Label28.Text = "Field In Table"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(329, 110)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(13, 13)
        Me.Label13.TabIndex = 41
        Me.Label13.Text = "="
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(330, 88)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(13, 13)
        Me.Label14.TabIndex = 40
        Me.Label14.Text = "="
        '
        'TextBox13
        '
        Me.TextBox13.Location = New System.Drawing.Point(251, 109)
        Me.TextBox13.Name = "TextBox13"
        Me.TextBox13.ReadOnly = True
        Me.TextBox13.Size = New System.Drawing.Size(73, 20)
        Me.TextBox13.TabIndex = 38
        Me.TextBox13.Text = "Price"
        '
        'TextBox14
        '
        Me.TextBox14.Location = New System.Drawing.Point(251, 87)
        Me.TextBox14.Name = "TextBox14"
        Me.TextBox14.ReadOnly = True
        Me.TextBox14.Size = New System.Drawing.Size(73, 20)
        Me.TextBox14.TabIndex = 37
        Me.TextBox14.Text = "Qty (Shares)"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(330, 68)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(13, 13)
        Me.Label16.TabIndex = 35
        Me.Label16.Text = "="
        '
        'txtAction
        '
        Me.txtAction.Location = New System.Drawing.Point(251, 65)
        Me.txtAction.Name = "txtAction"
        Me.txtAction.ReadOnly = True
        Me.txtAction.Size = New System.Drawing.Size(73, 20)
        Me.txtAction.TabIndex = 34
        Me.txtAction.Text = "Action Type"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(346, 45)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(87, 13)
        Me.Label17.TabIndex = 33
        Me.Label17.Text = "Field on Text File"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(248, 45)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(71, 13)
        Me.Label18.TabIndex = 32
        Me.Label18.Text = "Field In Table"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(91, 108)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(13, 13)
        Me.Label11.TabIndex = 22
        Me.Label11.Text = "="
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(91, 85)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(13, 13)
        Me.Label10.TabIndex = 21
        Me.Label10.Text = "="
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(15, 105)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.ReadOnly = True
        Me.TextBox3.Size = New System.Drawing.Size(73, 20)
        Me.TextBox3.TabIndex = 19
        Me.TextBox3.Text = "Description"
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(15, 82)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.ReadOnly = True
        Me.TextBox2.Size = New System.Drawing.Size(73, 20)
        Me.TextBox2.TabIndex = 18
        Me.TextBox2.Text = "Symbol"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(91, 64)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(13, 13)
        Me.Label9.TabIndex = 17
        Me.Label9.Text = "="
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(15, 61)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(73, 20)
        Me.TextBox1.TabIndex = 16
        Me.TextBox1.Text = "Date"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(104, 45)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(87, 13)
        Me.Label7.TabIndex = 5
        Me.Label7.Text = "Field on Text File"
        '
        'chkMapDataField
        '
        Me.chkMapDataField.AutoSize = True
        Me.chkMapDataField.Location = New System.Drawing.Point(7, 11)
        Me.chkMapDataField.Name = "chkMapDataField"
        Me.chkMapDataField.Size = New System.Drawing.Size(103, 17)
        Me.chkMapDataField.TabIndex = 13
        Me.chkMapDataField.TabStop = False
        Me.chkMapDataField.Text = "Map Data Fields"
        Me.chkMapDataField.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 45)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(71, 13)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "Field In Table"
        '
        'grpDataImportLog
        '
        Me.grpDataImportLog.Controls.Add(Me.lstImportLogs)
        Me.grpDataImportLog.Location = New System.Drawing.Point(726, 299)
        Me.grpDataImportLog.Name = "grpDataImportLog"
        Me.grpDataImportLog.Size = New System.Drawing.Size(56, 100)
        Me.grpDataImportLog.TabIndex = 16
        Me.grpDataImportLog.TabStop = False
        Me.grpDataImportLog.Text = "Data Import Log"
        Me.grpDataImportLog.Visible = False
        '
        'lstImportLogs
        '
        Me.lstImportLogs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstImportLogs.FormattingEnabled = True
        Me.lstImportLogs.Location = New System.Drawing.Point(3, 16)
        Me.lstImportLogs.Name = "lstImportLogs"
        Me.lstImportLogs.Size = New System.Drawing.Size(50, 69)
        Me.lstImportLogs.TabIndex = 0
        '
        'txtTaxable
        '
        Me.txtTaxable.Location = New System.Drawing.Point(650, 19)
        Me.txtTaxable.Name = "txtTaxable"
        Me.txtTaxable.ReadOnly = True
        Me.txtTaxable.Size = New System.Drawing.Size(29, 20)
        Me.txtTaxable.TabIndex = 17
        Me.txtTaxable.TabStop = False
        Me.txtTaxable.Text = "Yes"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(556, 22)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(94, 13)
        Me.Label2.TabIndex = 18
        Me.Label2.Text = "Taxable Account?"
        '
        'lblAccountCategory
        '
        Me.lblAccountCategory.AutoSize = True
        Me.lblAccountCategory.Location = New System.Drawing.Point(281, 22)
        Me.lblAccountCategory.Name = "lblAccountCategory"
        Me.lblAccountCategory.Size = New System.Drawing.Size(81, 13)
        Me.lblAccountCategory.TabIndex = 19
        Me.lblAccountCategory.Text = "Broker Account"
        '
        'chkIsERi
        '
        Me.chkIsERi.AutoSize = True
        Me.chkIsERi.Location = New System.Drawing.Point(412, 22)
        Me.chkIsERi.Name = "chkIsERi"
        Me.chkIsERi.Size = New System.Drawing.Size(124, 17)
        Me.chkIsERi.TabIndex = 1
        Me.chkIsERi.Text = "Earnings Reinvested"
        Me.chkIsERi.UseVisualStyleBackColor = True
        '
        'myInvHelp
        '
        Me.myInvHelp.HelpNamespace = "miHelpProj.chm"
        '
        'fmImportTextToDB
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(792, 468)
        Me.ControlBox = False
        Me.Controls.Add(Me.chkIsERi)
        Me.Controls.Add(Me.lblAccountCategory)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtTaxable)
        Me.Controls.Add(Me.grpDataImportLog)
        Me.Controls.Add(Me.grpMatchField)
        Me.Controls.Add(Me.grpOpenTextFile)
        Me.Controls.Add(Me.lblBrokerNum)
        Me.Controls.Add(Me.cboAccount)
        Me.Controls.Add(Me.chkRetrieveAcct)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "fmImportTextToDB"
        Me.Text = "Import Data From Text File"
        CType(Me.dgvMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.grpOpenTextFile.ResumeLayout(False)
        Me.grpOpenTextFile.PerformLayout()
        Me.grpMatchField.ResumeLayout(False)
        Me.grpMatchField.PerformLayout()
        Me.grpDataImportLog.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
