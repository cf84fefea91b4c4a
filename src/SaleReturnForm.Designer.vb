Partial Class SaleReturnForm
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SaleReturnForm))
        Me.AmountMandatoryLabel = New System.Windows.Forms.Label()
        Me.PaidAmountErrorIcon = New System.Windows.Forms.PictureBox()
        Me.TransactionIdTextBox = New System.Windows.Forms.TextBox()
        Me.TransactionIdLabel = New System.Windows.Forms.Label()
        Me.PayAmountSignLabel = New System.Windows.Forms.Label()
        Me.InvoiceAmountPaidTextBox = New System.Windows.Forms.TextBox()
        Me.AuxiliaryLabel = New System.Windows.Forms.Label()
        Me.MainLayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.FormattingGridView = New System.Windows.Forms.DataGridView()
        Me.LineNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AmountColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PrintButton = New System.Windows.Forms.Button()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.SerialNumberTextBox = New System.Windows.Forms.TextBox()
        Me.SerialNumberLabel = New System.Windows.Forms.Label()
        Me.ProductGroupBox = New System.Windows.Forms.GroupBox()
        Me.PriceSignLabel = New System.Windows.Forms.Label()
        Me.MrpTextBox = New System.Windows.Forms.TextBox()
        Me.MrpLabel = New System.Windows.Forms.Label()
        Me.QuantityLabel = New System.Windows.Forms.Label()
        Me.UomErrorPicture = New System.Windows.Forms.PictureBox()
        Me.ItemTaxComboBox = New System.Windows.Forms.ComboBox()
        Me.ItemTaxLabel = New System.Windows.Forms.Label()
        Me.CessComboBox = New System.Windows.Forms.ComboBox()
        Me.ShippingTaxLabel = New System.Windows.Forms.Label()
        Me.ExpiryDateLabel = New System.Windows.Forms.Label()
        Me.DiscountCalcIcon = New System.Windows.Forms.PictureBox()
        Me.SalePriceCalcIcon = New System.Windows.Forms.PictureBox()
        Me.UomComboBox = New System.Windows.Forms.ComboBox()
        Me.DescriptionLabel = New System.Windows.Forms.Label()
        Me.ProductDescriptionTextBox = New System.Windows.Forms.TextBox()
        Me.ProductPictureBox = New System.Windows.Forms.PictureBox()
        Me.SalePriceErrorIcon = New System.Windows.Forms.PictureBox()
        Me.QuantityErrorIcon = New System.Windows.Forms.PictureBox()
        Me.ProductErrorIcon = New System.Windows.Forms.PictureBox()
        Me.Sign1Label = New System.Windows.Forms.Label()
        Me.Caption18Label = New System.Windows.Forms.Label()
        Me.Sign2Label = New System.Windows.Forms.Label()
        Me.ProductDiscountTextBox = New System.Windows.Forms.TextBox()
        Me.Caption32Label = New System.Windows.Forms.Label()
        Me.Caption9Label = New System.Windows.Forms.Label()
        Me.Caption12Label = New System.Windows.Forms.Label()
        Me.Caption10Label = New System.Windows.Forms.Label()
        Me.AddButton = New System.Windows.Forms.Button()
        Me.Caption11Label = New System.Windows.Forms.Label()
        Me.ItemsGridView = New System.Windows.Forms.DataGridView()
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
        Me.TotalPriceTextBox = New System.Windows.Forms.TextBox()
        Me.Caption14Label = New System.Windows.Forms.Label()
        Me.SalePriceTextBox = New System.Windows.Forms.TextBox()
        Me.Caption17Label = New System.Windows.Forms.Label()
        Me.Caption22Label = New System.Windows.Forms.Label()
        Me.QuantityTextBox = New System.Windows.Forms.TextBox()
        Me.Caption24Label = New System.Windows.Forms.Label()
        Me.ProductNameComboBox = New System.Windows.Forms.ComboBox()
        Me.Caption2Label = New System.Windows.Forms.Label()
        Me.ClientComboBox = New System.Windows.Forms.ComboBox()
        Me.ClientInfoLabel = New System.Windows.Forms.Label()
        Me.HelpToolTip = New System.Windows.Forms.ToolTip(Me._components)
        Me.DeliveryTermsTextBox = New System.Windows.Forms.TextBox()
        Me.CalcButton = New System.Windows.Forms.Button()
        Me.ReminderButton = New System.Windows.Forms.Button()
        Me.ClientGstinTextBox = New System.Windows.Forms.TextBox()
        Me.RemarksTextBox = New System.Windows.Forms.TextBox()
        Me.DetailsGroupBox = New System.Windows.Forms.GroupBox()
        Me.TypeComboBox = New System.Windows.Forms.ComboBox()
        Me.PaymentGroupBox = New System.Windows.Forms.GroupBox()
        Me.Caption26Label = New System.Windows.Forms.Label()
        Me.StateComboBox = New System.Windows.Forms.ComboBox()
        Me.Caption23Label = New System.Windows.Forms.Label()
        Me.ClientRadio = New System.Windows.Forms.RadioButton()
        Me.GuestRadio = New System.Windows.Forms.RadioButton()
        Me.ClientTypeLabel = New System.Windows.Forms.Label()
        Me.MobileTextBox = New System.Windows.Forms.TextBox()
        Me.ClientNameTextBox = New System.Windows.Forms.TextBox()
        Me.ClientNameMandatoryLabel = New System.Windows.Forms.Label()
        Me.ClientNameLabel = New System.Windows.Forms.Label()
        Me.AddressGroupBox = New System.Windows.Forms.GroupBox()
        Me.ReasonComboBox = New System.Windows.Forms.ComboBox()
        Me.NoteLabel = New System.Windows.Forms.Label()
        Me.InvoiceNoComboBox = New System.Windows.Forms.ComboBox()
        Me.InvoiceNoLabel = New System.Windows.Forms.Label()
        Me.ReasonLabel = New System.Windows.Forms.Label()
        Me.StateErrorIcon = New System.Windows.Forms.PictureBox()
        Me.ClientErrorIcon = New System.Windows.Forms.PictureBox()
        Me.AddressLabel = New System.Windows.Forms.Label()
        Me.AddressTextBox = New System.Windows.Forms.TextBox()
        Me.MobileLabel = New System.Windows.Forms.Label()
        Me.MobileErrorIcon = New System.Windows.Forms.PictureBox()
        Me.MobileMandatoryLabel = New System.Windows.Forms.Label()
        Me.DateLabel = New System.Windows.Forms.Label()
        Me.DatePicker = New System.Windows.Forms.DateTimePicker()
        Me.HeaderLabel = New System.Windows.Forms.Label()
        Me.ShippingCurrencyLabel = New System.Windows.Forms.Label()
        Me.ShippingCheckBox = New System.Windows.Forms.CheckBox()
        Me.ContextMenu = New System.Windows.Forms.ContextMenuStrip(Me._components)
        Me.ModifyParticularMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShippingAmountTextBox = New System.Windows.Forms.TextBox()
        Me.ShippingErrorIcon = New System.Windows.Forms.PictureBox()
        Me.ShippingTaxErrorPicture = New System.Windows.Forms.PictureBox()
        Me.ShippingTaxComboBox = New System.Windows.Forms.ComboBox()
        Me.BalanceGroupBox = New System.Windows.Forms.GroupBox()
        Me.BalanceSignLabel = New System.Windows.Forms.Label()
        Me.BalanceTextBox = New System.Windows.Forms.TextBox()
        Me.PaymentModeLabel = New System.Windows.Forms.Label()
        Me.PaymentModeComboBox = New System.Windows.Forms.ComboBox()
        Me.ItemGridLabel = New System.Windows.Forms.Label()
        Me.ItemPanel = New System.Windows.Forms.Panel()
        Me.TaxPercentLabel = New System.Windows.Forms.Label()
        Me.ShippingAmountLabel = New System.Windows.Forms.Label()
        CType(Me.PaidAmountErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainLayoutPanel.SuspendLayout()
        CType(Me.FormattingGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ProductGroupBox.SuspendLayout()
        CType(Me.UomErrorPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DiscountCalcIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SalePriceCalcIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProductPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SalePriceErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.QuantityErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProductErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ItemsGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DetailsGroupBox.SuspendLayout()
        Me.PaymentGroupBox.SuspendLayout()
        Me.AddressGroupBox.SuspendLayout()
        CType(Me.StateErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MobileErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenu.SuspendLayout()
        CType(Me.ShippingErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ShippingTaxErrorPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BalanceGroupBox.SuspendLayout()
        Me.ItemPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'AmountMandatoryLabel
        '
        Me.AmountMandatoryLabel.AutoSize = True
        Me.AmountMandatoryLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AmountMandatoryLabel.ForeColor = System.Drawing.Color.Red
        Me.AmountMandatoryLabel.Location = New System.Drawing.Point(56, 84)
        Me.AmountMandatoryLabel.Name = "lblamtmandatory"
        Me.AmountMandatoryLabel.Size = New System.Drawing.Size(12, 15)
        Me.AmountMandatoryLabel.TabIndex = 214
        Me.AmountMandatoryLabel.Text = "*"
        '
        'PaidAmountErrorIcon
        '
        Me.PaidAmountErrorIcon.Image = ImageResources.IconError24
        Me.PaidAmountErrorIcon.Location = New System.Drawing.Point(212, 82)
        Me.PaidAmountErrorIcon.Name = "ErrorPaidAmt"
        Me.PaidAmountErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.PaidAmountErrorIcon.TabIndex = 213
        Me.PaidAmountErrorIcon.TabStop = False
        Me.PaidAmountErrorIcon.Visible = False
        '
        'TransactionIdTextBox
        '
        Me.TransactionIdTextBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TransactionIdTextBox.Location = New System.Drawing.Point(81, 52)
        Me.TransactionIdTextBox.MaxLength = 20
        Me.TransactionIdTextBox.Name = "txttranid"
        Me.TransactionIdTextBox.Size = New System.Drawing.Size(125, 23)
        Me.TransactionIdTextBox.TabIndex = 211
        '
        'TransactionIdLabel
        '
        Me.TransactionIdLabel.AutoSize = True
        Me.TransactionIdLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TransactionIdLabel.Location = New System.Drawing.Point(9, 56)
        Me.TransactionIdLabel.Name = "lbltranid"
        Me.TransactionIdLabel.Size = New System.Drawing.Size(59, 15)
        Me.TransactionIdLabel.TabIndex = 202
        Me.TransactionIdLabel.Text = "Reference"
        '
        'PayAmountSignLabel
        '
        Me.PayAmountSignLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.PayAmountSignLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.PayAmountSignLabel.ForeColor = System.Drawing.Color.White
        Me.PayAmountSignLabel.Location = New System.Drawing.Point(81, 83)
        Me.PayAmountSignLabel.Name = "lblpayamtsign"
        Me.PayAmountSignLabel.Size = New System.Drawing.Size(30, 23)
        Me.PayAmountSignLabel.TabIndex = 197
        Me.PayAmountSignLabel.Text = "Rs."
        Me.PayAmountSignLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'InvoiceAmountPaidTextBox
        '
        Me.InvoiceAmountPaidTextBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.InvoiceAmountPaidTextBox.Location = New System.Drawing.Point(110, 83)
        Me.InvoiceAmountPaidTextBox.MaxLength = 10
        Me.InvoiceAmountPaidTextBox.Name = "txtinvoiceamtpaid"
        Me.InvoiceAmountPaidTextBox.Size = New System.Drawing.Size(96, 23)
        Me.InvoiceAmountPaidTextBox.TabIndex = 210
        '
        'AuxiliaryLabel
        '
        Me.AuxiliaryLabel.AutoSize = True
        Me.AuxiliaryLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.AuxiliaryLabel.Location = New System.Drawing.Point(9, 87)
        Me.AuxiliaryLabel.Name = "Label105"
        Me.AuxiliaryLabel.Size = New System.Drawing.Size(51, 15)
        Me.AuxiliaryLabel.TabIndex = 194
        Me.AuxiliaryLabel.Text = "Amount"
        '
        'MainLayoutPanel
        '
        Me.MainLayoutPanel.AutoSize = True
        Me.MainLayoutPanel.ColumnCount = 1
        Me.MainLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.MainLayoutPanel.Controls.Add(Me.FormattingGridView, 0, 0)
        Me.MainLayoutPanel.Location = New System.Drawing.Point(882, 466)
        Me.MainLayoutPanel.Name = "TableLayoutPanel1"
        Me.MainLayoutPanel.RowCount = 1
        Me.MainLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.MainLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 151.0!))
        Me.MainLayoutPanel.Size = New System.Drawing.Size(280, 151)
        Me.MainLayoutPanel.TabIndex = 279
        '
        'FormattingGridView
        '
        Me.FormattingGridView.AllowUserToAddRows = False
        Me.FormattingGridView.AllowUserToDeleteRows = False
        Me.FormattingGridView.AllowUserToResizeColumns = False
        Me.FormattingGridView.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.FormattingGridView.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.FormattingGridView.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.FormattingGridView.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.FormattingGridView.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FormattingGridView.CausesValidation = False
        Me.FormattingGridView.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.FormattingGridView.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.FormattingGridView.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.FormattingGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.FormattingGridView.ColumnHeadersVisible = False
        Me.FormattingGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.LineNoColumn, Me.AmountColumn})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.FormattingGridView.DefaultCellStyle = DataGridViewCellStyle3
        Me.FormattingGridView.EnableHeadersVisualStyles = False
        Me.FormattingGridView.Location = New System.Drawing.Point(3, 3)
        Me.FormattingGridView.MultiSelect = False
        Me.FormattingGridView.Name = "DataGridView2"
        Me.FormattingGridView.ReadOnly = True
        Me.FormattingGridView.RowHeadersVisible = False
        Me.FormattingGridView.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.FormattingGridView.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.FormattingGridView.ShowCellErrors = False
        Me.FormattingGridView.ShowCellToolTips = False
        Me.FormattingGridView.ShowEditingIcon = False
        Me.FormattingGridView.ShowRowErrors = False
        Me.FormattingGridView.Size = New System.Drawing.Size(274, 145)
        Me.FormattingGridView.TabIndex = 185
        Me.FormattingGridView.TabStop = False
        '
        'LineNoColumn
        '
        Me.LineNoColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.LineNoColumn.DataPropertyName = "Text"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.LineNoColumn.DefaultCellStyle = DataGridViewCellStyle4
        Me.LineNoColumn.FillWeight = 2.538071!
        Me.LineNoColumn.HeaderText = "Text"
        Me.LineNoColumn.Name = "DataGridViewTextBoxColumn1"
        Me.LineNoColumn.ReadOnly = True
        Me.LineNoColumn.Width = 120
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
        Me.PrintButton.TabIndex = 27
        Me.PrintButton.Text = "Save and Print"
        Me.PrintButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.HelpToolTip.SetToolTip(Me.PrintButton, "Ctrl + P")
        Me.PrintButton.UseVisualStyleBackColor = False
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
        Me.SaveButton.TabIndex = 28
        Me.SaveButton.Text = "     Save"
        Me.SaveButton.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SaveButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.HelpToolTip.SetToolTip(Me.SaveButton, "Ctrl + S")
        Me.SaveButton.UseVisualStyleBackColor = False
        '
        'SerialNumberTextBox
        '
        Me.SerialNumberTextBox.Location = New System.Drawing.Point(938, 78)
        Me.SerialNumberTextBox.MaxLength = 30
        Me.SerialNumberTextBox.Name = "txtserialno"
        Me.SerialNumberTextBox.Size = New System.Drawing.Size(118, 23)
        Me.SerialNumberTextBox.TabIndex = 20
        '
        'SerialNumberLabel
        '
        Me.SerialNumberLabel.AutoSize = True
        Me.SerialNumberLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.SerialNumberLabel.Location = New System.Drawing.Point(935, 62)
        Me.SerialNumberLabel.Name = "lblserialtext"
        Me.SerialNumberLabel.Size = New System.Drawing.Size(53, 13)
        Me.SerialNumberLabel.TabIndex = 194
        Me.SerialNumberLabel.Text = "Serial No"
        '
        'ProductGroupBox
        '
        Me.ProductGroupBox.Controls.Add(Me.PriceSignLabel)
        Me.ProductGroupBox.Controls.Add(Me.MrpTextBox)
        Me.ProductGroupBox.Controls.Add(Me.MrpLabel)
        Me.ProductGroupBox.Controls.Add(Me.QuantityLabel)
        Me.ProductGroupBox.Controls.Add(Me.UomErrorPicture)
        Me.ProductGroupBox.Controls.Add(Me.ItemTaxComboBox)
        Me.ProductGroupBox.Controls.Add(Me.ItemTaxLabel)
        Me.ProductGroupBox.Controls.Add(Me.CessComboBox)
        Me.ProductGroupBox.Controls.Add(Me.ShippingTaxLabel)
        Me.ProductGroupBox.Controls.Add(Me.ExpiryDateLabel)
        Me.ProductGroupBox.Controls.Add(Me.DiscountCalcIcon)
        Me.ProductGroupBox.Controls.Add(Me.SalePriceCalcIcon)
        Me.ProductGroupBox.Controls.Add(Me.SerialNumberTextBox)
        Me.ProductGroupBox.Controls.Add(Me.SerialNumberLabel)
        Me.ProductGroupBox.Controls.Add(Me.UomComboBox)
        Me.ProductGroupBox.Controls.Add(Me.DescriptionLabel)
        Me.ProductGroupBox.Controls.Add(Me.ProductDescriptionTextBox)
        Me.ProductGroupBox.Controls.Add(Me.ProductPictureBox)
        Me.ProductGroupBox.Controls.Add(Me.SalePriceErrorIcon)
        Me.ProductGroupBox.Controls.Add(Me.QuantityErrorIcon)
        Me.ProductGroupBox.Controls.Add(Me.ProductErrorIcon)
        Me.ProductGroupBox.Controls.Add(Me.Sign1Label)
        Me.ProductGroupBox.Controls.Add(Me.Caption18Label)
        Me.ProductGroupBox.Controls.Add(Me.Sign2Label)
        Me.ProductGroupBox.Controls.Add(Me.ProductDiscountTextBox)
        Me.ProductGroupBox.Controls.Add(Me.Caption32Label)
        Me.ProductGroupBox.Controls.Add(Me.Caption9Label)
        Me.ProductGroupBox.Controls.Add(Me.Caption12Label)
        Me.ProductGroupBox.Controls.Add(Me.Caption10Label)
        Me.ProductGroupBox.Controls.Add(Me.AddButton)
        Me.ProductGroupBox.Controls.Add(Me.Caption11Label)
        Me.ProductGroupBox.Controls.Add(Me.ItemsGridView)
        Me.ProductGroupBox.Controls.Add(Me.TotalPriceTextBox)
        Me.ProductGroupBox.Controls.Add(Me.Caption14Label)
        Me.ProductGroupBox.Controls.Add(Me.SalePriceTextBox)
        Me.ProductGroupBox.Controls.Add(Me.Caption17Label)
        Me.ProductGroupBox.Controls.Add(Me.Caption22Label)
        Me.ProductGroupBox.Controls.Add(Me.QuantityTextBox)
        Me.ProductGroupBox.Controls.Add(Me.Caption24Label)
        Me.ProductGroupBox.Controls.Add(Me.ProductNameComboBox)
        Me.ProductGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ProductGroupBox.Location = New System.Drawing.Point(12, 149)
        Me.ProductGroupBox.Name = "GroupBox1"
        Me.ProductGroupBox.Size = New System.Drawing.Size(1150, 315)
        Me.ProductGroupBox.TabIndex = 269
        Me.ProductGroupBox.TabStop = False
        Me.ProductGroupBox.Text = "Particulars"
        '
        'PriceSignLabel
        '
        Me.PriceSignLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.PriceSignLabel.ForeColor = System.Drawing.Color.White
        Me.PriceSignLabel.Location = New System.Drawing.Point(600, 36)
        Me.PriceSignLabel.Name = "lblsign3"
        Me.PriceSignLabel.Size = New System.Drawing.Size(30, 23)
        Me.PriceSignLabel.TabIndex = 338
        Me.PriceSignLabel.Text = "Rs."
        Me.PriceSignLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MrpTextBox
        '
        Me.MrpTextBox.Location = New System.Drawing.Point(629, 36)
        Me.MrpTextBox.MaxLength = 10
        Me.MrpTextBox.Name = "txtmrp"
        Me.MrpTextBox.Size = New System.Drawing.Size(75, 23)
        Me.MrpTextBox.TabIndex = 15
        '
        'MrpLabel
        '
        Me.MrpLabel.AutoSize = True
        Me.MrpLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.MrpLabel.Location = New System.Drawing.Point(598, 20)
        Me.MrpLabel.Name = "Label8"
        Me.MrpLabel.Size = New System.Drawing.Size(39, 13)
        Me.MrpLabel.TabIndex = 337
        Me.MrpLabel.Text = "M.R.P."
        '
        'QuantityLabel
        '
        Me.QuantityLabel.AutoSize = True
        Me.QuantityLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QuantityLabel.ForeColor = System.Drawing.Color.Red
        Me.QuantityLabel.Location = New System.Drawing.Point(357, 16)
        Me.QuantityLabel.Name = "Label5"
        Me.QuantityLabel.Size = New System.Drawing.Size(12, 15)
        Me.QuantityLabel.TabIndex = 334
        Me.QuantityLabel.Text = "*"
        '
        'UomErrorPicture
        '
        Me.UomErrorPicture.Image = ImageResources.IconError16
        Me.UomErrorPicture.Location = New System.Drawing.Point(387, 19)
        Me.UomErrorPicture.Name = "ErrorUoM"
        Me.UomErrorPicture.Size = New System.Drawing.Size(16, 16)
        Me.UomErrorPicture.TabIndex = 333
        Me.UomErrorPicture.TabStop = False
        Me.UomErrorPicture.Visible = False
        '
        'ItemTaxComboBox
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
        'ItemTaxLabel
        '
        Me.ItemTaxLabel.AutoSize = True
        Me.ItemTaxLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.ItemTaxLabel.Location = New System.Drawing.Point(792, 18)
        Me.ItemTaxLabel.Name = "Label31"
        Me.ItemTaxLabel.Size = New System.Drawing.Size(41, 13)
        Me.ItemTaxLabel.TabIndex = 238
        Me.ItemTaxLabel.Text = "Tax (%)"
        '
        'CessComboBox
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
        'ShippingTaxLabel
        '
        Me.ShippingTaxLabel.AutoSize = True
        Me.ShippingTaxLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.ShippingTaxLabel.Location = New System.Drawing.Point(858, 20)
        Me.ShippingTaxLabel.Name = "Label38"
        Me.ShippingTaxLabel.Size = New System.Drawing.Size(48, 13)
        Me.ShippingTaxLabel.TabIndex = 212
        Me.ShippingTaxLabel.Text = "Cess (%)"
        '
        'ExpiryDateLabel
        '
        Me.ExpiryDateLabel.Font = New System.Drawing.Font("Segoe UI", 8.5!)
        Me.ExpiryDateLabel.ForeColor = System.Drawing.Color.Red
        Me.ExpiryDateLabel.Location = New System.Drawing.Point(936, 101)
        Me.ExpiryDateLabel.Name = "lblexpirydate"
        Me.ExpiryDateLabel.Size = New System.Drawing.Size(140, 16)
        Me.ExpiryDateLabel.TabIndex = 201
        Me.ExpiryDateLabel.Text = "----"
        Me.ExpiryDateLabel.Visible = False
        '
        'DiscountCalcIcon
        '
        Me.DiscountCalcIcon.Cursor = System.Windows.Forms.Cursors.Hand
        Me.DiscountCalcIcon.Image = ImageResources.IconCalculatorBlue18
        Me.DiscountCalcIcon.Location = New System.Drawing.Point(770, 17)
        Me.DiscountCalcIcon.Name = "btndiscountcal"
        Me.DiscountCalcIcon.Size = New System.Drawing.Size(18, 18)
        Me.DiscountCalcIcon.TabIndex = 197
        Me.DiscountCalcIcon.TabStop = False
        Me.HelpToolTip.SetToolTip(Me.DiscountCalcIcon, "Calculate discount percentage from amount")
        '
        'SalePriceCalcIcon
        '
        Me.SalePriceCalcIcon.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SalePriceCalcIcon.Image = ImageResources.IconCalculatorBlue18
        Me.SalePriceCalcIcon.Location = New System.Drawing.Point(576, 17)
        Me.SalePriceCalcIcon.Name = "btnsalepricecal"
        Me.SalePriceCalcIcon.Size = New System.Drawing.Size(18, 18)
        Me.SalePriceCalcIcon.TabIndex = 196
        Me.SalePriceCalcIcon.TabStop = False
        Me.HelpToolTip.SetToolTip(Me.SalePriceCalcIcon, "Sale price calculator (with or without GST)")
        '
        'UomComboBox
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
        'DescriptionLabel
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
        'ProductDescriptionTextBox
        '
        Me.ProductDescriptionTextBox.AcceptsReturn = True
        Me.ProductDescriptionTextBox.Location = New System.Drawing.Point(9, 65)
        Me.ProductDescriptionTextBox.MaxLength = 1000
        Me.ProductDescriptionTextBox.Multiline = True
        Me.ProductDescriptionTextBox.Name = "txtproddesc"
        Me.ProductDescriptionTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.ProductDescriptionTextBox.Size = New System.Drawing.Size(912, 36)
        Me.ProductDescriptionTextBox.TabIndex = 19
        '
        'ProductPictureBox
        '
        Me.ProductPictureBox.Image = ImageResources.IconError16
        Me.ProductPictureBox.Location = New System.Drawing.Point(1040, 19)
        Me.ProductPictureBox.Name = "PictureBox7"
        Me.ProductPictureBox.Size = New System.Drawing.Size(16, 16)
        Me.ProductPictureBox.TabIndex = 190
        Me.ProductPictureBox.TabStop = False
        Me.ProductPictureBox.Visible = False
        '
        'SalePriceErrorIcon
        '
        Me.SalePriceErrorIcon.Image = ImageResources.IconError16
        Me.SalePriceErrorIcon.Location = New System.Drawing.Point(552, 19)
        Me.SalePriceErrorIcon.Name = "ErrorSalePrice"
        Me.SalePriceErrorIcon.Size = New System.Drawing.Size(16, 16)
        Me.SalePriceErrorIcon.TabIndex = 189
        Me.SalePriceErrorIcon.TabStop = False
        Me.SalePriceErrorIcon.Visible = False
        '
        'QuantityErrorIcon
        '
        Me.QuantityErrorIcon.Image = ImageResources.IconError16
        Me.QuantityErrorIcon.Location = New System.Drawing.Point(463, 19)
        Me.QuantityErrorIcon.Name = "ErrorQty"
        Me.QuantityErrorIcon.Size = New System.Drawing.Size(16, 16)
        Me.QuantityErrorIcon.TabIndex = 188
        Me.QuantityErrorIcon.TabStop = False
        Me.QuantityErrorIcon.Visible = False
        '
        'ProductErrorIcon
        '
        Me.ProductErrorIcon.Image = ImageResources.IconError16
        Me.ProductErrorIcon.Location = New System.Drawing.Point(306, 19)
        Me.ProductErrorIcon.Name = "ErrorProduct"
        Me.ProductErrorIcon.Size = New System.Drawing.Size(16, 16)
        Me.ProductErrorIcon.TabIndex = 166
        Me.ProductErrorIcon.TabStop = False
        Me.ProductErrorIcon.Visible = False
        '
        'Sign1Label
        '
        Me.Sign1Label.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.Sign1Label.ForeColor = System.Drawing.Color.White
        Me.Sign1Label.Location = New System.Drawing.Point(485, 36)
        Me.Sign1Label.Name = "lblsign1"
        Me.Sign1Label.Size = New System.Drawing.Size(30, 23)
        Me.Sign1Label.TabIndex = 186
        Me.Sign1Label.Text = "Rs."
        Me.Sign1Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Caption18Label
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
        'Sign2Label
        '
        Me.Sign2Label.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.Sign2Label.ForeColor = System.Drawing.Color.White
        Me.Sign2Label.Location = New System.Drawing.Point(937, 36)
        Me.Sign2Label.Name = "lblsign2"
        Me.Sign2Label.Size = New System.Drawing.Size(30, 23)
        Me.Sign2Label.TabIndex = 184
        Me.Sign2Label.Text = "Rs."
        Me.Sign2Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ProductDiscountTextBox
        '
        Me.ProductDiscountTextBox.Location = New System.Drawing.Point(710, 36)
        Me.ProductDiscountTextBox.MaxLength = 5
        Me.ProductDiscountTextBox.Name = "txtproddisc"
        Me.ProductDiscountTextBox.Size = New System.Drawing.Size(50, 23)
        Me.ProductDiscountTextBox.TabIndex = 16
        '
        'Caption32Label
        '
        Me.Caption32Label.AutoSize = True
        Me.Caption32Label.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.Caption32Label.Location = New System.Drawing.Point(707, 20)
        Me.Caption32Label.Name = "Label32"
        Me.Caption32Label.Size = New System.Drawing.Size(49, 13)
        Me.Caption32Label.TabIndex = 164
        Me.Caption32Label.Text = "Disc. (%)"
        '
        'Caption9Label
        '
        Me.Caption9Label.AutoSize = True
        Me.Caption9Label.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.Caption9Label.Location = New System.Drawing.Point(332, 20)
        Me.Caption9Label.Name = "Label9"
        Me.Caption9Label.Size = New System.Drawing.Size(29, 13)
        Me.Caption9Label.TabIndex = 139
        Me.Caption9Label.Text = "Unit"
        '
        'Caption12Label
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
        'Caption10Label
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
        'AddButton
        '
        Me.AddButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.AddButton.FlatAppearance.BorderSize = 0
        Me.AddButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.AddButton.Image = ImageResources.IconAddNew35
        Me.AddButton.Location = New System.Drawing.Point(1085, 48)
        Me.AddButton.Name = "btnadd"
        Me.AddButton.Size = New System.Drawing.Size(35, 35)
        Me.AddButton.TabIndex = 21
        Me.HelpToolTip.SetToolTip(Me.AddButton, "Ctrl + A")
        Me.AddButton.UseVisualStyleBackColor = True
        '
        'Caption11Label
        '
        Me.Caption11Label.AutoSize = True
        Me.Caption11Label.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Caption11Label.ForeColor = System.Drawing.Color.Red
        Me.Caption11Label.Location = New System.Drawing.Point(430, 16)
        Me.Caption11Label.Name = "Label11"
        Me.Caption11Label.Size = New System.Drawing.Size(12, 15)
        Me.Caption11Label.TabIndex = 132
        Me.Caption11Label.Text = "*"
        '
        'ItemsGridView
        '
        Me.ItemsGridView.AllowUserToAddRows = False
        Me.ItemsGridView.AllowUserToDeleteRows = False
        Me.ItemsGridView.AllowUserToResizeColumns = False
        Me.ItemsGridView.AllowUserToResizeRows = False
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.ItemsGridView.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle6
        Me.ItemsGridView.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.ItemsGridView.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.ItemsGridView.BackgroundColor = System.Drawing.SystemColors.Info
        Me.ItemsGridView.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ItemsGridView.CausesValidation = False
        Me.ItemsGridView.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle7.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle7.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ItemsGridView.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.ItemsGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ItemsGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SerialNoColumn, Me.SessionColumn, Me.SerialTagColumn, Me.QuantityColumn, Me.UomColumn, Me.PurchasePriceColumn, Me.DiscountColumn, Me.GstRateColumn, Me.CessColumn, Me.TotalPriceColumn})
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ItemsGridView.DefaultCellStyle = DataGridViewCellStyle8
        Me.ItemsGridView.EnableHeadersVisualStyles = False
        Me.ItemsGridView.Location = New System.Drawing.Point(10, 118)
        Me.ItemsGridView.MultiSelect = False
        Me.ItemsGridView.Name = "DataGridView1"
        Me.ItemsGridView.ReadOnly = True
        Me.ItemsGridView.RowHeadersVisible = False
        Me.ItemsGridView.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.ItemsGridView.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.ItemsGridView.ShowCellErrors = False
        Me.ItemsGridView.ShowCellToolTips = False
        Me.ItemsGridView.ShowEditingIcon = False
        Me.ItemsGridView.ShowRowErrors = False
        Me.ItemsGridView.Size = New System.Drawing.Size(1132, 188)
        Me.ItemsGridView.TabIndex = 51
        Me.ItemsGridView.TabStop = False
        '
        'SerialNoColumn
        '
        Me.SerialNoColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SerialNoColumn.DataPropertyName = "Id"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle9.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        Me.SerialNoColumn.DefaultCellStyle = DataGridViewCellStyle9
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
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.SessionColumn.DefaultCellStyle = DataGridViewCellStyle10
        Me.SessionColumn.FillWeight = 97.46193!
        Me.SessionColumn.HeaderText = "Item Name"
        Me.SessionColumn.Name = "Session"
        Me.SessionColumn.ReadOnly = True
        Me.SessionColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.SessionColumn.Width = 310
        '
        'SerialTagColumn
        '
        Me.SerialTagColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SerialTagColumn.DataPropertyName = "SerialNo"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.SerialTagColumn.DefaultCellStyle = DataGridViewCellStyle11
        Me.SerialTagColumn.HeaderText = "Tag"
        Me.SerialTagColumn.Name = "SerialTag"
        Me.SerialTagColumn.ReadOnly = True
        Me.SerialTagColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.SerialTagColumn.Width = 120
        '
        'QuantityColumn
        '
        Me.QuantityColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.QuantityColumn.DataPropertyName = "Qty"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.QuantityColumn.DefaultCellStyle = DataGridViewCellStyle12
        Me.QuantityColumn.HeaderText = "Quantity"
        Me.QuantityColumn.Name = "Quantity"
        Me.QuantityColumn.ReadOnly = True
        Me.QuantityColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.QuantityColumn.Width = 75
        '
        'UomColumn
        '
        Me.UomColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.UomColumn.DataPropertyName = "UoM"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.UomColumn.DefaultCellStyle = DataGridViewCellStyle13
        Me.UomColumn.HeaderText = "Unit"
        Me.UomColumn.Name = "UoM"
        Me.UomColumn.ReadOnly = True
        Me.UomColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.UomColumn.Width = 75
        '
        'PurchasePriceColumn
        '
        Me.PurchasePriceColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.PurchasePriceColumn.DataPropertyName = "SalePrice"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.PurchasePriceColumn.DefaultCellStyle = DataGridViewCellStyle14
        Me.PurchasePriceColumn.HeaderText = "Price/Unit"
        Me.PurchasePriceColumn.Name = "PurchasePrice"
        Me.PurchasePriceColumn.ReadOnly = True
        Me.PurchasePriceColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.PurchasePriceColumn.Width = 130
        '
        'DiscountColumn
        '
        Me.DiscountColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DiscountColumn.DataPropertyName = "DiscountPercent"
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DiscountColumn.DefaultCellStyle = DataGridViewCellStyle15
        Me.DiscountColumn.HeaderText = "Disc.(%)"
        Me.DiscountColumn.Name = "Discount"
        Me.DiscountColumn.ReadOnly = True
        Me.DiscountColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DiscountColumn.Width = 75
        '
        'GstRateColumn
        '
        Me.GstRateColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.GstRateColumn.DataPropertyName = "IGSTRate"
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
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.TotalPriceColumn.DefaultCellStyle = DataGridViewCellStyle16
        Me.TotalPriceColumn.HeaderText = "Amount"
        Me.TotalPriceColumn.Name = "TotalPrice"
        Me.TotalPriceColumn.ReadOnly = True
        Me.TotalPriceColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.TotalPriceColumn.Width = 140
        '
        'TotalPriceTextBox
        '
        Me.TotalPriceTextBox.Location = New System.Drawing.Point(966, 36)
        Me.TotalPriceTextBox.MaxLength = 10
        Me.TotalPriceTextBox.Name = "txttotalprice"
        Me.TotalPriceTextBox.ReadOnly = True
        Me.TotalPriceTextBox.Size = New System.Drawing.Size(90, 23)
        Me.TotalPriceTextBox.TabIndex = 16
        Me.TotalPriceTextBox.TabStop = False
        '
        'Caption14Label
        '
        Me.Caption14Label.AutoSize = True
        Me.Caption14Label.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.Caption14Label.Location = New System.Drawing.Point(935, 20)
        Me.Caption14Label.Name = "Label14"
        Me.Caption14Label.Size = New System.Drawing.Size(48, 13)
        Me.Caption14Label.TabIndex = 49
        Me.Caption14Label.Text = "Amount"
        '
        'SalePriceTextBox
        '
        Me.SalePriceTextBox.Location = New System.Drawing.Point(514, 36)
        Me.SalePriceTextBox.MaxLength = 10
        Me.SalePriceTextBox.Name = "txtsaleprice"
        Me.SalePriceTextBox.Size = New System.Drawing.Size(80, 23)
        Me.SalePriceTextBox.TabIndex = 14
        '
        'Caption17Label
        '
        Me.Caption17Label.AutoSize = True
        Me.Caption17Label.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.Caption17Label.Location = New System.Drawing.Point(483, 20)
        Me.Caption17Label.Name = "Label17"
        Me.Caption17Label.Size = New System.Drawing.Size(55, 13)
        Me.Caption17Label.TabIndex = 47
        Me.Caption17Label.Text = "Sale Price"
        '
        'Caption22Label
        '
        Me.Caption22Label.AutoSize = True
        Me.Caption22Label.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.Caption22Label.Location = New System.Drawing.Point(6, 20)
        Me.Caption22Label.Name = "Label22"
        Me.Caption22Label.Size = New System.Drawing.Size(61, 13)
        Me.Caption22Label.TabIndex = 10
        Me.Caption22Label.Text = "Item Name"
        '
        'QuantityTextBox
        '
        Me.QuantityTextBox.Location = New System.Drawing.Point(409, 36)
        Me.QuantityTextBox.MaxLength = 10
        Me.QuantityTextBox.Name = "txtqty"
        Me.QuantityTextBox.Size = New System.Drawing.Size(70, 23)
        Me.QuantityTextBox.TabIndex = 13
        '
        'Caption24Label
        '
        Me.Caption24Label.AutoSize = True
        Me.Caption24Label.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.Caption24Label.Location = New System.Drawing.Point(407, 20)
        Me.Caption24Label.Name = "Label24"
        Me.Caption24Label.Size = New System.Drawing.Size(27, 13)
        Me.Caption24Label.TabIndex = 12
        Me.Caption24Label.Text = "Qty."
        '
        'ProductNameComboBox
        '
        Me.ProductNameComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ProductNameComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ProductNameComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ProductNameComboBox.FormattingEnabled = True
        Me.ProductNameComboBox.Location = New System.Drawing.Point(9, 36)
        Me.ProductNameComboBox.MaxLength = 50
        Me.ProductNameComboBox.Name = "cmbproductname"
        Me.ProductNameComboBox.Size = New System.Drawing.Size(313, 23)
        Me.ProductNameComboBox.TabIndex = 11
        '
        'Caption2Label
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
        'ClientComboBox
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
        'ClientInfoLabel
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
        'DeliveryTermsTextBox
        '
        Me.DeliveryTermsTextBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.DeliveryTermsTextBox.Location = New System.Drawing.Point(9, 18)
        Me.DeliveryTermsTextBox.MaxLength = 200
        Me.DeliveryTermsTextBox.Multiline = True
        Me.DeliveryTermsTextBox.Name = "txtdeliveryterms"
        Me.DeliveryTermsTextBox.Size = New System.Drawing.Size(252, 45)
        Me.DeliveryTermsTextBox.TabIndex = 156
        Me.HelpToolTip.SetToolTip(Me.DeliveryTermsTextBox, "Enter delivery terms which will print on document")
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
        Me.HelpToolTip.SetToolTip(Me.CalcButton, "Calculator")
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
        Me.HelpToolTip.SetToolTip(Me.ReminderButton, "Reminder")
        Me.ReminderButton.UseVisualStyleBackColor = False
        '
        'ClientGstinTextBox
        '
        Me.ClientGstinTextBox.Location = New System.Drawing.Point(933, 93)
        Me.ClientGstinTextBox.MaxLength = 15
        Me.ClientGstinTextBox.Name = "txtclientgstin"
        Me.ClientGstinTextBox.Size = New System.Drawing.Size(195, 23)
        Me.ClientGstinTextBox.TabIndex = 10
        '
        'RemarksTextBox
        '
        Me.RemarksTextBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.RemarksTextBox.Location = New System.Drawing.Point(9, 18)
        Me.RemarksTextBox.MaxLength = 200
        Me.RemarksTextBox.Multiline = True
        Me.RemarksTextBox.Name = "txtremarks"
        Me.RemarksTextBox.Size = New System.Drawing.Size(252, 45)
        Me.RemarksTextBox.TabIndex = 214
        '
        'DetailsGroupBox
        '
        Me.DetailsGroupBox.Controls.Add(Me.RemarksTextBox)
        Me.DetailsGroupBox.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DetailsGroupBox.Location = New System.Drawing.Point(353, 541)
        Me.DetailsGroupBox.Name = "GroupBox4"
        Me.DetailsGroupBox.Size = New System.Drawing.Size(270, 72)
        Me.DetailsGroupBox.TabIndex = 25
        Me.DetailsGroupBox.TabStop = False
        Me.DetailsGroupBox.Text = "Remarks (Private Use)"
        '
        'TypeComboBox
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
        'PaymentGroupBox
        '
        Me.PaymentGroupBox.Controls.Add(Me.DeliveryTermsTextBox)
        Me.PaymentGroupBox.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.PaymentGroupBox.Location = New System.Drawing.Point(353, 463)
        Me.PaymentGroupBox.Name = "GroupBox5"
        Me.PaymentGroupBox.Size = New System.Drawing.Size(270, 72)
        Me.PaymentGroupBox.TabIndex = 24
        Me.PaymentGroupBox.TabStop = False
        Me.PaymentGroupBox.Text = "Delivery Terms"
        '
        'Caption26Label
        '
        Me.Caption26Label.AutoSize = True
        Me.Caption26Label.Location = New System.Drawing.Point(930, 76)
        Me.Caption26Label.Name = "Label26"
        Me.Caption26Label.Size = New System.Drawing.Size(94, 15)
        Me.Caption26Label.TabIndex = 150
        Me.Caption26Label.Text = "Customer GSTIN"
        '
        'StateComboBox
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
        'Caption23Label
        '
        Me.Caption23Label.AutoSize = True
        Me.Caption23Label.Location = New System.Drawing.Point(699, 76)
        Me.Caption23Label.Name = "Label23"
        Me.Caption23Label.Size = New System.Drawing.Size(88, 15)
        Me.Caption23Label.TabIndex = 146
        Me.Caption23Label.Text = "Place of Supply"
        '
        'ClientRadio
        '
        Me.ClientRadio.AutoSize = True
        Me.ClientRadio.Location = New System.Drawing.Point(1020, 43)
        Me.ClientRadio.Name = "rbclient"
        Me.ClientRadio.Size = New System.Drawing.Size(99, 19)
        Me.ClientRadio.TabIndex = 5
        Me.ClientRadio.Text = "Customer A/c"
        Me.ClientRadio.UseVisualStyleBackColor = True
        '
        'GuestRadio
        '
        Me.GuestRadio.AutoSize = True
        Me.GuestRadio.Checked = True
        Me.GuestRadio.Location = New System.Drawing.Point(933, 43)
        Me.GuestRadio.Name = "rbguest"
        Me.GuestRadio.Size = New System.Drawing.Size(73, 19)
        Me.GuestRadio.TabIndex = 4
        Me.GuestRadio.TabStop = True
        Me.GuestRadio.Text = "Cash A/c"
        Me.GuestRadio.UseVisualStyleBackColor = True
        '
        'ClientTypeLabel
        '
        Me.ClientTypeLabel.AutoSize = True
        Me.ClientTypeLabel.Location = New System.Drawing.Point(930, 25)
        Me.ClientTypeLabel.Name = "Label6"
        Me.ClientTypeLabel.Size = New System.Drawing.Size(38, 15)
        Me.ClientTypeLabel.TabIndex = 158
        Me.ClientTypeLabel.Text = "Bill To"
        '
        'MobileTextBox
        '
        Me.MobileTextBox.Location = New System.Drawing.Point(9, 93)
        Me.MobileTextBox.MaxLength = 10
        Me.MobileTextBox.Name = "txtmobile"
        Me.MobileTextBox.Size = New System.Drawing.Size(195, 23)
        Me.MobileTextBox.TabIndex = 6
        '
        'ClientNameTextBox
        '
        Me.ClientNameTextBox.Location = New System.Drawing.Point(240, 93)
        Me.ClientNameTextBox.MaxLength = 50
        Me.ClientNameTextBox.Name = "txtclient"
        Me.ClientNameTextBox.Size = New System.Drawing.Size(195, 23)
        Me.ClientNameTextBox.TabIndex = 7
        Me.ClientNameTextBox.Visible = False
        '
        'ClientNameMandatoryLabel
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
        'ClientNameLabel
        '
        Me.ClientNameLabel.AutoSize = True
        Me.ClientNameLabel.Location = New System.Drawing.Point(237, 76)
        Me.ClientNameLabel.Name = "lblclientname"
        Me.ClientNameLabel.Size = New System.Drawing.Size(59, 15)
        Me.ClientNameLabel.TabIndex = 153
        Me.ClientNameLabel.Text = "Customer"
        '
        'AddressGroupBox
        '
        Me.AddressGroupBox.Controls.Add(Me.ReasonComboBox)
        Me.AddressGroupBox.Controls.Add(Me.NoteLabel)
        Me.AddressGroupBox.Controls.Add(Me.InvoiceNoComboBox)
        Me.AddressGroupBox.Controls.Add(Me.InvoiceNoLabel)
        Me.AddressGroupBox.Controls.Add(Me.ReasonLabel)
        Me.AddressGroupBox.Controls.Add(Me.ClientInfoLabel)
        Me.AddressGroupBox.Controls.Add(Me.StateErrorIcon)
        Me.AddressGroupBox.Controls.Add(Me.Caption2Label)
        Me.AddressGroupBox.Controls.Add(Me.ClientComboBox)
        Me.AddressGroupBox.Controls.Add(Me.ClientGstinTextBox)
        Me.AddressGroupBox.Controls.Add(Me.Caption26Label)
        Me.AddressGroupBox.Controls.Add(Me.StateComboBox)
        Me.AddressGroupBox.Controls.Add(Me.Caption23Label)
        Me.AddressGroupBox.Controls.Add(Me.ClientRadio)
        Me.AddressGroupBox.Controls.Add(Me.GuestRadio)
        Me.AddressGroupBox.Controls.Add(Me.ClientTypeLabel)
        Me.AddressGroupBox.Controls.Add(Me.MobileTextBox)
        Me.AddressGroupBox.Controls.Add(Me.ClientErrorIcon)
        Me.AddressGroupBox.Controls.Add(Me.ClientNameTextBox)
        Me.AddressGroupBox.Controls.Add(Me.ClientNameMandatoryLabel)
        Me.AddressGroupBox.Controls.Add(Me.ClientNameLabel)
        Me.AddressGroupBox.Controls.Add(Me.AddressLabel)
        Me.AddressGroupBox.Controls.Add(Me.TypeComboBox)
        Me.AddressGroupBox.Controls.Add(Me.AddressTextBox)
        Me.AddressGroupBox.Controls.Add(Me.MobileLabel)
        Me.AddressGroupBox.Controls.Add(Me.MobileErrorIcon)
        Me.AddressGroupBox.Controls.Add(Me.MobileMandatoryLabel)
        Me.AddressGroupBox.Controls.Add(Me.DateLabel)
        Me.AddressGroupBox.Controls.Add(Me.DatePicker)
        Me.AddressGroupBox.Controls.Add(Me.HeaderLabel)
        Me.AddressGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.AddressGroupBox.Location = New System.Drawing.Point(12, 12)
        Me.AddressGroupBox.Name = "GroupBox7"
        Me.AddressGroupBox.Size = New System.Drawing.Size(1150, 131)
        Me.AddressGroupBox.TabIndex = 268
        Me.AddressGroupBox.TabStop = False
        Me.AddressGroupBox.Text = "Invoice information"
        '
        'ReasonComboBox
        '
        Me.ReasonComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ReasonComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ReasonComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ReasonComboBox.FormattingEnabled = True
        Me.ReasonComboBox.Items.AddRange(New Object() {"Sale Return", "Quality Issue", "Invoice Correction", "Others"})
        Me.ReasonComboBox.Location = New System.Drawing.Point(471, 43)
        Me.ReasonComboBox.Name = "cmbreason"
        Me.ReasonComboBox.Size = New System.Drawing.Size(195, 23)
        Me.ReasonComboBox.TabIndex = 2
        '
        'NoteLabel
        '
        Me.NoteLabel.AutoSize = True
        Me.NoteLabel.Location = New System.Drawing.Point(468, 25)
        Me.NoteLabel.Name = "Label4"
        Me.NoteLabel.Size = New System.Drawing.Size(83, 15)
        Me.NoteLabel.TabIndex = 203
        Me.NoteLabel.Text = "Return Reason"
        '
        'InvoiceNoComboBox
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
        'InvoiceNoLabel
        '
        Me.InvoiceNoLabel.AutoSize = True
        Me.InvoiceNoLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InvoiceNoLabel.ForeColor = System.Drawing.Color.Red
        Me.InvoiceNoLabel.Location = New System.Drawing.Point(68, 24)
        Me.InvoiceNoLabel.Name = "Label3"
        Me.InvoiceNoLabel.Size = New System.Drawing.Size(12, 15)
        Me.InvoiceNoLabel.TabIndex = 201
        Me.InvoiceNoLabel.Text = "*"
        '
        'ReasonLabel
        '
        Me.ReasonLabel.AutoSize = True
        Me.ReasonLabel.Location = New System.Drawing.Point(6, 26)
        Me.ReasonLabel.Name = "Label7"
        Me.ReasonLabel.Size = New System.Drawing.Size(67, 15)
        Me.ReasonLabel.TabIndex = 200
        Me.ReasonLabel.Text = "Invoice No."
        '
        'StateErrorIcon
        '
        Me.StateErrorIcon.Image = ImageResources.IconError24
        Me.StateErrorIcon.Location = New System.Drawing.Point(903, 92)
        Me.StateErrorIcon.Name = "ErrorState"
        Me.StateErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.StateErrorIcon.TabIndex = 166
        Me.StateErrorIcon.TabStop = False
        Me.StateErrorIcon.Visible = False
        '
        'ClientErrorIcon
        '
        Me.ClientErrorIcon.Image = ImageResources.IconError24
        Me.ClientErrorIcon.Location = New System.Drawing.Point(441, 92)
        Me.ClientErrorIcon.Name = "ErrorClient"
        Me.ClientErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.ClientErrorIcon.TabIndex = 156
        Me.ClientErrorIcon.TabStop = False
        Me.ClientErrorIcon.Visible = False
        '
        'AddressLabel
        '
        Me.AddressLabel.AutoSize = True
        Me.AddressLabel.Location = New System.Drawing.Point(699, 25)
        Me.AddressLabel.Name = "Label21"
        Me.AddressLabel.Size = New System.Drawing.Size(69, 15)
        Me.AddressLabel.TabIndex = 144
        Me.AddressLabel.Text = "Return Date"
        '
        'AddressTextBox
        '
        Me.AddressTextBox.Location = New System.Drawing.Point(471, 93)
        Me.AddressTextBox.MaxLength = 200
        Me.AddressTextBox.Name = "txtaddress"
        Me.AddressTextBox.Size = New System.Drawing.Size(195, 23)
        Me.AddressTextBox.TabIndex = 8
        '
        'MobileLabel
        '
        Me.MobileLabel.AutoSize = True
        Me.MobileLabel.Location = New System.Drawing.Point(468, 76)
        Me.MobileLabel.Name = "Label13"
        Me.MobileLabel.Size = New System.Drawing.Size(49, 15)
        Me.MobileLabel.TabIndex = 137
        Me.MobileLabel.Text = "Address"
        '
        'MobileErrorIcon
        '
        Me.MobileErrorIcon.Image = ImageResources.IconError24
        Me.MobileErrorIcon.Location = New System.Drawing.Point(210, 92)
        Me.MobileErrorIcon.Name = "ErrorMobile"
        Me.MobileErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.MobileErrorIcon.TabIndex = 136
        Me.MobileErrorIcon.TabStop = False
        Me.MobileErrorIcon.Visible = False
        '
        'MobileMandatoryLabel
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
        'DateLabel
        '
        Me.DateLabel.AutoSize = True
        Me.DateLabel.Location = New System.Drawing.Point(6, 76)
        Me.DateLabel.Name = "Label25"
        Me.DateLabel.Size = New System.Drawing.Size(71, 15)
        Me.DateLabel.TabIndex = 30
        Me.DateLabel.Text = "Contact No."
        '
        'DatePicker
        '
        Me.DatePicker.CustomFormat = "dd-MMMM-yyyy"
        Me.DatePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DatePicker.Location = New System.Drawing.Point(702, 43)
        Me.DatePicker.Name = "dtpdate"
        Me.DatePicker.Size = New System.Drawing.Size(195, 23)
        Me.DatePicker.TabIndex = 3
        '
        'HeaderLabel
        '
        Me.HeaderLabel.AutoSize = True
        Me.HeaderLabel.Location = New System.Drawing.Point(236, 25)
        Me.HeaderLabel.Name = "Label1"
        Me.HeaderLabel.Size = New System.Drawing.Size(69, 15)
        Me.HeaderLabel.TabIndex = 10
        Me.HeaderLabel.Text = "Return Type"
        '
        'ShippingCurrencyLabel
        '
        Me.ShippingCurrencyLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.ShippingCurrencyLabel.ForeColor = System.Drawing.Color.White
        Me.ShippingCurrencyLabel.Location = New System.Drawing.Point(115, 483)
        Me.ShippingCurrencyLabel.Name = "lblshippingcurr"
        Me.ShippingCurrencyLabel.Size = New System.Drawing.Size(30, 23)
        Me.ShippingCurrencyLabel.TabIndex = 279
        Me.ShippingCurrencyLabel.Text = "Rs."
        Me.ShippingCurrencyLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ShippingCheckBox
        '
        Me.ShippingCheckBox.AutoSize = True
        Me.ShippingCheckBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ShippingCheckBox.Location = New System.Drawing.Point(12, 486)
        Me.ShippingCheckBox.Name = "chkshipping"
        Me.ShippingCheckBox.Size = New System.Drawing.Size(97, 19)
        Me.ShippingCheckBox.TabIndex = 21
        Me.ShippingCheckBox.Text = "Add shipping"
        Me.ShippingCheckBox.UseVisualStyleBackColor = True
        '
        'ContextMenu
        '
        Me.ContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ModifyParticularMenuItem, Me.DeleteMenuItem})
        Me.ContextMenu.Name = "ContextMenuStrip1"
        Me.ContextMenu.Size = New System.Drawing.Size(148, 48)
        Me.ContextMenu.Text = "Manage Subscription"
        '
        'ModifyParticularMenuItem
        '
        Me.ModifyParticularMenuItem.BackColor = System.Drawing.Color.White
        Me.ModifyParticularMenuItem.Image = ImageResources.IconInfoPopup24
        Me.ModifyParticularMenuItem.Name = "ModifyParticularToolStripMenuItem"
        Me.ModifyParticularMenuItem.ShortcutKeyDisplayString = ""
        Me.ModifyParticularMenuItem.Size = New System.Drawing.Size(147, 22)
        Me.ModifyParticularMenuItem.Text = "Edit Particular"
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
        'ShippingAmountTextBox
        '
        Me.ShippingAmountTextBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ShippingAmountTextBox.Location = New System.Drawing.Point(144, 483)
        Me.ShippingAmountTextBox.MaxLength = 10
        Me.ShippingAmountTextBox.Name = "txtshippingamt"
        Me.ShippingAmountTextBox.Size = New System.Drawing.Size(50, 23)
        Me.ShippingAmountTextBox.TabIndex = 22
        '
        'ShippingErrorIcon
        '
        Me.ShippingErrorIcon.Image = ImageResources.IconError24
        Me.ShippingErrorIcon.Location = New System.Drawing.Point(200, 482)
        Me.ShippingErrorIcon.Name = "ErrorShipping"
        Me.ShippingErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.ShippingErrorIcon.TabIndex = 280
        Me.ShippingErrorIcon.TabStop = False
        Me.ShippingErrorIcon.Visible = False
        '
        'ShippingTaxErrorPicture
        '
        Me.ShippingTaxErrorPicture.Image = ImageResources.IconError24
        Me.ShippingTaxErrorPicture.Location = New System.Drawing.Point(311, 482)
        Me.ShippingTaxErrorPicture.Name = "ErrorShippingTax"
        Me.ShippingTaxErrorPicture.Size = New System.Drawing.Size(24, 24)
        Me.ShippingTaxErrorPicture.TabIndex = 292
        Me.ShippingTaxErrorPicture.TabStop = False
        Me.ShippingTaxErrorPicture.Visible = False
        '
        'ShippingTaxComboBox
        '
        Me.ShippingTaxComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ShippingTaxComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ShippingTaxComboBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ShippingTaxComboBox.FormattingEnabled = True
        Me.ShippingTaxComboBox.Items.AddRange(New Object() {"5", "12", "18", "28"})
        Me.ShippingTaxComboBox.Location = New System.Drawing.Point(230, 483)
        Me.ShippingTaxComboBox.MaxLength = 5
        Me.ShippingTaxComboBox.Name = "cmbshippingtax"
        Me.ShippingTaxComboBox.Size = New System.Drawing.Size(75, 23)
        Me.ShippingTaxComboBox.TabIndex = 23
        Me.ShippingTaxComboBox.Visible = False
        '
        'BalanceGroupBox
        '
        Me.BalanceGroupBox.Controls.Add(Me.AmountMandatoryLabel)
        Me.BalanceGroupBox.Controls.Add(Me.BalanceSignLabel)
        Me.BalanceGroupBox.Controls.Add(Me.PaidAmountErrorIcon)
        Me.BalanceGroupBox.Controls.Add(Me.BalanceTextBox)
        Me.BalanceGroupBox.Controls.Add(Me.PaymentModeLabel)
        Me.BalanceGroupBox.Controls.Add(Me.TransactionIdTextBox)
        Me.BalanceGroupBox.Controls.Add(Me.TransactionIdLabel)
        Me.BalanceGroupBox.Controls.Add(Me.PaymentModeComboBox)
        Me.BalanceGroupBox.Controls.Add(Me.AuxiliaryLabel)
        Me.BalanceGroupBox.Controls.Add(Me.ItemGridLabel)
        Me.BalanceGroupBox.Controls.Add(Me.InvoiceAmountPaidTextBox)
        Me.BalanceGroupBox.Controls.Add(Me.PayAmountSignLabel)
        Me.BalanceGroupBox.Location = New System.Drawing.Point(629, 464)
        Me.BalanceGroupBox.Name = "GroupBox8"
        Me.BalanceGroupBox.Size = New System.Drawing.Size(237, 149)
        Me.BalanceGroupBox.TabIndex = 26
        Me.BalanceGroupBox.TabStop = False
        Me.BalanceGroupBox.Text = "Payment"
        '
        'BalanceSignLabel
        '
        Me.BalanceSignLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.BalanceSignLabel.ForeColor = System.Drawing.Color.White
        Me.BalanceSignLabel.Location = New System.Drawing.Point(81, 114)
        Me.BalanceSignLabel.Name = "lblsign4"
        Me.BalanceSignLabel.Size = New System.Drawing.Size(30, 23)
        Me.BalanceSignLabel.TabIndex = 222
        Me.BalanceSignLabel.Text = "Rs."
        Me.BalanceSignLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BalanceTextBox
        '
        Me.BalanceTextBox.Enabled = False
        Me.BalanceTextBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.BalanceTextBox.Location = New System.Drawing.Point(110, 114)
        Me.BalanceTextBox.MaxLength = 20
        Me.BalanceTextBox.Name = "txtbalance"
        Me.BalanceTextBox.Size = New System.Drawing.Size(96, 23)
        Me.BalanceTextBox.TabIndex = 210
        Me.BalanceTextBox.TabStop = False
        '
        'PaymentModeLabel
        '
        Me.PaymentModeLabel.AutoSize = True
        Me.PaymentModeLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.PaymentModeLabel.Location = New System.Drawing.Point(9, 119)
        Me.PaymentModeLabel.Name = "Label34"
        Me.PaymentModeLabel.Size = New System.Drawing.Size(48, 15)
        Me.PaymentModeLabel.TabIndex = 221
        Me.PaymentModeLabel.Text = "Balance"
        '
        'PaymentModeComboBox
        '
        Me.PaymentModeComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.PaymentModeComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.PaymentModeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PaymentModeComboBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.PaymentModeComboBox.FormattingEnabled = True
        Me.PaymentModeComboBox.Items.AddRange(New Object() {"Cash"})
        Me.PaymentModeComboBox.Location = New System.Drawing.Point(81, 21)
        Me.PaymentModeComboBox.MaxLength = 50
        Me.PaymentModeComboBox.Name = "cmbpaymode"
        Me.PaymentModeComboBox.Size = New System.Drawing.Size(125, 23)
        Me.PaymentModeComboBox.TabIndex = 207
        '
        'ItemGridLabel
        '
        Me.ItemGridLabel.AutoSize = True
        Me.ItemGridLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ItemGridLabel.Location = New System.Drawing.Point(9, 25)
        Me.ItemGridLabel.Name = "Label28"
        Me.ItemGridLabel.Size = New System.Drawing.Size(38, 15)
        Me.ItemGridLabel.TabIndex = 206
        Me.ItemGridLabel.Text = "Mode"
        '
        'ItemPanel
        '
        Me.ItemPanel.BackColor = System.Drawing.Color.Gainsboro
        Me.ItemPanel.Controls.Add(Me.SaveButton)
        Me.ItemPanel.Controls.Add(Me.PrintButton)
        Me.ItemPanel.Controls.Add(Me.CalcButton)
        Me.ItemPanel.Controls.Add(Me.ReminderButton)
        Me.ItemPanel.Location = New System.Drawing.Point(0, 626)
        Me.ItemPanel.Name = "Panel1"
        Me.ItemPanel.Size = New System.Drawing.Size(1173, 35)
        Me.ItemPanel.TabIndex = 27
        '
        'TaxPercentLabel
        '
        Me.TaxPercentLabel.AutoSize = True
        Me.TaxPercentLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.TaxPercentLabel.ForeColor = System.Drawing.Color.Silver
        Me.TaxPercentLabel.Location = New System.Drawing.Point(228, 467)
        Me.TaxPercentLabel.Name = "lbltaxpercent"
        Me.TaxPercentLabel.Size = New System.Drawing.Size(91, 13)
        Me.TaxPercentLabel.TabIndex = 331
        Me.TaxPercentLabel.Text = "Shipping Tax (%)"
        Me.TaxPercentLabel.Visible = False
        '
        'ShippingAmountLabel
        '
        Me.ShippingAmountLabel.AutoSize = True
        Me.ShippingAmountLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.ShippingAmountLabel.ForeColor = System.Drawing.Color.Silver
        Me.ShippingAmountLabel.Location = New System.Drawing.Point(114, 467)
        Me.ShippingAmountLabel.Name = "lblshippingamt"
        Me.ShippingAmountLabel.Size = New System.Drawing.Size(48, 13)
        Me.ShippingAmountLabel.TabIndex = 330
        Me.ShippingAmountLabel.Text = "Amount"
        Me.ShippingAmountLabel.Visible = False
        '
        'SaleReturnForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1174, 661)
        Me.Controls.Add(Me.TaxPercentLabel)
        Me.Controls.Add(Me.ShippingAmountLabel)
        Me.Controls.Add(Me.ItemPanel)
        Me.Controls.Add(Me.BalanceGroupBox)
        Me.Controls.Add(Me.ShippingTaxErrorPicture)
        Me.Controls.Add(Me.ShippingTaxComboBox)
        Me.Controls.Add(Me.MainLayoutPanel)
        Me.Controls.Add(Me.ProductGroupBox)
        Me.Controls.Add(Me.ShippingErrorIcon)
        Me.Controls.Add(Me.DetailsGroupBox)
        Me.Controls.Add(Me.PaymentGroupBox)
        Me.Controls.Add(Me.AddressGroupBox)
        Me.Controls.Add(Me.ShippingCurrencyLabel)
        Me.Controls.Add(Me.ShippingCheckBox)
        Me.Controls.Add(Me.ShippingAmountTextBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmsalereturn"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Unsaved Sale Return"
        CType(Me.PaidAmountErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainLayoutPanel.ResumeLayout(False)
        CType(Me.FormattingGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ProductGroupBox.ResumeLayout(False)
        Me.ProductGroupBox.PerformLayout()
        CType(Me.UomErrorPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DiscountCalcIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SalePriceCalcIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProductPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SalePriceErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QuantityErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProductErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ItemsGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DetailsGroupBox.ResumeLayout(False)
        Me.DetailsGroupBox.PerformLayout()
        Me.PaymentGroupBox.ResumeLayout(False)
        Me.PaymentGroupBox.PerformLayout()
        Me.AddressGroupBox.ResumeLayout(False)
        Me.AddressGroupBox.PerformLayout()
        CType(Me.StateErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MobileErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenu.ResumeLayout(False)
        CType(Me.ShippingErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ShippingTaxErrorPicture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BalanceGroupBox.ResumeLayout(False)
        Me.BalanceGroupBox.PerformLayout()
        Me.ItemPanel.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
