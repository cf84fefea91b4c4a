<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GstSalesReportForm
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
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(GstSalesReportForm))
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.GSTIN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ReceiverName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.InvoiceNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.InvoiceDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PlaceofSupply = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.InvoiceValue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Rate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TaxValue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IGST = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CGST = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SGST = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CessAmount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ReverseCharge = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.InvoiceType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ECommerce = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me._btnemail = New System.Windows.Forms.LinkLabel()
        Me._btnexport = New System.Windows.Forms.LinkLabel()
        Me.ImageLoading = New System.Windows.Forms.PictureBox()
        Me.ImageNoRecords = New System.Windows.Forms.PictureBox()
        Me.BackgroundWorkerSale = New System.ComponentModel.BackgroundWorker()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageLoading, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageNoRecords, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeColumns = False
        Me.DataGridView1.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.DataGridView1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView1.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridView1.CausesValidation = False
        Me.DataGridView1.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        Me.DataGridView1.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.GSTIN, Me.ReceiverName, Me.InvoiceNo, Me.InvoiceDate, Me.PlaceofSupply, Me.InvoiceValue, Me.Rate, Me.TaxValue, Me.IGST, Me.CGST, Me.SGST, Me.CessAmount, Me.ReverseCharge, Me.InvoiceType, Me.ECommerce})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridView1.EnableHeadersVisualStyles = False
        Me.DataGridView1.Location = New System.Drawing.Point(12, 12)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridView1.ShowCellErrors = False
        Me.DataGridView1.ShowCellToolTips = False
        Me.DataGridView1.ShowEditingIcon = False
        Me.DataGridView1.ShowRowErrors = False
        Me.DataGridView1.Size = New System.Drawing.Size(1095, 577)
        Me.DataGridView1.TabIndex = 4
        Me.DataGridView1.TabStop = False
        '
        'GSTIN
        '
        Me.GSTIN.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.GSTIN.DataPropertyName = "ClientGSTIN"
        Me.GSTIN.HeaderText = "GSTIN / UIN"
        Me.GSTIN.Name = "GSTIN"
        Me.GSTIN.ReadOnly = True
        Me.GSTIN.Width = 130
        '
        'ReceiverName
        '
        Me.ReceiverName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ReceiverName.DataPropertyName = "ClientName"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.ReceiverName.DefaultCellStyle = DataGridViewCellStyle4
        Me.ReceiverName.HeaderText = "Buyer's Name"
        Me.ReceiverName.Name = "ReceiverName"
        Me.ReceiverName.ReadOnly = True
        Me.ReceiverName.Width = 200
        '
        'InvoiceNo
        '
        Me.InvoiceNo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.InvoiceNo.DataPropertyName = "InvoiceNo"
        Me.InvoiceNo.HeaderText = "Invoice No."
        Me.InvoiceNo.Name = "InvoiceNo"
        Me.InvoiceNo.ReadOnly = True
        Me.InvoiceNo.Width = 125
        '
        'InvoiceDate
        '
        Me.InvoiceDate.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.InvoiceDate.DataPropertyName = "TranDate"
        DataGridViewCellStyle5.Format = "dd-MMM-yyyy"
        Me.InvoiceDate.DefaultCellStyle = DataGridViewCellStyle5
        Me.InvoiceDate.HeaderText = "Invoice Date"
        Me.InvoiceDate.Name = "InvoiceDate"
        Me.InvoiceDate.ReadOnly = True
        Me.InvoiceDate.Width = 125
        '
        'PlaceofSupply
        '
        Me.PlaceofSupply.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.PlaceofSupply.DataPropertyName = "ClientState"
        Me.PlaceofSupply.HeaderText = "PoS (State)"
        Me.PlaceofSupply.Name = "PlaceofSupply"
        Me.PlaceofSupply.ReadOnly = True
        Me.PlaceofSupply.Width = 150
        '
        'InvoiceValue
        '
        Me.InvoiceValue.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.InvoiceValue.DataPropertyName = "TotalAmount"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "c"
        Me.InvoiceValue.DefaultCellStyle = DataGridViewCellStyle6
        Me.InvoiceValue.HeaderText = "Total Invoice Value"
        Me.InvoiceValue.Name = "InvoiceValue"
        Me.InvoiceValue.ReadOnly = True
        Me.InvoiceValue.Width = 135
        '
        'Rate
        '
        Me.Rate.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Rate.DataPropertyName = "IGSTRate"
        Me.Rate.HeaderText = "Rate"
        Me.Rate.Name = "Rate"
        Me.Rate.ReadOnly = True
        '
        'TaxValue
        '
        Me.TaxValue.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.TaxValue.DataPropertyName = "Amount"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "c"
        Me.TaxValue.DefaultCellStyle = DataGridViewCellStyle7
        Me.TaxValue.HeaderText = "Taxable Value"
        Me.TaxValue.Name = "TaxValue"
        Me.TaxValue.ReadOnly = True
        Me.TaxValue.Width = 125
        '
        'IGST
        '
        Me.IGST.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.IGST.DataPropertyName = "IGST"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Format = "c"
        Me.IGST.DefaultCellStyle = DataGridViewCellStyle8
        Me.IGST.HeaderText = "IGST"
        Me.IGST.Name = "IGST"
        Me.IGST.ReadOnly = True
        '
        'CGST
        '
        Me.CGST.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.CGST.DataPropertyName = "CGST"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.Format = "c"
        Me.CGST.DefaultCellStyle = DataGridViewCellStyle9
        Me.CGST.HeaderText = "CGST"
        Me.CGST.Name = "CGST"
        Me.CGST.ReadOnly = True
        '
        'SGST
        '
        Me.SGST.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SGST.DataPropertyName = "SGST"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.Format = "c"
        Me.SGST.DefaultCellStyle = DataGridViewCellStyle10
        Me.SGST.HeaderText = "SGST"
        Me.SGST.Name = "SGST"
        Me.SGST.ReadOnly = True
        '
        'CessAmount
        '
        Me.CessAmount.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.CessAmount.DataPropertyName = "CessAmount"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle11.Format = "c"
        Me.CessAmount.DefaultCellStyle = DataGridViewCellStyle11
        Me.CessAmount.HeaderText = "Cess Amount"
        Me.CessAmount.Name = "CessAmount"
        Me.CessAmount.ReadOnly = True
        Me.CessAmount.Width = 125
        '
        'ReverseCharge
        '
        Me.ReverseCharge.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ReverseCharge.DataPropertyName = "ReverseCharge"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ReverseCharge.DefaultCellStyle = DataGridViewCellStyle12
        Me.ReverseCharge.HeaderText = "Reverse Charge"
        Me.ReverseCharge.Name = "ReverseCharge"
        Me.ReverseCharge.ReadOnly = True
        Me.ReverseCharge.Width = 125
        '
        'InvoiceType
        '
        Me.InvoiceType.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.InvoiceType.DataPropertyName = "InvoiceType"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.InvoiceType.DefaultCellStyle = DataGridViewCellStyle13
        Me.InvoiceType.HeaderText = "Invoice Type"
        Me.InvoiceType.Name = "InvoiceType"
        Me.InvoiceType.ReadOnly = True
        '
        'ECommerce
        '
        Me.ECommerce.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ECommerce.HeaderText = "E-Commerce GSTIN"
        Me.ECommerce.Name = "ECommerce"
        Me.ECommerce.ReadOnly = True
        Me.ECommerce.Width = 145
        '
        'btnemail
        '
        Me._btnemail.AutoSize = True
        Me._btnemail.Cursor = System.Windows.Forms.Cursors.Hand
        Me._btnemail.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me._btnemail.Location = New System.Drawing.Point(892, 597)
        Me._btnemail.Name = "btnemail"
        Me._btnemail.Size = New System.Drawing.Size(75, 19)
        Me._btnemail.TabIndex = 29
        Me._btnemail.TabStop = True
        Me._btnemail.Text = "Send Email"
        '
        'btnexport
        '
        Me._btnexport.AutoSize = True
        Me._btnexport.Cursor = System.Windows.Forms.Cursors.Hand
        Me._btnexport.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me._btnexport.Location = New System.Drawing.Point(1008, 597)
        Me._btnexport.Name = "btnexport"
        Me._btnexport.Size = New System.Drawing.Size(99, 19)
        Me._btnexport.TabIndex = 28
        Me._btnexport.TabStop = True
        Me._btnexport.Text = "Export To Excel"
        '
        'ImageLoading
        '
        Me.ImageLoading.Image = CType(ImageResources.IconLoading, System.Drawing.Image)
        Me.ImageLoading.Location = New System.Drawing.Point(534, 287)
        Me.ImageLoading.Name = "ImageLoading"
        Me.ImageLoading.Size = New System.Drawing.Size(50, 50)
        Me.ImageLoading.TabIndex = 155
        Me.ImageLoading.TabStop = False
        Me.ImageLoading.Visible = False
        '
        'ImageNoRecords
        '
        Me.ImageNoRecords.Image = CType(ImageResources.IconNoResult, System.Drawing.Image)
        Me.ImageNoRecords.Location = New System.Drawing.Point(471, 257)
        Me.ImageNoRecords.Name = "ImageNoRecords"
        Me.ImageNoRecords.Size = New System.Drawing.Size(176, 110)
        Me.ImageNoRecords.TabIndex = 154
        Me.ImageNoRecords.TabStop = False
        '
        'BackgroundWorkerSale
        '
        Me.BackgroundWorkerSale.WorkerSupportsCancellation = True
        '
        'frmgstcompatiblesales
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1119, 625)
        Me.Controls.Add(Me.ImageLoading)
        Me.Controls.Add(Me.ImageNoRecords)
        Me.Controls.Add(Me._btnemail)
        Me.Controls.Add(Me._btnexport)
        Me.Controls.Add(Me.DataGridView1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmgstcompatiblesales"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "GST Sales - Report"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageLoading, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageNoRecords, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents _btnemail As System.Windows.Forms.LinkLabel
    Friend WithEvents _btnexport As System.Windows.Forms.LinkLabel
    Friend WithEvents ImageLoading As System.Windows.Forms.PictureBox
    Friend WithEvents ImageNoRecords As System.Windows.Forms.PictureBox
    Friend WithEvents BackgroundWorkerSale As System.ComponentModel.BackgroundWorker
    Friend WithEvents GSTIN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ReceiverName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents InvoiceNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents InvoiceDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PlaceofSupply As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents InvoiceValue As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Rate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TaxValue As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IGST As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CGST As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SGST As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CessAmount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ReverseCharge As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents InvoiceType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ECommerce As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
