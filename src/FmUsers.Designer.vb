<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FmUsers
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FmUsers))
        Me.pnlLoginTxt = New System.Windows.Forms.Panel()
        Me.btnAddOrRemoveDB = New System.Windows.Forms.Button()
        Me.cboDB = New System.Windows.Forms.ComboBox()
        Me.txtUserName = New System.Windows.Forms.TextBox()
        Me.txtPWD = New System.Windows.Forms.TextBox()
        Me.txtPWDConfirm = New System.Windows.Forms.TextBox()
        Me.txtFirst = New System.Windows.Forms.TextBox()
        Me.pnlNewUsertxt = New System.Windows.Forms.Panel()
        Me.txtID = New System.Windows.Forms.TextBox()
        Me.nbox1 = New System.Windows.Forms.NumericUpDown()
        Me.txtSecuLevel = New System.Windows.Forms.TextBox()
        Me.txtLast = New System.Windows.Forms.TextBox()
        Me.btnSubmit = New System.Windows.Forms.Button()
        Me.pnlNewUserLbl = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblFmUsersTitle = New System.Windows.Forms.Label()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser()
        Me.lblLogInto = New System.Windows.Forms.Label()
        Me.lblFootNote = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.lblShowDate = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.pnlLoginTxt.SuspendLayout()
        Me.pnlNewUsertxt.SuspendLayout()
        CType(Me.nbox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlNewUserLbl.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlLoginTxt
        '
        Me.pnlLoginTxt.Controls.Add(Me.btnAddOrRemoveDB)
        Me.pnlLoginTxt.Controls.Add(Me.cboDB)
        Me.pnlLoginTxt.Controls.Add(Me.txtUserName)
        Me.pnlLoginTxt.Controls.Add(Me.txtPWD)
        Me.pnlLoginTxt.Location = New System.Drawing.Point(134, 51)
        Me.pnlLoginTxt.Name = "pnlLoginTxt"
        Me.pnlLoginTxt.Size = New System.Drawing.Size(218, 86)
        Me.pnlLoginTxt.TabIndex = 0
        '
        'btnAddOrRemoveDB
        '
        Me.btnAddOrRemoveDB.Image = My.Resources.AddNew
        Me.btnAddOrRemoveDB.Location = New System.Drawing.Point(120, 9)
        Me.btnAddOrRemoveDB.Name = "btnAddOrRemoveDB"
        Me.btnAddOrRemoveDB.Size = New System.Drawing.Size(18, 18)
        Me.btnAddOrRemoveDB.TabIndex = 3
        Me.btnAddOrRemoveDB.TabStop = False
        Me.btnAddOrRemoveDB.UseVisualStyleBackColor = True
        '
        'cboDB
        '
        Me.cboDB.FormattingEnabled = True
        Me.cboDB.Location = New System.Drawing.Point(4, 9)
        Me.cboDB.Name = "cboDB"
        Me.cboDB.Size = New System.Drawing.Size(117, 21)
        Me.cboDB.TabIndex = 0
        '
        'txtUserName
        '
        Me.txtUserName.Location = New System.Drawing.Point(4, 36)
        Me.txtUserName.MaxLength = 20
        Me.txtUserName.Name = "txtUserName"
        Me.txtUserName.Size = New System.Drawing.Size(100, 20)
        Me.txtUserName.TabIndex = 1
        '
        'txtPWD
        '
        Me.txtPWD.Location = New System.Drawing.Point(4, 62)
        Me.txtPWD.MaxLength = 14
        Me.txtPWD.Name = "txtPWD"
        Me.txtPWD.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPWD.Size = New System.Drawing.Size(100, 20)
        Me.txtPWD.TabIndex = 2
        '
        'txtPWDConfirm
        '
        Me.txtPWDConfirm.Location = New System.Drawing.Point(4, 3)
        Me.txtPWDConfirm.MaxLength = 14
        Me.txtPWDConfirm.Name = "txtPWDConfirm"
        Me.txtPWDConfirm.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPWDConfirm.Size = New System.Drawing.Size(100, 20)
        Me.txtPWDConfirm.TabIndex = 0
        '
        'txtFirst
        '
        Me.txtFirst.Location = New System.Drawing.Point(3, 29)
        Me.txtFirst.MaxLength = 30
        Me.txtFirst.Name = "txtFirst"
        Me.txtFirst.Size = New System.Drawing.Size(100, 20)
        Me.txtFirst.TabIndex = 2
        '
        'pnlNewUsertxt
        '
        Me.pnlNewUsertxt.Controls.Add(Me.txtID)
        Me.pnlNewUsertxt.Controls.Add(Me.nbox1)
        Me.pnlNewUsertxt.Controls.Add(Me.txtPWDConfirm)
        Me.pnlNewUsertxt.Controls.Add(Me.txtSecuLevel)
        Me.pnlNewUsertxt.Controls.Add(Me.txtLast)
        Me.pnlNewUsertxt.Controls.Add(Me.txtFirst)
        Me.pnlNewUsertxt.Location = New System.Drawing.Point(134, 139)
        Me.pnlNewUsertxt.Name = "pnlNewUsertxt"
        Me.pnlNewUsertxt.Size = New System.Drawing.Size(218, 81)
        Me.pnlNewUsertxt.TabIndex = 1
        '
        'txtID
        '
        Me.txtID.Location = New System.Drawing.Point(109, 3)
        Me.txtID.Name = "txtID"
        Me.txtID.ReadOnly = True
        Me.txtID.Size = New System.Drawing.Size(100, 20)
        Me.txtID.TabIndex = 1
        Me.txtID.TabStop = False
        Me.txtID.Visible = False
        '
        'nbox1
        '
        Me.nbox1.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nbox1.Location = New System.Drawing.Point(84, 55)
        Me.nbox1.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nbox1.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nbox1.Name = "nbox1"
        Me.nbox1.Size = New System.Drawing.Size(20, 20)
        Me.nbox1.TabIndex = 5
        Me.nbox1.TabStop = False
        Me.nbox1.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'txtSecuLevel
        '
        Me.txtSecuLevel.BackColor = System.Drawing.SystemColors.Window
        Me.txtSecuLevel.Location = New System.Drawing.Point(3, 55)
        Me.txtSecuLevel.Name = "txtSecuLevel"
        Me.txtSecuLevel.ReadOnly = True
        Me.txtSecuLevel.Size = New System.Drawing.Size(83, 20)
        Me.txtSecuLevel.TabIndex = 4
        '
        'txtLast
        '
        Me.txtLast.Location = New System.Drawing.Point(109, 29)
        Me.txtLast.MaxLength = 30
        Me.txtLast.Name = "txtLast"
        Me.txtLast.Size = New System.Drawing.Size(100, 20)
        Me.txtLast.TabIndex = 3
        '
        'btnSubmit
        '
        Me.btnSubmit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSubmit.Location = New System.Drawing.Point(284, 251)
        Me.btnSubmit.Name = "btnSubmit"
        Me.btnSubmit.Size = New System.Drawing.Size(58, 23)
        Me.btnSubmit.TabIndex = 0
        Me.btnSubmit.TabStop = False
        Me.btnSubmit.Text = "Submit"
        Me.btnSubmit.UseVisualStyleBackColor = True
        '
        'pnlNewUserLbl
        '
        Me.pnlNewUserLbl.Controls.Add(Me.Label3)
        Me.pnlNewUserLbl.Controls.Add(Me.Label2)
        Me.pnlNewUserLbl.Controls.Add(Me.Label1)
        Me.pnlNewUserLbl.Location = New System.Drawing.Point(36, 139)
        Me.pnlNewUserLbl.Name = "pnlNewUserLbl"
        Me.pnlNewUserLbl.Size = New System.Drawing.Size(96, 81)
        Me.pnlNewUserLbl.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(20, 58)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(74, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Security Level"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(43, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(51, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "First/Last"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(27, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(68, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Comfirm Pwd"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(72, 90)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(60, 13)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "User Name"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(79, 117)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(53, 13)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Password"
        '
        'lblFmUsersTitle
        '
        Me.lblFmUsersTitle.AutoSize = True
        Me.lblFmUsersTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFmUsersTitle.ForeColor = System.Drawing.SystemColors.Desktop
        Me.lblFmUsersTitle.Location = New System.Drawing.Point(36, 21)
        Me.lblFmUsersTitle.Name = "lblFmUsersTitle"
        Me.lblFmUsersTitle.Size = New System.Drawing.Size(102, 17)
        Me.lblFmUsersTitle.TabIndex = 7
        Me.lblFmUsersTitle.Text = "Please Login"
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(149, 251)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(63, 23)
        Me.btnClose.TabIndex = 2
        Me.btnClose.TabStop = False
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(218, 251)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(60, 23)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.TabStop = False
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnHelp
        '
        Me.btnHelp.Location = New System.Drawing.Point(82, 251)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(61, 23)
        Me.btnHelp.TabIndex = 3
        Me.btnHelp.TabStop = False
        Me.btnHelp.Text = "Help"
        Me.btnHelp.UseVisualStyleBackColor = True
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Location = New System.Drawing.Point(39, 225)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.Size = New System.Drawing.Size(88, 20)
        Me.WebBrowser1.TabIndex = 4
        Me.WebBrowser1.TabStop = False
        Me.WebBrowser1.Visible = False
        '
        'lblLogInto
        '
        Me.lblLogInto.AutoSize = True
        Me.lblLogInto.Location = New System.Drawing.Point(40, 63)
        Me.lblLogInto.Name = "lblLogInto"
        Me.lblLogInto.Size = New System.Drawing.Size(91, 13)
        Me.lblLogInto.TabIndex = 8
        Me.lblLogInto.Text = "Database To Use"
        '
        'lblFootNote
        '
        Me.lblFootNote.AutoSize = True
        Me.lblFootNote.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFootNote.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblFootNote.Location = New System.Drawing.Point(3, 2)
        Me.lblFootNote.Name = "lblFootNote"
        Me.lblFootNote.Size = New System.Drawing.Size(47, 15)
        Me.lblFootNote.TabIndex = 9
        Me.lblFootNote.Text = "Ready"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.ProgressBar1)
        Me.Panel1.Controls.Add(Me.lblShowDate)
        Me.Panel1.Controls.Add(Me.lblFootNote)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 280)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(429, 24)
        Me.Panel1.TabIndex = 10
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(183, 2)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(232, 18)
        Me.ProgressBar1.TabIndex = 12
        Me.ProgressBar1.Visible = False
        '
        'lblShowDate
        '
        Me.lblShowDate.AutoSize = True
        Me.lblShowDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblShowDate.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblShowDate.Location = New System.Drawing.Point(238, 2)
        Me.lblShowDate.Name = "lblShowDate"
        Me.lblShowDate.Size = New System.Drawing.Size(55, 15)
        Me.lblShowDate.TabIndex = 11
        Me.lblShowDate.Text = "Today is "
        '
        'Timer1
        '
        '
        'FmUsers
        '
        Me.AcceptButton = Me.btnSubmit
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(429, 304)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.lblLogInto)
        Me.Controls.Add(Me.WebBrowser1)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.lblFmUsersTitle)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.pnlNewUserLbl)
        Me.Controls.Add(Me.btnSubmit)
        Me.Controls.Add(Me.pnlNewUsertxt)
        Me.Controls.Add(Me.pnlLoginTxt)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FmUsers"
        Me.Text = "User Manager"
        Me.pnlLoginTxt.ResumeLayout(False)
        Me.pnlLoginTxt.PerformLayout()
        Me.pnlNewUsertxt.ResumeLayout(False)
        Me.pnlNewUsertxt.PerformLayout()
        CType(Me.nbox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlNewUserLbl.ResumeLayout(False)
        Me.pnlNewUserLbl.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlLoginTxt As System.Windows.Forms.Panel
    Friend WithEvents txtPWDConfirm As System.Windows.Forms.TextBox
    Friend WithEvents txtPWD As System.Windows.Forms.TextBox
    Friend WithEvents txtFirst As System.Windows.Forms.TextBox
    Friend WithEvents pnlNewUsertxt As System.Windows.Forms.Panel
    Friend WithEvents txtSecuLevel As System.Windows.Forms.TextBox
    Friend WithEvents txtLast As System.Windows.Forms.TextBox
    Friend WithEvents btnSubmit As System.Windows.Forms.Button
    Friend WithEvents pnlNewUserLbl As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblFmUsersTitle As System.Windows.Forms.Label
    Friend WithEvents txtUserName As System.Windows.Forms.TextBox
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents nbox1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents txtID As System.Windows.Forms.TextBox
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
    Friend WithEvents cboDB As System.Windows.Forms.ComboBox
    Friend WithEvents lblLogInto As System.Windows.Forms.Label
    Friend WithEvents btnAddOrRemoveDB As System.Windows.Forms.Button
    Friend WithEvents lblFootNote As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblShowDate As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
End Class
