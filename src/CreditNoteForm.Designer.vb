Partial Class CreditNoteForm
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CreditNoteForm))
        Me.Signature3Label = New System.Windows.Forms.Label()
        Me.MrpTextBox = New System.Windows.Forms.TextBox()
        Me.Caption8Label = New System.Windows.Forms.Label()
        Me.Caption5Label = New System.Windows.Forms.Label()
        Me.ItemTaxComboBox = New System.Windows.Forms.ComboBox()
        Me.Caption31Label = New System.Windows.Forms.Label()
        Me.Caption21Label = New System.Windows.Forms.Label()
        Me.AddressTextBox = New System.Windows.Forms.TextBox()
        Me.Caption13Label = New System.Windows.Forms.Label()
        Me.MobileMandatoryLabel = New System.Windows.Forms.Label()
        Me.Caption25Label = New System.Windows.Forms.Label()
        Me.DatePicker = New System.Windows.Forms.DateTimePicker()
        Me.Caption1Label = New System.Windows.Forms.Label()
        Me.CessComboBox = New System.Windows.Forms.ComboBox()
        Me.StateComboBox = New System.Windows.Forms.ComboBox()
        Me.ClientRadioButton = New System.Windows.Forms.RadioButton()
        Me.GuestRadioButton = New System.Windows.Forms.RadioButton()
        Me.Caption6Label = New System.Windows.Forms.Label()
        Me.MobileTextBox = New System.Windows.Forms.TextBox()
        Me.Caption38Label = New System.Windows.Forms.Label()
        Me.ClientTextBox = New System.Windows.Forms.TextBox()
        Me.ClientNameMandatoryLabel = New System.Windows.Forms.Label()
        Me.ClientNameLabel = New System.Windows.Forms.Label()
        Me.Section7GroupBox = New System.Windows.Forms.GroupBox()
        Me.ReasonCombo = New System.Windows.Forms.ComboBox()
        Me.RemarksLabel = New System.Windows.Forms.Label()
        Me.InvoiceNoComboBox = New System.Windows.Forms.ComboBox()
        Me.Caption3Label = New System.Windows.Forms.Label()
        Me.Caption7Label = New System.Windows.Forms.Label()
        Me.ClientInfoLabel = New System.Windows.Forms.Label()
        Me.StateErrorIcon = New System.Windows.Forms.PictureBox()
        Me.Caption2Label = New System.Windows.Forms.Label()
        Me.ClientComboBox = New System.Windows.Forms.ComboBox()
        Me.ClientGstinTextBox = New System.Windows.Forms.TextBox()
        Me.Caption26Label = New System.Windows.Forms.Label()
        Me.Caption23Label = New System.Windows.Forms.Label()
        Me.ClientErrorIcon = New System.Windows.Forms.PictureBox()
        Me.TypeComboBox = New System.Windows.Forms.ComboBox()
        Me.MobileErrorIcon = New System.Windows.Forms.PictureBox()
        Me.UomComboBox = New System.Windows.Forms.ComboBox()
        Me.DescriptionLabel = New System.Windows.Forms.Label()
        Me.ProductDescriptionTextBox = New System.Windows.Forms.TextBox()
        Me.Signature1Label = New System.Windows.Forms.Label()
        Me.Caption18Label = New System.Windows.Forms.Label()
        Me.Signature2Label = New System.Windows.Forms.Label()
        Me.ProductDiscountTextBox = New System.Windows.Forms.TextBox()
        Me.ItemPanel = New System.Windows.Forms.Panel()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.PrintButton = New System.Windows.Forms.Button()
        Me.CalcButton = New System.Windows.Forms.Button()
        Me.ReminderButton = New System.Windows.Forms.Button()
        Me.Caption32Label = New System.Windows.Forms.Label()
        Me.Caption9Label = New System.Windows.Forms.Label()
        Me.Caption12Label = New System.Windows.Forms.Label()
        Me.Caption10Label = New System.Windows.Forms.Label()
        Me.InfoLabel = New System.Windows.Forms.Label()
        Me.ItemsGrid = New System.Windows.Forms.DataGridView()
        Me.SerialNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SessionColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SerialTagColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.QuantityColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UomColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PurchasePriceColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DiscountColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GstRateColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CessColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TotalPriceColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TotalPriceBox = New System.Windows.Forms.TextBox()
        Me.TotalLabel = New System.Windows.Forms.Label()
        Me.SalePriceBox = New System.Windows.Forms.TextBox()
        Me.ItemsContextMenu = New System.Windows.Forms.ContextMenuStrip(Me._components)
        Me.ModifyMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalePriceLabel = New System.Windows.Forms.Label()
        Me.ProductGroup = New System.Windows.Forms.GroupBox()
        Me.UomErrorIcon = New System.Windows.Forms.PictureBox()
        Me.Picture7Box = New System.Windows.Forms.PictureBox()
        Me.SalePriceErrorIcon = New System.Windows.Forms.PictureBox()
        Me.QtyErrorIcon = New System.Windows.Forms.PictureBox()
        Me.ProductErrorIcon = New System.Windows.Forms.PictureBox()
        Me.AddButton = New System.Windows.Forms.Button()
        Me.NoteLabel = New System.Windows.Forms.Label()
        Me.QuantityBox = New System.Windows.Forms.TextBox()
        Me.QuantityLabel = New System.Windows.Forms.Label()
        Me.ProductNameCombo = New System.Windows.Forms.ComboBox()
        Me.AmountColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NameColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TaxGrid = New System.Windows.Forms.DataGridView()
        Me.MainLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.RemarksGroup = New System.Windows.Forms.GroupBox()
        Me.RemarksBox = New System.Windows.Forms.TextBox()
        Me.HintToolTip = New System.Windows.Forms.ToolTip(Me._components)
        Me.Section7GroupBox.SuspendLayout()
        CType(Me.StateErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MobileErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ItemPanel.SuspendLayout()
        CType(Me.ItemsGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ItemsContextMenu.SuspendLayout()
        Me.ProductGroup.SuspendLayout()
        CType(Me.UomErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture7Box, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SalePriceErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.QtyErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProductErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TaxGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainLayout.SuspendLayout()
        Me.RemarksGroup.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblsign3
        '
        Me.Signature3Label.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.Signature3Label.ForeColor = System.Drawing.Color.White
        Me.Signature3Label.Location = New System.Drawing.Point(600, 36)
        Me.Signature3Label.Name = "lblsign3"
        Me.Signature3Label.Size = New System.Drawing.Size(30, 23)
        Me.Signature3Label.TabIndex = 338
        Me.Signature3Label.Text = "Rs."
        Me.Signature3Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtmrp
        '
        Me.MrpTextBox.Location = New System.Drawing.Point(629, 36)
        Me.MrpTextBox.MaxLength = 10
        Me.MrpTextBox.Name = "txtmrp"
        Me.MrpTextBox.Size = New System.Drawing.Size(75, 23)
        Me.MrpTextBox.TabIndex = 15
        '
        'Label8
        '
        Me.Caption8Label.AutoSize = True
        Me.Caption8Label.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.Caption8Label.Location = New System.Drawing.Point(598, 20)
        Me.Caption8Label.Name = "Label8"
        Me.Caption8Label.Size = New System.Drawing.Size(39, 13)
        Me.Caption8Label.TabIndex = 337
        Me.Caption8Label.Text = "M.R.P."
        '
        'Label5
        '
        Me.Caption5Label.AutoSize = True
        Me.Caption5Label.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Caption5Label.ForeColor = System.Drawing.Color.Red
        Me.Caption5Label.Location = New System.Drawing.Point(357, 16)
        Me.Caption5Label.Name = "Label5"
        Me.Caption5Label.Size = New System.Drawing.Size(12, 15)
        Me.Caption5Label.TabIndex = 334
        Me.Caption5Label.Text = "*"
        '
        'cmbitemtax
        '
        Me.ItemTaxComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ItemTaxComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ItemTaxComboBox.FormattingEnabled = True
        Me.ItemTaxComboBox.Location = New System.Drawing.Point(795, 36)
        Me.ItemTaxComboBox.MaxLength = 10
        Me.ItemTaxComboBox.Name = "cmbitemtax"
        Me.ItemTaxComboBox.Size = New System.Drawing.Size(60, 23)
        Me.ItemTaxComboBox.TabIndex = 17
        '
        'Label31
        '
        Me.Caption31Label.AutoSize = True
        Me.Caption31Label.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.Caption31Label.Location = New System.Drawing.Point(792, 18)
        Me.Caption31Label.Name = "Label31"
        Me.Caption31Label.Size = New System.Drawing.Size(41, 13)
        Me.Caption31Label.TabIndex = 238
        Me.Caption31Label.Text = "Tax (%)"
        '
        'Label21
        '
        Me.Caption21Label.AutoSize = True
        Me.Caption21Label.Location = New System.Drawing.Point(699, 25)
        Me.Caption21Label.Name = "Label21"
        Me.Caption21Label.Size = New System.Drawing.Size(60, 15)
        Me.Caption21Label.TabIndex = 144
        Me.Caption21Label.Text = "Note Date"
        '
        'txtaddress
        '
        Me.AddressTextBox.Location = New System.Drawing.Point(471, 93)
        Me.AddressTextBox.MaxLength = 200
        Me.AddressTextBox.Name = "txtaddress"
        Me.AddressTextBox.Size = New System.Drawing.Size(195, 23)
        Me.AddressTextBox.TabIndex = 8
        '
        'Label13
        '
        Me.Caption13Label.AutoSize = True
        Me.Caption13Label.Location = New System.Drawing.Point(468, 76)
        Me.Caption13Label.Name = "Label13"
        Me.Caption13Label.Size = New System.Drawing.Size(49, 15)
        Me.Caption13Label.TabIndex = 137
        Me.Caption13Label.Text = "Address"
        '
        'lblmobilemandatory
        '
        Me.MobileMandatoryLabel.AutoSize = True
        Me.MobileMandatoryLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MobileMandatoryLabel.ForeColor = System.Drawing.Color.Red
        Me.MobileMandatoryLabel.Location = New System.Drawing.Point(73, 73)
        Me.MobileMandatoryLabel.Name = "lblmobilemandatory"
        Me.MobileMandatoryLabel.Size = New System.Drawing.Size(12, 15)
        Me.MobileMandatoryLabel.TabIndex = 129
        Me.MobileMandatoryLabel.Text = "*"
        '
        'Label25
        '
        Me.Caption25Label.AutoSize = True
        Me.Caption25Label.Location = New System.Drawing.Point(6, 76)
        Me.Caption25Label.Name = "Label25"
        Me.Caption25Label.Size = New System.Drawing.Size(71, 15)
        Me.Caption25Label.TabIndex = 30
        Me.Caption25Label.Text = "Contact No."
        '
        'dtpdate
        '
        Me.DatePicker.CustomFormat = "dd-MMMM-yyyy"
        Me.DatePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DatePicker.Location = New System.Drawing.Point(702, 43)
        Me.DatePicker.Name = "dtpdate"
        Me.DatePicker.Size = New System.Drawing.Size(195, 23)
        Me.DatePicker.TabIndex = 3
        '
        'Label1
        '
        Me.Caption1Label.AutoSize = True
        Me.Caption1Label.Location = New System.Drawing.Point(236, 25)
        Me.Caption1Label.Name = "Label1"
        Me.Caption1Label.Size = New System.Drawing.Size(60, 15)
        Me.Caption1Label.TabIndex = 10
        Me.Caption1Label.Text = "Note Type"
        '
        'cmbcess
        '
        Me.CessComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.CessComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CessComboBox.FormattingEnabled = True
        Me.CessComboBox.Location = New System.Drawing.Point(861, 36)
        Me.CessComboBox.MaxLength = 10
        Me.CessComboBox.Name = "cmbcess"
        Me.CessComboBox.Size = New System.Drawing.Size(60, 23)
        Me.CessComboBox.TabIndex = 18
        '
        'cmbstate
        '
        Me.StateComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.StateComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.StateComboBox.FormattingEnabled = True
        Me.StateComboBox.Location = New System.Drawing.Point(702, 93)
        Me.StateComboBox.MaxLength = 50
        Me.StateComboBox.Name = "cmbstate"
        Me.StateComboBox.Size = New System.Drawing.Size(195, 23)
        Me.StateComboBox.TabIndex = 9
        '
        'rbclient
        '
        Me.ClientRadioButton.AutoSize = True
        Me.ClientRadioButton.Location = New System.Drawing.Point(1020, 43)
        Me.ClientRadioButton.Name = "rbclient"
        Me.ClientRadioButton.Size = New System.Drawing.Size(99, 19)
        Me.ClientRadioButton.TabIndex = 5
        Me.ClientRadioButton.Text = "Customer A/c"
        Me.ClientRadioButton.UseVisualStyleBackColor = True
        '
        'rbguest
        '
        Me.GuestRadioButton.AutoSize = True
        Me.GuestRadioButton.Checked = True
        Me.GuestRadioButton.Location = New System.Drawing.Point(933, 43)
        Me.GuestRadioButton.Name = "rbguest"
        Me.GuestRadioButton.Size = New System.Drawing.Size(73, 19)
        Me.GuestRadioButton.TabIndex = 4
        Me.GuestRadioButton.TabStop = True
        Me.GuestRadioButton.Text = "Cash A/c"
        Me.GuestRadioButton.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Caption6Label.AutoSize = True
        Me.Caption6Label.Location = New System.Drawing.Point(930, 25)
        Me.Caption6Label.Name = "Label6"
        Me.Caption6Label.Size = New System.Drawing.Size(38, 15)
        Me.Caption6Label.TabIndex = 158
        Me.Caption6Label.Text = "Bill To"
        '
        'txtmobile
        '
        Me.MobileTextBox.Location = New System.Drawing.Point(9, 93)
        Me.MobileTextBox.MaxLength = 10
        Me.MobileTextBox.Name = "txtmobile"
        Me.MobileTextBox.Size = New System.Drawing.Size(195, 23)
        Me.MobileTextBox.TabIndex = 6
        '
        'Label38
        '
        Me.Caption38Label.AutoSize = True
        Me.Caption38Label.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.Caption38Label.Location = New System.Drawing.Point(858, 20)
        Me.Caption38Label.Name = "Label38"
        Me.Caption38Label.Size = New System.Drawing.Size(48, 13)
        Me.Caption38Label.TabIndex = 212
        Me.Caption38Label.Text = "Cess (%)"
        '
        'txtclient
        '
        Me.ClientTextBox.Location = New System.Drawing.Point(240, 93)
        Me.ClientTextBox.MaxLength = 50
        Me.ClientTextBox.Name = "txtclient"
        Me.ClientTextBox.Size = New System.Drawing.Size(195, 23)
        Me.ClientTextBox.TabIndex = 7
        Me.ClientTextBox.Visible = False
        '
        'lblclientnamemandatory
        '
        Me.ClientNameMandatoryLabel.AutoSize = True
        Me.ClientNameMandatoryLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ClientNameMandatoryLabel.ForeColor = System.Drawing.Color.Red
        Me.ClientNameMandatoryLabel.Location = New System.Drawing.Point(293, 73)
        Me.ClientNameMandatoryLabel.Name = "lblclientnamemandatory"
        Me.ClientNameMandatoryLabel.Size = New System.Drawing.Size(12, 15)
        Me.ClientNameMandatoryLabel.TabIndex = 154
        Me.ClientNameMandatoryLabel.Text = "*"
        '
        'lblclientname
        '
        Me.ClientNameLabel.AutoSize = True
        Me.ClientNameLabel.Location = New System.Drawing.Point(237, 76)
        Me.ClientNameLabel.Name = "lblclientname"
        Me.ClientNameLabel.Size = New System.Drawing.Size(59, 15)
        Me.ClientNameLabel.TabIndex = 153
        Me.ClientNameLabel.Text = "Customer"
        '
        'GroupBox7
        '
        Me.Section7GroupBox.Controls.Add(Me.ReasonCombo)
        Me.Section7GroupBox.Controls.Add(Me.RemarksLabel)
        Me.Section7GroupBox.Controls.Add(Me.InvoiceNoComboBox)
        Me.Section7GroupBox.Controls.Add(Me.Caption3Label)
        Me.Section7GroupBox.Controls.Add(Me.Caption7Label)
        Me.Section7GroupBox.Controls.Add(Me.ClientInfoLabel)
        Me.Section7GroupBox.Controls.Add(Me.StateErrorIcon)
        Me.Section7GroupBox.Controls.Add(Me.Caption2Label)
        Me.Section7GroupBox.Controls.Add(Me.ClientComboBox)
        Me.Section7GroupBox.Controls.Add(Me.ClientGstinTextBox)
        Me.Section7GroupBox.Controls.Add(Me.Caption26Label)
        Me.Section7GroupBox.Controls.Add(Me.StateComboBox)
        Me.Section7GroupBox.Controls.Add(Me.Caption23Label)
        Me.Section7GroupBox.Controls.Add(Me.ClientRadioButton)
        Me.Section7GroupBox.Controls.Add(Me.GuestRadioButton)
        Me.Section7GroupBox.Controls.Add(Me.Caption6Label)
        Me.Section7GroupBox.Controls.Add(Me.MobileTextBox)
        Me.Section7GroupBox.Controls.Add(Me.ClientErrorIcon)
        Me.Section7GroupBox.Controls.Add(Me.ClientTextBox)
        Me.Section7GroupBox.Controls.Add(Me.ClientNameMandatoryLabel)
        Me.Section7GroupBox.Controls.Add(Me.ClientNameLabel)
        Me.Section7GroupBox.Controls.Add(Me.Caption21Label)
        Me.Section7GroupBox.Controls.Add(Me.TypeComboBox)
        Me.Section7GroupBox.Controls.Add(Me.AddressTextBox)
        Me.Section7GroupBox.Controls.Add(Me.Caption13Label)
        Me.Section7GroupBox.Controls.Add(Me.MobileErrorIcon)
        Me.Section7GroupBox.Controls.Add(Me.MobileMandatoryLabel)
        Me.Section7GroupBox.Controls.Add(Me.Caption25Label)
        Me.Section7GroupBox.Controls.Add(Me.DatePicker)
        Me.Section7GroupBox.Controls.Add(Me.Caption1Label)
        Me.Section7GroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Section7GroupBox.Location = New System.Drawing.Point(12, 12)
        Me.Section7GroupBox.Name = "GroupBox7"
        Me.Section7GroupBox.Size = New System.Drawing.Size(1150, 131)
        Me.Section7GroupBox.TabIndex = 339
        Me.Section7GroupBox.TabStop = False
        Me.Section7GroupBox.Text = "Invoice information"
        '
        'cmbreason
        '
        Me.ReasonCombo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ReasonCombo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ReasonCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ReasonCombo.FormattingEnabled = True
        Me.ReasonCombo.Items.AddRange(New Object() {"Post Sale Discount", "Wrong Invoice Tax", "Wrong Invoice Amount", "Other"})
        Me.ReasonCombo.Location = New System.Drawing.Point(471, 43)
        Me.ReasonCombo.Name = "cmbreason"
        Me.ReasonCombo.Size = New System.Drawing.Size(195, 23)
        Me.ReasonCombo.TabIndex = 2
        '
        'Label4
        '
        Me.RemarksLabel.AutoSize = True
        Me.RemarksLabel.Location = New System.Drawing.Point(468, 25)
        Me.RemarksLabel.Name = "Label4"
        Me.RemarksLabel.Size = New System.Drawing.Size(45, 15)
        Me.RemarksLabel.TabIndex = 203
        Me.RemarksLabel.Text = "Reason"
        '
        'cmbinvoiceno
        '
        Me.InvoiceNoComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.InvoiceNoComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.InvoiceNoComboBox.FormattingEnabled = True
        Me.InvoiceNoComboBox.Location = New System.Drawing.Point(9, 43)
        Me.InvoiceNoComboBox.MaxLength = 50
        Me.InvoiceNoComboBox.Name = "cmbinvoiceno"
        Me.InvoiceNoComboBox.Size = New System.Drawing.Size(195, 23)
        Me.InvoiceNoComboBox.TabIndex = 0
        '
        'Label3
        '
        Me.Caption3Label.AutoSize = True
        Me.Caption3Label.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Caption3Label.ForeColor = System.Drawing.Color.Red
        Me.Caption3Label.Location = New System.Drawing.Point(68, 24)
        Me.Caption3Label.Name = "Label3"
        Me.Caption3Label.Size = New System.Drawing.Size(12, 15)
        Me.Caption3Label.TabIndex = 201
        Me.Caption3Label.Text = "*"
        '
        'Label7
        '
        Me.Caption7Label.AutoSize = True
        Me.Caption7Label.Location = New System.Drawing.Point(6, 26)
        Me.Caption7Label.Name = "Label7"
        Me.Caption7Label.Size = New System.Drawing.Size(67, 15)
        Me.Caption7Label.TabIndex = 200
        Me.Caption7Label.Text = "Invoice No."
        '
        'lblclientinfo
        '
        Me.ClientInfoLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ClientInfoLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ClientInfoLabel.Location = New System.Drawing.Point(237, 0)
        Me.ClientInfoLabel.Name = "lblclientinfo"
        Me.ClientInfoLabel.Size = New System.Drawing.Size(198, 20)
        Me.ClientInfoLabel.TabIndex = 196
        Me.ClientInfoLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ClientInfoLabel.Visible = False
        '
        'ErrorState
        '
        Me.StateErrorIcon.Image = ImageResources.IconError24
        Me.StateErrorIcon.Location = New System.Drawing.Point(903, 92)
        Me.StateErrorIcon.Name = "ErrorState"
        Me.StateErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.StateErrorIcon.TabIndex = 166
        Me.StateErrorIcon.TabStop = False
        Me.StateErrorIcon.Visible = False
        '
        'Label2
        '
        Me.Caption2Label.AutoSize = True
        Me.Caption2Label.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Caption2Label.ForeColor = System.Drawing.Color.Red
        Me.Caption2Label.Location = New System.Drawing.Point(783, 73)
        Me.Caption2Label.Name = "Label2"
        Me.Caption2Label.Size = New System.Drawing.Size(12, 15)
        Me.Caption2Label.TabIndex = 165
        Me.Caption2Label.Text = "*"
        '
        'cmbclient
        '
        Me.ClientComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ClientComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ClientComboBox.FormattingEnabled = True
        Me.ClientComboBox.Location = New System.Drawing.Point(240, 93)
        Me.ClientComboBox.MaxLength = 50
        Me.ClientComboBox.Name = "cmbclient"
        Me.ClientComboBox.Size = New System.Drawing.Size(195, 23)
        Me.ClientComboBox.TabIndex = 7
        '
        'txtclientgstin
        '
        Me.ClientGstinTextBox.Location = New System.Drawing.Point(933, 93)
        Me.ClientGstinTextBox.MaxLength = 15
        Me.ClientGstinTextBox.Name = "txtclientgstin"
        Me.ClientGstinTextBox.Size = New System.Drawing.Size(195, 23)
        Me.ClientGstinTextBox.TabIndex = 10
        '
        'Label26
        '
        Me.Caption26Label.AutoSize = True
        Me.Caption26Label.Location = New System.Drawing.Point(930, 76)
        Me.Caption26Label.Name = "Label26"
        Me.Caption26Label.Size = New System.Drawing.Size(94, 15)
        Me.Caption26Label.TabIndex = 150
        Me.Caption26Label.Text = "Customer GSTIN"
        '
        'Label23
        '
        Me.Caption23Label.AutoSize = True
        Me.Caption23Label.Location = New System.Drawing.Point(699, 76)
        Me.Caption23Label.Name = "Label23"
        Me.Caption23Label.Size = New System.Drawing.Size(88, 15)
        Me.Caption23Label.TabIndex = 146
        Me.Caption23Label.Text = "Place of Supply"
        '
        'ErrorClient
        '
        Me.ClientErrorIcon.Image = ImageResources.IconError24
        Me.ClientErrorIcon.Location = New System.Drawing.Point(441, 92)
        Me.ClientErrorIcon.Name = "ErrorClient"
        Me.ClientErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.ClientErrorIcon.TabIndex = 156
        Me.ClientErrorIcon.TabStop = False
        Me.ClientErrorIcon.Visible = False
        '
        'cmbtype
        '
        Me.TypeComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.TypeComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.TypeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TypeComboBox.FormattingEnabled = True
        Me.TypeComboBox.Items.AddRange(New Object() {"Non GST", "GST", "Bill of Supply"})
        Me.TypeComboBox.Location = New System.Drawing.Point(239, 43)
        Me.TypeComboBox.Name = "cmbtype"
        Me.TypeComboBox.Size = New System.Drawing.Size(195, 23)
        Me.TypeComboBox.TabIndex = 1
        '
        'ErrorMobile
        '
        Me.MobileErrorIcon.Image = ImageResources.IconError24
        Me.MobileErrorIcon.Location = New System.Drawing.Point(210, 92)
        Me.MobileErrorIcon.Name = "ErrorMobile"
        Me.MobileErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.MobileErrorIcon.TabIndex = 136
        Me.MobileErrorIcon.TabStop = False
        Me.MobileErrorIcon.Visible = False
        '
        'cmbuom
        '
        Me.UomComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.UomComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.UomComboBox.FormattingEnabled = True
        Me.UomComboBox.Location = New System.Drawing.Point(333, 36)
        Me.UomComboBox.MaxLength = 10
        Me.UomComboBox.Name = "cmbuom"
        Me.UomComboBox.Size = New System.Drawing.Size(70, 23)
        Me.UomComboBox.TabIndex = 12
        '
        'lbldescription
        '
        Me.DescriptionLabel.AutoSize = True
        Me.DescriptionLabel.BackColor = System.Drawing.Color.White
        Me.DescriptionLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.DescriptionLabel.ForeColor = System.Drawing.Color.Gray
        Me.DescriptionLabel.Location = New System.Drawing.Point(12, 68)
        Me.DescriptionLabel.Name = "lbldescription"
        Me.DescriptionLabel.Size = New System.Drawing.Size(91, 13)
        Me.DescriptionLabel.TabIndex = 192
        Me.DescriptionLabel.Text = "Item Description"
        '
        'txtproddesc
        '
        Me.ProductDescriptionTextBox.AcceptsReturn = True
        Me.ProductDescriptionTextBox.Location = New System.Drawing.Point(9, 65)
        Me.ProductDescriptionTextBox.MaxLength = 1000
        Me.ProductDescriptionTextBox.Multiline = True
        Me.ProductDescriptionTextBox.Name = "txtproddesc"
        Me.ProductDescriptionTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.ProductDescriptionTextBox.Size = New System.Drawing.Size(1047, 36)
        Me.ProductDescriptionTextBox.TabIndex = 19
        '
        'lblsign1
        '
        Me.Signature1Label.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.Signature1Label.ForeColor = System.Drawing.Color.White
        Me.Signature1Label.Location = New System.Drawing.Point(485, 36)
        Me.Signature1Label.Name = "lblsign1"
        Me.Signature1Label.Size = New System.Drawing.Size(30, 23)
        Me.Signature1Label.TabIndex = 186
        Me.Signature1Label.Text = "Rs."
        Me.Signature1Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label18
        '
        Me.Caption18Label.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.Caption18Label.ForeColor = System.Drawing.Color.White
        Me.Caption18Label.Location = New System.Drawing.Point(759, 36)
        Me.Caption18Label.Name = "Label18"
        Me.Caption18Label.Size = New System.Drawing.Size(30, 23)
        Me.Caption18Label.TabIndex = 185
        Me.Caption18Label.Text = "%"
        Me.Caption18Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblsign2
        '
        Me.Signature2Label.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.Signature2Label.ForeColor = System.Drawing.Color.White
        Me.Signature2Label.Location = New System.Drawing.Point(937, 36)
        Me.Signature2Label.Name = "lblsign2"
        Me.Signature2Label.Size = New System.Drawing.Size(30, 23)
        Me.Signature2Label.TabIndex = 184
        Me.Signature2Label.Text = "Rs."
        Me.Signature2Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtproddisc
        '
        Me.ProductDiscountTextBox.Location = New System.Drawing.Point(710, 36)
        Me.ProductDiscountTextBox.MaxLength = 5
        Me.ProductDiscountTextBox.Name = "txtproddisc"
        Me.ProductDiscountTextBox.Size = New System.Drawing.Size(50, 23)
        Me.ProductDiscountTextBox.TabIndex = 16
        '
        'Panel1
        '
        Me.ItemPanel.BackColor = System.Drawing.Color.Gainsboro
        Me.ItemPanel.Controls.Add(Me.SaveButton)
        Me.ItemPanel.Controls.Add(Me.PrintButton)
        Me.ItemPanel.Controls.Add(Me.CalcButton)
        Me.ItemPanel.Controls.Add(Me.ReminderButton)
        Me.ItemPanel.Location = New System.Drawing.Point(0, 626)
        Me.ItemPanel.Name = "Panel1"
        Me.ItemPanel.Size = New System.Drawing.Size(1173, 35)
        Me.ItemPanel.TabIndex = 338
        '
        'btnsave
        '
        Me.SaveButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.SaveButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SaveButton.FlatAppearance.BorderSize = 0
        Me.SaveButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SaveButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.SaveButton.ForeColor = System.Drawing.Color.White
        Me.SaveButton.Image = ImageResources.IconSave24
        Me.SaveButton.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SaveButton.Location = New System.Drawing.Point(1028, 0)
        Me.SaveButton.Name = "btnsave"
        Me.SaveButton.Size = New System.Drawing.Size(130, 35)
        Me.SaveButton.TabIndex = 28
        Me.SaveButton.Text = "     Save"
        Me.SaveButton.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SaveButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.HintToolTip.SetToolTip(Me.SaveButton, "Ctrl + S")
        Me.SaveButton.UseVisualStyleBackColor = False
        '
        'btnprint
        '
        Me.PrintButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.PrintButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PrintButton.FlatAppearance.BorderSize = 0
        Me.PrintButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PrintButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.PrintButton.ForeColor = System.Drawing.Color.White
        Me.PrintButton.Image = ImageResources.IconPrintWhite20
        Me.PrintButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PrintButton.Location = New System.Drawing.Point(887, 0)
        Me.PrintButton.Name = "btnprint"
        Me.PrintButton.Size = New System.Drawing.Size(130, 35)
        Me.PrintButton.TabIndex = 27
        Me.PrintButton.Text = "Save and Print"
        Me.PrintButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.HintToolTip.SetToolTip(Me.PrintButton, "Ctrl + P")
        Me.PrintButton.UseVisualStyleBackColor = False
        '
        'btncalc
        '
        Me.CalcButton.BackColor = System.Drawing.Color.Gainsboro
        Me.CalcButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.CalcButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CalcButton.FlatAppearance.BorderSize = 0
        Me.CalcButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CalcButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.CalcButton.ForeColor = System.Drawing.Color.White
        Me.CalcButton.Image = ImageResources.IconBlueCalculator20
        Me.CalcButton.Location = New System.Drawing.Point(56, 0)
        Me.CalcButton.Name = "btncalc"
        Me.CalcButton.Size = New System.Drawing.Size(50, 35)
        Me.CalcButton.TabIndex = 304
        Me.CalcButton.TabStop = False
        Me.CalcButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.HintToolTip.SetToolTip(Me.CalcButton, "Calculator")
        Me.CalcButton.UseVisualStyleBackColor = False
        '
        'btnreminder
        '
        Me.ReminderButton.BackColor = System.Drawing.Color.Gainsboro
        Me.ReminderButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ReminderButton.FlatAppearance.BorderSize = 0
        Me.ReminderButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ReminderButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.ReminderButton.ForeColor = System.Drawing.Color.White
        Me.ReminderButton.Image = ImageResources.IconBlueBell24
        Me.ReminderButton.Location = New System.Drawing.Point(0, 0)
        Me.ReminderButton.Name = "btnreminder"
        Me.ReminderButton.Size = New System.Drawing.Size(50, 35)
        Me.ReminderButton.TabIndex = 298
        Me.ReminderButton.TabStop = False
        Me.ReminderButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.HintToolTip.SetToolTip(Me.ReminderButton, "Reminder")
        Me.ReminderButton.UseVisualStyleBackColor = False
        '
        'Label32
        '
        Me.Caption32Label.AutoSize = True
        Me.Caption32Label.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.Caption32Label.Location = New System.Drawing.Point(707, 20)
        Me.Caption32Label.Name = "Label32"
        Me.Caption32Label.Size = New System.Drawing.Size(49, 13)
        Me.Caption32Label.TabIndex = 164
        Me.Caption32Label.Text = "Disc. (%)"
        '
        'Label9
        '
        Me.Caption9Label.AutoSize = True
        Me.Caption9Label.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.Caption9Label.Location = New System.Drawing.Point(332, 20)
        Me.Caption9Label.Name = "Label9"
        Me.Caption9Label.Size = New System.Drawing.Size(29, 13)
        Me.Caption9Label.TabIndex = 139
        Me.Caption9Label.Text = "Unit"
        '
        'Label12
        '
        Me.Caption12Label.AutoSize = True
        Me.Caption12Label.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Caption12Label.ForeColor = System.Drawing.Color.Red
        Me.Caption12Label.Location = New System.Drawing.Point(534, 15)
        Me.Caption12Label.Name = "Label12"
        Me.Caption12Label.Size = New System.Drawing.Size(12, 15)
        Me.Caption12Label.TabIndex = 133
        Me.Caption12Label.Text = "*"
        '
        'Label10
        '
        Me.Caption10Label.AutoSize = True
        Me.Caption10Label.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Caption10Label.ForeColor = System.Drawing.Color.Red
        Me.Caption10Label.Location = New System.Drawing.Point(63, 16)
        Me.Caption10Label.Name = "Label10"
        Me.Caption10Label.Size = New System.Drawing.Size(12, 15)
        Me.Caption10Label.TabIndex = 131
        Me.Caption10Label.Text = "*"
        '
        'Label11
        '
        Me.InfoLabel.AutoSize = True
        Me.InfoLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InfoLabel.ForeColor = System.Drawing.Color.Red
        Me.InfoLabel.Location = New System.Drawing.Point(430, 16)
        Me.InfoLabel.Name = "Label11"
        Me.InfoLabel.Size = New System.Drawing.Size(12, 15)
        Me.InfoLabel.TabIndex = 132
        Me.InfoLabel.Text = "*"
        '
        'DataGridView1
        '
        Me.ItemsGrid.AllowUserToAddRows = False
        Me.ItemsGrid.AllowUserToDeleteRows = False
        Me.ItemsGrid.AllowUserToResizeColumns = False
        Me.ItemsGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.ItemsGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.ItemsGrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.ItemsGrid.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.ItemsGrid.BackgroundColor = System.Drawing.SystemColors.Info
        Me.ItemsGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ItemsGrid.CausesValidation = False
        Me.ItemsGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle9.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle9.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle9.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ItemsGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle9
        Me.ItemsGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ItemsGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SerialNoColumn, Me.SessionColumn, Me.SerialTagColumn, Me.QuantityColumn, Me.UomColumn, Me.PurchasePriceColumn, Me.DiscountColumn, Me.GstRateColumn, Me.CessColumn, Me.TotalPriceColumn})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ItemsGrid.DefaultCellStyle = DataGridViewCellStyle2
        Me.ItemsGrid.EnableHeadersVisualStyles = False
        Me.ItemsGrid.Location = New System.Drawing.Point(10, 118)
        Me.ItemsGrid.MultiSelect = False
        Me.ItemsGrid.Name = "DataGridView1"
        Me.ItemsGrid.ReadOnly = True
        Me.ItemsGrid.RowHeadersVisible = False
        Me.ItemsGrid.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.ItemsGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.ItemsGrid.ShowCellErrors = False
        Me.ItemsGrid.ShowCellToolTips = False
        Me.ItemsGrid.ShowEditingIcon = False
        Me.ItemsGrid.ShowRowErrors = False
        Me.ItemsGrid.Size = New System.Drawing.Size(1132, 188)
        Me.ItemsGrid.TabIndex = 51
        Me.ItemsGrid.TabStop = False
        '
        'SerialNo
        '
        Me.SerialNoColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SerialNoColumn.DataPropertyName = "Id"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        Me.SerialNoColumn.DefaultCellStyle = DataGridViewCellStyle3
        Me.SerialNoColumn.FillWeight = 2.538071!
        Me.SerialNoColumn.HeaderText = "S. No."
        Me.SerialNoColumn.Name = "SerialNo"
        Me.SerialNoColumn.ReadOnly = True
        Me.SerialNoColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.SerialNoColumn.Width = 65
        '
        'Session
        '
        Me.SessionColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SessionColumn.DataPropertyName = "ItemNameDescription"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.SessionColumn.DefaultCellStyle = DataGridViewCellStyle4
        Me.SessionColumn.FillWeight = 97.46193!
        Me.SessionColumn.HeaderText = "Item Name"
        Me.SessionColumn.Name = "Session"
        Me.SessionColumn.ReadOnly = True
        Me.SessionColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.SessionColumn.Width = 305
        '
        'SerialTag
        '
        Me.SerialTagColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SerialTagColumn.DataPropertyName = "SerialNo"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.SerialTagColumn.DefaultCellStyle = DataGridViewCellStyle5
        Me.SerialTagColumn.HeaderText = "Tag"
        Me.SerialTagColumn.Name = "SerialTag"
        Me.SerialTagColumn.ReadOnly = True
        Me.SerialTagColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.SerialTagColumn.Width = 120
        '
        'Quantity
        '
        Me.QuantityColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.QuantityColumn.DataPropertyName = "Qty"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.QuantityColumn.DefaultCellStyle = DataGridViewCellStyle6
        Me.QuantityColumn.HeaderText = "Quantity"
        Me.QuantityColumn.Name = "Quantity"
        Me.QuantityColumn.ReadOnly = True
        Me.QuantityColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.QuantityColumn.Width = 75
        '
        'UoM
        '
        Me.UomColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.UomColumn.DataPropertyName = "UoM"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.UomColumn.DefaultCellStyle = DataGridViewCellStyle7
        Me.UomColumn.HeaderText = "Unit"
        Me.UomColumn.Name = "UoM"
        Me.UomColumn.ReadOnly = True
        Me.UomColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.UomColumn.Width = 75
        '
        'PurchasePrice
        '
        Me.PurchasePriceColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.PurchasePriceColumn.DataPropertyName = "SalePrice"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.PurchasePriceColumn.DefaultCellStyle = DataGridViewCellStyle8
        Me.PurchasePriceColumn.HeaderText = "Price/Unit"
        Me.PurchasePriceColumn.Name = "PurchasePrice"
        Me.PurchasePriceColumn.ReadOnly = True
        Me.PurchasePriceColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.PurchasePriceColumn.Width = 130
        '
        'Discount
        '
        Me.DiscountColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DiscountColumn.DataPropertyName = "DiscountPercent"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DiscountColumn.DefaultCellStyle = DataGridViewCellStyle10
        Me.DiscountColumn.HeaderText = "Disc.(%)"
        Me.DiscountColumn.Name = "Discount"
        Me.DiscountColumn.ReadOnly = True
        Me.DiscountColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DiscountColumn.Width = 75
        '
        'GSTRate
        '
        Me.GstRateColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.GstRateColumn.DataPropertyName = "IGSTRate"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.GstRateColumn.DefaultCellStyle = DataGridViewCellStyle11
        Me.GstRateColumn.HeaderText = "Tax (%)"
        Me.GstRateColumn.Name = "GSTRate"
        Me.GstRateColumn.ReadOnly = True
        Me.GstRateColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.GstRateColumn.Width = 75
        '
        'Cess
        '
        Me.CessColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.CessColumn.DataPropertyName = "CessRate"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.CessColumn.DefaultCellStyle = DataGridViewCellStyle12
        Me.CessColumn.HeaderText = "Cess (%)"
        Me.CessColumn.Name = "Cess"
        Me.CessColumn.ReadOnly = True
        Me.CessColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.CessColumn.Width = 75
        '
        'TotalPrice
        '
        Me.TotalPriceColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.TotalPriceColumn.DataPropertyName = "TotalPrice"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle13.Padding = New System.Windows.Forms.Padding(0, 0, 20, 0)
        Me.TotalPriceColumn.DefaultCellStyle = DataGridViewCellStyle13
        Me.TotalPriceColumn.HeaderText = "Amount"
        Me.TotalPriceColumn.Name = "TotalPrice"
        Me.TotalPriceColumn.ReadOnly = True
        Me.TotalPriceColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.TotalPriceColumn.Width = 136
        '
        'txttotalprice
        '
        Me.TotalPriceBox.Location = New System.Drawing.Point(966, 36)
        Me.TotalPriceBox.MaxLength = 10
        Me.TotalPriceBox.Name = "txttotalprice"
        Me.TotalPriceBox.ReadOnly = True
        Me.TotalPriceBox.Size = New System.Drawing.Size(90, 23)
        Me.TotalPriceBox.TabIndex = 16
        Me.TotalPriceBox.TabStop = False
        '
        'Label14
        '
        Me.TotalLabel.AutoSize = True
        Me.TotalLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.TotalLabel.Location = New System.Drawing.Point(935, 20)
        Me.TotalLabel.Name = "Label14"
        Me.TotalLabel.Size = New System.Drawing.Size(48, 13)
        Me.TotalLabel.TabIndex = 49
        Me.TotalLabel.Text = "Amount"
        '
        'txtsaleprice
        '
        Me.SalePriceBox.Location = New System.Drawing.Point(514, 36)
        Me.SalePriceBox.MaxLength = 10
        Me.SalePriceBox.Name = "txtsaleprice"
        Me.SalePriceBox.Size = New System.Drawing.Size(80, 23)
        Me.SalePriceBox.TabIndex = 14
        '
        'ContextMenuStrip1
        '
        Me.ItemsContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ModifyMenuItem, Me.DeleteMenuItem})
        Me.ItemsContextMenu.Name = "ContextMenuStrip1"
        Me.ItemsContextMenu.Size = New System.Drawing.Size(148, 48)
        Me.ItemsContextMenu.Text = "Manage Subscription"
        '
        'ModifyParticularToolStripMenuItem
        '
        Me.ModifyMenuItem.BackColor = System.Drawing.Color.White
        Me.ModifyMenuItem.Image = ImageResources.IconInfoPopup24
        Me.ModifyMenuItem.Name = "ModifyParticularToolStripMenuItem"
        Me.ModifyMenuItem.ShortcutKeyDisplayString = ""
        Me.ModifyMenuItem.Size = New System.Drawing.Size(147, 22)
        Me.ModifyMenuItem.Text = "Edit Particular"
        Me.ModifyMenuItem.Visible = False
        '
        'DeleteToolStripMenuItem
        '
        Me.DeleteMenuItem.BackColor = System.Drawing.Color.White
        Me.DeleteMenuItem.ForeColor = System.Drawing.Color.Red
        Me.DeleteMenuItem.Image = ImageResources.IconDelete24
        Me.DeleteMenuItem.Name = "DeleteToolStripMenuItem"
        Me.DeleteMenuItem.ShortcutKeyDisplayString = ""
        Me.DeleteMenuItem.Size = New System.Drawing.Size(147, 22)
        Me.DeleteMenuItem.Text = "Remove"
        '
        'Label17
        '
        Me.SalePriceLabel.AutoSize = True
        Me.SalePriceLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.SalePriceLabel.Location = New System.Drawing.Point(483, 20)
        Me.SalePriceLabel.Name = "Label17"
        Me.SalePriceLabel.Size = New System.Drawing.Size(55, 13)
        Me.SalePriceLabel.TabIndex = 47
        Me.SalePriceLabel.Text = "Sale Price"
        '
        'GroupBox1
        '
        Me.ProductGroup.Controls.Add(Me.Signature3Label)
        Me.ProductGroup.Controls.Add(Me.MrpTextBox)
        Me.ProductGroup.Controls.Add(Me.Caption8Label)
        Me.ProductGroup.Controls.Add(Me.Caption5Label)
        Me.ProductGroup.Controls.Add(Me.UomErrorIcon)
        Me.ProductGroup.Controls.Add(Me.ItemTaxComboBox)
        Me.ProductGroup.Controls.Add(Me.Caption31Label)
        Me.ProductGroup.Controls.Add(Me.CessComboBox)
        Me.ProductGroup.Controls.Add(Me.Caption38Label)
        Me.ProductGroup.Controls.Add(Me.UomComboBox)
        Me.ProductGroup.Controls.Add(Me.DescriptionLabel)
        Me.ProductGroup.Controls.Add(Me.ProductDescriptionTextBox)
        Me.ProductGroup.Controls.Add(Me.Picture7Box)
        Me.ProductGroup.Controls.Add(Me.SalePriceErrorIcon)
        Me.ProductGroup.Controls.Add(Me.QtyErrorIcon)
        Me.ProductGroup.Controls.Add(Me.ProductErrorIcon)
        Me.ProductGroup.Controls.Add(Me.Signature1Label)
        Me.ProductGroup.Controls.Add(Me.Caption18Label)
        Me.ProductGroup.Controls.Add(Me.Signature2Label)
        Me.ProductGroup.Controls.Add(Me.ProductDiscountTextBox)
        Me.ProductGroup.Controls.Add(Me.Caption32Label)
        Me.ProductGroup.Controls.Add(Me.Caption9Label)
        Me.ProductGroup.Controls.Add(Me.Caption12Label)
        Me.ProductGroup.Controls.Add(Me.Caption10Label)
        Me.ProductGroup.Controls.Add(Me.AddButton)
        Me.ProductGroup.Controls.Add(Me.InfoLabel)
        Me.ProductGroup.Controls.Add(Me.ItemsGrid)
        Me.ProductGroup.Controls.Add(Me.TotalPriceBox)
        Me.ProductGroup.Controls.Add(Me.TotalLabel)
        Me.ProductGroup.Controls.Add(Me.SalePriceBox)
        Me.ProductGroup.Controls.Add(Me.SalePriceLabel)
        Me.ProductGroup.Controls.Add(Me.NoteLabel)
        Me.ProductGroup.Controls.Add(Me.QuantityBox)
        Me.ProductGroup.Controls.Add(Me.QuantityLabel)
        Me.ProductGroup.Controls.Add(Me.ProductNameCombo)
        Me.ProductGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ProductGroup.Location = New System.Drawing.Point(12, 149)
        Me.ProductGroup.Name = "GroupBox1"
        Me.ProductGroup.Size = New System.Drawing.Size(1150, 315)
        Me.ProductGroup.TabIndex = 340
        Me.ProductGroup.TabStop = False
        Me.ProductGroup.Text = "Particulars"
        '
        'ErrorUoM
        '
        Me.UomErrorIcon.Image = ImageResources.IconError16
        Me.UomErrorIcon.Location = New System.Drawing.Point(387, 19)
        Me.UomErrorIcon.Name = "ErrorUoM"
        Me.UomErrorIcon.Size = New System.Drawing.Size(16, 16)
        Me.UomErrorIcon.TabIndex = 333
        Me.UomErrorIcon.TabStop = False
        Me.UomErrorIcon.Visible = False
        '
        'PictureBox7
        '
        Me.Picture7Box.Image = ImageResources.IconError16
        Me.Picture7Box.Location = New System.Drawing.Point(1040, 19)
        Me.Picture7Box.Name = "PictureBox7"
        Me.Picture7Box.Size = New System.Drawing.Size(16, 16)
        Me.Picture7Box.TabIndex = 190
        Me.Picture7Box.TabStop = False
        Me.Picture7Box.Visible = False
        '
        'ErrorSalePrice
        '
        Me.SalePriceErrorIcon.Image = ImageResources.IconError16
        Me.SalePriceErrorIcon.Location = New System.Drawing.Point(552, 19)
        Me.SalePriceErrorIcon.Name = "ErrorSalePrice"
        Me.SalePriceErrorIcon.Size = New System.Drawing.Size(16, 16)
        Me.SalePriceErrorIcon.TabIndex = 189
        Me.SalePriceErrorIcon.TabStop = False
        Me.SalePriceErrorIcon.Visible = False
        '
        'ErrorQty
        '
        Me.QtyErrorIcon.Image = ImageResources.IconError16
        Me.QtyErrorIcon.Location = New System.Drawing.Point(463, 19)
        Me.QtyErrorIcon.Name = "ErrorQty"
        Me.QtyErrorIcon.Size = New System.Drawing.Size(16, 16)
        Me.QtyErrorIcon.TabIndex = 188
        Me.QtyErrorIcon.TabStop = False
        Me.QtyErrorIcon.Visible = False
        '
        'ErrorProduct
        '
        Me.ProductErrorIcon.Image = ImageResources.IconError16
        Me.ProductErrorIcon.Location = New System.Drawing.Point(306, 19)
        Me.ProductErrorIcon.Name = "ErrorProduct"
        Me.ProductErrorIcon.Size = New System.Drawing.Size(16, 16)
        Me.ProductErrorIcon.TabIndex = 166
        Me.ProductErrorIcon.TabStop = False
        Me.ProductErrorIcon.Visible = False
        '
        'btnadd
        '
        Me.AddButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.AddButton.FlatAppearance.BorderSize = 0
        Me.AddButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.AddButton.Image = ImageResources.IconAddNew35
        Me.AddButton.Location = New System.Drawing.Point(1085, 48)
        Me.AddButton.Name = "btnadd"
        Me.AddButton.Size = New System.Drawing.Size(35, 35)
        Me.AddButton.TabIndex = 21
        Me.HintToolTip.SetToolTip(Me.AddButton, "Ctrl + A")
        Me.AddButton.UseVisualStyleBackColor = True
        '
        'Label22
        '
        Me.NoteLabel.AutoSize = True
        Me.NoteLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.NoteLabel.Location = New System.Drawing.Point(6, 20)
        Me.NoteLabel.Name = "Label22"
        Me.NoteLabel.Size = New System.Drawing.Size(61, 13)
        Me.NoteLabel.TabIndex = 10
        Me.NoteLabel.Text = "Item Name"
        '
        'txtqty
        '
        Me.QuantityBox.Location = New System.Drawing.Point(409, 36)
        Me.QuantityBox.MaxLength = 10
        Me.QuantityBox.Name = "txtqty"
        Me.QuantityBox.Size = New System.Drawing.Size(70, 23)
        Me.QuantityBox.TabIndex = 13
        '
        'Label24
        '
        Me.QuantityLabel.AutoSize = True
        Me.QuantityLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.QuantityLabel.Location = New System.Drawing.Point(407, 20)
        Me.QuantityLabel.Name = "Label24"
        Me.QuantityLabel.Size = New System.Drawing.Size(27, 13)
        Me.QuantityLabel.TabIndex = 12
        Me.QuantityLabel.Text = "Qty."
        '
        'cmbproductname
        '
        Me.ProductNameCombo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ProductNameCombo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ProductNameCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ProductNameCombo.FormattingEnabled = True
        Me.ProductNameCombo.Location = New System.Drawing.Point(9, 36)
        Me.ProductNameCombo.MaxLength = 50
        Me.ProductNameCombo.Name = "cmbproductname"
        Me.ProductNameCombo.Size = New System.Drawing.Size(313, 23)
        Me.ProductNameCombo.TabIndex = 11
        '
        'Amount
        '
        Me.AmountColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.AmountColumn.DataPropertyName = "Amount"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle14.Format = "c"
        DataGridViewCellStyle14.Padding = New System.Windows.Forms.Padding(0, 0, 15, 0)
        Me.AmountColumn.DefaultCellStyle = DataGridViewCellStyle14
        Me.AmountColumn.HeaderText = "Amount"
        Me.AmountColumn.Name = "Amount"
        Me.AmountColumn.ReadOnly = True
        Me.AmountColumn.Width = 150
        '
        'DataGridViewTextBoxColumn1
        '
        Me.NameColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.NameColumn.DataPropertyName = "Text"
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.NameColumn.DefaultCellStyle = DataGridViewCellStyle15
        Me.NameColumn.FillWeight = 2.538071!
        Me.NameColumn.HeaderText = "Text"
        Me.NameColumn.Name = "DataGridViewTextBoxColumn1"
        Me.NameColumn.ReadOnly = True
        Me.NameColumn.Width = 120
        '
        'DataGridView2
        '
        Me.TaxGrid.AllowUserToAddRows = False
        Me.TaxGrid.AllowUserToDeleteRows = False
        Me.TaxGrid.AllowUserToResizeColumns = False
        Me.TaxGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle16.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TaxGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle16
        Me.TaxGrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.TaxGrid.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.TaxGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TaxGrid.CausesValidation = False
        Me.TaxGrid.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.TaxGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle17.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle17.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle17.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle17.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle17.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle17.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.TaxGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle17
        Me.TaxGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.TaxGrid.ColumnHeadersVisible = False
        Me.TaxGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.NameColumn, Me.AmountColumn})
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle18.BackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle18.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle18.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle18.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle18.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle18.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.TaxGrid.DefaultCellStyle = DataGridViewCellStyle18
        Me.TaxGrid.EnableHeadersVisualStyles = False
        Me.TaxGrid.Location = New System.Drawing.Point(3, 3)
        Me.TaxGrid.MultiSelect = False
        Me.TaxGrid.Name = "DataGridView2"
        Me.TaxGrid.ReadOnly = True
        Me.TaxGrid.RowHeadersVisible = False
        Me.TaxGrid.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TaxGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.TaxGrid.ShowCellErrors = False
        Me.TaxGrid.ShowCellToolTips = False
        Me.TaxGrid.ShowEditingIcon = False
        Me.TaxGrid.ShowRowErrors = False
        Me.TaxGrid.Size = New System.Drawing.Size(274, 145)
        Me.TaxGrid.TabIndex = 185
        Me.TaxGrid.TabStop = False
        '
        'TableLayoutPanel1
        '
        Me.MainLayout.AutoSize = True
        Me.MainLayout.ColumnCount = 1
        Me.MainLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.MainLayout.Controls.Add(Me.TaxGrid, 0, 0)
        Me.MainLayout.Location = New System.Drawing.Point(882, 466)
        Me.MainLayout.Name = "TableLayoutPanel1"
        Me.MainLayout.RowCount = 1
        Me.MainLayout.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.MainLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 151.0!))
        Me.MainLayout.Size = New System.Drawing.Size(280, 151)
        Me.MainLayout.TabIndex = 341
        '
        'GroupBox4
        '
        Me.RemarksGroup.Controls.Add(Me.RemarksBox)
        Me.RemarksGroup.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RemarksGroup.Location = New System.Drawing.Point(12, 470)
        Me.RemarksGroup.Name = "GroupBox4"
        Me.RemarksGroup.Size = New System.Drawing.Size(270, 72)
        Me.RemarksGroup.TabIndex = 336
        Me.RemarksGroup.TabStop = False
        Me.RemarksGroup.Text = "Remarks (Private Use)"
        '
        'txtremarks
        '
        Me.RemarksBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.RemarksBox.Location = New System.Drawing.Point(9, 18)
        Me.RemarksBox.MaxLength = 200
        Me.RemarksBox.Multiline = True
        Me.RemarksBox.Name = "txtremarks"
        Me.RemarksBox.Size = New System.Drawing.Size(252, 45)
        Me.RemarksBox.TabIndex = 214
        '
        'frmcreditnote
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1174, 661)
        Me.Controls.Add(Me.Section7GroupBox)
        Me.Controls.Add(Me.ItemPanel)
        Me.Controls.Add(Me.ProductGroup)
        Me.Controls.Add(Me.MainLayout)
        Me.Controls.Add(Me.RemarksGroup)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmcreditnote"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Unsaved Credit Note"
        Me.Section7GroupBox.ResumeLayout(False)
        Me.Section7GroupBox.PerformLayout()
        CType(Me.StateErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MobileErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ItemPanel.ResumeLayout(False)
        CType(Me.ItemsGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ItemsContextMenu.ResumeLayout(False)
        Me.ProductGroup.ResumeLayout(False)
        Me.ProductGroup.PerformLayout()
        CType(Me.UomErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture7Box, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SalePriceErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QtyErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProductErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TaxGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainLayout.ResumeLayout(False)
        Me.RemarksGroup.ResumeLayout(False)
        Me.RemarksGroup.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
