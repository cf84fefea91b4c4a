<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class IndirectExpensesReportForm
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
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(IndirectExpensesReportForm))
        Me.ExportButtonsPanel = New System.Windows.Forms.Panel()
        Me.ExportButtonsLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.PrintPanel = New System.Windows.Forms.Panel()
        Me.PrintButton = New System.Windows.Forms.PictureBox()
        Me.EmailPanel = New System.Windows.Forms.Panel()
        Me.EmailButton = New System.Windows.Forms.PictureBox()
        Me.PdfPanel = New System.Windows.Forms.Panel()
        Me.PdfButton = New System.Windows.Forms.PictureBox()
        Me.ExcelPanel = New System.Windows.Forms.Panel()
        Me.ExcelButton = New System.Windows.Forms.PictureBox()
        Me.TopAccentBar = New System.Windows.Forms.Panel()
        Me.TodayLabel = New System.Windows.Forms.Label()
        Me.YesterdayLabel = New System.Windows.Forms.Label()
        Me.Last7DaysLabel = New System.Windows.Forms.Label()
        Me.TypeComboBox = New System.Windows.Forms.ComboBox()
        Me.Last30DaysLabel = New System.Windows.Forms.Label()
        Me.CategoryTabPanel = New System.Windows.Forms.Panel()
        Me.CategoryTabLabel = New System.Windows.Forms.Label()
        Me.SearchKeywordLabel = New System.Windows.Forms.Label()
        Me.TaxLabel = New System.Windows.Forms.Label()
        Me.AmountLabel = New System.Windows.Forms.Label()
        Me.MonthTabPanel = New System.Windows.Forms.Panel()
        Me.MonthTabLabel = New System.Windows.Forms.Label()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.KeywordTextBox = New System.Windows.Forms.TextBox()
        Me.TypeLabel = New System.Windows.Forms.Label()
        Me.FromLabel = New System.Windows.Forms.Label()
        Me.FromDatePicker = New System.Windows.Forms.DateTimePicker()
        Me.UptoLabel = New System.Windows.Forms.Label()
        Me.UptoDatePicker = New System.Windows.Forms.DateTimePicker()
        Me.TypeChart = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.ResultsGrid = New System.Windows.Forms.DataGridView()
        Me.ResultsGroupBox = New System.Windows.Forms.GroupBox()
        Me.LoadingImage = New System.Windows.Forms.PictureBox()
        Me.NoRecordsImage = New System.Windows.Forms.PictureBox()
        Me.SearchWorker = New System.ComponentModel.BackgroundWorker()
        Me.TotalPanel = New System.Windows.Forms.Panel()
        Me.TotalLabel = New System.Windows.Forms.Label()
        Me.TopBar = New System.Windows.Forms.Panel()
        Me.ResetButton = New System.Windows.Forms.Button()
        Me.SearchButton = New System.Windows.Forms.Button()
        Me.SerialNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TypeColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DateColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BillNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SupplierColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TotalAmountColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RemarksColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ExportButtonsPanel.SuspendLayout()
        Me.ExportButtonsLayout.SuspendLayout()
        Me.PrintPanel.SuspendLayout()
        CType(Me.PrintButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.EmailPanel.SuspendLayout()
        CType(Me.EmailButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PdfPanel.SuspendLayout()
        CType(Me.PdfButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ExcelPanel.SuspendLayout()
        CType(Me.ExcelButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CategoryTabPanel.SuspendLayout()
        Me.MonthTabPanel.SuspendLayout()
        CType(Me.TypeChart, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ResultsGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ResultsGroupBox.SuspendLayout()
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TotalPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'ExportButtonsPanel
        '
        Me.ExportButtonsPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.ExportButtonsPanel.Controls.Add(Me.ExportButtonsLayout)
        Me.ExportButtonsPanel.Location = New System.Drawing.Point(916, 645)
        Me.ExportButtonsPanel.Name = "Panel2"
        Me.ExportButtonsPanel.Size = New System.Drawing.Size(268, 31)
        Me.ExportButtonsPanel.TabIndex = 306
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
        Me.PdfPanel.Controls.Add(Me.PdfButton)
        Me.PdfPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PdfPanel.Location = New System.Drawing.Point(70, 3)
        Me.PdfPanel.Name = "Panel7"
        Me.PdfPanel.Size = New System.Drawing.Size(61, 25)
        Me.PdfPanel.TabIndex = 1
        '
        'PdfButton
        '
        Me.PdfButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PdfButton.Image = ImageResources.IconPdfWhite24
        Me.PdfButton.Location = New System.Drawing.Point(17, 1)
        Me.PdfButton.Name = "btnexportpdf"
        Me.PdfButton.Size = New System.Drawing.Size(24, 24)
        Me.PdfButton.TabIndex = 196
        Me.PdfButton.TabStop = False
        '
        'ExcelPanel
        '
        Me.ExcelPanel.Controls.Add(Me.ExcelButton)
        Me.ExcelPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ExcelPanel.Location = New System.Drawing.Point(3, 3)
        Me.ExcelPanel.Name = "Panel6"
        Me.ExcelPanel.Size = New System.Drawing.Size(61, 25)
        Me.ExcelPanel.TabIndex = 0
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
        'TopAccentBar
        '
        Me.TopAccentBar.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.TopAccentBar.Location = New System.Drawing.Point(-7, 676)
        Me.TopAccentBar.Name = "Panel1"
        Me.TopAccentBar.Size = New System.Drawing.Size(1200, 5)
        Me.TopAccentBar.TabIndex = 305
        '
        'TodayLabel
        '
        Me.TodayLabel.BackColor = System.Drawing.Color.LightGray
        Me.TodayLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TodayLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TodayLabel.Location = New System.Drawing.Point(14, 79)
        Me.TodayLabel.Name = "btntoday"
        Me.TodayLabel.Size = New System.Drawing.Size(66, 20)
        Me.TodayLabel.TabIndex = 303
        Me.TodayLabel.Text = "Today"
        Me.TodayLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'YesterdayLabel
        '
        Me.YesterdayLabel.BackColor = System.Drawing.Color.LightGray
        Me.YesterdayLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.YesterdayLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.YesterdayLabel.Location = New System.Drawing.Point(86, 79)
        Me.YesterdayLabel.Name = "btnyesterday"
        Me.YesterdayLabel.Size = New System.Drawing.Size(66, 20)
        Me.YesterdayLabel.TabIndex = 302
        Me.YesterdayLabel.Text = "Yesterday"
        Me.YesterdayLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Last7DaysLabel
        '
        Me.Last7DaysLabel.BackColor = System.Drawing.Color.LightGray
        Me.Last7DaysLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Last7DaysLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Last7DaysLabel.Location = New System.Drawing.Point(158, 79)
        Me.Last7DaysLabel.Name = "btn7days"
        Me.Last7DaysLabel.Size = New System.Drawing.Size(66, 20)
        Me.Last7DaysLabel.TabIndex = 301
        Me.Last7DaysLabel.Text = "7 day(s)"
        Me.Last7DaysLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TypeComboBox
        '
        Me.TypeComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.TypeComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.TypeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TypeComboBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TypeComboBox.FormattingEnabled = True
        Me.TypeComboBox.Items.AddRange(New Object() {"All", "Non GST", "GST", "Bill of Supply"})
        Me.TypeComboBox.Location = New System.Drawing.Point(457, 30)
        Me.TypeComboBox.MaxLength = 50
        Me.TypeComboBox.Name = "cmbtype"
        Me.TypeComboBox.Size = New System.Drawing.Size(200, 23)
        Me.TypeComboBox.TabIndex = 291
        '
        'Last30DaysLabel
        '
        Me.Last30DaysLabel.BackColor = System.Drawing.Color.LightGray
        Me.Last30DaysLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Last30DaysLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Last30DaysLabel.Location = New System.Drawing.Point(230, 79)
        Me.Last30DaysLabel.Name = "btn30days"
        Me.Last30DaysLabel.Size = New System.Drawing.Size(66, 20)
        Me.Last30DaysLabel.TabIndex = 304
        Me.Last30DaysLabel.Text = "30 day(s)"
        Me.Last30DaysLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CategoryTabPanel
        '
        Me.CategoryTabPanel.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CategoryTabPanel.Controls.Add(Me.CategoryTabLabel)
        Me.CategoryTabPanel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CategoryTabPanel.Location = New System.Drawing.Point(916, 127)
        Me.CategoryTabPanel.Name = "btntop1"
        Me.CategoryTabPanel.Size = New System.Drawing.Size(128, 30)
        Me.CategoryTabPanel.TabIndex = 311
        '
        'CategoryTabLabel
        '
        Me.CategoryTabLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.CategoryTabLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CategoryTabLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.CategoryTabLabel.ForeColor = System.Drawing.Color.White
        Me.CategoryTabLabel.Location = New System.Drawing.Point(0, 0)
        Me.CategoryTabLabel.Name = "btntop"
        Me.CategoryTabLabel.Size = New System.Drawing.Size(128, 30)
        Me.CategoryTabLabel.TabIndex = 150
        Me.CategoryTabLabel.Text = "CATEGORYWISE"
        Me.CategoryTabLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SearchKeywordLabel
        '
        Me.SearchKeywordLabel.AutoSize = True
        Me.SearchKeywordLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.SearchKeywordLabel.Location = New System.Drawing.Point(675, 12)
        Me.SearchKeywordLabel.Name = "Label3"
        Me.SearchKeywordLabel.Size = New System.Drawing.Size(90, 15)
        Me.SearchKeywordLabel.TabIndex = 310
        Me.SearchKeywordLabel.Text = "Search keyword"
        '
        'TaxLabel
        '
        Me.TaxLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TaxLabel.ForeColor = System.Drawing.Color.DimGray
        Me.TaxLabel.Location = New System.Drawing.Point(921, 57)
        Me.TaxLabel.Name = "lblpaid2"
        Me.TaxLabel.Size = New System.Drawing.Size(261, 18)
        Me.TaxLabel.TabIndex = 309
        Me.TaxLabel.Text = "---"
        Me.TaxLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'AmountLabel
        '
        Me.AmountLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.AmountLabel.ForeColor = System.Drawing.Color.DimGray
        Me.AmountLabel.Location = New System.Drawing.Point(921, 38)
        Me.AmountLabel.Name = "lblpaid1"
        Me.AmountLabel.Size = New System.Drawing.Size(261, 19)
        Me.AmountLabel.TabIndex = 308
        Me.AmountLabel.Text = "---"
        Me.AmountLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'MonthTabPanel
        '
        Me.MonthTabPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.MonthTabPanel.Controls.Add(Me.MonthTabLabel)
        Me.MonthTabPanel.Location = New System.Drawing.Point(1044, 127)
        Me.MonthTabPanel.Name = "Panel10"
        Me.MonthTabPanel.Size = New System.Drawing.Size(127, 30)
        Me.MonthTabPanel.TabIndex = 312
        '
        'MonthTabLabel
        '
        Me.MonthTabLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.MonthTabLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.MonthTabLabel.Location = New System.Drawing.Point(0, 0)
        Me.MonthTabLabel.Name = "btnmonth"
        Me.MonthTabLabel.Size = New System.Drawing.Size(127, 30)
        Me.MonthTabLabel.TabIndex = 150
        Me.MonthTabLabel.Text = "MONTHWISE"
        Me.MonthTabLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'KeywordTextBox
        '
        Me.KeywordTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.KeywordTextBox.BackColor = System.Drawing.SystemColors.Window
        Me.KeywordTextBox.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeywordTextBox.Location = New System.Drawing.Point(678, 30)
        Me.KeywordTextBox.MaxLength = 30
        Me.KeywordTextBox.Name = "txtkeyword"
        Me.KeywordTextBox.Size = New System.Drawing.Size(200, 23)
        Me.KeywordTextBox.TabIndex = 292
        Me.ToolTip.SetToolTip(Me.KeywordTextBox, "Search in Supplier Name, Purchase Bill No. and Item Name")
        '
        'TypeLabel
        '
        Me.TypeLabel.AutoSize = True
        Me.TypeLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TypeLabel.Location = New System.Drawing.Point(454, 12)
        Me.TypeLabel.Name = "Label10"
        Me.TypeLabel.Size = New System.Drawing.Size(31, 15)
        Me.TypeLabel.TabIndex = 300
        Me.TypeLabel.Text = "Type"
        '
        'FromLabel
        '
        Me.FromLabel.AutoSize = True
        Me.FromLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FromLabel.Location = New System.Drawing.Point(12, 12)
        Me.FromLabel.Name = "Label1"
        Me.FromLabel.Size = New System.Drawing.Size(35, 15)
        Me.FromLabel.TabIndex = 296
        Me.FromLabel.Text = "From"
        '
        'FromDatePicker
        '
        Me.FromDatePicker.CustomFormat = "dd-MMMM-yyyy"
        Me.FromDatePicker.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.FromDatePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.FromDatePicker.Location = New System.Drawing.Point(15, 30)
        Me.FromDatePicker.Name = "dtpfrom"
        Me.FromDatePicker.Size = New System.Drawing.Size(200, 23)
        Me.FromDatePicker.TabIndex = 289
        '
        'UptoLabel
        '
        Me.UptoLabel.AutoSize = True
        Me.UptoLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UptoLabel.Location = New System.Drawing.Point(233, 12)
        Me.UptoLabel.Name = "Label24"
        Me.UptoLabel.Size = New System.Drawing.Size(33, 15)
        Me.UptoLabel.TabIndex = 295
        Me.UptoLabel.Text = "Upto"
        '
        'UptoDatePicker
        '
        Me.UptoDatePicker.CustomFormat = "dd-MMMM-yyyy"
        Me.UptoDatePicker.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UptoDatePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.UptoDatePicker.Location = New System.Drawing.Point(236, 30)
        Me.UptoDatePicker.Name = "dtpupto"
        Me.UptoDatePicker.Size = New System.Drawing.Size(200, 23)
        Me.UptoDatePicker.TabIndex = 290
        '
        'TypeChart
        '
        Me.TypeChart.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TypeChart.BorderlineWidth = 0
        ChartArea1.BackColor = System.Drawing.Color.WhiteSmoke
        ChartArea1.Name = "ChartArea1"
        Me.TypeChart.ChartAreas.Add(ChartArea1)
        Me.TypeChart.Location = New System.Drawing.Point(909, 144)
        Me.TypeChart.Name = "Chart1"
        Series1.BorderDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.NotSet
        Series1.ChartArea = "ChartArea1"
        Series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Bar
        Series1.Name = "Series1"
        Me.TypeChart.Series.Add(Series1)
        Me.TypeChart.Size = New System.Drawing.Size(281, 362)
        Me.TypeChart.TabIndex = 307
        Me.TypeChart.Text = "ChartClients"
        '
        'ResultsGrid
        '
        Me.ResultsGrid.AllowUserToAddRows = False
        Me.ResultsGrid.AllowUserToDeleteRows = False
        Me.ResultsGrid.AllowUserToResizeColumns = False
        Me.ResultsGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.ResultsGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle4
        Me.ResultsGrid.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ResultsGrid.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.ResultsGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ResultsGrid.CausesValidation = False
        Me.ResultsGrid.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        Me.ResultsGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle1.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ResultsGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.ResultsGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ResultsGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SerialNoColumn, Me.TypeColumn, Me.DateColumn, Me.BillNoColumn, Me.SupplierColumn, Me.TotalAmountColumn, Me.RemarksColumn})
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ResultsGrid.DefaultCellStyle = DataGridViewCellStyle8
        Me.ResultsGrid.EnableHeadersVisualStyles = False
        Me.ResultsGrid.Location = New System.Drawing.Point(6, 22)
        Me.ResultsGrid.Name = "DataGridView1"
        Me.ResultsGrid.ReadOnly = True
        Me.ResultsGrid.RowHeadersVisible = False
        Me.ResultsGrid.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.ResultsGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.ResultsGrid.ShowCellErrors = False
        Me.ResultsGrid.ShowCellToolTips = False
        Me.ResultsGrid.ShowEditingIcon = False
        Me.ResultsGrid.ShowRowErrors = False
        Me.ResultsGrid.Size = New System.Drawing.Size(879, 522)
        Me.ResultsGrid.TabIndex = 162
        Me.ResultsGrid.TabStop = False
        '
        'ResultsGroupBox
        '
        Me.ResultsGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ResultsGroupBox.Controls.Add(Me.LoadingImage)
        Me.ResultsGroupBox.Controls.Add(Me.NoRecordsImage)
        Me.ResultsGroupBox.Controls.Add(Me.ResultsGrid)
        Me.ResultsGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ResultsGroupBox.Location = New System.Drawing.Point(12, 119)
        Me.ResultsGroupBox.Name = "GroupBoxData"
        Me.ResultsGroupBox.Size = New System.Drawing.Size(891, 550)
        Me.ResultsGroupBox.TabIndex = 297
        Me.ResultsGroupBox.TabStop = False
        Me.ResultsGroupBox.Text = "Search Result(s)"
        '
        'LoadingImage
        '
        Me.LoadingImage.Image = ImageResources.IconLoading
        Me.LoadingImage.Location = New System.Drawing.Point(420, 250)
        Me.LoadingImage.Name = "ImageLoading"
        Me.LoadingImage.Size = New System.Drawing.Size(50, 50)
        Me.LoadingImage.TabIndex = 176
        Me.LoadingImage.TabStop = False
        Me.LoadingImage.Visible = False
        '
        'NoRecordsImage
        '
        Me.NoRecordsImage.Image = ImageResources.IconNoResult
        Me.NoRecordsImage.Location = New System.Drawing.Point(357, 220)
        Me.NoRecordsImage.Name = "ImageNoRecords"
        Me.NoRecordsImage.Size = New System.Drawing.Size(176, 110)
        Me.NoRecordsImage.TabIndex = 175
        Me.NoRecordsImage.TabStop = False
        '
        'SearchWorker
        '
        Me.SearchWorker.WorkerSupportsCancellation = True
        '
        'TotalPanel
        '
        Me.TotalPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.TotalPanel.Controls.Add(Me.TotalLabel)
        Me.TotalPanel.Location = New System.Drawing.Point(916, 5)
        Me.TotalPanel.Name = "Panel5"
        Me.TotalPanel.Size = New System.Drawing.Size(268, 31)
        Me.TotalPanel.TabIndex = 299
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
        Me.TotalLabel.Text = "0.00"
        Me.TotalLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TopBar
        '
        Me.TopBar.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.TopBar.Location = New System.Drawing.Point(-12, 0)
        Me.TopBar.Name = "Panel4"
        Me.TopBar.Size = New System.Drawing.Size(1200, 5)
        Me.TopBar.TabIndex = 298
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
        Me.ResetButton.Location = New System.Drawing.Point(798, 71)
        Me.ResetButton.Name = "btnreset"
        Me.ResetButton.Size = New System.Drawing.Size(80, 35)
        Me.ResetButton.TabIndex = 294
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
        Me.SearchButton.Location = New System.Drawing.Point(698, 71)
        Me.SearchButton.Name = "btnsearch"
        Me.SearchButton.Size = New System.Drawing.Size(80, 35)
        Me.SearchButton.TabIndex = 293
        Me.SearchButton.Text = "Search"
        Me.SearchButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SearchButton.UseVisualStyleBackColor = False
        '
        'SerialNoColumn
        '
        Me.SerialNoColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.SerialNoColumn.DefaultCellStyle = DataGridViewCellStyle5
        Me.SerialNoColumn.FillWeight = 50.0!
        Me.SerialNoColumn.HeaderText = "S. No."
        Me.SerialNoColumn.Name = "SerialNo"
        Me.SerialNoColumn.ReadOnly = True
        Me.SerialNoColumn.Width = 65
        '
        'TypeColumn
        '
        Me.TypeColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.TypeColumn.DataPropertyName = "ExpenseType"
        Me.TypeColumn.HeaderText = "Type"
        Me.TypeColumn.Name = "Type"
        Me.TypeColumn.ReadOnly = True
        Me.TypeColumn.Width = 125
        '
        'DateColumn
        '
        Me.DateColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DateColumn.DataPropertyName = "PurchaseDate1"
        DataGridViewCellStyle2.Format = "dd-MMM-yyyy"
        Me.DateColumn.DefaultCellStyle = DataGridViewCellStyle2
        Me.DateColumn.HeaderText = "Date"
        Me.DateColumn.Name = "PurchaseDate"
        Me.DateColumn.ReadOnly = True
        Me.DateColumn.Width = 105
        '
        'BillNoColumn
        '
        Me.BillNoColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.BillNoColumn.DataPropertyName = "PurchaseBillNo"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.BillNoColumn.DefaultCellStyle = DataGridViewCellStyle6
        Me.BillNoColumn.HeaderText = "Bill No."
        Me.BillNoColumn.Name = "PBillNo"
        Me.BillNoColumn.ReadOnly = True
        Me.BillNoColumn.Width = 105
        '
        'SupplierColumn
        '
        Me.SupplierColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SupplierColumn.DataPropertyName = "SupplierName"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.SupplierColumn.DefaultCellStyle = DataGridViewCellStyle3
        Me.SupplierColumn.HeaderText = "Supplier"
        Me.SupplierColumn.Name = "Supplier"
        Me.SupplierColumn.ReadOnly = True
        Me.SupplierColumn.Width = 300
        '
        'TotalAmountColumn
        '
        Me.TotalAmountColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.TotalAmountColumn.DataPropertyName = "TotalAmount"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "C2"
        Me.TotalAmountColumn.DefaultCellStyle = DataGridViewCellStyle7
        Me.TotalAmountColumn.HeaderText = "Total Amt"
        Me.TotalAmountColumn.Name = "TotalAmt"
        Me.TotalAmountColumn.ReadOnly = True
        '
        'RemarksColumn
        '
        Me.RemarksColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.RemarksColumn.DataPropertyName = "Remarks"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.RemarksColumn.DefaultCellStyle = DataGridViewCellStyle9
        Me.RemarksColumn.HeaderText = "Remarks"
        Me.RemarksColumn.Name = "Remarks"
        Me.RemarksColumn.ReadOnly = True
        Me.RemarksColumn.Width = 200
        '
        'IndirectExpensesReportForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1184, 681)
        Me.Controls.Add(Me.ExportButtonsPanel)
        Me.Controls.Add(Me.TopAccentBar)
        Me.Controls.Add(Me.TodayLabel)
        Me.Controls.Add(Me.YesterdayLabel)
        Me.Controls.Add(Me.Last7DaysLabel)
        Me.Controls.Add(Me.TypeComboBox)
        Me.Controls.Add(Me.Last30DaysLabel)
        Me.Controls.Add(Me.CategoryTabPanel)
        Me.Controls.Add(Me.SearchKeywordLabel)
        Me.Controls.Add(Me.TaxLabel)
        Me.Controls.Add(Me.AmountLabel)
        Me.Controls.Add(Me.MonthTabPanel)
        Me.Controls.Add(Me.TypeLabel)
        Me.Controls.Add(Me.ResetButton)
        Me.Controls.Add(Me.SearchButton)
        Me.Controls.Add(Me.KeywordTextBox)
        Me.Controls.Add(Me.FromLabel)
        Me.Controls.Add(Me.FromDatePicker)
        Me.Controls.Add(Me.UptoLabel)
        Me.Controls.Add(Me.UptoDatePicker)
        Me.Controls.Add(Me.TypeChart)
        Me.Controls.Add(Me.ResultsGroupBox)
        Me.Controls.Add(Me.TotalPanel)
        Me.Controls.Add(Me.TopBar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmreportindirectexpenses"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Indirect Expenses - Report"
        Me.ExportButtonsPanel.ResumeLayout(False)
        Me.ExportButtonsLayout.ResumeLayout(False)
        Me.PrintPanel.ResumeLayout(False)
        CType(Me.PrintButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.EmailPanel.ResumeLayout(False)
        CType(Me.EmailButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PdfPanel.ResumeLayout(False)
        CType(Me.PdfButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ExcelPanel.ResumeLayout(False)
        CType(Me.ExcelButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CategoryTabPanel.ResumeLayout(False)
        Me.MonthTabPanel.ResumeLayout(False)
        CType(Me.TypeChart, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ResultsGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResultsGroupBox.ResumeLayout(False)
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TotalPanel.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ExportButtonsPanel As System.Windows.Forms.Panel
    Friend WithEvents ExportButtonsLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents PrintPanel As System.Windows.Forms.Panel
    Friend WithEvents PrintButton As System.Windows.Forms.PictureBox
    Friend WithEvents EmailPanel As System.Windows.Forms.Panel
    Friend WithEvents EmailButton As System.Windows.Forms.PictureBox
    Friend WithEvents PdfPanel As System.Windows.Forms.Panel
    Friend WithEvents PdfButton As System.Windows.Forms.PictureBox
    Friend WithEvents ExcelPanel As System.Windows.Forms.Panel
    Friend WithEvents ExcelButton As System.Windows.Forms.PictureBox
    Friend WithEvents TopAccentBar As System.Windows.Forms.Panel
    Friend WithEvents TodayLabel As System.Windows.Forms.Label
    Friend WithEvents YesterdayLabel As System.Windows.Forms.Label
    Friend WithEvents Last7DaysLabel As System.Windows.Forms.Label
    Friend WithEvents TypeComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Last30DaysLabel As System.Windows.Forms.Label
    Friend WithEvents CategoryTabPanel As System.Windows.Forms.Panel
    Friend WithEvents CategoryTabLabel As System.Windows.Forms.Label
    Friend WithEvents SearchKeywordLabel As System.Windows.Forms.Label
    Friend WithEvents TaxLabel As System.Windows.Forms.Label
    Friend WithEvents AmountLabel As System.Windows.Forms.Label
    Friend WithEvents MonthTabPanel As System.Windows.Forms.Panel
    Friend WithEvents MonthTabLabel As System.Windows.Forms.Label
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents KeywordTextBox As System.Windows.Forms.TextBox
    Friend WithEvents TypeLabel As System.Windows.Forms.Label
    Friend WithEvents ResetButton As System.Windows.Forms.Button
    Friend WithEvents SearchButton As System.Windows.Forms.Button
    Friend WithEvents FromLabel As System.Windows.Forms.Label
    Friend WithEvents FromDatePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents UptoLabel As System.Windows.Forms.Label
    Friend WithEvents UptoDatePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents TypeChart As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents ResultsGrid As System.Windows.Forms.DataGridView
    Friend WithEvents ResultsGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents LoadingImage As System.Windows.Forms.PictureBox
    Friend WithEvents NoRecordsImage As System.Windows.Forms.PictureBox
    Friend WithEvents SearchWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents TotalPanel As System.Windows.Forms.Panel
    Friend WithEvents TotalLabel As System.Windows.Forms.Label
    Friend WithEvents TopBar As System.Windows.Forms.Panel
    Friend WithEvents SerialNoColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TypeColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DateColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BillNoColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SupplierColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TotalAmountColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RemarksColumn As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
