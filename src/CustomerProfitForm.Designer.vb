Partial Class CustomerProfitForm
    Inherits System.Windows.Forms.Form

    Private _components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CustomerProfitForm))
        Me.CogsLabel = New System.Windows.Forms.Label()
        Me.TotalPanel = New System.Windows.Forms.Panel()
        Me.TotalLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.PrintActionPanel = New System.Windows.Forms.Panel()
        Me.PrintButton = New System.Windows.Forms.PictureBox()
        Me.EmailActionPanel = New System.Windows.Forms.Panel()
        Me.EmailButton = New System.Windows.Forms.PictureBox()
        Me.PdfActionPanel = New System.Windows.Forms.Panel()
        Me.ExportPdfButton = New System.Windows.Forms.PictureBox()
        Me.ExcelActionPanel = New System.Windows.Forms.Panel()
        Me.ExportExcelButton = New System.Windows.Forms.PictureBox()
        Me.FilterPanel = New System.Windows.Forms.Panel()
        Me.TotalAmountLabel = New System.Windows.Forms.Label()
        Me.Last30DaysLabel = New System.Windows.Forms.Label()
        Me.YesterdayLabel = New System.Windows.Forms.Label()
        Me.TypeComboBox = New System.Windows.Forms.ComboBox()
        Me.SearchTypeLabel = New System.Windows.Forms.Label()
        Me.DateRangeLabel = New System.Windows.Forms.Label()
        Me.TitleLabel = New System.Windows.Forms.Label()
        Me.TodayLabel = New System.Windows.Forms.Label()
        Me.Last7DaysLabel = New System.Windows.Forms.Label()
        Me.SummaryPanel = New System.Windows.Forms.Panel()
        Me.TotalLabel = New System.Windows.Forms.Label()
        Me.ContentPanel = New System.Windows.Forms.Panel()
        Me.DataGroupBox = New System.Windows.Forms.GroupBox()
        Me.WaitMessageLabel = New System.Windows.Forms.Label()
        Me.LoadingImage = New System.Windows.Forms.PictureBox()
        Me.NoRecordsImage = New System.Windows.Forms.PictureBox()
        Me.ResultsGrid = New System.Windows.Forms.DataGridView()
        Me.SerialNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.InvoiceNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ClientNameColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ContactNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AmountColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TaxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TaxAmountColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FromDatePicker = New System.Windows.Forms.DateTimePicker()
        Me.UptoDatePicker = New System.Windows.Forms.DateTimePicker()
        Me.SearchWorker = New System.ComponentModel.BackgroundWorker()
        Me.SearchButton = New System.Windows.Forms.Button()
        Me.ResetButton = New System.Windows.Forms.Button()
        Me.HintToolTip = New System.Windows.Forms.ToolTip(Me._components)
        Me.TotalPanel.SuspendLayout()
        Me.TotalLayout.SuspendLayout()
        Me.PrintActionPanel.SuspendLayout()
        CType(Me.PrintButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.EmailActionPanel.SuspendLayout()
        CType(Me.EmailButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PdfActionPanel.SuspendLayout()
        CType(Me.ExportPdfButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ExcelActionPanel.SuspendLayout()
        CType(Me.ExportExcelButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SummaryPanel.SuspendLayout()
        Me.DataGroupBox.SuspendLayout()
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ResultsGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblcogs
        '
        Me.CogsLabel.AutoSize = True
        Me.CogsLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.CogsLabel.ForeColor = System.Drawing.Color.DimGray
        Me.CogsLabel.Location = New System.Drawing.Point(257, 652)
        Me.CogsLabel.Name = "lblcogs"
        Me.CogsLabel.Size = New System.Drawing.Size(102, 15)
        Me.CogsLabel.TabIndex = 276
        Me.CogsLabel.Text = "Total COGS : 0.00"
        '
        'Panel8
        '
        Me.TotalPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.TotalPanel.Controls.Add(Me.TotalLayout)
        Me.TotalPanel.Location = New System.Drawing.Point(875, 645)
        Me.TotalPanel.Name = "Panel8"
        Me.TotalPanel.Size = New System.Drawing.Size(268, 31)
        Me.TotalPanel.TabIndex = 291
        '
        'TableLayoutPanel1
        '
        Me.TotalLayout.ColumnCount = 4
        Me.TotalLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TotalLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TotalLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TotalLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TotalLayout.Controls.Add(Me.PrintActionPanel, 3, 0)
        Me.TotalLayout.Controls.Add(Me.EmailActionPanel, 2, 0)
        Me.TotalLayout.Controls.Add(Me.PdfActionPanel, 1, 0)
        Me.TotalLayout.Controls.Add(Me.ExcelActionPanel, 0, 0)
        Me.TotalLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TotalLayout.Location = New System.Drawing.Point(0, 0)
        Me.TotalLayout.Name = "TableLayoutPanel1"
        Me.TotalLayout.RowCount = 1
        Me.TotalLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TotalLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 31.0!))
        Me.TotalLayout.Size = New System.Drawing.Size(268, 31)
        Me.TotalLayout.TabIndex = 0
        '
        'Panel9
        '
        Me.PrintActionPanel.Controls.Add(Me.PrintButton)
        Me.PrintActionPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PrintActionPanel.Location = New System.Drawing.Point(204, 3)
        Me.PrintActionPanel.Name = "Panel9"
        Me.PrintActionPanel.Size = New System.Drawing.Size(61, 25)
        Me.PrintActionPanel.TabIndex = 3
        '
        'btnprint
        '
        Me.PrintButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PrintButton.Image = ImageResources.IconPrintWhite241
        Me.PrintButton.Location = New System.Drawing.Point(19, 1)
        Me.PrintButton.Name = "btnprint"
        Me.PrintButton.Size = New System.Drawing.Size(24, 24)
        Me.PrintButton.TabIndex = 194
        Me.PrintButton.TabStop = False
        '
        'Panel10
        '
        Me.EmailActionPanel.Controls.Add(Me.EmailButton)
        Me.EmailActionPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.EmailActionPanel.Location = New System.Drawing.Point(137, 3)
        Me.EmailActionPanel.Name = "Panel10"
        Me.EmailActionPanel.Size = New System.Drawing.Size(61, 25)
        Me.EmailActionPanel.TabIndex = 2
        '
        'btnemail
        '
        Me.EmailButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.EmailButton.Image = ImageResources.IconEmail24
        Me.EmailButton.Location = New System.Drawing.Point(20, 1)
        Me.EmailButton.Name = "btnemail"
        Me.EmailButton.Size = New System.Drawing.Size(24, 24)
        Me.EmailButton.TabIndex = 197
        Me.EmailButton.TabStop = False
        '
        'Panel11
        '
        Me.PdfActionPanel.Controls.Add(Me.ExportPdfButton)
        Me.PdfActionPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PdfActionPanel.Location = New System.Drawing.Point(70, 3)
        Me.PdfActionPanel.Name = "Panel11"
        Me.PdfActionPanel.Size = New System.Drawing.Size(61, 25)
        Me.PdfActionPanel.TabIndex = 1
        '
        'btnexportpdf
        '
        Me.ExportPdfButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ExportPdfButton.Image = ImageResources.IconPdfWhite24
        Me.ExportPdfButton.Location = New System.Drawing.Point(17, 1)
        Me.ExportPdfButton.Name = "btnexportpdf"
        Me.ExportPdfButton.Size = New System.Drawing.Size(24, 24)
        Me.ExportPdfButton.TabIndex = 196
        Me.ExportPdfButton.TabStop = False
        '
        'Panel12
        '
        Me.ExcelActionPanel.Controls.Add(Me.ExportExcelButton)
        Me.ExcelActionPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ExcelActionPanel.Location = New System.Drawing.Point(3, 3)
        Me.ExcelActionPanel.Name = "Panel12"
        Me.ExcelActionPanel.Size = New System.Drawing.Size(61, 25)
        Me.ExcelActionPanel.TabIndex = 0
        '
        'btnexcelexport
        '
        Me.ExportExcelButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ExportExcelButton.Image = ImageResources.IconWhiteExcel24
        Me.ExportExcelButton.Location = New System.Drawing.Point(15, 1)
        Me.ExportExcelButton.Name = "btnexcelexport"
        Me.ExportExcelButton.Size = New System.Drawing.Size(24, 24)
        Me.ExportExcelButton.TabIndex = 195
        Me.ExportExcelButton.TabStop = False
        '
        'Panel6
        '
        Me.FilterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.FilterPanel.Location = New System.Drawing.Point(-15, 676)
        Me.FilterPanel.Name = "Panel6"
        Me.FilterPanel.Size = New System.Drawing.Size(1190, 5)
        Me.FilterPanel.TabIndex = 290
        '
        'lblamount
        '
        Me.TotalAmountLabel.AutoSize = True
        Me.TotalAmountLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TotalAmountLabel.ForeColor = System.Drawing.Color.DimGray
        Me.TotalAmountLabel.Location = New System.Drawing.Point(10, 652)
        Me.TotalAmountLabel.Name = "lblamount"
        Me.TotalAmountLabel.Size = New System.Drawing.Size(115, 15)
        Me.TotalAmountLabel.TabIndex = 275
        Me.TotalAmountLabel.Text = "Total Amount : 0.00"
        '
        'btn30days
        '
        Me.Last30DaysLabel.BackColor = System.Drawing.Color.LightGray
        Me.Last30DaysLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Last30DaysLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Last30DaysLabel.Location = New System.Drawing.Point(228, 70)
        Me.Last30DaysLabel.Name = "btn30days"
        Me.Last30DaysLabel.Size = New System.Drawing.Size(66, 20)
        Me.Last30DaysLabel.TabIndex = 289
        Me.Last30DaysLabel.Text = "30 day(s)"
        Me.Last30DaysLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnyesterday
        '
        Me.YesterdayLabel.BackColor = System.Drawing.Color.LightGray
        Me.YesterdayLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.YesterdayLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.YesterdayLabel.Location = New System.Drawing.Point(84, 70)
        Me.YesterdayLabel.Name = "btnyesterday"
        Me.YesterdayLabel.Size = New System.Drawing.Size(66, 20)
        Me.YesterdayLabel.TabIndex = 287
        Me.YesterdayLabel.Text = "Yesterday"
        Me.YesterdayLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmbtype
        '
        Me.TypeComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.TypeComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.TypeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TypeComboBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TypeComboBox.FormattingEnabled = True
        Me.TypeComboBox.Items.AddRange(New Object() {"All", "Non GST", "GST", "Bill of Supply"})
        Me.TypeComboBox.Location = New System.Drawing.Point(444, 39)
        Me.TypeComboBox.MaxLength = 50
        Me.TypeComboBox.Name = "cmbtype"
        Me.TypeComboBox.Size = New System.Drawing.Size(200, 23)
        Me.TypeComboBox.TabIndex = 285
        '
        'Label10
        '
        Me.SearchTypeLabel.AutoSize = True
        Me.SearchTypeLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.SearchTypeLabel.Location = New System.Drawing.Point(441, 21)
        Me.SearchTypeLabel.Name = "Label10"
        Me.SearchTypeLabel.Size = New System.Drawing.Size(31, 15)
        Me.SearchTypeLabel.TabIndex = 284
        Me.SearchTypeLabel.Text = "Type"
        '
        'Label24
        '
        Me.DateRangeLabel.AutoSize = True
        Me.DateRangeLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.DateRangeLabel.Location = New System.Drawing.Point(225, 21)
        Me.DateRangeLabel.Name = "Label24"
        Me.DateRangeLabel.Size = New System.Drawing.Size(36, 15)
        Me.DateRangeLabel.TabIndex = 283
        Me.DateRangeLabel.Text = "Up to"
        '
        'Label1
        '
        Me.TitleLabel.AutoSize = True
        Me.TitleLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TitleLabel.Location = New System.Drawing.Point(9, 21)
        Me.TitleLabel.Name = "Label1"
        Me.TitleLabel.Size = New System.Drawing.Size(35, 15)
        Me.TitleLabel.TabIndex = 282
        Me.TitleLabel.Text = "From"
        '
        'btntoday
        '
        Me.TodayLabel.BackColor = System.Drawing.Color.LightGray
        Me.TodayLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TodayLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TodayLabel.Location = New System.Drawing.Point(12, 70)
        Me.TodayLabel.Name = "btntoday"
        Me.TodayLabel.Size = New System.Drawing.Size(66, 20)
        Me.TodayLabel.TabIndex = 288
        Me.TodayLabel.Text = "Today"
        Me.TodayLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btn7days
        '
        Me.Last7DaysLabel.BackColor = System.Drawing.Color.LightGray
        Me.Last7DaysLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Last7DaysLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Last7DaysLabel.Location = New System.Drawing.Point(156, 70)
        Me.Last7DaysLabel.Name = "btn7days"
        Me.Last7DaysLabel.Size = New System.Drawing.Size(66, 20)
        Me.Last7DaysLabel.TabIndex = 286
        Me.Last7DaysLabel.Text = "7 day(s)"
        Me.Last7DaysLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel5
        '
        Me.SummaryPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.SummaryPanel.Controls.Add(Me.TotalLabel)
        Me.SummaryPanel.Location = New System.Drawing.Point(875, 5)
        Me.SummaryPanel.Name = "Panel5"
        Me.SummaryPanel.Size = New System.Drawing.Size(268, 31)
        Me.SummaryPanel.TabIndex = 281
        '
        'lbltotal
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
        'Panel4
        '
        Me.ContentPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.ContentPanel.Location = New System.Drawing.Point(-13, 0)
        Me.ContentPanel.Name = "Panel4"
        Me.ContentPanel.Size = New System.Drawing.Size(1200, 5)
        Me.ContentPanel.TabIndex = 280
        '
        'GroupBoxData
        '
        Me.DataGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGroupBox.Controls.Add(Me.WaitMessageLabel)
        Me.DataGroupBox.Controls.Add(Me.LoadingImage)
        Me.DataGroupBox.Controls.Add(Me.NoRecordsImage)
        Me.DataGroupBox.Controls.Add(Me.ResultsGrid)
        Me.DataGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.DataGroupBox.Location = New System.Drawing.Point(12, 102)
        Me.DataGroupBox.Name = "GroupBoxData"
        Me.DataGroupBox.Size = New System.Drawing.Size(1121, 537)
        Me.DataGroupBox.TabIndex = 279
        Me.DataGroupBox.TabStop = False
        Me.DataGroupBox.Text = "Search Result(s)"
        '
        'lblmsgwait
        '
        Me.WaitMessageLabel.ForeColor = System.Drawing.Color.Gray
        Me.WaitMessageLabel.Location = New System.Drawing.Point(472, 307)
        Me.WaitMessageLabel.Name = "lblmsgwait"
        Me.WaitMessageLabel.Size = New System.Drawing.Size(176, 15)
        Me.WaitMessageLabel.TabIndex = 333
        Me.WaitMessageLabel.Text = "Please wait......preparing"
        Me.WaitMessageLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.WaitMessageLabel.Visible = False
        '
        'ImageLoading
        '
        Me.LoadingImage.Image = ImageResources.IconLoading
        Me.LoadingImage.Location = New System.Drawing.Point(535, 243)
        Me.LoadingImage.Name = "ImageLoading"
        Me.LoadingImage.Size = New System.Drawing.Size(50, 50)
        Me.LoadingImage.TabIndex = 178
        Me.LoadingImage.TabStop = False
        Me.LoadingImage.Visible = False
        '
        'ImageNoRecords
        '
        Me.NoRecordsImage.Image = ImageResources.IconNoResult
        Me.NoRecordsImage.Location = New System.Drawing.Point(472, 213)
        Me.NoRecordsImage.Name = "ImageNoRecords"
        Me.NoRecordsImage.Size = New System.Drawing.Size(176, 110)
        Me.NoRecordsImage.TabIndex = 177
        Me.NoRecordsImage.TabStop = False
        '
        'DataGridView1
        '
        Me.ResultsGrid.AllowUserToAddRows = False
        Me.ResultsGrid.AllowUserToDeleteRows = False
        Me.ResultsGrid.AllowUserToResizeColumns = False
        Me.ResultsGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.ResultsGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.ResultsGrid.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.ResultsGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ResultsGrid.CausesValidation = False
        Me.ResultsGrid.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        Me.ResultsGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ResultsGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.ResultsGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ResultsGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SerialNoColumn, Me.InvoiceNoColumn, Me.ClientNameColumn, Me.ContactNoColumn, Me.AmountColumn, Me.TaxColumn, Me.TaxAmountColumn})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ResultsGrid.DefaultCellStyle = DataGridViewCellStyle3
        Me.ResultsGrid.EnableHeadersVisualStyles = False
        Me.ResultsGrid.Location = New System.Drawing.Point(6, 22)
        Me.ResultsGrid.Name = "DataGridView1"
        Me.ResultsGrid.ReadOnly = True
        Me.ResultsGrid.RowHeadersVisible = False
        Me.ResultsGrid.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.ResultsGrid.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.ResultsGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.ResultsGrid.ShowCellErrors = False
        Me.ResultsGrid.ShowCellToolTips = False
        Me.ResultsGrid.ShowEditingIcon = False
        Me.ResultsGrid.ShowRowErrors = False
        Me.ResultsGrid.Size = New System.Drawing.Size(1109, 509)
        Me.ResultsGrid.TabIndex = 162
        Me.ResultsGrid.TabStop = False
        '
        'SerialNo
        '
        Me.SerialNoColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.SerialNoColumn.DefaultCellStyle = DataGridViewCellStyle4
        Me.SerialNoColumn.FillWeight = 50.0!
        Me.SerialNoColumn.HeaderText = "S. No."
        Me.SerialNoColumn.Name = "SerialNo"
        Me.SerialNoColumn.ReadOnly = True
        Me.SerialNoColumn.Width = 65
        '
        'InvoiceNo
        '
        Me.InvoiceNoColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.InvoiceNoColumn.DataPropertyName = "AccountId"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.InvoiceNoColumn.DefaultCellStyle = DataGridViewCellStyle5
        Me.InvoiceNoColumn.HeaderText = "Customer ID"
        Me.InvoiceNoColumn.Name = "InvoiceNo"
        Me.InvoiceNoColumn.ReadOnly = True
        Me.InvoiceNoColumn.Width = 125
        '
        'ClientName
        '
        Me.ClientNameColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ClientNameColumn.DataPropertyName = "ClientName"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.ClientNameColumn.DefaultCellStyle = DataGridViewCellStyle6
        Me.ClientNameColumn.HeaderText = "Customer Name"
        Me.ClientNameColumn.Name = "ClientName"
        Me.ClientNameColumn.ReadOnly = True
        Me.ClientNameColumn.Width = 418
        '
        'ContactNo
        '
        Me.ContactNoColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ContactNoColumn.DataPropertyName = "ContactNo"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.ContactNoColumn.DefaultCellStyle = DataGridViewCellStyle7
        Me.ContactNoColumn.HeaderText = "Contact No."
        Me.ContactNoColumn.Name = "ContactNo"
        Me.ContactNoColumn.ReadOnly = True
        '
        'Amount
        '
        Me.AmountColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.AmountColumn.DataPropertyName = "Amount"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Format = "c"
        Me.AmountColumn.DefaultCellStyle = DataGridViewCellStyle8
        Me.AmountColumn.HeaderText = "Amount"
        Me.AmountColumn.Name = "Amount"
        Me.AmountColumn.ReadOnly = True
        Me.AmountColumn.Width = 150
        '
        'Tax
        '
        Me.TaxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.TaxColumn.DataPropertyName = "COGS"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.Format = "c"
        Me.TaxColumn.DefaultCellStyle = DataGridViewCellStyle9
        Me.TaxColumn.HeaderText = "COGS"
        Me.TaxColumn.Name = "Tax"
        Me.TaxColumn.ReadOnly = True
        Me.TaxColumn.Width = 125
        '
        'TaxAmt
        '
        Me.TaxAmountColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.TaxAmountColumn.DataPropertyName = "Margin"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.Format = "c"
        DataGridViewCellStyle10.Padding = New System.Windows.Forms.Padding(0, 0, 20, 0)
        Me.TaxAmountColumn.DefaultCellStyle = DataGridViewCellStyle10
        Me.TaxAmountColumn.HeaderText = "Profit / Margin"
        Me.TaxAmountColumn.Name = "TaxAmt"
        Me.TaxAmountColumn.ReadOnly = True
        Me.TaxAmountColumn.Width = 125
        '
        'dtpfrom
        '
        Me.FromDatePicker.CustomFormat = "dd-MMMM-yyyy"
        Me.FromDatePicker.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FromDatePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.FromDatePicker.Location = New System.Drawing.Point(12, 39)
        Me.FromDatePicker.Name = "dtpfrom"
        Me.FromDatePicker.Size = New System.Drawing.Size(200, 23)
        Me.FromDatePicker.TabIndex = 277
        '
        'dtpupto
        '
        Me.UptoDatePicker.CustomFormat = "dd-MMMM-yyyy"
        Me.UptoDatePicker.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UptoDatePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.UptoDatePicker.Location = New System.Drawing.Point(228, 39)
        Me.UptoDatePicker.Name = "dtpupto"
        Me.UptoDatePicker.Size = New System.Drawing.Size(200, 23)
        Me.UptoDatePicker.TabIndex = 278
        '
        'BackgroundWorker1
        '
        Me.SearchWorker.WorkerReportsProgress = True
        Me.SearchWorker.WorkerSupportsCancellation = True
        '
        'btnsearch
        '
        Me.SearchButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.SearchButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SearchButton.FlatAppearance.BorderSize = 0
        Me.SearchButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SearchButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.SearchButton.ForeColor = System.Drawing.Color.White
        Me.SearchButton.Image = ImageResources.IconSearch24
        Me.SearchButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SearchButton.Location = New System.Drawing.Point(669, 32)
        Me.SearchButton.Name = "btnsearch"
        Me.SearchButton.Size = New System.Drawing.Size(80, 35)
        Me.SearchButton.TabIndex = 273
        Me.SearchButton.Text = "Search"
        Me.SearchButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SearchButton.UseVisualStyleBackColor = False
        '
        'btnreset
        '
        Me.ResetButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.ResetButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ResetButton.FlatAppearance.BorderSize = 0
        Me.ResetButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ResetButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.ResetButton.ForeColor = System.Drawing.Color.White
        Me.ResetButton.Image = ImageResources.IconRestart24
        Me.ResetButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ResetButton.Location = New System.Drawing.Point(759, 32)
        Me.ResetButton.Name = "btnreset"
        Me.ResetButton.Size = New System.Drawing.Size(80, 35)
        Me.ResetButton.TabIndex = 274
        Me.ResetButton.Text = "Reset"
        Me.ResetButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ResetButton.UseVisualStyleBackColor = False
        '
        'frmreportclientwiseprofit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1143, 681)
        Me.Controls.Add(Me.CogsLabel)
        Me.Controls.Add(Me.TotalPanel)
        Me.Controls.Add(Me.FilterPanel)
        Me.Controls.Add(Me.TotalAmountLabel)
        Me.Controls.Add(Me.Last30DaysLabel)
        Me.Controls.Add(Me.YesterdayLabel)
        Me.Controls.Add(Me.TypeComboBox)
        Me.Controls.Add(Me.SearchTypeLabel)
        Me.Controls.Add(Me.DateRangeLabel)
        Me.Controls.Add(Me.TitleLabel)
        Me.Controls.Add(Me.TodayLabel)
        Me.Controls.Add(Me.Last7DaysLabel)
        Me.Controls.Add(Me.SummaryPanel)
        Me.Controls.Add(Me.ContentPanel)
        Me.Controls.Add(Me.DataGroupBox)
        Me.Controls.Add(Me.FromDatePicker)
        Me.Controls.Add(Me.SearchButton)
        Me.Controls.Add(Me.UptoDatePicker)
        Me.Controls.Add(Me.ResetButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmreportclientwiseprofit"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Customerwise Profit / Margin - Report"
        Me.TotalPanel.ResumeLayout(False)
        Me.TotalLayout.ResumeLayout(False)
        Me.PrintActionPanel.ResumeLayout(False)
        CType(Me.PrintButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.EmailActionPanel.ResumeLayout(False)
        CType(Me.EmailButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PdfActionPanel.ResumeLayout(False)
        CType(Me.ExportPdfButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ExcelActionPanel.ResumeLayout(False)
        CType(Me.ExportExcelButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SummaryPanel.ResumeLayout(False)
        Me.DataGroupBox.ResumeLayout(False)
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ResultsGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CogsLabel As Label
    Friend WithEvents TotalPanel As Panel
    Friend WithEvents TotalLayout As TableLayoutPanel
End Class
