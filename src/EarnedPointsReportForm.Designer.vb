<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EarnedPointsReportForm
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
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EarnedPointsReportForm))
        Me.ClientSuggestionList = New System.Windows.Forms.ListBox()
        Me.ExportBarPanel = New System.Windows.Forms.Panel()
        Me.ExportButtonLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.PrintPanel = New System.Windows.Forms.Panel()
        Me.PrintButton = New System.Windows.Forms.PictureBox()
        Me.EmailPanel = New System.Windows.Forms.Panel()
        Me.EmailButton = New System.Windows.Forms.PictureBox()
        Me.ExportPdfPanel = New System.Windows.Forms.Panel()
        Me.ExportPdfButton = New System.Windows.Forms.PictureBox()
        Me.ExportExcelPanel = New System.Windows.Forms.Panel()
        Me.ExportExcelButton = New System.Windows.Forms.PictureBox()
        Me.ResultsGrid = New System.Windows.Forms.DataGridView()
        Me.InvoiceNoBox = New System.Windows.Forms.TextBox()
        Me.ContactNoBox = New System.Windows.Forms.TextBox()
        Me.Last30DaysLabel = New System.Windows.Forms.Label()
        Me.TodayLabel = New System.Windows.Forms.Label()
        Me.YesterdayLabel = New System.Windows.Forms.Label()
        Me.CustomerNameBox = New System.Windows.Forms.TextBox()
        Me.Last7DaysLabel = New System.Windows.Forms.Label()
        Me.BottomAccentPanel = New System.Windows.Forms.Panel()
        Me.TopAccentPanel = New System.Windows.Forms.Panel()
        Me.TypeComboBox = New System.Windows.Forms.ComboBox()
        Me.SearchWorker = New System.ComponentModel.BackgroundWorker()
        Me.ToolTipHelp = New System.Windows.Forms.ToolTip(Me.components)
        Me.ResetButton = New System.Windows.Forms.Button()
        Me.SearchButton = New System.Windows.Forms.Button()
        Me.DateUpToPicker = New System.Windows.Forms.DateTimePicker()
        Me.UpToLabel = New System.Windows.Forms.Label()
        Me.DateFromPicker = New System.Windows.Forms.DateTimePicker()
        Me.FromLabel = New System.Windows.Forms.Label()
        Me.ContactNoLabel = New System.Windows.Forms.Label()
        Me.CustomerLabel = New System.Windows.Forms.Label()
        Me.InvoiceNoLabel = New System.Windows.Forms.Label()
        Me.ResultsGroupBox = New System.Windows.Forms.GroupBox()
        Me.LoadingImage = New System.Windows.Forms.PictureBox()
        Me.NoRecordsImage = New System.Windows.Forms.PictureBox()
        Me.TypeLabel = New System.Windows.Forms.Label()
        Me.TotalPointsLabel = New System.Windows.Forms.Label()
        Me.PointsValueLabel = New System.Windows.Forms.Label()
        Me.SerialNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DateColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TypeColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CustomerNameColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ContactNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.InvoiceNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AmountColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PointsEarnedColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ExpiryDateColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ExportBarPanel.SuspendLayout()
        Me.ExportButtonLayout.SuspendLayout()
        Me.PrintPanel.SuspendLayout()
        CType(Me.PrintButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.EmailPanel.SuspendLayout()
        CType(Me.EmailButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ExportPdfPanel.SuspendLayout()
        CType(Me.ExportPdfButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ExportExcelPanel.SuspendLayout()
        CType(Me.ExportExcelButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ResultsGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ResultsGroupBox.SuspendLayout()
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ClientSuggestionList
        '
        Me.ClientSuggestionList.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ClientSuggestionList.FormattingEnabled = True
        Me.ClientSuggestionList.ItemHeight = 15
        Me.ClientSuggestionList.Location = New System.Drawing.Point(68, 50)
        Me.ClientSuggestionList.Name = "listclients"
        Me.ClientSuggestionList.Size = New System.Drawing.Size(260, 289)
        Me.ClientSuggestionList.TabIndex = 274
        Me.ClientSuggestionList.Visible = False
        '
        'ExportBarPanel
        '
        Me.ExportBarPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.ExportBarPanel.Controls.Add(Me.ExportButtonLayout)
        Me.ExportBarPanel.Location = New System.Drawing.Point(807, 645)
        Me.ExportBarPanel.Name = "Panel5"
        Me.ExportBarPanel.Size = New System.Drawing.Size(268, 31)
        Me.ExportBarPanel.TabIndex = 261
        '
        'ExportButtonLayout
        '
        Me.ExportButtonLayout.ColumnCount = 4
        Me.ExportButtonLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.ExportButtonLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.ExportButtonLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.ExportButtonLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.ExportButtonLayout.Controls.Add(Me.PrintPanel, 3, 0)
        Me.ExportButtonLayout.Controls.Add(Me.EmailPanel, 2, 0)
        Me.ExportButtonLayout.Controls.Add(Me.ExportPdfPanel, 1, 0)
        Me.ExportButtonLayout.Controls.Add(Me.ExportExcelPanel, 0, 0)
        Me.ExportButtonLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ExportButtonLayout.Location = New System.Drawing.Point(0, 0)
        Me.ExportButtonLayout.Name = "TableLayoutPanel1"
        Me.ExportButtonLayout.RowCount = 1
        Me.ExportButtonLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.ExportButtonLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 31.0!))
        Me.ExportButtonLayout.Size = New System.Drawing.Size(268, 31)
        Me.ExportButtonLayout.TabIndex = 0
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
        Me.ToolTipHelp.SetToolTip(Me.PrintButton, "Print search results")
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
        Me.ToolTipHelp.SetToolTip(Me.EmailButton, "Send email with exported data as attachment")
        '
        'ExportPdfPanel
        '
        Me.ExportPdfPanel.Controls.Add(Me.ExportPdfButton)
        Me.ExportPdfPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ExportPdfPanel.Location = New System.Drawing.Point(70, 3)
        Me.ExportPdfPanel.Name = "Panel7"
        Me.ExportPdfPanel.Size = New System.Drawing.Size(61, 25)
        Me.ExportPdfPanel.TabIndex = 1
        '
        'ExportPdfButton
        '
        Me.ExportPdfButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ExportPdfButton.Image = ImageResources.IconPdfWhite24
        Me.ExportPdfButton.Location = New System.Drawing.Point(17, 1)
        Me.ExportPdfButton.Name = "btnexportpdf"
        Me.ExportPdfButton.Size = New System.Drawing.Size(24, 24)
        Me.ExportPdfButton.TabIndex = 196
        Me.ExportPdfButton.TabStop = False
        Me.ToolTipHelp.SetToolTip(Me.ExportPdfButton, "Export data in pdf format")
        '
        'ExportExcelPanel
        '
        Me.ExportExcelPanel.Controls.Add(Me.ExportExcelButton)
        Me.ExportExcelPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ExportExcelPanel.Location = New System.Drawing.Point(3, 3)
        Me.ExportExcelPanel.Name = "Panel6"
        Me.ExportExcelPanel.Size = New System.Drawing.Size(61, 25)
        Me.ExportExcelPanel.TabIndex = 0
        '
        'ExportExcelButton
        '
        Me.ExportExcelButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ExportExcelButton.Image = ImageResources.IconWhiteExcel24
        Me.ExportExcelButton.Location = New System.Drawing.Point(15, 1)
        Me.ExportExcelButton.Name = "btnexcelexport"
        Me.ExportExcelButton.Size = New System.Drawing.Size(24, 24)
        Me.ExportExcelButton.TabIndex = 195
        Me.ExportExcelButton.TabStop = False
        Me.ToolTipHelp.SetToolTip(Me.ExportExcelButton, "Export data in excel format")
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
        Me.ResultsGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SerialNoColumn, Me.DateColumn, Me.TypeColumn, Me.CustomerNameColumn, Me.ContactNoColumn, Me.InvoiceNoColumn, Me.AmountColumn, Me.PointsEarnedColumn, Me.ExpiryDateColumn})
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
        Me.ResultsGrid.Size = New System.Drawing.Size(1043, 462)
        Me.ResultsGrid.TabIndex = 163
        Me.ResultsGrid.TabStop = False
        '
        'InvoiceNoBox
        '
        Me.InvoiceNoBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.InvoiceNoBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.InvoiceNoBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.InvoiceNoBox.Location = New System.Drawing.Point(751, 27)
        Me.InvoiceNoBox.MaxLength = 50
        Me.InvoiceNoBox.Name = "txtinvoice"
        Me.InvoiceNoBox.Size = New System.Drawing.Size(260, 23)
        Me.InvoiceNoBox.TabIndex = 242
        '
        'ContactNoBox
        '
        Me.ContactNoBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ContactNoBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.ContactNoBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ContactNoBox.Location = New System.Drawing.Point(415, 27)
        Me.ContactNoBox.MaxLength = 10
        Me.ContactNoBox.Name = "txtcontact"
        Me.ContactNoBox.Size = New System.Drawing.Size(260, 23)
        Me.ContactNoBox.TabIndex = 241
        '
        'Last30DaysLabel
        '
        Me.Last30DaysLabel.BackColor = System.Drawing.Color.LightGray
        Me.Last30DaysLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Last30DaysLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Last30DaysLabel.Location = New System.Drawing.Point(284, 118)
        Me.Last30DaysLabel.Name = "btn30days"
        Me.Last30DaysLabel.Size = New System.Drawing.Size(66, 20)
        Me.Last30DaysLabel.TabIndex = 271
        Me.Last30DaysLabel.Text = "30 day(s)"
        Me.Last30DaysLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTipHelp.SetToolTip(Me.Last30DaysLabel, "Shows last 30 days expenses")
        '
        'TodayLabel
        '
        Me.TodayLabel.BackColor = System.Drawing.Color.LightGray
        Me.TodayLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TodayLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TodayLabel.Location = New System.Drawing.Point(68, 118)
        Me.TodayLabel.Name = "btntoday"
        Me.TodayLabel.Size = New System.Drawing.Size(66, 20)
        Me.TodayLabel.TabIndex = 270
        Me.TodayLabel.Text = "Today"
        Me.TodayLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTipHelp.SetToolTip(Me.TodayLabel, "Shows today expenses")
        '
        'YesterdayLabel
        '
        Me.YesterdayLabel.BackColor = System.Drawing.Color.LightGray
        Me.YesterdayLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.YesterdayLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.YesterdayLabel.Location = New System.Drawing.Point(140, 118)
        Me.YesterdayLabel.Name = "btnyesterday"
        Me.YesterdayLabel.Size = New System.Drawing.Size(66, 20)
        Me.YesterdayLabel.TabIndex = 269
        Me.YesterdayLabel.Text = "Yesterday"
        Me.YesterdayLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTipHelp.SetToolTip(Me.YesterdayLabel, "Shows yesterday expenses")
        '
        'CustomerNameBox
        '
        Me.CustomerNameBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.CustomerNameBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.CustomerNameBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CustomerNameBox.Location = New System.Drawing.Point(68, 27)
        Me.CustomerNameBox.MaxLength = 100
        Me.CustomerNameBox.Name = "txtclient"
        Me.CustomerNameBox.Size = New System.Drawing.Size(260, 23)
        Me.CustomerNameBox.TabIndex = 240
        '
        'Last7DaysLabel
        '
        Me.Last7DaysLabel.BackColor = System.Drawing.Color.LightGray
        Me.Last7DaysLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Last7DaysLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Last7DaysLabel.Location = New System.Drawing.Point(212, 118)
        Me.Last7DaysLabel.Name = "btn7days"
        Me.Last7DaysLabel.Size = New System.Drawing.Size(66, 20)
        Me.Last7DaysLabel.TabIndex = 268
        Me.Last7DaysLabel.Text = "7 day(s)"
        Me.Last7DaysLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTipHelp.SetToolTip(Me.Last7DaysLabel, "Shows last 7 days expenses")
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
        'TypeComboBox
        '
        Me.TypeComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.TypeComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.TypeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TypeComboBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TypeComboBox.FormattingEnabled = True
        Me.TypeComboBox.Items.AddRange(New Object() {"Any", "Sale", "Sale Return"})
        Me.TypeComboBox.Location = New System.Drawing.Point(68, 76)
        Me.TypeComboBox.MaxLength = 50
        Me.TypeComboBox.Name = "cmbtype"
        Me.TypeComboBox.Size = New System.Drawing.Size(260, 23)
        Me.TypeComboBox.TabIndex = 243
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
        Me.ResetButton.Location = New System.Drawing.Point(931, 110)
        Me.ResetButton.Name = "btnreset"
        Me.ResetButton.Size = New System.Drawing.Size(80, 35)
        Me.ResetButton.TabIndex = 248
        Me.ResetButton.Text = "Reset"
        Me.ResetButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTipHelp.SetToolTip(Me.ResetButton, "Click here to reset search filters")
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
        Me.SearchButton.Location = New System.Drawing.Point(845, 110)
        Me.SearchButton.Name = "btnsearch"
        Me.SearchButton.Size = New System.Drawing.Size(80, 35)
        Me.SearchButton.TabIndex = 247
        Me.SearchButton.Text = "Search"
        Me.SearchButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTipHelp.SetToolTip(Me.SearchButton, "Click here to start search")
        Me.SearchButton.UseVisualStyleBackColor = False
        '
        'DateUpToPicker
        '
        Me.DateUpToPicker.CustomFormat = "dd-MMMM-yyyy"
        Me.DateUpToPicker.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.DateUpToPicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateUpToPicker.Location = New System.Drawing.Point(751, 76)
        Me.DateUpToPicker.Name = "dtpupto"
        Me.DateUpToPicker.Size = New System.Drawing.Size(260, 23)
        Me.DateUpToPicker.TabIndex = 245
        '
        'UpToLabel
        '
        Me.UpToLabel.AutoSize = True
        Me.UpToLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UpToLabel.Location = New System.Drawing.Point(748, 58)
        Me.UpToLabel.Name = "Label24"
        Me.UpToLabel.Size = New System.Drawing.Size(36, 15)
        Me.UpToLabel.TabIndex = 249
        Me.UpToLabel.Text = "Up to"
        '
        'DateFromPicker
        '
        Me.DateFromPicker.CustomFormat = "dd-MMMM-yyyy"
        Me.DateFromPicker.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.DateFromPicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateFromPicker.Location = New System.Drawing.Point(415, 76)
        Me.DateFromPicker.Name = "dtpfrom"
        Me.DateFromPicker.Size = New System.Drawing.Size(260, 23)
        Me.DateFromPicker.TabIndex = 244
        '
        'FromLabel
        '
        Me.FromLabel.AutoSize = True
        Me.FromLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.FromLabel.Location = New System.Drawing.Point(412, 58)
        Me.FromLabel.Name = "Label1"
        Me.FromLabel.Size = New System.Drawing.Size(35, 15)
        Me.FromLabel.TabIndex = 250
        Me.FromLabel.Text = "From"
        '
        'ContactNoLabel
        '
        Me.ContactNoLabel.AutoSize = True
        Me.ContactNoLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ContactNoLabel.Location = New System.Drawing.Point(412, 9)
        Me.ContactNoLabel.Name = "Label4"
        Me.ContactNoLabel.Size = New System.Drawing.Size(68, 15)
        Me.ContactNoLabel.TabIndex = 253
        Me.ContactNoLabel.Text = "Contact No"
        '
        'CustomerLabel
        '
        Me.CustomerLabel.AutoSize = True
        Me.CustomerLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CustomerLabel.Location = New System.Drawing.Point(65, 9)
        Me.CustomerLabel.Name = "Label3"
        Me.CustomerLabel.Size = New System.Drawing.Size(59, 15)
        Me.CustomerLabel.TabIndex = 252
        Me.CustomerLabel.Text = "Customer"
        '
        'InvoiceNoLabel
        '
        Me.InvoiceNoLabel.AutoSize = True
        Me.InvoiceNoLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.InvoiceNoLabel.Location = New System.Drawing.Point(748, 9)
        Me.InvoiceNoLabel.Name = "Label2"
        Me.InvoiceNoLabel.Size = New System.Drawing.Size(67, 15)
        Me.InvoiceNoLabel.TabIndex = 251
        Me.InvoiceNoLabel.Text = "Invoice No."
        '
        'ResultsGroupBox
        '
        Me.ResultsGroupBox.Controls.Add(Me.LoadingImage)
        Me.ResultsGroupBox.Controls.Add(Me.NoRecordsImage)
        Me.ResultsGroupBox.Controls.Add(Me.ResultsGrid)
        Me.ResultsGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ResultsGroupBox.Location = New System.Drawing.Point(12, 149)
        Me.ResultsGroupBox.Name = "GroupBoxData"
        Me.ResultsGroupBox.Size = New System.Drawing.Size(1052, 490)
        Me.ResultsGroupBox.TabIndex = 255
        Me.ResultsGroupBox.TabStop = False
        Me.ResultsGroupBox.Text = "Earned Point Record(s)"
        '
        'LoadingImage
        '
        Me.LoadingImage.Image = ImageResources.IconLoading
        Me.LoadingImage.Location = New System.Drawing.Point(450, 220)
        Me.LoadingImage.Name = "ImageLoading"
        Me.LoadingImage.Size = New System.Drawing.Size(50, 50)
        Me.LoadingImage.TabIndex = 165
        Me.LoadingImage.TabStop = False
        Me.LoadingImage.Visible = False
        '
        'NoRecordsImage
        '
        Me.NoRecordsImage.Image = ImageResources.IconNoResult
        Me.NoRecordsImage.Location = New System.Drawing.Point(387, 190)
        Me.NoRecordsImage.Name = "ImageNoRecords"
        Me.NoRecordsImage.Size = New System.Drawing.Size(176, 110)
        Me.NoRecordsImage.TabIndex = 164
        Me.NoRecordsImage.TabStop = False
        '
        'TypeLabel
        '
        Me.TypeLabel.AutoSize = True
        Me.TypeLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TypeLabel.Location = New System.Drawing.Point(65, 58)
        Me.TypeLabel.Name = "Label5"
        Me.TypeLabel.Size = New System.Drawing.Size(31, 15)
        Me.TypeLabel.TabIndex = 254
        Me.TypeLabel.Text = "Type"
        '
        'TotalPointsLabel
        '
        Me.TotalPointsLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TotalPointsLabel.ForeColor = System.Drawing.Color.DimGray
        Me.TotalPointsLabel.Location = New System.Drawing.Point(8, 649)
        Me.TotalPointsLabel.Name = "lbltotal"
        Me.TotalPointsLabel.Size = New System.Drawing.Size(214, 19)
        Me.TotalPointsLabel.TabIndex = 275
        Me.TotalPointsLabel.Text = "Total Points : 0"
        Me.TotalPointsLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PointsValueLabel
        '
        Me.PointsValueLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.PointsValueLabel.ForeColor = System.Drawing.Color.DimGray
        Me.PointsValueLabel.Location = New System.Drawing.Point(228, 650)
        Me.PointsValueLabel.Name = "lblpointsvalue"
        Me.PointsValueLabel.Size = New System.Drawing.Size(165, 19)
        Me.PointsValueLabel.TabIndex = 276
        Me.PointsValueLabel.Text = "Points Value : Rs. 0.00"
        Me.PointsValueLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        Me.DateColumn.DataPropertyName = "TranDate"
        DataGridViewCellStyle5.Format = "dd-MMM-yyyy"
        Me.DateColumn.DefaultCellStyle = DataGridViewCellStyle5
        Me.DateColumn.HeaderText = "Date"
        Me.DateColumn.Name = "TranDate"
        Me.DateColumn.ReadOnly = True
        '
        'TypeColumn
        '
        Me.TypeColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.TypeColumn.DataPropertyName = "TranType"
        Me.TypeColumn.HeaderText = "Type"
        Me.TypeColumn.Name = "TranType"
        Me.TypeColumn.ReadOnly = True
        '
        'CustomerNameColumn
        '
        Me.CustomerNameColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.CustomerNameColumn.DataPropertyName = "FullName"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.CustomerNameColumn.DefaultCellStyle = DataGridViewCellStyle6
        Me.CustomerNameColumn.HeaderText = "Customer Name"
        Me.CustomerNameColumn.Name = "Type"
        Me.CustomerNameColumn.ReadOnly = True
        Me.CustomerNameColumn.Width = 200
        '
        'ContactNoColumn
        '
        Me.ContactNoColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ContactNoColumn.DataPropertyName = "MobileNo"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.ContactNoColumn.DefaultCellStyle = DataGridViewCellStyle7
        Me.ContactNoColumn.HeaderText = "Contact No"
        Me.ContactNoColumn.Name = "MobileNo"
        Me.ContactNoColumn.ReadOnly = True
        '
        'InvoiceNoColumn
        '
        Me.InvoiceNoColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.InvoiceNoColumn.DataPropertyName = "InvoiceNo"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.InvoiceNoColumn.DefaultCellStyle = DataGridViewCellStyle8
        Me.InvoiceNoColumn.HeaderText = "Invoice No."
        Me.InvoiceNoColumn.Name = "PayMode"
        Me.InvoiceNoColumn.ReadOnly = True
        Me.InvoiceNoColumn.Width = 125
        '
        'AmountColumn
        '
        Me.AmountColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.AmountColumn.DataPropertyName = "InvoiceAmt"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.Format = "c"
        Me.AmountColumn.DefaultCellStyle = DataGridViewCellStyle9
        Me.AmountColumn.HeaderText = "Amount"
        Me.AmountColumn.Name = "Amount"
        Me.AmountColumn.ReadOnly = True
        Me.AmountColumn.Width = 125
        '
        'PointsEarnedColumn
        '
        Me.PointsEarnedColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.PointsEarnedColumn.DataPropertyName = "PointsEarned"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.PointsEarnedColumn.DefaultCellStyle = DataGridViewCellStyle10
        Me.PointsEarnedColumn.HeaderText = "Points Earned"
        Me.PointsEarnedColumn.Name = "Number"
        Me.PointsEarnedColumn.ReadOnly = True
        Me.PointsEarnedColumn.Width = 125
        '
        'ExpiryDateColumn
        '
        Me.ExpiryDateColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ExpiryDateColumn.DataPropertyName = "ExpiringOn"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle11.Format = "dd-MMM-yyyy"
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ExpiryDateColumn.DefaultCellStyle = DataGridViewCellStyle11
        Me.ExpiryDateColumn.HeaderText = "Expiry Date"
        Me.ExpiryDateColumn.Name = "Remarks"
        Me.ExpiryDateColumn.ReadOnly = True
        '
        'EarnedPointsReportForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1075, 681)
        Me.Controls.Add(Me.PointsValueLabel)
        Me.Controls.Add(Me.TotalPointsLabel)
        Me.Controls.Add(Me.ClientSuggestionList)
        Me.Controls.Add(Me.ResetButton)
        Me.Controls.Add(Me.ExportBarPanel)
        Me.Controls.Add(Me.InvoiceNoBox)
        Me.Controls.Add(Me.ContactNoBox)
        Me.Controls.Add(Me.Last30DaysLabel)
        Me.Controls.Add(Me.TodayLabel)
        Me.Controls.Add(Me.YesterdayLabel)
        Me.Controls.Add(Me.CustomerNameBox)
        Me.Controls.Add(Me.Last7DaysLabel)
        Me.Controls.Add(Me.SearchButton)
        Me.Controls.Add(Me.BottomAccentPanel)
        Me.Controls.Add(Me.TopAccentPanel)
        Me.Controls.Add(Me.TypeComboBox)
        Me.Controls.Add(Me.DateUpToPicker)
        Me.Controls.Add(Me.UpToLabel)
        Me.Controls.Add(Me.DateFromPicker)
        Me.Controls.Add(Me.FromLabel)
        Me.Controls.Add(Me.ContactNoLabel)
        Me.Controls.Add(Me.CustomerLabel)
        Me.Controls.Add(Me.InvoiceNoLabel)
        Me.Controls.Add(Me.ResultsGroupBox)
        Me.Controls.Add(Me.TypeLabel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmreportearnedpoints"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Earned Point - Report"
        Me.ExportBarPanel.ResumeLayout(False)
        Me.ExportButtonLayout.ResumeLayout(False)
        Me.PrintPanel.ResumeLayout(False)
        CType(Me.PrintButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.EmailPanel.ResumeLayout(False)
        CType(Me.EmailButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ExportPdfPanel.ResumeLayout(False)
        CType(Me.ExportPdfButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ExportExcelPanel.ResumeLayout(False)
        CType(Me.ExportExcelButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ResultsGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResultsGroupBox.ResumeLayout(False)
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ClientSuggestionList As System.Windows.Forms.ListBox
    Friend WithEvents ResetButton As System.Windows.Forms.Button
    Friend WithEvents ToolTipHelp As System.Windows.Forms.ToolTip
    Friend WithEvents ExportBarPanel As System.Windows.Forms.Panel
    Friend WithEvents ExportButtonLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents PrintPanel As System.Windows.Forms.Panel
    Friend WithEvents PrintButton As System.Windows.Forms.PictureBox
    Friend WithEvents EmailPanel As System.Windows.Forms.Panel
    Friend WithEvents EmailButton As System.Windows.Forms.PictureBox
    Friend WithEvents ExportPdfPanel As System.Windows.Forms.Panel
    Friend WithEvents ExportPdfButton As System.Windows.Forms.PictureBox
    Friend WithEvents ExportExcelPanel As System.Windows.Forms.Panel
    Friend WithEvents ExportExcelButton As System.Windows.Forms.PictureBox
    Friend WithEvents ResultsGrid As System.Windows.Forms.DataGridView
    Friend WithEvents InvoiceNoBox As System.Windows.Forms.TextBox
    Friend WithEvents ContactNoBox As System.Windows.Forms.TextBox
    Friend WithEvents Last30DaysLabel As System.Windows.Forms.Label
    Friend WithEvents TodayLabel As System.Windows.Forms.Label
    Friend WithEvents YesterdayLabel As System.Windows.Forms.Label
    Friend WithEvents CustomerNameBox As System.Windows.Forms.TextBox
    Friend WithEvents Last7DaysLabel As System.Windows.Forms.Label
    Friend WithEvents SearchButton As System.Windows.Forms.Button
    Friend WithEvents BottomAccentPanel As System.Windows.Forms.Panel
    Friend WithEvents TopAccentPanel As System.Windows.Forms.Panel
    Friend WithEvents TypeComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents SearchWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents DateUpToPicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents UpToLabel As System.Windows.Forms.Label
    Friend WithEvents DateFromPicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents FromLabel As System.Windows.Forms.Label
    Friend WithEvents ContactNoLabel As System.Windows.Forms.Label
    Friend WithEvents CustomerLabel As System.Windows.Forms.Label
    Friend WithEvents InvoiceNoLabel As System.Windows.Forms.Label
    Friend WithEvents ResultsGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents TypeLabel As System.Windows.Forms.Label
    Friend WithEvents LoadingImage As System.Windows.Forms.PictureBox
    Friend WithEvents NoRecordsImage As System.Windows.Forms.PictureBox
    Friend WithEvents TotalPointsLabel As System.Windows.Forms.Label
    Friend WithEvents PointsValueLabel As System.Windows.Forms.Label
    Friend WithEvents SerialNoColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DateColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TypeColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CustomerNameColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ContactNoColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents InvoiceNoColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AmountColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PointsEarnedColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ExpiryDateColumn As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
