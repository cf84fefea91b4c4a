<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AddUserForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AddUserForm))
        Me.SaveGroupBox = New System.Windows.Forms.GroupBox()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.UserInfoGroupBox = New System.Windows.Forms.GroupBox()
        Me.ConfirmRequiredLabel = New System.Windows.Forms.Label()
        Me.PasswordRequiredLabel = New System.Windows.Forms.Label()
        Me.UserNameRequiredLabel = New System.Windows.Forms.Label()
        Me.ConfirmErrorIcon = New System.Windows.Forms.PictureBox()
        Me.PasswordErrorIcon = New System.Windows.Forms.PictureBox()
        Me.UserErrorIcon = New System.Windows.Forms.PictureBox()
        Me.ConfirmPasswordTextBox = New System.Windows.Forms.TextBox()
        Me.PasswordTextBox = New System.Windows.Forms.TextBox()
        Me.ConfirmPasswordLabel = New System.Windows.Forms.Label()
        Me.PasswordLabel = New System.Windows.Forms.Label()
        Me.UserNameTextBox = New System.Windows.Forms.TextBox()
        Me.UserNameLabel = New System.Windows.Forms.Label()
        Me.SaveGroupBox.SuspendLayout()
        Me.UserInfoGroupBox.SuspendLayout()
        CType(Me.ConfirmErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PasswordErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UserErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SaveGroupBox
        '
        Me.SaveGroupBox.Controls.Add(Me.SaveButton)
        Me.SaveGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.SaveGroupBox.Location = New System.Drawing.Point(361, 154)
        Me.SaveGroupBox.Name = "GroupBox3"
        Me.SaveGroupBox.Size = New System.Drawing.Size(92, 60)
        Me.SaveGroupBox.TabIndex = 16
        Me.SaveGroupBox.TabStop = False
        '
        'SaveButton
        '
        Me.SaveButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.SaveButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SaveButton.FlatAppearance.BorderSize = 0
        Me.SaveButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SaveButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.SaveButton.ForeColor = System.Drawing.Color.White
        Me.SaveButton.Image = ImageResources.IconSave24
        Me.SaveButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SaveButton.Location = New System.Drawing.Point(6, 16)
        Me.SaveButton.Name = "btnsave"
        Me.SaveButton.Size = New System.Drawing.Size(80, 35)
        Me.SaveButton.TabIndex = 3
        Me.SaveButton.Text = "Save"
        Me.SaveButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SaveButton.UseVisualStyleBackColor = False
        '
        'UserInfoGroupBox
        '
        Me.UserInfoGroupBox.Controls.Add(Me.ConfirmRequiredLabel)
        Me.UserInfoGroupBox.Controls.Add(Me.PasswordRequiredLabel)
        Me.UserInfoGroupBox.Controls.Add(Me.UserNameRequiredLabel)
        Me.UserInfoGroupBox.Controls.Add(Me.ConfirmErrorIcon)
        Me.UserInfoGroupBox.Controls.Add(Me.PasswordErrorIcon)
        Me.UserInfoGroupBox.Controls.Add(Me.UserErrorIcon)
        Me.UserInfoGroupBox.Controls.Add(Me.ConfirmPasswordTextBox)
        Me.UserInfoGroupBox.Controls.Add(Me.PasswordTextBox)
        Me.UserInfoGroupBox.Controls.Add(Me.ConfirmPasswordLabel)
        Me.UserInfoGroupBox.Controls.Add(Me.PasswordLabel)
        Me.UserInfoGroupBox.Controls.Add(Me.UserNameTextBox)
        Me.UserInfoGroupBox.Controls.Add(Me.UserNameLabel)
        Me.UserInfoGroupBox.Cursor = System.Windows.Forms.Cursors.Default
        Me.UserInfoGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UserInfoGroupBox.Location = New System.Drawing.Point(11, 8)
        Me.UserInfoGroupBox.Name = "GroupBox1"
        Me.UserInfoGroupBox.Size = New System.Drawing.Size(442, 140)
        Me.UserInfoGroupBox.TabIndex = 15
        Me.UserInfoGroupBox.TabStop = False
        Me.UserInfoGroupBox.Text = "User Information"
        '
        'ConfirmRequiredLabel
        '
        Me.ConfirmRequiredLabel.AutoSize = True
        Me.ConfirmRequiredLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ConfirmRequiredLabel.ForeColor = System.Drawing.Color.Red
        Me.ConfirmRequiredLabel.Location = New System.Drawing.Point(127, 100)
        Me.ConfirmRequiredLabel.Name = "Label5"
        Me.ConfirmRequiredLabel.Size = New System.Drawing.Size(12, 15)
        Me.ConfirmRequiredLabel.TabIndex = 151
        Me.ConfirmRequiredLabel.Text = "*"
        '
        'PasswordRequiredLabel
        '
        Me.PasswordRequiredLabel.AutoSize = True
        Me.PasswordRequiredLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PasswordRequiredLabel.ForeColor = System.Drawing.Color.Red
        Me.PasswordRequiredLabel.Location = New System.Drawing.Point(79, 66)
        Me.PasswordRequiredLabel.Name = "Label4"
        Me.PasswordRequiredLabel.Size = New System.Drawing.Size(12, 15)
        Me.PasswordRequiredLabel.TabIndex = 150
        Me.PasswordRequiredLabel.Text = "*"
        '
        'UserNameRequiredLabel
        '
        Me.UserNameRequiredLabel.AutoSize = True
        Me.UserNameRequiredLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UserNameRequiredLabel.ForeColor = System.Drawing.Color.Red
        Me.UserNameRequiredLabel.Location = New System.Drawing.Point(88, 33)
        Me.UserNameRequiredLabel.Name = "Label15"
        Me.UserNameRequiredLabel.Size = New System.Drawing.Size(12, 15)
        Me.UserNameRequiredLabel.TabIndex = 149
        Me.UserNameRequiredLabel.Text = "*"
        '
        'ConfirmErrorIcon
        '
        Me.ConfirmErrorIcon.Image = ImageResources.IconError24
        Me.ConfirmErrorIcon.Location = New System.Drawing.Point(412, 99)
        Me.ConfirmErrorIcon.Name = "ErrorConfirm"
        Me.ConfirmErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.ConfirmErrorIcon.TabIndex = 148
        Me.ConfirmErrorIcon.TabStop = False
        Me.ConfirmErrorIcon.Visible = False
        '
        'PasswordErrorIcon
        '
        Me.PasswordErrorIcon.Image = ImageResources.IconError24
        Me.PasswordErrorIcon.Location = New System.Drawing.Point(412, 65)
        Me.PasswordErrorIcon.Name = "ErrorPassword"
        Me.PasswordErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.PasswordErrorIcon.TabIndex = 147
        Me.PasswordErrorIcon.TabStop = False
        Me.PasswordErrorIcon.Visible = False
        '
        'UserErrorIcon
        '
        Me.UserErrorIcon.Image = ImageResources.IconError24
        Me.UserErrorIcon.Location = New System.Drawing.Point(412, 31)
        Me.UserErrorIcon.Name = "ErrorUser"
        Me.UserErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.UserErrorIcon.TabIndex = 146
        Me.UserErrorIcon.TabStop = False
        Me.UserErrorIcon.Visible = False
        '
        'ConfirmPasswordTextBox
        '
        Me.ConfirmPasswordTextBox.BackColor = System.Drawing.SystemColors.Window
        Me.ConfirmPasswordTextBox.Location = New System.Drawing.Point(162, 100)
        Me.ConfirmPasswordTextBox.MaxLength = 20
        Me.ConfirmPasswordTextBox.Name = "txtconfirm"
        Me.ConfirmPasswordTextBox.Size = New System.Drawing.Size(244, 23)
        Me.ConfirmPasswordTextBox.TabIndex = 2
        Me.ConfirmPasswordTextBox.UseSystemPasswordChar = True
        '
        'PasswordTextBox
        '
        Me.PasswordTextBox.BackColor = System.Drawing.SystemColors.Window
        Me.PasswordTextBox.Location = New System.Drawing.Point(162, 66)
        Me.PasswordTextBox.MaxLength = 20
        Me.PasswordTextBox.Name = "txtpassword"
        Me.PasswordTextBox.Size = New System.Drawing.Size(244, 23)
        Me.PasswordTextBox.TabIndex = 1
        Me.PasswordTextBox.UseSystemPasswordChar = True
        '
        'ConfirmPasswordLabel
        '
        Me.ConfirmPasswordLabel.AutoSize = True
        Me.ConfirmPasswordLabel.Location = New System.Drawing.Point(27, 103)
        Me.ConfirmPasswordLabel.Name = "Label3"
        Me.ConfirmPasswordLabel.Size = New System.Drawing.Size(104, 15)
        Me.ConfirmPasswordLabel.TabIndex = 7
        Me.ConfirmPasswordLabel.Text = "Confirm Password"
        '
        'PasswordLabel
        '
        Me.PasswordLabel.AutoSize = True
        Me.PasswordLabel.Location = New System.Drawing.Point(27, 69)
        Me.PasswordLabel.Name = "Label2"
        Me.PasswordLabel.Size = New System.Drawing.Size(57, 15)
        Me.PasswordLabel.TabIndex = 3
        Me.PasswordLabel.Text = "Password"
        '
        'UserNameTextBox
        '
        Me.UserNameTextBox.BackColor = System.Drawing.SystemColors.Window
        Me.UserNameTextBox.Location = New System.Drawing.Point(162, 32)
        Me.UserNameTextBox.MaxLength = 20
        Me.UserNameTextBox.Name = "txtuser"
        Me.UserNameTextBox.Size = New System.Drawing.Size(244, 23)
        Me.UserNameTextBox.TabIndex = 0
        '
        'UserNameLabel
        '
        Me.UserNameLabel.AutoSize = True
        Me.UserNameLabel.Location = New System.Drawing.Point(27, 35)
        Me.UserNameLabel.Name = "Label1"
        Me.UserNameLabel.Size = New System.Drawing.Size(65, 15)
        Me.UserNameLabel.TabIndex = 2
        Me.UserNameLabel.Text = "User Name"
        '
        'AddUserForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(464, 223)
        Me.Controls.Add(Me.SaveGroupBox)
        Me.Controls.Add(Me.UserInfoGroupBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmuser"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Add User"
        Me.SaveGroupBox.ResumeLayout(False)
        Me.UserInfoGroupBox.ResumeLayout(False)
        Me.UserInfoGroupBox.PerformLayout()
        CType(Me.ConfirmErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PasswordErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UserErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SaveGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents SaveButton As System.Windows.Forms.Button
    Friend WithEvents UserInfoGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents ConfirmRequiredLabel As System.Windows.Forms.Label
    Friend WithEvents PasswordRequiredLabel As System.Windows.Forms.Label
    Friend WithEvents UserNameRequiredLabel As System.Windows.Forms.Label
    Friend WithEvents ConfirmErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents PasswordErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents UserErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents ConfirmPasswordTextBox As System.Windows.Forms.TextBox
    Friend WithEvents PasswordTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ConfirmPasswordLabel As System.Windows.Forms.Label
    Friend WithEvents PasswordLabel As System.Windows.Forms.Label
    Friend WithEvents UserNameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents UserNameLabel As System.Windows.Forms.Label
End Class
