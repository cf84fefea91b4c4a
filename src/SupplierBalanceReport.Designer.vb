<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SupplierBalanceReport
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
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SupplierBalanceReport))
        Me.SupplierBalancesBox = New System.Windows.Forms.GroupBox()
        Me.LoadingImage = New System.Windows.Forms.PictureBox()
        Me.NoRecordsImage = New System.Windows.Forms.PictureBox()
        Me.SupplierGrid = New System.Windows.Forms.DataGridView()
        Me.SupplierNameColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AddressColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CityColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ContactNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BalanceColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LoadWorker = New System.ComponentModel.BackgroundWorker()
        Me.TopAccentPanel = New System.Windows.Forms.Panel()
        Me.TotalPanel = New System.Windows.Forms.Panel()
        Me.TotalLabel = New System.Windows.Forms.Label()
        Me.SearchButton = New System.Windows.Forms.Button()
        Me.SearchTextBox = New System.Windows.Forms.TextBox()
        Me.SearchHintLabel = New System.Windows.Forms.Label()
        Me.BottomAccentPanel = New System.Windows.Forms.Panel()
        Me.PayablesHeaderPanel = New System.Windows.Forms.Panel()
        Me.PayablesTitleLabel = New System.Windows.Forms.Label()
        Me.PayablesChart = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.ToolbarPanel = New System.Windows.Forms.Panel()
        Me.ToolbarLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.PrintPanel = New System.Windows.Forms.Panel()
        Me.PrintButton = New System.Windows.Forms.PictureBox()
        Me.EmailPanel = New System.Windows.Forms.Panel()
        Me.EmailButton = New System.Windows.Forms.PictureBox()
        Me.PdfPanel = New System.Windows.Forms.Panel()
        Me.PdfButton = New System.Windows.Forms.PictureBox()
        Me.ExcelPanel = New System.Windows.Forms.Panel()
        Me.ExcelButton = New System.Windows.Forms.PictureBox()
        Me.QuickInfoLabel2 = New System.Windows.Forms.Label()
        Me.QuickInfoLabel1 = New System.Windows.Forms.Label()
        Me.QuickInfoTitleLabel = New System.Windows.Forms.Label()
        Me.QuickInfoIcon = New System.Windows.Forms.PictureBox()
        Me.HelpTooltips = New System.Windows.Forms.ToolTip(Me.components)
        Me.SupplierBalancesBox.SuspendLayout()
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SupplierGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TotalPanel.SuspendLayout()
        Me.PayablesHeaderPanel.SuspendLayout()
        CType(Me.PayablesChart, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolbarPanel.SuspendLayout()
        Me.ToolbarLayout.SuspendLayout()
        Me.PrintPanel.SuspendLayout()
        CType(Me.PrintButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.EmailPanel.SuspendLayout()
        CType(Me.EmailButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PdfPanel.SuspendLayout()
        CType(Me.PdfButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ExcelPanel.SuspendLayout()
        CType(Me.ExcelButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.QuickInfoIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SupplierBalancesBox
        '
        Me.SupplierBalancesBox.Controls.Add(Me.LoadingImage)
        Me.SupplierBalancesBox.Controls.Add(Me.NoRecordsImage)
        Me.SupplierBalancesBox.Controls.Add(Me.SupplierGrid)
        Me.SupplierBalancesBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.SupplierBalancesBox.Location = New System.Drawing.Point(12, 102)
        Me.SupplierBalancesBox.Name = "GroupBox4"
        Me.SupplierBalancesBox.Size = New System.Drawing.Size(891, 513)
        Me.SupplierBalancesBox.TabIndex = 135
        Me.SupplierBalancesBox.TabStop = False
        Me.SupplierBalancesBox.Text = "Account balances of supplier(s)"
        '
        'LoadingImage
        '
        Me.LoadingImage.Image = ImageResources.IconLoading
        Me.LoadingImage.Location = New System.Drawing.Point(420, 231)
        Me.LoadingImage.Name = "ImageLoading"
        Me.LoadingImage.Size = New System.Drawing.Size(50, 50)
        Me.LoadingImage.TabIndex = 162
        Me.LoadingImage.TabStop = False
        Me.LoadingImage.Visible = False
        '
        'NoRecordsImage
        '
        Me.NoRecordsImage.Image = ImageResources.IconNoResult
        Me.NoRecordsImage.Location = New System.Drawing.Point(357, 201)
        Me.NoRecordsImage.Name = "ImageNoRecords"
        Me.NoRecordsImage.Size = New System.Drawing.Size(176, 110)
        Me.NoRecordsImage.TabIndex = 161
        Me.NoRecordsImage.TabStop = False
        '
        'SupplierGrid
        '
        Me.SupplierGrid.AllowUserToAddRows = False
        Me.SupplierGrid.AllowUserToDeleteRows = False
        Me.SupplierGrid.AllowUserToResizeColumns = False
        Me.SupplierGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.SupplierGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.SupplierGrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.SupplierGrid.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.SupplierGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.SupplierGrid.CausesValidation = False
        Me.SupplierGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.SupplierGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.SupplierGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.SupplierGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SupplierNameColumn, Me.AddressColumn, Me.CityColumn, Me.ContactNoColumn, Me.BalanceColumn})
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.SupplierGrid.DefaultCellStyle = DataGridViewCellStyle8
        Me.SupplierGrid.EnableHeadersVisualStyles = False
        Me.SupplierGrid.Location = New System.Drawing.Point(6, 22)
        Me.SupplierGrid.Name = "DataGridView1"
        Me.SupplierGrid.ReadOnly = True
        Me.SupplierGrid.RowHeadersVisible = False
        Me.SupplierGrid.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.SupplierGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.SupplierGrid.ShowCellErrors = False
        Me.SupplierGrid.ShowCellToolTips = False
        Me.SupplierGrid.ShowEditingIcon = False
        Me.SupplierGrid.ShowRowErrors = False
        Me.SupplierGrid.Size = New System.Drawing.Size(879, 485)
        Me.SupplierGrid.TabIndex = 160
        Me.SupplierGrid.TabStop = False
        '
        'SupplierNameColumn
        '
        Me.SupplierNameColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SupplierNameColumn.DataPropertyName = "CompanyName"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.SupplierNameColumn.DefaultCellStyle = DataGridViewCellStyle3
        Me.SupplierNameColumn.HeaderText = "Supplier Name"
        Me.SupplierNameColumn.Name = "SupplierName"
        Me.SupplierNameColumn.ReadOnly = True
        Me.SupplierNameColumn.Width = 218
        '
        'AddressColumn
        '
        Me.AddressColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.AddressColumn.DataPropertyName = "Address"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.AddressColumn.DefaultCellStyle = DataGridViewCellStyle4
        Me.AddressColumn.HeaderText = "Address"
        Me.AddressColumn.Name = "Address"
        Me.AddressColumn.ReadOnly = True
        Me.AddressColumn.Width = 250
        '
        'CityColumn
        '
        Me.CityColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.CityColumn.DataPropertyName = "City"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.CityColumn.DefaultCellStyle = DataGridViewCellStyle5
        Me.CityColumn.HeaderText = "City"
        Me.CityColumn.Name = "City"
        Me.CityColumn.ReadOnly = True
        Me.CityColumn.Width = 155
        '
        'ContactNoColumn
        '
        Me.ContactNoColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ContactNoColumn.DataPropertyName = "ContactNo"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.ContactNoColumn.DefaultCellStyle = DataGridViewCellStyle6
        Me.ContactNoColumn.HeaderText = "Contact No"
        Me.ContactNoColumn.Name = "ContactNo"
        Me.ContactNoColumn.ReadOnly = True
        '
        'BalanceColumn
        '
        Me.BalanceColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.BalanceColumn.DataPropertyName = "Balance"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "c"
        DataGridViewCellStyle7.Padding = New System.Windows.Forms.Padding(0, 0, 15, 0)
        Me.BalanceColumn.DefaultCellStyle = DataGridViewCellStyle7
        Me.BalanceColumn.HeaderText = "A/c Balance"
        Me.BalanceColumn.Name = "DataGridViewTextBoxColumn10"
        Me.BalanceColumn.ReadOnly = True
        Me.BalanceColumn.Width = 155
        '
        'LoadWorker
        '
        Me.LoadWorker.WorkerSupportsCancellation = True
        '
        'TopAccentPanel
        '
        Me.TopAccentPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.TopAccentPanel.Location = New System.Drawing.Point(-8, 0)
        Me.TopAccentPanel.Name = "Panel2"
        Me.TopAccentPanel.Size = New System.Drawing.Size(1200, 5)
        Me.TopAccentPanel.TabIndex = 271
        '
        'TotalPanel
        '
        Me.TotalPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.TotalPanel.Controls.Add(Me.TotalLabel)
        Me.TotalPanel.Location = New System.Drawing.Point(916, 5)
        Me.TotalPanel.Name = "Panel4"
        Me.TotalPanel.Size = New System.Drawing.Size(268, 31)
        Me.TotalPanel.TabIndex = 273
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
        Me.SearchButton.Location = New System.Drawing.Point(783, 38)
        Me.SearchButton.Name = "btnsearch"
        Me.SearchButton.Size = New System.Drawing.Size(80, 34)
        Me.SearchButton.TabIndex = 285
        Me.SearchButton.Text = "Search"
        Me.SearchButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SearchButton.UseVisualStyleBackColor = False
        '
        'SearchTextBox
        '
        Me.SearchTextBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.SearchTextBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.SearchTextBox.Font = New System.Drawing.Font("Segoe UI", 15.0!)
        Me.SearchTextBox.Location = New System.Drawing.Point(47, 38)
        Me.SearchTextBox.MaxLength = 32767
        Me.SearchTextBox.Name = "txtname"
        Me.SearchTextBox.Size = New System.Drawing.Size(730, 34)
        Me.SearchTextBox.TabIndex = 283
        '
        'SearchHintLabel
        '
        Me.SearchHintLabel.AutoSize = True
        Me.SearchHintLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.SearchHintLabel.Location = New System.Drawing.Point(44, 20)
        Me.SearchHintLabel.Name = "Label4"
        Me.SearchHintLabel.Size = New System.Drawing.Size(298, 15)
        Me.SearchHintLabel.TabIndex = 284
        Me.SearchHintLabel.Text = "Search by supplier name or  contact number or address"
        '
        'BottomAccentPanel
        '
        Me.BottomAccentPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.BottomAccentPanel.Location = New System.Drawing.Point(-6, 626)
        Me.BottomAccentPanel.Name = "Panel3"
        Me.BottomAccentPanel.Size = New System.Drawing.Size(1200, 5)
        Me.BottomAccentPanel.TabIndex = 286
        '
        'PayablesHeaderPanel
        '
        Me.PayablesHeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.PayablesHeaderPanel.Controls.Add(Me.PayablesTitleLabel)
        Me.PayablesHeaderPanel.Location = New System.Drawing.Point(916, 110)
        Me.PayablesHeaderPanel.Name = "Panel10"
        Me.PayablesHeaderPanel.Size = New System.Drawing.Size(268, 30)
        Me.PayablesHeaderPanel.TabIndex = 287
        '
        'PayablesTitleLabel
        '
        Me.PayablesTitleLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PayablesTitleLabel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PayablesTitleLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.PayablesTitleLabel.Location = New System.Drawing.Point(0, 0)
        Me.PayablesTitleLabel.Name = "btnmonth"
        Me.PayablesTitleLabel.Size = New System.Drawing.Size(268, 30)
        Me.PayablesTitleLabel.TabIndex = 150
        Me.PayablesTitleLabel.Text = "TOP 10 PAYABLES"
        Me.PayablesTitleLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PayablesChart
        '
        Me.PayablesChart.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PayablesChart.BorderlineWidth = 0
        ChartArea1.BackColor = System.Drawing.Color.WhiteSmoke
        ChartArea1.Name = "ChartArea1"
        Me.PayablesChart.ChartAreas.Add(ChartArea1)
        Me.PayablesChart.Location = New System.Drawing.Point(909, 129)
        Me.PayablesChart.Name = "ChartClients"
        Series1.BorderDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.NotSet
        Series1.ChartArea = "ChartArea1"
        Series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Bar
        Series1.Name = "Series1"
        Me.PayablesChart.Series.Add(Series1)
        Me.PayablesChart.Size = New System.Drawing.Size(281, 328)
        Me.PayablesChart.TabIndex = 288
        Me.PayablesChart.Text = "ChartClients"
        '
        'ToolbarPanel
        '
        Me.ToolbarPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.ToolbarPanel.Controls.Add(Me.ToolbarLayout)
        Me.ToolbarPanel.Location = New System.Drawing.Point(916, 595)
        Me.ToolbarPanel.Name = "Panel5"
        Me.ToolbarPanel.Size = New System.Drawing.Size(268, 31)
        Me.ToolbarPanel.TabIndex = 289
        '
        'ToolbarLayout
        '
        Me.ToolbarLayout.ColumnCount = 4
        Me.ToolbarLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.ToolbarLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.ToolbarLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.ToolbarLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.ToolbarLayout.Controls.Add(Me.PrintPanel, 3, 0)
        Me.ToolbarLayout.Controls.Add(Me.EmailPanel, 2, 0)
        Me.ToolbarLayout.Controls.Add(Me.PdfPanel, 1, 0)
        Me.ToolbarLayout.Controls.Add(Me.ExcelPanel, 0, 0)
        Me.ToolbarLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolbarLayout.Location = New System.Drawing.Point(0, 0)
        Me.ToolbarLayout.Name = "TableLayoutPanel1"
        Me.ToolbarLayout.RowCount = 1
        Me.ToolbarLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.ToolbarLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 31.0!))
        Me.ToolbarLayout.Size = New System.Drawing.Size(268, 31)
        Me.ToolbarLayout.TabIndex = 0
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
        'QuickInfoLabel2
        '
        Me.QuickInfoLabel2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.QuickInfoLabel2.ForeColor = System.Drawing.Color.DimGray
        Me.QuickInfoLabel2.Location = New System.Drawing.Point(917, 539)
        Me.QuickInfoLabel2.Name = "lblquickinfo2"
        Me.QuickInfoLabel2.Size = New System.Drawing.Size(261, 41)
        Me.QuickInfoLabel2.TabIndex = 293
        Me.QuickInfoLabel2.Text = "---"
        '
        'QuickInfoLabel1
        '
        Me.QuickInfoLabel1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.QuickInfoLabel1.ForeColor = System.Drawing.Color.DimGray
        Me.QuickInfoLabel1.Location = New System.Drawing.Point(917, 504)
        Me.QuickInfoLabel1.Name = "lblquickinfo1"
        Me.QuickInfoLabel1.Size = New System.Drawing.Size(261, 35)
        Me.QuickInfoLabel1.TabIndex = 292
        Me.QuickInfoLabel1.Text = "---"
        '
        'QuickInfoTitleLabel
        '
        Me.QuickInfoTitleLabel.AutoSize = True
        Me.QuickInfoTitleLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QuickInfoTitleLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.QuickInfoTitleLabel.Location = New System.Drawing.Point(945, 482)
        Me.QuickInfoTitleLabel.Name = "Label8"
        Me.QuickInfoTitleLabel.Size = New System.Drawing.Size(66, 17)
        Me.QuickInfoTitleLabel.TabIndex = 291
        Me.QuickInfoTitleLabel.Text = "Quick Info"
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
        'frmreportsupplieracbalances
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1184, 631)
        Me.Controls.Add(Me.QuickInfoLabel2)
        Me.Controls.Add(Me.QuickInfoLabel1)
        Me.Controls.Add(Me.QuickInfoTitleLabel)
        Me.Controls.Add(Me.QuickInfoIcon)
        Me.Controls.Add(Me.ToolbarPanel)
        Me.Controls.Add(Me.PayablesHeaderPanel)
        Me.Controls.Add(Me.BottomAccentPanel)
        Me.Controls.Add(Me.SearchButton)
        Me.Controls.Add(Me.SearchTextBox)
        Me.Controls.Add(Me.SearchHintLabel)
        Me.Controls.Add(Me.TotalPanel)
        Me.Controls.Add(Me.TopAccentPanel)
        Me.Controls.Add(Me.SupplierBalancesBox)
        Me.Controls.Add(Me.PayablesChart)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmreportsupplieracbalances"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Supplier Account Balances - Report"
        Me.SupplierBalancesBox.ResumeLayout(False)
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SupplierGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TotalPanel.ResumeLayout(False)
        Me.PayablesHeaderPanel.ResumeLayout(False)
        CType(Me.PayablesChart, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolbarPanel.ResumeLayout(False)
        Me.ToolbarLayout.ResumeLayout(False)
        Me.PrintPanel.ResumeLayout(False)
        CType(Me.PrintButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.EmailPanel.ResumeLayout(False)
        CType(Me.EmailButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PdfPanel.ResumeLayout(False)
        CType(Me.PdfButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ExcelPanel.ResumeLayout(False)
        CType(Me.ExcelButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QuickInfoIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents SupplierBalancesBox As System.Windows.Forms.GroupBox
    Friend WithEvents SupplierGrid As System.Windows.Forms.DataGridView
    Friend WithEvents LoadWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents TopAccentPanel As System.Windows.Forms.Panel
    Friend WithEvents TotalPanel As System.Windows.Forms.Panel
    Friend WithEvents TotalLabel As System.Windows.Forms.Label
    Friend WithEvents SearchButton As System.Windows.Forms.Button
    Friend WithEvents SearchTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SearchHintLabel As System.Windows.Forms.Label
    Friend WithEvents BottomAccentPanel As System.Windows.Forms.Panel
    Friend WithEvents PayablesHeaderPanel As System.Windows.Forms.Panel
    Friend WithEvents PayablesTitleLabel As System.Windows.Forms.Label
    Friend WithEvents PayablesChart As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents ToolbarPanel As System.Windows.Forms.Panel
    Friend WithEvents ToolbarLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents PrintPanel As System.Windows.Forms.Panel
    Friend WithEvents PrintButton As System.Windows.Forms.PictureBox
    Friend WithEvents EmailPanel As System.Windows.Forms.Panel
    Friend WithEvents EmailButton As System.Windows.Forms.PictureBox
    Friend WithEvents PdfPanel As System.Windows.Forms.Panel
    Friend WithEvents PdfButton As System.Windows.Forms.PictureBox
    Friend WithEvents ExcelPanel As System.Windows.Forms.Panel
    Friend WithEvents ExcelButton As System.Windows.Forms.PictureBox
    Friend WithEvents QuickInfoLabel2 As System.Windows.Forms.Label
    Friend WithEvents QuickInfoLabel1 As System.Windows.Forms.Label
    Friend WithEvents QuickInfoTitleLabel As System.Windows.Forms.Label
    Friend WithEvents QuickInfoIcon As System.Windows.Forms.PictureBox
    Friend WithEvents LoadingImage As System.Windows.Forms.PictureBox
    Friend WithEvents NoRecordsImage As System.Windows.Forms.PictureBox
    Friend WithEvents SupplierNameColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AddressColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CityColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ContactNoColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BalanceColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents HelpTooltips As System.Windows.Forms.ToolTip
End Class
