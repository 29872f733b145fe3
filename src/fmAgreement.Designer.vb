<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fmAgreement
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fmAgreement))
        Me.txtAgreement = New System.Windows.Forms.TextBox
        Me.radAcept = New System.Windows.Forms.RadioButton
        Me.radReject = New System.Windows.Forms.RadioButton
        Me.btnNext = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'txtAgreement
        '
        Me.txtAgreement.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAgreement.Location = New System.Drawing.Point(12, 28)
        Me.txtAgreement.Margin = New System.Windows.Forms.Padding(5)
        Me.txtAgreement.Multiline = True
        Me.txtAgreement.Name = "txtAgreement"
        Me.txtAgreement.ReadOnly = True
        Me.txtAgreement.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtAgreement.Size = New System.Drawing.Size(625, 354)
        Me.txtAgreement.TabIndex = 2
        '
        'radAcept
        '
        Me.radAcept.AutoSize = True
        Me.radAcept.Location = New System.Drawing.Point(21, 391)
        Me.radAcept.Name = "radAcept"
        Me.radAcept.Size = New System.Drawing.Size(59, 17)
        Me.radAcept.TabIndex = 1
        Me.radAcept.TabStop = True
        Me.radAcept.Text = "I Agree"
        Me.radAcept.UseVisualStyleBackColor = True
        '
        'radReject
        '
        Me.radReject.AutoSize = True
        Me.radReject.Checked = True
        Me.radReject.Location = New System.Drawing.Point(162, 391)
        Me.radReject.Name = "radReject"
        Me.radReject.Size = New System.Drawing.Size(96, 17)
        Me.radReject.TabIndex = 0
        Me.radReject.TabStop = True
        Me.radReject.Text = "I Do Not Agree"
        Me.radReject.UseVisualStyleBackColor = True
        '
        'btnNext
        '
        Me.btnNext.Location = New System.Drawing.Point(562, 385)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(75, 23)
        Me.btnNext.TabIndex = 3
        Me.btnNext.Text = "Next"
        Me.btnNext.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(507, 15)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "IMPORTANT - You must read the agreement and take the action of your choice"
        '
        'fmAgreement
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(649, 417)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnNext)
        Me.Controls.Add(Me.radReject)
        Me.Controls.Add(Me.radAcept)
        Me.Controls.Add(Me.txtAgreement)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "fmAgreement"
        Me.Text = "myInvestments -  License Agreement:"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtAgreement As System.Windows.Forms.TextBox
    Friend WithEvents radAcept As System.Windows.Forms.RadioButton
    Friend WithEvents radReject As System.Windows.Forms.RadioButton
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
