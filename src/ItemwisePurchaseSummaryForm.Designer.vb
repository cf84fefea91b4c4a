<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ItemwisePurchaseSummaryForm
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
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ItemwisePurchaseSummaryForm))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.KeywordTextBox = New System.Windows.Forms.TextBox()
        Me.ExcelExportPanel = New System.Windows.Forms.Panel()
        Me.ExcelExportIcon = New System.Windows.Forms.PictureBox()
        Me.PdfExportPanel = New System.Windows.Forms.Panel()
        Me.PdfExportIcon = New System.Windows.Forms.PictureBox()
        Me.EmailPanel = New System.Windows.Forms.Panel()
        Me.EmailIcon = New System.Windows.Forms.PictureBox()
        Me.PrintPanel = New System.Windows.Forms.Panel()
        Me.PrintIcon = New System.Windows.Forms.PictureBox()
        Me.ItemCountLabel = New System.Windows.Forms.Label()
        Me.TodayLabel = New System.Windows.Forms.Label()
        Me.Last30DaysLabel = New System.Windows.Forms.Label()
        Me.ExportBarPanel = New System.Windows.Forms.Panel()
        Me.ExportLayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.FooterBandPanel = New System.Windows.Forms.Panel()
        Me.YesterdayLabel = New System.Windows.Forms.Label()
        Me.Last7DaysLabel = New System.Windows.Forms.Label()
        Me.AverageSaleLabel = New System.Windows.Forms.Label()
        Me.SearchButton = New System.Windows.Forms.Button()
        Me.ReportWorker = New System.ComponentModel.BackgroundWorker()
        Me.TotalBandPanel = New System.Windows.Forms.Panel()
        Me.TotalLabel = New System.Windows.Forms.Label()
        Me.HeaderBandPanel = New System.Windows.Forms.Panel()
        Me.ToDatePicker = New System.Windows.Forms.DateTimePicker()
        Me.FromDatePicker = New System.Windows.Forms.DateTimePicker()
        Me.ResetButton = New System.Windows.Forms.Button()
        Me.KeywordLabel = New System.Windows.Forms.Label()
        Me.ToLabel = New System.Windows.Forms.Label()
        Me.FromLabel = New System.Windows.Forms.Label()
        Me.ResultsGroupBox = New System.Windows.Forms.GroupBox()
        Me.LoadingImage = New System.Windows.Forms.PictureBox()
        Me.NoRecordsImage = New System.Windows.Forms.PictureBox()
        Me.ResultsGrid = New System.Windows.Forms.DataGridView()
        Me.SerialNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ParticularsColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.InvoiceNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TranDateColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.QuantityColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PriceColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DiscountColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TaxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CessColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AmountColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ExcelExportPanel.SuspendLayout()
        CType(Me.ExcelExportIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PdfExportPanel.SuspendLayout()
        CType(Me.PdfExportIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.EmailPanel.SuspendLayout()
        CType(Me.EmailIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PrintPanel.SuspendLayout()
        CType(Me.PrintIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ExportBarPanel.SuspendLayout()
        Me.ExportLayoutPanel.SuspendLayout()
        Me.TotalBandPanel.SuspendLayout()
        Me.ResultsGroupBox.SuspendLayout()
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ResultsGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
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
        Me.KeywordTextBox.TabIndex = 349
        Me.ToolTip1.SetToolTip(Me.KeywordTextBox, "Enter full or partial item name")
        '
        'ExcelExportPanel
        '
        Me.ExcelExportPanel.Controls.Add(Me.ExcelExportIcon)
        Me.ExcelExportPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ExcelExportPanel.Location = New System.Drawing.Point(3, 3)
        Me.ExcelExportPanel.Name = "Panel12"
        Me.ExcelExportPanel.Size = New System.Drawing.Size(61, 25)
        Me.ExcelExportPanel.TabIndex = 0
        '
        'ExcelExportIcon
        '
        Me.ExcelExportIcon.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ExcelExportIcon.Image = ImageResources.IconWhiteExcel24
        Me.ExcelExportIcon.Location = New System.Drawing.Point(15, 1)
        Me.ExcelExportIcon.Name = "btnexcelexport"
        Me.ExcelExportIcon.Size = New System.Drawing.Size(24, 24)
        Me.ExcelExportIcon.TabIndex = 195
        Me.ExcelExportIcon.TabStop = False
        '
        'PdfExportPanel
        '
        Me.PdfExportPanel.Controls.Add(Me.PdfExportIcon)
        Me.PdfExportPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PdfExportPanel.Location = New System.Drawing.Point(70, 3)
        Me.PdfExportPanel.Name = "Panel11"
        Me.PdfExportPanel.Size = New System.Drawing.Size(61, 25)
        Me.PdfExportPanel.TabIndex = 1
        '
        'PdfExportIcon
        '
        Me.PdfExportIcon.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PdfExportIcon.Image = ImageResources.IconPdfWhite24
        Me.PdfExportIcon.Location = New System.Drawing.Point(17, 1)
        Me.PdfExportIcon.Name = "btnexportpdf"
        Me.PdfExportIcon.Size = New System.Drawing.Size(24, 24)
        Me.PdfExportIcon.TabIndex = 196
        Me.PdfExportIcon.TabStop = False
        '
        'EmailPanel
        '
        Me.EmailPanel.Controls.Add(Me.EmailIcon)
        Me.EmailPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.EmailPanel.Location = New System.Drawing.Point(137, 3)
        Me.EmailPanel.Name = "Panel10"
        Me.EmailPanel.Size = New System.Drawing.Size(61, 25)
        Me.EmailPanel.TabIndex = 2
        '
        'EmailIcon
        '
        Me.EmailIcon.Cursor = System.Windows.Forms.Cursors.Hand
        Me.EmailIcon.Image = ImageResources.IconEmail24
        Me.EmailIcon.Location = New System.Drawing.Point(20, 1)
        Me.EmailIcon.Name = "btnemail"
        Me.EmailIcon.Size = New System.Drawing.Size(24, 24)
        Me.EmailIcon.TabIndex = 197
        Me.EmailIcon.TabStop = False
        '
        'PrintPanel
        '
        Me.PrintPanel.Controls.Add(Me.PrintIcon)
        Me.PrintPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PrintPanel.Location = New System.Drawing.Point(204, 3)
        Me.PrintPanel.Name = "Panel9"
        Me.PrintPanel.Size = New System.Drawing.Size(61, 25)
        Me.PrintPanel.TabIndex = 3
        '
        'PrintIcon
        '
        Me.PrintIcon.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PrintIcon.Image = ImageResources.IconPrintWhite241
        Me.PrintIcon.Location = New System.Drawing.Point(19, 1)
        Me.PrintIcon.Name = "btnprint"
        Me.PrintIcon.Size = New System.Drawing.Size(24, 24)
        Me.PrintIcon.TabIndex = 194
        Me.PrintIcon.TabStop = False
        '
        'ItemCountLabel
        '
        Me.ItemCountLabel.AutoSize = True
        Me.ItemCountLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ItemCountLabel.ForeColor = System.Drawing.Color.DimGray
        Me.ItemCountLabel.Location = New System.Drawing.Point(257, 652)
        Me.ItemCountLabel.Name = "lblclientcount"
        Me.ItemCountLabel.Size = New System.Drawing.Size(86, 15)
        Me.ItemCountLabel.TabIndex = 334
        Me.ItemCountLabel.Text = "Item Count : 0"
        '
        'TodayLabel
        '
        Me.TodayLabel.BackColor = System.Drawing.Color.LightGray
        Me.TodayLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TodayLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TodayLabel.Location = New System.Drawing.Point(12, 70)
        Me.TodayLabel.Name = "btntoday"
        Me.TodayLabel.Size = New System.Drawing.Size(66, 20)
        Me.TodayLabel.TabIndex = 345
        Me.TodayLabel.Text = "Today"
        Me.TodayLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Last30DaysLabel
        '
        Me.Last30DaysLabel.BackColor = System.Drawing.Color.LightGray
        Me.Last30DaysLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Last30DaysLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Last30DaysLabel.Location = New System.Drawing.Point(228, 70)
        Me.Last30DaysLabel.Name = "btn30days"
        Me.Last30DaysLabel.Size = New System.Drawing.Size(66, 20)
        Me.Last30DaysLabel.TabIndex = 346
        Me.Last30DaysLabel.Text = "30 day(s)"
        Me.Last30DaysLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ExportBarPanel
        '
        Me.ExportBarPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.ExportBarPanel.Controls.Add(Me.ExportLayoutPanel)
        Me.ExportBarPanel.Location = New System.Drawing.Point(916, 645)
        Me.ExportBarPanel.Name = "Panel8"
        Me.ExportBarPanel.Size = New System.Drawing.Size(268, 31)
        Me.ExportBarPanel.TabIndex = 348
        '
        'ExportLayoutPanel
        '
        Me.ExportLayoutPanel.ColumnCount = 4
        Me.ExportLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.ExportLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.ExportLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.ExportLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.ExportLayoutPanel.Controls.Add(Me.PrintPanel, 3, 0)
        Me.ExportLayoutPanel.Controls.Add(Me.EmailPanel, 2, 0)
        Me.ExportLayoutPanel.Controls.Add(Me.PdfExportPanel, 1, 0)
        Me.ExportLayoutPanel.Controls.Add(Me.ExcelExportPanel, 0, 0)
        Me.ExportLayoutPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ExportLayoutPanel.Location = New System.Drawing.Point(0, 0)
        Me.ExportLayoutPanel.Name = "TableLayoutPanel1"
        Me.ExportLayoutPanel.RowCount = 1
        Me.ExportLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.ExportLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 31.0!))
        Me.ExportLayoutPanel.Size = New System.Drawing.Size(268, 31)
        Me.ExportLayoutPanel.TabIndex = 0
        '
        'FooterBandPanel
        '
        Me.FooterBandPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.FooterBandPanel.Location = New System.Drawing.Point(-2, 676)
        Me.FooterBandPanel.Name = "Panel6"
        Me.FooterBandPanel.Size = New System.Drawing.Size(1190, 5)
        Me.FooterBandPanel.TabIndex = 347
        '
        'YesterdayLabel
        '
        Me.YesterdayLabel.BackColor = System.Drawing.Color.LightGray
        Me.YesterdayLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.YesterdayLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.YesterdayLabel.Location = New System.Drawing.Point(84, 70)
        Me.YesterdayLabel.Name = "btnyesterday"
        Me.YesterdayLabel.Size = New System.Drawing.Size(66, 20)
        Me.YesterdayLabel.TabIndex = 344
        Me.YesterdayLabel.Text = "Yesterday"
        Me.YesterdayLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Last7DaysLabel
        '
        Me.Last7DaysLabel.BackColor = System.Drawing.Color.LightGray
        Me.Last7DaysLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Last7DaysLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Last7DaysLabel.Location = New System.Drawing.Point(156, 70)
        Me.Last7DaysLabel.Name = "btn7days"
        Me.Last7DaysLabel.Size = New System.Drawing.Size(66, 20)
        Me.Last7DaysLabel.TabIndex = 343
        Me.Last7DaysLabel.Text = "7 day(s)"
        Me.Last7DaysLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'AverageSaleLabel
        '
        Me.AverageSaleLabel.AutoSize = True
        Me.AverageSaleLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.AverageSaleLabel.ForeColor = System.Drawing.Color.DimGray
        Me.AverageSaleLabel.Location = New System.Drawing.Point(10, 652)
        Me.AverageSaleLabel.Name = "lblavgsale"
        Me.AverageSaleLabel.Size = New System.Drawing.Size(148, 15)
        Me.AverageSaleLabel.TabIndex = 333
        Me.AverageSaleLabel.Text = "Avg. Item Purchase : 0.00"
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
        Me.SearchButton.TabIndex = 331
        Me.SearchButton.Text = "Search"
        Me.SearchButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SearchButton.UseVisualStyleBackColor = False
        '
        'ReportWorker
        '
        Me.ReportWorker.WorkerSupportsCancellation = True
        '
        'TotalBandPanel
        '
        Me.TotalBandPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.TotalBandPanel.Controls.Add(Me.TotalLabel)
        Me.TotalBandPanel.Location = New System.Drawing.Point(916, 5)
        Me.TotalBandPanel.Name = "Panel5"
        Me.TotalBandPanel.Size = New System.Drawing.Size(268, 31)
        Me.TotalBandPanel.TabIndex = 339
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
        'HeaderBandPanel
        '
        Me.HeaderBandPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.HeaderBandPanel.Location = New System.Drawing.Point(-12, 0)
        Me.HeaderBandPanel.Name = "Panel4"
        Me.HeaderBandPanel.Size = New System.Drawing.Size(1200, 5)
        Me.HeaderBandPanel.TabIndex = 338
        '
        'ToDatePicker
        '
        Me.ToDatePicker.CustomFormat = "dd-MMMM-yyyy"
        Me.ToDatePicker.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToDatePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.ToDatePicker.Location = New System.Drawing.Point(228, 39)
        Me.ToDatePicker.Name = "dtpupto"
        Me.ToDatePicker.Size = New System.Drawing.Size(200, 23)
        Me.ToDatePicker.TabIndex = 336
        '
        'FromDatePicker
        '
        Me.FromDatePicker.CustomFormat = "dd-MMMM-yyyy"
        Me.FromDatePicker.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FromDatePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.FromDatePicker.Location = New System.Drawing.Point(12, 39)
        Me.FromDatePicker.Name = "dtpfrom"
        Me.FromDatePicker.Size = New System.Drawing.Size(200, 23)
        Me.FromDatePicker.TabIndex = 335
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
        Me.ResetButton.TabIndex = 332
        Me.ResetButton.Text = "Reset"
        Me.ResetButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ResetButton.UseVisualStyleBackColor = False
        '
        'KeywordLabel
        '
        Me.KeywordLabel.AutoSize = True
        Me.KeywordLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.KeywordLabel.Location = New System.Drawing.Point(441, 21)
        Me.KeywordLabel.Name = "Label10"
        Me.KeywordLabel.Size = New System.Drawing.Size(90, 15)
        Me.KeywordLabel.TabIndex = 342
        Me.KeywordLabel.Text = "Search keyword"
        '
        'ToLabel
        '
        Me.ToLabel.AutoSize = True
        Me.ToLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ToLabel.Location = New System.Drawing.Point(225, 21)
        Me.ToLabel.Name = "Label24"
        Me.ToLabel.Size = New System.Drawing.Size(36, 15)
        Me.ToLabel.TabIndex = 341
        Me.ToLabel.Text = "Up to"
        '
        'FromLabel
        '
        Me.FromLabel.AutoSize = True
        Me.FromLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.FromLabel.Location = New System.Drawing.Point(9, 21)
        Me.FromLabel.Name = "Label1"
        Me.FromLabel.Size = New System.Drawing.Size(35, 15)
        Me.FromLabel.TabIndex = 340
        Me.FromLabel.Text = "From"
        '
        'ResultsGroupBox
        '
        Me.ResultsGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ResultsGroupBox.Controls.Add(Me.LoadingImage)
        Me.ResultsGroupBox.Controls.Add(Me.NoRecordsImage)
        Me.ResultsGroupBox.Controls.Add(Me.ResultsGrid)
        Me.ResultsGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ResultsGroupBox.Location = New System.Drawing.Point(12, 102)
        Me.ResultsGroupBox.Name = "GroupBoxData"
        Me.ResultsGroupBox.Size = New System.Drawing.Size(1162, 537)
        Me.ResultsGroupBox.TabIndex = 337
        Me.ResultsGroupBox.TabStop = False
        Me.ResultsGroupBox.Text = "Search Result(s)"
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
        'NoRecordsImage
        '
        Me.NoRecordsImage.Image = ImageResources.IconNoResult
        Me.NoRecordsImage.Location = New System.Drawing.Point(493, 213)
        Me.NoRecordsImage.Name = "ImageNoRecords"
        Me.NoRecordsImage.Size = New System.Drawing.Size(176, 110)
        Me.NoRecordsImage.TabIndex = 179
        Me.NoRecordsImage.TabStop = False
        '
        'ResultsGrid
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
        Me.ResultsGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SerialNoColumn, Me.ParticularsColumn, Me.InvoiceNoColumn, Me.TranDateColumn, Me.QuantityColumn, Me.PriceColumn, Me.DiscountColumn, Me.TaxColumn, Me.CessColumn, Me.AmountColumn})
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
        Me.ResultsGrid.Size = New System.Drawing.Size(1150, 509)
        Me.ResultsGrid.TabIndex = 162
        Me.ResultsGrid.TabStop = False
        '
        'SerialNoColumn
        '
        Me.SerialNoColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SerialNoColumn.DataPropertyName = "SNo"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.SerialNoColumn.DefaultCellStyle = DataGridViewCellStyle4
        Me.SerialNoColumn.FillWeight = 50.0!
        Me.SerialNoColumn.HeaderText = "S. No."
        Me.SerialNoColumn.Name = "SerialNo"
        Me.SerialNoColumn.ReadOnly = True
        Me.SerialNoColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.SerialNoColumn.Width = 45
        '
        'ParticularsColumn
        '
        Me.ParticularsColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ParticularsColumn.DataPropertyName = "Particulars"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.ParticularsColumn.DefaultCellStyle = DataGridViewCellStyle5
        Me.ParticularsColumn.HeaderText = "Particulars"
        Me.ParticularsColumn.Name = "IType"
        Me.ParticularsColumn.ReadOnly = True
        Me.ParticularsColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ParticularsColumn.Width = 374
        '
        'InvoiceNoColumn
        '
        Me.InvoiceNoColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.InvoiceNoColumn.DataPropertyName = "InvoiceNo"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.InvoiceNoColumn.DefaultCellStyle = DataGridViewCellStyle6
        Me.InvoiceNoColumn.HeaderText = "Bill No."
        Me.InvoiceNoColumn.Name = "InvoiceNo"
        Me.InvoiceNoColumn.ReadOnly = True
        Me.InvoiceNoColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.InvoiceNoColumn.Width = 120
        '
        'TranDateColumn
        '
        Me.TranDateColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.TranDateColumn.DataPropertyName = "TranDate"
        Me.TranDateColumn.HeaderText = "Date"
        Me.TranDateColumn.Name = "TranDate"
        Me.TranDateColumn.ReadOnly = True
        Me.TranDateColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'QuantityColumn
        '
        Me.QuantityColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.QuantityColumn.DataPropertyName = "Qty"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.QuantityColumn.DefaultCellStyle = DataGridViewCellStyle7
        Me.QuantityColumn.HeaderText = "Qty."
        Me.QuantityColumn.Name = "Qty"
        Me.QuantityColumn.ReadOnly = True
        Me.QuantityColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.QuantityColumn.Width = 80
        '
        'PriceColumn
        '
        Me.PriceColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.PriceColumn.DataPropertyName = "UnitPrice"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Format = "c"
        Me.PriceColumn.DefaultCellStyle = DataGridViewCellStyle8
        Me.PriceColumn.HeaderText = "Unit Price"
        Me.PriceColumn.Name = "Price"
        Me.PriceColumn.ReadOnly = True
        Me.PriceColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DiscountColumn
        '
        Me.DiscountColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DiscountColumn.DataPropertyName = "Discount"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DiscountColumn.DefaultCellStyle = DataGridViewCellStyle9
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
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.TaxColumn.DefaultCellStyle = DataGridViewCellStyle10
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
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.CessColumn.DefaultCellStyle = DataGridViewCellStyle11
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
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle12.Format = "c"
        DataGridViewCellStyle12.Padding = New System.Windows.Forms.Padding(0, 0, 15, 0)
        Me.AmountColumn.DefaultCellStyle = DataGridViewCellStyle12
        Me.AmountColumn.HeaderText = "Amount"
        Me.AmountColumn.Name = "Amount"
        Me.AmountColumn.ReadOnly = True
        Me.AmountColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.AmountColumn.Width = 150
        '
        'ItemwisePurchaseSummaryForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1184, 681)
        Me.Controls.Add(Me.ItemCountLabel)
        Me.Controls.Add(Me.TodayLabel)
        Me.Controls.Add(Me.Last30DaysLabel)
        Me.Controls.Add(Me.ExportBarPanel)
        Me.Controls.Add(Me.FooterBandPanel)
        Me.Controls.Add(Me.YesterdayLabel)
        Me.Controls.Add(Me.Last7DaysLabel)
        Me.Controls.Add(Me.AverageSaleLabel)
        Me.Controls.Add(Me.SearchButton)
        Me.Controls.Add(Me.KeywordTextBox)
        Me.Controls.Add(Me.TotalBandPanel)
        Me.Controls.Add(Me.HeaderBandPanel)
        Me.Controls.Add(Me.ToDatePicker)
        Me.Controls.Add(Me.FromDatePicker)
        Me.Controls.Add(Me.ResetButton)
        Me.Controls.Add(Me.KeywordLabel)
        Me.Controls.Add(Me.ToLabel)
        Me.Controls.Add(Me.FromLabel)
        Me.Controls.Add(Me.ResultsGroupBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmreportitemwisepurchasesummary"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Itemwise Purchase Summary - Report"
        Me.ExcelExportPanel.ResumeLayout(False)
        CType(Me.ExcelExportIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PdfExportPanel.ResumeLayout(False)
        CType(Me.PdfExportIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.EmailPanel.ResumeLayout(False)
        CType(Me.EmailIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PrintPanel.ResumeLayout(False)
        CType(Me.PrintIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ExportBarPanel.ResumeLayout(False)
        Me.ExportLayoutPanel.ResumeLayout(False)
        Me.TotalBandPanel.ResumeLayout(False)
        Me.ResultsGroupBox.ResumeLayout(False)
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ResultsGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents KeywordTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ExcelExportPanel As System.Windows.Forms.Panel
    Friend WithEvents ExcelExportIcon As System.Windows.Forms.PictureBox
    Friend WithEvents PdfExportPanel As System.Windows.Forms.Panel
    Friend WithEvents PdfExportIcon As System.Windows.Forms.PictureBox
    Friend WithEvents EmailPanel As System.Windows.Forms.Panel
    Friend WithEvents EmailIcon As System.Windows.Forms.PictureBox
    Friend WithEvents PrintPanel As System.Windows.Forms.Panel
    Friend WithEvents PrintIcon As System.Windows.Forms.PictureBox
    Friend WithEvents ItemCountLabel As System.Windows.Forms.Label
    Friend WithEvents TodayLabel As System.Windows.Forms.Label
    Friend WithEvents Last30DaysLabel As System.Windows.Forms.Label
    Friend WithEvents ExportBarPanel As System.Windows.Forms.Panel
    Friend WithEvents ExportLayoutPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents FooterBandPanel As System.Windows.Forms.Panel
    Friend WithEvents YesterdayLabel As System.Windows.Forms.Label
    Friend WithEvents Last7DaysLabel As System.Windows.Forms.Label
    Friend WithEvents AverageSaleLabel As System.Windows.Forms.Label
    Friend WithEvents SearchButton As System.Windows.Forms.Button
    Friend WithEvents ReportWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents TotalBandPanel As System.Windows.Forms.Panel
    Friend WithEvents TotalLabel As System.Windows.Forms.Label
    Friend WithEvents HeaderBandPanel As System.Windows.Forms.Panel
    Friend WithEvents ToDatePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents FromDatePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents ResetButton As System.Windows.Forms.Button
    Friend WithEvents KeywordLabel As System.Windows.Forms.Label
    Friend WithEvents ToLabel As System.Windows.Forms.Label
    Friend WithEvents FromLabel As System.Windows.Forms.Label
    Friend WithEvents ResultsGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents LoadingImage As System.Windows.Forms.PictureBox
    Friend WithEvents NoRecordsImage As System.Windows.Forms.PictureBox
    Friend WithEvents ResultsGrid As System.Windows.Forms.DataGridView
    Friend WithEvents SerialNoColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ParticularsColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents InvoiceNoColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TranDateColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents QuantityColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PriceColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DiscountColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TaxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CessColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AmountColumn As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
