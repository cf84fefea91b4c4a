<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ItemRegisterReportForm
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
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ItemRegisterReportForm))
        Me.SearchWorker = New System.ComponentModel.BackgroundWorker()
        Me.ResultsGrid = New System.Windows.Forms.DataGridView()
        Me.SerialNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TranDateColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DescriptionColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CrQtyColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DrQtyColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ResetButton = New System.Windows.Forms.Button()
        Me.SearchButton = New System.Windows.Forms.Button()
        Me.UptoPicker = New System.Windows.Forms.DateTimePicker()
        Me.FromPicker = New System.Windows.Forms.DateTimePicker()
        Me.FromLabel = New System.Windows.Forms.Label()
        Me.UptoLabel = New System.Windows.Forms.Label()
        Me.DataGroupBox = New System.Windows.Forms.GroupBox()
        Me.LoadingPictureBox = New System.Windows.Forms.PictureBox()
        Me.NoRecordsPictureBox = New System.Windows.Forms.PictureBox()
        Me.ItemNameLabel = New System.Windows.Forms.Label()
        Me.BottomAccentPanel = New System.Windows.Forms.Panel()
        Me.TotalsPanel = New System.Windows.Forms.Panel()
        Me.ExportButtonsLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.PrintPanel = New System.Windows.Forms.Panel()
        Me.PrintButton = New System.Windows.Forms.PictureBox()
        Me.EmailPanel = New System.Windows.Forms.Panel()
        Me.EmailButton = New System.Windows.Forms.PictureBox()
        Me.ExportPdfPanel = New System.Windows.Forms.Panel()
        Me.ExportPdfButton = New System.Windows.Forms.PictureBox()
        Me.ExcelPanel = New System.Windows.Forms.Panel()
        Me.ExcelExportButton = New System.Windows.Forms.PictureBox()
        Me.TopAccentPanel = New System.Windows.Forms.Panel()
        Me.TotalHeaderPanel = New System.Windows.Forms.Panel()
        Me.TotalLabel = New System.Windows.Forms.Label()
        Me.MonthWisePanel = New System.Windows.Forms.Panel()
        Me.MonthWiseLabel = New System.Windows.Forms.Label()
        Me.CategoryWisePanel = New System.Windows.Forms.Panel()
        Me.CategoryWiseLabel = New System.Windows.Forms.Label()
        Me.SalesChart = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.NetFlowLabel = New System.Windows.Forms.Label()
        Me.OutflowLabel = New System.Windows.Forms.Label()
        Me.InflowLabel = New System.Windows.Forms.Label()
        Me.QuickInfoLabel = New System.Windows.Forms.Label()
        Me.QuickInfoPictureBox = New System.Windows.Forms.PictureBox()
        Me.ItemSuggestionList = New System.Windows.Forms.ListBox()
        Me.ItemNameTextBox = New System.Windows.Forms.TextBox()
        Me.TooltipHelper = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.ResultsGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DataGroupBox.SuspendLayout()
        CType(Me.LoadingPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NoRecordsPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TotalsPanel.SuspendLayout()
        Me.ExportButtonsLayout.SuspendLayout()
        Me.PrintPanel.SuspendLayout()
        CType(Me.PrintButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.EmailPanel.SuspendLayout()
        CType(Me.EmailButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ExportPdfPanel.SuspendLayout()
        CType(Me.ExportPdfButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ExcelPanel.SuspendLayout()
        CType(Me.ExcelExportButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TotalHeaderPanel.SuspendLayout()
        Me.MonthWisePanel.SuspendLayout()
        Me.CategoryWisePanel.SuspendLayout()
        CType(Me.SalesChart, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.QuickInfoPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SearchWorker
        '
        Me.SearchWorker.WorkerSupportsCancellation = True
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
        Me.ResultsGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SerialNoColumn, Me.TranDateColumn, Me.DescriptionColumn, Me.CrQtyColumn, Me.DrQtyColumn})
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ResultsGrid.DefaultCellStyle = DataGridViewCellStyle6
        Me.ResultsGrid.EnableHeadersVisualStyles = False
        Me.ResultsGrid.Location = New System.Drawing.Point(6, 22)
        Me.ResultsGrid.Name = "DataGridView1"
        Me.ResultsGrid.ReadOnly = True
        Me.ResultsGrid.RowHeadersVisible = False
        Me.ResultsGrid.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.ResultsGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.ResultsGrid.ShowCellErrors = False
        Me.ResultsGrid.ShowCellToolTips = False
        Me.ResultsGrid.ShowEditingIcon = False
        Me.ResultsGrid.ShowRowErrors = False
        Me.ResultsGrid.Size = New System.Drawing.Size(880, 481)
        Me.ResultsGrid.TabIndex = 156
        Me.ResultsGrid.TabStop = False
        '
        'SerialNoColumn
        '
        Me.SerialNoColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.SerialNoColumn.DefaultCellStyle = DataGridViewCellStyle3
        Me.SerialNoColumn.HeaderText = "S.No."
        Me.SerialNoColumn.Name = "SerialNo"
        Me.SerialNoColumn.ReadOnly = True
        Me.SerialNoColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.SerialNoColumn.Width = 65
        '
        'TranDateColumn
        '
        Me.TranDateColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.TranDateColumn.DataPropertyName = "TranDate"
        DataGridViewCellStyle4.Format = "dd-MMM-yyyy"
        Me.TranDateColumn.DefaultCellStyle = DataGridViewCellStyle4
        Me.TranDateColumn.HeaderText = "Date"
        Me.TranDateColumn.Name = "TranDate"
        Me.TranDateColumn.ReadOnly = True
        Me.TranDateColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DescriptionColumn
        '
        Me.DescriptionColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DescriptionColumn.DataPropertyName = "Description"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DescriptionColumn.DefaultCellStyle = DataGridViewCellStyle5
        Me.DescriptionColumn.HeaderText = "Description"
        Me.DescriptionColumn.Name = "Description"
        Me.DescriptionColumn.ReadOnly = True
        Me.DescriptionColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DescriptionColumn.Width = 463
        '
        'CrQtyColumn
        '
        Me.CrQtyColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.CrQtyColumn.DataPropertyName = "CrQty"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.CrQtyColumn.DefaultCellStyle = DataGridViewCellStyle7
        Me.CrQtyColumn.HeaderText = "Qty (Cr.)"
        Me.CrQtyColumn.Name = "CrQty"
        Me.CrQtyColumn.ReadOnly = True
        Me.CrQtyColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.CrQtyColumn.Width = 125
        '
        'DrQtyColumn
        '
        Me.DrQtyColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DrQtyColumn.DataPropertyName = "DrQty"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Padding = New System.Windows.Forms.Padding(0, 0, 20, 0)
        Me.DrQtyColumn.DefaultCellStyle = DataGridViewCellStyle8
        Me.DrQtyColumn.HeaderText = "Qty (Dr.)"
        Me.DrQtyColumn.Name = "DrQty"
        Me.DrQtyColumn.ReadOnly = True
        Me.DrQtyColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DrQtyColumn.Width = 127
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
        Me.ResetButton.Location = New System.Drawing.Point(745, 69)
        Me.ResetButton.Name = "btnreset"
        Me.ResetButton.Size = New System.Drawing.Size(80, 35)
        Me.ResetButton.TabIndex = 4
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
        Me.SearchButton.Location = New System.Drawing.Point(659, 69)
        Me.SearchButton.Name = "btnsearch"
        Me.SearchButton.Size = New System.Drawing.Size(80, 35)
        Me.SearchButton.TabIndex = 3
        Me.SearchButton.Text = "Search"
        Me.SearchButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SearchButton.UseVisualStyleBackColor = False
        '
        'UptoPicker
        '
        Me.UptoPicker.CustomFormat = "dd-MMMM-yyyy"
        Me.UptoPicker.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UptoPicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.UptoPicker.Location = New System.Drawing.Point(605, 35)
        Me.UptoPicker.Name = "dtpupto"
        Me.UptoPicker.Size = New System.Drawing.Size(220, 23)
        Me.UptoPicker.TabIndex = 2
        '
        'FromPicker
        '
        Me.FromPicker.CustomFormat = "dd-MMMM-yyyy"
        Me.FromPicker.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.FromPicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.FromPicker.Location = New System.Drawing.Point(344, 35)
        Me.FromPicker.Name = "dtpfrom"
        Me.FromPicker.Size = New System.Drawing.Size(220, 23)
        Me.FromPicker.TabIndex = 1
        '
        'FromLabel
        '
        Me.FromLabel.AutoSize = True
        Me.FromLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.FromLabel.Location = New System.Drawing.Point(341, 17)
        Me.FromLabel.Name = "Label1"
        Me.FromLabel.Size = New System.Drawing.Size(35, 15)
        Me.FromLabel.TabIndex = 146
        Me.FromLabel.Text = "From"
        '
        'UptoLabel
        '
        Me.UptoLabel.AutoSize = True
        Me.UptoLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UptoLabel.Location = New System.Drawing.Point(602, 17)
        Me.UptoLabel.Name = "Label24"
        Me.UptoLabel.Size = New System.Drawing.Size(33, 15)
        Me.UptoLabel.TabIndex = 145
        Me.UptoLabel.Text = "Upto"
        '
        'DataGroupBox
        '
        Me.DataGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGroupBox.Controls.Add(Me.LoadingPictureBox)
        Me.DataGroupBox.Controls.Add(Me.NoRecordsPictureBox)
        Me.DataGroupBox.Controls.Add(Me.ResultsGrid)
        Me.DataGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.DataGroupBox.Location = New System.Drawing.Point(12, 110)
        Me.DataGroupBox.Name = "GroupBoxData"
        Me.DataGroupBox.Size = New System.Drawing.Size(892, 509)
        Me.DataGroupBox.TabIndex = 156
        Me.DataGroupBox.TabStop = False
        Me.DataGroupBox.Text = "Search Result(s)"
        '
        'LoadingPictureBox
        '
        Me.LoadingPictureBox.Image = ImageResources.IconLoading
        Me.LoadingPictureBox.Location = New System.Drawing.Point(421, 229)
        Me.LoadingPictureBox.Name = "ImageLoading"
        Me.LoadingPictureBox.Size = New System.Drawing.Size(50, 50)
        Me.LoadingPictureBox.TabIndex = 164
        Me.LoadingPictureBox.TabStop = False
        Me.LoadingPictureBox.Visible = False
        '
        'NoRecordsPictureBox
        '
        Me.NoRecordsPictureBox.Image = ImageResources.IconNoResult
        Me.NoRecordsPictureBox.Location = New System.Drawing.Point(358, 199)
        Me.NoRecordsPictureBox.Name = "ImageNoRecords"
        Me.NoRecordsPictureBox.Size = New System.Drawing.Size(176, 110)
        Me.NoRecordsPictureBox.TabIndex = 163
        Me.NoRecordsPictureBox.TabStop = False
        '
        'ItemNameLabel
        '
        Me.ItemNameLabel.AutoSize = True
        Me.ItemNameLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ItemNameLabel.Location = New System.Drawing.Point(80, 17)
        Me.ItemNameLabel.Name = "Label2"
        Me.ItemNameLabel.Size = New System.Drawing.Size(66, 15)
        Me.ItemNameLabel.TabIndex = 149
        Me.ItemNameLabel.Text = "Item Name"
        '
        'BottomAccentPanel
        '
        Me.BottomAccentPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.BottomAccentPanel.Location = New System.Drawing.Point(-16, 626)
        Me.BottomAccentPanel.Name = "Panel4"
        Me.BottomAccentPanel.Size = New System.Drawing.Size(1200, 5)
        Me.BottomAccentPanel.TabIndex = 224
        '
        'TotalsPanel
        '
        Me.TotalsPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.TotalsPanel.Controls.Add(Me.ExportButtonsLayout)
        Me.TotalsPanel.Location = New System.Drawing.Point(916, 596)
        Me.TotalsPanel.Name = "Panel5"
        Me.TotalsPanel.Size = New System.Drawing.Size(268, 31)
        Me.TotalsPanel.TabIndex = 253
        '
        'ExportButtonsLayout
        '
        Me.ExportButtonsLayout.ColumnCount = 4
        Me.ExportButtonsLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.ExportButtonsLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.ExportButtonsLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.ExportButtonsLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.ExportButtonsLayout.Controls.Add(Me.PrintPanel, 3, 0)
        Me.ExportButtonsLayout.Controls.Add(Me.EmailPanel, 2, 0)
        Me.ExportButtonsLayout.Controls.Add(Me.ExportPdfPanel, 1, 0)
        Me.ExportButtonsLayout.Controls.Add(Me.ExcelPanel, 0, 0)
        Me.ExportButtonsLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ExportButtonsLayout.Location = New System.Drawing.Point(0, 0)
        Me.ExportButtonsLayout.Name = "TableLayoutPanel1"
        Me.ExportButtonsLayout.RowCount = 1
        Me.ExportButtonsLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.ExportButtonsLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 31.0!))
        Me.ExportButtonsLayout.Size = New System.Drawing.Size(268, 31)
        Me.ExportButtonsLayout.TabIndex = 0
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
        '
        'ExcelPanel
        '
        Me.ExcelPanel.Controls.Add(Me.ExcelExportButton)
        Me.ExcelPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ExcelPanel.Location = New System.Drawing.Point(3, 3)
        Me.ExcelPanel.Name = "Panel6"
        Me.ExcelPanel.Size = New System.Drawing.Size(61, 25)
        Me.ExcelPanel.TabIndex = 0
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
        '
        'TopAccentPanel
        '
        Me.TopAccentPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.TopAccentPanel.Location = New System.Drawing.Point(-14, 0)
        Me.TopAccentPanel.Name = "Panel2"
        Me.TopAccentPanel.Size = New System.Drawing.Size(1200, 5)
        Me.TopAccentPanel.TabIndex = 254
        '
        'TotalHeaderPanel
        '
        Me.TotalHeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.TotalHeaderPanel.Controls.Add(Me.TotalLabel)
        Me.TotalHeaderPanel.Location = New System.Drawing.Point(916, 3)
        Me.TotalHeaderPanel.Name = "Panel3"
        Me.TotalHeaderPanel.Size = New System.Drawing.Size(268, 31)
        Me.TotalHeaderPanel.TabIndex = 255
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
        '
        'MonthWisePanel
        '
        Me.MonthWisePanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.MonthWisePanel.Controls.Add(Me.MonthWiseLabel)
        Me.MonthWisePanel.Location = New System.Drawing.Point(1049, 118)
        Me.MonthWisePanel.Name = "Panel10"
        Me.MonthWisePanel.Size = New System.Drawing.Size(135, 30)
        Me.MonthWisePanel.TabIndex = 257
        '
        'MonthWiseLabel
        '
        Me.MonthWiseLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.MonthWiseLabel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MonthWiseLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.MonthWiseLabel.Location = New System.Drawing.Point(0, 0)
        Me.MonthWiseLabel.Name = "btnmonth"
        Me.MonthWiseLabel.Size = New System.Drawing.Size(135, 30)
        Me.MonthWiseLabel.TabIndex = 150
        Me.MonthWiseLabel.Text = "MONTHWISE"
        Me.MonthWiseLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CategoryWisePanel
        '
        Me.CategoryWisePanel.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CategoryWisePanel.Controls.Add(Me.CategoryWiseLabel)
        Me.CategoryWisePanel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CategoryWisePanel.Location = New System.Drawing.Point(916, 118)
        Me.CategoryWisePanel.Name = "btntop1"
        Me.CategoryWisePanel.Size = New System.Drawing.Size(134, 30)
        Me.CategoryWisePanel.TabIndex = 256
        '
        'CategoryWiseLabel
        '
        Me.CategoryWiseLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.CategoryWiseLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CategoryWiseLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.CategoryWiseLabel.ForeColor = System.Drawing.Color.White
        Me.CategoryWiseLabel.Location = New System.Drawing.Point(0, 0)
        Me.CategoryWiseLabel.Name = "btntop"
        Me.CategoryWiseLabel.Size = New System.Drawing.Size(134, 30)
        Me.CategoryWiseLabel.TabIndex = 150
        Me.CategoryWiseLabel.Text = "CATEGORYWISE"
        Me.CategoryWiseLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SalesChart
        '
        Me.SalesChart.BackColor = System.Drawing.Color.WhiteSmoke
        Me.SalesChart.BorderlineWidth = 0
        ChartArea1.BackColor = System.Drawing.Color.WhiteSmoke
        ChartArea1.Name = "ChartArea1"
        Me.SalesChart.ChartAreas.Add(ChartArea1)
        Me.SalesChart.Location = New System.Drawing.Point(909, 137)
        Me.SalesChart.Name = "Chart1"
        Series1.BorderDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.NotSet
        Series1.ChartArea = "ChartArea1"
        Series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Bar
        Series1.Name = "Series1"
        Me.SalesChart.Series.Add(Series1)
        Me.SalesChart.Size = New System.Drawing.Size(281, 328)
        Me.SalesChart.TabIndex = 258
        Me.SalesChart.Text = "Chart1"
        '
        'NetFlowLabel
        '
        Me.NetFlowLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.NetFlowLabel.ForeColor = System.Drawing.Color.DimGray
        Me.NetFlowLabel.Location = New System.Drawing.Point(914, 554)
        Me.NetFlowLabel.Name = "lblquickinfo3"
        Me.NetFlowLabel.Size = New System.Drawing.Size(261, 20)
        Me.NetFlowLabel.TabIndex = 263
        Me.NetFlowLabel.Text = "---"
        Me.NetFlowLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'OutflowLabel
        '
        Me.OutflowLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.OutflowLabel.ForeColor = System.Drawing.Color.DimGray
        Me.OutflowLabel.Location = New System.Drawing.Point(914, 534)
        Me.OutflowLabel.Name = "lblquickinfo2"
        Me.OutflowLabel.Size = New System.Drawing.Size(261, 20)
        Me.OutflowLabel.TabIndex = 262
        Me.OutflowLabel.Text = "---"
        Me.OutflowLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'InflowLabel
        '
        Me.InflowLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.InflowLabel.ForeColor = System.Drawing.Color.DimGray
        Me.InflowLabel.Location = New System.Drawing.Point(914, 514)
        Me.InflowLabel.Name = "lblquickinfo1"
        Me.InflowLabel.Size = New System.Drawing.Size(261, 20)
        Me.InflowLabel.TabIndex = 261
        Me.InflowLabel.Text = "---"
        Me.InflowLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'QuickInfoLabel
        '
        Me.QuickInfoLabel.AutoSize = True
        Me.QuickInfoLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QuickInfoLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.QuickInfoLabel.Location = New System.Drawing.Point(942, 492)
        Me.QuickInfoLabel.Name = "Label8"
        Me.QuickInfoLabel.Size = New System.Drawing.Size(66, 17)
        Me.QuickInfoLabel.TabIndex = 260
        Me.QuickInfoLabel.Text = "Quick Info"
        '
        'QuickInfoPictureBox
        '
        Me.QuickInfoPictureBox.Image = ImageResources.IconIdea20
        Me.QuickInfoPictureBox.Location = New System.Drawing.Point(916, 491)
        Me.QuickInfoPictureBox.Name = "PictureBox1"
        Me.QuickInfoPictureBox.Size = New System.Drawing.Size(20, 20)
        Me.QuickInfoPictureBox.TabIndex = 259
        Me.QuickInfoPictureBox.TabStop = False
        '
        'ItemSuggestionList
        '
        Me.ItemSuggestionList.CausesValidation = False
        Me.ItemSuggestionList.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ItemSuggestionList.ItemHeight = 15
        Me.ItemSuggestionList.Location = New System.Drawing.Point(83, 57)
        Me.ItemSuggestionList.Name = "listitems"
        Me.ItemSuggestionList.Size = New System.Drawing.Size(220, 289)
        Me.ItemSuggestionList.TabIndex = 265
        Me.ItemSuggestionList.TabStop = False
        Me.ItemSuggestionList.UseTabStops = False
        Me.ItemSuggestionList.Visible = False
        '
        'ItemNameTextBox
        '
        Me.ItemNameTextBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ItemNameTextBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.ItemNameTextBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ItemNameTextBox.Location = New System.Drawing.Point(83, 35)
        Me.ItemNameTextBox.MaxLength = 100
        Me.ItemNameTextBox.Name = "txtitems"
        Me.ItemNameTextBox.Size = New System.Drawing.Size(220, 23)
        Me.ItemNameTextBox.TabIndex = 0
        '
        'ItemRegisterReportForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1184, 631)
        Me.Controls.Add(Me.ItemSuggestionList)
        Me.Controls.Add(Me.ItemNameTextBox)
        Me.Controls.Add(Me.NetFlowLabel)
        Me.Controls.Add(Me.OutflowLabel)
        Me.Controls.Add(Me.InflowLabel)
        Me.Controls.Add(Me.QuickInfoLabel)
        Me.Controls.Add(Me.QuickInfoPictureBox)
        Me.Controls.Add(Me.MonthWisePanel)
        Me.Controls.Add(Me.CategoryWisePanel)
        Me.Controls.Add(Me.TopAccentPanel)
        Me.Controls.Add(Me.TotalHeaderPanel)
        Me.Controls.Add(Me.ResetButton)
        Me.Controls.Add(Me.SearchButton)
        Me.Controls.Add(Me.ItemNameLabel)
        Me.Controls.Add(Me.TotalsPanel)
        Me.Controls.Add(Me.BottomAccentPanel)
        Me.Controls.Add(Me.UptoPicker)
        Me.Controls.Add(Me.DataGroupBox)
        Me.Controls.Add(Me.FromPicker)
        Me.Controls.Add(Me.FromLabel)
        Me.Controls.Add(Me.UptoLabel)
        Me.Controls.Add(Me.SalesChart)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmreportstockregister"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Item Register - Report"
        CType(Me.ResultsGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DataGroupBox.ResumeLayout(False)
        CType(Me.LoadingPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NoRecordsPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TotalsPanel.ResumeLayout(False)
        Me.ExportButtonsLayout.ResumeLayout(False)
        Me.PrintPanel.ResumeLayout(False)
        CType(Me.PrintButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.EmailPanel.ResumeLayout(False)
        CType(Me.EmailButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ExportPdfPanel.ResumeLayout(False)
        CType(Me.ExportPdfButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ExcelPanel.ResumeLayout(False)
        CType(Me.ExcelExportButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TotalHeaderPanel.ResumeLayout(False)
        Me.MonthWisePanel.ResumeLayout(False)
        Me.CategoryWisePanel.ResumeLayout(False)
        CType(Me.SalesChart, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QuickInfoPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents SearchWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents ResultsGrid As System.Windows.Forms.DataGridView
    Friend WithEvents ResetButton As System.Windows.Forms.Button
    Friend WithEvents SearchButton As System.Windows.Forms.Button
    Friend WithEvents UptoPicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents FromPicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents FromLabel As System.Windows.Forms.Label
    Friend WithEvents UptoLabel As System.Windows.Forms.Label
    Friend WithEvents DataGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents ItemNameLabel As System.Windows.Forms.Label
    Friend WithEvents BottomAccentPanel As System.Windows.Forms.Panel
    Friend WithEvents TotalsPanel As System.Windows.Forms.Panel
    Friend WithEvents ExportButtonsLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents PrintPanel As System.Windows.Forms.Panel
    Friend WithEvents PrintButton As System.Windows.Forms.PictureBox
    Friend WithEvents EmailPanel As System.Windows.Forms.Panel
    Friend WithEvents EmailButton As System.Windows.Forms.PictureBox
    Friend WithEvents ExportPdfPanel As System.Windows.Forms.Panel
    Friend WithEvents ExportPdfButton As System.Windows.Forms.PictureBox
    Friend WithEvents ExcelPanel As System.Windows.Forms.Panel
    Friend WithEvents ExcelExportButton As System.Windows.Forms.PictureBox
    Friend WithEvents TopAccentPanel As System.Windows.Forms.Panel
    Friend WithEvents TotalHeaderPanel As System.Windows.Forms.Panel
    Friend WithEvents TotalLabel As System.Windows.Forms.Label
    Friend WithEvents MonthWisePanel As System.Windows.Forms.Panel
    Friend WithEvents MonthWiseLabel As System.Windows.Forms.Label
    Friend WithEvents CategoryWisePanel As System.Windows.Forms.Panel
    Friend WithEvents CategoryWiseLabel As System.Windows.Forms.Label
    Friend WithEvents SalesChart As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents NetFlowLabel As System.Windows.Forms.Label
    Friend WithEvents OutflowLabel As System.Windows.Forms.Label
    Friend WithEvents InflowLabel As System.Windows.Forms.Label
    Friend WithEvents QuickInfoLabel As System.Windows.Forms.Label
    Friend WithEvents QuickInfoPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents LoadingPictureBox As PictureBox
    Friend WithEvents NoRecordsPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents ItemSuggestionList As System.Windows.Forms.ListBox
    Friend WithEvents ItemNameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SerialNoColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TranDateColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DescriptionColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CrQtyColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DrQtyColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TooltipHelper As ToolTip
End Class
