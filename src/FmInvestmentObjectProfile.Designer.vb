<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FmInvestmentObjectProfile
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

    'NOTE: The following is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FmInvestmentObjectProfile))
        Me.grpObjProFile = New System.Windows.Forms.GroupBox
        Me.btnResetIsActiveField = New System.Windows.Forms.Button
        Me.WebBrowser2 = New System.Windows.Forms.WebBrowser
        Me.txtLastUpdate = New System.Windows.Forms.TextBox
        Me.btnRecommendedLk = New System.Windows.Forms.Button
        Me.btnprofileLink = New System.Windows.Forms.Button
        Me.btnDocLink = New System.Windows.Forms.Button
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker
        Me.txtPeg = New System.Windows.Forms.TextBox
        Me.lblID = New System.Windows.Forms.Label
        Me.cboSymbol = New System.Windows.Forms.ComboBox
        Me.btnUpdate = New System.Windows.Forms.Button
        Me.Label15 = New System.Windows.Forms.Label
        Me.btnClose = New System.Windows.Forms.Button
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtProfileLk = New System.Windows.Forms.TextBox
        Me.txtDocumentLk = New System.Windows.Forms.TextBox
        Me.txtRecommended = New System.Windows.Forms.TextBox
        Me.txt52WkHi = New System.Windows.Forms.TextBox
        Me.txt52wkLo = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtDesc = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtPEnxYr = New System.Windows.Forms.TextBox
        Me.txtPEt12 = New System.Windows.Forms.TextBox
        Me.txtPriceCyr = New System.Windows.Forms.TextBox
        Me.txtPriceByr = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.cboType = New System.Windows.Forms.ComboBox
        Me.cboCharacteristic = New System.Windows.Forms.ComboBox
        Me.cboCapSize = New System.Windows.Forms.ComboBox
        Me.cboCategory = New System.Windows.Forms.ComboBox
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.lblStatus = New System.Windows.Forms.Label
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ResetBeginningYearStockPriceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ResetStockSymbolToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.tabCtl = New System.Windows.Forms.TabControl
        Me.tabPgIE = New System.Windows.Forms.TabPage
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser
        Me.TabPgDGV = New System.Windows.Forms.TabPage
        Me.dgvWatchList = New System.Windows.Forms.DataGridView
        Me.OFdialog1 = New System.Windows.Forms.OpenFileDialog
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.grpObjProFile.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.tabCtl.SuspendLayout()
        Me.tabPgIE.SuspendLayout()
        Me.TabPgDGV.SuspendLayout()
        CType(Me.dgvWatchList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grpObjProFile
        '
        Me.grpObjProFile.Controls.Add(Me.btnResetIsActiveField)
        Me.grpObjProFile.Controls.Add(Me.WebBrowser2)
        Me.grpObjProFile.Controls.Add(Me.txtLastUpdate)
        Me.grpObjProFile.Controls.Add(Me.btnRecommendedLk)
        Me.grpObjProFile.Controls.Add(Me.btnprofileLink)
        Me.grpObjProFile.Controls.Add(Me.btnDocLink)
        Me.grpObjProFile.Controls.Add(Me.Label17)
        Me.grpObjProFile.Controls.Add(Me.Label16)
        Me.grpObjProFile.Controls.Add(Me.DateTimePicker1)
        Me.grpObjProFile.Controls.Add(Me.txtPeg)
        Me.grpObjProFile.Controls.Add(Me.lblID)
        Me.grpObjProFile.Controls.Add(Me.cboSymbol)
        Me.grpObjProFile.Controls.Add(Me.btnUpdate)
        Me.grpObjProFile.Controls.Add(Me.Label15)
        Me.grpObjProFile.Controls.Add(Me.btnClose)
        Me.grpObjProFile.Controls.Add(Me.Label14)
        Me.grpObjProFile.Controls.Add(Me.Label13)
        Me.grpObjProFile.Controls.Add(Me.Label12)
        Me.grpObjProFile.Controls.Add(Me.Label11)
        Me.grpObjProFile.Controls.Add(Me.txtProfileLk)
        Me.grpObjProFile.Controls.Add(Me.txtDocumentLk)
        Me.grpObjProFile.Controls.Add(Me.txtRecommended)
        Me.grpObjProFile.Controls.Add(Me.txt52WkHi)
        Me.grpObjProFile.Controls.Add(Me.txt52wkLo)
        Me.grpObjProFile.Controls.Add(Me.Label10)
        Me.grpObjProFile.Controls.Add(Me.Label9)
        Me.grpObjProFile.Controls.Add(Me.txtDesc)
        Me.grpObjProFile.Controls.Add(Me.Label7)
        Me.grpObjProFile.Controls.Add(Me.Label8)
        Me.grpObjProFile.Controls.Add(Me.Label6)
        Me.grpObjProFile.Controls.Add(Me.Label5)
        Me.grpObjProFile.Controls.Add(Me.txtPEnxYr)
        Me.grpObjProFile.Controls.Add(Me.txtPEt12)
        Me.grpObjProFile.Controls.Add(Me.txtPriceCyr)
        Me.grpObjProFile.Controls.Add(Me.txtPriceByr)
        Me.grpObjProFile.Controls.Add(Me.Label4)
        Me.grpObjProFile.Controls.Add(Me.Label3)
        Me.grpObjProFile.Controls.Add(Me.Label2)
        Me.grpObjProFile.Controls.Add(Me.Label1)
        Me.grpObjProFile.Controls.Add(Me.cboType)
        Me.grpObjProFile.Controls.Add(Me.cboCharacteristic)
        Me.grpObjProFile.Controls.Add(Me.cboCapSize)
        Me.grpObjProFile.Controls.Add(Me.cboCategory)
        Me.grpObjProFile.Location = New System.Drawing.Point(8, 27)
        Me.grpObjProFile.Name = "grpObjProFile"
        Me.grpObjProFile.Size = New System.Drawing.Size(777, 188)
        Me.grpObjProFile.TabIndex = 43
        Me.grpObjProFile.TabStop = False
        Me.grpObjProFile.Text = "The Profile of"
        '
        'btnResetIsActiveField
        '
        Me.btnResetIsActiveField.Location = New System.Drawing.Point(678, 81)
        Me.btnResetIsActiveField.Name = "btnResetIsActiveField"
        Me.btnResetIsActiveField.Size = New System.Drawing.Size(75, 23)
        Me.btnResetIsActiveField.TabIndex = 23
        Me.btnResetIsActiveField.Text = "Reset Links"
        Me.btnResetIsActiveField.UseVisualStyleBackColor = True
        '
        'WebBrowser2
        '
        Me.WebBrowser2.Location = New System.Drawing.Point(235, 157)
        Me.WebBrowser2.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser2.Name = "WebBrowser2"
        Me.WebBrowser2.Size = New System.Drawing.Size(87, 20)
        Me.WebBrowser2.TabIndex = 35
        Me.WebBrowser2.TabStop = False
        Me.WebBrowser2.Visible = False
        '
        'txtLastUpdate
        '
        Me.txtLastUpdate.Location = New System.Drawing.Point(689, 56)
        Me.txtLastUpdate.Name = "txtLastUpdate"
        Me.txtLastUpdate.Size = New System.Drawing.Size(64, 20)
        Me.txtLastUpdate.TabIndex = 19
        '
        'btnRecommendedLk
        '
        Me.btnRecommendedLk.Location = New System.Drawing.Point(613, 82)
        Me.btnRecommendedLk.Name = "btnRecommendedLk"
        Me.btnRecommendedLk.Size = New System.Drawing.Size(27, 23)
        Me.btnRecommendedLk.TabIndex = 13
        Me.btnRecommendedLk.TabStop = False
        Me.btnRecommendedLk.Text = "..."
        Me.btnRecommendedLk.UseVisualStyleBackColor = True
        '
        'btnprofileLink
        '
        Me.btnprofileLink.Location = New System.Drawing.Point(613, 136)
        Me.btnprofileLink.Name = "btnprofileLink"
        Me.btnprofileLink.Size = New System.Drawing.Size(27, 23)
        Me.btnprofileLink.TabIndex = 17
        Me.btnprofileLink.TabStop = False
        Me.btnprofileLink.Text = "..."
        Me.btnprofileLink.UseVisualStyleBackColor = True
        '
        'btnDocLink
        '
        Me.btnDocLink.Location = New System.Drawing.Point(613, 110)
        Me.btnDocLink.Name = "btnDocLink"
        Me.btnDocLink.Size = New System.Drawing.Size(27, 23)
        Me.btnDocLink.TabIndex = 15
        Me.btnDocLink.TabStop = False
        Me.btnDocLink.Text = "..."
        Me.btnDocLink.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(624, 60)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(65, 13)
        Me.Label17.TabIndex = 42
        Me.Label17.Text = "Last Update"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(660, 35)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(29, 13)
        Me.Label16.TabIndex = 41
        Me.Label16.Text = "PEG"
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Location = New System.Drawing.Point(689, 56)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(82, 20)
        Me.DateTimePicker1.TabIndex = 20
        Me.DateTimePicker1.TabStop = False
        '
        'txtPeg
        '
        Me.txtPeg.Location = New System.Drawing.Point(689, 32)
        Me.txtPeg.MaxLength = 15
        Me.txtPeg.Name = "txtPeg"
        Me.txtPeg.Size = New System.Drawing.Size(64, 20)
        Me.txtPeg.TabIndex = 18
        '
        'lblID
        '
        Me.lblID.AutoSize = True
        Me.lblID.Location = New System.Drawing.Point(120, 0)
        Me.lblID.Name = "lblID"
        Me.lblID.Size = New System.Drawing.Size(31, 13)
        Me.lblID.TabIndex = 44
        Me.lblID.Text = "9999"
        Me.lblID.Visible = False
        '
        'cboSymbol
        '
        Me.cboSymbol.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboSymbol.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboSymbol.FormattingEnabled = True
        Me.cboSymbol.Location = New System.Drawing.Point(105, 28)
        Me.cboSymbol.MaxLength = 10
        Me.cboSymbol.Name = "cboSymbol"
        Me.cboSymbol.Size = New System.Drawing.Size(121, 21)
        Me.cboSymbol.Sorted = True
        Me.cboSymbol.TabIndex = 0
        '
        'btnUpdate
        '
        Me.btnUpdate.Location = New System.Drawing.Point(678, 109)
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.Size = New System.Drawing.Size(75, 23)
        Me.btnUpdate.TabIndex = 21
        Me.btnUpdate.Text = "Update"
        Me.btnUpdate.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(462, 142)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(51, 13)
        Me.Label15.TabIndex = 40
        Me.Label15.Text = "Profile Lk"
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(678, 138)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 22
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(440, 114)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(71, 13)
        Me.Label14.TabIndex = 39
        Me.Label14.Text = "Document Lk"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(434, 87)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(79, 13)
        Me.Label13.TabIndex = 38
        Me.Label13.Text = "Recommended"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(459, 61)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(52, 13)
        Me.Label12.TabIndex = 37
        Me.Label12.Text = "52 Wk Hi"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(449, 30)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(62, 13)
        Me.Label11.TabIndex = 36
        Me.Label11.Text = "52 Wk Low"
        '
        'txtProfileLk
        '
        Me.txtProfileLk.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtProfileLk.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtProfileLk.Location = New System.Drawing.Point(517, 138)
        Me.txtProfileLk.MaxLength = 100
        Me.txtProfileLk.Name = "txtProfileLk"
        Me.txtProfileLk.Size = New System.Drawing.Size(100, 20)
        Me.txtProfileLk.TabIndex = 16
        '
        'txtDocumentLk
        '
        Me.txtDocumentLk.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDocumentLk.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtDocumentLk.Location = New System.Drawing.Point(517, 112)
        Me.txtDocumentLk.MaxLength = 100
        Me.txtDocumentLk.Name = "txtDocumentLk"
        Me.txtDocumentLk.Size = New System.Drawing.Size(100, 20)
        Me.txtDocumentLk.TabIndex = 14
        '
        'txtRecommended
        '
        Me.txtRecommended.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRecommended.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtRecommended.Location = New System.Drawing.Point(517, 84)
        Me.txtRecommended.MaxLength = 60
        Me.txtRecommended.Name = "txtRecommended"
        Me.txtRecommended.Size = New System.Drawing.Size(100, 20)
        Me.txtRecommended.TabIndex = 12
        '
        'txt52WkHi
        '
        Me.txt52WkHi.Location = New System.Drawing.Point(517, 56)
        Me.txt52WkHi.MaxLength = 15
        Me.txt52WkHi.Name = "txt52WkHi"
        Me.txt52WkHi.Size = New System.Drawing.Size(100, 20)
        Me.txt52WkHi.TabIndex = 11
        Me.txt52WkHi.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt52wkLo
        '
        Me.txt52wkLo.Location = New System.Drawing.Point(517, 30)
        Me.txt52wkLo.MaxLength = 15
        Me.txt52wkLo.Name = "txt52wkLo"
        Me.txt52wkLo.Size = New System.Drawing.Size(100, 20)
        Me.txt52wkLo.TabIndex = 10
        Me.txt52wkLo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(232, 33)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(60, 13)
        Me.Label10.TabIndex = 30
        Me.Label10.Text = "Description"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(27, 32)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(76, 13)
        Me.Label9.TabIndex = 25
        Me.Label9.Text = "Stock Symbol*"
        '
        'txtDesc
        '
        Me.txtDesc.Location = New System.Drawing.Point(297, 30)
        Me.txtDesc.MaxLength = 60
        Me.txtDesc.Name = "txtDesc"
        Me.txtDesc.Size = New System.Drawing.Size(131, 20)
        Me.txtDesc.TabIndex = 1
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(250, 87)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(72, 13)
        Me.Label7.TabIndex = 32
        Me.Label7.Text = "Current Price*"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(248, 141)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(74, 13)
        Me.Label8.TabIndex = 34
        Me.Label8.Text = "PE (Nx Yr Est)"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(247, 114)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(75, 13)
        Me.Label6.TabIndex = 33
        Me.Label6.Text = "PE T12 (B. Yr)"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(256, 61)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(66, 13)
        Me.Label5.TabIndex = 31
        Me.Label5.Text = "Beg Yr Price"
        '
        'txtPEnxYr
        '
        Me.txtPEnxYr.Location = New System.Drawing.Point(328, 138)
        Me.txtPEnxYr.MaxLength = 15
        Me.txtPEnxYr.Name = "txtPEnxYr"
        Me.txtPEnxYr.Size = New System.Drawing.Size(100, 20)
        Me.txtPEnxYr.TabIndex = 9
        Me.txtPEnxYr.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPEt12
        '
        Me.txtPEt12.Location = New System.Drawing.Point(328, 111)
        Me.txtPEt12.MaxLength = 15
        Me.txtPEt12.Name = "txtPEt12"
        Me.txtPEt12.Size = New System.Drawing.Size(100, 20)
        Me.txtPEt12.TabIndex = 8
        Me.txtPEt12.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPriceCyr
        '
        Me.txtPriceCyr.Location = New System.Drawing.Point(328, 84)
        Me.txtPriceCyr.MaxLength = 15
        Me.txtPriceCyr.Name = "txtPriceCyr"
        Me.txtPriceCyr.Size = New System.Drawing.Size(100, 20)
        Me.txtPriceCyr.TabIndex = 7
        Me.txtPriceCyr.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPriceByr
        '
        Me.txtPriceByr.Location = New System.Drawing.Point(328, 58)
        Me.txtPriceByr.MaxLength = 15
        Me.txtPriceByr.Name = "txtPriceByr"
        Me.txtPriceByr.Size = New System.Drawing.Size(100, 20)
        Me.txtPriceByr.TabIndex = 6
        Me.txtPriceByr.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(68, 143)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(35, 13)
        Me.Label4.TabIndex = 29
        Me.Label4.Text = "Type*"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(28, 115)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(75, 13)
        Me.Label3.TabIndex = 28
        Me.Label3.Text = "Characteristic*"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(50, 87)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 13)
        Me.Label2.TabIndex = 27
        Me.Label2.Text = "Cap Size*"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(50, 59)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 13)
        Me.Label1.TabIndex = 26
        Me.Label1.Text = "Category*"
        '
        'cboType
        '
        Me.cboType.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboType.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboType.FormattingEnabled = True
        Me.cboType.Items.AddRange(New Object() {"Money Mkt Eqv", "Mutual Fund", "NA", "Stock"})
        Me.cboType.Location = New System.Drawing.Point(105, 140)
        Me.cboType.Name = "cboType"
        Me.cboType.Size = New System.Drawing.Size(121, 21)
        Me.cboType.Sorted = True
        Me.cboType.TabIndex = 5
        '
        'cboCharacteristic
        '
        Me.cboCharacteristic.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboCharacteristic.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboCharacteristic.FormattingEnabled = True
        Me.cboCharacteristic.Items.AddRange(New Object() {"Balanced", "Growth", "Money Mkt Eqv", "NA", "Value"})
        Me.cboCharacteristic.Location = New System.Drawing.Point(105, 112)
        Me.cboCharacteristic.Name = "cboCharacteristic"
        Me.cboCharacteristic.Size = New System.Drawing.Size(121, 21)
        Me.cboCharacteristic.Sorted = True
        Me.cboCharacteristic.TabIndex = 4
        '
        'cboCapSize
        '
        Me.cboCapSize.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboCapSize.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboCapSize.FormattingEnabled = True
        Me.cboCapSize.Items.AddRange(New Object() {"Big Cap", "Micro Cap", "Mid Cap", "Money Mkt Eqv", "NA", "Sm Cap"})
        Me.cboCapSize.Location = New System.Drawing.Point(105, 84)
        Me.cboCapSize.Name = "cboCapSize"
        Me.cboCapSize.Size = New System.Drawing.Size(121, 21)
        Me.cboCapSize.Sorted = True
        Me.cboCapSize.TabIndex = 3
        '
        'cboCategory
        '
        Me.cboCategory.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboCategory.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboCategory.FormattingEnabled = True
        Me.cboCategory.Items.AddRange(New Object() {"Balanced", "Equity", "Money Mkt Eqv", "NA"})
        Me.cboCategory.Location = New System.Drawing.Point(105, 56)
        Me.cboCategory.Name = "cboCategory"
        Me.cboCategory.Size = New System.Drawing.Size(121, 21)
        Me.cboCategory.Sorted = True
        Me.cboCategory.TabIndex = 2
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
        Me.SplitContainer1.Panel1.Controls.Add(Me.lblStatus)
        Me.SplitContainer1.Panel1.Controls.Add(Me.grpObjProFile)
        Me.SplitContainer1.Panel1.Controls.Add(Me.MenuStrip1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.tabCtl)
        Me.SplitContainer1.Size = New System.Drawing.Size(792, 566)
        Me.SplitContainer1.SplitterDistance = 218
        Me.SplitContainer1.TabIndex = 1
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
        Me.lblStatus.TabIndex = 44
        Me.lblStatus.Text = "Ready"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(792, 24)
        Me.MenuStrip1.TabIndex = 1
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ResetBeginningYearStockPriceToolStripMenuItem, Me.ResetStockSymbolToolStripMenuItem, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(35, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'ResetBeginningYearStockPriceToolStripMenuItem
        '
        Me.ResetBeginningYearStockPriceToolStripMenuItem.Name = "ResetBeginningYearStockPriceToolStripMenuItem"
        Me.ResetBeginningYearStockPriceToolStripMenuItem.Size = New System.Drawing.Size(231, 22)
        Me.ResetBeginningYearStockPriceToolStripMenuItem.Text = "Reset Beginning Year Stock Price"
        '
        'ResetStockSymbolToolStripMenuItem
        '
        Me.ResetStockSymbolToolStripMenuItem.Name = "ResetStockSymbolToolStripMenuItem"
        Me.ResetStockSymbolToolStripMenuItem.Size = New System.Drawing.Size(231, 22)
        Me.ResetStockSymbolToolStripMenuItem.Text = "Reset Stock Symbol  Links"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(231, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'tabCtl
        '
        Me.tabCtl.Controls.Add(Me.tabPgIE)
        Me.tabCtl.Controls.Add(Me.TabPgDGV)
        Me.tabCtl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabCtl.Location = New System.Drawing.Point(0, 0)
        Me.tabCtl.Name = "tabCtl"
        Me.tabCtl.SelectedIndex = 0
        Me.tabCtl.Size = New System.Drawing.Size(792, 344)
        Me.tabCtl.TabIndex = 0
        '
        'tabPgIE
        '
        Me.tabPgIE.Controls.Add(Me.WebBrowser1)
        Me.tabPgIE.Location = New System.Drawing.Point(4, 22)
        Me.tabPgIE.Name = "tabPgIE"
        Me.tabPgIE.Padding = New System.Windows.Forms.Padding(3)
        Me.tabPgIE.Size = New System.Drawing.Size(784, 318)
        Me.tabPgIE.TabIndex = 1
        Me.tabPgIE.Text = "Web"
        Me.tabPgIE.UseVisualStyleBackColor = True
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowser1.Location = New System.Drawing.Point(3, 3)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.Size = New System.Drawing.Size(778, 312)
        Me.WebBrowser1.TabIndex = 0
        '
        'TabPgDGV
        '
        Me.TabPgDGV.Controls.Add(Me.dgvWatchList)
        Me.TabPgDGV.Location = New System.Drawing.Point(4, 22)
        Me.TabPgDGV.Name = "TabPgDGV"
        Me.TabPgDGV.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPgDGV.Size = New System.Drawing.Size(784, 318)
        Me.TabPgDGV.TabIndex = 0
        Me.TabPgDGV.Text = "Data View"
        Me.TabPgDGV.UseVisualStyleBackColor = True
        '
        'dgvWatchList
        '
        Me.dgvWatchList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvWatchList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvWatchList.Location = New System.Drawing.Point(3, 3)
        Me.dgvWatchList.Name = "dgvWatchList"
        Me.dgvWatchList.ReadOnly = True
        Me.dgvWatchList.Size = New System.Drawing.Size(778, 312)
        Me.dgvWatchList.TabIndex = 0
        '
        'OFdialog1
        '
        Me.OFdialog1.FileName = "OpenFileDialog1"
        '
        'Timer1
        '
        '
        'FmInvestmentObjectProfile
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(792, 566)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FmInvestmentObjectProfile"
        Me.Text = "Stock/Fund Profile"
        Me.grpObjProFile.ResumeLayout(False)
        Me.grpObjProFile.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.tabCtl.ResumeLayout(False)
        Me.tabPgIE.ResumeLayout(False)
        Me.TabPgDGV.ResumeLayout(False)
        CType(Me.dgvWatchList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grpObjProFile As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboType As System.Windows.Forms.ComboBox
    Friend WithEvents cboCharacteristic As System.Windows.Forms.ComboBox
    Friend WithEvents cboCapSize As System.Windows.Forms.ComboBox
    Friend WithEvents cboCategory As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtPEnxYr As System.Windows.Forms.TextBox
    Friend WithEvents txtPEt12 As System.Windows.Forms.TextBox
    Friend WithEvents txtPriceCyr As System.Windows.Forms.TextBox
    Friend WithEvents txtPriceByr As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtDesc As System.Windows.Forms.TextBox
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnUpdate As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txt52WkHi As System.Windows.Forms.TextBox
    Friend WithEvents txt52wkLo As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtProfileLk As System.Windows.Forms.TextBox
    Friend WithEvents txtDocumentLk As System.Windows.Forms.TextBox
    Friend WithEvents txtRecommended As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents dgvWatchList As System.Windows.Forms.DataGridView
    Friend WithEvents cboSymbol As System.Windows.Forms.ComboBox
    Friend WithEvents lblID As System.Windows.Forms.Label
    Friend WithEvents tabCtl As System.Windows.Forms.TabControl
    Friend WithEvents TabPgDGV As System.Windows.Forms.TabPage
    Friend WithEvents tabPgIE As System.Windows.Forms.TabPage
    Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtPeg As System.Windows.Forms.TextBox
    Friend WithEvents OFdialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents btnDocLink As System.Windows.Forms.Button
    Friend WithEvents btnprofileLink As System.Windows.Forms.Button
    Friend WithEvents btnRecommendedLk As System.Windows.Forms.Button
    Friend WithEvents txtLastUpdate As System.Windows.Forms.TextBox
    Friend WithEvents WebBrowser2 As System.Windows.Forms.WebBrowser
    Friend WithEvents btnResetIsActiveField As System.Windows.Forms.Button
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ResetBeginningYearStockPriceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ResetStockSymbolToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
End Class
