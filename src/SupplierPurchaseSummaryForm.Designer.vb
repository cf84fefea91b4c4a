<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class SupplierPurchaseSummaryForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SupplierPurchaseSummaryForm))
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.DtpFrom = New System.Windows.Forms.DateTimePicker()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBoxData = New System.Windows.Forms.GroupBox()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.SerialNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.InvoiceNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TranDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Qty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Price = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Discount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tax = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Cess = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Amount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DtpUpto = New System.Windows.Forms.DateTimePicker()
        Me.BtnReset = New System.Windows.Forms.Button()
        Me.LblTotal = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TxtKeyword = New System.Windows.Forms.TextBox()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.BtnExcelExport = New System.Windows.Forms.PictureBox()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.BtnExportPdf = New System.Windows.Forms.PictureBox()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.BtnEmail = New System.Windows.Forms.PictureBox()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.BtnPrint = New System.Windows.Forms.PictureBox()
        Me.LblClientCount = New System.Windows.Forms.Label()
        Me.Btn30Days = New System.Windows.Forms.Label()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.BtnSearch = New System.Windows.Forms.Button()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.BtnYesterday = New System.Windows.Forms.Label()
        Me.Btn7Days = New System.Windows.Forms.Label()
        Me.LblAvgSale = New System.Windows.Forms.Label()
        Me.BackgroundSearch = New System.ComponentModel.BackgroundWorker()
        Me.BtnToday = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.ImageNoRecords = New System.Windows.Forms.PictureBox()
        Me.ImageLoading = New System.Windows.Forms.PictureBox()
        Me.GroupBoxData.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel12.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel5.SuspendLayout()
        CType(Me.ImageLoading, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageNoRecords, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BtnPrint, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BtnEmail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BtnExportPdf, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BtnExcelExport, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.Panel4.Location = New System.Drawing.Point(-12, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1200, 5)
        Me.Panel4.TabIndex = 357
        '
        'DtpFrom
        '
        Me.DtpFrom.CustomFormat = "dd-MMMM-yyyy"
        Me.DtpFrom.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DtpFrom.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtpFrom.Location = New System.Drawing.Point(12, 39)
        Me.DtpFrom.Name = "DtpFrom"
        Me.DtpFrom.Size = New System.Drawing.Size(200, 23)
        Me.DtpFrom.TabIndex = 354
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label10.Location = New System.Drawing.Point(441, 21)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(90, 15)
        Me.Label10.TabIndex = 361
        Me.Label10.Text = "Search keyword"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label24.Location = New System.Drawing.Point(225, 21)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(36, 15)
        Me.Label24.TabIndex = 360
        Me.Label24.Text = "Up to"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label1.Location = New System.Drawing.Point(9, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(35, 15)
        Me.Label1.TabIndex = 359
        Me.Label1.Text = "From"
        '
        'GroupBoxData
        '
        Me.GroupBoxData.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxData.Controls.Add(Me.ImageLoading)
        Me.GroupBoxData.Controls.Add(Me.ImageNoRecords)
        Me.GroupBoxData.Controls.Add(Me.DataGridView1)
        Me.GroupBoxData.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.GroupBoxData.Location = New System.Drawing.Point(12, 102)
        Me.GroupBoxData.Name = "GroupBoxData"
        Me.GroupBoxData.Size = New System.Drawing.Size(1162, 537)
        Me.GroupBoxData.TabIndex = 356
        Me.GroupBoxData.TabStop = False
        Me.GroupBoxData.Text = "Search Result(s)"
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeColumns = False
        Me.DataGridView1.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.DataGridView1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView1.BackgroundColor = System.Drawing.Color.WhiteSmoke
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
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SerialNo, Me.IType, Me.InvoiceNo, Me.TranDate, Me.Qty, Me.Price, Me.Discount, Me.Tax, Me.Cess, Me.Amount})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridView1.EnableHeadersVisualStyles = False
        Me.DataGridView1.Location = New System.Drawing.Point(6, 22)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DataGridView1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridView1.ShowCellErrors = False
        Me.DataGridView1.ShowCellToolTips = False
        Me.DataGridView1.ShowEditingIcon = False
        Me.DataGridView1.ShowRowErrors = False
        Me.DataGridView1.Size = New System.Drawing.Size(1150, 509)
        Me.DataGridView1.TabIndex = 162
        Me.DataGridView1.TabStop = False
        '
        'SerialNo
        '
        Me.SerialNo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SerialNo.DataPropertyName = "SNo"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.SerialNo.DefaultCellStyle = DataGridViewCellStyle4
        Me.SerialNo.FillWeight = 50.0!
        Me.SerialNo.HeaderText = "S. No."
        Me.SerialNo.Name = "SerialNo"
        Me.SerialNo.ReadOnly = True
        Me.SerialNo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.SerialNo.Width = 45
        '
        'IType
        '
        Me.IType.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.IType.DataPropertyName = "Particulars"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.IType.DefaultCellStyle = DataGridViewCellStyle5
        Me.IType.HeaderText = "Particulars"
        Me.IType.Name = "IType"
        Me.IType.ReadOnly = True
        Me.IType.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.IType.Width = 374
        '
        'InvoiceNo
        '
        Me.InvoiceNo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.InvoiceNo.DataPropertyName = "InvoiceNo"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.InvoiceNo.DefaultCellStyle = DataGridViewCellStyle6
        Me.InvoiceNo.HeaderText = "Bill No."
        Me.InvoiceNo.Name = "InvoiceNo"
        Me.InvoiceNo.ReadOnly = True
        Me.InvoiceNo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.InvoiceNo.Width = 120
        '
        'TranDate
        '
        Me.TranDate.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.TranDate.DataPropertyName = "TranDate"
        Me.TranDate.HeaderText = "Date"
        Me.TranDate.Name = "TranDate"
        Me.TranDate.ReadOnly = True
        Me.TranDate.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Qty
        '
        Me.Qty.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Qty.DataPropertyName = "Qty"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Qty.DefaultCellStyle = DataGridViewCellStyle7
        Me.Qty.HeaderText = "Qty."
        Me.Qty.Name = "Qty"
        Me.Qty.ReadOnly = True
        Me.Qty.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Qty.Width = 80
        '
        'Price
        '
        Me.Price.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Price.DataPropertyName = "UnitPrice"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Format = "c"
        Me.Price.DefaultCellStyle = DataGridViewCellStyle8
        Me.Price.HeaderText = "Unit Price"
        Me.Price.Name = "Price"
        Me.Price.ReadOnly = True
        Me.Price.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Discount
        '
        Me.Discount.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Discount.DataPropertyName = "Discount"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Discount.DefaultCellStyle = DataGridViewCellStyle9
        Me.Discount.HeaderText = "Discount"
        Me.Discount.Name = "Discount"
        Me.Discount.ReadOnly = True
        Me.Discount.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Discount.Width = 60
        '
        'Tax
        '
        Me.Tax.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Tax.DataPropertyName = "Tax"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Tax.DefaultCellStyle = DataGridViewCellStyle10
        Me.Tax.HeaderText = "Tax"
        Me.Tax.Name = "Tax"
        Me.Tax.ReadOnly = True
        Me.Tax.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Tax.Width = 60
        '
        'Cess
        '
        Me.Cess.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Cess.DataPropertyName = "Cess"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Cess.DefaultCellStyle = DataGridViewCellStyle11
        Me.Cess.HeaderText = "Cess"
        Me.Cess.Name = "Cess"
        Me.Cess.ReadOnly = True
        Me.Cess.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Cess.Width = 60
        '
        'Amount
        '
        Me.Amount.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Amount.DataPropertyName = "Amount"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle12.Format = "c"
        DataGridViewCellStyle12.Padding = New System.Windows.Forms.Padding(0, 0, 15, 0)
        Me.Amount.DefaultCellStyle = DataGridViewCellStyle12
        Me.Amount.HeaderText = "Amount"
        Me.Amount.Name = "Amount"
        Me.Amount.ReadOnly = True
        Me.Amount.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Amount.Width = 150
        '
        'DtpUpto
        '
        Me.DtpUpto.CustomFormat = "dd-MMMM-yyyy"
        Me.DtpUpto.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DtpUpto.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtpUpto.Location = New System.Drawing.Point(228, 39)
        Me.DtpUpto.Name = "DtpUpto"
        Me.DtpUpto.Size = New System.Drawing.Size(200, 23)
        Me.DtpUpto.TabIndex = 355
        '
        'BtnReset
        '
        Me.BtnReset.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.BtnReset.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnReset.FlatAppearance.BorderSize = 0
        Me.BtnReset.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnReset.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.BtnReset.ForeColor = System.Drawing.Color.White
        Me.BtnReset.Image = ImageResources.IconRestart24
        Me.BtnReset.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnReset.Location = New System.Drawing.Point(798, 32)
        Me.BtnReset.Name = "BtnReset"
        Me.BtnReset.Size = New System.Drawing.Size(80, 35)
        Me.BtnReset.TabIndex = 351
        Me.BtnReset.Text = "Reset"
        Me.BtnReset.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnReset.UseVisualStyleBackColor = False
        '
        'LblTotal
        '
        Me.LblTotal.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.LblTotal.Font = New System.Drawing.Font("Segoe UI", 15.0!)
        Me.LblTotal.ForeColor = System.Drawing.Color.White
        Me.LblTotal.Location = New System.Drawing.Point(3, -2)
        Me.LblTotal.Name = "LblTotal"
        Me.LblTotal.Size = New System.Drawing.Size(265, 25)
        Me.LblTotal.TabIndex = 175
        Me.LblTotal.Text = "0.00"
        Me.LblTotal.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtKeyword
        '
        Me.TxtKeyword.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.TxtKeyword.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.TxtKeyword.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TxtKeyword.Location = New System.Drawing.Point(444, 39)
        Me.TxtKeyword.MaxLength = 100
        Me.TxtKeyword.Name = "TxtKeyword"
        Me.TxtKeyword.Size = New System.Drawing.Size(247, 23)
        Me.TxtKeyword.TabIndex = 368
        Me.ToolTip1.SetToolTip(Me.TxtKeyword, "Enter full or partial supplier name or address or contact no")
        '
        'Panel12
        '
        Me.Panel12.Controls.Add(Me.BtnExcelExport)
        Me.Panel12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel12.Location = New System.Drawing.Point(3, 3)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(61, 25)
        Me.Panel12.TabIndex = 0
        '
        'BtnExcelExport
        '
        Me.BtnExcelExport.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnExcelExport.Image = ImageResources.IconWhiteExcel24
        Me.BtnExcelExport.Location = New System.Drawing.Point(15, 1)
        Me.BtnExcelExport.Name = "BtnExcelExport"
        Me.BtnExcelExport.Size = New System.Drawing.Size(24, 24)
        Me.BtnExcelExport.TabIndex = 195
        Me.BtnExcelExport.TabStop = False
        '
        'Panel11
        '
        Me.Panel11.Controls.Add(Me.BtnExportPdf)
        Me.Panel11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel11.Location = New System.Drawing.Point(70, 3)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(61, 25)
        Me.Panel11.TabIndex = 1
        '
        'BtnExportPdf
        '
        Me.BtnExportPdf.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnExportPdf.Image = ImageResources.IconPdfWhite24
        Me.BtnExportPdf.Location = New System.Drawing.Point(17, 1)
        Me.BtnExportPdf.Name = "BtnExportPdf"
        Me.BtnExportPdf.Size = New System.Drawing.Size(24, 24)
        Me.BtnExportPdf.TabIndex = 196
        Me.BtnExportPdf.TabStop = False
        '
        'Panel10
        '
        Me.Panel10.Controls.Add(Me.BtnEmail)
        Me.Panel10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel10.Location = New System.Drawing.Point(137, 3)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(61, 25)
        Me.Panel10.TabIndex = 2
        '
        'BtnEmail
        '
        Me.BtnEmail.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnEmail.Image = ImageResources.IconEmail24
        Me.BtnEmail.Location = New System.Drawing.Point(20, 1)
        Me.BtnEmail.Name = "BtnEmail"
        Me.BtnEmail.Size = New System.Drawing.Size(24, 24)
        Me.BtnEmail.TabIndex = 197
        Me.BtnEmail.TabStop = False
        '
        'Panel9
        '
        Me.Panel9.Controls.Add(Me.BtnPrint)
        Me.Panel9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel9.Location = New System.Drawing.Point(204, 3)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(61, 25)
        Me.Panel9.TabIndex = 3
        '
        'BtnPrint
        '
        Me.BtnPrint.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnPrint.Image = ImageResources.IconPrintWhite241
        Me.BtnPrint.Location = New System.Drawing.Point(19, 1)
        Me.BtnPrint.Name = "BtnPrint"
        Me.BtnPrint.Size = New System.Drawing.Size(24, 24)
        Me.BtnPrint.TabIndex = 194
        Me.BtnPrint.TabStop = False
        '
        'LblClientCount
        '
        Me.LblClientCount.AutoSize = True
        Me.LblClientCount.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LblClientCount.ForeColor = System.Drawing.Color.DimGray
        Me.LblClientCount.Location = New System.Drawing.Point(288, 652)
        Me.LblClientCount.Name = "LblClientCount"
        Me.LblClientCount.Size = New System.Drawing.Size(105, 15)
        Me.LblClientCount.TabIndex = 353
        Me.LblClientCount.Text = "Supplier Count : 0"
        '
        'Btn30Days
        '
        Me.Btn30Days.BackColor = System.Drawing.Color.LightGray
        Me.Btn30Days.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn30Days.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Btn30Days.Location = New System.Drawing.Point(228, 70)
        Me.Btn30Days.Name = "Btn30Days"
        Me.Btn30Days.Size = New System.Drawing.Size(66, 20)
        Me.Btn30Days.TabIndex = 365
        Me.Btn30Days.Text = "30 day(s)"
        Me.Btn30Days.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.Panel8.Controls.Add(Me.TableLayoutPanel1)
        Me.Panel8.Location = New System.Drawing.Point(916, 645)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(268, 31)
        Me.Panel8.TabIndex = 367
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Panel9, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel10, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel11, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel12, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 31.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(268, 31)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'BtnSearch
        '
        Me.BtnSearch.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.BtnSearch.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnSearch.FlatAppearance.BorderSize = 0
        Me.BtnSearch.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnSearch.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.BtnSearch.ForeColor = System.Drawing.Color.White
        Me.BtnSearch.Image = ImageResources.IconSearch24
        Me.BtnSearch.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSearch.Location = New System.Drawing.Point(708, 32)
        Me.BtnSearch.Name = "BtnSearch"
        Me.BtnSearch.Size = New System.Drawing.Size(80, 35)
        Me.BtnSearch.TabIndex = 350
        Me.BtnSearch.Text = "Search"
        Me.BtnSearch.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnSearch.UseVisualStyleBackColor = False
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.Panel6.Location = New System.Drawing.Point(-2, 676)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(1190, 5)
        Me.Panel6.TabIndex = 366
        '
        'BtnYesterday
        '
        Me.BtnYesterday.BackColor = System.Drawing.Color.LightGray
        Me.BtnYesterday.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnYesterday.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.BtnYesterday.Location = New System.Drawing.Point(84, 70)
        Me.BtnYesterday.Name = "BtnYesterday"
        Me.BtnYesterday.Size = New System.Drawing.Size(66, 20)
        Me.BtnYesterday.TabIndex = 363
        Me.BtnYesterday.Text = "Yesterday"
        Me.BtnYesterday.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Btn7Days
        '
        Me.Btn7Days.BackColor = System.Drawing.Color.LightGray
        Me.Btn7Days.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn7Days.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Btn7Days.Location = New System.Drawing.Point(156, 70)
        Me.Btn7Days.Name = "Btn7Days"
        Me.Btn7Days.Size = New System.Drawing.Size(66, 20)
        Me.Btn7Days.TabIndex = 362
        Me.Btn7Days.Text = "7 day(s)"
        Me.Btn7Days.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblAvgSale
        '
        Me.LblAvgSale.AutoSize = True
        Me.LblAvgSale.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LblAvgSale.ForeColor = System.Drawing.Color.DimGray
        Me.LblAvgSale.Location = New System.Drawing.Point(10, 652)
        Me.LblAvgSale.Name = "LblAvgSale"
        Me.LblAvgSale.Size = New System.Drawing.Size(167, 15)
        Me.LblAvgSale.TabIndex = 352
        Me.LblAvgSale.Text = "Avg. Supplier Purchase : 0.00"
        '
        'BackgroundSearch
        '
        Me.BackgroundSearch.WorkerSupportsCancellation = True
        '
        'BtnToday
        '
        Me.BtnToday.BackColor = System.Drawing.Color.LightGray
        Me.BtnToday.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnToday.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.BtnToday.Location = New System.Drawing.Point(12, 70)
        Me.BtnToday.Name = "BtnToday"
        Me.BtnToday.Size = New System.Drawing.Size(66, 20)
        Me.BtnToday.TabIndex = 364
        Me.BtnToday.Text = "Today"
        Me.BtnToday.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.Panel5.Controls.Add(Me.LblTotal)
        Me.Panel5.Location = New System.Drawing.Point(916, 5)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(268, 31)
        Me.Panel5.TabIndex = 358
        '
        'ImageNoRecords
        '
        Me.ImageNoRecords.Image = ImageResources.IconNoResult
        Me.ImageNoRecords.Location = New System.Drawing.Point(493, 213)
        Me.ImageNoRecords.Name = "ImageNoRecords"
        Me.ImageNoRecords.Size = New System.Drawing.Size(176, 110)
        Me.ImageNoRecords.TabIndex = 179
        Me.ImageNoRecords.TabStop = False
        '
        'ImageLoading
        '
        Me.ImageLoading.Image = ImageResources.IconLoading
        Me.ImageLoading.Location = New System.Drawing.Point(556, 243)
        Me.ImageLoading.Name = "ImageLoading"
        Me.ImageLoading.Size = New System.Drawing.Size(50, 50)
        Me.ImageLoading.TabIndex = 180
        Me.ImageLoading.TabStop = False
        Me.ImageLoading.Visible = False
        '
        'SupplierPurchaseSummaryForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1184, 681)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.DtpFrom)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.GroupBoxData)
        Me.Controls.Add(Me.DtpUpto)
        Me.Controls.Add(Me.BtnReset)
        Me.Controls.Add(Me.LblClientCount)
        Me.Controls.Add(Me.Btn30Days)
        Me.Controls.Add(Me.Panel8)
        Me.Controls.Add(Me.BtnSearch)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.BtnYesterday)
        Me.Controls.Add(Me.Btn7Days)
        Me.Controls.Add(Me.LblAvgSale)
        Me.Controls.Add(Me.BtnToday)
        Me.Controls.Add(Me.TxtKeyword)
        Me.Controls.Add(Me.Panel5)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SupplierPurchaseSummaryForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Supplierwise Purchase Summary - Report"
        Me.GroupBoxData.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel12.ResumeLayout(False)
        Me.Panel11.ResumeLayout(False)
        Me.Panel10.ResumeLayout(False)
        Me.Panel9.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        CType(Me.ImageLoading, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageNoRecords, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BtnPrint, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BtnEmail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BtnExportPdf, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BtnExcelExport, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Panel4 As Panel
    Friend WithEvents DtpFrom As DateTimePicker
    Friend WithEvents Label10 As Label
    Friend WithEvents Label24 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents GroupBoxData As GroupBox
    Friend WithEvents ImageLoading As PictureBox
    Friend WithEvents ImageNoRecords As PictureBox
    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents SerialNo As DataGridViewTextBoxColumn
    Friend WithEvents IType As DataGridViewTextBoxColumn
    Friend WithEvents InvoiceNo As DataGridViewTextBoxColumn
    Friend WithEvents TranDate As DataGridViewTextBoxColumn
    Friend WithEvents Qty As DataGridViewTextBoxColumn
    Friend WithEvents Price As DataGridViewTextBoxColumn
    Friend WithEvents Discount As DataGridViewTextBoxColumn
    Friend WithEvents Tax As DataGridViewTextBoxColumn
    Friend WithEvents Cess As DataGridViewTextBoxColumn
    Friend WithEvents Amount As DataGridViewTextBoxColumn
    Friend WithEvents DtpUpto As DateTimePicker
    Friend WithEvents BtnReset As Button
    Friend WithEvents LblTotal As Label
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents TxtKeyword As TextBox
    Friend WithEvents Panel12 As Panel
    Friend WithEvents BtnExcelExport As PictureBox
    Friend WithEvents Panel11 As Panel
    Friend WithEvents BtnExportPdf As PictureBox
    Friend WithEvents Panel10 As Panel
    Friend WithEvents BtnEmail As PictureBox
    Friend WithEvents Panel9 As Panel
    Friend WithEvents BtnPrint As PictureBox
    Friend WithEvents LblClientCount As Label
    Friend WithEvents Btn30Days As Label
    Friend WithEvents Panel8 As Panel
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents BtnSearch As Button
    Friend WithEvents Panel6 As Panel
    Friend WithEvents BtnYesterday As Label
    Friend WithEvents Btn7Days As Label
    Friend WithEvents LblAvgSale As Label
    Friend WithEvents BackgroundSearch As System.ComponentModel.BackgroundWorker
    Friend WithEvents BtnToday As Label
    Friend WithEvents Panel5 As Panel
End Class
