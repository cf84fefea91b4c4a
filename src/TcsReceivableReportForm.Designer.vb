<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TcsReceivableReportForm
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
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TcsReceivableReportForm))
        Me.HelpToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.SearchKeywordBox = New System.Windows.Forms.TextBox()
        Me.ExportBar = New System.Windows.Forms.Panel()
        Me.ExportButtonsTable = New System.Windows.Forms.TableLayoutPanel()
        Me.PrintCell = New System.Windows.Forms.Panel()
        Me.PrintIcon = New System.Windows.Forms.PictureBox()
        Me.EmailCell = New System.Windows.Forms.Panel()
        Me.EmailIcon = New System.Windows.Forms.PictureBox()
        Me.PdfCell = New System.Windows.Forms.Panel()
        Me.PdfIcon = New System.Windows.Forms.PictureBox()
        Me.ExcelCell = New System.Windows.Forms.Panel()
        Me.ExcelIcon = New System.Windows.Forms.PictureBox()
        Me.TopAccentBar = New System.Windows.Forms.Panel()
        Me.TotalTcsLabel = New System.Windows.Forms.Label()
        Me.TotalValueLabel = New System.Windows.Forms.Label()
        Me.SearchWorker = New System.ComponentModel.BackgroundWorker()
        Me.ResultsGroup = New System.Windows.Forms.GroupBox()
        Me.LoadingIndicator = New System.Windows.Forms.PictureBox()
        Me.NoRecordsIndicator = New System.Windows.Forms.PictureBox()
        Me.ResultsGrid = New System.Windows.Forms.DataGridView()
        Me.KeywordCaption = New System.Windows.Forms.Label()
        Me.ResetButton = New System.Windows.Forms.Button()
        Me.SearchButton = New System.Windows.Forms.Button()
        Me.FromCaption = New System.Windows.Forms.Label()
        Me.FromDatePicker = New System.Windows.Forms.DateTimePicker()
        Me.UptoCaption = New System.Windows.Forms.Label()
        Me.UptoDatePicker = New System.Windows.Forms.DateTimePicker()
        Me.HeaderAccentBar = New System.Windows.Forms.Panel()
        Me.SerialNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CollectionDateColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CustomerNameColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.InvoiceNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TranTypeColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TotalValueColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TotalTaxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TaxNameColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TcsRateColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ExportBar.SuspendLayout()
        Me.ExportButtonsTable.SuspendLayout()
        Me.PrintCell.SuspendLayout()
        CType(Me.PrintIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.EmailCell.SuspendLayout()
        CType(Me.EmailIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PdfCell.SuspendLayout()
        CType(Me.PdfIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ExcelCell.SuspendLayout()
        CType(Me.ExcelIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ResultsGroup.SuspendLayout()
        CType(Me.LoadingIndicator, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NoRecordsIndicator, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ResultsGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SearchKeywordBox
        '
        Me.SearchKeywordBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SearchKeywordBox.BackColor = System.Drawing.SystemColors.Window
        Me.SearchKeywordBox.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SearchKeywordBox.Location = New System.Drawing.Point(465, 38)
        Me.SearchKeywordBox.MaxLength = 30
        Me.SearchKeywordBox.Name = "txtkeyword"
        Me.SearchKeywordBox.Size = New System.Drawing.Size(413, 23)
        Me.SearchKeywordBox.TabIndex = 304
        Me.HelpToolTip.SetToolTip(Me.SearchKeywordBox, "Search in Customer Name or Invoice No.")
        '
        'ExportBar
        '
        Me.ExportBar.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.ExportBar.Controls.Add(Me.ExportButtonsTable)
        Me.ExportBar.Location = New System.Drawing.Point(916, 645)
        Me.ExportBar.Name = "Panel2"
        Me.ExportBar.Size = New System.Drawing.Size(268, 31)
        Me.ExportBar.TabIndex = 312
        '
        'ExportButtonsTable
        '
        Me.ExportButtonsTable.ColumnCount = 4
        Me.ExportButtonsTable.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.ExportButtonsTable.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.ExportButtonsTable.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.ExportButtonsTable.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.ExportButtonsTable.Controls.Add(Me.PrintCell, 3, 0)
        Me.ExportButtonsTable.Controls.Add(Me.EmailCell, 2, 0)
        Me.ExportButtonsTable.Controls.Add(Me.PdfCell, 1, 0)
        Me.ExportButtonsTable.Controls.Add(Me.ExcelCell, 0, 0)
        Me.ExportButtonsTable.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ExportButtonsTable.Location = New System.Drawing.Point(0, 0)
        Me.ExportButtonsTable.Name = "TableLayoutPanel1"
        Me.ExportButtonsTable.RowCount = 1
        Me.ExportButtonsTable.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.ExportButtonsTable.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 31.0!))
        Me.ExportButtonsTable.Size = New System.Drawing.Size(268, 31)
        Me.ExportButtonsTable.TabIndex = 0
        '
        'PrintCell
        '
        Me.PrintCell.Controls.Add(Me.PrintIcon)
        Me.PrintCell.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PrintCell.Location = New System.Drawing.Point(204, 3)
        Me.PrintCell.Name = "Panel9"
        Me.PrintCell.Size = New System.Drawing.Size(61, 25)
        Me.PrintCell.TabIndex = 3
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
        '
        'EmailCell
        '
        Me.EmailCell.Controls.Add(Me.EmailIcon)
        Me.EmailCell.Dock = System.Windows.Forms.DockStyle.Fill
        Me.EmailCell.Location = New System.Drawing.Point(137, 3)
        Me.EmailCell.Name = "Panel8"
        Me.EmailCell.Size = New System.Drawing.Size(61, 25)
        Me.EmailCell.TabIndex = 2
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
        '
        'PdfCell
        '
        Me.PdfCell.Controls.Add(Me.PdfIcon)
        Me.PdfCell.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PdfCell.Location = New System.Drawing.Point(70, 3)
        Me.PdfCell.Name = "Panel7"
        Me.PdfCell.Size = New System.Drawing.Size(61, 25)
        Me.PdfCell.TabIndex = 1
        '
        'PdfIcon
        '
        Me.PdfIcon.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PdfIcon.Image = ImageResources.IconPdfWhite24
        Me.PdfIcon.Location = New System.Drawing.Point(17, 1)
        Me.PdfIcon.Name = "btnexportpdf"
        Me.PdfIcon.Size = New System.Drawing.Size(24, 24)
        Me.PdfIcon.TabIndex = 196
        Me.PdfIcon.TabStop = False
        '
        'ExcelCell
        '
        Me.ExcelCell.Controls.Add(Me.ExcelIcon)
        Me.ExcelCell.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ExcelCell.Location = New System.Drawing.Point(3, 3)
        Me.ExcelCell.Name = "Panel6"
        Me.ExcelCell.Size = New System.Drawing.Size(61, 25)
        Me.ExcelCell.TabIndex = 0
        '
        'ExcelIcon
        '
        Me.ExcelIcon.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ExcelIcon.Image = ImageResources.IconWhiteExcel24
        Me.ExcelIcon.Location = New System.Drawing.Point(15, 1)
        Me.ExcelIcon.Name = "btnexcelexport"
        Me.ExcelIcon.Size = New System.Drawing.Size(24, 24)
        Me.ExcelIcon.TabIndex = 195
        Me.ExcelIcon.TabStop = False
        '
        'TopAccentBar
        '
        Me.TopAccentBar.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.TopAccentBar.Location = New System.Drawing.Point(-8, 676)
        Me.TopAccentBar.Name = "Panel1"
        Me.TopAccentBar.Size = New System.Drawing.Size(1200, 5)
        Me.TopAccentBar.TabIndex = 311
        '
        'TotalTcsLabel
        '
        Me.TotalTcsLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TotalTcsLabel.ForeColor = System.Drawing.Color.DimGray
        Me.TotalTcsLabel.Location = New System.Drawing.Point(8, 654)
        Me.TotalTcsLabel.Name = "lbltotal"
        Me.TotalTcsLabel.Size = New System.Drawing.Size(317, 19)
        Me.TotalTcsLabel.TabIndex = 314
        Me.TotalTcsLabel.Text = "TCS Paid : Rs.0.00"
        Me.TotalTcsLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TotalValueLabel
        '
        Me.TotalValueLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TotalValueLabel.ForeColor = System.Drawing.Color.DimGray
        Me.TotalValueLabel.Location = New System.Drawing.Point(331, 654)
        Me.TotalValueLabel.Name = "lblamtrec"
        Me.TotalValueLabel.Size = New System.Drawing.Size(310, 19)
        Me.TotalValueLabel.TabIndex = 313
        Me.TotalValueLabel.Text = "Total Purchase Value : Rs. 0.00"
        Me.TotalValueLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SearchWorker
        '
        Me.SearchWorker.WorkerSupportsCancellation = True
        '
        'ResultsGroup
        '
        Me.ResultsGroup.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ResultsGroup.Controls.Add(Me.LoadingIndicator)
        Me.ResultsGroup.Controls.Add(Me.NoRecordsIndicator)
        Me.ResultsGroup.Controls.Add(Me.ResultsGrid)
        Me.ResultsGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ResultsGroup.Location = New System.Drawing.Point(12, 81)
        Me.ResultsGroup.Name = "GroupBoxData"
        Me.ResultsGroup.Size = New System.Drawing.Size(1160, 558)
        Me.ResultsGroup.TabIndex = 310
        Me.ResultsGroup.TabStop = False
        Me.ResultsGroup.Text = "Search Result(s)"
        '
        'LoadingIndicator
        '
        Me.LoadingIndicator.Image = ImageResources.IconLoading
        Me.LoadingIndicator.Location = New System.Drawing.Point(555, 254)
        Me.LoadingIndicator.Name = "ImageLoading"
        Me.LoadingIndicator.Size = New System.Drawing.Size(50, 50)
        Me.LoadingIndicator.TabIndex = 180
        Me.LoadingIndicator.TabStop = False
        Me.LoadingIndicator.Visible = False
        '
        'NoRecordsIndicator
        '
        Me.NoRecordsIndicator.Image = ImageResources.IconNoResult
        Me.NoRecordsIndicator.Location = New System.Drawing.Point(492, 224)
        Me.NoRecordsIndicator.Name = "ImageNoRecords"
        Me.NoRecordsIndicator.Size = New System.Drawing.Size(176, 110)
        Me.NoRecordsIndicator.TabIndex = 179
        Me.NoRecordsIndicator.TabStop = False
        '
        'ResultsGrid
        '
        Me.ResultsGrid.AllowUserToAddRows = False
        Me.ResultsGrid.AllowUserToDeleteRows = False
        Me.ResultsGrid.AllowUserToResizeColumns = False
        Me.ResultsGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.ResultsGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle10
        Me.ResultsGrid.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ResultsGrid.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.ResultsGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ResultsGrid.CausesValidation = False
        Me.ResultsGrid.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        Me.ResultsGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle11.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle11.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle11.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ResultsGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle11
        Me.ResultsGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ResultsGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SerialNoColumn, Me.CollectionDateColumn, Me.CustomerNameColumn, Me.InvoiceNoColumn, Me.TranTypeColumn, Me.TotalValueColumn, Me.TotalTaxColumn, Me.TaxNameColumn, Me.TcsRateColumn})
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ResultsGrid.DefaultCellStyle = DataGridViewCellStyle12
        Me.ResultsGrid.EnableHeadersVisualStyles = False
        Me.ResultsGrid.Location = New System.Drawing.Point(6, 22)
        Me.ResultsGrid.Name = "DataGridView1"
        Me.ResultsGrid.ReadOnly = True
        Me.ResultsGrid.RowHeadersVisible = False
        Me.ResultsGrid.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.ResultsGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.ResultsGrid.ShowCellErrors = False
        Me.ResultsGrid.ShowCellToolTips = False
        Me.ResultsGrid.ShowEditingIcon = False
        Me.ResultsGrid.ShowRowErrors = False
        Me.ResultsGrid.Size = New System.Drawing.Size(1148, 530)
        Me.ResultsGrid.TabIndex = 162
        Me.ResultsGrid.TabStop = False
        '
        'KeywordCaption
        '
        Me.KeywordCaption.AutoSize = True
        Me.KeywordCaption.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.KeywordCaption.Location = New System.Drawing.Point(462, 20)
        Me.KeywordCaption.Name = "Label3"
        Me.KeywordCaption.Size = New System.Drawing.Size(90, 15)
        Me.KeywordCaption.TabIndex = 309
        Me.KeywordCaption.Text = "Search keyword"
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
        Me.ResetButton.Location = New System.Drawing.Point(1016, 30)
        Me.ResetButton.Name = "btnreset"
        Me.ResetButton.Size = New System.Drawing.Size(80, 35)
        Me.ResetButton.TabIndex = 306
        Me.ResetButton.Text = "Reset"
        Me.ResetButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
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
        Me.SearchButton.Location = New System.Drawing.Point(916, 30)
        Me.SearchButton.Name = "btnsearch"
        Me.SearchButton.Size = New System.Drawing.Size(80, 35)
        Me.SearchButton.TabIndex = 305
        Me.SearchButton.Text = "Search"
        Me.SearchButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SearchButton.UseVisualStyleBackColor = False
        '
        'FromCaption
        '
        Me.FromCaption.AutoSize = True
        Me.FromCaption.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FromCaption.Location = New System.Drawing.Point(30, 20)
        Me.FromCaption.Name = "Label1"
        Me.FromCaption.Size = New System.Drawing.Size(35, 15)
        Me.FromCaption.TabIndex = 308
        Me.FromCaption.Text = "From"
        '
        'FromDatePicker
        '
        Me.FromDatePicker.CustomFormat = "dd-MMMM-yyyy"
        Me.FromDatePicker.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.FromDatePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.FromDatePicker.Location = New System.Drawing.Point(33, 38)
        Me.FromDatePicker.Name = "dtpfrom"
        Me.FromDatePicker.Size = New System.Drawing.Size(200, 23)
        Me.FromDatePicker.TabIndex = 302
        '
        'UptoCaption
        '
        Me.UptoCaption.AutoSize = True
        Me.UptoCaption.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UptoCaption.Location = New System.Drawing.Point(246, 20)
        Me.UptoCaption.Name = "Label24"
        Me.UptoCaption.Size = New System.Drawing.Size(33, 15)
        Me.UptoCaption.TabIndex = 307
        Me.UptoCaption.Text = "Upto"
        '
        'UptoDatePicker
        '
        Me.UptoDatePicker.CustomFormat = "dd-MMMM-yyyy"
        Me.UptoDatePicker.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UptoDatePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.UptoDatePicker.Location = New System.Drawing.Point(249, 38)
        Me.UptoDatePicker.Name = "dtpupto"
        Me.UptoDatePicker.Size = New System.Drawing.Size(200, 23)
        Me.UptoDatePicker.TabIndex = 303
        '
        'HeaderAccentBar
        '
        Me.HeaderAccentBar.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.HeaderAccentBar.Location = New System.Drawing.Point(-8, 0)
        Me.HeaderAccentBar.Name = "Panel4"
        Me.HeaderAccentBar.Size = New System.Drawing.Size(1200, 5)
        Me.HeaderAccentBar.TabIndex = 301
        '
        'SerialNoColumn
        '
        Me.SerialNoColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.SerialNoColumn.DefaultCellStyle = DataGridViewCellStyle1
        Me.SerialNoColumn.FillWeight = 50.0!
        Me.SerialNoColumn.HeaderText = "S. No."
        Me.SerialNoColumn.Name = "SerialNo"
        Me.SerialNoColumn.ReadOnly = True
        Me.SerialNoColumn.Width = 65
        '
        'CollectionDateColumn
        '
        Me.CollectionDateColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.CollectionDateColumn.DataPropertyName = "TranDate"
        DataGridViewCellStyle2.Format = "dd-MMM-yyyy"
        Me.CollectionDateColumn.DefaultCellStyle = DataGridViewCellStyle2
        Me.CollectionDateColumn.HeaderText = "Date of Collection"
        Me.CollectionDateColumn.Name = "DateofCollection"
        Me.CollectionDateColumn.ReadOnly = True
        Me.CollectionDateColumn.Width = 125
        '
        'CustomerNameColumn
        '
        Me.CustomerNameColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.CustomerNameColumn.DataPropertyName = "CustomerName"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.CustomerNameColumn.DefaultCellStyle = DataGridViewCellStyle3
        Me.CustomerNameColumn.HeaderText = "Supplier Name"
        Me.CustomerNameColumn.Name = "CustomerName"
        Me.CustomerNameColumn.ReadOnly = True
        Me.CustomerNameColumn.Width = 210
        '
        'InvoiceNoColumn
        '
        Me.InvoiceNoColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.InvoiceNoColumn.DataPropertyName = "DocumentNo"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.InvoiceNoColumn.DefaultCellStyle = DataGridViewCellStyle4
        Me.InvoiceNoColumn.HeaderText = "Document No."
        Me.InvoiceNoColumn.Name = "InvoiceNo"
        Me.InvoiceNoColumn.ReadOnly = True
        Me.InvoiceNoColumn.Width = 110
        '
        'TranTypeColumn
        '
        Me.TranTypeColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.TranTypeColumn.DataPropertyName = "TranType"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.TranTypeColumn.DefaultCellStyle = DataGridViewCellStyle5
        Me.TranTypeColumn.HeaderText = "Document Type"
        Me.TranTypeColumn.Name = "AmountRec"
        Me.TranTypeColumn.ReadOnly = True
        Me.TranTypeColumn.Width = 150
        '
        'TotalValueColumn
        '
        Me.TotalValueColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.TotalValueColumn.DataPropertyName = "TotalValue"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "C2"
        Me.TotalValueColumn.DefaultCellStyle = DataGridViewCellStyle6
        Me.TotalValueColumn.HeaderText = "Assessable Value"
        Me.TotalValueColumn.Name = "TotalValue"
        Me.TotalValueColumn.ReadOnly = True
        Me.TotalValueColumn.Width = 117
        '
        'TotalTaxColumn
        '
        Me.TotalTaxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.TotalTaxColumn.DataPropertyName = "TotalTaxCollected"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "C2"
        Me.TotalTaxColumn.DefaultCellStyle = DataGridViewCellStyle7
        Me.TotalTaxColumn.HeaderText = "Total Tax Paid"
        Me.TotalTaxColumn.Name = "TotalTaxCollected"
        Me.TotalTaxColumn.ReadOnly = True
        Me.TotalTaxColumn.Width = 150
        '
        'TaxNameColumn
        '
        Me.TaxNameColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.TaxNameColumn.DataPropertyName = "TaxName"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.TaxNameColumn.DefaultCellStyle = DataGridViewCellStyle8
        Me.TaxNameColumn.HeaderText = "Tax Name"
        Me.TaxNameColumn.Name = "TaxName"
        Me.TaxNameColumn.ReadOnly = True
        '
        'TcsRateColumn
        '
        Me.TcsRateColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.TcsRateColumn.DataPropertyName = "TCSRate"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.Padding = New System.Windows.Forms.Padding(0, 0, 20, 0)
        Me.TcsRateColumn.DefaultCellStyle = DataGridViewCellStyle9
        Me.TcsRateColumn.HeaderText = "TCS Rate"
        Me.TcsRateColumn.Name = "TCSRate"
        Me.TcsRateColumn.ReadOnly = True
        Me.TcsRateColumn.Width = 120
        '
        'TcsReceivableReportForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1184, 681)
        Me.Controls.Add(Me.ExportBar)
        Me.Controls.Add(Me.TopAccentBar)
        Me.Controls.Add(Me.TotalTcsLabel)
        Me.Controls.Add(Me.TotalValueLabel)
        Me.Controls.Add(Me.ResultsGroup)
        Me.Controls.Add(Me.KeywordCaption)
        Me.Controls.Add(Me.ResetButton)
        Me.Controls.Add(Me.SearchButton)
        Me.Controls.Add(Me.SearchKeywordBox)
        Me.Controls.Add(Me.FromCaption)
        Me.Controls.Add(Me.FromDatePicker)
        Me.Controls.Add(Me.UptoCaption)
        Me.Controls.Add(Me.UptoDatePicker)
        Me.Controls.Add(Me.HeaderAccentBar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmreporttcsreceivable"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "TCS Receivables - Report"
        Me.ExportBar.ResumeLayout(False)
        Me.ExportButtonsTable.ResumeLayout(False)
        Me.PrintCell.ResumeLayout(False)
        CType(Me.PrintIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.EmailCell.ResumeLayout(False)
        CType(Me.EmailIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PdfCell.ResumeLayout(False)
        CType(Me.PdfIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ExcelCell.ResumeLayout(False)
        CType(Me.ExcelIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResultsGroup.ResumeLayout(False)
        CType(Me.LoadingIndicator, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NoRecordsIndicator, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ResultsGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents HelpToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents SearchKeywordBox As System.Windows.Forms.TextBox
    Friend WithEvents ExportBar As System.Windows.Forms.Panel
    Friend WithEvents ExportButtonsTable As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents PrintCell As System.Windows.Forms.Panel
    Friend WithEvents PrintIcon As System.Windows.Forms.PictureBox
    Friend WithEvents EmailCell As System.Windows.Forms.Panel
    Friend WithEvents EmailIcon As System.Windows.Forms.PictureBox
    Friend WithEvents PdfCell As System.Windows.Forms.Panel
    Friend WithEvents PdfIcon As System.Windows.Forms.PictureBox
    Friend WithEvents ExcelCell As System.Windows.Forms.Panel
    Friend WithEvents ExcelIcon As System.Windows.Forms.PictureBox
    Friend WithEvents TopAccentBar As System.Windows.Forms.Panel
    Friend WithEvents TotalTcsLabel As System.Windows.Forms.Label
    Friend WithEvents TotalValueLabel As System.Windows.Forms.Label
    Friend WithEvents SearchWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents ResultsGroup As System.Windows.Forms.GroupBox
    Friend WithEvents LoadingIndicator As System.Windows.Forms.PictureBox
    Friend WithEvents NoRecordsIndicator As System.Windows.Forms.PictureBox
    Friend WithEvents ResultsGrid As System.Windows.Forms.DataGridView
    Friend WithEvents KeywordCaption As System.Windows.Forms.Label
    Friend WithEvents ResetButton As System.Windows.Forms.Button
    Friend WithEvents SearchButton As System.Windows.Forms.Button
    Friend WithEvents FromCaption As System.Windows.Forms.Label
    Friend WithEvents FromDatePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents UptoCaption As System.Windows.Forms.Label
    Friend WithEvents UptoDatePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents HeaderAccentBar As System.Windows.Forms.Panel
    Friend WithEvents SerialNoColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CollectionDateColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CustomerNameColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents InvoiceNoColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TranTypeColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TotalValueColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TotalTaxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TaxNameColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TcsRateColumn As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
