Partial Class ProductEntryForm
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ProductEntryForm))
        Me.IgstRateLabel = New System.Windows.Forms.Label()
        Me.IgstRateBox = New System.Windows.Forms.TextBox()
        Me.SgstLabel = New System.Windows.Forms.Label()
        Me.SgstRateLabel = New System.Windows.Forms.Label()
        Me.SgstRateBox = New System.Windows.Forms.TextBox()
        Me.CgstLabel = New System.Windows.Forms.Label()
        Me.CgstRateLabel = New System.Windows.Forms.Label()
        Me.IgstPercentSign = New System.Windows.Forms.Label()
        Me.CgstRateBox = New System.Windows.Forms.TextBox()
        Me.CgstPercentSign = New System.Windows.Forms.Label()
        Me.SgstPercentSign = New System.Windows.Forms.Label()
        Me.SalePriceLabel = New System.Windows.Forms.Label()
        Me.SalePriceBox = New System.Windows.Forms.TextBox()
        Me.PurchasePriceBox = New System.Windows.Forms.TextBox()
        Me.MrpBox = New System.Windows.Forms.TextBox()
        Me.MrpLabel = New System.Windows.Forms.Label()
        Me.GstPercentSign = New System.Windows.Forms.Label()
        Me.PriceGroupBox = New System.Windows.Forms.GroupBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.TxtCess = New System.Windows.Forms.TextBox()
        Me.HsnLabel = New System.Windows.Forms.Label()
        Me.HsnBox = New System.Windows.Forms.TextBox()
        Me.GstError = New System.Windows.Forms.PictureBox()
        Me.ProductGroupLabel = New System.Windows.Forms.Label()
        Me.BrandLabel = New System.Windows.Forms.Label()
        Me.PrintSerialCheck = New System.Windows.Forms.CheckBox()
        Me.PrintDescCheck = New System.Windows.Forms.CheckBox()
        Me.ReorderLevelLabel = New System.Windows.Forms.Label()
        Me.ReorderLevelBox = New System.Windows.Forms.TextBox()
        Me.SaleDiscountLabel = New System.Windows.Forms.Label()
        Me.SaleDiscountBox = New System.Windows.Forms.TextBox()
        Me.StockGroupBox = New System.Windows.Forms.GroupBox()
        Me.KotPrintCheckBox = New System.Windows.Forms.CheckBox()
        Me.ChkPrintExpiry = New System.Windows.Forms.CheckBox()
        Me.ChkOneClick = New System.Windows.Forms.CheckBox()
        Me.ChkTracking = New System.Windows.Forms.CheckBox()
        Me.ChkInternal = New System.Windows.Forms.CheckBox()
        Me.DescriptionBox = New System.Windows.Forms.TextBox()
        Me.DescriptionLabel = New System.Windows.Forms.Label()
        Me.DescriptionGroupBox = New System.Windows.Forms.GroupBox()
        Me.CharactersLeftLabel = New System.Windows.Forms.Label()
        Me.TaxGroupBox = New System.Windows.Forms.GroupBox()
        Me.WarrantyTextBox = New System.Windows.Forms.TextBox()
        Me.WarrantyLabel = New System.Windows.Forms.Label()
        Me.WarrantyTypeCombo = New System.Windows.Forms.ComboBox()
        Me.CmbLocation = New System.Windows.Forms.ComboBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.TxtBarcode = New System.Windows.Forms.TextBox()
        Me.LblBarcode = New System.Windows.Forms.Label()
        Me.CmbProductType = New System.Windows.Forms.ComboBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.GroupNameLabel = New System.Windows.Forms.Label()
        Me.TaxLabel = New System.Windows.Forms.Label()
        Me.CategoryLabel = New System.Windows.Forms.Label()
        Me.BrandComboBox = New System.Windows.Forms.ComboBox()
        Me.GroupComboBox = New System.Windows.Forms.ComboBox()
        Me.PrintNameLabel = New System.Windows.Forms.Label()
        Me.PrintNameBox = New System.Windows.Forms.TextBox()
        Me.ProductNameBox = New System.Windows.Forms.TextBox()
        Me.ProductNameLabel = New System.Windows.Forms.Label()
        Me.ProductCodeLabel = New System.Windows.Forms.Label()
        Me.ProductTitleLabel = New System.Windows.Forms.Label()
        Me.TitleLabel = New System.Windows.Forms.Label()
        Me.StockInfoGroupBox = New System.Windows.Forms.GroupBox()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.ProductGroupBox = New System.Windows.Forms.GroupBox()
        Me.ImageCatalog = New System.Windows.Forms.PictureBox()
        Me.TaxModeLabel = New System.Windows.Forms.Label()
        Me.LblDescription = New System.Windows.Forms.Label()
        Me.PurchasePriceError = New System.Windows.Forms.PictureBox()
        Me.SalePriceError = New System.Windows.Forms.PictureBox()
        Me.UoMLabel = New System.Windows.Forms.Label()
        Me.MinSalePriceBox = New System.Windows.Forms.TextBox()
        Me.MinSalePriceLabel = New System.Windows.Forms.Label()
        Me.OpeningStockLabel = New System.Windows.Forms.Label()
        Me.StockLabel = New System.Windows.Forms.Label()
        Me.UnitGroupBox = New System.Windows.Forms.GroupBox()
        Me.MultiUnitLabel = New System.Windows.Forms.Label()
        Me.ErrorOpStockVal = New System.Windows.Forms.PictureBox()
        Me.ErrorOpStock = New System.Windows.Forms.PictureBox()
        Me.SalePercentSign = New System.Windows.Forms.Label()
        Me.OpeningStockBox = New System.Windows.Forms.TextBox()
        Me.UoMError = New System.Windows.Forms.PictureBox()
        Me.HintLabel = New System.Windows.Forms.Label()
        Me.Cmbuom = New System.Windows.Forms.ComboBox()
        Me.TxtOpStockVal = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ImageCapture = New System.Windows.Forms.PictureBox()
        Me.ErrorCode = New System.Windows.Forms.PictureBox()
        Me.TxtProductCode = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.ErrorPrint = New System.Windows.Forms.PictureBox()
        Me.GroupError = New System.Windows.Forms.PictureBox()
        Me.ProductError = New System.Windows.Forms.PictureBox()
        Me.BrandError = New System.Windows.Forms.PictureBox()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.BtnImage = New System.Windows.Forms.Button()
        Me.PanelImage = New System.Windows.Forms.Panel()
        Me.BtnImageClose = New System.Windows.Forms.PictureBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ImageProfile = New System.Windows.Forms.PictureBox()
        Me.VideoSourcePlayer1 = New AForge.Controls.VideoSourcePlayer()
        Me.BtnUpload = New System.Windows.Forms.Button()
        Me.BtnVideoDevice = New System.Windows.Forms.Button()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.BtnImageSave = New System.Windows.Forms.Button()
        Me.BtnImageDelete = New System.Windows.Forms.Button()
        Me.BtnCapture = New System.Windows.Forms.Button()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.PanelBarcode = New System.Windows.Forms.Panel()
        Me.TxtZplQty = New System.Windows.Forms.TextBox()
        Me.LblZplQty = New System.Windows.Forms.Label()
        Me.ChkAutoSave = New System.Windows.Forms.CheckBox()
        Me.CmbTemplate = New System.Windows.Forms.ComboBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.TxtLine2 = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.TxtHeader = New System.Windows.Forms.TextBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.ChkIncrement = New System.Windows.Forms.CheckBox()
        Me.TxtLine1 = New System.Windows.Forms.TextBox()
        Me.TxtFrom = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.GroupBoxTemplates = New System.Windows.Forms.GroupBox()
        Me.BtnTemplates = New System.Windows.Forms.Button()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.BtnGenerate = New System.Windows.Forms.Button()
        Me.BtnBarcodeClose = New System.Windows.Forms.PictureBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me._components)
        Me.BtnGenerateBarcode = New System.Windows.Forms.Button()
        Me.PriceGroupBox.SuspendLayout()
        CType(Me.GstError, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StockGroupBox.SuspendLayout()
        Me.DescriptionGroupBox.SuspendLayout()
        Me.TaxGroupBox.SuspendLayout()
        Me.StockInfoGroupBox.SuspendLayout()
        Me.ProductGroupBox.SuspendLayout()
        CType(Me.ImageCatalog, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PurchasePriceError, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SalePriceError, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UnitGroupBox.SuspendLayout()
        CType(Me.ErrorOpStockVal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorOpStock, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UoMError, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.ImageCapture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorCode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorPrint, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupError, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProductError, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BrandError, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox9.SuspendLayout()
        Me.PanelImage.SuspendLayout()
        CType(Me.BtnImageClose, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageProfile, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox11.SuspendLayout()
        Me.PanelBarcode.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxTemplates.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox13.SuspendLayout()
        CType(Me.BtnBarcodeClose, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'IgstRateLabel
        '
        Me.IgstRateLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.IgstRateLabel.ForeColor = System.Drawing.Color.White
        Me.IgstRateLabel.Location = New System.Drawing.Point(376, 87)
        Me.IgstRateLabel.Name = "Label27"
        Me.IgstRateLabel.Size = New System.Drawing.Size(20, 23)
        Me.IgstRateLabel.TabIndex = 169
        Me.IgstRateLabel.Text = "%"
        Me.IgstRateLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'IgstRateBox
        '
        Me.IgstRateBox.Location = New System.Drawing.Point(322, 87)
        Me.IgstRateBox.MaxLength = 10
        Me.IgstRateBox.Name = "txtigstrate"
        Me.IgstRateBox.ReadOnly = True
        Me.IgstRateBox.Size = New System.Drawing.Size(55, 23)
        Me.IgstRateBox.TabIndex = 168
        Me.IgstRateBox.TabStop = False
        '
        'SgstLabel
        '
        Me.SgstLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.SgstLabel.ForeColor = System.Drawing.Color.White
        Me.SgstLabel.Location = New System.Drawing.Point(246, 88)
        Me.SgstLabel.Name = "Label25"
        Me.SgstLabel.Size = New System.Drawing.Size(20, 23)
        Me.SgstLabel.TabIndex = 166
        Me.SgstLabel.Text = "%"
        Me.SgstLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SgstRateLabel
        '
        Me.SgstRateLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.SgstRateLabel.ForeColor = System.Drawing.Color.White
        Me.SgstRateLabel.Location = New System.Drawing.Point(153, 88)
        Me.SgstRateLabel.Name = "Label26"
        Me.SgstRateLabel.Size = New System.Drawing.Size(40, 23)
        Me.SgstRateLabel.TabIndex = 164
        Me.SgstRateLabel.Text = "SGST"
        Me.SgstRateLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SgstRateBox
        '
        Me.SgstRateBox.Location = New System.Drawing.Point(193, 88)
        Me.SgstRateBox.MaxLength = 5
        Me.SgstRateBox.Name = "txtsgstrate"
        Me.SgstRateBox.ReadOnly = True
        Me.SgstRateBox.Size = New System.Drawing.Size(55, 23)
        Me.SgstRateBox.TabIndex = 165
        Me.SgstRateBox.TabStop = False
        '
        'CgstLabel
        '
        Me.CgstLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.CgstLabel.ForeColor = System.Drawing.Color.White
        Me.CgstLabel.Location = New System.Drawing.Point(246, 59)
        Me.CgstLabel.Name = "Label29"
        Me.CgstLabel.Size = New System.Drawing.Size(20, 23)
        Me.CgstLabel.TabIndex = 162
        Me.CgstLabel.Text = "%"
        Me.CgstLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CgstRateLabel
        '
        Me.CgstRateLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.CgstRateLabel.ForeColor = System.Drawing.Color.White
        Me.CgstRateLabel.Location = New System.Drawing.Point(153, 59)
        Me.CgstRateLabel.Name = "Label28"
        Me.CgstRateLabel.Size = New System.Drawing.Size(40, 23)
        Me.CgstRateLabel.TabIndex = 160
        Me.CgstRateLabel.Text = "CGST"
        Me.CgstRateLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'IgstPercentSign
        '
        Me.IgstPercentSign.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.IgstPercentSign.ForeColor = System.Drawing.Color.White
        Me.IgstPercentSign.Location = New System.Drawing.Point(153, 128)
        Me.IgstPercentSign.Name = "lblsign5"
        Me.IgstPercentSign.Size = New System.Drawing.Size(30, 23)
        Me.IgstPercentSign.TabIndex = 156
        Me.IgstPercentSign.Text = "Rs."
        Me.IgstPercentSign.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CgstRateBox
        '
        Me.CgstRateBox.Location = New System.Drawing.Point(192, 59)
        Me.CgstRateBox.MaxLength = 5
        Me.CgstRateBox.Name = "txtcgstrate"
        Me.CgstRateBox.Size = New System.Drawing.Size(55, 23)
        Me.CgstRateBox.TabIndex = 161
        '
        'CgstPercentSign
        '
        Me.CgstPercentSign.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.CgstPercentSign.ForeColor = System.Drawing.Color.White
        Me.CgstPercentSign.Location = New System.Drawing.Point(153, 94)
        Me.CgstPercentSign.Name = "lblsign4"
        Me.CgstPercentSign.Size = New System.Drawing.Size(30, 23)
        Me.CgstPercentSign.TabIndex = 155
        Me.CgstPercentSign.Text = "Rs."
        Me.CgstPercentSign.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SgstPercentSign
        '
        Me.SgstPercentSign.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.SgstPercentSign.ForeColor = System.Drawing.Color.White
        Me.SgstPercentSign.Location = New System.Drawing.Point(153, 26)
        Me.SgstPercentSign.Name = "lblsign2"
        Me.SgstPercentSign.Size = New System.Drawing.Size(30, 23)
        Me.SgstPercentSign.TabIndex = 153
        Me.SgstPercentSign.Text = "Rs."
        Me.SgstPercentSign.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SalePriceLabel
        '
        Me.SalePriceLabel.AutoSize = True
        Me.SalePriceLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SalePriceLabel.ForeColor = System.Drawing.Color.Red
        Me.SalePriceLabel.Location = New System.Drawing.Point(75, 60)
        Me.SalePriceLabel.Name = "Label19"
        Me.SalePriceLabel.Size = New System.Drawing.Size(12, 15)
        Me.SalePriceLabel.TabIndex = 149
        Me.SalePriceLabel.Text = "*"
        '
        'SalePriceBox
        '
        Me.SalePriceBox.Location = New System.Drawing.Point(181, 60)
        Me.SalePriceBox.MaxLength = 10
        Me.SalePriceBox.Name = "txtsaleprice"
        Me.SalePriceBox.ShortcutsEnabled = False
        Me.SalePriceBox.Size = New System.Drawing.Size(214, 23)
        Me.SalePriceBox.TabIndex = 6
        '
        'PurchasePriceBox
        '
        Me.PurchasePriceBox.Location = New System.Drawing.Point(181, 26)
        Me.PurchasePriceBox.MaxLength = 10
        Me.PurchasePriceBox.Name = "txtpurchaseprice"
        Me.PurchasePriceBox.ShortcutsEnabled = False
        Me.PurchasePriceBox.Size = New System.Drawing.Size(214, 23)
        Me.PurchasePriceBox.TabIndex = 5
        '
        'MrpBox
        '
        Me.MrpBox.Location = New System.Drawing.Point(181, 128)
        Me.MrpBox.MaxLength = 10
        Me.MrpBox.Name = "txtmrp"
        Me.MrpBox.ShortcutsEnabled = False
        Me.MrpBox.Size = New System.Drawing.Size(214, 23)
        Me.MrpBox.TabIndex = 8
        '
        'MrpLabel
        '
        Me.MrpLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.MrpLabel.ForeColor = System.Drawing.Color.White
        Me.MrpLabel.Location = New System.Drawing.Point(282, 87)
        Me.MrpLabel.Name = "Label30"
        Me.MrpLabel.Size = New System.Drawing.Size(40, 23)
        Me.MrpLabel.TabIndex = 167
        Me.MrpLabel.Text = "IGST"
        Me.MrpLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GstPercentSign
        '
        Me.GstPercentSign.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.GstPercentSign.ForeColor = System.Drawing.Color.White
        Me.GstPercentSign.Location = New System.Drawing.Point(153, 60)
        Me.GstPercentSign.Name = "lblsign3"
        Me.GstPercentSign.Size = New System.Drawing.Size(30, 23)
        Me.GstPercentSign.TabIndex = 154
        Me.GstPercentSign.Text = "Rs."
        Me.GstPercentSign.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PriceGroupBox
        '
        Me.PriceGroupBox.Controls.Add(Me.Label41)
        Me.PriceGroupBox.Controls.Add(Me.Label42)
        Me.PriceGroupBox.Controls.Add(Me.TxtCess)
        Me.PriceGroupBox.Controls.Add(Me.IgstRateLabel)
        Me.PriceGroupBox.Controls.Add(Me.MrpLabel)
        Me.PriceGroupBox.Controls.Add(Me.IgstRateBox)
        Me.PriceGroupBox.Controls.Add(Me.SgstLabel)
        Me.PriceGroupBox.Controls.Add(Me.SgstRateLabel)
        Me.PriceGroupBox.Controls.Add(Me.SgstRateBox)
        Me.PriceGroupBox.Controls.Add(Me.CgstLabel)
        Me.PriceGroupBox.Controls.Add(Me.CgstRateLabel)
        Me.PriceGroupBox.Controls.Add(Me.CgstRateBox)
        Me.PriceGroupBox.Controls.Add(Me.HsnLabel)
        Me.PriceGroupBox.Controls.Add(Me.HsnBox)
        Me.PriceGroupBox.Controls.Add(Me.GstError)
        Me.PriceGroupBox.Controls.Add(Me.ProductGroupLabel)
        Me.PriceGroupBox.Controls.Add(Me.BrandLabel)
        Me.PriceGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PriceGroupBox.Location = New System.Drawing.Point(463, 12)
        Me.PriceGroupBox.Name = "GroupBox4"
        Me.PriceGroupBox.Size = New System.Drawing.Size(431, 122)
        Me.PriceGroupBox.TabIndex = 155
        Me.PriceGroupBox.TabStop = False
        Me.PriceGroupBox.Text = "GST Details"
        '
        'Label41
        '
        Me.Label41.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.Label41.ForeColor = System.Drawing.Color.White
        Me.Label41.Location = New System.Drawing.Point(376, 59)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(20, 23)
        Me.Label41.TabIndex = 194
        Me.Label41.Text = "%"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label42
        '
        Me.Label42.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.Label42.ForeColor = System.Drawing.Color.White
        Me.Label42.Location = New System.Drawing.Point(282, 59)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(40, 23)
        Me.Label42.TabIndex = 193
        Me.Label42.Text = "Cess"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TxtCess
        '
        Me.TxtCess.Location = New System.Drawing.Point(322, 59)
        Me.TxtCess.MaxLength = 5
        Me.TxtCess.Name = "txtcess"
        Me.TxtCess.Size = New System.Drawing.Size(55, 23)
        Me.TxtCess.TabIndex = 162
        '
        'HsnLabel
        '
        Me.HsnLabel.AutoSize = True
        Me.HsnLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HsnLabel.ForeColor = System.Drawing.Color.Red
        Me.HsnLabel.Location = New System.Drawing.Point(77, 60)
        Me.HsnLabel.Name = "Label21"
        Me.HsnLabel.Size = New System.Drawing.Size(12, 15)
        Me.HsnLabel.TabIndex = 150
        Me.HsnLabel.Text = "*"
        '
        'HsnBox
        '
        Me.HsnBox.Location = New System.Drawing.Point(152, 26)
        Me.HsnBox.MaxLength = 8
        Me.HsnBox.Name = "txthsn"
        Me.HsnBox.Size = New System.Drawing.Size(244, 23)
        Me.HsnBox.TabIndex = 11
        '
        'GstError
        '
        Me.GstError.Image = Global.ImageResources.IconError24
        Me.GstError.Location = New System.Drawing.Point(402, 59)
        Me.GstError.Name = "ErrorGST"
        Me.GstError.Size = New System.Drawing.Size(24, 24)
        Me.GstError.TabIndex = 132
        Me.GstError.TabStop = False
        Me.GstError.Visible = False
        '
        'ProductGroupLabel
        '
        Me.ProductGroupLabel.AutoSize = True
        Me.ProductGroupLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProductGroupLabel.Location = New System.Drawing.Point(22, 29)
        Me.ProductGroupLabel.Name = "Label14"
        Me.ProductGroupLabel.Size = New System.Drawing.Size(95, 15)
        Me.ProductGroupLabel.TabIndex = 18
        Me.ProductGroupLabel.Text = "HSN / SAC Code"
        '
        'BrandLabel
        '
        Me.BrandLabel.AutoSize = True
        Me.BrandLabel.Location = New System.Drawing.Point(22, 63)
        Me.BrandLabel.Name = "Label17"
        Me.BrandLabel.Size = New System.Drawing.Size(58, 15)
        Me.BrandLabel.TabIndex = 0
        Me.BrandLabel.Text = "GST Rates"
        '
        'PrintSerialCheck
        '
        Me.PrintSerialCheck.AutoSize = True
        Me.PrintSerialCheck.Location = New System.Drawing.Point(25, 48)
        Me.PrintSerialCheck.Name = "chkprintserial"
        Me.PrintSerialCheck.Size = New System.Drawing.Size(101, 19)
        Me.PrintSerialCheck.TabIndex = 3
        Me.PrintSerialCheck.Text = "Print Serial No"
        Me.ToolTip1.SetToolTip(Me.PrintSerialCheck, "Enable this if you want to print product item tag")
        Me.PrintSerialCheck.UseVisualStyleBackColor = True
        '
        'PrintDescCheck
        '
        Me.PrintDescCheck.AutoSize = True
        Me.PrintDescCheck.Location = New System.Drawing.Point(25, 23)
        Me.PrintDescCheck.Name = "chkprintdesc"
        Me.PrintDescCheck.Size = New System.Drawing.Size(114, 19)
        Me.PrintDescCheck.TabIndex = 0
        Me.PrintDescCheck.Text = "Print Description"
        Me.ToolTip1.SetToolTip(Me.PrintDescCheck, "Enable this if you want to print product description")
        Me.PrintDescCheck.UseVisualStyleBackColor = True
        '
        'ReorderLevelLabel
        '
        Me.ReorderLevelLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.ReorderLevelLabel.ForeColor = System.Drawing.Color.White
        Me.ReorderLevelLabel.Location = New System.Drawing.Point(365, 21)
        Me.ReorderLevelLabel.Name = "Label24"
        Me.ReorderLevelLabel.Size = New System.Drawing.Size(30, 23)
        Me.ReorderLevelLabel.TabIndex = 154
        Me.ReorderLevelLabel.Text = "%"
        Me.ReorderLevelLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ReorderLevelBox
        '
        Me.ReorderLevelBox.Location = New System.Drawing.Point(152, 54)
        Me.ReorderLevelBox.MaxLength = 5
        Me.ReorderLevelBox.Name = "txtreorderlevel"
        Me.ReorderLevelBox.Size = New System.Drawing.Size(244, 23)
        Me.ReorderLevelBox.TabIndex = 14
        '
        'SaleDiscountLabel
        '
        Me.SaleDiscountLabel.AutoSize = True
        Me.SaleDiscountLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SaleDiscountLabel.Location = New System.Drawing.Point(22, 57)
        Me.SaleDiscountLabel.Name = "Label20"
        Me.SaleDiscountLabel.Size = New System.Drawing.Size(89, 15)
        Me.SaleDiscountLabel.TabIndex = 20
        Me.SaleDiscountLabel.Text = "Low Level Limit"
        '
        'SaleDiscountBox
        '
        Me.SaleDiscountBox.Location = New System.Drawing.Point(152, 21)
        Me.SaleDiscountBox.MaxLength = 5
        Me.SaleDiscountBox.Name = "txtsalediscount"
        Me.SaleDiscountBox.Size = New System.Drawing.Size(214, 23)
        Me.SaleDiscountBox.TabIndex = 13
        '
        'StockGroupBox
        '
        Me.StockGroupBox.Controls.Add(Me.KotPrintCheckBox)
        Me.StockGroupBox.Controls.Add(Me.ChkPrintExpiry)
        Me.StockGroupBox.Controls.Add(Me.ChkOneClick)
        Me.StockGroupBox.Controls.Add(Me.ChkTracking)
        Me.StockGroupBox.Controls.Add(Me.ChkInternal)
        Me.StockGroupBox.Controls.Add(Me.PrintSerialCheck)
        Me.StockGroupBox.Controls.Add(Me.PrintDescCheck)
        Me.StockGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StockGroupBox.Location = New System.Drawing.Point(463, 432)
        Me.StockGroupBox.Name = "GroupBox8"
        Me.StockGroupBox.Size = New System.Drawing.Size(431, 74)
        Me.StockGroupBox.TabIndex = 158
        Me.StockGroupBox.TabStop = False
        Me.StockGroupBox.Text = "Product Settings"
        '
        'KotPrintCheckBox
        '
        Me.KotPrintCheckBox.AutoSize = True
        Me.KotPrintCheckBox.Checked = True
        Me.KotPrintCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.KotPrintCheckBox.Location = New System.Drawing.Point(311, 8)
        Me.KotPrintCheckBox.Name = "chkprintkot"
        Me.KotPrintCheckBox.Size = New System.Drawing.Size(74, 19)
        Me.KotPrintCheckBox.TabIndex = 0
        Me.KotPrintCheckBox.Text = "Print KoT"
        Me.ToolTip1.SetToolTip(Me.KotPrintCheckBox, "Enable this if you want to print product expiry date")
        Me.KotPrintCheckBox.UseVisualStyleBackColor = True
        Me.KotPrintCheckBox.Visible = False
        '
        'ChkPrintExpiry
        '
        Me.ChkPrintExpiry.AutoSize = True
        Me.ChkPrintExpiry.Location = New System.Drawing.Point(290, 48)
        Me.ChkPrintExpiry.Name = "chkprintexpiry"
        Me.ChkPrintExpiry.Size = New System.Drawing.Size(113, 19)
        Me.ChkPrintExpiry.TabIndex = 5
        Me.ChkPrintExpiry.Text = "Print Expiry Date"
        Me.ToolTip1.SetToolTip(Me.ChkPrintExpiry, "Enable this if you want to print product expiry date")
        Me.ChkPrintExpiry.UseVisualStyleBackColor = True
        Me.ChkPrintExpiry.Visible = False
        '
        'ChkOneClick
        '
        Me.ChkOneClick.AutoSize = True
        Me.ChkOneClick.Location = New System.Drawing.Point(155, 23)
        Me.ChkOneClick.Name = "chkoneclick"
        Me.ChkOneClick.Size = New System.Drawing.Size(101, 19)
        Me.ChkOneClick.TabIndex = 1
        Me.ChkOneClick.Text = "One Click Sale"
        Me.ChkOneClick.UseVisualStyleBackColor = True
        '
        'ChkTracking
        '
        Me.ChkTracking.AutoSize = True
        Me.ChkTracking.Location = New System.Drawing.Point(290, 23)
        Me.ChkTracking.Name = "chktracking"
        Me.ChkTracking.Size = New System.Drawing.Size(108, 19)
        Me.ChkTracking.TabIndex = 2
        Me.ChkTracking.Text = "Enable Tracking"
        Me.ToolTip1.SetToolTip(Me.ChkTracking, "Enable this if you want to track item tag and they are unique")
        Me.ChkTracking.UseVisualStyleBackColor = True
        '
        'ChkInternal
        '
        Me.ChkInternal.AutoSize = True
        Me.ChkInternal.ForeColor = System.Drawing.Color.Red
        Me.ChkInternal.Location = New System.Drawing.Point(155, 48)
        Me.ChkInternal.Name = "chkinternal"
        Me.ChkInternal.Size = New System.Drawing.Size(90, 19)
        Me.ChkInternal.TabIndex = 4
        Me.ChkInternal.Text = "Not For Sale"
        Me.ToolTip1.SetToolTip(Me.ChkInternal, "Enable this if product is not for sale")
        Me.ChkInternal.UseVisualStyleBackColor = True
        '
        'DescriptionBox
        '
        Me.DescriptionBox.Location = New System.Drawing.Point(25, 21)
        Me.DescriptionBox.MaxLength = 250
        Me.DescriptionBox.Multiline = True
        Me.DescriptionBox.Name = "txtdesc"
        Me.DescriptionBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DescriptionBox.Size = New System.Drawing.Size(371, 65)
        Me.DescriptionBox.TabIndex = 15
        '
        'DescriptionLabel
        '
        Me.DescriptionLabel.AutoSize = True
        Me.DescriptionLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DescriptionLabel.Location = New System.Drawing.Point(22, 24)
        Me.DescriptionLabel.Name = "Label23"
        Me.DescriptionLabel.Size = New System.Drawing.Size(78, 15)
        Me.DescriptionLabel.TabIndex = 18
        Me.DescriptionLabel.Text = "Sale Discount"
        '
        'DescriptionGroupBox
        '
        Me.DescriptionGroupBox.Controls.Add(Me.CharactersLeftLabel)
        Me.DescriptionGroupBox.Controls.Add(Me.DescriptionBox)
        Me.DescriptionGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DescriptionGroupBox.Location = New System.Drawing.Point(463, 333)
        Me.DescriptionGroupBox.Name = "GroupBox6"
        Me.DescriptionGroupBox.Size = New System.Drawing.Size(431, 94)
        Me.DescriptionGroupBox.TabIndex = 157
        Me.DescriptionGroupBox.TabStop = False
        Me.DescriptionGroupBox.Text = "Product Description"
        '
        'CharactersLeftLabel
        '
        Me.CharactersLeftLabel.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CharactersLeftLabel.ForeColor = System.Drawing.Color.Green
        Me.CharactersLeftLabel.Location = New System.Drawing.Point(397, 72)
        Me.CharactersLeftLabel.Name = "lblcharleft"
        Me.CharactersLeftLabel.Size = New System.Drawing.Size(30, 15)
        Me.CharactersLeftLabel.TabIndex = 16
        Me.CharactersLeftLabel.Text = "250"
        Me.CharactersLeftLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TaxGroupBox
        '
        Me.TaxGroupBox.Controls.Add(Me.WarrantyTextBox)
        Me.TaxGroupBox.Controls.Add(Me.WarrantyLabel)
        Me.TaxGroupBox.Controls.Add(Me.WarrantyTypeCombo)
        Me.TaxGroupBox.Controls.Add(Me.CmbLocation)
        Me.TaxGroupBox.Controls.Add(Me.Label43)
        Me.TaxGroupBox.Controls.Add(Me.TxtBarcode)
        Me.TaxGroupBox.Controls.Add(Me.LblBarcode)
        Me.TaxGroupBox.Controls.Add(Me.CmbProductType)
        Me.TaxGroupBox.Controls.Add(Me.Label40)
        Me.TaxGroupBox.Controls.Add(Me.ReorderLevelLabel)
        Me.TaxGroupBox.Controls.Add(Me.ReorderLevelBox)
        Me.TaxGroupBox.Controls.Add(Me.SaleDiscountLabel)
        Me.TaxGroupBox.Controls.Add(Me.SaleDiscountBox)
        Me.TaxGroupBox.Controls.Add(Me.DescriptionLabel)
        Me.TaxGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TaxGroupBox.Location = New System.Drawing.Point(463, 140)
        Me.TaxGroupBox.Name = "GroupBox5"
        Me.TaxGroupBox.Size = New System.Drawing.Size(431, 187)
        Me.TaxGroupBox.TabIndex = 156
        Me.TaxGroupBox.TabStop = False
        Me.TaxGroupBox.Text = "Other Details"
        '
        'WarrantyTextBox
        '
        Me.WarrantyTextBox.Location = New System.Drawing.Point(298, 87)
        Me.WarrantyTextBox.MaxLength = 2
        Me.WarrantyTextBox.Name = "txtwarranty"
        Me.WarrantyTextBox.Size = New System.Drawing.Size(30, 23)
        Me.WarrantyTextBox.TabIndex = 16
        Me.WarrantyTextBox.Visible = False
        '
        'WarrantyLabel
        '
        Me.WarrantyLabel.AutoSize = True
        Me.WarrantyLabel.Location = New System.Drawing.Point(237, 93)
        Me.WarrantyLabel.Name = "lblwarranty"
        Me.WarrantyLabel.Size = New System.Drawing.Size(55, 15)
        Me.WarrantyLabel.TabIndex = 161
        Me.WarrantyLabel.Text = "Warranty"
        Me.WarrantyLabel.Visible = False
        '
        'WarrantyTypeCombo
        '
        Me.WarrantyTypeCombo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.WarrantyTypeCombo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.WarrantyTypeCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.WarrantyTypeCombo.FormattingEnabled = True
        Me.WarrantyTypeCombo.Items.AddRange(New Object() {"Days", "Months", "Years"})
        Me.WarrantyTypeCombo.Location = New System.Drawing.Point(334, 87)
        Me.WarrantyTypeCombo.MaxLength = 50
        Me.WarrantyTypeCombo.Name = "cmbwarrantytype"
        Me.WarrantyTypeCombo.Size = New System.Drawing.Size(62, 23)
        Me.WarrantyTypeCombo.TabIndex = 17
        Me.WarrantyTypeCombo.Visible = False
        '
        'CmbLocation
        '
        Me.CmbLocation.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.CmbLocation.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CmbLocation.FormattingEnabled = True
        Me.CmbLocation.Location = New System.Drawing.Point(151, 122)
        Me.CmbLocation.MaxLength = 20
        Me.CmbLocation.Name = "cmblocation"
        Me.CmbLocation.Size = New System.Drawing.Size(244, 23)
        Me.CmbLocation.TabIndex = 18
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(22, 125)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(83, 15)
        Me.Label43.TabIndex = 159
        Me.Label43.Text = "Location/Rack"
        '
        'TxtBarcode
        '
        Me.TxtBarcode.Location = New System.Drawing.Point(151, 156)
        Me.TxtBarcode.MaxLength = 20
        Me.TxtBarcode.Name = "txtbarcode"
        Me.TxtBarcode.Size = New System.Drawing.Size(244, 23)
        Me.TxtBarcode.TabIndex = 19
        '
        'LblBarcode
        '
        Me.LblBarcode.AutoSize = True
        Me.LblBarcode.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblBarcode.Location = New System.Drawing.Point(22, 159)
        Me.LblBarcode.Name = "lblbarcode"
        Me.LblBarcode.Size = New System.Drawing.Size(50, 15)
        Me.LblBarcode.TabIndex = 157
        Me.LblBarcode.Text = "Barcode"
        '
        'CmbProductType
        '
        Me.CmbProductType.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.CmbProductType.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CmbProductType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbProductType.FormattingEnabled = True
        Me.CmbProductType.Items.AddRange(New Object() {"General", "Apparel", "Footwear"})
        Me.CmbProductType.Location = New System.Drawing.Point(151, 87)
        Me.CmbProductType.MaxLength = 50
        Me.CmbProductType.Name = "cmbproducttype"
        Me.CmbProductType.Size = New System.Drawing.Size(245, 23)
        Me.CmbProductType.TabIndex = 15
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(22, 93)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(76, 15)
        Me.Label40.TabIndex = 155
        Me.Label40.Text = "Product Type"
        '
        'GroupNameLabel
        '
        Me.GroupNameLabel.AutoSize = True
        Me.GroupNameLabel.Location = New System.Drawing.Point(22, 131)
        Me.GroupNameLabel.Name = "Label13"
        Me.GroupNameLabel.Size = New System.Drawing.Size(41, 15)
        Me.GroupNameLabel.TabIndex = 146
        Me.GroupNameLabel.Text = "M.R.P."
        '
        'TaxLabel
        '
        Me.TaxLabel.AutoSize = True
        Me.TaxLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TaxLabel.ForeColor = System.Drawing.Color.Red
        Me.TaxLabel.Location = New System.Drawing.Point(56, 56)
        Me.TaxLabel.Name = "Label22"
        Me.TaxLabel.Size = New System.Drawing.Size(12, 15)
        Me.TaxLabel.TabIndex = 147
        Me.TaxLabel.Text = "*"
        '
        'CategoryLabel
        '
        Me.CategoryLabel.AutoSize = True
        Me.CategoryLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CategoryLabel.ForeColor = System.Drawing.Color.Red
        Me.CategoryLabel.Location = New System.Drawing.Point(103, 124)
        Me.CategoryLabel.Name = "Label16"
        Me.CategoryLabel.Size = New System.Drawing.Size(12, 15)
        Me.CategoryLabel.TabIndex = 145
        Me.CategoryLabel.Text = "*"
        '
        'BrandComboBox
        '
        Me.BrandComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.BrandComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.BrandComboBox.FormattingEnabled = True
        Me.BrandComboBox.Location = New System.Drawing.Point(152, 56)
        Me.BrandComboBox.MaxLength = 50
        Me.BrandComboBox.Name = "cmbbrand"
        Me.BrandComboBox.Size = New System.Drawing.Size(244, 23)
        Me.BrandComboBox.TabIndex = 1
        '
        'GroupComboBox
        '
        Me.GroupComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.GroupComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.GroupComboBox.FormattingEnabled = True
        Me.GroupComboBox.Location = New System.Drawing.Point(152, 22)
        Me.GroupComboBox.MaxLength = 50
        Me.GroupComboBox.Name = "cmbgroup"
        Me.GroupComboBox.Size = New System.Drawing.Size(244, 23)
        Me.GroupComboBox.TabIndex = 0
        '
        'PrintNameLabel
        '
        Me.PrintNameLabel.AutoSize = True
        Me.PrintNameLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrintNameLabel.ForeColor = System.Drawing.Color.Red
        Me.PrintNameLabel.Location = New System.Drawing.Point(57, 23)
        Me.PrintNameLabel.Name = "Label6"
        Me.PrintNameLabel.Size = New System.Drawing.Size(12, 15)
        Me.PrintNameLabel.TabIndex = 127
        Me.PrintNameLabel.Text = "*"
        '
        'PrintNameBox
        '
        Me.PrintNameBox.Location = New System.Drawing.Point(152, 158)
        Me.PrintNameBox.MaxLength = 50
        Me.PrintNameBox.Name = "txtprintname"
        Me.PrintNameBox.Size = New System.Drawing.Size(244, 23)
        Me.PrintNameBox.TabIndex = 4
        '
        'ProductNameBox
        '
        Me.ProductNameBox.Location = New System.Drawing.Point(152, 124)
        Me.ProductNameBox.MaxLength = 50
        Me.ProductNameBox.Name = "txtprodname"
        Me.ProductNameBox.Size = New System.Drawing.Size(244, 23)
        Me.ProductNameBox.TabIndex = 3
        '
        'ProductNameLabel
        '
        Me.ProductNameLabel.AutoSize = True
        Me.ProductNameLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProductNameLabel.Location = New System.Drawing.Point(21, 25)
        Me.ProductNameLabel.Name = "Label15"
        Me.ProductNameLabel.Size = New System.Drawing.Size(40, 15)
        Me.ProductNameLabel.TabIndex = 18
        Me.ProductNameLabel.Text = "Group"
        '
        'ProductCodeLabel
        '
        Me.ProductCodeLabel.AutoSize = True
        Me.ProductCodeLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProductCodeLabel.Location = New System.Drawing.Point(22, 161)
        Me.ProductCodeLabel.Name = "Label5"
        Me.ProductCodeLabel.Size = New System.Drawing.Size(67, 15)
        Me.ProductCodeLabel.TabIndex = 5
        Me.ProductCodeLabel.Text = "Print Name"
        '
        'ProductTitleLabel
        '
        Me.ProductTitleLabel.AutoSize = True
        Me.ProductTitleLabel.Location = New System.Drawing.Point(22, 127)
        Me.ProductTitleLabel.Name = "Label4"
        Me.ProductTitleLabel.Size = New System.Drawing.Size(84, 15)
        Me.ProductTitleLabel.TabIndex = 4
        Me.ProductTitleLabel.Text = "Product Name"
        '
        'TitleLabel
        '
        Me.TitleLabel.AutoSize = True
        Me.TitleLabel.Location = New System.Drawing.Point(22, 59)
        Me.TitleLabel.Name = "Label1"
        Me.TitleLabel.Size = New System.Drawing.Size(38, 15)
        Me.TitleLabel.TabIndex = 0
        Me.TitleLabel.Text = "Brand"
        '
        'StockInfoGroupBox
        '
        Me.StockInfoGroupBox.Controls.Add(Me.SaveButton)
        Me.StockInfoGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.StockInfoGroupBox.Location = New System.Drawing.Point(796, 512)
        Me.StockInfoGroupBox.Name = "GroupBox7"
        Me.StockInfoGroupBox.Size = New System.Drawing.Size(98, 60)
        Me.StockInfoGroupBox.TabIndex = 159
        Me.StockInfoGroupBox.TabStop = False
        '
        'SaveButton
        '
        Me.SaveButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.SaveButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SaveButton.FlatAppearance.BorderSize = 0
        Me.SaveButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SaveButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.SaveButton.ForeColor = System.Drawing.Color.White
        Me.SaveButton.Image = Global.ImageResources.IconSave24
        Me.SaveButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SaveButton.Location = New System.Drawing.Point(7, 16)
        Me.SaveButton.Name = "btnsave"
        Me.SaveButton.Size = New System.Drawing.Size(84, 35)
        Me.SaveButton.TabIndex = 8
        Me.SaveButton.Text = "Save"
        Me.SaveButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SaveButton.UseVisualStyleBackColor = False
        '
        'ProductGroupBox
        '
        Me.ProductGroupBox.Controls.Add(Me.ImageCatalog)
        Me.ProductGroupBox.Controls.Add(Me.TaxModeLabel)
        Me.ProductGroupBox.Controls.Add(Me.LblDescription)
        Me.ProductGroupBox.Controls.Add(Me.IgstPercentSign)
        Me.ProductGroupBox.Controls.Add(Me.CgstPercentSign)
        Me.ProductGroupBox.Controls.Add(Me.GstPercentSign)
        Me.ProductGroupBox.Controls.Add(Me.SgstPercentSign)
        Me.ProductGroupBox.Controls.Add(Me.PurchasePriceError)
        Me.ProductGroupBox.Controls.Add(Me.SalePriceLabel)
        Me.ProductGroupBox.Controls.Add(Me.SalePriceBox)
        Me.ProductGroupBox.Controls.Add(Me.PurchasePriceBox)
        Me.ProductGroupBox.Controls.Add(Me.MrpBox)
        Me.ProductGroupBox.Controls.Add(Me.GroupNameLabel)
        Me.ProductGroupBox.Controls.Add(Me.SalePriceError)
        Me.ProductGroupBox.Controls.Add(Me.UoMLabel)
        Me.ProductGroupBox.Controls.Add(Me.MinSalePriceBox)
        Me.ProductGroupBox.Controls.Add(Me.MinSalePriceLabel)
        Me.ProductGroupBox.Controls.Add(Me.OpeningStockLabel)
        Me.ProductGroupBox.Controls.Add(Me.StockLabel)
        Me.ProductGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProductGroupBox.Location = New System.Drawing.Point(12, 209)
        Me.ProductGroupBox.Name = "GroupBox3"
        Me.ProductGroupBox.Size = New System.Drawing.Size(431, 163)
        Me.ProductGroupBox.TabIndex = 153
        Me.ProductGroupBox.TabStop = False
        Me.ProductGroupBox.Text = "Price Details"
        '
        'ImageCatalog
        '
        Me.ImageCatalog.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ImageCatalog.Image = Global.ImageResources.IconList24
        Me.ImageCatalog.Location = New System.Drawing.Point(373, 60)
        Me.ImageCatalog.Name = "ImageCatalog"
        Me.ImageCatalog.Size = New System.Drawing.Size(23, 23)
        Me.ImageCatalog.TabIndex = 157
        Me.ImageCatalog.TabStop = False
        Me.ToolTip1.SetToolTip(Me.ImageCatalog, "Enter multiple sale prices for this product")
        Me.ImageCatalog.Visible = False
        '
        'TaxModeLabel
        '
        Me.TaxModeLabel.AutoSize = True
        Me.TaxModeLabel.BackColor = System.Drawing.Color.White
        Me.TaxModeLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.TaxModeLabel.ForeColor = System.Drawing.Color.Gray
        Me.TaxModeLabel.Location = New System.Drawing.Point(317, 65)
        Me.TaxModeLabel.Name = "lblsalepricetype"
        Me.TaxModeLabel.Size = New System.Drawing.Size(76, 13)
        Me.TaxModeLabel.TabIndex = 194
        Me.TaxModeLabel.Text = "Excluding Tax"
        '
        'LblDescription
        '
        Me.LblDescription.AutoSize = True
        Me.LblDescription.BackColor = System.Drawing.Color.White
        Me.LblDescription.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.LblDescription.ForeColor = System.Drawing.Color.Gray
        Me.LblDescription.Location = New System.Drawing.Point(316, 31)
        Me.LblDescription.Name = "lbldescription"
        Me.LblDescription.Size = New System.Drawing.Size(76, 13)
        Me.LblDescription.TabIndex = 193
        Me.LblDescription.Text = "Excluding Tax"
        '
        'PurchasePriceError
        '
        Me.PurchasePriceError.Image = Global.ImageResources.IconError24
        Me.PurchasePriceError.Location = New System.Drawing.Point(401, 25)
        Me.PurchasePriceError.Name = "ErrorPurchasePrice"
        Me.PurchasePriceError.Size = New System.Drawing.Size(24, 24)
        Me.PurchasePriceError.TabIndex = 150
        Me.PurchasePriceError.TabStop = False
        Me.PurchasePriceError.Visible = False
        '
        'SalePriceError
        '
        Me.SalePriceError.Image = Global.ImageResources.IconError24
        Me.SalePriceError.Location = New System.Drawing.Point(401, 59)
        Me.SalePriceError.Name = "ErrorSalePrice"
        Me.SalePriceError.Size = New System.Drawing.Size(24, 24)
        Me.SalePriceError.TabIndex = 132
        Me.SalePriceError.TabStop = False
        Me.SalePriceError.Visible = False
        '
        'UoMLabel
        '
        Me.UoMLabel.AutoSize = True
        Me.UoMLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UoMLabel.ForeColor = System.Drawing.Color.Red
        Me.UoMLabel.Location = New System.Drawing.Point(103, 26)
        Me.UoMLabel.Name = "Label7"
        Me.UoMLabel.Size = New System.Drawing.Size(12, 15)
        Me.UoMLabel.TabIndex = 127
        Me.UoMLabel.Text = "*"
        '
        'MinSalePriceBox
        '
        Me.MinSalePriceBox.Location = New System.Drawing.Point(181, 94)
        Me.MinSalePriceBox.MaxLength = 10
        Me.MinSalePriceBox.Name = "txtminsaleprice"
        Me.MinSalePriceBox.ShortcutsEnabled = False
        Me.MinSalePriceBox.Size = New System.Drawing.Size(214, 23)
        Me.MinSalePriceBox.TabIndex = 7
        '
        'MinSalePriceLabel
        '
        Me.MinSalePriceLabel.AutoSize = True
        Me.MinSalePriceLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MinSalePriceLabel.Location = New System.Drawing.Point(22, 29)
        Me.MinSalePriceLabel.Name = "Label10"
        Me.MinSalePriceLabel.Size = New System.Drawing.Size(84, 15)
        Me.MinSalePriceLabel.TabIndex = 18
        Me.MinSalePriceLabel.Text = "Purchase Price"
        '
        'OpeningStockLabel
        '
        Me.OpeningStockLabel.AutoSize = True
        Me.OpeningStockLabel.Location = New System.Drawing.Point(22, 97)
        Me.OpeningStockLabel.Name = "Label11"
        Me.OpeningStockLabel.Size = New System.Drawing.Size(84, 15)
        Me.OpeningStockLabel.TabIndex = 4
        Me.OpeningStockLabel.Text = "Min. Sale Price"
        '
        'StockLabel
        '
        Me.StockLabel.AutoSize = True
        Me.StockLabel.Location = New System.Drawing.Point(21, 63)
        Me.StockLabel.Name = "Label12"
        Me.StockLabel.Size = New System.Drawing.Size(57, 15)
        Me.StockLabel.TabIndex = 0
        Me.StockLabel.Text = "Sale Price"
        '
        'UnitGroupBox
        '
        Me.UnitGroupBox.Controls.Add(Me.MultiUnitLabel)
        Me.UnitGroupBox.Controls.Add(Me.ErrorOpStockVal)
        Me.UnitGroupBox.Controls.Add(Me.ErrorOpStock)
        Me.UnitGroupBox.Controls.Add(Me.SalePercentSign)
        Me.UnitGroupBox.Controls.Add(Me.OpeningStockBox)
        Me.UnitGroupBox.Controls.Add(Me.UoMError)
        Me.UnitGroupBox.Controls.Add(Me.HintLabel)
        Me.UnitGroupBox.Controls.Add(Me.Cmbuom)
        Me.UnitGroupBox.Controls.Add(Me.TxtOpStockVal)
        Me.UnitGroupBox.Controls.Add(Me.Label3)
        Me.UnitGroupBox.Controls.Add(Me.Label8)
        Me.UnitGroupBox.Controls.Add(Me.Label9)
        Me.UnitGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UnitGroupBox.Location = New System.Drawing.Point(12, 378)
        Me.UnitGroupBox.Name = "GroupBox2"
        Me.UnitGroupBox.Size = New System.Drawing.Size(431, 128)
        Me.UnitGroupBox.TabIndex = 154
        Me.UnitGroupBox.TabStop = False
        Me.UnitGroupBox.Text = "Stock and Unit Details"
        '
        'MultiUnitLabel
        '
        Me.MultiUnitLabel.BackColor = System.Drawing.Color.White
        Me.MultiUnitLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.MultiUnitLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.MultiUnitLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.MultiUnitLabel.Location = New System.Drawing.Point(287, 28)
        Me.MultiUnitLabel.Name = "lblmultiunit"
        Me.MultiUnitLabel.Size = New System.Drawing.Size(91, 18)
        Me.MultiUnitLabel.TabIndex = 194
        Me.MultiUnitLabel.Text = "Secondary Unit"
        Me.MultiUnitLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.MultiUnitLabel.Visible = False
        '
        'ErrorOpStockVal
        '
        Me.ErrorOpStockVal.Image = Global.ImageResources.IconError24
        Me.ErrorOpStockVal.Location = New System.Drawing.Point(401, 93)
        Me.ErrorOpStockVal.Name = "ErrorOpStockVal"
        Me.ErrorOpStockVal.Size = New System.Drawing.Size(24, 24)
        Me.ErrorOpStockVal.TabIndex = 154
        Me.ErrorOpStockVal.TabStop = False
        Me.ErrorOpStockVal.Visible = False
        '
        'ErrorOpStock
        '
        Me.ErrorOpStock.Image = Global.ImageResources.IconError24
        Me.ErrorOpStock.Location = New System.Drawing.Point(401, 59)
        Me.ErrorOpStock.Name = "ErrorOpStock"
        Me.ErrorOpStock.Size = New System.Drawing.Size(24, 24)
        Me.ErrorOpStock.TabIndex = 153
        Me.ErrorOpStock.TabStop = False
        Me.ErrorOpStock.Visible = False
        '
        'SalePercentSign
        '
        Me.SalePercentSign.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.SalePercentSign.ForeColor = System.Drawing.Color.White
        Me.SalePercentSign.Location = New System.Drawing.Point(153, 94)
        Me.SalePercentSign.Name = "lblsign1"
        Me.SalePercentSign.Size = New System.Drawing.Size(30, 23)
        Me.SalePercentSign.TabIndex = 152
        Me.SalePercentSign.Text = "Rs."
        Me.SalePercentSign.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'OpeningStockBox
        '
        Me.OpeningStockBox.Location = New System.Drawing.Point(152, 60)
        Me.OpeningStockBox.MaxLength = 10
        Me.OpeningStockBox.Name = "txtopstock"
        Me.OpeningStockBox.Size = New System.Drawing.Size(244, 23)
        Me.OpeningStockBox.TabIndex = 10
        '
        'UoMError
        '
        Me.UoMError.Image = Global.ImageResources.IconError24
        Me.UoMError.Location = New System.Drawing.Point(401, 25)
        Me.UoMError.Name = "ErrorUoM"
        Me.UoMError.Size = New System.Drawing.Size(24, 24)
        Me.UoMError.TabIndex = 147
        Me.UoMError.TabStop = False
        Me.UoMError.Visible = False
        '
        'HintLabel
        '
        Me.HintLabel.AutoSize = True
        Me.HintLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HintLabel.ForeColor = System.Drawing.Color.Red
        Me.HintLabel.Location = New System.Drawing.Point(47, 26)
        Me.HintLabel.Name = "Label18"
        Me.HintLabel.Size = New System.Drawing.Size(12, 15)
        Me.HintLabel.TabIndex = 146
        Me.HintLabel.Text = "*"
        '
        'Cmbuom
        '
        Me.Cmbuom.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.Cmbuom.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Cmbuom.FormattingEnabled = True
        Me.Cmbuom.Location = New System.Drawing.Point(152, 26)
        Me.Cmbuom.MaxLength = 10
        Me.Cmbuom.Name = "cmbuom"
        Me.Cmbuom.Size = New System.Drawing.Size(244, 23)
        Me.Cmbuom.TabIndex = 9
        '
        'TxtOpStockVal
        '
        Me.TxtOpStockVal.Location = New System.Drawing.Point(182, 94)
        Me.TxtOpStockVal.MaxLength = 10
        Me.TxtOpStockVal.Name = "txtopstockval"
        Me.TxtOpStockVal.Size = New System.Drawing.Size(214, 23)
        Me.TxtOpStockVal.TabIndex = 11
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(22, 29)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(29, 15)
        Me.Label3.TabIndex = 18
        Me.Label3.Text = "Unit"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(22, 97)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(116, 15)
        Me.Label8.TabIndex = 4
        Me.Label8.Text = "Opening Stock Value"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(21, 63)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(85, 15)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "Opening Stock"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ImageCapture)
        Me.GroupBox1.Controls.Add(Me.ErrorCode)
        Me.GroupBox1.Controls.Add(Me.TxtProductCode)
        Me.GroupBox1.Controls.Add(Me.Label37)
        Me.GroupBox1.Controls.Add(Me.ErrorPrint)
        Me.GroupBox1.Controls.Add(Me.TaxLabel)
        Me.GroupBox1.Controls.Add(Me.GroupError)
        Me.GroupBox1.Controls.Add(Me.CategoryLabel)
        Me.GroupBox1.Controls.Add(Me.BrandComboBox)
        Me.GroupBox1.Controls.Add(Me.GroupComboBox)
        Me.GroupBox1.Controls.Add(Me.ProductError)
        Me.GroupBox1.Controls.Add(Me.BrandError)
        Me.GroupBox1.Controls.Add(Me.PrintNameLabel)
        Me.GroupBox1.Controls.Add(Me.PrintNameBox)
        Me.GroupBox1.Controls.Add(Me.ProductNameBox)
        Me.GroupBox1.Controls.Add(Me.ProductNameLabel)
        Me.GroupBox1.Controls.Add(Me.ProductCodeLabel)
        Me.GroupBox1.Controls.Add(Me.ProductTitleLabel)
        Me.GroupBox1.Controls.Add(Me.TitleLabel)
        Me.GroupBox1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(431, 191)
        Me.GroupBox1.TabIndex = 152
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Product Details"
        '
        'ImageCapture
        '
        Me.ImageCapture.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ImageCapture.Image = Global.ImageResources.IconBlueCamera24
        Me.ImageCapture.Location = New System.Drawing.Point(373, 158)
        Me.ImageCapture.Name = "ImageCapture"
        Me.ImageCapture.Size = New System.Drawing.Size(23, 23)
        Me.ImageCapture.TabIndex = 167
        Me.ImageCapture.TabStop = False
        Me.ToolTip1.SetToolTip(Me.ImageCapture, "Upload or capture product image")
        Me.ImageCapture.Visible = False
        '
        'ErrorCode
        '
        Me.ErrorCode.Image = Global.ImageResources.IconError24
        Me.ErrorCode.Location = New System.Drawing.Point(401, 89)
        Me.ErrorCode.Name = "ErrorCode"
        Me.ErrorCode.Size = New System.Drawing.Size(24, 24)
        Me.ErrorCode.TabIndex = 166
        Me.ErrorCode.TabStop = False
        Me.ErrorCode.Visible = False
        '
        'TxtProductCode
        '
        Me.TxtProductCode.Location = New System.Drawing.Point(152, 90)
        Me.TxtProductCode.MaxLength = 50
        Me.TxtProductCode.Name = "txtproductcode"
        Me.TxtProductCode.Size = New System.Drawing.Size(244, 23)
        Me.TxtProductCode.TabIndex = 2
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(22, 93)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(62, 15)
        Me.Label37.TabIndex = 150
        Me.Label37.Text = "Item Code"
        '
        'ErrorPrint
        '
        Me.ErrorPrint.Image = Global.ImageResources.IconError24
        Me.ErrorPrint.Location = New System.Drawing.Point(401, 157)
        Me.ErrorPrint.Name = "ErrorPrint"
        Me.ErrorPrint.Size = New System.Drawing.Size(24, 24)
        Me.ErrorPrint.TabIndex = 148
        Me.ErrorPrint.TabStop = False
        Me.ErrorPrint.Visible = False
        '
        'GroupError
        '
        Me.GroupError.Image = Global.ImageResources.IconError24
        Me.GroupError.Location = New System.Drawing.Point(401, 21)
        Me.GroupError.Name = "ErrorGroup"
        Me.GroupError.Size = New System.Drawing.Size(24, 24)
        Me.GroupError.TabIndex = 146
        Me.GroupError.TabStop = False
        Me.GroupError.Visible = False
        '
        'ProductError
        '
        Me.ProductError.Image = Global.ImageResources.IconError24
        Me.ProductError.Location = New System.Drawing.Point(401, 123)
        Me.ProductError.Name = "ErrorProduct"
        Me.ProductError.Size = New System.Drawing.Size(24, 24)
        Me.ProductError.TabIndex = 134
        Me.ProductError.TabStop = False
        Me.ProductError.Visible = False
        '
        'BrandError
        '
        Me.BrandError.Image = Global.ImageResources.IconError24
        Me.BrandError.Location = New System.Drawing.Point(401, 55)
        Me.BrandError.Name = "ErrorBrand"
        Me.BrandError.Size = New System.Drawing.Size(24, 24)
        Me.BrandError.TabIndex = 132
        Me.BrandError.TabStop = False
        Me.BrandError.Visible = False
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.BtnImage)
        Me.GroupBox9.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.GroupBox9.Location = New System.Drawing.Point(12, 512)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(147, 60)
        Me.GroupBox9.TabIndex = 161
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Visible = False
        '
        'BtnImage
        '
        Me.BtnImage.BackColor = System.Drawing.Color.Teal
        Me.BtnImage.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnImage.FlatAppearance.BorderSize = 0
        Me.BtnImage.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnImage.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.BtnImage.ForeColor = System.Drawing.Color.White
        Me.BtnImage.Image = Global.ImageResources.IconBoxWhite24
        Me.BtnImage.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnImage.Location = New System.Drawing.Point(6, 16)
        Me.BtnImage.Name = "btnimage"
        Me.BtnImage.Size = New System.Drawing.Size(135, 35)
        Me.BtnImage.TabIndex = 9
        Me.BtnImage.Text = "Product Image"
        Me.BtnImage.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnImage.UseVisualStyleBackColor = False
        '
        'PanelImage
        '
        Me.PanelImage.BackColor = System.Drawing.Color.White
        Me.PanelImage.Controls.Add(Me.BtnImageClose)
        Me.PanelImage.Controls.Add(Me.Label31)
        Me.PanelImage.Controls.Add(Me.Label2)
        Me.PanelImage.Controls.Add(Me.ImageProfile)
        Me.PanelImage.Controls.Add(Me.VideoSourcePlayer1)
        Me.PanelImage.Controls.Add(Me.BtnUpload)
        Me.PanelImage.Controls.Add(Me.BtnVideoDevice)
        Me.PanelImage.Controls.Add(Me.GroupBox11)
        Me.PanelImage.Controls.Add(Me.BtnCapture)
        Me.PanelImage.Location = New System.Drawing.Point(0, 513)
        Me.PanelImage.Name = "PanelImage"
        Me.PanelImage.Size = New System.Drawing.Size(906, 395)
        Me.PanelImage.TabIndex = 162
        Me.PanelImage.Visible = False
        '
        'BtnImageClose
        '
        Me.BtnImageClose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnImageClose.Image = Global.ImageResources.IconBackarrow30
        Me.BtnImageClose.Location = New System.Drawing.Point(12, 12)
        Me.BtnImageClose.Name = "btnimageclose"
        Me.BtnImageClose.Size = New System.Drawing.Size(30, 30)
        Me.BtnImageClose.TabIndex = 143
        Me.BtnImageClose.TabStop = False
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label31.Location = New System.Drawing.Point(79, 49)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(641, 15)
        Me.Label31.TabIndex = 145
        Me.Label31.Text = "Upload file or use webcam to set image of product which will be shown to the user " &
    "while generating various documents."
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Gray
        Me.Label2.Location = New System.Drawing.Point(77, 10)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(184, 30)
        Me.Label2.TabIndex = 144
        Me.Label2.Text = "Set Product Image"
        '
        'ImageProfile
        '
        Me.ImageProfile.BackgroundImage = Global.ImageResources.IconProductPh100
        Me.ImageProfile.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ImageProfile.Location = New System.Drawing.Point(346, 155)
        Me.ImageProfile.Name = "imageprofile"
        Me.ImageProfile.Size = New System.Drawing.Size(201, 157)
        Me.ImageProfile.TabIndex = 4
        Me.ImageProfile.TabStop = False
        '
        'VideoSourcePlayer1
        '
        Me.VideoSourcePlayer1.Location = New System.Drawing.Point(346, 155)
        Me.VideoSourcePlayer1.Name = "VideoSourcePlayer1"
        Me.VideoSourcePlayer1.Size = New System.Drawing.Size(201, 157)
        Me.VideoSourcePlayer1.TabIndex = 2
        Me.VideoSourcePlayer1.Text = "VideoSourcePlayer1"
        Me.VideoSourcePlayer1.VideoSource = Nothing
        '
        'BtnUpload
        '
        Me.BtnUpload.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnUpload.FlatAppearance.BorderSize = 0
        Me.BtnUpload.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnUpload.Image = Global.ImageResources.IconUpload27
        Me.BtnUpload.Location = New System.Drawing.Point(346, 325)
        Me.BtnUpload.Name = "btnupload"
        Me.BtnUpload.Size = New System.Drawing.Size(30, 30)
        Me.BtnUpload.TabIndex = 132
        Me.BtnUpload.TabStop = False
        Me.BtnUpload.UseVisualStyleBackColor = False
        '
        'BtnVideoDevice
        '
        Me.BtnVideoDevice.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnVideoDevice.FlatAppearance.BorderSize = 0
        Me.BtnVideoDevice.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnVideoDevice.Image = Global.ImageResources.IconSwitchCamera30
        Me.BtnVideoDevice.Location = New System.Drawing.Point(514, 325)
        Me.BtnVideoDevice.Name = "btnvideodevice"
        Me.BtnVideoDevice.Size = New System.Drawing.Size(30, 30)
        Me.BtnVideoDevice.TabIndex = 130
        Me.BtnVideoDevice.TabStop = False
        Me.BtnVideoDevice.UseVisualStyleBackColor = False
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.BtnCancel)
        Me.GroupBox11.Controls.Add(Me.BtnImageSave)
        Me.GroupBox11.Controls.Add(Me.BtnImageDelete)
        Me.GroupBox11.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.GroupBox11.Location = New System.Drawing.Point(291, 442)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(295, 62)
        Me.GroupBox11.TabIndex = 142
        Me.GroupBox11.TabStop = False
        '
        'BtnCancel
        '
        Me.BtnCancel.BackColor = System.Drawing.Color.Gray
        Me.BtnCancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCancel.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.BtnCancel.ForeColor = System.Drawing.Color.White
        Me.BtnCancel.Image = Global.ImageResources.IconDeleteBio24
        Me.BtnCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnCancel.Location = New System.Drawing.Point(204, 17)
        Me.BtnCancel.Name = "btncancel"
        Me.BtnCancel.Size = New System.Drawing.Size(82, 35)
        Me.BtnCancel.TabIndex = 141
        Me.BtnCancel.Text = "Cancel"
        Me.BtnCancel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnCancel.UseVisualStyleBackColor = False
        '
        'BtnImageSave
        '
        Me.BtnImageSave.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.BtnImageSave.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnImageSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnImageSave.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.BtnImageSave.ForeColor = System.Drawing.Color.White
        Me.BtnImageSave.Image = Global.ImageResources.IconSave24
        Me.BtnImageSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnImageSave.Location = New System.Drawing.Point(8, 17)
        Me.BtnImageSave.Name = "btnimagesave"
        Me.BtnImageSave.Size = New System.Drawing.Size(82, 35)
        Me.BtnImageSave.TabIndex = 22
        Me.BtnImageSave.Text = "Save"
        Me.BtnImageSave.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnImageSave.UseVisualStyleBackColor = False
        '
        'BtnImageDelete
        '
        Me.BtnImageDelete.BackColor = System.Drawing.Color.Red
        Me.BtnImageDelete.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnImageDelete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnImageDelete.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.BtnImageDelete.ForeColor = System.Drawing.Color.White
        Me.BtnImageDelete.Image = Global.ImageResources.IconDeleteBio24
        Me.BtnImageDelete.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnImageDelete.Location = New System.Drawing.Point(106, 17)
        Me.BtnImageDelete.Name = "btnimagedelete"
        Me.BtnImageDelete.Size = New System.Drawing.Size(82, 35)
        Me.BtnImageDelete.TabIndex = 140
        Me.BtnImageDelete.Text = "Delete"
        Me.BtnImageDelete.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnImageDelete.UseVisualStyleBackColor = False
        '
        'BtnCapture
        '
        Me.BtnCapture.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnCapture.FlatAppearance.BorderSize = 0
        Me.BtnCapture.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCapture.Image = Global.ImageResources.IconCamera30
        Me.BtnCapture.Location = New System.Drawing.Point(431, 325)
        Me.BtnCapture.Name = "btncapture"
        Me.BtnCapture.Size = New System.Drawing.Size(30, 30)
        Me.BtnCapture.TabIndex = 0
        Me.BtnCapture.TabStop = False
        Me.BtnCapture.UseVisualStyleBackColor = False
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.Gray
        Me.Label33.Location = New System.Drawing.Point(77, 10)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(178, 30)
        Me.Label33.TabIndex = 144
        Me.Label33.Text = "Generate Barcode"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label32.Location = New System.Drawing.Point(79, 49)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(585, 15)
        Me.Label32.TabIndex = 145
        Me.Label32.Text = "Generate internal use product barcodes for faster billing. Barcodes can be saved a" &
    "utomatically for saving time."
        '
        'PanelBarcode
        '
        Me.PanelBarcode.BackColor = System.Drawing.Color.White
        Me.PanelBarcode.Controls.Add(Me.TxtZplQty)
        Me.PanelBarcode.Controls.Add(Me.LblZplQty)
        Me.PanelBarcode.Controls.Add(Me.ChkAutoSave)
        Me.PanelBarcode.Controls.Add(Me.CmbTemplate)
        Me.PanelBarcode.Controls.Add(Me.Label34)
        Me.PanelBarcode.Controls.Add(Me.Label35)
        Me.PanelBarcode.Controls.Add(Me.TxtLine2)
        Me.PanelBarcode.Controls.Add(Me.Label36)
        Me.PanelBarcode.Controls.Add(Me.TxtHeader)
        Me.PanelBarcode.Controls.Add(Me.Label39)
        Me.PanelBarcode.Controls.Add(Me.ChkIncrement)
        Me.PanelBarcode.Controls.Add(Me.TxtLine1)
        Me.PanelBarcode.Controls.Add(Me.TxtFrom)
        Me.PanelBarcode.Controls.Add(Me.Label38)
        Me.PanelBarcode.Controls.Add(Me.PictureBox2)
        Me.PanelBarcode.Controls.Add(Me.GroupBoxTemplates)
        Me.PanelBarcode.Controls.Add(Me.PictureBox3)
        Me.PanelBarcode.Controls.Add(Me.GroupBox13)
        Me.PanelBarcode.Controls.Add(Me.Label32)
        Me.PanelBarcode.Controls.Add(Me.Label33)
        Me.PanelBarcode.Controls.Add(Me.BtnBarcodeClose)
        Me.PanelBarcode.Location = New System.Drawing.Point(0, 576)
        Me.PanelBarcode.Name = "PanelBarcode"
        Me.PanelBarcode.Size = New System.Drawing.Size(906, 161)
        Me.PanelBarcode.TabIndex = 163
        Me.PanelBarcode.Visible = False
        '
        'TxtZplQty
        '
        Me.TxtZplQty.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtZplQty.Location = New System.Drawing.Point(143, 308)
        Me.TxtZplQty.MaxLength = 4
        Me.TxtZplQty.Name = "txtzplqty"
        Me.TxtZplQty.Size = New System.Drawing.Size(409, 23)
        Me.TxtZplQty.TabIndex = 171
        Me.TxtZplQty.Visible = False
        '
        'LblZplQty
        '
        Me.LblZplQty.AutoSize = True
        Me.LblZplQty.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblZplQty.Location = New System.Drawing.Point(79, 311)
        Me.LblZplQty.Name = "lblzplqty"
        Me.LblZplQty.Size = New System.Drawing.Size(53, 15)
        Me.LblZplQty.TabIndex = 183
        Me.LblZplQty.Text = "Quantity"
        Me.LblZplQty.Visible = False
        '
        'ChkAutoSave
        '
        Me.ChkAutoSave.AutoSize = True
        Me.ChkAutoSave.Checked = True
        Me.ChkAutoSave.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkAutoSave.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkAutoSave.Location = New System.Drawing.Point(477, 272)
        Me.ChkAutoSave.Name = "chkautosave"
        Me.ChkAutoSave.Size = New System.Drawing.Size(75, 19)
        Me.ChkAutoSave.TabIndex = 181
        Me.ChkAutoSave.Text = "Autosave"
        Me.ToolTip1.SetToolTip(Me.ChkAutoSave, "If Checked : Every barcode will be auto saved for faster billing" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "If Unchecked : You " &
        "need to manually save barcodes")
        Me.ChkAutoSave.UseVisualStyleBackColor = True
        '
        'CmbTemplate
        '
        Me.CmbTemplate.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.CmbTemplate.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CmbTemplate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbTemplate.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbTemplate.FormattingEnabled = True
        Me.CmbTemplate.Items.AddRange(New Object() {"65 Labels (38 x 21 mm)", "48 Labels (48 x 24 mm)", "24 Labels (64 x 34 mm)", "12 Labels (100 x 44 mm)"})
        Me.CmbTemplate.Location = New System.Drawing.Point(143, 308)
        Me.CmbTemplate.MaxLength = 10
        Me.CmbTemplate.Name = "cmbtemplate"
        Me.CmbTemplate.Size = New System.Drawing.Size(409, 23)
        Me.CmbTemplate.TabIndex = 170
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(79, 311)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(55, 15)
        Me.Label34.TabIndex = 179
        Me.Label34.Text = "Template"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(79, 428)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(38, 15)
        Me.Label35.TabIndex = 178
        Me.Label35.Text = "Line 2"
        '
        'TxtLine2
        '
        Me.TxtLine2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtLine2.Location = New System.Drawing.Point(143, 425)
        Me.TxtLine2.MaxLength = 100
        Me.TxtLine2.Name = "txtline2"
        Me.TxtLine2.Size = New System.Drawing.Size(409, 23)
        Me.TxtLine2.TabIndex = 174
        Me.TxtLine2.Text = "M.R.P. : #MRP#"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(79, 389)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(38, 15)
        Me.Label36.TabIndex = 177
        Me.Label36.Text = "Line 1"
        '
        'TxtHeader
        '
        Me.TxtHeader.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtHeader.Location = New System.Drawing.Point(143, 347)
        Me.TxtHeader.MaxLength = 50
        Me.TxtHeader.Name = "txtheader"
        Me.TxtHeader.Size = New System.Drawing.Size(409, 23)
        Me.TxtHeader.TabIndex = 172
        Me.TxtHeader.Text = "#PRINTNAME#"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.Location = New System.Drawing.Point(79, 350)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(45, 15)
        Me.Label39.TabIndex = 176
        Me.Label39.Text = "Header"
        '
        'ChkIncrement
        '
        Me.ChkIncrement.AutoSize = True
        Me.ChkIncrement.Checked = True
        Me.ChkIncrement.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkIncrement.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkIncrement.Location = New System.Drawing.Point(373, 272)
        Me.ChkIncrement.Name = "chkincrement"
        Me.ChkIncrement.Size = New System.Drawing.Size(64, 19)
        Me.ChkIncrement.TabIndex = 169
        Me.ChkIncrement.Text = "Unique"
        Me.ToolTip1.SetToolTip(Me.ChkIncrement, "If Checked : Every generated barcode is unique" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "If Unchecked : Every generated ba" &
        "rcode is same")
        Me.ChkIncrement.UseVisualStyleBackColor = True
        '
        'TxtLine1
        '
        Me.TxtLine1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtLine1.Location = New System.Drawing.Point(143, 386)
        Me.TxtLine1.MaxLength = 100
        Me.TxtLine1.Name = "txtline1"
        Me.TxtLine1.Size = New System.Drawing.Size(409, 23)
        Me.TxtLine1.TabIndex = 173
        Me.TxtLine1.Text = "SALE PRICE : #SALEPRICE#"
        '
        'TxtFrom
        '
        Me.TxtFrom.Enabled = False
        Me.TxtFrom.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtFrom.Location = New System.Drawing.Point(143, 269)
        Me.TxtFrom.MaxLength = 10
        Me.TxtFrom.Name = "txtfrom"
        Me.TxtFrom.Size = New System.Drawing.Size(126, 23)
        Me.TxtFrom.TabIndex = 168
        Me.TxtFrom.Text = "1000"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(79, 272)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(62, 15)
        Me.Label38.TabIndex = 171
        Me.Label38.Text = "Start From"
        '
        'PictureBox2
        '
        Me.PictureBox2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox2.Location = New System.Drawing.Point(82, 108)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(470, 143)
        Me.PictureBox2.TabIndex = 165
        Me.PictureBox2.TabStop = False
        '
        'GroupBoxTemplates
        '
        Me.GroupBoxTemplates.Controls.Add(Me.BtnTemplates)
        Me.GroupBoxTemplates.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.GroupBoxTemplates.Location = New System.Drawing.Point(82, 480)
        Me.GroupBoxTemplates.Name = "GroupBoxTemplates"
        Me.GroupBoxTemplates.Size = New System.Drawing.Size(178, 60)
        Me.GroupBoxTemplates.TabIndex = 167
        Me.GroupBoxTemplates.TabStop = False
        '
        'BtnTemplates
        '
        Me.BtnTemplates.BackColor = System.Drawing.Color.Green
        Me.BtnTemplates.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnTemplates.FlatAppearance.BorderSize = 0
        Me.BtnTemplates.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnTemplates.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.BtnTemplates.ForeColor = System.Drawing.Color.White
        Me.BtnTemplates.Image = Global.ImageResources.IconMaintenance24
        Me.BtnTemplates.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnTemplates.Location = New System.Drawing.Point(7, 16)
        Me.BtnTemplates.Name = "btntemplates"
        Me.BtnTemplates.Size = New System.Drawing.Size(164, 35)
        Me.BtnTemplates.TabIndex = 8
        Me.BtnTemplates.Text = "Manage Templates"
        Me.BtnTemplates.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnTemplates.UseVisualStyleBackColor = False
        '
        'PictureBox3
        '
        Me.PictureBox3.Location = New System.Drawing.Point(326, 459)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(1, 1)
        Me.PictureBox3.TabIndex = 166
        Me.PictureBox3.TabStop = False
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.BtnGenerate)
        Me.GroupBox13.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.GroupBox13.Location = New System.Drawing.Point(437, 481)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(115, 60)
        Me.GroupBox13.TabIndex = 164
        Me.GroupBox13.TabStop = False
        '
        'BtnGenerate
        '
        Me.BtnGenerate.BackColor = System.Drawing.Color.Teal
        Me.BtnGenerate.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnGenerate.FlatAppearance.BorderSize = 0
        Me.BtnGenerate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnGenerate.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.BtnGenerate.ForeColor = System.Drawing.Color.White
        Me.BtnGenerate.Image = Global.ImageResources.IconServices24
        Me.BtnGenerate.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnGenerate.Location = New System.Drawing.Point(6, 16)
        Me.BtnGenerate.Name = "btngenerate"
        Me.BtnGenerate.Size = New System.Drawing.Size(103, 35)
        Me.BtnGenerate.TabIndex = 1
        Me.BtnGenerate.Text = "Generate"
        Me.BtnGenerate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnGenerate.UseVisualStyleBackColor = False
        '
        'BtnBarcodeClose
        '
        Me.BtnBarcodeClose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnBarcodeClose.Image = Global.ImageResources.IconBackarrow30
        Me.BtnBarcodeClose.Location = New System.Drawing.Point(12, 12)
        Me.BtnBarcodeClose.Name = "btnbarcodeclose"
        Me.BtnBarcodeClose.Size = New System.Drawing.Size(30, 30)
        Me.BtnBarcodeClose.TabIndex = 143
        Me.BtnBarcodeClose.TabStop = False
        '
        'BtnGenerateBarcode
        '
        Me.BtnGenerateBarcode.BackColor = System.Drawing.Color.Green
        Me.BtnGenerateBarcode.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnGenerateBarcode.FlatAppearance.BorderSize = 0
        Me.BtnGenerateBarcode.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnGenerateBarcode.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.BtnGenerateBarcode.ForeColor = System.Drawing.Color.White
        Me.BtnGenerateBarcode.Image = Global.ImageResources.IconBarcodeReader24
        Me.BtnGenerateBarcode.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnGenerateBarcode.Location = New System.Drawing.Point(326, 528)
        Me.BtnGenerateBarcode.Name = "btngeneratebarcode"
        Me.BtnGenerateBarcode.Size = New System.Drawing.Size(135, 35)
        Me.BtnGenerateBarcode.TabIndex = 8
        Me.BtnGenerateBarcode.Text = "Barcode (A4)"
        Me.BtnGenerateBarcode.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnGenerateBarcode.UseVisualStyleBackColor = False
        Me.BtnGenerateBarcode.Visible = False
        '
        'ProductEntryForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(906, 582)
        Me.Controls.Add(Me.PanelBarcode)
        Me.Controls.Add(Me.BtnGenerateBarcode)
        Me.Controls.Add(Me.PanelImage)
        Me.Controls.Add(Me.GroupBox9)
        Me.Controls.Add(Me.PriceGroupBox)
        Me.Controls.Add(Me.StockGroupBox)
        Me.Controls.Add(Me.DescriptionGroupBox)
        Me.Controls.Add(Me.TaxGroupBox)
        Me.Controls.Add(Me.StockInfoGroupBox)
        Me.Controls.Add(Me.ProductGroupBox)
        Me.Controls.Add(Me.UnitGroupBox)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmproductmaster"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Add Product"
        Me.PriceGroupBox.ResumeLayout(False)
        Me.PriceGroupBox.PerformLayout()
        CType(Me.GstError, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StockGroupBox.ResumeLayout(False)
        Me.StockGroupBox.PerformLayout()
        Me.DescriptionGroupBox.ResumeLayout(False)
        Me.DescriptionGroupBox.PerformLayout()
        Me.TaxGroupBox.ResumeLayout(False)
        Me.TaxGroupBox.PerformLayout()
        Me.StockInfoGroupBox.ResumeLayout(False)
        Me.ProductGroupBox.ResumeLayout(False)
        Me.ProductGroupBox.PerformLayout()
        CType(Me.ImageCatalog, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PurchasePriceError, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SalePriceError, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UnitGroupBox.ResumeLayout(False)
        Me.UnitGroupBox.PerformLayout()
        CType(Me.ErrorOpStockVal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorOpStock, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UoMError, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.ImageCapture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorCode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorPrint, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupError, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProductError, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BrandError, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox9.ResumeLayout(False)
        Me.PanelImage.ResumeLayout(False)
        Me.PanelImage.PerformLayout()
        CType(Me.BtnImageClose, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageProfile, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox11.ResumeLayout(False)
        Me.PanelBarcode.ResumeLayout(False)
        Me.PanelBarcode.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxTemplates.ResumeLayout(False)
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox13.ResumeLayout(False)
        CType(Me.BtnBarcodeClose, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
