<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FmIncomeReInvest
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FmIncomeReInvest))
        Me.grpEaningsSummary = New System.Windows.Forms.GroupBox()
        Me.chkEarningsReinvested = New System.Windows.Forms.CheckBox()
        Me.cboSymbol = New System.Windows.Forms.ComboBox()
        Me.lblSummaryStat = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtAccumEarnings = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtUnInvested = New System.Windows.Forms.TextBox()
        Me.txtReInvested = New System.Windows.Forms.TextBox()
        Me.txtTLEarnings = New System.Windows.Forms.TextBox()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnUpdate = New System.Windows.Forms.Button()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtDesc = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtTaxYear = New System.Windows.Forms.TextBox()
        Me.txtIsTaxable = New System.Windows.Forms.TextBox()
        Me.txtOtherIncome = New System.Windows.Forms.TextBox()
        Me.txtCapGain = New System.Windows.Forms.TextBox()
        Me.txtDividend = New System.Windows.Forms.TextBox()
        Me.txtInterest = New System.Windows.Forms.TextBox()
        Me.txtBrokerNum = New System.Windows.Forms.TextBox()
        Me.lblAcctDesc = New System.Windows.Forms.Label()
        Me.cboAcctNum = New System.Windows.Forms.ComboBox()
        Me.txtMyID = New System.Windows.Forms.TextBox()
        Me.txtAutoID = New System.Windows.Forms.TextBox()
        Me.grpTransactions = New System.Windows.Forms.GroupBox()
        Me.txtDate = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.cboSubCat = New System.Windows.Forms.ComboBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.cboCategory = New System.Windows.Forms.ComboBox()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnCalculate = New System.Windows.Forms.Button()
        Me.lblTransactionDesc = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtShares = New System.Windows.Forms.TextBox()
        Me.txtShrPrice = New System.Windows.Forms.TextBox()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.cboType = New System.Windows.Forms.ComboBox()
        Me.txtAmt = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.grpEaningsSummary.SuspendLayout()
        Me.grpTransactions.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpEaningsSummary
        '
        Me.grpEaningsSummary.Controls.Add(Me.chkEarningsReinvested)
        Me.grpEaningsSummary.Controls.Add(Me.cboSymbol)
        Me.grpEaningsSummary.Controls.Add(Me.lblSummaryStat)
        Me.grpEaningsSummary.Controls.Add(Me.Label23)
        Me.grpEaningsSummary.Controls.Add(Me.txtAccumEarnings)
        Me.grpEaningsSummary.Controls.Add(Me.Label22)
        Me.grpEaningsSummary.Controls.Add(Me.Label2)
        Me.grpEaningsSummary.Controls.Add(Me.Label1)
        Me.grpEaningsSummary.Controls.Add(Me.txtUnInvested)
        Me.grpEaningsSummary.Controls.Add(Me.txtReInvested)
        Me.grpEaningsSummary.Controls.Add(Me.txtTLEarnings)
        Me.grpEaningsSummary.Controls.Add(Me.btnClose)
        Me.grpEaningsSummary.Controls.Add(Me.btnUpdate)
        Me.grpEaningsSummary.Controls.Add(Me.Label15)
        Me.grpEaningsSummary.Controls.Add(Me.Label13)
        Me.grpEaningsSummary.Controls.Add(Me.Label12)
        Me.grpEaningsSummary.Controls.Add(Me.Label11)
        Me.grpEaningsSummary.Controls.Add(Me.Label10)
        Me.grpEaningsSummary.Controls.Add(Me.Label9)
        Me.grpEaningsSummary.Controls.Add(Me.Label8)
        Me.grpEaningsSummary.Controls.Add(Me.Label7)
        Me.grpEaningsSummary.Controls.Add(Me.txtDesc)
        Me.grpEaningsSummary.Controls.Add(Me.Label5)
        Me.grpEaningsSummary.Controls.Add(Me.Label4)
        Me.grpEaningsSummary.Controls.Add(Me.Label6)
        Me.grpEaningsSummary.Controls.Add(Me.Label3)
        Me.grpEaningsSummary.Controls.Add(Me.txtTaxYear)
        Me.grpEaningsSummary.Controls.Add(Me.txtIsTaxable)
        Me.grpEaningsSummary.Controls.Add(Me.txtOtherIncome)
        Me.grpEaningsSummary.Controls.Add(Me.txtCapGain)
        Me.grpEaningsSummary.Controls.Add(Me.txtDividend)
        Me.grpEaningsSummary.Controls.Add(Me.txtInterest)
        Me.grpEaningsSummary.Controls.Add(Me.txtBrokerNum)
        Me.grpEaningsSummary.Controls.Add(Me.lblAcctDesc)
        Me.grpEaningsSummary.Controls.Add(Me.cboAcctNum)
        Me.grpEaningsSummary.Controls.Add(Me.txtMyID)
        Me.grpEaningsSummary.Controls.Add(Me.txtAutoID)
        Me.grpEaningsSummary.Location = New System.Drawing.Point(2, 12)
        Me.grpEaningsSummary.Name = "grpEaningsSummary"
        Me.grpEaningsSummary.Size = New System.Drawing.Size(594, 253)
        Me.grpEaningsSummary.TabIndex = 0
        Me.grpEaningsSummary.TabStop = False
        Me.grpEaningsSummary.Text = "Earnings Summary"
        '
        'chkEarningsReinvested
        '
        Me.chkEarningsReinvested.AutoSize = True
        Me.chkEarningsReinvested.Location = New System.Drawing.Point(72, 162)
        Me.chkEarningsReinvested.Name = "chkEarningsReinvested"
        Me.chkEarningsReinvested.Size = New System.Drawing.Size(151, 17)
        Me.chkEarningsReinvested.TabIndex = 5
        Me.chkEarningsReinvested.Text = "Earnings will be reinvested"
        Me.chkEarningsReinvested.UseVisualStyleBackColor = True
        '
        'cboSymbol
        '
        Me.cboSymbol.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboSymbol.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboSymbol.FormattingEnabled = True
        Me.cboSymbol.Location = New System.Drawing.Point(73, 81)
        Me.cboSymbol.Name = "cboSymbol"
        Me.cboSymbol.Size = New System.Drawing.Size(100, 21)
        Me.cboSymbol.Sorted = True
        Me.cboSymbol.TabIndex = 2
        '
        'lblSummaryStat
        '
        Me.lblSummaryStat.AutoSize = True
        Me.lblSummaryStat.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSummaryStat.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSummaryStat.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblSummaryStat.Location = New System.Drawing.Point(523, -3)
        Me.lblSummaryStat.Name = "lblSummaryStat"
        Me.lblSummaryStat.Size = New System.Drawing.Size(49, 17)
        Me.lblSummaryStat.TabIndex = 2
        Me.lblSummaryStat.Text = "Ready"
        Me.lblSummaryStat.Visible = False
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(207, 204)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(113, 13)
        Me.Label23.TabIndex = 41
        Me.Label23.Text = "Accumulated Earnings"
        '
        'txtAccumEarnings
        '
        Me.txtAccumEarnings.Location = New System.Drawing.Point(326, 201)
        Me.txtAccumEarnings.Name = "txtAccumEarnings"
        Me.txtAccumEarnings.ReadOnly = True
        Me.txtAccumEarnings.Size = New System.Drawing.Size(100, 20)
        Me.txtAccumEarnings.TabIndex = 16
        Me.txtAccumEarnings.TabStop = False
        Me.txtAccumEarnings.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(235, 180)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(85, 13)
        Me.Label22.TabIndex = 39
        Me.Label22.Text = "Yet To ReInvest"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(258, 154)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(62, 13)
        Me.Label2.TabIndex = 38
        Me.Label2.Text = "ReInvested"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(231, 128)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(89, 13)
        Me.Label1.TabIndex = 37
        Me.Label1.Text = "YTD TL Earnings"
        '
        'txtUnInvested
        '
        Me.txtUnInvested.Location = New System.Drawing.Point(326, 174)
        Me.txtUnInvested.Name = "txtUnInvested"
        Me.txtUnInvested.ReadOnly = True
        Me.txtUnInvested.Size = New System.Drawing.Size(100, 20)
        Me.txtUnInvested.TabIndex = 15
        Me.txtUnInvested.TabStop = False
        Me.txtUnInvested.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtReInvested
        '
        Me.txtReInvested.Location = New System.Drawing.Point(326, 148)
        Me.txtReInvested.Name = "txtReInvested"
        Me.txtReInvested.ReadOnly = True
        Me.txtReInvested.Size = New System.Drawing.Size(100, 20)
        Me.txtReInvested.TabIndex = 14
        Me.txtReInvested.TabStop = False
        Me.txtReInvested.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTLEarnings
        '
        Me.txtTLEarnings.Location = New System.Drawing.Point(326, 122)
        Me.txtTLEarnings.Name = "txtTLEarnings"
        Me.txtTLEarnings.ReadOnly = True
        Me.txtTLEarnings.Size = New System.Drawing.Size(100, 20)
        Me.txtTLEarnings.TabIndex = 13
        Me.txtTLEarnings.TabStop = False
        Me.txtTLEarnings.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(496, 198)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 18
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnUpdate
        '
        Me.btnUpdate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUpdate.Location = New System.Drawing.Point(496, 168)
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.Size = New System.Drawing.Size(75, 23)
        Me.btnUpdate.TabIndex = 17
        Me.btnUpdate.Text = "Update"
        Me.btnUpdate.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(102, 191)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(50, 13)
        Me.Label15.TabIndex = 29
        Me.Label15.Text = "Tax Year"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(4, 191)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(62, 13)
        Me.Label13.TabIndex = 27
        Me.Label13.Text = "Is Taxable?"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(224, 102)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(96, 13)
        Me.Label12.TabIndex = 26
        Me.Label12.Text = "YTD Other Income"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(226, 76)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(94, 13)
        Me.Label11.TabIndex = 25
        Me.Label11.Text = "YTD Capital Gains"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(244, 48)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(79, 13)
        Me.Label10.TabIndex = 24
        Me.Label10.Text = "YTD Dividends"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(11, 111)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(56, 13)
        Me.Label9.TabIndex = 23
        Me.Label9.Text = "Record ID"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(248, 21)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(72, 13)
        Me.Label8.TabIndex = 22
        Me.Label8.Text = "YTD Interests"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(29, 58)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(38, 13)
        Me.Label7.TabIndex = 21
        Me.Label7.Text = "Broker"
        '
        'txtDesc
        '
        Me.txtDesc.Location = New System.Drawing.Point(72, 136)
        Me.txtDesc.MaxLength = 60
        Me.txtDesc.Name = "txtDesc"
        Me.txtDesc.Size = New System.Drawing.Size(100, 20)
        Me.txtDesc.TabIndex = 4
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(7, 139)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(60, 13)
        Me.Label5.TabIndex = 19
        Me.Label5.Text = "Description"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(19, 82)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(47, 13)
        Me.Label4.TabIndex = 18
        Me.Label4.Text = "Symbol"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(13, 18)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(54, 13)
        Me.Label6.TabIndex = 20
        Me.Label6.Text = "Account"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(26, 218)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(40, 13)
        Me.Label3.TabIndex = 17
        Me.Label3.Text = "AutoID"
        Me.Label3.Visible = False
        '
        'txtTaxYear
        '
        Me.txtTaxYear.Location = New System.Drawing.Point(158, 188)
        Me.txtTaxYear.MaxLength = 4
        Me.txtTaxYear.Name = "txtTaxYear"
        Me.txtTaxYear.Size = New System.Drawing.Size(35, 20)
        Me.txtTaxYear.TabIndex = 7
        '
        'txtIsTaxable
        '
        Me.txtIsTaxable.BackColor = System.Drawing.SystemColors.Window
        Me.txtIsTaxable.Location = New System.Drawing.Point(72, 188)
        Me.txtIsTaxable.MaxLength = 3
        Me.txtIsTaxable.Name = "txtIsTaxable"
        Me.txtIsTaxable.ReadOnly = True
        Me.txtIsTaxable.Size = New System.Drawing.Size(24, 20)
        Me.txtIsTaxable.TabIndex = 6
        '
        'txtOtherIncome
        '
        Me.txtOtherIncome.Location = New System.Drawing.Point(326, 96)
        Me.txtOtherIncome.Name = "txtOtherIncome"
        Me.txtOtherIncome.ReadOnly = True
        Me.txtOtherIncome.Size = New System.Drawing.Size(100, 20)
        Me.txtOtherIncome.TabIndex = 12
        Me.txtOtherIncome.TabStop = False
        Me.txtOtherIncome.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtCapGain
        '
        Me.txtCapGain.Location = New System.Drawing.Point(326, 70)
        Me.txtCapGain.Name = "txtCapGain"
        Me.txtCapGain.ReadOnly = True
        Me.txtCapGain.Size = New System.Drawing.Size(100, 20)
        Me.txtCapGain.TabIndex = 11
        Me.txtCapGain.TabStop = False
        Me.txtCapGain.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDividend
        '
        Me.txtDividend.Location = New System.Drawing.Point(326, 42)
        Me.txtDividend.Name = "txtDividend"
        Me.txtDividend.ReadOnly = True
        Me.txtDividend.Size = New System.Drawing.Size(100, 20)
        Me.txtDividend.TabIndex = 10
        Me.txtDividend.TabStop = False
        Me.txtDividend.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtInterest
        '
        Me.txtInterest.Location = New System.Drawing.Point(326, 15)
        Me.txtInterest.Name = "txtInterest"
        Me.txtInterest.ReadOnly = True
        Me.txtInterest.Size = New System.Drawing.Size(100, 20)
        Me.txtInterest.TabIndex = 9
        Me.txtInterest.TabStop = False
        Me.txtInterest.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtBrokerNum
        '
        Me.txtBrokerNum.BackColor = System.Drawing.SystemColors.Window
        Me.txtBrokerNum.Location = New System.Drawing.Point(73, 55)
        Me.txtBrokerNum.Name = "txtBrokerNum"
        Me.txtBrokerNum.ReadOnly = True
        Me.txtBrokerNum.Size = New System.Drawing.Size(100, 20)
        Me.txtBrokerNum.TabIndex = 1
        Me.txtBrokerNum.TabStop = False
        '
        'lblAcctDesc
        '
        Me.lblAcctDesc.AutoSize = True
        Me.lblAcctDesc.Location = New System.Drawing.Point(29, 38)
        Me.lblAcctDesc.Name = "lblAcctDesc"
        Me.lblAcctDesc.Size = New System.Drawing.Size(57, 13)
        Me.lblAcctDesc.TabIndex = 6
        Me.lblAcctDesc.Text = "Acct Desc"
        '
        'cboAcctNum
        '
        Me.cboAcctNum.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboAcctNum.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboAcctNum.FormattingEnabled = True
        Me.cboAcctNum.Location = New System.Drawing.Point(73, 15)
        Me.cboAcctNum.Name = "cboAcctNum"
        Me.cboAcctNum.Size = New System.Drawing.Size(101, 21)
        Me.cboAcctNum.Sorted = True
        Me.cboAcctNum.TabIndex = 0
        '
        'txtMyID
        '
        Me.txtMyID.Location = New System.Drawing.Point(73, 108)
        Me.txtMyID.Name = "txtMyID"
        Me.txtMyID.ReadOnly = True
        Me.txtMyID.Size = New System.Drawing.Size(100, 20)
        Me.txtMyID.TabIndex = 3
        Me.txtMyID.TabStop = False
        '
        'txtAutoID
        '
        Me.txtAutoID.Location = New System.Drawing.Point(72, 214)
        Me.txtAutoID.Name = "txtAutoID"
        Me.txtAutoID.ReadOnly = True
        Me.txtAutoID.Size = New System.Drawing.Size(89, 20)
        Me.txtAutoID.TabIndex = 8
        Me.txtAutoID.TabStop = False
        Me.txtAutoID.Visible = False
        '
        'grpTransactions
        '
        Me.grpTransactions.Controls.Add(Me.txtDate)
        Me.grpTransactions.Controls.Add(Me.Label24)
        Me.grpTransactions.Controls.Add(Me.cboSubCat)
        Me.grpTransactions.Controls.Add(Me.Label21)
        Me.grpTransactions.Controls.Add(Me.cboCategory)
        Me.grpTransactions.Controls.Add(Me.btnSave)
        Me.grpTransactions.Controls.Add(Me.btnCalculate)
        Me.grpTransactions.Controls.Add(Me.lblTransactionDesc)
        Me.grpTransactions.Controls.Add(Me.Label20)
        Me.grpTransactions.Controls.Add(Me.Label19)
        Me.grpTransactions.Controls.Add(Me.Label18)
        Me.grpTransactions.Controls.Add(Me.Label17)
        Me.grpTransactions.Controls.Add(Me.Label16)
        Me.grpTransactions.Controls.Add(Me.txtShares)
        Me.grpTransactions.Controls.Add(Me.txtShrPrice)
        Me.grpTransactions.Controls.Add(Me.DateTimePicker1)
        Me.grpTransactions.Controls.Add(Me.cboType)
        Me.grpTransactions.Controls.Add(Me.txtAmt)
        Me.grpTransactions.Location = New System.Drawing.Point(2, 271)
        Me.grpTransactions.Name = "grpTransactions"
        Me.grpTransactions.Size = New System.Drawing.Size(594, 99)
        Me.grpTransactions.TabIndex = 1
        Me.grpTransactions.TabStop = False
        Me.grpTransactions.Text = "New Transaction"
        '
        'txtDate
        '
        Me.txtDate.BackColor = System.Drawing.SystemColors.Window
        Me.txtDate.Location = New System.Drawing.Point(6, 36)
        Me.txtDate.Name = "txtDate"
        Me.txtDate.Size = New System.Drawing.Size(76, 20)
        Me.txtDate.TabIndex = 0
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(497, 20)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(45, 13)
        Me.Label24.TabIndex = 19
        Me.Label24.Text = "Sub Cat"
        '
        'cboSubCat
        '
        Me.cboSubCat.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboSubCat.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboSubCat.FormattingEnabled = True
        Me.cboSubCat.Items.AddRange(New Object() {"Bond", "IntL Fund", "Money EQ", "Mutual Fund", "Stock"})
        Me.cboSubCat.Location = New System.Drawing.Point(496, 35)
        Me.cboSubCat.Name = "cboSubCat"
        Me.cboSubCat.Size = New System.Drawing.Size(76, 21)
        Me.cboSubCat.Sorted = True
        Me.cboSubCat.TabIndex = 7
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(399, 20)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(49, 13)
        Me.Label21.TabIndex = 18
        Me.Label21.Text = "Category"
        '
        'cboCategory
        '
        Me.cboCategory.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboCategory.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboCategory.FormattingEnabled = True
        Me.cboCategory.Items.AddRange(New Object() {"Balance", "Bond", "Equity", "International Fund", "Money Market"})
        Me.cboCategory.Location = New System.Drawing.Point(402, 35)
        Me.cboCategory.Name = "cboCategory"
        Me.cboCategory.Size = New System.Drawing.Size(88, 21)
        Me.cboCategory.Sorted = True
        Me.cboCategory.TabIndex = 6
        '
        'btnSave
        '
        Me.btnSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSave.Location = New System.Drawing.Point(488, 70)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(84, 23)
        Me.btnSave.TabIndex = 9
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnCalculate
        '
        Me.btnCalculate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalculate.Location = New System.Drawing.Point(356, 70)
        Me.btnCalculate.Name = "btnCalculate"
        Me.btnCalculate.Size = New System.Drawing.Size(122, 23)
        Me.btnCalculate.TabIndex = 8
        Me.btnCalculate.Text = "Run Calculation"
        Me.btnCalculate.UseVisualStyleBackColor = True
        '
        'lblTransactionDesc
        '
        Me.lblTransactionDesc.AutoSize = True
        Me.lblTransactionDesc.Location = New System.Drawing.Point(10, 66)
        Me.lblTransactionDesc.Name = "lblTransactionDesc"
        Me.lblTransactionDesc.Size = New System.Drawing.Size(32, 13)
        Me.lblTransactionDesc.TabIndex = 20
        Me.lblTransactionDesc.Text = "Desc"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(343, 20)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(40, 13)
        Me.Label20.TabIndex = 17
        Me.Label20.Text = "Shares"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(275, 21)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(62, 13)
        Me.Label19.TabIndex = 16
        Me.Label19.Text = "Share Price"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(207, 20)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(52, 13)
        Me.Label18.TabIndex = 15
        Me.Label18.Text = "Amount $"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(103, 20)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(31, 13)
        Me.Label17.TabIndex = 14
        Me.Label17.Text = "Type"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(8, 20)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(30, 13)
        Me.Label16.TabIndex = 13
        Me.Label16.Text = "Date"
        '
        'txtShares
        '
        Me.txtShares.Location = New System.Drawing.Point(343, 36)
        Me.txtShares.MaxLength = 15
        Me.txtShares.Name = "txtShares"
        Me.txtShares.Size = New System.Drawing.Size(53, 20)
        Me.txtShares.TabIndex = 5
        Me.txtShares.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtShrPrice
        '
        Me.txtShrPrice.Location = New System.Drawing.Point(275, 36)
        Me.txtShrPrice.MaxLength = 15
        Me.txtShrPrice.Name = "txtShrPrice"
        Me.txtShrPrice.Size = New System.Drawing.Size(62, 20)
        Me.txtShrPrice.TabIndex = 4
        Me.txtShrPrice.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Location = New System.Drawing.Point(10, 37)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(90, 20)
        Me.DateTimePicker1.TabIndex = 1
        Me.DateTimePicker1.TabStop = False
        '
        'cboType
        '
        Me.cboType.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboType.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboType.FormattingEnabled = True
        Me.cboType.Items.AddRange(New Object() {"Cap Gain", "Dividend", "Foreign Tax Paid", "Interest", "Other Income", "ReInvested"})
        Me.cboType.Location = New System.Drawing.Point(106, 36)
        Me.cboType.Name = "cboType"
        Me.cboType.Size = New System.Drawing.Size(95, 21)
        Me.cboType.Sorted = True
        Me.cboType.TabIndex = 2
        '
        'txtAmt
        '
        Me.txtAmt.Location = New System.Drawing.Point(207, 36)
        Me.txtAmt.MaxLength = 15
        Me.txtAmt.Name = "txtAmt"
        Me.txtAmt.Size = New System.Drawing.Size(62, 20)
        Me.txtAmt.TabIndex = 3
        Me.txtAmt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.lblStatus)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 387)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(610, 32)
        Me.Panel1.TabIndex = 2
        '
        'lblStatus
        '
        Me.lblStatus.AutoSize = True
        Me.lblStatus.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblStatus.Location = New System.Drawing.Point(3, 6)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(47, 15)
        Me.lblStatus.TabIndex = 0
        Me.lblStatus.Text = "Ready"
        '
        'FmIncomeReInvest
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(610, 419)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.grpTransactions)
        Me.Controls.Add(Me.grpEaningsSummary)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FmIncomeReInvest"
        Me.Text = "Manage Earnings"
        Me.grpEaningsSummary.ResumeLayout(False)
        Me.grpEaningsSummary.PerformLayout()
        Me.grpTransactions.ResumeLayout(False)
        Me.grpTransactions.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grpEaningsSummary As System.Windows.Forms.GroupBox
    Friend WithEvents cboAcctNum As System.Windows.Forms.ComboBox
    Friend WithEvents txtDesc As System.Windows.Forms.TextBox
    Friend WithEvents txtMyID As System.Windows.Forms.TextBox
    Friend WithEvents txtAutoID As System.Windows.Forms.TextBox
    Friend WithEvents txtInterest As System.Windows.Forms.TextBox
    Friend WithEvents txtBrokerNum As System.Windows.Forms.TextBox
    Friend WithEvents lblAcctDesc As System.Windows.Forms.Label
    Friend WithEvents txtTaxYear As System.Windows.Forms.TextBox
    Friend WithEvents txtIsTaxable As System.Windows.Forms.TextBox
    Friend WithEvents txtOtherIncome As System.Windows.Forms.TextBox
    Friend WithEvents txtCapGain As System.Windows.Forms.TextBox
    Friend WithEvents txtDividend As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents btnUpdate As System.Windows.Forms.Button
    Friend WithEvents grpTransactions As System.Windows.Forms.GroupBox
    Friend WithEvents cboType As System.Windows.Forms.ComboBox
    Friend WithEvents txtAmt As System.Windows.Forms.TextBox
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtShares As System.Windows.Forms.TextBox
    Friend WithEvents txtShrPrice As System.Windows.Forms.TextBox
    Friend WithEvents lblTransactionDesc As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents btnCalculate As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents txtUnInvested As System.Windows.Forms.TextBox
    Friend WithEvents txtReInvested As System.Windows.Forms.TextBox
    Friend WithEvents txtTLEarnings As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents txtAccumEarnings As System.Windows.Forms.TextBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents lblSummaryStat As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents cboCategory As System.Windows.Forms.ComboBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents cboSubCat As System.Windows.Forms.ComboBox
    Friend WithEvents txtDate As System.Windows.Forms.TextBox
    Friend WithEvents cboSymbol As System.Windows.Forms.ComboBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents chkEarningsReinvested As System.Windows.Forms.CheckBox
End Class
