<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class QuotationParticularsEditForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(QuotationParticularsEditForm))
        Me.ParticularsGroupBox = New System.Windows.Forms.GroupBox()
        Me.UnitErrorIcon = New System.Windows.Forms.PictureBox()
        Me.AreaCalculatorLink = New System.Windows.Forms.LinkLabel()
        Me.MrpSignLabel = New System.Windows.Forms.Label()
        Me.MrpTextBox = New System.Windows.Forms.TextBox()
        Me.MrpLabel = New System.Windows.Forms.Label()
        Me.UnitRequiredLabel = New System.Windows.Forms.Label()
        Me.TaxComboBox = New System.Windows.Forms.ComboBox()
        Me.TaxLabel = New System.Windows.Forms.Label()
        Me.ProductNameLabel = New System.Windows.Forms.Label()
        Me.CessComboBox = New System.Windows.Forms.ComboBox()
        Me.CessLabel = New System.Windows.Forms.Label()
        Me.DiscountCalcButton = New System.Windows.Forms.PictureBox()
        Me.SalePriceCalcButton = New System.Windows.Forms.PictureBox()
        Me.UnitComboBox = New System.Windows.Forms.ComboBox()
        Me.DescriptionLabel = New System.Windows.Forms.Label()
        Me.DescriptionTextBox = New System.Windows.Forms.TextBox()
        Me.UnusedErrorIcon = New System.Windows.Forms.PictureBox()
        Me.SalePriceErrorIcon = New System.Windows.Forms.PictureBox()
        Me.QtyErrorIcon = New System.Windows.Forms.PictureBox()
        Me.SalePriceSignLabel = New System.Windows.Forms.Label()
        Me.DiscountSignLabel = New System.Windows.Forms.Label()
        Me.TotalSignLabel = New System.Windows.Forms.Label()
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
        Me.ButtonGroupBox = New System.Windows.Forms.GroupBox()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.ParticularsGroupBox.SuspendLayout()
        CType(Me.UnitErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DiscountCalcButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SalePriceCalcButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UnusedErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SalePriceErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.QtyErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ButtonGroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'ParticularsGroupBox
        '
        Me.ParticularsGroupBox.Controls.Add(Me.UnitErrorIcon)
        Me.ParticularsGroupBox.Controls.Add(Me.AreaCalculatorLink)
        Me.ParticularsGroupBox.Controls.Add(Me.MrpSignLabel)
        Me.ParticularsGroupBox.Controls.Add(Me.MrpTextBox)
        Me.ParticularsGroupBox.Controls.Add(Me.MrpLabel)
        Me.ParticularsGroupBox.Controls.Add(Me.UnitRequiredLabel)
        Me.ParticularsGroupBox.Controls.Add(Me.TaxComboBox)
        Me.ParticularsGroupBox.Controls.Add(Me.TaxLabel)
        Me.ParticularsGroupBox.Controls.Add(Me.ProductNameLabel)
        Me.ParticularsGroupBox.Controls.Add(Me.CessComboBox)
        Me.ParticularsGroupBox.Controls.Add(Me.CessLabel)
        Me.ParticularsGroupBox.Controls.Add(Me.DiscountCalcButton)
        Me.ParticularsGroupBox.Controls.Add(Me.SalePriceCalcButton)
        Me.ParticularsGroupBox.Controls.Add(Me.UnitComboBox)
        Me.ParticularsGroupBox.Controls.Add(Me.DescriptionLabel)
        Me.ParticularsGroupBox.Controls.Add(Me.DescriptionTextBox)
        Me.ParticularsGroupBox.Controls.Add(Me.UnusedErrorIcon)
        Me.ParticularsGroupBox.Controls.Add(Me.SalePriceErrorIcon)
        Me.ParticularsGroupBox.Controls.Add(Me.QtyErrorIcon)
        Me.ParticularsGroupBox.Controls.Add(Me.SalePriceSignLabel)
        Me.ParticularsGroupBox.Controls.Add(Me.DiscountSignLabel)
        Me.ParticularsGroupBox.Controls.Add(Me.TotalSignLabel)
        Me.ParticularsGroupBox.Controls.Add(Me.DiscountTextBox)
        Me.ParticularsGroupBox.Controls.Add(Me.DiscountLabel)
        Me.ParticularsGroupBox.Controls.Add(Me.UnitLabel)
        Me.ParticularsGroupBox.Controls.Add(Me.SalePriceRequiredLabel)
        Me.ParticularsGroupBox.Controls.Add(Me.QtyRequiredLabel)
        Me.ParticularsGroupBox.Controls.Add(Me.TotalPriceTextBox)
        Me.ParticularsGroupBox.Controls.Add(Me.AmountLabel)
        Me.ParticularsGroupBox.Controls.Add(Me.SalePriceTextBox)
        Me.ParticularsGroupBox.Controls.Add(Me.SalePriceLabel)
        Me.ParticularsGroupBox.Controls.Add(Me.ItemNameLabel)
        Me.ParticularsGroupBox.Controls.Add(Me.QtyTextBox)
        Me.ParticularsGroupBox.Controls.Add(Me.QtyLabel)
        Me.ParticularsGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ParticularsGroupBox.Location = New System.Drawing.Point(12, 12)
        Me.ParticularsGroupBox.Name = "GroupBox1"
        Me.ParticularsGroupBox.Size = New System.Drawing.Size(965, 122)
        Me.ParticularsGroupBox.TabIndex = 150
        Me.ParticularsGroupBox.TabStop = False
        Me.ParticularsGroupBox.Text = "Particulars"
        '
        'UnitErrorIcon
        '
        Me.UnitErrorIcon.Image = Global.ImageResources.IconError16
        Me.UnitErrorIcon.Location = New System.Drawing.Point(268, 23)
        Me.UnitErrorIcon.Name = "ErrorUoM"
        Me.UnitErrorIcon.Size = New System.Drawing.Size(16, 16)
        Me.UnitErrorIcon.TabIndex = 322
        Me.UnitErrorIcon.TabStop = False
        Me.UnitErrorIcon.Visible = False
        '
        'AreaCalculatorLink
        '
        Me.AreaCalculatorLink.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.AreaCalculatorLink.Location = New System.Drawing.Point(281, 20)
        Me.AreaCalculatorLink.Name = "LinkAreaCalculator"
        Me.AreaCalculatorLink.Size = New System.Drawing.Size(35, 20)
        Me.AreaCalculatorLink.TabIndex = 337
        Me.AreaCalculatorLink.TabStop = True
        Me.AreaCalculatorLink.Text = "Area"
        Me.AreaCalculatorLink.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.AreaCalculatorLink.Visible = False
        '
        'MrpSignLabel
        '
        Me.MrpSignLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.MrpSignLabel.ForeColor = System.Drawing.Color.White
        Me.MrpSignLabel.Location = New System.Drawing.Point(514, 40)
        Me.MrpSignLabel.Name = "lblsign3"
        Me.MrpSignLabel.Size = New System.Drawing.Size(30, 23)
        Me.MrpSignLabel.TabIndex = 321
        Me.MrpSignLabel.Text = "Rs."
        Me.MrpSignLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MrpTextBox
        '
        Me.MrpTextBox.Location = New System.Drawing.Point(543, 40)
        Me.MrpTextBox.MaxLength = 10
        Me.MrpTextBox.Name = "txtmrp"
        Me.MrpTextBox.Size = New System.Drawing.Size(75, 23)
        Me.MrpTextBox.TabIndex = 3
        '
        'MrpLabel
        '
        Me.MrpLabel.AutoSize = True
        Me.MrpLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.MrpLabel.Location = New System.Drawing.Point(512, 24)
        Me.MrpLabel.Name = "Label7"
        Me.MrpLabel.Size = New System.Drawing.Size(39, 13)
        Me.MrpLabel.TabIndex = 320
        Me.MrpLabel.Text = "M.R.P."
        '
        'UnitRequiredLabel
        '
        Me.UnitRequiredLabel.AutoSize = True
        Me.UnitRequiredLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UnitRequiredLabel.ForeColor = System.Drawing.Color.Red
        Me.UnitRequiredLabel.Location = New System.Drawing.Point(259, 20)
        Me.UnitRequiredLabel.Name = "Label4"
        Me.UnitRequiredLabel.Size = New System.Drawing.Size(12, 15)
        Me.UnitRequiredLabel.TabIndex = 316
        Me.UnitRequiredLabel.Text = "*"
        '
        'TaxComboBox
        '
        Me.TaxComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.TaxComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.TaxComboBox.FormattingEnabled = True
        Me.TaxComboBox.Location = New System.Drawing.Point(714, 40)
        Me.TaxComboBox.MaxLength = 10
        Me.TaxComboBox.Name = "cmbitemtax"
        Me.TaxComboBox.Size = New System.Drawing.Size(60, 23)
        Me.TaxComboBox.TabIndex = 5
        '
        'TaxLabel
        '
        Me.TaxLabel.AutoSize = True
        Me.TaxLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.TaxLabel.Location = New System.Drawing.Point(711, 22)
        Me.TaxLabel.Name = "Label31"
        Me.TaxLabel.Size = New System.Drawing.Size(41, 13)
        Me.TaxLabel.TabIndex = 232
        Me.TaxLabel.Text = "Tax (%)"
        '
        'ProductNameLabel
        '
        Me.ProductNameLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Italic)
        Me.ProductNameLabel.Location = New System.Drawing.Point(13, 43)
        Me.ProductNameLabel.Name = "lblproductname"
        Me.ProductNameLabel.Size = New System.Drawing.Size(218, 30)
        Me.ProductNameLabel.TabIndex = 230
        Me.ProductNameLabel.Text = "---"
        '
        'CessComboBox
        '
        Me.CessComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.CessComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CessComboBox.FormattingEnabled = True
        Me.CessComboBox.Location = New System.Drawing.Point(780, 40)
        Me.CessComboBox.MaxLength = 10
        Me.CessComboBox.Name = "cmbcess"
        Me.CessComboBox.Size = New System.Drawing.Size(60, 23)
        Me.CessComboBox.TabIndex = 6
        '
        'CessLabel
        '
        Me.CessLabel.AutoSize = True
        Me.CessLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.CessLabel.Location = New System.Drawing.Point(778, 24)
        Me.CessLabel.Name = "Label38"
        Me.CessLabel.Size = New System.Drawing.Size(48, 13)
        Me.CessLabel.TabIndex = 224
        Me.CessLabel.Text = "Cess (%)"
        '
        'DiscountCalcButton
        '
        Me.DiscountCalcButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.DiscountCalcButton.Image = Global.ImageResources.IconCalculatorBlue18
        Me.DiscountCalcButton.Location = New System.Drawing.Point(690, 21)
        Me.DiscountCalcButton.Name = "btndiscountcal"
        Me.DiscountCalcButton.Size = New System.Drawing.Size(18, 18)
        Me.DiscountCalcButton.TabIndex = 222
        Me.DiscountCalcButton.TabStop = False
        '
        'SalePriceCalcButton
        '
        Me.SalePriceCalcButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SalePriceCalcButton.Image = Global.ImageResources.IconCalculatorBlue18
        Me.SalePriceCalcButton.Location = New System.Drawing.Point(490, 21)
        Me.SalePriceCalcButton.Name = "btnsalepricecal"
        Me.SalePriceCalcButton.Size = New System.Drawing.Size(18, 18)
        Me.SalePriceCalcButton.TabIndex = 221
        Me.SalePriceCalcButton.TabStop = False
        '
        'UnitComboBox
        '
        Me.UnitComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.UnitComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.UnitComboBox.FormattingEnabled = True
        Me.UnitComboBox.Location = New System.Drawing.Point(237, 40)
        Me.UnitComboBox.MaxLength = 10
        Me.UnitComboBox.Name = "cmbuom"
        Me.UnitComboBox.Size = New System.Drawing.Size(75, 23)
        Me.UnitComboBox.TabIndex = 0
        '
        'DescriptionLabel
        '
        Me.DescriptionLabel.AutoSize = True
        Me.DescriptionLabel.BackColor = System.Drawing.Color.White
        Me.DescriptionLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.DescriptionLabel.ForeColor = System.Drawing.Color.Gray
        Me.DescriptionLabel.Location = New System.Drawing.Point(19, 78)
        Me.DescriptionLabel.Name = "lbldescription"
        Me.DescriptionLabel.Size = New System.Drawing.Size(91, 13)
        Me.DescriptionLabel.TabIndex = 220
        Me.DescriptionLabel.Text = "Item Description"
        '
        'DescriptionTextBox
        '
        Me.DescriptionTextBox.AcceptsReturn = True
        Me.DescriptionTextBox.Location = New System.Drawing.Point(16, 73)
        Me.DescriptionTextBox.MaxLength = 1000
        Me.DescriptionTextBox.Multiline = True
        Me.DescriptionTextBox.Name = "txtproddesc"
        Me.DescriptionTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DescriptionTextBox.Size = New System.Drawing.Size(919, 36)
        Me.DescriptionTextBox.TabIndex = 8
        '
        'UnusedErrorIcon
        '
        Me.UnusedErrorIcon.Image = Global.ImageResources.IconError16
        Me.UnusedErrorIcon.Location = New System.Drawing.Point(939, 23)
        Me.UnusedErrorIcon.Name = "PictureBox7"
        Me.UnusedErrorIcon.Size = New System.Drawing.Size(16, 16)
        Me.UnusedErrorIcon.TabIndex = 219
        Me.UnusedErrorIcon.TabStop = False
        Me.UnusedErrorIcon.Visible = False
        '
        'SalePriceErrorIcon
        '
        Me.SalePriceErrorIcon.Image = Global.ImageResources.IconError16
        Me.SalePriceErrorIcon.Location = New System.Drawing.Point(468, 23)
        Me.SalePriceErrorIcon.Name = "ErrorSalePrice"
        Me.SalePriceErrorIcon.Size = New System.Drawing.Size(16, 16)
        Me.SalePriceErrorIcon.TabIndex = 218
        Me.SalePriceErrorIcon.TabStop = False
        Me.SalePriceErrorIcon.Visible = False
        '
        'QtyErrorIcon
        '
        Me.QtyErrorIcon.Image = Global.ImageResources.IconError16
        Me.QtyErrorIcon.Location = New System.Drawing.Point(382, 23)
        Me.QtyErrorIcon.Name = "ErrorQty"
        Me.QtyErrorIcon.Size = New System.Drawing.Size(16, 16)
        Me.QtyErrorIcon.TabIndex = 217
        Me.QtyErrorIcon.TabStop = False
        Me.QtyErrorIcon.Visible = False
        '
        'SalePriceSignLabel
        '
        Me.SalePriceSignLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.SalePriceSignLabel.ForeColor = System.Drawing.Color.White
        Me.SalePriceSignLabel.Location = New System.Drawing.Point(404, 40)
        Me.SalePriceSignLabel.Name = "lblsign1"
        Me.SalePriceSignLabel.Size = New System.Drawing.Size(30, 23)
        Me.SalePriceSignLabel.TabIndex = 216
        Me.SalePriceSignLabel.Text = "Rs."
        Me.SalePriceSignLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DiscountSignLabel
        '
        Me.DiscountSignLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.DiscountSignLabel.ForeColor = System.Drawing.Color.White
        Me.DiscountSignLabel.Location = New System.Drawing.Point(678, 40)
        Me.DiscountSignLabel.Name = "Label18"
        Me.DiscountSignLabel.Size = New System.Drawing.Size(30, 23)
        Me.DiscountSignLabel.TabIndex = 215
        Me.DiscountSignLabel.Text = "%"
        Me.DiscountSignLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TotalSignLabel
        '
        Me.TotalSignLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.TotalSignLabel.ForeColor = System.Drawing.Color.White
        Me.TotalSignLabel.Location = New System.Drawing.Point(851, 40)
        Me.TotalSignLabel.Name = "lblsign2"
        Me.TotalSignLabel.Size = New System.Drawing.Size(30, 23)
        Me.TotalSignLabel.TabIndex = 214
        Me.TotalSignLabel.Text = "Rs."
        Me.TotalSignLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DiscountTextBox
        '
        Me.DiscountTextBox.Location = New System.Drawing.Point(629, 40)
        Me.DiscountTextBox.MaxLength = 5
        Me.DiscountTextBox.Name = "txtproddisc"
        Me.DiscountTextBox.Size = New System.Drawing.Size(50, 23)
        Me.DiscountTextBox.TabIndex = 4
        '
        'DiscountLabel
        '
        Me.DiscountLabel.AutoSize = True
        Me.DiscountLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.DiscountLabel.Location = New System.Drawing.Point(626, 24)
        Me.DiscountLabel.Name = "Label32"
        Me.DiscountLabel.Size = New System.Drawing.Size(49, 13)
        Me.DiscountLabel.TabIndex = 212
        Me.DiscountLabel.Text = "Disc. (%)"
        '
        'UnitLabel
        '
        Me.UnitLabel.AutoSize = True
        Me.UnitLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.UnitLabel.Location = New System.Drawing.Point(234, 24)
        Me.UnitLabel.Name = "Label9"
        Me.UnitLabel.Size = New System.Drawing.Size(29, 13)
        Me.UnitLabel.TabIndex = 210
        Me.UnitLabel.Text = "Unit"
        '
        'SalePriceRequiredLabel
        '
        Me.SalePriceRequiredLabel.AutoSize = True
        Me.SalePriceRequiredLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SalePriceRequiredLabel.ForeColor = System.Drawing.Color.Red
        Me.SalePriceRequiredLabel.Location = New System.Drawing.Point(453, 19)
        Me.SalePriceRequiredLabel.Name = "Label12"
        Me.SalePriceRequiredLabel.Size = New System.Drawing.Size(12, 15)
        Me.SalePriceRequiredLabel.TabIndex = 209
        Me.SalePriceRequiredLabel.Text = "*"
        '
        'QtyRequiredLabel
        '
        Me.QtyRequiredLabel.AutoSize = True
        Me.QtyRequiredLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QtyRequiredLabel.ForeColor = System.Drawing.Color.Red
        Me.QtyRequiredLabel.Location = New System.Drawing.Point(342, 19)
        Me.QtyRequiredLabel.Name = "Label11"
        Me.QtyRequiredLabel.Size = New System.Drawing.Size(12, 15)
        Me.QtyRequiredLabel.TabIndex = 208
        Me.QtyRequiredLabel.Text = "*"
        '
        'TotalPriceTextBox
        '
        Me.TotalPriceTextBox.Location = New System.Drawing.Point(880, 40)
        Me.TotalPriceTextBox.MaxLength = 10
        Me.TotalPriceTextBox.Name = "txttotalprice"
        Me.TotalPriceTextBox.ReadOnly = True
        Me.TotalPriceTextBox.Size = New System.Drawing.Size(75, 23)
        Me.TotalPriceTextBox.TabIndex = 7
        Me.TotalPriceTextBox.TabStop = False
        '
        'AmountLabel
        '
        Me.AmountLabel.AutoSize = True
        Me.AmountLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.AmountLabel.Location = New System.Drawing.Point(849, 24)
        Me.AmountLabel.Name = "Label14"
        Me.AmountLabel.Size = New System.Drawing.Size(48, 13)
        Me.AmountLabel.TabIndex = 206
        Me.AmountLabel.Text = "Amount"
        '
        'SalePriceTextBox
        '
        Me.SalePriceTextBox.Location = New System.Drawing.Point(433, 40)
        Me.SalePriceTextBox.MaxLength = 10
        Me.SalePriceTextBox.Name = "txtsaleprice"
        Me.SalePriceTextBox.Size = New System.Drawing.Size(75, 23)
        Me.SalePriceTextBox.TabIndex = 2
        '
        'SalePriceLabel
        '
        Me.SalePriceLabel.AutoSize = True
        Me.SalePriceLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.SalePriceLabel.Location = New System.Drawing.Point(402, 24)
        Me.SalePriceLabel.Name = "Label17"
        Me.SalePriceLabel.Size = New System.Drawing.Size(55, 13)
        Me.SalePriceLabel.TabIndex = 205
        Me.SalePriceLabel.Text = "Sale Price"
        '
        'ItemNameLabel
        '
        Me.ItemNameLabel.AutoSize = True
        Me.ItemNameLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.ItemNameLabel.Location = New System.Drawing.Point(13, 24)
        Me.ItemNameLabel.Name = "Label22"
        Me.ItemNameLabel.Size = New System.Drawing.Size(61, 13)
        Me.ItemNameLabel.TabIndex = 196
        Me.ItemNameLabel.Text = "Item Name"
        '
        'QtyTextBox
        '
        Me.QtyTextBox.Location = New System.Drawing.Point(323, 40)
        Me.QtyTextBox.MaxLength = 10
        Me.QtyTextBox.Name = "txtqty"
        Me.QtyTextBox.Size = New System.Drawing.Size(75, 23)
        Me.QtyTextBox.TabIndex = 1
        '
        'QtyLabel
        '
        Me.QtyLabel.AutoSize = True
        Me.QtyLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.QtyLabel.Location = New System.Drawing.Point(321, 24)
        Me.QtyLabel.Name = "Label24"
        Me.QtyLabel.Size = New System.Drawing.Size(27, 13)
        Me.QtyLabel.TabIndex = 199
        Me.QtyLabel.Text = "Qty."
        '
        'ButtonGroupBox
        '
        Me.ButtonGroupBox.Controls.Add(Me.SaveButton)
        Me.ButtonGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ButtonGroupBox.Location = New System.Drawing.Point(883, 140)
        Me.ButtonGroupBox.Name = "GroupBox3"
        Me.ButtonGroupBox.Size = New System.Drawing.Size(94, 60)
        Me.ButtonGroupBox.TabIndex = 151
        Me.ButtonGroupBox.TabStop = False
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
        Me.SaveButton.Size = New System.Drawing.Size(80, 35)
        Me.SaveButton.TabIndex = 2
        Me.SaveButton.Text = "Save"
        Me.SaveButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SaveButton.UseVisualStyleBackColor = False
        '
        'QuotationParticularsEditForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(988, 211)
        Me.Controls.Add(Me.ButtonGroupBox)
        Me.Controls.Add(Me.ParticularsGroupBox)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmeditquotationparticulars"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Edit Quotation Particulars"
        Me.ParticularsGroupBox.ResumeLayout(False)
        Me.ParticularsGroupBox.PerformLayout()
        CType(Me.UnitErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DiscountCalcButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SalePriceCalcButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UnusedErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SalePriceErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QtyErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ButtonGroupBox.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ParticularsGroupBox As GroupBox
    Friend WithEvents UnitComboBox As ComboBox
    Friend WithEvents DescriptionLabel As Label
    Friend WithEvents DescriptionTextBox As TextBox
    Friend WithEvents UnusedErrorIcon As PictureBox
    Friend WithEvents SalePriceErrorIcon As PictureBox
    Friend WithEvents QtyErrorIcon As PictureBox
    Friend WithEvents SalePriceSignLabel As Label
    Friend WithEvents DiscountSignLabel As Label
    Friend WithEvents TotalSignLabel As Label
    Friend WithEvents DiscountTextBox As TextBox
    Friend WithEvents DiscountLabel As Label
    Friend WithEvents UnitLabel As Label
    Friend WithEvents SalePriceRequiredLabel As Label
    Friend WithEvents QtyRequiredLabel As Label
    Friend WithEvents TotalPriceTextBox As TextBox
    Friend WithEvents AmountLabel As Label
    Friend WithEvents SalePriceTextBox As TextBox
    Friend WithEvents SalePriceLabel As Label
    Friend WithEvents ItemNameLabel As Label
    Friend WithEvents QtyTextBox As TextBox
    Friend WithEvents QtyLabel As Label
    Friend WithEvents ButtonGroupBox As GroupBox
    Friend WithEvents SaveButton As Button
    Friend WithEvents SalePriceCalcButton As PictureBox
    Friend WithEvents DiscountCalcButton As PictureBox
    Friend WithEvents CessComboBox As ComboBox
    Friend WithEvents CessLabel As Label
    Friend WithEvents ProductNameLabel As Label
    Friend WithEvents TaxComboBox As ComboBox
    Friend WithEvents TaxLabel As Label
    Friend WithEvents UnitRequiredLabel As Label
    Friend WithEvents MrpSignLabel As Label
    Friend WithEvents MrpTextBox As TextBox
    Friend WithEvents MrpLabel As Label
    Friend WithEvents UnitErrorIcon As PictureBox
    Friend WithEvents AreaCalculatorLink As LinkLabel
End Class
