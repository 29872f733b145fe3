<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FmViewOrExportDBTbl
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FmViewOrExportDBTbl))
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnClose = New System.Windows.Forms.Button
        Me.btnExport = New System.Windows.Forms.Button
        Me.txtTargetFileName = New System.Windows.Forms.TextBox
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
        Me.radTransactionHist = New System.Windows.Forms.RadioButton
        Me.radEarnings = New System.Windows.Forms.RadioButton
        Me.chkMoreOptions = New System.Windows.Forms.CheckBox
        Me.radTransaction = New System.Windows.Forms.RadioButton
        Me.radPL = New System.Windows.Forms.RadioButton
        Me.radPosition = New System.Windows.Forms.RadioButton
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SaveToTextFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.dgvDBTbl = New System.Windows.Forms.DataGridView
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.grpMoreOptions.SuspendLayout()
        Me.grpDateSelection.SuspendLayout()
        Me.grpTblSelection.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.dgvDBTbl, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.btnClose)
        Me.SplitContainer1.Panel1.Controls.Add(Me.btnExport)
        Me.SplitContainer1.Panel1.Controls.Add(Me.txtTargetFileName)
        Me.SplitContainer1.Panel1.Controls.Add(Me.btnSubmit)
        Me.SplitContainer1.Panel1.Controls.Add(Me.grpMoreOptions)
        Me.SplitContainer1.Panel1.Controls.Add(Me.grpDateSelection)
        Me.SplitContainer1.Panel1.Controls.Add(Me.grpTblSelection)
        Me.SplitContainer1.Panel1.Controls.Add(Me.MenuStrip1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.dgvDBTbl)
        Me.SplitContainer1.Size = New System.Drawing.Size(792, 566)
        Me.SplitContainer1.SplitterDistance = 109
        Me.SplitContainer1.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(619, 66)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 13)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Target File Name"
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(713, 27)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(67, 23)
        Me.btnClose.TabIndex = 3
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnExport
        '
        Me.btnExport.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExport.Location = New System.Drawing.Point(713, 51)
        Me.btnExport.Name = "btnExport"
        Me.btnExport.Size = New System.Drawing.Size(67, 23)
        Me.btnExport.TabIndex = 2
        Me.btnExport.Text = "Export"
        Me.btnExport.UseVisualStyleBackColor = True
        '
        'txtTargetFileName
        '
        Me.txtTargetFileName.Location = New System.Drawing.Point(622, 83)
        Me.txtTargetFileName.Name = "txtTargetFileName"
        Me.txtTargetFileName.Size = New System.Drawing.Size(158, 20)
        Me.txtTargetFileName.TabIndex = 0
        '
        'btnSubmit
        '
        Me.btnSubmit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSubmit.Location = New System.Drawing.Point(622, 36)
        Me.btnSubmit.Name = "btnSubmit"
        Me.btnSubmit.Size = New System.Drawing.Size(68, 23)
        Me.btnSubmit.TabIndex = 1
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
        Me.grpMoreOptions.Location = New System.Drawing.Point(207, 28)
        Me.grpMoreOptions.Name = "grpMoreOptions"
        Me.grpMoreOptions.Size = New System.Drawing.Size(193, 76)
        Me.grpMoreOptions.TabIndex = 25
        Me.grpMoreOptions.TabStop = False
        Me.grpMoreOptions.Text = "Optional Criterea"
        '
        'txtSearchMe
        '
        Me.txtSearchMe.Location = New System.Drawing.Point(69, 50)
        Me.txtSearchMe.Name = "txtSearchMe"
        Me.txtSearchMe.Size = New System.Drawing.Size(116, 20)
        Me.txtSearchMe.TabIndex = 1
        '
        'radContains
        '
        Me.radContains.AutoSize = True
        Me.radContains.Checked = True
        Me.radContains.Location = New System.Drawing.Point(6, 53)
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
        Me.radExactMatch.Location = New System.Drawing.Point(6, 34)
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
        Me.Label11.TabIndex = 1
        Me.Label11.Text = "Field"
        '
        'cboSearchField
        '
        Me.cboSearchField.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboSearchField.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboSearchField.FormattingEnabled = True
        Me.cboSearchField.Location = New System.Drawing.Point(42, 13)
        Me.cboSearchField.Name = "cboSearchField"
        Me.cboSearchField.Size = New System.Drawing.Size(143, 21)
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
        Me.grpDateSelection.Location = New System.Drawing.Point(406, 28)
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
        Me.radNotApplicable.TabIndex = 55
        Me.radNotApplicable.TabStop = True
        Me.radNotApplicable.Text = "NA"
        Me.radNotApplicable.UseVisualStyleBackColor = True
        '
        'cboTaxYr
        '
        Me.cboTaxYr.FormattingEnabled = True
        Me.cboTaxYr.Items.AddRange(New Object() {"2002", "2003", "2004", "2005", "2006", "2007", "2008", "2009", "2010", "2011", "2012", "2013", "2014", "2015", "2016", "2017", "2018", "2019", "2020"})
        Me.cboTaxYr.Location = New System.Drawing.Point(80, 53)
        Me.cboTaxYr.Name = "cboTaxYr"
        Me.cboTaxYr.Size = New System.Drawing.Size(60, 21)
        Me.cboTaxYr.TabIndex = 8
        Me.cboTaxYr.TabStop = False
        '
        'radTaxYr
        '
        Me.radTaxYr.AutoSize = True
        Me.radTaxYr.Location = New System.Drawing.Point(7, 54)
        Me.radTaxYr.Name = "radTaxYr"
        Me.radTaxYr.Size = New System.Drawing.Size(56, 17)
        Me.radTaxYr.TabIndex = 6
        Me.radTaxYr.TabStop = True
        Me.radTaxYr.Text = "Tax Yr"
        Me.radTaxYr.UseVisualStyleBackColor = True
        '
        'txtDate2
        '
        Me.txtDate2.Location = New System.Drawing.Point(80, 31)
        Me.txtDate2.Name = "txtDate2"
        Me.txtDate2.Size = New System.Drawing.Size(69, 20)
        Me.txtDate2.TabIndex = 4
        '
        'txtDate1
        '
        Me.txtDate1.Location = New System.Drawing.Point(80, 10)
        Me.txtDate1.Name = "txtDate1"
        Me.txtDate1.Size = New System.Drawing.Size(69, 20)
        Me.txtDate1.TabIndex = 1
        '
        'lblTo
        '
        Me.lblTo.AutoSize = True
        Me.lblTo.Location = New System.Drawing.Point(174, 14)
        Me.lblTo.Name = "lblTo"
        Me.lblTo.Size = New System.Drawing.Size(20, 13)
        Me.lblTo.TabIndex = 0
        Me.lblTo.Text = "To"
        '
        'DateTimePicker2
        '
        Me.DateTimePicker2.Location = New System.Drawing.Point(146, 31)
        Me.DateTimePicker2.Name = "DateTimePicker2"
        Me.DateTimePicker2.Size = New System.Drawing.Size(17, 20)
        Me.DateTimePicker2.TabIndex = 5
        Me.DateTimePicker2.TabStop = False
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Location = New System.Drawing.Point(146, 10)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(17, 20)
        Me.DateTimePicker1.TabIndex = 2
        Me.DateTimePicker1.TabStop = False
        '
        'radDayRange
        '
        Me.radDayRange.AutoSize = True
        Me.radDayRange.Location = New System.Drawing.Point(7, 36)
        Me.radDayRange.Name = "radDayRange"
        Me.radDayRange.Size = New System.Drawing.Size(70, 17)
        Me.radDayRange.TabIndex = 3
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
        Me.radOneDay.TabIndex = 0
        Me.radOneDay.TabStop = True
        Me.radOneDay.Text = "One Day"
        Me.radOneDay.UseVisualStyleBackColor = True
        '
        'grpTblSelection
        '
        Me.grpTblSelection.Controls.Add(Me.radTransactionHist)
        Me.grpTblSelection.Controls.Add(Me.radEarnings)
        Me.grpTblSelection.Controls.Add(Me.chkMoreOptions)
        Me.grpTblSelection.Controls.Add(Me.radTransaction)
        Me.grpTblSelection.Controls.Add(Me.radPL)
        Me.grpTblSelection.Controls.Add(Me.radPosition)
        Me.grpTblSelection.Location = New System.Drawing.Point(3, 27)
        Me.grpTblSelection.Name = "grpTblSelection"
        Me.grpTblSelection.Size = New System.Drawing.Size(198, 77)
        Me.grpTblSelection.TabIndex = 23
        Me.grpTblSelection.TabStop = False
        Me.grpTblSelection.Text = "Table Selection"
        '
        'radTransactionHist
        '
        Me.radTransactionHist.AutoSize = True
        Me.radTransactionHist.Location = New System.Drawing.Point(89, 30)
        Me.radTransactionHist.Name = "radTransactionHist"
        Me.radTransactionHist.Size = New System.Drawing.Size(94, 17)
        Me.radTransactionHist.TabIndex = 4
        Me.radTransactionHist.TabStop = True
        Me.radTransactionHist.Text = "Transactn Hist"
        Me.radTransactionHist.UseVisualStyleBackColor = True
        '
        'radEarnings
        '
        Me.radEarnings.AutoSize = True
        Me.radEarnings.Location = New System.Drawing.Point(6, 46)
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
        Me.chkMoreOptions.Location = New System.Drawing.Point(89, 47)
        Me.chkMoreOptions.Name = "chkMoreOptions"
        Me.chkMoreOptions.Size = New System.Drawing.Size(89, 17)
        Me.chkMoreOptions.TabIndex = 5
        Me.chkMoreOptions.Text = "More Options"
        Me.chkMoreOptions.UseVisualStyleBackColor = True
        '
        'radTransaction
        '
        Me.radTransaction.AutoSize = True
        Me.radTransaction.Location = New System.Drawing.Point(6, 30)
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
        Me.radPL.Location = New System.Drawing.Point(89, 15)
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
        Me.radPosition.Location = New System.Drawing.Point(6, 14)
        Me.radPosition.Name = "radPosition"
        Me.radPosition.Size = New System.Drawing.Size(67, 17)
        Me.radPosition.TabIndex = 0
        Me.radPosition.TabStop = True
        Me.radPosition.Text = "Positions"
        Me.radPosition.UseVisualStyleBackColor = True
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(792, 24)
        Me.MenuStrip1.TabIndex = 26
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SaveToTextFileToolStripMenuItem, Me.ExportToolStripMenuItem, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(35, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'SaveToTextFileToolStripMenuItem
        '
        Me.SaveToTextFileToolStripMenuItem.Name = "SaveToTextFileToolStripMenuItem"
        Me.SaveToTextFileToolStripMenuItem.Size = New System.Drawing.Size(106, 22)
        Me.SaveToTextFileToolStripMenuItem.Text = "Submit"
        '
        'ExportToolStripMenuItem
        '
        Me.ExportToolStripMenuItem.Name = "ExportToolStripMenuItem"
        Me.ExportToolStripMenuItem.Size = New System.Drawing.Size(106, 22)
        Me.ExportToolStripMenuItem.Text = "Export"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(106, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'dgvDBTbl
        '
        Me.dgvDBTbl.AllowUserToDeleteRows = False
        Me.dgvDBTbl.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDBTbl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvDBTbl.Location = New System.Drawing.Point(0, 0)
        Me.dgvDBTbl.Name = "dgvDBTbl"
        Me.dgvDBTbl.ReadOnly = True
        Me.dgvDBTbl.Size = New System.Drawing.Size(792, 453)
        Me.dgvDBTbl.TabIndex = 0
        '
        'FmViewOrExportDBTbl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(792, 566)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MinimizeBox = False
        Me.Name = "FmViewOrExportDBTbl"
        Me.Text = "View or Export Data Table"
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
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.dgvDBTbl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents radPL As System.Windows.Forms.RadioButton
    Friend WithEvents radPosition As System.Windows.Forms.RadioButton
    Friend WithEvents grpDateSelection As System.Windows.Forms.GroupBox
    Friend WithEvents radOneDay As System.Windows.Forms.RadioButton
    Friend WithEvents grpTblSelection As System.Windows.Forms.GroupBox
    Friend WithEvents radDayRange As System.Windows.Forms.RadioButton
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimePicker2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblTo As System.Windows.Forms.Label
    Friend WithEvents dgvDBTbl As System.Windows.Forms.DataGridView
    Friend WithEvents radTransaction As System.Windows.Forms.RadioButton
    Friend WithEvents grpMoreOptions As System.Windows.Forms.GroupBox
    Friend WithEvents radContains As System.Windows.Forms.RadioButton
    Friend WithEvents radExactMatch As System.Windows.Forms.RadioButton
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cboSearchField As System.Windows.Forms.ComboBox
    Friend WithEvents txtSearchMe As System.Windows.Forms.TextBox
    Friend WithEvents chkMoreOptions As System.Windows.Forms.CheckBox
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveToTextFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents radEarnings As System.Windows.Forms.RadioButton
    Friend WithEvents btnSubmit As System.Windows.Forms.Button
    Friend WithEvents txtDate2 As System.Windows.Forms.TextBox
    Friend WithEvents txtDate1 As System.Windows.Forms.TextBox
    Friend WithEvents radTaxYr As System.Windows.Forms.RadioButton
    Friend WithEvents cboTaxYr As System.Windows.Forms.ComboBox
    Friend WithEvents radNotApplicable As System.Windows.Forms.RadioButton
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnExport As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtTargetFileName As System.Windows.Forms.TextBox
    Friend WithEvents ExportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents radTransactionHist As System.Windows.Forms.RadioButton
End Class
