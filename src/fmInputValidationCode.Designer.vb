<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fmInputValidationCode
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
        Me.grpValidationCode = New System.Windows.Forms.GroupBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnClose = New System.Windows.Forms.Button
        Me.btnSubmit = New System.Windows.Forms.Button
        Me.txtValidationCode = New System.Windows.Forms.TextBox
        Me.txtPCsn = New System.Windows.Forms.TextBox
        Me.grpValidationCode.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpValidationCode
        '
        Me.grpValidationCode.Controls.Add(Me.Label2)
        Me.grpValidationCode.Controls.Add(Me.Label1)
        Me.grpValidationCode.Controls.Add(Me.btnClose)
        Me.grpValidationCode.Controls.Add(Me.btnSubmit)
        Me.grpValidationCode.Controls.Add(Me.txtValidationCode)
        Me.grpValidationCode.Controls.Add(Me.txtPCsn)
        Me.grpValidationCode.Location = New System.Drawing.Point(12, 12)
        Me.grpValidationCode.Name = "grpValidationCode"
        Me.grpValidationCode.Size = New System.Drawing.Size(432, 143)
        Me.grpValidationCode.TabIndex = 0
        Me.grpValidationCode.TabStop = False
        Me.grpValidationCode.Text = "Registration"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(72, 61)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(82, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Validation Code"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(26, 35)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(128, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "PC Serial Number (PCsn)"
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(282, 101)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 3
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnSubmit
        '
        Me.btnSubmit.Location = New System.Drawing.Point(201, 101)
        Me.btnSubmit.Name = "btnSubmit"
        Me.btnSubmit.Size = New System.Drawing.Size(75, 23)
        Me.btnSubmit.TabIndex = 2
        Me.btnSubmit.Text = "Submit"
        Me.btnSubmit.UseVisualStyleBackColor = True
        '
        'txtValidationCode
        '
        Me.txtValidationCode.Location = New System.Drawing.Point(165, 58)
        Me.txtValidationCode.MaxLength = 200
        Me.txtValidationCode.Name = "txtValidationCode"
        Me.txtValidationCode.Size = New System.Drawing.Size(192, 20)
        Me.txtValidationCode.TabIndex = 1
        '
        'txtPCsn
        '
        Me.txtPCsn.Location = New System.Drawing.Point(165, 32)
        Me.txtPCsn.Name = "txtPCsn"
        Me.txtPCsn.ReadOnly = True
        Me.txtPCsn.Size = New System.Drawing.Size(192, 20)
        Me.txtPCsn.TabIndex = 0
        Me.txtPCsn.TabStop = False
        '
        'fmInputValidationCode
        '
        Me.AcceptButton = Me.btnSubmit
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(455, 167)
        Me.ControlBox = False
        Me.Controls.Add(Me.grpValidationCode)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "fmInputValidationCode"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Enter Validation Code"
        Me.grpValidationCode.ResumeLayout(False)
        Me.grpValidationCode.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grpValidationCode As System.Windows.Forms.GroupBox
    Friend WithEvents btnSubmit As System.Windows.Forms.Button
    Friend WithEvents txtValidationCode As System.Windows.Forms.TextBox
    Friend WithEvents txtPCsn As System.Windows.Forms.TextBox
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
