<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SaleAgingReportForm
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
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SaleAgingReportForm))
        Me.TopAccentPanel = New System.Windows.Forms.Panel()
        Me.ActionButtonsPanel = New System.Windows.Forms.Panel()
        Me.ActionButtonsLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.PrintPanel = New System.Windows.Forms.Panel()
        Me.PrintButton = New System.Windows.Forms.PictureBox()
        Me.EmailPanel = New System.Windows.Forms.Panel()
        Me.EmailButton = New System.Windows.Forms.PictureBox()
        Me.PdfPanel = New System.Windows.Forms.Panel()
        Me.PdfExportButton = New System.Windows.Forms.PictureBox()
        Me.ExcelPanel = New System.Windows.Forms.Panel()
        Me.ExcelExportButton = New System.Windows.Forms.PictureBox()
        Me.TotalLabel = New System.Windows.Forms.Label()
        Me.TotalPanel = New System.Windows.Forms.Panel()
        Me.ReportWorker = New System.ComponentModel.BackgroundWorker()
        Me.ReportGrid = New System.Windows.Forms.DataGridView()
        Me.ReportGroup = New System.Windows.Forms.GroupBox()
        Me.LoadingImage = New System.Windows.Forms.PictureBox()
        Me.NoRecordsImage = New System.Windows.Forms.PictureBox()
        Me.HeaderAccentPanel = New System.Windows.Forms.Panel()
        Me.SearchTextBox = New System.Windows.Forms.TextBox()
        Me.QuickInfoNote = New System.Windows.Forms.Label()
        Me.QuickInfoSummary = New System.Windows.Forms.Label()
        Me.QuickInfoTitle = New System.Windows.Forms.Label()
        Me.ClientChart = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.TopDueHeader = New System.Windows.Forms.Label()
        Me.TopDuePanel = New System.Windows.Forms.Panel()
        Me.SearchLabel = New System.Windows.Forms.Label()
        Me.StartDatePicker = New System.Windows.Forms.DateTimePicker()
        Me.StartDateLabel = New System.Windows.Forms.Label()
        Me.AgingTypeCombo = New System.Windows.Forms.ComboBox()
        Me.AgingTypeLabel = New System.Windows.Forms.Label()
        Me.QuickInfoIcon = New System.Windows.Forms.PictureBox()
        Me.SearchButton = New System.Windows.Forms.Button()
        Me.HintToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.SerialColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ClientIdColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CustomerNameColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CurrentColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Days1To30Column = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Days31To60Column = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Days61To90Column = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Days90PlusColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TotalColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ActionButtonsPanel.SuspendLayout()
        Me.ActionButtonsLayout.SuspendLayout()
        Me.PrintPanel.SuspendLayout()
        CType(Me.PrintButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.EmailPanel.SuspendLayout()
        CType(Me.EmailButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PdfPanel.SuspendLayout()
        CType(Me.PdfExportButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ExcelPanel.SuspendLayout()
        CType(Me.ExcelExportButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TotalPanel.SuspendLayout()
        CType(Me.ReportGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ReportGroup.SuspendLayout()
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientChart, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TopDuePanel.SuspendLayout()
        CType(Me.QuickInfoIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TopAccentPanel
        '
        Me.TopAccentPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.TopAccentPanel.Location = New System.Drawing.Point(-8, 626)
        Me.TopAccentPanel.Name = "Panel3"
        Me.TopAccentPanel.Size = New System.Drawing.Size(1200, 5)
        Me.TopAccentPanel.TabIndex = 285
        '
        'ActionButtonsPanel
        '
        Me.ActionButtonsPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.ActionButtonsPanel.Controls.Add(Me.ActionButtonsLayout)
        Me.ActionButtonsPanel.Location = New System.Drawing.Point(916, 595)
        Me.ActionButtonsPanel.Name = "Panel5"
        Me.ActionButtonsPanel.Size = New System.Drawing.Size(268, 31)
        Me.ActionButtonsPanel.TabIndex = 287
        '
        'ActionButtonsLayout
        '
        Me.ActionButtonsLayout.ColumnCount = 4
        Me.ActionButtonsLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.ActionButtonsLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.ActionButtonsLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.ActionButtonsLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.ActionButtonsLayout.Controls.Add(Me.PrintPanel, 3, 0)
        Me.ActionButtonsLayout.Controls.Add(Me.EmailPanel, 2, 0)
        Me.ActionButtonsLayout.Controls.Add(Me.PdfPanel, 1, 0)
        Me.ActionButtonsLayout.Controls.Add(Me.ExcelPanel, 0, 0)
        Me.ActionButtonsLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ActionButtonsLayout.Location = New System.Drawing.Point(0, 0)
        Me.ActionButtonsLayout.Name = "TableLayoutPanel1"
        Me.ActionButtonsLayout.RowCount = 1
        Me.ActionButtonsLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.ActionButtonsLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 31.0!))
        Me.ActionButtonsLayout.Size = New System.Drawing.Size(268, 31)
        Me.ActionButtonsLayout.TabIndex = 0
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
        Me.EmailPanel.Name = "Panel8"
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
        Me.PdfPanel.Controls.Add(Me.PdfExportButton)
        Me.PdfPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PdfPanel.Location = New System.Drawing.Point(70, 3)
        Me.PdfPanel.Name = "Panel7"
        Me.PdfPanel.Size = New System.Drawing.Size(61, 25)
        Me.PdfPanel.TabIndex = 1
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
        'ExcelPanel
        '
        Me.ExcelPanel.Controls.Add(Me.ExcelExportButton)
        Me.ExcelPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ExcelPanel.Location = New System.Drawing.Point(3, 3)
        Me.ExcelPanel.Name = "Panel6"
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
        'TotalPanel
        '
        Me.TotalPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.TotalPanel.Controls.Add(Me.TotalLabel)
        Me.TotalPanel.Location = New System.Drawing.Point(916, 5)
        Me.TotalPanel.Name = "Panel4"
        Me.TotalPanel.Size = New System.Drawing.Size(268, 31)
        Me.TotalPanel.TabIndex = 286
        '
        'ReportWorker
        '
        Me.ReportWorker.WorkerSupportsCancellation = True
        '
        'ReportGrid
        '
        Me.ReportGrid.AllowUserToAddRows = False
        Me.ReportGrid.AllowUserToDeleteRows = False
        Me.ReportGrid.AllowUserToResizeColumns = False
        Me.ReportGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.ReportGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle4
        Me.ReportGrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.ReportGrid.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.ReportGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ReportGrid.CausesValidation = False
        Me.ReportGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle1.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ReportGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.ReportGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ReportGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SerialColumn, Me.ClientIdColumn, Me.CustomerNameColumn, Me.CurrentColumn, Me.Days1To30Column, Me.Days31To60Column, Me.Days61To90Column, Me.Days90PlusColumn, Me.TotalColumn})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ReportGrid.DefaultCellStyle = DataGridViewCellStyle2
        Me.ReportGrid.EnableHeadersVisualStyles = False
        Me.ReportGrid.Location = New System.Drawing.Point(6, 22)
        Me.ReportGrid.Name = "DataGridView1"
        Me.ReportGrid.ReadOnly = True
        Me.ReportGrid.RowHeadersVisible = False
        Me.ReportGrid.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.ReportGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.ReportGrid.ShowCellErrors = False
        Me.ReportGrid.ShowCellToolTips = False
        Me.ReportGrid.ShowEditingIcon = False
        Me.ReportGrid.ShowRowErrors = False
        Me.ReportGrid.Size = New System.Drawing.Size(879, 485)
        Me.ReportGrid.TabIndex = 160
        Me.ReportGrid.TabStop = False
        '
        'ReportGroup
        '
        Me.ReportGroup.Controls.Add(Me.LoadingImage)
        Me.ReportGroup.Controls.Add(Me.NoRecordsImage)
        Me.ReportGroup.Controls.Add(Me.ReportGrid)
        Me.ReportGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ReportGroup.Location = New System.Drawing.Point(12, 102)
        Me.ReportGroup.Name = "GroupBox4"
        Me.ReportGroup.Size = New System.Drawing.Size(891, 513)
        Me.ReportGroup.TabIndex = 283
        Me.ReportGroup.TabStop = False
        Me.ReportGroup.Text = "Clientwise sale aging details"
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
        'NoRecordsImage
        '
        Me.NoRecordsImage.Image = ImageResources.IconNoResult
        Me.NoRecordsImage.Location = New System.Drawing.Point(357, 201)
        Me.NoRecordsImage.Name = "ImageNoRecords"
        Me.NoRecordsImage.Size = New System.Drawing.Size(176, 110)
        Me.NoRecordsImage.TabIndex = 167
        Me.NoRecordsImage.TabStop = False
        '
        'HeaderAccentPanel
        '
        Me.HeaderAccentPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.HeaderAccentPanel.Location = New System.Drawing.Point(-8, 0)
        Me.HeaderAccentPanel.Name = "Panel2"
        Me.HeaderAccentPanel.Size = New System.Drawing.Size(1200, 5)
        Me.HeaderAccentPanel.TabIndex = 284
        '
        'SearchTextBox
        '
        Me.SearchTextBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.SearchTextBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.SearchTextBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.SearchTextBox.Location = New System.Drawing.Point(471, 38)
        Me.SearchTextBox.MaxLength = 32767
        Me.SearchTextBox.Name = "txtname"
        Me.SearchTextBox.Size = New System.Drawing.Size(312, 23)
        Me.SearchTextBox.TabIndex = 294
        Me.HintToolTip.SetToolTip(Me.SearchTextBox, "Enter full or partial client name or contact number or address")
        '
        'QuickInfoNote
        '
        Me.QuickInfoNote.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.QuickInfoNote.ForeColor = System.Drawing.Color.DimGray
        Me.QuickInfoNote.Location = New System.Drawing.Point(917, 539)
        Me.QuickInfoNote.Name = "lblquickinfo2"
        Me.QuickInfoNote.Size = New System.Drawing.Size(261, 41)
        Me.QuickInfoNote.TabIndex = 293
        Me.QuickInfoNote.Text = "---"
        '
        'QuickInfoSummary
        '
        Me.QuickInfoSummary.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.QuickInfoSummary.ForeColor = System.Drawing.Color.DimGray
        Me.QuickInfoSummary.Location = New System.Drawing.Point(917, 504)
        Me.QuickInfoSummary.Name = "lblquickinfo1"
        Me.QuickInfoSummary.Size = New System.Drawing.Size(261, 35)
        Me.QuickInfoSummary.TabIndex = 292
        Me.QuickInfoSummary.Text = "---"
        '
        'QuickInfoTitle
        '
        Me.QuickInfoTitle.AutoSize = True
        Me.QuickInfoTitle.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QuickInfoTitle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.QuickInfoTitle.Location = New System.Drawing.Point(945, 482)
        Me.QuickInfoTitle.Name = "Label8"
        Me.QuickInfoTitle.Size = New System.Drawing.Size(66, 17)
        Me.QuickInfoTitle.TabIndex = 291
        Me.QuickInfoTitle.Text = "Quick Info"
        '
        'ClientChart
        '
        Me.ClientChart.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientChart.BorderlineWidth = 0
        ChartArea1.BackColor = System.Drawing.Color.WhiteSmoke
        ChartArea1.Name = "ChartArea1"
        Me.ClientChart.ChartAreas.Add(ChartArea1)
        Me.ClientChart.Location = New System.Drawing.Point(909, 129)
        Me.ClientChart.Name = "ChartClients"
        Series1.BorderDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.NotSet
        Series1.ChartArea = "ChartArea1"
        Series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Bar
        Series1.Name = "Series1"
        Me.ClientChart.Series.Add(Series1)
        Me.ClientChart.Size = New System.Drawing.Size(281, 328)
        Me.ClientChart.TabIndex = 289
        Me.ClientChart.Text = "ChartClients"
        '
        'TopDueHeader
        '
        Me.TopDueHeader.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TopDueHeader.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TopDueHeader.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TopDueHeader.Location = New System.Drawing.Point(0, 0)
        Me.TopDueHeader.Name = "btnmonth"
        Me.TopDueHeader.Size = New System.Drawing.Size(268, 30)
        Me.TopDueHeader.TabIndex = 150
        Me.TopDueHeader.Text = "TOP 10 DUE AMOUNT"
        Me.TopDueHeader.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TopDuePanel
        '
        Me.TopDuePanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TopDuePanel.Controls.Add(Me.TopDueHeader)
        Me.TopDuePanel.Location = New System.Drawing.Point(916, 110)
        Me.TopDuePanel.Name = "Panel10"
        Me.TopDuePanel.Size = New System.Drawing.Size(268, 30)
        Me.TopDuePanel.TabIndex = 288
        '
        'SearchLabel
        '
        Me.SearchLabel.AutoSize = True
        Me.SearchLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.SearchLabel.Location = New System.Drawing.Point(468, 21)
        Me.SearchLabel.Name = "Label4"
        Me.SearchLabel.Size = New System.Drawing.Size(90, 15)
        Me.SearchLabel.TabIndex = 295
        Me.SearchLabel.Text = "Search keyword"
        '
        'StartDatePicker
        '
        Me.StartDatePicker.CustomFormat = "dd-MMMM-yyyy"
        Me.StartDatePicker.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.StartDatePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.StartDatePicker.Location = New System.Drawing.Point(39, 38)
        Me.StartDatePicker.Name = "dtpfrom"
        Me.StartDatePicker.Size = New System.Drawing.Size(200, 23)
        Me.StartDatePicker.TabIndex = 297
        '
        'StartDateLabel
        '
        Me.StartDateLabel.AutoSize = True
        Me.StartDateLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.StartDateLabel.Location = New System.Drawing.Point(36, 21)
        Me.StartDateLabel.Name = "Label1"
        Me.StartDateLabel.Size = New System.Drawing.Size(90, 15)
        Me.StartDateLabel.TabIndex = 298
        Me.StartDateLabel.Text = "Select start date"
        '
        'AgingTypeCombo
        '
        Me.AgingTypeCombo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.AgingTypeCombo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.AgingTypeCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.AgingTypeCombo.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.AgingTypeCombo.FormattingEnabled = True
        Me.AgingTypeCombo.Items.AddRange(New Object() {"Unpaid", "Overdue"})
        Me.AgingTypeCombo.Location = New System.Drawing.Point(255, 38)
        Me.AgingTypeCombo.MaxLength = 50
        Me.AgingTypeCombo.Name = "cmbtype"
        Me.AgingTypeCombo.Size = New System.Drawing.Size(200, 23)
        Me.AgingTypeCombo.TabIndex = 299
        '
        'AgingTypeLabel
        '
        Me.AgingTypeLabel.AutoSize = True
        Me.AgingTypeLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.AgingTypeLabel.Location = New System.Drawing.Point(252, 20)
        Me.AgingTypeLabel.Name = "Label10"
        Me.AgingTypeLabel.Size = New System.Drawing.Size(31, 15)
        Me.AgingTypeLabel.TabIndex = 300
        Me.AgingTypeLabel.Text = "Type"
        '
        'QuickInfoIcon
        '
        Me.QuickInfoIcon.Image = ImageResources.IconIdea20
        Me.QuickInfoIcon.Location = New System.Drawing.Point(919, 481)
        Me.QuickInfoIcon.Name = "PictureBox1"
        Me.QuickInfoIcon.Size = New System.Drawing.Size(20, 20)
        Me.QuickInfoIcon.TabIndex = 290
        Me.QuickInfoIcon.TabStop = False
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
        Me.SearchButton.TabIndex = 296
        Me.SearchButton.Text = "Search"
        Me.SearchButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SearchButton.UseVisualStyleBackColor = False
        '
        'SerialColumn
        '
        Me.SerialColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.SerialColumn.DefaultCellStyle = DataGridViewCellStyle5
        Me.SerialColumn.HeaderText = "S.No."
        Me.SerialColumn.Name = "SNo"
        Me.SerialColumn.ReadOnly = True
        Me.SerialColumn.Width = 55
        Me.ClientIdColumn.DataPropertyName = "ClientId"
        Me.ClientIdColumn.Name = "ClientId"
        Me.ClientIdColumn.Visible = False
        '
        'CustomerNameColumn
        '
        Me.CustomerNameColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.CustomerNameColumn.DataPropertyName = "FullName"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.CustomerNameColumn.DefaultCellStyle = DataGridViewCellStyle8
        Me.CustomerNameColumn.HeaderText = "Customer Name"
        Me.CustomerNameColumn.Name = "SupplierName"
        Me.CustomerNameColumn.ReadOnly = True
        Me.CustomerNameColumn.Width = 200
        '
        'CurrentColumn
        '
        Me.CurrentColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.CurrentColumn.DataPropertyName = "StartBalance"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.Format = "c"
        Me.CurrentColumn.DefaultCellStyle = DataGridViewCellStyle9
        Me.CurrentColumn.HeaderText = "Current"
        Me.CurrentColumn.Name = "CurrentPeriod"
        Me.CurrentColumn.ReadOnly = True
        '
        'Days1To30Column
        '
        Me.Days1To30Column.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Days1To30Column.DataPropertyName = "30Balance"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.Format = "c"
        Me.Days1To30Column.DefaultCellStyle = DataGridViewCellStyle3
        Me.Days1To30Column.HeaderText = "1-30 days"
        Me.Days1To30Column.Name = "FirstCol"
        Me.Days1To30Column.ReadOnly = True
        '
        'Days31To60Column
        '
        Me.Days31To60Column.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Days31To60Column.DataPropertyName = "60Balance"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "c"
        Me.Days31To60Column.DefaultCellStyle = DataGridViewCellStyle6
        Me.Days31To60Column.HeaderText = "31-60 days"
        Me.Days31To60Column.Name = "SecondCol"
        Me.Days31To60Column.ReadOnly = True
        '
        'Days61To90Column
        '
        Me.Days61To90Column.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Days61To90Column.DataPropertyName = "90Balance"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "c"
        Me.Days61To90Column.DefaultCellStyle = DataGridViewCellStyle7
        Me.Days61To90Column.HeaderText = "61-90 days"
        Me.Days61To90Column.Name = "ThirdCol"
        Me.Days61To90Column.ReadOnly = True
        '
        'Days90PlusColumn
        '
        Me.Days90PlusColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Days90PlusColumn.DataPropertyName = "90+Balance"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.Format = "c"
        Me.Days90PlusColumn.DefaultCellStyle = DataGridViewCellStyle10
        Me.Days90PlusColumn.HeaderText = "90+ days"
        Me.Days90PlusColumn.Name = "FourthCol"
        Me.Days90PlusColumn.ReadOnly = True
        '
        'TotalColumn
        '
        Me.TotalColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.TotalColumn.DataPropertyName = "Total"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle11.ForeColor = System.Drawing.Color.Red
        DataGridViewCellStyle11.Format = "c"
        DataGridViewCellStyle11.Padding = New System.Windows.Forms.Padding(0, 0, 15, 0)
        Me.TotalColumn.DefaultCellStyle = DataGridViewCellStyle11
        Me.TotalColumn.HeaderText = "Total"
        Me.TotalColumn.Name = "Total"
        Me.TotalColumn.ReadOnly = True
        Me.TotalColumn.Width = 125
        '
        'SaleAgingReportForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1184, 631)
        Me.Controls.Add(Me.AgingTypeCombo)
        Me.Controls.Add(Me.AgingTypeLabel)
        Me.Controls.Add(Me.StartDateLabel)
        Me.Controls.Add(Me.StartDatePicker)
        Me.Controls.Add(Me.QuickInfoIcon)
        Me.Controls.Add(Me.TopAccentPanel)
        Me.Controls.Add(Me.SearchLabel)
        Me.Controls.Add(Me.ActionButtonsPanel)
        Me.Controls.Add(Me.TotalPanel)
        Me.Controls.Add(Me.ReportGroup)
        Me.Controls.Add(Me.HeaderAccentPanel)
        Me.Controls.Add(Me.SearchButton)
        Me.Controls.Add(Me.SearchTextBox)
        Me.Controls.Add(Me.QuickInfoNote)
        Me.Controls.Add(Me.QuickInfoSummary)
        Me.Controls.Add(Me.QuickInfoTitle)
        Me.Controls.Add(Me.TopDuePanel)
        Me.Controls.Add(Me.ClientChart)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmreportsaleaging"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sale Aging - Report"
        Me.ActionButtonsPanel.ResumeLayout(False)
        Me.ActionButtonsLayout.ResumeLayout(False)
        Me.PrintPanel.ResumeLayout(False)
        CType(Me.PrintButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.EmailPanel.ResumeLayout(False)
        CType(Me.EmailButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PdfPanel.ResumeLayout(False)
        CType(Me.PdfExportButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ExcelPanel.ResumeLayout(False)
        CType(Me.ExcelExportButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TotalPanel.ResumeLayout(False)
        CType(Me.ReportGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ReportGroup.ResumeLayout(False)
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientChart, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TopDuePanel.ResumeLayout(False)
        CType(Me.QuickInfoIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents QuickInfoIcon As System.Windows.Forms.PictureBox
    Friend WithEvents TopAccentPanel As System.Windows.Forms.Panel
    Friend WithEvents ActionButtonsPanel As System.Windows.Forms.Panel
    Friend WithEvents ActionButtonsLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents PrintPanel As System.Windows.Forms.Panel
    Friend WithEvents PrintButton As System.Windows.Forms.PictureBox
    Friend WithEvents EmailPanel As System.Windows.Forms.Panel
    Friend WithEvents EmailButton As System.Windows.Forms.PictureBox
    Friend WithEvents PdfPanel As System.Windows.Forms.Panel
    Friend WithEvents PdfExportButton As System.Windows.Forms.PictureBox
    Friend WithEvents ExcelPanel As System.Windows.Forms.Panel
    Friend WithEvents ExcelExportButton As System.Windows.Forms.PictureBox
    Friend WithEvents TotalLabel As System.Windows.Forms.Label
    Friend WithEvents TotalPanel As System.Windows.Forms.Panel
    Friend WithEvents ReportWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents LoadingImage As System.Windows.Forms.PictureBox
    Friend WithEvents NoRecordsImage As System.Windows.Forms.PictureBox
    Friend WithEvents ReportGrid As System.Windows.Forms.DataGridView
    Friend WithEvents ReportGroup As System.Windows.Forms.GroupBox
    Friend WithEvents HeaderAccentPanel As System.Windows.Forms.Panel
    Friend WithEvents SearchButton As System.Windows.Forms.Button
    Friend WithEvents SearchTextBox As System.Windows.Forms.TextBox
    Friend WithEvents QuickInfoNote As System.Windows.Forms.Label
    Friend WithEvents QuickInfoSummary As System.Windows.Forms.Label
    Friend WithEvents QuickInfoTitle As System.Windows.Forms.Label
    Friend WithEvents ClientChart As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents TopDueHeader As System.Windows.Forms.Label
    Friend WithEvents TopDuePanel As System.Windows.Forms.Panel
    Friend WithEvents SearchLabel As System.Windows.Forms.Label
    Friend WithEvents StartDatePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents StartDateLabel As System.Windows.Forms.Label
    Friend WithEvents AgingTypeCombo As System.Windows.Forms.ComboBox
    Friend WithEvents AgingTypeLabel As System.Windows.Forms.Label
    Friend WithEvents HintToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents SerialColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ClientIdColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CustomerNameColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CurrentColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Days1To30Column As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Days31To60Column As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Days61To90Column As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Days90PlusColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TotalColumn As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
