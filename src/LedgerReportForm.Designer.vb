Partial Class LedgerReportForm
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LedgerReportForm))
        Me.ResultsGrid = New System.Windows.Forms.DataGridView()
        Me.TotalLabel2 = New System.Windows.Forms.Label()
        Me.ActionBarLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.PrintPanel2 = New System.Windows.Forms.Panel()
        Me.PrintButton2 = New System.Windows.Forms.PictureBox()
        Me.EmailPanel2 = New System.Windows.Forms.Panel()
        Me.EmailButton = New System.Windows.Forms.PictureBox()
        Me.PdfPanel = New System.Windows.Forms.Panel()
        Me.PdfExportButton = New System.Windows.Forms.PictureBox()
        Me.ContentPanel = New System.Windows.Forms.Panel()
        Me.ExcelExportButton = New System.Windows.Forms.PictureBox()
        Me.Last30DaysLabel = New System.Windows.Forms.Label()
        Me.TodayLabel = New System.Windows.Forms.Label()
        Me.YesterdayLabel = New System.Windows.Forms.Label()
        Me.Last7DaysLabel = New System.Windows.Forms.Label()
        Me.ToDatePicker = New System.Windows.Forms.DateTimePicker()
        Me.TitleLabel = New System.Windows.Forms.Label()
        Me.FilterPanel = New System.Windows.Forms.Panel()
        Me.SummaryPanel = New System.Windows.Forms.Panel()
        Me.TablePanel = New System.Windows.Forms.Panel()
        Me.ButtonPanel = New System.Windows.Forms.Panel()
        Me.HelpToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.ResetButton = New System.Windows.Forms.Button()
        Me.SearchButton = New System.Windows.Forms.Button()
        Me.SearchWorker = New System.ComponentModel.BackgroundWorker()
        Me.FromDatePicker = New System.Windows.Forms.DateTimePicker()
        Me.DataGroupBox = New System.Windows.Forms.GroupBox()
        Me.LoadingImage = New System.Windows.Forms.PictureBox()
        Me.NoRecordsImage = New System.Windows.Forms.PictureBox()
        Me.HeadingLabel = New System.Windows.Forms.Label()
        Me.RecordDateColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TranDateColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PayModeColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AmountColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BalanceColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.ResultsGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ActionBarLayout.SuspendLayout()
        Me.PrintPanel2.SuspendLayout()
        CType(Me.PrintButton2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.EmailPanel2.SuspendLayout()
        CType(Me.EmailButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PdfPanel.SuspendLayout()
        CType(Me.PdfExportButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContentPanel.SuspendLayout()
        CType(Me.ExcelExportButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FilterPanel.SuspendLayout()
        Me.TablePanel.SuspendLayout()
        Me.DataGroupBox.SuspendLayout()
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataGridView1
        '
        Me.ResultsGrid.AllowUserToAddRows = False
        Me.ResultsGrid.AllowUserToDeleteRows = False
        Me.ResultsGrid.AllowUserToResizeColumns = False
        Me.ResultsGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.ResultsGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle3
        Me.ResultsGrid.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.ResultsGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ResultsGrid.CausesValidation = False
        Me.ResultsGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle1.Padding = New System.Windows.Forms.Padding(0, 5, 5, 5)
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ResultsGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.ResultsGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ResultsGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.RecordDateColumn, Me.TranDateColumn, Me.PayModeColumn, Me.AmountColumn, Me.BalanceColumn2})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ResultsGrid.DefaultCellStyle = DataGridViewCellStyle2
        Me.ResultsGrid.EnableHeadersVisualStyles = False
        Me.ResultsGrid.Location = New System.Drawing.Point(6, 18)
        Me.ResultsGrid.Name = "DataGridView1"
        Me.ResultsGrid.ReadOnly = True
        Me.ResultsGrid.RowHeadersVisible = False
        Me.ResultsGrid.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.ResultsGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.ResultsGrid.ShowCellErrors = False
        Me.ResultsGrid.ShowCellToolTips = False
        Me.ResultsGrid.ShowEditingIcon = False
        Me.ResultsGrid.ShowRowErrors = False
        Me.ResultsGrid.Size = New System.Drawing.Size(882, 505)
        Me.ResultsGrid.TabIndex = 169
        Me.ResultsGrid.TabStop = False
        '
        'lbltotal
        '
        Me.TotalLabel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.TotalLabel2.Font = New System.Drawing.Font("Segoe UI", 15.0!)
        Me.TotalLabel2.ForeColor = System.Drawing.Color.White
        Me.TotalLabel2.Location = New System.Drawing.Point(3, 2)
        Me.TotalLabel2.Name = "lbltotal"
        Me.TotalLabel2.Size = New System.Drawing.Size(258, 25)
        Me.TotalLabel2.TabIndex = 175
        Me.TotalLabel2.Text = "0.00"
        Me.TotalLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.HelpToolTip.SetToolTip(Me.TotalLabel2, "Total ")
        '
        'TableLayoutPanel1
        '
        Me.ActionBarLayout.ColumnCount = 4
        Me.ActionBarLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.ActionBarLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.ActionBarLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.ActionBarLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.ActionBarLayout.Controls.Add(Me.PrintPanel2, 3, 0)
        Me.ActionBarLayout.Controls.Add(Me.EmailPanel2, 2, 0)
        Me.ActionBarLayout.Controls.Add(Me.PdfPanel, 1, 0)
        Me.ActionBarLayout.Controls.Add(Me.ContentPanel, 0, 0)
        Me.ActionBarLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ActionBarLayout.Location = New System.Drawing.Point(0, 0)
        Me.ActionBarLayout.Name = "TableLayoutPanel1"
        Me.ActionBarLayout.RowCount = 1
        Me.ActionBarLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.ActionBarLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 31.0!))
        Me.ActionBarLayout.Size = New System.Drawing.Size(268, 31)
        Me.ActionBarLayout.TabIndex = 0
        '
        'Panel9
        '
        Me.PrintPanel2.Controls.Add(Me.PrintButton2)
        Me.PrintPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PrintPanel2.Location = New System.Drawing.Point(204, 3)
        Me.PrintPanel2.Name = "Panel9"
        Me.PrintPanel2.Size = New System.Drawing.Size(61, 25)
        Me.PrintPanel2.TabIndex = 3
        '
        'btnprint
        '
        Me.PrintButton2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PrintButton2.Image = ImageResources.IconPrintWhite241
        Me.PrintButton2.Location = New System.Drawing.Point(19, 1)
        Me.PrintButton2.Name = "btnprint"
        Me.PrintButton2.Size = New System.Drawing.Size(24, 24)
        Me.PrintButton2.TabIndex = 194
        Me.PrintButton2.TabStop = False
        Me.HelpToolTip.SetToolTip(Me.PrintButton2, "Print search results")
        '
        'Panel8
        '
        Me.EmailPanel2.Controls.Add(Me.EmailButton)
        Me.EmailPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.EmailPanel2.Location = New System.Drawing.Point(137, 3)
        Me.EmailPanel2.Name = "Panel8"
        Me.EmailPanel2.Size = New System.Drawing.Size(61, 25)
        Me.EmailPanel2.TabIndex = 2
        '
        'btnemail
        '
        Me.EmailButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.EmailButton.Image = ImageResources.IconEmail24
        Me.EmailButton.Location = New System.Drawing.Point(20, 1)
        Me.EmailButton.Name = "btnemail"
        Me.EmailButton.Size = New System.Drawing.Size(24, 24)
        Me.EmailButton.TabIndex = 197
        Me.EmailButton.TabStop = False
        Me.HelpToolTip.SetToolTip(Me.EmailButton, "Send email with exported data as attachment")
        '
        'Panel7
        '
        Me.PdfPanel.Controls.Add(Me.PdfExportButton)
        Me.PdfPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PdfPanel.Location = New System.Drawing.Point(70, 3)
        Me.PdfPanel.Name = "Panel7"
        Me.PdfPanel.Size = New System.Drawing.Size(61, 25)
        Me.PdfPanel.TabIndex = 1
        '
        'btnexportpdf
        '
        Me.PdfExportButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PdfExportButton.Image = ImageResources.IconPdfWhite24
        Me.PdfExportButton.Location = New System.Drawing.Point(17, 1)
        Me.PdfExportButton.Name = "btnexportpdf"
        Me.PdfExportButton.Size = New System.Drawing.Size(24, 24)
        Me.PdfExportButton.TabIndex = 196
        Me.PdfExportButton.TabStop = False
        Me.HelpToolTip.SetToolTip(Me.PdfExportButton, "Export data in pdf format")
        '
        'Panel6
        '
        Me.ContentPanel.Controls.Add(Me.ExcelExportButton)
        Me.ContentPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ContentPanel.Location = New System.Drawing.Point(3, 3)
        Me.ContentPanel.Name = "Panel6"
        Me.ContentPanel.Size = New System.Drawing.Size(61, 25)
        Me.ContentPanel.TabIndex = 0
        '
        'btnexcelexport
        '
        Me.ExcelExportButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ExcelExportButton.Image = ImageResources.IconWhiteExcel24
        Me.ExcelExportButton.Location = New System.Drawing.Point(15, 1)
        Me.ExcelExportButton.Name = "btnexcelexport"
        Me.ExcelExportButton.Size = New System.Drawing.Size(24, 24)
        Me.ExcelExportButton.TabIndex = 195
        Me.ExcelExportButton.TabStop = False
        Me.HelpToolTip.SetToolTip(Me.ExcelExportButton, "Export data in excel format")
        '
        'btn30days
        '
        Me.Last30DaysLabel.BackColor = System.Drawing.Color.LightGray
        Me.Last30DaysLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Last30DaysLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Last30DaysLabel.Location = New System.Drawing.Point(267, 71)
        Me.Last30DaysLabel.Name = "btn30days"
        Me.Last30DaysLabel.Size = New System.Drawing.Size(66, 20)
        Me.Last30DaysLabel.TabIndex = 259
        Me.Last30DaysLabel.Text = "30 day(s)"
        Me.Last30DaysLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.HelpToolTip.SetToolTip(Me.Last30DaysLabel, "Shows last 30 days expenses")
        '
        'btntoday
        '
        Me.TodayLabel.BackColor = System.Drawing.Color.LightGray
        Me.TodayLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TodayLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TodayLabel.Location = New System.Drawing.Point(51, 71)
        Me.TodayLabel.Name = "btntoday"
        Me.TodayLabel.Size = New System.Drawing.Size(66, 20)
        Me.TodayLabel.TabIndex = 258
        Me.TodayLabel.Text = "Today"
        Me.TodayLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.HelpToolTip.SetToolTip(Me.TodayLabel, "Shows today expenses")
        '
        'btnyesterday
        '
        Me.YesterdayLabel.BackColor = System.Drawing.Color.LightGray
        Me.YesterdayLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.YesterdayLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.YesterdayLabel.Location = New System.Drawing.Point(123, 71)
        Me.YesterdayLabel.Name = "btnyesterday"
        Me.YesterdayLabel.Size = New System.Drawing.Size(66, 20)
        Me.YesterdayLabel.TabIndex = 257
        Me.YesterdayLabel.Text = "Yesterday"
        Me.YesterdayLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.HelpToolTip.SetToolTip(Me.YesterdayLabel, "Shows yesterday expenses")
        '
        'btn7days
        '
        Me.Last7DaysLabel.BackColor = System.Drawing.Color.LightGray
        Me.Last7DaysLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Last7DaysLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Last7DaysLabel.Location = New System.Drawing.Point(195, 71)
        Me.Last7DaysLabel.Name = "btn7days"
        Me.Last7DaysLabel.Size = New System.Drawing.Size(66, 20)
        Me.Last7DaysLabel.TabIndex = 256
        Me.Last7DaysLabel.Text = "7 day(s)"
        Me.Last7DaysLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.HelpToolTip.SetToolTip(Me.Last7DaysLabel, "Shows last 7 days expenses")
        '
        'dtpupto
        '
        Me.ToDatePicker.CustomFormat = "dd-MMMM-yyyy"
        Me.ToDatePicker.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ToDatePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.ToDatePicker.Location = New System.Drawing.Point(359, 35)
        Me.ToDatePicker.Name = "dtpupto"
        Me.ToDatePicker.Size = New System.Drawing.Size(245, 23)
        Me.ToDatePicker.TabIndex = 240
        '
        'Label1
        '
        Me.TitleLabel.AutoSize = True
        Me.TitleLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TitleLabel.Location = New System.Drawing.Point(48, 17)
        Me.TitleLabel.Name = "Label1"
        Me.TitleLabel.Size = New System.Drawing.Size(35, 15)
        Me.TitleLabel.TabIndex = 244
        Me.TitleLabel.Text = "From"
        '
        'Panel5
        '
        Me.FilterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.FilterPanel.Controls.Add(Me.ActionBarLayout)
        Me.FilterPanel.Location = New System.Drawing.Point(646, 645)
        Me.FilterPanel.Name = "Panel5"
        Me.FilterPanel.Size = New System.Drawing.Size(268, 31)
        Me.FilterPanel.TabIndex = 251
        '
        'Panel2
        '
        Me.SummaryPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.SummaryPanel.Location = New System.Drawing.Point(0, -1)
        Me.SummaryPanel.Name = "Panel2"
        Me.SummaryPanel.Size = New System.Drawing.Size(916, 5)
        Me.SummaryPanel.TabIndex = 248
        '
        'Panel3
        '
        Me.TablePanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.TablePanel.Controls.Add(Me.TotalLabel2)
        Me.TablePanel.Location = New System.Drawing.Point(0, 645)
        Me.TablePanel.Name = "Panel3"
        Me.TablePanel.Size = New System.Drawing.Size(268, 31)
        Me.TablePanel.TabIndex = 249
        '
        'Panel4
        '
        Me.ButtonPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.ButtonPanel.Location = New System.Drawing.Point(-8, 676)
        Me.ButtonPanel.Name = "Panel4"
        Me.ButtonPanel.Size = New System.Drawing.Size(922, 5)
        Me.ButtonPanel.TabIndex = 250
        '
        'btnreset
        '
        Me.ResetButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.ResetButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ResetButton.FlatAppearance.BorderSize = 0
        Me.ResetButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ResetButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.ResetButton.ForeColor = System.Drawing.Color.White
        Me.ResetButton.Image = ImageResources.IconRestart24
        Me.ResetButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ResetButton.Location = New System.Drawing.Point(753, 28)
        Me.ResetButton.Name = "btnreset"
        Me.ResetButton.Size = New System.Drawing.Size(80, 35)
        Me.ResetButton.TabIndex = 242
        Me.ResetButton.Text = "Reset"
        Me.ResetButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.HelpToolTip.SetToolTip(Me.ResetButton, "Click here to reset search filters")
        Me.ResetButton.UseVisualStyleBackColor = False
        '
        'btnsearch
        '
        Me.SearchButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.SearchButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SearchButton.FlatAppearance.BorderSize = 0
        Me.SearchButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SearchButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.SearchButton.ForeColor = System.Drawing.Color.White
        Me.SearchButton.Image = ImageResources.IconSearch24
        Me.SearchButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SearchButton.Location = New System.Drawing.Point(667, 28)
        Me.SearchButton.Name = "btnsearch"
        Me.SearchButton.Size = New System.Drawing.Size(80, 35)
        Me.SearchButton.TabIndex = 241
        Me.SearchButton.Text = "Search"
        Me.SearchButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.HelpToolTip.SetToolTip(Me.SearchButton, "Click here to start search")
        Me.SearchButton.UseVisualStyleBackColor = False
        '
        'BackgroundWorker1
        '
        Me.SearchWorker.WorkerSupportsCancellation = True
        '
        'dtpfrom
        '
        Me.FromDatePicker.CustomFormat = "dd-MMMM-yyyy"
        Me.FromDatePicker.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.FromDatePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.FromDatePicker.Location = New System.Drawing.Point(51, 35)
        Me.FromDatePicker.Name = "dtpfrom"
        Me.FromDatePicker.Size = New System.Drawing.Size(245, 23)
        Me.FromDatePicker.TabIndex = 239
        '
        'GroupBoxData
        '
        Me.DataGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGroupBox.Controls.Add(Me.LoadingImage)
        Me.DataGroupBox.Controls.Add(Me.NoRecordsImage)
        Me.DataGroupBox.Controls.Add(Me.ResultsGrid)
        Me.DataGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.DataGroupBox.Location = New System.Drawing.Point(12, 110)
        Me.DataGroupBox.Name = "GroupBoxData"
        Me.DataGroupBox.Size = New System.Drawing.Size(891, 529)
        Me.DataGroupBox.TabIndex = 245
        Me.DataGroupBox.TabStop = False
        Me.DataGroupBox.Text = "Account Record(s)"
        '
        'ImageLoading
        '
        Me.LoadingImage.Image = ImageResources.IconLoading
        Me.LoadingImage.Location = New System.Drawing.Point(420, 239)
        Me.LoadingImage.Name = "ImageLoading"
        Me.LoadingImage.Size = New System.Drawing.Size(50, 50)
        Me.LoadingImage.TabIndex = 175
        Me.LoadingImage.TabStop = False
        Me.LoadingImage.Visible = False
        '
        'ImageNoRecords
        '
        Me.NoRecordsImage.Image = ImageResources.IconNoResult
        Me.NoRecordsImage.Location = New System.Drawing.Point(357, 209)
        Me.NoRecordsImage.Name = "ImageNoRecords"
        Me.NoRecordsImage.Size = New System.Drawing.Size(176, 110)
        Me.NoRecordsImage.TabIndex = 174
        Me.NoRecordsImage.TabStop = False
        '
        'Label24
        '
        Me.HeadingLabel.AutoSize = True
        Me.HeadingLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.HeadingLabel.Location = New System.Drawing.Point(356, 17)
        Me.HeadingLabel.Name = "Label24"
        Me.HeadingLabel.Size = New System.Drawing.Size(36, 15)
        Me.HeadingLabel.TabIndex = 243
        Me.HeadingLabel.Text = "Up to"
        '
        'RecordDate
        '
        Me.RecordDateColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.RecordDateColumn.DataPropertyName = "TranDate"
        Me.RecordDateColumn.HeaderText = "Date"
        Me.RecordDateColumn.Name = "RecordDate"
        Me.RecordDateColumn.ReadOnly = True
        Me.RecordDateColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'TranDate
        '
        Me.TranDateColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.TranDateColumn.DataPropertyName = "Particulars"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.TranDateColumn.DefaultCellStyle = DataGridViewCellStyle4
        Me.TranDateColumn.HeaderText = "Particulars"
        Me.TranDateColumn.Name = "TranDate"
        Me.TranDateColumn.ReadOnly = True
        Me.TranDateColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.TranDateColumn.Width = 423
        '
        'PayMode
        '
        Me.PayModeColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.PayModeColumn.DataPropertyName = "DebitAmt"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Format = "c"
        Me.PayModeColumn.DefaultCellStyle = DataGridViewCellStyle5
        Me.PayModeColumn.HeaderText = "Debit"
        Me.PayModeColumn.Name = "PayMode"
        Me.PayModeColumn.ReadOnly = True
        Me.PayModeColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.PayModeColumn.Width = 115
        '
        'Amount
        '
        Me.AmountColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.AmountColumn.DataPropertyName = "CreditAmt"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "c"
        Me.AmountColumn.DefaultCellStyle = DataGridViewCellStyle6
        Me.AmountColumn.HeaderText = "Credit"
        Me.AmountColumn.Name = "Amount"
        Me.AmountColumn.ReadOnly = True
        Me.AmountColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.AmountColumn.Width = 115
        '
        'Balance
        '
        Me.BalanceColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.BalanceColumn2.DataPropertyName = "Balance"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "c"
        DataGridViewCellStyle7.Padding = New System.Windows.Forms.Padding(0, 0, 20, 0)
        Me.BalanceColumn2.DefaultCellStyle = DataGridViewCellStyle7
        Me.BalanceColumn2.HeaderText = "Balance"
        Me.BalanceColumn2.Name = "Balance"
        Me.BalanceColumn2.ReadOnly = True
        Me.BalanceColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.BalanceColumn2.Width = 125
        '
        'frmreportaccountledgers
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(914, 681)
        Me.Controls.Add(Me.ResetButton)
        Me.Controls.Add(Me.Last30DaysLabel)
        Me.Controls.Add(Me.TodayLabel)
        Me.Controls.Add(Me.TablePanel)
        Me.Controls.Add(Me.YesterdayLabel)
        Me.Controls.Add(Me.Last7DaysLabel)
        Me.Controls.Add(Me.SearchButton)
        Me.Controls.Add(Me.ToDatePicker)
        Me.Controls.Add(Me.TitleLabel)
        Me.Controls.Add(Me.FilterPanel)
        Me.Controls.Add(Me.SummaryPanel)
        Me.Controls.Add(Me.ButtonPanel)
        Me.Controls.Add(Me.FromDatePicker)
        Me.Controls.Add(Me.DataGroupBox)
        Me.Controls.Add(Me.HeadingLabel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmreportaccountledgers"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Account Ledgers - Report"
        CType(Me.ResultsGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ActionBarLayout.ResumeLayout(False)
        Me.PrintPanel2.ResumeLayout(False)
        CType(Me.PrintButton2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.EmailPanel2.ResumeLayout(False)
        CType(Me.EmailButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PdfPanel.ResumeLayout(False)
        CType(Me.PdfExportButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContentPanel.ResumeLayout(False)
        CType(Me.ExcelExportButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FilterPanel.ResumeLayout(False)
        Me.TablePanel.ResumeLayout(False)
        Me.DataGroupBox.ResumeLayout(False)
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ResultsGrid As System.Windows.Forms.DataGridView
    Friend WithEvents HelpToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents TotalLabel2 As System.Windows.Forms.Label
    Friend WithEvents ActionBarLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents PrintPanel2 As System.Windows.Forms.Panel
    Friend WithEvents PrintButton2 As System.Windows.Forms.PictureBox
    Friend WithEvents EmailPanel2 As System.Windows.Forms.Panel
    Friend WithEvents EmailButton As System.Windows.Forms.PictureBox
    Friend WithEvents PdfPanel As System.Windows.Forms.Panel
    Friend WithEvents PdfExportButton As System.Windows.Forms.PictureBox
End Class
