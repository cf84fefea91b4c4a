<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SearchPurchaseReturnsForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SearchPurchaseReturnsForm))
        Me.BackgroundSearch = New System.ComponentModel.BackgroundWorker()
        Me.GroupBoxData = New System.Windows.Forms.GroupBox()
        Me.ImageLoading = New System.Windows.Forms.PictureBox()
        Me.ImageNoRecords = New System.Windows.Forms.PictureBox()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.ColSerialNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSupplier = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPBillNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPurchaseDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSubTotal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCgst = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSgst = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColIgst = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDiscountAmt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColShipping = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColRoundOff = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColTotalAmt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColRemarks = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ChkBillNo = New System.Windows.Forms.CheckBox()
        Me.ChkSupplierName = New System.Windows.Forms.CheckBox()
        Me.LblMask = New System.Windows.Forms.Label()
        Me.TxtKeyword = New System.Windows.Forms.TextBox()
        Me.DtpUpto = New System.Windows.Forms.DateTimePicker()
        Me.DtpFrom = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.BtnReset = New System.Windows.Forms.Button()
        Me.BtnSearch = New System.Windows.Forms.Button()
        Me.BtnExport = New System.Windows.Forms.LinkLabel()
        Me.GroupBoxData.SuspendLayout()
        CType(Me.ImageLoading, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageNoRecords, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'BackgroundSearch
        '
        Me.BackgroundSearch.WorkerSupportsCancellation = True
        '
        'GroupBoxData
        '
        Me.GroupBoxData.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxData.Controls.Add(Me.ImageLoading)
        Me.GroupBoxData.Controls.Add(Me.ImageNoRecords)
        Me.GroupBoxData.Controls.Add(Me.DataGridView1)
        Me.GroupBoxData.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.GroupBoxData.Location = New System.Drawing.Point(12, 173)
        Me.GroupBoxData.Name = "GroupBoxData"
        Me.GroupBoxData.Size = New System.Drawing.Size(1126, 496)
        Me.GroupBoxData.TabIndex = 162
        Me.GroupBoxData.TabStop = False
        Me.GroupBoxData.Text = "Search Result(s)"
        '
        'ImageLoading
        '
        Me.ImageLoading.Image = Global.ImageResources.IconLoading
        Me.ImageLoading.Location = New System.Drawing.Point(538, 223)
        Me.ImageLoading.Name = "ImageLoading"
        Me.ImageLoading.Size = New System.Drawing.Size(50, 50)
        Me.ImageLoading.TabIndex = 172
        Me.ImageLoading.TabStop = False
        Me.ImageLoading.Visible = False
        '
        'ImageNoRecords
        '
        Me.ImageNoRecords.Image = Global.ImageResources.IconNoResult
        Me.ImageNoRecords.Location = New System.Drawing.Point(475, 193)
        Me.ImageNoRecords.Name = "ImageNoRecords"
        Me.ImageNoRecords.Size = New System.Drawing.Size(176, 110)
        Me.ImageNoRecords.TabIndex = 171
        Me.ImageNoRecords.TabStop = False
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeColumns = False
        Me.DataGridView1.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.DataGridView1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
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
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColSerialNo, Me.ColType, Me.ColSupplier, Me.ColPBillNo, Me.ColPurchaseDate, Me.ColSubTotal, Me.ColCgst, Me.ColSgst, Me.ColIgst, Me.ColDiscountAmt, Me.ColShipping, Me.ColRoundOff, Me.ColTotalAmt, Me.ColRemarks})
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
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridView1.ShowCellErrors = False
        Me.DataGridView1.ShowCellToolTips = False
        Me.DataGridView1.ShowEditingIcon = False
        Me.DataGridView1.ShowRowErrors = False
        Me.DataGridView1.Size = New System.Drawing.Size(1114, 468)
        Me.DataGridView1.TabIndex = 2
        Me.DataGridView1.TabStop = False
        '
        'ColSerialNo
        '
        Me.ColSerialNo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ColSerialNo.FillWeight = 50.0!
        Me.ColSerialNo.HeaderText = "S. No."
        Me.ColSerialNo.Name = "SerialNo"
        Me.ColSerialNo.ReadOnly = True
        Me.ColSerialNo.Width = 65
        '
        'ColType
        '
        Me.ColType.DataPropertyName = "ReturnType"
        Me.ColType.HeaderText = "Type"
        Me.ColType.Name = "Type"
        Me.ColType.ReadOnly = True
        '
        'ColSupplier
        '
        Me.ColSupplier.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ColSupplier.DataPropertyName = "CompanyName"
        Me.ColSupplier.HeaderText = "Supplier"
        Me.ColSupplier.Name = "Supplier"
        Me.ColSupplier.ReadOnly = True
        Me.ColSupplier.Width = 200
        '
        'ColPBillNo
        '
        Me.ColPBillNo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ColPBillNo.DataPropertyName = "RBillNo"
        Me.ColPBillNo.HeaderText = "Bill No."
        Me.ColPBillNo.Name = "PBillNo"
        Me.ColPBillNo.ReadOnly = True
        Me.ColPBillNo.Width = 105
        '
        'ColPurchaseDate
        '
        Me.ColPurchaseDate.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ColPurchaseDate.DataPropertyName = "ReturnDate"
        DataGridViewCellStyle4.Format = "dd-MMM-yyyy"
        Me.ColPurchaseDate.DefaultCellStyle = DataGridViewCellStyle4
        Me.ColPurchaseDate.HeaderText = "Date"
        Me.ColPurchaseDate.Name = "PurchaseDate"
        Me.ColPurchaseDate.ReadOnly = True
        Me.ColPurchaseDate.Width = 105
        '
        'ColSubTotal
        '
        Me.ColSubTotal.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ColSubTotal.DataPropertyName = "SubTotal"
        DataGridViewCellStyle5.Format = "C2"
        DataGridViewCellStyle5.NullValue = Nothing
        Me.ColSubTotal.DefaultCellStyle = DataGridViewCellStyle5
        Me.ColSubTotal.HeaderText = "SubTotal"
        Me.ColSubTotal.Name = "SubTotal"
        Me.ColSubTotal.ReadOnly = True
        '
        'ColCgst
        '
        Me.ColCgst.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ColCgst.DataPropertyName = "CGST"
        DataGridViewCellStyle6.Format = "C2"
        DataGridViewCellStyle6.NullValue = Nothing
        Me.ColCgst.DefaultCellStyle = DataGridViewCellStyle6
        Me.ColCgst.HeaderText = "CGST"
        Me.ColCgst.Name = "CGST"
        Me.ColCgst.ReadOnly = True
        '
        'ColSgst
        '
        Me.ColSgst.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ColSgst.DataPropertyName = "SGST"
        DataGridViewCellStyle7.Format = "C2"
        Me.ColSgst.DefaultCellStyle = DataGridViewCellStyle7
        Me.ColSgst.HeaderText = "SGST"
        Me.ColSgst.Name = "SGST"
        Me.ColSgst.ReadOnly = True
        '
        'ColIgst
        '
        Me.ColIgst.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ColIgst.DataPropertyName = "IGST"
        DataGridViewCellStyle8.Format = "C2"
        Me.ColIgst.DefaultCellStyle = DataGridViewCellStyle8
        Me.ColIgst.HeaderText = "IGST"
        Me.ColIgst.Name = "IGST"
        Me.ColIgst.ReadOnly = True
        '
        'ColDiscountAmt
        '
        Me.ColDiscountAmt.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ColDiscountAmt.DataPropertyName = "DiscountAmt"
        DataGridViewCellStyle9.Format = "C2"
        Me.ColDiscountAmt.DefaultCellStyle = DataGridViewCellStyle9
        Me.ColDiscountAmt.HeaderText = "Disc. Amt"
        Me.ColDiscountAmt.Name = "DiscountAmt"
        Me.ColDiscountAmt.ReadOnly = True
        Me.ColDiscountAmt.Width = 105
        '
        'ColShipping
        '
        Me.ColShipping.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ColShipping.DataPropertyName = "ShippingAmt"
        DataGridViewCellStyle10.Format = "C2"
        Me.ColShipping.DefaultCellStyle = DataGridViewCellStyle10
        Me.ColShipping.HeaderText = "Shipp. Amt"
        Me.ColShipping.Name = "Shipping"
        Me.ColShipping.ReadOnly = True
        Me.ColShipping.Width = 105
        '
        'ColRoundOff
        '
        Me.ColRoundOff.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ColRoundOff.DataPropertyName = "RoundOff"
        DataGridViewCellStyle11.Format = "C2"
        Me.ColRoundOff.DefaultCellStyle = DataGridViewCellStyle11
        Me.ColRoundOff.HeaderText = "Round Off"
        Me.ColRoundOff.Name = "RoundOff"
        Me.ColRoundOff.ReadOnly = True
        '
        'ColTotalAmt
        '
        Me.ColTotalAmt.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ColTotalAmt.DataPropertyName = "TotalAmount"
        DataGridViewCellStyle12.Format = "C2"
        Me.ColTotalAmt.DefaultCellStyle = DataGridViewCellStyle12
        Me.ColTotalAmt.HeaderText = "Total Amt"
        Me.ColTotalAmt.Name = "TotalAmt"
        Me.ColTotalAmt.ReadOnly = True
        '
        'ColRemarks
        '
        Me.ColRemarks.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ColRemarks.DataPropertyName = "Remarks"
        Me.ColRemarks.HeaderText = "Remarks"
        Me.ColRemarks.Name = "Remarks"
        Me.ColRemarks.ReadOnly = True
        Me.ColRemarks.Width = 200
        '
        'ChkBillNo
        '
        Me.ChkBillNo.AutoSize = True
        Me.ChkBillNo.Checked = True
        Me.ChkBillNo.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkBillNo.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.ChkBillNo.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ChkBillNo.Location = New System.Drawing.Point(1010, 58)
        Me.ChkBillNo.Name = "chkbillno"
        Me.ChkBillNo.Size = New System.Drawing.Size(98, 17)
        Me.ChkBillNo.TabIndex = 2
        Me.ChkBillNo.Text = "Return Bill No"
        Me.ChkBillNo.UseVisualStyleBackColor = True
        '
        'ChkSupplierName
        '
        Me.ChkSupplierName.AutoSize = True
        Me.ChkSupplierName.Checked = True
        Me.ChkSupplierName.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkSupplierName.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.ChkSupplierName.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ChkSupplierName.Location = New System.Drawing.Point(903, 58)
        Me.ChkSupplierName.Name = "chksuppname"
        Me.ChkSupplierName.Size = New System.Drawing.Size(101, 17)
        Me.ChkSupplierName.TabIndex = 1
        Me.ChkSupplierName.Text = "Supplier Name"
        Me.ChkSupplierName.UseVisualStyleBackColor = True
        '
        'LblMask
        '
        Me.LblMask.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblMask.AutoSize = True
        Me.LblMask.BackColor = System.Drawing.Color.White
        Me.LblMask.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.LblMask.ForeColor = System.Drawing.Color.DarkGray
        Me.LblMask.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblMask.Location = New System.Drawing.Point(897, 29)
        Me.LblMask.Name = "lblmask"
        Me.LblMask.Size = New System.Drawing.Size(209, 17)
        Me.LblMask.TabIndex = 150
        Me.LblMask.Text = "Supplier Name or Return Bill No"
        '
        'TxtKeyword
        '
        Me.TxtKeyword.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtKeyword.BackColor = System.Drawing.SystemColors.Window
        Me.TxtKeyword.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!)
        Me.TxtKeyword.Location = New System.Drawing.Point(12, 22)
        Me.TxtKeyword.MaxLength = 30
        Me.TxtKeyword.Name = "txtkeyword"
        Me.TxtKeyword.Size = New System.Drawing.Size(1099, 30)
        Me.TxtKeyword.TabIndex = 0
        '
        'DtpUpto
        '
        Me.DtpUpto.CustomFormat = "dd-MMMM-yyyy"
        Me.DtpUpto.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtpUpto.Location = New System.Drawing.Point(403, 96)
        Me.DtpUpto.Name = "dtpupto"
        Me.DtpUpto.Size = New System.Drawing.Size(210, 23)
        Me.DtpUpto.TabIndex = 4
        '
        'DtpFrom
        '
        Me.DtpFrom.CustomFormat = "dd-MMMM-yyyy"
        Me.DtpFrom.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtpFrom.Location = New System.Drawing.Point(64, 96)
        Me.DtpFrom.Name = "dtpfrom"
        Me.DtpFrom.Size = New System.Drawing.Size(210, 23)
        Me.DtpFrom.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 102)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(35, 15)
        Me.Label1.TabIndex = 146
        Me.Label1.Text = "From"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(339, 102)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(33, 15)
        Me.Label24.TabIndex = 145
        Me.Label24.Text = "Upto"
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.ChkBillNo)
        Me.GroupBox1.Controls.Add(Me.ChkSupplierName)
        Me.GroupBox1.Controls.Add(Me.LblMask)
        Me.GroupBox1.Controls.Add(Me.TxtKeyword)
        Me.GroupBox1.Controls.Add(Me.BtnReset)
        Me.GroupBox1.Controls.Add(Me.BtnSearch)
        Me.GroupBox1.Controls.Add(Me.DtpUpto)
        Me.GroupBox1.Controls.Add(Me.DtpFrom)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label24)
        Me.GroupBox1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1126, 140)
        Me.GroupBox1.TabIndex = 161
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Search criteria"
        '
        'BtnReset
        '
        Me.BtnReset.BackColor = System.Drawing.Color.Red
        Me.BtnReset.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnReset.FlatAppearance.BorderSize = 0
        Me.BtnReset.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnReset.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.BtnReset.ForeColor = System.Drawing.Color.White
        Me.BtnReset.Image = Global.ImageResources.IconRestart24
        Me.BtnReset.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnReset.Location = New System.Drawing.Point(1031, 88)
        Me.BtnReset.Name = "btnreset"
        Me.BtnReset.Size = New System.Drawing.Size(80, 40)
        Me.BtnReset.TabIndex = 6
        Me.BtnReset.Text = "Reset"
        Me.BtnReset.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnReset.UseVisualStyleBackColor = False
        '
        'BtnSearch
        '
        Me.BtnSearch.BackColor = System.Drawing.Color.Green
        Me.BtnSearch.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnSearch.FlatAppearance.BorderSize = 0
        Me.BtnSearch.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnSearch.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.BtnSearch.ForeColor = System.Drawing.Color.White
        Me.BtnSearch.Image = Global.ImageResources.IconSearch24
        Me.BtnSearch.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSearch.Location = New System.Drawing.Point(945, 88)
        Me.BtnSearch.Name = "btnsearch"
        Me.BtnSearch.Size = New System.Drawing.Size(80, 40)
        Me.BtnSearch.TabIndex = 5
        Me.BtnSearch.Text = "Search"
        Me.BtnSearch.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnSearch.UseVisualStyleBackColor = False
        '
        'BtnExport
        '
        Me.BtnExport.AutoSize = True
        Me.BtnExport.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnExport.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.BtnExport.Location = New System.Drawing.Point(1039, 155)
        Me.BtnExport.Name = "btnexport"
        Me.BtnExport.Size = New System.Drawing.Size(99, 19)
        Me.BtnExport.TabIndex = 163
        Me.BtnExport.TabStop = True
        Me.BtnExport.Text = "Export To Excel"
        Me.BtnExport.Visible = False
        '
        'SearchPurchaseReturnsForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1150, 681)
        Me.Controls.Add(Me.BtnExport)
        Me.Controls.Add(Me.GroupBoxData)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmreportsearchpurchasereturns"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Search Purchase Returns - Report"
        Me.GroupBoxData.ResumeLayout(False)
        CType(Me.ImageLoading, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageNoRecords, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BackgroundSearch As System.ComponentModel.BackgroundWorker
    Friend WithEvents GroupBoxData As System.Windows.Forms.GroupBox
    Friend WithEvents ChkBillNo As System.Windows.Forms.CheckBox
    Friend WithEvents ChkSupplierName As System.Windows.Forms.CheckBox
    Friend WithEvents LblMask As System.Windows.Forms.Label
    Friend WithEvents TxtKeyword As System.Windows.Forms.TextBox
    Friend WithEvents BtnReset As System.Windows.Forms.Button
    Friend WithEvents BtnSearch As System.Windows.Forms.Button
    Friend WithEvents DtpUpto As System.Windows.Forms.DateTimePicker
    Friend WithEvents DtpFrom As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents ImageLoading As System.Windows.Forms.PictureBox
    Friend WithEvents ImageNoRecords As System.Windows.Forms.PictureBox
    Friend WithEvents ColSerialNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSupplier As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColPBillNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColPurchaseDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSubTotal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCgst As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSgst As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColIgst As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColDiscountAmt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColShipping As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColRoundOff As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColTotalAmt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColRemarks As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BtnExport As System.Windows.Forms.LinkLabel
End Class
