<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BillwisePurchaseSummaryForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(BillwisePurchaseSummaryForm))
        Me.QtyColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DiscountColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TaxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CessColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AmountColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ClientCountLabel = New System.Windows.Forms.Label()
        Me.TodayLabel = New System.Windows.Forms.Label()
        Me.ThirtyDaysLabel = New System.Windows.Forms.Label()
        Me.ExportBarPanel = New System.Windows.Forms.Panel()
        Me.ExportButtonsLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.PrintPanel = New System.Windows.Forms.Panel()
        Me.PrintButton = New System.Windows.Forms.PictureBox()
        Me.EmailPanel = New System.Windows.Forms.Panel()
        Me.EmailButton = New System.Windows.Forms.PictureBox()
        Me.PdfPanel = New System.Windows.Forms.Panel()
        Me.ExportPdfButton = New System.Windows.Forms.PictureBox()
        Me.ExcelPanel = New System.Windows.Forms.Panel()
        Me.ExcelExportButton = New System.Windows.Forms.PictureBox()
        Me.BottomBarPanel = New System.Windows.Forms.Panel()
        Me.YesterdayLabel = New System.Windows.Forms.Label()
        Me.SevenDaysLabel = New System.Windows.Forms.Label()
        Me.AvgSaleLabel = New System.Windows.Forms.Label()
        Me.HelpToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.KeywordTextBox = New System.Windows.Forms.TextBox()
        Me.ResetButton = New System.Windows.Forms.Button()
        Me.SearchButton = New System.Windows.Forms.Button()
        Me.TopBarPanel = New System.Windows.Forms.Panel()
        Me.UpToPicker = New System.Windows.Forms.DateTimePicker()
        Me.FromPicker = New System.Windows.Forms.DateTimePicker()
        Me.PriceColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TotalPanel = New System.Windows.Forms.Panel()
        Me.TotalLabel = New System.Windows.Forms.Label()
        Me.NoRecordsImage = New System.Windows.Forms.PictureBox()
        Me.SearchKeywordLabel = New System.Windows.Forms.Label()
        Me.SerialNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ResultGrid = New System.Windows.Forms.DataGridView()
        Me.ParticularsColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UpToLabel = New System.Windows.Forms.Label()
        Me.FromLabel = New System.Windows.Forms.Label()
        Me.ResultGroup = New System.Windows.Forms.GroupBox()
        Me.LoadingImage = New System.Windows.Forms.PictureBox()
        Me.SearchWorker = New System.ComponentModel.BackgroundWorker()
        Me.ExportBarPanel.SuspendLayout()
        Me.ExportButtonsLayout.SuspendLayout()
        Me.PrintPanel.SuspendLayout()
        CType(Me.PrintButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.EmailPanel.SuspendLayout()
        CType(Me.EmailButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PdfPanel.SuspendLayout()
        CType(Me.ExportPdfButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ExcelPanel.SuspendLayout()
        CType(Me.ExcelExportButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TotalPanel.SuspendLayout()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ResultGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ResultGroup.SuspendLayout()
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'QtyColumn
        '
        Me.QtyColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.QtyColumn.DataPropertyName = "Qty"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.QtyColumn.DefaultCellStyle = DataGridViewCellStyle1
        Me.QtyColumn.HeaderText = "Qty."
        Me.QtyColumn.Name = "Qty"
        Me.QtyColumn.ReadOnly = True
        Me.QtyColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.QtyColumn.Width = 80
        '
        'DiscountColumn
        '
        Me.DiscountColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DiscountColumn.DataPropertyName = "Discount"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DiscountColumn.DefaultCellStyle = DataGridViewCellStyle2
        Me.DiscountColumn.HeaderText = "Discount"
        Me.DiscountColumn.Name = "Discount"
        Me.DiscountColumn.ReadOnly = True
        Me.DiscountColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DiscountColumn.Width = 60
        '
        'TaxColumn
        '
        Me.TaxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.TaxColumn.DataPropertyName = "Tax"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.TaxColumn.DefaultCellStyle = DataGridViewCellStyle3
        Me.TaxColumn.HeaderText = "Tax"
        Me.TaxColumn.Name = "Tax"
        Me.TaxColumn.ReadOnly = True
        Me.TaxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.TaxColumn.Width = 60
        '
        'CessColumn
        '
        Me.CessColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.CessColumn.DataPropertyName = "Cess"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.CessColumn.DefaultCellStyle = DataGridViewCellStyle4
        Me.CessColumn.HeaderText = "Cess"
        Me.CessColumn.Name = "Cess"
        Me.CessColumn.ReadOnly = True
        Me.CessColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.CessColumn.Width = 60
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
        Me.AmountColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.AmountColumn.Width = 150
        '
        'ClientCountLabel
        '
        Me.ClientCountLabel.AutoSize = True
        Me.ClientCountLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ClientCountLabel.ForeColor = System.Drawing.Color.DimGray
        Me.ClientCountLabel.Location = New System.Drawing.Point(257, 652)
        Me.ClientCountLabel.Name = "lblclientcount"
        Me.ClientCountLabel.Size = New System.Drawing.Size(76, 15)
        Me.ClientCountLabel.TabIndex = 353
        Me.ClientCountLabel.Text = "Bill Count : 0"
        '
        'TodayLabel
        '
        Me.TodayLabel.BackColor = System.Drawing.Color.LightGray
        Me.TodayLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TodayLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TodayLabel.Location = New System.Drawing.Point(12, 70)
        Me.TodayLabel.Name = "btntoday"
        Me.TodayLabel.Size = New System.Drawing.Size(66, 20)
        Me.TodayLabel.TabIndex = 364
        Me.TodayLabel.Text = "Today"
        Me.TodayLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ThirtyDaysLabel
        '
        Me.ThirtyDaysLabel.BackColor = System.Drawing.Color.LightGray
        Me.ThirtyDaysLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ThirtyDaysLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ThirtyDaysLabel.Location = New System.Drawing.Point(228, 70)
        Me.ThirtyDaysLabel.Name = "btn30days"
        Me.ThirtyDaysLabel.Size = New System.Drawing.Size(66, 20)
        Me.ThirtyDaysLabel.TabIndex = 365
        Me.ThirtyDaysLabel.Text = "30 day(s)"
        Me.ThirtyDaysLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ExportBarPanel
        '
        Me.ExportBarPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.ExportBarPanel.Controls.Add(Me.ExportButtonsLayout)
        Me.ExportBarPanel.Location = New System.Drawing.Point(916, 645)
        Me.ExportBarPanel.Name = "Panel8"
        Me.ExportBarPanel.Size = New System.Drawing.Size(268, 31)
        Me.ExportBarPanel.TabIndex = 367
        '
        'ExportButtonsLayout
        '
        Me.ExportButtonsLayout.ColumnCount = 4
        Me.ExportButtonsLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.ExportButtonsLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.ExportButtonsLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.ExportButtonsLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.ExportButtonsLayout.Controls.Add(Me.PrintPanel, 3, 0)
        Me.ExportButtonsLayout.Controls.Add(Me.EmailPanel, 2, 0)
        Me.ExportButtonsLayout.Controls.Add(Me.PdfPanel, 1, 0)
        Me.ExportButtonsLayout.Controls.Add(Me.ExcelPanel, 0, 0)
        Me.ExportButtonsLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ExportButtonsLayout.Location = New System.Drawing.Point(0, 0)
        Me.ExportButtonsLayout.Name = "TableLayoutPanel1"
        Me.ExportButtonsLayout.RowCount = 1
        Me.ExportButtonsLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.ExportButtonsLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 31.0!))
        Me.ExportButtonsLayout.Size = New System.Drawing.Size(268, 31)
        Me.ExportButtonsLayout.TabIndex = 0
        '
        'PrintPanel
        '
        Me.PrintPanel.Controls.Add(Me.PrintButton)
        Me.PrintPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PrintPanel.Location = New System.Drawing.Point(204, 3)
        Me.PrintPanel.Name = "Panel9"
        Me.PrintPanel.Size = New System.Drawing.Size(61, 25)
        Me.PrintPanel.TabIndex = 3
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
        'EmailPanel
        '
        Me.EmailPanel.Controls.Add(Me.EmailButton)
        Me.EmailPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.EmailPanel.Location = New System.Drawing.Point(137, 3)
        Me.EmailPanel.Name = "Panel10"
        Me.EmailPanel.Size = New System.Drawing.Size(61, 25)
        Me.EmailPanel.TabIndex = 2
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
        'PdfPanel
        '
        Me.PdfPanel.Controls.Add(Me.ExportPdfButton)
        Me.PdfPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PdfPanel.Location = New System.Drawing.Point(70, 3)
        Me.PdfPanel.Name = "Panel11"
        Me.PdfPanel.Size = New System.Drawing.Size(61, 25)
        Me.PdfPanel.TabIndex = 1
        '
        'ExportPdfButton
        '
        Me.ExportPdfButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ExportPdfButton.Image = ImageResources.IconPdfWhite24
        Me.ExportPdfButton.Location = New System.Drawing.Point(17, 1)
        Me.ExportPdfButton.Name = "btnexportpdf"
        Me.ExportPdfButton.Size = New System.Drawing.Size(24, 24)
        Me.ExportPdfButton.TabIndex = 196
        Me.ExportPdfButton.TabStop = False
        '
        'ExcelPanel
        '
        Me.ExcelPanel.Controls.Add(Me.ExcelExportButton)
        Me.ExcelPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ExcelPanel.Location = New System.Drawing.Point(3, 3)
        Me.ExcelPanel.Name = "Panel12"
        Me.ExcelPanel.Size = New System.Drawing.Size(61, 25)
        Me.ExcelPanel.TabIndex = 0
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
        'BottomBarPanel
        '
        Me.BottomBarPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.BottomBarPanel.Location = New System.Drawing.Point(-2, 676)
        Me.BottomBarPanel.Name = "Panel6"
        Me.BottomBarPanel.Size = New System.Drawing.Size(1190, 5)
        Me.BottomBarPanel.TabIndex = 366
        '
        'YesterdayLabel
        '
        Me.YesterdayLabel.BackColor = System.Drawing.Color.LightGray
        Me.YesterdayLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.YesterdayLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.YesterdayLabel.Location = New System.Drawing.Point(84, 70)
        Me.YesterdayLabel.Name = "btnyesterday"
        Me.YesterdayLabel.Size = New System.Drawing.Size(66, 20)
        Me.YesterdayLabel.TabIndex = 363
        Me.YesterdayLabel.Text = "Yesterday"
        Me.YesterdayLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SevenDaysLabel
        '
        Me.SevenDaysLabel.BackColor = System.Drawing.Color.LightGray
        Me.SevenDaysLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SevenDaysLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.SevenDaysLabel.Location = New System.Drawing.Point(156, 70)
        Me.SevenDaysLabel.Name = "btn7days"
        Me.SevenDaysLabel.Size = New System.Drawing.Size(66, 20)
        Me.SevenDaysLabel.TabIndex = 362
        Me.SevenDaysLabel.Text = "7 day(s)"
        Me.SevenDaysLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'AvgSaleLabel
        '
        Me.AvgSaleLabel.AutoSize = True
        Me.AvgSaleLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.AvgSaleLabel.ForeColor = System.Drawing.Color.DimGray
        Me.AvgSaleLabel.Location = New System.Drawing.Point(10, 652)
        Me.AvgSaleLabel.Name = "lblavgsale"
        Me.AvgSaleLabel.Size = New System.Drawing.Size(138, 15)
        Me.AvgSaleLabel.TabIndex = 352
        Me.AvgSaleLabel.Text = "Avg. Bill Purchase : 0.00"
        '
        'KeywordTextBox
        '
        Me.KeywordTextBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.KeywordTextBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.KeywordTextBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.KeywordTextBox.Location = New System.Drawing.Point(444, 39)
        Me.KeywordTextBox.MaxLength = 100
        Me.KeywordTextBox.Name = "txtkeyword"
        Me.KeywordTextBox.Size = New System.Drawing.Size(247, 23)
        Me.KeywordTextBox.TabIndex = 368
        Me.HelpToolTip.SetToolTip(Me.KeywordTextBox, "Enter full or partial invoice no or client name or contact no or address or item " &
        "name")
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
        Me.ResetButton.Location = New System.Drawing.Point(798, 32)
        Me.ResetButton.Name = "btnreset"
        Me.ResetButton.Size = New System.Drawing.Size(80, 35)
        Me.ResetButton.TabIndex = 351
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
        Me.SearchButton.Location = New System.Drawing.Point(708, 32)
        Me.SearchButton.Name = "btnsearch"
        Me.SearchButton.Size = New System.Drawing.Size(80, 35)
        Me.SearchButton.TabIndex = 350
        Me.SearchButton.Text = "Search"
        Me.SearchButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SearchButton.UseVisualStyleBackColor = False
        '
        'TopBarPanel
        '
        Me.TopBarPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.TopBarPanel.Location = New System.Drawing.Point(-12, 0)
        Me.TopBarPanel.Name = "Panel4"
        Me.TopBarPanel.Size = New System.Drawing.Size(1200, 5)
        Me.TopBarPanel.TabIndex = 357
        '
        'UpToPicker
        '
        Me.UpToPicker.CustomFormat = "dd-MMMM-yyyy"
        Me.UpToPicker.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UpToPicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.UpToPicker.Location = New System.Drawing.Point(228, 39)
        Me.UpToPicker.Name = "dtpupto"
        Me.UpToPicker.Size = New System.Drawing.Size(200, 23)
        Me.UpToPicker.TabIndex = 355
        '
        'FromPicker
        '
        Me.FromPicker.CustomFormat = "dd-MMMM-yyyy"
        Me.FromPicker.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FromPicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.FromPicker.Location = New System.Drawing.Point(12, 39)
        Me.FromPicker.Name = "dtpfrom"
        Me.FromPicker.Size = New System.Drawing.Size(200, 23)
        Me.FromPicker.TabIndex = 354
        '
        'PriceColumn
        '
        Me.PriceColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.PriceColumn.DataPropertyName = "UnitPrice"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "c"
        Me.PriceColumn.DefaultCellStyle = DataGridViewCellStyle6
        Me.PriceColumn.HeaderText = "Unit Price"
        Me.PriceColumn.Name = "Price"
        Me.PriceColumn.ReadOnly = True
        Me.PriceColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'TotalPanel
        '
        Me.TotalPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.TotalPanel.Controls.Add(Me.TotalLabel)
        Me.TotalPanel.Location = New System.Drawing.Point(916, 5)
        Me.TotalPanel.Name = "Panel5"
        Me.TotalPanel.Size = New System.Drawing.Size(268, 31)
        Me.TotalPanel.TabIndex = 358
        '
        'TotalLabel
        '
        Me.TotalLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.TotalLabel.Font = New System.Drawing.Font("Segoe UI", 15.0!)
        Me.TotalLabel.ForeColor = System.Drawing.Color.White
        Me.TotalLabel.Location = New System.Drawing.Point(3, -2)
        Me.TotalLabel.Name = "lbltotal"
        Me.TotalLabel.Size = New System.Drawing.Size(265, 25)
        Me.TotalLabel.TabIndex = 175
        Me.TotalLabel.Text = "0.00"
        Me.TotalLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'NoRecordsImage
        '
        Me.NoRecordsImage.Image = ImageResources.IconNoResult
        Me.NoRecordsImage.Location = New System.Drawing.Point(493, 213)
        Me.NoRecordsImage.Name = "ImageNoRecords"
        Me.NoRecordsImage.Size = New System.Drawing.Size(176, 110)
        Me.NoRecordsImage.TabIndex = 179
        Me.NoRecordsImage.TabStop = False
        '
        'SearchKeywordLabel
        '
        Me.SearchKeywordLabel.AutoSize = True
        Me.SearchKeywordLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.SearchKeywordLabel.Location = New System.Drawing.Point(441, 21)
        Me.SearchKeywordLabel.Name = "Label10"
        Me.SearchKeywordLabel.Size = New System.Drawing.Size(90, 15)
        Me.SearchKeywordLabel.TabIndex = 361
        Me.SearchKeywordLabel.Text = "Search keyword"
        '
        'SerialNoColumn
        '
        Me.SerialNoColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SerialNoColumn.DataPropertyName = "SNo"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.SerialNoColumn.DefaultCellStyle = DataGridViewCellStyle7
        Me.SerialNoColumn.FillWeight = 50.0!
        Me.SerialNoColumn.HeaderText = "S. No."
        Me.SerialNoColumn.Name = "SerialNo"
        Me.SerialNoColumn.ReadOnly = True
        Me.SerialNoColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.SerialNoColumn.Width = 45
        '
        'ResultGrid
        '
        Me.ResultGrid.AllowUserToAddRows = False
        Me.ResultGrid.AllowUserToDeleteRows = False
        Me.ResultGrid.AllowUserToResizeColumns = False
        Me.ResultGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.ResultGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle8
        Me.ResultGrid.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.ResultGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ResultGrid.CausesValidation = False
        Me.ResultGrid.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        Me.ResultGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle9.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle9.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle9.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ResultGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle9
        Me.ResultGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ResultGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SerialNoColumn, Me.ParticularsColumn, Me.QtyColumn, Me.PriceColumn, Me.DiscountColumn, Me.TaxColumn, Me.CessColumn, Me.AmountColumn})
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ResultGrid.DefaultCellStyle = DataGridViewCellStyle10
        Me.ResultGrid.EnableHeadersVisualStyles = False
        Me.ResultGrid.Location = New System.Drawing.Point(6, 22)
        Me.ResultGrid.Name = "DataGridView1"
        Me.ResultGrid.ReadOnly = True
        Me.ResultGrid.RowHeadersVisible = False
        Me.ResultGrid.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.ResultGrid.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.ResultGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.ResultGrid.ShowCellErrors = False
        Me.ResultGrid.ShowCellToolTips = False
        Me.ResultGrid.ShowEditingIcon = False
        Me.ResultGrid.ShowRowErrors = False
        Me.ResultGrid.Size = New System.Drawing.Size(1150, 509)
        Me.ResultGrid.TabIndex = 162
        Me.ResultGrid.TabStop = False
        '
        'ParticularsColumn
        '
        Me.ParticularsColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ParticularsColumn.DataPropertyName = "Particulars"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.ParticularsColumn.DefaultCellStyle = DataGridViewCellStyle11
        Me.ParticularsColumn.HeaderText = "Particulars"
        Me.ParticularsColumn.Name = "IType"
        Me.ParticularsColumn.ReadOnly = True
        Me.ParticularsColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ParticularsColumn.Width = 594
        '
        'UpToLabel
        '
        Me.UpToLabel.AutoSize = True
        Me.UpToLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UpToLabel.Location = New System.Drawing.Point(225, 21)
        Me.UpToLabel.Name = "Label24"
        Me.UpToLabel.Size = New System.Drawing.Size(36, 15)
        Me.UpToLabel.TabIndex = 360
        Me.UpToLabel.Text = "Up to"
        '
        'FromLabel
        '
        Me.FromLabel.AutoSize = True
        Me.FromLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.FromLabel.Location = New System.Drawing.Point(9, 21)
        Me.FromLabel.Name = "Label1"
        Me.FromLabel.Size = New System.Drawing.Size(35, 15)
        Me.FromLabel.TabIndex = 359
        Me.FromLabel.Text = "From"
        '
        'ResultGroup
        '
        Me.ResultGroup.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ResultGroup.Controls.Add(Me.LoadingImage)
        Me.ResultGroup.Controls.Add(Me.NoRecordsImage)
        Me.ResultGroup.Controls.Add(Me.ResultGrid)
        Me.ResultGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ResultGroup.Location = New System.Drawing.Point(12, 102)
        Me.ResultGroup.Name = "GroupBoxData"
        Me.ResultGroup.Size = New System.Drawing.Size(1162, 537)
        Me.ResultGroup.TabIndex = 356
        Me.ResultGroup.TabStop = False
        Me.ResultGroup.Text = "Search Result(s)"
        '
        'LoadingImage
        '
        Me.LoadingImage.Image = ImageResources.IconLoading
        Me.LoadingImage.Location = New System.Drawing.Point(556, 243)
        Me.LoadingImage.Name = "ImageLoading"
        Me.LoadingImage.Size = New System.Drawing.Size(50, 50)
        Me.LoadingImage.TabIndex = 180
        Me.LoadingImage.TabStop = False
        Me.LoadingImage.Visible = False
        '
        'SearchWorker
        '
        Me.SearchWorker.WorkerSupportsCancellation = True
        '
        'BillwisePurchaseSummaryForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1184, 681)
        Me.Controls.Add(Me.ClientCountLabel)
        Me.Controls.Add(Me.TodayLabel)
        Me.Controls.Add(Me.ThirtyDaysLabel)
        Me.Controls.Add(Me.ExportBarPanel)
        Me.Controls.Add(Me.BottomBarPanel)
        Me.Controls.Add(Me.YesterdayLabel)
        Me.Controls.Add(Me.SevenDaysLabel)
        Me.Controls.Add(Me.AvgSaleLabel)
        Me.Controls.Add(Me.ResetButton)
        Me.Controls.Add(Me.SearchButton)
        Me.Controls.Add(Me.KeywordTextBox)
        Me.Controls.Add(Me.TopBarPanel)
        Me.Controls.Add(Me.UpToPicker)
        Me.Controls.Add(Me.FromPicker)
        Me.Controls.Add(Me.TotalPanel)
        Me.Controls.Add(Me.SearchKeywordLabel)
        Me.Controls.Add(Me.UpToLabel)
        Me.Controls.Add(Me.FromLabel)
        Me.Controls.Add(Me.ResultGroup)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmreportbillwisepurchasesummary"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Billwise Purchase Summary - Report"
        Me.ExportBarPanel.ResumeLayout(False)
        Me.ExportButtonsLayout.ResumeLayout(False)
        Me.PrintPanel.ResumeLayout(False)
        CType(Me.PrintButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.EmailPanel.ResumeLayout(False)
        CType(Me.EmailButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PdfPanel.ResumeLayout(False)
        CType(Me.ExportPdfButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ExcelPanel.ResumeLayout(False)
        CType(Me.ExcelExportButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TotalPanel.ResumeLayout(False)
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ResultGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResultGroup.ResumeLayout(False)
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents QtyColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DiscountColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TaxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CessColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AmountColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ClientCountLabel As System.Windows.Forms.Label
    Friend WithEvents TodayLabel As System.Windows.Forms.Label
    Friend WithEvents ThirtyDaysLabel As System.Windows.Forms.Label
    Friend WithEvents ExportBarPanel As System.Windows.Forms.Panel
    Friend WithEvents ExportButtonsLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents PrintPanel As System.Windows.Forms.Panel
    Friend WithEvents PrintButton As System.Windows.Forms.PictureBox
    Friend WithEvents EmailPanel As System.Windows.Forms.Panel
    Friend WithEvents EmailButton As System.Windows.Forms.PictureBox
    Friend WithEvents PdfPanel As System.Windows.Forms.Panel
    Friend WithEvents ExportPdfButton As System.Windows.Forms.PictureBox
    Friend WithEvents ExcelPanel As System.Windows.Forms.Panel
    Friend WithEvents ExcelExportButton As System.Windows.Forms.PictureBox
    Friend WithEvents BottomBarPanel As System.Windows.Forms.Panel
    Friend WithEvents YesterdayLabel As System.Windows.Forms.Label
    Friend WithEvents SevenDaysLabel As System.Windows.Forms.Label
    Friend WithEvents AvgSaleLabel As System.Windows.Forms.Label
    Friend WithEvents HelpToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents KeywordTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ResetButton As System.Windows.Forms.Button
    Friend WithEvents SearchButton As System.Windows.Forms.Button
    Friend WithEvents TopBarPanel As System.Windows.Forms.Panel
    Friend WithEvents UpToPicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents FromPicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents PriceColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TotalPanel As System.Windows.Forms.Panel
    Friend WithEvents TotalLabel As System.Windows.Forms.Label
    Friend WithEvents NoRecordsImage As System.Windows.Forms.PictureBox
    Friend WithEvents SearchKeywordLabel As System.Windows.Forms.Label
    Friend WithEvents SerialNoColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ResultGrid As System.Windows.Forms.DataGridView
    Friend WithEvents ParticularsColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UpToLabel As System.Windows.Forms.Label
    Friend WithEvents FromLabel As System.Windows.Forms.Label
    Friend WithEvents ResultGroup As System.Windows.Forms.GroupBox
    Friend WithEvents LoadingImage As System.Windows.Forms.PictureBox
    Friend WithEvents SearchWorker As System.ComponentModel.BackgroundWorker
End Class
