<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ClientwiseSaleSummaryForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ClientwiseSaleSummaryForm))
        Me.ExcelExportCellPanel = New System.Windows.Forms.Panel()
        Me.ExcelExportButton = New System.Windows.Forms.PictureBox()
        Me.PdfExportCellPanel = New System.Windows.Forms.Panel()
        Me.PdfExportButton = New System.Windows.Forms.PictureBox()
        Me.EmailCellPanel = New System.Windows.Forms.Panel()
        Me.EmailButton = New System.Windows.Forms.PictureBox()
        Me.PrintCellPanel = New System.Windows.Forms.Panel()
        Me.PrintButton = New System.Windows.Forms.PictureBox()
        Me.QuickRangeLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.ClientCountLabel = New System.Windows.Forms.Label()
        Me.TodayLabel = New System.Windows.Forms.Label()
        Me.Last30DaysLabel = New System.Windows.Forms.Label()
        Me.QuickRangePanel = New System.Windows.Forms.Panel()
        Me.BottomAccentPanel = New System.Windows.Forms.Panel()
        Me.YesterdayLabel = New System.Windows.Forms.Label()
        Me.Last7DaysLabel = New System.Windows.Forms.Label()
        Me.ResultsGrid = New System.Windows.Forms.DataGridView()
        Me.SerialNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ParticularsColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.InvoiceNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DateColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.QuantityColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UnitPriceColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DiscountColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TaxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CessColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AmountColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SearchWorker = New System.ComponentModel.BackgroundWorker()
        Me.TotalPanel = New System.Windows.Forms.Panel()
        Me.TotalAmountLabel = New System.Windows.Forms.Label()
        Me.TopAccentPanel = New System.Windows.Forms.Panel()
        Me.ToDatePicker = New System.Windows.Forms.DateTimePicker()
        Me.FromDatePicker = New System.Windows.Forms.DateTimePicker()
        Me.SearchKeywordLabel = New System.Windows.Forms.Label()
        Me.UpToLabel = New System.Windows.Forms.Label()
        Me.FromLabel = New System.Windows.Forms.Label()
        Me.ResultsGroupBox = New System.Windows.Forms.GroupBox()
        Me.LoadingImage = New System.Windows.Forms.PictureBox()
        Me.NoRecordsImage = New System.Windows.Forms.PictureBox()
        Me.KeywordTextBox = New System.Windows.Forms.TextBox()
        Me.AverageSaleLabel = New System.Windows.Forms.Label()
        Me.HintToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.ResetButton = New System.Windows.Forms.Button()
        Me.SearchButton = New System.Windows.Forms.Button()
        Me.ExcelExportCellPanel.SuspendLayout()
        CType(Me.ExcelExportButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PdfExportCellPanel.SuspendLayout()
        CType(Me.PdfExportButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.EmailCellPanel.SuspendLayout()
        CType(Me.EmailButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PrintCellPanel.SuspendLayout()
        CType(Me.PrintButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.QuickRangeLayout.SuspendLayout()
        Me.QuickRangePanel.SuspendLayout()
        CType(Me.ResultsGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TotalPanel.SuspendLayout()
        Me.ResultsGroupBox.SuspendLayout()
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ExcelExportCellPanel
        '
        Me.ExcelExportCellPanel.Controls.Add(Me.ExcelExportButton)
        Me.ExcelExportCellPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ExcelExportCellPanel.Location = New System.Drawing.Point(3, 3)
        Me.ExcelExportCellPanel.Name = "Panel12"
        Me.ExcelExportCellPanel.Size = New System.Drawing.Size(61, 25)
        Me.ExcelExportCellPanel.TabIndex = 0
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
        'PdfExportCellPanel
        '
        Me.PdfExportCellPanel.Controls.Add(Me.PdfExportButton)
        Me.PdfExportCellPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PdfExportCellPanel.Location = New System.Drawing.Point(70, 3)
        Me.PdfExportCellPanel.Name = "Panel11"
        Me.PdfExportCellPanel.Size = New System.Drawing.Size(61, 25)
        Me.PdfExportCellPanel.TabIndex = 1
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
        'EmailCellPanel
        '
        Me.EmailCellPanel.Controls.Add(Me.EmailButton)
        Me.EmailCellPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.EmailCellPanel.Location = New System.Drawing.Point(137, 3)
        Me.EmailCellPanel.Name = "Panel10"
        Me.EmailCellPanel.Size = New System.Drawing.Size(61, 25)
        Me.EmailCellPanel.TabIndex = 2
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
        'PrintCellPanel
        '
        Me.PrintCellPanel.Controls.Add(Me.PrintButton)
        Me.PrintCellPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PrintCellPanel.Location = New System.Drawing.Point(204, 3)
        Me.PrintCellPanel.Name = "Panel9"
        Me.PrintCellPanel.Size = New System.Drawing.Size(61, 25)
        Me.PrintCellPanel.TabIndex = 3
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
        'QuickRangeLayout
        '
        Me.QuickRangeLayout.ColumnCount = 4
        Me.QuickRangeLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.QuickRangeLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.QuickRangeLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.QuickRangeLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.QuickRangeLayout.Controls.Add(Me.PrintCellPanel, 3, 0)
        Me.QuickRangeLayout.Controls.Add(Me.EmailCellPanel, 2, 0)
        Me.QuickRangeLayout.Controls.Add(Me.PdfExportCellPanel, 1, 0)
        Me.QuickRangeLayout.Controls.Add(Me.ExcelExportCellPanel, 0, 0)
        Me.QuickRangeLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.QuickRangeLayout.Location = New System.Drawing.Point(0, 0)
        Me.QuickRangeLayout.Name = "TableLayoutPanel1"
        Me.QuickRangeLayout.RowCount = 1
        Me.QuickRangeLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.QuickRangeLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 31.0!))
        Me.QuickRangeLayout.Size = New System.Drawing.Size(268, 31)
        Me.QuickRangeLayout.TabIndex = 0
        '
        'ClientCountLabel
        '
        Me.ClientCountLabel.AutoSize = True
        Me.ClientCountLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ClientCountLabel.ForeColor = System.Drawing.Color.DimGray
        Me.ClientCountLabel.Location = New System.Drawing.Point(257, 652)
        Me.ClientCountLabel.Name = "lblclientcount"
        Me.ClientCountLabel.Size = New System.Drawing.Size(91, 15)
        Me.ClientCountLabel.TabIndex = 257
        Me.ClientCountLabel.Text = "Client Count : 0"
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
        'Last30DaysLabel
        '
        Me.Last30DaysLabel.BackColor = System.Drawing.Color.LightGray
        Me.Last30DaysLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Last30DaysLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Last30DaysLabel.Location = New System.Drawing.Point(228, 70)
        Me.Last30DaysLabel.Name = "btn30days"
        Me.Last30DaysLabel.Size = New System.Drawing.Size(66, 20)
        Me.Last30DaysLabel.TabIndex = 270
        Me.Last30DaysLabel.Text = "30 day(s)"
        Me.Last30DaysLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'QuickRangePanel
        '
        Me.QuickRangePanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.QuickRangePanel.Controls.Add(Me.QuickRangeLayout)
        Me.QuickRangePanel.Location = New System.Drawing.Point(916, 645)
        Me.QuickRangePanel.Name = "Panel8"
        Me.QuickRangePanel.Size = New System.Drawing.Size(268, 31)
        Me.QuickRangePanel.TabIndex = 272
        '
        'BottomAccentPanel
        '
        Me.BottomAccentPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.BottomAccentPanel.Location = New System.Drawing.Point(-2, 676)
        Me.BottomAccentPanel.Name = "Panel6"
        Me.BottomAccentPanel.Size = New System.Drawing.Size(1190, 5)
        Me.BottomAccentPanel.TabIndex = 271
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
        'Last7DaysLabel
        '
        Me.Last7DaysLabel.BackColor = System.Drawing.Color.LightGray
        Me.Last7DaysLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Last7DaysLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Last7DaysLabel.Location = New System.Drawing.Point(156, 70)
        Me.Last7DaysLabel.Name = "btn7days"
        Me.Last7DaysLabel.Size = New System.Drawing.Size(66, 20)
        Me.Last7DaysLabel.TabIndex = 267
        Me.Last7DaysLabel.Text = "7 day(s)"
        Me.Last7DaysLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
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
        Me.ResultsGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SerialNoColumn, Me.ParticularsColumn, Me.InvoiceNoColumn, Me.DateColumn, Me.QuantityColumn, Me.UnitPriceColumn, Me.DiscountColumn, Me.TaxColumn, Me.CessColumn, Me.AmountColumn})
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
        Me.InvoiceNoColumn.HeaderText = "Invoice No."
        Me.InvoiceNoColumn.Name = "InvoiceNo"
        Me.InvoiceNoColumn.ReadOnly = True
        Me.InvoiceNoColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.InvoiceNoColumn.Width = 120
        '
        'DateColumn
        '
        Me.DateColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DateColumn.DataPropertyName = "TranDate"
        Me.DateColumn.HeaderText = "Date"
        Me.DateColumn.Name = "TranDate"
        Me.DateColumn.ReadOnly = True
        Me.DateColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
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
        'UnitPriceColumn
        '
        Me.UnitPriceColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.UnitPriceColumn.DataPropertyName = "UnitPrice"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Format = "c"
        Me.UnitPriceColumn.DefaultCellStyle = DataGridViewCellStyle8
        Me.UnitPriceColumn.HeaderText = "Unit Price"
        Me.UnitPriceColumn.Name = "Price"
        Me.UnitPriceColumn.ReadOnly = True
        Me.UnitPriceColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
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
        'SearchWorker
        '
        Me.SearchWorker.WorkerSupportsCancellation = True
        '
        'TotalPanel
        '
        Me.TotalPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.TotalPanel.Controls.Add(Me.TotalAmountLabel)
        Me.TotalPanel.Location = New System.Drawing.Point(916, 5)
        Me.TotalPanel.Name = "Panel5"
        Me.TotalPanel.Size = New System.Drawing.Size(268, 31)
        Me.TotalPanel.TabIndex = 262
        '
        'TotalAmountLabel
        '
        Me.TotalAmountLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.TotalAmountLabel.Font = New System.Drawing.Font("Segoe UI", 15.0!)
        Me.TotalAmountLabel.ForeColor = System.Drawing.Color.White
        Me.TotalAmountLabel.Location = New System.Drawing.Point(3, -2)
        Me.TotalAmountLabel.Name = "lbltotal"
        Me.TotalAmountLabel.Size = New System.Drawing.Size(265, 25)
        Me.TotalAmountLabel.TabIndex = 175
        Me.TotalAmountLabel.Text = "0.00"
        Me.TotalAmountLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TopAccentPanel
        '
        Me.TopAccentPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.TopAccentPanel.Location = New System.Drawing.Point(-12, 0)
        Me.TopAccentPanel.Name = "Panel4"
        Me.TopAccentPanel.Size = New System.Drawing.Size(1200, 5)
        Me.TopAccentPanel.TabIndex = 261
        '
        'ToDatePicker
        '
        Me.ToDatePicker.CustomFormat = "dd-MMMM-yyyy"
        Me.ToDatePicker.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToDatePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.ToDatePicker.Location = New System.Drawing.Point(228, 39)
        Me.ToDatePicker.Name = "dtpupto"
        Me.ToDatePicker.Size = New System.Drawing.Size(200, 23)
        Me.ToDatePicker.TabIndex = 259
        '
        'FromDatePicker
        '
        Me.FromDatePicker.CustomFormat = "dd-MMMM-yyyy"
        Me.FromDatePicker.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FromDatePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.FromDatePicker.Location = New System.Drawing.Point(12, 39)
        Me.FromDatePicker.Name = "dtpfrom"
        Me.FromDatePicker.Size = New System.Drawing.Size(200, 23)
        Me.FromDatePicker.TabIndex = 258
        '
        'SearchKeywordLabel
        '
        Me.SearchKeywordLabel.AutoSize = True
        Me.SearchKeywordLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.SearchKeywordLabel.Location = New System.Drawing.Point(441, 21)
        Me.SearchKeywordLabel.Name = "Label10"
        Me.SearchKeywordLabel.Size = New System.Drawing.Size(90, 15)
        Me.SearchKeywordLabel.TabIndex = 265
        Me.SearchKeywordLabel.Text = "Search keyword"
        '
        'UpToLabel
        '
        Me.UpToLabel.AutoSize = True
        Me.UpToLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UpToLabel.Location = New System.Drawing.Point(225, 21)
        Me.UpToLabel.Name = "Label24"
        Me.UpToLabel.Size = New System.Drawing.Size(36, 15)
        Me.UpToLabel.TabIndex = 264
        Me.UpToLabel.Text = "Up to"
        '
        'FromLabel
        '
        Me.FromLabel.AutoSize = True
        Me.FromLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.FromLabel.Location = New System.Drawing.Point(9, 21)
        Me.FromLabel.Name = "Label1"
        Me.FromLabel.Size = New System.Drawing.Size(35, 15)
        Me.FromLabel.TabIndex = 263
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
        Me.ResultsGroupBox.TabIndex = 260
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
        'KeywordTextBox
        '
        Me.KeywordTextBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.KeywordTextBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.KeywordTextBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.KeywordTextBox.Location = New System.Drawing.Point(444, 39)
        Me.KeywordTextBox.MaxLength = 100
        Me.KeywordTextBox.Name = "txtkeyword"
        Me.KeywordTextBox.Size = New System.Drawing.Size(247, 23)
        Me.KeywordTextBox.TabIndex = 311
        Me.HintToolTip.SetToolTip(Me.KeywordTextBox, "Enter full or partial client name or contact number or address")
        '
        'AverageSaleLabel
        '
        Me.AverageSaleLabel.AutoSize = True
        Me.AverageSaleLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.AverageSaleLabel.ForeColor = System.Drawing.Color.DimGray
        Me.AverageSaleLabel.Location = New System.Drawing.Point(10, 652)
        Me.AverageSaleLabel.Name = "lblavgsale"
        Me.AverageSaleLabel.Size = New System.Drawing.Size(126, 15)
        Me.AverageSaleLabel.TabIndex = 256
        Me.AverageSaleLabel.Text = "Avg. Client Sale : 0.00"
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
        Me.ResetButton.TabIndex = 255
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
        Me.SearchButton.TabIndex = 254
        Me.SearchButton.Text = "Search"
        Me.SearchButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SearchButton.UseVisualStyleBackColor = False
        '
        'ClientwiseSaleSummaryForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1184, 681)
        Me.Controls.Add(Me.KeywordTextBox)
        Me.Controls.Add(Me.ClientCountLabel)
        Me.Controls.Add(Me.TodayLabel)
        Me.Controls.Add(Me.Last30DaysLabel)
        Me.Controls.Add(Me.QuickRangePanel)
        Me.Controls.Add(Me.BottomAccentPanel)
        Me.Controls.Add(Me.YesterdayLabel)
        Me.Controls.Add(Me.Last7DaysLabel)
        Me.Controls.Add(Me.AverageSaleLabel)
        Me.Controls.Add(Me.TotalPanel)
        Me.Controls.Add(Me.TopAccentPanel)
        Me.Controls.Add(Me.ToDatePicker)
        Me.Controls.Add(Me.FromDatePicker)
        Me.Controls.Add(Me.ResetButton)
        Me.Controls.Add(Me.SearchKeywordLabel)
        Me.Controls.Add(Me.UpToLabel)
        Me.Controls.Add(Me.FromLabel)
        Me.Controls.Add(Me.ResultsGroupBox)
        Me.Controls.Add(Me.SearchButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmreportclientwisesalesummary"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Customerwise Sale Summary - Report"
        Me.ExcelExportCellPanel.ResumeLayout(False)
        CType(Me.ExcelExportButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PdfExportCellPanel.ResumeLayout(False)
        CType(Me.PdfExportButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.EmailCellPanel.ResumeLayout(False)
        CType(Me.EmailButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PrintCellPanel.ResumeLayout(False)
        CType(Me.PrintButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.QuickRangeLayout.ResumeLayout(False)
        Me.QuickRangePanel.ResumeLayout(False)
        CType(Me.ResultsGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TotalPanel.ResumeLayout(False)
        Me.ResultsGroupBox.ResumeLayout(False)
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ExcelExportButton As PictureBox
    Friend WithEvents ExcelExportCellPanel As Panel
    Friend WithEvents PdfExportButton As PictureBox
    Friend WithEvents PdfExportCellPanel As Panel
    Friend WithEvents EmailButton As PictureBox
    Friend WithEvents EmailCellPanel As Panel
    Friend WithEvents PrintButton As PictureBox
    Friend WithEvents PrintCellPanel As Panel
    Friend WithEvents QuickRangeLayout As TableLayoutPanel
    Friend WithEvents ClientCountLabel As Label
    Friend WithEvents TodayLabel As Label
    Friend WithEvents Last30DaysLabel As Label
    Friend WithEvents QuickRangePanel As Panel
    Friend WithEvents BottomAccentPanel As Panel
    Friend WithEvents YesterdayLabel As Label
    Friend WithEvents Last7DaysLabel As Label
    Friend WithEvents ResultsGrid As DataGridView
    Friend WithEvents SearchWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents TotalPanel As Panel
    Friend WithEvents TotalAmountLabel As Label
    Friend WithEvents TopAccentPanel As Panel
    Friend WithEvents ToDatePicker As DateTimePicker
    Friend WithEvents FromDatePicker As DateTimePicker
    Friend WithEvents ResetButton As Button
    Friend WithEvents SearchKeywordLabel As Label
    Friend WithEvents UpToLabel As Label
    Friend WithEvents FromLabel As Label
    Friend WithEvents ResultsGroupBox As GroupBox
    Friend WithEvents SearchButton As Button
    Friend WithEvents KeywordTextBox As TextBox
    Friend WithEvents LoadingImage As PictureBox
    Friend WithEvents NoRecordsImage As PictureBox
    Friend WithEvents AverageSaleLabel As Label
    Friend WithEvents HintToolTip As ToolTip
    Friend WithEvents SerialNoColumn As DataGridViewTextBoxColumn
    Friend WithEvents ParticularsColumn As DataGridViewTextBoxColumn
    Friend WithEvents InvoiceNoColumn As DataGridViewTextBoxColumn
    Friend WithEvents DateColumn As DataGridViewTextBoxColumn
    Friend WithEvents QuantityColumn As DataGridViewTextBoxColumn
    Friend WithEvents UnitPriceColumn As DataGridViewTextBoxColumn
    Friend WithEvents DiscountColumn As DataGridViewTextBoxColumn
    Friend WithEvents TaxColumn As DataGridViewTextBoxColumn
    Friend WithEvents CessColumn As DataGridViewTextBoxColumn
    Friend WithEvents AmountColumn As DataGridViewTextBoxColumn
End Class
