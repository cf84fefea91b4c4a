<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AddLoanAccountForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AddLoanAccountForm))
        Me.SaveButtonGroup = New System.Windows.Forms.GroupBox()
        Me.LoanDetailsGroup = New System.Windows.Forms.GroupBox()
        Me.ProcessingFeePaidOnLabel = New System.Windows.Forms.Label()
        Me.ProcessingFeeDatePicker = New System.Windows.Forms.DateTimePicker()
        Me.FeePaidFromComboBox = New System.Windows.Forms.ComboBox()
        Me.FeePaidFromLabel = New System.Windows.Forms.Label()
        Me.ProcessingFeeCurrencyLabel = New System.Windows.Forms.Label()
        Me.ProcessingFeeTextBox = New System.Windows.Forms.TextBox()
        Me.ProcessingFeeLabel = New System.Windows.Forms.Label()
        Me.TenureTextBox = New System.Windows.Forms.TextBox()
        Me.TenureLabel = New System.Windows.Forms.Label()
        Me.InterestRateTextBox = New System.Windows.Forms.TextBox()
        Me.InterestRateLabel = New System.Windows.Forms.Label()
        Me.LoanReceivedInComboBox = New System.Windows.Forms.ComboBox()
        Me.LoanReceivedInLabel = New System.Windows.Forms.Label()
        Me.BalanceDateLabel = New System.Windows.Forms.Label()
        Me.BalanceDatePicker = New System.Windows.Forms.DateTimePicker()
        Me.DescriptionTextBox = New System.Windows.Forms.TextBox()
        Me.DescriptionLabel = New System.Windows.Forms.Label()
        Me.OpeningBalanceCurrencyLabel = New System.Windows.Forms.Label()
        Me.OpeningBalanceTextBox = New System.Windows.Forms.TextBox()
        Me.OpeningBalanceLabel = New System.Windows.Forms.Label()
        Me.AccountNoTextBox = New System.Windows.Forms.TextBox()
        Me.AccountNoLabel = New System.Windows.Forms.Label()
        Me.BankRequiredMark = New System.Windows.Forms.Label()
        Me.BankNameTextBox = New System.Windows.Forms.TextBox()
        Me.BankNameLabel = New System.Windows.Forms.Label()
        Me.AccountNameRequiredMark = New System.Windows.Forms.Label()
        Me.AccountNameTextBox = New System.Windows.Forms.TextBox()
        Me.AccountNameLabel = New System.Windows.Forms.Label()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.OpeningBalanceErrorIcon = New System.Windows.Forms.PictureBox()
        Me.BankErrorIcon = New System.Windows.Forms.PictureBox()
        Me.AccountNoErrorIcon = New System.Windows.Forms.PictureBox()
        Me.AccountNameErrorIcon = New System.Windows.Forms.PictureBox()
        Me.SaveButtonGroup.SuspendLayout()
        Me.LoanDetailsGroup.SuspendLayout()
        CType(Me.OpeningBalanceErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BankErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AccountNoErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AccountNameErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SaveButtonGroup
        '
        Me.SaveButtonGroup.Controls.Add(Me.SaveButton)
        Me.SaveButtonGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.SaveButtonGroup.Location = New System.Drawing.Point(459, 314)
        Me.SaveButtonGroup.Name = "GroupBox7"
        Me.SaveButtonGroup.Size = New System.Drawing.Size(94, 60)
        Me.SaveButtonGroup.TabIndex = 173
        Me.SaveButtonGroup.TabStop = False
        '
        'LoanDetailsGroup
        '
        Me.LoanDetailsGroup.Controls.Add(Me.ProcessingFeePaidOnLabel)
        Me.LoanDetailsGroup.Controls.Add(Me.ProcessingFeeDatePicker)
        Me.LoanDetailsGroup.Controls.Add(Me.OpeningBalanceErrorIcon)
        Me.LoanDetailsGroup.Controls.Add(Me.FeePaidFromComboBox)
        Me.LoanDetailsGroup.Controls.Add(Me.FeePaidFromLabel)
        Me.LoanDetailsGroup.Controls.Add(Me.ProcessingFeeCurrencyLabel)
        Me.LoanDetailsGroup.Controls.Add(Me.ProcessingFeeTextBox)
        Me.LoanDetailsGroup.Controls.Add(Me.ProcessingFeeLabel)
        Me.LoanDetailsGroup.Controls.Add(Me.TenureTextBox)
        Me.LoanDetailsGroup.Controls.Add(Me.TenureLabel)
        Me.LoanDetailsGroup.Controls.Add(Me.InterestRateTextBox)
        Me.LoanDetailsGroup.Controls.Add(Me.InterestRateLabel)
        Me.LoanDetailsGroup.Controls.Add(Me.LoanReceivedInComboBox)
        Me.LoanDetailsGroup.Controls.Add(Me.LoanReceivedInLabel)
        Me.LoanDetailsGroup.Controls.Add(Me.BalanceDateLabel)
        Me.LoanDetailsGroup.Controls.Add(Me.BalanceDatePicker)
        Me.LoanDetailsGroup.Controls.Add(Me.DescriptionTextBox)
        Me.LoanDetailsGroup.Controls.Add(Me.DescriptionLabel)
        Me.LoanDetailsGroup.Controls.Add(Me.BankErrorIcon)
        Me.LoanDetailsGroup.Controls.Add(Me.AccountNoErrorIcon)
        Me.LoanDetailsGroup.Controls.Add(Me.AccountNameErrorIcon)
        Me.LoanDetailsGroup.Controls.Add(Me.OpeningBalanceCurrencyLabel)
        Me.LoanDetailsGroup.Controls.Add(Me.OpeningBalanceTextBox)
        Me.LoanDetailsGroup.Controls.Add(Me.OpeningBalanceLabel)
        Me.LoanDetailsGroup.Controls.Add(Me.AccountNoTextBox)
        Me.LoanDetailsGroup.Controls.Add(Me.AccountNoLabel)
        Me.LoanDetailsGroup.Controls.Add(Me.BankRequiredMark)
        Me.LoanDetailsGroup.Controls.Add(Me.BankNameTextBox)
        Me.LoanDetailsGroup.Controls.Add(Me.BankNameLabel)
        Me.LoanDetailsGroup.Controls.Add(Me.AccountNameRequiredMark)
        Me.LoanDetailsGroup.Controls.Add(Me.AccountNameTextBox)
        Me.LoanDetailsGroup.Controls.Add(Me.AccountNameLabel)
        Me.LoanDetailsGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.LoanDetailsGroup.Location = New System.Drawing.Point(12, 12)
        Me.LoanDetailsGroup.Name = "GroupBox1"
        Me.LoanDetailsGroup.Size = New System.Drawing.Size(541, 296)
        Me.LoanDetailsGroup.TabIndex = 172
        Me.LoanDetailsGroup.TabStop = False
        Me.LoanDetailsGroup.Text = "Loan A/c details"
        '
        'ProcessingFeePaidOnLabel
        '
        Me.ProcessingFeePaidOnLabel.AutoSize = True
        Me.ProcessingFeePaidOnLabel.Location = New System.Drawing.Point(295, 243)
        Me.ProcessingFeePaidOnLabel.Name = "Label14"
        Me.ProcessingFeePaidOnLabel.Size = New System.Drawing.Size(130, 15)
        Me.ProcessingFeePaidOnLabel.TabIndex = 223
        Me.ProcessingFeePaidOnLabel.Text = "Processing Fee Paid On"
        '
        'ProcessingFeeDatePicker
        '
        Me.ProcessingFeeDatePicker.CustomFormat = "dd-MMMM-yyyy"
        Me.ProcessingFeeDatePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.ProcessingFeeDatePicker.Location = New System.Drawing.Point(299, 261)
        Me.ProcessingFeeDatePicker.Name = "dtpfee"
        Me.ProcessingFeeDatePicker.Size = New System.Drawing.Size(209, 23)
        Me.ProcessingFeeDatePicker.TabIndex = 11
        '
        'FeePaidFromComboBox
        '
        Me.FeePaidFromComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.FeePaidFromComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.FeePaidFromComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.FeePaidFromComboBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.FeePaidFromComboBox.FormattingEnabled = True
        Me.FeePaidFromComboBox.Items.AddRange(New Object() {"Cash", "Cheque", "Card Payment", "Mobile Wallet", "Demand Draft", "Bank Transfer"})
        Me.FeePaidFromComboBox.Location = New System.Drawing.Point(17, 261)
        Me.FeePaidFromComboBox.MaxLength = 50
        Me.FeePaidFromComboBox.Name = "cmbfeepaidfrom"
        Me.FeePaidFromComboBox.Size = New System.Drawing.Size(210, 23)
        Me.FeePaidFromComboBox.TabIndex = 10
        '
        'FeePaidFromLabel
        '
        Me.FeePaidFromLabel.AutoSize = True
        Me.FeePaidFromLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.FeePaidFromLabel.Location = New System.Drawing.Point(14, 243)
        Me.FeePaidFromLabel.Name = "Label13"
        Me.FeePaidFromLabel.Size = New System.Drawing.Size(142, 15)
        Me.FeePaidFromLabel.TabIndex = 220
        Me.FeePaidFromLabel.Text = "Processing Fee Paid From"
        '
        'ProcessingFeeCurrencyLabel
        '
        Me.ProcessingFeeCurrencyLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.ProcessingFeeCurrencyLabel.ForeColor = System.Drawing.Color.White
        Me.ProcessingFeeCurrencyLabel.Location = New System.Drawing.Point(298, 217)
        Me.ProcessingFeeCurrencyLabel.Name = "lbls2"
        Me.ProcessingFeeCurrencyLabel.Size = New System.Drawing.Size(30, 23)
        Me.ProcessingFeeCurrencyLabel.TabIndex = 218
        Me.ProcessingFeeCurrencyLabel.Text = "Rs."
        Me.ProcessingFeeCurrencyLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ProcessingFeeTextBox
        '
        Me.ProcessingFeeTextBox.Location = New System.Drawing.Point(328, 217)
        Me.ProcessingFeeTextBox.MaxLength = 10
        Me.ProcessingFeeTextBox.Name = "txtprocessingfee"
        Me.ProcessingFeeTextBox.Size = New System.Drawing.Size(180, 23)
        Me.ProcessingFeeTextBox.TabIndex = 9
        '
        'ProcessingFeeLabel
        '
        Me.ProcessingFeeLabel.AutoSize = True
        Me.ProcessingFeeLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProcessingFeeLabel.Location = New System.Drawing.Point(295, 199)
        Me.ProcessingFeeLabel.Name = "Label12"
        Me.ProcessingFeeLabel.Size = New System.Drawing.Size(85, 15)
        Me.ProcessingFeeLabel.TabIndex = 217
        Me.ProcessingFeeLabel.Text = "Processing Fee"
        '
        'TenureTextBox
        '
        Me.TenureTextBox.Location = New System.Drawing.Point(17, 217)
        Me.TenureTextBox.MaxLength = 3
        Me.TenureTextBox.Name = "txttenure"
        Me.TenureTextBox.Size = New System.Drawing.Size(210, 23)
        Me.TenureTextBox.TabIndex = 8
        '
        'TenureLabel
        '
        Me.TenureLabel.AutoSize = True
        Me.TenureLabel.Location = New System.Drawing.Point(14, 199)
        Me.TenureLabel.Name = "Label10"
        Me.TenureLabel.Size = New System.Drawing.Size(147, 15)
        Me.TenureLabel.TabIndex = 215
        Me.TenureLabel.Text = "Term Duration (in months)"
        '
        'InterestRateTextBox
        '
        Me.InterestRateTextBox.Location = New System.Drawing.Point(298, 173)
        Me.InterestRateTextBox.MaxLength = 5
        Me.InterestRateTextBox.Name = "txtrate"
        Me.InterestRateTextBox.Size = New System.Drawing.Size(210, 23)
        Me.InterestRateTextBox.TabIndex = 7
        '
        'InterestRateLabel
        '
        Me.InterestRateLabel.AutoSize = True
        Me.InterestRateLabel.Location = New System.Drawing.Point(296, 155)
        Me.InterestRateLabel.Name = "Label9"
        Me.InterestRateLabel.Size = New System.Drawing.Size(154, 15)
        Me.InterestRateLabel.TabIndex = 213
        Me.InterestRateLabel.Text = "Interest Rate (% per annum)"
        '
        'LoanReceivedInComboBox
        '
        Me.LoanReceivedInComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.LoanReceivedInComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.LoanReceivedInComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.LoanReceivedInComboBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.LoanReceivedInComboBox.FormattingEnabled = True
        Me.LoanReceivedInComboBox.Items.AddRange(New Object() {"Cash", "Cheque", "Card Payment", "Mobile Wallet", "Demand Draft", "Bank Transfer"})
        Me.LoanReceivedInComboBox.Location = New System.Drawing.Point(17, 173)
        Me.LoanReceivedInComboBox.MaxLength = 50
        Me.LoanReceivedInComboBox.Name = "cmbloanreceivedin"
        Me.LoanReceivedInComboBox.Size = New System.Drawing.Size(210, 23)
        Me.LoanReceivedInComboBox.TabIndex = 6
        '
        'LoanReceivedInLabel
        '
        Me.LoanReceivedInLabel.AutoSize = True
        Me.LoanReceivedInLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.LoanReceivedInLabel.Location = New System.Drawing.Point(14, 155)
        Me.LoanReceivedInLabel.Name = "Label8"
        Me.LoanReceivedInLabel.Size = New System.Drawing.Size(96, 15)
        Me.LoanReceivedInLabel.TabIndex = 211
        Me.LoanReceivedInLabel.Text = "Loan Received In"
        '
        'BalanceDateLabel
        '
        Me.BalanceDateLabel.AutoSize = True
        Me.BalanceDateLabel.Location = New System.Drawing.Point(295, 111)
        Me.BalanceDateLabel.Name = "Label7"
        Me.BalanceDateLabel.Size = New System.Drawing.Size(80, 15)
        Me.BalanceDateLabel.TabIndex = 209
        Me.BalanceDateLabel.Text = "Balance As Of"
        '
        'BalanceDatePicker
        '
        Me.BalanceDatePicker.CustomFormat = "dd-MMMM-yyyy"
        Me.BalanceDatePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.BalanceDatePicker.Location = New System.Drawing.Point(299, 129)
        Me.BalanceDatePicker.Name = "dtpbalancedate"
        Me.BalanceDatePicker.Size = New System.Drawing.Size(209, 23)
        Me.BalanceDatePicker.TabIndex = 5
        '
        'DescriptionTextBox
        '
        Me.DescriptionTextBox.Location = New System.Drawing.Point(298, 85)
        Me.DescriptionTextBox.MaxLength = 100
        Me.DescriptionTextBox.Name = "txtdesc"
        Me.DescriptionTextBox.Size = New System.Drawing.Size(210, 23)
        Me.DescriptionTextBox.TabIndex = 3
        '
        'DescriptionLabel
        '
        Me.DescriptionLabel.AutoSize = True
        Me.DescriptionLabel.Location = New System.Drawing.Point(296, 67)
        Me.DescriptionLabel.Name = "Label4"
        Me.DescriptionLabel.Size = New System.Drawing.Size(67, 15)
        Me.DescriptionLabel.TabIndex = 207
        Me.DescriptionLabel.Text = "Description"
        '
        'OpeningBalanceCurrencyLabel
        '
        Me.OpeningBalanceCurrencyLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.OpeningBalanceCurrencyLabel.ForeColor = System.Drawing.Color.White
        Me.OpeningBalanceCurrencyLabel.Location = New System.Drawing.Point(17, 129)
        Me.OpeningBalanceCurrencyLabel.Name = "lbls1"
        Me.OpeningBalanceCurrencyLabel.Size = New System.Drawing.Size(30, 23)
        Me.OpeningBalanceCurrencyLabel.TabIndex = 202
        Me.OpeningBalanceCurrencyLabel.Text = "Rs."
        Me.OpeningBalanceCurrencyLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'OpeningBalanceTextBox
        '
        Me.OpeningBalanceTextBox.Location = New System.Drawing.Point(47, 129)
        Me.OpeningBalanceTextBox.MaxLength = 10
        Me.OpeningBalanceTextBox.Name = "txtopbalance"
        Me.OpeningBalanceTextBox.Size = New System.Drawing.Size(180, 23)
        Me.OpeningBalanceTextBox.TabIndex = 4
        '
        'OpeningBalanceLabel
        '
        Me.OpeningBalanceLabel.AutoSize = True
        Me.OpeningBalanceLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OpeningBalanceLabel.Location = New System.Drawing.Point(14, 111)
        Me.OpeningBalanceLabel.Name = "Label29"
        Me.OpeningBalanceLabel.Size = New System.Drawing.Size(97, 15)
        Me.OpeningBalanceLabel.TabIndex = 201
        Me.OpeningBalanceLabel.Text = "Opening Balance"
        '
        'AccountNoTextBox
        '
        Me.AccountNoTextBox.Location = New System.Drawing.Point(17, 85)
        Me.AccountNoTextBox.MaxLength = 25
        Me.AccountNoTextBox.Name = "txtacno"
        Me.AccountNoTextBox.Size = New System.Drawing.Size(210, 23)
        Me.AccountNoTextBox.TabIndex = 2
        '
        'AccountNoLabel
        '
        Me.AccountNoLabel.AutoSize = True
        Me.AccountNoLabel.Location = New System.Drawing.Point(14, 67)
        Me.AccountNoLabel.Name = "Label5"
        Me.AccountNoLabel.Size = New System.Drawing.Size(74, 15)
        Me.AccountNoLabel.TabIndex = 132
        Me.AccountNoLabel.Text = "Account No."
        '
        'BankRequiredMark
        '
        Me.BankRequiredMark.AutoSize = True
        Me.BankRequiredMark.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BankRequiredMark.ForeColor = System.Drawing.Color.Red
        Me.BankRequiredMark.Location = New System.Drawing.Point(359, 20)
        Me.BankRequiredMark.Name = "Label2"
        Me.BankRequiredMark.Size = New System.Drawing.Size(12, 15)
        Me.BankRequiredMark.TabIndex = 130
        Me.BankRequiredMark.Text = "*"
        '
        'BankNameTextBox
        '
        Me.BankNameTextBox.AutoCompleteCustomSource.AddRange(New String() {"Allahabad Bank", "Andhra Bank", "Axis Bank", "Bank of Bahrain and Kuwait", "Bank of Baroda", "Bank of India", "Bank of Maharashtra", "Canara Bank", "Central Bank of India", "City Union Bank", "Corporation Bank", "Deutsche Bank", "Development Credit Bank", "Dhanlaxmi Bank", "Federal Bank", "HDFC Bank", "ICICI Bank", "IDBI Bank", "Indian Bank", "Indian Overseas Bank", "IndusInd Bank", "ING Vysya Bank", "Jammu and Kashmir Bank", "Karnataka Bank Ltd", "Karur Vysya Bank", "Kotak Bank", "Laxmi Vilas Bank", "Oriental Bank of Commerce", "Punjab National Bank", "Punjab & Sind Bank", "Shamrao Vitthal Co-operative Bank", "South Indian Bank", "State Bank of Bikaner & Jaipur", "State Bank of Hyderabad", "State Bank of India", "State Bank of Mysore", "State Bank of Patiala", "State Bank of Travancore", "Syndicate Bank", "Tamilnad Mercantile Bank Ltd.", "UCO Bank", "Union Bank of India", "United Bank of India", "Vijaya Bank", "Yes Bank Ltd"})
        Me.BankNameTextBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.BankNameTextBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.BankNameTextBox.Location = New System.Drawing.Point(298, 41)
        Me.BankNameTextBox.MaxLength = 50
        Me.BankNameTextBox.Name = "txtbank"
        Me.BankNameTextBox.Size = New System.Drawing.Size(210, 23)
        Me.BankNameTextBox.TabIndex = 1
        '
        'BankNameLabel
        '
        Me.BankNameLabel.AutoSize = True
        Me.BankNameLabel.Location = New System.Drawing.Point(295, 23)
        Me.BankNameLabel.Name = "Label3"
        Me.BankNameLabel.Size = New System.Drawing.Size(68, 15)
        Me.BankNameLabel.TabIndex = 129
        Me.BankNameLabel.Text = "Bank Name"
        '
        'AccountNameRequiredMark
        '
        Me.AccountNameRequiredMark.AutoSize = True
        Me.AccountNameRequiredMark.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AccountNameRequiredMark.ForeColor = System.Drawing.Color.Red
        Me.AccountNameRequiredMark.Location = New System.Drawing.Point(97, 20)
        Me.AccountNameRequiredMark.Name = "Label6"
        Me.AccountNameRequiredMark.Size = New System.Drawing.Size(12, 15)
        Me.AccountNameRequiredMark.TabIndex = 127
        Me.AccountNameRequiredMark.Text = "*"
        '
        'AccountNameTextBox
        '
        Me.AccountNameTextBox.Location = New System.Drawing.Point(17, 41)
        Me.AccountNameTextBox.MaxLength = 30
        Me.AccountNameTextBox.Name = "txtacname"
        Me.AccountNameTextBox.Size = New System.Drawing.Size(210, 23)
        Me.AccountNameTextBox.TabIndex = 0
        '
        'AccountNameLabel
        '
        Me.AccountNameLabel.AutoSize = True
        Me.AccountNameLabel.Location = New System.Drawing.Point(14, 23)
        Me.AccountNameLabel.Name = "Label1"
        Me.AccountNameLabel.Size = New System.Drawing.Size(87, 15)
        Me.AccountNameLabel.TabIndex = 2
        Me.AccountNameLabel.Text = "Account Name"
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
        Me.SaveButton.Name = "btnsave"
        Me.SaveButton.Size = New System.Drawing.Size(80, 35)
        Me.SaveButton.TabIndex = 9
        Me.SaveButton.Text = "Save"
        Me.SaveButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SaveButton.UseVisualStyleBackColor = False
        '
        'OpeningBalanceErrorIcon
        '
        Me.OpeningBalanceErrorIcon.Image = ImageResources.IconError24
        Me.OpeningBalanceErrorIcon.Location = New System.Drawing.Point(233, 128)
        Me.OpeningBalanceErrorIcon.Name = "ErrorOpBal"
        Me.OpeningBalanceErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.OpeningBalanceErrorIcon.TabIndex = 221
        Me.OpeningBalanceErrorIcon.TabStop = False
        Me.OpeningBalanceErrorIcon.Visible = False
        '
        'BankErrorIcon
        '
        Me.BankErrorIcon.Image = ImageResources.IconError24
        Me.BankErrorIcon.Location = New System.Drawing.Point(514, 40)
        Me.BankErrorIcon.Name = "ErrorBank"
        Me.BankErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.BankErrorIcon.TabIndex = 205
        Me.BankErrorIcon.TabStop = False
        Me.BankErrorIcon.Visible = False
        '
        'AccountNoErrorIcon
        '
        Me.AccountNoErrorIcon.Image = ImageResources.IconError24
        Me.AccountNoErrorIcon.Location = New System.Drawing.Point(233, 84)
        Me.AccountNoErrorIcon.Name = "ErrorAcNo"
        Me.AccountNoErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.AccountNoErrorIcon.TabIndex = 204
        Me.AccountNoErrorIcon.TabStop = False
        Me.AccountNoErrorIcon.Visible = False
        '
        'AccountNameErrorIcon
        '
        Me.AccountNameErrorIcon.Image = ImageResources.IconError24
        Me.AccountNameErrorIcon.Location = New System.Drawing.Point(233, 40)
        Me.AccountNameErrorIcon.Name = "ErrorAcName"
        Me.AccountNameErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.AccountNameErrorIcon.TabIndex = 203
        Me.AccountNameErrorIcon.TabStop = False
        Me.AccountNameErrorIcon.Visible = False
        '
        'AddLoanAccountForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(564, 384)
        Me.Controls.Add(Me.SaveButtonGroup)
        Me.Controls.Add(Me.LoanDetailsGroup)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmaddloanmaster"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Add Loan Account"
        Me.SaveButtonGroup.ResumeLayout(False)
        Me.LoanDetailsGroup.ResumeLayout(False)
        Me.LoanDetailsGroup.PerformLayout()
        CType(Me.OpeningBalanceErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BankErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AccountNoErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AccountNameErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SaveButtonGroup As System.Windows.Forms.GroupBox
    Friend WithEvents SaveButton As System.Windows.Forms.Button
    Friend WithEvents LoanDetailsGroup As System.Windows.Forms.GroupBox
    Friend WithEvents BankErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents AccountNoErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents AccountNameErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents OpeningBalanceCurrencyLabel As System.Windows.Forms.Label
    Friend WithEvents OpeningBalanceTextBox As System.Windows.Forms.TextBox
    Friend WithEvents OpeningBalanceLabel As System.Windows.Forms.Label
    Friend WithEvents AccountNoTextBox As System.Windows.Forms.TextBox
    Friend WithEvents AccountNoLabel As System.Windows.Forms.Label
    Friend WithEvents BankRequiredMark As System.Windows.Forms.Label
    Friend WithEvents BankNameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents BankNameLabel As System.Windows.Forms.Label
    Friend WithEvents AccountNameRequiredMark As System.Windows.Forms.Label
    Friend WithEvents AccountNameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents AccountNameLabel As System.Windows.Forms.Label
    Friend WithEvents DescriptionTextBox As System.Windows.Forms.TextBox
    Friend WithEvents BalanceDateLabel As System.Windows.Forms.Label
    Friend WithEvents BalanceDatePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents DescriptionLabel As System.Windows.Forms.Label
    Friend WithEvents OpeningBalanceErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents FeePaidFromComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents FeePaidFromLabel As System.Windows.Forms.Label
    Friend WithEvents ProcessingFeeCurrencyLabel As System.Windows.Forms.Label
    Friend WithEvents ProcessingFeeTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ProcessingFeeLabel As System.Windows.Forms.Label
    Friend WithEvents TenureTextBox As System.Windows.Forms.TextBox
    Friend WithEvents TenureLabel As System.Windows.Forms.Label
    Friend WithEvents InterestRateTextBox As System.Windows.Forms.TextBox
    Friend WithEvents InterestRateLabel As System.Windows.Forms.Label
    Friend WithEvents LoanReceivedInComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents LoanReceivedInLabel As System.Windows.Forms.Label
    Friend WithEvents ProcessingFeePaidOnLabel As System.Windows.Forms.Label
    Friend WithEvents ProcessingFeeDatePicker As System.Windows.Forms.DateTimePicker
End Class
