<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fmPrintSettings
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fmPrintSettings))
        Me.grpGridColor = New System.Windows.Forms.GroupBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.cboDataGridColorEvenRow = New System.Windows.Forms.ComboBox
        Me.cboColHdrGridColor = New System.Windows.Forms.ComboBox
        Me.cboDataGridColorOddRow = New System.Windows.Forms.ComboBox
        Me.chkColHdr = New System.Windows.Forms.CheckBox
        Me.chkBody = New System.Windows.Forms.CheckBox
        Me.grpHeader = New System.Windows.Forms.GroupBox
        Me.chkPgHdr3 = New System.Windows.Forms.CheckBox
        Me.chkPgHdr2 = New System.Windows.Forms.CheckBox
        Me.chkPgHdr1 = New System.Windows.Forms.CheckBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.nUpDnHdrFontSize = New System.Windows.Forms.NumericUpDown
        Me.Label1 = New System.Windows.Forms.Label
        Me.cboHdrAlign = New System.Windows.Forms.ComboBox
        Me.txtPgHdr3 = New System.Windows.Forms.TextBox
        Me.txtPgHdr2 = New System.Windows.Forms.TextBox
        Me.txtPgHdr1 = New System.Windows.Forms.TextBox
        Me.grpFooter = New System.Windows.Forms.GroupBox
        Me.txtPgFooter1 = New System.Windows.Forms.TextBox
        Me.cboPgFooter1 = New System.Windows.Forms.ComboBox
        Me.chkPgFooter2 = New System.Windows.Forms.CheckBox
        Me.chkPgFooter1 = New System.Windows.Forms.CheckBox
        Me.txtPgFooter2 = New System.Windows.Forms.TextBox
        Me.cboPgFooter2 = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.nUpDnFooterFontSize = New System.Windows.Forms.NumericUpDown
        Me.Label4 = New System.Windows.Forms.Label
        Me.cboFooterAlign = New System.Windows.Forms.ComboBox
        Me.btnOK = New System.Windows.Forms.Button
        Me.grpGridColor.SuspendLayout()
        Me.grpHeader.SuspendLayout()
        CType(Me.nUpDnHdrFontSize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpFooter.SuspendLayout()
        CType(Me.nUpDnFooterFontSize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grpGridColor
        '
        Me.grpGridColor.Controls.Add(Me.Label6)
        Me.grpGridColor.Controls.Add(Me.Label5)
        Me.grpGridColor.Controls.Add(Me.cboDataGridColorEvenRow)
        Me.grpGridColor.Controls.Add(Me.cboColHdrGridColor)
        Me.grpGridColor.Controls.Add(Me.cboDataGridColorOddRow)
        Me.grpGridColor.Controls.Add(Me.chkColHdr)
        Me.grpGridColor.Controls.Add(Me.chkBody)
        Me.grpGridColor.Location = New System.Drawing.Point(5, 208)
        Me.grpGridColor.Name = "grpGridColor"
        Me.grpGridColor.Size = New System.Drawing.Size(536, 76)
        Me.grpGridColor.TabIndex = 10
        Me.grpGridColor.TabStop = False
        Me.grpGridColor.Text = "Grid colors"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(83, 45)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(57, 13)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Even Row"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(83, 20)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(52, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Odd Row"
        '
        'cboDataGridColorEvenRow
        '
        Me.cboDataGridColorEvenRow.FormattingEnabled = True
        Me.cboDataGridColorEvenRow.Location = New System.Drawing.Point(146, 42)
        Me.cboDataGridColorEvenRow.Name = "cboDataGridColorEvenRow"
        Me.cboDataGridColorEvenRow.Size = New System.Drawing.Size(121, 21)
        Me.cboDataGridColorEvenRow.TabIndex = 2
        '
        'cboColHdrGridColor
        '
        Me.cboColHdrGridColor.FormattingEnabled = True
        Me.cboColHdrGridColor.Location = New System.Drawing.Point(394, 15)
        Me.cboColHdrGridColor.Name = "cboColHdrGridColor"
        Me.cboColHdrGridColor.Size = New System.Drawing.Size(121, 21)
        Me.cboColHdrGridColor.TabIndex = 3
        '
        'cboDataGridColorOddRow
        '
        Me.cboDataGridColorOddRow.FormattingEnabled = True
        Me.cboDataGridColorOddRow.Location = New System.Drawing.Point(146, 15)
        Me.cboDataGridColorOddRow.Name = "cboDataGridColorOddRow"
        Me.cboDataGridColorOddRow.Size = New System.Drawing.Size(121, 21)
        Me.cboDataGridColorOddRow.TabIndex = 1
        '
        'chkColHdr
        '
        Me.chkColHdr.AutoSize = True
        Me.chkColHdr.Location = New System.Drawing.Point(289, 19)
        Me.chkColHdr.Name = "chkColHdr"
        Me.chkColHdr.Size = New System.Drawing.Size(99, 17)
        Me.chkColHdr.TabIndex = 6
        Me.chkColHdr.Text = "Column Header"
        Me.chkColHdr.UseVisualStyleBackColor = True
        '
        'chkBody
        '
        Me.chkBody.AutoSize = True
        Me.chkBody.Location = New System.Drawing.Point(10, 31)
        Me.chkBody.Name = "chkBody"
        Me.chkBody.Size = New System.Drawing.Size(74, 17)
        Me.chkBody.TabIndex = 0
        Me.chkBody.Text = "Data Row"
        Me.chkBody.UseVisualStyleBackColor = True
        '
        'grpHeader
        '
        Me.grpHeader.Controls.Add(Me.chkPgHdr3)
        Me.grpHeader.Controls.Add(Me.chkPgHdr2)
        Me.grpHeader.Controls.Add(Me.chkPgHdr1)
        Me.grpHeader.Controls.Add(Me.Label2)
        Me.grpHeader.Controls.Add(Me.nUpDnHdrFontSize)
        Me.grpHeader.Controls.Add(Me.Label1)
        Me.grpHeader.Controls.Add(Me.cboHdrAlign)
        Me.grpHeader.Controls.Add(Me.txtPgHdr3)
        Me.grpHeader.Controls.Add(Me.txtPgHdr2)
        Me.grpHeader.Controls.Add(Me.txtPgHdr1)
        Me.grpHeader.Location = New System.Drawing.Point(5, 12)
        Me.grpHeader.Name = "grpHeader"
        Me.grpHeader.Size = New System.Drawing.Size(536, 102)
        Me.grpHeader.TabIndex = 9
        Me.grpHeader.TabStop = False
        Me.grpHeader.Text = "Page Header"
        '
        'chkPgHdr3
        '
        Me.chkPgHdr3.AutoSize = True
        Me.chkPgHdr3.Location = New System.Drawing.Point(6, 73)
        Me.chkPgHdr3.Name = "chkPgHdr3"
        Me.chkPgHdr3.Size = New System.Drawing.Size(101, 17)
        Me.chkPgHdr3.TabIndex = 2
        Me.chkPgHdr3.Text = "Page Header III"
        Me.chkPgHdr3.UseVisualStyleBackColor = True
        '
        'chkPgHdr2
        '
        Me.chkPgHdr2.AutoSize = True
        Me.chkPgHdr2.Location = New System.Drawing.Point(6, 47)
        Me.chkPgHdr2.Name = "chkPgHdr2"
        Me.chkPgHdr2.Size = New System.Drawing.Size(98, 17)
        Me.chkPgHdr2.TabIndex = 1
        Me.chkPgHdr2.Text = "Page Header II"
        Me.chkPgHdr2.UseVisualStyleBackColor = True
        '
        'chkPgHdr1
        '
        Me.chkPgHdr1.AutoSize = True
        Me.chkPgHdr1.Checked = True
        Me.chkPgHdr1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPgHdr1.Location = New System.Drawing.Point(6, 21)
        Me.chkPgHdr1.Name = "chkPgHdr1"
        Me.chkPgHdr1.Size = New System.Drawing.Size(95, 17)
        Me.chkPgHdr1.TabIndex = 0
        Me.chkPgHdr1.Text = "Page Header I"
        Me.chkPgHdr1.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(368, 47)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(51, 13)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Font Size"
        '
        'nUpDnHdrFontSize
        '
        Me.nUpDnHdrFontSize.Location = New System.Drawing.Point(427, 45)
        Me.nUpDnHdrFontSize.Maximum = New Decimal(New Integer() {14, 0, 0, 0})
        Me.nUpDnHdrFontSize.Minimum = New Decimal(New Integer() {12, 0, 0, 0})
        Me.nUpDnHdrFontSize.Name = "nUpDnHdrFontSize"
        Me.nUpDnHdrFontSize.Size = New System.Drawing.Size(88, 20)
        Me.nUpDnHdrFontSize.TabIndex = 7
        Me.nUpDnHdrFontSize.Value = New Decimal(New Integer() {12, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(368, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 13)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Alignment"
        '
        'cboHdrAlign
        '
        Me.cboHdrAlign.FormattingEnabled = True
        Me.cboHdrAlign.Items.AddRange(New Object() {"Default", "Left", "Center", "Right"})
        Me.cboHdrAlign.Location = New System.Drawing.Point(427, 19)
        Me.cboHdrAlign.Name = "cboHdrAlign"
        Me.cboHdrAlign.Size = New System.Drawing.Size(88, 21)
        Me.cboHdrAlign.TabIndex = 6
        '
        'txtPgHdr3
        '
        Me.txtPgHdr3.Location = New System.Drawing.Point(119, 71)
        Me.txtPgHdr3.MaxLength = 65
        Me.txtPgHdr3.Name = "txtPgHdr3"
        Me.txtPgHdr3.Size = New System.Drawing.Size(233, 20)
        Me.txtPgHdr3.TabIndex = 5
        '
        'txtPgHdr2
        '
        Me.txtPgHdr2.Location = New System.Drawing.Point(120, 45)
        Me.txtPgHdr2.MaxLength = 65
        Me.txtPgHdr2.Name = "txtPgHdr2"
        Me.txtPgHdr2.Size = New System.Drawing.Size(232, 20)
        Me.txtPgHdr2.TabIndex = 4
        '
        'txtPgHdr1
        '
        Me.txtPgHdr1.Location = New System.Drawing.Point(120, 19)
        Me.txtPgHdr1.MaxLength = 65
        Me.txtPgHdr1.Name = "txtPgHdr1"
        Me.txtPgHdr1.Size = New System.Drawing.Size(232, 20)
        Me.txtPgHdr1.TabIndex = 3
        '
        'grpFooter
        '
        Me.grpFooter.Controls.Add(Me.txtPgFooter1)
        Me.grpFooter.Controls.Add(Me.cboPgFooter1)
        Me.grpFooter.Controls.Add(Me.chkPgFooter2)
        Me.grpFooter.Controls.Add(Me.chkPgFooter1)
        Me.grpFooter.Controls.Add(Me.txtPgFooter2)
        Me.grpFooter.Controls.Add(Me.cboPgFooter2)
        Me.grpFooter.Controls.Add(Me.Label3)
        Me.grpFooter.Controls.Add(Me.nUpDnFooterFontSize)
        Me.grpFooter.Controls.Add(Me.Label4)
        Me.grpFooter.Controls.Add(Me.cboFooterAlign)
        Me.grpFooter.Location = New System.Drawing.Point(5, 120)
        Me.grpFooter.Name = "grpFooter"
        Me.grpFooter.Size = New System.Drawing.Size(536, 82)
        Me.grpFooter.TabIndex = 16
        Me.grpFooter.TabStop = False
        Me.grpFooter.Text = "Page Footer"
        '
        'txtPgFooter1
        '
        Me.txtPgFooter1.Location = New System.Drawing.Point(119, 19)
        Me.txtPgFooter1.MaxLength = 65
        Me.txtPgFooter1.Name = "txtPgFooter1"
        Me.txtPgFooter1.Size = New System.Drawing.Size(217, 20)
        Me.txtPgFooter1.TabIndex = 2
        '
        'cboPgFooter1
        '
        Me.cboPgFooter1.FormattingEnabled = True
        Me.cboPgFooter1.Items.AddRange(New Object() {"User Name", "Date/Time"})
        Me.cboPgFooter1.Location = New System.Drawing.Point(119, 19)
        Me.cboPgFooter1.Name = "cboPgFooter1"
        Me.cboPgFooter1.Size = New System.Drawing.Size(233, 21)
        Me.cboPgFooter1.TabIndex = 25
        '
        'chkPgFooter2
        '
        Me.chkPgFooter2.AutoSize = True
        Me.chkPgFooter2.Location = New System.Drawing.Point(7, 47)
        Me.chkPgFooter2.Name = "chkPgFooter2"
        Me.chkPgFooter2.Size = New System.Drawing.Size(93, 17)
        Me.chkPgFooter2.TabIndex = 1
        Me.chkPgFooter2.Text = "Page Footer II"
        Me.chkPgFooter2.UseVisualStyleBackColor = True
        '
        'chkPgFooter1
        '
        Me.chkPgFooter1.AutoSize = True
        Me.chkPgFooter1.Location = New System.Drawing.Point(7, 21)
        Me.chkPgFooter1.Name = "chkPgFooter1"
        Me.chkPgFooter1.Size = New System.Drawing.Size(90, 17)
        Me.chkPgFooter1.TabIndex = 0
        Me.chkPgFooter1.Text = "Page Footer I"
        Me.chkPgFooter1.UseVisualStyleBackColor = True
        '
        'txtPgFooter2
        '
        Me.txtPgFooter2.Location = New System.Drawing.Point(119, 45)
        Me.txtPgFooter2.MaxLength = 65
        Me.txtPgFooter2.Name = "txtPgFooter2"
        Me.txtPgFooter2.Size = New System.Drawing.Size(217, 20)
        Me.txtPgFooter2.TabIndex = 3
        '
        'cboPgFooter2
        '
        Me.cboPgFooter2.FormattingEnabled = True
        Me.cboPgFooter2.Items.AddRange(New Object() {"User Name", "Date/Time"})
        Me.cboPgFooter2.Location = New System.Drawing.Point(119, 45)
        Me.cboPgFooter2.Name = "cboPgFooter2"
        Me.cboPgFooter2.Size = New System.Drawing.Size(233, 21)
        Me.cboPgFooter2.TabIndex = 21
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(368, 47)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(51, 13)
        Me.Label3.TabIndex = 20
        Me.Label3.Text = "Font Size"
        '
        'nUpDnFooterFontSize
        '
        Me.nUpDnFooterFontSize.Location = New System.Drawing.Point(427, 45)
        Me.nUpDnFooterFontSize.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nUpDnFooterFontSize.Minimum = New Decimal(New Integer() {7, 0, 0, 0})
        Me.nUpDnFooterFontSize.Name = "nUpDnFooterFontSize"
        Me.nUpDnFooterFontSize.Size = New System.Drawing.Size(88, 20)
        Me.nUpDnFooterFontSize.TabIndex = 5
        Me.nUpDnFooterFontSize.Value = New Decimal(New Integer() {7, 0, 0, 0})
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(368, 22)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 13)
        Me.Label4.TabIndex = 18
        Me.Label4.Text = "Alignment"
        '
        'cboFooterAlign
        '
        Me.cboFooterAlign.FormattingEnabled = True
        Me.cboFooterAlign.Items.AddRange(New Object() {"Default", "Left", "Center", "Right"})
        Me.cboFooterAlign.Location = New System.Drawing.Point(427, 19)
        Me.cboFooterAlign.Name = "cboFooterAlign"
        Me.cboFooterAlign.Size = New System.Drawing.Size(88, 21)
        Me.cboFooterAlign.TabIndex = 4
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(282, 300)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 0
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'fmPrintSettings
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(553, 335)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.grpFooter)
        Me.Controls.Add(Me.grpGridColor)
        Me.Controls.Add(Me.grpHeader)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "fmPrintSettings"
        Me.Text = "fmPrintSettings"
        Me.grpGridColor.ResumeLayout(False)
        Me.grpGridColor.PerformLayout()
        Me.grpHeader.ResumeLayout(False)
        Me.grpHeader.PerformLayout()
        CType(Me.nUpDnHdrFontSize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpFooter.ResumeLayout(False)
        Me.grpFooter.PerformLayout()
        CType(Me.nUpDnFooterFontSize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grpGridColor As System.Windows.Forms.GroupBox
    Friend WithEvents grpHeader As System.Windows.Forms.GroupBox
    Friend WithEvents txtPgHdr2 As System.Windows.Forms.TextBox
    Friend WithEvents txtPgHdr1 As System.Windows.Forms.TextBox
    Friend WithEvents cboHdrAlign As System.Windows.Forms.ComboBox
    Friend WithEvents txtPgHdr3 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents nUpDnHdrFontSize As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents grpFooter As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents nUpDnFooterFontSize As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cboFooterAlign As System.Windows.Forms.ComboBox
    Friend WithEvents txtPgFooter2 As System.Windows.Forms.TextBox
    Friend WithEvents cboPgFooter2 As System.Windows.Forms.ComboBox
    Friend WithEvents cboDataGridColorOddRow As System.Windows.Forms.ComboBox
    Friend WithEvents chkColHdr As System.Windows.Forms.CheckBox
    Friend WithEvents chkBody As System.Windows.Forms.CheckBox
    Friend WithEvents cboColHdrGridColor As System.Windows.Forms.ComboBox
    Friend WithEvents chkPgFooter2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkPgFooter1 As System.Windows.Forms.CheckBox
    Friend WithEvents chkPgHdr3 As System.Windows.Forms.CheckBox
    Friend WithEvents chkPgHdr2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkPgHdr1 As System.Windows.Forms.CheckBox
    Friend WithEvents txtPgFooter1 As System.Windows.Forms.TextBox
    Friend WithEvents cboPgFooter1 As System.Windows.Forms.ComboBox
    Friend WithEvents cboDataGridColorEvenRow As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
End Class
