<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fmArchiveOrDeleteRecords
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fmArchiveOrDeleteRecords))
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.txtDateOlderThan = New System.Windows.Forms.TextBox
        Me.txtDateTo = New System.Windows.Forms.TextBox
        Me.txtDateFrom = New System.Windows.Forms.TextBox
        Me.DateTimePicker3 = New System.Windows.Forms.DateTimePicker
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker
        Me.Label3 = New System.Windows.Forms.Label
        Me.radOlderThan = New System.Windows.Forms.RadioButton
        Me.lblTo = New System.Windows.Forms.Label
        Me.radDayRange = New System.Windows.Forms.RadioButton
        Me.grpAction = New System.Windows.Forms.GroupBox
        Me.radArchiveAndDelete = New System.Windows.Forms.RadioButton
        Me.radDeleteOnly = New System.Windows.Forms.RadioButton
        Me.radArchiveOnly = New System.Windows.Forms.RadioButton
        Me.txtSourceTbl = New System.Windows.Forms.TextBox
        Me.txtTargetTbl = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.btnGo = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.GroupBox3.SuspendLayout()
        Me.grpAction.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.txtDateOlderThan)
        Me.GroupBox3.Controls.Add(Me.txtDateTo)
        Me.GroupBox3.Controls.Add(Me.txtDateFrom)
        Me.GroupBox3.Controls.Add(Me.DateTimePicker3)
        Me.GroupBox3.Controls.Add(Me.DateTimePicker2)
        Me.GroupBox3.Controls.Add(Me.DateTimePicker1)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.radOlderThan)
        Me.GroupBox3.Controls.Add(Me.lblTo)
        Me.GroupBox3.Controls.Add(Me.radDayRange)
        Me.GroupBox3.Location = New System.Drawing.Point(13, 59)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(278, 100)
        Me.GroupBox3.TabIndex = 25
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Date Selection"
        '
        'txtDateOlderThan
        '
        Me.txtDateOlderThan.Location = New System.Drawing.Point(131, 63)
        Me.txtDateOlderThan.Name = "txtDateOlderThan"
        Me.txtDateOlderThan.Size = New System.Drawing.Size(110, 20)
        Me.txtDateOlderThan.TabIndex = 2
        '
        'txtDateTo
        '
        Me.txtDateTo.Location = New System.Drawing.Point(131, 37)
        Me.txtDateTo.Name = "txtDateTo"
        Me.txtDateTo.Size = New System.Drawing.Size(110, 20)
        Me.txtDateTo.TabIndex = 1
        '
        'txtDateFrom
        '
        Me.txtDateFrom.Location = New System.Drawing.Point(131, 12)
        Me.txtDateFrom.Name = "txtDateFrom"
        Me.txtDateFrom.Size = New System.Drawing.Size(110, 20)
        Me.txtDateFrom.TabIndex = 0
        '
        'DateTimePicker3
        '
        Me.DateTimePicker3.Location = New System.Drawing.Point(131, 64)
        Me.DateTimePicker3.Name = "DateTimePicker3"
        Me.DateTimePicker3.Size = New System.Drawing.Size(127, 20)
        Me.DateTimePicker3.TabIndex = 3
        Me.DateTimePicker3.TabStop = False
        '
        'DateTimePicker2
        '
        Me.DateTimePicker2.Location = New System.Drawing.Point(131, 38)
        Me.DateTimePicker2.Name = "DateTimePicker2"
        Me.DateTimePicker2.Size = New System.Drawing.Size(127, 20)
        Me.DateTimePicker2.TabIndex = 1
        Me.DateTimePicker2.TabStop = False
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Location = New System.Drawing.Point(131, 12)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(127, 20)
        Me.DateTimePicker1.TabIndex = 0
        Me.DateTimePicker1.TabStop = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(92, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(33, 13)
        Me.Label3.TabIndex = 21
        Me.Label3.Text = "From:"
        '
        'radOlderThan
        '
        Me.radOlderThan.AutoSize = True
        Me.radOlderThan.Location = New System.Drawing.Point(7, 66)
        Me.radOlderThan.Name = "radOlderThan"
        Me.radOlderThan.Size = New System.Drawing.Size(78, 17)
        Me.radOlderThan.TabIndex = 6
        Me.radOlderThan.Text = "Older Than"
        Me.radOlderThan.UseVisualStyleBackColor = True
        '
        'lblTo
        '
        Me.lblTo.AutoSize = True
        Me.lblTo.Location = New System.Drawing.Point(102, 40)
        Me.lblTo.Name = "lblTo"
        Me.lblTo.Size = New System.Drawing.Size(23, 13)
        Me.lblTo.TabIndex = 0
        Me.lblTo.Text = "To:"
        '
        'radDayRange
        '
        Me.radDayRange.AutoSize = True
        Me.radDayRange.Checked = True
        Me.radDayRange.Location = New System.Drawing.Point(7, 14)
        Me.radDayRange.Name = "radDayRange"
        Me.radDayRange.Size = New System.Drawing.Size(79, 17)
        Me.radDayRange.TabIndex = 5
        Me.radDayRange.TabStop = True
        Me.radDayRange.Text = "Day Range"
        Me.radDayRange.UseVisualStyleBackColor = True
        '
        'grpAction
        '
        Me.grpAction.Controls.Add(Me.radArchiveAndDelete)
        Me.grpAction.Controls.Add(Me.radDeleteOnly)
        Me.grpAction.Controls.Add(Me.radArchiveOnly)
        Me.grpAction.Location = New System.Drawing.Point(12, 165)
        Me.grpAction.Name = "grpAction"
        Me.grpAction.Size = New System.Drawing.Size(321, 100)
        Me.grpAction.TabIndex = 26
        Me.grpAction.TabStop = False
        Me.grpAction.Text = "Action"
        '
        'radArchiveAndDelete
        '
        Me.radArchiveAndDelete.AutoSize = True
        Me.radArchiveAndDelete.Checked = True
        Me.radArchiveAndDelete.Location = New System.Drawing.Point(7, 68)
        Me.radArchiveAndDelete.Name = "radArchiveAndDelete"
        Me.radArchiveAndDelete.Size = New System.Drawing.Size(262, 17)
        Me.radArchiveAndDelete.TabIndex = 2
        Me.radArchiveAndDelete.TabStop = True
        Me.radArchiveAndDelete.Text = "Archive And Remove Records From Source Table"
        Me.radArchiveAndDelete.UseVisualStyleBackColor = True
        '
        'radDeleteOnly
        '
        Me.radDeleteOnly.AutoSize = True
        Me.radDeleteOnly.Location = New System.Drawing.Point(7, 41)
        Me.radDeleteOnly.Name = "radDeleteOnly"
        Me.radDeleteOnly.Size = New System.Drawing.Size(123, 17)
        Me.radDeleteOnly.TabIndex = 1
        Me.radDeleteOnly.Text = "Delete Records Only"
        Me.radDeleteOnly.UseVisualStyleBackColor = True
        '
        'radArchiveOnly
        '
        Me.radArchiveOnly.AutoSize = True
        Me.radArchiveOnly.Location = New System.Drawing.Point(7, 14)
        Me.radArchiveOnly.Name = "radArchiveOnly"
        Me.radArchiveOnly.Size = New System.Drawing.Size(293, 17)
        Me.radArchiveOnly.TabIndex = 0
        Me.radArchiveOnly.Text = "Archive Only (Records will be kept in two different tables)"
        Me.radArchiveOnly.UseVisualStyleBackColor = True
        '
        'txtSourceTbl
        '
        Me.txtSourceTbl.Location = New System.Drawing.Point(19, 33)
        Me.txtSourceTbl.Name = "txtSourceTbl"
        Me.txtSourceTbl.ReadOnly = True
        Me.txtSourceTbl.Size = New System.Drawing.Size(133, 20)
        Me.txtSourceTbl.TabIndex = 0
        Me.txtSourceTbl.TabStop = False
        '
        'txtTargetTbl
        '
        Me.txtTargetTbl.Location = New System.Drawing.Point(158, 33)
        Me.txtTargetTbl.Name = "txtTargetTbl"
        Me.txtTargetTbl.ReadOnly = True
        Me.txtTargetTbl.Size = New System.Drawing.Size(133, 20)
        Me.txtTargetTbl.TabIndex = 1
        Me.txtTargetTbl.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(17, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(74, 13)
        Me.Label1.TabIndex = 29
        Me.Label1.Text = "Source Table:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(155, 17)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(71, 13)
        Me.Label2.TabIndex = 30
        Me.Label2.Text = "Target Table:"
        '
        'btnGo
        '
        Me.btnGo.Location = New System.Drawing.Point(225, 271)
        Me.btnGo.Name = "btnGo"
        Me.btnGo.Size = New System.Drawing.Size(75, 23)
        Me.btnGo.TabIndex = 2
        Me.btnGo.Text = "Go"
        Me.btnGo.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(144, 271)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 3
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'fmArchiveOrDeleteRecords
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(345, 306)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnGo)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtTargetTbl)
        Me.Controls.Add(Me.txtSourceTbl)
        Me.Controls.Add(Me.grpAction)
        Me.Controls.Add(Me.GroupBox3)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "fmArchiveOrDeleteRecords"
        Me.Text = "Archive or Delete Records"
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.grpAction.ResumeLayout(False)
        Me.grpAction.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents lblTo As System.Windows.Forms.Label
    Friend WithEvents radDayRange As System.Windows.Forms.RadioButton
    Friend WithEvents radOlderThan As System.Windows.Forms.RadioButton
    Friend WithEvents grpAction As System.Windows.Forms.GroupBox
    Friend WithEvents radArchiveAndDelete As System.Windows.Forms.RadioButton
    Friend WithEvents radDeleteOnly As System.Windows.Forms.RadioButton
    Friend WithEvents radArchiveOnly As System.Windows.Forms.RadioButton
    Friend WithEvents txtSourceTbl As System.Windows.Forms.TextBox
    Friend WithEvents txtTargetTbl As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker3 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimePicker2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtDateOlderThan As System.Windows.Forms.TextBox
    Friend WithEvents txtDateTo As System.Windows.Forms.TextBox
    Friend WithEvents txtDateFrom As System.Windows.Forms.TextBox
    Friend WithEvents btnGo As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
End Class
