Partial Class InventoryForm
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Private _components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(InventoryForm))
        Me.ExcelExportButton = New System.Windows.Forms.PictureBox()
        Me.PdfExportButton = New System.Windows.Forms.PictureBox()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.EmailButton = New System.Windows.Forms.PictureBox()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.PrintButton = New System.Windows.Forms.PictureBox()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.ProfitLabel = New System.Windows.Forms.Label()
        Me.BackgroundSearchWorker = New System.ComponentModel.BackgroundWorker()
        Me.CogsLabel = New System.Windows.Forms.Label()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.AmountLabel = New System.Windows.Forms.Label()
        Me.ThirtyDaysLabel = New System.Windows.Forms.Label()
        Me.LoadingImage = New System.Windows.Forms.PictureBox()
        Me.NoRecordsImage = New System.Windows.Forms.PictureBox()
        Me.YesterdayLabel = New System.Windows.Forms.Label()
        Me.TypeComboBox = New System.Windows.Forms.ComboBox()
        Me.CaptionLabel = New System.Windows.Forms.Label()
        Me.TitleLabel = New System.Windows.Forms.Label()
        Me.HeaderLabel = New System.Windows.Forms.Label()
        Me.WaitMessageLabel = New System.Windows.Forms.Label()
        Me.TodayLabel = New System.Windows.Forms.Label()
        Me.ReportGrid = New System.Windows.Forms.DataGridView()
        Me.SerialNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ItemTypeColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.InvoiceNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ClientNameColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ContactNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AmountColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TaxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TaxAmountColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SevenDaysLabel = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.DataGroupBox = New System.Windows.Forms.GroupBox()
        Me.UptoPicker = New System.Windows.Forms.DateTimePicker()
        Me.FromPicker = New System.Windows.Forms.DateTimePicker()
        Me.SearchButton = New System.Windows.Forms.Button()
        Me.ResetButton = New System.Windows.Forms.Button()
        Me.ToolTipControl = New System.Windows.Forms.ToolTip(Me._components)
        CType(Me.ExcelExportButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PdfExportButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel11.SuspendLayout()
        CType(Me.EmailButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel10.SuspendLayout()
        CType(Me.PrintButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel9.SuspendLayout()
        Me.TableLayoutPanel.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me.Panel8.SuspendLayout()
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReportGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel5.SuspendLayout()
        Me.DataGroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'ExcelExportButton
        '
        Me.ExcelExportButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ExcelExportButton.Image = ImageResources.IconWhiteExcel24
        Me.ExcelExportButton.Location = New System.Drawing.Point(15, 1)
        Me.ExcelExportButton.Name = "btnexcelexport"
        Me.ExcelExportButton.Size = New System.Drawing.Size(24, 24)
        Me.ExcelExportButton.TabIndex = 195
        Me.ExcelExportButton.TabStop = False
        '
        'PdfExportButton
        '
        Me.PdfExportButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PdfExportButton.Image = ImageResources.IconPdfWhite24
        Me.PdfExportButton.Location = New System.Drawing.Point(17, 1)
        Me.PdfExportButton.Name = "btnexportpdf"
        Me.PdfExportButton.Size = New System.Drawing.Size(24, 24)
        Me.PdfExportButton.TabIndex = 196
        Me.PdfExportButton.TabStop = False
        '
        'Panel11
        '
        Me.Panel11.Controls.Add(Me.PdfExportButton)
        Me.Panel11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel11.Location = New System.Drawing.Point(70, 3)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(61, 25)
        Me.Panel11.TabIndex = 1
        '
        'EmailButton
        '
        Me.EmailButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.EmailButton.Image = ImageResources.IconEmail24
        Me.EmailButton.Location = New System.Drawing.Point(20, 1)
        Me.EmailButton.Name = "btnemail"
        Me.EmailButton.Size = New System.Drawing.Size(24, 24)
        Me.EmailButton.TabIndex = 197
        Me.EmailButton.TabStop = False
        '
        'Panel10
        '
        Me.Panel10.Controls.Add(Me.EmailButton)
        Me.Panel10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel10.Location = New System.Drawing.Point(137, 3)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(61, 25)
        Me.Panel10.TabIndex = 2
        '
        'PrintButton
        '
        Me.PrintButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PrintButton.Image = ImageResources.IconPrintWhite241
        Me.PrintButton.Location = New System.Drawing.Point(19, 1)
        Me.PrintButton.Name = "btnprint"
        Me.PrintButton.Size = New System.Drawing.Size(24, 24)
        Me.PrintButton.TabIndex = 194
        Me.PrintButton.TabStop = False
        '
        'Panel9
        '
        Me.Panel9.Controls.Add(Me.PrintButton)
        Me.Panel9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel9.Location = New System.Drawing.Point(204, 3)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(61, 25)
        Me.Panel9.TabIndex = 3
        '
        'TableLayoutPanel
        '
        Me.TableLayoutPanel.ColumnCount = 4
        Me.TableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel.Controls.Add(Me.Panel9, 3, 0)
        Me.TableLayoutPanel.Controls.Add(Me.Panel10, 2, 0)
        Me.TableLayoutPanel.Controls.Add(Me.Panel11, 1, 0)
        Me.TableLayoutPanel.Controls.Add(Me.Panel12, 0, 0)
        Me.TableLayoutPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel.RowCount = 1
        Me.TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 31.0!))
        Me.TableLayoutPanel.Size = New System.Drawing.Size(268, 31)
        Me.TableLayoutPanel.TabIndex = 0
        '
        'Panel12
        '
        Me.Panel12.Controls.Add(Me.ExcelExportButton)
        Me.Panel12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel12.Location = New System.Drawing.Point(3, 3)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(61, 25)
        Me.Panel12.TabIndex = 0
        '
        'ProfitLabel
        '
        Me.ProfitLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.ProfitLabel.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.ProfitLabel.ForeColor = System.Drawing.Color.White
        Me.ProfitLabel.Location = New System.Drawing.Point(3, 3)
        Me.ProfitLabel.Name = "lbltotal"
        Me.ProfitLabel.Size = New System.Drawing.Size(265, 25)
        Me.ProfitLabel.TabIndex = 175
        Me.ProfitLabel.Text = "0.00"
        Me.ProfitLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'BackgroundSearchWorker
        '
        Me.BackgroundSearchWorker.WorkerReportsProgress = True
        Me.BackgroundSearchWorker.WorkerSupportsCancellation = True
        '
        'CogsLabel
        '
        Me.CogsLabel.AutoSize = True
        Me.CogsLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.CogsLabel.ForeColor = System.Drawing.Color.DimGray
        Me.CogsLabel.Location = New System.Drawing.Point(257, 652)
        Me.CogsLabel.Name = "lblcogs"
        Me.CogsLabel.Size = New System.Drawing.Size(102, 15)
        Me.CogsLabel.TabIndex = 257
        Me.CogsLabel.Text = "Total COGS : 0.00"
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.Panel8.Controls.Add(Me.TableLayoutPanel)
        Me.Panel8.Location = New System.Drawing.Point(875, 645)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(268, 31)
        Me.Panel8.TabIndex = 272
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.Panel6.Location = New System.Drawing.Point(-15, 676)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(1190, 5)
        Me.Panel6.TabIndex = 271
        '
        'AmountLabel
        '
        Me.AmountLabel.AutoSize = True
        Me.AmountLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.AmountLabel.ForeColor = System.Drawing.Color.DimGray
        Me.AmountLabel.Location = New System.Drawing.Point(10, 652)
        Me.AmountLabel.Name = "lblamount"
        Me.AmountLabel.Size = New System.Drawing.Size(115, 15)
        Me.AmountLabel.TabIndex = 256
        Me.AmountLabel.Text = "Total Amount : 0.00"
        '
        'ThirtyDaysLabel
        '
        Me.ThirtyDaysLabel.BackColor = System.Drawing.Color.LightGray
        Me.ThirtyDaysLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ThirtyDaysLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ThirtyDaysLabel.Location = New System.Drawing.Point(228, 70)
        Me.ThirtyDaysLabel.Name = "btn30days"
        Me.ThirtyDaysLabel.Size = New System.Drawing.Size(66, 20)
        Me.ThirtyDaysLabel.TabIndex = 270
        Me.ThirtyDaysLabel.Text = "30 day(s)"
        Me.ThirtyDaysLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LoadingImage
        '
        Me.LoadingImage.Image = ImageResources.IconLoading
        Me.LoadingImage.Location = New System.Drawing.Point(535, 243)
        Me.LoadingImage.Name = "ImageLoading"
        Me.LoadingImage.Size = New System.Drawing.Size(50, 50)
        Me.LoadingImage.TabIndex = 178
        Me.LoadingImage.TabStop = False
        Me.LoadingImage.Visible = False
        '
        'NoRecordsImage
        '
        Me.NoRecordsImage.Image = ImageResources.IconNoResult
        Me.NoRecordsImage.Location = New System.Drawing.Point(472, 213)
        Me.NoRecordsImage.Name = "ImageNoRecords"
        Me.NoRecordsImage.Size = New System.Drawing.Size(176, 110)
        Me.NoRecordsImage.TabIndex = 177
        Me.NoRecordsImage.TabStop = False
        '
        'YesterdayLabel
        '
        Me.YesterdayLabel.BackColor = System.Drawing.Color.LightGray
        Me.YesterdayLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.YesterdayLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.YesterdayLabel.Location = New System.Drawing.Point(84, 70)
        Me.YesterdayLabel.Name = "btnyesterday"
        Me.YesterdayLabel.Size = New System.Drawing.Size(66, 20)
        Me.YesterdayLabel.TabIndex = 268
        Me.YesterdayLabel.Text = "Yesterday"
        Me.YesterdayLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TypeComboBox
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
        Me.TypeComboBox.TabIndex = 266
        '
        'CaptionLabel
        '
        Me.CaptionLabel.AutoSize = True
        Me.CaptionLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CaptionLabel.Location = New System.Drawing.Point(441, 21)
        Me.CaptionLabel.Name = "Label10"
        Me.CaptionLabel.Size = New System.Drawing.Size(31, 15)
        Me.CaptionLabel.TabIndex = 265
        Me.CaptionLabel.Text = "Type"
        '
        'TitleLabel
        '
        Me.TitleLabel.AutoSize = True
        Me.TitleLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TitleLabel.Location = New System.Drawing.Point(225, 21)
        Me.TitleLabel.Name = "Label24"
        Me.TitleLabel.Size = New System.Drawing.Size(36, 15)
        Me.TitleLabel.TabIndex = 264
        Me.TitleLabel.Text = "Up to"
        '
        'HeaderLabel
        '
        Me.HeaderLabel.AutoSize = True
        Me.HeaderLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.HeaderLabel.Location = New System.Drawing.Point(9, 21)
        Me.HeaderLabel.Name = "Label1"
        Me.HeaderLabel.Size = New System.Drawing.Size(35, 15)
        Me.HeaderLabel.TabIndex = 263
        Me.HeaderLabel.Text = "From"
        '
        'WaitMessageLabel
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
        'TodayLabel
        '
        Me.TodayLabel.BackColor = System.Drawing.Color.LightGray
        Me.TodayLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TodayLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TodayLabel.Location = New System.Drawing.Point(12, 70)
        Me.TodayLabel.Name = "btntoday"
        Me.TodayLabel.Size = New System.Drawing.Size(66, 20)
        Me.TodayLabel.TabIndex = 269
        Me.TodayLabel.Text = "Today"
        Me.TodayLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ReportGrid
        '
        Me.ReportGrid.AllowUserToAddRows = False
        Me.ReportGrid.AllowUserToDeleteRows = False
        Me.ReportGrid.AllowUserToResizeColumns = False
        Me.ReportGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.ReportGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle5
        Me.ReportGrid.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.ReportGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ReportGrid.CausesValidation = False
        Me.ReportGrid.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        Me.ReportGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle10.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle10.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle10.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ReportGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle10
        Me.ReportGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ReportGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SerialNoColumn, Me.ItemTypeColumn, Me.InvoiceNoColumn, Me.ClientNameColumn, Me.ContactNoColumn, Me.AmountColumn, Me.TaxColumn, Me.TaxAmountColumn})
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ReportGrid.DefaultCellStyle = DataGridViewCellStyle13
        Me.ReportGrid.EnableHeadersVisualStyles = False
        Me.ReportGrid.Location = New System.Drawing.Point(6, 22)
        Me.ReportGrid.Name = "DataGridView1"
        Me.ReportGrid.ReadOnly = True
        Me.ReportGrid.RowHeadersVisible = False
        Me.ReportGrid.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.ReportGrid.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.ReportGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.ReportGrid.ShowCellErrors = False
        Me.ReportGrid.ShowCellToolTips = False
        Me.ReportGrid.ShowEditingIcon = False
        Me.ReportGrid.ShowRowErrors = False
        Me.ReportGrid.Size = New System.Drawing.Size(1109, 509)
        Me.ReportGrid.TabIndex = 162
        Me.ReportGrid.TabStop = False
        '
        'SerialNoColumn
        '
        Me.SerialNoColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.SerialNoColumn.DefaultCellStyle = DataGridViewCellStyle1
        Me.SerialNoColumn.FillWeight = 50.0!
        Me.SerialNoColumn.HeaderText = "S. No."
        Me.SerialNoColumn.Name = "SerialNo"
        Me.SerialNoColumn.ReadOnly = True
        Me.SerialNoColumn.Width = 65
        '
        'ItemTypeColumn
        '
        Me.ItemTypeColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ItemTypeColumn.DataPropertyName = "TranDate"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.Format = "dd-MMM-yy"
        Me.ItemTypeColumn.DefaultCellStyle = DataGridViewCellStyle2
        Me.ItemTypeColumn.HeaderText = "Date"
        Me.ItemTypeColumn.Name = "IType"
        Me.ItemTypeColumn.ReadOnly = True
        Me.ItemTypeColumn.Width = 118
        '
        'InvoiceNoColumn
        '
        Me.InvoiceNoColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.InvoiceNoColumn.DataPropertyName = "InvoiceNo"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.InvoiceNoColumn.DefaultCellStyle = DataGridViewCellStyle3
        Me.InvoiceNoColumn.HeaderText = "Invoice No."
        Me.InvoiceNoColumn.Name = "InvoiceNo"
        Me.InvoiceNoColumn.ReadOnly = True
        Me.InvoiceNoColumn.Width = 125
        '
        'ClientNameColumn
        '
        Me.ClientNameColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ClientNameColumn.DataPropertyName = "ClientName"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.ClientNameColumn.DefaultCellStyle = DataGridViewCellStyle4
        Me.ClientNameColumn.HeaderText = "Customer Name"
        Me.ClientNameColumn.Name = "ClientName"
        Me.ClientNameColumn.ReadOnly = True
        Me.ClientNameColumn.Width = 300
        '
        'ContactNoColumn
        '
        Me.ContactNoColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ContactNoColumn.DataPropertyName = "ContactNo"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.ContactNoColumn.DefaultCellStyle = DataGridViewCellStyle6
        Me.ContactNoColumn.HeaderText = "Contact No."
        Me.ContactNoColumn.Name = "ContactNo"
        Me.ContactNoColumn.ReadOnly = True
        '
        'AmountColumn
        '
        Me.AmountColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.AmountColumn.DataPropertyName = "Amount"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "c"
        Me.AmountColumn.DefaultCellStyle = DataGridViewCellStyle7
        Me.AmountColumn.HeaderText = "Amount"
        Me.AmountColumn.Name = "Amount"
        Me.AmountColumn.ReadOnly = True
        Me.AmountColumn.Width = 150
        '
        'TaxColumn
        '
        Me.TaxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.TaxColumn.DataPropertyName = "COGS"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Format = "c"
        Me.TaxColumn.DefaultCellStyle = DataGridViewCellStyle8
        Me.TaxColumn.HeaderText = "COGS"
        Me.TaxColumn.Name = "Tax"
        Me.TaxColumn.ReadOnly = True
        Me.TaxColumn.Width = 125
        '
        'TaxAmountColumn
        '
        Me.TaxAmountColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.TaxAmountColumn.DataPropertyName = "Margin"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.Format = "c"
        DataGridViewCellStyle9.Padding = New System.Windows.Forms.Padding(0, 0, 20, 0)
        Me.TaxAmountColumn.DefaultCellStyle = DataGridViewCellStyle9
        Me.TaxAmountColumn.HeaderText = "Profit / Margin"
        Me.TaxAmountColumn.Name = "TaxAmt"
        Me.TaxAmountColumn.ReadOnly = True
        Me.TaxAmountColumn.Width = 125
        '
        'SevenDaysLabel
        '
        Me.SevenDaysLabel.BackColor = System.Drawing.Color.LightGray
        Me.SevenDaysLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SevenDaysLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.SevenDaysLabel.Location = New System.Drawing.Point(156, 70)
        Me.SevenDaysLabel.Name = "btn7days"
        Me.SevenDaysLabel.Size = New System.Drawing.Size(66, 20)
        Me.SevenDaysLabel.TabIndex = 267
        Me.SevenDaysLabel.Text = "7 day(s)"
        Me.SevenDaysLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.Panel5.Controls.Add(Me.ProfitLabel)
        Me.Panel5.Location = New System.Drawing.Point(875, 5)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(268, 31)
        Me.Panel5.TabIndex = 262
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.Panel4.Location = New System.Drawing.Point(-13, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1200, 5)
        Me.Panel4.TabIndex = 261
        '
        'DataGroupBox
        '
        Me.DataGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGroupBox.Controls.Add(Me.WaitMessageLabel)
        Me.DataGroupBox.Controls.Add(Me.LoadingImage)
        Me.DataGroupBox.Controls.Add(Me.NoRecordsImage)
        Me.DataGroupBox.Controls.Add(Me.ReportGrid)
        Me.DataGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.DataGroupBox.Location = New System.Drawing.Point(12, 102)
        Me.DataGroupBox.Name = "GroupBoxData"
        Me.DataGroupBox.Size = New System.Drawing.Size(1121, 537)
        Me.DataGroupBox.TabIndex = 260
        Me.DataGroupBox.TabStop = False
        Me.DataGroupBox.Text = "Search Result(s)"
        '
        'UptoPicker
        '
        Me.UptoPicker.CustomFormat = "dd-MMMM-yyyy"
        Me.UptoPicker.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UptoPicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.UptoPicker.Location = New System.Drawing.Point(228, 39)
        Me.UptoPicker.Name = "dtpupto"
        Me.UptoPicker.Size = New System.Drawing.Size(200, 23)
        Me.UptoPicker.TabIndex = 259
        '
        'FromPicker
        '
        Me.FromPicker.CustomFormat = "dd-MMMM-yyyy"
        Me.FromPicker.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FromPicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.FromPicker.Location = New System.Drawing.Point(12, 39)
        Me.FromPicker.Name = "dtpfrom"
        Me.FromPicker.Size = New System.Drawing.Size(200, 23)
        Me.FromPicker.TabIndex = 258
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
        Me.SearchButton.Location = New System.Drawing.Point(669, 32)
        Me.SearchButton.Name = "btnsearch"
        Me.SearchButton.Size = New System.Drawing.Size(80, 35)
        Me.SearchButton.TabIndex = 254
        Me.SearchButton.Text = "Search"
        Me.SearchButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SearchButton.UseVisualStyleBackColor = False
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
        Me.ResetButton.Location = New System.Drawing.Point(759, 32)
        Me.ResetButton.Name = "btnreset"
        Me.ResetButton.Size = New System.Drawing.Size(80, 35)
        Me.ResetButton.TabIndex = 255
        Me.ResetButton.Text = "Reset"
        Me.ResetButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ResetButton.UseVisualStyleBackColor = False
        '
        'InventoryForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1143, 681)
        Me.Controls.Add(Me.CogsLabel)
        Me.Controls.Add(Me.Panel8)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.AmountLabel)
        Me.Controls.Add(Me.ThirtyDaysLabel)
        Me.Controls.Add(Me.YesterdayLabel)
        Me.Controls.Add(Me.TypeComboBox)
        Me.Controls.Add(Me.CaptionLabel)
        Me.Controls.Add(Me.TitleLabel)
        Me.Controls.Add(Me.HeaderLabel)
        Me.Controls.Add(Me.TodayLabel)
        Me.Controls.Add(Me.SevenDaysLabel)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.DataGroupBox)
        Me.Controls.Add(Me.UptoPicker)
        Me.Controls.Add(Me.FromPicker)
        Me.Controls.Add(Me.SearchButton)
        Me.Controls.Add(Me.ResetButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmreportinvoicewiseprofit"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Invoicewise Profit / Margin - Report"
        CType(Me.ExcelExportButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PdfExportButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel11.ResumeLayout(False)
        CType(Me.EmailButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel10.ResumeLayout(False)
        CType(Me.PrintButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel9.ResumeLayout(False)
        Me.TableLayoutPanel.ResumeLayout(False)
        Me.Panel12.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReportGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel5.ResumeLayout(False)
        Me.DataGroupBox.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
