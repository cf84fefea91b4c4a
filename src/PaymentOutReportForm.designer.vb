<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PaymentOutReportForm
    Inherits System.Windows.Forms.Form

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

    Private components As System.ComponentModel.IContainer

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
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PaymentOutReportForm))
        Me.ExportBarPanel = New System.Windows.Forms.Panel()
        Me.ExportButtonsPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.PrintButtonHolder = New System.Windows.Forms.Panel()
        Me.PrintIcon = New System.Windows.Forms.PictureBox()
        Me.EmailButtonHolder = New System.Windows.Forms.Panel()
        Me.EmailIcon = New System.Windows.Forms.PictureBox()
        Me.PdfButtonHolder = New System.Windows.Forms.Panel()
        Me.ExportPdfIcon = New System.Windows.Forms.PictureBox()
        Me.ExcelButtonHolder = New System.Windows.Forms.Panel()
        Me.ExportExcelIcon = New System.Windows.Forms.PictureBox()
        Me.ResultsGrid = New System.Windows.Forms.DataGridView()
        Me.SerialNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DateColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PaymentTypeColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TypeColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AmountColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PayModeColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PaymentRefColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RemarksColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.QuickInfoLabel2 = New System.Windows.Forms.Label()
        Me.PaidBankLabel = New System.Windows.Forms.Label()
        Me.PaidCashLabel = New System.Windows.Forms.Label()
        Me.QuickInfoLabel1 = New System.Windows.Forms.Label()
        Me.QuickInfoHeader = New System.Windows.Forms.Label()
        Me.MonthPanel = New System.Windows.Forms.Panel()
        Me.MonthWiseButton = New System.Windows.Forms.Label()
        Me.ExpenseChart = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.NarrationTextBox = New System.Windows.Forms.TextBox()
        Me.KeywordTextBox = New System.Windows.Forms.TextBox()
        Me.PaidOthersLabel = New System.Windows.Forms.Label()
        Me.Last30DaysButton = New System.Windows.Forms.Label()
        Me.TodayButton = New System.Windows.Forms.Label()
        Me.YesterdayButton = New System.Windows.Forms.Label()
        Me.CategoryPanel = New System.Windows.Forms.Panel()
        Me.CategoryWiseButton = New System.Windows.Forms.Label()
        Me.Last7DaysButton = New System.Windows.Forms.Label()
        Me.BottomAccentPanel = New System.Windows.Forms.Panel()
        Me.TopAccentPanel = New System.Windows.Forms.Panel()
        Me.TotalPanel = New System.Windows.Forms.Panel()
        Me.TotalLabel = New System.Windows.Forms.Label()
        Me.PaymentModeComboBox = New System.Windows.Forms.ComboBox()
        Me.SearchWorker = New System.ComponentModel.BackgroundWorker()
        Me.HelpTips = New System.Windows.Forms.ToolTip(Me.components)
        Me.ResetButton = New System.Windows.Forms.Button()
        Me.SearchButton = New System.Windows.Forms.Button()
        Me.ToDatePicker = New System.Windows.Forms.DateTimePicker()
        Me.UpToLabel = New System.Windows.Forms.Label()
        Me.FromDatePicker = New System.Windows.Forms.DateTimePicker()
        Me.FromLabel = New System.Windows.Forms.Label()
        Me.KeywordLabel = New System.Windows.Forms.Label()
        Me.PaymentTypeLabel = New System.Windows.Forms.Label()
        Me.NarrationLabel = New System.Windows.Forms.Label()
        Me.DataGroupBox = New System.Windows.Forms.GroupBox()
        Me.LoadingImage = New System.Windows.Forms.PictureBox()
        Me.NoRecordsImage = New System.Windows.Forms.PictureBox()
        Me.PaymentModeLabel = New System.Windows.Forms.Label()
        Me.QuickInfoIcon = New System.Windows.Forms.PictureBox()
        Me.PaymentTypeComboBox = New System.Windows.Forms.ComboBox()
        Me.ExportBarPanel.SuspendLayout()
        Me.ExportButtonsPanel.SuspendLayout()
        Me.PrintButtonHolder.SuspendLayout()
        CType(Me.PrintIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.EmailButtonHolder.SuspendLayout()
        CType(Me.EmailIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PdfButtonHolder.SuspendLayout()
        CType(Me.ExportPdfIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ExcelButtonHolder.SuspendLayout()
        CType(Me.ExportExcelIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ResultsGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MonthPanel.SuspendLayout()
        CType(Me.ExpenseChart, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CategoryPanel.SuspendLayout()
        Me.TotalPanel.SuspendLayout()
        Me.DataGroupBox.SuspendLayout()
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.QuickInfoIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ExportBarPanel
        '
        Me.ExportBarPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.ExportBarPanel.Controls.Add(Me.ExportButtonsPanel)
        Me.ExportBarPanel.Location = New System.Drawing.Point(916, 646)
        Me.ExportBarPanel.Name = "Panel5"
        Me.ExportBarPanel.Size = New System.Drawing.Size(268, 31)
        Me.ExportBarPanel.TabIndex = 261
        '
        'ExportButtonsPanel
        '
        Me.ExportButtonsPanel.ColumnCount = 4
        Me.ExportButtonsPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.ExportButtonsPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.ExportButtonsPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.ExportButtonsPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.ExportButtonsPanel.Controls.Add(Me.PrintButtonHolder, 3, 0)
        Me.ExportButtonsPanel.Controls.Add(Me.EmailButtonHolder, 2, 0)
        Me.ExportButtonsPanel.Controls.Add(Me.PdfButtonHolder, 1, 0)
        Me.ExportButtonsPanel.Controls.Add(Me.ExcelButtonHolder, 0, 0)
        Me.ExportButtonsPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ExportButtonsPanel.Location = New System.Drawing.Point(0, 0)
        Me.ExportButtonsPanel.Name = "TableLayoutPanel1"
        Me.ExportButtonsPanel.RowCount = 1
        Me.ExportButtonsPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.ExportButtonsPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 31.0!))
        Me.ExportButtonsPanel.Size = New System.Drawing.Size(268, 31)
        Me.ExportButtonsPanel.TabIndex = 0
        '
        'PrintButtonHolder
        '
        Me.PrintButtonHolder.Controls.Add(Me.PrintIcon)
        Me.PrintButtonHolder.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PrintButtonHolder.Location = New System.Drawing.Point(204, 3)
        Me.PrintButtonHolder.Name = "Panel9"
        Me.PrintButtonHolder.Size = New System.Drawing.Size(61, 25)
        Me.PrintButtonHolder.TabIndex = 3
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
        Me.HelpTips.SetToolTip(Me.PrintIcon, "Print search results")
        '
        'EmailButtonHolder
        '
        Me.EmailButtonHolder.Controls.Add(Me.EmailIcon)
        Me.EmailButtonHolder.Dock = System.Windows.Forms.DockStyle.Fill
        Me.EmailButtonHolder.Location = New System.Drawing.Point(137, 3)
        Me.EmailButtonHolder.Name = "Panel8"
        Me.EmailButtonHolder.Size = New System.Drawing.Size(61, 25)
        Me.EmailButtonHolder.TabIndex = 2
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
        Me.HelpTips.SetToolTip(Me.EmailIcon, "Send email with exported data as attachment")
        '
        'PdfButtonHolder
        '
        Me.PdfButtonHolder.Controls.Add(Me.ExportPdfIcon)
        Me.PdfButtonHolder.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PdfButtonHolder.Location = New System.Drawing.Point(70, 3)
        Me.PdfButtonHolder.Name = "Panel7"
        Me.PdfButtonHolder.Size = New System.Drawing.Size(61, 25)
        Me.PdfButtonHolder.TabIndex = 1
        '
        'ExportPdfIcon
        '
        Me.ExportPdfIcon.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ExportPdfIcon.Image = ImageResources.IconPdfWhite24
        Me.ExportPdfIcon.Location = New System.Drawing.Point(17, 1)
        Me.ExportPdfIcon.Name = "btnexportpdf"
        Me.ExportPdfIcon.Size = New System.Drawing.Size(24, 24)
        Me.ExportPdfIcon.TabIndex = 196
        Me.ExportPdfIcon.TabStop = False
        Me.HelpTips.SetToolTip(Me.ExportPdfIcon, "Export data in pdf format")
        '
        'ExcelButtonHolder
        '
        Me.ExcelButtonHolder.Controls.Add(Me.ExportExcelIcon)
        Me.ExcelButtonHolder.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ExcelButtonHolder.Location = New System.Drawing.Point(3, 3)
        Me.ExcelButtonHolder.Name = "Panel6"
        Me.ExcelButtonHolder.Size = New System.Drawing.Size(61, 25)
        Me.ExcelButtonHolder.TabIndex = 0
        '
        'ExportExcelIcon
        '
        Me.ExportExcelIcon.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ExportExcelIcon.Image = ImageResources.IconWhiteExcel24
        Me.ExportExcelIcon.Location = New System.Drawing.Point(15, 1)
        Me.ExportExcelIcon.Name = "btnexcelexport"
        Me.ExportExcelIcon.Size = New System.Drawing.Size(24, 24)
        Me.ExportExcelIcon.TabIndex = 195
        Me.ExportExcelIcon.TabStop = False
        Me.HelpTips.SetToolTip(Me.ExportExcelIcon, "Export data in excel format")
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
        Me.ResultsGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Padding = New System.Windows.Forms.Padding(0, 5, 5, 5)
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ResultsGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.ResultsGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ResultsGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SerialNoColumn, Me.DateColumn, Me.PaymentTypeColumn, Me.TypeColumn, Me.AmountColumn, Me.PayModeColumn, Me.PaymentRefColumn, Me.RemarksColumn})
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
        Me.ResultsGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.ResultsGrid.ShowCellErrors = False
        Me.ResultsGrid.ShowCellToolTips = False
        Me.ResultsGrid.ShowEditingIcon = False
        Me.ResultsGrid.ShowRowErrors = False
        Me.ResultsGrid.Size = New System.Drawing.Size(879, 492)
        Me.ResultsGrid.TabIndex = 163
        Me.ResultsGrid.TabStop = False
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
        Me.DateColumn.DataPropertyName = "Date"
        DataGridViewCellStyle5.Format = "dd-MMM-yyyy"
        Me.DateColumn.DefaultCellStyle = DataGridViewCellStyle5
        Me.DateColumn.HeaderText = "Date"
        Me.DateColumn.Name = "TranDate"
        Me.DateColumn.ReadOnly = True
        '
        'PaymentTypeColumn
        '
        Me.PaymentTypeColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.PaymentTypeColumn.DataPropertyName = "Type"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.PaymentTypeColumn.DefaultCellStyle = DataGridViewCellStyle6
        Me.PaymentTypeColumn.HeaderText = "Type"
        Me.PaymentTypeColumn.Name = "PaymentType"
        Me.PaymentTypeColumn.ReadOnly = True
        '
        'TypeColumn
        '
        Me.TypeColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.TypeColumn.DataPropertyName = "Name"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.TypeColumn.DefaultCellStyle = DataGridViewCellStyle7
        Me.TypeColumn.HeaderText = "Name"
        Me.TypeColumn.Name = "Type"
        Me.TypeColumn.ReadOnly = True
        Me.TypeColumn.Width = 200
        '
        'AmountColumn
        '
        Me.AmountColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.AmountColumn.DataPropertyName = "Amount"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Format = "c"
        Me.AmountColumn.DefaultCellStyle = DataGridViewCellStyle8
        Me.AmountColumn.HeaderText = "Amount"
        Me.AmountColumn.Name = "Amount"
        Me.AmountColumn.ReadOnly = True
        '
        'PayModeColumn
        '
        Me.PayModeColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.PayModeColumn.DataPropertyName = "PayMode"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.PayModeColumn.DefaultCellStyle = DataGridViewCellStyle9
        Me.PayModeColumn.HeaderText = "Pay Mode"
        Me.PayModeColumn.Name = "PayMode"
        Me.PayModeColumn.ReadOnly = True
        Me.PayModeColumn.Width = 125
        '
        'PaymentRefColumn
        '
        Me.PaymentRefColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.PaymentRefColumn.DataPropertyName = "PayRef"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.PaymentRefColumn.DefaultCellStyle = DataGridViewCellStyle10
        Me.PaymentRefColumn.HeaderText = "Payment Ref."
        Me.PaymentRefColumn.Name = "Number"
        Me.PaymentRefColumn.ReadOnly = True
        Me.PaymentRefColumn.Width = 125
        '
        'RemarksColumn
        '
        Me.RemarksColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.RemarksColumn.DataPropertyName = "Remarks"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.RemarksColumn.DefaultCellStyle = DataGridViewCellStyle11
        Me.RemarksColumn.HeaderText = "Remarks"
        Me.RemarksColumn.Name = "Remarks"
        Me.RemarksColumn.ReadOnly = True
        Me.RemarksColumn.Width = 300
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
        'PaidBankLabel
        '
        Me.PaidBankLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.PaidBankLabel.ForeColor = System.Drawing.Color.DimGray
        Me.PaidBankLabel.Location = New System.Drawing.Point(919, 54)
        Me.PaidBankLabel.Name = "lblpaid2"
        Me.PaidBankLabel.Size = New System.Drawing.Size(261, 18)
        Me.PaidBankLabel.TabIndex = 267
        Me.PaidBankLabel.Text = "---"
        Me.PaidBankLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PaidCashLabel
        '
        Me.PaidCashLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.PaidCashLabel.ForeColor = System.Drawing.Color.DimGray
        Me.PaidCashLabel.Location = New System.Drawing.Point(919, 35)
        Me.PaidCashLabel.Name = "lblpaid1"
        Me.PaidCashLabel.Size = New System.Drawing.Size(261, 19)
        Me.PaidCashLabel.TabIndex = 266
        Me.PaidCashLabel.Text = "---"
        Me.PaidCashLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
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
        'QuickInfoHeader
        '
        Me.QuickInfoHeader.AutoSize = True
        Me.QuickInfoHeader.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QuickInfoHeader.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.QuickInfoHeader.Location = New System.Drawing.Point(942, 545)
        Me.QuickInfoHeader.Name = "Label8"
        Me.QuickInfoHeader.Size = New System.Drawing.Size(66, 17)
        Me.QuickInfoHeader.TabIndex = 264
        Me.QuickInfoHeader.Text = "Quick Info"
        '
        'MonthPanel
        '
        Me.MonthPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.MonthPanel.Controls.Add(Me.MonthWiseButton)
        Me.MonthPanel.Location = New System.Drawing.Point(1045, 158)
        Me.MonthPanel.Name = "Panel10"
        Me.MonthPanel.Size = New System.Drawing.Size(127, 30)
        Me.MonthPanel.TabIndex = 257
        '
        'MonthWiseButton
        '
        Me.MonthWiseButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.MonthWiseButton.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.MonthWiseButton.Location = New System.Drawing.Point(0, 0)
        Me.MonthWiseButton.Name = "btnmonth"
        Me.MonthWiseButton.Size = New System.Drawing.Size(127, 30)
        Me.MonthWiseButton.TabIndex = 150
        Me.MonthWiseButton.Text = "MONTHWISE"
        Me.MonthWiseButton.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.HelpTips.SetToolTip(Me.MonthWiseButton, "Shows expenses monthwise from selected period")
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
        'NarrationTextBox
        '
        Me.NarrationTextBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.NarrationTextBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.NarrationTextBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.NarrationTextBox.Location = New System.Drawing.Point(658, 27)
        Me.NarrationTextBox.MaxLength = 50
        Me.NarrationTextBox.Name = "txtnarration"
        Me.NarrationTextBox.Size = New System.Drawing.Size(245, 23)
        Me.NarrationTextBox.TabIndex = 2
        '
        'KeywordTextBox
        '
        Me.KeywordTextBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.KeywordTextBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.KeywordTextBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.KeywordTextBox.Location = New System.Drawing.Point(337, 27)
        Me.KeywordTextBox.MaxLength = 50
        Me.KeywordTextBox.Name = "txtkeyword"
        Me.KeywordTextBox.Size = New System.Drawing.Size(245, 23)
        Me.KeywordTextBox.TabIndex = 1
        '
        'PaidOthersLabel
        '
        Me.PaidOthersLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.PaidOthersLabel.ForeColor = System.Drawing.Color.DimGray
        Me.PaidOthersLabel.Location = New System.Drawing.Point(919, 72)
        Me.PaidOthersLabel.Name = "lblpaid3"
        Me.PaidOthersLabel.Size = New System.Drawing.Size(261, 18)
        Me.PaidOthersLabel.TabIndex = 272
        Me.PaidOthersLabel.Text = "---"
        Me.PaidOthersLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Last30DaysButton
        '
        Me.Last30DaysButton.BackColor = System.Drawing.Color.LightGray
        Me.Last30DaysButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Last30DaysButton.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Last30DaysButton.Location = New System.Drawing.Point(228, 118)
        Me.Last30DaysButton.Name = "btn30days"
        Me.Last30DaysButton.Size = New System.Drawing.Size(66, 20)
        Me.Last30DaysButton.TabIndex = 271
        Me.Last30DaysButton.Text = "30 day(s)"
        Me.Last30DaysButton.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.HelpTips.SetToolTip(Me.Last30DaysButton, "Shows last 30 days expenses")
        '
        'TodayButton
        '
        Me.TodayButton.BackColor = System.Drawing.Color.LightGray
        Me.TodayButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TodayButton.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TodayButton.Location = New System.Drawing.Point(12, 118)
        Me.TodayButton.Name = "btntoday"
        Me.TodayButton.Size = New System.Drawing.Size(66, 20)
        Me.TodayButton.TabIndex = 270
        Me.TodayButton.Text = "Today"
        Me.TodayButton.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.HelpTips.SetToolTip(Me.TodayButton, "Shows today expenses")
        '
        'YesterdayButton
        '
        Me.YesterdayButton.BackColor = System.Drawing.Color.LightGray
        Me.YesterdayButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.YesterdayButton.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.YesterdayButton.Location = New System.Drawing.Point(84, 118)
        Me.YesterdayButton.Name = "btnyesterday"
        Me.YesterdayButton.Size = New System.Drawing.Size(66, 20)
        Me.YesterdayButton.TabIndex = 269
        Me.YesterdayButton.Text = "Yesterday"
        Me.YesterdayButton.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.HelpTips.SetToolTip(Me.YesterdayButton, "Shows yesterday expenses")
        '
        'CategoryPanel
        '
        Me.CategoryPanel.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CategoryPanel.Controls.Add(Me.CategoryWiseButton)
        Me.CategoryPanel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CategoryPanel.Location = New System.Drawing.Point(917, 158)
        Me.CategoryPanel.Name = "btntop1"
        Me.CategoryPanel.Size = New System.Drawing.Size(128, 30)
        Me.CategoryPanel.TabIndex = 256
        '
        'CategoryWiseButton
        '
        Me.CategoryWiseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.CategoryWiseButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CategoryWiseButton.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.CategoryWiseButton.ForeColor = System.Drawing.Color.White
        Me.CategoryWiseButton.Location = New System.Drawing.Point(0, 0)
        Me.CategoryWiseButton.Name = "btntop"
        Me.CategoryWiseButton.Size = New System.Drawing.Size(128, 30)
        Me.CategoryWiseButton.TabIndex = 150
        Me.CategoryWiseButton.Text = "CATEGORYWISE"
        Me.CategoryWiseButton.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.HelpTips.SetToolTip(Me.CategoryWiseButton, "Shows top expenses of the selected period")
        '
        'Last7DaysButton
        '
        Me.Last7DaysButton.BackColor = System.Drawing.Color.LightGray
        Me.Last7DaysButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Last7DaysButton.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Last7DaysButton.Location = New System.Drawing.Point(156, 118)
        Me.Last7DaysButton.Name = "btn7days"
        Me.Last7DaysButton.Size = New System.Drawing.Size(66, 20)
        Me.Last7DaysButton.TabIndex = 268
        Me.Last7DaysButton.Text = "7 day(s)"
        Me.Last7DaysButton.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.HelpTips.SetToolTip(Me.Last7DaysButton, "Shows last 7 days expenses")
        '
        'BottomAccentPanel
        '
        Me.BottomAccentPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.BottomAccentPanel.Location = New System.Drawing.Point(-8, 676)
        Me.BottomAccentPanel.Name = "Panel4"
        Me.BottomAccentPanel.Size = New System.Drawing.Size(1200, 5)
        Me.BottomAccentPanel.TabIndex = 260
        '
        'TopAccentPanel
        '
        Me.TopAccentPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.TopAccentPanel.Location = New System.Drawing.Point(0, -1)
        Me.TopAccentPanel.Name = "Panel2"
        Me.TopAccentPanel.Size = New System.Drawing.Size(1200, 5)
        Me.TopAccentPanel.TabIndex = 258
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
        Me.HelpTips.SetToolTip(Me.TotalLabel, "Total ")
        '
        'PaymentModeComboBox
        '
        Me.PaymentModeComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.PaymentModeComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.PaymentModeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PaymentModeComboBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.PaymentModeComboBox.FormattingEnabled = True
        Me.PaymentModeComboBox.Items.AddRange(New Object() {"Any", "Cash", "Cheque", "Card Payment", "Mobile Wallet", "Demand Draft", "Bank Transfer"})
        Me.PaymentModeComboBox.Location = New System.Drawing.Point(15, 76)
        Me.PaymentModeComboBox.MaxLength = 50
        Me.PaymentModeComboBox.Name = "cmbpaymode"
        Me.PaymentModeComboBox.Size = New System.Drawing.Size(245, 23)
        Me.PaymentModeComboBox.TabIndex = 3
        '
        'SearchWorker
        '
        Me.SearchWorker.WorkerSupportsCancellation = True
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
        Me.ResetButton.TabIndex = 7
        Me.ResetButton.Text = "Reset"
        Me.ResetButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.HelpTips.SetToolTip(Me.ResetButton, "Click here to reset search filters")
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
        Me.SearchButton.Location = New System.Drawing.Point(737, 110)
        Me.SearchButton.Name = "btnsearch"
        Me.SearchButton.Size = New System.Drawing.Size(80, 35)
        Me.SearchButton.TabIndex = 6
        Me.SearchButton.Text = "Search"
        Me.SearchButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.HelpTips.SetToolTip(Me.SearchButton, "Click here to start search")
        Me.SearchButton.UseVisualStyleBackColor = False
        '
        'ToDatePicker
        '
        Me.ToDatePicker.CustomFormat = "dd-MMMM-yyyy"
        Me.ToDatePicker.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ToDatePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.ToDatePicker.Location = New System.Drawing.Point(658, 76)
        Me.ToDatePicker.Name = "dtpupto"
        Me.ToDatePicker.Size = New System.Drawing.Size(245, 23)
        Me.ToDatePicker.TabIndex = 5
        '
        'UpToLabel
        '
        Me.UpToLabel.AutoSize = True
        Me.UpToLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UpToLabel.Location = New System.Drawing.Point(655, 58)
        Me.UpToLabel.Name = "Label24"
        Me.UpToLabel.Size = New System.Drawing.Size(36, 15)
        Me.UpToLabel.TabIndex = 249
        Me.UpToLabel.Text = "Up to"
        '
        'FromDatePicker
        '
        Me.FromDatePicker.CustomFormat = "dd-MMMM-yyyy"
        Me.FromDatePicker.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.FromDatePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.FromDatePicker.Location = New System.Drawing.Point(337, 76)
        Me.FromDatePicker.Name = "dtpfrom"
        Me.FromDatePicker.Size = New System.Drawing.Size(245, 23)
        Me.FromDatePicker.TabIndex = 4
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
        'KeywordLabel
        '
        Me.KeywordLabel.AutoSize = True
        Me.KeywordLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.KeywordLabel.Location = New System.Drawing.Point(334, 9)
        Me.KeywordLabel.Name = "Label4"
        Me.KeywordLabel.Size = New System.Drawing.Size(53, 15)
        Me.KeywordLabel.TabIndex = 253
        Me.KeywordLabel.Text = "Keyword"
        '
        'PaymentTypeLabel
        '
        Me.PaymentTypeLabel.AutoSize = True
        Me.PaymentTypeLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.PaymentTypeLabel.Location = New System.Drawing.Point(12, 9)
        Me.PaymentTypeLabel.Name = "Label3"
        Me.PaymentTypeLabel.Size = New System.Drawing.Size(81, 15)
        Me.PaymentTypeLabel.TabIndex = 252
        Me.PaymentTypeLabel.Text = "Payment Type"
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
        'DataGroupBox
        '
        Me.DataGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGroupBox.Controls.Add(Me.LoadingImage)
        Me.DataGroupBox.Controls.Add(Me.NoRecordsImage)
        Me.DataGroupBox.Controls.Add(Me.ResultsGrid)
        Me.DataGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.DataGroupBox.Location = New System.Drawing.Point(12, 149)
        Me.DataGroupBox.Name = "GroupBoxData"
        Me.DataGroupBox.Size = New System.Drawing.Size(891, 520)
        Me.DataGroupBox.TabIndex = 255
        Me.DataGroupBox.TabStop = False
        Me.DataGroupBox.Text = "Payment Out Record(s)"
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
        'QuickInfoIcon
        '
        Me.QuickInfoIcon.Image = ImageResources.IconIdea20
        Me.QuickInfoIcon.Location = New System.Drawing.Point(916, 544)
        Me.QuickInfoIcon.Name = "PictureBox1"
        Me.QuickInfoIcon.Size = New System.Drawing.Size(20, 20)
        Me.QuickInfoIcon.TabIndex = 263
        Me.QuickInfoIcon.TabStop = False
        '
        'PaymentTypeComboBox
        '
        Me.PaymentTypeComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.PaymentTypeComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.PaymentTypeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PaymentTypeComboBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.PaymentTypeComboBox.FormattingEnabled = True
        Me.PaymentTypeComboBox.Items.AddRange(New Object() {"Any", "Expense", "Supplier", "Staff"})
        Me.PaymentTypeComboBox.Location = New System.Drawing.Point(15, 27)
        Me.PaymentTypeComboBox.MaxLength = 50
        Me.PaymentTypeComboBox.Name = "cmbtype"
        Me.PaymentTypeComboBox.Size = New System.Drawing.Size(245, 23)
        Me.PaymentTypeComboBox.TabIndex = 0
        '
        'PaymentOutReportForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1184, 681)
        Me.Controls.Add(Me.PaymentTypeComboBox)
        Me.Controls.Add(Me.ResetButton)
        Me.Controls.Add(Me.ExportBarPanel)
        Me.Controls.Add(Me.QuickInfoLabel2)
        Me.Controls.Add(Me.PaidBankLabel)
        Me.Controls.Add(Me.PaidCashLabel)
        Me.Controls.Add(Me.QuickInfoLabel1)
        Me.Controls.Add(Me.QuickInfoHeader)
        Me.Controls.Add(Me.MonthPanel)
        Me.Controls.Add(Me.NarrationTextBox)
        Me.Controls.Add(Me.KeywordTextBox)
        Me.Controls.Add(Me.PaidOthersLabel)
        Me.Controls.Add(Me.Last30DaysButton)
        Me.Controls.Add(Me.TodayButton)
        Me.Controls.Add(Me.YesterdayButton)
        Me.Controls.Add(Me.CategoryPanel)
        Me.Controls.Add(Me.Last7DaysButton)
        Me.Controls.Add(Me.QuickInfoIcon)
        Me.Controls.Add(Me.SearchButton)
        Me.Controls.Add(Me.BottomAccentPanel)
        Me.Controls.Add(Me.TopAccentPanel)
        Me.Controls.Add(Me.TotalPanel)
        Me.Controls.Add(Me.PaymentModeComboBox)
        Me.Controls.Add(Me.ToDatePicker)
        Me.Controls.Add(Me.UpToLabel)
        Me.Controls.Add(Me.FromDatePicker)
        Me.Controls.Add(Me.FromLabel)
        Me.Controls.Add(Me.KeywordLabel)
        Me.Controls.Add(Me.PaymentTypeLabel)
        Me.Controls.Add(Me.NarrationLabel)
        Me.Controls.Add(Me.DataGroupBox)
        Me.Controls.Add(Me.PaymentModeLabel)
        Me.Controls.Add(Me.ExpenseChart)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmreportpaymentout"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Payment Out / Paid-Out - Report"
        Me.ExportBarPanel.ResumeLayout(False)
        Me.ExportButtonsPanel.ResumeLayout(False)
        Me.PrintButtonHolder.ResumeLayout(False)
        CType(Me.PrintIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.EmailButtonHolder.ResumeLayout(False)
        CType(Me.EmailIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PdfButtonHolder.ResumeLayout(False)
        CType(Me.ExportPdfIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ExcelButtonHolder.ResumeLayout(False)
        CType(Me.ExportExcelIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ResultsGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MonthPanel.ResumeLayout(False)
        CType(Me.ExpenseChart, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CategoryPanel.ResumeLayout(False)
        Me.TotalPanel.ResumeLayout(False)
        Me.DataGroupBox.ResumeLayout(False)
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QuickInfoIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ResetButton As System.Windows.Forms.Button
    Friend WithEvents HelpTips As System.Windows.Forms.ToolTip
    Friend WithEvents ExportBarPanel As System.Windows.Forms.Panel
    Friend WithEvents ExportButtonsPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents PrintButtonHolder As System.Windows.Forms.Panel
    Friend WithEvents PrintIcon As System.Windows.Forms.PictureBox
    Friend WithEvents EmailButtonHolder As System.Windows.Forms.Panel
    Friend WithEvents EmailIcon As System.Windows.Forms.PictureBox
    Friend WithEvents PdfButtonHolder As System.Windows.Forms.Panel
    Friend WithEvents ExportPdfIcon As System.Windows.Forms.PictureBox
    Friend WithEvents ExcelButtonHolder As System.Windows.Forms.Panel
    Friend WithEvents ExportExcelIcon As System.Windows.Forms.PictureBox
    Friend WithEvents LoadingImage As System.Windows.Forms.PictureBox
    Friend WithEvents NoRecordsImage As System.Windows.Forms.PictureBox
    Friend WithEvents ResultsGrid As System.Windows.Forms.DataGridView
    Friend WithEvents QuickInfoLabel2 As System.Windows.Forms.Label
    Friend WithEvents PaidBankLabel As System.Windows.Forms.Label
    Friend WithEvents PaidCashLabel As System.Windows.Forms.Label
    Friend WithEvents QuickInfoLabel1 As System.Windows.Forms.Label
    Friend WithEvents QuickInfoHeader As System.Windows.Forms.Label
    Friend WithEvents MonthPanel As System.Windows.Forms.Panel
    Friend WithEvents MonthWiseButton As System.Windows.Forms.Label
    Friend WithEvents ExpenseChart As Global.System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents NarrationTextBox As System.Windows.Forms.TextBox
    Friend WithEvents KeywordTextBox As System.Windows.Forms.TextBox
    Friend WithEvents PaidOthersLabel As System.Windows.Forms.Label
    Friend WithEvents Last30DaysButton As System.Windows.Forms.Label
    Friend WithEvents TodayButton As System.Windows.Forms.Label
    Friend WithEvents YesterdayButton As System.Windows.Forms.Label
    Friend WithEvents CategoryPanel As System.Windows.Forms.Panel
    Friend WithEvents CategoryWiseButton As System.Windows.Forms.Label
    Friend WithEvents Last7DaysButton As System.Windows.Forms.Label
    Friend WithEvents QuickInfoIcon As System.Windows.Forms.PictureBox
    Friend WithEvents SearchButton As System.Windows.Forms.Button
    Friend WithEvents BottomAccentPanel As System.Windows.Forms.Panel
    Friend WithEvents TopAccentPanel As System.Windows.Forms.Panel
    Friend WithEvents TotalPanel As System.Windows.Forms.Panel
    Friend WithEvents TotalLabel As System.Windows.Forms.Label
    Friend WithEvents PaymentModeComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents SearchWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents ToDatePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents UpToLabel As System.Windows.Forms.Label
    Friend WithEvents FromDatePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents FromLabel As System.Windows.Forms.Label
    Friend WithEvents KeywordLabel As System.Windows.Forms.Label
    Friend WithEvents PaymentTypeLabel As System.Windows.Forms.Label
    Friend WithEvents NarrationLabel As System.Windows.Forms.Label
    Friend WithEvents DataGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents PaymentModeLabel As System.Windows.Forms.Label
    Friend WithEvents PaymentTypeComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents SerialNoColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DateColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PaymentTypeColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TypeColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AmountColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PayModeColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PaymentRefColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RemarksColumn As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
