<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ItemwiseBatchReportForm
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
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ItemwiseBatchReportForm))
        Me.ExcelExportButton = New System.Windows.Forms.PictureBox()
        Me.PdfExportButton = New System.Windows.Forms.PictureBox()
        Me.EmailButton = New System.Windows.Forms.PictureBox()
        Me.PrintButton = New System.Windows.Forms.PictureBox()
        Me.PrintPanel = New System.Windows.Forms.Panel()
        Me.EmailPanel = New System.Windows.Forms.Panel()
        Me.PdfPanel = New System.Windows.Forms.Panel()
        Me.ExcelPanel = New System.Windows.Forms.Panel()
        Me.ButtonLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.BottomBar = New System.Windows.Forms.Panel()
        Me.LoadWorker = New System.ComponentModel.BackgroundWorker()
        Me.BatchGrid = New System.Windows.Forms.DataGridView()
        Me.ActionPanel = New System.Windows.Forms.Panel()
        Me.TopBar = New System.Windows.Forms.Panel()
        Me.BatchGroupBox = New System.Windows.Forms.GroupBox()
        Me.LoadingImage = New System.Windows.Forms.PictureBox()
        Me.NoRecordsImage = New System.Windows.Forms.PictureBox()
        Me.BrandComboBox = New System.Windows.Forms.ComboBox()
        Me.BrandLabel = New System.Windows.Forms.Label()
        Me.GroupComboBox = New System.Windows.Forms.ComboBox()
        Me.GroupLabel = New System.Windows.Forms.Label()
        Me.KeywordTextBox = New System.Windows.Forms.TextBox()
        Me.KeywordLabel = New System.Windows.Forms.Label()
        Me.SearchButton = New System.Windows.Forms.Button()
        Me.ResetButton = New System.Windows.Forms.Button()
        Me.HintToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.SerialColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ParticularsColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ExpiryColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StockColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TimeLeftColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.ExcelExportButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PdfExportButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmailButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PrintButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PrintPanel.SuspendLayout()
        Me.EmailPanel.SuspendLayout()
        Me.PdfPanel.SuspendLayout()
        Me.ExcelPanel.SuspendLayout()
        Me.ButtonLayout.SuspendLayout()
        CType(Me.BatchGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ActionPanel.SuspendLayout()
        Me.BatchGroupBox.SuspendLayout()
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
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
        'PdfExportButton
        '
        Me.PdfExportButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PdfExportButton.Image = ImageResources.IconPdfWhite24
        Me.PdfExportButton.Location = New System.Drawing.Point(17, 1)
        Me.PdfExportButton.Name = "btnexportpdf"
        Me.PdfExportButton.Size = New System.Drawing.Size(24, 24)
        Me.PdfExportButton.TabIndex = 196
        Me.PdfExportButton.TabStop = False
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
        'PrintPanel
        '
        Me.PrintPanel.Controls.Add(Me.PrintButton)
        Me.PrintPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PrintPanel.Location = New System.Drawing.Point(204, 3)
        Me.PrintPanel.Name = "Panel9"
        Me.PrintPanel.Size = New System.Drawing.Size(61, 25)
        Me.PrintPanel.TabIndex = 3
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
        'PdfPanel
        '
        Me.PdfPanel.Controls.Add(Me.PdfExportButton)
        Me.PdfPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PdfPanel.Location = New System.Drawing.Point(70, 3)
        Me.PdfPanel.Name = "Panel7"
        Me.PdfPanel.Size = New System.Drawing.Size(61, 25)
        Me.PdfPanel.TabIndex = 1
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
        'ButtonLayout
        '
        Me.ButtonLayout.ColumnCount = 4
        Me.ButtonLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.ButtonLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.ButtonLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.ButtonLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.ButtonLayout.Controls.Add(Me.PrintPanel, 3, 0)
        Me.ButtonLayout.Controls.Add(Me.EmailPanel, 2, 0)
        Me.ButtonLayout.Controls.Add(Me.PdfPanel, 1, 0)
        Me.ButtonLayout.Controls.Add(Me.ExcelPanel, 0, 0)
        Me.ButtonLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonLayout.Location = New System.Drawing.Point(0, 0)
        Me.ButtonLayout.Name = "TableLayoutPanel1"
        Me.ButtonLayout.RowCount = 1
        Me.ButtonLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.ButtonLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 31.0!))
        Me.ButtonLayout.Size = New System.Drawing.Size(268, 31)
        Me.ButtonLayout.TabIndex = 0
        '
        'BottomBar
        '
        Me.BottomBar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BottomBar.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.BottomBar.Location = New System.Drawing.Point(-10, 656)
        Me.BottomBar.Name = "Panel4"
        Me.BottomBar.Size = New System.Drawing.Size(1008, 5)
        Me.BottomBar.TabIndex = 277
        '
        'LoadWorker
        '
        Me.LoadWorker.WorkerSupportsCancellation = True
        '
        'BatchGrid
        '
        Me.BatchGrid.AllowUserToAddRows = False
        Me.BatchGrid.AllowUserToDeleteRows = False
        Me.BatchGrid.AllowUserToResizeColumns = False
        Me.BatchGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Window
        Me.BatchGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle7
        Me.BatchGrid.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.BatchGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.BatchGrid.CausesValidation = False
        Me.BatchGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle8.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle8.Padding = New System.Windows.Forms.Padding(0, 5, 5, 5)
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.BatchGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.BatchGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.BatchGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SerialColumn, Me.ParticularsColumn, Me.ExpiryColumn, Me.StockColumn, Me.TimeLeftColumn})
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.BatchGrid.DefaultCellStyle = DataGridViewCellStyle9
        Me.BatchGrid.EnableHeadersVisualStyles = False
        Me.BatchGrid.Location = New System.Drawing.Point(6, 21)
        Me.BatchGrid.Name = "DataGridView1"
        Me.BatchGrid.ReadOnly = True
        Me.BatchGrid.RowHeadersVisible = False
        Me.BatchGrid.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.BatchGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.BatchGrid.ShowCellErrors = False
        Me.BatchGrid.ShowCellToolTips = False
        Me.BatchGrid.ShowEditingIcon = False
        Me.BatchGrid.ShowRowErrors = False
        Me.BatchGrid.Size = New System.Drawing.Size(959, 506)
        Me.BatchGrid.TabIndex = 151
        Me.BatchGrid.TabStop = False
        '
        'ActionPanel
        '
        Me.ActionPanel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ActionPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.ActionPanel.Controls.Add(Me.ButtonLayout)
        Me.ActionPanel.Location = New System.Drawing.Point(724, 625)
        Me.ActionPanel.Name = "Panel5"
        Me.ActionPanel.Size = New System.Drawing.Size(268, 31)
        Me.ActionPanel.TabIndex = 278
        '
        'TopBar
        '
        Me.TopBar.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.TopBar.Location = New System.Drawing.Point(-8, 0)
        Me.TopBar.Name = "Panel2"
        Me.TopBar.Size = New System.Drawing.Size(1032, 5)
        Me.TopBar.TabIndex = 276
        '
        'BatchGroupBox
        '
        Me.BatchGroupBox.Controls.Add(Me.LoadingImage)
        Me.BatchGroupBox.Controls.Add(Me.NoRecordsImage)
        Me.BatchGroupBox.Controls.Add(Me.BatchGrid)
        Me.BatchGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.BatchGroupBox.Location = New System.Drawing.Point(12, 86)
        Me.BatchGroupBox.Name = "GroupBox4"
        Me.BatchGroupBox.Size = New System.Drawing.Size(970, 533)
        Me.BatchGroupBox.TabIndex = 275
        Me.BatchGroupBox.TabStop = False
        Me.BatchGroupBox.Text = "Itemwise available batch numbers"
        '
        'LoadingImage
        '
        Me.LoadingImage.Image = ImageResources.IconLoading
        Me.LoadingImage.Location = New System.Drawing.Point(460, 241)
        Me.LoadingImage.Name = "ImageLoading"
        Me.LoadingImage.Size = New System.Drawing.Size(50, 50)
        Me.LoadingImage.TabIndex = 169
        Me.LoadingImage.TabStop = False
        Me.LoadingImage.Visible = False
        '
        'NoRecordsImage
        '
        Me.NoRecordsImage.Image = ImageResources.IconNoResult
        Me.NoRecordsImage.Location = New System.Drawing.Point(397, 211)
        Me.NoRecordsImage.Name = "ImageNoRecords"
        Me.NoRecordsImage.Size = New System.Drawing.Size(176, 110)
        Me.NoRecordsImage.TabIndex = 168
        Me.NoRecordsImage.TabStop = False
        '
        'BrandComboBox
        '
        Me.BrandComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.BrandComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.BrandComboBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.BrandComboBox.FormattingEnabled = True
        Me.BrandComboBox.Location = New System.Drawing.Point(257, 35)
        Me.BrandComboBox.MaxLength = 50
        Me.BrandComboBox.Name = "cmbbrand"
        Me.BrandComboBox.Size = New System.Drawing.Size(210, 23)
        Me.BrandComboBox.TabIndex = 1
        '
        'BrandLabel
        '
        Me.BrandLabel.AutoSize = True
        Me.BrandLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.BrandLabel.Location = New System.Drawing.Point(254, 17)
        Me.BrandLabel.Name = "Label4"
        Me.BrandLabel.Size = New System.Drawing.Size(38, 15)
        Me.BrandLabel.TabIndex = 282
        Me.BrandLabel.Text = "Brand"
        '
        'GroupComboBox
        '
        Me.GroupComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.GroupComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.GroupComboBox.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupComboBox.FormattingEnabled = True
        Me.GroupComboBox.Location = New System.Drawing.Point(31, 35)
        Me.GroupComboBox.MaxLength = 50
        Me.GroupComboBox.Name = "cmbgroup"
        Me.GroupComboBox.Size = New System.Drawing.Size(210, 23)
        Me.GroupComboBox.TabIndex = 0
        '
        'GroupLabel
        '
        Me.GroupLabel.AutoSize = True
        Me.GroupLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupLabel.Location = New System.Drawing.Point(28, 17)
        Me.GroupLabel.Name = "Label3"
        Me.GroupLabel.Size = New System.Drawing.Size(40, 15)
        Me.GroupLabel.TabIndex = 281
        Me.GroupLabel.Text = "Group"
        '
        'KeywordTextBox
        '
        Me.KeywordTextBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.KeywordTextBox.Location = New System.Drawing.Point(483, 35)
        Me.KeywordTextBox.MaxLength = 50
        Me.KeywordTextBox.Name = "txtkeyword"
        Me.KeywordTextBox.Size = New System.Drawing.Size(210, 23)
        Me.KeywordTextBox.TabIndex = 2
        Me.HintToolTip.SetToolTip(Me.KeywordTextBox, "Enter full or partial item name")
        '
        'KeywordLabel
        '
        Me.KeywordLabel.AutoSize = True
        Me.KeywordLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.KeywordLabel.Location = New System.Drawing.Point(480, 17)
        Me.KeywordLabel.Name = "Label1"
        Me.KeywordLabel.Size = New System.Drawing.Size(90, 15)
        Me.KeywordLabel.TabIndex = 284
        Me.KeywordLabel.Text = "Search keyword"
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
        Me.SearchButton.Location = New System.Drawing.Point(723, 27)
        Me.SearchButton.Name = "btnsearch"
        Me.SearchButton.Size = New System.Drawing.Size(80, 35)
        Me.SearchButton.TabIndex = 285
        Me.SearchButton.Text = "Search"
        Me.SearchButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SearchButton.UseVisualStyleBackColor = False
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
        Me.ResetButton.Location = New System.Drawing.Point(809, 27)
        Me.ResetButton.Name = "btnreset"
        Me.ResetButton.Size = New System.Drawing.Size(80, 35)
        Me.ResetButton.TabIndex = 286
        Me.ResetButton.Text = "Reset"
        Me.ResetButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ResetButton.UseVisualStyleBackColor = False
        '
        'SerialColumn
        '
        Me.SerialColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SerialColumn.DataPropertyName = "SNo"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.SerialColumn.DefaultCellStyle = DataGridViewCellStyle10
        Me.SerialColumn.HeaderText = "S.No."
        Me.SerialColumn.Name = "SNo"
        Me.SerialColumn.ReadOnly = True
        Me.SerialColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.SerialColumn.Width = 65
        '
        'ParticularsColumn
        '
        Me.ParticularsColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ParticularsColumn.DataPropertyName = "Particulars"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.ParticularsColumn.DefaultCellStyle = DataGridViewCellStyle11
        Me.ParticularsColumn.HeaderText = "Particulars"
        Me.ParticularsColumn.Name = "ProductName"
        Me.ParticularsColumn.ReadOnly = True
        Me.ParticularsColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ParticularsColumn.Width = 445
        '
        'ExpiryColumn
        '
        Me.ExpiryColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ExpiryColumn.DataPropertyName = "ExpiryDate"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ExpiryColumn.DefaultCellStyle = DataGridViewCellStyle12
        Me.ExpiryColumn.HeaderText = "Expiry Date"
        Me.ExpiryColumn.Name = "ExpiryDate"
        Me.ExpiryColumn.ReadOnly = True
        Me.ExpiryColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ExpiryColumn.Width = 150
        '
        'StockColumn
        '
        Me.StockColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.StockColumn.DataPropertyName = "Stock"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle13.Padding = New System.Windows.Forms.Padding(0, 0, 10, 0)
        Me.StockColumn.DefaultCellStyle = DataGridViewCellStyle13
        Me.StockColumn.HeaderText = "Available Stock"
        Me.StockColumn.Name = "ProductCode"
        Me.StockColumn.ReadOnly = True
        Me.StockColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.StockColumn.Width = 150
        '
        'TimeLeftColumn
        '
        Me.TimeLeftColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.TimeLeftColumn.DataPropertyName = "TimeLeft"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle14.Padding = New System.Windows.Forms.Padding(0, 0, 15, 0)
        Me.TimeLeftColumn.DefaultCellStyle = DataGridViewCellStyle14
        Me.TimeLeftColumn.HeaderText = "Time Left (days)"
        Me.TimeLeftColumn.Name = "BatchNo"
        Me.TimeLeftColumn.ReadOnly = True
        Me.TimeLeftColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.TimeLeftColumn.Width = 148
        '
        'ItemwiseBatchReportForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(992, 661)
        Me.Controls.Add(Me.SearchButton)
        Me.Controls.Add(Me.ResetButton)
        Me.Controls.Add(Me.KeywordTextBox)
        Me.Controls.Add(Me.KeywordLabel)
        Me.Controls.Add(Me.BrandComboBox)
        Me.Controls.Add(Me.BrandLabel)
        Me.Controls.Add(Me.GroupComboBox)
        Me.Controls.Add(Me.GroupLabel)
        Me.Controls.Add(Me.BottomBar)
        Me.Controls.Add(Me.ActionPanel)
        Me.Controls.Add(Me.TopBar)
        Me.Controls.Add(Me.BatchGroupBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmreportavailablebatchno"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Itemwise Available Batches - Report"
        CType(Me.ExcelExportButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PdfExportButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmailButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PrintButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PrintPanel.ResumeLayout(False)
        Me.EmailPanel.ResumeLayout(False)
        Me.PdfPanel.ResumeLayout(False)
        Me.ExcelPanel.ResumeLayout(False)
        Me.ButtonLayout.ResumeLayout(False)
        CType(Me.BatchGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ActionPanel.ResumeLayout(False)
        Me.BatchGroupBox.ResumeLayout(False)
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ExcelExportButton As PictureBox
    Friend WithEvents PdfExportButton As PictureBox
    Friend WithEvents EmailButton As PictureBox
    Friend WithEvents PrintButton As PictureBox
    Friend WithEvents PrintPanel As Panel
    Friend WithEvents EmailPanel As Panel
    Friend WithEvents PdfPanel As Panel
    Friend WithEvents ExcelPanel As Panel
    Friend WithEvents ButtonLayout As TableLayoutPanel
    Friend WithEvents BottomBar As Panel
    Friend WithEvents LoadWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents BatchGrid As DataGridView
    Friend WithEvents ActionPanel As Panel
    Friend WithEvents TopBar As Panel
    Friend WithEvents BatchGroupBox As GroupBox
    Friend WithEvents BrandComboBox As ComboBox
    Friend WithEvents BrandLabel As Label
    Friend WithEvents GroupComboBox As ComboBox
    Friend WithEvents GroupLabel As Label
    Friend WithEvents KeywordTextBox As TextBox
    Friend WithEvents KeywordLabel As Label
    Friend WithEvents SearchButton As Button
    Friend WithEvents ResetButton As Button
    Friend WithEvents LoadingImage As PictureBox
    Friend WithEvents NoRecordsImage As PictureBox
    Friend WithEvents HintToolTip As ToolTip
    Friend WithEvents SerialColumn As DataGridViewTextBoxColumn
    Friend WithEvents ParticularsColumn As DataGridViewTextBoxColumn
    Friend WithEvents ExpiryColumn As DataGridViewTextBoxColumn
    Friend WithEvents StockColumn As DataGridViewTextBoxColumn
    Friend WithEvents TimeLeftColumn As DataGridViewTextBoxColumn
End Class
