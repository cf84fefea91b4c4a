Partial Public Class IndirectExpenseForm
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(IndirectExpenseForm))
        Me.RemarksGroup = New System.Windows.Forms.GroupBox()
        Me.RemarksBox = New System.Windows.Forms.TextBox()
        Me.BalanceGroup = New System.Windows.Forms.GroupBox()
        Me.BalanceBox = New System.Windows.Forms.TextBox()
        Me.BalanceLabel = New System.Windows.Forms.Label()
        Me.PaidAmountBox = New System.Windows.Forms.TextBox()
        Me.PaidAmountLabel = New System.Windows.Forms.Label()
        Me.TransactionIdBox = New System.Windows.Forms.TextBox()
        Me.TransactionIdLabel = New System.Windows.Forms.Label()
        Me.PaymentModeCombo = New System.Windows.Forms.ComboBox()
        Me.PaymentModeLabel = New System.Windows.Forms.Label()
        Me.DescriptionLabel = New System.Windows.Forms.Label()
        Me.ProductDescriptionBox = New System.Windows.Forms.TextBox()
        Me.ProductDescriptionLabel = New System.Windows.Forms.Label()
        Me.ItemBox = New System.Windows.Forms.TextBox()
        Me.CessCombo = New System.Windows.Forms.ComboBox()
        Me.ProductDiscountBox = New System.Windows.Forms.TextBox()
        Me.ProductDiscountLabel = New System.Windows.Forms.Label()
        Me.ShippingAmountBox = New System.Windows.Forms.TextBox()
        Me.ItemTaxCombo = New System.Windows.Forms.ComboBox()
        Me.ItemTaxLabel = New System.Windows.Forms.Label()
        Me.TaxPercentLabel = New System.Windows.Forms.Label()
        Me.ShippingAmountLabel = New System.Windows.Forms.Label()
        Me.BottomPanel = New System.Windows.Forms.Panel()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.PrintButton = New System.Windows.Forms.Button()
        Me.CalcButton = New System.Windows.Forms.Button()
        Me.ReminderButton = New System.Windows.Forms.Button()
        Me.ShippingTaxCombo = New System.Windows.Forms.ComboBox()
        Me.UnitOfMeasureCombo = New System.Windows.Forms.ComboBox()
        Me.DeliveryGroup = New System.Windows.Forms.GroupBox()
        Me.DeliveryTermsBox = New System.Windows.Forms.TextBox()
        Me.ItemsList = New System.Windows.Forms.ListBox()
        Me.LayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.ItemsGrid = New System.Windows.Forms.DataGridView()
        Me.ItemNameColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AmountColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ShippingCheck = New System.Windows.Forms.CheckBox()
        Me.UnitLabel = New System.Windows.Forms.Label()
        Me.QuantityLabel = New System.Windows.Forms.Label()
        Me.PriceLabel = New System.Windows.Forms.Label()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me._components)
        Me.PurchasePriceBox = New System.Windows.Forms.TextBox()
        Me.AddButton = New System.Windows.Forms.Button()
        Me.HeaderLabel = New System.Windows.Forms.Label()
        Me.VendorCombo = New System.Windows.Forms.ComboBox()
        Me.StateCombo = New System.Windows.Forms.ComboBox()
        Me.StateLabel = New System.Windows.Forms.Label()
        Me.ClientGroup = New System.Windows.Forms.GroupBox()
        Me.PoOrderTextBox = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.ExpenseTypeErrorIcon = New System.Windows.Forms.PictureBox()
        Me.ExpenseCategoryComboBox = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.BillNoTextBox = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.StateErrorIcon = New System.Windows.Forms.PictureBox()
        Me.MobileBox = New System.Windows.Forms.TextBox()
        Me.ClientErrorIcon = New System.Windows.Forms.PictureBox()
        Me.ClientNameMandatoryLabel = New System.Windows.Forms.Label()
        Me.ClientNameLabel = New System.Windows.Forms.Label()
        Me.MobileLabel = New System.Windows.Forms.Label()
        Me.TypeCombo = New System.Windows.Forms.ComboBox()
        Me.TypeLabel = New System.Windows.Forms.Label()
        Me.DtpDate = New System.Windows.Forms.DateTimePicker()
        Me.TitleLabel = New System.Windows.Forms.Label()
        Me.BillDateLabel = New System.Windows.Forms.Label()
        Me.AmountLabel = New System.Windows.Forms.Label()
        Me.PaymentModeLabel2 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.ExpenseGrid = New System.Windows.Forms.DataGridView()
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
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.QuantityTextBox = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ItemsGroupBox = New System.Windows.Forms.GroupBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.HsnTextBox = New System.Windows.Forms.TextBox()
        Me.UnitErrorIcon = New System.Windows.Forms.PictureBox()
        Me.AmountErrorIcon = New System.Windows.Forms.PictureBox()
        Me.PurchasePriceErrorIcon = New System.Windows.Forms.PictureBox()
        Me.QuantityErrorIcon = New System.Windows.Forms.PictureBox()
        Me.ProductErrorIcon = New System.Windows.Forms.PictureBox()
        Me.GridContextMenu = New System.Windows.Forms.ContextMenuStrip(Me._components)
        Me.ModifyMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShippingTaxErrorIcon = New System.Windows.Forms.PictureBox()
        Me.ShippingErrorIcon = New System.Windows.Forms.PictureBox()
        Me.RemarksGroup.SuspendLayout()
        Me.BalanceGroup.SuspendLayout()
        Me.BottomPanel.SuspendLayout()
        Me.DeliveryGroup.SuspendLayout()
        Me.LayoutPanel.SuspendLayout()
        CType(Me.ItemsGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientGroup.SuspendLayout()
        CType(Me.ExpenseTypeErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StateErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ExpenseGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ItemsGroupBox.SuspendLayout()
        CType(Me.UnitErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AmountErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PurchasePriceErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.QuantityErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProductErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GridContextMenu.SuspendLayout()
        CType(Me.ShippingTaxErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ShippingErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RemarksGroup
        '
        Me.RemarksGroup.Controls.Add(Me.RemarksBox)
        Me.RemarksGroup.Location = New System.Drawing.Point(235, 553)
        Me.RemarksGroup.Name = "GroupBox4"
        Me.RemarksGroup.Size = New System.Drawing.Size(263, 79)
        Me.RemarksGroup.TabIndex = 317
        Me.RemarksGroup.TabStop = False
        Me.RemarksGroup.Text = "Remarks (Private Use)"
        '
        'RemarksBox
        '
        Me.RemarksBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.RemarksBox.Location = New System.Drawing.Point(9, 19)
        Me.RemarksBox.MaxLength = 150
        Me.RemarksBox.Multiline = True
        Me.RemarksBox.Name = "txtremarks"
        Me.RemarksBox.Size = New System.Drawing.Size(246, 50)
        Me.RemarksBox.TabIndex = 214
        '
        'BalanceGroup
        '
        Me.BalanceGroup.Controls.Add(Me.BalanceBox)
        Me.BalanceGroup.Controls.Add(Me.BalanceLabel)
        Me.BalanceGroup.Controls.Add(Me.PaidAmountBox)
        Me.BalanceGroup.Controls.Add(Me.PaidAmountLabel)
        Me.BalanceGroup.Controls.Add(Me.TransactionIdBox)
        Me.BalanceGroup.Controls.Add(Me.TransactionIdLabel)
        Me.BalanceGroup.Controls.Add(Me.PaymentModeCombo)
        Me.BalanceGroup.Controls.Add(Me.PaymentModeLabel)
        Me.BalanceGroup.Location = New System.Drawing.Point(504, 461)
        Me.BalanceGroup.Name = "GroupBox8"
        Me.BalanceGroup.Size = New System.Drawing.Size(243, 171)
        Me.BalanceGroup.TabIndex = 319
        Me.BalanceGroup.TabStop = False
        Me.BalanceGroup.Text = "Payment"
        '
        'BalanceBox
        '
        Me.BalanceBox.Enabled = False
        Me.BalanceBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.BalanceBox.Location = New System.Drawing.Point(79, 127)
        Me.BalanceBox.MaxLength = 20
        Me.BalanceBox.Name = "txtbalance"
        Me.BalanceBox.Size = New System.Drawing.Size(147, 23)
        Me.BalanceBox.TabIndex = 220
        Me.BalanceBox.TabStop = False
        '
        'BalanceLabel
        '
        Me.BalanceLabel.AutoSize = True
        Me.BalanceLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.BalanceLabel.Location = New System.Drawing.Point(11, 130)
        Me.BalanceLabel.Name = "Label34"
        Me.BalanceLabel.Size = New System.Drawing.Size(48, 15)
        Me.BalanceLabel.TabIndex = 221
        Me.BalanceLabel.Text = "Balance"
        '
        'PaidAmountBox
        '
        Me.PaidAmountBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.PaidAmountBox.Location = New System.Drawing.Point(79, 93)
        Me.PaidAmountBox.MaxLength = 10
        Me.PaidAmountBox.Name = "txtpaidamt"
        Me.PaidAmountBox.Size = New System.Drawing.Size(147, 23)
        Me.PaidAmountBox.TabIndex = 216
        '
        'PaidAmountLabel
        '
        Me.PaidAmountLabel.AutoSize = True
        Me.PaidAmountLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.PaidAmountLabel.Location = New System.Drawing.Point(11, 97)
        Me.PaidAmountLabel.Name = "Label33"
        Me.PaidAmountLabel.Size = New System.Drawing.Size(51, 15)
        Me.PaidAmountLabel.TabIndex = 215
        Me.PaidAmountLabel.Text = "Amount"
        '
        'TransactionIdBox
        '
        Me.TransactionIdBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TransactionIdBox.Location = New System.Drawing.Point(79, 59)
        Me.TransactionIdBox.MaxLength = 20
        Me.TransactionIdBox.Name = "txttranid"
        Me.TransactionIdBox.Size = New System.Drawing.Size(147, 23)
        Me.TransactionIdBox.TabIndex = 213
        '
        'TransactionIdLabel
        '
        Me.TransactionIdLabel.AutoSize = True
        Me.TransactionIdLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TransactionIdLabel.Location = New System.Drawing.Point(11, 62)
        Me.TransactionIdLabel.Name = "lbltranid"
        Me.TransactionIdLabel.Size = New System.Drawing.Size(59, 15)
        Me.TransactionIdLabel.TabIndex = 214
        Me.TransactionIdLabel.Text = "Reference"
        '
        'PaymentModeCombo
        '
        Me.PaymentModeCombo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.PaymentModeCombo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.PaymentModeCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PaymentModeCombo.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.PaymentModeCombo.FormattingEnabled = True
        Me.PaymentModeCombo.Items.AddRange(New Object() {"Cash"})
        Me.PaymentModeCombo.Location = New System.Drawing.Point(79, 25)
        Me.PaymentModeCombo.MaxLength = 50
        Me.PaymentModeCombo.Name = "cmbpaymode"
        Me.PaymentModeCombo.Size = New System.Drawing.Size(147, 23)
        Me.PaymentModeCombo.TabIndex = 207
        '
        'PaymentModeLabel
        '
        Me.PaymentModeLabel.AutoSize = True
        Me.PaymentModeLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.PaymentModeLabel.Location = New System.Drawing.Point(11, 29)
        Me.PaymentModeLabel.Name = "Label28"
        Me.PaymentModeLabel.Size = New System.Drawing.Size(38, 15)
        Me.PaymentModeLabel.TabIndex = 206
        Me.PaymentModeLabel.Text = "Mode"
        '
        'DescriptionLabel
        '
        Me.DescriptionLabel.AutoSize = True
        Me.DescriptionLabel.BackColor = System.Drawing.Color.White
        Me.DescriptionLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.DescriptionLabel.ForeColor = System.Drawing.Color.Gray
        Me.DescriptionLabel.Location = New System.Drawing.Point(17, 70)
        Me.DescriptionLabel.Name = "lbldescription"
        Me.DescriptionLabel.Size = New System.Drawing.Size(91, 13)
        Me.DescriptionLabel.TabIndex = 278
        Me.DescriptionLabel.Text = "Item Description"
        '
        'ProductDescriptionBox
        '
        Me.ProductDescriptionBox.AcceptsReturn = True
        Me.ProductDescriptionBox.Location = New System.Drawing.Point(6, 66)
        Me.ProductDescriptionBox.MaxLength = 1000
        Me.ProductDescriptionBox.Multiline = True
        Me.ProductDescriptionBox.Name = "txtproddesc"
        Me.ProductDescriptionBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.ProductDescriptionBox.Size = New System.Drawing.Size(949, 36)
        Me.ProductDescriptionBox.TabIndex = 15
        '
        'ProductDescriptionLabel
        '
        Me.ProductDescriptionLabel.AutoSize = True
        Me.ProductDescriptionLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.ProductDescriptionLabel.Location = New System.Drawing.Point(684, 20)
        Me.ProductDescriptionLabel.Name = "Label31"
        Me.ProductDescriptionLabel.Size = New System.Drawing.Size(41, 13)
        Me.ProductDescriptionLabel.TabIndex = 275
        Me.ProductDescriptionLabel.Text = "Tax (%)"
        '
        'ItemBox
        '
        Me.ItemBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ItemBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.ItemBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ItemBox.Location = New System.Drawing.Point(6, 38)
        Me.ItemBox.MaxLength = 50
        Me.ItemBox.Name = "txtitem"
        Me.ItemBox.Size = New System.Drawing.Size(240, 23)
        Me.ItemBox.TabIndex = 7
        '
        'CessCombo
        '
        Me.CessCombo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.CessCombo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CessCombo.FormattingEnabled = True
        Me.CessCombo.Location = New System.Drawing.Point(768, 38)
        Me.CessCombo.MaxLength = 10
        Me.CessCombo.Name = "cmbcess"
        Me.CessCombo.Size = New System.Drawing.Size(75, 23)
        Me.CessCombo.TabIndex = 14
        '
        'ProductDiscountBox
        '
        Me.ProductDiscountBox.Location = New System.Drawing.Point(606, 38)
        Me.ProductDiscountBox.MaxLength = 5
        Me.ProductDiscountBox.Name = "txtproddisc"
        Me.ProductDiscountBox.Size = New System.Drawing.Size(75, 23)
        Me.ProductDiscountBox.TabIndex = 12
        '
        'ProductDiscountLabel
        '
        Me.ProductDiscountLabel.AutoSize = True
        Me.ProductDiscountLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.ProductDiscountLabel.Location = New System.Drawing.Point(603, 20)
        Me.ProductDiscountLabel.Name = "Label36"
        Me.ProductDiscountLabel.Size = New System.Drawing.Size(71, 13)
        Me.ProductDiscountLabel.TabIndex = 206
        Me.ProductDiscountLabel.Text = "Discount (%)"
        '
        'ShippingAmountBox
        '
        Me.ShippingAmountBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ShippingAmountBox.Location = New System.Drawing.Point(115, 481)
        Me.ShippingAmountBox.MaxLength = 10
        Me.ShippingAmountBox.Name = "txtshippingamt"
        Me.ShippingAmountBox.Size = New System.Drawing.Size(80, 23)
        Me.ShippingAmountBox.TabIndex = 314
        Me.ShippingAmountBox.Visible = False
        '
        'ItemTaxCombo
        '
        Me.ItemTaxCombo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ItemTaxCombo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ItemTaxCombo.FormattingEnabled = True
        Me.ItemTaxCombo.Location = New System.Drawing.Point(687, 38)
        Me.ItemTaxCombo.MaxLength = 10
        Me.ItemTaxCombo.Name = "cmbitemtax"
        Me.ItemTaxCombo.Size = New System.Drawing.Size(75, 23)
        Me.ItemTaxCombo.TabIndex = 13
        '
        'ItemTaxLabel
        '
        Me.ItemTaxLabel.AutoSize = True
        Me.ItemTaxLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.ItemTaxLabel.Location = New System.Drawing.Point(765, 20)
        Me.ItemTaxLabel.Name = "Label38"
        Me.ItemTaxLabel.Size = New System.Drawing.Size(48, 13)
        Me.ItemTaxLabel.TabIndex = 208
        Me.ItemTaxLabel.Text = "Cess (%)"
        '
        'TaxPercentLabel
        '
        Me.TaxPercentLabel.AutoSize = True
        Me.TaxPercentLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.TaxPercentLabel.ForeColor = System.Drawing.Color.Silver
        Me.TaxPercentLabel.Location = New System.Drawing.Point(112, 508)
        Me.TaxPercentLabel.Name = "lbltaxpercent"
        Me.TaxPercentLabel.Size = New System.Drawing.Size(91, 13)
        Me.TaxPercentLabel.TabIndex = 327
        Me.TaxPercentLabel.Text = "Shipping Tax (%)"
        Me.TaxPercentLabel.Visible = False
        '
        'ShippingAmountLabel
        '
        Me.ShippingAmountLabel.AutoSize = True
        Me.ShippingAmountLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.ShippingAmountLabel.ForeColor = System.Drawing.Color.Silver
        Me.ShippingAmountLabel.Location = New System.Drawing.Point(114, 465)
        Me.ShippingAmountLabel.Name = "lblshippingamt"
        Me.ShippingAmountLabel.Size = New System.Drawing.Size(48, 13)
        Me.ShippingAmountLabel.TabIndex = 326
        Me.ShippingAmountLabel.Text = "Amount"
        Me.ShippingAmountLabel.Visible = False
        '
        'BottomPanel
        '
        Me.BottomPanel.BackColor = System.Drawing.Color.Gainsboro
        Me.BottomPanel.Controls.Add(Me.SaveButton)
        Me.BottomPanel.Controls.Add(Me.PrintButton)
        Me.BottomPanel.Controls.Add(Me.CalcButton)
        Me.BottomPanel.Controls.Add(Me.ReminderButton)
        Me.BottomPanel.Location = New System.Drawing.Point(-5, 641)
        Me.BottomPanel.Name = "Panel1"
        Me.BottomPanel.Size = New System.Drawing.Size(1168, 35)
        Me.BottomPanel.TabIndex = 325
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
        Me.SaveButton.Location = New System.Drawing.Point(908, 0)
        Me.SaveButton.Name = "btnsave"
        Me.SaveButton.Size = New System.Drawing.Size(130, 35)
        Me.SaveButton.TabIndex = 15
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
        Me.PrintButton.Location = New System.Drawing.Point(765, 0)
        Me.PrintButton.Name = "btnprint"
        Me.PrintButton.Size = New System.Drawing.Size(130, 35)
        Me.PrintButton.TabIndex = 14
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
        'ShippingTaxCombo
        '
        Me.ShippingTaxCombo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ShippingTaxCombo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ShippingTaxCombo.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ShippingTaxCombo.FormattingEnabled = True
        Me.ShippingTaxCombo.Items.AddRange(New Object() {"5", "12", "18", "28"})
        Me.ShippingTaxCombo.Location = New System.Drawing.Point(115, 524)
        Me.ShippingTaxCombo.MaxLength = 5
        Me.ShippingTaxCombo.Name = "cmbshippingtax"
        Me.ShippingTaxCombo.Size = New System.Drawing.Size(80, 23)
        Me.ShippingTaxCombo.TabIndex = 315
        Me.ShippingTaxCombo.Visible = False
        '
        'UnitOfMeasureCombo
        '
        Me.UnitOfMeasureCombo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.UnitOfMeasureCombo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.UnitOfMeasureCombo.FormattingEnabled = True
        Me.UnitOfMeasureCombo.Location = New System.Drawing.Point(333, 38)
        Me.UnitOfMeasureCombo.MaxLength = 10
        Me.UnitOfMeasureCombo.Name = "cmbuom"
        Me.UnitOfMeasureCombo.Size = New System.Drawing.Size(75, 23)
        Me.UnitOfMeasureCombo.TabIndex = 9
        '
        'DeliveryGroup
        '
        Me.DeliveryGroup.Controls.Add(Me.DeliveryTermsBox)
        Me.DeliveryGroup.Location = New System.Drawing.Point(235, 464)
        Me.DeliveryGroup.Name = "GroupBox5"
        Me.DeliveryGroup.Size = New System.Drawing.Size(263, 83)
        Me.DeliveryGroup.TabIndex = 316
        Me.DeliveryGroup.TabStop = False
        Me.DeliveryGroup.Text = "Delivery Terms"
        '
        'DeliveryTermsBox
        '
        Me.DeliveryTermsBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.DeliveryTermsBox.Location = New System.Drawing.Point(7, 19)
        Me.DeliveryTermsBox.MaxLength = 200
        Me.DeliveryTermsBox.Multiline = True
        Me.DeliveryTermsBox.Name = "txtdeliveryterms"
        Me.DeliveryTermsBox.Size = New System.Drawing.Size(248, 55)
        Me.DeliveryTermsBox.TabIndex = 156
        '
        'ItemsList
        '
        Me.ItemsList.CausesValidation = False
        Me.ItemsList.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ItemsList.ItemHeight = 15
        Me.ItemsList.Location = New System.Drawing.Point(6, 62)
        Me.ItemsList.Name = "listitems"
        Me.ItemsList.Size = New System.Drawing.Size(240, 244)
        Me.ItemsList.TabIndex = 273
        Me.ItemsList.TabStop = False
        Me.ItemsList.UseTabStops = False
        Me.ItemsList.Visible = False
        '
        'LayoutPanel
        '
        Me.LayoutPanel.AutoSize = True
        Me.LayoutPanel.ColumnCount = 1
        Me.LayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.LayoutPanel.Controls.Add(Me.ItemsGrid, 0, 0)
        Me.LayoutPanel.Location = New System.Drawing.Point(753, 461)
        Me.LayoutPanel.Name = "TableLayoutPanel1"
        Me.LayoutPanel.RowCount = 1
        Me.LayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.LayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 175.0!))
        Me.LayoutPanel.Size = New System.Drawing.Size(280, 175)
        Me.LayoutPanel.TabIndex = 320
        '
        'ItemsGrid
        '
        Me.ItemsGrid.AllowUserToAddRows = False
        Me.ItemsGrid.AllowUserToDeleteRows = False
        Me.ItemsGrid.AllowUserToResizeColumns = False
        Me.ItemsGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ItemsGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle2
        Me.ItemsGrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.ItemsGrid.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.ItemsGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ItemsGrid.CausesValidation = False
        Me.ItemsGrid.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.ItemsGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle1.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ItemsGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.ItemsGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ItemsGrid.ColumnHeadersVisible = False
        Me.ItemsGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ItemNameColumn, Me.AmountColumn})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ItemsGrid.DefaultCellStyle = DataGridViewCellStyle3
        Me.ItemsGrid.EnableHeadersVisualStyles = False
        Me.ItemsGrid.Location = New System.Drawing.Point(3, 3)
        Me.ItemsGrid.MultiSelect = False
        Me.ItemsGrid.Name = "DataGridView2"
        Me.ItemsGrid.ReadOnly = True
        Me.ItemsGrid.RowHeadersVisible = False
        Me.ItemsGrid.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.ItemsGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.ItemsGrid.ShowCellErrors = False
        Me.ItemsGrid.ShowCellToolTips = False
        Me.ItemsGrid.ShowEditingIcon = False
        Me.ItemsGrid.ShowRowErrors = False
        Me.ItemsGrid.Size = New System.Drawing.Size(274, 168)
        Me.ItemsGrid.TabIndex = 185
        Me.ItemsGrid.TabStop = False
        '
        'ItemNameColumn
        '
        Me.ItemNameColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ItemNameColumn.DataPropertyName = "Text"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.ItemNameColumn.DefaultCellStyle = DataGridViewCellStyle4
        Me.ItemNameColumn.FillWeight = 2.538071!
        Me.ItemNameColumn.HeaderText = "Text"
        Me.ItemNameColumn.Name = "DataGridViewTextBoxColumn1"
        Me.ItemNameColumn.ReadOnly = True
        Me.ItemNameColumn.Width = 120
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
        'ShippingCheck
        '
        Me.ShippingCheck.AutoSize = True
        Me.ShippingCheck.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ShippingCheck.Location = New System.Drawing.Point(12, 483)
        Me.ShippingCheck.Name = "chkshipping"
        Me.ShippingCheck.Size = New System.Drawing.Size(97, 19)
        Me.ShippingCheck.TabIndex = 313
        Me.ShippingCheck.Text = "Add shipping"
        Me.ShippingCheck.UseVisualStyleBackColor = True
        '
        'UnitLabel
        '
        Me.UnitLabel.AutoSize = True
        Me.UnitLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UnitLabel.ForeColor = System.Drawing.Color.Red
        Me.UnitLabel.Location = New System.Drawing.Point(357, 17)
        Me.UnitLabel.Name = "Label40"
        Me.UnitLabel.Size = New System.Drawing.Size(12, 15)
        Me.UnitLabel.TabIndex = 308
        Me.UnitLabel.Text = "*"
        '
        'QuantityLabel
        '
        Me.QuantityLabel.AutoSize = True
        Me.QuantityLabel.Location = New System.Drawing.Point(492, 20)
        Me.QuantityLabel.Name = "Label4"
        Me.QuantityLabel.Size = New System.Drawing.Size(84, 15)
        Me.QuantityLabel.TabIndex = 279
        Me.QuantityLabel.Text = "Purchase Price"
        '
        'PriceLabel
        '
        Me.PriceLabel.AutoSize = True
        Me.PriceLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PriceLabel.ForeColor = System.Drawing.Color.Red
        Me.PriceLabel.Location = New System.Drawing.Point(893, 17)
        Me.PriceLabel.Name = "Label19"
        Me.PriceLabel.Size = New System.Drawing.Size(12, 15)
        Me.PriceLabel.TabIndex = 144
        Me.PriceLabel.Text = "*"
        '
        'PurchasePriceBox
        '
        Me.PurchasePriceBox.Location = New System.Drawing.Point(495, 38)
        Me.PurchasePriceBox.MaxLength = 10
        Me.PurchasePriceBox.Name = "txtpurchaseprice"
        Me.PurchasePriceBox.Size = New System.Drawing.Size(105, 23)
        Me.PurchasePriceBox.TabIndex = 11
        Me.ToolTip.SetToolTip(Me.PurchasePriceBox, "Purchase price of the product excluding any taxes")
        '
        'AddButton
        '
        Me.AddButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.AddButton.FlatAppearance.BorderSize = 0
        Me.AddButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.AddButton.Image = ImageResources.IconAddNew35
        Me.AddButton.Location = New System.Drawing.Point(968, 46)
        Me.AddButton.Name = "btnadd"
        Me.AddButton.Size = New System.Drawing.Size(35, 35)
        Me.AddButton.TabIndex = 16
        Me.ToolTip.SetToolTip(Me.AddButton, "Ctrl +A")
        Me.AddButton.UseVisualStyleBackColor = True
        '
        'HeaderLabel
        '
        Me.HeaderLabel.AutoSize = True
        Me.HeaderLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HeaderLabel.ForeColor = System.Drawing.Color.Red
        Me.HeaderLabel.Location = New System.Drawing.Point(859, 19)
        Me.HeaderLabel.Name = "Label2"
        Me.HeaderLabel.Size = New System.Drawing.Size(12, 15)
        Me.HeaderLabel.TabIndex = 165
        Me.HeaderLabel.Text = "*"
        '
        'VendorCombo
        '
        Me.VendorCombo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.VendorCombo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.VendorCombo.FormattingEnabled = True
        Me.VendorCombo.Location = New System.Drawing.Point(26, 91)
        Me.VendorCombo.MaxLength = 50
        Me.VendorCombo.Name = "cmbvendor"
        Me.VendorCombo.Size = New System.Drawing.Size(200, 23)
        Me.VendorCombo.TabIndex = 4
        '
        'StateCombo
        '
        Me.StateCombo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.StateCombo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.StateCombo.FormattingEnabled = True
        Me.StateCombo.Location = New System.Drawing.Point(778, 40)
        Me.StateCombo.MaxLength = 50
        Me.StateCombo.Name = "cmbstate"
        Me.StateCombo.Size = New System.Drawing.Size(200, 23)
        Me.StateCombo.TabIndex = 3
        '
        'StateLabel
        '
        Me.StateLabel.AutoSize = True
        Me.StateLabel.Location = New System.Drawing.Point(775, 22)
        Me.StateLabel.Name = "Label23"
        Me.StateLabel.Size = New System.Drawing.Size(88, 15)
        Me.StateLabel.TabIndex = 146
        Me.StateLabel.Text = "Place of Supply"
        '
        'ClientGroup
        '
        Me.ClientGroup.Controls.Add(Me.PoOrderTextBox)
        Me.ClientGroup.Controls.Add(Me.Label14)
        Me.ClientGroup.Controls.Add(Me.ExpenseTypeErrorIcon)
        Me.ClientGroup.Controls.Add(Me.ExpenseCategoryComboBox)
        Me.ClientGroup.Controls.Add(Me.Label5)
        Me.ClientGroup.Controls.Add(Me.Label13)
        Me.ClientGroup.Controls.Add(Me.BillNoTextBox)
        Me.ClientGroup.Controls.Add(Me.Label29)
        Me.ClientGroup.Controls.Add(Me.StateErrorIcon)
        Me.ClientGroup.Controls.Add(Me.HeaderLabel)
        Me.ClientGroup.Controls.Add(Me.VendorCombo)
        Me.ClientGroup.Controls.Add(Me.StateCombo)
        Me.ClientGroup.Controls.Add(Me.StateLabel)
        Me.ClientGroup.Controls.Add(Me.MobileBox)
        Me.ClientGroup.Controls.Add(Me.ClientErrorIcon)
        Me.ClientGroup.Controls.Add(Me.ClientNameMandatoryLabel)
        Me.ClientGroup.Controls.Add(Me.ClientNameLabel)
        Me.ClientGroup.Controls.Add(Me.MobileLabel)
        Me.ClientGroup.Controls.Add(Me.TypeCombo)
        Me.ClientGroup.Controls.Add(Me.TypeLabel)
        Me.ClientGroup.Controls.Add(Me.DtpDate)
        Me.ClientGroup.Controls.Add(Me.TitleLabel)
        Me.ClientGroup.Controls.Add(Me.BillDateLabel)
        Me.ClientGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ClientGroup.Location = New System.Drawing.Point(12, 12)
        Me.ClientGroup.Name = "GroupBox7"
        Me.ClientGroup.Size = New System.Drawing.Size(1020, 129)
        Me.ClientGroup.TabIndex = 308
        Me.ClientGroup.TabStop = False
        Me.ClientGroup.Text = "Indirect expense information"
        '
        'PoOrderTextBox
        '
        Me.PoOrderTextBox.Location = New System.Drawing.Point(778, 91)
        Me.PoOrderTextBox.MaxLength = 20
        Me.PoOrderTextBox.Name = "txtpoorder"
        Me.PoOrderTextBox.Size = New System.Drawing.Size(200, 23)
        Me.PoOrderTextBox.TabIndex = 7
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(775, 73)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(78, 15)
        Me.Label14.TabIndex = 176
        Me.Label14.Text = "PO Order No."
        '
        'ExpenseTypeErrorIcon
        '
        Me.ExpenseTypeErrorIcon.Image = ImageResources.IconError24
        Me.ExpenseTypeErrorIcon.Location = New System.Drawing.Point(483, 39)
        Me.ExpenseTypeErrorIcon.Name = "ErrorExpenseType"
        Me.ExpenseTypeErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.ExpenseTypeErrorIcon.TabIndex = 174
        Me.ExpenseTypeErrorIcon.TabStop = False
        Me.ExpenseTypeErrorIcon.Visible = False
        '
        'ExpenseCategoryComboBox
        '
        Me.ExpenseCategoryComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ExpenseCategoryComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ExpenseCategoryComboBox.FormattingEnabled = True
        Me.ExpenseCategoryComboBox.Location = New System.Drawing.Point(277, 40)
        Me.ExpenseCategoryComboBox.Name = "cmbexpcat"
        Me.ExpenseCategoryComboBox.Size = New System.Drawing.Size(200, 23)
        Me.ExpenseCategoryComboBox.TabIndex = 1
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(274, 22)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(101, 15)
        Me.Label5.TabIndex = 172
        Me.Label5.Text = "Expense Category"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Red
        Me.Label13.Location = New System.Drawing.Point(372, 19)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(12, 15)
        Me.Label13.TabIndex = 173
        Me.Label13.Text = "*"
        '
        'BillNoTextBox
        '
        Me.BillNoTextBox.Location = New System.Drawing.Point(528, 91)
        Me.BillNoTextBox.MaxLength = 20
        Me.BillNoTextBox.Name = "txtpbillno"
        Me.BillNoTextBox.Size = New System.Drawing.Size(200, 23)
        Me.BillNoTextBox.TabIndex = 6
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(525, 73)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(96, 15)
        Me.Label29.TabIndex = 170
        Me.Label29.Text = "Purchase Bill No."
        '
        'StateErrorIcon
        '
        Me.StateErrorIcon.Image = ImageResources.IconError24
        Me.StateErrorIcon.Location = New System.Drawing.Point(984, 39)
        Me.StateErrorIcon.Name = "ErrorState"
        Me.StateErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.StateErrorIcon.TabIndex = 166
        Me.StateErrorIcon.TabStop = False
        Me.StateErrorIcon.Visible = False
        '
        'MobileBox
        '
        Me.MobileBox.Location = New System.Drawing.Point(277, 91)
        Me.MobileBox.MaxLength = 10
        Me.MobileBox.Name = "txtmobile"
        Me.MobileBox.Size = New System.Drawing.Size(200, 23)
        Me.MobileBox.TabIndex = 5
        '
        'ClientErrorIcon
        '
        Me.ClientErrorIcon.Image = ImageResources.IconError24
        Me.ClientErrorIcon.Location = New System.Drawing.Point(232, 90)
        Me.ClientErrorIcon.Name = "ErrorClient"
        Me.ClientErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.ClientErrorIcon.TabIndex = 156
        Me.ClientErrorIcon.TabStop = False
        Me.ClientErrorIcon.Visible = False
        '
        'ClientNameMandatoryLabel
        '
        Me.ClientNameMandatoryLabel.AutoSize = True
        Me.ClientNameMandatoryLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ClientNameMandatoryLabel.ForeColor = System.Drawing.Color.Red
        Me.ClientNameMandatoryLabel.Location = New System.Drawing.Point(105, 70)
        Me.ClientNameMandatoryLabel.Name = "lblclientnamemandatory"
        Me.ClientNameMandatoryLabel.Size = New System.Drawing.Size(12, 15)
        Me.ClientNameMandatoryLabel.TabIndex = 154
        Me.ClientNameMandatoryLabel.Text = "*"
        '
        'ClientNameLabel
        '
        Me.ClientNameLabel.AutoSize = True
        Me.ClientNameLabel.Location = New System.Drawing.Point(24, 73)
        Me.ClientNameLabel.Name = "lblclientname"
        Me.ClientNameLabel.Size = New System.Drawing.Size(85, 15)
        Me.ClientNameLabel.TabIndex = 153
        Me.ClientNameLabel.Text = "Supplier Name"
        '
        'MobileLabel
        '
        Me.MobileLabel.AutoSize = True
        Me.MobileLabel.Location = New System.Drawing.Point(525, 22)
        Me.MobileLabel.Name = "Label21"
        Me.MobileLabel.Size = New System.Drawing.Size(31, 15)
        Me.MobileLabel.TabIndex = 144
        Me.MobileLabel.Text = "Date"
        '
        'TypeCombo
        '
        Me.TypeCombo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.TypeCombo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.TypeCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TypeCombo.FormattingEnabled = True
        Me.TypeCombo.Items.AddRange(New Object() {"Non GST", "GST", "Bill of Supply"})
        Me.TypeCombo.Location = New System.Drawing.Point(26, 40)
        Me.TypeCombo.Name = "cmbtype"
        Me.TypeCombo.Size = New System.Drawing.Size(200, 23)
        Me.TypeCombo.TabIndex = 0
        '
        'TypeLabel
        '
        Me.TypeLabel.AutoSize = True
        Me.TypeLabel.Location = New System.Drawing.Point(274, 73)
        Me.TypeLabel.Name = "Label25"
        Me.TypeLabel.Size = New System.Drawing.Size(71, 15)
        Me.TypeLabel.TabIndex = 30
        Me.TypeLabel.Text = "Contact No."
        '
        'DtpDate
        '
        Me.DtpDate.CustomFormat = "dd-MMMM-yyyy"
        Me.DtpDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtpDate.Location = New System.Drawing.Point(528, 40)
        Me.DtpDate.Name = "dtpdate"
        Me.DtpDate.Size = New System.Drawing.Size(200, 23)
        Me.DtpDate.TabIndex = 2
        '
        'TitleLabel
        '
        Me.TitleLabel.AutoSize = True
        Me.TitleLabel.Location = New System.Drawing.Point(23, 22)
        Me.TitleLabel.Name = "Label1"
        Me.TitleLabel.Size = New System.Drawing.Size(77, 15)
        Me.TitleLabel.TabIndex = 10
        Me.TitleLabel.Text = "Expense Type"
        '
        'BillDateLabel
        '
        Me.BillDateLabel.AutoSize = True
        Me.BillDateLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BillDateLabel.ForeColor = System.Drawing.Color.Red
        Me.BillDateLabel.Location = New System.Drawing.Point(97, 19)
        Me.BillDateLabel.Name = "Label3"
        Me.BillDateLabel.Size = New System.Drawing.Size(12, 15)
        Me.BillDateLabel.TabIndex = 128
        Me.BillDateLabel.Text = "*"
        '
        'AmountLabel
        '
        Me.AmountLabel.AutoSize = True
        Me.AmountLabel.Location = New System.Drawing.Point(411, 20)
        Me.AmountLabel.Name = "Label16"
        Me.AmountLabel.Size = New System.Drawing.Size(53, 15)
        Me.AmountLabel.TabIndex = 139
        Me.AmountLabel.Text = "Quantity"
        '
        'PaymentModeLabel2
        '
        Me.PaymentModeLabel2.AutoSize = True
        Me.PaymentModeLabel2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PaymentModeLabel2.ForeColor = System.Drawing.Color.Red
        Me.PaymentModeLabel2.Location = New System.Drawing.Point(66, 17)
        Me.PaymentModeLabel2.Name = "Label10"
        Me.PaymentModeLabel2.Size = New System.Drawing.Size(12, 15)
        Me.PaymentModeLabel2.TabIndex = 131
        Me.PaymentModeLabel2.Text = "*"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Red
        Me.Label12.Location = New System.Drawing.Point(573, 17)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(12, 15)
        Me.Label12.TabIndex = 133
        Me.Label12.Text = "*"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Red
        Me.Label11.Location = New System.Drawing.Point(461, 17)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(12, 15)
        Me.Label11.TabIndex = 132
        Me.Label11.Text = "*"
        '
        'ExpenseGrid
        '
        Me.ExpenseGrid.AllowUserToAddRows = False
        Me.ExpenseGrid.AllowUserToDeleteRows = False
        Me.ExpenseGrid.AllowUserToResizeColumns = False
        Me.ExpenseGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle16.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.ExpenseGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle16
        Me.ExpenseGrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.ExpenseGrid.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.ExpenseGrid.BackgroundColor = System.Drawing.SystemColors.Info
        Me.ExpenseGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ExpenseGrid.CausesValidation = False
        Me.ExpenseGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle10.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle10.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle10.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ExpenseGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle10
        Me.ExpenseGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ExpenseGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SerialNoColumn, Me.SessionColumn, Me.QuantityColumn, Me.UomColumn, Me.PurchasePriceColumn, Me.DiscountColumn, Me.GstRateColumn, Me.CessColumn, Me.TotalPriceColumn})
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ExpenseGrid.DefaultCellStyle = DataGridViewCellStyle11
        Me.ExpenseGrid.EnableHeadersVisualStyles = False
        Me.ExpenseGrid.Location = New System.Drawing.Point(6, 115)
        Me.ExpenseGrid.MultiSelect = False
        Me.ExpenseGrid.Name = "DataGridView1"
        Me.ExpenseGrid.ReadOnly = True
        Me.ExpenseGrid.RowHeadersVisible = False
        Me.ExpenseGrid.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.ExpenseGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.ExpenseGrid.ShowCellErrors = False
        Me.ExpenseGrid.ShowCellToolTips = False
        Me.ExpenseGrid.ShowEditingIcon = False
        Me.ExpenseGrid.ShowRowErrors = False
        Me.ExpenseGrid.Size = New System.Drawing.Size(1008, 190)
        Me.ExpenseGrid.TabIndex = 13
        Me.ExpenseGrid.TabStop = False
        '
        'SerialNoColumn
        '
        Me.SerialNoColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SerialNoColumn.DataPropertyName = "Id"
        Me.SerialNoColumn.FillWeight = 2.538071!
        Me.SerialNoColumn.HeaderText = "S. No."
        Me.SerialNoColumn.Name = "SerialNo"
        Me.SerialNoColumn.ReadOnly = True
        Me.SerialNoColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.SerialNoColumn.Width = 75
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
        Me.SessionColumn.ReadOnly = True
        Me.SessionColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.SessionColumn.Width = 212
        '
        'QuantityColumn
        '
        Me.QuantityColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.QuantityColumn.DataPropertyName = "Qty"
        Me.QuantityColumn.HeaderText = "Quantity"
        Me.QuantityColumn.Name = "Quantity"
        Me.QuantityColumn.ReadOnly = True
        Me.QuantityColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'UomColumn
        '
        Me.UomColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.UomColumn.DataPropertyName = "UoM"
        Me.UomColumn.HeaderText = "Unit"
        Me.UomColumn.Name = "UoM"
        Me.UomColumn.ReadOnly = True
        Me.UomColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.UomColumn.Width = 75
        '
        'PurchasePriceColumn
        '
        Me.PurchasePriceColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.PurchasePriceColumn.DataPropertyName = "PurchasePrice"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle13.NullValue = Nothing
        Me.PurchasePriceColumn.DefaultCellStyle = DataGridViewCellStyle13
        Me.PurchasePriceColumn.HeaderText = "Price/Unit"
        Me.PurchasePriceColumn.Name = "PurchasePrice"
        Me.PurchasePriceColumn.ReadOnly = True
        Me.PurchasePriceColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.PurchasePriceColumn.Width = 160
        '
        'DiscountColumn
        '
        Me.DiscountColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DiscountColumn.DataPropertyName = "DiscountPercent"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DiscountColumn.DefaultCellStyle = DataGridViewCellStyle14
        Me.DiscountColumn.HeaderText = "Disc (%)"
        Me.DiscountColumn.Name = "Discount"
        Me.DiscountColumn.ReadOnly = True
        Me.DiscountColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DiscountColumn.Width = 75
        '
        'GstRateColumn
        '
        Me.GstRateColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.GstRateColumn.DataPropertyName = "IGSTRate"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.GstRateColumn.DefaultCellStyle = DataGridViewCellStyle9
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
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.CessColumn.DefaultCellStyle = DataGridViewCellStyle6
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
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle15.Format = "c"
        DataGridViewCellStyle15.Padding = New System.Windows.Forms.Padding(0, 0, 20, 0)
        Me.TotalPriceColumn.DefaultCellStyle = DataGridViewCellStyle15
        Me.TotalPriceColumn.HeaderText = "Amount"
        Me.TotalPriceColumn.Name = "TotalPrice"
        Me.TotalPriceColumn.ReadOnly = True
        Me.TotalPriceColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.TotalPriceColumn.Width = 160
        '
        'TotalPriceTextBox
        '
        Me.TotalPriceTextBox.Location = New System.Drawing.Point(849, 38)
        Me.TotalPriceTextBox.MaxLength = 10
        Me.TotalPriceTextBox.Name = "txttotalprice"
        Me.TotalPriceTextBox.ReadOnly = True
        Me.TotalPriceTextBox.Size = New System.Drawing.Size(106, 23)
        Me.TotalPriceTextBox.TabIndex = 13
        Me.TotalPriceTextBox.TabStop = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(846, 20)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(51, 15)
        Me.Label9.TabIndex = 49
        Me.Label9.Text = "Amount"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(3, 20)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(66, 15)
        Me.Label7.TabIndex = 10
        Me.Label7.Text = "Item Name"
        '
        'QuantityTextBox
        '
        Me.QuantityTextBox.Location = New System.Drawing.Point(414, 38)
        Me.QuantityTextBox.MaxLength = 10
        Me.QuantityTextBox.Name = "txtqty"
        Me.QuantityTextBox.Size = New System.Drawing.Size(75, 23)
        Me.QuantityTextBox.TabIndex = 10
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(330, 20)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(29, 15)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "Unit"
        '
        'ItemsGroupBox
        '
        Me.ItemsGroupBox.Controls.Add(Me.Label8)
        Me.ItemsGroupBox.Controls.Add(Me.HsnTextBox)
        Me.ItemsGroupBox.Controls.Add(Me.UnitErrorIcon)
        Me.ItemsGroupBox.Controls.Add(Me.UnitLabel)
        Me.ItemsGroupBox.Controls.Add(Me.QuantityLabel)
        Me.ItemsGroupBox.Controls.Add(Me.ItemsList)
        Me.ItemsGroupBox.Controls.Add(Me.DescriptionLabel)
        Me.ItemsGroupBox.Controls.Add(Me.ProductDescriptionBox)
        Me.ItemsGroupBox.Controls.Add(Me.ItemTaxCombo)
        Me.ItemsGroupBox.Controls.Add(Me.ProductDescriptionLabel)
        Me.ItemsGroupBox.Controls.Add(Me.ItemBox)
        Me.ItemsGroupBox.Controls.Add(Me.AmountErrorIcon)
        Me.ItemsGroupBox.Controls.Add(Me.CessCombo)
        Me.ItemsGroupBox.Controls.Add(Me.ItemTaxLabel)
        Me.ItemsGroupBox.Controls.Add(Me.ProductDiscountBox)
        Me.ItemsGroupBox.Controls.Add(Me.ProductDiscountLabel)
        Me.ItemsGroupBox.Controls.Add(Me.UnitOfMeasureCombo)
        Me.ItemsGroupBox.Controls.Add(Me.PriceLabel)
        Me.ItemsGroupBox.Controls.Add(Me.AmountLabel)
        Me.ItemsGroupBox.Controls.Add(Me.PurchasePriceErrorIcon)
        Me.ItemsGroupBox.Controls.Add(Me.QuantityErrorIcon)
        Me.ItemsGroupBox.Controls.Add(Me.ProductErrorIcon)
        Me.ItemsGroupBox.Controls.Add(Me.Label12)
        Me.ItemsGroupBox.Controls.Add(Me.PaymentModeLabel2)
        Me.ItemsGroupBox.Controls.Add(Me.AddButton)
        Me.ItemsGroupBox.Controls.Add(Me.Label11)
        Me.ItemsGroupBox.Controls.Add(Me.ExpenseGrid)
        Me.ItemsGroupBox.Controls.Add(Me.TotalPriceTextBox)
        Me.ItemsGroupBox.Controls.Add(Me.Label9)
        Me.ItemsGroupBox.Controls.Add(Me.PurchasePriceBox)
        Me.ItemsGroupBox.Controls.Add(Me.Label7)
        Me.ItemsGroupBox.Controls.Add(Me.QuantityTextBox)
        Me.ItemsGroupBox.Controls.Add(Me.Label6)
        Me.ItemsGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ItemsGroupBox.Location = New System.Drawing.Point(12, 148)
        Me.ItemsGroupBox.Name = "GroupBox1"
        Me.ItemsGroupBox.Size = New System.Drawing.Size(1020, 310)
        Me.ItemsGroupBox.TabIndex = 309
        Me.ItemsGroupBox.TabStop = False
        Me.ItemsGroupBox.Text = "Particulars"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(249, 20)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(31, 15)
        Me.Label8.TabIndex = 311
        Me.Label8.Text = "HSN"
        '
        'HsnTextBox
        '
        Me.HsnTextBox.Location = New System.Drawing.Point(252, 38)
        Me.HsnTextBox.MaxLength = 8
        Me.HsnTextBox.Name = "txthsn"
        Me.HsnTextBox.Size = New System.Drawing.Size(75, 23)
        Me.HsnTextBox.TabIndex = 8
        '
        'UnitErrorIcon
        '
        Me.UnitErrorIcon.Image = ImageResources.IconError16
        Me.UnitErrorIcon.Location = New System.Drawing.Point(392, 19)
        Me.UnitErrorIcon.Name = "ErrorUoM"
        Me.UnitErrorIcon.Size = New System.Drawing.Size(16, 16)
        Me.UnitErrorIcon.TabIndex = 309
        Me.UnitErrorIcon.TabStop = False
        Me.UnitErrorIcon.Visible = False
        '
        'AmountErrorIcon
        '
        Me.AmountErrorIcon.Image = ImageResources.IconError16
        Me.AmountErrorIcon.Location = New System.Drawing.Point(939, 19)
        Me.AmountErrorIcon.Name = "ErrorAmount"
        Me.AmountErrorIcon.Size = New System.Drawing.Size(16, 16)
        Me.AmountErrorIcon.TabIndex = 210
        Me.AmountErrorIcon.TabStop = False
        Me.AmountErrorIcon.Visible = False
        '
        'PurchasePriceErrorIcon
        '
        Me.PurchasePriceErrorIcon.Image = ImageResources.IconError16
        Me.PurchasePriceErrorIcon.Location = New System.Drawing.Point(584, 19)
        Me.PurchasePriceErrorIcon.Name = "ErrorPurchasePrice"
        Me.PurchasePriceErrorIcon.Size = New System.Drawing.Size(16, 16)
        Me.PurchasePriceErrorIcon.TabIndex = 136
        Me.PurchasePriceErrorIcon.TabStop = False
        Me.PurchasePriceErrorIcon.Visible = False
        '
        'QuantityErrorIcon
        '
        Me.QuantityErrorIcon.Image = ImageResources.IconError16
        Me.QuantityErrorIcon.Location = New System.Drawing.Point(473, 19)
        Me.QuantityErrorIcon.Name = "ErrorQuantity"
        Me.QuantityErrorIcon.Size = New System.Drawing.Size(16, 16)
        Me.QuantityErrorIcon.TabIndex = 135
        Me.QuantityErrorIcon.TabStop = False
        Me.QuantityErrorIcon.Visible = False
        '
        'ProductErrorIcon
        '
        Me.ProductErrorIcon.Image = ImageResources.IconError16
        Me.ProductErrorIcon.Location = New System.Drawing.Point(87, 19)
        Me.ProductErrorIcon.Name = "ErrorProduct"
        Me.ProductErrorIcon.Size = New System.Drawing.Size(16, 16)
        Me.ProductErrorIcon.TabIndex = 134
        Me.ProductErrorIcon.TabStop = False
        Me.ProductErrorIcon.Visible = False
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
        Me.ModifyMenuItem.Visible = False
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
        'ShippingTaxErrorIcon
        '
        Me.ShippingTaxErrorIcon.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ShippingTaxErrorIcon.Image = ImageResources.IconError24
        Me.ShippingTaxErrorIcon.Location = New System.Drawing.Point(201, 523)
        Me.ShippingTaxErrorIcon.Name = "ErrorShippingTax"
        Me.ShippingTaxErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.ShippingTaxErrorIcon.TabIndex = 324
        Me.ShippingTaxErrorIcon.TabStop = False
        Me.ShippingTaxErrorIcon.Visible = False
        '
        'ShippingErrorIcon
        '
        Me.ShippingErrorIcon.Image = ImageResources.IconError24
        Me.ShippingErrorIcon.Location = New System.Drawing.Point(201, 480)
        Me.ShippingErrorIcon.Name = "ErrorShipping"
        Me.ShippingErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.ShippingErrorIcon.TabIndex = 321
        Me.ShippingErrorIcon.TabStop = False
        Me.ShippingErrorIcon.Visible = False
        '
        'IndirectExpenseForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1044, 676)
        Me.Controls.Add(Me.RemarksGroup)
        Me.Controls.Add(Me.BalanceGroup)
        Me.Controls.Add(Me.ShippingAmountBox)
        Me.Controls.Add(Me.TaxPercentLabel)
        Me.Controls.Add(Me.ShippingAmountLabel)
        Me.Controls.Add(Me.BottomPanel)
        Me.Controls.Add(Me.ShippingTaxErrorIcon)
        Me.Controls.Add(Me.ShippingTaxCombo)
        Me.Controls.Add(Me.DeliveryGroup)
        Me.Controls.Add(Me.LayoutPanel)
        Me.Controls.Add(Me.ShippingCheck)
        Me.Controls.Add(Me.ClientGroup)
        Me.Controls.Add(Me.ShippingErrorIcon)
        Me.Controls.Add(Me.ItemsGroupBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmgstexpense"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Unsaved Indirect Expense"
        Me.RemarksGroup.ResumeLayout(False)
        Me.RemarksGroup.PerformLayout()
        Me.BalanceGroup.ResumeLayout(False)
        Me.BalanceGroup.PerformLayout()
        Me.BottomPanel.ResumeLayout(False)
        Me.DeliveryGroup.ResumeLayout(False)
        Me.DeliveryGroup.PerformLayout()
        Me.LayoutPanel.ResumeLayout(False)
        CType(Me.ItemsGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientGroup.ResumeLayout(False)
        Me.ClientGroup.PerformLayout()
        CType(Me.ExpenseTypeErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StateErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ExpenseGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ItemsGroupBox.ResumeLayout(False)
        Me.ItemsGroupBox.PerformLayout()
        CType(Me.UnitErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AmountErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PurchasePriceErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QuantityErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProductErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GridContextMenu.ResumeLayout(False)
        CType(Me.ShippingTaxErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ShippingErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
