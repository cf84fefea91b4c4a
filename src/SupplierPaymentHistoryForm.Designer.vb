<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SupplierPaymentHistoryForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SupplierPaymentHistoryForm))
        Me.BackgroundSearch = New System.ComponentModel.BackgroundWorker()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TotalLabel = New System.Windows.Forms.Label()
        Me.CategoryWiseLabel = New System.Windows.Forms.Label()
        Me.MonthWiseLabel = New System.Windows.Forms.Label()
        Me.ExportPdfIcon = New System.Windows.Forms.PictureBox()
        Me.ExcelExportIcon = New System.Windows.Forms.PictureBox()
        Me.EmailIcon = New System.Windows.Forms.PictureBox()
        Me.PrintIcon = New System.Windows.Forms.PictureBox()
        Me.ResetButton = New System.Windows.Forms.Button()
        Me.Last30DaysLabel = New System.Windows.Forms.Label()
        Me.TodayLabel = New System.Windows.Forms.Label()
        Me.YesterdayLabel = New System.Windows.Forms.Label()
        Me.Last7DaysLabel = New System.Windows.Forms.Label()
        Me.SearchButton = New System.Windows.Forms.Button()
        Me.ClientListBox = New System.Windows.Forms.ListBox()
        Me.ExportPdfPanel = New System.Windows.Forms.Panel()
        Me.ExcelPanel = New System.Windows.Forms.Panel()
        Me.EmailPanel = New System.Windows.Forms.Panel()
        Me.PrintPanel = New System.Windows.Forms.Panel()
        Me.SummaryPanel = New System.Windows.Forms.Panel()
        Me.ActionTableLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.QuickInfo2Label = New System.Windows.Forms.Label()
        Me.PaidBankLabel = New System.Windows.Forms.Label()
        Me.PaidCashLabel = New System.Windows.Forms.Label()
        Me.QuickInfo1Label = New System.Windows.Forms.Label()
        Me.QuickInfoTitleLabel = New System.Windows.Forms.Label()
        Me.MonthWisePanel = New System.Windows.Forms.Panel()
        Me.NarrationTextBox = New System.Windows.Forms.TextBox()
        Me.ContactTextBox = New System.Windows.Forms.TextBox()
        Me.PaidOthersLabel = New System.Windows.Forms.Label()
        Me.HoverMessageLabel = New System.Windows.Forms.Label()
        Me.CategoryPanel = New System.Windows.Forms.Panel()
        Me.LoadingImage = New System.Windows.Forms.PictureBox()
        Me.QuickInfoIcon = New System.Windows.Forms.PictureBox()
        Me.BottomBar = New System.Windows.Forms.Panel()
        Me.NoRecordsImage = New System.Windows.Forms.PictureBox()
        Me.ClientTextBox = New System.Windows.Forms.TextBox()
        Me.TopBar = New System.Windows.Forms.Panel()
        Me.TotalPanel = New System.Windows.Forms.Panel()
        Me.PaymentModeComboBox = New System.Windows.Forms.ComboBox()
        Me.UpToPicker = New System.Windows.Forms.DateTimePicker()
        Me.UpToLabel = New System.Windows.Forms.Label()
        Me.FromPicker = New System.Windows.Forms.DateTimePicker()
        Me.FromLabel = New System.Windows.Forms.Label()
        Me.ContactNoLabel = New System.Windows.Forms.Label()
        Me.SupplierNameLabel = New System.Windows.Forms.Label()
        Me.NarrationLabel = New System.Windows.Forms.Label()
        Me.PaymentHistoryGroup = New System.Windows.Forms.GroupBox()
        Me.HistoryGrid = New System.Windows.Forms.DataGridView()
        Me.PaymentModeLabel = New System.Windows.Forms.Label()
        Me.PaymentChart = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.SerialNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DateColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SupplierColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ContactColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AmountColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PayModeColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PaymentRefColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RemarksColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.ExportPdfIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ExcelExportIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmailIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PrintIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ExportPdfPanel.SuspendLayout()
        Me.ExcelPanel.SuspendLayout()
        Me.EmailPanel.SuspendLayout()
        Me.PrintPanel.SuspendLayout()
        Me.SummaryPanel.SuspendLayout()
        Me.ActionTableLayout.SuspendLayout()
        Me.MonthWisePanel.SuspendLayout()
        Me.CategoryPanel.SuspendLayout()
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.QuickInfoIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TotalPanel.SuspendLayout()
        Me.PaymentHistoryGroup.SuspendLayout()
        CType(Me.HistoryGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PaymentChart, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BackgroundSearch
        '
        Me.BackgroundSearch.WorkerSupportsCancellation = True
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
        Me.ToolTip1.SetToolTip(Me.TotalLabel, "Total ")
        '
        'CategoryWiseLabel
        '
        Me.CategoryWiseLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.CategoryWiseLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CategoryWiseLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.CategoryWiseLabel.ForeColor = System.Drawing.Color.White
        Me.CategoryWiseLabel.Location = New System.Drawing.Point(0, 0)
        Me.CategoryWiseLabel.Name = "btntop"
        Me.CategoryWiseLabel.Size = New System.Drawing.Size(128, 30)
        Me.CategoryWiseLabel.TabIndex = 150
        Me.CategoryWiseLabel.Text = "CATEGORYWISE"
        Me.CategoryWiseLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.CategoryWiseLabel, "Shows top expenses of the selected period")
        '
        'MonthWiseLabel
        '
        Me.MonthWiseLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.MonthWiseLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.MonthWiseLabel.Location = New System.Drawing.Point(0, 0)
        Me.MonthWiseLabel.Name = "btnmonth"
        Me.MonthWiseLabel.Size = New System.Drawing.Size(127, 30)
        Me.MonthWiseLabel.TabIndex = 150
        Me.MonthWiseLabel.Text = "MONTHWISE"
        Me.MonthWiseLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.MonthWiseLabel, "Shows expenses monthwise from selected period")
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
        Me.ToolTip1.SetToolTip(Me.ExportPdfIcon, "Export data in pdf format")
        '
        'ExcelExportIcon
        '
        Me.ExcelExportIcon.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ExcelExportIcon.Image = ImageResources.IconWhiteExcel24
        Me.ExcelExportIcon.Location = New System.Drawing.Point(15, 1)
        Me.ExcelExportIcon.Name = "btnexcelexport"
        Me.ExcelExportIcon.Size = New System.Drawing.Size(24, 24)
        Me.ExcelExportIcon.TabIndex = 195
        Me.ExcelExportIcon.TabStop = False
        Me.ToolTip1.SetToolTip(Me.ExcelExportIcon, "Export data in excel format")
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
        Me.ToolTip1.SetToolTip(Me.EmailIcon, "Send email with exported data as attachment")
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
        Me.ToolTip1.SetToolTip(Me.PrintIcon, "Print search results")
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
        Me.ResetButton.TabIndex = 283
        Me.ResetButton.Text = "Reset"
        Me.ResetButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.ResetButton, "Click here to reset search filters")
        Me.ResetButton.UseVisualStyleBackColor = False
        '
        'Last30DaysLabel
        '
        Me.Last30DaysLabel.BackColor = System.Drawing.Color.LightGray
        Me.Last30DaysLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Last30DaysLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Last30DaysLabel.Location = New System.Drawing.Point(228, 118)
        Me.Last30DaysLabel.Name = "btn30days"
        Me.Last30DaysLabel.Size = New System.Drawing.Size(66, 20)
        Me.Last30DaysLabel.TabIndex = 306
        Me.Last30DaysLabel.Text = "30 day(s)"
        Me.Last30DaysLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Last30DaysLabel, "Shows last 30 days expenses")
        '
        'TodayLabel
        '
        Me.TodayLabel.BackColor = System.Drawing.Color.LightGray
        Me.TodayLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TodayLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TodayLabel.Location = New System.Drawing.Point(12, 118)
        Me.TodayLabel.Name = "btntoday"
        Me.TodayLabel.Size = New System.Drawing.Size(66, 20)
        Me.TodayLabel.TabIndex = 305
        Me.TodayLabel.Text = "Today"
        Me.TodayLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.TodayLabel, "Shows today expenses")
        '
        'YesterdayLabel
        '
        Me.YesterdayLabel.BackColor = System.Drawing.Color.LightGray
        Me.YesterdayLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.YesterdayLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.YesterdayLabel.Location = New System.Drawing.Point(84, 118)
        Me.YesterdayLabel.Name = "btnyesterday"
        Me.YesterdayLabel.Size = New System.Drawing.Size(66, 20)
        Me.YesterdayLabel.TabIndex = 304
        Me.YesterdayLabel.Text = "Yesterday"
        Me.YesterdayLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.YesterdayLabel, "Shows yesterday expenses")
        '
        'Last7DaysLabel
        '
        Me.Last7DaysLabel.BackColor = System.Drawing.Color.LightGray
        Me.Last7DaysLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Last7DaysLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Last7DaysLabel.Location = New System.Drawing.Point(156, 118)
        Me.Last7DaysLabel.Name = "btn7days"
        Me.Last7DaysLabel.Size = New System.Drawing.Size(66, 20)
        Me.Last7DaysLabel.TabIndex = 303
        Me.Last7DaysLabel.Text = "7 day(s)"
        Me.Last7DaysLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Last7DaysLabel, "Shows last 7 days expenses")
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
        Me.SearchButton.TabIndex = 282
        Me.SearchButton.Text = "Search"
        Me.SearchButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.SearchButton, "Click here to start search")
        Me.SearchButton.UseVisualStyleBackColor = False
        '
        'ClientListBox
        '
        Me.ClientListBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ClientListBox.FormattingEnabled = True
        Me.ClientListBox.ItemHeight = 15
        Me.ClientListBox.Location = New System.Drawing.Point(15, 49)
        Me.ClientListBox.Name = "listclients"
        Me.ClientListBox.Size = New System.Drawing.Size(245, 289)
        Me.ClientListBox.TabIndex = 309
        Me.ClientListBox.Visible = False
        '
        'ExportPdfPanel
        '
        Me.ExportPdfPanel.Controls.Add(Me.ExportPdfIcon)
        Me.ExportPdfPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ExportPdfPanel.Location = New System.Drawing.Point(70, 3)
        Me.ExportPdfPanel.Name = "Panel7"
        Me.ExportPdfPanel.Size = New System.Drawing.Size(61, 25)
        Me.ExportPdfPanel.TabIndex = 1
        '
        'ExcelPanel
        '
        Me.ExcelPanel.Controls.Add(Me.ExcelExportIcon)
        Me.ExcelPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ExcelPanel.Location = New System.Drawing.Point(3, 3)
        Me.ExcelPanel.Name = "Panel6"
        Me.ExcelPanel.Size = New System.Drawing.Size(61, 25)
        Me.ExcelPanel.TabIndex = 0
        '
        'EmailPanel
        '
        Me.EmailPanel.Controls.Add(Me.EmailIcon)
        Me.EmailPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.EmailPanel.Location = New System.Drawing.Point(137, 3)
        Me.EmailPanel.Name = "Panel8"
        Me.EmailPanel.Size = New System.Drawing.Size(61, 25)
        Me.EmailPanel.TabIndex = 2
        '
        'PrintPanel
        '
        Me.PrintPanel.Controls.Add(Me.PrintIcon)
        Me.PrintPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PrintPanel.Location = New System.Drawing.Point(204, 3)
        Me.PrintPanel.Name = "Panel9"
        Me.PrintPanel.Size = New System.Drawing.Size(61, 25)
        Me.PrintPanel.TabIndex = 3
        '
        'SummaryPanel
        '
        Me.SummaryPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.SummaryPanel.Controls.Add(Me.ActionTableLayout)
        Me.SummaryPanel.Location = New System.Drawing.Point(916, 646)
        Me.SummaryPanel.Name = "Panel5"
        Me.SummaryPanel.Size = New System.Drawing.Size(268, 31)
        Me.SummaryPanel.TabIndex = 296
        '
        'ActionTableLayout
        '
        Me.ActionTableLayout.ColumnCount = 4
        Me.ActionTableLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.ActionTableLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.ActionTableLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.ActionTableLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.ActionTableLayout.Controls.Add(Me.PrintPanel, 3, 0)
        Me.ActionTableLayout.Controls.Add(Me.EmailPanel, 2, 0)
        Me.ActionTableLayout.Controls.Add(Me.ExportPdfPanel, 1, 0)
        Me.ActionTableLayout.Controls.Add(Me.ExcelPanel, 0, 0)
        Me.ActionTableLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ActionTableLayout.Location = New System.Drawing.Point(0, 0)
        Me.ActionTableLayout.Name = "TableLayoutPanel1"
        Me.ActionTableLayout.RowCount = 1
        Me.ActionTableLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.ActionTableLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 31.0!))
        Me.ActionTableLayout.Size = New System.Drawing.Size(268, 31)
        Me.ActionTableLayout.TabIndex = 0
        '
        'QuickInfo2Label
        '
        Me.QuickInfo2Label.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.QuickInfo2Label.ForeColor = System.Drawing.Color.DimGray
        Me.QuickInfo2Label.Location = New System.Drawing.Point(914, 602)
        Me.QuickInfo2Label.Name = "lblquickinfo2"
        Me.QuickInfo2Label.Size = New System.Drawing.Size(261, 35)
        Me.QuickInfo2Label.TabIndex = 308
        Me.QuickInfo2Label.Text = "---"
        '
        'PaidBankLabel
        '
        Me.PaidBankLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.PaidBankLabel.ForeColor = System.Drawing.Color.DimGray
        Me.PaidBankLabel.Location = New System.Drawing.Point(919, 54)
        Me.PaidBankLabel.Name = "lblpaid2"
        Me.PaidBankLabel.Size = New System.Drawing.Size(261, 18)
        Me.PaidBankLabel.TabIndex = 302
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
        Me.PaidCashLabel.TabIndex = 301
        Me.PaidCashLabel.Text = "---"
        Me.PaidCashLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'QuickInfo1Label
        '
        Me.QuickInfo1Label.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.QuickInfo1Label.ForeColor = System.Drawing.Color.DimGray
        Me.QuickInfo1Label.Location = New System.Drawing.Point(914, 567)
        Me.QuickInfo1Label.Name = "lblquickinfo1"
        Me.QuickInfo1Label.Size = New System.Drawing.Size(261, 35)
        Me.QuickInfo1Label.TabIndex = 300
        Me.QuickInfo1Label.Text = "---"
        '
        'QuickInfoTitleLabel
        '
        Me.QuickInfoTitleLabel.AutoSize = True
        Me.QuickInfoTitleLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QuickInfoTitleLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.QuickInfoTitleLabel.Location = New System.Drawing.Point(942, 545)
        Me.QuickInfoTitleLabel.Name = "Label8"
        Me.QuickInfoTitleLabel.Size = New System.Drawing.Size(66, 17)
        Me.QuickInfoTitleLabel.TabIndex = 299
        Me.QuickInfoTitleLabel.Text = "Quick Info"
        '
        'MonthWisePanel
        '
        Me.MonthWisePanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.MonthWisePanel.Controls.Add(Me.MonthWiseLabel)
        Me.MonthWisePanel.Location = New System.Drawing.Point(1045, 158)
        Me.MonthWisePanel.Name = "Panel10"
        Me.MonthWisePanel.Size = New System.Drawing.Size(127, 30)
        Me.MonthWisePanel.TabIndex = 292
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
        Me.NarrationTextBox.TabIndex = 277
        '
        'ContactTextBox
        '
        Me.ContactTextBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ContactTextBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.ContactTextBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ContactTextBox.Location = New System.Drawing.Point(337, 27)
        Me.ContactTextBox.MaxLength = 10
        Me.ContactTextBox.Name = "txtcontact"
        Me.ContactTextBox.Size = New System.Drawing.Size(245, 23)
        Me.ContactTextBox.TabIndex = 276
        '
        'PaidOthersLabel
        '
        Me.PaidOthersLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.PaidOthersLabel.ForeColor = System.Drawing.Color.DimGray
        Me.PaidOthersLabel.Location = New System.Drawing.Point(919, 72)
        Me.PaidOthersLabel.Name = "lblpaid3"
        Me.PaidOthersLabel.Size = New System.Drawing.Size(261, 18)
        Me.PaidOthersLabel.TabIndex = 307
        Me.PaidOthersLabel.Text = "---"
        Me.PaidOthersLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'HoverMessageLabel
        '
        Me.HoverMessageLabel.AutoSize = True
        Me.HoverMessageLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.HoverMessageLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.HoverMessageLabel.Location = New System.Drawing.Point(316, 121)
        Me.HoverMessageLabel.Name = "lblhovermsg"
        Me.HoverMessageLabel.Padding = New System.Windows.Forms.Padding(3)
        Me.HoverMessageLabel.Size = New System.Drawing.Size(33, 21)
        Me.HoverMessageLabel.TabIndex = 281
        Me.HoverMessageLabel.Text = "----"
        Me.HoverMessageLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.HoverMessageLabel.Visible = False
        '
        'CategoryPanel
        '
        Me.CategoryPanel.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CategoryPanel.Controls.Add(Me.CategoryWiseLabel)
        Me.CategoryPanel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CategoryPanel.Location = New System.Drawing.Point(917, 158)
        Me.CategoryPanel.Name = "btntop1"
        Me.CategoryPanel.Size = New System.Drawing.Size(128, 30)
        Me.CategoryPanel.TabIndex = 291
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
        'QuickInfoIcon
        '
        Me.QuickInfoIcon.Image = ImageResources.IconIdea20
        Me.QuickInfoIcon.Location = New System.Drawing.Point(916, 544)
        Me.QuickInfoIcon.Name = "PictureBox1"
        Me.QuickInfoIcon.Size = New System.Drawing.Size(20, 20)
        Me.QuickInfoIcon.TabIndex = 298
        Me.QuickInfoIcon.TabStop = False
        '
        'BottomBar
        '
        Me.BottomBar.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.BottomBar.Location = New System.Drawing.Point(-8, 676)
        Me.BottomBar.Name = "Panel4"
        Me.BottomBar.Size = New System.Drawing.Size(1200, 5)
        Me.BottomBar.TabIndex = 295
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
        'ClientTextBox
        '
        Me.ClientTextBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ClientTextBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.ClientTextBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ClientTextBox.Location = New System.Drawing.Point(15, 27)
        Me.ClientTextBox.MaxLength = 100
        Me.ClientTextBox.Name = "txtclient"
        Me.ClientTextBox.Size = New System.Drawing.Size(245, 23)
        Me.ClientTextBox.TabIndex = 275
        '
        'TopBar
        '
        Me.TopBar.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.TopBar.Location = New System.Drawing.Point(0, -1)
        Me.TopBar.Name = "Panel2"
        Me.TopBar.Size = New System.Drawing.Size(1200, 5)
        Me.TopBar.TabIndex = 293
        '
        'TotalPanel
        '
        Me.TotalPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.TotalPanel.Controls.Add(Me.TotalLabel)
        Me.TotalPanel.Location = New System.Drawing.Point(916, 2)
        Me.TotalPanel.Name = "Panel3"
        Me.TotalPanel.Size = New System.Drawing.Size(268, 31)
        Me.TotalPanel.TabIndex = 294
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
        Me.PaymentModeComboBox.TabIndex = 278
        '
        'UpToPicker
        '
        Me.UpToPicker.CustomFormat = "dd-MMMM-yyyy"
        Me.UpToPicker.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UpToPicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.UpToPicker.Location = New System.Drawing.Point(658, 76)
        Me.UpToPicker.Name = "dtpupto"
        Me.UpToPicker.Size = New System.Drawing.Size(245, 23)
        Me.UpToPicker.TabIndex = 280
        '
        'UpToLabel
        '
        Me.UpToLabel.AutoSize = True
        Me.UpToLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UpToLabel.Location = New System.Drawing.Point(655, 58)
        Me.UpToLabel.Name = "Label24"
        Me.UpToLabel.Size = New System.Drawing.Size(36, 15)
        Me.UpToLabel.TabIndex = 284
        Me.UpToLabel.Text = "Up to"
        '
        'FromPicker
        '
        Me.FromPicker.CustomFormat = "dd-MMMM-yyyy"
        Me.FromPicker.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.FromPicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.FromPicker.Location = New System.Drawing.Point(337, 76)
        Me.FromPicker.Name = "dtpfrom"
        Me.FromPicker.Size = New System.Drawing.Size(245, 23)
        Me.FromPicker.TabIndex = 279
        '
        'FromLabel
        '
        Me.FromLabel.AutoSize = True
        Me.FromLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.FromLabel.Location = New System.Drawing.Point(334, 58)
        Me.FromLabel.Name = "Label1"
        Me.FromLabel.Size = New System.Drawing.Size(35, 15)
        Me.FromLabel.TabIndex = 285
        Me.FromLabel.Text = "From"
        '
        'ContactNoLabel
        '
        Me.ContactNoLabel.AutoSize = True
        Me.ContactNoLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ContactNoLabel.Location = New System.Drawing.Point(334, 9)
        Me.ContactNoLabel.Name = "Label4"
        Me.ContactNoLabel.Size = New System.Drawing.Size(68, 15)
        Me.ContactNoLabel.TabIndex = 288
        Me.ContactNoLabel.Text = "Contact No"
        '
        'SupplierNameLabel
        '
        Me.SupplierNameLabel.AutoSize = True
        Me.SupplierNameLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.SupplierNameLabel.Location = New System.Drawing.Point(12, 9)
        Me.SupplierNameLabel.Name = "Label3"
        Me.SupplierNameLabel.Size = New System.Drawing.Size(85, 15)
        Me.SupplierNameLabel.TabIndex = 287
        Me.SupplierNameLabel.Text = "Supplier Name"
        '
        'NarrationLabel
        '
        Me.NarrationLabel.AutoSize = True
        Me.NarrationLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.NarrationLabel.Location = New System.Drawing.Point(655, 9)
        Me.NarrationLabel.Name = "Label2"
        Me.NarrationLabel.Size = New System.Drawing.Size(113, 15)
        Me.NarrationLabel.TabIndex = 286
        Me.NarrationLabel.Text = "Narration / Remarks"
        '
        'PaymentHistoryGroup
        '
        Me.PaymentHistoryGroup.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PaymentHistoryGroup.Controls.Add(Me.LoadingImage)
        Me.PaymentHistoryGroup.Controls.Add(Me.NoRecordsImage)
        Me.PaymentHistoryGroup.Controls.Add(Me.HistoryGrid)
        Me.PaymentHistoryGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.PaymentHistoryGroup.Location = New System.Drawing.Point(12, 149)
        Me.PaymentHistoryGroup.Name = "GroupBoxData"
        Me.PaymentHistoryGroup.Size = New System.Drawing.Size(891, 520)
        Me.PaymentHistoryGroup.TabIndex = 290
        Me.PaymentHistoryGroup.TabStop = False
        Me.PaymentHistoryGroup.Text = "Payment History"
        '
        'HistoryGrid
        '
        Me.HistoryGrid.AllowUserToAddRows = False
        Me.HistoryGrid.AllowUserToDeleteRows = False
        Me.HistoryGrid.AllowUserToResizeColumns = False
        Me.HistoryGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.HistoryGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.HistoryGrid.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.HistoryGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.HistoryGrid.CausesValidation = False
        Me.HistoryGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Padding = New System.Windows.Forms.Padding(0, 5, 5, 5)
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.HistoryGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.HistoryGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.HistoryGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SerialNoColumn, Me.DateColumn, Me.SupplierColumn, Me.ContactColumn, Me.AmountColumn, Me.PayModeColumn, Me.PaymentRefColumn, Me.RemarksColumn})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.HistoryGrid.DefaultCellStyle = DataGridViewCellStyle3
        Me.HistoryGrid.EnableHeadersVisualStyles = False
        Me.HistoryGrid.Location = New System.Drawing.Point(6, 22)
        Me.HistoryGrid.Name = "DataGridView1"
        Me.HistoryGrid.ReadOnly = True
        Me.HistoryGrid.RowHeadersVisible = False
        Me.HistoryGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.HistoryGrid.ShowCellErrors = False
        Me.HistoryGrid.ShowCellToolTips = False
        Me.HistoryGrid.ShowEditingIcon = False
        Me.HistoryGrid.ShowRowErrors = False
        Me.HistoryGrid.Size = New System.Drawing.Size(879, 492)
        Me.HistoryGrid.TabIndex = 163
        Me.HistoryGrid.TabStop = False
        '
        'PaymentModeLabel
        '
        Me.PaymentModeLabel.AutoSize = True
        Me.PaymentModeLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.PaymentModeLabel.Location = New System.Drawing.Point(12, 58)
        Me.PaymentModeLabel.Name = "Label5"
        Me.PaymentModeLabel.Size = New System.Drawing.Size(88, 15)
        Me.PaymentModeLabel.TabIndex = 289
        Me.PaymentModeLabel.Text = "Payment Mode"
        '
        'PaymentChart
        '
        Me.PaymentChart.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PaymentChart.BorderlineWidth = 0
        ChartArea1.BackColor = System.Drawing.Color.WhiteSmoke
        ChartArea1.Name = "ChartArea1"
        Me.PaymentChart.ChartAreas.Add(ChartArea1)
        Me.PaymentChart.Location = New System.Drawing.Point(909, 177)
        Me.PaymentChart.Name = "Chart1"
        Series1.BorderDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.NotSet
        Series1.ChartArea = "ChartArea1"
        Series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Bar
        Series1.Name = "Series1"
        Me.PaymentChart.Series.Add(Series1)
        Me.PaymentChart.Size = New System.Drawing.Size(281, 332)
        Me.PaymentChart.TabIndex = 297
        Me.PaymentChart.Text = "Chart1"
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
        'SupplierColumn
        '
        Me.SupplierColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SupplierColumn.DataPropertyName = "CompanyName"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.SupplierColumn.DefaultCellStyle = DataGridViewCellStyle6
        Me.SupplierColumn.HeaderText = "Supplier Name"
        Me.SupplierColumn.Name = "Type"
        Me.SupplierColumn.ReadOnly = True
        Me.SupplierColumn.Width = 200
        '
        'ContactColumn
        '
        Me.ContactColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ContactColumn.DataPropertyName = "ContactNo"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.ContactColumn.DefaultCellStyle = DataGridViewCellStyle7
        Me.ContactColumn.HeaderText = "Contact No"
        Me.ContactColumn.Name = "MobileNo"
        Me.ContactColumn.ReadOnly = True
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
        Me.AmountColumn.Width = 90
        '
        'PayModeColumn
        '
        Me.PayModeColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.PayModeColumn.DataPropertyName = "PaymentMode"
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
        Me.PaymentRefColumn.DataPropertyName = "PaymentRef"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.PaymentRefColumn.DefaultCellStyle = DataGridViewCellStyle10
        Me.PaymentRefColumn.HeaderText = "Payment Ref."
        Me.PaymentRefColumn.Name = "Number"
        Me.PaymentRefColumn.ReadOnly = True
        Me.PaymentRefColumn.Width = 125
        '
        'RemarksColumn
        '
        Me.RemarksColumn.DataPropertyName = "Remarks"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.RemarksColumn.DefaultCellStyle = DataGridViewCellStyle11
        Me.RemarksColumn.HeaderText = "Remarks"
        Me.RemarksColumn.Name = "Remarks"
        Me.RemarksColumn.ReadOnly = True
        Me.RemarksColumn.Width = 300
        '
        'SupplierPaymentHistoryForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1184, 681)
        Me.Controls.Add(Me.ClientListBox)
        Me.Controls.Add(Me.ResetButton)
        Me.Controls.Add(Me.SummaryPanel)
        Me.Controls.Add(Me.QuickInfo2Label)
        Me.Controls.Add(Me.PaidBankLabel)
        Me.Controls.Add(Me.PaidCashLabel)
        Me.Controls.Add(Me.QuickInfo1Label)
        Me.Controls.Add(Me.QuickInfoTitleLabel)
        Me.Controls.Add(Me.MonthWisePanel)
        Me.Controls.Add(Me.NarrationTextBox)
        Me.Controls.Add(Me.ContactTextBox)
        Me.Controls.Add(Me.PaidOthersLabel)
        Me.Controls.Add(Me.Last30DaysLabel)
        Me.Controls.Add(Me.TodayLabel)
        Me.Controls.Add(Me.YesterdayLabel)
        Me.Controls.Add(Me.HoverMessageLabel)
        Me.Controls.Add(Me.CategoryPanel)
        Me.Controls.Add(Me.Last7DaysLabel)
        Me.Controls.Add(Me.QuickInfoIcon)
        Me.Controls.Add(Me.SearchButton)
        Me.Controls.Add(Me.BottomBar)
        Me.Controls.Add(Me.ClientTextBox)
        Me.Controls.Add(Me.TopBar)
        Me.Controls.Add(Me.TotalPanel)
        Me.Controls.Add(Me.PaymentModeComboBox)
        Me.Controls.Add(Me.UpToPicker)
        Me.Controls.Add(Me.UpToLabel)
        Me.Controls.Add(Me.FromPicker)
        Me.Controls.Add(Me.FromLabel)
        Me.Controls.Add(Me.ContactNoLabel)
        Me.Controls.Add(Me.SupplierNameLabel)
        Me.Controls.Add(Me.NarrationLabel)
        Me.Controls.Add(Me.PaymentHistoryGroup)
        Me.Controls.Add(Me.PaymentModeLabel)
        Me.Controls.Add(Me.PaymentChart)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmreportsupplierpayhis"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Supplier Payment History - Report"
        CType(Me.ExportPdfIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ExcelExportIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmailIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PrintIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ExportPdfPanel.ResumeLayout(False)
        Me.ExcelPanel.ResumeLayout(False)
        Me.EmailPanel.ResumeLayout(False)
        Me.PrintPanel.ResumeLayout(False)
        Me.SummaryPanel.ResumeLayout(False)
        Me.ActionTableLayout.ResumeLayout(False)
        Me.MonthWisePanel.ResumeLayout(False)
        Me.CategoryPanel.ResumeLayout(False)
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QuickInfoIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TotalPanel.ResumeLayout(False)
        Me.PaymentHistoryGroup.ResumeLayout(False)
        CType(Me.HistoryGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PaymentChart, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents BackgroundSearch As System.ComponentModel.BackgroundWorker
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents TotalLabel As System.Windows.Forms.Label
    Friend WithEvents CategoryWiseLabel As System.Windows.Forms.Label
    Friend WithEvents MonthWiseLabel As System.Windows.Forms.Label
    Friend WithEvents ExportPdfIcon As System.Windows.Forms.PictureBox
    Friend WithEvents ExcelExportIcon As System.Windows.Forms.PictureBox
    Friend WithEvents EmailIcon As System.Windows.Forms.PictureBox
    Friend WithEvents PrintIcon As System.Windows.Forms.PictureBox
    Friend WithEvents ResetButton As System.Windows.Forms.Button
    Friend WithEvents Last30DaysLabel As System.Windows.Forms.Label
    Friend WithEvents TodayLabel As System.Windows.Forms.Label
    Friend WithEvents YesterdayLabel As System.Windows.Forms.Label
    Friend WithEvents Last7DaysLabel As System.Windows.Forms.Label
    Friend WithEvents SearchButton As System.Windows.Forms.Button
    Friend WithEvents ClientListBox As System.Windows.Forms.ListBox
    Friend WithEvents ExportPdfPanel As System.Windows.Forms.Panel
    Friend WithEvents ExcelPanel As System.Windows.Forms.Panel
    Friend WithEvents EmailPanel As System.Windows.Forms.Panel
    Friend WithEvents PrintPanel As System.Windows.Forms.Panel
    Friend WithEvents SummaryPanel As System.Windows.Forms.Panel
    Friend WithEvents ActionTableLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents QuickInfo2Label As System.Windows.Forms.Label
    Friend WithEvents PaidBankLabel As System.Windows.Forms.Label
    Friend WithEvents PaidCashLabel As System.Windows.Forms.Label
    Friend WithEvents QuickInfo1Label As System.Windows.Forms.Label
    Friend WithEvents QuickInfoTitleLabel As System.Windows.Forms.Label
    Friend WithEvents MonthWisePanel As System.Windows.Forms.Panel
    Friend WithEvents NarrationTextBox As TextBox
    Friend WithEvents ContactTextBox As TextBox
    Friend WithEvents PaidOthersLabel As System.Windows.Forms.Label
    Friend WithEvents HoverMessageLabel As System.Windows.Forms.Label
    Friend WithEvents CategoryPanel As System.Windows.Forms.Panel
    Friend WithEvents LoadingImage As System.Windows.Forms.PictureBox
    Friend WithEvents QuickInfoIcon As System.Windows.Forms.PictureBox
    Friend WithEvents BottomBar As System.Windows.Forms.Panel
    Friend WithEvents NoRecordsImage As System.Windows.Forms.PictureBox
    Friend WithEvents ClientTextBox As TextBox
    Friend WithEvents TopBar As System.Windows.Forms.Panel
    Friend WithEvents TotalPanel As System.Windows.Forms.Panel
    Friend WithEvents PaymentModeComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents UpToPicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents UpToLabel As System.Windows.Forms.Label
    Friend WithEvents FromPicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents FromLabel As System.Windows.Forms.Label
    Friend WithEvents ContactNoLabel As System.Windows.Forms.Label
    Friend WithEvents SupplierNameLabel As System.Windows.Forms.Label
    Friend WithEvents NarrationLabel As System.Windows.Forms.Label
    Friend WithEvents PaymentHistoryGroup As System.Windows.Forms.GroupBox
    Friend WithEvents HistoryGrid As System.Windows.Forms.DataGridView
    Friend WithEvents PaymentModeLabel As System.Windows.Forms.Label
    Friend WithEvents PaymentChart As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents SerialNoColumn As DataGridViewTextBoxColumn
    Friend WithEvents DateColumn As DataGridViewTextBoxColumn
    Friend WithEvents SupplierColumn As DataGridViewTextBoxColumn
    Friend WithEvents ContactColumn As DataGridViewTextBoxColumn
    Friend WithEvents AmountColumn As DataGridViewTextBoxColumn
    Friend WithEvents PayModeColumn As DataGridViewTextBoxColumn
    Friend WithEvents PaymentRefColumn As DataGridViewTextBoxColumn
    Friend WithEvents RemarksColumn As DataGridViewTextBoxColumn
End Class
