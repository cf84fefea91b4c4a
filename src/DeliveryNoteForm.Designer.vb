Partial Class DeliveryNoteForm
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DeliveryNoteForm))
        Me.PriceInfoLabel = New System.Windows.Forms.Label()
        Me.CodeTextBox = New System.Windows.Forms.TextBox()
        Me.TaggingTextLabel = New System.Windows.Forms.Label()
        Me.CodeRadio = New System.Windows.Forms.RadioButton()
        Me.TaggingRadio = New System.Windows.Forms.RadioButton()
        Me.SignOneLabel = New System.Windows.Forms.Label()
        Me.EighteenthLabel = New System.Windows.Forms.Label()
        Me.SignTwoLabel = New System.Windows.Forms.Label()
        Me.ReferenceComboBox = New System.Windows.Forms.ComboBox()
        Me.ProductDiscountTextBox = New System.Windows.Forms.TextBox()
        Me.LayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.SecondGrid = New System.Windows.Forms.DataGridView()
        Me.ItemColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AmountColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TwentyNineLabel = New System.Windows.Forms.Label()
        Me.NinthLabel = New System.Windows.Forms.Label()
        Me.TwelfthLabel = New System.Windows.Forms.Label()
        Me.ReferenceCheckBox = New System.Windows.Forms.CheckBox()
        Me.ThirtyTwoLabel = New System.Windows.Forms.Label()
        Me.TwentyFourLabel = New System.Windows.Forms.Label()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.PrintButton = New System.Windows.Forms.Button()
        Me.CalcButton = New System.Windows.Forms.Button()
        Me.ReminderButton = New System.Windows.Forms.Button()
        Me.ItemAddButton2 = New System.Windows.Forms.PictureBox()
        Me.ItemSearchButton = New System.Windows.Forms.PictureBox()
        Me.ContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ModifyMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TypeComboBox = New System.Windows.Forms.ComboBox()
        Me.ThirteenthLabel = New System.Windows.Forms.Label()
        Me.MobileMandatoryLabel = New System.Windows.Forms.Label()
        Me.ThirdLabel = New System.Windows.Forms.Label()
        Me.TwentyFiveLabel = New System.Windows.Forms.Label()
        Me.FirstLabel = New System.Windows.Forms.Label()
        Me.DeliveryTermsTextBox = New System.Windows.Forms.TextBox()
        Me.RemarksTextBox = New System.Windows.Forms.TextBox()
        Me.AddressTextBox = New System.Windows.Forms.TextBox()
        Me.DatePicker = New System.Windows.Forms.DateTimePicker()
        Me.GroupBox = New System.Windows.Forms.GroupBox()
        Me.UoMErrorPicture2 = New System.Windows.Forms.PictureBox()
        Me.LinkAreaCalculator = New System.Windows.Forms.LinkLabel()
        Me.QuantityLabel = New System.Windows.Forms.Label()
        Me.UnitSignLabel2 = New System.Windows.Forms.Label()
        Me.MrpTextBox2 = New System.Windows.Forms.TextBox()
        Me.MrpLabel2 = New System.Windows.Forms.Label()
        Me.BarcodeLabel = New System.Windows.Forms.Label()
        Me.TransactionsGrid = New System.Windows.Forms.DataGridView()
        Me.PurchaseDateColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SpareColumnOne2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SpareColumnTwo2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LastUnitColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SpareColumnThree = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ItemTaxComboBox = New System.Windows.Forms.ComboBox()
        Me.ItemTaxLabel = New System.Windows.Forms.Label()
        Me.ItemsListBox = New System.Windows.Forms.ListBox()
        Me.ItemTextBox = New System.Windows.Forms.TextBox()
        Me.CessComboBox = New System.Windows.Forms.ComboBox()
        Me.CessLabel = New System.Windows.Forms.Label()
        Me.DiscountCalPicture = New System.Windows.Forms.PictureBox()
        Me.SalePriceCalPicture = New System.Windows.Forms.PictureBox()
        Me.UnitComboBox = New System.Windows.Forms.ComboBox()
        Me.DescriptionLabel = New System.Windows.Forms.Label()
        Me.ProductDescriptionTextBox = New System.Windows.Forms.TextBox()
        Me.SevenPicture = New System.Windows.Forms.PictureBox()
        Me.ErrorSalePricePicture = New System.Windows.Forms.PictureBox()
        Me.ErrorQtyPicture = New System.Windows.Forms.PictureBox()
        Me.ErrorProductPicture = New System.Windows.Forms.PictureBox()
        Me.TenthLabel = New System.Windows.Forms.Label()
        Me.AddButton = New System.Windows.Forms.Button()
        Me.EleventhLabel = New System.Windows.Forms.Label()
        Me.FirstGrid = New System.Windows.Forms.DataGridView()
        Me.SerialNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SessionColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.QuantityColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UoMColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PurchasePriceColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DiscountColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GstRateColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CessColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TotalPriceColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TotalPriceTextBox = New System.Windows.Forms.TextBox()
        Me.FourteenthLabel = New System.Windows.Forms.Label()
        Me.SalePriceTextBox = New System.Windows.Forms.TextBox()
        Me.SeventeenthLabel = New System.Windows.Forms.Label()
        Me.TwentyTwoLabel = New System.Windows.Forms.Label()
        Me.QtyTextBox = New System.Windows.Forms.TextBox()
        Me.QtyLabel = New System.Windows.Forms.Label()
        Me.ClientRadio = New System.Windows.Forms.RadioButton()
        Me.ShippingAmountTextBox = New System.Windows.Forms.TextBox()
        Me.ClientGstinTextBox = New System.Windows.Forms.TextBox()
        Me.ClientGstinLabel = New System.Windows.Forms.Label()
        Me.StateComboBox = New System.Windows.Forms.ComboBox()
        Me.ClientGroupBox = New System.Windows.Forms.GroupBox()
        Me.PriceSelectLink = New System.Windows.Forms.LinkLabel()
        Me.ValidTillPicker = New System.Windows.Forms.DateTimePicker()
        Me.ErrorStatePicture = New System.Windows.Forms.PictureBox()
        Me.ClientLabel = New System.Windows.Forms.Label()
        Me.ClientComboBox = New System.Windows.Forms.ComboBox()
        Me.GuestRadio = New System.Windows.Forms.RadioButton()
        Me.MobileLabel = New System.Windows.Forms.Label()
        Me.MobileTextBox = New System.Windows.Forms.TextBox()
        Me.ErrorClientPicture = New System.Windows.Forms.PictureBox()
        Me.ClientTextBox = New System.Windows.Forms.TextBox()
        Me.ClientNameMandatoryLabel = New System.Windows.Forms.Label()
        Me.ClientNameLabel = New System.Windows.Forms.Label()
        Me.ReferenceLabel = New System.Windows.Forms.Label()
        Me.ErrorMobilePicture = New System.Windows.Forms.PictureBox()
        Me.ReferenceTextBox = New System.Windows.Forms.TextBox()
        Me.ShippingCurrencyLabel = New System.Windows.Forms.Label()
        Me.ShippingCheckBox = New System.Windows.Forms.CheckBox()
        Me.ShippingGroupBox = New System.Windows.Forms.GroupBox()
        Me.PriceGroupBox = New System.Windows.Forms.GroupBox()
        Me.DiscountPercentSignLabel = New System.Windows.Forms.Label()
        Me.DiscountAllTextBox = New System.Windows.Forms.TextBox()
        Me.ApplyDiscountCheckBox = New System.Windows.Forms.CheckBox()
        Me.ShippingTaxComboBox = New System.Windows.Forms.ComboBox()
        Me.ActionPanel = New System.Windows.Forms.Panel()
        Me.DiscountPercentLabel = New System.Windows.Forms.Label()
        Me.ReferenceTypeLabel = New System.Windows.Forms.Label()
        Me.DocumentNoLabel = New System.Windows.Forms.Label()
        Me.ShippingAmountLabel = New System.Windows.Forms.Label()
        Me.TaxPercentLabel = New System.Windows.Forms.Label()
        Me.DiscountAmountLabel = New System.Windows.Forms.Label()
        Me.DiscountAllSignLabel = New System.Windows.Forms.Label()
        Me.DiscountAllAmountTextBox = New System.Windows.Forms.TextBox()
        Me.DiscountOrLabel = New System.Windows.Forms.Label()
        Me.RowContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ItemwiseDiscountMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShippingTaxErrorPictureBox = New System.Windows.Forms.PictureBox()
        Me.ErrorDocRefPicture = New System.Windows.Forms.PictureBox()
        Me.ShippingErrorPictureBox = New System.Windows.Forms.PictureBox()
        Me.LayoutPanel.SuspendLayout()
        CType(Me.SecondGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ItemAddButton2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ItemSearchButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenu.SuspendLayout()
        Me.GroupBox.SuspendLayout()
        CType(Me.UoMErrorPicture2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TransactionsGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DiscountCalPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SalePriceCalPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SevenPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorSalePricePicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorQtyPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProductPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FirstGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientGroupBox.SuspendLayout()
        CType(Me.ErrorStatePicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorClientPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorMobilePicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ShippingGroupBox.SuspendLayout()
        Me.PriceGroupBox.SuspendLayout()
        Me.ActionPanel.SuspendLayout()
        Me.RowContextMenu.SuspendLayout()
        CType(Me.ShippingTaxErrorPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorDocRefPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ShippingErrorPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PriceInfoLabel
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
        'CodeTextBox
        '
        Me.CodeTextBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CodeTextBox.Location = New System.Drawing.Point(35, 37)
        Me.CodeTextBox.MaxLength = 20
        Me.CodeTextBox.Name = "txtcode"
        Me.CodeTextBox.Size = New System.Drawing.Size(119, 23)
        Me.CodeTextBox.TabIndex = 10
        '
        'TaggingTextLabel
        '
        Me.TaggingTextLabel.AutoSize = True
        Me.TaggingTextLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.TaggingTextLabel.Location = New System.Drawing.Point(5, 21)
        Me.TaggingTextLabel.Name = "lbltaggingtext"
        Me.TaggingTextLabel.Size = New System.Drawing.Size(107, 13)
        Me.TaggingTextLabel.TabIndex = 163
        Me.TaggingTextLabel.Text = "Serial No. / Barcode"
        '
        'CodeRadio
        '
        Me.CodeRadio.AutoSize = True
        Me.CodeRadio.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.CodeRadio.Location = New System.Drawing.Point(81, 67)
        Me.CodeRadio.Name = "rbcode"
        Me.CodeRadio.Size = New System.Drawing.Size(77, 17)
        Me.CodeRadio.TabIndex = 9
        Me.CodeRadio.Text = "Item Code"
        Me.CodeRadio.UseVisualStyleBackColor = True
        '
        'TaggingRadio
        '
        Me.TaggingRadio.AutoSize = True
        Me.TaggingRadio.Checked = True
        Me.TaggingRadio.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.TaggingRadio.Location = New System.Drawing.Point(8, 67)
        Me.TaggingRadio.Name = "rbtagging"
        Me.TaggingRadio.Size = New System.Drawing.Size(68, 17)
        Me.TaggingRadio.TabIndex = 8
        Me.TaggingRadio.TabStop = True
        Me.TaggingRadio.Text = "Item Tag"
        Me.TaggingRadio.UseVisualStyleBackColor = True
        '
        'SignOneLabel
        '
        Me.SignOneLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.SignOneLabel.ForeColor = System.Drawing.Color.White
        Me.SignOneLabel.Location = New System.Drawing.Point(550, 37)
        Me.SignOneLabel.Name = "lblsign1"
        Me.SignOneLabel.Size = New System.Drawing.Size(30, 23)
        Me.SignOneLabel.TabIndex = 186
        Me.SignOneLabel.Text = "Rs."
        Me.SignOneLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'EighteenthLabel
        '
        Me.EighteenthLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.EighteenthLabel.ForeColor = System.Drawing.Color.White
        Me.EighteenthLabel.Location = New System.Drawing.Point(824, 37)
        Me.EighteenthLabel.Name = "Label18"
        Me.EighteenthLabel.Size = New System.Drawing.Size(30, 23)
        Me.EighteenthLabel.TabIndex = 185
        Me.EighteenthLabel.Text = "%"
        Me.EighteenthLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SignTwoLabel
        '
        Me.SignTwoLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.SignTwoLabel.ForeColor = System.Drawing.Color.White
        Me.SignTwoLabel.Location = New System.Drawing.Point(997, 37)
        Me.SignTwoLabel.Name = "lblsign2"
        Me.SignTwoLabel.Size = New System.Drawing.Size(30, 23)
        Me.SignTwoLabel.TabIndex = 184
        Me.SignTwoLabel.Text = "Rs."
        Me.SignTwoLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ReferenceComboBox
        '
        Me.ReferenceComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ReferenceComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ReferenceComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ReferenceComboBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ReferenceComboBox.FormattingEnabled = True
        Me.ReferenceComboBox.Items.AddRange(New Object() {"P.O. No.", "Enquiry No.", "Reference No.", "Invoice No.", "Quotation No."})
        Me.ReferenceComboBox.Location = New System.Drawing.Point(124, 517)
        Me.ReferenceComboBox.MaxLength = 50
        Me.ReferenceComboBox.Name = "cmbref"
        Me.ReferenceComboBox.Size = New System.Drawing.Size(79, 23)
        Me.ReferenceComboBox.TabIndex = 24
        Me.ReferenceComboBox.Visible = False
        '
        'ProductDiscountTextBox
        '
        Me.ProductDiscountTextBox.Location = New System.Drawing.Point(775, 37)
        Me.ProductDiscountTextBox.MaxLength = 5
        Me.ProductDiscountTextBox.Name = "txtproddisc"
        Me.ProductDiscountTextBox.Size = New System.Drawing.Size(50, 23)
        Me.ProductDiscountTextBox.TabIndex = 16
        '
        'LayoutPanel
        '
        Me.LayoutPanel.AutoSize = True
        Me.LayoutPanel.ColumnCount = 1
        Me.LayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.LayoutPanel.Controls.Add(Me.SecondGrid, 0, 0)
        Me.LayoutPanel.Location = New System.Drawing.Point(882, 457)
        Me.LayoutPanel.Name = "TableLayoutPanel1"
        Me.LayoutPanel.RowCount = 1
        Me.LayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.LayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 161.0!))
        Me.LayoutPanel.Size = New System.Drawing.Size(280, 161)
        Me.LayoutPanel.TabIndex = 252
        '
        'SecondGrid
        '
        Me.SecondGrid.AllowUserToAddRows = False
        Me.SecondGrid.AllowUserToDeleteRows = False
        Me.SecondGrid.AllowUserToResizeColumns = False
        Me.SecondGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.SecondGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.SecondGrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.SecondGrid.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.SecondGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.SecondGrid.CausesValidation = False
        Me.SecondGrid.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.SecondGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.SecondGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.SecondGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.SecondGrid.ColumnHeadersVisible = False
        Me.SecondGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ItemColumn, Me.AmountColumn})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.SecondGrid.DefaultCellStyle = DataGridViewCellStyle3
        Me.SecondGrid.EnableHeadersVisualStyles = False
        Me.SecondGrid.Location = New System.Drawing.Point(3, 3)
        Me.SecondGrid.MultiSelect = False
        Me.SecondGrid.Name = "DataGridView2"
        Me.SecondGrid.ReadOnly = True
        Me.SecondGrid.RowHeadersVisible = False
        Me.SecondGrid.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.SecondGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.SecondGrid.ShowCellErrors = False
        Me.SecondGrid.ShowCellToolTips = False
        Me.SecondGrid.ShowEditingIcon = False
        Me.SecondGrid.ShowRowErrors = False
        Me.SecondGrid.Size = New System.Drawing.Size(274, 155)
        Me.SecondGrid.TabIndex = 185
        Me.SecondGrid.TabStop = False
        '
        'ItemColumn
        '
        Me.ItemColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ItemColumn.DataPropertyName = "Text"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.ItemColumn.DefaultCellStyle = DataGridViewCellStyle4
        Me.ItemColumn.FillWeight = 2.538071!
        Me.ItemColumn.HeaderText = "Text"
        Me.ItemColumn.Name = "DataGridViewTextBoxColumn1"
        Me.ItemColumn.ReadOnly = True
        Me.ItemColumn.Width = 120
        '
        'AmountColumn
        '
        Me.AmountColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.AmountColumn.DataPropertyName = "Amount"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Format = "c"
        DataGridViewCellStyle5.Padding = New System.Windows.Forms.Padding(0, 0, 15, 0)
        Me.AmountColumn.DefaultCellStyle = DataGridViewCellStyle5
        Me.AmountColumn.HeaderText = "Amount"
        Me.AmountColumn.Name = "Amount"
        Me.AmountColumn.ReadOnly = True
        Me.AmountColumn.Width = 150
        '
        'TwentyNineLabel
        '
        Me.TwentyNineLabel.AutoSize = True
        Me.TwentyNineLabel.Location = New System.Drawing.Point(790, 32)
        Me.TwentyNineLabel.Name = "Label29"
        Me.TwentyNineLabel.Size = New System.Drawing.Size(81, 15)
        Me.TwentyNineLabel.TabIndex = 168
        Me.TwentyNineLabel.Text = "Shipping Date"
        '
        'NinthLabel
        '
        Me.NinthLabel.AutoSize = True
        Me.NinthLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.NinthLabel.Location = New System.Drawing.Point(384, 21)
        Me.NinthLabel.Name = "Label9"
        Me.NinthLabel.Size = New System.Drawing.Size(29, 13)
        Me.NinthLabel.TabIndex = 139
        Me.NinthLabel.Text = "Unit"
        '
        'TwelfthLabel
        '
        Me.TwelfthLabel.AutoSize = True
        Me.TwelfthLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TwelfthLabel.ForeColor = System.Drawing.Color.Red
        Me.TwelfthLabel.Location = New System.Drawing.Point(596, 17)
        Me.TwelfthLabel.Name = "Label12"
        Me.TwelfthLabel.Size = New System.Drawing.Size(12, 15)
        Me.TwelfthLabel.TabIndex = 133
        Me.TwelfthLabel.Text = "*"
        '
        'ReferenceCheckBox
        '
        Me.ReferenceCheckBox.AutoSize = True
        Me.ReferenceCheckBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ReferenceCheckBox.Location = New System.Drawing.Point(12, 519)
        Me.ReferenceCheckBox.Name = "chkref"
        Me.ReferenceCheckBox.Size = New System.Drawing.Size(100, 19)
        Me.ReferenceCheckBox.TabIndex = 23
        Me.ReferenceCheckBox.Text = "Add reference"
        Me.ReferenceCheckBox.UseVisualStyleBackColor = True
        '
        'ThirtyTwoLabel
        '
        Me.ThirtyTwoLabel.AutoSize = True
        Me.ThirtyTwoLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.ThirtyTwoLabel.Location = New System.Drawing.Point(772, 21)
        Me.ThirtyTwoLabel.Name = "Label32"
        Me.ThirtyTwoLabel.Size = New System.Drawing.Size(49, 13)
        Me.ThirtyTwoLabel.TabIndex = 164
        Me.ThirtyTwoLabel.Text = "Disc. (%)"
        '
        'TwentyFourLabel
        '
        Me.TwentyFourLabel.AutoSize = True
        Me.TwentyFourLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.TwentyFourLabel.Location = New System.Drawing.Point(466, 21)
        Me.TwentyFourLabel.Name = "Label24"
        Me.TwentyFourLabel.Size = New System.Drawing.Size(27, 13)
        Me.TwentyFourLabel.TabIndex = 12
        Me.TwentyFourLabel.Text = "Qty."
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
        Me.SaveButton.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SaveButton.Location = New System.Drawing.Point(1028, 0)
        Me.SaveButton.Name = "btnsave"
        Me.SaveButton.Size = New System.Drawing.Size(130, 35)
        Me.SaveButton.TabIndex = 31
        Me.SaveButton.Text = "     Save"
        Me.SaveButton.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SaveButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip.SetToolTip(Me.SaveButton, "Ctrl + S")
        Me.SaveButton.UseVisualStyleBackColor = False
        '
        'PrintButton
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
        Me.ToolTip.SetToolTip(Me.PrintButton, "Ctrl + P")
        Me.PrintButton.UseVisualStyleBackColor = False
        '
        'CalcButton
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
        Me.ToolTip.SetToolTip(Me.CalcButton, "Calculator")
        Me.CalcButton.UseVisualStyleBackColor = False
        '
        'ReminderButton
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
        Me.ToolTip.SetToolTip(Me.ReminderButton, "Reminder")
        Me.ReminderButton.UseVisualStyleBackColor = False
        '
        'ItemAddButton2
        '
        Me.ItemAddButton2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ItemAddButton2.Image = ImageResources.IconAddNewBlue18
        Me.ItemAddButton2.Location = New System.Drawing.Point(335, 18)
        Me.ItemAddButton2.Name = "btnitemadd"
        Me.ItemAddButton2.Size = New System.Drawing.Size(19, 18)
        Me.ItemAddButton2.TabIndex = 333
        Me.ItemAddButton2.TabStop = False
        Me.ToolTip.SetToolTip(Me.ItemAddButton2, "Add new item (F2)")
        '
        'ItemSearchButton
        '
        Me.ItemSearchButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ItemSearchButton.Image = ImageResources.IconWebSearchBlue18
        Me.ItemSearchButton.Location = New System.Drawing.Point(362, 18)
        Me.ItemSearchButton.Name = "btnitemsearch"
        Me.ItemSearchButton.Size = New System.Drawing.Size(19, 18)
        Me.ItemSearchButton.TabIndex = 332
        Me.ItemSearchButton.TabStop = False
        Me.ToolTip.SetToolTip(Me.ItemSearchButton, "Item search (F1)")
        '
        'ContextMenu
        '
        Me.ContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ModifyMenuItem, Me.DeleteMenuItem})
        Me.ContextMenu.Name = "ContextMenuStrip1"
        Me.ContextMenu.Size = New System.Drawing.Size(148, 48)
        Me.ContextMenu.Text = "Manage Subscription"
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
        'TypeComboBox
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
        'ThirteenthLabel
        '
        Me.ThirteenthLabel.AutoSize = True
        Me.ThirteenthLabel.Location = New System.Drawing.Point(6, 102)
        Me.ThirteenthLabel.Name = "Label13"
        Me.ThirteenthLabel.Size = New System.Drawing.Size(49, 15)
        Me.ThirteenthLabel.TabIndex = 137
        Me.ThirteenthLabel.Text = "Address"
        '
        'MobileMandatoryLabel
        '
        Me.MobileMandatoryLabel.AutoSize = True
        Me.MobileMandatoryLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MobileMandatoryLabel.ForeColor = System.Drawing.Color.Red
        Me.MobileMandatoryLabel.Location = New System.Drawing.Point(469, 65)
        Me.MobileMandatoryLabel.Name = "lblmobilemandatory"
        Me.MobileMandatoryLabel.Size = New System.Drawing.Size(12, 15)
        Me.MobileMandatoryLabel.TabIndex = 129
        Me.MobileMandatoryLabel.Text = "*"
        '
        'ThirdLabel
        '
        Me.ThirdLabel.AutoSize = True
        Me.ThirdLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ThirdLabel.ForeColor = System.Drawing.Color.Red
        Me.ThirdLabel.Location = New System.Drawing.Point(63, 29)
        Me.ThirdLabel.Name = "Label3"
        Me.ThirdLabel.Size = New System.Drawing.Size(12, 15)
        Me.ThirdLabel.TabIndex = 128
        Me.ThirdLabel.Text = "*"
        '
        'TwentyFiveLabel
        '
        Me.TwentyFiveLabel.AutoSize = True
        Me.TwentyFiveLabel.Location = New System.Drawing.Point(403, 68)
        Me.TwentyFiveLabel.Name = "Label25"
        Me.TwentyFiveLabel.Size = New System.Drawing.Size(71, 15)
        Me.TwentyFiveLabel.TabIndex = 30
        Me.TwentyFiveLabel.Text = "Contact No."
        '
        'FirstLabel
        '
        Me.FirstLabel.AutoSize = True
        Me.FirstLabel.Location = New System.Drawing.Point(6, 32)
        Me.FirstLabel.Name = "Label1"
        Me.FirstLabel.Size = New System.Drawing.Size(60, 15)
        Me.FirstLabel.TabIndex = 10
        Me.FirstLabel.Text = "Note Type"
        '
        'DeliveryTermsTextBox
        '
        Me.DeliveryTermsTextBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.DeliveryTermsTextBox.Location = New System.Drawing.Point(9, 18)
        Me.DeliveryTermsTextBox.MaxLength = 200
        Me.DeliveryTermsTextBox.Multiline = True
        Me.DeliveryTermsTextBox.Name = "txtdeliveryterms"
        Me.DeliveryTermsTextBox.Size = New System.Drawing.Size(252, 50)
        Me.DeliveryTermsTextBox.TabIndex = 156
        '
        'RemarksTextBox
        '
        Me.RemarksTextBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.RemarksTextBox.Location = New System.Drawing.Point(9, 18)
        Me.RemarksTextBox.MaxLength = 150
        Me.RemarksTextBox.Multiline = True
        Me.RemarksTextBox.Name = "txtremarks"
        Me.RemarksTextBox.Size = New System.Drawing.Size(252, 50)
        Me.RemarksTextBox.TabIndex = 214
        '
        'AddressTextBox
        '
        Me.AddressTextBox.Location = New System.Drawing.Point(107, 99)
        Me.AddressTextBox.MaxLength = 200
        Me.AddressTextBox.Name = "txtaddress"
        Me.AddressTextBox.Size = New System.Drawing.Size(220, 23)
        Me.AddressTextBox.TabIndex = 7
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
        'GroupBox
        '
        Me.GroupBox.Controls.Add(Me.UoMErrorPicture2)
        Me.GroupBox.Controls.Add(Me.LinkAreaCalculator)
        Me.GroupBox.Controls.Add(Me.ItemAddButton2)
        Me.GroupBox.Controls.Add(Me.ItemSearchButton)
        Me.GroupBox.Controls.Add(Me.QuantityLabel)
        Me.GroupBox.Controls.Add(Me.UnitSignLabel2)
        Me.GroupBox.Controls.Add(Me.MrpTextBox2)
        Me.GroupBox.Controls.Add(Me.MrpLabel2)
        Me.GroupBox.Controls.Add(Me.BarcodeLabel)
        Me.GroupBox.Controls.Add(Me.TransactionsGrid)
        Me.GroupBox.Controls.Add(Me.ItemTaxComboBox)
        Me.GroupBox.Controls.Add(Me.ItemTaxLabel)
        Me.GroupBox.Controls.Add(Me.ItemsListBox)
        Me.GroupBox.Controls.Add(Me.ItemTextBox)
        Me.GroupBox.Controls.Add(Me.CessComboBox)
        Me.GroupBox.Controls.Add(Me.CessLabel)
        Me.GroupBox.Controls.Add(Me.DiscountCalPicture)
        Me.GroupBox.Controls.Add(Me.SalePriceCalPicture)
        Me.GroupBox.Controls.Add(Me.PriceInfoLabel)
        Me.GroupBox.Controls.Add(Me.CodeTextBox)
        Me.GroupBox.Controls.Add(Me.TaggingTextLabel)
        Me.GroupBox.Controls.Add(Me.UnitComboBox)
        Me.GroupBox.Controls.Add(Me.CodeRadio)
        Me.GroupBox.Controls.Add(Me.DescriptionLabel)
        Me.GroupBox.Controls.Add(Me.ProductDescriptionTextBox)
        Me.GroupBox.Controls.Add(Me.SevenPicture)
        Me.GroupBox.Controls.Add(Me.TaggingRadio)
        Me.GroupBox.Controls.Add(Me.ErrorSalePricePicture)
        Me.GroupBox.Controls.Add(Me.ErrorQtyPicture)
        Me.GroupBox.Controls.Add(Me.ErrorProductPicture)
        Me.GroupBox.Controls.Add(Me.SignOneLabel)
        Me.GroupBox.Controls.Add(Me.EighteenthLabel)
        Me.GroupBox.Controls.Add(Me.SignTwoLabel)
        Me.GroupBox.Controls.Add(Me.ProductDiscountTextBox)
        Me.GroupBox.Controls.Add(Me.ThirtyTwoLabel)
        Me.GroupBox.Controls.Add(Me.NinthLabel)
        Me.GroupBox.Controls.Add(Me.TwelfthLabel)
        Me.GroupBox.Controls.Add(Me.TenthLabel)
        Me.GroupBox.Controls.Add(Me.AddButton)
        Me.GroupBox.Controls.Add(Me.EleventhLabel)
        Me.GroupBox.Controls.Add(Me.FirstGrid)
        Me.GroupBox.Controls.Add(Me.TotalPriceTextBox)
        Me.GroupBox.Controls.Add(Me.FourteenthLabel)
        Me.GroupBox.Controls.Add(Me.SalePriceTextBox)
        Me.GroupBox.Controls.Add(Me.SeventeenthLabel)
        Me.GroupBox.Controls.Add(Me.TwentyTwoLabel)
        Me.GroupBox.Controls.Add(Me.QtyTextBox)
        Me.GroupBox.Controls.Add(Me.TwentyFourLabel)
        Me.GroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.GroupBox.Location = New System.Drawing.Point(12, 149)
        Me.GroupBox.Name = "GroupBox1"
        Me.GroupBox.Size = New System.Drawing.Size(1150, 305)
        Me.GroupBox.TabIndex = 254
        Me.GroupBox.TabStop = False
        Me.GroupBox.Text = "Particulars"
        '
        'UoMErrorPicture2
        '
        Me.UoMErrorPicture2.Image = ImageResources.IconError16
        Me.UoMErrorPicture2.Location = New System.Drawing.Point(418, 20)
        Me.UoMErrorPicture2.Name = "ErrorUoM"
        Me.UoMErrorPicture2.Size = New System.Drawing.Size(16, 16)
        Me.UoMErrorPicture2.TabIndex = 325
        Me.UoMErrorPicture2.TabStop = False
        Me.UoMErrorPicture2.Visible = False
        '
        'LinkAreaCalculator
        '
        Me.LinkAreaCalculator.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.LinkAreaCalculator.Location = New System.Drawing.Point(430, 17)
        Me.LinkAreaCalculator.Name = "LinkAreaCalculator"
        Me.LinkAreaCalculator.Size = New System.Drawing.Size(35, 20)
        Me.LinkAreaCalculator.TabIndex = 334
        Me.LinkAreaCalculator.TabStop = True
        Me.LinkAreaCalculator.Text = "Area"
        Me.LinkAreaCalculator.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LinkAreaCalculator.Visible = False
        '
        'QuantityLabel
        '
        Me.QuantityLabel.AutoSize = True
        Me.QuantityLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QuantityLabel.ForeColor = System.Drawing.Color.Red
        Me.QuantityLabel.Location = New System.Drawing.Point(408, 16)
        Me.QuantityLabel.Name = "Label4"
        Me.QuantityLabel.Size = New System.Drawing.Size(12, 15)
        Me.QuantityLabel.TabIndex = 326
        Me.QuantityLabel.Text = "*"
        '
        'UnitSignLabel2
        '
        Me.UnitSignLabel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.UnitSignLabel2.ForeColor = System.Drawing.Color.White
        Me.UnitSignLabel2.Location = New System.Drawing.Point(660, 37)
        Me.UnitSignLabel2.Name = "lblsign3"
        Me.UnitSignLabel2.Size = New System.Drawing.Size(30, 23)
        Me.UnitSignLabel2.TabIndex = 324
        Me.UnitSignLabel2.Text = "Rs."
        Me.UnitSignLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MrpTextBox2
        '
        Me.MrpTextBox2.Location = New System.Drawing.Point(689, 37)
        Me.MrpTextBox2.MaxLength = 10
        Me.MrpTextBox2.Name = "txtmrp"
        Me.MrpTextBox2.Size = New System.Drawing.Size(75, 23)
        Me.MrpTextBox2.TabIndex = 15
        '
        'MrpLabel2
        '
        Me.MrpLabel2.AutoSize = True
        Me.MrpLabel2.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.MrpLabel2.Location = New System.Drawing.Point(658, 21)
        Me.MrpLabel2.Name = "Label7"
        Me.MrpLabel2.Size = New System.Drawing.Size(39, 13)
        Me.MrpLabel2.TabIndex = 323
        Me.MrpLabel2.Text = "M.R.P."
        '
        'BarcodeLabel
        '
        Me.BarcodeLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.BarcodeLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BarcodeLabel.ForeColor = System.Drawing.Color.White
        Me.BarcodeLabel.Location = New System.Drawing.Point(7, 37)
        Me.BarcodeLabel.Name = "lblbarcode"
        Me.BarcodeLabel.Size = New System.Drawing.Size(30, 23)
        Me.BarcodeLabel.TabIndex = 311
        Me.BarcodeLabel.Text = "IIIIII"
        Me.BarcodeLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TransactionsGrid
        '
        Me.TransactionsGrid.AllowUserToAddRows = False
        Me.TransactionsGrid.AllowUserToDeleteRows = False
        Me.TransactionsGrid.AllowUserToResizeColumns = False
        Me.TransactionsGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TransactionsGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle6
        Me.TransactionsGrid.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TransactionsGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TransactionsGrid.CausesValidation = False
        Me.TransactionsGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.Silver
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle7.Padding = New System.Windows.Forms.Padding(0, 2, 0, 2)
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.TransactionsGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.TransactionsGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.TransactionsGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.PurchaseDateColumn2, Me.SpareColumnOne2, Me.SpareColumnTwo2, Me.LastUnitColumn, Me.SpareColumnThree})
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.TransactionsGrid.DefaultCellStyle = DataGridViewCellStyle8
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
        Me.TransactionsGrid.TabIndex = 310
        Me.TransactionsGrid.TabStop = False
        Me.TransactionsGrid.Visible = False
        '
        'PurchaseDateColumn2
        '
        Me.PurchaseDateColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.PurchaseDateColumn2.DataPropertyName = "TranDate"
        DataGridViewCellStyle9.Format = "dd-MMM-yy"
        Me.PurchaseDateColumn2.DefaultCellStyle = DataGridViewCellStyle9
        Me.PurchaseDateColumn2.HeaderText = "Date"
        Me.PurchaseDateColumn2.Name = "PurchaseDate"
        Me.PurchaseDateColumn2.ReadOnly = True
        Me.PurchaseDateColumn2.Width = 65
        '
        'SpareColumnOne2
        '
        Me.SpareColumnOne2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SpareColumnOne2.DataPropertyName = "ClientName"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.SpareColumnOne2.DefaultCellStyle = DataGridViewCellStyle10
        Me.SpareColumnOne2.FillWeight = 97.46193!
        Me.SpareColumnOne2.HeaderText = "Customer"
        Me.SpareColumnOne2.Name = "DataGridViewTextBoxColumn3"
        Me.SpareColumnOne2.ReadOnly = True
        Me.SpareColumnOne2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.SpareColumnOne2.Width = 285
        '
        'SpareColumnTwo2
        '
        Me.SpareColumnTwo2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SpareColumnTwo2.DataPropertyName = "Qty"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.SpareColumnTwo2.DefaultCellStyle = DataGridViewCellStyle11
        Me.SpareColumnTwo2.HeaderText = "Qty."
        Me.SpareColumnTwo2.Name = "DataGridViewTextBoxColumn4"
        Me.SpareColumnTwo2.ReadOnly = True
        Me.SpareColumnTwo2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.SpareColumnTwo2.Width = 60
        '
        'LastUnitColumn
        '
        Me.LastUnitColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.LastUnitColumn.DataPropertyName = "Unit"
        Me.LastUnitColumn.HeaderText = "UoM"
        Me.LastUnitColumn.Name = "LastUnit"
        Me.LastUnitColumn.ReadOnly = True
        Me.LastUnitColumn.Width = 60
        '
        'SpareColumnThree
        '
        Me.SpareColumnThree.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SpareColumnThree.DataPropertyName = "SalePrice"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle12.NullValue = Nothing
        Me.SpareColumnThree.DefaultCellStyle = DataGridViewCellStyle12
        Me.SpareColumnThree.HeaderText = "Price"
        Me.SpareColumnThree.Name = "DataGridViewTextBoxColumn6"
        Me.SpareColumnThree.ReadOnly = True
        Me.SpareColumnThree.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.SpareColumnThree.Width = 80
        '
        'ItemTaxComboBox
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
        'ItemTaxLabel
        '
        Me.ItemTaxLabel.AutoSize = True
        Me.ItemTaxLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.ItemTaxLabel.Location = New System.Drawing.Point(857, 21)
        Me.ItemTaxLabel.Name = "Label31"
        Me.ItemTaxLabel.Size = New System.Drawing.Size(41, 13)
        Me.ItemTaxLabel.TabIndex = 283
        Me.ItemTaxLabel.Text = "Tax (%)"
        '
        'ItemsListBox
        '
        Me.ItemsListBox.CausesValidation = False
        Me.ItemsListBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ItemsListBox.ItemHeight = 15
        Me.ItemsListBox.Location = New System.Drawing.Point(163, 61)
        Me.ItemsListBox.Name = "listitems"
        Me.ItemsListBox.Size = New System.Drawing.Size(299, 199)
        Me.ItemsListBox.TabIndex = 279
        Me.ItemsListBox.TabStop = False
        Me.ItemsListBox.UseTabStops = False
        Me.ItemsListBox.Visible = False
        '
        'ItemTextBox
        '
        Me.ItemTextBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ItemTextBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.ItemTextBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ItemTextBox.Location = New System.Drawing.Point(163, 37)
        Me.ItemTextBox.MaxLength = 50
        Me.ItemTextBox.Name = "txtitem"
        Me.ItemTextBox.Size = New System.Drawing.Size(218, 23)
        Me.ItemTextBox.TabIndex = 11
        '
        'CessComboBox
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
        'CessLabel
        '
        Me.CessLabel.AutoSize = True
        Me.CessLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.CessLabel.Location = New System.Drawing.Point(924, 21)
        Me.CessLabel.Name = "Label38"
        Me.CessLabel.Size = New System.Drawing.Size(48, 13)
        Me.CessLabel.TabIndex = 227
        Me.CessLabel.Text = "Cess (%)"
        '
        'DiscountCalPicture
        '
        Me.DiscountCalPicture.Cursor = System.Windows.Forms.Cursors.Hand
        Me.DiscountCalPicture.Image = ImageResources.IconCalculatorBlue18
        Me.DiscountCalPicture.Location = New System.Drawing.Point(836, 18)
        Me.DiscountCalPicture.Name = "btndiscountcal"
        Me.DiscountCalPicture.Size = New System.Drawing.Size(18, 18)
        Me.DiscountCalPicture.TabIndex = 223
        Me.DiscountCalPicture.TabStop = False
        '
        'SalePriceCalPicture
        '
        Me.SalePriceCalPicture.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SalePriceCalPicture.Image = ImageResources.IconCalculatorBlue18
        Me.SalePriceCalPicture.Location = New System.Drawing.Point(636, 18)
        Me.SalePriceCalPicture.Name = "btnsalepricecal"
        Me.SalePriceCalPicture.Size = New System.Drawing.Size(18, 18)
        Me.SalePriceCalPicture.TabIndex = 222
        Me.SalePriceCalPicture.TabStop = False
        '
        'UnitComboBox
        '
        Me.UnitComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.UnitComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.UnitComboBox.FormattingEnabled = True
        Me.UnitComboBox.Location = New System.Drawing.Point(387, 37)
        Me.UnitComboBox.MaxLength = 10
        Me.UnitComboBox.Name = "cmbuom"
        Me.UnitComboBox.Size = New System.Drawing.Size(75, 23)
        Me.UnitComboBox.TabIndex = 12
        '
        'DescriptionLabel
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
        'ProductDescriptionTextBox
        '
        Me.ProductDescriptionTextBox.AcceptsReturn = True
        Me.ProductDescriptionTextBox.Location = New System.Drawing.Point(163, 66)
        Me.ProductDescriptionTextBox.MaxLength = 1000
        Me.ProductDescriptionTextBox.Multiline = True
        Me.ProductDescriptionTextBox.Name = "txtproddesc"
        Me.ProductDescriptionTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.ProductDescriptionTextBox.Size = New System.Drawing.Size(938, 36)
        Me.ProductDescriptionTextBox.TabIndex = 20
        '
        'SevenPicture
        '
        Me.SevenPicture.Image = ImageResources.IconError16
        Me.SevenPicture.Location = New System.Drawing.Point(1085, 20)
        Me.SevenPicture.Name = "PictureBox7"
        Me.SevenPicture.Size = New System.Drawing.Size(16, 16)
        Me.SevenPicture.TabIndex = 190
        Me.SevenPicture.TabStop = False
        Me.SevenPicture.Visible = False
        '
        'ErrorSalePricePicture
        '
        Me.ErrorSalePricePicture.Image = ImageResources.IconError16
        Me.ErrorSalePricePicture.Location = New System.Drawing.Point(614, 20)
        Me.ErrorSalePricePicture.Name = "ErrorSalePrice"
        Me.ErrorSalePricePicture.Size = New System.Drawing.Size(16, 16)
        Me.ErrorSalePricePicture.TabIndex = 189
        Me.ErrorSalePricePicture.TabStop = False
        Me.ErrorSalePricePicture.Visible = False
        '
        'ErrorQtyPicture
        '
        Me.ErrorQtyPicture.Image = ImageResources.IconError16
        Me.ErrorQtyPicture.Location = New System.Drawing.Point(527, 20)
        Me.ErrorQtyPicture.Name = "ErrorQty"
        Me.ErrorQtyPicture.Size = New System.Drawing.Size(16, 16)
        Me.ErrorQtyPicture.TabIndex = 188
        Me.ErrorQtyPicture.TabStop = False
        Me.ErrorQtyPicture.Visible = False
        '
        'ErrorProductPicture
        '
        Me.ErrorProductPicture.Image = ImageResources.IconError16
        Me.ErrorProductPicture.Location = New System.Drawing.Point(235, 20)
        Me.ErrorProductPicture.Name = "ErrorProduct"
        Me.ErrorProductPicture.Size = New System.Drawing.Size(16, 16)
        Me.ErrorProductPicture.TabIndex = 166
        Me.ErrorProductPicture.TabStop = False
        Me.ErrorProductPicture.Visible = False
        '
        'TenthLabel
        '
        Me.TenthLabel.AutoSize = True
        Me.TenthLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TenthLabel.ForeColor = System.Drawing.Color.Red
        Me.TenthLabel.Location = New System.Drawing.Point(217, 17)
        Me.TenthLabel.Name = "Label10"
        Me.TenthLabel.Size = New System.Drawing.Size(12, 15)
        Me.TenthLabel.TabIndex = 131
        Me.TenthLabel.Text = "*"
        '
        'AddButton
        '
        Me.AddButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.AddButton.FlatAppearance.BorderSize = 0
        Me.AddButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.AddButton.Image = ImageResources.IconAddNew35
        Me.AddButton.Location = New System.Drawing.Point(1107, 45)
        Me.AddButton.Name = "btnadd"
        Me.AddButton.Size = New System.Drawing.Size(35, 35)
        Me.AddButton.TabIndex = 21
        Me.AddButton.UseVisualStyleBackColor = True
        '
        'EleventhLabel
        '
        Me.EleventhLabel.AutoSize = True
        Me.EleventhLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EleventhLabel.ForeColor = System.Drawing.Color.Red
        Me.EleventhLabel.Location = New System.Drawing.Point(489, 16)
        Me.EleventhLabel.Name = "Label11"
        Me.EleventhLabel.Size = New System.Drawing.Size(12, 15)
        Me.EleventhLabel.TabIndex = 132
        Me.EleventhLabel.Text = "*"
        '
        'FirstGrid
        '
        Me.FirstGrid.AllowUserToAddRows = False
        Me.FirstGrid.AllowUserToDeleteRows = False
        Me.FirstGrid.AllowUserToResizeColumns = False
        Me.FirstGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.FirstGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle13
        Me.FirstGrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.FirstGrid.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.FirstGrid.BackgroundColor = System.Drawing.SystemColors.Info
        Me.FirstGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FirstGrid.CausesValidation = False
        Me.FirstGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle14.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle14.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle14.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.FirstGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle14
        Me.FirstGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.FirstGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SerialNoColumn, Me.SessionColumn, Me.QuantityColumn, Me.UoMColumn, Me.PurchasePriceColumn2, Me.DiscountColumn2, Me.GstRateColumn, Me.CessColumn, Me.TotalPriceColumn})
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle15.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle15.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle15.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.FirstGrid.DefaultCellStyle = DataGridViewCellStyle15
        Me.FirstGrid.EnableHeadersVisualStyles = False
        Me.FirstGrid.Location = New System.Drawing.Point(10, 111)
        Me.FirstGrid.MultiSelect = False
        Me.FirstGrid.Name = "DataGridView1"
        Me.FirstGrid.ReadOnly = True
        Me.FirstGrid.RowHeadersVisible = False
        Me.FirstGrid.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.FirstGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.FirstGrid.ShowCellErrors = False
        Me.FirstGrid.ShowCellToolTips = False
        Me.FirstGrid.ShowEditingIcon = False
        Me.FirstGrid.ShowRowErrors = False
        Me.FirstGrid.Size = New System.Drawing.Size(1132, 188)
        Me.FirstGrid.TabIndex = 51
        Me.FirstGrid.TabStop = False
        '
        'SerialNoColumn
        '
        Me.SerialNoColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SerialNoColumn.DataPropertyName = "Id"
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle16.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        Me.SerialNoColumn.DefaultCellStyle = DataGridViewCellStyle16
        Me.SerialNoColumn.FillWeight = 2.538071!
        Me.SerialNoColumn.HeaderText = "S. No."
        Me.SerialNoColumn.Name = "SerialNo"
        Me.SerialNoColumn.ReadOnly = True
        Me.SerialNoColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.SerialNoColumn.Width = 65
        '
        'SessionColumn
        '
        Me.SessionColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SessionColumn.DataPropertyName = "ItemNameDescription"
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle17.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.SessionColumn.DefaultCellStyle = DataGridViewCellStyle17
        Me.SessionColumn.FillWeight = 97.46193!
        Me.SessionColumn.HeaderText = "Item Name"
        Me.SessionColumn.Name = "Session"
        Me.SessionColumn.ReadOnly = True
        Me.SessionColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.SessionColumn.Width = 400
        '
        'QuantityColumn
        '
        Me.QuantityColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.QuantityColumn.DataPropertyName = "UIQty"
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.QuantityColumn.DefaultCellStyle = DataGridViewCellStyle18
        Me.QuantityColumn.HeaderText = "Quantity"
        Me.QuantityColumn.Name = "Quantity"
        Me.QuantityColumn.ReadOnly = True
        Me.QuantityColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.QuantityColumn.Width = 75
        '
        'UoMColumn
        '
        Me.UoMColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.UoMColumn.DataPropertyName = "UIUoM"
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.UoMColumn.DefaultCellStyle = DataGridViewCellStyle19
        Me.UoMColumn.HeaderText = "Unit"
        Me.UoMColumn.Name = "UoM"
        Me.UoMColumn.ReadOnly = True
        Me.UoMColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.UoMColumn.Width = 75
        '
        'PurchasePriceColumn2
        '
        Me.PurchasePriceColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.PurchasePriceColumn2.DataPropertyName = "SalePrice"
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.PurchasePriceColumn2.DefaultCellStyle = DataGridViewCellStyle20
        Me.PurchasePriceColumn2.HeaderText = "Price/Unit"
        Me.PurchasePriceColumn2.Name = "PurchasePrice"
        Me.PurchasePriceColumn2.ReadOnly = True
        Me.PurchasePriceColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.PurchasePriceColumn2.Width = 150
        '
        'DiscountColumn2
        '
        Me.DiscountColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DiscountColumn2.DataPropertyName = "DiscountPercent"
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DiscountColumn2.DefaultCellStyle = DataGridViewCellStyle21
        Me.DiscountColumn2.HeaderText = "Disc (%)"
        Me.DiscountColumn2.Name = "Discount"
        Me.DiscountColumn2.ReadOnly = True
        Me.DiscountColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DiscountColumn2.Width = 75
        '
        'GstRateColumn
        '
        Me.GstRateColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.GstRateColumn.DataPropertyName = "IGSTRate"
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.GstRateColumn.DefaultCellStyle = DataGridViewCellStyle22
        Me.GstRateColumn.HeaderText = "Tax (%)"
        Me.GstRateColumn.Name = "GSTRate"
        Me.GstRateColumn.ReadOnly = True
        Me.GstRateColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.GstRateColumn.Width = 75
        '
        'CessColumn
        '
        Me.CessColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.CessColumn.DataPropertyName = "CessRate"
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.CessColumn.DefaultCellStyle = DataGridViewCellStyle23
        Me.CessColumn.HeaderText = "Cess (%)"
        Me.CessColumn.Name = "Cess"
        Me.CessColumn.ReadOnly = True
        Me.CessColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.CessColumn.Width = 75
        '
        'TotalPriceColumn
        '
        Me.TotalPriceColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.TotalPriceColumn.DataPropertyName = "TotalPrice"
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle24.Padding = New System.Windows.Forms.Padding(0, 0, 20, 0)
        Me.TotalPriceColumn.DefaultCellStyle = DataGridViewCellStyle24
        Me.TotalPriceColumn.HeaderText = "Amount"
        Me.TotalPriceColumn.Name = "TotalPrice"
        Me.TotalPriceColumn.ReadOnly = True
        Me.TotalPriceColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.TotalPriceColumn.Width = 150
        '
        'TotalPriceTextBox
        '
        Me.TotalPriceTextBox.Location = New System.Drawing.Point(1026, 37)
        Me.TotalPriceTextBox.MaxLength = 10
        Me.TotalPriceTextBox.Name = "txttotalprice"
        Me.TotalPriceTextBox.ReadOnly = True
        Me.TotalPriceTextBox.Size = New System.Drawing.Size(75, 23)
        Me.TotalPriceTextBox.TabIndex = 19
        Me.TotalPriceTextBox.TabStop = False
        '
        'FourteenthLabel
        '
        Me.FourteenthLabel.AutoSize = True
        Me.FourteenthLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.FourteenthLabel.Location = New System.Drawing.Point(995, 21)
        Me.FourteenthLabel.Name = "Label14"
        Me.FourteenthLabel.Size = New System.Drawing.Size(48, 13)
        Me.FourteenthLabel.TabIndex = 49
        Me.FourteenthLabel.Text = "Amount"
        '
        'SalePriceTextBox
        '
        Me.SalePriceTextBox.Location = New System.Drawing.Point(579, 37)
        Me.SalePriceTextBox.MaxLength = 10
        Me.SalePriceTextBox.Name = "txtsaleprice"
        Me.SalePriceTextBox.Size = New System.Drawing.Size(75, 23)
        Me.SalePriceTextBox.TabIndex = 14
        '
        'SeventeenthLabel
        '
        Me.SeventeenthLabel.AutoSize = True
        Me.SeventeenthLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.SeventeenthLabel.Location = New System.Drawing.Point(545, 21)
        Me.SeventeenthLabel.Name = "Label17"
        Me.SeventeenthLabel.Size = New System.Drawing.Size(55, 13)
        Me.SeventeenthLabel.TabIndex = 47
        Me.SeventeenthLabel.Text = "Sale Price"
        '
        'TwentyTwoLabel
        '
        Me.TwentyTwoLabel.AutoSize = True
        Me.TwentyTwoLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.TwentyTwoLabel.Location = New System.Drawing.Point(160, 21)
        Me.TwentyTwoLabel.Name = "Label22"
        Me.TwentyTwoLabel.Size = New System.Drawing.Size(61, 13)
        Me.TwentyTwoLabel.TabIndex = 10
        Me.TwentyTwoLabel.Text = "Item Name"
        '
        'QtyTextBox
        '
        Me.QtyTextBox.Location = New System.Drawing.Point(468, 37)
        Me.QtyTextBox.MaxLength = 10
        Me.QtyTextBox.Name = "txtqty"
        Me.QtyTextBox.Size = New System.Drawing.Size(75, 23)
        Me.QtyTextBox.TabIndex = 13
        '
        'QtyLabel
        '
        Me.QtyLabel.AutoSize = True
        Me.QtyLabel.Location = New System.Drawing.Point(403, 102)
        Me.QtyLabel.Name = "Label23"
        Me.QtyLabel.Size = New System.Drawing.Size(88, 15)
        Me.QtyLabel.TabIndex = 146
        Me.QtyLabel.Text = "Place of Supply"
        '
        'ClientRadio
        '
        Me.ClientRadio.AutoSize = True
        Me.ClientRadio.Location = New System.Drawing.Point(196, 66)
        Me.ClientRadio.Name = "rbclient"
        Me.ClientRadio.Size = New System.Drawing.Size(99, 19)
        Me.ClientRadio.TabIndex = 4
        Me.ClientRadio.Text = "Customer A/c"
        Me.ClientRadio.UseVisualStyleBackColor = True
        '
        'ShippingAmountTextBox
        '
        Me.ShippingAmountTextBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ShippingAmountTextBox.Location = New System.Drawing.Point(153, 560)
        Me.ShippingAmountTextBox.MaxLength = 10
        Me.ShippingAmountTextBox.Name = "txtshippingamt"
        Me.ShippingAmountTextBox.Size = New System.Drawing.Size(50, 23)
        Me.ShippingAmountTextBox.TabIndex = 27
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
        Me.ClientGstinLabel.AutoSize = True
        Me.ClientGstinLabel.Location = New System.Drawing.Point(790, 102)
        Me.ClientGstinLabel.Name = "Label26"
        Me.ClientGstinLabel.Size = New System.Drawing.Size(94, 15)
        Me.ClientGstinLabel.TabIndex = 150
        Me.ClientGstinLabel.Text = "Customer GSTIN"
        '
        'StateComboBox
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
        'ClientGroupBox
        '
        Me.ClientGroupBox.Controls.Add(Me.PriceSelectLink)
        Me.ClientGroupBox.Controls.Add(Me.TwentyNineLabel)
        Me.ClientGroupBox.Controls.Add(Me.ValidTillPicker)
        Me.ClientGroupBox.Controls.Add(Me.ErrorStatePicture)
        Me.ClientGroupBox.Controls.Add(Me.ClientLabel)
        Me.ClientGroupBox.Controls.Add(Me.ClientComboBox)
        Me.ClientGroupBox.Controls.Add(Me.ClientGstinTextBox)
        Me.ClientGroupBox.Controls.Add(Me.ClientGstinLabel)
        Me.ClientGroupBox.Controls.Add(Me.StateComboBox)
        Me.ClientGroupBox.Controls.Add(Me.QtyLabel)
        Me.ClientGroupBox.Controls.Add(Me.ClientRadio)
        Me.ClientGroupBox.Controls.Add(Me.GuestRadio)
        Me.ClientGroupBox.Controls.Add(Me.MobileLabel)
        Me.ClientGroupBox.Controls.Add(Me.MobileTextBox)
        Me.ClientGroupBox.Controls.Add(Me.ErrorClientPicture)
        Me.ClientGroupBox.Controls.Add(Me.ClientTextBox)
        Me.ClientGroupBox.Controls.Add(Me.ClientNameMandatoryLabel)
        Me.ClientGroupBox.Controls.Add(Me.ClientNameLabel)
        Me.ClientGroupBox.Controls.Add(Me.ReferenceLabel)
        Me.ClientGroupBox.Controls.Add(Me.TypeComboBox)
        Me.ClientGroupBox.Controls.Add(Me.AddressTextBox)
        Me.ClientGroupBox.Controls.Add(Me.ThirteenthLabel)
        Me.ClientGroupBox.Controls.Add(Me.ErrorMobilePicture)
        Me.ClientGroupBox.Controls.Add(Me.MobileMandatoryLabel)
        Me.ClientGroupBox.Controls.Add(Me.ThirdLabel)
        Me.ClientGroupBox.Controls.Add(Me.TwentyFiveLabel)
        Me.ClientGroupBox.Controls.Add(Me.DatePicker)
        Me.ClientGroupBox.Controls.Add(Me.FirstLabel)
        Me.ClientGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ClientGroupBox.Location = New System.Drawing.Point(12, 12)
        Me.ClientGroupBox.Name = "GroupBox7"
        Me.ClientGroupBox.Size = New System.Drawing.Size(1150, 131)
        Me.ClientGroupBox.TabIndex = 253
        Me.ClientGroupBox.TabStop = False
        Me.ClientGroupBox.Text = "Delivery note information"
        '
        'PriceSelectLink
        '
        Me.PriceSelectLink.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.PriceSelectLink.Location = New System.Drawing.Point(215, 9)
        Me.PriceSelectLink.Name = "LinkPriceSelect"
        Me.PriceSelectLink.Size = New System.Drawing.Size(112, 20)
        Me.PriceSelectLink.TabIndex = 271
        Me.PriceSelectLink.TabStop = True
        Me.PriceSelectLink.Text = "General"
        Me.PriceSelectLink.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.PriceSelectLink.Visible = False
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
        'ErrorStatePicture
        '
        Me.ErrorStatePicture.Image = ImageResources.IconError24
        Me.ErrorStatePicture.Location = New System.Drawing.Point(733, 98)
        Me.ErrorStatePicture.Name = "ErrorState"
        Me.ErrorStatePicture.Size = New System.Drawing.Size(24, 24)
        Me.ErrorStatePicture.TabIndex = 166
        Me.ErrorStatePicture.TabStop = False
        Me.ErrorStatePicture.Visible = False
        '
        'ClientLabel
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
        'ClientComboBox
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
        'GuestRadio
        '
        Me.GuestRadio.AutoSize = True
        Me.GuestRadio.Checked = True
        Me.GuestRadio.Location = New System.Drawing.Point(107, 66)
        Me.GuestRadio.Name = "rbguest"
        Me.GuestRadio.Size = New System.Drawing.Size(73, 19)
        Me.GuestRadio.TabIndex = 3
        Me.GuestRadio.TabStop = True
        Me.GuestRadio.Text = "Cash A/c"
        Me.GuestRadio.UseVisualStyleBackColor = True
        '
        'MobileLabel
        '
        Me.MobileLabel.AutoSize = True
        Me.MobileLabel.Location = New System.Drawing.Point(6, 67)
        Me.MobileLabel.Name = "Label6"
        Me.MobileLabel.Size = New System.Drawing.Size(38, 15)
        Me.MobileLabel.TabIndex = 158
        Me.MobileLabel.Text = "Bill To"
        '
        'MobileTextBox
        '
        Me.MobileTextBox.Location = New System.Drawing.Point(507, 64)
        Me.MobileTextBox.MaxLength = 10
        Me.MobileTextBox.Name = "txtmobile"
        Me.MobileTextBox.Size = New System.Drawing.Size(220, 23)
        Me.MobileTextBox.TabIndex = 5
        '
        'ErrorClientPicture
        '
        Me.ErrorClientPicture.Image = ImageResources.IconError24
        Me.ErrorClientPicture.Location = New System.Drawing.Point(1120, 63)
        Me.ErrorClientPicture.Name = "ErrorClient"
        Me.ErrorClientPicture.Size = New System.Drawing.Size(24, 24)
        Me.ErrorClientPicture.TabIndex = 156
        Me.ErrorClientPicture.TabStop = False
        Me.ErrorClientPicture.Visible = False
        '
        'ClientTextBox
        '
        Me.ClientTextBox.Location = New System.Drawing.Point(894, 64)
        Me.ClientTextBox.MaxLength = 50
        Me.ClientTextBox.Name = "txtclient"
        Me.ClientTextBox.Size = New System.Drawing.Size(220, 23)
        Me.ClientTextBox.TabIndex = 5
        Me.ClientTextBox.Visible = False
        '
        'ClientNameMandatoryLabel
        '
        Me.ClientNameMandatoryLabel.AutoSize = True
        Me.ClientNameMandatoryLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ClientNameMandatoryLabel.ForeColor = System.Drawing.Color.Red
        Me.ClientNameMandatoryLabel.Location = New System.Drawing.Point(845, 64)
        Me.ClientNameMandatoryLabel.Name = "lblclientnamemandatory"
        Me.ClientNameMandatoryLabel.Size = New System.Drawing.Size(12, 15)
        Me.ClientNameMandatoryLabel.TabIndex = 154
        Me.ClientNameMandatoryLabel.Text = "*"
        '
        'ClientNameLabel
        '
        Me.ClientNameLabel.AutoSize = True
        Me.ClientNameLabel.Location = New System.Drawing.Point(790, 67)
        Me.ClientNameLabel.Name = "lblclientname"
        Me.ClientNameLabel.Size = New System.Drawing.Size(59, 15)
        Me.ClientNameLabel.TabIndex = 153
        Me.ClientNameLabel.Text = "Customer"
        '
        'ReferenceLabel
        '
        Me.ReferenceLabel.AutoSize = True
        Me.ReferenceLabel.Location = New System.Drawing.Point(403, 32)
        Me.ReferenceLabel.Name = "Label21"
        Me.ReferenceLabel.Size = New System.Drawing.Size(31, 15)
        Me.ReferenceLabel.TabIndex = 144
        Me.ReferenceLabel.Text = "Date"
        '
        'ErrorMobilePicture
        '
        Me.ErrorMobilePicture.Image = ImageResources.IconError24
        Me.ErrorMobilePicture.Location = New System.Drawing.Point(733, 63)
        Me.ErrorMobilePicture.Name = "ErrorMobile"
        Me.ErrorMobilePicture.Size = New System.Drawing.Size(24, 24)
        Me.ErrorMobilePicture.TabIndex = 136
        Me.ErrorMobilePicture.TabStop = False
        Me.ErrorMobilePicture.Visible = False
        '
        'ReferenceTextBox
        '
        Me.ReferenceTextBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ReferenceTextBox.Location = New System.Drawing.Point(241, 517)
        Me.ReferenceTextBox.MaxLength = 20
        Me.ReferenceTextBox.Name = "txtref"
        Me.ReferenceTextBox.Size = New System.Drawing.Size(80, 23)
        Me.ReferenceTextBox.TabIndex = 25
        Me.ReferenceTextBox.Visible = False
        '
        'ShippingCurrencyLabel
        '
        Me.ShippingCurrencyLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.ShippingCurrencyLabel.ForeColor = System.Drawing.Color.White
        Me.ShippingCurrencyLabel.Location = New System.Drawing.Point(124, 560)
        Me.ShippingCurrencyLabel.Name = "lblshippingcurr"
        Me.ShippingCurrencyLabel.Size = New System.Drawing.Size(30, 23)
        Me.ShippingCurrencyLabel.TabIndex = 263
        Me.ShippingCurrencyLabel.Text = "Rs."
        Me.ShippingCurrencyLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ShippingCheckBox
        '
        Me.ShippingCheckBox.AutoSize = True
        Me.ShippingCheckBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ShippingCheckBox.Location = New System.Drawing.Point(12, 563)
        Me.ShippingCheckBox.Name = "chkshipping"
        Me.ShippingCheckBox.Size = New System.Drawing.Size(97, 19)
        Me.ShippingCheckBox.TabIndex = 26
        Me.ShippingCheckBox.Text = "Add shipping"
        Me.ShippingCheckBox.UseVisualStyleBackColor = True
        '
        'ShippingGroupBox
        '
        Me.ShippingGroupBox.Controls.Add(Me.DeliveryTermsTextBox)
        Me.ShippingGroupBox.Location = New System.Drawing.Point(601, 460)
        Me.ShippingGroupBox.Name = "GroupBox5"
        Me.ShippingGroupBox.Size = New System.Drawing.Size(270, 76)
        Me.ShippingGroupBox.TabIndex = 29
        Me.ShippingGroupBox.TabStop = False
        Me.ShippingGroupBox.Text = "Delivery Terms"
        '
        'PriceGroupBox
        '
        Me.PriceGroupBox.Controls.Add(Me.RemarksTextBox)
        Me.PriceGroupBox.Location = New System.Drawing.Point(601, 542)
        Me.PriceGroupBox.Name = "GroupBox4"
        Me.PriceGroupBox.Size = New System.Drawing.Size(270, 76)
        Me.PriceGroupBox.TabIndex = 30
        Me.PriceGroupBox.TabStop = False
        Me.PriceGroupBox.Text = "Remarks"
        '
        'DiscountPercentSignLabel
        '
        Me.DiscountPercentSignLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.DiscountPercentSignLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.DiscountPercentSignLabel.ForeColor = System.Drawing.Color.White
        Me.DiscountPercentSignLabel.Location = New System.Drawing.Point(173, 474)
        Me.DiscountPercentSignLabel.Name = "lbldiscpercentsign"
        Me.DiscountPercentSignLabel.Size = New System.Drawing.Size(30, 23)
        Me.DiscountPercentSignLabel.TabIndex = 301
        Me.DiscountPercentSignLabel.Text = "%"
        Me.DiscountPercentSignLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DiscountAllTextBox
        '
        Me.DiscountAllTextBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.DiscountAllTextBox.Location = New System.Drawing.Point(124, 474)
        Me.DiscountAllTextBox.MaxLength = 5
        Me.DiscountAllTextBox.Name = "txtdiscountall"
        Me.DiscountAllTextBox.Size = New System.Drawing.Size(50, 23)
        Me.DiscountAllTextBox.TabIndex = 21
        '
        'ApplyDiscountCheckBox
        '
        Me.ApplyDiscountCheckBox.AutoSize = True
        Me.ApplyDiscountCheckBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ApplyDiscountCheckBox.Location = New System.Drawing.Point(12, 476)
        Me.ApplyDiscountCheckBox.Name = "chkapplydisc"
        Me.ApplyDiscountCheckBox.Size = New System.Drawing.Size(103, 19)
        Me.ApplyDiscountCheckBox.TabIndex = 20
        Me.ApplyDiscountCheckBox.Text = "Add'l discount"
        Me.ApplyDiscountCheckBox.UseVisualStyleBackColor = True
        '
        'ShippingTaxComboBox
        '
        Me.ShippingTaxComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ShippingTaxComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ShippingTaxComboBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ShippingTaxComboBox.FormattingEnabled = True
        Me.ShippingTaxComboBox.Items.AddRange(New Object() {"5", "12", "18", "28"})
        Me.ShippingTaxComboBox.Location = New System.Drawing.Point(241, 560)
        Me.ShippingTaxComboBox.MaxLength = 5
        Me.ShippingTaxComboBox.Name = "cmbshippingtax"
        Me.ShippingTaxComboBox.Size = New System.Drawing.Size(80, 23)
        Me.ShippingTaxComboBox.TabIndex = 28
        Me.ShippingTaxComboBox.Visible = False
        '
        'ActionPanel
        '
        Me.ActionPanel.BackColor = System.Drawing.Color.Gainsboro
        Me.ActionPanel.Controls.Add(Me.SaveButton)
        Me.ActionPanel.Controls.Add(Me.PrintButton)
        Me.ActionPanel.Controls.Add(Me.CalcButton)
        Me.ActionPanel.Controls.Add(Me.ReminderButton)
        Me.ActionPanel.Location = New System.Drawing.Point(0, 626)
        Me.ActionPanel.Name = "Panel1"
        Me.ActionPanel.Size = New System.Drawing.Size(1172, 35)
        Me.ActionPanel.TabIndex = 305
        '
        'DiscountPercentLabel
        '
        Me.DiscountPercentLabel.AutoSize = True
        Me.DiscountPercentLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.DiscountPercentLabel.ForeColor = System.Drawing.Color.Silver
        Me.DiscountPercentLabel.Location = New System.Drawing.Point(121, 459)
        Me.DiscountPercentLabel.Name = "lbldiscpercent"
        Me.DiscountPercentLabel.Size = New System.Drawing.Size(78, 13)
        Me.DiscountPercentLabel.TabIndex = 306
        Me.DiscountPercentLabel.Text = "Discount in %"
        Me.DiscountPercentLabel.Visible = False
        '
        'ReferenceTypeLabel
        '
        Me.ReferenceTypeLabel.AutoSize = True
        Me.ReferenceTypeLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.ReferenceTypeLabel.ForeColor = System.Drawing.Color.Silver
        Me.ReferenceTypeLabel.Location = New System.Drawing.Point(122, 501)
        Me.ReferenceTypeLabel.Name = "lblreferencetype"
        Me.ReferenceTypeLabel.Size = New System.Drawing.Size(84, 13)
        Me.ReferenceTypeLabel.TabIndex = 307
        Me.ReferenceTypeLabel.Text = "Reference Type"
        Me.ReferenceTypeLabel.Visible = False
        '
        'DocumentNoLabel
        '
        Me.DocumentNoLabel.AutoSize = True
        Me.DocumentNoLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.DocumentNoLabel.ForeColor = System.Drawing.Color.Silver
        Me.DocumentNoLabel.Location = New System.Drawing.Point(239, 501)
        Me.DocumentNoLabel.Name = "lbldocumentno"
        Me.DocumentNoLabel.Size = New System.Drawing.Size(81, 13)
        Me.DocumentNoLabel.TabIndex = 308
        Me.DocumentNoLabel.Text = "Document No."
        Me.DocumentNoLabel.Visible = False
        '
        'ShippingAmountLabel
        '
        Me.ShippingAmountLabel.AutoSize = True
        Me.ShippingAmountLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.ShippingAmountLabel.ForeColor = System.Drawing.Color.Silver
        Me.ShippingAmountLabel.Location = New System.Drawing.Point(122, 544)
        Me.ShippingAmountLabel.Name = "lblshippingamt"
        Me.ShippingAmountLabel.Size = New System.Drawing.Size(48, 13)
        Me.ShippingAmountLabel.TabIndex = 309
        Me.ShippingAmountLabel.Text = "Amount"
        Me.ShippingAmountLabel.Visible = False
        '
        'TaxPercentLabel
        '
        Me.TaxPercentLabel.AutoSize = True
        Me.TaxPercentLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.TaxPercentLabel.ForeColor = System.Drawing.Color.Silver
        Me.TaxPercentLabel.Location = New System.Drawing.Point(238, 544)
        Me.TaxPercentLabel.Name = "lbltaxpercent"
        Me.TaxPercentLabel.Size = New System.Drawing.Size(91, 13)
        Me.TaxPercentLabel.TabIndex = 310
        Me.TaxPercentLabel.Text = "Shipping Tax (%)"
        Me.TaxPercentLabel.Visible = False
        '
        'DiscountAmountLabel
        '
        Me.DiscountAmountLabel.AutoSize = True
        Me.DiscountAmountLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.DiscountAmountLabel.ForeColor = System.Drawing.Color.Silver
        Me.DiscountAmountLabel.Location = New System.Drawing.Point(238, 458)
        Me.DiscountAmountLabel.Name = "lbldiscamt"
        Me.DiscountAmountLabel.Size = New System.Drawing.Size(92, 13)
        Me.DiscountAmountLabel.TabIndex = 321
        Me.DiscountAmountLabel.Text = "Discount in Amt."
        Me.DiscountAmountLabel.Visible = False
        '
        'DiscountAllSignLabel
        '
        Me.DiscountAllSignLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.DiscountAllSignLabel.ForeColor = System.Drawing.Color.White
        Me.DiscountAllSignLabel.Location = New System.Drawing.Point(242, 474)
        Me.DiscountAllSignLabel.Name = "lbldiscallsign"
        Me.DiscountAllSignLabel.Size = New System.Drawing.Size(30, 23)
        Me.DiscountAllSignLabel.TabIndex = 320
        Me.DiscountAllSignLabel.Text = "Rs."
        Me.DiscountAllSignLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.DiscountAllSignLabel.Visible = False
        '
        'DiscountAllAmountTextBox
        '
        Me.DiscountAllAmountTextBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.DiscountAllAmountTextBox.Location = New System.Drawing.Point(271, 474)
        Me.DiscountAllAmountTextBox.MaxLength = 10
        Me.DiscountAllAmountTextBox.Name = "txtdiscallamt"
        Me.DiscountAllAmountTextBox.Size = New System.Drawing.Size(50, 23)
        Me.DiscountAllAmountTextBox.TabIndex = 22
        Me.DiscountAllAmountTextBox.Visible = False
        '
        'DiscountOrLabel
        '
        Me.DiscountOrLabel.AutoSize = True
        Me.DiscountOrLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.DiscountOrLabel.Location = New System.Drawing.Point(212, 474)
        Me.DiscountOrLabel.Name = "lbldiscountor"
        Me.DiscountOrLabel.Size = New System.Drawing.Size(22, 19)
        Me.DiscountOrLabel.TabIndex = 319
        Me.DiscountOrLabel.Text = "or"
        Me.DiscountOrLabel.Visible = False
        '
        'RowContextMenu
        '
        Me.RowContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ItemwiseDiscountMenuItem2})
        Me.RowContextMenu.Name = "ContextMenuStrip1"
        Me.RowContextMenu.Size = New System.Drawing.Size(216, 26)
        Me.RowContextMenu.Text = "Manage Subscription"
        '
        'ItemwiseDiscountMenuItem2
        '
        Me.ItemwiseDiscountMenuItem2.BackColor = System.Drawing.Color.White
        Me.ItemwiseDiscountMenuItem2.Image = ImageResources.IconDiscountBlue24
        Me.ItemwiseDiscountMenuItem2.Name = "ItemwiseDiscountToolStripMenuItem1"
        Me.ItemwiseDiscountMenuItem2.ShortcutKeyDisplayString = ""
        Me.ItemwiseDiscountMenuItem2.Size = New System.Drawing.Size(215, 22)
        Me.ItemwiseDiscountMenuItem2.Text = "Apply discount to all items"
        '
        'ShippingTaxErrorPictureBox
        '
        Me.ShippingTaxErrorPictureBox.Image = ImageResources.IconError24
        Me.ShippingTaxErrorPictureBox.Location = New System.Drawing.Point(327, 559)
        Me.ShippingTaxErrorPictureBox.Name = "ErrorShippingTax"
        Me.ShippingTaxErrorPictureBox.Size = New System.Drawing.Size(24, 24)
        Me.ShippingTaxErrorPictureBox.TabIndex = 304
        Me.ShippingTaxErrorPictureBox.TabStop = False
        Me.ShippingTaxErrorPictureBox.Visible = False
        '
        'ErrorDocRefPicture
        '
        Me.ErrorDocRefPicture.Image = ImageResources.IconError24
        Me.ErrorDocRefPicture.Location = New System.Drawing.Point(327, 516)
        Me.ErrorDocRefPicture.Name = "ErrorDocRef"
        Me.ErrorDocRefPicture.Size = New System.Drawing.Size(24, 24)
        Me.ErrorDocRefPicture.TabIndex = 266
        Me.ErrorDocRefPicture.TabStop = False
        Me.ErrorDocRefPicture.Visible = False
        '
        'ShippingErrorPictureBox
        '
        Me.ShippingErrorPictureBox.Image = ImageResources.IconError24
        Me.ShippingErrorPictureBox.Location = New System.Drawing.Point(209, 559)
        Me.ShippingErrorPictureBox.Name = "ErrorShipping"
        Me.ShippingErrorPictureBox.Size = New System.Drawing.Size(24, 24)
        Me.ShippingErrorPictureBox.TabIndex = 264
        Me.ShippingErrorPictureBox.TabStop = False
        Me.ShippingErrorPictureBox.Visible = False
        '
        'DeliveryNoteForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1172, 661)
        Me.Controls.Add(Me.DiscountAmountLabel)
        Me.Controls.Add(Me.DiscountAllSignLabel)
        Me.Controls.Add(Me.DiscountAllAmountTextBox)
        Me.Controls.Add(Me.DiscountOrLabel)
        Me.Controls.Add(Me.TaxPercentLabel)
        Me.Controls.Add(Me.ShippingAmountLabel)
        Me.Controls.Add(Me.DocumentNoLabel)
        Me.Controls.Add(Me.ReferenceTypeLabel)
        Me.Controls.Add(Me.DiscountPercentLabel)
        Me.Controls.Add(Me.ActionPanel)
        Me.Controls.Add(Me.ShippingTaxErrorPictureBox)
        Me.Controls.Add(Me.ShippingTaxComboBox)
        Me.Controls.Add(Me.DiscountPercentSignLabel)
        Me.Controls.Add(Me.DiscountAllTextBox)
        Me.Controls.Add(Me.ApplyDiscountCheckBox)
        Me.Controls.Add(Me.ReferenceComboBox)
        Me.Controls.Add(Me.LayoutPanel)
        Me.Controls.Add(Me.ReferenceCheckBox)
        Me.Controls.Add(Me.ErrorDocRefPicture)
        Me.Controls.Add(Me.GroupBox)
        Me.Controls.Add(Me.ShippingAmountTextBox)
        Me.Controls.Add(Me.ClientGroupBox)
        Me.Controls.Add(Me.ReferenceTextBox)
        Me.Controls.Add(Me.ShippingCurrencyLabel)
        Me.Controls.Add(Me.ShippingCheckBox)
        Me.Controls.Add(Me.ShippingGroupBox)
        Me.Controls.Add(Me.ShippingErrorPictureBox)
        Me.Controls.Add(Me.PriceGroupBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmdeliverychallan"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Unsaved Delivery Note"
        Me.LayoutPanel.ResumeLayout(False)
        CType(Me.SecondGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ItemAddButton2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ItemSearchButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenu.ResumeLayout(False)
        Me.GroupBox.ResumeLayout(False)
        Me.GroupBox.PerformLayout()
        CType(Me.UoMErrorPicture2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TransactionsGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DiscountCalPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SalePriceCalPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SevenPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorSalePricePicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorQtyPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProductPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FirstGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientGroupBox.ResumeLayout(False)
        Me.ClientGroupBox.PerformLayout()
        CType(Me.ErrorStatePicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorClientPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorMobilePicture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ShippingGroupBox.ResumeLayout(False)
        Me.ShippingGroupBox.PerformLayout()
        Me.PriceGroupBox.ResumeLayout(False)
        Me.PriceGroupBox.PerformLayout()
        Me.ActionPanel.ResumeLayout(False)
        Me.RowContextMenu.ResumeLayout(False)
        CType(Me.ShippingTaxErrorPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorDocRefPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ShippingErrorPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
