<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SetPasswordForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SetPasswordForm))
        Me.SaveGroupBox = New System.Windows.Forms.GroupBox()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.PasswordGroupBox = New System.Windows.Forms.GroupBox()
        Me.ConfirmStarLabel = New System.Windows.Forms.Label()
        Me.PasswordStarLabel = New System.Windows.Forms.Label()
        Me.ConfirmErrorIcon = New System.Windows.Forms.PictureBox()
        Me.PasswordErrorIcon = New System.Windows.Forms.PictureBox()
        Me.ConfirmTextBox = New System.Windows.Forms.TextBox()
        Me.PasswordTextBox = New System.Windows.Forms.TextBox()
        Me.ConfirmLabel = New System.Windows.Forms.Label()
        Me.PasswordLabel = New System.Windows.Forms.Label()
        Me.SaveGroupBox.SuspendLayout()
        Me.PasswordGroupBox.SuspendLayout()
        CType(Me.ConfirmErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PasswordErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SaveGroupBox
        '
        Me.SaveGroupBox.Controls.Add(Me.SaveButton)
        Me.SaveGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.SaveGroupBox.Location = New System.Drawing.Point(362, 119)
        Me.SaveGroupBox.Name = "GroupBox3"
        Me.SaveGroupBox.Size = New System.Drawing.Size(92, 60)
        Me.SaveGroupBox.TabIndex = 18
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
        Me.SaveButton.TabIndex = 2
        Me.SaveButton.Text = "Save"
        Me.SaveButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SaveButton.UseVisualStyleBackColor = False
        '
        'PasswordGroupBox
        '
        Me.PasswordGroupBox.Controls.Add(Me.ConfirmStarLabel)
        Me.PasswordGroupBox.Controls.Add(Me.PasswordStarLabel)
        Me.PasswordGroupBox.Controls.Add(Me.ConfirmErrorIcon)
        Me.PasswordGroupBox.Controls.Add(Me.PasswordErrorIcon)
        Me.PasswordGroupBox.Controls.Add(Me.ConfirmTextBox)
        Me.PasswordGroupBox.Controls.Add(Me.PasswordTextBox)
        Me.PasswordGroupBox.Controls.Add(Me.ConfirmLabel)
        Me.PasswordGroupBox.Controls.Add(Me.PasswordLabel)
        Me.PasswordGroupBox.Cursor = System.Windows.Forms.Cursors.Default
        Me.PasswordGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.PasswordGroupBox.Location = New System.Drawing.Point(12, 12)
        Me.PasswordGroupBox.Name = "GroupBox1"
        Me.PasswordGroupBox.Size = New System.Drawing.Size(442, 101)
        Me.PasswordGroupBox.TabIndex = 17
        Me.PasswordGroupBox.TabStop = False
        Me.PasswordGroupBox.Text = "Set New Password"
        '
        'ConfirmStarLabel
        '
        Me.ConfirmStarLabel.AutoSize = True
        Me.ConfirmStarLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ConfirmStarLabel.ForeColor = System.Drawing.Color.Red
        Me.ConfirmStarLabel.Location = New System.Drawing.Point(127, 62)
        Me.ConfirmStarLabel.Name = "Label5"
        Me.ConfirmStarLabel.Size = New System.Drawing.Size(12, 15)
        Me.ConfirmStarLabel.TabIndex = 151
        Me.ConfirmStarLabel.Text = "*"
        '
        'PasswordStarLabel
        '
        Me.PasswordStarLabel.AutoSize = True
        Me.PasswordStarLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PasswordStarLabel.ForeColor = System.Drawing.Color.Red
        Me.PasswordStarLabel.Location = New System.Drawing.Point(79, 28)
        Me.PasswordStarLabel.Name = "Label4"
        Me.PasswordStarLabel.Size = New System.Drawing.Size(12, 15)
        Me.PasswordStarLabel.TabIndex = 150
        Me.PasswordStarLabel.Text = "*"
        '
        'ConfirmErrorIcon
        '
        Me.ConfirmErrorIcon.Image = ImageResources.IconError24
        Me.ConfirmErrorIcon.Location = New System.Drawing.Point(412, 61)
        Me.ConfirmErrorIcon.Name = "ErrorConfirm"
        Me.ConfirmErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.ConfirmErrorIcon.TabIndex = 148
        Me.ConfirmErrorIcon.TabStop = False
        Me.ConfirmErrorIcon.Visible = False
        '
        'PasswordErrorIcon
        '
        Me.PasswordErrorIcon.Image = ImageResources.IconError24
        Me.PasswordErrorIcon.Location = New System.Drawing.Point(412, 27)
        Me.PasswordErrorIcon.Name = "ErrorPassword"
        Me.PasswordErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.PasswordErrorIcon.TabIndex = 147
        Me.PasswordErrorIcon.TabStop = False
        Me.PasswordErrorIcon.Visible = False
        '
        'ConfirmTextBox
        '
        Me.ConfirmTextBox.BackColor = System.Drawing.SystemColors.Window
        Me.ConfirmTextBox.Location = New System.Drawing.Point(162, 62)
        Me.ConfirmTextBox.MaxLength = 20
        Me.ConfirmTextBox.Name = "txtconfirm"
        Me.ConfirmTextBox.Size = New System.Drawing.Size(244, 23)
        Me.ConfirmTextBox.TabIndex = 10
        Me.ConfirmTextBox.UseSystemPasswordChar = True
        '
        'PasswordTextBox
        '
        Me.PasswordTextBox.BackColor = System.Drawing.SystemColors.Window
        Me.PasswordTextBox.Location = New System.Drawing.Point(162, 28)
        Me.PasswordTextBox.MaxLength = 20
        Me.PasswordTextBox.Name = "txtpassword"
        Me.PasswordTextBox.Size = New System.Drawing.Size(244, 23)
        Me.PasswordTextBox.TabIndex = 9
        Me.PasswordTextBox.UseSystemPasswordChar = True
        '
        'ConfirmLabel
        '
        Me.ConfirmLabel.AutoSize = True
        Me.ConfirmLabel.Location = New System.Drawing.Point(27, 65)
        Me.ConfirmLabel.Name = "Label3"
        Me.ConfirmLabel.Size = New System.Drawing.Size(104, 15)
        Me.ConfirmLabel.TabIndex = 7
        Me.ConfirmLabel.Text = "Confirm Password"
        '
        'PasswordLabel
        '
        Me.PasswordLabel.AutoSize = True
        Me.PasswordLabel.Location = New System.Drawing.Point(27, 31)
        Me.PasswordLabel.Name = "Label2"
        Me.PasswordLabel.Size = New System.Drawing.Size(57, 15)
        Me.PasswordLabel.TabIndex = 3
        Me.PasswordLabel.Text = "Password"
        '
        'SetPasswordForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(466, 190)
        Me.Controls.Add(Me.SaveGroupBox)
        Me.Controls.Add(Me.PasswordGroupBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmsetnewpassword"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Set Password"
        Me.SaveGroupBox.ResumeLayout(False)
        Me.PasswordGroupBox.ResumeLayout(False)
        Me.PasswordGroupBox.PerformLayout()
        CType(Me.ConfirmErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PasswordErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SaveGroupBox As GroupBox
    Friend WithEvents SaveButton As Button
    Friend WithEvents PasswordGroupBox As GroupBox
    Friend WithEvents ConfirmStarLabel As Label
    Friend WithEvents PasswordStarLabel As Label
    Friend WithEvents ConfirmErrorIcon As PictureBox
    Friend WithEvents PasswordErrorIcon As PictureBox
    Friend WithEvents ConfirmTextBox As TextBox
    Friend WithEvents PasswordTextBox As TextBox
    Friend WithEvents ConfirmLabel As Label
    Friend WithEvents PasswordLabel As Label
End Class
