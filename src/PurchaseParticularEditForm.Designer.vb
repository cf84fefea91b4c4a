<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PurchaseParticularEditForm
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PurchaseParticularEditForm))
        Me.UnitOfMeasureComboBox = New System.Windows.Forms.ComboBox()
        Me.AmountCurrencyLabel = New System.Windows.Forms.Label()
        Me.QuantityTextBox = New System.Windows.Forms.TextBox()
        Me.UnitLabel = New System.Windows.Forms.Label()
        Me.PurchasePriceCurrencyLabel = New System.Windows.Forms.Label()
        Me.QuantityRequiredLabel = New System.Windows.Forms.Label()
        Me.AmountRequiredLabel = New System.Windows.Forms.Label()
        Me.QuantityLabel = New System.Windows.Forms.Label()
        Me.PurchasePriceRequiredLabel = New System.Windows.Forms.Label()
        Me.TotalPriceTextBox = New System.Windows.Forms.TextBox()
        Me.AmountLabel = New System.Windows.Forms.Label()
        Me.PurchasePriceTextBox = New System.Windows.Forms.TextBox()
        Me.PurchasePriceLabel = New System.Windows.Forms.Label()
        Me.SaveGroupBox = New System.Windows.Forms.GroupBox()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.ItemNameLabel = New System.Windows.Forms.Label()
        Me.ParticularsGroupBox = New System.Windows.Forms.GroupBox()
        Me.DescriptionPlaceholderLabel = New System.Windows.Forms.Label()
        Me.DescriptionTextBox = New System.Windows.Forms.TextBox()
        Me.ItemTaxComboBox = New System.Windows.Forms.ComboBox()
        Me.TaxLabel = New System.Windows.Forms.Label()
        Me.ProductNameLabel = New System.Windows.Forms.Label()
        Me.CessComboBox = New System.Windows.Forms.ComboBox()
        Me.CessLabel = New System.Windows.Forms.Label()
        Me.DiscountPercentSignLabel = New System.Windows.Forms.Label()
        Me.DiscountTextBox = New System.Windows.Forms.TextBox()
        Me.DiscountLabel = New System.Windows.Forms.Label()
        Me.QuantityErrorIcon = New System.Windows.Forms.PictureBox()
        Me.AmountErrorIcon = New System.Windows.Forms.PictureBox()
        Me.PurchasePriceErrorIcon = New System.Windows.Forms.PictureBox()
        Me.DescriptionToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.UnitErrorIcon = New System.Windows.Forms.PictureBox()
        Me.UnitRequiredLabel = New System.Windows.Forms.Label()
        Me.SaveGroupBox.SuspendLayout()
        Me.ParticularsGroupBox.SuspendLayout()
        CType(Me.QuantityErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AmountErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PurchasePriceErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UnitErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmbuom
        '
        Me.UnitOfMeasureComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.UnitOfMeasureComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.UnitOfMeasureComboBox.FormattingEnabled = True
        Me.UnitOfMeasureComboBox.Location = New System.Drawing.Point(267, 48)
        Me.UnitOfMeasureComboBox.MaxLength = 10
        Me.UnitOfMeasureComboBox.Name = "cmbuom"
        Me.UnitOfMeasureComboBox.Size = New System.Drawing.Size(75, 23)
        Me.UnitOfMeasureComboBox.TabIndex = 1
        '
        'Label1
        '
        Me.AmountCurrencyLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.AmountCurrencyLabel.ForeColor = System.Drawing.Color.White
        Me.AmountCurrencyLabel.Location = New System.Drawing.Point(802, 48)
        Me.AmountCurrencyLabel.Name = "Label1"
        Me.AmountCurrencyLabel.Size = New System.Drawing.Size(30, 23)
        Me.AmountCurrencyLabel.TabIndex = 185
        Me.AmountCurrencyLabel.Text = "Rs."
        Me.AmountCurrencyLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtqty
        '
        Me.QuantityTextBox.Location = New System.Drawing.Point(348, 48)
        Me.QuantityTextBox.MaxLength = 10
        Me.QuantityTextBox.Name = "txtqty"
        Me.QuantityTextBox.Size = New System.Drawing.Size(75, 23)
        Me.QuantityTextBox.TabIndex = 2
        '
        'Label6
        '
        Me.UnitLabel.AutoSize = True
        Me.UnitLabel.Location = New System.Drawing.Point(264, 30)
        Me.UnitLabel.Name = "Label6"
        Me.UnitLabel.Size = New System.Drawing.Size(29, 15)
        Me.UnitLabel.TabIndex = 12
        Me.UnitLabel.Text = "Unit"
        '
        'lblsign1
        '
        Me.PurchasePriceCurrencyLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.PurchasePriceCurrencyLabel.ForeColor = System.Drawing.Color.White
        Me.PurchasePriceCurrencyLabel.Location = New System.Drawing.Point(434, 48)
        Me.PurchasePriceCurrencyLabel.Name = "lblsign1"
        Me.PurchasePriceCurrencyLabel.Size = New System.Drawing.Size(30, 23)
        Me.PurchasePriceCurrencyLabel.TabIndex = 184
        Me.PurchasePriceCurrencyLabel.Text = "Rs."
        Me.PurchasePriceCurrencyLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label11
        '
        Me.QuantityRequiredLabel.AutoSize = True
        Me.QuantityRequiredLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QuantityRequiredLabel.ForeColor = System.Drawing.Color.Red
        Me.QuantityRequiredLabel.Location = New System.Drawing.Point(394, 27)
        Me.QuantityRequiredLabel.Name = "Label11"
        Me.QuantityRequiredLabel.Size = New System.Drawing.Size(12, 15)
        Me.QuantityRequiredLabel.TabIndex = 132
        Me.QuantityRequiredLabel.Text = "*"
        '
        'Label19
        '
        Me.AmountRequiredLabel.AutoSize = True
        Me.AmountRequiredLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AmountRequiredLabel.ForeColor = System.Drawing.Color.Red
        Me.AmountRequiredLabel.Location = New System.Drawing.Point(849, 27)
        Me.AmountRequiredLabel.Name = "Label19"
        Me.AmountRequiredLabel.Size = New System.Drawing.Size(12, 15)
        Me.AmountRequiredLabel.TabIndex = 144
        Me.AmountRequiredLabel.Text = "*"
        '
        'Label16
        '
        Me.QuantityLabel.AutoSize = True
        Me.QuantityLabel.Location = New System.Drawing.Point(345, 30)
        Me.QuantityLabel.Name = "Label16"
        Me.QuantityLabel.Size = New System.Drawing.Size(53, 15)
        Me.QuantityLabel.TabIndex = 139
        Me.QuantityLabel.Text = "Quantity"
        '
        'Label12
        '
        Me.PurchasePriceRequiredLabel.AutoSize = True
        Me.PurchasePriceRequiredLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PurchasePriceRequiredLabel.ForeColor = System.Drawing.Color.Red
        Me.PurchasePriceRequiredLabel.Location = New System.Drawing.Point(512, 27)
        Me.PurchasePriceRequiredLabel.Name = "Label12"
        Me.PurchasePriceRequiredLabel.Size = New System.Drawing.Size(12, 15)
        Me.PurchasePriceRequiredLabel.TabIndex = 133
        Me.PurchasePriceRequiredLabel.Text = "*"
        '
        'txttotalprice
        '
        Me.TotalPriceTextBox.Location = New System.Drawing.Point(831, 48)
        Me.TotalPriceTextBox.MaxLength = 10
        Me.TotalPriceTextBox.Name = "txttotalprice"
        Me.TotalPriceTextBox.ReadOnly = True
        Me.TotalPriceTextBox.Size = New System.Drawing.Size(75, 23)
        Me.TotalPriceTextBox.TabIndex = 7
        Me.TotalPriceTextBox.TabStop = False
        '
        'Label9
        '
        Me.AmountLabel.AutoSize = True
        Me.AmountLabel.Location = New System.Drawing.Point(802, 30)
        Me.AmountLabel.Name = "Label9"
        Me.AmountLabel.Size = New System.Drawing.Size(51, 15)
        Me.AmountLabel.TabIndex = 49
        Me.AmountLabel.Text = "Amount"
        '
        'txtpurchaseprice
        '
        Me.PurchasePriceTextBox.Location = New System.Drawing.Point(463, 48)
        Me.PurchasePriceTextBox.MaxLength = 10
        Me.PurchasePriceTextBox.Name = "txtpurchaseprice"
        Me.PurchasePriceTextBox.Size = New System.Drawing.Size(75, 23)
        Me.PurchasePriceTextBox.TabIndex = 3
        '
        'Label8
        '
        Me.PurchasePriceLabel.AutoSize = True
        Me.PurchasePriceLabel.Location = New System.Drawing.Point(432, 30)
        Me.PurchasePriceLabel.Name = "Label8"
        Me.PurchasePriceLabel.Size = New System.Drawing.Size(84, 15)
        Me.PurchasePriceLabel.TabIndex = 47
        Me.PurchasePriceLabel.Text = "Purchase Price"
        '
        'GroupBox3
        '
        Me.SaveGroupBox.Controls.Add(Me.SaveButton)
        Me.SaveGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.SaveGroupBox.Location = New System.Drawing.Point(835, 144)
        Me.SaveGroupBox.Name = "GroupBox3"
        Me.SaveGroupBox.Size = New System.Drawing.Size(93, 61)
        Me.SaveGroupBox.TabIndex = 149
        Me.SaveGroupBox.TabStop = False
        '
        'btnsave
        '
        Me.SaveButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.SaveButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SaveButton.FlatAppearance.BorderSize = 0
        Me.SaveButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SaveButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.SaveButton.ForeColor = System.Drawing.Color.White
        Me.SaveButton.Image = Global.ImageResources.IconSave24
        Me.SaveButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SaveButton.Location = New System.Drawing.Point(6, 16)
        Me.SaveButton.Name = "btnsave"
        Me.SaveButton.Size = New System.Drawing.Size(80, 35)
        Me.SaveButton.TabIndex = 5
        Me.SaveButton.Text = "Save"
        Me.SaveButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SaveButton.UseVisualStyleBackColor = False
        '
        'Label7
        '
        Me.ItemNameLabel.AutoSize = True
        Me.ItemNameLabel.Location = New System.Drawing.Point(3, 30)
        Me.ItemNameLabel.Name = "Label7"
        Me.ItemNameLabel.Size = New System.Drawing.Size(66, 15)
        Me.ItemNameLabel.TabIndex = 10
        Me.ItemNameLabel.Text = "Item Name"
        '
        'GroupBox1
        '
        Me.ParticularsGroupBox.Controls.Add(Me.UnitErrorIcon)
        Me.ParticularsGroupBox.Controls.Add(Me.UnitRequiredLabel)
        Me.ParticularsGroupBox.Controls.Add(Me.DescriptionPlaceholderLabel)
        Me.ParticularsGroupBox.Controls.Add(Me.DescriptionTextBox)
        Me.ParticularsGroupBox.Controls.Add(Me.ItemTaxComboBox)
        Me.ParticularsGroupBox.Controls.Add(Me.TaxLabel)
        Me.ParticularsGroupBox.Controls.Add(Me.ProductNameLabel)
        Me.ParticularsGroupBox.Controls.Add(Me.CessComboBox)
        Me.ParticularsGroupBox.Controls.Add(Me.CessLabel)
        Me.ParticularsGroupBox.Controls.Add(Me.DiscountPercentSignLabel)
        Me.ParticularsGroupBox.Controls.Add(Me.DiscountTextBox)
        Me.ParticularsGroupBox.Controls.Add(Me.DiscountLabel)
        Me.ParticularsGroupBox.Controls.Add(Me.UnitOfMeasureComboBox)
        Me.ParticularsGroupBox.Controls.Add(Me.AmountCurrencyLabel)
        Me.ParticularsGroupBox.Controls.Add(Me.QuantityTextBox)
        Me.ParticularsGroupBox.Controls.Add(Me.UnitLabel)
        Me.ParticularsGroupBox.Controls.Add(Me.PurchasePriceCurrencyLabel)
        Me.ParticularsGroupBox.Controls.Add(Me.QuantityRequiredLabel)
        Me.ParticularsGroupBox.Controls.Add(Me.AmountRequiredLabel)
        Me.ParticularsGroupBox.Controls.Add(Me.QuantityErrorIcon)
        Me.ParticularsGroupBox.Controls.Add(Me.AmountErrorIcon)
        Me.ParticularsGroupBox.Controls.Add(Me.QuantityLabel)
        Me.ParticularsGroupBox.Controls.Add(Me.PurchasePriceErrorIcon)
        Me.ParticularsGroupBox.Controls.Add(Me.PurchasePriceRequiredLabel)
        Me.ParticularsGroupBox.Controls.Add(Me.TotalPriceTextBox)
        Me.ParticularsGroupBox.Controls.Add(Me.AmountLabel)
        Me.ParticularsGroupBox.Controls.Add(Me.PurchasePriceTextBox)
        Me.ParticularsGroupBox.Controls.Add(Me.PurchasePriceLabel)
        Me.ParticularsGroupBox.Controls.Add(Me.ItemNameLabel)
        Me.ParticularsGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ParticularsGroupBox.Location = New System.Drawing.Point(11, 12)
        Me.ParticularsGroupBox.Name = "GroupBox1"
        Me.ParticularsGroupBox.Size = New System.Drawing.Size(917, 126)
        Me.ParticularsGroupBox.TabIndex = 148
        Me.ParticularsGroupBox.TabStop = False
        Me.ParticularsGroupBox.Text = "Edit Purchase Particulars"
        '
        'lbldescription
        '
        Me.DescriptionPlaceholderLabel.AutoSize = True
        Me.DescriptionPlaceholderLabel.BackColor = System.Drawing.Color.White
        Me.DescriptionPlaceholderLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.DescriptionPlaceholderLabel.ForeColor = System.Drawing.Color.Gray
        Me.DescriptionPlaceholderLabel.Location = New System.Drawing.Point(9, 82)
        Me.DescriptionPlaceholderLabel.Name = "lbldescription"
        Me.DescriptionPlaceholderLabel.Size = New System.Drawing.Size(91, 13)
        Me.DescriptionPlaceholderLabel.TabIndex = 224
        Me.DescriptionPlaceholderLabel.Text = "Item Description"
        '
        'txtproddesc
        '
        Me.DescriptionTextBox.AcceptsReturn = True
        Me.DescriptionTextBox.Location = New System.Drawing.Point(6, 77)
        Me.DescriptionTextBox.MaxLength = 1000
        Me.DescriptionTextBox.Multiline = True
        Me.DescriptionTextBox.Name = "txtproddesc"
        Me.DescriptionTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DescriptionTextBox.Size = New System.Drawing.Size(900, 36)
        Me.DescriptionTextBox.TabIndex = 8
        '
        'cmbitemtax
        '
        Me.ItemTaxComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ItemTaxComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ItemTaxComboBox.FormattingEnabled = True
        Me.ItemTaxComboBox.Location = New System.Drawing.Point(635, 48)
        Me.ItemTaxComboBox.MaxLength = 10
        Me.ItemTaxComboBox.Name = "cmbitemtax"
        Me.ItemTaxComboBox.Size = New System.Drawing.Size(75, 23)
        Me.ItemTaxComboBox.TabIndex = 5
        '
        'Label31
        '
        Me.TaxLabel.AutoSize = True
        Me.TaxLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.TaxLabel.Location = New System.Drawing.Point(632, 30)
        Me.TaxLabel.Name = "Label31"
        Me.TaxLabel.Size = New System.Drawing.Size(41, 13)
        Me.TaxLabel.TabIndex = 222
        Me.TaxLabel.Text = "Tax (%)"
        '
        'lblproductname
        '
        Me.ProductNameLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Italic)
        Me.ProductNameLabel.Location = New System.Drawing.Point(3, 50)
        Me.ProductNameLabel.Name = "lblproductname"
        Me.ProductNameLabel.Size = New System.Drawing.Size(246, 30)
        Me.ProductNameLabel.TabIndex = 220
        Me.ProductNameLabel.Text = "---"
        '
        'cmbcess
        '
        Me.CessComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.CessComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CessComboBox.FormattingEnabled = True
        Me.CessComboBox.Location = New System.Drawing.Point(716, 48)
        Me.CessComboBox.MaxLength = 10
        Me.CessComboBox.Name = "cmbcess"
        Me.CessComboBox.Size = New System.Drawing.Size(75, 23)
        Me.CessComboBox.TabIndex = 6
        '
        'Label38
        '
        Me.CessLabel.AutoSize = True
        Me.CessLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.CessLabel.Location = New System.Drawing.Point(713, 30)
        Me.CessLabel.Name = "Label38"
        Me.CessLabel.Size = New System.Drawing.Size(48, 13)
        Me.CessLabel.TabIndex = 213
        Me.CessLabel.Text = "Cess (%)"
        '
        'Label35
        '
        Me.DiscountPercentSignLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.DiscountPercentSignLabel.ForeColor = System.Drawing.Color.White
        Me.DiscountPercentSignLabel.Location = New System.Drawing.Point(599, 48)
        Me.DiscountPercentSignLabel.Name = "Label35"
        Me.DiscountPercentSignLabel.Size = New System.Drawing.Size(30, 23)
        Me.DiscountPercentSignLabel.TabIndex = 212
        Me.DiscountPercentSignLabel.Text = "%"
        Me.DiscountPercentSignLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtproddisc
        '
        Me.DiscountTextBox.Location = New System.Drawing.Point(554, 48)
        Me.DiscountTextBox.MaxLength = 5
        Me.DiscountTextBox.Name = "txtproddisc"
        Me.DiscountTextBox.Size = New System.Drawing.Size(49, 23)
        Me.DiscountTextBox.TabIndex = 4
        '
        'Label36
        '
        Me.DiscountLabel.AutoSize = True
        Me.DiscountLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.DiscountLabel.Location = New System.Drawing.Point(554, 30)
        Me.DiscountLabel.Name = "Label36"
        Me.DiscountLabel.Size = New System.Drawing.Size(49, 13)
        Me.DiscountLabel.TabIndex = 211
        Me.DiscountLabel.Text = "Disc. (%)"
        '
        'ErrorQuantity
        '
        Me.QuantityErrorIcon.Image = Global.ImageResources.IconError16
        Me.QuantityErrorIcon.Location = New System.Drawing.Point(407, 29)
        Me.QuantityErrorIcon.Name = "ErrorQuantity"
        Me.QuantityErrorIcon.Size = New System.Drawing.Size(16, 16)
        Me.QuantityErrorIcon.TabIndex = 135
        Me.QuantityErrorIcon.TabStop = False
        Me.QuantityErrorIcon.Visible = False
        '
        'ErrorAmount
        '
        Me.AmountErrorIcon.Image = Global.ImageResources.IconError16
        Me.AmountErrorIcon.Location = New System.Drawing.Point(890, 29)
        Me.AmountErrorIcon.Name = "ErrorAmount"
        Me.AmountErrorIcon.Size = New System.Drawing.Size(16, 16)
        Me.AmountErrorIcon.TabIndex = 143
        Me.AmountErrorIcon.TabStop = False
        Me.AmountErrorIcon.Visible = False
        '
        'ErrorPurchasePrice
        '
        Me.PurchasePriceErrorIcon.Image = Global.ImageResources.IconError16
        Me.PurchasePriceErrorIcon.Location = New System.Drawing.Point(522, 29)
        Me.PurchasePriceErrorIcon.Name = "ErrorPurchasePrice"
        Me.PurchasePriceErrorIcon.Size = New System.Drawing.Size(16, 16)
        Me.PurchasePriceErrorIcon.TabIndex = 136
        Me.PurchasePriceErrorIcon.TabStop = False
        Me.PurchasePriceErrorIcon.Visible = False
        '
        'ErrorUoM
        '
        Me.UnitErrorIcon.Image = Global.ImageResources.IconError16
        Me.UnitErrorIcon.Location = New System.Drawing.Point(326, 29)
        Me.UnitErrorIcon.Name = "ErrorUoM"
        Me.UnitErrorIcon.Size = New System.Drawing.Size(16, 16)
        Me.UnitErrorIcon.TabIndex = 289
        Me.UnitErrorIcon.TabStop = False
        Me.UnitErrorIcon.Visible = False
        '
        'Label40
        '
        Me.UnitRequiredLabel.AutoSize = True
        Me.UnitRequiredLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UnitRequiredLabel.ForeColor = System.Drawing.Color.Red
        Me.UnitRequiredLabel.Location = New System.Drawing.Point(291, 27)
        Me.UnitRequiredLabel.Name = "Label40"
        Me.UnitRequiredLabel.Size = New System.Drawing.Size(12, 15)
        Me.UnitRequiredLabel.TabIndex = 288
        Me.UnitRequiredLabel.Text = "*"
        '
        'frmeditpoparticular
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(940, 216)
        Me.Controls.Add(Me.SaveGroupBox)
        Me.Controls.Add(Me.ParticularsGroupBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmeditpoparticular"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Edit Purchase Order Particular"
        Me.SaveGroupBox.ResumeLayout(False)
        Me.ParticularsGroupBox.ResumeLayout(False)
        Me.ParticularsGroupBox.PerformLayout()
        CType(Me.QuantityErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AmountErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PurchasePriceErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UnitErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents UnitOfMeasureComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents AmountCurrencyLabel As System.Windows.Forms.Label
    Friend WithEvents QuantityTextBox As System.Windows.Forms.TextBox
    Friend WithEvents UnitLabel As System.Windows.Forms.Label
    Friend WithEvents PurchasePriceCurrencyLabel As System.Windows.Forms.Label
    Friend WithEvents QuantityRequiredLabel As System.Windows.Forms.Label
    Friend WithEvents AmountRequiredLabel As System.Windows.Forms.Label
    Friend WithEvents QuantityErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents AmountErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents QuantityLabel As System.Windows.Forms.Label
    Friend WithEvents PurchasePriceErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents PurchasePriceRequiredLabel As System.Windows.Forms.Label
    Friend WithEvents TotalPriceTextBox As System.Windows.Forms.TextBox
    Friend WithEvents AmountLabel As System.Windows.Forms.Label
    Friend WithEvents PurchasePriceTextBox As System.Windows.Forms.TextBox
    Friend WithEvents PurchasePriceLabel As System.Windows.Forms.Label
    Friend WithEvents SaveGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents SaveButton As System.Windows.Forms.Button
    Friend WithEvents ItemNameLabel As System.Windows.Forms.Label
    Friend WithEvents ParticularsGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents CessComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents CessLabel As System.Windows.Forms.Label
    Friend WithEvents DiscountPercentSignLabel As System.Windows.Forms.Label
    Friend WithEvents DiscountTextBox As System.Windows.Forms.TextBox
    Friend WithEvents DiscountLabel As System.Windows.Forms.Label
    Friend WithEvents ProductNameLabel As System.Windows.Forms.Label
    Friend WithEvents ItemTaxComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents TaxLabel As System.Windows.Forms.Label
    Friend WithEvents DescriptionPlaceholderLabel As System.Windows.Forms.Label
    Friend WithEvents DescriptionTextBox As System.Windows.Forms.TextBox
    Friend WithEvents DescriptionToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents UnitErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents UnitRequiredLabel As System.Windows.Forms.Label
End Class
