Partial Class SupplierDebitNoteForm
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle40 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle63 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle47 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle48 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle49 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle50 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle51 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle52 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim ComponentResourceManager As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SupplierDebitNoteForm))
        Me.PurchasePriceColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GstRateColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CessColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TotalPriceColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DetailsGroupBox = New System.Windows.Forms.GroupBox()
        Me.RemarksTextBox = New System.Windows.Forms.TextBox()
        Me.ContentPanel = New System.Windows.Forms.Panel()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.CalculateButton = New System.Windows.Forms.Button()
        Me.ReminderButton = New System.Windows.Forms.Button()
        Me.DiscountColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NoteLabelA = New System.Windows.Forms.Label()
        Me.NoteLabelB = New System.Windows.Forms.Label()
        Me.ItemsListBox = New System.Windows.Forms.ListBox()
        Me.DescriptionLabel = New System.Windows.Forms.Label()
        Me.ProductDescriptionTextBox = New System.Windows.Forms.TextBox()
        Me.ItemTaxComboBox = New System.Windows.Forms.ComboBox()
        Me.LayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.ItemsGrid = New System.Windows.Forms.DataGridView()
        Me.FirstGridColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AmountColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FooterLabelA = New System.Windows.Forms.Label()
        Me.ItemTextBox = New System.Windows.Forms.TextBox()
        Me.BarcodeLabel = New System.Windows.Forms.Label()
        Me.CessComboBox = New System.Windows.Forms.ComboBox()
        Me.FooterLabelB = New System.Windows.Forms.Label()
        Me.FooterLabelC = New System.Windows.Forms.Label()
        Me.ProductDiscountTextBox = New System.Windows.Forms.TextBox()
        Me.FooterLabelD = New System.Windows.Forms.Label()
        Me.CodeTextBox = New System.Windows.Forms.TextBox()
        Me.TaggingTextLabel = New System.Windows.Forms.Label()
        Me.CodeRadioButton = New System.Windows.Forms.RadioButton()
        Me.TaggingRadioButton = New System.Windows.Forms.RadioButton()
        Me.UomComboBox = New System.Windows.Forms.ComboBox()
        Me.SignLabelTwo = New System.Windows.Forms.Label()
        Me.SignLabelOne = New System.Windows.Forms.Label()
        Me.FooterLabelE = New System.Windows.Forms.Label()
        Me.FooterLabelF = New System.Windows.Forms.Label()
        Me.HelpToolTip = New System.Windows.Forms.ToolTip(Me._components)
        Me.ItemContextMenu = New System.Windows.Forms.ContextMenuStrip(Me._components)
        Me.ModifyMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FooterLabelG = New System.Windows.Forms.Label()
        Me.BillGroupBox = New System.Windows.Forms.GroupBox()
        Me.SupplierLabel = New System.Windows.Forms.Label()
        Me.BillNumberTextBox = New System.Windows.Forms.TextBox()
        Me.FooterLabelH = New System.Windows.Forms.Label()
        Me.StateErrorIcon = New System.Windows.Forms.PictureBox()
        Me.FooterLabelI = New System.Windows.Forms.Label()
        Me.VendorComboBox = New System.Windows.Forms.ComboBox()
        Me.StateComboBox = New System.Windows.Forms.ComboBox()
        Me.FooterLabelJ = New System.Windows.Forms.Label()
        Me.MobileTextBox = New System.Windows.Forms.TextBox()
        Me.ClientErrorIcon = New System.Windows.Forms.PictureBox()
        Me.ClientNameMandatoryLabel = New System.Windows.Forms.Label()
        Me.ClientNameLabel = New System.Windows.Forms.Label()
        Me.FooterLabelK = New System.Windows.Forms.Label()
        Me.TransactionTypeBox = New System.Windows.Forms.ComboBox()
        Me.ItemLabel = New System.Windows.Forms.Label()
        Me.NoteDatePicker = New System.Windows.Forms.DateTimePicker()
        Me.NoteNumberLabel = New System.Windows.Forms.Label()
        Me.UomColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ItemsGroupBox = New System.Windows.Forms.GroupBox()
        Me.UomErrorIcon = New System.Windows.Forms.PictureBox()
        Me.AmountErrorIcon = New System.Windows.Forms.PictureBox()
        Me.PurchasePriceErrorIcon = New System.Windows.Forms.PictureBox()
        Me.QuantityErrorIcon = New System.Windows.Forms.PictureBox()
        Me.ProductErrorIcon = New System.Windows.Forms.PictureBox()
        Me.DiscountLabel = New System.Windows.Forms.Label()
        Me.AddItemButton = New System.Windows.Forms.Button()
        Me.TaxLabel = New System.Windows.Forms.Label()
        Me.ItemsGrid2 = New System.Windows.Forms.DataGridView()
        Me.SerialNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SessionColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.QuantityColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TotalPriceBox = New System.Windows.Forms.TextBox()
        Me.TotalPriceLabel = New System.Windows.Forms.Label()
        Me.PurchasePriceBox = New System.Windows.Forms.TextBox()
        Me.PurchasePriceLabel = New System.Windows.Forms.Label()
        Me.QuantityLabel = New System.Windows.Forms.Label()
        Me.QuantityBox = New System.Windows.Forms.TextBox()
        Me.ItemNameLabel = New System.Windows.Forms.Label()
        Me.TcsLabel = New System.Windows.Forms.Label()
        Me.TcsComboBox = New System.Windows.Forms.ComboBox()
        Me.DetailsGroupBox.SuspendLayout()
        Me.ContentPanel.SuspendLayout()
        Me.LayoutPanel.SuspendLayout()
        CType(Me.ItemsGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ItemContextMenu.SuspendLayout()
        Me.BillGroupBox.SuspendLayout()
        CType(Me.StateErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ItemsGroupBox.SuspendLayout()
        CType(Me.UomErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AmountErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PurchasePriceErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.QuantityErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProductErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ItemsGrid2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PurchasePriceColumn
        '
        Me.PurchasePriceColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.PurchasePriceColumn.DataPropertyName = "PurchasePrice"
        DataGridViewCellStyle1.NullValue = Nothing
        Me.PurchasePriceColumn.DefaultCellStyle = DataGridViewCellStyle1
        Me.PurchasePriceColumn.HeaderText = "Price/Unit"
        Me.PurchasePriceColumn.Name = "PurchasePrice"
        Me.PurchasePriceColumn.ReadOnly = True
        Me.PurchasePriceColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.PurchasePriceColumn.Width = 160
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
        DataGridViewCellStyle40.Format = "c"
        Me.TotalPriceColumn.DefaultCellStyle = DataGridViewCellStyle40
        Me.TotalPriceColumn.HeaderText = "Amount"
        Me.TotalPriceColumn.Name = "TotalPrice"
        Me.TotalPriceColumn.ReadOnly = True
        Me.TotalPriceColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.TotalPriceColumn.Width = 160
        '
        'DetailsGroupBox
        '
        Me.DetailsGroupBox.Controls.Add(Me.RemarksTextBox)
        Me.DetailsGroupBox.Location = New System.Drawing.Point(12, 430)
        Me.DetailsGroupBox.Name = "GroupBox4"
        Me.DetailsGroupBox.Size = New System.Drawing.Size(263, 83)
        Me.DetailsGroupBox.TabIndex = 307
        Me.DetailsGroupBox.TabStop = False
        Me.DetailsGroupBox.Text = "Remarks (Private Use)"
        '
        'RemarksTextBox
        '
        Me.RemarksTextBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.RemarksTextBox.Location = New System.Drawing.Point(9, 19)
        Me.RemarksTextBox.MaxLength = 150
        Me.RemarksTextBox.Multiline = True
        Me.RemarksTextBox.Name = "txtremarks"
        Me.RemarksTextBox.Size = New System.Drawing.Size(246, 55)
        Me.RemarksTextBox.TabIndex = 214
        '
        'ContentPanel
        '
        Me.ContentPanel.BackColor = System.Drawing.Color.Gainsboro
        Me.ContentPanel.Controls.Add(Me.SaveButton)
        Me.ContentPanel.Controls.Add(Me.CalculateButton)
        Me.ContentPanel.Controls.Add(Me.ReminderButton)
        Me.ContentPanel.Location = New System.Drawing.Point(0, 622)
        Me.ContentPanel.Name = "Panel1"
        Me.ContentPanel.Size = New System.Drawing.Size(1168, 35)
        Me.ContentPanel.TabIndex = 308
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
        Me.SaveButton.Location = New System.Drawing.Point(1024, 0)
        Me.SaveButton.Name = "btnsave"
        Me.SaveButton.Size = New System.Drawing.Size(130, 35)
        Me.SaveButton.TabIndex = 15
        Me.SaveButton.Text = "     Save"
        Me.SaveButton.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SaveButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.SaveButton.UseVisualStyleBackColor = False
        '
        'CalculateButton
        '
        Me.CalculateButton.BackColor = System.Drawing.Color.Gainsboro
        Me.CalculateButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.CalculateButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CalculateButton.FlatAppearance.BorderSize = 0
        Me.CalculateButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CalculateButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.CalculateButton.ForeColor = System.Drawing.Color.White
        Me.CalculateButton.Image = ImageResources.IconBlueCalculator20
        Me.CalculateButton.Location = New System.Drawing.Point(56, 0)
        Me.CalculateButton.Name = "btncalc"
        Me.CalculateButton.Size = New System.Drawing.Size(50, 35)
        Me.CalculateButton.TabIndex = 304
        Me.CalculateButton.TabStop = False
        Me.CalculateButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CalculateButton.UseVisualStyleBackColor = False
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
        Me.ReminderButton.UseVisualStyleBackColor = False
        '
        'DiscountColumn
        '
        Me.DiscountColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DiscountColumn.DataPropertyName = "DiscountPercent"
        Me.DiscountColumn.HeaderText = "Disc (%)"
        Me.DiscountColumn.Name = "Discount"
        Me.DiscountColumn.ReadOnly = True
        Me.DiscountColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DiscountColumn.Width = 75
        '
        'NoteLabelA
        '
        Me.NoteLabelA.AutoSize = True
        Me.NoteLabelA.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NoteLabelA.ForeColor = System.Drawing.Color.Red
        Me.NoteLabelA.Location = New System.Drawing.Point(482, 20)
        Me.NoteLabelA.Name = "Label40"
        Me.NoteLabelA.Size = New System.Drawing.Size(12, 15)
        Me.NoteLabelA.TabIndex = 308
        Me.NoteLabelA.Text = "*"
        '
        'NoteLabelB
        '
        Me.NoteLabelB.AutoSize = True
        Me.NoteLabelB.Location = New System.Drawing.Point(620, 23)
        Me.NoteLabelB.Name = "Label4"
        Me.NoteLabelB.Size = New System.Drawing.Size(84, 15)
        Me.NoteLabelB.TabIndex = 279
        Me.NoteLabelB.Text = "Purchase Price"
        '
        'ItemsListBox
        '
        Me.ItemsListBox.CausesValidation = False
        Me.ItemsListBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ItemsListBox.ItemHeight = 15
        Me.ItemsListBox.Location = New System.Drawing.Point(178, 65)
        Me.ItemsListBox.Name = "listitems"
        Me.ItemsListBox.Size = New System.Drawing.Size(269, 244)
        Me.ItemsListBox.TabIndex = 273
        Me.ItemsListBox.TabStop = False
        Me.ItemsListBox.UseTabStops = False
        Me.ItemsListBox.Visible = False
        '
        'DescriptionLabel
        '
        Me.DescriptionLabel.AutoSize = True
        Me.DescriptionLabel.BackColor = System.Drawing.Color.White
        Me.DescriptionLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.DescriptionLabel.ForeColor = System.Drawing.Color.Gray
        Me.DescriptionLabel.Location = New System.Drawing.Point(181, 72)
        Me.DescriptionLabel.Name = "lbldescription"
        Me.DescriptionLabel.Size = New System.Drawing.Size(91, 13)
        Me.DescriptionLabel.TabIndex = 278
        Me.DescriptionLabel.Text = "Item Description"
        '
        'ProductDescriptionTextBox
        '
        Me.ProductDescriptionTextBox.AcceptsReturn = True
        Me.ProductDescriptionTextBox.Location = New System.Drawing.Point(178, 69)
        Me.ProductDescriptionTextBox.MaxLength = 1000
        Me.ProductDescriptionTextBox.Multiline = True
        Me.ProductDescriptionTextBox.Name = "txtproddesc"
        Me.ProductDescriptionTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.ProductDescriptionTextBox.Size = New System.Drawing.Size(913, 36)
        Me.ProductDescriptionTextBox.TabIndex = 14
        '
        'ItemTaxComboBox
        '
        Me.ItemTaxComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ItemTaxComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ItemTaxComboBox.FormattingEnabled = True
        Me.ItemTaxComboBox.Location = New System.Drawing.Point(820, 41)
        Me.ItemTaxComboBox.MaxLength = 10
        Me.ItemTaxComboBox.Name = "cmbitemtax"
        Me.ItemTaxComboBox.Size = New System.Drawing.Size(75, 23)
        Me.ItemTaxComboBox.TabIndex = 12
        '
        'LayoutPanel
        '
        Me.LayoutPanel.AutoSize = True
        Me.LayoutPanel.ColumnCount = 1
        Me.LayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.LayoutPanel.Controls.Add(Me.ItemsGrid, 0, 0)
        Me.LayoutPanel.Location = New System.Drawing.Point(872, 425)
        Me.LayoutPanel.Name = "TableLayoutPanel1"
        Me.LayoutPanel.RowCount = 1
        Me.LayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.LayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 175.0!))
        Me.LayoutPanel.Size = New System.Drawing.Size(280, 175)
        Me.LayoutPanel.TabIndex = 309
        '
        'ItemsGrid
        '
        Me.ItemsGrid.AllowUserToAddRows = False
        Me.ItemsGrid.AllowUserToDeleteRows = False
        Me.ItemsGrid.AllowUserToResizeColumns = False
        Me.ItemsGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle63.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ItemsGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle63
        Me.ItemsGrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.ItemsGrid.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.ItemsGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ItemsGrid.CausesValidation = False
        Me.ItemsGrid.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.ItemsGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle47.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle47.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle47.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(254, Byte))
        DataGridViewCellStyle47.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle47.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle47.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle47.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle47.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ItemsGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle47
        Me.ItemsGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ItemsGrid.ColumnHeadersVisible = False
        Me.ItemsGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.FirstGridColumn, Me.AmountColumn})
        DataGridViewCellStyle48.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle48.BackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle48.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(254, Byte))
        DataGridViewCellStyle48.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle48.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle48.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle48.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ItemsGrid.DefaultCellStyle = DataGridViewCellStyle48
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
        'FirstGridColumn
        '
        Me.FirstGridColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.FirstGridColumn.DataPropertyName = "Text"
        DataGridViewCellStyle49.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.FirstGridColumn.DefaultCellStyle = DataGridViewCellStyle49
        Me.FirstGridColumn.FillWeight = 2.538071!
        Me.FirstGridColumn.HeaderText = "Text"
        Me.FirstGridColumn.Name = "DataGridViewTextBoxColumn1"
        Me.FirstGridColumn.ReadOnly = True
        Me.FirstGridColumn.Width = 120
        '
        'AmountColumn
        '
        Me.AmountColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.AmountColumn.DataPropertyName = "Amount"
        DataGridViewCellStyle50.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle50.Format = "c"
        DataGridViewCellStyle50.Padding = New System.Windows.Forms.Padding(0, 0, 15, 0)
        Me.AmountColumn.DefaultCellStyle = DataGridViewCellStyle50
        Me.AmountColumn.HeaderText = "Amount"
        Me.AmountColumn.Name = "Amount"
        Me.AmountColumn.ReadOnly = True
        Me.AmountColumn.Width = 150
        '
        'FooterLabelA
        '
        Me.FooterLabelA.AutoSize = True
        Me.FooterLabelA.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.FooterLabelA.Location = New System.Drawing.Point(817, 23)
        Me.FooterLabelA.Name = "Label31"
        Me.FooterLabelA.Size = New System.Drawing.Size(41, 13)
        Me.FooterLabelA.TabIndex = 275
        Me.FooterLabelA.Text = "Tax (%)"
        '
        'ItemTextBox
        '
        Me.ItemTextBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ItemTextBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.ItemTextBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ItemTextBox.Location = New System.Drawing.Point(178, 41)
        Me.ItemTextBox.MaxLength = 50
        Me.ItemTextBox.Name = "txtitem"
        Me.ItemTextBox.Size = New System.Drawing.Size(269, 23)
        Me.ItemTextBox.TabIndex = 7
        '
        'BarcodeLabel
        '
        Me.BarcodeLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.BarcodeLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BarcodeLabel.ForeColor = System.Drawing.Color.White
        Me.BarcodeLabel.Location = New System.Drawing.Point(7, 41)
        Me.BarcodeLabel.Name = "lblbarcode"
        Me.BarcodeLabel.Size = New System.Drawing.Size(30, 23)
        Me.BarcodeLabel.TabIndex = 211
        Me.BarcodeLabel.Text = "lllllll"
        Me.BarcodeLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CessComboBox
        '
        Me.CessComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.CessComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CessComboBox.FormattingEnabled = True
        Me.CessComboBox.Location = New System.Drawing.Point(901, 41)
        Me.CessComboBox.MaxLength = 10
        Me.CessComboBox.Name = "cmbcess"
        Me.CessComboBox.Size = New System.Drawing.Size(75, 23)
        Me.CessComboBox.TabIndex = 13
        '
        'FooterLabelB
        '
        Me.FooterLabelB.AutoSize = True
        Me.FooterLabelB.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.FooterLabelB.Location = New System.Drawing.Point(898, 23)
        Me.FooterLabelB.Name = "Label38"
        Me.FooterLabelB.Size = New System.Drawing.Size(48, 13)
        Me.FooterLabelB.TabIndex = 208
        Me.FooterLabelB.Text = "Cess (%)"
        '
        'FooterLabelC
        '
        Me.FooterLabelC.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.FooterLabelC.ForeColor = System.Drawing.Color.White
        Me.FooterLabelC.Location = New System.Drawing.Point(784, 41)
        Me.FooterLabelC.Name = "Label35"
        Me.FooterLabelC.Size = New System.Drawing.Size(30, 23)
        Me.FooterLabelC.TabIndex = 207
        Me.FooterLabelC.Text = "%"
        Me.FooterLabelC.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ProductDiscountTextBox
        '
        Me.ProductDiscountTextBox.Location = New System.Drawing.Point(739, 41)
        Me.ProductDiscountTextBox.MaxLength = 5
        Me.ProductDiscountTextBox.Name = "txtproddisc"
        Me.ProductDiscountTextBox.Size = New System.Drawing.Size(49, 23)
        Me.ProductDiscountTextBox.TabIndex = 11
        '
        'FooterLabelD
        '
        Me.FooterLabelD.AutoSize = True
        Me.FooterLabelD.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.FooterLabelD.Location = New System.Drawing.Point(736, 23)
        Me.FooterLabelD.Name = "Label36"
        Me.FooterLabelD.Size = New System.Drawing.Size(53, 13)
        Me.FooterLabelD.TabIndex = 206
        Me.FooterLabelD.Text = "Discount"
        '
        'CodeTextBox
        '
        Me.CodeTextBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CodeTextBox.Location = New System.Drawing.Point(36, 41)
        Me.CodeTextBox.MaxLength = 20
        Me.CodeTextBox.Name = "txtcode"
        Me.CodeTextBox.Size = New System.Drawing.Size(119, 23)
        Me.CodeTextBox.TabIndex = 6
        '
        'TaggingTextLabel
        '
        Me.TaggingTextLabel.AutoSize = True
        Me.TaggingTextLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.TaggingTextLabel.Location = New System.Drawing.Point(5, 25)
        Me.TaggingTextLabel.Name = "lbltaggingtext"
        Me.TaggingTextLabel.Size = New System.Drawing.Size(135, 13)
        Me.TaggingTextLabel.TabIndex = 188
        Me.TaggingTextLabel.Text = "Barcode / Serial No. / Tag"
        '
        'CodeRadioButton
        '
        Me.CodeRadioButton.AutoSize = True
        Me.CodeRadioButton.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.CodeRadioButton.Location = New System.Drawing.Point(81, 71)
        Me.CodeRadioButton.Name = "rbcode"
        Me.CodeRadioButton.Size = New System.Drawing.Size(77, 17)
        Me.CodeRadioButton.TabIndex = 5
        Me.CodeRadioButton.Text = "Item Code"
        Me.CodeRadioButton.UseVisualStyleBackColor = True
        '
        'TaggingRadioButton
        '
        Me.TaggingRadioButton.AutoSize = True
        Me.TaggingRadioButton.Checked = True
        Me.TaggingRadioButton.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.TaggingRadioButton.Location = New System.Drawing.Point(8, 71)
        Me.TaggingRadioButton.Name = "rbtagging"
        Me.TaggingRadioButton.Size = New System.Drawing.Size(68, 17)
        Me.TaggingRadioButton.TabIndex = 4
        Me.TaggingRadioButton.TabStop = True
        Me.TaggingRadioButton.Text = "Item Tag"
        Me.TaggingRadioButton.UseVisualStyleBackColor = True
        '
        'UomComboBox
        '
        Me.UomComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.UomComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.UomComboBox.FormattingEnabled = True
        Me.UomComboBox.Location = New System.Drawing.Point(458, 41)
        Me.UomComboBox.MaxLength = 10
        Me.UomComboBox.Name = "cmbuom"
        Me.UomComboBox.Size = New System.Drawing.Size(75, 23)
        Me.UomComboBox.TabIndex = 8
        '
        'SignLabelTwo
        '
        Me.SignLabelTwo.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.SignLabelTwo.ForeColor = System.Drawing.Color.White
        Me.SignLabelTwo.Location = New System.Drawing.Point(987, 41)
        Me.SignLabelTwo.Name = "lblsign2"
        Me.SignLabelTwo.Size = New System.Drawing.Size(30, 23)
        Me.SignLabelTwo.TabIndex = 184
        Me.SignLabelTwo.Text = "Rs."
        Me.SignLabelTwo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SignLabelOne
        '
        Me.SignLabelOne.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.SignLabelOne.ForeColor = System.Drawing.Color.White
        Me.SignLabelOne.Location = New System.Drawing.Point(624, 41)
        Me.SignLabelOne.Name = "lblsign1"
        Me.SignLabelOne.Size = New System.Drawing.Size(30, 23)
        Me.SignLabelOne.TabIndex = 183
        Me.SignLabelOne.Text = "Rs."
        Me.SignLabelOne.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'FooterLabelE
        '
        Me.FooterLabelE.AutoSize = True
        Me.FooterLabelE.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FooterLabelE.ForeColor = System.Drawing.Color.Red
        Me.FooterLabelE.Location = New System.Drawing.Point(1029, 20)
        Me.FooterLabelE.Name = "Label19"
        Me.FooterLabelE.Size = New System.Drawing.Size(12, 15)
        Me.FooterLabelE.TabIndex = 144
        Me.FooterLabelE.Text = "*"
        '
        'FooterLabelF
        '
        Me.FooterLabelF.AutoSize = True
        Me.FooterLabelF.Location = New System.Drawing.Point(535, 23)
        Me.FooterLabelF.Name = "Label16"
        Me.FooterLabelF.Size = New System.Drawing.Size(53, 15)
        Me.FooterLabelF.TabIndex = 139
        Me.FooterLabelF.Text = "Quantity"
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
        'FooterLabelG
        '
        Me.FooterLabelG.AutoSize = True
        Me.FooterLabelG.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FooterLabelG.ForeColor = System.Drawing.Color.Red
        Me.FooterLabelG.Location = New System.Drawing.Point(701, 20)
        Me.FooterLabelG.Name = "Label12"
        Me.FooterLabelG.Size = New System.Drawing.Size(12, 15)
        Me.FooterLabelG.TabIndex = 133
        Me.FooterLabelG.Text = "*"
        '
        'BillGroupBox
        '
        Me.BillGroupBox.Controls.Add(Me.SupplierLabel)
        Me.BillGroupBox.Controls.Add(Me.BillNumberTextBox)
        Me.BillGroupBox.Controls.Add(Me.FooterLabelH)
        Me.BillGroupBox.Controls.Add(Me.StateErrorIcon)
        Me.BillGroupBox.Controls.Add(Me.FooterLabelI)
        Me.BillGroupBox.Controls.Add(Me.VendorComboBox)
        Me.BillGroupBox.Controls.Add(Me.StateComboBox)
        Me.BillGroupBox.Controls.Add(Me.FooterLabelJ)
        Me.BillGroupBox.Controls.Add(Me.MobileTextBox)
        Me.BillGroupBox.Controls.Add(Me.ClientErrorIcon)
        Me.BillGroupBox.Controls.Add(Me.ClientNameMandatoryLabel)
        Me.BillGroupBox.Controls.Add(Me.ClientNameLabel)
        Me.BillGroupBox.Controls.Add(Me.FooterLabelK)
        Me.BillGroupBox.Controls.Add(Me.TransactionTypeBox)
        Me.BillGroupBox.Controls.Add(Me.ItemLabel)
        Me.BillGroupBox.Controls.Add(Me.NoteDatePicker)
        Me.BillGroupBox.Controls.Add(Me.NoteNumberLabel)
        Me.BillGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.BillGroupBox.Location = New System.Drawing.Point(12, 10)
        Me.BillGroupBox.Name = "GroupBox7"
        Me.BillGroupBox.Size = New System.Drawing.Size(1140, 98)
        Me.BillGroupBox.TabIndex = 305
        Me.BillGroupBox.TabStop = False
        Me.BillGroupBox.Text = "Debit note information"
        '
        'SupplierLabel
        '
        Me.SupplierLabel.AutoSize = True
        Me.SupplierLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SupplierLabel.ForeColor = System.Drawing.Color.Red
        Me.SupplierLabel.Location = New System.Drawing.Point(62, 29)
        Me.SupplierLabel.Name = "Label3"
        Me.SupplierLabel.Size = New System.Drawing.Size(12, 15)
        Me.SupplierLabel.TabIndex = 128
        Me.SupplierLabel.Text = "*"
        '
        'BillNumberTextBox
        '
        Me.BillNumberTextBox.Location = New System.Drawing.Point(879, 29)
        Me.BillNumberTextBox.MaxLength = 20
        Me.BillNumberTextBox.Name = "txtpbillno"
        Me.BillNumberTextBox.Size = New System.Drawing.Size(220, 23)
        Me.BillNumberTextBox.TabIndex = 2
        '
        'FooterLabelH
        '
        Me.FooterLabelH.AutoSize = True
        Me.FooterLabelH.Location = New System.Drawing.Point(777, 32)
        Me.FooterLabelH.Name = "Label29"
        Me.FooterLabelH.Size = New System.Drawing.Size(96, 15)
        Me.FooterLabelH.TabIndex = 168
        Me.FooterLabelH.Text = "Purchase Bill No."
        '
        'StateErrorIcon
        '
        Me.StateErrorIcon.Image = ImageResources.IconError24
        Me.StateErrorIcon.Location = New System.Drawing.Point(1105, 62)
        Me.StateErrorIcon.Name = "ErrorState"
        Me.StateErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.StateErrorIcon.TabIndex = 166
        Me.StateErrorIcon.TabStop = False
        Me.StateErrorIcon.Visible = False
        '
        'FooterLabelI
        '
        Me.FooterLabelI.AutoSize = True
        Me.FooterLabelI.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FooterLabelI.ForeColor = System.Drawing.Color.Red
        Me.FooterLabelI.Location = New System.Drawing.Point(861, 63)
        Me.FooterLabelI.Name = "Label2"
        Me.FooterLabelI.Size = New System.Drawing.Size(12, 15)
        Me.FooterLabelI.TabIndex = 165
        Me.FooterLabelI.Text = "*"
        '
        'VendorComboBox
        '
        Me.VendorComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.VendorComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.VendorComboBox.FormattingEnabled = True
        Me.VendorComboBox.Location = New System.Drawing.Point(107, 63)
        Me.VendorComboBox.MaxLength = 50
        Me.VendorComboBox.Name = "cmbvendor"
        Me.VendorComboBox.Size = New System.Drawing.Size(220, 23)
        Me.VendorComboBox.TabIndex = 3
        '
        'StateComboBox
        '
        Me.StateComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.StateComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.StateComboBox.FormattingEnabled = True
        Me.StateComboBox.Location = New System.Drawing.Point(879, 63)
        Me.StateComboBox.MaxLength = 50
        Me.StateComboBox.Name = "cmbstate"
        Me.StateComboBox.Size = New System.Drawing.Size(220, 23)
        Me.StateComboBox.TabIndex = 5
        '
        'FooterLabelJ
        '
        Me.FooterLabelJ.AutoSize = True
        Me.FooterLabelJ.Location = New System.Drawing.Point(777, 66)
        Me.FooterLabelJ.Name = "Label23"
        Me.FooterLabelJ.Size = New System.Drawing.Size(88, 15)
        Me.FooterLabelJ.TabIndex = 146
        Me.FooterLabelJ.Text = "Place of Supply"
        '
        'MobileTextBox
        '
        Me.MobileTextBox.Location = New System.Drawing.Point(497, 64)
        Me.MobileTextBox.MaxLength = 10
        Me.MobileTextBox.Name = "txtmobile"
        Me.MobileTextBox.Size = New System.Drawing.Size(220, 23)
        Me.MobileTextBox.TabIndex = 4
        '
        'ClientErrorIcon
        '
        Me.ClientErrorIcon.Image = ImageResources.IconError24
        Me.ClientErrorIcon.Location = New System.Drawing.Point(333, 62)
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
        Me.ClientNameMandatoryLabel.Location = New System.Drawing.Point(86, 64)
        Me.ClientNameMandatoryLabel.Name = "lblclientnamemandatory"
        Me.ClientNameMandatoryLabel.Size = New System.Drawing.Size(12, 15)
        Me.ClientNameMandatoryLabel.TabIndex = 154
        Me.ClientNameMandatoryLabel.Text = "*"
        '
        'ClientNameLabel
        '
        Me.ClientNameLabel.AutoSize = True
        Me.ClientNameLabel.Location = New System.Drawing.Point(5, 67)
        Me.ClientNameLabel.Name = "lblclientname"
        Me.ClientNameLabel.Size = New System.Drawing.Size(85, 15)
        Me.ClientNameLabel.TabIndex = 153
        Me.ClientNameLabel.Text = "Supplier Name"
        '
        'FooterLabelK
        '
        Me.FooterLabelK.AutoSize = True
        Me.FooterLabelK.Location = New System.Drawing.Point(393, 32)
        Me.FooterLabelK.Name = "Label21"
        Me.FooterLabelK.Size = New System.Drawing.Size(31, 15)
        Me.FooterLabelK.TabIndex = 144
        Me.FooterLabelK.Text = "Date"
        '
        'TransactionTypeBox
        '
        Me.TransactionTypeBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.TransactionTypeBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.TransactionTypeBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TransactionTypeBox.FormattingEnabled = True
        Me.TransactionTypeBox.Items.AddRange(New Object() {"Non GST", "GST", "Bill of Supply"})
        Me.TransactionTypeBox.Location = New System.Drawing.Point(107, 29)
        Me.TransactionTypeBox.Name = "cmbtype"
        Me.TransactionTypeBox.Size = New System.Drawing.Size(220, 23)
        Me.TransactionTypeBox.TabIndex = 0
        '
        'ItemLabel
        '
        Me.ItemLabel.AutoSize = True
        Me.ItemLabel.Location = New System.Drawing.Point(393, 68)
        Me.ItemLabel.Name = "Label25"
        Me.ItemLabel.Size = New System.Drawing.Size(71, 15)
        Me.ItemLabel.TabIndex = 30
        Me.ItemLabel.Text = "Contact No."
        '
        'NoteDatePicker
        '
        Me.NoteDatePicker.CustomFormat = "dd-MMMM-yyyy"
        Me.NoteDatePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.NoteDatePicker.Location = New System.Drawing.Point(497, 29)
        Me.NoteDatePicker.Name = "dtpdate"
        Me.NoteDatePicker.Size = New System.Drawing.Size(220, 23)
        Me.NoteDatePicker.TabIndex = 1
        '
        'NoteNumberLabel
        '
        Me.NoteNumberLabel.AutoSize = True
        Me.NoteNumberLabel.Location = New System.Drawing.Point(6, 32)
        Me.NoteNumberLabel.Name = "Label1"
        Me.NoteNumberLabel.Size = New System.Drawing.Size(60, 15)
        Me.NoteNumberLabel.TabIndex = 10
        Me.NoteNumberLabel.Text = "Note Type"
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
        'ItemsGroupBox
        '
        Me.ItemsGroupBox.Controls.Add(Me.UomErrorIcon)
        Me.ItemsGroupBox.Controls.Add(Me.NoteLabelA)
        Me.ItemsGroupBox.Controls.Add(Me.NoteLabelB)
        Me.ItemsGroupBox.Controls.Add(Me.ItemsListBox)
        Me.ItemsGroupBox.Controls.Add(Me.DescriptionLabel)
        Me.ItemsGroupBox.Controls.Add(Me.ProductDescriptionTextBox)
        Me.ItemsGroupBox.Controls.Add(Me.ItemTaxComboBox)
        Me.ItemsGroupBox.Controls.Add(Me.FooterLabelA)
        Me.ItemsGroupBox.Controls.Add(Me.ItemTextBox)
        Me.ItemsGroupBox.Controls.Add(Me.BarcodeLabel)
        Me.ItemsGroupBox.Controls.Add(Me.AmountErrorIcon)
        Me.ItemsGroupBox.Controls.Add(Me.CessComboBox)
        Me.ItemsGroupBox.Controls.Add(Me.FooterLabelB)
        Me.ItemsGroupBox.Controls.Add(Me.FooterLabelC)
        Me.ItemsGroupBox.Controls.Add(Me.ProductDiscountTextBox)
        Me.ItemsGroupBox.Controls.Add(Me.FooterLabelD)
        Me.ItemsGroupBox.Controls.Add(Me.CodeTextBox)
        Me.ItemsGroupBox.Controls.Add(Me.TaggingTextLabel)
        Me.ItemsGroupBox.Controls.Add(Me.CodeRadioButton)
        Me.ItemsGroupBox.Controls.Add(Me.TaggingRadioButton)
        Me.ItemsGroupBox.Controls.Add(Me.UomComboBox)
        Me.ItemsGroupBox.Controls.Add(Me.SignLabelTwo)
        Me.ItemsGroupBox.Controls.Add(Me.SignLabelOne)
        Me.ItemsGroupBox.Controls.Add(Me.FooterLabelE)
        Me.ItemsGroupBox.Controls.Add(Me.FooterLabelF)
        Me.ItemsGroupBox.Controls.Add(Me.PurchasePriceErrorIcon)
        Me.ItemsGroupBox.Controls.Add(Me.QuantityErrorIcon)
        Me.ItemsGroupBox.Controls.Add(Me.ProductErrorIcon)
        Me.ItemsGroupBox.Controls.Add(Me.FooterLabelG)
        Me.ItemsGroupBox.Controls.Add(Me.DiscountLabel)
        Me.ItemsGroupBox.Controls.Add(Me.AddItemButton)
        Me.ItemsGroupBox.Controls.Add(Me.TaxLabel)
        Me.ItemsGroupBox.Controls.Add(Me.ItemsGrid2)
        Me.ItemsGroupBox.Controls.Add(Me.TotalPriceBox)
        Me.ItemsGroupBox.Controls.Add(Me.TotalPriceLabel)
        Me.ItemsGroupBox.Controls.Add(Me.PurchasePriceBox)
        Me.ItemsGroupBox.Controls.Add(Me.PurchasePriceLabel)
        Me.ItemsGroupBox.Controls.Add(Me.QuantityLabel)
        Me.ItemsGroupBox.Controls.Add(Me.QuantityBox)
        Me.ItemsGroupBox.Controls.Add(Me.ItemNameLabel)
        Me.ItemsGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ItemsGroupBox.Location = New System.Drawing.Point(12, 114)
        Me.ItemsGroupBox.Name = "GroupBox1"
        Me.ItemsGroupBox.Size = New System.Drawing.Size(1140, 310)
        Me.ItemsGroupBox.TabIndex = 306
        Me.ItemsGroupBox.TabStop = False
        Me.ItemsGroupBox.Text = "Particulars"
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
        'AmountErrorIcon
        '
        Me.AmountErrorIcon.Image = ImageResources.IconError16
        Me.AmountErrorIcon.Location = New System.Drawing.Point(1075, 22)
        Me.AmountErrorIcon.Name = "ErrorAmount"
        Me.AmountErrorIcon.Size = New System.Drawing.Size(16, 16)
        Me.AmountErrorIcon.TabIndex = 210
        Me.AmountErrorIcon.TabStop = False
        Me.AmountErrorIcon.Visible = False
        '
        'PurchasePriceErrorIcon
        '
        Me.PurchasePriceErrorIcon.Image = ImageResources.IconError16
        Me.PurchasePriceErrorIcon.Location = New System.Drawing.Point(712, 22)
        Me.PurchasePriceErrorIcon.Name = "ErrorPurchasePrice"
        Me.PurchasePriceErrorIcon.Size = New System.Drawing.Size(16, 16)
        Me.PurchasePriceErrorIcon.TabIndex = 136
        Me.PurchasePriceErrorIcon.TabStop = False
        Me.PurchasePriceErrorIcon.Visible = False
        '
        'QuantityErrorIcon
        '
        Me.QuantityErrorIcon.Image = ImageResources.IconError16
        Me.QuantityErrorIcon.Location = New System.Drawing.Point(597, 22)
        Me.QuantityErrorIcon.Name = "ErrorQuantity"
        Me.QuantityErrorIcon.Size = New System.Drawing.Size(16, 16)
        Me.QuantityErrorIcon.TabIndex = 135
        Me.QuantityErrorIcon.TabStop = False
        Me.QuantityErrorIcon.Visible = False
        '
        'ProductErrorIcon
        '
        Me.ProductErrorIcon.Image = ImageResources.IconError16
        Me.ProductErrorIcon.Location = New System.Drawing.Point(259, 22)
        Me.ProductErrorIcon.Name = "ErrorProduct"
        Me.ProductErrorIcon.Size = New System.Drawing.Size(16, 16)
        Me.ProductErrorIcon.TabIndex = 134
        Me.ProductErrorIcon.TabStop = False
        Me.ProductErrorIcon.Visible = False
        '
        'DiscountLabel
        '
        Me.DiscountLabel.AutoSize = True
        Me.DiscountLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DiscountLabel.ForeColor = System.Drawing.Color.Red
        Me.DiscountLabel.Location = New System.Drawing.Point(238, 20)
        Me.DiscountLabel.Name = "Label10"
        Me.DiscountLabel.Size = New System.Drawing.Size(12, 15)
        Me.DiscountLabel.TabIndex = 131
        Me.DiscountLabel.Text = "*"
        '
        'AddItemButton
        '
        Me.AddItemButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.AddItemButton.FlatAppearance.BorderSize = 0
        Me.AddItemButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.AddItemButton.Image = ImageResources.IconAddNew35
        Me.AddItemButton.Location = New System.Drawing.Point(1099, 49)
        Me.AddItemButton.Name = "btnadd"
        Me.AddItemButton.Size = New System.Drawing.Size(35, 35)
        Me.AddItemButton.TabIndex = 15
        Me.AddItemButton.UseVisualStyleBackColor = True
        '
        'TaxLabel
        '
        Me.TaxLabel.AutoSize = True
        Me.TaxLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TaxLabel.ForeColor = System.Drawing.Color.Red
        Me.TaxLabel.Location = New System.Drawing.Point(585, 20)
        Me.TaxLabel.Name = "Label11"
        Me.TaxLabel.Size = New System.Drawing.Size(12, 15)
        Me.TaxLabel.TabIndex = 132
        Me.TaxLabel.Text = "*"
        '
        'ItemsGrid2
        '
        Me.ItemsGrid2.AllowUserToAddRows = False
        Me.ItemsGrid2.AllowUserToDeleteRows = False
        Me.ItemsGrid2.AllowUserToResizeColumns = False
        Me.ItemsGrid2.AllowUserToResizeRows = False
        DataGridViewCellStyle51.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.ItemsGrid2.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle51
        Me.ItemsGrid2.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.ItemsGrid2.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.ItemsGrid2.BackgroundColor = System.Drawing.SystemColors.Info
        Me.ItemsGrid2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ItemsGrid2.CausesValidation = False
        Me.ItemsGrid2.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle52.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle52.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle52.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle52.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle52.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle52.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle52.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle52.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ItemsGrid2.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle52
        Me.ItemsGrid2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ItemsGrid2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SerialNoColumn, Me.SessionColumn, Me.QuantityColumn, Me.UomColumn, Me.PurchasePriceColumn, Me.DiscountColumn, Me.GstRateColumn, Me.CessColumn, Me.TotalPriceColumn})
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ItemsGrid2.DefaultCellStyle = DataGridViewCellStyle4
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
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.SessionColumn.DefaultCellStyle = DataGridViewCellStyle5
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
        'TotalPriceBox
        '
        Me.TotalPriceBox.Location = New System.Drawing.Point(1016, 41)
        Me.TotalPriceBox.MaxLength = 10
        Me.TotalPriceBox.Name = "txttotalprice"
        Me.TotalPriceBox.ReadOnly = True
        Me.TotalPriceBox.Size = New System.Drawing.Size(75, 23)
        Me.TotalPriceBox.TabIndex = 13
        Me.TotalPriceBox.TabStop = False
        '
        'TotalPriceLabel
        '
        Me.TotalPriceLabel.AutoSize = True
        Me.TotalPriceLabel.Location = New System.Drawing.Point(982, 23)
        Me.TotalPriceLabel.Name = "Label9"
        Me.TotalPriceLabel.Size = New System.Drawing.Size(51, 15)
        Me.TotalPriceLabel.TabIndex = 49
        Me.TotalPriceLabel.Text = "Amount"
        '
        'PurchasePriceBox
        '
        Me.PurchasePriceBox.Location = New System.Drawing.Point(653, 41)
        Me.PurchasePriceBox.MaxLength = 10
        Me.PurchasePriceBox.Name = "txtpurchaseprice"
        Me.PurchasePriceBox.Size = New System.Drawing.Size(75, 23)
        Me.PurchasePriceBox.TabIndex = 10
        '
        'PurchasePriceLabel
        '
        Me.PurchasePriceLabel.AutoSize = True
        Me.PurchasePriceLabel.Location = New System.Drawing.Point(620, 38)
        Me.PurchasePriceLabel.Name = "Label8"
        Me.PurchasePriceLabel.Size = New System.Drawing.Size(84, 15)
        Me.PurchasePriceLabel.TabIndex = 47
        Me.PurchasePriceLabel.Text = "Purchase Price"
        '
        'QuantityLabel
        '
        Me.QuantityLabel.AutoSize = True
        Me.QuantityLabel.Location = New System.Drawing.Point(175, 23)
        Me.QuantityLabel.Name = "Label7"
        Me.QuantityLabel.Size = New System.Drawing.Size(66, 15)
        Me.QuantityLabel.TabIndex = 10
        Me.QuantityLabel.Text = "Item Name"
        '
        'QuantityBox
        '
        Me.QuantityBox.Location = New System.Drawing.Point(538, 41)
        Me.QuantityBox.MaxLength = 10
        Me.QuantityBox.Name = "txtqty"
        Me.QuantityBox.Size = New System.Drawing.Size(75, 23)
        Me.QuantityBox.TabIndex = 9
        '
        'ItemNameLabel
        '
        Me.ItemNameLabel.AutoSize = True
        Me.ItemNameLabel.Location = New System.Drawing.Point(455, 23)
        Me.ItemNameLabel.Name = "Label6"
        Me.ItemNameLabel.Size = New System.Drawing.Size(29, 15)
        Me.ItemNameLabel.TabIndex = 12
        Me.ItemNameLabel.Text = "Unit"
        '
        'TcsLabel
        '
        Me.TcsLabel.AutoSize = True
        Me.TcsLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TcsLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TcsLabel.Location = New System.Drawing.Point(305, 441)
        Me.TcsLabel.Name = "Label41"
        Me.TcsLabel.Size = New System.Drawing.Size(26, 15)
        Me.TcsLabel.TabIndex = 459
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
        Me.TcsComboBox.Location = New System.Drawing.Point(345, 436)
        Me.TcsComboBox.MaxLength = 50
        Me.TcsComboBox.Name = "cmbtcs"
        Me.TcsComboBox.Size = New System.Drawing.Size(105, 25)
        Me.TcsComboBox.TabIndex = 458
        Me.TcsComboBox.Visible = False
        '
        'SupplierDebitNoteForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1163, 657)
        Me.Controls.Add(Me.TcsLabel)
        Me.Controls.Add(Me.TcsComboBox)
        Me.Controls.Add(Me.DetailsGroupBox)
        Me.Controls.Add(Me.ContentPanel)
        Me.Controls.Add(Me.LayoutPanel)
        Me.Controls.Add(Me.BillGroupBox)
        Me.Controls.Add(Me.ItemsGroupBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(ComponentResourceManager.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmsuppdebitnote"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Unsaved Supplier Debit Note"
        Me.DetailsGroupBox.ResumeLayout(false)
        Me.DetailsGroupBox.PerformLayout
        Me.ContentPanel.ResumeLayout(false)
        Me.LayoutPanel.ResumeLayout(false)
        CType(Me.ItemsGrid,System.ComponentModel.ISupportInitialize).EndInit
        Me.ItemContextMenu.ResumeLayout(false)
        Me.BillGroupBox.ResumeLayout(false)
        Me.BillGroupBox.PerformLayout
        CType(Me.StateErrorIcon,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.ClientErrorIcon,System.ComponentModel.ISupportInitialize).EndInit
        Me.ItemsGroupBox.ResumeLayout(false)
        Me.ItemsGroupBox.PerformLayout
        CType(Me.UomErrorIcon,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.AmountErrorIcon,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.PurchasePriceErrorIcon,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.QuantityErrorIcon,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.ProductErrorIcon,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.ItemsGrid2,System.ComponentModel.ISupportInitialize).EndInit
        Me.ResumeLayout(false)
        Me.PerformLayout

    End Sub

End Class
