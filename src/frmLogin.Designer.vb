<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLogin
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLogin))
        Me.lnlContact = New System.Windows.Forms.LinkLabel()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.pnlNewRegistration = New System.Windows.Forms.Panel()
        Me.btnNewRegistration = New System.Windows.Forms.Button()
        Me.label4 = New System.Windows.Forms.Label()
        Me.txtFullName = New System.Windows.Forms.TextBox()
        Me.txtEmailAddressNew = New System.Windows.Forms.TextBox()
        Me.label5 = New System.Windows.Forms.Label()
        Me.label3 = New System.Windows.Forms.Label()
        Me.txtPasswordNew = New System.Windows.Forms.TextBox()
        Me.pnlLogin = New System.Windows.Forms.Panel()
        Me.txtPassword = New System.Windows.Forms.TextBox()
        Me.lnkForgotPassword = New System.Windows.Forms.LinkLabel()
        Me.label1 = New System.Windows.Forms.Label()
        Me.txtEmailAddress = New System.Windows.Forms.TextBox()
        Me.label2 = New System.Windows.Forms.Label()
        Me.btnLogIn = New System.Windows.Forms.Button()
        Me.lnkNewUser = New System.Windows.Forms.LinkLabel()
        Me.pnlNewRegistration.SuspendLayout()
        Me.pnlLogin.SuspendLayout()
        Me.SuspendLayout()
        '
        'lnlContact
        '
        Me.lnlContact.AutoSize = True
        Me.lnlContact.Location = New System.Drawing.Point(277, 169)
        Me.lnlContact.Name = "lnlContact"
        Me.lnlContact.Size = New System.Drawing.Size(63, 13)
        Me.lnlContact.TabIndex = 20
        Me.lnlContact.TabStop = True
        Me.lnlContact.Text = "Contact Us!"
        '
        'btnCancel
        '
        Me.btnCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.btnCancel.Location = New System.Drawing.Point(232, 120)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(54, 23)
        Me.btnCancel.TabIndex = 16
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'pnlNewRegistration
        '
        Me.pnlNewRegistration.Controls.Add(Me.btnCancel)
        Me.pnlNewRegistration.Controls.Add(Me.btnNewRegistration)
        Me.pnlNewRegistration.Controls.Add(Me.label4)
        Me.pnlNewRegistration.Controls.Add(Me.txtFullName)
        Me.pnlNewRegistration.Controls.Add(Me.txtEmailAddressNew)
        Me.pnlNewRegistration.Controls.Add(Me.label5)
        Me.pnlNewRegistration.Controls.Add(Me.label3)
        Me.pnlNewRegistration.Controls.Add(Me.txtPasswordNew)
        Me.pnlNewRegistration.Location = New System.Drawing.Point(20, 195)
        Me.pnlNewRegistration.Name = "pnlNewRegistration"
        Me.pnlNewRegistration.Size = New System.Drawing.Size(320, 173)
        Me.pnlNewRegistration.TabIndex = 18
        Me.pnlNewRegistration.Visible = False
        '
        'btnNewRegistration
        '
        Me.btnNewRegistration.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.btnNewRegistration.Location = New System.Drawing.Point(73, 120)
        Me.btnNewRegistration.Name = "btnNewRegistration"
        Me.btnNewRegistration.Size = New System.Drawing.Size(75, 23)
        Me.btnNewRegistration.TabIndex = 5
        Me.btnNewRegistration.Text = "Register"
        Me.btnNewRegistration.UseVisualStyleBackColor = True
        '
        'label4
        '
        Me.label4.AutoSize = True
        Me.label4.Location = New System.Drawing.Point(37, 19)
        Me.label4.Name = "label4"
        Me.label4.Size = New System.Drawing.Size(35, 13)
        Me.label4.TabIndex = 6
        Me.label4.Text = "Email:"
        '
        'txtFullName
        '
        Me.txtFullName.Location = New System.Drawing.Point(73, 90)
        Me.txtFullName.Name = "txtFullName"
        Me.txtFullName.Size = New System.Drawing.Size(213, 20)
        Me.txtFullName.TabIndex = 11
        '
        'txtEmailAddressNew
        '
        Me.txtEmailAddressNew.Location = New System.Drawing.Point(73, 16)
        Me.txtEmailAddressNew.Name = "txtEmailAddressNew"
        Me.txtEmailAddressNew.Size = New System.Drawing.Size(213, 20)
        Me.txtEmailAddressNew.TabIndex = 7
        '
        'label5
        '
        Me.label5.AutoSize = True
        Me.label5.Location = New System.Drawing.Point(15, 93)
        Me.label5.Name = "label5"
        Me.label5.Size = New System.Drawing.Size(57, 13)
        Me.label5.TabIndex = 10
        Me.label5.Text = "Full Name:"
        '
        'label3
        '
        Me.label3.AutoSize = True
        Me.label3.Location = New System.Drawing.Point(16, 57)
        Me.label3.Name = "label3"
        Me.label3.Size = New System.Drawing.Size(56, 13)
        Me.label3.TabIndex = 8
        Me.label3.Text = "Password:"
        '
        'txtPasswordNew
        '
        Me.txtPasswordNew.Location = New System.Drawing.Point(73, 54)
        Me.txtPasswordNew.Name = "txtPasswordNew"
        Me.txtPasswordNew.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPasswordNew.Size = New System.Drawing.Size(213, 20)
        Me.txtPasswordNew.TabIndex = 9
        '
        'pnlLogin
        '
        Me.pnlLogin.Controls.Add(Me.txtPassword)
        Me.pnlLogin.Controls.Add(Me.lnkForgotPassword)
        Me.pnlLogin.Controls.Add(Me.label1)
        Me.pnlLogin.Controls.Add(Me.txtEmailAddress)
        Me.pnlLogin.Controls.Add(Me.label2)
        Me.pnlLogin.Controls.Add(Me.btnLogIn)
        Me.pnlLogin.Location = New System.Drawing.Point(23, 27)
        Me.pnlLogin.Name = "pnlLogin"
        Me.pnlLogin.Size = New System.Drawing.Size(317, 129)
        Me.pnlLogin.TabIndex = 17
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(70, 48)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(213, 20)
        Me.txtPassword.TabIndex = 3
        '
        'lnkForgotPassword
        '
        Me.lnkForgotPassword.AutoSize = True
        Me.lnkForgotPassword.Location = New System.Drawing.Point(197, 95)
        Me.lnkForgotPassword.Name = "lnkForgotPassword"
        Me.lnkForgotPassword.Size = New System.Drawing.Size(86, 13)
        Me.lnkForgotPassword.TabIndex = 12
        Me.lnkForgotPassword.TabStop = True
        Me.lnkForgotPassword.Text = "Forgot Password"
        '
        'label1
        '
        Me.label1.AutoSize = True
        Me.label1.Location = New System.Drawing.Point(36, 16)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(33, 13)
        Me.label1.TabIndex = 0
        Me.label1.Text = "Emai:"
        '
        'txtEmailAddress
        '
        Me.txtEmailAddress.Location = New System.Drawing.Point(70, 13)
        Me.txtEmailAddress.Name = "txtEmailAddress"
        Me.txtEmailAddress.Size = New System.Drawing.Size(213, 20)
        Me.txtEmailAddress.TabIndex = 1
        '
        'label2
        '
        Me.label2.AutoSize = True
        Me.label2.Location = New System.Drawing.Point(13, 51)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(56, 13)
        Me.label2.TabIndex = 2
        Me.label2.Text = "Password:"
        '
        'btnLogIn
        '
        Me.btnLogIn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.btnLogIn.Location = New System.Drawing.Point(70, 90)
        Me.btnLogIn.Name = "btnLogIn"
        Me.btnLogIn.Size = New System.Drawing.Size(75, 23)
        Me.btnLogIn.TabIndex = 4
        Me.btnLogIn.Text = "Log In"
        Me.btnLogIn.UseVisualStyleBackColor = True
        '
        'lnkNewUser
        '
        Me.lnkNewUser.AutoSize = True
        Me.lnkNewUser.Location = New System.Drawing.Point(42, 169)
        Me.lnkNewUser.Name = "lnkNewUser"
        Me.lnkNewUser.Size = New System.Drawing.Size(88, 13)
        Me.lnkNewUser.TabIndex = 19
        Me.lnkNewUser.TabStop = True
        Me.lnkNewUser.Text = "Create New User"
        '
        'frmLogin
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(374, 399)
        Me.Controls.Add(Me.lnlContact)
        Me.Controls.Add(Me.pnlNewRegistration)
        Me.Controls.Add(Me.pnlLogin)
        Me.Controls.Add(Me.lnkNewUser)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmLogin"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Log In"
        Me.pnlNewRegistration.ResumeLayout(False)
        Me.pnlNewRegistration.PerformLayout()
        Me.pnlLogin.ResumeLayout(False)
        Me.pnlLogin.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents lnlContact As System.Windows.Forms.LinkLabel
    Private WithEvents btnCancel As System.Windows.Forms.Button
    Private WithEvents pnlNewRegistration As System.Windows.Forms.Panel
    Private WithEvents btnNewRegistration As System.Windows.Forms.Button
    Private WithEvents label4 As System.Windows.Forms.Label
    Private WithEvents txtFullName As System.Windows.Forms.TextBox
    Private WithEvents txtEmailAddressNew As System.Windows.Forms.TextBox
    Private WithEvents label5 As System.Windows.Forms.Label
    Private WithEvents label3 As System.Windows.Forms.Label
    Private WithEvents txtPasswordNew As System.Windows.Forms.TextBox
    Private WithEvents pnlLogin As System.Windows.Forms.Panel
    Private WithEvents txtPassword As System.Windows.Forms.TextBox
    Private WithEvents lnkForgotPassword As System.Windows.Forms.LinkLabel
    Private WithEvents label1 As System.Windows.Forms.Label
    Private WithEvents txtEmailAddress As System.Windows.Forms.TextBox
    Private WithEvents label2 As System.Windows.Forms.Label
    Private WithEvents btnLogIn As System.Windows.Forms.Button
    Private WithEvents lnkNewUser As System.Windows.Forms.LinkLabel
End Class
