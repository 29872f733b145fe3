Partial Class FmPosition
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FmPosition))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.btnStockSplit = New System.Windows.Forms.Button
        Me.lblOptionExpDate = New System.Windows.Forms.Label
        Me.grpBuyChoice = New System.Windows.Forms.GroupBox
        Me.btnOK = New System.Windows.Forms.Button
        Me.txtBuySelection = New System.Windows.Forms.TextBox
        Me.radNoAction = New System.Windows.Forms.RadioButton
        Me.radBuyPutOption = New System.Windows.Forms.RadioButton
        Me.radBuyCallOption = New System.Windows.Forms.RadioButton
        Me.radSellShort = New System.Windows.Forms.RadioButton
        Me.radBuyLong = New System.Windows.Forms.RadioButton
        Me.txtOptionExpDate = New System.Windows.Forms.TextBox
        Me.dtOptionExpDate = New System.Windows.Forms.DateTimePicker
        Me.Label32 = New System.Windows.Forms.Label
        Me.txtGainLoss = New System.Windows.Forms.TextBox
        Me.lblGainLoss = New System.Windows.Forms.Label
        Me.lblCost = New System.Windows.Forms.Label
        Me.txtCost = New System.Windows.Forms.TextBox
        Me.txtUPrice4BB = New System.Windows.Forms.TextBox
        Me.lblIsFromDGV = New System.Windows.Forms.Label
        Me.lblPositionType = New System.Windows.Forms.Label
        Me.cboSymbol = New System.Windows.Forms.ComboBox
        Me.txtPurchaseDt = New System.Windows.Forms.TextBox
        Me.btnUpdatePosition = New System.Windows.Forms.Button
        Me.txtBrokerNum = New System.Windows.Forms.TextBox
        Me.txtAcctNum = New System.Windows.Forms.TextBox
        Me.cboAcctNum = New System.Windows.Forms.ComboBox
        Me.btnClose = New System.Windows.Forms.Button
        Me.lblDGVindex = New System.Windows.Forms.Label
        Me.lblRecID = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.txtIsTaxable = New System.Windows.Forms.TextBox
        Me.btnBuyMore = New System.Windows.Forms.Button
        Me.btnSell = New System.Windows.Forms.Button
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.lblPurchasePrice = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.lblBrokerDesc = New System.Windows.Forms.Label
        Me.lblAcctDesc = New System.Windows.Forms.Label
        Me.txtMarketValue = New System.Windows.Forms.TextBox
        Me.txtQuotePrice = New System.Windows.Forms.TextBox
        Me.dtPurchase = New System.Windows.Forms.DateTimePicker
        Me.txtBalance = New System.Windows.Forms.TextBox
        Me.txtPurchseQTY = New System.Windows.Forms.TextBox
        Me.txtPurchasePrice = New System.Windows.Forms.TextBox
        Me.txtUnit = New System.Windows.Forms.TextBox
        Me.txtDesc = New System.Windows.Forms.TextBox
        Me.btnUpdate = New System.Windows.Forms.Button
        Me.grpTransactions = New System.Windows.Forms.GroupBox
        Me.Label34 = New System.Windows.Forms.Label
        Me.lblAdditinalShares = New System.Windows.Forms.Label
        Me.txtAction = New System.Windows.Forms.TextBox
        Me.txtTransactionDt = New System.Windows.Forms.TextBox
        Me.lblAdvice = New System.Windows.Forms.Label
        Me.cboAction = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblTransactionDesc = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.txtNetAmt = New System.Windows.Forms.TextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.txtFee = New System.Windows.Forms.TextBox
        Me.txtPrice = New System.Windows.Forms.TextBox
        Me.txtShares = New System.Windows.Forms.TextBox
        Me.dtTransactionDt = New System.Windows.Forms.DateTimePicker
        Me.grpAddedInfo = New System.Windows.Forms.GroupBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.txtUnsoldshrs = New System.Windows.Forms.TextBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtNetPLpct = New System.Windows.Forms.TextBox
        Me.txtNetPL = New System.Windows.Forms.TextBox
        Me.txtNumOfDays = New System.Windows.Forms.TextBox
        Me.btnCancel = New System.Windows.Forms.Button
        Me.grpProfile = New System.Windows.Forms.GroupBox
        Me.lblProfileID = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.txtPEnxYr = New System.Windows.Forms.TextBox
        Me.txtPEt12 = New System.Windows.Forms.TextBox
        Me.txtCurPrice = New System.Windows.Forms.TextBox
        Me.txtBegYrPrice = New System.Windows.Forms.TextBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.cboType = New System.Windows.Forms.ComboBox
        Me.cboCharacteristic = New System.Windows.Forms.ComboBox
        Me.cboCapSize = New System.Windows.Forms.ComboBox
        Me.cboCategory = New System.Windows.Forms.ComboBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lblStatus = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        Me.grpBuyChoice.SuspendLayout()
        Me.grpTransactions.SuspendLayout()
        Me.grpAddedInfo.SuspendLayout()
        Me.grpProfile.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnStockSplit)
        Me.GroupBox1.Controls.Add(Me.lblOptionExpDate)
        Me.GroupBox1.Controls.Add(Me.grpBuyChoice)
        Me.GroupBox1.Controls.Add(Me.txtOptionExpDate)
        Me.GroupBox1.Controls.Add(Me.dtOptionExpDate)
        Me.GroupBox1.Controls.Add(Me.Label32)
        Me.GroupBox1.Controls.Add(Me.txtGainLoss)
        Me.GroupBox1.Controls.Add(Me.lblGainLoss)
        Me.GroupBox1.Controls.Add(Me.lblCost)
        Me.GroupBox1.Controls.Add(Me.txtCost)
        Me.GroupBox1.Controls.Add(Me.txtUPrice4BB)
        Me.GroupBox1.Controls.Add(Me.lblIsFromDGV)
        Me.GroupBox1.Controls.Add(Me.lblPositionType)
        Me.GroupBox1.Controls.Add(Me.cboSymbol)
        Me.GroupBox1.Controls.Add(Me.txtPurchaseDt)
        Me.GroupBox1.Controls.Add(Me.btnUpdatePosition)
        Me.GroupBox1.Controls.Add(Me.txtBrokerNum)
        Me.GroupBox1.Controls.Add(Me.txtAcctNum)
        Me.GroupBox1.Controls.Add(Me.cboAcctNum)
        Me.GroupBox1.Controls.Add(Me.btnClose)
        Me.GroupBox1.Controls.Add(Me.lblDGVindex)
        Me.GroupBox1.Controls.Add(Me.lblRecID)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.txtIsTaxable)
        Me.GroupBox1.Controls.Add(Me.btnBuyMore)
        Me.GroupBox1.Controls.Add(Me.btnSell)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.lblPurchasePrice)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.lblBrokerDesc)
        Me.GroupBox1.Controls.Add(Me.lblAcctDesc)
        Me.GroupBox1.Controls.Add(Me.txtMarketValue)
        Me.GroupBox1.Controls.Add(Me.txtQuotePrice)
        Me.GroupBox1.Controls.Add(Me.dtPurchase)
        Me.GroupBox1.Controls.Add(Me.txtBalance)
        Me.GroupBox1.Controls.Add(Me.txtPurchseQTY)
        Me.GroupBox1.Controls.Add(Me.txtPurchasePrice)
        Me.GroupBox1.Controls.Add(Me.txtUnit)
        Me.GroupBox1.Controls.Add(Me.txtDesc)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(430, 301)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Position"
        '
        'btnStockSplit
        '
        Me.btnStockSplit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStockSplit.Location = New System.Drawing.Point(219, 266)
        Me.btnStockSplit.Name = "btnStockSplit"
        Me.btnStockSplit.Size = New System.Drawing.Size(115, 23)
        Me.btnStockSplit.TabIndex = 22
        Me.btnStockSplit.Text = "Stock Split"
        Me.btnStockSplit.UseVisualStyleBackColor = True
        '
        'lblOptionExpDate
        '
        Me.lblOptionExpDate.AutoSize = True
        Me.lblOptionExpDate.Location = New System.Drawing.Point(7, 195)
        Me.lblOptionExpDate.Name = "lblOptionExpDate"
        Me.lblOptionExpDate.Size = New System.Drawing.Size(113, 13)
        Me.lblOptionExpDate.TabIndex = 54
        Me.lblOptionExpDate.Text = "Option Expiration Date"
        Me.lblOptionExpDate.Visible = False
        '
        'grpBuyChoice
        '
        Me.grpBuyChoice.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.grpBuyChoice.Controls.Add(Me.btnOK)
        Me.grpBuyChoice.Controls.Add(Me.txtBuySelection)
        Me.grpBuyChoice.Controls.Add(Me.radNoAction)
        Me.grpBuyChoice.Controls.Add(Me.radBuyPutOption)
        Me.grpBuyChoice.Controls.Add(Me.radBuyCallOption)
        Me.grpBuyChoice.Controls.Add(Me.radSellShort)
        Me.grpBuyChoice.Controls.Add(Me.radBuyLong)
        Me.grpBuyChoice.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.grpBuyChoice.Location = New System.Drawing.Point(154, 115)
        Me.grpBuyChoice.Name = "grpBuyChoice"
        Me.grpBuyChoice.Size = New System.Drawing.Size(258, 138)
        Me.grpBuyChoice.TabIndex = 44
        Me.grpBuyChoice.TabStop = False
        Me.grpBuyChoice.Text = "Make your choice"
        Me.grpBuyChoice.Visible = False
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(142, 110)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 0
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'txtBuySelection
        '
        Me.txtBuySelection.Location = New System.Drawing.Point(6, 19)
        Me.txtBuySelection.Multiline = True
        Me.txtBuySelection.Name = "txtBuySelection"
        Me.txtBuySelection.ReadOnly = True
        Me.txtBuySelection.Size = New System.Drawing.Size(233, 38)
        Me.txtBuySelection.TabIndex = 6
        Me.txtBuySelection.TabStop = False
        '
        'radNoAction
        '
        Me.radNoAction.AutoSize = True
        Me.radNoAction.Location = New System.Drawing.Point(6, 111)
        Me.radNoAction.Name = "radNoAction"
        Me.radNoAction.Size = New System.Drawing.Size(72, 17)
        Me.radNoAction.TabIndex = 3
        Me.radNoAction.Text = "No Action"
        Me.radNoAction.UseVisualStyleBackColor = True
        '
        'radBuyPutOption
        '
        Me.radBuyPutOption.AutoSize = True
        Me.radBuyPutOption.Enabled = False
        Me.radBuyPutOption.Location = New System.Drawing.Point(142, 87)
        Me.radBuyPutOption.Name = "radBuyPutOption"
        Me.radBuyPutOption.Size = New System.Drawing.Size(96, 17)
        Me.radBuyPutOption.TabIndex = 5
        Me.radBuyPutOption.Text = "Buy Put Option"
        Me.radBuyPutOption.UseVisualStyleBackColor = True
        '
        'radBuyCallOption
        '
        Me.radBuyCallOption.AutoSize = True
        Me.radBuyCallOption.Enabled = False
        Me.radBuyCallOption.Location = New System.Drawing.Point(142, 63)
        Me.radBuyCallOption.Name = "radBuyCallOption"
        Me.radBuyCallOption.Size = New System.Drawing.Size(97, 17)
        Me.radBuyCallOption.TabIndex = 4
        Me.radBuyCallOption.Text = "Buy Call Option"
        Me.radBuyCallOption.UseVisualStyleBackColor = True
        '
        'radSellShort
        '
        Me.radSellShort.AutoSize = True
        Me.radSellShort.Location = New System.Drawing.Point(6, 87)
        Me.radSellShort.Name = "radSellShort"
        Me.radSellShort.Size = New System.Drawing.Size(70, 17)
        Me.radSellShort.TabIndex = 2
        Me.radSellShort.Text = "Sell Short"
        Me.radSellShort.UseVisualStyleBackColor = True
        '
        'radBuyLong
        '
        Me.radBuyLong.AutoSize = True
        Me.radBuyLong.Checked = True
        Me.radBuyLong.Location = New System.Drawing.Point(5, 63)
        Me.radBuyLong.Name = "radBuyLong"
        Me.radBuyLong.Size = New System.Drawing.Size(70, 17)
        Me.radBuyLong.TabIndex = 1
        Me.radBuyLong.TabStop = True
        Me.radBuyLong.Text = "Buy Long"
        Me.radBuyLong.UseVisualStyleBackColor = True
        '
        'txtOptionExpDate
        '
        Me.txtOptionExpDate.Location = New System.Drawing.Point(123, 192)
        Me.txtOptionExpDate.Name = "txtOptionExpDate"
        Me.txtOptionExpDate.ReadOnly = True
        Me.txtOptionExpDate.Size = New System.Drawing.Size(70, 20)
        Me.txtOptionExpDate.TabIndex = 9
        Me.txtOptionExpDate.Visible = False
        '
        'dtOptionExpDate
        '
        Me.dtOptionExpDate.Location = New System.Drawing.Point(190, 192)
        Me.dtOptionExpDate.Name = "dtOptionExpDate"
        Me.dtOptionExpDate.Size = New System.Drawing.Size(23, 20)
        Me.dtOptionExpDate.TabIndex = 10
        Me.dtOptionExpDate.TabStop = False
        Me.dtOptionExpDate.Visible = False
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(21, 250)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(306, 13)
        Me.Label32.TabIndex = 51
        Me.Label32.Text = "|------------------------------------ Record Entry Of -----------------------------------|"
        '
        'txtGainLoss
        '
        Me.txtGainLoss.Location = New System.Drawing.Point(339, 170)
        Me.txtGainLoss.Name = "txtGainLoss"
        Me.txtGainLoss.ReadOnly = True
        Me.txtGainLoss.Size = New System.Drawing.Size(70, 20)
        Me.txtGainLoss.TabIndex = 17
        Me.txtGainLoss.TabStop = False
        Me.txtGainLoss.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblGainLoss
        '
        Me.lblGainLoss.AutoSize = True
        Me.lblGainLoss.Location = New System.Drawing.Point(270, 173)
        Me.lblGainLoss.Name = "lblGainLoss"
        Me.lblGainLoss.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblGainLoss.Size = New System.Drawing.Size(56, 13)
        Me.lblGainLoss.TabIndex = 49
        Me.lblGainLoss.Text = "Gain/Loss"
        '
        'lblCost
        '
        Me.lblCost.AutoSize = True
        Me.lblCost.Location = New System.Drawing.Point(257, 93)
        Me.lblCost.Name = "lblCost"
        Me.lblCost.Size = New System.Drawing.Size(76, 13)
        Me.lblCost.TabIndex = 48
        Me.lblCost.Text = "Purchase Cost"
        Me.lblCost.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtCost
        '
        Me.txtCost.Location = New System.Drawing.Point(339, 90)
        Me.txtCost.Name = "txtCost"
        Me.txtCost.ReadOnly = True
        Me.txtCost.Size = New System.Drawing.Size(70, 20)
        Me.txtCost.TabIndex = 14
        Me.txtCost.TabStop = False
        Me.txtCost.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtUPrice4BB
        '
        Me.txtUPrice4BB.Location = New System.Drawing.Point(354, 194)
        Me.txtUPrice4BB.Name = "txtUPrice4BB"
        Me.txtUPrice4BB.Size = New System.Drawing.Size(55, 20)
        Me.txtUPrice4BB.TabIndex = 18
        Me.txtUPrice4BB.TabStop = False
        Me.txtUPrice4BB.Visible = False
        '
        'lblIsFromDGV
        '
        Me.lblIsFromDGV.AutoSize = True
        Me.lblIsFromDGV.Location = New System.Drawing.Point(281, 197)
        Me.lblIsFromDGV.Name = "lblIsFromDGV"
        Me.lblIsFromDGV.Size = New System.Drawing.Size(70, 13)
        Me.lblIsFromDGV.TabIndex = 45
        Me.lblIsFromDGV.Text = "NotFromDGV"
        Me.lblIsFromDGV.Visible = False
        '
        'lblPositionType
        '
        Me.lblPositionType.AutoSize = True
        Me.lblPositionType.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPositionType.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblPositionType.Location = New System.Drawing.Point(21, 225)
        Me.lblPositionType.Name = "lblPositionType"
        Me.lblPositionType.Size = New System.Drawing.Size(107, 17)
        Me.lblPositionType.TabIndex = 43
        Me.lblPositionType.Text = "Position Type"
        '
        'cboSymbol
        '
        Me.cboSymbol.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboSymbol.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboSymbol.FormattingEnabled = True
        Me.cboSymbol.Location = New System.Drawing.Point(92, 89)
        Me.cboSymbol.MaxLength = 10
        Me.cboSymbol.Name = "cboSymbol"
        Me.cboSymbol.Size = New System.Drawing.Size(121, 21)
        Me.cboSymbol.Sorted = True
        Me.cboSymbol.TabIndex = 3
        '
        'txtPurchaseDt
        '
        Me.txtPurchaseDt.Location = New System.Drawing.Point(123, 166)
        Me.txtPurchaseDt.Name = "txtPurchaseDt"
        Me.txtPurchaseDt.ReadOnly = True
        Me.txtPurchaseDt.Size = New System.Drawing.Size(70, 20)
        Me.txtPurchaseDt.TabIndex = 7
        '
        'btnUpdatePosition
        '
        Me.btnUpdatePosition.Location = New System.Drawing.Point(206, 222)
        Me.btnUpdatePosition.Name = "btnUpdatePosition"
        Me.btnUpdatePosition.Size = New System.Drawing.Size(102, 23)
        Me.btnUpdatePosition.TabIndex = 19
        Me.btnUpdatePosition.Text = "Update Position"
        Me.btnUpdatePosition.UseVisualStyleBackColor = True
        '
        'txtBrokerNum
        '
        Me.txtBrokerNum.Location = New System.Drawing.Point(91, 50)
        Me.txtBrokerNum.MaxLength = 30
        Me.txtBrokerNum.Name = "txtBrokerNum"
        Me.txtBrokerNum.ReadOnly = True
        Me.txtBrokerNum.Size = New System.Drawing.Size(123, 20)
        Me.txtBrokerNum.TabIndex = 2
        Me.txtBrokerNum.TabStop = False
        '
        'txtAcctNum
        '
        Me.txtAcctNum.BackColor = System.Drawing.SystemColors.Window
        Me.txtAcctNum.Location = New System.Drawing.Point(92, 14)
        Me.txtAcctNum.MaxLength = 30
        Me.txtAcctNum.Name = "txtAcctNum"
        Me.txtAcctNum.ReadOnly = True
        Me.txtAcctNum.Size = New System.Drawing.Size(105, 20)
        Me.txtAcctNum.TabIndex = 0
        '
        'cboAcctNum
        '
        Me.cboAcctNum.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboAcctNum.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboAcctNum.FormattingEnabled = True
        Me.cboAcctNum.Location = New System.Drawing.Point(92, 13)
        Me.cboAcctNum.Name = "cboAcctNum"
        Me.cboAcctNum.Size = New System.Drawing.Size(122, 21)
        Me.cboAcctNum.Sorted = True
        Me.cboAcctNum.TabIndex = 1
        Me.cboAcctNum.TabStop = False
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(311, 222)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 23
        Me.btnClose.TabStop = False
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'lblDGVindex
        '
        Me.lblDGVindex.AutoSize = True
        Me.lblDGVindex.Location = New System.Drawing.Point(62, 208)
        Me.lblDGVindex.Name = "lblDGVindex"
        Me.lblDGVindex.Size = New System.Drawing.Size(55, 13)
        Me.lblDGVindex.TabIndex = 20
        Me.lblDGVindex.Text = "DGVindex"
        Me.lblDGVindex.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblDGVindex.Visible = False
        '
        'lblRecID
        '
        Me.lblRecID.AutoSize = True
        Me.lblRecID.Location = New System.Drawing.Point(216, 199)
        Me.lblRecID.Name = "lblRecID"
        Me.lblRecID.Size = New System.Drawing.Size(41, 13)
        Me.lblRecID.TabIndex = 35
        Me.lblRecID.Text = "Rec ID"
        Me.lblRecID.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblRecID.Visible = False
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(17, 144)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(56, 13)
        Me.Label16.TabIndex = 34
        Me.Label16.Text = "Is taxable*"
        '
        'txtIsTaxable
        '
        Me.txtIsTaxable.BackColor = System.Drawing.SystemColors.Window
        Me.txtIsTaxable.Location = New System.Drawing.Point(75, 141)
        Me.txtIsTaxable.MaxLength = 3
        Me.txtIsTaxable.Name = "txtIsTaxable"
        Me.txtIsTaxable.ReadOnly = True
        Me.txtIsTaxable.Size = New System.Drawing.Size(34, 20)
        Me.txtIsTaxable.TabIndex = 5
        Me.txtIsTaxable.TabStop = False
        '
        'btnBuyMore
        '
        Me.btnBuyMore.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBuyMore.Location = New System.Drawing.Point(99, 267)
        Me.btnBuyMore.Name = "btnBuyMore"
        Me.btnBuyMore.Size = New System.Drawing.Size(115, 23)
        Me.btnBuyMore.TabIndex = 21
        Me.btnBuyMore.Text = "Buy More"
        Me.btnBuyMore.UseVisualStyleBackColor = True
        '
        'btnSell
        '
        Me.btnSell.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSell.Location = New System.Drawing.Point(18, 266)
        Me.btnSell.Name = "btnSell"
        Me.btnSell.Size = New System.Drawing.Size(75, 23)
        Me.btnSell.TabIndex = 20
        Me.btnSell.Text = "Sell"
        Me.btnSell.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(47, 53)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(38, 13)
        Me.Label15.TabIndex = 29
        Me.Label15.Text = "Broker"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(26, 16)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(59, 13)
        Me.Label14.TabIndex = 28
        Me.Label14.Text = "Account*"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(262, 147)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(70, 13)
        Me.Label13.TabIndex = 27
        Me.Label13.Text = "Market Value"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(266, 119)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(67, 13)
        Me.Label12.TabIndex = 26
        Me.Label12.Text = "Quote Price*"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(287, 69)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(46, 13)
        Me.Label11.TabIndex = 25
        Me.Label11.Text = "Balance"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(287, 41)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(46, 13)
        Me.Label10.TabIndex = 24
        Me.Label10.Text = "Quantity"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(115, 144)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(30, 13)
        Me.Label9.TabIndex = 23
        Me.Label9.Text = "Unit*"
        '
        'lblPurchasePrice
        '
        Me.lblPurchasePrice.AutoSize = True
        Me.lblPurchasePrice.Location = New System.Drawing.Point(254, 16)
        Me.lblPurchasePrice.Name = "lblPurchasePrice"
        Me.lblPurchasePrice.Size = New System.Drawing.Size(79, 13)
        Me.lblPurchasePrice.TabIndex = 22
        Me.lblPurchasePrice.Text = "Purchase Price"
        Me.lblPurchasePrice.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(42, 169)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(78, 13)
        Me.Label7.TabIndex = 21
        Me.Label7.Text = "Purchase Date"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(20, 118)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(69, 13)
        Me.Label4.TabIndex = 18
        Me.Label4.Text = "Stock/Desc*"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(38, 92)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(52, 13)
        Me.Label3.TabIndex = 17
        Me.Label3.Text = "Symbol*"
        '
        'lblBrokerDesc
        '
        Me.lblBrokerDesc.AutoSize = True
        Me.lblBrokerDesc.ForeColor = System.Drawing.SystemColors.Desktop
        Me.lblBrokerDesc.Location = New System.Drawing.Point(10, 71)
        Me.lblBrokerDesc.Name = "lblBrokerDesc"
        Me.lblBrokerDesc.Size = New System.Drawing.Size(66, 13)
        Me.lblBrokerDesc.TabIndex = 16
        Me.lblBrokerDesc.Text = "Broker Desc"
        '
        'lblAcctDesc
        '
        Me.lblAcctDesc.AutoSize = True
        Me.lblAcctDesc.ForeColor = System.Drawing.SystemColors.Desktop
        Me.lblAcctDesc.Location = New System.Drawing.Point(10, 35)
        Me.lblAcctDesc.Name = "lblAcctDesc"
        Me.lblAcctDesc.Size = New System.Drawing.Size(75, 13)
        Me.lblAcctDesc.TabIndex = 14
        Me.lblAcctDesc.Text = "Account Desc"
        '
        'txtMarketValue
        '
        Me.txtMarketValue.Location = New System.Drawing.Point(339, 142)
        Me.txtMarketValue.Name = "txtMarketValue"
        Me.txtMarketValue.ReadOnly = True
        Me.txtMarketValue.Size = New System.Drawing.Size(70, 20)
        Me.txtMarketValue.TabIndex = 16
        Me.txtMarketValue.TabStop = False
        Me.txtMarketValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtQuotePrice
        '
        Me.txtQuotePrice.Location = New System.Drawing.Point(339, 116)
        Me.txtQuotePrice.Name = "txtQuotePrice"
        Me.txtQuotePrice.Size = New System.Drawing.Size(70, 20)
        Me.txtQuotePrice.TabIndex = 15
        Me.txtQuotePrice.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'dtPurchase
        '
        Me.dtPurchase.Location = New System.Drawing.Point(190, 166)
        Me.dtPurchase.Name = "dtPurchase"
        Me.dtPurchase.Size = New System.Drawing.Size(23, 20)
        Me.dtPurchase.TabIndex = 8
        Me.dtPurchase.TabStop = False
        '
        'txtBalance
        '
        Me.txtBalance.Location = New System.Drawing.Point(339, 64)
        Me.txtBalance.Name = "txtBalance"
        Me.txtBalance.ReadOnly = True
        Me.txtBalance.Size = New System.Drawing.Size(70, 20)
        Me.txtBalance.TabIndex = 13
        Me.txtBalance.TabStop = False
        Me.txtBalance.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPurchseQTY
        '
        Me.txtPurchseQTY.Location = New System.Drawing.Point(339, 38)
        Me.txtPurchseQTY.Name = "txtPurchseQTY"
        Me.txtPurchseQTY.ReadOnly = True
        Me.txtPurchseQTY.Size = New System.Drawing.Size(70, 20)
        Me.txtPurchseQTY.TabIndex = 12
        Me.txtPurchseQTY.TabStop = False
        Me.txtPurchseQTY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPurchasePrice
        '
        Me.txtPurchasePrice.Location = New System.Drawing.Point(339, 12)
        Me.txtPurchasePrice.Name = "txtPurchasePrice"
        Me.txtPurchasePrice.ReadOnly = True
        Me.txtPurchasePrice.Size = New System.Drawing.Size(70, 20)
        Me.txtPurchasePrice.TabIndex = 11
        Me.txtPurchasePrice.TabStop = False
        Me.txtPurchasePrice.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtUnit
        '
        Me.txtUnit.Location = New System.Drawing.Point(146, 141)
        Me.txtUnit.MaxLength = 15
        Me.txtUnit.Name = "txtUnit"
        Me.txtUnit.Size = New System.Drawing.Size(67, 20)
        Me.txtUnit.TabIndex = 6
        '
        'txtDesc
        '
        Me.txtDesc.Location = New System.Drawing.Point(92, 115)
        Me.txtDesc.MaxLength = 60
        Me.txtDesc.Name = "txtDesc"
        Me.txtDesc.Size = New System.Drawing.Size(122, 20)
        Me.txtDesc.TabIndex = 4
        '
        'btnUpdate
        '
        Me.btnUpdate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUpdate.Location = New System.Drawing.Point(593, 347)
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.Size = New System.Drawing.Size(77, 23)
        Me.btnUpdate.TabIndex = 16
        Me.btnUpdate.Text = "Update"
        Me.btnUpdate.UseVisualStyleBackColor = True
        '
        'grpTransactions
        '
        Me.grpTransactions.Controls.Add(Me.Label34)
        Me.grpTransactions.Controls.Add(Me.lblAdditinalShares)
        Me.grpTransactions.Controls.Add(Me.txtAction)
        Me.grpTransactions.Controls.Add(Me.txtTransactionDt)
        Me.grpTransactions.Controls.Add(Me.lblAdvice)
        Me.grpTransactions.Controls.Add(Me.cboAction)
        Me.grpTransactions.Controls.Add(Me.Label1)
        Me.grpTransactions.Controls.Add(Me.lblTransactionDesc)
        Me.grpTransactions.Controls.Add(Me.Label22)
        Me.grpTransactions.Controls.Add(Me.txtNetAmt)
        Me.grpTransactions.Controls.Add(Me.Label21)
        Me.grpTransactions.Controls.Add(Me.Label20)
        Me.grpTransactions.Controls.Add(Me.Label19)
        Me.grpTransactions.Controls.Add(Me.Label17)
        Me.grpTransactions.Controls.Add(Me.txtFee)
        Me.grpTransactions.Controls.Add(Me.txtPrice)
        Me.grpTransactions.Controls.Add(Me.txtShares)
        Me.grpTransactions.Controls.Add(Me.dtTransactionDt)
        Me.grpTransactions.Location = New System.Drawing.Point(15, 319)
        Me.grpTransactions.Name = "grpTransactions"
        Me.grpTransactions.Size = New System.Drawing.Size(338, 136)
        Me.grpTransactions.TabIndex = 1
        Me.grpTransactions.TabStop = False
        Me.grpTransactions.Text = "Transaction"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(201, 89)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(24, 13)
        Me.Label34.TabIndex = 21
        Me.Label34.Text = "Net"
        '
        'lblAdditinalShares
        '
        Me.lblAdditinalShares.AutoSize = True
        Me.lblAdditinalShares.Location = New System.Drawing.Point(13, 89)
        Me.lblAdditinalShares.Name = "lblAdditinalShares"
        Me.lblAdditinalShares.Size = New System.Drawing.Size(53, 13)
        Me.lblAdditinalShares.TabIndex = 20
        Me.lblAdditinalShares.Text = "Additional"
        '
        'txtAction
        '
        Me.txtAction.BackColor = System.Drawing.SystemColors.Window
        Me.txtAction.Location = New System.Drawing.Point(72, 45)
        Me.txtAction.Name = "txtAction"
        Me.txtAction.ReadOnly = True
        Me.txtAction.Size = New System.Drawing.Size(85, 20)
        Me.txtAction.TabIndex = 2
        '
        'txtTransactionDt
        '
        Me.txtTransactionDt.BackColor = System.Drawing.SystemColors.Window
        Me.txtTransactionDt.Location = New System.Drawing.Point(72, 19)
        Me.txtTransactionDt.Name = "txtTransactionDt"
        Me.txtTransactionDt.Size = New System.Drawing.Size(85, 20)
        Me.txtTransactionDt.TabIndex = 0
        '
        'lblAdvice
        '
        Me.lblAdvice.AutoSize = True
        Me.lblAdvice.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAdvice.ForeColor = System.Drawing.SystemColors.Desktop
        Me.lblAdvice.Location = New System.Drawing.Point(50, 118)
        Me.lblAdvice.Name = "lblAdvice"
        Me.lblAdvice.Size = New System.Drawing.Size(48, 15)
        Me.lblAdvice.TabIndex = 19
        Me.lblAdvice.Text = "Advice"
        Me.lblAdvice.Visible = False
        '
        'cboAction
        '
        Me.cboAction.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboAction.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboAction.FormattingEnabled = True
        Me.cboAction.ItemHeight = 13
        Me.cboAction.Location = New System.Drawing.Point(72, 45)
        Me.cboAction.Name = "cboAction"
        Me.cboAction.Size = New System.Drawing.Size(100, 21)
        Me.cboAction.TabIndex = 3
        Me.cboAction.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(29, 49)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 13)
        Me.Label1.TabIndex = 18
        Me.Label1.Text = "Action*"
        '
        'lblTransactionDesc
        '
        Me.lblTransactionDesc.AutoSize = True
        Me.lblTransactionDesc.ForeColor = System.Drawing.SystemColors.Desktop
        Me.lblTransactionDesc.Location = New System.Drawing.Point(29, 72)
        Me.lblTransactionDesc.Name = "lblTransactionDesc"
        Me.lblTransactionDesc.Size = New System.Drawing.Size(32, 13)
        Me.lblTransactionDesc.TabIndex = 15
        Me.lblTransactionDesc.Text = "Desc"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(182, 102)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(43, 13)
        Me.Label22.TabIndex = 13
        Me.Label22.Text = "Amount"
        '
        'txtNetAmt
        '
        Me.txtNetAmt.Location = New System.Drawing.Point(229, 95)
        Me.txtNetAmt.Name = "txtNetAmt"
        Me.txtNetAmt.ReadOnly = True
        Me.txtNetAmt.Size = New System.Drawing.Size(89, 20)
        Me.txtNetAmt.TabIndex = 7
        Me.txtNetAmt.TabStop = False
        Me.txtNetAmt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(200, 52)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(25, 13)
        Me.Label21.TabIndex = 10
        Me.Label21.Text = "Fee"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(194, 26)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(35, 13)
        Me.Label20.TabIndex = 9
        Me.Label20.Text = "Price*"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(26, 102)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(44, 13)
        Me.Label19.TabIndex = 8
        Me.Label19.Text = "Shares*"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(36, 23)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(34, 13)
        Me.Label17.TabIndex = 6
        Me.Label17.Text = "Date*"
        '
        'txtFee
        '
        Me.txtFee.Location = New System.Drawing.Point(231, 49)
        Me.txtFee.MaxLength = 15
        Me.txtFee.Name = "txtFee"
        Me.txtFee.Size = New System.Drawing.Size(87, 20)
        Me.txtFee.TabIndex = 6
        Me.txtFee.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPrice
        '
        Me.txtPrice.Location = New System.Drawing.Point(231, 23)
        Me.txtPrice.MaxLength = 15
        Me.txtPrice.Name = "txtPrice"
        Me.txtPrice.Size = New System.Drawing.Size(87, 20)
        Me.txtPrice.TabIndex = 5
        Me.txtPrice.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtShares
        '
        Me.txtShares.Location = New System.Drawing.Point(72, 95)
        Me.txtShares.MaxLength = 15
        Me.txtShares.Name = "txtShares"
        Me.txtShares.Size = New System.Drawing.Size(100, 20)
        Me.txtShares.TabIndex = 4
        '
        'dtTransactionDt
        '
        Me.dtTransactionDt.Location = New System.Drawing.Point(151, 19)
        Me.dtTransactionDt.Name = "dtTransactionDt"
        Me.dtTransactionDt.Size = New System.Drawing.Size(21, 20)
        Me.dtTransactionDt.TabIndex = 1
        Me.dtTransactionDt.TabStop = False
        '
        'grpAddedInfo
        '
        Me.grpAddedInfo.Controls.Add(Me.Label24)
        Me.grpAddedInfo.Controls.Add(Me.txtUnsoldshrs)
        Me.grpAddedInfo.Controls.Add(Me.Label26)
        Me.grpAddedInfo.Controls.Add(Me.Label25)
        Me.grpAddedInfo.Controls.Add(Me.Label2)
        Me.grpAddedInfo.Controls.Add(Me.txtNetPLpct)
        Me.grpAddedInfo.Controls.Add(Me.txtNetPL)
        Me.grpAddedInfo.Controls.Add(Me.txtNumOfDays)
        Me.grpAddedInfo.Location = New System.Drawing.Point(359, 319)
        Me.grpAddedInfo.Name = "grpAddedInfo"
        Me.grpAddedInfo.Size = New System.Drawing.Size(228, 136)
        Me.grpAddedInfo.TabIndex = 17
        Me.grpAddedInfo.TabStop = False
        Me.grpAddedInfo.Text = "Other Information"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(6, 103)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(89, 13)
        Me.Label24.TabIndex = 7
        Me.Label24.Text = "New Unsold Shrs"
        '
        'txtUnsoldshrs
        '
        Me.txtUnsoldshrs.Location = New System.Drawing.Point(101, 100)
        Me.txtUnsoldshrs.Name = "txtUnsoldshrs"
        Me.txtUnsoldshrs.ReadOnly = True
        Me.txtUnsoldshrs.Size = New System.Drawing.Size(100, 20)
        Me.txtUnsoldshrs.TabIndex = 3
        Me.txtUnsoldshrs.TabStop = False
        Me.txtUnsoldshrs.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(6, 75)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(56, 13)
        Me.Label26.TabIndex = 5
        Me.Label26.Text = "Net P/L %"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(6, 49)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(84, 13)
        Me.Label25.TabIndex = 4
        Me.Label25.Text = "Net P/L Amount"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 23)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(78, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "# of Days Held"
        '
        'txtNetPLpct
        '
        Me.txtNetPLpct.Location = New System.Drawing.Point(101, 73)
        Me.txtNetPLpct.Name = "txtNetPLpct"
        Me.txtNetPLpct.ReadOnly = True
        Me.txtNetPLpct.Size = New System.Drawing.Size(100, 20)
        Me.txtNetPLpct.TabIndex = 2
        Me.txtNetPLpct.TabStop = False
        Me.txtNetPLpct.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtNetPL
        '
        Me.txtNetPL.Location = New System.Drawing.Point(101, 46)
        Me.txtNetPL.Name = "txtNetPL"
        Me.txtNetPL.ReadOnly = True
        Me.txtNetPL.Size = New System.Drawing.Size(100, 20)
        Me.txtNetPL.TabIndex = 1
        Me.txtNetPL.TabStop = False
        Me.txtNetPL.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtNumOfDays
        '
        Me.txtNumOfDays.Location = New System.Drawing.Point(101, 20)
        Me.txtNumOfDays.Name = "txtNumOfDays"
        Me.txtNumOfDays.ReadOnly = True
        Me.txtNumOfDays.Size = New System.Drawing.Size(100, 20)
        Me.txtNumOfDays.TabIndex = 0
        Me.txtNumOfDays.TabStop = False
        Me.txtNumOfDays.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(595, 381)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 18
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'grpProfile
        '
        Me.grpProfile.Controls.Add(Me.lblProfileID)
        Me.grpProfile.Controls.Add(Me.Label5)
        Me.grpProfile.Controls.Add(Me.Label6)
        Me.grpProfile.Controls.Add(Me.Label18)
        Me.grpProfile.Controls.Add(Me.Label23)
        Me.grpProfile.Controls.Add(Me.txtPEnxYr)
        Me.grpProfile.Controls.Add(Me.txtPEt12)
        Me.grpProfile.Controls.Add(Me.txtCurPrice)
        Me.grpProfile.Controls.Add(Me.txtBegYrPrice)
        Me.grpProfile.Controls.Add(Me.Label27)
        Me.grpProfile.Controls.Add(Me.Label28)
        Me.grpProfile.Controls.Add(Me.Label29)
        Me.grpProfile.Controls.Add(Me.Label30)
        Me.grpProfile.Controls.Add(Me.cboType)
        Me.grpProfile.Controls.Add(Me.cboCharacteristic)
        Me.grpProfile.Controls.Add(Me.cboCapSize)
        Me.grpProfile.Controls.Add(Me.cboCategory)
        Me.grpProfile.Location = New System.Drawing.Point(448, 13)
        Me.grpProfile.Name = "grpProfile"
        Me.grpProfile.Size = New System.Drawing.Size(224, 300)
        Me.grpProfile.TabIndex = 19
        Me.grpProfile.TabStop = False
        Me.grpProfile.Text = "Profile"
        '
        'lblProfileID
        '
        Me.lblProfileID.AutoSize = True
        Me.lblProfileID.Location = New System.Drawing.Point(11, 26)
        Me.lblProfileID.Name = "lblProfileID"
        Me.lblProfileID.Size = New System.Drawing.Size(16, 13)
        Me.lblProfileID.TabIndex = 17
        Me.lblProfileID.Text = "-1"
        Me.lblProfileID.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(32, 52)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(67, 13)
        Me.Label5.TabIndex = 16
        Me.Label5.Text = "Quote Price*"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(25, 106)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(74, 13)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "PE (Nx Yr Est)"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(24, 79)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(75, 13)
        Me.Label18.TabIndex = 13
        Me.Label18.Text = "PE T12 (B. Yr)"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(33, 26)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(66, 13)
        Me.Label23.TabIndex = 12
        Me.Label23.Text = "Beg Yr Price"
        '
        'txtPEnxYr
        '
        Me.txtPEnxYr.Location = New System.Drawing.Point(105, 103)
        Me.txtPEnxYr.MaxLength = 15
        Me.txtPEnxYr.Name = "txtPEnxYr"
        Me.txtPEnxYr.Size = New System.Drawing.Size(100, 20)
        Me.txtPEnxYr.TabIndex = 3
        Me.txtPEnxYr.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPEt12
        '
        Me.txtPEt12.Location = New System.Drawing.Point(105, 76)
        Me.txtPEt12.MaxLength = 15
        Me.txtPEt12.Name = "txtPEt12"
        Me.txtPEt12.Size = New System.Drawing.Size(100, 20)
        Me.txtPEt12.TabIndex = 2
        Me.txtPEt12.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtCurPrice
        '
        Me.txtCurPrice.Location = New System.Drawing.Point(105, 49)
        Me.txtCurPrice.MaxLength = 15
        Me.txtCurPrice.Name = "txtCurPrice"
        Me.txtCurPrice.Size = New System.Drawing.Size(100, 20)
        Me.txtCurPrice.TabIndex = 1
        Me.txtCurPrice.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtBegYrPrice
        '
        Me.txtBegYrPrice.Location = New System.Drawing.Point(105, 23)
        Me.txtBegYrPrice.MaxLength = 15
        Me.txtBegYrPrice.Name = "txtBegYrPrice"
        Me.txtBegYrPrice.Size = New System.Drawing.Size(100, 20)
        Me.txtBegYrPrice.TabIndex = 0
        Me.txtBegYrPrice.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(47, 216)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(35, 13)
        Me.Label27.TabIndex = 7
        Me.Label27.Text = "Type*"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(7, 188)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(75, 13)
        Me.Label28.TabIndex = 6
        Me.Label28.Text = "Characteristic*"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(29, 160)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(53, 13)
        Me.Label29.TabIndex = 5
        Me.Label29.Text = "Cap Size*"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(29, 132)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(53, 13)
        Me.Label30.TabIndex = 4
        Me.Label30.Text = "Category*"
        '
        'cboType
        '
        Me.cboType.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboType.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboType.FormattingEnabled = True
        Me.cboType.Items.AddRange(New Object() {"Money Mkt Eqv", "Mutual Fund", "Stock"})
        Me.cboType.Location = New System.Drawing.Point(84, 213)
        Me.cboType.Name = "cboType"
        Me.cboType.Size = New System.Drawing.Size(121, 21)
        Me.cboType.Sorted = True
        Me.cboType.TabIndex = 7
        '
        'cboCharacteristic
        '
        Me.cboCharacteristic.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboCharacteristic.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboCharacteristic.FormattingEnabled = True
        Me.cboCharacteristic.Items.AddRange(New Object() {"Balanced", "Growth", "Money Mkt Eqv", "Value"})
        Me.cboCharacteristic.Location = New System.Drawing.Point(84, 185)
        Me.cboCharacteristic.Name = "cboCharacteristic"
        Me.cboCharacteristic.Size = New System.Drawing.Size(121, 21)
        Me.cboCharacteristic.Sorted = True
        Me.cboCharacteristic.TabIndex = 6
        '
        'cboCapSize
        '
        Me.cboCapSize.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboCapSize.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboCapSize.FormattingEnabled = True
        Me.cboCapSize.Items.AddRange(New Object() {"Big Cap", "Micro Cap", "Mid Cap", "Money Mkt Eqv", "Sm Cap"})
        Me.cboCapSize.Location = New System.Drawing.Point(84, 157)
        Me.cboCapSize.Name = "cboCapSize"
        Me.cboCapSize.Size = New System.Drawing.Size(121, 21)
        Me.cboCapSize.Sorted = True
        Me.cboCapSize.TabIndex = 5
        '
        'cboCategory
        '
        Me.cboCategory.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboCategory.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboCategory.FormattingEnabled = True
        Me.cboCategory.Items.AddRange(New Object() {"Balanced", "Equity", "Money Mkt Eqv"})
        Me.cboCategory.Location = New System.Drawing.Point(84, 129)
        Me.cboCategory.Name = "cboCategory"
        Me.cboCategory.Size = New System.Drawing.Size(121, 21)
        Me.cboCategory.Sorted = True
        Me.cboCategory.TabIndex = 4
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.lblStatus)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 483)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(688, 22)
        Me.Panel1.TabIndex = 21
        '
        'lblStatus
        '
        Me.lblStatus.AutoSize = True
        Me.lblStatus.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblStatus.Location = New System.Drawing.Point(3, 2)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(47, 15)
        Me.lblStatus.TabIndex = 0
        Me.lblStatus.Text = "Ready"
        '
        'FmPosition
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(688, 505)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.grpProfile)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.grpAddedInfo)
        Me.Controls.Add(Me.grpTransactions)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnUpdate)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FmPosition"
        Me.Text = "Manage Your Position"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.grpBuyChoice.ResumeLayout(False)
        Me.grpBuyChoice.PerformLayout()
        Me.grpTransactions.ResumeLayout(False)
        Me.grpTransactions.PerformLayout()
        Me.grpAddedInfo.ResumeLayout(False)
        Me.grpAddedInfo.PerformLayout()
        Me.grpProfile.ResumeLayout(False)
        Me.grpProfile.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
