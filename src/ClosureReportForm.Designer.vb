<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ClosureReportForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ClosureReportForm))
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Btn30days = New System.Windows.Forms.Label()
        Me.BtnToday = New System.Windows.Forms.Label()
        Me.BtnYesterday = New System.Windows.Forms.Label()
        Me.Btn7Days = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DtpFrom = New System.Windows.Forms.DateTimePicker()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.DtpUpto = New System.Windows.Forms.DateTimePicker()
        Me.BtnReset = New System.Windows.Forms.Button()
        Me.BtnSearch = New System.Windows.Forms.Button()
        Me.LblWalletAmt = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.LblCardAmt = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.LblCashAmt = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.BtnPrint = New System.Windows.Forms.Button()
        Me.LblTotalQty = New System.Windows.Forms.Label()
        Me.LblCgstAmt = New System.Windows.Forms.Label()
        Me.LblTotalAmt = New System.Windows.Forms.Label()
        Me.BackgroundSearch = New System.ComponentModel.BackgroundWorker()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.ImageLoading = New System.Windows.Forms.PictureBox()
        Me.ImageNoRecords = New System.Windows.Forms.PictureBox()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.ItemName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Qty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SalePrice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Amount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LblQty = New System.Windows.Forms.Label()
        Me.LblTotalSales = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.GroupBox2.SuspendLayout()
        CType(Me.ImageLoading, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageNoRecords, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.Panel2.Location = New System.Drawing.Point(-242, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1200, 5)
        Me.Panel2.TabIndex = 251
        '
        'Btn30days
        '
        Me.Btn30days.BackColor = System.Drawing.Color.LightGray
        Me.Btn30days.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn30days.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Btn30days.Location = New System.Drawing.Point(240, 70)
        Me.Btn30days.Name = "btn30days"
        Me.Btn30days.Size = New System.Drawing.Size(66, 20)
        Me.Btn30days.TabIndex = 302
        Me.Btn30days.Text = "30 day(s)"
        Me.Btn30days.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BtnToday
        '
        Me.BtnToday.BackColor = System.Drawing.Color.LightGray
        Me.BtnToday.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnToday.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.BtnToday.Location = New System.Drawing.Point(24, 70)
        Me.BtnToday.Name = "btntoday"
        Me.BtnToday.Size = New System.Drawing.Size(66, 20)
        Me.BtnToday.TabIndex = 301
        Me.BtnToday.Text = "Today"
        Me.BtnToday.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BtnYesterday
        '
        Me.BtnYesterday.BackColor = System.Drawing.Color.LightGray
        Me.BtnYesterday.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnYesterday.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.BtnYesterday.Location = New System.Drawing.Point(96, 70)
        Me.BtnYesterday.Name = "btnyesterday"
        Me.BtnYesterday.Size = New System.Drawing.Size(66, 20)
        Me.BtnYesterday.TabIndex = 300
        Me.BtnYesterday.Text = "Yesterday"
        Me.BtnYesterday.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Btn7Days
        '
        Me.Btn7Days.BackColor = System.Drawing.Color.LightGray
        Me.Btn7Days.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn7Days.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Btn7Days.Location = New System.Drawing.Point(168, 70)
        Me.Btn7Days.Name = "btn7days"
        Me.Btn7Days.Size = New System.Drawing.Size(66, 20)
        Me.Btn7Days.TabIndex = 299
        Me.Btn7Days.Text = "7 day(s)"
        Me.Btn7Days.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label1.Location = New System.Drawing.Point(22, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(35, 15)
        Me.Label1.TabIndex = 296
        Me.Label1.Text = "From"
        '
        'DtpFrom
        '
        Me.DtpFrom.CustomFormat = "dd-MMMM-yyyy"
        Me.DtpFrom.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.DtpFrom.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtpFrom.Location = New System.Drawing.Point(25, 38)
        Me.DtpFrom.Name = "dtpfrom"
        Me.DtpFrom.Size = New System.Drawing.Size(200, 23)
        Me.DtpFrom.TabIndex = 297
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label24.Location = New System.Drawing.Point(243, 20)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(33, 15)
        Me.Label24.TabIndex = 295
        Me.Label24.Text = "Upto"
        '
        'DtpUpto
        '
        Me.DtpUpto.CustomFormat = "dd-MMMM-yyyy"
        Me.DtpUpto.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.DtpUpto.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtpUpto.Location = New System.Drawing.Point(246, 38)
        Me.DtpUpto.Name = "dtpupto"
        Me.DtpUpto.Size = New System.Drawing.Size(200, 23)
        Me.DtpUpto.TabIndex = 298
        '
        'BtnReset
        '
        Me.BtnReset.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.BtnReset.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnReset.FlatAppearance.BorderSize = 0
        Me.BtnReset.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnReset.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.BtnReset.ForeColor = System.Drawing.Color.White
        Me.BtnReset.Image = Global.ImageResources.IconRestart24
        Me.BtnReset.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnReset.Location = New System.Drawing.Point(603, 33)
        Me.BtnReset.Name = "btnreset"
        Me.BtnReset.Size = New System.Drawing.Size(80, 35)
        Me.BtnReset.TabIndex = 304
        Me.BtnReset.Text = "Reset"
        Me.BtnReset.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnReset.UseVisualStyleBackColor = False
        '
        'BtnSearch
        '
        Me.BtnSearch.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.BtnSearch.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnSearch.FlatAppearance.BorderSize = 0
        Me.BtnSearch.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnSearch.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.BtnSearch.ForeColor = System.Drawing.Color.White
        Me.BtnSearch.Image = Global.ImageResources.IconSearch24
        Me.BtnSearch.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSearch.Location = New System.Drawing.Point(503, 33)
        Me.BtnSearch.Name = "btnsearch"
        Me.BtnSearch.Size = New System.Drawing.Size(80, 35)
        Me.BtnSearch.TabIndex = 303
        Me.BtnSearch.Text = "Search"
        Me.BtnSearch.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnSearch.UseVisualStyleBackColor = False
        '
        'LblWalletAmt
        '
        Me.LblWalletAmt.Font = New System.Drawing.Font("Segoe UI", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblWalletAmt.Location = New System.Drawing.Point(245, 580)
        Me.LblWalletAmt.Name = "lblwalletamt"
        Me.LblWalletAmt.Size = New System.Drawing.Size(100, 15)
        Me.LblWalletAmt.TabIndex = 322
        Me.LblWalletAmt.Text = "0.00"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label7.Location = New System.Drawing.Point(181, 580)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(52, 15)
        Me.Label7.TabIndex = 321
        Me.Label7.Text = "WALLET"
        '
        'LblCardAmt
        '
        Me.LblCardAmt.Font = New System.Drawing.Font("Segoe UI", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCardAmt.Location = New System.Drawing.Point(75, 603)
        Me.LblCardAmt.Name = "lblcardamt"
        Me.LblCardAmt.Size = New System.Drawing.Size(100, 15)
        Me.LblCardAmt.TabIndex = 320
        Me.LblCardAmt.Text = "0.00"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label5.Location = New System.Drawing.Point(11, 603)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(39, 15)
        Me.Label5.TabIndex = 319
        Me.Label5.Text = "CARD"
        '
        'LblCashAmt
        '
        Me.LblCashAmt.Font = New System.Drawing.Font("Segoe UI", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCashAmt.Location = New System.Drawing.Point(75, 580)
        Me.LblCashAmt.Name = "lblcashamt"
        Me.LblCashAmt.Size = New System.Drawing.Size(100, 15)
        Me.LblCashAmt.TabIndex = 318
        Me.LblCashAmt.Text = "0.00"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label3.Location = New System.Drawing.Point(11, 580)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(38, 15)
        Me.Label3.TabIndex = 317
        Me.Label3.Text = "CASH"
        '
        'BtnCancel
        '
        Me.BtnCancel.BackColor = System.Drawing.Color.Gainsboro
        Me.BtnCancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnCancel.FlatAppearance.BorderSize = 0
        Me.BtnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCancel.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCancel.ForeColor = System.Drawing.Color.Black
        Me.BtnCancel.Image = Global.ImageResources.IconDeleteBlack18
        Me.BtnCancel.Location = New System.Drawing.Point(0, 624)
        Me.BtnCancel.Name = "btncancel"
        Me.BtnCancel.Size = New System.Drawing.Size(358, 47)
        Me.BtnCancel.TabIndex = 316
        Me.BtnCancel.Text = "     Close"
        Me.BtnCancel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnCancel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnCancel.UseVisualStyleBackColor = False
        '
        'BtnPrint
        '
        Me.BtnPrint.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.BtnPrint.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnPrint.FlatAppearance.BorderSize = 0
        Me.BtnPrint.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnPrint.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnPrint.ForeColor = System.Drawing.Color.White
        Me.BtnPrint.Image = Global.ImageResources.IconPrintWhite18
        Me.BtnPrint.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnPrint.Location = New System.Drawing.Point(358, 624)
        Me.BtnPrint.Name = "btnprint"
        Me.BtnPrint.Size = New System.Drawing.Size(358, 47)
        Me.BtnPrint.TabIndex = 315
        Me.BtnPrint.Text = "     Print"
        Me.BtnPrint.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnPrint.UseVisualStyleBackColor = False
        '
        'LblTotalQty
        '
        Me.LblTotalQty.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTotalQty.Location = New System.Drawing.Point(75, 528)
        Me.LblTotalQty.Name = "lbltotalqty"
        Me.LblTotalQty.Size = New System.Drawing.Size(344, 15)
        Me.LblTotalQty.TabIndex = 313
        Me.LblTotalQty.Text = "0.00"
        '
        'LblCgstAmt
        '
        Me.LblCgstAmt.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCgstAmt.ForeColor = System.Drawing.Color.Gray
        Me.LblCgstAmt.Location = New System.Drawing.Point(494, 580)
        Me.LblCgstAmt.Name = "lblcgstamt"
        Me.LblCgstAmt.Size = New System.Drawing.Size(195, 15)
        Me.LblCgstAmt.TabIndex = 311
        Me.LblCgstAmt.Text = "Tax : 0.00"
        Me.LblCgstAmt.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LblTotalAmt
        '
        Me.LblTotalAmt.Font = New System.Drawing.Font("Segoe UI", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTotalAmt.ForeColor = System.Drawing.Color.Green
        Me.LblTotalAmt.Location = New System.Drawing.Point(435, 529)
        Me.LblTotalAmt.Margin = New System.Windows.Forms.Padding(3, 0, 1, 0)
        Me.LblTotalAmt.Name = "lbltotalamt"
        Me.LblTotalAmt.Size = New System.Drawing.Size(269, 47)
        Me.LblTotalAmt.TabIndex = 306
        Me.LblTotalAmt.Text = "0.00"
        Me.LblTotalAmt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BackgroundSearch
        '
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.ImageLoading)
        Me.GroupBox2.Controls.Add(Me.ImageNoRecords)
        Me.GroupBox2.Controls.Add(Me.DataGridView1)
        Me.GroupBox2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 106)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(692, 420)
        Me.GroupBox2.TabIndex = 305
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Item(s)"
        '
        'ImageLoading
        '
        Me.ImageLoading.Image = Global.ImageResources.IconLoading
        Me.ImageLoading.Location = New System.Drawing.Point(322, 186)
        Me.ImageLoading.Name = "ImageLoading"
        Me.ImageLoading.Size = New System.Drawing.Size(50, 50)
        Me.ImageLoading.TabIndex = 152
        Me.ImageLoading.TabStop = False
        Me.ImageLoading.Visible = False
        '
        'ImageNoRecords
        '
        Me.ImageNoRecords.Image = Global.ImageResources.IconNoResult
        Me.ImageNoRecords.Location = New System.Drawing.Point(258, 155)
        Me.ImageNoRecords.Name = "ImageNoRecords"
        Me.ImageNoRecords.Size = New System.Drawing.Size(176, 110)
        Me.ImageNoRecords.TabIndex = 151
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
        Me.DataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView1.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridView1.CausesValidation = False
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
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ItemName, Me.Qty, Me.SalePrice, Me.Amount})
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
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.ShowCellErrors = False
        Me.DataGridView1.ShowCellToolTips = False
        Me.DataGridView1.ShowEditingIcon = False
        Me.DataGridView1.ShowRowErrors = False
        Me.DataGridView1.Size = New System.Drawing.Size(680, 392)
        Me.DataGridView1.TabIndex = 1
        Me.DataGridView1.TabStop = False
        '
        'ItemName
        '
        Me.ItemName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ItemName.DataPropertyName = "ItemName"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.ItemName.DefaultCellStyle = DataGridViewCellStyle4
        Me.ItemName.FillWeight = 369.5432!
        Me.ItemName.HeaderText = "Item Name"
        Me.ItemName.Name = "ItemName"
        Me.ItemName.ReadOnly = True
        Me.ItemName.Width = 359
        '
        'Qty
        '
        Me.Qty.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Qty.DataPropertyName = "Qty"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Padding = New System.Windows.Forms.Padding(0, 0, 10, 0)
        Me.Qty.DefaultCellStyle = DataGridViewCellStyle5
        Me.Qty.FillWeight = 10.15228!
        Me.Qty.HeaderText = "Qty"
        Me.Qty.Name = "Qty"
        Me.Qty.ReadOnly = True
        Me.Qty.Width = 75
        '
        'SalePrice
        '
        Me.SalePrice.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SalePrice.DataPropertyName = "SalePrice"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Padding = New System.Windows.Forms.Padding(0, 0, 10, 0)
        Me.SalePrice.DefaultCellStyle = DataGridViewCellStyle6
        Me.SalePrice.FillWeight = 10.15228!
        Me.SalePrice.HeaderText = "Sale Price"
        Me.SalePrice.Name = "SalePrice"
        Me.SalePrice.ReadOnly = True
        '
        'Amount
        '
        Me.Amount.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Amount.DataPropertyName = "TotalAmount"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Padding = New System.Windows.Forms.Padding(0, 0, 25, 0)
        Me.Amount.DefaultCellStyle = DataGridViewCellStyle7
        Me.Amount.FillWeight = 10.15228!
        Me.Amount.HeaderText = "Amount"
        Me.Amount.Name = "Amount"
        Me.Amount.ReadOnly = True
        Me.Amount.Width = 145
        '
        'LblQty
        '
        Me.LblQty.AutoSize = True
        Me.LblQty.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.LblQty.Location = New System.Drawing.Point(11, 528)
        Me.LblQty.Name = "lblqty"
        Me.LblQty.Size = New System.Drawing.Size(53, 15)
        Me.LblQty.TabIndex = 310
        Me.LblQty.Text = "Quantity"
        '
        'LblTotalSales
        '
        Me.LblTotalSales.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTotalSales.Location = New System.Drawing.Point(75, 553)
        Me.LblTotalSales.Name = "lbltotalsales"
        Me.LblTotalSales.Size = New System.Drawing.Size(344, 15)
        Me.LblTotalSales.TabIndex = 326
        Me.LblTotalSales.Text = "0.00"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label10.Location = New System.Drawing.Point(11, 553)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(56, 15)
        Me.Label10.TabIndex = 325
        Me.Label10.Text = "Total Sale"
        '
        'ClosureReportForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(716, 671)
        Me.Controls.Add(Me.LblTotalSales)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.LblWalletAmt)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.LblCardAmt)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.LblCashAmt)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.BtnPrint)
        Me.Controls.Add(Me.LblTotalQty)
        Me.Controls.Add(Me.LblCgstAmt)
        Me.Controls.Add(Me.LblQty)
        Me.Controls.Add(Me.LblTotalAmt)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.BtnReset)
        Me.Controls.Add(Me.BtnSearch)
        Me.Controls.Add(Me.Btn30days)
        Me.Controls.Add(Me.BtnToday)
        Me.Controls.Add(Me.BtnYesterday)
        Me.Controls.Add(Me.Btn7Days)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.DtpFrom)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.DtpUpto)
        Me.Controls.Add(Me.Panel2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmrestroclosurereport"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Closure Report"
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.ImageLoading, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageNoRecords, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Panel2 As Panel
    Friend WithEvents Btn30days As Label
    Friend WithEvents BtnToday As Label
    Friend WithEvents BtnYesterday As Label
    Friend WithEvents Btn7Days As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents DtpFrom As DateTimePicker
    Friend WithEvents Label24 As Label
    Friend WithEvents DtpUpto As DateTimePicker
    Friend WithEvents BtnReset As Button
    Friend WithEvents BtnSearch As Button
    Friend WithEvents LblWalletAmt As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents LblCardAmt As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents LblCashAmt As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents BtnCancel As Button
    Friend WithEvents BtnPrint As Button
    Friend WithEvents LblTotalQty As Label
    Friend WithEvents LblCgstAmt As Label
    Friend WithEvents LblTotalAmt As Label
    Friend WithEvents BackgroundSearch As System.ComponentModel.BackgroundWorker
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents ItemName As DataGridViewTextBoxColumn
    Friend WithEvents Qty As DataGridViewTextBoxColumn
    Friend WithEvents SalePrice As DataGridViewTextBoxColumn
    Friend WithEvents Amount As DataGridViewTextBoxColumn
    Friend WithEvents LblQty As Label
    Friend WithEvents ImageLoading As PictureBox
    Friend WithEvents ImageNoRecords As PictureBox
    Friend WithEvents LblTotalSales As Label
    Friend WithEvents Label10 As Label
End Class
