<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LicensePaymentForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LicensePaymentForm))
        Me.LicenseeDetailsGroup = New System.Windows.Forms.GroupBox()
        Me.PartnerCodeLabel = New System.Windows.Forms.Label()
        Me.PartnerCodeBox = New System.Windows.Forms.TextBox()
        Me.GstinLabel = New System.Windows.Forms.Label()
        Me.GstinBox = New System.Windows.Forms.TextBox()
        Me.EmailError = New System.Windows.Forms.PictureBox()
        Me.CityError = New System.Windows.Forms.PictureBox()
        Me.CityRequiredMark = New System.Windows.Forms.Label()
        Me.EmailRequiredMark = New System.Windows.Forms.Label()
        Me.StateRequiredMark = New System.Windows.Forms.Label()
        Me.StateError = New System.Windows.Forms.PictureBox()
        Me.StateBox = New System.Windows.Forms.ComboBox()
        Me.CountryBox = New System.Windows.Forms.TextBox()
        Me.CountryLabel = New System.Windows.Forms.Label()
        Me.PinCodeBox = New System.Windows.Forms.TextBox()
        Me.PinCodeLabel = New System.Windows.Forms.Label()
        Me.StateLabel = New System.Windows.Forms.Label()
        Me.CityBox = New System.Windows.Forms.TextBox()
        Me.CityLabel = New System.Windows.Forms.Label()
        Me.MobileError = New System.Windows.Forms.PictureBox()
        Me.AddressError = New System.Windows.Forms.PictureBox()
        Me.NameError = New System.Windows.Forms.PictureBox()
        Me.MobileRequiredMark = New System.Windows.Forms.Label()
        Me.AddressRequiredMark = New System.Windows.Forms.Label()
        Me.NameRequiredMark = New System.Windows.Forms.Label()
        Me.MobileLabel = New System.Windows.Forms.Label()
        Me.MobileBox = New System.Windows.Forms.TextBox()
        Me.EmailBox = New System.Windows.Forms.TextBox()
        Me.AddressBox = New System.Windows.Forms.TextBox()
        Me.NameBox = New System.Windows.Forms.TextBox()
        Me.EmailLabel = New System.Windows.Forms.Label()
        Me.AddressLabel = New System.Windows.Forms.Label()
        Me.NameLabel = New System.Windows.Forms.Label()
        Me.NoteLabel = New System.Windows.Forms.Label()
        Me.PaymentIntroLabel = New System.Windows.Forms.Label()
        Me.BankTransferHeading = New System.Windows.Forms.Label()
        Me.AccountNameLabel = New System.Windows.Forms.Label()
        Me.AccountNumberLabel = New System.Windows.Forms.Label()
        Me.IfscLabel = New System.Windows.Forms.Label()
        Me.PaytmLabel = New System.Windows.Forms.Label()
        Me.MobileWalletHeading = New System.Windows.Forms.Label()
        Me.PhonePeLabel = New System.Windows.Forms.Label()
        Me.GooglePayLabel = New System.Windows.Forms.Label()
        Me.UpiLabel = New System.Windows.Forms.Label()
        Me.GatewayHeading = New System.Windows.Forms.Label()
        Me.LifetimeSubscriptionLink = New System.Windows.Forms.LinkLabel()
        Me.BankNameLabel = New System.Windows.Forms.Label()
        Me.UpiScanHeading = New System.Windows.Forms.Label()
        Me.UpiQrCode = New System.Windows.Forms.PictureBox()
        Me.UpiScanIcon = New System.Windows.Forms.PictureBox()
        Me.GatewayIcon = New System.Windows.Forms.PictureBox()
        Me.WalletIcon = New System.Windows.Forms.PictureBox()
        Me.BankIcon = New System.Windows.Forms.PictureBox()
        Me.SubmitButton = New System.Windows.Forms.Button()
        Me.LicenseeDetailsGroup.SuspendLayout()
        CType(Me.EmailError, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CityError, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StateError, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MobileError, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AddressError, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NameError, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UpiQrCode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UpiScanIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GatewayIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WalletIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BankIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LicenseeDetailsGroup
        '
        Me.LicenseeDetailsGroup.Controls.Add(Me.PartnerCodeLabel)
        Me.LicenseeDetailsGroup.Controls.Add(Me.PartnerCodeBox)
        Me.LicenseeDetailsGroup.Controls.Add(Me.GstinLabel)
        Me.LicenseeDetailsGroup.Controls.Add(Me.GstinBox)
        Me.LicenseeDetailsGroup.Controls.Add(Me.EmailError)
        Me.LicenseeDetailsGroup.Controls.Add(Me.CityError)
        Me.LicenseeDetailsGroup.Controls.Add(Me.CityRequiredMark)
        Me.LicenseeDetailsGroup.Controls.Add(Me.EmailRequiredMark)
        Me.LicenseeDetailsGroup.Controls.Add(Me.StateRequiredMark)
        Me.LicenseeDetailsGroup.Controls.Add(Me.StateError)
        Me.LicenseeDetailsGroup.Controls.Add(Me.StateBox)
        Me.LicenseeDetailsGroup.Controls.Add(Me.CountryBox)
        Me.LicenseeDetailsGroup.Controls.Add(Me.CountryLabel)
        Me.LicenseeDetailsGroup.Controls.Add(Me.PinCodeBox)
        Me.LicenseeDetailsGroup.Controls.Add(Me.PinCodeLabel)
        Me.LicenseeDetailsGroup.Controls.Add(Me.StateLabel)
        Me.LicenseeDetailsGroup.Controls.Add(Me.CityBox)
        Me.LicenseeDetailsGroup.Controls.Add(Me.CityLabel)
        Me.LicenseeDetailsGroup.Controls.Add(Me.MobileError)
        Me.LicenseeDetailsGroup.Controls.Add(Me.AddressError)
        Me.LicenseeDetailsGroup.Controls.Add(Me.NameError)
        Me.LicenseeDetailsGroup.Controls.Add(Me.MobileRequiredMark)
        Me.LicenseeDetailsGroup.Controls.Add(Me.AddressRequiredMark)
        Me.LicenseeDetailsGroup.Controls.Add(Me.NameRequiredMark)
        Me.LicenseeDetailsGroup.Controls.Add(Me.MobileLabel)
        Me.LicenseeDetailsGroup.Controls.Add(Me.MobileBox)
        Me.LicenseeDetailsGroup.Controls.Add(Me.EmailBox)
        Me.LicenseeDetailsGroup.Controls.Add(Me.AddressBox)
        Me.LicenseeDetailsGroup.Controls.Add(Me.NameBox)
        Me.LicenseeDetailsGroup.Controls.Add(Me.EmailLabel)
        Me.LicenseeDetailsGroup.Controls.Add(Me.AddressLabel)
        Me.LicenseeDetailsGroup.Controls.Add(Me.NameLabel)
        Me.LicenseeDetailsGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.LicenseeDetailsGroup.Location = New System.Drawing.Point(342, 543)
        Me.LicenseeDetailsGroup.Name = "GroupBox8"
        Me.LicenseeDetailsGroup.Size = New System.Drawing.Size(432, 30)
        Me.LicenseeDetailsGroup.TabIndex = 123
        Me.LicenseeDetailsGroup.TabStop = False
        Me.LicenseeDetailsGroup.Text = "Licensee Details"
        Me.LicenseeDetailsGroup.Visible = False
        '
        'PartnerCodeLabel
        '
        Me.PartnerCodeLabel.AutoSize = True
        Me.PartnerCodeLabel.Location = New System.Drawing.Point(23, 409)
        Me.PartnerCodeLabel.Name = "Label13"
        Me.PartnerCodeLabel.Size = New System.Drawing.Size(118, 15)
        Me.PartnerCodeLabel.TabIndex = 171
        Me.PartnerCodeLabel.Text = "Partner Code (If Any)"
        '
        'PartnerCodeBox
        '
        Me.PartnerCodeBox.Location = New System.Drawing.Point(153, 406)
        Me.PartnerCodeBox.MaxLength = 10
        Me.PartnerCodeBox.Name = "txtcode"
        Me.PartnerCodeBox.Size = New System.Drawing.Size(244, 23)
        Me.PartnerCodeBox.TabIndex = 12
        '
        'GstinLabel
        '
        Me.GstinLabel.AutoSize = True
        Me.GstinLabel.Location = New System.Drawing.Point(23, 370)
        Me.GstinLabel.Name = "Label12"
        Me.GstinLabel.Size = New System.Drawing.Size(81, 15)
        Me.GstinLabel.TabIndex = 169
        Me.GstinLabel.Text = "GSTIN (If Any)"
        '
        'GstinBox
        '
        Me.GstinBox.Location = New System.Drawing.Point(153, 367)
        Me.GstinBox.MaxLength = 20
        Me.GstinBox.Name = "txtgstin"
        Me.GstinBox.Size = New System.Drawing.Size(244, 23)
        Me.GstinBox.TabIndex = 11
        '
        'EmailError
        '
        Me.EmailError.Image = ImageResources.IconError24
        Me.EmailError.Location = New System.Drawing.Point(403, 288)
        Me.EmailError.Name = "ErrorEmail"
        Me.EmailError.Size = New System.Drawing.Size(24, 24)
        Me.EmailError.TabIndex = 167
        Me.EmailError.TabStop = False
        Me.EmailError.Visible = False
        '
        'CityError
        '
        Me.CityError.Image = ImageResources.IconError24
        Me.CityError.Location = New System.Drawing.Point(403, 132)
        Me.CityError.Name = "ErrorCity"
        Me.CityError.Size = New System.Drawing.Size(24, 24)
        Me.CityError.TabIndex = 166
        Me.CityError.TabStop = False
        Me.CityError.Visible = False
        '
        'CityRequiredMark
        '
        Me.CityRequiredMark.AutoSize = True
        Me.CityRequiredMark.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CityRequiredMark.ForeColor = System.Drawing.Color.Red
        Me.CityRequiredMark.Location = New System.Drawing.Point(47, 133)
        Me.CityRequiredMark.Name = "Label11"
        Me.CityRequiredMark.Size = New System.Drawing.Size(12, 15)
        Me.CityRequiredMark.TabIndex = 165
        Me.CityRequiredMark.Text = "*"
        '
        'EmailRequiredMark
        '
        Me.EmailRequiredMark.AutoSize = True
        Me.EmailRequiredMark.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EmailRequiredMark.ForeColor = System.Drawing.Color.Red
        Me.EmailRequiredMark.Location = New System.Drawing.Point(68, 289)
        Me.EmailRequiredMark.Name = "Label8"
        Me.EmailRequiredMark.Size = New System.Drawing.Size(12, 15)
        Me.EmailRequiredMark.TabIndex = 164
        Me.EmailRequiredMark.Text = "*"
        '
        'StateRequiredMark
        '
        Me.StateRequiredMark.AutoSize = True
        Me.StateRequiredMark.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StateRequiredMark.ForeColor = System.Drawing.Color.Red
        Me.StateRequiredMark.Location = New System.Drawing.Point(52, 172)
        Me.StateRequiredMark.Name = "Label24"
        Me.StateRequiredMark.Size = New System.Drawing.Size(12, 15)
        Me.StateRequiredMark.TabIndex = 161
        Me.StateRequiredMark.Text = "*"
        '
        'StateError
        '
        Me.StateError.Image = ImageResources.IconError24
        Me.StateError.Location = New System.Drawing.Point(403, 171)
        Me.StateError.Name = "ErrorState"
        Me.StateError.Size = New System.Drawing.Size(24, 24)
        Me.StateError.TabIndex = 160
        Me.StateError.TabStop = False
        Me.StateError.Visible = False
        '
        'StateBox
        '
        Me.StateBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.StateBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.StateBox.FormattingEnabled = True
        Me.StateBox.Items.AddRange(New Object() {"Andaman and Nicobar", "Andhra Pradesh", "Arunachal Pradesh", "Assam", "Bihar", "Chandigarh", "Chhattisgarh", "Dadra and Nagar Haveli", "Daman and Diu", "Delhi", "Goa", "Gujarat", "Haryana", "Himachal Pradesh", "Jammu and Kashmir", "Jharkhand", "Karnataka", "Kerala", "Lakshadweep", "Madhya Pradesh", "Maharashtra", "Manipur", "Meghalaya", "Mizoram", "Nagaland", "Odisha", "Puducherry", "Punjab", "Rajasthan", "Sikkim", "Tamil Nadu", "Telangana", "Tripura", "Uttar Pradesh", "Uttarakhand", "West Bengal"})
        Me.StateBox.Location = New System.Drawing.Point(153, 172)
        Me.StateBox.MaxLength = 50
        Me.StateBox.Name = "cmbstate"
        Me.StateBox.Size = New System.Drawing.Size(244, 23)
        Me.StateBox.TabIndex = 5
        '
        'CountryBox
        '
        Me.CountryBox.Location = New System.Drawing.Point(153, 250)
        Me.CountryBox.MaxLength = 50
        Me.CountryBox.Name = "txtcountry"
        Me.CountryBox.Size = New System.Drawing.Size(244, 23)
        Me.CountryBox.TabIndex = 7
        Me.CountryBox.Text = "India"
        '
        'CountryLabel
        '
        Me.CountryLabel.AutoSize = True
        Me.CountryLabel.Location = New System.Drawing.Point(23, 253)
        Me.CountryLabel.Name = "Label7"
        Me.CountryLabel.Size = New System.Drawing.Size(50, 15)
        Me.CountryLabel.TabIndex = 158
        Me.CountryLabel.Text = "Country"
        '
        'PinCodeBox
        '
        Me.PinCodeBox.Location = New System.Drawing.Point(153, 211)
        Me.PinCodeBox.MaxLength = 6
        Me.PinCodeBox.Name = "txtpincode"
        Me.PinCodeBox.Size = New System.Drawing.Size(244, 23)
        Me.PinCodeBox.TabIndex = 6
        '
        'PinCodeLabel
        '
        Me.PinCodeLabel.AutoSize = True
        Me.PinCodeLabel.Location = New System.Drawing.Point(23, 214)
        Me.PinCodeLabel.Name = "Label5"
        Me.PinCodeLabel.Size = New System.Drawing.Size(57, 15)
        Me.PinCodeLabel.TabIndex = 156
        Me.PinCodeLabel.Text = "PIN Code"
        '
        'StateLabel
        '
        Me.StateLabel.AutoSize = True
        Me.StateLabel.Location = New System.Drawing.Point(23, 175)
        Me.StateLabel.Name = "Label4"
        Me.StateLabel.Size = New System.Drawing.Size(33, 15)
        Me.StateLabel.TabIndex = 154
        Me.StateLabel.Text = "State"
        '
        'CityBox
        '
        Me.CityBox.Location = New System.Drawing.Point(153, 133)
        Me.CityBox.MaxLength = 50
        Me.CityBox.Name = "txtcity"
        Me.CityBox.Size = New System.Drawing.Size(244, 23)
        Me.CityBox.TabIndex = 4
        '
        'CityLabel
        '
        Me.CityLabel.AutoSize = True
        Me.CityLabel.Location = New System.Drawing.Point(23, 136)
        Me.CityLabel.Name = "Label1"
        Me.CityLabel.Size = New System.Drawing.Size(28, 15)
        Me.CityLabel.TabIndex = 152
        Me.CityLabel.Text = "City"
        '
        'MobileError
        '
        Me.MobileError.Image = ImageResources.IconError24
        Me.MobileError.Location = New System.Drawing.Point(403, 327)
        Me.MobileError.Name = "ErrorMobile"
        Me.MobileError.Size = New System.Drawing.Size(24, 24)
        Me.MobileError.TabIndex = 150
        Me.MobileError.TabStop = False
        Me.MobileError.Visible = False
        '
        'AddressError
        '
        Me.AddressError.Image = ImageResources.IconError24
        Me.AddressError.Location = New System.Drawing.Point(403, 66)
        Me.AddressError.Name = "ErrorAddress"
        Me.AddressError.Size = New System.Drawing.Size(24, 24)
        Me.AddressError.TabIndex = 149
        Me.AddressError.TabStop = False
        Me.AddressError.Visible = False
        '
        'NameError
        '
        Me.NameError.Image = ImageResources.IconError24
        Me.NameError.Location = New System.Drawing.Point(403, 27)
        Me.NameError.Name = "ErrorName"
        Me.NameError.Size = New System.Drawing.Size(24, 24)
        Me.NameError.TabIndex = 148
        Me.NameError.TabStop = False
        Me.NameError.Visible = False
        '
        'MobileRequiredMark
        '
        Me.MobileRequiredMark.AutoSize = True
        Me.MobileRequiredMark.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MobileRequiredMark.ForeColor = System.Drawing.Color.Red
        Me.MobileRequiredMark.Location = New System.Drawing.Point(82, 327)
        Me.MobileRequiredMark.Name = "Label15"
        Me.MobileRequiredMark.Size = New System.Drawing.Size(12, 15)
        Me.MobileRequiredMark.TabIndex = 54
        Me.MobileRequiredMark.Text = "*"
        '
        'AddressRequiredMark
        '
        Me.AddressRequiredMark.AutoSize = True
        Me.AddressRequiredMark.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AddressRequiredMark.ForeColor = System.Drawing.Color.Red
        Me.AddressRequiredMark.Location = New System.Drawing.Point(68, 67)
        Me.AddressRequiredMark.Name = "Label14"
        Me.AddressRequiredMark.Size = New System.Drawing.Size(12, 15)
        Me.AddressRequiredMark.TabIndex = 53
        Me.AddressRequiredMark.Text = "*"
        '
        'NameRequiredMark
        '
        Me.NameRequiredMark.AutoSize = True
        Me.NameRequiredMark.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NameRequiredMark.ForeColor = System.Drawing.Color.Red
        Me.NameRequiredMark.Location = New System.Drawing.Point(58, 28)
        Me.NameRequiredMark.Name = "Label17"
        Me.NameRequiredMark.Size = New System.Drawing.Size(12, 15)
        Me.NameRequiredMark.TabIndex = 52
        Me.NameRequiredMark.Text = "*"
        '
        'MobileLabel
        '
        Me.MobileLabel.AutoSize = True
        Me.MobileLabel.Location = New System.Drawing.Point(23, 331)
        Me.MobileLabel.Name = "Label10"
        Me.MobileLabel.Size = New System.Drawing.Size(63, 15)
        Me.MobileLabel.TabIndex = 51
        Me.MobileLabel.Text = "Mobile No"
        '
        'MobileBox
        '
        Me.MobileBox.Location = New System.Drawing.Point(153, 328)
        Me.MobileBox.MaxLength = 10
        Me.MobileBox.Name = "txtcontact"
        Me.MobileBox.Size = New System.Drawing.Size(244, 23)
        Me.MobileBox.TabIndex = 10
        '
        'EmailBox
        '
        Me.EmailBox.Location = New System.Drawing.Point(153, 289)
        Me.EmailBox.MaxLength = 50
        Me.EmailBox.Name = "txtemail"
        Me.EmailBox.Size = New System.Drawing.Size(244, 23)
        Me.EmailBox.TabIndex = 8
        '
        'AddressBox
        '
        Me.AddressBox.Location = New System.Drawing.Point(153, 67)
        Me.AddressBox.MaxLength = 200
        Me.AddressBox.Multiline = True
        Me.AddressBox.Name = "txtaddress"
        Me.AddressBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.AddressBox.Size = New System.Drawing.Size(244, 50)
        Me.AddressBox.TabIndex = 3
        '
        'NameBox
        '
        Me.NameBox.Location = New System.Drawing.Point(153, 28)
        Me.NameBox.MaxLength = 50
        Me.NameBox.Name = "txtname"
        Me.NameBox.Size = New System.Drawing.Size(244, 23)
        Me.NameBox.TabIndex = 2
        '
        'EmailLabel
        '
        Me.EmailLabel.AutoSize = True
        Me.EmailLabel.Location = New System.Drawing.Point(22, 292)
        Me.EmailLabel.Name = "Label6"
        Me.EmailLabel.Size = New System.Drawing.Size(50, 15)
        Me.EmailLabel.TabIndex = 42
        Me.EmailLabel.Text = "Email ID"
        '
        'AddressLabel
        '
        Me.AddressLabel.AutoSize = True
        Me.AddressLabel.Location = New System.Drawing.Point(23, 70)
        Me.AddressLabel.Name = "Label3"
        Me.AddressLabel.Size = New System.Drawing.Size(49, 15)
        Me.AddressLabel.TabIndex = 39
        Me.AddressLabel.Text = "Address"
        '
        'NameLabel
        '
        Me.NameLabel.AutoSize = True
        Me.NameLabel.Location = New System.Drawing.Point(23, 31)
        Me.NameLabel.Name = "Label2"
        Me.NameLabel.Size = New System.Drawing.Size(39, 15)
        Me.NameLabel.TabIndex = 38
        Me.NameLabel.Text = "Name"
        '
        'NoteLabel
        '
        Me.NoteLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NoteLabel.Location = New System.Drawing.Point(22, 418)
        Me.NoteLabel.Name = "Label9"
        Me.NoteLabel.Size = New System.Drawing.Size(446, 63)
        Me.NoteLabel.TabIndex = 124
        Me.NoteLabel.Text = "To activate full license, please register first and complete purchase process onl" & _
    "ine. After completing the purchase, you will receive license keys by e-mail."
        '
        'PaymentIntroLabel
        '
        Me.PaymentIntroLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PaymentIntroLabel.Location = New System.Drawing.Point(12, 9)
        Me.PaymentIntroLabel.Name = "Label16"
        Me.PaymentIntroLabel.Size = New System.Drawing.Size(686, 21)
        Me.PaymentIntroLabel.TabIndex = 126
        Me.PaymentIntroLabel.Text = "You may purchase full version license using any of the payment methods mentioned " & _
    "below (for Indian version only):"
        '
        'BankTransferHeading
        '
        Me.BankTransferHeading.AutoSize = True
        Me.BankTransferHeading.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BankTransferHeading.Location = New System.Drawing.Point(53, 55)
        Me.BankTransferHeading.Name = "Label18"
        Me.BankTransferHeading.Size = New System.Drawing.Size(167, 21)
        Me.BankTransferHeading.TabIndex = 127
        Me.BankTransferHeading.Text = "Bank Transfer / NEFT"
        '
        'AccountNameLabel
        '
        Me.AccountNameLabel.AutoSize = True
        Me.AccountNameLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AccountNameLabel.Location = New System.Drawing.Point(54, 106)
        Me.AccountNameLabel.Name = "Label19"
        Me.AccountNameLabel.Size = New System.Drawing.Size(258, 17)
        Me.AccountNameLabel.TabIndex = 129
        Me.AccountNameLabel.Text = "A/c Name : Sample Traders (P) Limited"
        '
        'AccountNumberLabel
        '
        Me.AccountNumberLabel.AutoSize = True
        Me.AccountNumberLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AccountNumberLabel.Location = New System.Drawing.Point(54, 128)
        Me.AccountNumberLabel.Name = "Label20"
        Me.AccountNumberLabel.Size = New System.Drawing.Size(168, 17)
        Me.AccountNumberLabel.TabIndex = 130
        Me.AccountNumberLabel.Text = "A/c No. : 123456789012345"
        '
        'IfscLabel
        '
        Me.IfscLabel.AutoSize = True
        Me.IfscLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IfscLabel.Location = New System.Drawing.Point(54, 150)
        Me.IfscLabel.Name = "Label21"
        Me.IfscLabel.Size = New System.Drawing.Size(153, 17)
        Me.IfscLabel.TabIndex = 131
        Me.IfscLabel.Text = "IFSC Code : UTIB0000000"
        '
        'PaytmLabel
        '
        Me.PaytmLabel.AutoSize = True
        Me.PaytmLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PaytmLabel.Location = New System.Drawing.Point(513, 84)
        Me.PaytmLabel.Name = "Label22"
        Me.PaytmLabel.Size = New System.Drawing.Size(124, 17)
        Me.PaytmLabel.TabIndex = 134
        Me.PaytmLabel.Text = "Paytm : 9000000000"
        '
        'MobileWalletHeading
        '
        Me.MobileWalletHeading.AutoSize = True
        Me.MobileWalletHeading.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MobileWalletHeading.Location = New System.Drawing.Point(512, 55)
        Me.MobileWalletHeading.Name = "Label23"
        Me.MobileWalletHeading.Size = New System.Drawing.Size(117, 21)
        Me.MobileWalletHeading.TabIndex = 132
        Me.MobileWalletHeading.Text = "Mobile Wallet"
        '
        'PhonePeLabel
        '
        Me.PhonePeLabel.AutoSize = True
        Me.PhonePeLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PhonePeLabel.Location = New System.Drawing.Point(513, 106)
        Me.PhonePeLabel.Name = "Label25"
        Me.PhonePeLabel.Size = New System.Drawing.Size(145, 17)
        Me.PhonePeLabel.TabIndex = 135
        Me.PhonePeLabel.Text = "PhonePay : 9000000000"
        '
        'GooglePayLabel
        '
        Me.GooglePayLabel.AutoSize = True
        Me.GooglePayLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GooglePayLabel.Location = New System.Drawing.Point(513, 128)
        Me.GooglePayLabel.Name = "Label26"
        Me.GooglePayLabel.Size = New System.Drawing.Size(152, 17)
        Me.GooglePayLabel.TabIndex = 136
        Me.GooglePayLabel.Text = "GooglePay : 9000000000"
        '
        'UpiLabel
        '
        Me.UpiLabel.AutoSize = True
        Me.UpiLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UpiLabel.Location = New System.Drawing.Point(513, 150)
        Me.UpiLabel.Name = "Label27"
        Me.UpiLabel.Size = New System.Drawing.Size(138, 17)
        Me.UpiLabel.TabIndex = 137
        Me.UpiLabel.Text = "UPI : 9000000000@upi"
        '
        'GatewayHeading
        '
        Me.GatewayHeading.AutoSize = True
        Me.GatewayHeading.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GatewayHeading.Location = New System.Drawing.Point(53, 211)
        Me.GatewayHeading.Name = "Label29"
        Me.GatewayHeading.Size = New System.Drawing.Size(203, 21)
        Me.GatewayHeading.TabIndex = 138
        Me.GatewayHeading.Text = "Online Payment Gateway"
        '
        'LifetimeSubscriptionLink
        '
        Me.LifetimeSubscriptionLink.AutoSize = True
        Me.LifetimeSubscriptionLink.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.LifetimeSubscriptionLink.Location = New System.Drawing.Point(54, 242)
        Me.LifetimeSubscriptionLink.Name = "LinkSubscriptionLifetime"
        Me.LifetimeSubscriptionLink.Size = New System.Drawing.Size(153, 17)
        Me.LifetimeSubscriptionLink.TabIndex = 142
        Me.LifetimeSubscriptionLink.TabStop = True
        Me.LifetimeSubscriptionLink.Text = "Buy Lifetime Subscription"
        '
        'BankNameLabel
        '
        Me.BankNameLabel.AutoSize = True
        Me.BankNameLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BankNameLabel.Location = New System.Drawing.Point(54, 84)
        Me.BankNameLabel.Name = "Label28"
        Me.BankNameLabel.Size = New System.Drawing.Size(139, 17)
        Me.BankNameLabel.TabIndex = 143
        Me.BankNameLabel.Text = "Bank Name : Axis Bank"
        '
        'UpiScanHeading
        '
        Me.UpiScanHeading.AutoSize = True
        Me.UpiScanHeading.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UpiScanHeading.Location = New System.Drawing.Point(512, 211)
        Me.UpiScanHeading.Name = "Label30"
        Me.UpiScanHeading.Size = New System.Drawing.Size(126, 21)
        Me.UpiScanHeading.TabIndex = 144
        Me.UpiScanHeading.Text = "UPI Scan N Pay"
        '
        'UpiQrCode
        '
        Me.UpiQrCode.Image = ImageResources.IconPayQr125
        Me.UpiQrCode.Location = New System.Drawing.Point(516, 242)
        Me.UpiQrCode.Name = "PictureBox5"
        Me.UpiQrCode.Size = New System.Drawing.Size(125, 125)
        Me.UpiQrCode.TabIndex = 146
        Me.UpiQrCode.TabStop = False
        '
        'UpiScanIcon
        '
        Me.UpiScanIcon.Image = ImageResources.IconPaymentUpiGray32
        Me.UpiScanIcon.Location = New System.Drawing.Point(474, 203)
        Me.UpiScanIcon.Name = "PictureBox4"
        Me.UpiScanIcon.Size = New System.Drawing.Size(32, 32)
        Me.UpiScanIcon.TabIndex = 145
        Me.UpiScanIcon.TabStop = False
        '
        'GatewayIcon
        '
        Me.GatewayIcon.Image = ImageResources.IconPaymentCreditCard32
        Me.GatewayIcon.Location = New System.Drawing.Point(15, 203)
        Me.GatewayIcon.Name = "PictureBox3"
        Me.GatewayIcon.Size = New System.Drawing.Size(32, 32)
        Me.GatewayIcon.TabIndex = 139
        Me.GatewayIcon.TabStop = False
        '
        'WalletIcon
        '
        Me.WalletIcon.Image = ImageResources.IconPaymentWallet32
        Me.WalletIcon.Location = New System.Drawing.Point(474, 47)
        Me.WalletIcon.Name = "PictureBox2"
        Me.WalletIcon.Size = New System.Drawing.Size(32, 32)
        Me.WalletIcon.TabIndex = 133
        Me.WalletIcon.TabStop = False
        '
        'BankIcon
        '
        Me.BankIcon.Image = ImageResources.IconPaymentBankGray32
        Me.BankIcon.Location = New System.Drawing.Point(15, 47)
        Me.BankIcon.Name = "PictureBox1"
        Me.BankIcon.Size = New System.Drawing.Size(32, 32)
        Me.BankIcon.TabIndex = 128
        Me.BankIcon.TabStop = False
        '
        'SubmitButton
        '
        Me.SubmitButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.SubmitButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SubmitButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SubmitButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.SubmitButton.ForeColor = System.Drawing.Color.White
        Me.SubmitButton.Image = ImageResources.IconExit24
        Me.SubmitButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SubmitButton.Location = New System.Drawing.Point(125, 539)
        Me.SubmitButton.Name = "btnprocess"
        Me.SubmitButton.Size = New System.Drawing.Size(202, 35)
        Me.SubmitButton.TabIndex = 125
        Me.SubmitButton.Text = "Submit"
        Me.SubmitButton.UseVisualStyleBackColor = False
        '
        'LicensePaymentForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(885, 380)
        Me.Controls.Add(Me.UpiQrCode)
        Me.Controls.Add(Me.UpiScanIcon)
        Me.Controls.Add(Me.UpiScanHeading)
        Me.Controls.Add(Me.BankNameLabel)
        Me.Controls.Add(Me.LifetimeSubscriptionLink)
        Me.Controls.Add(Me.GatewayIcon)
        Me.Controls.Add(Me.GatewayHeading)
        Me.Controls.Add(Me.UpiLabel)
        Me.Controls.Add(Me.GooglePayLabel)
        Me.Controls.Add(Me.PhonePeLabel)
        Me.Controls.Add(Me.PaytmLabel)
        Me.Controls.Add(Me.WalletIcon)
        Me.Controls.Add(Me.MobileWalletHeading)
        Me.Controls.Add(Me.IfscLabel)
        Me.Controls.Add(Me.AccountNumberLabel)
        Me.Controls.Add(Me.AccountNameLabel)
        Me.Controls.Add(Me.BankIcon)
        Me.Controls.Add(Me.BankTransferHeading)
        Me.Controls.Add(Me.PaymentIntroLabel)
        Me.Controls.Add(Me.SubmitButton)
        Me.Controls.Add(Me.NoteLabel)
        Me.Controls.Add(Me.LicenseeDetailsGroup)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmlicensepayment"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Upgrade License"
        Me.LicenseeDetailsGroup.ResumeLayout(False)
        Me.LicenseeDetailsGroup.PerformLayout()
        CType(Me.EmailError, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CityError, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StateError, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MobileError, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AddressError, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NameError, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UpiQrCode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UpiScanIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GatewayIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WalletIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BankIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LicenseeDetailsGroup As System.Windows.Forms.GroupBox
    Friend WithEvents EmailRequiredMark As System.Windows.Forms.Label
    Friend WithEvents StateRequiredMark As System.Windows.Forms.Label
    Friend WithEvents StateError As System.Windows.Forms.PictureBox
    Friend WithEvents StateBox As System.Windows.Forms.ComboBox
    Friend WithEvents CountryBox As System.Windows.Forms.TextBox
    Friend WithEvents CountryLabel As System.Windows.Forms.Label
    Friend WithEvents PinCodeBox As System.Windows.Forms.TextBox
    Friend WithEvents PinCodeLabel As System.Windows.Forms.Label
    Friend WithEvents StateLabel As System.Windows.Forms.Label
    Friend WithEvents CityBox As System.Windows.Forms.TextBox
    Friend WithEvents CityLabel As System.Windows.Forms.Label
    Friend WithEvents MobileError As System.Windows.Forms.PictureBox
    Friend WithEvents AddressError As System.Windows.Forms.PictureBox
    Friend WithEvents NameError As System.Windows.Forms.PictureBox
    Friend WithEvents MobileRequiredMark As System.Windows.Forms.Label
    Friend WithEvents AddressRequiredMark As System.Windows.Forms.Label
    Friend WithEvents NameRequiredMark As System.Windows.Forms.Label
    Friend WithEvents MobileLabel As System.Windows.Forms.Label
    Friend WithEvents MobileBox As System.Windows.Forms.TextBox
    Friend WithEvents EmailBox As System.Windows.Forms.TextBox
    Friend WithEvents AddressBox As System.Windows.Forms.TextBox
    Friend WithEvents NameBox As System.Windows.Forms.TextBox
    Friend WithEvents EmailLabel As System.Windows.Forms.Label
    Friend WithEvents AddressLabel As System.Windows.Forms.Label
    Friend WithEvents NameLabel As System.Windows.Forms.Label
    Friend WithEvents NoteLabel As System.Windows.Forms.Label
    Friend WithEvents SubmitButton As System.Windows.Forms.Button
    Friend WithEvents CityRequiredMark As System.Windows.Forms.Label
    Friend WithEvents CityError As System.Windows.Forms.PictureBox
    Friend WithEvents EmailError As System.Windows.Forms.PictureBox
    Friend WithEvents PartnerCodeLabel As System.Windows.Forms.Label
    Friend WithEvents PartnerCodeBox As System.Windows.Forms.TextBox
    Friend WithEvents GstinLabel As System.Windows.Forms.Label
    Friend WithEvents GstinBox As System.Windows.Forms.TextBox
    Friend WithEvents PaymentIntroLabel As System.Windows.Forms.Label
    Friend WithEvents BankTransferHeading As System.Windows.Forms.Label
    Friend WithEvents BankIcon As System.Windows.Forms.PictureBox
    Friend WithEvents AccountNameLabel As System.Windows.Forms.Label
    Friend WithEvents AccountNumberLabel As System.Windows.Forms.Label
    Friend WithEvents IfscLabel As System.Windows.Forms.Label
    Friend WithEvents PaytmLabel As System.Windows.Forms.Label
    Friend WithEvents WalletIcon As System.Windows.Forms.PictureBox
    Friend WithEvents MobileWalletHeading As System.Windows.Forms.Label
    Friend WithEvents PhonePeLabel As System.Windows.Forms.Label
    Friend WithEvents GooglePayLabel As System.Windows.Forms.Label
    Friend WithEvents UpiLabel As System.Windows.Forms.Label
    Friend WithEvents GatewayIcon As System.Windows.Forms.PictureBox
    Friend WithEvents GatewayHeading As System.Windows.Forms.Label
    Friend WithEvents LifetimeSubscriptionLink As System.Windows.Forms.LinkLabel
    Friend WithEvents BankNameLabel As System.Windows.Forms.Label
    Friend WithEvents UpiScanIcon As System.Windows.Forms.PictureBox
    Friend WithEvents UpiScanHeading As System.Windows.Forms.Label
    Friend WithEvents UpiQrCode As System.Windows.Forms.PictureBox
End Class
