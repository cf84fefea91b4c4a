Partial Class BarcodeForm
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(BarcodeForm))
        Me.BarcodeSettingsGroup = New System.Windows.Forms.GroupBox()
        Me.Caption2 = New System.Windows.Forms.Label()
        Me.AutoSaveCheckBox = New System.Windows.Forms.CheckBox()
        Me.IncrementCheckBox = New System.Windows.Forms.CheckBox()
        Me.FromTextBox = New System.Windows.Forms.TextBox()
        Me.Caption38 = New System.Windows.Forms.Label()
        Me.TemplateTypeCombo = New System.Windows.Forms.ComboBox()
        Me.TemplateTypeLabel = New System.Windows.Forms.Label()
        Me.ProductsGroup = New System.Windows.Forms.GroupBox()
        Me.Caption35 = New System.Windows.Forms.Label()
        Me.Line2TextBox = New System.Windows.Forms.TextBox()
        Me.Caption36 = New System.Windows.Forms.Label()
        Me.Line1TextBox = New System.Windows.Forms.TextBox()
        Me.HeaderTextBox = New System.Windows.Forms.TextBox()
        Me.Caption39 = New System.Windows.Forms.Label()
        Me.LabelCountLabel = New System.Windows.Forms.Label()
        Me.QuantityErrorIcon = New System.Windows.Forms.PictureBox()
        Me.ProductErrorIcon = New System.Windows.Forms.PictureBox()
        Me.ProductRequiredMark = New System.Windows.Forms.Label()
        Me.AddProductButton = New System.Windows.Forms.Button()
        Me.QuantityRequiredMark = New System.Windows.Forms.Label()
        Me.ProductsGrid = New System.Windows.Forms.DataGridView()
        Me.SessionColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.QuantityColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UomColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PurchasePriceColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TotalPriceColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ProductNameLabel = New System.Windows.Forms.Label()
        Me.QtyTextBox = New System.Windows.Forms.TextBox()
        Me.ProductComboBox = New System.Windows.Forms.ComboBox()
        Me.TemplatesGroupBox = New System.Windows.Forms.GroupBox()
        Me.TemplatesButton = New System.Windows.Forms.Button()
        Me.SettingsGroupBox = New System.Windows.Forms.GroupBox()
        Me.GenerateButton = New System.Windows.Forms.Button()
        Me.MainPanel = New System.Windows.Forms.Panel()
        Me.TotalLabel = New System.Windows.Forms.Label()
        Me.ItemContextMenu = New System.Windows.Forms.ContextMenuStrip(Me._components)
        Me.DeleteMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BarcodeSettingsGroup.SuspendLayout()
        Me.ProductsGroup.SuspendLayout()
        CType(Me.QuantityErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProductErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProductsGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TemplatesGroupBox.SuspendLayout()
        Me.SettingsGroupBox.SuspendLayout()
        Me.MainPanel.SuspendLayout()
        Me.ItemContextMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'BarcodeSettingsGroup
        '
        Me.BarcodeSettingsGroup.Controls.Add(Me.Caption2)
        Me.BarcodeSettingsGroup.Controls.Add(Me.AutoSaveCheckBox)
        Me.BarcodeSettingsGroup.Controls.Add(Me.IncrementCheckBox)
        Me.BarcodeSettingsGroup.Controls.Add(Me.FromTextBox)
        Me.BarcodeSettingsGroup.Controls.Add(Me.Caption38)
        Me.BarcodeSettingsGroup.Controls.Add(Me.TemplateTypeCombo)
        Me.BarcodeSettingsGroup.Controls.Add(Me.TemplateTypeLabel)
        Me.BarcodeSettingsGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.BarcodeSettingsGroup.Location = New System.Drawing.Point(12, 12)
        Me.BarcodeSettingsGroup.Name = "GroupBox7"
        Me.BarcodeSettingsGroup.Size = New System.Drawing.Size(772, 77)
        Me.BarcodeSettingsGroup.TabIndex = 268
        Me.BarcodeSettingsGroup.TabStop = False
        Me.BarcodeSettingsGroup.Text = "Barcode settings"
        '
        'Caption2
        '
        Me.Caption2.AutoSize = True
        Me.Caption2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Caption2.ForeColor = System.Drawing.Color.Green
        Me.Caption2.Location = New System.Drawing.Point(112, 36)
        Me.Caption2.Name = "Label2"
        Me.Caption2.Size = New System.Drawing.Size(92, 17)
        Me.Caption2.TabIndex = 184
        Me.Caption2.Text = "ZPL Template"
        Me.Caption2.Visible = False
        '
        'AutoSaveCheckBox
        '
        Me.AutoSaveCheckBox.AutoSize = True
        Me.AutoSaveCheckBox.Checked = True
        Me.AutoSaveCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.AutoSaveCheckBox.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AutoSaveCheckBox.Location = New System.Drawing.Point(664, 35)
        Me.AutoSaveCheckBox.Name = "chkautosave"
        Me.AutoSaveCheckBox.Size = New System.Drawing.Size(75, 19)
        Me.AutoSaveCheckBox.TabIndex = 183
        Me.AutoSaveCheckBox.Text = "Autosave"
        Me.AutoSaveCheckBox.UseVisualStyleBackColor = True
        '
        'IncrementCheckBox
        '
        Me.IncrementCheckBox.AutoSize = True
        Me.IncrementCheckBox.Checked = True
        Me.IncrementCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.IncrementCheckBox.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IncrementCheckBox.Location = New System.Drawing.Point(574, 35)
        Me.IncrementCheckBox.Name = "chkincrement"
        Me.IncrementCheckBox.Size = New System.Drawing.Size(64, 19)
        Me.IncrementCheckBox.TabIndex = 182
        Me.IncrementCheckBox.Text = "Unique"
        Me.IncrementCheckBox.UseVisualStyleBackColor = True
        '
        'FromTextBox
        '
        Me.FromTextBox.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FromTextBox.Location = New System.Drawing.Point(447, 33)
        Me.FromTextBox.MaxLength = 2
        Me.FromTextBox.Name = "txtfrom"
        Me.FromTextBox.Size = New System.Drawing.Size(76, 23)
        Me.FromTextBox.TabIndex = 172
        Me.FromTextBox.Text = "1"
        '
        'Caption38
        '
        Me.Caption38.AutoSize = True
        Me.Caption38.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Caption38.Location = New System.Drawing.Point(359, 36)
        Me.Caption38.Name = "Label38"
        Me.Caption38.Size = New System.Drawing.Size(77, 15)
        Me.Caption38.TabIndex = 173
        Me.Caption38.Text = "Start Position"
        '
        'TemplateTypeCombo
        '
        Me.TemplateTypeCombo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.TemplateTypeCombo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.TemplateTypeCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TemplateTypeCombo.FormattingEnabled = True
        Me.TemplateTypeCombo.Items.AddRange(New Object() {"65 Labels (38 x 21 mm)", "48 Labels (48 x 24 mm)", "24 Labels (64 x 34 mm)", "12 Labels (100 x 44 mm)"})
        Me.TemplateTypeCombo.Location = New System.Drawing.Point(109, 33)
        Me.TemplateTypeCombo.Name = "cmbtemplate"
        Me.TemplateTypeCombo.Size = New System.Drawing.Size(220, 23)
        Me.TemplateTypeCombo.TabIndex = 0
        '
        'TemplateTypeLabel
        '
        Me.TemplateTypeLabel.AutoSize = True
        Me.TemplateTypeLabel.Location = New System.Drawing.Point(14, 36)
        Me.TemplateTypeLabel.Name = "Label1"
        Me.TemplateTypeLabel.Size = New System.Drawing.Size(84, 15)
        Me.TemplateTypeLabel.TabIndex = 10
        Me.TemplateTypeLabel.Text = "Template Type"
        '
        'ProductsGroup
        '
        Me.ProductsGroup.Controls.Add(Me.Caption35)
        Me.ProductsGroup.Controls.Add(Me.Line2TextBox)
        Me.ProductsGroup.Controls.Add(Me.Caption36)
        Me.ProductsGroup.Controls.Add(Me.Line1TextBox)
        Me.ProductsGroup.Controls.Add(Me.HeaderTextBox)
        Me.ProductsGroup.Controls.Add(Me.Caption39)
        Me.ProductsGroup.Controls.Add(Me.LabelCountLabel)
        Me.ProductsGroup.Controls.Add(Me.QuantityErrorIcon)
        Me.ProductsGroup.Controls.Add(Me.ProductErrorIcon)
        Me.ProductsGroup.Controls.Add(Me.ProductRequiredMark)
        Me.ProductsGroup.Controls.Add(Me.AddProductButton)
        Me.ProductsGroup.Controls.Add(Me.QuantityRequiredMark)
        Me.ProductsGroup.Controls.Add(Me.ProductsGrid)
        Me.ProductsGroup.Controls.Add(Me.ProductNameLabel)
        Me.ProductsGroup.Controls.Add(Me.QtyTextBox)
        Me.ProductsGroup.Controls.Add(Me.ProductComboBox)
        Me.ProductsGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ProductsGroup.Location = New System.Drawing.Point(12, 95)
        Me.ProductsGroup.Name = "GroupBox1"
        Me.ProductsGroup.Size = New System.Drawing.Size(956, 447)
        Me.ProductsGroup.TabIndex = 282
        Me.ProductsGroup.TabStop = False
        Me.ProductsGroup.Text = "Products"
        '
        'Caption35
        '
        Me.Caption35.AutoSize = True
        Me.Caption35.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Caption35.Location = New System.Drawing.Point(459, 78)
        Me.Caption35.Name = "Label35"
        Me.Caption35.Size = New System.Drawing.Size(38, 15)
        Me.Caption35.TabIndex = 182
        Me.Caption35.Text = "Line 2"
        '
        'Line2TextBox
        '
        Me.Line2TextBox.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Line2TextBox.Location = New System.Drawing.Point(462, 96)
        Me.Line2TextBox.MaxLength = 100
        Me.Line2TextBox.Name = "txtline2"
        Me.Line2TextBox.Size = New System.Drawing.Size(390, 23)
        Me.Line2TextBox.TabIndex = 181
        '
        'Caption36
        '
        Me.Caption36.AutoSize = True
        Me.Caption36.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Caption36.Location = New System.Drawing.Point(6, 78)
        Me.Caption36.Name = "Label36"
        Me.Caption36.Size = New System.Drawing.Size(38, 15)
        Me.Caption36.TabIndex = 180
        Me.Caption36.Text = "Line 1"
        '
        'Line1TextBox
        '
        Me.Line1TextBox.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Line1TextBox.Location = New System.Drawing.Point(9, 96)
        Me.Line1TextBox.MaxLength = 100
        Me.Line1TextBox.Name = "txtline1"
        Me.Line1TextBox.Size = New System.Drawing.Size(390, 23)
        Me.Line1TextBox.TabIndex = 179
        '
        'HeaderTextBox
        '
        Me.HeaderTextBox.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HeaderTextBox.Location = New System.Drawing.Point(462, 50)
        Me.HeaderTextBox.MaxLength = 50
        Me.HeaderTextBox.Name = "txtheader"
        Me.HeaderTextBox.Size = New System.Drawing.Size(390, 23)
        Me.HeaderTextBox.TabIndex = 177
        '
        'Caption39
        '
        Me.Caption39.AutoSize = True
        Me.Caption39.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Caption39.Location = New System.Drawing.Point(459, 33)
        Me.Caption39.Name = "Label39"
        Me.Caption39.Size = New System.Drawing.Size(45, 15)
        Me.Caption39.TabIndex = 178
        Me.Caption39.Text = "Header"
        '
        'LabelCountLabel
        '
        Me.LabelCountLabel.AutoSize = True
        Me.LabelCountLabel.Location = New System.Drawing.Point(286, 33)
        Me.LabelCountLabel.Name = "Label16"
        Me.LabelCountLabel.Size = New System.Drawing.Size(76, 15)
        Me.LabelCountLabel.TabIndex = 139
        Me.LabelCountLabel.Text = "No. of Labels"
        '
        'QuantityErrorIcon
        '
        Me.QuantityErrorIcon.Image = ImageResources.IconError24
        Me.QuantityErrorIcon.Location = New System.Drawing.Point(405, 49)
        Me.QuantityErrorIcon.Name = "ErrorQuantity"
        Me.QuantityErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.QuantityErrorIcon.TabIndex = 135
        Me.QuantityErrorIcon.TabStop = False
        Me.QuantityErrorIcon.Visible = False
        '
        'ProductErrorIcon
        '
        Me.ProductErrorIcon.Image = ImageResources.IconError24
        Me.ProductErrorIcon.Location = New System.Drawing.Point(259, 49)
        Me.ProductErrorIcon.Name = "ErrorProduct"
        Me.ProductErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.ProductErrorIcon.TabIndex = 134
        Me.ProductErrorIcon.TabStop = False
        Me.ProductErrorIcon.Visible = False
        '
        'ProductRequiredMark
        '
        Me.ProductRequiredMark.AutoSize = True
        Me.ProductRequiredMark.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProductRequiredMark.ForeColor = System.Drawing.Color.Red
        Me.ProductRequiredMark.Location = New System.Drawing.Point(86, 27)
        Me.ProductRequiredMark.Name = "Label10"
        Me.ProductRequiredMark.Size = New System.Drawing.Size(12, 15)
        Me.ProductRequiredMark.TabIndex = 131
        Me.ProductRequiredMark.Text = "*"
        '
        'AddProductButton
        '
        Me.AddProductButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.AddProductButton.FlatAppearance.BorderSize = 0
        Me.AddProductButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.AddProductButton.Image = ImageResources.IconAddNew35
        Me.AddProductButton.Location = New System.Drawing.Point(902, 63)
        Me.AddProductButton.Name = "btnadd"
        Me.AddProductButton.Size = New System.Drawing.Size(35, 35)
        Me.AddProductButton.TabIndex = 12
        Me.AddProductButton.UseVisualStyleBackColor = True
        '
        'QuantityRequiredMark
        '
        Me.QuantityRequiredMark.AutoSize = True
        Me.QuantityRequiredMark.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QuantityRequiredMark.ForeColor = System.Drawing.Color.Red
        Me.QuantityRequiredMark.Location = New System.Drawing.Point(359, 30)
        Me.QuantityRequiredMark.Name = "Label11"
        Me.QuantityRequiredMark.Size = New System.Drawing.Size(12, 15)
        Me.QuantityRequiredMark.TabIndex = 132
        Me.QuantityRequiredMark.Text = "*"
        '
        'ProductsGrid
        '
        Me.ProductsGrid.AllowUserToAddRows = False
        Me.ProductsGrid.AllowUserToDeleteRows = False
        Me.ProductsGrid.AllowUserToResizeColumns = False
        Me.ProductsGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.ProductsGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle3
        Me.ProductsGrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.ProductsGrid.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.ProductsGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ProductsGrid.CausesValidation = False
        Me.ProductsGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle4.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ProductsGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.ProductsGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ProductsGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SessionColumn, Me.QuantityColumn, Me.UomColumn, Me.PurchasePriceColumn, Me.TotalPriceColumn})
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ProductsGrid.DefaultCellStyle = DataGridViewCellStyle7
        Me.ProductsGrid.EnableHeadersVisualStyles = False
        Me.ProductsGrid.Location = New System.Drawing.Point(6, 132)
        Me.ProductsGrid.MultiSelect = False
        Me.ProductsGrid.Name = "DataGridView1"
        Me.ProductsGrid.ReadOnly = True
        Me.ProductsGrid.RowHeadersVisible = False
        Me.ProductsGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.ProductsGrid.ShowCellErrors = False
        Me.ProductsGrid.ShowCellToolTips = False
        Me.ProductsGrid.ShowEditingIcon = False
        Me.ProductsGrid.ShowRowErrors = False
        Me.ProductsGrid.Size = New System.Drawing.Size(944, 308)
        Me.ProductsGrid.TabIndex = 13
        Me.ProductsGrid.TabStop = False
        '
        'SessionColumn
        '
        Me.SessionColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SessionColumn.DataPropertyName = "ItemName"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.SessionColumn.DefaultCellStyle = DataGridViewCellStyle5
        Me.SessionColumn.FillWeight = 97.46193!
        Me.SessionColumn.HeaderText = "Product Name"
        Me.SessionColumn.Name = "Session"
        Me.SessionColumn.ReadOnly = True
        Me.SessionColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.SessionColumn.Width = 300
        '
        'QuantityColumn
        '
        Me.QuantityColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.QuantityColumn.DataPropertyName = "Qty"
        Me.QuantityColumn.HeaderText = "No. of Labels"
        Me.QuantityColumn.Name = "Quantity"
        Me.QuantityColumn.ReadOnly = True
        Me.QuantityColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.QuantityColumn.Width = 125
        '
        'UomColumn
        '
        Me.UomColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.UomColumn.DataPropertyName = "HeaderText"
        Me.UomColumn.HeaderText = "Header"
        Me.UomColumn.Name = "UoM"
        Me.UomColumn.ReadOnly = True
        Me.UomColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.UomColumn.Width = 300
        '
        'PurchasePriceColumn
        '
        Me.PurchasePriceColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.PurchasePriceColumn.DataPropertyName = "Line1"
        DataGridViewCellStyle6.NullValue = Nothing
        Me.PurchasePriceColumn.DefaultCellStyle = DataGridViewCellStyle6
        Me.PurchasePriceColumn.HeaderText = "Line 1"
        Me.PurchasePriceColumn.Name = "PurchasePrice"
        Me.PurchasePriceColumn.ReadOnly = True
        Me.PurchasePriceColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.PurchasePriceColumn.Width = 300
        '
        'TotalPriceColumn
        '
        Me.TotalPriceColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.TotalPriceColumn.DataPropertyName = "Line2"
        Me.TotalPriceColumn.HeaderText = "Line 2"
        Me.TotalPriceColumn.Name = "TotalPrice"
        Me.TotalPriceColumn.ReadOnly = True
        Me.TotalPriceColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.TotalPriceColumn.Width = 300
        '
        'ProductNameLabel
        '
        Me.ProductNameLabel.AutoSize = True
        Me.ProductNameLabel.Location = New System.Drawing.Point(6, 30)
        Me.ProductNameLabel.Name = "Label7"
        Me.ProductNameLabel.Size = New System.Drawing.Size(84, 15)
        Me.ProductNameLabel.TabIndex = 10
        Me.ProductNameLabel.Text = "Product Name"
        '
        'QtyTextBox
        '
        Me.QtyTextBox.Location = New System.Drawing.Point(289, 50)
        Me.QtyTextBox.MaxLength = 3
        Me.QtyTextBox.Name = "txtqty"
        Me.QtyTextBox.Size = New System.Drawing.Size(110, 23)
        Me.QtyTextBox.TabIndex = 9
        '
        'ProductComboBox
        '
        Me.ProductComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ProductComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ProductComboBox.FormattingEnabled = True
        Me.ProductComboBox.Location = New System.Drawing.Point(9, 50)
        Me.ProductComboBox.MaxLength = 50
        Me.ProductComboBox.Name = "cmbproductname"
        Me.ProductComboBox.Size = New System.Drawing.Size(244, 23)
        Me.ProductComboBox.TabIndex = 7
        '
        'TemplatesGroupBox
        '
        Me.TemplatesGroupBox.Controls.Add(Me.TemplatesButton)
        Me.TemplatesGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TemplatesGroupBox.Location = New System.Drawing.Point(790, 12)
        Me.TemplatesGroupBox.Name = "GroupBoxTemplates"
        Me.TemplatesGroupBox.Size = New System.Drawing.Size(178, 77)
        Me.TemplatesGroupBox.TabIndex = 283
        Me.TemplatesGroupBox.TabStop = False
        '
        'TemplatesButton
        '
        Me.TemplatesButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.TemplatesButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TemplatesButton.FlatAppearance.BorderSize = 0
        Me.TemplatesButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.TemplatesButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.TemplatesButton.ForeColor = System.Drawing.Color.White
        Me.TemplatesButton.Image = ImageResources.IconMaintenance24
        Me.TemplatesButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.TemplatesButton.Location = New System.Drawing.Point(7, 24)
        Me.TemplatesButton.Name = "btntemplates"
        Me.TemplatesButton.Size = New System.Drawing.Size(164, 35)
        Me.TemplatesButton.TabIndex = 8
        Me.TemplatesButton.Text = "Manage Templates"
        Me.TemplatesButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TemplatesButton.UseVisualStyleBackColor = False
        '
        'SettingsGroupBox
        '
        Me.SettingsGroupBox.Controls.Add(Me.GenerateButton)
        Me.SettingsGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.SettingsGroupBox.Location = New System.Drawing.Point(853, 548)
        Me.SettingsGroupBox.Name = "GroupBox13"
        Me.SettingsGroupBox.Size = New System.Drawing.Size(115, 60)
        Me.SettingsGroupBox.TabIndex = 284
        Me.SettingsGroupBox.TabStop = False
        '
        'GenerateButton
        '
        Me.GenerateButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.GenerateButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.GenerateButton.FlatAppearance.BorderSize = 0
        Me.GenerateButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GenerateButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.GenerateButton.ForeColor = System.Drawing.Color.White
        Me.GenerateButton.Image = ImageResources.IconServices24
        Me.GenerateButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.GenerateButton.Location = New System.Drawing.Point(6, 16)
        Me.GenerateButton.Name = "btngenerate"
        Me.GenerateButton.Size = New System.Drawing.Size(103, 35)
        Me.GenerateButton.TabIndex = 1
        Me.GenerateButton.Text = "Generate"
        Me.GenerateButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.GenerateButton.UseVisualStyleBackColor = False
        '
        'MainPanel
        '
        Me.MainPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.MainPanel.Controls.Add(Me.TotalLabel)
        Me.MainPanel.Location = New System.Drawing.Point(12, 569)
        Me.MainPanel.Name = "Panel1"
        Me.MainPanel.Size = New System.Drawing.Size(337, 30)
        Me.MainPanel.TabIndex = 285
        Me.MainPanel.Visible = False
        '
        'TotalLabel
        '
        Me.TotalLabel.AutoSize = True
        Me.TotalLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TotalLabel.Location = New System.Drawing.Point(3, 6)
        Me.TotalLabel.Name = "lbltotal"
        Me.TotalLabel.Size = New System.Drawing.Size(283, 19)
        Me.TotalLabel.TabIndex = 9
        Me.TotalLabel.Text = "You need 0 page(s) for printing 0 label(s)"
        '
        'ItemContextMenu
        '
        Me.ItemContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DeleteMenuItem})
        Me.ItemContextMenu.Name = "ContextMenuStrip1"
        Me.ItemContextMenu.Size = New System.Drawing.Size(118, 26)
        Me.ItemContextMenu.Text = "Manage Subscription"
        '
        'DeleteMenuItem
        '
        Me.DeleteMenuItem.BackColor = System.Drawing.Color.White
        Me.DeleteMenuItem.ForeColor = System.Drawing.Color.Red
        Me.DeleteMenuItem.Image = ImageResources.IconDelete24
        Me.DeleteMenuItem.Name = "DeleteToolStripMenuItem"
        Me.DeleteMenuItem.ShortcutKeyDisplayString = ""
        Me.DeleteMenuItem.Size = New System.Drawing.Size(117, 22)
        Me.DeleteMenuItem.Text = "Remove"
        '
        'BarcodeForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(980, 617)
        Me.Controls.Add(Me.MainPanel)
        Me.Controls.Add(Me.SettingsGroupBox)
        Me.Controls.Add(Me.TemplatesGroupBox)
        Me.Controls.Add(Me.ProductsGroup)
        Me.Controls.Add(Me.BarcodeSettingsGroup)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmmultibarcode"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Barcode Generator"
        Me.BarcodeSettingsGroup.ResumeLayout(False)
        Me.BarcodeSettingsGroup.PerformLayout()
        Me.ProductsGroup.ResumeLayout(False)
        Me.ProductsGroup.PerformLayout()
        CType(Me.QuantityErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProductErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProductsGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TemplatesGroupBox.ResumeLayout(False)
        Me.SettingsGroupBox.ResumeLayout(False)
        Me.MainPanel.ResumeLayout(False)
        Me.MainPanel.PerformLayout()
        Me.ItemContextMenu.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Private _components As System.ComponentModel.IContainer
    Friend WithEvents BarcodeSettingsGroup As System.Windows.Forms.GroupBox
    Friend WithEvents TemplateTypeCombo As System.Windows.Forms.ComboBox
    Friend WithEvents TemplateTypeLabel As System.Windows.Forms.Label
    Friend WithEvents ProductsGroup As System.Windows.Forms.GroupBox
    Friend WithEvents LabelCountLabel As System.Windows.Forms.Label
    Friend WithEvents QuantityErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents ProductErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents ProductRequiredMark As System.Windows.Forms.Label
    Friend WithEvents AddProductButton As System.Windows.Forms.Button
    Friend WithEvents QuantityRequiredMark As System.Windows.Forms.Label
    Friend WithEvents ProductsGrid As System.Windows.Forms.DataGridView
    Friend WithEvents ProductNameLabel As System.Windows.Forms.Label
End Class
