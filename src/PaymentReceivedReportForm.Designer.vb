<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PaymentReceivedReportForm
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PaymentReceivedReportForm))
        Me.PdfButtonPanel = New System.Windows.Forms.Panel()
        Me.PdfExportButton = New System.Windows.Forms.PictureBox()
        Me.EmailButtonPanel = New System.Windows.Forms.Panel()
        Me.EmailButton = New System.Windows.Forms.PictureBox()
        Me.ExcelButtonPanel = New System.Windows.Forms.Panel()
        Me.ExcelExportButton = New System.Windows.Forms.PictureBox()
        Me.HoverMessageLabel = New System.Windows.Forms.Label()
        Me.CategoryTabPanel = New System.Windows.Forms.Panel()
        Me.CategoryTabLabel = New System.Windows.Forms.Label()
        Me.NarrationTextBox = New System.Windows.Forms.TextBox()
        Me.ContactTextBox = New System.Windows.Forms.TextBox()
        Me.PaidThirdLabel = New System.Windows.Forms.Label()
        Me.ThirtyDaysButton = New System.Windows.Forms.Label()
        Me.TodayButton = New System.Windows.Forms.Label()
        Me.YesterdayButton = New System.Windows.Forms.Label()
        Me.SevenDaysButton = New System.Windows.Forms.Label()
        Me.PrintButtonPanel = New System.Windows.Forms.Panel()
        Me.PrintButton = New System.Windows.Forms.PictureBox()
        Me.MonthTabPanel = New System.Windows.Forms.Panel()
        Me.MonthTabLabel = New System.Windows.Forms.Label()
        Me.QuickInfoSecondLabel = New System.Windows.Forms.Label()
        Me.PaidSecondLabel = New System.Windows.Forms.Label()
        Me.PaidFirstLabel = New System.Windows.Forms.Label()
        Me.QuickInfoFirstLabel = New System.Windows.Forms.Label()
        Me.QuickInfoHeaderLabel = New System.Windows.Forms.Label()
        Me.SummaryLayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.SearchWorker = New System.ComponentModel.BackgroundWorker()
        Me.HelpToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.TotalLabel = New System.Windows.Forms.Label()
        Me.ResetButton = New System.Windows.Forms.Button()
        Me.SearchButton = New System.Windows.Forms.Button()
        Me.CategoryChart = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.SummaryPanel = New System.Windows.Forms.Panel()
        Me.PaymentModeComboBox = New System.Windows.Forms.ComboBox()
        Me.PaymentModeLabel = New System.Windows.Forms.Label()
        Me.UpToPicker = New System.Windows.Forms.DateTimePicker()
        Me.UpToLabel = New System.Windows.Forms.Label()
        Me.FromPicker = New System.Windows.Forms.DateTimePicker()
        Me.FromLabel = New System.Windows.Forms.Label()
        Me.ContactLabel = New System.Windows.Forms.Label()
        Me.CustomerNameLabel = New System.Windows.Forms.Label()
        Me.NarrationLabel = New System.Windows.Forms.Label()
        Me.RecordsGroupBox = New System.Windows.Forms.GroupBox()
        Me.LoadingImage = New System.Windows.Forms.PictureBox()
        Me.NoRecordsImage = New System.Windows.Forms.PictureBox()
        Me.BottomBar = New System.Windows.Forms.Panel()
        Me.TopBar = New System.Windows.Forms.Panel()
        Me.TotalPanel = New System.Windows.Forms.Panel()
        Me.ResultsGrid = New System.Windows.Forms.DataGridView()
        Me.ClientSearchTextBox = New System.Windows.Forms.TextBox()
        Me.ClientSuggestionList = New System.Windows.Forms.ListBox()
        Me.InfoIconBox = New System.Windows.Forms.PictureBox()
        Me.SerialNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DateColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ReceiptNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CustomerNameColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ContactNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AmountColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PayModeColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PaymentRefColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RemarksColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PdfButtonPanel.SuspendLayout()
        CType(Me.PdfExportButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.EmailButtonPanel.SuspendLayout()
        CType(Me.EmailButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ExcelButtonPanel.SuspendLayout()
        CType(Me.ExcelExportButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CategoryTabPanel.SuspendLayout()
        Me.PrintButtonPanel.SuspendLayout()
        CType(Me.PrintButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MonthTabPanel.SuspendLayout()
        Me.SummaryLayoutPanel.SuspendLayout()
        CType(Me.CategoryChart, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SummaryPanel.SuspendLayout()
        Me.RecordsGroupBox.SuspendLayout()
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ResultsGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TotalPanel.SuspendLayout()
        CType(Me.InfoIconBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PdfButtonPanel
        '
        Me.PdfButtonPanel.Controls.Add(Me.PdfExportButton)
        Me.PdfButtonPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PdfButtonPanel.Location = New System.Drawing.Point(70, 3)
        Me.PdfButtonPanel.Name = "Panel7"
        Me.PdfButtonPanel.Size = New System.Drawing.Size(61, 25)
        Me.PdfButtonPanel.TabIndex = 1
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
        Me.HelpToolTip.SetToolTip(Me.PdfExportButton, "Export data in pdf format")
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
        Me.HelpToolTip.SetToolTip(Me.EmailButton, "Send email with exported data as attachment")
        '
        'ExcelButtonPanel
        '
        Me.ExcelButtonPanel.Controls.Add(Me.ExcelExportButton)
        Me.ExcelButtonPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ExcelButtonPanel.Location = New System.Drawing.Point(3, 3)
        Me.ExcelButtonPanel.Name = "Panel6"
        Me.ExcelButtonPanel.Size = New System.Drawing.Size(61, 25)
        Me.ExcelButtonPanel.TabIndex = 0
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
        Me.HelpToolTip.SetToolTip(Me.ExcelExportButton, "Export data in excel format")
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
        Me.HoverMessageLabel.TabIndex = 9
        Me.HoverMessageLabel.Text = "----"
        Me.HoverMessageLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.HoverMessageLabel.Visible = False
        '
        'CategoryTabPanel
        '
        Me.CategoryTabPanel.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CategoryTabPanel.Controls.Add(Me.CategoryTabLabel)
        Me.CategoryTabPanel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CategoryTabPanel.Location = New System.Drawing.Point(917, 158)
        Me.CategoryTabPanel.Name = "btntop1"
        Me.CategoryTabPanel.Size = New System.Drawing.Size(128, 30)
        Me.CategoryTabPanel.TabIndex = 218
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
        Me.HelpToolTip.SetToolTip(Me.CategoryTabLabel, "Shows top expenses of the selected period")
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
        'ContactTextBox
        '
        Me.ContactTextBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ContactTextBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.ContactTextBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ContactTextBox.Location = New System.Drawing.Point(337, 27)
        Me.ContactTextBox.MaxLength = 10
        Me.ContactTextBox.Name = "txtcontact"
        Me.ContactTextBox.Size = New System.Drawing.Size(245, 23)
        Me.ContactTextBox.TabIndex = 1
        '
        'PaidThirdLabel
        '
        Me.PaidThirdLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.PaidThirdLabel.ForeColor = System.Drawing.Color.DimGray
        Me.PaidThirdLabel.Location = New System.Drawing.Point(919, 72)
        Me.PaidThirdLabel.Name = "lblpaid3"
        Me.PaidThirdLabel.Size = New System.Drawing.Size(261, 18)
        Me.PaidThirdLabel.TabIndex = 234
        Me.PaidThirdLabel.Text = "---"
        Me.PaidThirdLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ThirtyDaysButton
        '
        Me.ThirtyDaysButton.BackColor = System.Drawing.Color.LightGray
        Me.ThirtyDaysButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ThirtyDaysButton.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ThirtyDaysButton.Location = New System.Drawing.Point(228, 118)
        Me.ThirtyDaysButton.Name = "btn30days"
        Me.ThirtyDaysButton.Size = New System.Drawing.Size(66, 20)
        Me.ThirtyDaysButton.TabIndex = 233
        Me.ThirtyDaysButton.Text = "30 day(s)"
        Me.ThirtyDaysButton.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.HelpToolTip.SetToolTip(Me.ThirtyDaysButton, "Shows last 30 days expenses")
        '
        'TodayButton
        '
        Me.TodayButton.BackColor = System.Drawing.Color.LightGray
        Me.TodayButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TodayButton.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TodayButton.Location = New System.Drawing.Point(12, 118)
        Me.TodayButton.Name = "btntoday"
        Me.TodayButton.Size = New System.Drawing.Size(66, 20)
        Me.TodayButton.TabIndex = 232
        Me.TodayButton.Text = "Today"
        Me.TodayButton.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.HelpToolTip.SetToolTip(Me.TodayButton, "Shows today expenses")
        '
        'YesterdayButton
        '
        Me.YesterdayButton.BackColor = System.Drawing.Color.LightGray
        Me.YesterdayButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.YesterdayButton.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.YesterdayButton.Location = New System.Drawing.Point(84, 118)
        Me.YesterdayButton.Name = "btnyesterday"
        Me.YesterdayButton.Size = New System.Drawing.Size(66, 20)
        Me.YesterdayButton.TabIndex = 231
        Me.YesterdayButton.Text = "Yesterday"
        Me.YesterdayButton.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.HelpToolTip.SetToolTip(Me.YesterdayButton, "Shows yesterday expenses")
        '
        'SevenDaysButton
        '
        Me.SevenDaysButton.BackColor = System.Drawing.Color.LightGray
        Me.SevenDaysButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SevenDaysButton.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.SevenDaysButton.Location = New System.Drawing.Point(156, 118)
        Me.SevenDaysButton.Name = "btn7days"
        Me.SevenDaysButton.Size = New System.Drawing.Size(66, 20)
        Me.SevenDaysButton.TabIndex = 230
        Me.SevenDaysButton.Text = "7 day(s)"
        Me.SevenDaysButton.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.HelpToolTip.SetToolTip(Me.SevenDaysButton, "Shows last 7 days expenses")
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
        Me.HelpToolTip.SetToolTip(Me.PrintButton, "Print search results")
        '
        'MonthTabPanel
        '
        Me.MonthTabPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.MonthTabPanel.Controls.Add(Me.MonthTabLabel)
        Me.MonthTabPanel.Location = New System.Drawing.Point(1045, 158)
        Me.MonthTabPanel.Name = "Panel10"
        Me.MonthTabPanel.Size = New System.Drawing.Size(127, 30)
        Me.MonthTabPanel.TabIndex = 219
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
        Me.HelpToolTip.SetToolTip(Me.MonthTabLabel, "Shows expenses monthwise from selected period")
        '
        'QuickInfoSecondLabel
        '
        Me.QuickInfoSecondLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.QuickInfoSecondLabel.ForeColor = System.Drawing.Color.DimGray
        Me.QuickInfoSecondLabel.Location = New System.Drawing.Point(914, 602)
        Me.QuickInfoSecondLabel.Name = "lblquickinfo2"
        Me.QuickInfoSecondLabel.Size = New System.Drawing.Size(261, 35)
        Me.QuickInfoSecondLabel.TabIndex = 235
        Me.QuickInfoSecondLabel.Text = "---"
        '
        'PaidSecondLabel
        '
        Me.PaidSecondLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.PaidSecondLabel.ForeColor = System.Drawing.Color.DimGray
        Me.PaidSecondLabel.Location = New System.Drawing.Point(919, 54)
        Me.PaidSecondLabel.Name = "lblpaid2"
        Me.PaidSecondLabel.Size = New System.Drawing.Size(261, 18)
        Me.PaidSecondLabel.TabIndex = 229
        Me.PaidSecondLabel.Text = "---"
        Me.PaidSecondLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PaidFirstLabel
        '
        Me.PaidFirstLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.PaidFirstLabel.ForeColor = System.Drawing.Color.DimGray
        Me.PaidFirstLabel.Location = New System.Drawing.Point(919, 35)
        Me.PaidFirstLabel.Name = "lblpaid1"
        Me.PaidFirstLabel.Size = New System.Drawing.Size(261, 19)
        Me.PaidFirstLabel.TabIndex = 228
        Me.PaidFirstLabel.Text = "---"
        Me.PaidFirstLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'QuickInfoFirstLabel
        '
        Me.QuickInfoFirstLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.QuickInfoFirstLabel.ForeColor = System.Drawing.Color.DimGray
        Me.QuickInfoFirstLabel.Location = New System.Drawing.Point(914, 567)
        Me.QuickInfoFirstLabel.Name = "lblquickinfo1"
        Me.QuickInfoFirstLabel.Size = New System.Drawing.Size(261, 35)
        Me.QuickInfoFirstLabel.TabIndex = 227
        Me.QuickInfoFirstLabel.Text = "---"
        '
        'QuickInfoHeaderLabel
        '
        Me.QuickInfoHeaderLabel.AutoSize = True
        Me.QuickInfoHeaderLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QuickInfoHeaderLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.QuickInfoHeaderLabel.Location = New System.Drawing.Point(942, 545)
        Me.QuickInfoHeaderLabel.Name = "Label8"
        Me.QuickInfoHeaderLabel.Size = New System.Drawing.Size(66, 17)
        Me.QuickInfoHeaderLabel.TabIndex = 226
        Me.QuickInfoHeaderLabel.Text = "Quick Info"
        '
        'SummaryLayoutPanel
        '
        Me.SummaryLayoutPanel.ColumnCount = 4
        Me.SummaryLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.SummaryLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.SummaryLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.SummaryLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.SummaryLayoutPanel.Controls.Add(Me.PrintButtonPanel, 3, 0)
        Me.SummaryLayoutPanel.Controls.Add(Me.EmailButtonPanel, 2, 0)
        Me.SummaryLayoutPanel.Controls.Add(Me.PdfButtonPanel, 1, 0)
        Me.SummaryLayoutPanel.Controls.Add(Me.ExcelButtonPanel, 0, 0)
        Me.SummaryLayoutPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SummaryLayoutPanel.Location = New System.Drawing.Point(0, 0)
        Me.SummaryLayoutPanel.Name = "TableLayoutPanel1"
        Me.SummaryLayoutPanel.RowCount = 1
        Me.SummaryLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.SummaryLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 31.0!))
        Me.SummaryLayoutPanel.Size = New System.Drawing.Size(268, 31)
        Me.SummaryLayoutPanel.TabIndex = 0
        '
        'SearchWorker
        '
        Me.SearchWorker.WorkerSupportsCancellation = True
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
        Me.HelpToolTip.SetToolTip(Me.TotalLabel, "Total ")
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
        Me.ResetButton.TabIndex = 210
        Me.ResetButton.Text = "Reset"
        Me.ResetButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.HelpToolTip.SetToolTip(Me.ResetButton, "Click here to reset search filters")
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
        Me.SearchButton.TabIndex = 209
        Me.SearchButton.Text = "Search"
        Me.SearchButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.HelpToolTip.SetToolTip(Me.SearchButton, "Click here to start search")
        Me.SearchButton.UseVisualStyleBackColor = False
        '
        'CategoryChart
        '
        Me.CategoryChart.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CategoryChart.BorderlineWidth = 0
        ChartArea1.BackColor = System.Drawing.Color.WhiteSmoke
        ChartArea1.Name = "ChartArea1"
        Me.CategoryChart.ChartAreas.Add(ChartArea1)
        Me.CategoryChart.Location = New System.Drawing.Point(909, 177)
        Me.CategoryChart.Name = "Chart1"
        Series1.BorderDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.NotSet
        Series1.ChartArea = "ChartArea1"
        Series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Bar
        Series1.Name = "Series1"
        Me.CategoryChart.Series.Add(Series1)
        Me.CategoryChart.Size = New System.Drawing.Size(281, 332)
        Me.CategoryChart.TabIndex = 224
        Me.CategoryChart.Text = "Chart1"
        '
        'SummaryPanel
        '
        Me.SummaryPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.SummaryPanel.Controls.Add(Me.SummaryLayoutPanel)
        Me.SummaryPanel.Location = New System.Drawing.Point(916, 646)
        Me.SummaryPanel.Name = "Panel5"
        Me.SummaryPanel.Size = New System.Drawing.Size(268, 31)
        Me.SummaryPanel.TabIndex = 223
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
        'PaymentModeLabel
        '
        Me.PaymentModeLabel.AutoSize = True
        Me.PaymentModeLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.PaymentModeLabel.Location = New System.Drawing.Point(12, 58)
        Me.PaymentModeLabel.Name = "Label5"
        Me.PaymentModeLabel.Size = New System.Drawing.Size(88, 15)
        Me.PaymentModeLabel.TabIndex = 216
        Me.PaymentModeLabel.Text = "Payment Mode"
        '
        'UpToPicker
        '
        Me.UpToPicker.CustomFormat = "dd-MMMM-yyyy"
        Me.UpToPicker.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UpToPicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.UpToPicker.Location = New System.Drawing.Point(658, 76)
        Me.UpToPicker.Name = "dtpupto"
        Me.UpToPicker.Size = New System.Drawing.Size(245, 23)
        Me.UpToPicker.TabIndex = 5
        '
        'UpToLabel
        '
        Me.UpToLabel.AutoSize = True
        Me.UpToLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UpToLabel.Location = New System.Drawing.Point(655, 58)
        Me.UpToLabel.Name = "Label24"
        Me.UpToLabel.Size = New System.Drawing.Size(36, 15)
        Me.UpToLabel.TabIndex = 211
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
        Me.FromPicker.TabIndex = 4
        '
        'FromLabel
        '
        Me.FromLabel.AutoSize = True
        Me.FromLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.FromLabel.Location = New System.Drawing.Point(334, 58)
        Me.FromLabel.Name = "Label1"
        Me.FromLabel.Size = New System.Drawing.Size(35, 15)
        Me.FromLabel.TabIndex = 212
        Me.FromLabel.Text = "From"
        '
        'ContactLabel
        '
        Me.ContactLabel.AutoSize = True
        Me.ContactLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ContactLabel.Location = New System.Drawing.Point(334, 9)
        Me.ContactLabel.Name = "Label4"
        Me.ContactLabel.Size = New System.Drawing.Size(68, 15)
        Me.ContactLabel.TabIndex = 215
        Me.ContactLabel.Text = "Contact No"
        '
        'CustomerNameLabel
        '
        Me.CustomerNameLabel.AutoSize = True
        Me.CustomerNameLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CustomerNameLabel.Location = New System.Drawing.Point(12, 9)
        Me.CustomerNameLabel.Name = "Label3"
        Me.CustomerNameLabel.Size = New System.Drawing.Size(94, 15)
        Me.CustomerNameLabel.TabIndex = 214
        Me.CustomerNameLabel.Text = "Customer Name"
        '
        'NarrationLabel
        '
        Me.NarrationLabel.AutoSize = True
        Me.NarrationLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.NarrationLabel.Location = New System.Drawing.Point(655, 9)
        Me.NarrationLabel.Name = "Label2"
        Me.NarrationLabel.Size = New System.Drawing.Size(113, 15)
        Me.NarrationLabel.TabIndex = 213
        Me.NarrationLabel.Text = "Narration / Remarks"
        '
        'RecordsGroupBox
        '
        Me.RecordsGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RecordsGroupBox.Controls.Add(Me.LoadingImage)
        Me.RecordsGroupBox.Controls.Add(Me.NoRecordsImage)
        Me.RecordsGroupBox.Controls.Add(Me.ResultsGrid)
        Me.RecordsGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.RecordsGroupBox.Location = New System.Drawing.Point(12, 149)
        Me.RecordsGroupBox.Name = "GroupBoxData"
        Me.RecordsGroupBox.Size = New System.Drawing.Size(891, 520)
        Me.RecordsGroupBox.TabIndex = 217
        Me.RecordsGroupBox.TabStop = False
        Me.RecordsGroupBox.Text = "Payment Received Record(s)"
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
        'BottomBar
        '
        Me.BottomBar.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.BottomBar.Location = New System.Drawing.Point(-8, 676)
        Me.BottomBar.Name = "Panel4"
        Me.BottomBar.Size = New System.Drawing.Size(1200, 5)
        Me.BottomBar.TabIndex = 222
        '
        'TopBar
        '
        Me.TopBar.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.TopBar.Location = New System.Drawing.Point(0, -1)
        Me.TopBar.Name = "Panel2"
        Me.TopBar.Size = New System.Drawing.Size(1200, 5)
        Me.TopBar.TabIndex = 220
        '
        'TotalPanel
        '
        Me.TotalPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.TotalPanel.Controls.Add(Me.TotalLabel)
        Me.TotalPanel.Location = New System.Drawing.Point(916, 2)
        Me.TotalPanel.Name = "Panel3"
        Me.TotalPanel.Size = New System.Drawing.Size(268, 31)
        Me.TotalPanel.TabIndex = 221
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
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle8.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle8.Padding = New System.Windows.Forms.Padding(0, 5, 5, 5)
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ResultsGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.ResultsGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ResultsGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SerialNoColumn, Me.DateColumn, Me.ReceiptNoColumn, Me.CustomerNameColumn, Me.ContactNoColumn, Me.AmountColumn, Me.PayModeColumn, Me.PaymentRefColumn, Me.RemarksColumn})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ResultsGrid.DefaultCellStyle = DataGridViewCellStyle2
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
        'ClientSearchTextBox
        '
        Me.ClientSearchTextBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ClientSearchTextBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.ClientSearchTextBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ClientSearchTextBox.Location = New System.Drawing.Point(15, 27)
        Me.ClientSearchTextBox.MaxLength = 100
        Me.ClientSearchTextBox.Name = "txtclient"
        Me.ClientSearchTextBox.Size = New System.Drawing.Size(245, 23)
        Me.ClientSearchTextBox.TabIndex = 0
        '
        'ClientSuggestionList
        '
        Me.ClientSuggestionList.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ClientSuggestionList.FormattingEnabled = True
        Me.ClientSuggestionList.ItemHeight = 15
        Me.ClientSuggestionList.Location = New System.Drawing.Point(15, 49)
        Me.ClientSuggestionList.Name = "listclients"
        Me.ClientSuggestionList.Size = New System.Drawing.Size(245, 289)
        Me.ClientSuggestionList.TabIndex = 239
        Me.ClientSuggestionList.Visible = False
        '
        'InfoIconBox
        '
        Me.InfoIconBox.Image = ImageResources.IconIdea20
        Me.InfoIconBox.Location = New System.Drawing.Point(916, 544)
        Me.InfoIconBox.Name = "PictureBox1"
        Me.InfoIconBox.Size = New System.Drawing.Size(20, 20)
        Me.InfoIconBox.TabIndex = 225
        Me.InfoIconBox.TabStop = False
        '
        'SerialNoColumn
        '
        Me.SerialNoColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.SerialNoColumn.DefaultCellStyle = DataGridViewCellStyle9
        Me.SerialNoColumn.HeaderText = "S.No."
        Me.SerialNoColumn.Name = "SerialNo"
        Me.SerialNoColumn.ReadOnly = True
        Me.SerialNoColumn.Width = 65
        '
        'DateColumn
        '
        Me.DateColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DateColumn.DataPropertyName = "TranDate1"
        DataGridViewCellStyle10.Format = "dd-MMM-yyyy"
        Me.DateColumn.DefaultCellStyle = DataGridViewCellStyle10
        Me.DateColumn.HeaderText = "Date"
        Me.DateColumn.Name = "TranDate"
        Me.DateColumn.ReadOnly = True
        '
        'ReceiptNoColumn
        '
        Me.ReceiptNoColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ReceiptNoColumn.DataPropertyName = "ReceiptNo"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.ReceiptNoColumn.DefaultCellStyle = DataGridViewCellStyle3
        Me.ReceiptNoColumn.HeaderText = "Receipt No."
        Me.ReceiptNoColumn.Name = "ReceiptNo"
        Me.ReceiptNoColumn.ReadOnly = True
        '
        'CustomerNameColumn
        '
        Me.CustomerNameColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.CustomerNameColumn.DataPropertyName = "FullName"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.CustomerNameColumn.DefaultCellStyle = DataGridViewCellStyle4
        Me.CustomerNameColumn.HeaderText = "Customer Name"
        Me.CustomerNameColumn.Name = "Type"
        Me.CustomerNameColumn.ReadOnly = True
        Me.CustomerNameColumn.Width = 200
        '
        'ContactNoColumn
        '
        Me.ContactNoColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ContactNoColumn.DataPropertyName = "MobileNo"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.ContactNoColumn.DefaultCellStyle = DataGridViewCellStyle5
        Me.ContactNoColumn.HeaderText = "Contact No"
        Me.ContactNoColumn.Name = "MobileNo"
        Me.ContactNoColumn.ReadOnly = True
        '
        'AmountColumn
        '
        Me.AmountColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.AmountColumn.DataPropertyName = "Amount"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "c"
        Me.AmountColumn.DefaultCellStyle = DataGridViewCellStyle6
        Me.AmountColumn.HeaderText = "Amount"
        Me.AmountColumn.Name = "Amount"
        Me.AmountColumn.ReadOnly = True
        Me.AmountColumn.Width = 90
        '
        'PayModeColumn
        '
        Me.PayModeColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.PayModeColumn.DataPropertyName = "PaymentMode"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.PayModeColumn.DefaultCellStyle = DataGridViewCellStyle7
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
        'RemarksColumn
        '
        Me.RemarksColumn.DataPropertyName = "Remarks"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.RemarksColumn.DefaultCellStyle = DataGridViewCellStyle12
        Me.RemarksColumn.HeaderText = "Linked To"
        Me.RemarksColumn.Name = "Remarks"
        Me.RemarksColumn.ReadOnly = True
        Me.RemarksColumn.Width = 300
        '
        'PaymentReceivedReportForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1184, 681)
        Me.Controls.Add(Me.HoverMessageLabel)
        Me.Controls.Add(Me.ClientSuggestionList)
        Me.Controls.Add(Me.ClientSearchTextBox)
        Me.Controls.Add(Me.CategoryTabPanel)
        Me.Controls.Add(Me.NarrationTextBox)
        Me.Controls.Add(Me.ContactTextBox)
        Me.Controls.Add(Me.PaidThirdLabel)
        Me.Controls.Add(Me.ThirtyDaysButton)
        Me.Controls.Add(Me.TodayButton)
        Me.Controls.Add(Me.YesterdayButton)
        Me.Controls.Add(Me.SevenDaysButton)
        Me.Controls.Add(Me.ResetButton)
        Me.Controls.Add(Me.MonthTabPanel)
        Me.Controls.Add(Me.QuickInfoSecondLabel)
        Me.Controls.Add(Me.PaidSecondLabel)
        Me.Controls.Add(Me.PaidFirstLabel)
        Me.Controls.Add(Me.QuickInfoFirstLabel)
        Me.Controls.Add(Me.QuickInfoHeaderLabel)
        Me.Controls.Add(Me.InfoIconBox)
        Me.Controls.Add(Me.CategoryChart)
        Me.Controls.Add(Me.SummaryPanel)
        Me.Controls.Add(Me.SearchButton)
        Me.Controls.Add(Me.PaymentModeComboBox)
        Me.Controls.Add(Me.PaymentModeLabel)
        Me.Controls.Add(Me.UpToPicker)
        Me.Controls.Add(Me.UpToLabel)
        Me.Controls.Add(Me.FromPicker)
        Me.Controls.Add(Me.FromLabel)
        Me.Controls.Add(Me.ContactLabel)
        Me.Controls.Add(Me.CustomerNameLabel)
        Me.Controls.Add(Me.NarrationLabel)
        Me.Controls.Add(Me.RecordsGroupBox)
        Me.Controls.Add(Me.BottomBar)
        Me.Controls.Add(Me.TopBar)
        Me.Controls.Add(Me.TotalPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmreportnewpaymentregister"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Payment Received - Report"
        Me.PdfButtonPanel.ResumeLayout(False)
        CType(Me.PdfExportButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.EmailButtonPanel.ResumeLayout(False)
        CType(Me.EmailButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ExcelButtonPanel.ResumeLayout(False)
        CType(Me.ExcelExportButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CategoryTabPanel.ResumeLayout(False)
        Me.PrintButtonPanel.ResumeLayout(False)
        CType(Me.PrintButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MonthTabPanel.ResumeLayout(False)
        Me.SummaryLayoutPanel.ResumeLayout(False)
        CType(Me.CategoryChart, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SummaryPanel.ResumeLayout(False)
        Me.RecordsGroupBox.ResumeLayout(False)
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ResultsGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TotalPanel.ResumeLayout(False)
        CType(Me.InfoIconBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ExcelExportButton As PictureBox
    Friend WithEvents HelpToolTip As ToolTip
    Friend WithEvents PdfExportButton As PictureBox
    Friend WithEvents PdfButtonPanel As Panel
    Friend WithEvents EmailButton As PictureBox
    Friend WithEvents EmailButtonPanel As Panel
    Friend WithEvents ExcelButtonPanel As Panel
    Friend WithEvents HoverMessageLabel As Label
    Friend WithEvents CategoryTabPanel As Panel
    Friend WithEvents CategoryTabLabel As Label
    Friend WithEvents NarrationTextBox As TextBox
    Friend WithEvents ContactTextBox As TextBox
    Friend WithEvents PaidThirdLabel As Label
    Friend WithEvents ThirtyDaysButton As Label
    Friend WithEvents TodayButton As Label
    Friend WithEvents YesterdayButton As Label
    Friend WithEvents SevenDaysButton As Label
    Friend WithEvents PrintButton As PictureBox
    Friend WithEvents ResetButton As Button
    Friend WithEvents PrintButtonPanel As Panel
    Friend WithEvents MonthTabPanel As Panel
    Friend WithEvents MonthTabLabel As Label
    Friend WithEvents QuickInfoSecondLabel As Label
    Friend WithEvents PaidSecondLabel As Label
    Friend WithEvents PaidFirstLabel As Label
    Friend WithEvents QuickInfoFirstLabel As Label
    Friend WithEvents QuickInfoHeaderLabel As Label
    Friend WithEvents SummaryLayoutPanel As TableLayoutPanel
    Friend WithEvents SearchWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents SearchButton As Button
    Friend WithEvents TotalLabel As Label
    Friend WithEvents InfoIconBox As PictureBox
    Friend WithEvents CategoryChart As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents SummaryPanel As Panel
    Friend WithEvents PaymentModeComboBox As ComboBox
    Friend WithEvents PaymentModeLabel As Label
    Friend WithEvents UpToPicker As DateTimePicker
    Friend WithEvents UpToLabel As Label
    Friend WithEvents FromPicker As DateTimePicker
    Friend WithEvents FromLabel As Label
    Friend WithEvents ContactLabel As Label
    Friend WithEvents CustomerNameLabel As Label
    Friend WithEvents NarrationLabel As Label
    Friend WithEvents RecordsGroupBox As GroupBox
    Friend WithEvents LoadingImage As PictureBox
    Friend WithEvents NoRecordsImage As PictureBox
    Friend WithEvents BottomBar As Panel
    Friend WithEvents TopBar As Panel
    Friend WithEvents TotalPanel As Panel
    Friend WithEvents ResultsGrid As DataGridView
    Friend WithEvents ClientSearchTextBox As TextBox
    Friend WithEvents ClientSuggestionList As ListBox
    Friend WithEvents SerialNoColumn As DataGridViewTextBoxColumn
    Friend WithEvents DateColumn As DataGridViewTextBoxColumn
    Friend WithEvents ReceiptNoColumn As DataGridViewTextBoxColumn
    Friend WithEvents CustomerNameColumn As DataGridViewTextBoxColumn
    Friend WithEvents ContactNoColumn As DataGridViewTextBoxColumn
    Friend WithEvents AmountColumn As DataGridViewTextBoxColumn
    Friend WithEvents PayModeColumn As DataGridViewTextBoxColumn
    Friend WithEvents PaymentRefColumn As DataGridViewTextBoxColumn
    Friend WithEvents RemarksColumn As DataGridViewTextBoxColumn
End Class
