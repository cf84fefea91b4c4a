Partial Class ProformaInvoiceForm
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ProformaInvoiceForm))
        Me.ItemsGrid = New System.Windows.Forms.DataGridView()
        Me.SerialNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SessionColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.QuantityColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UoMColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PurchasePriceColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DiscountColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GstRateColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CessColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TotalPriceColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ValidTillPicker = New System.Windows.Forms.DateTimePicker()
        Me.ClientLabel = New System.Windows.Forms.Label()
        Me.ClientComboBox = New System.Windows.Forms.ComboBox()
        Me.ClientGstinTextBox = New System.Windows.Forms.TextBox()
        Me.GstinLabel = New System.Windows.Forms.Label()
        Me.StateComboBox = New System.Windows.Forms.ComboBox()
        Me.StateLabel = New System.Windows.Forms.Label()
        Me.ClientRadioButton = New System.Windows.Forms.RadioButton()
        Me.GuestRadioButton = New System.Windows.Forms.RadioButton()
        Me.ContactLabel = New System.Windows.Forms.Label()
        Me.MobileTextBox = New System.Windows.Forms.TextBox()
        Me.AddressLabel = New System.Windows.Forms.Label()
        Me.ClientTextBox = New System.Windows.Forms.TextBox()
        Me.ClientNameMandatoryLabel = New System.Windows.Forms.Label()
        Me.ClientNameLabel = New System.Windows.Forms.Label()
        Me.DocumentLabel = New System.Windows.Forms.Label()
        Me.DocRefLabel = New System.Windows.Forms.Label()
        Me.DocRefComboBox = New System.Windows.Forms.ComboBox()
        Me.DocRefCheckBox = New System.Windows.Forms.CheckBox()
        Me.LayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.ItemsSummaryGrid = New System.Windows.Forms.DataGridView()
        Me.ItemColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AmountColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PrintButton = New System.Windows.Forms.Button()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.UomComboBox = New System.Windows.Forms.ComboBox()
        Me.DescriptionLabel = New System.Windows.Forms.Label()
        Me.ProductDescriptionTextBox = New System.Windows.Forms.TextBox()
        Me.TotalPriceTextBox = New System.Windows.Forms.TextBox()
        Me.TotalPriceLabel = New System.Windows.Forms.Label()
        Me.SalePriceTextBox = New System.Windows.Forms.TextBox()
        Me.SalePriceLabel = New System.Windows.Forms.Label()
        Me.UnitLabel = New System.Windows.Forms.Label()
        Me.QuantityTextBox = New System.Windows.Forms.TextBox()
        Me.DiscountLabel = New System.Windows.Forms.Label()
        Me.GroupCaptionLabel = New System.Windows.Forms.Label()
        Me.ItemGroupBox = New System.Windows.Forms.GroupBox()
        Me.UoMErrorIcon = New System.Windows.Forms.PictureBox()
        Me.AreaCalculatorLink = New System.Windows.Forms.LinkLabel()
        Me.AddItemButton = New System.Windows.Forms.PictureBox()
        Me.SearchItemButton = New System.Windows.Forms.PictureBox()
        Me.CaptionLabel = New System.Windows.Forms.Label()
        Me.SignLabel = New System.Windows.Forms.Label()
        Me.MrpTextBox = New System.Windows.Forms.TextBox()
        Me.ItemLabel = New System.Windows.Forms.Label()
        Me.TransactionsGrid = New System.Windows.Forms.DataGridView()
        Me.PurchaseDateColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ExtraColumnThree = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ExtraColumnFour = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LastUnitColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ExtraColumnSix = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ItemTaxComboBox = New System.Windows.Forms.ComboBox()
        Me.TaxCaptionLabel = New System.Windows.Forms.Label()
        Me.ItemsListBox = New System.Windows.Forms.ListBox()
        Me.ItemTextBox = New System.Windows.Forms.TextBox()
        Me.BarcodeLabel = New System.Windows.Forms.Label()
        Me.CessComboBox = New System.Windows.Forms.ComboBox()
        Me.CessLabel = New System.Windows.Forms.Label()
        Me.DiscountCalcButton = New System.Windows.Forms.PictureBox()
        Me.SalePriceCalcButton = New System.Windows.Forms.PictureBox()
        Me.PriceInfoLabel = New System.Windows.Forms.Label()
        Me.CodeTextBox = New System.Windows.Forms.TextBox()
        Me.TaggingTextLabel = New System.Windows.Forms.Label()
        Me.CodeRadioButton = New System.Windows.Forms.RadioButton()
        Me.TaggingIcon = New System.Windows.Forms.PictureBox()
        Me.TaggingRadioButton = New System.Windows.Forms.RadioButton()
        Me.ErrorSalePriceIcon = New System.Windows.Forms.PictureBox()
        Me.ErrorQuantityIcon = New System.Windows.Forms.PictureBox()
        Me.ErrorProductIcon = New System.Windows.Forms.PictureBox()
        Me.SignatureLabelOne = New System.Windows.Forms.Label()
        Me.ProductCodeLabel = New System.Windows.Forms.Label()
        Me.SignatureLabelTwo = New System.Windows.Forms.Label()
        Me.ProductDiscountTextBox = New System.Windows.Forms.TextBox()
        Me.DiscountPercentLabel = New System.Windows.Forms.Label()
        Me.NoteLabel = New System.Windows.Forms.Label()
        Me.TotalLabel = New System.Windows.Forms.Label()
        Me.AddButton = New System.Windows.Forms.Button()
        Me.TypeComboBox = New System.Windows.Forms.ComboBox()
        Me.DetailsGroupBox = New System.Windows.Forms.GroupBox()
        Me.RemarksTextBox = New System.Windows.Forms.TextBox()
        Me.DeliveryGroupBox = New System.Windows.Forms.GroupBox()
        Me.DeliveryTermsTextBox = New System.Windows.Forms.TextBox()
        Me.MobileMandatoryLabel = New System.Windows.Forms.Label()
        Me.ShippingAmountTextBox = New System.Windows.Forms.TextBox()
        Me.DateCaptionLabel = New System.Windows.Forms.Label()
        Me.ReferenceCaptionLabel = New System.Windows.Forms.Label()
        Me.DocumentDatePicker = New System.Windows.Forms.DateTimePicker()
        Me.AddressGroupBox = New System.Windows.Forms.GroupBox()
        Me.PriceSelectLink = New System.Windows.Forms.LinkLabel()
        Me.ErrorStateIcon = New System.Windows.Forms.PictureBox()
        Me.ErrorClientIcon = New System.Windows.Forms.PictureBox()
        Me.AddressTextBox = New System.Windows.Forms.TextBox()
        Me.AddressLabel2 = New System.Windows.Forms.Label()
        Me.MobileErrorIcon = New System.Windows.Forms.PictureBox()
        Me.TitleLabel = New System.Windows.Forms.Label()
        Me.ReferenceTextBox = New System.Windows.Forms.TextBox()
        Me.ShippingCurrencyLabel = New System.Windows.Forms.Label()
        Me.ShippingCheckBox = New System.Windows.Forms.CheckBox()
        Me.ItemContextMenu = New System.Windows.Forms.ContextMenuStrip(Me._components)
        Me.ModifyItemMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ErrorDocRefIcon = New System.Windows.Forms.PictureBox()
        Me.ShippingErrorIcon = New System.Windows.Forms.PictureBox()
        Me.ToolTipHelper = New System.Windows.Forms.ToolTip(Me._components)
        Me.CalcButton = New System.Windows.Forms.Button()
        Me.ReminderButton = New System.Windows.Forms.Button()
        Me.DiscountPercentSignLabel = New System.Windows.Forms.Label()
        Me.DiscountAllTextBox = New System.Windows.Forms.TextBox()
        Me.ApplyDiscountCheckBox = New System.Windows.Forms.CheckBox()
        Me.ShippingTaxErrorIcon = New System.Windows.Forms.PictureBox()
        Me.ShippingTaxComboBox = New System.Windows.Forms.ComboBox()
        Me.DocumentStatusLabel = New System.Windows.Forms.Label()
        Me.ItemsPanel = New System.Windows.Forms.Panel()
        Me.DiscountPercentLabel2 = New System.Windows.Forms.Label()
        Me.ReferenceTypeLabel = New System.Windows.Forms.Label()
        Me.DocumentNoLabel = New System.Windows.Forms.Label()
        Me.ShippingAmountLabel = New System.Windows.Forms.Label()
        Me.TaxPercentLabel = New System.Windows.Forms.Label()
        Me.DiscountAmountLabel = New System.Windows.Forms.Label()
        Me.DiscountAllSignLabel = New System.Windows.Forms.Label()
        Me.DiscountAllAmountTextBox = New System.Windows.Forms.TextBox()
        Me.DiscountOrLabel = New System.Windows.Forms.Label()
        Me.RightContextMenu = New System.Windows.Forms.ContextMenuStrip(Me._components)
        Me.ItemwiseDiscountMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.ItemsGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutPanel.SuspendLayout()
        CType(Me.ItemsSummaryGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ItemGroupBox.SuspendLayout()
        CType(Me.UoMErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AddItemButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SearchItemButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TransactionsGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DiscountCalcButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SalePriceCalcButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TaggingIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorSalePriceIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorQuantityIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProductIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DetailsGroupBox.SuspendLayout()
        Me.DeliveryGroupBox.SuspendLayout()
        Me.AddressGroupBox.SuspendLayout()
        CType(Me.ErrorStateIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorClientIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MobileErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ItemContextMenu.SuspendLayout()
        CType(Me.ErrorDocRefIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ShippingErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ShippingTaxErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ItemsPanel.SuspendLayout()
        Me.RightContextMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'DataGridView1
        '
        Me.ItemsGrid.AllowUserToAddRows = False
        Me.ItemsGrid.AllowUserToDeleteRows = False
        Me.ItemsGrid.AllowUserToResizeColumns = False
        Me.ItemsGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.ItemsGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle4
        Me.ItemsGrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.ItemsGrid.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.ItemsGrid.BackgroundColor = System.Drawing.SystemColors.Info
        Me.ItemsGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ItemsGrid.CausesValidation = False
        Me.ItemsGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle5.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ItemsGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.ItemsGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ItemsGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SerialNoColumn, Me.SessionColumn, Me.QuantityColumn, Me.UoMColumn, Me.PurchasePriceColumn, Me.DiscountColumn, Me.GstRateColumn, Me.CessColumn, Me.TotalPriceColumn})
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ItemsGrid.DefaultCellStyle = DataGridViewCellStyle6
        Me.ItemsGrid.EnableHeadersVisualStyles = False
        Me.ItemsGrid.Location = New System.Drawing.Point(7, 111)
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
        Me.ItemsGrid.Size = New System.Drawing.Size(1135, 188)
        Me.ItemsGrid.TabIndex = 51
        Me.ItemsGrid.TabStop = False
        '
        'SerialNo
        '
        Me.SerialNoColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SerialNoColumn.DataPropertyName = "Id"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        Me.SerialNoColumn.DefaultCellStyle = DataGridViewCellStyle7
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
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle14.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.SessionColumn.DefaultCellStyle = DataGridViewCellStyle14
        Me.SessionColumn.FillWeight = 97.46193!
        Me.SessionColumn.HeaderText = "Item Name"
        Me.SessionColumn.Name = "Session"
        Me.SessionColumn.ReadOnly = True
        Me.SessionColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.SessionColumn.Width = 404
        '
        'Quantity
        '
        Me.QuantityColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.QuantityColumn.DataPropertyName = "UIQty"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.QuantityColumn.DefaultCellStyle = DataGridViewCellStyle8
        Me.QuantityColumn.HeaderText = "Quantity"
        Me.QuantityColumn.Name = "Quantity"
        Me.QuantityColumn.ReadOnly = True
        Me.QuantityColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.QuantityColumn.Width = 75
        '
        'UoM
        '
        Me.UoMColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.UoMColumn.DataPropertyName = "UIUoM"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.UoMColumn.DefaultCellStyle = DataGridViewCellStyle9
        Me.UoMColumn.HeaderText = "Unit"
        Me.UoMColumn.Name = "UoM"
        Me.UoMColumn.ReadOnly = True
        Me.UoMColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.UoMColumn.Width = 75
        '
        'PurchasePrice
        '
        Me.PurchasePriceColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.PurchasePriceColumn.DataPropertyName = "SalePrice"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.PurchasePriceColumn.DefaultCellStyle = DataGridViewCellStyle10
        Me.PurchasePriceColumn.HeaderText = "Price/Unit"
        Me.PurchasePriceColumn.Name = "PurchasePrice"
        Me.PurchasePriceColumn.ReadOnly = True
        Me.PurchasePriceColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.PurchasePriceColumn.Width = 141
        '
        'Discount
        '
        Me.DiscountColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DiscountColumn.DataPropertyName = "DiscountPercent"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DiscountColumn.DefaultCellStyle = DataGridViewCellStyle11
        Me.DiscountColumn.HeaderText = "Disc (%)"
        Me.DiscountColumn.Name = "Discount"
        Me.DiscountColumn.ReadOnly = True
        Me.DiscountColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DiscountColumn.Width = 75
        '
        'GSTRate
        '
        Me.GstRateColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.GstRateColumn.DataPropertyName = "IGSTRate"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.GstRateColumn.DefaultCellStyle = DataGridViewCellStyle12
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
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.CessColumn.DefaultCellStyle = DataGridViewCellStyle29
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
        Me.TotalPriceColumn.Width = 150
        '
        'dtpvalidtill
        '
        Me.ValidTillPicker.CustomFormat = "dd-MMMM-yyyy"
        Me.ValidTillPicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.ValidTillPicker.Location = New System.Drawing.Point(894, 29)
        Me.ValidTillPicker.Name = "dtpvalidtill"
        Me.ValidTillPicker.Size = New System.Drawing.Size(220, 23)
        Me.ValidTillPicker.TabIndex = 2
        '
        'Label2
        '
        Me.ClientLabel.AutoSize = True
        Me.ClientLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ClientLabel.ForeColor = System.Drawing.Color.Red
        Me.ClientLabel.Location = New System.Drawing.Point(488, 99)
        Me.ClientLabel.Name = "Label2"
        Me.ClientLabel.Size = New System.Drawing.Size(12, 15)
        Me.ClientLabel.TabIndex = 165
        Me.ClientLabel.Text = "*"
        '
        'cmbclient
        '
        Me.ClientComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ClientComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ClientComboBox.FormattingEnabled = True
        Me.ClientComboBox.Location = New System.Drawing.Point(894, 64)
        Me.ClientComboBox.MaxLength = 50
        Me.ClientComboBox.Name = "cmbclient"
        Me.ClientComboBox.Size = New System.Drawing.Size(220, 23)
        Me.ClientComboBox.TabIndex = 6
        '
        'txtclientgstin
        '
        Me.ClientGstinTextBox.Location = New System.Drawing.Point(894, 99)
        Me.ClientGstinTextBox.MaxLength = 15
        Me.ClientGstinTextBox.Name = "txtclientgstin"
        Me.ClientGstinTextBox.Size = New System.Drawing.Size(220, 23)
        Me.ClientGstinTextBox.TabIndex = 9
        '
        'Label26
        '
        Me.GstinLabel.AutoSize = True
        Me.GstinLabel.Location = New System.Drawing.Point(790, 102)
        Me.GstinLabel.Name = "Label26"
        Me.GstinLabel.Size = New System.Drawing.Size(94, 15)
        Me.GstinLabel.TabIndex = 150
        Me.GstinLabel.Text = "Customer GSTIN"
        '
        'cmbstate
        '
        Me.StateComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.StateComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.StateComboBox.FormattingEnabled = True
        Me.StateComboBox.Location = New System.Drawing.Point(507, 99)
        Me.StateComboBox.MaxLength = 50
        Me.StateComboBox.Name = "cmbstate"
        Me.StateComboBox.Size = New System.Drawing.Size(220, 23)
        Me.StateComboBox.TabIndex = 8
        '
        'Label23
        '
        Me.StateLabel.AutoSize = True
        Me.StateLabel.Location = New System.Drawing.Point(403, 102)
        Me.StateLabel.Name = "Label23"
        Me.StateLabel.Size = New System.Drawing.Size(88, 15)
        Me.StateLabel.TabIndex = 146
        Me.StateLabel.Text = "Place of Supply"
        '
        'rbclient
        '
        Me.ClientRadioButton.AutoSize = True
        Me.ClientRadioButton.Location = New System.Drawing.Point(198, 66)
        Me.ClientRadioButton.Name = "rbclient"
        Me.ClientRadioButton.Size = New System.Drawing.Size(99, 19)
        Me.ClientRadioButton.TabIndex = 4
        Me.ClientRadioButton.Text = "Customer A/c"
        Me.ClientRadioButton.UseVisualStyleBackColor = True
        '
        'rbguest
        '
        Me.GuestRadioButton.AutoSize = True
        Me.GuestRadioButton.Checked = True
        Me.GuestRadioButton.Location = New System.Drawing.Point(107, 66)
        Me.GuestRadioButton.Name = "rbguest"
        Me.GuestRadioButton.Size = New System.Drawing.Size(73, 19)
        Me.GuestRadioButton.TabIndex = 3
        Me.GuestRadioButton.TabStop = True
        Me.GuestRadioButton.Text = "Cash A/c"
        Me.GuestRadioButton.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.ContactLabel.AutoSize = True
        Me.ContactLabel.Location = New System.Drawing.Point(6, 67)
        Me.ContactLabel.Name = "Label6"
        Me.ContactLabel.Size = New System.Drawing.Size(38, 15)
        Me.ContactLabel.TabIndex = 158
        Me.ContactLabel.Text = "Bill To"
        '
        'txtmobile
        '
        Me.MobileTextBox.Location = New System.Drawing.Point(507, 64)
        Me.MobileTextBox.MaxLength = 10
        Me.MobileTextBox.Name = "txtmobile"
        Me.MobileTextBox.Size = New System.Drawing.Size(220, 23)
        Me.MobileTextBox.TabIndex = 5
        '
        'Label10
        '
        Me.AddressLabel.AutoSize = True
        Me.AddressLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AddressLabel.ForeColor = System.Drawing.Color.Red
        Me.AddressLabel.Location = New System.Drawing.Point(222, 17)
        Me.AddressLabel.Name = "Label10"
        Me.AddressLabel.Size = New System.Drawing.Size(12, 15)
        Me.AddressLabel.TabIndex = 131
        Me.AddressLabel.Text = "*"
        '
        'txtclient
        '
        Me.ClientTextBox.Location = New System.Drawing.Point(894, 64)
        Me.ClientTextBox.MaxLength = 50
        Me.ClientTextBox.Name = "txtclient"
        Me.ClientTextBox.Size = New System.Drawing.Size(220, 23)
        Me.ClientTextBox.TabIndex = 5
        Me.ClientTextBox.Visible = False
        '
        'lblclientnamemandatory
        '
        Me.ClientNameMandatoryLabel.AutoSize = True
        Me.ClientNameMandatoryLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ClientNameMandatoryLabel.ForeColor = System.Drawing.Color.Red
        Me.ClientNameMandatoryLabel.Location = New System.Drawing.Point(846, 64)
        Me.ClientNameMandatoryLabel.Name = "lblclientnamemandatory"
        Me.ClientNameMandatoryLabel.Size = New System.Drawing.Size(12, 15)
        Me.ClientNameMandatoryLabel.TabIndex = 154
        Me.ClientNameMandatoryLabel.Text = "*"
        '
        'lblclientname
        '
        Me.ClientNameLabel.AutoSize = True
        Me.ClientNameLabel.Location = New System.Drawing.Point(790, 67)
        Me.ClientNameLabel.Name = "lblclientname"
        Me.ClientNameLabel.Size = New System.Drawing.Size(59, 15)
        Me.ClientNameLabel.TabIndex = 153
        Me.ClientNameLabel.Text = "Customer"
        '
        'Label21
        '
        Me.DocumentLabel.AutoSize = True
        Me.DocumentLabel.Location = New System.Drawing.Point(403, 32)
        Me.DocumentLabel.Name = "Label21"
        Me.DocumentLabel.Size = New System.Drawing.Size(31, 15)
        Me.DocumentLabel.TabIndex = 144
        Me.DocumentLabel.Text = "Date"
        '
        'Label11
        '
        Me.DocRefLabel.AutoSize = True
        Me.DocRefLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DocRefLabel.ForeColor = System.Drawing.Color.Red
        Me.DocRefLabel.Location = New System.Drawing.Point(501, 18)
        Me.DocRefLabel.Name = "Label11"
        Me.DocRefLabel.Size = New System.Drawing.Size(12, 15)
        Me.DocRefLabel.TabIndex = 132
        Me.DocRefLabel.Text = "*"
        '
        'cmbref
        '
        Me.DocRefComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.DocRefComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.DocRefComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.DocRefComboBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.DocRefComboBox.FormattingEnabled = True
        Me.DocRefComboBox.Items.AddRange(New Object() {"P.O. No.", "Enquiry No.", "Reference No."})
        Me.DocRefComboBox.Location = New System.Drawing.Point(124, 515)
        Me.DocRefComboBox.MaxLength = 50
        Me.DocRefComboBox.Name = "cmbref"
        Me.DocRefComboBox.Size = New System.Drawing.Size(79, 23)
        Me.DocRefComboBox.TabIndex = 24
        Me.DocRefComboBox.Visible = False
        '
        'chkref
        '
        Me.DocRefCheckBox.AutoSize = True
        Me.DocRefCheckBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.DocRefCheckBox.Location = New System.Drawing.Point(12, 518)
        Me.DocRefCheckBox.Name = "chkref"
        Me.DocRefCheckBox.Size = New System.Drawing.Size(100, 19)
        Me.DocRefCheckBox.TabIndex = 23
        Me.DocRefCheckBox.Text = "Add reference"
        Me.DocRefCheckBox.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        Me.LayoutPanel.AutoSize = True
        Me.LayoutPanel.ColumnCount = 1
        Me.LayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.LayoutPanel.Controls.Add(Me.ItemsSummaryGrid, 0, 0)
        Me.LayoutPanel.Location = New System.Drawing.Point(882, 455)
        Me.LayoutPanel.Name = "TableLayoutPanel1"
        Me.LayoutPanel.RowCount = 2
        Me.LayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.LayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.LayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.LayoutPanel.Size = New System.Drawing.Size(280, 163)
        Me.LayoutPanel.TabIndex = 251
        '
        'DataGridView2
        '
        Me.ItemsSummaryGrid.AllowUserToAddRows = False
        Me.ItemsSummaryGrid.AllowUserToDeleteRows = False
        Me.ItemsSummaryGrid.AllowUserToResizeColumns = False
        Me.ItemsSummaryGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle15.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ItemsSummaryGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle15
        Me.ItemsSummaryGrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.ItemsSummaryGrid.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.ItemsSummaryGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ItemsSummaryGrid.CausesValidation = False
        Me.ItemsSummaryGrid.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.ItemsSummaryGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle16.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle16.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle16.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle16.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle16.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ItemsSummaryGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle16
        Me.ItemsSummaryGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ItemsSummaryGrid.ColumnHeadersVisible = False
        Me.ItemsSummaryGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ItemColumn, Me.AmountColumn})
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle31.BackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle31.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle31.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle31.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle31.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle31.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ItemsSummaryGrid.DefaultCellStyle = DataGridViewCellStyle31
        Me.ItemsSummaryGrid.EnableHeadersVisualStyles = False
        Me.ItemsSummaryGrid.Location = New System.Drawing.Point(3, 3)
        Me.ItemsSummaryGrid.MultiSelect = False
        Me.ItemsSummaryGrid.Name = "DataGridView2"
        Me.ItemsSummaryGrid.ReadOnly = True
        Me.ItemsSummaryGrid.RowHeadersVisible = False
        Me.ItemsSummaryGrid.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.ItemsSummaryGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.ItemsSummaryGrid.ShowCellErrors = False
        Me.ItemsSummaryGrid.ShowCellToolTips = False
        Me.ItemsSummaryGrid.ShowEditingIcon = False
        Me.ItemsSummaryGrid.ShowRowErrors = False
        Me.ItemsSummaryGrid.Size = New System.Drawing.Size(274, 155)
        Me.ItemsSummaryGrid.TabIndex = 185
        Me.ItemsSummaryGrid.TabStop = False
        '
        'DataGridViewTextBoxColumn1
        '
        Me.ItemColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ItemColumn.DataPropertyName = "Text"
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.ItemColumn.DefaultCellStyle = DataGridViewCellStyle17
        Me.ItemColumn.FillWeight = 2.538071!
        Me.ItemColumn.HeaderText = "Text"
        Me.ItemColumn.Name = "DataGridViewTextBoxColumn1"
        Me.ItemColumn.ReadOnly = True
        Me.ItemColumn.Width = 120
        '
        'Amount
        '
        Me.AmountColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.AmountColumn.DataPropertyName = "Amount"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.Format = "c"
        DataGridViewCellStyle3.Padding = New System.Windows.Forms.Padding(0, 0, 15, 0)
        Me.AmountColumn.DefaultCellStyle = DataGridViewCellStyle3
        Me.AmountColumn.HeaderText = "Amount"
        Me.AmountColumn.Name = "Amount"
        Me.AmountColumn.ReadOnly = True
        Me.AmountColumn.Width = 150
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
        Me.PrintButton.TabIndex = 30
        Me.PrintButton.Text = "Save and Print"
        Me.PrintButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTipHelper.SetToolTip(Me.PrintButton, "Ctrl + P")
        Me.PrintButton.UseVisualStyleBackColor = False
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
        Me.SaveButton.TabIndex = 31
        Me.SaveButton.Text = "     Save"
        Me.SaveButton.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SaveButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTipHelper.SetToolTip(Me.SaveButton, "Ctrl + S")
        Me.SaveButton.UseVisualStyleBackColor = False
        '
        'cmbuom
        '
        Me.UomComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.UomComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.UomComboBox.FormattingEnabled = True
        Me.UomComboBox.Location = New System.Drawing.Point(392, 37)
        Me.UomComboBox.MaxLength = 10
        Me.UomComboBox.Name = "cmbuom"
        Me.UomComboBox.Size = New System.Drawing.Size(80, 23)
        Me.UomComboBox.TabIndex = 12
        '
        'lbldescription
        '
        Me.DescriptionLabel.AutoSize = True
        Me.DescriptionLabel.BackColor = System.Drawing.Color.White
        Me.DescriptionLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.DescriptionLabel.ForeColor = System.Drawing.Color.Gray
        Me.DescriptionLabel.Location = New System.Drawing.Point(170, 70)
        Me.DescriptionLabel.Name = "lbldescription"
        Me.DescriptionLabel.Size = New System.Drawing.Size(91, 13)
        Me.DescriptionLabel.TabIndex = 192
        Me.DescriptionLabel.Text = "Item Description"
        '
        'txtproddesc
        '
        Me.ProductDescriptionTextBox.AcceptsReturn = True
        Me.ProductDescriptionTextBox.Location = New System.Drawing.Point(168, 66)
        Me.ProductDescriptionTextBox.MaxLength = 1000
        Me.ProductDescriptionTextBox.Multiline = True
        Me.ProductDescriptionTextBox.Name = "txtproddesc"
        Me.ProductDescriptionTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.ProductDescriptionTextBox.Size = New System.Drawing.Size(933, 36)
        Me.ProductDescriptionTextBox.TabIndex = 19
        '
        'txttotalprice
        '
        Me.TotalPriceTextBox.Location = New System.Drawing.Point(1026, 37)
        Me.TotalPriceTextBox.MaxLength = 10
        Me.TotalPriceTextBox.Name = "txttotalprice"
        Me.TotalPriceTextBox.ReadOnly = True
        Me.TotalPriceTextBox.Size = New System.Drawing.Size(75, 23)
        Me.TotalPriceTextBox.TabIndex = 16
        Me.TotalPriceTextBox.TabStop = False
        '
        'Label14
        '
        Me.TotalPriceLabel.AutoSize = True
        Me.TotalPriceLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.TotalPriceLabel.Location = New System.Drawing.Point(995, 21)
        Me.TotalPriceLabel.Name = "Label14"
        Me.TotalPriceLabel.Size = New System.Drawing.Size(48, 13)
        Me.TotalPriceLabel.TabIndex = 49
        Me.TotalPriceLabel.Text = "Amount"
        '
        'txtsaleprice
        '
        Me.SalePriceTextBox.Location = New System.Drawing.Point(579, 37)
        Me.SalePriceTextBox.MaxLength = 10
        Me.SalePriceTextBox.Name = "txtsaleprice"
        Me.SalePriceTextBox.Size = New System.Drawing.Size(75, 23)
        Me.SalePriceTextBox.TabIndex = 14
        '
        'Label17
        '
        Me.SalePriceLabel.AutoSize = True
        Me.SalePriceLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.SalePriceLabel.Location = New System.Drawing.Point(545, 20)
        Me.SalePriceLabel.Name = "Label17"
        Me.SalePriceLabel.Size = New System.Drawing.Size(55, 13)
        Me.SalePriceLabel.TabIndex = 47
        Me.SalePriceLabel.Text = "Sale Price"
        '
        'Label22
        '
        Me.UnitLabel.AutoSize = True
        Me.UnitLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.UnitLabel.Location = New System.Drawing.Point(165, 21)
        Me.UnitLabel.Name = "Label22"
        Me.UnitLabel.Size = New System.Drawing.Size(61, 13)
        Me.UnitLabel.TabIndex = 10
        Me.UnitLabel.Text = "Item Name"
        '
        'txtqty
        '
        Me.QuantityTextBox.Location = New System.Drawing.Point(479, 37)
        Me.QuantityTextBox.MaxLength = 10
        Me.QuantityTextBox.Name = "txtqty"
        Me.QuantityTextBox.Size = New System.Drawing.Size(60, 23)
        Me.QuantityTextBox.TabIndex = 13
        '
        'Label24
        '
        Me.DiscountLabel.AutoSize = True
        Me.DiscountLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.DiscountLabel.Location = New System.Drawing.Point(477, 21)
        Me.DiscountLabel.Name = "Label24"
        Me.DiscountLabel.Size = New System.Drawing.Size(27, 13)
        Me.DiscountLabel.TabIndex = 12
        Me.DiscountLabel.Text = "Qty."
        '
        'Label29
        '
        Me.GroupCaptionLabel.AutoSize = True
        Me.GroupCaptionLabel.Location = New System.Drawing.Point(790, 32)
        Me.GroupCaptionLabel.Name = "Label29"
        Me.GroupCaptionLabel.Size = New System.Drawing.Size(60, 15)
        Me.GroupCaptionLabel.TabIndex = 168
        Me.GroupCaptionLabel.Text = "Valid Until"
        '
        'GroupBox1
        '
        Me.ItemGroupBox.Controls.Add(Me.UoMErrorIcon)
        Me.ItemGroupBox.Controls.Add(Me.AreaCalculatorLink)
        Me.ItemGroupBox.Controls.Add(Me.AddItemButton)
        Me.ItemGroupBox.Controls.Add(Me.SearchItemButton)
        Me.ItemGroupBox.Controls.Add(Me.CaptionLabel)
        Me.ItemGroupBox.Controls.Add(Me.SignLabel)
        Me.ItemGroupBox.Controls.Add(Me.MrpTextBox)
        Me.ItemGroupBox.Controls.Add(Me.ItemLabel)
        Me.ItemGroupBox.Controls.Add(Me.TransactionsGrid)
        Me.ItemGroupBox.Controls.Add(Me.ItemTaxComboBox)
        Me.ItemGroupBox.Controls.Add(Me.TaxCaptionLabel)
        Me.ItemGroupBox.Controls.Add(Me.ItemsListBox)
        Me.ItemGroupBox.Controls.Add(Me.ItemTextBox)
        Me.ItemGroupBox.Controls.Add(Me.BarcodeLabel)
        Me.ItemGroupBox.Controls.Add(Me.CessComboBox)
        Me.ItemGroupBox.Controls.Add(Me.CessLabel)
        Me.ItemGroupBox.Controls.Add(Me.DiscountCalcButton)
        Me.ItemGroupBox.Controls.Add(Me.SalePriceCalcButton)
        Me.ItemGroupBox.Controls.Add(Me.PriceInfoLabel)
        Me.ItemGroupBox.Controls.Add(Me.CodeTextBox)
        Me.ItemGroupBox.Controls.Add(Me.TaggingTextLabel)
        Me.ItemGroupBox.Controls.Add(Me.UomComboBox)
        Me.ItemGroupBox.Controls.Add(Me.CodeRadioButton)
        Me.ItemGroupBox.Controls.Add(Me.DescriptionLabel)
        Me.ItemGroupBox.Controls.Add(Me.ProductDescriptionTextBox)
        Me.ItemGroupBox.Controls.Add(Me.TaggingIcon)
        Me.ItemGroupBox.Controls.Add(Me.TaggingRadioButton)
        Me.ItemGroupBox.Controls.Add(Me.ErrorSalePriceIcon)
        Me.ItemGroupBox.Controls.Add(Me.ErrorQuantityIcon)
        Me.ItemGroupBox.Controls.Add(Me.ErrorProductIcon)
        Me.ItemGroupBox.Controls.Add(Me.SignatureLabelOne)
        Me.ItemGroupBox.Controls.Add(Me.ProductCodeLabel)
        Me.ItemGroupBox.Controls.Add(Me.SignatureLabelTwo)
        Me.ItemGroupBox.Controls.Add(Me.ProductDiscountTextBox)
        Me.ItemGroupBox.Controls.Add(Me.DiscountPercentLabel)
        Me.ItemGroupBox.Controls.Add(Me.NoteLabel)
        Me.ItemGroupBox.Controls.Add(Me.TotalLabel)
        Me.ItemGroupBox.Controls.Add(Me.AddressLabel)
        Me.ItemGroupBox.Controls.Add(Me.AddButton)
        Me.ItemGroupBox.Controls.Add(Me.DocRefLabel)
        Me.ItemGroupBox.Controls.Add(Me.ItemsGrid)
        Me.ItemGroupBox.Controls.Add(Me.TotalPriceTextBox)
        Me.ItemGroupBox.Controls.Add(Me.TotalPriceLabel)
        Me.ItemGroupBox.Controls.Add(Me.SalePriceTextBox)
        Me.ItemGroupBox.Controls.Add(Me.SalePriceLabel)
        Me.ItemGroupBox.Controls.Add(Me.UnitLabel)
        Me.ItemGroupBox.Controls.Add(Me.QuantityTextBox)
        Me.ItemGroupBox.Controls.Add(Me.DiscountLabel)
        Me.ItemGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ItemGroupBox.Location = New System.Drawing.Point(12, 149)
        Me.ItemGroupBox.Name = "GroupBox1"
        Me.ItemGroupBox.Size = New System.Drawing.Size(1150, 305)
        Me.ItemGroupBox.TabIndex = 240
        Me.ItemGroupBox.TabStop = False
        Me.ItemGroupBox.Text = "Particulars"
        '
        'ErrorUoM
        '
        Me.UoMErrorIcon.Image = ImageResources.IconError16
        Me.UoMErrorIcon.Location = New System.Drawing.Point(425, 20)
        Me.UoMErrorIcon.Name = "ErrorUoM"
        Me.UoMErrorIcon.Size = New System.Drawing.Size(16, 16)
        Me.UoMErrorIcon.TabIndex = 322
        Me.UoMErrorIcon.TabStop = False
        Me.UoMErrorIcon.Visible = False
        '
        'LinkAreaCalculator
        '
        Me.AreaCalculatorLink.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.AreaCalculatorLink.Location = New System.Drawing.Point(440, 17)
        Me.AreaCalculatorLink.Name = "LinkAreaCalculator"
        Me.AreaCalculatorLink.Size = New System.Drawing.Size(35, 20)
        Me.AreaCalculatorLink.TabIndex = 335
        Me.AreaCalculatorLink.TabStop = True
        Me.AreaCalculatorLink.Text = "Area"
        Me.AreaCalculatorLink.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.AreaCalculatorLink.Visible = False
        '
        'btnitemadd
        '
        Me.AddItemButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.AddItemButton.Image = ImageResources.IconAddNewBlue18
        Me.AddItemButton.Location = New System.Drawing.Point(340, 18)
        Me.AddItemButton.Name = "btnitemadd"
        Me.AddItemButton.Size = New System.Drawing.Size(19, 18)
        Me.AddItemButton.TabIndex = 333
        Me.AddItemButton.TabStop = False
        Me.ToolTipHelper.SetToolTip(Me.AddItemButton, "Add new item (F2)")
        '
        'btnitemsearch
        '
        Me.SearchItemButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SearchItemButton.Image = ImageResources.IconWebSearchBlue18
        Me.SearchItemButton.Location = New System.Drawing.Point(367, 18)
        Me.SearchItemButton.Name = "btnitemsearch"
        Me.SearchItemButton.Size = New System.Drawing.Size(19, 18)
        Me.SearchItemButton.TabIndex = 332
        Me.SearchItemButton.TabStop = False
        Me.ToolTipHelper.SetToolTip(Me.SearchItemButton, "Item search (F1)")
        '
        'Label4
        '
        Me.CaptionLabel.AutoSize = True
        Me.CaptionLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CaptionLabel.ForeColor = System.Drawing.Color.Red
        Me.CaptionLabel.Location = New System.Drawing.Point(416, 17)
        Me.CaptionLabel.Name = "Label4"
        Me.CaptionLabel.Size = New System.Drawing.Size(12, 15)
        Me.CaptionLabel.TabIndex = 323
        Me.CaptionLabel.Text = "*"
        '
        'lblsign3
        '
        Me.SignLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.SignLabel.ForeColor = System.Drawing.Color.White
        Me.SignLabel.Location = New System.Drawing.Point(660, 37)
        Me.SignLabel.Name = "lblsign3"
        Me.SignLabel.Size = New System.Drawing.Size(30, 23)
        Me.SignLabel.TabIndex = 321
        Me.SignLabel.Text = "Rs."
        Me.SignLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtmrp
        '
        Me.MrpTextBox.Location = New System.Drawing.Point(689, 37)
        Me.MrpTextBox.MaxLength = 10
        Me.MrpTextBox.Name = "txtmrp"
        Me.MrpTextBox.Size = New System.Drawing.Size(75, 23)
        Me.MrpTextBox.TabIndex = 15
        '
        'Label7
        '
        Me.ItemLabel.AutoSize = True
        Me.ItemLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.ItemLabel.Location = New System.Drawing.Point(658, 21)
        Me.ItemLabel.Name = "Label7"
        Me.ItemLabel.Size = New System.Drawing.Size(39, 13)
        Me.ItemLabel.TabIndex = 320
        Me.ItemLabel.Text = "M.R.P."
        '
        'DataGridViewTransactions
        '
        Me.TransactionsGrid.AllowUserToAddRows = False
        Me.TransactionsGrid.AllowUserToDeleteRows = False
        Me.TransactionsGrid.AllowUserToResizeColumns = False
        Me.TransactionsGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle18.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TransactionsGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle18
        Me.TransactionsGrid.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TransactionsGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TransactionsGrid.CausesValidation = False
        Me.TransactionsGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle19.BackColor = System.Drawing.Color.Silver
        DataGridViewCellStyle19.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle19.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle19.Padding = New System.Windows.Forms.Padding(0, 2, 0, 2)
        DataGridViewCellStyle19.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle19.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle19.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.TransactionsGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle19
        Me.TransactionsGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.TransactionsGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.PurchaseDateColumn, Me.ExtraColumnThree, Me.ExtraColumnFour, Me.LastUnitColumn, Me.ExtraColumnSix})
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle21.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle21.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle21.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle21.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle21.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle21.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.TransactionsGrid.DefaultCellStyle = DataGridViewCellStyle21
        Me.TransactionsGrid.Enabled = False
        Me.TransactionsGrid.EnableHeadersVisualStyles = False
        Me.TransactionsGrid.Location = New System.Drawing.Point(550, 61)
        Me.TransactionsGrid.MultiSelect = False
        Me.TransactionsGrid.Name = "DataGridViewTransactions"
        Me.TransactionsGrid.ReadOnly = True
        Me.TransactionsGrid.RowHeadersVisible = False
        Me.TransactionsGrid.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.TransactionsGrid.ShowCellErrors = False
        Me.TransactionsGrid.ShowCellToolTips = False
        Me.TransactionsGrid.ShowEditingIcon = False
        Me.TransactionsGrid.ShowRowErrors = False
        Me.TransactionsGrid.Size = New System.Drawing.Size(551, 23)
        Me.TransactionsGrid.TabIndex = 312
        Me.TransactionsGrid.TabStop = False
        Me.TransactionsGrid.Visible = False
        '
        'PurchaseDate
        '
        Me.PurchaseDateColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.PurchaseDateColumn.DataPropertyName = "TranDate"
        DataGridViewCellStyle22.Format = "dd-MMM-yy"
        Me.PurchaseDateColumn.DefaultCellStyle = DataGridViewCellStyle22
        Me.PurchaseDateColumn.HeaderText = "Date"
        Me.PurchaseDateColumn.Name = "PurchaseDate"
        Me.PurchaseDateColumn.ReadOnly = True
        Me.PurchaseDateColumn.Width = 65
        '
        'DataGridViewTextBoxColumn3
        '
        Me.ExtraColumnThree.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ExtraColumnThree.DataPropertyName = "ClientName"
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle23.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ExtraColumnThree.DefaultCellStyle = DataGridViewCellStyle23
        Me.ExtraColumnThree.FillWeight = 97.46193!
        Me.ExtraColumnThree.HeaderText = "Customer"
        Me.ExtraColumnThree.Name = "DataGridViewTextBoxColumn3"
        Me.ExtraColumnThree.ReadOnly = True
        Me.ExtraColumnThree.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ExtraColumnThree.Width = 284
        '
        'DataGridViewTextBoxColumn4
        '
        Me.ExtraColumnFour.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ExtraColumnFour.DataPropertyName = "Qty"
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ExtraColumnFour.DefaultCellStyle = DataGridViewCellStyle24
        Me.ExtraColumnFour.HeaderText = "Qty."
        Me.ExtraColumnFour.Name = "DataGridViewTextBoxColumn4"
        Me.ExtraColumnFour.ReadOnly = True
        Me.ExtraColumnFour.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ExtraColumnFour.Width = 60
        '
        'LastUnit
        '
        Me.LastUnitColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.LastUnitColumn.DataPropertyName = "Unit"
        Me.LastUnitColumn.HeaderText = "UoM"
        Me.LastUnitColumn.Name = "LastUnit"
        Me.LastUnitColumn.ReadOnly = True
        Me.LastUnitColumn.Width = 60
        '
        'DataGridViewTextBoxColumn6
        '
        Me.ExtraColumnSix.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ExtraColumnSix.DataPropertyName = "SalePrice"
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle25.NullValue = Nothing
        Me.ExtraColumnSix.DefaultCellStyle = DataGridViewCellStyle25
        Me.ExtraColumnSix.HeaderText = "Price"
        Me.ExtraColumnSix.Name = "DataGridViewTextBoxColumn6"
        Me.ExtraColumnSix.ReadOnly = True
        Me.ExtraColumnSix.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ExtraColumnSix.Width = 80
        '
        'cmbitemtax
        '
        Me.ItemTaxComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ItemTaxComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ItemTaxComboBox.FormattingEnabled = True
        Me.ItemTaxComboBox.Location = New System.Drawing.Point(860, 37)
        Me.ItemTaxComboBox.MaxLength = 10
        Me.ItemTaxComboBox.Name = "cmbitemtax"
        Me.ItemTaxComboBox.Size = New System.Drawing.Size(60, 23)
        Me.ItemTaxComboBox.TabIndex = 17
        '
        'Label31
        '
        Me.TaxCaptionLabel.AutoSize = True
        Me.TaxCaptionLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.TaxCaptionLabel.Location = New System.Drawing.Point(857, 21)
        Me.TaxCaptionLabel.Name = "Label31"
        Me.TaxCaptionLabel.Size = New System.Drawing.Size(41, 13)
        Me.TaxCaptionLabel.TabIndex = 281
        Me.TaxCaptionLabel.Text = "Tax (%)"
        '
        'listitems
        '
        Me.ItemsListBox.CausesValidation = False
        Me.ItemsListBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ItemsListBox.ItemHeight = 15
        Me.ItemsListBox.Location = New System.Drawing.Point(168, 61)
        Me.ItemsListBox.Name = "listitems"
        Me.ItemsListBox.Size = New System.Drawing.Size(304, 199)
        Me.ItemsListBox.TabIndex = 277
        Me.ItemsListBox.TabStop = False
        Me.ItemsListBox.UseTabStops = False
        Me.ItemsListBox.Visible = False
        '
        'txtitem
        '
        Me.ItemTextBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ItemTextBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.ItemTextBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ItemTextBox.Location = New System.Drawing.Point(168, 37)
        Me.ItemTextBox.MaxLength = 50
        Me.ItemTextBox.Name = "txtitem"
        Me.ItemTextBox.Size = New System.Drawing.Size(218, 23)
        Me.ItemTextBox.TabIndex = 11
        '
        'lblbarcode
        '
        Me.BarcodeLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.BarcodeLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BarcodeLabel.ForeColor = System.Drawing.Color.White
        Me.BarcodeLabel.Location = New System.Drawing.Point(7, 37)
        Me.BarcodeLabel.Name = "lblbarcode"
        Me.BarcodeLabel.Size = New System.Drawing.Size(30, 23)
        Me.BarcodeLabel.TabIndex = 226
        Me.BarcodeLabel.Text = "IIIIII"
        Me.BarcodeLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmbcess
        '
        Me.CessComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.CessComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CessComboBox.FormattingEnabled = True
        Me.CessComboBox.Location = New System.Drawing.Point(926, 37)
        Me.CessComboBox.MaxLength = 10
        Me.CessComboBox.Name = "cmbcess"
        Me.CessComboBox.Size = New System.Drawing.Size(60, 23)
        Me.CessComboBox.TabIndex = 18
        '
        'Label38
        '
        Me.CessLabel.AutoSize = True
        Me.CessLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.CessLabel.Location = New System.Drawing.Point(924, 21)
        Me.CessLabel.Name = "Label38"
        Me.CessLabel.Size = New System.Drawing.Size(48, 13)
        Me.CessLabel.TabIndex = 225
        Me.CessLabel.Text = "Cess (%)"
        '
        'btndiscountcal
        '
        Me.DiscountCalcButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.DiscountCalcButton.Image = ImageResources.IconCalculatorBlue18
        Me.DiscountCalcButton.Location = New System.Drawing.Point(836, 18)
        Me.DiscountCalcButton.Name = "btndiscountcal"
        Me.DiscountCalcButton.Size = New System.Drawing.Size(18, 18)
        Me.DiscountCalcButton.TabIndex = 223
        Me.DiscountCalcButton.TabStop = False
        '
        'btnsalepricecal
        '
        Me.SalePriceCalcButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SalePriceCalcButton.Image = ImageResources.IconCalculatorBlue18
        Me.SalePriceCalcButton.Location = New System.Drawing.Point(636, 18)
        Me.SalePriceCalcButton.Name = "btnsalepricecal"
        Me.SalePriceCalcButton.Size = New System.Drawing.Size(18, 18)
        Me.SalePriceCalcButton.TabIndex = 222
        Me.SalePriceCalcButton.TabStop = False
        '
        'lblpriceinfo
        '
        Me.PriceInfoLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PriceInfoLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.PriceInfoLabel.Location = New System.Drawing.Point(562, -3)
        Me.PriceInfoLabel.Name = "lblpriceinfo"
        Me.PriceInfoLabel.Size = New System.Drawing.Size(502, 20)
        Me.PriceInfoLabel.TabIndex = 197
        Me.PriceInfoLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.PriceInfoLabel.Visible = False
        '
        'txtcode
        '
        Me.CodeTextBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CodeTextBox.Location = New System.Drawing.Point(35, 37)
        Me.CodeTextBox.MaxLength = 20
        Me.CodeTextBox.Name = "txtcode"
        Me.CodeTextBox.Size = New System.Drawing.Size(119, 23)
        Me.CodeTextBox.TabIndex = 10
        '
        'lbltaggingtext
        '
        Me.TaggingTextLabel.AutoSize = True
        Me.TaggingTextLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.TaggingTextLabel.Location = New System.Drawing.Point(5, 21)
        Me.TaggingTextLabel.Name = "lbltaggingtext"
        Me.TaggingTextLabel.Size = New System.Drawing.Size(107, 13)
        Me.TaggingTextLabel.TabIndex = 163
        Me.TaggingTextLabel.Text = "Serial No. / Barcode"
        '
        'rbcode
        '
        Me.CodeRadioButton.AutoSize = True
        Me.CodeRadioButton.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.CodeRadioButton.Location = New System.Drawing.Point(81, 67)
        Me.CodeRadioButton.Name = "rbcode"
        Me.CodeRadioButton.Size = New System.Drawing.Size(77, 17)
        Me.CodeRadioButton.TabIndex = 9
        Me.CodeRadioButton.Text = "Item Code"
        Me.CodeRadioButton.UseVisualStyleBackColor = True
        '
        'PictureBox7
        '
        Me.TaggingIcon.Image = ImageResources.IconError16
        Me.TaggingIcon.Location = New System.Drawing.Point(1085, 20)
        Me.TaggingIcon.Name = "PictureBox7"
        Me.TaggingIcon.Size = New System.Drawing.Size(16, 16)
        Me.TaggingIcon.TabIndex = 190
        Me.TaggingIcon.TabStop = False
        Me.TaggingIcon.Visible = False
        '
        'rbtagging
        '
        Me.TaggingRadioButton.AutoSize = True
        Me.TaggingRadioButton.Checked = True
        Me.TaggingRadioButton.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.TaggingRadioButton.Location = New System.Drawing.Point(8, 67)
        Me.TaggingRadioButton.Name = "rbtagging"
        Me.TaggingRadioButton.Size = New System.Drawing.Size(68, 17)
        Me.TaggingRadioButton.TabIndex = 8
        Me.TaggingRadioButton.TabStop = True
        Me.TaggingRadioButton.Text = "Item Tag"
        Me.TaggingRadioButton.UseVisualStyleBackColor = True
        '
        'ErrorSalePrice
        '
        Me.ErrorSalePriceIcon.Image = ImageResources.IconError16
        Me.ErrorSalePriceIcon.Location = New System.Drawing.Point(614, 20)
        Me.ErrorSalePriceIcon.Name = "ErrorSalePrice"
        Me.ErrorSalePriceIcon.Size = New System.Drawing.Size(16, 16)
        Me.ErrorSalePriceIcon.TabIndex = 189
        Me.ErrorSalePriceIcon.TabStop = False
        Me.ErrorSalePriceIcon.Visible = False
        '
        'ErrorQty
        '
        Me.ErrorQuantityIcon.Image = ImageResources.IconError16
        Me.ErrorQuantityIcon.Location = New System.Drawing.Point(523, 20)
        Me.ErrorQuantityIcon.Name = "ErrorQty"
        Me.ErrorQuantityIcon.Size = New System.Drawing.Size(16, 16)
        Me.ErrorQuantityIcon.TabIndex = 188
        Me.ErrorQuantityIcon.TabStop = False
        Me.ErrorQuantityIcon.Visible = False
        '
        'ErrorProduct
        '
        Me.ErrorProductIcon.Image = ImageResources.IconError16
        Me.ErrorProductIcon.Location = New System.Drawing.Point(236, 20)
        Me.ErrorProductIcon.Name = "ErrorProduct"
        Me.ErrorProductIcon.Size = New System.Drawing.Size(16, 16)
        Me.ErrorProductIcon.TabIndex = 166
        Me.ErrorProductIcon.TabStop = False
        Me.ErrorProductIcon.Visible = False
        '
        'lblsign1
        '
        Me.SignatureLabelOne.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.SignatureLabelOne.ForeColor = System.Drawing.Color.White
        Me.SignatureLabelOne.Location = New System.Drawing.Point(550, 37)
        Me.SignatureLabelOne.Name = "lblsign1"
        Me.SignatureLabelOne.Size = New System.Drawing.Size(30, 23)
        Me.SignatureLabelOne.TabIndex = 186
        Me.SignatureLabelOne.Text = "Rs."
        Me.SignatureLabelOne.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label18
        '
        Me.ProductCodeLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.ProductCodeLabel.ForeColor = System.Drawing.Color.White
        Me.ProductCodeLabel.Location = New System.Drawing.Point(824, 37)
        Me.ProductCodeLabel.Name = "Label18"
        Me.ProductCodeLabel.Size = New System.Drawing.Size(30, 23)
        Me.ProductCodeLabel.TabIndex = 185
        Me.ProductCodeLabel.Text = "%"
        Me.ProductCodeLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblsign2
        '
        Me.SignatureLabelTwo.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.SignatureLabelTwo.ForeColor = System.Drawing.Color.White
        Me.SignatureLabelTwo.Location = New System.Drawing.Point(997, 37)
        Me.SignatureLabelTwo.Name = "lblsign2"
        Me.SignatureLabelTwo.Size = New System.Drawing.Size(30, 23)
        Me.SignatureLabelTwo.TabIndex = 184
        Me.SignatureLabelTwo.Text = "Rs."
        Me.SignatureLabelTwo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtproddisc
        '
        Me.ProductDiscountTextBox.Location = New System.Drawing.Point(775, 37)
        Me.ProductDiscountTextBox.MaxLength = 5
        Me.ProductDiscountTextBox.Name = "txtproddisc"
        Me.ProductDiscountTextBox.Size = New System.Drawing.Size(50, 23)
        Me.ProductDiscountTextBox.TabIndex = 16
        '
        'Label32
        '
        Me.DiscountPercentLabel.AutoSize = True
        Me.DiscountPercentLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.DiscountPercentLabel.Location = New System.Drawing.Point(772, 21)
        Me.DiscountPercentLabel.Name = "Label32"
        Me.DiscountPercentLabel.Size = New System.Drawing.Size(49, 13)
        Me.DiscountPercentLabel.TabIndex = 164
        Me.DiscountPercentLabel.Text = "Disc. (%)"
        '
        'Label9
        '
        Me.NoteLabel.AutoSize = True
        Me.NoteLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.NoteLabel.Location = New System.Drawing.Point(390, 21)
        Me.NoteLabel.Name = "Label9"
        Me.NoteLabel.Size = New System.Drawing.Size(29, 13)
        Me.NoteLabel.TabIndex = 139
        Me.NoteLabel.Text = "Unit"
        '
        'Label12
        '
        Me.TotalLabel.AutoSize = True
        Me.TotalLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TotalLabel.ForeColor = System.Drawing.Color.Red
        Me.TotalLabel.Location = New System.Drawing.Point(599, 16)
        Me.TotalLabel.Name = "Label12"
        Me.TotalLabel.Size = New System.Drawing.Size(12, 15)
        Me.TotalLabel.TabIndex = 133
        Me.TotalLabel.Text = "*"
        '
        'btnadd
        '
        Me.AddButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.AddButton.FlatAppearance.BorderSize = 0
        Me.AddButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.AddButton.Image = ImageResources.IconAddNew35
        Me.AddButton.Location = New System.Drawing.Point(1107, 46)
        Me.AddButton.Name = "btnadd"
        Me.AddButton.Size = New System.Drawing.Size(35, 35)
        Me.AddButton.TabIndex = 20
        Me.AddButton.UseVisualStyleBackColor = True
        '
        'cmbtype
        '
        Me.TypeComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.TypeComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.TypeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TypeComboBox.FormattingEnabled = True
        Me.TypeComboBox.Items.AddRange(New Object() {"Non GST", "GST", "Bill of Supply"})
        Me.TypeComboBox.Location = New System.Drawing.Point(107, 29)
        Me.TypeComboBox.Name = "cmbtype"
        Me.TypeComboBox.Size = New System.Drawing.Size(220, 23)
        Me.TypeComboBox.TabIndex = 0
        '
        'GroupBox4
        '
        Me.DetailsGroupBox.Controls.Add(Me.RemarksTextBox)
        Me.DetailsGroupBox.Location = New System.Drawing.Point(601, 542)
        Me.DetailsGroupBox.Name = "GroupBox4"
        Me.DetailsGroupBox.Size = New System.Drawing.Size(270, 76)
        Me.DetailsGroupBox.TabIndex = 30
        Me.DetailsGroupBox.TabStop = False
        Me.DetailsGroupBox.Text = "Remarks (Private Use)"
        '
        'txtremarks
        '
        Me.RemarksTextBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.RemarksTextBox.Location = New System.Drawing.Point(9, 18)
        Me.RemarksTextBox.MaxLength = 150
        Me.RemarksTextBox.Multiline = True
        Me.RemarksTextBox.Name = "txtremarks"
        Me.RemarksTextBox.Size = New System.Drawing.Size(252, 50)
        Me.RemarksTextBox.TabIndex = 214
        '
        'GroupBox5
        '
        Me.DeliveryGroupBox.Controls.Add(Me.DeliveryTermsTextBox)
        Me.DeliveryGroupBox.Location = New System.Drawing.Point(601, 460)
        Me.DeliveryGroupBox.Name = "GroupBox5"
        Me.DeliveryGroupBox.Size = New System.Drawing.Size(270, 76)
        Me.DeliveryGroupBox.TabIndex = 29
        Me.DeliveryGroupBox.TabStop = False
        Me.DeliveryGroupBox.Text = "Delivery Terms"
        '
        'txtdeliveryterms
        '
        Me.DeliveryTermsTextBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.DeliveryTermsTextBox.Location = New System.Drawing.Point(9, 18)
        Me.DeliveryTermsTextBox.MaxLength = 200
        Me.DeliveryTermsTextBox.Multiline = True
        Me.DeliveryTermsTextBox.Name = "txtdeliveryterms"
        Me.DeliveryTermsTextBox.Size = New System.Drawing.Size(252, 50)
        Me.DeliveryTermsTextBox.TabIndex = 156
        '
        'lblmobilemandatory
        '
        Me.MobileMandatoryLabel.AutoSize = True
        Me.MobileMandatoryLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MobileMandatoryLabel.ForeColor = System.Drawing.Color.Red
        Me.MobileMandatoryLabel.Location = New System.Drawing.Point(470, 65)
        Me.MobileMandatoryLabel.Name = "lblmobilemandatory"
        Me.MobileMandatoryLabel.Size = New System.Drawing.Size(12, 15)
        Me.MobileMandatoryLabel.TabIndex = 129
        Me.MobileMandatoryLabel.Text = "*"
        '
        'txtshippingamt
        '
        Me.ShippingAmountTextBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ShippingAmountTextBox.Location = New System.Drawing.Point(154, 557)
        Me.ShippingAmountTextBox.MaxLength = 10
        Me.ShippingAmountTextBox.Name = "txtshippingamt"
        Me.ShippingAmountTextBox.Size = New System.Drawing.Size(50, 23)
        Me.ShippingAmountTextBox.TabIndex = 27
        '
        'Label3
        '
        Me.DateCaptionLabel.AutoSize = True
        Me.DateCaptionLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateCaptionLabel.ForeColor = System.Drawing.Color.Red
        Me.DateCaptionLabel.Location = New System.Drawing.Point(75, 29)
        Me.DateCaptionLabel.Name = "Label3"
        Me.DateCaptionLabel.Size = New System.Drawing.Size(12, 15)
        Me.DateCaptionLabel.TabIndex = 128
        Me.DateCaptionLabel.Text = "*"
        '
        'Label25
        '
        Me.ReferenceCaptionLabel.AutoSize = True
        Me.ReferenceCaptionLabel.Location = New System.Drawing.Point(403, 68)
        Me.ReferenceCaptionLabel.Name = "Label25"
        Me.ReferenceCaptionLabel.Size = New System.Drawing.Size(71, 15)
        Me.ReferenceCaptionLabel.TabIndex = 30
        Me.ReferenceCaptionLabel.Text = "Contact No."
        '
        'dtpdate
        '
        Me.DocumentDatePicker.CustomFormat = "dd-MMMM-yyyy"
        Me.DocumentDatePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DocumentDatePicker.Location = New System.Drawing.Point(507, 29)
        Me.DocumentDatePicker.Name = "dtpdate"
        Me.DocumentDatePicker.Size = New System.Drawing.Size(220, 23)
        Me.DocumentDatePicker.TabIndex = 1
        '
        'GroupBox7
        '
        Me.AddressGroupBox.Controls.Add(Me.PriceSelectLink)
        Me.AddressGroupBox.Controls.Add(Me.GroupCaptionLabel)
        Me.AddressGroupBox.Controls.Add(Me.ValidTillPicker)
        Me.AddressGroupBox.Controls.Add(Me.ErrorStateIcon)
        Me.AddressGroupBox.Controls.Add(Me.ClientLabel)
        Me.AddressGroupBox.Controls.Add(Me.ClientComboBox)
        Me.AddressGroupBox.Controls.Add(Me.ClientGstinTextBox)
        Me.AddressGroupBox.Controls.Add(Me.GstinLabel)
        Me.AddressGroupBox.Controls.Add(Me.StateComboBox)
        Me.AddressGroupBox.Controls.Add(Me.StateLabel)
        Me.AddressGroupBox.Controls.Add(Me.ClientRadioButton)
        Me.AddressGroupBox.Controls.Add(Me.GuestRadioButton)
        Me.AddressGroupBox.Controls.Add(Me.ContactLabel)
        Me.AddressGroupBox.Controls.Add(Me.MobileTextBox)
        Me.AddressGroupBox.Controls.Add(Me.ErrorClientIcon)
        Me.AddressGroupBox.Controls.Add(Me.ClientTextBox)
        Me.AddressGroupBox.Controls.Add(Me.ClientNameMandatoryLabel)
        Me.AddressGroupBox.Controls.Add(Me.ClientNameLabel)
        Me.AddressGroupBox.Controls.Add(Me.DocumentLabel)
        Me.AddressGroupBox.Controls.Add(Me.TypeComboBox)
        Me.AddressGroupBox.Controls.Add(Me.AddressTextBox)
        Me.AddressGroupBox.Controls.Add(Me.AddressLabel2)
        Me.AddressGroupBox.Controls.Add(Me.MobileErrorIcon)
        Me.AddressGroupBox.Controls.Add(Me.MobileMandatoryLabel)
        Me.AddressGroupBox.Controls.Add(Me.DateCaptionLabel)
        Me.AddressGroupBox.Controls.Add(Me.ReferenceCaptionLabel)
        Me.AddressGroupBox.Controls.Add(Me.DocumentDatePicker)
        Me.AddressGroupBox.Controls.Add(Me.TitleLabel)
        Me.AddressGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.AddressGroupBox.Location = New System.Drawing.Point(12, 12)
        Me.AddressGroupBox.Name = "GroupBox7"
        Me.AddressGroupBox.Size = New System.Drawing.Size(1150, 131)
        Me.AddressGroupBox.TabIndex = 239
        Me.AddressGroupBox.TabStop = False
        Me.AddressGroupBox.Text = "Performa invoice information"
        '
        'LinkPriceSelect
        '
        Me.PriceSelectLink.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.PriceSelectLink.Location = New System.Drawing.Point(215, 9)
        Me.PriceSelectLink.Name = "LinkPriceSelect"
        Me.PriceSelectLink.Size = New System.Drawing.Size(112, 20)
        Me.PriceSelectLink.TabIndex = 0
        Me.PriceSelectLink.TabStop = True
        Me.PriceSelectLink.Text = "General"
        Me.PriceSelectLink.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.PriceSelectLink.Visible = False
        '
        'ErrorState
        '
        Me.ErrorStateIcon.Image = ImageResources.IconError24
        Me.ErrorStateIcon.Location = New System.Drawing.Point(733, 98)
        Me.ErrorStateIcon.Name = "ErrorState"
        Me.ErrorStateIcon.Size = New System.Drawing.Size(24, 24)
        Me.ErrorStateIcon.TabIndex = 166
        Me.ErrorStateIcon.TabStop = False
        Me.ErrorStateIcon.Visible = False
        '
        'ErrorClient
        '
        Me.ErrorClientIcon.Image = ImageResources.IconError24
        Me.ErrorClientIcon.Location = New System.Drawing.Point(1120, 63)
        Me.ErrorClientIcon.Name = "ErrorClient"
        Me.ErrorClientIcon.Size = New System.Drawing.Size(24, 24)
        Me.ErrorClientIcon.TabIndex = 156
        Me.ErrorClientIcon.TabStop = False
        Me.ErrorClientIcon.Visible = False
        '
        'txtaddress
        '
        Me.AddressTextBox.Location = New System.Drawing.Point(107, 99)
        Me.AddressTextBox.MaxLength = 200
        Me.AddressTextBox.Name = "txtaddress"
        Me.AddressTextBox.Size = New System.Drawing.Size(220, 23)
        Me.AddressTextBox.TabIndex = 7
        '
        'Label13
        '
        Me.AddressLabel2.AutoSize = True
        Me.AddressLabel2.Location = New System.Drawing.Point(6, 102)
        Me.AddressLabel2.Name = "Label13"
        Me.AddressLabel2.Size = New System.Drawing.Size(49, 15)
        Me.AddressLabel2.TabIndex = 137
        Me.AddressLabel2.Text = "Address"
        '
        'ErrorMobile
        '
        Me.MobileErrorIcon.Image = ImageResources.IconError24
        Me.MobileErrorIcon.Location = New System.Drawing.Point(733, 63)
        Me.MobileErrorIcon.Name = "ErrorMobile"
        Me.MobileErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.MobileErrorIcon.TabIndex = 136
        Me.MobileErrorIcon.TabStop = False
        Me.MobileErrorIcon.Visible = False
        '
        'Label1
        '
        Me.TitleLabel.AutoSize = True
        Me.TitleLabel.Location = New System.Drawing.Point(6, 32)
        Me.TitleLabel.Name = "Label1"
        Me.TitleLabel.Size = New System.Drawing.Size(72, 15)
        Me.TitleLabel.TabIndex = 10
        Me.TitleLabel.Text = "Invoice Type"
        '
        'txtref
        '
        Me.ReferenceTextBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ReferenceTextBox.Location = New System.Drawing.Point(241, 515)
        Me.ReferenceTextBox.MaxLength = 20
        Me.ReferenceTextBox.Name = "txtref"
        Me.ReferenceTextBox.Size = New System.Drawing.Size(79, 23)
        Me.ReferenceTextBox.TabIndex = 25
        Me.ReferenceTextBox.Visible = False
        '
        'lblshippingcurr
        '
        Me.ShippingCurrencyLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.ShippingCurrencyLabel.ForeColor = System.Drawing.Color.White
        Me.ShippingCurrencyLabel.Location = New System.Drawing.Point(125, 557)
        Me.ShippingCurrencyLabel.Name = "lblshippingcurr"
        Me.ShippingCurrencyLabel.Size = New System.Drawing.Size(30, 23)
        Me.ShippingCurrencyLabel.TabIndex = 249
        Me.ShippingCurrencyLabel.Text = "Rs."
        Me.ShippingCurrencyLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkshipping
        '
        Me.ShippingCheckBox.AutoSize = True
        Me.ShippingCheckBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ShippingCheckBox.Location = New System.Drawing.Point(12, 560)
        Me.ShippingCheckBox.Name = "chkshipping"
        Me.ShippingCheckBox.Size = New System.Drawing.Size(97, 19)
        Me.ShippingCheckBox.TabIndex = 26
        Me.ShippingCheckBox.Text = "Add shipping"
        Me.ShippingCheckBox.UseVisualStyleBackColor = True
        '
        'ContextMenuStrip1
        '
        Me.ItemContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ModifyItemMenuItem, Me.DeleteMenuItem})
        Me.ItemContextMenu.Name = "ContextMenuStrip1"
        Me.ItemContextMenu.Size = New System.Drawing.Size(148, 48)
        Me.ItemContextMenu.Text = "Manage Subscription"
        '
        'ModifyParticularToolStripMenuItem
        '
        Me.ModifyItemMenuItem.BackColor = System.Drawing.Color.White
        Me.ModifyItemMenuItem.Image = ImageResources.IconInfoPopup24
        Me.ModifyItemMenuItem.Name = "ModifyParticularToolStripMenuItem"
        Me.ModifyItemMenuItem.ShortcutKeyDisplayString = ""
        Me.ModifyItemMenuItem.Size = New System.Drawing.Size(147, 22)
        Me.ModifyItemMenuItem.Text = "Edit Particular"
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
        'ErrorDocRef
        '
        Me.ErrorDocRefIcon.Image = ImageResources.IconError24
        Me.ErrorDocRefIcon.Location = New System.Drawing.Point(326, 514)
        Me.ErrorDocRefIcon.Name = "ErrorDocRef"
        Me.ErrorDocRefIcon.Size = New System.Drawing.Size(24, 24)
        Me.ErrorDocRefIcon.TabIndex = 252
        Me.ErrorDocRefIcon.TabStop = False
        Me.ErrorDocRefIcon.Visible = False
        '
        'ErrorShipping
        '
        Me.ShippingErrorIcon.Image = ImageResources.IconError24
        Me.ShippingErrorIcon.Location = New System.Drawing.Point(210, 556)
        Me.ShippingErrorIcon.Name = "ErrorShipping"
        Me.ShippingErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.ShippingErrorIcon.TabIndex = 250
        Me.ShippingErrorIcon.TabStop = False
        Me.ShippingErrorIcon.Visible = False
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
        Me.ToolTipHelper.SetToolTip(Me.CalcButton, "Calculator")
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
        Me.ToolTipHelper.SetToolTip(Me.ReminderButton, "Reminder")
        Me.ReminderButton.UseVisualStyleBackColor = False
        '
        'lbldiscpercentsign
        '
        Me.DiscountPercentSignLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.DiscountPercentSignLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.DiscountPercentSignLabel.ForeColor = System.Drawing.Color.White
        Me.DiscountPercentSignLabel.Location = New System.Drawing.Point(173, 472)
        Me.DiscountPercentSignLabel.Name = "lbldiscpercentsign"
        Me.DiscountPercentSignLabel.Size = New System.Drawing.Size(30, 23)
        Me.DiscountPercentSignLabel.TabIndex = 298
        Me.DiscountPercentSignLabel.Text = "%"
        Me.DiscountPercentSignLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtdiscountall
        '
        Me.DiscountAllTextBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.DiscountAllTextBox.Location = New System.Drawing.Point(124, 472)
        Me.DiscountAllTextBox.MaxLength = 5
        Me.DiscountAllTextBox.Name = "txtdiscountall"
        Me.DiscountAllTextBox.Size = New System.Drawing.Size(50, 23)
        Me.DiscountAllTextBox.TabIndex = 21
        '
        'chkapplydisc
        '
        Me.ApplyDiscountCheckBox.AutoSize = True
        Me.ApplyDiscountCheckBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ApplyDiscountCheckBox.Location = New System.Drawing.Point(12, 474)
        Me.ApplyDiscountCheckBox.Name = "chkapplydisc"
        Me.ApplyDiscountCheckBox.Size = New System.Drawing.Size(103, 19)
        Me.ApplyDiscountCheckBox.TabIndex = 20
        Me.ApplyDiscountCheckBox.Text = "Add'l discount"
        Me.ApplyDiscountCheckBox.UseVisualStyleBackColor = True
        '
        'ErrorShippingTax
        '
        Me.ShippingTaxErrorIcon.Image = ImageResources.IconError24
        Me.ShippingTaxErrorIcon.Location = New System.Drawing.Point(326, 556)
        Me.ShippingTaxErrorIcon.Name = "ErrorShippingTax"
        Me.ShippingTaxErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.ShippingTaxErrorIcon.TabIndex = 301
        Me.ShippingTaxErrorIcon.TabStop = False
        Me.ShippingTaxErrorIcon.Visible = False
        '
        'cmbshippingtax
        '
        Me.ShippingTaxComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ShippingTaxComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ShippingTaxComboBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ShippingTaxComboBox.FormattingEnabled = True
        Me.ShippingTaxComboBox.Items.AddRange(New Object() {"5", "12", "18", "28"})
        Me.ShippingTaxComboBox.Location = New System.Drawing.Point(240, 557)
        Me.ShippingTaxComboBox.MaxLength = 5
        Me.ShippingTaxComboBox.Name = "cmbshippingtax"
        Me.ShippingTaxComboBox.Size = New System.Drawing.Size(80, 23)
        Me.ShippingTaxComboBox.TabIndex = 28
        Me.ShippingTaxComboBox.Visible = False
        '
        'lbldocstatus
        '
        Me.DocumentStatusLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DocumentStatusLabel.BackColor = System.Drawing.Color.Orange
        Me.DocumentStatusLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.DocumentStatusLabel.ForeColor = System.Drawing.Color.White
        Me.DocumentStatusLabel.Location = New System.Drawing.Point(1088, 0)
        Me.DocumentStatusLabel.Name = "lbldocstatus"
        Me.DocumentStatusLabel.Size = New System.Drawing.Size(85, 18)
        Me.DocumentStatusLabel.TabIndex = 302
        Me.DocumentStatusLabel.Text = "OVERDUE"
        Me.DocumentStatusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.DocumentStatusLabel.Visible = False
        '
        'Panel1
        '
        Me.ItemsPanel.BackColor = System.Drawing.Color.Gainsboro
        Me.ItemsPanel.Controls.Add(Me.SaveButton)
        Me.ItemsPanel.Controls.Add(Me.PrintButton)
        Me.ItemsPanel.Controls.Add(Me.CalcButton)
        Me.ItemsPanel.Controls.Add(Me.ReminderButton)
        Me.ItemsPanel.Location = New System.Drawing.Point(0, 626)
        Me.ItemsPanel.Name = "Panel1"
        Me.ItemsPanel.Size = New System.Drawing.Size(1173, 35)
        Me.ItemsPanel.TabIndex = 306
        '
        'lbldiscpercent
        '
        Me.DiscountPercentLabel2.AutoSize = True
        Me.DiscountPercentLabel2.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.DiscountPercentLabel2.ForeColor = System.Drawing.Color.Silver
        Me.DiscountPercentLabel2.Location = New System.Drawing.Point(121, 456)
        Me.DiscountPercentLabel2.Name = "lbldiscpercent"
        Me.DiscountPercentLabel2.Size = New System.Drawing.Size(78, 13)
        Me.DiscountPercentLabel2.TabIndex = 307
        Me.DiscountPercentLabel2.Text = "Discount in %"
        Me.DiscountPercentLabel2.Visible = False
        '
        'lblreferencetype
        '
        Me.ReferenceTypeLabel.AutoSize = True
        Me.ReferenceTypeLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.ReferenceTypeLabel.ForeColor = System.Drawing.Color.Silver
        Me.ReferenceTypeLabel.Location = New System.Drawing.Point(121, 499)
        Me.ReferenceTypeLabel.Name = "lblreferencetype"
        Me.ReferenceTypeLabel.Size = New System.Drawing.Size(84, 13)
        Me.ReferenceTypeLabel.TabIndex = 308
        Me.ReferenceTypeLabel.Text = "Reference Type"
        Me.ReferenceTypeLabel.Visible = False
        '
        'lbldocumentno
        '
        Me.DocumentNoLabel.AutoSize = True
        Me.DocumentNoLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.DocumentNoLabel.ForeColor = System.Drawing.Color.Silver
        Me.DocumentNoLabel.Location = New System.Drawing.Point(238, 499)
        Me.DocumentNoLabel.Name = "lbldocumentno"
        Me.DocumentNoLabel.Size = New System.Drawing.Size(81, 13)
        Me.DocumentNoLabel.TabIndex = 309
        Me.DocumentNoLabel.Text = "Document No."
        Me.DocumentNoLabel.Visible = False
        '
        'lblshippingamt
        '
        Me.ShippingAmountLabel.AutoSize = True
        Me.ShippingAmountLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.ShippingAmountLabel.ForeColor = System.Drawing.Color.Silver
        Me.ShippingAmountLabel.Location = New System.Drawing.Point(122, 542)
        Me.ShippingAmountLabel.Name = "lblshippingamt"
        Me.ShippingAmountLabel.Size = New System.Drawing.Size(48, 13)
        Me.ShippingAmountLabel.TabIndex = 310
        Me.ShippingAmountLabel.Text = "Amount"
        Me.ShippingAmountLabel.Visible = False
        '
        'lbltaxpercent
        '
        Me.TaxPercentLabel.AutoSize = True
        Me.TaxPercentLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.TaxPercentLabel.ForeColor = System.Drawing.Color.Silver
        Me.TaxPercentLabel.Location = New System.Drawing.Point(238, 542)
        Me.TaxPercentLabel.Name = "lbltaxpercent"
        Me.TaxPercentLabel.Size = New System.Drawing.Size(91, 13)
        Me.TaxPercentLabel.TabIndex = 311
        Me.TaxPercentLabel.Text = "Shipping Tax (%)"
        Me.TaxPercentLabel.Visible = False
        '
        'lbldiscamt
        '
        Me.DiscountAmountLabel.AutoSize = True
        Me.DiscountAmountLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.DiscountAmountLabel.ForeColor = System.Drawing.Color.Silver
        Me.DiscountAmountLabel.Location = New System.Drawing.Point(237, 456)
        Me.DiscountAmountLabel.Name = "lbldiscamt"
        Me.DiscountAmountLabel.Size = New System.Drawing.Size(92, 13)
        Me.DiscountAmountLabel.TabIndex = 325
        Me.DiscountAmountLabel.Text = "Discount in Amt."
        Me.DiscountAmountLabel.Visible = False
        '
        'lbldiscallsign
        '
        Me.DiscountAllSignLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.DiscountAllSignLabel.ForeColor = System.Drawing.Color.White
        Me.DiscountAllSignLabel.Location = New System.Drawing.Point(241, 472)
        Me.DiscountAllSignLabel.Name = "lbldiscallsign"
        Me.DiscountAllSignLabel.Size = New System.Drawing.Size(30, 23)
        Me.DiscountAllSignLabel.TabIndex = 324
        Me.DiscountAllSignLabel.Text = "Rs."
        Me.DiscountAllSignLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.DiscountAllSignLabel.Visible = False
        '
        'txtdiscallamt
        '
        Me.DiscountAllAmountTextBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.DiscountAllAmountTextBox.Location = New System.Drawing.Point(270, 472)
        Me.DiscountAllAmountTextBox.MaxLength = 10
        Me.DiscountAllAmountTextBox.Name = "txtdiscallamt"
        Me.DiscountAllAmountTextBox.Size = New System.Drawing.Size(50, 23)
        Me.DiscountAllAmountTextBox.TabIndex = 22
        Me.DiscountAllAmountTextBox.Visible = False
        '
        'lbldiscountor
        '
        Me.DiscountOrLabel.AutoSize = True
        Me.DiscountOrLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.DiscountOrLabel.Location = New System.Drawing.Point(211, 472)
        Me.DiscountOrLabel.Name = "lbldiscountor"
        Me.DiscountOrLabel.Size = New System.Drawing.Size(22, 19)
        Me.DiscountOrLabel.TabIndex = 323
        Me.DiscountOrLabel.Text = "or"
        Me.DiscountOrLabel.Visible = False
        '
        'ContextMenuStrip3
        '
        Me.RightContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ItemwiseDiscountMenuItem})
        Me.RightContextMenu.Name = "ContextMenuStrip1"
        Me.RightContextMenu.Size = New System.Drawing.Size(216, 26)
        Me.RightContextMenu.Text = "Manage Subscription"
        '
        'ItemwiseDiscountToolStripMenuItem1
        '
        Me.ItemwiseDiscountMenuItem.BackColor = System.Drawing.Color.White
        Me.ItemwiseDiscountMenuItem.Image = ImageResources.IconDiscountBlue24
        Me.ItemwiseDiscountMenuItem.Name = "ItemwiseDiscountToolStripMenuItem1"
        Me.ItemwiseDiscountMenuItem.ShortcutKeyDisplayString = ""
        Me.ItemwiseDiscountMenuItem.Size = New System.Drawing.Size(215, 22)
        Me.ItemwiseDiscountMenuItem.Text = "Apply discount to all items"
        '
        'frmperformainvoice
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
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
        Me.Controls.Add(Me.DiscountPercentLabel2)
        Me.Controls.Add(Me.ItemsPanel)
        Me.Controls.Add(Me.DocumentStatusLabel)
        Me.Controls.Add(Me.ShippingTaxErrorIcon)
        Me.Controls.Add(Me.ShippingTaxComboBox)
        Me.Controls.Add(Me.DiscountPercentSignLabel)
        Me.Controls.Add(Me.DiscountAllTextBox)
        Me.Controls.Add(Me.ApplyDiscountCheckBox)
        Me.Controls.Add(Me.ErrorDocRefIcon)
        Me.Controls.Add(Me.DocRefComboBox)
        Me.Controls.Add(Me.DocRefCheckBox)
        Me.Controls.Add(Me.LayoutPanel)
        Me.Controls.Add(Me.ItemGroupBox)
        Me.Controls.Add(Me.DetailsGroupBox)
        Me.Controls.Add(Me.DeliveryGroupBox)
        Me.Controls.Add(Me.ShippingErrorIcon)
        Me.Controls.Add(Me.ShippingAmountTextBox)
        Me.Controls.Add(Me.AddressGroupBox)
        Me.Controls.Add(Me.ReferenceTextBox)
        Me.Controls.Add(Me.ShippingCurrencyLabel)
        Me.Controls.Add(Me.ShippingCheckBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmperformainvoice"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Unsaved Proforma Invoice"
        CType(Me.ItemsGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutPanel.ResumeLayout(False)
        CType(Me.ItemsSummaryGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ItemGroupBox.ResumeLayout(False)
        Me.ItemGroupBox.PerformLayout()
        CType(Me.UoMErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AddItemButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SearchItemButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TransactionsGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DiscountCalcButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SalePriceCalcButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TaggingIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorSalePriceIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorQuantityIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProductIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DetailsGroupBox.ResumeLayout(False)
        Me.DetailsGroupBox.PerformLayout()
        Me.DeliveryGroupBox.ResumeLayout(False)
        Me.DeliveryGroupBox.PerformLayout()
        Me.AddressGroupBox.ResumeLayout(False)
        Me.AddressGroupBox.PerformLayout()
        CType(Me.ErrorStateIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorClientIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MobileErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ItemContextMenu.ResumeLayout(False)
        CType(Me.ErrorDocRefIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ShippingErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ShippingTaxErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ItemsPanel.ResumeLayout(False)
        Me.RightContextMenu.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Private _components As System.ComponentModel.IContainer
    Friend WithEvents ItemsGrid As System.Windows.Forms.DataGridView
    Friend WithEvents SerialNoColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SessionColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents QuantityColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UoMColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PurchasePriceColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DiscountColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GstRateColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CessColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TotalPriceColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ValidTillPicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents ClientLabel As System.Windows.Forms.Label
    Friend WithEvents ClientComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents ClientGstinTextBox As System.Windows.Forms.TextBox
    Friend WithEvents GstinLabel As System.Windows.Forms.Label
    Friend WithEvents StateComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents StateLabel As System.Windows.Forms.Label
    Friend WithEvents ClientRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents GuestRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents ContactLabel As System.Windows.Forms.Label
    Friend WithEvents MobileTextBox As System.Windows.Forms.TextBox
    Friend WithEvents AddressLabel As System.Windows.Forms.Label
    Friend WithEvents ClientTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ClientNameMandatoryLabel As System.Windows.Forms.Label
    Friend WithEvents ClientNameLabel As System.Windows.Forms.Label
    Friend WithEvents DocumentLabel As System.Windows.Forms.Label
    Friend WithEvents DocRefLabel As System.Windows.Forms.Label
    Friend WithEvents DocRefComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents DocRefCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents LayoutPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ItemsSummaryGrid As System.Windows.Forms.DataGridView
    Friend WithEvents ItemColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AmountColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PrintButton As System.Windows.Forms.Button
    Friend WithEvents SaveButton As System.Windows.Forms.Button
    Friend WithEvents UomComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents DescriptionLabel As System.Windows.Forms.Label
    Friend WithEvents ProductDescriptionTextBox As System.Windows.Forms.TextBox
    Friend WithEvents TotalPriceTextBox As System.Windows.Forms.TextBox
    Friend WithEvents TotalPriceLabel As System.Windows.Forms.Label
    Friend WithEvents SalePriceTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SalePriceLabel As System.Windows.Forms.Label
    Friend WithEvents UnitLabel As System.Windows.Forms.Label
    Friend WithEvents QuantityTextBox As System.Windows.Forms.TextBox
    Friend WithEvents DiscountLabel As System.Windows.Forms.Label
    Friend WithEvents GroupCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents ItemGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents UoMErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents AreaCalculatorLink As System.Windows.Forms.LinkLabel
    Friend WithEvents AddItemButton As System.Windows.Forms.PictureBox
    Friend WithEvents SearchItemButton As System.Windows.Forms.PictureBox
    Friend WithEvents CaptionLabel As System.Windows.Forms.Label
    Friend WithEvents SignLabel As System.Windows.Forms.Label
    Friend WithEvents MrpTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ItemLabel As System.Windows.Forms.Label
    Friend WithEvents TransactionsGrid As System.Windows.Forms.DataGridView
    Friend WithEvents PurchaseDateColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ExtraColumnThree As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ExtraColumnFour As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LastUnitColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ExtraColumnSix As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ItemTaxComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents TaxCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents ItemsListBox As System.Windows.Forms.ListBox
    Friend WithEvents ItemTextBox As System.Windows.Forms.TextBox
    Friend WithEvents BarcodeLabel As System.Windows.Forms.Label
    Friend WithEvents CessComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents CessLabel As System.Windows.Forms.Label
    Friend WithEvents DiscountCalcButton As System.Windows.Forms.PictureBox
    Friend WithEvents SalePriceCalcButton As System.Windows.Forms.PictureBox
    Friend WithEvents PriceInfoLabel As System.Windows.Forms.Label
    Friend WithEvents CodeTextBox As System.Windows.Forms.TextBox
    Friend WithEvents TaggingTextLabel As System.Windows.Forms.Label
    Friend WithEvents CodeRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents TaggingIcon As System.Windows.Forms.PictureBox
    Friend WithEvents TaggingRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents ErrorSalePriceIcon As System.Windows.Forms.PictureBox
    Friend WithEvents ErrorQuantityIcon As System.Windows.Forms.PictureBox
    Friend WithEvents ErrorProductIcon As System.Windows.Forms.PictureBox
    Friend WithEvents SignatureLabelOne As System.Windows.Forms.Label
    Friend WithEvents ProductCodeLabel As System.Windows.Forms.Label
    Friend WithEvents SignatureLabelTwo As System.Windows.Forms.Label
    Friend WithEvents ProductDiscountTextBox As System.Windows.Forms.TextBox
    Friend WithEvents DiscountPercentLabel As System.Windows.Forms.Label
    Friend WithEvents NoteLabel As System.Windows.Forms.Label
    Friend WithEvents TotalLabel As System.Windows.Forms.Label
    Friend WithEvents AddButton As System.Windows.Forms.Button
    Friend WithEvents TypeComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents DetailsGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents RemarksTextBox As System.Windows.Forms.TextBox
    Friend WithEvents DeliveryGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents DeliveryTermsTextBox As System.Windows.Forms.TextBox
    Friend WithEvents MobileMandatoryLabel As System.Windows.Forms.Label
    Friend WithEvents ShippingAmountTextBox As System.Windows.Forms.TextBox
    Friend WithEvents DateCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents ReferenceCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents DocumentDatePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents AddressGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents PriceSelectLink As System.Windows.Forms.LinkLabel
    Friend WithEvents ErrorStateIcon As System.Windows.Forms.PictureBox
    Friend WithEvents ErrorClientIcon As System.Windows.Forms.PictureBox
    Friend WithEvents AddressTextBox As System.Windows.Forms.TextBox
    Friend WithEvents AddressLabel2 As System.Windows.Forms.Label
    Friend WithEvents MobileErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents TitleLabel As System.Windows.Forms.Label
    Friend WithEvents ReferenceTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ShippingCurrencyLabel As System.Windows.Forms.Label
    Friend WithEvents ShippingCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents ItemContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ModifyItemMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ErrorDocRefIcon As System.Windows.Forms.PictureBox
    Friend WithEvents ShippingErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTipHelper As System.Windows.Forms.ToolTip
    Friend WithEvents CalcButton As System.Windows.Forms.Button
    Friend WithEvents ReminderButton As System.Windows.Forms.Button
    Friend WithEvents DiscountPercentSignLabel As System.Windows.Forms.Label
    Friend WithEvents DiscountAllTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ApplyDiscountCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents ShippingTaxErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents ShippingTaxComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents DocumentStatusLabel As System.Windows.Forms.Label
    Friend WithEvents ItemsPanel As System.Windows.Forms.Panel
    Friend WithEvents DiscountPercentLabel2 As System.Windows.Forms.Label
    Friend WithEvents ReferenceTypeLabel As System.Windows.Forms.Label
    Friend WithEvents DocumentNoLabel As System.Windows.Forms.Label
    Friend WithEvents ShippingAmountLabel As System.Windows.Forms.Label
    Friend WithEvents TaxPercentLabel As System.Windows.Forms.Label
    Friend WithEvents DiscountAmountLabel As System.Windows.Forms.Label
    Friend WithEvents DiscountAllSignLabel As System.Windows.Forms.Label
    Friend WithEvents DiscountAllAmountTextBox As System.Windows.Forms.TextBox
    Friend WithEvents DiscountOrLabel As System.Windows.Forms.Label
    Friend WithEvents RightContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ItemwiseDiscountMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
