<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class StaffPaymentHistoryForm
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
		Try
			If Disposing AndAlso components IsNot Nothing Then
				components.Dispose()
			End If
		Finally
			MyBase.Dispose(Disposing)
		End Try
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Friend WithEvents HintToolTip As System.Windows.Forms.ToolTip
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
		Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
		Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
		Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea
		Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series
		Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
		Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
		Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
		Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
		Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
		Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
		Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
		Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(StaffPaymentHistoryForm))
		Me.ClientSuggestions = New System.Windows.Forms.ListBox
		Me.HeaderPanel = New System.Windows.Forms.Panel
		Me.ActionBarLayout = New System.Windows.Forms.TableLayoutPanel
		Me.PrintPanel = New System.Windows.Forms.Panel
		Me.PrintIcon = New System.Windows.Forms.PictureBox
		Me.EmailPanel = New System.Windows.Forms.Panel
		Me.EmailIcon = New System.Windows.Forms.PictureBox
		Me.PdfPanel = New System.Windows.Forms.Panel
		Me.PdfExportIcon = New System.Windows.Forms.PictureBox
		Me.ExcelPanel = New System.Windows.Forms.Panel
		Me.ExcelExportIcon = New System.Windows.Forms.PictureBox
		Me.QuickInfoLabelTwo = New System.Windows.Forms.Label
		Me.PaidBankLabel = New System.Windows.Forms.Label
		Me.PaidCashLabel = New System.Windows.Forms.Label
		Me.QuickInfoLabelOne = New System.Windows.Forms.Label
		Me.QuickInfoHeading = New System.Windows.Forms.Label
		Me.MonthPanel = New System.Windows.Forms.Panel
		Me.MonthButton = New System.Windows.Forms.Label
		Me.NarrationTextBox = New System.Windows.Forms.TextBox
		Me.ContactTextBox = New System.Windows.Forms.TextBox
		Me.PaidOthersLabel = New System.Windows.Forms.Label
		Me.Last30DaysLabel = New System.Windows.Forms.Label
		Me.TodayLabel = New System.Windows.Forms.Label
		Me.YesterdayLabel = New System.Windows.Forms.Label
		Me.HoverMessageLabel = New System.Windows.Forms.Label
		Me.CategoryPanel = New System.Windows.Forms.Panel
		Me.CategoryButton = New System.Windows.Forms.Label
		Me.Last7DaysLabel = New System.Windows.Forms.Label
		Me.BottomAccentPanel = New System.Windows.Forms.Panel
		Me.ClientTextBox = New System.Windows.Forms.TextBox
		Me.TopAccentPanel = New System.Windows.Forms.Panel
		Me.TotalPanel = New System.Windows.Forms.Panel
		Me.TotalLabel = New System.Windows.Forms.Label
		Me.PaymentModeCombo = New System.Windows.Forms.ComboBox
		Me.UpToPicker = New System.Windows.Forms.DateTimePicker
		Me.UpToCaption = New System.Windows.Forms.Label
		Me.NarrationCaption = New System.Windows.Forms.Label
		Me.HistoryGroup = New System.Windows.Forms.GroupBox
		Me.LoadingImage = New System.Windows.Forms.PictureBox
		Me.NoRecordsImage = New System.Windows.Forms.PictureBox
		Me.HistoryGrid = New System.Windows.Forms.DataGridView
		Me.PaymentModeCaption = New System.Windows.Forms.Label
		Me.FromCaption = New System.Windows.Forms.Label
		Me.FromPicker = New System.Windows.Forms.DateTimePicker
		Me.ContactCaption = New System.Windows.Forms.Label
		Me.StaffNameCaption = New System.Windows.Forms.Label
		Me.PaymentChart = New System.Windows.Forms.DataVisualization.Charting.Chart
		Me.HintToolTip = New System.Windows.Forms.ToolTip(Me.components)
		Me.ResetButton = New System.Windows.Forms.Button
		Me.SearchButton = New System.Windows.Forms.Button
		Me.SearchWorker = New System.ComponentModel.BackgroundWorker
		Me.InfoIcon = New System.Windows.Forms.PictureBox
		Me.SerialColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
		Me.DateColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
		Me.StaffNameColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
		Me.ContactColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
		Me.AmountColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
		Me.PayModeColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
		Me.PaymentRefColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
		Me.RemarksColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
		Me.HeaderPanel.SuspendLayout()
		Me.ActionBarLayout.SuspendLayout()
		Me.PrintPanel.SuspendLayout()
		CType(Me.PrintIcon, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.EmailPanel.SuspendLayout()
		CType(Me.EmailIcon, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.PdfPanel.SuspendLayout()
		CType(Me.PdfExportIcon, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.ExcelPanel.SuspendLayout()
		CType(Me.ExcelExportIcon, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.MonthPanel.SuspendLayout()
		Me.CategoryPanel.SuspendLayout()
		Me.TotalPanel.SuspendLayout()
		Me.HistoryGroup.SuspendLayout()
		CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.HistoryGrid, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PaymentChart, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.InfoIcon, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'ClientSuggestions
		'
		Me.ClientSuggestions.Font = New System.Drawing.Font("Segoe UI", 9.0!)
		Me.ClientSuggestions.FormattingEnabled = True
		Me.ClientSuggestions.ItemHeight = 15
		Me.ClientSuggestions.Location = New System.Drawing.Point(15, 49)
		Me.ClientSuggestions.Name = "listclients"
		Me.ClientSuggestions.Size = New System.Drawing.Size(245, 289)
		Me.ClientSuggestions.TabIndex = 344
		Me.ClientSuggestions.Visible = False
		'
		'HeaderPanel
		'
		Me.HeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
		Me.HeaderPanel.Controls.Add(Me.ActionBarLayout)
		Me.HeaderPanel.Location = New System.Drawing.Point(916, 646)
		Me.HeaderPanel.Name = "Panel5"
		Me.HeaderPanel.Size = New System.Drawing.Size(268, 31)
		Me.HeaderPanel.TabIndex = 331
		'
		'ActionBarLayout
		'
		Me.ActionBarLayout.ColumnCount = 4
		Me.ActionBarLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
		Me.ActionBarLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
		Me.ActionBarLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
		Me.ActionBarLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
		Me.ActionBarLayout.Controls.Add(Me.PrintPanel, 3, 0)
		Me.ActionBarLayout.Controls.Add(Me.EmailPanel, 2, 0)
		Me.ActionBarLayout.Controls.Add(Me.PdfPanel, 1, 0)
		Me.ActionBarLayout.Controls.Add(Me.ExcelPanel, 0, 0)
		Me.ActionBarLayout.Dock = System.Windows.Forms.DockStyle.Fill
		Me.ActionBarLayout.Location = New System.Drawing.Point(0, 0)
		Me.ActionBarLayout.Name = "TableLayoutPanel1"
		Me.ActionBarLayout.RowCount = 1
		Me.ActionBarLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
		Me.ActionBarLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 31.0!))
		Me.ActionBarLayout.Size = New System.Drawing.Size(268, 31)
		Me.ActionBarLayout.TabIndex = 0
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
		'PrintIcon
		'
		Me.PrintIcon.Cursor = System.Windows.Forms.Cursors.Hand
		Me.PrintIcon.Image = ImageResources.IconPrintWhite241
		Me.PrintIcon.Location = New System.Drawing.Point(19, 1)
		Me.PrintIcon.Name = "btnprint"
		Me.PrintIcon.Size = New System.Drawing.Size(24, 24)
		Me.PrintIcon.TabIndex = 194
		Me.PrintIcon.TabStop = False
		Me.HintToolTip.SetToolTip(Me.PrintIcon, "Print search results")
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
		'EmailIcon
		'
		Me.EmailIcon.Cursor = System.Windows.Forms.Cursors.Hand
		Me.EmailIcon.Image = ImageResources.IconEmail24
		Me.EmailIcon.Location = New System.Drawing.Point(20, 1)
		Me.EmailIcon.Name = "btnemail"
		Me.EmailIcon.Size = New System.Drawing.Size(24, 24)
		Me.EmailIcon.TabIndex = 197
		Me.EmailIcon.TabStop = False
		Me.HintToolTip.SetToolTip(Me.EmailIcon, "Send email with exported data as attachment")
		'
		'PdfPanel
		'
		Me.PdfPanel.Controls.Add(Me.PdfExportIcon)
		Me.PdfPanel.Dock = System.Windows.Forms.DockStyle.Fill
		Me.PdfPanel.Location = New System.Drawing.Point(70, 3)
		Me.PdfPanel.Name = "Panel7"
		Me.PdfPanel.Size = New System.Drawing.Size(61, 25)
		Me.PdfPanel.TabIndex = 1
		'
		'PdfExportIcon
		'
		Me.PdfExportIcon.Cursor = System.Windows.Forms.Cursors.Hand
		Me.PdfExportIcon.Image = ImageResources.IconPdfWhite24
		Me.PdfExportIcon.Location = New System.Drawing.Point(17, 1)
		Me.PdfExportIcon.Name = "btnexportpdf"
		Me.PdfExportIcon.Size = New System.Drawing.Size(24, 24)
		Me.PdfExportIcon.TabIndex = 196
		Me.PdfExportIcon.TabStop = False
		Me.HintToolTip.SetToolTip(Me.PdfExportIcon, "Export data in pdf format")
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
		'ExcelExportIcon
		'
		Me.ExcelExportIcon.Cursor = System.Windows.Forms.Cursors.Hand
		Me.ExcelExportIcon.Image = ImageResources.IconWhiteExcel24
		Me.ExcelExportIcon.Location = New System.Drawing.Point(15, 1)
		Me.ExcelExportIcon.Name = "btnexcelexport"
		Me.ExcelExportIcon.Size = New System.Drawing.Size(24, 24)
		Me.ExcelExportIcon.TabIndex = 195
		Me.ExcelExportIcon.TabStop = False
		Me.HintToolTip.SetToolTip(Me.ExcelExportIcon, "Export data in excel format")
		'
		'QuickInfoLabelTwo
		'
		Me.QuickInfoLabelTwo.Font = New System.Drawing.Font("Segoe UI", 9.0!)
		Me.QuickInfoLabelTwo.ForeColor = System.Drawing.Color.DimGray
		Me.QuickInfoLabelTwo.Location = New System.Drawing.Point(914, 602)
		Me.QuickInfoLabelTwo.Name = "lblquickinfo2"
		Me.QuickInfoLabelTwo.Size = New System.Drawing.Size(261, 35)
		Me.QuickInfoLabelTwo.TabIndex = 343
		Me.QuickInfoLabelTwo.Text = "---"
		'
		'PaidBankLabel
		'
		Me.PaidBankLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
		Me.PaidBankLabel.ForeColor = System.Drawing.Color.DimGray
		Me.PaidBankLabel.Location = New System.Drawing.Point(919, 54)
		Me.PaidBankLabel.Name = "lblpaid2"
		Me.PaidBankLabel.Size = New System.Drawing.Size(261, 18)
		Me.PaidBankLabel.TabIndex = 337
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
		Me.PaidCashLabel.TabIndex = 336
		Me.PaidCashLabel.Text = "---"
		Me.PaidCashLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'QuickInfoLabelOne
		'
		Me.QuickInfoLabelOne.Font = New System.Drawing.Font("Segoe UI", 9.0!)
		Me.QuickInfoLabelOne.ForeColor = System.Drawing.Color.DimGray
		Me.QuickInfoLabelOne.Location = New System.Drawing.Point(914, 567)
		Me.QuickInfoLabelOne.Name = "lblquickinfo1"
		Me.QuickInfoLabelOne.Size = New System.Drawing.Size(261, 35)
		Me.QuickInfoLabelOne.TabIndex = 335
		Me.QuickInfoLabelOne.Text = "---"
		'
		'QuickInfoHeading
		'
		Me.QuickInfoHeading.AutoSize = True
		Me.QuickInfoHeading.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.QuickInfoHeading.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
		Me.QuickInfoHeading.Location = New System.Drawing.Point(942, 545)
		Me.QuickInfoHeading.Name = "Label8"
		Me.QuickInfoHeading.Size = New System.Drawing.Size(66, 17)
		Me.QuickInfoHeading.TabIndex = 334
		Me.QuickInfoHeading.Text = "Quick Info"
		'
		'MonthPanel
		'
		Me.MonthPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me.MonthPanel.Controls.Add(Me.MonthButton)
		Me.MonthPanel.Location = New System.Drawing.Point(1045, 158)
		Me.MonthPanel.Name = "Panel10"
		Me.MonthPanel.Size = New System.Drawing.Size(127, 30)
		Me.MonthPanel.TabIndex = 327
		'
		'MonthButton
		'
		Me.MonthButton.Cursor = System.Windows.Forms.Cursors.Hand
		Me.MonthButton.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
		Me.MonthButton.Location = New System.Drawing.Point(0, 0)
		Me.MonthButton.Name = "btnmonth"
		Me.MonthButton.Size = New System.Drawing.Size(127, 30)
		Me.MonthButton.TabIndex = 150
		Me.MonthButton.Text = "MONTHWISE"
		Me.MonthButton.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.HintToolTip.SetToolTip(Me.MonthButton, "Shows expenses monthwise from selected period")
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
		Me.NarrationTextBox.TabIndex = 312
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
		Me.ContactTextBox.TabIndex = 311
		'
		'PaidOthersLabel
		'
		Me.PaidOthersLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
		Me.PaidOthersLabel.ForeColor = System.Drawing.Color.DimGray
		Me.PaidOthersLabel.Location = New System.Drawing.Point(919, 72)
		Me.PaidOthersLabel.Name = "lblpaid3"
		Me.PaidOthersLabel.Size = New System.Drawing.Size(261, 18)
		Me.PaidOthersLabel.TabIndex = 342
		Me.PaidOthersLabel.Text = "---"
		Me.PaidOthersLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'Last30DaysLabel
		'
		Me.Last30DaysLabel.BackColor = System.Drawing.Color.LightGray
		Me.Last30DaysLabel.Cursor = System.Windows.Forms.Cursors.Hand
		Me.Last30DaysLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
		Me.Last30DaysLabel.Location = New System.Drawing.Point(228, 118)
		Me.Last30DaysLabel.Name = "btn30days"
		Me.Last30DaysLabel.Size = New System.Drawing.Size(66, 20)
		Me.Last30DaysLabel.TabIndex = 341
		Me.Last30DaysLabel.Text = "30 day(s)"
		Me.Last30DaysLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.HintToolTip.SetToolTip(Me.Last30DaysLabel, "Shows last 30 days expenses")
		'
		'TodayLabel
		'
		Me.TodayLabel.BackColor = System.Drawing.Color.LightGray
		Me.TodayLabel.Cursor = System.Windows.Forms.Cursors.Hand
		Me.TodayLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
		Me.TodayLabel.Location = New System.Drawing.Point(12, 118)
		Me.TodayLabel.Name = "btntoday"
		Me.TodayLabel.Size = New System.Drawing.Size(66, 20)
		Me.TodayLabel.TabIndex = 340
		Me.TodayLabel.Text = "Today"
		Me.TodayLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.HintToolTip.SetToolTip(Me.TodayLabel, "Shows today expenses")
		'
		'YesterdayLabel
		'
		Me.YesterdayLabel.BackColor = System.Drawing.Color.LightGray
		Me.YesterdayLabel.Cursor = System.Windows.Forms.Cursors.Hand
		Me.YesterdayLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
		Me.YesterdayLabel.Location = New System.Drawing.Point(84, 118)
		Me.YesterdayLabel.Name = "btnyesterday"
		Me.YesterdayLabel.Size = New System.Drawing.Size(66, 20)
		Me.YesterdayLabel.TabIndex = 339
		Me.YesterdayLabel.Text = "Yesterday"
		Me.YesterdayLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.HintToolTip.SetToolTip(Me.YesterdayLabel, "Shows yesterday expenses")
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
		Me.HoverMessageLabel.TabIndex = 316
		Me.HoverMessageLabel.Text = "----"
		Me.HoverMessageLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.HoverMessageLabel.Visible = False
		'
		'CategoryPanel
		'
		Me.CategoryPanel.BackColor = System.Drawing.Color.WhiteSmoke
		Me.CategoryPanel.Controls.Add(Me.CategoryButton)
		Me.CategoryPanel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CategoryPanel.Location = New System.Drawing.Point(917, 158)
		Me.CategoryPanel.Name = "btntop1"
		Me.CategoryPanel.Size = New System.Drawing.Size(128, 30)
		Me.CategoryPanel.TabIndex = 326
		'
		'CategoryButton
		'
		Me.CategoryButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
		Me.CategoryButton.Cursor = System.Windows.Forms.Cursors.Hand
		Me.CategoryButton.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
		Me.CategoryButton.ForeColor = System.Drawing.Color.White
		Me.CategoryButton.Location = New System.Drawing.Point(0, 0)
		Me.CategoryButton.Name = "btntop"
		Me.CategoryButton.Size = New System.Drawing.Size(128, 30)
		Me.CategoryButton.TabIndex = 150
		Me.CategoryButton.Text = "CATEGORYWISE"
		Me.CategoryButton.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.HintToolTip.SetToolTip(Me.CategoryButton, "Shows top expenses of the selected period")
		'
		'Last7DaysLabel
		'
		Me.Last7DaysLabel.BackColor = System.Drawing.Color.LightGray
		Me.Last7DaysLabel.Cursor = System.Windows.Forms.Cursors.Hand
		Me.Last7DaysLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
		Me.Last7DaysLabel.Location = New System.Drawing.Point(156, 118)
		Me.Last7DaysLabel.Name = "btn7days"
		Me.Last7DaysLabel.Size = New System.Drawing.Size(66, 20)
		Me.Last7DaysLabel.TabIndex = 338
		Me.Last7DaysLabel.Text = "7 day(s)"
		Me.Last7DaysLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.HintToolTip.SetToolTip(Me.Last7DaysLabel, "Shows last 7 days expenses")
		'
		'BottomAccentPanel
		'
		Me.BottomAccentPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
		Me.BottomAccentPanel.Location = New System.Drawing.Point(-8, 676)
		Me.BottomAccentPanel.Name = "Panel4"
		Me.BottomAccentPanel.Size = New System.Drawing.Size(1200, 5)
		Me.BottomAccentPanel.TabIndex = 330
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
		Me.ClientTextBox.TabIndex = 310
		'
		'TopAccentPanel
		'
		Me.TopAccentPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
		Me.TopAccentPanel.Location = New System.Drawing.Point(0, -1)
		Me.TopAccentPanel.Name = "Panel2"
		Me.TopAccentPanel.Size = New System.Drawing.Size(1200, 5)
		Me.TopAccentPanel.TabIndex = 328
		'
		'TotalPanel
		'
		Me.TotalPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
		Me.TotalPanel.Controls.Add(Me.TotalLabel)
		Me.TotalPanel.Location = New System.Drawing.Point(916, 2)
		Me.TotalPanel.Name = "Panel3"
		Me.TotalPanel.Size = New System.Drawing.Size(268, 31)
		Me.TotalPanel.TabIndex = 329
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
		Me.HintToolTip.SetToolTip(Me.TotalLabel, "Total ")
		'
		'PaymentModeCombo
		'
		Me.PaymentModeCombo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
		Me.PaymentModeCombo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
		Me.PaymentModeCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.PaymentModeCombo.Font = New System.Drawing.Font("Segoe UI", 9.0!)
		Me.PaymentModeCombo.FormattingEnabled = True
		Me.PaymentModeCombo.Items.AddRange(New Object() {"Any", "Cash", "Cheque", "Card Payment", "Mobile Wallet", "Demand Draft", "Bank Transfer"})
		Me.PaymentModeCombo.Location = New System.Drawing.Point(15, 76)
		Me.PaymentModeCombo.MaxLength = 50
		Me.PaymentModeCombo.Name = "cmbpaymode"
		Me.PaymentModeCombo.Size = New System.Drawing.Size(245, 23)
		Me.PaymentModeCombo.TabIndex = 313
		'
		'UpToPicker
		'
		Me.UpToPicker.CustomFormat = "dd-MMMM-yyyy"
		Me.UpToPicker.Font = New System.Drawing.Font("Segoe UI", 9.0!)
		Me.UpToPicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
		Me.UpToPicker.Location = New System.Drawing.Point(658, 76)
		Me.UpToPicker.Name = "dtpupto"
		Me.UpToPicker.Size = New System.Drawing.Size(245, 23)
		Me.UpToPicker.TabIndex = 315
		'
		'UpToCaption
		'
		Me.UpToCaption.AutoSize = True
		Me.UpToCaption.Font = New System.Drawing.Font("Segoe UI", 9.0!)
		Me.UpToCaption.Location = New System.Drawing.Point(655, 58)
		Me.UpToCaption.Name = "Label24"
		Me.UpToCaption.Size = New System.Drawing.Size(36, 15)
		Me.UpToCaption.TabIndex = 319
		Me.UpToCaption.Text = "Up to"
		'
		'NarrationCaption
		'
		Me.NarrationCaption.AutoSize = True
		Me.NarrationCaption.Font = New System.Drawing.Font("Segoe UI", 9.0!)
		Me.NarrationCaption.Location = New System.Drawing.Point(655, 9)
		Me.NarrationCaption.Name = "Label2"
		Me.NarrationCaption.Size = New System.Drawing.Size(113, 15)
		Me.NarrationCaption.TabIndex = 321
		Me.NarrationCaption.Text = "Narration / Remarks"
		'
		'HistoryGroup
		'
		Me.HistoryGroup.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.HistoryGroup.Controls.Add(Me.LoadingImage)
		Me.HistoryGroup.Controls.Add(Me.NoRecordsImage)
		Me.HistoryGroup.Controls.Add(Me.HistoryGrid)
		Me.HistoryGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
		Me.HistoryGroup.Location = New System.Drawing.Point(12, 149)
		Me.HistoryGroup.Name = "GroupBoxData"
		Me.HistoryGroup.Size = New System.Drawing.Size(891, 520)
		Me.HistoryGroup.TabIndex = 325
		Me.HistoryGroup.TabStop = False
		Me.HistoryGroup.Text = "Payment History"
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
		'HistoryGrid
		'
		Me.HistoryGrid.AllowUserToAddRows = False
		Me.HistoryGrid.AllowUserToDeleteRows = False
		Me.HistoryGrid.AllowUserToResizeColumns = False
		Me.HistoryGrid.AllowUserToResizeRows = False
		DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.InactiveCaption
		Me.HistoryGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle2
		Me.HistoryGrid.BackgroundColor = System.Drawing.Color.WhiteSmoke
		Me.HistoryGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.HistoryGrid.CausesValidation = False
		Me.HistoryGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
		DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
		DataGridViewCellStyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
		DataGridViewCellStyle3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
		DataGridViewCellStyle3.ForeColor = System.Drawing.Color.White
		DataGridViewCellStyle3.Padding = New System.Windows.Forms.Padding(0, 5, 5, 5)
		DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
		DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
		DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
		Me.HistoryGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
		Me.HistoryGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
		Me.HistoryGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SerialColumn, Me.DateColumn, Me.StaffNameColumn, Me.ContactColumn, Me.AmountColumn, Me.PayModeColumn, Me.PaymentRefColumn, Me.RemarksColumn})
		DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
		DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
		DataGridViewCellStyle1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
		DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
		DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
		DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
		DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
		Me.HistoryGrid.DefaultCellStyle = DataGridViewCellStyle1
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
		'PaymentModeCaption
		'
		Me.PaymentModeCaption.AutoSize = True
		Me.PaymentModeCaption.Font = New System.Drawing.Font("Segoe UI", 9.0!)
		Me.PaymentModeCaption.Location = New System.Drawing.Point(12, 58)
		Me.PaymentModeCaption.Name = "Label5"
		Me.PaymentModeCaption.Size = New System.Drawing.Size(88, 15)
		Me.PaymentModeCaption.TabIndex = 324
		Me.PaymentModeCaption.Text = "Payment Mode"
		'
		'FromCaption
		'
		Me.FromCaption.AutoSize = True
		Me.FromCaption.Font = New System.Drawing.Font("Segoe UI", 9.0!)
		Me.FromCaption.Location = New System.Drawing.Point(334, 58)
		Me.FromCaption.Name = "Label1"
		Me.FromCaption.Size = New System.Drawing.Size(35, 15)
		Me.FromCaption.TabIndex = 320
		Me.FromCaption.Text = "From"
		'
		'FromPicker
		'
		Me.FromPicker.CustomFormat = "dd-MMMM-yyyy"
		Me.FromPicker.Font = New System.Drawing.Font("Segoe UI", 9.0!)
		Me.FromPicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
		Me.FromPicker.Location = New System.Drawing.Point(337, 76)
		Me.FromPicker.Name = "dtpfrom"
		Me.FromPicker.Size = New System.Drawing.Size(245, 23)
		Me.FromPicker.TabIndex = 314
		'
		'ContactCaption
		'
		Me.ContactCaption.AutoSize = True
		Me.ContactCaption.Font = New System.Drawing.Font("Segoe UI", 9.0!)
		Me.ContactCaption.Location = New System.Drawing.Point(334, 9)
		Me.ContactCaption.Name = "Label4"
		Me.ContactCaption.Size = New System.Drawing.Size(68, 15)
		Me.ContactCaption.TabIndex = 323
		Me.ContactCaption.Text = "Contact No"
		'
		'StaffNameCaption
		'
		Me.StaffNameCaption.AutoSize = True
		Me.StaffNameCaption.Font = New System.Drawing.Font("Segoe UI", 9.0!)
		Me.StaffNameCaption.Location = New System.Drawing.Point(12, 9)
		Me.StaffNameCaption.Name = "Label3"
		Me.StaffNameCaption.Size = New System.Drawing.Size(66, 15)
		Me.StaffNameCaption.TabIndex = 322
		Me.StaffNameCaption.Text = "Staff Name"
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
		Me.PaymentChart.TabIndex = 332
		Me.PaymentChart.Text = "Chart1"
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
		Me.ResetButton.TabIndex = 318
		Me.ResetButton.Text = "Reset"
		Me.ResetButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.HintToolTip.SetToolTip(Me.ResetButton, "Click here to reset search filters")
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
		Me.SearchButton.TabIndex = 317
		Me.SearchButton.Text = "Search"
		Me.SearchButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.HintToolTip.SetToolTip(Me.SearchButton, "Click here to start search")
		Me.SearchButton.UseVisualStyleBackColor = False
		'
		'SearchWorker
		'
		Me.SearchWorker.WorkerSupportsCancellation = True
		'
		'InfoIcon
		'
		Me.InfoIcon.Image = ImageResources.IconIdea20
		Me.InfoIcon.Location = New System.Drawing.Point(916, 544)
		Me.InfoIcon.Name = "PictureBox1"
		Me.InfoIcon.Size = New System.Drawing.Size(20, 20)
		Me.InfoIcon.TabIndex = 333
		Me.InfoIcon.TabStop = False
		'
		'SerialColumn
		'
		Me.SerialColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
		DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
		Me.SerialColumn.DefaultCellStyle = DataGridViewCellStyle4
		Me.SerialColumn.HeaderText = "S.No."
		Me.SerialColumn.Name = "SerialNo"
		Me.SerialColumn.ReadOnly = True
		Me.SerialColumn.Width = 65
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
		'StaffNameColumn
		'
		Me.StaffNameColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
		Me.StaffNameColumn.DataPropertyName = "EmpName"
		DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
		Me.StaffNameColumn.DefaultCellStyle = DataGridViewCellStyle6
		Me.StaffNameColumn.HeaderText = "Staff Name"
		Me.StaffNameColumn.Name = "Type"
		Me.StaffNameColumn.ReadOnly = True
		Me.StaffNameColumn.Width = 200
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
		'StaffPaymentHistoryForm
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.Color.WhiteSmoke
		Me.ClientSize = New System.Drawing.Size(1184, 681)
		Me.Controls.Add(Me.ClientSuggestions)
		Me.Controls.Add(Me.ResetButton)
		Me.Controls.Add(Me.HeaderPanel)
		Me.Controls.Add(Me.QuickInfoLabelTwo)
		Me.Controls.Add(Me.PaidBankLabel)
		Me.Controls.Add(Me.PaidCashLabel)
		Me.Controls.Add(Me.QuickInfoLabelOne)
		Me.Controls.Add(Me.QuickInfoHeading)
		Me.Controls.Add(Me.MonthPanel)
		Me.Controls.Add(Me.NarrationTextBox)
		Me.Controls.Add(Me.ContactTextBox)
		Me.Controls.Add(Me.PaidOthersLabel)
		Me.Controls.Add(Me.Last30DaysLabel)
		Me.Controls.Add(Me.TodayLabel)
		Me.Controls.Add(Me.YesterdayLabel)
		Me.Controls.Add(Me.HoverMessageLabel)
		Me.Controls.Add(Me.CategoryPanel)
		Me.Controls.Add(Me.Last7DaysLabel)
		Me.Controls.Add(Me.InfoIcon)
		Me.Controls.Add(Me.SearchButton)
		Me.Controls.Add(Me.BottomAccentPanel)
		Me.Controls.Add(Me.ClientTextBox)
		Me.Controls.Add(Me.TopAccentPanel)
		Me.Controls.Add(Me.TotalPanel)
		Me.Controls.Add(Me.PaymentModeCombo)
		Me.Controls.Add(Me.UpToPicker)
		Me.Controls.Add(Me.UpToCaption)
		Me.Controls.Add(Me.NarrationCaption)
		Me.Controls.Add(Me.HistoryGroup)
		Me.Controls.Add(Me.PaymentModeCaption)
		Me.Controls.Add(Me.FromCaption)
		Me.Controls.Add(Me.FromPicker)
		Me.Controls.Add(Me.ContactCaption)
		Me.Controls.Add(Me.StaffNameCaption)
		Me.Controls.Add(Me.PaymentChart)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.KeyPreview = True
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmreportstaffpaymenthis"
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Staff Payment History - Report"
		Me.HeaderPanel.ResumeLayout(False)
		Me.ActionBarLayout.ResumeLayout(False)
		Me.PrintPanel.ResumeLayout(False)
		CType(Me.PrintIcon, System.ComponentModel.ISupportInitialize).EndInit()
		Me.EmailPanel.ResumeLayout(False)
		CType(Me.EmailIcon, System.ComponentModel.ISupportInitialize).EndInit()
		Me.PdfPanel.ResumeLayout(False)
		CType(Me.PdfExportIcon, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ExcelPanel.ResumeLayout(False)
		CType(Me.ExcelExportIcon, System.ComponentModel.ISupportInitialize).EndInit()
		Me.MonthPanel.ResumeLayout(False)
		Me.CategoryPanel.ResumeLayout(False)
		Me.TotalPanel.ResumeLayout(False)
		Me.HistoryGroup.ResumeLayout(False)
		CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.HistoryGrid, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PaymentChart, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.InfoIcon, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Friend WithEvents ClientSuggestions As System.Windows.Forms.ListBox
	Friend WithEvents ResetButton As System.Windows.Forms.Button
	Friend WithEvents HeaderPanel As System.Windows.Forms.Panel
	Friend WithEvents ActionBarLayout As System.Windows.Forms.TableLayoutPanel
	Friend WithEvents PrintPanel As System.Windows.Forms.Panel
	Friend WithEvents PrintIcon As System.Windows.Forms.PictureBox
	Friend WithEvents EmailPanel As System.Windows.Forms.Panel
	Friend WithEvents EmailIcon As System.Windows.Forms.PictureBox
	Friend WithEvents PdfPanel As System.Windows.Forms.Panel
	Friend WithEvents PdfExportIcon As System.Windows.Forms.PictureBox
	Friend WithEvents ExcelPanel As System.Windows.Forms.Panel
	Friend WithEvents ExcelExportIcon As System.Windows.Forms.PictureBox
	Friend WithEvents QuickInfoLabelTwo As System.Windows.Forms.Label
	Friend WithEvents PaidBankLabel As System.Windows.Forms.Label
	Friend WithEvents PaidCashLabel As System.Windows.Forms.Label
	Friend WithEvents QuickInfoLabelOne As System.Windows.Forms.Label
	Friend WithEvents QuickInfoHeading As System.Windows.Forms.Label
	Friend WithEvents MonthPanel As System.Windows.Forms.Panel
	Friend WithEvents MonthButton As System.Windows.Forms.Label
	Friend WithEvents NarrationTextBox As System.Windows.Forms.TextBox
	Friend WithEvents ContactTextBox As System.Windows.Forms.TextBox
	Friend WithEvents PaidOthersLabel As System.Windows.Forms.Label
	Friend WithEvents Last30DaysLabel As System.Windows.Forms.Label
	Friend WithEvents TodayLabel As System.Windows.Forms.Label
	Friend WithEvents YesterdayLabel As System.Windows.Forms.Label
	Friend WithEvents HoverMessageLabel As System.Windows.Forms.Label
	Friend WithEvents CategoryPanel As System.Windows.Forms.Panel
	Friend WithEvents CategoryButton As System.Windows.Forms.Label
	Friend WithEvents Last7DaysLabel As System.Windows.Forms.Label
	Friend WithEvents InfoIcon As System.Windows.Forms.PictureBox
	Friend WithEvents SearchButton As System.Windows.Forms.Button
	Friend WithEvents BottomAccentPanel As System.Windows.Forms.Panel
	Friend WithEvents ClientTextBox As System.Windows.Forms.TextBox
	Friend WithEvents TopAccentPanel As System.Windows.Forms.Panel
	Friend WithEvents TotalPanel As System.Windows.Forms.Panel
	Friend WithEvents TotalLabel As System.Windows.Forms.Label
	Friend WithEvents PaymentModeCombo As System.Windows.Forms.ComboBox
	Friend WithEvents UpToPicker As System.Windows.Forms.DateTimePicker
	Friend WithEvents UpToCaption As System.Windows.Forms.Label
	Friend WithEvents NarrationCaption As System.Windows.Forms.Label
	Friend WithEvents HistoryGroup As System.Windows.Forms.GroupBox
	Friend WithEvents LoadingImage As System.Windows.Forms.PictureBox
	Friend WithEvents NoRecordsImage As System.Windows.Forms.PictureBox
	Friend WithEvents HistoryGrid As System.Windows.Forms.DataGridView
	Friend WithEvents PaymentModeCaption As System.Windows.Forms.Label
	Friend WithEvents FromCaption As System.Windows.Forms.Label
	Friend WithEvents FromPicker As System.Windows.Forms.DateTimePicker
	Friend WithEvents ContactCaption As System.Windows.Forms.Label
	Friend WithEvents StaffNameCaption As System.Windows.Forms.Label
	Friend WithEvents PaymentChart As System.Windows.Forms.DataVisualization.Charting.Chart
	Friend WithEvents SearchWorker As System.ComponentModel.BackgroundWorker
	Friend WithEvents SerialColumn As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents DateColumn As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents StaffNameColumn As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents ContactColumn As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents AmountColumn As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents PayModeColumn As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents PaymentRefColumn As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents RemarksColumn As System.Windows.Forms.DataGridViewTextBoxColumn
#End Region
End Class
