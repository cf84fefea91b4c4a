Partial Class PurchaseReturnForm
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle32 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle33 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle34 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle35 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle36 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle37 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle38 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle39 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle40 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle41 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle42 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle43 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PurchaseReturnForm))
        Me.PrintButton = New System.Windows.Forms.Button()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.ProductGrid = New System.Windows.Forms.DataGridView()
        Me.ItemColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AmountColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ShippingCheckBox = New System.Windows.Forms.CheckBox()
        Me.ShippingAmountBox = New System.Windows.Forms.TextBox()
        Me.LayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.NinthCaptionLabel = New System.Windows.Forms.Label()
        Me.PurchasePriceBox = New System.Windows.Forms.TextBox()
        Me.EighthCaptionLabel = New System.Windows.Forms.Label()
        Me.SeventhCaptionLabel = New System.Windows.Forms.Label()
        Me.QuantityBox = New System.Windows.Forms.TextBox()
        Me.SixthCaptionLabel = New System.Windows.Forms.Label()
        Me.ProductComboBox = New System.Windows.Forms.ComboBox()
        Me.RowContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ModifyMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SerialsGrid = New System.Windows.Forms.DataGridView()
        Me.SerialNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ProductNameColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SerialNumberColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SerialProductComboBox = New System.Windows.Forms.ComboBox()
        Me.SerialGroupBox = New System.Windows.Forms.GroupBox()
        Me.NoRecordsImage = New System.Windows.Forms.PictureBox()
        Me.SerialNoBox = New System.Windows.Forms.TextBox()
        Me.TwentiethCaptionLabel = New System.Windows.Forms.Label()
        Me.TotalPriceBox = New System.Windows.Forms.TextBox()
        Me.TotalsGroupBox = New System.Windows.Forms.GroupBox()
        Me.SerialBarcodeLabel = New System.Windows.Forms.Label()
        Me.ErrorSerialQtyIcon = New System.Windows.Forms.PictureBox()
        Me.SerialQtyLabel = New System.Windows.Forms.Label()
        Me.SerialQtyBox = New System.Windows.Forms.TextBox()
        Me.SerialQtyHintLabel = New System.Windows.Forms.Label()
        Me.ExpiryDateLabel = New System.Windows.Forms.Label()
        Me.SerialNoErrorIcon = New System.Windows.Forms.PictureBox()
        Me.SerialProductErrorIcon = New System.Windows.Forms.PictureBox()
        Me.SeventeenthCaptionLabel = New System.Windows.Forms.Label()
        Me.ItemGroupBox = New System.Windows.Forms.GroupBox()
        Me.SerialResetButton = New System.Windows.Forms.Button()
        Me.SerialSaveButton = New System.Windows.Forms.Button()
        Me.SerialsTab = New System.Windows.Forms.TabPage()
        Me.ShipSignLabel = New System.Windows.Forms.Label()
        Me.EighteenthCaptionLabel = New System.Windows.Forms.Label()
        Me.VendorComboBox = New System.Windows.Forms.ComboBox()
        Me.PurchaseTypeComboBox = New System.Windows.Forms.ComboBox()
        Me.MainTab = New System.Windows.Forms.TabPage()
        Me.TcsLabel = New System.Windows.Forms.Label()
        Me.TcsComboBox = New System.Windows.Forms.ComboBox()
        Me.ItemPanel = New System.Windows.Forms.Panel()
        Me.ReminderButton = New System.Windows.Forms.Button()
        Me.TaxPercentLabel = New System.Windows.Forms.Label()
        Me.ShippingAmountLabel = New System.Windows.Forms.Label()
        Me.ErrorShippingTaxIcon = New System.Windows.Forms.PictureBox()
        Me.ShippingTaxCombo = New System.Windows.Forms.ComboBox()
        Me.SerialGroup = New System.Windows.Forms.GroupBox()
        Me.Sign4Label = New System.Windows.Forms.Label()
        Me.BalanceBox = New System.Windows.Forms.TextBox()
        Me.BalanceLabel = New System.Windows.Forms.Label()
        Me.Sign3Label = New System.Windows.Forms.Label()
        Me.PaidAmountBox = New System.Windows.Forms.TextBox()
        Me.PaidAmountLabel = New System.Windows.Forms.Label()
        Me.TransactionIdBox = New System.Windows.Forms.TextBox()
        Me.TransactionIdLabel = New System.Windows.Forms.Label()
        Me.PayModeCombo = New System.Windows.Forms.ComboBox()
        Me.PayModeLabel = New System.Windows.Forms.Label()
        Me.DetailsGroup = New System.Windows.Forms.GroupBox()
        Me.RemarksBox = New System.Windows.Forms.TextBox()
        Me.BillGroupBox = New System.Windows.Forms.GroupBox()
        Me.BillNumberBox = New System.Windows.Forms.TextBox()
        Me.BillNumberLabel = New System.Windows.Forms.Label()
        Me.ErrorStateIcon = New System.Windows.Forms.PictureBox()
        Me.StateCombo = New System.Windows.Forms.ComboBox()
        Me.UnitLabel = New System.Windows.Forms.Label()
        Me.ReferenceLabel = New System.Windows.Forms.Label()
        Me.VendorErrorIcon = New System.Windows.Forms.PictureBox()
        Me.FourthCaptionLabel = New System.Windows.Forms.Label()
        Me.TwentyFifthCaptionLabel = New System.Windows.Forms.Label()
        Me.DatePicker = New System.Windows.Forms.DateTimePicker()
        Me.SecondCaptionLabel = New System.Windows.Forms.Label()
        Me.TwentyFourthCaptionLabel = New System.Windows.Forms.Label()
        Me.BillNoBox = New System.Windows.Forms.TextBox()
        Me.FirstCaptionLabel = New System.Windows.Forms.Label()
        Me.ShippingErrorIcon = New System.Windows.Forms.PictureBox()
        Me.BillInfoGroupBox = New System.Windows.Forms.GroupBox()
        Me.UomErrorPicture = New System.Windows.Forms.PictureBox()
        Me.DiscountLabel = New System.Windows.Forms.Label()
        Me.ItemsList = New System.Windows.Forms.ListBox()
        Me.DescriptionLabel = New System.Windows.Forms.Label()
        Me.ProductDescriptionBox = New System.Windows.Forms.TextBox()
        Me.AddItemLink = New System.Windows.Forms.LinkLabel()
        Me.ItemTaxCombo = New System.Windows.Forms.ComboBox()
        Me.ItemLabel = New System.Windows.Forms.Label()
        Me.ItemBox = New System.Windows.Forms.TextBox()
        Me.BarcodeLabel = New System.Windows.Forms.Label()
        Me.CessCombo = New System.Windows.Forms.ComboBox()
        Me.CessLabel = New System.Windows.Forms.Label()
        Me.ProductDiscountLabel = New System.Windows.Forms.Label()
        Me.ProductDiscountBox = New System.Windows.Forms.TextBox()
        Me.ProductDiscountUnitLabel = New System.Windows.Forms.Label()
        Me.CodeBox = New System.Windows.Forms.TextBox()
        Me.TaggingTextLabel = New System.Windows.Forms.Label()
        Me.CodeRadio = New System.Windows.Forms.RadioButton()
        Me.TaggingRadio = New System.Windows.Forms.RadioButton()
        Me.UnitCombo = New System.Windows.Forms.ComboBox()
        Me.SignatureTwoLabel = New System.Windows.Forms.Label()
        Me.SignatureOneLabel = New System.Windows.Forms.Label()
        Me.NineteenthCaptionLabel = New System.Windows.Forms.Label()
        Me.AmountErrorIcon = New System.Windows.Forms.PictureBox()
        Me.SixteenthCaptionLabel = New System.Windows.Forms.Label()
        Me.PurchasePriceErrorIcon = New System.Windows.Forms.PictureBox()
        Me.QuantityErrorIcon = New System.Windows.Forms.PictureBox()
        Me.ProductErrorIcon = New System.Windows.Forms.PictureBox()
        Me.TwelfthCaptionLabel = New System.Windows.Forms.Label()
        Me.TenthCaptionLabel = New System.Windows.Forms.Label()
        Me.AddButton = New System.Windows.Forms.Button()
        Me.EleventhCaptionLabel = New System.Windows.Forms.Label()
        Me.ItemsGrid = New System.Windows.Forms.DataGridView()
        Me.SerialNoColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SessionColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.QuantityColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UomColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PurchasePriceColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DiscountColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TaxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CessColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TotalPriceColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MainTabs = New System.Windows.Forms.TabControl()
        Me.GridContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.EditSerialMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteSerialMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.ProductGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutPanel.SuspendLayout()
        Me.RowContextMenu.SuspendLayout()
        CType(Me.SerialsGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SerialGroupBox.SuspendLayout()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TotalsGroupBox.SuspendLayout()
        CType(Me.ErrorSerialQtyIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SerialNoErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SerialProductErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ItemGroupBox.SuspendLayout()
        Me.SerialsTab.SuspendLayout()
        Me.MainTab.SuspendLayout()
        Me.ItemPanel.SuspendLayout()
        CType(Me.ErrorShippingTaxIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SerialGroup.SuspendLayout()
        Me.DetailsGroup.SuspendLayout()
        Me.BillGroupBox.SuspendLayout()
        CType(Me.ErrorStateIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VendorErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ShippingErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BillInfoGroupBox.SuspendLayout()
        CType(Me.UomErrorPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AmountErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PurchasePriceErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.QuantityErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProductErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ItemsGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainTabs.SuspendLayout()
        Me.GridContextMenu.SuspendLayout()
        Me.SuspendLayout()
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
        Me.PrintButton.Location = New System.Drawing.Point(871, 0)
        Me.PrintButton.Name = "btnprint"
        Me.PrintButton.Size = New System.Drawing.Size(130, 35)
        Me.PrintButton.TabIndex = 18
        Me.PrintButton.Text = "Save and Print"
        Me.PrintButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip.SetToolTip(Me.PrintButton, "Ctrl + P")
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
        Me.SaveButton.Location = New System.Drawing.Point(1010, 0)
        Me.SaveButton.Name = "btnsave"
        Me.SaveButton.Size = New System.Drawing.Size(130, 35)
        Me.SaveButton.TabIndex = 19
        Me.SaveButton.Text = "     Save"
        Me.SaveButton.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SaveButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip.SetToolTip(Me.SaveButton, "Ctrl + S")
        Me.SaveButton.UseVisualStyleBackColor = False
        '
        'ProductGrid
        '
        Me.ProductGrid.AllowUserToAddRows = False
        Me.ProductGrid.AllowUserToDeleteRows = False
        Me.ProductGrid.AllowUserToResizeColumns = False
        Me.ProductGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle32.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ProductGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle32
        Me.ProductGrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.ProductGrid.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.ProductGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ProductGrid.CausesValidation = False
        Me.ProductGrid.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.ProductGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle33.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle33.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle33.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle33.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle33.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle33.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle33.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle33.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ProductGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle33
        Me.ProductGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ProductGrid.ColumnHeadersVisible = False
        Me.ProductGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ItemColumn, Me.AmountColumn})
        DataGridViewCellStyle34.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle34.BackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle34.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle34.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle34.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle34.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle34.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ProductGrid.DefaultCellStyle = DataGridViewCellStyle34
        Me.ProductGrid.EnableHeadersVisualStyles = False
        Me.ProductGrid.Location = New System.Drawing.Point(3, 3)
        Me.ProductGrid.MultiSelect = False
        Me.ProductGrid.Name = "DataGridView2"
        Me.ProductGrid.ReadOnly = True
        Me.ProductGrid.RowHeadersVisible = False
        Me.ProductGrid.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.ProductGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.ProductGrid.ShowCellErrors = False
        Me.ProductGrid.ShowCellToolTips = False
        Me.ProductGrid.ShowEditingIcon = False
        Me.ProductGrid.ShowRowErrors = False
        Me.ProductGrid.Size = New System.Drawing.Size(274, 150)
        Me.ProductGrid.TabIndex = 185
        Me.ProductGrid.TabStop = False
        '
        'ItemColumn
        '
        Me.ItemColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ItemColumn.DataPropertyName = "Text"
        DataGridViewCellStyle35.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.ItemColumn.DefaultCellStyle = DataGridViewCellStyle35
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
        DataGridViewCellStyle36.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle36.Format = "c"
        DataGridViewCellStyle36.Padding = New System.Windows.Forms.Padding(0, 0, 15, 0)
        Me.AmountColumn.DefaultCellStyle = DataGridViewCellStyle36
        Me.AmountColumn.HeaderText = "Amount"
        Me.AmountColumn.Name = "Amount"
        Me.AmountColumn.ReadOnly = True
        Me.AmountColumn.Width = 150
        '
        'ShippingCheckBox
        '
        Me.ShippingCheckBox.AutoSize = True
        Me.ShippingCheckBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ShippingCheckBox.Location = New System.Drawing.Point(6, 446)
        Me.ShippingCheckBox.Name = "chkshipping"
        Me.ShippingCheckBox.Size = New System.Drawing.Size(97, 19)
        Me.ShippingCheckBox.TabIndex = 192
        Me.ShippingCheckBox.Text = "Add shipping"
        Me.ShippingCheckBox.UseVisualStyleBackColor = True
        '
        'ShippingAmountBox
        '
        Me.ShippingAmountBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ShippingAmountBox.Location = New System.Drawing.Point(135, 444)
        Me.ShippingAmountBox.MaxLength = 8
        Me.ShippingAmountBox.Name = "txtshippingamt"
        Me.ShippingAmountBox.Size = New System.Drawing.Size(50, 23)
        Me.ShippingAmountBox.TabIndex = 193
        '
        'LayoutPanel
        '
        Me.LayoutPanel.AutoSize = True
        Me.LayoutPanel.ColumnCount = 1
        Me.LayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.LayoutPanel.Controls.Add(Me.ProductGrid, 0, 0)
        Me.LayoutPanel.Location = New System.Drawing.Point(866, 428)
        Me.LayoutPanel.Name = "TableLayoutPanel1"
        Me.LayoutPanel.RowCount = 1
        Me.LayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.LayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 156.0!))
        Me.LayoutPanel.Size = New System.Drawing.Size(280, 156)
        Me.LayoutPanel.TabIndex = 198
        '
        'NinthCaptionLabel
        '
        Me.NinthCaptionLabel.AutoSize = True
        Me.NinthCaptionLabel.Location = New System.Drawing.Point(985, 19)
        Me.NinthCaptionLabel.Name = "Label9"
        Me.NinthCaptionLabel.Size = New System.Drawing.Size(51, 15)
        Me.NinthCaptionLabel.TabIndex = 49
        Me.NinthCaptionLabel.Text = "Amount"
        '
        'PurchasePriceBox
        '
        Me.PurchasePriceBox.Location = New System.Drawing.Point(654, 37)
        Me.PurchasePriceBox.MaxLength = 10
        Me.PurchasePriceBox.Name = "txtpurchaseprice"
        Me.PurchasePriceBox.Size = New System.Drawing.Size(75, 23)
        Me.PurchasePriceBox.TabIndex = 12
        '
        'EighthCaptionLabel
        '
        Me.EighthCaptionLabel.AutoSize = True
        Me.EighthCaptionLabel.Location = New System.Drawing.Point(621, 19)
        Me.EighthCaptionLabel.Name = "Label8"
        Me.EighthCaptionLabel.Size = New System.Drawing.Size(84, 15)
        Me.EighthCaptionLabel.TabIndex = 47
        Me.EighthCaptionLabel.Text = "Purchase Price"
        '
        'SeventhCaptionLabel
        '
        Me.SeventhCaptionLabel.AutoSize = True
        Me.SeventhCaptionLabel.Location = New System.Drawing.Point(175, 19)
        Me.SeventhCaptionLabel.Name = "Label7"
        Me.SeventhCaptionLabel.Size = New System.Drawing.Size(66, 15)
        Me.SeventhCaptionLabel.TabIndex = 10
        Me.SeventhCaptionLabel.Text = "Item Name"
        '
        'QuantityBox
        '
        Me.QuantityBox.Location = New System.Drawing.Point(539, 37)
        Me.QuantityBox.MaxLength = 10
        Me.QuantityBox.Name = "txtqty"
        Me.QuantityBox.Size = New System.Drawing.Size(75, 23)
        Me.QuantityBox.TabIndex = 11
        '
        'SixthCaptionLabel
        '
        Me.SixthCaptionLabel.AutoSize = True
        Me.SixthCaptionLabel.Location = New System.Drawing.Point(455, 19)
        Me.SixthCaptionLabel.Name = "Label6"
        Me.SixthCaptionLabel.Size = New System.Drawing.Size(29, 15)
        Me.SixthCaptionLabel.TabIndex = 12
        Me.SixthCaptionLabel.Text = "Unit"
        '
        'ProductComboBox
        '
        Me.ProductComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ProductComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ProductComboBox.FormattingEnabled = True
        Me.ProductComboBox.Location = New System.Drawing.Point(1104, 89)
        Me.ProductComboBox.MaxLength = 50
        Me.ProductComboBox.Name = "cmbproductname"
        Me.ProductComboBox.Size = New System.Drawing.Size(26, 23)
        Me.ProductComboBox.TabIndex = 9
        Me.ProductComboBox.TabStop = False
        Me.ProductComboBox.Visible = False
        '
        'RowContextMenu
        '
        Me.RowContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ModifyMenuItem, Me.DeleteMenuItem})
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
        'SerialsGrid
        '
        Me.SerialsGrid.AllowUserToAddRows = False
        Me.SerialsGrid.AllowUserToDeleteRows = False
        Me.SerialsGrid.AllowUserToResizeColumns = False
        Me.SerialsGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle37.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.SerialsGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle37
        Me.SerialsGrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.SerialsGrid.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.SerialsGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.SerialsGrid.CausesValidation = False
        Me.SerialsGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle38.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle38.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle38.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle38.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle38.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle38.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle38.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle38.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.SerialsGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle38
        Me.SerialsGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.SerialsGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SerialNoColumn, Me.ProductNameColumn, Me.SerialNumberColumn})
        DataGridViewCellStyle39.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle39.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle39.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle39.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle39.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle39.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle39.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.SerialsGrid.DefaultCellStyle = DataGridViewCellStyle39
        Me.SerialsGrid.EnableHeadersVisualStyles = False
        Me.SerialsGrid.Location = New System.Drawing.Point(6, 22)
        Me.SerialsGrid.MultiSelect = False
        Me.SerialsGrid.Name = "DataGridViewSerials"
        Me.SerialsGrid.ReadOnly = True
        Me.SerialsGrid.RowHeadersVisible = False
        Me.SerialsGrid.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.SerialsGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.SerialsGrid.ShowCellErrors = False
        Me.SerialsGrid.ShowCellToolTips = False
        Me.SerialsGrid.ShowEditingIcon = False
        Me.SerialsGrid.ShowRowErrors = False
        Me.SerialsGrid.Size = New System.Drawing.Size(1121, 504)
        Me.SerialsGrid.TabIndex = 1
        Me.SerialsGrid.TabStop = False
        '
        'SerialNoColumn
        '
        Me.SerialNoColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SerialNoColumn.HeaderText = "S.No."
        Me.SerialNoColumn.Name = "SNo"
        Me.SerialNoColumn.ReadOnly = True
        '
        'ProductNameColumn
        '
        Me.ProductNameColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ProductNameColumn.DataPropertyName = "ProductName"
        Me.ProductNameColumn.HeaderText = "Item Name"
        Me.ProductNameColumn.Name = "ProductName"
        Me.ProductNameColumn.ReadOnly = True
        Me.ProductNameColumn.Width = 510
        '
        'SerialNumberColumn
        '
        Me.SerialNumberColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SerialNumberColumn.DataPropertyName = "SerialNo"
        Me.SerialNumberColumn.HeaderText = "Serial Number"
        Me.SerialNumberColumn.Name = "SerialNumber"
        Me.SerialNumberColumn.ReadOnly = True
        Me.SerialNumberColumn.Width = 510
        '
        'SerialProductComboBox
        '
        Me.SerialProductComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.SerialProductComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.SerialProductComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SerialProductComboBox.FormattingEnabled = True
        Me.SerialProductComboBox.Location = New System.Drawing.Point(88, 33)
        Me.SerialProductComboBox.MaxLength = 50
        Me.SerialProductComboBox.Name = "cmbserialproduct"
        Me.SerialProductComboBox.Size = New System.Drawing.Size(240, 23)
        Me.SerialProductComboBox.TabIndex = 0
        '
        'SerialGroupBox
        '
        Me.SerialGroupBox.Controls.Add(Me.NoRecordsImage)
        Me.SerialGroupBox.Controls.Add(Me.SerialsGrid)
        Me.SerialGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.SerialGroupBox.Location = New System.Drawing.Point(12, 87)
        Me.SerialGroupBox.Name = "GroupBox5"
        Me.SerialGroupBox.Size = New System.Drawing.Size(1134, 532)
        Me.SerialGroupBox.TabIndex = 133
        Me.SerialGroupBox.TabStop = False
        Me.SerialGroupBox.Text = "Existing Item Serial(s)"
        '
        'NoRecordsImage
        '
        Me.NoRecordsImage.Image = ImageResources.IconNoResult
        Me.NoRecordsImage.Location = New System.Drawing.Point(479, 211)
        Me.NoRecordsImage.Name = "ImageNoRecords"
        Me.NoRecordsImage.Size = New System.Drawing.Size(176, 110)
        Me.NoRecordsImage.TabIndex = 147
        Me.NoRecordsImage.TabStop = False
        '
        'SerialNoBox
        '
        Me.SerialNoBox.Location = New System.Drawing.Point(694, 33)
        Me.SerialNoBox.MaxLength = 30
        Me.SerialNoBox.Name = "txtserialno"
        Me.SerialNoBox.Size = New System.Drawing.Size(212, 23)
        Me.SerialNoBox.TabIndex = 2
        '
        'TwentiethCaptionLabel
        '
        Me.TwentiethCaptionLabel.AutoSize = True
        Me.TwentiethCaptionLabel.Location = New System.Drawing.Point(17, 36)
        Me.TwentiethCaptionLabel.Name = "Label20"
        Me.TwentiethCaptionLabel.Size = New System.Drawing.Size(66, 15)
        Me.TwentiethCaptionLabel.TabIndex = 2
        Me.TwentiethCaptionLabel.Text = "Item Name"
        '
        'TotalPriceBox
        '
        Me.TotalPriceBox.Location = New System.Drawing.Point(1017, 37)
        Me.TotalPriceBox.MaxLength = 10
        Me.TotalPriceBox.Name = "txttotalprice"
        Me.TotalPriceBox.ReadOnly = True
        Me.TotalPriceBox.Size = New System.Drawing.Size(75, 23)
        Me.TotalPriceBox.TabIndex = 13
        Me.TotalPriceBox.TabStop = False
        '
        'TotalsGroupBox
        '
        Me.TotalsGroupBox.Controls.Add(Me.SerialBarcodeLabel)
        Me.TotalsGroupBox.Controls.Add(Me.ErrorSerialQtyIcon)
        Me.TotalsGroupBox.Controls.Add(Me.SerialQtyLabel)
        Me.TotalsGroupBox.Controls.Add(Me.SerialQtyBox)
        Me.TotalsGroupBox.Controls.Add(Me.SerialQtyHintLabel)
        Me.TotalsGroupBox.Controls.Add(Me.ExpiryDateLabel)
        Me.TotalsGroupBox.Controls.Add(Me.SerialNoErrorIcon)
        Me.TotalsGroupBox.Controls.Add(Me.SerialProductErrorIcon)
        Me.TotalsGroupBox.Controls.Add(Me.SerialProductComboBox)
        Me.TotalsGroupBox.Controls.Add(Me.SerialNoBox)
        Me.TotalsGroupBox.Controls.Add(Me.SeventeenthCaptionLabel)
        Me.TotalsGroupBox.Controls.Add(Me.TwentiethCaptionLabel)
        Me.TotalsGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TotalsGroupBox.Location = New System.Drawing.Point(12, 9)
        Me.TotalsGroupBox.Name = "GroupBox4"
        Me.TotalsGroupBox.Size = New System.Drawing.Size(948, 72)
        Me.TotalsGroupBox.TabIndex = 134
        Me.TotalsGroupBox.TabStop = False
        Me.TotalsGroupBox.Text = "Add item serial number"
        '
        'SerialBarcodeLabel
        '
        Me.SerialBarcodeLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.SerialBarcodeLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SerialBarcodeLabel.ForeColor = System.Drawing.Color.White
        Me.SerialBarcodeLabel.Location = New System.Drawing.Point(666, 33)
        Me.SerialBarcodeLabel.Name = "lblserialbarcode"
        Me.SerialBarcodeLabel.Size = New System.Drawing.Size(30, 23)
        Me.SerialBarcodeLabel.TabIndex = 211
        Me.SerialBarcodeLabel.Text = "lllllll"
        Me.SerialBarcodeLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ErrorSerialQtyIcon
        '
        Me.ErrorSerialQtyIcon.Image = ImageResources.IconError24
        Me.ErrorSerialQtyIcon.Location = New System.Drawing.Point(544, 32)
        Me.ErrorSerialQtyIcon.Name = "ErrorSerialQty"
        Me.ErrorSerialQtyIcon.Size = New System.Drawing.Size(24, 24)
        Me.ErrorSerialQtyIcon.TabIndex = 206
        Me.ErrorSerialQtyIcon.TabStop = False
        Me.ErrorSerialQtyIcon.Visible = False
        '
        'SerialQtyLabel
        '
        Me.SerialQtyLabel.AutoSize = True
        Me.SerialQtyLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SerialQtyLabel.ForeColor = System.Drawing.Color.Red
        Me.SerialQtyLabel.Location = New System.Drawing.Point(426, 34)
        Me.SerialQtyLabel.Name = "Label13"
        Me.SerialQtyLabel.Size = New System.Drawing.Size(12, 15)
        Me.SerialQtyLabel.TabIndex = 205
        Me.SerialQtyLabel.Text = "*"
        '
        'SerialQtyBox
        '
        Me.SerialQtyBox.Location = New System.Drawing.Point(453, 34)
        Me.SerialQtyBox.MaxLength = 10
        Me.SerialQtyBox.Name = "txtserialqty"
        Me.SerialQtyBox.Size = New System.Drawing.Size(85, 23)
        Me.SerialQtyBox.TabIndex = 1
        '
        'SerialQtyHintLabel
        '
        Me.SerialQtyHintLabel.AutoSize = True
        Me.SerialQtyHintLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.SerialQtyHintLabel.Location = New System.Drawing.Point(378, 38)
        Me.SerialQtyHintLabel.Name = "Label14"
        Me.SerialQtyHintLabel.Size = New System.Drawing.Size(51, 13)
        Me.SerialQtyHintLabel.TabIndex = 203
        Me.SerialQtyHintLabel.Text = "Quantity"
        '
        'ExpiryDateLabel
        '
        Me.ExpiryDateLabel.Font = New System.Drawing.Font("Segoe UI", 8.5!)
        Me.ExpiryDateLabel.ForeColor = System.Drawing.Color.Red
        Me.ExpiryDateLabel.Location = New System.Drawing.Point(663, 14)
        Me.ExpiryDateLabel.Name = "lblexpirydate"
        Me.ExpiryDateLabel.Size = New System.Drawing.Size(140, 16)
        Me.ExpiryDateLabel.TabIndex = 202
        Me.ExpiryDateLabel.Text = "----"
        Me.ExpiryDateLabel.Visible = False
        '
        'SerialNoErrorIcon
        '
        Me.SerialNoErrorIcon.Image = ImageResources.IconError24
        Me.SerialNoErrorIcon.Location = New System.Drawing.Point(912, 32)
        Me.SerialNoErrorIcon.Name = "ErrorSerialNo"
        Me.SerialNoErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.SerialNoErrorIcon.TabIndex = 148
        Me.SerialNoErrorIcon.TabStop = False
        Me.SerialNoErrorIcon.Visible = False
        '
        'SerialProductErrorIcon
        '
        Me.SerialProductErrorIcon.Image = ImageResources.IconError24
        Me.SerialProductErrorIcon.Location = New System.Drawing.Point(334, 32)
        Me.SerialProductErrorIcon.Name = "ErrorSerialProduct"
        Me.SerialProductErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.SerialProductErrorIcon.TabIndex = 147
        Me.SerialProductErrorIcon.TabStop = False
        Me.SerialProductErrorIcon.Visible = False
        '
        'SeventeenthCaptionLabel
        '
        Me.SeventeenthCaptionLabel.AutoSize = True
        Me.SeventeenthCaptionLabel.Location = New System.Drawing.Point(586, 36)
        Me.SeventeenthCaptionLabel.Name = "Label17"
        Me.SeventeenthCaptionLabel.Size = New System.Drawing.Size(57, 15)
        Me.SeventeenthCaptionLabel.TabIndex = 4
        Me.SeventeenthCaptionLabel.Text = "Serial No."
        '
        'ItemGroupBox
        '
        Me.ItemGroupBox.Controls.Add(Me.SerialResetButton)
        Me.ItemGroupBox.Controls.Add(Me.SerialSaveButton)
        Me.ItemGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ItemGroupBox.Location = New System.Drawing.Point(966, 9)
        Me.ItemGroupBox.Name = "GroupBox2"
        Me.ItemGroupBox.Size = New System.Drawing.Size(180, 72)
        Me.ItemGroupBox.TabIndex = 135
        Me.ItemGroupBox.TabStop = False
        '
        'SerialResetButton
        '
        Me.SerialResetButton.BackColor = System.Drawing.Color.Red
        Me.SerialResetButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SerialResetButton.FlatAppearance.BorderSize = 0
        Me.SerialResetButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SerialResetButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.SerialResetButton.ForeColor = System.Drawing.Color.White
        Me.SerialResetButton.Image = ImageResources.IconRestart24
        Me.SerialResetButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SerialResetButton.Location = New System.Drawing.Point(93, 21)
        Me.SerialResetButton.Name = "btnserialreset"
        Me.SerialResetButton.Size = New System.Drawing.Size(80, 35)
        Me.SerialResetButton.TabIndex = 4
        Me.SerialResetButton.Text = "Reset"
        Me.SerialResetButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SerialResetButton.UseVisualStyleBackColor = False
        '
        'SerialSaveButton
        '
        Me.SerialSaveButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.SerialSaveButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SerialSaveButton.FlatAppearance.BorderSize = 0
        Me.SerialSaveButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SerialSaveButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.SerialSaveButton.ForeColor = System.Drawing.Color.White
        Me.SerialSaveButton.Image = ImageResources.IconSave24
        Me.SerialSaveButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SerialSaveButton.Location = New System.Drawing.Point(7, 22)
        Me.SerialSaveButton.Name = "btnserialsave"
        Me.SerialSaveButton.Size = New System.Drawing.Size(80, 35)
        Me.SerialSaveButton.TabIndex = 3
        Me.SerialSaveButton.Text = "Save"
        Me.SerialSaveButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SerialSaveButton.UseVisualStyleBackColor = False
        '
        'SerialsTab
        '
        Me.SerialsTab.BackColor = System.Drawing.Color.WhiteSmoke
        Me.SerialsTab.Controls.Add(Me.ItemGroupBox)
        Me.SerialsTab.Controls.Add(Me.TotalsGroupBox)
        Me.SerialsTab.Controls.Add(Me.SerialGroupBox)
        Me.SerialsTab.Location = New System.Drawing.Point(4, 24)
        Me.SerialsTab.Name = "TabSerials"
        Me.SerialsTab.Padding = New System.Windows.Forms.Padding(3)
        Me.SerialsTab.Size = New System.Drawing.Size(1152, 623)
        Me.SerialsTab.TabIndex = 1
        Me.SerialsTab.Text = "Item Serials"
        '
        'ShipSignLabel
        '
        Me.ShipSignLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.ShipSignLabel.ForeColor = System.Drawing.Color.White
        Me.ShipSignLabel.Location = New System.Drawing.Point(106, 444)
        Me.ShipSignLabel.Name = "lblshipsign"
        Me.ShipSignLabel.Size = New System.Drawing.Size(30, 23)
        Me.ShipSignLabel.TabIndex = 197
        Me.ShipSignLabel.Text = "Rs."
        Me.ShipSignLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'EighteenthCaptionLabel
        '
        Me.EighteenthCaptionLabel.AutoSize = True
        Me.EighteenthCaptionLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EighteenthCaptionLabel.ForeColor = System.Drawing.Color.Red
        Me.EighteenthCaptionLabel.Location = New System.Drawing.Point(76, 28)
        Me.EighteenthCaptionLabel.Name = "Label18"
        Me.EighteenthCaptionLabel.Size = New System.Drawing.Size(12, 15)
        Me.EighteenthCaptionLabel.TabIndex = 141
        Me.EighteenthCaptionLabel.Text = "*"
        '
        'VendorComboBox
        '
        Me.VendorComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.VendorComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.VendorComboBox.FormattingEnabled = True
        Me.VendorComboBox.Location = New System.Drawing.Point(878, 28)
        Me.VendorComboBox.MaxLength = 50
        Me.VendorComboBox.Name = "cmbvendor"
        Me.VendorComboBox.Size = New System.Drawing.Size(220, 23)
        Me.VendorComboBox.TabIndex = 2
        '
        'PurchaseTypeComboBox
        '
        Me.PurchaseTypeComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.PurchaseTypeComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.PurchaseTypeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PurchaseTypeComboBox.FormattingEnabled = True
        Me.PurchaseTypeComboBox.Items.AddRange(New Object() {"Non GST", "GST", "Bill of Supply"})
        Me.PurchaseTypeComboBox.Location = New System.Drawing.Point(127, 27)
        Me.PurchaseTypeComboBox.Name = "cmbpurchasetype"
        Me.PurchaseTypeComboBox.Size = New System.Drawing.Size(220, 23)
        Me.PurchaseTypeComboBox.TabIndex = 0
        '
        'MainTab
        '
        Me.MainTab.BackColor = System.Drawing.Color.WhiteSmoke
        Me.MainTab.Controls.Add(Me.TcsLabel)
        Me.MainTab.Controls.Add(Me.TcsComboBox)
        Me.MainTab.Controls.Add(Me.ItemPanel)
        Me.MainTab.Controls.Add(Me.TaxPercentLabel)
        Me.MainTab.Controls.Add(Me.ShippingAmountLabel)
        Me.MainTab.Controls.Add(Me.ErrorShippingTaxIcon)
        Me.MainTab.Controls.Add(Me.ShippingTaxCombo)
        Me.MainTab.Controls.Add(Me.SerialGroup)
        Me.MainTab.Controls.Add(Me.DetailsGroup)
        Me.MainTab.Controls.Add(Me.BillGroupBox)
        Me.MainTab.Controls.Add(Me.ShippingErrorIcon)
        Me.MainTab.Controls.Add(Me.BillInfoGroupBox)
        Me.MainTab.Controls.Add(Me.ShippingCheckBox)
        Me.MainTab.Controls.Add(Me.ShippingAmountBox)
        Me.MainTab.Controls.Add(Me.LayoutPanel)
        Me.MainTab.Controls.Add(Me.ShipSignLabel)
        Me.MainTab.Location = New System.Drawing.Point(4, 24)
        Me.MainTab.Name = "TabPage1"
        Me.MainTab.Padding = New System.Windows.Forms.Padding(3)
        Me.MainTab.Size = New System.Drawing.Size(1152, 623)
        Me.MainTab.TabIndex = 0
        Me.MainTab.Text = "Return Bill"
        '
        'TcsLabel
        '
        Me.TcsLabel.AutoSize = True
        Me.TcsLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TcsLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TcsLabel.Location = New System.Drawing.Point(7, 486)
        Me.TcsLabel.Name = "Label41"
        Me.TcsLabel.Size = New System.Drawing.Size(26, 15)
        Me.TcsLabel.TabIndex = 461
        Me.TcsLabel.Text = "TCS"
        Me.TcsLabel.Visible = False
        '
        'TcsComboBox
        '
        Me.TcsComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.TcsComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.TcsComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TcsComboBox.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.TcsComboBox.FormattingEnabled = True
        Me.TcsComboBox.Location = New System.Drawing.Point(47, 481)
        Me.TcsComboBox.MaxLength = 50
        Me.TcsComboBox.Name = "cmbtcs"
        Me.TcsComboBox.Size = New System.Drawing.Size(105, 25)
        Me.TcsComboBox.TabIndex = 195
        Me.TcsComboBox.Visible = False
        '
        'ItemPanel
        '
        Me.ItemPanel.BackColor = System.Drawing.Color.Gainsboro
        Me.ItemPanel.Controls.Add(Me.SaveButton)
        Me.ItemPanel.Controls.Add(Me.PrintButton)
        Me.ItemPanel.Controls.Add(Me.ReminderButton)
        Me.ItemPanel.Location = New System.Drawing.Point(0, 588)
        Me.ItemPanel.Name = "Panel1"
        Me.ItemPanel.Size = New System.Drawing.Size(1150, 35)
        Me.ItemPanel.TabIndex = 303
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
        Me.ReminderButton.Location = New System.Drawing.Point(-1, 0)
        Me.ReminderButton.Name = "btnreminder"
        Me.ReminderButton.Size = New System.Drawing.Size(50, 35)
        Me.ReminderButton.TabIndex = 299
        Me.ReminderButton.TabStop = False
        Me.ReminderButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip.SetToolTip(Me.ReminderButton, "Reminder")
        Me.ReminderButton.UseVisualStyleBackColor = False
        '
        'TaxPercentLabel
        '
        Me.TaxPercentLabel.AutoSize = True
        Me.TaxPercentLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.TaxPercentLabel.ForeColor = System.Drawing.Color.Silver
        Me.TaxPercentLabel.Location = New System.Drawing.Point(219, 428)
        Me.TaxPercentLabel.Name = "lbltaxpercent"
        Me.TaxPercentLabel.Size = New System.Drawing.Size(91, 13)
        Me.TaxPercentLabel.TabIndex = 311
        Me.TaxPercentLabel.Text = "Shipping Tax (%)"
        Me.TaxPercentLabel.Visible = False
        '
        'ShippingAmountLabel
        '
        Me.ShippingAmountLabel.AutoSize = True
        Me.ShippingAmountLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.ShippingAmountLabel.ForeColor = System.Drawing.Color.Silver
        Me.ShippingAmountLabel.Location = New System.Drawing.Point(104, 428)
        Me.ShippingAmountLabel.Name = "lblshippingamt"
        Me.ShippingAmountLabel.Size = New System.Drawing.Size(48, 13)
        Me.ShippingAmountLabel.TabIndex = 310
        Me.ShippingAmountLabel.Text = "Amount"
        Me.ShippingAmountLabel.Visible = False
        '
        'ErrorShippingTaxIcon
        '
        Me.ErrorShippingTaxIcon.Image = ImageResources.IconError24
        Me.ErrorShippingTaxIcon.Location = New System.Drawing.Point(307, 443)
        Me.ErrorShippingTaxIcon.Name = "ErrorShippingTax"
        Me.ErrorShippingTaxIcon.Size = New System.Drawing.Size(24, 24)
        Me.ErrorShippingTaxIcon.TabIndex = 289
        Me.ErrorShippingTaxIcon.TabStop = False
        Me.ErrorShippingTaxIcon.Visible = False
        '
        'ShippingTaxCombo
        '
        Me.ShippingTaxCombo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ShippingTaxCombo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ShippingTaxCombo.FormattingEnabled = True
        Me.ShippingTaxCombo.Items.AddRange(New Object() {"5", "12", "18", "28"})
        Me.ShippingTaxCombo.Location = New System.Drawing.Point(221, 444)
        Me.ShippingTaxCombo.MaxLength = 10
        Me.ShippingTaxCombo.Name = "cmbshippingtax"
        Me.ShippingTaxCombo.Size = New System.Drawing.Size(80, 23)
        Me.ShippingTaxCombo.TabIndex = 194
        Me.ShippingTaxCombo.Visible = False
        '
        'SerialGroup
        '
        Me.SerialGroup.Controls.Add(Me.Sign4Label)
        Me.SerialGroup.Controls.Add(Me.BalanceBox)
        Me.SerialGroup.Controls.Add(Me.BalanceLabel)
        Me.SerialGroup.Controls.Add(Me.Sign3Label)
        Me.SerialGroup.Controls.Add(Me.PaidAmountBox)
        Me.SerialGroup.Controls.Add(Me.PaidAmountLabel)
        Me.SerialGroup.Controls.Add(Me.TransactionIdBox)
        Me.SerialGroup.Controls.Add(Me.TransactionIdLabel)
        Me.SerialGroup.Controls.Add(Me.PayModeCombo)
        Me.SerialGroup.Controls.Add(Me.PayModeLabel)
        Me.SerialGroup.Location = New System.Drawing.Point(612, 428)
        Me.SerialGroup.Name = "GroupBox8"
        Me.SerialGroup.Size = New System.Drawing.Size(243, 153)
        Me.SerialGroup.TabIndex = 197
        Me.SerialGroup.TabStop = False
        Me.SerialGroup.Text = "Payment"
        '
        'Sign4Label
        '
        Me.Sign4Label.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.Sign4Label.ForeColor = System.Drawing.Color.White
        Me.Sign4Label.Location = New System.Drawing.Point(81, 120)
        Me.Sign4Label.Name = "lblsign4"
        Me.Sign4Label.Size = New System.Drawing.Size(30, 23)
        Me.Sign4Label.TabIndex = 222
        Me.Sign4Label.Text = "Rs."
        Me.Sign4Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BalanceBox
        '
        Me.BalanceBox.Enabled = False
        Me.BalanceBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.BalanceBox.Location = New System.Drawing.Point(110, 120)
        Me.BalanceBox.MaxLength = 20
        Me.BalanceBox.Name = "txtbalance"
        Me.BalanceBox.Size = New System.Drawing.Size(118, 23)
        Me.BalanceBox.TabIndex = 210
        Me.BalanceBox.TabStop = False
        '
        'BalanceLabel
        '
        Me.BalanceLabel.AutoSize = True
        Me.BalanceLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.BalanceLabel.Location = New System.Drawing.Point(12, 123)
        Me.BalanceLabel.Name = "Label34"
        Me.BalanceLabel.Size = New System.Drawing.Size(48, 15)
        Me.BalanceLabel.TabIndex = 221
        Me.BalanceLabel.Text = "Balance"
        '
        'Sign3Label
        '
        Me.Sign3Label.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.Sign3Label.ForeColor = System.Drawing.Color.White
        Me.Sign3Label.Location = New System.Drawing.Point(81, 86)
        Me.Sign3Label.Name = "lblsign3"
        Me.Sign3Label.Size = New System.Drawing.Size(30, 23)
        Me.Sign3Label.TabIndex = 219
        Me.Sign3Label.Text = "Rs."
        Me.Sign3Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PaidAmountBox
        '
        Me.PaidAmountBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.PaidAmountBox.Location = New System.Drawing.Point(110, 86)
        Me.PaidAmountBox.MaxLength = 10
        Me.PaidAmountBox.Name = "txtpaidamt"
        Me.PaidAmountBox.Size = New System.Drawing.Size(118, 23)
        Me.PaidAmountBox.TabIndex = 209
        '
        'PaidAmountLabel
        '
        Me.PaidAmountLabel.AutoSize = True
        Me.PaidAmountLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.PaidAmountLabel.Location = New System.Drawing.Point(12, 90)
        Me.PaidAmountLabel.Name = "Label33"
        Me.PaidAmountLabel.Size = New System.Drawing.Size(51, 15)
        Me.PaidAmountLabel.TabIndex = 215
        Me.PaidAmountLabel.Text = "Amount"
        '
        'TransactionIdBox
        '
        Me.TransactionIdBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TransactionIdBox.Location = New System.Drawing.Point(81, 52)
        Me.TransactionIdBox.MaxLength = 20
        Me.TransactionIdBox.Name = "txttranid"
        Me.TransactionIdBox.Size = New System.Drawing.Size(147, 23)
        Me.TransactionIdBox.TabIndex = 208
        '
        'TransactionIdLabel
        '
        Me.TransactionIdLabel.AutoSize = True
        Me.TransactionIdLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TransactionIdLabel.Location = New System.Drawing.Point(12, 55)
        Me.TransactionIdLabel.Name = "lbltranid"
        Me.TransactionIdLabel.Size = New System.Drawing.Size(59, 15)
        Me.TransactionIdLabel.TabIndex = 214
        Me.TransactionIdLabel.Text = "Reference"
        '
        'PayModeCombo
        '
        Me.PayModeCombo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.PayModeCombo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.PayModeCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PayModeCombo.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.PayModeCombo.FormattingEnabled = True
        Me.PayModeCombo.Items.AddRange(New Object() {"Cash"})
        Me.PayModeCombo.Location = New System.Drawing.Point(81, 18)
        Me.PayModeCombo.MaxLength = 50
        Me.PayModeCombo.Name = "cmbpaymode"
        Me.PayModeCombo.Size = New System.Drawing.Size(147, 23)
        Me.PayModeCombo.TabIndex = 207
        '
        'PayModeLabel
        '
        Me.PayModeLabel.AutoSize = True
        Me.PayModeLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.PayModeLabel.Location = New System.Drawing.Point(12, 22)
        Me.PayModeLabel.Name = "Label28"
        Me.PayModeLabel.Size = New System.Drawing.Size(38, 15)
        Me.PayModeLabel.TabIndex = 206
        Me.PayModeLabel.Text = "Mode"
        '
        'DetailsGroup
        '
        Me.DetailsGroup.Controls.Add(Me.RemarksBox)
        Me.DetailsGroup.Location = New System.Drawing.Point(339, 431)
        Me.DetailsGroup.Name = "GroupBox6"
        Me.DetailsGroup.Size = New System.Drawing.Size(262, 85)
        Me.DetailsGroup.TabIndex = 196
        Me.DetailsGroup.TabStop = False
        Me.DetailsGroup.Text = "Remarks (Private Use)"
        '
        'RemarksBox
        '
        Me.RemarksBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.RemarksBox.Location = New System.Drawing.Point(7, 19)
        Me.RemarksBox.MaxLength = 150
        Me.RemarksBox.Multiline = True
        Me.RemarksBox.Name = "txtremarks"
        Me.RemarksBox.Size = New System.Drawing.Size(248, 55)
        Me.RemarksBox.TabIndex = 195
        '
        'BillGroupBox
        '
        Me.BillGroupBox.Controls.Add(Me.BillNumberBox)
        Me.BillGroupBox.Controls.Add(Me.BillNumberLabel)
        Me.BillGroupBox.Controls.Add(Me.ErrorStateIcon)
        Me.BillGroupBox.Controls.Add(Me.StateCombo)
        Me.BillGroupBox.Controls.Add(Me.UnitLabel)
        Me.BillGroupBox.Controls.Add(Me.ReferenceLabel)
        Me.BillGroupBox.Controls.Add(Me.EighteenthCaptionLabel)
        Me.BillGroupBox.Controls.Add(Me.VendorComboBox)
        Me.BillGroupBox.Controls.Add(Me.PurchaseTypeComboBox)
        Me.BillGroupBox.Controls.Add(Me.VendorErrorIcon)
        Me.BillGroupBox.Controls.Add(Me.FourthCaptionLabel)
        Me.BillGroupBox.Controls.Add(Me.TwentyFifthCaptionLabel)
        Me.BillGroupBox.Controls.Add(Me.DatePicker)
        Me.BillGroupBox.Controls.Add(Me.SecondCaptionLabel)
        Me.BillGroupBox.Controls.Add(Me.TwentyFourthCaptionLabel)
        Me.BillGroupBox.Controls.Add(Me.BillNoBox)
        Me.BillGroupBox.Controls.Add(Me.FirstCaptionLabel)
        Me.BillGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.BillGroupBox.Location = New System.Drawing.Point(6, 6)
        Me.BillGroupBox.Name = "GroupBox7"
        Me.BillGroupBox.Size = New System.Drawing.Size(1140, 97)
        Me.BillGroupBox.TabIndex = 190
        Me.BillGroupBox.TabStop = False
        Me.BillGroupBox.Text = "Purchase return bill information"
        '
        'BillNumberBox
        '
        Me.BillNumberBox.Location = New System.Drawing.Point(878, 61)
        Me.BillNumberBox.MaxLength = 20
        Me.BillNumberBox.Name = "txtpbillno"
        Me.BillNumberBox.Size = New System.Drawing.Size(220, 23)
        Me.BillNumberBox.TabIndex = 5
        '
        'BillNumberLabel
        '
        Me.BillNumberLabel.AutoSize = True
        Me.BillNumberLabel.Location = New System.Drawing.Point(761, 64)
        Me.BillNumberLabel.Name = "Label3"
        Me.BillNumberLabel.Size = New System.Drawing.Size(96, 15)
        Me.BillNumberLabel.TabIndex = 167
        Me.BillNumberLabel.Text = "Purchase Bill No."
        '
        'ErrorStateIcon
        '
        Me.ErrorStateIcon.Image = ImageResources.IconError24
        Me.ErrorStateIcon.Location = New System.Drawing.Point(353, 60)
        Me.ErrorStateIcon.Name = "ErrorState"
        Me.ErrorStateIcon.Size = New System.Drawing.Size(24, 24)
        Me.ErrorStateIcon.TabIndex = 165
        Me.ErrorStateIcon.TabStop = False
        Me.ErrorStateIcon.Visible = False
        '
        'StateCombo
        '
        Me.StateCombo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.StateCombo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.StateCombo.FormattingEnabled = True
        Me.StateCombo.Items.AddRange(New Object() {"Andaman and Nicobar", "Andhra Pradesh", "Arunachal Pradesh", "Assam", "Bihar", "Chandigarh", "Chhattisgarh", "Dadra and Nagar Haveli", "Daman and Diu", "Delhi", "Goa", "Gujarat", "Haryana", "Himachal Pradesh", "Jammu and Kashmir", "Jharkhand", "Karnataka", "Kerala", "Lakshadweep", "Madhya Pradesh", "Maharashtra", "Manipur", "Meghalaya", "Mizoram", "Nagaland", "Odisha", "Puducherry", "Punjab", "Rajasthan", "Sikkim", "Tamil Nadu", "Telangana", "Tripura", "Uttar Pradesh", "Uttarakhand", "West Bengal"})
        Me.StateCombo.Location = New System.Drawing.Point(127, 61)
        Me.StateCombo.MaxLength = 50
        Me.StateCombo.Name = "cmbstate"
        Me.StateCombo.Size = New System.Drawing.Size(220, 23)
        Me.StateCombo.TabIndex = 3
        '
        'UnitLabel
        '
        Me.UnitLabel.AutoSize = True
        Me.UnitLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UnitLabel.ForeColor = System.Drawing.Color.Red
        Me.UnitLabel.Location = New System.Drawing.Point(95, 61)
        Me.UnitLabel.Name = "Label5"
        Me.UnitLabel.Size = New System.Drawing.Size(12, 15)
        Me.UnitLabel.TabIndex = 164
        Me.UnitLabel.Text = "*"
        '
        'ReferenceLabel
        '
        Me.ReferenceLabel.AutoSize = True
        Me.ReferenceLabel.Location = New System.Drawing.Point(10, 64)
        Me.ReferenceLabel.Name = "Label15"
        Me.ReferenceLabel.Size = New System.Drawing.Size(88, 15)
        Me.ReferenceLabel.TabIndex = 163
        Me.ReferenceLabel.Text = "Place of Supply"
        '
        'VendorErrorIcon
        '
        Me.VendorErrorIcon.Image = ImageResources.IconError24
        Me.VendorErrorIcon.Location = New System.Drawing.Point(1104, 27)
        Me.VendorErrorIcon.Name = "ErrorVendor"
        Me.VendorErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.VendorErrorIcon.TabIndex = 136
        Me.VendorErrorIcon.TabStop = False
        Me.VendorErrorIcon.Visible = False
        '
        'FourthCaptionLabel
        '
        Me.FourthCaptionLabel.AutoSize = True
        Me.FourthCaptionLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FourthCaptionLabel.ForeColor = System.Drawing.Color.Red
        Me.FourthCaptionLabel.Location = New System.Drawing.Point(843, 31)
        Me.FourthCaptionLabel.Name = "Label4"
        Me.FourthCaptionLabel.Size = New System.Drawing.Size(12, 15)
        Me.FourthCaptionLabel.TabIndex = 129
        Me.FourthCaptionLabel.Text = "*"
        '
        'TwentyFifthCaptionLabel
        '
        Me.TwentyFifthCaptionLabel.AutoSize = True
        Me.TwentyFifthCaptionLabel.Location = New System.Drawing.Point(761, 34)
        Me.TwentyFifthCaptionLabel.Name = "Label25"
        Me.TwentyFifthCaptionLabel.Size = New System.Drawing.Size(85, 15)
        Me.TwentyFifthCaptionLabel.TabIndex = 30
        Me.TwentyFifthCaptionLabel.Text = "Supplier Name"
        '
        'DatePicker
        '
        Me.DatePicker.CustomFormat = "dd-MMMM-yyyy"
        Me.DatePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DatePicker.Location = New System.Drawing.Point(496, 28)
        Me.DatePicker.Name = "dtpdate"
        Me.DatePicker.Size = New System.Drawing.Size(220, 23)
        Me.DatePicker.TabIndex = 1
        '
        'SecondCaptionLabel
        '
        Me.SecondCaptionLabel.AutoSize = True
        Me.SecondCaptionLabel.Location = New System.Drawing.Point(10, 31)
        Me.SecondCaptionLabel.Name = "Label2"
        Me.SecondCaptionLabel.Size = New System.Drawing.Size(69, 15)
        Me.SecondCaptionLabel.TabIndex = 45
        Me.SecondCaptionLabel.Text = "Return Type"
        '
        'TwentyFourthCaptionLabel
        '
        Me.TwentyFourthCaptionLabel.AutoSize = True
        Me.TwentyFourthCaptionLabel.Location = New System.Drawing.Point(401, 32)
        Me.TwentyFourthCaptionLabel.Name = "Label24"
        Me.TwentyFourthCaptionLabel.Size = New System.Drawing.Size(31, 15)
        Me.TwentyFourthCaptionLabel.TabIndex = 12
        Me.TwentyFourthCaptionLabel.Text = "Date"
        '
        'BillNoBox
        '
        Me.BillNoBox.Location = New System.Drawing.Point(496, 61)
        Me.BillNoBox.MaxLength = 20
        Me.BillNoBox.Name = "txtbillno"
        Me.BillNoBox.Size = New System.Drawing.Size(220, 23)
        Me.BillNoBox.TabIndex = 4
        '
        'FirstCaptionLabel
        '
        Me.FirstCaptionLabel.AutoSize = True
        Me.FirstCaptionLabel.Location = New System.Drawing.Point(401, 64)
        Me.FirstCaptionLabel.Name = "Label1"
        Me.FirstCaptionLabel.Size = New System.Drawing.Size(83, 15)
        Me.FirstCaptionLabel.TabIndex = 10
        Me.FirstCaptionLabel.Text = "Return Bill No."
        '
        'ShippingErrorIcon
        '
        Me.ShippingErrorIcon.Image = ImageResources.IconError24
        Me.ShippingErrorIcon.Location = New System.Drawing.Point(191, 443)
        Me.ShippingErrorIcon.Name = "ErrorShipping"
        Me.ShippingErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.ShippingErrorIcon.TabIndex = 200
        Me.ShippingErrorIcon.TabStop = False
        Me.ShippingErrorIcon.Visible = False
        '
        'BillInfoGroupBox
        '
        Me.BillInfoGroupBox.Controls.Add(Me.UomErrorPicture)
        Me.BillInfoGroupBox.Controls.Add(Me.DiscountLabel)
        Me.BillInfoGroupBox.Controls.Add(Me.ItemsList)
        Me.BillInfoGroupBox.Controls.Add(Me.DescriptionLabel)
        Me.BillInfoGroupBox.Controls.Add(Me.ProductDescriptionBox)
        Me.BillInfoGroupBox.Controls.Add(Me.AddItemLink)
        Me.BillInfoGroupBox.Controls.Add(Me.ItemTaxCombo)
        Me.BillInfoGroupBox.Controls.Add(Me.ItemLabel)
        Me.BillInfoGroupBox.Controls.Add(Me.ItemBox)
        Me.BillInfoGroupBox.Controls.Add(Me.BarcodeLabel)
        Me.BillInfoGroupBox.Controls.Add(Me.CessCombo)
        Me.BillInfoGroupBox.Controls.Add(Me.CessLabel)
        Me.BillInfoGroupBox.Controls.Add(Me.ProductDiscountLabel)
        Me.BillInfoGroupBox.Controls.Add(Me.ProductDiscountBox)
        Me.BillInfoGroupBox.Controls.Add(Me.ProductDiscountUnitLabel)
        Me.BillInfoGroupBox.Controls.Add(Me.CodeBox)
        Me.BillInfoGroupBox.Controls.Add(Me.TaggingTextLabel)
        Me.BillInfoGroupBox.Controls.Add(Me.CodeRadio)
        Me.BillInfoGroupBox.Controls.Add(Me.TaggingRadio)
        Me.BillInfoGroupBox.Controls.Add(Me.UnitCombo)
        Me.BillInfoGroupBox.Controls.Add(Me.SignatureTwoLabel)
        Me.BillInfoGroupBox.Controls.Add(Me.SignatureOneLabel)
        Me.BillInfoGroupBox.Controls.Add(Me.NineteenthCaptionLabel)
        Me.BillInfoGroupBox.Controls.Add(Me.AmountErrorIcon)
        Me.BillInfoGroupBox.Controls.Add(Me.SixteenthCaptionLabel)
        Me.BillInfoGroupBox.Controls.Add(Me.PurchasePriceErrorIcon)
        Me.BillInfoGroupBox.Controls.Add(Me.QuantityErrorIcon)
        Me.BillInfoGroupBox.Controls.Add(Me.ProductErrorIcon)
        Me.BillInfoGroupBox.Controls.Add(Me.TwelfthCaptionLabel)
        Me.BillInfoGroupBox.Controls.Add(Me.TenthCaptionLabel)
        Me.BillInfoGroupBox.Controls.Add(Me.AddButton)
        Me.BillInfoGroupBox.Controls.Add(Me.EleventhCaptionLabel)
        Me.BillInfoGroupBox.Controls.Add(Me.ItemsGrid)
        Me.BillInfoGroupBox.Controls.Add(Me.TotalPriceBox)
        Me.BillInfoGroupBox.Controls.Add(Me.NinthCaptionLabel)
        Me.BillInfoGroupBox.Controls.Add(Me.PurchasePriceBox)
        Me.BillInfoGroupBox.Controls.Add(Me.EighthCaptionLabel)
        Me.BillInfoGroupBox.Controls.Add(Me.SeventhCaptionLabel)
        Me.BillInfoGroupBox.Controls.Add(Me.QuantityBox)
        Me.BillInfoGroupBox.Controls.Add(Me.SixthCaptionLabel)
        Me.BillInfoGroupBox.Controls.Add(Me.ProductComboBox)
        Me.BillInfoGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.BillInfoGroupBox.Location = New System.Drawing.Point(6, 109)
        Me.BillInfoGroupBox.Name = "GroupBox1"
        Me.BillInfoGroupBox.Size = New System.Drawing.Size(1140, 313)
        Me.BillInfoGroupBox.TabIndex = 191
        Me.BillInfoGroupBox.TabStop = False
        Me.BillInfoGroupBox.Text = "Particulars"
        '
        'UomErrorPicture
        '
        Me.UomErrorPicture.Image = ImageResources.IconError16
        Me.UomErrorPicture.Location = New System.Drawing.Point(514, 18)
        Me.UomErrorPicture.Name = "ErrorUoM"
        Me.UomErrorPicture.Size = New System.Drawing.Size(16, 16)
        Me.UomErrorPicture.TabIndex = 311
        Me.UomErrorPicture.TabStop = False
        Me.UomErrorPicture.Visible = False
        '
        'DiscountLabel
        '
        Me.DiscountLabel.AutoSize = True
        Me.DiscountLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DiscountLabel.ForeColor = System.Drawing.Color.Red
        Me.DiscountLabel.Location = New System.Drawing.Point(479, 16)
        Me.DiscountLabel.Name = "Label40"
        Me.DiscountLabel.Size = New System.Drawing.Size(12, 15)
        Me.DiscountLabel.TabIndex = 310
        Me.DiscountLabel.Text = "*"
        '
        'ItemsList
        '
        Me.ItemsList.CausesValidation = False
        Me.ItemsList.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ItemsList.ItemHeight = 15
        Me.ItemsList.Location = New System.Drawing.Point(178, 61)
        Me.ItemsList.Name = "listitems"
        Me.ItemsList.Size = New System.Drawing.Size(269, 199)
        Me.ItemsList.TabIndex = 275
        Me.ItemsList.TabStop = False
        Me.ItemsList.UseTabStops = False
        Me.ItemsList.Visible = False
        '
        'DescriptionLabel
        '
        Me.DescriptionLabel.AutoSize = True
        Me.DescriptionLabel.BackColor = System.Drawing.Color.White
        Me.DescriptionLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.DescriptionLabel.ForeColor = System.Drawing.Color.Gray
        Me.DescriptionLabel.Location = New System.Drawing.Point(181, 71)
        Me.DescriptionLabel.Name = "lbldescription"
        Me.DescriptionLabel.Size = New System.Drawing.Size(91, 13)
        Me.DescriptionLabel.TabIndex = 279
        Me.DescriptionLabel.Text = "Item Description"
        '
        'ProductDescriptionBox
        '
        Me.ProductDescriptionBox.AcceptsReturn = True
        Me.ProductDescriptionBox.Location = New System.Drawing.Point(178, 66)
        Me.ProductDescriptionBox.MaxLength = 1000
        Me.ProductDescriptionBox.Multiline = True
        Me.ProductDescriptionBox.Name = "txtproddesc"
        Me.ProductDescriptionBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.ProductDescriptionBox.Size = New System.Drawing.Size(914, 36)
        Me.ProductDescriptionBox.TabIndex = 16
        '
        'AddItemLink
        '
        Me.AddItemLink.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.AddItemLink.Location = New System.Drawing.Point(335, 17)
        Me.AddItemLink.Name = "LinkItemAdd"
        Me.AddItemLink.Size = New System.Drawing.Size(112, 20)
        Me.AddItemLink.TabIndex = 277
        Me.AddItemLink.TabStop = True
        Me.AddItemLink.Text = "Add Item"
        Me.AddItemLink.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ItemTaxCombo
        '
        Me.ItemTaxCombo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ItemTaxCombo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ItemTaxCombo.FormattingEnabled = True
        Me.ItemTaxCombo.Location = New System.Drawing.Point(821, 37)
        Me.ItemTaxCombo.MaxLength = 10
        Me.ItemTaxCombo.Name = "cmbitemtax"
        Me.ItemTaxCombo.Size = New System.Drawing.Size(75, 23)
        Me.ItemTaxCombo.TabIndex = 14
        '
        'ItemLabel
        '
        Me.ItemLabel.AutoSize = True
        Me.ItemLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.ItemLabel.Location = New System.Drawing.Point(818, 19)
        Me.ItemLabel.Name = "Label31"
        Me.ItemLabel.Size = New System.Drawing.Size(41, 13)
        Me.ItemLabel.TabIndex = 277
        Me.ItemLabel.Text = "Tax (%)"
        '
        'ItemBox
        '
        Me.ItemBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ItemBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.ItemBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ItemBox.Location = New System.Drawing.Point(178, 37)
        Me.ItemBox.MaxLength = 100
        Me.ItemBox.Name = "txtitem"
        Me.ItemBox.Size = New System.Drawing.Size(269, 23)
        Me.ItemBox.TabIndex = 9
        '
        'BarcodeLabel
        '
        Me.BarcodeLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.BarcodeLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BarcodeLabel.ForeColor = System.Drawing.Color.White
        Me.BarcodeLabel.Location = New System.Drawing.Point(10, 37)
        Me.BarcodeLabel.Name = "lblbarcode"
        Me.BarcodeLabel.Size = New System.Drawing.Size(30, 23)
        Me.BarcodeLabel.TabIndex = 210
        Me.BarcodeLabel.Text = "lllllll"
        Me.BarcodeLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CessCombo
        '
        Me.CessCombo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.CessCombo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CessCombo.FormattingEnabled = True
        Me.CessCombo.Location = New System.Drawing.Point(902, 37)
        Me.CessCombo.MaxLength = 10
        Me.CessCombo.Name = "cmbcess"
        Me.CessCombo.Size = New System.Drawing.Size(75, 23)
        Me.CessCombo.TabIndex = 15
        '
        'CessLabel
        '
        Me.CessLabel.AutoSize = True
        Me.CessLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.CessLabel.Location = New System.Drawing.Point(899, 19)
        Me.CessLabel.Name = "Label38"
        Me.CessLabel.Size = New System.Drawing.Size(48, 13)
        Me.CessLabel.TabIndex = 208
        Me.CessLabel.Text = "Cess (%)"
        '
        'ProductDiscountLabel
        '
        Me.ProductDiscountLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.ProductDiscountLabel.ForeColor = System.Drawing.Color.White
        Me.ProductDiscountLabel.Location = New System.Drawing.Point(785, 37)
        Me.ProductDiscountLabel.Name = "Label35"
        Me.ProductDiscountLabel.Size = New System.Drawing.Size(30, 23)
        Me.ProductDiscountLabel.TabIndex = 207
        Me.ProductDiscountLabel.Text = "%"
        Me.ProductDiscountLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ProductDiscountBox
        '
        Me.ProductDiscountBox.Location = New System.Drawing.Point(740, 37)
        Me.ProductDiscountBox.MaxLength = 5
        Me.ProductDiscountBox.Name = "txtproddisc"
        Me.ProductDiscountBox.Size = New System.Drawing.Size(49, 23)
        Me.ProductDiscountBox.TabIndex = 13
        '
        'ProductDiscountUnitLabel
        '
        Me.ProductDiscountUnitLabel.AutoSize = True
        Me.ProductDiscountUnitLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.ProductDiscountUnitLabel.Location = New System.Drawing.Point(737, 19)
        Me.ProductDiscountUnitLabel.Name = "Label36"
        Me.ProductDiscountUnitLabel.Size = New System.Drawing.Size(49, 13)
        Me.ProductDiscountUnitLabel.TabIndex = 206
        Me.ProductDiscountUnitLabel.Text = "Disc. (%)"
        '
        'CodeBox
        '
        Me.CodeBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CodeBox.Location = New System.Drawing.Point(39, 37)
        Me.CodeBox.MaxLength = 20
        Me.CodeBox.Name = "txtcode"
        Me.CodeBox.Size = New System.Drawing.Size(121, 23)
        Me.CodeBox.TabIndex = 8
        '
        'TaggingTextLabel
        '
        Me.TaggingTextLabel.AutoSize = True
        Me.TaggingTextLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.TaggingTextLabel.Location = New System.Drawing.Point(10, 21)
        Me.TaggingTextLabel.Name = "lbltaggingtext"
        Me.TaggingTextLabel.Size = New System.Drawing.Size(135, 13)
        Me.TaggingTextLabel.TabIndex = 192
        Me.TaggingTextLabel.Text = "Barcode / Serial No. / Tag"
        '
        'CodeRadio
        '
        Me.CodeRadio.AutoSize = True
        Me.CodeRadio.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.CodeRadio.Location = New System.Drawing.Point(83, 67)
        Me.CodeRadio.Name = "rbcode"
        Me.CodeRadio.Size = New System.Drawing.Size(77, 17)
        Me.CodeRadio.TabIndex = 7
        Me.CodeRadio.Text = "Item Code"
        Me.CodeRadio.UseVisualStyleBackColor = True
        '
        'TaggingRadio
        '
        Me.TaggingRadio.AutoSize = True
        Me.TaggingRadio.Checked = True
        Me.TaggingRadio.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.TaggingRadio.Location = New System.Drawing.Point(10, 67)
        Me.TaggingRadio.Name = "rbtagging"
        Me.TaggingRadio.Size = New System.Drawing.Size(68, 17)
        Me.TaggingRadio.TabIndex = 6
        Me.TaggingRadio.TabStop = True
        Me.TaggingRadio.Text = "Item Tag"
        Me.TaggingRadio.UseVisualStyleBackColor = True
        '
        'UnitCombo
        '
        Me.UnitCombo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.UnitCombo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.UnitCombo.FormattingEnabled = True
        Me.UnitCombo.Location = New System.Drawing.Point(458, 37)
        Me.UnitCombo.MaxLength = 10
        Me.UnitCombo.Name = "cmbuom"
        Me.UnitCombo.Size = New System.Drawing.Size(75, 23)
        Me.UnitCombo.TabIndex = 10
        '
        'SignatureTwoLabel
        '
        Me.SignatureTwoLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.SignatureTwoLabel.ForeColor = System.Drawing.Color.White
        Me.SignatureTwoLabel.Location = New System.Drawing.Point(988, 37)
        Me.SignatureTwoLabel.Name = "lblsign2"
        Me.SignatureTwoLabel.Size = New System.Drawing.Size(30, 23)
        Me.SignatureTwoLabel.TabIndex = 184
        Me.SignatureTwoLabel.Text = "Rs."
        Me.SignatureTwoLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SignatureOneLabel
        '
        Me.SignatureOneLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.SignatureOneLabel.ForeColor = System.Drawing.Color.White
        Me.SignatureOneLabel.Location = New System.Drawing.Point(625, 37)
        Me.SignatureOneLabel.Name = "lblsign1"
        Me.SignatureOneLabel.Size = New System.Drawing.Size(30, 23)
        Me.SignatureOneLabel.TabIndex = 183
        Me.SignatureOneLabel.Text = "Rs."
        Me.SignatureOneLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'NineteenthCaptionLabel
        '
        Me.NineteenthCaptionLabel.AutoSize = True
        Me.NineteenthCaptionLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NineteenthCaptionLabel.ForeColor = System.Drawing.Color.Red
        Me.NineteenthCaptionLabel.Location = New System.Drawing.Point(1032, 16)
        Me.NineteenthCaptionLabel.Name = "Label19"
        Me.NineteenthCaptionLabel.Size = New System.Drawing.Size(12, 15)
        Me.NineteenthCaptionLabel.TabIndex = 144
        Me.NineteenthCaptionLabel.Text = "*"
        '
        'AmountErrorIcon
        '
        Me.AmountErrorIcon.Image = ImageResources.IconError16
        Me.AmountErrorIcon.Location = New System.Drawing.Point(1076, 18)
        Me.AmountErrorIcon.Name = "ErrorAmount"
        Me.AmountErrorIcon.Size = New System.Drawing.Size(16, 16)
        Me.AmountErrorIcon.TabIndex = 143
        Me.AmountErrorIcon.TabStop = False
        Me.AmountErrorIcon.Visible = False
        '
        'SixteenthCaptionLabel
        '
        Me.SixteenthCaptionLabel.AutoSize = True
        Me.SixteenthCaptionLabel.Location = New System.Drawing.Point(536, 19)
        Me.SixteenthCaptionLabel.Name = "Label16"
        Me.SixteenthCaptionLabel.Size = New System.Drawing.Size(53, 15)
        Me.SixteenthCaptionLabel.TabIndex = 139
        Me.SixteenthCaptionLabel.Text = "Quantity"
        '
        'PurchasePriceErrorIcon
        '
        Me.PurchasePriceErrorIcon.Image = ImageResources.IconError16
        Me.PurchasePriceErrorIcon.Location = New System.Drawing.Point(713, 18)
        Me.PurchasePriceErrorIcon.Name = "ErrorPurchasePrice"
        Me.PurchasePriceErrorIcon.Size = New System.Drawing.Size(16, 16)
        Me.PurchasePriceErrorIcon.TabIndex = 136
        Me.PurchasePriceErrorIcon.TabStop = False
        Me.PurchasePriceErrorIcon.Visible = False
        '
        'QuantityErrorIcon
        '
        Me.QuantityErrorIcon.Image = ImageResources.IconError16
        Me.QuantityErrorIcon.Location = New System.Drawing.Point(598, 18)
        Me.QuantityErrorIcon.Name = "ErrorQuantity"
        Me.QuantityErrorIcon.Size = New System.Drawing.Size(16, 16)
        Me.QuantityErrorIcon.TabIndex = 135
        Me.QuantityErrorIcon.TabStop = False
        Me.QuantityErrorIcon.Visible = False
        '
        'ProductErrorIcon
        '
        Me.ProductErrorIcon.Image = ImageResources.IconError16
        Me.ProductErrorIcon.Location = New System.Drawing.Point(255, 18)
        Me.ProductErrorIcon.Name = "ErrorProduct"
        Me.ProductErrorIcon.Size = New System.Drawing.Size(16, 16)
        Me.ProductErrorIcon.TabIndex = 134
        Me.ProductErrorIcon.TabStop = False
        Me.ProductErrorIcon.Visible = False
        '
        'TwelfthCaptionLabel
        '
        Me.TwelfthCaptionLabel.AutoSize = True
        Me.TwelfthCaptionLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TwelfthCaptionLabel.ForeColor = System.Drawing.Color.Red
        Me.TwelfthCaptionLabel.Location = New System.Drawing.Point(701, 16)
        Me.TwelfthCaptionLabel.Name = "Label12"
        Me.TwelfthCaptionLabel.Size = New System.Drawing.Size(12, 15)
        Me.TwelfthCaptionLabel.TabIndex = 133
        Me.TwelfthCaptionLabel.Text = "*"
        '
        'TenthCaptionLabel
        '
        Me.TenthCaptionLabel.AutoSize = True
        Me.TenthCaptionLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TenthCaptionLabel.ForeColor = System.Drawing.Color.Red
        Me.TenthCaptionLabel.Location = New System.Drawing.Point(237, 16)
        Me.TenthCaptionLabel.Name = "Label10"
        Me.TenthCaptionLabel.Size = New System.Drawing.Size(12, 15)
        Me.TenthCaptionLabel.TabIndex = 131
        Me.TenthCaptionLabel.Text = "*"
        '
        'AddButton
        '
        Me.AddButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.AddButton.FlatAppearance.BorderSize = 0
        Me.AddButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.AddButton.Image = ImageResources.IconAddNew35
        Me.AddButton.Location = New System.Drawing.Point(1102, 44)
        Me.AddButton.Name = "btnadd"
        Me.AddButton.Size = New System.Drawing.Size(35, 35)
        Me.AddButton.TabIndex = 17
        Me.ToolTip.SetToolTip(Me.AddButton, "Ctrl + A")
        Me.AddButton.UseVisualStyleBackColor = True
        '
        'EleventhCaptionLabel
        '
        Me.EleventhCaptionLabel.AutoSize = True
        Me.EleventhCaptionLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EleventhCaptionLabel.ForeColor = System.Drawing.Color.Red
        Me.EleventhCaptionLabel.Location = New System.Drawing.Point(586, 16)
        Me.EleventhCaptionLabel.Name = "Label11"
        Me.EleventhCaptionLabel.Size = New System.Drawing.Size(12, 15)
        Me.EleventhCaptionLabel.TabIndex = 132
        Me.EleventhCaptionLabel.Text = "*"
        '
        'ItemsGrid
        '
        Me.ItemsGrid.AllowUserToAddRows = False
        Me.ItemsGrid.AllowUserToDeleteRows = False
        Me.ItemsGrid.AllowUserToResizeColumns = False
        Me.ItemsGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle40.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.ItemsGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle40
        Me.ItemsGrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.ItemsGrid.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.ItemsGrid.BackgroundColor = System.Drawing.SystemColors.Info
        Me.ItemsGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ItemsGrid.CausesValidation = False
        Me.ItemsGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle41.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle41.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle41.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle41.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle41.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle41.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle41.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle41.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ItemsGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle41
        Me.ItemsGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ItemsGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SerialNoColumn2, Me.SessionColumn, Me.QuantityColumn, Me.UomColumn, Me.PurchasePriceColumn, Me.DiscountColumn, Me.TaxColumn, Me.CessColumn, Me.TotalPriceColumn})
        DataGridViewCellStyle42.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle42.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle42.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle42.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle42.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle42.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle42.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ItemsGrid.DefaultCellStyle = DataGridViewCellStyle42
        Me.ItemsGrid.EnableHeadersVisualStyles = False
        Me.ItemsGrid.Location = New System.Drawing.Point(6, 108)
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
        Me.ItemsGrid.Size = New System.Drawing.Size(1128, 197)
        Me.ItemsGrid.TabIndex = 51
        Me.ItemsGrid.TabStop = False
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
        'SessionColumn
        '
        Me.SessionColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SessionColumn.DataPropertyName = "ItemNameDescription"
        DataGridViewCellStyle43.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle43.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.SessionColumn.DefaultCellStyle = DataGridViewCellStyle43
        Me.SessionColumn.FillWeight = 97.46193!
        Me.SessionColumn.HeaderText = "Item Name"
        Me.SessionColumn.Name = "Session"
        Me.SessionColumn.ReadOnly = True
        Me.SessionColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.SessionColumn.Width = 332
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
        Me.DiscountColumn.HeaderText = "Disc (%)"
        Me.DiscountColumn.Name = "Disc"
        Me.DiscountColumn.ReadOnly = True
        Me.DiscountColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DiscountColumn.Width = 75
        '
        'TaxColumn
        '
        Me.TaxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.TaxColumn.DataPropertyName = "IGSTRate"
        Me.TaxColumn.HeaderText = "Tax (%)"
        Me.TaxColumn.Name = "Tax"
        Me.TaxColumn.ReadOnly = True
        Me.TaxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.TaxColumn.Width = 75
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
        Me.TotalPriceColumn.HeaderText = "Amount"
        Me.TotalPriceColumn.Name = "TotalPrice"
        Me.TotalPriceColumn.ReadOnly = True
        Me.TotalPriceColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.TotalPriceColumn.Width = 160
        '
        'MainTabs
        '
        Me.MainTabs.Controls.Add(Me.MainTab)
        Me.MainTabs.Controls.Add(Me.SerialsTab)
        Me.MainTabs.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.MainTabs.Location = New System.Drawing.Point(12, 12)
        Me.MainTabs.Name = "TabControl1"
        Me.MainTabs.SelectedIndex = 0
        Me.MainTabs.Size = New System.Drawing.Size(1160, 651)
        Me.MainTabs.TabIndex = 1
        '
        'GridContextMenu
        '
        Me.GridContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EditSerialMenuItem, Me.DeleteSerialMenuItem})
        Me.GridContextMenu.Name = "ContextMenuStrip1"
        Me.GridContextMenu.Size = New System.Drawing.Size(171, 48)
        Me.GridContextMenu.Text = "Manage Subscription"
        '
        'EditSerialMenuItem
        '
        Me.EditSerialMenuItem.BackColor = System.Drawing.Color.White
        Me.EditSerialMenuItem.Image = ImageResources.IconInfoPopup24
        Me.EditSerialMenuItem.Name = "EditSerialToolStripMenuItem1"
        Me.EditSerialMenuItem.ShortcutKeyDisplayString = ""
        Me.EditSerialMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.EditSerialMenuItem.Text = "Edit Product Serial"
        '
        'DeleteSerialMenuItem
        '
        Me.DeleteSerialMenuItem.BackColor = System.Drawing.Color.White
        Me.DeleteSerialMenuItem.ForeColor = System.Drawing.Color.Red
        Me.DeleteSerialMenuItem.Image = ImageResources.IconDelete24
        Me.DeleteSerialMenuItem.Name = "DeleteToolStripMenuItem2"
        Me.DeleteSerialMenuItem.ShortcutKeyDisplayString = ""
        Me.DeleteSerialMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.DeleteSerialMenuItem.Text = "Delete"
        '
        'PurchaseReturnForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1184, 676)
        Me.Controls.Add(Me.MainTabs)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmpurchasereturnentry"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Unsaved Purchase Return Bill"
        CType(Me.ProductGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutPanel.ResumeLayout(False)
        Me.RowContextMenu.ResumeLayout(False)
        CType(Me.SerialsGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SerialGroupBox.ResumeLayout(False)
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TotalsGroupBox.ResumeLayout(False)
        Me.TotalsGroupBox.PerformLayout()
        CType(Me.ErrorSerialQtyIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SerialNoErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SerialProductErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ItemGroupBox.ResumeLayout(False)
        Me.SerialsTab.ResumeLayout(False)
        Me.MainTab.ResumeLayout(False)
        Me.MainTab.PerformLayout()
        Me.ItemPanel.ResumeLayout(False)
        CType(Me.ErrorShippingTaxIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SerialGroup.ResumeLayout(False)
        Me.SerialGroup.PerformLayout()
        Me.DetailsGroup.ResumeLayout(False)
        Me.DetailsGroup.PerformLayout()
        Me.BillGroupBox.ResumeLayout(False)
        Me.BillGroupBox.PerformLayout()
        CType(Me.ErrorStateIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VendorErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ShippingErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BillInfoGroupBox.ResumeLayout(False)
        Me.BillInfoGroupBox.PerformLayout()
        CType(Me.UomErrorPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AmountErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PurchasePriceErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QuantityErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProductErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ItemsGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainTabs.ResumeLayout(False)
        Me.GridContextMenu.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
