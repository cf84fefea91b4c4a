<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ItemParticularsForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ItemParticularsForm))
        Me.ActionGroupBox = New System.Windows.Forms.GroupBox()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.ProductNameLabel = New System.Windows.Forms.Label()
        Me.ExpiryDateLabel = New System.Windows.Forms.Label()
        Me.SerialNoTextBox = New System.Windows.Forms.TextBox()
        Me.SerialNoLabel = New System.Windows.Forms.Label()
        Me.DescriptionLabel = New System.Windows.Forms.Label()
        Me.DescriptionTextBox = New System.Windows.Forms.TextBox()
        Me.ParticularsGroupBox = New System.Windows.Forms.GroupBox()
        Me.CessComboBox = New System.Windows.Forms.ComboBox()
        Me.FreeQtyTextBox = New System.Windows.Forms.TextBox()
        Me.FreeQtyLabel = New System.Windows.Forms.Label()
        Me.SalePriceCalcButton = New System.Windows.Forms.PictureBox()
        Me.SalePriceMarkLabel = New System.Windows.Forms.Label()
        Me.QtyMarkLabel = New System.Windows.Forms.Label()
        Me.AreaCalculatorLink = New System.Windows.Forms.LinkLabel()
        Me.UnitMarkLabel = New System.Windows.Forms.Label()
        Me.TotalPriceTextBox = New System.Windows.Forms.TextBox()
        Me.TotalPriceLabel = New System.Windows.Forms.Label()
        Me.TaxComboBox = New System.Windows.Forms.ComboBox()
        Me.TaxLabel = New System.Windows.Forms.Label()
        Me.CessLabel = New System.Windows.Forms.Label()
        Me.DiscountPercentTextBox = New System.Windows.Forms.TextBox()
        Me.DiscountPercentLabel = New System.Windows.Forms.Label()
        Me.DiscountAmountTextBox = New System.Windows.Forms.TextBox()
        Me.DiscountAmountLabel = New System.Windows.Forms.Label()
        Me.MrpTextBox = New System.Windows.Forms.TextBox()
        Me.MrpLabel = New System.Windows.Forms.Label()
        Me.UnitComboBox = New System.Windows.Forms.ComboBox()
        Me.UnitLabel = New System.Windows.Forms.Label()
        Me.SalePriceTextBox = New System.Windows.Forms.TextBox()
        Me.SalePriceLabel = New System.Windows.Forms.Label()
        Me.QtyTextBox = New System.Windows.Forms.TextBox()
        Me.QtyLabel = New System.Windows.Forms.Label()
        Me.ItemNameLabel = New System.Windows.Forms.Label()
        Me.ActionGroupBox.SuspendLayout()
        Me.ParticularsGroupBox.SuspendLayout()
        CType(Me.SalePriceCalcButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ActionGroupBox
        '
        Me.ActionGroupBox.Controls.Add(Me.SaveButton)
        Me.ActionGroupBox.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.ActionGroupBox.Location = New System.Drawing.Point(969, 136)
        Me.ActionGroupBox.Name = "GroupBox3"
        Me.ActionGroupBox.Size = New System.Drawing.Size(94, 60)
        Me.ActionGroupBox.TabIndex = 258
        Me.ActionGroupBox.TabStop = False
        '
        'SaveButton
        '
        Me.SaveButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.SaveButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SaveButton.FlatAppearance.BorderSize = 0
        Me.SaveButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SaveButton.Font = New System.Drawing.Font("Segoe UI", 10!)
        Me.SaveButton.ForeColor = System.Drawing.Color.White
        Me.SaveButton.Image = ImageResources.IconSave24
        Me.SaveButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SaveButton.Location = New System.Drawing.Point(6, 17)
        Me.SaveButton.Name = "btnsave"
        Me.SaveButton.Size = New System.Drawing.Size(80, 35)
        Me.SaveButton.TabIndex = 2
        Me.SaveButton.Text = "Save"
        Me.SaveButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SaveButton.UseVisualStyleBackColor = False
        '
        'ProductNameLabel
        '
        Me.ProductNameLabel.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Italic)
        Me.ProductNameLabel.Location = New System.Drawing.Point(14, 42)
        Me.ProductNameLabel.Name = "lblproductname"
        Me.ProductNameLabel.Size = New System.Drawing.Size(221, 30)
        Me.ProductNameLabel.TabIndex = 228
        Me.ProductNameLabel.Text = "---"
        '
        'ExpiryDateLabel
        '
        Me.ExpiryDateLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ExpiryDateLabel.Font = New System.Drawing.Font("Segoe UI", 8.5!)
        Me.ExpiryDateLabel.ForeColor = System.Drawing.Color.Red
        Me.ExpiryDateLabel.Location = New System.Drawing.Point(940, 97)
        Me.ExpiryDateLabel.Name = "lblexpirydate"
        Me.ExpiryDateLabel.Size = New System.Drawing.Size(104, 16)
        Me.ExpiryDateLabel.TabIndex = 201
        Me.ExpiryDateLabel.Text = "----"
        Me.ExpiryDateLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ExpiryDateLabel.Visible = False
        '
        'SerialNoTextBox
        '
        Me.SerialNoTextBox.Location = New System.Drawing.Point(940, 72)
        Me.SerialNoTextBox.MaxLength = 30
        Me.SerialNoTextBox.Name = "txtserialno"
        Me.SerialNoTextBox.Size = New System.Drawing.Size(104, 23)
        Me.SerialNoTextBox.TabIndex = 10
        '
        'SerialNoLabel
        '
        Me.SerialNoLabel.AutoSize = True
        Me.SerialNoLabel.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.SerialNoLabel.Location = New System.Drawing.Point(871, 75)
        Me.SerialNoLabel.Name = "lblserialtext"
        Me.SerialNoLabel.Size = New System.Drawing.Size(54, 15)
        Me.SerialNoLabel.TabIndex = 194
        Me.SerialNoLabel.Text = "Serial No"
        '
        'DescriptionLabel
        '
        Me.DescriptionLabel.AutoSize = True
        Me.DescriptionLabel.BackColor = System.Drawing.Color.White
        Me.DescriptionLabel.Font = New System.Drawing.Font("Segoe UI", 8!)
        Me.DescriptionLabel.ForeColor = System.Drawing.Color.Gray
        Me.DescriptionLabel.Location = New System.Drawing.Point(20, 75)
        Me.DescriptionLabel.Name = "lbldescription"
        Me.DescriptionLabel.Size = New System.Drawing.Size(91, 13)
        Me.DescriptionLabel.TabIndex = 192
        Me.DescriptionLabel.Text = "Item Description"
        '
        'DescriptionTextBox
        '
        Me.DescriptionTextBox.AcceptsReturn = True
        Me.DescriptionTextBox.Location = New System.Drawing.Point(17, 72)
        Me.DescriptionTextBox.MaxLength = 1000
        Me.DescriptionTextBox.Multiline = True
        Me.DescriptionTextBox.Name = "txtproddesc"
        Me.DescriptionTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DescriptionTextBox.Size = New System.Drawing.Size(851, 36)
        Me.DescriptionTextBox.TabIndex = 9
        '
        'ParticularsGroupBox
        '
        Me.ParticularsGroupBox.Controls.Add(Me.CessComboBox)
        Me.ParticularsGroupBox.Controls.Add(Me.FreeQtyTextBox)
        Me.ParticularsGroupBox.Controls.Add(Me.FreeQtyLabel)
        Me.ParticularsGroupBox.Controls.Add(Me.SalePriceCalcButton)
        Me.ParticularsGroupBox.Controls.Add(Me.SalePriceMarkLabel)
        Me.ParticularsGroupBox.Controls.Add(Me.QtyMarkLabel)
        Me.ParticularsGroupBox.Controls.Add(Me.AreaCalculatorLink)
        Me.ParticularsGroupBox.Controls.Add(Me.UnitMarkLabel)
        Me.ParticularsGroupBox.Controls.Add(Me.TotalPriceTextBox)
        Me.ParticularsGroupBox.Controls.Add(Me.TotalPriceLabel)
        Me.ParticularsGroupBox.Controls.Add(Me.TaxComboBox)
        Me.ParticularsGroupBox.Controls.Add(Me.TaxLabel)
        Me.ParticularsGroupBox.Controls.Add(Me.CessLabel)
        Me.ParticularsGroupBox.Controls.Add(Me.DiscountPercentTextBox)
        Me.ParticularsGroupBox.Controls.Add(Me.DiscountPercentLabel)
        Me.ParticularsGroupBox.Controls.Add(Me.DiscountAmountTextBox)
        Me.ParticularsGroupBox.Controls.Add(Me.DiscountAmountLabel)
        Me.ParticularsGroupBox.Controls.Add(Me.MrpTextBox)
        Me.ParticularsGroupBox.Controls.Add(Me.MrpLabel)
        Me.ParticularsGroupBox.Controls.Add(Me.UnitComboBox)
        Me.ParticularsGroupBox.Controls.Add(Me.UnitLabel)
        Me.ParticularsGroupBox.Controls.Add(Me.SalePriceTextBox)
        Me.ParticularsGroupBox.Controls.Add(Me.SalePriceLabel)
        Me.ParticularsGroupBox.Controls.Add(Me.QtyTextBox)
        Me.ParticularsGroupBox.Controls.Add(Me.QtyLabel)
        Me.ParticularsGroupBox.Controls.Add(Me.ProductNameLabel)
        Me.ParticularsGroupBox.Controls.Add(Me.ExpiryDateLabel)
        Me.ParticularsGroupBox.Controls.Add(Me.SerialNoTextBox)
        Me.ParticularsGroupBox.Controls.Add(Me.SerialNoLabel)
        Me.ParticularsGroupBox.Controls.Add(Me.DescriptionLabel)
        Me.ParticularsGroupBox.Controls.Add(Me.DescriptionTextBox)
        Me.ParticularsGroupBox.Controls.Add(Me.ItemNameLabel)
        Me.ParticularsGroupBox.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.ParticularsGroupBox.Location = New System.Drawing.Point(12, 12)
        Me.ParticularsGroupBox.Name = "GroupBox1"
        Me.ParticularsGroupBox.Size = New System.Drawing.Size(1051, 118)
        Me.ParticularsGroupBox.TabIndex = 257
        Me.ParticularsGroupBox.TabStop = False
        Me.ParticularsGroupBox.Text = "Particulars"
        '
        'CessComboBox
        '
        Me.CessComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.CessComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CessComboBox.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.CessComboBox.FormattingEnabled = True
        Me.CessComboBox.Location = New System.Drawing.Point(874, 41)
        Me.CessComboBox.MaxLength = 10
        Me.CessComboBox.Name = "cmbcess"
        Me.CessComboBox.Size = New System.Drawing.Size(60, 23)
        Me.CessComboBox.TabIndex = 8
        '
        'FreeQtyTextBox
        '
        Me.FreeQtyTextBox.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.FreeQtyTextBox.Location = New System.Drawing.Point(393, 41)
        Me.FreeQtyTextBox.MaxLength = 10
        Me.FreeQtyTextBox.Name = "txtfreeqty"
        Me.FreeQtyTextBox.Size = New System.Drawing.Size(75, 23)
        Me.FreeQtyTextBox.TabIndex = 2
        '
        'FreeQtyLabel
        '
        Me.FreeQtyLabel.AutoSize = True
        Me.FreeQtyLabel.Font = New System.Drawing.Font("Segoe UI", 9.5!)
        Me.FreeQtyLabel.Location = New System.Drawing.Point(391, 22)
        Me.FreeQtyLabel.Name = "Label20"
        Me.FreeQtyLabel.Size = New System.Drawing.Size(60, 17)
        Me.FreeQtyLabel.TabIndex = 510
        Me.FreeQtyLabel.Text = "Free Qty."
        '
        'SalePriceCalcButton
        '
        Me.SalePriceCalcButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SalePriceCalcButton.Image = ImageResources.IconCalculatorBlue18
        Me.SalePriceCalcButton.Location = New System.Drawing.Point(546, 21)
        Me.SalePriceCalcButton.Name = "btnsalepricecal"
        Me.SalePriceCalcButton.Size = New System.Drawing.Size(18, 18)
        Me.SalePriceCalcButton.TabIndex = 509
        Me.SalePriceCalcButton.TabStop = False
        '
        'SalePriceMarkLabel
        '
        Me.SalePriceMarkLabel.AutoSize = True
        Me.SalePriceMarkLabel.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SalePriceMarkLabel.ForeColor = System.Drawing.Color.Red
        Me.SalePriceMarkLabel.Location = New System.Drawing.Point(530, 21)
        Me.SalePriceMarkLabel.Name = "Label45"
        Me.SalePriceMarkLabel.Size = New System.Drawing.Size(12, 15)
        Me.SalePriceMarkLabel.TabIndex = 508
        Me.SalePriceMarkLabel.Text = "*"
        '
        'QtyMarkLabel
        '
        Me.QtyMarkLabel.AutoSize = True
        Me.QtyMarkLabel.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QtyMarkLabel.ForeColor = System.Drawing.Color.Red
        Me.QtyMarkLabel.Location = New System.Drawing.Point(337, 21)
        Me.QtyMarkLabel.Name = "Label44"
        Me.QtyMarkLabel.Size = New System.Drawing.Size(12, 15)
        Me.QtyMarkLabel.TabIndex = 507
        Me.QtyMarkLabel.Text = "*"
        '
        'AreaCalculatorLink
        '
        Me.AreaCalculatorLink.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.AreaCalculatorLink.Location = New System.Drawing.Point(273, 21)
        Me.AreaCalculatorLink.Name = "LinkAreaCalculator"
        Me.AreaCalculatorLink.Size = New System.Drawing.Size(35, 20)
        Me.AreaCalculatorLink.TabIndex = 506
        Me.AreaCalculatorLink.TabStop = True
        Me.AreaCalculatorLink.Text = "Area"
        Me.AreaCalculatorLink.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.AreaCalculatorLink.Visible = False
        '
        'UnitMarkLabel
        '
        Me.UnitMarkLabel.AutoSize = True
        Me.UnitMarkLabel.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UnitMarkLabel.ForeColor = System.Drawing.Color.Red
        Me.UnitMarkLabel.Location = New System.Drawing.Point(264, 21)
        Me.UnitMarkLabel.Name = "Label6"
        Me.UnitMarkLabel.Size = New System.Drawing.Size(12, 15)
        Me.UnitMarkLabel.TabIndex = 505
        Me.UnitMarkLabel.Text = "*"
        '
        'TotalPriceTextBox
        '
        Me.TotalPriceTextBox.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.TotalPriceTextBox.Location = New System.Drawing.Point(940, 41)
        Me.TotalPriceTextBox.MaxLength = 10
        Me.TotalPriceTextBox.Name = "txttotalprice"
        Me.TotalPriceTextBox.ReadOnly = True
        Me.TotalPriceTextBox.Size = New System.Drawing.Size(104, 23)
        Me.TotalPriceTextBox.TabIndex = 503
        Me.TotalPriceTextBox.TabStop = False
        '
        'TotalPriceLabel
        '
        Me.TotalPriceLabel.AutoSize = True
        Me.TotalPriceLabel.Font = New System.Drawing.Font("Segoe UI", 9.5!)
        Me.TotalPriceLabel.Location = New System.Drawing.Point(937, 22)
        Me.TotalPriceLabel.Name = "Label21"
        Me.TotalPriceLabel.Size = New System.Drawing.Size(53, 17)
        Me.TotalPriceLabel.TabIndex = 504
        Me.TotalPriceLabel.Text = "Amount"
        '
        'TaxComboBox
        '
        Me.TaxComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.TaxComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.TaxComboBox.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.TaxComboBox.FormattingEnabled = True
        Me.TaxComboBox.Location = New System.Drawing.Point(808, 41)
        Me.TaxComboBox.MaxLength = 10
        Me.TaxComboBox.Name = "cmbitemtax"
        Me.TaxComboBox.Size = New System.Drawing.Size(60, 23)
        Me.TaxComboBox.TabIndex = 7
        '
        'TaxLabel
        '
        Me.TaxLabel.AutoSize = True
        Me.TaxLabel.Font = New System.Drawing.Font("Segoe UI", 9.5!)
        Me.TaxLabel.Location = New System.Drawing.Point(805, 22)
        Me.TaxLabel.Name = "Label31"
        Me.TaxLabel.Size = New System.Drawing.Size(50, 17)
        Me.TaxLabel.TabIndex = 502
        Me.TaxLabel.Text = "Tax (%)"
        '
        'CessLabel
        '
        Me.CessLabel.AutoSize = True
        Me.CessLabel.Font = New System.Drawing.Font("Segoe UI", 9.5!)
        Me.CessLabel.Location = New System.Drawing.Point(870, 22)
        Me.CessLabel.Name = "Label38"
        Me.CessLabel.Size = New System.Drawing.Size(58, 17)
        Me.CessLabel.TabIndex = 501
        Me.CessLabel.Text = "Cess (%)"
        '
        'DiscountPercentTextBox
        '
        Me.DiscountPercentTextBox.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.DiscountPercentTextBox.Location = New System.Drawing.Point(666, 41)
        Me.DiscountPercentTextBox.MaxLength = 5
        Me.DiscountPercentTextBox.Name = "txtproddisc"
        Me.DiscountPercentTextBox.Size = New System.Drawing.Size(65, 23)
        Me.DiscountPercentTextBox.TabIndex = 5
        '
        'DiscountPercentLabel
        '
        Me.DiscountPercentLabel.AutoSize = True
        Me.DiscountPercentLabel.Font = New System.Drawing.Font("Segoe UI", 9.5!)
        Me.DiscountPercentLabel.Location = New System.Drawing.Point(663, 22)
        Me.DiscountPercentLabel.Name = "Label13"
        Me.DiscountPercentLabel.Size = New System.Drawing.Size(50, 17)
        Me.DiscountPercentLabel.TabIndex = 500
        Me.DiscountPercentLabel.Text = "Disc. %"
        '
        'DiscountAmountTextBox
        '
        Me.DiscountAmountTextBox.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.DiscountAmountTextBox.Location = New System.Drawing.Point(737, 41)
        Me.DiscountAmountTextBox.MaxLength = 10
        Me.DiscountAmountTextBox.Name = "txtproddiscamt"
        Me.DiscountAmountTextBox.Size = New System.Drawing.Size(65, 23)
        Me.DiscountAmountTextBox.TabIndex = 6
        '
        'DiscountAmountLabel
        '
        Me.DiscountAmountLabel.AutoSize = True
        Me.DiscountAmountLabel.Font = New System.Drawing.Font("Segoe UI", 9.5!)
        Me.DiscountAmountLabel.Location = New System.Drawing.Point(734, 22)
        Me.DiscountAmountLabel.Name = "Label11"
        Me.DiscountAmountLabel.Size = New System.Drawing.Size(65, 17)
        Me.DiscountAmountLabel.TabIndex = 499
        Me.DiscountAmountLabel.Text = "Disc. Amt."
        '
        'MrpTextBox
        '
        Me.MrpTextBox.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.MrpTextBox.Location = New System.Drawing.Point(570, 41)
        Me.MrpTextBox.MaxLength = 10
        Me.MrpTextBox.Name = "txtmrp"
        Me.MrpTextBox.Size = New System.Drawing.Size(90, 23)
        Me.MrpTextBox.TabIndex = 4
        '
        'MrpLabel
        '
        Me.MrpLabel.AutoSize = True
        Me.MrpLabel.Font = New System.Drawing.Font("Segoe UI", 9.5!)
        Me.MrpLabel.Location = New System.Drawing.Point(567, 22)
        Me.MrpLabel.Name = "Label8"
        Me.MrpLabel.Size = New System.Drawing.Size(44, 17)
        Me.MrpLabel.TabIndex = 498
        Me.MrpLabel.Text = "M.R.P."
        '
        'UnitComboBox
        '
        Me.UnitComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.UnitComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.UnitComboBox.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.UnitComboBox.FormattingEnabled = True
        Me.UnitComboBox.Location = New System.Drawing.Point(241, 41)
        Me.UnitComboBox.MaxLength = 10
        Me.UnitComboBox.Name = "cmbuom"
        Me.UnitComboBox.Size = New System.Drawing.Size(65, 23)
        Me.UnitComboBox.TabIndex = 0
        '
        'UnitLabel
        '
        Me.UnitLabel.AutoSize = True
        Me.UnitLabel.Font = New System.Drawing.Font("Segoe UI", 9.5!)
        Me.UnitLabel.Location = New System.Drawing.Point(238, 22)
        Me.UnitLabel.Name = "Label29"
        Me.UnitLabel.Size = New System.Drawing.Size(31, 17)
        Me.UnitLabel.TabIndex = 497
        Me.UnitLabel.Text = "Unit"
        '
        'SalePriceTextBox
        '
        Me.SalePriceTextBox.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.SalePriceTextBox.Location = New System.Drawing.Point(474, 41)
        Me.SalePriceTextBox.MaxLength = 10
        Me.SalePriceTextBox.Name = "txtsaleprice"
        Me.SalePriceTextBox.Size = New System.Drawing.Size(90, 23)
        Me.SalePriceTextBox.TabIndex = 3
        '
        'SalePriceLabel
        '
        Me.SalePriceLabel.AutoSize = True
        Me.SalePriceLabel.Font = New System.Drawing.Font("Segoe UI", 9.5!)
        Me.SalePriceLabel.Location = New System.Drawing.Point(471, 22)
        Me.SalePriceLabel.Name = "Label33"
        Me.SalePriceLabel.Size = New System.Drawing.Size(64, 17)
        Me.SalePriceLabel.TabIndex = 496
        Me.SalePriceLabel.Text = "Sale Price"
        '
        'QtyTextBox
        '
        Me.QtyTextBox.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.QtyTextBox.Location = New System.Drawing.Point(312, 41)
        Me.QtyTextBox.MaxLength = 10
        Me.QtyTextBox.Name = "txtqty"
        Me.QtyTextBox.Size = New System.Drawing.Size(75, 23)
        Me.QtyTextBox.TabIndex = 1
        '
        'QtyLabel
        '
        Me.QtyLabel.AutoSize = True
        Me.QtyLabel.Font = New System.Drawing.Font("Segoe UI", 9.5!)
        Me.QtyLabel.Location = New System.Drawing.Point(310, 22)
        Me.QtyLabel.Name = "Label37"
        Me.QtyLabel.Size = New System.Drawing.Size(31, 17)
        Me.QtyLabel.TabIndex = 495
        Me.QtyLabel.Text = "Qty."
        '
        'ItemNameLabel
        '
        Me.ItemNameLabel.AutoSize = True
        Me.ItemNameLabel.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.ItemNameLabel.Location = New System.Drawing.Point(14, 22)
        Me.ItemNameLabel.Name = "Label22"
        Me.ItemNameLabel.Size = New System.Drawing.Size(66, 15)
        Me.ItemNameLabel.TabIndex = 10
        Me.ItemNameLabel.Text = "Item Name"
        '
        'frmeditexpertinvoiceparticulars
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1074, 205)
        Me.Controls.Add(Me.ActionGroupBox)
        Me.Controls.Add(Me.ParticularsGroupBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmeditexpertinvoiceparticulars"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Edit Invoice Particulars"
        Me.ActionGroupBox.ResumeLayout(False)
        Me.ParticularsGroupBox.ResumeLayout(False)
        Me.ParticularsGroupBox.PerformLayout()
        CType(Me.SalePriceCalcButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SaveButton As Button
    Friend WithEvents ActionGroupBox As GroupBox
    Friend WithEvents ProductNameLabel As Label
    Friend WithEvents ExpiryDateLabel As Label
    Friend WithEvents SerialNoTextBox As TextBox
    Friend WithEvents SerialNoLabel As Label
    Friend WithEvents DescriptionLabel As Label
    Friend WithEvents DescriptionTextBox As TextBox
    Friend WithEvents ParticularsGroupBox As GroupBox
    Friend WithEvents ItemNameLabel As Label
    Friend WithEvents FreeQtyTextBox As TextBox
    Friend WithEvents FreeQtyLabel As Label
    Friend WithEvents SalePriceCalcButton As PictureBox
    Friend WithEvents SalePriceMarkLabel As Label
    Friend WithEvents QtyMarkLabel As Label
    Friend WithEvents AreaCalculatorLink As LinkLabel
    Friend WithEvents UnitMarkLabel As Label
    Friend WithEvents TotalPriceTextBox As TextBox
    Friend WithEvents TotalPriceLabel As Label
    Friend WithEvents TaxComboBox As ComboBox
    Friend WithEvents TaxLabel As Label
    Friend WithEvents CessLabel As Label
    Friend WithEvents DiscountPercentTextBox As TextBox
    Friend WithEvents DiscountPercentLabel As Label
    Friend WithEvents DiscountAmountTextBox As TextBox
    Friend WithEvents DiscountAmountLabel As Label
    Friend WithEvents MrpTextBox As TextBox
    Friend WithEvents MrpLabel As Label
    Friend WithEvents UnitComboBox As ComboBox
    Friend WithEvents UnitLabel As Label
    Friend WithEvents SalePriceTextBox As TextBox
    Friend WithEvents SalePriceLabel As Label
    Friend WithEvents QtyTextBox As TextBox
    Friend WithEvents QtyLabel As Label
    Friend WithEvents CessComboBox As ComboBox
End Class
