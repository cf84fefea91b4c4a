<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FirstSetupForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FirstSetupForm))
        Me.WelcomeLabel = New System.Windows.Forms.Label()
        Me.CompanyDetailsBox = New System.Windows.Forms.GroupBox()
        Me.EmailErrorIcon = New System.Windows.Forms.PictureBox()
        Me.PinErrorIcon = New System.Windows.Forms.PictureBox()
        Me.StateRequiredLabel = New System.Windows.Forms.Label()
        Me.CityRequiredLabel = New System.Windows.Forms.Label()
        Me.PhoneRequiredLabel = New System.Windows.Forms.Label()
        Me.PhoneErrorIcon = New System.Windows.Forms.PictureBox()
        Me.StateErrorIcon = New System.Windows.Forms.PictureBox()
        Me.CityErrorIcon = New System.Windows.Forms.PictureBox()
        Me.PhoneTextBox = New System.Windows.Forms.TextBox()
        Me.PhoneLabel = New System.Windows.Forms.Label()
        Me.StateComboBox = New System.Windows.Forms.ComboBox()
        Me.EmailTextBox = New System.Windows.Forms.TextBox()
        Me.EmailLabel = New System.Windows.Forms.Label()
        Me.CountryTextBox = New System.Windows.Forms.TextBox()
        Me.CountryLabel = New System.Windows.Forms.Label()
        Me.CompanyNameTextBox = New System.Windows.Forms.TextBox()
        Me.PinCodeTextBox = New System.Windows.Forms.TextBox()
        Me.PinCodeLabel = New System.Windows.Forms.Label()
        Me.StateLabel = New System.Windows.Forms.Label()
        Me.CityTextBox = New System.Windows.Forms.TextBox()
        Me.CityLabel = New System.Windows.Forms.Label()
        Me.NameErrorIcon = New System.Windows.Forms.PictureBox()
        Me.NameRequiredLabel = New System.Windows.Forms.Label()
        Me.AddressTextBox = New System.Windows.Forms.TextBox()
        Me.BusinessNameLabel = New System.Windows.Forms.Label()
        Me.AddressLabel = New System.Windows.Forms.Label()
        Me.OtherDetailsBox = New System.Windows.Forms.GroupBox()
        Me.PanTextBox = New System.Windows.Forms.TextBox()
        Me.TaxMethodComboBox = New System.Windows.Forms.ComboBox()
        Me.GstinTextBox = New System.Windows.Forms.TextBox()
        Me.PanLabel = New System.Windows.Forms.Label()
        Me.TaxMethodLabel = New System.Windows.Forms.Label()
        Me.GstinLabel = New System.Windows.Forms.Label()
        Me.CompanyLogoBox = New System.Windows.Forms.GroupBox()
        Me.NoLogoLabel = New System.Windows.Forms.Label()
        Me.LogoPictureBox = New System.Windows.Forms.PictureBox()
        Me.RemoveLogoButton = New System.Windows.Forms.Button()
        Me.SelectLogoButton = New System.Windows.Forms.Button()
        Me.PrintSizeLabel = New System.Windows.Forms.Label()
        Me.PrintSizeComboBox = New System.Windows.Forms.ComboBox()
        Me.PreferencesBox = New System.Windows.Forms.GroupBox()
        Me.ManufacturingCheckBox = New System.Windows.Forms.CheckBox()
        Me.CessCheckBox = New System.Windows.Forms.CheckBox()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.TermsCheckBox = New System.Windows.Forms.CheckBox()
        Me.TermsLink = New System.Windows.Forms.LinkLabel()
        Me.CompanyDetailsBox.SuspendLayout()
        CType(Me.EmailErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PinErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PhoneErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StateErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CityErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NameErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.OtherDetailsBox.SuspendLayout()
        Me.CompanyLogoBox.SuspendLayout()
        CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PreferencesBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'WelcomeLabel
        '
        Me.WelcomeLabel.AutoSize = True
        Me.WelcomeLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.WelcomeLabel.Location = New System.Drawing.Point(12, 9)
        Me.WelcomeLabel.Name = "Label15"
        Me.WelcomeLabel.Size = New System.Drawing.Size(354, 19)
        Me.WelcomeLabel.TabIndex = 19
        Me.WelcomeLabel.Text = "To start using software you need to setup company first."
        '
        'CompanyDetailsBox
        '
        Me.CompanyDetailsBox.Controls.Add(Me.EmailErrorIcon)
        Me.CompanyDetailsBox.Controls.Add(Me.PinErrorIcon)
        Me.CompanyDetailsBox.Controls.Add(Me.StateRequiredLabel)
        Me.CompanyDetailsBox.Controls.Add(Me.CityRequiredLabel)
        Me.CompanyDetailsBox.Controls.Add(Me.PhoneRequiredLabel)
        Me.CompanyDetailsBox.Controls.Add(Me.PhoneErrorIcon)
        Me.CompanyDetailsBox.Controls.Add(Me.StateErrorIcon)
        Me.CompanyDetailsBox.Controls.Add(Me.CityErrorIcon)
        Me.CompanyDetailsBox.Controls.Add(Me.PhoneTextBox)
        Me.CompanyDetailsBox.Controls.Add(Me.PhoneLabel)
        Me.CompanyDetailsBox.Controls.Add(Me.StateComboBox)
        Me.CompanyDetailsBox.Controls.Add(Me.EmailTextBox)
        Me.CompanyDetailsBox.Controls.Add(Me.EmailLabel)
        Me.CompanyDetailsBox.Controls.Add(Me.CountryTextBox)
        Me.CompanyDetailsBox.Controls.Add(Me.CountryLabel)
        Me.CompanyDetailsBox.Controls.Add(Me.CompanyNameTextBox)
        Me.CompanyDetailsBox.Controls.Add(Me.PinCodeTextBox)
        Me.CompanyDetailsBox.Controls.Add(Me.PinCodeLabel)
        Me.CompanyDetailsBox.Controls.Add(Me.StateLabel)
        Me.CompanyDetailsBox.Controls.Add(Me.CityTextBox)
        Me.CompanyDetailsBox.Controls.Add(Me.CityLabel)
        Me.CompanyDetailsBox.Controls.Add(Me.NameErrorIcon)
        Me.CompanyDetailsBox.Controls.Add(Me.NameRequiredLabel)
        Me.CompanyDetailsBox.Controls.Add(Me.AddressTextBox)
        Me.CompanyDetailsBox.Controls.Add(Me.BusinessNameLabel)
        Me.CompanyDetailsBox.Controls.Add(Me.AddressLabel)
        Me.CompanyDetailsBox.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CompanyDetailsBox.Location = New System.Drawing.Point(12, 38)
        Me.CompanyDetailsBox.Name = "GroupBox1"
        Me.CompanyDetailsBox.Size = New System.Drawing.Size(431, 349)
        Me.CompanyDetailsBox.TabIndex = 157
        Me.CompanyDetailsBox.TabStop = False
        Me.CompanyDetailsBox.Text = "Company Details"
        '
        'EmailErrorIcon
        '
        Me.EmailErrorIcon.Image = ImageResources.IconError24
        Me.EmailErrorIcon.Location = New System.Drawing.Point(401, 277)
        Me.EmailErrorIcon.Name = "ErrorEmail"
        Me.EmailErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.EmailErrorIcon.TabIndex = 168
        Me.EmailErrorIcon.TabStop = False
        Me.EmailErrorIcon.Visible = False
        '
        'PinErrorIcon
        '
        Me.PinErrorIcon.Image = ImageResources.IconError24
        Me.PinErrorIcon.Location = New System.Drawing.Point(401, 209)
        Me.PinErrorIcon.Name = "ErrorPin"
        Me.PinErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.PinErrorIcon.TabIndex = 167
        Me.PinErrorIcon.TabStop = False
        Me.PinErrorIcon.Visible = False
        '
        'StateRequiredLabel
        '
        Me.StateRequiredLabel.AutoSize = True
        Me.StateRequiredLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StateRequiredLabel.ForeColor = System.Drawing.Color.Red
        Me.StateRequiredLabel.Location = New System.Drawing.Point(52, 176)
        Me.StateRequiredLabel.Name = "Label9"
        Me.StateRequiredLabel.Size = New System.Drawing.Size(12, 15)
        Me.StateRequiredLabel.TabIndex = 166
        Me.StateRequiredLabel.Text = "*"
        '
        'CityRequiredLabel
        '
        Me.CityRequiredLabel.AutoSize = True
        Me.CityRequiredLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CityRequiredLabel.ForeColor = System.Drawing.Color.Red
        Me.CityRequiredLabel.Location = New System.Drawing.Point(46, 143)
        Me.CityRequiredLabel.Name = "Label2"
        Me.CityRequiredLabel.Size = New System.Drawing.Size(12, 15)
        Me.CityRequiredLabel.TabIndex = 165
        Me.CityRequiredLabel.Text = "*"
        '
        'PhoneRequiredLabel
        '
        Me.PhoneRequiredLabel.AutoSize = True
        Me.PhoneRequiredLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PhoneRequiredLabel.ForeColor = System.Drawing.Color.Red
        Me.PhoneRequiredLabel.Location = New System.Drawing.Point(59, 312)
        Me.PhoneRequiredLabel.Name = "Label8"
        Me.PhoneRequiredLabel.Size = New System.Drawing.Size(12, 15)
        Me.PhoneRequiredLabel.TabIndex = 164
        Me.PhoneRequiredLabel.Text = "*"
        '
        'PhoneErrorIcon
        '
        Me.PhoneErrorIcon.Image = ImageResources.IconError24
        Me.PhoneErrorIcon.Location = New System.Drawing.Point(402, 311)
        Me.PhoneErrorIcon.Name = "ErrorPhone"
        Me.PhoneErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.PhoneErrorIcon.TabIndex = 163
        Me.PhoneErrorIcon.TabStop = False
        Me.PhoneErrorIcon.Visible = False
        '
        'StateErrorIcon
        '
        Me.StateErrorIcon.Image = ImageResources.IconError24
        Me.StateErrorIcon.Location = New System.Drawing.Point(402, 175)
        Me.StateErrorIcon.Name = "ErrorState"
        Me.StateErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.StateErrorIcon.TabIndex = 162
        Me.StateErrorIcon.TabStop = False
        Me.StateErrorIcon.Visible = False
        '
        'CityErrorIcon
        '
        Me.CityErrorIcon.Image = ImageResources.IconError24
        Me.CityErrorIcon.Location = New System.Drawing.Point(402, 141)
        Me.CityErrorIcon.Name = "ErrorCity"
        Me.CityErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.CityErrorIcon.TabIndex = 161
        Me.CityErrorIcon.TabStop = False
        Me.CityErrorIcon.Visible = False
        '
        'PhoneTextBox
        '
        Me.PhoneTextBox.Location = New System.Drawing.Point(152, 312)
        Me.PhoneTextBox.MaxLength = 15
        Me.PhoneTextBox.Name = "txtphone"
        Me.PhoneTextBox.Size = New System.Drawing.Size(244, 23)
        Me.PhoneTextBox.TabIndex = 7
        '
        'PhoneLabel
        '
        Me.PhoneLabel.AutoSize = True
        Me.PhoneLabel.Location = New System.Drawing.Point(22, 315)
        Me.PhoneLabel.Name = "Label7"
        Me.PhoneLabel.Size = New System.Drawing.Size(41, 15)
        Me.PhoneLabel.TabIndex = 160
        Me.PhoneLabel.Text = "Phone"
        '
        'StateComboBox
        '
        Me.StateComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.StateComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.StateComboBox.FormattingEnabled = True
        Me.StateComboBox.Location = New System.Drawing.Point(152, 176)
        Me.StateComboBox.MaxLength = 50
        Me.StateComboBox.Name = "cmbstate"
        Me.StateComboBox.Size = New System.Drawing.Size(244, 23)
        Me.StateComboBox.TabIndex = 3
        '
        'EmailTextBox
        '
        Me.EmailTextBox.Location = New System.Drawing.Point(152, 278)
        Me.EmailTextBox.MaxLength = 50
        Me.EmailTextBox.Name = "txtemail"
        Me.EmailTextBox.Size = New System.Drawing.Size(244, 23)
        Me.EmailTextBox.TabIndex = 6
        '
        'EmailLabel
        '
        Me.EmailLabel.AutoSize = True
        Me.EmailLabel.Location = New System.Drawing.Point(22, 281)
        Me.EmailLabel.Name = "Label4"
        Me.EmailLabel.Size = New System.Drawing.Size(36, 15)
        Me.EmailLabel.TabIndex = 158
        Me.EmailLabel.Text = "Email"
        '
        'CountryTextBox
        '
        Me.CountryTextBox.Enabled = False
        Me.CountryTextBox.Location = New System.Drawing.Point(152, 244)
        Me.CountryTextBox.MaxLength = 50
        Me.CountryTextBox.Name = "txtcountry"
        Me.CountryTextBox.Size = New System.Drawing.Size(244, 23)
        Me.CountryTextBox.TabIndex = 5
        Me.CountryTextBox.Text = "India"
        '
        'CountryLabel
        '
        Me.CountryLabel.AutoSize = True
        Me.CountryLabel.Location = New System.Drawing.Point(22, 247)
        Me.CountryLabel.Name = "Label1"
        Me.CountryLabel.Size = New System.Drawing.Size(50, 15)
        Me.CountryLabel.TabIndex = 156
        Me.CountryLabel.Text = "Country"
        '
        'CompanyNameTextBox
        '
        Me.CompanyNameTextBox.Location = New System.Drawing.Point(152, 26)
        Me.CompanyNameTextBox.MaxLength = 50
        Me.CompanyNameTextBox.Name = "txtcompanyname"
        Me.CompanyNameTextBox.Size = New System.Drawing.Size(244, 23)
        Me.CompanyNameTextBox.TabIndex = 0
        '
        'PinCodeTextBox
        '
        Me.PinCodeTextBox.Location = New System.Drawing.Point(152, 210)
        Me.PinCodeTextBox.MaxLength = 6
        Me.PinCodeTextBox.Name = "txtpin"
        Me.PinCodeTextBox.Size = New System.Drawing.Size(244, 23)
        Me.PinCodeTextBox.TabIndex = 4
        '
        'PinCodeLabel
        '
        Me.PinCodeLabel.AutoSize = True
        Me.PinCodeLabel.Location = New System.Drawing.Point(22, 213)
        Me.PinCodeLabel.Name = "Label23"
        Me.PinCodeLabel.Size = New System.Drawing.Size(55, 15)
        Me.PinCodeLabel.TabIndex = 153
        Me.PinCodeLabel.Text = "Pin Code"
        '
        'StateLabel
        '
        Me.StateLabel.AutoSize = True
        Me.StateLabel.Location = New System.Drawing.Point(22, 179)
        Me.StateLabel.Name = "Label21"
        Me.StateLabel.Size = New System.Drawing.Size(33, 15)
        Me.StateLabel.TabIndex = 151
        Me.StateLabel.Text = "State"
        '
        'CityTextBox
        '
        Me.CityTextBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.CityTextBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.CityTextBox.Location = New System.Drawing.Point(152, 142)
        Me.CityTextBox.MaxLength = 50
        Me.CityTextBox.Name = "txtcity"
        Me.CityTextBox.Size = New System.Drawing.Size(244, 23)
        Me.CityTextBox.TabIndex = 2
        '
        'CityLabel
        '
        Me.CityLabel.AutoSize = True
        Me.CityLabel.Location = New System.Drawing.Point(22, 146)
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
        'NameRequiredLabel
        '
        Me.NameRequiredLabel.AutoSize = True
        Me.NameRequiredLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NameRequiredLabel.ForeColor = System.Drawing.Color.Red
        Me.NameRequiredLabel.Location = New System.Drawing.Point(106, 26)
        Me.NameRequiredLabel.Name = "Label6"
        Me.NameRequiredLabel.Size = New System.Drawing.Size(12, 15)
        Me.NameRequiredLabel.TabIndex = 127
        Me.NameRequiredLabel.Text = "*"
        '
        'AddressTextBox
        '
        Me.AddressTextBox.Location = New System.Drawing.Point(152, 60)
        Me.AddressTextBox.MaxLength = 200
        Me.AddressTextBox.Multiline = True
        Me.AddressTextBox.Name = "txtaddress"
        Me.AddressTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.AddressTextBox.Size = New System.Drawing.Size(244, 70)
        Me.AddressTextBox.TabIndex = 1
        '
        'BusinessNameLabel
        '
        Me.BusinessNameLabel.AutoSize = True
        Me.BusinessNameLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BusinessNameLabel.Location = New System.Drawing.Point(22, 29)
        Me.BusinessNameLabel.Name = "Label3"
        Me.BusinessNameLabel.Size = New System.Drawing.Size(87, 15)
        Me.BusinessNameLabel.TabIndex = 18
        Me.BusinessNameLabel.Text = "Business Name"
        '
        'AddressLabel
        '
        Me.AddressLabel.AutoSize = True
        Me.AddressLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AddressLabel.Location = New System.Drawing.Point(22, 63)
        Me.AddressLabel.Name = "Label5"
        Me.AddressLabel.Size = New System.Drawing.Size(49, 15)
        Me.AddressLabel.TabIndex = 5
        Me.AddressLabel.Text = "Address"
        '
        'OtherDetailsBox
        '
        Me.OtherDetailsBox.Controls.Add(Me.PanTextBox)
        Me.OtherDetailsBox.Controls.Add(Me.TaxMethodComboBox)
        Me.OtherDetailsBox.Controls.Add(Me.GstinTextBox)
        Me.OtherDetailsBox.Controls.Add(Me.PanLabel)
        Me.OtherDetailsBox.Controls.Add(Me.TaxMethodLabel)
        Me.OtherDetailsBox.Controls.Add(Me.GstinLabel)
        Me.OtherDetailsBox.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OtherDetailsBox.Location = New System.Drawing.Point(454, 38)
        Me.OtherDetailsBox.Name = "GroupBox3"
        Me.OtherDetailsBox.Size = New System.Drawing.Size(431, 130)
        Me.OtherDetailsBox.TabIndex = 158
        Me.OtherDetailsBox.TabStop = False
        Me.OtherDetailsBox.Text = "Other Details"
        '
        'PanTextBox
        '
        Me.PanTextBox.Location = New System.Drawing.Point(152, 26)
        Me.PanTextBox.MaxLength = 10
        Me.PanTextBox.Name = "txtpan"
        Me.PanTextBox.Size = New System.Drawing.Size(244, 23)
        Me.PanTextBox.TabIndex = 8
        '
        'TaxMethodComboBox
        '
        Me.TaxMethodComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.TaxMethodComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.TaxMethodComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TaxMethodComboBox.FormattingEnabled = True
        Me.TaxMethodComboBox.Items.AddRange(New Object() {"Not Applicable", "GST", "Composition Scheme"})
        Me.TaxMethodComboBox.Location = New System.Drawing.Point(152, 94)
        Me.TaxMethodComboBox.MaxLength = 50
        Me.TaxMethodComboBox.Name = "cmbtaxmethod"
        Me.TaxMethodComboBox.Size = New System.Drawing.Size(244, 23)
        Me.TaxMethodComboBox.TabIndex = 10
        '
        'GstinTextBox
        '
        Me.GstinTextBox.Location = New System.Drawing.Point(152, 60)
        Me.GstinTextBox.MaxLength = 15
        Me.GstinTextBox.Name = "txtgstin"
        Me.GstinTextBox.Size = New System.Drawing.Size(244, 23)
        Me.GstinTextBox.TabIndex = 9
        '
        'PanLabel
        '
        Me.PanLabel.AutoSize = True
        Me.PanLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PanLabel.Location = New System.Drawing.Point(22, 29)
        Me.PanLabel.Name = "Label10"
        Me.PanLabel.Size = New System.Drawing.Size(52, 15)
        Me.PanLabel.TabIndex = 18
        Me.PanLabel.Text = "PAN No."
        '
        'TaxMethodLabel
        '
        Me.TaxMethodLabel.AutoSize = True
        Me.TaxMethodLabel.Location = New System.Drawing.Point(22, 97)
        Me.TaxMethodLabel.Name = "Label11"
        Me.TaxMethodLabel.Size = New System.Drawing.Size(96, 15)
        Me.TaxMethodLabel.TabIndex = 4
        Me.TaxMethodLabel.Text = "Taxation Method"
        '
        'GstinLabel
        '
        Me.GstinLabel.AutoSize = True
        Me.GstinLabel.Location = New System.Drawing.Point(21, 63)
        Me.GstinLabel.Name = "Label12"
        Me.GstinLabel.Size = New System.Drawing.Size(40, 15)
        Me.GstinLabel.TabIndex = 0
        Me.GstinLabel.Text = "GSTIN"
        '
        'CompanyLogoBox
        '
        Me.CompanyLogoBox.Controls.Add(Me.NoLogoLabel)
        Me.CompanyLogoBox.Controls.Add(Me.LogoPictureBox)
        Me.CompanyLogoBox.Controls.Add(Me.RemoveLogoButton)
        Me.CompanyLogoBox.Controls.Add(Me.SelectLogoButton)
        Me.CompanyLogoBox.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CompanyLogoBox.Location = New System.Drawing.Point(454, 174)
        Me.CompanyLogoBox.Name = "GroupBox2"
        Me.CompanyLogoBox.Size = New System.Drawing.Size(431, 150)
        Me.CompanyLogoBox.TabIndex = 159
        Me.CompanyLogoBox.TabStop = False
        Me.CompanyLogoBox.Text = "Company Logo"
        '
        'NoLogoLabel
        '
        Me.NoLogoLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.NoLogoLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NoLogoLabel.ForeColor = System.Drawing.Color.Silver
        Me.NoLogoLabel.Location = New System.Drawing.Point(152, 66)
        Me.NoLogoLabel.Name = "lblnologo"
        Me.NoLogoLabel.Size = New System.Drawing.Size(253, 24)
        Me.NoLogoLabel.TabIndex = 165
        Me.NoLogoLabel.Text = "your logo here!!"
        Me.NoLogoLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LogoPictureBox
        '
        Me.LogoPictureBox.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.LogoPictureBox.Location = New System.Drawing.Point(152, 21)
        Me.LogoPictureBox.Name = "imagelogo"
        Me.LogoPictureBox.Size = New System.Drawing.Size(253, 113)
        Me.LogoPictureBox.TabIndex = 2
        Me.LogoPictureBox.TabStop = False
        Me.LogoPictureBox.Visible = False
        '
        'RemoveLogoButton
        '
        Me.RemoveLogoButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RemoveLogoButton.FlatAppearance.BorderSize = 0
        Me.RemoveLogoButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RemoveLogoButton.Image = ImageResources.IconDelete24
        Me.RemoveLogoButton.Location = New System.Drawing.Point(75, 87)
        Me.RemoveLogoButton.Name = "btnremovelogo"
        Me.RemoveLogoButton.Size = New System.Drawing.Size(42, 42)
        Me.RemoveLogoButton.TabIndex = 1
        Me.RemoveLogoButton.UseVisualStyleBackColor = False
        '
        'SelectLogoButton
        '
        Me.SelectLogoButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SelectLogoButton.FlatAppearance.BorderSize = 0
        Me.SelectLogoButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SelectLogoButton.Image = ImageResources.IconUpload18
        Me.SelectLogoButton.Location = New System.Drawing.Point(75, 26)
        Me.SelectLogoButton.Name = "btnselectlogo"
        Me.SelectLogoButton.Size = New System.Drawing.Size(42, 42)
        Me.SelectLogoButton.TabIndex = 0
        Me.SelectLogoButton.UseVisualStyleBackColor = False
        '
        'PrintSizeLabel
        '
        Me.PrintSizeLabel.AutoSize = True
        Me.PrintSizeLabel.Location = New System.Drawing.Point(22, 23)
        Me.PrintSizeLabel.Name = "Label14"
        Me.PrintSizeLabel.Size = New System.Drawing.Size(55, 15)
        Me.PrintSizeLabel.TabIndex = 4
        Me.PrintSizeLabel.Text = "Print Size"
        '
        'PrintSizeComboBox
        '
        Me.PrintSizeComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.PrintSizeComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.PrintSizeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PrintSizeComboBox.FormattingEnabled = True
        Me.PrintSizeComboBox.Items.AddRange(New Object() {"A4", "A5", "72mm", "58mm"})
        Me.PrintSizeComboBox.Location = New System.Drawing.Point(83, 20)
        Me.PrintSizeComboBox.MaxLength = 50
        Me.PrintSizeComboBox.Name = "cmbprintsize"
        Me.PrintSizeComboBox.Size = New System.Drawing.Size(108, 23)
        Me.PrintSizeComboBox.TabIndex = 10
        '
        'PreferencesBox
        '
        Me.PreferencesBox.Controls.Add(Me.ManufacturingCheckBox)
        Me.PreferencesBox.Controls.Add(Me.CessCheckBox)
        Me.PreferencesBox.Controls.Add(Me.PrintSizeComboBox)
        Me.PreferencesBox.Controls.Add(Me.PrintSizeLabel)
        Me.PreferencesBox.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PreferencesBox.Location = New System.Drawing.Point(454, 330)
        Me.PreferencesBox.Name = "GroupBox4"
        Me.PreferencesBox.Size = New System.Drawing.Size(431, 57)
        Me.PreferencesBox.TabIndex = 160
        Me.PreferencesBox.TabStop = False
        Me.PreferencesBox.Text = "Preferences"
        '
        'ManufacturingCheckBox
        '
        Me.ManufacturingCheckBox.AutoSize = True
        Me.ManufacturingCheckBox.Location = New System.Drawing.Point(237, 35)
        Me.ManufacturingCheckBox.Name = "chkmanufacturing"
        Me.ManufacturingCheckBox.Size = New System.Drawing.Size(143, 19)
        Me.ManufacturingCheckBox.TabIndex = 12
        Me.ManufacturingCheckBox.Text = "Enable Manufacturing"
        Me.ManufacturingCheckBox.UseVisualStyleBackColor = True
        '
        'CessCheckBox
        '
        Me.CessCheckBox.AutoSize = True
        Me.CessCheckBox.Location = New System.Drawing.Point(237, 12)
        Me.CessCheckBox.Name = "chkcess"
        Me.CessCheckBox.Size = New System.Drawing.Size(88, 19)
        Me.CessCheckBox.TabIndex = 11
        Me.CessCheckBox.Text = "Enable Cess"
        Me.CessCheckBox.UseVisualStyleBackColor = True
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
        Me.SaveButton.Location = New System.Drawing.Point(641, 403)
        Me.SaveButton.Name = "btnsave"
        Me.SaveButton.Size = New System.Drawing.Size(244, 35)
        Me.SaveButton.TabIndex = 161
        Me.SaveButton.Text = "   Save and go to dashboard"
        Me.SaveButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SaveButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.SaveButton.UseVisualStyleBackColor = False
        '
        'TermsCheckBox
        '
        Me.TermsCheckBox.AutoSize = True
        Me.TermsCheckBox.Checked = True
        Me.TermsCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.TermsCheckBox.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.TermsCheckBox.Location = New System.Drawing.Point(37, 410)
        Me.TermsCheckBox.Name = "chkterms"
        Me.TermsCheckBox.Size = New System.Drawing.Size(173, 23)
        Me.TermsCheckBox.TabIndex = 162
        Me.TermsCheckBox.Text = "I read and agree to the "
        Me.TermsCheckBox.UseVisualStyleBackColor = True
        '
        'TermsLink
        '
        Me.TermsLink.AutoSize = True
        Me.TermsLink.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.TermsLink.Location = New System.Drawing.Point(198, 411)
        Me.TermsLink.Name = "LinkTerms"
        Me.TermsLink.Size = New System.Drawing.Size(85, 19)
        Me.TermsLink.TabIndex = 163
        Me.TermsLink.TabStop = True
        Me.TermsLink.Text = "terms of use"
        '
        'FirstSetupForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(896, 449)
        Me.Controls.Add(Me.TermsLink)
        Me.Controls.Add(Me.TermsCheckBox)
        Me.Controls.Add(Me.SaveButton)
        Me.Controls.Add(Me.PreferencesBox)
        Me.Controls.Add(Me.CompanyLogoBox)
        Me.Controls.Add(Me.OtherDetailsBox)
        Me.Controls.Add(Me.CompanyDetailsBox)
        Me.Controls.Add(Me.WelcomeLabel)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmfirstsetup"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Welcome"
        Me.CompanyDetailsBox.ResumeLayout(False)
        Me.CompanyDetailsBox.PerformLayout()
        CType(Me.EmailErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PinErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PhoneErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StateErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CityErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NameErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.OtherDetailsBox.ResumeLayout(False)
        Me.OtherDetailsBox.PerformLayout()
        Me.CompanyLogoBox.ResumeLayout(False)
        CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PreferencesBox.ResumeLayout(False)
        Me.PreferencesBox.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents WelcomeLabel As Label
    Friend WithEvents CompanyDetailsBox As GroupBox
    Friend WithEvents EmailErrorIcon As PictureBox
    Friend WithEvents PinErrorIcon As PictureBox
    Friend WithEvents StateRequiredLabel As Label
    Friend WithEvents CityRequiredLabel As Label
    Friend WithEvents PhoneRequiredLabel As Label
    Friend WithEvents PhoneErrorIcon As PictureBox
    Friend WithEvents StateErrorIcon As PictureBox
    Friend WithEvents CityErrorIcon As PictureBox
    Friend WithEvents PhoneTextBox As TextBox
    Friend WithEvents PhoneLabel As Label
    Friend WithEvents StateComboBox As ComboBox
    Friend WithEvents EmailTextBox As TextBox
    Friend WithEvents EmailLabel As Label
    Friend WithEvents CountryTextBox As TextBox
    Friend WithEvents CountryLabel As Label
    Friend WithEvents CompanyNameTextBox As TextBox
    Friend WithEvents PinCodeTextBox As TextBox
    Friend WithEvents PinCodeLabel As Label
    Friend WithEvents StateLabel As Label
    Friend WithEvents CityTextBox As TextBox
    Friend WithEvents CityLabel As Label
    Friend WithEvents NameErrorIcon As PictureBox
    Friend WithEvents NameRequiredLabel As Label
    Friend WithEvents AddressTextBox As TextBox
    Friend WithEvents BusinessNameLabel As Label
    Friend WithEvents AddressLabel As Label
    Friend WithEvents OtherDetailsBox As GroupBox
    Friend WithEvents TaxMethodComboBox As ComboBox
    Friend WithEvents GstinTextBox As TextBox
    Friend WithEvents TaxMethodLabel As Label
    Friend WithEvents GstinLabel As Label
    Friend WithEvents CompanyLogoBox As GroupBox
    Friend WithEvents NoLogoLabel As Label
    Friend WithEvents LogoPictureBox As PictureBox
    Friend WithEvents RemoveLogoButton As Button
    Friend WithEvents SelectLogoButton As Button
    Friend WithEvents PrintSizeLabel As Label
    Friend WithEvents PrintSizeComboBox As ComboBox
    Friend WithEvents PreferencesBox As GroupBox
    Friend WithEvents CessCheckBox As CheckBox
    Friend WithEvents SaveButton As Button
    Friend WithEvents TermsCheckBox As CheckBox
    Friend WithEvents TermsLink As LinkLabel
    Friend WithEvents PanTextBox As TextBox
    Friend WithEvents PanLabel As Label
    Friend WithEvents ManufacturingCheckBox As CheckBox
End Class
