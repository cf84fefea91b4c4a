<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class InvoiceParticularsEditForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(InvoiceParticularsEditForm))
        Me.PriceInfoLabel = New System.Windows.Forms.Label()
        Me.ParticularsGroup = New System.Windows.Forms.GroupBox()
        Me.MrpCurrencyLabel = New System.Windows.Forms.Label()
        Me.MrpTextBox = New System.Windows.Forms.TextBox()
        Me.MrpLabel = New System.Windows.Forms.Label()
        Me.UomErrorIcon = New System.Windows.Forms.PictureBox()
        Me.AreaCalculatorLink = New System.Windows.Forms.LinkLabel()
        Me.UomRequiredLabel = New System.Windows.Forms.Label()
        Me.ItemTaxComboBox = New System.Windows.Forms.ComboBox()
        Me.TaxLabel = New System.Windows.Forms.Label()
        Me.ProductNameLabel = New System.Windows.Forms.Label()
        Me.CessComboBox = New System.Windows.Forms.ComboBox()
        Me.CessLabel = New System.Windows.Forms.Label()
        Me.ExpiryDateLabel = New System.Windows.Forms.Label()
        Me.DiscountCalcButton = New System.Windows.Forms.PictureBox()
        Me.SalePriceCalcButton = New System.Windows.Forms.PictureBox()
        Me.SerialNoTextBox = New System.Windows.Forms.TextBox()
        Me.SerialNoLabel = New System.Windows.Forms.Label()
        Me.UomComboBox = New System.Windows.Forms.ComboBox()
        Me.DescriptionLabel = New System.Windows.Forms.Label()
        Me.ProductDescriptionTextBox = New System.Windows.Forms.TextBox()
        Me.ExtraWarningIcon = New System.Windows.Forms.PictureBox()
        Me.SalePriceErrorIcon = New System.Windows.Forms.PictureBox()
        Me.QtyErrorIcon = New System.Windows.Forms.PictureBox()
        Me.SalePriceCurrencyLabel = New System.Windows.Forms.Label()
        Me.DiscountPercentLabel = New System.Windows.Forms.Label()
        Me.AmountCurrencyLabel = New System.Windows.Forms.Label()
        Me.DiscountTextBox = New System.Windows.Forms.TextBox()
        Me.DiscountLabel = New System.Windows.Forms.Label()
        Me.UnitLabel = New System.Windows.Forms.Label()
        Me.SalePriceRequiredLabel = New System.Windows.Forms.Label()
        Me.QtyRequiredLabel = New System.Windows.Forms.Label()
        Me.TotalPriceTextBox = New System.Windows.Forms.TextBox()
        Me.AmountLabel = New System.Windows.Forms.Label()
        Me.SalePriceTextBox = New System.Windows.Forms.TextBox()
        Me.SalePriceLabel = New System.Windows.Forms.Label()
        Me.ItemNameLabel = New System.Windows.Forms.Label()
        Me.QtyTextBox = New System.Windows.Forms.TextBox()
        Me.QtyLabel = New System.Windows.Forms.Label()
        Me.ActionsGroup = New System.Windows.Forms.GroupBox()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.ParticularsGroup.SuspendLayout()
        CType(Me.UomErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DiscountCalcButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SalePriceCalcButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ExtraWarningIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SalePriceErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.QtyErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ActionsGroup.SuspendLayout()
        Me.SuspendLayout()
        '
        'PriceInfoLabel
        '
        Me.PriceInfoLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PriceInfoLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.PriceInfoLabel.Location = New System.Drawing.Point(409, -3)
        Me.PriceInfoLabel.Name = "lblpriceinfo"
        Me.PriceInfoLabel.Size = New System.Drawing.Size(502, 20)
        Me.PriceInfoLabel.TabIndex = 195
        Me.PriceInfoLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.PriceInfoLabel.Visible = False
        '
        'ParticularsGroup
        '
        Me.ParticularsGroup.Controls.Add(Me.MrpCurrencyLabel)
        Me.ParticularsGroup.Controls.Add(Me.MrpTextBox)
        Me.ParticularsGroup.Controls.Add(Me.MrpLabel)
        Me.ParticularsGroup.Controls.Add(Me.UomErrorIcon)
        Me.ParticularsGroup.Controls.Add(Me.AreaCalculatorLink)
        Me.ParticularsGroup.Controls.Add(Me.UomRequiredLabel)
        Me.ParticularsGroup.Controls.Add(Me.ItemTaxComboBox)
        Me.ParticularsGroup.Controls.Add(Me.TaxLabel)
        Me.ParticularsGroup.Controls.Add(Me.ProductNameLabel)
        Me.ParticularsGroup.Controls.Add(Me.CessComboBox)
        Me.ParticularsGroup.Controls.Add(Me.CessLabel)
        Me.ParticularsGroup.Controls.Add(Me.ExpiryDateLabel)
        Me.ParticularsGroup.Controls.Add(Me.DiscountCalcButton)
        Me.ParticularsGroup.Controls.Add(Me.SalePriceCalcButton)
        Me.ParticularsGroup.Controls.Add(Me.PriceInfoLabel)
        Me.ParticularsGroup.Controls.Add(Me.SerialNoTextBox)
        Me.ParticularsGroup.Controls.Add(Me.SerialNoLabel)
        Me.ParticularsGroup.Controls.Add(Me.UomComboBox)
        Me.ParticularsGroup.Controls.Add(Me.DescriptionLabel)
        Me.ParticularsGroup.Controls.Add(Me.ProductDescriptionTextBox)
        Me.ParticularsGroup.Controls.Add(Me.ExtraWarningIcon)
        Me.ParticularsGroup.Controls.Add(Me.SalePriceErrorIcon)
        Me.ParticularsGroup.Controls.Add(Me.QtyErrorIcon)
        Me.ParticularsGroup.Controls.Add(Me.SalePriceCurrencyLabel)
        Me.ParticularsGroup.Controls.Add(Me.DiscountPercentLabel)
        Me.ParticularsGroup.Controls.Add(Me.AmountCurrencyLabel)
        Me.ParticularsGroup.Controls.Add(Me.DiscountTextBox)
        Me.ParticularsGroup.Controls.Add(Me.DiscountLabel)
        Me.ParticularsGroup.Controls.Add(Me.UnitLabel)
        Me.ParticularsGroup.Controls.Add(Me.SalePriceRequiredLabel)
        Me.ParticularsGroup.Controls.Add(Me.QtyRequiredLabel)
        Me.ParticularsGroup.Controls.Add(Me.TotalPriceTextBox)
        Me.ParticularsGroup.Controls.Add(Me.AmountLabel)
        Me.ParticularsGroup.Controls.Add(Me.SalePriceTextBox)
        Me.ParticularsGroup.Controls.Add(Me.SalePriceLabel)
        Me.ParticularsGroup.Controls.Add(Me.ItemNameLabel)
        Me.ParticularsGroup.Controls.Add(Me.QtyTextBox)
        Me.ParticularsGroup.Controls.Add(Me.QtyLabel)
        Me.ParticularsGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ParticularsGroup.Location = New System.Drawing.Point(12, 12)
        Me.ParticularsGroup.Name = "GroupBox1"
        Me.ParticularsGroup.Size = New System.Drawing.Size(945, 128)
        Me.ParticularsGroup.TabIndex = 255
        Me.ParticularsGroup.TabStop = False
        Me.ParticularsGroup.Text = "Particulars"
        '
        'MrpCurrencyLabel
        '
        Me.MrpCurrencyLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.MrpCurrencyLabel.ForeColor = System.Drawing.Color.White
        Me.MrpCurrencyLabel.Location = New System.Drawing.Point(486, 37)
        Me.MrpCurrencyLabel.Name = "lblsign3"
        Me.MrpCurrencyLabel.Size = New System.Drawing.Size(30, 23)
        Me.MrpCurrencyLabel.TabIndex = 334
        Me.MrpCurrencyLabel.Text = "Rs."
        Me.MrpCurrencyLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MrpTextBox
        '
        Me.MrpTextBox.Location = New System.Drawing.Point(515, 37)
        Me.MrpTextBox.MaxLength = 10
        Me.MrpTextBox.Name = "txtmrp"
        Me.MrpTextBox.Size = New System.Drawing.Size(75, 23)
        Me.MrpTextBox.TabIndex = 332
        '
        'MrpLabel
        '
        Me.MrpLabel.AutoSize = True
        Me.MrpLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.MrpLabel.Location = New System.Drawing.Point(484, 21)
        Me.MrpLabel.Name = "Label34"
        Me.MrpLabel.Size = New System.Drawing.Size(39, 13)
        Me.MrpLabel.TabIndex = 333
        Me.MrpLabel.Text = "M.R.P."
        '
        'UomErrorIcon
        '
        Me.UomErrorIcon.Image = CType(ImageResources.IconError16, System.Drawing.Image)
        Me.UomErrorIcon.Location = New System.Drawing.Point(247, 20)
        Me.UomErrorIcon.Name = "ErrorUoM"
        Me.UomErrorIcon.Size = New System.Drawing.Size(16, 16)
        Me.UomErrorIcon.TabIndex = 331
        Me.UomErrorIcon.TabStop = False
        Me.UomErrorIcon.Visible = False
        '
        'AreaCalculatorLink
        '
        Me.AreaCalculatorLink.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.AreaCalculatorLink.Location = New System.Drawing.Point(250, 16)
        Me.AreaCalculatorLink.Name = "LinkAreaCalculator"
        Me.AreaCalculatorLink.Size = New System.Drawing.Size(41, 20)
        Me.AreaCalculatorLink.TabIndex = 286
        Me.AreaCalculatorLink.TabStop = True
        Me.AreaCalculatorLink.Text = "Area"
        Me.AreaCalculatorLink.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.AreaCalculatorLink.Visible = False
        '
        'UomRequiredLabel
        '
        Me.UomRequiredLabel.AutoSize = True
        Me.UomRequiredLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UomRequiredLabel.ForeColor = System.Drawing.Color.Red
        Me.UomRequiredLabel.Location = New System.Drawing.Point(238, 18)
        Me.UomRequiredLabel.Name = "Label35"
        Me.UomRequiredLabel.Size = New System.Drawing.Size(12, 15)
        Me.UomRequiredLabel.TabIndex = 330
        Me.UomRequiredLabel.Text = "*"
        '
        'ItemTaxComboBox
        '
        Me.ItemTaxComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ItemTaxComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ItemTaxComboBox.FormattingEnabled = True
        Me.ItemTaxComboBox.Location = New System.Drawing.Point(681, 37)
        Me.ItemTaxComboBox.MaxLength = 10
        Me.ItemTaxComboBox.Name = "cmbitemtax"
        Me.ItemTaxComboBox.Size = New System.Drawing.Size(60, 23)
        Me.ItemTaxComboBox.TabIndex = 16
        '
        'TaxLabel
        '
        Me.TaxLabel.AutoSize = True
        Me.TaxLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.TaxLabel.Location = New System.Drawing.Point(678, 21)
        Me.TaxLabel.Name = "Label31"
        Me.TaxLabel.Size = New System.Drawing.Size(41, 13)
        Me.TaxLabel.TabIndex = 285
        Me.TaxLabel.Text = "Tax (%)"
        '
        'ProductNameLabel
        '
        Me.ProductNameLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Italic)
        Me.ProductNameLabel.Location = New System.Drawing.Point(15, 41)
        Me.ProductNameLabel.Name = "lblproductname"
        Me.ProductNameLabel.Size = New System.Drawing.Size(193, 30)
        Me.ProductNameLabel.TabIndex = 228
        Me.ProductNameLabel.Text = "---"
        '
        'CessComboBox
        '
        Me.CessComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.CessComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CessComboBox.FormattingEnabled = True
        Me.CessComboBox.Location = New System.Drawing.Point(747, 37)
        Me.CessComboBox.MaxLength = 10
        Me.CessComboBox.Name = "cmbcess"
        Me.CessComboBox.Size = New System.Drawing.Size(60, 23)
        Me.CessComboBox.TabIndex = 17
        '
        'CessLabel
        '
        Me.CessLabel.AutoSize = True
        Me.CessLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.CessLabel.Location = New System.Drawing.Point(745, 21)
        Me.CessLabel.Name = "Label38"
        Me.CessLabel.Size = New System.Drawing.Size(48, 13)
        Me.CessLabel.TabIndex = 212
        Me.CessLabel.Text = "Cess (%)"
        '
        'ExpiryDateLabel
        '
        Me.ExpiryDateLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ExpiryDateLabel.Font = New System.Drawing.Font("Segoe UI", 8.5!)
        Me.ExpiryDateLabel.ForeColor = System.Drawing.Color.Red
        Me.ExpiryDateLabel.Location = New System.Drawing.Point(818, 109)
        Me.ExpiryDateLabel.Name = "lblexpirydate"
        Me.ExpiryDateLabel.Size = New System.Drawing.Size(104, 16)
        Me.ExpiryDateLabel.TabIndex = 201
        Me.ExpiryDateLabel.Text = "----"
        Me.ExpiryDateLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ExpiryDateLabel.Visible = False
        '
        'DiscountCalcButton
        '
        Me.DiscountCalcButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.DiscountCalcButton.Image = CType(ImageResources.IconCalculatorBlue18, System.Drawing.Image)
        Me.DiscountCalcButton.Location = New System.Drawing.Point(656, 18)
        Me.DiscountCalcButton.Name = "btndiscountcal"
        Me.DiscountCalcButton.Size = New System.Drawing.Size(18, 18)
        Me.DiscountCalcButton.TabIndex = 198
        Me.DiscountCalcButton.TabStop = False
        '
        'SalePriceCalcButton
        '
        Me.SalePriceCalcButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SalePriceCalcButton.Image = CType(ImageResources.IconCalculatorBlue18, System.Drawing.Image)
        Me.SalePriceCalcButton.Location = New System.Drawing.Point(462, 18)
        Me.SalePriceCalcButton.Name = "btnsalepricecal"
        Me.SalePriceCalcButton.Size = New System.Drawing.Size(18, 18)
        Me.SalePriceCalcButton.TabIndex = 197
        Me.SalePriceCalcButton.TabStop = False
        '
        'SerialNoTextBox
        '
        Me.SerialNoTextBox.Location = New System.Drawing.Point(818, 84)
        Me.SerialNoTextBox.MaxLength = 30
        Me.SerialNoTextBox.Name = "txtserialno"
        Me.SerialNoTextBox.Size = New System.Drawing.Size(104, 23)
        Me.SerialNoTextBox.TabIndex = 19
        '
        'SerialNoLabel
        '
        Me.SerialNoLabel.AutoSize = True
        Me.SerialNoLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.SerialNoLabel.Location = New System.Drawing.Point(809, 68)
        Me.SerialNoLabel.Name = "lblserialtext"
        Me.SerialNoLabel.Size = New System.Drawing.Size(53, 13)
        Me.SerialNoLabel.TabIndex = 194
        Me.SerialNoLabel.Text = "Serial No"
        '
        'UomComboBox
        '
        Me.UomComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.UomComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.UomComboBox.FormattingEnabled = True
        Me.UomComboBox.Location = New System.Drawing.Point(214, 37)
        Me.UomComboBox.MaxLength = 10
        Me.UomComboBox.Name = "cmbuom"
        Me.UomComboBox.Size = New System.Drawing.Size(75, 23)
        Me.UomComboBox.TabIndex = 12
        '
        'DescriptionLabel
        '
        Me.DescriptionLabel.AutoSize = True
        Me.DescriptionLabel.BackColor = System.Drawing.Color.White
        Me.DescriptionLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.DescriptionLabel.ForeColor = System.Drawing.Color.Gray
        Me.DescriptionLabel.Location = New System.Drawing.Point(21, 74)
        Me.DescriptionLabel.Name = "lbldescription"
        Me.DescriptionLabel.Size = New System.Drawing.Size(91, 13)
        Me.DescriptionLabel.TabIndex = 192
        Me.DescriptionLabel.Text = "Item Description"
        '
        'ProductDescriptionTextBox
        '
        Me.ProductDescriptionTextBox.AcceptsReturn = True
        Me.ProductDescriptionTextBox.Location = New System.Drawing.Point(18, 71)
        Me.ProductDescriptionTextBox.MaxLength = 1000
        Me.ProductDescriptionTextBox.Multiline = True
        Me.ProductDescriptionTextBox.Name = "txtproddesc"
        Me.ProductDescriptionTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.ProductDescriptionTextBox.Size = New System.Drawing.Size(789, 36)
        Me.ProductDescriptionTextBox.TabIndex = 18
        '
        'ExtraWarningIcon
        '
        Me.ExtraWarningIcon.Image = CType(ImageResources.IconError16, System.Drawing.Image)
        Me.ExtraWarningIcon.Location = New System.Drawing.Point(906, 20)
        Me.ExtraWarningIcon.Name = "PictureBox7"
        Me.ExtraWarningIcon.Size = New System.Drawing.Size(16, 16)
        Me.ExtraWarningIcon.TabIndex = 190
        Me.ExtraWarningIcon.TabStop = False
        Me.ExtraWarningIcon.Visible = False
        '
        'SalePriceErrorIcon
        '
        Me.SalePriceErrorIcon.Image = CType(ImageResources.IconError16, System.Drawing.Image)
        Me.SalePriceErrorIcon.Location = New System.Drawing.Point(441, 20)
        Me.SalePriceErrorIcon.Name = "ErrorSalePrice"
        Me.SalePriceErrorIcon.Size = New System.Drawing.Size(16, 16)
        Me.SalePriceErrorIcon.TabIndex = 189
        Me.SalePriceErrorIcon.TabStop = False
        Me.SalePriceErrorIcon.Visible = False
        '
        'QtyErrorIcon
        '
        Me.QtyErrorIcon.Image = CType(ImageResources.IconError16, System.Drawing.Image)
        Me.QtyErrorIcon.Location = New System.Drawing.Point(354, 20)
        Me.QtyErrorIcon.Name = "ErrorQty"
        Me.QtyErrorIcon.Size = New System.Drawing.Size(16, 16)
        Me.QtyErrorIcon.TabIndex = 188
        Me.QtyErrorIcon.TabStop = False
        Me.QtyErrorIcon.Visible = False
        '
        'SalePriceCurrencyLabel
        '
        Me.SalePriceCurrencyLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.SalePriceCurrencyLabel.ForeColor = System.Drawing.Color.White
        Me.SalePriceCurrencyLabel.Location = New System.Drawing.Point(376, 37)
        Me.SalePriceCurrencyLabel.Name = "lblsign1"
        Me.SalePriceCurrencyLabel.Size = New System.Drawing.Size(30, 23)
        Me.SalePriceCurrencyLabel.TabIndex = 186
        Me.SalePriceCurrencyLabel.Text = "Rs."
        Me.SalePriceCurrencyLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DiscountPercentLabel
        '
        Me.DiscountPercentLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.DiscountPercentLabel.ForeColor = System.Drawing.Color.White
        Me.DiscountPercentLabel.Location = New System.Drawing.Point(645, 37)
        Me.DiscountPercentLabel.Name = "Label18"
        Me.DiscountPercentLabel.Size = New System.Drawing.Size(30, 23)
        Me.DiscountPercentLabel.TabIndex = 185
        Me.DiscountPercentLabel.Text = "%"
        Me.DiscountPercentLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'AmountCurrencyLabel
        '
        Me.AmountCurrencyLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.AmountCurrencyLabel.ForeColor = System.Drawing.Color.White
        Me.AmountCurrencyLabel.Location = New System.Drawing.Point(818, 37)
        Me.AmountCurrencyLabel.Name = "lblsign2"
        Me.AmountCurrencyLabel.Size = New System.Drawing.Size(30, 23)
        Me.AmountCurrencyLabel.TabIndex = 184
        Me.AmountCurrencyLabel.Text = "Rs."
        Me.AmountCurrencyLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DiscountTextBox
        '
        Me.DiscountTextBox.Location = New System.Drawing.Point(596, 37)
        Me.DiscountTextBox.MaxLength = 5
        Me.DiscountTextBox.Name = "txtproddisc"
        Me.DiscountTextBox.Size = New System.Drawing.Size(50, 23)
        Me.DiscountTextBox.TabIndex = 15
        '
        'DiscountLabel
        '
        Me.DiscountLabel.AutoSize = True
        Me.DiscountLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.DiscountLabel.Location = New System.Drawing.Point(593, 21)
        Me.DiscountLabel.Name = "Label32"
        Me.DiscountLabel.Size = New System.Drawing.Size(49, 13)
        Me.DiscountLabel.TabIndex = 164
        Me.DiscountLabel.Text = "Disc. (%)"
        '
        'UnitLabel
        '
        Me.UnitLabel.AutoSize = True
        Me.UnitLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.UnitLabel.Location = New System.Drawing.Point(213, 21)
        Me.UnitLabel.Name = "Label9"
        Me.UnitLabel.Size = New System.Drawing.Size(29, 13)
        Me.UnitLabel.TabIndex = 139
        Me.UnitLabel.Text = "Unit"
        '
        'SalePriceRequiredLabel
        '
        Me.SalePriceRequiredLabel.AutoSize = True
        Me.SalePriceRequiredLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SalePriceRequiredLabel.ForeColor = System.Drawing.Color.Red
        Me.SalePriceRequiredLabel.Location = New System.Drawing.Point(425, 16)
        Me.SalePriceRequiredLabel.Name = "Label12"
        Me.SalePriceRequiredLabel.Size = New System.Drawing.Size(12, 15)
        Me.SalePriceRequiredLabel.TabIndex = 133
        Me.SalePriceRequiredLabel.Text = "*"
        '
        'QtyRequiredLabel
        '
        Me.QtyRequiredLabel.AutoSize = True
        Me.QtyRequiredLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QtyRequiredLabel.ForeColor = System.Drawing.Color.Red
        Me.QtyRequiredLabel.Location = New System.Drawing.Point(341, 16)
        Me.QtyRequiredLabel.Name = "Label11"
        Me.QtyRequiredLabel.Size = New System.Drawing.Size(12, 15)
        Me.QtyRequiredLabel.TabIndex = 132
        Me.QtyRequiredLabel.Text = "*"
        '
        'TotalPriceTextBox
        '
        Me.TotalPriceTextBox.Location = New System.Drawing.Point(847, 37)
        Me.TotalPriceTextBox.MaxLength = 10
        Me.TotalPriceTextBox.Name = "txttotalprice"
        Me.TotalPriceTextBox.ReadOnly = True
        Me.TotalPriceTextBox.Size = New System.Drawing.Size(75, 23)
        Me.TotalPriceTextBox.TabIndex = 16
        Me.TotalPriceTextBox.TabStop = False
        '
        'AmountLabel
        '
        Me.AmountLabel.AutoSize = True
        Me.AmountLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.AmountLabel.Location = New System.Drawing.Point(816, 21)
        Me.AmountLabel.Name = "Label14"
        Me.AmountLabel.Size = New System.Drawing.Size(48, 13)
        Me.AmountLabel.TabIndex = 49
        Me.AmountLabel.Text = "Amount"
        '
        'SalePriceTextBox
        '
        Me.SalePriceTextBox.Location = New System.Drawing.Point(405, 37)
        Me.SalePriceTextBox.MaxLength = 10
        Me.SalePriceTextBox.Name = "txtsaleprice"
        Me.SalePriceTextBox.Size = New System.Drawing.Size(75, 23)
        Me.SalePriceTextBox.TabIndex = 14
        '
        'SalePriceLabel
        '
        Me.SalePriceLabel.AutoSize = True
        Me.SalePriceLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.SalePriceLabel.Location = New System.Drawing.Point(374, 21)
        Me.SalePriceLabel.Name = "Label17"
        Me.SalePriceLabel.Size = New System.Drawing.Size(55, 13)
        Me.SalePriceLabel.TabIndex = 47
        Me.SalePriceLabel.Text = "Sale Price"
        '
        'ItemNameLabel
        '
        Me.ItemNameLabel.AutoSize = True
        Me.ItemNameLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.ItemNameLabel.Location = New System.Drawing.Point(15, 21)
        Me.ItemNameLabel.Name = "Label22"
        Me.ItemNameLabel.Size = New System.Drawing.Size(61, 13)
        Me.ItemNameLabel.TabIndex = 10
        Me.ItemNameLabel.Text = "Item Name"
        '
        'QtyTextBox
        '
        Me.QtyTextBox.Location = New System.Drawing.Point(295, 37)
        Me.QtyTextBox.MaxLength = 10
        Me.QtyTextBox.Name = "txtqty"
        Me.QtyTextBox.Size = New System.Drawing.Size(75, 23)
        Me.QtyTextBox.TabIndex = 13
        '
        'QtyLabel
        '
        Me.QtyLabel.AutoSize = True
        Me.QtyLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.QtyLabel.Location = New System.Drawing.Point(293, 21)
        Me.QtyLabel.Name = "Label24"
        Me.QtyLabel.Size = New System.Drawing.Size(51, 13)
        Me.QtyLabel.TabIndex = 12
        Me.QtyLabel.Text = "Quantity"
        '
        'ActionsGroup
        '
        Me.ActionsGroup.Controls.Add(Me.SaveButton)
        Me.ActionsGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ActionsGroup.Location = New System.Drawing.Point(863, 146)
        Me.ActionsGroup.Name = "GroupBox3"
        Me.ActionsGroup.Size = New System.Drawing.Size(94, 60)
        Me.ActionsGroup.TabIndex = 256
        Me.ActionsGroup.TabStop = False
        '
        'SaveButton
        '
        Me.SaveButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.SaveButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SaveButton.FlatAppearance.BorderSize = 0
        Me.SaveButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SaveButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.SaveButton.ForeColor = System.Drawing.Color.White
        Me.SaveButton.Image = CType(ImageResources.IconSave24, System.Drawing.Image)
        Me.SaveButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SaveButton.Location = New System.Drawing.Point(7, 16)
        Me.SaveButton.Name = "btnsave"
        Me.SaveButton.Size = New System.Drawing.Size(80, 35)
        Me.SaveButton.TabIndex = 2
        Me.SaveButton.Text = "Save"
        Me.SaveButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SaveButton.UseVisualStyleBackColor = False
        '
        'InvoiceParticularsEditForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(970, 217)
        Me.Controls.Add(Me.ActionsGroup)
        Me.Controls.Add(Me.ParticularsGroup)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmeditinvoiceparticulars"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Edit Invoice Particulars"
        Me.ParticularsGroup.ResumeLayout(False)
        Me.ParticularsGroup.PerformLayout()
        CType(Me.UomErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DiscountCalcButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SalePriceCalcButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ExtraWarningIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SalePriceErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QtyErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ActionsGroup.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents PriceInfoLabel As System.Windows.Forms.Label
    Friend WithEvents ParticularsGroup As System.Windows.Forms.GroupBox
    Friend WithEvents SerialNoTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SerialNoLabel As System.Windows.Forms.Label
    Friend WithEvents UomComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents DescriptionLabel As System.Windows.Forms.Label
    Friend WithEvents ProductDescriptionTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ExtraWarningIcon As System.Windows.Forms.PictureBox
    Friend WithEvents SalePriceErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents QtyErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents SalePriceCurrencyLabel As System.Windows.Forms.Label
    Friend WithEvents DiscountPercentLabel As System.Windows.Forms.Label
    Friend WithEvents AmountCurrencyLabel As System.Windows.Forms.Label
    Friend WithEvents DiscountTextBox As System.Windows.Forms.TextBox
    Friend WithEvents DiscountLabel As System.Windows.Forms.Label
    Friend WithEvents UnitLabel As System.Windows.Forms.Label
    Friend WithEvents SalePriceRequiredLabel As System.Windows.Forms.Label
    Friend WithEvents QtyRequiredLabel As System.Windows.Forms.Label
    Friend WithEvents TotalPriceTextBox As System.Windows.Forms.TextBox
    Friend WithEvents AmountLabel As System.Windows.Forms.Label
    Friend WithEvents SalePriceTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SalePriceLabel As System.Windows.Forms.Label
    Friend WithEvents ItemNameLabel As System.Windows.Forms.Label
    Friend WithEvents QtyTextBox As System.Windows.Forms.TextBox
    Friend WithEvents QtyLabel As System.Windows.Forms.Label
    Friend WithEvents ActionsGroup As System.Windows.Forms.GroupBox
    Friend WithEvents SaveButton As System.Windows.Forms.Button
    Friend WithEvents SalePriceCalcButton As System.Windows.Forms.PictureBox
    Friend WithEvents DiscountCalcButton As System.Windows.Forms.PictureBox
    Friend WithEvents ExpiryDateLabel As System.Windows.Forms.Label
    Friend WithEvents CessComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents CessLabel As System.Windows.Forms.Label
    Friend WithEvents ProductNameLabel As System.Windows.Forms.Label
    Friend WithEvents ItemTaxComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents TaxLabel As System.Windows.Forms.Label
    Friend WithEvents AreaCalculatorLink As System.Windows.Forms.LinkLabel
    Friend WithEvents UomErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents UomRequiredLabel As System.Windows.Forms.Label
    Friend WithEvents MrpCurrencyLabel As System.Windows.Forms.Label
    Friend WithEvents MrpTextBox As System.Windows.Forms.TextBox
    Friend WithEvents MrpLabel As System.Windows.Forms.Label
End Class
