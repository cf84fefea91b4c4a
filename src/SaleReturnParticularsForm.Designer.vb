<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SaleReturnParticularsForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SaleReturnParticularsForm))
        Me.SaveGroupBox = New System.Windows.Forms.GroupBox()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.ParticularsGroupBox = New System.Windows.Forms.GroupBox()
        Me.ItemNameRequiredMark = New System.Windows.Forms.Label()
        Me.UomErrorIcon = New System.Windows.Forms.PictureBox()
        Me.MrpSignLabel = New System.Windows.Forms.Label()
        Me.MrpTextBox = New System.Windows.Forms.TextBox()
        Me.MrpLabel = New System.Windows.Forms.Label()
        Me.TaxComboBox = New System.Windows.Forms.ComboBox()
        Me.TaxLabel = New System.Windows.Forms.Label()
        Me.CessComboBox = New System.Windows.Forms.ComboBox()
        Me.CessLabel = New System.Windows.Forms.Label()
        Me.ExpiryLabel = New System.Windows.Forms.Label()
        Me.SerialNoTextBox = New System.Windows.Forms.TextBox()
        Me.SerialNoLabel = New System.Windows.Forms.Label()
        Me.DiscountCalcButton = New System.Windows.Forms.PictureBox()
        Me.SalePriceCalcButton = New System.Windows.Forms.PictureBox()
        Me.UomComboBox = New System.Windows.Forms.ComboBox()
        Me.DescriptionLabel = New System.Windows.Forms.Label()
        Me.DescriptionTextBox = New System.Windows.Forms.TextBox()
        Me.ExtraErrorIcon = New System.Windows.Forms.PictureBox()
        Me.SalePriceErrorIcon = New System.Windows.Forms.PictureBox()
        Me.QtyErrorIcon = New System.Windows.Forms.PictureBox()
        Me.ProductErrorIcon = New System.Windows.Forms.PictureBox()
        Me.SaleSignLabel = New System.Windows.Forms.Label()
        Me.DiscountSignLabel = New System.Windows.Forms.Label()
        Me.AmountSignLabel = New System.Windows.Forms.Label()
        Me.DiscountTextBox = New System.Windows.Forms.TextBox()
        Me.DiscountLabel = New System.Windows.Forms.Label()
        Me.UnitLabel = New System.Windows.Forms.Label()
        Me.SalePriceRequiredMark = New System.Windows.Forms.Label()
        Me.ProductRequiredMark = New System.Windows.Forms.Label()
        Me.QtyRequiredMark = New System.Windows.Forms.Label()
        Me.TotalPriceTextBox = New System.Windows.Forms.TextBox()
        Me.AmountLabel = New System.Windows.Forms.Label()
        Me.SalePriceTextBox = New System.Windows.Forms.TextBox()
        Me.SalePriceLabel = New System.Windows.Forms.Label()
        Me.ProductNameLabel = New System.Windows.Forms.Label()
        Me.QtyTextBox = New System.Windows.Forms.TextBox()
        Me.QtyLabel = New System.Windows.Forms.Label()
        Me.ProductComboBox = New System.Windows.Forms.ComboBox()
        Me.SaveGroupBox.SuspendLayout()
        Me.ParticularsGroupBox.SuspendLayout()
        CType(Me.UomErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DiscountCalcButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SalePriceCalcButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ExtraErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SalePriceErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.QtyErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProductErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SaveGroupBox
        '
        Me.SaveGroupBox.Controls.Add(Me.SaveButton)
        Me.SaveGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.SaveGroupBox.Location = New System.Drawing.Point(873, 146)
        Me.SaveGroupBox.Name = "GroupBox3"
        Me.SaveGroupBox.Size = New System.Drawing.Size(94, 60)
        Me.SaveGroupBox.TabIndex = 153
        Me.SaveGroupBox.TabStop = False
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
        'ParticularsGroupBox
        '
        Me.ParticularsGroupBox.Controls.Add(Me.ItemNameRequiredMark)
        Me.ParticularsGroupBox.Controls.Add(Me.UomErrorIcon)
        Me.ParticularsGroupBox.Controls.Add(Me.MrpSignLabel)
        Me.ParticularsGroupBox.Controls.Add(Me.MrpTextBox)
        Me.ParticularsGroupBox.Controls.Add(Me.MrpLabel)
        Me.ParticularsGroupBox.Controls.Add(Me.TaxComboBox)
        Me.ParticularsGroupBox.Controls.Add(Me.TaxLabel)
        Me.ParticularsGroupBox.Controls.Add(Me.CessComboBox)
        Me.ParticularsGroupBox.Controls.Add(Me.CessLabel)
        Me.ParticularsGroupBox.Controls.Add(Me.ExpiryLabel)
        Me.ParticularsGroupBox.Controls.Add(Me.SerialNoTextBox)
        Me.ParticularsGroupBox.Controls.Add(Me.SerialNoLabel)
        Me.ParticularsGroupBox.Controls.Add(Me.DiscountCalcButton)
        Me.ParticularsGroupBox.Controls.Add(Me.SalePriceCalcButton)
        Me.ParticularsGroupBox.Controls.Add(Me.UomComboBox)
        Me.ParticularsGroupBox.Controls.Add(Me.DescriptionLabel)
        Me.ParticularsGroupBox.Controls.Add(Me.DescriptionTextBox)
        Me.ParticularsGroupBox.Controls.Add(Me.ExtraErrorIcon)
        Me.ParticularsGroupBox.Controls.Add(Me.SalePriceErrorIcon)
        Me.ParticularsGroupBox.Controls.Add(Me.QtyErrorIcon)
        Me.ParticularsGroupBox.Controls.Add(Me.ProductErrorIcon)
        Me.ParticularsGroupBox.Controls.Add(Me.SaleSignLabel)
        Me.ParticularsGroupBox.Controls.Add(Me.DiscountSignLabel)
        Me.ParticularsGroupBox.Controls.Add(Me.AmountSignLabel)
        Me.ParticularsGroupBox.Controls.Add(Me.DiscountTextBox)
        Me.ParticularsGroupBox.Controls.Add(Me.DiscountLabel)
        Me.ParticularsGroupBox.Controls.Add(Me.UnitLabel)
        Me.ParticularsGroupBox.Controls.Add(Me.SalePriceRequiredMark)
        Me.ParticularsGroupBox.Controls.Add(Me.ProductRequiredMark)
        Me.ParticularsGroupBox.Controls.Add(Me.QtyRequiredMark)
        Me.ParticularsGroupBox.Controls.Add(Me.TotalPriceTextBox)
        Me.ParticularsGroupBox.Controls.Add(Me.AmountLabel)
        Me.ParticularsGroupBox.Controls.Add(Me.SalePriceTextBox)
        Me.ParticularsGroupBox.Controls.Add(Me.SalePriceLabel)
        Me.ParticularsGroupBox.Controls.Add(Me.ProductNameLabel)
        Me.ParticularsGroupBox.Controls.Add(Me.QtyTextBox)
        Me.ParticularsGroupBox.Controls.Add(Me.QtyLabel)
        Me.ParticularsGroupBox.Controls.Add(Me.ProductComboBox)
        Me.ParticularsGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ParticularsGroupBox.Location = New System.Drawing.Point(12, 12)
        Me.ParticularsGroupBox.Name = "GroupBox1"
        Me.ParticularsGroupBox.Size = New System.Drawing.Size(955, 128)
        Me.ParticularsGroupBox.TabIndex = 152
        Me.ParticularsGroupBox.TabStop = False
        Me.ParticularsGroupBox.Text = "Particulars"
        '
        'ItemNameRequiredMark
        '
        Me.ItemNameRequiredMark.AutoSize = True
        Me.ItemNameRequiredMark.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ItemNameRequiredMark.ForeColor = System.Drawing.Color.Red
        Me.ItemNameRequiredMark.Location = New System.Drawing.Point(273, 23)
        Me.ItemNameRequiredMark.Name = "Label1"
        Me.ItemNameRequiredMark.Size = New System.Drawing.Size(12, 15)
        Me.ItemNameRequiredMark.TabIndex = 343
        Me.ItemNameRequiredMark.Text = "*"
        '
        'UomErrorIcon
        '
        Me.UomErrorIcon.Image = ImageResources.IconError16
        Me.UomErrorIcon.Location = New System.Drawing.Point(303, 26)
        Me.UomErrorIcon.Name = "ErrorUoM"
        Me.UomErrorIcon.Size = New System.Drawing.Size(16, 16)
        Me.UomErrorIcon.TabIndex = 342
        Me.UomErrorIcon.TabStop = False
        Me.UomErrorIcon.Visible = False
        '
        'MrpSignLabel
        '
        Me.MrpSignLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.MrpSignLabel.ForeColor = System.Drawing.Color.White
        Me.MrpSignLabel.Location = New System.Drawing.Point(506, 43)
        Me.MrpSignLabel.Name = "lblsign3"
        Me.MrpSignLabel.Size = New System.Drawing.Size(30, 23)
        Me.MrpSignLabel.TabIndex = 341
        Me.MrpSignLabel.Text = "Rs."
        Me.MrpSignLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MrpTextBox
        '
        Me.MrpTextBox.Location = New System.Drawing.Point(535, 43)
        Me.MrpTextBox.MaxLength = 10
        Me.MrpTextBox.Name = "txtmrp"
        Me.MrpTextBox.Size = New System.Drawing.Size(70, 23)
        Me.MrpTextBox.TabIndex = 202
        '
        'MrpLabel
        '
        Me.MrpLabel.AutoSize = True
        Me.MrpLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.MrpLabel.Location = New System.Drawing.Point(504, 27)
        Me.MrpLabel.Name = "Label8"
        Me.MrpLabel.Size = New System.Drawing.Size(39, 13)
        Me.MrpLabel.TabIndex = 340
        Me.MrpLabel.Text = "M.R.P."
        '
        'TaxComboBox
        '
        Me.TaxComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.TaxComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.TaxComboBox.FormattingEnabled = True
        Me.TaxComboBox.Location = New System.Drawing.Point(696, 43)
        Me.TaxComboBox.MaxLength = 10
        Me.TaxComboBox.Name = "cmbitemtax"
        Me.TaxComboBox.Size = New System.Drawing.Size(60, 23)
        Me.TaxComboBox.TabIndex = 204
        '
        'TaxLabel
        '
        Me.TaxLabel.AutoSize = True
        Me.TaxLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.TaxLabel.Location = New System.Drawing.Point(693, 25)
        Me.TaxLabel.Name = "Label31"
        Me.TaxLabel.Size = New System.Drawing.Size(41, 13)
        Me.TaxLabel.TabIndex = 240
        Me.TaxLabel.Text = "Tax (%)"
        '
        'CessComboBox
        '
        Me.CessComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.CessComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CessComboBox.FormattingEnabled = True
        Me.CessComboBox.Location = New System.Drawing.Point(762, 43)
        Me.CessComboBox.MaxLength = 10
        Me.CessComboBox.Name = "cmbcess"
        Me.CessComboBox.Size = New System.Drawing.Size(60, 23)
        Me.CessComboBox.TabIndex = 205
        '
        'CessLabel
        '
        Me.CessLabel.AutoSize = True
        Me.CessLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.CessLabel.Location = New System.Drawing.Point(759, 27)
        Me.CessLabel.Name = "Label38"
        Me.CessLabel.Size = New System.Drawing.Size(48, 13)
        Me.CessLabel.TabIndex = 214
        Me.CessLabel.Text = "Cess (%)"
        '
        'ExpiryLabel
        '
        Me.ExpiryLabel.Font = New System.Drawing.Font("Segoe UI", 8.5!)
        Me.ExpiryLabel.ForeColor = System.Drawing.Color.Red
        Me.ExpiryLabel.Location = New System.Drawing.Point(833, 109)
        Me.ExpiryLabel.Name = "lblexpirydate"
        Me.ExpiryLabel.Size = New System.Drawing.Size(109, 16)
        Me.ExpiryLabel.TabIndex = 202
        Me.ExpiryLabel.Text = "----"
        Me.ExpiryLabel.Visible = False
        '
        'SerialNoTextBox
        '
        Me.SerialNoTextBox.Location = New System.Drawing.Point(834, 85)
        Me.SerialNoTextBox.MaxLength = 30
        Me.SerialNoTextBox.Name = "txtserialno"
        Me.SerialNoTextBox.Size = New System.Drawing.Size(108, 23)
        Me.SerialNoTextBox.TabIndex = 207
        '
        'SerialNoLabel
        '
        Me.SerialNoLabel.AutoSize = True
        Me.SerialNoLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.SerialNoLabel.Location = New System.Drawing.Point(831, 69)
        Me.SerialNoLabel.Name = "lblserialtext"
        Me.SerialNoLabel.Size = New System.Drawing.Size(53, 13)
        Me.SerialNoLabel.TabIndex = 224
        Me.SerialNoLabel.Text = "Serial No"
        '
        'DiscountCalcButton
        '
        Me.DiscountCalcButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.DiscountCalcButton.Image = ImageResources.IconCalculatorBlue18
        Me.DiscountCalcButton.Location = New System.Drawing.Point(672, 24)
        Me.DiscountCalcButton.Name = "btndiscountcal"
        Me.DiscountCalcButton.Size = New System.Drawing.Size(18, 18)
        Me.DiscountCalcButton.TabIndex = 222
        Me.DiscountCalcButton.TabStop = False
        '
        'SalePriceCalcButton
        '
        Me.SalePriceCalcButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SalePriceCalcButton.Image = ImageResources.IconCalculatorBlue18
        Me.SalePriceCalcButton.Location = New System.Drawing.Point(482, 24)
        Me.SalePriceCalcButton.Name = "btnsalepricecal"
        Me.SalePriceCalcButton.Size = New System.Drawing.Size(18, 18)
        Me.SalePriceCalcButton.TabIndex = 221
        Me.SalePriceCalcButton.TabStop = False
        '
        'UomComboBox
        '
        Me.UomComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.UomComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.UomComboBox.FormattingEnabled = True
        Me.UomComboBox.Location = New System.Drawing.Point(249, 43)
        Me.UomComboBox.MaxLength = 10
        Me.UomComboBox.Name = "cmbuom"
        Me.UomComboBox.Size = New System.Drawing.Size(70, 23)
        Me.UomComboBox.TabIndex = 198
        '
        'DescriptionLabel
        '
        Me.DescriptionLabel.AutoSize = True
        Me.DescriptionLabel.BackColor = System.Drawing.Color.White
        Me.DescriptionLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.DescriptionLabel.ForeColor = System.Drawing.Color.Gray
        Me.DescriptionLabel.Location = New System.Drawing.Point(15, 77)
        Me.DescriptionLabel.Name = "lbldescription"
        Me.DescriptionLabel.Size = New System.Drawing.Size(91, 13)
        Me.DescriptionLabel.TabIndex = 220
        Me.DescriptionLabel.Text = "Item Description"
        '
        'DescriptionTextBox
        '
        Me.DescriptionTextBox.AcceptsReturn = True
        Me.DescriptionTextBox.Location = New System.Drawing.Point(12, 72)
        Me.DescriptionTextBox.MaxLength = 1000
        Me.DescriptionTextBox.Multiline = True
        Me.DescriptionTextBox.Name = "txtproddesc"
        Me.DescriptionTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DescriptionTextBox.Size = New System.Drawing.Size(810, 36)
        Me.DescriptionTextBox.TabIndex = 206
        '
        'ExtraErrorIcon
        '
        Me.ExtraErrorIcon.Image = ImageResources.IconError16
        Me.ExtraErrorIcon.Location = New System.Drawing.Point(926, 25)
        Me.ExtraErrorIcon.Name = "PictureBox7"
        Me.ExtraErrorIcon.Size = New System.Drawing.Size(16, 16)
        Me.ExtraErrorIcon.TabIndex = 219
        Me.ExtraErrorIcon.TabStop = False
        Me.ExtraErrorIcon.Visible = False
        '
        'SalePriceErrorIcon
        '
        Me.SalePriceErrorIcon.Image = ImageResources.IconError16
        Me.SalePriceErrorIcon.Location = New System.Drawing.Point(460, 26)
        Me.SalePriceErrorIcon.Name = "ErrorSalePrice"
        Me.SalePriceErrorIcon.Size = New System.Drawing.Size(16, 16)
        Me.SalePriceErrorIcon.TabIndex = 218
        Me.SalePriceErrorIcon.TabStop = False
        Me.SalePriceErrorIcon.Visible = False
        '
        'QtyErrorIcon
        '
        Me.QtyErrorIcon.Image = ImageResources.IconError16
        Me.QtyErrorIcon.Location = New System.Drawing.Point(379, 26)
        Me.QtyErrorIcon.Name = "ErrorQty"
        Me.QtyErrorIcon.Size = New System.Drawing.Size(16, 16)
        Me.QtyErrorIcon.TabIndex = 217
        Me.QtyErrorIcon.TabStop = False
        Me.QtyErrorIcon.Visible = False
        '
        'ProductErrorIcon
        '
        Me.ProductErrorIcon.Image = ImageResources.IconError16
        Me.ProductErrorIcon.Location = New System.Drawing.Point(227, 26)
        Me.ProductErrorIcon.Name = "ErrorProduct"
        Me.ProductErrorIcon.Size = New System.Drawing.Size(16, 16)
        Me.ProductErrorIcon.TabIndex = 213
        Me.ProductErrorIcon.TabStop = False
        Me.ProductErrorIcon.Visible = False
        '
        'SaleSignLabel
        '
        Me.SaleSignLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.SaleSignLabel.ForeColor = System.Drawing.Color.White
        Me.SaleSignLabel.Location = New System.Drawing.Point(401, 43)
        Me.SaleSignLabel.Name = "lblsign1"
        Me.SaleSignLabel.Size = New System.Drawing.Size(30, 23)
        Me.SaleSignLabel.TabIndex = 216
        Me.SaleSignLabel.Text = "Rs."
        Me.SaleSignLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DiscountSignLabel
        '
        Me.DiscountSignLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.DiscountSignLabel.ForeColor = System.Drawing.Color.White
        Me.DiscountSignLabel.Location = New System.Drawing.Point(660, 43)
        Me.DiscountSignLabel.Name = "Label18"
        Me.DiscountSignLabel.Size = New System.Drawing.Size(30, 23)
        Me.DiscountSignLabel.TabIndex = 215
        Me.DiscountSignLabel.Text = "%"
        Me.DiscountSignLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'AmountSignLabel
        '
        Me.AmountSignLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.AmountSignLabel.ForeColor = System.Drawing.Color.White
        Me.AmountSignLabel.Location = New System.Drawing.Point(833, 43)
        Me.AmountSignLabel.Name = "lblsign2"
        Me.AmountSignLabel.Size = New System.Drawing.Size(30, 23)
        Me.AmountSignLabel.TabIndex = 214
        Me.AmountSignLabel.Text = "Rs."
        Me.AmountSignLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DiscountTextBox
        '
        Me.DiscountTextBox.Location = New System.Drawing.Point(611, 43)
        Me.DiscountTextBox.MaxLength = 5
        Me.DiscountTextBox.Name = "txtproddisc"
        Me.DiscountTextBox.Size = New System.Drawing.Size(50, 23)
        Me.DiscountTextBox.TabIndex = 203
        '
        'DiscountLabel
        '
        Me.DiscountLabel.AutoSize = True
        Me.DiscountLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.DiscountLabel.Location = New System.Drawing.Point(608, 27)
        Me.DiscountLabel.Name = "Label32"
        Me.DiscountLabel.Size = New System.Drawing.Size(49, 13)
        Me.DiscountLabel.TabIndex = 212
        Me.DiscountLabel.Text = "Disc. (%)"
        '
        'UnitLabel
        '
        Me.UnitLabel.AutoSize = True
        Me.UnitLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.UnitLabel.Location = New System.Drawing.Point(248, 27)
        Me.UnitLabel.Name = "Label9"
        Me.UnitLabel.Size = New System.Drawing.Size(29, 13)
        Me.UnitLabel.TabIndex = 210
        Me.UnitLabel.Text = "Unit"
        '
        'SalePriceRequiredMark
        '
        Me.SalePriceRequiredMark.AutoSize = True
        Me.SalePriceRequiredMark.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SalePriceRequiredMark.ForeColor = System.Drawing.Color.Red
        Me.SalePriceRequiredMark.Location = New System.Drawing.Point(450, 22)
        Me.SalePriceRequiredMark.Name = "Label12"
        Me.SalePriceRequiredMark.Size = New System.Drawing.Size(12, 15)
        Me.SalePriceRequiredMark.TabIndex = 209
        Me.SalePriceRequiredMark.Text = "*"
        '
        'ProductRequiredMark
        '
        Me.ProductRequiredMark.AutoSize = True
        Me.ProductRequiredMark.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProductRequiredMark.ForeColor = System.Drawing.Color.Red
        Me.ProductRequiredMark.Location = New System.Drawing.Point(66, 23)
        Me.ProductRequiredMark.Name = "Label10"
        Me.ProductRequiredMark.Size = New System.Drawing.Size(12, 15)
        Me.ProductRequiredMark.TabIndex = 207
        Me.ProductRequiredMark.Text = "*"
        '
        'QtyRequiredMark
        '
        Me.QtyRequiredMark.AutoSize = True
        Me.QtyRequiredMark.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QtyRequiredMark.ForeColor = System.Drawing.Color.Red
        Me.QtyRequiredMark.Location = New System.Drawing.Point(346, 23)
        Me.QtyRequiredMark.Name = "Label11"
        Me.QtyRequiredMark.Size = New System.Drawing.Size(12, 15)
        Me.QtyRequiredMark.TabIndex = 208
        Me.QtyRequiredMark.Text = "*"
        '
        'TotalPriceTextBox
        '
        Me.TotalPriceTextBox.Location = New System.Drawing.Point(862, 43)
        Me.TotalPriceTextBox.MaxLength = 10
        Me.TotalPriceTextBox.Name = "txttotalprice"
        Me.TotalPriceTextBox.ReadOnly = True
        Me.TotalPriceTextBox.Size = New System.Drawing.Size(80, 23)
        Me.TotalPriceTextBox.TabIndex = 203
        Me.TotalPriceTextBox.TabStop = False
        '
        'AmountLabel
        '
        Me.AmountLabel.AutoSize = True
        Me.AmountLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.AmountLabel.Location = New System.Drawing.Point(832, 28)
        Me.AmountLabel.Name = "Label14"
        Me.AmountLabel.Size = New System.Drawing.Size(48, 13)
        Me.AmountLabel.TabIndex = 206
        Me.AmountLabel.Text = "Amount"
        '
        'SalePriceTextBox
        '
        Me.SalePriceTextBox.Location = New System.Drawing.Point(430, 43)
        Me.SalePriceTextBox.MaxLength = 10
        Me.SalePriceTextBox.Name = "txtsaleprice"
        Me.SalePriceTextBox.Size = New System.Drawing.Size(70, 23)
        Me.SalePriceTextBox.TabIndex = 201
        '
        'SalePriceLabel
        '
        Me.SalePriceLabel.AutoSize = True
        Me.SalePriceLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.SalePriceLabel.Location = New System.Drawing.Point(399, 27)
        Me.SalePriceLabel.Name = "Label17"
        Me.SalePriceLabel.Size = New System.Drawing.Size(55, 13)
        Me.SalePriceLabel.TabIndex = 205
        Me.SalePriceLabel.Text = "Sale Price"
        '
        'ProductNameLabel
        '
        Me.ProductNameLabel.AutoSize = True
        Me.ProductNameLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.ProductNameLabel.Location = New System.Drawing.Point(9, 27)
        Me.ProductNameLabel.Name = "Label22"
        Me.ProductNameLabel.Size = New System.Drawing.Size(61, 13)
        Me.ProductNameLabel.TabIndex = 196
        Me.ProductNameLabel.Text = "Item Name"
        '
        'QtyTextBox
        '
        Me.QtyTextBox.Location = New System.Drawing.Point(325, 43)
        Me.QtyTextBox.MaxLength = 10
        Me.QtyTextBox.Name = "txtqty"
        Me.QtyTextBox.Size = New System.Drawing.Size(70, 23)
        Me.QtyTextBox.TabIndex = 200
        '
        'QtyLabel
        '
        Me.QtyLabel.AutoSize = True
        Me.QtyLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.QtyLabel.Location = New System.Drawing.Point(323, 27)
        Me.QtyLabel.Name = "Label24"
        Me.QtyLabel.Size = New System.Drawing.Size(27, 13)
        Me.QtyLabel.TabIndex = 199
        Me.QtyLabel.Text = "Qty."
        '
        'ProductComboBox
        '
        Me.ProductComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ProductComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ProductComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ProductComboBox.Enabled = False
        Me.ProductComboBox.FormattingEnabled = True
        Me.ProductComboBox.Location = New System.Drawing.Point(12, 43)
        Me.ProductComboBox.MaxLength = 50
        Me.ProductComboBox.Name = "cmbproductname"
        Me.ProductComboBox.Size = New System.Drawing.Size(231, 23)
        Me.ProductComboBox.TabIndex = 197
        '
        'SaleReturnParticularsForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(978, 216)
        Me.Controls.Add(Me.SaveGroupBox)
        Me.Controls.Add(Me.ParticularsGroupBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmeditsalereturnparticulars"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Edit Sale Return Particulars"
        Me.SaveGroupBox.ResumeLayout(False)
        Me.ParticularsGroupBox.ResumeLayout(False)
        Me.ParticularsGroupBox.PerformLayout()
        CType(Me.UomErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DiscountCalcButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SalePriceCalcButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ExtraErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SalePriceErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QtyErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProductErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents SaveGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents SaveButton As System.Windows.Forms.Button
    Friend WithEvents ParticularsGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents DiscountCalcButton As System.Windows.Forms.PictureBox
    Friend WithEvents SalePriceCalcButton As System.Windows.Forms.PictureBox
    Friend WithEvents UomComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents DescriptionLabel As System.Windows.Forms.Label
    Friend WithEvents DescriptionTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ExtraErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents SalePriceErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents QtyErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents ProductErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents SaleSignLabel As System.Windows.Forms.Label
    Friend WithEvents DiscountSignLabel As System.Windows.Forms.Label
    Friend WithEvents AmountSignLabel As System.Windows.Forms.Label
    Friend WithEvents DiscountTextBox As System.Windows.Forms.TextBox
    Friend WithEvents DiscountLabel As System.Windows.Forms.Label
    Friend WithEvents UnitLabel As System.Windows.Forms.Label
    Friend WithEvents SalePriceRequiredMark As System.Windows.Forms.Label
    Friend WithEvents ProductRequiredMark As System.Windows.Forms.Label
    Friend WithEvents QtyRequiredMark As System.Windows.Forms.Label
    Friend WithEvents TotalPriceTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SalePriceTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SalePriceLabel As System.Windows.Forms.Label
    Friend WithEvents ProductNameLabel As System.Windows.Forms.Label
    Friend WithEvents QtyTextBox As System.Windows.Forms.TextBox
    Friend WithEvents QtyLabel As System.Windows.Forms.Label
    Friend WithEvents ProductComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents SerialNoTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SerialNoLabel As System.Windows.Forms.Label
    Friend WithEvents ExpiryLabel As System.Windows.Forms.Label
    Friend WithEvents CessLabel As System.Windows.Forms.Label
    Friend WithEvents CessComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents AmountLabel As System.Windows.Forms.Label
    Friend WithEvents TaxComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents TaxLabel As System.Windows.Forms.Label
    Friend WithEvents MrpSignLabel As System.Windows.Forms.Label
    Friend WithEvents MrpTextBox As System.Windows.Forms.TextBox
    Friend WithEvents MrpLabel As System.Windows.Forms.Label
    Friend WithEvents ItemNameRequiredMark As System.Windows.Forms.Label
    Friend WithEvents UomErrorIcon As System.Windows.Forms.PictureBox
End Class
