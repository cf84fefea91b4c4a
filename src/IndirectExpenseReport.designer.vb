<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class IndirectExpenseReport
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
        Dim DataGridViewCellStyle73 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle74 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle75 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle76 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle77 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle78 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle79 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle80 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle81 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle82 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle83 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle84 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle85 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim ComponentResourceManager1 As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(IndirectExpenseReport))
        Me.CessAmountColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SgstColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CgstColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IgstColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TaxValueColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RateColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.InvoiceValueColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PlaceOfSupplyColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.InvoiceDateColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.InvoiceNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ReceiverNameColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GstinColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SendEmailLink = New System.Windows.Forms.LinkLabel()
        Me.ExportExcelLink = New System.Windows.Forms.LinkLabel()
        Me.ReportGrid = New System.Windows.Forms.DataGridView()
        Me.ReportWorker = New System.ComponentModel.BackgroundWorker()
        Me.NoRecordsImage = New System.Windows.Forms.PictureBox()
        Me.LoadingImage = New System.Windows.Forms.PictureBox()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.ReportGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CessAmountColumn
        '
        Me.CessAmountColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.CessAmountColumn.DataPropertyName = "CessAmount"
        DataGridViewCellStyle73.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle73.Format = "c"
        Me.CessAmountColumn.DefaultCellStyle = DataGridViewCellStyle73
        Me.CessAmountColumn.HeaderText = "Cess Amount"
        Me.CessAmountColumn.Name = "CessAmount"
        Me.CessAmountColumn.ReadOnly = True
        Me.CessAmountColumn.Width = 125
        '
        'SgstColumn
        '
        Me.SgstColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SgstColumn.DataPropertyName = "SGST"
        DataGridViewCellStyle74.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle74.Format = "c"
        Me.SgstColumn.DefaultCellStyle = DataGridViewCellStyle74
        Me.SgstColumn.HeaderText = "SGST"
        Me.SgstColumn.Name = "SGST"
        Me.SgstColumn.ReadOnly = True
        '
        'CgstColumn
        '
        Me.CgstColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.CgstColumn.DataPropertyName = "CGST"
        DataGridViewCellStyle75.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle75.Format = "c"
        Me.CgstColumn.DefaultCellStyle = DataGridViewCellStyle75
        Me.CgstColumn.HeaderText = "CGST"
        Me.CgstColumn.Name = "CGST"
        Me.CgstColumn.ReadOnly = True
        '
        'IgstColumn
        '
        Me.IgstColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.IgstColumn.DataPropertyName = "IGST"
        DataGridViewCellStyle76.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle76.Format = "c"
        Me.IgstColumn.DefaultCellStyle = DataGridViewCellStyle76
        Me.IgstColumn.HeaderText = "IGST"
        Me.IgstColumn.Name = "IGST"
        Me.IgstColumn.ReadOnly = True
        '
        'TaxValueColumn
        '
        Me.TaxValueColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.TaxValueColumn.DataPropertyName = "Amount"
        DataGridViewCellStyle77.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle77.Format = "c"
        Me.TaxValueColumn.DefaultCellStyle = DataGridViewCellStyle77
        Me.TaxValueColumn.HeaderText = "Taxable Value"
        Me.TaxValueColumn.Name = "TaxValue"
        Me.TaxValueColumn.ReadOnly = True
        Me.TaxValueColumn.Width = 125
        '
        'RateColumn
        '
        Me.RateColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.RateColumn.DataPropertyName = "IGSTRate"
        Me.RateColumn.HeaderText = "Rate"
        Me.RateColumn.Name = "Rate"
        Me.RateColumn.ReadOnly = True
        '
        'InvoiceValueColumn
        '
        Me.InvoiceValueColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.InvoiceValueColumn.DataPropertyName = "TotalAmount"
        DataGridViewCellStyle78.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle78.Format = "c"
        Me.InvoiceValueColumn.DefaultCellStyle = DataGridViewCellStyle78
        Me.InvoiceValueColumn.HeaderText = "Total Invoice Value"
        Me.InvoiceValueColumn.Name = "InvoiceValue"
        Me.InvoiceValueColumn.ReadOnly = True
        Me.InvoiceValueColumn.Width = 135
        '
        'PlaceOfSupplyColumn
        '
        Me.PlaceOfSupplyColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.PlaceOfSupplyColumn.DataPropertyName = "PlaceofSupply"
        DataGridViewCellStyle79.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.PlaceOfSupplyColumn.DefaultCellStyle = DataGridViewCellStyle79
        Me.PlaceOfSupplyColumn.HeaderText = "PoS (State)"
        Me.PlaceOfSupplyColumn.Name = "PlaceofSupply"
        Me.PlaceOfSupplyColumn.ReadOnly = True
        Me.PlaceOfSupplyColumn.Width = 125
        '
        'InvoiceDateColumn
        '
        Me.InvoiceDateColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.InvoiceDateColumn.DataPropertyName = "PurchaseDate"
        DataGridViewCellStyle80.Format = "dd-MMM-yyyy"
        Me.InvoiceDateColumn.DefaultCellStyle = DataGridViewCellStyle80
        Me.InvoiceDateColumn.HeaderText = "Date"
        Me.InvoiceDateColumn.Name = "InvoiceDate"
        Me.InvoiceDateColumn.ReadOnly = True
        Me.InvoiceDateColumn.Width = 125
        '
        'InvoiceNoColumn
        '
        Me.InvoiceNoColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.InvoiceNoColumn.DataPropertyName = "PBillno"
        DataGridViewCellStyle81.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.InvoiceNoColumn.DefaultCellStyle = DataGridViewCellStyle81
        Me.InvoiceNoColumn.HeaderText = "Purchase Bill"
        Me.InvoiceNoColumn.Name = "InvoiceNo"
        Me.InvoiceNoColumn.ReadOnly = True
        Me.InvoiceNoColumn.Width = 125
        '
        'ReceiverNameColumn
        '
        Me.ReceiverNameColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ReceiverNameColumn.DataPropertyName = "CompanyName"
        DataGridViewCellStyle82.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.ReceiverNameColumn.DefaultCellStyle = DataGridViewCellStyle82
        Me.ReceiverNameColumn.HeaderText = "Supplier's Name"
        Me.ReceiverNameColumn.Name = "ReceiverName"
        Me.ReceiverNameColumn.ReadOnly = True
        Me.ReceiverNameColumn.Width = 200
        '
        'GstinColumn
        '
        Me.GstinColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.GstinColumn.DataPropertyName = "GSTIN"
        Me.GstinColumn.HeaderText = "GSTIN / UIN"
        Me.GstinColumn.Name = "GSTIN"
        Me.GstinColumn.ReadOnly = True
        Me.GstinColumn.Width = 130
        '
        'SendEmailLink
        '
        Me.SendEmailLink.AutoSize = True
        Me.SendEmailLink.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SendEmailLink.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.SendEmailLink.Location = New System.Drawing.Point(892, 597)
        Me.SendEmailLink.Name = "btnemail"
        Me.SendEmailLink.Size = New System.Drawing.Size(75, 19)
        Me.SendEmailLink.TabIndex = 163
        Me.SendEmailLink.TabStop = True
        Me.SendEmailLink.Text = "Send Email"
        '
        'ExportExcelLink
        '
        Me.ExportExcelLink.AutoSize = True
        Me.ExportExcelLink.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ExportExcelLink.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.ExportExcelLink.Location = New System.Drawing.Point(1008, 597)
        Me.ExportExcelLink.Name = "btnexport"
        Me.ExportExcelLink.Size = New System.Drawing.Size(99, 19)
        Me.ExportExcelLink.TabIndex = 162
        Me.ExportExcelLink.TabStop = True
        Me.ExportExcelLink.Text = "Export To Excel"
        '
        'ReportGrid
        '
        Me.ReportGrid.AllowUserToAddRows = False
        Me.ReportGrid.AllowUserToDeleteRows = False
        Me.ReportGrid.AllowUserToResizeColumns = False
        Me.ReportGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle83.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.ReportGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle83
        Me.ReportGrid.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.ReportGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ReportGrid.CausesValidation = False
        Me.ReportGrid.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        Me.ReportGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle84.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle84.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle84.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle84.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle84.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle84.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle84.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle84.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ReportGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle84
        Me.ReportGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ReportGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.GstinColumn, Me.ReceiverNameColumn, Me.InvoiceNoColumn, Me.InvoiceDateColumn, Me.PlaceOfSupplyColumn, Me.InvoiceValueColumn, Me.RateColumn, Me.TaxValueColumn, Me.IgstColumn, Me.CgstColumn, Me.SgstColumn, Me.CessAmountColumn})
        DataGridViewCellStyle85.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle85.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle85.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle85.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle85.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle85.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle85.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ReportGrid.DefaultCellStyle = DataGridViewCellStyle85
        Me.ReportGrid.EnableHeadersVisualStyles = False
        Me.ReportGrid.Location = New System.Drawing.Point(12, 12)
        Me.ReportGrid.Name = "DataGridView1"
        Me.ReportGrid.ReadOnly = True
        Me.ReportGrid.RowHeadersVisible = False
        Me.ReportGrid.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.ReportGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.ReportGrid.ShowCellErrors = False
        Me.ReportGrid.ShowCellToolTips = False
        Me.ReportGrid.ShowEditingIcon = False
        Me.ReportGrid.ShowRowErrors = False
        Me.ReportGrid.Size = New System.Drawing.Size(1095, 566)
        Me.ReportGrid.TabIndex = 161
        Me.ReportGrid.TabStop = False
        '
        'ReportWorker
        '
        Me.ReportWorker.WorkerSupportsCancellation = True
        '
        'NoRecordsImage
        '
        Me.NoRecordsImage.Image = CType(ImageResources.IconNoResult, System.Drawing.Image)
        Me.NoRecordsImage.Location = New System.Drawing.Point(471, 257)
        Me.NoRecordsImage.Name = "ImageNoRecords"
        Me.NoRecordsImage.Size = New System.Drawing.Size(176, 110)
        Me.NoRecordsImage.TabIndex = 164
        Me.NoRecordsImage.TabStop = False
        '
        'LoadingImage
        '
        Me.LoadingImage.Image = CType(ImageResources.IconLoading, System.Drawing.Image)
        Me.LoadingImage.Location = New System.Drawing.Point(534, 287)
        Me.LoadingImage.Name = "ImageLoading"
        Me.LoadingImage.Size = New System.Drawing.Size(50, 50)
        Me.LoadingImage.TabIndex = 165
        Me.LoadingImage.TabStop = False
        Me.LoadingImage.Visible = False
        '
        'frmgstcompatibleexpenses
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1119, 625)
        Me.Controls.Add(Me.NoRecordsImage)
        Me.Controls.Add(Me.LoadingImage)
        Me.Controls.Add(Me.SendEmailLink)
        Me.Controls.Add(Me.ExportExcelLink)
        Me.Controls.Add(Me.ReportGrid)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(ComponentResourceManager1.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmgstcompatibleexpenses"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "GST Indirect Expenses - Report"
        CType(Me.ReportGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents NoRecordsImage As System.Windows.Forms.PictureBox
    Friend WithEvents CessAmountColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SgstColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CgstColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IgstColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TaxValueColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RateColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents InvoiceValueColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PlaceOfSupplyColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents InvoiceDateColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents InvoiceNoColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ReceiverNameColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GstinColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LoadingImage As System.Windows.Forms.PictureBox
    Friend WithEvents SendEmailLink As System.Windows.Forms.LinkLabel
    Friend WithEvents ExportExcelLink As System.Windows.Forms.LinkLabel
    Friend WithEvents ReportGrid As System.Windows.Forms.DataGridView
    Friend WithEvents ReportWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
End Class
