<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PurchaseAgingReportForm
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
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PurchaseAgingReportForm))
        Me.ImageNoRecords = New System.Windows.Forms.PictureBox()
        Me.TopDueAmountLabel = New System.Windows.Forms.Label()
        Me.TypeComboBox = New System.Windows.Forms.ComboBox()
        Me.TypeLabel = New System.Windows.Forms.Label()
        Me.StartDateLabel = New System.Windows.Forms.Label()
        Me.StartDatePicker = New System.Windows.Forms.DateTimePicker()
        Me.InfoIconBox = New System.Windows.Forms.PictureBox()
        Me.FooterAccentPanel = New System.Windows.Forms.Panel()
        Me.PrintButton = New System.Windows.Forms.PictureBox()
        Me.EmailButton = New System.Windows.Forms.PictureBox()
        Me.ExportPdfButton = New System.Windows.Forms.PictureBox()
        Me.ExcelButton = New System.Windows.Forms.PictureBox()
        Me.SearchLabel = New System.Windows.Forms.Label()
        Me.LoadingImage = New System.Windows.Forms.PictureBox()
        Me.ToolbarPanel = New System.Windows.Forms.Panel()
        Me.ToolbarLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.PrintSlot = New System.Windows.Forms.Panel()
        Me.EmailSlot = New System.Windows.Forms.Panel()
        Me.PdfSlot = New System.Windows.Forms.Panel()
        Me.ExcelSlot = New System.Windows.Forms.Panel()
        Me.TotalPanel = New System.Windows.Forms.Panel()
        Me.TotalLabel = New System.Windows.Forms.Label()
        Me.ResultsGroup = New System.Windows.Forms.GroupBox()
        Me.ResultsGrid = New System.Windows.Forms.DataGridView()
        Me.TopAccentPanel = New System.Windows.Forms.Panel()
        Me.SearchButton = New System.Windows.Forms.Button()
        Me.LoadWorker = New System.ComponentModel.BackgroundWorker()
        Me.TopDuePanel = New System.Windows.Forms.Panel()
        Me.SearchBox = New System.Windows.Forms.TextBox()
        Me.QuickInfoDetailLabel = New System.Windows.Forms.Label()
        Me.QuickInfoSummaryLabel = New System.Windows.Forms.Label()
        Me.QuickInfoTitleLabel = New System.Windows.Forms.Label()
        Me.ClientsChart = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.ToolTipHelper = New System.Windows.Forms.ToolTip(Me.components)
        Me.SerialColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SupplierIdColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SupplierColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CurrentColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Days30Column = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Days60Column = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Days90Column = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Over90Column = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TotalColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.ImageNoRecords, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.InfoIconBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PrintButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmailButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ExportPdfButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ExcelButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolbarPanel.SuspendLayout()
        Me.ToolbarLayout.SuspendLayout()
        Me.PrintSlot.SuspendLayout()
        Me.EmailSlot.SuspendLayout()
        Me.PdfSlot.SuspendLayout()
        Me.ExcelSlot.SuspendLayout()
        Me.TotalPanel.SuspendLayout()
        Me.ResultsGroup.SuspendLayout()
        CType(Me.ResultsGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TopDuePanel.SuspendLayout()
        CType(Me.ClientsChart, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ImageNoRecords
        '
        Me.ImageNoRecords.Image = ImageResources.IconNoResult
        Me.ImageNoRecords.Location = New System.Drawing.Point(357, 201)
        Me.ImageNoRecords.Name = "ImageNoRecords"
        Me.ImageNoRecords.Size = New System.Drawing.Size(176, 110)
        Me.ImageNoRecords.TabIndex = 167
        Me.ImageNoRecords.TabStop = False
        '
        'TopDueAmountLabel
        '
        Me.TopDueAmountLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TopDueAmountLabel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TopDueAmountLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TopDueAmountLabel.Location = New System.Drawing.Point(0, 0)
        Me.TopDueAmountLabel.Name = "btnmonth"
        Me.TopDueAmountLabel.Size = New System.Drawing.Size(268, 30)
        Me.TopDueAmountLabel.TabIndex = 150
        Me.TopDueAmountLabel.Text = "TOP 10 DUE AMOUNT"
        Me.TopDueAmountLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TypeComboBox
        '
        Me.TypeComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.TypeComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.TypeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TypeComboBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TypeComboBox.FormattingEnabled = True
        Me.TypeComboBox.Items.AddRange(New Object() {"Unpaid", "Overdue"})
        Me.TypeComboBox.Location = New System.Drawing.Point(255, 38)
        Me.TypeComboBox.MaxLength = 50
        Me.TypeComboBox.Name = "cmbtype"
        Me.TypeComboBox.Size = New System.Drawing.Size(200, 23)
        Me.TypeComboBox.TabIndex = 317
        '
        'TypeLabel
        '
        Me.TypeLabel.AutoSize = True
        Me.TypeLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TypeLabel.Location = New System.Drawing.Point(252, 20)
        Me.TypeLabel.Name = "Label10"
        Me.TypeLabel.Size = New System.Drawing.Size(32, 15)
        Me.TypeLabel.TabIndex = 318
        Me.TypeLabel.Text = "Type"
        '
        'StartDateLabel
        '
        Me.StartDateLabel.AutoSize = True
        Me.StartDateLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.StartDateLabel.Location = New System.Drawing.Point(36, 21)
        Me.StartDateLabel.Name = "Label1"
        Me.StartDateLabel.Size = New System.Drawing.Size(90, 15)
        Me.StartDateLabel.TabIndex = 316
        Me.StartDateLabel.Text = "Select start date"
        '
        'StartDatePicker
        '
        Me.StartDatePicker.CustomFormat = "dd-MMMM-yyyy"
        Me.StartDatePicker.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.StartDatePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.StartDatePicker.Location = New System.Drawing.Point(39, 38)
        Me.StartDatePicker.Name = "dtpfrom"
        Me.StartDatePicker.Size = New System.Drawing.Size(200, 23)
        Me.StartDatePicker.TabIndex = 315
        '
        'InfoIconBox
        '
        Me.InfoIconBox.Image = ImageResources.IconIdea20
        Me.InfoIconBox.Location = New System.Drawing.Point(919, 481)
        Me.InfoIconBox.Name = "PictureBox1"
        Me.InfoIconBox.Size = New System.Drawing.Size(20, 20)
        Me.InfoIconBox.TabIndex = 308
        Me.InfoIconBox.TabStop = False
        '
        'FooterAccentPanel
        '
        Me.FooterAccentPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.FooterAccentPanel.Location = New System.Drawing.Point(-8, 626)
        Me.FooterAccentPanel.Name = "Panel3"
        Me.FooterAccentPanel.Size = New System.Drawing.Size(1200, 5)
        Me.FooterAccentPanel.TabIndex = 303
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
        'ExcelButton
        '
        Me.ExcelButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ExcelButton.Image = ImageResources.IconWhiteExcel24
        Me.ExcelButton.Location = New System.Drawing.Point(15, 1)
        Me.ExcelButton.Name = "btnexcelexport"
        Me.ExcelButton.Size = New System.Drawing.Size(24, 24)
        Me.ExcelButton.TabIndex = 195
        Me.ExcelButton.TabStop = False
        '
        'SearchLabel
        '
        Me.SearchLabel.AutoSize = True
        Me.SearchLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.SearchLabel.Location = New System.Drawing.Point(468, 21)
        Me.SearchLabel.Name = "Label4"
        Me.SearchLabel.Size = New System.Drawing.Size(90, 15)
        Me.SearchLabel.TabIndex = 313
        Me.SearchLabel.Text = "Search keyword"
        '
        'LoadingImage
        '
        Me.LoadingImage.Image = ImageResources.IconLoading
        Me.LoadingImage.Location = New System.Drawing.Point(420, 231)
        Me.LoadingImage.Name = "ImageLoading"
        Me.LoadingImage.Size = New System.Drawing.Size(50, 50)
        Me.LoadingImage.TabIndex = 168
        Me.LoadingImage.TabStop = False
        Me.LoadingImage.Visible = False
        '
        'ToolbarPanel
        '
        Me.ToolbarPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.ToolbarPanel.Controls.Add(Me.ToolbarLayout)
        Me.ToolbarPanel.Location = New System.Drawing.Point(916, 595)
        Me.ToolbarPanel.Name = "Panel5"
        Me.ToolbarPanel.Size = New System.Drawing.Size(268, 31)
        Me.ToolbarPanel.TabIndex = 305
        '
        'ToolbarLayout
        '
        Me.ToolbarLayout.ColumnCount = 4
        Me.ToolbarLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.ToolbarLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.ToolbarLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.ToolbarLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.ToolbarLayout.Controls.Add(Me.PrintSlot, 3, 0)
        Me.ToolbarLayout.Controls.Add(Me.EmailSlot, 2, 0)
        Me.ToolbarLayout.Controls.Add(Me.PdfSlot, 1, 0)
        Me.ToolbarLayout.Controls.Add(Me.ExcelSlot, 0, 0)
        Me.ToolbarLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolbarLayout.Location = New System.Drawing.Point(0, 0)
        Me.ToolbarLayout.Name = "TableLayoutPanel1"
        Me.ToolbarLayout.RowCount = 1
        Me.ToolbarLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.ToolbarLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 31.0!))
        Me.ToolbarLayout.Size = New System.Drawing.Size(268, 31)
        Me.ToolbarLayout.TabIndex = 0
        '
        'PrintSlot
        '
        Me.PrintSlot.Controls.Add(Me.PrintButton)
        Me.PrintSlot.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PrintSlot.Location = New System.Drawing.Point(204, 3)
        Me.PrintSlot.Name = "Panel9"
        Me.PrintSlot.Size = New System.Drawing.Size(61, 25)
        Me.PrintSlot.TabIndex = 3
        '
        'EmailSlot
        '
        Me.EmailSlot.Controls.Add(Me.EmailButton)
        Me.EmailSlot.Dock = System.Windows.Forms.DockStyle.Fill
        Me.EmailSlot.Location = New System.Drawing.Point(137, 3)
        Me.EmailSlot.Name = "Panel8"
        Me.EmailSlot.Size = New System.Drawing.Size(61, 25)
        Me.EmailSlot.TabIndex = 2
        '
        'PdfSlot
        '
        Me.PdfSlot.Controls.Add(Me.ExportPdfButton)
        Me.PdfSlot.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PdfSlot.Location = New System.Drawing.Point(70, 3)
        Me.PdfSlot.Name = "Panel7"
        Me.PdfSlot.Size = New System.Drawing.Size(61, 25)
        Me.PdfSlot.TabIndex = 1
        '
        'ExcelSlot
        '
        Me.ExcelSlot.Controls.Add(Me.ExcelButton)
        Me.ExcelSlot.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ExcelSlot.Location = New System.Drawing.Point(3, 3)
        Me.ExcelSlot.Name = "Panel6"
        Me.ExcelSlot.Size = New System.Drawing.Size(61, 25)
        Me.ExcelSlot.TabIndex = 0
        '
        'TotalPanel
        '
        Me.TotalPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.TotalPanel.Controls.Add(Me.TotalLabel)
        Me.TotalPanel.Location = New System.Drawing.Point(916, 5)
        Me.TotalPanel.Name = "Panel4"
        Me.TotalPanel.Size = New System.Drawing.Size(268, 31)
        Me.TotalPanel.TabIndex = 304
        '
        'TotalLabel
        '
        Me.TotalLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.TotalLabel.Font = New System.Drawing.Font("Segoe UI", 15.0!)
        Me.TotalLabel.ForeColor = System.Drawing.Color.White
        Me.TotalLabel.Location = New System.Drawing.Point(3, -1)
        Me.TotalLabel.Name = "lbltotal"
        Me.TotalLabel.Size = New System.Drawing.Size(265, 25)
        Me.TotalLabel.TabIndex = 175
        Me.TotalLabel.Text = "Total : 0.00"
        Me.TotalLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ResultsGroup
        '
        Me.ResultsGroup.Controls.Add(Me.LoadingImage)
        Me.ResultsGroup.Controls.Add(Me.ImageNoRecords)
        Me.ResultsGroup.Controls.Add(Me.ResultsGrid)
        Me.ResultsGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ResultsGroup.Location = New System.Drawing.Point(12, 102)
        Me.ResultsGroup.Name = "GroupBox4"
        Me.ResultsGroup.Size = New System.Drawing.Size(891, 513)
        Me.ResultsGroup.TabIndex = 301
        Me.ResultsGroup.TabStop = False
        Me.ResultsGroup.Text = "Supplierwise purchase aging details"
        '
        'ResultsGrid
        '
        Me.ResultsGrid.AllowUserToAddRows = False
        Me.ResultsGrid.AllowUserToDeleteRows = False
        Me.ResultsGrid.AllowUserToResizeColumns = False
        Me.ResultsGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.ResultsGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle9
        Me.ResultsGrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.ResultsGrid.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.ResultsGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ResultsGrid.CausesValidation = False
        Me.ResultsGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle10.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle10.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle10.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ResultsGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle10
        Me.ResultsGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ResultsGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SerialColumn, Me.SupplierIdColumn, Me.SupplierColumn, Me.CurrentColumn, Me.Days30Column, Me.Days60Column, Me.Days90Column, Me.Over90Column, Me.TotalColumn})
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ResultsGrid.DefaultCellStyle = DataGridViewCellStyle11
        Me.ResultsGrid.EnableHeadersVisualStyles = False
        Me.ResultsGrid.Location = New System.Drawing.Point(6, 22)
        Me.ResultsGrid.Name = "DataGridView1"
        Me.ResultsGrid.ReadOnly = True
        Me.ResultsGrid.RowHeadersVisible = False
        Me.ResultsGrid.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.ResultsGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.ResultsGrid.ShowCellErrors = False
        Me.ResultsGrid.ShowCellToolTips = False
        Me.ResultsGrid.ShowEditingIcon = False
        Me.ResultsGrid.ShowRowErrors = False
        Me.ResultsGrid.Size = New System.Drawing.Size(879, 485)
        Me.ResultsGrid.TabIndex = 160
        Me.ResultsGrid.TabStop = False
        '
        'TopAccentPanel
        '
        Me.TopAccentPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.TopAccentPanel.Location = New System.Drawing.Point(-8, 0)
        Me.TopAccentPanel.Name = "Panel2"
        Me.TopAccentPanel.Size = New System.Drawing.Size(1200, 5)
        Me.TopAccentPanel.TabIndex = 302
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
        Me.SearchButton.Location = New System.Drawing.Point(800, 31)
        Me.SearchButton.Name = "btnsearch"
        Me.SearchButton.Size = New System.Drawing.Size(80, 34)
        Me.SearchButton.TabIndex = 314
        Me.SearchButton.Text = "Search"
        Me.SearchButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SearchButton.UseVisualStyleBackColor = False
        '
        'LoadWorker
        '
        Me.LoadWorker.WorkerSupportsCancellation = True
        '
        'TopDuePanel
        '
        Me.TopDuePanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TopDuePanel.Controls.Add(Me.TopDueAmountLabel)
        Me.TopDuePanel.Location = New System.Drawing.Point(916, 110)
        Me.TopDuePanel.Name = "Panel10"
        Me.TopDuePanel.Size = New System.Drawing.Size(268, 30)
        Me.TopDuePanel.TabIndex = 306
        '
        'SearchBox
        '
        Me.SearchBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.SearchBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.SearchBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.SearchBox.Location = New System.Drawing.Point(471, 38)
        Me.SearchBox.MaxLength = 32767
        Me.SearchBox.Name = "txtname"
        Me.SearchBox.Size = New System.Drawing.Size(312, 23)
        Me.SearchBox.TabIndex = 312
        Me.ToolTipHelper.SetToolTip(Me.SearchBox, "Enter full or partial supplier name or contact number or address")
        '
        'QuickInfoDetailLabel
        '
        Me.QuickInfoDetailLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.QuickInfoDetailLabel.ForeColor = System.Drawing.Color.DimGray
        Me.QuickInfoDetailLabel.Location = New System.Drawing.Point(917, 539)
        Me.QuickInfoDetailLabel.Name = "lblquickinfo2"
        Me.QuickInfoDetailLabel.Size = New System.Drawing.Size(261, 41)
        Me.QuickInfoDetailLabel.TabIndex = 311
        Me.QuickInfoDetailLabel.Text = "---"
        '
        'QuickInfoSummaryLabel
        '
        Me.QuickInfoSummaryLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.QuickInfoSummaryLabel.ForeColor = System.Drawing.Color.DimGray
        Me.QuickInfoSummaryLabel.Location = New System.Drawing.Point(917, 504)
        Me.QuickInfoSummaryLabel.Name = "lblquickinfo1"
        Me.QuickInfoSummaryLabel.Size = New System.Drawing.Size(261, 35)
        Me.QuickInfoSummaryLabel.TabIndex = 310
        Me.QuickInfoSummaryLabel.Text = "---"
        '
        'QuickInfoTitleLabel
        '
        Me.QuickInfoTitleLabel.AutoSize = True
        Me.QuickInfoTitleLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QuickInfoTitleLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.QuickInfoTitleLabel.Location = New System.Drawing.Point(945, 482)
        Me.QuickInfoTitleLabel.Name = "Label8"
        Me.QuickInfoTitleLabel.Size = New System.Drawing.Size(66, 17)
        Me.QuickInfoTitleLabel.TabIndex = 309
        Me.QuickInfoTitleLabel.Text = "Quick Info"
        '
        'ClientsChart
        '
        Me.ClientsChart.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientsChart.BorderlineWidth = 0
        ChartArea1.BackColor = System.Drawing.Color.WhiteSmoke
        ChartArea1.Name = "ChartArea1"
        Me.ClientsChart.ChartAreas.Add(ChartArea1)
        Me.ClientsChart.Location = New System.Drawing.Point(909, 129)
        Me.ClientsChart.Name = "ChartClients"
        Series1.BorderDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.NotSet
        Series1.ChartArea = "ChartArea1"
        Series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Bar
        Series1.Name = "Series1"
        Me.ClientsChart.Series.Add(Series1)
        Me.ClientsChart.Size = New System.Drawing.Size(281, 328)
        Me.ClientsChart.TabIndex = 307
        Me.ClientsChart.Text = "ChartClients"
        '
        'SerialColumn
        '
        Me.SerialColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.SerialColumn.DefaultCellStyle = DataGridViewCellStyle1
        Me.SerialColumn.HeaderText = "S.No."
        Me.SerialColumn.Name = "SNo"
        Me.SerialColumn.ReadOnly = True
        Me.SerialColumn.Width = 55
        Me.SupplierIdColumn.DataPropertyName = "Id"
        Me.SupplierIdColumn.Name = "SupplierId"
        Me.SupplierIdColumn.Visible = False
        '
        'SupplierColumn
        '
        Me.SupplierColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SupplierColumn.DataPropertyName = "CompanyName"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.SupplierColumn.DefaultCellStyle = DataGridViewCellStyle2
        Me.SupplierColumn.HeaderText = "Supplier Name"
        Me.SupplierColumn.Name = "SupplierName"
        Me.SupplierColumn.ReadOnly = True
        Me.SupplierColumn.Width = 200
        '
        'CurrentColumn
        '
        Me.CurrentColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.CurrentColumn.DataPropertyName = "StartBalance"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.Format = "c"
        Me.CurrentColumn.DefaultCellStyle = DataGridViewCellStyle3
        Me.CurrentColumn.HeaderText = "Current"
        Me.CurrentColumn.Name = "CurrentPeriod"
        Me.CurrentColumn.ReadOnly = True
        '
        'Days30Column
        '
        Me.Days30Column.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Days30Column.DataPropertyName = "30Balance"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.Format = "c"
        Me.Days30Column.DefaultCellStyle = DataGridViewCellStyle4
        Me.Days30Column.HeaderText = "1-30 days"
        Me.Days30Column.Name = "FirstCol"
        Me.Days30Column.ReadOnly = True
        '
        'Days60Column
        '
        Me.Days60Column.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Days60Column.DataPropertyName = "60Balance"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Format = "c"
        Me.Days60Column.DefaultCellStyle = DataGridViewCellStyle5
        Me.Days60Column.HeaderText = "31-60 days"
        Me.Days60Column.Name = "SecondCol"
        Me.Days60Column.ReadOnly = True
        '
        'Days90Column
        '
        Me.Days90Column.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Days90Column.DataPropertyName = "90Balance"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "c"
        Me.Days90Column.DefaultCellStyle = DataGridViewCellStyle6
        Me.Days90Column.HeaderText = "61-90 days"
        Me.Days90Column.Name = "ThirdCol"
        Me.Days90Column.ReadOnly = True
        '
        'Over90Column
        '
        Me.Over90Column.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Over90Column.DataPropertyName = "90+Balance"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "c"
        Me.Over90Column.DefaultCellStyle = DataGridViewCellStyle7
        Me.Over90Column.HeaderText = "90+ days"
        Me.Over90Column.Name = "FourthCol"
        Me.Over90Column.ReadOnly = True
        '
        'TotalColumn
        '
        Me.TotalColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.TotalColumn.DataPropertyName = "Total"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.ForeColor = System.Drawing.Color.Red
        DataGridViewCellStyle8.Format = "c"
        DataGridViewCellStyle8.Padding = New System.Windows.Forms.Padding(0, 0, 15, 0)
        Me.TotalColumn.DefaultCellStyle = DataGridViewCellStyle8
        Me.TotalColumn.HeaderText = "Total"
        Me.TotalColumn.Name = "Total"
        Me.TotalColumn.ReadOnly = True
        Me.TotalColumn.Width = 125
        '
        'PurchaseAgingReportForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1184, 631)
        Me.Controls.Add(Me.TypeComboBox)
        Me.Controls.Add(Me.TypeLabel)
        Me.Controls.Add(Me.StartDateLabel)
        Me.Controls.Add(Me.StartDatePicker)
        Me.Controls.Add(Me.InfoIconBox)
        Me.Controls.Add(Me.FooterAccentPanel)
        Me.Controls.Add(Me.SearchLabel)
        Me.Controls.Add(Me.ToolbarPanel)
        Me.Controls.Add(Me.TotalPanel)
        Me.Controls.Add(Me.ResultsGroup)
        Me.Controls.Add(Me.TopAccentPanel)
        Me.Controls.Add(Me.SearchButton)
        Me.Controls.Add(Me.TopDuePanel)
        Me.Controls.Add(Me.SearchBox)
        Me.Controls.Add(Me.QuickInfoDetailLabel)
        Me.Controls.Add(Me.QuickInfoSummaryLabel)
        Me.Controls.Add(Me.QuickInfoTitleLabel)
        Me.Controls.Add(Me.ClientsChart)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmreportpurchaseaging"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Purchase Aging - Report"
        CType(Me.ImageNoRecords, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.InfoIconBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PrintButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmailButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ExportPdfButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ExcelButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolbarPanel.ResumeLayout(False)
        Me.ToolbarLayout.ResumeLayout(False)
        Me.PrintSlot.ResumeLayout(False)
        Me.EmailSlot.ResumeLayout(False)
        Me.PdfSlot.ResumeLayout(False)
        Me.ExcelSlot.ResumeLayout(False)
        Me.TotalPanel.ResumeLayout(False)
        Me.ResultsGroup.ResumeLayout(False)
        CType(Me.ResultsGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TopDuePanel.ResumeLayout(False)
        CType(Me.ClientsChart, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ImageNoRecords As PictureBox
    Friend WithEvents TopDueAmountLabel As Label
    Friend WithEvents TypeComboBox As ComboBox
    Friend WithEvents TypeLabel As Label
    Friend WithEvents StartDateLabel As Label
    Friend WithEvents StartDatePicker As DateTimePicker
    Friend WithEvents InfoIconBox As PictureBox
    Friend WithEvents FooterAccentPanel As Panel
    Friend WithEvents PrintButton As PictureBox
    Friend WithEvents EmailButton As PictureBox
    Friend WithEvents ExportPdfButton As PictureBox
    Friend WithEvents ExcelButton As PictureBox
    Friend WithEvents SearchLabel As Label
    Friend WithEvents LoadingImage As PictureBox
    Friend WithEvents ToolbarPanel As Panel
    Friend WithEvents ToolbarLayout As TableLayoutPanel
    Friend WithEvents PrintSlot As Panel
    Friend WithEvents EmailSlot As Panel
    Friend WithEvents PdfSlot As Panel
    Friend WithEvents ExcelSlot As Panel
    Friend WithEvents TotalPanel As Panel
    Friend WithEvents TotalLabel As Label
    Friend WithEvents ResultsGroup As GroupBox
    Friend WithEvents ResultsGrid As DataGridView
    Friend WithEvents TopAccentPanel As Panel
    Friend WithEvents SearchButton As Button
    Friend WithEvents LoadWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents TopDuePanel As Panel
    Friend WithEvents SearchBox As TextBox
    Friend WithEvents QuickInfoDetailLabel As Label
    Friend WithEvents QuickInfoSummaryLabel As Label
    Friend WithEvents QuickInfoTitleLabel As Label
    Friend WithEvents ClientsChart As DataVisualization.Charting.Chart
    Friend WithEvents ToolTipHelper As ToolTip
    Friend WithEvents SerialColumn As DataGridViewTextBoxColumn
    Friend WithEvents SupplierIdColumn As DataGridViewTextBoxColumn
    Friend WithEvents SupplierColumn As DataGridViewTextBoxColumn
    Friend WithEvents CurrentColumn As DataGridViewTextBoxColumn
    Friend WithEvents Days30Column As DataGridViewTextBoxColumn
    Friend WithEvents Days60Column As DataGridViewTextBoxColumn
    Friend WithEvents Days90Column As DataGridViewTextBoxColumn
    Friend WithEvents Over90Column As DataGridViewTextBoxColumn
    Friend WithEvents TotalColumn As DataGridViewTextBoxColumn
End Class
