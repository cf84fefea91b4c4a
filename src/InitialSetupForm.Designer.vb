<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class InitialSetupForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(InitialSetupForm))
        Me.IntroLabel = New System.Windows.Forms.Label()
        Me.BusinessNameLabel = New System.Windows.Forms.Label()
        Me.BusinessNameTextBox = New System.Windows.Forms.TextBox()
        Me.BusinessNameRequiredMark = New System.Windows.Forms.Label()
        Me.CountryComboBox = New System.Windows.Forms.ComboBox()
        Me.CountryLabel = New System.Windows.Forms.Label()
        Me.IndustryTypeComboBox = New System.Windows.Forms.ComboBox()
        Me.IndustryTypeLabel = New System.Windows.Forms.Label()
        Me.StateComboBox = New System.Windows.Forms.ComboBox()
        Me.StateLabel = New System.Windows.Forms.Label()
        Me.CityTextBox = New System.Windows.Forms.TextBox()
        Me.CityLabel = New System.Windows.Forms.Label()
        Me.PhoneTextBox = New System.Windows.Forms.TextBox()
        Me.PhoneLabel = New System.Windows.Forms.Label()
        Me.PinTextBox = New System.Windows.Forms.TextBox()
        Me.PinLabel = New System.Windows.Forms.Label()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.BackButton = New System.Windows.Forms.Button()
        Me.BusinessPanel = New System.Windows.Forms.Panel()
        Me.WelcomeLabel = New System.Windows.Forms.Label()
        Me.EmailErrorIcon = New System.Windows.Forms.PictureBox()
        Me.EmailTextBox = New System.Windows.Forms.TextBox()
        Me.EmailLabel = New System.Windows.Forms.Label()
        Me.BusinessTypeErrorIcon = New System.Windows.Forms.PictureBox()
        Me.BusinessTypeRequiredMark = New System.Windows.Forms.Label()
        Me.BusinessTypeComboBox = New System.Windows.Forms.ComboBox()
        Me.BusinessTypeLabel = New System.Windows.Forms.Label()
        Me.PhoneErrorIcon = New System.Windows.Forms.PictureBox()
        Me.PinErrorIcon = New System.Windows.Forms.PictureBox()
        Me.CityErrorIcon = New System.Windows.Forms.PictureBox()
        Me.StateErrorIcon = New System.Windows.Forms.PictureBox()
        Me.IndustryErrorIcon = New System.Windows.Forms.PictureBox()
        Me.BusinessNameErrorIcon = New System.Windows.Forms.PictureBox()
        Me.PhoneRequiredMark = New System.Windows.Forms.Label()
        Me.CityRequiredMark = New System.Windows.Forms.Label()
        Me.StateRequiredMark = New System.Windows.Forms.Label()
        Me.CountryRequiredMark = New System.Windows.Forms.Label()
        Me.IndustryRequiredMark = New System.Windows.Forms.Label()
        Me.BusinessPanel.SuspendLayout()
        CType(Me.EmailErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BusinessTypeErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PhoneErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PinErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CityErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StateErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IndustryErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BusinessNameErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'IntroLabel
        '
        Me.IntroLabel.AutoSize = True
        Me.IntroLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.IntroLabel.Location = New System.Drawing.Point(27, 60)
        Me.IntroLabel.Name = "Label15"
        Me.IntroLabel.Size = New System.Drawing.Size(354, 19)
        Me.IntroLabel.TabIndex = 20
        Me.IntroLabel.Text = "To start using software you need to setup company first."
        '
        'BusinessNameLabel
        '
        Me.BusinessNameLabel.AutoSize = True
        Me.BusinessNameLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.BusinessNameLabel.Location = New System.Drawing.Point(29, 86)
        Me.BusinessNameLabel.Name = "Label1"
        Me.BusinessNameLabel.Size = New System.Drawing.Size(101, 19)
        Me.BusinessNameLabel.TabIndex = 21
        Me.BusinessNameLabel.Text = "Business Name"
        '
        'BusinessNameTextBox
        '
        Me.BusinessNameTextBox.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.BusinessNameTextBox.Location = New System.Drawing.Point(33, 108)
        Me.BusinessNameTextBox.MaxLength = 50
        Me.BusinessNameTextBox.Name = "txtbusinessname"
        Me.BusinessNameTextBox.Size = New System.Drawing.Size(516, 25)
        Me.BusinessNameTextBox.TabIndex = 0
        '
        'BusinessNameRequiredMark
        '
        Me.BusinessNameRequiredMark.AutoSize = True
        Me.BusinessNameRequiredMark.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.BusinessNameRequiredMark.ForeColor = System.Drawing.Color.Red
        Me.BusinessNameRequiredMark.Location = New System.Drawing.Point(125, 82)
        Me.BusinessNameRequiredMark.Name = "Label6"
        Me.BusinessNameRequiredMark.Size = New System.Drawing.Size(15, 19)
        Me.BusinessNameRequiredMark.TabIndex = 128
        Me.BusinessNameRequiredMark.Text = "*"
        '
        'CountryComboBox
        '
        Me.CountryComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CountryComboBox.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CountryComboBox.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.CountryComboBox.FormattingEnabled = True
        Me.CountryComboBox.Items.AddRange(New Object() {"10:00 AM", "10:30 AM", "11:00 AM", "11:30 AM", "12:00 PM", "12:30 PM", "01:00 PM", "01:30 PM", "02:00 PM", "02:30 PM", "03:00 PM", "03:30 PM", "04:00 PM", "04:30 PM", "05:00 PM", "05:30 PM", "06:00 PM"})
        Me.CountryComboBox.Location = New System.Drawing.Point(33, 228)
        Me.CountryComboBox.Name = "cmbcountry"
        Me.CountryComboBox.Size = New System.Drawing.Size(240, 25)
        Me.CountryComboBox.TabIndex = 129
        '
        'CountryLabel
        '
        Me.CountryLabel.AutoSize = True
        Me.CountryLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.CountryLabel.Location = New System.Drawing.Point(30, 206)
        Me.CountryLabel.Name = "Label10"
        Me.CountryLabel.Size = New System.Drawing.Size(59, 19)
        Me.CountryLabel.TabIndex = 130
        Me.CountryLabel.Text = "Country"
        '
        'IndustryTypeComboBox
        '
        Me.IndustryTypeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.IndustryTypeComboBox.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.IndustryTypeComboBox.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.IndustryTypeComboBox.FormattingEnabled = True
        Me.IndustryTypeComboBox.Items.AddRange(New Object() {"Select", "Electronics", "Mobile Phone & Accessories", "Electrical", "Computers", "Grocery/FMCG", "Pet Care", "Home Decor", "Furniture", "Art", "Photography", "Saloon", "Automotive", "Spare Parts", "Services", "Gifts", "Flowers", "Collectibles", "Fashion/Apparel & Accessories", "Shoes/Footwears", "Accessories", "Health", "Hardware", "Garden Supplies", "Home Improvement", "Toys", "Crafts", "Hobbies", "Restaurant", "Cafe", "Food Truck", "Books", "Music/Video", "Pharmacy", "Medical Supplies", "Jewelry", "Books", "Stationary", "Sports Equipments", "Fitness", "Office Supplies", "Fruit & Vegetables", "Sweet Shop", "Meat Shop", "Bakery", "Farming Equipments", "Pesticide/Fertilizer", "Manufacturer", "Pest Control", "Others", "Note Sure"})
        Me.IndustryTypeComboBox.Location = New System.Drawing.Point(33, 168)
        Me.IndustryTypeComboBox.Name = "cmbcategory"
        Me.IndustryTypeComboBox.Size = New System.Drawing.Size(240, 25)
        Me.IndustryTypeComboBox.TabIndex = 131
        '
        'IndustryTypeLabel
        '
        Me.IndustryTypeLabel.AutoSize = True
        Me.IndustryTypeLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.IndustryTypeLabel.Location = New System.Drawing.Point(29, 146)
        Me.IndustryTypeLabel.Name = "Label2"
        Me.IndustryTypeLabel.Size = New System.Drawing.Size(92, 19)
        Me.IndustryTypeLabel.TabIndex = 132
        Me.IndustryTypeLabel.Text = "Industry Type"
        '
        'StateComboBox
        '
        Me.StateComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.StateComboBox.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.StateComboBox.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.StateComboBox.FormattingEnabled = True
        Me.StateComboBox.Items.AddRange(New Object() {"10:00 AM", "10:30 AM", "11:00 AM", "11:30 AM", "12:00 PM", "12:30 PM", "01:00 PM", "01:30 PM", "02:00 PM", "02:30 PM", "03:00 PM", "03:30 PM", "04:00 PM", "04:30 PM", "05:00 PM", "05:30 PM", "06:00 PM"})
        Me.StateComboBox.Location = New System.Drawing.Point(309, 228)
        Me.StateComboBox.Name = "cmbstate"
        Me.StateComboBox.Size = New System.Drawing.Size(240, 25)
        Me.StateComboBox.TabIndex = 133
        '
        'StateLabel
        '
        Me.StateLabel.AutoSize = True
        Me.StateLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.StateLabel.Location = New System.Drawing.Point(305, 206)
        Me.StateLabel.Name = "Label3"
        Me.StateLabel.Size = New System.Drawing.Size(40, 19)
        Me.StateLabel.TabIndex = 134
        Me.StateLabel.Text = "State"
        '
        'CityTextBox
        '
        Me.CityTextBox.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.CityTextBox.Location = New System.Drawing.Point(33, 288)
        Me.CityTextBox.MaxLength = 50
        Me.CityTextBox.Name = "txtcity"
        Me.CityTextBox.Size = New System.Drawing.Size(240, 25)
        Me.CityTextBox.TabIndex = 136
        '
        'CityLabel
        '
        Me.CityLabel.AutoSize = True
        Me.CityLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.CityLabel.Location = New System.Drawing.Point(29, 266)
        Me.CityLabel.Name = "Label4"
        Me.CityLabel.Size = New System.Drawing.Size(33, 19)
        Me.CityLabel.TabIndex = 135
        Me.CityLabel.Text = "City"
        '
        'PhoneTextBox
        '
        Me.PhoneTextBox.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.PhoneTextBox.Location = New System.Drawing.Point(33, 348)
        Me.PhoneTextBox.MaxLength = 50
        Me.PhoneTextBox.Name = "txtphone"
        Me.PhoneTextBox.Size = New System.Drawing.Size(240, 25)
        Me.PhoneTextBox.TabIndex = 138
        '
        'PhoneLabel
        '
        Me.PhoneLabel.AutoSize = True
        Me.PhoneLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.PhoneLabel.Location = New System.Drawing.Point(29, 326)
        Me.PhoneLabel.Name = "Label5"
        Me.PhoneLabel.Size = New System.Drawing.Size(73, 19)
        Me.PhoneLabel.TabIndex = 137
        Me.PhoneLabel.Text = "Phone No."
        '
        'PinTextBox
        '
        Me.PinTextBox.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.PinTextBox.Location = New System.Drawing.Point(309, 288)
        Me.PinTextBox.MaxLength = 50
        Me.PinTextBox.Name = "txtpin"
        Me.PinTextBox.Size = New System.Drawing.Size(240, 25)
        Me.PinTextBox.TabIndex = 140
        '
        'PinLabel
        '
        Me.PinLabel.AutoSize = True
        Me.PinLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.PinLabel.Location = New System.Drawing.Point(305, 266)
        Me.PinLabel.Name = "Label7"
        Me.PinLabel.Size = New System.Drawing.Size(100, 19)
        Me.PinLabel.TabIndex = 139
        Me.PinLabel.Text = "PIN / ZIP Code"
        '
        'SaveButton
        '
        Me.SaveButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.SaveButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SaveButton.FlatAppearance.BorderSize = 0
        Me.SaveButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SaveButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.SaveButton.ForeColor = System.Drawing.Color.White
        Me.SaveButton.Image = Global.ImageResources.IconExit24
        Me.SaveButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SaveButton.Location = New System.Drawing.Point(348, 461)
        Me.SaveButton.Name = "btnstatus"
        Me.SaveButton.Size = New System.Drawing.Size(161, 30)
        Me.SaveButton.TabIndex = 307
        Me.SaveButton.Text = "Save n Continue"
        Me.SaveButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SaveButton.UseVisualStyleBackColor = False
        '
        'BackButton
        '
        Me.BackButton.FlatAppearance.BorderSize = 0
        Me.BackButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BackButton.Image = Global.ImageResources.IconGoBack24
        Me.BackButton.Location = New System.Drawing.Point(10, 461)
        Me.BackButton.Name = "Button1"
        Me.BackButton.Size = New System.Drawing.Size(35, 35)
        Me.BackButton.TabIndex = 308
        Me.BackButton.UseVisualStyleBackColor = True
        '
        'BusinessPanel
        '
        Me.BusinessPanel.Controls.Add(Me.WelcomeLabel)
        Me.BusinessPanel.Controls.Add(Me.EmailErrorIcon)
        Me.BusinessPanel.Controls.Add(Me.EmailTextBox)
        Me.BusinessPanel.Controls.Add(Me.EmailLabel)
        Me.BusinessPanel.Controls.Add(Me.BusinessTypeErrorIcon)
        Me.BusinessPanel.Controls.Add(Me.BusinessTypeRequiredMark)
        Me.BusinessPanel.Controls.Add(Me.BusinessTypeComboBox)
        Me.BusinessPanel.Controls.Add(Me.BusinessTypeLabel)
        Me.BusinessPanel.Controls.Add(Me.PhoneErrorIcon)
        Me.BusinessPanel.Controls.Add(Me.PinErrorIcon)
        Me.BusinessPanel.Controls.Add(Me.CityErrorIcon)
        Me.BusinessPanel.Controls.Add(Me.StateErrorIcon)
        Me.BusinessPanel.Controls.Add(Me.IndustryErrorIcon)
        Me.BusinessPanel.Controls.Add(Me.BusinessNameErrorIcon)
        Me.BusinessPanel.Controls.Add(Me.PhoneRequiredMark)
        Me.BusinessPanel.Controls.Add(Me.CityRequiredMark)
        Me.BusinessPanel.Controls.Add(Me.StateRequiredMark)
        Me.BusinessPanel.Controls.Add(Me.CountryRequiredMark)
        Me.BusinessPanel.Controls.Add(Me.IndustryRequiredMark)
        Me.BusinessPanel.Controls.Add(Me.BusinessNameRequiredMark)
        Me.BusinessPanel.Controls.Add(Me.IntroLabel)
        Me.BusinessPanel.Controls.Add(Me.BackButton)
        Me.BusinessPanel.Controls.Add(Me.BusinessNameTextBox)
        Me.BusinessPanel.Controls.Add(Me.SaveButton)
        Me.BusinessPanel.Controls.Add(Me.BusinessNameLabel)
        Me.BusinessPanel.Controls.Add(Me.PhoneTextBox)
        Me.BusinessPanel.Controls.Add(Me.PinTextBox)
        Me.BusinessPanel.Controls.Add(Me.PhoneLabel)
        Me.BusinessPanel.Controls.Add(Me.PinLabel)
        Me.BusinessPanel.Controls.Add(Me.IndustryTypeComboBox)
        Me.BusinessPanel.Controls.Add(Me.IndustryTypeLabel)
        Me.BusinessPanel.Controls.Add(Me.CountryLabel)
        Me.BusinessPanel.Controls.Add(Me.CityTextBox)
        Me.BusinessPanel.Controls.Add(Me.CountryComboBox)
        Me.BusinessPanel.Controls.Add(Me.CityLabel)
        Me.BusinessPanel.Controls.Add(Me.StateLabel)
        Me.BusinessPanel.Controls.Add(Me.StateComboBox)
        Me.BusinessPanel.Location = New System.Drawing.Point(0, 0)
        Me.BusinessPanel.Name = "PanelBusiness"
        Me.BusinessPanel.Size = New System.Drawing.Size(583, 502)
        Me.BusinessPanel.TabIndex = 309
        '
        'WelcomeLabel
        '
        Me.WelcomeLabel.AutoSize = True
        Me.WelcomeLabel.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WelcomeLabel.ForeColor = System.Drawing.SystemColors.Highlight
        Me.WelcomeLabel.Location = New System.Drawing.Point(26, 20)
        Me.WelcomeLabel.Name = "Label17"
        Me.WelcomeLabel.Size = New System.Drawing.Size(93, 25)
        Me.WelcomeLabel.TabIndex = 328
        Me.WelcomeLabel.Text = "Welcome"
        '
        'EmailErrorIcon
        '
        Me.EmailErrorIcon.Image = Global.ImageResources.IconError16
        Me.EmailErrorIcon.Location = New System.Drawing.Point(533, 329)
        Me.EmailErrorIcon.Name = "PictureBox7"
        Me.EmailErrorIcon.Size = New System.Drawing.Size(16, 16)
        Me.EmailErrorIcon.TabIndex = 327
        Me.EmailErrorIcon.TabStop = False
        Me.EmailErrorIcon.Visible = False
        '
        'EmailTextBox
        '
        Me.EmailTextBox.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.EmailTextBox.Location = New System.Drawing.Point(309, 348)
        Me.EmailTextBox.MaxLength = 50
        Me.EmailTextBox.Name = "TextBox1"
        Me.EmailTextBox.Size = New System.Drawing.Size(240, 25)
        Me.EmailTextBox.TabIndex = 325
        '
        'EmailLabel
        '
        Me.EmailLabel.AutoSize = True
        Me.EmailLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.EmailLabel.Location = New System.Drawing.Point(305, 326)
        Me.EmailLabel.Name = "Label18"
        Me.EmailLabel.Size = New System.Drawing.Size(59, 19)
        Me.EmailLabel.TabIndex = 324
        Me.EmailLabel.Text = "Email ID"
        '
        'BusinessTypeErrorIcon
        '
        Me.BusinessTypeErrorIcon.Image = Global.ImageResources.IconError16
        Me.BusinessTypeErrorIcon.Location = New System.Drawing.Point(533, 149)
        Me.BusinessTypeErrorIcon.Name = "PictureBox6"
        Me.BusinessTypeErrorIcon.Size = New System.Drawing.Size(16, 16)
        Me.BusinessTypeErrorIcon.TabIndex = 323
        Me.BusinessTypeErrorIcon.TabStop = False
        Me.BusinessTypeErrorIcon.Visible = False
        '
        'BusinessTypeRequiredMark
        '
        Me.BusinessTypeRequiredMark.AutoSize = True
        Me.BusinessTypeRequiredMark.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.BusinessTypeRequiredMark.ForeColor = System.Drawing.Color.Red
        Me.BusinessTypeRequiredMark.Location = New System.Drawing.Point(421, 142)
        Me.BusinessTypeRequiredMark.Name = "Label14"
        Me.BusinessTypeRequiredMark.Size = New System.Drawing.Size(15, 19)
        Me.BusinessTypeRequiredMark.TabIndex = 322
        Me.BusinessTypeRequiredMark.Text = "*"
        '
        'BusinessTypeComboBox
        '
        Me.BusinessTypeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.BusinessTypeComboBox.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BusinessTypeComboBox.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.BusinessTypeComboBox.FormattingEnabled = True
        Me.BusinessTypeComboBox.Items.AddRange(New Object() {"Select", "Electronics", "Mobile Phone & Accessories", "Electrical", "Computers", "Grocery/FMCG", "Pet Care", "Home Decor", "Furniture", "Art", "Photography", "Saloon", "Automotive", "Spare Parts", "Services", "Gifts", "Flowers", "Collectibles", "Fashion/Apparel & Accessories", "Shoes/Footwears", "Accessories", "Health", "Hardware", "Garden Supplies", "Home Improvement", "Toys", "Crafts", "Hobbies", "Restaurant", "Cafe", "Food Truck", "Books", "Music/Video", "Pharmacy", "Medical Supplies", "Jewelry", "Books", "Stationary", "Sports Equipments", "Fitness", "Office Supplies", "Fruit & Vegetables", "Sweet Shop", "Meat Shop", "Bakery", "Farming Equipments", "Pesticide/Fertilizer", "Manufacturer", "Pest Control", "Others", "Note Sure"})
        Me.BusinessTypeComboBox.Location = New System.Drawing.Point(309, 168)
        Me.BusinessTypeComboBox.Name = "ComboBox1"
        Me.BusinessTypeComboBox.Size = New System.Drawing.Size(240, 25)
        Me.BusinessTypeComboBox.TabIndex = 320
        '
        'BusinessTypeLabel
        '
        Me.BusinessTypeLabel.AutoSize = True
        Me.BusinessTypeLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.BusinessTypeLabel.Location = New System.Drawing.Point(305, 146)
        Me.BusinessTypeLabel.Name = "Label16"
        Me.BusinessTypeLabel.Size = New System.Drawing.Size(93, 19)
        Me.BusinessTypeLabel.TabIndex = 321
        Me.BusinessTypeLabel.Text = "Business Type"
        '
        'PhoneErrorIcon
        '
        Me.PhoneErrorIcon.Image = Global.ImageResources.IconError16
        Me.PhoneErrorIcon.Location = New System.Drawing.Point(257, 329)
        Me.PhoneErrorIcon.Name = "PictureBox5"
        Me.PhoneErrorIcon.Size = New System.Drawing.Size(16, 16)
        Me.PhoneErrorIcon.TabIndex = 319
        Me.PhoneErrorIcon.TabStop = False
        Me.PhoneErrorIcon.Visible = False
        '
        'PinErrorIcon
        '
        Me.PinErrorIcon.Image = Global.ImageResources.IconError16
        Me.PinErrorIcon.Location = New System.Drawing.Point(533, 269)
        Me.PinErrorIcon.Name = "PictureBox4"
        Me.PinErrorIcon.Size = New System.Drawing.Size(16, 16)
        Me.PinErrorIcon.TabIndex = 318
        Me.PinErrorIcon.TabStop = False
        Me.PinErrorIcon.Visible = False
        '
        'CityErrorIcon
        '
        Me.CityErrorIcon.Image = Global.ImageResources.IconError16
        Me.CityErrorIcon.Location = New System.Drawing.Point(257, 269)
        Me.CityErrorIcon.Name = "PictureBox3"
        Me.CityErrorIcon.Size = New System.Drawing.Size(16, 16)
        Me.CityErrorIcon.TabIndex = 317
        Me.CityErrorIcon.TabStop = False
        Me.CityErrorIcon.Visible = False
        '
        'StateErrorIcon
        '
        Me.StateErrorIcon.Image = Global.ImageResources.IconError16
        Me.StateErrorIcon.Location = New System.Drawing.Point(533, 209)
        Me.StateErrorIcon.Name = "PictureBox2"
        Me.StateErrorIcon.Size = New System.Drawing.Size(16, 16)
        Me.StateErrorIcon.TabIndex = 316
        Me.StateErrorIcon.TabStop = False
        Me.StateErrorIcon.Visible = False
        '
        'IndustryErrorIcon
        '
        Me.IndustryErrorIcon.Image = Global.ImageResources.IconError16
        Me.IndustryErrorIcon.Location = New System.Drawing.Point(257, 149)
        Me.IndustryErrorIcon.Name = "PictureBox1"
        Me.IndustryErrorIcon.Size = New System.Drawing.Size(16, 16)
        Me.IndustryErrorIcon.TabIndex = 315
        Me.IndustryErrorIcon.TabStop = False
        Me.IndustryErrorIcon.Visible = False
        '
        'BusinessNameErrorIcon
        '
        Me.BusinessNameErrorIcon.Image = Global.ImageResources.IconError16
        Me.BusinessNameErrorIcon.Location = New System.Drawing.Point(508, 89)
        Me.BusinessNameErrorIcon.Name = "ErrorSalePrice"
        Me.BusinessNameErrorIcon.Size = New System.Drawing.Size(16, 16)
        Me.BusinessNameErrorIcon.TabIndex = 314
        Me.BusinessNameErrorIcon.TabStop = False
        Me.BusinessNameErrorIcon.Visible = False
        '
        'PhoneRequiredMark
        '
        Me.PhoneRequiredMark.AutoSize = True
        Me.PhoneRequiredMark.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.PhoneRequiredMark.ForeColor = System.Drawing.Color.Red
        Me.PhoneRequiredMark.Location = New System.Drawing.Point(97, 322)
        Me.PhoneRequiredMark.Name = "Label13"
        Me.PhoneRequiredMark.Size = New System.Drawing.Size(15, 19)
        Me.PhoneRequiredMark.TabIndex = 313
        Me.PhoneRequiredMark.Text = "*"
        '
        'CityRequiredMark
        '
        Me.CityRequiredMark.AutoSize = True
        Me.CityRequiredMark.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.CityRequiredMark.ForeColor = System.Drawing.Color.Red
        Me.CityRequiredMark.Location = New System.Drawing.Point(58, 261)
        Me.CityRequiredMark.Name = "Label12"
        Me.CityRequiredMark.Size = New System.Drawing.Size(15, 19)
        Me.CityRequiredMark.TabIndex = 312
        Me.CityRequiredMark.Text = "*"
        '
        'StateRequiredMark
        '
        Me.StateRequiredMark.AutoSize = True
        Me.StateRequiredMark.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.StateRequiredMark.ForeColor = System.Drawing.Color.Red
        Me.StateRequiredMark.Location = New System.Drawing.Point(340, 202)
        Me.StateRequiredMark.Name = "Label11"
        Me.StateRequiredMark.Size = New System.Drawing.Size(15, 19)
        Me.StateRequiredMark.TabIndex = 311
        Me.StateRequiredMark.Text = "*"
        '
        'CountryRequiredMark
        '
        Me.CountryRequiredMark.AutoSize = True
        Me.CountryRequiredMark.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.CountryRequiredMark.ForeColor = System.Drawing.Color.Red
        Me.CountryRequiredMark.Location = New System.Drawing.Point(84, 202)
        Me.CountryRequiredMark.Name = "Label9"
        Me.CountryRequiredMark.Size = New System.Drawing.Size(15, 19)
        Me.CountryRequiredMark.TabIndex = 310
        Me.CountryRequiredMark.Text = "*"
        '
        'IndustryRequiredMark
        '
        Me.IndustryRequiredMark.AutoSize = True
        Me.IndustryRequiredMark.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.IndustryRequiredMark.ForeColor = System.Drawing.Color.Red
        Me.IndustryRequiredMark.Location = New System.Drawing.Point(145, 142)
        Me.IndustryRequiredMark.Name = "Label8"
        Me.IndustryRequiredMark.Size = New System.Drawing.Size(15, 19)
        Me.IndustryRequiredMark.TabIndex = 309
        Me.IndustryRequiredMark.Text = "*"
        '
        'InitialSetupForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(797, 661)
        Me.Controls.Add(Me.BusinessPanel)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frminitialsetup"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Setup"
        Me.BusinessPanel.ResumeLayout(False)
        Me.BusinessPanel.PerformLayout()
        CType(Me.EmailErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BusinessTypeErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PhoneErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PinErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CityErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StateErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IndustryErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BusinessNameErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents IntroLabel As System.Windows.Forms.Label
    Friend WithEvents BusinessNameLabel As System.Windows.Forms.Label
    Friend WithEvents BusinessNameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents BusinessNameRequiredMark As System.Windows.Forms.Label
    Friend WithEvents CountryComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents CountryLabel As System.Windows.Forms.Label
    Friend WithEvents IndustryTypeComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents IndustryTypeLabel As System.Windows.Forms.Label
    Friend WithEvents StateComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents StateLabel As System.Windows.Forms.Label
    Friend WithEvents CityTextBox As System.Windows.Forms.TextBox
    Friend WithEvents CityLabel As System.Windows.Forms.Label
    Friend WithEvents PhoneTextBox As System.Windows.Forms.TextBox
    Friend WithEvents PhoneLabel As System.Windows.Forms.Label
    Friend WithEvents PinTextBox As System.Windows.Forms.TextBox
    Friend WithEvents PinLabel As System.Windows.Forms.Label
    Friend WithEvents SaveButton As System.Windows.Forms.Button
    Friend WithEvents BackButton As System.Windows.Forms.Button
    Friend WithEvents BusinessPanel As System.Windows.Forms.Panel
    Friend WithEvents PhoneRequiredMark As System.Windows.Forms.Label
    Friend WithEvents CityRequiredMark As System.Windows.Forms.Label
    Friend WithEvents StateRequiredMark As System.Windows.Forms.Label
    Friend WithEvents CountryRequiredMark As System.Windows.Forms.Label
    Friend WithEvents IndustryRequiredMark As System.Windows.Forms.Label
    Friend WithEvents PhoneErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents PinErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents CityErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents StateErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents IndustryErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents BusinessNameErrorIcon As PictureBox
    Friend WithEvents EmailErrorIcon As PictureBox
    Friend WithEvents EmailTextBox As TextBox
    Friend WithEvents EmailLabel As Label
    Friend WithEvents BusinessTypeErrorIcon As PictureBox
    Friend WithEvents BusinessTypeRequiredMark As Label
    Friend WithEvents BusinessTypeComboBox As ComboBox
    Friend WithEvents BusinessTypeLabel As Label
    Friend WithEvents WelcomeLabel As Label
End Class
