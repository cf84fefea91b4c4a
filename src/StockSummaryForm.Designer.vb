<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class StockSummaryForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(StockSummaryForm))
        Me.BrandComboBox = New System.Windows.Forms.ComboBox()
        Me.BrandLabel = New System.Windows.Forms.Label()
        Me.GroupComboBox = New System.Windows.Forms.ComboBox()
        Me.GroupLabel = New System.Windows.Forms.Label()
        Me.ItemNameLabel = New System.Windows.Forms.Label()
        Me.ResetButton = New System.Windows.Forms.Button()
        Me.SearchButton = New System.Windows.Forms.Button()
        Me.UpToPicker = New System.Windows.Forms.DateTimePicker()
        Me.UpToLabel = New System.Windows.Forms.Label()
        Me.FromPicker = New System.Windows.Forms.DateTimePicker()
        Me.FromLabel = New System.Windows.Forms.Label()
        Me.SummaryGroupBox = New System.Windows.Forms.GroupBox()
        Me.LoadingImage = New System.Windows.Forms.PictureBox()
        Me.NoRecordsImage = New System.Windows.Forms.PictureBox()
        Me.StockGrid = New System.Windows.Forms.DataGridView()
        Me.SerialNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ProductNameColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OpeningColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.InwardColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OutwardColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ClosingColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MovementColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FooterRulePanel = New System.Windows.Forms.Panel()
        Me.ExportBarPanel = New System.Windows.Forms.Panel()
        Me.ExportLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.PrintPanel = New System.Windows.Forms.Panel()
        Me.PrintButton = New System.Windows.Forms.PictureBox()
        Me.EmailPanel = New System.Windows.Forms.Panel()
        Me.EmailButton = New System.Windows.Forms.PictureBox()
        Me.PdfPanel = New System.Windows.Forms.Panel()
        Me.PdfButton = New System.Windows.Forms.PictureBox()
        Me.ExcelPanel = New System.Windows.Forms.Panel()
        Me.ExcelButton = New System.Windows.Forms.PictureBox()
        Me.StockNoteLabel = New System.Windows.Forms.Label()
        Me.LowStockNoteLabel = New System.Windows.Forms.Label()
        Me.ItemsList = New System.Windows.Forms.ListBox()
        Me.ShowItemsImage = New System.Windows.Forms.PictureBox()
        Me.ItemsTextBox = New System.Windows.Forms.TextBox()
        Me.LoadWorker = New System.ComponentModel.BackgroundWorker()
        Me.HelpToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.SummaryGroupBox.SuspendLayout()
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StockGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ExportBarPanel.SuspendLayout()
        Me.ExportLayout.SuspendLayout()
        Me.PrintPanel.SuspendLayout()
        CType(Me.PrintButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.EmailPanel.SuspendLayout()
        CType(Me.EmailButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PdfPanel.SuspendLayout()
        CType(Me.PdfButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ExcelPanel.SuspendLayout()
        CType(Me.ExcelButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ShowItemsImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BrandComboBox
        '
        Me.BrandComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.BrandComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.BrandComboBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.BrandComboBox.FormattingEnabled = True
        Me.BrandComboBox.Location = New System.Drawing.Point(254, 41)
        Me.BrandComboBox.MaxLength = 50
        Me.BrandComboBox.Name = "BrandComboBox"
        Me.BrandComboBox.Size = New System.Drawing.Size(220, 23)
        Me.BrandComboBox.TabIndex = 1
        '
        'BrandLabel
        '
        Me.BrandLabel.AutoSize = True
        Me.BrandLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.BrandLabel.Location = New System.Drawing.Point(251, 23)
        Me.BrandLabel.Name = "BrandLabel"
        Me.BrandLabel.Size = New System.Drawing.Size(38, 15)
        Me.BrandLabel.TabIndex = 187
        Me.BrandLabel.Text = "Brand"
        '
        'GroupComboBox
        '
        Me.GroupComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.GroupComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.GroupComboBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.GroupComboBox.FormattingEnabled = True
        Me.GroupComboBox.Location = New System.Drawing.Point(28, 41)
        Me.GroupComboBox.MaxLength = 50
        Me.GroupComboBox.Name = "GroupComboBox"
        Me.GroupComboBox.Size = New System.Drawing.Size(220, 23)
        Me.GroupComboBox.TabIndex = 0
        '
        'GroupLabel
        '
        Me.GroupLabel.AutoSize = True
        Me.GroupLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupLabel.Location = New System.Drawing.Point(25, 23)
        Me.GroupLabel.Name = "GroupLabel"
        Me.GroupLabel.Size = New System.Drawing.Size(40, 15)
        Me.GroupLabel.TabIndex = 186
        Me.GroupLabel.Text = "Group"
        '
        'ItemNameLabel
        '
        Me.ItemNameLabel.AutoSize = True
        Me.ItemNameLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ItemNameLabel.Location = New System.Drawing.Point(477, 23)
        Me.ItemNameLabel.Name = "ItemNameLabel"
        Me.ItemNameLabel.Size = New System.Drawing.Size(66, 15)
        Me.ItemNameLabel.TabIndex = 185
        Me.ItemNameLabel.Text = "Item Name"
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
        Me.ResetButton.Location = New System.Drawing.Point(1072, 78)
        Me.ResetButton.Name = "ResetButton"
        Me.ResetButton.Size = New System.Drawing.Size(80, 35)
        Me.ResetButton.TabIndex = 6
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
        Me.SearchButton.Location = New System.Drawing.Point(986, 78)
        Me.SearchButton.Name = "SearchButton"
        Me.SearchButton.Size = New System.Drawing.Size(80, 35)
        Me.SearchButton.TabIndex = 5
        Me.SearchButton.Text = "Search"
        Me.SearchButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SearchButton.UseVisualStyleBackColor = False
        '
        'UpToPicker
        '
        Me.UpToPicker.CustomFormat = "dd-MMMM-yyyy"
        Me.UpToPicker.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UpToPicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.UpToPicker.Location = New System.Drawing.Point(932, 41)
        Me.UpToPicker.Name = "UpToPicker"
        Me.UpToPicker.Size = New System.Drawing.Size(220, 23)
        Me.UpToPicker.TabIndex = 4
        '
        'UpToLabel
        '
        Me.UpToLabel.AutoSize = True
        Me.UpToLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UpToLabel.Location = New System.Drawing.Point(929, 23)
        Me.UpToLabel.Name = "UpToLabel"
        Me.UpToLabel.Size = New System.Drawing.Size(36, 15)
        Me.UpToLabel.TabIndex = 217
        Me.UpToLabel.Text = "Up to"
        '
        'FromPicker
        '
        Me.FromPicker.CustomFormat = "dd-MMMM-yyyy"
        Me.FromPicker.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.FromPicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.FromPicker.Location = New System.Drawing.Point(706, 41)
        Me.FromPicker.Name = "FromPicker"
        Me.FromPicker.Size = New System.Drawing.Size(220, 23)
        Me.FromPicker.TabIndex = 3
        '
        'FromLabel
        '
        Me.FromLabel.AutoSize = True
        Me.FromLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.FromLabel.Location = New System.Drawing.Point(703, 23)
        Me.FromLabel.Name = "FromLabel"
        Me.FromLabel.Size = New System.Drawing.Size(35, 15)
        Me.FromLabel.TabIndex = 218
        Me.FromLabel.Text = "From"
        '
        'SummaryGroupBox
        '
        Me.SummaryGroupBox.Controls.Add(Me.LoadingImage)
        Me.SummaryGroupBox.Controls.Add(Me.NoRecordsImage)
        Me.SummaryGroupBox.Controls.Add(Me.StockGrid)
        Me.SummaryGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.SummaryGroupBox.Location = New System.Drawing.Point(12, 121)
        Me.SummaryGroupBox.Name = "SummaryGroupBox"
        Me.SummaryGroupBox.Size = New System.Drawing.Size(1156, 500)
        Me.SummaryGroupBox.TabIndex = 219
        Me.SummaryGroupBox.TabStop = False
        Me.SummaryGroupBox.Text = "Stock summary"
        '
        'LoadingImage
        '
        Me.LoadingImage.Image = ImageResources.IconLoading
        Me.LoadingImage.Location = New System.Drawing.Point(553, 225)
        Me.LoadingImage.Name = "LoadingImage"
        Me.LoadingImage.Size = New System.Drawing.Size(50, 50)
        Me.LoadingImage.TabIndex = 163
        Me.LoadingImage.TabStop = False
        Me.LoadingImage.Visible = False
        '
        'NoRecordsImage
        '
        Me.NoRecordsImage.Image = ImageResources.IconNoResult
        Me.NoRecordsImage.Location = New System.Drawing.Point(490, 195)
        Me.NoRecordsImage.Name = "NoRecordsImage"
        Me.NoRecordsImage.Size = New System.Drawing.Size(176, 110)
        Me.NoRecordsImage.TabIndex = 162
        Me.NoRecordsImage.TabStop = False
        '
        'StockGrid
        '
        Me.StockGrid.AllowUserToAddRows = False
        Me.StockGrid.AllowUserToDeleteRows = False
        Me.StockGrid.AllowUserToResizeColumns = False
        Me.StockGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.StockGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.StockGrid.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.StockGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.StockGrid.CausesValidation = False
        Me.StockGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Padding = New System.Windows.Forms.Padding(0, 5, 5, 5)
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.StockGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.StockGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.StockGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SerialNoColumn, Me.ProductNameColumn, Me.OpeningColumn, Me.InwardColumn, Me.OutwardColumn, Me.ClosingColumn, Me.MovementColumn})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.StockGrid.DefaultCellStyle = DataGridViewCellStyle3
        Me.StockGrid.EnableHeadersVisualStyles = False
        Me.StockGrid.Location = New System.Drawing.Point(7, 20)
        Me.StockGrid.Name = "StockGrid"
        Me.StockGrid.ReadOnly = True
        Me.StockGrid.RowHeadersVisible = False
        Me.StockGrid.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.StockGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.StockGrid.ShowCellErrors = False
        Me.StockGrid.ShowCellToolTips = False
        Me.StockGrid.ShowEditingIcon = False
        Me.StockGrid.ShowRowErrors = False
        Me.StockGrid.Size = New System.Drawing.Size(1142, 472)
        Me.StockGrid.TabIndex = 151
        Me.StockGrid.TabStop = False
        '
        'SerialNoColumn
        '
        Me.SerialNoColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SerialNoColumn.DataPropertyName = "SNo"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.SerialNoColumn.DefaultCellStyle = DataGridViewCellStyle4
        Me.SerialNoColumn.HeaderText = "S.No."
        Me.SerialNoColumn.Name = "SerialNoColumn"
        Me.SerialNoColumn.ReadOnly = True
        Me.SerialNoColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.SerialNoColumn.Width = 65
        '
        'ProductNameColumn
        '
        Me.ProductNameColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ProductNameColumn.DataPropertyName = "ProductName"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.ProductNameColumn.DefaultCellStyle = DataGridViewCellStyle5
        Me.ProductNameColumn.HeaderText = "Item Name"
        Me.ProductNameColumn.Name = "ProductNameColumn"
        Me.ProductNameColumn.ReadOnly = True
        Me.ProductNameColumn.Width = 450
        '
        'OpeningColumn
        '
        Me.OpeningColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.OpeningColumn.DataPropertyName = "Opening"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.OpeningColumn.DefaultCellStyle = DataGridViewCellStyle6
        Me.OpeningColumn.HeaderText = "Opening Qty."
        Me.OpeningColumn.Name = "OpeningColumn"
        Me.OpeningColumn.ReadOnly = True
        Me.OpeningColumn.Width = 125
        '
        'InwardColumn
        '
        Me.InwardColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.InwardColumn.DataPropertyName = "Inward"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.InwardColumn.DefaultCellStyle = DataGridViewCellStyle7
        Me.InwardColumn.HeaderText = "Inward Qty."
        Me.InwardColumn.Name = "InwardColumn"
        Me.InwardColumn.ReadOnly = True
        Me.InwardColumn.Width = 125
        '
        'OutwardColumn
        '
        Me.OutwardColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.OutwardColumn.DataPropertyName = "Outward"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.OutwardColumn.DefaultCellStyle = DataGridViewCellStyle8
        Me.OutwardColumn.HeaderText = "Outward Qty."
        Me.OutwardColumn.Name = "OutwardColumn"
        Me.OutwardColumn.ReadOnly = True
        Me.OutwardColumn.Width = 125
        '
        'ClosingColumn
        '
        Me.ClosingColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ClosingColumn.DataPropertyName = "Closing"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ClosingColumn.DefaultCellStyle = DataGridViewCellStyle9
        Me.ClosingColumn.HeaderText = "Closing Qty."
        Me.ClosingColumn.Name = "ClosingColumn"
        Me.ClosingColumn.ReadOnly = True
        Me.ClosingColumn.Width = 125
        '
        'MovementColumn
        '
        Me.MovementColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.MovementColumn.DataPropertyName = "NetChange"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.Padding = New System.Windows.Forms.Padding(0, 0, 20, 0)
        Me.MovementColumn.DefaultCellStyle = DataGridViewCellStyle10
        Me.MovementColumn.HeaderText = "Net Change"
        Me.MovementColumn.Name = "MovementColumn"
        Me.MovementColumn.ReadOnly = True
        Me.MovementColumn.Width = 125
        '
        'FooterRulePanel
        '
        Me.FooterRulePanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.FooterRulePanel.Location = New System.Drawing.Point(-10, 656)
        Me.FooterRulePanel.Name = "FooterRulePanel"
        Me.FooterRulePanel.Size = New System.Drawing.Size(1200, 5)
        Me.FooterRulePanel.TabIndex = 223
        '
        'ExportBarPanel
        '
        Me.ExportBarPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.ExportBarPanel.Controls.Add(Me.ExportLayout)
        Me.ExportBarPanel.Location = New System.Drawing.Point(912, 625)
        Me.ExportBarPanel.Name = "ExportBarPanel"
        Me.ExportBarPanel.Size = New System.Drawing.Size(268, 31)
        Me.ExportBarPanel.TabIndex = 252
        '
        'ExportLayout
        '
        Me.ExportLayout.ColumnCount = 4
        Me.ExportLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.ExportLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.ExportLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.ExportLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.ExportLayout.Controls.Add(Me.PrintPanel, 3, 0)
        Me.ExportLayout.Controls.Add(Me.EmailPanel, 2, 0)
        Me.ExportLayout.Controls.Add(Me.PdfPanel, 1, 0)
        Me.ExportLayout.Controls.Add(Me.ExcelPanel, 0, 0)
        Me.ExportLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ExportLayout.Location = New System.Drawing.Point(0, 0)
        Me.ExportLayout.Name = "ExportLayout"
        Me.ExportLayout.RowCount = 1
        Me.ExportLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.ExportLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 31.0!))
        Me.ExportLayout.Size = New System.Drawing.Size(268, 31)
        Me.ExportLayout.TabIndex = 0
        '
        'PrintPanel
        '
        Me.PrintPanel.Controls.Add(Me.PrintButton)
        Me.PrintPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PrintPanel.Location = New System.Drawing.Point(204, 3)
        Me.PrintPanel.Name = "PrintPanel"
        Me.PrintPanel.Size = New System.Drawing.Size(61, 25)
        Me.PrintPanel.TabIndex = 3
        '
        'PrintButton
        '
        Me.PrintButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PrintButton.Image = ImageResources.IconPrintWhite241
        Me.PrintButton.Location = New System.Drawing.Point(19, 1)
        Me.PrintButton.Name = "PrintButton"
        Me.PrintButton.Size = New System.Drawing.Size(24, 24)
        Me.PrintButton.TabIndex = 194
        Me.PrintButton.TabStop = False
        '
        'EmailPanel
        '
        Me.EmailPanel.Controls.Add(Me.EmailButton)
        Me.EmailPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.EmailPanel.Location = New System.Drawing.Point(137, 3)
        Me.EmailPanel.Name = "EmailPanel"
        Me.EmailPanel.Size = New System.Drawing.Size(61, 25)
        Me.EmailPanel.TabIndex = 2
        '
        'EmailButton
        '
        Me.EmailButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.EmailButton.Image = ImageResources.IconEmail24
        Me.EmailButton.Location = New System.Drawing.Point(20, 1)
        Me.EmailButton.Name = "EmailButton"
        Me.EmailButton.Size = New System.Drawing.Size(24, 24)
        Me.EmailButton.TabIndex = 197
        Me.EmailButton.TabStop = False
        '
        'PdfPanel
        '
        Me.PdfPanel.Controls.Add(Me.PdfButton)
        Me.PdfPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PdfPanel.Location = New System.Drawing.Point(70, 3)
        Me.PdfPanel.Name = "PdfPanel"
        Me.PdfPanel.Size = New System.Drawing.Size(61, 25)
        Me.PdfPanel.TabIndex = 1
        '
        'PdfButton
        '
        Me.PdfButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PdfButton.Image = ImageResources.IconPdfWhite24
        Me.PdfButton.Location = New System.Drawing.Point(17, 1)
        Me.PdfButton.Name = "PdfButton"
        Me.PdfButton.Size = New System.Drawing.Size(24, 24)
        Me.PdfButton.TabIndex = 196
        Me.PdfButton.TabStop = False
        '
        'ExcelPanel
        '
        Me.ExcelPanel.Controls.Add(Me.ExcelButton)
        Me.ExcelPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ExcelPanel.Location = New System.Drawing.Point(3, 3)
        Me.ExcelPanel.Name = "ExcelPanel"
        Me.ExcelPanel.Size = New System.Drawing.Size(61, 25)
        Me.ExcelPanel.TabIndex = 0
        '
        'ExcelButton
        '
        Me.ExcelButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ExcelButton.Image = ImageResources.IconWhiteExcel24
        Me.ExcelButton.Location = New System.Drawing.Point(15, 1)
        Me.ExcelButton.Name = "ExcelButton"
        Me.ExcelButton.Size = New System.Drawing.Size(24, 24)
        Me.ExcelButton.TabIndex = 195
        Me.ExcelButton.TabStop = False
        '
        'StockNoteLabel
        '
        Me.StockNoteLabel.AutoSize = True
        Me.StockNoteLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.StockNoteLabel.ForeColor = System.Drawing.Color.Gray
        Me.StockNoteLabel.Location = New System.Drawing.Point(9, 632)
        Me.StockNoteLabel.Name = "StockNoteLabel"
        Me.StockNoteLabel.Size = New System.Drawing.Size(438, 19)
        Me.StockNoteLabel.TabIndex = 253
        Me.StockNoteLabel.Text = "Stock summary is a statement of stocks-in-hand in a particular period."
        '
        'LowStockNoteLabel
        '
        Me.LowStockNoteLabel.AutoSize = True
        Me.LowStockNoteLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.LowStockNoteLabel.ForeColor = System.Drawing.Color.Red
        Me.LowStockNoteLabel.Location = New System.Drawing.Point(441, 632)
        Me.LowStockNoteLabel.Name = "LowStockNoteLabel"
        Me.LowStockNoteLabel.Size = New System.Drawing.Size(374, 19)
        Me.LowStockNoteLabel.TabIndex = 254
        Me.LowStockNoteLabel.Text = "Rows having red color in background shows low level items."
        '
        'ItemsList
        '
        Me.ItemsList.CausesValidation = False
        Me.ItemsList.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ItemsList.ItemHeight = 15
        Me.ItemsList.Location = New System.Drawing.Point(480, 63)
        Me.ItemsList.Name = "ItemsList"
        Me.ItemsList.Size = New System.Drawing.Size(220, 289)
        Me.ItemsList.TabIndex = 257
        Me.ItemsList.TabStop = False
        Me.ItemsList.UseTabStops = False
        Me.ItemsList.Visible = False
        '
        'ShowItemsImage
        '
        Me.ShowItemsImage.BackColor = System.Drawing.Color.White
        Me.ShowItemsImage.BackgroundImage = ImageResources.IconSuggestDrop
        Me.ShowItemsImage.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ShowItemsImage.Location = New System.Drawing.Point(657, 14)
        Me.ShowItemsImage.Name = "ShowItemsImage"
        Me.ShowItemsImage.Size = New System.Drawing.Size(21, 21)
        Me.ShowItemsImage.TabIndex = 256
        Me.ShowItemsImage.TabStop = False
        Me.ShowItemsImage.Visible = False
        '
        'ItemsTextBox
        '
        Me.ItemsTextBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ItemsTextBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.ItemsTextBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ItemsTextBox.Location = New System.Drawing.Point(480, 41)
        Me.ItemsTextBox.MaxLength = 100
        Me.ItemsTextBox.Name = "ItemsTextBox"
        Me.ItemsTextBox.Size = New System.Drawing.Size(220, 23)
        Me.ItemsTextBox.TabIndex = 2
        '
        'LoadWorker
        '
        Me.LoadWorker.WorkerSupportsCancellation = True
        '
        'StockSummaryForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1180, 661)
        Me.Controls.Add(Me.ItemsList)
        Me.Controls.Add(Me.ShowItemsImage)
        Me.Controls.Add(Me.ItemsTextBox)
        Me.Controls.Add(Me.LowStockNoteLabel)
        Me.Controls.Add(Me.StockNoteLabel)
        Me.Controls.Add(Me.ExportBarPanel)
        Me.Controls.Add(Me.FooterRulePanel)
        Me.Controls.Add(Me.SummaryGroupBox)
        Me.Controls.Add(Me.ResetButton)
        Me.Controls.Add(Me.SearchButton)
        Me.Controls.Add(Me.UpToPicker)
        Me.Controls.Add(Me.UpToLabel)
        Me.Controls.Add(Me.FromPicker)
        Me.Controls.Add(Me.FromLabel)
        Me.Controls.Add(Me.BrandComboBox)
        Me.Controls.Add(Me.BrandLabel)
        Me.Controls.Add(Me.GroupComboBox)
        Me.Controls.Add(Me.GroupLabel)
        Me.Controls.Add(Me.ItemNameLabel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "StockSummaryForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Stock Summary - Report"
        Me.SummaryGroupBox.ResumeLayout(False)
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StockGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ExportBarPanel.ResumeLayout(False)
        Me.ExportLayout.ResumeLayout(False)
        Me.PrintPanel.ResumeLayout(False)
        CType(Me.PrintButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.EmailPanel.ResumeLayout(False)
        CType(Me.EmailButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PdfPanel.ResumeLayout(False)
        CType(Me.PdfButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ExcelPanel.ResumeLayout(False)
        CType(Me.ExcelButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ShowItemsImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BrandComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents BrandLabel As System.Windows.Forms.Label
    Friend WithEvents GroupComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents GroupLabel As System.Windows.Forms.Label
    Friend WithEvents ItemNameLabel As System.Windows.Forms.Label
    Friend WithEvents ResetButton As System.Windows.Forms.Button
    Friend WithEvents SearchButton As System.Windows.Forms.Button
    Friend WithEvents UpToPicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents UpToLabel As System.Windows.Forms.Label
    Friend WithEvents FromPicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents FromLabel As System.Windows.Forms.Label
    Friend WithEvents SummaryGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents StockGrid As System.Windows.Forms.DataGridView
    Friend WithEvents FooterRulePanel As System.Windows.Forms.Panel
    Friend WithEvents ExportBarPanel As System.Windows.Forms.Panel
    Friend WithEvents ExportLayout As System.Windows.Forms.TableLayoutPanel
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
    Friend WithEvents StockNoteLabel As System.Windows.Forms.Label
    Friend WithEvents LowStockNoteLabel As System.Windows.Forms.Label
    Friend WithEvents ItemsList As System.Windows.Forms.ListBox
    Friend WithEvents ShowItemsImage As System.Windows.Forms.PictureBox
    Friend WithEvents ItemsTextBox As System.Windows.Forms.TextBox
    Friend WithEvents LoadWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents SerialNoColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ProductNameColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OpeningColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents InwardColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OutwardColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ClosingColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MovementColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents HelpToolTip As System.Windows.Forms.ToolTip
End Class
