<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ClientPaymentHistoryForm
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
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ClientPaymentHistoryForm))
        Me.ListClients = New System.Windows.Forms.ListBox()
        Me.ResetButton = New System.Windows.Forms.Button()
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
        Me.LoadingImage = New System.Windows.Forms.PictureBox()
        Me.NoRecordsImage = New System.Windows.Forms.PictureBox()
        Me.ResultsGrid = New System.Windows.Forms.DataGridView()
        Me.QuickInfoLabel2 = New System.Windows.Forms.Label()
        Me.PaidLabel2 = New System.Windows.Forms.Label()
        Me.PaidLabel1 = New System.Windows.Forms.Label()
        Me.QuickInfoLabel1 = New System.Windows.Forms.Label()
        Me.QuickInfoHeading = New System.Windows.Forms.Label()
        Me.MonthTabPanel = New System.Windows.Forms.Panel()
        Me.MonthTab = New System.Windows.Forms.Label()
        Me.ExpenseChart = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.NarrationBox = New System.Windows.Forms.TextBox()
        Me.ContactBox = New System.Windows.Forms.TextBox()
        Me.PaidLabel3 = New System.Windows.Forms.Label()
        Me.Last30DaysTab = New System.Windows.Forms.Label()
        Me.TodayTab = New System.Windows.Forms.Label()
        Me.YesterdayTab = New System.Windows.Forms.Label()
        Me.HoverMessage = New System.Windows.Forms.Label()
        Me.CategoryTabPanel = New System.Windows.Forms.Panel()
        Me.CategoryTab = New System.Windows.Forms.Label()
        Me.ClientBox = New System.Windows.Forms.TextBox()
        Me.Last7DaysTab = New System.Windows.Forms.Label()
        Me.SearchIcon = New System.Windows.Forms.PictureBox()
        Me.SearchButton = New System.Windows.Forms.Button()
        Me.BottomBar = New System.Windows.Forms.Panel()
        Me.TopBar = New System.Windows.Forms.Panel()
        Me.TotalPanel = New System.Windows.Forms.Panel()
        Me.TotalLabel = New System.Windows.Forms.Label()
        Me.PaymentModeBox = New System.Windows.Forms.ComboBox()
        Me.HintProvider = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToDatePicker = New System.Windows.Forms.DateTimePicker()
        Me.ToLabel = New System.Windows.Forms.Label()
        Me.FromDatePicker = New System.Windows.Forms.DateTimePicker()
        Me.FromLabel = New System.Windows.Forms.Label()
        Me.ContactLabel = New System.Windows.Forms.Label()
        Me.CustomerLabel = New System.Windows.Forms.Label()
        Me.NarrationLabel = New System.Windows.Forms.Label()
        Me.DataGroup = New System.Windows.Forms.GroupBox()
        Me.PaymentModeLabel = New System.Windows.Forms.Label()
        Me.SearchWorker = New System.ComponentModel.BackgroundWorker()
        Me.SerialNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DateColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ReceiptNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CustomerNameColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ContactNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AmountColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PayModeColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PaymentRefColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LinkedToColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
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
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ResultsGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MonthTabPanel.SuspendLayout()
        CType(Me.ExpenseChart, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CategoryTabPanel.SuspendLayout()
        CType(Me.SearchIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TotalPanel.SuspendLayout()
        Me.DataGroup.SuspendLayout()
        Me.SuspendLayout()
        '
        'ListClients
        '
        Me.ListClients.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ListClients.FormattingEnabled = True
        Me.ListClients.ItemHeight = 15
        Me.ListClients.Location = New System.Drawing.Point(15, 49)
        Me.ListClients.Name = "listclients"
        Me.ListClients.Size = New System.Drawing.Size(245, 289)
        Me.ListClients.TabIndex = 274
        Me.ListClients.Visible = False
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
        Me.ResetButton.Location = New System.Drawing.Point(823, 110)
        Me.ResetButton.Name = "btnreset"
        Me.ResetButton.Size = New System.Drawing.Size(80, 35)
        Me.ResetButton.TabIndex = 248
        Me.ResetButton.Text = "Reset"
        Me.ResetButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.HintProvider.SetToolTip(Me.ResetButton, "Click here to reset search filters")
        Me.ResetButton.UseVisualStyleBackColor = False
        '
        'ToolbarPanel
        '
        Me.ToolbarPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.ToolbarPanel.Controls.Add(Me.ToolbarLayout)
        Me.ToolbarPanel.Location = New System.Drawing.Point(916, 646)
        Me.ToolbarPanel.Name = "Panel5"
        Me.ToolbarPanel.Size = New System.Drawing.Size(268, 31)
        Me.ToolbarPanel.TabIndex = 261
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
        Me.HintProvider.SetToolTip(Me.PrintButton, "Print search results")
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
        Me.HintProvider.SetToolTip(Me.EmailButton, "Send email with exported data as attachment")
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
        Me.HintProvider.SetToolTip(Me.PdfButton, "Export data in pdf format")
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
        Me.HintProvider.SetToolTip(Me.ExcelButton, "Export data in excel format")
        '
        'LoadingImage
        '
        Me.LoadingImage.Image = ImageResources.IconLoading
        Me.LoadingImage.Location = New System.Drawing.Point(420, 235)
        Me.LoadingImage.Name = "ImageLoading"
        Me.LoadingImage.Size = New System.Drawing.Size(50, 50)
        Me.LoadingImage.TabIndex = 162
        Me.LoadingImage.TabStop = False
        Me.LoadingImage.Visible = False
        '
        'NoRecordsImage
        '
        Me.NoRecordsImage.Image = ImageResources.IconNoResult
        Me.NoRecordsImage.Location = New System.Drawing.Point(357, 205)
        Me.NoRecordsImage.Name = "ImageNoRecords"
        Me.NoRecordsImage.Size = New System.Drawing.Size(176, 110)
        Me.NoRecordsImage.TabIndex = 161
        Me.NoRecordsImage.TabStop = False
        '
        'ResultsGrid
        '
        Me.ResultsGrid.AllowUserToAddRows = False
        Me.ResultsGrid.AllowUserToDeleteRows = False
        Me.ResultsGrid.AllowUserToResizeColumns = False
        Me.ResultsGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.ResultsGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle2
        Me.ResultsGrid.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.ResultsGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ResultsGrid.CausesValidation = False
        Me.ResultsGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle3.Padding = New System.Windows.Forms.Padding(0, 5, 5, 5)
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ResultsGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.ResultsGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ResultsGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SerialNoColumn, Me.DateColumn, Me.ReceiptNoColumn, Me.CustomerNameColumn, Me.ContactNoColumn, Me.AmountColumn, Me.PayModeColumn, Me.PaymentRefColumn, Me.LinkedToColumn})
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ResultsGrid.DefaultCellStyle = DataGridViewCellStyle1
        Me.ResultsGrid.EnableHeadersVisualStyles = False
        Me.ResultsGrid.Location = New System.Drawing.Point(6, 22)
        Me.ResultsGrid.Name = "DataGridView1"
        Me.ResultsGrid.ReadOnly = True
        Me.ResultsGrid.RowHeadersVisible = False
        Me.ResultsGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.ResultsGrid.ShowCellErrors = False
        Me.ResultsGrid.ShowCellToolTips = False
        Me.ResultsGrid.ShowEditingIcon = False
        Me.ResultsGrid.ShowRowErrors = False
        Me.ResultsGrid.Size = New System.Drawing.Size(879, 492)
        Me.ResultsGrid.TabIndex = 163
        Me.ResultsGrid.TabStop = False
        '
        'QuickInfoLabel2
        '
        Me.QuickInfoLabel2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.QuickInfoLabel2.ForeColor = System.Drawing.Color.DimGray
        Me.QuickInfoLabel2.Location = New System.Drawing.Point(914, 602)
        Me.QuickInfoLabel2.Name = "lblquickinfo2"
        Me.QuickInfoLabel2.Size = New System.Drawing.Size(261, 35)
        Me.QuickInfoLabel2.TabIndex = 273
        Me.QuickInfoLabel2.Text = "---"
        '
        'PaidLabel2
        '
        Me.PaidLabel2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.PaidLabel2.ForeColor = System.Drawing.Color.DimGray
        Me.PaidLabel2.Location = New System.Drawing.Point(919, 54)
        Me.PaidLabel2.Name = "lblpaid2"
        Me.PaidLabel2.Size = New System.Drawing.Size(261, 18)
        Me.PaidLabel2.TabIndex = 267
        Me.PaidLabel2.Text = "---"
        Me.PaidLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PaidLabel1
        '
        Me.PaidLabel1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.PaidLabel1.ForeColor = System.Drawing.Color.DimGray
        Me.PaidLabel1.Location = New System.Drawing.Point(919, 35)
        Me.PaidLabel1.Name = "lblpaid1"
        Me.PaidLabel1.Size = New System.Drawing.Size(261, 19)
        Me.PaidLabel1.TabIndex = 266
        Me.PaidLabel1.Text = "---"
        Me.PaidLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'QuickInfoLabel1
        '
        Me.QuickInfoLabel1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.QuickInfoLabel1.ForeColor = System.Drawing.Color.DimGray
        Me.QuickInfoLabel1.Location = New System.Drawing.Point(914, 567)
        Me.QuickInfoLabel1.Name = "lblquickinfo1"
        Me.QuickInfoLabel1.Size = New System.Drawing.Size(261, 35)
        Me.QuickInfoLabel1.TabIndex = 265
        Me.QuickInfoLabel1.Text = "---"
        '
        'QuickInfoHeading
        '
        Me.QuickInfoHeading.AutoSize = True
        Me.QuickInfoHeading.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QuickInfoHeading.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.QuickInfoHeading.Location = New System.Drawing.Point(942, 545)
        Me.QuickInfoHeading.Name = "Label8"
        Me.QuickInfoHeading.Size = New System.Drawing.Size(66, 17)
        Me.QuickInfoHeading.TabIndex = 264
        Me.QuickInfoHeading.Text = "Quick Info"
        '
        'MonthTabPanel
        '
        Me.MonthTabPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.MonthTabPanel.Controls.Add(Me.MonthTab)
        Me.MonthTabPanel.Location = New System.Drawing.Point(1045, 158)
        Me.MonthTabPanel.Name = "Panel10"
        Me.MonthTabPanel.Size = New System.Drawing.Size(127, 30)
        Me.MonthTabPanel.TabIndex = 257
        '
        'MonthTab
        '
        Me.MonthTab.Cursor = System.Windows.Forms.Cursors.Hand
        Me.MonthTab.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.MonthTab.Location = New System.Drawing.Point(0, 0)
        Me.MonthTab.Name = "btnmonth"
        Me.MonthTab.Size = New System.Drawing.Size(127, 30)
        Me.MonthTab.TabIndex = 150
        Me.MonthTab.Text = "MONTHWISE"
        Me.MonthTab.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.HintProvider.SetToolTip(Me.MonthTab, "Shows expenses monthwise from selected period")
        '
        'ExpenseChart
        '
        Me.ExpenseChart.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ExpenseChart.BorderlineWidth = 0
        ChartArea1.BackColor = System.Drawing.Color.WhiteSmoke
        ChartArea1.Name = "ChartArea1"
        Me.ExpenseChart.ChartAreas.Add(ChartArea1)
        Me.ExpenseChart.Location = New System.Drawing.Point(909, 177)
        Me.ExpenseChart.Name = "Chart1"
        Series1.BorderDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.NotSet
        Series1.ChartArea = "ChartArea1"
        Series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Bar
        Series1.Name = "Series1"
        Me.ExpenseChart.Series.Add(Series1)
        Me.ExpenseChart.Size = New System.Drawing.Size(281, 332)
        Me.ExpenseChart.TabIndex = 262
        Me.ExpenseChart.Text = "Chart1"
        '
        'NarrationBox
        '
        Me.NarrationBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.NarrationBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.NarrationBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.NarrationBox.Location = New System.Drawing.Point(658, 27)
        Me.NarrationBox.MaxLength = 50
        Me.NarrationBox.Name = "txtnarration"
        Me.NarrationBox.Size = New System.Drawing.Size(245, 23)
        Me.NarrationBox.TabIndex = 242
        '
        'ContactBox
        '
        Me.ContactBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ContactBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.ContactBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ContactBox.Location = New System.Drawing.Point(337, 27)
        Me.ContactBox.MaxLength = 10
        Me.ContactBox.Name = "txtcontact"
        Me.ContactBox.Size = New System.Drawing.Size(245, 23)
        Me.ContactBox.TabIndex = 241
        '
        'PaidLabel3
        '
        Me.PaidLabel3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.PaidLabel3.ForeColor = System.Drawing.Color.DimGray
        Me.PaidLabel3.Location = New System.Drawing.Point(919, 72)
        Me.PaidLabel3.Name = "lblpaid3"
        Me.PaidLabel3.Size = New System.Drawing.Size(261, 18)
        Me.PaidLabel3.TabIndex = 272
        Me.PaidLabel3.Text = "---"
        Me.PaidLabel3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Last30DaysTab
        '
        Me.Last30DaysTab.BackColor = System.Drawing.Color.LightGray
        Me.Last30DaysTab.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Last30DaysTab.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Last30DaysTab.Location = New System.Drawing.Point(228, 118)
        Me.Last30DaysTab.Name = "btn30days"
        Me.Last30DaysTab.Size = New System.Drawing.Size(66, 20)
        Me.Last30DaysTab.TabIndex = 271
        Me.Last30DaysTab.Text = "30 day(s)"
        Me.Last30DaysTab.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.HintProvider.SetToolTip(Me.Last30DaysTab, "Shows last 30 days expenses")
        '
        'TodayTab
        '
        Me.TodayTab.BackColor = System.Drawing.Color.LightGray
        Me.TodayTab.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TodayTab.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TodayTab.Location = New System.Drawing.Point(12, 118)
        Me.TodayTab.Name = "btntoday"
        Me.TodayTab.Size = New System.Drawing.Size(66, 20)
        Me.TodayTab.TabIndex = 270
        Me.TodayTab.Text = "Today"
        Me.TodayTab.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.HintProvider.SetToolTip(Me.TodayTab, "Shows today expenses")
        '
        'YesterdayTab
        '
        Me.YesterdayTab.BackColor = System.Drawing.Color.LightGray
        Me.YesterdayTab.Cursor = System.Windows.Forms.Cursors.Hand
        Me.YesterdayTab.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.YesterdayTab.Location = New System.Drawing.Point(84, 118)
        Me.YesterdayTab.Name = "btnyesterday"
        Me.YesterdayTab.Size = New System.Drawing.Size(66, 20)
        Me.YesterdayTab.TabIndex = 269
        Me.YesterdayTab.Text = "Yesterday"
        Me.YesterdayTab.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.HintProvider.SetToolTip(Me.YesterdayTab, "Shows yesterday expenses")
        '
        'HoverMessage
        '
        Me.HoverMessage.AutoSize = True
        Me.HoverMessage.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.HoverMessage.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.HoverMessage.Location = New System.Drawing.Point(316, 121)
        Me.HoverMessage.Name = "lblhovermsg"
        Me.HoverMessage.Padding = New System.Windows.Forms.Padding(3)
        Me.HoverMessage.Size = New System.Drawing.Size(33, 21)
        Me.HoverMessage.TabIndex = 246
        Me.HoverMessage.Text = "----"
        Me.HoverMessage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.HoverMessage.Visible = False
        '
        'CategoryTabPanel
        '
        Me.CategoryTabPanel.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CategoryTabPanel.Controls.Add(Me.CategoryTab)
        Me.CategoryTabPanel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CategoryTabPanel.Location = New System.Drawing.Point(917, 158)
        Me.CategoryTabPanel.Name = "btntop1"
        Me.CategoryTabPanel.Size = New System.Drawing.Size(128, 30)
        Me.CategoryTabPanel.TabIndex = 256
        '
        'CategoryTab
        '
        Me.CategoryTab.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.CategoryTab.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CategoryTab.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.CategoryTab.ForeColor = System.Drawing.Color.White
        Me.CategoryTab.Location = New System.Drawing.Point(0, 0)
        Me.CategoryTab.Name = "btntop"
        Me.CategoryTab.Size = New System.Drawing.Size(128, 30)
        Me.CategoryTab.TabIndex = 150
        Me.CategoryTab.Text = "CATEGORYWISE"
        Me.CategoryTab.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.HintProvider.SetToolTip(Me.CategoryTab, "Shows top expenses of the selected period")
        '
        'ClientBox
        '
        Me.ClientBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ClientBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.ClientBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ClientBox.Location = New System.Drawing.Point(15, 27)
        Me.ClientBox.MaxLength = 100
        Me.ClientBox.Name = "txtclient"
        Me.ClientBox.Size = New System.Drawing.Size(245, 23)
        Me.ClientBox.TabIndex = 240
        '
        'Last7DaysTab
        '
        Me.Last7DaysTab.BackColor = System.Drawing.Color.LightGray
        Me.Last7DaysTab.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Last7DaysTab.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Last7DaysTab.Location = New System.Drawing.Point(156, 118)
        Me.Last7DaysTab.Name = "btn7days"
        Me.Last7DaysTab.Size = New System.Drawing.Size(66, 20)
        Me.Last7DaysTab.TabIndex = 268
        Me.Last7DaysTab.Text = "7 day(s)"
        Me.Last7DaysTab.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.HintProvider.SetToolTip(Me.Last7DaysTab, "Shows last 7 days expenses")
        '
        'SearchIcon
        '
        Me.SearchIcon.Image = ImageResources.IconIdea20
        Me.SearchIcon.Location = New System.Drawing.Point(916, 544)
        Me.SearchIcon.Name = "PictureBox1"
        Me.SearchIcon.Size = New System.Drawing.Size(20, 20)
        Me.SearchIcon.TabIndex = 263
        Me.SearchIcon.TabStop = False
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
        Me.SearchButton.Location = New System.Drawing.Point(737, 110)
        Me.SearchButton.Name = "btnsearch"
        Me.SearchButton.Size = New System.Drawing.Size(80, 35)
        Me.SearchButton.TabIndex = 247
        Me.SearchButton.Text = "Search"
        Me.SearchButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.HintProvider.SetToolTip(Me.SearchButton, "Click here to start search")
        Me.SearchButton.UseVisualStyleBackColor = False
        '
        'BottomBar
        '
        Me.BottomBar.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.BottomBar.Location = New System.Drawing.Point(-8, 676)
        Me.BottomBar.Name = "Panel4"
        Me.BottomBar.Size = New System.Drawing.Size(1200, 5)
        Me.BottomBar.TabIndex = 260
        '
        'TopBar
        '
        Me.TopBar.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.TopBar.Location = New System.Drawing.Point(0, -1)
        Me.TopBar.Name = "Panel2"
        Me.TopBar.Size = New System.Drawing.Size(1200, 5)
        Me.TopBar.TabIndex = 258
        '
        'TotalPanel
        '
        Me.TotalPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.TotalPanel.Controls.Add(Me.TotalLabel)
        Me.TotalPanel.Location = New System.Drawing.Point(916, 2)
        Me.TotalPanel.Name = "Panel3"
        Me.TotalPanel.Size = New System.Drawing.Size(268, 31)
        Me.TotalPanel.TabIndex = 259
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
        Me.HintProvider.SetToolTip(Me.TotalLabel, "Total ")
        '
        'PaymentModeBox
        '
        Me.PaymentModeBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.PaymentModeBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.PaymentModeBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PaymentModeBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.PaymentModeBox.FormattingEnabled = True
        Me.PaymentModeBox.Items.AddRange(New Object() {"Any", "Cash", "Cheque", "Card Payment", "Mobile Wallet", "Demand Draft", "Bank Transfer"})
        Me.PaymentModeBox.Location = New System.Drawing.Point(15, 76)
        Me.PaymentModeBox.MaxLength = 50
        Me.PaymentModeBox.Name = "cmbpaymode"
        Me.PaymentModeBox.Size = New System.Drawing.Size(245, 23)
        Me.PaymentModeBox.TabIndex = 243
        '
        'ToDatePicker
        '
        Me.ToDatePicker.CustomFormat = "dd-MMMM-yyyy"
        Me.ToDatePicker.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ToDatePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.ToDatePicker.Location = New System.Drawing.Point(658, 76)
        Me.ToDatePicker.Name = "dtpupto"
        Me.ToDatePicker.Size = New System.Drawing.Size(245, 23)
        Me.ToDatePicker.TabIndex = 245
        '
        'ToLabel
        '
        Me.ToLabel.AutoSize = True
        Me.ToLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ToLabel.Location = New System.Drawing.Point(655, 58)
        Me.ToLabel.Name = "Label24"
        Me.ToLabel.Size = New System.Drawing.Size(36, 15)
        Me.ToLabel.TabIndex = 249
        Me.ToLabel.Text = "Up to"
        '
        'FromDatePicker
        '
        Me.FromDatePicker.CustomFormat = "dd-MMMM-yyyy"
        Me.FromDatePicker.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.FromDatePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.FromDatePicker.Location = New System.Drawing.Point(337, 76)
        Me.FromDatePicker.Name = "dtpfrom"
        Me.FromDatePicker.Size = New System.Drawing.Size(245, 23)
        Me.FromDatePicker.TabIndex = 244
        '
        'FromLabel
        '
        Me.FromLabel.AutoSize = True
        Me.FromLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.FromLabel.Location = New System.Drawing.Point(334, 58)
        Me.FromLabel.Name = "Label1"
        Me.FromLabel.Size = New System.Drawing.Size(35, 15)
        Me.FromLabel.TabIndex = 250
        Me.FromLabel.Text = "From"
        '
        'ContactLabel
        '
        Me.ContactLabel.AutoSize = True
        Me.ContactLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ContactLabel.Location = New System.Drawing.Point(334, 9)
        Me.ContactLabel.Name = "Label4"
        Me.ContactLabel.Size = New System.Drawing.Size(68, 15)
        Me.ContactLabel.TabIndex = 253
        Me.ContactLabel.Text = "Contact No"
        '
        'CustomerLabel
        '
        Me.CustomerLabel.AutoSize = True
        Me.CustomerLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CustomerLabel.Location = New System.Drawing.Point(12, 9)
        Me.CustomerLabel.Name = "Label3"
        Me.CustomerLabel.Size = New System.Drawing.Size(59, 15)
        Me.CustomerLabel.TabIndex = 252
        Me.CustomerLabel.Text = "Customer"
        '
        'NarrationLabel
        '
        Me.NarrationLabel.AutoSize = True
        Me.NarrationLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.NarrationLabel.Location = New System.Drawing.Point(655, 9)
        Me.NarrationLabel.Name = "Label2"
        Me.NarrationLabel.Size = New System.Drawing.Size(113, 15)
        Me.NarrationLabel.TabIndex = 251
        Me.NarrationLabel.Text = "Narration / Remarks"
        '
        'DataGroup
        '
        Me.DataGroup.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGroup.Controls.Add(Me.LoadingImage)
        Me.DataGroup.Controls.Add(Me.NoRecordsImage)
        Me.DataGroup.Controls.Add(Me.ResultsGrid)
        Me.DataGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.DataGroup.Location = New System.Drawing.Point(12, 149)
        Me.DataGroup.Name = "GroupBoxData"
        Me.DataGroup.Size = New System.Drawing.Size(891, 520)
        Me.DataGroup.TabIndex = 255
        Me.DataGroup.TabStop = False
        Me.DataGroup.Text = "Payment Received"
        '
        'PaymentModeLabel
        '
        Me.PaymentModeLabel.AutoSize = True
        Me.PaymentModeLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.PaymentModeLabel.Location = New System.Drawing.Point(12, 58)
        Me.PaymentModeLabel.Name = "Label5"
        Me.PaymentModeLabel.Size = New System.Drawing.Size(88, 15)
        Me.PaymentModeLabel.TabIndex = 254
        Me.PaymentModeLabel.Text = "Payment Mode"
        '
        'SearchWorker
        '
        Me.SearchWorker.WorkerSupportsCancellation = True
        '
        'SerialNoColumn
        '
        Me.SerialNoColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.SerialNoColumn.DefaultCellStyle = DataGridViewCellStyle4
        Me.SerialNoColumn.HeaderText = "S.No."
        Me.SerialNoColumn.Name = "SerialNo"
        Me.SerialNoColumn.ReadOnly = True
        Me.SerialNoColumn.Width = 65
        '
        'DateColumn
        '
        Me.DateColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DateColumn.DataPropertyName = "TranDate1"
        DataGridViewCellStyle5.Format = "dd-MMM-yyyy"
        Me.DateColumn.DefaultCellStyle = DataGridViewCellStyle5
        Me.DateColumn.HeaderText = "Date"
        Me.DateColumn.Name = "TranDate"
        Me.DateColumn.ReadOnly = True
        '
        'ReceiptNoColumn
        '
        Me.ReceiptNoColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ReceiptNoColumn.DataPropertyName = "ReceiptNo"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.ReceiptNoColumn.DefaultCellStyle = DataGridViewCellStyle6
        Me.ReceiptNoColumn.HeaderText = "Receipt No."
        Me.ReceiptNoColumn.Name = "ReceiptNo"
        Me.ReceiptNoColumn.ReadOnly = True
        '
        'CustomerNameColumn
        '
        Me.CustomerNameColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.CustomerNameColumn.DataPropertyName = "FullName"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.CustomerNameColumn.DefaultCellStyle = DataGridViewCellStyle7
        Me.CustomerNameColumn.HeaderText = "Customer Name"
        Me.CustomerNameColumn.Name = "Type"
        Me.CustomerNameColumn.ReadOnly = True
        Me.CustomerNameColumn.Width = 200
        '
        'ContactNoColumn
        '
        Me.ContactNoColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ContactNoColumn.DataPropertyName = "MobileNo"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.ContactNoColumn.DefaultCellStyle = DataGridViewCellStyle8
        Me.ContactNoColumn.HeaderText = "Contact No"
        Me.ContactNoColumn.Name = "MobileNo"
        Me.ContactNoColumn.ReadOnly = True
        '
        'AmountColumn
        '
        Me.AmountColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.AmountColumn.DataPropertyName = "Amount"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.Format = "c"
        Me.AmountColumn.DefaultCellStyle = DataGridViewCellStyle9
        Me.AmountColumn.HeaderText = "Amount"
        Me.AmountColumn.Name = "Amount"
        Me.AmountColumn.ReadOnly = True
        Me.AmountColumn.Width = 90
        '
        'PayModeColumn
        '
        Me.PayModeColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.PayModeColumn.DataPropertyName = "PaymentMode"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.PayModeColumn.DefaultCellStyle = DataGridViewCellStyle10
        Me.PayModeColumn.HeaderText = "Pay Mode"
        Me.PayModeColumn.Name = "PayMode"
        Me.PayModeColumn.ReadOnly = True
        Me.PayModeColumn.Width = 125
        '
        'PaymentRefColumn
        '
        Me.PaymentRefColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.PaymentRefColumn.DataPropertyName = "PaymentRef"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.PaymentRefColumn.DefaultCellStyle = DataGridViewCellStyle11
        Me.PaymentRefColumn.HeaderText = "Payment Ref."
        Me.PaymentRefColumn.Name = "Number"
        Me.PaymentRefColumn.ReadOnly = True
        Me.PaymentRefColumn.Width = 125
        '
        'LinkedToColumn
        '
        Me.LinkedToColumn.DataPropertyName = "Remarks"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.LinkedToColumn.DefaultCellStyle = DataGridViewCellStyle12
        Me.LinkedToColumn.HeaderText = "Linked To"
        Me.LinkedToColumn.Name = "Remarks"
        Me.LinkedToColumn.ReadOnly = True
        Me.LinkedToColumn.Width = 300
        '
        'ClientPaymentHistoryForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1184, 681)
        Me.Controls.Add(Me.ListClients)
        Me.Controls.Add(Me.ResetButton)
        Me.Controls.Add(Me.ToolbarPanel)
        Me.Controls.Add(Me.QuickInfoLabel2)
        Me.Controls.Add(Me.PaidLabel2)
        Me.Controls.Add(Me.PaidLabel1)
        Me.Controls.Add(Me.QuickInfoLabel1)
        Me.Controls.Add(Me.QuickInfoHeading)
        Me.Controls.Add(Me.MonthTabPanel)
        Me.Controls.Add(Me.NarrationBox)
        Me.Controls.Add(Me.ContactBox)
        Me.Controls.Add(Me.PaidLabel3)
        Me.Controls.Add(Me.Last30DaysTab)
        Me.Controls.Add(Me.TodayTab)
        Me.Controls.Add(Me.YesterdayTab)
        Me.Controls.Add(Me.HoverMessage)
        Me.Controls.Add(Me.CategoryTabPanel)
        Me.Controls.Add(Me.ClientBox)
        Me.Controls.Add(Me.Last7DaysTab)
        Me.Controls.Add(Me.SearchIcon)
        Me.Controls.Add(Me.SearchButton)
        Me.Controls.Add(Me.BottomBar)
        Me.Controls.Add(Me.TopBar)
        Me.Controls.Add(Me.TotalPanel)
        Me.Controls.Add(Me.PaymentModeBox)
        Me.Controls.Add(Me.ToDatePicker)
        Me.Controls.Add(Me.ToLabel)
        Me.Controls.Add(Me.FromDatePicker)
        Me.Controls.Add(Me.FromLabel)
        Me.Controls.Add(Me.ContactLabel)
        Me.Controls.Add(Me.CustomerLabel)
        Me.Controls.Add(Me.NarrationLabel)
        Me.Controls.Add(Me.DataGroup)
        Me.Controls.Add(Me.PaymentModeLabel)
        Me.Controls.Add(Me.ExpenseChart)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmreportclientpayhis"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Customer Payment History - Report"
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
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ResultsGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MonthTabPanel.ResumeLayout(False)
        CType(Me.ExpenseChart, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CategoryTabPanel.ResumeLayout(False)
        CType(Me.SearchIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TotalPanel.ResumeLayout(False)
        Me.DataGroup.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ListClients As System.Windows.Forms.ListBox
    Friend WithEvents ResetButton As System.Windows.Forms.Button
    Friend WithEvents HintProvider As System.Windows.Forms.ToolTip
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
    Friend WithEvents LoadingImage As System.Windows.Forms.PictureBox
    Friend WithEvents NoRecordsImage As System.Windows.Forms.PictureBox
    Friend WithEvents ResultsGrid As System.Windows.Forms.DataGridView
    Friend WithEvents QuickInfoLabel2 As System.Windows.Forms.Label
    Friend WithEvents PaidLabel2 As System.Windows.Forms.Label
    Friend WithEvents PaidLabel1 As System.Windows.Forms.Label
    Friend WithEvents QuickInfoLabel1 As System.Windows.Forms.Label
    Friend WithEvents QuickInfoHeading As System.Windows.Forms.Label
    Friend WithEvents MonthTabPanel As System.Windows.Forms.Panel
    Friend WithEvents MonthTab As System.Windows.Forms.Label
    Friend WithEvents ExpenseChart As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents NarrationBox As System.Windows.Forms.TextBox
    Friend WithEvents ContactBox As System.Windows.Forms.TextBox
    Friend WithEvents PaidLabel3 As System.Windows.Forms.Label
    Friend WithEvents Last30DaysTab As System.Windows.Forms.Label
    Friend WithEvents TodayTab As System.Windows.Forms.Label
    Friend WithEvents YesterdayTab As System.Windows.Forms.Label
    Friend WithEvents HoverMessage As System.Windows.Forms.Label
    Friend WithEvents CategoryTabPanel As System.Windows.Forms.Panel
    Friend WithEvents CategoryTab As System.Windows.Forms.Label
    Friend WithEvents ClientBox As System.Windows.Forms.TextBox
    Friend WithEvents Last7DaysTab As System.Windows.Forms.Label
    Friend WithEvents SearchIcon As System.Windows.Forms.PictureBox
    Friend WithEvents SearchButton As System.Windows.Forms.Button
    Friend WithEvents BottomBar As System.Windows.Forms.Panel
    Friend WithEvents TopBar As System.Windows.Forms.Panel
    Friend WithEvents TotalPanel As System.Windows.Forms.Panel
    Friend WithEvents TotalLabel As System.Windows.Forms.Label
    Friend WithEvents PaymentModeBox As System.Windows.Forms.ComboBox
    Friend WithEvents ToDatePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents ToLabel As System.Windows.Forms.Label
    Friend WithEvents FromDatePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents FromLabel As System.Windows.Forms.Label
    Friend WithEvents ContactLabel As System.Windows.Forms.Label
    Friend WithEvents CustomerLabel As System.Windows.Forms.Label
    Friend WithEvents NarrationLabel As System.Windows.Forms.Label
    Friend WithEvents DataGroup As System.Windows.Forms.GroupBox
    Friend WithEvents PaymentModeLabel As System.Windows.Forms.Label
    Friend WithEvents SearchWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents SerialNoColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DateColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ReceiptNoColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CustomerNameColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ContactNoColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AmountColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PayModeColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PaymentRefColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LinkedToColumn As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
