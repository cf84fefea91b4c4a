<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BankTransferForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(BankTransferForm))
        Me.TransferAmountBox = New System.Windows.Forms.GroupBox()
        Me.AccountErrorIcon = New System.Windows.Forms.PictureBox()
        Me.AccountCombo = New System.Windows.Forms.ComboBox()
        Me.CurrencySignLabel = New System.Windows.Forms.Label()
        Me.AmountRequiredLabel = New System.Windows.Forms.Label()
        Me.AmountBox = New System.Windows.Forms.TextBox()
        Me.AmountErrorIcon = New System.Windows.Forms.PictureBox()
        Me.AccountLabel = New System.Windows.Forms.Label()
        Me.AmountLabel = New System.Windows.Forms.Label()
        Me.ActionBox = New System.Windows.Forms.GroupBox()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.NotePanel = New System.Windows.Forms.Panel()
        Me.NoteLabel = New System.Windows.Forms.Label()
        Me.DatePicker = New System.Windows.Forms.DateTimePicker()
        Me.DateLabel = New System.Windows.Forms.Label()
        Me.TransferAmountBox.SuspendLayout()
        CType(Me.AccountErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AmountErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ActionBox.SuspendLayout()
        Me.NotePanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'TransferAmountBox
        '
        Me.TransferAmountBox.Controls.Add(Me.DateLabel)
        Me.TransferAmountBox.Controls.Add(Me.DatePicker)
        Me.TransferAmountBox.Controls.Add(Me.AccountErrorIcon)
        Me.TransferAmountBox.Controls.Add(Me.AccountCombo)
        Me.TransferAmountBox.Controls.Add(Me.CurrencySignLabel)
        Me.TransferAmountBox.Controls.Add(Me.AmountRequiredLabel)
        Me.TransferAmountBox.Controls.Add(Me.AmountBox)
        Me.TransferAmountBox.Controls.Add(Me.AmountErrorIcon)
        Me.TransferAmountBox.Controls.Add(Me.AccountLabel)
        Me.TransferAmountBox.Controls.Add(Me.AmountLabel)
        Me.TransferAmountBox.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TransferAmountBox.Location = New System.Drawing.Point(12, 12)
        Me.TransferAmountBox.Name = "GroupBox3"
        Me.TransferAmountBox.Size = New System.Drawing.Size(344, 124)
        Me.TransferAmountBox.TabIndex = 207
        Me.TransferAmountBox.TabStop = False
        Me.TransferAmountBox.Text = "Transfer amount"
        '
        'AccountErrorIcon
        '
        Me.AccountErrorIcon.Image = ImageResources.IconError24
        Me.AccountErrorIcon.Location = New System.Drawing.Point(316, 89)
        Me.AccountErrorIcon.Name = "ErrAccount"
        Me.AccountErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.AccountErrorIcon.TabIndex = 183
        Me.AccountErrorIcon.TabStop = False
        Me.AccountErrorIcon.Visible = False
        '
        'AccountCombo
        '
        Me.AccountCombo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.AccountCombo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.AccountCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.AccountCombo.FormattingEnabled = True
        Me.AccountCombo.Location = New System.Drawing.Point(139, 90)
        Me.AccountCombo.Name = "cmbaccount"
        Me.AccountCombo.Size = New System.Drawing.Size(171, 23)
        Me.AccountCombo.TabIndex = 2
        '
        'CurrencySignLabel
        '
        Me.CurrencySignLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.CurrencySignLabel.ForeColor = System.Drawing.Color.White
        Me.CurrencySignLabel.Location = New System.Drawing.Point(140, 56)
        Me.CurrencySignLabel.Name = "lblsign1"
        Me.CurrencySignLabel.Size = New System.Drawing.Size(30, 23)
        Me.CurrencySignLabel.TabIndex = 181
        Me.CurrencySignLabel.Text = "Rs."
        Me.CurrencySignLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'AmountRequiredLabel
        '
        Me.AmountRequiredLabel.AutoSize = True
        Me.AmountRequiredLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AmountRequiredLabel.ForeColor = System.Drawing.Color.Red
        Me.AmountRequiredLabel.Location = New System.Drawing.Point(69, 56)
        Me.AmountRequiredLabel.Name = "Label19"
        Me.AmountRequiredLabel.Size = New System.Drawing.Size(12, 15)
        Me.AmountRequiredLabel.TabIndex = 149
        Me.AmountRequiredLabel.Text = "*"
        '
        'AmountBox
        '
        Me.AmountBox.Location = New System.Drawing.Point(169, 56)
        Me.AmountBox.MaxLength = 10
        Me.AmountBox.Name = "txtamt"
        Me.AmountBox.Size = New System.Drawing.Size(141, 23)
        Me.AmountBox.TabIndex = 1
        '
        'AmountErrorIcon
        '
        Me.AmountErrorIcon.Image = ImageResources.IconError24
        Me.AmountErrorIcon.Location = New System.Drawing.Point(316, 55)
        Me.AmountErrorIcon.Name = "ErrorAmt"
        Me.AmountErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.AmountErrorIcon.TabIndex = 132
        Me.AmountErrorIcon.TabStop = False
        Me.AmountErrorIcon.Visible = False
        '
        'AccountLabel
        '
        Me.AccountLabel.AutoSize = True
        Me.AccountLabel.Location = New System.Drawing.Point(22, 93)
        Me.AccountLabel.Name = "Label11"
        Me.AccountLabel.Size = New System.Drawing.Size(52, 15)
        Me.AccountLabel.TabIndex = 4
        Me.AccountLabel.Text = "Account"
        '
        'AmountLabel
        '
        Me.AmountLabel.AutoSize = True
        Me.AmountLabel.Location = New System.Drawing.Point(22, 59)
        Me.AmountLabel.Name = "Label12"
        Me.AmountLabel.Size = New System.Drawing.Size(51, 15)
        Me.AmountLabel.TabIndex = 0
        Me.AmountLabel.Text = "Amount"
        '
        'ActionBox
        '
        Me.ActionBox.Controls.Add(Me.SaveButton)
        Me.ActionBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ActionBox.Location = New System.Drawing.Point(243, 142)
        Me.ActionBox.Name = "GroupBox7"
        Me.ActionBox.Size = New System.Drawing.Size(113, 60)
        Me.ActionBox.TabIndex = 208
        Me.ActionBox.TabStop = False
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
        'NotePanel
        '
        Me.NotePanel.BackColor = System.Drawing.SystemColors.Info
        Me.NotePanel.Controls.Add(Me.NoteLabel)
        Me.NotePanel.Location = New System.Drawing.Point(12, 151)
        Me.NotePanel.Name = "Panel1"
        Me.NotePanel.Size = New System.Drawing.Size(200, 51)
        Me.NotePanel.TabIndex = 209
        '
        'NoteLabel
        '
        Me.NoteLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.NoteLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.NoteLabel.Location = New System.Drawing.Point(4, 4)
        Me.NoteLabel.Name = "Label1"
        Me.NoteLabel.Size = New System.Drawing.Size(193, 47)
        Me.NoteLabel.TabIndex = 0
        Me.NoteLabel.Text = "This transaction will be shown as adjustment entry in respective accounts."
        Me.NoteLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DatePicker
        '
        Me.DatePicker.CustomFormat = "dd-MMMM-yyyy"
        Me.DatePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DatePicker.Location = New System.Drawing.Point(139, 22)
        Me.DatePicker.Name = "dtpdate"
        Me.DatePicker.Size = New System.Drawing.Size(171, 23)
        Me.DatePicker.TabIndex = 0
        '
        'DateLabel
        '
        Me.DateLabel.AutoSize = True
        Me.DateLabel.Location = New System.Drawing.Point(22, 28)
        Me.DateLabel.Name = "Label2"
        Me.DateLabel.Size = New System.Drawing.Size(31, 15)
        Me.DateLabel.TabIndex = 185
        Me.DateLabel.Text = "Date"
        '
        'BankTransferForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(368, 209)
        Me.Controls.Add(Me.TransferAmountBox)
        Me.Controls.Add(Me.ActionBox)
        Me.Controls.Add(Me.NotePanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmbankbanktransfer"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Amount Transfer"
        Me.TransferAmountBox.ResumeLayout(False)
        Me.TransferAmountBox.PerformLayout()
        CType(Me.AccountErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AmountErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ActionBox.ResumeLayout(False)
        Me.NotePanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TransferAmountBox As GroupBox
    Friend WithEvents AccountErrorIcon As PictureBox
    Friend WithEvents AccountCombo As ComboBox
    Friend WithEvents CurrencySignLabel As Label
    Friend WithEvents AmountRequiredLabel As Label
    Friend WithEvents AmountBox As TextBox
    Friend WithEvents AmountErrorIcon As PictureBox
    Friend WithEvents AccountLabel As Label
    Friend WithEvents AmountLabel As Label
    Friend WithEvents ActionBox As GroupBox
    Friend WithEvents SaveButton As Button
    Friend WithEvents NotePanel As Panel
    Friend WithEvents NoteLabel As Label
    Friend WithEvents DateLabel As Label
    Friend WithEvents DatePicker As DateTimePicker
End Class
