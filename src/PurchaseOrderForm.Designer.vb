Partial Class PurchaseOrderForm
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle40 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle41 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle42 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle43 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle44 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle45 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle46 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle47 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle48 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle49 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle50 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle51 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle52 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle53 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle54 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle55 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle56 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle57 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim ComponentResourceManager As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PurchaseOrderForm))
        Me.ProductGroup = New System.Windows.Forms.GroupBox()
        Me.ValidTillLabel = New System.Windows.Forms.Label()
        Me.ValidTillPicker2 = New System.Windows.Forms.DateTimePicker()
        Me.StateErrorIcon2 = New System.Windows.Forms.PictureBox()
        Me.StateLabel2 = New System.Windows.Forms.Label()
        Me.VendorCombo = New System.Windows.Forms.ComboBox()
        Me.StateCombo = New System.Windows.Forms.ComboBox()
        Me.NoteLabel = New System.Windows.Forms.Label()
        Me.MobileTextBox2 = New System.Windows.Forms.TextBox()
        Me.ClientErrorIcon2 = New System.Windows.Forms.PictureBox()
        Me.ClientNameRequiredLabel = New System.Windows.Forms.Label()
        Me.ClientNameLabel2 = New System.Windows.Forms.Label()
        Me.ClientLabel2 = New System.Windows.Forms.Label()
        Me.TypeCombo = New System.Windows.Forms.ComboBox()
        Me.ReferenceLabel = New System.Windows.Forms.Label()
        Me.DatePicker2 = New System.Windows.Forms.DateTimePicker()
        Me.HeaderLabel = New System.Windows.Forms.Label()
        Me.TypeLabel2 = New System.Windows.Forms.Label()
        Me.HintToolTip = New System.Windows.Forms.ToolTip(Me._components)
        Me.PurchasePriceTextBox2 = New System.Windows.Forms.TextBox()
        Me.SaveButton2 = New System.Windows.Forms.Button()
        Me.PrintButton2 = New System.Windows.Forms.Button()
        Me.CalcButton = New System.Windows.Forms.Button()
        Me.ReminderButton = New System.Windows.Forms.Button()
        Me.AddButton2 = New System.Windows.Forms.Button()
        Me.RowContextMenu = New System.Windows.Forms.ContextMenuStrip(Me._components)
        Me.ModifyMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ItemGroup = New System.Windows.Forms.GroupBox()
        Me.UomErrorIcon = New System.Windows.Forms.PictureBox()
        Me.UomCaptionLabel = New System.Windows.Forms.Label()
        Me.TransactionsGrid = New System.Windows.Forms.DataGridView()
        Me.PurchaseDateColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnThree = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnFour = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnSix = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LowStockLink = New System.Windows.Forms.LinkLabel()
        Me.AmountLabel = New System.Windows.Forms.Label()
        Me.ItemsList = New System.Windows.Forms.ListBox()
        Me.DescriptionLabel2 = New System.Windows.Forms.Label()
        Me.ProductDescriptionBox = New System.Windows.Forms.TextBox()
        Me.AddItemLink = New System.Windows.Forms.LinkLabel()
        Me.ItemTaxCombo = New System.Windows.Forms.ComboBox()
        Me.ItemLabel3 = New System.Windows.Forms.Label()
        Me.ItemBox = New System.Windows.Forms.TextBox()
        Me.BarcodeLabel2 = New System.Windows.Forms.Label()
        Me.AmountErrorIcon2 = New System.Windows.Forms.PictureBox()
        Me.CessCombo = New System.Windows.Forms.ComboBox()
        Me.CessLabel = New System.Windows.Forms.Label()
        Me.DiscountLabel2 = New System.Windows.Forms.Label()
        Me.ProductDiscountBox = New System.Windows.Forms.TextBox()
        Me.ProductDiscountLabel = New System.Windows.Forms.Label()
        Me.CodeTextBox2 = New System.Windows.Forms.TextBox()
        Me.TaggingTextLabel2 = New System.Windows.Forms.Label()
        Me.CodeRadio = New System.Windows.Forms.RadioButton()
        Me.TaggingRadio = New System.Windows.Forms.RadioButton()
        Me.UnitCombo = New System.Windows.Forms.ComboBox()
        Me.SecondSignLabel = New System.Windows.Forms.Label()
        Me.FirstSignLabel = New System.Windows.Forms.Label()
        Me.UnitLabel = New System.Windows.Forms.Label()
        Me.QuantityLabel2 = New System.Windows.Forms.Label()
        Me.PurchasePriceErrorIcon2 = New System.Windows.Forms.PictureBox()
        Me.QuantityErrorIcon2 = New System.Windows.Forms.PictureBox()
        Me.ProductErrorIcon2 = New System.Windows.Forms.PictureBox()
        Me.PriceLabel = New System.Windows.Forms.Label()
        Me.ProductLabel = New System.Windows.Forms.Label()
        Me.TotalLabel = New System.Windows.Forms.Label()
        Me.ItemsGrid2 = New System.Windows.Forms.DataGridView()
        Me.SerialNoColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SessionColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.QuantityColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UomColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PurchasePriceColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DiscountColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GstRateColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CessColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TotalPriceColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TotalPriceTextBox2 = New System.Windows.Forms.TextBox()
        Me.PurchasePriceLabel2 = New System.Windows.Forms.Label()
        Me.ShippingLabel = New System.Windows.Forms.Label()
        Me.QtyLabel = New System.Windows.Forms.Label()
        Me.QuantityTextBox2 = New System.Windows.Forms.TextBox()
        Me.ItemLabel2 = New System.Windows.Forms.Label()
        Me.ProductCombo = New System.Windows.Forms.ComboBox()
        Me.ReferenceTextBox = New System.Windows.Forms.TextBox()
        Me.ShippingAmountTextBox2 = New System.Windows.Forms.TextBox()
        Me.ShippingCurrencyLabel2 = New System.Windows.Forms.Label()
        Me.ReferenceCombo = New System.Windows.Forms.ComboBox()
        Me.ReferenceCheck = New System.Windows.Forms.CheckBox()
        Me.ShippingCheck = New System.Windows.Forms.CheckBox()
        Me.ItemsGrid3 = New System.Windows.Forms.DataGridView()
        Me.RowColumnOne = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AmountColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.RemarksBox = New System.Windows.Forms.TextBox()
        Me.RemarksGroup = New System.Windows.Forms.GroupBox()
        Me.DeliveryTermsBox = New System.Windows.Forms.TextBox()
        Me.DeliveryGroup = New System.Windows.Forms.GroupBox()
        Me.PaymentGroup = New System.Windows.Forms.GroupBox()
        Me.TaxSignLabel = New System.Windows.Forms.Label()
        Me.BalanceBox = New System.Windows.Forms.TextBox()
        Me.BalanceCaptionLabel = New System.Windows.Forms.Label()
        Me.BalanceSignLabel = New System.Windows.Forms.Label()
        Me.PaidAmountBox = New System.Windows.Forms.TextBox()
        Me.PaidAmountLabel2 = New System.Windows.Forms.Label()
        Me.TransactionIdBox = New System.Windows.Forms.TextBox()
        Me.TransactionIdLabel2 = New System.Windows.Forms.Label()
        Me.PaymentModeCombo = New System.Windows.Forms.ComboBox()
        Me.PaymentModeLabel2 = New System.Windows.Forms.Label()
        Me.DocumentStatusLabel2 = New System.Windows.Forms.Label()
        Me.ShippingTaxCombo = New System.Windows.Forms.ComboBox()
        Me.HostPanel = New System.Windows.Forms.Panel()
        Me.ShippingAmountLabel = New System.Windows.Forms.Label()
        Me.TaxPercentLabel = New System.Windows.Forms.Label()
        Me.ReferenceTypeLabel = New System.Windows.Forms.Label()
        Me.DocumentNoLabel = New System.Windows.Forms.Label()
        Me.ShippingTaxErrorIcon2 = New System.Windows.Forms.PictureBox()
        Me.ShippingErrorIcon2 = New System.Windows.Forms.PictureBox()
        Me.ReferenceErrorIcon = New System.Windows.Forms.PictureBox()
        Me.ProductGroup.SuspendLayout()
        CType(Me.StateErrorIcon2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientErrorIcon2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RowContextMenu.SuspendLayout()
        Me.ItemGroup.SuspendLayout()
        CType(Me.UomErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TransactionsGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AmountErrorIcon2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PurchasePriceErrorIcon2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.QuantityErrorIcon2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProductErrorIcon2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ItemsGrid2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ItemsGrid3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutPanel.SuspendLayout()
        Me.RemarksGroup.SuspendLayout()
        Me.DeliveryGroup.SuspendLayout()
        Me.PaymentGroup.SuspendLayout()
        Me.HostPanel.SuspendLayout()
        CType(Me.ShippingTaxErrorIcon2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ShippingErrorIcon2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReferenceErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ProductGroup
        '
        Me.ProductGroup.Controls.Add(Me.ValidTillLabel)
        Me.ProductGroup.Controls.Add(Me.ValidTillPicker2)
        Me.ProductGroup.Controls.Add(Me.StateErrorIcon2)
        Me.ProductGroup.Controls.Add(Me.StateLabel2)
        Me.ProductGroup.Controls.Add(Me.VendorCombo)
        Me.ProductGroup.Controls.Add(Me.StateCombo)
        Me.ProductGroup.Controls.Add(Me.NoteLabel)
        Me.ProductGroup.Controls.Add(Me.MobileTextBox2)
        Me.ProductGroup.Controls.Add(Me.ClientErrorIcon2)
        Me.ProductGroup.Controls.Add(Me.ClientNameRequiredLabel)
        Me.ProductGroup.Controls.Add(Me.ClientNameLabel2)
        Me.ProductGroup.Controls.Add(Me.ClientLabel2)
        Me.ProductGroup.Controls.Add(Me.TypeCombo)
        Me.ProductGroup.Controls.Add(Me.ReferenceLabel)
        Me.ProductGroup.Controls.Add(Me.DatePicker2)
        Me.ProductGroup.Controls.Add(Me.HeaderLabel)
        Me.ProductGroup.Controls.Add(Me.TypeLabel2)
        Me.ProductGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ProductGroup.Location = New System.Drawing.Point(12, 12)
        Me.ProductGroup.Name = "GroupBox7"
        Me.ProductGroup.Size = New System.Drawing.Size(1140, 98)
        Me.ProductGroup.TabIndex = 267
        Me.ProductGroup.TabStop = False
        Me.ProductGroup.Text = "Purchase order information"
        '
        'ValidTillLabel
        '
        Me.ValidTillLabel.AutoSize = True
        Me.ValidTillLabel.Location = New System.Drawing.Point(775, 32)
        Me.ValidTillLabel.Name = "Label29"
        Me.ValidTillLabel.Size = New System.Drawing.Size(50, 15)
        Me.ValidTillLabel.TabIndex = 168
        Me.ValidTillLabel.Text = "Valid Till"
        '
        'ValidTillPicker2
        '
        Me.ValidTillPicker2.CustomFormat = "dd-MMMM-yyyy"
        Me.ValidTillPicker2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.ValidTillPicker2.Location = New System.Drawing.Point(879, 29)
        Me.ValidTillPicker2.Name = "dtpvalidtill"
        Me.ValidTillPicker2.Size = New System.Drawing.Size(220, 23)
        Me.ValidTillPicker2.TabIndex = 2
        '
        'StateErrorIcon2
        '
        Me.StateErrorIcon2.Image = ImageResources.IconError24
        Me.StateErrorIcon2.Location = New System.Drawing.Point(1105, 62)
        Me.StateErrorIcon2.Name = "ErrorState"
        Me.StateErrorIcon2.Size = New System.Drawing.Size(24, 24)
        Me.StateErrorIcon2.TabIndex = 166
        Me.StateErrorIcon2.TabStop = False
        Me.StateErrorIcon2.Visible = False
        '
        'StateLabel2
        '
        Me.StateLabel2.AutoSize = True
        Me.StateLabel2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StateLabel2.ForeColor = System.Drawing.Color.Red
        Me.StateLabel2.Location = New System.Drawing.Point(861, 63)
        Me.StateLabel2.Name = "Label2"
        Me.StateLabel2.Size = New System.Drawing.Size(12, 15)
        Me.StateLabel2.TabIndex = 165
        Me.StateLabel2.Text = "*"
        '
        'VendorCombo
        '
        Me.VendorCombo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.VendorCombo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.VendorCombo.FormattingEnabled = True
        Me.VendorCombo.Location = New System.Drawing.Point(107, 63)
        Me.VendorCombo.MaxLength = 50
        Me.VendorCombo.Name = "cmbvendor"
        Me.VendorCombo.Size = New System.Drawing.Size(220, 23)
        Me.VendorCombo.TabIndex = 3
        '
        'StateCombo
        '
        Me.StateCombo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.StateCombo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.StateCombo.FormattingEnabled = True
        Me.StateCombo.Location = New System.Drawing.Point(879, 63)
        Me.StateCombo.MaxLength = 50
        Me.StateCombo.Name = "cmbstate"
        Me.StateCombo.Size = New System.Drawing.Size(220, 23)
        Me.StateCombo.TabIndex = 5
        '
        'NoteLabel
        '
        Me.NoteLabel.AutoSize = True
        Me.NoteLabel.Location = New System.Drawing.Point(777, 66)
        Me.NoteLabel.Name = "Label23"
        Me.NoteLabel.Size = New System.Drawing.Size(88, 15)
        Me.NoteLabel.TabIndex = 146
        Me.NoteLabel.Text = "Place of Supply"
        '
        'MobileTextBox2
        '
        Me.MobileTextBox2.Location = New System.Drawing.Point(497, 64)
        Me.MobileTextBox2.MaxLength = 10
        Me.MobileTextBox2.Name = "txtmobile"
        Me.MobileTextBox2.Size = New System.Drawing.Size(220, 23)
        Me.MobileTextBox2.TabIndex = 4
        '
        'ClientErrorIcon2
        '
        Me.ClientErrorIcon2.Image = ImageResources.IconError24
        Me.ClientErrorIcon2.Location = New System.Drawing.Point(333, 62)
        Me.ClientErrorIcon2.Name = "ErrorClient"
        Me.ClientErrorIcon2.Size = New System.Drawing.Size(24, 24)
        Me.ClientErrorIcon2.TabIndex = 156
        Me.ClientErrorIcon2.TabStop = False
        Me.ClientErrorIcon2.Visible = False
        '
        'ClientNameRequiredLabel
        '
        Me.ClientNameRequiredLabel.AutoSize = True
        Me.ClientNameRequiredLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ClientNameRequiredLabel.ForeColor = System.Drawing.Color.Red
        Me.ClientNameRequiredLabel.Location = New System.Drawing.Point(86, 64)
        Me.ClientNameRequiredLabel.Name = "lblclientnamemandatory"
        Me.ClientNameRequiredLabel.Size = New System.Drawing.Size(12, 15)
        Me.ClientNameRequiredLabel.TabIndex = 154
        Me.ClientNameRequiredLabel.Text = "*"
        '
        'ClientNameLabel2
        '
        Me.ClientNameLabel2.AutoSize = True
        Me.ClientNameLabel2.Location = New System.Drawing.Point(5, 67)
        Me.ClientNameLabel2.Name = "lblclientname"
        Me.ClientNameLabel2.Size = New System.Drawing.Size(85, 15)
        Me.ClientNameLabel2.TabIndex = 153
        Me.ClientNameLabel2.Text = "Supplier Name"
        '
        'ClientLabel2
        '
        Me.ClientLabel2.AutoSize = True
        Me.ClientLabel2.Location = New System.Drawing.Point(393, 32)
        Me.ClientLabel2.Name = "Label21"
        Me.ClientLabel2.Size = New System.Drawing.Size(31, 15)
        Me.ClientLabel2.TabIndex = 144
        Me.ClientLabel2.Text = "Date"
        '
        'TypeCombo
        '
        Me.TypeCombo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.TypeCombo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.TypeCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TypeCombo.FormattingEnabled = True
        Me.TypeCombo.Items.AddRange(New Object() {"Non GST", "GST", "Bill of Supply"})
        Me.TypeCombo.Location = New System.Drawing.Point(107, 29)
        Me.TypeCombo.Name = "cmbtype"
        Me.TypeCombo.Size = New System.Drawing.Size(220, 23)
        Me.TypeCombo.TabIndex = 0
        '
        'ReferenceLabel
        '
        Me.ReferenceLabel.AutoSize = True
        Me.ReferenceLabel.Location = New System.Drawing.Point(393, 68)
        Me.ReferenceLabel.Name = "Label25"
        Me.ReferenceLabel.Size = New System.Drawing.Size(71, 15)
        Me.ReferenceLabel.TabIndex = 30
        Me.ReferenceLabel.Text = "Contact No."
        '
        'DatePicker2
        '
        Me.DatePicker2.CustomFormat = "dd-MMMM-yyyy"
        Me.DatePicker2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DatePicker2.Location = New System.Drawing.Point(497, 29)
        Me.DatePicker2.Name = "dtpdate"
        Me.DatePicker2.Size = New System.Drawing.Size(220, 23)
        Me.DatePicker2.TabIndex = 1
        '
        'HeaderLabel
        '
        Me.HeaderLabel.AutoSize = True
        Me.HeaderLabel.Location = New System.Drawing.Point(6, 32)
        Me.HeaderLabel.Name = "Label1"
        Me.HeaderLabel.Size = New System.Drawing.Size(64, 15)
        Me.HeaderLabel.TabIndex = 10
        Me.HeaderLabel.Text = "Order Type"
        '
        'TypeLabel2
        '
        Me.TypeLabel2.AutoSize = True
        Me.TypeLabel2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TypeLabel2.ForeColor = System.Drawing.Color.Red
        Me.TypeLabel2.Location = New System.Drawing.Point(68, 29)
        Me.TypeLabel2.Name = "Label3"
        Me.TypeLabel2.Size = New System.Drawing.Size(12, 15)
        Me.TypeLabel2.TabIndex = 128
        Me.TypeLabel2.Text = "*"
        '
        'PurchasePriceTextBox2
        '
        Me.PurchasePriceTextBox2.Location = New System.Drawing.Point(653, 41)
        Me.PurchasePriceTextBox2.MaxLength = 10
        Me.PurchasePriceTextBox2.Name = "txtpurchaseprice"
        Me.PurchasePriceTextBox2.Size = New System.Drawing.Size(75, 23)
        Me.PurchasePriceTextBox2.TabIndex = 10
        Me.HintToolTip.SetToolTip(Me.PurchasePriceTextBox2, "Purchase price of the product excluding any taxes")
        '
        'SaveButton2
        '
        Me.SaveButton2.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.SaveButton2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SaveButton2.FlatAppearance.BorderSize = 0
        Me.SaveButton2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SaveButton2.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.SaveButton2.ForeColor = System.Drawing.Color.White
        Me.SaveButton2.Image = ImageResources.IconSave24
        Me.SaveButton2.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SaveButton2.Location = New System.Drawing.Point(1024, 0)
        Me.SaveButton2.Name = "btnsave"
        Me.SaveButton2.Size = New System.Drawing.Size(130, 35)
        Me.SaveButton2.TabIndex = 15
        Me.SaveButton2.Text = "     Save"
        Me.SaveButton2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SaveButton2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.HintToolTip.SetToolTip(Me.SaveButton2, "Ctrl + S")
        Me.SaveButton2.UseVisualStyleBackColor = False
        '
        'PrintButton2
        '
        Me.PrintButton2.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.PrintButton2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PrintButton2.FlatAppearance.BorderSize = 0
        Me.PrintButton2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PrintButton2.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.PrintButton2.ForeColor = System.Drawing.Color.White
        Me.PrintButton2.Image = ImageResources.IconPrintWhite20
        Me.PrintButton2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PrintButton2.Location = New System.Drawing.Point(881, 0)
        Me.PrintButton2.Name = "btnprint"
        Me.PrintButton2.Size = New System.Drawing.Size(130, 35)
        Me.PrintButton2.TabIndex = 14
        Me.PrintButton2.Text = "Save and Print"
        Me.PrintButton2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.HintToolTip.SetToolTip(Me.PrintButton2, "Ctrl + P")
        Me.PrintButton2.UseVisualStyleBackColor = False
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
        Me.HintToolTip.SetToolTip(Me.CalcButton, "Calculator")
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
        Me.HintToolTip.SetToolTip(Me.ReminderButton, "Reminder")
        Me.ReminderButton.UseVisualStyleBackColor = False
        '
        'AddButton2
        '
        Me.AddButton2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.AddButton2.FlatAppearance.BorderSize = 0
        Me.AddButton2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.AddButton2.Image = ImageResources.IconAddNew35
        Me.AddButton2.Location = New System.Drawing.Point(1099, 49)
        Me.AddButton2.Name = "btnadd"
        Me.AddButton2.Size = New System.Drawing.Size(35, 35)
        Me.AddButton2.TabIndex = 15
        Me.HintToolTip.SetToolTip(Me.AddButton2, "Ctrl +A")
        Me.AddButton2.UseVisualStyleBackColor = True
        '
        'RowContextMenu
        '
        Me.RowContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ModifyMenuItem, Me.DeleteMenuItem2})
        Me.RowContextMenu.Name = "ContextMenuStrip1"
        Me.RowContextMenu.Size = New System.Drawing.Size(148, 48)
        Me.RowContextMenu.Text = "Manage Subscription"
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
        'DeleteMenuItem2
        '
        Me.DeleteMenuItem2.BackColor = System.Drawing.Color.White
        Me.DeleteMenuItem2.ForeColor = System.Drawing.Color.Red
        Me.DeleteMenuItem2.Image = ImageResources.IconDelete24
        Me.DeleteMenuItem2.Name = "DeleteToolStripMenuItem"
        Me.DeleteMenuItem2.ShortcutKeyDisplayString = ""
        Me.DeleteMenuItem2.Size = New System.Drawing.Size(147, 22)
        Me.DeleteMenuItem2.Text = "Remove"
        '
        'ItemGroup
        '
        Me.ItemGroup.Controls.Add(Me.UomErrorIcon)
        Me.ItemGroup.Controls.Add(Me.UomCaptionLabel)
        Me.ItemGroup.Controls.Add(Me.TransactionsGrid)
        Me.ItemGroup.Controls.Add(Me.LowStockLink)
        Me.ItemGroup.Controls.Add(Me.AmountLabel)
        Me.ItemGroup.Controls.Add(Me.ItemsList)
        Me.ItemGroup.Controls.Add(Me.DescriptionLabel2)
        Me.ItemGroup.Controls.Add(Me.ProductDescriptionBox)
        Me.ItemGroup.Controls.Add(Me.AddItemLink)
        Me.ItemGroup.Controls.Add(Me.ItemTaxCombo)
        Me.ItemGroup.Controls.Add(Me.ItemLabel3)
        Me.ItemGroup.Controls.Add(Me.ItemBox)
        Me.ItemGroup.Controls.Add(Me.BarcodeLabel2)
        Me.ItemGroup.Controls.Add(Me.AmountErrorIcon2)
        Me.ItemGroup.Controls.Add(Me.CessCombo)
        Me.ItemGroup.Controls.Add(Me.CessLabel)
        Me.ItemGroup.Controls.Add(Me.DiscountLabel2)
        Me.ItemGroup.Controls.Add(Me.ProductDiscountBox)
        Me.ItemGroup.Controls.Add(Me.ProductDiscountLabel)
        Me.ItemGroup.Controls.Add(Me.CodeTextBox2)
        Me.ItemGroup.Controls.Add(Me.TaggingTextLabel2)
        Me.ItemGroup.Controls.Add(Me.CodeRadio)
        Me.ItemGroup.Controls.Add(Me.TaggingRadio)
        Me.ItemGroup.Controls.Add(Me.UnitCombo)
        Me.ItemGroup.Controls.Add(Me.SecondSignLabel)
        Me.ItemGroup.Controls.Add(Me.FirstSignLabel)
        Me.ItemGroup.Controls.Add(Me.UnitLabel)
        Me.ItemGroup.Controls.Add(Me.QuantityLabel2)
        Me.ItemGroup.Controls.Add(Me.PurchasePriceErrorIcon2)
        Me.ItemGroup.Controls.Add(Me.QuantityErrorIcon2)
        Me.ItemGroup.Controls.Add(Me.ProductErrorIcon2)
        Me.ItemGroup.Controls.Add(Me.PriceLabel)
        Me.ItemGroup.Controls.Add(Me.ProductLabel)
        Me.ItemGroup.Controls.Add(Me.AddButton2)
        Me.ItemGroup.Controls.Add(Me.TotalLabel)
        Me.ItemGroup.Controls.Add(Me.ItemsGrid2)
        Me.ItemGroup.Controls.Add(Me.TotalPriceTextBox2)
        Me.ItemGroup.Controls.Add(Me.PurchasePriceLabel2)
        Me.ItemGroup.Controls.Add(Me.PurchasePriceTextBox2)
        Me.ItemGroup.Controls.Add(Me.ShippingLabel)
        Me.ItemGroup.Controls.Add(Me.QtyLabel)
        Me.ItemGroup.Controls.Add(Me.QuantityTextBox2)
        Me.ItemGroup.Controls.Add(Me.ItemLabel2)
        Me.ItemGroup.Controls.Add(Me.ProductCombo)
        Me.ItemGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ItemGroup.Location = New System.Drawing.Point(12, 116)
        Me.ItemGroup.Name = "GroupBox1"
        Me.ItemGroup.Size = New System.Drawing.Size(1140, 310)
        Me.ItemGroup.TabIndex = 268
        Me.ItemGroup.TabStop = False
        Me.ItemGroup.Text = "Particulars"
        '
        'UomErrorIcon
        '
        Me.UomErrorIcon.Image = ImageResources.IconError16
        Me.UomErrorIcon.Location = New System.Drawing.Point(517, 22)
        Me.UomErrorIcon.Name = "ErrorUoM"
        Me.UomErrorIcon.Size = New System.Drawing.Size(16, 16)
        Me.UomErrorIcon.TabIndex = 309
        Me.UomErrorIcon.TabStop = False
        Me.UomErrorIcon.Visible = False
        '
        'UomCaptionLabel
        '
        Me.UomCaptionLabel.AutoSize = True
        Me.UomCaptionLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UomCaptionLabel.ForeColor = System.Drawing.Color.Red
        Me.UomCaptionLabel.Location = New System.Drawing.Point(482, 20)
        Me.UomCaptionLabel.Name = "Label40"
        Me.UomCaptionLabel.Size = New System.Drawing.Size(12, 15)
        Me.UomCaptionLabel.TabIndex = 308
        Me.UomCaptionLabel.Text = "*"
        '
        'TransactionsGrid
        '
        Me.TransactionsGrid.AllowUserToAddRows = False
        Me.TransactionsGrid.AllowUserToDeleteRows = False
        Me.TransactionsGrid.AllowUserToResizeColumns = False
        Me.TransactionsGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle40.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TransactionsGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle40
        Me.TransactionsGrid.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TransactionsGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TransactionsGrid.CausesValidation = False
        Me.TransactionsGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle41.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle41.BackColor = System.Drawing.Color.Silver
        DataGridViewCellStyle41.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle41.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle41.Padding = New System.Windows.Forms.Padding(0, 2, 0, 2)
        DataGridViewCellStyle41.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle41.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle41.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.TransactionsGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle41
        Me.TransactionsGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.TransactionsGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.PurchaseDateColumn, Me.ColumnThree, Me.ColumnFour, Me.ColumnSix})
        DataGridViewCellStyle42.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle42.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle42.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle42.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle42.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle42.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle42.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.TransactionsGrid.DefaultCellStyle = DataGridViewCellStyle42
        Me.TransactionsGrid.Enabled = False
        Me.TransactionsGrid.EnableHeadersVisualStyles = False
        Me.TransactionsGrid.Location = New System.Drawing.Point(624, 65)
        Me.TransactionsGrid.MultiSelect = False
        Me.TransactionsGrid.Name = "DataGridViewTransactions"
        Me.TransactionsGrid.ReadOnly = True
        Me.TransactionsGrid.RowHeadersVisible = False
        Me.TransactionsGrid.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.TransactionsGrid.ShowCellErrors = False
        Me.TransactionsGrid.ShowCellToolTips = False
        Me.TransactionsGrid.ShowEditingIcon = False
        Me.TransactionsGrid.ShowRowErrors = False
        Me.TransactionsGrid.Size = New System.Drawing.Size(393, 23)
        Me.TransactionsGrid.TabIndex = 169
        Me.TransactionsGrid.TabStop = False
        Me.TransactionsGrid.Visible = False
        '
        'PurchaseDateColumn
        '
        Me.PurchaseDateColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.PurchaseDateColumn.DataPropertyName = "PurchaseDate"
        DataGridViewCellStyle43.Format = "dd-MMM-yy"
        Me.PurchaseDateColumn.DefaultCellStyle = DataGridViewCellStyle43
        Me.PurchaseDateColumn.HeaderText = "Date"
        Me.PurchaseDateColumn.Name = "PurchaseDate"
        Me.PurchaseDateColumn.ReadOnly = True
        Me.PurchaseDateColumn.Width = 65
        '
        'ColumnThree
        '
        Me.ColumnThree.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ColumnThree.DataPropertyName = "CompanyName"
        DataGridViewCellStyle44.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle44.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColumnThree.DefaultCellStyle = DataGridViewCellStyle44
        Me.ColumnThree.FillWeight = 97.46193!
        Me.ColumnThree.HeaderText = "Supplier"
        Me.ColumnThree.Name = "DataGridViewTextBoxColumn3"
        Me.ColumnThree.ReadOnly = True
        Me.ColumnThree.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColumnThree.Width = 192
        '
        'ColumnFour
        '
        Me.ColumnFour.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ColumnFour.DataPropertyName = "Qty"
        DataGridViewCellStyle45.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColumnFour.DefaultCellStyle = DataGridViewCellStyle45
        Me.ColumnFour.HeaderText = "Qty."
        Me.ColumnFour.Name = "DataGridViewTextBoxColumn4"
        Me.ColumnFour.ReadOnly = True
        Me.ColumnFour.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColumnFour.Width = 55
        '
        'ColumnSix
        '
        Me.ColumnSix.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ColumnSix.DataPropertyName = "PurchasePrice"
        DataGridViewCellStyle46.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle46.NullValue = Nothing
        Me.ColumnSix.DefaultCellStyle = DataGridViewCellStyle46
        Me.ColumnSix.HeaderText = "Price"
        Me.ColumnSix.Name = "DataGridViewTextBoxColumn6"
        Me.ColumnSix.ReadOnly = True
        Me.ColumnSix.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColumnSix.Width = 80
        '
        'LowStockLink
        '
        Me.LowStockLink.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.LowStockLink.Location = New System.Drawing.Point(286, 20)
        Me.LowStockLink.Name = "LinkLowStockItems"
        Me.LowStockLink.Size = New System.Drawing.Size(97, 20)
        Me.LowStockLink.TabIndex = 280
        Me.LowStockLink.TabStop = True
        Me.LowStockLink.Text = "Low Stock Items"
        Me.LowStockLink.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'AmountLabel
        '
        Me.AmountLabel.AutoSize = True
        Me.AmountLabel.Location = New System.Drawing.Point(620, 23)
        Me.AmountLabel.Name = "Label4"
        Me.AmountLabel.Size = New System.Drawing.Size(84, 15)
        Me.AmountLabel.TabIndex = 279
        Me.AmountLabel.Text = "Purchase Price"
        '
        'ItemsList
        '
        Me.ItemsList.CausesValidation = False
        Me.ItemsList.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ItemsList.ItemHeight = 15
        Me.ItemsList.Location = New System.Drawing.Point(178, 65)
        Me.ItemsList.Name = "listitems"
        Me.ItemsList.Size = New System.Drawing.Size(269, 244)
        Me.ItemsList.TabIndex = 273
        Me.ItemsList.TabStop = False
        Me.ItemsList.UseTabStops = False
        Me.ItemsList.Visible = False
        '
        'DescriptionLabel2
        '
        Me.DescriptionLabel2.AutoSize = True
        Me.DescriptionLabel2.BackColor = System.Drawing.Color.White
        Me.DescriptionLabel2.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.DescriptionLabel2.ForeColor = System.Drawing.Color.Gray
        Me.DescriptionLabel2.Location = New System.Drawing.Point(181, 72)
        Me.DescriptionLabel2.Name = "lbldescription"
        Me.DescriptionLabel2.Size = New System.Drawing.Size(91, 13)
        Me.DescriptionLabel2.TabIndex = 278
        Me.DescriptionLabel2.Text = "Item Description"
        '
        'ProductDescriptionBox
        '
        Me.ProductDescriptionBox.AcceptsReturn = True
        Me.ProductDescriptionBox.Location = New System.Drawing.Point(178, 69)
        Me.ProductDescriptionBox.MaxLength = 1000
        Me.ProductDescriptionBox.Multiline = True
        Me.ProductDescriptionBox.Name = "txtproddesc"
        Me.ProductDescriptionBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.ProductDescriptionBox.Size = New System.Drawing.Size(913, 36)
        Me.ProductDescriptionBox.TabIndex = 14
        '
        'AddItemLink
        '
        Me.AddItemLink.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.AddItemLink.Location = New System.Drawing.Point(389, 20)
        Me.AddItemLink.Name = "LinkItemAdd"
        Me.AddItemLink.Size = New System.Drawing.Size(58, 20)
        Me.AddItemLink.TabIndex = 276
        Me.AddItemLink.TabStop = True
        Me.AddItemLink.Text = "Add Item"
        Me.AddItemLink.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ItemTaxCombo
        '
        Me.ItemTaxCombo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ItemTaxCombo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ItemTaxCombo.FormattingEnabled = True
        Me.ItemTaxCombo.Location = New System.Drawing.Point(820, 41)
        Me.ItemTaxCombo.MaxLength = 10
        Me.ItemTaxCombo.Name = "cmbitemtax"
        Me.ItemTaxCombo.Size = New System.Drawing.Size(75, 23)
        Me.ItemTaxCombo.TabIndex = 12
        '
        'ItemLabel3
        '
        Me.ItemLabel3.AutoSize = True
        Me.ItemLabel3.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.ItemLabel3.Location = New System.Drawing.Point(817, 23)
        Me.ItemLabel3.Name = "Label31"
        Me.ItemLabel3.Size = New System.Drawing.Size(41, 13)
        Me.ItemLabel3.TabIndex = 275
        Me.ItemLabel3.Text = "Tax (%)"
        '
        'ItemBox
        '
        Me.ItemBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ItemBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.ItemBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ItemBox.Location = New System.Drawing.Point(178, 41)
        Me.ItemBox.MaxLength = 50
        Me.ItemBox.Name = "txtitem"
        Me.ItemBox.Size = New System.Drawing.Size(269, 23)
        Me.ItemBox.TabIndex = 7
        '
        'BarcodeLabel2
        '
        Me.BarcodeLabel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.BarcodeLabel2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BarcodeLabel2.ForeColor = System.Drawing.Color.White
        Me.BarcodeLabel2.Location = New System.Drawing.Point(7, 41)
        Me.BarcodeLabel2.Name = "lblbarcode"
        Me.BarcodeLabel2.Size = New System.Drawing.Size(30, 23)
        Me.BarcodeLabel2.TabIndex = 211
        Me.BarcodeLabel2.Text = "lllllll"
        Me.BarcodeLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'AmountErrorIcon2
        '
        Me.AmountErrorIcon2.Image = ImageResources.IconError16
        Me.AmountErrorIcon2.Location = New System.Drawing.Point(1075, 22)
        Me.AmountErrorIcon2.Name = "ErrorAmount"
        Me.AmountErrorIcon2.Size = New System.Drawing.Size(16, 16)
        Me.AmountErrorIcon2.TabIndex = 210
        Me.AmountErrorIcon2.TabStop = False
        Me.AmountErrorIcon2.Visible = False
        '
        'CessCombo
        '
        Me.CessCombo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.CessCombo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CessCombo.FormattingEnabled = True
        Me.CessCombo.Location = New System.Drawing.Point(901, 41)
        Me.CessCombo.MaxLength = 10
        Me.CessCombo.Name = "cmbcess"
        Me.CessCombo.Size = New System.Drawing.Size(75, 23)
        Me.CessCombo.TabIndex = 13
        '
        'CessLabel
        '
        Me.CessLabel.AutoSize = True
        Me.CessLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.CessLabel.Location = New System.Drawing.Point(898, 23)
        Me.CessLabel.Name = "Label38"
        Me.CessLabel.Size = New System.Drawing.Size(48, 13)
        Me.CessLabel.TabIndex = 208
        Me.CessLabel.Text = "Cess (%)"
        '
        'DiscountLabel2
        '
        Me.DiscountLabel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.DiscountLabel2.ForeColor = System.Drawing.Color.White
        Me.DiscountLabel2.Location = New System.Drawing.Point(784, 41)
        Me.DiscountLabel2.Name = "Label35"
        Me.DiscountLabel2.Size = New System.Drawing.Size(30, 23)
        Me.DiscountLabel2.TabIndex = 207
        Me.DiscountLabel2.Text = "%"
        Me.DiscountLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ProductDiscountBox
        '
        Me.ProductDiscountBox.Location = New System.Drawing.Point(739, 41)
        Me.ProductDiscountBox.MaxLength = 5
        Me.ProductDiscountBox.Name = "txtproddisc"
        Me.ProductDiscountBox.Size = New System.Drawing.Size(49, 23)
        Me.ProductDiscountBox.TabIndex = 11
        '
        'ProductDiscountLabel
        '
        Me.ProductDiscountLabel.AutoSize = True
        Me.ProductDiscountLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.ProductDiscountLabel.Location = New System.Drawing.Point(736, 23)
        Me.ProductDiscountLabel.Name = "Label36"
        Me.ProductDiscountLabel.Size = New System.Drawing.Size(53, 13)
        Me.ProductDiscountLabel.TabIndex = 206
        Me.ProductDiscountLabel.Text = "Discount"
        '
        'CodeTextBox2
        '
        Me.CodeTextBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CodeTextBox2.Location = New System.Drawing.Point(36, 41)
        Me.CodeTextBox2.MaxLength = 20
        Me.CodeTextBox2.Name = "txtcode"
        Me.CodeTextBox2.Size = New System.Drawing.Size(119, 23)
        Me.CodeTextBox2.TabIndex = 6
        '
        'TaggingTextLabel2
        '
        Me.TaggingTextLabel2.AutoSize = True
        Me.TaggingTextLabel2.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.TaggingTextLabel2.Location = New System.Drawing.Point(5, 25)
        Me.TaggingTextLabel2.Name = "lbltaggingtext"
        Me.TaggingTextLabel2.Size = New System.Drawing.Size(135, 13)
        Me.TaggingTextLabel2.TabIndex = 188
        Me.TaggingTextLabel2.Text = "Barcode / Serial No. / Tag"
        '
        'CodeRadio
        '
        Me.CodeRadio.AutoSize = True
        Me.CodeRadio.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.CodeRadio.Location = New System.Drawing.Point(81, 71)
        Me.CodeRadio.Name = "rbcode"
        Me.CodeRadio.Size = New System.Drawing.Size(77, 17)
        Me.CodeRadio.TabIndex = 5
        Me.CodeRadio.Text = "Item Code"
        Me.CodeRadio.UseVisualStyleBackColor = True
        '
        'TaggingRadio
        '
        Me.TaggingRadio.AutoSize = True
        Me.TaggingRadio.Checked = True
        Me.TaggingRadio.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.TaggingRadio.Location = New System.Drawing.Point(8, 71)
        Me.TaggingRadio.Name = "rbtagging"
        Me.TaggingRadio.Size = New System.Drawing.Size(68, 17)
        Me.TaggingRadio.TabIndex = 4
        Me.TaggingRadio.TabStop = True
        Me.TaggingRadio.Text = "Item Tag"
        Me.TaggingRadio.UseVisualStyleBackColor = True
        '
        'UnitCombo
        '
        Me.UnitCombo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.UnitCombo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.UnitCombo.FormattingEnabled = True
        Me.UnitCombo.Location = New System.Drawing.Point(458, 41)
        Me.UnitCombo.MaxLength = 10
        Me.UnitCombo.Name = "cmbuom"
        Me.UnitCombo.Size = New System.Drawing.Size(75, 23)
        Me.UnitCombo.TabIndex = 8
        '
        'SecondSignLabel
        '
        Me.SecondSignLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.SecondSignLabel.ForeColor = System.Drawing.Color.White
        Me.SecondSignLabel.Location = New System.Drawing.Point(987, 41)
        Me.SecondSignLabel.Name = "lblsign2"
        Me.SecondSignLabel.Size = New System.Drawing.Size(30, 23)
        Me.SecondSignLabel.TabIndex = 184
        Me.SecondSignLabel.Text = "Rs."
        Me.SecondSignLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'FirstSignLabel
        '
        Me.FirstSignLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.FirstSignLabel.ForeColor = System.Drawing.Color.White
        Me.FirstSignLabel.Location = New System.Drawing.Point(624, 41)
        Me.FirstSignLabel.Name = "lblsign1"
        Me.FirstSignLabel.Size = New System.Drawing.Size(30, 23)
        Me.FirstSignLabel.TabIndex = 183
        Me.FirstSignLabel.Text = "Rs."
        Me.FirstSignLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'UnitLabel
        '
        Me.UnitLabel.AutoSize = True
        Me.UnitLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UnitLabel.ForeColor = System.Drawing.Color.Red
        Me.UnitLabel.Location = New System.Drawing.Point(1029, 20)
        Me.UnitLabel.Name = "Label19"
        Me.UnitLabel.Size = New System.Drawing.Size(12, 15)
        Me.UnitLabel.TabIndex = 144
        Me.UnitLabel.Text = "*"
        '
        'QuantityLabel2
        '
        Me.QuantityLabel2.AutoSize = True
        Me.QuantityLabel2.Location = New System.Drawing.Point(535, 23)
        Me.QuantityLabel2.Name = "Label16"
        Me.QuantityLabel2.Size = New System.Drawing.Size(53, 15)
        Me.QuantityLabel2.TabIndex = 139
        Me.QuantityLabel2.Text = "Quantity"
        '
        'PurchasePriceErrorIcon2
        '
        Me.PurchasePriceErrorIcon2.Image = ImageResources.IconError16
        Me.PurchasePriceErrorIcon2.Location = New System.Drawing.Point(712, 22)
        Me.PurchasePriceErrorIcon2.Name = "ErrorPurchasePrice"
        Me.PurchasePriceErrorIcon2.Size = New System.Drawing.Size(16, 16)
        Me.PurchasePriceErrorIcon2.TabIndex = 136
        Me.PurchasePriceErrorIcon2.TabStop = False
        Me.PurchasePriceErrorIcon2.Visible = False
        '
        'QuantityErrorIcon2
        '
        Me.QuantityErrorIcon2.Image = ImageResources.IconError16
        Me.QuantityErrorIcon2.Location = New System.Drawing.Point(597, 22)
        Me.QuantityErrorIcon2.Name = "ErrorQuantity"
        Me.QuantityErrorIcon2.Size = New System.Drawing.Size(16, 16)
        Me.QuantityErrorIcon2.TabIndex = 135
        Me.QuantityErrorIcon2.TabStop = False
        Me.QuantityErrorIcon2.Visible = False
        '
        'ProductErrorIcon2
        '
        Me.ProductErrorIcon2.Image = ImageResources.IconError16
        Me.ProductErrorIcon2.Location = New System.Drawing.Point(259, 22)
        Me.ProductErrorIcon2.Name = "ErrorProduct"
        Me.ProductErrorIcon2.Size = New System.Drawing.Size(16, 16)
        Me.ProductErrorIcon2.TabIndex = 134
        Me.ProductErrorIcon2.TabStop = False
        Me.ProductErrorIcon2.Visible = False
        '
        'PriceLabel
        '
        Me.PriceLabel.AutoSize = True
        Me.PriceLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PriceLabel.ForeColor = System.Drawing.Color.Red
        Me.PriceLabel.Location = New System.Drawing.Point(701, 20)
        Me.PriceLabel.Name = "Label12"
        Me.PriceLabel.Size = New System.Drawing.Size(12, 15)
        Me.PriceLabel.TabIndex = 133
        Me.PriceLabel.Text = "*"
        '
        'ProductLabel
        '
        Me.ProductLabel.AutoSize = True
        Me.ProductLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProductLabel.ForeColor = System.Drawing.Color.Red
        Me.ProductLabel.Location = New System.Drawing.Point(238, 20)
        Me.ProductLabel.Name = "Label10"
        Me.ProductLabel.Size = New System.Drawing.Size(12, 15)
        Me.ProductLabel.TabIndex = 131
        Me.ProductLabel.Text = "*"
        '
        'TotalLabel
        '
        Me.TotalLabel.AutoSize = True
        Me.TotalLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TotalLabel.ForeColor = System.Drawing.Color.Red
        Me.TotalLabel.Location = New System.Drawing.Point(585, 20)
        Me.TotalLabel.Name = "Label11"
        Me.TotalLabel.Size = New System.Drawing.Size(12, 15)
        Me.TotalLabel.TabIndex = 132
        Me.TotalLabel.Text = "*"
        '
        'ItemsGrid2
        '
        Me.ItemsGrid2.AllowUserToAddRows = False
        Me.ItemsGrid2.AllowUserToDeleteRows = False
        Me.ItemsGrid2.AllowUserToResizeColumns = False
        Me.ItemsGrid2.AllowUserToResizeRows = False
        DataGridViewCellStyle47.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.ItemsGrid2.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle47
        Me.ItemsGrid2.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.ItemsGrid2.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.ItemsGrid2.BackgroundColor = System.Drawing.SystemColors.Info
        Me.ItemsGrid2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ItemsGrid2.CausesValidation = False
        Me.ItemsGrid2.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle48.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle48.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle48.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle48.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle48.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle48.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle48.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle48.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ItemsGrid2.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle48
        Me.ItemsGrid2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ItemsGrid2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SerialNoColumn2, Me.SessionColumn2, Me.QuantityColumn2, Me.UomColumn2, Me.PurchasePriceColumn2, Me.DiscountColumn2, Me.GstRateColumn, Me.CessColumn, Me.TotalPriceColumn})
        DataGridViewCellStyle49.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle49.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle49.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle49.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle49.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle49.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle49.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ItemsGrid2.DefaultCellStyle = DataGridViewCellStyle49
        Me.ItemsGrid2.EnableHeadersVisualStyles = False
        Me.ItemsGrid2.Location = New System.Drawing.Point(6, 115)
        Me.ItemsGrid2.MultiSelect = False
        Me.ItemsGrid2.Name = "DataGridView1"
        Me.ItemsGrid2.ReadOnly = True
        Me.ItemsGrid2.RowHeadersVisible = False
        Me.ItemsGrid2.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.ItemsGrid2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.ItemsGrid2.ShowCellErrors = False
        Me.ItemsGrid2.ShowCellToolTips = False
        Me.ItemsGrid2.ShowEditingIcon = False
        Me.ItemsGrid2.ShowRowErrors = False
        Me.ItemsGrid2.Size = New System.Drawing.Size(1128, 190)
        Me.ItemsGrid2.TabIndex = 13
        Me.ItemsGrid2.TabStop = False
        '
        'SerialNoColumn2
        '
        Me.SerialNoColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SerialNoColumn2.DataPropertyName = "Id"
        Me.SerialNoColumn2.FillWeight = 2.538071!
        Me.SerialNoColumn2.HeaderText = "S. No."
        Me.SerialNoColumn2.Name = "SerialNo"
        Me.SerialNoColumn2.ReadOnly = True
        Me.SerialNoColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.SerialNoColumn2.Width = 75
        '
        'SessionColumn2
        '
        Me.SessionColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SessionColumn2.DataPropertyName = "ItemNameDescription"
        DataGridViewCellStyle50.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle50.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle50.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.SessionColumn2.DefaultCellStyle = DataGridViewCellStyle50
        Me.SessionColumn2.FillWeight = 97.46193!
        Me.SessionColumn2.HeaderText = "Item Name"
        Me.SessionColumn2.Name = "Session"
        Me.SessionColumn2.ReadOnly = True
        Me.SessionColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.SessionColumn2.Width = 332
        '
        'QuantityColumn2
        '
        Me.QuantityColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.QuantityColumn2.DataPropertyName = "Qty"
        Me.QuantityColumn2.HeaderText = "Quantity"
        Me.QuantityColumn2.Name = "Quantity"
        Me.QuantityColumn2.ReadOnly = True
        Me.QuantityColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'UomColumn2
        '
        Me.UomColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.UomColumn2.DataPropertyName = "UoM"
        Me.UomColumn2.HeaderText = "Unit"
        Me.UomColumn2.Name = "UoM"
        Me.UomColumn2.ReadOnly = True
        Me.UomColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.UomColumn2.Width = 75
        '
        'PurchasePriceColumn2
        '
        Me.PurchasePriceColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.PurchasePriceColumn2.DataPropertyName = "PurchasePrice"
        DataGridViewCellStyle51.NullValue = Nothing
        Me.PurchasePriceColumn2.DefaultCellStyle = DataGridViewCellStyle51
        Me.PurchasePriceColumn2.HeaderText = "Price/Unit"
        Me.PurchasePriceColumn2.Name = "PurchasePrice"
        Me.PurchasePriceColumn2.ReadOnly = True
        Me.PurchasePriceColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.PurchasePriceColumn2.Width = 160
        '
        'DiscountColumn2
        '
        Me.DiscountColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DiscountColumn2.DataPropertyName = "DiscountPercent"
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
        DataGridViewCellStyle52.Format = "c"
        Me.TotalPriceColumn.DefaultCellStyle = DataGridViewCellStyle52
        Me.TotalPriceColumn.HeaderText = "Amount"
        Me.TotalPriceColumn.Name = "TotalPrice"
        Me.TotalPriceColumn.ReadOnly = True
        Me.TotalPriceColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.TotalPriceColumn.Width = 160
        '
        'TotalPriceTextBox2
        '
        Me.TotalPriceTextBox2.Location = New System.Drawing.Point(1016, 41)
        Me.TotalPriceTextBox2.MaxLength = 10
        Me.TotalPriceTextBox2.Name = "txttotalprice"
        Me.TotalPriceTextBox2.ReadOnly = True
        Me.TotalPriceTextBox2.Size = New System.Drawing.Size(75, 23)
        Me.TotalPriceTextBox2.TabIndex = 13
        Me.TotalPriceTextBox2.TabStop = False
        '
        'PurchasePriceLabel2
        '
        Me.PurchasePriceLabel2.AutoSize = True
        Me.PurchasePriceLabel2.Location = New System.Drawing.Point(982, 23)
        Me.PurchasePriceLabel2.Name = "Label9"
        Me.PurchasePriceLabel2.Size = New System.Drawing.Size(51, 15)
        Me.PurchasePriceLabel2.TabIndex = 49
        Me.PurchasePriceLabel2.Text = "Amount"
        '
        'ShippingLabel
        '
        Me.ShippingLabel.AutoSize = True
        Me.ShippingLabel.Location = New System.Drawing.Point(620, 38)
        Me.ShippingLabel.Name = "Label8"
        Me.ShippingLabel.Size = New System.Drawing.Size(84, 15)
        Me.ShippingLabel.TabIndex = 47
        Me.ShippingLabel.Text = "Purchase Price"
        '
        'QtyLabel
        '
        Me.QtyLabel.AutoSize = True
        Me.QtyLabel.Location = New System.Drawing.Point(175, 23)
        Me.QtyLabel.Name = "Label7"
        Me.QtyLabel.Size = New System.Drawing.Size(66, 15)
        Me.QtyLabel.TabIndex = 10
        Me.QtyLabel.Text = "Item Name"
        '
        'QuantityTextBox2
        '
        Me.QuantityTextBox2.Location = New System.Drawing.Point(538, 41)
        Me.QuantityTextBox2.MaxLength = 10
        Me.QuantityTextBox2.Name = "txtqty"
        Me.QuantityTextBox2.Size = New System.Drawing.Size(75, 23)
        Me.QuantityTextBox2.TabIndex = 9
        '
        'ItemLabel2
        '
        Me.ItemLabel2.AutoSize = True
        Me.ItemLabel2.Location = New System.Drawing.Point(455, 23)
        Me.ItemLabel2.Name = "Label6"
        Me.ItemLabel2.Size = New System.Drawing.Size(29, 15)
        Me.ItemLabel2.TabIndex = 12
        Me.ItemLabel2.Text = "Unit"
        '
        'ProductCombo
        '
        Me.ProductCombo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ProductCombo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ProductCombo.FormattingEnabled = True
        Me.ProductCombo.Location = New System.Drawing.Point(1105, 88)
        Me.ProductCombo.MaxLength = 50
        Me.ProductCombo.Name = "cmbproductname"
        Me.ProductCombo.Size = New System.Drawing.Size(18, 23)
        Me.ProductCombo.TabIndex = 7
        Me.ProductCombo.TabStop = False
        Me.ProductCombo.Visible = False
        '
        'ReferenceTextBox
        '
        Me.ReferenceTextBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ReferenceTextBox.Location = New System.Drawing.Point(232, 448)
        Me.ReferenceTextBox.MaxLength = 20
        Me.ReferenceTextBox.Name = "txtref"
        Me.ReferenceTextBox.Size = New System.Drawing.Size(80, 23)
        Me.ReferenceTextBox.TabIndex = 271
        Me.ReferenceTextBox.Visible = False
        '
        'ShippingAmountTextBox2
        '
        Me.ShippingAmountTextBox2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ShippingAmountTextBox2.Location = New System.Drawing.Point(145, 493)
        Me.ShippingAmountTextBox2.MaxLength = 10
        Me.ShippingAmountTextBox2.Name = "txtshippingamt"
        Me.ShippingAmountTextBox2.Size = New System.Drawing.Size(50, 23)
        Me.ShippingAmountTextBox2.TabIndex = 273
        '
        'ShippingCurrencyLabel2
        '
        Me.ShippingCurrencyLabel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.ShippingCurrencyLabel2.ForeColor = System.Drawing.Color.White
        Me.ShippingCurrencyLabel2.Location = New System.Drawing.Point(116, 493)
        Me.ShippingCurrencyLabel2.Name = "lblshippingcurr"
        Me.ShippingCurrencyLabel2.Size = New System.Drawing.Size(30, 23)
        Me.ShippingCurrencyLabel2.TabIndex = 277
        Me.ShippingCurrencyLabel2.Text = "Rs."
        Me.ShippingCurrencyLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ReferenceCombo
        '
        Me.ReferenceCombo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ReferenceCombo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ReferenceCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ReferenceCombo.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ReferenceCombo.FormattingEnabled = True
        Me.ReferenceCombo.Items.AddRange(New Object() {"Enquiry No.", "Reference No.", "Quotation No."})
        Me.ReferenceCombo.Location = New System.Drawing.Point(116, 448)
        Me.ReferenceCombo.MaxLength = 50
        Me.ReferenceCombo.Name = "cmbref"
        Me.ReferenceCombo.Size = New System.Drawing.Size(80, 23)
        Me.ReferenceCombo.TabIndex = 270
        Me.ReferenceCombo.Visible = False
        '
        'ReferenceCheck
        '
        Me.ReferenceCheck.AutoSize = True
        Me.ReferenceCheck.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ReferenceCheck.Location = New System.Drawing.Point(12, 450)
        Me.ReferenceCheck.Name = "chkref"
        Me.ReferenceCheck.Size = New System.Drawing.Size(100, 19)
        Me.ReferenceCheck.TabIndex = 269
        Me.ReferenceCheck.Text = "Add reference"
        Me.ReferenceCheck.UseVisualStyleBackColor = True
        '
        'ShippingCheck
        '
        Me.ShippingCheck.AutoSize = True
        Me.ShippingCheck.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ShippingCheck.Location = New System.Drawing.Point(12, 495)
        Me.ShippingCheck.Name = "chkshipping"
        Me.ShippingCheck.Size = New System.Drawing.Size(97, 19)
        Me.ShippingCheck.TabIndex = 272
        Me.ShippingCheck.Text = "Add shipping"
        Me.ShippingCheck.UseVisualStyleBackColor = True
        '
        'ItemsGrid3
        '
        Me.ItemsGrid3.AllowUserToAddRows = False
        Me.ItemsGrid3.AllowUserToDeleteRows = False
        Me.ItemsGrid3.AllowUserToResizeColumns = False
        Me.ItemsGrid3.AllowUserToResizeRows = False
        DataGridViewCellStyle53.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ItemsGrid3.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle53
        Me.ItemsGrid3.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.ItemsGrid3.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.ItemsGrid3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ItemsGrid3.CausesValidation = False
        Me.ItemsGrid3.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.ItemsGrid3.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle54.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle54.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle54.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle54.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle54.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle54.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle54.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle54.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ItemsGrid3.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle54
        Me.ItemsGrid3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ItemsGrid3.ColumnHeadersVisible = False
        Me.ItemsGrid3.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.RowColumnOne, Me.AmountColumn})
        DataGridViewCellStyle55.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle55.BackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle55.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle55.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle55.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle55.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle55.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ItemsGrid3.DefaultCellStyle = DataGridViewCellStyle55
        Me.ItemsGrid3.EnableHeadersVisualStyles = False
        Me.ItemsGrid3.Location = New System.Drawing.Point(3, 3)
        Me.ItemsGrid3.MultiSelect = False
        Me.ItemsGrid3.Name = "DataGridView2"
        Me.ItemsGrid3.ReadOnly = True
        Me.ItemsGrid3.RowHeadersVisible = False
        Me.ItemsGrid3.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.ItemsGrid3.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.ItemsGrid3.ShowCellErrors = False
        Me.ItemsGrid3.ShowCellToolTips = False
        Me.ItemsGrid3.ShowEditingIcon = False
        Me.ItemsGrid3.ShowRowErrors = False
        Me.ItemsGrid3.Size = New System.Drawing.Size(274, 168)
        Me.ItemsGrid3.TabIndex = 185
        Me.ItemsGrid3.TabStop = False
        '
        'RowColumnOne
        '
        Me.RowColumnOne.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.RowColumnOne.DataPropertyName = "Text"
        DataGridViewCellStyle56.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.RowColumnOne.DefaultCellStyle = DataGridViewCellStyle56
        Me.RowColumnOne.FillWeight = 2.538071!
        Me.RowColumnOne.HeaderText = "Text"
        Me.RowColumnOne.Name = "DataGridViewTextBoxColumn1"
        Me.RowColumnOne.ReadOnly = True
        Me.RowColumnOne.Width = 120
        '
        'AmountColumn
        '
        Me.AmountColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.AmountColumn.DataPropertyName = "Amount"
        DataGridViewCellStyle57.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle57.Format = "c"
        DataGridViewCellStyle57.Padding = New System.Windows.Forms.Padding(0, 0, 15, 0)
        Me.AmountColumn.DefaultCellStyle = DataGridViewCellStyle57
        Me.AmountColumn.HeaderText = "Amount"
        Me.AmountColumn.Name = "Amount"
        Me.AmountColumn.ReadOnly = True
        Me.AmountColumn.Width = 150
        '
        'LayoutPanel
        '
        Me.LayoutPanel.AutoSize = True
        Me.LayoutPanel.ColumnCount = 1
        Me.LayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.LayoutPanel.Controls.Add(Me.ItemsGrid3, 0, 0)
        Me.LayoutPanel.Location = New System.Drawing.Point(872, 428)
        Me.LayoutPanel.Name = "TableLayoutPanel1"
        Me.LayoutPanel.RowCount = 1
        Me.LayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.LayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 175.0!))
        Me.LayoutPanel.Size = New System.Drawing.Size(280, 175)
        Me.LayoutPanel.TabIndex = 278
        '
        'RemarksBox
        '
        Me.RemarksBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.RemarksBox.Location = New System.Drawing.Point(9, 19)
        Me.RemarksBox.MaxLength = 150
        Me.RemarksBox.Multiline = True
        Me.RemarksBox.Name = "txtremarks"
        Me.RemarksBox.Size = New System.Drawing.Size(246, 55)
        Me.RemarksBox.TabIndex = 214
        '
        'RemarksGroup
        '
        Me.RemarksGroup.Controls.Add(Me.RemarksBox)
        Me.RemarksGroup.Location = New System.Drawing.Point(354, 521)
        Me.RemarksGroup.Name = "GroupBox4"
        Me.RemarksGroup.Size = New System.Drawing.Size(263, 83)
        Me.RemarksGroup.TabIndex = 276
        Me.RemarksGroup.TabStop = False
        Me.RemarksGroup.Text = "Remarks (Private Use)"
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
        'DeliveryGroup
        '
        Me.DeliveryGroup.Controls.Add(Me.DeliveryTermsBox)
        Me.DeliveryGroup.Location = New System.Drawing.Point(354, 432)
        Me.DeliveryGroup.Name = "GroupBox5"
        Me.DeliveryGroup.Size = New System.Drawing.Size(263, 83)
        Me.DeliveryGroup.TabIndex = 275
        Me.DeliveryGroup.TabStop = False
        Me.DeliveryGroup.Text = "Delivery Terms"
        '
        'PaymentGroup
        '
        Me.PaymentGroup.Controls.Add(Me.TaxSignLabel)
        Me.PaymentGroup.Controls.Add(Me.BalanceBox)
        Me.PaymentGroup.Controls.Add(Me.BalanceCaptionLabel)
        Me.PaymentGroup.Controls.Add(Me.BalanceSignLabel)
        Me.PaymentGroup.Controls.Add(Me.PaidAmountBox)
        Me.PaymentGroup.Controls.Add(Me.PaidAmountLabel2)
        Me.PaymentGroup.Controls.Add(Me.TransactionIdBox)
        Me.PaymentGroup.Controls.Add(Me.TransactionIdLabel2)
        Me.PaymentGroup.Controls.Add(Me.PaymentModeCombo)
        Me.PaymentGroup.Controls.Add(Me.PaymentModeLabel2)
        Me.PaymentGroup.Location = New System.Drawing.Point(623, 432)
        Me.PaymentGroup.Name = "GroupBox8"
        Me.PaymentGroup.Size = New System.Drawing.Size(243, 171)
        Me.PaymentGroup.TabIndex = 277
        Me.PaymentGroup.TabStop = False
        Me.PaymentGroup.Text = "Payment"
        '
        'TaxSignLabel
        '
        Me.TaxSignLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.TaxSignLabel.ForeColor = System.Drawing.Color.White
        Me.TaxSignLabel.Location = New System.Drawing.Point(79, 127)
        Me.TaxSignLabel.Name = "lblsign4"
        Me.TaxSignLabel.Size = New System.Drawing.Size(30, 23)
        Me.TaxSignLabel.TabIndex = 222
        Me.TaxSignLabel.Text = "Rs."
        Me.TaxSignLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BalanceBox
        '
        Me.BalanceBox.Enabled = False
        Me.BalanceBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.BalanceBox.Location = New System.Drawing.Point(108, 127)
        Me.BalanceBox.MaxLength = 20
        Me.BalanceBox.Name = "txtbalance"
        Me.BalanceBox.Size = New System.Drawing.Size(118, 23)
        Me.BalanceBox.TabIndex = 220
        Me.BalanceBox.TabStop = False
        '
        'BalanceCaptionLabel
        '
        Me.BalanceCaptionLabel.AutoSize = True
        Me.BalanceCaptionLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.BalanceCaptionLabel.Location = New System.Drawing.Point(11, 130)
        Me.BalanceCaptionLabel.Name = "Label34"
        Me.BalanceCaptionLabel.Size = New System.Drawing.Size(48, 15)
        Me.BalanceCaptionLabel.TabIndex = 221
        Me.BalanceCaptionLabel.Text = "Balance"
        '
        'BalanceSignLabel
        '
        Me.BalanceSignLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.BalanceSignLabel.ForeColor = System.Drawing.Color.White
        Me.BalanceSignLabel.Location = New System.Drawing.Point(79, 93)
        Me.BalanceSignLabel.Name = "lblsign3"
        Me.BalanceSignLabel.Size = New System.Drawing.Size(30, 23)
        Me.BalanceSignLabel.TabIndex = 219
        Me.BalanceSignLabel.Text = "Rs."
        Me.BalanceSignLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PaidAmountBox
        '
        Me.PaidAmountBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.PaidAmountBox.Location = New System.Drawing.Point(108, 93)
        Me.PaidAmountBox.MaxLength = 10
        Me.PaidAmountBox.Name = "txtpaidamt"
        Me.PaidAmountBox.Size = New System.Drawing.Size(118, 23)
        Me.PaidAmountBox.TabIndex = 216
        '
        'PaidAmountLabel2
        '
        Me.PaidAmountLabel2.AutoSize = True
        Me.PaidAmountLabel2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.PaidAmountLabel2.Location = New System.Drawing.Point(11, 97)
        Me.PaidAmountLabel2.Name = "Label33"
        Me.PaidAmountLabel2.Size = New System.Drawing.Size(51, 15)
        Me.PaidAmountLabel2.TabIndex = 215
        Me.PaidAmountLabel2.Text = "Amount"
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
        'TransactionIdLabel2
        '
        Me.TransactionIdLabel2.AutoSize = True
        Me.TransactionIdLabel2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TransactionIdLabel2.Location = New System.Drawing.Point(11, 62)
        Me.TransactionIdLabel2.Name = "lbltranid"
        Me.TransactionIdLabel2.Size = New System.Drawing.Size(59, 15)
        Me.TransactionIdLabel2.TabIndex = 214
        Me.TransactionIdLabel2.Text = "Reference"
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
        'PaymentModeLabel2
        '
        Me.PaymentModeLabel2.AutoSize = True
        Me.PaymentModeLabel2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.PaymentModeLabel2.Location = New System.Drawing.Point(11, 29)
        Me.PaymentModeLabel2.Name = "Label28"
        Me.PaymentModeLabel2.Size = New System.Drawing.Size(38, 15)
        Me.PaymentModeLabel2.TabIndex = 206
        Me.PaymentModeLabel2.Text = "Mode"
        '
        'DocumentStatusLabel2
        '
        Me.DocumentStatusLabel2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DocumentStatusLabel2.BackColor = System.Drawing.Color.Orange
        Me.DocumentStatusLabel2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.DocumentStatusLabel2.ForeColor = System.Drawing.Color.White
        Me.DocumentStatusLabel2.Location = New System.Drawing.Point(1078, -1)
        Me.DocumentStatusLabel2.Name = "lbldocstatus"
        Me.DocumentStatusLabel2.Size = New System.Drawing.Size(85, 18)
        Me.DocumentStatusLabel2.TabIndex = 283
        Me.DocumentStatusLabel2.Text = "OVERDUE"
        Me.DocumentStatusLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.DocumentStatusLabel2.Visible = False
        '
        'ShippingTaxCombo
        '
        Me.ShippingTaxCombo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ShippingTaxCombo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ShippingTaxCombo.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ShippingTaxCombo.FormattingEnabled = True
        Me.ShippingTaxCombo.Items.AddRange(New Object() {"5", "12", "18", "28"})
        Me.ShippingTaxCombo.Location = New System.Drawing.Point(231, 493)
        Me.ShippingTaxCombo.MaxLength = 5
        Me.ShippingTaxCombo.Name = "cmbshippingtax"
        Me.ShippingTaxCombo.Size = New System.Drawing.Size(80, 23)
        Me.ShippingTaxCombo.TabIndex = 274
        Me.ShippingTaxCombo.Visible = False
        '
        'HostPanel
        '
        Me.HostPanel.BackColor = System.Drawing.Color.Gainsboro
        Me.HostPanel.Controls.Add(Me.SaveButton2)
        Me.HostPanel.Controls.Add(Me.PrintButton2)
        Me.HostPanel.Controls.Add(Me.CalcButton)
        Me.HostPanel.Controls.Add(Me.ReminderButton)
        Me.HostPanel.Location = New System.Drawing.Point(-5, 622)
        Me.HostPanel.Name = "Panel1"
        Me.HostPanel.Size = New System.Drawing.Size(1168, 35)
        Me.HostPanel.TabIndex = 302
        '
        'ShippingAmountLabel
        '
        Me.ShippingAmountLabel.AutoSize = True
        Me.ShippingAmountLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.ShippingAmountLabel.ForeColor = System.Drawing.Color.Silver
        Me.ShippingAmountLabel.Location = New System.Drawing.Point(114, 477)
        Me.ShippingAmountLabel.Name = "lblshippingamt"
        Me.ShippingAmountLabel.Size = New System.Drawing.Size(48, 13)
        Me.ShippingAmountLabel.TabIndex = 304
        Me.ShippingAmountLabel.Text = "Amount"
        Me.ShippingAmountLabel.Visible = False
        '
        'TaxPercentLabel
        '
        Me.TaxPercentLabel.AutoSize = True
        Me.TaxPercentLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.TaxPercentLabel.ForeColor = System.Drawing.Color.Silver
        Me.TaxPercentLabel.Location = New System.Drawing.Point(228, 477)
        Me.TaxPercentLabel.Name = "lbltaxpercent"
        Me.TaxPercentLabel.Size = New System.Drawing.Size(91, 13)
        Me.TaxPercentLabel.TabIndex = 305
        Me.TaxPercentLabel.Text = "Shipping Tax (%)"
        Me.TaxPercentLabel.Visible = False
        '
        'ReferenceTypeLabel
        '
        Me.ReferenceTypeLabel.AutoSize = True
        Me.ReferenceTypeLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.ReferenceTypeLabel.ForeColor = System.Drawing.Color.Silver
        Me.ReferenceTypeLabel.Location = New System.Drawing.Point(113, 432)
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
        Me.DocumentNoLabel.Location = New System.Drawing.Point(228, 432)
        Me.DocumentNoLabel.Name = "lbldocumentno"
        Me.DocumentNoLabel.Size = New System.Drawing.Size(81, 13)
        Me.DocumentNoLabel.TabIndex = 306
        Me.DocumentNoLabel.Text = "Document No."
        Me.DocumentNoLabel.Visible = False
        '
        'ShippingTaxErrorIcon2
        '
        Me.ShippingTaxErrorIcon2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ShippingTaxErrorIcon2.Image = ImageResources.IconError24
        Me.ShippingTaxErrorIcon2.Location = New System.Drawing.Point(317, 491)
        Me.ShippingTaxErrorIcon2.Name = "ErrorShippingTax"
        Me.ShippingTaxErrorIcon2.Size = New System.Drawing.Size(24, 24)
        Me.ShippingTaxErrorIcon2.TabIndex = 286
        Me.ShippingTaxErrorIcon2.TabStop = False
        Me.ShippingTaxErrorIcon2.Visible = False
        '
        'ShippingErrorIcon2
        '
        Me.ShippingErrorIcon2.Image = ImageResources.IconError24
        Me.ShippingErrorIcon2.Location = New System.Drawing.Point(201, 492)
        Me.ShippingErrorIcon2.Name = "ErrorShipping"
        Me.ShippingErrorIcon2.Size = New System.Drawing.Size(24, 24)
        Me.ShippingErrorIcon2.TabIndex = 278
        Me.ShippingErrorIcon2.TabStop = False
        Me.ShippingErrorIcon2.Visible = False
        '
        'ReferenceErrorIcon
        '
        Me.ReferenceErrorIcon.Image = ImageResources.IconError24
        Me.ReferenceErrorIcon.Location = New System.Drawing.Point(318, 447)
        Me.ReferenceErrorIcon.Name = "ErrorDocRef"
        Me.ReferenceErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.ReferenceErrorIcon.TabIndex = 280
        Me.ReferenceErrorIcon.TabStop = False
        Me.ReferenceErrorIcon.Visible = False
        '
        'PurchaseOrderForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1163, 657)
        Me.Controls.Add(Me.ReferenceTypeLabel)
        Me.Controls.Add(Me.DocumentNoLabel)
        Me.Controls.Add(Me.TaxPercentLabel)
        Me.Controls.Add(Me.ShippingAmountLabel)
        Me.Controls.Add(Me.RemarksGroup)
        Me.Controls.Add(Me.HostPanel)
        Me.Controls.Add(Me.ShippingTaxErrorIcon2)
        Me.Controls.Add(Me.ShippingTaxCombo)
        Me.Controls.Add(Me.DocumentStatusLabel2)
        Me.Controls.Add(Me.PaymentGroup)
        Me.Controls.Add(Me.ItemGroup)
        Me.Controls.Add(Me.ShippingAmountTextBox2)
        Me.Controls.Add(Me.ProductGroup)
        Me.Controls.Add(Me.ShippingErrorIcon2)
        Me.Controls.Add(Me.ReferenceErrorIcon)
        Me.Controls.Add(Me.DeliveryGroup)
        Me.Controls.Add(Me.ReferenceTextBox)
        Me.Controls.Add(Me.ShippingCurrencyLabel2)
        Me.Controls.Add(Me.ShippingCheck)
        Me.Controls.Add(Me.ReferenceCheck)
        Me.Controls.Add(Me.LayoutPanel)
        Me.Controls.Add(Me.ReferenceCombo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(ComponentResourceManager.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmpurchaseorder"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Unsaved Purchase Order"
        Me.ProductGroup.ResumeLayout(False)
        Me.ProductGroup.PerformLayout()
        CType(Me.StateErrorIcon2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientErrorIcon2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RowContextMenu.ResumeLayout(False)
        Me.ItemGroup.ResumeLayout(False)
        Me.ItemGroup.PerformLayout()
        CType(Me.UomErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TransactionsGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AmountErrorIcon2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PurchasePriceErrorIcon2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QuantityErrorIcon2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProductErrorIcon2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ItemsGrid2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ItemsGrid3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutPanel.ResumeLayout(False)
        Me.RemarksGroup.ResumeLayout(False)
        Me.RemarksGroup.PerformLayout()
        Me.DeliveryGroup.ResumeLayout(False)
        Me.DeliveryGroup.PerformLayout()
        Me.PaymentGroup.ResumeLayout(False)
        Me.PaymentGroup.PerformLayout()
        Me.HostPanel.ResumeLayout(False)
        CType(Me.ShippingTaxErrorIcon2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ShippingErrorIcon2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReferenceErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
