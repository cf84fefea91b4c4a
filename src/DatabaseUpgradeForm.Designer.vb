<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class DatabaseUpgradeForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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

    ' The sign-in form: company list, user name and password (each with a hint label lying on the
    ' box), the login button, and the links to reset a password, manage companies and open help.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.CompanyComboBox = New System.Windows.Forms.ComboBox()
        Me.UserNameLabel = New System.Windows.Forms.Label()
        Me.UserNameTextBox = New System.Windows.Forms.TextBox()
        Me.PasswordLabel = New System.Windows.Forms.Label()
        Me.PasswordTextBox = New System.Windows.Forms.TextBox()
        Me.PrivacyButton = New System.Windows.Forms.Button()
        Me.LoginButton = New System.Windows.Forms.Button()
        Me.ForgotPasswordLink = New System.Windows.Forms.LinkLabel()
        Me.ManageCompaniesLink = New System.Windows.Forms.LinkLabel()
        Me.HelpLink = New System.Windows.Forms.LinkLabel()
        Me.SuspendLayout()
        '
        'CompanyComboBox
        '
        Me.CompanyComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CompanyComboBox.Location = New System.Drawing.Point(20, 20)
        Me.CompanyComboBox.Name = "CompanyComboBox"
        Me.CompanyComboBox.Size = New System.Drawing.Size(300, 21)
        Me.CompanyComboBox.TabIndex = 0
        '
        'UserNameLabel
        '
        Me.UserNameLabel.AutoSize = True
        Me.UserNameLabel.BackColor = System.Drawing.SystemColors.Window
        Me.UserNameLabel.Location = New System.Drawing.Point(23, 63)
        Me.UserNameLabel.Name = "UserNameLabel"
        Me.UserNameLabel.Text = "User Name"
        '
        'UserNameTextBox
        '
        Me.UserNameTextBox.Location = New System.Drawing.Point(20, 60)
        Me.UserNameTextBox.Name = "UserNameTextBox"
        Me.UserNameTextBox.Size = New System.Drawing.Size(300, 20)
        Me.UserNameTextBox.TabIndex = 1
        '
        'PasswordLabel
        '
        Me.PasswordLabel.AutoSize = True
        Me.PasswordLabel.BackColor = System.Drawing.SystemColors.Window
        Me.PasswordLabel.Location = New System.Drawing.Point(23, 98)
        Me.PasswordLabel.Name = "PasswordLabel"
        Me.PasswordLabel.Text = "Password"
        '
        'PasswordTextBox
        '
        Me.PasswordTextBox.Location = New System.Drawing.Point(20, 95)
        Me.PasswordTextBox.Name = "PasswordTextBox"
        Me.PasswordTextBox.Size = New System.Drawing.Size(230, 20)
        Me.PasswordTextBox.TabIndex = 2
        Me.PasswordTextBox.UseSystemPasswordChar = True
        '
        'PrivacyButton
        '
        Me.PrivacyButton.Location = New System.Drawing.Point(255, 93)
        Me.PrivacyButton.Name = "PrivacyButton"
        Me.PrivacyButton.Size = New System.Drawing.Size(65, 24)
        Me.PrivacyButton.TabIndex = 4
        Me.PrivacyButton.Text = "Privacy"
        '
        'LoginButton
        '
        Me.LoginButton.Location = New System.Drawing.Point(20, 130)
        Me.LoginButton.Name = "LoginButton"
        Me.LoginButton.Size = New System.Drawing.Size(300, 30)
        Me.LoginButton.TabIndex = 3
        Me.LoginButton.Text = "Login"
        '
        'ForgotPasswordLink
        '
        Me.ForgotPasswordLink.AutoSize = True
        Me.ForgotPasswordLink.Location = New System.Drawing.Point(20, 170)
        Me.ForgotPasswordLink.Name = "ForgotPasswordLink"
        Me.ForgotPasswordLink.TabIndex = 5
        Me.ForgotPasswordLink.Text = "Forgot Password"
        Me.ForgotPasswordLink.Visible = False
        '
        'ManageCompaniesLink
        '
        Me.ManageCompaniesLink.AutoSize = True
        Me.ManageCompaniesLink.Location = New System.Drawing.Point(20, 195)
        Me.ManageCompaniesLink.Name = "ManageCompaniesLink"
        Me.ManageCompaniesLink.TabIndex = 6
        Me.ManageCompaniesLink.Text = "Manage Companies"
        '
        'HelpLink
        '
        Me.HelpLink.AutoSize = True
        Me.HelpLink.Location = New System.Drawing.Point(280, 195)
        Me.HelpLink.Name = "HelpLink"
        Me.HelpLink.TabIndex = 7
        Me.HelpLink.Text = "Help"
        '
        'DatabaseUpgradeForm
        '
        Me.ClientSize = New System.Drawing.Size(340, 225)
        Me.Controls.Add(Me.CompanyComboBox)
        Me.Controls.Add(Me.UserNameLabel)
        Me.Controls.Add(Me.UserNameTextBox)
        Me.Controls.Add(Me.PasswordLabel)
        Me.Controls.Add(Me.PasswordTextBox)
        Me.Controls.Add(Me.PrivacyButton)
        Me.Controls.Add(Me.LoginButton)
        Me.Controls.Add(Me.ForgotPasswordLink)
        Me.Controls.Add(Me.ManageCompaniesLink)
        Me.Controls.Add(Me.HelpLink)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "DatabaseUpgradeForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Login"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents CompanyComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents UserNameLabel As System.Windows.Forms.Label
    Friend WithEvents UserNameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents PasswordLabel As System.Windows.Forms.Label
    Friend WithEvents PasswordTextBox As System.Windows.Forms.TextBox
    Friend WithEvents PrivacyButton As System.Windows.Forms.Button
    Friend WithEvents LoginButton As System.Windows.Forms.Button
    Friend WithEvents ForgotPasswordLink As System.Windows.Forms.LinkLabel
    Friend WithEvents ManageCompaniesLink As System.Windows.Forms.LinkLabel
    Friend WithEvents HelpLink As System.Windows.Forms.LinkLabel
End Class
