<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EditDeliveryChallanParticularsForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EditDeliveryChallanParticularsForm))
        Me.ParticularsBox = New System.Windows.Forms.GroupBox()
        Me.UomErrorIcon = New System.Windows.Forms.PictureBox()
        Me.QtyErrorIcon = New System.Windows.Forms.PictureBox()
        Me.AreaCalculatorLink = New System.Windows.Forms.LinkLabel()
        Me.UomRequiredMark = New System.Windows.Forms.Label()
        Me.MrpCurrencyLabel = New System.Windows.Forms.Label()
        Me.MrpTextBox = New System.Windows.Forms.TextBox()
        Me.MrpLabel = New System.Windows.Forms.Label()
        Me.TaxComboBox = New System.Windows.Forms.ComboBox()
        Me.TaxLabel = New System.Windows.Forms.Label()
        Me.ProductNameLabel = New System.Windows.Forms.Label()
        Me.CessComboBox = New System.Windows.Forms.ComboBox()
        Me.CessLabel = New System.Windows.Forms.Label()
        Me.DiscountCalcButton = New System.Windows.Forms.PictureBox()
        Me.SalePriceCalcButton = New System.Windows.Forms.PictureBox()
        Me.UomComboBox = New System.Windows.Forms.ComboBox()
        Me.ItemDescriptionLabel = New System.Windows.Forms.Label()
        Me.DescriptionTextBox = New System.Windows.Forms.TextBox()
        Me.DescriptionErrorIcon = New System.Windows.Forms.PictureBox()
        Me.SalePriceErrorIcon = New System.Windows.Forms.PictureBox()
        Me.SalePriceUnitLabel = New System.Windows.Forms.Label()
        Me.DiscountPercentLabel = New System.Windows.Forms.Label()
        Me.AmountCurrencyLabel = New System.Windows.Forms.Label()
        Me.DiscountTextBox = New System.Windows.Forms.TextBox()
        Me.DiscountLabel = New System.Windows.Forms.Label()
        Me.UomLabel = New System.Windows.Forms.Label()
        Me.SalePriceRequiredMark = New System.Windows.Forms.Label()
        Me.QtyRequiredMark = New System.Windows.Forms.Label()
        Me.TotalPriceTextBox = New System.Windows.Forms.TextBox()
        Me.AmountLabel = New System.Windows.Forms.Label()
        Me.SalePriceTextBox = New System.Windows.Forms.TextBox()
        Me.SalePriceLabel = New System.Windows.Forms.Label()
        Me.ItemNameLabel = New System.Windows.Forms.Label()
        Me.QtyTextBox = New System.Windows.Forms.TextBox()
        Me.QtyLabel = New System.Windows.Forms.Label()
        Me.ActionsGroupBox = New System.Windows.Forms.GroupBox()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.ParticularsBox.SuspendLayout()
        CType(Me.UomErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.QtyErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DiscountCalcButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SalePriceCalcButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DescriptionErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SalePriceErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ActionsGroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'ParticularsBox
        '
        Me.ParticularsBox.Controls.Add(Me.UomErrorIcon)
        Me.ParticularsBox.Controls.Add(Me.QtyErrorIcon)
        Me.ParticularsBox.Controls.Add(Me.AreaCalculatorLink)
        Me.ParticularsBox.Controls.Add(Me.UomRequiredMark)
        Me.ParticularsBox.Controls.Add(Me.MrpCurrencyLabel)
        Me.ParticularsBox.Controls.Add(Me.MrpTextBox)
        Me.ParticularsBox.Controls.Add(Me.MrpLabel)
        Me.ParticularsBox.Controls.Add(Me.TaxComboBox)
        Me.ParticularsBox.Controls.Add(Me.TaxLabel)
        Me.ParticularsBox.Controls.Add(Me.ProductNameLabel)
        Me.ParticularsBox.Controls.Add(Me.CessComboBox)
        Me.ParticularsBox.Controls.Add(Me.CessLabel)
        Me.ParticularsBox.Controls.Add(Me.DiscountCalcButton)
        Me.ParticularsBox.Controls.Add(Me.SalePriceCalcButton)
        Me.ParticularsBox.Controls.Add(Me.UomComboBox)
        Me.ParticularsBox.Controls.Add(Me.ItemDescriptionLabel)
        Me.ParticularsBox.Controls.Add(Me.DescriptionTextBox)
        Me.ParticularsBox.Controls.Add(Me.DescriptionErrorIcon)
        Me.ParticularsBox.Controls.Add(Me.SalePriceErrorIcon)
        Me.ParticularsBox.Controls.Add(Me.SalePriceUnitLabel)
        Me.ParticularsBox.Controls.Add(Me.DiscountPercentLabel)
        Me.ParticularsBox.Controls.Add(Me.AmountCurrencyLabel)
        Me.ParticularsBox.Controls.Add(Me.DiscountTextBox)
        Me.ParticularsBox.Controls.Add(Me.DiscountLabel)
        Me.ParticularsBox.Controls.Add(Me.UomLabel)
        Me.ParticularsBox.Controls.Add(Me.SalePriceRequiredMark)
        Me.ParticularsBox.Controls.Add(Me.QtyRequiredMark)
        Me.ParticularsBox.Controls.Add(Me.TotalPriceTextBox)
        Me.ParticularsBox.Controls.Add(Me.AmountLabel)
        Me.ParticularsBox.Controls.Add(Me.SalePriceTextBox)
        Me.ParticularsBox.Controls.Add(Me.SalePriceLabel)
        Me.ParticularsBox.Controls.Add(Me.ItemNameLabel)
        Me.ParticularsBox.Controls.Add(Me.QtyTextBox)
        Me.ParticularsBox.Controls.Add(Me.QtyLabel)
        Me.ParticularsBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ParticularsBox.Location = New System.Drawing.Point(12, 12)
        Me.ParticularsBox.Name = "GroupBox1"
        Me.ParticularsBox.Size = New System.Drawing.Size(962, 120)
        Me.ParticularsBox.TabIndex = 154
        Me.ParticularsBox.TabStop = False
        Me.ParticularsBox.Text = "Particulars"
        '
        'UomErrorIcon
        '
        Me.UomErrorIcon.Image = ImageResources.IconError16
        Me.UomErrorIcon.Location = New System.Drawing.Point(272, 24)
        Me.UomErrorIcon.Name = "ErrorUoM"
        Me.UomErrorIcon.Size = New System.Drawing.Size(16, 16)
        Me.UomErrorIcon.TabIndex = 323
        Me.UomErrorIcon.TabStop = False
        Me.UomErrorIcon.Visible = False
        '
        'QtyErrorIcon
        '
        Me.QtyErrorIcon.Image = ImageResources.IconError16
        Me.QtyErrorIcon.Location = New System.Drawing.Point(379, 24)
        Me.QtyErrorIcon.Name = "ErrorQty"
        Me.QtyErrorIcon.Size = New System.Drawing.Size(16, 16)
        Me.QtyErrorIcon.TabIndex = 217
        Me.QtyErrorIcon.TabStop = False
        Me.QtyErrorIcon.Visible = False
        '
        'AreaCalculatorLink
        '
        Me.AreaCalculatorLink.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.AreaCalculatorLink.Location = New System.Drawing.Point(283, 21)
        Me.AreaCalculatorLink.Name = "LinkAreaCalculator"
        Me.AreaCalculatorLink.Size = New System.Drawing.Size(35, 20)
        Me.AreaCalculatorLink.TabIndex = 335
        Me.AreaCalculatorLink.TabStop = True
        Me.AreaCalculatorLink.Text = "Area"
        Me.AreaCalculatorLink.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.AreaCalculatorLink.Visible = False
        '
        'UomRequiredMark
        '
        Me.UomRequiredMark.AutoSize = True
        Me.UomRequiredMark.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UomRequiredMark.ForeColor = System.Drawing.Color.Red
        Me.UomRequiredMark.Location = New System.Drawing.Point(262, 21)
        Me.UomRequiredMark.Name = "Label1"
        Me.UomRequiredMark.Size = New System.Drawing.Size(12, 15)
        Me.UomRequiredMark.TabIndex = 325
        Me.UomRequiredMark.Text = "*"
        '
        'MrpCurrencyLabel
        '
        Me.MrpCurrencyLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.MrpCurrencyLabel.ForeColor = System.Drawing.Color.White
        Me.MrpCurrencyLabel.Location = New System.Drawing.Point(511, 41)
        Me.MrpCurrencyLabel.Name = "lblsign3"
        Me.MrpCurrencyLabel.Size = New System.Drawing.Size(30, 23)
        Me.MrpCurrencyLabel.TabIndex = 324
        Me.MrpCurrencyLabel.Text = "Rs."
        Me.MrpCurrencyLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MrpTextBox
        '
        Me.MrpTextBox.Location = New System.Drawing.Point(540, 41)
        Me.MrpTextBox.MaxLength = 10
        Me.MrpTextBox.Name = "txtmrp"
        Me.MrpTextBox.Size = New System.Drawing.Size(75, 23)
        Me.MrpTextBox.TabIndex = 3
        '
        'MrpLabel
        '
        Me.MrpLabel.AutoSize = True
        Me.MrpLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.MrpLabel.Location = New System.Drawing.Point(509, 25)
        Me.MrpLabel.Name = "Label7"
        Me.MrpLabel.Size = New System.Drawing.Size(39, 13)
        Me.MrpLabel.TabIndex = 323
        Me.MrpLabel.Text = "M.R.P."
        '
        'TaxComboBox
        '
        Me.TaxComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.TaxComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.TaxComboBox.FormattingEnabled = True
        Me.TaxComboBox.Location = New System.Drawing.Point(711, 41)
        Me.TaxComboBox.MaxLength = 10
        Me.TaxComboBox.Name = "cmbitemtax"
        Me.TaxComboBox.Size = New System.Drawing.Size(60, 23)
        Me.TaxComboBox.TabIndex = 5
        '
        'TaxLabel
        '
        Me.TaxLabel.AutoSize = True
        Me.TaxLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.TaxLabel.Location = New System.Drawing.Point(708, 23)
        Me.TaxLabel.Name = "Label31"
        Me.TaxLabel.Size = New System.Drawing.Size(41, 13)
        Me.TaxLabel.TabIndex = 236
        Me.TaxLabel.Text = "Tax (%)"
        '
        'ProductNameLabel
        '
        Me.ProductNameLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Italic)
        Me.ProductNameLabel.Location = New System.Drawing.Point(13, 44)
        Me.ProductNameLabel.Name = "lblproductname"
        Me.ProductNameLabel.Size = New System.Drawing.Size(216, 30)
        Me.ProductNameLabel.TabIndex = 227
        Me.ProductNameLabel.Text = "---"
        '
        'CessComboBox
        '
        Me.CessComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.CessComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CessComboBox.FormattingEnabled = True
        Me.CessComboBox.Location = New System.Drawing.Point(777, 41)
        Me.CessComboBox.MaxLength = 10
        Me.CessComboBox.Name = "cmbcess"
        Me.CessComboBox.Size = New System.Drawing.Size(60, 23)
        Me.CessComboBox.TabIndex = 6
        '
        'CessLabel
        '
        Me.CessLabel.AutoSize = True
        Me.CessLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.CessLabel.Location = New System.Drawing.Point(775, 25)
        Me.CessLabel.Name = "Label38"
        Me.CessLabel.Size = New System.Drawing.Size(48, 13)
        Me.CessLabel.TabIndex = 226
        Me.CessLabel.Text = "Cess (%)"
        '
        'DiscountCalcButton
        '
        Me.DiscountCalcButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.DiscountCalcButton.Image = ImageResources.IconCalculatorBlue18
        Me.DiscountCalcButton.Location = New System.Drawing.Point(687, 22)
        Me.DiscountCalcButton.Name = "btndiscountcal"
        Me.DiscountCalcButton.Size = New System.Drawing.Size(18, 18)
        Me.DiscountCalcButton.TabIndex = 224
        Me.DiscountCalcButton.TabStop = False
        '
        'SalePriceCalcButton
        '
        Me.SalePriceCalcButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SalePriceCalcButton.Image = ImageResources.IconCalculatorBlue18
        Me.SalePriceCalcButton.Location = New System.Drawing.Point(487, 22)
        Me.SalePriceCalcButton.Name = "btnsalepricecal"
        Me.SalePriceCalcButton.Size = New System.Drawing.Size(18, 18)
        Me.SalePriceCalcButton.TabIndex = 223
        Me.SalePriceCalcButton.TabStop = False
        '
        'UomComboBox
        '
        Me.UomComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.UomComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.UomComboBox.FormattingEnabled = True
        Me.UomComboBox.Location = New System.Drawing.Point(239, 41)
        Me.UomComboBox.MaxLength = 10
        Me.UomComboBox.Name = "cmbuom"
        Me.UomComboBox.Size = New System.Drawing.Size(75, 23)
        Me.UomComboBox.TabIndex = 0
        '
        'ItemDescriptionLabel
        '
        Me.ItemDescriptionLabel.AutoSize = True
        Me.ItemDescriptionLabel.BackColor = System.Drawing.Color.White
        Me.ItemDescriptionLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.ItemDescriptionLabel.ForeColor = System.Drawing.Color.Gray
        Me.ItemDescriptionLabel.Location = New System.Drawing.Point(25, 79)
        Me.ItemDescriptionLabel.Name = "lbldescription"
        Me.ItemDescriptionLabel.Size = New System.Drawing.Size(91, 13)
        Me.ItemDescriptionLabel.TabIndex = 220
        Me.ItemDescriptionLabel.Text = "Item Description"
        '
        'DescriptionTextBox
        '
        Me.DescriptionTextBox.AcceptsReturn = True
        Me.DescriptionTextBox.Location = New System.Drawing.Point(16, 75)
        Me.DescriptionTextBox.MaxLength = 1000
        Me.DescriptionTextBox.Multiline = True
        Me.DescriptionTextBox.Name = "txtproddesc"
        Me.DescriptionTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DescriptionTextBox.Size = New System.Drawing.Size(931, 36)
        Me.DescriptionTextBox.TabIndex = 7
        '
        'DescriptionErrorIcon
        '
        Me.DescriptionErrorIcon.Image = ImageResources.IconError16
        Me.DescriptionErrorIcon.Location = New System.Drawing.Point(931, 24)
        Me.DescriptionErrorIcon.Name = "PictureBox7"
        Me.DescriptionErrorIcon.Size = New System.Drawing.Size(16, 16)
        Me.DescriptionErrorIcon.TabIndex = 219
        Me.DescriptionErrorIcon.TabStop = False
        Me.DescriptionErrorIcon.Visible = False
        '
        'SalePriceErrorIcon
        '
        Me.SalePriceErrorIcon.Image = ImageResources.IconError16
        Me.SalePriceErrorIcon.Location = New System.Drawing.Point(468, 24)
        Me.SalePriceErrorIcon.Name = "ErrorSalePrice"
        Me.SalePriceErrorIcon.Size = New System.Drawing.Size(16, 16)
        Me.SalePriceErrorIcon.TabIndex = 218
        Me.SalePriceErrorIcon.TabStop = False
        Me.SalePriceErrorIcon.Visible = False
        '
        'SalePriceUnitLabel
        '
        Me.SalePriceUnitLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.SalePriceUnitLabel.ForeColor = System.Drawing.Color.White
        Me.SalePriceUnitLabel.Location = New System.Drawing.Point(401, 41)
        Me.SalePriceUnitLabel.Name = "lblsign1"
        Me.SalePriceUnitLabel.Size = New System.Drawing.Size(30, 23)
        Me.SalePriceUnitLabel.TabIndex = 216
        Me.SalePriceUnitLabel.Text = "Rs."
        Me.SalePriceUnitLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DiscountPercentLabel
        '
        Me.DiscountPercentLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.DiscountPercentLabel.ForeColor = System.Drawing.Color.White
        Me.DiscountPercentLabel.Location = New System.Drawing.Point(675, 41)
        Me.DiscountPercentLabel.Name = "Label18"
        Me.DiscountPercentLabel.Size = New System.Drawing.Size(30, 23)
        Me.DiscountPercentLabel.TabIndex = 215
        Me.DiscountPercentLabel.Text = "%"
        Me.DiscountPercentLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'AmountCurrencyLabel
        '
        Me.AmountCurrencyLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.AmountCurrencyLabel.ForeColor = System.Drawing.Color.White
        Me.AmountCurrencyLabel.Location = New System.Drawing.Point(843, 41)
        Me.AmountCurrencyLabel.Name = "lblsign2"
        Me.AmountCurrencyLabel.Size = New System.Drawing.Size(30, 23)
        Me.AmountCurrencyLabel.TabIndex = 214
        Me.AmountCurrencyLabel.Text = "Rs."
        Me.AmountCurrencyLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DiscountTextBox
        '
        Me.DiscountTextBox.Location = New System.Drawing.Point(626, 41)
        Me.DiscountTextBox.MaxLength = 5
        Me.DiscountTextBox.Name = "txtproddisc"
        Me.DiscountTextBox.Size = New System.Drawing.Size(50, 23)
        Me.DiscountTextBox.TabIndex = 4
        '
        'DiscountLabel
        '
        Me.DiscountLabel.AutoSize = True
        Me.DiscountLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.DiscountLabel.Location = New System.Drawing.Point(623, 25)
        Me.DiscountLabel.Name = "Label32"
        Me.DiscountLabel.Size = New System.Drawing.Size(49, 13)
        Me.DiscountLabel.TabIndex = 212
        Me.DiscountLabel.Text = "Disc. (%)"
        '
        'UomLabel
        '
        Me.UomLabel.AutoSize = True
        Me.UomLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.UomLabel.Location = New System.Drawing.Point(236, 25)
        Me.UomLabel.Name = "Label9"
        Me.UomLabel.Size = New System.Drawing.Size(29, 13)
        Me.UomLabel.TabIndex = 210
        Me.UomLabel.Text = "Unit"
        '
        'SalePriceRequiredMark
        '
        Me.SalePriceRequiredMark.AutoSize = True
        Me.SalePriceRequiredMark.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SalePriceRequiredMark.ForeColor = System.Drawing.Color.Red
        Me.SalePriceRequiredMark.Location = New System.Drawing.Point(450, 21)
        Me.SalePriceRequiredMark.Name = "Label12"
        Me.SalePriceRequiredMark.Size = New System.Drawing.Size(12, 15)
        Me.SalePriceRequiredMark.TabIndex = 209
        Me.SalePriceRequiredMark.Text = "*"
        '
        'QtyRequiredMark
        '
        Me.QtyRequiredMark.AutoSize = True
        Me.QtyRequiredMark.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QtyRequiredMark.ForeColor = System.Drawing.Color.Red
        Me.QtyRequiredMark.Location = New System.Drawing.Point(341, 21)
        Me.QtyRequiredMark.Name = "Label11"
        Me.QtyRequiredMark.Size = New System.Drawing.Size(12, 15)
        Me.QtyRequiredMark.TabIndex = 208
        Me.QtyRequiredMark.Text = "*"
        '
        'TotalPriceTextBox
        '
        Me.TotalPriceTextBox.Location = New System.Drawing.Point(872, 41)
        Me.TotalPriceTextBox.MaxLength = 10
        Me.TotalPriceTextBox.Name = "txttotalprice"
        Me.TotalPriceTextBox.ReadOnly = True
        Me.TotalPriceTextBox.Size = New System.Drawing.Size(75, 23)
        Me.TotalPriceTextBox.TabIndex = 203
        Me.TotalPriceTextBox.TabStop = False
        '
        'AmountLabel
        '
        Me.AmountLabel.AutoSize = True
        Me.AmountLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.AmountLabel.Location = New System.Drawing.Point(841, 25)
        Me.AmountLabel.Name = "Label14"
        Me.AmountLabel.Size = New System.Drawing.Size(48, 13)
        Me.AmountLabel.TabIndex = 206
        Me.AmountLabel.Text = "Amount"
        '
        'SalePriceTextBox
        '
        Me.SalePriceTextBox.Location = New System.Drawing.Point(430, 41)
        Me.SalePriceTextBox.MaxLength = 10
        Me.SalePriceTextBox.Name = "txtsaleprice"
        Me.SalePriceTextBox.Size = New System.Drawing.Size(75, 23)
        Me.SalePriceTextBox.TabIndex = 2
        '
        'SalePriceLabel
        '
        Me.SalePriceLabel.AutoSize = True
        Me.SalePriceLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.SalePriceLabel.Location = New System.Drawing.Point(399, 25)
        Me.SalePriceLabel.Name = "Label17"
        Me.SalePriceLabel.Size = New System.Drawing.Size(55, 13)
        Me.SalePriceLabel.TabIndex = 205
        Me.SalePriceLabel.Text = "Sale Price"
        '
        'ItemNameLabel
        '
        Me.ItemNameLabel.AutoSize = True
        Me.ItemNameLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.ItemNameLabel.Location = New System.Drawing.Point(13, 25)
        Me.ItemNameLabel.Name = "Label22"
        Me.ItemNameLabel.Size = New System.Drawing.Size(61, 13)
        Me.ItemNameLabel.TabIndex = 196
        Me.ItemNameLabel.Text = "Item Name"
        '
        'QtyTextBox
        '
        Me.QtyTextBox.Location = New System.Drawing.Point(320, 41)
        Me.QtyTextBox.MaxLength = 10
        Me.QtyTextBox.Name = "txtqty"
        Me.QtyTextBox.Size = New System.Drawing.Size(75, 23)
        Me.QtyTextBox.TabIndex = 1
        '
        'QtyLabel
        '
        Me.QtyLabel.AutoSize = True
        Me.QtyLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.QtyLabel.Location = New System.Drawing.Point(318, 25)
        Me.QtyLabel.Name = "Label24"
        Me.QtyLabel.Size = New System.Drawing.Size(27, 13)
        Me.QtyLabel.TabIndex = 199
        Me.QtyLabel.Text = "Qty."
        '
        'ActionsGroupBox
        '
        Me.ActionsGroupBox.Controls.Add(Me.SaveButton)
        Me.ActionsGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ActionsGroupBox.Location = New System.Drawing.Point(880, 138)
        Me.ActionsGroupBox.Name = "GroupBox3"
        Me.ActionsGroupBox.Size = New System.Drawing.Size(94, 60)
        Me.ActionsGroupBox.TabIndex = 155
        Me.ActionsGroupBox.TabStop = False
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
        Me.SaveButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SaveButton.Location = New System.Drawing.Point(7, 16)
        Me.SaveButton.Name = "btnsave"
        Me.SaveButton.Size = New System.Drawing.Size(80, 35)
        Me.SaveButton.TabIndex = 2
        Me.SaveButton.Text = "Save"
        Me.SaveButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SaveButton.UseVisualStyleBackColor = False
        '
        'EditDeliveryChallanParticularsForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(985, 207)
        Me.Controls.Add(Me.ParticularsBox)
        Me.Controls.Add(Me.ActionsGroupBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmeditdeliverychallanparticulars"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Edit Delivery Challan Particulars"
        Me.ParticularsBox.ResumeLayout(False)
        Me.ParticularsBox.PerformLayout()
        CType(Me.UomErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QtyErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DiscountCalcButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SalePriceCalcButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DescriptionErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SalePriceErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ActionsGroupBox.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ParticularsBox As System.Windows.Forms.GroupBox
    Friend WithEvents DiscountCalcButton As System.Windows.Forms.PictureBox
    Friend WithEvents SalePriceCalcButton As System.Windows.Forms.PictureBox
    Friend WithEvents UomComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents ItemDescriptionLabel As System.Windows.Forms.Label
    Friend WithEvents DescriptionTextBox As System.Windows.Forms.TextBox
    Friend WithEvents DescriptionErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents SalePriceErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents QtyErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents SalePriceUnitLabel As System.Windows.Forms.Label
    Friend WithEvents DiscountPercentLabel As System.Windows.Forms.Label
    Friend WithEvents AmountCurrencyLabel As System.Windows.Forms.Label
    Friend WithEvents DiscountTextBox As System.Windows.Forms.TextBox
    Friend WithEvents DiscountLabel As System.Windows.Forms.Label
    Friend WithEvents UomLabel As System.Windows.Forms.Label
    Friend WithEvents SalePriceRequiredMark As System.Windows.Forms.Label
    Friend WithEvents QtyRequiredMark As System.Windows.Forms.Label
    Friend WithEvents TotalPriceTextBox As System.Windows.Forms.TextBox
    Friend WithEvents AmountLabel As System.Windows.Forms.Label
    Friend WithEvents SalePriceTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SalePriceLabel As System.Windows.Forms.Label
    Friend WithEvents ItemNameLabel As System.Windows.Forms.Label
    Friend WithEvents QtyTextBox As System.Windows.Forms.TextBox
    Friend WithEvents QtyLabel As System.Windows.Forms.Label
    Friend WithEvents ActionsGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents SaveButton As System.Windows.Forms.Button
    Friend WithEvents CessLabel As System.Windows.Forms.Label
    Friend WithEvents CessComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents ProductNameLabel As System.Windows.Forms.Label
    Friend WithEvents TaxComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents TaxLabel As System.Windows.Forms.Label
    Friend WithEvents UomErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents UomRequiredMark As System.Windows.Forms.Label
    Friend WithEvents MrpCurrencyLabel As System.Windows.Forms.Label
    Friend WithEvents MrpTextBox As System.Windows.Forms.TextBox
    Friend WithEvents MrpLabel As System.Windows.Forms.Label
    Friend WithEvents AreaCalculatorLink As System.Windows.Forms.LinkLabel
End Class
