<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ClientBalanceReportForm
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
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ClientBalanceReportForm))
        Me.PrintButtonPanel = New System.Windows.Forms.Panel()
        Me.PrintButton = New System.Windows.Forms.PictureBox()
        Me.EmailButtonPanel = New System.Windows.Forms.Panel()
        Me.EmailButton = New System.Windows.Forms.PictureBox()
        Me.PdfButtonPanel = New System.Windows.Forms.Panel()
        Me.PdfButton = New System.Windows.Forms.PictureBox()
        Me.ExcelButtonPanel = New System.Windows.Forms.Panel()
        Me.ExcelButton = New System.Windows.Forms.PictureBox()
        Me.NameSearchBox = New System.Windows.Forms.TextBox()
        Me.QuickInfoLine2Label = New System.Windows.Forms.Label()
        Me.QuickInfoLine1Label = New System.Windows.Forms.Label()
        Me.QuickInfoHeaderLabel = New System.Windows.Forms.Label()
        Me.ClientsChart = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.ReceivablesTitleLabel = New System.Windows.Forms.Label()
        Me.ChartTitlePanel = New System.Windows.Forms.Panel()
        Me.ButtonsLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.BalancesGroupBox = New System.Windows.Forms.GroupBox()
        Me.LoadingImage = New System.Windows.Forms.PictureBox()
        Me.NoRecordsImage = New System.Windows.Forms.PictureBox()
        Me.BalancesGrid = New System.Windows.Forms.DataGridView()
        Me.NameColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AddressColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CityColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ContactColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BalanceColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LoadWorker = New System.ComponentModel.BackgroundWorker()
        Me.TotalPanel = New System.Windows.Forms.Panel()
        Me.TotalLabel = New System.Windows.Forms.Label()
        Me.BottomBorderPanel = New System.Windows.Forms.Panel()
        Me.TopBorderPanel = New System.Windows.Forms.Panel()
        Me.SearchHintLabel = New System.Windows.Forms.Label()
        Me.SearchPanel = New System.Windows.Forms.Panel()
        Me.SearchButton = New System.Windows.Forms.Button()
        Me.QuickInfoIcon = New System.Windows.Forms.PictureBox()
        Me.HelpTooltip = New System.Windows.Forms.ToolTip(Me.components)
        Me.PrintButtonPanel.SuspendLayout()
        CType(Me.PrintButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.EmailButtonPanel.SuspendLayout()
        CType(Me.EmailButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PdfButtonPanel.SuspendLayout()
        CType(Me.PdfButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ExcelButtonPanel.SuspendLayout()
        CType(Me.ExcelButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientsChart, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ChartTitlePanel.SuspendLayout()
        Me.ButtonsLayout.SuspendLayout()
        Me.BalancesGroupBox.SuspendLayout()
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BalancesGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TotalPanel.SuspendLayout()
        Me.SearchPanel.SuspendLayout()
        CType(Me.QuickInfoIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PrintButtonPanel
        '
        Me.PrintButtonPanel.Controls.Add(Me.PrintButton)
        Me.PrintButtonPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PrintButtonPanel.Location = New System.Drawing.Point(204, 3)
        Me.PrintButtonPanel.Name = "Panel9"
        Me.PrintButtonPanel.Size = New System.Drawing.Size(61, 25)
        Me.PrintButtonPanel.TabIndex = 3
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
        'EmailButtonPanel
        '
        Me.EmailButtonPanel.Controls.Add(Me.EmailButton)
        Me.EmailButtonPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.EmailButtonPanel.Location = New System.Drawing.Point(137, 3)
        Me.EmailButtonPanel.Name = "Panel8"
        Me.EmailButtonPanel.Size = New System.Drawing.Size(61, 25)
        Me.EmailButtonPanel.TabIndex = 2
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
        'PdfButtonPanel
        '
        Me.PdfButtonPanel.Controls.Add(Me.PdfButton)
        Me.PdfButtonPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PdfButtonPanel.Location = New System.Drawing.Point(70, 3)
        Me.PdfButtonPanel.Name = "Panel7"
        Me.PdfButtonPanel.Size = New System.Drawing.Size(61, 25)
        Me.PdfButtonPanel.TabIndex = 1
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
        'ExcelButtonPanel
        '
        Me.ExcelButtonPanel.Controls.Add(Me.ExcelButton)
        Me.ExcelButtonPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ExcelButtonPanel.Location = New System.Drawing.Point(3, 3)
        Me.ExcelButtonPanel.Name = "Panel6"
        Me.ExcelButtonPanel.Size = New System.Drawing.Size(61, 25)
        Me.ExcelButtonPanel.TabIndex = 0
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
        'NameSearchBox
        '
        Me.NameSearchBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.NameSearchBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.NameSearchBox.Font = New System.Drawing.Font("Segoe UI", 15.0!)
        Me.NameSearchBox.Location = New System.Drawing.Point(47, 38)
        Me.NameSearchBox.MaxLength = 32767
        Me.NameSearchBox.Name = "txtname"
        Me.NameSearchBox.Size = New System.Drawing.Size(730, 34)
        Me.NameSearchBox.TabIndex = 280
        '
        'QuickInfoLine2Label
        '
        Me.QuickInfoLine2Label.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.QuickInfoLine2Label.ForeColor = System.Drawing.Color.DimGray
        Me.QuickInfoLine2Label.Location = New System.Drawing.Point(917, 539)
        Me.QuickInfoLine2Label.Name = "lblquickinfo2"
        Me.QuickInfoLine2Label.Size = New System.Drawing.Size(261, 41)
        Me.QuickInfoLine2Label.TabIndex = 279
        Me.QuickInfoLine2Label.Text = "---"
        '
        'QuickInfoLine1Label
        '
        Me.QuickInfoLine1Label.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.QuickInfoLine1Label.ForeColor = System.Drawing.Color.DimGray
        Me.QuickInfoLine1Label.Location = New System.Drawing.Point(917, 504)
        Me.QuickInfoLine1Label.Name = "lblquickinfo1"
        Me.QuickInfoLine1Label.Size = New System.Drawing.Size(261, 35)
        Me.QuickInfoLine1Label.TabIndex = 278
        Me.QuickInfoLine1Label.Text = "---"
        '
        'QuickInfoHeaderLabel
        '
        Me.QuickInfoHeaderLabel.AutoSize = True
        Me.QuickInfoHeaderLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QuickInfoHeaderLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.QuickInfoHeaderLabel.Location = New System.Drawing.Point(945, 482)
        Me.QuickInfoHeaderLabel.Name = "Label8"
        Me.QuickInfoHeaderLabel.Size = New System.Drawing.Size(66, 17)
        Me.QuickInfoHeaderLabel.TabIndex = 277
        Me.QuickInfoHeaderLabel.Text = "Quick Info"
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
        Me.ClientsChart.TabIndex = 275
        Me.ClientsChart.Text = "ChartClients"
        '
        'ReceivablesTitleLabel
        '
        Me.ReceivablesTitleLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ReceivablesTitleLabel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ReceivablesTitleLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ReceivablesTitleLabel.Location = New System.Drawing.Point(0, 0)
        Me.ReceivablesTitleLabel.Name = "btnmonth"
        Me.ReceivablesTitleLabel.Size = New System.Drawing.Size(268, 30)
        Me.ReceivablesTitleLabel.TabIndex = 150
        Me.ReceivablesTitleLabel.Text = "TOP 10 RECEIVABLES"
        Me.ReceivablesTitleLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ChartTitlePanel
        '
        Me.ChartTitlePanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ChartTitlePanel.Controls.Add(Me.ReceivablesTitleLabel)
        Me.ChartTitlePanel.Location = New System.Drawing.Point(916, 110)
        Me.ChartTitlePanel.Name = "Panel10"
        Me.ChartTitlePanel.Size = New System.Drawing.Size(268, 30)
        Me.ChartTitlePanel.TabIndex = 274
        '
        'ButtonsLayout
        '
        Me.ButtonsLayout.ColumnCount = 4
        Me.ButtonsLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.ButtonsLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.ButtonsLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.ButtonsLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.ButtonsLayout.Controls.Add(Me.PrintButtonPanel, 3, 0)
        Me.ButtonsLayout.Controls.Add(Me.EmailButtonPanel, 2, 0)
        Me.ButtonsLayout.Controls.Add(Me.PdfButtonPanel, 1, 0)
        Me.ButtonsLayout.Controls.Add(Me.ExcelButtonPanel, 0, 0)
        Me.ButtonsLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonsLayout.Location = New System.Drawing.Point(0, 0)
        Me.ButtonsLayout.Name = "TableLayoutPanel1"
        Me.ButtonsLayout.RowCount = 1
        Me.ButtonsLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.ButtonsLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 31.0!))
        Me.ButtonsLayout.Size = New System.Drawing.Size(268, 31)
        Me.ButtonsLayout.TabIndex = 0
        '
        'BalancesGroupBox
        '
        Me.BalancesGroupBox.Controls.Add(Me.LoadingImage)
        Me.BalancesGroupBox.Controls.Add(Me.NoRecordsImage)
        Me.BalancesGroupBox.Controls.Add(Me.BalancesGrid)
        Me.BalancesGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.BalancesGroupBox.Location = New System.Drawing.Point(12, 102)
        Me.BalancesGroupBox.Name = "GroupBox4"
        Me.BalancesGroupBox.Size = New System.Drawing.Size(891, 513)
        Me.BalancesGroupBox.TabIndex = 268
        Me.BalancesGroupBox.TabStop = False
        Me.BalancesGroupBox.Text = "Account balances of client(s)"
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
        'BalancesGrid
        '
        Me.BalancesGrid.AllowUserToAddRows = False
        Me.BalancesGrid.AllowUserToDeleteRows = False
        Me.BalancesGrid.AllowUserToResizeColumns = False
        Me.BalancesGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.BalancesGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle13
        Me.BalancesGrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.BalancesGrid.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.BalancesGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.BalancesGrid.CausesValidation = False
        Me.BalancesGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle14.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle14.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle14.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.BalancesGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle14
        Me.BalancesGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.BalancesGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.NameColumn, Me.AddressColumn, Me.CityColumn, Me.ContactColumn, Me.BalanceColumn})
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle15.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle15.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle15.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.BalancesGrid.DefaultCellStyle = DataGridViewCellStyle15
        Me.BalancesGrid.EnableHeadersVisualStyles = False
        Me.BalancesGrid.Location = New System.Drawing.Point(6, 22)
        Me.BalancesGrid.Name = "DataGridView1"
        Me.BalancesGrid.ReadOnly = True
        Me.BalancesGrid.RowHeadersVisible = False
        Me.BalancesGrid.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.BalancesGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.BalancesGrid.ShowCellErrors = False
        Me.BalancesGrid.ShowCellToolTips = False
        Me.BalancesGrid.ShowEditingIcon = False
        Me.BalancesGrid.ShowRowErrors = False
        Me.BalancesGrid.Size = New System.Drawing.Size(879, 485)
        Me.BalancesGrid.TabIndex = 160
        Me.BalancesGrid.TabStop = False
        '
        'NameColumn
        '
        Me.NameColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.NameColumn.DataPropertyName = "FullName"
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.NameColumn.DefaultCellStyle = DataGridViewCellStyle16
        Me.NameColumn.HeaderText = "Customer Name"
        Me.NameColumn.Name = "SupplierName"
        Me.NameColumn.ReadOnly = True
        Me.NameColumn.Width = 220
        '
        'AddressColumn
        '
        Me.AddressColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.AddressColumn.DataPropertyName = "Address"
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.AddressColumn.DefaultCellStyle = DataGridViewCellStyle17
        Me.AddressColumn.HeaderText = "Address"
        Me.AddressColumn.Name = "Address"
        Me.AddressColumn.ReadOnly = True
        Me.AddressColumn.Width = 268
        '
        'CityColumn
        '
        Me.CityColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.CityColumn.DataPropertyName = "City"
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.CityColumn.DefaultCellStyle = DataGridViewCellStyle18
        Me.CityColumn.HeaderText = "City"
        Me.CityColumn.Name = "City"
        Me.CityColumn.ReadOnly = True
        Me.CityColumn.Width = 125
        '
        'ContactColumn
        '
        Me.ContactColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ContactColumn.DataPropertyName = "MobileNo"
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.ContactColumn.DefaultCellStyle = DataGridViewCellStyle19
        Me.ContactColumn.HeaderText = "Contact No"
        Me.ContactColumn.Name = "State"
        Me.ContactColumn.ReadOnly = True
        Me.ContactColumn.Width = 115
        '
        'BalanceColumn
        '
        Me.BalanceColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.BalanceColumn.DataPropertyName = "Balance"
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle20.Format = "c"
        DataGridViewCellStyle20.Padding = New System.Windows.Forms.Padding(0, 0, 20, 0)
        Me.BalanceColumn.DefaultCellStyle = DataGridViewCellStyle20
        Me.BalanceColumn.HeaderText = "A/c Balance"
        Me.BalanceColumn.Name = "DataGridViewTextBoxColumn10"
        Me.BalanceColumn.ReadOnly = True
        Me.BalanceColumn.Width = 150
        '
        'LoadWorker
        '
        Me.LoadWorker.WorkerSupportsCancellation = True
        '
        'TotalPanel
        '
        Me.TotalPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.TotalPanel.Controls.Add(Me.TotalLabel)
        Me.TotalPanel.Location = New System.Drawing.Point(916, 5)
        Me.TotalPanel.Name = "Panel4"
        Me.TotalPanel.Size = New System.Drawing.Size(268, 31)
        Me.TotalPanel.TabIndex = 272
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
        'BottomBorderPanel
        '
        Me.BottomBorderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.BottomBorderPanel.Location = New System.Drawing.Point(-8, 626)
        Me.BottomBorderPanel.Name = "Panel3"
        Me.BottomBorderPanel.Size = New System.Drawing.Size(1200, 5)
        Me.BottomBorderPanel.TabIndex = 271
        '
        'TopBorderPanel
        '
        Me.TopBorderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.TopBorderPanel.Location = New System.Drawing.Point(-8, 0)
        Me.TopBorderPanel.Name = "Panel2"
        Me.TopBorderPanel.Size = New System.Drawing.Size(1200, 5)
        Me.TopBorderPanel.TabIndex = 270
        '
        'SearchHintLabel
        '
        Me.SearchHintLabel.AutoSize = True
        Me.SearchHintLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.SearchHintLabel.Location = New System.Drawing.Point(44, 20)
        Me.SearchHintLabel.Name = "Label4"
        Me.SearchHintLabel.Size = New System.Drawing.Size(285, 15)
        Me.SearchHintLabel.TabIndex = 281
        Me.SearchHintLabel.Text = "Search by client name or  contact number or address"
        '
        'SearchPanel
        '
        Me.SearchPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.SearchPanel.Controls.Add(Me.ButtonsLayout)
        Me.SearchPanel.Location = New System.Drawing.Point(916, 595)
        Me.SearchPanel.Name = "Panel5"
        Me.SearchPanel.Size = New System.Drawing.Size(268, 31)
        Me.SearchPanel.TabIndex = 273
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
        Me.SearchButton.TabIndex = 282
        Me.SearchButton.Text = "Search"
        Me.SearchButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SearchButton.UseVisualStyleBackColor = False
        '
        'QuickInfoIcon
        '
        Me.QuickInfoIcon.Image = ImageResources.IconIdea20
        Me.QuickInfoIcon.Location = New System.Drawing.Point(919, 481)
        Me.QuickInfoIcon.Name = "PictureBox1"
        Me.QuickInfoIcon.Size = New System.Drawing.Size(20, 20)
        Me.QuickInfoIcon.TabIndex = 276
        Me.QuickInfoIcon.TabStop = False
        '
        'ClientBalanceReportForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1184, 631)
        Me.Controls.Add(Me.SearchButton)
        Me.Controls.Add(Me.NameSearchBox)
        Me.Controls.Add(Me.QuickInfoLine2Label)
        Me.Controls.Add(Me.QuickInfoLine1Label)
        Me.Controls.Add(Me.QuickInfoHeaderLabel)
        Me.Controls.Add(Me.QuickInfoIcon)
        Me.Controls.Add(Me.ChartTitlePanel)
        Me.Controls.Add(Me.BalancesGroupBox)
        Me.Controls.Add(Me.TotalPanel)
        Me.Controls.Add(Me.BottomBorderPanel)
        Me.Controls.Add(Me.TopBorderPanel)
        Me.Controls.Add(Me.SearchHintLabel)
        Me.Controls.Add(Me.SearchPanel)
        Me.Controls.Add(Me.ClientsChart)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmreportclientamounts"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Customer Account Balances - Report"
        Me.PrintButtonPanel.ResumeLayout(False)
        CType(Me.PrintButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.EmailButtonPanel.ResumeLayout(False)
        CType(Me.EmailButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PdfButtonPanel.ResumeLayout(False)
        CType(Me.PdfButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ExcelButtonPanel.ResumeLayout(False)
        CType(Me.ExcelButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientsChart, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ChartTitlePanel.ResumeLayout(False)
        Me.ButtonsLayout.ResumeLayout(False)
        Me.BalancesGroupBox.ResumeLayout(False)
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BalancesGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TotalPanel.ResumeLayout(False)
        Me.SearchPanel.ResumeLayout(False)
        CType(Me.QuickInfoIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents PrintButtonPanel As Panel
    Friend WithEvents PrintButton As PictureBox
    Friend WithEvents EmailButtonPanel As Panel
    Friend WithEvents EmailButton As PictureBox
    Friend WithEvents PdfButtonPanel As Panel
    Friend WithEvents PdfButton As PictureBox
    Friend WithEvents ExcelButtonPanel As Panel
    Friend WithEvents ExcelButton As PictureBox
    Friend WithEvents SearchButton As Button
    Friend WithEvents NameSearchBox As TextBox
    Friend WithEvents QuickInfoLine2Label As Label
    Friend WithEvents QuickInfoLine1Label As Label
    Friend WithEvents QuickInfoHeaderLabel As Label
    Friend WithEvents QuickInfoIcon As PictureBox
    Friend WithEvents ClientsChart As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents ReceivablesTitleLabel As Label
    Friend WithEvents ChartTitlePanel As Panel
    Friend WithEvents ButtonsLayout As TableLayoutPanel
    Friend WithEvents BalancesGroupBox As GroupBox
    Friend WithEvents BalancesGrid As DataGridView
    Friend WithEvents LoadWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents TotalPanel As Panel
    Friend WithEvents TotalLabel As Label
    Friend WithEvents BottomBorderPanel As Panel
    Friend WithEvents TopBorderPanel As Panel
    Friend WithEvents SearchHintLabel As Label
    Friend WithEvents SearchPanel As Panel
    Friend WithEvents LoadingImage As PictureBox
    Friend WithEvents NoRecordsImage As PictureBox
    Friend WithEvents NameColumn As DataGridViewTextBoxColumn
    Friend WithEvents AddressColumn As DataGridViewTextBoxColumn
    Friend WithEvents CityColumn As DataGridViewTextBoxColumn
    Friend WithEvents ContactColumn As DataGridViewTextBoxColumn
    Friend WithEvents BalanceColumn As DataGridViewTextBoxColumn
    Friend WithEvents HelpTooltip As ToolTip
End Class
