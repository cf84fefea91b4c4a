Partial Class AccountsForm
    Inherits System.Windows.Forms.Form

    'Windows Form Designer generated code
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle83 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle138 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle137 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle139 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle140 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle141 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle143 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle142 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle133 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle134 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle135 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle136 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AccountsForm))
        Me.DisableButton = New System.Windows.Forms.Button()
        Me.MainTabControl = New System.Windows.Forms.TabControl()
        Me.ProfileTab = New System.Windows.Forms.TabPage()
        Me.LblStatus = New System.Windows.Forms.Label()
        Me.GroupBox15 = New System.Windows.Forms.GroupBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.TxtRemarks = New System.Windows.Forms.TextBox()
        Me.GroupBox26 = New System.Windows.Forms.GroupBox()
        Me.TxtIfsc = New System.Windows.Forms.TextBox()
        Me.Label85 = New System.Windows.Forms.Label()
        Me.CmbBank = New System.Windows.Forms.ComboBox()
        Me.TxtBankAc = New System.Windows.Forms.TextBox()
        Me.Label83 = New System.Windows.Forms.Label()
        Me.Label84 = New System.Windows.Forms.Label()
        Me.Label88 = New System.Windows.Forms.Label()
        Me.BasicDetailsGroup = New System.Windows.Forms.GroupBox()
        Me.SignLabel = New System.Windows.Forms.Label()
        Me.CreditRadioButton = New System.Windows.Forms.RadioButton()
        Me.DebitRadioButton = New System.Windows.Forms.RadioButton()
        Me.OpeningBalanceTextBox = New System.Windows.Forms.TextBox()
        Me.OpeningBalanceCaptionLabel = New System.Windows.Forms.Label()
        Me.OpeningBalanceNoteLabel = New System.Windows.Forms.Label()
        Me.BalanceGroup = New System.Windows.Forms.GroupBox()
        Me.PanCaptionLabel = New System.Windows.Forms.Label()
        Me.PanTextBox = New System.Windows.Forms.TextBox()
        Me.TaxStateComboBox = New System.Windows.Forms.ComboBox()
        Me.GstStateErrorIcon = New System.Windows.Forms.PictureBox()
        Me.GstinTextBox = New System.Windows.Forms.TextBox()
        Me.GstinCaptionLabel = New System.Windows.Forms.Label()
        Me.TaxStateLabel = New System.Windows.Forms.Label()
        Me.TaxDetailsLabel = New System.Windows.Forms.Label()
        Me.ContactGroup = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ContactPersonTextBox = New System.Windows.Forms.TextBox()
        Me.ContactNumberTextBox = New System.Windows.Forms.TextBox()
        Me.ContactNumberErrorIcon = New System.Windows.Forms.PictureBox()
        Me.ContactPersonLabel = New System.Windows.Forms.Label()
        Me.ContactNumberLabel = New System.Windows.Forms.Label()
        Me.AddressGroup = New System.Windows.Forms.GroupBox()
        Me.TxtPhone = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.ErrorState = New System.Windows.Forms.PictureBox()
        Me.ErrorCity = New System.Windows.Forms.PictureBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.StateComboBox = New System.Windows.Forms.ComboBox()
        Me.EmailTextBox = New System.Windows.Forms.TextBox()
        Me.EmailLabel = New System.Windows.Forms.Label()
        Me.CountryTextBox = New System.Windows.Forms.TextBox()
        Me.CompanyLabel = New System.Windows.Forms.Label()
        Me.CompanyNameTextBox = New System.Windows.Forms.TextBox()
        Me.PinTextBox = New System.Windows.Forms.TextBox()
        Me.PinLabel = New System.Windows.Forms.Label()
        Me.CountryLabel = New System.Windows.Forms.Label()
        Me.CityTextBox = New System.Windows.Forms.TextBox()
        Me.CityLabel = New System.Windows.Forms.Label()
        Me.NameErrorIcon = New System.Windows.Forms.PictureBox()
        Me.NameLabel = New System.Windows.Forms.Label()
        Me.AddressTextBox = New System.Windows.Forms.TextBox()
        Me.AddressLabel = New System.Windows.Forms.Label()
        Me.StateLabel = New System.Windows.Forms.Label()
        Me.ProfileGroup = New System.Windows.Forms.GroupBox()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.AccountsTab = New System.Windows.Forms.TabPage()
        Me.AccountsGroup = New System.Windows.Forms.GroupBox()
        Me.ImageLoadingAc = New System.Windows.Forms.PictureBox()
        Me.NoRecordsImage = New System.Windows.Forms.PictureBox()
        Me.AccountsDataGrid = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Description = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Cr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Dr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Balance = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AdjustmentsButton = New System.Windows.Forms.Button()
        Me.PaymentButton = New System.Windows.Forms.Button()
        Me.PaymentHistoryTab = New System.Windows.Forms.TabPage()
        Me.ImageLoadingPayHis = New System.Windows.Forms.PictureBox()
        Me.ImageNoPayHisRecords = New System.Windows.Forms.PictureBox()
        Me.PaymentSearchButton = New System.Windows.Forms.Button()
        Me.PaymentToDatePicker = New System.Windows.Forms.DateTimePicker()
        Me.PaymentToLabel = New System.Windows.Forms.Label()
        Me.PaymentFromLabel = New System.Windows.Forms.Label()
        Me.PaymentFromDatePicker = New System.Windows.Forms.DateTimePicker()
        Me.PaymentHistoryGroup = New System.Windows.Forms.GroupBox()
        Me.PaymentHistoryDataGrid = New System.Windows.Forms.DataGridView()
        Me.TranDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Amount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RecentPurchasesTab = New System.Windows.Forms.TabPage()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.ImageLoadingPurch = New System.Windows.Forms.PictureBox()
        Me.ImageNoPurchaseRecords = New System.Windows.Forms.PictureBox()
        Me.DataGridViewPurchases = New System.Windows.Forms.DataGridView()
        Me.SerialNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PurchaseId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PBillNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PurchaseDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SubTotal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Cgst = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Sgst = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Igst = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Shipping = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RoundOff = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TotalAmt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Remarks = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AccountStatusLabel = New System.Windows.Forms.Label()
        Me.AccountSummaryLabel = New System.Windows.Forms.Label()
        Me.SupplierBalanceLabel = New System.Windows.Forms.Label()
        Me.AccountBalanceLabel = New System.Windows.Forms.Label()
        Me.AccountsLoader = New System.ComponentModel.BackgroundWorker()
        Me.BackgroundLoadPurchases = New System.ComponentModel.BackgroundWorker()
        Me.ReminderButton = New System.Windows.Forms.PictureBox()
        Me.DeleteButton = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me._components)
        Me.MainTabControl.SuspendLayout()
        Me.ProfileTab.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        Me.GroupBox26.SuspendLayout()
        Me.BasicDetailsGroup.SuspendLayout()
        Me.BalanceGroup.SuspendLayout()
        CType(Me.GstStateErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContactGroup.SuspendLayout()
        CType(Me.ContactNumberErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.AddressGroup.SuspendLayout()
        CType(Me.ErrorState, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorCity, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NameErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ProfileGroup.SuspendLayout()
        Me.AccountsTab.SuspendLayout()
        Me.AccountsGroup.SuspendLayout()
        CType(Me.ImageLoadingAc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AccountsDataGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PaymentHistoryTab.SuspendLayout()
        CType(Me.ImageLoadingPayHis, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageNoPayHisRecords, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PaymentHistoryGroup.SuspendLayout()
        CType(Me.PaymentHistoryDataGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RecentPurchasesTab.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        CType(Me.ImageLoadingPurch, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageNoPurchaseRecords, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridViewPurchases, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReminderButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DisableButton
        '
        Me.DisableButton.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.DisableButton.Location = New System.Drawing.Point(10, 563)
        Me.DisableButton.Name = "btndisable"
        Me.DisableButton.Size = New System.Drawing.Size(110, 35)
        Me.DisableButton.TabIndex = 7
        Me.DisableButton.Text = "Disable A/c"
        Me.DisableButton.UseVisualStyleBackColor = True
        '
        'MainTabControl
        '
        Me.MainTabControl.Controls.Add(Me.ProfileTab)
        Me.MainTabControl.Controls.Add(Me.AccountsTab)
        Me.MainTabControl.Controls.Add(Me.PaymentHistoryTab)
        Me.MainTabControl.Controls.Add(Me.RecentPurchasesTab)
        Me.MainTabControl.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.MainTabControl.Location = New System.Drawing.Point(129, 12)
        Me.MainTabControl.Name = "TabControl1"
        Me.MainTabControl.SelectedIndex = 0
        Me.MainTabControl.Size = New System.Drawing.Size(928, 637)
        Me.MainTabControl.TabIndex = 137
        '
        'ProfileTab
        '
        Me.ProfileTab.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ProfileTab.Controls.Add(Me.LblStatus)
        Me.ProfileTab.Controls.Add(Me.GroupBox15)
        Me.ProfileTab.Controls.Add(Me.GroupBox26)
        Me.ProfileTab.Controls.Add(Me.BasicDetailsGroup)
        Me.ProfileTab.Controls.Add(Me.BalanceGroup)
        Me.ProfileTab.Controls.Add(Me.ContactGroup)
        Me.ProfileTab.Controls.Add(Me.AddressGroup)
        Me.ProfileTab.Controls.Add(Me.ProfileGroup)
        Me.ProfileTab.Location = New System.Drawing.Point(4, 24)
        Me.ProfileTab.Name = "TabProfile"
        Me.ProfileTab.Padding = New System.Windows.Forms.Padding(3)
        Me.ProfileTab.Size = New System.Drawing.Size(920, 609)
        Me.ProfileTab.TabIndex = 0
        Me.ProfileTab.Text = "Profile"
        '
        'LblStatus
        '
        Me.LblStatus.AutoSize = True
        Me.LblStatus.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LblStatus.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblStatus.ForeColor = System.Drawing.Color.FromArgb(CType(CType(66, Byte), Integer), CType(CType(156, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.LblStatus.Location = New System.Drawing.Point(19, 567)
        Me.LblStatus.Name = "lblstatus"
        Me.LblStatus.Size = New System.Drawing.Size(148, 17)
        Me.LblStatus.TabIndex = 154
        Me.LblStatus.Text = "Check GSTIN/UIN Status"
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.Label43)
        Me.GroupBox15.Controls.Add(Me.TxtRemarks)
        Me.GroupBox15.Location = New System.Drawing.Point(465, 343)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(431, 180)
        Me.GroupBox15.TabIndex = 152
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = "Other Details"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(21, 29)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(84, 15)
        Me.Label43.TabIndex = 135
        Me.Label43.Text = "Remark / Note"
        '
        'TxtRemarks
        '
        Me.TxtRemarks.Location = New System.Drawing.Point(153, 26)
        Me.TxtRemarks.MaxLength = 200
        Me.TxtRemarks.Multiline = True
        Me.TxtRemarks.Name = "txtremarks"
        Me.TxtRemarks.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TxtRemarks.Size = New System.Drawing.Size(244, 139)
        Me.TxtRemarks.TabIndex = 21
        '
        'GroupBox26
        '
        Me.GroupBox26.Controls.Add(Me.TxtIfsc)
        Me.GroupBox26.Controls.Add(Me.Label85)
        Me.GroupBox26.Controls.Add(Me.CmbBank)
        Me.GroupBox26.Controls.Add(Me.TxtBankAc)
        Me.GroupBox26.Controls.Add(Me.Label83)
        Me.GroupBox26.Controls.Add(Me.Label84)
        Me.GroupBox26.Controls.Add(Me.Label88)
        Me.GroupBox26.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.GroupBox26.Location = New System.Drawing.Point(22, 386)
        Me.GroupBox26.Name = "GroupBox26"
        Me.GroupBox26.Size = New System.Drawing.Size(431, 137)
        Me.GroupBox26.TabIndex = 148
        Me.GroupBox26.TabStop = False
        Me.GroupBox26.Text = "Bank Details"
        '
        'TxtIfsc
        '
        Me.TxtIfsc.Location = New System.Drawing.Point(152, 103)
        Me.TxtIfsc.MaxLength = 25
        Me.TxtIfsc.Name = "txtifsc"
        Me.TxtIfsc.Size = New System.Drawing.Size(244, 23)
        Me.TxtIfsc.TabIndex = 32
        '
        'Label85
        '
        Me.Label85.AutoSize = True
        Me.Label85.Location = New System.Drawing.Point(22, 106)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(61, 15)
        Me.Label85.TabIndex = 219
        Me.Label85.Text = "IFSC Code"
        '
        'CmbBank
        '
        Me.CmbBank.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.CmbBank.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CmbBank.FormattingEnabled = True
        Me.CmbBank.Items.AddRange(New Object() {"Allahabad Bank", "Andhra Bank", "Axis Bank", "Bandhan Bank", "Bank of Baroda", "Bank of India", "Bank of Maharashtra", "Canara Bank", "Catholic Syrian Bank", "Central Bank of India", "City Union Bank", "Corporation Bank", "DCB Bank", "Dena Bank", "Dhanlaxmi Bank", "Federal Bank", "HDFC Bank", "ICICI Bank", "IDBI Bank", "IDFC Bank", "Indian Bank", "Indian Overseas Bank", "IndusInd Bank", "Karnataka Bank", "Karur Vysya Bank", "Kotak Mahindra Bank", "Lakshmi Vilas Bank", "Nainital Bank", "Oriental Bank of Commerce", "Punjab and Sind Bank", "Punjab National Bank", "RBL Bank", "South Indian Bank", "State Bank of India", "Syndicate Bank", "Tamilnad Mercantile Bank Limited", "UCO Bank", "Union Bank of India", "United Bank of India", "Vijaya Bank", "Yes Bank"})
        Me.CmbBank.Location = New System.Drawing.Point(152, 25)
        Me.CmbBank.MaxLength = 50
        Me.CmbBank.Name = "cmbbank"
        Me.CmbBank.Size = New System.Drawing.Size(244, 23)
        Me.CmbBank.TabIndex = 30
        '
        'TxtBankAc
        '
        Me.TxtBankAc.Location = New System.Drawing.Point(152, 64)
        Me.TxtBankAc.MaxLength = 25
        Me.TxtBankAc.Name = "txtbankac"
        Me.TxtBankAc.Size = New System.Drawing.Size(244, 23)
        Me.TxtBankAc.TabIndex = 31
        '
        'Label83
        '
        Me.Label83.AutoSize = True
        Me.Label83.Location = New System.Drawing.Point(22, 67)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(77, 15)
        Me.Label83.TabIndex = 216
        Me.Label83.Text = "Bank A/c No."
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.Location = New System.Drawing.Point(38, 35)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(0, 15)
        Me.Label84.TabIndex = 185
        '
        'Label88
        '
        Me.Label88.AutoSize = True
        Me.Label88.Location = New System.Drawing.Point(22, 28)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(68, 15)
        Me.Label88.TabIndex = 213
        Me.Label88.Text = "Bank Name"
        '
        'BasicDetailsGroup
        '
        Me.BasicDetailsGroup.Controls.Add(Me.SignLabel)
        Me.BasicDetailsGroup.Controls.Add(Me.CreditRadioButton)
        Me.BasicDetailsGroup.Controls.Add(Me.DebitRadioButton)
        Me.BasicDetailsGroup.Controls.Add(Me.OpeningBalanceTextBox)
        Me.BasicDetailsGroup.Controls.Add(Me.OpeningBalanceCaptionLabel)
        Me.BasicDetailsGroup.Controls.Add(Me.OpeningBalanceNoteLabel)
        Me.BasicDetailsGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BasicDetailsGroup.Location = New System.Drawing.Point(465, 147)
        Me.BasicDetailsGroup.Name = "GroupBox1"
        Me.BasicDetailsGroup.Size = New System.Drawing.Size(431, 90)
        Me.BasicDetailsGroup.TabIndex = 150
        Me.BasicDetailsGroup.TabStop = False
        Me.BasicDetailsGroup.Text = "Account Details"
        '
        'SignLabel
        '
        Me.SignLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.SignLabel.ForeColor = System.Drawing.Color.White
        Me.SignLabel.Location = New System.Drawing.Point(153, 26)
        Me.SignLabel.Name = "lblsign1"
        Me.SignLabel.Size = New System.Drawing.Size(30, 23)
        Me.SignLabel.TabIndex = 182
        Me.SignLabel.Text = "Rs."
        Me.SignLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CreditRadioButton
        '
        Me.CreditRadioButton.AutoSize = True
        Me.CreditRadioButton.Location = New System.Drawing.Point(224, 57)
        Me.CreditRadioButton.Name = "rbcredit"
        Me.CreditRadioButton.Size = New System.Drawing.Size(57, 19)
        Me.CreditRadioButton.TabIndex = 12
        Me.CreditRadioButton.Text = "Credit"
        Me.CreditRadioButton.UseVisualStyleBackColor = True
        '
        'DebitRadioButton
        '
        Me.DebitRadioButton.AutoSize = True
        Me.DebitRadioButton.Checked = True
        Me.DebitRadioButton.Location = New System.Drawing.Point(153, 57)
        Me.DebitRadioButton.Name = "rbdebit"
        Me.DebitRadioButton.Size = New System.Drawing.Size(53, 19)
        Me.DebitRadioButton.TabIndex = 11
        Me.DebitRadioButton.TabStop = True
        Me.DebitRadioButton.Text = "Debit"
        Me.DebitRadioButton.UseVisualStyleBackColor = True
        '
        'OpeningBalanceTextBox
        '
        Me.OpeningBalanceTextBox.Location = New System.Drawing.Point(182, 26)
        Me.OpeningBalanceTextBox.MaxLength = 10
        Me.OpeningBalanceTextBox.Name = "txtopbalance"
        Me.OpeningBalanceTextBox.Size = New System.Drawing.Size(214, 23)
        Me.OpeningBalanceTextBox.TabIndex = 10
        '
        'OpeningBalanceCaptionLabel
        '
        Me.OpeningBalanceCaptionLabel.AutoSize = True
        Me.OpeningBalanceCaptionLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OpeningBalanceCaptionLabel.Location = New System.Drawing.Point(22, 29)
        Me.OpeningBalanceCaptionLabel.Name = "Label17"
        Me.OpeningBalanceCaptionLabel.Size = New System.Drawing.Size(97, 15)
        Me.OpeningBalanceCaptionLabel.TabIndex = 18
        Me.OpeningBalanceCaptionLabel.Text = "Opening Balance"
        '
        'OpeningBalanceNoteLabel
        '
        Me.OpeningBalanceNoteLabel.AutoSize = True
        Me.OpeningBalanceNoteLabel.Location = New System.Drawing.Point(21, 59)
        Me.OpeningBalanceNoteLabel.Name = "Label20"
        Me.OpeningBalanceNoteLabel.Size = New System.Drawing.Size(31, 15)
        Me.OpeningBalanceNoteLabel.TabIndex = 0
        Me.OpeningBalanceNoteLabel.Text = "Type"
        '
        'BalanceGroup
        '
        Me.BalanceGroup.Controls.Add(Me.PanCaptionLabel)
        Me.BalanceGroup.Controls.Add(Me.PanTextBox)
        Me.BalanceGroup.Controls.Add(Me.TaxStateComboBox)
        Me.BalanceGroup.Controls.Add(Me.GstStateErrorIcon)
        Me.BalanceGroup.Controls.Add(Me.GstinTextBox)
        Me.BalanceGroup.Controls.Add(Me.GstinCaptionLabel)
        Me.BalanceGroup.Controls.Add(Me.TaxStateLabel)
        Me.BalanceGroup.Controls.Add(Me.TaxDetailsLabel)
        Me.BalanceGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BalanceGroup.Location = New System.Drawing.Point(465, 13)
        Me.BalanceGroup.Name = "GroupBox3"
        Me.BalanceGroup.Size = New System.Drawing.Size(431, 128)
        Me.BalanceGroup.TabIndex = 149
        Me.BalanceGroup.TabStop = False
        Me.BalanceGroup.Text = "Tax Details"
        '
        'PanCaptionLabel
        '
        Me.PanCaptionLabel.AutoSize = True
        Me.PanCaptionLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PanCaptionLabel.ForeColor = System.Drawing.Color.Red
        Me.PanCaptionLabel.Location = New System.Drawing.Point(51, 93)
        Me.PanCaptionLabel.Name = "Label16"
        Me.PanCaptionLabel.Size = New System.Drawing.Size(12, 15)
        Me.PanCaptionLabel.TabIndex = 159
        Me.PanCaptionLabel.Text = "*"
        '
        'PanTextBox
        '
        Me.PanTextBox.Location = New System.Drawing.Point(152, 26)
        Me.PanTextBox.MaxLength = 20
        Me.PanTextBox.Name = "txtpan"
        Me.PanTextBox.Size = New System.Drawing.Size(244, 23)
        Me.PanTextBox.TabIndex = 7
        '
        'TaxStateComboBox
        '
        Me.TaxStateComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.TaxStateComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.TaxStateComboBox.FormattingEnabled = True
        Me.TaxStateComboBox.Items.AddRange(New Object() {"Andaman and Nicobar", "Andhra Pradesh", "Arunachal Pradesh", "Assam", "Bihar", "Chandigarh", "Chhattisgarh", "Dadra and Nagar Haveli", "Daman and Diu", "Delhi", "Goa", "Gujarat", "Haryana", "Himachal Pradesh", "Jammu and Kashmir", "Jharkhand", "Karnataka", "Kerala", "Lakshadweep", "Madhya Pradesh", "Maharashtra", "Manipur", "Meghalaya", "Mizoram", "Nagaland", "Odisha", "Puducherry", "Punjab", "Rajasthan", "Sikkim", "Tamil Nadu", "Telangana", "Tripura", "Uttar Pradesh", "Uttarakhand", "West Bengal"})
        Me.TaxStateComboBox.Location = New System.Drawing.Point(152, 94)
        Me.TaxStateComboBox.MaxLength = 50
        Me.TaxStateComboBox.Name = "cmbtaxstate"
        Me.TaxStateComboBox.Size = New System.Drawing.Size(244, 23)
        Me.TaxStateComboBox.TabIndex = 9
        '
        'GstStateErrorIcon
        '
        Me.GstStateErrorIcon.Image = ImageResources.IconError24
        Me.GstStateErrorIcon.Location = New System.Drawing.Point(403, 93)
        Me.GstStateErrorIcon.Name = "ErrorGSTState"
        Me.GstStateErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.GstStateErrorIcon.TabIndex = 148
        Me.GstStateErrorIcon.TabStop = False
        Me.GstStateErrorIcon.Visible = False
        '
        'GstinTextBox
        '
        Me.GstinTextBox.Location = New System.Drawing.Point(152, 60)
        Me.GstinTextBox.MaxLength = 15
        Me.GstinTextBox.Name = "txtgstin"
        Me.GstinTextBox.Size = New System.Drawing.Size(244, 23)
        Me.GstinTextBox.TabIndex = 8
        '
        'GstinCaptionLabel
        '
        Me.GstinCaptionLabel.AutoSize = True
        Me.GstinCaptionLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GstinCaptionLabel.Location = New System.Drawing.Point(22, 29)
        Me.GstinCaptionLabel.Name = "Label10"
        Me.GstinCaptionLabel.Size = New System.Drawing.Size(52, 15)
        Me.GstinCaptionLabel.TabIndex = 18
        Me.GstinCaptionLabel.Text = "PAN No."
        '
        'TaxStateLabel
        '
        Me.TaxStateLabel.AutoSize = True
        Me.TaxStateLabel.Location = New System.Drawing.Point(22, 97)
        Me.TaxStateLabel.Name = "Label11"
        Me.TaxStateLabel.Size = New System.Drawing.Size(33, 15)
        Me.TaxStateLabel.TabIndex = 4
        Me.TaxStateLabel.Text = "State"
        '
        'TaxDetailsLabel
        '
        Me.TaxDetailsLabel.AutoSize = True
        Me.TaxDetailsLabel.Location = New System.Drawing.Point(21, 63)
        Me.TaxDetailsLabel.Name = "Label12"
        Me.TaxDetailsLabel.Size = New System.Drawing.Size(39, 15)
        Me.TaxDetailsLabel.TabIndex = 0
        Me.TaxDetailsLabel.Text = "GSTIN"
        '
        'ContactGroup
        '
        Me.ContactGroup.Controls.Add(Me.Label2)
        Me.ContactGroup.Controls.Add(Me.ContactPersonTextBox)
        Me.ContactGroup.Controls.Add(Me.ContactNumberTextBox)
        Me.ContactGroup.Controls.Add(Me.ContactNumberErrorIcon)
        Me.ContactGroup.Controls.Add(Me.ContactPersonLabel)
        Me.ContactGroup.Controls.Add(Me.ContactNumberLabel)
        Me.ContactGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ContactGroup.Location = New System.Drawing.Point(465, 243)
        Me.ContactGroup.Name = "GroupBox2"
        Me.ContactGroup.Size = New System.Drawing.Size(431, 94)
        Me.ContactGroup.TabIndex = 151
        Me.ContactGroup.TabStop = False
        Me.ContactGroup.Text = "Contact Details"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Red
        Me.Label2.Location = New System.Drawing.Point(88, 60)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(12, 15)
        Me.Label2.TabIndex = 161
        Me.Label2.Text = "*"
        '
        'ContactPersonTextBox
        '
        Me.ContactPersonTextBox.Location = New System.Drawing.Point(152, 26)
        Me.ContactPersonTextBox.MaxLength = 50
        Me.ContactPersonTextBox.Name = "txtconperson"
        Me.ContactPersonTextBox.Size = New System.Drawing.Size(244, 23)
        Me.ContactPersonTextBox.TabIndex = 13
        '
        'ContactNumberTextBox
        '
        Me.ContactNumberTextBox.Location = New System.Drawing.Point(152, 60)
        Me.ContactNumberTextBox.MaxLength = 10
        Me.ContactNumberTextBox.Name = "txtcontactno"
        Me.ContactNumberTextBox.Size = New System.Drawing.Size(244, 23)
        Me.ContactNumberTextBox.TabIndex = 14
        '
        'ContactNumberErrorIcon
        '
        Me.ContactNumberErrorIcon.Image = ImageResources.IconError24
        Me.ContactNumberErrorIcon.Location = New System.Drawing.Point(402, 59)
        Me.ContactNumberErrorIcon.Name = "ErrorContactNo"
        Me.ContactNumberErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.ContactNumberErrorIcon.TabIndex = 132
        Me.ContactNumberErrorIcon.TabStop = False
        Me.ContactNumberErrorIcon.Visible = False
        '
        'ContactPersonLabel
        '
        Me.ContactPersonLabel.AutoSize = True
        Me.ContactPersonLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ContactPersonLabel.Location = New System.Drawing.Point(22, 29)
        Me.ContactPersonLabel.Name = "Label3"
        Me.ContactPersonLabel.Size = New System.Drawing.Size(88, 15)
        Me.ContactPersonLabel.TabIndex = 18
        Me.ContactPersonLabel.Text = "Contact Person"
        '
        'ContactNumberLabel
        '
        Me.ContactNumberLabel.AutoSize = True
        Me.ContactNumberLabel.Location = New System.Drawing.Point(21, 63)
        Me.ContactNumberLabel.Name = "Label9"
        Me.ContactNumberLabel.Size = New System.Drawing.Size(71, 15)
        Me.ContactNumberLabel.TabIndex = 0
        Me.ContactNumberLabel.Text = "Contact No."
        '
        'AddressGroup
        '
        Me.AddressGroup.Controls.Add(Me.TxtPhone)
        Me.AddressGroup.Controls.Add(Me.Label25)
        Me.AddressGroup.Controls.Add(Me.ErrorState)
        Me.AddressGroup.Controls.Add(Me.ErrorCity)
        Me.AddressGroup.Controls.Add(Me.Label8)
        Me.AddressGroup.Controls.Add(Me.Label7)
        Me.AddressGroup.Controls.Add(Me.StateComboBox)
        Me.AddressGroup.Controls.Add(Me.EmailTextBox)
        Me.AddressGroup.Controls.Add(Me.EmailLabel)
        Me.AddressGroup.Controls.Add(Me.CountryTextBox)
        Me.AddressGroup.Controls.Add(Me.CompanyLabel)
        Me.AddressGroup.Controls.Add(Me.CompanyNameTextBox)
        Me.AddressGroup.Controls.Add(Me.PinTextBox)
        Me.AddressGroup.Controls.Add(Me.PinLabel)
        Me.AddressGroup.Controls.Add(Me.CountryLabel)
        Me.AddressGroup.Controls.Add(Me.CityTextBox)
        Me.AddressGroup.Controls.Add(Me.CityLabel)
        Me.AddressGroup.Controls.Add(Me.NameErrorIcon)
        Me.AddressGroup.Controls.Add(Me.NameLabel)
        Me.AddressGroup.Controls.Add(Me.AddressTextBox)
        Me.AddressGroup.Controls.Add(Me.AddressLabel)
        Me.AddressGroup.Controls.Add(Me.StateLabel)
        Me.AddressGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AddressGroup.Location = New System.Drawing.Point(22, 13)
        Me.AddressGroup.Name = "GroupBox5"
        Me.AddressGroup.Size = New System.Drawing.Size(431, 367)
        Me.AddressGroup.TabIndex = 147
        Me.AddressGroup.TabStop = False
        Me.AddressGroup.Text = "Supplier Details"
        '
        'TxtPhone
        '
        Me.TxtPhone.Location = New System.Drawing.Point(152, 331)
        Me.TxtPhone.MaxLength = 12
        Me.TxtPhone.Name = "txtphone"
        Me.TxtPhone.Size = New System.Drawing.Size(244, 23)
        Me.TxtPhone.TabIndex = 7
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(22, 334)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(60, 15)
        Me.Label25.TabIndex = 165
        Me.Label25.Text = "Phone No"
        '
        'ErrorState
        '
        Me.ErrorState.Image = ImageResources.IconError24
        Me.ErrorState.Location = New System.Drawing.Point(401, 189)
        Me.ErrorState.Name = "ErrorState"
        Me.ErrorState.Size = New System.Drawing.Size(24, 24)
        Me.ErrorState.TabIndex = 162
        Me.ErrorState.TabStop = False
        Me.ErrorState.Visible = False
        '
        'ErrorCity
        '
        Me.ErrorCity.Image = ImageResources.IconError24
        Me.ErrorCity.Location = New System.Drawing.Point(401, 155)
        Me.ErrorCity.Name = "ErrorCity"
        Me.ErrorCity.Size = New System.Drawing.Size(24, 24)
        Me.ErrorCity.TabIndex = 161
        Me.ErrorCity.TabStop = False
        Me.ErrorCity.Visible = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Red
        Me.Label8.Location = New System.Drawing.Point(51, 190)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(12, 15)
        Me.Label8.TabIndex = 160
        Me.Label8.Text = "*"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Red
        Me.Label7.Location = New System.Drawing.Point(46, 158)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(12, 15)
        Me.Label7.TabIndex = 159
        Me.Label7.Text = "*"
        '
        'StateComboBox
        '
        Me.StateComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.StateComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.StateComboBox.FormattingEnabled = True
        Me.StateComboBox.Items.AddRange(New Object() {"Andaman and Nicobar", "Andhra Pradesh", "Arunachal Pradesh", "Assam", "Bihar", "Chandigarh", "Chhattisgarh", "Dadra and Nagar Haveli", "Daman and Diu", "Delhi", "Goa", "Gujarat", "Haryana", "Himachal Pradesh", "Jammu and Kashmir", "Jharkhand", "Karnataka", "Kerala", "Lakshadweep", "Madhya Pradesh", "Maharashtra", "Manipur", "Meghalaya", "Mizoram", "Nagaland", "Odisha", "Puducherry", "Punjab", "Rajasthan", "Sikkim", "Tamil Nadu", "Telangana", "Tripura", "Uttar Pradesh", "Uttarakhand", "West Bengal"})
        Me.StateComboBox.Location = New System.Drawing.Point(152, 190)
        Me.StateComboBox.MaxLength = 50
        Me.StateComboBox.Name = "cmbstate"
        Me.StateComboBox.Size = New System.Drawing.Size(244, 23)
        Me.StateComboBox.TabIndex = 3
        '
        'EmailTextBox
        '
        Me.EmailTextBox.Location = New System.Drawing.Point(152, 292)
        Me.EmailTextBox.MaxLength = 50
        Me.EmailTextBox.Name = "txtemail"
        Me.EmailTextBox.Size = New System.Drawing.Size(244, 23)
        Me.EmailTextBox.TabIndex = 6
        '
        'EmailLabel
        '
        Me.EmailLabel.AutoSize = True
        Me.EmailLabel.Location = New System.Drawing.Point(22, 295)
        Me.EmailLabel.Name = "Label4"
        Me.EmailLabel.Size = New System.Drawing.Size(36, 15)
        Me.EmailLabel.TabIndex = 158
        Me.EmailLabel.Text = "Email"
        '
        'CountryTextBox
        '
        Me.CountryTextBox.Location = New System.Drawing.Point(152, 258)
        Me.CountryTextBox.MaxLength = 50
        Me.CountryTextBox.Name = "txtcountry"
        Me.CountryTextBox.Size = New System.Drawing.Size(244, 23)
        Me.CountryTextBox.TabIndex = 5
        Me.CountryTextBox.Text = "India"
        '
        'CompanyLabel
        '
        Me.CompanyLabel.AutoSize = True
        Me.CompanyLabel.Location = New System.Drawing.Point(22, 261)
        Me.CompanyLabel.Name = "Label1"
        Me.CompanyLabel.Size = New System.Drawing.Size(50, 15)
        Me.CompanyLabel.TabIndex = 156
        Me.CompanyLabel.Text = "Country"
        '
        'CompanyNameTextBox
        '
        Me.CompanyNameTextBox.Location = New System.Drawing.Point(152, 26)
        Me.CompanyNameTextBox.MaxLength = 50
        Me.CompanyNameTextBox.Name = "txtcompanyname"
        Me.CompanyNameTextBox.Size = New System.Drawing.Size(244, 23)
        Me.CompanyNameTextBox.TabIndex = 0
        '
        'PinTextBox
        '
        Me.PinTextBox.Location = New System.Drawing.Point(152, 224)
        Me.PinTextBox.MaxLength = 10
        Me.PinTextBox.Name = "txtpin"
        Me.PinTextBox.Size = New System.Drawing.Size(244, 23)
        Me.PinTextBox.TabIndex = 4
        '
        'PinLabel
        '
        Me.PinLabel.AutoSize = True
        Me.PinLabel.Location = New System.Drawing.Point(22, 227)
        Me.PinLabel.Name = "Label23"
        Me.PinLabel.Size = New System.Drawing.Size(55, 15)
        Me.PinLabel.TabIndex = 153
        Me.PinLabel.Text = "Pin Code"
        '
        'CountryLabel
        '
        Me.CountryLabel.AutoSize = True
        Me.CountryLabel.Location = New System.Drawing.Point(22, 193)
        Me.CountryLabel.Name = "Label21"
        Me.CountryLabel.Size = New System.Drawing.Size(33, 15)
        Me.CountryLabel.TabIndex = 151
        Me.CountryLabel.Text = "State"
        '
        'CityTextBox
        '
        Me.CityTextBox.Location = New System.Drawing.Point(152, 156)
        Me.CityTextBox.MaxLength = 50
        Me.CityTextBox.Name = "txtcity"
        Me.CityTextBox.Size = New System.Drawing.Size(244, 23)
        Me.CityTextBox.TabIndex = 2
        '
        'CityLabel
        '
        Me.CityLabel.AutoSize = True
        Me.CityLabel.Location = New System.Drawing.Point(22, 160)
        Me.CityLabel.Name = "Label19"
        Me.CityLabel.Size = New System.Drawing.Size(28, 15)
        Me.CityLabel.TabIndex = 149
        Me.CityLabel.Text = "City"
        '
        'NameErrorIcon
        '
        Me.NameErrorIcon.Image = ImageResources.IconError24
        Me.NameErrorIcon.Location = New System.Drawing.Point(402, 25)
        Me.NameErrorIcon.Name = "ErrorName"
        Me.NameErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.NameErrorIcon.TabIndex = 146
        Me.NameErrorIcon.TabStop = False
        Me.NameErrorIcon.Visible = False
        '
        'NameLabel
        '
        Me.NameLabel.AutoSize = True
        Me.NameLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NameLabel.ForeColor = System.Drawing.Color.Red
        Me.NameLabel.Location = New System.Drawing.Point(112, 26)
        Me.NameLabel.Name = "Label6"
        Me.NameLabel.Size = New System.Drawing.Size(12, 15)
        Me.NameLabel.TabIndex = 127
        Me.NameLabel.Text = "*"
        '
        'AddressTextBox
        '
        Me.AddressTextBox.Location = New System.Drawing.Point(152, 60)
        Me.AddressTextBox.MaxLength = 200
        Me.AddressTextBox.Multiline = True
        Me.AddressTextBox.Name = "txtaddress"
        Me.AddressTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.AddressTextBox.Size = New System.Drawing.Size(244, 85)
        Me.AddressTextBox.TabIndex = 1
        '
        'AddressLabel
        '
        Me.AddressLabel.AutoSize = True
        Me.AddressLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AddressLabel.Location = New System.Drawing.Point(22, 29)
        Me.AddressLabel.Name = "Label15"
        Me.AddressLabel.Size = New System.Drawing.Size(94, 15)
        Me.AddressLabel.TabIndex = 18
        Me.AddressLabel.Text = "Company Name"
        '
        'StateLabel
        '
        Me.StateLabel.AutoSize = True
        Me.StateLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StateLabel.Location = New System.Drawing.Point(22, 63)
        Me.StateLabel.Name = "Label5"
        Me.StateLabel.Size = New System.Drawing.Size(49, 15)
        Me.StateLabel.TabIndex = 5
        Me.StateLabel.Text = "Address"
        '
        'ProfileGroup
        '
        Me.ProfileGroup.Controls.Add(Me.SaveButton)
        Me.ProfileGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ProfileGroup.Location = New System.Drawing.Point(804, 541)
        Me.ProfileGroup.Name = "GroupBox4"
        Me.ProfileGroup.Size = New System.Drawing.Size(92, 62)
        Me.ProfileGroup.TabIndex = 153
        Me.ProfileGroup.TabStop = False
        '
        'SaveButton
        '
        Me.SaveButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.SaveButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SaveButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SaveButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.SaveButton.ForeColor = System.Drawing.Color.White
        Me.SaveButton.Image = ImageResources.IconSave24
        Me.SaveButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SaveButton.Location = New System.Drawing.Point(6, 17)
        Me.SaveButton.Name = "btnsave"
        Me.SaveButton.Size = New System.Drawing.Size(80, 35)
        Me.SaveButton.TabIndex = 19
        Me.SaveButton.Text = "Save"
        Me.SaveButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SaveButton.UseVisualStyleBackColor = False
        '
        'AccountsTab
        '
        Me.AccountsTab.BackColor = System.Drawing.Color.WhiteSmoke
        Me.AccountsTab.Controls.Add(Me.AccountsGroup)
        Me.AccountsTab.Controls.Add(Me.AdjustmentsButton)
        Me.AccountsTab.Controls.Add(Me.PaymentButton)
        Me.AccountsTab.Location = New System.Drawing.Point(4, 24)
        Me.AccountsTab.Name = "TabAccounts"
        Me.AccountsTab.Size = New System.Drawing.Size(920, 609)
        Me.AccountsTab.TabIndex = 3
        Me.AccountsTab.Text = "Accounts"
        '
        'AccountsGroup
        '
        Me.AccountsGroup.Controls.Add(Me.ImageLoadingAc)
        Me.AccountsGroup.Controls.Add(Me.NoRecordsImage)
        Me.AccountsGroup.Controls.Add(Me.AccountsDataGrid)
        Me.AccountsGroup.Location = New System.Drawing.Point(18, 106)
        Me.AccountsGroup.Name = "GroupBox13"
        Me.AccountsGroup.Size = New System.Drawing.Size(885, 495)
        Me.AccountsGroup.TabIndex = 10
        Me.AccountsGroup.TabStop = False
        Me.AccountsGroup.Text = "Account History"
        '
        'ImageLoadingAc
        '
        Me.ImageLoadingAc.Image = ImageResources.IconLoading
        Me.ImageLoadingAc.Location = New System.Drawing.Point(417, 201)
        Me.ImageLoadingAc.Name = "ImageLoadingAc"
        Me.ImageLoadingAc.Size = New System.Drawing.Size(50, 50)
        Me.ImageLoadingAc.TabIndex = 148
        Me.ImageLoadingAc.TabStop = False
        Me.ImageLoadingAc.Visible = False
        '
        'NoRecordsImage
        '
        Me.NoRecordsImage.Image = ImageResources.IconNoResult
        Me.NoRecordsImage.Location = New System.Drawing.Point(359, 174)
        Me.NoRecordsImage.Name = "ImageNoRecords"
        Me.NoRecordsImage.Size = New System.Drawing.Size(176, 110)
        Me.NoRecordsImage.TabIndex = 147
        Me.NoRecordsImage.TabStop = False
        '
        'AccountsDataGrid
        '
        Me.AccountsDataGrid.AllowUserToAddRows = False
        Me.AccountsDataGrid.AllowUserToDeleteRows = False
        Me.AccountsDataGrid.AllowUserToResizeColumns = False
        Me.AccountsDataGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle17.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.AccountsDataGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle17
        Me.AccountsDataGrid.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.AccountsDataGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.AccountsDataGrid.CausesValidation = False
        Me.AccountsDataGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle14.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle14.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle14.Padding = New System.Windows.Forms.Padding(0, 5, 5, 5)
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.AccountsDataGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle14
        Me.AccountsDataGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.AccountsDataGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn7, Me.Description, Me.Cr, Me.Dr, Me.Balance})
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle21.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle21.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle21.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle21.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle21.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle21.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.AccountsDataGrid.DefaultCellStyle = DataGridViewCellStyle21
        Me.AccountsDataGrid.EnableHeadersVisualStyles = False
        Me.AccountsDataGrid.Location = New System.Drawing.Point(6, 22)
        Me.AccountsDataGrid.Name = "DataGridViewAccounts"
        Me.AccountsDataGrid.RowHeadersVisible = False
        Me.AccountsDataGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.AccountsDataGrid.ShowCellErrors = False
        Me.AccountsDataGrid.ShowCellToolTips = False
        Me.AccountsDataGrid.ShowEditingIcon = False
        Me.AccountsDataGrid.ShowRowErrors = False
        Me.AccountsDataGrid.Size = New System.Drawing.Size(873, 467)
        Me.AccountsDataGrid.TabIndex = 100
        Me.AccountsDataGrid.TabStop = False
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewTextBoxColumn7.DataPropertyName = "TranDate"
        DataGridViewCellStyle10.Format = "dd-MMM-yyyy"
        Me.DataGridViewTextBoxColumn7.DefaultCellStyle = DataGridViewCellStyle10
        Me.DataGridViewTextBoxColumn7.HeaderText = "Date"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn7.Width = 122
        '
        'Description
        '
        Me.Description.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Description.DataPropertyName = "Description"
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Description.DefaultCellStyle = DataGridViewCellStyle16
        Me.Description.HeaderText = "Description"
        Me.Description.Name = "Description"
        Me.Description.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Description.Width = 360
        '
        'Cr
        '
        Me.Cr.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Cr.DataPropertyName = "CrAmt"
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle19.Format = "c"
        Me.Cr.DefaultCellStyle = DataGridViewCellStyle19
        Me.Cr.HeaderText = "Cr."
        Me.Cr.Name = "Cr"
        Me.Cr.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Cr.Width = 125
        '
        'Dr
        '
        Me.Dr.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Dr.DataPropertyName = "DrAmt"
        DataGridViewCellStyle83.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle83.Format = "c"
        Me.Dr.DefaultCellStyle = DataGridViewCellStyle83
        Me.Dr.HeaderText = "Dr."
        Me.Dr.Name = "Dr"
        Me.Dr.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Dr.Width = 125
        '
        'Balance
        '
        Me.Balance.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Balance.DataPropertyName = "Balance"
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle18.Format = "c"
        DataGridViewCellStyle18.Padding = New System.Windows.Forms.Padding(0, 0, 20, 0)
        Me.Balance.DefaultCellStyle = DataGridViewCellStyle18
        Me.Balance.HeaderText = "Balance"
        Me.Balance.Name = "Balance"
        Me.Balance.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Balance.Width = 140
        '
        'AdjustmentsButton
        '
        Me.AdjustmentsButton.Location = New System.Drawing.Point(450, 39)
        Me.AdjustmentsButton.Name = "btnacadjustments"
        Me.AdjustmentsButton.Size = New System.Drawing.Size(175, 35)
        Me.AdjustmentsButton.TabIndex = 8
        Me.AdjustmentsButton.Text = "Add / Modify Adjustment"
        Me.AdjustmentsButton.UseVisualStyleBackColor = True
        '
        'PaymentButton
        '
        Me.PaymentButton.Location = New System.Drawing.Point(269, 39)
        Me.PaymentButton.Name = "btnacpayment"
        Me.PaymentButton.Size = New System.Drawing.Size(175, 35)
        Me.PaymentButton.TabIndex = 7
        Me.PaymentButton.Text = "Add / Modify Payment"
        Me.PaymentButton.UseVisualStyleBackColor = True
        '
        'PaymentHistoryTab
        '
        Me.PaymentHistoryTab.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PaymentHistoryTab.Controls.Add(Me.ImageLoadingPayHis)
        Me.PaymentHistoryTab.Controls.Add(Me.ImageNoPayHisRecords)
        Me.PaymentHistoryTab.Controls.Add(Me.PaymentSearchButton)
        Me.PaymentHistoryTab.Controls.Add(Me.PaymentToDatePicker)
        Me.PaymentHistoryTab.Controls.Add(Me.PaymentToLabel)
        Me.PaymentHistoryTab.Controls.Add(Me.PaymentFromLabel)
        Me.PaymentHistoryTab.Controls.Add(Me.PaymentFromDatePicker)
        Me.PaymentHistoryTab.Controls.Add(Me.PaymentHistoryGroup)
        Me.PaymentHistoryTab.Location = New System.Drawing.Point(4, 24)
        Me.PaymentHistoryTab.Name = "TabPayHis"
        Me.PaymentHistoryTab.Size = New System.Drawing.Size(920, 609)
        Me.PaymentHistoryTab.TabIndex = 4
        Me.PaymentHistoryTab.Text = "Payment History"
        '
        'ImageLoadingPayHis
        '
        Me.ImageLoadingPayHis.Image = ImageResources.IconLoading
        Me.ImageLoadingPayHis.Location = New System.Drawing.Point(435, 279)
        Me.ImageLoadingPayHis.Name = "ImageLoadingPayHis"
        Me.ImageLoadingPayHis.Size = New System.Drawing.Size(50, 50)
        Me.ImageLoadingPayHis.TabIndex = 148
        Me.ImageLoadingPayHis.TabStop = False
        Me.ImageLoadingPayHis.Visible = False
        '
        'ImageNoPayHisRecords
        '
        Me.ImageNoPayHisRecords.Image = ImageResources.IconNoResult
        Me.ImageNoPayHisRecords.Location = New System.Drawing.Point(372, 249)
        Me.ImageNoPayHisRecords.Name = "ImageNoPayHisRecords"
        Me.ImageNoPayHisRecords.Size = New System.Drawing.Size(176, 110)
        Me.ImageNoPayHisRecords.TabIndex = 144
        Me.ImageNoPayHisRecords.TabStop = False
        '
        'PaymentSearchButton
        '
        Me.PaymentSearchButton.Location = New System.Drawing.Point(638, 20)
        Me.PaymentSearchButton.Name = "btnpayhissearch"
        Me.PaymentSearchButton.Size = New System.Drawing.Size(75, 25)
        Me.PaymentSearchButton.TabIndex = 30
        Me.PaymentSearchButton.Text = "Search"
        Me.PaymentSearchButton.UseVisualStyleBackColor = True
        '
        'PaymentToDatePicker
        '
        Me.PaymentToDatePicker.CustomFormat = "dd-MMMM-yyyy"
        Me.PaymentToDatePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.PaymentToDatePicker.Location = New System.Drawing.Point(443, 21)
        Me.PaymentToDatePicker.Name = "dtppayhisto"
        Me.PaymentToDatePicker.Size = New System.Drawing.Size(179, 23)
        Me.PaymentToDatePicker.TabIndex = 29
        '
        'PaymentToLabel
        '
        Me.PaymentToLabel.AutoSize = True
        Me.PaymentToLabel.Location = New System.Drawing.Point(416, 25)
        Me.PaymentToLabel.Name = "Label45"
        Me.PaymentToLabel.Size = New System.Drawing.Size(21, 15)
        Me.PaymentToLabel.TabIndex = 28
        Me.PaymentToLabel.Text = "to "
        '
        'PaymentFromLabel
        '
        Me.PaymentFromLabel.AutoSize = True
        Me.PaymentFromLabel.Location = New System.Drawing.Point(181, 25)
        Me.PaymentFromLabel.Name = "Label53"
        Me.PaymentFromLabel.Size = New System.Drawing.Size(35, 15)
        Me.PaymentFromLabel.TabIndex = 27
        Me.PaymentFromLabel.Text = "From"
        '
        'PaymentFromDatePicker
        '
        Me.PaymentFromDatePicker.CustomFormat = "dd-MMMM-yyyy"
        Me.PaymentFromDatePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.PaymentFromDatePicker.Location = New System.Drawing.Point(231, 21)
        Me.PaymentFromDatePicker.Name = "dtppayhisfrom"
        Me.PaymentFromDatePicker.Size = New System.Drawing.Size(179, 23)
        Me.PaymentFromDatePicker.TabIndex = 26
        '
        'PaymentHistoryGroup
        '
        Me.PaymentHistoryGroup.Controls.Add(Me.PaymentHistoryDataGrid)
        Me.PaymentHistoryGroup.Location = New System.Drawing.Point(18, 72)
        Me.PaymentHistoryGroup.Name = "GroupBoxPaymentHistory"
        Me.PaymentHistoryGroup.Size = New System.Drawing.Size(885, 531)
        Me.PaymentHistoryGroup.TabIndex = 25
        Me.PaymentHistoryGroup.TabStop = False
        Me.PaymentHistoryGroup.Text = "Payment History"
        '
        'PaymentHistoryDataGrid
        '
        Me.PaymentHistoryDataGrid.AllowUserToAddRows = False
        Me.PaymentHistoryDataGrid.AllowUserToDeleteRows = False
        Me.PaymentHistoryDataGrid.AllowUserToResizeColumns = False
        Me.PaymentHistoryDataGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle22.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.PaymentHistoryDataGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle22
        Me.PaymentHistoryDataGrid.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.PaymentHistoryDataGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.PaymentHistoryDataGrid.CausesValidation = False
        Me.PaymentHistoryDataGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle20.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle20.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle20.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle20.Padding = New System.Windows.Forms.Padding(0, 5, 5, 5)
        DataGridViewCellStyle20.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle20.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle20.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.PaymentHistoryDataGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle20
        Me.PaymentHistoryDataGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.PaymentHistoryDataGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.TranDate, Me.DataGridViewTextBoxColumn8, Me.Amount, Me.DataGridViewTextBoxColumn9})
        DataGridViewCellStyle138.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle138.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle138.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle138.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle138.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle138.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle138.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.PaymentHistoryDataGrid.DefaultCellStyle = DataGridViewCellStyle138
        Me.PaymentHistoryDataGrid.EnableHeadersVisualStyles = False
        Me.PaymentHistoryDataGrid.Location = New System.Drawing.Point(6, 22)
        Me.PaymentHistoryDataGrid.Name = "DataGridViewPayHistory"
        Me.PaymentHistoryDataGrid.RowHeadersVisible = False
        Me.PaymentHistoryDataGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.PaymentHistoryDataGrid.ShowCellErrors = False
        Me.PaymentHistoryDataGrid.ShowCellToolTips = False
        Me.PaymentHistoryDataGrid.ShowEditingIcon = False
        Me.PaymentHistoryDataGrid.ShowRowErrors = False
        Me.PaymentHistoryDataGrid.Size = New System.Drawing.Size(873, 503)
        Me.PaymentHistoryDataGrid.TabIndex = 101
        Me.PaymentHistoryDataGrid.TabStop = False
        '
        'TranDate
        '
        Me.TranDate.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.TranDate.DataPropertyName = "TranDate"
        DataGridViewCellStyle15.Format = "dd-MMM-yyyy"
        Me.TranDate.DefaultCellStyle = DataGridViewCellStyle15
        Me.TranDate.HeaderText = "Date"
        Me.TranDate.Name = "TranDate"
        Me.TranDate.Width = 122
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewTextBoxColumn8.DataPropertyName = "Description"
        Me.DataGridViewTextBoxColumn8.HeaderText = "Description"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.Width = 250
        '
        'Amount
        '
        Me.Amount.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Amount.DataPropertyName = "Amount"
        DataGridViewCellStyle137.Format = "c"
        Me.Amount.DefaultCellStyle = DataGridViewCellStyle137
        Me.Amount.HeaderText = "Amount"
        Me.Amount.Name = "Amount"
        Me.Amount.Width = 150
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewTextBoxColumn9.DataPropertyName = "Remarks"
        DataGridViewCellStyle23.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn9.DefaultCellStyle = DataGridViewCellStyle23
        Me.DataGridViewTextBoxColumn9.HeaderText = "Remarks"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.Width = 350
        '
        'RecentPurchasesTab
        '
        Me.RecentPurchasesTab.BackColor = System.Drawing.Color.WhiteSmoke
        Me.RecentPurchasesTab.Controls.Add(Me.GroupBox6)
        Me.RecentPurchasesTab.Location = New System.Drawing.Point(4, 24)
        Me.RecentPurchasesTab.Name = "TabRecentPurchases"
        Me.RecentPurchasesTab.Size = New System.Drawing.Size(920, 609)
        Me.RecentPurchasesTab.TabIndex = 5
        Me.RecentPurchasesTab.Text = "Recent Purchases"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.ImageLoadingPurch)
        Me.GroupBox6.Controls.Add(Me.ImageNoPurchaseRecords)
        Me.GroupBox6.Controls.Add(Me.DataGridViewPurchases)
        Me.GroupBox6.Location = New System.Drawing.Point(18, 24)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(885, 582)
        Me.GroupBox6.TabIndex = 26
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Recent 10 Purchases"
        '
        'ImageLoadingPurch
        '
        Me.ImageLoadingPurch.Image = ImageResources.IconLoading
        Me.ImageLoadingPurch.Location = New System.Drawing.Point(417, 266)
        Me.ImageLoadingPurch.Name = "ImageLoadingPurch"
        Me.ImageLoadingPurch.Size = New System.Drawing.Size(50, 50)
        Me.ImageLoadingPurch.TabIndex = 149
        Me.ImageLoadingPurch.TabStop = False
        Me.ImageLoadingPurch.Visible = False
        '
        'ImageNoPurchaseRecords
        '
        Me.ImageNoPurchaseRecords.Image = ImageResources.IconNoResult
        Me.ImageNoPurchaseRecords.Location = New System.Drawing.Point(354, 236)
        Me.ImageNoPurchaseRecords.Name = "ImageNoPurchaseRecords"
        Me.ImageNoPurchaseRecords.Size = New System.Drawing.Size(176, 110)
        Me.ImageNoPurchaseRecords.TabIndex = 148
        Me.ImageNoPurchaseRecords.TabStop = False
        '
        'DataGridViewPurchases
        '
        Me.DataGridViewPurchases.AllowUserToAddRows = False
        Me.DataGridViewPurchases.AllowUserToDeleteRows = False
        Me.DataGridViewPurchases.AllowUserToResizeColumns = False
        Me.DataGridViewPurchases.AllowUserToResizeRows = False
        DataGridViewCellStyle139.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.DataGridViewPurchases.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle139
        Me.DataGridViewPurchases.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridViewPurchases.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.DataGridViewPurchases.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridViewPurchases.CausesValidation = False
        Me.DataGridViewPurchases.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        Me.DataGridViewPurchases.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle140.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle140.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle140.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle140.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle140.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle140.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle140.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle140.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewPurchases.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle140
        Me.DataGridViewPurchases.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewPurchases.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SerialNo, Me.PurchaseId, Me.PBillNo, Me.PurchaseDate, Me.SubTotal, Me.Cgst, Me.Sgst, Me.Igst, Me.Shipping, Me.RoundOff, Me.TotalAmt, Me.Remarks})
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewPurchases.DefaultCellStyle = DataGridViewCellStyle11
        Me.DataGridViewPurchases.EnableHeadersVisualStyles = False
        Me.DataGridViewPurchases.Location = New System.Drawing.Point(6, 22)
        Me.DataGridViewPurchases.Name = "DataGridViewPurchases"
        Me.DataGridViewPurchases.ReadOnly = True
        Me.DataGridViewPurchases.RowHeadersVisible = False
        Me.DataGridViewPurchases.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DataGridViewPurchases.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridViewPurchases.ShowCellErrors = False
        Me.DataGridViewPurchases.ShowCellToolTips = False
        Me.DataGridViewPurchases.ShowEditingIcon = False
        Me.DataGridViewPurchases.ShowRowErrors = False
        Me.DataGridViewPurchases.Size = New System.Drawing.Size(873, 554)
        Me.DataGridViewPurchases.TabIndex = 2
        Me.DataGridViewPurchases.TabStop = False
        '
        'SerialNo
        '
        Me.SerialNo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SerialNo.FillWeight = 50.0!
        Me.SerialNo.HeaderText = "S. No."
        Me.SerialNo.Name = "SerialNo"
        Me.SerialNo.ReadOnly = True
        Me.SerialNo.Width = 65
        '
        'PurchaseId
        '
        Me.PurchaseId.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.PurchaseId.DataPropertyName = "PurchaseId"
        Me.PurchaseId.HeaderText = "Purchase Id"
        Me.PurchaseId.Name = "PurchaseId"
        Me.PurchaseId.ReadOnly = True
        '
        'PBillNo
        '
        Me.PBillNo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.PBillNo.DataPropertyName = "PBillNo"
        Me.PBillNo.HeaderText = "Purch. Bill No."
        Me.PBillNo.Name = "PBillNo"
        Me.PBillNo.ReadOnly = True
        Me.PBillNo.Width = 125
        '
        'PurchaseDate
        '
        Me.PurchaseDate.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.PurchaseDate.DataPropertyName = "PurchaseDate"
        DataGridViewCellStyle141.Format = "dd-MMM-yyyy"
        Me.PurchaseDate.DefaultCellStyle = DataGridViewCellStyle141
        Me.PurchaseDate.HeaderText = "Purchase Date"
        Me.PurchaseDate.Name = "PurchaseDate"
        Me.PurchaseDate.ReadOnly = True
        Me.PurchaseDate.Width = 125
        '
        'SubTotal
        '
        Me.SubTotal.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SubTotal.DataPropertyName = "SubTotal"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle12.Format = "C2"
        DataGridViewCellStyle12.NullValue = Nothing
        Me.SubTotal.DefaultCellStyle = DataGridViewCellStyle12
        Me.SubTotal.HeaderText = "SubTotal"
        Me.SubTotal.Name = "SubTotal"
        Me.SubTotal.ReadOnly = True
        '
        'Cgst
        '
        Me.Cgst.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Cgst.DataPropertyName = "CGST"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle13.Format = "C2"
        DataGridViewCellStyle13.NullValue = Nothing
        Me.Cgst.DefaultCellStyle = DataGridViewCellStyle13
        Me.Cgst.HeaderText = "CGST"
        Me.Cgst.Name = "CGST"
        Me.Cgst.ReadOnly = True
        '
        'Sgst
        '
        Me.Sgst.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Sgst.DataPropertyName = "SGST"
        DataGridViewCellStyle143.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle143.Format = "C2"
        Me.Sgst.DefaultCellStyle = DataGridViewCellStyle143
        Me.Sgst.HeaderText = "SGST"
        Me.Sgst.Name = "SGST"
        Me.Sgst.ReadOnly = True
        '
        'Igst
        '
        Me.Igst.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Igst.DataPropertyName = "IGST"
        DataGridViewCellStyle142.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle142.Format = "C2"
        Me.Igst.DefaultCellStyle = DataGridViewCellStyle142
        Me.Igst.HeaderText = "IGST"
        Me.Igst.Name = "IGST"
        Me.Igst.ReadOnly = True
        '
        'Shipping
        '
        Me.Shipping.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Shipping.DataPropertyName = "ShippingAmt"
        DataGridViewCellStyle133.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle133.Format = "C2"
        Me.Shipping.DefaultCellStyle = DataGridViewCellStyle133
        Me.Shipping.HeaderText = "Shipping Amt"
        Me.Shipping.Name = "Shipping"
        Me.Shipping.ReadOnly = True
        Me.Shipping.Width = 125
        '
        'RoundOff
        '
        Me.RoundOff.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.RoundOff.DataPropertyName = "RoundOff"
        DataGridViewCellStyle134.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle134.Format = "C2"
        Me.RoundOff.DefaultCellStyle = DataGridViewCellStyle134
        Me.RoundOff.HeaderText = "Round Off"
        Me.RoundOff.Name = "RoundOff"
        Me.RoundOff.ReadOnly = True
        '
        'TotalAmt
        '
        Me.TotalAmt.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.TotalAmt.DataPropertyName = "TotalAmount"
        DataGridViewCellStyle135.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle135.Format = "C2"
        Me.TotalAmt.DefaultCellStyle = DataGridViewCellStyle135
        Me.TotalAmt.HeaderText = "Total Amt"
        Me.TotalAmt.Name = "TotalAmt"
        Me.TotalAmt.ReadOnly = True
        '
        'Remarks
        '
        Me.Remarks.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Remarks.DataPropertyName = "Remarks"
        DataGridViewCellStyle136.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Remarks.DefaultCellStyle = DataGridViewCellStyle136
        Me.Remarks.HeaderText = "Remarks"
        Me.Remarks.Name = "Remarks"
        Me.Remarks.ReadOnly = True
        Me.Remarks.Width = 300
        '
        'AccountStatusLabel
        '
        Me.AccountStatusLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.AccountStatusLabel.ForeColor = System.Drawing.Color.Red
        Me.AccountStatusLabel.Location = New System.Drawing.Point(15, 52)
        Me.AccountStatusLabel.Name = "lblacstatus"
        Me.AccountStatusLabel.Size = New System.Drawing.Size(100, 15)
        Me.AccountStatusLabel.TabIndex = 146
        Me.AccountStatusLabel.Text = "---"
        Me.AccountStatusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'AccountSummaryLabel
        '
        Me.AccountSummaryLabel.AutoSize = True
        Me.AccountSummaryLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.AccountSummaryLabel.Location = New System.Drawing.Point(21, 27)
        Me.AccountSummaryLabel.Name = "Label40"
        Me.AccountSummaryLabel.Size = New System.Drawing.Size(87, 15)
        Me.AccountSummaryLabel.TabIndex = 145
        Me.AccountSummaryLabel.Text = "Account Status"
        '
        'SupplierBalanceLabel
        '
        Me.SupplierBalanceLabel.AutoSize = True
        Me.SupplierBalanceLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.SupplierBalanceLabel.Location = New System.Drawing.Point(16, 102)
        Me.SupplierBalanceLabel.Name = "lblsuppacbal"
        Me.SupplierBalanceLabel.Size = New System.Drawing.Size(96, 15)
        Me.SupplierBalanceLabel.TabIndex = 143
        Me.SupplierBalanceLabel.Text = "Account Balance"
        '
        'AccountBalanceLabel
        '
        Me.AccountBalanceLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.AccountBalanceLabel.ForeColor = System.Drawing.Color.Green
        Me.AccountBalanceLabel.Location = New System.Drawing.Point(15, 127)
        Me.AccountBalanceLabel.Name = "lblacbalance"
        Me.AccountBalanceLabel.Size = New System.Drawing.Size(100, 15)
        Me.AccountBalanceLabel.TabIndex = 144
        Me.AccountBalanceLabel.Text = "---"
        Me.AccountBalanceLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'AccountsLoader
        '
        Me.AccountsLoader.WorkerSupportsCancellation = True
        '
        'BackgroundLoadPurchases
        '
        Me.BackgroundLoadPurchases.WorkerSupportsCancellation = True
        '
        'ReminderButton
        '
        Me.ReminderButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ReminderButton.Image = ImageResources.IconNotifications40
        Me.ReminderButton.Location = New System.Drawing.Point(43, 300)
        Me.ReminderButton.Name = "btnreminder"
        Me.ReminderButton.Size = New System.Drawing.Size(40, 40)
        Me.ReminderButton.TabIndex = 142
        Me.ReminderButton.TabStop = False
        Me.ToolTip1.SetToolTip(Me.ReminderButton, "Set Reminder")
        '
        'DeleteButton
        '
        Me.DeleteButton.BackColor = System.Drawing.Color.Red
        Me.DeleteButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DeleteButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.DeleteButton.ForeColor = System.Drawing.Color.White
        Me.DeleteButton.Image = ImageResources.IconDeleteBio24
        Me.DeleteButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.DeleteButton.Location = New System.Drawing.Point(10, 614)
        Me.DeleteButton.Name = "btndelete"
        Me.DeleteButton.Size = New System.Drawing.Size(110, 35)
        Me.DeleteButton.TabIndex = 8
        Me.DeleteButton.Text = "Delete A/c"
        Me.DeleteButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.DeleteButton.UseVisualStyleBackColor = False
        '
        'ToolTip1
        '
        Me.ToolTip1.ShowAlways = True
        '
        'AccountsForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1068, 661)
        Me.Controls.Add(Me.AccountStatusLabel)
        Me.Controls.Add(Me.AccountSummaryLabel)
        Me.Controls.Add(Me.SupplierBalanceLabel)
        Me.Controls.Add(Me.AccountBalanceLabel)
        Me.Controls.Add(Me.ReminderButton)
        Me.Controls.Add(Me.MainTabControl)
        Me.Controls.Add(Me.DeleteButton)
        Me.Controls.Add(Me.DisableButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmsupplierdashboard"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Supplier Information"
        Me.MainTabControl.ResumeLayout(False)
        Me.ProfileTab.ResumeLayout(False)
        Me.ProfileTab.PerformLayout()
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox15.PerformLayout()
        Me.GroupBox26.ResumeLayout(False)
        Me.GroupBox26.PerformLayout()
        Me.BasicDetailsGroup.ResumeLayout(False)
        Me.BasicDetailsGroup.PerformLayout()
        Me.BalanceGroup.ResumeLayout(False)
        Me.BalanceGroup.PerformLayout()
        CType(Me.GstStateErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContactGroup.ResumeLayout(False)
        Me.ContactGroup.PerformLayout()
        CType(Me.ContactNumberErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.AddressGroup.ResumeLayout(False)
        Me.AddressGroup.PerformLayout()
        CType(Me.ErrorState, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorCity, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NameErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ProfileGroup.ResumeLayout(False)
        Me.AccountsTab.ResumeLayout(False)
        Me.AccountsGroup.ResumeLayout(False)
        CType(Me.ImageLoadingAc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AccountsDataGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PaymentHistoryTab.ResumeLayout(False)
        Me.PaymentHistoryTab.PerformLayout()
        CType(Me.ImageLoadingPayHis, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageNoPayHisRecords, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PaymentHistoryGroup.ResumeLayout(False)
        CType(Me.PaymentHistoryDataGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RecentPurchasesTab.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        CType(Me.ImageLoadingPurch, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageNoPurchaseRecords, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridViewPurchases, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReminderButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Private _components As System.ComponentModel.IContainer
    Friend WithEvents DisableButton As System.Windows.Forms.Button
    Friend WithEvents MainTabControl As System.Windows.Forms.TabControl
    Friend WithEvents ProfileTab As System.Windows.Forms.TabPage
    Friend WithEvents LblStatus As System.Windows.Forms.Label
    Friend WithEvents GroupBox15 As System.Windows.Forms.GroupBox
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents TxtRemarks As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox26 As System.Windows.Forms.GroupBox
    Friend WithEvents TxtIfsc As System.Windows.Forms.TextBox
    Friend WithEvents Label85 As System.Windows.Forms.Label
    Friend WithEvents CmbBank As System.Windows.Forms.ComboBox
    Friend WithEvents TxtBankAc As System.Windows.Forms.TextBox
    Friend WithEvents Label83 As System.Windows.Forms.Label
    Friend WithEvents Label84 As System.Windows.Forms.Label
    Friend WithEvents Label88 As System.Windows.Forms.Label
    Friend WithEvents BasicDetailsGroup As System.Windows.Forms.GroupBox
    Friend WithEvents SignLabel As System.Windows.Forms.Label
    Friend WithEvents CreditRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents DebitRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents OpeningBalanceTextBox As System.Windows.Forms.TextBox
    Friend WithEvents OpeningBalanceCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents OpeningBalanceNoteLabel As System.Windows.Forms.Label
    Friend WithEvents BalanceGroup As System.Windows.Forms.GroupBox
    Friend WithEvents PanCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents PanTextBox As System.Windows.Forms.TextBox
    Friend WithEvents TaxStateComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents GstStateErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents GstinTextBox As System.Windows.Forms.TextBox
    Friend WithEvents GstinCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents TaxStateLabel As System.Windows.Forms.Label
    Friend WithEvents TaxDetailsLabel As System.Windows.Forms.Label
    Friend WithEvents ContactGroup As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ContactPersonTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ContactNumberTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ContactNumberErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents ContactPersonLabel As System.Windows.Forms.Label
    Friend WithEvents ContactNumberLabel As System.Windows.Forms.Label
    Friend WithEvents AddressGroup As System.Windows.Forms.GroupBox
    Friend WithEvents TxtPhone As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents ErrorState As System.Windows.Forms.PictureBox
    Friend WithEvents ErrorCity As System.Windows.Forms.PictureBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents StateComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents EmailTextBox As System.Windows.Forms.TextBox
    Friend WithEvents EmailLabel As System.Windows.Forms.Label
    Friend WithEvents CountryTextBox As System.Windows.Forms.TextBox
    Friend WithEvents CompanyLabel As System.Windows.Forms.Label
    Friend WithEvents CompanyNameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents PinTextBox As System.Windows.Forms.TextBox
    Friend WithEvents PinLabel As System.Windows.Forms.Label
    Friend WithEvents CountryLabel As System.Windows.Forms.Label
    Friend WithEvents CityTextBox As System.Windows.Forms.TextBox
    Friend WithEvents CityLabel As System.Windows.Forms.Label
    Friend WithEvents NameErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents NameLabel As System.Windows.Forms.Label
    Friend WithEvents AddressTextBox As System.Windows.Forms.TextBox
    Friend WithEvents AddressLabel As System.Windows.Forms.Label
    Friend WithEvents StateLabel As System.Windows.Forms.Label
    Friend WithEvents ProfileGroup As System.Windows.Forms.GroupBox
    Friend WithEvents SaveButton As System.Windows.Forms.Button
    Friend WithEvents AccountsTab As System.Windows.Forms.TabPage
    Friend WithEvents AccountsGroup As System.Windows.Forms.GroupBox
    Friend WithEvents ImageLoadingAc As System.Windows.Forms.PictureBox
    Friend WithEvents NoRecordsImage As System.Windows.Forms.PictureBox
    Friend WithEvents AccountsDataGrid As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Description As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Cr As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Dr As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Balance As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AdjustmentsButton As System.Windows.Forms.Button
    Friend WithEvents PaymentButton As System.Windows.Forms.Button
    Friend WithEvents PaymentHistoryTab As System.Windows.Forms.TabPage
    Friend WithEvents AccountStatusLabel As System.Windows.Forms.Label
    Friend WithEvents ImageLoadingPayHis As System.Windows.Forms.PictureBox
    Friend WithEvents ImageNoPayHisRecords As System.Windows.Forms.PictureBox
    Friend WithEvents PaymentSearchButton As System.Windows.Forms.Button
    Friend WithEvents PaymentToDatePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents PaymentToLabel As System.Windows.Forms.Label
    Friend WithEvents PaymentFromLabel As System.Windows.Forms.Label
    Friend WithEvents PaymentFromDatePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents PaymentHistoryGroup As System.Windows.Forms.GroupBox
    Friend WithEvents PaymentHistoryDataGrid As System.Windows.Forms.DataGridView
    Friend WithEvents TranDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Amount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RecentPurchasesTab As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents ImageLoadingPurch As System.Windows.Forms.PictureBox
    Friend WithEvents ImageNoPurchaseRecords As System.Windows.Forms.PictureBox
    Friend WithEvents DataGridViewPurchases As System.Windows.Forms.DataGridView
    Friend WithEvents SerialNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PurchaseId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PBillNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PurchaseDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SubTotal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Cgst As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Sgst As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Igst As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Shipping As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RoundOff As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TotalAmt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Remarks As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AccountSummaryLabel As System.Windows.Forms.Label
    Friend WithEvents SupplierBalanceLabel As System.Windows.Forms.Label
    Friend WithEvents AccountBalanceLabel As System.Windows.Forms.Label
    Friend WithEvents AccountsLoader As System.ComponentModel.BackgroundWorker
    Friend WithEvents BackgroundLoadPurchases As System.ComponentModel.BackgroundWorker
    Friend WithEvents ReminderButton As PictureBox
    Friend WithEvents DeleteButton As Button
    Friend WithEvents ToolTip1 As ToolTip
End Class
