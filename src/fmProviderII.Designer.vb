<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fmProviderII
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fmProviderII))
        Me.grpBrokerInfo = New System.Windows.Forms.GroupBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnClose = New System.Windows.Forms.Button
        Me.btnSave = New System.Windows.Forms.Button
        Me.chkBank = New System.Windows.Forms.CheckBox
        Me.txtDesc = New System.Windows.Forms.TextBox
        Me.txtBroker = New System.Windows.Forms.TextBox
        Me.grpBrokerInfo.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpBrokerInfo
        '
        Me.grpBrokerInfo.Controls.Add(Me.Label2)
        Me.grpBrokerInfo.Controls.Add(Me.Label1)
        Me.grpBrokerInfo.Controls.Add(Me.btnClose)
        Me.grpBrokerInfo.Controls.Add(Me.btnSave)
        Me.grpBrokerInfo.Controls.Add(Me.chkBank)
        Me.grpBrokerInfo.Controls.Add(Me.txtDesc)
        Me.grpBrokerInfo.Controls.Add(Me.txtBroker)
        Me.grpBrokerInfo.Location = New System.Drawing.Point(12, 12)
        Me.grpBrokerInfo.Name = "grpBrokerInfo"
        Me.grpBrokerInfo.Size = New System.Drawing.Size(432, 199)
        Me.grpBrokerInfo.TabIndex = 0
        Me.grpBrokerInfo.TabStop = False
        Me.grpBrokerInfo.Text = "Broker or Bank Information"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(102, 61)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(54, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Full Name"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(47, 35)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(109, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Broker or Bank Name"
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(282, 141)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 4
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(282, 112)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(75, 23)
        Me.btnSave.TabIndex = 3
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'chkBank
        '
        Me.chkBank.AutoSize = True
        Me.chkBank.Location = New System.Drawing.Point(165, 84)
        Me.chkBank.Name = "chkBank"
        Me.chkBank.Size = New System.Drawing.Size(92, 17)
        Me.chkBank.TabIndex = 2
        Me.chkBank.Text = "This is a bank"
        Me.chkBank.UseVisualStyleBackColor = True
        '
        'txtDesc
        '
        Me.txtDesc.Location = New System.Drawing.Point(165, 58)
        Me.txtDesc.MaxLength = 60
        Me.txtDesc.Name = "txtDesc"
        Me.txtDesc.Size = New System.Drawing.Size(192, 20)
        Me.txtDesc.TabIndex = 1
        '
        'txtBroker
        '
        Me.txtBroker.Location = New System.Drawing.Point(165, 32)
        Me.txtBroker.MaxLength = 30
        Me.txtBroker.Name = "txtBroker"
        Me.txtBroker.Size = New System.Drawing.Size(192, 20)
        Me.txtBroker.TabIndex = 0
        '
        'fmProviderII
        '
        Me.AcceptButton = Me.btnSave
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(455, 221)
        Me.ControlBox = False
        Me.Controls.Add(Me.grpBrokerInfo)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "fmProviderII"
        Me.Text = "New Broker or Bank Information Entery Form"
        Me.grpBrokerInfo.ResumeLayout(False)
        Me.grpBrokerInfo.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grpBrokerInfo As System.Windows.Forms.GroupBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents chkBank As System.Windows.Forms.CheckBox
    Friend WithEvents txtDesc As System.Windows.Forms.TextBox
    Friend WithEvents txtBroker As System.Windows.Forms.TextBox
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
