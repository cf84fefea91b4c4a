Partial Class InvoiceForm2
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim ComponentResourceManager As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(InvoiceForm2))
        Me.TypeComboBox = New System.Windows.Forms.ComboBox()
        Me.CodeTextBox = New System.Windows.Forms.TextBox()
        Me.TaggingTextLabel = New System.Windows.Forms.Label()
        Me.UomComboBox = New System.Windows.Forms.ComboBox()
        Me.CodeRadioButton = New System.Windows.Forms.RadioButton()
        Me.DescriptionLabel = New System.Windows.Forms.Label()
        Me.ProductDescriptionTextBox = New System.Windows.Forms.TextBox()
        Me.TaggingRadioButton = New System.Windows.Forms.RadioButton()
        Me.FirstSignatureLabel = New System.Windows.Forms.Label()
        Me.LabelEighteen = New System.Windows.Forms.Label()
        Me.TotalPriceTextBox = New System.Windows.Forms.TextBox()
        Me.LabelFourteen = New System.Windows.Forms.Label()
        Me.SalePriceTextBox = New System.Windows.Forms.TextBox()
        Me.LabelSeventeen = New System.Windows.Forms.Label()
        Me.QuantityTextBox = New System.Windows.Forms.TextBox()
        Me.LabelTwentyFour = New System.Windows.Forms.Label()
        Me.SecondSignatureLabel = New System.Windows.Forms.Label()
        Me.ProductDiscountTextBox = New System.Windows.Forms.TextBox()
        Me.LabelThirtyTwo = New System.Windows.Forms.Label()
        Me.LabelNine = New System.Windows.Forms.Label()
        Me.LabelTwelve = New System.Windows.Forms.Label()
        Me.LabelTwentyTwo = New System.Windows.Forms.Label()
        Me.GroupBoxFour = New System.Windows.Forms.GroupBox()
        Me.RemarksTextBox = New System.Windows.Forms.TextBox()
        Me.ItemsGrid = New System.Windows.Forms.DataGridView()
        Me.SerialNumberColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SessionColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SerialTagColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.QuantityColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UomColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PurchasePriceColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DiscountColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GstRateColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CessColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NetPriceColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TotalPriceColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ItemContextMenu = New System.Windows.Forms.ContextMenuStrip(Me._components)
        Me.ModifyMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReferenceTextBox = New System.Windows.Forms.TextBox()
        Me.ShippingCurrencyLabel = New System.Windows.Forms.Label()
        Me.ShippingCheckBox = New System.Windows.Forms.CheckBox()
        Me.AddressTextBox = New System.Windows.Forms.TextBox()
        Me.LabelThirteen = New System.Windows.Forms.Label()
        Me.LabelTwentyFive = New System.Windows.Forms.Label()
        Me.DatePicker = New System.Windows.Forms.DateTimePicker()
        Me.LabelOne = New System.Windows.Forms.Label()
        Me.LabelTen = New System.Windows.Forms.Label()
        Me.ShippingAmountTextBox = New System.Windows.Forms.TextBox()
        Me.MobileRequiredLabel = New System.Windows.Forms.Label()
        Me.DeliveryTermsTextBox = New System.Windows.Forms.TextBox()
        Me.GroupBoxFive = New System.Windows.Forms.GroupBox()
        Me.LabelEleven = New System.Windows.Forms.Label()
        Me.GroupBoxSeven = New System.Windows.Forms.GroupBox()
        Me.CreditPeriodLink = New System.Windows.Forms.LinkLabel()
        Me.DueDatePicker = New System.Windows.Forms.DateTimePicker()
        Me.NoteLabel = New System.Windows.Forms.Label()
        Me.ShippingLink = New System.Windows.Forms.LinkLabel()
        Me.ItemImageBox = New System.Windows.Forms.PictureBox()
        Me.PriceSelectLink = New System.Windows.Forms.LinkLabel()
        Me.InvoiceNoTextBox = New System.Windows.Forms.TextBox()
        Me.InvoiceNoCaptionLabel = New System.Windows.Forms.Label()
        Me.InvoiceCaptionLabel = New System.Windows.Forms.Label()
        Me.ClientInfoLabel = New System.Windows.Forms.Label()
        Me.StateErrorIcon = New System.Windows.Forms.PictureBox()
        Me.LabelTwo = New System.Windows.Forms.Label()
        Me.ClientComboBox = New System.Windows.Forms.ComboBox()
        Me.ClientGstinTextBox = New System.Windows.Forms.TextBox()
        Me.ClientGstinLabel = New System.Windows.Forms.Label()
        Me.StateComboBox = New System.Windows.Forms.ComboBox()
        Me.StateLabel = New System.Windows.Forms.Label()
        Me.ClientRadioButton = New System.Windows.Forms.RadioButton()
        Me.GuestRadioButton = New System.Windows.Forms.RadioButton()
        Me.MobileLabel = New System.Windows.Forms.Label()
        Me.MobileTextBox = New System.Windows.Forms.TextBox()
        Me.ClientErrorIcon = New System.Windows.Forms.PictureBox()
        Me.ClientNameTextBox = New System.Windows.Forms.TextBox()
        Me.ClientNameMandatoryLabel = New System.Windows.Forms.Label()
        Me.ClientNameLabel = New System.Windows.Forms.Label()
        Me.ReferenceLabel = New System.Windows.Forms.Label()
        Me.MobileErrorIcon = New System.Windows.Forms.PictureBox()
        Me.SoldByComboBox = New System.Windows.Forms.ComboBox()
        Me.LabelTwentyNine = New System.Windows.Forms.Label()
        Me.ReferenceComboBox = New System.Windows.Forms.ComboBox()
        Me.DetailsGroupBox = New System.Windows.Forms.GroupBox()
        Me.ItemAddButton = New System.Windows.Forms.PictureBox()
        Me.ItemSearchButton = New System.Windows.Forms.PictureBox()
        Me.UoMErrorIcon = New System.Windows.Forms.PictureBox()
        Me.UoMCaptionLabel = New System.Windows.Forms.Label()
        Me.ThirdSignLabel = New System.Windows.Forms.Label()
        Me.MrpTextBox = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.TransactionsGrid = New System.Windows.Forms.DataGridView()
        Me.PurchaseDateColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnThree = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnFour = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LastUomColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnSix = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AreaCalculatorLink = New System.Windows.Forms.LinkLabel()
        Me.ItemTaxComboBox = New System.Windows.Forms.ComboBox()
        Me.ItemTaxCaptionLabel = New System.Windows.Forms.Label()
        Me.ItemList = New System.Windows.Forms.ListBox()
        Me.ItemTextBox = New System.Windows.Forms.TextBox()
        Me.BarcodeLabel = New System.Windows.Forms.Label()
        Me.CessComboBox = New System.Windows.Forms.ComboBox()
        Me.CessCaptionLabel = New System.Windows.Forms.Label()
        Me.ExpiryDateLabel = New System.Windows.Forms.Label()
        Me.DiscountCalcButton = New System.Windows.Forms.PictureBox()
        Me.SalePriceCalcButton = New System.Windows.Forms.PictureBox()
        Me.PriceInfoLabel = New System.Windows.Forms.Label()
        Me.SerialNoTextBox = New System.Windows.Forms.TextBox()
        Me.SerialNoLabel = New System.Windows.Forms.Label()
        Me.PictureBoxSeven = New System.Windows.Forms.PictureBox()
        Me.SalePriceErrorIcon = New System.Windows.Forms.PictureBox()
        Me.QuantityErrorIcon = New System.Windows.Forms.PictureBox()
        Me.ProductErrorIcon = New System.Windows.Forms.PictureBox()
        Me.AddButton = New System.Windows.Forms.Button()
        Me.ItemsGrid2 = New System.Windows.Forms.DataGridView()
        Me.ItemNameColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AmountColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MainLayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.ReferenceCheckBox = New System.Windows.Forms.CheckBox()
        Me.AmountMandatoryLabel = New System.Windows.Forms.Label()
        Me.TransactionIdTextBox = New System.Windows.Forms.TextBox()
        Me.TransactionIdLabel = New System.Windows.Forms.Label()
        Me.PaymentAmountSignLabel = New System.Windows.Forms.Label()
        Me.InvoiceAmountPaidTextBox = New System.Windows.Forms.TextBox()
        Me.ItemHints = New System.Windows.Forms.ToolTip(Me._components)
        Me.ShippingTaxComboBox = New System.Windows.Forms.ComboBox()
        Me.PaymentHistoryButton = New System.Windows.Forms.Button()
        Me.SecondButton = New System.Windows.Forms.Button()
        Me.FirstButton = New System.Windows.Forms.Button()
        Me.MoreOptionsButton = New System.Windows.Forms.Button()
        Me.SearchHoldButton = New System.Windows.Forms.Button()
        Me.HoldButton = New System.Windows.Forms.Button()
        Me.CancelButton = New System.Windows.Forms.Button()
        Me.CalculatorButton = New System.Windows.Forms.Button()
        Me.NotepadButton = New System.Windows.Forms.Button()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.PrintButton = New System.Windows.Forms.Button()
        Me.ReminderButton = New System.Windows.Forms.Button()
        Me.ShippingTaxErrorIcon = New System.Windows.Forms.PictureBox()
        Me.DocumentRefErrorIcon = New System.Windows.Forms.PictureBox()
        Me.ShippingErrorIcon = New System.Windows.Forms.PictureBox()
        Me.CaptionLabel = New System.Windows.Forms.Label()
        Me.PayDatePicker = New System.Windows.Forms.DateTimePicker()
        Me.PaymentCaptionLabel = New System.Windows.Forms.Label()
        Me.PaymentModeComboBox = New System.Windows.Forms.ComboBox()
        Me.TaxCaptionLabel = New System.Windows.Forms.Label()
        Me.TaxPercentLabel = New System.Windows.Forms.Label()
        Me.ApplyDiscountCheckBox = New System.Windows.Forms.CheckBox()
        Me.DiscountPercentSignLabel = New System.Windows.Forms.Label()
        Me.DiscountAllTextBox = New System.Windows.Forms.TextBox()
        Me.DocumentStatusLabel = New System.Windows.Forms.Label()
        Me.DiscountOrLabel = New System.Windows.Forms.Label()
        Me.DiscountAllSignLabel = New System.Windows.Forms.Label()
        Me.DiscountAllAmountTextBox = New System.Windows.Forms.TextBox()
        Me.DetailsPanel = New System.Windows.Forms.Panel()
        Me.BalanceLabel = New System.Windows.Forms.Label()
        Me.DocumentNumberLabel = New System.Windows.Forms.Label()
        Me.ShippingAmountLabel = New System.Windows.Forms.Label()
        Me.ReferenceTypeLabel = New System.Windows.Forms.Label()
        Me.DiscountPercentLabel = New System.Windows.Forms.Label()
        Me.DiscountAmountLabel = New System.Windows.Forms.Label()
        Me.TotalQuantityLabel = New System.Windows.Forms.Label()
        Me.QuantityCaptionLabel = New System.Windows.Forms.Label()
        Me.MainTabs = New System.Windows.Forms.TabControl()
        Me.PaymentTab = New System.Windows.Forms.TabPage()
        Me.PaidAmountErrorIcon = New System.Windows.Forms.PictureBox()
        Me.DetailPaymentTab = New System.Windows.Forms.TabPage()
        Me.SecondPayDateCaptionLabel = New System.Windows.Forms.Label()
        Me.SecondPayDatePicker = New System.Windows.Forms.DateTimePicker()
        Me.SecondPaymentModeCaptionLabel = New System.Windows.Forms.Label()
        Me.SecondPaymentModeBox = New System.Windows.Forms.ComboBox()
        Me.SecondAmountPaidBox = New System.Windows.Forms.TextBox()
        Me.SecondTranIdLabel = New System.Windows.Forms.Label()
        Me.SecondPayAmountSignLabel = New System.Windows.Forms.Label()
        Me.SecondTranIdBox = New System.Windows.Forms.TextBox()
        Me.SecondErrorCaptionLabel = New System.Windows.Forms.Label()
        Me.SecondPaidAmountErrorIcon = New System.Windows.Forms.PictureBox()
        Me.RewardTab = New System.Windows.Forms.TabPage()
        Me.NoPointsPanel = New System.Windows.Forms.Panel()
        Me.RedeemValueCaptionLabel = New System.Windows.Forms.Label()
        Me.RedeemValueBox = New System.Windows.Forms.TextBox()
        Me.TotalPointsBox = New System.Windows.Forms.TextBox()
        Me.RedeemMessageLabel = New System.Windows.Forms.Label()
        Me.RedeemPointsBox = New System.Windows.Forms.TextBox()
        Me.PointsCaptionLabel = New System.Windows.Forms.Label()
        Me.RedeemCaptionLabel = New System.Windows.Forms.Label()
        Me.RightClickMenu = New System.Windows.Forms.ContextMenuStrip(Me._components)
        Me.ItemwiseDiscountMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AutoLabel = New System.Windows.Forms.Label()
        Me.GroupBoxFour.SuspendLayout()
        CType(Me.ItemsGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ItemContextMenu.SuspendLayout()
        Me.GroupBoxFive.SuspendLayout()
        Me.GroupBoxSeven.SuspendLayout()
        CType(Me.ItemImageBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StateErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MobileErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DetailsGroupBox.SuspendLayout()
        CType(Me.ItemAddButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ItemSearchButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UoMErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TransactionsGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DiscountCalcButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SalePriceCalcButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxSeven, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SalePriceErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.QuantityErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProductErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ItemsGrid2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainLayoutPanel.SuspendLayout()
        CType(Me.ShippingTaxErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DocumentRefErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ShippingErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DetailsPanel.SuspendLayout
        Me.MainTabs.SuspendLayout
        Me.PaymentTab.SuspendLayout
        CType(Me.PaidAmountErrorIcon,System.ComponentModel.ISupportInitialize).BeginInit
        Me.DetailPaymentTab.SuspendLayout
        CType(Me.SecondPaidAmountErrorIcon,System.ComponentModel.ISupportInitialize).BeginInit
        Me.RewardTab.SuspendLayout
        Me.NoPointsPanel.SuspendLayout
        Me.RightClickMenu.SuspendLayout
        Me.SuspendLayout
        '
        'TypeComboBox
        '
        Me.TypeComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.TypeComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.TypeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TypeComboBox.FormattingEnabled = true
        Me.TypeComboBox.Items.AddRange(New Object() {"Non GST", "GST", "Bill of Supply"})
        Me.TypeComboBox.Location = New System.Drawing.Point(9, 43)
        Me.TypeComboBox.Name = "cmbtype"
        Me.TypeComboBox.Size = New System.Drawing.Size(195, 23)
        Me.TypeComboBox.TabIndex = 0
        '
        'CodeTextBox
        '
        Me.CodeTextBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(192,Byte),Integer))
        Me.CodeTextBox.Location = New System.Drawing.Point(38, 37)
        Me.CodeTextBox.MaxLength = 20
        Me.CodeTextBox.Name = "txtcode"
        Me.CodeTextBox.Size = New System.Drawing.Size(119, 23)
        Me.CodeTextBox.TabIndex = 10
        '
        'TaggingTextLabel
        '
        Me.TaggingTextLabel.AutoSize = true
        Me.TaggingTextLabel.Font = New System.Drawing.Font("Segoe UI", 8!)
        Me.TaggingTextLabel.Location = New System.Drawing.Point(6, 21)
        Me.TaggingTextLabel.Name = "lbltaggingtext"
        Me.TaggingTextLabel.Size = New System.Drawing.Size(135, 13)
        Me.TaggingTextLabel.TabIndex = 163
        Me.TaggingTextLabel.Text = "Barcode / Serial No. / Tag"
        '
        'UomComboBox
        '
        Me.UomComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.UomComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.UomComboBox.FormattingEnabled = true
        Me.UomComboBox.Location = New System.Drawing.Point(389, 37)
        Me.UomComboBox.MaxLength = 10
        Me.UomComboBox.Name = "cmbuom"
        Me.UomComboBox.Size = New System.Drawing.Size(75, 23)
        Me.UomComboBox.TabIndex = 12
        '
        'CodeRadioButton
        '
        Me.CodeRadioButton.AutoSize = true
        Me.CodeRadioButton.Font = New System.Drawing.Font("Segoe UI", 8!)
        Me.CodeRadioButton.Location = New System.Drawing.Point(82, 68)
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
        Me.DescriptionLabel.Location = New System.Drawing.Point(168, 69)
        Me.DescriptionLabel.Name = "lbldescription"
        Me.DescriptionLabel.Size = New System.Drawing.Size(91, 13)
        Me.DescriptionLabel.TabIndex = 192
        Me.DescriptionLabel.Text = "Item Description"
        '
        'ProductDescriptionTextBox
        '
        Me.ProductDescriptionTextBox.AcceptsReturn = true
        Me.ProductDescriptionTextBox.Location = New System.Drawing.Point(165, 66)
        Me.ProductDescriptionTextBox.MaxLength = 1000
        Me.ProductDescriptionTextBox.Multiline = true
        Me.ProductDescriptionTextBox.Name = "txtproddesc"
        Me.ProductDescriptionTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.ProductDescriptionTextBox.Size = New System.Drawing.Size(817, 36)
        Me.ProductDescriptionTextBox.TabIndex = 19
        '
        'TaggingRadioButton
        '
        Me.TaggingRadioButton.AutoSize = true
        Me.TaggingRadioButton.Checked = true
        Me.TaggingRadioButton.Font = New System.Drawing.Font("Segoe UI", 8!)
        Me.TaggingRadioButton.Location = New System.Drawing.Point(9, 68)
        Me.TaggingRadioButton.Name = "rbtagging"
        Me.TaggingRadioButton.Size = New System.Drawing.Size(68, 17)
        Me.TaggingRadioButton.TabIndex = 8
        Me.TaggingRadioButton.TabStop = true
        Me.TaggingRadioButton.Text = "Item Tag"
        Me.TaggingRadioButton.UseVisualStyleBackColor = true
        '
        'FirstSignatureLabel
        '
        Me.FirstSignatureLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25,Byte),Integer), CType(CType(118,Byte),Integer), CType(CType(210,Byte),Integer))
        Me.FirstSignatureLabel.ForeColor = System.Drawing.Color.White
        Me.FirstSignatureLabel.Location = New System.Drawing.Point(551, 37)
        Me.FirstSignatureLabel.Name = "lblsign1"
        Me.FirstSignatureLabel.Size = New System.Drawing.Size(30, 23)
        Me.FirstSignatureLabel.TabIndex = 186
        Me.FirstSignatureLabel.Text = "Rs."
        Me.FirstSignatureLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelEighteen
        '
        Me.LabelEighteen.BackColor = System.Drawing.Color.FromArgb(CType(CType(25,Byte),Integer), CType(CType(118,Byte),Integer), CType(CType(210,Byte),Integer))
        Me.LabelEighteen.ForeColor = System.Drawing.Color.White
        Me.LabelEighteen.Location = New System.Drawing.Point(820, 37)
        Me.LabelEighteen.Name = "Label18"
        Me.LabelEighteen.Size = New System.Drawing.Size(30, 23)
        Me.LabelEighteen.TabIndex = 185
        Me.LabelEighteen.Text = "%"
        Me.LabelEighteen.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TotalPriceTextBox
        '
        Me.TotalPriceTextBox.Location = New System.Drawing.Point(1017, 37)
        Me.TotalPriceTextBox.MaxLength = 10
        Me.TotalPriceTextBox.Name = "txttotalprice"
        Me.TotalPriceTextBox.ReadOnly = true
        Me.TotalPriceTextBox.Size = New System.Drawing.Size(75, 23)
        Me.TotalPriceTextBox.TabIndex = 16
        Me.TotalPriceTextBox.TabStop = false
        '
        'LabelFourteen
        '
        Me.LabelFourteen.AutoSize = true
        Me.LabelFourteen.Font = New System.Drawing.Font("Segoe UI", 8!)
        Me.LabelFourteen.Location = New System.Drawing.Point(986, 21)
        Me.LabelFourteen.Name = "Label14"
        Me.LabelFourteen.Size = New System.Drawing.Size(48, 13)
        Me.LabelFourteen.TabIndex = 49
        Me.LabelFourteen.Text = "Amount"
        '
        'SalePriceTextBox
        '
        Me.SalePriceTextBox.Location = New System.Drawing.Point(580, 37)
        Me.SalePriceTextBox.MaxLength = 10
        Me.SalePriceTextBox.Name = "txtsaleprice"
        Me.SalePriceTextBox.Size = New System.Drawing.Size(75, 23)
        Me.SalePriceTextBox.TabIndex = 14
        '
        'LabelSeventeen
        '
        Me.LabelSeventeen.AutoSize = true
        Me.LabelSeventeen.Font = New System.Drawing.Font("Segoe UI", 8!)
        Me.LabelSeventeen.Location = New System.Drawing.Point(549, 21)
        Me.LabelSeventeen.Name = "Label17"
        Me.LabelSeventeen.Size = New System.Drawing.Size(55, 13)
        Me.LabelSeventeen.TabIndex = 47
        Me.LabelSeventeen.Text = "Sale Price"
        '
        'QuantityTextBox
        '
        Me.QuantityTextBox.Location = New System.Drawing.Point(470, 37)
        Me.QuantityTextBox.MaxLength = 10
        Me.QuantityTextBox.Name = "txtqty"
        Me.QuantityTextBox.Size = New System.Drawing.Size(75, 23)
        Me.QuantityTextBox.TabIndex = 13
        '
        'LabelTwentyFour
        '
        Me.LabelTwentyFour.AutoSize = true
        Me.LabelTwentyFour.Font = New System.Drawing.Font("Segoe UI", 8!)
        Me.LabelTwentyFour.Location = New System.Drawing.Point(468, 21)
        Me.LabelTwentyFour.Name = "Label24"
        Me.LabelTwentyFour.Size = New System.Drawing.Size(51, 13)
        Me.LabelTwentyFour.TabIndex = 12
        Me.LabelTwentyFour.Text = "Quantity"
        '
        'SecondSignatureLabel
        '
        Me.SecondSignatureLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25,Byte),Integer), CType(CType(118,Byte),Integer), CType(CType(210,Byte),Integer))
        Me.SecondSignatureLabel.ForeColor = System.Drawing.Color.White
        Me.SecondSignatureLabel.Location = New System.Drawing.Point(988, 37)
        Me.SecondSignatureLabel.Name = "lblsign2"
        Me.SecondSignatureLabel.Size = New System.Drawing.Size(30, 23)
        Me.SecondSignatureLabel.TabIndex = 184
        Me.SecondSignatureLabel.Text = "Rs."
        Me.SecondSignatureLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ProductDiscountTextBox
        '
        Me.ProductDiscountTextBox.Location = New System.Drawing.Point(771, 37)
        Me.ProductDiscountTextBox.MaxLength = 5
        Me.ProductDiscountTextBox.Name = "txtproddisc"
        Me.ProductDiscountTextBox.Size = New System.Drawing.Size(50, 23)
        Me.ProductDiscountTextBox.TabIndex = 16
        '
        'LabelThirtyTwo
        '
        Me.LabelThirtyTwo.AutoSize = true
        Me.LabelThirtyTwo.Font = New System.Drawing.Font("Segoe UI", 8!)
        Me.LabelThirtyTwo.Location = New System.Drawing.Point(768, 21)
        Me.LabelThirtyTwo.Name = "Label32"
        Me.LabelThirtyTwo.Size = New System.Drawing.Size(49, 13)
        Me.LabelThirtyTwo.TabIndex = 164
        Me.LabelThirtyTwo.Text = "Disc. (%)"
        '
        'LabelNine
        '
        Me.LabelNine.AutoSize = true
        Me.LabelNine.Font = New System.Drawing.Font("Segoe UI", 8!)
        Me.LabelNine.Location = New System.Drawing.Point(388, 21)
        Me.LabelNine.Name = "Label9"
        Me.LabelNine.Size = New System.Drawing.Size(29, 13)
        Me.LabelNine.TabIndex = 139
        Me.LabelNine.Text = "Unit"
        '
        'LabelTwelve
        '
        Me.LabelTwelve.AutoSize = true
        Me.LabelTwelve.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.LabelTwelve.ForeColor = System.Drawing.Color.Red
        Me.LabelTwelve.Location = New System.Drawing.Point(600, 16)
        Me.LabelTwelve.Name = "Label12"
        Me.LabelTwelve.Size = New System.Drawing.Size(12, 15)
        Me.LabelTwelve.TabIndex = 133
        Me.LabelTwelve.Text = "*"
        '
        'LabelTwentyTwo
        '
        Me.LabelTwentyTwo.AutoSize = true
        Me.LabelTwentyTwo.Font = New System.Drawing.Font("Segoe UI", 8!)
        Me.LabelTwentyTwo.Location = New System.Drawing.Point(162, 21)
        Me.LabelTwentyTwo.Name = "Label22"
        Me.LabelTwentyTwo.Size = New System.Drawing.Size(61, 13)
        Me.LabelTwentyTwo.TabIndex = 10
        Me.LabelTwentyTwo.Text = "Item Name"
        '
        'GroupBoxFour
        '
        Me.GroupBoxFour.Controls.Add(Me.RemarksTextBox)
        Me.GroupBoxFour.Font = New System.Drawing.Font("Segoe UI", 8!)
        Me.GroupBoxFour.Location = New System.Drawing.Point(342, 546)
        Me.GroupBoxFour.Name = "GroupBox4"
        Me.GroupBoxFour.Size = New System.Drawing.Size(280, 77)
        Me.GroupBoxFour.TabIndex = 264
        Me.GroupBoxFour.TabStop = false
        Me.GroupBoxFour.Text = "Remarks (Private Use)"
        '
        'RemarksTextBox
        '
        Me.RemarksTextBox.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.RemarksTextBox.Location = New System.Drawing.Point(8, 19)
        Me.RemarksTextBox.MaxLength = 200
        Me.RemarksTextBox.Multiline = true
        Me.RemarksTextBox.Name = "txtremarks"
        Me.RemarksTextBox.Size = New System.Drawing.Size(264, 50)
        Me.RemarksTextBox.TabIndex = 214
        '
        'ItemsGrid
        '
        Me.ItemsGrid.AllowUserToAddRows = false
        Me.ItemsGrid.AllowUserToDeleteRows = false
        Me.ItemsGrid.AllowUserToResizeColumns = false
        Me.ItemsGrid.AllowUserToResizeRows = false
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.ItemsGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.ItemsGrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.ItemsGrid.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.ItemsGrid.BackgroundColor = System.Drawing.SystemColors.Info
        Me.ItemsGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ItemsGrid.CausesValidation = false
        Me.ItemsGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(38,Byte),Integer), CType(CType(122,Byte),Integer), CType(CType(232,Byte),Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Segoe UI", 9!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ItemsGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.ItemsGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ItemsGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SerialNumberColumn, Me.SessionColumn, Me.SerialTagColumn, Me.QuantityColumn, Me.UomColumn, Me.PurchasePriceColumn, Me.DiscountColumn, Me.GstRateColumn, Me.CessColumn, Me.NetPriceColumn, Me.TotalPriceColumn})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Segoe UI", 9!)
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ItemsGrid.DefaultCellStyle = DataGridViewCellStyle3
        Me.ItemsGrid.EnableHeadersVisualStyles = false
        Me.ItemsGrid.Location = New System.Drawing.Point(9, 118)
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
        Me.ItemsGrid.Size = New System.Drawing.Size(1131, 188)
        Me.ItemsGrid.TabIndex = 51
        Me.ItemsGrid.TabStop = false
        '
        'SerialNumberColumn
        '
        Me.SerialNumberColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SerialNumberColumn.DataPropertyName = "Id"
        Me.SerialNumberColumn.HeaderText = "S.No"
        Me.SerialNumberColumn.Name = "SNo"
        Me.SerialNumberColumn.ReadOnly = true
        Me.SerialNumberColumn.Width = 42
        '
        'SessionColumn
        '
        Me.SessionColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SessionColumn.DataPropertyName = "ItemNameDescription"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.SessionColumn.DefaultCellStyle = DataGridViewCellStyle4
        Me.SessionColumn.FillWeight = 97.46193!
        Me.SessionColumn.HeaderText = "Item Name"
        Me.SessionColumn.Name = "Session"
        Me.SessionColumn.ReadOnly = true
        Me.SessionColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.SessionColumn.Width = 248
        '
        'SerialTagColumn
        '
        Me.SerialTagColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SerialTagColumn.DataPropertyName = "SerialNo"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.SerialTagColumn.DefaultCellStyle = DataGridViewCellStyle5
        Me.SerialTagColumn.HeaderText = "Tag"
        Me.SerialTagColumn.Name = "SerialTag"
        Me.SerialTagColumn.ReadOnly = true
        Me.SerialTagColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'QuantityColumn
        '
        Me.QuantityColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.QuantityColumn.DataPropertyName = "UIQty"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.QuantityColumn.DefaultCellStyle = DataGridViewCellStyle6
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
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.UomColumn.DefaultCellStyle = DataGridViewCellStyle7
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
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.PurchasePriceColumn.DefaultCellStyle = DataGridViewCellStyle8
        Me.PurchasePriceColumn.HeaderText = "Unit Price"
        Me.PurchasePriceColumn.Name = "PurchasePrice"
        Me.PurchasePriceColumn.ReadOnly = true
        Me.PurchasePriceColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.PurchasePriceColumn.Width = 120
        '
        'DiscountColumn
        '
        Me.DiscountColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DiscountColumn.DataPropertyName = "DiscountPercent"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DiscountColumn.DefaultCellStyle = DataGridViewCellStyle9
        Me.DiscountColumn.HeaderText = "Disc (%)"
        Me.DiscountColumn.Name = "Discount"
        Me.DiscountColumn.ReadOnly = true
        Me.DiscountColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DiscountColumn.Width = 70
        '
        'GstRateColumn
        '
        Me.GstRateColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.GstRateColumn.DataPropertyName = "IGSTRate"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.GstRateColumn.DefaultCellStyle = DataGridViewCellStyle10
        Me.GstRateColumn.HeaderText = "Tax (%)"
        Me.GstRateColumn.Name = "GSTRate"
        Me.GstRateColumn.ReadOnly = true
        Me.GstRateColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.GstRateColumn.Width = 70
        '
        'CessColumn
        '
        Me.CessColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.CessColumn.DataPropertyName = "CessRate"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.CessColumn.DefaultCellStyle = DataGridViewCellStyle11
        Me.CessColumn.HeaderText = "Cess (%)"
        Me.CessColumn.Name = "Cess"
        Me.CessColumn.ReadOnly = true
        Me.CessColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.CessColumn.Width = 70
        '
        'NetPriceColumn
        '
        Me.NetPriceColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.NetPriceColumn.DataPropertyName = "NetPrice"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.NetPriceColumn.DefaultCellStyle = DataGridViewCellStyle12
        Me.NetPriceColumn.HeaderText = "Net Price"
        Me.NetPriceColumn.Name = "NetPrice"
        Me.NetPriceColumn.ReadOnly = true
        Me.NetPriceColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.NetPriceColumn.Width = 120
        '
        'TotalPriceColumn
        '
        Me.TotalPriceColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.TotalPriceColumn.DataPropertyName = "TotalPrice"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle13.Padding = New System.Windows.Forms.Padding(0, 0, 20, 0)
        Me.TotalPriceColumn.DefaultCellStyle = DataGridViewCellStyle13
        Me.TotalPriceColumn.HeaderText = "Amount Before Tax"
        Me.TotalPriceColumn.Name = "TotalPrice"
        Me.TotalPriceColumn.ReadOnly = true
        Me.TotalPriceColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.TotalPriceColumn.Width = 140
        '
        'ItemContextMenu
        '
        Me.ItemContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ModifyMenuItem, Me.DeleteMenuItem})
        Me.ItemContextMenu.Name = "ContextMenuStrip1"
        Me.ItemContextMenu.Size = New System.Drawing.Size(148, 48)
        Me.ItemContextMenu.Text = "Manage Subscription"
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
        'ReferenceTextBox
        '
        Me.ReferenceTextBox.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.ReferenceTextBox.Location = New System.Drawing.Point(226, 564)
        Me.ReferenceTextBox.MaxLength = 20
        Me.ReferenceTextBox.Name = "txtref"
        Me.ReferenceTextBox.Size = New System.Drawing.Size(80, 23)
        Me.ReferenceTextBox.TabIndex = 260
        Me.ItemHints.SetToolTip(Me.ReferenceTextBox, "Document reference number")
        Me.ReferenceTextBox.Visible = false
        '
        'ShippingCurrencyLabel
        '
        Me.ShippingCurrencyLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25,Byte),Integer), CType(CType(118,Byte),Integer), CType(CType(210,Byte),Integer))
        Me.ShippingCurrencyLabel.ForeColor = System.Drawing.Color.White
        Me.ShippingCurrencyLabel.Location = New System.Drawing.Point(113, 605)
        Me.ShippingCurrencyLabel.Name = "lblshippingcurr"
        Me.ShippingCurrencyLabel.Size = New System.Drawing.Size(30, 23)
        Me.ShippingCurrencyLabel.TabIndex = 263
        Me.ShippingCurrencyLabel.Text = "Rs."
        Me.ShippingCurrencyLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ShippingCheckBox
        '
        Me.ShippingCheckBox.AutoSize = true
        Me.ShippingCheckBox.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.ShippingCheckBox.Location = New System.Drawing.Point(12, 607)
        Me.ShippingCheckBox.Name = "chkshipping"
        Me.ShippingCheckBox.Size = New System.Drawing.Size(97, 19)
        Me.ShippingCheckBox.TabIndex = 261
        Me.ShippingCheckBox.Text = "Add shipping"
        Me.ShippingCheckBox.UseVisualStyleBackColor = true
        '
        'AddressTextBox
        '
        Me.AddressTextBox.Location = New System.Drawing.Point(700, 93)
        Me.AddressTextBox.MaxLength = 200
        Me.AddressTextBox.Name = "txtaddress"
        Me.AddressTextBox.Size = New System.Drawing.Size(195, 23)
        Me.AddressTextBox.TabIndex = 9
        '
        'LabelThirteen
        '
        Me.LabelThirteen.AutoSize = true
        Me.LabelThirteen.Location = New System.Drawing.Point(697, 76)
        Me.LabelThirteen.Name = "Label13"
        Me.LabelThirteen.Size = New System.Drawing.Size(49, 15)
        Me.LabelThirteen.TabIndex = 137
        Me.LabelThirteen.Text = "Address"
        '
        'LabelTwentyFive
        '
        Me.LabelTwentyFive.AutoSize = true
        Me.LabelTwentyFive.Location = New System.Drawing.Point(235, 76)
        Me.LabelTwentyFive.Name = "Label25"
        Me.LabelTwentyFive.Size = New System.Drawing.Size(71, 15)
        Me.LabelTwentyFive.TabIndex = 30
        Me.LabelTwentyFive.Text = "Contact No."
        '
        'DatePicker
        '
        Me.DatePicker.CustomFormat = "dd-MMMM-yyyy"
        Me.DatePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DatePicker.Location = New System.Drawing.Point(469, 43)
        Me.DatePicker.Name = "dtpdate"
        Me.DatePicker.Size = New System.Drawing.Size(195, 23)
        Me.DatePicker.TabIndex = 2
        '
        'LabelOne
        '
        Me.LabelOne.AutoSize = true
        Me.LabelOne.Location = New System.Drawing.Point(6, 25)
        Me.LabelOne.Name = "Label1"
        Me.LabelOne.Size = New System.Drawing.Size(72, 15)
        Me.LabelOne.TabIndex = 10
        Me.LabelOne.Text = "Invoice Type"
        '
        'LabelTen
        '
        Me.LabelTen.AutoSize = true
        Me.LabelTen.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.LabelTen.ForeColor = System.Drawing.Color.Red
        Me.LabelTen.Location = New System.Drawing.Point(219, 17)
        Me.LabelTen.Name = "Label10"
        Me.LabelTen.Size = New System.Drawing.Size(12, 15)
        Me.LabelTen.TabIndex = 131
        Me.LabelTen.Text = "*"
        '
        'ShippingAmountTextBox
        '
        Me.ShippingAmountTextBox.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.ShippingAmountTextBox.Location = New System.Drawing.Point(142, 605)
        Me.ShippingAmountTextBox.MaxLength = 10
        Me.ShippingAmountTextBox.Name = "txtshippingamt"
        Me.ShippingAmountTextBox.Size = New System.Drawing.Size(50, 23)
        Me.ShippingAmountTextBox.TabIndex = 262
        Me.ItemHints.SetToolTip(Me.ShippingAmountTextBox, "Shipping amount")
        '
        'MobileRequiredLabel
        '
        Me.MobileRequiredLabel.AutoSize = true
        Me.MobileRequiredLabel.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.MobileRequiredLabel.ForeColor = System.Drawing.Color.Red
        Me.MobileRequiredLabel.Location = New System.Drawing.Point(302, 73)
        Me.MobileRequiredLabel.Name = "lblmobilemandatory"
        Me.MobileRequiredLabel.Size = New System.Drawing.Size(12, 15)
        Me.MobileRequiredLabel.TabIndex = 129
        Me.MobileRequiredLabel.Text = "*"
        '
        'DeliveryTermsTextBox
        '
        Me.DeliveryTermsTextBox.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.DeliveryTermsTextBox.Location = New System.Drawing.Point(8, 19)
        Me.DeliveryTermsTextBox.MaxLength = 200
        Me.DeliveryTermsTextBox.Multiline = true
        Me.DeliveryTermsTextBox.Name = "txtdeliveryterms"
        Me.DeliveryTermsTextBox.Size = New System.Drawing.Size(264, 50)
        Me.DeliveryTermsTextBox.TabIndex = 156
        Me.ItemHints.SetToolTip(Me.DeliveryTermsTextBox, "Enter delivery terms which will print on document")
        '
        'GroupBoxFive
        '
        Me.GroupBoxFive.Controls.Add(Me.DeliveryTermsTextBox)
        Me.GroupBoxFive.Font = New System.Drawing.Font("Segoe UI", 8!)
        Me.GroupBoxFive.Location = New System.Drawing.Point(342, 464)
        Me.GroupBoxFive.Name = "GroupBox5"
        Me.GroupBoxFive.Size = New System.Drawing.Size(280, 76)
        Me.GroupBoxFive.TabIndex = 263
        Me.GroupBoxFive.TabStop = false
        Me.GroupBoxFive.Text = "Delivery Terms"
        '
        'LabelEleven
        '
        Me.LabelEleven.AutoSize = true
        Me.LabelEleven.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.LabelEleven.ForeColor = System.Drawing.Color.Red
        Me.LabelEleven.Location = New System.Drawing.Point(516, 16)
        Me.LabelEleven.Name = "Label11"
        Me.LabelEleven.Size = New System.Drawing.Size(12, 15)
        Me.LabelEleven.TabIndex = 132
        Me.LabelEleven.Text = "*"
        '
        'GroupBoxSeven
        '
        Me.GroupBoxSeven.Controls.Add(Me.CreditPeriodLink)
        Me.GroupBoxSeven.Controls.Add(Me.DueDatePicker)
        Me.GroupBoxSeven.Controls.Add(Me.NoteLabel)
        Me.GroupBoxSeven.Controls.Add(Me.ShippingLink)
        Me.GroupBoxSeven.Controls.Add(Me.ItemImageBox)
        Me.GroupBoxSeven.Controls.Add(Me.PriceSelectLink)
        Me.GroupBoxSeven.Controls.Add(Me.InvoiceNoTextBox)
        Me.GroupBoxSeven.Controls.Add(Me.InvoiceNoCaptionLabel)
        Me.GroupBoxSeven.Controls.Add(Me.InvoiceCaptionLabel)
        Me.GroupBoxSeven.Controls.Add(Me.ClientInfoLabel)
        Me.GroupBoxSeven.Controls.Add(Me.StateErrorIcon)
        Me.GroupBoxSeven.Controls.Add(Me.LabelTwo)
        Me.GroupBoxSeven.Controls.Add(Me.ClientComboBox)
        Me.GroupBoxSeven.Controls.Add(Me.ClientGstinTextBox)
        Me.GroupBoxSeven.Controls.Add(Me.ClientGstinLabel)
        Me.GroupBoxSeven.Controls.Add(Me.StateComboBox)
        Me.GroupBoxSeven.Controls.Add(Me.StateLabel)
        Me.GroupBoxSeven.Controls.Add(Me.ClientRadioButton)
        Me.GroupBoxSeven.Controls.Add(Me.GuestRadioButton)
        Me.GroupBoxSeven.Controls.Add(Me.MobileLabel)
        Me.GroupBoxSeven.Controls.Add(Me.MobileTextBox)
        Me.GroupBoxSeven.Controls.Add(Me.ClientErrorIcon)
        Me.GroupBoxSeven.Controls.Add(Me.ClientNameTextBox)
        Me.GroupBoxSeven.Controls.Add(Me.ClientNameMandatoryLabel)
        Me.GroupBoxSeven.Controls.Add(Me.ClientNameLabel)
        Me.GroupBoxSeven.Controls.Add(Me.ReferenceLabel)
        Me.GroupBoxSeven.Controls.Add(Me.TypeComboBox)
        Me.GroupBoxSeven.Controls.Add(Me.AddressTextBox)
        Me.GroupBoxSeven.Controls.Add(Me.LabelThirteen)
        Me.GroupBoxSeven.Controls.Add(Me.MobileErrorIcon)
        Me.GroupBoxSeven.Controls.Add(Me.MobileRequiredLabel)
        Me.GroupBoxSeven.Controls.Add(Me.LabelTwentyFive)
        Me.GroupBoxSeven.Controls.Add(Me.DatePicker)
        Me.GroupBoxSeven.Controls.Add(Me.LabelOne)
        Me.GroupBoxSeven.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.GroupBoxSeven.Location = New System.Drawing.Point(12, 12)
        Me.GroupBoxSeven.Name = "GroupBox7"
        Me.GroupBoxSeven.Size = New System.Drawing.Size(1150, 131)
        Me.GroupBoxSeven.TabIndex = 252
        Me.GroupBoxSeven.TabStop = false
        Me.GroupBoxSeven.Text = "Invoice information"
        '
        'CreditPeriodLink
        '
        Me.CreditPeriodLink.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.CreditPeriodLink.Location = New System.Drawing.Point(1025, 22)
        Me.CreditPeriodLink.Name = "LinkCreditPeriod"
        Me.CreditPeriodLink.Size = New System.Drawing.Size(101, 20)
        Me.CreditPeriodLink.TabIndex = 272
        Me.CreditPeriodLink.TabStop = true
        Me.CreditPeriodLink.Text = "Credit Period"
        Me.CreditPeriodLink.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ItemHints.SetToolTip(Me.CreditPeriodLink, "Click here to add shipping address")
        '
        'DueDatePicker
        '
        Me.DueDatePicker.CustomFormat = "dd-MMMM-yyyy"
        Me.DueDatePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DueDatePicker.Location = New System.Drawing.Point(931, 43)
        Me.DueDatePicker.Name = "dtpduedate"
        Me.DueDatePicker.Size = New System.Drawing.Size(195, 23)
        Me.DueDatePicker.TabIndex = 4
        '
        'NoteLabel
        '
        Me.NoteLabel.AutoSize = true
        Me.NoteLabel.Location = New System.Drawing.Point(928, 26)
        Me.NoteLabel.Name = "Label7"
        Me.NoteLabel.Size = New System.Drawing.Size(55, 15)
        Me.NoteLabel.TabIndex = 270
        Me.NoteLabel.Text = "Due Date"
        '
        'ShippingLink
        '
        Me.ShippingLink.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.ShippingLink.Location = New System.Drawing.Point(795, 73)
        Me.ShippingLink.Name = "LinkShipping"
        Me.ShippingLink.Size = New System.Drawing.Size(101, 20)
        Me.ShippingLink.TabIndex = 269
        Me.ShippingLink.TabStop = true
        Me.ShippingLink.Text = "Add Shipping"
        Me.ShippingLink.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ItemHints.SetToolTip(Me.ShippingLink, "Click here to add shipping address")
        '
        'ItemImageBox
        '
        Me.ItemImageBox.BackgroundImage = ImageResources.IconProductPh100
        Me.ItemImageBox.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ItemImageBox.Location = New System.Drawing.Point(233, 7)
        Me.ItemImageBox.Name = "imageitem"
        Me.ItemImageBox.Size = New System.Drawing.Size(150, 118)
        Me.ItemImageBox.TabIndex = 267
        Me.ItemImageBox.TabStop = false
        Me.ItemImageBox.Visible = false
        '
        'PriceSelectLink
        '
        Me.PriceSelectLink.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.PriceSelectLink.Location = New System.Drawing.Point(553, 73)
        Me.PriceSelectLink.Name = "LinkPriceSelect"
        Me.PriceSelectLink.Size = New System.Drawing.Size(112, 20)
        Me.PriceSelectLink.TabIndex = 268
        Me.PriceSelectLink.TabStop = true
        Me.PriceSelectLink.Text = "General"
        Me.PriceSelectLink.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.PriceSelectLink.Visible = false
        '
        'InvoiceNoTextBox
        '
        Me.InvoiceNoTextBox.Location = New System.Drawing.Point(238, 43)
        Me.InvoiceNoTextBox.MaxLength = 20
        Me.InvoiceNoTextBox.Name = "txtinvoiceno"
        Me.InvoiceNoTextBox.Size = New System.Drawing.Size(195, 23)
        Me.InvoiceNoTextBox.TabIndex = 1
        '
        'InvoiceNoCaptionLabel
        '
        Me.InvoiceNoCaptionLabel.AutoSize = true
        Me.InvoiceNoCaptionLabel.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.InvoiceNoCaptionLabel.ForeColor = System.Drawing.Color.Red
        Me.InvoiceNoCaptionLabel.Location = New System.Drawing.Point(297, 22)
        Me.InvoiceNoCaptionLabel.Name = "Label4"
        Me.InvoiceNoCaptionLabel.Size = New System.Drawing.Size(12, 15)
        Me.InvoiceNoCaptionLabel.TabIndex = 198
        Me.InvoiceNoCaptionLabel.Text = "*"
        '
        'InvoiceCaptionLabel
        '
        Me.InvoiceCaptionLabel.AutoSize = true
        Me.InvoiceCaptionLabel.Location = New System.Drawing.Point(235, 25)
        Me.InvoiceCaptionLabel.Name = "Label5"
        Me.InvoiceCaptionLabel.Size = New System.Drawing.Size(67, 15)
        Me.InvoiceCaptionLabel.TabIndex = 197
        Me.InvoiceCaptionLabel.Text = "Invoice No."
        '
        'ClientInfoLabel
        '
        Me.ClientInfoLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(192,Byte),Integer))
        Me.ClientInfoLabel.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Bold)
        Me.ClientInfoLabel.Location = New System.Drawing.Point(467, 0)
        Me.ClientInfoLabel.Name = "lblclientinfo"
        Me.ClientInfoLabel.Size = New System.Drawing.Size(198, 20)
        Me.ClientInfoLabel.TabIndex = 196
        Me.ClientInfoLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ClientInfoLabel.Visible = false
        '
        'StateErrorIcon
        '
        Me.StateErrorIcon.Image = ImageResources.IconError24
        Me.StateErrorIcon.Location = New System.Drawing.Point(895, 42)
        Me.StateErrorIcon.Name = "ErrorState"
        Me.StateErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.StateErrorIcon.TabIndex = 166
        Me.StateErrorIcon.TabStop = false
        Me.StateErrorIcon.Visible = false
        '
        'LabelTwo
        '
        Me.LabelTwo.AutoSize = true
        Me.LabelTwo.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.LabelTwo.ForeColor = System.Drawing.Color.Red
        Me.LabelTwo.Location = New System.Drawing.Point(781, 23)
        Me.LabelTwo.Name = "Label2"
        Me.LabelTwo.Size = New System.Drawing.Size(12, 15)
        Me.LabelTwo.TabIndex = 165
        Me.LabelTwo.Text = "*"
        '
        'ClientComboBox
        '
        Me.ClientComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ClientComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ClientComboBox.FormattingEnabled = true
        Me.ClientComboBox.Location = New System.Drawing.Point(469, 93)
        Me.ClientComboBox.MaxLength = 50
        Me.ClientComboBox.Name = "cmbclient"
        Me.ClientComboBox.Size = New System.Drawing.Size(196, 23)
        Me.ClientComboBox.TabIndex = 8
        '
        'ClientGstinTextBox
        '
        Me.ClientGstinTextBox.Location = New System.Drawing.Point(931, 93)
        Me.ClientGstinTextBox.MaxLength = 15
        Me.ClientGstinTextBox.Name = "txtclientgstin"
        Me.ClientGstinTextBox.Size = New System.Drawing.Size(195, 23)
        Me.ClientGstinTextBox.TabIndex = 10
        '
        'ClientGstinLabel
        '
        Me.ClientGstinLabel.AutoSize = true
        Me.ClientGstinLabel.Location = New System.Drawing.Point(928, 76)
        Me.ClientGstinLabel.Name = "Label26"
        Me.ClientGstinLabel.Size = New System.Drawing.Size(94, 15)
        Me.ClientGstinLabel.TabIndex = 150
        Me.ClientGstinLabel.Text = "Customer GSTIN"
        '
        'StateComboBox
        '
        Me.StateComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.StateComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.StateComboBox.FormattingEnabled = true
        Me.StateComboBox.Location = New System.Drawing.Point(700, 43)
        Me.StateComboBox.MaxLength = 50
        Me.StateComboBox.Name = "cmbstate"
        Me.StateComboBox.Size = New System.Drawing.Size(195, 23)
        Me.StateComboBox.TabIndex = 3
        '
        'StateLabel
        '
        Me.StateLabel.AutoSize = true
        Me.StateLabel.Location = New System.Drawing.Point(697, 26)
        Me.StateLabel.Name = "Label23"
        Me.StateLabel.Size = New System.Drawing.Size(88, 15)
        Me.StateLabel.TabIndex = 146
        Me.StateLabel.Text = "Place of Supply"
        '
        'ClientRadioButton
        '
        Me.ClientRadioButton.AutoSize = true
        Me.ClientRadioButton.Location = New System.Drawing.Point(96, 95)
        Me.ClientRadioButton.Name = "rbclient"
        Me.ClientRadioButton.Size = New System.Drawing.Size(99, 19)
        Me.ClientRadioButton.TabIndex = 6
        Me.ClientRadioButton.Text = "Customer A/c"
        Me.ClientRadioButton.UseVisualStyleBackColor = true
        '
        'GuestRadioButton
        '
        Me.GuestRadioButton.AutoSize = true
        Me.GuestRadioButton.Checked = true
        Me.GuestRadioButton.Location = New System.Drawing.Point(9, 94)
        Me.GuestRadioButton.Name = "rbguest"
        Me.GuestRadioButton.Size = New System.Drawing.Size(73, 19)
        Me.GuestRadioButton.TabIndex = 5
        Me.GuestRadioButton.TabStop = true
        Me.GuestRadioButton.Text = "Cash A/c"
        Me.GuestRadioButton.UseVisualStyleBackColor = true
        '
        'MobileLabel
        '
        Me.MobileLabel.AutoSize = true
        Me.MobileLabel.Location = New System.Drawing.Point(6, 76)
        Me.MobileLabel.Name = "Label6"
        Me.MobileLabel.Size = New System.Drawing.Size(38, 15)
        Me.MobileLabel.TabIndex = 158
        Me.MobileLabel.Text = "Bill To"
        '
        'MobileTextBox
        '
        Me.MobileTextBox.Location = New System.Drawing.Point(238, 93)
        Me.MobileTextBox.MaxLength = 10
        Me.MobileTextBox.Name = "txtmobile"
        Me.MobileTextBox.Size = New System.Drawing.Size(195, 23)
        Me.MobileTextBox.TabIndex = 7
        '
        'ClientErrorIcon
        '
        Me.ClientErrorIcon.Image = ImageResources.IconError24
        Me.ClientErrorIcon.Location = New System.Drawing.Point(668, 92)
        Me.ClientErrorIcon.Name = "ErrorClient"
        Me.ClientErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.ClientErrorIcon.TabIndex = 156
        Me.ClientErrorIcon.TabStop = false
        Me.ClientErrorIcon.Visible = false
        '
        'ClientNameTextBox
        '
        Me.ClientNameTextBox.Location = New System.Drawing.Point(469, 93)
        Me.ClientNameTextBox.MaxLength = 50
        Me.ClientNameTextBox.Name = "txtclient"
        Me.ClientNameTextBox.Size = New System.Drawing.Size(195, 23)
        Me.ClientNameTextBox.TabIndex = 8
        Me.ClientNameTextBox.Visible = false
        '
        'ClientNameMandatoryLabel
        '
        Me.ClientNameMandatoryLabel.AutoSize = true
        Me.ClientNameMandatoryLabel.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.ClientNameMandatoryLabel.ForeColor = System.Drawing.Color.Red
        Me.ClientNameMandatoryLabel.Location = New System.Drawing.Point(522, 73)
        Me.ClientNameMandatoryLabel.Name = "lblclientnamemandatory"
        Me.ClientNameMandatoryLabel.Size = New System.Drawing.Size(12, 15)
        Me.ClientNameMandatoryLabel.TabIndex = 154
        Me.ClientNameMandatoryLabel.Text = "*"
        '
        'ClientNameLabel
        '
        Me.ClientNameLabel.AutoSize = true
        Me.ClientNameLabel.Location = New System.Drawing.Point(466, 76)
        Me.ClientNameLabel.Name = "lblclientname"
        Me.ClientNameLabel.Size = New System.Drawing.Size(59, 15)
        Me.ClientNameLabel.TabIndex = 153
        Me.ClientNameLabel.Text = "Customer"
        '
        'ReferenceLabel
        '
        Me.ReferenceLabel.AutoSize = true
        Me.ReferenceLabel.Location = New System.Drawing.Point(466, 25)
        Me.ReferenceLabel.Name = "Label21"
        Me.ReferenceLabel.Size = New System.Drawing.Size(31, 15)
        Me.ReferenceLabel.TabIndex = 144
        Me.ReferenceLabel.Text = "Date"
        '
        'MobileErrorIcon
        '
        Me.MobileErrorIcon.Image = ImageResources.IconError24
        Me.MobileErrorIcon.Location = New System.Drawing.Point(437, 92)
        Me.MobileErrorIcon.Name = "ErrorMobile"
        Me.MobileErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.MobileErrorIcon.TabIndex = 136
        Me.MobileErrorIcon.TabStop = false
        Me.MobileErrorIcon.Visible = false
        '
        'SoldByComboBox
        '
        Me.SoldByComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.SoldByComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.SoldByComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SoldByComboBox.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.SoldByComboBox.FormattingEnabled = true
        Me.SoldByComboBox.Location = New System.Drawing.Point(114, 482)
        Me.SoldByComboBox.Name = "cmbsoldby"
        Me.SoldByComboBox.Size = New System.Drawing.Size(192, 23)
        Me.SoldByComboBox.TabIndex = 254
        '
        'LabelTwentyNine
        '
        Me.LabelTwentyNine.AutoSize = true
        Me.LabelTwentyNine.Font = New System.Drawing.Font("Segoe UI", 8!)
        Me.LabelTwentyNine.Location = New System.Drawing.Point(111, 466)
        Me.LabelTwentyNine.Name = "Label29"
        Me.LabelTwentyNine.Size = New System.Drawing.Size(44, 13)
        Me.LabelTwentyNine.TabIndex = 168
        Me.LabelTwentyNine.Text = "Sold By"
        '
        'ReferenceComboBox
        '
        Me.ReferenceComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ReferenceComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ReferenceComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ReferenceComboBox.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.ReferenceComboBox.FormattingEnabled = true
        Me.ReferenceComboBox.Items.AddRange(New Object() {"P.O. No.", "D.M. No.", "Enquiry No.", "Reference No.", "E-Way Bill No.", "Vehicle No."})
        Me.ReferenceComboBox.Location = New System.Drawing.Point(114, 564)
        Me.ReferenceComboBox.MaxLength = 50
        Me.ReferenceComboBox.Name = "cmbref"
        Me.ReferenceComboBox.Size = New System.Drawing.Size(79, 23)
        Me.ReferenceComboBox.TabIndex = 259
        Me.ItemHints.SetToolTip(Me.ReferenceComboBox, "Reference document type")
        Me.ReferenceComboBox.Visible = false
        '
        'DetailsGroupBox
        '
        Me.DetailsGroupBox.Controls.Add(Me.ItemAddButton)
        Me.DetailsGroupBox.Controls.Add(Me.ItemSearchButton)
        Me.DetailsGroupBox.Controls.Add(Me.UoMErrorIcon)
        Me.DetailsGroupBox.Controls.Add(Me.UoMCaptionLabel)
        Me.DetailsGroupBox.Controls.Add(Me.ThirdSignLabel)
        Me.DetailsGroupBox.Controls.Add(Me.MrpTextBox)
        Me.DetailsGroupBox.Controls.Add(Me.Label34)
        Me.DetailsGroupBox.Controls.Add(Me.TransactionsGrid)
        Me.DetailsGroupBox.Controls.Add(Me.AreaCalculatorLink)
        Me.DetailsGroupBox.Controls.Add(Me.ItemTaxComboBox)
        Me.DetailsGroupBox.Controls.Add(Me.ItemTaxCaptionLabel)
        Me.DetailsGroupBox.Controls.Add(Me.ItemList)
        Me.DetailsGroupBox.Controls.Add(Me.ItemTextBox)
        Me.DetailsGroupBox.Controls.Add(Me.BarcodeLabel)
        Me.DetailsGroupBox.Controls.Add(Me.CessComboBox)
        Me.DetailsGroupBox.Controls.Add(Me.CessCaptionLabel)
        Me.DetailsGroupBox.Controls.Add(Me.ExpiryDateLabel)
        Me.DetailsGroupBox.Controls.Add(Me.DiscountCalcButton)
        Me.DetailsGroupBox.Controls.Add(Me.SalePriceCalcButton)
        Me.DetailsGroupBox.Controls.Add(Me.PriceInfoLabel)
        Me.DetailsGroupBox.Controls.Add(Me.SerialNoTextBox)
        Me.DetailsGroupBox.Controls.Add(Me.SerialNoLabel)
        Me.DetailsGroupBox.Controls.Add(Me.CodeTextBox)
        Me.DetailsGroupBox.Controls.Add(Me.TaggingTextLabel)
        Me.DetailsGroupBox.Controls.Add(Me.UomComboBox)
        Me.DetailsGroupBox.Controls.Add(Me.CodeRadioButton)
        Me.DetailsGroupBox.Controls.Add(Me.DescriptionLabel)
        Me.DetailsGroupBox.Controls.Add(Me.ProductDescriptionTextBox)
        Me.DetailsGroupBox.Controls.Add(Me.PictureBoxSeven)
        Me.DetailsGroupBox.Controls.Add(Me.TaggingRadioButton)
        Me.DetailsGroupBox.Controls.Add(Me.SalePriceErrorIcon)
        Me.DetailsGroupBox.Controls.Add(Me.QuantityErrorIcon)
        Me.DetailsGroupBox.Controls.Add(Me.ProductErrorIcon)
        Me.DetailsGroupBox.Controls.Add(Me.FirstSignatureLabel)
        Me.DetailsGroupBox.Controls.Add(Me.LabelEighteen)
        Me.DetailsGroupBox.Controls.Add(Me.SecondSignatureLabel)
        Me.DetailsGroupBox.Controls.Add(Me.ProductDiscountTextBox)
        Me.DetailsGroupBox.Controls.Add(Me.LabelThirtyTwo)
        Me.DetailsGroupBox.Controls.Add(Me.LabelNine)
        Me.DetailsGroupBox.Controls.Add(Me.LabelTwelve)
        Me.DetailsGroupBox.Controls.Add(Me.LabelTen)
        Me.DetailsGroupBox.Controls.Add(Me.AddButton)
        Me.DetailsGroupBox.Controls.Add(Me.LabelEleven)
        Me.DetailsGroupBox.Controls.Add(Me.ItemsGrid)
        Me.DetailsGroupBox.Controls.Add(Me.TotalPriceTextBox)
        Me.DetailsGroupBox.Controls.Add(Me.LabelFourteen)
        Me.DetailsGroupBox.Controls.Add(Me.SalePriceTextBox)
        Me.DetailsGroupBox.Controls.Add(Me.LabelSeventeen)
        Me.DetailsGroupBox.Controls.Add(Me.LabelTwentyTwo)
        Me.DetailsGroupBox.Controls.Add(Me.QuantityTextBox)
        Me.DetailsGroupBox.Controls.Add(Me.LabelTwentyFour)
        Me.DetailsGroupBox.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.DetailsGroupBox.Location = New System.Drawing.Point(12, 149)
        Me.DetailsGroupBox.Name = "GroupBox1"
        Me.DetailsGroupBox.Size = New System.Drawing.Size(1150, 315)
        Me.DetailsGroupBox.TabIndex = 253
        Me.DetailsGroupBox.TabStop = false
        Me.DetailsGroupBox.Text = "Particulars"
        '
        'ItemAddButton
        '
        Me.ItemAddButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ItemAddButton.Image = ImageResources.IconAddNewBlue18
        Me.ItemAddButton.Location = New System.Drawing.Point(337, 18)
        Me.ItemAddButton.Name = "btnitemadd"
        Me.ItemAddButton.Size = New System.Drawing.Size(19, 18)
        Me.ItemAddButton.TabIndex = 331
        Me.ItemAddButton.TabStop = false
        Me.ItemHints.SetToolTip(Me.ItemAddButton, "Add new item (F2)")
        '
        'ItemSearchButton
        '
        Me.ItemSearchButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ItemSearchButton.Image = ImageResources.IconWebSearchBlue18
        Me.ItemSearchButton.Location = New System.Drawing.Point(364, 18)
        Me.ItemSearchButton.Name = "btnitemsearch"
        Me.ItemSearchButton.Size = New System.Drawing.Size(19, 18)
        Me.ItemSearchButton.TabIndex = 330
        Me.ItemSearchButton.TabStop = false
        Me.ItemHints.SetToolTip(Me.ItemSearchButton, "Item search (F1)")
        '
        'UoMErrorIcon
        '
        Me.UoMErrorIcon.Image = ImageResources.IconError16
        Me.UoMErrorIcon.Location = New System.Drawing.Point(423, 20)
        Me.UoMErrorIcon.Name = "ErrorUoM"
        Me.UoMErrorIcon.Size = New System.Drawing.Size(16, 16)
        Me.UoMErrorIcon.TabIndex = 329
        Me.UoMErrorIcon.TabStop = false
        Me.UoMErrorIcon.Visible = false
        '
        'UoMCaptionLabel
        '
        Me.UoMCaptionLabel.AutoSize = true
        Me.UoMCaptionLabel.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.UoMCaptionLabel.ForeColor = System.Drawing.Color.Red
        Me.UoMCaptionLabel.Location = New System.Drawing.Point(414, 17)
        Me.UoMCaptionLabel.Name = "Label35"
        Me.UoMCaptionLabel.Size = New System.Drawing.Size(12, 15)
        Me.UoMCaptionLabel.TabIndex = 328
        Me.UoMCaptionLabel.Text = "*"
        '
        'ThirdSignLabel
        '
        Me.ThirdSignLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25,Byte),Integer), CType(CType(118,Byte),Integer), CType(CType(210,Byte),Integer))
        Me.ThirdSignLabel.ForeColor = System.Drawing.Color.White
        Me.ThirdSignLabel.Location = New System.Drawing.Point(661, 37)
        Me.ThirdSignLabel.Name = "lblsign3"
        Me.ThirdSignLabel.Size = New System.Drawing.Size(30, 23)
        Me.ThirdSignLabel.TabIndex = 327
        Me.ThirdSignLabel.Text = "Rs."
        Me.ThirdSignLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MrpTextBox
        '
        Me.MrpTextBox.Location = New System.Drawing.Point(690, 37)
        Me.MrpTextBox.MaxLength = 10
        Me.MrpTextBox.Name = "txtmrp"
        Me.MrpTextBox.Size = New System.Drawing.Size(75, 23)
        Me.MrpTextBox.TabIndex = 15
        '
        'Label34
        '
        Me.Label34.AutoSize = true
        Me.Label34.Font = New System.Drawing.Font("Segoe UI", 8!)
        Me.Label34.Location = New System.Drawing.Point(659, 21)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(39, 13)
        Me.Label34.TabIndex = 326
        Me.Label34.Text = "M.R.P."
        '
        'TransactionsGrid
        '
        Me.TransactionsGrid.AllowUserToAddRows = false
        Me.TransactionsGrid.AllowUserToDeleteRows = false
        Me.TransactionsGrid.AllowUserToResizeColumns = false
        Me.TransactionsGrid.AllowUserToResizeRows = false
        DataGridViewCellStyle14.BackColor = System.Drawing.Color.FromArgb(CType(CType(224,Byte),Integer), CType(CType(224,Byte),Integer), CType(CType(224,Byte),Integer))
        Me.TransactionsGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle14
        Me.TransactionsGrid.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(224,Byte),Integer), CType(CType(224,Byte),Integer), CType(CType(224,Byte),Integer))
        Me.TransactionsGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TransactionsGrid.CausesValidation = false
        Me.TransactionsGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle15.BackColor = System.Drawing.Color.Silver
        DataGridViewCellStyle15.Font = New System.Drawing.Font("Segoe UI", 9!)
        DataGridViewCellStyle15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64,Byte),Integer), CType(CType(64,Byte),Integer), CType(CType(64,Byte),Integer))
        DataGridViewCellStyle15.Padding = New System.Windows.Forms.Padding(0, 2, 0, 2)
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(224,Byte),Integer), CType(CType(224,Byte),Integer), CType(CType(224,Byte),Integer))
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.TransactionsGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle15
        Me.TransactionsGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.TransactionsGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.PurchaseDateColumn, Me.ColumnThree, Me.ColumnFour, Me.LastUomColumn, Me.ColumnSix})
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle16.BackColor = System.Drawing.Color.FromArgb(CType(CType(224,Byte),Integer), CType(CType(224,Byte),Integer), CType(CType(224,Byte),Integer))
        DataGridViewCellStyle16.Font = New System.Drawing.Font("Segoe UI", 9!)
        DataGridViewCellStyle16.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle16.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.TransactionsGrid.DefaultCellStyle = DataGridViewCellStyle16
        Me.TransactionsGrid.Enabled = false
        Me.TransactionsGrid.EnableHeadersVisualStyles = false
        Me.TransactionsGrid.Location = New System.Drawing.Point(551, 61)
        Me.TransactionsGrid.MultiSelect = false
        Me.TransactionsGrid.Name = "DataGridViewTransactions"
        Me.TransactionsGrid.ReadOnly = true
        Me.TransactionsGrid.RowHeadersVisible = false
        Me.TransactionsGrid.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.TransactionsGrid.ShowCellErrors = false
        Me.TransactionsGrid.ShowCellToolTips = false
        Me.TransactionsGrid.ShowEditingIcon = false
        Me.TransactionsGrid.ShowRowErrors = false
        Me.TransactionsGrid.Size = New System.Drawing.Size(541, 23)
        Me.TransactionsGrid.TabIndex = 309
        Me.TransactionsGrid.TabStop = false
        Me.TransactionsGrid.Visible = false
        '
        'PurchaseDateColumn
        '
        Me.PurchaseDateColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.PurchaseDateColumn.DataPropertyName = "TranDate"
        DataGridViewCellStyle17.Format = "dd-MMM-yy"
        Me.PurchaseDateColumn.DefaultCellStyle = DataGridViewCellStyle17
        Me.PurchaseDateColumn.HeaderText = "Date"
        Me.PurchaseDateColumn.Name = "PurchaseDate"
        Me.PurchaseDateColumn.ReadOnly = true
        Me.PurchaseDateColumn.Width = 65
        '
        'ColumnThree
        '
        Me.ColumnThree.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ColumnThree.DataPropertyName = "ClientName"
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle18.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColumnThree.DefaultCellStyle = DataGridViewCellStyle18
        Me.ColumnThree.FillWeight = 97.46193!
        Me.ColumnThree.HeaderText = "Customer"
        Me.ColumnThree.Name = "DataGridViewTextBoxColumn3"
        Me.ColumnThree.ReadOnly = true
        Me.ColumnThree.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColumnThree.Width = 280
        '
        'ColumnFour
        '
        Me.ColumnFour.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ColumnFour.DataPropertyName = "Qty"
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColumnFour.DefaultCellStyle = DataGridViewCellStyle19
        Me.ColumnFour.HeaderText = "Qty."
        Me.ColumnFour.Name = "DataGridViewTextBoxColumn4"
        Me.ColumnFour.ReadOnly = true
        Me.ColumnFour.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColumnFour.Width = 55
        '
        'LastUomColumn
        '
        Me.LastUomColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.LastUomColumn.DataPropertyName = "Unit"
        Me.LastUomColumn.HeaderText = "UoM"
        Me.LastUomColumn.Name = "LastUom"
        Me.LastUomColumn.ReadOnly = true
        Me.LastUomColumn.Width = 60
        '
        'ColumnSix
        '
        Me.ColumnSix.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ColumnSix.DataPropertyName = "SalePrice"
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle20.NullValue = Nothing
        Me.ColumnSix.DefaultCellStyle = DataGridViewCellStyle20
        Me.ColumnSix.HeaderText = "Price"
        Me.ColumnSix.Name = "DataGridViewTextBoxColumn6"
        Me.ColumnSix.ReadOnly = true
        Me.ColumnSix.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColumnSix.Width = 80
        '
        'AreaCalculatorLink
        '
        Me.AreaCalculatorLink.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.AreaCalculatorLink.Location = New System.Drawing.Point(432, 17)
        Me.AreaCalculatorLink.Name = "LinkAreaCalculator"
        Me.AreaCalculatorLink.Size = New System.Drawing.Size(35, 20)
        Me.AreaCalculatorLink.TabIndex = 285
        Me.AreaCalculatorLink.TabStop = true
        Me.AreaCalculatorLink.Text = "Area"
        Me.AreaCalculatorLink.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.AreaCalculatorLink.Visible = false
        '
        'ItemTaxComboBox
        '
        Me.ItemTaxComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ItemTaxComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ItemTaxComboBox.FormattingEnabled = true
        Me.ItemTaxComboBox.Location = New System.Drawing.Point(856, 37)
        Me.ItemTaxComboBox.MaxLength = 10
        Me.ItemTaxComboBox.Name = "cmbitemtax"
        Me.ItemTaxComboBox.Size = New System.Drawing.Size(60, 23)
        Me.ItemTaxComboBox.TabIndex = 17
        '
        'ItemTaxCaptionLabel
        '
        Me.ItemTaxCaptionLabel.AutoSize = true
        Me.ItemTaxCaptionLabel.Font = New System.Drawing.Font("Segoe UI", 8!)
        Me.ItemTaxCaptionLabel.Location = New System.Drawing.Point(853, 21)
        Me.ItemTaxCaptionLabel.Name = "Label31"
        Me.ItemTaxCaptionLabel.Size = New System.Drawing.Size(41, 13)
        Me.ItemTaxCaptionLabel.TabIndex = 283
        Me.ItemTaxCaptionLabel.Text = "Tax (%)"
        '
        'ItemList
        '
        Me.ItemList.CausesValidation = false
        Me.ItemList.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.ItemList.ItemHeight = 15
        Me.ItemList.Location = New System.Drawing.Point(165, 61)
        Me.ItemList.Name = "listitems"
        Me.ItemList.Size = New System.Drawing.Size(299, 199)
        Me.ItemList.TabIndex = 281
        Me.ItemList.TabStop = false
        Me.ItemList.UseTabStops = false
        Me.ItemList.Visible = false
        '
        'ItemTextBox
        '
        Me.ItemTextBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ItemTextBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.ItemTextBox.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.ItemTextBox.Location = New System.Drawing.Point(165, 37)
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
        Me.BarcodeLabel.Location = New System.Drawing.Point(9, 37)
        Me.BarcodeLabel.Name = "lblbarcode"
        Me.BarcodeLabel.Size = New System.Drawing.Size(30, 23)
        Me.BarcodeLabel.TabIndex = 212
        Me.BarcodeLabel.Text = "IIIIII"
        Me.BarcodeLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CessComboBox
        '
        Me.CessComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.CessComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CessComboBox.FormattingEnabled = true
        Me.CessComboBox.Location = New System.Drawing.Point(922, 37)
        Me.CessComboBox.MaxLength = 10
        Me.CessComboBox.Name = "cmbcess"
        Me.CessComboBox.Size = New System.Drawing.Size(60, 23)
        Me.CessComboBox.TabIndex = 18
        '
        'CessCaptionLabel
        '
        Me.CessCaptionLabel.AutoSize = true
        Me.CessCaptionLabel.Font = New System.Drawing.Font("Segoe UI", 8!)
        Me.CessCaptionLabel.Location = New System.Drawing.Point(919, 21)
        Me.CessCaptionLabel.Name = "Label38"
        Me.CessCaptionLabel.Size = New System.Drawing.Size(48, 13)
        Me.CessCaptionLabel.TabIndex = 210
        Me.CessCaptionLabel.Text = "Cess (%)"
        '
        'ExpiryDateLabel
        '
        Me.ExpiryDateLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(224,Byte),Integer), CType(CType(224,Byte),Integer), CType(CType(224,Byte),Integer))
        Me.ExpiryDateLabel.Font = New System.Drawing.Font("Segoe UI", 8.5!)
        Me.ExpiryDateLabel.ForeColor = System.Drawing.Color.Red
        Me.ExpiryDateLabel.Location = New System.Drawing.Point(989, 102)
        Me.ExpiryDateLabel.Name = "lblexpirydate"
        Me.ExpiryDateLabel.Size = New System.Drawing.Size(103, 16)
        Me.ExpiryDateLabel.TabIndex = 200
        Me.ExpiryDateLabel.Text = "----"
        Me.ExpiryDateLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ExpiryDateLabel.Visible = false
        '
        'DiscountCalcButton
        '
        Me.DiscountCalcButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.DiscountCalcButton.Image = ImageResources.IconCalculatorBlue18
        Me.DiscountCalcButton.Location = New System.Drawing.Point(832, 18)
        Me.DiscountCalcButton.Name = "btndiscountcal"
        Me.DiscountCalcButton.Size = New System.Drawing.Size(18, 18)
        Me.DiscountCalcButton.TabIndex = 197
        Me.DiscountCalcButton.TabStop = false
        Me.ItemHints.SetToolTip(Me.DiscountCalcButton, "Calculate discount percentage from amount")
        '
        'SalePriceCalcButton
        '
        Me.SalePriceCalcButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SalePriceCalcButton.Image = ImageResources.IconCalculatorBlue18
        Me.SalePriceCalcButton.Location = New System.Drawing.Point(637, 18)
        Me.SalePriceCalcButton.Name = "btnsalepricecal"
        Me.SalePriceCalcButton.Size = New System.Drawing.Size(18, 18)
        Me.SalePriceCalcButton.TabIndex = 196
        Me.SalePriceCalcButton.TabStop = false
        Me.ItemHints.SetToolTip(Me.SalePriceCalcButton, "Sale price calculator (with or without GST)")
        '
        'PriceInfoLabel
        '
        Me.PriceInfoLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(192,Byte),Integer))
        Me.PriceInfoLabel.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Bold)
        Me.PriceInfoLabel.Location = New System.Drawing.Point(165, -3)
        Me.PriceInfoLabel.Name = "lblpriceinfo"
        Me.PriceInfoLabel.Size = New System.Drawing.Size(927, 20)
        Me.PriceInfoLabel.TabIndex = 195
        Me.PriceInfoLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.PriceInfoLabel.Visible = false
        '
        'SerialNoTextBox
        '
        Me.SerialNoTextBox.Location = New System.Drawing.Point(989, 79)
        Me.SerialNoTextBox.MaxLength = 30
        Me.SerialNoTextBox.Name = "txtserialno"
        Me.SerialNoTextBox.Size = New System.Drawing.Size(103, 23)
        Me.SerialNoTextBox.TabIndex = 20
        '
        'SerialNoLabel
        '
        Me.SerialNoLabel.AutoSize = true
        Me.SerialNoLabel.Font = New System.Drawing.Font("Segoe UI", 8!)
        Me.SerialNoLabel.Location = New System.Drawing.Point(986, 63)
        Me.SerialNoLabel.Name = "lblserialtext"
        Me.SerialNoLabel.Size = New System.Drawing.Size(53, 13)
        Me.SerialNoLabel.TabIndex = 194
        Me.SerialNoLabel.Text = "Serial No"
        '
        'PictureBoxSeven
        '
        Me.PictureBoxSeven.Image = ImageResources.IconError16
        Me.PictureBoxSeven.Location = New System.Drawing.Point(1076, 20)
        Me.PictureBoxSeven.Name = "PictureBox7"
        Me.PictureBoxSeven.Size = New System.Drawing.Size(16, 16)
        Me.PictureBoxSeven.TabIndex = 190
        Me.PictureBoxSeven.TabStop = false
        Me.PictureBoxSeven.Visible = false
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
        'QuantityErrorIcon
        '
        Me.QuantityErrorIcon.Image = ImageResources.IconError16
        Me.QuantityErrorIcon.Location = New System.Drawing.Point(529, 20)
        Me.QuantityErrorIcon.Name = "ErrorQty"
        Me.QuantityErrorIcon.Size = New System.Drawing.Size(16, 16)
        Me.QuantityErrorIcon.TabIndex = 188
        Me.QuantityErrorIcon.TabStop = false
        Me.QuantityErrorIcon.Visible = false
        '
        'ProductErrorIcon
        '
        Me.ProductErrorIcon.Image = ImageResources.IconError16
        Me.ProductErrorIcon.Location = New System.Drawing.Point(240, 20)
        Me.ProductErrorIcon.Name = "ErrorProduct"
        Me.ProductErrorIcon.Size = New System.Drawing.Size(16, 16)
        Me.ProductErrorIcon.TabIndex = 166
        Me.ProductErrorIcon.TabStop = false
        Me.ProductErrorIcon.Visible = false
        '
        'AddButton
        '
        Me.AddButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.AddButton.FlatAppearance.BorderSize = 0
        Me.AddButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.AddButton.Image = ImageResources.IconAddNew35
        Me.AddButton.Location = New System.Drawing.Point(1107, 53)
        Me.AddButton.Name = "btnadd"
        Me.AddButton.Size = New System.Drawing.Size(35, 35)
        Me.AddButton.TabIndex = 21
        Me.ItemHints.SetToolTip(Me.AddButton, "Ctrl + A")
        Me.AddButton.UseVisualStyleBackColor = true
        '
        'ItemsGrid2
        '
        Me.ItemsGrid2.AllowUserToAddRows = false
        Me.ItemsGrid2.AllowUserToDeleteRows = false
        Me.ItemsGrid2.AllowUserToResizeColumns = false
        Me.ItemsGrid2.AllowUserToResizeRows = false
        DataGridViewCellStyle21.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ItemsGrid2.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle21
        Me.ItemsGrid2.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.ItemsGrid2.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.ItemsGrid2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ItemsGrid2.CausesValidation = false
        Me.ItemsGrid2.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.ItemsGrid2.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle22.BackColor = System.Drawing.Color.FromArgb(CType(CType(38,Byte),Integer), CType(CType(122,Byte),Integer), CType(CType(232,Byte),Integer))
        DataGridViewCellStyle22.Font = New System.Drawing.Font("Segoe UI", 9!)
        DataGridViewCellStyle22.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle22.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle22.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle22.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle22.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ItemsGrid2.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle22
        Me.ItemsGrid2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ItemsGrid2.ColumnHeadersVisible = false
        Me.ItemsGrid2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ItemNameColumn, Me.AmountColumn})
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle23.BackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle23.Font = New System.Drawing.Font("Segoe UI", 9!)
        DataGridViewCellStyle23.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle23.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle23.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle23.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ItemsGrid2.DefaultCellStyle = DataGridViewCellStyle23
        Me.ItemsGrid2.EnableHeadersVisualStyles = false
        Me.ItemsGrid2.Location = New System.Drawing.Point(3, 3)
        Me.ItemsGrid2.MultiSelect = false
        Me.ItemsGrid2.Name = "DataGridView2"
        Me.ItemsGrid2.ReadOnly = true
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle24.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        DataGridViewCellStyle24.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle24.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle24.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle24.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ItemsGrid2.RowHeadersDefaultCellStyle = DataGridViewCellStyle24
        Me.ItemsGrid2.RowHeadersVisible = false
        Me.ItemsGrid2.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.ItemsGrid2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.ItemsGrid2.ShowCellErrors = false
        Me.ItemsGrid2.ShowCellToolTips = false
        Me.ItemsGrid2.ShowEditingIcon = false
        Me.ItemsGrid2.ShowRowErrors = false
        Me.ItemsGrid2.Size = New System.Drawing.Size(274, 147)
        Me.ItemsGrid2.TabIndex = 185
        Me.ItemsGrid2.TabStop = false
        '
        'ItemNameColumn
        '
        Me.ItemNameColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ItemNameColumn.DataPropertyName = "Text"
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.ItemNameColumn.DefaultCellStyle = DataGridViewCellStyle25
        Me.ItemNameColumn.FillWeight = 2.538071!
        Me.ItemNameColumn.HeaderText = "Text"
        Me.ItemNameColumn.Name = "DataGridViewTextBoxColumn1"
        Me.ItemNameColumn.ReadOnly = true
        Me.ItemNameColumn.Width = 120
        '
        'AmountColumn
        '
        Me.AmountColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.AmountColumn.DataPropertyName = "Amount"
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle26.Format = "c"
        DataGridViewCellStyle26.Padding = New System.Windows.Forms.Padding(0, 0, 15, 0)
        Me.AmountColumn.DefaultCellStyle = DataGridViewCellStyle26
        Me.AmountColumn.HeaderText = "Amount"
        Me.AmountColumn.Name = "Amount"
        Me.AmountColumn.ReadOnly = true
        Me.AmountColumn.Width = 150
        '
        'MainLayoutPanel
        '
        Me.MainLayoutPanel.AutoSize = true
        Me.MainLayoutPanel.ColumnCount = 1
        Me.MainLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100!))
        Me.MainLayoutPanel.Controls.Add(Me.ItemsGrid2, 0, 0)
        Me.MainLayoutPanel.Location = New System.Drawing.Point(882, 470)
        Me.MainLayoutPanel.Name = "TableLayoutPanel1"
        Me.MainLayoutPanel.RowCount = 1
        Me.MainLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.MainLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 153!))
        Me.MainLayoutPanel.Size = New System.Drawing.Size(280, 153)
        Me.MainLayoutPanel.TabIndex = 266
        '
        'ReferenceCheckBox
        '
        Me.ReferenceCheckBox.AutoSize = true
        Me.ReferenceCheckBox.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.ReferenceCheckBox.Location = New System.Drawing.Point(12, 566)
        Me.ReferenceCheckBox.Name = "chkref"
        Me.ReferenceCheckBox.Size = New System.Drawing.Size(100, 19)
        Me.ReferenceCheckBox.TabIndex = 258
        Me.ReferenceCheckBox.Text = "Add reference"
        Me.ReferenceCheckBox.UseVisualStyleBackColor = true
        '
        'AmountMandatoryLabel
        '
        Me.AmountMandatoryLabel.AutoSize = true
        Me.AmountMandatoryLabel.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.AmountMandatoryLabel.ForeColor = System.Drawing.Color.Red
        Me.AmountMandatoryLabel.Location = New System.Drawing.Point(50, 105)
        Me.AmountMandatoryLabel.Name = "lblamtmandatory"
        Me.AmountMandatoryLabel.Size = New System.Drawing.Size(12, 15)
        Me.AmountMandatoryLabel.TabIndex = 214
        Me.AmountMandatoryLabel.Text = "*"
        '
        'TransactionIdTextBox
        '
        Me.TransactionIdTextBox.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.TransactionIdTextBox.Location = New System.Drawing.Point(86, 71)
        Me.TransactionIdTextBox.MaxLength = 20
        Me.TransactionIdTextBox.Name = "txttranid"
        Me.TransactionIdTextBox.Size = New System.Drawing.Size(125, 23)
        Me.TransactionIdTextBox.TabIndex = 3
        '
        'TransactionIdLabel
        '
        Me.TransactionIdLabel.AutoSize = true
        Me.TransactionIdLabel.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.TransactionIdLabel.Location = New System.Drawing.Point(3, 75)
        Me.TransactionIdLabel.Name = "lbltranid"
        Me.TransactionIdLabel.Size = New System.Drawing.Size(59, 15)
        Me.TransactionIdLabel.TabIndex = 202
        Me.TransactionIdLabel.Text = "Reference"
        '
        'PaymentAmountSignLabel
        '
        Me.PaymentAmountSignLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25,Byte),Integer), CType(CType(118,Byte),Integer), CType(CType(210,Byte),Integer))
        Me.PaymentAmountSignLabel.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.PaymentAmountSignLabel.ForeColor = System.Drawing.Color.White
        Me.PaymentAmountSignLabel.Location = New System.Drawing.Point(86, 103)
        Me.PaymentAmountSignLabel.Name = "lblpayamtsign"
        Me.PaymentAmountSignLabel.Size = New System.Drawing.Size(30, 23)
        Me.PaymentAmountSignLabel.TabIndex = 197
        Me.PaymentAmountSignLabel.Text = "Rs."
        Me.PaymentAmountSignLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'InvoiceAmountPaidTextBox
        '
        Me.InvoiceAmountPaidTextBox.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.InvoiceAmountPaidTextBox.Location = New System.Drawing.Point(115, 103)
        Me.InvoiceAmountPaidTextBox.MaxLength = 10
        Me.InvoiceAmountPaidTextBox.Name = "txtinvoiceamtpaid"
        Me.InvoiceAmountPaidTextBox.Size = New System.Drawing.Size(96, 23)
        Me.InvoiceAmountPaidTextBox.TabIndex = 4
        '
        'ShippingTaxComboBox
        '
        Me.ShippingTaxComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ShippingTaxComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ShippingTaxComboBox.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.ShippingTaxComboBox.FormattingEnabled = true
        Me.ShippingTaxComboBox.Items.AddRange(New Object() {"5", "12", "18", "28"})
        Me.ShippingTaxComboBox.Location = New System.Drawing.Point(226, 605)
        Me.ShippingTaxComboBox.MaxLength = 5
        Me.ShippingTaxComboBox.Name = "cmbshippingtax"
        Me.ShippingTaxComboBox.Size = New System.Drawing.Size(80, 23)
        Me.ShippingTaxComboBox.TabIndex = 263
        Me.ItemHints.SetToolTip(Me.ShippingTaxComboBox, "Shipping tax rate")
        Me.ShippingTaxComboBox.Visible = false
        '
        'PaymentHistoryButton
        '
        Me.PaymentHistoryButton.BackColor = System.Drawing.Color.Gainsboro
        Me.PaymentHistoryButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PaymentHistoryButton.Enabled = false
        Me.PaymentHistoryButton.FlatAppearance.BorderSize = 0
        Me.PaymentHistoryButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PaymentHistoryButton.Font = New System.Drawing.Font("Segoe UI", 10!)
        Me.PaymentHistoryButton.ForeColor = System.Drawing.Color.White
        Me.PaymentHistoryButton.Image = ImageResources.IconBlueMoney24
        Me.PaymentHistoryButton.Location = New System.Drawing.Point(168, 0)
        Me.PaymentHistoryButton.Name = "btnpaymenthistory"
        Me.PaymentHistoryButton.Size = New System.Drawing.Size(50, 35)
        Me.PaymentHistoryButton.TabIndex = 312
        Me.PaymentHistoryButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ItemHints.SetToolTip(Me.PaymentHistoryButton, "Payment history")
        Me.PaymentHistoryButton.UseVisualStyleBackColor = false
        '
        'SecondButton
        '
        Me.SecondButton.BackColor = System.Drawing.Color.Gainsboro
        Me.SecondButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SecondButton.FlatAppearance.BorderSize = 0
        Me.SecondButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SecondButton.Font = New System.Drawing.Font("Segoe UI", 10!)
        Me.SecondButton.ForeColor = System.Drawing.Color.White
        Me.SecondButton.Image = ImageResources.IconBlueMoneyBagWithCoins24
        Me.SecondButton.Location = New System.Drawing.Point(390, 0)
        Me.SecondButton.Name = "Button2"
        Me.SecondButton.Size = New System.Drawing.Size(50, 35)
        Me.SecondButton.TabIndex = 311
        Me.SecondButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ItemHints.SetToolTip(Me.SecondButton, "Search invoices on hold")
        Me.SecondButton.UseVisualStyleBackColor = false
        Me.SecondButton.Visible = false
        '
        'FirstButton
        '
        Me.FirstButton.BackColor = System.Drawing.Color.Gainsboro
        Me.FirstButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.FirstButton.FlatAppearance.BorderSize = 0
        Me.FirstButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.FirstButton.Font = New System.Drawing.Font("Segoe UI", 10!)
        Me.FirstButton.ForeColor = System.Drawing.Color.White
        Me.FirstButton.Image = ImageResources.IconBlueRepeat28
        Me.FirstButton.Location = New System.Drawing.Point(375, 0)
        Me.FirstButton.Name = "Button1"
        Me.FirstButton.Size = New System.Drawing.Size(50, 35)
        Me.FirstButton.TabIndex = 310
        Me.FirstButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ItemHints.SetToolTip(Me.FirstButton, "Search invoices on hold")
        Me.FirstButton.UseVisualStyleBackColor = false
        Me.FirstButton.Visible = false
        '
        'MoreOptionsButton
        '
        Me.MoreOptionsButton.BackColor = System.Drawing.Color.Gainsboro
        Me.MoreOptionsButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.MoreOptionsButton.FlatAppearance.BorderSize = 0
        Me.MoreOptionsButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.MoreOptionsButton.Font = New System.Drawing.Font("Segoe UI", 10!)
        Me.MoreOptionsButton.ForeColor = System.Drawing.Color.White
        Me.MoreOptionsButton.Image = ImageResources.IconBlueTruck22
        Me.MoreOptionsButton.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.MoreOptionsButton.Location = New System.Drawing.Point(112, 0)
        Me.MoreOptionsButton.Name = "btnmoreoptions"
        Me.MoreOptionsButton.Size = New System.Drawing.Size(50, 35)
        Me.MoreOptionsButton.TabIndex = 309
        Me.MoreOptionsButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ItemHints.SetToolTip(Me.MoreOptionsButton, "Add details related to shipping")
        Me.MoreOptionsButton.UseVisualStyleBackColor = false
        '
        'SearchHoldButton
        '
        Me.SearchHoldButton.BackColor = System.Drawing.Color.Gainsboro
        Me.SearchHoldButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SearchHoldButton.FlatAppearance.BorderSize = 0
        Me.SearchHoldButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SearchHoldButton.Font = New System.Drawing.Font("Segoe UI", 10!)
        Me.SearchHoldButton.ForeColor = System.Drawing.Color.White
        Me.SearchHoldButton.Image = ImageResources.IconHoldSearchBlue20
        Me.SearchHoldButton.Location = New System.Drawing.Point(280, 0)
        Me.SearchHoldButton.Name = "btnsearchhold"
        Me.SearchHoldButton.Size = New System.Drawing.Size(50, 35)
        Me.SearchHoldButton.TabIndex = 308
        Me.SearchHoldButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ItemHints.SetToolTip(Me.SearchHoldButton, "Search invoices on hold")
        Me.SearchHoldButton.UseVisualStyleBackColor = false
        '
        'HoldButton
        '
        Me.HoldButton.BackColor = System.Drawing.Color.Gainsboro
        Me.HoldButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.HoldButton.FlatAppearance.BorderSize = 0
        Me.HoldButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.HoldButton.Font = New System.Drawing.Font("Segoe UI", 10!)
        Me.HoldButton.ForeColor = System.Drawing.Color.White
        Me.HoldButton.Image = ImageResources.IconHoldHandBlue24
        Me.HoldButton.Location = New System.Drawing.Point(224, 0)
        Me.HoldButton.Name = "btnhold"
        Me.HoldButton.Size = New System.Drawing.Size(50, 35)
        Me.HoldButton.TabIndex = 307
        Me.HoldButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ItemHints.SetToolTip(Me.HoldButton, "Hold invoice")
        Me.HoldButton.UseVisualStyleBackColor = false
        '
        'CancelButton
        '
        Me.CancelButton.BackColor = System.Drawing.Color.Gainsboro
        Me.CancelButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CancelButton.FlatAppearance.BorderSize = 0
        Me.CancelButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CancelButton.Font = New System.Drawing.Font("Segoe UI", 10!)
        Me.CancelButton.ForeColor = System.Drawing.Color.White
        Me.CancelButton.Image = ImageResources.IconResetRed20
        Me.CancelButton.Location = New System.Drawing.Point(336, 0)
        Me.CancelButton.Name = "btncancel"
        Me.CancelButton.Size = New System.Drawing.Size(50, 35)
        Me.CancelButton.TabIndex = 306
        Me.CancelButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ItemHints.SetToolTip(Me.CancelButton, "Reset all form values")
        Me.CancelButton.UseVisualStyleBackColor = false
        Me.CancelButton.Visible = false
        '
        'CalculatorButton
        '
        Me.CalculatorButton.BackColor = System.Drawing.Color.Gainsboro
        Me.CalculatorButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.CalculatorButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CalculatorButton.FlatAppearance.BorderSize = 0
        Me.CalculatorButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CalculatorButton.Font = New System.Drawing.Font("Segoe UI", 10!)
        Me.CalculatorButton.ForeColor = System.Drawing.Color.White
        Me.CalculatorButton.Image = ImageResources.IconBlueCalculator20
        Me.CalculatorButton.Location = New System.Drawing.Point(56, 0)
        Me.CalculatorButton.Name = "btncalc"
        Me.CalculatorButton.Size = New System.Drawing.Size(50, 35)
        Me.CalculatorButton.TabIndex = 304
        Me.CalculatorButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ItemHints.SetToolTip(Me.CalculatorButton, "Calculator")
        Me.CalculatorButton.UseVisualStyleBackColor = false
        '
        'NotepadButton
        '
        Me.NotepadButton.BackColor = System.Drawing.Color.Gainsboro
        Me.NotepadButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.NotepadButton.FlatAppearance.BorderSize = 0
        Me.NotepadButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.NotepadButton.Font = New System.Drawing.Font("Segoe UI", 10!)
        Me.NotepadButton.ForeColor = System.Drawing.Color.White
        Me.NotepadButton.Image = ImageResources.IconBlueNotepad224
        Me.NotepadButton.Location = New System.Drawing.Point(370, 0)
        Me.NotepadButton.Name = "btnnotepad"
        Me.NotepadButton.Size = New System.Drawing.Size(40, 35)
        Me.NotepadButton.TabIndex = 303
        Me.NotepadButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ItemHints.SetToolTip(Me.NotepadButton, "Notepad")
        Me.NotepadButton.UseVisualStyleBackColor = false
        Me.NotepadButton.Visible = false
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
        Me.SaveButton.Location = New System.Drawing.Point(1029, 0)
        Me.SaveButton.Name = "btnsave"
        Me.SaveButton.Size = New System.Drawing.Size(130, 35)
        Me.SaveButton.TabIndex = 17
        Me.SaveButton.Text = "     Save"
        Me.SaveButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SaveButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ItemHints.SetToolTip(Me.SaveButton, "Ctrl + S")
        Me.SaveButton.UseVisualStyleBackColor = false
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
        Me.PrintButton.Location = New System.Drawing.Point(888, 0)
        Me.PrintButton.Name = "btnprint"
        Me.PrintButton.Size = New System.Drawing.Size(130, 35)
        Me.PrintButton.TabIndex = 16
        Me.PrintButton.Text = " Save and Print"
        Me.PrintButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.PrintButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ItemHints.SetToolTip(Me.PrintButton, "Ctrl + P")
        Me.PrintButton.UseVisualStyleBackColor = false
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
        Me.ReminderButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ItemHints.SetToolTip(Me.ReminderButton, "Reminder")
        Me.ReminderButton.UseVisualStyleBackColor = false
        '
        'ShippingTaxErrorIcon
        '
        Me.ShippingTaxErrorIcon.Image = ImageResources.IconError24
        Me.ShippingTaxErrorIcon.Location = New System.Drawing.Point(312, 604)
        Me.ShippingTaxErrorIcon.Name = "ErrorShippingTax"
        Me.ShippingTaxErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.ShippingTaxErrorIcon.TabIndex = 289
        Me.ShippingTaxErrorIcon.TabStop = false
        Me.ItemHints.SetToolTip(Me.ShippingTaxErrorIcon, "Enter valid shipping tax rate")
        Me.ShippingTaxErrorIcon.Visible = false
        '
        'DocumentRefErrorIcon
        '
        Me.DocumentRefErrorIcon.Image = ImageResources.IconError24
        Me.DocumentRefErrorIcon.Location = New System.Drawing.Point(312, 563)
        Me.DocumentRefErrorIcon.Name = "ErrorDocRef"
        Me.DocumentRefErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.DocumentRefErrorIcon.TabIndex = 266
        Me.DocumentRefErrorIcon.TabStop = false
        Me.ItemHints.SetToolTip(Me.DocumentRefErrorIcon, "Enter valid document reference number")
        Me.DocumentRefErrorIcon.Visible = false
        '
        'ShippingErrorIcon
        '
        Me.ShippingErrorIcon.Image = ImageResources.IconError24
        Me.ShippingErrorIcon.Location = New System.Drawing.Point(198, 604)
        Me.ShippingErrorIcon.Name = "ErrorShipping"
        Me.ShippingErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.ShippingErrorIcon.TabIndex = 264
        Me.ShippingErrorIcon.TabStop = false
        Me.ItemHints.SetToolTip(Me.ShippingErrorIcon, "Enter valid shipping amount")
        Me.ShippingErrorIcon.Visible = false
        '
        'CaptionLabel
        '
        Me.CaptionLabel.AutoSize = true
        Me.CaptionLabel.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.CaptionLabel.Location = New System.Drawing.Point(3, 11)
        Me.CaptionLabel.Name = "Label3"
        Me.CaptionLabel.Size = New System.Drawing.Size(31, 15)
        Me.CaptionLabel.TabIndex = 224
        Me.CaptionLabel.Text = "Date"
        '
        'PayDatePicker
        '
        Me.PayDatePicker.CustomFormat = "dd-MMM-yyyy"
        Me.PayDatePicker.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.PayDatePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.PayDatePicker.Location = New System.Drawing.Point(86, 7)
        Me.PayDatePicker.Name = "dtppaydate"
        Me.PayDatePicker.Size = New System.Drawing.Size(125, 23)
        Me.PayDatePicker.TabIndex = 1
        '
        'PaymentCaptionLabel
        '
        Me.PaymentCaptionLabel.AutoSize = true
        Me.PaymentCaptionLabel.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.PaymentCaptionLabel.Location = New System.Drawing.Point(3, 108)
        Me.PaymentCaptionLabel.Name = "Label33"
        Me.PaymentCaptionLabel.Size = New System.Drawing.Size(51, 15)
        Me.PaymentCaptionLabel.TabIndex = 215
        Me.PaymentCaptionLabel.Text = "Amount"
        '
        'PaymentModeComboBox
        '
        Me.PaymentModeComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.PaymentModeComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.PaymentModeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PaymentModeComboBox.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.PaymentModeComboBox.FormattingEnabled = true
        Me.PaymentModeComboBox.Items.AddRange(New Object() {"Cash"})
        Me.PaymentModeComboBox.Location = New System.Drawing.Point(86, 39)
        Me.PaymentModeComboBox.MaxLength = 50
        Me.PaymentModeComboBox.Name = "cmbpaymode"
        Me.PaymentModeComboBox.Size = New System.Drawing.Size(125, 23)
        Me.PaymentModeComboBox.TabIndex = 2
        '
        'TaxCaptionLabel
        '
        Me.TaxCaptionLabel.AutoSize = true
        Me.TaxCaptionLabel.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.TaxCaptionLabel.Location = New System.Drawing.Point(3, 44)
        Me.TaxCaptionLabel.Name = "Label28"
        Me.TaxCaptionLabel.Size = New System.Drawing.Size(38, 15)
        Me.TaxCaptionLabel.TabIndex = 206
        Me.TaxCaptionLabel.Text = "Mode"
        '
        'TaxPercentLabel
        '
        Me.TaxPercentLabel.AutoSize = true
        Me.TaxPercentLabel.Font = New System.Drawing.Font("Segoe UI", 8!)
        Me.TaxPercentLabel.ForeColor = System.Drawing.Color.Silver
        Me.TaxPercentLabel.Location = New System.Drawing.Point(223, 589)
        Me.TaxPercentLabel.Name = "lbltaxpercent"
        Me.TaxPercentLabel.Size = New System.Drawing.Size(91, 13)
        Me.TaxPercentLabel.TabIndex = 288
        Me.TaxPercentLabel.Text = "Shipping Tax (%)"
        Me.TaxPercentLabel.Visible = false
        '
        'ApplyDiscountCheckBox
        '
        Me.ApplyDiscountCheckBox.AutoSize = true
        Me.ApplyDiscountCheckBox.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.ApplyDiscountCheckBox.Location = New System.Drawing.Point(12, 525)
        Me.ApplyDiscountCheckBox.Name = "chkapplydisc"
        Me.ApplyDiscountCheckBox.Size = New System.Drawing.Size(103, 19)
        Me.ApplyDiscountCheckBox.TabIndex = 255
        Me.ApplyDiscountCheckBox.Text = "Add'l discount"
        Me.ApplyDiscountCheckBox.UseVisualStyleBackColor = true
        '
        'DiscountPercentSignLabel
        '
        Me.DiscountPercentSignLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25,Byte),Integer), CType(CType(118,Byte),Integer), CType(CType(210,Byte),Integer))
        Me.DiscountPercentSignLabel.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.DiscountPercentSignLabel.ForeColor = System.Drawing.Color.White
        Me.DiscountPercentSignLabel.Location = New System.Drawing.Point(163, 523)
        Me.DiscountPercentSignLabel.Name = "lbldiscpercentsign"
        Me.DiscountPercentSignLabel.Size = New System.Drawing.Size(30, 23)
        Me.DiscountPercentSignLabel.TabIndex = 292
        Me.DiscountPercentSignLabel.Text = "%"
        Me.DiscountPercentSignLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DiscountAllTextBox
        '
        Me.DiscountAllTextBox.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.DiscountAllTextBox.Location = New System.Drawing.Point(114, 523)
        Me.DiscountAllTextBox.MaxLength = 5
        Me.DiscountAllTextBox.Name = "txtdiscountall"
        Me.DiscountAllTextBox.Size = New System.Drawing.Size(50, 23)
        Me.DiscountAllTextBox.TabIndex = 256
        '
        'DocumentStatusLabel
        '
        Me.DocumentStatusLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.DocumentStatusLabel.BackColor = System.Drawing.Color.Green
        Me.DocumentStatusLabel.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Bold)
        Me.DocumentStatusLabel.ForeColor = System.Drawing.Color.White
        Me.DocumentStatusLabel.Location = New System.Drawing.Point(1089, -1)
        Me.DocumentStatusLabel.Name = "lbldocstatus"
        Me.DocumentStatusLabel.Size = New System.Drawing.Size(85, 18)
        Me.DocumentStatusLabel.TabIndex = 293
        Me.DocumentStatusLabel.Text = "UNPAID"
        Me.DocumentStatusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.DocumentStatusLabel.Visible = false
        '
        'DiscountOrLabel
        '
        Me.DiscountOrLabel.AutoSize = true
        Me.DiscountOrLabel.Font = New System.Drawing.Font("Segoe UI", 10!)
        Me.DiscountOrLabel.Location = New System.Drawing.Point(199, 523)
        Me.DiscountOrLabel.Name = "lbldiscountor"
        Me.DiscountOrLabel.Size = New System.Drawing.Size(22, 19)
        Me.DiscountOrLabel.TabIndex = 294
        Me.DiscountOrLabel.Text = "or"
        '
        'DiscountAllSignLabel
        '
        Me.DiscountAllSignLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25,Byte),Integer), CType(CType(118,Byte),Integer), CType(CType(210,Byte),Integer))
        Me.DiscountAllSignLabel.ForeColor = System.Drawing.Color.White
        Me.DiscountAllSignLabel.Location = New System.Drawing.Point(227, 523)
        Me.DiscountAllSignLabel.Name = "lbldiscallsign"
        Me.DiscountAllSignLabel.Size = New System.Drawing.Size(30, 23)
        Me.DiscountAllSignLabel.TabIndex = 296
        Me.DiscountAllSignLabel.Text = "Rs."
        Me.DiscountAllSignLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DiscountAllAmountTextBox
        '
        Me.DiscountAllAmountTextBox.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.DiscountAllAmountTextBox.Location = New System.Drawing.Point(256, 523)
        Me.DiscountAllAmountTextBox.MaxLength = 10
        Me.DiscountAllAmountTextBox.Name = "txtdiscallamt"
        Me.DiscountAllAmountTextBox.Size = New System.Drawing.Size(50, 23)
        Me.DiscountAllAmountTextBox.TabIndex = 257
        '
        'DetailsPanel
        '
        Me.DetailsPanel.BackColor = System.Drawing.Color.Gainsboro
        Me.DetailsPanel.Controls.Add(Me.BalanceLabel)
        Me.DetailsPanel.Controls.Add(Me.PaymentHistoryButton)
        Me.DetailsPanel.Controls.Add(Me.SecondButton)
        Me.DetailsPanel.Controls.Add(Me.FirstButton)
        Me.DetailsPanel.Controls.Add(Me.MoreOptionsButton)
        Me.DetailsPanel.Controls.Add(Me.SearchHoldButton)
        Me.DetailsPanel.Controls.Add(Me.HoldButton)
        Me.DetailsPanel.Controls.Add(Me.CancelButton)
        Me.DetailsPanel.Controls.Add(Me.CalculatorButton)
        Me.DetailsPanel.Controls.Add(Me.NotepadButton)
        Me.DetailsPanel.Controls.Add(Me.SaveButton)
        Me.DetailsPanel.Controls.Add(Me.PrintButton)
        Me.DetailsPanel.Controls.Add(Me.ReminderButton)
        Me.DetailsPanel.Location = New System.Drawing.Point(0, 636)
        Me.DetailsPanel.Name = "Panel1"
        Me.DetailsPanel.Size = New System.Drawing.Size(1174, 35)
        Me.DetailsPanel.TabIndex = 301
        '
        'BalanceLabel
        '
        Me.BalanceLabel.Font = New System.Drawing.Font("Segoe UI", 10!)
        Me.BalanceLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64,Byte),Integer), CType(CType(64,Byte),Integer), CType(CType(64,Byte),Integer))
        Me.BalanceLabel.Location = New System.Drawing.Point(449, 8)
        Me.BalanceLabel.Name = "lblbalance"
        Me.BalanceLabel.Size = New System.Drawing.Size(423, 20)
        Me.BalanceLabel.TabIndex = 313
        Me.BalanceLabel.Text = "Balance : 0.00"
        Me.BalanceLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DocumentNumberLabel
        '
        Me.DocumentNumberLabel.AutoSize = true
        Me.DocumentNumberLabel.Font = New System.Drawing.Font("Segoe UI", 8!)
        Me.DocumentNumberLabel.ForeColor = System.Drawing.Color.Silver
        Me.DocumentNumberLabel.Location = New System.Drawing.Point(223, 548)
        Me.DocumentNumberLabel.Name = "lbldocumentno"
        Me.DocumentNumberLabel.Size = New System.Drawing.Size(81, 13)
        Me.DocumentNumberLabel.TabIndex = 302
        Me.DocumentNumberLabel.Text = "Document No."
        Me.DocumentNumberLabel.Visible = false
        '
        'ShippingAmountLabel
        '
        Me.ShippingAmountLabel.AutoSize = true
        Me.ShippingAmountLabel.Font = New System.Drawing.Font("Segoe UI", 8!)
        Me.ShippingAmountLabel.ForeColor = System.Drawing.Color.Silver
        Me.ShippingAmountLabel.Location = New System.Drawing.Point(111, 589)
        Me.ShippingAmountLabel.Name = "lblshippingamt"
        Me.ShippingAmountLabel.Size = New System.Drawing.Size(48, 13)
        Me.ShippingAmountLabel.TabIndex = 303
        Me.ShippingAmountLabel.Text = "Amount"
        Me.ShippingAmountLabel.Visible = false
        '
        'ReferenceTypeLabel
        '
        Me.ReferenceTypeLabel.AutoSize = true
        Me.ReferenceTypeLabel.Font = New System.Drawing.Font("Segoe UI", 8!)
        Me.ReferenceTypeLabel.ForeColor = System.Drawing.Color.Silver
        Me.ReferenceTypeLabel.Location = New System.Drawing.Point(111, 548)
        Me.ReferenceTypeLabel.Name = "lblreferencetype"
        Me.ReferenceTypeLabel.Size = New System.Drawing.Size(84, 13)
        Me.ReferenceTypeLabel.TabIndex = 304
        Me.ReferenceTypeLabel.Text = "Reference Type"
        Me.ReferenceTypeLabel.Visible = false
        '
        'DiscountPercentLabel
        '
        Me.DiscountPercentLabel.AutoSize = true
        Me.DiscountPercentLabel.Font = New System.Drawing.Font("Segoe UI", 8!)
        Me.DiscountPercentLabel.ForeColor = System.Drawing.Color.Silver
        Me.DiscountPercentLabel.Location = New System.Drawing.Point(111, 507)
        Me.DiscountPercentLabel.Name = "lbldiscpercent"
        Me.DiscountPercentLabel.Size = New System.Drawing.Size(78, 13)
        Me.DiscountPercentLabel.TabIndex = 305
        Me.DiscountPercentLabel.Text = "Discount in %"
        Me.DiscountPercentLabel.Visible = false
        '
        'DiscountAmountLabel
        '
        Me.DiscountAmountLabel.AutoSize = true
        Me.DiscountAmountLabel.Font = New System.Drawing.Font("Segoe UI", 8!)
        Me.DiscountAmountLabel.ForeColor = System.Drawing.Color.Silver
        Me.DiscountAmountLabel.Location = New System.Drawing.Point(223, 507)
        Me.DiscountAmountLabel.Name = "lbldiscamt"
        Me.DiscountAmountLabel.Size = New System.Drawing.Size(92, 13)
        Me.DiscountAmountLabel.TabIndex = 306
        Me.DiscountAmountLabel.Text = "Discount in Amt."
        Me.DiscountAmountLabel.Visible = false
        '
        'TotalQuantityLabel
        '
        Me.TotalQuantityLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(192,Byte),Integer))
        Me.TotalQuantityLabel.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Bold)
        Me.TotalQuantityLabel.Location = New System.Drawing.Point(12, 482)
        Me.TotalQuantityLabel.Name = "lbltotalqty"
        Me.TotalQuantityLabel.Size = New System.Drawing.Size(92, 23)
        Me.TotalQuantityLabel.TabIndex = 307
        Me.TotalQuantityLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'QuantityCaptionLabel
        '
        Me.QuantityCaptionLabel.AutoSize = true
        Me.QuantityCaptionLabel.Font = New System.Drawing.Font("Segoe UI", 8!)
        Me.QuantityCaptionLabel.Location = New System.Drawing.Point(10, 466)
        Me.QuantityCaptionLabel.Name = "Label8"
        Me.QuantityCaptionLabel.Size = New System.Drawing.Size(79, 13)
        Me.QuantityCaptionLabel.TabIndex = 308
        Me.QuantityCaptionLabel.Text = "Total Quantity"
        '
        'MainTabs
        '
        Me.MainTabs.Controls.Add(Me.PaymentTab)
        Me.MainTabs.Controls.Add(Me.DetailPaymentTab)
        Me.MainTabs.Controls.Add(Me.RewardTab)
        Me.MainTabs.Location = New System.Drawing.Point(634, 467)
        Me.MainTabs.Name = "TabControl1"
        Me.MainTabs.SelectedIndex = 0
        Me.MainTabs.Size = New System.Drawing.Size(237, 158)
        Me.MainTabs.TabIndex = 309
        '
        'PaymentTab
        '
        Me.PaymentTab.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PaymentTab.Controls.Add(Me.CaptionLabel)
        Me.PaymentTab.Controls.Add(Me.PayDatePicker)
        Me.PaymentTab.Controls.Add(Me.TaxCaptionLabel)
        Me.PaymentTab.Controls.Add(Me.AmountMandatoryLabel)
        Me.PaymentTab.Controls.Add(Me.PaymentModeComboBox)
        Me.PaymentTab.Controls.Add(Me.InvoiceAmountPaidTextBox)
        Me.PaymentTab.Controls.Add(Me.TransactionIdLabel)
        Me.PaymentTab.Controls.Add(Me.PaymentAmountSignLabel)
        Me.PaymentTab.Controls.Add(Me.TransactionIdTextBox)
        Me.PaymentTab.Controls.Add(Me.PaymentCaptionLabel)
        Me.PaymentTab.Controls.Add(Me.PaidAmountErrorIcon)
        Me.PaymentTab.Location = New System.Drawing.Point(4, 22)
        Me.PaymentTab.Name = "TabPayment1"
        Me.PaymentTab.Padding = New System.Windows.Forms.Padding(3)
        Me.PaymentTab.Size = New System.Drawing.Size(229, 132)
        Me.PaymentTab.TabIndex = 0
        Me.PaymentTab.Text = "Payment 1"
        '
        'PaidAmountErrorIcon
        '
        Me.PaidAmountErrorIcon.Image = ImageResources.IconError16
        Me.PaidAmountErrorIcon.Location = New System.Drawing.Point(211, 110)
        Me.PaidAmountErrorIcon.Name = "ErrorPaidAmt"
        Me.PaidAmountErrorIcon.Size = New System.Drawing.Size(16, 16)
        Me.PaidAmountErrorIcon.TabIndex = 213
        Me.PaidAmountErrorIcon.TabStop = false
        Me.PaidAmountErrorIcon.Visible = false
        '
        'DetailPaymentTab
        '
        Me.DetailPaymentTab.BackColor = System.Drawing.Color.Gainsboro
        Me.DetailPaymentTab.Controls.Add(Me.SecondPayDateCaptionLabel)
        Me.DetailPaymentTab.Controls.Add(Me.SecondPayDatePicker)
        Me.DetailPaymentTab.Controls.Add(Me.SecondPaymentModeCaptionLabel)
        Me.DetailPaymentTab.Controls.Add(Me.SecondPaymentModeBox)
        Me.DetailPaymentTab.Controls.Add(Me.SecondAmountPaidBox)
        Me.DetailPaymentTab.Controls.Add(Me.SecondTranIdLabel)
        Me.DetailPaymentTab.Controls.Add(Me.SecondPayAmountSignLabel)
        Me.DetailPaymentTab.Controls.Add(Me.SecondTranIdBox)
        Me.DetailPaymentTab.Controls.Add(Me.SecondErrorCaptionLabel)
        Me.DetailPaymentTab.Controls.Add(Me.SecondPaidAmountErrorIcon)
        Me.DetailPaymentTab.Location = New System.Drawing.Point(4, 22)
        Me.DetailPaymentTab.Name = "TabPayment2"
        Me.DetailPaymentTab.Padding = New System.Windows.Forms.Padding(3)
        Me.DetailPaymentTab.Size = New System.Drawing.Size(229, 132)
        Me.DetailPaymentTab.TabIndex = 1
        Me.DetailPaymentTab.Text = "Payment 2"
        '
        'SecondPayDateCaptionLabel
        '
        Me.SecondPayDateCaptionLabel.AutoSize = true
        Me.SecondPayDateCaptionLabel.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.SecondPayDateCaptionLabel.Location = New System.Drawing.Point(3, 11)
        Me.SecondPayDateCaptionLabel.Name = "Label15"
        Me.SecondPayDateCaptionLabel.Size = New System.Drawing.Size(31, 15)
        Me.SecondPayDateCaptionLabel.TabIndex = 235
        Me.SecondPayDateCaptionLabel.Text = "Date"
        '
        'SecondPayDatePicker
        '
        Me.SecondPayDatePicker.CustomFormat = "dd-MMM-yyyy"
        Me.SecondPayDatePicker.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.SecondPayDatePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.SecondPayDatePicker.Location = New System.Drawing.Point(86, 7)
        Me.SecondPayDatePicker.Name = "dtppaydate2"
        Me.SecondPayDatePicker.Size = New System.Drawing.Size(125, 23)
        Me.SecondPayDatePicker.TabIndex = 225
        '
        'SecondPaymentModeCaptionLabel
        '
        Me.SecondPaymentModeCaptionLabel.AutoSize = true
        Me.SecondPaymentModeCaptionLabel.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.SecondPaymentModeCaptionLabel.Location = New System.Drawing.Point(3, 44)
        Me.SecondPaymentModeCaptionLabel.Name = "Label16"
        Me.SecondPaymentModeCaptionLabel.Size = New System.Drawing.Size(38, 15)
        Me.SecondPaymentModeCaptionLabel.TabIndex = 231
        Me.SecondPaymentModeCaptionLabel.Text = "Mode"
        '
        'SecondPaymentModeBox
        '
        Me.SecondPaymentModeBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.SecondPaymentModeBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.SecondPaymentModeBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SecondPaymentModeBox.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.SecondPaymentModeBox.FormattingEnabled = true
        Me.SecondPaymentModeBox.Items.AddRange(New Object() {"Cash"})
        Me.SecondPaymentModeBox.Location = New System.Drawing.Point(86, 39)
        Me.SecondPaymentModeBox.MaxLength = 50
        Me.SecondPaymentModeBox.Name = "cmbpaymode2"
        Me.SecondPaymentModeBox.Size = New System.Drawing.Size(125, 23)
        Me.SecondPaymentModeBox.TabIndex = 226
        '
        'SecondAmountPaidBox
        '
        Me.SecondAmountPaidBox.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.SecondAmountPaidBox.Location = New System.Drawing.Point(115, 103)
        Me.SecondAmountPaidBox.MaxLength = 10
        Me.SecondAmountPaidBox.Name = "txtinvoiceamtpaid2"
        Me.SecondAmountPaidBox.Size = New System.Drawing.Size(96, 23)
        Me.SecondAmountPaidBox.TabIndex = 228
        '
        'SecondTranIdLabel
        '
        Me.SecondTranIdLabel.AutoSize = true
        Me.SecondTranIdLabel.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.SecondTranIdLabel.Location = New System.Drawing.Point(3, 75)
        Me.SecondTranIdLabel.Name = "lbltranid2"
        Me.SecondTranIdLabel.Size = New System.Drawing.Size(59, 15)
        Me.SecondTranIdLabel.TabIndex = 230
        Me.SecondTranIdLabel.Text = "Reference"
        '
        'SecondPayAmountSignLabel
        '
        Me.SecondPayAmountSignLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25,Byte),Integer), CType(CType(118,Byte),Integer), CType(CType(210,Byte),Integer))
        Me.SecondPayAmountSignLabel.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.SecondPayAmountSignLabel.ForeColor = System.Drawing.Color.White
        Me.SecondPayAmountSignLabel.Location = New System.Drawing.Point(86, 103)
        Me.SecondPayAmountSignLabel.Name = "lblpayamtsign2"
        Me.SecondPayAmountSignLabel.Size = New System.Drawing.Size(30, 23)
        Me.SecondPayAmountSignLabel.TabIndex = 229
        Me.SecondPayAmountSignLabel.Text = "Rs."
        Me.SecondPayAmountSignLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SecondTranIdBox
        '
        Me.SecondTranIdBox.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.SecondTranIdBox.Location = New System.Drawing.Point(86, 71)
        Me.SecondTranIdBox.MaxLength = 20
        Me.SecondTranIdBox.Name = "txttranid2"
        Me.SecondTranIdBox.Size = New System.Drawing.Size(125, 23)
        Me.SecondTranIdBox.TabIndex = 227
        '
        'SecondErrorCaptionLabel
        '
        Me.SecondErrorCaptionLabel.AutoSize = true
        Me.SecondErrorCaptionLabel.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.SecondErrorCaptionLabel.Location = New System.Drawing.Point(3, 108)
        Me.SecondErrorCaptionLabel.Name = "Label30"
        Me.SecondErrorCaptionLabel.Size = New System.Drawing.Size(51, 15)
        Me.SecondErrorCaptionLabel.TabIndex = 234
        Me.SecondErrorCaptionLabel.Text = "Amount"
        '
        'SecondPaidAmountErrorIcon
        '
        Me.SecondPaidAmountErrorIcon.Image = ImageResources.IconError16
        Me.SecondPaidAmountErrorIcon.Location = New System.Drawing.Point(211, 110)
        Me.SecondPaidAmountErrorIcon.Name = "ErrorPaidAmt2"
        Me.SecondPaidAmountErrorIcon.Size = New System.Drawing.Size(16, 16)
        Me.SecondPaidAmountErrorIcon.TabIndex = 232
        Me.SecondPaidAmountErrorIcon.TabStop = false
        Me.SecondPaidAmountErrorIcon.Visible = false
        '
        'RewardTab
        '
        Me.RewardTab.BackColor = System.Drawing.Color.WhiteSmoke
        Me.RewardTab.Controls.Add(Me.NoPointsPanel)
        Me.RewardTab.Controls.Add(Me.RedeemValueBox)
        Me.RewardTab.Controls.Add(Me.TotalPointsBox)
        Me.RewardTab.Controls.Add(Me.RedeemMessageLabel)
        Me.RewardTab.Controls.Add(Me.RedeemPointsBox)
        Me.RewardTab.Controls.Add(Me.PointsCaptionLabel)
        Me.RewardTab.Controls.Add(Me.RedeemCaptionLabel)
        Me.RewardTab.Location = New System.Drawing.Point(4, 22)
        Me.RewardTab.Name = "TabReward"
        Me.RewardTab.Size = New System.Drawing.Size(229, 132)
        Me.RewardTab.TabIndex = 2
        Me.RewardTab.Text = "Reward Points"
        '
        'NoPointsPanel
        '
        Me.NoPointsPanel.Controls.Add(Me.RedeemValueCaptionLabel)
        Me.NoPointsPanel.Location = New System.Drawing.Point(6, 8)
        Me.NoPointsPanel.Name = "PanelNoPoints"
        Me.NoPointsPanel.Size = New System.Drawing.Size(220, 118)
        Me.NoPointsPanel.TabIndex = 234
        '
        'RedeemValueCaptionLabel
        '
        Me.RedeemValueCaptionLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.RedeemValueCaptionLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64,Byte),Integer), CType(CType(64,Byte),Integer), CType(CType(64,Byte),Integer))
        Me.RedeemValueCaptionLabel.Location = New System.Drawing.Point(6, 37)
        Me.RedeemValueCaptionLabel.Name = "Label27"
        Me.RedeemValueCaptionLabel.Size = New System.Drawing.Size(202, 40)
        Me.RedeemValueCaptionLabel.TabIndex = 0
        Me.RedeemValueCaptionLabel.Text = "Rewards points only available for customer accounts"
        Me.RedeemValueCaptionLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'RedeemValueBox
        '
        Me.RedeemValueBox.Enabled = false
        Me.RedeemValueBox.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.RedeemValueBox.Location = New System.Drawing.Point(143, 41)
        Me.RedeemValueBox.MaxLength = 4
        Me.RedeemValueBox.Name = "lblredeemvalue"
        Me.RedeemValueBox.Size = New System.Drawing.Size(71, 23)
        Me.RedeemValueBox.TabIndex = 236
        '
        'TotalPointsBox
        '
        Me.TotalPointsBox.Enabled = false
        Me.TotalPointsBox.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.TotalPointsBox.Location = New System.Drawing.Point(101, 8)
        Me.TotalPointsBox.MaxLength = 4
        Me.TotalPointsBox.Name = "lbltotalpoints"
        Me.TotalPointsBox.Size = New System.Drawing.Size(113, 23)
        Me.TotalPointsBox.TabIndex = 235
        Me.TotalPointsBox.TabStop = false
        '
        'RedeemMessageLabel
        '
        Me.RedeemMessageLabel.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.RedeemMessageLabel.ForeColor = System.Drawing.Color.Gray
        Me.RedeemMessageLabel.Location = New System.Drawing.Point(5, 97)
        Me.RedeemMessageLabel.Name = "lblredeemmsg"
        Me.RedeemMessageLabel.Size = New System.Drawing.Size(209, 34)
        Me.RedeemMessageLabel.TabIndex = 233
        Me.RedeemMessageLabel.Text = "--"
        '
        'RedeemPointsBox
        '
        Me.RedeemPointsBox.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.RedeemPointsBox.Location = New System.Drawing.Point(101, 41)
        Me.RedeemPointsBox.MaxLength = 4
        Me.RedeemPointsBox.Name = "txtredeempoints"
        Me.RedeemPointsBox.Size = New System.Drawing.Size(36, 23)
        Me.RedeemPointsBox.TabIndex = 227
        '
        'PointsCaptionLabel
        '
        Me.PointsCaptionLabel.AutoSize = true
        Me.PointsCaptionLabel.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.PointsCaptionLabel.Location = New System.Drawing.Point(3, 44)
        Me.PointsCaptionLabel.Name = "Label20"
        Me.PointsCaptionLabel.Size = New System.Drawing.Size(86, 15)
        Me.PointsCaptionLabel.TabIndex = 226
        Me.PointsCaptionLabel.Text = "Redeem Points"
        '
        'RedeemCaptionLabel
        '
        Me.RedeemCaptionLabel.AutoSize = true
        Me.RedeemCaptionLabel.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.RedeemCaptionLabel.Location = New System.Drawing.Point(3, 11)
        Me.RedeemCaptionLabel.Name = "Label19"
        Me.RedeemCaptionLabel.Size = New System.Drawing.Size(91, 15)
        Me.RedeemCaptionLabel.TabIndex = 225
        Me.RedeemCaptionLabel.Text = "Available Points"
        '
        'RightClickMenu
        '
        Me.RightClickMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ItemwiseDiscountMenuItem})
        Me.RightClickMenu.Name = "ContextMenuStrip1"
        Me.RightClickMenu.Size = New System.Drawing.Size(216, 26)
        Me.RightClickMenu.Text = "Manage Subscription"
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
        'AutoLabel
        '
        Me.AutoLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(128,Byte),Integer), CType(CType(0,Byte),Integer))
        Me.AutoLabel.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Bold)
        Me.AutoLabel.ForeColor = System.Drawing.Color.White
        Me.AutoLabel.Location = New System.Drawing.Point(980, 0)
        Me.AutoLabel.Name = "lblauto"
        Me.AutoLabel.Size = New System.Drawing.Size(100, 18)
        Me.AutoLabel.TabIndex = 310
        Me.AutoLabel.Text = "Auto-Generated Invoice"
        Me.AutoLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.AutoLabel.Visible = false
        '
        'InvoiceForm2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = true
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1174, 671)
        Me.Controls.Add(Me.AutoLabel)
        Me.Controls.Add(Me.MainTabs)
        Me.Controls.Add(Me.QuantityCaptionLabel)
        Me.Controls.Add(Me.TotalQuantityLabel)
        Me.Controls.Add(Me.DiscountAmountLabel)
        Me.Controls.Add(Me.DiscountPercentLabel)
        Me.Controls.Add(Me.ReferenceTypeLabel)
        Me.Controls.Add(Me.ShippingAmountLabel)
        Me.Controls.Add(Me.DocumentNumberLabel)
        Me.Controls.Add(Me.DetailsPanel)
        Me.Controls.Add(Me.SoldByComboBox)
        Me.Controls.Add(Me.LabelTwentyNine)
        Me.Controls.Add(Me.DiscountAllSignLabel)
        Me.Controls.Add(Me.DiscountAllAmountTextBox)
        Me.Controls.Add(Me.DiscountOrLabel)
        Me.Controls.Add(Me.DocumentStatusLabel)
        Me.Controls.Add(Me.DiscountPercentSignLabel)
        Me.Controls.Add(Me.DiscountAllTextBox)
        Me.Controls.Add(Me.ApplyDiscountCheckBox)
        Me.Controls.Add(Me.ShippingTaxErrorIcon)
        Me.Controls.Add(Me.TaxPercentLabel)
        Me.Controls.Add(Me.ShippingTaxComboBox)
        Me.Controls.Add(Me.DocumentRefErrorIcon)
        Me.Controls.Add(Me.GroupBoxFour)
        Me.Controls.Add(Me.ShippingErrorIcon)
        Me.Controls.Add(Me.ReferenceTextBox)
        Me.Controls.Add(Me.ShippingCurrencyLabel)
        Me.Controls.Add(Me.ShippingCheckBox)
        Me.Controls.Add(Me.ShippingAmountTextBox)
        Me.Controls.Add(Me.GroupBoxFive)
        Me.Controls.Add(Me.GroupBoxSeven)
        Me.Controls.Add(Me.ReferenceComboBox)
        Me.Controls.Add(Me.DetailsGroupBox)
        Me.Controls.Add(Me.MainLayoutPanel)
        Me.Controls.Add(Me.ReferenceCheckBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(ComponentResourceManager.GetObject("$this.Icon"),System.Drawing.Icon)
        Me.KeyPreview = true
        Me.MaximizeBox = false
        Me.MinimizeBox = false
        Me.Name = "frminvoice"
        Me.ShowInTaskbar = false
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Unsaved Invoice"
        Me.GroupBoxFour.ResumeLayout(false)
        Me.GroupBoxFour.PerformLayout
        CType(Me.ItemsGrid,System.ComponentModel.ISupportInitialize).EndInit
        Me.ItemContextMenu.ResumeLayout(false)
        Me.GroupBoxFive.ResumeLayout(false)
        Me.GroupBoxFive.PerformLayout
        Me.GroupBoxSeven.ResumeLayout(false)
        Me.GroupBoxSeven.PerformLayout
        CType(Me.ItemImageBox,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.StateErrorIcon,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.ClientErrorIcon,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.MobileErrorIcon,System.ComponentModel.ISupportInitialize).EndInit
        Me.DetailsGroupBox.ResumeLayout(false)
        Me.DetailsGroupBox.PerformLayout
        CType(Me.ItemAddButton,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.ItemSearchButton,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.UoMErrorIcon,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.TransactionsGrid,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.DiscountCalcButton,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.SalePriceCalcButton,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.PictureBoxSeven,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.SalePriceErrorIcon,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.QuantityErrorIcon,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.ProductErrorIcon,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.ItemsGrid2,System.ComponentModel.ISupportInitialize).EndInit
        Me.MainLayoutPanel.ResumeLayout(false)
        CType(Me.ShippingTaxErrorIcon,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.DocumentRefErrorIcon,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.ShippingErrorIcon,System.ComponentModel.ISupportInitialize).EndInit
        Me.DetailsPanel.ResumeLayout(false)
        Me.MainTabs.ResumeLayout(false)
        Me.PaymentTab.ResumeLayout(false)
        Me.PaymentTab.PerformLayout
        CType(Me.PaidAmountErrorIcon,System.ComponentModel.ISupportInitialize).EndInit
        Me.DetailPaymentTab.ResumeLayout(false)
        Me.DetailPaymentTab.PerformLayout
        CType(Me.SecondPaidAmountErrorIcon,System.ComponentModel.ISupportInitialize).EndInit
        Me.RewardTab.ResumeLayout(false)
        Me.RewardTab.PerformLayout
        Me.NoPointsPanel.ResumeLayout(false)
        Me.RightClickMenu.ResumeLayout(false)
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub

End Class
