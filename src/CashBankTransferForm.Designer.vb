<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class CashBankTransferForm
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CashBankTransferForm))
        Me.AmountGroupBox = New System.Windows.Forms.GroupBox()
        Me.CashLabel = New System.Windows.Forms.Label()
        Me.AccountErrorPicture = New System.Windows.Forms.PictureBox()
        Me.AccountComboBox = New System.Windows.Forms.ComboBox()
        Me.CurrencySignLabel = New System.Windows.Forms.Label()
        Me.RequiredMarkLabel = New System.Windows.Forms.Label()
        Me.AmountTextBox = New System.Windows.Forms.TextBox()
        Me.AmountErrorPicture = New System.Windows.Forms.PictureBox()
        Me.AccountLabel = New System.Windows.Forms.Label()
        Me.AmountLabel = New System.Windows.Forms.Label()
        Me.ButtonGroupBox = New System.Windows.Forms.GroupBox()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.NoticePanel = New System.Windows.Forms.Panel()
        Me.NoticeLabel = New System.Windows.Forms.Label()
        Me.DateLabel = New System.Windows.Forms.Label()
        Me.DatePicker = New System.Windows.Forms.DateTimePicker()
        Me.AmountGroupBox.SuspendLayout()
        CType(Me.AccountErrorPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AmountErrorPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ButtonGroupBox.SuspendLayout()
        Me.NoticePanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'AmountGroupBox
        '
        Me.AmountGroupBox.Controls.Add(Me.DateLabel)
        Me.AmountGroupBox.Controls.Add(Me.DatePicker)
        Me.AmountGroupBox.Controls.Add(Me.CashLabel)
        Me.AmountGroupBox.Controls.Add(Me.AccountErrorPicture)
        Me.AmountGroupBox.Controls.Add(Me.AccountComboBox)
        Me.AmountGroupBox.Controls.Add(Me.CurrencySignLabel)
        Me.AmountGroupBox.Controls.Add(Me.RequiredMarkLabel)
        Me.AmountGroupBox.Controls.Add(Me.AmountTextBox)
        Me.AmountGroupBox.Controls.Add(Me.AmountErrorPicture)
        Me.AmountGroupBox.Controls.Add(Me.AccountLabel)
        Me.AmountGroupBox.Controls.Add(Me.AmountLabel)
        Me.AmountGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AmountGroupBox.Location = New System.Drawing.Point(12, 12)
        Me.AmountGroupBox.Name = "GroupBox3"
        Me.AmountGroupBox.Size = New System.Drawing.Size(344, 126)
        Me.AmountGroupBox.TabIndex = 204
        Me.AmountGroupBox.TabStop = False
        Me.AmountGroupBox.Text = "Transfer amount"
        '
        'CashLabel
        '
        Me.CashLabel.AutoSize = True
        Me.CashLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CashLabel.Location = New System.Drawing.Point(136, 91)
        Me.CashLabel.Name = "lblcash"
        Me.CashLabel.Size = New System.Drawing.Size(38, 15)
        Me.CashLabel.TabIndex = 184
        Me.CashLabel.Text = "CASH"
        Me.CashLabel.Visible = False
        '
        'AccountErrorPicture
        '
        Me.AccountErrorPicture.Image = ImageResources.IconError24
        Me.AccountErrorPicture.Location = New System.Drawing.Point(316, 87)
        Me.AccountErrorPicture.Name = "ErrAccount"
        Me.AccountErrorPicture.Size = New System.Drawing.Size(24, 24)
        Me.AccountErrorPicture.TabIndex = 183
        Me.AccountErrorPicture.TabStop = False
        Me.AccountErrorPicture.Visible = False
        '
        'AccountComboBox
        '
        Me.AccountComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.AccountComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.AccountComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.AccountComboBox.FormattingEnabled = True
        Me.AccountComboBox.Location = New System.Drawing.Point(139, 88)
        Me.AccountComboBox.Name = "cmbaccount"
        Me.AccountComboBox.Size = New System.Drawing.Size(171, 23)
        Me.AccountComboBox.TabIndex = 2
        '
        'CurrencySignLabel
        '
        Me.CurrencySignLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.CurrencySignLabel.ForeColor = System.Drawing.Color.White
        Me.CurrencySignLabel.Location = New System.Drawing.Point(140, 54)
        Me.CurrencySignLabel.Name = "lblsign1"
        Me.CurrencySignLabel.Size = New System.Drawing.Size(30, 23)
        Me.CurrencySignLabel.TabIndex = 181
        Me.CurrencySignLabel.Text = "Rs."
        Me.CurrencySignLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'RequiredMarkLabel
        '
        Me.RequiredMarkLabel.AutoSize = True
        Me.RequiredMarkLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RequiredMarkLabel.ForeColor = System.Drawing.Color.Red
        Me.RequiredMarkLabel.Location = New System.Drawing.Point(69, 54)
        Me.RequiredMarkLabel.Name = "Label19"
        Me.RequiredMarkLabel.Size = New System.Drawing.Size(12, 15)
        Me.RequiredMarkLabel.TabIndex = 149
        Me.RequiredMarkLabel.Text = "*"
        '
        'AmountTextBox
        '
        Me.AmountTextBox.Location = New System.Drawing.Point(169, 54)
        Me.AmountTextBox.MaxLength = 10
        Me.AmountTextBox.Name = "txtamt"
        Me.AmountTextBox.Size = New System.Drawing.Size(141, 23)
        Me.AmountTextBox.TabIndex = 1
        '
        'AmountErrorPicture
        '
        Me.AmountErrorPicture.Image = ImageResources.IconError24
        Me.AmountErrorPicture.Location = New System.Drawing.Point(316, 53)
        Me.AmountErrorPicture.Name = "ErrorAmt"
        Me.AmountErrorPicture.Size = New System.Drawing.Size(24, 24)
        Me.AmountErrorPicture.TabIndex = 132
        Me.AmountErrorPicture.TabStop = False
        Me.AmountErrorPicture.Visible = False
        '
        'AccountLabel
        '
        Me.AccountLabel.AutoSize = True
        Me.AccountLabel.Location = New System.Drawing.Point(22, 91)
        Me.AccountLabel.Name = "Label11"
        Me.AccountLabel.Size = New System.Drawing.Size(52, 15)
        Me.AccountLabel.TabIndex = 4
        Me.AccountLabel.Text = "Account"
        '
        'AmountLabel
        '
        Me.AmountLabel.AutoSize = True
        Me.AmountLabel.Location = New System.Drawing.Point(22, 57)
        Me.AmountLabel.Name = "Label12"
        Me.AmountLabel.Size = New System.Drawing.Size(51, 15)
        Me.AmountLabel.TabIndex = 0
        Me.AmountLabel.Text = "Amount"
        '
        'ButtonGroupBox
        '
        Me.ButtonGroupBox.Controls.Add(Me.SaveButton)
        Me.ButtonGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ButtonGroupBox.Location = New System.Drawing.Point(243, 144)
        Me.ButtonGroupBox.Name = "GroupBox7"
        Me.ButtonGroupBox.Size = New System.Drawing.Size(113, 60)
        Me.ButtonGroupBox.TabIndex = 205
        Me.ButtonGroupBox.TabStop = False
        '
        'SaveButton
        '
        Me.SaveButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.SaveButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SaveButton.FlatAppearance.BorderSize = 0
        Me.SaveButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SaveButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.SaveButton.ForeColor = System.Drawing.Color.White
        Me.SaveButton.Image = ImageResources.IconMoney24
        Me.SaveButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SaveButton.Location = New System.Drawing.Point(7, 16)
        Me.SaveButton.Name = "btnsave"
        Me.SaveButton.Size = New System.Drawing.Size(99, 35)
        Me.SaveButton.TabIndex = 4
        Me.SaveButton.Text = "Transfer"
        Me.SaveButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SaveButton.UseVisualStyleBackColor = False
        '
        'NoticePanel
        '
        Me.NoticePanel.BackColor = System.Drawing.SystemColors.Info
        Me.NoticePanel.Controls.Add(Me.NoticeLabel)
        Me.NoticePanel.Location = New System.Drawing.Point(12, 153)
        Me.NoticePanel.Name = "Panel1"
        Me.NoticePanel.Size = New System.Drawing.Size(200, 51)
        Me.NoticePanel.TabIndex = 206
        '
        'NoticeLabel
        '
        Me.NoticeLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.NoticeLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.NoticeLabel.Location = New System.Drawing.Point(4, 4)
        Me.NoticeLabel.Name = "Label1"
        Me.NoticeLabel.Size = New System.Drawing.Size(193, 47)
        Me.NoticeLabel.TabIndex = 0
        Me.NoticeLabel.Text = "This transaction will be shown as adjustment entry in respective accounts."
        Me.NoticeLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DateLabel
        '
        Me.DateLabel.AutoSize = True
        Me.DateLabel.Location = New System.Drawing.Point(22, 26)
        Me.DateLabel.Name = "Label2"
        Me.DateLabel.Size = New System.Drawing.Size(31, 15)
        Me.DateLabel.TabIndex = 187
        Me.DateLabel.Text = "Date"
        '
        'DatePicker
        '
        Me.DatePicker.CustomFormat = "dd-MMMM-yyyy"
        Me.DatePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DatePicker.Location = New System.Drawing.Point(139, 20)
        Me.DatePicker.Name = "dtpdate"
        Me.DatePicker.Size = New System.Drawing.Size(171, 23)
        Me.DatePicker.TabIndex = 0
        '
        'CashBankTransferForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(368, 214)
        Me.Controls.Add(Me.NoticePanel)
        Me.Controls.Add(Me.ButtonGroupBox)
        Me.Controls.Add(Me.AmountGroupBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmbankcashtransfer"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Amount Transfer"
        Me.AmountGroupBox.ResumeLayout(False)
        Me.AmountGroupBox.PerformLayout()
        CType(Me.AccountErrorPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AmountErrorPicture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ButtonGroupBox.ResumeLayout(False)
        Me.NoticePanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents AmountGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents CurrencySignLabel As System.Windows.Forms.Label
    Friend WithEvents RequiredMarkLabel As System.Windows.Forms.Label
    Friend WithEvents AmountTextBox As TextBox
    Friend WithEvents AmountErrorPicture As PictureBox
    Friend WithEvents AccountLabel As System.Windows.Forms.Label
    Friend WithEvents AmountLabel As System.Windows.Forms.Label
    Friend WithEvents AccountErrorPicture As PictureBox
    Friend WithEvents AccountComboBox As ComboBox
    Friend WithEvents ButtonGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents SaveButton As System.Windows.Forms.Button
    Friend WithEvents CashLabel As Label
    Friend WithEvents NoticePanel As Panel
    Friend WithEvents NoticeLabel As Label
    Friend WithEvents DateLabel As System.Windows.Forms.Label
    Friend WithEvents DatePicker As System.Windows.Forms.DateTimePicker
End Class
