<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CustomerAmountDueReport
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CustomerAmountDueReport))
        Me.ReceivableGroup = New System.Windows.Forms.GroupBox()
        Me.WaitLabel = New System.Windows.Forms.Label()
        Me.LoadingImage = New System.Windows.Forms.PictureBox()
        Me.NoRecordsImage = New System.Windows.Forms.PictureBox()
        Me.ReceivableGrid = New System.Windows.Forms.DataGridView()
        Me.SelectColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.NameColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AddressColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CityColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ContactColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BalanceColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LoadWorker = New System.ComponentModel.BackgroundWorker()
        Me.SmsAllLink = New System.Windows.Forms.LinkLabel()
        Me.TopBar = New System.Windows.Forms.Panel()
        Me.BottomBar = New System.Windows.Forms.Panel()
        Me.TotalPanel = New System.Windows.Forms.Panel()
        Me.TotalLabel = New System.Windows.Forms.Label()
        Me.TotalFooterPanel = New System.Windows.Forms.Panel()
        Me.ToolbarLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.PrintPanel = New System.Windows.Forms.Panel()
        Me.PrintButton = New System.Windows.Forms.PictureBox()
        Me.EmailPanel = New System.Windows.Forms.Panel()
        Me.EmailButton = New System.Windows.Forms.PictureBox()
        Me.PdfPanel = New System.Windows.Forms.Panel()
        Me.PdfButton = New System.Windows.Forms.PictureBox()
        Me.ExcelPanel = New System.Windows.Forms.Panel()
        Me.ExcelButton = New System.Windows.Forms.PictureBox()
        Me.MonthPanel = New System.Windows.Forms.Panel()
        Me.MonthLabel = New System.Windows.Forms.Label()
        Me.ClientsChart = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.QuickInfoLabel2 = New System.Windows.Forms.Label()
        Me.QuickInfoLabel1 = New System.Windows.Forms.Label()
        Me.QuickInfoHeading = New System.Windows.Forms.Label()
        Me.InfoIcon = New System.Windows.Forms.PictureBox()
        Me.SearchTextBox = New System.Windows.Forms.TextBox()
        Me.SearchHint = New System.Windows.Forms.Label()
        Me.SearchButton = New System.Windows.Forms.Button()
        Me.AsOnDatePicker = New System.Windows.Forms.DateTimePicker()
        Me.AsOnLabel = New System.Windows.Forms.Label()
        Me.SmsSelectedLink = New System.Windows.Forms.LinkLabel()
        Me.HintTooltip = New System.Windows.Forms.ToolTip(Me.components)
        Me.ReceivableGroup.SuspendLayout()
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReceivableGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TotalPanel.SuspendLayout()
        Me.TotalFooterPanel.SuspendLayout()
        Me.ToolbarLayout.SuspendLayout()
        Me.PrintPanel.SuspendLayout()
        CType(Me.PrintButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.EmailPanel.SuspendLayout()
        CType(Me.EmailButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PdfPanel.SuspendLayout()
        CType(Me.PdfButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ExcelPanel.SuspendLayout()
        CType(Me.ExcelButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MonthPanel.SuspendLayout()
        CType(Me.ClientsChart, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.InfoIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ReceivableGroup
        '
        Me.ReceivableGroup.Controls.Add(Me.WaitLabel)
        Me.ReceivableGroup.Controls.Add(Me.LoadingImage)
        Me.ReceivableGroup.Controls.Add(Me.NoRecordsImage)
        Me.ReceivableGroup.Controls.Add(Me.ReceivableGrid)
        Me.ReceivableGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ReceivableGroup.Location = New System.Drawing.Point(12, 102)
        Me.ReceivableGroup.Name = "GroupBox4"
        Me.ReceivableGroup.Size = New System.Drawing.Size(891, 513)
        Me.ReceivableGroup.TabIndex = 136
        Me.ReceivableGroup.TabStop = False
        Me.ReceivableGroup.Text = "Amount receivable from clients"
        '
        'WaitLabel
        '
        Me.WaitLabel.AutoSize = True
        Me.WaitLabel.ForeColor = System.Drawing.Color.Gray
        Me.WaitLabel.Location = New System.Drawing.Point(308, 286)
        Me.WaitLabel.Name = "lblmsgwait"
        Me.WaitLabel.Size = New System.Drawing.Size(275, 15)
        Me.WaitLabel.TabIndex = 167
        Me.WaitLabel.Text = "Please wait while we are trying to send messages ..."
        Me.WaitLabel.Visible = False
        '
        'LoadingImage
        '
        Me.LoadingImage.Image = CType(ImageResources.IconLoading, System.Drawing.Image)
        Me.LoadingImage.Location = New System.Drawing.Point(425, 231)
        Me.LoadingImage.Name = "ImageLoading"
        Me.LoadingImage.Size = New System.Drawing.Size(50, 50)
        Me.LoadingImage.TabIndex = 166
        Me.LoadingImage.TabStop = False
        Me.LoadingImage.Visible = False
        '
        'NoRecordsImage
        '
        Me.NoRecordsImage.Image = CType(ImageResources.IconNoResult, System.Drawing.Image)
        Me.NoRecordsImage.Location = New System.Drawing.Point(362, 201)
        Me.NoRecordsImage.Name = "ImageNoRecords"
        Me.NoRecordsImage.Size = New System.Drawing.Size(176, 110)
        Me.NoRecordsImage.TabIndex = 165
        Me.NoRecordsImage.TabStop = False
        '
        'ReceivableGrid
        '
        Me.ReceivableGrid.AllowUserToAddRows = False
        Me.ReceivableGrid.AllowUserToDeleteRows = False
        Me.ReceivableGrid.AllowUserToResizeColumns = False
        Me.ReceivableGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.ReceivableGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.ReceivableGrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.ReceivableGrid.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.ReceivableGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ReceivableGrid.CausesValidation = False
        Me.ReceivableGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ReceivableGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.ReceivableGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ReceivableGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SelectColumn, Me.NameColumn, Me.AddressColumn, Me.CityColumn, Me.ContactColumn, Me.BalanceColumn})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ReceivableGrid.DefaultCellStyle = DataGridViewCellStyle3
        Me.ReceivableGrid.EnableHeadersVisualStyles = False
        Me.ReceivableGrid.Location = New System.Drawing.Point(6, 22)
        Me.ReceivableGrid.Name = "DataGridView1"
        Me.ReceivableGrid.RowHeadersVisible = False
        Me.ReceivableGrid.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.ReceivableGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.ReceivableGrid.ShowCellErrors = False
        Me.ReceivableGrid.ShowCellToolTips = False
        Me.ReceivableGrid.ShowEditingIcon = False
        Me.ReceivableGrid.ShowRowErrors = False
        Me.ReceivableGrid.Size = New System.Drawing.Size(879, 485)
        Me.ReceivableGrid.TabIndex = 160
        Me.ReceivableGrid.TabStop = False
        '
        'SelectColumn
        '
        Me.SelectColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SelectColumn.HeaderText = ""
        Me.SelectColumn.Name = "chkselect"
        Me.SelectColumn.Width = 40
        '
        'NameColumn
        '
        Me.NameColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.NameColumn.DataPropertyName = "FullName"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.NameColumn.DefaultCellStyle = DataGridViewCellStyle4
        Me.NameColumn.HeaderText = "Customer Name"
        Me.NameColumn.Name = "SupplierName"
        Me.NameColumn.ReadOnly = True
        Me.NameColumn.Width = 200
        '
        'AddressColumn
        '
        Me.AddressColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.AddressColumn.DataPropertyName = "Address"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.AddressColumn.DefaultCellStyle = DataGridViewCellStyle5
        Me.AddressColumn.HeaderText = "Address"
        Me.AddressColumn.Name = "Address"
        Me.AddressColumn.ReadOnly = True
        Me.AddressColumn.Width = 248
        '
        'CityColumn
        '
        Me.CityColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.CityColumn.DataPropertyName = "City"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.CityColumn.DefaultCellStyle = DataGridViewCellStyle6
        Me.CityColumn.HeaderText = "City"
        Me.CityColumn.Name = "City"
        Me.CityColumn.ReadOnly = True
        Me.CityColumn.Width = 125
        '
        'ContactColumn
        '
        Me.ContactColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ContactColumn.DataPropertyName = "MobileNo"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.ContactColumn.DefaultCellStyle = DataGridViewCellStyle7
        Me.ContactColumn.HeaderText = "Contact No"
        Me.ContactColumn.Name = "State"
        Me.ContactColumn.ReadOnly = True
        Me.ContactColumn.Width = 115
        '
        'BalanceColumn
        '
        Me.BalanceColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.BalanceColumn.DataPropertyName = "Balance"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Format = "c"
        DataGridViewCellStyle8.Padding = New System.Windows.Forms.Padding(0, 0, 20, 0)
        Me.BalanceColumn.DefaultCellStyle = DataGridViewCellStyle8
        Me.BalanceColumn.HeaderText = "A/c Balance"
        Me.BalanceColumn.Name = "DataGridViewTextBoxColumn10"
        Me.BalanceColumn.ReadOnly = True
        Me.BalanceColumn.Width = 150
        '
        'LoadWorker
        '
        Me.LoadWorker.WorkerSupportsCancellation = True
        '
        'SmsAllLink
        '
        Me.SmsAllLink.AutoSize = True
        Me.SmsAllLink.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SmsAllLink.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.SmsAllLink.Location = New System.Drawing.Point(1012, 44)
        Me.SmsAllLink.Name = "btnsms"
        Me.SmsAllLink.Size = New System.Drawing.Size(169, 19)
        Me.SmsAllLink.TabIndex = 168
        Me.SmsAllLink.TabStop = True
        Me.SmsAllLink.Text = "Send Reminder SMS To All"
        Me.SmsAllLink.Visible = False
        '
        'TopBar
        '
        Me.TopBar.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.TopBar.Location = New System.Drawing.Point(-8, 0)
        Me.TopBar.Name = "Panel2"
        Me.TopBar.Size = New System.Drawing.Size(1200, 5)
        Me.TopBar.TabIndex = 255
        '
        'BottomBar
        '
        Me.BottomBar.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.BottomBar.Location = New System.Drawing.Point(-8, 626)
        Me.BottomBar.Name = "Panel3"
        Me.BottomBar.Size = New System.Drawing.Size(1200, 5)
        Me.BottomBar.TabIndex = 256
        '
        'TotalPanel
        '
        Me.TotalPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.TotalPanel.Controls.Add(Me.TotalLabel)
        Me.TotalPanel.Location = New System.Drawing.Point(916, 5)
        Me.TotalPanel.Name = "Panel4"
        Me.TotalPanel.Size = New System.Drawing.Size(268, 31)
        Me.TotalPanel.TabIndex = 257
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
        'TotalFooterPanel
        '
        Me.TotalFooterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.TotalFooterPanel.Controls.Add(Me.ToolbarLayout)
        Me.TotalFooterPanel.Location = New System.Drawing.Point(916, 595)
        Me.TotalFooterPanel.Name = "Panel5"
        Me.TotalFooterPanel.Size = New System.Drawing.Size(268, 31)
        Me.TotalFooterPanel.TabIndex = 258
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
        Me.PrintButton.Image = CType(ImageResources.IconPrintWhite241, System.Drawing.Image)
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
        Me.EmailButton.Image = CType(ImageResources.IconEmail24, System.Drawing.Image)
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
        Me.PdfButton.Image = CType(ImageResources.IconPdfWhite24, System.Drawing.Image)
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
        Me.ExcelButton.Image = CType(ImageResources.IconWhiteExcel24, System.Drawing.Image)
        Me.ExcelButton.Location = New System.Drawing.Point(15, 1)
        Me.ExcelButton.Name = "btnexcelexport"
        Me.ExcelButton.Size = New System.Drawing.Size(24, 24)
        Me.ExcelButton.TabIndex = 195
        Me.ExcelButton.TabStop = False
        '
        'MonthPanel
        '
        Me.MonthPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.MonthPanel.Controls.Add(Me.MonthLabel)
        Me.MonthPanel.Location = New System.Drawing.Point(916, 110)
        Me.MonthPanel.Name = "Panel10"
        Me.MonthPanel.Size = New System.Drawing.Size(268, 30)
        Me.MonthPanel.TabIndex = 259
        '
        'MonthLabel
        '
        Me.MonthLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.MonthLabel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MonthLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.MonthLabel.Location = New System.Drawing.Point(0, 0)
        Me.MonthLabel.Name = "btnmonth"
        Me.MonthLabel.Size = New System.Drawing.Size(268, 30)
        Me.MonthLabel.TabIndex = 150
        Me.MonthLabel.Text = "TOP 10 RECEIVABLES"
        Me.MonthLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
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
        Me.ClientsChart.TabIndex = 260
        Me.ClientsChart.Text = "ChartClients"
        '
        'QuickInfoLabel2
        '
        Me.QuickInfoLabel2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.QuickInfoLabel2.ForeColor = System.Drawing.Color.DimGray
        Me.QuickInfoLabel2.Location = New System.Drawing.Point(917, 539)
        Me.QuickInfoLabel2.Name = "lblquickinfo2"
        Me.QuickInfoLabel2.Size = New System.Drawing.Size(261, 41)
        Me.QuickInfoLabel2.TabIndex = 264
        Me.QuickInfoLabel2.Text = "---"
        '
        'QuickInfoLabel1
        '
        Me.QuickInfoLabel1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.QuickInfoLabel1.ForeColor = System.Drawing.Color.DimGray
        Me.QuickInfoLabel1.Location = New System.Drawing.Point(917, 504)
        Me.QuickInfoLabel1.Name = "lblquickinfo1"
        Me.QuickInfoLabel1.Size = New System.Drawing.Size(261, 35)
        Me.QuickInfoLabel1.TabIndex = 263
        Me.QuickInfoLabel1.Text = "---"
        '
        'QuickInfoHeading
        '
        Me.QuickInfoHeading.AutoSize = True
        Me.QuickInfoHeading.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QuickInfoHeading.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.QuickInfoHeading.Location = New System.Drawing.Point(945, 482)
        Me.QuickInfoHeading.Name = "Label8"
        Me.QuickInfoHeading.Size = New System.Drawing.Size(66, 17)
        Me.QuickInfoHeading.TabIndex = 262
        Me.QuickInfoHeading.Text = "Quick Info"
        '
        'InfoIcon
        '
        Me.InfoIcon.Image = CType(ImageResources.IconIdea20, System.Drawing.Image)
        Me.InfoIcon.Location = New System.Drawing.Point(919, 481)
        Me.InfoIcon.Name = "PictureBox1"
        Me.InfoIcon.Size = New System.Drawing.Size(20, 20)
        Me.InfoIcon.TabIndex = 261
        Me.InfoIcon.TabStop = False
        '
        'SearchTextBox
        '
        Me.SearchTextBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.SearchTextBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.SearchTextBox.Font = New System.Drawing.Font("Segoe UI", 15.0!)
        Me.SearchTextBox.Location = New System.Drawing.Point(47, 31)
        Me.SearchTextBox.MaxLength = 32767
        Me.SearchTextBox.Name = "txtname"
        Me.SearchTextBox.Size = New System.Drawing.Size(730, 34)
        Me.SearchTextBox.TabIndex = 265
        '
        'SearchHint
        '
        Me.SearchHint.AutoSize = True
        Me.SearchHint.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.SearchHint.Location = New System.Drawing.Point(44, 13)
        Me.SearchHint.Name = "Label4"
        Me.SearchHint.Size = New System.Drawing.Size(303, 15)
        Me.SearchHint.TabIndex = 266
        Me.SearchHint.Text = "Search by customer name or contact number or address"
        '
        'SearchButton
        '
        Me.SearchButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.SearchButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SearchButton.FlatAppearance.BorderSize = 0
        Me.SearchButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SearchButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.SearchButton.ForeColor = System.Drawing.Color.White
        Me.SearchButton.Image = CType(ImageResources.IconSearch24, System.Drawing.Image)
        Me.SearchButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SearchButton.Location = New System.Drawing.Point(783, 31)
        Me.SearchButton.Name = "btnsearch"
        Me.SearchButton.Size = New System.Drawing.Size(80, 34)
        Me.SearchButton.TabIndex = 267
        Me.SearchButton.Text = "Search"
        Me.SearchButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SearchButton.UseVisualStyleBackColor = False
        '
        'AsOnDatePicker
        '
        Me.AsOnDatePicker.CustomFormat = "dd-MMMM-yyyy"
        Me.AsOnDatePicker.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.AsOnDatePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.AsOnDatePicker.Location = New System.Drawing.Point(612, 71)
        Me.AsOnDatePicker.Name = "dtpdate"
        Me.AsOnDatePicker.Size = New System.Drawing.Size(165, 23)
        Me.AsOnDatePicker.TabIndex = 268
        '
        'AsOnLabel
        '
        Me.AsOnLabel.AutoSize = True
        Me.AsOnLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.AsOnLabel.Location = New System.Drawing.Point(569, 75)
        Me.AsOnLabel.Name = "Label1"
        Me.AsOnLabel.Size = New System.Drawing.Size(37, 15)
        Me.AsOnLabel.TabIndex = 269
        Me.AsOnLabel.Text = "As on"
        '
        'SmsSelectedLink
        '
        Me.SmsSelectedLink.AutoSize = True
        Me.SmsSelectedLink.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SmsSelectedLink.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.SmsSelectedLink.Location = New System.Drawing.Point(978, 68)
        Me.SmsSelectedLink.Name = "btnselectedsms"
        Me.SmsSelectedLink.Size = New System.Drawing.Size(204, 19)
        Me.SmsSelectedLink.TabIndex = 270
        Me.SmsSelectedLink.TabStop = True
        Me.SmsSelectedLink.Text = "Send Reminder SMS To Selected"
        Me.SmsSelectedLink.Visible = False
        '
        'CustomerAmountDueReport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1184, 631)
        Me.Controls.Add(Me.SmsSelectedLink)
        Me.Controls.Add(Me.AsOnDatePicker)
        Me.Controls.Add(Me.AsOnLabel)
        Me.Controls.Add(Me.SearchButton)
        Me.Controls.Add(Me.SearchTextBox)
        Me.Controls.Add(Me.SearchHint)
        Me.Controls.Add(Me.QuickInfoLabel2)
        Me.Controls.Add(Me.QuickInfoLabel1)
        Me.Controls.Add(Me.QuickInfoHeading)
        Me.Controls.Add(Me.InfoIcon)
        Me.Controls.Add(Me.MonthPanel)
        Me.Controls.Add(Me.TotalFooterPanel)
        Me.Controls.Add(Me.TotalPanel)
        Me.Controls.Add(Me.BottomBar)
        Me.Controls.Add(Me.TopBar)
        Me.Controls.Add(Me.SmsAllLink)
        Me.Controls.Add(Me.ReceivableGroup)
        Me.Controls.Add(Me.ClientsChart)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmreportclientamtdue"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Customer Amount Due - Report"
        Me.ReceivableGroup.ResumeLayout(False)
        Me.ReceivableGroup.PerformLayout()
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReceivableGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TotalPanel.ResumeLayout(False)
        Me.TotalFooterPanel.ResumeLayout(False)
        Me.ToolbarLayout.ResumeLayout(False)
        Me.PrintPanel.ResumeLayout(False)
        CType(Me.PrintButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.EmailPanel.ResumeLayout(False)
        CType(Me.EmailButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PdfPanel.ResumeLayout(False)
        CType(Me.PdfButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ExcelPanel.ResumeLayout(False)
        CType(Me.ExcelButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MonthPanel.ResumeLayout(False)
        CType(Me.ClientsChart, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.InfoIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ReceivableGroup As GroupBox
    Friend WithEvents ReceivableGrid As DataGridView
    Friend WithEvents LoadWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents SmsAllLink As LinkLabel
    Friend WithEvents TopBar As Panel
    Friend WithEvents BottomBar As Panel
    Friend WithEvents TotalPanel As Panel
    Friend WithEvents TotalLabel As Label
    Friend WithEvents TotalFooterPanel As Panel
    Friend WithEvents ToolbarLayout As TableLayoutPanel
    Friend WithEvents PrintPanel As Panel
    Friend WithEvents PrintButton As PictureBox
    Friend WithEvents EmailPanel As Panel
    Friend WithEvents EmailButton As PictureBox
    Friend WithEvents PdfPanel As Panel
    Friend WithEvents PdfButton As PictureBox
    Friend WithEvents ExcelPanel As Panel
    Friend WithEvents ExcelButton As PictureBox
    Friend WithEvents MonthPanel As Panel
    Friend WithEvents MonthLabel As Label
    Friend WithEvents ClientsChart As DataVisualization.Charting.Chart
    Friend WithEvents QuickInfoLabel2 As Label
    Friend WithEvents QuickInfoLabel1 As Label
    Friend WithEvents QuickInfoHeading As Label
    Friend WithEvents InfoIcon As PictureBox
    Friend WithEvents SearchTextBox As TextBox
    Friend WithEvents SearchHint As Label
    Friend WithEvents SearchButton As Button
    Friend WithEvents WaitLabel As Label
    Friend WithEvents LoadingImage As PictureBox
    Friend WithEvents NoRecordsImage As PictureBox
    Friend WithEvents AsOnDatePicker As DateTimePicker
    Friend WithEvents AsOnLabel As Label
    Friend WithEvents SmsSelectedLink As LinkLabel
    Friend WithEvents SelectColumn As DataGridViewCheckBoxColumn
    Friend WithEvents NameColumn As DataGridViewTextBoxColumn
    Friend WithEvents AddressColumn As DataGridViewTextBoxColumn
    Friend WithEvents CityColumn As DataGridViewTextBoxColumn
    Friend WithEvents ContactColumn As DataGridViewTextBoxColumn
    Friend WithEvents BalanceColumn As DataGridViewTextBoxColumn
    Friend WithEvents HintTooltip As ToolTip
End Class
