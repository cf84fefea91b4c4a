Partial Class QuotationForm
    Inherits System.Windows.Forms.Form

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(QuotationForm))
        Me.LblSign1 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.LblSign2 = New System.Windows.Forms.Label()
        Me.TxtProdDisc = New System.Windows.Forms.TextBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.TxtRemarks = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.TxtDeliveryTerms = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TxtCode = New System.Windows.Forms.TextBox()
        Me.LblTaggingText = New System.Windows.Forms.Label()
        Me.RbCode = New System.Windows.Forms.RadioButton()
        Me.RbTagging = New System.Windows.Forms.RadioButton()
        Me.TxtShippingAmt = New System.Windows.Forms.TextBox()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ModifyParticularToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LblShippingCurr = New System.Windows.Forms.Label()
        Me.ChkShipping = New System.Windows.Forms.CheckBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CmbClient = New System.Windows.Forms.ComboBox()
        Me.TxtClientGstin = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.CmbState = New System.Windows.Forms.ComboBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.RbClient = New System.Windows.Forms.RadioButton()
        Me.RbGuest = New System.Windows.Forms.RadioButton()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TxtMobile = New System.Windows.Forms.TextBox()
        Me.TxtClient = New System.Windows.Forms.TextBox()
        Me.LblClientNameMandatory = New System.Windows.Forms.Label()
        Me.LblClientName = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.CmbType = New System.Windows.Forms.ComboBox()
        Me.TxtAddress = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.PriceSelectLink = New System.Windows.Forms.LinkLabel()
        Me.DescriptionCaptionLabel = New System.Windows.Forms.Label()
        Me.ValidTillPicker = New System.Windows.Forms.DateTimePicker()
        Me.ErrorState = New System.Windows.Forms.PictureBox()
        Me.ErrorClient = New System.Windows.Forms.PictureBox()
        Me.ErrorMobile = New System.Windows.Forms.PictureBox()
        Me.LblMobileMandatory = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.DtpDate = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.SerialNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SessionColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.QuantityColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UoMColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PurchasePriceColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DiscountColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GstRateColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CessColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TotalPriceColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.AreaCalculatorLink = New System.Windows.Forms.LinkLabel()
        Me.AddItemButton = New System.Windows.Forms.PictureBox()
        Me.SearchItemButton = New System.Windows.Forms.PictureBox()
        Me.ErrorUoMIcon = New System.Windows.Forms.PictureBox()
        Me.SignLabel = New System.Windows.Forms.Label()
        Me.MrpTextBox = New System.Windows.Forms.TextBox()
        Me.UnitLabel = New System.Windows.Forms.Label()
        Me.AmountLabel = New System.Windows.Forms.Label()
        Me.TransactionsGrid = New System.Windows.Forms.DataGridView()
        Me.PurchaseDateColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ExtraColumnThree = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ExtraColumnFour = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UnitColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ExtraColumnSix = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ItemTaxCombo = New System.Windows.Forms.ComboBox()
        Me.ItemTaxCaptionLabel = New System.Windows.Forms.Label()
        Me.ItemsList = New System.Windows.Forms.ListBox()
        Me.ItemBox = New System.Windows.Forms.TextBox()
        Me.BarcodeLabel = New System.Windows.Forms.Label()
        Me.PriceInfoLabel = New System.Windows.Forms.Label()
        Me.CessCombo = New System.Windows.Forms.ComboBox()
        Me.CessCaptionLabel = New System.Windows.Forms.Label()
        Me.DiscountCalcIcon = New System.Windows.Forms.PictureBox()
        Me.SalePriceCalcIcon = New System.Windows.Forms.PictureBox()
        Me.UnitOfMeasureCombo = New System.Windows.Forms.ComboBox()
        Me.DescriptionLabel = New System.Windows.Forms.Label()
        Me.ProductDescriptionBox = New System.Windows.Forms.TextBox()
        Me.PictureBox7 = New System.Windows.Forms.PictureBox()
        Me.ErrorSalePrice = New System.Windows.Forms.PictureBox()
        Me.ErrorQty = New System.Windows.Forms.PictureBox()
        Me.ErrorProduct = New System.Windows.Forms.PictureBox()
        Me.BtnAdd = New System.Windows.Forms.Button()
        Me.TxtTotalPrice = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.SalePriceBox = New System.Windows.Forms.TextBox()
        Me.PriceCaptionLabel = New System.Windows.Forms.Label()
        Me.RateCaptionLabel = New System.Windows.Forms.Label()
        Me.QuantityBox = New System.Windows.Forms.TextBox()
        Me.QuantityCaptionLabel = New System.Windows.Forms.Label()
        Me.SecondaryGrid = New System.Windows.Forms.DataGridView()
        Me.FirstTextColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AmountColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.ReferenceCheck = New System.Windows.Forms.CheckBox()
        Me.ReferenceCombo = New System.Windows.Forms.ComboBox()
        Me.ReferenceBox = New System.Windows.Forms.TextBox()
        Me.HelpToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.RecurringButton = New System.Windows.Forms.Button()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.PrintButton = New System.Windows.Forms.Button()
        Me.CalcButton = New System.Windows.Forms.Button()
        Me.ReminderButton = New System.Windows.Forms.Button()
        Me.ProfitButton = New System.Windows.Forms.Button()
        Me.DocStatusLabel = New System.Windows.Forms.Label()
        Me.DiscountPercentSignLabel = New System.Windows.Forms.Label()
        Me.DiscountAllBox = New System.Windows.Forms.TextBox()
        Me.ApplyDiscountCheck = New System.Windows.Forms.CheckBox()
        Me.ShippingTaxCombo = New System.Windows.Forms.ComboBox()
        Me.ActionPanel = New System.Windows.Forms.Panel()
        Me.DiscountPercentLabel = New System.Windows.Forms.Label()
        Me.DocumentNoLabel = New System.Windows.Forms.Label()
        Me.ReferenceTypeLabel = New System.Windows.Forms.Label()
        Me.TaxPercentLabel = New System.Windows.Forms.Label()
        Me.ShippingAmountLabel = New System.Windows.Forms.Label()
        Me.DiscountAmountLabel = New System.Windows.Forms.Label()
        Me.DiscountAllSignLabel = New System.Windows.Forms.Label()
        Me.DiscountAllAmountBox = New System.Windows.Forms.TextBox()
        Me.DiscountOrLabel = New System.Windows.Forms.Label()
        Me.RightContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ItemwiseDiscountMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShippingTaxErrorIcon = New System.Windows.Forms.PictureBox()
        Me.DocReferenceErrorIcon = New System.Windows.Forms.PictureBox()
        Me.ErrorShipping = New System.Windows.Forms.PictureBox()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        CType(Me.ErrorState, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorClient, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorMobile, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.AddItemButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SearchItemButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorUoMIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TransactionsGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DiscountCalcIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SalePriceCalcIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorSalePrice, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorQty, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProduct, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SecondaryGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutPanel.SuspendLayout()
        Me.ActionPanel.SuspendLayout()
        Me.RightContextMenu.SuspendLayout()
        CType(Me.ShippingTaxErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DocReferenceErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorShipping, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LblSign1
        '
        Me.LblSign1.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.LblSign1.ForeColor = System.Drawing.Color.White
        Me.LblSign1.Location = New System.Drawing.Point(550, 37)
        Me.LblSign1.Name = "lblsign1"
        Me.LblSign1.Size = New System.Drawing.Size(30, 23)
        Me.LblSign1.TabIndex = 186
        Me.LblSign1.Text = "Rs."
        Me.LblSign1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.Label18.ForeColor = System.Drawing.Color.White
        Me.Label18.Location = New System.Drawing.Point(819, 37)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(30, 23)
        Me.Label18.TabIndex = 185
        Me.Label18.Text = "%"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblSign2
        '
        Me.LblSign2.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.LblSign2.ForeColor = System.Drawing.Color.White
        Me.LblSign2.Location = New System.Drawing.Point(992, 37)
        Me.LblSign2.Name = "lblsign2"
        Me.LblSign2.Size = New System.Drawing.Size(30, 23)
        Me.LblSign2.TabIndex = 184
        Me.LblSign2.Text = "Rs."
        Me.LblSign2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TxtProdDisc
        '
        Me.TxtProdDisc.Location = New System.Drawing.Point(770, 37)
        Me.TxtProdDisc.MaxLength = 5
        Me.TxtProdDisc.Name = "txtproddisc"
        Me.TxtProdDisc.Size = New System.Drawing.Size(50, 23)
        Me.TxtProdDisc.TabIndex = 16
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.TxtRemarks)
        Me.GroupBox4.Location = New System.Drawing.Point(601, 542)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(270, 76)
        Me.GroupBox4.TabIndex = 31
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Remarks"
        '
        'TxtRemarks
        '
        Me.TxtRemarks.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TxtRemarks.Location = New System.Drawing.Point(9, 18)
        Me.TxtRemarks.MaxLength = 150
        Me.TxtRemarks.Multiline = True
        Me.TxtRemarks.Name = "txtremarks"
        Me.TxtRemarks.Size = New System.Drawing.Size(252, 50)
        Me.TxtRemarks.TabIndex = 214
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.Label32.Location = New System.Drawing.Point(767, 21)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(49, 13)
        Me.Label32.TabIndex = 164
        Me.Label32.Text = "Disc. (%)"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.TxtDeliveryTerms)
        Me.GroupBox5.Location = New System.Drawing.Point(601, 460)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(270, 76)
        Me.GroupBox5.TabIndex = 30
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Delivery Terms"
        '
        'TxtDeliveryTerms
        '
        Me.TxtDeliveryTerms.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TxtDeliveryTerms.Location = New System.Drawing.Point(9, 18)
        Me.TxtDeliveryTerms.MaxLength = 200
        Me.TxtDeliveryTerms.Multiline = True
        Me.TxtDeliveryTerms.Name = "txtdeliveryterms"
        Me.TxtDeliveryTerms.Size = New System.Drawing.Size(252, 50)
        Me.TxtDeliveryTerms.TabIndex = 156
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.Label9.Location = New System.Drawing.Point(396, 21)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(29, 13)
        Me.Label9.TabIndex = 139
        Me.Label9.Text = "Unit"
        '
        'TxtCode
        '
        Me.TxtCode.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtCode.Location = New System.Drawing.Point(35, 37)
        Me.TxtCode.MaxLength = 20
        Me.TxtCode.Name = "txtcode"
        Me.TxtCode.Size = New System.Drawing.Size(119, 23)
        Me.TxtCode.TabIndex = 10
        '
        'LblTaggingText
        '
        Me.LblTaggingText.AutoSize = True
        Me.LblTaggingText.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.LblTaggingText.Location = New System.Drawing.Point(5, 21)
        Me.LblTaggingText.Name = "lbltaggingtext"
        Me.LblTaggingText.Size = New System.Drawing.Size(107, 13)
        Me.LblTaggingText.TabIndex = 163
        Me.LblTaggingText.Text = "Serial No. / Barcode"
        '
        'RbCode
        '
        Me.RbCode.AutoSize = True
        Me.RbCode.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.RbCode.Location = New System.Drawing.Point(81, 67)
        Me.RbCode.Name = "rbcode"
        Me.RbCode.Size = New System.Drawing.Size(77, 17)
        Me.RbCode.TabIndex = 9
        Me.RbCode.Text = "Item Code"
        Me.RbCode.UseVisualStyleBackColor = True
        '
        'RbTagging
        '
        Me.RbTagging.AutoSize = True
        Me.RbTagging.Checked = True
        Me.RbTagging.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.RbTagging.Location = New System.Drawing.Point(8, 67)
        Me.RbTagging.Name = "rbtagging"
        Me.RbTagging.Size = New System.Drawing.Size(68, 17)
        Me.RbTagging.TabIndex = 8
        Me.RbTagging.TabStop = True
        Me.RbTagging.Text = "Item Tag"
        Me.RbTagging.UseVisualStyleBackColor = True
        '
        'TxtShippingAmt
        '
        Me.TxtShippingAmt.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TxtShippingAmt.Location = New System.Drawing.Point(153, 557)
        Me.TxtShippingAmt.MaxLength = 10
        Me.TxtShippingAmt.Name = "txtshippingamt"
        Me.TxtShippingAmt.Size = New System.Drawing.Size(50, 23)
        Me.TxtShippingAmt.TabIndex = 28
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ModifyParticularToolStripMenuItem, Me.DeleteToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(148, 48)
        Me.ContextMenuStrip1.Text = "Manage Subscription"
        '
        'ModifyParticularToolStripMenuItem
        '
        Me.ModifyParticularToolStripMenuItem.BackColor = System.Drawing.Color.White
        Me.ModifyParticularToolStripMenuItem.Image = ImageResources.IconInfoPopup24
        Me.ModifyParticularToolStripMenuItem.Name = "ModifyParticularToolStripMenuItem"
        Me.ModifyParticularToolStripMenuItem.ShortcutKeyDisplayString = ""
        Me.ModifyParticularToolStripMenuItem.Size = New System.Drawing.Size(147, 22)
        Me.ModifyParticularToolStripMenuItem.Text = "Edit Particular"
        '
        'DeleteToolStripMenuItem
        '
        Me.DeleteToolStripMenuItem.BackColor = System.Drawing.Color.White
        Me.DeleteToolStripMenuItem.ForeColor = System.Drawing.Color.Red
        Me.DeleteToolStripMenuItem.Image = ImageResources.IconDelete24
        Me.DeleteToolStripMenuItem.Name = "DeleteToolStripMenuItem"
        Me.DeleteToolStripMenuItem.ShortcutKeyDisplayString = ""
        Me.DeleteToolStripMenuItem.Size = New System.Drawing.Size(147, 22)
        Me.DeleteToolStripMenuItem.Text = "Remove"
        '
        'LblShippingCurr
        '
        Me.LblShippingCurr.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.LblShippingCurr.ForeColor = System.Drawing.Color.White
        Me.LblShippingCurr.Location = New System.Drawing.Point(124, 557)
        Me.LblShippingCurr.Name = "lblshippingcurr"
        Me.LblShippingCurr.Size = New System.Drawing.Size(30, 23)
        Me.LblShippingCurr.TabIndex = 231
        Me.LblShippingCurr.Text = "Rs."
        Me.LblShippingCurr.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ChkShipping
        '
        Me.ChkShipping.AutoSize = True
        Me.ChkShipping.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ChkShipping.Location = New System.Drawing.Point(12, 559)
        Me.ChkShipping.Name = "chkshipping"
        Me.ChkShipping.Size = New System.Drawing.Size(97, 19)
        Me.ChkShipping.TabIndex = 27
        Me.ChkShipping.Text = "Add shipping"
        Me.ChkShipping.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Red
        Me.Label12.Location = New System.Drawing.Point(599, 16)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(12, 15)
        Me.Label12.TabIndex = 133
        Me.Label12.Text = "*"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Red
        Me.Label2.Location = New System.Drawing.Point(488, 99)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(12, 15)
        Me.Label2.TabIndex = 165
        Me.Label2.Text = "*"
        '
        'CmbClient
        '
        Me.CmbClient.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.CmbClient.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CmbClient.FormattingEnabled = True
        Me.CmbClient.Location = New System.Drawing.Point(894, 64)
        Me.CmbClient.MaxLength = 50
        Me.CmbClient.Name = "cmbclient"
        Me.CmbClient.Size = New System.Drawing.Size(220, 23)
        Me.CmbClient.TabIndex = 6
        '
        'TxtClientGstin
        '
        Me.TxtClientGstin.Location = New System.Drawing.Point(894, 99)
        Me.TxtClientGstin.MaxLength = 15
        Me.TxtClientGstin.Name = "txtclientgstin"
        Me.TxtClientGstin.Size = New System.Drawing.Size(220, 23)
        Me.TxtClientGstin.TabIndex = 9
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(790, 102)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(94, 15)
        Me.Label26.TabIndex = 150
        Me.Label26.Text = "Customer GSTIN"
        '
        'CmbState
        '
        Me.CmbState.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.CmbState.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CmbState.FormattingEnabled = True
        Me.CmbState.Location = New System.Drawing.Point(507, 99)
        Me.CmbState.MaxLength = 50
        Me.CmbState.Name = "cmbstate"
        Me.CmbState.Size = New System.Drawing.Size(220, 23)
        Me.CmbState.TabIndex = 8
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(403, 102)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(88, 15)
        Me.Label23.TabIndex = 146
        Me.Label23.Text = "Place of Supply"
        '
        'RbClient
        '
        Me.RbClient.AutoSize = True
        Me.RbClient.Location = New System.Drawing.Point(213, 66)
        Me.RbClient.Name = "rbclient"
        Me.RbClient.Size = New System.Drawing.Size(99, 19)
        Me.RbClient.TabIndex = 4
        Me.RbClient.Text = "Customer A/c"
        Me.RbClient.UseVisualStyleBackColor = True
        '
        'RbGuest
        '
        Me.RbGuest.AutoSize = True
        Me.RbGuest.Checked = True
        Me.RbGuest.Location = New System.Drawing.Point(107, 66)
        Me.RbGuest.Name = "rbguest"
        Me.RbGuest.Size = New System.Drawing.Size(73, 19)
        Me.RbGuest.TabIndex = 3
        Me.RbGuest.TabStop = True
        Me.RbGuest.Text = "Cash A/c"
        Me.RbGuest.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 67)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(38, 15)
        Me.Label6.TabIndex = 158
        Me.Label6.Text = "Bill To"
        '
        'TxtMobile
        '
        Me.TxtMobile.Location = New System.Drawing.Point(507, 64)
        Me.TxtMobile.MaxLength = 10
        Me.TxtMobile.Name = "txtmobile"
        Me.TxtMobile.Size = New System.Drawing.Size(220, 23)
        Me.TxtMobile.TabIndex = 5
        '
        'TxtClient
        '
        Me.TxtClient.Location = New System.Drawing.Point(894, 64)
        Me.TxtClient.MaxLength = 50
        Me.TxtClient.Name = "txtclient"
        Me.TxtClient.Size = New System.Drawing.Size(220, 23)
        Me.TxtClient.TabIndex = 5
        Me.TxtClient.Visible = False
        '
        'LblClientNameMandatory
        '
        Me.LblClientNameMandatory.AutoSize = True
        Me.LblClientNameMandatory.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblClientNameMandatory.ForeColor = System.Drawing.Color.Red
        Me.LblClientNameMandatory.Location = New System.Drawing.Point(846, 64)
        Me.LblClientNameMandatory.Name = "lblclientnamemandatory"
        Me.LblClientNameMandatory.Size = New System.Drawing.Size(12, 15)
        Me.LblClientNameMandatory.TabIndex = 154
        Me.LblClientNameMandatory.Text = "*"
        '
        'LblClientName
        '
        Me.LblClientName.AutoSize = True
        Me.LblClientName.Location = New System.Drawing.Point(790, 67)
        Me.LblClientName.Name = "lblclientname"
        Me.LblClientName.Size = New System.Drawing.Size(59, 15)
        Me.LblClientName.TabIndex = 153
        Me.LblClientName.Text = "Customer"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(403, 32)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(31, 15)
        Me.Label21.TabIndex = 144
        Me.Label21.Text = "Date"
        '
        'CmbType
        '
        Me.CmbType.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.CmbType.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CmbType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbType.FormattingEnabled = True
        Me.CmbType.Items.AddRange(New Object() {"Non GST", "GST", "Bill of Supply"})
        Me.CmbType.Location = New System.Drawing.Point(107, 29)
        Me.CmbType.Name = "cmbtype"
        Me.CmbType.Size = New System.Drawing.Size(220, 23)
        Me.CmbType.TabIndex = 0
        '
        'TxtAddress
        '
        Me.TxtAddress.Location = New System.Drawing.Point(107, 99)
        Me.TxtAddress.MaxLength = 200
        Me.TxtAddress.Name = "txtaddress"
        Me.TxtAddress.Size = New System.Drawing.Size(220, 23)
        Me.TxtAddress.TabIndex = 7
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(6, 102)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(49, 15)
        Me.Label13.TabIndex = 137
        Me.Label13.Text = "Address"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.PriceSelectLink)
        Me.GroupBox7.Controls.Add(Me.DescriptionCaptionLabel)
        Me.GroupBox7.Controls.Add(Me.ValidTillPicker)
        Me.GroupBox7.Controls.Add(Me.ErrorState)
        Me.GroupBox7.Controls.Add(Me.Label2)
        Me.GroupBox7.Controls.Add(Me.CmbClient)
        Me.GroupBox7.Controls.Add(Me.TxtClientGstin)
        Me.GroupBox7.Controls.Add(Me.Label26)
        Me.GroupBox7.Controls.Add(Me.CmbState)
        Me.GroupBox7.Controls.Add(Me.Label23)
        Me.GroupBox7.Controls.Add(Me.RbClient)
        Me.GroupBox7.Controls.Add(Me.RbGuest)
        Me.GroupBox7.Controls.Add(Me.Label6)
        Me.GroupBox7.Controls.Add(Me.TxtMobile)
        Me.GroupBox7.Controls.Add(Me.ErrorClient)
        Me.GroupBox7.Controls.Add(Me.TxtClient)
        Me.GroupBox7.Controls.Add(Me.LblClientNameMandatory)
        Me.GroupBox7.Controls.Add(Me.LblClientName)
        Me.GroupBox7.Controls.Add(Me.Label21)
        Me.GroupBox7.Controls.Add(Me.CmbType)
        Me.GroupBox7.Controls.Add(Me.TxtAddress)
        Me.GroupBox7.Controls.Add(Me.Label13)
        Me.GroupBox7.Controls.Add(Me.ErrorMobile)
        Me.GroupBox7.Controls.Add(Me.LblMobileMandatory)
        Me.GroupBox7.Controls.Add(Me.Label3)
        Me.GroupBox7.Controls.Add(Me.Label25)
        Me.GroupBox7.Controls.Add(Me.DtpDate)
        Me.GroupBox7.Controls.Add(Me.Label1)
        Me.GroupBox7.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.GroupBox7.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(1150, 131)
        Me.GroupBox7.TabIndex = 217
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Quotation information"
        '
        'PriceSelectLink
        '
        Me.PriceSelectLink.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.PriceSelectLink.Location = New System.Drawing.Point(215, 9)
        Me.PriceSelectLink.Name = "LinkPriceSelect"
        Me.PriceSelectLink.Size = New System.Drawing.Size(112, 20)
        Me.PriceSelectLink.TabIndex = 270
        Me.PriceSelectLink.TabStop = True
        Me.PriceSelectLink.Text = "General"
        Me.PriceSelectLink.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.PriceSelectLink.Visible = False
        '
        'DescriptionCaptionLabel
        '
        Me.DescriptionCaptionLabel.AutoSize = True
        Me.DescriptionCaptionLabel.Location = New System.Drawing.Point(790, 32)
        Me.DescriptionCaptionLabel.Name = "Label29"
        Me.DescriptionCaptionLabel.Size = New System.Drawing.Size(60, 15)
        Me.DescriptionCaptionLabel.TabIndex = 168
        Me.DescriptionCaptionLabel.Text = "Valid Until"
        '
        'ValidTillPicker
        '
        Me.ValidTillPicker.CustomFormat = "dd-MMMM-yyyy"
        Me.ValidTillPicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.ValidTillPicker.Location = New System.Drawing.Point(894, 29)
        Me.ValidTillPicker.Name = "dtpvalidtill"
        Me.ValidTillPicker.Size = New System.Drawing.Size(220, 23)
        Me.ValidTillPicker.TabIndex = 2
        '
        'ErrorState
        '
        Me.ErrorState.Image = ImageResources.IconError24
        Me.ErrorState.Location = New System.Drawing.Point(733, 98)
        Me.ErrorState.Name = "ErrorState"
        Me.ErrorState.Size = New System.Drawing.Size(24, 24)
        Me.ErrorState.TabIndex = 166
        Me.ErrorState.TabStop = False
        Me.ErrorState.Visible = False
        '
        'ErrorClient
        '
        Me.ErrorClient.Image = ImageResources.IconError24
        Me.ErrorClient.Location = New System.Drawing.Point(1120, 63)
        Me.ErrorClient.Name = "ErrorClient"
        Me.ErrorClient.Size = New System.Drawing.Size(24, 24)
        Me.ErrorClient.TabIndex = 156
        Me.ErrorClient.TabStop = False
        Me.ErrorClient.Visible = False
        '
        'ErrorMobile
        '
        Me.ErrorMobile.Image = ImageResources.IconError24
        Me.ErrorMobile.Location = New System.Drawing.Point(733, 63)
        Me.ErrorMobile.Name = "ErrorMobile"
        Me.ErrorMobile.Size = New System.Drawing.Size(24, 24)
        Me.ErrorMobile.TabIndex = 136
        Me.ErrorMobile.TabStop = False
        Me.ErrorMobile.Visible = False
        '
        'LblMobileMandatory
        '
        Me.LblMobileMandatory.AutoSize = True
        Me.LblMobileMandatory.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblMobileMandatory.ForeColor = System.Drawing.Color.Red
        Me.LblMobileMandatory.Location = New System.Drawing.Point(467, 65)
        Me.LblMobileMandatory.Name = "lblmobilemandatory"
        Me.LblMobileMandatory.Size = New System.Drawing.Size(12, 15)
        Me.LblMobileMandatory.TabIndex = 129
        Me.LblMobileMandatory.Text = "*"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Red
        Me.Label3.Location = New System.Drawing.Point(91, 29)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(12, 15)
        Me.Label3.TabIndex = 128
        Me.Label3.Text = "*"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(403, 68)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(71, 15)
        Me.Label25.TabIndex = 30
        Me.Label25.Text = "Contact No."
        '
        'DtpDate
        '
        Me.DtpDate.CustomFormat = "dd-MMMM-yyyy"
        Me.DtpDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtpDate.Location = New System.Drawing.Point(507, 29)
        Me.DtpDate.Name = "dtpdate"
        Me.DtpDate.Size = New System.Drawing.Size(220, 23)
        Me.DtpDate.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 15)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Quotation Type"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Red
        Me.Label10.Location = New System.Drawing.Point(222, 17)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(12, 15)
        Me.Label10.TabIndex = 131
        Me.Label10.Text = "*"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Red
        Me.Label11.Location = New System.Drawing.Point(505, 17)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(12, 15)
        Me.Label11.TabIndex = 132
        Me.Label11.Text = "*"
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
        Me.DataGridView1.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.DataGridView1.BackgroundColor = System.Drawing.SystemColors.Info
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
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SerialNoColumn, Me.SessionColumn, Me.QuantityColumn, Me.UoMColumn, Me.PurchasePriceColumn, Me.DiscountColumn, Me.GstRateColumn, Me.CessColumn, Me.TotalPriceColumn})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridView1.EnableHeadersVisualStyles = False
        Me.DataGridView1.Location = New System.Drawing.Point(6, 111)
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
        Me.DataGridView1.Size = New System.Drawing.Size(1137, 188)
        Me.DataGridView1.TabIndex = 51
        Me.DataGridView1.TabStop = False
        '
        'SerialNoColumn
        '
        Me.SerialNoColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SerialNoColumn.DataPropertyName = "Id"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        Me.SerialNoColumn.DefaultCellStyle = DataGridViewCellStyle4
        Me.SerialNoColumn.FillWeight = 2.538071!
        Me.SerialNoColumn.HeaderText = "S. No."
        Me.SerialNoColumn.Name = "SerialNo"
        Me.SerialNoColumn.ReadOnly = True
        Me.SerialNoColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.SerialNoColumn.Width = 65
        '
        'SessionColumn
        '
        Me.SessionColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SessionColumn.DataPropertyName = "ItemNameDescription"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.SessionColumn.DefaultCellStyle = DataGridViewCellStyle5
        Me.SessionColumn.FillWeight = 97.46193!
        Me.SessionColumn.HeaderText = "Item Name"
        Me.SessionColumn.Name = "Session"
        Me.SessionColumn.ReadOnly = True
        Me.SessionColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.SessionColumn.Width = 405
        '
        'QuantityColumn
        '
        Me.QuantityColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.QuantityColumn.DataPropertyName = "UIQty"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.QuantityColumn.DefaultCellStyle = DataGridViewCellStyle6
        Me.QuantityColumn.HeaderText = "Quantity"
        Me.QuantityColumn.Name = "Quantity"
        Me.QuantityColumn.ReadOnly = True
        Me.QuantityColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.QuantityColumn.Width = 75
        '
        'UoMColumn
        '
        Me.UoMColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.UoMColumn.DataPropertyName = "UIUoM"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.UoMColumn.DefaultCellStyle = DataGridViewCellStyle7
        Me.UoMColumn.HeaderText = "Unit"
        Me.UoMColumn.Name = "UoM"
        Me.UoMColumn.ReadOnly = True
        Me.UoMColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.UoMColumn.Width = 75
        '
        'PurchasePriceColumn
        '
        Me.PurchasePriceColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.PurchasePriceColumn.DataPropertyName = "SalePrice"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.PurchasePriceColumn.DefaultCellStyle = DataGridViewCellStyle8
        Me.PurchasePriceColumn.HeaderText = "Price/Unit"
        Me.PurchasePriceColumn.Name = "PurchasePrice"
        Me.PurchasePriceColumn.ReadOnly = True
        Me.PurchasePriceColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.PurchasePriceColumn.Width = 141
        '
        'DiscountColumn
        '
        Me.DiscountColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DiscountColumn.DataPropertyName = "DiscountPercent"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DiscountColumn.DefaultCellStyle = DataGridViewCellStyle9
        Me.DiscountColumn.HeaderText = "Disc (%)"
        Me.DiscountColumn.Name = "Discount"
        Me.DiscountColumn.ReadOnly = True
        Me.DiscountColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DiscountColumn.Width = 75
        '
        'GstRateColumn
        '
        Me.GstRateColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.GstRateColumn.DataPropertyName = "IGSTRate"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.GstRateColumn.DefaultCellStyle = DataGridViewCellStyle10
        Me.GstRateColumn.HeaderText = "Tax (%)"
        Me.GstRateColumn.Name = "GSTRate"
        Me.GstRateColumn.ReadOnly = True
        Me.GstRateColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.GstRateColumn.Width = 75
        '
        'CessColumn
        '
        Me.CessColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.CessColumn.DataPropertyName = "CessRate"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.CessColumn.DefaultCellStyle = DataGridViewCellStyle11
        Me.CessColumn.HeaderText = "Cess (%)"
        Me.CessColumn.Name = "Cess"
        Me.CessColumn.ReadOnly = True
        Me.CessColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.CessColumn.Width = 75
        '
        'TotalPriceColumn
        '
        Me.TotalPriceColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.TotalPriceColumn.DataPropertyName = "TotalPrice"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle12.Padding = New System.Windows.Forms.Padding(0, 0, 20, 0)
        Me.TotalPriceColumn.DefaultCellStyle = DataGridViewCellStyle12
        Me.TotalPriceColumn.HeaderText = "Amount"
        Me.TotalPriceColumn.Name = "TotalPrice"
        Me.TotalPriceColumn.ReadOnly = True
        Me.TotalPriceColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.TotalPriceColumn.Width = 150
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.AreaCalculatorLink)
        Me.GroupBox1.Controls.Add(Me.AddItemButton)
        Me.GroupBox1.Controls.Add(Me.SearchItemButton)
        Me.GroupBox1.Controls.Add(Me.ErrorUoMIcon)
        Me.GroupBox1.Controls.Add(Me.SignLabel)
        Me.GroupBox1.Controls.Add(Me.MrpTextBox)
        Me.GroupBox1.Controls.Add(Me.UnitLabel)
        Me.GroupBox1.Controls.Add(Me.AmountLabel)
        Me.GroupBox1.Controls.Add(Me.TransactionsGrid)
        Me.GroupBox1.Controls.Add(Me.ItemTaxCombo)
        Me.GroupBox1.Controls.Add(Me.ItemTaxCaptionLabel)
        Me.GroupBox1.Controls.Add(Me.ItemsList)
        Me.GroupBox1.Controls.Add(Me.ItemBox)
        Me.GroupBox1.Controls.Add(Me.BarcodeLabel)
        Me.GroupBox1.Controls.Add(Me.PriceInfoLabel)
        Me.GroupBox1.Controls.Add(Me.CessCombo)
        Me.GroupBox1.Controls.Add(Me.CessCaptionLabel)
        Me.GroupBox1.Controls.Add(Me.DiscountCalcIcon)
        Me.GroupBox1.Controls.Add(Me.SalePriceCalcIcon)
        Me.GroupBox1.Controls.Add(Me.TxtCode)
        Me.GroupBox1.Controls.Add(Me.LblTaggingText)
        Me.GroupBox1.Controls.Add(Me.UnitOfMeasureCombo)
        Me.GroupBox1.Controls.Add(Me.RbCode)
        Me.GroupBox1.Controls.Add(Me.DescriptionLabel)
        Me.GroupBox1.Controls.Add(Me.ProductDescriptionBox)
        Me.GroupBox1.Controls.Add(Me.PictureBox7)
        Me.GroupBox1.Controls.Add(Me.RbTagging)
        Me.GroupBox1.Controls.Add(Me.ErrorSalePrice)
        Me.GroupBox1.Controls.Add(Me.ErrorQty)
        Me.GroupBox1.Controls.Add(Me.ErrorProduct)
        Me.GroupBox1.Controls.Add(Me.LblSign1)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.LblSign2)
        Me.GroupBox1.Controls.Add(Me.TxtProdDisc)
        Me.GroupBox1.Controls.Add(Me.Label32)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.BtnAdd)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.DataGridView1)
        Me.GroupBox1.Controls.Add(Me.TxtTotalPrice)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.SalePriceBox)
        Me.GroupBox1.Controls.Add(Me.PriceCaptionLabel)
        Me.GroupBox1.Controls.Add(Me.RateCaptionLabel)
        Me.GroupBox1.Controls.Add(Me.QuantityBox)
        Me.GroupBox1.Controls.Add(Me.QuantityCaptionLabel)
        Me.GroupBox1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 149)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1150, 305)
        Me.GroupBox1.TabIndex = 218
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Particulars"
        '
        'AreaCalculatorLink
        '
        Me.AreaCalculatorLink.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.AreaCalculatorLink.Location = New System.Drawing.Point(446, 17)
        Me.AreaCalculatorLink.Name = "LinkAreaCalculator"
        Me.AreaCalculatorLink.Size = New System.Drawing.Size(35, 20)
        Me.AreaCalculatorLink.TabIndex = 339
        Me.AreaCalculatorLink.TabStop = True
        Me.AreaCalculatorLink.Text = "Area"
        Me.AreaCalculatorLink.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.AreaCalculatorLink.Visible = False
        '
        'AddItemButton
        '
        Me.AddItemButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.AddItemButton.Image = ImageResources.IconAddNewBlue18
        Me.AddItemButton.Location = New System.Drawing.Point(346, 18)
        Me.AddItemButton.Name = "btnitemadd"
        Me.AddItemButton.Size = New System.Drawing.Size(19, 18)
        Me.AddItemButton.TabIndex = 335
        Me.AddItemButton.TabStop = False
        Me.HelpToolTip.SetToolTip(Me.AddItemButton, "Add new item (F2)")
        '
        'SearchItemButton
        '
        Me.SearchItemButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SearchItemButton.Image = ImageResources.IconWebSearchBlue18
        Me.SearchItemButton.Location = New System.Drawing.Point(373, 18)
        Me.SearchItemButton.Name = "btnitemsearch"
        Me.SearchItemButton.Size = New System.Drawing.Size(19, 18)
        Me.SearchItemButton.TabIndex = 334
        Me.SearchItemButton.TabStop = False
        Me.HelpToolTip.SetToolTip(Me.SearchItemButton, "Item search (F1)")
        '
        'ErrorUoMIcon
        '
        Me.ErrorUoMIcon.Image = ImageResources.IconError16
        Me.ErrorUoMIcon.Location = New System.Drawing.Point(430, 20)
        Me.ErrorUoMIcon.Name = "ErrorUoM"
        Me.ErrorUoMIcon.Size = New System.Drawing.Size(16, 16)
        Me.ErrorUoMIcon.TabIndex = 319
        Me.ErrorUoMIcon.TabStop = False
        Me.ErrorUoMIcon.Visible = False
        '
        'SignLabel
        '
        Me.SignLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.SignLabel.ForeColor = System.Drawing.Color.White
        Me.SignLabel.Location = New System.Drawing.Point(660, 37)
        Me.SignLabel.Name = "lblsign3"
        Me.SignLabel.Size = New System.Drawing.Size(30, 23)
        Me.SignLabel.TabIndex = 318
        Me.SignLabel.Text = "Rs."
        Me.SignLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MrpTextBox
        '
        Me.MrpTextBox.Location = New System.Drawing.Point(689, 37)
        Me.MrpTextBox.MaxLength = 10
        Me.MrpTextBox.Name = "txtmrp"
        Me.MrpTextBox.Size = New System.Drawing.Size(75, 23)
        Me.MrpTextBox.TabIndex = 15
        '
        'UnitLabel
        '
        Me.UnitLabel.AutoSize = True
        Me.UnitLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.UnitLabel.Location = New System.Drawing.Point(658, 21)
        Me.UnitLabel.Name = "Label7"
        Me.UnitLabel.Size = New System.Drawing.Size(39, 13)
        Me.UnitLabel.TabIndex = 317
        Me.UnitLabel.Text = "M.R.P."
        '
        'AmountLabel
        '
        Me.AmountLabel.AutoSize = True
        Me.AmountLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AmountLabel.ForeColor = System.Drawing.Color.Red
        Me.AmountLabel.Location = New System.Drawing.Point(421, 17)
        Me.AmountLabel.Name = "Label4"
        Me.AmountLabel.Size = New System.Drawing.Size(12, 15)
        Me.AmountLabel.TabIndex = 315
        Me.AmountLabel.Text = "*"
        '
        'TransactionsGrid
        '
        Me.TransactionsGrid.AllowUserToAddRows = False
        Me.TransactionsGrid.AllowUserToDeleteRows = False
        Me.TransactionsGrid.AllowUserToResizeColumns = False
        Me.TransactionsGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle13.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TransactionsGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle13
        Me.TransactionsGrid.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TransactionsGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TransactionsGrid.CausesValidation = False
        Me.TransactionsGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle14.BackColor = System.Drawing.Color.Silver
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle14.Padding = New System.Windows.Forms.Padding(0, 2, 0, 2)
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.TransactionsGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle14
        Me.TransactionsGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.TransactionsGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.PurchaseDateColumn, Me.ExtraColumnThree, Me.ExtraColumnFour, Me.UnitColumn, Me.ExtraColumnSix})
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle15.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle15.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle15.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.TransactionsGrid.DefaultCellStyle = DataGridViewCellStyle15
        Me.TransactionsGrid.Enabled = False
        Me.TransactionsGrid.EnableHeadersVisualStyles = False
        Me.TransactionsGrid.Location = New System.Drawing.Point(550, 61)
        Me.TransactionsGrid.MultiSelect = False
        Me.TransactionsGrid.Name = "DataGridViewTransactions"
        Me.TransactionsGrid.ReadOnly = True
        Me.TransactionsGrid.RowHeadersVisible = False
        Me.TransactionsGrid.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.TransactionsGrid.ShowCellErrors = False
        Me.TransactionsGrid.ShowCellToolTips = False
        Me.TransactionsGrid.ShowEditingIcon = False
        Me.TransactionsGrid.ShowRowErrors = False
        Me.TransactionsGrid.Size = New System.Drawing.Size(546, 23)
        Me.TransactionsGrid.TabIndex = 314
        Me.TransactionsGrid.TabStop = False
        Me.TransactionsGrid.Visible = False
        '
        'PurchaseDateColumn
        '
        Me.PurchaseDateColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.PurchaseDateColumn.DataPropertyName = "TranDate"
        DataGridViewCellStyle16.Format = "dd-MMM-yy"
        Me.PurchaseDateColumn.DefaultCellStyle = DataGridViewCellStyle16
        Me.PurchaseDateColumn.HeaderText = "Date"
        Me.PurchaseDateColumn.Name = "PurchaseDate"
        Me.PurchaseDateColumn.ReadOnly = True
        Me.PurchaseDateColumn.Width = 65
        '
        'ExtraColumnThree
        '
        Me.ExtraColumnThree.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ExtraColumnThree.DataPropertyName = "ClientName"
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ExtraColumnThree.DefaultCellStyle = DataGridViewCellStyle17
        Me.ExtraColumnThree.FillWeight = 97.46193!
        Me.ExtraColumnThree.HeaderText = "Customer"
        Me.ExtraColumnThree.Name = "DataGridViewTextBoxColumn3"
        Me.ExtraColumnThree.ReadOnly = True
        Me.ExtraColumnThree.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ExtraColumnThree.Width = 272
        '
        'ExtraColumnFour
        '
        Me.ExtraColumnFour.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ExtraColumnFour.DataPropertyName = "Qty"
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ExtraColumnFour.DefaultCellStyle = DataGridViewCellStyle18
        Me.ExtraColumnFour.HeaderText = "Qty."
        Me.ExtraColumnFour.Name = "DataGridViewTextBoxColumn4"
        Me.ExtraColumnFour.ReadOnly = True
        Me.ExtraColumnFour.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ExtraColumnFour.Width = 60
        '
        'UnitColumn
        '
        Me.UnitColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.UnitColumn.DataPropertyName = "Unit"
        Me.UnitColumn.HeaderText = "UoM"
        Me.UnitColumn.Name = "Unit"
        Me.UnitColumn.ReadOnly = True
        Me.UnitColumn.Width = 68
        '
        'ExtraColumnSix
        '
        Me.ExtraColumnSix.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ExtraColumnSix.DataPropertyName = "SalePrice"
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle19.NullValue = Nothing
        Me.ExtraColumnSix.DefaultCellStyle = DataGridViewCellStyle19
        Me.ExtraColumnSix.HeaderText = "Price"
        Me.ExtraColumnSix.Name = "DataGridViewTextBoxColumn6"
        Me.ExtraColumnSix.ReadOnly = True
        Me.ExtraColumnSix.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ExtraColumnSix.Width = 80
        '
        'ItemTaxCombo
        '
        Me.ItemTaxCombo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ItemTaxCombo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ItemTaxCombo.FormattingEnabled = True
        Me.ItemTaxCombo.Location = New System.Drawing.Point(855, 37)
        Me.ItemTaxCombo.MaxLength = 10
        Me.ItemTaxCombo.Name = "cmbitemtax"
        Me.ItemTaxCombo.Size = New System.Drawing.Size(60, 23)
        Me.ItemTaxCombo.TabIndex = 17
        '
        'ItemTaxCaptionLabel
        '
        Me.ItemTaxCaptionLabel.AutoSize = True
        Me.ItemTaxCaptionLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.ItemTaxCaptionLabel.Location = New System.Drawing.Point(852, 21)
        Me.ItemTaxCaptionLabel.Name = "Label31"
        Me.ItemTaxCaptionLabel.Size = New System.Drawing.Size(41, 13)
        Me.ItemTaxCaptionLabel.TabIndex = 277
        Me.ItemTaxCaptionLabel.Text = "Tax (%)"
        '
        'ItemsList
        '
        Me.ItemsList.CausesValidation = False
        Me.ItemsList.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ItemsList.ItemHeight = 15
        Me.ItemsList.Location = New System.Drawing.Point(168, 61)
        Me.ItemsList.Name = "listitems"
        Me.ItemsList.Size = New System.Drawing.Size(311, 199)
        Me.ItemsList.TabIndex = 275
        Me.ItemsList.TabStop = False
        Me.ItemsList.UseTabStops = False
        Me.ItemsList.Visible = False
        '
        'ItemBox
        '
        Me.ItemBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ItemBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.ItemBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ItemBox.Location = New System.Drawing.Point(168, 37)
        Me.ItemBox.MaxLength = 50
        Me.ItemBox.Name = "txtitem"
        Me.ItemBox.Size = New System.Drawing.Size(224, 23)
        Me.ItemBox.TabIndex = 11
        '
        'BarcodeLabel
        '
        Me.BarcodeLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.BarcodeLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BarcodeLabel.ForeColor = System.Drawing.Color.White
        Me.BarcodeLabel.Location = New System.Drawing.Point(6, 37)
        Me.BarcodeLabel.Name = "lblbarcode"
        Me.BarcodeLabel.Size = New System.Drawing.Size(30, 23)
        Me.BarcodeLabel.TabIndex = 213
        Me.BarcodeLabel.Text = "IIIIII"
        Me.BarcodeLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PriceInfoLabel
        '
        Me.PriceInfoLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PriceInfoLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.PriceInfoLabel.Location = New System.Drawing.Point(561, -3)
        Me.PriceInfoLabel.Name = "lblpriceinfo"
        Me.PriceInfoLabel.Size = New System.Drawing.Size(502, 20)
        Me.PriceInfoLabel.TabIndex = 196
        Me.PriceInfoLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.PriceInfoLabel.Visible = False
        '
        'CessCombo
        '
        Me.CessCombo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.CessCombo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CessCombo.FormattingEnabled = True
        Me.CessCombo.Location = New System.Drawing.Point(921, 37)
        Me.CessCombo.MaxLength = 10
        Me.CessCombo.Name = "cmbcess"
        Me.CessCombo.Size = New System.Drawing.Size(60, 23)
        Me.CessCombo.TabIndex = 18
        '
        'CessCaptionLabel
        '
        Me.CessCaptionLabel.AutoSize = True
        Me.CessCaptionLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.CessCaptionLabel.Location = New System.Drawing.Point(919, 21)
        Me.CessCaptionLabel.Name = "Label38"
        Me.CessCaptionLabel.Size = New System.Drawing.Size(48, 13)
        Me.CessCaptionLabel.TabIndex = 212
        Me.CessCaptionLabel.Text = "Cess (%)"
        '
        'DiscountCalcIcon
        '
        Me.DiscountCalcIcon.Cursor = System.Windows.Forms.Cursors.Hand
        Me.DiscountCalcIcon.Image = ImageResources.IconCalculatorBlue18
        Me.DiscountCalcIcon.Location = New System.Drawing.Point(831, 18)
        Me.DiscountCalcIcon.Name = "btndiscountcal"
        Me.DiscountCalcIcon.Size = New System.Drawing.Size(18, 18)
        Me.DiscountCalcIcon.TabIndex = 198
        Me.DiscountCalcIcon.TabStop = False
        Me.HelpToolTip.SetToolTip(Me.DiscountCalcIcon, "Calculate discount percentage from amount")
        '
        'SalePriceCalcIcon
        '
        Me.SalePriceCalcIcon.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SalePriceCalcIcon.Image = ImageResources.IconCalculatorBlue18
        Me.SalePriceCalcIcon.Location = New System.Drawing.Point(636, 18)
        Me.SalePriceCalcIcon.Name = "btnsalepricecal"
        Me.SalePriceCalcIcon.Size = New System.Drawing.Size(18, 18)
        Me.SalePriceCalcIcon.TabIndex = 197
        Me.SalePriceCalcIcon.TabStop = False
        Me.HelpToolTip.SetToolTip(Me.SalePriceCalcIcon, "Sale price calculator (with or without GST)")
        '
        'UnitOfMeasureCombo
        '
        Me.UnitOfMeasureCombo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.UnitOfMeasureCombo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.UnitOfMeasureCombo.FormattingEnabled = True
        Me.UnitOfMeasureCombo.ItemHeight = 15
        Me.UnitOfMeasureCombo.Location = New System.Drawing.Point(398, 37)
        Me.UnitOfMeasureCombo.MaxLength = 10
        Me.UnitOfMeasureCombo.Name = "cmbuom"
        Me.UnitOfMeasureCombo.Size = New System.Drawing.Size(80, 23)
        Me.UnitOfMeasureCombo.TabIndex = 12
        '
        'DescriptionLabel
        '
        Me.DescriptionLabel.AutoSize = True
        Me.DescriptionLabel.BackColor = System.Drawing.Color.White
        Me.DescriptionLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.DescriptionLabel.ForeColor = System.Drawing.Color.Gray
        Me.DescriptionLabel.Location = New System.Drawing.Point(171, 71)
        Me.DescriptionLabel.Name = "lbldescription"
        Me.DescriptionLabel.Size = New System.Drawing.Size(91, 13)
        Me.DescriptionLabel.TabIndex = 192
        Me.DescriptionLabel.Text = "Item Description"
        '
        'ProductDescriptionBox
        '
        Me.ProductDescriptionBox.AcceptsReturn = True
        Me.ProductDescriptionBox.Location = New System.Drawing.Point(168, 66)
        Me.ProductDescriptionBox.MaxLength = 1000
        Me.ProductDescriptionBox.Multiline = True
        Me.ProductDescriptionBox.Name = "txtproddesc"
        Me.ProductDescriptionBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.ProductDescriptionBox.Size = New System.Drawing.Size(928, 36)
        Me.ProductDescriptionBox.TabIndex = 20
        '
        'PictureBox7
        '
        Me.PictureBox7.Image = ImageResources.IconError16
        Me.PictureBox7.Location = New System.Drawing.Point(1080, 20)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox7.TabIndex = 190
        Me.PictureBox7.TabStop = False
        Me.PictureBox7.Visible = False
        '
        'ErrorSalePrice
        '
        Me.ErrorSalePrice.Image = ImageResources.IconError16
        Me.ErrorSalePrice.Location = New System.Drawing.Point(612, 20)
        Me.ErrorSalePrice.Name = "ErrorSalePrice"
        Me.ErrorSalePrice.Size = New System.Drawing.Size(16, 16)
        Me.ErrorSalePrice.TabIndex = 189
        Me.ErrorSalePrice.TabStop = False
        Me.ErrorSalePrice.Visible = False
        '
        'ErrorQty
        '
        Me.ErrorQty.Image = ImageResources.IconError16
        Me.ErrorQty.Location = New System.Drawing.Point(528, 20)
        Me.ErrorQty.Name = "ErrorQty"
        Me.ErrorQty.Size = New System.Drawing.Size(16, 16)
        Me.ErrorQty.TabIndex = 188
        Me.ErrorQty.TabStop = False
        Me.ErrorQty.Visible = False
        '
        'ErrorProduct
        '
        Me.ErrorProduct.Image = ImageResources.IconError16
        Me.ErrorProduct.Location = New System.Drawing.Point(234, 20)
        Me.ErrorProduct.Name = "ErrorProduct"
        Me.ErrorProduct.Size = New System.Drawing.Size(16, 16)
        Me.ErrorProduct.TabIndex = 166
        Me.ErrorProduct.TabStop = False
        Me.ErrorProduct.Visible = False
        '
        'BtnAdd
        '
        Me.BtnAdd.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnAdd.FlatAppearance.BorderSize = 0
        Me.BtnAdd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnAdd.Image = ImageResources.IconAddNew35
        Me.BtnAdd.Location = New System.Drawing.Point(1106, 45)
        Me.BtnAdd.Name = "btnadd"
        Me.BtnAdd.Size = New System.Drawing.Size(35, 35)
        Me.BtnAdd.TabIndex = 21
        Me.BtnAdd.UseVisualStyleBackColor = True
        '
        'TxtTotalPrice
        '
        Me.TxtTotalPrice.Location = New System.Drawing.Point(1021, 37)
        Me.TxtTotalPrice.MaxLength = 10
        Me.TxtTotalPrice.Name = "txttotalprice"
        Me.TxtTotalPrice.ReadOnly = True
        Me.TxtTotalPrice.Size = New System.Drawing.Size(75, 23)
        Me.TxtTotalPrice.TabIndex = 19
        Me.TxtTotalPrice.TabStop = False
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.Label14.Location = New System.Drawing.Point(990, 21)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(48, 13)
        Me.Label14.TabIndex = 49
        Me.Label14.Text = "Amount"
        '
        'SalePriceBox
        '
        Me.SalePriceBox.Location = New System.Drawing.Point(579, 37)
        Me.SalePriceBox.MaxLength = 10
        Me.SalePriceBox.Name = "txtsaleprice"
        Me.SalePriceBox.Size = New System.Drawing.Size(75, 23)
        Me.SalePriceBox.TabIndex = 14
        '
        'PriceCaptionLabel
        '
        Me.PriceCaptionLabel.AutoSize = True
        Me.PriceCaptionLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.PriceCaptionLabel.Location = New System.Drawing.Point(548, 21)
        Me.PriceCaptionLabel.Name = "Label17"
        Me.PriceCaptionLabel.Size = New System.Drawing.Size(55, 13)
        Me.PriceCaptionLabel.TabIndex = 47
        Me.PriceCaptionLabel.Text = "Sale Price"
        '
        'RateCaptionLabel
        '
        Me.RateCaptionLabel.AutoSize = True
        Me.RateCaptionLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.RateCaptionLabel.Location = New System.Drawing.Point(165, 21)
        Me.RateCaptionLabel.Name = "Label22"
        Me.RateCaptionLabel.Size = New System.Drawing.Size(61, 13)
        Me.RateCaptionLabel.TabIndex = 10
        Me.RateCaptionLabel.Text = "Item Name"
        '
        'QuantityBox
        '
        Me.QuantityBox.Location = New System.Drawing.Point(484, 37)
        Me.QuantityBox.MaxLength = 10
        Me.QuantityBox.Name = "txtqty"
        Me.QuantityBox.Size = New System.Drawing.Size(60, 23)
        Me.QuantityBox.TabIndex = 13
        '
        'QuantityCaptionLabel
        '
        Me.QuantityCaptionLabel.AutoSize = True
        Me.QuantityCaptionLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.QuantityCaptionLabel.Location = New System.Drawing.Point(482, 21)
        Me.QuantityCaptionLabel.Name = "Label24"
        Me.QuantityCaptionLabel.Size = New System.Drawing.Size(27, 13)
        Me.QuantityCaptionLabel.TabIndex = 12
        Me.QuantityCaptionLabel.Text = "Qty."
        '
        'SecondaryGrid
        '
        Me.SecondaryGrid.AllowUserToAddRows = False
        Me.SecondaryGrid.AllowUserToDeleteRows = False
        Me.SecondaryGrid.AllowUserToResizeColumns = False
        Me.SecondaryGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle20.BackColor = System.Drawing.Color.WhiteSmoke
        Me.SecondaryGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle20
        Me.SecondaryGrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.SecondaryGrid.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.SecondaryGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.SecondaryGrid.CausesValidation = False
        Me.SecondaryGrid.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.SecondaryGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle21.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle21.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle21.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle21.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle21.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle21.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle21.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.SecondaryGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle21
        Me.SecondaryGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.SecondaryGrid.ColumnHeadersVisible = False
        Me.SecondaryGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.FirstTextColumn, Me.AmountColumn})
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle22.BackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle22.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle22.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle22.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle22.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle22.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.SecondaryGrid.DefaultCellStyle = DataGridViewCellStyle22
        Me.SecondaryGrid.EnableHeadersVisualStyles = False
        Me.SecondaryGrid.Location = New System.Drawing.Point(3, 3)
        Me.SecondaryGrid.MultiSelect = False
        Me.SecondaryGrid.Name = "DataGridView2"
        Me.SecondaryGrid.ReadOnly = True
        Me.SecondaryGrid.RowHeadersVisible = False
        Me.SecondaryGrid.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.SecondaryGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.SecondaryGrid.ShowCellErrors = False
        Me.SecondaryGrid.ShowCellToolTips = False
        Me.SecondaryGrid.ShowEditingIcon = False
        Me.SecondaryGrid.ShowRowErrors = False
        Me.SecondaryGrid.Size = New System.Drawing.Size(274, 155)
        Me.SecondaryGrid.TabIndex = 185
        Me.SecondaryGrid.TabStop = False
        '
        'FirstTextColumn
        '
        Me.FirstTextColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.FirstTextColumn.DataPropertyName = "Text"
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.FirstTextColumn.DefaultCellStyle = DataGridViewCellStyle23
        Me.FirstTextColumn.FillWeight = 2.538071!
        Me.FirstTextColumn.HeaderText = "Text"
        Me.FirstTextColumn.Name = "DataGridViewTextBoxColumn1"
        Me.FirstTextColumn.ReadOnly = True
        Me.FirstTextColumn.Width = 120
        '
        'AmountColumn
        '
        Me.AmountColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.AmountColumn.DataPropertyName = "Amount"
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle24.Format = "c"
        DataGridViewCellStyle24.Padding = New System.Windows.Forms.Padding(0, 0, 15, 0)
        Me.AmountColumn.DefaultCellStyle = DataGridViewCellStyle24
        Me.AmountColumn.HeaderText = "Amount"
        Me.AmountColumn.Name = "Amount"
        Me.AmountColumn.ReadOnly = True
        Me.AmountColumn.Width = 150
        '
        'LayoutPanel
        '
        Me.LayoutPanel.AutoSize = True
        Me.LayoutPanel.ColumnCount = 1
        Me.LayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.LayoutPanel.Controls.Add(Me.SecondaryGrid, 0, 0)
        Me.LayoutPanel.Location = New System.Drawing.Point(882, 457)
        Me.LayoutPanel.Name = "TableLayoutPanel1"
        Me.LayoutPanel.RowCount = 1
        Me.LayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.LayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 161.0!))
        Me.LayoutPanel.Size = New System.Drawing.Size(280, 161)
        Me.LayoutPanel.TabIndex = 235
        '
        'ReferenceCheck
        '
        Me.ReferenceCheck.AutoSize = True
        Me.ReferenceCheck.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ReferenceCheck.Location = New System.Drawing.Point(12, 516)
        Me.ReferenceCheck.Name = "chkref"
        Me.ReferenceCheck.Size = New System.Drawing.Size(100, 19)
        Me.ReferenceCheck.TabIndex = 24
        Me.ReferenceCheck.Text = "Add reference"
        Me.ReferenceCheck.UseVisualStyleBackColor = True
        '
        'ReferenceCombo
        '
        Me.ReferenceCombo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ReferenceCombo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ReferenceCombo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ReferenceCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ReferenceCombo.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ReferenceCombo.FormattingEnabled = True
        Me.ReferenceCombo.Items.AddRange(New Object() {"P.O. No.", "Enquiry No.", "Reference No."})
        Me.ReferenceCombo.Location = New System.Drawing.Point(124, 514)
        Me.ReferenceCombo.MaxLength = 50
        Me.ReferenceCombo.Name = "cmbref"
        Me.ReferenceCombo.Size = New System.Drawing.Size(79, 23)
        Me.ReferenceCombo.TabIndex = 25
        Me.ReferenceCombo.Visible = False
        '
        'ReferenceBox
        '
        Me.ReferenceBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ReferenceBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ReferenceBox.Location = New System.Drawing.Point(239, 514)
        Me.ReferenceBox.MaxLength = 20
        Me.ReferenceBox.Name = "txtref"
        Me.ReferenceBox.Size = New System.Drawing.Size(80, 23)
        Me.ReferenceBox.TabIndex = 26
        Me.ReferenceBox.Visible = False
        '
        'RecurringButton
        '
        Me.RecurringButton.BackColor = System.Drawing.Color.Gainsboro
        Me.RecurringButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.RecurringButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RecurringButton.FlatAppearance.BorderSize = 0
        Me.RecurringButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RecurringButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.RecurringButton.ForeColor = System.Drawing.Color.White
        Me.RecurringButton.Image = ImageResources.IconRepeatBlue24
        Me.RecurringButton.Location = New System.Drawing.Point(168, 0)
        Me.RecurringButton.Name = "btnrecurring"
        Me.RecurringButton.Size = New System.Drawing.Size(50, 35)
        Me.RecurringButton.TabIndex = 305
        Me.RecurringButton.TabStop = False
        Me.RecurringButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.HelpToolTip.SetToolTip(Me.RecurringButton, "Set recurring invoice")
        Me.RecurringButton.UseVisualStyleBackColor = False
        Me.RecurringButton.Visible = False
        '
        'SaveButton
        '
        Me.SaveButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.SaveButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SaveButton.FlatAppearance.BorderSize = 0
        Me.SaveButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SaveButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.SaveButton.ForeColor = System.Drawing.Color.White
        Me.SaveButton.Image = ImageResources.IconSave24
        Me.SaveButton.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SaveButton.Location = New System.Drawing.Point(1027, 0)
        Me.SaveButton.Name = "btnsave"
        Me.SaveButton.Size = New System.Drawing.Size(130, 35)
        Me.SaveButton.TabIndex = 2
        Me.SaveButton.Text = "     Save"
        Me.SaveButton.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SaveButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.HelpToolTip.SetToolTip(Me.SaveButton, "Ctrl + S")
        Me.SaveButton.UseVisualStyleBackColor = False
        '
        'PrintButton
        '
        Me.PrintButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.PrintButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PrintButton.FlatAppearance.BorderSize = 0
        Me.PrintButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PrintButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.PrintButton.ForeColor = System.Drawing.Color.White
        Me.PrintButton.Image = ImageResources.IconPrintWhite20
        Me.PrintButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PrintButton.Location = New System.Drawing.Point(886, 0)
        Me.PrintButton.Name = "btnprint"
        Me.PrintButton.Size = New System.Drawing.Size(130, 35)
        Me.PrintButton.TabIndex = 1
        Me.PrintButton.Text = "Save and Print"
        Me.PrintButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.HelpToolTip.SetToolTip(Me.PrintButton, "Ctrl + P")
        Me.PrintButton.UseVisualStyleBackColor = False
        '
        'CalcButton
        '
        Me.CalcButton.BackColor = System.Drawing.Color.Gainsboro
        Me.CalcButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.CalcButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CalcButton.FlatAppearance.BorderSize = 0
        Me.CalcButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CalcButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.CalcButton.ForeColor = System.Drawing.Color.White
        Me.CalcButton.Image = ImageResources.IconBlueCalculator20
        Me.CalcButton.Location = New System.Drawing.Point(56, 0)
        Me.CalcButton.Name = "btncalc"
        Me.CalcButton.Size = New System.Drawing.Size(50, 35)
        Me.CalcButton.TabIndex = 304
        Me.CalcButton.TabStop = False
        Me.CalcButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.HelpToolTip.SetToolTip(Me.CalcButton, "Calculator")
        Me.CalcButton.UseVisualStyleBackColor = False
        '
        'ReminderButton
        '
        Me.ReminderButton.BackColor = System.Drawing.Color.Gainsboro
        Me.ReminderButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ReminderButton.FlatAppearance.BorderSize = 0
        Me.ReminderButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ReminderButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.ReminderButton.ForeColor = System.Drawing.Color.White
        Me.ReminderButton.Image = ImageResources.IconBlueBell24
        Me.ReminderButton.Location = New System.Drawing.Point(0, 0)
        Me.ReminderButton.Name = "btnreminder"
        Me.ReminderButton.Size = New System.Drawing.Size(50, 35)
        Me.ReminderButton.TabIndex = 298
        Me.ReminderButton.TabStop = False
        Me.ReminderButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.HelpToolTip.SetToolTip(Me.ReminderButton, "Reminder")
        Me.ReminderButton.UseVisualStyleBackColor = False
        '
        'ProfitButton
        '
        Me.ProfitButton.BackColor = System.Drawing.Color.Gainsboro
        Me.ProfitButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ProfitButton.FlatAppearance.BorderSize = 0
        Me.ProfitButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ProfitButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.ProfitButton.ForeColor = System.Drawing.Color.White
        Me.ProfitButton.Image = ImageResources.IconProfitabilityBlue24
        Me.ProfitButton.Location = New System.Drawing.Point(112, 0)
        Me.ProfitButton.Name = "btnprofit"
        Me.ProfitButton.Size = New System.Drawing.Size(50, 35)
        Me.ProfitButton.TabIndex = 318
        Me.ProfitButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.HelpToolTip.SetToolTip(Me.ProfitButton, "Profit/Loss as per stock flow")
        Me.ProfitButton.UseVisualStyleBackColor = False
        '
        'DocStatusLabel
        '
        Me.DocStatusLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DocStatusLabel.BackColor = System.Drawing.Color.Orange
        Me.DocStatusLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.DocStatusLabel.ForeColor = System.Drawing.Color.White
        Me.DocStatusLabel.Location = New System.Drawing.Point(1088, -1)
        Me.DocStatusLabel.Name = "lbldocstatus"
        Me.DocStatusLabel.Size = New System.Drawing.Size(85, 18)
        Me.DocStatusLabel.TabIndex = 284
        Me.DocStatusLabel.Text = "OVERDUE"
        Me.DocStatusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.DocStatusLabel.Visible = False
        '
        'DiscountPercentSignLabel
        '
        Me.DiscountPercentSignLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.DiscountPercentSignLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.DiscountPercentSignLabel.ForeColor = System.Drawing.Color.White
        Me.DiscountPercentSignLabel.Location = New System.Drawing.Point(173, 471)
        Me.DiscountPercentSignLabel.Name = "lbldiscpercentsign"
        Me.DiscountPercentSignLabel.Size = New System.Drawing.Size(30, 23)
        Me.DiscountPercentSignLabel.TabIndex = 295
        Me.DiscountPercentSignLabel.Text = "%"
        Me.DiscountPercentSignLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DiscountAllBox
        '
        Me.DiscountAllBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.DiscountAllBox.Location = New System.Drawing.Point(124, 471)
        Me.DiscountAllBox.MaxLength = 5
        Me.DiscountAllBox.Name = "txtdiscountall"
        Me.DiscountAllBox.Size = New System.Drawing.Size(50, 23)
        Me.DiscountAllBox.TabIndex = 22
        '
        'ApplyDiscountCheck
        '
        Me.ApplyDiscountCheck.AutoSize = True
        Me.ApplyDiscountCheck.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ApplyDiscountCheck.Location = New System.Drawing.Point(12, 473)
        Me.ApplyDiscountCheck.Name = "chkapplydisc"
        Me.ApplyDiscountCheck.Size = New System.Drawing.Size(103, 19)
        Me.ApplyDiscountCheck.TabIndex = 21
        Me.ApplyDiscountCheck.Text = "Add'l discount"
        Me.ApplyDiscountCheck.UseVisualStyleBackColor = True
        '
        'ShippingTaxCombo
        '
        Me.ShippingTaxCombo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ShippingTaxCombo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ShippingTaxCombo.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ShippingTaxCombo.FormattingEnabled = True
        Me.ShippingTaxCombo.Items.AddRange(New Object() {"5", "12", "18", "28"})
        Me.ShippingTaxCombo.Location = New System.Drawing.Point(239, 557)
        Me.ShippingTaxCombo.MaxLength = 5
        Me.ShippingTaxCombo.Name = "cmbshippingtax"
        Me.ShippingTaxCombo.Size = New System.Drawing.Size(80, 23)
        Me.ShippingTaxCombo.TabIndex = 29
        Me.ShippingTaxCombo.Visible = False
        '
        'ActionPanel
        '
        Me.ActionPanel.BackColor = System.Drawing.Color.Gainsboro
        Me.ActionPanel.Controls.Add(Me.ProfitButton)
        Me.ActionPanel.Controls.Add(Me.RecurringButton)
        Me.ActionPanel.Controls.Add(Me.SaveButton)
        Me.ActionPanel.Controls.Add(Me.PrintButton)
        Me.ActionPanel.Controls.Add(Me.CalcButton)
        Me.ActionPanel.Controls.Add(Me.ReminderButton)
        Me.ActionPanel.Location = New System.Drawing.Point(0, 626)
        Me.ActionPanel.Name = "Panel1"
        Me.ActionPanel.Size = New System.Drawing.Size(1173, 35)
        Me.ActionPanel.TabIndex = 307
        '
        'DiscountPercentLabel
        '
        Me.DiscountPercentLabel.AutoSize = True
        Me.DiscountPercentLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.DiscountPercentLabel.ForeColor = System.Drawing.Color.Silver
        Me.DiscountPercentLabel.Location = New System.Drawing.Point(121, 455)
        Me.DiscountPercentLabel.Name = "lbldiscpercent"
        Me.DiscountPercentLabel.Size = New System.Drawing.Size(78, 13)
        Me.DiscountPercentLabel.TabIndex = 308
        Me.DiscountPercentLabel.Text = "Discount in %"
        Me.DiscountPercentLabel.Visible = False
        '
        'DocumentNoLabel
        '
        Me.DocumentNoLabel.AutoSize = True
        Me.DocumentNoLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.DocumentNoLabel.ForeColor = System.Drawing.Color.Silver
        Me.DocumentNoLabel.Location = New System.Drawing.Point(236, 498)
        Me.DocumentNoLabel.Name = "lbldocumentno"
        Me.DocumentNoLabel.Size = New System.Drawing.Size(81, 13)
        Me.DocumentNoLabel.TabIndex = 311
        Me.DocumentNoLabel.Text = "Document No."
        Me.DocumentNoLabel.Visible = False
        '
        'ReferenceTypeLabel
        '
        Me.ReferenceTypeLabel.AutoSize = True
        Me.ReferenceTypeLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.ReferenceTypeLabel.ForeColor = System.Drawing.Color.Silver
        Me.ReferenceTypeLabel.Location = New System.Drawing.Point(121, 498)
        Me.ReferenceTypeLabel.Name = "lblreferencetype"
        Me.ReferenceTypeLabel.Size = New System.Drawing.Size(84, 13)
        Me.ReferenceTypeLabel.TabIndex = 310
        Me.ReferenceTypeLabel.Text = "Reference Type"
        Me.ReferenceTypeLabel.Visible = False
        '
        'TaxPercentLabel
        '
        Me.TaxPercentLabel.AutoSize = True
        Me.TaxPercentLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.TaxPercentLabel.ForeColor = System.Drawing.Color.Silver
        Me.TaxPercentLabel.Location = New System.Drawing.Point(236, 541)
        Me.TaxPercentLabel.Name = "lbltaxpercent"
        Me.TaxPercentLabel.Size = New System.Drawing.Size(91, 13)
        Me.TaxPercentLabel.TabIndex = 313
        Me.TaxPercentLabel.Text = "Shipping Tax (%)"
        Me.TaxPercentLabel.Visible = False
        '
        'ShippingAmountLabel
        '
        Me.ShippingAmountLabel.AutoSize = True
        Me.ShippingAmountLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.ShippingAmountLabel.ForeColor = System.Drawing.Color.Silver
        Me.ShippingAmountLabel.Location = New System.Drawing.Point(122, 541)
        Me.ShippingAmountLabel.Name = "lblshippingamt"
        Me.ShippingAmountLabel.Size = New System.Drawing.Size(48, 13)
        Me.ShippingAmountLabel.TabIndex = 312
        Me.ShippingAmountLabel.Text = "Amount"
        Me.ShippingAmountLabel.Visible = False
        '
        'DiscountAmountLabel
        '
        Me.DiscountAmountLabel.AutoSize = True
        Me.DiscountAmountLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.DiscountAmountLabel.ForeColor = System.Drawing.Color.Silver
        Me.DiscountAmountLabel.Location = New System.Drawing.Point(236, 455)
        Me.DiscountAmountLabel.Name = "lbldiscamt"
        Me.DiscountAmountLabel.Size = New System.Drawing.Size(92, 13)
        Me.DiscountAmountLabel.TabIndex = 317
        Me.DiscountAmountLabel.Text = "Discount in Amt."
        Me.DiscountAmountLabel.Visible = False
        '
        'DiscountAllSignLabel
        '
        Me.DiscountAllSignLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.DiscountAllSignLabel.ForeColor = System.Drawing.Color.White
        Me.DiscountAllSignLabel.Location = New System.Drawing.Point(240, 471)
        Me.DiscountAllSignLabel.Name = "lbldiscallsign"
        Me.DiscountAllSignLabel.Size = New System.Drawing.Size(30, 23)
        Me.DiscountAllSignLabel.TabIndex = 316
        Me.DiscountAllSignLabel.Text = "Rs."
        Me.DiscountAllSignLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.DiscountAllSignLabel.Visible = False
        '
        'DiscountAllAmountBox
        '
        Me.DiscountAllAmountBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.DiscountAllAmountBox.Location = New System.Drawing.Point(269, 471)
        Me.DiscountAllAmountBox.MaxLength = 10
        Me.DiscountAllAmountBox.Name = "txtdiscallamt"
        Me.DiscountAllAmountBox.Size = New System.Drawing.Size(50, 23)
        Me.DiscountAllAmountBox.TabIndex = 23
        Me.DiscountAllAmountBox.Visible = False
        '
        'DiscountOrLabel
        '
        Me.DiscountOrLabel.AutoSize = True
        Me.DiscountOrLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.DiscountOrLabel.Location = New System.Drawing.Point(211, 471)
        Me.DiscountOrLabel.Name = "lbldiscountor"
        Me.DiscountOrLabel.Size = New System.Drawing.Size(22, 19)
        Me.DiscountOrLabel.TabIndex = 315
        Me.DiscountOrLabel.Text = "or"
        Me.DiscountOrLabel.Visible = False
        '
        'RightContextMenu
        '
        Me.RightContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ItemwiseDiscountMenuItem})
        Me.RightContextMenu.Name = "ContextMenuStrip1"
        Me.RightContextMenu.Size = New System.Drawing.Size(216, 26)
        Me.RightContextMenu.Text = "Manage Subscription"
        '
        'ItemwiseDiscountMenuItem
        '
        Me.ItemwiseDiscountMenuItem.BackColor = System.Drawing.Color.White
        Me.ItemwiseDiscountMenuItem.Image = ImageResources.IconDiscountBlue24
        Me.ItemwiseDiscountMenuItem.Name = "ItemwiseDiscountToolStripMenuItem1"
        Me.ItemwiseDiscountMenuItem.ShortcutKeyDisplayString = ""
        Me.ItemwiseDiscountMenuItem.Size = New System.Drawing.Size(215, 22)
        Me.ItemwiseDiscountMenuItem.Text = "Apply discount to all items"
        '
        'ShippingTaxErrorIcon
        '
        Me.ShippingTaxErrorIcon.Image = ImageResources.IconError24
        Me.ShippingTaxErrorIcon.Location = New System.Drawing.Point(325, 556)
        Me.ShippingTaxErrorIcon.Name = "ErrorShippingTax"
        Me.ShippingTaxErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.ShippingTaxErrorIcon.TabIndex = 298
        Me.ShippingTaxErrorIcon.TabStop = False
        Me.ShippingTaxErrorIcon.Visible = False
        '
        'DocReferenceErrorIcon
        '
        Me.DocReferenceErrorIcon.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.DocReferenceErrorIcon.Image = ImageResources.IconError24
        Me.DocReferenceErrorIcon.Location = New System.Drawing.Point(325, 513)
        Me.DocReferenceErrorIcon.Name = "ErrorDocRef"
        Me.DocReferenceErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.DocReferenceErrorIcon.TabIndex = 238
        Me.DocReferenceErrorIcon.TabStop = False
        Me.DocReferenceErrorIcon.Visible = False
        '
        'ErrorShipping
        '
        Me.ErrorShipping.Image = ImageResources.IconError24
        Me.ErrorShipping.Location = New System.Drawing.Point(209, 556)
        Me.ErrorShipping.Name = "ErrorShipping"
        Me.ErrorShipping.Size = New System.Drawing.Size(24, 24)
        Me.ErrorShipping.TabIndex = 233
        Me.ErrorShipping.TabStop = False
        Me.ErrorShipping.Visible = False
        '
        'QuotationForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1173, 661)
        Me.Controls.Add(Me.DiscountAmountLabel)
        Me.Controls.Add(Me.DiscountAllSignLabel)
        Me.Controls.Add(Me.DiscountAllAmountBox)
        Me.Controls.Add(Me.DiscountOrLabel)
        Me.Controls.Add(Me.TaxPercentLabel)
        Me.Controls.Add(Me.ShippingAmountLabel)
        Me.Controls.Add(Me.DocumentNoLabel)
        Me.Controls.Add(Me.ReferenceTypeLabel)
        Me.Controls.Add(Me.DiscountPercentLabel)
        Me.Controls.Add(Me.ActionPanel)
        Me.Controls.Add(Me.ShippingTaxErrorIcon)
        Me.Controls.Add(Me.ShippingTaxCombo)
        Me.Controls.Add(Me.DiscountPercentSignLabel)
        Me.Controls.Add(Me.DiscountAllBox)
        Me.Controls.Add(Me.ApplyDiscountCheck)
        Me.Controls.Add(Me.DocStatusLabel)
        Me.Controls.Add(Me.DocReferenceErrorIcon)
        Me.Controls.Add(Me.ReferenceBox)
        Me.Controls.Add(Me.ReferenceCombo)
        Me.Controls.Add(Me.ReferenceCheck)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.ErrorShipping)
        Me.Controls.Add(Me.TxtShippingAmt)
        Me.Controls.Add(Me.LblShippingCurr)
        Me.Controls.Add(Me.ChkShipping)
        Me.Controls.Add(Me.GroupBox7)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.LayoutPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmquotation"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Unsaved Quotation"
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        CType(Me.ErrorState, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorClient, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorMobile, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.AddItemButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SearchItemButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorUoMIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TransactionsGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DiscountCalcIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SalePriceCalcIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorSalePrice, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorQty, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProduct, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SecondaryGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutPanel.ResumeLayout(False)
        Me.ActionPanel.ResumeLayout(False)
        Me.RightContextMenu.ResumeLayout(False)
        CType(Me.ShippingTaxErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DocReferenceErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorShipping, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
