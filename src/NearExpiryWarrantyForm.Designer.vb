<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class NearExpiryWarrantyForm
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
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(NearExpiryWarrantyForm))
        Me.PeriodSelect = New System.Windows.Forms.ComboBox()
        Me.FromDate = New System.Windows.Forms.DateTimePicker()
        Me.PeriodLabelControl = New System.Windows.Forms.Label()
        Me.ExcelExportPanelControl = New System.Windows.Forms.Panel()
        Me.ExcelExportButtonControl = New System.Windows.Forms.PictureBox()
        Me.PdfExportPanelControl = New System.Windows.Forms.Panel()
        Me.PdfExportButtonControl = New System.Windows.Forms.PictureBox()
        Me.EmailPanelControl = New System.Windows.Forms.Panel()
        Me.EmailButtonControl = New System.Windows.Forms.PictureBox()
        Me.PrintPanelControl = New System.Windows.Forms.Panel()
        Me.PrintButtonControl = New System.Windows.Forms.PictureBox()
        Me.ButtonLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.OrInNextLabelControl = New System.Windows.Forms.Label()
        Me.ToolbarPanelControl = New System.Windows.Forms.Panel()
        Me.TopBorderPanelControl = New System.Windows.Forms.Panel()
        Me.LoadWorkerControl = New System.ComponentModel.BackgroundWorker()
        Me.ReportGridControl = New System.Windows.Forms.DataGridView()
        Me.InvoiceNoColumnControl = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.InvoiceDateColumnControl = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CustomerColumnControl = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ContactColumnControl = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ProductColumnControl = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.WarrantyColumnControl = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ExpiryDateColumnControl = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TimeLeftColumnControl = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BottomBorderPanelControl = New System.Windows.Forms.Panel()
        Me.GridGroupBoxControl = New System.Windows.Forms.GroupBox()
        Me.LoadingImageControl = New System.Windows.Forms.PictureBox()
        Me.NoRecordsImageControl = New System.Windows.Forms.PictureBox()
        Me.ToolTipProviderControl = New System.Windows.Forms.ToolTip(Me.components)
        Me.ExcelExportPanelControl.SuspendLayout()
        CType(Me.ExcelExportButtonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PdfExportPanelControl.SuspendLayout()
        CType(Me.PdfExportButtonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.EmailPanelControl.SuspendLayout()
        CType(Me.EmailButtonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PrintPanelControl.SuspendLayout()
        CType(Me.PrintButtonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ButtonLayout.SuspendLayout()
        Me.ToolbarPanelControl.SuspendLayout()
        CType(Me.ReportGridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GridGroupBoxControl.SuspendLayout()
        CType(Me.LoadingImageControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NoRecordsImageControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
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
        Me.PeriodSelect.TabIndex = 285
        '
        'FromDate
        '
        Me.FromDate.CustomFormat = "dd-MMMM-yyyy"
        Me.FromDate.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FromDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.FromDate.Location = New System.Drawing.Point(112, 625)
        Me.FromDate.Name = "dtpfrom"
        Me.FromDate.Size = New System.Drawing.Size(154, 23)
        Me.FromDate.TabIndex = 284
        '
        'PeriodLabelControl
        '
        Me.PeriodLabelControl.AutoSize = True
        Me.PeriodLabelControl.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.PeriodLabelControl.Location = New System.Drawing.Point(9, 629)
        Me.PeriodLabelControl.Name = "Label3"
        Me.PeriodLabelControl.Size = New System.Drawing.Size(101, 15)
        Me.PeriodLabelControl.TabIndex = 283
        Me.PeriodLabelControl.Text = "Item's expiring till"
        '
        'ExcelExportPanelControl
        '
        Me.ExcelExportPanelControl.Controls.Add(Me.ExcelExportButtonControl)
        Me.ExcelExportPanelControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ExcelExportPanelControl.Location = New System.Drawing.Point(3, 3)
        Me.ExcelExportPanelControl.Name = "Panel6"
        Me.ExcelExportPanelControl.Size = New System.Drawing.Size(61, 25)
        Me.ExcelExportPanelControl.TabIndex = 0
        '
        'ExcelExportButtonControl
        '
        Me.ExcelExportButtonControl.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ExcelExportButtonControl.Image = CType(ImageResources.IconWhiteExcel24, System.Drawing.Image)
        Me.ExcelExportButtonControl.Location = New System.Drawing.Point(15, 1)
        Me.ExcelExportButtonControl.Name = "btnexcelexport"
        Me.ExcelExportButtonControl.Size = New System.Drawing.Size(24, 24)
        Me.ExcelExportButtonControl.TabIndex = 195
        Me.ExcelExportButtonControl.TabStop = False
        '
        'PdfExportPanelControl
        '
        Me.PdfExportPanelControl.Controls.Add(Me.PdfExportButtonControl)
        Me.PdfExportPanelControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PdfExportPanelControl.Location = New System.Drawing.Point(70, 3)
        Me.PdfExportPanelControl.Name = "Panel7"
        Me.PdfExportPanelControl.Size = New System.Drawing.Size(61, 25)
        Me.PdfExportPanelControl.TabIndex = 1
        '
        'PdfExportButtonControl
        '
        Me.PdfExportButtonControl.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PdfExportButtonControl.Image = CType(ImageResources.IconPdfWhite24, System.Drawing.Image)
        Me.PdfExportButtonControl.Location = New System.Drawing.Point(17, 1)
        Me.PdfExportButtonControl.Name = "btnexportpdf"
        Me.PdfExportButtonControl.Size = New System.Drawing.Size(24, 24)
        Me.PdfExportButtonControl.TabIndex = 196
        Me.PdfExportButtonControl.TabStop = False
        '
        'EmailPanelControl
        '
        Me.EmailPanelControl.Controls.Add(Me.EmailButtonControl)
        Me.EmailPanelControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.EmailPanelControl.Location = New System.Drawing.Point(137, 3)
        Me.EmailPanelControl.Name = "Panel8"
        Me.EmailPanelControl.Size = New System.Drawing.Size(61, 25)
        Me.EmailPanelControl.TabIndex = 2
        '
        'EmailButtonControl
        '
        Me.EmailButtonControl.Cursor = System.Windows.Forms.Cursors.Hand
        Me.EmailButtonControl.Image = CType(ImageResources.IconEmail24, System.Drawing.Image)
        Me.EmailButtonControl.Location = New System.Drawing.Point(20, 1)
        Me.EmailButtonControl.Name = "btnemail"
        Me.EmailButtonControl.Size = New System.Drawing.Size(24, 24)
        Me.EmailButtonControl.TabIndex = 197
        Me.EmailButtonControl.TabStop = False
        '
        'PrintPanelControl
        '
        Me.PrintPanelControl.Controls.Add(Me.PrintButtonControl)
        Me.PrintPanelControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PrintPanelControl.Location = New System.Drawing.Point(204, 3)
        Me.PrintPanelControl.Name = "Panel9"
        Me.PrintPanelControl.Size = New System.Drawing.Size(61, 25)
        Me.PrintPanelControl.TabIndex = 3
        '
        'PrintButtonControl
        '
        Me.PrintButtonControl.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PrintButtonControl.Image = CType(ImageResources.IconPrintWhite241, System.Drawing.Image)
        Me.PrintButtonControl.Location = New System.Drawing.Point(19, 1)
        Me.PrintButtonControl.Name = "btnprint"
        Me.PrintButtonControl.Size = New System.Drawing.Size(24, 24)
        Me.PrintButtonControl.TabIndex = 194
        Me.PrintButtonControl.TabStop = False
        '
        'ButtonLayout
        '
        Me.ButtonLayout.ColumnCount = 4
        Me.ButtonLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.ButtonLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.ButtonLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.ButtonLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.ButtonLayout.Controls.Add(Me.PrintPanelControl, 3, 0)
        Me.ButtonLayout.Controls.Add(Me.EmailPanelControl, 2, 0)
        Me.ButtonLayout.Controls.Add(Me.PdfExportPanelControl, 1, 0)
        Me.ButtonLayout.Controls.Add(Me.ExcelExportPanelControl, 0, 0)
        Me.ButtonLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonLayout.Location = New System.Drawing.Point(0, 0)
        Me.ButtonLayout.Name = "TableLayoutPanel1"
        Me.ButtonLayout.RowCount = 1
        Me.ButtonLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.ButtonLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 31.0!))
        Me.ButtonLayout.Size = New System.Drawing.Size(268, 31)
        Me.ButtonLayout.TabIndex = 0
        '
        'OrInNextLabelControl
        '
        Me.OrInNextLabelControl.AutoSize = True
        Me.OrInNextLabelControl.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.OrInNextLabelControl.Location = New System.Drawing.Point(273, 629)
        Me.OrInNextLabelControl.Name = "Label1"
        Me.OrInNextLabelControl.Size = New System.Drawing.Size(57, 15)
        Me.OrInNextLabelControl.TabIndex = 286
        Me.OrInNextLabelControl.Text = "or in next"
        '
        'ToolbarPanelControl
        '
        Me.ToolbarPanelControl.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.ToolbarPanelControl.Controls.Add(Me.ButtonLayout)
        Me.ToolbarPanelControl.Location = New System.Drawing.Point(916, 625)
        Me.ToolbarPanelControl.Name = "Panel5"
        Me.ToolbarPanelControl.Size = New System.Drawing.Size(268, 31)
        Me.ToolbarPanelControl.TabIndex = 282
        '
        'TopBorderPanelControl
        '
        Me.TopBorderPanelControl.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.TopBorderPanelControl.Location = New System.Drawing.Point(-8, 0)
        Me.TopBorderPanelControl.Name = "Panel2"
        Me.TopBorderPanelControl.Size = New System.Drawing.Size(1200, 5)
        Me.TopBorderPanelControl.TabIndex = 280
        '
        'LoadWorkerControl
        '
        Me.LoadWorkerControl.WorkerSupportsCancellation = True
        '
        'ReportGridControl
        '
        Me.ReportGridControl.AllowUserToAddRows = False
        Me.ReportGridControl.AllowUserToDeleteRows = False
        Me.ReportGridControl.AllowUserToResizeColumns = False
        Me.ReportGridControl.AllowUserToResizeRows = False
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.ReportGridControl.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle5
        Me.ReportGridControl.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.ReportGridControl.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ReportGridControl.CausesValidation = False
        Me.ReportGridControl.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle6.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle6.Padding = New System.Windows.Forms.Padding(0, 5, 5, 5)
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ReportGridControl.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.ReportGridControl.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ReportGridControl.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.InvoiceNoColumnControl, Me.InvoiceDateColumnControl, Me.CustomerColumnControl, Me.ContactColumnControl, Me.ProductColumnControl, Me.WarrantyColumnControl, Me.ExpiryDateColumnControl, Me.TimeLeftColumnControl})
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ReportGridControl.DefaultCellStyle = DataGridViewCellStyle1
        Me.ReportGridControl.EnableHeadersVisualStyles = False
        Me.ReportGridControl.Location = New System.Drawing.Point(6, 20)
        Me.ReportGridControl.Name = "DataGridView1"
        Me.ReportGridControl.ReadOnly = True
        Me.ReportGridControl.RowHeadersVisible = False
        Me.ReportGridControl.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.ReportGridControl.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.ReportGridControl.ShowCellErrors = False
        Me.ReportGridControl.ShowCellToolTips = False
        Me.ReportGridControl.ShowEditingIcon = False
        Me.ReportGridControl.ShowRowErrors = False
        Me.ReportGridControl.Size = New System.Drawing.Size(1148, 579)
        Me.ReportGridControl.TabIndex = 151
        Me.ReportGridControl.TabStop = False
        '
        'InvoiceNoColumnControl
        '
        Me.InvoiceNoColumnControl.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.InvoiceNoColumnControl.DataPropertyName = "InvoiceNo"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.InvoiceNoColumnControl.DefaultCellStyle = DataGridViewCellStyle2
        Me.InvoiceNoColumnControl.HeaderText = "Invoice No."
        Me.InvoiceNoColumnControl.Name = "InvoiceNo"
        Me.InvoiceNoColumnControl.ReadOnly = True
        '
        'InvoiceDateColumnControl
        '
        Me.InvoiceDateColumnControl.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.InvoiceDateColumnControl.DataPropertyName = "TranDate"
        DataGridViewCellStyle3.Format = "dd-MMM-yyyy"
        Me.InvoiceDateColumnControl.DefaultCellStyle = DataGridViewCellStyle3
        Me.InvoiceDateColumnControl.HeaderText = "Invoice Date"
        Me.InvoiceDateColumnControl.Name = "InvoiceDate"
        Me.InvoiceDateColumnControl.ReadOnly = True
        Me.InvoiceDateColumnControl.Width = 125
        '
        'CustomerColumnControl
        '
        Me.CustomerColumnControl.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.CustomerColumnControl.DataPropertyName = "ClientName"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.CustomerColumnControl.DefaultCellStyle = DataGridViewCellStyle4
        Me.CustomerColumnControl.HeaderText = "Customer Name"
        Me.CustomerColumnControl.Name = "Customer"
        Me.CustomerColumnControl.ReadOnly = True
        Me.CustomerColumnControl.Width = 213
        '
        'ContactColumnControl
        '
        Me.ContactColumnControl.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ContactColumnControl.DataPropertyName = "MobileNo"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.ContactColumnControl.DefaultCellStyle = DataGridViewCellStyle7
        Me.ContactColumnControl.HeaderText = "Contact No."
        Me.ContactColumnControl.Name = "ContactNo"
        Me.ContactColumnControl.ReadOnly = True
        '
        'ProductColumnControl
        '
        Me.ProductColumnControl.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ProductColumnControl.DataPropertyName = "ItemName"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.ProductColumnControl.DefaultCellStyle = DataGridViewCellStyle8
        Me.ProductColumnControl.HeaderText = "Item Name"
        Me.ProductColumnControl.Name = "ProductName"
        Me.ProductColumnControl.ReadOnly = True
        Me.ProductColumnControl.Width = 212
        '
        'WarrantyColumnControl
        '
        Me.WarrantyColumnControl.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.WarrantyColumnControl.DataPropertyName = "Warranty"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.WarrantyColumnControl.DefaultCellStyle = DataGridViewCellStyle9
        Me.WarrantyColumnControl.HeaderText = "Warranty"
        Me.WarrantyColumnControl.Name = "Warranty"
        Me.WarrantyColumnControl.ReadOnly = True
        '
        'ExpiryDateColumnControl
        '
        Me.ExpiryDateColumnControl.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ExpiryDateColumnControl.DataPropertyName = "WarrantyExpiry"
        DataGridViewCellStyle10.Format = "dd-MMM-yyyy"
        Me.ExpiryDateColumnControl.DefaultCellStyle = DataGridViewCellStyle10
        Me.ExpiryDateColumnControl.HeaderText = "Expiry Date"
        Me.ExpiryDateColumnControl.Name = "ExpiryDate"
        Me.ExpiryDateColumnControl.ReadOnly = True
        Me.ExpiryDateColumnControl.Width = 150
        '
        'TimeLeftColumnControl
        '
        Me.TimeLeftColumnControl.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.TimeLeftColumnControl.DataPropertyName = "TimeLeft"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle11.Padding = New System.Windows.Forms.Padding(0, 0, 20, 0)
        Me.TimeLeftColumnControl.DefaultCellStyle = DataGridViewCellStyle11
        Me.TimeLeftColumnControl.HeaderText = "Time Left (days)"
        Me.TimeLeftColumnControl.Name = "TimeLeft"
        Me.TimeLeftColumnControl.ReadOnly = True
        Me.TimeLeftColumnControl.Width = 147
        '
        'BottomBorderPanelControl
        '
        Me.BottomBorderPanelControl.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.BottomBorderPanelControl.Location = New System.Drawing.Point(-8, 656)
        Me.BottomBorderPanelControl.Name = "Panel1"
        Me.BottomBorderPanelControl.Size = New System.Drawing.Size(1200, 5)
        Me.BottomBorderPanelControl.TabIndex = 281
        '
        'GridGroupBoxControl
        '
        Me.GridGroupBoxControl.Controls.Add(Me.LoadingImageControl)
        Me.GridGroupBoxControl.Controls.Add(Me.NoRecordsImageControl)
        Me.GridGroupBoxControl.Controls.Add(Me.ReportGridControl)
        Me.GridGroupBoxControl.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.GridGroupBoxControl.Location = New System.Drawing.Point(12, 12)
        Me.GridGroupBoxControl.Name = "GroupBox4"
        Me.GridGroupBoxControl.Size = New System.Drawing.Size(1160, 607)
        Me.GridGroupBoxControl.TabIndex = 279
        Me.GridGroupBoxControl.TabStop = False
        Me.GridGroupBoxControl.Text = "Item's warranty expiring in next 30 day(s)"
        '
        'LoadingImageControl
        '
        Me.LoadingImageControl.Image = CType(ImageResources.IconLoading, System.Drawing.Image)
        Me.LoadingImageControl.Location = New System.Drawing.Point(555, 278)
        Me.LoadingImageControl.Name = "ImageLoading"
        Me.LoadingImageControl.Size = New System.Drawing.Size(50, 50)
        Me.LoadingImageControl.TabIndex = 167
        Me.LoadingImageControl.TabStop = False
        Me.LoadingImageControl.Visible = False
        '
        'NoRecordsImageControl
        '
        Me.NoRecordsImageControl.Image = CType(ImageResources.IconNoResult, System.Drawing.Image)
        Me.NoRecordsImageControl.Location = New System.Drawing.Point(492, 248)
        Me.NoRecordsImageControl.Name = "ImageNoRecords"
        Me.NoRecordsImageControl.Size = New System.Drawing.Size(176, 110)
        Me.NoRecordsImageControl.TabIndex = 166
        Me.NoRecordsImageControl.TabStop = False
        '
        'frmreportnearexpirywarranty
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1184, 661)
        Me.Controls.Add(Me.PeriodSelect)
        Me.Controls.Add(Me.FromDate)
        Me.Controls.Add(Me.PeriodLabelControl)
        Me.Controls.Add(Me.OrInNextLabelControl)
        Me.Controls.Add(Me.ToolbarPanelControl)
        Me.Controls.Add(Me.TopBorderPanelControl)
        Me.Controls.Add(Me.BottomBorderPanelControl)
        Me.Controls.Add(Me.GridGroupBoxControl)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmreportnearexpirywarranty"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Near Expiry Warranty Items - Report"
        Me.ExcelExportPanelControl.ResumeLayout(False)
        CType(Me.ExcelExportButtonControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PdfExportPanelControl.ResumeLayout(False)
        CType(Me.PdfExportButtonControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.EmailPanelControl.ResumeLayout(False)
        CType(Me.EmailButtonControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PrintPanelControl.ResumeLayout(False)
        CType(Me.PrintButtonControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ButtonLayout.ResumeLayout(False)
        Me.ToolbarPanelControl.ResumeLayout(False)
        CType(Me.ReportGridControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GridGroupBoxControl.ResumeLayout(False)
        CType(Me.LoadingImageControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NoRecordsImageControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents PeriodSelect As ComboBox
    Friend WithEvents FromDate As DateTimePicker
    Friend WithEvents PeriodLabelControl As Label
    Friend WithEvents ExcelExportButtonControl As PictureBox
    Friend WithEvents ExcelExportPanelControl As Panel
    Friend WithEvents PdfExportButtonControl As PictureBox
    Friend WithEvents PdfExportPanelControl As Panel
    Friend WithEvents EmailButtonControl As PictureBox
    Friend WithEvents EmailPanelControl As Panel
    Friend WithEvents PrintButtonControl As PictureBox
    Friend WithEvents PrintPanelControl As Panel
    Friend WithEvents ButtonLayout As TableLayoutPanel
    Friend WithEvents OrInNextLabelControl As Label
    Friend WithEvents ToolbarPanelControl As Panel
    Friend WithEvents TopBorderPanelControl As Panel
    Friend WithEvents LoadWorkerControl As System.ComponentModel.BackgroundWorker
    Friend WithEvents LoadingImageControl As PictureBox
    Friend WithEvents NoRecordsImageControl As PictureBox
    Friend WithEvents ReportGridControl As DataGridView
    Friend WithEvents BottomBorderPanelControl As Panel
    Friend WithEvents GridGroupBoxControl As GroupBox
    Friend WithEvents InvoiceNoColumnControl As DataGridViewTextBoxColumn
    Friend WithEvents InvoiceDateColumnControl As DataGridViewTextBoxColumn
    Friend WithEvents CustomerColumnControl As DataGridViewTextBoxColumn
    Friend WithEvents ContactColumnControl As DataGridViewTextBoxColumn
    Friend WithEvents ProductColumnControl As DataGridViewTextBoxColumn
    Friend WithEvents WarrantyColumnControl As DataGridViewTextBoxColumn
    Friend WithEvents ExpiryDateColumnControl As DataGridViewTextBoxColumn
    Friend WithEvents TimeLeftColumnControl As DataGridViewTextBoxColumn
    Friend WithEvents ToolTipProviderControl As ToolTip
End Class
