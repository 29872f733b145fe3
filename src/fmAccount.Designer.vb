Partial Class FmAccount
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FmAccount))
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.lblAddNewPosition = New System.Windows.Forms.Label
        Me.lblStatus = New System.Windows.Forms.Label
        Me.btnSubmit = New System.Windows.Forms.Button
        Me.grpMoreOptions = New System.Windows.Forms.GroupBox
        Me.txtSearchMe = New System.Windows.Forms.TextBox
        Me.radContains = New System.Windows.Forms.RadioButton
        Me.radExactMatch = New System.Windows.Forms.RadioButton
        Me.Label11 = New System.Windows.Forms.Label
        Me.cboSearchField = New System.Windows.Forms.ComboBox
        Me.grpDateSelection = New System.Windows.Forms.GroupBox
        Me.radNotApplicable = New System.Windows.Forms.RadioButton
        Me.cboTaxYr = New System.Windows.Forms.ComboBox
        Me.radTaxYr = New System.Windows.Forms.RadioButton
        Me.txtDate2 = New System.Windows.Forms.TextBox
        Me.txtDate1 = New System.Windows.Forms.TextBox
        Me.lblTo = New System.Windows.Forms.Label
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker
        Me.radDayRange = New System.Windows.Forms.RadioButton
        Me.radOneDay = New System.Windows.Forms.RadioButton
        Me.grpTblSelection = New System.Windows.Forms.GroupBox
        Me.radEarnings = New System.Windows.Forms.RadioButton
        Me.chkMoreOptions = New System.Windows.Forms.CheckBox
        Me.radTransaction = New System.Windows.Forms.RadioButton
        Me.radPL = New System.Windows.Forms.RadioButton
        Me.radPosition = New System.Windows.Forms.RadioButton
        Me.grpAcct = New System.Windows.Forms.GroupBox
        Me.lblRemovingAcctHldr = New System.Windows.Forms.Label
        Me.lblAdd = New System.Windows.Forms.Label
        Me.btnAddCash = New System.Windows.Forms.Button
        Me.lblAddNewAcct = New System.Windows.Forms.Label
        Me.chkItsPensionAcct = New System.Windows.Forms.CheckBox
        Me.btnRefresh = New System.Windows.Forms.Button
        Me.cboBrokerID = New System.Windows.Forms.ComboBox
        Me.txtMaturity = New System.Windows.Forms.TextBox
        Me.txtOpendate = New System.Windows.Forms.TextBox
        Me.txtAccumEarnings = New System.Windows.Forms.TextBox
        Me.btnAcctMask = New System.Windows.Forms.Button
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtAccount = New System.Windows.Forms.TextBox
        Me.btnClose = New System.Windows.Forms.Button
        Me.Label18 = New System.Windows.Forms.Label
        Me.txtCashBal = New System.Windows.Forms.TextBox
        Me.lstAcctHolders = New System.Windows.Forms.ListBox
        Me.btnUpdate = New System.Windows.Forms.Button
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtAcctDesc = New System.Windows.Forms.TextBox
        Me.dtMaturity = New System.Windows.Forms.DateTimePicker
        Me.lblMaturity = New System.Windows.Forms.Label
        Me.dtOpendate = New System.Windows.Forms.DateTimePicker
        Me.Label16 = New System.Windows.Forms.Label
        Me.txtWithDraw = New System.Windows.Forms.TextBox
        Me.txtCharges = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.cboType = New System.Windows.Forms.ComboBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtID = New System.Windows.Forms.TextBox
        Me.cboCategory = New System.Windows.Forms.ComboBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.cboAcctNum = New System.Windows.Forms.ComboBox
        Me.lblBroker = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtInvestAmt = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DataImportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ImportDataFromBrToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ViewImportLogFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ViewSkippedDataFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SaveToTextFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.BackupDatabaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RestoreDatabaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PageSetupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PrintOptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PrintPreviewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AccountsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.NewAccountToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AddNewUserToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CashDepositOrWithdrawalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.NewBrokerServiceProviderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PortfolioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ViewPortfolioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.WatchListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ManageEarningsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ProceduresAndReportsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ResetEarningsYTDBalanceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ArchiveTransactionRecordsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PurgeTransactionHistoryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CompactDatabaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ContentsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EnterValidationCodeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.grpCategory = New System.Windows.Forms.GroupBox
        Me.lblOther = New System.Windows.Forms.Label
        Me.txtOther2 = New System.Windows.Forms.TextBox
        Me.txtOther = New System.Windows.Forms.TextBox
        Me.lblFixIncome = New System.Windows.Forms.Label
        Me.lblBal = New System.Windows.Forms.Label
        Me.lblEQ1 = New System.Windows.Forms.Label
        Me.txtFixPcnt = New System.Windows.Forms.TextBox
        Me.txtTLFix = New System.Windows.Forms.TextBox
        Me.txtBalPcnt = New System.Windows.Forms.TextBox
        Me.txtTLBal = New System.Windows.Forms.TextBox
        Me.txtEQpcnt = New System.Windows.Forms.TextBox
        Me.txtTLEQ = New System.Windows.Forms.TextBox
        Me.lblPcnt = New System.Windows.Forms.Label
        Me.lblAmount = New System.Windows.Forms.Label
        Me.lblMV = New System.Windows.Forms.Label
        Me.txtMVpcnt = New System.Windows.Forms.TextBox
        Me.txtTLMVAmt = New System.Windows.Forms.TextBox
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.grpCapSize = New System.Windows.Forms.GroupBox
        Me.txtOtherCapPcnt = New System.Windows.Forms.TextBox
        Me.txtOtherCap = New System.Windows.Forms.TextBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.txtMicroCapPcnt = New System.Windows.Forms.TextBox
        Me.txtTLMicroCap = New System.Windows.Forms.TextBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.lblEQ = New System.Windows.Forms.Label
        Me.txtSMCapPcnt = New System.Windows.Forms.TextBox
        Me.txtTLSmCap = New System.Windows.Forms.TextBox
        Me.txtMidCapPcnt = New System.Windows.Forms.TextBox
        Me.txtTLMidCap = New System.Windows.Forms.TextBox
        Me.txtBigCapPcnt = New System.Windows.Forms.TextBox
        Me.txtTLBigCap = New System.Windows.Forms.TextBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.txtMV2pcnt = New System.Windows.Forms.TextBox
        Me.txtTLMV2 = New System.Windows.Forms.TextBox
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.grpReturnOnInvestment = New System.Windows.Forms.GroupBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.txtShtPosAdj = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtGLpcnt = New System.Windows.Forms.TextBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.txtTLMV3 = New System.Windows.Forms.TextBox
        Me.txtGainOrLoss = New System.Windows.Forms.TextBox
        Me.txtTLCash = New System.Windows.Forms.TextBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.txtUnReInvEarngs = New System.Windows.Forms.TextBox
        Me.Label32 = New System.Windows.Forms.Label
        Me.txtTLValues = New System.Windows.Forms.TextBox
        Me.Label31 = New System.Windows.Forms.Label
        Me.txtTLInvestment = New System.Windows.Forms.TextBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.TabControl2 = New System.Windows.Forms.TabControl
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.dgvMain = New System.Windows.Forms.DataGridView
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.dgvCostView = New System.Windows.Forms.DataGridView
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.MyInvHelp = New System.Windows.Forms.HelpProvider
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog
        Me.PageSetupDialog1 = New System.Windows.Forms.PageSetupDialog
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.grpMoreOptions.SuspendLayout()
        Me.grpDateSelection.SuspendLayout()
        Me.grpTblSelection.SuspendLayout()
        Me.grpAcct.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.grpCategory.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.grpCapSize.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.grpReturnOnInvestment.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        CType(Me.dgvMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage5.SuspendLayout()
        CType(Me.dgvCostView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.lblAddNewPosition)
        Me.SplitContainer1.Panel1.Controls.Add(Me.lblStatus)
        Me.SplitContainer1.Panel1.Controls.Add(Me.btnSubmit)
        Me.SplitContainer1.Panel1.Controls.Add(Me.grpMoreOptions)
        Me.SplitContainer1.Panel1.Controls.Add(Me.grpDateSelection)
        Me.SplitContainer1.Panel1.Controls.Add(Me.grpTblSelection)
        Me.SplitContainer1.Panel1.Controls.Add(Me.grpAcct)
        Me.SplitContainer1.Panel1.Controls.Add(Me.MenuStrip1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitContainer2)
        Me.SplitContainer1.Size = New System.Drawing.Size(792, 566)
        Me.SplitContainer1.SplitterDistance = 241
        Me.SplitContainer1.TabIndex = 0
        '
        'lblAddNewPosition
        '
        Me.lblAddNewPosition.AutoSize = True
        Me.lblAddNewPosition.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAddNewPosition.ForeColor = System.Drawing.SystemColors.Highlight
        Me.lblAddNewPosition.Location = New System.Drawing.Point(695, 222)
        Me.lblAddNewPosition.Name = "lblAddNewPosition"
        Me.lblAddNewPosition.Size = New System.Drawing.Size(91, 13)
        Me.lblAddNewPosition.TabIndex = 38
        Me.lblAddNewPosition.Text = "Add New Position"
        Me.lblAddNewPosition.Visible = False
        '
        'lblStatus
        '
        Me.lblStatus.AutoSize = True
        Me.lblStatus.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblStatus.Location = New System.Drawing.Point(740, 9)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(47, 15)
        Me.lblStatus.TabIndex = 27
        Me.lblStatus.Text = "Ready"
        '
        'btnSubmit
        '
        Me.btnSubmit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSubmit.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.btnSubmit.Location = New System.Drawing.Point(705, 175)
        Me.btnSubmit.Name = "btnSubmit"
        Me.btnSubmit.Size = New System.Drawing.Size(75, 23)
        Me.btnSubmit.TabIndex = 9
        Me.btnSubmit.Text = "Submit"
        Me.btnSubmit.UseVisualStyleBackColor = True
        '
        'grpMoreOptions
        '
        Me.grpMoreOptions.Controls.Add(Me.txtSearchMe)
        Me.grpMoreOptions.Controls.Add(Me.radContains)
        Me.grpMoreOptions.Controls.Add(Me.radExactMatch)
        Me.grpMoreOptions.Controls.Add(Me.Label11)
        Me.grpMoreOptions.Controls.Add(Me.cboSearchField)
        Me.grpMoreOptions.Location = New System.Drawing.Point(195, 162)
        Me.grpMoreOptions.Name = "grpMoreOptions"
        Me.grpMoreOptions.Size = New System.Drawing.Size(289, 76)
        Me.grpMoreOptions.TabIndex = 25
        Me.grpMoreOptions.TabStop = False
        Me.grpMoreOptions.Text = "Optional Criterea"
        '
        'txtSearchMe
        '
        Me.txtSearchMe.Location = New System.Drawing.Point(172, 31)
        Me.txtSearchMe.Name = "txtSearchMe"
        Me.txtSearchMe.Size = New System.Drawing.Size(106, 20)
        Me.txtSearchMe.TabIndex = 1
        '
        'radContains
        '
        Me.radContains.AutoSize = True
        Me.radContains.Checked = True
        Me.radContains.Location = New System.Drawing.Point(95, 34)
        Me.radContains.Name = "radContains"
        Me.radContains.Size = New System.Drawing.Size(66, 17)
        Me.radContains.TabIndex = 3
        Me.radContains.TabStop = True
        Me.radContains.Text = "Contains"
        Me.radContains.UseVisualStyleBackColor = True
        '
        'radExactMatch
        '
        Me.radExactMatch.AutoSize = True
        Me.radExactMatch.Location = New System.Drawing.Point(95, 12)
        Me.radExactMatch.Name = "radExactMatch"
        Me.radExactMatch.Size = New System.Drawing.Size(85, 17)
        Me.radExactMatch.TabIndex = 2
        Me.radExactMatch.TabStop = True
        Me.radExactMatch.Text = "Exact Match"
        Me.radExactMatch.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(7, 16)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(29, 13)
        Me.Label11.TabIndex = 4
        Me.Label11.Text = "Field"
        '
        'cboSearchField
        '
        Me.cboSearchField.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboSearchField.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboSearchField.FormattingEnabled = True
        Me.cboSearchField.Location = New System.Drawing.Point(6, 31)
        Me.cboSearchField.Name = "cboSearchField"
        Me.cboSearchField.Size = New System.Drawing.Size(88, 21)
        Me.cboSearchField.Sorted = True
        Me.cboSearchField.TabIndex = 0
        '
        'grpDateSelection
        '
        Me.grpDateSelection.Controls.Add(Me.radNotApplicable)
        Me.grpDateSelection.Controls.Add(Me.cboTaxYr)
        Me.grpDateSelection.Controls.Add(Me.radTaxYr)
        Me.grpDateSelection.Controls.Add(Me.txtDate2)
        Me.grpDateSelection.Controls.Add(Me.txtDate1)
        Me.grpDateSelection.Controls.Add(Me.lblTo)
        Me.grpDateSelection.Controls.Add(Me.DateTimePicker2)
        Me.grpDateSelection.Controls.Add(Me.DateTimePicker1)
        Me.grpDateSelection.Controls.Add(Me.radDayRange)
        Me.grpDateSelection.Controls.Add(Me.radOneDay)
        Me.grpDateSelection.Location = New System.Drawing.Point(490, 161)
        Me.grpDateSelection.Name = "grpDateSelection"
        Me.grpDateSelection.Size = New System.Drawing.Size(204, 77)
        Me.grpDateSelection.TabIndex = 24
        Me.grpDateSelection.TabStop = False
        Me.grpDateSelection.Text = "Date Selection"
        '
        'radNotApplicable
        '
        Me.radNotApplicable.AutoSize = True
        Me.radNotApplicable.Checked = True
        Me.radNotApplicable.Location = New System.Drawing.Point(154, 55)
        Me.radNotApplicable.Name = "radNotApplicable"
        Me.radNotApplicable.Size = New System.Drawing.Size(40, 17)
        Me.radNotApplicable.TabIndex = 8
        Me.radNotApplicable.TabStop = True
        Me.radNotApplicable.Text = "NA"
        Me.radNotApplicable.UseVisualStyleBackColor = True
        '
        'cboTaxYr
        '
        Me.cboTaxYr.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboTaxYr.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboTaxYr.FormattingEnabled = True
        Me.cboTaxYr.Items.AddRange(New Object() {"2002", "2003", "2004", "2005", "2006", "2007", "2008", "2009", "2010", "2011", "2012", "2013", "2014", "2015", "2016", "2017", "2018", "2019", "2020"})
        Me.cboTaxYr.Location = New System.Drawing.Point(80, 53)
        Me.cboTaxYr.Name = "cboTaxYr"
        Me.cboTaxYr.Size = New System.Drawing.Size(51, 21)
        Me.cboTaxYr.Sorted = True
        Me.cboTaxYr.TabIndex = 4
        '
        'radTaxYr
        '
        Me.radTaxYr.AutoSize = True
        Me.radTaxYr.Location = New System.Drawing.Point(7, 54)
        Me.radTaxYr.Name = "radTaxYr"
        Me.radTaxYr.Size = New System.Drawing.Size(56, 17)
        Me.radTaxYr.TabIndex = 7
        Me.radTaxYr.TabStop = True
        Me.radTaxYr.Text = "Tax Yr"
        Me.radTaxYr.UseVisualStyleBackColor = True
        '
        'txtDate2
        '
        Me.txtDate2.Location = New System.Drawing.Point(80, 31)
        Me.txtDate2.Name = "txtDate2"
        Me.txtDate2.Size = New System.Drawing.Size(69, 20)
        Me.txtDate2.TabIndex = 2
        '
        'txtDate1
        '
        Me.txtDate1.Location = New System.Drawing.Point(80, 10)
        Me.txtDate1.Name = "txtDate1"
        Me.txtDate1.Size = New System.Drawing.Size(69, 20)
        Me.txtDate1.TabIndex = 0
        '
        'lblTo
        '
        Me.lblTo.AutoSize = True
        Me.lblTo.Location = New System.Drawing.Point(174, 14)
        Me.lblTo.Name = "lblTo"
        Me.lblTo.Size = New System.Drawing.Size(20, 13)
        Me.lblTo.TabIndex = 11
        Me.lblTo.Text = "To"
        '
        'DateTimePicker2
        '
        Me.DateTimePicker2.Location = New System.Drawing.Point(146, 31)
        Me.DateTimePicker2.Name = "DateTimePicker2"
        Me.DateTimePicker2.Size = New System.Drawing.Size(17, 20)
        Me.DateTimePicker2.TabIndex = 3
        Me.DateTimePicker2.TabStop = False
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Location = New System.Drawing.Point(146, 10)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(17, 20)
        Me.DateTimePicker1.TabIndex = 1
        Me.DateTimePicker1.TabStop = False
        '
        'radDayRange
        '
        Me.radDayRange.AutoSize = True
        Me.radDayRange.Location = New System.Drawing.Point(7, 36)
        Me.radDayRange.Name = "radDayRange"
        Me.radDayRange.Size = New System.Drawing.Size(70, 17)
        Me.radDayRange.TabIndex = 6
        Me.radDayRange.TabStop = True
        Me.radDayRange.Text = "Day Rge:"
        Me.radDayRange.UseVisualStyleBackColor = True
        '
        'radOneDay
        '
        Me.radOneDay.AutoSize = True
        Me.radOneDay.Location = New System.Drawing.Point(7, 14)
        Me.radOneDay.Name = "radOneDay"
        Me.radOneDay.Size = New System.Drawing.Size(67, 17)
        Me.radOneDay.TabIndex = 5
        Me.radOneDay.TabStop = True
        Me.radOneDay.Text = "One Day"
        Me.radOneDay.UseVisualStyleBackColor = True
        '
        'grpTblSelection
        '
        Me.grpTblSelection.Controls.Add(Me.radEarnings)
        Me.grpTblSelection.Controls.Add(Me.chkMoreOptions)
        Me.grpTblSelection.Controls.Add(Me.radTransaction)
        Me.grpTblSelection.Controls.Add(Me.radPL)
        Me.grpTblSelection.Controls.Add(Me.radPosition)
        Me.grpTblSelection.Location = New System.Drawing.Point(-3, 161)
        Me.grpTblSelection.Name = "grpTblSelection"
        Me.grpTblSelection.Size = New System.Drawing.Size(192, 77)
        Me.grpTblSelection.TabIndex = 23
        Me.grpTblSelection.TabStop = False
        Me.grpTblSelection.Text = "Detail Information Selection"
        '
        'radEarnings
        '
        Me.radEarnings.AutoSize = True
        Me.radEarnings.Location = New System.Drawing.Point(10, 46)
        Me.radEarnings.Name = "radEarnings"
        Me.radEarnings.Size = New System.Drawing.Size(66, 17)
        Me.radEarnings.TabIndex = 2
        Me.radEarnings.TabStop = True
        Me.radEarnings.Text = "Earnings"
        Me.radEarnings.UseVisualStyleBackColor = True
        '
        'chkMoreOptions
        '
        Me.chkMoreOptions.AutoSize = True
        Me.chkMoreOptions.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkMoreOptions.Location = New System.Drawing.Point(100, 31)
        Me.chkMoreOptions.Name = "chkMoreOptions"
        Me.chkMoreOptions.Size = New System.Drawing.Size(89, 17)
        Me.chkMoreOptions.TabIndex = 4
        Me.chkMoreOptions.Text = "More Options"
        Me.chkMoreOptions.UseVisualStyleBackColor = True
        '
        'radTransaction
        '
        Me.radTransaction.AutoSize = True
        Me.radTransaction.Location = New System.Drawing.Point(10, 30)
        Me.radTransaction.Name = "radTransaction"
        Me.radTransaction.Size = New System.Drawing.Size(86, 17)
        Me.radTransaction.TabIndex = 1
        Me.radTransaction.TabStop = True
        Me.radTransaction.Text = "Transactions"
        Me.radTransaction.UseVisualStyleBackColor = True
        '
        'radPL
        '
        Me.radPL.AutoSize = True
        Me.radPL.Location = New System.Drawing.Point(102, 14)
        Me.radPL.Name = "radPL"
        Me.radPL.Size = New System.Drawing.Size(62, 17)
        Me.radPL.TabIndex = 3
        Me.radPL.TabStop = True
        Me.radPL.Text = "P and L"
        Me.radPL.UseVisualStyleBackColor = True
        '
        'radPosition
        '
        Me.radPosition.AutoSize = True
        Me.radPosition.Checked = True
        Me.radPosition.Location = New System.Drawing.Point(10, 14)
        Me.radPosition.Name = "radPosition"
        Me.radPosition.Size = New System.Drawing.Size(67, 17)
        Me.radPosition.TabIndex = 0
        Me.radPosition.TabStop = True
        Me.radPosition.Text = "Positions"
        Me.radPosition.UseVisualStyleBackColor = True
        '
        'grpAcct
        '
        Me.grpAcct.Controls.Add(Me.lblRemovingAcctHldr)
        Me.grpAcct.Controls.Add(Me.lblAdd)
        Me.grpAcct.Controls.Add(Me.btnAddCash)
        Me.grpAcct.Controls.Add(Me.lblAddNewAcct)
        Me.grpAcct.Controls.Add(Me.chkItsPensionAcct)
        Me.grpAcct.Controls.Add(Me.btnRefresh)
        Me.grpAcct.Controls.Add(Me.cboBrokerID)
        Me.grpAcct.Controls.Add(Me.txtMaturity)
        Me.grpAcct.Controls.Add(Me.txtOpendate)
        Me.grpAcct.Controls.Add(Me.txtAccumEarnings)
        Me.grpAcct.Controls.Add(Me.btnAcctMask)
        Me.grpAcct.Controls.Add(Me.Label7)
        Me.grpAcct.Controls.Add(Me.txtAccount)
        Me.grpAcct.Controls.Add(Me.btnClose)
        Me.grpAcct.Controls.Add(Me.Label18)
        Me.grpAcct.Controls.Add(Me.txtCashBal)
        Me.grpAcct.Controls.Add(Me.lstAcctHolders)
        Me.grpAcct.Controls.Add(Me.btnUpdate)
        Me.grpAcct.Controls.Add(Me.Label13)
        Me.grpAcct.Controls.Add(Me.txtAcctDesc)
        Me.grpAcct.Controls.Add(Me.dtMaturity)
        Me.grpAcct.Controls.Add(Me.lblMaturity)
        Me.grpAcct.Controls.Add(Me.dtOpendate)
        Me.grpAcct.Controls.Add(Me.Label16)
        Me.grpAcct.Controls.Add(Me.txtWithDraw)
        Me.grpAcct.Controls.Add(Me.txtCharges)
        Me.grpAcct.Controls.Add(Me.Label14)
        Me.grpAcct.Controls.Add(Me.cboType)
        Me.grpAcct.Controls.Add(Me.Label10)
        Me.grpAcct.Controls.Add(Me.txtID)
        Me.grpAcct.Controls.Add(Me.cboCategory)
        Me.grpAcct.Controls.Add(Me.Label9)
        Me.grpAcct.Controls.Add(Me.Label1)
        Me.grpAcct.Controls.Add(Me.Label8)
        Me.grpAcct.Controls.Add(Me.cboAcctNum)
        Me.grpAcct.Controls.Add(Me.lblBroker)
        Me.grpAcct.Controls.Add(Me.Label3)
        Me.grpAcct.Controls.Add(Me.txtInvestAmt)
        Me.grpAcct.Controls.Add(Me.Label4)
        Me.grpAcct.Controls.Add(Me.Label5)
        Me.grpAcct.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpAcct.Location = New System.Drawing.Point(3, 27)
        Me.grpAcct.Name = "grpAcct"
        Me.grpAcct.Size = New System.Drawing.Size(789, 128)
        Me.grpAcct.TabIndex = 19
        Me.grpAcct.TabStop = False
        Me.grpAcct.Text = "Account"
        '
        'lblRemovingAcctHldr
        '
        Me.lblRemovingAcctHldr.AutoSize = True
        Me.lblRemovingAcctHldr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRemovingAcctHldr.ForeColor = System.Drawing.SystemColors.Highlight
        Me.lblRemovingAcctHldr.Location = New System.Drawing.Point(651, 77)
        Me.lblRemovingAcctHldr.Name = "lblRemovingAcctHldr"
        Me.lblRemovingAcctHldr.Size = New System.Drawing.Size(47, 13)
        Me.lblRemovingAcctHldr.TabIndex = 40
        Me.lblRemovingAcctHldr.Text = "Remove"
        '
        'lblAdd
        '
        Me.lblAdd.AutoSize = True
        Me.lblAdd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAdd.ForeColor = System.Drawing.SystemColors.Highlight
        Me.lblAdd.Location = New System.Drawing.Point(624, 77)
        Me.lblAdd.Name = "lblAdd"
        Me.lblAdd.Size = New System.Drawing.Size(26, 13)
        Me.lblAdd.TabIndex = 39
        Me.lblAdd.Text = "Add"
        '
        'btnAddCash
        '
        Me.btnAddCash.Image = My.Resources.Resources.Go1
        Me.btnAddCash.Location = New System.Drawing.Point(364, 99)
        Me.btnAddCash.Name = "btnAddCash"
        Me.btnAddCash.Size = New System.Drawing.Size(22, 23)
        Me.btnAddCash.TabIndex = 38
        Me.btnAddCash.UseVisualStyleBackColor = True
        Me.btnAddCash.Visible = False
        '
        'lblAddNewAcct
        '
        Me.lblAddNewAcct.AutoSize = True
        Me.lblAddNewAcct.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAddNewAcct.ForeColor = System.Drawing.SystemColors.Highlight
        Me.lblAddNewAcct.Location = New System.Drawing.Point(106, 12)
        Me.lblAddNewAcct.Name = "lblAddNewAcct"
        Me.lblAddNewAcct.Size = New System.Drawing.Size(94, 13)
        Me.lblAddNewAcct.TabIndex = 37
        Me.lblAddNewAcct.Text = "Add New Account"
        '
        'chkItsPensionAcct
        '
        Me.chkItsPensionAcct.AutoSize = True
        Me.chkItsPensionAcct.Location = New System.Drawing.Point(70, 107)
        Me.chkItsPensionAcct.Name = "chkItsPensionAcct"
        Me.chkItsPensionAcct.Size = New System.Drawing.Size(130, 17)
        Me.chkItsPensionAcct.TabIndex = 4
        Me.chkItsPensionAcct.Text = "A Retirement Account"
        Me.chkItsPensionAcct.UseVisualStyleBackColor = True
        '
        'btnRefresh
        '
        Me.btnRefresh.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRefresh.Location = New System.Drawing.Point(704, 49)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(61, 23)
        Me.btnRefresh.TabIndex = 21
        Me.btnRefresh.Text = "Refresh"
        Me.btnRefresh.UseVisualStyleBackColor = True
        '
        'cboBrokerID
        '
        Me.cboBrokerID.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboBrokerID.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboBrokerID.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboBrokerID.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboBrokerID.FormattingEnabled = True
        Me.cboBrokerID.Location = New System.Drawing.Point(81, 80)
        Me.cboBrokerID.Name = "cboBrokerID"
        Me.cboBrokerID.Size = New System.Drawing.Size(119, 21)
        Me.cboBrokerID.Sorted = True
        Me.cboBrokerID.TabIndex = 3
        '
        'txtMaturity
        '
        Me.txtMaturity.BackColor = System.Drawing.SystemColors.Window
        Me.txtMaturity.Location = New System.Drawing.Point(603, 43)
        Me.txtMaturity.Name = "txtMaturity"
        Me.txtMaturity.Size = New System.Drawing.Size(78, 20)
        Me.txtMaturity.TabIndex = 15
        '
        'txtOpendate
        '
        Me.txtOpendate.BackColor = System.Drawing.SystemColors.Window
        Me.txtOpendate.Location = New System.Drawing.Point(603, 19)
        Me.txtOpendate.Name = "txtOpendate"
        Me.txtOpendate.Size = New System.Drawing.Size(78, 20)
        Me.txtOpendate.TabIndex = 13
        '
        'txtAccumEarnings
        '
        Me.txtAccumEarnings.Location = New System.Drawing.Point(447, 21)
        Me.txtAccumEarnings.Name = "txtAccumEarnings"
        Me.txtAccumEarnings.ReadOnly = True
        Me.txtAccumEarnings.Size = New System.Drawing.Size(81, 20)
        Me.txtAccumEarnings.TabIndex = 9
        Me.txtAccumEarnings.TabStop = False
        Me.txtAccumEarnings.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnAcctMask
        '
        Me.btnAcctMask.Location = New System.Drawing.Point(183, 52)
        Me.btnAcctMask.Name = "btnAcctMask"
        Me.btnAcctMask.Size = New System.Drawing.Size(17, 23)
        Me.btnAcctMask.TabIndex = 2
        Me.btnAcctMask.TabStop = False
        Me.btnAcctMask.Text = ".."
        Me.btnAcctMask.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(19, 57)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(58, 13)
        Me.Label7.TabIndex = 21
        Me.Label7.Text = "Account#*"
        '
        'txtAccount
        '
        Me.txtAccount.Location = New System.Drawing.Point(81, 54)
        Me.txtAccount.MaxLength = 30
        Me.txtAccount.Name = "txtAccount"
        Me.txtAccount.Size = New System.Drawing.Size(105, 20)
        Me.txtAccount.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.txtAccount, "Real account number. You can togle to hide or unhide by clicking the box next to i" & _
                "t.")
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(704, 99)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(61, 23)
        Me.btnClose.TabIndex = 22
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(392, 105)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(49, 13)
        Me.Label18.TabIndex = 33
        Me.Label18.Text = "Cash Bal"
        '
        'txtCashBal
        '
        Me.txtCashBal.Location = New System.Drawing.Point(447, 102)
        Me.txtCashBal.Name = "txtCashBal"
        Me.txtCashBal.ReadOnly = True
        Me.txtCashBal.Size = New System.Drawing.Size(81, 20)
        Me.txtCashBal.TabIndex = 12
        Me.txtCashBal.TabStop = False
        Me.txtCashBal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lstAcctHolders
        '
        Me.lstAcctHolders.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstAcctHolders.FormattingEnabled = True
        Me.lstAcctHolders.Location = New System.Drawing.Point(537, 92)
        Me.lstAcctHolders.Name = "lstAcctHolders"
        Me.lstAcctHolders.Size = New System.Drawing.Size(161, 30)
        Me.lstAcctHolders.TabIndex = 17
        Me.lstAcctHolders.TabStop = False
        '
        'btnUpdate
        '
        Me.btnUpdate.Location = New System.Drawing.Point(704, 20)
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.Size = New System.Drawing.Size(61, 23)
        Me.btnUpdate.TabIndex = 20
        Me.btnUpdate.Text = "Update"
        Me.btnUpdate.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(202, 24)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(61, 13)
        Me.Label13.TabIndex = 26
        Me.Label13.Text = "Acct Desc*"
        '
        'txtAcctDesc
        '
        Me.txtAcctDesc.Location = New System.Drawing.Point(265, 21)
        Me.txtAcctDesc.MaxLength = 60
        Me.txtAcctDesc.Name = "txtAcctDesc"
        Me.txtAcctDesc.Size = New System.Drawing.Size(116, 20)
        Me.txtAcctDesc.TabIndex = 5
        '
        'dtMaturity
        '
        Me.dtMaturity.Location = New System.Drawing.Point(680, 43)
        Me.dtMaturity.Name = "dtMaturity"
        Me.dtMaturity.Size = New System.Drawing.Size(18, 20)
        Me.dtMaturity.TabIndex = 16
        Me.dtMaturity.TabStop = False
        '
        'lblMaturity
        '
        Me.lblMaturity.AutoSize = True
        Me.lblMaturity.Location = New System.Drawing.Point(534, 48)
        Me.lblMaturity.Name = "lblMaturity"
        Me.lblMaturity.Size = New System.Drawing.Size(44, 13)
        Me.lblMaturity.TabIndex = 35
        Me.lblMaturity.Text = "Maturity"
        '
        'dtOpendate
        '
        Me.dtOpendate.Location = New System.Drawing.Point(603, 19)
        Me.dtOpendate.Name = "dtOpendate"
        Me.dtOpendate.Size = New System.Drawing.Size(95, 20)
        Me.dtOpendate.TabIndex = 14
        Me.dtOpendate.TabStop = False
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(387, 77)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(52, 13)
        Me.Label16.TabIndex = 32
        Me.Label16.Text = "Withdraw"
        '
        'txtWithDraw
        '
        Me.txtWithDraw.Location = New System.Drawing.Point(447, 74)
        Me.txtWithDraw.Name = "txtWithDraw"
        Me.txtWithDraw.ReadOnly = True
        Me.txtWithDraw.Size = New System.Drawing.Size(81, 20)
        Me.txtWithDraw.TabIndex = 11
        Me.txtWithDraw.TabStop = False
        Me.txtWithDraw.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtCharges
        '
        Me.txtCharges.Location = New System.Drawing.Point(447, 46)
        Me.txtCharges.Name = "txtCharges"
        Me.txtCharges.ReadOnly = True
        Me.txtCharges.Size = New System.Drawing.Size(81, 20)
        Me.txtCharges.TabIndex = 10
        Me.txtCharges.TabStop = False
        Me.txtCharges.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(395, 49)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(46, 13)
        Me.Label14.TabIndex = 31
        Me.Label14.Text = "Charges"
        '
        'cboType
        '
        Me.cboType.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboType.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboType.FormattingEnabled = True
        Me.cboType.Items.AddRange(New Object() {"Broker Account", "Certificate Deposit", "Checking", "Other", "Retirements Account", "Savings"})
        Me.cboType.Location = New System.Drawing.Point(265, 74)
        Me.cboType.Name = "cboType"
        Me.cboType.Size = New System.Drawing.Size(116, 21)
        Me.cboType.Sorted = True
        Me.cboType.TabIndex = 7
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(228, 78)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(35, 13)
        Me.Label10.TabIndex = 28
        Me.Label10.Text = "Type*"
        '
        'txtID
        '
        Me.txtID.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtID.Location = New System.Drawing.Point(9, 109)
        Me.txtID.Name = "txtID"
        Me.txtID.ReadOnly = True
        Me.txtID.Size = New System.Drawing.Size(31, 13)
        Me.txtID.TabIndex = 24
        Me.txtID.TabStop = False
        Me.txtID.Text = "9999"
        Me.txtID.Visible = False
        '
        'cboCategory
        '
        Me.cboCategory.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboCategory.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboCategory.FormattingEnabled = True
        Me.cboCategory.Items.AddRange(New Object() {"Bank Account", "Broker Account", "Other"})
        Me.cboCategory.Location = New System.Drawing.Point(265, 47)
        Me.cboCategory.Name = "cboCategory"
        Me.cboCategory.Size = New System.Drawing.Size(116, 21)
        Me.cboCategory.Sorted = True
        Me.cboCategory.TabIndex = 6
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(534, 74)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(90, 13)
        Me.Label9.TabIndex = 36
        Me.Label9.Text = "Account Holders*"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(6, 31)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(74, 13)
        Me.Label1.TabIndex = 20
        Me.Label1.Text = "Acct Name*"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(534, 22)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(63, 13)
        Me.Label8.TabIndex = 34
        Me.Label8.Text = "Open Date*"
        '
        'cboAcctNum
        '
        Me.cboAcctNum.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboAcctNum.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboAcctNum.FormattingEnabled = True
        Me.MyInvHelp.SetHelpString(Me.cboAcctNum, "")
        Me.cboAcctNum.Location = New System.Drawing.Point(81, 28)
        Me.cboAcctNum.MaxLength = 27
        Me.cboAcctNum.Name = "cboAcctNum"
        Me.MyInvHelp.SetShowHelp(Me.cboAcctNum, True)
        Me.cboAcctNum.Size = New System.Drawing.Size(119, 21)
        Me.cboAcctNum.Sorted = True
        Me.cboAcctNum.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.cboAcctNum, "Drop down and select an account (*=all accounts) to dispaly; or input a new accou" & _
                "nt to add.")
        '
        'lblBroker
        '
        Me.lblBroker.AutoSize = True
        Me.lblBroker.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBroker.ForeColor = System.Drawing.SystemColors.Highlight
        Me.lblBroker.Location = New System.Drawing.Point(38, 83)
        Me.lblBroker.Name = "lblBroker"
        Me.lblBroker.Size = New System.Drawing.Size(42, 13)
        Me.lblBroker.TabIndex = 22
        Me.lblBroker.Text = "Broker*"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(210, 52)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(53, 13)
        Me.Label3.TabIndex = 27
        Me.Label3.Text = "Category*"
        '
        'txtInvestAmt
        '
        Me.txtInvestAmt.Location = New System.Drawing.Point(265, 100)
        Me.txtInvestAmt.Name = "txtInvestAmt"
        Me.txtInvestAmt.ReadOnly = True
        Me.txtInvestAmt.Size = New System.Drawing.Size(100, 20)
        Me.txtInvestAmt.TabIndex = 8
        Me.txtInvestAmt.TabStop = False
        Me.txtInvestAmt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(385, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(56, 13)
        Me.Label4.TabIndex = 30
        Me.Label4.Text = "Acu Erngs"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(203, 104)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(60, 13)
        Me.Label5.TabIndex = 29
        Me.Label5.Text = "Capital Amt"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.AccountsToolStripMenuItem, Me.PortfolioToolStripMenuItem, Me.ProceduresAndReportsToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(792, 24)
        Me.MenuStrip1.TabIndex = 26
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DataImportToolStripMenuItem, Me.SaveToTextFileToolStripMenuItem, Me.BackupDatabaseToolStripMenuItem, Me.RestoreDatabaseToolStripMenuItem, Me.PageSetupToolStripMenuItem, Me.PrintOptionsToolStripMenuItem, Me.PrintPreviewToolStripMenuItem, Me.PrintToolStripMenuItem, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(35, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'DataImportToolStripMenuItem
        '
        Me.DataImportToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ImportDataFromBrToolStripMenuItem, Me.ViewImportLogFileToolStripMenuItem, Me.ViewSkippedDataFileToolStripMenuItem})
        Me.DataImportToolStripMenuItem.Name = "DataImportToolStripMenuItem"
        Me.DataImportToolStripMenuItem.Size = New System.Drawing.Size(210, 22)
        Me.DataImportToolStripMenuItem.Text = "Data Import"
        '
        'ImportDataFromBrToolStripMenuItem
        '
        Me.ImportDataFromBrToolStripMenuItem.Name = "ImportDataFromBrToolStripMenuItem"
        Me.ImportDataFromBrToolStripMenuItem.Size = New System.Drawing.Size(195, 22)
        Me.ImportDataFromBrToolStripMenuItem.Text = "Import Data From File"
        '
        'ViewImportLogFileToolStripMenuItem
        '
        Me.ViewImportLogFileToolStripMenuItem.Name = "ViewImportLogFileToolStripMenuItem"
        Me.ViewImportLogFileToolStripMenuItem.Size = New System.Drawing.Size(195, 22)
        Me.ViewImportLogFileToolStripMenuItem.Text = "View Import Log File"
        '
        'ViewSkippedDataFileToolStripMenuItem
        '
        Me.ViewSkippedDataFileToolStripMenuItem.Name = "ViewSkippedDataFileToolStripMenuItem"
        Me.ViewSkippedDataFileToolStripMenuItem.Size = New System.Drawing.Size(195, 22)
        Me.ViewSkippedDataFileToolStripMenuItem.Text = "View Skipped Data  File"
        '
        'SaveToTextFileToolStripMenuItem
        '
        Me.SaveToTextFileToolStripMenuItem.Name = "SaveToTextFileToolStripMenuItem"
        Me.SaveToTextFileToolStripMenuItem.Size = New System.Drawing.Size(210, 22)
        Me.SaveToTextFileToolStripMenuItem.Text = "View or Export Data Table"
        '
        'BackupDatabaseToolStripMenuItem
        '
        Me.BackupDatabaseToolStripMenuItem.Name = "BackupDatabaseToolStripMenuItem"
        Me.BackupDatabaseToolStripMenuItem.Size = New System.Drawing.Size(210, 22)
        Me.BackupDatabaseToolStripMenuItem.Text = "Backup Database"
        '
        'RestoreDatabaseToolStripMenuItem
        '
        Me.RestoreDatabaseToolStripMenuItem.Name = "RestoreDatabaseToolStripMenuItem"
        Me.RestoreDatabaseToolStripMenuItem.Size = New System.Drawing.Size(210, 22)
        Me.RestoreDatabaseToolStripMenuItem.Text = "Restore Database"
        '
        'PageSetupToolStripMenuItem
        '
        Me.PageSetupToolStripMenuItem.Name = "PageSetupToolStripMenuItem"
        Me.PageSetupToolStripMenuItem.Size = New System.Drawing.Size(210, 22)
        Me.PageSetupToolStripMenuItem.Text = "Page Setup"
        '
        'PrintOptionsToolStripMenuItem
        '
        Me.PrintOptionsToolStripMenuItem.Name = "PrintOptionsToolStripMenuItem"
        Me.PrintOptionsToolStripMenuItem.Size = New System.Drawing.Size(210, 22)
        Me.PrintOptionsToolStripMenuItem.Text = "Print Options"
        '
        'PrintPreviewToolStripMenuItem
        '
        Me.PrintPreviewToolStripMenuItem.Name = "PrintPreviewToolStripMenuItem"
        Me.PrintPreviewToolStripMenuItem.Size = New System.Drawing.Size(210, 22)
        Me.PrintPreviewToolStripMenuItem.Text = "Print Preview"
        '
        'PrintToolStripMenuItem
        '
        Me.PrintToolStripMenuItem.Name = "PrintToolStripMenuItem"
        Me.PrintToolStripMenuItem.Size = New System.Drawing.Size(210, 22)
        Me.PrintToolStripMenuItem.Text = "Print"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(210, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'AccountsToolStripMenuItem
        '
        Me.AccountsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewAccountToolStripMenuItem, Me.AddNewUserToolStripMenuItem, Me.CashDepositOrWithdrawalToolStripMenuItem, Me.NewBrokerServiceProviderToolStripMenuItem})
        Me.AccountsToolStripMenuItem.Name = "AccountsToolStripMenuItem"
        Me.AccountsToolStripMenuItem.Size = New System.Drawing.Size(63, 20)
        Me.AccountsToolStripMenuItem.Text = "Accounts"
        '
        'NewAccountToolStripMenuItem
        '
        Me.NewAccountToolStripMenuItem.Name = "NewAccountToolStripMenuItem"
        Me.NewAccountToolStripMenuItem.Size = New System.Drawing.Size(312, 22)
        Me.NewAccountToolStripMenuItem.Text = "New Account"
        '
        'AddNewUserToolStripMenuItem
        '
        Me.AddNewUserToolStripMenuItem.Name = "AddNewUserToolStripMenuItem"
        Me.AddNewUserToolStripMenuItem.Size = New System.Drawing.Size(312, 22)
        Me.AddNewUserToolStripMenuItem.Text = "Manage User Account"
        '
        'CashDepositOrWithdrawalToolStripMenuItem
        '
        Me.CashDepositOrWithdrawalToolStripMenuItem.Name = "CashDepositOrWithdrawalToolStripMenuItem"
        Me.CashDepositOrWithdrawalToolStripMenuItem.Size = New System.Drawing.Size(312, 22)
        Me.CashDepositOrWithdrawalToolStripMenuItem.Text = "Manage Cash Deposit/Withdrawal And Charges"
        '
        'NewBrokerServiceProviderToolStripMenuItem
        '
        Me.NewBrokerServiceProviderToolStripMenuItem.Name = "NewBrokerServiceProviderToolStripMenuItem"
        Me.NewBrokerServiceProviderToolStripMenuItem.Size = New System.Drawing.Size(312, 22)
        Me.NewBrokerServiceProviderToolStripMenuItem.Text = "Manage Broker or Bank Profile"
        '
        'PortfolioToolStripMenuItem
        '
        Me.PortfolioToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ViewPortfolioToolStripMenuItem, Me.WatchListToolStripMenuItem, Me.ManageEarningsToolStripMenuItem})
        Me.PortfolioToolStripMenuItem.Name = "PortfolioToolStripMenuItem"
        Me.PortfolioToolStripMenuItem.Size = New System.Drawing.Size(59, 20)
        Me.PortfolioToolStripMenuItem.Text = "Portfolio"
        '
        'ViewPortfolioToolStripMenuItem
        '
        Me.ViewPortfolioToolStripMenuItem.Name = "ViewPortfolioToolStripMenuItem"
        Me.ViewPortfolioToolStripMenuItem.Size = New System.Drawing.Size(195, 22)
        Me.ViewPortfolioToolStripMenuItem.Text = "Portfolio Buy/Sell Entry"
        '
        'WatchListToolStripMenuItem
        '
        Me.WatchListToolStripMenuItem.Name = "WatchListToolStripMenuItem"
        Me.WatchListToolStripMenuItem.Size = New System.Drawing.Size(195, 22)
        Me.WatchListToolStripMenuItem.Text = "Manage Stock Profile"
        '
        'ManageEarningsToolStripMenuItem
        '
        Me.ManageEarningsToolStripMenuItem.Name = "ManageEarningsToolStripMenuItem"
        Me.ManageEarningsToolStripMenuItem.Size = New System.Drawing.Size(195, 22)
        Me.ManageEarningsToolStripMenuItem.Text = "Manage Earnings"
        '
        'ProceduresAndReportsToolStripMenuItem
        '
        Me.ProceduresAndReportsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ResetEarningsYTDBalanceToolStripMenuItem, Me.ArchiveTransactionRecordsToolStripMenuItem, Me.PurgeTransactionHistoryToolStripMenuItem, Me.CompactDatabaseToolStripMenuItem})
        Me.ProceduresAndReportsToolStripMenuItem.Name = "ProceduresAndReportsToolStripMenuItem"
        Me.ProceduresAndReportsToolStripMenuItem.Size = New System.Drawing.Size(76, 20)
        Me.ProceduresAndReportsToolStripMenuItem.Text = "Procedures "
        '
        'ResetEarningsYTDBalanceToolStripMenuItem
        '
        Me.ResetEarningsYTDBalanceToolStripMenuItem.Name = "ResetEarningsYTDBalanceToolStripMenuItem"
        Me.ResetEarningsYTDBalanceToolStripMenuItem.Size = New System.Drawing.Size(231, 22)
        Me.ResetEarningsYTDBalanceToolStripMenuItem.Text = "Reset Earnings YTD  Balance"
        '
        'ArchiveTransactionRecordsToolStripMenuItem
        '
        Me.ArchiveTransactionRecordsToolStripMenuItem.Name = "ArchiveTransactionRecordsToolStripMenuItem"
        Me.ArchiveTransactionRecordsToolStripMenuItem.Size = New System.Drawing.Size(231, 22)
        Me.ArchiveTransactionRecordsToolStripMenuItem.Text = "Archive Transaction Records"
        '
        'PurgeTransactionHistoryToolStripMenuItem
        '
        Me.PurgeTransactionHistoryToolStripMenuItem.Name = "PurgeTransactionHistoryToolStripMenuItem"
        Me.PurgeTransactionHistoryToolStripMenuItem.Size = New System.Drawing.Size(231, 22)
        Me.PurgeTransactionHistoryToolStripMenuItem.Text = "Purge Transaction History"
        '
        'CompactDatabaseToolStripMenuItem
        '
        Me.CompactDatabaseToolStripMenuItem.Name = "CompactDatabaseToolStripMenuItem"
        Me.CompactDatabaseToolStripMenuItem.Size = New System.Drawing.Size(231, 22)
        Me.CompactDatabaseToolStripMenuItem.Text = "Compact and Repair Database"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ContentsToolStripMenuItem, Me.AboutToolStripMenuItem, Me.EnterValidationCodeToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(40, 20)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'ContentsToolStripMenuItem
        '
        Me.ContentsToolStripMenuItem.Name = "ContentsToolStripMenuItem"
        Me.ContentsToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.ContentsToolStripMenuItem.Text = "Contents"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.AboutToolStripMenuItem.Text = "About"
        '
        'EnterValidationCodeToolStripMenuItem
        '
        Me.EnterValidationCodeToolStripMenuItem.Name = "EnterValidationCodeToolStripMenuItem"
        Me.EnterValidationCodeToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.EnterValidationCodeToolStripMenuItem.Text = "Enter Validation Code"
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.TabControl1)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.TabControl2)
        Me.SplitContainer2.Size = New System.Drawing.Size(792, 321)
        Me.SplitContainer2.SplitterDistance = 248
        Me.SplitContainer2.TabIndex = 0
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(248, 321)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.grpCategory)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(240, 295)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Category"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'grpCategory
        '
        Me.grpCategory.Controls.Add(Me.lblOther)
        Me.grpCategory.Controls.Add(Me.txtOther2)
        Me.grpCategory.Controls.Add(Me.txtOther)
        Me.grpCategory.Controls.Add(Me.lblFixIncome)
        Me.grpCategory.Controls.Add(Me.lblBal)
        Me.grpCategory.Controls.Add(Me.lblEQ1)
        Me.grpCategory.Controls.Add(Me.txtFixPcnt)
        Me.grpCategory.Controls.Add(Me.txtTLFix)
        Me.grpCategory.Controls.Add(Me.txtBalPcnt)
        Me.grpCategory.Controls.Add(Me.txtTLBal)
        Me.grpCategory.Controls.Add(Me.txtEQpcnt)
        Me.grpCategory.Controls.Add(Me.txtTLEQ)
        Me.grpCategory.Controls.Add(Me.lblPcnt)
        Me.grpCategory.Controls.Add(Me.lblAmount)
        Me.grpCategory.Controls.Add(Me.lblMV)
        Me.grpCategory.Controls.Add(Me.txtMVpcnt)
        Me.grpCategory.Controls.Add(Me.txtTLMVAmt)
        Me.grpCategory.Location = New System.Drawing.Point(5, 6)
        Me.grpCategory.Name = "grpCategory"
        Me.grpCategory.Size = New System.Drawing.Size(229, 160)
        Me.grpCategory.TabIndex = 0
        Me.grpCategory.TabStop = False
        Me.grpCategory.Text = "Category Allocatioin"
        '
        'lblOther
        '
        Me.lblOther.AutoSize = True
        Me.lblOther.Location = New System.Drawing.Point(0, 134)
        Me.lblOther.Name = "lblOther"
        Me.lblOther.Size = New System.Drawing.Size(33, 13)
        Me.lblOther.TabIndex = 16
        Me.lblOther.Text = "Other"
        '
        'txtOther2
        '
        Me.txtOther2.Location = New System.Drawing.Point(167, 132)
        Me.txtOther2.Name = "txtOther2"
        Me.txtOther2.ReadOnly = True
        Me.txtOther2.Size = New System.Drawing.Size(61, 20)
        Me.txtOther2.TabIndex = 15
        Me.txtOther2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtOther
        '
        Me.txtOther.Location = New System.Drawing.Point(85, 132)
        Me.txtOther.Name = "txtOther"
        Me.txtOther.ReadOnly = True
        Me.txtOther.Size = New System.Drawing.Size(78, 20)
        Me.txtOther.TabIndex = 14
        Me.txtOther.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblFixIncome
        '
        Me.lblFixIncome.AutoSize = True
        Me.lblFixIncome.Location = New System.Drawing.Point(0, 108)
        Me.lblFixIncome.Name = "lblFixIncome"
        Me.lblFixIncome.Size = New System.Drawing.Size(58, 13)
        Me.lblFixIncome.TabIndex = 13
        Me.lblFixIncome.Text = "Fix Income"
        '
        'lblBal
        '
        Me.lblBal.AutoSize = True
        Me.lblBal.Location = New System.Drawing.Point(0, 81)
        Me.lblBal.Name = "lblBal"
        Me.lblBal.Size = New System.Drawing.Size(52, 13)
        Me.lblBal.TabIndex = 12
        Me.lblBal.Text = "Balanced"
        '
        'lblEQ1
        '
        Me.lblEQ1.AutoSize = True
        Me.lblEQ1.Location = New System.Drawing.Point(1, 55)
        Me.lblEQ1.Name = "lblEQ1"
        Me.lblEQ1.Size = New System.Drawing.Size(36, 13)
        Me.lblEQ1.TabIndex = 11
        Me.lblEQ1.Text = "Equity"
        '
        'txtFixPcnt
        '
        Me.txtFixPcnt.Location = New System.Drawing.Point(169, 106)
        Me.txtFixPcnt.Name = "txtFixPcnt"
        Me.txtFixPcnt.ReadOnly = True
        Me.txtFixPcnt.Size = New System.Drawing.Size(59, 20)
        Me.txtFixPcnt.TabIndex = 10
        Me.txtFixPcnt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTLFix
        '
        Me.txtTLFix.Location = New System.Drawing.Point(85, 106)
        Me.txtTLFix.Name = "txtTLFix"
        Me.txtTLFix.ReadOnly = True
        Me.txtTLFix.Size = New System.Drawing.Size(79, 20)
        Me.txtTLFix.TabIndex = 9
        Me.txtTLFix.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtBalPcnt
        '
        Me.txtBalPcnt.Location = New System.Drawing.Point(169, 79)
        Me.txtBalPcnt.Name = "txtBalPcnt"
        Me.txtBalPcnt.ReadOnly = True
        Me.txtBalPcnt.Size = New System.Drawing.Size(59, 20)
        Me.txtBalPcnt.TabIndex = 8
        Me.txtBalPcnt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTLBal
        '
        Me.txtTLBal.Location = New System.Drawing.Point(85, 79)
        Me.txtTLBal.Name = "txtTLBal"
        Me.txtTLBal.ReadOnly = True
        Me.txtTLBal.Size = New System.Drawing.Size(79, 20)
        Me.txtTLBal.TabIndex = 7
        Me.txtTLBal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtEQpcnt
        '
        Me.txtEQpcnt.Location = New System.Drawing.Point(169, 53)
        Me.txtEQpcnt.Name = "txtEQpcnt"
        Me.txtEQpcnt.ReadOnly = True
        Me.txtEQpcnt.Size = New System.Drawing.Size(60, 20)
        Me.txtEQpcnt.TabIndex = 6
        Me.txtEQpcnt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTLEQ
        '
        Me.txtTLEQ.Location = New System.Drawing.Point(85, 52)
        Me.txtTLEQ.Name = "txtTLEQ"
        Me.txtTLEQ.ReadOnly = True
        Me.txtTLEQ.Size = New System.Drawing.Size(78, 20)
        Me.txtTLEQ.TabIndex = 5
        Me.txtTLEQ.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblPcnt
        '
        Me.lblPcnt.AutoSize = True
        Me.lblPcnt.Location = New System.Drawing.Point(177, 10)
        Me.lblPcnt.Name = "lblPcnt"
        Me.lblPcnt.Size = New System.Drawing.Size(44, 13)
        Me.lblPcnt.TabIndex = 4
        Me.lblPcnt.Text = "Percent"
        Me.lblPcnt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblAmount
        '
        Me.lblAmount.AutoSize = True
        Me.lblAmount.Location = New System.Drawing.Point(121, 10)
        Me.lblAmount.Name = "lblAmount"
        Me.lblAmount.Size = New System.Drawing.Size(43, 13)
        Me.lblAmount.TabIndex = 3
        Me.lblAmount.Text = "Amount"
        Me.lblAmount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblMV
        '
        Me.lblMV.AutoSize = True
        Me.lblMV.Location = New System.Drawing.Point(1, 28)
        Me.lblMV.Name = "lblMV"
        Me.lblMV.Size = New System.Drawing.Size(70, 13)
        Me.lblMV.TabIndex = 2
        Me.lblMV.Text = "Market Value"
        '
        'txtMVpcnt
        '
        Me.txtMVpcnt.Location = New System.Drawing.Point(169, 26)
        Me.txtMVpcnt.Name = "txtMVpcnt"
        Me.txtMVpcnt.ReadOnly = True
        Me.txtMVpcnt.Size = New System.Drawing.Size(60, 20)
        Me.txtMVpcnt.TabIndex = 1
        Me.txtMVpcnt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTLMVAmt
        '
        Me.txtTLMVAmt.Location = New System.Drawing.Point(85, 26)
        Me.txtTLMVAmt.Name = "txtTLMVAmt"
        Me.txtTLMVAmt.ReadOnly = True
        Me.txtTLMVAmt.Size = New System.Drawing.Size(78, 20)
        Me.txtTLMVAmt.TabIndex = 0
        Me.txtTLMVAmt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.grpCapSize)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(240, 295)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Cap Size"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'grpCapSize
        '
        Me.grpCapSize.Controls.Add(Me.txtOtherCapPcnt)
        Me.grpCapSize.Controls.Add(Me.txtOtherCap)
        Me.grpCapSize.Controls.Add(Me.Label28)
        Me.grpCapSize.Controls.Add(Me.txtMicroCapPcnt)
        Me.grpCapSize.Controls.Add(Me.txtTLMicroCap)
        Me.grpCapSize.Controls.Add(Me.Label24)
        Me.grpCapSize.Controls.Add(Me.Label22)
        Me.grpCapSize.Controls.Add(Me.Label23)
        Me.grpCapSize.Controls.Add(Me.lblEQ)
        Me.grpCapSize.Controls.Add(Me.txtSMCapPcnt)
        Me.grpCapSize.Controls.Add(Me.txtTLSmCap)
        Me.grpCapSize.Controls.Add(Me.txtMidCapPcnt)
        Me.grpCapSize.Controls.Add(Me.txtTLMidCap)
        Me.grpCapSize.Controls.Add(Me.txtBigCapPcnt)
        Me.grpCapSize.Controls.Add(Me.txtTLBigCap)
        Me.grpCapSize.Controls.Add(Me.Label25)
        Me.grpCapSize.Controls.Add(Me.Label26)
        Me.grpCapSize.Controls.Add(Me.Label27)
        Me.grpCapSize.Controls.Add(Me.txtMV2pcnt)
        Me.grpCapSize.Controls.Add(Me.txtTLMV2)
        Me.grpCapSize.Location = New System.Drawing.Point(4, 6)
        Me.grpCapSize.Name = "grpCapSize"
        Me.grpCapSize.Size = New System.Drawing.Size(224, 192)
        Me.grpCapSize.TabIndex = 1
        Me.grpCapSize.TabStop = False
        Me.grpCapSize.Text = "Capitalization Allocation"
        '
        'txtOtherCapPcnt
        '
        Me.txtOtherCapPcnt.Location = New System.Drawing.Point(161, 159)
        Me.txtOtherCapPcnt.Name = "txtOtherCapPcnt"
        Me.txtOtherCapPcnt.ReadOnly = True
        Me.txtOtherCapPcnt.Size = New System.Drawing.Size(47, 20)
        Me.txtOtherCapPcnt.TabIndex = 18
        Me.txtOtherCapPcnt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtOtherCap
        '
        Me.txtOtherCap.Location = New System.Drawing.Point(65, 160)
        Me.txtOtherCap.Name = "txtOtherCap"
        Me.txtOtherCap.ReadOnly = True
        Me.txtOtherCap.Size = New System.Drawing.Size(90, 20)
        Me.txtOtherCap.TabIndex = 17
        Me.txtOtherCap.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(5, 162)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(33, 13)
        Me.Label28.TabIndex = 16
        Me.Label28.Text = "Other"
        '
        'txtMicroCapPcnt
        '
        Me.txtMicroCapPcnt.Location = New System.Drawing.Point(161, 133)
        Me.txtMicroCapPcnt.Name = "txtMicroCapPcnt"
        Me.txtMicroCapPcnt.ReadOnly = True
        Me.txtMicroCapPcnt.Size = New System.Drawing.Size(47, 20)
        Me.txtMicroCapPcnt.TabIndex = 15
        Me.txtMicroCapPcnt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTLMicroCap
        '
        Me.txtTLMicroCap.Location = New System.Drawing.Point(65, 133)
        Me.txtTLMicroCap.Name = "txtTLMicroCap"
        Me.txtTLMicroCap.ReadOnly = True
        Me.txtTLMicroCap.Size = New System.Drawing.Size(90, 20)
        Me.txtTLMicroCap.TabIndex = 14
        Me.txtTLMicroCap.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(5, 136)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(55, 13)
        Me.Label24.TabIndex = 2
        Me.Label24.Text = "Micro Cap"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(2, 110)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(45, 13)
        Me.Label22.TabIndex = 13
        Me.Label22.Text = "SM Cap"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(2, 83)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(46, 13)
        Me.Label23.TabIndex = 12
        Me.Label23.Text = "Mid Cap"
        '
        'lblEQ
        '
        Me.lblEQ.AutoSize = True
        Me.lblEQ.Location = New System.Drawing.Point(2, 57)
        Me.lblEQ.Name = "lblEQ"
        Me.lblEQ.Size = New System.Drawing.Size(44, 13)
        Me.lblEQ.TabIndex = 11
        Me.lblEQ.Text = "Big Cap"
        '
        'txtSMCapPcnt
        '
        Me.txtSMCapPcnt.Location = New System.Drawing.Point(160, 107)
        Me.txtSMCapPcnt.Name = "txtSMCapPcnt"
        Me.txtSMCapPcnt.ReadOnly = True
        Me.txtSMCapPcnt.Size = New System.Drawing.Size(47, 20)
        Me.txtSMCapPcnt.TabIndex = 10
        Me.txtSMCapPcnt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTLSmCap
        '
        Me.txtTLSmCap.Location = New System.Drawing.Point(65, 107)
        Me.txtTLSmCap.Name = "txtTLSmCap"
        Me.txtTLSmCap.ReadOnly = True
        Me.txtTLSmCap.Size = New System.Drawing.Size(90, 20)
        Me.txtTLSmCap.TabIndex = 9
        Me.txtTLSmCap.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtMidCapPcnt
        '
        Me.txtMidCapPcnt.Location = New System.Drawing.Point(160, 80)
        Me.txtMidCapPcnt.Name = "txtMidCapPcnt"
        Me.txtMidCapPcnt.ReadOnly = True
        Me.txtMidCapPcnt.Size = New System.Drawing.Size(47, 20)
        Me.txtMidCapPcnt.TabIndex = 8
        Me.txtMidCapPcnt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTLMidCap
        '
        Me.txtTLMidCap.Location = New System.Drawing.Point(65, 80)
        Me.txtTLMidCap.Name = "txtTLMidCap"
        Me.txtTLMidCap.ReadOnly = True
        Me.txtTLMidCap.Size = New System.Drawing.Size(90, 20)
        Me.txtTLMidCap.TabIndex = 7
        Me.txtTLMidCap.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtBigCapPcnt
        '
        Me.txtBigCapPcnt.Location = New System.Drawing.Point(161, 54)
        Me.txtBigCapPcnt.Name = "txtBigCapPcnt"
        Me.txtBigCapPcnt.ReadOnly = True
        Me.txtBigCapPcnt.Size = New System.Drawing.Size(47, 20)
        Me.txtBigCapPcnt.TabIndex = 6
        Me.txtBigCapPcnt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTLBigCap
        '
        Me.txtTLBigCap.Location = New System.Drawing.Point(65, 53)
        Me.txtTLBigCap.Name = "txtTLBigCap"
        Me.txtTLBigCap.ReadOnly = True
        Me.txtTLBigCap.Size = New System.Drawing.Size(89, 20)
        Me.txtTLBigCap.TabIndex = 5
        Me.txtTLBigCap.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(163, 11)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(44, 13)
        Me.Label25.TabIndex = 4
        Me.Label25.Text = "Percent"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(110, 11)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(43, 13)
        Me.Label26.TabIndex = 3
        Me.Label26.Text = "Amount"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(5, 30)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(32, 13)
        Me.Label27.TabIndex = 2
        Me.Label27.Text = "M. V."
        '
        'txtMV2pcnt
        '
        Me.txtMV2pcnt.Location = New System.Drawing.Point(160, 27)
        Me.txtMV2pcnt.Name = "txtMV2pcnt"
        Me.txtMV2pcnt.ReadOnly = True
        Me.txtMV2pcnt.Size = New System.Drawing.Size(48, 20)
        Me.txtMV2pcnt.TabIndex = 1
        Me.txtMV2pcnt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTLMV2
        '
        Me.txtTLMV2.Location = New System.Drawing.Point(65, 27)
        Me.txtTLMV2.Name = "txtTLMV2"
        Me.txtTLMV2.ReadOnly = True
        Me.txtTLMV2.Size = New System.Drawing.Size(89, 20)
        Me.txtTLMV2.TabIndex = 0
        Me.txtTLMV2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.grpReturnOnInvestment)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(240, 295)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Return On Investment"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'grpReturnOnInvestment
        '
        Me.grpReturnOnInvestment.Controls.Add(Me.Label15)
        Me.grpReturnOnInvestment.Controls.Add(Me.txtShtPosAdj)
        Me.grpReturnOnInvestment.Controls.Add(Me.Label6)
        Me.grpReturnOnInvestment.Controls.Add(Me.txtGLpcnt)
        Me.grpReturnOnInvestment.Controls.Add(Me.Label29)
        Me.grpReturnOnInvestment.Controls.Add(Me.Label34)
        Me.grpReturnOnInvestment.Controls.Add(Me.txtTLMV3)
        Me.grpReturnOnInvestment.Controls.Add(Me.txtGainOrLoss)
        Me.grpReturnOnInvestment.Controls.Add(Me.txtTLCash)
        Me.grpReturnOnInvestment.Controls.Add(Me.Label33)
        Me.grpReturnOnInvestment.Controls.Add(Me.txtUnReInvEarngs)
        Me.grpReturnOnInvestment.Controls.Add(Me.Label32)
        Me.grpReturnOnInvestment.Controls.Add(Me.txtTLValues)
        Me.grpReturnOnInvestment.Controls.Add(Me.Label31)
        Me.grpReturnOnInvestment.Controls.Add(Me.txtTLInvestment)
        Me.grpReturnOnInvestment.Controls.Add(Me.Label30)
        Me.grpReturnOnInvestment.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpReturnOnInvestment.Location = New System.Drawing.Point(3, 12)
        Me.grpReturnOnInvestment.Name = "grpReturnOnInvestment"
        Me.grpReturnOnInvestment.Size = New System.Drawing.Size(234, 248)
        Me.grpReturnOnInvestment.TabIndex = 12
        Me.grpReturnOnInvestment.TabStop = False
        Me.grpReturnOnInvestment.Text = "Return On Investments"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(5, 53)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(90, 13)
        Me.Label15.TabIndex = 9
        Me.Label15.Text = "+ Sht Position Adj"
        '
        'txtShtPosAdj
        '
        Me.txtShtPosAdj.Location = New System.Drawing.Point(105, 50)
        Me.txtShtPosAdj.Name = "txtShtPosAdj"
        Me.txtShtPosAdj.ReadOnly = True
        Me.txtShtPosAdj.Size = New System.Drawing.Size(119, 20)
        Me.txtShtPosAdj.TabIndex = 1
        Me.txtShtPosAdj.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(4, 212)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(66, 13)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "G/L Percent"
        '
        'txtGLpcnt
        '
        Me.txtGLpcnt.Location = New System.Drawing.Point(105, 209)
        Me.txtGLpcnt.Name = "txtGLpcnt"
        Me.txtGLpcnt.ReadOnly = True
        Me.txtGLpcnt.Size = New System.Drawing.Size(119, 20)
        Me.txtGLpcnt.TabIndex = 7
        Me.txtGLpcnt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(6, 25)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(74, 13)
        Me.Label29.TabIndex = 8
        Me.Label29.Text = "Potfolio Worth"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(7, 190)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(65, 13)
        Me.Label34.TabIndex = 14
        Me.Label34.Text = "= Gain/Loss"
        '
        'txtTLMV3
        '
        Me.txtTLMV3.Location = New System.Drawing.Point(105, 24)
        Me.txtTLMV3.Name = "txtTLMV3"
        Me.txtTLMV3.ReadOnly = True
        Me.txtTLMV3.Size = New System.Drawing.Size(119, 20)
        Me.txtTLMV3.TabIndex = 0
        Me.txtTLMV3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtGainOrLoss
        '
        Me.txtGainOrLoss.Location = New System.Drawing.Point(105, 183)
        Me.txtGainOrLoss.Name = "txtGainOrLoss"
        Me.txtGainOrLoss.ReadOnly = True
        Me.txtGainOrLoss.Size = New System.Drawing.Size(119, 20)
        Me.txtGainOrLoss.TabIndex = 6
        Me.txtGainOrLoss.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTLCash
        '
        Me.txtTLCash.Location = New System.Drawing.Point(105, 78)
        Me.txtTLCash.Name = "txtTLCash"
        Me.txtTLCash.ReadOnly = True
        Me.txtTLCash.Size = New System.Drawing.Size(119, 20)
        Me.txtTLCash.TabIndex = 2
        Me.txtTLCash.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(4, 164)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(84, 13)
        Me.Label33.TabIndex = 13
        Me.Label33.Text = "- Capital Amount"
        '
        'txtUnReInvEarngs
        '
        Me.txtUnReInvEarngs.Location = New System.Drawing.Point(105, 104)
        Me.txtUnReInvEarngs.Name = "txtUnReInvEarngs"
        Me.txtUnReInvEarngs.ReadOnly = True
        Me.txtUnReInvEarngs.Size = New System.Drawing.Size(119, 20)
        Me.txtUnReInvEarngs.TabIndex = 3
        Me.txtUnReInvEarngs.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(4, 138)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(59, 13)
        Me.Label32.TabIndex = 12
        Me.Label32.Text = "= TL Value"
        '
        'txtTLValues
        '
        Me.txtTLValues.Location = New System.Drawing.Point(105, 131)
        Me.txtTLValues.Name = "txtTLValues"
        Me.txtTLValues.ReadOnly = True
        Me.txtTLValues.Size = New System.Drawing.Size(119, 20)
        Me.txtTLValues.TabIndex = 4
        Me.txtTLValues.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(6, 105)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(60, 13)
        Me.Label31.TabIndex = 11
        Me.Label31.Text = "+ Other Adj"
        '
        'txtTLInvestment
        '
        Me.txtTLInvestment.Location = New System.Drawing.Point(105, 157)
        Me.txtTLInvestment.Name = "txtTLInvestment"
        Me.txtTLInvestment.ReadOnly = True
        Me.txtTLInvestment.Size = New System.Drawing.Size(119, 20)
        Me.txtTLInvestment.TabIndex = 5
        Me.txtTLInvestment.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(6, 79)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(40, 13)
        Me.Label30.TabIndex = 10
        Me.Label30.Text = "+ Cash"
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.TabPage4)
        Me.TabControl2.Controls.Add(Me.TabPage5)
        Me.TabControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl2.Location = New System.Drawing.Point(0, 0)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(540, 321)
        Me.TabControl2.TabIndex = 0
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.dgvMain)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(532, 295)
        Me.TabPage4.TabIndex = 0
        Me.TabPage4.Text = "Positions"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'dgvMain
        '
        Me.dgvMain.AllowUserToDeleteRows = False
        Me.dgvMain.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvMain.Location = New System.Drawing.Point(3, 3)
        Me.dgvMain.Name = "dgvMain"
        Me.dgvMain.ReadOnly = True
        Me.dgvMain.Size = New System.Drawing.Size(526, 289)
        Me.dgvMain.TabIndex = 0
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.dgvCostView)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(532, 295)
        Me.TabPage5.TabIndex = 1
        Me.TabPage5.Text = "Positions In Cost View"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'dgvCostView
        '
        Me.dgvCostView.AllowUserToDeleteRows = False
        Me.dgvCostView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvCostView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvCostView.Location = New System.Drawing.Point(3, 3)
        Me.dgvCostView.Name = "dgvCostView"
        Me.dgvCostView.ReadOnly = True
        Me.dgvCostView.Size = New System.Drawing.Size(526, 289)
        Me.dgvCostView.TabIndex = 0
        '
        'MyInvHelp
        '
        Me.MyInvHelp.HelpNamespace = "miHelpProj.chm"
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'PrintPreviewDialog1
        '
        Me.PrintPreviewDialog1.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.ClientSize = New System.Drawing.Size(400, 300)
        Me.PrintPreviewDialog1.Enabled = True
        Me.PrintPreviewDialog1.Icon = CType(resources.GetObject("PrintPreviewDialog1.Icon"), System.Drawing.Icon)
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        Me.PrintPreviewDialog1.Visible = False
        '
        'FmAccount
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(792, 566)
        Me.Controls.Add(Me.SplitContainer1)
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "FmAccount"
        Me.Text = "Account Information"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.grpMoreOptions.ResumeLayout(False)
        Me.grpMoreOptions.PerformLayout()
        Me.grpDateSelection.ResumeLayout(False)
        Me.grpDateSelection.PerformLayout()
        Me.grpTblSelection.ResumeLayout(False)
        Me.grpTblSelection.PerformLayout()
        Me.grpAcct.ResumeLayout(False)
        Me.grpAcct.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        Me.SplitContainer2.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.grpCategory.ResumeLayout(False)
        Me.grpCategory.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.grpCapSize.ResumeLayout(False)
        Me.grpCapSize.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.grpReturnOnInvestment.ResumeLayout(False)
        Me.grpReturnOnInvestment.PerformLayout()
        Me.TabControl2.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        CType(Me.dgvMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        CType(Me.dgvCostView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
