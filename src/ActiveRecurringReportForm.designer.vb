<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ActiveRecurringReportForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ActiveRecurringReportForm))
        Me.PdfExportPanel = New System.Windows.Forms.Panel()
        Me.ExportPdfButton = New System.Windows.Forms.PictureBox()
        Me.EmailPanel = New System.Windows.Forms.Panel()
        Me.EmailButton = New System.Windows.Forms.PictureBox()
        Me.PrintPanel = New System.Windows.Forms.Panel()
        Me.PrintButton = New System.Windows.Forms.PictureBox()
        Me.ToolbarLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.ExcelExportPanel = New System.Windows.Forms.Panel()
        Me.ExcelExportButton = New System.Windows.Forms.PictureBox()
        Me.ToolbarPanel = New System.Windows.Forms.Panel()
        Me.BottomStripPanel = New System.Windows.Forms.Panel()
        Me.LoadGridWorker = New System.ComponentModel.BackgroundWorker()
        Me.RecurringGrid = New System.Windows.Forms.DataGridView()
        Me.SnoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.QuotationNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CustomerColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ContactNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FrequencyColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RepeatCycleColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NextInvoiceColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ExpiryDateColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AmountColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TopStripPanel = New System.Windows.Forms.Panel()
        Me.RecurringGroupBox = New System.Windows.Forms.GroupBox()
        Me.LoadingImage = New System.Windows.Forms.PictureBox()
        Me.NoRecordsImage = New System.Windows.Forms.PictureBox()
        Me.HelpTips = New System.Windows.Forms.ToolTip(Me.components)
        Me.PdfExportPanel.SuspendLayout()
        CType(Me.ExportPdfButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.EmailPanel.SuspendLayout()
        CType(Me.EmailButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PrintPanel.SuspendLayout()
        CType(Me.PrintButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolbarLayout.SuspendLayout()
        Me.ExcelExportPanel.SuspendLayout()
        CType(Me.ExcelExportButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolbarPanel.SuspendLayout()
        CType(Me.RecurringGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RecurringGroupBox.SuspendLayout()
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PdfExportPanel
        '
        Me.PdfExportPanel.Controls.Add(Me.ExportPdfButton)
        Me.PdfExportPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PdfExportPanel.Location = New System.Drawing.Point(70, 3)
        Me.PdfExportPanel.Name = "Panel7"
        Me.PdfExportPanel.Size = New System.Drawing.Size(61, 25)
        Me.PdfExportPanel.TabIndex = 1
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
        'ToolbarLayout
        '
        Me.ToolbarLayout.ColumnCount = 4
        Me.ToolbarLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.ToolbarLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.ToolbarLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.ToolbarLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.ToolbarLayout.Controls.Add(Me.PrintPanel, 3, 0)
        Me.ToolbarLayout.Controls.Add(Me.EmailPanel, 2, 0)
        Me.ToolbarLayout.Controls.Add(Me.PdfExportPanel, 1, 0)
        Me.ToolbarLayout.Controls.Add(Me.ExcelExportPanel, 0, 0)
        Me.ToolbarLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolbarLayout.Location = New System.Drawing.Point(0, 0)
        Me.ToolbarLayout.Name = "TableLayoutPanel1"
        Me.ToolbarLayout.RowCount = 1
        Me.ToolbarLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.ToolbarLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 31.0!))
        Me.ToolbarLayout.Size = New System.Drawing.Size(268, 31)
        Me.ToolbarLayout.TabIndex = 0
        '
        'ExcelExportPanel
        '
        Me.ExcelExportPanel.Controls.Add(Me.ExcelExportButton)
        Me.ExcelExportPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ExcelExportPanel.Location = New System.Drawing.Point(3, 3)
        Me.ExcelExportPanel.Name = "Panel6"
        Me.ExcelExportPanel.Size = New System.Drawing.Size(61, 25)
        Me.ExcelExportPanel.TabIndex = 0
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
        'ToolbarPanel
        '
        Me.ToolbarPanel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ToolbarPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.ToolbarPanel.Controls.Add(Me.ToolbarLayout)
        Me.ToolbarPanel.Location = New System.Drawing.Point(917, 625)
        Me.ToolbarPanel.Name = "Panel5"
        Me.ToolbarPanel.Size = New System.Drawing.Size(268, 31)
        Me.ToolbarPanel.TabIndex = 278
        '
        'BottomStripPanel
        '
        Me.BottomStripPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BottomStripPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.BottomStripPanel.Location = New System.Drawing.Point(-9, 656)
        Me.BottomStripPanel.Name = "Panel4"
        Me.BottomStripPanel.Size = New System.Drawing.Size(1200, 5)
        Me.BottomStripPanel.TabIndex = 277
        '
        'LoadGridWorker
        '
        Me.LoadGridWorker.WorkerSupportsCancellation = True
        '
        'RecurringGrid
        '
        Me.RecurringGrid.AllowUserToAddRows = False
        Me.RecurringGrid.AllowUserToDeleteRows = False
        Me.RecurringGrid.AllowUserToResizeColumns = False
        Me.RecurringGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.RecurringGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.RecurringGrid.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.RecurringGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RecurringGrid.CausesValidation = False
        Me.RecurringGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Padding = New System.Windows.Forms.Padding(0, 5, 5, 5)
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.RecurringGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.RecurringGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.RecurringGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SnoColumn, Me.QuotationNoColumn, Me.CustomerColumn, Me.ContactNoColumn, Me.FrequencyColumn, Me.RepeatCycleColumn, Me.NextInvoiceColumn, Me.ExpiryDateColumn, Me.AmountColumn})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.RecurringGrid.DefaultCellStyle = DataGridViewCellStyle3
        Me.RecurringGrid.EnableHeadersVisualStyles = False
        Me.RecurringGrid.Location = New System.Drawing.Point(6, 19)
        Me.RecurringGrid.Name = "DataGridView1"
        Me.RecurringGrid.ReadOnly = True
        Me.RecurringGrid.RowHeadersVisible = False
        Me.RecurringGrid.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.RecurringGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.RecurringGrid.ShowCellErrors = False
        Me.RecurringGrid.ShowCellToolTips = False
        Me.RecurringGrid.ShowEditingIcon = False
        Me.RecurringGrid.ShowRowErrors = False
        Me.RecurringGrid.Size = New System.Drawing.Size(1148, 582)
        Me.RecurringGrid.TabIndex = 151
        Me.RecurringGrid.TabStop = False
        '
        'SnoColumn
        '
        Me.SnoColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SnoColumn.DataPropertyName = "SNo"
        Me.SnoColumn.HeaderText = "S.No."
        Me.SnoColumn.Name = "SNo"
        Me.SnoColumn.ReadOnly = True
        Me.SnoColumn.Width = 65
        '
        'QuotationNoColumn
        '
        Me.QuotationNoColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.QuotationNoColumn.DataPropertyName = "QuotationNo"
        Me.QuotationNoColumn.HeaderText = "Quotation No."
        Me.QuotationNoColumn.Name = "QNo"
        Me.QuotationNoColumn.ReadOnly = True
        Me.QuotationNoColumn.Width = 112
        '
        'CustomerColumn
        '
        Me.CustomerColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.CustomerColumn.DataPropertyName = "Customer"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.CustomerColumn.DefaultCellStyle = DataGridViewCellStyle4
        Me.CustomerColumn.HeaderText = "Customer"
        Me.CustomerColumn.Name = "Customer"
        Me.CustomerColumn.ReadOnly = True
        Me.CustomerColumn.Width = 220
        '
        'ContactNoColumn
        '
        Me.ContactNoColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ContactNoColumn.DataPropertyName = "ContactNo"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ContactNoColumn.DefaultCellStyle = DataGridViewCellStyle5
        Me.ContactNoColumn.HeaderText = "Contact No."
        Me.ContactNoColumn.Name = "ContactNo"
        Me.ContactNoColumn.ReadOnly = True
        Me.ContactNoColumn.Width = 125
        '
        'FrequencyColumn
        '
        Me.FrequencyColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.FrequencyColumn.DataPropertyName = "Frequency"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.FrequencyColumn.DefaultCellStyle = DataGridViewCellStyle6
        Me.FrequencyColumn.HeaderText = "Frequency"
        Me.FrequencyColumn.Name = "Frequency"
        Me.FrequencyColumn.ReadOnly = True
        Me.FrequencyColumn.Width = 140
        '
        'RepeatCycleColumn
        '
        Me.RepeatCycleColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.RepeatCycleColumn.DataPropertyName = "RepeatCycle"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.RepeatCycleColumn.DefaultCellStyle = DataGridViewCellStyle7
        Me.RepeatCycleColumn.HeaderText = "Repeat Cycle"
        Me.RepeatCycleColumn.Name = "RepeatCycle"
        Me.RepeatCycleColumn.ReadOnly = True
        Me.RepeatCycleColumn.Width = 110
        '
        'NextInvoiceColumn
        '
        Me.NextInvoiceColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.NextInvoiceColumn.DataPropertyName = "NextInvoice"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.NextInvoiceColumn.DefaultCellStyle = DataGridViewCellStyle8
        Me.NextInvoiceColumn.HeaderText = "Next Invoice"
        Me.NextInvoiceColumn.Name = "NextInvoice"
        Me.NextInvoiceColumn.ReadOnly = True
        Me.NextInvoiceColumn.Width = 125
        '
        'ExpiryDateColumn
        '
        Me.ExpiryDateColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ExpiryDateColumn.DataPropertyName = "ExpiryDate"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ExpiryDateColumn.DefaultCellStyle = DataGridViewCellStyle9
        Me.ExpiryDateColumn.HeaderText = "Expiry Date"
        Me.ExpiryDateColumn.Name = "ExpiryDate"
        Me.ExpiryDateColumn.ReadOnly = True
        Me.ExpiryDateColumn.Width = 125
        '
        'AmountColumn
        '
        Me.AmountColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.AmountColumn.DataPropertyName = "Amount"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.Padding = New System.Windows.Forms.Padding(0, 0, 20, 0)
        Me.AmountColumn.DefaultCellStyle = DataGridViewCellStyle10
        Me.AmountColumn.HeaderText = "Amount"
        Me.AmountColumn.Name = "Amount"
        Me.AmountColumn.ReadOnly = True
        Me.AmountColumn.Width = 125
        '
        'TopStripPanel
        '
        Me.TopStripPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.TopStripPanel.Location = New System.Drawing.Point(-7, 0)
        Me.TopStripPanel.Name = "Panel2"
        Me.TopStripPanel.Size = New System.Drawing.Size(1200, 5)
        Me.TopStripPanel.TabIndex = 276
        '
        'RecurringGroupBox
        '
        Me.RecurringGroupBox.Controls.Add(Me.LoadingImage)
        Me.RecurringGroupBox.Controls.Add(Me.NoRecordsImage)
        Me.RecurringGroupBox.Controls.Add(Me.RecurringGrid)
        Me.RecurringGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.RecurringGroupBox.Location = New System.Drawing.Point(12, 11)
        Me.RecurringGroupBox.Name = "GroupBox4"
        Me.RecurringGroupBox.Size = New System.Drawing.Size(1160, 607)
        Me.RecurringGroupBox.TabIndex = 275
        Me.RecurringGroupBox.TabStop = False
        Me.RecurringGroupBox.Text = "Active recurring invoices today"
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
        'ActiveRecurringReportForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1184, 661)
        Me.Controls.Add(Me.ToolbarPanel)
        Me.Controls.Add(Me.BottomStripPanel)
        Me.Controls.Add(Me.TopStripPanel)
        Me.Controls.Add(Me.RecurringGroupBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmreportactiverecurringinv"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Active Recurring Invoices - Report"
        Me.PdfExportPanel.ResumeLayout(False)
        CType(Me.ExportPdfButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.EmailPanel.ResumeLayout(False)
        CType(Me.EmailButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PrintPanel.ResumeLayout(False)
        CType(Me.PrintButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolbarLayout.ResumeLayout(False)
        Me.ExcelExportPanel.ResumeLayout(False)
        CType(Me.ExcelExportButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolbarPanel.ResumeLayout(False)
        CType(Me.RecurringGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RecurringGroupBox.ResumeLayout(False)
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ExcelExportButton As PictureBox
    Friend WithEvents ExportPdfButton As PictureBox
    Friend WithEvents PdfExportPanel As Panel
    Friend WithEvents EmailButton As PictureBox
    Friend WithEvents EmailPanel As Panel
    Friend WithEvents PrintButton As PictureBox
    Friend WithEvents PrintPanel As Panel
    Friend WithEvents ToolbarLayout As TableLayoutPanel
    Friend WithEvents ExcelExportPanel As Panel
    Friend WithEvents ToolbarPanel As Panel
    Friend WithEvents BottomStripPanel As Panel
    Friend WithEvents LoadGridWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents LoadingImage As PictureBox
    Friend WithEvents NoRecordsImage As PictureBox
    Friend WithEvents RecurringGrid As DataGridView
    Friend WithEvents TopStripPanel As Panel
    Friend WithEvents RecurringGroupBox As GroupBox
    Friend WithEvents SnoColumn As DataGridViewTextBoxColumn
    Friend WithEvents QuotationNoColumn As DataGridViewTextBoxColumn
    Friend WithEvents CustomerColumn As DataGridViewTextBoxColumn
    Friend WithEvents ContactNoColumn As DataGridViewTextBoxColumn
    Friend WithEvents FrequencyColumn As DataGridViewTextBoxColumn
    Friend WithEvents RepeatCycleColumn As DataGridViewTextBoxColumn
    Friend WithEvents NextInvoiceColumn As DataGridViewTextBoxColumn
    Friend WithEvents ExpiryDateColumn As DataGridViewTextBoxColumn
    Friend WithEvents AmountColumn As DataGridViewTextBoxColumn
    Friend WithEvents HelpTips As ToolTip
End Class
