<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fmHelpAbout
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fmHelpAbout))
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.lblRegister = New System.Windows.Forms.Label
        Me.btnClose = New System.Windows.Forms.Button
        Me.txtLicInfo = New System.Windows.Forms.TextBox
        Me.lblIxdeTixSite = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(24, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(114, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "myInvestments"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(113, 275)
        Me.Label2.Name = "Label2"
        Me.Label2.Padding = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me.Label2.Size = New System.Drawing.Size(231, 19)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Property of BravaDex. All rights reserved."
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(46, 93)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(75, 15)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "August 2006"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(45, 78)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(72, 15)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Verion 1.2.4"
        '
        'lblRegister
        '
        Me.lblRegister.AutoSize = True
        Me.lblRegister.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRegister.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblRegister.Location = New System.Drawing.Point(45, 227)
        Me.lblRegister.Name = "lblRegister"
        Me.lblRegister.Padding = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me.lblRegister.Size = New System.Drawing.Size(69, 17)
        Me.lblRegister.TabIndex = 5
        Me.lblRegister.Text = "Register now"
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(343, 227)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(87, 27)
        Me.btnClose.TabIndex = 6
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'txtLicInfo
        '
        Me.txtLicInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLicInfo.Location = New System.Drawing.Point(49, 114)
        Me.txtLicInfo.Multiline = True
        Me.txtLicInfo.Name = "txtLicInfo"
        Me.txtLicInfo.ReadOnly = True
        Me.txtLicInfo.Size = New System.Drawing.Size(381, 94)
        Me.txtLicInfo.TabIndex = 7
        '
        'lblIxdeTixSite
        '
        Me.lblIxdeTixSite.AutoSize = True
        Me.lblIxdeTixSite.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIxdeTixSite.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblIxdeTixSite.Location = New System.Drawing.Point(45, 52)
        Me.lblIxdeTixSite.Name = "lblIxdeTixSite"
        Me.lblIxdeTixSite.Size = New System.Drawing.Size(103, 15)
        Me.lblIxdeTixSite.TabIndex = 8
        Me.lblIxdeTixSite.Text = "www.ixdetix.com"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label5.Location = New System.Drawing.Point(45, 211)
        Me.Label5.Name = "Label5"
        Me.Label5.Padding = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me.Label5.Size = New System.Drawing.Size(140, 17)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Review licensing agreement"
        '
        'fmHelpAbout
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(467, 305)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.lblIxdeTixSite)
        Me.Controls.Add(Me.txtLicInfo)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.lblRegister)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(250, 10)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "fmHelpAbout"
        Me.Text = "About myInvestments"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblRegister As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents txtLicInfo As System.Windows.Forms.TextBox
    Friend WithEvents lblIxdeTixSite As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
End Class
