Partial Class ItemwiseProfitForm
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ItemwiseProfitForm))
        Me.TotalCogsLabel = New System.Windows.Forms.Label()
        Me.GroupBoxData = New System.Windows.Forms.GroupBox()
        Me.WaitLabel = New System.Windows.Forms.Label()
        Me.ImageLoading = New System.Windows.Forms.PictureBox()
        Me.ImageNoRecords = New System.Windows.Forms.PictureBox()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.SerialNoColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ItemTypeColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.QtySoldColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AmountColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TaxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TaxAmountColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BackgroundSearch = New System.ComponentModel.BackgroundWorker()
        Me.DateToPicker = New System.Windows.Forms.DateTimePicker()
        Me.DateFromPicker = New System.Windows.Forms.DateTimePicker()
        Me.AmountLabel2 = New System.Windows.Forms.Label()
        Me.ResetButton = New System.Windows.Forms.Button()
        Me.SearchButton = New System.Windows.Forms.Button()
        Me.FiltersPanel = New System.Windows.Forms.Panel()
        Me.TotalsPanel = New System.Windows.Forms.Panel()
        Me.TotalLabel = New System.Windows.Forms.Label()
        Me.CaptionLabel = New System.Windows.Forms.Label()
        Me.RangeLabel = New System.Windows.Forms.Label()
        Me.TypeComboBox2 = New System.Windows.Forms.ComboBox()
        Me.TypeLabel2 = New System.Windows.Forms.Label()
        Me.Last30DaysButton = New System.Windows.Forms.Label()
        Me.TodayButton = New System.Windows.Forms.Label()
        Me.YesterdayButton = New System.Windows.Forms.Label()
        Me.Last7DaysButton = New System.Windows.Forms.Label()
        Me.ImagePanel = New System.Windows.Forms.Panel()
        Me.ReportPanel = New System.Windows.Forms.Panel()
        Me.LayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.PrintPanel2 = New System.Windows.Forms.Panel()
        Me.PrintButton2 = New System.Windows.Forms.PictureBox()
        Me.EmailPanel2 = New System.Windows.Forms.Panel()
        Me.EmailButton2 = New System.Windows.Forms.PictureBox()
        Me.ExportPanel2 = New System.Windows.Forms.Panel()
        Me.ExportPdfButton2 = New System.Windows.Forms.PictureBox()
        Me.ExcelPanel = New System.Windows.Forms.Panel()
        Me.ExcelExportButton2 = New System.Windows.Forms.PictureBox()
        Me.BrandComboBox2 = New System.Windows.Forms.ComboBox()
        Me.BrandLabel2 = New System.Windows.Forms.Label()
        Me.GroupComboBox2 = New System.Windows.Forms.ComboBox()
        Me.GroupLabel2 = New System.Windows.Forms.Label()
        Me.ToolTipHelper = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBoxData.SuspendLayout()
        CType(Me.ImageLoading, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageNoRecords, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TotalsPanel.SuspendLayout()
        Me.ReportPanel.SuspendLayout()
        Me.LayoutPanel2.SuspendLayout()
        Me.PrintPanel2.SuspendLayout()
        CType(Me.PrintButton2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.EmailPanel2.SuspendLayout()
        CType(Me.EmailButton2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ExportPanel2.SuspendLayout()
        CType(Me.ExportPdfButton2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ExcelPanel.SuspendLayout()
        CType(Me.ExcelExportButton2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TotalCogsLabel
        '
        Me.TotalCogsLabel.AutoSize = True
        Me.TotalCogsLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TotalCogsLabel.ForeColor = System.Drawing.Color.DimGray
        Me.TotalCogsLabel.Location = New System.Drawing.Point(257, 652)
        Me.TotalCogsLabel.Name = "lblcogs"
        Me.TotalCogsLabel.Size = New System.Drawing.Size(102, 15)
        Me.TotalCogsLabel.TabIndex = 9
        Me.TotalCogsLabel.Text = "Total COGS : 0.00"
        '
        'GroupBoxData
        '
        Me.GroupBoxData.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxData.Controls.Add(Me.WaitLabel)
        Me.GroupBoxData.Controls.Add(Me.ImageLoading)
        Me.GroupBoxData.Controls.Add(Me.ImageNoRecords)
        Me.GroupBoxData.Controls.Add(Me.DataGridView1)
        Me.GroupBoxData.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.GroupBoxData.Location = New System.Drawing.Point(12, 113)
        Me.GroupBoxData.Name = "GroupBoxData"
        Me.GroupBoxData.Size = New System.Drawing.Size(1121, 526)
        Me.GroupBoxData.TabIndex = 176
        Me.GroupBoxData.TabStop = False
        Me.GroupBoxData.Text = "Search Result(s)"
        '
        'WaitLabel
        '
        Me.WaitLabel.ForeColor = System.Drawing.Color.Gray
        Me.WaitLabel.Location = New System.Drawing.Point(472, 307)
        Me.WaitLabel.Name = "lblmsgwait"
        Me.WaitLabel.Size = New System.Drawing.Size(176, 15)
        Me.WaitLabel.TabIndex = 333
        Me.WaitLabel.Text = "Please wait......preparing"
        Me.WaitLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.WaitLabel.Visible = False
        '
        'ImageLoading
        '
        Me.ImageLoading.Image = ImageResources.IconLoading
        Me.ImageLoading.Location = New System.Drawing.Point(535, 243)
        Me.ImageLoading.Name = "ImageLoading"
        Me.ImageLoading.Size = New System.Drawing.Size(50, 50)
        Me.ImageLoading.TabIndex = 178
        Me.ImageLoading.TabStop = False
        Me.ImageLoading.Visible = False
        '
        'ImageNoRecords
        '
        Me.ImageNoRecords.Image = ImageResources.IconNoResult
        Me.ImageNoRecords.Location = New System.Drawing.Point(472, 213)
        Me.ImageNoRecords.Name = "ImageNoRecords"
        Me.ImageNoRecords.Size = New System.Drawing.Size(176, 110)
        Me.ImageNoRecords.TabIndex = 177
        Me.ImageNoRecords.TabStop = False
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeColumns = False
        Me.DataGridView1.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.DataGridView1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView1.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridView1.CausesValidation = False
        Me.DataGridView1.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        Me.DataGridView1.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SerialNoColumn2, Me.ItemTypeColumn2, Me.QtySoldColumn2, Me.AmountColumn, Me.TaxColumn2, Me.TaxAmountColumn2})
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle8
        Me.DataGridView1.EnableHeadersVisualStyles = False
        Me.DataGridView1.Location = New System.Drawing.Point(6, 22)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DataGridView1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridView1.ShowCellErrors = False
        Me.DataGridView1.ShowCellToolTips = False
        Me.DataGridView1.ShowEditingIcon = False
        Me.DataGridView1.ShowRowErrors = False
        Me.DataGridView1.Size = New System.Drawing.Size(1109, 509)
        Me.DataGridView1.TabIndex = 162
        Me.DataGridView1.TabStop = False
        '
        'SerialNoColumn2
        '
        Me.SerialNoColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.SerialNoColumn2.DefaultCellStyle = DataGridViewCellStyle3
        Me.SerialNoColumn2.FillWeight = 50.0!
        Me.SerialNoColumn2.HeaderText = "S. No."
        Me.SerialNoColumn2.Name = "SerialNo"
        Me.SerialNoColumn2.ReadOnly = True
        Me.SerialNoColumn2.Width = 65
        '
        'ItemTypeColumn2
        '
        Me.ItemTypeColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ItemTypeColumn2.DataPropertyName = "ItemName"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.ItemTypeColumn2.DefaultCellStyle = DataGridViewCellStyle4
        Me.ItemTypeColumn2.HeaderText = "Item"
        Me.ItemTypeColumn2.Name = "IType"
        Me.ItemTypeColumn2.ReadOnly = True
        Me.ItemTypeColumn2.Width = 543
        '
        'QtySoldColumn2
        '
        Me.QtySoldColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.QtySoldColumn2.DataPropertyName = "Qty"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.QtySoldColumn2.DefaultCellStyle = DataGridViewCellStyle5
        Me.QtySoldColumn2.HeaderText = "Qty Sold"
        Me.QtySoldColumn2.Name = "QtySold"
        Me.QtySoldColumn2.ReadOnly = True
        '
        'AmountColumn
        '
        Me.AmountColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.AmountColumn.DataPropertyName = "Amount"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "c"
        Me.AmountColumn.DefaultCellStyle = DataGridViewCellStyle6
        Me.AmountColumn.HeaderText = "Amount"
        Me.AmountColumn.Name = "Amount"
        Me.AmountColumn.ReadOnly = True
        Me.AmountColumn.Width = 150
        '
        'TaxColumn2
        '
        Me.TaxColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.TaxColumn2.DataPropertyName = "COGS"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "c"
        Me.TaxColumn2.DefaultCellStyle = DataGridViewCellStyle7
        Me.TaxColumn2.HeaderText = "COGS"
        Me.TaxColumn2.Name = "Tax"
        Me.TaxColumn2.ReadOnly = True
        Me.TaxColumn2.Width = 125
        '
        'TaxAmountColumn2
        '
        Me.TaxAmountColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.TaxAmountColumn2.DataPropertyName = "Margin"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.Format = "c"
        DataGridViewCellStyle9.Padding = New System.Windows.Forms.Padding(0, 0, 15, 0)
        Me.TaxAmountColumn2.DefaultCellStyle = DataGridViewCellStyle9
        Me.TaxAmountColumn2.HeaderText = "Profit / Margin"
        Me.TaxAmountColumn2.Name = "TaxAmt"
        Me.TaxAmountColumn2.ReadOnly = True
        Me.TaxAmountColumn2.Width = 125
        '
        'BackgroundSearch
        '
        Me.BackgroundSearch.WorkerReportsProgress = True
        Me.BackgroundSearch.WorkerSupportsCancellation = True
        '
        'DateToPicker
        '
        Me.DateToPicker.CustomFormat = "dd-MMMM-yyyy"
        Me.DateToPicker.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateToPicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateToPicker.Location = New System.Drawing.Point(228, 31)
        Me.DateToPicker.Name = "dtpupto"
        Me.DateToPicker.Size = New System.Drawing.Size(200, 23)
        Me.DateToPicker.TabIndex = 148
        '
        'DateFromPicker
        '
        Me.DateFromPicker.CustomFormat = "dd-MMMM-yyyy"
        Me.DateFromPicker.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateFromPicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateFromPicker.Location = New System.Drawing.Point(12, 31)
        Me.DateFromPicker.Name = "dtpfrom"
        Me.DateFromPicker.Size = New System.Drawing.Size(200, 23)
        Me.DateFromPicker.TabIndex = 147
        '
        'AmountLabel2
        '
        Me.AmountLabel2.AutoSize = True
        Me.AmountLabel2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.AmountLabel2.ForeColor = System.Drawing.Color.DimGray
        Me.AmountLabel2.Location = New System.Drawing.Point(10, 652)
        Me.AmountLabel2.Name = "lblamount"
        Me.AmountLabel2.Size = New System.Drawing.Size(115, 15)
        Me.AmountLabel2.TabIndex = 9
        Me.AmountLabel2.Text = "Total Amount : 0.00"
        '
        'ResetButton
        '
        Me.ResetButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.ResetButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ResetButton.FlatAppearance.BorderSize = 0
        Me.ResetButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ResetButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.ResetButton.ForeColor = System.Drawing.Color.White
        Me.ResetButton.Image = ImageResources.IconRestart24
        Me.ResetButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ResetButton.Location = New System.Drawing.Point(780, 72)
        Me.ResetButton.Name = "btnreset"
        Me.ResetButton.Size = New System.Drawing.Size(80, 35)
        Me.ResetButton.TabIndex = 8
        Me.ResetButton.Text = "Reset"
        Me.ResetButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ResetButton.UseVisualStyleBackColor = False
        '
        'SearchButton
        '
        Me.SearchButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.SearchButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SearchButton.FlatAppearance.BorderSize = 0
        Me.SearchButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SearchButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.SearchButton.ForeColor = System.Drawing.Color.White
        Me.SearchButton.Image = ImageResources.IconSearch24
        Me.SearchButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SearchButton.Location = New System.Drawing.Point(684, 72)
        Me.SearchButton.Name = "btnsearch"
        Me.SearchButton.Size = New System.Drawing.Size(80, 35)
        Me.SearchButton.TabIndex = 7
        Me.SearchButton.Text = "Search"
        Me.SearchButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SearchButton.UseVisualStyleBackColor = False
        '
        'FiltersPanel
        '
        Me.FiltersPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.FiltersPanel.Location = New System.Drawing.Point(-13, 0)
        Me.FiltersPanel.Name = "Panel4"
        Me.FiltersPanel.Size = New System.Drawing.Size(1200, 5)
        Me.FiltersPanel.TabIndex = 221
        '
        'TotalsPanel
        '
        Me.TotalsPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.TotalsPanel.Controls.Add(Me.TotalLabel)
        Me.TotalsPanel.Location = New System.Drawing.Point(875, 5)
        Me.TotalsPanel.Name = "Panel5"
        Me.TotalsPanel.Size = New System.Drawing.Size(268, 31)
        Me.TotalsPanel.TabIndex = 222
        '
        'TotalLabel
        '
        Me.TotalLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.TotalLabel.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.TotalLabel.ForeColor = System.Drawing.Color.White
        Me.TotalLabel.Location = New System.Drawing.Point(3, 3)
        Me.TotalLabel.Name = "lbltotal"
        Me.TotalLabel.Size = New System.Drawing.Size(265, 25)
        Me.TotalLabel.TabIndex = 175
        Me.TotalLabel.Text = "0.00"
        Me.TotalLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'CaptionLabel
        '
        Me.CaptionLabel.AutoSize = True
        Me.CaptionLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CaptionLabel.Location = New System.Drawing.Point(9, 13)
        Me.CaptionLabel.Name = "Label1"
        Me.CaptionLabel.Size = New System.Drawing.Size(35, 15)
        Me.CaptionLabel.TabIndex = 223
        Me.CaptionLabel.Text = "From"
        '
        'RangeLabel
        '
        Me.RangeLabel.AutoSize = True
        Me.RangeLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.RangeLabel.Location = New System.Drawing.Point(225, 13)
        Me.RangeLabel.Name = "Label24"
        Me.RangeLabel.Size = New System.Drawing.Size(36, 15)
        Me.RangeLabel.TabIndex = 224
        Me.RangeLabel.Text = "Up to"
        '
        'TypeComboBox2
        '
        Me.TypeComboBox2.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.TypeComboBox2.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.TypeComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TypeComboBox2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TypeComboBox2.FormattingEnabled = True
        Me.TypeComboBox2.Items.AddRange(New Object() {"All", "Non GST", "GST", "Bill of Supply"})
        Me.TypeComboBox2.Location = New System.Drawing.Point(444, 31)
        Me.TypeComboBox2.MaxLength = 50
        Me.TypeComboBox2.Name = "cmbtype"
        Me.TypeComboBox2.Size = New System.Drawing.Size(200, 23)
        Me.TypeComboBox2.TabIndex = 226
        '
        'TypeLabel2
        '
        Me.TypeLabel2.AutoSize = True
        Me.TypeLabel2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TypeLabel2.Location = New System.Drawing.Point(441, 13)
        Me.TypeLabel2.Name = "Label10"
        Me.TypeLabel2.Size = New System.Drawing.Size(31, 15)
        Me.TypeLabel2.TabIndex = 225
        Me.TypeLabel2.Text = "Type"
        '
        'Last30DaysButton
        '
        Me.Last30DaysButton.BackColor = System.Drawing.Color.LightGray
        Me.Last30DaysButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Last30DaysButton.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Last30DaysButton.Location = New System.Drawing.Point(578, 80)
        Me.Last30DaysButton.Name = "btn30days"
        Me.Last30DaysButton.Size = New System.Drawing.Size(66, 20)
        Me.Last30DaysButton.TabIndex = 230
        Me.Last30DaysButton.Text = "30 day(s)"
        Me.Last30DaysButton.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TodayButton
        '
        Me.TodayButton.BackColor = System.Drawing.Color.LightGray
        Me.TodayButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TodayButton.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TodayButton.Location = New System.Drawing.Point(362, 80)
        Me.TodayButton.Name = "btntoday"
        Me.TodayButton.Size = New System.Drawing.Size(66, 20)
        Me.TodayButton.TabIndex = 229
        Me.TodayButton.Text = "Today"
        Me.TodayButton.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'YesterdayButton
        '
        Me.YesterdayButton.BackColor = System.Drawing.Color.LightGray
        Me.YesterdayButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.YesterdayButton.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.YesterdayButton.Location = New System.Drawing.Point(434, 80)
        Me.YesterdayButton.Name = "btnyesterday"
        Me.YesterdayButton.Size = New System.Drawing.Size(66, 20)
        Me.YesterdayButton.TabIndex = 228
        Me.YesterdayButton.Text = "Yesterday"
        Me.YesterdayButton.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Last7DaysButton
        '
        Me.Last7DaysButton.BackColor = System.Drawing.Color.LightGray
        Me.Last7DaysButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Last7DaysButton.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Last7DaysButton.Location = New System.Drawing.Point(506, 80)
        Me.Last7DaysButton.Name = "btn7days"
        Me.Last7DaysButton.Size = New System.Drawing.Size(66, 20)
        Me.Last7DaysButton.TabIndex = 227
        Me.Last7DaysButton.Text = "7 day(s)"
        Me.Last7DaysButton.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ImagePanel
        '
        Me.ImagePanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.ImagePanel.Location = New System.Drawing.Point(-15, 676)
        Me.ImagePanel.Name = "Panel6"
        Me.ImagePanel.Size = New System.Drawing.Size(1190, 5)
        Me.ImagePanel.TabIndex = 251
        '
        'ReportPanel
        '
        Me.ReportPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.ReportPanel.Controls.Add(Me.LayoutPanel2)
        Me.ReportPanel.Location = New System.Drawing.Point(875, 645)
        Me.ReportPanel.Name = "Panel8"
        Me.ReportPanel.Size = New System.Drawing.Size(268, 31)
        Me.ReportPanel.TabIndex = 253
        '
        'LayoutPanel2
        '
        Me.LayoutPanel2.ColumnCount = 4
        Me.LayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.LayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.LayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.LayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.LayoutPanel2.Controls.Add(Me.PrintPanel2, 3, 0)
        Me.LayoutPanel2.Controls.Add(Me.EmailPanel2, 2, 0)
        Me.LayoutPanel2.Controls.Add(Me.ExportPanel2, 1, 0)
        Me.LayoutPanel2.Controls.Add(Me.ExcelPanel, 0, 0)
        Me.LayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutPanel2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutPanel2.Name = "TableLayoutPanel1"
        Me.LayoutPanel2.RowCount = 1
        Me.LayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.LayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 31.0!))
        Me.LayoutPanel2.Size = New System.Drawing.Size(268, 31)
        Me.LayoutPanel2.TabIndex = 0
        '
        'PrintPanel2
        '
        Me.PrintPanel2.Controls.Add(Me.PrintButton2)
        Me.PrintPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PrintPanel2.Location = New System.Drawing.Point(204, 3)
        Me.PrintPanel2.Name = "Panel9"
        Me.PrintPanel2.Size = New System.Drawing.Size(61, 25)
        Me.PrintPanel2.TabIndex = 3
        '
        'PrintButton2
        '
        Me.PrintButton2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PrintButton2.Image = ImageResources.IconPrintWhite241
        Me.PrintButton2.Location = New System.Drawing.Point(19, 1)
        Me.PrintButton2.Name = "btnprint"
        Me.PrintButton2.Size = New System.Drawing.Size(24, 24)
        Me.PrintButton2.TabIndex = 194
        Me.PrintButton2.TabStop = False
        '
        'EmailPanel2
        '
        Me.EmailPanel2.Controls.Add(Me.EmailButton2)
        Me.EmailPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.EmailPanel2.Location = New System.Drawing.Point(137, 3)
        Me.EmailPanel2.Name = "Panel10"
        Me.EmailPanel2.Size = New System.Drawing.Size(61, 25)
        Me.EmailPanel2.TabIndex = 2
        '
        'EmailButton2
        '
        Me.EmailButton2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.EmailButton2.Image = ImageResources.IconEmail24
        Me.EmailButton2.Location = New System.Drawing.Point(20, 1)
        Me.EmailButton2.Name = "btnemail"
        Me.EmailButton2.Size = New System.Drawing.Size(24, 24)
        Me.EmailButton2.TabIndex = 197
        Me.EmailButton2.TabStop = False
        '
        'ExportPanel2
        '
        Me.ExportPanel2.Controls.Add(Me.ExportPdfButton2)
        Me.ExportPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ExportPanel2.Location = New System.Drawing.Point(70, 3)
        Me.ExportPanel2.Name = "Panel11"
        Me.ExportPanel2.Size = New System.Drawing.Size(61, 25)
        Me.ExportPanel2.TabIndex = 1
        '
        'ExportPdfButton2
        '
        Me.ExportPdfButton2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ExportPdfButton2.Image = ImageResources.IconPdfWhite24
        Me.ExportPdfButton2.Location = New System.Drawing.Point(17, 1)
        Me.ExportPdfButton2.Name = "btnexportpdf"
        Me.ExportPdfButton2.Size = New System.Drawing.Size(24, 24)
        Me.ExportPdfButton2.TabIndex = 196
        Me.ExportPdfButton2.TabStop = False
        '
        'ExcelPanel
        '
        Me.ExcelPanel.Controls.Add(Me.ExcelExportButton2)
        Me.ExcelPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ExcelPanel.Location = New System.Drawing.Point(3, 3)
        Me.ExcelPanel.Name = "Panel12"
        Me.ExcelPanel.Size = New System.Drawing.Size(61, 25)
        Me.ExcelPanel.TabIndex = 0
        '
        'ExcelExportButton2
        '
        Me.ExcelExportButton2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ExcelExportButton2.Image = ImageResources.IconWhiteExcel24
        Me.ExcelExportButton2.Location = New System.Drawing.Point(15, 1)
        Me.ExcelExportButton2.Name = "btnexcelexport"
        Me.ExcelExportButton2.Size = New System.Drawing.Size(24, 24)
        Me.ExcelExportButton2.TabIndex = 195
        Me.ExcelExportButton2.TabStop = False
        '
        'BrandComboBox2
        '
        Me.BrandComboBox2.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.BrandComboBox2.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.BrandComboBox2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.BrandComboBox2.FormattingEnabled = True
        Me.BrandComboBox2.Location = New System.Drawing.Point(12, 80)
        Me.BrandComboBox2.MaxLength = 50
        Me.BrandComboBox2.Name = "cmbbrand"
        Me.BrandComboBox2.Size = New System.Drawing.Size(200, 23)
        Me.BrandComboBox2.TabIndex = 255
        '
        'BrandLabel2
        '
        Me.BrandLabel2.AutoSize = True
        Me.BrandLabel2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.BrandLabel2.Location = New System.Drawing.Point(9, 62)
        Me.BrandLabel2.Name = "Label4"
        Me.BrandLabel2.Size = New System.Drawing.Size(38, 15)
        Me.BrandLabel2.TabIndex = 257
        Me.BrandLabel2.Text = "Brand"
        '
        'GroupComboBox2
        '
        Me.GroupComboBox2.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.GroupComboBox2.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.GroupComboBox2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.GroupComboBox2.FormattingEnabled = True
        Me.GroupComboBox2.Location = New System.Drawing.Point(660, 31)
        Me.GroupComboBox2.MaxLength = 50
        Me.GroupComboBox2.Name = "cmbgroup"
        Me.GroupComboBox2.Size = New System.Drawing.Size(200, 23)
        Me.GroupComboBox2.TabIndex = 254
        '
        'GroupLabel2
        '
        Me.GroupLabel2.AutoSize = True
        Me.GroupLabel2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.GroupLabel2.Location = New System.Drawing.Point(657, 13)
        Me.GroupLabel2.Name = "Label3"
        Me.GroupLabel2.Size = New System.Drawing.Size(40, 15)
        Me.GroupLabel2.TabIndex = 256
        Me.GroupLabel2.Text = "Group"
        '
        'ItemwiseProfitForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1143, 681)
        Me.Controls.Add(Me.BrandComboBox2)
        Me.Controls.Add(Me.BrandLabel2)
        Me.Controls.Add(Me.GroupComboBox2)
        Me.Controls.Add(Me.GroupLabel2)
        Me.Controls.Add(Me.TotalCogsLabel)
        Me.Controls.Add(Me.AmountLabel2)
        Me.Controls.Add(Me.ReportPanel)
        Me.Controls.Add(Me.ImagePanel)
        Me.Controls.Add(Me.Last30DaysButton)
        Me.Controls.Add(Me.TodayButton)
        Me.Controls.Add(Me.YesterdayButton)
        Me.Controls.Add(Me.Last7DaysButton)
        Me.Controls.Add(Me.TypeComboBox2)
        Me.Controls.Add(Me.TypeLabel2)
        Me.Controls.Add(Me.RangeLabel)
        Me.Controls.Add(Me.CaptionLabel)
        Me.Controls.Add(Me.TotalsPanel)
        Me.Controls.Add(Me.FiltersPanel)
        Me.Controls.Add(Me.GroupBoxData)
        Me.Controls.Add(Me.DateToPicker)
        Me.Controls.Add(Me.DateFromPicker)
        Me.Controls.Add(Me.SearchButton)
        Me.Controls.Add(Me.ResetButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmreportsaleprofitloss"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Itemwise Profit / Margin - Report"
        Me.GroupBoxData.ResumeLayout(False)
        CType(Me.ImageLoading, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageNoRecords, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TotalsPanel.ResumeLayout(False)
        Me.ReportPanel.ResumeLayout(False)
        Me.LayoutPanel2.ResumeLayout(False)
        Me.PrintPanel2.ResumeLayout(False)
        CType(Me.PrintButton2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.EmailPanel2.ResumeLayout(False)
        CType(Me.EmailButton2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ExportPanel2.ResumeLayout(False)
        CType(Me.ExportPdfButton2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ExcelPanel.ResumeLayout(False)
        CType(Me.ExcelExportButton2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TotalCogsLabel As System.Windows.Forms.Label
End Class
