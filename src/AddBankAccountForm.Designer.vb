<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AddBankAccountForm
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
        Me.AccountDetailsGroupBox = New System.Windows.Forms.GroupBox()
        Me.ErrorAccountNamePictureBox = New System.Windows.Forms.PictureBox()
        Me.RequiredMarkLabel = New System.Windows.Forms.Label()
        Me.AccountNameLabel = New System.Windows.Forms.Label()
        Me.AccountNameTextBox = New System.Windows.Forms.TextBox()
        Me.BankNameLabel = New System.Windows.Forms.Label()
        Me.BankNameTextBox = New System.Windows.Forms.TextBox()
        Me.AccountNoLabel = New System.Windows.Forms.Label()
        Me.AccountNoTextBox = New System.Windows.Forms.TextBox()
        Me.OpeningBalanceLabel = New System.Windows.Forms.Label()
        Me.OpeningBalanceTextBox = New System.Windows.Forms.TextBox()
        Me.BalanceTypeComboBox = New System.Windows.Forms.ComboBox()
        Me.SaveGroupBox = New System.Windows.Forms.GroupBox()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.AccountDetailsGroupBox.SuspendLayout()
        CType(Me.ErrorAccountNamePictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SaveGroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'AccountDetailsGroupBox
        '
        Me.AccountDetailsGroupBox.Controls.Add(Me.ErrorAccountNamePictureBox)
        Me.AccountDetailsGroupBox.Controls.Add(Me.RequiredMarkLabel)
        Me.AccountDetailsGroupBox.Controls.Add(Me.AccountNameLabel)
        Me.AccountDetailsGroupBox.Controls.Add(Me.AccountNameTextBox)
        Me.AccountDetailsGroupBox.Controls.Add(Me.BankNameLabel)
        Me.AccountDetailsGroupBox.Controls.Add(Me.BankNameTextBox)
        Me.AccountDetailsGroupBox.Controls.Add(Me.AccountNoLabel)
        Me.AccountDetailsGroupBox.Controls.Add(Me.AccountNoTextBox)
        Me.AccountDetailsGroupBox.Controls.Add(Me.OpeningBalanceLabel)
        Me.AccountDetailsGroupBox.Controls.Add(Me.OpeningBalanceTextBox)
        Me.AccountDetailsGroupBox.Controls.Add(Me.BalanceTypeComboBox)
        Me.AccountDetailsGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.AccountDetailsGroupBox.Location = New System.Drawing.Point(12, 12)
        Me.AccountDetailsGroupBox.Name = "AccountDetailsGroupBox"
        Me.AccountDetailsGroupBox.Size = New System.Drawing.Size(260, 228)
        Me.AccountDetailsGroupBox.TabIndex = 0
        Me.AccountDetailsGroupBox.TabStop = False
        Me.AccountDetailsGroupBox.Text = "Account details"
        '
        'ErrorAccountNamePictureBox
        '
        Me.ErrorAccountNamePictureBox.Image = ImageResources.IconError24
        Me.ErrorAccountNamePictureBox.Location = New System.Drawing.Point(232, 41)
        Me.ErrorAccountNamePictureBox.Name = "ErrorAccountNamePictureBox"
        Me.ErrorAccountNamePictureBox.Size = New System.Drawing.Size(24, 24)
        Me.ErrorAccountNamePictureBox.TabIndex = 10
        Me.ErrorAccountNamePictureBox.TabStop = False
        Me.ErrorAccountNamePictureBox.Visible = False
        '
        'RequiredMarkLabel
        '
        Me.RequiredMarkLabel.AutoSize = True
        Me.RequiredMarkLabel.ForeColor = System.Drawing.Color.Red
        Me.RequiredMarkLabel.Location = New System.Drawing.Point(97, 21)
        Me.RequiredMarkLabel.Name = "RequiredMarkLabel"
        Me.RequiredMarkLabel.Size = New System.Drawing.Size(12, 15)
        Me.RequiredMarkLabel.TabIndex = 11
        Me.RequiredMarkLabel.Text = "*"
        '
        'AccountNameLabel
        '
        Me.AccountNameLabel.AutoSize = True
        Me.AccountNameLabel.Location = New System.Drawing.Point(13, 24)
        Me.AccountNameLabel.Name = "AccountNameLabel"
        Me.AccountNameLabel.Size = New System.Drawing.Size(87, 15)
        Me.AccountNameLabel.TabIndex = 12
        Me.AccountNameLabel.Text = "Account Name"
        '
        'AccountNameTextBox
        '
        Me.AccountNameTextBox.Location = New System.Drawing.Point(16, 42)
        Me.AccountNameTextBox.MaxLength = 50
        Me.AccountNameTextBox.Name = "AccountNameTextBox"
        Me.AccountNameTextBox.Size = New System.Drawing.Size(210, 23)
        Me.AccountNameTextBox.TabIndex = 0
        '
        'BankNameLabel
        '
        Me.BankNameLabel.AutoSize = True
        Me.BankNameLabel.Location = New System.Drawing.Point(13, 72)
        Me.BankNameLabel.Name = "BankNameLabel"
        Me.BankNameLabel.Size = New System.Drawing.Size(67, 15)
        Me.BankNameLabel.TabIndex = 13
        Me.BankNameLabel.Text = "Bank Name"
        '
        'BankNameTextBox
        '
        Me.BankNameTextBox.Location = New System.Drawing.Point(16, 90)
        Me.BankNameTextBox.MaxLength = 50
        Me.BankNameTextBox.Name = "BankNameTextBox"
        Me.BankNameTextBox.Size = New System.Drawing.Size(210, 23)
        Me.BankNameTextBox.TabIndex = 1
        '
        'AccountNoLabel
        '
        Me.AccountNoLabel.AutoSize = True
        Me.AccountNoLabel.Location = New System.Drawing.Point(13, 120)
        Me.AccountNoLabel.Name = "AccountNoLabel"
        Me.AccountNoLabel.Size = New System.Drawing.Size(71, 15)
        Me.AccountNoLabel.TabIndex = 14
        Me.AccountNoLabel.Text = "Account No."
        '
        'AccountNoTextBox
        '
        Me.AccountNoTextBox.Location = New System.Drawing.Point(16, 138)
        Me.AccountNoTextBox.MaxLength = 50
        Me.AccountNoTextBox.Name = "AccountNoTextBox"
        Me.AccountNoTextBox.Size = New System.Drawing.Size(210, 23)
        Me.AccountNoTextBox.TabIndex = 2
        '
        'OpeningBalanceLabel
        '
        Me.OpeningBalanceLabel.AutoSize = True
        Me.OpeningBalanceLabel.Location = New System.Drawing.Point(13, 168)
        Me.OpeningBalanceLabel.Name = "OpeningBalanceLabel"
        Me.OpeningBalanceLabel.Size = New System.Drawing.Size(97, 15)
        Me.OpeningBalanceLabel.TabIndex = 15
        Me.OpeningBalanceLabel.Text = "Opening Balance"
        '
        'OpeningBalanceTextBox
        '
        Me.OpeningBalanceTextBox.Location = New System.Drawing.Point(16, 186)
        Me.OpeningBalanceTextBox.MaxLength = 15
        Me.OpeningBalanceTextBox.Name = "OpeningBalanceTextBox"
        Me.OpeningBalanceTextBox.Size = New System.Drawing.Size(140, 23)
        Me.OpeningBalanceTextBox.TabIndex = 3
        '
        'BalanceTypeComboBox
        '
        Me.BalanceTypeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.BalanceTypeComboBox.FormattingEnabled = True
        Me.BalanceTypeComboBox.Items.AddRange(New Object() {"Cr", "Dr"})
        Me.BalanceTypeComboBox.Location = New System.Drawing.Point(162, 186)
        Me.BalanceTypeComboBox.Name = "BalanceTypeComboBox"
        Me.BalanceTypeComboBox.Size = New System.Drawing.Size(64, 23)
        Me.BalanceTypeComboBox.TabIndex = 4
        '
        'SaveGroupBox
        '
        Me.SaveGroupBox.Controls.Add(Me.SaveButton)
        Me.SaveGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.SaveGroupBox.Location = New System.Drawing.Point(178, 246)
        Me.SaveGroupBox.Name = "SaveGroupBox"
        Me.SaveGroupBox.Size = New System.Drawing.Size(94, 60)
        Me.SaveGroupBox.TabIndex = 1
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
        Me.SaveButton.Location = New System.Drawing.Point(7, 16)
        Me.SaveButton.Name = "SaveButton"
        Me.SaveButton.Size = New System.Drawing.Size(80, 35)
        Me.SaveButton.TabIndex = 5
        Me.SaveButton.Text = "Save"
        Me.SaveButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SaveButton.UseVisualStyleBackColor = False
        '
        'AddBankAccountForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(283, 315)
        Me.Controls.Add(Me.SaveGroupBox)
        Me.Controls.Add(Me.AccountDetailsGroupBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AddBankAccountForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Add Bank Ledger"
        Me.AccountDetailsGroupBox.ResumeLayout(False)
        Me.AccountDetailsGroupBox.PerformLayout()
        CType(Me.ErrorAccountNamePictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SaveGroupBox.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents AccountDetailsGroupBox As GroupBox
    Friend WithEvents ErrorAccountNamePictureBox As PictureBox
    Friend WithEvents RequiredMarkLabel As Label
    Friend WithEvents AccountNameLabel As Label
    Friend WithEvents AccountNameTextBox As TextBox
    Friend WithEvents BankNameLabel As Label
    Friend WithEvents BankNameTextBox As TextBox
    Friend WithEvents AccountNoLabel As Label
    Friend WithEvents AccountNoTextBox As TextBox
    Friend WithEvents OpeningBalanceLabel As Label
    Friend WithEvents OpeningBalanceTextBox As TextBox
    Friend WithEvents BalanceTypeComboBox As ComboBox
    Friend WithEvents SaveGroupBox As GroupBox
    Friend WithEvents SaveButton As Button
End Class
