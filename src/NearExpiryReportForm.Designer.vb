<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class NearExpiryReportForm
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
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(NearExpiryReportForm))
        Me.ItemsGroupBox = New System.Windows.Forms.GroupBox()
        Me.LoadingImage = New System.Windows.Forms.PictureBox()
        Me.NoRecordsImage = New System.Windows.Forms.PictureBox()
        Me.ItemsGrid = New System.Windows.Forms.DataGridView()
        Me.ProductNameColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LrColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BatchNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ExpiryDateColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AvailableStockColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TimeLeftColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BackgroundLoader = New System.ComponentModel.BackgroundWorker()
        Me.TopBorderPanel = New System.Windows.Forms.Panel()
        Me.BottomBorderPanel = New System.Windows.Forms.Panel()
        Me.ButtonsPanel = New System.Windows.Forms.Panel()
        Me.ButtonTableLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.PrintPanel = New System.Windows.Forms.Panel()
        Me.PrintButton = New System.Windows.Forms.PictureBox()
        Me.EmailPanel = New System.Windows.Forms.Panel()
        Me.EmailButton = New System.Windows.Forms.PictureBox()
        Me.PdfPanel = New System.Windows.Forms.Panel()
        Me.PdfExportButton = New System.Windows.Forms.PictureBox()
        Me.ExcelPanel = New System.Windows.Forms.Panel()
        Me.ExcelExportButton = New System.Windows.Forms.PictureBox()
        Me.ExpiringTillLabel = New System.Windows.Forms.Label()
        Me.FromDatePicker = New System.Windows.Forms.DateTimePicker()
        Me.InNextLabel = New System.Windows.Forms.Label()
        Me.PeriodSelect = New System.Windows.Forms.ComboBox()
        Me.ItemTooltip = New System.Windows.Forms.ToolTip(Me.components)
        Me.ItemsGroupBox.SuspendLayout()
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ItemsGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ButtonsPanel.SuspendLayout()
        Me.ButtonTableLayout.SuspendLayout()
        Me.PrintPanel.SuspendLayout()
        CType(Me.PrintButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.EmailPanel.SuspendLayout()
        CType(Me.EmailButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PdfPanel.SuspendLayout()
        CType(Me.PdfExportButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ExcelPanel.SuspendLayout()
        CType(Me.ExcelExportButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ItemsGroupBox
        '
        Me.ItemsGroupBox.Controls.Add(Me.LoadingImage)
        Me.ItemsGroupBox.Controls.Add(Me.NoRecordsImage)
        Me.ItemsGroupBox.Controls.Add(Me.ItemsGrid)
        Me.ItemsGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ItemsGroupBox.Location = New System.Drawing.Point(12, 12)
        Me.ItemsGroupBox.Name = "GroupBox4"
        Me.ItemsGroupBox.Size = New System.Drawing.Size(1160, 607)
        Me.ItemsGroupBox.TabIndex = 139
        Me.ItemsGroupBox.TabStop = False
        Me.ItemsGroupBox.Text = "Items expiring in next 30 day(s)"
        '
        'LoadingImage
        '
        Me.LoadingImage.Image = ImageResources.IconLoading
        Me.LoadingImage.Location = New System.Drawing.Point(555, 278)
        Me.LoadingImage.Name = "ImageLoading"
        Me.LoadingImage.Size = New System.Drawing.Size(50, 50)
        Me.LoadingImage.TabIndex = 167
        Me.LoadingImage.TabStop = False
        Me.LoadingImage.Visible = False
        '
        'NoRecordsImage
        '
        Me.NoRecordsImage.Image = ImageResources.IconNoResult
        Me.NoRecordsImage.Location = New System.Drawing.Point(492, 248)
        Me.NoRecordsImage.Name = "ImageNoRecords"
        Me.NoRecordsImage.Size = New System.Drawing.Size(176, 110)
        Me.NoRecordsImage.TabIndex = 166
        Me.NoRecordsImage.TabStop = False
        '
        'ItemsGrid
        '
        Me.ItemsGrid.AllowUserToAddRows = False
        Me.ItemsGrid.AllowUserToDeleteRows = False
        Me.ItemsGrid.AllowUserToResizeColumns = False
        Me.ItemsGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.ItemsGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.ItemsGrid.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.ItemsGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ItemsGrid.CausesValidation = False
        Me.ItemsGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle7.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle7.Padding = New System.Windows.Forms.Padding(0, 5, 5, 5)
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ItemsGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.ItemsGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ItemsGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ProductNameColumn, Me.LrColumn, Me.BatchNoColumn, Me.ExpiryDateColumn, Me.AvailableStockColumn, Me.TimeLeftColumn})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ItemsGrid.DefaultCellStyle = DataGridViewCellStyle3
        Me.ItemsGrid.EnableHeadersVisualStyles = False
        Me.ItemsGrid.Location = New System.Drawing.Point(6, 20)
        Me.ItemsGrid.Name = "DataGridView1"
        Me.ItemsGrid.ReadOnly = True
        Me.ItemsGrid.RowHeadersVisible = False
        Me.ItemsGrid.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.ItemsGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.ItemsGrid.ShowCellErrors = False
        Me.ItemsGrid.ShowCellToolTips = False
        Me.ItemsGrid.ShowEditingIcon = False
        Me.ItemsGrid.ShowRowErrors = False
        Me.ItemsGrid.Size = New System.Drawing.Size(1148, 579)
        Me.ItemsGrid.TabIndex = 151
        Me.ItemsGrid.TabStop = False
        '
        'ProductNameColumn
        '
        Me.ProductNameColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ProductNameColumn.DataPropertyName = "ProductName"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.ProductNameColumn.DefaultCellStyle = DataGridViewCellStyle2
        Me.ProductNameColumn.HeaderText = "Item Name"
        Me.ProductNameColumn.Name = "ProductName"
        Me.ProductNameColumn.ReadOnly = True
        Me.ProductNameColumn.Width = 300
        '
        'LrColumn
        '
        Me.LrColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.LrColumn.DataPropertyName = "Location"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.LrColumn.DefaultCellStyle = DataGridViewCellStyle4
        Me.LrColumn.HeaderText = "L/R"
        Me.LrColumn.Name = "LR"
        Me.LrColumn.ReadOnly = True
        '
        'BatchNoColumn
        '
        Me.BatchNoColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.BatchNoColumn.DataPropertyName = "SerialNo"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.BatchNoColumn.DefaultCellStyle = DataGridViewCellStyle5
        Me.BatchNoColumn.HeaderText = "Batch No."
        Me.BatchNoColumn.Name = "BatchNo"
        Me.BatchNoColumn.ReadOnly = True
        Me.BatchNoColumn.Width = 300
        '
        'ExpiryDateColumn
        '
        Me.ExpiryDateColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ExpiryDateColumn.DataPropertyName = "ExpiryDate"
        DataGridViewCellStyle6.Format = "dd-MMM-yyyy"
        Me.ExpiryDateColumn.DefaultCellStyle = DataGridViewCellStyle6
        Me.ExpiryDateColumn.HeaderText = "Expiry Date"
        Me.ExpiryDateColumn.Name = "ExpiryDate"
        Me.ExpiryDateColumn.ReadOnly = True
        Me.ExpiryDateColumn.Width = 150
        '
        'AvailableStockColumn
        '
        Me.AvailableStockColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.AvailableStockColumn.DataPropertyName = "Balance"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.AvailableStockColumn.DefaultCellStyle = DataGridViewCellStyle8
        Me.AvailableStockColumn.HeaderText = "Available Stock"
        Me.AvailableStockColumn.Name = "ProductCode"
        Me.AvailableStockColumn.ReadOnly = True
        Me.AvailableStockColumn.Width = 150
        '
        'TimeLeftColumn
        '
        Me.TimeLeftColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.TimeLeftColumn.DataPropertyName = "TimeLeft"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.Padding = New System.Windows.Forms.Padding(0, 0, 20, 0)
        Me.TimeLeftColumn.DefaultCellStyle = DataGridViewCellStyle9
        Me.TimeLeftColumn.HeaderText = "Time Left (days)"
        Me.TimeLeftColumn.Name = "TimeLeft"
        Me.TimeLeftColumn.ReadOnly = True
        Me.TimeLeftColumn.Width = 147
        '
        'BackgroundLoader
        '
        Me.BackgroundLoader.WorkerSupportsCancellation = True
        '
        'TopBorderPanel
        '
        Me.TopBorderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.TopBorderPanel.Location = New System.Drawing.Point(-8, 0)
        Me.TopBorderPanel.Name = "Panel2"
        Me.TopBorderPanel.Size = New System.Drawing.Size(1200, 5)
        Me.TopBorderPanel.TabIndex = 252
        '
        'BottomBorderPanel
        '
        Me.BottomBorderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.BottomBorderPanel.Location = New System.Drawing.Point(-8, 656)
        Me.BottomBorderPanel.Name = "Panel1"
        Me.BottomBorderPanel.Size = New System.Drawing.Size(1200, 5)
        Me.BottomBorderPanel.TabIndex = 253
        '
        'ButtonsPanel
        '
        Me.ButtonsPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.ButtonsPanel.Controls.Add(Me.ButtonTableLayout)
        Me.ButtonsPanel.Location = New System.Drawing.Point(916, 625)
        Me.ButtonsPanel.Name = "Panel5"
        Me.ButtonsPanel.Size = New System.Drawing.Size(268, 31)
        Me.ButtonsPanel.TabIndex = 275
        '
        'ButtonTableLayout
        '
        Me.ButtonTableLayout.ColumnCount = 4
        Me.ButtonTableLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.ButtonTableLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.ButtonTableLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.ButtonTableLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.ButtonTableLayout.Controls.Add(Me.PrintPanel, 3, 0)
        Me.ButtonTableLayout.Controls.Add(Me.EmailPanel, 2, 0)
        Me.ButtonTableLayout.Controls.Add(Me.PdfPanel, 1, 0)
        Me.ButtonTableLayout.Controls.Add(Me.ExcelPanel, 0, 0)
        Me.ButtonTableLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonTableLayout.Location = New System.Drawing.Point(0, 0)
        Me.ButtonTableLayout.Name = "TableLayoutPanel1"
        Me.ButtonTableLayout.RowCount = 1
        Me.ButtonTableLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.ButtonTableLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 31.0!))
        Me.ButtonTableLayout.Size = New System.Drawing.Size(268, 31)
        Me.ButtonTableLayout.TabIndex = 0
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
        'PdfPanel
        '
        Me.PdfPanel.Controls.Add(Me.PdfExportButton)
        Me.PdfPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PdfPanel.Location = New System.Drawing.Point(70, 3)
        Me.PdfPanel.Name = "Panel7"
        Me.PdfPanel.Size = New System.Drawing.Size(61, 25)
        Me.PdfPanel.TabIndex = 1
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
        'ExpiringTillLabel
        '
        Me.ExpiringTillLabel.AutoSize = True
        Me.ExpiringTillLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ExpiringTillLabel.Location = New System.Drawing.Point(9, 629)
        Me.ExpiringTillLabel.Name = "Label3"
        Me.ExpiringTillLabel.Size = New System.Drawing.Size(98, 15)
        Me.ExpiringTillLabel.TabIndex = 276
        Me.ExpiringTillLabel.Text = "Items expiring till"
        '
        'FromDatePicker
        '
        Me.FromDatePicker.CustomFormat = "dd-MMMM-yyyy"
        Me.FromDatePicker.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FromDatePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.FromDatePicker.Location = New System.Drawing.Point(112, 625)
        Me.FromDatePicker.Name = "dtpfrom"
        Me.FromDatePicker.Size = New System.Drawing.Size(154, 23)
        Me.FromDatePicker.TabIndex = 277
        '
        'InNextLabel
        '
        Me.InNextLabel.AutoSize = True
        Me.InNextLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.InNextLabel.Location = New System.Drawing.Point(273, 629)
        Me.InNextLabel.Name = "Label1"
        Me.InNextLabel.Size = New System.Drawing.Size(57, 15)
        Me.InNextLabel.TabIndex = 278
        Me.InNextLabel.Text = "or in next"
        '
        'PeriodSelect
        '
        Me.PeriodSelect.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PeriodSelect.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.PeriodSelect.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.PeriodSelect.FormattingEnabled = True
        Me.PeriodSelect.Items.AddRange(New Object() {"7 days", "15 days", "30 days", "90 days", "180 days"})
        Me.PeriodSelect.Location = New System.Drawing.Point(335, 625)
        Me.PeriodSelect.Name = "cmbperiodselect"
        Me.PeriodSelect.Size = New System.Drawing.Size(109, 23)
        Me.PeriodSelect.TabIndex = 278
        '
        'NearExpiryReportForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1184, 661)
        Me.Controls.Add(Me.PeriodSelect)
        Me.Controls.Add(Me.InNextLabel)
        Me.Controls.Add(Me.FromDatePicker)
        Me.Controls.Add(Me.ExpiringTillLabel)
        Me.Controls.Add(Me.ButtonsPanel)
        Me.Controls.Add(Me.BottomBorderPanel)
        Me.Controls.Add(Me.TopBorderPanel)
        Me.Controls.Add(Me.ItemsGroupBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmreportnearexpiryitems"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Near Expiry Items - Report"
        Me.ItemsGroupBox.ResumeLayout(False)
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ItemsGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ButtonsPanel.ResumeLayout(False)
        Me.ButtonTableLayout.ResumeLayout(False)
        Me.PrintPanel.ResumeLayout(False)
        CType(Me.PrintButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.EmailPanel.ResumeLayout(False)
        CType(Me.EmailButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PdfPanel.ResumeLayout(False)
        CType(Me.PdfExportButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ExcelPanel.ResumeLayout(False)
        CType(Me.ExcelExportButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ItemsGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents ItemsGrid As System.Windows.Forms.DataGridView
    Friend WithEvents BackgroundLoader As System.ComponentModel.BackgroundWorker
    Friend WithEvents TopBorderPanel As System.Windows.Forms.Panel
    Friend WithEvents BottomBorderPanel As System.Windows.Forms.Panel
    Friend WithEvents ButtonsPanel As System.Windows.Forms.Panel
    Friend WithEvents ButtonTableLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents PrintPanel As System.Windows.Forms.Panel
    Friend WithEvents PrintButton As System.Windows.Forms.PictureBox
    Friend WithEvents EmailPanel As System.Windows.Forms.Panel
    Friend WithEvents EmailButton As System.Windows.Forms.PictureBox
    Friend WithEvents PdfPanel As System.Windows.Forms.Panel
    Friend WithEvents PdfExportButton As System.Windows.Forms.PictureBox
    Friend WithEvents ExcelPanel As System.Windows.Forms.Panel
    Friend WithEvents ExcelExportButton As System.Windows.Forms.PictureBox
    Friend WithEvents LoadingImage As System.Windows.Forms.PictureBox
    Friend WithEvents NoRecordsImage As System.Windows.Forms.PictureBox
    Friend WithEvents ExpiringTillLabel As System.Windows.Forms.Label
    Friend WithEvents FromDatePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents InNextLabel As System.Windows.Forms.Label
    Friend WithEvents PeriodSelect As System.Windows.Forms.ComboBox
    Friend WithEvents ProductNameColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LrColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BatchNoColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ExpiryDateColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AvailableStockColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TimeLeftColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ItemTooltip As System.Windows.Forms.ToolTip
End Class
