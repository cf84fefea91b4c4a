<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ClientPaymentForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ClientPaymentForm))
        Me.BalanceLabel = New System.Windows.Forms.Label()
        Me.InvoiceComboBox = New System.Windows.Forms.ComboBox()
        Me.InvoiceLabel = New System.Windows.Forms.Label()
        Me.ClientInfoLabel = New System.Windows.Forms.Label()
        Me.RemarksTextBox = New System.Windows.Forms.TextBox()
        Me.RemarksLabel = New System.Windows.Forms.Label()
        Me.TransactionIdTextBox = New System.Windows.Forms.TextBox()
        Me.TransactionIdLabel = New System.Windows.Forms.Label()
        Me.CurrencySignLabel = New System.Windows.Forms.Label()
        Me.RequiredMarkLabel = New System.Windows.Forms.Label()
        Me.AmountTextBox = New System.Windows.Forms.TextBox()
        Me.AmountErrorPicture = New System.Windows.Forms.PictureBox()
        Me.AmountLabel = New System.Windows.Forms.Label()
        Me.PaymentModeComboBox = New System.Windows.Forms.ComboBox()
        Me.PaymentModeLabel = New System.Windows.Forms.Label()
        Me.ClientErrorPicture = New System.Windows.Forms.PictureBox()
        Me.DatePicker = New System.Windows.Forms.DateTimePicker()
        Me.DateLabel = New System.Windows.Forms.Label()
        Me.ClientComboBox = New System.Windows.Forms.ComboBox()
        Me.MobileTextBox = New System.Windows.Forms.TextBox()
        Me.ClientNameMandatoryLabel = New System.Windows.Forms.Label()
        Me.ClientNameLabel = New System.Windows.Forms.Label()
        Me.MobileErrorPicture = New System.Windows.Forms.PictureBox()
        Me.MobileMandatoryLabel = New System.Windows.Forms.Label()
        Me.ContactNoLabel = New System.Windows.Forms.Label()
        Me.PrintButton = New System.Windows.Forms.Button()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.GeneralPaymentLink = New System.Windows.Forms.Label()
        Me.LoanPaymentLink = New System.Windows.Forms.Label()
        Me.LoanErrorPicture = New System.Windows.Forms.PictureBox()
        Me.LoanBalancePanel = New System.Windows.Forms.Panel()
        Me.LoanBalanceLabel = New System.Windows.Forms.Label()
        Me.TopMessageLabel = New System.Windows.Forms.Label()
        CType(Me.AmountErrorPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientErrorPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MobileErrorPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LoanErrorPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LoanBalancePanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'BalanceLabel
        '
        Me.BalanceLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BalanceLabel.ForeColor = System.Drawing.Color.Red
        Me.BalanceLabel.Location = New System.Drawing.Point(88, 90)
        Me.BalanceLabel.Name = "lblbalance"
        Me.BalanceLabel.Size = New System.Drawing.Size(150, 15)
        Me.BalanceLabel.TabIndex = 244
        Me.BalanceLabel.Text = "Balance : 0.00"
        Me.BalanceLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BalanceLabel.Visible = False
        '
        'InvoiceComboBox
        '
        Me.InvoiceComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.InvoiceComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.InvoiceComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.InvoiceComboBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.InvoiceComboBox.FormattingEnabled = True
        Me.InvoiceComboBox.Items.AddRange(New Object() {"Cash", "Cheque", "Card Payment", "Mobile Wallet", "Demand Draft", "Bank Transfer"})
        Me.InvoiceComboBox.Location = New System.Drawing.Point(14, 108)
        Me.InvoiceComboBox.MaxLength = 50
        Me.InvoiceComboBox.Name = "cmbinvoice"
        Me.InvoiceComboBox.Size = New System.Drawing.Size(220, 23)
        Me.InvoiceComboBox.TabIndex = 3
        '
        'InvoiceLabel
        '
        Me.InvoiceLabel.AutoSize = True
        Me.InvoiceLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.InvoiceLabel.Location = New System.Drawing.Point(11, 90)
        Me.InvoiceLabel.Name = "Label3"
        Me.InvoiceLabel.Size = New System.Drawing.Size(67, 15)
        Me.InvoiceLabel.TabIndex = 243
        Me.InvoiceLabel.Text = "Invoice No."
        '
        'ClientInfoLabel
        '
        Me.ClientInfoLabel.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientInfoLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ClientInfoLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ClientInfoLabel.Location = New System.Drawing.Point(341, 36)
        Me.ClientInfoLabel.Name = "lblclientinfo"
        Me.ClientInfoLabel.Size = New System.Drawing.Size(154, 15)
        Me.ClientInfoLabel.TabIndex = 242
        Me.ClientInfoLabel.Text = "A/c Bal. : 0.00"
        Me.ClientInfoLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ClientInfoLabel.Visible = False
        '
        'RemarksTextBox
        '
        Me.RemarksTextBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.RemarksTextBox.Location = New System.Drawing.Point(270, 164)
        Me.RemarksTextBox.MaxLength = 200
        Me.RemarksTextBox.Name = "txtremarks"
        Me.RemarksTextBox.Size = New System.Drawing.Size(476, 23)
        Me.RemarksTextBox.TabIndex = 8
        '
        'RemarksLabel
        '
        Me.RemarksLabel.AutoSize = True
        Me.RemarksLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.RemarksLabel.Location = New System.Drawing.Point(267, 146)
        Me.RemarksLabel.Name = "Label11"
        Me.RemarksLabel.Size = New System.Drawing.Size(52, 15)
        Me.RemarksLabel.TabIndex = 213
        Me.RemarksLabel.Text = "Remarks"
        '
        'TransactionIdTextBox
        '
        Me.TransactionIdTextBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TransactionIdTextBox.Location = New System.Drawing.Point(526, 109)
        Me.TransactionIdTextBox.MaxLength = 20
        Me.TransactionIdTextBox.Name = "txttranid"
        Me.TransactionIdTextBox.Size = New System.Drawing.Size(220, 23)
        Me.TransactionIdTextBox.TabIndex = 5
        '
        'TransactionIdLabel
        '
        Me.TransactionIdLabel.AutoSize = True
        Me.TransactionIdLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TransactionIdLabel.Location = New System.Drawing.Point(523, 90)
        Me.TransactionIdLabel.Name = "lbltranid"
        Me.TransactionIdLabel.Size = New System.Drawing.Size(81, 15)
        Me.TransactionIdLabel.TabIndex = 212
        Me.TransactionIdLabel.Text = "Transaction ID"
        '
        'CurrencySignLabel
        '
        Me.CurrencySignLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.CurrencySignLabel.ForeColor = System.Drawing.Color.White
        Me.CurrencySignLabel.Location = New System.Drawing.Point(15, 164)
        Me.CurrencySignLabel.Name = "lblsign1"
        Me.CurrencySignLabel.Size = New System.Drawing.Size(30, 23)
        Me.CurrencySignLabel.TabIndex = 210
        Me.CurrencySignLabel.Text = "Rs."
        Me.CurrencySignLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'RequiredMarkLabel
        '
        Me.RequiredMarkLabel.AutoSize = True
        Me.RequiredMarkLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RequiredMarkLabel.ForeColor = System.Drawing.Color.Red
        Me.RequiredMarkLabel.Location = New System.Drawing.Point(61, 144)
        Me.RequiredMarkLabel.Name = "Label19"
        Me.RequiredMarkLabel.Size = New System.Drawing.Size(12, 15)
        Me.RequiredMarkLabel.TabIndex = 209
        Me.RequiredMarkLabel.Text = "*"
        '
        'AmountTextBox
        '
        Me.AmountTextBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.AmountTextBox.Location = New System.Drawing.Point(44, 164)
        Me.AmountTextBox.MaxLength = 10
        Me.AmountTextBox.Name = "txtamt"
        Me.AmountTextBox.Size = New System.Drawing.Size(190, 23)
        Me.AmountTextBox.TabIndex = 6
        '
        'AmountErrorPicture
        '
        Me.AmountErrorPicture.Image = ImageResources.IconError24
        Me.AmountErrorPicture.Location = New System.Drawing.Point(240, 163)
        Me.AmountErrorPicture.Name = "ErrorAmt"
        Me.AmountErrorPicture.Size = New System.Drawing.Size(24, 24)
        Me.AmountErrorPicture.TabIndex = 208
        Me.AmountErrorPicture.TabStop = False
        Me.AmountErrorPicture.Visible = False
        '
        'AmountLabel
        '
        Me.AmountLabel.AutoSize = True
        Me.AmountLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.AmountLabel.Location = New System.Drawing.Point(14, 146)
        Me.AmountLabel.Name = "Label12"
        Me.AmountLabel.Size = New System.Drawing.Size(51, 15)
        Me.AmountLabel.TabIndex = 206
        Me.AmountLabel.Text = "Amount"
        '
        'PaymentModeComboBox
        '
        Me.PaymentModeComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.PaymentModeComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.PaymentModeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PaymentModeComboBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.PaymentModeComboBox.FormattingEnabled = True
        Me.PaymentModeComboBox.Items.AddRange(New Object() {"Cash"})
        Me.PaymentModeComboBox.Location = New System.Drawing.Point(270, 108)
        Me.PaymentModeComboBox.MaxLength = 50
        Me.PaymentModeComboBox.Name = "cmbpaymode"
        Me.PaymentModeComboBox.Size = New System.Drawing.Size(220, 23)
        Me.PaymentModeComboBox.TabIndex = 4
        '
        'PaymentModeLabel
        '
        Me.PaymentModeLabel.AutoSize = True
        Me.PaymentModeLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.PaymentModeLabel.Location = New System.Drawing.Point(267, 90)
        Me.PaymentModeLabel.Name = "Label1"
        Me.PaymentModeLabel.Size = New System.Drawing.Size(88, 15)
        Me.PaymentModeLabel.TabIndex = 204
        Me.PaymentModeLabel.Text = "Payment Mode"
        '
        'ClientErrorPicture
        '
        Me.ClientErrorPicture.Image = ImageResources.IconError24
        Me.ClientErrorPicture.Location = New System.Drawing.Point(496, 53)
        Me.ClientErrorPicture.Name = "ErrorClient"
        Me.ClientErrorPicture.Size = New System.Drawing.Size(24, 24)
        Me.ClientErrorPicture.TabIndex = 197
        Me.ClientErrorPicture.TabStop = False
        Me.ClientErrorPicture.Visible = False
        '
        'DatePicker
        '
        Me.DatePicker.CustomFormat = "dd-MMMM-yyyy"
        Me.DatePicker.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.DatePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DatePicker.Location = New System.Drawing.Point(526, 54)
        Me.DatePicker.Name = "dtpdate"
        Me.DatePicker.Size = New System.Drawing.Size(220, 23)
        Me.DatePicker.TabIndex = 2
        '
        'DateLabel
        '
        Me.DateLabel.AutoSize = True
        Me.DateLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.DateLabel.Location = New System.Drawing.Point(523, 36)
        Me.DateLabel.Name = "Label2"
        Me.DateLabel.Size = New System.Drawing.Size(31, 15)
        Me.DateLabel.TabIndex = 196
        Me.DateLabel.Text = "Date"
        '
        'ClientComboBox
        '
        Me.ClientComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ClientComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ClientComboBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ClientComboBox.FormattingEnabled = True
        Me.ClientComboBox.Location = New System.Drawing.Point(270, 54)
        Me.ClientComboBox.MaxLength = 50
        Me.ClientComboBox.Name = "cmbclient"
        Me.ClientComboBox.Size = New System.Drawing.Size(220, 23)
        Me.ClientComboBox.TabIndex = 1
        '
        'MobileTextBox
        '
        Me.MobileTextBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.MobileTextBox.Location = New System.Drawing.Point(14, 54)
        Me.MobileTextBox.MaxLength = 10
        Me.MobileTextBox.Name = "txtmobile"
        Me.MobileTextBox.Size = New System.Drawing.Size(220, 23)
        Me.MobileTextBox.TabIndex = 0
        '
        'ClientNameMandatoryLabel
        '
        Me.ClientNameMandatoryLabel.AutoSize = True
        Me.ClientNameMandatoryLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ClientNameMandatoryLabel.ForeColor = System.Drawing.Color.Red
        Me.ClientNameMandatoryLabel.Location = New System.Drawing.Point(323, 33)
        Me.ClientNameMandatoryLabel.Name = "lblclientnamemandatory"
        Me.ClientNameMandatoryLabel.Size = New System.Drawing.Size(12, 15)
        Me.ClientNameMandatoryLabel.TabIndex = 154
        Me.ClientNameMandatoryLabel.Text = "*"
        '
        'ClientNameLabel
        '
        Me.ClientNameLabel.AutoSize = True
        Me.ClientNameLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ClientNameLabel.Location = New System.Drawing.Point(267, 36)
        Me.ClientNameLabel.Name = "lblclientname"
        Me.ClientNameLabel.Size = New System.Drawing.Size(59, 15)
        Me.ClientNameLabel.TabIndex = 153
        Me.ClientNameLabel.Text = "Customer"
        '
        'MobileErrorPicture
        '
        Me.MobileErrorPicture.Image = ImageResources.IconError24
        Me.MobileErrorPicture.Location = New System.Drawing.Point(240, 53)
        Me.MobileErrorPicture.Name = "ErrorMobile"
        Me.MobileErrorPicture.Size = New System.Drawing.Size(24, 24)
        Me.MobileErrorPicture.TabIndex = 136
        Me.MobileErrorPicture.TabStop = False
        Me.MobileErrorPicture.Visible = False
        '
        'MobileMandatoryLabel
        '
        Me.MobileMandatoryLabel.AutoSize = True
        Me.MobileMandatoryLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MobileMandatoryLabel.ForeColor = System.Drawing.Color.Red
        Me.MobileMandatoryLabel.Location = New System.Drawing.Point(78, 33)
        Me.MobileMandatoryLabel.Name = "lblmobilemandatory"
        Me.MobileMandatoryLabel.Size = New System.Drawing.Size(12, 15)
        Me.MobileMandatoryLabel.TabIndex = 129
        Me.MobileMandatoryLabel.Text = "*"
        '
        'ContactNoLabel
        '
        Me.ContactNoLabel.AutoSize = True
        Me.ContactNoLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ContactNoLabel.Location = New System.Drawing.Point(11, 36)
        Me.ContactNoLabel.Name = "Label25"
        Me.ContactNoLabel.Size = New System.Drawing.Size(71, 15)
        Me.ContactNoLabel.TabIndex = 30
        Me.ContactNoLabel.Text = "Contact No."
        '
        'PrintButton
        '
        Me.PrintButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.PrintButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PrintButton.FlatAppearance.BorderSize = 0
        Me.PrintButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PrintButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.PrintButton.ForeColor = System.Drawing.Color.White
        Me.PrintButton.Image = ImageResources.IconPrintWhite20
        Me.PrintButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PrintButton.Location = New System.Drawing.Point(493, 204)
        Me.PrintButton.Name = "btnprint"
        Me.PrintButton.Size = New System.Drawing.Size(145, 35)
        Me.PrintButton.TabIndex = 9
        Me.PrintButton.Text = "Save and Print"
        Me.PrintButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.PrintButton.UseVisualStyleBackColor = False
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
        Me.SaveButton.Location = New System.Drawing.Point(666, 204)
        Me.SaveButton.Name = "btnsave"
        Me.SaveButton.Size = New System.Drawing.Size(80, 35)
        Me.SaveButton.TabIndex = 10
        Me.SaveButton.Text = "Save"
        Me.SaveButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SaveButton.UseVisualStyleBackColor = False
        '
        'GeneralPaymentLink
        '
        Me.GeneralPaymentLink.AutoSize = True
        Me.GeneralPaymentLink.Cursor = System.Windows.Forms.Cursors.Hand
        Me.GeneralPaymentLink.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GeneralPaymentLink.ForeColor = System.Drawing.Color.Teal
        Me.GeneralPaymentLink.Location = New System.Drawing.Point(12, 9)
        Me.GeneralPaymentLink.Name = "LinkGeneral"
        Me.GeneralPaymentLink.Size = New System.Drawing.Size(113, 17)
        Me.GeneralPaymentLink.TabIndex = 243
        Me.GeneralPaymentLink.Text = "General Payment"
        Me.GeneralPaymentLink.Visible = False
        '
        'LoanPaymentLink
        '
        Me.LoanPaymentLink.AutoSize = True
        Me.LoanPaymentLink.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LoanPaymentLink.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LoanPaymentLink.ForeColor = System.Drawing.Color.Gray
        Me.LoanPaymentLink.Location = New System.Drawing.Point(131, 9)
        Me.LoanPaymentLink.Name = "LinkEMI"
        Me.LoanPaymentLink.Size = New System.Drawing.Size(116, 17)
        Me.LoanPaymentLink.TabIndex = 244
        Me.LoanPaymentLink.Text = "EMI/Loan Payment"
        Me.LoanPaymentLink.Visible = False
        '
        'LoanErrorPicture
        '
        Me.LoanErrorPicture.Image = ImageResources.IconError24
        Me.LoanErrorPicture.Location = New System.Drawing.Point(240, 107)
        Me.LoanErrorPicture.Name = "ErrorLoan"
        Me.LoanErrorPicture.Size = New System.Drawing.Size(24, 24)
        Me.LoanErrorPicture.TabIndex = 245
        Me.LoanErrorPicture.TabStop = False
        Me.LoanErrorPicture.Visible = False
        '
        'LoanBalancePanel
        '
        Me.LoanBalancePanel.BackColor = System.Drawing.SystemColors.Info
        Me.LoanBalancePanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LoanBalancePanel.Controls.Add(Me.LoanBalanceLabel)
        Me.LoanBalancePanel.Location = New System.Drawing.Point(341, 9)
        Me.LoanBalancePanel.Name = "PanelLoanBalance"
        Me.LoanBalancePanel.Size = New System.Drawing.Size(405, 22)
        Me.LoanBalancePanel.TabIndex = 246
        Me.LoanBalancePanel.Visible = False
        '
        'LoanBalanceLabel
        '
        Me.LoanBalanceLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.LoanBalanceLabel.Location = New System.Drawing.Point(3, 1)
        Me.LoanBalanceLabel.Name = "lblloanbal"
        Me.LoanBalanceLabel.Size = New System.Drawing.Size(397, 19)
        Me.LoanBalanceLabel.TabIndex = 193
        Me.LoanBalanceLabel.Text = "Loan Outstanding : 0.00       EMI Outstanding : 0.00"
        Me.LoanBalanceLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TopMessageLabel
        '
        Me.TopMessageLabel.AutoSize = True
        Me.TopMessageLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TopMessageLabel.ForeColor = System.Drawing.Color.DimGray
        Me.TopMessageLabel.Location = New System.Drawing.Point(12, 11)
        Me.TopMessageLabel.Name = "lbltopmsg"
        Me.TopMessageLabel.Size = New System.Drawing.Size(313, 17)
        Me.TopMessageLabel.TabIndex = 247
        Me.TopMessageLabel.Text = "Please enter the following details for this transaction"
        '
        'ClientPaymentForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(758, 251)
        Me.Controls.Add(Me.TopMessageLabel)
        Me.Controls.Add(Me.LoanBalancePanel)
        Me.Controls.Add(Me.LoanErrorPicture)
        Me.Controls.Add(Me.CurrencySignLabel)
        Me.Controls.Add(Me.PrintButton)
        Me.Controls.Add(Me.SaveButton)
        Me.Controls.Add(Me.MobileMandatoryLabel)
        Me.Controls.Add(Me.LoanPaymentLink)
        Me.Controls.Add(Me.GeneralPaymentLink)
        Me.Controls.Add(Me.BalanceLabel)
        Me.Controls.Add(Me.ContactNoLabel)
        Me.Controls.Add(Me.AmountLabel)
        Me.Controls.Add(Me.InvoiceComboBox)
        Me.Controls.Add(Me.PaymentModeComboBox)
        Me.Controls.Add(Me.InvoiceLabel)
        Me.Controls.Add(Me.AmountErrorPicture)
        Me.Controls.Add(Me.MobileErrorPicture)
        Me.Controls.Add(Me.PaymentModeLabel)
        Me.Controls.Add(Me.ClientInfoLabel)
        Me.Controls.Add(Me.AmountTextBox)
        Me.Controls.Add(Me.ClientNameLabel)
        Me.Controls.Add(Me.ClientErrorPicture)
        Me.Controls.Add(Me.RemarksTextBox)
        Me.Controls.Add(Me.RequiredMarkLabel)
        Me.Controls.Add(Me.ClientNameMandatoryLabel)
        Me.Controls.Add(Me.DatePicker)
        Me.Controls.Add(Me.RemarksLabel)
        Me.Controls.Add(Me.MobileTextBox)
        Me.Controls.Add(Me.DateLabel)
        Me.Controls.Add(Me.TransactionIdTextBox)
        Me.Controls.Add(Me.TransactionIdLabel)
        Me.Controls.Add(Me.ClientComboBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmclientpaymentin"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Customer Payment Received"
        CType(Me.AmountErrorPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientErrorPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MobileErrorPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LoanErrorPicture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LoanBalancePanel.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ClientComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents MobileTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ClientNameMandatoryLabel As System.Windows.Forms.Label
    Friend WithEvents ClientNameLabel As System.Windows.Forms.Label
    Friend WithEvents MobileErrorPicture As System.Windows.Forms.PictureBox
    Friend WithEvents MobileMandatoryLabel As System.Windows.Forms.Label
    Friend WithEvents ContactNoLabel As System.Windows.Forms.Label
    Friend WithEvents ClientErrorPicture As System.Windows.Forms.PictureBox
    Friend WithEvents DatePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateLabel As System.Windows.Forms.Label
    Friend WithEvents PaymentModeComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents PaymentModeLabel As System.Windows.Forms.Label
    Friend WithEvents CurrencySignLabel As System.Windows.Forms.Label
    Friend WithEvents RequiredMarkLabel As System.Windows.Forms.Label
    Friend WithEvents AmountTextBox As System.Windows.Forms.TextBox
    Friend WithEvents AmountErrorPicture As System.Windows.Forms.PictureBox
    Friend WithEvents AmountLabel As System.Windows.Forms.Label
    Friend WithEvents TransactionIdTextBox As System.Windows.Forms.TextBox
    Friend WithEvents TransactionIdLabel As System.Windows.Forms.Label
    Friend WithEvents RemarksTextBox As System.Windows.Forms.TextBox
    Friend WithEvents RemarksLabel As System.Windows.Forms.Label
    Friend WithEvents PrintButton As System.Windows.Forms.Button
    Friend WithEvents SaveButton As System.Windows.Forms.Button
    Friend WithEvents ClientInfoLabel As System.Windows.Forms.Label
    Friend WithEvents InvoiceComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents InvoiceLabel As System.Windows.Forms.Label
    Friend WithEvents BalanceLabel As System.Windows.Forms.Label
    Friend WithEvents GeneralPaymentLink As System.Windows.Forms.Label
    Friend WithEvents LoanPaymentLink As System.Windows.Forms.Label
    Friend WithEvents LoanErrorPicture As System.Windows.Forms.PictureBox
    Friend WithEvents LoanBalancePanel As System.Windows.Forms.Panel
    Friend WithEvents LoanBalanceLabel As System.Windows.Forms.Label
    Friend WithEvents TopMessageLabel As System.Windows.Forms.Label
End Class
