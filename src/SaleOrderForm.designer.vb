Partial Class SaleOrderForm
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SaleOrderForm))
        Me.ItemTaxLabel = New System.Windows.Forms.Label()
        Me.ItemTaxBox = New System.Windows.Forms.ComboBox()
        Me.ItemTaxNoteLabel = New System.Windows.Forms.Label()
        Me.ItemList = New System.Windows.Forms.ListBox()
        Me.ItemTextBox = New System.Windows.Forms.TextBox()
        Me.BarcodeLabel = New System.Windows.Forms.Label()
        Me.ShippingTaxBox = New System.Windows.Forms.ComboBox()
        Me.ShippingGroup = New System.Windows.Forms.GroupBox()
        Me.RemarksTextBox = New System.Windows.Forms.TextBox()
        Me.DeliveryGroup = New System.Windows.Forms.GroupBox()
        Me.DeliveryTermsTextBox = New System.Windows.Forms.TextBox()
        Me.ShippingAmountTextBox = New System.Windows.Forms.TextBox()
        Me.PriceGroup = New System.Windows.Forms.GroupBox()
        Me.PriceSelectLink = New System.Windows.Forms.LinkLabel()
        Me.ValidTillPicker = New System.Windows.Forms.DateTimePicker()
        Me.ErrorStateIcon = New System.Windows.Forms.PictureBox()
        Me.TitleLabel = New System.Windows.Forms.Label()
        Me.ClientBox = New System.Windows.Forms.ComboBox()
        Me.ClientGstinTextBox = New System.Windows.Forms.TextBox()
        Me.ClientGstinLabel = New System.Windows.Forms.Label()
        Me.StateBox = New System.Windows.Forms.ComboBox()
        Me.StateLabel = New System.Windows.Forms.Label()
        Me.ClientRadioButton = New System.Windows.Forms.RadioButton()
        Me.GuestRadioButton = New System.Windows.Forms.RadioButton()
        Me.ContactLabel = New System.Windows.Forms.Label()
        Me.MobileTextBox = New System.Windows.Forms.TextBox()
        Me.ErrorClientIcon = New System.Windows.Forms.PictureBox()
        Me.ClientTextBox = New System.Windows.Forms.TextBox()
        Me.ClientNameMandatoryLabel = New System.Windows.Forms.Label()
        Me.ClientNameLabel = New System.Windows.Forms.Label()
        Me.ClientTypeLabel = New System.Windows.Forms.Label()
        Me.ClientTypeBox = New System.Windows.Forms.ComboBox()
        Me.AddressTextBox = New System.Windows.Forms.TextBox()
        Me.AddressLabel = New System.Windows.Forms.Label()
        Me.ErrorMobileIcon = New System.Windows.Forms.PictureBox()
        Me.MobileMandatoryLabel = New System.Windows.Forms.Label()
        Me.DateLabel = New System.Windows.Forms.Label()
        Me.ValidTillLabel = New System.Windows.Forms.Label()
        Me.DatePicker = New System.Windows.Forms.DateTimePicker()
        Me.HeaderLabel = New System.Windows.Forms.Label()
        Me.HeaderGroup = New System.Windows.Forms.GroupBox()
        Me.UomErrorIcon = New System.Windows.Forms.PictureBox()
        Me.AreaCalculatorLink = New System.Windows.Forms.LinkLabel()
        Me.AddItemButton = New System.Windows.Forms.PictureBox()
        Me.SearchItemButton = New System.Windows.Forms.PictureBox()
        Me.SignLabel = New System.Windows.Forms.Label()
        Me.MrpTextBox = New System.Windows.Forms.TextBox()
        Me.DetailLabel = New System.Windows.Forms.Label()
        Me.AmountLabel = New System.Windows.Forms.Label()
        Me.TransactionsGrid = New System.Windows.Forms.DataGridView()
        Me.PurchaseDateColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.QuantityColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SalePriceColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UnitColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RateColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CessBox = New System.Windows.Forms.ComboBox()
        Me.CessLabel = New System.Windows.Forms.Label()
        Me.DiscountCalcButton = New System.Windows.Forms.PictureBox()
        Me.SalePriceCalcButton = New System.Windows.Forms.PictureBox()
        Me.PriceInfoLabel = New System.Windows.Forms.Label()
        Me.CodeTextBox = New System.Windows.Forms.TextBox()
        Me.TaggingTextLabel = New System.Windows.Forms.Label()
        Me.UomBox = New System.Windows.Forms.ComboBox()
        Me.CodeRadioButton = New System.Windows.Forms.RadioButton()
        Me.DescriptionLabel = New System.Windows.Forms.Label()
        Me.ProductDescriptionTextBox = New System.Windows.Forms.TextBox()
        Me.ProductPictureBox = New System.Windows.Forms.PictureBox()
        Me.TaggingRadioButton = New System.Windows.Forms.RadioButton()
        Me.SalePriceErrorIcon = New System.Windows.Forms.PictureBox()
        Me.QtyErrorIcon = New System.Windows.Forms.PictureBox()
        Me.ProductErrorIcon = New System.Windows.Forms.PictureBox()
        Me.SignLabel1 = New System.Windows.Forms.Label()
        Me.Hint18Label = New System.Windows.Forms.Label()
        Me.SignLabel2 = New System.Windows.Forms.Label()
        Me.ProductDiscountTextBox = New System.Windows.Forms.TextBox()
        Me.FieldLabel32 = New System.Windows.Forms.Label()
        Me.FieldLabel9 = New System.Windows.Forms.Label()
        Me.FieldLabel12 = New System.Windows.Forms.Label()
        Me.FieldLabel10 = New System.Windows.Forms.Label()
        Me.AddButton = New System.Windows.Forms.Button()
        Me.FieldLabel11 = New System.Windows.Forms.Label()
        Me.ItemsGrid = New System.Windows.Forms.DataGridView()
        Me.SerialNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SessionColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.QuantityColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UomColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PurchasePriceColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DiscountColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GstRateColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CessColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TotalPriceColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TotalPriceTextBox = New System.Windows.Forms.TextBox()
        Me.FieldLabel14 = New System.Windows.Forms.Label()
        Me.SalePriceTextBox = New System.Windows.Forms.TextBox()
        Me.FieldLabel17 = New System.Windows.Forms.Label()
        Me.FieldLabel22 = New System.Windows.Forms.Label()
        Me.QuantityTextBox = New System.Windows.Forms.TextBox()
        Me.FieldLabel24 = New System.Windows.Forms.Label()
        Me.DocumentStatusLabel = New System.Windows.Forms.Label()
        Me.ShippingTaxErrorIcon = New System.Windows.Forms.PictureBox()
        Me.DiscountPercentSignLabel = New System.Windows.Forms.Label()
        Me.DiscountAllTextBox = New System.Windows.Forms.TextBox()
        Me.ApplyDiscountCheckBox = New System.Windows.Forms.CheckBox()
        Me.ToolTipComponent = New System.Windows.Forms.ToolTip(Me._components)
        Me.PrintButton = New System.Windows.Forms.Button()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.CalculateButton = New System.Windows.Forms.Button()
        Me.ReminderButton = New System.Windows.Forms.Button()
        Me.ShippingErrorIcon = New System.Windows.Forms.PictureBox()
        Me.DocumentRefErrorIcon = New System.Windows.Forms.PictureBox()
        Me.DeleteMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ModifyMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ItemContextMenu = New System.Windows.Forms.ContextMenuStrip(Me._components)
        Me.ReferenceTextBox = New System.Windows.Forms.TextBox()
        Me.ShippingCurrencyLabel = New System.Windows.Forms.Label()
        Me.ShippingCheckBox = New System.Windows.Forms.CheckBox()
        Me.ReferenceComboBox = New System.Windows.Forms.ComboBox()
        Me.ReferenceCheckBox = New System.Windows.Forms.CheckBox()
        Me.LayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.DetailGrid = New System.Windows.Forms.DataGridView()
        Me.IndexColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AmountColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MainPanel = New System.Windows.Forms.Panel()
        Me.DiscountPercentLabel = New System.Windows.Forms.Label()
        Me.DocumentNoLabel = New System.Windows.Forms.Label()
        Me.ReferenceTypeLabel = New System.Windows.Forms.Label()
        Me.TaxPercentLabel = New System.Windows.Forms.Label()
        Me.ShippingAmountLabel = New System.Windows.Forms.Label()
        Me.DiscountAmountLabel = New System.Windows.Forms.Label()
        Me.DiscountAllSignLabel = New System.Windows.Forms.Label()
        Me.DiscountAllAmountTextBox = New System.Windows.Forms.TextBox()
        Me.DiscountOrLabel = New System.Windows.Forms.Label()
        Me.RightContextMenu = New System.Windows.Forms.ContextMenuStrip(Me._components)
        Me.ItemwiseDiscountMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShippingGroup.SuspendLayout
        Me.DeliveryGroup.SuspendLayout
        Me.PriceGroup.SuspendLayout
        CType(Me.ErrorStateIcon,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.ErrorClientIcon,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.ErrorMobileIcon,System.ComponentModel.ISupportInitialize).BeginInit
        Me.HeaderGroup.SuspendLayout
        CType(Me.UomErrorIcon,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.AddItemButton,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.SearchItemButton,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.TransactionsGrid,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.DiscountCalcButton,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.SalePriceCalcButton,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.ProductPictureBox,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.SalePriceErrorIcon,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.QtyErrorIcon,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.ProductErrorIcon,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.ItemsGrid,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.ShippingTaxErrorIcon,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.ShippingErrorIcon,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.DocumentRefErrorIcon,System.ComponentModel.ISupportInitialize).BeginInit
        Me.ItemContextMenu.SuspendLayout
        Me.LayoutPanel.SuspendLayout
        CType(Me.DetailGrid,System.ComponentModel.ISupportInitialize).BeginInit
        Me.MainPanel.SuspendLayout
        Me.RightContextMenu.SuspendLayout
        Me.SuspendLayout
        '
        'ItemTaxLabel
        '
        Me.ItemTaxLabel.AutoSize = true
        Me.ItemTaxLabel.Location = New System.Drawing.Point(790, 32)
        Me.ItemTaxLabel.Name = "Label29"
        Me.ItemTaxLabel.Size = New System.Drawing.Size(60, 15)
        Me.ItemTaxLabel.TabIndex = 168
        Me.ItemTaxLabel.Text = "Valid Until"
        '
        'ItemTaxBox
        '
        Me.ItemTaxBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ItemTaxBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ItemTaxBox.FormattingEnabled = true
        Me.ItemTaxBox.Location = New System.Drawing.Point(860, 37)
        Me.ItemTaxBox.MaxLength = 10
        Me.ItemTaxBox.Name = "cmbitemtax"
        Me.ItemTaxBox.Size = New System.Drawing.Size(60, 23)
        Me.ItemTaxBox.TabIndex = 17
        '
        'ItemTaxNoteLabel
        '
        Me.ItemTaxNoteLabel.AutoSize = true
        Me.ItemTaxNoteLabel.Font = New System.Drawing.Font("Segoe UI", 8!)
        Me.ItemTaxNoteLabel.Location = New System.Drawing.Point(857, 21)
        Me.ItemTaxNoteLabel.Name = "Label31"
        Me.ItemTaxNoteLabel.Size = New System.Drawing.Size(41, 13)
        Me.ItemTaxNoteLabel.TabIndex = 281
        Me.ItemTaxNoteLabel.Text = "Tax (%)"
        '
        'ItemList
        '
        Me.ItemList.CausesValidation = false
        Me.ItemList.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.ItemList.ItemHeight = 15
        Me.ItemList.Location = New System.Drawing.Point(168, 61)
        Me.ItemList.Name = "listitems"
        Me.ItemList.Size = New System.Drawing.Size(304, 199)
        Me.ItemList.TabIndex = 277
        Me.ItemList.TabStop = false
        Me.ItemList.UseTabStops = false
        Me.ItemList.Visible = false
        '
        'ItemTextBox
        '
        Me.ItemTextBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ItemTextBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.ItemTextBox.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.ItemTextBox.Location = New System.Drawing.Point(168, 37)
        Me.ItemTextBox.MaxLength = 50
        Me.ItemTextBox.Name = "txtitem"
        Me.ItemTextBox.Size = New System.Drawing.Size(218, 23)
        Me.ItemTextBox.TabIndex = 11
        '
        'BarcodeLabel
        '
        Me.BarcodeLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25,Byte),Integer), CType(CType(118,Byte),Integer), CType(CType(210,Byte),Integer))
        Me.BarcodeLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BarcodeLabel.ForeColor = System.Drawing.Color.White
        Me.BarcodeLabel.Location = New System.Drawing.Point(7, 37)
        Me.BarcodeLabel.Name = "lblbarcode"
        Me.BarcodeLabel.Size = New System.Drawing.Size(30, 23)
        Me.BarcodeLabel.TabIndex = 226
        Me.BarcodeLabel.Text = "IIIIII"
        Me.BarcodeLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ShippingTaxBox
        '
        Me.ShippingTaxBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ShippingTaxBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ShippingTaxBox.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.ShippingTaxBox.FormattingEnabled = true
        Me.ShippingTaxBox.Items.AddRange(New Object() {"5", "12", "18", "28"})
        Me.ShippingTaxBox.Location = New System.Drawing.Point(239, 559)
        Me.ShippingTaxBox.MaxLength = 5
        Me.ShippingTaxBox.Name = "cmbshippingtax"
        Me.ShippingTaxBox.Size = New System.Drawing.Size(79, 23)
        Me.ShippingTaxBox.TabIndex = 28
        Me.ShippingTaxBox.Visible = false
        '
        'ShippingGroup
        '
        Me.ShippingGroup.Controls.Add(Me.RemarksTextBox)
        Me.ShippingGroup.Location = New System.Drawing.Point(601, 542)
        Me.ShippingGroup.Name = "GroupBox4"
        Me.ShippingGroup.Size = New System.Drawing.Size(270, 76)
        Me.ShippingGroup.TabIndex = 30
        Me.ShippingGroup.TabStop = false
        Me.ShippingGroup.Text = "Remarks (Private Use)"
        '
        'RemarksTextBox
        '
        Me.RemarksTextBox.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.RemarksTextBox.Location = New System.Drawing.Point(9, 18)
        Me.RemarksTextBox.MaxLength = 150
        Me.RemarksTextBox.Multiline = true
        Me.RemarksTextBox.Name = "txtremarks"
        Me.RemarksTextBox.Size = New System.Drawing.Size(252, 50)
        Me.RemarksTextBox.TabIndex = 214
        '
        'DeliveryGroup
        '
        Me.DeliveryGroup.Controls.Add(Me.DeliveryTermsTextBox)
        Me.DeliveryGroup.Location = New System.Drawing.Point(601, 460)
        Me.DeliveryGroup.Name = "GroupBox5"
        Me.DeliveryGroup.Size = New System.Drawing.Size(270, 76)
        Me.DeliveryGroup.TabIndex = 29
        Me.DeliveryGroup.TabStop = false
        Me.DeliveryGroup.Text = "Delivery Terms"
        '
        'DeliveryTermsTextBox
        '
        Me.DeliveryTermsTextBox.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.DeliveryTermsTextBox.Location = New System.Drawing.Point(9, 18)
        Me.DeliveryTermsTextBox.MaxLength = 200
        Me.DeliveryTermsTextBox.Multiline = true
        Me.DeliveryTermsTextBox.Name = "txtdeliveryterms"
        Me.DeliveryTermsTextBox.Size = New System.Drawing.Size(252, 50)
        Me.DeliveryTermsTextBox.TabIndex = 156
        '
        'ShippingAmountTextBox
        '
        Me.ShippingAmountTextBox.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.ShippingAmountTextBox.Location = New System.Drawing.Point(153, 559)
        Me.ShippingAmountTextBox.MaxLength = 10
        Me.ShippingAmountTextBox.Name = "txtshippingamt"
        Me.ShippingAmountTextBox.Size = New System.Drawing.Size(50, 23)
        Me.ShippingAmountTextBox.TabIndex = 27
        '
        'PriceGroup
        '
        Me.PriceGroup.Controls.Add(Me.PriceSelectLink)
        Me.PriceGroup.Controls.Add(Me.ItemTaxLabel)
        Me.PriceGroup.Controls.Add(Me.ValidTillPicker)
        Me.PriceGroup.Controls.Add(Me.ErrorStateIcon)
        Me.PriceGroup.Controls.Add(Me.TitleLabel)
        Me.PriceGroup.Controls.Add(Me.ClientBox)
        Me.PriceGroup.Controls.Add(Me.ClientGstinTextBox)
        Me.PriceGroup.Controls.Add(Me.ClientGstinLabel)
        Me.PriceGroup.Controls.Add(Me.StateBox)
        Me.PriceGroup.Controls.Add(Me.StateLabel)
        Me.PriceGroup.Controls.Add(Me.ClientRadioButton)
        Me.PriceGroup.Controls.Add(Me.GuestRadioButton)
        Me.PriceGroup.Controls.Add(Me.ContactLabel)
        Me.PriceGroup.Controls.Add(Me.MobileTextBox)
        Me.PriceGroup.Controls.Add(Me.ErrorClientIcon)
        Me.PriceGroup.Controls.Add(Me.ClientTextBox)
        Me.PriceGroup.Controls.Add(Me.ClientNameMandatoryLabel)
        Me.PriceGroup.Controls.Add(Me.ClientNameLabel)
        Me.PriceGroup.Controls.Add(Me.ClientTypeLabel)
        Me.PriceGroup.Controls.Add(Me.ClientTypeBox)
        Me.PriceGroup.Controls.Add(Me.AddressTextBox)
        Me.PriceGroup.Controls.Add(Me.AddressLabel)
        Me.PriceGroup.Controls.Add(Me.ErrorMobileIcon)
        Me.PriceGroup.Controls.Add(Me.MobileMandatoryLabel)
        Me.PriceGroup.Controls.Add(Me.DateLabel)
        Me.PriceGroup.Controls.Add(Me.ValidTillLabel)
        Me.PriceGroup.Controls.Add(Me.DatePicker)
        Me.PriceGroup.Controls.Add(Me.HeaderLabel)
        Me.PriceGroup.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.PriceGroup.Location = New System.Drawing.Point(12, 12)
        Me.PriceGroup.Name = "GroupBox7"
        Me.PriceGroup.Size = New System.Drawing.Size(1150, 131)
        Me.PriceGroup.TabIndex = 303
        Me.PriceGroup.TabStop = false
        Me.PriceGroup.Text = "Sale order information"
        '
        'PriceSelectLink
        '
        Me.PriceSelectLink.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.PriceSelectLink.Location = New System.Drawing.Point(215, 9)
        Me.PriceSelectLink.Name = "LinkPriceSelect"
        Me.PriceSelectLink.Size = New System.Drawing.Size(112, 20)
        Me.PriceSelectLink.TabIndex = 269
        Me.PriceSelectLink.TabStop = true
        Me.PriceSelectLink.Text = "General"
        Me.PriceSelectLink.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.PriceSelectLink.Visible = false
        '
        'ValidTillPicker
        '
        Me.ValidTillPicker.CustomFormat = "dd-MMMM-yyyy"
        Me.ValidTillPicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.ValidTillPicker.Location = New System.Drawing.Point(894, 29)
        Me.ValidTillPicker.Name = "dtpvalidtill"
        Me.ValidTillPicker.Size = New System.Drawing.Size(220, 23)
        Me.ValidTillPicker.TabIndex = 2
        '
        'ErrorStateIcon
        '
        Me.ErrorStateIcon.Image = ImageResources.IconError24
        Me.ErrorStateIcon.Location = New System.Drawing.Point(733, 98)
        Me.ErrorStateIcon.Name = "ErrorState"
        Me.ErrorStateIcon.Size = New System.Drawing.Size(24, 24)
        Me.ErrorStateIcon.TabIndex = 166
        Me.ErrorStateIcon.TabStop = false
        Me.ErrorStateIcon.Visible = false
        '
        'TitleLabel
        '
        Me.TitleLabel.AutoSize = true
        Me.TitleLabel.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.TitleLabel.ForeColor = System.Drawing.Color.Red
        Me.TitleLabel.Location = New System.Drawing.Point(488, 99)
        Me.TitleLabel.Name = "Label2"
        Me.TitleLabel.Size = New System.Drawing.Size(12, 15)
        Me.TitleLabel.TabIndex = 165
        Me.TitleLabel.Text = "*"
        '
        'ClientBox
        '
        Me.ClientBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ClientBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ClientBox.FormattingEnabled = true
        Me.ClientBox.Location = New System.Drawing.Point(894, 64)
        Me.ClientBox.MaxLength = 50
        Me.ClientBox.Name = "cmbclient"
        Me.ClientBox.Size = New System.Drawing.Size(220, 23)
        Me.ClientBox.TabIndex = 6
        '
        'ClientGstinTextBox
        '
        Me.ClientGstinTextBox.Location = New System.Drawing.Point(894, 99)
        Me.ClientGstinTextBox.MaxLength = 15
        Me.ClientGstinTextBox.Name = "txtclientgstin"
        Me.ClientGstinTextBox.Size = New System.Drawing.Size(220, 23)
        Me.ClientGstinTextBox.TabIndex = 9
        '
        'ClientGstinLabel
        '
        Me.ClientGstinLabel.AutoSize = true
        Me.ClientGstinLabel.Location = New System.Drawing.Point(790, 102)
        Me.ClientGstinLabel.Name = "Label26"
        Me.ClientGstinLabel.Size = New System.Drawing.Size(94, 15)
        Me.ClientGstinLabel.TabIndex = 150
        Me.ClientGstinLabel.Text = "Customer GSTIN"
        '
        'StateBox
        '
        Me.StateBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.StateBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.StateBox.FormattingEnabled = true
        Me.StateBox.Location = New System.Drawing.Point(507, 99)
        Me.StateBox.MaxLength = 50
        Me.StateBox.Name = "cmbstate"
        Me.StateBox.Size = New System.Drawing.Size(220, 23)
        Me.StateBox.TabIndex = 8
        '
        'StateLabel
        '
        Me.StateLabel.AutoSize = true
        Me.StateLabel.Location = New System.Drawing.Point(403, 102)
        Me.StateLabel.Name = "Label23"
        Me.StateLabel.Size = New System.Drawing.Size(88, 15)
        Me.StateLabel.TabIndex = 146
        Me.StateLabel.Text = "Place of Supply"
        '
        'ClientRadioButton
        '
        Me.ClientRadioButton.AutoSize = true
        Me.ClientRadioButton.Location = New System.Drawing.Point(196, 66)
        Me.ClientRadioButton.Name = "rbclient"
        Me.ClientRadioButton.Size = New System.Drawing.Size(99, 19)
        Me.ClientRadioButton.TabIndex = 4
        Me.ClientRadioButton.Text = "Customer A/c"
        Me.ClientRadioButton.UseVisualStyleBackColor = true
        '
        'GuestRadioButton
        '
        Me.GuestRadioButton.AutoSize = true
        Me.GuestRadioButton.Checked = true
        Me.GuestRadioButton.Location = New System.Drawing.Point(107, 66)
        Me.GuestRadioButton.Name = "rbguest"
        Me.GuestRadioButton.Size = New System.Drawing.Size(73, 19)
        Me.GuestRadioButton.TabIndex = 3
        Me.GuestRadioButton.TabStop = true
        Me.GuestRadioButton.Text = "Cash A/c"
        Me.GuestRadioButton.UseVisualStyleBackColor = true
        '
        'ContactLabel
        '
        Me.ContactLabel.AutoSize = true
        Me.ContactLabel.Location = New System.Drawing.Point(6, 67)
        Me.ContactLabel.Name = "Label6"
        Me.ContactLabel.Size = New System.Drawing.Size(38, 15)
        Me.ContactLabel.TabIndex = 158
        Me.ContactLabel.Text = "Bill To"
        '
        'MobileTextBox
        '
        Me.MobileTextBox.Location = New System.Drawing.Point(507, 64)
        Me.MobileTextBox.MaxLength = 10
        Me.MobileTextBox.Name = "txtmobile"
        Me.MobileTextBox.Size = New System.Drawing.Size(220, 23)
        Me.MobileTextBox.TabIndex = 5
        '
        'ErrorClientIcon
        '
        Me.ErrorClientIcon.Image = ImageResources.IconError24
        Me.ErrorClientIcon.Location = New System.Drawing.Point(1120, 63)
        Me.ErrorClientIcon.Name = "ErrorClient"
        Me.ErrorClientIcon.Size = New System.Drawing.Size(24, 24)
        Me.ErrorClientIcon.TabIndex = 156
        Me.ErrorClientIcon.TabStop = false
        Me.ErrorClientIcon.Visible = false
        '
        'ClientTextBox
        '
        Me.ClientTextBox.Location = New System.Drawing.Point(894, 64)
        Me.ClientTextBox.MaxLength = 50
        Me.ClientTextBox.Name = "txtclient"
        Me.ClientTextBox.Size = New System.Drawing.Size(220, 23)
        Me.ClientTextBox.TabIndex = 5
        Me.ClientTextBox.Visible = false
        '
        'ClientNameMandatoryLabel
        '
        Me.ClientNameMandatoryLabel.AutoSize = true
        Me.ClientNameMandatoryLabel.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.ClientNameMandatoryLabel.ForeColor = System.Drawing.Color.Red
        Me.ClientNameMandatoryLabel.Location = New System.Drawing.Point(846, 64)
        Me.ClientNameMandatoryLabel.Name = "lblclientnamemandatory"
        Me.ClientNameMandatoryLabel.Size = New System.Drawing.Size(12, 15)
        Me.ClientNameMandatoryLabel.TabIndex = 154
        Me.ClientNameMandatoryLabel.Text = "*"
        '
        'ClientNameLabel
        '
        Me.ClientNameLabel.AutoSize = true
        Me.ClientNameLabel.Location = New System.Drawing.Point(790, 67)
        Me.ClientNameLabel.Name = "lblclientname"
        Me.ClientNameLabel.Size = New System.Drawing.Size(59, 15)
        Me.ClientNameLabel.TabIndex = 153
        Me.ClientNameLabel.Text = "Customer"
        '
        'ClientTypeLabel
        '
        Me.ClientTypeLabel.AutoSize = true
        Me.ClientTypeLabel.Location = New System.Drawing.Point(403, 32)
        Me.ClientTypeLabel.Name = "Label21"
        Me.ClientTypeLabel.Size = New System.Drawing.Size(31, 15)
        Me.ClientTypeLabel.TabIndex = 144
        Me.ClientTypeLabel.Text = "Date"
        '
        'ClientTypeBox
        '
        Me.ClientTypeBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ClientTypeBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ClientTypeBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ClientTypeBox.FormattingEnabled = true
        Me.ClientTypeBox.Items.AddRange(New Object() {"Non GST", "GST", "Bill of Supply"})
        Me.ClientTypeBox.Location = New System.Drawing.Point(107, 29)
        Me.ClientTypeBox.Name = "cmbtype"
        Me.ClientTypeBox.Size = New System.Drawing.Size(220, 23)
        Me.ClientTypeBox.TabIndex = 0
        '
        'AddressTextBox
        '
        Me.AddressTextBox.Location = New System.Drawing.Point(107, 99)
        Me.AddressTextBox.MaxLength = 200
        Me.AddressTextBox.Name = "txtaddress"
        Me.AddressTextBox.Size = New System.Drawing.Size(220, 23)
        Me.AddressTextBox.TabIndex = 7
        '
        'AddressLabel
        '
        Me.AddressLabel.AutoSize = true
        Me.AddressLabel.Location = New System.Drawing.Point(6, 102)
        Me.AddressLabel.Name = "Label13"
        Me.AddressLabel.Size = New System.Drawing.Size(49, 15)
        Me.AddressLabel.TabIndex = 137
        Me.AddressLabel.Text = "Address"
        '
        'ErrorMobileIcon
        '
        Me.ErrorMobileIcon.Image = ImageResources.IconError24
        Me.ErrorMobileIcon.Location = New System.Drawing.Point(733, 63)
        Me.ErrorMobileIcon.Name = "ErrorMobile"
        Me.ErrorMobileIcon.Size = New System.Drawing.Size(24, 24)
        Me.ErrorMobileIcon.TabIndex = 136
        Me.ErrorMobileIcon.TabStop = false
        Me.ErrorMobileIcon.Visible = false
        '
        'MobileMandatoryLabel
        '
        Me.MobileMandatoryLabel.AutoSize = true
        Me.MobileMandatoryLabel.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.MobileMandatoryLabel.ForeColor = System.Drawing.Color.Red
        Me.MobileMandatoryLabel.Location = New System.Drawing.Point(470, 65)
        Me.MobileMandatoryLabel.Name = "lblmobilemandatory"
        Me.MobileMandatoryLabel.Size = New System.Drawing.Size(12, 15)
        Me.MobileMandatoryLabel.TabIndex = 129
        Me.MobileMandatoryLabel.Text = "*"
        '
        'DateLabel
        '
        Me.DateLabel.AutoSize = true
        Me.DateLabel.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.DateLabel.ForeColor = System.Drawing.Color.Red
        Me.DateLabel.Location = New System.Drawing.Point(68, 29)
        Me.DateLabel.Name = "Label3"
        Me.DateLabel.Size = New System.Drawing.Size(12, 15)
        Me.DateLabel.TabIndex = 128
        Me.DateLabel.Text = "*"
        '
        'ValidTillLabel
        '
        Me.ValidTillLabel.AutoSize = true
        Me.ValidTillLabel.Location = New System.Drawing.Point(403, 68)
        Me.ValidTillLabel.Name = "Label25"
        Me.ValidTillLabel.Size = New System.Drawing.Size(71, 15)
        Me.ValidTillLabel.TabIndex = 30
        Me.ValidTillLabel.Text = "Contact No."
        '
        'DatePicker
        '
        Me.DatePicker.CustomFormat = "dd-MMMM-yyyy"
        Me.DatePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DatePicker.Location = New System.Drawing.Point(507, 29)
        Me.DatePicker.Name = "dtpdate"
        Me.DatePicker.Size = New System.Drawing.Size(220, 23)
        Me.DatePicker.TabIndex = 1
        '
        'HeaderLabel
        '
        Me.HeaderLabel.AutoSize = true
        Me.HeaderLabel.Location = New System.Drawing.Point(6, 32)
        Me.HeaderLabel.Name = "Label1"
        Me.HeaderLabel.Size = New System.Drawing.Size(64, 15)
        Me.HeaderLabel.TabIndex = 10
        Me.HeaderLabel.Text = "Order Type"
        '
        'HeaderGroup
        '
        Me.HeaderGroup.Controls.Add(Me.UomErrorIcon)
        Me.HeaderGroup.Controls.Add(Me.AreaCalculatorLink)
        Me.HeaderGroup.Controls.Add(Me.AddItemButton)
        Me.HeaderGroup.Controls.Add(Me.SearchItemButton)
        Me.HeaderGroup.Controls.Add(Me.SignLabel)
        Me.HeaderGroup.Controls.Add(Me.MrpTextBox)
        Me.HeaderGroup.Controls.Add(Me.DetailLabel)
        Me.HeaderGroup.Controls.Add(Me.AmountLabel)
        Me.HeaderGroup.Controls.Add(Me.TransactionsGrid)
        Me.HeaderGroup.Controls.Add(Me.ItemTaxBox)
        Me.HeaderGroup.Controls.Add(Me.ItemTaxNoteLabel)
        Me.HeaderGroup.Controls.Add(Me.ItemList)
        Me.HeaderGroup.Controls.Add(Me.ItemTextBox)
        Me.HeaderGroup.Controls.Add(Me.BarcodeLabel)
        Me.HeaderGroup.Controls.Add(Me.CessBox)
        Me.HeaderGroup.Controls.Add(Me.CessLabel)
        Me.HeaderGroup.Controls.Add(Me.DiscountCalcButton)
        Me.HeaderGroup.Controls.Add(Me.SalePriceCalcButton)
        Me.HeaderGroup.Controls.Add(Me.PriceInfoLabel)
        Me.HeaderGroup.Controls.Add(Me.CodeTextBox)
        Me.HeaderGroup.Controls.Add(Me.TaggingTextLabel)
        Me.HeaderGroup.Controls.Add(Me.UomBox)
        Me.HeaderGroup.Controls.Add(Me.CodeRadioButton)
        Me.HeaderGroup.Controls.Add(Me.DescriptionLabel)
        Me.HeaderGroup.Controls.Add(Me.ProductDescriptionTextBox)
        Me.HeaderGroup.Controls.Add(Me.ProductPictureBox)
        Me.HeaderGroup.Controls.Add(Me.TaggingRadioButton)
        Me.HeaderGroup.Controls.Add(Me.SalePriceErrorIcon)
        Me.HeaderGroup.Controls.Add(Me.QtyErrorIcon)
        Me.HeaderGroup.Controls.Add(Me.ProductErrorIcon)
        Me.HeaderGroup.Controls.Add(Me.SignLabel1)
        Me.HeaderGroup.Controls.Add(Me.Hint18Label)
        Me.HeaderGroup.Controls.Add(Me.SignLabel2)
        Me.HeaderGroup.Controls.Add(Me.ProductDiscountTextBox)
        Me.HeaderGroup.Controls.Add(Me.FieldLabel32)
        Me.HeaderGroup.Controls.Add(Me.FieldLabel9)
        Me.HeaderGroup.Controls.Add(Me.FieldLabel12)
        Me.HeaderGroup.Controls.Add(Me.FieldLabel10)
        Me.HeaderGroup.Controls.Add(Me.AddButton)
        Me.HeaderGroup.Controls.Add(Me.FieldLabel11)
        Me.HeaderGroup.Controls.Add(Me.ItemsGrid)
        Me.HeaderGroup.Controls.Add(Me.TotalPriceTextBox)
        Me.HeaderGroup.Controls.Add(Me.FieldLabel14)
        Me.HeaderGroup.Controls.Add(Me.SalePriceTextBox)
        Me.HeaderGroup.Controls.Add(Me.FieldLabel17)
        Me.HeaderGroup.Controls.Add(Me.FieldLabel22)
        Me.HeaderGroup.Controls.Add(Me.QuantityTextBox)
        Me.HeaderGroup.Controls.Add(Me.FieldLabel24)
        Me.HeaderGroup.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.HeaderGroup.Location = New System.Drawing.Point(12, 149)
        Me.HeaderGroup.Name = "GroupBox1"
        Me.HeaderGroup.Size = New System.Drawing.Size(1150, 305)
        Me.HeaderGroup.TabIndex = 304
        Me.HeaderGroup.TabStop = false
        Me.HeaderGroup.Text = "Particulars"
        '
        'UomErrorIcon
        '
        Me.UomErrorIcon.Image = ImageResources.IconError16
        Me.UomErrorIcon.Location = New System.Drawing.Point(424, 20)
        Me.UomErrorIcon.Name = "ErrorUoM"
        Me.UomErrorIcon.Size = New System.Drawing.Size(16, 16)
        Me.UomErrorIcon.TabIndex = 331
        Me.UomErrorIcon.TabStop = false
        Me.UomErrorIcon.Visible = false
        '
        'AreaCalculatorLink
        '
        Me.AreaCalculatorLink.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.AreaCalculatorLink.Location = New System.Drawing.Point(439, 17)
        Me.AreaCalculatorLink.Name = "LinkAreaCalculator"
        Me.AreaCalculatorLink.Size = New System.Drawing.Size(35, 20)
        Me.AreaCalculatorLink.TabIndex = 338
        Me.AreaCalculatorLink.TabStop = true
        Me.AreaCalculatorLink.Text = "Area"
        Me.AreaCalculatorLink.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.AreaCalculatorLink.Visible = false
        '
        'AddItemButton
        '
        Me.AddItemButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.AddItemButton.Image = ImageResources.IconAddNewBlue18
        Me.AddItemButton.Location = New System.Drawing.Point(340, 18)
        Me.AddItemButton.Name = "btnitemadd"
        Me.AddItemButton.Size = New System.Drawing.Size(19, 18)
        Me.AddItemButton.TabIndex = 337
        Me.AddItemButton.TabStop = false
        Me.ToolTipComponent.SetToolTip(Me.AddItemButton, "Add new item (F2)")
        '
        'SearchItemButton
        '
        Me.SearchItemButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SearchItemButton.Image = ImageResources.IconWebSearchBlue18
        Me.SearchItemButton.Location = New System.Drawing.Point(367, 18)
        Me.SearchItemButton.Name = "btnitemsearch"
        Me.SearchItemButton.Size = New System.Drawing.Size(19, 18)
        Me.SearchItemButton.TabIndex = 336
        Me.SearchItemButton.TabStop = false
        Me.ToolTipComponent.SetToolTip(Me.SearchItemButton, "Item search (F1)")
        '
        'SignLabel
        '
        Me.SignLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25,Byte),Integer), CType(CType(118,Byte),Integer), CType(CType(210,Byte),Integer))
        Me.SignLabel.ForeColor = System.Drawing.Color.White
        Me.SignLabel.Location = New System.Drawing.Point(660, 37)
        Me.SignLabel.Name = "lblsign3"
        Me.SignLabel.Size = New System.Drawing.Size(30, 23)
        Me.SignLabel.TabIndex = 335
        Me.SignLabel.Text = "Rs."
        Me.SignLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MrpTextBox
        '
        Me.MrpTextBox.Location = New System.Drawing.Point(689, 37)
        Me.MrpTextBox.MaxLength = 10
        Me.MrpTextBox.Name = "txtmrp"
        Me.MrpTextBox.Size = New System.Drawing.Size(75, 23)
        Me.MrpTextBox.TabIndex = 15
        '
        'DetailLabel
        '
        Me.DetailLabel.AutoSize = true
        Me.DetailLabel.Font = New System.Drawing.Font("Segoe UI", 8!)
        Me.DetailLabel.Location = New System.Drawing.Point(658, 21)
        Me.DetailLabel.Name = "Label7"
        Me.DetailLabel.Size = New System.Drawing.Size(39, 13)
        Me.DetailLabel.TabIndex = 334
        Me.DetailLabel.Text = "M.R.P."
        '
        'AmountLabel
        '
        Me.AmountLabel.AutoSize = true
        Me.AmountLabel.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.AmountLabel.ForeColor = System.Drawing.Color.Red
        Me.AmountLabel.Location = New System.Drawing.Point(414, 16)
        Me.AmountLabel.Name = "Label4"
        Me.AmountLabel.Size = New System.Drawing.Size(12, 15)
        Me.AmountLabel.TabIndex = 332
        Me.AmountLabel.Text = "*"
        '
        'TransactionsGrid
        '
        Me.TransactionsGrid.AllowUserToAddRows = false
        Me.TransactionsGrid.AllowUserToDeleteRows = false
        Me.TransactionsGrid.AllowUserToResizeColumns = false
        Me.TransactionsGrid.AllowUserToResizeRows = false
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224,Byte),Integer), CType(CType(224,Byte),Integer), CType(CType(224,Byte),Integer))
        Me.TransactionsGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.TransactionsGrid.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(224,Byte),Integer), CType(CType(224,Byte),Integer), CType(CType(224,Byte),Integer))
        Me.TransactionsGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TransactionsGrid.CausesValidation = false
        Me.TransactionsGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.Silver
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Segoe UI", 9!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64,Byte),Integer), CType(CType(64,Byte),Integer), CType(CType(64,Byte),Integer))
        DataGridViewCellStyle2.Padding = New System.Windows.Forms.Padding(0, 2, 0, 2)
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(224,Byte),Integer), CType(CType(224,Byte),Integer), CType(CType(224,Byte),Integer))
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.TransactionsGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.TransactionsGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.TransactionsGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.PurchaseDateColumn, Me.QuantityColumn2, Me.SalePriceColumn, Me.UnitColumn, Me.RateColumn})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(224,Byte),Integer), CType(CType(224,Byte),Integer), CType(CType(224,Byte),Integer))
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Segoe UI", 9!)
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.TransactionsGrid.DefaultCellStyle = DataGridViewCellStyle3
        Me.TransactionsGrid.Enabled = false
        Me.TransactionsGrid.EnableHeadersVisualStyles = false
        Me.TransactionsGrid.Location = New System.Drawing.Point(550, 61)
        Me.TransactionsGrid.MultiSelect = false
        Me.TransactionsGrid.Name = "DataGridViewTransactions"
        Me.TransactionsGrid.ReadOnly = true
        Me.TransactionsGrid.RowHeadersVisible = false
        Me.TransactionsGrid.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.TransactionsGrid.ShowCellErrors = false
        Me.TransactionsGrid.ShowCellToolTips = false
        Me.TransactionsGrid.ShowEditingIcon = false
        Me.TransactionsGrid.ShowRowErrors = false
        Me.TransactionsGrid.Size = New System.Drawing.Size(551, 23)
        Me.TransactionsGrid.TabIndex = 330
        Me.TransactionsGrid.TabStop = false
        Me.TransactionsGrid.Visible = false
        '
        'PurchaseDateColumn
        '
        Me.PurchaseDateColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.PurchaseDateColumn.DataPropertyName = "TranDate"
        DataGridViewCellStyle4.Format = "dd-MMM-yy"
        Me.PurchaseDateColumn.DefaultCellStyle = DataGridViewCellStyle4
        Me.PurchaseDateColumn.HeaderText = "Date"
        Me.PurchaseDateColumn.Name = "PurchaseDate"
        Me.PurchaseDateColumn.ReadOnly = true
        Me.PurchaseDateColumn.Width = 65
        '
        'QuantityColumn2
        '
        Me.QuantityColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.QuantityColumn2.DataPropertyName = "ClientName"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.QuantityColumn2.DefaultCellStyle = DataGridViewCellStyle5
        Me.QuantityColumn2.FillWeight = 97.46193!
        Me.QuantityColumn2.HeaderText = "Customer"
        Me.QuantityColumn2.Name = "DataGridViewTextBoxColumn3"
        Me.QuantityColumn2.ReadOnly = true
        Me.QuantityColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.QuantityColumn2.Width = 270
        '
        'SalePriceColumn
        '
        Me.SalePriceColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SalePriceColumn.DataPropertyName = "Qty"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.SalePriceColumn.DefaultCellStyle = DataGridViewCellStyle6
        Me.SalePriceColumn.HeaderText = "Qty."
        Me.SalePriceColumn.Name = "DataGridViewTextBoxColumn4"
        Me.SalePriceColumn.ReadOnly = true
        Me.SalePriceColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.SalePriceColumn.Width = 68
        '
        'UnitColumn
        '
        Me.UnitColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.UnitColumn.DataPropertyName = "Unit"
        Me.UnitColumn.HeaderText = "UoM"
        Me.UnitColumn.Name = "Unit"
        Me.UnitColumn.ReadOnly = true
        Me.UnitColumn.Width = 68
        '
        'RateColumn
        '
        Me.RateColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.RateColumn.DataPropertyName = "SalePrice"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.NullValue = Nothing
        Me.RateColumn.DefaultCellStyle = DataGridViewCellStyle7
        Me.RateColumn.HeaderText = "Price"
        Me.RateColumn.Name = "DataGridViewTextBoxColumn6"
        Me.RateColumn.ReadOnly = true
        Me.RateColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.RateColumn.Width = 80
        '
        'CessBox
        '
        Me.CessBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.CessBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CessBox.FormattingEnabled = true
        Me.CessBox.Location = New System.Drawing.Point(926, 37)
        Me.CessBox.MaxLength = 10
        Me.CessBox.Name = "cmbcess"
        Me.CessBox.Size = New System.Drawing.Size(60, 23)
        Me.CessBox.TabIndex = 18
        '
        'CessLabel
        '
        Me.CessLabel.AutoSize = true
        Me.CessLabel.Font = New System.Drawing.Font("Segoe UI", 8!)
        Me.CessLabel.Location = New System.Drawing.Point(924, 21)
        Me.CessLabel.Name = "Label38"
        Me.CessLabel.Size = New System.Drawing.Size(48, 13)
        Me.CessLabel.TabIndex = 225
        Me.CessLabel.Text = "Cess (%)"
        '
        'DiscountCalcButton
        '
        Me.DiscountCalcButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.DiscountCalcButton.Image = ImageResources.IconCalculatorBlue18
        Me.DiscountCalcButton.Location = New System.Drawing.Point(836, 18)
        Me.DiscountCalcButton.Name = "btndiscountcal"
        Me.DiscountCalcButton.Size = New System.Drawing.Size(18, 18)
        Me.DiscountCalcButton.TabIndex = 223
        Me.DiscountCalcButton.TabStop = false
        '
        'SalePriceCalcButton
        '
        Me.SalePriceCalcButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SalePriceCalcButton.Image = ImageResources.IconCalculatorBlue18
        Me.SalePriceCalcButton.Location = New System.Drawing.Point(636, 18)
        Me.SalePriceCalcButton.Name = "btnsalepricecal"
        Me.SalePriceCalcButton.Size = New System.Drawing.Size(18, 18)
        Me.SalePriceCalcButton.TabIndex = 222
        Me.SalePriceCalcButton.TabStop = false
        '
        'PriceInfoLabel
        '
        Me.PriceInfoLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(192,Byte),Integer))
        Me.PriceInfoLabel.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Bold)
        Me.PriceInfoLabel.Location = New System.Drawing.Point(562, -3)
        Me.PriceInfoLabel.Name = "lblpriceinfo"
        Me.PriceInfoLabel.Size = New System.Drawing.Size(502, 20)
        Me.PriceInfoLabel.TabIndex = 197
        Me.PriceInfoLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.PriceInfoLabel.Visible = false
        '
        'CodeTextBox
        '
        Me.CodeTextBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(192,Byte),Integer))
        Me.CodeTextBox.Location = New System.Drawing.Point(35, 37)
        Me.CodeTextBox.MaxLength = 20
        Me.CodeTextBox.Name = "txtcode"
        Me.CodeTextBox.Size = New System.Drawing.Size(119, 23)
        Me.CodeTextBox.TabIndex = 10
        '
        'TaggingTextLabel
        '
        Me.TaggingTextLabel.AutoSize = true
        Me.TaggingTextLabel.Font = New System.Drawing.Font("Segoe UI", 8!)
        Me.TaggingTextLabel.Location = New System.Drawing.Point(5, 21)
        Me.TaggingTextLabel.Name = "lbltaggingtext"
        Me.TaggingTextLabel.Size = New System.Drawing.Size(107, 13)
        Me.TaggingTextLabel.TabIndex = 163
        Me.TaggingTextLabel.Text = "Serial No. / Barcode"
        '
        'UomBox
        '
        Me.UomBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.UomBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.UomBox.FormattingEnabled = true
        Me.UomBox.Location = New System.Drawing.Point(392, 37)
        Me.UomBox.MaxLength = 10
        Me.UomBox.Name = "cmbuom"
        Me.UomBox.Size = New System.Drawing.Size(80, 23)
        Me.UomBox.TabIndex = 12
        '
        'CodeRadioButton
        '
        Me.CodeRadioButton.AutoSize = true
        Me.CodeRadioButton.Font = New System.Drawing.Font("Segoe UI", 8!)
        Me.CodeRadioButton.Location = New System.Drawing.Point(81, 67)
        Me.CodeRadioButton.Name = "rbcode"
        Me.CodeRadioButton.Size = New System.Drawing.Size(77, 17)
        Me.CodeRadioButton.TabIndex = 9
        Me.CodeRadioButton.Text = "Item Code"
        Me.CodeRadioButton.UseVisualStyleBackColor = true
        '
        'DescriptionLabel
        '
        Me.DescriptionLabel.AutoSize = true
        Me.DescriptionLabel.BackColor = System.Drawing.Color.White
        Me.DescriptionLabel.Font = New System.Drawing.Font("Segoe UI", 8!)
        Me.DescriptionLabel.ForeColor = System.Drawing.Color.Gray
        Me.DescriptionLabel.Location = New System.Drawing.Point(170, 70)
        Me.DescriptionLabel.Name = "lbldescription"
        Me.DescriptionLabel.Size = New System.Drawing.Size(91, 13)
        Me.DescriptionLabel.TabIndex = 192
        Me.DescriptionLabel.Text = "Item Description"
        '
        'ProductDescriptionTextBox
        '
        Me.ProductDescriptionTextBox.AcceptsReturn = true
        Me.ProductDescriptionTextBox.Location = New System.Drawing.Point(168, 66)
        Me.ProductDescriptionTextBox.MaxLength = 1000
        Me.ProductDescriptionTextBox.Multiline = true
        Me.ProductDescriptionTextBox.Name = "txtproddesc"
        Me.ProductDescriptionTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.ProductDescriptionTextBox.Size = New System.Drawing.Size(933, 36)
        Me.ProductDescriptionTextBox.TabIndex = 19
        '
        'ProductPictureBox
        '
        Me.ProductPictureBox.Image = ImageResources.IconError16
        Me.ProductPictureBox.Location = New System.Drawing.Point(1085, 20)
        Me.ProductPictureBox.Name = "PictureBox7"
        Me.ProductPictureBox.Size = New System.Drawing.Size(16, 16)
        Me.ProductPictureBox.TabIndex = 190
        Me.ProductPictureBox.TabStop = false
        Me.ProductPictureBox.Visible = false
        '
        'TaggingRadioButton
        '
        Me.TaggingRadioButton.AutoSize = true
        Me.TaggingRadioButton.Checked = true
        Me.TaggingRadioButton.Font = New System.Drawing.Font("Segoe UI", 8!)
        Me.TaggingRadioButton.Location = New System.Drawing.Point(8, 67)
        Me.TaggingRadioButton.Name = "rbtagging"
        Me.TaggingRadioButton.Size = New System.Drawing.Size(68, 17)
        Me.TaggingRadioButton.TabIndex = 8
        Me.TaggingRadioButton.TabStop = true
        Me.TaggingRadioButton.Text = "Item Tag"
        Me.TaggingRadioButton.UseVisualStyleBackColor = true
        '
        'SalePriceErrorIcon
        '
        Me.SalePriceErrorIcon.Image = ImageResources.IconError16
        Me.SalePriceErrorIcon.Location = New System.Drawing.Point(614, 20)
        Me.SalePriceErrorIcon.Name = "ErrorSalePrice"
        Me.SalePriceErrorIcon.Size = New System.Drawing.Size(16, 16)
        Me.SalePriceErrorIcon.TabIndex = 189
        Me.SalePriceErrorIcon.TabStop = false
        Me.SalePriceErrorIcon.Visible = false
        '
        'QtyErrorIcon
        '
        Me.QtyErrorIcon.Image = ImageResources.IconError16
        Me.QtyErrorIcon.Location = New System.Drawing.Point(523, 20)
        Me.QtyErrorIcon.Name = "ErrorQty"
        Me.QtyErrorIcon.Size = New System.Drawing.Size(16, 16)
        Me.QtyErrorIcon.TabIndex = 188
        Me.QtyErrorIcon.TabStop = false
        Me.QtyErrorIcon.Visible = false
        '
        'ProductErrorIcon
        '
        Me.ProductErrorIcon.Image = ImageResources.IconError16
        Me.ProductErrorIcon.Location = New System.Drawing.Point(234, 20)
        Me.ProductErrorIcon.Name = "ErrorProduct"
        Me.ProductErrorIcon.Size = New System.Drawing.Size(16, 16)
        Me.ProductErrorIcon.TabIndex = 166
        Me.ProductErrorIcon.TabStop = false
        Me.ProductErrorIcon.Visible = false
        '
        'SignLabel1
        '
        Me.SignLabel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(25,Byte),Integer), CType(CType(118,Byte),Integer), CType(CType(210,Byte),Integer))
        Me.SignLabel1.ForeColor = System.Drawing.Color.White
        Me.SignLabel1.Location = New System.Drawing.Point(550, 37)
        Me.SignLabel1.Name = "lblsign1"
        Me.SignLabel1.Size = New System.Drawing.Size(30, 23)
        Me.SignLabel1.TabIndex = 186
        Me.SignLabel1.Text = "Rs."
        Me.SignLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Hint18Label
        '
        Me.Hint18Label.BackColor = System.Drawing.Color.FromArgb(CType(CType(25,Byte),Integer), CType(CType(118,Byte),Integer), CType(CType(210,Byte),Integer))
        Me.Hint18Label.ForeColor = System.Drawing.Color.White
        Me.Hint18Label.Location = New System.Drawing.Point(824, 37)
        Me.Hint18Label.Name = "Label18"
        Me.Hint18Label.Size = New System.Drawing.Size(30, 23)
        Me.Hint18Label.TabIndex = 185
        Me.Hint18Label.Text = "%"
        Me.Hint18Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SignLabel2
        '
        Me.SignLabel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(25,Byte),Integer), CType(CType(118,Byte),Integer), CType(CType(210,Byte),Integer))
        Me.SignLabel2.ForeColor = System.Drawing.Color.White
        Me.SignLabel2.Location = New System.Drawing.Point(997, 37)
        Me.SignLabel2.Name = "lblsign2"
        Me.SignLabel2.Size = New System.Drawing.Size(30, 23)
        Me.SignLabel2.TabIndex = 184
        Me.SignLabel2.Text = "Rs."
        Me.SignLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ProductDiscountTextBox
        '
        Me.ProductDiscountTextBox.Location = New System.Drawing.Point(775, 37)
        Me.ProductDiscountTextBox.MaxLength = 5
        Me.ProductDiscountTextBox.Name = "txtproddisc"
        Me.ProductDiscountTextBox.Size = New System.Drawing.Size(50, 23)
        Me.ProductDiscountTextBox.TabIndex = 16
        '
        'FieldLabel32
        '
        Me.FieldLabel32.AutoSize = true
        Me.FieldLabel32.Font = New System.Drawing.Font("Segoe UI", 8!)
        Me.FieldLabel32.Location = New System.Drawing.Point(772, 21)
        Me.FieldLabel32.Name = "Label32"
        Me.FieldLabel32.Size = New System.Drawing.Size(49, 13)
        Me.FieldLabel32.TabIndex = 164
        Me.FieldLabel32.Text = "Disc. (%)"
        '
        'FieldLabel9
        '
        Me.FieldLabel9.AutoSize = true
        Me.FieldLabel9.Font = New System.Drawing.Font("Segoe UI", 8!)
        Me.FieldLabel9.Location = New System.Drawing.Point(389, 21)
        Me.FieldLabel9.Name = "Label9"
        Me.FieldLabel9.Size = New System.Drawing.Size(29, 13)
        Me.FieldLabel9.TabIndex = 139
        Me.FieldLabel9.Text = "Unit"
        '
        'FieldLabel12
        '
        Me.FieldLabel12.AutoSize = true
        Me.FieldLabel12.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.FieldLabel12.ForeColor = System.Drawing.Color.Red
        Me.FieldLabel12.Location = New System.Drawing.Point(597, 16)
        Me.FieldLabel12.Name = "Label12"
        Me.FieldLabel12.Size = New System.Drawing.Size(12, 15)
        Me.FieldLabel12.TabIndex = 133
        Me.FieldLabel12.Text = "*"
        '
        'FieldLabel10
        '
        Me.FieldLabel10.AutoSize = true
        Me.FieldLabel10.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.FieldLabel10.ForeColor = System.Drawing.Color.Red
        Me.FieldLabel10.Location = New System.Drawing.Point(222, 17)
        Me.FieldLabel10.Name = "Label10"
        Me.FieldLabel10.Size = New System.Drawing.Size(12, 15)
        Me.FieldLabel10.TabIndex = 131
        Me.FieldLabel10.Text = "*"
        '
        'AddButton
        '
        Me.AddButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.AddButton.FlatAppearance.BorderSize = 0
        Me.AddButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.AddButton.Image = ImageResources.IconAddNew35
        Me.AddButton.Location = New System.Drawing.Point(1107, 46)
        Me.AddButton.Name = "btnadd"
        Me.AddButton.Size = New System.Drawing.Size(35, 35)
        Me.AddButton.TabIndex = 20
        Me.AddButton.UseVisualStyleBackColor = true
        '
        'FieldLabel11
        '
        Me.FieldLabel11.AutoSize = true
        Me.FieldLabel11.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.FieldLabel11.ForeColor = System.Drawing.Color.Red
        Me.FieldLabel11.Location = New System.Drawing.Point(499, 17)
        Me.FieldLabel11.Name = "Label11"
        Me.FieldLabel11.Size = New System.Drawing.Size(12, 15)
        Me.FieldLabel11.TabIndex = 132
        Me.FieldLabel11.Text = "*"
        '
        'ItemsGrid
        '
        Me.ItemsGrid.AllowUserToAddRows = false
        Me.ItemsGrid.AllowUserToDeleteRows = false
        Me.ItemsGrid.AllowUserToResizeColumns = false
        Me.ItemsGrid.AllowUserToResizeRows = false
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.ItemsGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle8
        Me.ItemsGrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.ItemsGrid.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.ItemsGrid.BackgroundColor = System.Drawing.SystemColors.Info
        Me.ItemsGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ItemsGrid.CausesValidation = false
        Me.ItemsGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle9.BackColor = System.Drawing.Color.FromArgb(CType(CType(38,Byte),Integer), CType(CType(122,Byte),Integer), CType(CType(232,Byte),Integer))
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Segoe UI", 9!)
        DataGridViewCellStyle9.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle9.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ItemsGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle9
        Me.ItemsGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ItemsGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SerialNoColumn, Me.SessionColumn, Me.QuantityColumn, Me.UomColumn, Me.PurchasePriceColumn, Me.DiscountColumn, Me.GstRateColumn, Me.CessColumn, Me.TotalPriceColumn})
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Segoe UI", 9!)
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ItemsGrid.DefaultCellStyle = DataGridViewCellStyle10
        Me.ItemsGrid.EnableHeadersVisualStyles = false
        Me.ItemsGrid.Location = New System.Drawing.Point(7, 111)
        Me.ItemsGrid.MultiSelect = false
        Me.ItemsGrid.Name = "DataGridView1"
        Me.ItemsGrid.ReadOnly = true
        Me.ItemsGrid.RowHeadersVisible = false
        Me.ItemsGrid.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.ItemsGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.ItemsGrid.ShowCellErrors = false
        Me.ItemsGrid.ShowCellToolTips = false
        Me.ItemsGrid.ShowEditingIcon = false
        Me.ItemsGrid.ShowRowErrors = false
        Me.ItemsGrid.Size = New System.Drawing.Size(1135, 188)
        Me.ItemsGrid.TabIndex = 51
        Me.ItemsGrid.TabStop = false
        '
        'SerialNoColumn
        '
        Me.SerialNoColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SerialNoColumn.DataPropertyName = "Id"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle11.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        Me.SerialNoColumn.DefaultCellStyle = DataGridViewCellStyle11
        Me.SerialNoColumn.FillWeight = 2.538071!
        Me.SerialNoColumn.HeaderText = "S. No."
        Me.SerialNoColumn.Name = "SerialNo"
        Me.SerialNoColumn.ReadOnly = true
        Me.SerialNoColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.SerialNoColumn.Width = 65
        '
        'SessionColumn
        '
        Me.SessionColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SessionColumn.DataPropertyName = "ItemNameDescription"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle12.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.SessionColumn.DefaultCellStyle = DataGridViewCellStyle12
        Me.SessionColumn.FillWeight = 97.46193!
        Me.SessionColumn.HeaderText = "Item Name"
        Me.SessionColumn.Name = "Session"
        Me.SessionColumn.ReadOnly = true
        Me.SessionColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.SessionColumn.Width = 403
        '
        'QuantityColumn
        '
        Me.QuantityColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.QuantityColumn.DataPropertyName = "UIQty"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.QuantityColumn.DefaultCellStyle = DataGridViewCellStyle13
        Me.QuantityColumn.HeaderText = "Quantity"
        Me.QuantityColumn.Name = "Quantity"
        Me.QuantityColumn.ReadOnly = true
        Me.QuantityColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.QuantityColumn.Width = 75
        '
        'UomColumn
        '
        Me.UomColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.UomColumn.DataPropertyName = "UIUoM"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.UomColumn.DefaultCellStyle = DataGridViewCellStyle14
        Me.UomColumn.HeaderText = "Unit"
        Me.UomColumn.Name = "UoM"
        Me.UomColumn.ReadOnly = true
        Me.UomColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.UomColumn.Width = 75
        '
        'PurchasePriceColumn
        '
        Me.PurchasePriceColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.PurchasePriceColumn.DataPropertyName = "SalePrice"
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.PurchasePriceColumn.DefaultCellStyle = DataGridViewCellStyle15
        Me.PurchasePriceColumn.HeaderText = "Price/Unit"
        Me.PurchasePriceColumn.Name = "PurchasePrice"
        Me.PurchasePriceColumn.ReadOnly = true
        Me.PurchasePriceColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.PurchasePriceColumn.Width = 141
        '
        'DiscountColumn
        '
        Me.DiscountColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DiscountColumn.DataPropertyName = "DiscountPercent"
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DiscountColumn.DefaultCellStyle = DataGridViewCellStyle16
        Me.DiscountColumn.HeaderText = "Disc (%)"
        Me.DiscountColumn.Name = "Discount"
        Me.DiscountColumn.ReadOnly = true
        Me.DiscountColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DiscountColumn.Width = 75
        '
        'GstRateColumn
        '
        Me.GstRateColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.GstRateColumn.DataPropertyName = "IGSTRate"
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.GstRateColumn.DefaultCellStyle = DataGridViewCellStyle17
        Me.GstRateColumn.HeaderText = "Tax (%)"
        Me.GstRateColumn.Name = "GSTRate"
        Me.GstRateColumn.ReadOnly = true
        Me.GstRateColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.GstRateColumn.Width = 75
        '
        'CessColumn
        '
        Me.CessColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.CessColumn.DataPropertyName = "CessRate"
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.CessColumn.DefaultCellStyle = DataGridViewCellStyle18
        Me.CessColumn.HeaderText = "Cess (%)"
        Me.CessColumn.Name = "Cess"
        Me.CessColumn.ReadOnly = true
        Me.CessColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.CessColumn.Width = 75
        '
        'TotalPriceColumn
        '
        Me.TotalPriceColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.TotalPriceColumn.DataPropertyName = "TotalPrice"
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle19.Padding = New System.Windows.Forms.Padding(0, 0, 20, 0)
        Me.TotalPriceColumn.DefaultCellStyle = DataGridViewCellStyle19
        Me.TotalPriceColumn.HeaderText = "Amount"
        Me.TotalPriceColumn.Name = "TotalPrice"
        Me.TotalPriceColumn.ReadOnly = true
        Me.TotalPriceColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.TotalPriceColumn.Width = 150
        '
        'TotalPriceTextBox
        '
        Me.TotalPriceTextBox.Location = New System.Drawing.Point(1026, 37)
        Me.TotalPriceTextBox.MaxLength = 10
        Me.TotalPriceTextBox.Name = "txttotalprice"
        Me.TotalPriceTextBox.ReadOnly = true
        Me.TotalPriceTextBox.Size = New System.Drawing.Size(75, 23)
        Me.TotalPriceTextBox.TabIndex = 16
        Me.TotalPriceTextBox.TabStop = false
        '
        'FieldLabel14
        '
        Me.FieldLabel14.AutoSize = true
        Me.FieldLabel14.Font = New System.Drawing.Font("Segoe UI", 8!)
        Me.FieldLabel14.Location = New System.Drawing.Point(995, 21)
        Me.FieldLabel14.Name = "Label14"
        Me.FieldLabel14.Size = New System.Drawing.Size(48, 13)
        Me.FieldLabel14.TabIndex = 49
        Me.FieldLabel14.Text = "Amount"
        '
        'SalePriceTextBox
        '
        Me.SalePriceTextBox.Location = New System.Drawing.Point(579, 37)
        Me.SalePriceTextBox.MaxLength = 10
        Me.SalePriceTextBox.Name = "txtsaleprice"
        Me.SalePriceTextBox.Size = New System.Drawing.Size(75, 23)
        Me.SalePriceTextBox.TabIndex = 14
        '
        'FieldLabel17
        '
        Me.FieldLabel17.AutoSize = true
        Me.FieldLabel17.Font = New System.Drawing.Font("Segoe UI", 8!)
        Me.FieldLabel17.Location = New System.Drawing.Point(545, 20)
        Me.FieldLabel17.Name = "Label17"
        Me.FieldLabel17.Size = New System.Drawing.Size(55, 13)
        Me.FieldLabel17.TabIndex = 47
        Me.FieldLabel17.Text = "Sale Price"
        '
        'FieldLabel22
        '
        Me.FieldLabel22.AutoSize = true
        Me.FieldLabel22.Font = New System.Drawing.Font("Segoe UI", 8!)
        Me.FieldLabel22.Location = New System.Drawing.Point(165, 21)
        Me.FieldLabel22.Name = "Label22"
        Me.FieldLabel22.Size = New System.Drawing.Size(61, 13)
        Me.FieldLabel22.TabIndex = 10
        Me.FieldLabel22.Text = "Item Name"
        '
        'QuantityTextBox
        '
        Me.QuantityTextBox.Location = New System.Drawing.Point(479, 37)
        Me.QuantityTextBox.MaxLength = 10
        Me.QuantityTextBox.Name = "txtqty"
        Me.QuantityTextBox.Size = New System.Drawing.Size(60, 23)
        Me.QuantityTextBox.TabIndex = 13
        '
        'FieldLabel24
        '
        Me.FieldLabel24.AutoSize = true
        Me.FieldLabel24.Font = New System.Drawing.Font("Segoe UI", 8!)
        Me.FieldLabel24.Location = New System.Drawing.Point(477, 21)
        Me.FieldLabel24.Name = "Label24"
        Me.FieldLabel24.Size = New System.Drawing.Size(27, 13)
        Me.FieldLabel24.TabIndex = 12
        Me.FieldLabel24.Text = "Qty."
        '
        'DocumentStatusLabel
        '
        Me.DocumentStatusLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.DocumentStatusLabel.BackColor = System.Drawing.Color.Orange
        Me.DocumentStatusLabel.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Bold)
        Me.DocumentStatusLabel.ForeColor = System.Drawing.Color.White
        Me.DocumentStatusLabel.Location = New System.Drawing.Point(1088, 0)
        Me.DocumentStatusLabel.Name = "lbldocstatus"
        Me.DocumentStatusLabel.Size = New System.Drawing.Size(85, 18)
        Me.DocumentStatusLabel.TabIndex = 323
        Me.DocumentStatusLabel.Text = "OVERDUE"
        Me.DocumentStatusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.DocumentStatusLabel.Visible = false
        '
        'ShippingTaxErrorIcon
        '
        Me.ShippingTaxErrorIcon.Image = ImageResources.IconError24
        Me.ShippingTaxErrorIcon.Location = New System.Drawing.Point(324, 558)
        Me.ShippingTaxErrorIcon.Name = "ErrorShippingTax"
        Me.ShippingTaxErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.ShippingTaxErrorIcon.TabIndex = 322
        Me.ShippingTaxErrorIcon.TabStop = false
        Me.ShippingTaxErrorIcon.Visible = false
        '
        'DiscountPercentSignLabel
        '
        Me.DiscountPercentSignLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25,Byte),Integer), CType(CType(118,Byte),Integer), CType(CType(210,Byte),Integer))
        Me.DiscountPercentSignLabel.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.DiscountPercentSignLabel.ForeColor = System.Drawing.Color.White
        Me.DiscountPercentSignLabel.Location = New System.Drawing.Point(173, 473)
        Me.DiscountPercentSignLabel.Name = "lbldiscpercentsign"
        Me.DiscountPercentSignLabel.Size = New System.Drawing.Size(30, 23)
        Me.DiscountPercentSignLabel.TabIndex = 320
        Me.DiscountPercentSignLabel.Text = "%"
        Me.DiscountPercentSignLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DiscountAllTextBox
        '
        Me.DiscountAllTextBox.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.DiscountAllTextBox.Location = New System.Drawing.Point(124, 473)
        Me.DiscountAllTextBox.MaxLength = 5
        Me.DiscountAllTextBox.Name = "txtdiscountall"
        Me.DiscountAllTextBox.Size = New System.Drawing.Size(50, 23)
        Me.DiscountAllTextBox.TabIndex = 21
        '
        'ApplyDiscountCheckBox
        '
        Me.ApplyDiscountCheckBox.AutoSize = true
        Me.ApplyDiscountCheckBox.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.ApplyDiscountCheckBox.Location = New System.Drawing.Point(12, 475)
        Me.ApplyDiscountCheckBox.Name = "chkapplydisc"
        Me.ApplyDiscountCheckBox.Size = New System.Drawing.Size(103, 19)
        Me.ApplyDiscountCheckBox.TabIndex = 20
        Me.ApplyDiscountCheckBox.Text = "Add'l discount"
        Me.ApplyDiscountCheckBox.UseVisualStyleBackColor = true
        '
        'PrintButton
        '
        Me.PrintButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25,Byte),Integer), CType(CType(118,Byte),Integer), CType(CType(210,Byte),Integer))
        Me.PrintButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PrintButton.FlatAppearance.BorderSize = 0
        Me.PrintButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PrintButton.Font = New System.Drawing.Font("Segoe UI", 10!)
        Me.PrintButton.ForeColor = System.Drawing.Color.White
        Me.PrintButton.Image = ImageResources.IconPrintWhite20
        Me.PrintButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PrintButton.Location = New System.Drawing.Point(886, 0)
        Me.PrintButton.Name = "btnprint"
        Me.PrintButton.Size = New System.Drawing.Size(130, 35)
        Me.PrintButton.TabIndex = 30
        Me.PrintButton.Text = "Save and Print"
        Me.PrintButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTipComponent.SetToolTip(Me.PrintButton, "Ctrl + P")
        Me.PrintButton.UseVisualStyleBackColor = false
        '
        'SaveButton
        '
        Me.SaveButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25,Byte),Integer), CType(CType(118,Byte),Integer), CType(CType(210,Byte),Integer))
        Me.SaveButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SaveButton.FlatAppearance.BorderSize = 0
        Me.SaveButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SaveButton.Font = New System.Drawing.Font("Segoe UI", 10!)
        Me.SaveButton.ForeColor = System.Drawing.Color.White
        Me.SaveButton.Image = ImageResources.IconSave24
        Me.SaveButton.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SaveButton.Location = New System.Drawing.Point(1027, 0)
        Me.SaveButton.Name = "btnsave"
        Me.SaveButton.Size = New System.Drawing.Size(130, 35)
        Me.SaveButton.TabIndex = 31
        Me.SaveButton.Text = "     Save"
        Me.SaveButton.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SaveButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTipComponent.SetToolTip(Me.SaveButton, "Ctrl + S")
        Me.SaveButton.UseVisualStyleBackColor = false
        '
        'CalculateButton
        '
        Me.CalculateButton.BackColor = System.Drawing.Color.Gainsboro
        Me.CalculateButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.CalculateButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CalculateButton.FlatAppearance.BorderSize = 0
        Me.CalculateButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CalculateButton.Font = New System.Drawing.Font("Segoe UI", 10!)
        Me.CalculateButton.ForeColor = System.Drawing.Color.White
        Me.CalculateButton.Image = ImageResources.IconBlueCalculator20
        Me.CalculateButton.Location = New System.Drawing.Point(56, 0)
        Me.CalculateButton.Name = "btncalc"
        Me.CalculateButton.Size = New System.Drawing.Size(50, 35)
        Me.CalculateButton.TabIndex = 304
        Me.CalculateButton.TabStop = false
        Me.CalculateButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTipComponent.SetToolTip(Me.CalculateButton, "Calculator")
        Me.CalculateButton.UseVisualStyleBackColor = false
        '
        'ReminderButton
        '
        Me.ReminderButton.BackColor = System.Drawing.Color.Gainsboro
        Me.ReminderButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ReminderButton.FlatAppearance.BorderSize = 0
        Me.ReminderButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ReminderButton.Font = New System.Drawing.Font("Segoe UI", 10!)
        Me.ReminderButton.ForeColor = System.Drawing.Color.White
        Me.ReminderButton.Image = ImageResources.IconBlueBell24
        Me.ReminderButton.Location = New System.Drawing.Point(0, 0)
        Me.ReminderButton.Name = "btnreminder"
        Me.ReminderButton.Size = New System.Drawing.Size(50, 35)
        Me.ReminderButton.TabIndex = 298
        Me.ReminderButton.TabStop = false
        Me.ReminderButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTipComponent.SetToolTip(Me.ReminderButton, "Reminder")
        Me.ReminderButton.UseVisualStyleBackColor = false
        '
        'ShippingErrorIcon
        '
        Me.ShippingErrorIcon.Image = ImageResources.IconError24
        Me.ShippingErrorIcon.Location = New System.Drawing.Point(209, 558)
        Me.ShippingErrorIcon.Name = "ErrorShipping"
        Me.ShippingErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.ShippingErrorIcon.TabIndex = 315
        Me.ShippingErrorIcon.TabStop = false
        Me.ShippingErrorIcon.Visible = false
        '
        'DocumentRefErrorIcon
        '
        Me.DocumentRefErrorIcon.Image = ImageResources.IconError24
        Me.DocumentRefErrorIcon.Location = New System.Drawing.Point(325, 515)
        Me.DocumentRefErrorIcon.Name = "ErrorDocRef"
        Me.DocumentRefErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.DocumentRefErrorIcon.TabIndex = 319
        Me.DocumentRefErrorIcon.TabStop = false
        Me.DocumentRefErrorIcon.Visible = false
        '
        'DeleteMenuItem
        '
        Me.DeleteMenuItem.BackColor = System.Drawing.Color.White
        Me.DeleteMenuItem.ForeColor = System.Drawing.Color.Red
        Me.DeleteMenuItem.Image = ImageResources.IconDelete24
        Me.DeleteMenuItem.Name = "DeleteToolStripMenuItem"
        Me.DeleteMenuItem.ShortcutKeyDisplayString = ""
        Me.DeleteMenuItem.Size = New System.Drawing.Size(147, 22)
        Me.DeleteMenuItem.Text = "Remove"
        '
        'ModifyMenuItem
        '
        Me.ModifyMenuItem.BackColor = System.Drawing.Color.White
        Me.ModifyMenuItem.Image = ImageResources.IconInfoPopup24
        Me.ModifyMenuItem.Name = "ModifyParticularToolStripMenuItem"
        Me.ModifyMenuItem.ShortcutKeyDisplayString = ""
        Me.ModifyMenuItem.Size = New System.Drawing.Size(147, 22)
        Me.ModifyMenuItem.Text = "Edit Particular"
        '
        'ItemContextMenu
        '
        Me.ItemContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ModifyMenuItem, Me.DeleteMenuItem})
        Me.ItemContextMenu.Name = "ContextMenuStrip1"
        Me.ItemContextMenu.Size = New System.Drawing.Size(148, 48)
        Me.ItemContextMenu.Text = "Manage Subscription"
        '
        'ReferenceTextBox
        '
        Me.ReferenceTextBox.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.ReferenceTextBox.Location = New System.Drawing.Point(239, 516)
        Me.ReferenceTextBox.MaxLength = 20
        Me.ReferenceTextBox.Name = "txtref"
        Me.ReferenceTextBox.Size = New System.Drawing.Size(80, 23)
        Me.ReferenceTextBox.TabIndex = 25
        Me.ReferenceTextBox.Visible = false
        '
        'ShippingCurrencyLabel
        '
        Me.ShippingCurrencyLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25,Byte),Integer), CType(CType(118,Byte),Integer), CType(CType(210,Byte),Integer))
        Me.ShippingCurrencyLabel.ForeColor = System.Drawing.Color.White
        Me.ShippingCurrencyLabel.Location = New System.Drawing.Point(124, 559)
        Me.ShippingCurrencyLabel.Name = "lblshippingcurr"
        Me.ShippingCurrencyLabel.Size = New System.Drawing.Size(30, 23)
        Me.ShippingCurrencyLabel.TabIndex = 313
        Me.ShippingCurrencyLabel.Text = "Rs."
        Me.ShippingCurrencyLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ShippingCheckBox
        '
        Me.ShippingCheckBox.AutoSize = true
        Me.ShippingCheckBox.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.ShippingCheckBox.Location = New System.Drawing.Point(12, 561)
        Me.ShippingCheckBox.Name = "chkshipping"
        Me.ShippingCheckBox.Size = New System.Drawing.Size(97, 19)
        Me.ShippingCheckBox.TabIndex = 26
        Me.ShippingCheckBox.Text = "Add shipping"
        Me.ShippingCheckBox.UseVisualStyleBackColor = true
        '
        'ReferenceComboBox
        '
        Me.ReferenceComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ReferenceComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ReferenceComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ReferenceComboBox.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.ReferenceComboBox.FormattingEnabled = true
        Me.ReferenceComboBox.Items.AddRange(New Object() {"P.O. No.", "Enquiry No.", "Reference No."})
        Me.ReferenceComboBox.Location = New System.Drawing.Point(124, 516)
        Me.ReferenceComboBox.MaxLength = 50
        Me.ReferenceComboBox.Name = "cmbref"
        Me.ReferenceComboBox.Size = New System.Drawing.Size(79, 23)
        Me.ReferenceComboBox.TabIndex = 24
        Me.ReferenceComboBox.Visible = false
        '
        'ReferenceCheckBox
        '
        Me.ReferenceCheckBox.AutoSize = true
        Me.ReferenceCheckBox.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.ReferenceCheckBox.Location = New System.Drawing.Point(12, 518)
        Me.ReferenceCheckBox.Name = "chkref"
        Me.ReferenceCheckBox.Size = New System.Drawing.Size(100, 19)
        Me.ReferenceCheckBox.TabIndex = 23
        Me.ReferenceCheckBox.Text = "Add reference"
        Me.ReferenceCheckBox.UseVisualStyleBackColor = true
        '
        'LayoutPanel
        '
        Me.LayoutPanel.AutoSize = true
        Me.LayoutPanel.ColumnCount = 1
        Me.LayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100!))
        Me.LayoutPanel.Controls.Add(Me.DetailGrid, 0, 0)
        Me.LayoutPanel.Location = New System.Drawing.Point(882, 457)
        Me.LayoutPanel.Name = "TableLayoutPanel1"
        Me.LayoutPanel.RowCount = 1
        Me.LayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.LayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 161!))
        Me.LayoutPanel.Size = New System.Drawing.Size(280, 161)
        Me.LayoutPanel.TabIndex = 318
        '
        'DetailGrid
        '
        Me.DetailGrid.AllowUserToAddRows = false
        Me.DetailGrid.AllowUserToDeleteRows = false
        Me.DetailGrid.AllowUserToResizeColumns = false
        Me.DetailGrid.AllowUserToResizeRows = false
        DataGridViewCellStyle20.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DetailGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle20
        Me.DetailGrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DetailGrid.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.DetailGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DetailGrid.CausesValidation = false
        Me.DetailGrid.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.DetailGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle21.BackColor = System.Drawing.Color.FromArgb(CType(CType(38,Byte),Integer), CType(CType(122,Byte),Integer), CType(CType(232,Byte),Integer))
        DataGridViewCellStyle21.Font = New System.Drawing.Font("Segoe UI", 9!)
        DataGridViewCellStyle21.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle21.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle21.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle21.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle21.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DetailGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle21
        Me.DetailGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DetailGrid.ColumnHeadersVisible = false
        Me.DetailGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.IndexColumn, Me.AmountColumn})
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle22.BackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle22.Font = New System.Drawing.Font("Segoe UI", 9!)
        DataGridViewCellStyle22.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle22.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle22.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle22.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DetailGrid.DefaultCellStyle = DataGridViewCellStyle22
        Me.DetailGrid.EnableHeadersVisualStyles = false
        Me.DetailGrid.Location = New System.Drawing.Point(3, 3)
        Me.DetailGrid.MultiSelect = false
        Me.DetailGrid.Name = "DataGridView2"
        Me.DetailGrid.ReadOnly = true
        Me.DetailGrid.RowHeadersVisible = false
        Me.DetailGrid.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DetailGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DetailGrid.ShowCellErrors = false
        Me.DetailGrid.ShowCellToolTips = false
        Me.DetailGrid.ShowEditingIcon = false
        Me.DetailGrid.ShowRowErrors = false
        Me.DetailGrid.Size = New System.Drawing.Size(274, 155)
        Me.DetailGrid.TabIndex = 185
        Me.DetailGrid.TabStop = false
        '
        'IndexColumn
        '
        Me.IndexColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.IndexColumn.DataPropertyName = "Text"
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.IndexColumn.DefaultCellStyle = DataGridViewCellStyle23
        Me.IndexColumn.FillWeight = 2.538071!
        Me.IndexColumn.HeaderText = "Text"
        Me.IndexColumn.Name = "DataGridViewTextBoxColumn1"
        Me.IndexColumn.ReadOnly = true
        Me.IndexColumn.Width = 150
        '
        'AmountColumn
        '
        Me.AmountColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.AmountColumn.DataPropertyName = "Amount"
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle24.Format = "c"
        DataGridViewCellStyle24.Padding = New System.Windows.Forms.Padding(0, 0, 15, 0)
        Me.AmountColumn.DefaultCellStyle = DataGridViewCellStyle24
        Me.AmountColumn.HeaderText = "Amount"
        Me.AmountColumn.Name = "Amount"
        Me.AmountColumn.ReadOnly = true
        Me.AmountColumn.Width = 120
        '
        'MainPanel
        '
        Me.MainPanel.BackColor = System.Drawing.Color.Gainsboro
        Me.MainPanel.Controls.Add(Me.SaveButton)
        Me.MainPanel.Controls.Add(Me.PrintButton)
        Me.MainPanel.Controls.Add(Me.CalculateButton)
        Me.MainPanel.Controls.Add(Me.ReminderButton)
        Me.MainPanel.Location = New System.Drawing.Point(0, 626)
        Me.MainPanel.Name = "Panel1"
        Me.MainPanel.Size = New System.Drawing.Size(1173, 35)
        Me.MainPanel.TabIndex = 324
        '
        'DiscountPercentLabel
        '
        Me.DiscountPercentLabel.AutoSize = true
        Me.DiscountPercentLabel.Font = New System.Drawing.Font("Segoe UI", 8!)
        Me.DiscountPercentLabel.ForeColor = System.Drawing.Color.Silver
        Me.DiscountPercentLabel.Location = New System.Drawing.Point(121, 458)
        Me.DiscountPercentLabel.Name = "lbldiscpercent"
        Me.DiscountPercentLabel.Size = New System.Drawing.Size(78, 13)
        Me.DiscountPercentLabel.TabIndex = 325
        Me.DiscountPercentLabel.Text = "Discount in %"
        Me.DiscountPercentLabel.Visible = false
        '
        'DocumentNoLabel
        '
        Me.DocumentNoLabel.AutoSize = true
        Me.DocumentNoLabel.Font = New System.Drawing.Font("Segoe UI", 8!)
        Me.DocumentNoLabel.ForeColor = System.Drawing.Color.Silver
        Me.DocumentNoLabel.Location = New System.Drawing.Point(237, 500)
        Me.DocumentNoLabel.Name = "lbldocumentno"
        Me.DocumentNoLabel.Size = New System.Drawing.Size(81, 13)
        Me.DocumentNoLabel.TabIndex = 327
        Me.DocumentNoLabel.Text = "Document No."
        Me.DocumentNoLabel.Visible = false
        '
        'ReferenceTypeLabel
        '
        Me.ReferenceTypeLabel.AutoSize = true
        Me.ReferenceTypeLabel.Font = New System.Drawing.Font("Segoe UI", 8!)
        Me.ReferenceTypeLabel.ForeColor = System.Drawing.Color.Silver
        Me.ReferenceTypeLabel.Location = New System.Drawing.Point(122, 500)
        Me.ReferenceTypeLabel.Name = "lblreferencetype"
        Me.ReferenceTypeLabel.Size = New System.Drawing.Size(84, 13)
        Me.ReferenceTypeLabel.TabIndex = 326
        Me.ReferenceTypeLabel.Text = "Reference Type"
        Me.ReferenceTypeLabel.Visible = false
        '
        'TaxPercentLabel
        '
        Me.TaxPercentLabel.AutoSize = true
        Me.TaxPercentLabel.Font = New System.Drawing.Font("Segoe UI", 8!)
        Me.TaxPercentLabel.ForeColor = System.Drawing.Color.Silver
        Me.TaxPercentLabel.Location = New System.Drawing.Point(236, 543)
        Me.TaxPercentLabel.Name = "lbltaxpercent"
        Me.TaxPercentLabel.Size = New System.Drawing.Size(91, 13)
        Me.TaxPercentLabel.TabIndex = 329
        Me.TaxPercentLabel.Text = "Shipping Tax (%)"
        Me.TaxPercentLabel.Visible = false
        '
        'ShippingAmountLabel
        '
        Me.ShippingAmountLabel.AutoSize = true
        Me.ShippingAmountLabel.Font = New System.Drawing.Font("Segoe UI", 8!)
        Me.ShippingAmountLabel.ForeColor = System.Drawing.Color.Silver
        Me.ShippingAmountLabel.Location = New System.Drawing.Point(122, 543)
        Me.ShippingAmountLabel.Name = "lblshippingamt"
        Me.ShippingAmountLabel.Size = New System.Drawing.Size(48, 13)
        Me.ShippingAmountLabel.TabIndex = 328
        Me.ShippingAmountLabel.Text = "Amount"
        Me.ShippingAmountLabel.Visible = false
        '
        'DiscountAmountLabel
        '
        Me.DiscountAmountLabel.AutoSize = true
        Me.DiscountAmountLabel.Font = New System.Drawing.Font("Segoe UI", 8!)
        Me.DiscountAmountLabel.ForeColor = System.Drawing.Color.Silver
        Me.DiscountAmountLabel.Location = New System.Drawing.Point(236, 457)
        Me.DiscountAmountLabel.Name = "lbldiscamt"
        Me.DiscountAmountLabel.Size = New System.Drawing.Size(92, 13)
        Me.DiscountAmountLabel.TabIndex = 333
        Me.DiscountAmountLabel.Text = "Discount in Amt."
        Me.DiscountAmountLabel.Visible = false
        '
        'DiscountAllSignLabel
        '
        Me.DiscountAllSignLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25,Byte),Integer), CType(CType(118,Byte),Integer), CType(CType(210,Byte),Integer))
        Me.DiscountAllSignLabel.ForeColor = System.Drawing.Color.White
        Me.DiscountAllSignLabel.Location = New System.Drawing.Point(240, 473)
        Me.DiscountAllSignLabel.Name = "lbldiscallsign"
        Me.DiscountAllSignLabel.Size = New System.Drawing.Size(30, 23)
        Me.DiscountAllSignLabel.TabIndex = 332
        Me.DiscountAllSignLabel.Text = "Rs."
        Me.DiscountAllSignLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.DiscountAllSignLabel.Visible = false
        '
        'DiscountAllAmountTextBox
        '
        Me.DiscountAllAmountTextBox.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.DiscountAllAmountTextBox.Location = New System.Drawing.Point(269, 473)
        Me.DiscountAllAmountTextBox.MaxLength = 10
        Me.DiscountAllAmountTextBox.Name = "txtdiscallamt"
        Me.DiscountAllAmountTextBox.Size = New System.Drawing.Size(50, 23)
        Me.DiscountAllAmountTextBox.TabIndex = 22
        Me.DiscountAllAmountTextBox.Visible = false
        '
        'DiscountOrLabel
        '
        Me.DiscountOrLabel.AutoSize = true
        Me.DiscountOrLabel.Font = New System.Drawing.Font("Segoe UI", 10!)
        Me.DiscountOrLabel.Location = New System.Drawing.Point(210, 473)
        Me.DiscountOrLabel.Name = "lbldiscountor"
        Me.DiscountOrLabel.Size = New System.Drawing.Size(22, 19)
        Me.DiscountOrLabel.TabIndex = 331
        Me.DiscountOrLabel.Text = "or"
        Me.DiscountOrLabel.Visible = false
        '
        'RightContextMenu
        '
        Me.RightContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ItemwiseDiscountMenuItem})
        Me.RightContextMenu.Name = "ContextMenuStrip1"
        Me.RightContextMenu.Size = New System.Drawing.Size(216, 26)
        Me.RightContextMenu.Text = "Manage Subscription"
        '
        'ItemwiseDiscountMenuItem
        '
        Me.ItemwiseDiscountMenuItem.BackColor = System.Drawing.Color.White
        Me.ItemwiseDiscountMenuItem.Image = ImageResources.IconDiscountBlue24
        Me.ItemwiseDiscountMenuItem.Name = "ItemwiseDiscountToolStripMenuItem1"
        Me.ItemwiseDiscountMenuItem.ShortcutKeyDisplayString = ""
        Me.ItemwiseDiscountMenuItem.Size = New System.Drawing.Size(215, 22)
        Me.ItemwiseDiscountMenuItem.Text = "Apply discount to all items"
        '
        'SaleOrderForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1173, 661)
        Me.Controls.Add(Me.DiscountAmountLabel)
        Me.Controls.Add(Me.DiscountAllSignLabel)
        Me.Controls.Add(Me.DiscountAllAmountTextBox)
        Me.Controls.Add(Me.DiscountOrLabel)
        Me.Controls.Add(Me.TaxPercentLabel)
        Me.Controls.Add(Me.ShippingAmountLabel)
        Me.Controls.Add(Me.DocumentNoLabel)
        Me.Controls.Add(Me.ReferenceTypeLabel)
        Me.Controls.Add(Me.DiscountPercentLabel)
        Me.Controls.Add(Me.MainPanel)
        Me.Controls.Add(Me.DocumentStatusLabel)
        Me.Controls.Add(Me.ShippingTaxBox)
        Me.Controls.Add(Me.ShippingGroup)
        Me.Controls.Add(Me.DeliveryGroup)
        Me.Controls.Add(Me.ShippingAmountTextBox)
        Me.Controls.Add(Me.PriceGroup)
        Me.Controls.Add(Me.HeaderGroup)
        Me.Controls.Add(Me.ShippingTaxErrorIcon)
        Me.Controls.Add(Me.DiscountPercentSignLabel)
        Me.Controls.Add(Me.DiscountAllTextBox)
        Me.Controls.Add(Me.ApplyDiscountCheckBox)
        Me.Controls.Add(Me.ShippingErrorIcon)
        Me.Controls.Add(Me.DocumentRefErrorIcon)
        Me.Controls.Add(Me.ReferenceTextBox)
        Me.Controls.Add(Me.ShippingCurrencyLabel)
        Me.Controls.Add(Me.ShippingCheckBox)
        Me.Controls.Add(Me.ReferenceComboBox)
        Me.Controls.Add(Me.ReferenceCheckBox)
        Me.Controls.Add(Me.LayoutPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"),System.Drawing.Icon)
        Me.KeyPreview = true
        Me.MaximizeBox = false
        Me.MinimizeBox = false
        Me.Name = "frmsaleorder"
        Me.ShowInTaskbar = false
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Unsaved Sale Order"
        Me.ShippingGroup.ResumeLayout(false)
        Me.ShippingGroup.PerformLayout
        Me.DeliveryGroup.ResumeLayout(false)
        Me.DeliveryGroup.PerformLayout
        Me.PriceGroup.ResumeLayout(false)
        Me.PriceGroup.PerformLayout
        CType(Me.ErrorStateIcon,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.ErrorClientIcon,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.ErrorMobileIcon,System.ComponentModel.ISupportInitialize).EndInit
        Me.HeaderGroup.ResumeLayout(false)
        Me.HeaderGroup.PerformLayout
        CType(Me.UomErrorIcon,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.AddItemButton,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.SearchItemButton,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.TransactionsGrid,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.DiscountCalcButton,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.SalePriceCalcButton,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.ProductPictureBox,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.SalePriceErrorIcon,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.QtyErrorIcon,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.ProductErrorIcon,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.ItemsGrid,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.ShippingTaxErrorIcon,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.ShippingErrorIcon,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.DocumentRefErrorIcon,System.ComponentModel.ISupportInitialize).EndInit
        Me.ItemContextMenu.ResumeLayout(false)
        Me.LayoutPanel.ResumeLayout(false)
        CType(Me.DetailGrid,System.ComponentModel.ISupportInitialize).EndInit
        Me.MainPanel.ResumeLayout(false)
        Me.RightContextMenu.ResumeLayout(false)
        Me.ResumeLayout(false)
        Me.PerformLayout

    End Sub
End Class
