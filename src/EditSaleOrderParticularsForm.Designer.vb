<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EditSaleOrderParticularsForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EditSaleOrderParticularsForm))
        Me.ParticularsGroup = New System.Windows.Forms.GroupBox()
        Me.UomErrorIcon = New System.Windows.Forms.PictureBox()
        Me.AreaCalcLink = New System.Windows.Forms.LinkLabel()
        Me.MrpSign = New System.Windows.Forms.Label()
        Me.MrpBox = New System.Windows.Forms.TextBox()
        Me.MrpLabel = New System.Windows.Forms.Label()
        Me.RequiredMark = New System.Windows.Forms.Label()
        Me.ItemTaxCombo = New System.Windows.Forms.ComboBox()
        Me.TaxLabel = New System.Windows.Forms.Label()
        Me.ProductNameLabel = New System.Windows.Forms.Label()
        Me.CessCombo = New System.Windows.Forms.ComboBox()
        Me.CessLabel = New System.Windows.Forms.Label()
        Me.DiscountCalcButton = New System.Windows.Forms.PictureBox()
        Me.SalePriceCalcButton = New System.Windows.Forms.PictureBox()
        Me.UomCombo = New System.Windows.Forms.ComboBox()
        Me.DescriptionLabel = New System.Windows.Forms.Label()
        Me.ProductDescriptionBox = New System.Windows.Forms.TextBox()
        Me.TotalErrorIcon = New System.Windows.Forms.PictureBox()
        Me.SalePriceErrorIcon = New System.Windows.Forms.PictureBox()
        Me.QtyErrorIcon = New System.Windows.Forms.PictureBox()
        Me.SalePriceSign = New System.Windows.Forms.Label()
        Me.DiscountSign = New System.Windows.Forms.Label()
        Me.TotalSign = New System.Windows.Forms.Label()
        Me.DiscountBox = New System.Windows.Forms.TextBox()
        Me.DiscountLabel = New System.Windows.Forms.Label()
        Me.UnitLabel = New System.Windows.Forms.Label()
        Me.DiscountRequiredMark = New System.Windows.Forms.Label()
        Me.QtyRequiredMark = New System.Windows.Forms.Label()
        Me.TotalPriceBox = New System.Windows.Forms.TextBox()
        Me.AmountLabel = New System.Windows.Forms.Label()
        Me.SalePriceBox = New System.Windows.Forms.TextBox()
        Me.SalePriceLabel = New System.Windows.Forms.Label()
        Me.ItemNameLabel = New System.Windows.Forms.Label()
        Me.QtyBox = New System.Windows.Forms.TextBox()
        Me.QtyLabel = New System.Windows.Forms.Label()
        Me.ButtonsGroup = New System.Windows.Forms.GroupBox()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.ParticularsGroup.SuspendLayout()
        CType(Me.UomErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DiscountCalcButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SalePriceCalcButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TotalErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SalePriceErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.QtyErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ButtonsGroup.SuspendLayout()
        Me.SuspendLayout()
        '
        'ParticularsGroup
        '
        Me.ParticularsGroup.Controls.Add(Me.UomErrorIcon)
        Me.ParticularsGroup.Controls.Add(Me.AreaCalcLink)
        Me.ParticularsGroup.Controls.Add(Me.MrpSign)
        Me.ParticularsGroup.Controls.Add(Me.MrpBox)
        Me.ParticularsGroup.Controls.Add(Me.MrpLabel)
        Me.ParticularsGroup.Controls.Add(Me.RequiredMark)
        Me.ParticularsGroup.Controls.Add(Me.ItemTaxCombo)
        Me.ParticularsGroup.Controls.Add(Me.TaxLabel)
        Me.ParticularsGroup.Controls.Add(Me.ProductNameLabel)
        Me.ParticularsGroup.Controls.Add(Me.CessCombo)
        Me.ParticularsGroup.Controls.Add(Me.CessLabel)
        Me.ParticularsGroup.Controls.Add(Me.DiscountCalcButton)
        Me.ParticularsGroup.Controls.Add(Me.SalePriceCalcButton)
        Me.ParticularsGroup.Controls.Add(Me.UomCombo)
        Me.ParticularsGroup.Controls.Add(Me.DescriptionLabel)
        Me.ParticularsGroup.Controls.Add(Me.ProductDescriptionBox)
        Me.ParticularsGroup.Controls.Add(Me.TotalErrorIcon)
        Me.ParticularsGroup.Controls.Add(Me.SalePriceErrorIcon)
        Me.ParticularsGroup.Controls.Add(Me.QtyErrorIcon)
        Me.ParticularsGroup.Controls.Add(Me.SalePriceSign)
        Me.ParticularsGroup.Controls.Add(Me.DiscountSign)
        Me.ParticularsGroup.Controls.Add(Me.TotalSign)
        Me.ParticularsGroup.Controls.Add(Me.DiscountBox)
        Me.ParticularsGroup.Controls.Add(Me.DiscountLabel)
        Me.ParticularsGroup.Controls.Add(Me.UnitLabel)
        Me.ParticularsGroup.Controls.Add(Me.DiscountRequiredMark)
        Me.ParticularsGroup.Controls.Add(Me.QtyRequiredMark)
        Me.ParticularsGroup.Controls.Add(Me.TotalPriceBox)
        Me.ParticularsGroup.Controls.Add(Me.AmountLabel)
        Me.ParticularsGroup.Controls.Add(Me.SalePriceBox)
        Me.ParticularsGroup.Controls.Add(Me.SalePriceLabel)
        Me.ParticularsGroup.Controls.Add(Me.ItemNameLabel)
        Me.ParticularsGroup.Controls.Add(Me.QtyBox)
        Me.ParticularsGroup.Controls.Add(Me.QtyLabel)
        Me.ParticularsGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ParticularsGroup.Location = New System.Drawing.Point(12, 12)
        Me.ParticularsGroup.Name = "GroupBox1"
        Me.ParticularsGroup.Size = New System.Drawing.Size(979, 120)
        Me.ParticularsGroup.TabIndex = 154
        Me.ParticularsGroup.TabStop = False
        Me.ParticularsGroup.Text = "Particulars"
        '
        'UomErrorIcon
        '
        Me.UomErrorIcon.Image = ImageResources.IconError16
        Me.UomErrorIcon.Location = New System.Drawing.Point(280, 22)
        Me.UomErrorIcon.Name = "ErrorUoM"
        Me.UomErrorIcon.Size = New System.Drawing.Size(16, 16)
        Me.UomErrorIcon.TabIndex = 236
        Me.UomErrorIcon.TabStop = False
        Me.UomErrorIcon.Visible = False
        '
        'AreaCalcLink
        '
        Me.AreaCalcLink.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.AreaCalcLink.Location = New System.Drawing.Point(293, 19)
        Me.AreaCalcLink.Name = "LinkAreaCalculator"
        Me.AreaCalcLink.Size = New System.Drawing.Size(35, 20)
        Me.AreaCalcLink.TabIndex = 338
        Me.AreaCalcLink.TabStop = True
        Me.AreaCalcLink.Text = "Area"
        Me.AreaCalcLink.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.AreaCalcLink.Visible = False
        '
        'MrpSign
        '
        Me.MrpSign.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.MrpSign.ForeColor = System.Drawing.Color.White
        Me.MrpSign.Location = New System.Drawing.Point(521, 39)
        Me.MrpSign.Name = "lblsign3"
        Me.MrpSign.Size = New System.Drawing.Size(30, 23)
        Me.MrpSign.TabIndex = 327
        Me.MrpSign.Text = "Rs."
        Me.MrpSign.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MrpBox
        '
        Me.MrpBox.Location = New System.Drawing.Point(550, 39)
        Me.MrpBox.MaxLength = 10
        Me.MrpBox.Name = "txtmrp"
        Me.MrpBox.Size = New System.Drawing.Size(75, 23)
        Me.MrpBox.TabIndex = 202
        '
        'MrpLabel
        '
        Me.MrpLabel.AutoSize = True
        Me.MrpLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.MrpLabel.Location = New System.Drawing.Point(519, 23)
        Me.MrpLabel.Name = "Label7"
        Me.MrpLabel.Size = New System.Drawing.Size(39, 13)
        Me.MrpLabel.TabIndex = 326
        Me.MrpLabel.Text = "M.R.P."
        '
        'RequiredMark
        '
        Me.RequiredMark.AutoSize = True
        Me.RequiredMark.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RequiredMark.ForeColor = System.Drawing.Color.Red
        Me.RequiredMark.Location = New System.Drawing.Point(270, 19)
        Me.RequiredMark.Name = "Label1"
        Me.RequiredMark.Size = New System.Drawing.Size(12, 15)
        Me.RequiredMark.TabIndex = 235
        Me.RequiredMark.Text = "*"
        '
        'ItemTaxCombo
        '
        Me.ItemTaxCombo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ItemTaxCombo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ItemTaxCombo.FormattingEnabled = True
        Me.ItemTaxCombo.Location = New System.Drawing.Point(721, 39)
        Me.ItemTaxCombo.MaxLength = 10
        Me.ItemTaxCombo.Name = "cmbitemtax"
        Me.ItemTaxCombo.Size = New System.Drawing.Size(60, 23)
        Me.ItemTaxCombo.TabIndex = 204
        '
        'TaxLabel
        '
        Me.TaxLabel.AutoSize = True
        Me.TaxLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.TaxLabel.Location = New System.Drawing.Point(718, 21)
        Me.TaxLabel.Name = "Label31"
        Me.TaxLabel.Size = New System.Drawing.Size(41, 13)
        Me.TaxLabel.TabIndex = 234
        Me.TaxLabel.Text = "Tax (%)"
        '
        'ProductNameLabel
        '
        Me.ProductNameLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Italic)
        Me.ProductNameLabel.Location = New System.Drawing.Point(11, 42)
        Me.ProductNameLabel.Name = "lblproductname"
        Me.ProductNameLabel.Size = New System.Drawing.Size(232, 30)
        Me.ProductNameLabel.TabIndex = 229
        Me.ProductNameLabel.Text = "---"
        '
        'CessCombo
        '
        Me.CessCombo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.CessCombo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CessCombo.FormattingEnabled = True
        Me.CessCombo.Location = New System.Drawing.Point(787, 39)
        Me.CessCombo.MaxLength = 10
        Me.CessCombo.Name = "cmbcess"
        Me.CessCombo.Size = New System.Drawing.Size(60, 23)
        Me.CessCombo.TabIndex = 205
        '
        'CessLabel
        '
        Me.CessLabel.AutoSize = True
        Me.CessLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.CessLabel.Location = New System.Drawing.Point(785, 23)
        Me.CessLabel.Name = "Label38"
        Me.CessLabel.Size = New System.Drawing.Size(48, 13)
        Me.CessLabel.TabIndex = 227
        Me.CessLabel.Text = "Cess (%)"
        '
        'DiscountCalcButton
        '
        Me.DiscountCalcButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.DiscountCalcButton.Image = ImageResources.IconCalculatorBlue18
        Me.DiscountCalcButton.Location = New System.Drawing.Point(697, 20)
        Me.DiscountCalcButton.Name = "btndiscountcal"
        Me.DiscountCalcButton.Size = New System.Drawing.Size(18, 18)
        Me.DiscountCalcButton.TabIndex = 224
        Me.DiscountCalcButton.TabStop = False
        '
        'SalePriceCalcButton
        '
        Me.SalePriceCalcButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SalePriceCalcButton.Image = ImageResources.IconCalculatorBlue18
        Me.SalePriceCalcButton.Location = New System.Drawing.Point(497, 20)
        Me.SalePriceCalcButton.Name = "btnsalepricecal"
        Me.SalePriceCalcButton.Size = New System.Drawing.Size(18, 18)
        Me.SalePriceCalcButton.TabIndex = 223
        Me.SalePriceCalcButton.TabStop = False
        '
        'UomCombo
        '
        Me.UomCombo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.UomCombo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.UomCombo.FormattingEnabled = True
        Me.UomCombo.Location = New System.Drawing.Point(249, 39)
        Me.UomCombo.MaxLength = 10
        Me.UomCombo.Name = "cmbuom"
        Me.UomCombo.Size = New System.Drawing.Size(75, 23)
        Me.UomCombo.TabIndex = 198
        '
        'DescriptionLabel
        '
        Me.DescriptionLabel.AutoSize = True
        Me.DescriptionLabel.BackColor = System.Drawing.Color.White
        Me.DescriptionLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.DescriptionLabel.ForeColor = System.Drawing.Color.Gray
        Me.DescriptionLabel.Location = New System.Drawing.Point(17, 77)
        Me.DescriptionLabel.Name = "lbldescription"
        Me.DescriptionLabel.Size = New System.Drawing.Size(91, 13)
        Me.DescriptionLabel.TabIndex = 220
        Me.DescriptionLabel.Text = "Item Description"
        '
        'ProductDescriptionBox
        '
        Me.ProductDescriptionBox.AcceptsReturn = True
        Me.ProductDescriptionBox.Location = New System.Drawing.Point(14, 72)
        Me.ProductDescriptionBox.MaxLength = 1000
        Me.ProductDescriptionBox.Multiline = True
        Me.ProductDescriptionBox.Name = "txtproddesc"
        Me.ProductDescriptionBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.ProductDescriptionBox.Size = New System.Drawing.Size(936, 36)
        Me.ProductDescriptionBox.TabIndex = 206
        '
        'TotalErrorIcon
        '
        Me.TotalErrorIcon.Image = ImageResources.IconError16
        Me.TotalErrorIcon.Location = New System.Drawing.Point(946, 22)
        Me.TotalErrorIcon.Name = "PictureBox7"
        Me.TotalErrorIcon.Size = New System.Drawing.Size(16, 16)
        Me.TotalErrorIcon.TabIndex = 219
        Me.TotalErrorIcon.TabStop = False
        Me.TotalErrorIcon.Visible = False
        '
        'SalePriceErrorIcon
        '
        Me.SalePriceErrorIcon.Image = ImageResources.IconError16
        Me.SalePriceErrorIcon.Location = New System.Drawing.Point(470, 22)
        Me.SalePriceErrorIcon.Name = "ErrorSalePrice"
        Me.SalePriceErrorIcon.Size = New System.Drawing.Size(16, 16)
        Me.SalePriceErrorIcon.TabIndex = 218
        Me.SalePriceErrorIcon.TabStop = False
        Me.SalePriceErrorIcon.Visible = False
        '
        'QtyErrorIcon
        '
        Me.QtyErrorIcon.Image = ImageResources.IconError16
        Me.QtyErrorIcon.Location = New System.Drawing.Point(389, 22)
        Me.QtyErrorIcon.Name = "ErrorQty"
        Me.QtyErrorIcon.Size = New System.Drawing.Size(16, 16)
        Me.QtyErrorIcon.TabIndex = 217
        Me.QtyErrorIcon.TabStop = False
        Me.QtyErrorIcon.Visible = False
        '
        'SalePriceSign
        '
        Me.SalePriceSign.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.SalePriceSign.ForeColor = System.Drawing.Color.White
        Me.SalePriceSign.Location = New System.Drawing.Point(411, 39)
        Me.SalePriceSign.Name = "lblsign1"
        Me.SalePriceSign.Size = New System.Drawing.Size(30, 23)
        Me.SalePriceSign.TabIndex = 216
        Me.SalePriceSign.Text = "Rs."
        Me.SalePriceSign.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DiscountSign
        '
        Me.DiscountSign.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.DiscountSign.ForeColor = System.Drawing.Color.White
        Me.DiscountSign.Location = New System.Drawing.Point(685, 39)
        Me.DiscountSign.Name = "Label18"
        Me.DiscountSign.Size = New System.Drawing.Size(30, 23)
        Me.DiscountSign.TabIndex = 215
        Me.DiscountSign.Text = "%"
        Me.DiscountSign.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TotalSign
        '
        Me.TotalSign.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.TotalSign.ForeColor = System.Drawing.Color.White
        Me.TotalSign.Location = New System.Drawing.Point(858, 39)
        Me.TotalSign.Name = "lblsign2"
        Me.TotalSign.Size = New System.Drawing.Size(30, 23)
        Me.TotalSign.TabIndex = 214
        Me.TotalSign.Text = "Rs."
        Me.TotalSign.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DiscountBox
        '
        Me.DiscountBox.Location = New System.Drawing.Point(636, 39)
        Me.DiscountBox.MaxLength = 5
        Me.DiscountBox.Name = "txtproddisc"
        Me.DiscountBox.Size = New System.Drawing.Size(50, 23)
        Me.DiscountBox.TabIndex = 203
        '
        'DiscountLabel
        '
        Me.DiscountLabel.AutoSize = True
        Me.DiscountLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.DiscountLabel.Location = New System.Drawing.Point(633, 23)
        Me.DiscountLabel.Name = "Label32"
        Me.DiscountLabel.Size = New System.Drawing.Size(49, 13)
        Me.DiscountLabel.TabIndex = 212
        Me.DiscountLabel.Text = "Disc. (%)"
        '
        'UnitLabel
        '
        Me.UnitLabel.AutoSize = True
        Me.UnitLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.UnitLabel.Location = New System.Drawing.Point(245, 23)
        Me.UnitLabel.Name = "Label9"
        Me.UnitLabel.Size = New System.Drawing.Size(29, 13)
        Me.UnitLabel.TabIndex = 210
        Me.UnitLabel.Text = "Unit"
        '
        'DiscountRequiredMark
        '
        Me.DiscountRequiredMark.AutoSize = True
        Me.DiscountRequiredMark.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DiscountRequiredMark.ForeColor = System.Drawing.Color.Red
        Me.DiscountRequiredMark.Location = New System.Drawing.Point(460, 18)
        Me.DiscountRequiredMark.Name = "Label12"
        Me.DiscountRequiredMark.Size = New System.Drawing.Size(12, 15)
        Me.DiscountRequiredMark.TabIndex = 209
        Me.DiscountRequiredMark.Text = "*"
        '
        'QtyRequiredMark
        '
        Me.QtyRequiredMark.AutoSize = True
        Me.QtyRequiredMark.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QtyRequiredMark.ForeColor = System.Drawing.Color.Red
        Me.QtyRequiredMark.Location = New System.Drawing.Point(351, 19)
        Me.QtyRequiredMark.Name = "Label11"
        Me.QtyRequiredMark.Size = New System.Drawing.Size(12, 15)
        Me.QtyRequiredMark.TabIndex = 208
        Me.QtyRequiredMark.Text = "*"
        '
        'TotalPriceBox
        '
        Me.TotalPriceBox.Location = New System.Drawing.Point(887, 39)
        Me.TotalPriceBox.MaxLength = 10
        Me.TotalPriceBox.Name = "txttotalprice"
        Me.TotalPriceBox.ReadOnly = True
        Me.TotalPriceBox.Size = New System.Drawing.Size(75, 23)
        Me.TotalPriceBox.TabIndex = 203
        Me.TotalPriceBox.TabStop = False
        '
        'AmountLabel
        '
        Me.AmountLabel.AutoSize = True
        Me.AmountLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.AmountLabel.Location = New System.Drawing.Point(856, 23)
        Me.AmountLabel.Name = "Label14"
        Me.AmountLabel.Size = New System.Drawing.Size(48, 13)
        Me.AmountLabel.TabIndex = 206
        Me.AmountLabel.Text = "Amount"
        '
        'SalePriceBox
        '
        Me.SalePriceBox.Location = New System.Drawing.Point(440, 39)
        Me.SalePriceBox.MaxLength = 10
        Me.SalePriceBox.Name = "txtsaleprice"
        Me.SalePriceBox.Size = New System.Drawing.Size(75, 23)
        Me.SalePriceBox.TabIndex = 201
        '
        'SalePriceLabel
        '
        Me.SalePriceLabel.AutoSize = True
        Me.SalePriceLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.SalePriceLabel.Location = New System.Drawing.Point(409, 23)
        Me.SalePriceLabel.Name = "Label17"
        Me.SalePriceLabel.Size = New System.Drawing.Size(55, 13)
        Me.SalePriceLabel.TabIndex = 205
        Me.SalePriceLabel.Text = "Sale Price"
        '
        'ItemNameLabel
        '
        Me.ItemNameLabel.AutoSize = True
        Me.ItemNameLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.ItemNameLabel.Location = New System.Drawing.Point(11, 23)
        Me.ItemNameLabel.Name = "Label22"
        Me.ItemNameLabel.Size = New System.Drawing.Size(61, 13)
        Me.ItemNameLabel.TabIndex = 196
        Me.ItemNameLabel.Text = "Item Name"
        '
        'QtyBox
        '
        Me.QtyBox.Location = New System.Drawing.Point(330, 39)
        Me.QtyBox.MaxLength = 10
        Me.QtyBox.Name = "txtqty"
        Me.QtyBox.Size = New System.Drawing.Size(75, 23)
        Me.QtyBox.TabIndex = 200
        '
        'QtyLabel
        '
        Me.QtyLabel.AutoSize = True
        Me.QtyLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.QtyLabel.Location = New System.Drawing.Point(328, 23)
        Me.QtyLabel.Name = "Label24"
        Me.QtyLabel.Size = New System.Drawing.Size(27, 13)
        Me.QtyLabel.TabIndex = 199
        Me.QtyLabel.Text = "Qty."
        '
        'ButtonsGroup
        '
        Me.ButtonsGroup.Controls.Add(Me.SaveButton)
        Me.ButtonsGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ButtonsGroup.Location = New System.Drawing.Point(897, 135)
        Me.ButtonsGroup.Name = "GroupBox3"
        Me.ButtonsGroup.Size = New System.Drawing.Size(94, 60)
        Me.ButtonsGroup.TabIndex = 155
        Me.ButtonsGroup.TabStop = False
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
        'EditSaleOrderParticularsForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1003, 207)
        Me.Controls.Add(Me.ParticularsGroup)
        Me.Controls.Add(Me.ButtonsGroup)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmeditsaleorderparticulars"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Edit Sale Order Particulars"
        Me.ParticularsGroup.ResumeLayout(False)
        Me.ParticularsGroup.PerformLayout()
        CType(Me.UomErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DiscountCalcButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SalePriceCalcButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TotalErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SalePriceErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QtyErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ButtonsGroup.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ParticularsGroup As System.Windows.Forms.GroupBox
    Friend WithEvents ItemTaxCombo As System.Windows.Forms.ComboBox
    Friend WithEvents TaxLabel As System.Windows.Forms.Label
    Friend WithEvents ProductNameLabel As System.Windows.Forms.Label
    Friend WithEvents CessCombo As System.Windows.Forms.ComboBox
    Friend WithEvents CessLabel As System.Windows.Forms.Label
    Friend WithEvents DiscountCalcButton As System.Windows.Forms.PictureBox
    Friend WithEvents SalePriceCalcButton As System.Windows.Forms.PictureBox
    Friend WithEvents UomCombo As System.Windows.Forms.ComboBox
    Friend WithEvents DescriptionLabel As System.Windows.Forms.Label
    Friend WithEvents ProductDescriptionBox As System.Windows.Forms.TextBox
    Friend WithEvents TotalErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents SalePriceErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents QtyErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents SalePriceSign As System.Windows.Forms.Label
    Friend WithEvents DiscountSign As System.Windows.Forms.Label
    Friend WithEvents TotalSign As System.Windows.Forms.Label
    Friend WithEvents DiscountBox As System.Windows.Forms.TextBox
    Friend WithEvents DiscountLabel As System.Windows.Forms.Label
    Friend WithEvents UnitLabel As System.Windows.Forms.Label
    Friend WithEvents DiscountRequiredMark As System.Windows.Forms.Label
    Friend WithEvents QtyRequiredMark As System.Windows.Forms.Label
    Friend WithEvents TotalPriceBox As System.Windows.Forms.TextBox
    Friend WithEvents AmountLabel As System.Windows.Forms.Label
    Friend WithEvents SalePriceBox As System.Windows.Forms.TextBox
    Friend WithEvents SalePriceLabel As System.Windows.Forms.Label
    Friend WithEvents ItemNameLabel As System.Windows.Forms.Label
    Friend WithEvents QtyBox As System.Windows.Forms.TextBox
    Friend WithEvents QtyLabel As System.Windows.Forms.Label
    Friend WithEvents ButtonsGroup As System.Windows.Forms.GroupBox
    Friend WithEvents SaveButton As System.Windows.Forms.Button
    Friend WithEvents UomErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents RequiredMark As System.Windows.Forms.Label
    Friend WithEvents MrpSign As System.Windows.Forms.Label
    Friend WithEvents MrpBox As System.Windows.Forms.TextBox
    Friend WithEvents MrpLabel As System.Windows.Forms.Label
    Friend WithEvents AreaCalcLink As System.Windows.Forms.LinkLabel
End Class
