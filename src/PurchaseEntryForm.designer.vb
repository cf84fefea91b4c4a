Partial Class PurchaseEntryForm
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
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PurchaseEntryForm))
        Me.TabControl = New System.Windows.Forms.TabControl()
        Me.GeneralTabPage = New System.Windows.Forms.TabPage()
        Me.NoteLabelB = New System.Windows.Forms.Label()
        Me.TcsComboBox = New System.Windows.Forms.ComboBox()
        Me.TaxPercentLabel = New System.Windows.Forms.Label()
        Me.ShippingAmountLabel = New System.Windows.Forms.Label()
        Me.MainPanel = New System.Windows.Forms.Panel()
        Me.CalculateButton = New System.Windows.Forms.Button()
        Me.MoreOptionsButton = New System.Windows.Forms.Button()
        Me.BarcodeButton = New System.Windows.Forms.Button()
        Me.PrintButton = New System.Windows.Forms.Button()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.ReminderButton = New System.Windows.Forms.Button()
        Me.DiscountAmountLabel = New System.Windows.Forms.Label()
        Me.DiscountPercentLabel = New System.Windows.Forms.Label()
        Me.DiscountAllSignLabel = New System.Windows.Forms.Label()
        Me.DiscountAllAmountBox = New System.Windows.Forms.TextBox()
        Me.DiscountPercentSignLabel = New System.Windows.Forms.Label()
        Me.DiscountAllBox = New System.Windows.Forms.TextBox()
        Me.ApplyDiscountCheckBox = New System.Windows.Forms.CheckBox()
        Me.ShippingTaxErrorPicture = New System.Windows.Forms.PictureBox()
        Me.ShippingTaxComboBox = New System.Windows.Forms.ComboBox()
        Me.PaymentGroupBox = New System.Windows.Forms.GroupBox()
        Me.SignFourLabel = New System.Windows.Forms.Label()
        Me.BalanceTextBox = New System.Windows.Forms.TextBox()
        Me.BalanceLabel = New System.Windows.Forms.Label()
        Me.SignThreeLabel = New System.Windows.Forms.Label()
        Me.PaidAmountTextBox = New System.Windows.Forms.TextBox()
        Me.PaidAmountLabel = New System.Windows.Forms.Label()
        Me.TransactionIdTextBox = New System.Windows.Forms.TextBox()
        Me.TransactionIdLabel = New System.Windows.Forms.Label()
        Me.PaymentModeComboBox = New System.Windows.Forms.ComboBox()
        Me.PaymentModeLabel = New System.Windows.Forms.Label()
        Me.RemarksGroupBox = New System.Windows.Forms.GroupBox()
        Me.RemarksTextBox = New System.Windows.Forms.TextBox()
        Me.ProductGroupBox = New System.Windows.Forms.GroupBox()
        Me.EwayBillTextBox = New System.Windows.Forms.TextBox()
        Me.EwayBillLabel = New System.Windows.Forms.Label()
        Me.PoDatePicker = New System.Windows.Forms.DateTimePicker()
        Me.PoDateLabel = New System.Windows.Forms.Label()
        Me.DueDatePicker = New System.Windows.Forms.DateTimePicker()
        Me.DueDateLabel = New System.Windows.Forms.Label()
        Me.CreditPeriodComboBox = New System.Windows.Forms.ComboBox()
        Me.SecondaryPicture = New System.Windows.Forms.PictureBox()
        Me.CreditPeriodLabel = New System.Windows.Forms.Label()
        Me.SupplierInfoLabel = New System.Windows.Forms.Label()
        Me.StateErrorPicture = New System.Windows.Forms.PictureBox()
        Me.StateComboBox = New System.Windows.Forms.ComboBox()
        Me.HeaderLabel2 = New System.Windows.Forms.Label()
        Me.NoteLabel = New System.Windows.Forms.Label()
        Me.PurchaseOrderTextBox = New System.Windows.Forms.TextBox()
        Me.PurchaseOrderLabel = New System.Windows.Forms.Label()
        Me.ProductLabel = New System.Windows.Forms.Label()
        Me.VendorComboBox = New System.Windows.Forms.ComboBox()
        Me.PurchaseTypeComboBox = New System.Windows.Forms.ComboBox()
        Me.VendorErrorIcon = New System.Windows.Forms.PictureBox()
        Me.VendorLabel = New System.Windows.Forms.Label()
        Me.PurchaseTypeLabel = New System.Windows.Forms.Label()
        Me.DatePicker = New System.Windows.Forms.DateTimePicker()
        Me.DateLabel = New System.Windows.Forms.Label()
        Me.BillNoLabel = New System.Windows.Forms.Label()
        Me.BillNoBox = New System.Windows.Forms.TextBox()
        Me.HeaderLabel = New System.Windows.Forms.Label()
        Me.ShippingErrorPicture = New System.Windows.Forms.PictureBox()
        Me.ItemsGroupBox = New System.Windows.Forms.GroupBox()
        Me.UomErrorIcon = New System.Windows.Forms.PictureBox()
        Me.NoteLabelA = New System.Windows.Forms.Label()
        Me.TransactionsGrid = New System.Windows.Forms.DataGridView()
        Me.PurchaseDateColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnThree = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnFour = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnSix = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ItemsListBox = New System.Windows.Forms.ListBox()
        Me.DescriptionLabel = New System.Windows.Forms.Label()
        Me.ProductDescriptionBox = New System.Windows.Forms.TextBox()
        Me.ItemNameBox = New System.Windows.Forms.TextBox()
        Me.AddItemLink = New System.Windows.Forms.LinkLabel()
        Me.ItemTaxComboBox = New System.Windows.Forms.ComboBox()
        Me.TaxLabel = New System.Windows.Forms.Label()
        Me.BarcodeLabel = New System.Windows.Forms.Label()
        Me.CessComboBox = New System.Windows.Forms.ComboBox()
        Me.CessLabel = New System.Windows.Forms.Label()
        Me.DiscountValueLabel = New System.Windows.Forms.Label()
        Me.ProductDiscountTextBox = New System.Windows.Forms.TextBox()
        Me.ProductDiscountLabel = New System.Windows.Forms.Label()
        Me.CodeTextBox = New System.Windows.Forms.TextBox()
        Me.TaggingTextLabel = New System.Windows.Forms.Label()
        Me.CodeRadioButton = New System.Windows.Forms.RadioButton()
        Me.TaggingRadioButton = New System.Windows.Forms.RadioButton()
        Me.UnitComboBox = New System.Windows.Forms.ComboBox()
        Me.SecondSignLabel = New System.Windows.Forms.Label()
        Me.FirstSignLabel = New System.Windows.Forms.Label()
        Me.AmountLabel = New System.Windows.Forms.Label()
        Me.AmountErrorIcon = New System.Windows.Forms.PictureBox()
        Me.PriceHintLabel = New System.Windows.Forms.Label()
        Me.PurchasePriceErrorIcon = New System.Windows.Forms.PictureBox()
        Me.QuantityErrorIcon = New System.Windows.Forms.PictureBox()
        Me.ProductErrorIcon = New System.Windows.Forms.PictureBox()
        Me.DetailLabel = New System.Windows.Forms.Label()
        Me.PricingLabel = New System.Windows.Forms.Label()
        Me.AddButton = New System.Windows.Forms.Button()
        Me.QuantityHintLabel = New System.Windows.Forms.Label()
        Me.ItemsGrid = New System.Windows.Forms.DataGridView()
        Me.SerialNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SessionColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.QuantityColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UomColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PurchasePriceColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DiscountColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TaxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CessColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TotalPriceColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TotalPriceBox = New System.Windows.Forms.TextBox()
        Me.TotalPriceLabel = New System.Windows.Forms.Label()
        Me.PurchasePriceBox = New System.Windows.Forms.TextBox()
        Me.SummaryLabel = New System.Windows.Forms.Label()
        Me.PurchasePriceLabel = New System.Windows.Forms.Label()
        Me.QuantityBox = New System.Windows.Forms.TextBox()
        Me.QuantityLabel = New System.Windows.Forms.Label()
        Me.ProductComboBox = New System.Windows.Forms.ComboBox()
        Me.ShippingCheckBox = New System.Windows.Forms.CheckBox()
        Me.ShippingAmountTextBox = New System.Windows.Forms.TextBox()
        Me.LayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.PurchaseGrid = New System.Windows.Forms.DataGridView()
        Me.FirstTextColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AmountColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ShippingSignLabel = New System.Windows.Forms.Label()
        Me.SerialsTabPage = New System.Windows.Forms.TabPage()
        Me.SerialGroupBox = New System.Windows.Forms.GroupBox()
        Me.TotalSerialsLabel = New System.Windows.Forms.Label()
        Me.ImeiTwoBox = New System.Windows.Forms.TextBox()
        Me.ImeiCaptionLabel = New System.Windows.Forms.Label()
        Me.ImeiOneBox = New System.Windows.Forms.TextBox()
        Me.ImeiHeaderLabel = New System.Windows.Forms.Label()
        Me.SerialResetButton = New System.Windows.Forms.Button()
        Me.HeaderLabel3 = New System.Windows.Forms.Label()
        Me.SerialSaveButton = New System.Windows.Forms.Button()
        Me.ExpiryButton = New System.Windows.Forms.Button()
        Me.CatalogPicture = New System.Windows.Forms.PictureBox()
        Me.MinSalePriceLabel = New System.Windows.Forms.Label()
        Me.MinSalePriceTextBox = New System.Windows.Forms.TextBox()
        Me.DiscountLabel = New System.Windows.Forms.Label()
        Me.CaptionLabel = New System.Windows.Forms.Label()
        Me.SalePriceTextBox = New System.Windows.Forms.TextBox()
        Me.PriceLabel = New System.Windows.Forms.Label()
        Me.MrpSignLabel = New System.Windows.Forms.Label()
        Me.MrpTextBox = New System.Windows.Forms.TextBox()
        Me.MrpLabel = New System.Windows.Forms.Label()
        Me.SerialNoErrorIcon = New System.Windows.Forms.PictureBox()
        Me.SerialProductErrorIcon = New System.Windows.Forms.PictureBox()
        Me.SerialProductComboBox = New System.Windows.Forms.ComboBox()
        Me.SerialNoBox = New System.Windows.Forms.TextBox()
        Me.SerialNoLabel = New System.Windows.Forms.Label()
        Me.SerialProductLabel = New System.Windows.Forms.Label()
        Me.SerialListGroupBox = New System.Windows.Forms.GroupBox()
        Me.NoRecordsImage = New System.Windows.Forms.PictureBox()
        Me.SerialsGrid = New System.Windows.Forms.DataGridView()
        Me.RowNumberColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ProductNameColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SerialNumberColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SalePriceColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MinSalePriceColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MrpColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GridContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ModifyMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SerialContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SerialMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ActionMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.DocumentStatusLabel = New System.Windows.Forms.Label()
        Me.TabControl.SuspendLayout
        Me.GeneralTabPage.SuspendLayout
        Me.MainPanel.SuspendLayout
        CType(Me.ShippingTaxErrorPicture,System.ComponentModel.ISupportInitialize).BeginInit
        Me.PaymentGroupBox.SuspendLayout
        Me.RemarksGroupBox.SuspendLayout
        Me.ProductGroupBox.SuspendLayout
        CType(Me.SecondaryPicture,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.StateErrorPicture,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.VendorErrorIcon,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.ShippingErrorPicture,System.ComponentModel.ISupportInitialize).BeginInit
        Me.ItemsGroupBox.SuspendLayout
        CType(Me.UomErrorIcon,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.TransactionsGrid,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.AmountErrorIcon,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.PurchasePriceErrorIcon,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.QuantityErrorIcon,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.ProductErrorIcon,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.ItemsGrid,System.ComponentModel.ISupportInitialize).BeginInit
        Me.LayoutPanel.SuspendLayout
        CType(Me.PurchaseGrid,System.ComponentModel.ISupportInitialize).BeginInit
        Me.SerialsTabPage.SuspendLayout
        Me.SerialGroupBox.SuspendLayout
        CType(Me.CatalogPicture,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.SerialNoErrorIcon,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.SerialProductErrorIcon,System.ComponentModel.ISupportInitialize).BeginInit
        Me.SerialListGroupBox.SuspendLayout
        CType(Me.NoRecordsImage,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.SerialsGrid,System.ComponentModel.ISupportInitialize).BeginInit
        Me.GridContextMenu.SuspendLayout
        Me.SerialContextMenu.SuspendLayout
        Me.SuspendLayout
        '
        'TabControl
        '
        Me.TabControl.Controls.Add(Me.GeneralTabPage)
        Me.TabControl.Controls.Add(Me.SerialsTabPage)
        Me.TabControl.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.TabControl.Location = New System.Drawing.Point(8, 9)
        Me.TabControl.Name = "TabControl1"
        Me.TabControl.SelectedIndex = 0
        Me.TabControl.Size = New System.Drawing.Size(1164, 660)
        Me.TabControl.TabIndex = 0
        '
        'GeneralTabPage
        '
        Me.GeneralTabPage.AutoScroll = true
        Me.GeneralTabPage.BackColor = System.Drawing.Color.WhiteSmoke
        Me.GeneralTabPage.Controls.Add(Me.NoteLabelB)
        Me.GeneralTabPage.Controls.Add(Me.TcsComboBox)
        Me.GeneralTabPage.Controls.Add(Me.TaxPercentLabel)
        Me.GeneralTabPage.Controls.Add(Me.ShippingAmountLabel)
        Me.GeneralTabPage.Controls.Add(Me.MainPanel)
        Me.GeneralTabPage.Controls.Add(Me.DiscountAmountLabel)
        Me.GeneralTabPage.Controls.Add(Me.DiscountPercentLabel)
        Me.GeneralTabPage.Controls.Add(Me.DiscountAllSignLabel)
        Me.GeneralTabPage.Controls.Add(Me.DiscountAllAmountBox)
        Me.GeneralTabPage.Controls.Add(Me.DiscountPercentSignLabel)
        Me.GeneralTabPage.Controls.Add(Me.DiscountAllBox)
        Me.GeneralTabPage.Controls.Add(Me.ApplyDiscountCheckBox)
        Me.GeneralTabPage.Controls.Add(Me.ShippingTaxErrorPicture)
        Me.GeneralTabPage.Controls.Add(Me.ShippingTaxComboBox)
        Me.GeneralTabPage.Controls.Add(Me.PaymentGroupBox)
        Me.GeneralTabPage.Controls.Add(Me.RemarksGroupBox)
        Me.GeneralTabPage.Controls.Add(Me.ProductGroupBox)
        Me.GeneralTabPage.Controls.Add(Me.ShippingErrorPicture)
        Me.GeneralTabPage.Controls.Add(Me.ItemsGroupBox)
        Me.GeneralTabPage.Controls.Add(Me.ShippingCheckBox)
        Me.GeneralTabPage.Controls.Add(Me.ShippingAmountTextBox)
        Me.GeneralTabPage.Controls.Add(Me.LayoutPanel)
        Me.GeneralTabPage.Controls.Add(Me.ShippingSignLabel)
        Me.GeneralTabPage.Location = New System.Drawing.Point(4, 24)
        Me.GeneralTabPage.Name = "TabPage1"
        Me.GeneralTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.GeneralTabPage.Size = New System.Drawing.Size(1156, 632)
        Me.GeneralTabPage.TabIndex = 0
        Me.GeneralTabPage.Text = "Purchase Bill"
        '
        'NoteLabelB
        '
        Me.NoteLabelB.AutoSize = true
        Me.NoteLabelB.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.NoteLabelB.ForeColor = System.Drawing.SystemColors.ControlText
        Me.NoteLabelB.Location = New System.Drawing.Point(3, 547)
        Me.NoteLabelB.Name = "Label41"
        Me.NoteLabelB.Size = New System.Drawing.Size(26, 15)
        Me.NoteLabelB.TabIndex = 455
        Me.NoteLabelB.Text = "TCS"
        Me.NoteLabelB.Visible = false
        '
        'TcsComboBox
        '
        Me.TcsComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.TcsComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.TcsComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TcsComboBox.Font = New System.Drawing.Font("Segoe UI", 10!)
        Me.TcsComboBox.FormattingEnabled = true
        Me.TcsComboBox.Location = New System.Drawing.Point(43, 542)
        Me.TcsComboBox.MaxLength = 50
        Me.TcsComboBox.Name = "cmbtcs"
        Me.TcsComboBox.Size = New System.Drawing.Size(105, 25)
        Me.TcsComboBox.TabIndex = 454
        Me.TcsComboBox.Visible = false
        '
        'TaxPercentLabel
        '
        Me.TaxPercentLabel.AutoSize = true
        Me.TaxPercentLabel.Font = New System.Drawing.Font("Segoe UI", 8!)
        Me.TaxPercentLabel.ForeColor = System.Drawing.Color.Silver
        Me.TaxPercentLabel.Location = New System.Drawing.Point(224, 487)
        Me.TaxPercentLabel.Name = "lbltaxpercent"
        Me.TaxPercentLabel.Size = New System.Drawing.Size(91, 13)
        Me.TaxPercentLabel.TabIndex = 309
        Me.TaxPercentLabel.Text = "Shipping Tax (%)"
        Me.TaxPercentLabel.Visible = false
        '
        'ShippingAmountLabel
        '
        Me.ShippingAmountLabel.AutoSize = true
        Me.ShippingAmountLabel.Font = New System.Drawing.Font("Segoe UI", 8!)
        Me.ShippingAmountLabel.ForeColor = System.Drawing.Color.Silver
        Me.ShippingAmountLabel.Location = New System.Drawing.Point(108, 487)
        Me.ShippingAmountLabel.Name = "lblshippingamt"
        Me.ShippingAmountLabel.Size = New System.Drawing.Size(48, 13)
        Me.ShippingAmountLabel.TabIndex = 308
        Me.ShippingAmountLabel.Text = "Amount"
        Me.ShippingAmountLabel.Visible = false
        '
        'MainPanel
        '
        Me.MainPanel.BackColor = System.Drawing.Color.Gainsboro
        Me.MainPanel.Controls.Add(Me.CalculateButton)
        Me.MainPanel.Controls.Add(Me.MoreOptionsButton)
        Me.MainPanel.Controls.Add(Me.BarcodeButton)
        Me.MainPanel.Controls.Add(Me.PrintButton)
        Me.MainPanel.Controls.Add(Me.SaveButton)
        Me.MainPanel.Controls.Add(Me.ReminderButton)
        Me.MainPanel.Location = New System.Drawing.Point(0, 597)
        Me.MainPanel.Name = "Panel1"
        Me.MainPanel.Size = New System.Drawing.Size(1154, 35)
        Me.MainPanel.TabIndex = 305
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
        Me.CalculateButton.TabIndex = 305
        Me.CalculateButton.TabStop = false
        Me.CalculateButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.HelpToolTip.SetToolTip(Me.CalculateButton, "Calculator")
        Me.CalculateButton.UseVisualStyleBackColor = false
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
        Me.MoreOptionsButton.TabIndex = 302
        Me.MoreOptionsButton.TabStop = false
        Me.MoreOptionsButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.HelpToolTip.SetToolTip(Me.MoreOptionsButton, "Add details related to shipping")
        Me.MoreOptionsButton.UseVisualStyleBackColor = false
        '
        'BarcodeButton
        '
        Me.BarcodeButton.BackColor = System.Drawing.Color.Gainsboro
        Me.BarcodeButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BarcodeButton.Enabled = false
        Me.BarcodeButton.FlatAppearance.BorderSize = 0
        Me.BarcodeButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BarcodeButton.Font = New System.Drawing.Font("Segoe UI", 10!)
        Me.BarcodeButton.ForeColor = System.Drawing.Color.White
        Me.BarcodeButton.Image = ImageResources.IconBlueBarcode26
        Me.BarcodeButton.Location = New System.Drawing.Point(168, 0)
        Me.BarcodeButton.Name = "btnbarcode"
        Me.BarcodeButton.Size = New System.Drawing.Size(50, 35)
        Me.BarcodeButton.TabIndex = 301
        Me.BarcodeButton.TabStop = false
        Me.BarcodeButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.HelpToolTip.SetToolTip(Me.BarcodeButton, "Generate barcode for items added in this purchase bill")
        Me.BarcodeButton.UseVisualStyleBackColor = false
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
        Me.PrintButton.Location = New System.Drawing.Point(877, 0)
        Me.PrintButton.Name = "btnprint"
        Me.PrintButton.Size = New System.Drawing.Size(130, 35)
        Me.PrintButton.TabIndex = 15
        Me.PrintButton.Text = " Save and Print"
        Me.PrintButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.PrintButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.HelpToolTip.SetToolTip(Me.PrintButton, "Ctrl + P")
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
        Me.SaveButton.Location = New System.Drawing.Point(1016, 0)
        Me.SaveButton.Name = "btnsave"
        Me.SaveButton.Size = New System.Drawing.Size(130, 35)
        Me.SaveButton.TabIndex = 16
        Me.SaveButton.Text = "     Save"
        Me.SaveButton.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SaveButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.HelpToolTip.SetToolTip(Me.SaveButton, "Ctrl + S")
        Me.SaveButton.UseVisualStyleBackColor = false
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
        Me.ReminderButton.TabIndex = 299
        Me.ReminderButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.HelpToolTip.SetToolTip(Me.ReminderButton, "Reminder")
        Me.ReminderButton.UseVisualStyleBackColor = false
        '
        'DiscountAmountLabel
        '
        Me.DiscountAmountLabel.AutoSize = true
        Me.DiscountAmountLabel.Font = New System.Drawing.Font("Segoe UI", 8!)
        Me.DiscountAmountLabel.ForeColor = System.Drawing.Color.Silver
        Me.DiscountAmountLabel.Location = New System.Drawing.Point(222, 445)
        Me.DiscountAmountLabel.Name = "lbldiscamt"
        Me.DiscountAmountLabel.Size = New System.Drawing.Size(92, 13)
        Me.DiscountAmountLabel.TabIndex = 307
        Me.DiscountAmountLabel.Text = "Discount in Amt."
        Me.DiscountAmountLabel.Visible = false
        '
        'DiscountPercentLabel
        '
        Me.DiscountPercentLabel.AutoSize = true
        Me.DiscountPercentLabel.Font = New System.Drawing.Font("Segoe UI", 8!)
        Me.DiscountPercentLabel.ForeColor = System.Drawing.Color.Silver
        Me.DiscountPercentLabel.Location = New System.Drawing.Point(108, 445)
        Me.DiscountPercentLabel.Name = "lbldiscpercent"
        Me.DiscountPercentLabel.Size = New System.Drawing.Size(78, 13)
        Me.DiscountPercentLabel.TabIndex = 306
        Me.DiscountPercentLabel.Text = "Discount in %"
        Me.DiscountPercentLabel.Visible = false
        '
        'DiscountAllSignLabel
        '
        Me.DiscountAllSignLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25,Byte),Integer), CType(CType(118,Byte),Integer), CType(CType(210,Byte),Integer))
        Me.DiscountAllSignLabel.ForeColor = System.Drawing.Color.White
        Me.DiscountAllSignLabel.Location = New System.Drawing.Point(226, 461)
        Me.DiscountAllSignLabel.Name = "lbldiscallsign"
        Me.DiscountAllSignLabel.Size = New System.Drawing.Size(30, 23)
        Me.DiscountAllSignLabel.TabIndex = 301
        Me.DiscountAllSignLabel.Text = "Rs."
        Me.DiscountAllSignLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DiscountAllAmountBox
        '
        Me.DiscountAllAmountBox.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.DiscountAllAmountBox.Location = New System.Drawing.Point(255, 461)
        Me.DiscountAllAmountBox.MaxLength = 10
        Me.DiscountAllAmountBox.Name = "txtdiscallamt"
        Me.DiscountAllAmountBox.Size = New System.Drawing.Size(50, 23)
        Me.DiscountAllAmountBox.TabIndex = 299
        '
        'DiscountPercentSignLabel
        '
        Me.DiscountPercentSignLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25,Byte),Integer), CType(CType(118,Byte),Integer), CType(CType(210,Byte),Integer))
        Me.DiscountPercentSignLabel.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.DiscountPercentSignLabel.ForeColor = System.Drawing.Color.White
        Me.DiscountPercentSignLabel.Location = New System.Drawing.Point(160, 461)
        Me.DiscountPercentSignLabel.Name = "lbldiscpercentsign"
        Me.DiscountPercentSignLabel.Size = New System.Drawing.Size(30, 23)
        Me.DiscountPercentSignLabel.TabIndex = 300
        Me.DiscountPercentSignLabel.Text = "%"
        Me.DiscountPercentSignLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DiscountAllBox
        '
        Me.DiscountAllBox.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.DiscountAllBox.Location = New System.Drawing.Point(111, 461)
        Me.DiscountAllBox.MaxLength = 5
        Me.DiscountAllBox.Name = "txtdiscountall"
        Me.DiscountAllBox.Size = New System.Drawing.Size(50, 23)
        Me.DiscountAllBox.TabIndex = 298
        '
        'ApplyDiscountCheckBox
        '
        Me.ApplyDiscountCheckBox.AutoSize = true
        Me.ApplyDiscountCheckBox.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.ApplyDiscountCheckBox.Location = New System.Drawing.Point(6, 463)
        Me.ApplyDiscountCheckBox.Name = "chkapplydisc"
        Me.ApplyDiscountCheckBox.Size = New System.Drawing.Size(104, 19)
        Me.ApplyDiscountCheckBox.TabIndex = 297
        Me.ApplyDiscountCheckBox.Text = "Add'l Discount"
        Me.ApplyDiscountCheckBox.UseVisualStyleBackColor = true
        '
        'ShippingTaxErrorPicture
        '
        Me.ShippingTaxErrorPicture.Image = ImageResources.IconError24
        Me.ShippingTaxErrorPicture.Location = New System.Drawing.Point(311, 502)
        Me.ShippingTaxErrorPicture.Name = "ErrorShippingTax"
        Me.ShippingTaxErrorPicture.Size = New System.Drawing.Size(24, 24)
        Me.ShippingTaxErrorPicture.TabIndex = 287
        Me.ShippingTaxErrorPicture.TabStop = false
        Me.ShippingTaxErrorPicture.Visible = false
        '
        'ShippingTaxComboBox
        '
        Me.ShippingTaxComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ShippingTaxComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ShippingTaxComboBox.FormattingEnabled = true
        Me.ShippingTaxComboBox.Items.AddRange(New Object() {"5", "12", "18", "28"})
        Me.ShippingTaxComboBox.Location = New System.Drawing.Point(226, 503)
        Me.ShippingTaxComboBox.MaxLength = 5
        Me.ShippingTaxComboBox.Name = "cmbshippingtax"
        Me.ShippingTaxComboBox.Size = New System.Drawing.Size(79, 23)
        Me.ShippingTaxComboBox.TabIndex = 302
        Me.ShippingTaxComboBox.Visible = false
        '
        'PaymentGroupBox
        '
        Me.PaymentGroupBox.Controls.Add(Me.SignFourLabel)
        Me.PaymentGroupBox.Controls.Add(Me.BalanceTextBox)
        Me.PaymentGroupBox.Controls.Add(Me.BalanceLabel)
        Me.PaymentGroupBox.Controls.Add(Me.SignThreeLabel)
        Me.PaymentGroupBox.Controls.Add(Me.PaidAmountTextBox)
        Me.PaymentGroupBox.Controls.Add(Me.PaidAmountLabel)
        Me.PaymentGroupBox.Controls.Add(Me.TransactionIdTextBox)
        Me.PaymentGroupBox.Controls.Add(Me.TransactionIdLabel)
        Me.PaymentGroupBox.Controls.Add(Me.PaymentModeComboBox)
        Me.PaymentGroupBox.Controls.Add(Me.PaymentModeLabel)
        Me.PaymentGroupBox.Location = New System.Drawing.Point(616, 437)
        Me.PaymentGroupBox.Name = "GroupBox8"
        Me.PaymentGroupBox.Size = New System.Drawing.Size(243, 156)
        Me.PaymentGroupBox.TabIndex = 304
        Me.PaymentGroupBox.TabStop = false
        Me.PaymentGroupBox.Text = "Payments"
        '
        'SignFourLabel
        '
        Me.SignFourLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25,Byte),Integer), CType(CType(118,Byte),Integer), CType(CType(210,Byte),Integer))
        Me.SignFourLabel.ForeColor = System.Drawing.Color.White
        Me.SignFourLabel.Location = New System.Drawing.Point(79, 121)
        Me.SignFourLabel.Name = "lblsign4"
        Me.SignFourLabel.Size = New System.Drawing.Size(30, 23)
        Me.SignFourLabel.TabIndex = 222
        Me.SignFourLabel.Text = "Rs."
        Me.SignFourLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BalanceTextBox
        '
        Me.BalanceTextBox.Enabled = false
        Me.BalanceTextBox.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.BalanceTextBox.Location = New System.Drawing.Point(108, 121)
        Me.BalanceTextBox.MaxLength = 20
        Me.BalanceTextBox.Name = "txtbalance"
        Me.BalanceTextBox.Size = New System.Drawing.Size(118, 23)
        Me.BalanceTextBox.TabIndex = 220
        '
        'BalanceLabel
        '
        Me.BalanceLabel.AutoSize = true
        Me.BalanceLabel.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.BalanceLabel.Location = New System.Drawing.Point(12, 124)
        Me.BalanceLabel.Name = "Label34"
        Me.BalanceLabel.Size = New System.Drawing.Size(48, 15)
        Me.BalanceLabel.TabIndex = 221
        Me.BalanceLabel.Text = "Balance"
        '
        'SignThreeLabel
        '
        Me.SignThreeLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25,Byte),Integer), CType(CType(118,Byte),Integer), CType(CType(210,Byte),Integer))
        Me.SignThreeLabel.ForeColor = System.Drawing.Color.White
        Me.SignThreeLabel.Location = New System.Drawing.Point(79, 88)
        Me.SignThreeLabel.Name = "lblsign3"
        Me.SignThreeLabel.Size = New System.Drawing.Size(30, 23)
        Me.SignThreeLabel.TabIndex = 219
        Me.SignThreeLabel.Text = "Rs."
        Me.SignThreeLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PaidAmountTextBox
        '
        Me.PaidAmountTextBox.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.PaidAmountTextBox.Location = New System.Drawing.Point(108, 88)
        Me.PaidAmountTextBox.MaxLength = 10
        Me.PaidAmountTextBox.Name = "txtpaidamt"
        Me.PaidAmountTextBox.Size = New System.Drawing.Size(118, 23)
        Me.PaidAmountTextBox.TabIndex = 216
        '
        'PaidAmountLabel
        '
        Me.PaidAmountLabel.AutoSize = true
        Me.PaidAmountLabel.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.PaidAmountLabel.Location = New System.Drawing.Point(12, 92)
        Me.PaidAmountLabel.Name = "Label33"
        Me.PaidAmountLabel.Size = New System.Drawing.Size(51, 15)
        Me.PaidAmountLabel.TabIndex = 215
        Me.PaidAmountLabel.Text = "Amount"
        '
        'TransactionIdTextBox
        '
        Me.TransactionIdTextBox.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.TransactionIdTextBox.Location = New System.Drawing.Point(79, 55)
        Me.TransactionIdTextBox.MaxLength = 20
        Me.TransactionIdTextBox.Name = "txttranid"
        Me.TransactionIdTextBox.Size = New System.Drawing.Size(147, 23)
        Me.TransactionIdTextBox.TabIndex = 213
        '
        'TransactionIdLabel
        '
        Me.TransactionIdLabel.AutoSize = true
        Me.TransactionIdLabel.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.TransactionIdLabel.Location = New System.Drawing.Point(12, 58)
        Me.TransactionIdLabel.Name = "lbltranid"
        Me.TransactionIdLabel.Size = New System.Drawing.Size(59, 15)
        Me.TransactionIdLabel.TabIndex = 214
        Me.TransactionIdLabel.Text = "Reference"
        '
        'PaymentModeComboBox
        '
        Me.PaymentModeComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.PaymentModeComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.PaymentModeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PaymentModeComboBox.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.PaymentModeComboBox.FormattingEnabled = true
        Me.PaymentModeComboBox.Items.AddRange(New Object() {"Cash"})
        Me.PaymentModeComboBox.Location = New System.Drawing.Point(79, 22)
        Me.PaymentModeComboBox.MaxLength = 50
        Me.PaymentModeComboBox.Name = "cmbpaymode"
        Me.PaymentModeComboBox.Size = New System.Drawing.Size(147, 23)
        Me.PaymentModeComboBox.TabIndex = 207
        '
        'PaymentModeLabel
        '
        Me.PaymentModeLabel.AutoSize = true
        Me.PaymentModeLabel.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.PaymentModeLabel.Location = New System.Drawing.Point(12, 26)
        Me.PaymentModeLabel.Name = "Label28"
        Me.PaymentModeLabel.Size = New System.Drawing.Size(38, 15)
        Me.PaymentModeLabel.TabIndex = 206
        Me.PaymentModeLabel.Text = "Mode"
        '
        'RemarksGroupBox
        '
        Me.RemarksGroupBox.Controls.Add(Me.RemarksTextBox)
        Me.RemarksGroupBox.Location = New System.Drawing.Point(351, 443)
        Me.RemarksGroupBox.Name = "GroupBox6"
        Me.RemarksGroupBox.Size = New System.Drawing.Size(254, 87)
        Me.RemarksGroupBox.TabIndex = 303
        Me.RemarksGroupBox.TabStop = false
        Me.RemarksGroupBox.Text = "Remarks (Private Use)"
        '
        'RemarksTextBox
        '
        Me.RemarksTextBox.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.RemarksTextBox.Location = New System.Drawing.Point(6, 19)
        Me.RemarksTextBox.MaxLength = 400
        Me.RemarksTextBox.Multiline = true
        Me.RemarksTextBox.Name = "txtremarks"
        Me.RemarksTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.RemarksTextBox.Size = New System.Drawing.Size(238, 60)
        Me.RemarksTextBox.TabIndex = 195
        '
        'ProductGroupBox
        '
        Me.ProductGroupBox.Controls.Add(Me.EwayBillTextBox)
        Me.ProductGroupBox.Controls.Add(Me.EwayBillLabel)
        Me.ProductGroupBox.Controls.Add(Me.PoDatePicker)
        Me.ProductGroupBox.Controls.Add(Me.PoDateLabel)
        Me.ProductGroupBox.Controls.Add(Me.DueDatePicker)
        Me.ProductGroupBox.Controls.Add(Me.DueDateLabel)
        Me.ProductGroupBox.Controls.Add(Me.CreditPeriodComboBox)
        Me.ProductGroupBox.Controls.Add(Me.SecondaryPicture)
        Me.ProductGroupBox.Controls.Add(Me.CreditPeriodLabel)
        Me.ProductGroupBox.Controls.Add(Me.SupplierInfoLabel)
        Me.ProductGroupBox.Controls.Add(Me.StateErrorPicture)
        Me.ProductGroupBox.Controls.Add(Me.StateComboBox)
        Me.ProductGroupBox.Controls.Add(Me.HeaderLabel2)
        Me.ProductGroupBox.Controls.Add(Me.NoteLabel)
        Me.ProductGroupBox.Controls.Add(Me.PurchaseOrderTextBox)
        Me.ProductGroupBox.Controls.Add(Me.PurchaseOrderLabel)
        Me.ProductGroupBox.Controls.Add(Me.ProductLabel)
        Me.ProductGroupBox.Controls.Add(Me.VendorComboBox)
        Me.ProductGroupBox.Controls.Add(Me.PurchaseTypeComboBox)
        Me.ProductGroupBox.Controls.Add(Me.VendorErrorIcon)
        Me.ProductGroupBox.Controls.Add(Me.VendorLabel)
        Me.ProductGroupBox.Controls.Add(Me.PurchaseTypeLabel)
        Me.ProductGroupBox.Controls.Add(Me.DatePicker)
        Me.ProductGroupBox.Controls.Add(Me.DateLabel)
        Me.ProductGroupBox.Controls.Add(Me.BillNoLabel)
        Me.ProductGroupBox.Controls.Add(Me.BillNoBox)
        Me.ProductGroupBox.Controls.Add(Me.HeaderLabel)
        Me.ProductGroupBox.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.ProductGroupBox.Location = New System.Drawing.Point(6, 6)
        Me.ProductGroupBox.Name = "GroupBox7"
        Me.ProductGroupBox.Size = New System.Drawing.Size(1140, 133)
        Me.ProductGroupBox.TabIndex = 1
        Me.ProductGroupBox.TabStop = false
        Me.ProductGroupBox.Text = "Purchase bill information"
        '
        'EwayBillTextBox
        '
        Me.EwayBillTextBox.Location = New System.Drawing.Point(929, 96)
        Me.EwayBillTextBox.MaxLength = 20
        Me.EwayBillTextBox.Name = "txtewaybill"
        Me.EwayBillTextBox.Size = New System.Drawing.Size(200, 23)
        Me.EwayBillTextBox.TabIndex = 9
        Me.HelpToolTip.SetToolTip(Me.EwayBillTextBox, "Enter purchase order number (if any)")
        '
        'EwayBillLabel
        '
        Me.EwayBillLabel.AutoSize = true
        Me.EwayBillLabel.Location = New System.Drawing.Point(926, 78)
        Me.EwayBillLabel.Name = "Label27"
        Me.EwayBillLabel.Size = New System.Drawing.Size(82, 15)
        Me.EwayBillLabel.TabIndex = 207
        Me.EwayBillLabel.Text = "E-Way Bill No."
        '
        'PoDatePicker
        '
        Me.PoDatePicker.CustomFormat = "dd-MMMM-yyyy"
        Me.PoDatePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.PoDatePicker.Location = New System.Drawing.Point(700, 96)
        Me.PoDatePicker.Name = "dtppodate"
        Me.PoDatePicker.Size = New System.Drawing.Size(200, 23)
        Me.PoDatePicker.TabIndex = 8
        '
        'PoDateLabel
        '
        Me.PoDateLabel.AutoSize = true
        Me.PoDateLabel.Location = New System.Drawing.Point(697, 78)
        Me.PoDateLabel.Name = "Label26"
        Me.PoDateLabel.Size = New System.Drawing.Size(115, 15)
        Me.PoDateLabel.TabIndex = 205
        Me.PoDateLabel.Text = "Purchase Order Date"
        '
        'DueDatePicker
        '
        Me.DueDatePicker.CustomFormat = "dd-MMMM-yyyy"
        Me.DueDatePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DueDatePicker.Location = New System.Drawing.Point(929, 42)
        Me.DueDatePicker.Name = "dtpduedate"
        Me.DueDatePicker.Size = New System.Drawing.Size(200, 23)
        Me.DueDatePicker.TabIndex = 4
        '
        'DueDateLabel
        '
        Me.DueDateLabel.AutoSize = true
        Me.DueDateLabel.Location = New System.Drawing.Point(926, 24)
        Me.DueDateLabel.Name = "Label23"
        Me.DueDateLabel.Size = New System.Drawing.Size(55, 15)
        Me.DueDateLabel.TabIndex = 203
        Me.DueDateLabel.Text = "Due Date"
        '
        'CreditPeriodComboBox
        '
        Me.CreditPeriodComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.CreditPeriodComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CreditPeriodComboBox.FormattingEnabled = true
        Me.CreditPeriodComboBox.Items.AddRange(New Object() {"15", "180", "30", "60", "90"})
        Me.CreditPeriodComboBox.Location = New System.Drawing.Point(700, 42)
        Me.CreditPeriodComboBox.MaxLength = 3
        Me.CreditPeriodComboBox.Name = "cmbcreditperiod"
        Me.CreditPeriodComboBox.Size = New System.Drawing.Size(200, 23)
        Me.CreditPeriodComboBox.TabIndex = 3
        '
        'SecondaryPicture
        '
        Me.SecondaryPicture.Image = ImageResources.IconError16
        Me.SecondaryPicture.Location = New System.Drawing.Point(884, 23)
        Me.SecondaryPicture.Name = "PictureBox2"
        Me.SecondaryPicture.Size = New System.Drawing.Size(16, 16)
        Me.SecondaryPicture.TabIndex = 201
        Me.SecondaryPicture.TabStop = false
        Me.SecondaryPicture.Visible = false
        '
        'CreditPeriodLabel
        '
        Me.CreditPeriodLabel.AutoSize = true
        Me.CreditPeriodLabel.Location = New System.Drawing.Point(697, 24)
        Me.CreditPeriodLabel.Name = "Label22"
        Me.CreditPeriodLabel.Size = New System.Drawing.Size(168, 15)
        Me.CreditPeriodLabel.TabIndex = 200
        Me.CreditPeriodLabel.Text = "Payment Terms (Credit Period)"
        '
        'SupplierInfoLabel
        '
        Me.SupplierInfoLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(192,Byte),Integer))
        Me.SupplierInfoLabel.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Bold)
        Me.SupplierInfoLabel.Location = New System.Drawing.Point(471, 0)
        Me.SupplierInfoLabel.Name = "lblsuppinfo"
        Me.SupplierInfoLabel.Size = New System.Drawing.Size(200, 20)
        Me.SupplierInfoLabel.TabIndex = 197
        Me.SupplierInfoLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.SupplierInfoLabel.Visible = false
        '
        'StateErrorPicture
        '
        Me.StateErrorPicture.Image = ImageResources.IconError16
        Me.StateErrorPicture.Location = New System.Drawing.Point(196, 78)
        Me.StateErrorPicture.Name = "ErrorState"
        Me.StateErrorPicture.Size = New System.Drawing.Size(16, 16)
        Me.StateErrorPicture.TabIndex = 161
        Me.StateErrorPicture.TabStop = false
        Me.StateErrorPicture.Visible = false
        '
        'StateComboBox
        '
        Me.StateComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.StateComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.StateComboBox.FormattingEnabled = true
        Me.StateComboBox.Items.AddRange(New Object() {"Andaman and Nicobar", "Andhra Pradesh", "Arunachal Pradesh", "Assam", "Bihar", "Chandigarh", "Chhattisgarh", "Dadra and Nagar Haveli", "Daman and Diu", "Delhi", "Goa", "Gujarat", "Haryana", "Himachal Pradesh", "Jammu and Kashmir", "Jharkhand", "Karnataka", "Kerala", "Lakshadweep", "Madhya Pradesh", "Maharashtra", "Manipur", "Meghalaya", "Mizoram", "Nagaland", "Odisha", "Puducherry", "Punjab", "Rajasthan", "Sikkim", "Tamil Nadu", "Telangana", "Tripura", "Uttar Pradesh", "Uttarakhand", "West Bengal"})
        Me.StateComboBox.Location = New System.Drawing.Point(13, 96)
        Me.StateComboBox.MaxLength = 50
        Me.StateComboBox.Name = "cmbstate"
        Me.StateComboBox.Size = New System.Drawing.Size(200, 23)
        Me.StateComboBox.TabIndex = 5
        Me.HelpToolTip.SetToolTip(Me.StateComboBox, "Select place of supply (state mentioned in the bill)")
        '
        'HeaderLabel2
        '
        Me.HeaderLabel2.AutoSize = true
        Me.HeaderLabel2.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.HeaderLabel2.ForeColor = System.Drawing.Color.Red
        Me.HeaderLabel2.Location = New System.Drawing.Point(95, 75)
        Me.HeaderLabel2.Name = "Label3"
        Me.HeaderLabel2.Size = New System.Drawing.Size(12, 15)
        Me.HeaderLabel2.TabIndex = 147
        Me.HeaderLabel2.Text = "*"
        '
        'NoteLabel
        '
        Me.NoteLabel.AutoSize = true
        Me.NoteLabel.Location = New System.Drawing.Point(10, 78)
        Me.NoteLabel.Name = "Label15"
        Me.NoteLabel.Size = New System.Drawing.Size(88, 15)
        Me.NoteLabel.TabIndex = 146
        Me.NoteLabel.Text = "Place of Supply"
        '
        'PurchaseOrderTextBox
        '
        Me.PurchaseOrderTextBox.Location = New System.Drawing.Point(471, 96)
        Me.PurchaseOrderTextBox.MaxLength = 20
        Me.PurchaseOrderTextBox.Name = "txtpo"
        Me.PurchaseOrderTextBox.Size = New System.Drawing.Size(200, 23)
        Me.PurchaseOrderTextBox.TabIndex = 7
        Me.HelpToolTip.SetToolTip(Me.PurchaseOrderTextBox, "Enter purchase order number (if any)")
        '
        'PurchaseOrderLabel
        '
        Me.PurchaseOrderLabel.AutoSize = true
        Me.PurchaseOrderLabel.Location = New System.Drawing.Point(468, 78)
        Me.PurchaseOrderLabel.Name = "Label14"
        Me.PurchaseOrderLabel.Size = New System.Drawing.Size(110, 15)
        Me.PurchaseOrderLabel.TabIndex = 143
        Me.PurchaseOrderLabel.Text = "Purchase Order No."
        '
        'ProductLabel
        '
        Me.ProductLabel.AutoSize = true
        Me.ProductLabel.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.ProductLabel.ForeColor = System.Drawing.Color.Red
        Me.ProductLabel.Location = New System.Drawing.Point(89, 21)
        Me.ProductLabel.Name = "Label18"
        Me.ProductLabel.Size = New System.Drawing.Size(12, 15)
        Me.ProductLabel.TabIndex = 141
        Me.ProductLabel.Text = "*"
        '
        'VendorComboBox
        '
        Me.VendorComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.VendorComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.VendorComboBox.FormattingEnabled = true
        Me.VendorComboBox.Location = New System.Drawing.Point(471, 42)
        Me.VendorComboBox.MaxLength = 50
        Me.VendorComboBox.Name = "cmbvendor"
        Me.VendorComboBox.Size = New System.Drawing.Size(200, 23)
        Me.VendorComboBox.TabIndex = 2
        '
        'PurchaseTypeComboBox
        '
        Me.PurchaseTypeComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.PurchaseTypeComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.PurchaseTypeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PurchaseTypeComboBox.FormattingEnabled = true
        Me.PurchaseTypeComboBox.Items.AddRange(New Object() {"Non GST", "GST", "Bill of Supply"})
        Me.PurchaseTypeComboBox.Location = New System.Drawing.Point(13, 42)
        Me.PurchaseTypeComboBox.Name = "cmbpurchasetype"
        Me.PurchaseTypeComboBox.Size = New System.Drawing.Size(200, 23)
        Me.PurchaseTypeComboBox.TabIndex = 0
        Me.HelpToolTip.SetToolTip(Me.PurchaseTypeComboBox, "Select purchase bill type")
        '
        'VendorErrorIcon
        '
        Me.VendorErrorIcon.Image = ImageResources.IconError16
        Me.VendorErrorIcon.Location = New System.Drawing.Point(654, 23)
        Me.VendorErrorIcon.Name = "ErrorVendor"
        Me.VendorErrorIcon.Size = New System.Drawing.Size(16, 16)
        Me.VendorErrorIcon.TabIndex = 136
        Me.VendorErrorIcon.TabStop = false
        Me.VendorErrorIcon.Visible = false
        '
        'VendorLabel
        '
        Me.VendorLabel.AutoSize = true
        Me.VendorLabel.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.VendorLabel.ForeColor = System.Drawing.Color.Red
        Me.VendorLabel.Location = New System.Drawing.Point(550, 21)
        Me.VendorLabel.Name = "Label4"
        Me.VendorLabel.Size = New System.Drawing.Size(12, 15)
        Me.VendorLabel.TabIndex = 129
        Me.VendorLabel.Text = "*"
        '
        'PurchaseTypeLabel
        '
        Me.PurchaseTypeLabel.AutoSize = true
        Me.PurchaseTypeLabel.Location = New System.Drawing.Point(468, 24)
        Me.PurchaseTypeLabel.Name = "Label25"
        Me.PurchaseTypeLabel.Size = New System.Drawing.Size(85, 15)
        Me.PurchaseTypeLabel.TabIndex = 30
        Me.PurchaseTypeLabel.Text = "Supplier Name"
        '
        'DatePicker
        '
        Me.DatePicker.CustomFormat = "dd-MMMM-yyyy"
        Me.DatePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DatePicker.Location = New System.Drawing.Point(242, 42)
        Me.DatePicker.Name = "dtpdate"
        Me.DatePicker.Size = New System.Drawing.Size(200, 23)
        Me.DatePicker.TabIndex = 1
        '
        'DateLabel
        '
        Me.DateLabel.AutoSize = true
        Me.DateLabel.Location = New System.Drawing.Point(10, 24)
        Me.DateLabel.Name = "Label2"
        Me.DateLabel.Size = New System.Drawing.Size(82, 15)
        Me.DateLabel.TabIndex = 45
        Me.DateLabel.Text = "Purchase Type"
        '
        'BillNoLabel
        '
        Me.BillNoLabel.AutoSize = true
        Me.BillNoLabel.Location = New System.Drawing.Point(239, 24)
        Me.BillNoLabel.Name = "Label24"
        Me.BillNoLabel.Size = New System.Drawing.Size(82, 15)
        Me.BillNoLabel.TabIndex = 12
        Me.BillNoLabel.Text = "Purchase Date"
        '
        'BillNoBox
        '
        Me.BillNoBox.Location = New System.Drawing.Point(242, 96)
        Me.BillNoBox.MaxLength = 20
        Me.BillNoBox.Name = "txtpbillno"
        Me.BillNoBox.Size = New System.Drawing.Size(200, 23)
        Me.BillNoBox.TabIndex = 6
        '
        'HeaderLabel
        '
        Me.HeaderLabel.AutoSize = true
        Me.HeaderLabel.Location = New System.Drawing.Point(239, 78)
        Me.HeaderLabel.Name = "Label1"
        Me.HeaderLabel.Size = New System.Drawing.Size(96, 15)
        Me.HeaderLabel.TabIndex = 10
        Me.HeaderLabel.Text = "Purchase Bill No."
        '
        'ShippingErrorPicture
        '
        Me.ShippingErrorPicture.Image = ImageResources.IconError24
        Me.ShippingErrorPicture.Location = New System.Drawing.Point(196, 502)
        Me.ShippingErrorPicture.Name = "ErrorShipping"
        Me.ShippingErrorPicture.Size = New System.Drawing.Size(24, 24)
        Me.ShippingErrorPicture.TabIndex = 200
        Me.ShippingErrorPicture.TabStop = false
        Me.ShippingErrorPicture.Visible = false
        '
        'ItemsGroupBox
        '
        Me.ItemsGroupBox.Controls.Add(Me.UomErrorIcon)
        Me.ItemsGroupBox.Controls.Add(Me.NoteLabelA)
        Me.ItemsGroupBox.Controls.Add(Me.TransactionsGrid)
        Me.ItemsGroupBox.Controls.Add(Me.ItemsListBox)
        Me.ItemsGroupBox.Controls.Add(Me.DescriptionLabel)
        Me.ItemsGroupBox.Controls.Add(Me.ProductDescriptionBox)
        Me.ItemsGroupBox.Controls.Add(Me.ItemNameBox)
        Me.ItemsGroupBox.Controls.Add(Me.AddItemLink)
        Me.ItemsGroupBox.Controls.Add(Me.ItemTaxComboBox)
        Me.ItemsGroupBox.Controls.Add(Me.TaxLabel)
        Me.ItemsGroupBox.Controls.Add(Me.BarcodeLabel)
        Me.ItemsGroupBox.Controls.Add(Me.CessComboBox)
        Me.ItemsGroupBox.Controls.Add(Me.CessLabel)
        Me.ItemsGroupBox.Controls.Add(Me.DiscountValueLabel)
        Me.ItemsGroupBox.Controls.Add(Me.ProductDiscountTextBox)
        Me.ItemsGroupBox.Controls.Add(Me.ProductDiscountLabel)
        Me.ItemsGroupBox.Controls.Add(Me.CodeTextBox)
        Me.ItemsGroupBox.Controls.Add(Me.TaggingTextLabel)
        Me.ItemsGroupBox.Controls.Add(Me.CodeRadioButton)
        Me.ItemsGroupBox.Controls.Add(Me.TaggingRadioButton)
        Me.ItemsGroupBox.Controls.Add(Me.UnitComboBox)
        Me.ItemsGroupBox.Controls.Add(Me.SecondSignLabel)
        Me.ItemsGroupBox.Controls.Add(Me.FirstSignLabel)
        Me.ItemsGroupBox.Controls.Add(Me.AmountLabel)
        Me.ItemsGroupBox.Controls.Add(Me.AmountErrorIcon)
        Me.ItemsGroupBox.Controls.Add(Me.PriceHintLabel)
        Me.ItemsGroupBox.Controls.Add(Me.PurchasePriceErrorIcon)
        Me.ItemsGroupBox.Controls.Add(Me.QuantityErrorIcon)
        Me.ItemsGroupBox.Controls.Add(Me.ProductErrorIcon)
        Me.ItemsGroupBox.Controls.Add(Me.DetailLabel)
        Me.ItemsGroupBox.Controls.Add(Me.PricingLabel)
        Me.ItemsGroupBox.Controls.Add(Me.AddButton)
        Me.ItemsGroupBox.Controls.Add(Me.QuantityHintLabel)
        Me.ItemsGroupBox.Controls.Add(Me.ItemsGrid)
        Me.ItemsGroupBox.Controls.Add(Me.TotalPriceBox)
        Me.ItemsGroupBox.Controls.Add(Me.TotalPriceLabel)
        Me.ItemsGroupBox.Controls.Add(Me.PurchasePriceBox)
        Me.ItemsGroupBox.Controls.Add(Me.SummaryLabel)
        Me.ItemsGroupBox.Controls.Add(Me.PurchasePriceLabel)
        Me.ItemsGroupBox.Controls.Add(Me.QuantityBox)
        Me.ItemsGroupBox.Controls.Add(Me.QuantityLabel)
        Me.ItemsGroupBox.Controls.Add(Me.ProductComboBox)
        Me.ItemsGroupBox.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.ItemsGroupBox.Location = New System.Drawing.Point(6, 145)
        Me.ItemsGroupBox.Name = "GroupBox1"
        Me.ItemsGroupBox.Size = New System.Drawing.Size(1140, 292)
        Me.ItemsGroupBox.TabIndex = 2
        Me.ItemsGroupBox.TabStop = false
        Me.ItemsGroupBox.Text = "Particulars"
        '
        'UomErrorIcon
        '
        Me.UomErrorIcon.Image = ImageResources.IconError16
        Me.UomErrorIcon.Location = New System.Drawing.Point(517, 17)
        Me.UomErrorIcon.Name = "ErrorUoM"
        Me.UomErrorIcon.Size = New System.Drawing.Size(16, 16)
        Me.UomErrorIcon.TabIndex = 287
        Me.UomErrorIcon.TabStop = false
        Me.UomErrorIcon.Visible = false
        '
        'NoteLabelA
        '
        Me.NoteLabelA.AutoSize = true
        Me.NoteLabelA.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.NoteLabelA.ForeColor = System.Drawing.Color.Red
        Me.NoteLabelA.Location = New System.Drawing.Point(482, 15)
        Me.NoteLabelA.Name = "Label40"
        Me.NoteLabelA.Size = New System.Drawing.Size(12, 15)
        Me.NoteLabelA.TabIndex = 286
        Me.NoteLabelA.Text = "*"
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
        Me.TransactionsGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.PurchaseDateColumn, Me.ColumnThree, Me.ColumnFour, Me.ColumnSix})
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
        Me.TransactionsGrid.Location = New System.Drawing.Point(625, 60)
        Me.TransactionsGrid.MultiSelect = false
        Me.TransactionsGrid.Name = "DataGridViewTransactions"
        Me.TransactionsGrid.ReadOnly = true
        Me.TransactionsGrid.RowHeadersVisible = false
        Me.TransactionsGrid.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.TransactionsGrid.ShowCellErrors = false
        Me.TransactionsGrid.ShowCellToolTips = false
        Me.TransactionsGrid.ShowEditingIcon = false
        Me.TransactionsGrid.ShowRowErrors = false
        Me.TransactionsGrid.Size = New System.Drawing.Size(386, 23)
        Me.TransactionsGrid.TabIndex = 285
        Me.TransactionsGrid.TabStop = false
        Me.TransactionsGrid.Visible = false
        '
        'PurchaseDateColumn
        '
        Me.PurchaseDateColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.PurchaseDateColumn.DataPropertyName = "PurchaseDate"
        DataGridViewCellStyle4.Format = "dd-MMM-yy"
        Me.PurchaseDateColumn.DefaultCellStyle = DataGridViewCellStyle4
        Me.PurchaseDateColumn.HeaderText = "Date"
        Me.PurchaseDateColumn.Name = "PurchaseDate"
        Me.PurchaseDateColumn.ReadOnly = true
        Me.PurchaseDateColumn.Width = 65
        '
        'ColumnThree
        '
        Me.ColumnThree.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ColumnThree.DataPropertyName = "CompanyName"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColumnThree.DefaultCellStyle = DataGridViewCellStyle5
        Me.ColumnThree.FillWeight = 97.46193!
        Me.ColumnThree.HeaderText = "Supplier"
        Me.ColumnThree.Name = "DataGridViewTextBoxColumn3"
        Me.ColumnThree.ReadOnly = true
        Me.ColumnThree.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColumnThree.Width = 185
        '
        'ColumnFour
        '
        Me.ColumnFour.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ColumnFour.DataPropertyName = "Qty"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColumnFour.DefaultCellStyle = DataGridViewCellStyle6
        Me.ColumnFour.HeaderText = "Qty."
        Me.ColumnFour.Name = "DataGridViewTextBoxColumn4"
        Me.ColumnFour.ReadOnly = true
        Me.ColumnFour.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColumnFour.Width = 55
        '
        'ColumnSix
        '
        Me.ColumnSix.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ColumnSix.DataPropertyName = "PurchasePrice"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.NullValue = Nothing
        Me.ColumnSix.DefaultCellStyle = DataGridViewCellStyle7
        Me.ColumnSix.HeaderText = "Price"
        Me.ColumnSix.Name = "DataGridViewTextBoxColumn6"
        Me.ColumnSix.ReadOnly = true
        Me.ColumnSix.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColumnSix.Width = 80
        '
        'ItemsListBox
        '
        Me.ItemsListBox.CausesValidation = false
        Me.ItemsListBox.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.ItemsListBox.ItemHeight = 15
        Me.ItemsListBox.Location = New System.Drawing.Point(178, 60)
        Me.ItemsListBox.Name = "listitems"
        Me.ItemsListBox.Size = New System.Drawing.Size(269, 289)
        Me.ItemsListBox.TabIndex = 271
        Me.ItemsListBox.TabStop = false
        Me.ItemsListBox.UseTabStops = false
        Me.ItemsListBox.Visible = false
        '
        'DescriptionLabel
        '
        Me.DescriptionLabel.AutoSize = true
        Me.DescriptionLabel.BackColor = System.Drawing.Color.White
        Me.DescriptionLabel.Font = New System.Drawing.Font("Segoe UI", 8!)
        Me.DescriptionLabel.ForeColor = System.Drawing.Color.Gray
        Me.DescriptionLabel.Location = New System.Drawing.Point(181, 70)
        Me.DescriptionLabel.Name = "lbldescription"
        Me.DescriptionLabel.Size = New System.Drawing.Size(91, 13)
        Me.DescriptionLabel.TabIndex = 273
        Me.DescriptionLabel.Text = "Item Description"
        '
        'ProductDescriptionBox
        '
        Me.ProductDescriptionBox.AcceptsReturn = true
        Me.ProductDescriptionBox.Location = New System.Drawing.Point(178, 65)
        Me.ProductDescriptionBox.MaxLength = 1000
        Me.ProductDescriptionBox.Multiline = true
        Me.ProductDescriptionBox.Name = "txtproddesc"
        Me.ProductDescriptionBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.ProductDescriptionBox.Size = New System.Drawing.Size(907, 36)
        Me.ProductDescriptionBox.TabIndex = 14
        '
        'ItemNameBox
        '
        Me.ItemNameBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ItemNameBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.ItemNameBox.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.ItemNameBox.Location = New System.Drawing.Point(178, 36)
        Me.ItemNameBox.MaxLength = 50
        Me.ItemNameBox.Name = "txtitem"
        Me.ItemNameBox.Size = New System.Drawing.Size(269, 23)
        Me.ItemNameBox.TabIndex = 7
        '
        'AddItemLink
        '
        Me.AddItemLink.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.AddItemLink.Location = New System.Drawing.Point(335, 14)
        Me.AddItemLink.Name = "LinkItemAdd"
        Me.AddItemLink.Size = New System.Drawing.Size(112, 20)
        Me.AddItemLink.TabIndex = 269
        Me.AddItemLink.TabStop = true
        Me.AddItemLink.Text = "Add Item"
        Me.AddItemLink.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ItemTaxComboBox
        '
        Me.ItemTaxComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ItemTaxComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ItemTaxComboBox.FormattingEnabled = true
        Me.ItemTaxComboBox.Location = New System.Drawing.Point(814, 36)
        Me.ItemTaxComboBox.MaxLength = 10
        Me.ItemTaxComboBox.Name = "cmbitemtax"
        Me.ItemTaxComboBox.Size = New System.Drawing.Size(75, 23)
        Me.ItemTaxComboBox.TabIndex = 12
        '
        'TaxLabel
        '
        Me.TaxLabel.AutoSize = true
        Me.TaxLabel.Font = New System.Drawing.Font("Segoe UI", 8!)
        Me.TaxLabel.Location = New System.Drawing.Point(811, 18)
        Me.TaxLabel.Name = "Label31"
        Me.TaxLabel.Size = New System.Drawing.Size(41, 13)
        Me.TaxLabel.TabIndex = 213
        Me.TaxLabel.Text = "Tax (%)"
        '
        'BarcodeLabel
        '
        Me.BarcodeLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25,Byte),Integer), CType(CType(118,Byte),Integer), CType(CType(210,Byte),Integer))
        Me.BarcodeLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BarcodeLabel.ForeColor = System.Drawing.Color.White
        Me.BarcodeLabel.Location = New System.Drawing.Point(7, 36)
        Me.BarcodeLabel.Name = "lblbarcode"
        Me.BarcodeLabel.Size = New System.Drawing.Size(30, 23)
        Me.BarcodeLabel.TabIndex = 211
        Me.BarcodeLabel.Text = "IIIIII"
        Me.BarcodeLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CessComboBox
        '
        Me.CessComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.CessComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CessComboBox.FormattingEnabled = true
        Me.CessComboBox.Location = New System.Drawing.Point(895, 36)
        Me.CessComboBox.MaxLength = 10
        Me.CessComboBox.Name = "cmbcess"
        Me.CessComboBox.Size = New System.Drawing.Size(75, 23)
        Me.CessComboBox.TabIndex = 13
        '
        'CessLabel
        '
        Me.CessLabel.AutoSize = true
        Me.CessLabel.Font = New System.Drawing.Font("Segoe UI", 8!)
        Me.CessLabel.Location = New System.Drawing.Point(892, 18)
        Me.CessLabel.Name = "Label38"
        Me.CessLabel.Size = New System.Drawing.Size(48, 13)
        Me.CessLabel.TabIndex = 203
        Me.CessLabel.Text = "Cess (%)"
        '
        'DiscountValueLabel
        '
        Me.DiscountValueLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25,Byte),Integer), CType(CType(118,Byte),Integer), CType(CType(210,Byte),Integer))
        Me.DiscountValueLabel.ForeColor = System.Drawing.Color.White
        Me.DiscountValueLabel.Location = New System.Drawing.Point(778, 36)
        Me.DiscountValueLabel.Name = "Label35"
        Me.DiscountValueLabel.Size = New System.Drawing.Size(30, 23)
        Me.DiscountValueLabel.TabIndex = 200
        Me.DiscountValueLabel.Text = "%"
        Me.DiscountValueLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ProductDiscountTextBox
        '
        Me.ProductDiscountTextBox.Location = New System.Drawing.Point(740, 36)
        Me.ProductDiscountTextBox.MaxLength = 5
        Me.ProductDiscountTextBox.Name = "txtproddisc"
        Me.ProductDiscountTextBox.Size = New System.Drawing.Size(39, 23)
        Me.ProductDiscountTextBox.TabIndex = 11
        '
        'ProductDiscountLabel
        '
        Me.ProductDiscountLabel.AutoSize = true
        Me.ProductDiscountLabel.Font = New System.Drawing.Font("Segoe UI", 8!)
        Me.ProductDiscountLabel.Location = New System.Drawing.Point(737, 18)
        Me.ProductDiscountLabel.Name = "Label36"
        Me.ProductDiscountLabel.Size = New System.Drawing.Size(49, 13)
        Me.ProductDiscountLabel.TabIndex = 199
        Me.ProductDiscountLabel.Text = "Disc. (%)"
        '
        'CodeTextBox
        '
        Me.CodeTextBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(192,Byte),Integer))
        Me.CodeTextBox.Location = New System.Drawing.Point(37, 36)
        Me.CodeTextBox.MaxLength = 20
        Me.CodeTextBox.Name = "txtcode"
        Me.CodeTextBox.Size = New System.Drawing.Size(118, 23)
        Me.CodeTextBox.TabIndex = 6
        '
        'TaggingTextLabel
        '
        Me.TaggingTextLabel.AutoSize = true
        Me.TaggingTextLabel.Font = New System.Drawing.Font("Segoe UI", 8!)
        Me.TaggingTextLabel.Location = New System.Drawing.Point(5, 20)
        Me.TaggingTextLabel.Name = "lbltaggingtext"
        Me.TaggingTextLabel.Size = New System.Drawing.Size(135, 13)
        Me.TaggingTextLabel.TabIndex = 188
        Me.TaggingTextLabel.Text = "Barcode / Serial No. / Tag"
        '
        'CodeRadioButton
        '
        Me.CodeRadioButton.AutoSize = true
        Me.CodeRadioButton.Font = New System.Drawing.Font("Segoe UI", 8!)
        Me.CodeRadioButton.Location = New System.Drawing.Point(83, 66)
        Me.CodeRadioButton.Name = "rbcode"
        Me.CodeRadioButton.Size = New System.Drawing.Size(77, 17)
        Me.CodeRadioButton.TabIndex = 5
        Me.CodeRadioButton.Text = "Item Code"
        Me.CodeRadioButton.UseVisualStyleBackColor = true
        '
        'TaggingRadioButton
        '
        Me.TaggingRadioButton.AutoSize = true
        Me.TaggingRadioButton.Checked = true
        Me.TaggingRadioButton.Font = New System.Drawing.Font("Segoe UI", 8!)
        Me.TaggingRadioButton.Location = New System.Drawing.Point(10, 66)
        Me.TaggingRadioButton.Name = "rbtagging"
        Me.TaggingRadioButton.Size = New System.Drawing.Size(68, 17)
        Me.TaggingRadioButton.TabIndex = 4
        Me.TaggingRadioButton.TabStop = true
        Me.TaggingRadioButton.Text = "Item Tag"
        Me.TaggingRadioButton.UseVisualStyleBackColor = true
        '
        'UnitComboBox
        '
        Me.UnitComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.UnitComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.UnitComboBox.FormattingEnabled = true
        Me.UnitComboBox.Location = New System.Drawing.Point(458, 36)
        Me.UnitComboBox.MaxLength = 10
        Me.UnitComboBox.Name = "cmbuom"
        Me.UnitComboBox.Size = New System.Drawing.Size(75, 23)
        Me.UnitComboBox.TabIndex = 8
        '
        'SecondSignLabel
        '
        Me.SecondSignLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25,Byte),Integer), CType(CType(118,Byte),Integer), CType(CType(210,Byte),Integer))
        Me.SecondSignLabel.ForeColor = System.Drawing.Color.White
        Me.SecondSignLabel.Location = New System.Drawing.Point(981, 36)
        Me.SecondSignLabel.Name = "lblsign2"
        Me.SecondSignLabel.Size = New System.Drawing.Size(30, 23)
        Me.SecondSignLabel.TabIndex = 184
        Me.SecondSignLabel.Text = "Rs."
        Me.SecondSignLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'FirstSignLabel
        '
        Me.FirstSignLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25,Byte),Integer), CType(CType(118,Byte),Integer), CType(CType(210,Byte),Integer))
        Me.FirstSignLabel.ForeColor = System.Drawing.Color.White
        Me.FirstSignLabel.Location = New System.Drawing.Point(625, 36)
        Me.FirstSignLabel.Name = "lblsign1"
        Me.FirstSignLabel.Size = New System.Drawing.Size(30, 23)
        Me.FirstSignLabel.TabIndex = 183
        Me.FirstSignLabel.Text = "Rs."
        Me.FirstSignLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'AmountLabel
        '
        Me.AmountLabel.AutoSize = true
        Me.AmountLabel.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.AmountLabel.ForeColor = System.Drawing.Color.Red
        Me.AmountLabel.Location = New System.Drawing.Point(1023, 15)
        Me.AmountLabel.Name = "Label19"
        Me.AmountLabel.Size = New System.Drawing.Size(12, 15)
        Me.AmountLabel.TabIndex = 144
        Me.AmountLabel.Text = "*"
        '
        'AmountErrorIcon
        '
        Me.AmountErrorIcon.Image = ImageResources.IconError16
        Me.AmountErrorIcon.Location = New System.Drawing.Point(1069, 16)
        Me.AmountErrorIcon.Name = "ErrorAmount"
        Me.AmountErrorIcon.Size = New System.Drawing.Size(16, 16)
        Me.AmountErrorIcon.TabIndex = 143
        Me.AmountErrorIcon.TabStop = false
        Me.AmountErrorIcon.Visible = false
        '
        'PriceHintLabel
        '
        Me.PriceHintLabel.AutoSize = true
        Me.PriceHintLabel.Location = New System.Drawing.Point(536, 18)
        Me.PriceHintLabel.Name = "Label16"
        Me.PriceHintLabel.Size = New System.Drawing.Size(53, 15)
        Me.PriceHintLabel.TabIndex = 139
        Me.PriceHintLabel.Text = "Quantity"
        '
        'PurchasePriceErrorIcon
        '
        Me.PurchasePriceErrorIcon.Image = ImageResources.IconError16
        Me.PurchasePriceErrorIcon.Location = New System.Drawing.Point(713, 16)
        Me.PurchasePriceErrorIcon.Name = "ErrorPurchasePrice"
        Me.PurchasePriceErrorIcon.Size = New System.Drawing.Size(16, 16)
        Me.PurchasePriceErrorIcon.TabIndex = 136
        Me.PurchasePriceErrorIcon.TabStop = false
        Me.PurchasePriceErrorIcon.Visible = false
        '
        'QuantityErrorIcon
        '
        Me.QuantityErrorIcon.Image = ImageResources.IconError16
        Me.QuantityErrorIcon.Location = New System.Drawing.Point(598, 16)
        Me.QuantityErrorIcon.Name = "ErrorQuantity"
        Me.QuantityErrorIcon.Size = New System.Drawing.Size(16, 16)
        Me.QuantityErrorIcon.TabIndex = 135
        Me.QuantityErrorIcon.TabStop = false
        Me.QuantityErrorIcon.Visible = false
        '
        'ProductErrorIcon
        '
        Me.ProductErrorIcon.Image = ImageResources.IconError16
        Me.ProductErrorIcon.Location = New System.Drawing.Point(255, 16)
        Me.ProductErrorIcon.Name = "ErrorProduct"
        Me.ProductErrorIcon.Size = New System.Drawing.Size(16, 16)
        Me.ProductErrorIcon.TabIndex = 134
        Me.ProductErrorIcon.TabStop = false
        Me.ProductErrorIcon.Visible = false
        '
        'DetailLabel
        '
        Me.DetailLabel.AutoSize = true
        Me.DetailLabel.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.DetailLabel.ForeColor = System.Drawing.Color.Red
        Me.DetailLabel.Location = New System.Drawing.Point(701, 15)
        Me.DetailLabel.Name = "Label12"
        Me.DetailLabel.Size = New System.Drawing.Size(12, 15)
        Me.DetailLabel.TabIndex = 133
        Me.DetailLabel.Text = "*"
        '
        'PricingLabel
        '
        Me.PricingLabel.AutoSize = true
        Me.PricingLabel.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.PricingLabel.ForeColor = System.Drawing.Color.Red
        Me.PricingLabel.Location = New System.Drawing.Point(237, 15)
        Me.PricingLabel.Name = "Label10"
        Me.PricingLabel.Size = New System.Drawing.Size(12, 15)
        Me.PricingLabel.TabIndex = 131
        Me.PricingLabel.Text = "*"
        '
        'AddButton
        '
        Me.AddButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.AddButton.FlatAppearance.BorderSize = 0
        Me.AddButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.AddButton.Image = ImageResources.IconAddNew35
        Me.AddButton.Location = New System.Drawing.Point(1099, 40)
        Me.AddButton.Name = "btnadd"
        Me.AddButton.Size = New System.Drawing.Size(35, 35)
        Me.AddButton.TabIndex = 15
        Me.HelpToolTip.SetToolTip(Me.AddButton, "Ctrl +A")
        Me.AddButton.UseVisualStyleBackColor = true
        '
        'QuantityHintLabel
        '
        Me.QuantityHintLabel.AutoSize = true
        Me.QuantityHintLabel.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.QuantityHintLabel.ForeColor = System.Drawing.Color.Red
        Me.QuantityHintLabel.Location = New System.Drawing.Point(586, 15)
        Me.QuantityHintLabel.Name = "Label11"
        Me.QuantityHintLabel.Size = New System.Drawing.Size(12, 15)
        Me.QuantityHintLabel.TabIndex = 132
        Me.QuantityHintLabel.Text = "*"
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
        Me.ItemsGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SerialNoColumn, Me.SessionColumn, Me.QuantityColumn, Me.UomColumn, Me.PurchasePriceColumn, Me.DiscountColumn, Me.TaxColumn, Me.CessColumn, Me.TotalPriceColumn})
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Segoe UI", 9!)
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ItemsGrid.DefaultCellStyle = DataGridViewCellStyle10
        Me.ItemsGrid.EnableHeadersVisualStyles = false
        Me.ItemsGrid.Location = New System.Drawing.Point(6, 107)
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
        Me.ItemsGrid.Size = New System.Drawing.Size(1128, 177)
        Me.ItemsGrid.TabIndex = 13
        Me.ItemsGrid.TabStop = false
        '
        'SerialNoColumn
        '
        Me.SerialNoColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SerialNoColumn.DataPropertyName = "Id"
        Me.SerialNoColumn.FillWeight = 2.538071!
        Me.SerialNoColumn.HeaderText = "S. No."
        Me.SerialNoColumn.Name = "SerialNo"
        Me.SerialNoColumn.ReadOnly = true
        Me.SerialNoColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.SerialNoColumn.Width = 75
        '
        'SessionColumn
        '
        Me.SessionColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SessionColumn.DataPropertyName = "ItemNameDescription"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.SessionColumn.DefaultCellStyle = DataGridViewCellStyle11
        Me.SessionColumn.FillWeight = 97.46193!
        Me.SessionColumn.HeaderText = "Item Name"
        Me.SessionColumn.Name = "Session"
        Me.SessionColumn.ReadOnly = true
        Me.SessionColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.SessionColumn.Width = 332
        '
        'QuantityColumn
        '
        Me.QuantityColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.QuantityColumn.DataPropertyName = "Qty"
        Me.QuantityColumn.HeaderText = "Quantity"
        Me.QuantityColumn.Name = "Quantity"
        Me.QuantityColumn.ReadOnly = true
        Me.QuantityColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'UomColumn
        '
        Me.UomColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.UomColumn.DataPropertyName = "UoM"
        Me.UomColumn.HeaderText = "Unit"
        Me.UomColumn.Name = "UoM"
        Me.UomColumn.ReadOnly = true
        Me.UomColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.UomColumn.Width = 75
        '
        'PurchasePriceColumn
        '
        Me.PurchasePriceColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.PurchasePriceColumn.DataPropertyName = "PriceBeforeDiscount"
        DataGridViewCellStyle12.NullValue = Nothing
        Me.PurchasePriceColumn.DefaultCellStyle = DataGridViewCellStyle12
        Me.PurchasePriceColumn.HeaderText = "Price/Unit"
        Me.PurchasePriceColumn.Name = "PurchasePrice"
        Me.PurchasePriceColumn.ReadOnly = true
        Me.PurchasePriceColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.PurchasePriceColumn.Width = 160
        '
        'DiscountColumn
        '
        Me.DiscountColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DiscountColumn.DataPropertyName = "DiscountPercent"
        Me.DiscountColumn.HeaderText = "Disc (%)"
        Me.DiscountColumn.Name = "Disc"
        Me.DiscountColumn.ReadOnly = true
        Me.DiscountColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DiscountColumn.Width = 75
        '
        'TaxColumn
        '
        Me.TaxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.TaxColumn.DataPropertyName = "IGSTRate"
        Me.TaxColumn.HeaderText = "Tax (%)"
        Me.TaxColumn.Name = "Tax"
        Me.TaxColumn.ReadOnly = true
        Me.TaxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.TaxColumn.Width = 75
        '
        'CessColumn
        '
        Me.CessColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.CessColumn.DataPropertyName = "CessRate"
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
        DataGridViewCellStyle13.Format = "c"
        Me.TotalPriceColumn.DefaultCellStyle = DataGridViewCellStyle13
        Me.TotalPriceColumn.HeaderText = "Amount"
        Me.TotalPriceColumn.Name = "TotalPrice"
        Me.TotalPriceColumn.ReadOnly = true
        Me.TotalPriceColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.TotalPriceColumn.Width = 160
        '
        'TotalPriceBox
        '
        Me.TotalPriceBox.Location = New System.Drawing.Point(1010, 36)
        Me.TotalPriceBox.MaxLength = 10
        Me.TotalPriceBox.Name = "txttotalprice"
        Me.TotalPriceBox.ReadOnly = true
        Me.TotalPriceBox.Size = New System.Drawing.Size(75, 23)
        Me.TotalPriceBox.TabIndex = 14
        Me.TotalPriceBox.TabStop = false
        '
        'TotalPriceLabel
        '
        Me.TotalPriceLabel.AutoSize = true
        Me.TotalPriceLabel.Location = New System.Drawing.Point(976, 18)
        Me.TotalPriceLabel.Name = "Label9"
        Me.TotalPriceLabel.Size = New System.Drawing.Size(51, 15)
        Me.TotalPriceLabel.TabIndex = 49
        Me.TotalPriceLabel.Text = "Amount"
        '
        'PurchasePriceBox
        '
        Me.PurchasePriceBox.Location = New System.Drawing.Point(654, 36)
        Me.PurchasePriceBox.MaxLength = 10
        Me.PurchasePriceBox.Name = "txtpurchaseprice"
        Me.PurchasePriceBox.Size = New System.Drawing.Size(75, 23)
        Me.PurchasePriceBox.TabIndex = 10
        Me.HelpToolTip.SetToolTip(Me.PurchasePriceBox, "Purchase price of the product excluding any taxes")
        '
        'SummaryLabel
        '
        Me.SummaryLabel.AutoSize = true
        Me.SummaryLabel.Location = New System.Drawing.Point(621, 18)
        Me.SummaryLabel.Name = "Label8"
        Me.SummaryLabel.Size = New System.Drawing.Size(84, 15)
        Me.SummaryLabel.TabIndex = 47
        Me.SummaryLabel.Text = "Purchase Price"
        '
        'PurchasePriceLabel
        '
        Me.PurchasePriceLabel.AutoSize = true
        Me.PurchasePriceLabel.Location = New System.Drawing.Point(175, 18)
        Me.PurchasePriceLabel.Name = "Label7"
        Me.PurchasePriceLabel.Size = New System.Drawing.Size(66, 15)
        Me.PurchasePriceLabel.TabIndex = 10
        Me.PurchasePriceLabel.Text = "Item Name"
        '
        'QuantityBox
        '
        Me.QuantityBox.Location = New System.Drawing.Point(539, 36)
        Me.QuantityBox.MaxLength = 10
        Me.QuantityBox.Name = "txtqty"
        Me.QuantityBox.Size = New System.Drawing.Size(75, 23)
        Me.QuantityBox.TabIndex = 9
        '
        'QuantityLabel
        '
        Me.QuantityLabel.AutoSize = true
        Me.QuantityLabel.Location = New System.Drawing.Point(455, 18)
        Me.QuantityLabel.Name = "Label6"
        Me.QuantityLabel.Size = New System.Drawing.Size(29, 15)
        Me.QuantityLabel.TabIndex = 12
        Me.QuantityLabel.Text = "Unit"
        '
        'ProductComboBox
        '
        Me.ProductComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ProductComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ProductComboBox.FormattingEnabled = true
        Me.ProductComboBox.Location = New System.Drawing.Point(1091, 80)
        Me.ProductComboBox.MaxLength = 50
        Me.ProductComboBox.Name = "cmbproductname"
        Me.ProductComboBox.Size = New System.Drawing.Size(23, 23)
        Me.ProductComboBox.TabIndex = 7
        Me.ProductComboBox.TabStop = false
        Me.ProductComboBox.Visible = false
        '
        'ShippingCheckBox
        '
        Me.ShippingCheckBox.AutoSize = true
        Me.ShippingCheckBox.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.ShippingCheckBox.Location = New System.Drawing.Point(6, 505)
        Me.ShippingCheckBox.Name = "chkshipping"
        Me.ShippingCheckBox.Size = New System.Drawing.Size(98, 19)
        Me.ShippingCheckBox.TabIndex = 300
        Me.ShippingCheckBox.Text = "Add Shipping"
        Me.ShippingCheckBox.UseVisualStyleBackColor = true
        '
        'ShippingAmountTextBox
        '
        Me.ShippingAmountTextBox.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.ShippingAmountTextBox.Location = New System.Drawing.Point(140, 503)
        Me.ShippingAmountTextBox.MaxLength = 8
        Me.ShippingAmountTextBox.Name = "txtshippingamt"
        Me.ShippingAmountTextBox.Size = New System.Drawing.Size(50, 23)
        Me.ShippingAmountTextBox.TabIndex = 301
        '
        'LayoutPanel
        '
        Me.LayoutPanel.AutoSize = true
        Me.LayoutPanel.ColumnCount = 1
        Me.LayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100!))
        Me.LayoutPanel.Controls.Add(Me.PurchaseGrid, 0, 0)
        Me.LayoutPanel.Location = New System.Drawing.Point(870, 437)
        Me.LayoutPanel.Name = "TableLayoutPanel1"
        Me.LayoutPanel.RowCount = 1
        Me.LayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 156!))
        Me.LayoutPanel.Size = New System.Drawing.Size(276, 156)
        Me.LayoutPanel.TabIndex = 198
        '
        'PurchaseGrid
        '
        Me.PurchaseGrid.AllowUserToAddRows = false
        Me.PurchaseGrid.AllowUserToDeleteRows = false
        Me.PurchaseGrid.AllowUserToResizeColumns = false
        Me.PurchaseGrid.AllowUserToResizeRows = false
        DataGridViewCellStyle14.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PurchaseGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle14
        Me.PurchaseGrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.PurchaseGrid.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.PurchaseGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.PurchaseGrid.CausesValidation = false
        Me.PurchaseGrid.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.PurchaseGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle15.BackColor = System.Drawing.Color.FromArgb(CType(CType(38,Byte),Integer), CType(CType(122,Byte),Integer), CType(CType(232,Byte),Integer))
        DataGridViewCellStyle15.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        DataGridViewCellStyle15.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle15.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.PurchaseGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle15
        Me.PurchaseGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.PurchaseGrid.ColumnHeadersVisible = false
        Me.PurchaseGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.FirstTextColumn, Me.AmountColumn})
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle16.BackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle16.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        DataGridViewCellStyle16.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle16.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.PurchaseGrid.DefaultCellStyle = DataGridViewCellStyle16
        Me.PurchaseGrid.EnableHeadersVisualStyles = false
        Me.PurchaseGrid.Location = New System.Drawing.Point(3, 3)
        Me.PurchaseGrid.MultiSelect = false
        Me.PurchaseGrid.Name = "DataGridView2"
        Me.PurchaseGrid.ReadOnly = true
        Me.PurchaseGrid.RowHeadersVisible = false
        Me.PurchaseGrid.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.PurchaseGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.PurchaseGrid.ShowCellErrors = false
        Me.PurchaseGrid.ShowCellToolTips = false
        Me.PurchaseGrid.ShowEditingIcon = false
        Me.PurchaseGrid.ShowRowErrors = false
        Me.PurchaseGrid.Size = New System.Drawing.Size(270, 150)
        Me.PurchaseGrid.TabIndex = 185
        Me.PurchaseGrid.TabStop = false
        '
        'FirstTextColumn
        '
        Me.FirstTextColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.FirstTextColumn.DataPropertyName = "Text"
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.FirstTextColumn.DefaultCellStyle = DataGridViewCellStyle17
        Me.FirstTextColumn.FillWeight = 2.538071!
        Me.FirstTextColumn.HeaderText = "Text"
        Me.FirstTextColumn.Name = "DataGridViewTextBoxColumn1"
        Me.FirstTextColumn.ReadOnly = true
        Me.FirstTextColumn.Width = 120
        '
        'AmountColumn
        '
        Me.AmountColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.AmountColumn.DataPropertyName = "Amount"
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle18.Format = "c"
        DataGridViewCellStyle18.Padding = New System.Windows.Forms.Padding(0, 0, 15, 0)
        Me.AmountColumn.DefaultCellStyle = DataGridViewCellStyle18
        Me.AmountColumn.HeaderText = "Amount"
        Me.AmountColumn.Name = "Amount"
        Me.AmountColumn.ReadOnly = true
        Me.AmountColumn.Width = 150
        '
        'ShippingSignLabel
        '
        Me.ShippingSignLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25,Byte),Integer), CType(CType(118,Byte),Integer), CType(CType(210,Byte),Integer))
        Me.ShippingSignLabel.ForeColor = System.Drawing.Color.White
        Me.ShippingSignLabel.Location = New System.Drawing.Point(111, 503)
        Me.ShippingSignLabel.Name = "lblshipsign"
        Me.ShippingSignLabel.Size = New System.Drawing.Size(30, 23)
        Me.ShippingSignLabel.TabIndex = 197
        Me.ShippingSignLabel.Text = "Rs."
        Me.ShippingSignLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SerialsTabPage
        '
        Me.SerialsTabPage.BackColor = System.Drawing.Color.WhiteSmoke
        Me.SerialsTabPage.Controls.Add(Me.SerialGroupBox)
        Me.SerialsTabPage.Controls.Add(Me.SerialListGroupBox)
        Me.SerialsTabPage.Location = New System.Drawing.Point(4, 24)
        Me.SerialsTabPage.Name = "TabSerials"
        Me.SerialsTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.SerialsTabPage.Size = New System.Drawing.Size(1156, 632)
        Me.SerialsTabPage.TabIndex = 1
        Me.SerialsTabPage.Text = "Product Serials"
        '
        'SerialGroupBox
        '
        Me.SerialGroupBox.Controls.Add(Me.TotalSerialsLabel)
        Me.SerialGroupBox.Controls.Add(Me.ImeiTwoBox)
        Me.SerialGroupBox.Controls.Add(Me.ImeiCaptionLabel)
        Me.SerialGroupBox.Controls.Add(Me.ImeiOneBox)
        Me.SerialGroupBox.Controls.Add(Me.ImeiHeaderLabel)
        Me.SerialGroupBox.Controls.Add(Me.SerialResetButton)
        Me.SerialGroupBox.Controls.Add(Me.HeaderLabel3)
        Me.SerialGroupBox.Controls.Add(Me.SerialSaveButton)
        Me.SerialGroupBox.Controls.Add(Me.ExpiryButton)
        Me.SerialGroupBox.Controls.Add(Me.CatalogPicture)
        Me.SerialGroupBox.Controls.Add(Me.MinSalePriceLabel)
        Me.SerialGroupBox.Controls.Add(Me.MinSalePriceTextBox)
        Me.SerialGroupBox.Controls.Add(Me.DiscountLabel)
        Me.SerialGroupBox.Controls.Add(Me.CaptionLabel)
        Me.SerialGroupBox.Controls.Add(Me.SalePriceTextBox)
        Me.SerialGroupBox.Controls.Add(Me.PriceLabel)
        Me.SerialGroupBox.Controls.Add(Me.MrpSignLabel)
        Me.SerialGroupBox.Controls.Add(Me.MrpTextBox)
        Me.SerialGroupBox.Controls.Add(Me.MrpLabel)
        Me.SerialGroupBox.Controls.Add(Me.SerialNoErrorIcon)
        Me.SerialGroupBox.Controls.Add(Me.SerialProductErrorIcon)
        Me.SerialGroupBox.Controls.Add(Me.SerialProductComboBox)
        Me.SerialGroupBox.Controls.Add(Me.SerialNoBox)
        Me.SerialGroupBox.Controls.Add(Me.SerialNoLabel)
        Me.SerialGroupBox.Controls.Add(Me.SerialProductLabel)
        Me.SerialGroupBox.Font = New System.Drawing.Font("Segoe UI", 8!)
        Me.SerialGroupBox.Location = New System.Drawing.Point(6, 6)
        Me.SerialGroupBox.Name = "GroupBox4"
        Me.SerialGroupBox.Size = New System.Drawing.Size(1144, 92)
        Me.SerialGroupBox.TabIndex = 134
        Me.SerialGroupBox.TabStop = false
        Me.SerialGroupBox.Text = "Add product serial number"
        '
        'TotalSerialsLabel
        '
        Me.TotalSerialsLabel.Font = New System.Drawing.Font("Segoe UI", 7!)
        Me.TotalSerialsLabel.Location = New System.Drawing.Point(99, 24)
        Me.TotalSerialsLabel.Name = "lbltotalserials"
        Me.TotalSerialsLabel.Size = New System.Drawing.Size(114, 13)
        Me.TotalSerialsLabel.TabIndex = 217
        Me.TotalSerialsLabel.Text = "0/0 Added"
        Me.TotalSerialsLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TotalSerialsLabel.Visible = false
        '
        'ImeiTwoBox
        '
        Me.ImeiTwoBox.Location = New System.Drawing.Point(702, 40)
        Me.ImeiTwoBox.MaxLength = 15
        Me.ImeiTwoBox.Name = "txtimei2"
        Me.ImeiTwoBox.Size = New System.Drawing.Size(85, 22)
        Me.ImeiTwoBox.TabIndex = 5
        '
        'ImeiCaptionLabel
        '
        Me.ImeiCaptionLabel.AutoSize = true
        Me.ImeiCaptionLabel.Location = New System.Drawing.Point(699, 25)
        Me.ImeiCaptionLabel.Name = "Label39"
        Me.ImeiCaptionLabel.Size = New System.Drawing.Size(35, 13)
        Me.ImeiCaptionLabel.TabIndex = 216
        Me.ImeiCaptionLabel.Text = "IMEI2"
        '
        'ImeiOneBox
        '
        Me.ImeiOneBox.Location = New System.Drawing.Point(601, 40)
        Me.ImeiOneBox.MaxLength = 15
        Me.ImeiOneBox.Name = "txtimei1"
        Me.ImeiOneBox.Size = New System.Drawing.Size(85, 22)
        Me.ImeiOneBox.TabIndex = 4
        '
        'ImeiHeaderLabel
        '
        Me.ImeiHeaderLabel.AutoSize = true
        Me.ImeiHeaderLabel.Location = New System.Drawing.Point(598, 25)
        Me.ImeiHeaderLabel.Name = "Label37"
        Me.ImeiHeaderLabel.Size = New System.Drawing.Size(35, 13)
        Me.ImeiHeaderLabel.TabIndex = 214
        Me.ImeiHeaderLabel.Text = "IMEI1"
        '
        'SerialResetButton
        '
        Me.SerialResetButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25,Byte),Integer), CType(CType(118,Byte),Integer), CType(CType(210,Byte),Integer))
        Me.SerialResetButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SerialResetButton.FlatAppearance.BorderSize = 0
        Me.SerialResetButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SerialResetButton.Font = New System.Drawing.Font("Segoe UI", 10!)
        Me.SerialResetButton.ForeColor = System.Drawing.Color.White
        Me.SerialResetButton.Image = ImageResources.IconRestart24
        Me.SerialResetButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SerialResetButton.Location = New System.Drawing.Point(1053, 31)
        Me.SerialResetButton.Name = "btnserialreset"
        Me.SerialResetButton.Size = New System.Drawing.Size(80, 35)
        Me.SerialResetButton.TabIndex = 8
        Me.SerialResetButton.Text = "Reset"
        Me.SerialResetButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SerialResetButton.UseVisualStyleBackColor = false
        '
        'HeaderLabel3
        '
        Me.HeaderLabel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(25,Byte),Integer), CType(CType(118,Byte),Integer), CType(CType(210,Byte),Integer))
        Me.HeaderLabel3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.HeaderLabel3.ForeColor = System.Drawing.Color.White
        Me.HeaderLabel3.Location = New System.Drawing.Point(804, 40)
        Me.HeaderLabel3.Name = "Label29"
        Me.HeaderLabel3.Size = New System.Drawing.Size(30, 22)
        Me.HeaderLabel3.TabIndex = 212
        Me.HeaderLabel3.Text = "lllllll"
        Me.HeaderLabel3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SerialSaveButton
        '
        Me.SerialSaveButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25,Byte),Integer), CType(CType(118,Byte),Integer), CType(CType(210,Byte),Integer))
        Me.SerialSaveButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SerialSaveButton.FlatAppearance.BorderSize = 0
        Me.SerialSaveButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SerialSaveButton.Font = New System.Drawing.Font("Segoe UI", 10!)
        Me.SerialSaveButton.ForeColor = System.Drawing.Color.White
        Me.SerialSaveButton.Image = ImageResources.IconSave24
        Me.SerialSaveButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SerialSaveButton.Location = New System.Drawing.Point(963, 31)
        Me.SerialSaveButton.Name = "btnserialsave"
        Me.SerialSaveButton.Size = New System.Drawing.Size(80, 35)
        Me.SerialSaveButton.TabIndex = 7
        Me.SerialSaveButton.Text = "Save"
        Me.SerialSaveButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.HelpToolTip.SetToolTip(Me.SerialSaveButton, "Ctrl + S")
        Me.SerialSaveButton.UseVisualStyleBackColor = false
        '
        'ExpiryButton
        '
        Me.ExpiryButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(224,Byte),Integer), CType(CType(224,Byte),Integer), CType(CType(224,Byte),Integer))
        Me.ExpiryButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ExpiryButton.FlatAppearance.BorderSize = 0
        Me.ExpiryButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ExpiryButton.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.ExpiryButton.ForeColor = System.Drawing.Color.Blue
        Me.ExpiryButton.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ExpiryButton.Location = New System.Drawing.Point(804, 62)
        Me.ExpiryButton.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.ExpiryButton.Name = "btnexpiry"
        Me.ExpiryButton.Size = New System.Drawing.Size(114, 23)
        Me.ExpiryButton.TabIndex = 169
        Me.ExpiryButton.TabStop = false
        Me.ExpiryButton.Text = "Set Expiry Date"
        Me.ExpiryButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ExpiryButton.UseVisualStyleBackColor = false
        Me.ExpiryButton.Visible = false
        '
        'CatalogPicture
        '
        Me.CatalogPicture.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CatalogPicture.Image = ImageResources.IconList24
        Me.CatalogPicture.Location = New System.Drawing.Point(452, 40)
        Me.CatalogPicture.Name = "ImageCatalog"
        Me.CatalogPicture.Size = New System.Drawing.Size(23, 23)
        Me.CatalogPicture.TabIndex = 168
        Me.CatalogPicture.TabStop = false
        Me.CatalogPicture.Visible = false
        '
        'MinSalePriceLabel
        '
        Me.MinSalePriceLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25,Byte),Integer), CType(CType(118,Byte),Integer), CType(CType(210,Byte),Integer))
        Me.MinSalePriceLabel.ForeColor = System.Drawing.Color.White
        Me.MinSalePriceLabel.Location = New System.Drawing.Point(491, 40)
        Me.MinSalePriceLabel.Name = "Label30"
        Me.MinSalePriceLabel.Size = New System.Drawing.Size(30, 22)
        Me.MinSalePriceLabel.TabIndex = 166
        Me.MinSalePriceLabel.Text = "Rs."
        Me.MinSalePriceLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MinSalePriceTextBox
        '
        Me.MinSalePriceTextBox.Location = New System.Drawing.Point(520, 40)
        Me.MinSalePriceTextBox.MaxLength = 10
        Me.MinSalePriceTextBox.Name = "txtminsaleprice"
        Me.MinSalePriceTextBox.Size = New System.Drawing.Size(65, 22)
        Me.MinSalePriceTextBox.TabIndex = 3
        '
        'DiscountLabel
        '
        Me.DiscountLabel.AutoSize = true
        Me.DiscountLabel.Location = New System.Drawing.Point(488, 24)
        Me.DiscountLabel.Name = "Label32"
        Me.DiscountLabel.Size = New System.Drawing.Size(81, 13)
        Me.DiscountLabel.TabIndex = 165
        Me.DiscountLabel.Text = "Min. Sale Price"
        '
        'CaptionLabel
        '
        Me.CaptionLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25,Byte),Integer), CType(CType(118,Byte),Integer), CType(CType(210,Byte),Integer))
        Me.CaptionLabel.ForeColor = System.Drawing.Color.White
        Me.CaptionLabel.Location = New System.Drawing.Point(357, 40)
        Me.CaptionLabel.Name = "Label5"
        Me.CaptionLabel.Size = New System.Drawing.Size(30, 22)
        Me.CaptionLabel.TabIndex = 162
        Me.CaptionLabel.Text = "Rs."
        Me.CaptionLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SalePriceTextBox
        '
        Me.SalePriceTextBox.Location = New System.Drawing.Point(386, 40)
        Me.SalePriceTextBox.MaxLength = 10
        Me.SalePriceTextBox.Name = "txtsaleprice"
        Me.SalePriceTextBox.Size = New System.Drawing.Size(89, 22)
        Me.SalePriceTextBox.TabIndex = 2
        '
        'PriceLabel
        '
        Me.PriceLabel.AutoSize = true
        Me.PriceLabel.Location = New System.Drawing.Point(353, 24)
        Me.PriceLabel.Name = "Label21"
        Me.PriceLabel.Size = New System.Drawing.Size(55, 13)
        Me.PriceLabel.TabIndex = 161
        Me.PriceLabel.Text = "Sale Price"
        '
        'MrpSignLabel
        '
        Me.MrpSignLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25,Byte),Integer), CType(CType(118,Byte),Integer), CType(CType(210,Byte),Integer))
        Me.MrpSignLabel.ForeColor = System.Drawing.Color.White
        Me.MrpSignLabel.Location = New System.Drawing.Point(247, 40)
        Me.MrpSignLabel.Name = "lblsign5"
        Me.MrpSignLabel.Size = New System.Drawing.Size(30, 22)
        Me.MrpSignLabel.TabIndex = 159
        Me.MrpSignLabel.Text = "Rs."
        Me.MrpSignLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MrpTextBox
        '
        Me.MrpTextBox.Location = New System.Drawing.Point(276, 40)
        Me.MrpTextBox.MaxLength = 10
        Me.MrpTextBox.Name = "txtmrp"
        Me.MrpTextBox.Size = New System.Drawing.Size(65, 22)
        Me.MrpTextBox.TabIndex = 1
        '
        'MrpLabel
        '
        Me.MrpLabel.AutoSize = true
        Me.MrpLabel.Location = New System.Drawing.Point(244, 24)
        Me.MrpLabel.Name = "Label13"
        Me.MrpLabel.Size = New System.Drawing.Size(39, 13)
        Me.MrpLabel.TabIndex = 158
        Me.MrpLabel.Text = "M.R.P."
        '
        'SerialNoErrorIcon
        '
        Me.SerialNoErrorIcon.Image = ImageResources.IconError24
        Me.SerialNoErrorIcon.Location = New System.Drawing.Point(924, 38)
        Me.SerialNoErrorIcon.Name = "ErrorSerialNo"
        Me.SerialNoErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.SerialNoErrorIcon.TabIndex = 148
        Me.SerialNoErrorIcon.TabStop = false
        Me.SerialNoErrorIcon.Visible = false
        '
        'SerialProductErrorIcon
        '
        Me.SerialProductErrorIcon.Image = ImageResources.IconError24
        Me.SerialProductErrorIcon.Location = New System.Drawing.Point(217, 37)
        Me.SerialProductErrorIcon.Name = "ErrorSerialProduct"
        Me.SerialProductErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.SerialProductErrorIcon.TabIndex = 147
        Me.SerialProductErrorIcon.TabStop = false
        Me.SerialProductErrorIcon.Visible = false
        '
        'SerialProductComboBox
        '
        Me.SerialProductComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.SerialProductComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.SerialProductComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SerialProductComboBox.FormattingEnabled = true
        Me.SerialProductComboBox.Location = New System.Drawing.Point(11, 40)
        Me.SerialProductComboBox.MaxLength = 50
        Me.SerialProductComboBox.Name = "cmbserialproduct"
        Me.SerialProductComboBox.Size = New System.Drawing.Size(200, 21)
        Me.SerialProductComboBox.TabIndex = 0
        '
        'SerialNoBox
        '
        Me.SerialNoBox.Location = New System.Drawing.Point(833, 40)
        Me.SerialNoBox.MaxLength = 30
        Me.SerialNoBox.Name = "txtserialno"
        Me.SerialNoBox.Size = New System.Drawing.Size(85, 22)
        Me.SerialNoBox.TabIndex = 6
        '
        'SerialNoLabel
        '
        Me.SerialNoLabel.AutoSize = true
        Me.SerialNoLabel.Location = New System.Drawing.Point(801, 24)
        Me.SerialNoLabel.Name = "Label17"
        Me.SerialNoLabel.Size = New System.Drawing.Size(56, 13)
        Me.SerialNoLabel.TabIndex = 4
        Me.SerialNoLabel.Text = "Serial No."
        '
        'SerialProductLabel
        '
        Me.SerialProductLabel.AutoSize = true
        Me.SerialProductLabel.Location = New System.Drawing.Point(8, 24)
        Me.SerialProductLabel.Name = "Label20"
        Me.SerialProductLabel.Size = New System.Drawing.Size(61, 13)
        Me.SerialProductLabel.TabIndex = 2
        Me.SerialProductLabel.Text = "Item Name"
        '
        'SerialListGroupBox
        '
        Me.SerialListGroupBox.Controls.Add(Me.NoRecordsImage)
        Me.SerialListGroupBox.Controls.Add(Me.SerialsGrid)
        Me.SerialListGroupBox.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.SerialListGroupBox.Location = New System.Drawing.Point(6, 102)
        Me.SerialListGroupBox.Name = "GroupBox5"
        Me.SerialListGroupBox.Size = New System.Drawing.Size(1144, 524)
        Me.SerialListGroupBox.TabIndex = 133
        Me.SerialListGroupBox.TabStop = false
        Me.SerialListGroupBox.Text = "Existing product serial(s)"
        '
        'NoRecordsImage
        '
        Me.NoRecordsImage.Image = ImageResources.IconNoResult
        Me.NoRecordsImage.Location = New System.Drawing.Point(484, 207)
        Me.NoRecordsImage.Name = "ImageNoRecords"
        Me.NoRecordsImage.Size = New System.Drawing.Size(176, 110)
        Me.NoRecordsImage.TabIndex = 148
        Me.NoRecordsImage.TabStop = false
        '
        'SerialsGrid
        '
        Me.SerialsGrid.AllowUserToAddRows = false
        Me.SerialsGrid.AllowUserToDeleteRows = false
        Me.SerialsGrid.AllowUserToResizeColumns = false
        Me.SerialsGrid.AllowUserToResizeRows = false
        DataGridViewCellStyle19.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.SerialsGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle19
        Me.SerialsGrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.SerialsGrid.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.SerialsGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.SerialsGrid.CausesValidation = false
        Me.SerialsGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle20.BackColor = System.Drawing.Color.FromArgb(CType(CType(38,Byte),Integer), CType(CType(122,Byte),Integer), CType(CType(232,Byte),Integer))
        DataGridViewCellStyle20.Font = New System.Drawing.Font("Segoe UI", 9!)
        DataGridViewCellStyle20.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle20.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle20.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle20.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle20.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.SerialsGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle20
        Me.SerialsGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.SerialsGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.RowNumberColumn, Me.ProductNameColumn, Me.SerialNumberColumn, Me.SalePriceColumn, Me.MinSalePriceColumn, Me.MrpColumn})
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle21.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle21.Font = New System.Drawing.Font("Segoe UI", 9!)
        DataGridViewCellStyle21.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle21.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle21.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle21.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.SerialsGrid.DefaultCellStyle = DataGridViewCellStyle21
        Me.SerialsGrid.EnableHeadersVisualStyles = false
        Me.SerialsGrid.Location = New System.Drawing.Point(6, 22)
        Me.SerialsGrid.MultiSelect = false
        Me.SerialsGrid.Name = "DataGridViewSerials"
        Me.SerialsGrid.ReadOnly = true
        Me.SerialsGrid.RowHeadersVisible = false
        Me.SerialsGrid.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.SerialsGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.SerialsGrid.ShowCellErrors = false
        Me.SerialsGrid.ShowCellToolTips = false
        Me.SerialsGrid.ShowEditingIcon = false
        Me.SerialsGrid.ShowRowErrors = false
        Me.SerialsGrid.Size = New System.Drawing.Size(1132, 496)
        Me.SerialsGrid.TabIndex = 1
        Me.SerialsGrid.TabStop = false
        '
        'RowNumberColumn
        '
        Me.RowNumberColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.RowNumberColumn.DefaultCellStyle = DataGridViewCellStyle22
        Me.RowNumberColumn.HeaderText = "S.No."
        Me.RowNumberColumn.Name = "SNo"
        Me.RowNumberColumn.ReadOnly = true
        Me.RowNumberColumn.Width = 80
        '
        'ProductNameColumn
        '
        Me.ProductNameColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ProductNameColumn.DataPropertyName = "ProductName"
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.ProductNameColumn.DefaultCellStyle = DataGridViewCellStyle23
        Me.ProductNameColumn.HeaderText = "Item Name"
        Me.ProductNameColumn.Name = "ProductName"
        Me.ProductNameColumn.ReadOnly = true
        Me.ProductNameColumn.Width = 316
        '
        'SerialNumberColumn
        '
        Me.SerialNumberColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SerialNumberColumn.DataPropertyName = "SerialNo"
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.SerialNumberColumn.DefaultCellStyle = DataGridViewCellStyle24
        Me.SerialNumberColumn.HeaderText = "Serial Number"
        Me.SerialNumberColumn.Name = "SerialNumber"
        Me.SerialNumberColumn.ReadOnly = true
        Me.SerialNumberColumn.Width = 300
        '
        'SalePriceColumn
        '
        Me.SalePriceColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SalePriceColumn.DataPropertyName = "SalePrice"
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.SalePriceColumn.DefaultCellStyle = DataGridViewCellStyle25
        Me.SalePriceColumn.HeaderText = "Sale Price"
        Me.SalePriceColumn.Name = "SalePrice"
        Me.SalePriceColumn.ReadOnly = true
        Me.SalePriceColumn.Width = 145
        '
        'MinSalePriceColumn
        '
        Me.MinSalePriceColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.MinSalePriceColumn.DataPropertyName = "MinSalePrice"
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.MinSalePriceColumn.DefaultCellStyle = DataGridViewCellStyle26
        Me.MinSalePriceColumn.HeaderText = "Min. Sale Price"
        Me.MinSalePriceColumn.Name = "MinSalePrice"
        Me.MinSalePriceColumn.ReadOnly = true
        Me.MinSalePriceColumn.Width = 145
        '
        'MrpColumn
        '
        Me.MrpColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.MrpColumn.DataPropertyName = "MRP"
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.MrpColumn.DefaultCellStyle = DataGridViewCellStyle27
        Me.MrpColumn.HeaderText = "M.R.P."
        Me.MrpColumn.Name = "MRP"
        Me.MrpColumn.ReadOnly = true
        Me.MrpColumn.Width = 145
        '
        'GridContextMenu
        '
        Me.GridContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ModifyMenuItem, Me.DeleteMenuItem})
        Me.GridContextMenu.Name = "ContextMenuStrip1"
        Me.GridContextMenu.Size = New System.Drawing.Size(148, 48)
        Me.GridContextMenu.Text = "Manage Subscription"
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
        'SerialContextMenu
        '
        Me.SerialContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SerialMenuItem, Me.ActionMenuItem})
        Me.SerialContextMenu.Name = "ContextMenuStrip1"
        Me.SerialContextMenu.Size = New System.Drawing.Size(171, 48)
        Me.SerialContextMenu.Text = "Manage Subscription"
        '
        'SerialMenuItem
        '
        Me.SerialMenuItem.BackColor = System.Drawing.Color.White
        Me.SerialMenuItem.Image = ImageResources.IconInfoPopup24
        Me.SerialMenuItem.Name = "ToolStripMenuItem1"
        Me.SerialMenuItem.ShortcutKeyDisplayString = ""
        Me.SerialMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.SerialMenuItem.Text = "Edit Product Serial"
        '
        'ActionMenuItem
        '
        Me.ActionMenuItem.BackColor = System.Drawing.Color.White
        Me.ActionMenuItem.ForeColor = System.Drawing.Color.Red
        Me.ActionMenuItem.Image = ImageResources.IconDelete24
        Me.ActionMenuItem.Name = "ToolStripMenuItem2"
        Me.ActionMenuItem.ShortcutKeyDisplayString = ""
        Me.ActionMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.ActionMenuItem.Text = "Delete"
        '
        'DocumentStatusLabel
        '
        Me.DocumentStatusLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.DocumentStatusLabel.BackColor = System.Drawing.Color.Red
        Me.DocumentStatusLabel.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Bold)
        Me.DocumentStatusLabel.ForeColor = System.Drawing.Color.White
        Me.DocumentStatusLabel.Location = New System.Drawing.Point(1094, -1)
        Me.DocumentStatusLabel.Name = "lbldocstatus"
        Me.DocumentStatusLabel.Size = New System.Drawing.Size(85, 18)
        Me.DocumentStatusLabel.TabIndex = 284
        Me.DocumentStatusLabel.Text = "UNPAID"
        Me.DocumentStatusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.DocumentStatusLabel.Visible = false
        '
        'PurchaseEntryForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1179, 676)
        Me.Controls.Add(Me.DocumentStatusLabel)
        Me.Controls.Add(Me.TabControl)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"),System.Drawing.Icon)
        Me.KeyPreview = true
        Me.MaximizeBox = false
        Me.MinimizeBox = false
        Me.Name = "frmpurchaseentry"
        Me.ShowInTaskbar = false
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Unsaved Purchase Bill"
        Me.TabControl.ResumeLayout(false)
        Me.GeneralTabPage.ResumeLayout(false)
        Me.GeneralTabPage.PerformLayout
        Me.MainPanel.ResumeLayout(false)
        CType(Me.ShippingTaxErrorPicture,System.ComponentModel.ISupportInitialize).EndInit
        Me.PaymentGroupBox.ResumeLayout(false)
        Me.PaymentGroupBox.PerformLayout
        Me.RemarksGroupBox.ResumeLayout(false)
        Me.RemarksGroupBox.PerformLayout
        Me.ProductGroupBox.ResumeLayout(false)
        Me.ProductGroupBox.PerformLayout
        CType(Me.SecondaryPicture,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.StateErrorPicture,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.VendorErrorIcon,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.ShippingErrorPicture,System.ComponentModel.ISupportInitialize).EndInit
        Me.ItemsGroupBox.ResumeLayout(false)
        Me.ItemsGroupBox.PerformLayout
        CType(Me.UomErrorIcon,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.TransactionsGrid,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.AmountErrorIcon,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.PurchasePriceErrorIcon,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.QuantityErrorIcon,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.ProductErrorIcon,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.ItemsGrid,System.ComponentModel.ISupportInitialize).EndInit
        Me.LayoutPanel.ResumeLayout(false)
        CType(Me.PurchaseGrid,System.ComponentModel.ISupportInitialize).EndInit
        Me.SerialsTabPage.ResumeLayout(false)
        Me.SerialGroupBox.ResumeLayout(false)
        Me.SerialGroupBox.PerformLayout
        CType(Me.CatalogPicture,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.SerialNoErrorIcon,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.SerialProductErrorIcon,System.ComponentModel.ISupportInitialize).EndInit
        Me.SerialListGroupBox.ResumeLayout(false)
        CType(Me.NoRecordsImage,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.SerialsGrid,System.ComponentModel.ISupportInitialize).EndInit
        Me.GridContextMenu.ResumeLayout(false)
        Me.SerialContextMenu.ResumeLayout(false)
        Me.ResumeLayout(false)

    End Sub

End Class
