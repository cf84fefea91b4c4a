<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class CompanyInfoForm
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CompanyInfoForm))
        Me.CompanyNameBox = New System.Windows.Forms.TextBox()
        Me.PinCodeLabel = New System.Windows.Forms.Label()
        Me.StateLabel = New System.Windows.Forms.Label()
        Me.CityBox = New System.Windows.Forms.TextBox()
        Me.CityLabel = New System.Windows.Forms.Label()
        Me.PinCodeBox = New System.Windows.Forms.TextBox()
        Me.NameRequiredMark = New System.Windows.Forms.Label()
        Me.AddressBox = New System.Windows.Forms.TextBox()
        Me.AddressLabel = New System.Windows.Forms.Label()
        Me.StateComboBox = New System.Windows.Forms.ComboBox()
        Me.EmailBox = New System.Windows.Forms.TextBox()
        Me.EmailLabel = New System.Windows.Forms.Label()
        Me.CountryBox = New System.Windows.Forms.TextBox()
        Me.CompanyDetailsGroup = New System.Windows.Forms.GroupBox()
        Me.EmailErrorIcon = New System.Windows.Forms.PictureBox()
        Me.PinCodeErrorIcon = New System.Windows.Forms.PictureBox()
        Me.StateRequiredMark = New System.Windows.Forms.Label()
        Me.CityRequiredMark = New System.Windows.Forms.Label()
        Me.PhoneRequiredMark = New System.Windows.Forms.Label()
        Me.PhoneErrorIcon = New System.Windows.Forms.PictureBox()
        Me.StateErrorIcon = New System.Windows.Forms.PictureBox()
        Me.CityErrorIcon = New System.Windows.Forms.PictureBox()
        Me.PhoneBox = New System.Windows.Forms.TextBox()
        Me.PhoneLabel = New System.Windows.Forms.Label()
        Me.CountryLabel = New System.Windows.Forms.Label()
        Me.NameErrorIcon = New System.Windows.Forms.PictureBox()
        Me.BusinessNameLabel = New System.Windows.Forms.Label()
        Me.ActionsGroup = New System.Windows.Forms.GroupBox()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.CompanyLogoGroup = New System.Windows.Forms.GroupBox()
        Me.LogoSizeHintLabel = New System.Windows.Forms.Label()
        Me.NoLogoLabel = New System.Windows.Forms.Label()
        Me.LogoPictureBox = New System.Windows.Forms.PictureBox()
        Me.RemoveLogoButton = New System.Windows.Forms.Button()
        Me.SelectLogoButton = New System.Windows.Forms.Button()
        Me.OtherDetailsGroup = New System.Windows.Forms.GroupBox()
        Me.PanBox = New System.Windows.Forms.TextBox()
        Me.TaxMethodComboBox = New System.Windows.Forms.ComboBox()
        Me.GstinBox = New System.Windows.Forms.TextBox()
        Me.PanLabel = New System.Windows.Forms.Label()
        Me.TaxMethodLabel = New System.Windows.Forms.Label()
        Me.GstinLabel = New System.Windows.Forms.Label()
        Me.CurrencyComboBox = New System.Windows.Forms.ComboBox()
        Me.CurrencyLabel = New System.Windows.Forms.Label()
        Me.HintToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.RemoveSignatureButton = New System.Windows.Forms.Button()
        Me.SelectSignatureButton = New System.Windows.Forms.Button()
        Me.SignatureGroup = New System.Windows.Forms.GroupBox()
        Me.SignatureSizeHintLabel = New System.Windows.Forms.Label()
        Me.NoSignatureLabel = New System.Windows.Forms.Label()
        Me.SignaturePictureBox = New System.Windows.Forms.PictureBox()
        Me.CompanyDetailsGroup.SuspendLayout()
        CType(Me.EmailErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PinCodeErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PhoneErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StateErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CityErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NameErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ActionsGroup.SuspendLayout()
        Me.CompanyLogoGroup.SuspendLayout()
        CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.OtherDetailsGroup.SuspendLayout()
        Me.SignatureGroup.SuspendLayout()
        CType(Me.SignaturePictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CompanyNameBox
        '
        Me.CompanyNameBox.Location = New System.Drawing.Point(152, 26)
        Me.CompanyNameBox.MaxLength = 50
        Me.CompanyNameBox.Name = "txtcompanyname"
        Me.CompanyNameBox.Size = New System.Drawing.Size(244, 23)
        Me.CompanyNameBox.TabIndex = 0
        '
        'PinCodeLabel
        '
        Me.PinCodeLabel.AutoSize = True
        Me.PinCodeLabel.Location = New System.Drawing.Point(22, 203)
        Me.PinCodeLabel.Name = "Label23"
        Me.PinCodeLabel.Size = New System.Drawing.Size(55, 15)
        Me.PinCodeLabel.TabIndex = 153
        Me.PinCodeLabel.Text = "Pin Code"
        '
        'StateLabel
        '
        Me.StateLabel.AutoSize = True
        Me.StateLabel.Location = New System.Drawing.Point(22, 169)
        Me.StateLabel.Name = "Label21"
        Me.StateLabel.Size = New System.Drawing.Size(33, 15)
        Me.StateLabel.TabIndex = 151
        Me.StateLabel.Text = "State"
        '
        'CityBox
        '
        Me.CityBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.CityBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.CityBox.Location = New System.Drawing.Point(152, 132)
        Me.CityBox.MaxLength = 50
        Me.CityBox.Name = "txtcity"
        Me.CityBox.Size = New System.Drawing.Size(244, 23)
        Me.CityBox.TabIndex = 2
        '
        'CityLabel
        '
        Me.CityLabel.AutoSize = True
        Me.CityLabel.Location = New System.Drawing.Point(22, 136)
        Me.CityLabel.Name = "Label19"
        Me.CityLabel.Size = New System.Drawing.Size(28, 15)
        Me.CityLabel.TabIndex = 149
        Me.CityLabel.Text = "City"
        '
        'PinCodeBox
        '
        Me.PinCodeBox.Location = New System.Drawing.Point(152, 200)
        Me.PinCodeBox.MaxLength = 6
        Me.PinCodeBox.Name = "txtpin"
        Me.PinCodeBox.Size = New System.Drawing.Size(244, 23)
        Me.PinCodeBox.TabIndex = 4
        '
        'NameRequiredMark
        '
        Me.NameRequiredMark.AutoSize = True
        Me.NameRequiredMark.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NameRequiredMark.ForeColor = System.Drawing.Color.Red
        Me.NameRequiredMark.Location = New System.Drawing.Point(106, 26)
        Me.NameRequiredMark.Name = "Label6"
        Me.NameRequiredMark.Size = New System.Drawing.Size(12, 15)
        Me.NameRequiredMark.TabIndex = 127
        Me.NameRequiredMark.Text = "*"
        '
        'AddressBox
        '
        Me.AddressBox.Location = New System.Drawing.Point(152, 60)
        Me.AddressBox.MaxLength = 200
        Me.AddressBox.Multiline = True
        Me.AddressBox.Name = "txtaddress"
        Me.AddressBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.AddressBox.Size = New System.Drawing.Size(244, 60)
        Me.AddressBox.TabIndex = 1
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
        'StateComboBox
        '
        Me.StateComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.StateComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.StateComboBox.FormattingEnabled = True
        Me.StateComboBox.Location = New System.Drawing.Point(152, 166)
        Me.StateComboBox.MaxLength = 50
        Me.StateComboBox.Name = "cmbstate"
        Me.StateComboBox.Size = New System.Drawing.Size(244, 23)
        Me.StateComboBox.TabIndex = 3
        '
        'EmailBox
        '
        Me.EmailBox.Location = New System.Drawing.Point(152, 268)
        Me.EmailBox.MaxLength = 50
        Me.EmailBox.Name = "txtemail"
        Me.EmailBox.Size = New System.Drawing.Size(244, 23)
        Me.EmailBox.TabIndex = 6
        '
        'EmailLabel
        '
        Me.EmailLabel.AutoSize = True
        Me.EmailLabel.Location = New System.Drawing.Point(22, 271)
        Me.EmailLabel.Name = "Label4"
        Me.EmailLabel.Size = New System.Drawing.Size(36, 15)
        Me.EmailLabel.TabIndex = 158
        Me.EmailLabel.Text = "Email"
        '
        'CountryBox
        '
        Me.CountryBox.Enabled = False
        Me.CountryBox.Location = New System.Drawing.Point(152, 234)
        Me.CountryBox.MaxLength = 50
        Me.CountryBox.Name = "txtcountry"
        Me.CountryBox.Size = New System.Drawing.Size(244, 23)
        Me.CountryBox.TabIndex = 5
        Me.CountryBox.Text = "India"
        '
        'CompanyDetailsGroup
        '
        Me.CompanyDetailsGroup.Controls.Add(Me.EmailErrorIcon)
        Me.CompanyDetailsGroup.Controls.Add(Me.PinCodeErrorIcon)
        Me.CompanyDetailsGroup.Controls.Add(Me.StateRequiredMark)
        Me.CompanyDetailsGroup.Controls.Add(Me.CityRequiredMark)
        Me.CompanyDetailsGroup.Controls.Add(Me.PhoneRequiredMark)
        Me.CompanyDetailsGroup.Controls.Add(Me.PhoneErrorIcon)
        Me.CompanyDetailsGroup.Controls.Add(Me.StateErrorIcon)
        Me.CompanyDetailsGroup.Controls.Add(Me.CityErrorIcon)
        Me.CompanyDetailsGroup.Controls.Add(Me.PhoneBox)
        Me.CompanyDetailsGroup.Controls.Add(Me.PhoneLabel)
        Me.CompanyDetailsGroup.Controls.Add(Me.StateComboBox)
        Me.CompanyDetailsGroup.Controls.Add(Me.EmailBox)
        Me.CompanyDetailsGroup.Controls.Add(Me.EmailLabel)
        Me.CompanyDetailsGroup.Controls.Add(Me.CountryBox)
        Me.CompanyDetailsGroup.Controls.Add(Me.CountryLabel)
        Me.CompanyDetailsGroup.Controls.Add(Me.CompanyNameBox)
        Me.CompanyDetailsGroup.Controls.Add(Me.PinCodeBox)
        Me.CompanyDetailsGroup.Controls.Add(Me.PinCodeLabel)
        Me.CompanyDetailsGroup.Controls.Add(Me.StateLabel)
        Me.CompanyDetailsGroup.Controls.Add(Me.CityBox)
        Me.CompanyDetailsGroup.Controls.Add(Me.CityLabel)
        Me.CompanyDetailsGroup.Controls.Add(Me.NameErrorIcon)
        Me.CompanyDetailsGroup.Controls.Add(Me.NameRequiredMark)
        Me.CompanyDetailsGroup.Controls.Add(Me.AddressBox)
        Me.CompanyDetailsGroup.Controls.Add(Me.BusinessNameLabel)
        Me.CompanyDetailsGroup.Controls.Add(Me.AddressLabel)
        Me.CompanyDetailsGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CompanyDetailsGroup.Location = New System.Drawing.Point(12, 10)
        Me.CompanyDetailsGroup.Name = "GroupBox1"
        Me.CompanyDetailsGroup.Size = New System.Drawing.Size(431, 337)
        Me.CompanyDetailsGroup.TabIndex = 156
        Me.CompanyDetailsGroup.TabStop = False
        Me.CompanyDetailsGroup.Text = "Company Details"
        '
        'EmailErrorIcon
        '
        Me.EmailErrorIcon.Image = ImageResources.IconError24
        Me.EmailErrorIcon.Location = New System.Drawing.Point(401, 267)
        Me.EmailErrorIcon.Name = "ErrorEmail"
        Me.EmailErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.EmailErrorIcon.TabIndex = 168
        Me.EmailErrorIcon.TabStop = False
        Me.EmailErrorIcon.Visible = False
        '
        'PinCodeErrorIcon
        '
        Me.PinCodeErrorIcon.Image = ImageResources.IconError24
        Me.PinCodeErrorIcon.Location = New System.Drawing.Point(401, 199)
        Me.PinCodeErrorIcon.Name = "ErrorPin"
        Me.PinCodeErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.PinCodeErrorIcon.TabIndex = 167
        Me.PinCodeErrorIcon.TabStop = False
        Me.PinCodeErrorIcon.Visible = False
        '
        'StateRequiredMark
        '
        Me.StateRequiredMark.AutoSize = True
        Me.StateRequiredMark.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StateRequiredMark.ForeColor = System.Drawing.Color.Red
        Me.StateRequiredMark.Location = New System.Drawing.Point(52, 166)
        Me.StateRequiredMark.Name = "Label9"
        Me.StateRequiredMark.Size = New System.Drawing.Size(12, 15)
        Me.StateRequiredMark.TabIndex = 166
        Me.StateRequiredMark.Text = "*"
        '
        'CityRequiredMark
        '
        Me.CityRequiredMark.AutoSize = True
        Me.CityRequiredMark.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CityRequiredMark.ForeColor = System.Drawing.Color.Red
        Me.CityRequiredMark.Location = New System.Drawing.Point(46, 133)
        Me.CityRequiredMark.Name = "Label2"
        Me.CityRequiredMark.Size = New System.Drawing.Size(12, 15)
        Me.CityRequiredMark.TabIndex = 165
        Me.CityRequiredMark.Text = "*"
        '
        'PhoneRequiredMark
        '
        Me.PhoneRequiredMark.AutoSize = True
        Me.PhoneRequiredMark.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PhoneRequiredMark.ForeColor = System.Drawing.Color.Red
        Me.PhoneRequiredMark.Location = New System.Drawing.Point(59, 302)
        Me.PhoneRequiredMark.Name = "Label8"
        Me.PhoneRequiredMark.Size = New System.Drawing.Size(12, 15)
        Me.PhoneRequiredMark.TabIndex = 164
        Me.PhoneRequiredMark.Text = "*"
        '
        'PhoneErrorIcon
        '
        Me.PhoneErrorIcon.Image = ImageResources.IconError24
        Me.PhoneErrorIcon.Location = New System.Drawing.Point(402, 301)
        Me.PhoneErrorIcon.Name = "ErrorPhone"
        Me.PhoneErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.PhoneErrorIcon.TabIndex = 163
        Me.PhoneErrorIcon.TabStop = False
        Me.PhoneErrorIcon.Visible = False
        '
        'StateErrorIcon
        '
        Me.StateErrorIcon.Image = ImageResources.IconError24
        Me.StateErrorIcon.Location = New System.Drawing.Point(402, 165)
        Me.StateErrorIcon.Name = "ErrorState"
        Me.StateErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.StateErrorIcon.TabIndex = 162
        Me.StateErrorIcon.TabStop = False
        Me.StateErrorIcon.Visible = False
        '
        'CityErrorIcon
        '
        Me.CityErrorIcon.Image = ImageResources.IconError24
        Me.CityErrorIcon.Location = New System.Drawing.Point(402, 131)
        Me.CityErrorIcon.Name = "ErrorCity"
        Me.CityErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.CityErrorIcon.TabIndex = 161
        Me.CityErrorIcon.TabStop = False
        Me.CityErrorIcon.Visible = False
        '
        'PhoneBox
        '
        Me.PhoneBox.Location = New System.Drawing.Point(152, 302)
        Me.PhoneBox.MaxLength = 15
        Me.PhoneBox.Name = "txtphone"
        Me.PhoneBox.Size = New System.Drawing.Size(244, 23)
        Me.PhoneBox.TabIndex = 7
        '
        'PhoneLabel
        '
        Me.PhoneLabel.AutoSize = True
        Me.PhoneLabel.Location = New System.Drawing.Point(22, 305)
        Me.PhoneLabel.Name = "Label7"
        Me.PhoneLabel.Size = New System.Drawing.Size(41, 15)
        Me.PhoneLabel.TabIndex = 160
        Me.PhoneLabel.Text = "Phone"
        '
        'CountryLabel
        '
        Me.CountryLabel.AutoSize = True
        Me.CountryLabel.Location = New System.Drawing.Point(22, 237)
        Me.CountryLabel.Name = "Label1"
        Me.CountryLabel.Size = New System.Drawing.Size(50, 15)
        Me.CountryLabel.TabIndex = 156
        Me.CountryLabel.Text = "Country"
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
        'BusinessNameLabel
        '
        Me.BusinessNameLabel.AutoSize = True
        Me.BusinessNameLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BusinessNameLabel.Location = New System.Drawing.Point(22, 29)
        Me.BusinessNameLabel.Name = "Label15"
        Me.BusinessNameLabel.Size = New System.Drawing.Size(87, 15)
        Me.BusinessNameLabel.TabIndex = 18
        Me.BusinessNameLabel.Text = "Business Name"
        '
        'ActionsGroup
        '
        Me.ActionsGroup.Controls.Add(Me.SaveButton)
        Me.ActionsGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ActionsGroup.Location = New System.Drawing.Point(793, 489)
        Me.ActionsGroup.Name = "GroupBox7"
        Me.ActionsGroup.Size = New System.Drawing.Size(95, 60)
        Me.ActionsGroup.TabIndex = 159
        Me.ActionsGroup.TabStop = False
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
        Me.SaveButton.TabIndex = 8
        Me.SaveButton.Text = "Save"
        Me.SaveButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SaveButton.UseVisualStyleBackColor = False
        '
        'CompanyLogoGroup
        '
        Me.CompanyLogoGroup.Controls.Add(Me.LogoSizeHintLabel)
        Me.CompanyLogoGroup.Controls.Add(Me.NoLogoLabel)
        Me.CompanyLogoGroup.Controls.Add(Me.LogoPictureBox)
        Me.CompanyLogoGroup.Controls.Add(Me.RemoveLogoButton)
        Me.CompanyLogoGroup.Controls.Add(Me.SelectLogoButton)
        Me.CompanyLogoGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CompanyLogoGroup.Location = New System.Drawing.Point(457, 12)
        Me.CompanyLogoGroup.Name = "GroupBox2"
        Me.CompanyLogoGroup.Size = New System.Drawing.Size(431, 190)
        Me.CompanyLogoGroup.TabIndex = 158
        Me.CompanyLogoGroup.TabStop = False
        Me.CompanyLogoGroup.Text = "Company Logo"
        '
        'LogoSizeHintLabel
        '
        Me.LogoSizeHintLabel.AutoSize = True
        Me.LogoSizeHintLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LogoSizeHintLabel.ForeColor = System.Drawing.Color.DarkGray
        Me.LogoSizeHintLabel.Location = New System.Drawing.Point(182, 159)
        Me.LogoSizeHintLabel.Name = "Label14"
        Me.LogoSizeHintLabel.Size = New System.Drawing.Size(199, 15)
        Me.LogoSizeHintLabel.TabIndex = 170
        Me.LogoSizeHintLabel.Text = "Recommended Size : 500 x 500 pixels"
        '
        'NoLogoLabel
        '
        Me.NoLogoLabel.Font = New System.Drawing.Font("Segoe UI", 14.25!)
        Me.NoLogoLabel.ForeColor = System.Drawing.Color.Silver
        Me.NoLogoLabel.Location = New System.Drawing.Point(152, 88)
        Me.NoLogoLabel.Name = "lblnologo"
        Me.NoLogoLabel.Size = New System.Drawing.Size(253, 24)
        Me.NoLogoLabel.TabIndex = 165
        Me.NoLogoLabel.Text = "your logo here!!"
        Me.NoLogoLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LogoPictureBox
        '
        Me.LogoPictureBox.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.LogoPictureBox.Location = New System.Drawing.Point(152, 43)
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
        Me.RemoveLogoButton.Location = New System.Drawing.Point(75, 109)
        Me.RemoveLogoButton.Name = "btnremovelogo"
        Me.RemoveLogoButton.Size = New System.Drawing.Size(42, 42)
        Me.RemoveLogoButton.TabIndex = 1
        Me.HintToolTip.SetToolTip(Me.RemoveLogoButton, "Remove logo")
        Me.RemoveLogoButton.UseVisualStyleBackColor = False
        '
        'SelectLogoButton
        '
        Me.SelectLogoButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SelectLogoButton.FlatAppearance.BorderSize = 0
        Me.SelectLogoButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SelectLogoButton.Image = ImageResources.IconUpload18
        Me.SelectLogoButton.Location = New System.Drawing.Point(75, 48)
        Me.SelectLogoButton.Name = "btnselectlogo"
        Me.SelectLogoButton.Size = New System.Drawing.Size(42, 42)
        Me.SelectLogoButton.TabIndex = 0
        Me.HintToolTip.SetToolTip(Me.SelectLogoButton, "Upload logo")
        Me.SelectLogoButton.UseVisualStyleBackColor = False
        '
        'OtherDetailsGroup
        '
        Me.OtherDetailsGroup.Controls.Add(Me.PanBox)
        Me.OtherDetailsGroup.Controls.Add(Me.TaxMethodComboBox)
        Me.OtherDetailsGroup.Controls.Add(Me.GstinBox)
        Me.OtherDetailsGroup.Controls.Add(Me.PanLabel)
        Me.OtherDetailsGroup.Controls.Add(Me.TaxMethodLabel)
        Me.OtherDetailsGroup.Controls.Add(Me.GstinLabel)
        Me.OtherDetailsGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OtherDetailsGroup.Location = New System.Drawing.Point(12, 353)
        Me.OtherDetailsGroup.Name = "GroupBox3"
        Me.OtherDetailsGroup.Size = New System.Drawing.Size(431, 130)
        Me.OtherDetailsGroup.TabIndex = 157
        Me.OtherDetailsGroup.TabStop = False
        Me.OtherDetailsGroup.Text = "Other Details"
        '
        'PanBox
        '
        Me.PanBox.Location = New System.Drawing.Point(152, 26)
        Me.PanBox.MaxLength = 10
        Me.PanBox.Name = "txtpan"
        Me.PanBox.Size = New System.Drawing.Size(244, 23)
        Me.PanBox.TabIndex = 8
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
        Me.HintToolTip.SetToolTip(Me.TaxMethodComboBox, "Set taxation method followed")
        '
        'GstinBox
        '
        Me.GstinBox.Location = New System.Drawing.Point(152, 60)
        Me.GstinBox.MaxLength = 15
        Me.GstinBox.Name = "txtgstin"
        Me.GstinBox.Size = New System.Drawing.Size(244, 23)
        Me.GstinBox.TabIndex = 9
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
        'CurrencyComboBox
        '
        Me.CurrencyComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.CurrencyComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CurrencyComboBox.Enabled = False
        Me.CurrencyComboBox.FormattingEnabled = True
        Me.CurrencyComboBox.Items.AddRange(New Object() {"Indian Rupee"})
        Me.CurrencyComboBox.Location = New System.Drawing.Point(636, 419)
        Me.CurrencyComboBox.MaxLength = 50
        Me.CurrencyComboBox.Name = "cmbcurrency"
        Me.CurrencyComboBox.Size = New System.Drawing.Size(244, 21)
        Me.CurrencyComboBox.TabIndex = 11
        Me.CurrencyComboBox.Visible = False
        '
        'CurrencyLabel
        '
        Me.CurrencyLabel.AutoSize = True
        Me.CurrencyLabel.Location = New System.Drawing.Point(506, 422)
        Me.CurrencyLabel.Name = "Label3"
        Me.CurrencyLabel.Size = New System.Drawing.Size(49, 13)
        Me.CurrencyLabel.TabIndex = 160
        Me.CurrencyLabel.Text = "Currency"
        Me.CurrencyLabel.Visible = False
        '
        'RemoveSignatureButton
        '
        Me.RemoveSignatureButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RemoveSignatureButton.FlatAppearance.BorderSize = 0
        Me.RemoveSignatureButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RemoveSignatureButton.Image = ImageResources.IconDelete24
        Me.RemoveSignatureButton.Location = New System.Drawing.Point(75, 109)
        Me.RemoveSignatureButton.Name = "btnremovesignature"
        Me.RemoveSignatureButton.Size = New System.Drawing.Size(42, 42)
        Me.RemoveSignatureButton.TabIndex = 1
        Me.HintToolTip.SetToolTip(Me.RemoveSignatureButton, "Remove logo")
        Me.RemoveSignatureButton.UseVisualStyleBackColor = False
        '
        'SelectSignatureButton
        '
        Me.SelectSignatureButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SelectSignatureButton.FlatAppearance.BorderSize = 0
        Me.SelectSignatureButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SelectSignatureButton.Image = ImageResources.IconUpload18
        Me.SelectSignatureButton.Location = New System.Drawing.Point(75, 48)
        Me.SelectSignatureButton.Name = "btnselectsignature"
        Me.SelectSignatureButton.Size = New System.Drawing.Size(42, 42)
        Me.SelectSignatureButton.TabIndex = 0
        Me.HintToolTip.SetToolTip(Me.SelectSignatureButton, "Upload logo")
        Me.SelectSignatureButton.UseVisualStyleBackColor = False
        '
        'SignatureGroup
        '
        Me.SignatureGroup.Controls.Add(Me.SignatureSizeHintLabel)
        Me.SignatureGroup.Controls.Add(Me.NoSignatureLabel)
        Me.SignatureGroup.Controls.Add(Me.SignaturePictureBox)
        Me.SignatureGroup.Controls.Add(Me.RemoveSignatureButton)
        Me.SignatureGroup.Controls.Add(Me.SelectSignatureButton)
        Me.SignatureGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SignatureGroup.Location = New System.Drawing.Point(457, 208)
        Me.SignatureGroup.Name = "GroupBox4"
        Me.SignatureGroup.Size = New System.Drawing.Size(431, 190)
        Me.SignatureGroup.TabIndex = 166
        Me.SignatureGroup.TabStop = False
        Me.SignatureGroup.Text = "Signature"
        '
        'SignatureSizeHintLabel
        '
        Me.SignatureSizeHintLabel.AutoSize = True
        Me.SignatureSizeHintLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SignatureSizeHintLabel.ForeColor = System.Drawing.Color.DarkGray
        Me.SignatureSizeHintLabel.Location = New System.Drawing.Point(183, 159)
        Me.SignatureSizeHintLabel.Name = "Label13"
        Me.SignatureSizeHintLabel.Size = New System.Drawing.Size(199, 15)
        Me.SignatureSizeHintLabel.TabIndex = 169
        Me.SignatureSizeHintLabel.Text = "Recommended Size : 500 x 110 pixels"
        '
        'NoSignatureLabel
        '
        Me.NoSignatureLabel.Font = New System.Drawing.Font("Segoe UI", 14.25!)
        Me.NoSignatureLabel.ForeColor = System.Drawing.Color.Silver
        Me.NoSignatureLabel.Location = New System.Drawing.Point(152, 88)
        Me.NoSignatureLabel.Name = "lblnosignature"
        Me.NoSignatureLabel.Size = New System.Drawing.Size(253, 24)
        Me.NoSignatureLabel.TabIndex = 165
        Me.NoSignatureLabel.Text = "your signature here!!"
        Me.NoSignatureLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SignaturePictureBox
        '
        Me.SignaturePictureBox.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.SignaturePictureBox.Location = New System.Drawing.Point(152, 43)
        Me.SignaturePictureBox.Name = "imagesignature"
        Me.SignaturePictureBox.Size = New System.Drawing.Size(253, 113)
        Me.SignaturePictureBox.TabIndex = 2
        Me.SignaturePictureBox.TabStop = False
        Me.SignaturePictureBox.Visible = False
        '
        'CompanyInfoForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(900, 558)
        Me.Controls.Add(Me.CurrencyComboBox)
        Me.Controls.Add(Me.CurrencyLabel)
        Me.Controls.Add(Me.SignatureGroup)
        Me.Controls.Add(Me.OtherDetailsGroup)
        Me.Controls.Add(Me.CompanyLogoGroup)
        Me.Controls.Add(Me.CompanyDetailsGroup)
        Me.Controls.Add(Me.ActionsGroup)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmcompanyinfo"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Company Setup"
        Me.CompanyDetailsGroup.ResumeLayout(False)
        Me.CompanyDetailsGroup.PerformLayout()
        CType(Me.EmailErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PinCodeErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PhoneErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StateErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CityErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NameErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ActionsGroup.ResumeLayout(False)
        Me.CompanyLogoGroup.ResumeLayout(False)
        Me.CompanyLogoGroup.PerformLayout()
        CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.OtherDetailsGroup.ResumeLayout(False)
        Me.OtherDetailsGroup.PerformLayout()
        Me.SignatureGroup.ResumeLayout(False)
        Me.SignatureGroup.PerformLayout()
        CType(Me.SignaturePictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents CompanyNameBox As TextBox
    Friend WithEvents PinCodeLabel As Label
    Friend WithEvents StateLabel As Label
    Friend WithEvents CityBox As TextBox
    Friend WithEvents CityLabel As Label
    Friend WithEvents NameErrorIcon As PictureBox
    Friend WithEvents PinCodeBox As TextBox
    Friend WithEvents NameRequiredMark As Label
    Friend WithEvents AddressBox As TextBox
    Friend WithEvents AddressLabel As Label
    Friend WithEvents StateComboBox As ComboBox
    Friend WithEvents EmailBox As TextBox
    Friend WithEvents EmailLabel As Label
    Friend WithEvents CountryBox As TextBox
    Friend WithEvents CompanyDetailsGroup As GroupBox
    Friend WithEvents CountryLabel As Label
    Friend WithEvents BusinessNameLabel As Label
    Friend WithEvents SaveButton As Button
    Friend WithEvents ActionsGroup As GroupBox
    Friend WithEvents PhoneErrorIcon As PictureBox
    Friend WithEvents StateErrorIcon As PictureBox
    Friend WithEvents CityErrorIcon As PictureBox
    Friend WithEvents PhoneBox As TextBox
    Friend WithEvents PhoneLabel As Label
    Friend WithEvents CompanyLogoGroup As GroupBox
    Friend WithEvents LogoPictureBox As PictureBox
    Friend WithEvents RemoveLogoButton As Button
    Friend WithEvents SelectLogoButton As Button
    Friend WithEvents OtherDetailsGroup As GroupBox
    Friend WithEvents PanBox As TextBox
    Friend WithEvents TaxMethodComboBox As ComboBox
    Friend WithEvents GstinBox As TextBox
    Friend WithEvents PanLabel As Label
    Friend WithEvents TaxMethodLabel As Label
    Friend WithEvents GstinLabel As Label
    Friend WithEvents CurrencyComboBox As ComboBox
    Friend WithEvents CurrencyLabel As Label
    Friend WithEvents PhoneRequiredMark As Label
    Friend WithEvents NoLogoLabel As Label
    Friend WithEvents HintToolTip As ToolTip
    Friend WithEvents StateRequiredMark As Label
    Friend WithEvents CityRequiredMark As Label
    Friend WithEvents SignatureGroup As GroupBox
    Friend WithEvents NoSignatureLabel As Label
    Friend WithEvents SignaturePictureBox As PictureBox
    Friend WithEvents RemoveSignatureButton As Button
    Friend WithEvents SelectSignatureButton As Button
    Friend WithEvents EmailErrorIcon As PictureBox
    Friend WithEvents PinCodeErrorIcon As PictureBox
    Friend WithEvents LogoSizeHintLabel As Label
    Friend WithEvents SignatureSizeHintLabel As Label
End Class
