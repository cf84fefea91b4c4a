<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class GstPurchaseReportForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(GstPurchaseReportForm))
        Me.PurchaseWorker = New System.ComponentModel.BackgroundWorker()
        Me.EmailLink = New System.Windows.Forms.LinkLabel()
        Me.ExportLink = New System.Windows.Forms.LinkLabel()
        Me.ReportGrid = New System.Windows.Forms.DataGridView()
        Me.GstinColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ReceiverNameColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.InvoiceNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.InvoiceDateColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PlaceOfSupplyColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.InvoiceValueColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RateColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TaxValueColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IgstColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CgstColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SgstColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CessAmountColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ImageLoading = New System.Windows.Forms.PictureBox()
        Me.ImageNoRecords = New System.Windows.Forms.PictureBox()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.ReportGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageLoading, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageNoRecords, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PurchaseWorker
        '
        Me.PurchaseWorker.WorkerSupportsCancellation = True
        '
        'EmailLink
        '
        Me.EmailLink.AutoSize = True
        Me.EmailLink.Cursor = System.Windows.Forms.Cursors.Hand
        Me.EmailLink.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.EmailLink.Location = New System.Drawing.Point(892, 597)
        Me.EmailLink.Name = "btnemail"
        Me.EmailLink.Size = New System.Drawing.Size(75, 19)
        Me.EmailLink.TabIndex = 158
        Me.EmailLink.TabStop = True
        Me.EmailLink.Text = "Send Email"
        '
        'ExportLink
        '
        Me.ExportLink.AutoSize = True
        Me.ExportLink.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ExportLink.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.ExportLink.Location = New System.Drawing.Point(1008, 597)
        Me.ExportLink.Name = "btnexport"
        Me.ExportLink.Size = New System.Drawing.Size(99, 19)
        Me.ExportLink.TabIndex = 157
        Me.ExportLink.TabStop = True
        Me.ExportLink.Text = "Export To Excel"
        '
        'ReportGrid
        '
        Me.ReportGrid.AllowUserToAddRows = False
        Me.ReportGrid.AllowUserToDeleteRows = False
        Me.ReportGrid.AllowUserToResizeColumns = False
        Me.ReportGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.ReportGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle13
        Me.ReportGrid.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.ReportGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ReportGrid.CausesValidation = False
        Me.ReportGrid.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        Me.ReportGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle14.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle14.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle14.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ReportGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle14
        Me.ReportGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ReportGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.GstinColumn, Me.ReceiverNameColumn, Me.InvoiceNoColumn, Me.InvoiceDateColumn, Me.PlaceOfSupplyColumn, Me.InvoiceValueColumn, Me.RateColumn, Me.TaxValueColumn, Me.IgstColumn, Me.CgstColumn, Me.SgstColumn, Me.CessAmountColumn})
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle15.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle15.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle15.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ReportGrid.DefaultCellStyle = DataGridViewCellStyle15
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
        Me.ReportGrid.TabIndex = 156
        Me.ReportGrid.TabStop = False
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
        'ReceiverNameColumn
        '
        Me.ReceiverNameColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ReceiverNameColumn.DataPropertyName = "CompanyName"
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.ReceiverNameColumn.DefaultCellStyle = DataGridViewCellStyle16
        Me.ReceiverNameColumn.HeaderText = "Supplier's Name"
        Me.ReceiverNameColumn.Name = "ReceiverName"
        Me.ReceiverNameColumn.ReadOnly = True
        Me.ReceiverNameColumn.Width = 200
        '
        'InvoiceNoColumn
        '
        Me.InvoiceNoColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.InvoiceNoColumn.DataPropertyName = "PBillno"
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.InvoiceNoColumn.DefaultCellStyle = DataGridViewCellStyle17
        Me.InvoiceNoColumn.HeaderText = "Purchase Bill"
        Me.InvoiceNoColumn.Name = "InvoiceNo"
        Me.InvoiceNoColumn.ReadOnly = True
        Me.InvoiceNoColumn.Width = 125
        '
        'InvoiceDateColumn
        '
        Me.InvoiceDateColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.InvoiceDateColumn.DataPropertyName = "PurchaseDate"
        DataGridViewCellStyle18.Format = "dd-MMM-yyyy"
        Me.InvoiceDateColumn.DefaultCellStyle = DataGridViewCellStyle18
        Me.InvoiceDateColumn.HeaderText = "Date"
        Me.InvoiceDateColumn.Name = "InvoiceDate"
        Me.InvoiceDateColumn.ReadOnly = True
        Me.InvoiceDateColumn.Width = 125
        '
        'PlaceOfSupplyColumn
        '
        Me.PlaceOfSupplyColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.PlaceOfSupplyColumn.DataPropertyName = "PlaceofSupply"
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.PlaceOfSupplyColumn.DefaultCellStyle = DataGridViewCellStyle19
        Me.PlaceOfSupplyColumn.HeaderText = "PoS (State)"
        Me.PlaceOfSupplyColumn.Name = "PlaceofSupply"
        Me.PlaceOfSupplyColumn.ReadOnly = True
        Me.PlaceOfSupplyColumn.Width = 125
        '
        'InvoiceValueColumn
        '
        Me.InvoiceValueColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.InvoiceValueColumn.DataPropertyName = "TotalAmount"
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle20.Format = "c"
        Me.InvoiceValueColumn.DefaultCellStyle = DataGridViewCellStyle20
        Me.InvoiceValueColumn.HeaderText = "Total Invoice Value"
        Me.InvoiceValueColumn.Name = "InvoiceValue"
        Me.InvoiceValueColumn.ReadOnly = True
        Me.InvoiceValueColumn.Width = 135
        '
        'RateColumn
        '
        Me.RateColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.RateColumn.DataPropertyName = "IGSTRate"
        Me.RateColumn.HeaderText = "Rate"
        Me.RateColumn.Name = "Rate"
        Me.RateColumn.ReadOnly = True
        '
        'TaxValueColumn
        '
        Me.TaxValueColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.TaxValueColumn.DataPropertyName = "Amount"
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle21.Format = "c"
        Me.TaxValueColumn.DefaultCellStyle = DataGridViewCellStyle21
        Me.TaxValueColumn.HeaderText = "Taxable Value"
        Me.TaxValueColumn.Name = "TaxValue"
        Me.TaxValueColumn.ReadOnly = True
        Me.TaxValueColumn.Width = 125
        '
        'IgstColumn
        '
        Me.IgstColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.IgstColumn.DataPropertyName = "IGST"
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle22.Format = "c"
        Me.IgstColumn.DefaultCellStyle = DataGridViewCellStyle22
        Me.IgstColumn.HeaderText = "IGST"
        Me.IgstColumn.Name = "IGST"
        Me.IgstColumn.ReadOnly = True
        '
        'CgstColumn
        '
        Me.CgstColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.CgstColumn.DataPropertyName = "CGST"
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle23.Format = "c"
        Me.CgstColumn.DefaultCellStyle = DataGridViewCellStyle23
        Me.CgstColumn.HeaderText = "CGST"
        Me.CgstColumn.Name = "CGST"
        Me.CgstColumn.ReadOnly = True
        '
        'SgstColumn
        '
        Me.SgstColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SgstColumn.DataPropertyName = "SGST"
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle24.Format = "c"
        Me.SgstColumn.DefaultCellStyle = DataGridViewCellStyle24
        Me.SgstColumn.HeaderText = "SGST"
        Me.SgstColumn.Name = "SGST"
        Me.SgstColumn.ReadOnly = True
        '
        'CessAmountColumn
        '
        Me.CessAmountColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.CessAmountColumn.DataPropertyName = "CessAmount"
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle25.Format = "c"
        Me.CessAmountColumn.DefaultCellStyle = DataGridViewCellStyle25
        Me.CessAmountColumn.HeaderText = "Cess Amount"
        Me.CessAmountColumn.Name = "CessAmount"
        Me.CessAmountColumn.ReadOnly = True
        Me.CessAmountColumn.Width = 125
        '
        'ImageLoading
        '
        Me.ImageLoading.Image = ImageResources.IconLoading
        Me.ImageLoading.Location = New System.Drawing.Point(534, 287)
        Me.ImageLoading.Name = "ImageLoading"
        Me.ImageLoading.Size = New System.Drawing.Size(50, 50)
        Me.ImageLoading.TabIndex = 160
        Me.ImageLoading.TabStop = False
        Me.ImageLoading.Visible = False
        '
        'ImageNoRecords
        '
        Me.ImageNoRecords.Image = ImageResources.IconNoResult
        Me.ImageNoRecords.Location = New System.Drawing.Point(471, 257)
        Me.ImageNoRecords.Name = "ImageNoRecords"
        Me.ImageNoRecords.Size = New System.Drawing.Size(176, 110)
        Me.ImageNoRecords.TabIndex = 159
        Me.ImageNoRecords.TabStop = False
        '
        'GstPurchaseReportForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1119, 625)
        Me.Controls.Add(Me.ImageLoading)
        Me.Controls.Add(Me.EmailLink)
        Me.Controls.Add(Me.ExportLink)
        Me.Controls.Add(Me.ImageNoRecords)
        Me.Controls.Add(Me.ReportGrid)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmgstcompatiblepurchase"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "GST Purchases - Report"
        CType(Me.ReportGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageLoading, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageNoRecords, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PurchaseWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents ImageLoading As System.Windows.Forms.PictureBox
    Friend WithEvents EmailLink As System.Windows.Forms.LinkLabel
    Friend WithEvents ExportLink As System.Windows.Forms.LinkLabel
    Friend WithEvents ImageNoRecords As System.Windows.Forms.PictureBox
    Friend WithEvents ReportGrid As System.Windows.Forms.DataGridView
    Friend WithEvents GstinColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ReceiverNameColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents InvoiceNoColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents InvoiceDateColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PlaceOfSupplyColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents InvoiceValueColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RateColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TaxValueColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IgstColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CgstColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SgstColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CessAmountColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
End Class
